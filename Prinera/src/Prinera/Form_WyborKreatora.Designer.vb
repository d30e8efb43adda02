Namespace Prinera
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_WyborKreatora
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form_WyborKreatora))
        Me.btn_OK1 = New DevComponents.DotNetBar.ButtonX()
        Me.GPA1 = New DevComponents.DotNetBar.Controls.GroupPanel()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.ButtonX_DwustronnyNiepelnyKC = New DevComponents.DotNetBar.ButtonX()
        Me.ButtonX_DwustronnyNiepelnyKB = New DevComponents.DotNetBar.ButtonX()
        Me.ButtonX_JednostronnyK = New DevComponents.DotNetBar.ButtonX()
        Me.ButtonX_DwustronnyPelnyKC = New DevComponents.DotNetBar.ButtonX()
        Me.ButtonX_DwustronnyPelnyKB = New DevComponents.DotNetBar.ButtonX()
        Me.ButtonX_Anuluj1 = New DevComponents.DotNetBar.ButtonX()
        Me.GPA0 = New DevComponents.DotNetBar.Controls.GroupPanel()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.Lbl_Wyjsciowy_A1 = New System.Windows.Forms.Label()
        Me.Lbl_Wyjsciowy_A2 = New System.Windows.Forms.Label()
        Me.Lbl_Wyjsciowy_A3 = New System.Windows.Forms.Label()
        Me.RBA1 = New DevComponents.DotNetBar.ButtonX()
        Me.RBA2 = New DevComponents.DotNetBar.ButtonX()
        Me.RBA3 = New DevComponents.DotNetBar.ButtonX()
        Me.RBB1 = New DevComponents.DotNetBar.ButtonX()
        Me.RBB2 = New DevComponents.DotNetBar.ButtonX()
        Me.RBB3 = New DevComponents.DotNetBar.ButtonX()
        Me.Lbl_Wyjsciowy_B1 = New System.Windows.Forms.Label()
        Me.Lbl_Wyjsciowy_B2 = New System.Windows.Forms.Label()
        Me.Lbl_Wyjsciowy_B3 = New System.Windows.Forms.Label()
        Me.GalleryContainer1 = New DevComponents.DotNetBar.GalleryContainer()
        Me.TableLayoutPanel7 = New System.Windows.Forms.TableLayoutPanel()
        Me.ButtonX1 = New DevComponents.DotNetBar.ButtonX()
        Me.GPA1.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.GPA0.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.TableLayoutPanel7.SuspendLayout()
        Me.SuspendLayout()
        '
        'btn_OK1
        '
        Me.btn_OK1.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btn_OK1.BackColor = System.Drawing.Color.Transparent
        Me.btn_OK1.Checked = True
        Me.btn_OK1.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        resources.ApplyResources(Me.btn_OK1, "btn_OK1")
        Me.btn_OK1.Name = "btn_OK1"
        Me.btn_OK1.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        '
        'GPA1
        '
        Me.GPA1.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(242, Byte), Integer))
        Me.GPA1.CanvasColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(242, Byte), Integer))
        Me.GPA1.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.GPA1.Controls.Add(Me.TableLayoutPanel1)
        Me.GPA1.DisabledBackColor = System.Drawing.Color.Empty
        Me.GPA1.DrawTitleBox = False
        resources.ApplyResources(Me.GPA1, "GPA1")
        Me.GPA1.Name = "GPA1"
        '
        '
        '
        Me.GPA1.Style.BackColorGradientAngle = 90
        Me.GPA1.Style.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GPA1.Style.BorderBottomWidth = 1
        Me.GPA1.Style.BorderColor = System.Drawing.Color.Gray
        Me.GPA1.Style.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GPA1.Style.BorderLeftWidth = 1
        Me.GPA1.Style.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GPA1.Style.BorderRightWidth = 1
        Me.GPA1.Style.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GPA1.Style.BorderTopWidth = 1
        Me.GPA1.Style.CornerDiameter = 4
        Me.GPA1.Style.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.GPA1.Style.TextAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Center
        Me.GPA1.Style.TextColor = System.Drawing.Color.Gray
        Me.GPA1.Style.TextLineAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Near
        '
        '
        '
        Me.GPA1.StyleMouseDown.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        '
        '
        Me.GPA1.StyleMouseOver.BorderColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(130, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.GPA1.StyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        'TableLayoutPanel1
        '
        resources.ApplyResources(Me.TableLayoutPanel1, "TableLayoutPanel1")
        Me.TableLayoutPanel1.Controls.Add(Me.ButtonX_DwustronnyNiepelnyKC, 4, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.ButtonX_DwustronnyNiepelnyKB, 3, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.ButtonX_JednostronnyK, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.ButtonX_DwustronnyPelnyKC, 2, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.ButtonX_DwustronnyPelnyKB, 1, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        '
        'ButtonX_DwustronnyNiepelnyKC
        '
        Me.ButtonX_DwustronnyNiepelnyKC.AccessibleRole = System.Windows.Forms.AccessibleRole.RadioButton
        Me.ButtonX_DwustronnyNiepelnyKC.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        resources.ApplyResources(Me.ButtonX_DwustronnyNiepelnyKC, "ButtonX_DwustronnyNiepelnyKC")
        Me.ButtonX_DwustronnyNiepelnyKC.ImageTextSpacing = 12
        Me.ButtonX_DwustronnyNiepelnyKC.Name = "ButtonX_DwustronnyNiepelnyKC"
        Me.ButtonX_DwustronnyNiepelnyKC.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.ButtonX_DwustronnyNiepelnyKC.Symbol = ""
        '
        'ButtonX_DwustronnyNiepelnyKB
        '
        Me.ButtonX_DwustronnyNiepelnyKB.AccessibleRole = System.Windows.Forms.AccessibleRole.RadioButton
        Me.ButtonX_DwustronnyNiepelnyKB.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        resources.ApplyResources(Me.ButtonX_DwustronnyNiepelnyKB, "ButtonX_DwustronnyNiepelnyKB")
        Me.ButtonX_DwustronnyNiepelnyKB.ImageTextSpacing = 6
        Me.ButtonX_DwustronnyNiepelnyKB.Name = "ButtonX_DwustronnyNiepelnyKB"
        Me.ButtonX_DwustronnyNiepelnyKB.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.ButtonX_DwustronnyNiepelnyKB.Symbol = ""
        '
        'ButtonX_JednostronnyK
        '
        Me.ButtonX_JednostronnyK.AccessibleRole = System.Windows.Forms.AccessibleRole.RadioButton
        Me.ButtonX_JednostronnyK.Checked = True
        Me.ButtonX_JednostronnyK.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        resources.ApplyResources(Me.ButtonX_JednostronnyK, "ButtonX_JednostronnyK")
        Me.ButtonX_JednostronnyK.ImageTextSpacing = 5
        Me.ButtonX_JednostronnyK.Name = "ButtonX_JednostronnyK"
        Me.ButtonX_JednostronnyK.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.ButtonX_JednostronnyK.Symbol = ""
        Me.ButtonX_JednostronnyK.SymbolSize = 18.0!
        '
        'ButtonX_DwustronnyPelnyKC
        '
        Me.ButtonX_DwustronnyPelnyKC.AccessibleRole = System.Windows.Forms.AccessibleRole.RadioButton
        Me.ButtonX_DwustronnyPelnyKC.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        resources.ApplyResources(Me.ButtonX_DwustronnyPelnyKC, "ButtonX_DwustronnyPelnyKC")
        Me.ButtonX_DwustronnyPelnyKC.ImageTextSpacing = 12
        Me.ButtonX_DwustronnyPelnyKC.Name = "ButtonX_DwustronnyPelnyKC"
        Me.ButtonX_DwustronnyPelnyKC.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.ButtonX_DwustronnyPelnyKC.Symbol = ""
        '
        'ButtonX_DwustronnyPelnyKB
        '
        Me.ButtonX_DwustronnyPelnyKB.AccessibleRole = System.Windows.Forms.AccessibleRole.RadioButton
        Me.ButtonX_DwustronnyPelnyKB.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        resources.ApplyResources(Me.ButtonX_DwustronnyPelnyKB, "ButtonX_DwustronnyPelnyKB")
        Me.ButtonX_DwustronnyPelnyKB.ImageTextSpacing = 6
        Me.ButtonX_DwustronnyPelnyKB.Name = "ButtonX_DwustronnyPelnyKB"
        Me.ButtonX_DwustronnyPelnyKB.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.ButtonX_DwustronnyPelnyKB.Symbol = ""
        '
        'ButtonX_Anuluj1
        '
        Me.ButtonX_Anuluj1.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        resources.ApplyResources(Me.ButtonX_Anuluj1, "ButtonX_Anuluj1")
        Me.ButtonX_Anuluj1.BackColor = System.Drawing.Color.Transparent
        Me.ButtonX_Anuluj1.Checked = True
        Me.ButtonX_Anuluj1.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.ButtonX_Anuluj1.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.ButtonX_Anuluj1.Name = "ButtonX_Anuluj1"
        Me.ButtonX_Anuluj1.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        '
        'GPA0
        '
        Me.GPA0.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(242, Byte), Integer))
        Me.GPA0.CanvasColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(242, Byte), Integer))
        Me.GPA0.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.GPA0.Controls.Add(Me.TableLayoutPanel2)
        Me.GPA0.DisabledBackColor = System.Drawing.Color.Empty
        Me.GPA0.DrawTitleBox = False
        resources.ApplyResources(Me.GPA0, "GPA0")
        Me.GPA0.Name = "GPA0"
        '
        '
        '
        Me.GPA0.Style.BackColorGradientAngle = 90
        Me.GPA0.Style.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GPA0.Style.BorderBottomWidth = 1
        Me.GPA0.Style.BorderColor = System.Drawing.Color.Gray
        Me.GPA0.Style.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GPA0.Style.BorderLeftWidth = 1
        Me.GPA0.Style.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GPA0.Style.BorderRightWidth = 1
        Me.GPA0.Style.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GPA0.Style.BorderTopWidth = 1
        Me.GPA0.Style.CornerDiameter = 4
        Me.GPA0.Style.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.GPA0.Style.TextAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Center
        Me.GPA0.Style.TextColor = System.Drawing.Color.Gray
        Me.GPA0.Style.TextLineAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Near
        '
        '
        '
        Me.GPA0.StyleMouseDown.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        '
        '
        Me.GPA0.StyleMouseOver.BorderColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(130, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.GPA0.StyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        'TableLayoutPanel2
        '
        resources.ApplyResources(Me.TableLayoutPanel2, "TableLayoutPanel2")
        Me.TableLayoutPanel2.Controls.Add(Me.Lbl_Wyjsciowy_A1, 0, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.Lbl_Wyjsciowy_A2, 1, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.Lbl_Wyjsciowy_A3, 2, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.RBA1, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.RBA2, 1, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.RBA3, 2, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.RBB1, 0, 4)
        Me.TableLayoutPanel2.Controls.Add(Me.RBB2, 1, 4)
        Me.TableLayoutPanel2.Controls.Add(Me.RBB3, 2, 4)
        Me.TableLayoutPanel2.Controls.Add(Me.Lbl_Wyjsciowy_B1, 0, 5)
        Me.TableLayoutPanel2.Controls.Add(Me.Lbl_Wyjsciowy_B2, 1, 5)
        Me.TableLayoutPanel2.Controls.Add(Me.Lbl_Wyjsciowy_B3, 2, 5)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        '
        'Lbl_Wyjsciowy_A1
        '
        resources.ApplyResources(Me.Lbl_Wyjsciowy_A1, "Lbl_Wyjsciowy_A1")
        Me.Lbl_Wyjsciowy_A1.ForeColor = System.Drawing.Color.Black
        Me.Lbl_Wyjsciowy_A1.Name = "Lbl_Wyjsciowy_A1"
        '
        'Lbl_Wyjsciowy_A2
        '
        resources.ApplyResources(Me.Lbl_Wyjsciowy_A2, "Lbl_Wyjsciowy_A2")
        Me.Lbl_Wyjsciowy_A2.ForeColor = System.Drawing.Color.Black
        Me.Lbl_Wyjsciowy_A2.Name = "Lbl_Wyjsciowy_A2"
        '
        'Lbl_Wyjsciowy_A3
        '
        resources.ApplyResources(Me.Lbl_Wyjsciowy_A3, "Lbl_Wyjsciowy_A3")
        Me.Lbl_Wyjsciowy_A3.ForeColor = System.Drawing.Color.Black
        Me.Lbl_Wyjsciowy_A3.Name = "Lbl_Wyjsciowy_A3"
        '
        'RBA1
        '
        Me.RBA1.AccessibleRole = System.Windows.Forms.AccessibleRole.RadioButton
        Me.RBA1.Checked = True
        Me.RBA1.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        resources.ApplyResources(Me.RBA1, "RBA1")
        Me.RBA1.ImageTextSpacing = 10
        Me.RBA1.Name = "RBA1"
        Me.RBA1.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.RBA1.SymbolSize = 48.0!
        '
        'RBA2
        '
        Me.RBA2.AccessibleRole = System.Windows.Forms.AccessibleRole.RadioButton
        Me.RBA2.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        resources.ApplyResources(Me.RBA2, "RBA2")
        Me.RBA2.ImageTextSpacing = 10
        Me.RBA2.Name = "RBA2"
        Me.RBA2.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        '
        'RBA3
        '
        Me.RBA3.AccessibleRole = System.Windows.Forms.AccessibleRole.RadioButton
        Me.RBA3.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        resources.ApplyResources(Me.RBA3, "RBA3")
        Me.RBA3.ImageTextSpacing = 10
        Me.RBA3.Name = "RBA3"
        Me.RBA3.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        '
        'RBB1
        '
        Me.RBB1.AccessibleRole = System.Windows.Forms.AccessibleRole.RadioButton
        Me.RBB1.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        resources.ApplyResources(Me.RBB1, "RBB1")
        Me.RBB1.ImageTextSpacing = 10
        Me.RBB1.Name = "RBB1"
        Me.RBB1.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        '
        'RBB2
        '
        Me.RBB2.AccessibleRole = System.Windows.Forms.AccessibleRole.RadioButton
        Me.RBB2.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        resources.ApplyResources(Me.RBB2, "RBB2")
        Me.RBB2.ImageTextSpacing = 10
        Me.RBB2.Name = "RBB2"
        Me.RBB2.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        '
        'RBB3
        '
        Me.RBB3.AccessibleRole = System.Windows.Forms.AccessibleRole.RadioButton
        Me.RBB3.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        resources.ApplyResources(Me.RBB3, "RBB3")
        Me.RBB3.ImageTextSpacing = 10
        Me.RBB3.Name = "RBB3"
        Me.RBB3.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        '
        'Lbl_Wyjsciowy_B1
        '
        resources.ApplyResources(Me.Lbl_Wyjsciowy_B1, "Lbl_Wyjsciowy_B1")
        Me.Lbl_Wyjsciowy_B1.ForeColor = System.Drawing.Color.Black
        Me.Lbl_Wyjsciowy_B1.Name = "Lbl_Wyjsciowy_B1"
        '
        'Lbl_Wyjsciowy_B2
        '
        resources.ApplyResources(Me.Lbl_Wyjsciowy_B2, "Lbl_Wyjsciowy_B2")
        Me.Lbl_Wyjsciowy_B2.ForeColor = System.Drawing.Color.Black
        Me.Lbl_Wyjsciowy_B2.Name = "Lbl_Wyjsciowy_B2"
        '
        'Lbl_Wyjsciowy_B3
        '
        resources.ApplyResources(Me.Lbl_Wyjsciowy_B3, "Lbl_Wyjsciowy_B3")
        Me.Lbl_Wyjsciowy_B3.ForeColor = System.Drawing.Color.Black
        Me.Lbl_Wyjsciowy_B3.Name = "Lbl_Wyjsciowy_B3"
        '
        'GalleryContainer1
        '
        Me.GalleryContainer1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.GalleryContainer1.EnableGalleryPopup = False
        Me.GalleryContainer1.LayoutOrientation = DevComponents.DotNetBar.eOrientation.Vertical
        Me.GalleryContainer1.MinimumSize = New System.Drawing.Size(150, 200)
        Me.GalleryContainer1.MultiLine = False
        Me.GalleryContainer1.Name = "GalleryContainer1"
        Me.GalleryContainer1.PopupUsesStandardScrollbars = False
        Me.GalleryContainer1.TitleStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        'TableLayoutPanel7
        '
        resources.ApplyResources(Me.TableLayoutPanel7, "TableLayoutPanel7")
        Me.TableLayoutPanel7.Controls.Add(Me.ButtonX1, 0, 0)
        Me.TableLayoutPanel7.Controls.Add(Me.btn_OK1, 2, 0)
        Me.TableLayoutPanel7.Controls.Add(Me.ButtonX_Anuluj1, 1, 0)
        Me.TableLayoutPanel7.Name = "TableLayoutPanel7"
        '
        'ButtonX1
        '
        Me.ButtonX1.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        resources.ApplyResources(Me.ButtonX1, "ButtonX1")
        Me.ButtonX1.BackColor = System.Drawing.Color.Transparent
        Me.ButtonX1.Checked = True
        Me.ButtonX1.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.ButtonX1.Name = "ButtonX1"
        Me.ButtonX1.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        '
        'Form_WyborKreatora
        '
        Me.AcceptButton = Me.btn_OK1
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.White
        Me.CancelButton = Me.ButtonX_Anuluj1
        Me.CaptionFont = New System.Drawing.Font("Consolas", 9.0!)
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.TableLayoutPanel7)
        Me.Controls.Add(Me.GPA0)
        Me.Controls.Add(Me.GPA1)
        Me.DoubleBuffered = True
        Me.EnableGlass = True
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Form_WyborKreatora"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.TopLeftCornerSize = 0
        Me.TopMost = True
        Me.TopRightCornerSize = 0
        Me.GPA1.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.GPA0.ResumeLayout(False)
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        Me.TableLayoutPanel7.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btn_OK1 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents GPA1 As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents ButtonX_Anuluj1 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents GPA0 As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents TableLayoutPanel1 As TableLayoutPanel
    Friend WithEvents TableLayoutPanel2 As TableLayoutPanel
    Friend WithEvents ButtonX_JednostronnyK As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ButtonX_DwustronnyPelnyKB As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ButtonX_DwustronnyPelnyKC As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ButtonX_DwustronnyNiepelnyKB As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ButtonX_DwustronnyNiepelnyKC As DevComponents.DotNetBar.ButtonX
    Friend WithEvents RBB1 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents RBB2 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents RBB3 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents RBA1 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents RBA3 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents RBA2 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents GalleryContainer1 As DevComponents.DotNetBar.GalleryContainer
    Friend WithEvents TableLayoutPanel7 As TableLayoutPanel
    Friend WithEvents Lbl_Wyjsciowy_A1 As Label
    Friend WithEvents Lbl_Wyjsciowy_A2 As Label
    Friend WithEvents Lbl_Wyjsciowy_A3 As Label
    Friend WithEvents Lbl_Wyjsciowy_B1 As Label
    Friend WithEvents Lbl_Wyjsciowy_B2 As Label
    Friend WithEvents Lbl_Wyjsciowy_B3 As Label
    Friend WithEvents ButtonX1 As DevComponents.DotNetBar.ButtonX
End Class
End Namespace
