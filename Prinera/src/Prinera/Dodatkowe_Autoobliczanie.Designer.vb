Namespace Prinera
Partial Class Dodatkowe_Autoobliczanie
    Inherits DevComponents.DotNetBar.Office2007Form

    'UWAGA: następująca procedura jest wymagana przez projektanta formularzy systemu Windows
    'Możesz to zmodyfikować, używając projektanta formularzy systemu Windows.  
    'Nie należy modyfikować za pomocą edytora kodu.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me._components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Dodatkowe_Autoobliczanie))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.NUD_IloscArkuszy = New System.Windows.Forms.NumericUpDown
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel
        Me.LabelX5 = New DevComponents.DotNetBar.LabelX
        Me.nud_Uzytki = New System.Windows.Forms.NumericUpDown
        Me.LabelX2 = New DevComponents.DotNetBar.LabelX
        Me.NUD_CenaArkusza = New System.Windows.Forms.NumericUpDown
        Me.LabelX3 = New DevComponents.DotNetBar.LabelX
        Me.NUD_CenaNarzadu = New System.Windows.Forms.NumericUpDown
        Me.LabelX4 = New DevComponents.DotNetBar.LabelX
        Me.Btn_Zapisz = New DevComponents.DotNetBar.ButtonX
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel
        Me.GroupPanel2 = New DevComponents.DotNetBar.Controls.GroupPanel
        Me.TableLayoutPanel10 = New System.Windows.Forms.TableLayoutPanel
        Me.LabelX1 = New DevComponents.DotNetBar.LabelX
        Me.DGWX = New System.Windows.Forms.DataGridView
        Me.Nazwa = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Info = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.NakladDocelowy = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.TableLayoutPanel7 = New System.Windows.Forms.TableLayoutPanel
        Me.Btn_Oblicz = New DevComponents.DotNetBar.ButtonX
        Me.TableLayoutPanel11 = New System.Windows.Forms.TableLayoutPanel
        Me.chb_NWD = New System.Windows.Forms.CheckBox
        Me.nud_IloscProb = New System.Windows.Forms.NumericUpDown
        Me.ch_RozkladNonFull = New System.Windows.Forms.CheckBox
        Me.GroupPanel4 = New DevComponents.DotNetBar.Controls.GroupPanel
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel
        Me.TLP_PokazujRozklad = New System.Windows.Forms.TableLayoutPanel
        Me.DGWKoszt = New System.Windows.Forms.DataGridView
        Me.Koszt = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.GroupPanel3 = New DevComponents.DotNetBar.Controls.GroupPanel
        Me.Bar1 = New DevComponents.DotNetBar.Bar
        Me.LabelStatus = New DevComponents.DotNetBar.LabelItem
        Me.lblDiag1 = New DevComponents.DotNetBar.LabelItem
        Me.lblDiag2 = New DevComponents.DotNetBar.LabelItem
        Me.LabelItem2 = New DevComponents.DotNetBar.LabelItem
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.ContextMenuBar1 = New DevComponents.DotNetBar.ContextMenuBar
        Me.MenuPK = New DevComponents.DotNetBar.ButtonItem
        Me.WstawWiersz = New DevComponents.DotNetBar.ButtonItem
        Me.UsunWiersz = New DevComponents.DotNetBar.ButtonItem
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me._components)
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog
        CType(Me.NUD_IloscArkuszy, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.nud_Uzytki, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_CenaArkusza, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_CenaNarzadu, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.GroupPanel2.SuspendLayout()
        Me.TableLayoutPanel10.SuspendLayout()
        CType(Me.DGWX, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel7.SuspendLayout()
        Me.TableLayoutPanel11.SuspendLayout()
        CType(Me.nud_IloscProb, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupPanel4.SuspendLayout()
        Me.TableLayoutPanel3.SuspendLayout()
        Me.TLP_PokazujRozklad.SuspendLayout()
        CType(Me.DGWKoszt, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.TableLayoutPanel1.Controls.Add(Me.LabelX5, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.nud_Uzytki, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.LabelX2, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.NUD_CenaArkusza, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.LabelX3, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.NUD_CenaNarzadu, 1, 2)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        '
        'LabelX5
        '
        resources.ApplyResources(Me.LabelX5, "LabelX5")
        Me.LabelX5.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX5.Name = "LabelX5"
        Me.LabelX5.TextAlignment = System.Drawing.StringAlignment.Far
        Me.LabelX5.TextLineAlignment = System.Drawing.StringAlignment.Far
        '
        'nud_Uzytki
        '
        resources.ApplyResources(Me.nud_Uzytki, "nud_Uzytki")
        Me.nud_Uzytki.Maximum = New Decimal(New Integer() {1000000, 0, 0, 0})
        Me.nud_Uzytki.Minimum = New Decimal(New Integer() {2, 0, 0, 0})
        Me.nud_Uzytki.Name = "nud_Uzytki"
        Me.nud_Uzytki.Value = New Decimal(New Integer() {4, 0, 0, 0})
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
        Me.Btn_Zapisz.Style = DevComponents.DotNetBar.eDotNetBarStyle.Windows7
        Me.Btn_Zapisz.Symbol = Global.Microsoft.VisualBasic.ChrW(57690)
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
        Me.DGWX.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGWX.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Nazwa, Me.Info, Me.NakladDocelowy})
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
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.LightGray
        Me.Nazwa.DefaultCellStyle = DataGridViewCellStyle1
        resources.ApplyResources(Me.Nazwa, "Nazwa")
        Me.Nazwa.Name = StringTable.StringTable.LookupString(37592)
        Me.Nazwa.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Info
        '
        Me.Info.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.LightGray
        Me.Info.DefaultCellStyle = DataGridViewCellStyle2
        resources.ApplyResources(Me.Info, "Info")
        Me.Info.Name = "Info"
        Me.Info.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'NakladDocelowy
        '
        Me.NakladDocelowy.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle3.BackColor = System.Drawing.Color.LightGray
        DataGridViewCellStyle3.ForeColor = System.Drawing.Color.Black
        Me.NakladDocelowy.DefaultCellStyle = DataGridViewCellStyle3
        resources.ApplyResources(Me.NakladDocelowy, "NakladDocelowy")
        Me.NakladDocelowy.Name = "Column2"
        Me.NakladDocelowy.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'TableLayoutPanel7
        '
        resources.ApplyResources(Me.TableLayoutPanel7, "TableLayoutPanel7")
        Me.TableLayoutPanel7.Controls.Add(Me.Btn_Zapisz, 0, 6)
        Me.TableLayoutPanel7.Controls.Add(Me.Btn_Oblicz, 0, 0)
        Me.TableLayoutPanel7.Controls.Add(Me.TableLayoutPanel11, 0, 1)
        Me.TableLayoutPanel7.Controls.Add(Me.GroupPanel4, 0, 3)
        Me.TableLayoutPanel7.Controls.Add(Me.GroupPanel3, 0, 2)
        Me.TableLayoutPanel7.Name = "TableLayoutPanel7"
        '
        'Btn_Oblicz
        '
        Me.Btn_Oblicz.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.Btn_Oblicz.Checked = True
        Me.Btn_Oblicz.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        resources.ApplyResources(Me.Btn_Oblicz, "Btn_Oblicz")
        Me.Btn_Oblicz.ImageTextSpacing = 10
        Me.Btn_Oblicz.Name = "Btn_Oblicz"
        Me.Btn_Oblicz.Style = DevComponents.DotNetBar.eDotNetBarStyle.Windows7
        Me.Btn_Oblicz.SymbolSize = 16.0!
        '
        'TableLayoutPanel11
        '
        resources.ApplyResources(Me.TableLayoutPanel11, "TableLayoutPanel11")
        Me.TableLayoutPanel11.Controls.Add(Me.chb_NWD, 0, 1)
        Me.TableLayoutPanel11.Controls.Add(Me.nud_IloscProb, 1, 0)
        Me.TableLayoutPanel11.Controls.Add(Me.ch_RozkladNonFull, 0, 0)
        Me.TableLayoutPanel11.Name = "TableLayoutPanel11"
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
        'GroupPanel4
        '
        Me.GroupPanel4.BackColor = System.Drawing.Color.Transparent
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
        Me.TLP_PokazujRozklad.Controls.Add(Me.NUD_IloscArkuszy, 2, 0)
        Me.TLP_PokazujRozklad.Controls.Add(Me.LabelX4, 1, 0)
        Me.TLP_PokazujRozklad.Name = "TLP_PokazujRozklad"
        '
        'DGWKoszt
        '
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DGWKoszt.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle4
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
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle5.ForeColor = System.Drawing.Color.Black
        Me.Koszt.DefaultCellStyle = DataGridViewCellStyle5
        resources.ApplyResources(Me.Koszt, "Koszt")
        Me.Koszt.Name = "Koszt"
        Me.Koszt.ReadOnly = True
        Me.Koszt.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'GroupPanel3
        '
        Me.GroupPanel3.BackColor = System.Drawing.Color.Transparent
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
        Me.Bar1.DoubleClickBehavior = DevComponents.DotNetBar.eDoubleClickBarBehavior.Default
        Me.Bar1.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.LabelStatus, Me.lblDiag1, Me.lblDiag2, Me.LabelItem2})
        Me.Bar1.Name = "Bar1"
        Me.Bar1.PaddingBottom = 3
        Me.Bar1.PaddingLeft = 2
        Me.Bar1.PaddingRight = 2
        Me.Bar1.PaddingTop = 3
        Me.Bar1.SingleLineColor = System.Drawing.Color.Transparent
        Me.Bar1.Stretch = True
        Me.Bar1.Style = DevComponents.DotNetBar.eDotNetBarStyle.Windows7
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
        Me.ContextMenuBar1.Style = DevComponents.DotNetBar.eDotNetBarStyle.Windows7
        Me.ContextMenuBar1.TabStop = False
        '
        'MenuPK
        '
        Me.MenuPK.AutoExpandOnClick = True
        Me.MenuPK.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.TextOnlyAlways
        Me.MenuPK.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.MenuPK.Name = "MenuPK"
        Me.MenuPK.PopupFont = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.MenuPK.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor
        Me.MenuPK.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.WstawWiersz, Me.UsunWiersz})
        resources.ApplyResources(Me.MenuPK, "MenuPK")
        '
        'WstawWiersz
        '
        Me.WstawWiersz.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.WstawWiersz.Name = "WstawWiersz"
        Me.WstawWiersz.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor
        Me.WstawWiersz.Symbol = Global.Microsoft.VisualBasic.ChrW(61510)
        Me.WstawWiersz.SymbolSize = 10.0!
        resources.ApplyResources(Me.WstawWiersz, "WstawWiersz")
        '
        'UsunWiersz
        '
        Me.UsunWiersz.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.UsunWiersz.Name = "UsunWiersz"
        Me.UsunWiersz.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor
        Me.UsunWiersz.Symbol = Global.Microsoft.VisualBasic.ChrW(61542)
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
        Me.SaveFileDialog1.DefaultExt = "xls"
        resources.ApplyResources(Me.SaveFileDialog1, "SaveFileDialog1")
        '
        'Dodatkowe_Autoobliczanie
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
        Me.Name = "Dodatkowe_Autoobliczanie"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.TitleText = "    Awaryjna num. ręczna granic naddrukow & Ostateczna optymal. Preflight"
        Me.TopLeftCornerSize = 0
        Me.TopRightCornerSize = 0
        CType(Me.NUD_IloscArkuszy, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        CType(Me.nud_Uzytki, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_CenaArkusza, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_CenaNarzadu, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.GroupPanel2.ResumeLayout(False)
        Me.TableLayoutPanel10.ResumeLayout(False)
        Me.TableLayoutPanel10.PerformLayout()
        CType(Me.DGWX, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel7.ResumeLayout(False)
        Me.TableLayoutPanel11.ResumeLayout(False)
        Me.TableLayoutPanel11.PerformLayout()
        CType(Me.nud_IloscProb, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupPanel4.ResumeLayout(False)
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.TLP_PokazujRozklad.ResumeLayout(False)
        Me.TLP_PokazujRozklad.PerformLayout()
        CType(Me.DGWKoszt, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupPanel3.ResumeLayout(False)
        CType(Me.Bar1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        CType(Me.ContextMenuBar1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
End Namespace
