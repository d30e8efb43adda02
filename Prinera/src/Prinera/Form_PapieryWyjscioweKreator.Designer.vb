Namespace Prinera
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_PapieryWyjscioweKreator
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form_PapieryWyjscioweKreator))
        Me.btn_OK = New DevComponents.DotNetBar.ButtonX()
        Me.btn_Anuluj = New DevComponents.DotNetBar.ButtonX()
        Me.Tlp_A1 = New System.Windows.Forms.TableLayoutPanel()
        Me.Nud_A1Szer = New System.Windows.Forms.NumericUpDown()
        Me.LabelX1 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX2 = New DevComponents.DotNetBar.LabelX()
        Me.Nud_A1Wys = New System.Windows.Forms.NumericUpDown()
        Me.SB_A1ISO = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.GroupPanel2 = New DevComponents.DotNetBar.Controls.GroupPanel()
        Me.GroupPanel3 = New DevComponents.DotNetBar.Controls.GroupPanel()
        Me.Tlp_A2 = New System.Windows.Forms.TableLayoutPanel()
        Me.LblA6 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX4 = New DevComponents.DotNetBar.LabelX()
        Me.LblA1 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX10 = New DevComponents.DotNetBar.LabelX()
        Me.LblDLA = New DevComponents.DotNetBar.LabelX()
        Me.LabelX5a = New DevComponents.DotNetBar.LabelX()
        Me.LblA7 = New DevComponents.DotNetBar.LabelX()
        Me.LblA5 = New DevComponents.DotNetBar.LabelX()
        Me.LblA4 = New DevComponents.DotNetBar.LabelX()
        Me.LblA3 = New DevComponents.DotNetBar.LabelX()
        Me.LblA2 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX5 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX6 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX7 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX8 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX9 = New DevComponents.DotNetBar.LabelX()
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel()
        Me.GroupPanel1 = New DevComponents.DotNetBar.Controls.GroupPanel()
        Me.GroupPanel4 = New DevComponents.DotNetBar.Controls.GroupPanel()
        Me.Tlp_B2 = New System.Windows.Forms.TableLayoutPanel()
        Me.LblB6 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX12 = New DevComponents.DotNetBar.LabelX()
        Me.LblB1 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX3 = New DevComponents.DotNetBar.LabelX()
        Me.LblDLB = New DevComponents.DotNetBar.LabelX()
        Me.LabelX11 = New DevComponents.DotNetBar.LabelX()
        Me.LblB7 = New DevComponents.DotNetBar.LabelX()
        Me.LblB5 = New DevComponents.DotNetBar.LabelX()
        Me.LblB4 = New DevComponents.DotNetBar.LabelX()
        Me.LblB3 = New DevComponents.DotNetBar.LabelX()
        Me.LblB2 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX22 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX23 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX24 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX25 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX26 = New DevComponents.DotNetBar.LabelX()
        Me.TableLayoutPanel4 = New System.Windows.Forms.TableLayoutPanel()
        Me.SB_B1ISO = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.Tlp_B1 = New System.Windows.Forms.TableLayoutPanel()
        Me.Nud_B1Szer = New System.Windows.Forms.NumericUpDown()
        Me.LabelX27 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX28 = New DevComponents.DotNetBar.LabelX()
        Me.Nud_B1Wys = New System.Windows.Forms.NumericUpDown()
        Me.Tlp_A1.SuspendLayout()
        CType(Me.Nud_A1Szer, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Nud_A1Wys, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupPanel2.SuspendLayout()
        Me.GroupPanel3.SuspendLayout()
        Me.Tlp_A2.SuspendLayout()
        Me.TableLayoutPanel3.SuspendLayout()
        Me.GroupPanel1.SuspendLayout()
        Me.GroupPanel4.SuspendLayout()
        Me.Tlp_B2.SuspendLayout()
        Me.TableLayoutPanel4.SuspendLayout()
        Me.Tlp_B1.SuspendLayout()
        CType(Me.Nud_B1Szer, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Nud_B1Wys, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btn_OK
        '
        Me.btn_OK.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btn_OK.BackColor = System.Drawing.Color.Transparent
        Me.btn_OK.Checked = True
        Me.btn_OK.ColorTable = DevComponents.DotNetBar.eButtonColor.Flat
        Me.btn_OK.DialogResult = System.Windows.Forms.DialogResult.OK
        resources.ApplyResources(Me.btn_OK, "btn_OK")
        Me.btn_OK.Name = "btn_OK"
        Me.btn_OK.Style = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        '
        'btn_Anuluj
        '
        Me.btn_Anuluj.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btn_Anuluj.BackColor = System.Drawing.Color.Transparent
        Me.btn_Anuluj.Checked = True
        Me.btn_Anuluj.ColorTable = DevComponents.DotNetBar.eButtonColor.Flat
        Me.btn_Anuluj.DialogResult = System.Windows.Forms.DialogResult.Cancel
        resources.ApplyResources(Me.btn_Anuluj, "btn_Anuluj")
        Me.btn_Anuluj.Name = "btn_Anuluj"
        Me.btn_Anuluj.Style = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        '
        'Tlp_A1
        '
        resources.ApplyResources(Me.Tlp_A1, "Tlp_A1")
        Me.Tlp_A1.Controls.Add(Me.Nud_A1Szer, 2, 0)
        Me.Tlp_A1.Controls.Add(Me.LabelX1, 1, 0)
        Me.Tlp_A1.Controls.Add(Me.LabelX2, 1, 1)
        Me.Tlp_A1.Controls.Add(Me.Nud_A1Wys, 2, 1)
        Me.Tlp_A1.Name = "Tlp_A1"
        '
        'Nud_A1Szer
        '
        resources.ApplyResources(Me.Nud_A1Szer, "Nud_A1Szer")
        Me.Nud_A1Szer.Maximum = New Decimal(New Integer() {1000000, 0, 0, 0})
        Me.Nud_A1Szer.Minimum = New Decimal(New Integer() {100, 0, 0, 0})
        Me.Nud_A1Szer.Name = "Nud_A1Szer"
        Me.Nud_A1Szer.Value = New Decimal(New Integer() {100, 0, 0, 0})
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
        Me.LabelX1.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'LabelX2
        '
        resources.ApplyResources(Me.LabelX2, "LabelX2")
        '
        '
        '
        Me.LabelX2.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX2.Name = "LabelX2"
        Me.LabelX2.Style = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        Me.LabelX2.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'Nud_A1Wys
        '
        resources.ApplyResources(Me.Nud_A1Wys, "Nud_A1Wys")
        Me.Nud_A1Wys.Maximum = New Decimal(New Integer() {1000000, 0, 0, 0})
        Me.Nud_A1Wys.Minimum = New Decimal(New Integer() {100, 0, 0, 0})
        Me.Nud_A1Wys.Name = "Nud_A1Wys"
        Me.Nud_A1Wys.Value = New Decimal(New Integer() {100, 0, 0, 0})
        '
        'SB_A1ISO
        '
        '
        '
        '
        Me.SB_A1ISO.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        resources.ApplyResources(Me.SB_A1ISO, "SB_A1ISO")
        Me.SB_A1ISO.Name = "SB_A1ISO"
        Me.SB_A1ISO.Style = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        Me.SB_A1ISO.SwitchWidth = 24
        '
        'GroupPanel2
        '
        Me.GroupPanel2.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(242, Byte), Integer))
        '
        '
        '
        Me.GroupPanel2.CanvasColor = System.Drawing.Color.FromArgb(CType(CType(45, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(48, Byte), Integer))
        Me.GroupPanel2.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        Me.GroupPanel2.Controls.Add(Me.GroupPanel3)
        Me.GroupPanel2.Controls.Add(Me.TableLayoutPanel3)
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
        'GroupPanel3
        '
        Me.GroupPanel3.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(242, Byte), Integer))
        '
        '
        '
        Me.GroupPanel3.CanvasColor = System.Drawing.Color.FromArgb(CType(CType(45, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(48, Byte), Integer))
        Me.GroupPanel3.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        Me.GroupPanel3.Controls.Add(Me.Tlp_A2)
        Me.GroupPanel3.DisabledBackColor = System.Drawing.Color.Empty
        Me.GroupPanel3.DrawTitleBox = False
        resources.ApplyResources(Me.GroupPanel3, "GroupPanel3")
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
        Me.GroupPanel3.StyleMouseOver.BorderColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(130, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.GroupPanel3.StyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        'Tlp_A2
        '
        resources.ApplyResources(Me.Tlp_A2, "Tlp_A2")
        Me.Tlp_A2.Controls.Add(Me.LblA6, 1, 5)
        Me.Tlp_A2.Controls.Add(Me.LabelX4, 0, 5)
        Me.Tlp_A2.Controls.Add(Me.LblA1, 1, 0)
        Me.Tlp_A2.Controls.Add(Me.LabelX10, 0, 0)
        Me.Tlp_A2.Controls.Add(Me.LblDLA, 1, 7)
        Me.Tlp_A2.Controls.Add(Me.LabelX5a, 0, 7)
        Me.Tlp_A2.Controls.Add(Me.LblA7, 1, 6)
        Me.Tlp_A2.Controls.Add(Me.LblA5, 1, 4)
        Me.Tlp_A2.Controls.Add(Me.LblA4, 1, 3)
        Me.Tlp_A2.Controls.Add(Me.LblA3, 1, 2)
        Me.Tlp_A2.Controls.Add(Me.LblA2, 1, 1)
        Me.Tlp_A2.Controls.Add(Me.LabelX5, 0, 6)
        Me.Tlp_A2.Controls.Add(Me.LabelX6, 0, 4)
        Me.Tlp_A2.Controls.Add(Me.LabelX7, 0, 2)
        Me.Tlp_A2.Controls.Add(Me.LabelX8, 0, 1)
        Me.Tlp_A2.Controls.Add(Me.LabelX9, 0, 3)
        Me.Tlp_A2.Name = "Tlp_A2"
        '
        'LblA6
        '
        resources.ApplyResources(Me.LblA6, "LblA6")
        '
        '
        '
        Me.LblA6.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LblA6.Name = "LblA6"
        Me.LblA6.Style = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        '
        'LabelX4
        '
        resources.ApplyResources(Me.LabelX4, "LabelX4")
        '
        '
        '
        Me.LabelX4.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX4.Name = "LabelX4"
        Me.LabelX4.Style = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        '
        'LblA1
        '
        resources.ApplyResources(Me.LblA1, "LblA1")
        '
        '
        '
        Me.LblA1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LblA1.Name = "LblA1"
        Me.LblA1.Style = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        '
        'LabelX10
        '
        resources.ApplyResources(Me.LabelX10, "LabelX10")
        '
        '
        '
        Me.LabelX10.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX10.Name = "LabelX10"
        Me.LabelX10.Style = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        '
        'LblDLA
        '
        resources.ApplyResources(Me.LblDLA, "LblDLA")
        '
        '
        '
        Me.LblDLA.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LblDLA.Name = "LblDLA"
        Me.LblDLA.Style = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        '
        'LabelX5a
        '
        resources.ApplyResources(Me.LabelX5a, "LabelX5a")
        '
        '
        '
        Me.LabelX5a.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX5a.Name = "LabelX5a"
        Me.LabelX5a.Style = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        '
        'LblA7
        '
        resources.ApplyResources(Me.LblA7, "LblA7")
        '
        '
        '
        Me.LblA7.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LblA7.Name = "LblA7"
        Me.LblA7.Style = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        '
        'LblA5
        '
        resources.ApplyResources(Me.LblA5, "LblA5")
        '
        '
        '
        Me.LblA5.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LblA5.Name = "LblA5"
        Me.LblA5.Style = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        '
        'LblA4
        '
        resources.ApplyResources(Me.LblA4, "LblA4")
        '
        '
        '
        Me.LblA4.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LblA4.Name = "LblA4"
        Me.LblA4.Style = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        '
        'LblA3
        '
        resources.ApplyResources(Me.LblA3, "LblA3")
        '
        '
        '
        Me.LblA3.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LblA3.Name = "LblA3"
        Me.LblA3.Style = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        '
        'LblA2
        '
        resources.ApplyResources(Me.LblA2, "LblA2")
        '
        '
        '
        Me.LblA2.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LblA2.Name = "LblA2"
        Me.LblA2.Style = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        '
        'LabelX5
        '
        resources.ApplyResources(Me.LabelX5, "LabelX5")
        '
        '
        '
        Me.LabelX5.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX5.Name = "LabelX5"
        Me.LabelX5.Style = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        '
        'LabelX6
        '
        resources.ApplyResources(Me.LabelX6, "LabelX6")
        '
        '
        '
        Me.LabelX6.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX6.Name = "LabelX6"
        Me.LabelX6.Style = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        '
        'LabelX7
        '
        resources.ApplyResources(Me.LabelX7, "LabelX7")
        '
        '
        '
        Me.LabelX7.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX7.Name = "LabelX7"
        Me.LabelX7.Style = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        '
        'LabelX8
        '
        resources.ApplyResources(Me.LabelX8, "LabelX8")
        '
        '
        '
        Me.LabelX8.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX8.Name = "LabelX8"
        Me.LabelX8.Style = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        '
        'LabelX9
        '
        resources.ApplyResources(Me.LabelX9, "LabelX9")
        '
        '
        '
        Me.LabelX9.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX9.Name = "LabelX9"
        Me.LabelX9.Style = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        '
        'TableLayoutPanel3
        '
        resources.ApplyResources(Me.TableLayoutPanel3, "TableLayoutPanel3")
        Me.TableLayoutPanel3.Controls.Add(Me.SB_A1ISO, 0, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.Tlp_A1, 0, 1)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        '
        'GroupPanel1
        '
        Me.GroupPanel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(242, Byte), Integer))
        '
        '
        '
        Me.GroupPanel1.CanvasColor = System.Drawing.Color.FromArgb(CType(CType(45, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(48, Byte), Integer))
        Me.GroupPanel1.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        Me.GroupPanel1.Controls.Add(Me.GroupPanel4)
        Me.GroupPanel1.Controls.Add(Me.TableLayoutPanel4)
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
        'GroupPanel4
        '
        Me.GroupPanel4.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(242, Byte), Integer))
        '
        '
        '
        Me.GroupPanel4.CanvasColor = System.Drawing.Color.FromArgb(CType(CType(45, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(48, Byte), Integer))
        Me.GroupPanel4.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        Me.GroupPanel4.Controls.Add(Me.Tlp_B2)
        Me.GroupPanel4.DisabledBackColor = System.Drawing.Color.Empty
        Me.GroupPanel4.DrawTitleBox = False
        resources.ApplyResources(Me.GroupPanel4, "GroupPanel4")
        Me.GroupPanel4.Name = "GroupPanel4"
        '
        '
        '
        Me.GroupPanel4.Style.BackColorGradientAngle = 90
        Me.GroupPanel4.Style.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GroupPanel4.Style.BorderBottomWidth = 1
        Me.GroupPanel4.Style.BorderColor = System.Drawing.Color.Gray
        Me.GroupPanel4.Style.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GroupPanel4.Style.BorderLeftWidth = 1
        Me.GroupPanel4.Style.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GroupPanel4.Style.BorderRightWidth = 1
        Me.GroupPanel4.Style.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GroupPanel4.Style.BorderTopWidth = 1
        Me.GroupPanel4.Style.CornerDiameter = 4
        Me.GroupPanel4.Style.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.GroupPanel4.Style.TextAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Center
        Me.GroupPanel4.Style.TextColor = System.Drawing.Color.Gray
        Me.GroupPanel4.Style.TextLineAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Near
        '
        '
        '
        Me.GroupPanel4.StyleMouseDown.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        '
        '
        Me.GroupPanel4.StyleMouseOver.BorderColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(130, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.GroupPanel4.StyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        'Tlp_B2
        '
        resources.ApplyResources(Me.Tlp_B2, "Tlp_B2")
        Me.Tlp_B2.Controls.Add(Me.LblB6, 1, 5)
        Me.Tlp_B2.Controls.Add(Me.LabelX12, 0, 5)
        Me.Tlp_B2.Controls.Add(Me.LblB1, 1, 0)
        Me.Tlp_B2.Controls.Add(Me.LabelX3, 0, 0)
        Me.Tlp_B2.Controls.Add(Me.LblDLB, 1, 7)
        Me.Tlp_B2.Controls.Add(Me.LabelX11, 0, 7)
        Me.Tlp_B2.Controls.Add(Me.LblB7, 1, 6)
        Me.Tlp_B2.Controls.Add(Me.LblB5, 1, 4)
        Me.Tlp_B2.Controls.Add(Me.LblB4, 1, 3)
        Me.Tlp_B2.Controls.Add(Me.LblB3, 1, 2)
        Me.Tlp_B2.Controls.Add(Me.LblB2, 1, 1)
        Me.Tlp_B2.Controls.Add(Me.LabelX22, 0, 6)
        Me.Tlp_B2.Controls.Add(Me.LabelX23, 0, 4)
        Me.Tlp_B2.Controls.Add(Me.LabelX24, 0, 2)
        Me.Tlp_B2.Controls.Add(Me.LabelX25, 0, 1)
        Me.Tlp_B2.Controls.Add(Me.LabelX26, 0, 3)
        Me.Tlp_B2.Name = "Tlp_B2"
        '
        'LblB6
        '
        resources.ApplyResources(Me.LblB6, "LblB6")
        '
        '
        '
        Me.LblB6.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LblB6.Name = "LblB6"
        Me.LblB6.Style = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        '
        'LabelX12
        '
        resources.ApplyResources(Me.LabelX12, "LabelX12")
        '
        '
        '
        Me.LabelX12.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX12.Name = "LabelX12"
        Me.LabelX12.Style = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        '
        'LblB1
        '
        resources.ApplyResources(Me.LblB1, "LblB1")
        '
        '
        '
        Me.LblB1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LblB1.Name = "LblB1"
        Me.LblB1.Style = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        '
        'LabelX3
        '
        resources.ApplyResources(Me.LabelX3, "LabelX3")
        '
        '
        '
        Me.LabelX3.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX3.Name = "LabelX3"
        Me.LabelX3.Style = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        '
        'LblDLB
        '
        resources.ApplyResources(Me.LblDLB, "LblDLB")
        '
        '
        '
        Me.LblDLB.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LblDLB.Name = "LblDLB"
        Me.LblDLB.Style = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        '
        'LabelX11
        '
        resources.ApplyResources(Me.LabelX11, "LabelX11")
        '
        '
        '
        Me.LabelX11.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX11.Name = "LabelX11"
        Me.LabelX11.Style = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        '
        'LblB7
        '
        resources.ApplyResources(Me.LblB7, "LblB7")
        '
        '
        '
        Me.LblB7.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LblB7.Name = "LblB7"
        Me.LblB7.Style = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        '
        'LblB5
        '
        resources.ApplyResources(Me.LblB5, "LblB5")
        '
        '
        '
        Me.LblB5.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LblB5.Name = "LblB5"
        Me.LblB5.Style = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        '
        'LblB4
        '
        resources.ApplyResources(Me.LblB4, "LblB4")
        '
        '
        '
        Me.LblB4.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LblB4.Name = "LblB4"
        Me.LblB4.Style = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        '
        'LblB3
        '
        resources.ApplyResources(Me.LblB3, "LblB3")
        '
        '
        '
        Me.LblB3.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LblB3.Name = "LblB3"
        Me.LblB3.Style = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        '
        'LblB2
        '
        resources.ApplyResources(Me.LblB2, "LblB2")
        '
        '
        '
        Me.LblB2.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LblB2.Name = "LblB2"
        Me.LblB2.Style = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        '
        'LabelX22
        '
        resources.ApplyResources(Me.LabelX22, "LabelX22")
        '
        '
        '
        Me.LabelX22.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX22.Name = "LabelX22"
        Me.LabelX22.Style = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        '
        'LabelX23
        '
        resources.ApplyResources(Me.LabelX23, "LabelX23")
        '
        '
        '
        Me.LabelX23.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX23.Name = "LabelX23"
        Me.LabelX23.Style = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        '
        'LabelX24
        '
        resources.ApplyResources(Me.LabelX24, "LabelX24")
        '
        '
        '
        Me.LabelX24.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX24.Name = "LabelX24"
        Me.LabelX24.Style = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        '
        'LabelX25
        '
        resources.ApplyResources(Me.LabelX25, "LabelX25")
        '
        '
        '
        Me.LabelX25.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX25.Name = "LabelX25"
        Me.LabelX25.Style = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        '
        'LabelX26
        '
        resources.ApplyResources(Me.LabelX26, "LabelX26")
        '
        '
        '
        Me.LabelX26.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX26.Name = "LabelX26"
        Me.LabelX26.Style = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        '
        'TableLayoutPanel4
        '
        resources.ApplyResources(Me.TableLayoutPanel4, "TableLayoutPanel4")
        Me.TableLayoutPanel4.Controls.Add(Me.SB_B1ISO, 0, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.Tlp_B1, 0, 1)
        Me.TableLayoutPanel4.Name = "TableLayoutPanel4"
        '
        'SB_B1ISO
        '
        '
        '
        '
        Me.SB_B1ISO.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        resources.ApplyResources(Me.SB_B1ISO, "SB_B1ISO")
        Me.SB_B1ISO.Name = "SB_B1ISO"
        Me.SB_B1ISO.Style = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        Me.SB_B1ISO.SwitchWidth = 24
        '
        'Tlp_B1
        '
        resources.ApplyResources(Me.Tlp_B1, "Tlp_B1")
        Me.Tlp_B1.Controls.Add(Me.Nud_B1Szer, 2, 0)
        Me.Tlp_B1.Controls.Add(Me.LabelX27, 1, 0)
        Me.Tlp_B1.Controls.Add(Me.LabelX28, 1, 1)
        Me.Tlp_B1.Controls.Add(Me.Nud_B1Wys, 2, 1)
        Me.Tlp_B1.Name = "Tlp_B1"
        '
        'Nud_B1Szer
        '
        resources.ApplyResources(Me.Nud_B1Szer, "Nud_B1Szer")
        Me.Nud_B1Szer.Maximum = New Decimal(New Integer() {1000000, 0, 0, 0})
        Me.Nud_B1Szer.Minimum = New Decimal(New Integer() {100, 0, 0, 0})
        Me.Nud_B1Szer.Name = "Nud_B1Szer"
        Me.Nud_B1Szer.Value = New Decimal(New Integer() {100, 0, 0, 0})
        '
        'LabelX27
        '
        resources.ApplyResources(Me.LabelX27, "LabelX27")
        '
        '
        '
        Me.LabelX27.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX27.Name = "LabelX27"
        Me.LabelX27.Style = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        Me.LabelX27.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'LabelX28
        '
        resources.ApplyResources(Me.LabelX28, "LabelX28")
        '
        '
        '
        Me.LabelX28.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX28.Name = "LabelX28"
        Me.LabelX28.Style = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        Me.LabelX28.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'Nud_B1Wys
        '
        resources.ApplyResources(Me.Nud_B1Wys, "Nud_B1Wys")
        Me.Nud_B1Wys.Maximum = New Decimal(New Integer() {1000000, 0, 0, 0})
        Me.Nud_B1Wys.Minimum = New Decimal(New Integer() {100, 0, 0, 0})
        Me.Nud_B1Wys.Name = "Nud_B1Wys"
        Me.Nud_B1Wys.Value = New Decimal(New Integer() {100, 0, 0, 0})
        '
        'Form_PapieryWyjscioweKreator
        '
        Me.AcceptButton = Me.btn_OK
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.CancelButton = Me.btn_Anuluj
        Me.CaptionFont = New System.Drawing.Font(resources.GetString("$this.CaptionFont"), 9.0!)
        resources.ApplyResources(Me, "$this")
        Me.ControlBox = False
        Me.Controls.Add(Me.GroupPanel1)
        Me.Controls.Add(Me.GroupPanel2)
        Me.Controls.Add(Me.btn_Anuluj)
        Me.Controls.Add(Me.btn_OK)
        Me.DoubleBuffered = True
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Form_PapieryWyjscioweKreator"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.TopLeftCornerSize = 0
        Me.TopMost = True
        Me.TopRightCornerSize = 0
        Me.Tlp_A1.ResumeLayout(False)
        Me.Tlp_A1.PerformLayout()
        CType(Me.Nud_A1Szer, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Nud_A1Wys, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupPanel2.ResumeLayout(False)
        Me.GroupPanel3.ResumeLayout(False)
        Me.Tlp_A2.ResumeLayout(False)
        Me.Tlp_A2.PerformLayout()
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.GroupPanel1.ResumeLayout(False)
        Me.GroupPanel4.ResumeLayout(False)
        Me.Tlp_B2.ResumeLayout(False)
        Me.Tlp_B2.PerformLayout()
        Me.TableLayoutPanel4.ResumeLayout(False)
        Me.Tlp_B1.ResumeLayout(False)
        Me.Tlp_B1.PerformLayout()
        CType(Me.Nud_B1Szer, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Nud_B1Wys, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btn_OK As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btn_Anuluj As DevComponents.DotNetBar.ButtonX
    Friend WithEvents Tlp_A1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Nud_A1Szer As System.Windows.Forms.NumericUpDown
    Friend WithEvents LabelX1 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX2 As DevComponents.DotNetBar.LabelX
    Friend WithEvents Nud_A1Wys As System.Windows.Forms.NumericUpDown
    Friend WithEvents SB_A1ISO As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents GroupPanel2 As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents GroupPanel3 As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents Tlp_A2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents LblDLA As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX5a As DevComponents.DotNetBar.LabelX
    Friend WithEvents LblA7 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LblA5 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LblA4 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LblA3 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LblA2 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX5 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX6 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX7 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX8 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX9 As DevComponents.DotNetBar.LabelX
    Friend WithEvents TableLayoutPanel3 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents GroupPanel1 As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents GroupPanel4 As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents Tlp_B2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents LblDLB As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX11 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LblB7 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LblB5 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LblB4 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LblB3 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LblB2 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX22 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX23 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX24 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX25 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX26 As DevComponents.DotNetBar.LabelX
    Friend WithEvents TableLayoutPanel4 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents SB_B1ISO As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents Tlp_B1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Nud_B1Szer As System.Windows.Forms.NumericUpDown
    Friend WithEvents LabelX27 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX28 As DevComponents.DotNetBar.LabelX
    Friend WithEvents Nud_B1Wys As System.Windows.Forms.NumericUpDown
    Friend WithEvents LblA1 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX10 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LblB1 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX3 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LblA6 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX4 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LblB6 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX12 As DevComponents.DotNetBar.LabelX
End Class
End Namespace
