Namespace Prinera
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Dodatkowe_Rozcinacz_RW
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Dodatkowe_Rozcinacz_RW))
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.Button_Rozetnij = New DevComponents.DotNetBar.ButtonX()
        Me.GroupPanel3 = New DevComponents.DotNetBar.Controls.GroupPanel()
        Me.tlp1 = New System.Windows.Forms.TableLayoutPanel()
        Me.SB_ReadTBFirstPage = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.tlp2 = New System.Windows.Forms.TableLayoutPanel()
        Me.NUD_Szerokosc = New System.Windows.Forms.NumericUpDown()
        Me.L3 = New DevComponents.DotNetBar.LabelX()
        Me.NUD_Wysokosc = New System.Windows.Forms.NumericUpDown()
        Me.L4 = New DevComponents.DotNetBar.LabelX()
        Me.Button_Otworz = New DevComponents.DotNetBar.ButtonX()
        Me.GroupPanel1 = New DevComponents.DotNetBar.Controls.GroupPanel()
        Me.TLP = New System.Windows.Forms.TableLayoutPanel()
        Me.CP = New DevComponents.DotNetBar.Controls.CircularProgress()
        Me.SB_RozetnijPS = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.SB_RozetnijOS = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.ChB_Optymalizacja = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.BTB_Anuluj = New DevComponents.DotNetBar.ButtonX()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.GroupPanel3.SuspendLayout()
        Me.tlp1.SuspendLayout()
        Me.tlp2.SuspendLayout()
        CType(Me.NUD_Szerokosc, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_Wysokosc, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupPanel1.SuspendLayout()
        Me.TLP.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'OpenFileDialog1
        '
        resources.ApplyResources(Me.OpenFileDialog1, My.Resources.ResourceStrings.TitleOpen_FileDialog)
        '
        'Button_Rozetnij
        '
        Me.Button_Rozetnij.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.Button_Rozetnij.BackColor = System.Drawing.Color.Transparent
        Me.Button_Rozetnij.Checked = True
        Me.Button_Rozetnij.ColorTable = DevComponents.DotNetBar.eButtonColor.Flat
        resources.ApplyResources(Me.Button_Rozetnij, "Button_Rozetnij")
        Me.Button_Rozetnij.Name = "Button_Rozetnij"
        Me.Button_Rozetnij.Style = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        '
        'GroupPanel3
        '
        Me.GroupPanel3.BackColor = System.Drawing.Color.FromArgb(CType(CType(45, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(48, Byte), Integer))
        Me.GroupPanel3.CanvasColor = System.Drawing.Color.FromArgb(CType(CType(45, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(48, Byte), Integer))
        Me.GroupPanel3.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        Me.GroupPanel3.Controls.Add(Me.tlp1)
        Me.GroupPanel3.DisabledBackColor = System.Drawing.Color.Empty
        resources.ApplyResources(Me.GroupPanel3, "GroupPanel3")
        Me.GroupPanel3.DrawTitleBox = False
        Me.GroupPanel3.Name = "GroupPanel3"
        '
        '
        '
        Me.GroupPanel3.Style.BackColorGradientAngle = 90
        Me.GroupPanel3.Style.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GroupPanel3.Style.BorderBottomWidth = 1
        Me.GroupPanel3.Style.BorderColor = System.Drawing.Color.Gray
        Me.GroupPanel3.Style.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GroupPanel3.Style.BorderLeftWidth = 1
        Me.GroupPanel3.Style.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GroupPanel3.Style.BorderRightWidth = 1
        Me.GroupPanel3.Style.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GroupPanel3.Style.BorderTopWidth = 1
        Me.GroupPanel3.Style.CornerDiameter = 4
        Me.GroupPanel3.Style.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.GroupPanel3.Style.TextAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Center
        Me.GroupPanel3.Style.TextColor = System.Drawing.Color.Gray
        Me.GroupPanel3.Style.TextLineAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Near
        '
        '
        '
        Me.GroupPanel3.StyleMouseDown.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        '
        '
        Me.GroupPanel3.StyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        'tlp1
        '
        resources.ApplyResources(Me.tlp1, "tlp1")
        Me.tlp1.Controls.Add(Me.SB_ReadTBFirstPage, 0, 0)
        Me.tlp1.Controls.Add(Me.tlp2, 0, 1)
        Me.tlp1.Name = "tlp1"
        '
        'SB_ReadTBFirstPage
        '
        Me.SB_ReadTBFirstPage.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.SB_ReadTBFirstPage.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.SB_ReadTBFirstPage.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.SB_ReadTBFirstPage, "SB_ReadTBFirstPage")
        Me.SB_ReadTBFirstPage.Name = "SB_ReadTBFirstPage"
        Me.SB_ReadTBFirstPage.ReadOnlyMarkerColor = System.Drawing.Color.Empty
        Me.SB_ReadTBFirstPage.Style = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        Me.SB_ReadTBFirstPage.Value = True
        Me.SB_ReadTBFirstPage.ValueObject = "Y"
        '
        'tlp2
        '
        resources.ApplyResources(Me.tlp2, "tlp2")
        Me.tlp2.Controls.Add(Me.NUD_Szerokosc, 2, 0)
        Me.tlp2.Controls.Add(Me.L3, 1, 0)
        Me.tlp2.Controls.Add(Me.NUD_Wysokosc, 2, 1)
        Me.tlp2.Controls.Add(Me.L4, 1, 1)
        Me.tlp2.Name = "tlp2"
        '
        'NUD_Szerokosc
        '
        Me.NUD_Szerokosc.DecimalPlaces = 1
        Me.NUD_Szerokosc.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        resources.ApplyResources(Me.NUD_Szerokosc, "NUD_Szerokosc")
        Me.NUD_Szerokosc.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.NUD_Szerokosc.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_Szerokosc.Name = "NUD_Szerokosc"
        Me.NUD_Szerokosc.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'L3
        '
        resources.ApplyResources(Me.L3, "L3")
        '
        '
        '
        Me.L3.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.L3.ForeColor = System.Drawing.Color.Gray
        Me.L3.Name = "L3"
        Me.L3.Style = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        Me.L3.TextAlignment = System.Drawing.StringAlignment.Far
        Me.L3.TextLineAlignment = System.Drawing.StringAlignment.Near
        '
        'NUD_Wysokosc
        '
        Me.NUD_Wysokosc.DecimalPlaces = 1
        Me.NUD_Wysokosc.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        resources.ApplyResources(Me.NUD_Wysokosc, "NUD_Wysokosc")
        Me.NUD_Wysokosc.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.NUD_Wysokosc.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_Wysokosc.Name = "NUD_Wysokosc"
        Me.NUD_Wysokosc.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'L4
        '
        resources.ApplyResources(Me.L4, "L4")
        '
        '
        '
        Me.L4.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.L4.ForeColor = System.Drawing.Color.Gray
        Me.L4.Name = "L4"
        Me.L4.Style = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        Me.L4.TextAlignment = System.Drawing.StringAlignment.Far
        Me.L4.TextLineAlignment = System.Drawing.StringAlignment.Near
        '
        'Button_Otworz
        '
        Me.Button_Otworz.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.Button_Otworz.BackColor = System.Drawing.Color.Transparent
        Me.Button_Otworz.Checked = True
        Me.Button_Otworz.ColorTable = DevComponents.DotNetBar.eButtonColor.Flat
        resources.ApplyResources(Me.Button_Otworz, "Button_Otworz")
        Me.Button_Otworz.Name = "Button_Otworz"
        Me.Button_Otworz.Style = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        '
        'GroupPanel1
        '
        Me.GroupPanel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(45, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(48, Byte), Integer))
        Me.GroupPanel1.CanvasColor = System.Drawing.Color.FromArgb(CType(CType(45, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(48, Byte), Integer))
        Me.GroupPanel1.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        Me.GroupPanel1.Controls.Add(Me.Button_Otworz)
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
        'TLP
        '
        Me.TLP.BackColor = System.Drawing.Color.LightGray
        resources.ApplyResources(Me.TLP, "TLP")
        Me.TLP.Controls.Add(Me.CP, 1, 1)
        Me.TLP.Name = "TLP"
        Me.TLP.UseWaitCursor = True
        '
        'CP
        '
        Me.CP.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.CP.BackgroundStyle.BackColor = System.Drawing.Color.Transparent
        Me.CP.BackgroundStyle.BackColor2 = System.Drawing.Color.Transparent
        Me.CP.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.CP.Cursor = System.Windows.Forms.Cursors.WaitCursor
        resources.ApplyResources(Me.CP, "CP")
        Me.CP.Name = "CP"
        Me.CP.PieBorderDark = System.Drawing.Color.Transparent
        Me.CP.PieBorderLight = System.Drawing.Color.Transparent
        Me.CP.ProgressBarType = DevComponents.DotNetBar.eCircularProgressType.Pie
        Me.CP.ProgressColor = System.Drawing.Color.Gray
        Me.CP.ProgressTextColor = System.Drawing.Color.Black
        Me.CP.ProgressTextFormat = "{0} %"
        Me.CP.ProgressTextVisible = True
        Me.CP.Style = DevComponents.DotNetBar.eDotNetBarStyle.OfficeXP
        Me.CP.UseWaitCursor = True
        '
        'SB_RozetnijPS
        '
        Me.SB_RozetnijPS.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.SB_RozetnijPS.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.SB_RozetnijPS.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.SB_RozetnijPS, "SB_RozetnijPS")
        Me.SB_RozetnijPS.Name = "SB_RozetnijPS"
        Me.SB_RozetnijPS.ReadOnlyMarkerColor = System.Drawing.Color.Empty
        Me.SB_RozetnijPS.Style = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        '
        'SB_RozetnijOS
        '
        Me.SB_RozetnijOS.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.SB_RozetnijOS.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.SB_RozetnijOS.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.SB_RozetnijOS, "SB_RozetnijOS")
        Me.SB_RozetnijOS.Name = "SB_RozetnijOS"
        Me.SB_RozetnijOS.ReadOnlyMarkerColor = System.Drawing.Color.Empty
        Me.SB_RozetnijOS.Style = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        '
        'ChB_Optymalizacja
        '
        Me.ChB_Optymalizacja.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.ChB_Optymalizacja.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ChB_Optymalizacja.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.ChB_Optymalizacja, "ChB_Optymalizacja")
        Me.ChB_Optymalizacja.Name = "ChB_Optymalizacja"
        Me.ChB_Optymalizacja.ReadOnlyMarkerColor = System.Drawing.Color.Empty
        Me.ChB_Optymalizacja.Style = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        '
        'BTB_Anuluj
        '
        Me.BTB_Anuluj.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.BTB_Anuluj.BackColor = System.Drawing.Color.Transparent
        Me.BTB_Anuluj.Checked = True
        Me.BTB_Anuluj.ColorTable = DevComponents.DotNetBar.eButtonColor.Flat
        Me.BTB_Anuluj.DialogResult = System.Windows.Forms.DialogResult.Cancel
        resources.ApplyResources(Me.BTB_Anuluj, "BTB_Anuluj")
        Me.BTB_Anuluj.Name = "BTB_Anuluj"
        Me.BTB_Anuluj.Style = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        Me.BTB_Anuluj.SymbolSize = 15.0!
        '
        'TableLayoutPanel1
        '
        resources.ApplyResources(Me.TableLayoutPanel1, "TableLayoutPanel1")
        Me.TableLayoutPanel1.Controls.Add(Me.GroupPanel1, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.SB_RozetnijPS, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.ChB_Optymalizacja, 0, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.Button_Rozetnij, 0, 5)
        Me.TableLayoutPanel1.Controls.Add(Me.SB_RozetnijOS, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.GroupPanel3, 0, 3)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        '
        'Dodatkowe_Rozcinacz_RW
        '
        Me.AcceptButton = Me.Button_Rozetnij
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.CancelButton = Me.BTB_Anuluj
        Me.CaptionFont = New System.Drawing.Font("Tahoma", 9.0!)
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Controls.Add(Me.BTB_Anuluj)
        Me.Controls.Add(Me.TLP)
        Me.DoubleBuffered = True
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Dodatkowe_Rozcinacz_RW"
        Me.ShowInTaskbar = False
        Me.TopLeftCornerSize = 0
        Me.TopRightCornerSize = 0
        Me.GroupPanel3.ResumeLayout(False)
        Me.tlp1.ResumeLayout(False)
        Me.tlp2.ResumeLayout(False)
        Me.tlp2.PerformLayout()
        CType(Me.NUD_Szerokosc, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_Wysokosc, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupPanel1.ResumeLayout(False)
        Me.TLP.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents Button_Rozetnij As DevComponents.DotNetBar.ButtonX
    Friend WithEvents Button_Otworz As DevComponents.DotNetBar.ButtonX
    Friend WithEvents GroupPanel3 As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents GroupPanel1 As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents tlp1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TLP As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents CP As DevComponents.DotNetBar.Controls.CircularProgress
    Friend WithEvents SB_ReadTBFirstPage As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents tlp2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents NUD_Szerokosc As NumericUpDown
    Friend WithEvents L3 As DevComponents.DotNetBar.LabelX
    Friend WithEvents NUD_Wysokosc As NumericUpDown
    Friend WithEvents L4 As DevComponents.DotNetBar.LabelX
    Friend WithEvents SB_RozetnijPS As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents SB_RozetnijOS As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents ChB_Optymalizacja As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents BTB_Anuluj As DevComponents.DotNetBar.ButtonX
    Friend WithEvents TableLayoutPanel1 As TableLayoutPanel
End Class
End Namespace
