Namespace Prinera
Partial Class Form_Autoobliczanie
    Inherits DevComponents.DotNetBar.Office2007Form

    'UWAGA: następująca procedura jest wymagana dla elementu Windows Form Designer
    'Możesz to modyfikować, używając elementu Windows Form Designer.  
    'Nie należy modyfikować za pomocą edytora kodu.
<System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me._components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form_Autoobliczanie))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.NUD_IloscArkuszy = New System.Windows.Forms.NumericUpDown()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.ButtonCenaNarzadu = New DevComponents.DotNetBar.ButtonX()
        Me.LabelX2 = New DevComponents.DotNetBar.LabelX()
        Me.NUD_CenaArkusza = New System.Windows.Forms.NumericUpDown()
        Me.LabelX3 = New DevComponents.DotNetBar.LabelX()
        Me.NUD_CenaNarzadu = New System.Windows.Forms.NumericUpDown()
        Me.ButtonCenaArkusza = New DevComponents.DotNetBar.ButtonX()
        Me.LabelX4 = New DevComponents.DotNetBar.LabelX()
        Me.Btn_Zapisz = New DevComponents.DotNetBar.ButtonX()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.GroupPanel2 = New DevComponents.DotNetBar.Controls.GroupPanel()
        Me.TableLayoutPanel10 = New System.Windows.Forms.TableLayoutPanel()
        Me.LabelX1 = New DevComponents.DotNetBar.LabelX()
        Me.DGWX = New System.Windows.Forms.DataGridView()
        Me.Nazwa = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SPDF = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.NakladDocelowy = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TableLayoutPanel7 = New System.Windows.Forms.TableLayoutPanel()
        Me.chb_NWD = New System.Windows.Forms.CheckBox()
        Me.Btn_Oblicz = New DevComponents.DotNetBar.ButtonX()
        Me.TableLayoutPanel11 = New System.Windows.Forms.TableLayoutPanel()
        Me.nud_IloscProb = New System.Windows.Forms.NumericUpDown()
        Me.ch_RozkladNonFull = New System.Windows.Forms.CheckBox()
        Me.GroupPanel7 = New DevComponents.DotNetBar.Controls.GroupPanel()
        Me.TableLayoutPanel8 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel5 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel9 = New System.Windows.Forms.TableLayoutPanel()
        Me.SymbolBox1 = New DevComponents.DotNetBar.Controls.SymbolBox()
        Me.sb_KierunekWypelnianiaKolumny = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.Rb_LD = New System.Windows.Forms.RadioButton()
        Me.Rb_PG = New System.Windows.Forms.RadioButton()
        Me.Rb_PD = New System.Windows.Forms.RadioButton()
        Me.Rb_LG = New System.Windows.Forms.RadioButton()
        Me.GroupPanel4 = New DevComponents.DotNetBar.Controls.GroupPanel()
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel()
        Me.TLP_PokazujRozklad = New System.Windows.Forms.TableLayoutPanel()
        Me.DGWKoszt = New System.Windows.Forms.DataGridView()
        Me.Koszt = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TableLayoutPanel4 = New System.Windows.Forms.TableLayoutPanel()
        Me.Btn_Anuluj = New DevComponents.DotNetBar.ButtonX()
        Me.Btn_Wypelnij = New DevComponents.DotNetBar.ButtonX()
        Me.GroupPanel3 = New DevComponents.DotNetBar.Controls.GroupPanel()
        Me.Bar1 = New DevComponents.DotNetBar.Bar()
        Me.LabelStatus = New DevComponents.DotNetBar.LabelItem()
        Me.lblDiag1 = New DevComponents.DotNetBar.LabelItem()
        Me.lblDiag2 = New DevComponents.DotNetBar.LabelItem()
        Me.LabelItem2 = New DevComponents.DotNetBar.LabelItem()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.ContextMenuBar1 = New DevComponents.DotNetBar.ContextMenuBar()
        Me.MenuPK = New DevComponents.DotNetBar.ButtonItem()
        Me.WstawWiersz = New DevComponents.DotNetBar.ButtonItem()
        Me.UsunWiersz = New DevComponents.DotNetBar.ButtonItem()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me._components)
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        CType(Me.NUD_IloscArkuszy, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.NUD_CenaArkusza, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_CenaNarzadu, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.GroupPanel2.SuspendLayout()
        Me.TableLayoutPanel10.SuspendLayout()
        CType(Me.DGWX, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel7.SuspendLayout()
        Me.TableLayoutPanel11.SuspendLayout()
        CType(Me.nud_IloscProb, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupPanel7.SuspendLayout()
        Me.TableLayoutPanel8.SuspendLayout()
        Me.TableLayoutPanel5.SuspendLayout()
        Me.TableLayoutPanel9.SuspendLayout()
        Me.GroupPanel4.SuspendLayout()
        Me.TableLayoutPanel3.SuspendLayout()
        Me.TLP_PokazujRozklad.SuspendLayout()
        CType(Me.DGWKoszt, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel4.SuspendLayout()
        Me.GroupPanel3.SuspendLayout()
        CType(Me.Bar1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        CType(Me.ContextMenuBar1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'NUD_IloscArkuszy
        '
        resources.ApplyResources(Me.NUD_IloscArkuszy, "NUD_IloscArkuszy")
        Me.NUD_IloscArkuszy.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_IloscArkuszy.Name = "NUD_IloscArkuszy"
        Me.NUD_IloscArkuszy.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'TableLayoutPanel1
        '
        resources.ApplyResources(Me.TableLayoutPanel1, "TableLayoutPanel1")
        Me.TableLayoutPanel1.Controls.Add(Me.ButtonCenaNarzadu, 2, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.LabelX2, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.NUD_CenaArkusza, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.LabelX3, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.NUD_CenaNarzadu, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.ButtonCenaArkusza, 2, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        '
        'ButtonCenaNarzadu
        '
        Me.ButtonCenaNarzadu.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonCenaNarzadu.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        resources.ApplyResources(Me.ButtonCenaNarzadu, "ButtonCenaNarzadu")
        Me.ButtonCenaNarzadu.FocusCuesEnabled = False
        Me.ButtonCenaNarzadu.Name = "ButtonCenaNarzadu"
        Me.ButtonCenaNarzadu.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ButtonCenaNarzadu.Symbol = ""
        Me.ButtonCenaNarzadu.SymbolSize = 12.0!
        Me.ToolTip1.SetToolTip(Me.ButtonCenaNarzadu, resources.GetString("ButtonCenaNarzadu.ToolTip"))
        '
        'LabelX2
        '
        resources.ApplyResources(Me.LabelX2, "LabelX2")
        Me.LabelX2.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX2.Name = "LabelX2"
        Me.LabelX2.TextAlignment = System.Drawing.StringAlignment.Far
        Me.LabelX2.TextLineAlignment = System.Drawing.StringAlignment.Far
        '
        'NUD_CenaArkusza
        '
        Me.NUD_CenaArkusza.DecimalPlaces = 3
        resources.ApplyResources(Me.NUD_CenaArkusza, "NUD_CenaArkusza")
        Me.NUD_CenaArkusza.Increment = New Decimal(New Integer() {1, 0, 0, 196608})
        Me.NUD_CenaArkusza.Maximum = New Decimal(New Integer() {1000000, 0, 0, 0})
        Me.NUD_CenaArkusza.Name = "NUD_CenaArkusza"
        Me.NUD_CenaArkusza.Value = New Decimal(New Integer() {32, 0, 0, 131072})
        '
        'LabelX3
        '
        resources.ApplyResources(Me.LabelX3, "LabelX3")
        Me.LabelX3.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX3.Name = "LabelX3"
        Me.LabelX3.TextAlignment = System.Drawing.StringAlignment.Far
        Me.LabelX3.TextLineAlignment = System.Drawing.StringAlignment.Far
        '
        'NUD_CenaNarzadu
        '
        Me.NUD_CenaNarzadu.DecimalPlaces = 1
        resources.ApplyResources(Me.NUD_CenaNarzadu, "NUD_CenaNarzadu")
        Me.NUD_CenaNarzadu.Increment = New Decimal(New Integer() {5, 0, 0, 65536})
        Me.NUD_CenaNarzadu.Maximum = New Decimal(New Integer() {1000000, 0, 0, 0})
        Me.NUD_CenaNarzadu.Name = "NUD_CenaNarzadu"
        Me.NUD_CenaNarzadu.Value = New Decimal(New Integer() {120, 0, 0, 0})
        '
        'ButtonCenaArkusza
        '
        Me.ButtonCenaArkusza.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonCenaArkusza.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        resources.ApplyResources(Me.ButtonCenaArkusza, "ButtonCenaArkusza")
        Me.ButtonCenaArkusza.FocusCuesEnabled = False
        Me.ButtonCenaArkusza.Name = "ButtonCenaArkusza"
        Me.ButtonCenaArkusza.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ButtonCenaArkusza.Symbol = ""
        Me.ButtonCenaArkusza.SymbolSize = 12.0!
        Me.ToolTip1.SetToolTip(Me.ButtonCenaArkusza, resources.GetString("ButtonCenaArkusza.ToolTip"))
        '
        'LabelX4
        '
        resources.ApplyResources(Me.LabelX4, "LabelX4")
        Me.LabelX4.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX4.ForeColor = System.Drawing.SystemColors.InfoText
        Me.LabelX4.Name = "LabelX4"
        Me.LabelX4.TextAlignment = System.Drawing.StringAlignment.Far
        Me.LabelX4.TextLineAlignment = System.Drawing.StringAlignment.Far
        '
        'Btn_Zapisz
        '
        Me.Btn_Zapisz.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.Btn_Zapisz.Checked = True
        Me.Btn_Zapisz.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        resources.ApplyResources(Me.Btn_Zapisz, "Btn_Zapisz")
        Me.Btn_Zapisz.FocusCuesEnabled = False
        Me.Btn_Zapisz.Name = "Btn_Zapisz"
        Me.Btn_Zapisz.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.Btn_Zapisz.Symbol = ""
        Me.Btn_Zapisz.SymbolSize = 10.0!
        Me.ToolTip1.SetToolTip(Me.Btn_Zapisz, resources.GetString("Btn_Zapisz.ToolTip"))
        '
        'TableLayoutPanel2
        '
        resources.ApplyResources(Me.TableLayoutPanel2, "TableLayoutPanel2")
        Me.TableLayoutPanel2.Controls.Add(Me.GroupPanel2, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.TableLayoutPanel7, 1, 0)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        '
        'GroupPanel2
        '
        Me.GroupPanel2.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.GroupPanel2.CanvasColor = System.Drawing.Color.Transparent
        Me.GroupPanel2.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.GroupPanel2.Controls.Add(Me.TableLayoutPanel10)
        Me.GroupPanel2.DisabledBackColor = System.Drawing.Color.Empty
        resources.ApplyResources(Me.GroupPanel2, "GroupPanel2")
        Me.GroupPanel2.DrawTitleBox = False
        Me.GroupPanel2.Name = "GroupPanel2"
        '
        '
        '
        Me.GroupPanel2.Style.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.GroupPanel2.Style.BackColorGradientAngle = 90
        Me.GroupPanel2.Style.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GroupPanel2.Style.BorderBottomWidth = 1
        Me.GroupPanel2.Style.BorderColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.GroupPanel2.Style.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GroupPanel2.Style.BorderLeftWidth = 1
        Me.GroupPanel2.Style.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GroupPanel2.Style.BorderRightWidth = 1
        Me.GroupPanel2.Style.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GroupPanel2.Style.BorderTopWidth = 1
        Me.GroupPanel2.Style.CornerDiameter = 4
        Me.GroupPanel2.Style.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.GroupPanel2.Style.TextAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Center
        Me.GroupPanel2.Style.TextColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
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
        'TableLayoutPanel10
        '
        resources.ApplyResources(Me.TableLayoutPanel10, "TableLayoutPanel10")
        Me.TableLayoutPanel10.Controls.Add(Me.LabelX1, 0, 1)
        Me.TableLayoutPanel10.Controls.Add(Me.DGWX, 0, 0)
        Me.TableLayoutPanel10.Name = "TableLayoutPanel10"
        '
        'LabelX1
        '
        resources.ApplyResources(Me.LabelX1, "LabelX1")
        Me.LabelX1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX1.Name = "LabelX1"
        Me.LabelX1.WordWrap = True
        '
        'DGWX
        '
        Me.DGWX.AllowUserToResizeRows = False
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.BottomCenter
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Tahoma", 9.0!)
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DGWX.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.DGWX.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGWX.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Nazwa, Me.SPDF, Me.NakladDocelowy})
        Me.ContextMenuBar1.SetContextMenuEx(Me.DGWX, Me.MenuPK)
        resources.ApplyResources(Me.DGWX, "DGWX")
        Me.DGWX.MultiSelect = False
        Me.DGWX.Name = "DGWX"
        Me.DGWX.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DGWX.ShowCellErrors = False
        Me.DGWX.ShowCellToolTips = False
        Me.DGWX.ShowEditingIcon = False
        Me.DGWX.ShowRowErrors = False
        Me.ToolTip1.SetToolTip(Me.DGWX, resources.GetString("DGWX.ToolTip"))
        '
        'Nazwa
        '
        Me.Nazwa.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.ForeColor = System.Drawing.Color.Black
        Me.Nazwa.DefaultCellStyle = DataGridViewCellStyle2
        Me.Nazwa.Frozen = True
        resources.ApplyResources(Me.Nazwa, "Nazwa")
        Me.Nazwa.Name = "Nazwa"
        Me.Nazwa.ReadOnly = True
        Me.Nazwa.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'SPDF
        '
        Me.SPDF.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle3.ForeColor = System.Drawing.Color.Black
        Me.SPDF.DefaultCellStyle = DataGridViewCellStyle3
        resources.ApplyResources(Me.SPDF, "SPDF")
        Me.SPDF.Name = "SPDF"
        Me.SPDF.ReadOnly = True
        Me.SPDF.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'NakladDocelowy
        '
        Me.NakladDocelowy.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle4.ForeColor = System.Drawing.Color.Black
        Me.NakladDocelowy.DefaultCellStyle = DataGridViewCellStyle4
        resources.ApplyResources(Me.NakladDocelowy, "NakladDocelowy")
        Me.NakladDocelowy.Name = "NakladDocelowy"
        Me.NakladDocelowy.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'TableLayoutPanel7
        '
        resources.ApplyResources(Me.TableLayoutPanel7, "TableLayoutPanel7")
        Me.TableLayoutPanel7.Controls.Add(Me.chb_NWD, 0, 2)
        Me.TableLayoutPanel7.Controls.Add(Me.Btn_Oblicz, 0, 0)
        Me.TableLayoutPanel7.Controls.Add(Me.TableLayoutPanel11, 0, 1)
        Me.TableLayoutPanel7.Controls.Add(Me.GroupPanel7, 0, 5)
        Me.TableLayoutPanel7.Controls.Add(Me.GroupPanel4, 0, 4)
        Me.TableLayoutPanel7.Controls.Add(Me.TableLayoutPanel4, 0, 6)
        Me.TableLayoutPanel7.Controls.Add(Me.GroupPanel3, 0, 3)
        Me.TableLayoutPanel7.Name = "TableLayoutPanel7"
        '
        'chb_NWD
        '
        resources.ApplyResources(Me.chb_NWD, "chb_NWD")
        Me.chb_NWD.Checked = True
        Me.chb_NWD.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chb_NWD.Name = "chb_NWD"
        Me.ToolTip1.SetToolTip(Me.chb_NWD, resources.GetString("chb_NWD.ToolTip"))
        Me.chb_NWD.UseVisualStyleBackColor = True
        '
        'Btn_Oblicz
        '
        Me.Btn_Oblicz.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.Btn_Oblicz.Checked = True
        Me.Btn_Oblicz.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        resources.ApplyResources(Me.Btn_Oblicz, "Btn_Oblicz")
        Me.Btn_Oblicz.ImageTextSpacing = 10
        Me.Btn_Oblicz.Name = "Btn_Oblicz"
        Me.Btn_Oblicz.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.Btn_Oblicz.SymbolSize = 16.0!
        '
        'TableLayoutPanel11
        '
        resources.ApplyResources(Me.TableLayoutPanel11, "TableLayoutPanel11")
        Me.TableLayoutPanel11.Controls.Add(Me.nud_IloscProb, 1, 0)
        Me.TableLayoutPanel11.Controls.Add(Me.ch_RozkladNonFull, 0, 0)
        Me.TableLayoutPanel11.Name = "TableLayoutPanel11"
        '
        'nud_IloscProb
        '
        resources.ApplyResources(Me.nud_IloscProb, "nud_IloscProb")
        Me.nud_IloscProb.Maximum = New Decimal(New Integer() {1000000, 0, 0, 0})
        Me.nud_IloscProb.Minimum = New Decimal(New Integer() {2, 0, 0, 0})
        Me.nud_IloscProb.Name = "nud_IloscProb"
        Me.ToolTip1.SetToolTip(Me.nud_IloscProb, resources.GetString("nud_IloscProb.ToolTip"))
        Me.nud_IloscProb.Value = New Decimal(New Integer() {3, 0, 0, 0})
        '
        'ch_RozkladNonFull
        '
        resources.ApplyResources(Me.ch_RozkladNonFull, "ch_RozkladNonFull")
        Me.ch_RozkladNonFull.Checked = True
        Me.ch_RozkladNonFull.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ch_RozkladNonFull.Name = "ch_RozkladNonFull"
        Me.ToolTip1.SetToolTip(Me.ch_RozkladNonFull, resources.GetString("ch_RozkladNonFull.ToolTip"))
        Me.ch_RozkladNonFull.UseVisualStyleBackColor = True
        '
        'GroupPanel7
        '
        Me.GroupPanel7.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.GroupPanel7.CanvasColor = System.Drawing.SystemColors.Control
        Me.GroupPanel7.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.GroupPanel7.Controls.Add(Me.TableLayoutPanel8)
        Me.GroupPanel7.DisabledBackColor = System.Drawing.Color.Empty
        resources.ApplyResources(Me.GroupPanel7, "GroupPanel7")
        Me.GroupPanel7.DrawTitleBox = False
        Me.GroupPanel7.Name = "GroupPanel7"
        '
        '
        '
        Me.GroupPanel7.Style.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.GroupPanel7.Style.BackColorGradientAngle = 90
        Me.GroupPanel7.Style.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GroupPanel7.Style.BorderBottomWidth = 1
        Me.GroupPanel7.Style.BorderColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.GroupPanel7.Style.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GroupPanel7.Style.BorderLeftWidth = 1
        Me.GroupPanel7.Style.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GroupPanel7.Style.BorderRightWidth = 1
        Me.GroupPanel7.Style.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GroupPanel7.Style.BorderTopWidth = 1
        Me.GroupPanel7.Style.CornerDiameter = 4
        Me.GroupPanel7.Style.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.GroupPanel7.Style.TextAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Center
        Me.GroupPanel7.Style.TextColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.GroupPanel7.Style.TextLineAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Near
        '
        '
        '
        Me.GroupPanel7.StyleMouseDown.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        '
        '
        Me.GroupPanel7.StyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        'TableLayoutPanel8
        '
        resources.ApplyResources(Me.TableLayoutPanel8, "TableLayoutPanel8")
        Me.TableLayoutPanel8.Controls.Add(Me.TableLayoutPanel5, 0, 0)
        Me.TableLayoutPanel8.Name = "TableLayoutPanel8"
        '
        'TableLayoutPanel5
        '
        resources.ApplyResources(Me.TableLayoutPanel5, "TableLayoutPanel5")
        Me.TableLayoutPanel5.Controls.Add(Me.TableLayoutPanel9, 1, 1)
        Me.TableLayoutPanel5.Controls.Add(Me.Rb_LD, 0, 2)
        Me.TableLayoutPanel5.Controls.Add(Me.Rb_PG, 2, 0)
        Me.TableLayoutPanel5.Controls.Add(Me.Rb_PD, 2, 2)
        Me.TableLayoutPanel5.Controls.Add(Me.Rb_LG, 0, 0)
        Me.TableLayoutPanel5.Name = "TableLayoutPanel5"
        '
        'TableLayoutPanel9
        '
        resources.ApplyResources(Me.TableLayoutPanel9, "TableLayoutPanel9")
        Me.TableLayoutPanel9.Controls.Add(Me.SymbolBox1, 0, 0)
        Me.TableLayoutPanel9.Controls.Add(Me.sb_KierunekWypelnianiaKolumny, 1, 0)
        Me.TableLayoutPanel9.Name = "TableLayoutPanel9"
        '
        'SymbolBox1
        '
        Me.SymbolBox1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        resources.ApplyResources(Me.SymbolBox1, "SymbolBox1")
        Me.SymbolBox1.Name = "SymbolBox1"
        Me.SymbolBox1.Symbol = ""
        Me.SymbolBox1.SymbolSize = 14.0!
        Me.SymbolBox1.TabStop = False
        '
        'sb_KierunekWypelnianiaKolumny
        '
        Me.sb_KierunekWypelnianiaKolumny.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.sb_KierunekWypelnianiaKolumny.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.sb_KierunekWypelnianiaKolumny, "sb_KierunekWypelnianiaKolumny")
        Me.sb_KierunekWypelnianiaKolumny.Name = "sb_KierunekWypelnianiaKolumny"
        Me.sb_KierunekWypelnianiaKolumny.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
        Me.sb_KierunekWypelnianiaKolumny.SwitchWidth = 14
        '
        'Rb_LD
        '
        resources.ApplyResources(Me.Rb_LD, "Rb_LD")
        Me.Rb_LD.Name = "Rb_LD"
        Me.Rb_LD.UseVisualStyleBackColor = True
        '
        'Rb_PG
        '
        resources.ApplyResources(Me.Rb_PG, "Rb_PG")
        Me.Rb_PG.Name = "Rb_PG"
        Me.Rb_PG.UseVisualStyleBackColor = True
        '
        'Rb_PD
        '
        resources.ApplyResources(Me.Rb_PD, "Rb_PD")
        Me.Rb_PD.Name = "Rb_PD"
        Me.Rb_PD.UseVisualStyleBackColor = True
        '
        'Rb_LG
        '
        resources.ApplyResources(Me.Rb_LG, "Rb_LG")
        Me.Rb_LG.Checked = True
        Me.Rb_LG.Name = "Rb_LG"
        Me.Rb_LG.TabStop = True
        Me.Rb_LG.UseVisualStyleBackColor = True
        '
        'GroupPanel4
        '
        Me.GroupPanel4.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.GroupPanel4.CanvasColor = System.Drawing.SystemColors.Control
        Me.GroupPanel4.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.GroupPanel4.Controls.Add(Me.TableLayoutPanel3)
        Me.GroupPanel4.DisabledBackColor = System.Drawing.Color.Empty
        resources.ApplyResources(Me.GroupPanel4, "GroupPanel4")
        Me.GroupPanel4.DrawTitleBox = False
        Me.GroupPanel4.Name = "GroupPanel4"
        '
        '
        '
        Me.GroupPanel4.Style.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.GroupPanel4.Style.BackColorGradientAngle = 90
        Me.GroupPanel4.Style.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GroupPanel4.Style.BorderBottomWidth = 1
        Me.GroupPanel4.Style.BorderColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.GroupPanel4.Style.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GroupPanel4.Style.BorderLeftWidth = 1
        Me.GroupPanel4.Style.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GroupPanel4.Style.BorderRightWidth = 1
        Me.GroupPanel4.Style.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GroupPanel4.Style.BorderTopWidth = 1
        Me.GroupPanel4.Style.CornerDiameter = 4
        Me.GroupPanel4.Style.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.GroupPanel4.Style.TextAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Center
        Me.GroupPanel4.Style.TextColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.GroupPanel4.Style.TextLineAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Near
        '
        '
        '
        Me.GroupPanel4.StyleMouseDown.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        '
        '
        Me.GroupPanel4.StyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        'TableLayoutPanel3
        '
        resources.ApplyResources(Me.TableLayoutPanel3, "TableLayoutPanel3")
        Me.TableLayoutPanel3.Controls.Add(Me.TLP_PokazujRozklad, 0, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.DGWKoszt, 0, 1)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        '
        'TLP_PokazujRozklad
        '
        resources.ApplyResources(Me.TLP_PokazujRozklad, "TLP_PokazujRozklad")
        Me.TLP_PokazujRozklad.Controls.Add(Me.Btn_Zapisz, 3, 0)
        Me.TLP_PokazujRozklad.Controls.Add(Me.NUD_IloscArkuszy, 2, 0)
        Me.TLP_PokazujRozklad.Controls.Add(Me.LabelX4, 1, 0)
        Me.TLP_PokazujRozklad.Name = "TLP_PokazujRozklad"
        '
        'DGWKoszt
        '
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle11.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle11.Font = New System.Drawing.Font("Tahoma", 9.0!)
        DataGridViewCellStyle11.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle11.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle11.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle11.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DGWKoszt.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle11
        Me.DGWKoszt.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGWKoszt.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Koszt})
        resources.ApplyResources(Me.DGWKoszt, "DGWKoszt")
        Me.DGWKoszt.MultiSelect = False
        Me.DGWKoszt.Name = "DGWKoszt"
        Me.DGWKoszt.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DGWKoszt.ShowCellErrors = False
        Me.DGWKoszt.ShowCellToolTips = False
        Me.DGWKoszt.ShowEditingIcon = False
        Me.DGWKoszt.ShowRowErrors = False
        '
        'Koszt
        '
        Me.Koszt.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle12.ForeColor = System.Drawing.Color.Black
        Me.Koszt.DefaultCellStyle = DataGridViewCellStyle12
        resources.ApplyResources(Me.Koszt, "Koszt")
        Me.Koszt.Name = "Koszt"
        Me.Koszt.ReadOnly = True
        Me.Koszt.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'TableLayoutPanel4
        '
        resources.ApplyResources(Me.TableLayoutPanel4, "TableLayoutPanel4")
        Me.TableLayoutPanel4.Controls.Add(Me.Btn_Anuluj, 0, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.Btn_Wypelnij, 1, 0)
        Me.TableLayoutPanel4.Name = "TableLayoutPanel4"
        '
        'Btn_Anuluj
        '
        Me.Btn_Anuluj.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.Btn_Anuluj.Checked = True
        Me.Btn_Anuluj.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.Btn_Anuluj.DialogResult = System.Windows.Forms.DialogResult.Cancel
        resources.ApplyResources(Me.Btn_Anuluj, "Btn_Anuluj")
        Me.Btn_Anuluj.ImageTextSpacing = 10
        Me.Btn_Anuluj.Name = "Btn_Anuluj"
        Me.Btn_Anuluj.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.Btn_Anuluj.SymbolSize = 16.0!
        '
        'Btn_Wypelnij
        '
        Me.Btn_Wypelnij.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.Btn_Wypelnij.Checked = True
        Me.Btn_Wypelnij.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        resources.ApplyResources(Me.Btn_Wypelnij, "Btn_Wypelnij")
        Me.Btn_Wypelnij.ImageTextSpacing = 10
        Me.Btn_Wypelnij.Name = "Btn_Wypelnij"
        Me.Btn_Wypelnij.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.Btn_Wypelnij.Symbol = ""
        Me.Btn_Wypelnij.SymbolSize = 16.0!
        '
        'GroupPanel3
        '
        Me.GroupPanel3.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.GroupPanel3.CanvasColor = System.Drawing.SystemColors.Control
        Me.GroupPanel3.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.GroupPanel3.Controls.Add(Me.TableLayoutPanel1)
        Me.GroupPanel3.DisabledBackColor = System.Drawing.Color.Empty
        resources.ApplyResources(Me.GroupPanel3, "GroupPanel3")
        Me.GroupPanel3.DrawTitleBox = False
        Me.GroupPanel3.Name = "GroupPanel3"
        '
        '
        '
        Me.GroupPanel3.Style.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground2
        Me.GroupPanel3.Style.BackColorGradientAngle = 90
        Me.GroupPanel3.Style.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GroupPanel3.Style.BorderBottomWidth = 1
        Me.GroupPanel3.Style.BorderColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.GroupPanel3.Style.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GroupPanel3.Style.BorderLeftWidth = 1
        Me.GroupPanel3.Style.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GroupPanel3.Style.BorderRightWidth = 1
        Me.GroupPanel3.Style.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GroupPanel3.Style.BorderTopWidth = 1
        Me.GroupPanel3.Style.CornerDiameter = 4
        Me.GroupPanel3.Style.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.GroupPanel3.Style.TextAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Center
        Me.GroupPanel3.Style.TextColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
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
        'Bar1
        '
        Me.Bar1.AntiAlias = True
        Me.Bar1.BackColor = System.Drawing.Color.Gainsboro
        Me.Bar1.BarType = DevComponents.DotNetBar.eBarType.StatusBar
        resources.ApplyResources(Me.Bar1, "Bar1")
        Me.Bar1.DoubleClickBehavior = DevComponents.DotNetBar.eDoubleClickBarBehavior.None
        Me.Bar1.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.LabelStatus, Me.lblDiag1, Me.lblDiag2, Me.LabelItem2})
        Me.Bar1.Name = "Bar1"
        Me.Bar1.PaddingBottom = 3
        Me.Bar1.PaddingLeft = 2
        Me.Bar1.PaddingRight = 2
        Me.Bar1.PaddingTop = 3
        Me.Bar1.SingleLineColor = System.Drawing.Color.Transparent
        Me.Bar1.Stretch = True
        Me.Bar1.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.Bar1.TabStop = False
        '
        'LabelStatus
        '
        Me.LabelStatus.ForeColor = System.Drawing.Color.Black
        Me.LabelStatus.ItemAlignment = DevComponents.DotNetBar.eItemAlignment.Far
        Me.LabelStatus.Name = "LabelStatus"
        resources.ApplyResources(Me.LabelStatus, "LabelStatus")
        Me.LabelStatus.TextAlignment = System.Drawing.StringAlignment.Center
        '
        'lblDiag1
        '
        Me.lblDiag1.BeginGroup = True
        Me.lblDiag1.ForeColor = System.Drawing.Color.Black
        Me.lblDiag1.Name = "lblDiag1"
        Me.lblDiag1.PaddingLeft = 8
        resources.ApplyResources(Me.lblDiag1, "lblDiag1")
        '
        'lblDiag2
        '
        Me.lblDiag2.BeginGroup = True
        Me.lblDiag2.ForeColor = System.Drawing.Color.Black
        Me.lblDiag2.Name = "lblDiag2"
        Me.lblDiag2.PaddingLeft = 10
        resources.ApplyResources(Me.lblDiag2, "lblDiag2")
        '
        'LabelItem2
        '
        Me.LabelItem2.ForeColor = System.Drawing.Color.Black
        Me.LabelItem2.ItemAlignment = DevComponents.DotNetBar.eItemAlignment.Center
        Me.LabelItem2.Name = "LabelItem2"
        Me.LabelItem2.PaddingRight = 8
        Me.LabelItem2.SingleLineColor = System.Drawing.Color.Black
        resources.ApplyResources(Me.LabelItem2, "LabelItem2")
        Me.LabelItem2.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.ContextMenuBar1)
        Me.Panel1.Controls.Add(Me.TableLayoutPanel2)
        resources.ApplyResources(Me.Panel1, "Panel1")
        Me.Panel1.Name = "Panel1"
        '
        'ContextMenuBar1
        '
        Me.ContextMenuBar1.AntiAlias = True
        Me.ContextMenuBar1.DockSide = DevComponents.DotNetBar.eDockSide.Document
        resources.ApplyResources(Me.ContextMenuBar1, "ContextMenuBar1")
        Me.ContextMenuBar1.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.MenuPK})
        Me.ContextMenuBar1.Name = "ContextMenuBar1"
        Me.ContextMenuBar1.Stretch = True
        Me.ContextMenuBar1.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ContextMenuBar1.TabStop = False
        '
        'MenuPK
        '
        Me.MenuPK.AutoExpandOnClick = True
        Me.MenuPK.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.MenuPK.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.MenuPK.Name = "MenuPK"
        Me.MenuPK.PopupFont = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.MenuPK.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor()
        Me.MenuPK.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.WstawWiersz, Me.UsunWiersz})
        resources.ApplyResources(Me.MenuPK, "MenuPK")
        '
        'WstawWiersz
        '
        Me.WstawWiersz.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.WstawWiersz.Name = "WstawWiersz"
        Me.WstawWiersz.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor()
        Me.WstawWiersz.Symbol = ""
        Me.WstawWiersz.SymbolSize = 10.0!
        resources.ApplyResources(Me.WstawWiersz, "WstawWiersz")
        Me.WstawWiersz.Visible = False
        '
        'UsunWiersz
        '
        Me.UsunWiersz.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.UsunWiersz.Name = "UsunWiersz"
        Me.UsunWiersz.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor()
        Me.UsunWiersz.Symbol = ""
        Me.UsunWiersz.SymbolSize = 10.0!
        resources.ApplyResources(Me.UsunWiersz, "UsunWiersz")
        '
        'ToolTip1
        '
        Me.ToolTip1.AutoPopDelay = 10000
        Me.ToolTip1.InitialDelay = 500
        Me.ToolTip1.ReshowDelay = 100
        '
        'SaveFileDialog1
        '
        Me.SaveFileDialog1.DefaultExt = "CSV"
        resources.ApplyResources(Me.SaveFileDialog1, "SaveFileDialog1")
        '
        'Form_Autoobliczanie
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BottomLeftCornerSize = 0
        Me.BottomRightCornerSize = 0
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Bar1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.DoubleBuffered = True
        Me.KeyPreview = True
        Me.MinimizeBox = False
        Me.Name = "Form_Autoobliczanie"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.TitleText = "Autoobliczanie"
        Me.TopLeftCornerSize = 0
        Me.TopRightCornerSize = 0
        CType(Me.NUD_IloscArkuszy, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        CType(Me.NUD_CenaArkusza, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_CenaNarzadu, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.GroupPanel2.ResumeLayout(False)
        Me.TableLayoutPanel10.ResumeLayout(False)
        Me.TableLayoutPanel10.PerformLayout()
        CType(Me.DGWX, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel7.ResumeLayout(False)
        Me.TableLayoutPanel7.PerformLayout()
        Me.TableLayoutPanel11.ResumeLayout(False)
        Me.TableLayoutPanel11.PerformLayout()
        CType(Me.nud_IloscProb, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupPanel7.ResumeLayout(False)
        Me.TableLayoutPanel8.ResumeLayout(False)
        Me.TableLayoutPanel5.ResumeLayout(False)
        Me.TableLayoutPanel5.PerformLayout()
        Me.TableLayoutPanel9.ResumeLayout(False)
        Me.GroupPanel4.ResumeLayout(False)
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.TLP_PokazujRozklad.ResumeLayout(False)
        Me.TLP_PokazujRozklad.PerformLayout()
        CType(Me.DGWKoszt, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel4.ResumeLayout(False)
        Me.GroupPanel3.ResumeLayout(False)
        CType(Me.Bar1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        CType(Me.ContextMenuBar1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
End Namespace
