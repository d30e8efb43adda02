Namespace Prinera
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Dodatkowe_Autowypelnianie
    Inherits DevComponents.DotNetBar.Office2007Form

    'Formularz przesłania metodę dispose, aby wyczyścić listę składników.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Wymagane przez Projektanta formularzy systemu Windows
    Private components As System.ComponentModel.IContainer

    'UWAGA: następująca procedura jest wymagana przez Projektanta formularzy systemu Windows
    'Możesz to modyfikować, używając Projektanta formularzy systemu Windows. 
    'Nie należy modyfikować za pomocą edytora kodu.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Dodatkowe_Autowypelnianie))
        Me.sb_KierunekWypelnianiaKolumny = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.tlp2 = New System.Windows.Forms.TableLayoutPanel()
        Me.btn_OK = New DevComponents.DotNetBar.ButtonX()
        Me.btn_Anuluj = New DevComponents.DotNetBar.ButtonX()
        Me.GP_Ustalona = New DevComponents.DotNetBar.Controls.GroupPanel()
        Me.TableLayoutPanel6 = New System.Windows.Forms.TableLayoutPanel()
        Me.RB_Nieparzyste = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.RB_All = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.RB_Parzyste = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.GroupPanel2 = New DevComponents.DotNetBar.Controls.GroupPanel()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.NUD_IloscPowtorzen = New System.Windows.Forms.NumericUpDown()
        Me.LabelX1 = New DevComponents.DotNetBar.LabelX()
        Me.sb_KierunekStos = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.Sb_PolozenieParzystychNaKoncu = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.GroupPanel1 = New DevComponents.DotNetBar.Controls.GroupPanel()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.sb_PD = New System.Windows.Forms.RadioButton()
        Me.sb_PG = New System.Windows.Forms.RadioButton()
        Me.sb_LG = New System.Windows.Forms.RadioButton()
        Me.sb_LD = New System.Windows.Forms.RadioButton()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.tlp2.SuspendLayout()
        Me.GP_Ustalona.SuspendLayout()
        Me.TableLayoutPanel6.SuspendLayout()
        Me.GroupPanel2.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.NUD_IloscPowtorzen, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupPanel1.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'sb_KierunekWypelnianiaKolumny
        '
        '
        '
        '
        Me.sb_KierunekWypelnianiaKolumny.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.sb_KierunekWypelnianiaKolumny.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.sb_KierunekWypelnianiaKolumny, "sb_KierunekWypelnianiaKolumny")
        Me.sb_KierunekWypelnianiaKolumny.Name = "sb_KierunekWypelnianiaKolumny"
        Me.sb_KierunekWypelnianiaKolumny.Style = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        '
        'tlp2
        '
        resources.ApplyResources(Me.tlp2, "tlp2")
        Me.tlp2.Controls.Add(Me.btn_OK, 1, 0)
        Me.tlp2.Controls.Add(Me.btn_Anuluj, 0, 0)
        Me.tlp2.Name = "tlp2"
        '
        'btn_OK
        '
        Me.btn_OK.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btn_OK.AntiAlias = True
        Me.btn_OK.BackColor = System.Drawing.Color.Transparent
        Me.btn_OK.Checked = True
        Me.btn_OK.ColorTable = DevComponents.DotNetBar.eButtonColor.Flat
        Me.btn_OK.DialogResult = System.Windows.Forms.DialogResult.OK
        resources.ApplyResources(Me.btn_OK, "btn_OK")
        Me.btn_OK.Name = "btn_OK"
        Me.btn_OK.PopupSide = DevComponents.DotNetBar.ePopupSide.Bottom
        Me.btn_OK.ShowSubItems = False
        Me.btn_OK.Style = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        Me.btn_OK.SubItemsExpandWidth = 24
        '
        'btn_Anuluj
        '
        Me.btn_Anuluj.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btn_Anuluj.AntiAlias = True
        Me.btn_Anuluj.BackColor = System.Drawing.Color.Transparent
        Me.btn_Anuluj.Checked = True
        Me.btn_Anuluj.ColorTable = DevComponents.DotNetBar.eButtonColor.Flat
        Me.btn_Anuluj.DialogResult = System.Windows.Forms.DialogResult.Cancel
        resources.ApplyResources(Me.btn_Anuluj, "btn_Anuluj")
        Me.btn_Anuluj.Name = "btn_Anuluj"
        Me.btn_Anuluj.PopupSide = DevComponents.DotNetBar.ePopupSide.Bottom
        Me.btn_Anuluj.ShowSubItems = False
        Me.btn_Anuluj.Style = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        Me.btn_Anuluj.SubItemsExpandWidth = 30
        '
        'GP_Ustalona
        '
        Me.GP_Ustalona.BackColor = System.Drawing.Color.FromArgb(CType(CType(45, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(48, Byte), Integer))
        Me.GP_Ustalona.CanvasColor = System.Drawing.Color.FromArgb(CType(CType(45, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(48, Byte), Integer))
        Me.GP_Ustalona.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        Me.GP_Ustalona.Controls.Add(Me.TableLayoutPanel6)
        Me.GP_Ustalona.DisabledBackColor = System.Drawing.Color.Empty
        Me.GP_Ustalona.DrawTitleBox = False
        resources.ApplyResources(Me.GP_Ustalona, "GP_Ustalona")
        Me.GP_Ustalona.Name = "GP_Ustalona"
        '
        '
        '
        Me.GP_Ustalona.Style.BackColorGradientAngle = 90
        Me.GP_Ustalona.Style.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GP_Ustalona.Style.BorderBottomWidth = 1
        Me.GP_Ustalona.Style.BorderColor = System.Drawing.Color.Gray
        Me.GP_Ustalona.Style.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GP_Ustalona.Style.BorderLeftWidth = 1
        Me.GP_Ustalona.Style.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GP_Ustalona.Style.BorderRightWidth = 1
        Me.GP_Ustalona.Style.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GP_Ustalona.Style.BorderTopWidth = 1
        Me.GP_Ustalona.Style.CornerDiameter = 4
        Me.GP_Ustalona.Style.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.GP_Ustalona.Style.TextAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Center
        Me.GP_Ustalona.Style.TextColor = System.Drawing.Color.Gray
        Me.GP_Ustalona.Style.TextLineAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Near
        '
        '
        '
        Me.GP_Ustalona.StyleMouseDown.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        '
        '
        Me.GP_Ustalona.StyleMouseOver.BorderColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(130, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.GP_Ustalona.StyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        'TableLayoutPanel6
        '
        resources.ApplyResources(Me.TableLayoutPanel6, "TableLayoutPanel6")
        Me.TableLayoutPanel6.Controls.Add(Me.RB_Nieparzyste, 3, 0)
        Me.TableLayoutPanel6.Controls.Add(Me.RB_All, 1, 0)
        Me.TableLayoutPanel6.Controls.Add(Me.RB_Parzyste, 2, 0)
        Me.TableLayoutPanel6.Name = "TableLayoutPanel6"
        '
        'RB_Nieparzyste
        '
        resources.ApplyResources(Me.RB_Nieparzyste, "RB_Nieparzyste")
        '
        '
        '
        Me.RB_Nieparzyste.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.RB_Nieparzyste.CheckBoxStyle = DevComponents.DotNetBar.eCheckBoxStyle.RadioButton
        Me.RB_Nieparzyste.Name = "RB_Nieparzyste"
        Me.RB_Nieparzyste.Style = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        '
        'RB_All
        '
        resources.ApplyResources(Me.RB_All, "RB_All")
        '
        '
        '
        Me.RB_All.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.RB_All.CheckBoxStyle = DevComponents.DotNetBar.eCheckBoxStyle.RadioButton
        Me.RB_All.Checked = True
        Me.RB_All.CheckState = System.Windows.Forms.CheckState.Checked
        Me.RB_All.CheckValue = "2"
        Me.RB_All.Name = "RB_All"
        Me.RB_All.Style = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        '
        'RB_Parzyste
        '
        resources.ApplyResources(Me.RB_Parzyste, "RB_Parzyste")
        '
        '
        '
        Me.RB_Parzyste.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.RB_Parzyste.CheckBoxStyle = DevComponents.DotNetBar.eCheckBoxStyle.RadioButton
        Me.RB_Parzyste.Name = "RB_Parzyste"
        Me.RB_Parzyste.Style = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        '
        'GroupPanel2
        '
        Me.GroupPanel2.BackColor = System.Drawing.Color.FromArgb(CType(CType(45, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(48, Byte), Integer))
        Me.GroupPanel2.CanvasColor = System.Drawing.Color.FromArgb(CType(CType(45, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(48, Byte), Integer))
        Me.GroupPanel2.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        Me.GroupPanel2.Controls.Add(Me.TableLayoutPanel1)
        Me.GroupPanel2.DisabledBackColor = System.Drawing.Color.Empty
        Me.GroupPanel2.DrawTitleBox = False
        resources.ApplyResources(Me.GroupPanel2, "GroupPanel2")
        Me.GroupPanel2.Name = "GroupPanel2"
        '
        '
        '
        Me.GroupPanel2.Style.BackColorGradientAngle = 90
        Me.GroupPanel2.Style.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GroupPanel2.Style.BorderBottomWidth = 1
        Me.GroupPanel2.Style.BorderColor = System.Drawing.Color.Gray
        Me.GroupPanel2.Style.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GroupPanel2.Style.BorderLeftWidth = 1
        Me.GroupPanel2.Style.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GroupPanel2.Style.BorderRightWidth = 1
        Me.GroupPanel2.Style.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GroupPanel2.Style.BorderTopWidth = 1
        Me.GroupPanel2.Style.CornerDiameter = 4
        Me.GroupPanel2.Style.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.GroupPanel2.Style.TextAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Center
        Me.GroupPanel2.Style.TextColor = System.Drawing.Color.Gray
        Me.GroupPanel2.Style.TextLineAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Near
        '
        '
        '
        Me.GroupPanel2.StyleMouseDown.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        '
        '
        Me.GroupPanel2.StyleMouseOver.BorderColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(130, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.GroupPanel2.StyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        'TableLayoutPanel1
        '
        resources.ApplyResources(Me.TableLayoutPanel1, "TableLayoutPanel1")
        Me.TableLayoutPanel1.Controls.Add(Me.NUD_IloscPowtorzen, 2, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.LabelX1, 1, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        '
        'NUD_IloscPowtorzen
        '
        resources.ApplyResources(Me.NUD_IloscPowtorzen, "NUD_IloscPowtorzen")
        Me.NUD_IloscPowtorzen.Maximum = New Decimal(New Integer() {1000000, 0, 0, 0})
        Me.NUD_IloscPowtorzen.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_IloscPowtorzen.Name = "NUD_IloscPowtorzen"
        Me.NUD_IloscPowtorzen.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'LabelX1
        '
        resources.ApplyResources(Me.LabelX1, "LabelX1")
        '
        '
        '
        Me.LabelX1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX1.Name = "LabelX1"
        Me.LabelX1.Style = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        '
        'sb_KierunekStos
        '
        '
        '
        '
        Me.sb_KierunekStos.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.sb_KierunekStos.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.sb_KierunekStos, "sb_KierunekStos")
        Me.sb_KierunekStos.Name = "sb_KierunekStos"
        Me.sb_KierunekStos.ReadOnlyMarkerColor = System.Drawing.Color.Empty
        Me.sb_KierunekStos.Style = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        '
        'Sb_PolozenieParzystychNaKoncu
        '
        '
        '
        '
        Me.Sb_PolozenieParzystychNaKoncu.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.Sb_PolozenieParzystychNaKoncu.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.Sb_PolozenieParzystychNaKoncu, "Sb_PolozenieParzystychNaKoncu")
        Me.Sb_PolozenieParzystychNaKoncu.Name = "Sb_PolozenieParzystychNaKoncu"
        Me.Sb_PolozenieParzystychNaKoncu.ReadOnlyMarkerColor = System.Drawing.Color.Empty
        Me.Sb_PolozenieParzystychNaKoncu.Style = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        '
        'GroupPanel1
        '
        Me.GroupPanel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(45, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(48, Byte), Integer))
        Me.GroupPanel1.CanvasColor = System.Drawing.Color.FromArgb(CType(CType(45, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(48, Byte), Integer))
        Me.GroupPanel1.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        Me.GroupPanel1.Controls.Add(Me.PictureBox1)
        Me.GroupPanel1.Controls.Add(Me.sb_PD)
        Me.GroupPanel1.Controls.Add(Me.sb_PG)
        Me.GroupPanel1.Controls.Add(Me.sb_LG)
        Me.GroupPanel1.Controls.Add(Me.sb_LD)
        Me.GroupPanel1.Controls.Add(Me.sb_KierunekWypelnianiaKolumny)
        Me.GroupPanel1.DisabledBackColor = System.Drawing.Color.Empty
        Me.GroupPanel1.DrawTitleBox = False
        resources.ApplyResources(Me.GroupPanel1, "GroupPanel1")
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
        'PictureBox1
        '
        Me.PictureBox1.Image = My.Resources.Resources.KlgImage
        resources.ApplyResources(Me.PictureBox1, "PictureBox1")
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.TabStop = False
        '
        'sb_PD
        '
        resources.ApplyResources(Me.sb_PD, "sb_PD")
        Me.sb_PD.Name = "sb_PD"
        Me.sb_PD.UseVisualStyleBackColor = True
        '
        'sb_PG
        '
        resources.ApplyResources(Me.sb_PG, "sb_PG")
        Me.sb_PG.Name = "sb_PG"
        Me.sb_PG.UseVisualStyleBackColor = True
        '
        'sb_LG
        '
        resources.ApplyResources(Me.sb_LG, "sb_LG")
        Me.sb_LG.Checked = True
        Me.sb_LG.Name = "sb_LG"
        Me.sb_LG.TabStop = True
        Me.sb_LG.UseVisualStyleBackColor = True
        '
        'sb_LD
        '
        resources.ApplyResources(Me.sb_LD, "sb_LD")
        Me.sb_LD.Name = "sb_LD"
        Me.sb_LD.UseVisualStyleBackColor = True
        '
        'Dodatkowe_Autowypelnianie
        '
        Me.AcceptButton = Me.btn_OK
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.CancelButton = Me.btn_Anuluj
        Me.CaptionFont = New System.Drawing.Font("Arial", 9.0!)
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.GroupPanel1)
        Me.Controls.Add(Me.Sb_PolozenieParzystychNaKoncu)
        Me.Controls.Add(Me.sb_KierunekStos)
        Me.Controls.Add(Me.GroupPanel2)
        Me.Controls.Add(Me.GP_Ustalona)
        Me.Controls.Add(Me.tlp2)
        Me.DoubleBuffered = True
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Dodatkowe_Autowypelnianie"
        Me.ShowInTaskbar = False
        Me.TopLeftCornerSize = 0
        Me.TopRightCornerSize = 0
        Me.tlp2.ResumeLayout(False)
        Me.GP_Ustalona.ResumeLayout(False)
        Me.GP_Ustalona.PerformLayout()
        Me.TableLayoutPanel6.ResumeLayout(False)
        Me.TableLayoutPanel6.PerformLayout()
        Me.GroupPanel2.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        CType(Me.NUD_IloscPowtorzen, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupPanel1.ResumeLayout(False)
        Me.GroupPanel1.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents sb_KierunekWypelnianiaKolumny As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents tlp2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents btn_OK As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btn_Anuluj As DevComponents.DotNetBar.ButtonX
    Friend WithEvents GP_Ustalona As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents TableLayoutPanel6 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents RB_Nieparzyste As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents RB_All As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents RB_Parzyste As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents GroupPanel2 As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents NUD_IloscPowtorzen As System.Windows.Forms.NumericUpDown
    Friend WithEvents LabelX1 As DevComponents.DotNetBar.LabelX
    Friend WithEvents sb_KierunekStos As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents Sb_PolozenieParzystychNaKoncu As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents GroupPanel1 As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents sb_PD As System.Windows.Forms.RadioButton
    Friend WithEvents sb_PG As System.Windows.Forms.RadioButton
    Friend WithEvents sb_LG As System.Windows.Forms.RadioButton
    Friend WithEvents sb_LD As System.Windows.Forms.RadioButton
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
End Class
End Namespace
