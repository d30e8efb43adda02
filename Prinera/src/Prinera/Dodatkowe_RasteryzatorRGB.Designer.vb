Namespace Prinera
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class Dodatkowe_RasteryzatorRGB
    Inherits DevComponents.DotNetBar.Office2007Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Dodatkowe_RasteryzatorRGB))
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.ramka1 = New DevComponents.DotNetBar.Controls.GroupPanel()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.RB_PNG = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.RB_TIFF = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.JpgCheckBox = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.ButtonX_Wykonaj = New DevComponents.DotNetBar.ButtonX()
        Me.GroupPanel5 = New DevComponents.DotNetBar.Controls.GroupPanel()
        Me.Button_Otworz = New DevComponents.DotNetBar.ButtonX()
        Me.ProgressLayout = New System.Windows.Forms.TableLayoutPanel()
        Me.ProgressCircle = New DevComponents.DotNetBar.Controls.CircularProgress()
        Me.GroupPanel1 = New DevComponents.DotNetBar.Controls.GroupPanel()
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel5 = New System.Windows.Forms.TableLayoutPanel()
        Me.DpiNumeric = New System.Windows.Forms.NumericUpDown()
        Me.Dpi220CheckBox = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.Dpi150CheckBox = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.Dpi60CheckBox = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.Dpi600CheckBox = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.Dpi350CheckBox = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.Dpi300CheckBox = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.Dpi96CheckBox = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.Dpi72CheckBox = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.LabelX1 = New DevComponents.DotNetBar.LabelX()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.GroupPanel2 = New DevComponents.DotNetBar.Controls.GroupPanel()
        Me.TableLayoutPanel4 = New System.Windows.Forms.TableLayoutPanel()
        Me.LabelX2 = New DevComponents.DotNetBar.LabelX()
        Me.TextBox_Zakres = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.SB_ZakresStron = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.BTB_Anuluj = New DevComponents.DotNetBar.ButtonX()
        Me.SB_Polacz = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.ramka1.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.GroupPanel5.SuspendLayout()
        Me.ProgressLayout.SuspendLayout()
        Me.GroupPanel1.SuspendLayout()
        Me.TableLayoutPanel3.SuspendLayout()
        Me.TableLayoutPanel5.SuspendLayout()
        CType(Me.DpiNumeric, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupPanel2.SuspendLayout()
        Me.TableLayoutPanel4.SuspendLayout()
        Me.SuspendLayout()
        '
        'TextBox1
        '
        resources.ApplyResources(Me.TextBox1, "TextBox1")
        Me.TextBox1.Name = "TextBox1"
        '
        'ramka1
        '
        Me.ramka1.BackColor = System.Drawing.Color.FromArgb(CType(CType(45, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(48, Byte), Integer))
        Me.ramka1.CanvasColor = System.Drawing.Color.FromArgb(CType(CType(45, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(48, Byte), Integer))
        Me.ramka1.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ramka1.Controls.Add(Me.TableLayoutPanel1)
        Me.ramka1.DisabledBackColor = System.Drawing.Color.Empty
        Me.ramka1.DrawTitleBox = False
        resources.ApplyResources(Me.ramka1, "ramka1")
        Me.ramka1.Name = "ramka1"
        '
        '
        '
        Me.ramka1.Style.BackColorGradientAngle = 90
        Me.ramka1.Style.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ramka1.Style.BorderBottomWidth = 1
        Me.ramka1.Style.BorderColor = System.Drawing.Color.Gray
        Me.ramka1.Style.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ramka1.Style.BorderLeftWidth = 1
        Me.ramka1.Style.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ramka1.Style.BorderRightWidth = 1
        Me.ramka1.Style.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.ramka1.Style.BorderTopWidth = 1
        Me.ramka1.Style.CornerDiameter = 4
        Me.ramka1.Style.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ramka1.Style.TextAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Center
        Me.ramka1.Style.TextColor = System.Drawing.Color.Gray
        Me.ramka1.Style.TextLineAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Near
        '
        '
        '
        Me.ramka1.StyleMouseDown.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        '
        '
        Me.ramka1.StyleMouseOver.BorderColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(130, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.ramka1.StyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        'TableLayoutPanel1
        '
        resources.ApplyResources(Me.TableLayoutPanel1, "TableLayoutPanel1")
        Me.TableLayoutPanel1.Controls.Add(Me.RB_PNG, 3, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.RB_TIFF, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.JpgCheckBox, 6, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        '
        'RB_PNG
        '
        resources.ApplyResources(Me.RB_PNG, "RB_PNG")
        '
        '
        '
        Me.RB_PNG.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.RB_PNG.CheckBoxStyle = DevComponents.DotNetBar.eCheckBoxStyle.RadioButton
        Me.RB_PNG.Name = "RB_PNG"
        Me.RB_PNG.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        '
        'RB_TIFF
        '
        resources.ApplyResources(Me.RB_TIFF, "RB_TIFF")
        '
        '
        '
        Me.RB_TIFF.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.RB_TIFF.CheckBoxStyle = DevComponents.DotNetBar.eCheckBoxStyle.RadioButton
        Me.RB_TIFF.Checked = True
        Me.RB_TIFF.CheckState = System.Windows.Forms.CheckState.Checked
        Me.RB_TIFF.CheckValue = "Y"
        Me.RB_TIFF.Name = "RB_TIFF"
        Me.RB_TIFF.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        '
        'JpgCheckBox
        '
        resources.ApplyResources(Me.JpgCheckBox, "RB_JPG")
        '
        '
        '
        Me.JpgCheckBox.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.JpgCheckBox.CheckBoxStyle = DevComponents.DotNetBar.eCheckBoxStyle.RadioButton
        Me.JpgCheckBox.Name = "RB_JPG"
        Me.JpgCheckBox.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        '
        'ButtonX_Wykonaj
        '
        Me.ButtonX_Wykonaj.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonX_Wykonaj.Checked = True
        Me.ButtonX_Wykonaj.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        resources.ApplyResources(Me.ButtonX_Wykonaj, "ButtonX_Wykonaj")
        Me.ButtonX_Wykonaj.Name = "ButtonX_Wykonaj"
        Me.ButtonX_Wykonaj.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        '
        'GroupPanel5
        '
        Me.GroupPanel5.BackColor = System.Drawing.Color.FromArgb(CType(CType(45, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(48, Byte), Integer))
        Me.GroupPanel5.CanvasColor = System.Drawing.Color.FromArgb(CType(CType(45, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(48, Byte), Integer))
        Me.GroupPanel5.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.GroupPanel5.Controls.Add(Me.Button_Otworz)
        Me.GroupPanel5.DisabledBackColor = System.Drawing.Color.Empty
        Me.GroupPanel5.DrawTitleBox = False
        resources.ApplyResources(Me.GroupPanel5, "GroupPanel5")
        Me.GroupPanel5.Name = "GroupPanel5"
        '
        '
        '
        Me.GroupPanel5.Style.BackColorGradientAngle = 90
        Me.GroupPanel5.Style.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GroupPanel5.Style.BorderBottomWidth = 1
        Me.GroupPanel5.Style.BorderColor = System.Drawing.Color.Gray
        Me.GroupPanel5.Style.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GroupPanel5.Style.BorderLeftWidth = 1
        Me.GroupPanel5.Style.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GroupPanel5.Style.BorderRightWidth = 1
        Me.GroupPanel5.Style.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GroupPanel5.Style.BorderTopWidth = 1
        Me.GroupPanel5.Style.CornerDiameter = 4
        Me.GroupPanel5.Style.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.GroupPanel5.Style.TextAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Center
        Me.GroupPanel5.Style.TextColor = System.Drawing.Color.Gray
        Me.GroupPanel5.Style.TextLineAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Near
        '
        '
        '
        Me.GroupPanel5.StyleMouseDown.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        '
        '
        Me.GroupPanel5.StyleMouseOver.BorderColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(130, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.GroupPanel5.StyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        'Button_Otworz
        '
        Me.Button_Otworz.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.Button_Otworz.BackColor = System.Drawing.Color.Transparent
        Me.Button_Otworz.Checked = True
        Me.Button_Otworz.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        resources.ApplyResources(Me.Button_Otworz, "Button_Otworz")
        Me.Button_Otworz.Name = "Button_Otworz"
        Me.Button_Otworz.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        '
        'ProgressLayout
        '
        Me.ProgressLayout.BackColor = System.Drawing.Color.LightGray
        resources.ApplyResources(Me.ProgressLayout, "TLP")
        Me.ProgressLayout.Controls.Add(Me.ProgressCircle, 1, 1)
        Me.ProgressLayout.Name = "TLP"
        Me.ProgressLayout.UseWaitCursor = True
        '
        'ProgressCircle
        '
        Me.ProgressCircle.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.ProgressCircle.BackgroundStyle.BackColor = System.Drawing.Color.Transparent
        Me.ProgressCircle.BackgroundStyle.BackColor2 = System.Drawing.Color.Transparent
        Me.ProgressCircle.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ProgressCircle.Cursor = System.Windows.Forms.Cursors.WaitCursor
        resources.ApplyResources(Me.ProgressCircle, "CP")
        Me.ProgressCircle.Name = "CP"
        Me.ProgressCircle.PieBorderDark = System.Drawing.Color.Transparent
        Me.ProgressCircle.PieBorderLight = System.Drawing.Color.Transparent
        Me.ProgressCircle.ProgressBarType = DevComponents.DotNetBar.eCircularProgressType.Donut
        Me.ProgressCircle.ProgressColor = System.Drawing.Color.Gray
        Me.ProgressCircle.ProgressTextColor = System.Drawing.Color.Black
        Me.ProgressCircle.ProgressTextFormat = Nothing
        Me.ProgressCircle.ProgressTextVisible = True
        Me.ProgressCircle.Style = DevComponents.DotNetBar.eDotNetBarStyle.OfficeXP
        Me.ProgressCircle.UseWaitCursor = True
        '
        'GroupPanel1
        '
        Me.GroupPanel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(45, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(48, Byte), Integer))
        Me.GroupPanel1.CanvasColor = System.Drawing.Color.FromArgb(CType(CType(45, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(48, Byte), Integer))
        Me.GroupPanel1.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.GroupPanel1.Controls.Add(Me.TableLayoutPanel3)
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
        'TableLayoutPanel3
        '
        resources.ApplyResources(Me.TableLayoutPanel3, "TableLayoutPanel3")
        Me.TableLayoutPanel3.Controls.Add(Me.TableLayoutPanel5, 0, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.LabelX1, 0, 1)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        '
        'TableLayoutPanel5
        '
        resources.ApplyResources(Me.TableLayoutPanel5, "TableLayoutPanel5")
        Me.TableLayoutPanel5.Controls.Add(Me.DpiNumeric, 8, 0)
        Me.TableLayoutPanel5.Controls.Add(Me.Dpi220CheckBox, 3, 0)
        Me.TableLayoutPanel5.Controls.Add(Me.Dpi150CheckBox, 4, 0)
        Me.TableLayoutPanel5.Controls.Add(Me.Dpi60CheckBox, 7, 0)
        Me.TableLayoutPanel5.Controls.Add(Me.Dpi600CheckBox, 0, 0)
        Me.TableLayoutPanel5.Controls.Add(Me.Dpi350CheckBox, 1, 0)
        Me.TableLayoutPanel5.Controls.Add(Me.Dpi300CheckBox, 2, 0)
        Me.TableLayoutPanel5.Controls.Add(Me.Dpi96CheckBox, 5, 0)
        Me.TableLayoutPanel5.Controls.Add(Me.Dpi72CheckBox, 6, 0)
        Me.TableLayoutPanel5.Name = "TableLayoutPanel5"
        '
        'DpiNumeric
        '
        resources.ApplyResources(Me.DpiNumeric, "II_Rozdzielczosc")
        Me.DpiNumeric.Maximum = New Decimal(New Integer() {3000, 0, 0, 0})
        Me.DpiNumeric.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.DpiNumeric.Name = "II_Rozdzielczosc"
        Me.DpiNumeric.Value = New Decimal(New Integer() {300, 0, 0, 0})
        '
        'Dpi220CheckBox
        '
        resources.ApplyResources(Me.Dpi220CheckBox, "cb220")
        '
        '
        '
        Me.Dpi220CheckBox.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.Dpi220CheckBox.CheckBoxStyle = DevComponents.DotNetBar.eCheckBoxStyle.RadioButton
        Me.Dpi220CheckBox.Name = "cb220"
        Me.Dpi220CheckBox.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        '
        'Dpi150CheckBox
        '
        resources.ApplyResources(Me.Dpi150CheckBox, "cb150")
        '
        '
        '
        Me.Dpi150CheckBox.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.Dpi150CheckBox.CheckBoxStyle = DevComponents.DotNetBar.eCheckBoxStyle.RadioButton
        Me.Dpi150CheckBox.Name = "cb150"
        Me.Dpi150CheckBox.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        '
        'Dpi60CheckBox
        '
        resources.ApplyResources(Me.Dpi60CheckBox, "cb60")
        '
        '
        '
        Me.Dpi60CheckBox.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.Dpi60CheckBox.CheckBoxStyle = DevComponents.DotNetBar.eCheckBoxStyle.RadioButton
        Me.Dpi60CheckBox.Name = "cb60"
        Me.Dpi60CheckBox.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        '
        'Dpi600CheckBox
        '
        resources.ApplyResources(Me.Dpi600CheckBox, "cb600")
        '
        '
        '
        Me.Dpi600CheckBox.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.Dpi600CheckBox.CheckBoxStyle = DevComponents.DotNetBar.eCheckBoxStyle.RadioButton
        Me.Dpi600CheckBox.Name = "cb600"
        Me.Dpi600CheckBox.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        '
        'Dpi350CheckBox
        '
        resources.ApplyResources(Me.Dpi350CheckBox, "cb350")
        '
        '
        '
        Me.Dpi350CheckBox.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.Dpi350CheckBox.CheckBoxStyle = DevComponents.DotNetBar.eCheckBoxStyle.RadioButton
        Me.Dpi350CheckBox.Name = "cb350"
        Me.Dpi350CheckBox.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        '
        'Dpi300CheckBox
        '
        resources.ApplyResources(Me.Dpi300CheckBox, "cb300")
        '
        '
        '
        Me.Dpi300CheckBox.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.Dpi300CheckBox.CheckBoxStyle = DevComponents.DotNetBar.eCheckBoxStyle.RadioButton
        Me.Dpi300CheckBox.Checked = True
        Me.Dpi300CheckBox.CheckState = System.Windows.Forms.CheckState.Checked
        Me.Dpi300CheckBox.CheckValue = "Y"
        Me.Dpi300CheckBox.Name = "cb300"
        Me.Dpi300CheckBox.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        '
        'Dpi96CheckBox
        '
        resources.ApplyResources(Me.Dpi96CheckBox, "cb96")
        '
        '
        '
        Me.Dpi96CheckBox.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.Dpi96CheckBox.CheckBoxStyle = DevComponents.DotNetBar.eCheckBoxStyle.RadioButton
        Me.Dpi96CheckBox.Name = "cb96"
        Me.Dpi96CheckBox.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        '
        'Dpi72CheckBox
        '
        resources.ApplyResources(Me.Dpi72CheckBox, "cb72")
        '
        '
        '
        Me.Dpi72CheckBox.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.Dpi72CheckBox.CheckBoxStyle = DevComponents.DotNetBar.eCheckBoxStyle.RadioButton
        Me.Dpi72CheckBox.Name = "cb72"
        Me.Dpi72CheckBox.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        '
        'LabelX1
        '
        resources.ApplyResources(Me.LabelX1, "LabelX1")
        '
        '
        '
        Me.LabelX1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX1.Name = "LabelX1"
        Me.LabelX1.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.LabelX1.TextAlignment = System.Drawing.StringAlignment.Center
        Me.LabelX1.WordWrap = True
        '
        'OpenFileDialog1
        '
        resources.ApplyResources(Me.OpenFileDialog1, "OpenFileDialog1")
        '
        'GroupPanel2
        '
        Me.GroupPanel2.BackColor = System.Drawing.Color.FromArgb(CType(CType(45, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(48, Byte), Integer))
        Me.GroupPanel2.CanvasColor = System.Drawing.Color.FromArgb(CType(CType(45, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(48, Byte), Integer))
        Me.GroupPanel2.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.GroupPanel2.Controls.Add(Me.TableLayoutPanel4)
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
        Me.GroupPanel2.StyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        'TableLayoutPanel4
        '
        resources.ApplyResources(Me.TableLayoutPanel4, "TableLayoutPanel4")
        Me.TableLayoutPanel4.Controls.Add(Me.LabelX2, 0, 2)
        Me.TableLayoutPanel4.Controls.Add(Me.TextBox_Zakres, 0, 1)
        Me.TableLayoutPanel4.Controls.Add(Me.SB_ZakresStron, 0, 0)
        Me.TableLayoutPanel4.Name = "TableLayoutPanel4"
        '
        'LabelX2
        '
        resources.ApplyResources(Me.LabelX2, "LabelX2")
        '
        '
        '
        Me.LabelX2.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX2.Name = "LabelX2"
        Me.LabelX2.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.LabelX2.TextLineAlignment = System.Drawing.StringAlignment.Near
        Me.LabelX2.WordWrap = True
        '
        'TextBox_Zakres
        '
        Me.TextBox_Zakres.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.TextBox_Zakres.Border.Class = "TextBoxBorder"
        Me.TextBox_Zakres.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.TextBox_Zakres.DisabledBackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.TextBox_Zakres, "TextBox_Zakres")
        Me.TextBox_Zakres.ForeColor = System.Drawing.Color.Black
        Me.TextBox_Zakres.Name = "TextBox_Zakres"
        '
        'SB_ZakresStron
        '
        Me.SB_ZakresStron.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.SB_ZakresStron.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.SB_ZakresStron.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.SB_ZakresStron, "SB_ZakresStron")
        Me.SB_ZakresStron.Name = "SB_ZakresStron"
        Me.SB_ZakresStron.ReadOnlyMarkerColor = System.Drawing.Color.Empty
        Me.SB_ZakresStron.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        '
        'BTB_Anuluj
        '
        Me.BTB_Anuluj.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.BTB_Anuluj.BackColor = System.Drawing.Color.Transparent
        Me.BTB_Anuluj.Checked = True
        Me.BTB_Anuluj.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.BTB_Anuluj.DialogResult = System.Windows.Forms.DialogResult.Cancel
        resources.ApplyResources(Me.BTB_Anuluj, "BTB_Anuluj")
        Me.BTB_Anuluj.Name = "BTB_Anuluj"
        Me.BTB_Anuluj.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.BTB_Anuluj.SymbolSize = 15!
        '
        'SB_Polacz
        '
        Me.SB_Polacz.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.SB_Polacz.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.SB_Polacz.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.SB_Polacz, "SB_Polacz")
        Me.SB_Polacz.Name = "SB_Polacz"
        Me.SB_Polacz.ReadOnlyMarkerColor = System.Drawing.Color.Empty
        Me.SB_Polacz.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        '
        'Dodatkowe_RasteryzatorRGB
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.White
        Me.BottomLeftCornerSize = 0
        Me.BottomRightCornerSize = 0
        Me.CancelButton = Me.BTB_Anuluj
        Me.CaptionFont = New System.Drawing.Font("Segoe UI", 9.0!)
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.SB_Polacz)
        Me.Controls.Add(Me.BTB_Anuluj)
        Me.Controls.Add(Me.ProgressLayout)
        Me.Controls.Add(Me.GroupPanel1)
        Me.Controls.Add(Me.GroupPanel5)
        Me.Controls.Add(Me.ButtonX_Wykonaj)
        Me.Controls.Add(Me.ramka1)
        Me.Controls.Add(Me.GroupPanel2)
        Me.DoubleBuffered = True
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Dodatkowe_RasteryzatorRGB"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.TopLeftCornerSize = 0
        Me.TopRightCornerSize = 0
        Me.ramka1.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.GroupPanel5.ResumeLayout(False)
        Me.ProgressLayout.ResumeLayout(False)
        Me.GroupPanel1.ResumeLayout(False)
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.TableLayoutPanel3.PerformLayout()
        Me.TableLayoutPanel5.ResumeLayout(False)
        Me.TableLayoutPanel5.PerformLayout()
        CType(Me.DpiNumeric, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupPanel2.ResumeLayout(False)
        Me.TableLayoutPanel4.ResumeLayout(False)
        Me.TableLayoutPanel4.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents TextBox1 As TextBox
    Friend WithEvents ramka1 As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents ButtonX_Wykonaj As DevComponents.DotNetBar.ButtonX
    Friend WithEvents GroupPanel5 As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents Button_Otworz As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ProgressLayout As TableLayoutPanel
    Friend WithEvents ProgressCircle As DevComponents.DotNetBar.Controls.CircularProgress
    Friend WithEvents TableLayoutPanel1 As TableLayoutPanel
    Friend WithEvents GroupPanel1 As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents TableLayoutPanel3 As TableLayoutPanel
    Friend WithEvents LabelX1 As DevComponents.DotNetBar.LabelX
    Friend WithEvents RB_PNG As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents RB_TIFF As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents OpenFileDialog1 As OpenFileDialog
    Friend WithEvents GroupPanel2 As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents TableLayoutPanel4 As TableLayoutPanel
    Friend WithEvents LabelX2 As DevComponents.DotNetBar.LabelX
    Friend WithEvents TextBox_Zakres As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents SB_ZakresStron As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents BTB_Anuluj As DevComponents.DotNetBar.ButtonX
    Friend WithEvents JpgCheckBox As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents TableLayoutPanel5 As TableLayoutPanel
    Friend WithEvents DpiNumeric As NumericUpDown
    Friend WithEvents Dpi220CheckBox As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents Dpi150CheckBox As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents Dpi60CheckBox As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents Dpi600CheckBox As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents Dpi350CheckBox As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents Dpi300CheckBox As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents Dpi96CheckBox As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents Dpi72CheckBox As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents SB_Polacz As DevComponents.DotNetBar.Controls.SwitchButton
End Class
End Namespace
