Imports DevComponents.DotNetBar
Imports O2S.Components.PDFView4NET

Namespace Prinera
Partial Public Class Dodatkowe_Nakladacz
    Inherits Office2007Form

#Region " Windows Form Designer generated code "

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me._components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Dodatkowe_Nakladacz))
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.LabelX5a = New DevComponents.DotNetBar.LabelX()
        Me.LabelX4a = New DevComponents.DotNetBar.LabelX()
        Me.LabelX3a = New DevComponents.DotNetBar.LabelX()
        Me.LabelX2a = New DevComponents.DotNetBar.LabelX()
        Me.LabelX7a = New DevComponents.DotNetBar.LabelX()
        Me.LabelX6a = New DevComponents.DotNetBar.LabelX()
        Me.TableLayoutPanel12 = New System.Windows.Forms.TableLayoutPanel()
        Me.Button_E0 = New DevComponents.DotNetBar.ButtonX()
        Me.Button_K0 = New DevComponents.DotNetBar.ButtonX()
        Me.Label_S0 = New DevComponents.DotNetBar.LabelX()
        Me.Button_OtworzNakladane = New DevComponents.DotNetBar.ButtonX()
        Me.tlp_Wezel = New System.Windows.Forms.TableLayoutPanel()
        Me.VerticalAlignCombo = New System.Windows.Forms.ComboBox()
        Me.HorizontalAlignCombo = New System.Windows.Forms.ComboBox()
        Me.tlp_ZakresStron = New System.Windows.Forms.TableLayoutPanel()
        Me.II_Do_strony_0 = New System.Windows.Forms.NumericUpDown()
        Me.II_Od_strony_0 = New System.Windows.Forms.NumericUpDown()
        Me.NodeCoordinatesLayoutPanel = New System.Windows.Forms.TableLayoutPanel()
        Me.DI_pion_0 = New System.Windows.Forms.NumericUpDown()
        Me.DI_poziom_0 = New System.Windows.Forms.NumericUpDown()
        Me.GroupPanel1 = New DevComponents.DotNetBar.Controls.GroupPanel()
        Me.TableLayoutPanel14 = New System.Windows.Forms.TableLayoutPanel()
        Me.GP_Podklad = New DevComponents.DotNetBar.Controls.GroupPanel()
        Me.TableLayoutPanel9 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel()
        Me.lbl_PdfBazowyNazwa = New DevComponents.DotNetBar.LabelX()
        Me.TableLayoutPanel7 = New System.Windows.Forms.TableLayoutPanel()
        Me.ButtonX_PodgladPodklad = New DevComponents.DotNetBar.ButtonX()
        Me.ButtonX_KasujPodklad = New DevComponents.DotNetBar.ButtonX()
        Me.ButtonX_OtworzPodklad = New DevComponents.DotNetBar.ButtonX()
        Me.GroupPanel5 = New DevComponents.DotNetBar.Controls.GroupPanel()
        Me.TableLayoutPanel8 = New System.Windows.Forms.TableLayoutPanel()
        Me.II_MnoznikBazowy = New System.Windows.Forms.NumericUpDown()
        Me.II_DoStronyBazowy = New System.Windows.Forms.NumericUpDown()
        Me.II_OdStronyBazowy = New System.Windows.Forms.NumericUpDown()
        Me.LabelX4 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX2 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX5 = New DevComponents.DotNetBar.LabelX()
        Me.GP_WlasneRozmiary = New DevComponents.DotNetBar.Controls.GroupPanel()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.LabelX1 = New DevComponents.DotNetBar.LabelX()
        Me.NUD_wysokosc_strony_NK = New System.Windows.Forms.NumericUpDown()
        Me.II_IloscStronDefiniowany = New System.Windows.Forms.NumericUpDown()
        Me.nud_Spad = New System.Windows.Forms.NumericUpDown()
        Me.LabelX18 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX13 = New DevComponents.DotNetBar.LabelX()
        Me.NUD_szerokosc_strony_NK = New System.Windows.Forms.NumericUpDown()
        Me.LabelX12 = New DevComponents.DotNetBar.LabelX()
        Me.SB_RozmiarStronyDefiniowany = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.TableLayoutPanel6 = New System.Windows.Forms.TableLayoutPanel()
        Me.lblIloscStron = New DevComponents.DotNetBar.LabelX()
        Me.LabelX17 = New DevComponents.DotNetBar.LabelX()
        Me.ButtonX_Wykonaj = New DevComponents.DotNetBar.ButtonX()
        Me.btn_Lupka = New DevComponents.DotNetBar.ButtonX()
        Me.btn_WorkMode = New DevComponents.DotNetBar.ButtonX()
        Me.btn_PreviewTrue = New DevComponents.DotNetBar.ButtonX()
        Me.btn_SIATKA = New DevComponents.DotNetBar.ButtonX()
        Me.btn_Zoom100 = New DevComponents.DotNetBar.ButtonX()
        Me.btn_Zoom200 = New DevComponents.DotNetBar.ButtonX()
        Me.btn_Zoom500 = New DevComponents.DotNetBar.ButtonX()
        Me.btn_ViewerFit = New DevComponents.DotNetBar.ButtonX()
        Me.btn_ViewerWysokosc = New DevComponents.DotNetBar.ButtonX()
        Me.btn_ViewerSzerokosc = New DevComponents.DotNetBar.ButtonX()
        Me.btn_TB = New DevComponents.DotNetBar.ButtonX()
        Me.rmPlik = New DevComponents.DotNetBar.RadialMenu()
        Me.item1 = New DevComponents.DotNetBar.RadialMenuItem()
        Me.item2 = New DevComponents.DotNetBar.RadialMenuItem()
        Me.item3 = New DevComponents.DotNetBar.RadialMenuItem()
        Me.item4 = New DevComponents.DotNetBar.RadialMenuItem()
        Me.item5 = New DevComponents.DotNetBar.RadialMenuItem()
        Me.item6 = New DevComponents.DotNetBar.RadialMenuItem()
        Me.item7 = New DevComponents.DotNetBar.RadialMenuItem()
        Me.item8 = New DevComponents.DotNetBar.RadialMenuItem()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.SB_Polacz = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.ButtonX1 = New DevComponents.DotNetBar.ButtonX()
        Me.ButtonX2 = New DevComponents.DotNetBar.ButtonX()
        Me.RootLayoutPanel = New System.Windows.Forms.TableLayoutPanel()
        Me.ProgressIndicator = New DevComponents.DotNetBar.Controls.CircularProgress()
        Me.gp_ZakresStron = New DevComponents.DotNetBar.Controls.GroupPanel()
        Me.NodeCoordinatesGroupPanel = New DevComponents.DotNetBar.Controls.GroupPanel()
        Me.GroupPanel4 = New DevComponents.DotNetBar.Controls.GroupPanel()
        Me.FileLayoutPanel = New System.Windows.Forms.TableLayoutPanel()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.TableLayoutPanel5 = New System.Windows.Forms.TableLayoutPanel()
        Me.gp_NazwaNakladany = New DevComponents.DotNetBar.Controls.GroupPanel()
        Me.gp_Wezel = New DevComponents.DotNetBar.Controls.GroupPanel()
        Me.OptionsGroupPanel = New DevComponents.DotNetBar.Controls.GroupPanel()
        Me.OptionsLayoutPanel = New System.Windows.Forms.TableLayoutPanel()
        Me.II_Zacznij_Od = New System.Windows.Forms.NumericUpDown()
        Me.ApplyToAllSwitch = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.LabelX19 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX8a = New DevComponents.DotNetBar.LabelX()
        Me.GroupPanel8 = New DevComponents.DotNetBar.Controls.GroupPanel()
        Me.TableLayoutPanel15 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel4 = New System.Windows.Forms.TableLayoutPanel()
        Me.ButtonX_Wczytaj = New DevComponents.DotNetBar.ButtonX()
        Me.ButtonX_Nowy = New DevComponents.DotNetBar.ButtonX()
        Me.ButtonX_Zapisz = New DevComponents.DotNetBar.ButtonX()
        Me.TableLayoutPanel16 = New System.Windows.Forms.TableLayoutPanel()
        Me.gp_Podglad = New DevComponents.DotNetBar.Controls.GroupPanel()
        Me.TableLayoutPanel10 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel11 = New System.Windows.Forms.TableLayoutPanel()
        Me.LabelX3 = New DevComponents.DotNetBar.LabelX()
        Me.II_PokazStrone = New System.Windows.Forms.NumericUpDown()
        Me.Viewer1 = New O2S.Components.PDFView4NET.PDFPageView()
        Me.PdfDocument1 = New PDFDocument(Me._components)
        Me.tlp_ZoomViewer = New System.Windows.Forms.TableLayoutPanel()
        Me.SaveFileDialog_GK = New System.Windows.Forms.SaveFileDialog()
        Me.OpenFileDialog_GK = New System.Windows.Forms.OpenFileDialog()
        Me.TableLayoutPanel12.SuspendLayout()
        Me.tlp_Wezel.SuspendLayout()
        Me.tlp_ZakresStron.SuspendLayout()
        CType(Me.II_Do_strony_0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.II_Od_strony_0, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.NodeCoordinatesLayoutPanel.SuspendLayout()
        CType(Me.DI_pion_0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DI_poziom_0, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupPanel1.SuspendLayout()
        Me.TableLayoutPanel14.SuspendLayout()
        Me.GP_Podklad.SuspendLayout()
        Me.TableLayoutPanel9.SuspendLayout()
        Me.TableLayoutPanel3.SuspendLayout()
        Me.TableLayoutPanel7.SuspendLayout()
        Me.GroupPanel5.SuspendLayout()
        Me.TableLayoutPanel8.SuspendLayout()
        CType(Me.II_MnoznikBazowy, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.II_DoStronyBazowy, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.II_OdStronyBazowy, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GP_WlasneRozmiary.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        CType(Me.NUD_wysokosc_strony_NK, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.II_IloscStronDefiniowany, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nud_Spad, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_szerokosc_strony_NK, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel6.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.RootLayoutPanel.SuspendLayout()
        Me.gp_ZakresStron.SuspendLayout()
        Me.NodeCoordinatesGroupPanel.SuspendLayout()
        Me.GroupPanel4.SuspendLayout()
        Me.FileLayoutPanel.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel5.SuspendLayout()
        Me.gp_NazwaNakladany.SuspendLayout()
        Me.gp_Wezel.SuspendLayout()
        Me.OptionsGroupPanel.SuspendLayout()
        Me.OptionsLayoutPanel.SuspendLayout()
        CType(Me.II_Zacznij_Od, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupPanel8.SuspendLayout()
        Me.TableLayoutPanel15.SuspendLayout()
        Me.TableLayoutPanel4.SuspendLayout()
        Me.TableLayoutPanel16.SuspendLayout()
        Me.gp_Podglad.SuspendLayout()
        Me.TableLayoutPanel10.SuspendLayout()
        Me.TableLayoutPanel11.SuspendLayout()
        CType(Me.II_PokazStrone, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tlp_ZoomViewer.SuspendLayout()
        Me.SuspendLayout()
        '
        'OpenFileDialog1
        '
        resources.ApplyResources(Me.OpenFileDialog1, "OpenFileDialog1")
        '
        'TextBox1
        '
        resources.ApplyResources(Me.TextBox1, "TextBox1")
        Me.TextBox1.Name = "TextBox1"
        '
        'LabelX5a
        '
        Me.LabelX5a.BackColor = System.Drawing.Color.Transparent
        Me.LabelX5a.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        resources.ApplyResources(Me.LabelX5a, "LabelX5a")
        Me.LabelX5a.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelX5a.Name = "LabelX5a"
        Me.LabelX5a.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.LabelX5a.TextAlignment = System.Drawing.StringAlignment.Center
        '
        'LabelX4a
        '
        Me.LabelX4a.BackColor = System.Drawing.Color.Transparent
        Me.LabelX4a.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        resources.ApplyResources(Me.LabelX4a, "LabelX4a")
        Me.LabelX4a.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelX4a.Name = "LabelX4a"
        Me.LabelX4a.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.LabelX4a.TextAlignment = System.Drawing.StringAlignment.Center
        '
        'LabelX3a
        '
        Me.LabelX3a.BackColor = System.Drawing.Color.Transparent
        Me.LabelX3a.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        resources.ApplyResources(Me.LabelX3a, "LabelX3a")
        Me.LabelX3a.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelX3a.Name = "LabelX3a"
        Me.LabelX3a.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.LabelX3a.TextAlignment = System.Drawing.StringAlignment.Center
        '
        'LabelX2a
        '
        Me.LabelX2a.BackColor = System.Drawing.Color.Transparent
        Me.LabelX2a.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        resources.ApplyResources(Me.LabelX2a, "LabelX2a")
        Me.LabelX2a.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelX2a.Name = "LabelX2a"
        Me.LabelX2a.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.LabelX2a.TextAlignment = System.Drawing.StringAlignment.Center
        '
        'LabelX7a
        '
        Me.LabelX7a.BackColor = System.Drawing.Color.Transparent
        Me.LabelX7a.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        resources.ApplyResources(Me.LabelX7a, "LabelX7a")
        Me.LabelX7a.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelX7a.Name = "LabelX7a"
        Me.LabelX7a.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.LabelX7a.TextAlignment = System.Drawing.StringAlignment.Center
        '
        'LabelX6a
        '
        Me.LabelX6a.BackColor = System.Drawing.Color.Transparent
        Me.LabelX6a.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        resources.ApplyResources(Me.LabelX6a, "LabelX6a")
        Me.LabelX6a.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelX6a.Name = "LabelX6a"
        Me.LabelX6a.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.LabelX6a.TextAlignment = System.Drawing.StringAlignment.Center
        '
        'TableLayoutPanel12
        '
        resources.ApplyResources(Me.TableLayoutPanel12, "TableLayoutPanel12")
        Me.TableLayoutPanel12.Controls.Add(Me.Button_E0, 3, 0)
        Me.TableLayoutPanel12.Controls.Add(Me.Button_K0, 2, 0)
        Me.TableLayoutPanel12.Controls.Add(Me.Label_S0, 0, 0)
        Me.TableLayoutPanel12.Controls.Add(Me.Button_OtworzNakladane, 1, 0)
        Me.TableLayoutPanel12.Name = "TableLayoutPanel12"
        '
        'Button_E0
        '
        Me.Button_E0.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.Button_E0.BackColor = System.Drawing.Color.Transparent
        Me.Button_E0.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.Button_E0.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.Button_E0, "Button_E0")
        Me.Button_E0.HotTrackingStyle = DevComponents.DotNetBar.eHotTrackingStyle.Color
        Me.Button_E0.Name = "Button_E0"
        Me.Button_E0.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.Button_E0.Symbol = ""
        Me.Button_E0.SymbolSize = 12.0!
        '
        'Button_K0
        '
        Me.Button_K0.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.Button_K0.BackColor = System.Drawing.Color.Transparent
        Me.Button_K0.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.Button_K0.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.Button_K0, "Button_K0")
        Me.Button_K0.HotTrackingStyle = DevComponents.DotNetBar.eHotTrackingStyle.Color
        Me.Button_K0.Name = "Button_K0"
        Me.Button_K0.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.Button_K0.Symbol = ""
        Me.Button_K0.SymbolSize = 12.0!
        '
        'Label_S0
        '
        Me.Label_S0.BackgroundStyle.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.Label_S0.BackgroundStyle.BorderBottomWidth = 1
        Me.Label_S0.BackgroundStyle.BorderColor = System.Drawing.Color.Gray
        Me.Label_S0.BackgroundStyle.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.Label_S0.BackgroundStyle.BorderLeftWidth = 1
        Me.Label_S0.BackgroundStyle.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.Label_S0.BackgroundStyle.BorderRightWidth = 1
        Me.Label_S0.BackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.Label_S0.BackgroundStyle.BorderTopWidth = 1
        Me.Label_S0.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        resources.ApplyResources(Me.Label_S0, "Label_S0")
        Me.Label_S0.Name = "Label_S0"
        Me.Label_S0.SingleLineColor = System.Drawing.Color.Black
        Me.Label_S0.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        '
        'Button_OtworzNakladane
        '
        Me.Button_OtworzNakladane.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.Button_OtworzNakladane.BackColor = System.Drawing.Color.Transparent
        Me.Button_OtworzNakladane.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.Button_OtworzNakladane.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.Button_OtworzNakladane, "Button_OtworzNakladane")
        Me.Button_OtworzNakladane.HotTrackingStyle = DevComponents.DotNetBar.eHotTrackingStyle.Color
        Me.Button_OtworzNakladane.Name = "Button_OtworzNakladane"
        Me.Button_OtworzNakladane.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.Button_OtworzNakladane.Symbol = ""
        Me.Button_OtworzNakladane.SymbolSize = 12.0!
        '
        'tlp_Wezel
        '
        resources.ApplyResources(Me.tlp_Wezel, "tlp_Wezel")
        Me.tlp_Wezel.Controls.Add(Me.VerticalAlignCombo, 1, 1)
        Me.tlp_Wezel.Controls.Add(Me.LabelX5a, 0, 0)
        Me.tlp_Wezel.Controls.Add(Me.HorizontalAlignCombo, 0, 1)
        Me.tlp_Wezel.Controls.Add(Me.LabelX4a, 1, 0)
        Me.tlp_Wezel.Name = "tlp_Wezel"
        '
        'VerticalAlignCombo
        '
        Me.VerticalAlignCombo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.VerticalAlignCombo.FormattingEnabled = True
        Me.VerticalAlignCombo.Items.AddRange(New Object() {resources.GetString("WV0.Items"), resources.GetString("WV0.Items1"), resources.GetString("WV0.Items2")})
        resources.ApplyResources(Me.VerticalAlignCombo, "WV0")
        Me.VerticalAlignCombo.Name = "WV0"
        '
        'HorizontalAlignCombo
        '
        Me.HorizontalAlignCombo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.HorizontalAlignCombo.FormattingEnabled = True
        Me.HorizontalAlignCombo.Items.AddRange(New Object() {resources.GetString("WH0.Items"), resources.GetString("WH0.Items1"), resources.GetString("WH0.Items2")})
        resources.ApplyResources(Me.HorizontalAlignCombo, "WH0")
        Me.HorizontalAlignCombo.Name = "WH0"
        '
        'tlp_ZakresStron
        '
        resources.ApplyResources(Me.tlp_ZakresStron, "tlp_ZakresStron")
        Me.tlp_ZakresStron.Controls.Add(Me.II_Do_strony_0, 1, 1)
        Me.tlp_ZakresStron.Controls.Add(Me.II_Od_strony_0, 0, 1)
        Me.tlp_ZakresStron.Controls.Add(Me.LabelX7a, 0, 0)
        Me.tlp_ZakresStron.Controls.Add(Me.LabelX6a, 1, 0)
        Me.tlp_ZakresStron.Name = "tlp_ZakresStron"
        '
        'II_Do_strony_0
        '
        resources.ApplyResources(Me.II_Do_strony_0, "II_Do_strony_0")
        Me.II_Do_strony_0.Maximum = New Decimal(New Integer() {1000000, 0, 0, 0})
        Me.II_Do_strony_0.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.II_Do_strony_0.Name = "II_Do_strony_0"
        Me.II_Do_strony_0.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'II_Od_strony_0
        '
        resources.ApplyResources(Me.II_Od_strony_0, "II_Od_strony_0")
        Me.II_Od_strony_0.Maximum = New Decimal(New Integer() {1000000, 0, 0, 0})
        Me.II_Od_strony_0.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.II_Od_strony_0.Name = "II_Od_strony_0"
        Me.II_Od_strony_0.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'NodeCoordinatesLayoutPanel
        '
        resources.ApplyResources(Me.NodeCoordinatesLayoutPanel, "tlp_WspolrzedneWezla")
        Me.NodeCoordinatesLayoutPanel.Controls.Add(Me.DI_pion_0, 1, 1)
        Me.NodeCoordinatesLayoutPanel.Controls.Add(Me.DI_poziom_0, 0, 1)
        Me.NodeCoordinatesLayoutPanel.Controls.Add(Me.LabelX2a, 0, 0)
        Me.NodeCoordinatesLayoutPanel.Controls.Add(Me.LabelX3a, 1, 0)
        Me.NodeCoordinatesLayoutPanel.Name = "tlp_WspolrzedneWezla"
        '
        'DI_pion_0
        '
        Me.DI_pion_0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.DI_pion_0.Cursor = System.Windows.Forms.Cursors.SizeAll
        Me.DI_pion_0.DecimalPlaces = 1
        resources.ApplyResources(Me.DI_pion_0, "DI_pion_0")
        Me.DI_pion_0.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.DI_pion_0.Maximum = New Decimal(New Integer() {1000000, 0, 0, 0})
        Me.DI_pion_0.Name = "DI_pion_0"
        '
        'DI_poziom_0
        '
        Me.DI_poziom_0.DecimalPlaces = 1
        resources.ApplyResources(Me.DI_poziom_0, "DI_poziom_0")
        Me.DI_poziom_0.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.DI_poziom_0.Maximum = New Decimal(New Integer() {1000000, 0, 0, 0})
        Me.DI_poziom_0.Name = "DI_poziom_0"
        '
        'GroupPanel1
        '
        Me.GroupPanel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(45, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(48, Byte), Integer))
        Me.GroupPanel1.CanvasColor = System.Drawing.Color.FromArgb(CType(CType(45, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(48, Byte), Integer))
        Me.GroupPanel1.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.GroupPanel1.Controls.Add(Me.TableLayoutPanel14)
        Me.GroupPanel1.DisabledBackColor = System.Drawing.Color.Empty
        resources.ApplyResources(Me.GroupPanel1, "GroupPanel1")
        Me.GroupPanel1.DrawTitleBox = False
        Me.GroupPanel1.Name = "GroupPanel1"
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
        Me.GroupPanel1.StyleMouseDown.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.GroupPanel1.StyleMouseOver.BorderColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(130, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.GroupPanel1.StyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        'TableLayoutPanel14
        '
        resources.ApplyResources(Me.TableLayoutPanel14, "TableLayoutPanel14")
        Me.TableLayoutPanel14.Controls.Add(Me.GP_Podklad, 0, 2)
        Me.TableLayoutPanel14.Controls.Add(Me.GP_WlasneRozmiary, 0, 1)
        Me.TableLayoutPanel14.Controls.Add(Me.SB_RozmiarStronyDefiniowany, 0, 0)
        Me.TableLayoutPanel14.Controls.Add(Me.TableLayoutPanel6, 0, 3)
        Me.TableLayoutPanel14.Name = "TableLayoutPanel14"
        '
        'GP_Podklad
        '
        Me.GP_Podklad.BackColor = System.Drawing.Color.FromArgb(CType(CType(45, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(48, Byte), Integer))
        Me.GP_Podklad.CanvasColor = System.Drawing.Color.FromArgb(CType(CType(45, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(48, Byte), Integer))
        Me.GP_Podklad.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.GP_Podklad.Controls.Add(Me.TableLayoutPanel9)
        Me.GP_Podklad.DisabledBackColor = System.Drawing.Color.Empty
        resources.ApplyResources(Me.GP_Podklad, "GP_Podklad")
        Me.GP_Podklad.DrawTitleBox = False
        Me.GP_Podklad.Name = "GP_Podklad"
        Me.GP_Podklad.Style.BackColorGradientAngle = 90
        Me.GP_Podklad.Style.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GP_Podklad.Style.BorderBottomWidth = 1
        Me.GP_Podklad.Style.BorderColor = System.Drawing.Color.Gray
        Me.GP_Podklad.Style.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GP_Podklad.Style.BorderLeftWidth = 1
        Me.GP_Podklad.Style.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GP_Podklad.Style.BorderRightWidth = 1
        Me.GP_Podklad.Style.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GP_Podklad.Style.BorderTopWidth = 1
        Me.GP_Podklad.Style.CornerDiameter = 4
        Me.GP_Podklad.Style.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.GP_Podklad.Style.TextAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Center
        Me.GP_Podklad.Style.TextColor = System.Drawing.Color.Gray
        Me.GP_Podklad.Style.TextLineAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Near
        Me.GP_Podklad.StyleMouseDown.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.GP_Podklad.StyleMouseOver.BorderColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(130, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.GP_Podklad.StyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        'TableLayoutPanel9
        '
        resources.ApplyResources(Me.TableLayoutPanel9, "TableLayoutPanel9")
        Me.TableLayoutPanel9.Controls.Add(Me.TableLayoutPanel3, 0, 0)
        Me.TableLayoutPanel9.Controls.Add(Me.GroupPanel5, 0, 1)
        Me.TableLayoutPanel9.Name = "TableLayoutPanel9"
        '
        'TableLayoutPanel3
        '
        resources.ApplyResources(Me.TableLayoutPanel3, "TableLayoutPanel3")
        Me.TableLayoutPanel3.Controls.Add(Me.lbl_PdfBazowyNazwa, 1, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.TableLayoutPanel7, 1, 1)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        '
        'lbl_PdfBazowyNazwa
        '
        Me.lbl_PdfBazowyNazwa.BackgroundStyle.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.lbl_PdfBazowyNazwa.BackgroundStyle.BorderBottomWidth = 1
        Me.lbl_PdfBazowyNazwa.BackgroundStyle.BorderColor = System.Drawing.Color.Gray
        Me.lbl_PdfBazowyNazwa.BackgroundStyle.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.lbl_PdfBazowyNazwa.BackgroundStyle.BorderLeftWidth = 1
        Me.lbl_PdfBazowyNazwa.BackgroundStyle.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.lbl_PdfBazowyNazwa.BackgroundStyle.BorderRightWidth = 1
        Me.lbl_PdfBazowyNazwa.BackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.lbl_PdfBazowyNazwa.BackgroundStyle.BorderTopWidth = 1
        Me.lbl_PdfBazowyNazwa.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        resources.ApplyResources(Me.lbl_PdfBazowyNazwa, "lbl_PdfBazowyNazwa")
        Me.lbl_PdfBazowyNazwa.Name = "lbl_PdfBazowyNazwa"
        Me.lbl_PdfBazowyNazwa.SingleLineColor = System.Drawing.Color.Black
        Me.lbl_PdfBazowyNazwa.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        '
        'TableLayoutPanel7
        '
        resources.ApplyResources(Me.TableLayoutPanel7, "TableLayoutPanel7")
        Me.TableLayoutPanel7.Controls.Add(Me.ButtonX_PodgladPodklad, 2, 0)
        Me.TableLayoutPanel7.Controls.Add(Me.ButtonX_KasujPodklad, 1, 0)
        Me.TableLayoutPanel7.Controls.Add(Me.ButtonX_OtworzPodklad, 0, 0)
        Me.TableLayoutPanel7.Name = "TableLayoutPanel7"
        '
        'ButtonX_PodgladPodklad
        '
        Me.ButtonX_PodgladPodklad.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonX_PodgladPodklad.BackColor = System.Drawing.Color.Transparent
        Me.ButtonX_PodgladPodklad.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.ButtonX_PodgladPodklad.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.ButtonX_PodgladPodklad, "ButtonX_PodgladPodklad")
        Me.ButtonX_PodgladPodklad.HotTrackingStyle = DevComponents.DotNetBar.eHotTrackingStyle.Color
        Me.ButtonX_PodgladPodklad.Name = "ButtonX_PodgladPodklad"
        Me.ButtonX_PodgladPodklad.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ButtonX_PodgladPodklad.Symbol = ""
        Me.ButtonX_PodgladPodklad.SymbolSize = 12.0!
        '
        'ButtonX_KasujPodklad
        '
        Me.ButtonX_KasujPodklad.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonX_KasujPodklad.BackColor = System.Drawing.Color.Transparent
        Me.ButtonX_KasujPodklad.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.ButtonX_KasujPodklad.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.ButtonX_KasujPodklad, "ButtonX_KasujPodklad")
        Me.ButtonX_KasujPodklad.HotTrackingStyle = DevComponents.DotNetBar.eHotTrackingStyle.Color
        Me.ButtonX_KasujPodklad.Name = "ButtonX_KasujPodklad"
        Me.ButtonX_KasujPodklad.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ButtonX_KasujPodklad.Symbol = ""
        Me.ButtonX_KasujPodklad.SymbolSize = 12.0!
        '
        'ButtonX_OtworzPodklad
        '
        Me.ButtonX_OtworzPodklad.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonX_OtworzPodklad.BackColor = System.Drawing.Color.Transparent
        Me.ButtonX_OtworzPodklad.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.ButtonX_OtworzPodklad.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.ButtonX_OtworzPodklad, "ButtonX_OtworzPodklad")
        Me.ButtonX_OtworzPodklad.HotTrackingStyle = DevComponents.DotNetBar.eHotTrackingStyle.Color
        Me.ButtonX_OtworzPodklad.Name = "ButtonX_OtworzPodklad"
        Me.ButtonX_OtworzPodklad.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ButtonX_OtworzPodklad.Symbol = ""
        Me.ButtonX_OtworzPodklad.SymbolSize = 12.0!
        '
        'GroupPanel5
        '
        Me.GroupPanel5.BackColor = System.Drawing.Color.FromArgb(CType(CType(45, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(48, Byte), Integer))
        Me.GroupPanel5.CanvasColor = System.Drawing.Color.FromArgb(CType(CType(45, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(48, Byte), Integer))
        Me.GroupPanel5.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.GroupPanel5.Controls.Add(Me.TableLayoutPanel8)
        Me.GroupPanel5.DisabledBackColor = System.Drawing.Color.Empty
        resources.ApplyResources(Me.GroupPanel5, "GroupPanel5")
        Me.GroupPanel5.DrawTitleBox = False
        Me.GroupPanel5.Name = "GroupPanel5"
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
        Me.GroupPanel5.StyleMouseDown.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.GroupPanel5.StyleMouseOver.BorderColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(130, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.GroupPanel5.StyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        'TableLayoutPanel8
        '
        resources.ApplyResources(Me.TableLayoutPanel8, "TableLayoutPanel8")
        Me.TableLayoutPanel8.Controls.Add(Me.II_MnoznikBazowy, 1, 2)
        Me.TableLayoutPanel8.Controls.Add(Me.II_DoStronyBazowy, 1, 1)
        Me.TableLayoutPanel8.Controls.Add(Me.II_OdStronyBazowy, 0, 1)
        Me.TableLayoutPanel8.Controls.Add(Me.LabelX4, 0, 0)
        Me.TableLayoutPanel8.Controls.Add(Me.LabelX2, 0, 2)
        Me.TableLayoutPanel8.Controls.Add(Me.LabelX5, 1, 0)
        Me.TableLayoutPanel8.Name = "TableLayoutPanel8"
        '
        'II_MnoznikBazowy
        '
        resources.ApplyResources(Me.II_MnoznikBazowy, "II_MnoznikBazowy")
        Me.II_MnoznikBazowy.Maximum = New Decimal(New Integer() {1000000, 0, 0, 0})
        Me.II_MnoznikBazowy.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.II_MnoznikBazowy.Name = "II_MnoznikBazowy"
        Me.II_MnoznikBazowy.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'II_DoStronyBazowy
        '
        resources.ApplyResources(Me.II_DoStronyBazowy, "II_DoStronyBazowy")
        Me.II_DoStronyBazowy.Maximum = New Decimal(New Integer() {1000000, 0, 0, 0})
        Me.II_DoStronyBazowy.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.II_DoStronyBazowy.Name = "II_DoStronyBazowy"
        Me.II_DoStronyBazowy.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'II_OdStronyBazowy
        '
        resources.ApplyResources(Me.II_OdStronyBazowy, "II_OdStronyBazowy")
        Me.II_OdStronyBazowy.Maximum = New Decimal(New Integer() {1000000, 0, 0, 0})
        Me.II_OdStronyBazowy.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.II_OdStronyBazowy.Name = "II_OdStronyBazowy"
        Me.II_OdStronyBazowy.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'LabelX4
        '
        Me.LabelX4.BackColor = System.Drawing.Color.Transparent
        Me.LabelX4.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        resources.ApplyResources(Me.LabelX4, "LabelX4")
        Me.LabelX4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelX4.Name = "LabelX4"
        Me.LabelX4.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.LabelX4.TextAlignment = System.Drawing.StringAlignment.Center
        '
        'LabelX2
        '
        resources.ApplyResources(Me.LabelX2, "LabelX2")
        Me.LabelX2.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelX2.Name = "LabelX2"
        Me.LabelX2.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.LabelX2.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'LabelX5
        '
        Me.LabelX5.BackColor = System.Drawing.Color.Transparent
        Me.LabelX5.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        resources.ApplyResources(Me.LabelX5, "LabelX5")
        Me.LabelX5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelX5.Name = "LabelX5"
        Me.LabelX5.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.LabelX5.TextAlignment = System.Drawing.StringAlignment.Center
        '
        'GP_WlasneRozmiary
        '
        Me.GP_WlasneRozmiary.BackColor = System.Drawing.Color.FromArgb(CType(CType(45, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(48, Byte), Integer))
        Me.GP_WlasneRozmiary.CanvasColor = System.Drawing.Color.FromArgb(CType(CType(45, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(48, Byte), Integer))
        Me.GP_WlasneRozmiary.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.GP_WlasneRozmiary.Controls.Add(Me.TableLayoutPanel2)
        Me.GP_WlasneRozmiary.DisabledBackColor = System.Drawing.Color.Empty
        resources.ApplyResources(Me.GP_WlasneRozmiary, "GP_WlasneRozmiary")
        Me.GP_WlasneRozmiary.DrawTitleBox = False
        Me.GP_WlasneRozmiary.Name = "GP_WlasneRozmiary"
        Me.GP_WlasneRozmiary.Style.BackColorGradientAngle = 90
        Me.GP_WlasneRozmiary.Style.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GP_WlasneRozmiary.Style.BorderBottomWidth = 1
        Me.GP_WlasneRozmiary.Style.BorderColor = System.Drawing.Color.Gray
        Me.GP_WlasneRozmiary.Style.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GP_WlasneRozmiary.Style.BorderLeftWidth = 1
        Me.GP_WlasneRozmiary.Style.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GP_WlasneRozmiary.Style.BorderRightWidth = 1
        Me.GP_WlasneRozmiary.Style.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GP_WlasneRozmiary.Style.BorderTopWidth = 1
        Me.GP_WlasneRozmiary.Style.CornerDiameter = 4
        Me.GP_WlasneRozmiary.Style.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.GP_WlasneRozmiary.Style.TextAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Center
        Me.GP_WlasneRozmiary.Style.TextColor = System.Drawing.Color.Gray
        Me.GP_WlasneRozmiary.Style.TextLineAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Near
        Me.GP_WlasneRozmiary.StyleMouseDown.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.GP_WlasneRozmiary.StyleMouseOver.BorderColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(130, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.GP_WlasneRozmiary.StyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        'TableLayoutPanel2
        '
        resources.ApplyResources(Me.TableLayoutPanel2, "TableLayoutPanel2")
        Me.TableLayoutPanel2.Controls.Add(Me.LabelX1, 1, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.NUD_wysokosc_strony_NK, 2, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.II_IloscStronDefiniowany, 2, 3)
        Me.TableLayoutPanel2.Controls.Add(Me.nud_Spad, 2, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.LabelX18, 1, 3)
        Me.TableLayoutPanel2.Controls.Add(Me.LabelX13, 1, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.NUD_szerokosc_strony_NK, 2, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.LabelX12, 1, 1)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        '
        'LabelX1
        '
        resources.ApplyResources(Me.LabelX1, "LabelX1")
        Me.LabelX1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelX1.Name = "LabelX1"
        Me.LabelX1.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.LabelX1.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'NUD_wysokosc_strony_NK
        '
        Me.NUD_wysokosc_strony_NK.DecimalPlaces = 1
        resources.ApplyResources(Me.NUD_wysokosc_strony_NK, "NUD_wysokosc_strony_NK")
        Me.NUD_wysokosc_strony_NK.Increment = New Decimal(New Integer() {5, 0, 0, 65536})
        Me.NUD_wysokosc_strony_NK.Maximum = New Decimal(New Integer() {1000000, 0, 0, 0})
        Me.NUD_wysokosc_strony_NK.Minimum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.NUD_wysokosc_strony_NK.Name = "NUD_wysokosc_strony_NK"
        Me.NUD_wysokosc_strony_NK.Value = New Decimal(New Integer() {100, 0, 0, 0})
        '
        'II_IloscStronDefiniowany
        '
        resources.ApplyResources(Me.II_IloscStronDefiniowany, "II_IloscStronDefiniowany")
        Me.II_IloscStronDefiniowany.Maximum = New Decimal(New Integer() {1000000, 0, 0, 0})
        Me.II_IloscStronDefiniowany.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.II_IloscStronDefiniowany.Name = "II_IloscStronDefiniowany"
        Me.II_IloscStronDefiniowany.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'nud_Spad
        '
        Me.nud_Spad.DecimalPlaces = 1
        resources.ApplyResources(Me.nud_Spad, "nud_Spad")
        Me.nud_Spad.Increment = New Decimal(New Integer() {5, 0, 0, 65536})
        Me.nud_Spad.Maximum = New Decimal(New Integer() {1000000, 0, 0, 0})
        Me.nud_Spad.Name = "nud_Spad"
        Me.nud_Spad.Value = New Decimal(New Integer() {3, 0, 0, 0})
        '
        'LabelX18
        '
        resources.ApplyResources(Me.LabelX18, "LabelX18")
        Me.LabelX18.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX18.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelX18.Name = "LabelX18"
        Me.LabelX18.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.LabelX18.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'LabelX13
        '
        resources.ApplyResources(Me.LabelX13, "LabelX13")
        Me.LabelX13.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX13.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelX13.Name = "LabelX13"
        Me.LabelX13.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.LabelX13.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'NUD_szerokosc_strony_NK
        '
        Me.NUD_szerokosc_strony_NK.DecimalPlaces = 1
        resources.ApplyResources(Me.NUD_szerokosc_strony_NK, "NUD_szerokosc_strony_NK")
        Me.NUD_szerokosc_strony_NK.Increment = New Decimal(New Integer() {5, 0, 0, 65536})
        Me.NUD_szerokosc_strony_NK.Maximum = New Decimal(New Integer() {1000000, 0, 0, 0})
        Me.NUD_szerokosc_strony_NK.Minimum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.NUD_szerokosc_strony_NK.Name = "NUD_szerokosc_strony_NK"
        Me.NUD_szerokosc_strony_NK.Value = New Decimal(New Integer() {100, 0, 0, 0})
        '
        'LabelX12
        '
        resources.ApplyResources(Me.LabelX12, "LabelX12")
        Me.LabelX12.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelX12.Name = "LabelX12"
        Me.LabelX12.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.LabelX12.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'SB_RozmiarStronyDefiniowany
        '
        Me.SB_RozmiarStronyDefiniowany.BackColor = System.Drawing.Color.Transparent
        Me.SB_RozmiarStronyDefiniowany.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.SB_RozmiarStronyDefiniowany.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.SB_RozmiarStronyDefiniowany, "SB_RozmiarStronyDefiniowany")
        Me.SB_RozmiarStronyDefiniowany.Name = "SB_RozmiarStronyDefiniowany"
        Me.SB_RozmiarStronyDefiniowany.ReadOnlyMarkerColor = System.Drawing.Color.Empty
        Me.SB_RozmiarStronyDefiniowany.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        '
        'TableLayoutPanel6
        '
        resources.ApplyResources(Me.TableLayoutPanel6, "TableLayoutPanel6")
        Me.TableLayoutPanel6.Controls.Add(Me.lblIloscStron, 2, 0)
        Me.TableLayoutPanel6.Controls.Add(Me.LabelX17, 1, 0)
        Me.TableLayoutPanel6.Name = "TableLayoutPanel6"
        '
        'lblIloscStron
        '
        resources.ApplyResources(Me.lblIloscStron, "lblIloscStron")
        Me.lblIloscStron.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.lblIloscStron.ForeColor = System.Drawing.Color.Black
        Me.lblIloscStron.Name = "lblIloscStron"
        Me.lblIloscStron.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'LabelX17
        '
        resources.ApplyResources(Me.LabelX17, "LabelX17")
        Me.LabelX17.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX17.ForeColor = System.Drawing.Color.Black
        Me.LabelX17.Name = "LabelX17"
        Me.LabelX17.TextAlignment = System.Drawing.StringAlignment.Far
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
        'btn_Lupka
        '
        Me.btn_Lupka.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btn_Lupka.AntiAlias = True
        Me.btn_Lupka.AutoCheckOnClick = True
        Me.btn_Lupka.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.btn_Lupka.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.btn_Lupka, "btn_Lupka")
        Me.btn_Lupka.ImageFixedSize = New System.Drawing.Size(32, 32)
        Me.btn_Lupka.Name = "btn_Lupka"
        Me.btn_Lupka.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.btn_Lupka.Symbol = ""
        Me.btn_Lupka.SymbolSize = 14.0!
        '
        'btn_WorkMode
        '
        Me.btn_WorkMode.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btn_WorkMode.AntiAlias = True
        Me.btn_WorkMode.AutoCheckOnClick = True
        Me.btn_WorkMode.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.btn_WorkMode.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.btn_WorkMode, "btn_WorkMode")
        Me.btn_WorkMode.ImageFixedSize = New System.Drawing.Size(32, 32)
        Me.btn_WorkMode.Name = "btn_WorkMode"
        Me.btn_WorkMode.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.btn_WorkMode.Symbol = ""
        Me.btn_WorkMode.SymbolSize = 14.0!
        '
        'btn_PreviewTrue
        '
        Me.btn_PreviewTrue.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btn_PreviewTrue.AntiAlias = True
        Me.btn_PreviewTrue.AutoCheckOnClick = True
        Me.btn_PreviewTrue.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.btn_PreviewTrue.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.btn_PreviewTrue, "btn_PreviewTrue")
        Me.btn_PreviewTrue.ImageFixedSize = New System.Drawing.Size(30, 30)
        Me.btn_PreviewTrue.Name = "btn_PreviewTrue"
        Me.btn_PreviewTrue.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.btn_PreviewTrue.Symbol = ""
        Me.btn_PreviewTrue.SymbolSize = 14.0!
        '
        'btn_SIATKA
        '
        Me.btn_SIATKA.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btn_SIATKA.AntiAlias = True
        Me.btn_SIATKA.AutoCheckOnClick = True
        Me.btn_SIATKA.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.btn_SIATKA.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.btn_SIATKA, "btn_SIATKA")
        Me.btn_SIATKA.ImageFixedSize = New System.Drawing.Size(32, 32)
        Me.btn_SIATKA.Name = "btn_SIATKA"
        Me.btn_SIATKA.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.btn_SIATKA.Symbol = ""
        Me.btn_SIATKA.SymbolSize = 14.0!
        '
        'btn_Zoom100
        '
        Me.btn_Zoom100.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btn_Zoom100.AntiAlias = True
        Me.btn_Zoom100.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.btn_Zoom100.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.btn_Zoom100, "btn_Zoom100")
        Me.btn_Zoom100.ImageFixedSize = New System.Drawing.Size(32, 32)
        Me.btn_Zoom100.Name = "btn_Zoom100"
        Me.btn_Zoom100.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor()
        Me.btn_Zoom100.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.btn_Zoom100.SymbolSize = 12.0!
        '
        'btn_Zoom200
        '
        Me.btn_Zoom200.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btn_Zoom200.AntiAlias = True
        Me.btn_Zoom200.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.btn_Zoom200.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.btn_Zoom200, "btn_Zoom200")
        Me.btn_Zoom200.ImageFixedSize = New System.Drawing.Size(32, 32)
        Me.btn_Zoom200.Name = "btn_Zoom200"
        Me.btn_Zoom200.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor()
        Me.btn_Zoom200.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.btn_Zoom200.Symbol = ""
        Me.btn_Zoom200.SymbolSize = 14.0!
        '
        'btn_Zoom500
        '
        Me.btn_Zoom500.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btn_Zoom500.AntiAlias = True
        Me.btn_Zoom500.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.btn_Zoom500.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.btn_Zoom500, "btn_Zoom500")
        Me.btn_Zoom500.ImageFixedSize = New System.Drawing.Size(32, 32)
        Me.btn_Zoom500.Name = "btn_Zoom500"
        Me.btn_Zoom500.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor()
        Me.btn_Zoom500.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.btn_Zoom500.Symbol = ""
        Me.btn_Zoom500.SymbolSize = 14.0!
        '
        'btn_ViewerFit
        '
        Me.btn_ViewerFit.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btn_ViewerFit.AntiAlias = True
        Me.btn_ViewerFit.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.btn_ViewerFit.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.btn_ViewerFit, "btn_ViewerFit")
        Me.btn_ViewerFit.ImageFixedSize = New System.Drawing.Size(32, 32)
        Me.btn_ViewerFit.Name = "btn_ViewerFit"
        Me.btn_ViewerFit.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor()
        Me.btn_ViewerFit.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.btn_ViewerFit.Symbol = ""
        Me.btn_ViewerFit.SymbolSize = 14.0!
        '
        'btn_ViewerWysokosc
        '
        Me.btn_ViewerWysokosc.AccessibleRole = System.Windows.Forms.AccessibleRole.CheckButton
        Me.btn_ViewerWysokosc.AntiAlias = True
        Me.btn_ViewerWysokosc.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.btn_ViewerWysokosc.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.btn_ViewerWysokosc, "btn_ViewerWysokosc")
        Me.btn_ViewerWysokosc.ImageFixedSize = New System.Drawing.Size(32, 32)
        Me.btn_ViewerWysokosc.Name = "btn_ViewerWysokosc"
        Me.btn_ViewerWysokosc.ShowSubItems = False
        Me.btn_ViewerWysokosc.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.btn_ViewerWysokosc.Symbol = "57390"
        Me.btn_ViewerWysokosc.SymbolSize = 14.0!
        '
        'btn_ViewerSzerokosc
        '
        Me.btn_ViewerSzerokosc.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btn_ViewerSzerokosc.AntiAlias = True
        Me.btn_ViewerSzerokosc.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.btn_ViewerSzerokosc.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.btn_ViewerSzerokosc, "btn_ViewerSzerokosc")
        Me.btn_ViewerSzerokosc.ImageFixedSize = New System.Drawing.Size(32, 32)
        Me.btn_ViewerSzerokosc.Name = "btn_ViewerSzerokosc"
        Me.btn_ViewerSzerokosc.ShowSubItems = False
        Me.btn_ViewerSzerokosc.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.btn_ViewerSzerokosc.Symbol = ""
        Me.btn_ViewerSzerokosc.SymbolSize = 14.0!
        '
        'btn_TB
        '
        Me.btn_TB.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btn_TB.AntiAlias = True
        Me.btn_TB.AutoCheckOnClick = True
        Me.btn_TB.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.btn_TB.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.btn_TB, "btn_TB")
        Me.btn_TB.ImageFixedSize = New System.Drawing.Size(32, 32)
        Me.btn_TB.Name = "btn_TB"
        Me.btn_TB.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        '
        'rmPlik
        '
        Me.rmPlik.BackButtonSymbol = ""
        Me.rmPlik.CenterButtonDiameter = 40
        Me.rmPlik.Cursor = System.Windows.Forms.Cursors.Hand
        Me.rmPlik.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.item1, Me.item2, Me.item3, Me.item4, Me.item5, Me.item6, Me.item7, Me.item8})
        resources.ApplyResources(Me.rmPlik, "rmPlik")
        Me.rmPlik.MaxItemPieAngle = 180
        Me.rmPlik.MenuType = DevComponents.DotNetBar.eRadialMenuType.Circular
        Me.rmPlik.Name = "rmPlik"
        Me.rmPlik.SubMenuEdgeWidth = 8
        Me.rmPlik.Symbol = "61642"
        Me.rmPlik.SymbolSize = 22.0!
        '
        'item1
        '
        Me.item1.CircularBackColor = System.Drawing.Color.Maroon
        Me.item1.CircularBorderColor = System.Drawing.Color.White
        Me.item1.CircularForeColor = System.Drawing.Color.White
        Me.item1.CircularMenuDiameter = 20
        Me.item1.Name = "item1"
        Me.item1.Symbol = ""
        Me.item1.SymbolSize = 14.0!
        resources.ApplyResources(Me.item1, "item1")
        '
        'item2
        '
        Me.item2.CircularBackColor = System.Drawing.Color.Sienna
        Me.item2.CircularBorderColor = System.Drawing.Color.White
        Me.item2.CircularForeColor = System.Drawing.Color.White
        Me.item2.CircularMenuDiameter = 20
        Me.item2.Name = "item2"
        Me.item2.Symbol = ""
        Me.item2.SymbolSize = 14.0!
        resources.ApplyResources(Me.item2, "item2")
        '
        'item3
        '
        Me.item3.CircularBackColor = System.Drawing.Color.DarkOrange
        Me.item3.CircularBorderColor = System.Drawing.Color.White
        Me.item3.CircularForeColor = System.Drawing.Color.White
        Me.item3.CircularMenuDiameter = 20
        Me.item3.Name = "item3"
        Me.item3.Symbol = ""
        Me.item3.SymbolSize = 14.0!
        resources.ApplyResources(Me.item3, "item3")
        '
        'item4
        '
        Me.item4.CircularBackColor = System.Drawing.Color.Olive
        Me.item4.CircularBorderColor = System.Drawing.Color.White
        Me.item4.CircularForeColor = System.Drawing.Color.White
        Me.item4.CircularMenuDiameter = 20
        Me.item4.Name = "item4"
        Me.item4.Symbol = ""
        Me.item4.SymbolSize = 14.0!
        resources.ApplyResources(Me.item4, "item4")
        '
        'item5
        '
        Me.item5.CircularBackColor = System.Drawing.Color.Green
        Me.item5.CircularBorderColor = System.Drawing.Color.White
        Me.item5.CircularForeColor = System.Drawing.Color.White
        Me.item5.CircularMenuDiameter = 20
        Me.item5.Name = "item5"
        Me.item5.Symbol = ""
        Me.item5.SymbolSize = 14.0!
        resources.ApplyResources(Me.item5, "item5")
        '
        'item6
        '
        Me.item6.CircularBackColor = System.Drawing.Color.Teal
        Me.item6.CircularBorderColor = System.Drawing.Color.White
        Me.item6.CircularForeColor = System.Drawing.Color.White
        Me.item6.CircularMenuDiameter = 20
        Me.item6.Name = "item6"
        Me.item6.Symbol = ""
        Me.item6.SymbolSize = 14.0!
        resources.ApplyResources(Me.item6, "item6")
        '
        'item7
        '
        Me.item7.CircularBackColor = System.Drawing.Color.RoyalBlue
        Me.item7.CircularBorderColor = System.Drawing.Color.White
        Me.item7.CircularForeColor = System.Drawing.Color.White
        Me.item7.CircularMenuDiameter = 20
        Me.item7.Name = "item7"
        Me.item7.Symbol = ""
        Me.item7.SymbolSize = 14.0!
        resources.ApplyResources(Me.item7, "item7")
        '
        'item8
        '
        Me.item8.CircularBackColor = System.Drawing.Color.Purple
        Me.item8.CircularBorderColor = System.Drawing.Color.White
        Me.item8.CircularForeColor = System.Drawing.Color.White
        Me.item8.CircularMenuDiameter = 20
        Me.item8.Name = "item8"
        Me.item8.Symbol = ""
        Me.item8.SymbolSize = 14.0!
        resources.ApplyResources(Me.item8, "item8")
        '
        'SaveFileDialog1
        '
        Me.SaveFileDialog1.DefaultExt = "pdf"
        resources.ApplyResources(Me.SaveFileDialog1, "SaveFileDialog1")
        '
        'TableLayoutPanel1
        '
        resources.ApplyResources(Me.TableLayoutPanel1, "TableLayoutPanel1")
        Me.TableLayoutPanel1.Controls.Add(Me.SB_Polacz, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.ButtonX_Wykonaj, 0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        '
        'SB_Polacz
        '
        Me.SB_Polacz.BackColor = System.Drawing.Color.Transparent
        Me.SB_Polacz.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.SB_Polacz.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.SB_Polacz, "SB_Polacz")
        Me.SB_Polacz.Name = "SB_Polacz"
        Me.SB_Polacz.ReadOnlyMarkerColor = System.Drawing.Color.Empty
        Me.SB_Polacz.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.SB_Polacz.SwitchWidth = 14
        Me.SB_Polacz.Value = True
        Me.SB_Polacz.ValueObject = "1"
        '
        'ButtonX1
        '
        Me.ButtonX1.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonX1.Checked = True
        Me.ButtonX1.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        resources.ApplyResources(Me.ButtonX1, "ButtonX1")
        Me.ButtonX1.Name = "ButtonX1"
        Me.ButtonX1.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        '
        'ButtonX2
        '
        Me.ButtonX2.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonX2.Checked = True
        Me.ButtonX2.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        resources.ApplyResources(Me.ButtonX2, "ButtonX2")
        Me.ButtonX2.Name = "ButtonX2"
        Me.ButtonX2.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        '
        'RootLayoutPanel
        '
        Me.RootLayoutPanel.BackColor = System.Drawing.Color.LightGray
        resources.ApplyResources(Me.RootLayoutPanel, "TLP")
        Me.RootLayoutPanel.Controls.Add(Me.ProgressIndicator, 1, 1)
        Me.RootLayoutPanel.Name = "TLP"
        Me.RootLayoutPanel.UseWaitCursor = True
        '
        'ProgressIndicator
        '
        Me.ProgressIndicator.BackColor = System.Drawing.Color.Transparent
        Me.ProgressIndicator.BackgroundStyle.BackColor = System.Drawing.Color.Transparent
        Me.ProgressIndicator.BackgroundStyle.BackColor2 = System.Drawing.Color.Transparent
        Me.ProgressIndicator.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ProgressIndicator.Cursor = System.Windows.Forms.Cursors.WaitCursor
        resources.ApplyResources(Me.ProgressIndicator, "CP")
        Me.ProgressIndicator.Name = "CP"
        Me.ProgressIndicator.PieBorderDark = System.Drawing.Color.Transparent
        Me.ProgressIndicator.PieBorderLight = System.Drawing.Color.Transparent
        Me.ProgressIndicator.ProgressBarType = DevComponents.DotNetBar.eCircularProgressType.Donut
        Me.ProgressIndicator.ProgressColor = System.Drawing.Color.Gray
        Me.ProgressIndicator.ProgressTextColor = System.Drawing.Color.Black
        Me.ProgressIndicator.ProgressTextFormat = "{0}%"
        Me.ProgressIndicator.ProgressTextVisible = True
        Me.ProgressIndicator.Style = DevComponents.DotNetBar.eDotNetBarStyle.OfficeXP
        Me.ProgressIndicator.UseWaitCursor = True
        '
        'gp_ZakresStron
        '
        Me.gp_ZakresStron.BackColor = System.Drawing.Color.FromArgb(CType(CType(45, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(48, Byte), Integer))
        Me.gp_ZakresStron.CanvasColor = System.Drawing.Color.FromArgb(CType(CType(45, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(48, Byte), Integer))
        Me.gp_ZakresStron.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.gp_ZakresStron.Controls.Add(Me.tlp_ZakresStron)
        Me.gp_ZakresStron.DisabledBackColor = System.Drawing.Color.Empty
        resources.ApplyResources(Me.gp_ZakresStron, "gp_ZakresStron")
        Me.gp_ZakresStron.DrawTitleBox = False
        Me.gp_ZakresStron.Name = "gp_ZakresStron"
        Me.gp_ZakresStron.Style.BackColorGradientAngle = 90
        Me.gp_ZakresStron.Style.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.gp_ZakresStron.Style.BorderBottomWidth = 1
        Me.gp_ZakresStron.Style.BorderColor = System.Drawing.Color.Gray
        Me.gp_ZakresStron.Style.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.gp_ZakresStron.Style.BorderLeftWidth = 1
        Me.gp_ZakresStron.Style.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.gp_ZakresStron.Style.BorderRightWidth = 1
        Me.gp_ZakresStron.Style.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.gp_ZakresStron.Style.BorderTopWidth = 1
        Me.gp_ZakresStron.Style.CornerDiameter = 4
        Me.gp_ZakresStron.Style.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.gp_ZakresStron.Style.TextAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Center
        Me.gp_ZakresStron.Style.TextColor = System.Drawing.Color.Gray
        Me.gp_ZakresStron.Style.TextLineAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Near
        Me.gp_ZakresStron.StyleMouseDown.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.gp_ZakresStron.StyleMouseOver.BorderColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(130, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.gp_ZakresStron.StyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        'NodeCoordinatesGroupPanel
        '
        Me.NodeCoordinatesGroupPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(45, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(48, Byte), Integer))
        Me.NodeCoordinatesGroupPanel.CanvasColor = System.Drawing.Color.FromArgb(CType(CType(45, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(48, Byte), Integer))
        Me.NodeCoordinatesGroupPanel.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.NodeCoordinatesGroupPanel.Controls.Add(Me.NodeCoordinatesLayoutPanel)
        Me.NodeCoordinatesGroupPanel.DisabledBackColor = System.Drawing.Color.Empty
        resources.ApplyResources(Me.NodeCoordinatesGroupPanel, "gp_WspolrzedneWezla")
        Me.NodeCoordinatesGroupPanel.DrawTitleBox = False
        Me.NodeCoordinatesGroupPanel.Name = "gp_WspolrzedneWezla"
        Me.NodeCoordinatesGroupPanel.Style.BackColorGradientAngle = 90
        Me.NodeCoordinatesGroupPanel.Style.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.NodeCoordinatesGroupPanel.Style.BorderBottomWidth = 1
        Me.NodeCoordinatesGroupPanel.Style.BorderColor = System.Drawing.Color.Gray
        Me.NodeCoordinatesGroupPanel.Style.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.NodeCoordinatesGroupPanel.Style.BorderLeftWidth = 1
        Me.NodeCoordinatesGroupPanel.Style.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.NodeCoordinatesGroupPanel.Style.BorderRightWidth = 1
        Me.NodeCoordinatesGroupPanel.Style.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.NodeCoordinatesGroupPanel.Style.BorderTopWidth = 1
        Me.NodeCoordinatesGroupPanel.Style.CornerDiameter = 4
        Me.NodeCoordinatesGroupPanel.Style.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.NodeCoordinatesGroupPanel.Style.TextAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Center
        Me.NodeCoordinatesGroupPanel.Style.TextColor = System.Drawing.Color.Gray
        Me.NodeCoordinatesGroupPanel.Style.TextLineAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Near
        Me.NodeCoordinatesGroupPanel.StyleMouseDown.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.NodeCoordinatesGroupPanel.StyleMouseOver.BorderColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(130, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.NodeCoordinatesGroupPanel.StyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        'GroupPanel4
        '
        Me.GroupPanel4.BackColor = System.Drawing.Color.FromArgb(CType(CType(45, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(48, Byte), Integer))
        Me.GroupPanel4.CanvasColor = System.Drawing.Color.FromArgb(CType(CType(45, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(48, Byte), Integer))
        Me.GroupPanel4.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.GroupPanel4.Controls.Add(Me.FileLayoutPanel)
        Me.GroupPanel4.DisabledBackColor = System.Drawing.Color.Empty
        resources.ApplyResources(Me.GroupPanel4, "GroupPanel4")
        Me.GroupPanel4.DrawTitleBox = False
        Me.GroupPanel4.Name = "GroupPanel4"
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
        Me.GroupPanel4.StyleMouseDown.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.GroupPanel4.StyleMouseOver.BorderColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(130, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.GroupPanel4.StyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        'FileLayoutPanel
        '
        resources.ApplyResources(Me.FileLayoutPanel, "tlp4")
        Me.FileLayoutPanel.Controls.Add(Me.PictureBox1, 0, 0)
        Me.FileLayoutPanel.Controls.Add(Me.TableLayoutPanel5, 0, 1)
        Me.FileLayoutPanel.Controls.Add(Me.gp_NazwaNakladany, 0, 2)
        Me.FileLayoutPanel.Controls.Add(Me.gp_Wezel, 0, 3)
        Me.FileLayoutPanel.Controls.Add(Me.NodeCoordinatesGroupPanel, 0, 4)
        Me.FileLayoutPanel.Controls.Add(Me.gp_ZakresStron, 0, 5)
        Me.FileLayoutPanel.Controls.Add(Me.OptionsGroupPanel, 0, 6)
        Me.FileLayoutPanel.Name = "tlp4"
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = My.Resources.Resources.Nakladacz
        resources.ApplyResources(Me.PictureBox1, "PictureBox1")
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.TabStop = False
        '
        'TableLayoutPanel5
        '
        resources.ApplyResources(Me.TableLayoutPanel5, "TableLayoutPanel5")
        Me.TableLayoutPanel5.Controls.Add(Me.rmPlik, 1, 0)
        Me.TableLayoutPanel5.Name = "TableLayoutPanel5"
        '
        'gp_NazwaNakladany
        '
        Me.gp_NazwaNakladany.BackColor = System.Drawing.Color.FromArgb(CType(CType(45, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(48, Byte), Integer))
        Me.gp_NazwaNakladany.CanvasColor = System.Drawing.Color.FromArgb(CType(CType(45, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(48, Byte), Integer))
        Me.gp_NazwaNakladany.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.gp_NazwaNakladany.Controls.Add(Me.TableLayoutPanel12)
        Me.gp_NazwaNakladany.DisabledBackColor = System.Drawing.Color.Empty
        resources.ApplyResources(Me.gp_NazwaNakladany, "gp_NazwaNakladany")
        Me.gp_NazwaNakladany.DrawTitleBox = False
        Me.gp_NazwaNakladany.Name = "gp_NazwaNakladany"
        Me.gp_NazwaNakladany.Style.BackColorGradientAngle = 90
        Me.gp_NazwaNakladany.Style.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.gp_NazwaNakladany.Style.BorderBottomWidth = 1
        Me.gp_NazwaNakladany.Style.BorderColor = System.Drawing.Color.Gray
        Me.gp_NazwaNakladany.Style.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.gp_NazwaNakladany.Style.BorderLeftWidth = 1
        Me.gp_NazwaNakladany.Style.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.gp_NazwaNakladany.Style.BorderRightWidth = 1
        Me.gp_NazwaNakladany.Style.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.gp_NazwaNakladany.Style.BorderTopWidth = 1
        Me.gp_NazwaNakladany.Style.CornerDiameter = 4
        Me.gp_NazwaNakladany.Style.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.gp_NazwaNakladany.Style.TextAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Center
        Me.gp_NazwaNakladany.Style.TextColor = System.Drawing.Color.Gray
        Me.gp_NazwaNakladany.Style.TextLineAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Near
        Me.gp_NazwaNakladany.StyleMouseDown.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.gp_NazwaNakladany.StyleMouseOver.BorderColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(130, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.gp_NazwaNakladany.StyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        'gp_Wezel
        '
        Me.gp_Wezel.BackColor = System.Drawing.Color.FromArgb(CType(CType(45, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(48, Byte), Integer))
        Me.gp_Wezel.CanvasColor = System.Drawing.Color.FromArgb(CType(CType(45, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(48, Byte), Integer))
        Me.gp_Wezel.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.gp_Wezel.Controls.Add(Me.tlp_Wezel)
        Me.gp_Wezel.DisabledBackColor = System.Drawing.Color.Empty
        resources.ApplyResources(Me.gp_Wezel, "gp_Wezel")
        Me.gp_Wezel.DrawTitleBox = False
        Me.gp_Wezel.Name = "gp_Wezel"
        Me.gp_Wezel.Style.BackColorGradientAngle = 90
        Me.gp_Wezel.Style.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.gp_Wezel.Style.BorderBottomWidth = 1
        Me.gp_Wezel.Style.BorderColor = System.Drawing.Color.Gray
        Me.gp_Wezel.Style.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.gp_Wezel.Style.BorderLeftWidth = 1
        Me.gp_Wezel.Style.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.gp_Wezel.Style.BorderRightWidth = 1
        Me.gp_Wezel.Style.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.gp_Wezel.Style.BorderTopWidth = 1
        Me.gp_Wezel.Style.CornerDiameter = 4
        Me.gp_Wezel.Style.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.gp_Wezel.Style.TextAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Center
        Me.gp_Wezel.Style.TextColor = System.Drawing.Color.Gray
        Me.gp_Wezel.Style.TextLineAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Near
        Me.gp_Wezel.StyleMouseDown.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.gp_Wezel.StyleMouseOver.BorderColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(130, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.gp_Wezel.StyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        'OptionsGroupPanel
        '
        Me.OptionsGroupPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(45, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(48, Byte), Integer))
        Me.OptionsGroupPanel.CanvasColor = System.Drawing.Color.FromArgb(CType(CType(45, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(48, Byte), Integer))
        Me.OptionsGroupPanel.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.OptionsGroupPanel.Controls.Add(Me.OptionsLayoutPanel)
        Me.OptionsGroupPanel.DisabledBackColor = System.Drawing.Color.Empty
        resources.ApplyResources(Me.OptionsGroupPanel, "gp_Opcje")
        Me.OptionsGroupPanel.DrawTitleBox = False
        Me.OptionsGroupPanel.Name = "gp_Opcje"
        Me.OptionsGroupPanel.Style.BackColorGradientAngle = 90
        Me.OptionsGroupPanel.Style.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.OptionsGroupPanel.Style.BorderBottomWidth = 1
        Me.OptionsGroupPanel.Style.BorderColor = System.Drawing.Color.Gray
        Me.OptionsGroupPanel.Style.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.OptionsGroupPanel.Style.BorderLeftWidth = 1
        Me.OptionsGroupPanel.Style.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.OptionsGroupPanel.Style.BorderRightWidth = 1
        Me.OptionsGroupPanel.Style.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.OptionsGroupPanel.Style.BorderTopWidth = 1
        Me.OptionsGroupPanel.Style.CornerDiameter = 4
        Me.OptionsGroupPanel.Style.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.OptionsGroupPanel.Style.TextAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Center
        Me.OptionsGroupPanel.Style.TextColor = System.Drawing.Color.Gray
        Me.OptionsGroupPanel.Style.TextLineAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Near
        Me.OptionsGroupPanel.StyleMouseDown.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.OptionsGroupPanel.StyleMouseOver.BorderColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(130, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.OptionsGroupPanel.StyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        'OptionsLayoutPanel
        '
        resources.ApplyResources(Me.OptionsLayoutPanel, "tlp_Opcje")
        Me.OptionsLayoutPanel.Controls.Add(Me.II_Zacznij_Od, 0, 1)
        Me.OptionsLayoutPanel.Controls.Add(Me.ApplyToAllSwitch, 1, 1)
        Me.OptionsLayoutPanel.Controls.Add(Me.LabelX19, 1, 0)
        Me.OptionsLayoutPanel.Controls.Add(Me.LabelX8a, 0, 0)
        Me.OptionsLayoutPanel.Name = "tlp_Opcje"
        '
        'II_Zacznij_Od
        '
        resources.ApplyResources(Me.II_Zacznij_Od, "II_Zacznij_Od")
        Me.II_Zacznij_Od.Maximum = New Decimal(New Integer() {1000000, 0, 0, 0})
        Me.II_Zacznij_Od.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.II_Zacznij_Od.Name = "II_Zacznij_Od"
        Me.II_Zacznij_Od.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'ApplyToAllSwitch
        '
        Me.ApplyToAllSwitch.BackColor = System.Drawing.Color.Transparent
        Me.ApplyToAllSwitch.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ApplyToAllSwitch.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.ApplyToAllSwitch, "CHB_NaWszystkich")
        Me.ApplyToAllSwitch.Name = "CHB_NaWszystkich"
        Me.ApplyToAllSwitch.ReadOnlyMarkerColor = System.Drawing.Color.Empty
        Me.ApplyToAllSwitch.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ApplyToAllSwitch.SwitchWidth = 14
        '
        'LabelX19
        '
        Me.LabelX19.BackColor = System.Drawing.Color.Transparent
        Me.LabelX19.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        resources.ApplyResources(Me.LabelX19, "LabelX19")
        Me.LabelX19.Name = "LabelX19"
        Me.LabelX19.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.LabelX19.TextAlignment = System.Drawing.StringAlignment.Center
        '
        'LabelX8a
        '
        Me.LabelX8a.BackColor = System.Drawing.Color.Transparent
        Me.LabelX8a.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        resources.ApplyResources(Me.LabelX8a, "LabelX8a")
        Me.LabelX8a.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelX8a.Name = "LabelX8a"
        Me.LabelX8a.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.LabelX8a.TextAlignment = System.Drawing.StringAlignment.Center
        '
        'GroupPanel8
        '
        Me.GroupPanel8.BackColor = System.Drawing.Color.FromArgb(CType(CType(45, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(48, Byte), Integer))
        Me.GroupPanel8.CanvasColor = System.Drawing.Color.FromArgb(CType(CType(45, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(48, Byte), Integer))
        Me.GroupPanel8.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.GroupPanel8.Controls.Add(Me.TableLayoutPanel15)
        Me.GroupPanel8.DisabledBackColor = System.Drawing.Color.Empty
        resources.ApplyResources(Me.GroupPanel8, "GroupPanel8")
        Me.GroupPanel8.DrawTitleBox = False
        Me.GroupPanel8.Name = "GroupPanel8"
        Me.GroupPanel8.Style.BackColorGradientAngle = 90
        Me.GroupPanel8.Style.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GroupPanel8.Style.BorderBottomWidth = 1
        Me.GroupPanel8.Style.BorderColor = System.Drawing.Color.Gray
        Me.GroupPanel8.Style.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GroupPanel8.Style.BorderLeftWidth = 1
        Me.GroupPanel8.Style.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GroupPanel8.Style.BorderRightWidth = 1
        Me.GroupPanel8.Style.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GroupPanel8.Style.BorderTopWidth = 1
        Me.GroupPanel8.Style.CornerDiameter = 4
        Me.GroupPanel8.Style.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.GroupPanel8.Style.TextAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Center
        Me.GroupPanel8.Style.TextColor = System.Drawing.Color.Gray
        Me.GroupPanel8.Style.TextLineAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Near
        Me.GroupPanel8.StyleMouseDown.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.GroupPanel8.StyleMouseOver.BorderColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(130, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.GroupPanel8.StyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        'TableLayoutPanel15
        '
        resources.ApplyResources(Me.TableLayoutPanel15, "TableLayoutPanel15")
        Me.TableLayoutPanel15.Controls.Add(Me.TableLayoutPanel4, 0, 0)
        Me.TableLayoutPanel15.Controls.Add(Me.GroupPanel1, 0, 1)
        Me.TableLayoutPanel15.Controls.Add(Me.ButtonX1, 0, 2)
        Me.TableLayoutPanel15.Controls.Add(Me.ButtonX2, 0, 3)
        Me.TableLayoutPanel15.Controls.Add(Me.TableLayoutPanel1, 0, 4)
        Me.TableLayoutPanel15.Name = "TableLayoutPanel15"
        '
        'TableLayoutPanel4
        '
        resources.ApplyResources(Me.TableLayoutPanel4, "TableLayoutPanel4")
        Me.TableLayoutPanel4.Controls.Add(Me.ButtonX_Wczytaj, 1, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.ButtonX_Nowy, 0, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.ButtonX_Zapisz, 2, 0)
        Me.TableLayoutPanel4.Name = "TableLayoutPanel4"
        '
        'ButtonX_Wczytaj
        '
        Me.ButtonX_Wczytaj.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonX_Wczytaj.Checked = True
        Me.ButtonX_Wczytaj.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        resources.ApplyResources(Me.ButtonX_Wczytaj, "ButtonX_Wczytaj")
        Me.ButtonX_Wczytaj.ImagePosition = DevComponents.DotNetBar.eImagePosition.Top
        Me.ButtonX_Wczytaj.Name = "ButtonX_Wczytaj"
        Me.ButtonX_Wczytaj.ShowSubItems = False
        Me.ButtonX_Wczytaj.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ButtonX_Wczytaj.Symbol = "57400"
        Me.ButtonX_Wczytaj.SymbolSize = 14.0!
        '
        'ButtonX_Nowy
        '
        Me.ButtonX_Nowy.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonX_Nowy.Checked = True
        Me.ButtonX_Nowy.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        resources.ApplyResources(Me.ButtonX_Nowy, "ButtonX_Nowy")
        Me.ButtonX_Nowy.ImagePosition = DevComponents.DotNetBar.eImagePosition.Top
        Me.ButtonX_Nowy.Name = "ButtonX_Nowy"
        Me.ButtonX_Nowy.ShowSubItems = False
        Me.ButtonX_Nowy.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ButtonX_Nowy.Symbol = "63658"
        Me.ButtonX_Nowy.SymbolSize = 14.0!
        '
        'ButtonX_Zapisz
        '
        Me.ButtonX_Zapisz.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonX_Zapisz.Checked = True
        Me.ButtonX_Zapisz.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        resources.ApplyResources(Me.ButtonX_Zapisz, "ButtonX_Zapisz")
        Me.ButtonX_Zapisz.ImagePosition = DevComponents.DotNetBar.eImagePosition.Top
        Me.ButtonX_Zapisz.Name = "ButtonX_Zapisz"
        Me.ButtonX_Zapisz.ShowSubItems = False
        Me.ButtonX_Zapisz.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ButtonX_Zapisz.Symbol = ""
        Me.ButtonX_Zapisz.SymbolSize = 14.0!
        '
        'TableLayoutPanel16
        '
        resources.ApplyResources(Me.TableLayoutPanel16, "TableLayoutPanel16")
        Me.TableLayoutPanel16.Controls.Add(Me.gp_Podglad, 0, 0)
        Me.TableLayoutPanel16.Controls.Add(Me.GroupPanel4, 1, 0)
        Me.TableLayoutPanel16.Controls.Add(Me.GroupPanel8, 2, 0)
        Me.TableLayoutPanel16.Name = "TableLayoutPanel16"
        '
        'gp_Podglad
        '
        Me.gp_Podglad.BackColor = System.Drawing.Color.FromArgb(CType(CType(45, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(48, Byte), Integer))
        Me.gp_Podglad.CanvasColor = System.Drawing.Color.FromArgb(CType(CType(45, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(48, Byte), Integer))
        Me.gp_Podglad.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.gp_Podglad.Controls.Add(Me.TableLayoutPanel10)
        Me.gp_Podglad.DisabledBackColor = System.Drawing.Color.Empty
        resources.ApplyResources(Me.gp_Podglad, "gp_Podglad")
        Me.gp_Podglad.DrawTitleBox = False
        Me.gp_Podglad.Name = "gp_Podglad"
        Me.gp_Podglad.Style.BackColorGradientAngle = 90
        Me.gp_Podglad.Style.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.gp_Podglad.Style.BorderBottomWidth = 1
        Me.gp_Podglad.Style.BorderColor = System.Drawing.Color.Gray
        Me.gp_Podglad.Style.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.gp_Podglad.Style.BorderLeftWidth = 1
        Me.gp_Podglad.Style.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.gp_Podglad.Style.BorderRightWidth = 1
        Me.gp_Podglad.Style.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.gp_Podglad.Style.BorderTopWidth = 1
        Me.gp_Podglad.Style.CornerDiameter = 4
        Me.gp_Podglad.Style.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.gp_Podglad.Style.TextAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Center
        Me.gp_Podglad.Style.TextColor = System.Drawing.Color.Gray
        Me.gp_Podglad.Style.TextLineAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Near
        Me.gp_Podglad.StyleMouseDown.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.gp_Podglad.StyleMouseOver.BorderColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(130, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.gp_Podglad.StyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        'TableLayoutPanel10
        '
        resources.ApplyResources(Me.TableLayoutPanel10, "TableLayoutPanel10")
        Me.TableLayoutPanel10.Controls.Add(Me.TableLayoutPanel11, 0, 1)
        Me.TableLayoutPanel10.Controls.Add(Me.Viewer1, 0, 0)
        Me.TableLayoutPanel10.Controls.Add(Me.tlp_ZoomViewer, 1, 0)
        Me.TableLayoutPanel10.Name = "TableLayoutPanel10"
        '
        'TableLayoutPanel11
        '
        resources.ApplyResources(Me.TableLayoutPanel11, "TableLayoutPanel11")
        Me.TableLayoutPanel11.Controls.Add(Me.LabelX3, 0, 0)
        Me.TableLayoutPanel11.Controls.Add(Me.II_PokazStrone, 1, 0)
        Me.TableLayoutPanel11.Name = "TableLayoutPanel11"
        '
        'LabelX3
        '
        resources.ApplyResources(Me.LabelX3, "LabelX3")
        Me.LabelX3.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelX3.Name = "LabelX3"
        Me.LabelX3.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.LabelX3.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'II_PokazStrone
        '
        resources.ApplyResources(Me.II_PokazStrone, "II_PokazStrone")
        Me.II_PokazStrone.Maximum = New Decimal(New Integer() {1000000, 0, 0, 0})
        Me.II_PokazStrone.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.II_PokazStrone.Name = "II_PokazStrone"
        Me.II_PokazStrone.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Viewer1
        '
        Me.Viewer1.ActivePageBorderColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Viewer1, "Viewer1")
        Me.Viewer1.DefaultEllipseAnnotationBorderWidth = 1.0R
        Me.Viewer1.DefaultInkAnnotationWidth = 1.0R
        Me.Viewer1.DefaultRectangleAnnotationBorderWidth = 1.0R
        Me.Viewer1.Document = PdfDocument1
        Me.Viewer1.DownscaleLargeImages = False
        Me.Viewer1.EnableRepeatedKeys = False
        Me.Viewer1.MouseWheelScrollDelta = 3
        Me.Viewer1.Name = "Viewer1"
        Me.Viewer1.PageBorderColor = System.Drawing.Color.White
        Me.Viewer1.PageDisplayLayout = O2S.Components.PDFView4NET.PDFPageDisplayLayout.OneColumn
        Me.Viewer1.PageNumber = 0
        Me.Viewer1.RenderingProgressColor = System.Drawing.Color.Empty
        Me.Viewer1.RenderingProgressDisplay = O2S.Components.PDFView4NET.PDFRenderingProgressDisplayMode.None
        Me.Viewer1.RenderPageOnZoomOut = True
        Me.Viewer1.RequiredFormFieldHighlightColor = System.Drawing.Color.Empty
        Me.Viewer1.ScrollPosition = New System.Drawing.Point(0, 0)
        Me.Viewer1.ShowAnnotations = False
        Me.Viewer1.SubstituteFonts = Nothing
        Me.Viewer1.WorkMode = O2S.Components.PDFView4NET.UserInteractiveWorkMode.None
        Me.Viewer1.ZoomMode = O2S.Components.PDFView4NET.PDFZoomMode.Custom
        PdfDocument1.Metadata = Nothing
        PdfDocument1.PageLayout = O2S.Components.PDFView4NET.PDFPageLayout.SinglePage
        PdfDocument1.PageMode = O2S.Components.PDFView4NET.PDFPageMode.UseNone
        PdfDocument1.SerialNumber = "PDFVIEW4NET-SERIAL-PLACEHOLDER"
        '
        'tlp_ZoomViewer
        '
        resources.ApplyResources(Me.tlp_ZoomViewer, "tlp_ZoomViewer")
        Me.tlp_ZoomViewer.Controls.Add(Me.btn_TB, 0, 9)
        Me.tlp_ZoomViewer.Controls.Add(Me.btn_Lupka, 0, 7)
        Me.tlp_ZoomViewer.Controls.Add(Me.btn_WorkMode, 0, 6)
        Me.tlp_ZoomViewer.Controls.Add(Me.btn_PreviewTrue, 0, 14)
        Me.tlp_ZoomViewer.Controls.Add(Me.btn_SIATKA, 0, 10)
        Me.tlp_ZoomViewer.Controls.Add(Me.btn_Zoom100, 0, 3)
        Me.tlp_ZoomViewer.Controls.Add(Me.btn_Zoom200, 0, 4)
        Me.tlp_ZoomViewer.Controls.Add(Me.btn_Zoom500, 0, 5)
        Me.tlp_ZoomViewer.Controls.Add(Me.btn_ViewerFit, 0, 1)
        Me.tlp_ZoomViewer.Controls.Add(Me.btn_ViewerWysokosc, 0, 2)
        Me.tlp_ZoomViewer.Controls.Add(Me.btn_ViewerSzerokosc, 0, 0)
        Me.tlp_ZoomViewer.Name = "tlp_ZoomViewer"
        '
        'SaveFileDialog_GK
        '
        Me.SaveFileDialog_GK.DefaultExt = "pdf"
        resources.ApplyResources(Me.SaveFileDialog_GK, "SaveFileDialog_GK")
        '
        'OpenFileDialog_GK
        '
        resources.ApplyResources(Me.OpenFileDialog_GK, "OpenFileDialog_GK")
        '
        'Dodatkowe_Nakladacz
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.DarkGray
        Me.BottomLeftCornerSize = 0
        Me.BottomRightCornerSize = 0
        Me.CaptionFont = New System.Drawing.Font("Arial", 9.0!)
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.RootLayoutPanel)
        Me.Controls.Add(Me.TableLayoutPanel16)
        Me.DoubleBuffered = True
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MinimizeBox = False
        Me.Name = "Dodatkowe_Nakladacz"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.TopLeftCornerSize = 0
        Me.TopRightCornerSize = 0
        Me.TableLayoutPanel12.ResumeLayout(False)
        Me.tlp_Wezel.ResumeLayout(False)
        Me.tlp_ZakresStron.ResumeLayout(False)
        CType(Me.II_Do_strony_0, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.II_Od_strony_0, System.ComponentModel.ISupportInitialize).EndInit()
        Me.NodeCoordinatesLayoutPanel.ResumeLayout(False)
        CType(Me.DI_pion_0, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DI_poziom_0, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupPanel1.ResumeLayout(False)
        Me.TableLayoutPanel14.ResumeLayout(False)
        Me.GP_Podklad.ResumeLayout(False)
        Me.TableLayoutPanel9.ResumeLayout(False)
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.TableLayoutPanel7.ResumeLayout(False)
        Me.GroupPanel5.ResumeLayout(False)
        Me.TableLayoutPanel8.ResumeLayout(False)
        Me.TableLayoutPanel8.PerformLayout()
        CType(Me.II_MnoznikBazowy, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.II_DoStronyBazowy, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.II_OdStronyBazowy, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GP_WlasneRozmiary.ResumeLayout(False)
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        CType(Me.NUD_wysokosc_strony_NK, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.II_IloscStronDefiniowany, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nud_Spad, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_szerokosc_strony_NK, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel6.ResumeLayout(False)
        Me.TableLayoutPanel6.PerformLayout()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.RootLayoutPanel.ResumeLayout(False)
        Me.gp_ZakresStron.ResumeLayout(False)
        Me.NodeCoordinatesGroupPanel.ResumeLayout(False)
        Me.GroupPanel4.ResumeLayout(False)
        Me.FileLayoutPanel.ResumeLayout(False)
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel5.ResumeLayout(False)
        Me.gp_NazwaNakladany.ResumeLayout(False)
        Me.gp_Wezel.ResumeLayout(False)
        Me.OptionsGroupPanel.ResumeLayout(False)
        Me.OptionsLayoutPanel.ResumeLayout(False)
        CType(Me.II_Zacznij_Od, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupPanel8.ResumeLayout(False)
        Me.TableLayoutPanel15.ResumeLayout(False)
        Me.TableLayoutPanel4.ResumeLayout(False)
        Me.TableLayoutPanel16.ResumeLayout(False)
        Me.gp_Podglad.ResumeLayout(False)
        Me.TableLayoutPanel10.ResumeLayout(False)
        Me.TableLayoutPanel10.PerformLayout()
        Me.TableLayoutPanel11.ResumeLayout(False)
        Me.TableLayoutPanel11.PerformLayout()
        CType(Me.II_PokazStrone, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tlp_ZoomViewer.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

#End Region

End Class
End Namespace
