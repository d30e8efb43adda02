Namespace Prinera
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Dodatkowe_KonwersjaBitmap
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Dodatkowe_KonwersjaBitmap))
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.GP_Wlasna = New DevComponents.DotNetBar.Controls.GroupPanel()
        Me.Tlp_RW = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.VW = New System.Windows.Forms.NumericUpDown()
        Me.HW = New System.Windows.Forms.NumericUpDown()
        Me.sb_V_prop = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.sb_H_prop = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.LabelX1 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX3 = New DevComponents.DotNetBar.LabelX()
        Me.di_Spad = New System.Windows.Forms.NumericUpDown()
        Me.TableLayoutPanel7 = New System.Windows.Forms.TableLayoutPanel()
        Me.SC2 = New System.Windows.Forms.SplitContainer()
        Me.GroupPanel1 = New DevComponents.DotNetBar.Controls.GroupPanel()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.cbWlasna = New System.Windows.Forms.RadioButton()
        Me.cb60 = New System.Windows.Forms.RadioButton()
        Me.cb72 = New System.Windows.Forms.RadioButton()
        Me.cb96 = New System.Windows.Forms.RadioButton()
        Me.cb150 = New System.Windows.Forms.RadioButton()
        Me.cb200 = New System.Windows.Forms.RadioButton()
        Me.cb220 = New System.Windows.Forms.RadioButton()
        Me.cb300 = New System.Windows.Forms.RadioButton()
        Me.cb350 = New System.Windows.Forms.RadioButton()
        Me.cb600 = New System.Windows.Forms.RadioButton()
        Me.NUD_PPI = New System.Windows.Forms.NumericUpDown()
        Me.SB_RozmiarWlasny = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.EP1 = New DevComponents.DotNetBar.ExpandablePanel()
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel()
        Me.SB_Polacz = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.GroupPanel2 = New DevComponents.DotNetBar.Controls.GroupPanel()
        Me.GroupPanel3 = New DevComponents.DotNetBar.Controls.GroupPanel()
        Me.TableLayoutPanel11 = New System.Windows.Forms.TableLayoutPanel()
        Me.SB_ZapisujWPodfolderze = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.sb_Trim = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.TableLayoutPanel6 = New System.Windows.Forms.TableLayoutPanel()
        Me.ButtonX_MoveDown = New DevComponents.DotNetBar.ButtonX()
        Me.ButtonX_Usun = New DevComponents.DotNetBar.ButtonX()
        Me.ButtonX1 = New DevComponents.DotNetBar.ButtonX()
        Me.Button_Otworz1 = New DevComponents.DotNetBar.ButtonX()
        Me.ButtonX_AZ = New DevComponents.DotNetBar.ButtonX()
        Me.ButtonX_ZA = New DevComponents.DotNetBar.ButtonX()
        Me.ButtonX_MoveUp = New DevComponents.DotNetBar.ButtonX()
        Me.Lbl_ListaPlikow = New System.Windows.Forms.Label()
        Me.ListaPlikow = New System.Windows.Forms.ListBox()
        Me.Button_Polacz = New DevComponents.DotNetBar.ButtonX()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.ListaPlikowError = New System.Windows.Forms.ListBox()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.TLP = New System.Windows.Forms.TableLayoutPanel()
        Me.CP = New DevComponents.DotNetBar.Controls.CircularProgress()
        Me.Lbl_ListaPlikowError = New System.Windows.Forms.Label()
        Me.Tlp2 = New System.Windows.Forms.TableLayoutPanel()
        Me.BTB_Anuluj = New DevComponents.DotNetBar.ButtonX()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.GP_Wlasna.SuspendLayout()
        Me.Tlp_RW.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.VW, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.HW, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.di_Spad, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel7.SuspendLayout()
        CType(Me.SC2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SC2.Panel1.SuspendLayout()
        Me.SC2.Panel2.SuspendLayout()
        Me.SC2.SuspendLayout()
        Me.GroupPanel1.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        CType(Me.NUD_PPI, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.EP1.SuspendLayout()
        Me.TableLayoutPanel3.SuspendLayout()
        Me.GroupPanel2.SuspendLayout()
        Me.GroupPanel3.SuspendLayout()
        Me.TableLayoutPanel11.SuspendLayout()
        Me.TableLayoutPanel6.SuspendLayout()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.TLP.SuspendLayout()
        Me.Tlp2.SuspendLayout()
        Me.SuspendLayout()
        '
        'TextBox1
        '
        resources.ApplyResources(Me.TextBox1, "TextBox1")
        Me.TextBox1.Name = "TextBox1"
        '
        'GP_Wlasna
        '
        Me.GP_Wlasna.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(242, Byte), Integer))
        '
        '
        '
        Me.GP_Wlasna.CanvasColor = System.Drawing.Color.FromArgb(CType(CType(45, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(48, Byte), Integer))
        Me.GP_Wlasna.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        Me.GP_Wlasna.Controls.Add(Me.Tlp_RW)
        Me.GP_Wlasna.DisabledBackColor = System.Drawing.Color.Empty
        resources.ApplyResources(Me.GP_Wlasna, "GP_Wlasna")
        Me.GP_Wlasna.DrawTitleBox = False
        Me.GP_Wlasna.Name = "GP_Wlasna"
        '
        '
        '
        Me.GP_Wlasna.Style.BackColorGradientAngle = 90
        Me.GP_Wlasna.Style.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GP_Wlasna.Style.BorderBottomWidth = 1
        Me.GP_Wlasna.Style.BorderColor = System.Drawing.Color.Gray
        Me.GP_Wlasna.Style.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GP_Wlasna.Style.BorderLeftWidth = 1
        Me.GP_Wlasna.Style.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GP_Wlasna.Style.BorderRightWidth = 1
        Me.GP_Wlasna.Style.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GP_Wlasna.Style.BorderTopWidth = 1
        Me.GP_Wlasna.Style.CornerDiameter = 4
        Me.GP_Wlasna.Style.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.GP_Wlasna.Style.TextAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Center
        Me.GP_Wlasna.Style.TextColor = System.Drawing.Color.Gray
        Me.GP_Wlasna.Style.TextLineAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Near
        '
        '
        '
        Me.GP_Wlasna.StyleMouseDown.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        '
        '
        Me.GP_Wlasna.StyleMouseOver.BorderColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(130, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.GP_Wlasna.StyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        'Tlp_RW
        '
        resources.ApplyResources(Me.Tlp_RW, "Tlp_RW")
        Me.Tlp_RW.Controls.Add(Me.TableLayoutPanel1, 0, 0)
        Me.Tlp_RW.Name = "Tlp_RW"
        '
        'TableLayoutPanel1
        '
        resources.ApplyResources(Me.TableLayoutPanel1, "TableLayoutPanel1")
        Me.TableLayoutPanel1.Controls.Add(Me.VW, 3, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.HW, 3, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.sb_V_prop, 2, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.sb_H_prop, 2, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.LabelX1, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.LabelX3, 1, 1)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        '
        'VW
        '
        Me.VW.DecimalPlaces = 1
        resources.ApplyResources(Me.VW, "VW")
        Me.VW.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.VW.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.VW.Minimum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.VW.Name = "VW"
        Me.VW.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'HW
        '
        Me.HW.DecimalPlaces = 1
        resources.ApplyResources(Me.HW, "HW")
        Me.HW.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.HW.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.HW.Minimum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.HW.Name = "HW"
        Me.HW.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'sb_V_prop
        '
        Me.sb_V_prop.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.sb_V_prop.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.sb_V_prop.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.sb_V_prop, "sb_V_prop")
        Me.sb_V_prop.Name = "sb_V_prop"
        Me.sb_V_prop.ReadOnlyMarkerColor = System.Drawing.Color.Empty
        Me.sb_V_prop.Style = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        Me.sb_V_prop.SwitchWidth = 14
        '
        'sb_H_prop
        '
        Me.sb_H_prop.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.sb_H_prop.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.sb_H_prop.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.sb_H_prop, "sb_H_prop")
        Me.sb_H_prop.Name = "sb_H_prop"
        Me.sb_H_prop.ReadOnlyMarkerColor = System.Drawing.Color.Empty
        Me.sb_H_prop.Style = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        Me.sb_H_prop.SwitchWidth = 14
        '
        'LabelX1
        '
        resources.ApplyResources(Me.LabelX1, "LabelX1")
        '
        '
        '
        Me.LabelX1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX1.Name = "LabelX1"
        '
        'LabelX3
        '
        resources.ApplyResources(Me.LabelX3, "LabelX3")
        '
        '
        '
        Me.LabelX3.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX3.Name = "LabelX3"
        '
        'di_Spad
        '
        resources.ApplyResources(Me.di_Spad, "di_Spad")
        Me.di_Spad.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.di_Spad.Name = "di_Spad"
        Me.di_Spad.Value = New Decimal(New Integer() {3, 0, 0, 0})
        '
        'TableLayoutPanel7
        '
        resources.ApplyResources(Me.TableLayoutPanel7, "TableLayoutPanel7")
        Me.TableLayoutPanel7.Controls.Add(Me.SC2, 0, 1)
        Me.TableLayoutPanel7.Controls.Add(Me.SB_RozmiarWlasny, 0, 0)
        Me.TableLayoutPanel7.Name = "TableLayoutPanel7"
        '
        'SC2
        '
        resources.ApplyResources(Me.SC2, "SC2")
        Me.SC2.Name = "SC2"
        '
        'SC2.Panel1
        '
        Me.SC2.Panel1.Controls.Add(Me.GroupPanel1)
        '
        'SC2.Panel2
        '
        Me.SC2.Panel2.Controls.Add(Me.GP_Wlasna)
        '
        'GroupPanel1
        '
        Me.GroupPanel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(242, Byte), Integer))
        '
        '
        '
        Me.GroupPanel1.CanvasColor = System.Drawing.Color.FromArgb(CType(CType(45, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(48, Byte), Integer))
        Me.GroupPanel1.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        Me.GroupPanel1.Controls.Add(Me.TableLayoutPanel2)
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
        'TableLayoutPanel2
        '
        resources.ApplyResources(Me.TableLayoutPanel2, "TableLayoutPanel2")
        Me.TableLayoutPanel2.Controls.Add(Me.cbWlasna, 9, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.cb60, 8, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.cb72, 7, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.cb96, 6, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.cb150, 5, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.cb200, 4, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.cb220, 3, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.cb300, 2, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.cb350, 1, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.cb600, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.NUD_PPI, 10, 0)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        '
        'cbWlasna
        '
        resources.ApplyResources(Me.cbWlasna, "cbWlasna")
        Me.cbWlasna.Name = "cbWlasna"
        Me.cbWlasna.UseVisualStyleBackColor = True
        '
        'cb60
        '
        resources.ApplyResources(Me.cb60, "cb60")
        Me.cb60.Name = "cb60"
        Me.cb60.UseVisualStyleBackColor = True
        '
        'cb72
        '
        resources.ApplyResources(Me.cb72, "cb72")
        Me.cb72.Name = "cb72"
        Me.cb72.UseVisualStyleBackColor = True
        '
        'cb96
        '
        resources.ApplyResources(Me.cb96, "cb96")
        Me.cb96.Name = "cb96"
        Me.cb96.UseVisualStyleBackColor = True
        '
        'cb150
        '
        resources.ApplyResources(Me.cb150, "cb150")
        Me.cb150.Name = "cb150"
        Me.cb150.UseVisualStyleBackColor = True
        '
        'cb200
        '
        resources.ApplyResources(Me.cb200, "cb200")
        Me.cb200.Name = "cb200"
        Me.cb200.UseVisualStyleBackColor = True
        '
        'cb220
        '
        resources.ApplyResources(Me.cb220, "cb220")
        Me.cb220.Name = "cb220"
        Me.cb220.UseVisualStyleBackColor = True
        '
        'cb300
        '
        resources.ApplyResources(Me.cb300, "cb300")
        Me.cb300.Checked = True
        Me.cb300.Name = "cb300"
        Me.cb300.TabStop = True
        Me.cb300.UseVisualStyleBackColor = True
        '
        'cb350
        '
        resources.ApplyResources(Me.cb350, "cb350")
        Me.cb350.Name = "cb350"
        Me.cb350.UseVisualStyleBackColor = True
        '
        'cb600
        '
        resources.ApplyResources(Me.cb600, "cb600")
        Me.cb600.Name = "cb600"
        Me.cb600.UseVisualStyleBackColor = True
        '
        'NUD_PPI
        '
        resources.ApplyResources(Me.NUD_PPI, "NUD_PPI")
        Me.NUD_PPI.Maximum = New Decimal(New Integer() {3000, 0, 0, 0})
        Me.NUD_PPI.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_PPI.Name = "NUD_PPI"
        Me.NUD_PPI.Value = New Decimal(New Integer() {300, 0, 0, 0})
        '
        'SB_RozmiarWlasny
        '
        Me.SB_RozmiarWlasny.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.SB_RozmiarWlasny.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.SB_RozmiarWlasny.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.SB_RozmiarWlasny, "SB_RozmiarWlasny")
        Me.SB_RozmiarWlasny.Name = "SB_RozmiarWlasny"
        Me.SB_RozmiarWlasny.ReadOnlyMarkerColor = System.Drawing.Color.Empty
        Me.SB_RozmiarWlasny.Style = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        '
        'EP1
        '
        '
        '
        '
        Me.EP1.CanvasColor = System.Drawing.SystemColors.Control
        Me.EP1.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        Me.EP1.Controls.Add(Me.TableLayoutPanel3)
        Me.EP1.DisabledBackColor = System.Drawing.Color.Empty
        resources.ApplyResources(Me.EP1, "EP1")
        Me.EP1.ExpandOnTitleClick = True
        Me.EP1.HideControlsWhenCollapsed = True
        Me.EP1.Name = "EP1"
        '
        '
        '
        Me.EP1.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.EP1.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.EP1.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.EP1.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemText
        Me.EP1.Style.GradientAngle = 90
        Me.EP1.TitleStyle.Alignment = System.Drawing.StringAlignment.Center
        Me.EP1.TitleStyle.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.EP1.TitleStyle.Border = DevComponents.DotNetBar.eBorderType.RaisedInner
        Me.EP1.TitleStyle.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.EP1.TitleStyle.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.EP1.TitleStyle.GradientAngle = 90
        '
        'TableLayoutPanel3
        '
        resources.ApplyResources(Me.TableLayoutPanel3, "TableLayoutPanel3")
        Me.TableLayoutPanel3.Controls.Add(Me.SB_Polacz, 0, 2)
        Me.TableLayoutPanel3.Controls.Add(Me.GroupPanel2, 0, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.GroupPanel3, 0, 1)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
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
        Me.SB_Polacz.Style = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        '
        'GroupPanel2
        '
        Me.GroupPanel2.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(242, Byte), Integer))
        '
        '
        '
        Me.GroupPanel2.CanvasColor = System.Drawing.Color.FromArgb(CType(CType(45, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(48, Byte), Integer))
        Me.GroupPanel2.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        Me.GroupPanel2.Controls.Add(Me.TableLayoutPanel7)
        Me.GroupPanel2.DisabledBackColor = System.Drawing.Color.Empty
        resources.ApplyResources(Me.GroupPanel2, "GroupPanel2")
        Me.GroupPanel2.DrawTitleBox = False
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
        Me.GroupPanel3.Controls.Add(Me.TableLayoutPanel11)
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
        Me.GroupPanel3.StyleMouseOver.BorderColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(130, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.GroupPanel3.StyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        'TableLayoutPanel11
        '
        resources.ApplyResources(Me.TableLayoutPanel11, "TableLayoutPanel11")
        Me.TableLayoutPanel11.Controls.Add(Me.di_Spad, 2, 0)
        Me.TableLayoutPanel11.Controls.Add(Me.SB_ZapisujWPodfolderze, 1, 2)
        Me.TableLayoutPanel11.Controls.Add(Me.sb_Trim, 1, 0)
        Me.TableLayoutPanel11.Name = "TableLayoutPanel11"
        '
        'SB_ZapisujWPodfolderze
        '
        Me.SB_ZapisujWPodfolderze.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.SB_ZapisujWPodfolderze.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.SB_ZapisujWPodfolderze.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.SB_ZapisujWPodfolderze, "SB_ZapisujWPodfolderze")
        Me.SB_ZapisujWPodfolderze.Name = "SB_ZapisujWPodfolderze"
        Me.SB_ZapisujWPodfolderze.ReadOnlyMarkerColor = System.Drawing.Color.Empty
        Me.SB_ZapisujWPodfolderze.Style = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        Me.SB_ZapisujWPodfolderze.SwitchWidth = 14
        '
        'sb_Trim
        '
        Me.sb_Trim.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.sb_Trim.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.sb_Trim.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.sb_Trim, "sb_Trim")
        Me.sb_Trim.Name = "sb_Trim"
        Me.sb_Trim.ReadOnlyMarkerColor = System.Drawing.Color.Empty
        Me.sb_Trim.Style = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        Me.sb_Trim.SwitchWidth = 14
        '
        'TableLayoutPanel6
        '
        resources.ApplyResources(Me.TableLayoutPanel6, "TableLayoutPanel6")
        Me.TableLayoutPanel6.Controls.Add(Me.ButtonX_MoveDown, 6, 0)
        Me.TableLayoutPanel6.Controls.Add(Me.ButtonX_Usun, 2, 0)
        Me.TableLayoutPanel6.Controls.Add(Me.ButtonX1, 1, 0)
        Me.TableLayoutPanel6.Controls.Add(Me.Button_Otworz1, 0, 0)
        Me.TableLayoutPanel6.Controls.Add(Me.ButtonX_AZ, 3, 0)
        Me.TableLayoutPanel6.Controls.Add(Me.ButtonX_ZA, 4, 0)
        Me.TableLayoutPanel6.Controls.Add(Me.ButtonX_MoveUp, 5, 0)
        Me.TableLayoutPanel6.Name = "TableLayoutPanel6"
        '
        'ButtonX_MoveDown
        '
        Me.ButtonX_MoveDown.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonX_MoveDown.BackColor = System.Drawing.Color.Transparent
        Me.ButtonX_MoveDown.Checked = True
        Me.ButtonX_MoveDown.ColorTable = DevComponents.DotNetBar.eButtonColor.Flat
        resources.ApplyResources(Me.ButtonX_MoveDown, "ButtonX_MoveDown")
        Me.ButtonX_MoveDown.Name = "ButtonX_MoveDown"
        Me.ButtonX_MoveDown.Style = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        Me.ButtonX_MoveDown.Symbol = ChrW(61464)
        Me.ButtonX_MoveDown.SymbolSize = 15.0!
        '
        'ButtonX_Usun
        '
        Me.ButtonX_Usun.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonX_Usun.BackColor = System.Drawing.Color.Transparent
        Me.ButtonX_Usun.Checked = True
        Me.ButtonX_Usun.ColorTable = DevComponents.DotNetBar.eButtonColor.Flat
        resources.ApplyResources(Me.ButtonX_Usun, "ButtonX_Usun")
        Me.ButtonX_Usun.Name = "ButtonX_Usun"
        Me.ButtonX_Usun.Style = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        Me.ButtonX_Usun.Symbol = ChrW(61914)
        Me.ButtonX_Usun.SymbolSize = 15.0!
        '
        'ButtonX1
        '
        Me.ButtonX1.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonX1.BackColor = System.Drawing.Color.Transparent
        Me.ButtonX1.Checked = True
        Me.ButtonX1.ColorTable = DevComponents.DotNetBar.eButtonColor.Flat
        resources.ApplyResources(Me.ButtonX1, "ButtonX1")
        Me.ButtonX1.Name = "ButtonX1"
        Me.ButtonX1.Style = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        Me.ButtonX1.Symbol = ChrW(62208)
        Me.ButtonX1.SymbolSize = 15.0!
        '
        'Button_Otworz1
        '
        Me.Button_Otworz1.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.Button_Otworz1.BackColor = System.Drawing.Color.Transparent
        Me.Button_Otworz1.Checked = True
        Me.Button_Otworz1.ColorTable = DevComponents.DotNetBar.eButtonColor.Flat
        resources.ApplyResources(Me.Button_Otworz1, "Button_Otworz1")
        Me.Button_Otworz1.Name = "Button_Otworz1"
        Me.Button_Otworz1.Style = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        Me.Button_Otworz1.Symbol = ChrW(61636)
        Me.Button_Otworz1.SymbolSize = 15.0!
        '
        'ButtonX_AZ
        '
        Me.ButtonX_AZ.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonX_AZ.BackColor = System.Drawing.Color.Transparent
        Me.ButtonX_AZ.Checked = True
        Me.ButtonX_AZ.ColorTable = DevComponents.DotNetBar.eButtonColor.Flat
        resources.ApplyResources(Me.ButtonX_AZ, "ButtonX_AZ")
        Me.ButtonX_AZ.Name = "ButtonX_AZ"
        Me.ButtonX_AZ.Style = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        Me.ButtonX_AZ.Symbol = ChrW(62318)
        Me.ButtonX_AZ.SymbolSize = 15.0!
        '
        'ButtonX_ZA
        '
        Me.ButtonX_ZA.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonX_ZA.BackColor = System.Drawing.Color.Transparent
        Me.ButtonX_ZA.Checked = True
        Me.ButtonX_ZA.ColorTable = DevComponents.DotNetBar.eButtonColor.Flat
        resources.ApplyResources(Me.ButtonX_ZA, "ButtonX_ZA")
        Me.ButtonX_ZA.Name = "ButtonX_ZA"
        Me.ButtonX_ZA.Style = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        Me.ButtonX_ZA.Symbol = ChrW(62324)
        Me.ButtonX_ZA.SymbolSize = 15.0!
        '
        'ButtonX_MoveUp
        '
        Me.ButtonX_MoveUp.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonX_MoveUp.BackColor = System.Drawing.Color.Transparent
        Me.ButtonX_MoveUp.Checked = True
        Me.ButtonX_MoveUp.ColorTable = DevComponents.DotNetBar.eButtonColor.Flat
        resources.ApplyResources(Me.ButtonX_MoveUp, "ButtonX_MoveUp")
        Me.ButtonX_MoveUp.Name = "ButtonX_MoveUp"
        Me.ButtonX_MoveUp.Style = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        Me.ButtonX_MoveUp.Symbol = ChrW(61484)
        Me.ButtonX_MoveUp.SymbolSize = 15.0!
        '
        'Lbl_ListaPlikow
        '
        resources.ApplyResources(Me.Lbl_ListaPlikow, "Lbl_ListaPlikow")
        Me.Lbl_ListaPlikow.Name = "Lbl_ListaPlikow"
        '
        'ListaPlikow
        '
        resources.ApplyResources(Me.ListaPlikow, "ListaPlikow")
        Me.ListaPlikow.FormattingEnabled = True
        Me.ListaPlikow.Name = "ListaPlikow"
        '
        'Button_Polacz
        '
        Me.Button_Polacz.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.Button_Polacz.BackColor = System.Drawing.Color.Transparent
        Me.Button_Polacz.Checked = True
        Me.Button_Polacz.ColorTable = DevComponents.DotNetBar.eButtonColor.Flat
        resources.ApplyResources(Me.Button_Polacz, "Button_Polacz")
        Me.Button_Polacz.Name = "Button_Polacz"
        Me.Button_Polacz.Style = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        '
        'SplitContainer1
        '
        resources.ApplyResources(Me.SplitContainer1, "SplitContainer1")
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.ListaPlikow)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.ListaPlikowError)
        '
        'ListaPlikowError
        '
        resources.ApplyResources(Me.ListaPlikowError, "ListaPlikowError")
        Me.ListaPlikowError.FormattingEnabled = True
        Me.ListaPlikowError.Name = "ListaPlikowError"
        '
        'SaveFileDialog1
        '
        Me.SaveFileDialog1.DefaultExt = "pdf"
        resources.ApplyResources(Me.SaveFileDialog1, "SaveFileDialog1")
        '
        'FolderBrowserDialog1
        '
        Me.FolderBrowserDialog1.ShowNewFolderButton = False
        '
        'OpenFileDialog1
        '
        resources.ApplyResources(Me.OpenFileDialog1, "OpenFileDialog1")
        Me.OpenFileDialog1.Multiselect = True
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
        Me.CP.ProgressTextFormat = "{0} z {1}"
        Me.CP.ProgressTextVisible = True
        Me.CP.Style = DevComponents.DotNetBar.eDotNetBarStyle.OfficeXP
        '
        'Lbl_ListaPlikowError
        '
        resources.ApplyResources(Me.Lbl_ListaPlikowError, "Lbl_ListaPlikowError")
        Me.Lbl_ListaPlikowError.Name = "Lbl_ListaPlikowError"
        '
        'Tlp2
        '
        resources.ApplyResources(Me.Tlp2, "Tlp2")
        Me.Tlp2.Controls.Add(Me.Lbl_ListaPlikowError, 1, 0)
        Me.Tlp2.Controls.Add(Me.Lbl_ListaPlikow, 0, 0)
        Me.Tlp2.Name = "Tlp2"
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
        'Dodatkowe_KonwersjaBitmap
        '
        Me.AllowDrop = True
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.White
        Me.BottomLeftCornerSize = 0
        Me.BottomRightCornerSize = 0
        Me.CancelButton = Me.BTB_Anuluj
        Me.CaptionFont = New System.Drawing.Font("Dialog", 9.0!)
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.BTB_Anuluj)
        Me.Controls.Add(Me.EP1)
        Me.Controls.Add(Me.Tlp2)
        Me.Controls.Add(Me.TLP)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Controls.Add(Me.Button_Polacz)
        Me.Controls.Add(Me.TableLayoutPanel6)
        Me.DoubleBuffered = True
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Dodatkowe_KonwersjaBitmap"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.TopLeftCornerSize = 0
        Me.TopRightCornerSize = 0
        Me.GP_Wlasna.ResumeLayout(False)
        Me.Tlp_RW.ResumeLayout(False)
        Me.Tlp_RW.PerformLayout()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        CType(Me.VW, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.HW, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.di_Spad, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel7.ResumeLayout(False)
        Me.SC2.Panel1.ResumeLayout(False)
        Me.SC2.Panel2.ResumeLayout(False)
        CType(Me.SC2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SC2.ResumeLayout(False)
        Me.GroupPanel1.ResumeLayout(False)
        Me.GroupPanel1.PerformLayout()
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        CType(Me.NUD_PPI, System.ComponentModel.ISupportInitialize).EndInit()
        Me.EP1.ResumeLayout(False)
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.GroupPanel2.ResumeLayout(False)
        Me.GroupPanel3.ResumeLayout(False)
        Me.GroupPanel3.PerformLayout()
        Me.TableLayoutPanel11.ResumeLayout(False)
        Me.TableLayoutPanel6.ResumeLayout(False)
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        Me.TLP.ResumeLayout(False)
        Me.Tlp2.ResumeLayout(False)
        Me.Tlp2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents GP_Wlasna As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents LabelX1 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX3 As DevComponents.DotNetBar.LabelX
    Friend WithEvents Tlp_RW As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel7 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents sb_V_prop As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents sb_H_prop As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents VW As System.Windows.Forms.NumericUpDown
    Friend WithEvents di_Spad As System.Windows.Forms.NumericUpDown
    Friend WithEvents HW As System.Windows.Forms.NumericUpDown
    Friend WithEvents GroupPanel1 As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents SB_RozmiarWlasny As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents EP1 As DevComponents.DotNetBar.ExpandablePanel
    Friend WithEvents sb_Trim As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents TableLayoutPanel11 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents SB_ZapisujWPodfolderze As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents TableLayoutPanel6 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents ButtonX_Usun As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ButtonX1 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents Button_Otworz1 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents Lbl_ListaPlikow As System.Windows.Forms.Label
    Friend WithEvents ListaPlikow As System.Windows.Forms.ListBox
    Friend WithEvents Button_Polacz As DevComponents.DotNetBar.ButtonX
    Friend WithEvents TableLayoutPanel3 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents GroupPanel3 As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents GroupPanel2 As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents ListaPlikowError As System.Windows.Forms.ListBox
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents FolderBrowserDialog1 As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents SC2 As System.Windows.Forms.SplitContainer
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents SB_Polacz As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents TLP As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents CP As DevComponents.DotNetBar.Controls.CircularProgress
    Friend WithEvents Lbl_ListaPlikowError As System.Windows.Forms.Label
    Friend WithEvents Tlp2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents BTB_Anuluj As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ButtonX_AZ As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ButtonX_ZA As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ButtonX_MoveUp As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ButtonX_MoveDown As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents cbWlasna As System.Windows.Forms.RadioButton
    Friend WithEvents cb60 As System.Windows.Forms.RadioButton
    Friend WithEvents cb72 As System.Windows.Forms.RadioButton
    Friend WithEvents cb96 As System.Windows.Forms.RadioButton
    Friend WithEvents cb150 As System.Windows.Forms.RadioButton
    Friend WithEvents cb200 As System.Windows.Forms.RadioButton
    Friend WithEvents cb220 As System.Windows.Forms.RadioButton
    Friend WithEvents cb300 As System.Windows.Forms.RadioButton
    Friend WithEvents cb350 As System.Windows.Forms.RadioButton
    Friend WithEvents cb600 As System.Windows.Forms.RadioButton
    Friend WithEvents NUD_PPI As System.Windows.Forms.NumericUpDown
End Class
End Namespace
