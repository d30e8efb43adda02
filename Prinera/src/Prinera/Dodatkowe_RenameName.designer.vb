Namespace Prinera
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Dodatkowe_RenameName
    Inherits DevComponents.DotNetBar.Office2007Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Dodatkowe_RenameName))
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.Button_Start = New DevComponents.DotNetBar.ButtonX()
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog()
        Me.TLP = New System.Windows.Forms.TableLayoutPanel()
        Me.CP = New DevComponents.DotNetBar.Controls.CircularProgress()
        Me.Tlp2 = New System.Windows.Forms.TableLayoutPanel()
        Me.Tlp_KoncowaLiczbaStron = New DevComponents.DotNetBar.Controls.GroupPanel()
        Me.TableLayoutPanel9 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel5 = New System.Windows.Forms.TableLayoutPanel()
        Me.Chb_Copy = New System.Windows.Forms.CheckBox()
        Me.TableLayoutPanel4 = New System.Windows.Forms.TableLayoutPanel()
        Me.nud_Grupuj = New System.Windows.Forms.NumericUpDown()
        Me.Chb_GrupujWPodfolderach = New System.Windows.Forms.CheckBox()
        Me.lbl_Grupuj = New System.Windows.Forms.Label()
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel()
        Me.RB_1 = New System.Windows.Forms.RadioButton()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.RB_0 = New System.Windows.Forms.RadioButton()
        Me.GroupPanel1 = New DevComponents.DotNetBar.Controls.GroupPanel()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TB_NowaNazaPliku = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.GP_Foldery = New DevComponents.DotNetBar.Controls.GroupPanel()
        Me.TableLayoutPanel6 = New System.Windows.Forms.TableLayoutPanel()
        Me.Btn_Folder = New DevComponents.DotNetBar.ButtonX()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.lbl_FolderZrodlowy = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.lbl_FolderDocelowy = New System.Windows.Forms.Label()
        Me.BTB_Anuluj = New DevComponents.DotNetBar.ButtonX()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.TLP.SuspendLayout()
        Me.Tlp2.SuspendLayout()
        Me.Tlp_KoncowaLiczbaStron.SuspendLayout()
        Me.TableLayoutPanel9.SuspendLayout()
        Me.TableLayoutPanel5.SuspendLayout()
        Me.TableLayoutPanel4.SuspendLayout()
        CType(Me.nud_Grupuj, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel3.SuspendLayout()
        Me.GroupPanel1.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.GP_Foldery.SuspendLayout()
        Me.TableLayoutPanel6.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'TextBox1
        '
        resources.ApplyResources(Me.TextBox1, "TextBox1")
        Me.TextBox1.Name = "TextBox1"
        '
        'Button_Start
        '
        Me.Button_Start.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.Button_Start.BackColor = System.Drawing.Color.Transparent
        Me.Button_Start.Checked = True
        Me.Button_Start.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueOrb
        resources.ApplyResources(Me.Button_Start, "Button_Start")
        Me.Button_Start.Name = "Button_Start"
        Me.Button_Start.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        '
        'TLP
        '
        Me.TLP.BackColor = System.Drawing.Color.LightGray
        resources.ApplyResources(Me.TLP, "TLP")
        Me.TLP.Controls.Add(Me.CP, 1, 1)
        Me.TLP.Name = "TLP"
        '
        'CP
        '
        Me.CP.BackColor = System.Drawing.Color.Transparent
        Me.CP.BackgroundStyle.BackColor = System.Drawing.Color.Transparent
        Me.CP.BackgroundStyle.BackColor2 = System.Drawing.Color.Transparent
        Me.CP.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.CP.Cursor = System.Windows.Forms.Cursors.WaitCursor
        resources.ApplyResources(Me.CP, "CP")
        Me.CP.Name = "CP"
        Me.CP.PieBorderDark = System.Drawing.Color.Transparent
        Me.CP.PieBorderLight = System.Drawing.Color.Transparent
        Me.CP.ProgressBarType = DevComponents.DotNetBar.eCircularProgressType.Donut
        Me.CP.ProgressColor = System.Drawing.Color.Gray
        Me.CP.ProgressTextColor = System.Drawing.Color.Black
        Me.CP.ProgressTextFormat = "Wczytywanie projektu: nn/rr%"
        Me.CP.ProgressTextVisible = True
        Me.CP.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2000
        '
        'Tlp2
        '
        resources.ApplyResources(Me.Tlp2, "Tlp2")
        Me.Tlp2.Controls.Add(Me.Tlp_KoncowaLiczbaStron, 0, 2)
        Me.Tlp2.Controls.Add(Me.Button_Start, 0, 3)
        Me.Tlp2.Controls.Add(Me.GroupPanel1, 0, 1)
        Me.Tlp2.Controls.Add(Me.GP_Foldery, 0, 0)
        Me.Tlp2.Name = "Tlp2"
        '
        'Tlp_KoncowaLiczbaStron
        '
        resources.ApplyResources(Me.Tlp_KoncowaLiczbaStron, "Tlp_KoncowaLiczbaStron")
        Me.Tlp_KoncowaLiczbaStron.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(242, Byte), Integer))
        Me.Tlp_KoncowaLiczbaStron.CanvasColor = System.Drawing.Color.FromArgb(CType(CType(45, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(48, Byte), Integer))
        Me.Tlp_KoncowaLiczbaStron.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.Tlp_KoncowaLiczbaStron.Controls.Add(Me.TableLayoutPanel9)
        Me.Tlp_KoncowaLiczbaStron.DisabledBackColor = System.Drawing.Color.Empty
        Me.Tlp_KoncowaLiczbaStron.DrawTitleBox = False
        Me.Tlp_KoncowaLiczbaStron.Name = "Tlp_KoncowaLiczbaStron"
        '
        '
        '
        Me.Tlp_KoncowaLiczbaStron.Style.BackColorGradientAngle = 90
        Me.Tlp_KoncowaLiczbaStron.Style.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.Tlp_KoncowaLiczbaStron.Style.BorderBottomWidth = 1
        Me.Tlp_KoncowaLiczbaStron.Style.BorderColor = System.Drawing.Color.Gray
        Me.Tlp_KoncowaLiczbaStron.Style.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.Tlp_KoncowaLiczbaStron.Style.BorderLeftWidth = 1
        Me.Tlp_KoncowaLiczbaStron.Style.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.Tlp_KoncowaLiczbaStron.Style.BorderRightWidth = 1
        Me.Tlp_KoncowaLiczbaStron.Style.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.Tlp_KoncowaLiczbaStron.Style.BorderTopWidth = 1
        Me.Tlp_KoncowaLiczbaStron.Style.CornerDiameter = 4
        Me.Tlp_KoncowaLiczbaStron.Style.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.Tlp_KoncowaLiczbaStron.Style.TextAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Center
        Me.Tlp_KoncowaLiczbaStron.Style.TextColor = System.Drawing.Color.Gray
        Me.Tlp_KoncowaLiczbaStron.Style.TextLineAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Near
        '
        '
        '
        Me.Tlp_KoncowaLiczbaStron.StyleMouseDown.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        '
        '
        Me.Tlp_KoncowaLiczbaStron.StyleMouseOver.BorderColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(130, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Tlp_KoncowaLiczbaStron.StyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        'TableLayoutPanel9
        '
        resources.ApplyResources(Me.TableLayoutPanel9, "TableLayoutPanel9")
        Me.TableLayoutPanel9.Controls.Add(Me.TableLayoutPanel5, 0, 2)
        Me.TableLayoutPanel9.Controls.Add(Me.TableLayoutPanel4, 0, 1)
        Me.TableLayoutPanel9.Controls.Add(Me.TableLayoutPanel3, 0, 0)
        Me.TableLayoutPanel9.Name = "TableLayoutPanel9"
        '
        'TableLayoutPanel5
        '
        resources.ApplyResources(Me.TableLayoutPanel5, "TableLayoutPanel5")
        Me.TableLayoutPanel5.Controls.Add(Me.Chb_Copy, 1, 0)
        Me.TableLayoutPanel5.Name = "TableLayoutPanel5"
        '
        'Chb_Copy
        '
        resources.ApplyResources(Me.Chb_Copy, "Chb_Copy")
        Me.Chb_Copy.Name = "Chb_Copy"
        Me.Chb_Copy.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel4
        '
        resources.ApplyResources(Me.TableLayoutPanel4, "TableLayoutPanel4")
        Me.TableLayoutPanel4.Controls.Add(Me.nud_Grupuj, 1, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.Chb_GrupujWPodfolderach, 1, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.lbl_Grupuj, 3, 0)
        Me.TableLayoutPanel4.Name = "TableLayoutPanel4"
        '
        'nud_Grupuj
        '
        resources.ApplyResources(Me.nud_Grupuj, "nud_Grupuj")
        Me.nud_Grupuj.Maximum = New Decimal(New Integer() {1000000, 0, 0, 0})
        Me.nud_Grupuj.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nud_Grupuj.Name = "nud_Grupuj"
        Me.nud_Grupuj.Value = New Decimal(New Integer() {100, 0, 0, 0})
        '
        'Chb_GrupujWPodfolderach
        '
        resources.ApplyResources(Me.Chb_GrupujWPodfolderach, "Chb_GrupujWPodfolderach")
        Me.Chb_GrupujWPodfolderach.Name = "Chb_GrupujWPodfolderach"
        Me.Chb_GrupujWPodfolderach.UseVisualStyleBackColor = True
        '
        'lbl_Grupuj
        '
        resources.ApplyResources(Me.lbl_Grupuj, "lbl_Grupuj")
        Me.lbl_Grupuj.Name = "lbl_Grupuj"
        '
        'TableLayoutPanel3
        '
        resources.ApplyResources(Me.TableLayoutPanel3, "TableLayoutPanel3")
        Me.TableLayoutPanel3.Controls.Add(Me.RB_1, 1, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.Label6, 1, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.RB_0, 4, 0)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        '
        'RB_1
        '
        resources.ApplyResources(Me.RB_1, "RB_1")
        Me.RB_1.Checked = True
        Me.RB_1.Name = "RB_1"
        Me.RB_1.TabStop = True
        Me.RB_1.UseVisualStyleBackColor = True
        '
        'Label6
        '
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.Name = "Label6"
        '
        'RB_0
        '
        resources.ApplyResources(Me.RB_0, "RB_0")
        Me.RB_0.Name = "RB_0"
        Me.RB_0.UseVisualStyleBackColor = True
        '
        'GroupPanel1
        '
        Me.GroupPanel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(242, Byte), Integer))
        Me.GroupPanel1.CanvasColor = System.Drawing.Color.FromArgb(CType(CType(45, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(48, Byte), Integer))
        Me.GroupPanel1.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.GroupPanel1.Controls.Add(Me.TableLayoutPanel1)
        Me.GroupPanel1.DisabledBackColor = System.Drawing.Color.Empty
        resources.ApplyResources(Me.GroupPanel1, "GroupPanel1")
        Me.GroupPanel1.DrawTitleBox = False
        Me.GroupPanel1.Name = "GroupPanel1"
        '
        '
        '
        Me.GroupPanel1.Style.BackColorGradientAngle = 90
        Me.GroupPanel1.Style.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GroupPanel1.Style.BorderBottomWidth = 1
        Me.GroupPanel1.Style.BorderColor = System.Drawing.Color.Gray
        Me.GroupPanel1.Style.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GroupPanel1.Style.BorderLeftWidth = 1
        Me.GroupPanel1.Style.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GroupPanel1.Style.BorderRightWidth = 1
        Me.GroupPanel1.Style.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GroupPanel1.Style.BorderTopWidth = 1
        Me.GroupPanel1.Style.CornerDiameter = 4
        Me.GroupPanel1.Style.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.GroupPanel1.Style.TextAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Center
        Me.GroupPanel1.Style.TextColor = System.Drawing.Color.Gray
        Me.GroupPanel1.Style.TextLineAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Near
        '
        '
        '
        Me.GroupPanel1.StyleMouseDown.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        '
        '
        Me.GroupPanel1.StyleMouseOver.BorderColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(130, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.GroupPanel1.StyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        'TableLayoutPanel1
        '
        resources.ApplyResources(Me.TableLayoutPanel1, "TableLayoutPanel1")
        Me.TableLayoutPanel1.Controls.Add(Me.Label2, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.TB_NowaNazaPliku, 0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'TB_NowaNazaPliku
        '
        Me.TB_NowaNazaPliku.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.TB_NowaNazaPliku.Border.Class = "TextBoxBorder"
        Me.TB_NowaNazaPliku.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.TB_NowaNazaPliku.DisabledBackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.TB_NowaNazaPliku, "TB_NowaNazaPliku")
        Me.TB_NowaNazaPliku.ForeColor = System.Drawing.Color.Black
        Me.TB_NowaNazaPliku.Name = "TB_NowaNazaPliku"
        Me.TB_NowaNazaPliku.PreventEnterBeep = True
        Me.ToolTip1.SetToolTip(Me.TB_NowaNazaPliku, resources.GetString("TB_NowaNazaPliku.ToolTip"))
        '
        'GP_Foldery
        '
        Me.GP_Foldery.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(242, Byte), Integer))
        Me.GP_Foldery.CanvasColor = System.Drawing.Color.FromArgb(CType(CType(45, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(48, Byte), Integer))
        Me.GP_Foldery.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.GP_Foldery.Controls.Add(Me.TableLayoutPanel6)
        Me.GP_Foldery.DisabledBackColor = System.Drawing.Color.Empty
        resources.ApplyResources(Me.GP_Foldery, "GP_Foldery")
        Me.GP_Foldery.DrawTitleBox = False
        Me.GP_Foldery.Name = "GP_Foldery"
        '
        '
        '
        Me.GP_Foldery.Style.BackColorGradientAngle = 90
        Me.GP_Foldery.Style.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GP_Foldery.Style.BorderBottomWidth = 1
        Me.GP_Foldery.Style.BorderColor = System.Drawing.Color.Gray
        Me.GP_Foldery.Style.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GP_Foldery.Style.BorderLeftWidth = 1
        Me.GP_Foldery.Style.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GP_Foldery.Style.BorderRightWidth = 1
        Me.GP_Foldery.Style.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GP_Foldery.Style.BorderTopWidth = 1
        Me.GP_Foldery.Style.CornerDiameter = 4
        Me.GP_Foldery.Style.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.GP_Foldery.Style.TextAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Center
        Me.GP_Foldery.Style.TextColor = System.Drawing.Color.Gray
        Me.GP_Foldery.Style.TextLineAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Near
        '
        '
        '
        Me.GP_Foldery.StyleMouseDown.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        '
        '
        Me.GP_Foldery.StyleMouseOver.BorderColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(130, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.GP_Foldery.StyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        'TableLayoutPanel6
        '
        resources.ApplyResources(Me.TableLayoutPanel6, "TableLayoutPanel6")
        Me.TableLayoutPanel6.Controls.Add(Me.Btn_Folder, 0, 0)
        Me.TableLayoutPanel6.Controls.Add(Me.TableLayoutPanel2, 1, 0)
        Me.TableLayoutPanel6.Name = "TableLayoutPanel6"
        '
        'Btn_Folder
        '
        Me.Btn_Folder.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.Btn_Folder.BackColor = System.Drawing.Color.Transparent
        Me.Btn_Folder.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueOrb
        Me.Btn_Folder.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.Btn_Folder, "Btn_Folder")
        Me.Btn_Folder.FocusCuesEnabled = False
        Me.Btn_Folder.HotTrackingStyle = DevComponents.DotNetBar.eHotTrackingStyle.Standard
        Me.Btn_Folder.Name = "Btn_Folder"
        Me.Btn_Folder.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.Btn_Folder.Symbol = ""
        Me.Btn_Folder.SymbolSize = 24.0!
        '
        'TableLayoutPanel2
        '
        resources.ApplyResources(Me.TableLayoutPanel2, "TableLayoutPanel2")
        Me.TableLayoutPanel2.Controls.Add(Me.Label5, 0, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.lbl_FolderZrodlowy, 1, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.Label3, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.lbl_FolderDocelowy, 1, 1)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        '
        'Label5
        '
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.Name = "Label5"
        '
        'lbl_FolderZrodlowy
        '
        resources.ApplyResources(Me.lbl_FolderZrodlowy, "lbl_FolderZrodlowy")
        Me.lbl_FolderZrodlowy.Name = "lbl_FolderZrodlowy"
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Name = "Label3"
        '
        'lbl_FolderDocelowy
        '
        resources.ApplyResources(Me.lbl_FolderDocelowy, "lbl_FolderDocelowy")
        Me.lbl_FolderDocelowy.Name = "lbl_FolderDocelowy"
        '
        'BTB_Anuluj
        '
        Me.BTB_Anuluj.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.BTB_Anuluj.BackColor = System.Drawing.Color.Transparent
        Me.BTB_Anuluj.Checked = True
        Me.BTB_Anuluj.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueOrb
        Me.BTB_Anuluj.DialogResult = System.Windows.Forms.DialogResult.Cancel
        resources.ApplyResources(Me.BTB_Anuluj, "BTB_Anuluj")
        Me.BTB_Anuluj.Name = "BTB_Anuluj"
        Me.BTB_Anuluj.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.BTB_Anuluj.SymbolSize = 15.0!
        '
        'ToolTip1
        '
        Me.ToolTip1.AutoPopDelay = 5000
        Me.ToolTip1.InitialDelay = 500
        Me.ToolTip1.ReshowDelay = 100
        '
        'Dodatkowe_RenameName
        '
        Me.AllowDrop = True
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.White
        Me.BottomLeftCornerSize = 0
        Me.BottomRightCornerSize = 0
        Me.CancelButton = Me.BTB_Anuluj
        Me.CaptionFont = New System.Drawing.Font("Segoe UI", 9.0!)
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.BTB_Anuluj)
        Me.Controls.Add(Me.TLP)
        Me.Controls.Add(Me.Tlp2)
        Me.DoubleBuffered = True
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Dodatkowe_RenameName"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.TopLeftCornerSize = 0
        Me.TopRightCornerSize = 0
        Me.TLP.ResumeLayout(False)
        Me.Tlp2.ResumeLayout(False)
        Me.Tlp_KoncowaLiczbaStron.ResumeLayout(False)
        Me.TableLayoutPanel9.ResumeLayout(False)
        Me.TableLayoutPanel5.ResumeLayout(False)
        Me.TableLayoutPanel5.PerformLayout()
        Me.TableLayoutPanel4.ResumeLayout(False)
        Me.TableLayoutPanel4.PerformLayout()
        CType(Me.nud_Grupuj, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.TableLayoutPanel3.PerformLayout()
        Me.GroupPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.GP_Foldery.ResumeLayout(False)
        Me.TableLayoutPanel6.ResumeLayout(False)
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents Button_Start As DevComponents.DotNetBar.ButtonX
    Friend WithEvents FolderBrowserDialog1 As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents TLP As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents CP As DevComponents.DotNetBar.Controls.CircularProgress
    Friend WithEvents Tlp2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents BTB_Anuluj As DevComponents.DotNetBar.ButtonX
    Friend WithEvents Tlp_KoncowaLiczbaStron As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents TableLayoutPanel9 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TB_NowaNazaPliku As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents TableLayoutPanel3 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents RB_1 As System.Windows.Forms.RadioButton
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents RB_0 As System.Windows.Forms.RadioButton
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents lbl_FolderZrodlowy As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Btn_Folder As DevComponents.DotNetBar.ButtonX
    Friend WithEvents TableLayoutPanel4 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents nud_Grupuj As System.Windows.Forms.NumericUpDown
    Friend WithEvents Chb_GrupujWPodfolderach As System.Windows.Forms.CheckBox
    Friend WithEvents lbl_Grupuj As System.Windows.Forms.Label
    Friend WithEvents TableLayoutPanel5 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Chb_Copy As System.Windows.Forms.CheckBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents lbl_FolderDocelowy As System.Windows.Forms.Label
    Friend WithEvents GroupPanel1 As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents GP_Foldery As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents TableLayoutPanel6 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Label5 As System.Windows.Forms.Label
End Class
End Namespace
