Namespace Prinera
Partial Class Dodatkowe_Ploterownica
    Inherits DevComponents.DotNetBar.Office2007Form

    'REQUIRED BY THE WINDOWS FORM DESIGNER
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me._components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Dodatkowe_Ploterownica))
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.ButtonX2 = New DevComponents.DotNetBar.ButtonX()
        Me.nud_MarkerRozmiar = New System.Windows.Forms.NumericUpDown()
        Me.nud_MarkerGrubosc = New System.Windows.Forms.NumericUpDown()
        Me.nud_LiczbaOsXGorna = New System.Windows.Forms.NumericUpDown()
        Me.nud_LiczbaOsXDolna = New System.Windows.Forms.NumericUpDown()
        Me.ButtonX_Wykonaj = New DevComponents.DotNetBar.ButtonX()
        Me.btn_WykonajZFolderu = New DevComponents.DotNetBar.ButtonItem()
        Me.chb_Optymalizacja = New DevComponents.DotNetBar.CheckBoxItem()
        Me.ButtonX_Otworz = New DevComponents.DotNetBar.ButtonX()
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel()
        Me.nud_KrawedzSzerokosc = New System.Windows.Forms.NumericUpDown()
        Me.LabelX9 = New DevComponents.DotNetBar.LabelX()
        Me.sb_Krawedz = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.GroupPanel1 = New DevComponents.DotNetBar.Controls.GroupPanel()
        Me.TableLayoutPanel5 = New System.Windows.Forms.TableLayoutPanel()
        Me.rb_Nieparzyste = New System.Windows.Forms.RadioButton()
        Me.rb_Parzyste = New System.Windows.Forms.RadioButton()
        Me.rb_Wszystkie = New System.Windows.Forms.RadioButton()
        Me.TableLayoutPanel7 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel17 = New System.Windows.Forms.TableLayoutPanel()
        Me.GroupPanel3 = New DevComponents.DotNetBar.Controls.GroupPanel()
        Me.TableLayoutPanel16 = New System.Windows.Forms.TableLayoutPanel()
        Me.LabelX13 = New DevComponents.DotNetBar.LabelX()
        Me.lblRozmiar = New DevComponents.DotNetBar.LabelX()
        Me.lblGrubosc = New DevComponents.DotNetBar.LabelX()
        Me.LabelX18 = New DevComponents.DotNetBar.LabelX()
        Me.chb_RysujPoleOchronne = New System.Windows.Forms.CheckBox()
        Me.GroupPanel4 = New DevComponents.DotNetBar.Controls.GroupPanel()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.lblMarkerE = New System.Windows.Forms.Label()
        Me.lblMarkerD = New System.Windows.Forms.Label()
        Me.lblMarkerC = New System.Windows.Forms.Label()
        Me.lblMarkerB = New System.Windows.Forms.Label()
        Me.chbMarkerA = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.chbMarkerE = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.chbMarkerB = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.chbMarkerD = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.chbMarkerC = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.lblMarkerA = New System.Windows.Forms.Label()
        Me.sb_PosrednieKrotkie = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.GP_ilosc_markerow = New DevComponents.DotNetBar.Controls.GroupPanel()
        Me.tlp_LiczbaMarkerow = New System.Windows.Forms.TableLayoutPanel()
        Me.LabelX11 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX17 = New DevComponents.DotNetBar.LabelX()
        Me.btn_MarkerKolor = New DevComponents.DotNetBar.ButtonX()
        Me.TableLayoutPanel18 = New System.Windows.Forms.TableLayoutPanel()
        Me.tlp_NakladanePDF = New System.Windows.Forms.TableLayoutPanel()
        Me.LabelX4 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX8 = New DevComponents.DotNetBar.LabelX()
        Me.nud_MarginesCzolowy = New System.Windows.Forms.NumericUpDown()
        Me.LabelX6 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX15 = New DevComponents.DotNetBar.LabelX()
        Me.nud_MarginesTylny = New System.Windows.Forms.NumericUpDown()
        Me.LabelX12 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX10 = New DevComponents.DotNetBar.LabelX()
        Me.nud_MarginesLewyPrawy = New System.Windows.Forms.NumericUpDown()
        Me.TableLayoutPanel19 = New System.Windows.Forms.TableLayoutPanel()
        Me.LabelX2 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX16 = New DevComponents.DotNetBar.LabelX()
        Me.nud_MPDF_X = New System.Windows.Forms.NumericUpDown()
        Me.LabelX3 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX19 = New DevComponents.DotNetBar.LabelX()
        Me.nud_MPDF_Y = New System.Windows.Forms.NumericUpDown()
        Me.ItemContainer2 = New DevComponents.DotNetBar.ItemContainer()
        Me.ItemContainer1 = New DevComponents.DotNetBar.ItemContainer()
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog()
        Me.gp_Podglad = New DevComponents.DotNetBar.Controls.GroupPanel()
        Me.TableLayoutPanel10 = New System.Windows.Forms.TableLayoutPanel()
        Me.tlp_ZoomViewer = New System.Windows.Forms.TableLayoutPanel()
        Me.Lbl_IloscStron = New DevComponents.DotNetBar.LabelX()
        Me.nud_Filepage = New System.Windows.Forms.NumericUpDown()
        Me.LabelX1 = New DevComponents.DotNetBar.LabelX()
        Me.btn_ViewerSzerokosc = New DevComponents.DotNetBar.ButtonX()
        Me.btn_ViewerFit = New DevComponents.DotNetBar.ButtonX()
        Me.btn_ViewerWysokosc = New DevComponents.DotNetBar.ButtonX()
        Me.btn_Zoom100 = New DevComponents.DotNetBar.ButtonX()
        Me.btn_ZoomPlus30 = New DevComponents.DotNetBar.ButtonX()
        Me.btn_ZoomMinus30 = New DevComponents.DotNetBar.ButtonX()
        Me.btn_WorkMode = New DevComponents.DotNetBar.ButtonX()
        Me.btn_Lupka = New DevComponents.DotNetBar.ButtonX()
        Me.btn_PaskiPrzewijania = New DevComponents.DotNetBar.ButtonX()
        Me.btn_SIATKA = New DevComponents.DotNetBar.ButtonX()
        Me.Button_PodgladTrue = New DevComponents.DotNetBar.ButtonX()
        Me.Viewer = New ceTe.DynamicPDF.Viewer.PdfViewer()
        Me.ExPanelMarker = New DevComponents.DotNetBar.ExpandablePanel()
        Me.ExPanelMarginesy = New DevComponents.DotNetBar.ExpandablePanel()
        Me.TableLayoutPanel4 = New System.Windows.Forms.TableLayoutPanel()
        Me.GP_RozmiarNettoStrony = New DevComponents.DotNetBar.Controls.GroupPanel()
        Me.ExPanelObroty = New DevComponents.DotNetBar.ExpandablePanel()
        Me.TableLayoutPanel15 = New System.Windows.Forms.TableLayoutPanel()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.TableLayoutPanel9 = New System.Windows.Forms.TableLayoutPanel()
        Me.rbOut270 = New System.Windows.Forms.RadioButton()
        Me.rbOut180 = New System.Windows.Forms.RadioButton()
        Me.rbOut90 = New System.Windows.Forms.RadioButton()
        Me.rbOut0 = New System.Windows.Forms.RadioButton()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.TableLayoutPanel25 = New System.Windows.Forms.TableLayoutPanel()
        Me.rbIn270 = New System.Windows.Forms.RadioButton()
        Me.rbIn180 = New System.Windows.Forms.RadioButton()
        Me.rbIn90 = New System.Windows.Forms.RadioButton()
        Me.rbIn0 = New System.Windows.Forms.RadioButton()
        Me.ExPanelSkalowanie = New DevComponents.DotNetBar.ExpandablePanel()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel20 = New System.Windows.Forms.TableLayoutPanel()
        Me.sb_Procentowo = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.Tlp_Skalowanie = New System.Windows.Forms.TableLayoutPanel()
        Me.nud_ProcentWysokosc = New System.Windows.Forms.NumericUpDown()
        Me.PercentHeightLabel = New DevComponents.DotNetBar.LabelX()
        Me.nud_ProcentSzerokosc = New System.Windows.Forms.NumericUpDown()
        Me.LabelSix = New DevComponents.DotNetBar.LabelX()
        Me.nud_WysokoscWartosc = New System.Windows.Forms.NumericUpDown()
        Me.nud_SzerokoscWartosc = New System.Windows.Forms.NumericUpDown()
        Me.LabelFour = New DevComponents.DotNetBar.LabelX()
        Me.LabelThree = New DevComponents.DotNetBar.LabelX()
        Me.LabelFive = New DevComponents.DotNetBar.LabelX()
        Me.LabelTwo = New DevComponents.DotNetBar.LabelX()
        Me.sb_PropSzerokosc = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.sb_PropWysokosc = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me._components)
        CType(Me.nud_MarkerRozmiar, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nud_MarkerGrubosc, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nud_LiczbaOsXGorna, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nud_LiczbaOsXDolna, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel3.SuspendLayout()
        CType(Me.nud_KrawedzSzerokosc, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupPanel1.SuspendLayout()
        Me.TableLayoutPanel5.SuspendLayout()
        Me.TableLayoutPanel7.SuspendLayout()
        Me.TableLayoutPanel17.SuspendLayout()
        Me.GroupPanel3.SuspendLayout()
        Me.TableLayoutPanel16.SuspendLayout()
        Me.GroupPanel4.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.GP_ilosc_markerow.SuspendLayout()
        Me.tlp_LiczbaMarkerow.SuspendLayout()
        Me.TableLayoutPanel18.SuspendLayout()
        Me.tlp_NakladanePDF.SuspendLayout()
        CType(Me.nud_MarginesCzolowy, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nud_MarginesTylny, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nud_MarginesLewyPrawy, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel19.SuspendLayout()
        CType(Me.nud_MPDF_X, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nud_MPDF_Y, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gp_Podglad.SuspendLayout()
        Me.TableLayoutPanel10.SuspendLayout()
        Me.tlp_ZoomViewer.SuspendLayout()
        CType(Me.nud_Filepage, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ExPanelMarker.SuspendLayout()
        Me.ExPanelMarginesy.SuspendLayout()
        Me.TableLayoutPanel4.SuspendLayout()
        Me.GP_RozmiarNettoStrony.SuspendLayout()
        Me.ExPanelObroty.SuspendLayout()
        Me.TableLayoutPanel15.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.TableLayoutPanel9.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.TableLayoutPanel25.SuspendLayout()
        Me.ExPanelSkalowanie.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.TableLayoutPanel20.SuspendLayout()
        Me.Tlp_Skalowanie.SuspendLayout()
        CType(Me.nud_ProcentWysokosc, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nud_ProcentSzerokosc, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nud_WysokoscWartosc, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nud_SzerokoscWartosc, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'OpenFileDialog1
        '
        resources.ApplyResources(Me.OpenFileDialog1, "OpenFileDialog1")
        '
        'SaveFileDialog1
        '
        Me.SaveFileDialog1.DefaultExt = "impoz"
        resources.ApplyResources(Me.SaveFileDialog1, "SaveFileDialog1")
        '
        'ButtonX2
        '
        Me.ButtonX2.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonX2.Checked = True
        Me.ButtonX2.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        resources.ApplyResources(Me.ButtonX2, "ButtonX2")
        Me.ButtonX2.Name = "ButtonX2"
        Me.ButtonX2.ShowSubItems = False
        Me.ButtonX2.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.ButtonX2.Symbol = ""
        Me.ButtonX2.SymbolSize = 14.0!
        '
        'nud_MarkerRozmiar
        '
        Me.nud_MarkerRozmiar.DecimalPlaces = 1
        resources.ApplyResources(Me.nud_MarkerRozmiar, "nud_MarkerRozmiar")
        Me.nud_MarkerRozmiar.Maximum = New Decimal(New Integer() {50, 0, 0, 0})
        Me.nud_MarkerRozmiar.Minimum = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.nud_MarkerRozmiar.Name = "nud_MarkerRozmiar"
        Me.nud_MarkerRozmiar.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'nud_MarkerGrubosc
        '
        Me.nud_MarkerGrubosc.DecimalPlaces = 1
        resources.ApplyResources(Me.nud_MarkerGrubosc, "nud_MarkerGrubosc")
        Me.nud_MarkerGrubosc.Maximum = New Decimal(New Integer() {50, 0, 0, 0})
        Me.nud_MarkerGrubosc.Minimum = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.nud_MarkerGrubosc.Name = "nud_MarkerGrubosc"
        Me.nud_MarkerGrubosc.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'nud_LiczbaOsXGorna
        '
        resources.ApplyResources(Me.nud_LiczbaOsXGorna, "nud_LiczbaOsXGorna")
        Me.nud_LiczbaOsXGorna.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.nud_LiczbaOsXGorna.Name = "nud_LiczbaOsXGorna"
        Me.nud_LiczbaOsXGorna.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'nud_LiczbaOsXDolna
        '
        resources.ApplyResources(Me.nud_LiczbaOsXDolna, "nud_LiczbaOsXDolna")
        Me.nud_LiczbaOsXDolna.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.nud_LiczbaOsXDolna.Minimum = New Decimal(New Integer() {2, 0, 0, 0})
        Me.nud_LiczbaOsXDolna.Name = "nud_LiczbaOsXDolna"
        Me.nud_LiczbaOsXDolna.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        'ButtonX_Wykonaj
        '
        Me.ButtonX_Wykonaj.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonX_Wykonaj.Checked = True
        Me.ButtonX_Wykonaj.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        resources.ApplyResources(Me.ButtonX_Wykonaj, "ButtonX_Wykonaj")
        Me.ButtonX_Wykonaj.Name = "ButtonX_Wykonaj"
        Me.ButtonX_Wykonaj.PopupSide = DevComponents.DotNetBar.ePopupSide.Right
        Me.ButtonX_Wykonaj.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.ButtonX_Wykonaj.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.btn_WykonajZFolderu, Me.chb_Optymalizacja})
        Me.ButtonX_Wykonaj.SubItemsExpandWidth = 24
        '
        'btn_WykonajZFolderu
        '
        Me.btn_WykonajZFolderu.ColorTable = DevComponents.DotNetBar.eButtonColor.Office2003
        Me.btn_WykonajZFolderu.Name = "btn_WykonajZFolderu"
        Me.btn_WykonajZFolderu.Symbol = ""
        Me.btn_WykonajZFolderu.SymbolSize = 10.0!
        resources.ApplyResources(Me.btn_WykonajZFolderu, "btn_WykonajZFolderu")
        '
        'chb_Optymalizacja
        '
        Me.chb_Optymalizacja.AutoCollapseOnClick = False
        Me.chb_Optymalizacja.BeginGroup = True
        Me.chb_Optymalizacja.GlobalItem = False
        Me.chb_Optymalizacja.Name = "chb_Optymalizacja"
        resources.ApplyResources(Me.chb_Optymalizacja, "chb_Optymalizacja")
        '
        'ButtonX_Otworz
        '
        Me.ButtonX_Otworz.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonX_Otworz.BackColor = System.Drawing.Color.Transparent
        Me.ButtonX_Otworz.Checked = True
        Me.ButtonX_Otworz.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        resources.ApplyResources(Me.ButtonX_Otworz, "ButtonX_Otworz")
        Me.ButtonX_Otworz.Name = "ButtonX_Otworz"
        Me.ButtonX_Otworz.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.ButtonX_Otworz.SymbolSize = 15.0!
        '
        'TableLayoutPanel3
        '
        resources.ApplyResources(Me.TableLayoutPanel3, "TableLayoutPanel3")
        Me.TableLayoutPanel3.Controls.Add(Me.nud_KrawedzSzerokosc, 2, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.LabelX9, 1, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.sb_Krawedz, 0, 0)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        '
        'nud_KrawedzSzerokosc
        '
        Me.nud_KrawedzSzerokosc.DecimalPlaces = 1
        resources.ApplyResources(Me.nud_KrawedzSzerokosc, "nud_KrawedzSzerokosc")
        Me.nud_KrawedzSzerokosc.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.nud_KrawedzSzerokosc.Minimum = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.nud_KrawedzSzerokosc.Name = "nud_KrawedzSzerokosc"
        Me.nud_KrawedzSzerokosc.Value = New Decimal(New Integer() {3, 0, 0, 0})
        '
        'LabelX9
        '
        resources.ApplyResources(Me.LabelX9, "LabelX9")
        Me.LabelX9.BackColor = System.Drawing.Color.Transparent
        Me.LabelX9.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX9.Name = "LabelX9"
        Me.LabelX9.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.LabelX9.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'sb_Krawedz
        '
        Me.sb_Krawedz.BackColor = System.Drawing.Color.Transparent
        Me.sb_Krawedz.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.sb_Krawedz.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.sb_Krawedz, "sb_Krawedz")
        Me.sb_Krawedz.Name = "sb_Krawedz"
        Me.sb_Krawedz.ReadOnlyMarkerColor = System.Drawing.Color.Empty
        Me.sb_Krawedz.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.sb_Krawedz.SwitchWidth = 14
        Me.sb_Krawedz.Value = True
        Me.sb_Krawedz.ValueObject = ""
        '
        'GroupPanel1
        '
        Me.GroupPanel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(242, Byte), Integer))
        Me.GroupPanel1.CanvasColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(242, Byte), Integer))
        Me.GroupPanel1.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.GroupPanel1.Controls.Add(Me.TableLayoutPanel5)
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
        'TableLayoutPanel5
        '
        resources.ApplyResources(Me.TableLayoutPanel5, "TableLayoutPanel5")
        Me.TableLayoutPanel5.Controls.Add(Me.rb_Nieparzyste, 3, 0)
        Me.TableLayoutPanel5.Controls.Add(Me.rb_Parzyste, 2, 0)
        Me.TableLayoutPanel5.Controls.Add(Me.rb_Wszystkie, 1, 0)
        Me.TableLayoutPanel5.Name = "TableLayoutPanel5"
        '
        'rb_Nieparzyste
        '
        resources.ApplyResources(Me.rb_Nieparzyste, "rb_Nieparzyste")
        Me.rb_Nieparzyste.Name = "rb_Nieparzyste"
        Me.rb_Nieparzyste.UseVisualStyleBackColor = True
        '
        'rb_Parzyste
        '
        resources.ApplyResources(Me.rb_Parzyste, "rb_Parzyste")
        Me.rb_Parzyste.Name = "rb_Parzyste"
        Me.rb_Parzyste.UseVisualStyleBackColor = True
        '
        'rb_Wszystkie
        '
        resources.ApplyResources(Me.rb_Wszystkie, "rb_Wszystkie")
        Me.rb_Wszystkie.Checked = True
        Me.rb_Wszystkie.Name = "rb_Wszystkie"
        Me.rb_Wszystkie.TabStop = True
        Me.rb_Wszystkie.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel7
        '
        resources.ApplyResources(Me.TableLayoutPanel7, "TableLayoutPanel7")
        Me.TableLayoutPanel7.Controls.Add(Me.ButtonX2, 1, 0)
        Me.TableLayoutPanel7.Controls.Add(Me.ButtonX_Wykonaj, 0, 0)
        Me.TableLayoutPanel7.Name = "TableLayoutPanel7"
        '
        'TableLayoutPanel17
        '
        resources.ApplyResources(Me.TableLayoutPanel17, "TableLayoutPanel17")
        Me.TableLayoutPanel17.Controls.Add(Me.GroupPanel3, 0, 4)
        Me.TableLayoutPanel17.Controls.Add(Me.GroupPanel4, 0, 0)
        Me.TableLayoutPanel17.Controls.Add(Me.TableLayoutPanel3, 0, 6)
        Me.TableLayoutPanel17.Controls.Add(Me.sb_PosrednieKrotkie, 0, 1)
        Me.TableLayoutPanel17.Controls.Add(Me.GroupPanel1, 0, 5)
        Me.TableLayoutPanel17.Controls.Add(Me.GP_ilosc_markerow, 0, 3)
        Me.TableLayoutPanel17.Controls.Add(Me.btn_MarkerKolor, 0, 2)
        Me.TableLayoutPanel17.Name = "TableLayoutPanel17"
        '
        'GroupPanel3
        '
        Me.GroupPanel3.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(242, Byte), Integer))
        Me.GroupPanel3.CanvasColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(242, Byte), Integer))
        Me.GroupPanel3.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.GroupPanel3.Controls.Add(Me.TableLayoutPanel16)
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
        'TableLayoutPanel16
        '
        resources.ApplyResources(Me.TableLayoutPanel16, "TableLayoutPanel16")
        Me.TableLayoutPanel16.Controls.Add(Me.LabelX13, 3, 1)
        Me.TableLayoutPanel16.Controls.Add(Me.lblRozmiar, 1, 0)
        Me.TableLayoutPanel16.Controls.Add(Me.lblGrubosc, 1, 1)
        Me.TableLayoutPanel16.Controls.Add(Me.nud_MarkerRozmiar, 2, 0)
        Me.TableLayoutPanel16.Controls.Add(Me.LabelX18, 3, 0)
        Me.TableLayoutPanel16.Controls.Add(Me.nud_MarkerGrubosc, 2, 1)
        Me.TableLayoutPanel16.Controls.Add(Me.chb_RysujPoleOchronne, 4, 0)
        Me.TableLayoutPanel16.Name = "TableLayoutPanel16"
        '
        'LabelX13
        '
        Me.LabelX13.BackColor = System.Drawing.Color.Black
        Me.LabelX13.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        resources.ApplyResources(Me.LabelX13, "LabelX13")
        Me.LabelX13.Name = "LabelX13"
        Me.LabelX13.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.LabelX13.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'lblRozmiar
        '
        resources.ApplyResources(Me.lblRozmiar, "lblRozmiar")
        Me.lblRozmiar.BackColor = System.Drawing.Color.Transparent
        Me.lblRozmiar.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.lblRozmiar.Name = "lblRozmiar"
        Me.lblRozmiar.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.lblRozmiar.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'lblGrubosc
        '
        resources.ApplyResources(Me.lblGrubosc, "lblGrubosc")
        Me.lblGrubosc.BackColor = System.Drawing.Color.Transparent
        Me.lblGrubosc.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.lblGrubosc.Name = "lblGrubosc"
        Me.lblGrubosc.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'LabelX18
        '
        Me.LabelX18.BackColor = System.Drawing.Color.Red
        Me.LabelX18.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        resources.ApplyResources(Me.LabelX18, "LabelX18")
        Me.LabelX18.Name = "LabelX18"
        Me.LabelX18.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.LabelX18.TextAlignment = System.Drawing.StringAlignment.Far
        ToolTip1.SetToolTip(Me.LabelX18, resources.GetString("LabelX18.ToolTip"))
        '
        'chb_RysujPoleOchronne
        '
        resources.ApplyResources(Me.chb_RysujPoleOchronne, "chb_RysujPoleOchronne")
        Me.chb_RysujPoleOchronne.Name = "chb_RysujPoleOchronne"
        ToolTip1.SetToolTip(Me.chb_RysujPoleOchronne, resources.GetString("chb_RysujPoleOchronne.ToolTip"))
        Me.chb_RysujPoleOchronne.UseVisualStyleBackColor = True
        '
        'GroupPanel4
        '
        Me.GroupPanel4.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(242, Byte), Integer))
        Me.GroupPanel4.CanvasColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(242, Byte), Integer))
        Me.GroupPanel4.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.GroupPanel4.Controls.Add(Me.TableLayoutPanel1)
        Me.GroupPanel4.DisabledBackColor = System.Drawing.Color.Empty
        resources.ApplyResources(Me.GroupPanel4, "GroupPanel4")
        Me.GroupPanel4.DrawTitleBox = False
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
        'TableLayoutPanel1
        '
        resources.ApplyResources(Me.TableLayoutPanel1, "TableLayoutPanel1")
        Me.TableLayoutPanel1.Controls.Add(Me.lblMarkerE, 4, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.lblMarkerD, 3, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.lblMarkerC, 2, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.lblMarkerB, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.chbMarkerA, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.chbMarkerE, 4, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.chbMarkerB, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.chbMarkerD, 3, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.chbMarkerC, 2, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.lblMarkerA, 0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        '
        'lblMarkerE
        '
        resources.ApplyResources(Me.lblMarkerE, "lblMarkerE")
        Me.lblMarkerE.Name = "lblMarkerE"
        '
        'lblMarkerD
        '
        resources.ApplyResources(Me.lblMarkerD, "lblMarkerD")
        Me.lblMarkerD.Name = "lblMarkerD"
        '
        'lblMarkerC
        '
        resources.ApplyResources(Me.lblMarkerC, "lblMarkerC")
        Me.lblMarkerC.Name = "lblMarkerC"
        '
        'lblMarkerB
        '
        resources.ApplyResources(Me.lblMarkerB, "lblMarkerB")
        Me.lblMarkerB.Name = "lblMarkerB"
        '
        'chbMarkerA
        '
        Me.chbMarkerA.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.chbMarkerA.CheckBoxImageChecked = Global.My.Resources.Resources.m2
        Me.chbMarkerA.CheckBoxImageUnChecked = Global.My.Resources.Resources.m2off
        Me.chbMarkerA.CheckBoxPosition = DevComponents.DotNetBar.eCheckBoxPosition.Left
        Me.chbMarkerA.CheckBoxStyle = DevComponents.DotNetBar.eCheckBoxStyle.ImageAndText
        Me.chbMarkerA.Checked = True
        Me.chbMarkerA.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chbMarkerA.CheckValue = ""
        resources.ApplyResources(Me.chbMarkerA, "chbMarkerA")
        Me.chbMarkerA.FocusCuesEnabled = False
        Me.chbMarkerA.Name = "chbMarkerA"
        Me.chbMarkerA.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        '
        'chbMarkerE
        '
        Me.chbMarkerE.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.chbMarkerE.CheckBoxImageChecked = Global.My.Resources.Resources.m5
        Me.chbMarkerE.CheckBoxImageUnChecked = Global.My.Resources.Resources.m5off
        Me.chbMarkerE.CheckBoxPosition = DevComponents.DotNetBar.eCheckBoxPosition.Left
        Me.chbMarkerE.CheckBoxStyle = DevComponents.DotNetBar.eCheckBoxStyle.ImageAndText
        resources.ApplyResources(Me.chbMarkerE, "chbMarkerE")
        Me.chbMarkerE.FocusCuesEnabled = False
        Me.chbMarkerE.Name = "chbMarkerE"
        Me.chbMarkerE.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        '
        'chbMarkerB
        '
        Me.chbMarkerB.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.chbMarkerB.CheckBoxImageChecked = Global.My.Resources.Resources.m1
        Me.chbMarkerB.CheckBoxImageUnChecked = Global.My.Resources.Resources.m1off
        Me.chbMarkerB.CheckBoxPosition = DevComponents.DotNetBar.eCheckBoxPosition.Left
        Me.chbMarkerB.CheckBoxStyle = DevComponents.DotNetBar.eCheckBoxStyle.ImageAndText
        resources.ApplyResources(Me.chbMarkerB, "chbMarkerB")
        Me.chbMarkerB.FocusCuesEnabled = False
        Me.chbMarkerB.Name = "chbMarkerB"
        Me.chbMarkerB.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        '
        'chbMarkerD
        '
        Me.chbMarkerD.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.chbMarkerD.CheckBoxImageChecked = Global.My.Resources.Resources.m4
        Me.chbMarkerD.CheckBoxImageUnChecked = Global.My.Resources.Resources.m4off
        Me.chbMarkerD.CheckBoxPosition = DevComponents.DotNetBar.eCheckBoxPosition.Left
        Me.chbMarkerD.CheckBoxStyle = DevComponents.DotNetBar.eCheckBoxStyle.ImageAndText
        resources.ApplyResources(Me.chbMarkerD, "chbMarkerD")
        Me.chbMarkerD.FocusCuesEnabled = False
        Me.chbMarkerD.Name = "chbMarkerD"
        Me.chbMarkerD.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        '
        'chbMarkerC
        '
        Me.chbMarkerC.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.chbMarkerC.CheckBoxImageChecked = Global.My.Resources.Resources.m3
        Me.chbMarkerC.CheckBoxImageUnChecked = Global.My.Resources.Resources.m3off
        Me.chbMarkerC.CheckBoxPosition = DevComponents.DotNetBar.eCheckBoxPosition.Left
        Me.chbMarkerC.CheckBoxStyle = DevComponents.DotNetBar.eCheckBoxStyle.ImageAndText
        resources.ApplyResources(Me.chbMarkerC, "chbMarkerC")
        Me.chbMarkerC.FocusCuesEnabled = False
        Me.chbMarkerC.Name = "chbMarkerC"
        Me.chbMarkerC.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        '
        'lblMarkerA
        '
        resources.ApplyResources(Me.lblMarkerA, "lblMarkerA")
        Me.lblMarkerA.Name = "lblMarkerA"
        '
        'sb_PosrednieKrotkie
        '
        Me.sb_PosrednieKrotkie.BackColor = System.Drawing.Color.Transparent
        Me.sb_PosrednieKrotkie.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.sb_PosrednieKrotkie.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.sb_PosrednieKrotkie, "sb_PosrednieKrotkie")
        Me.sb_PosrednieKrotkie.Name = "sb_PosrednieKrotkie"
        Me.sb_PosrednieKrotkie.ReadOnlyMarkerColor = System.Drawing.Color.Empty
        Me.sb_PosrednieKrotkie.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        '
        'GP_ilosc_markerow
        '
        Me.GP_ilosc_markerow.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(242, Byte), Integer))
        Me.GP_ilosc_markerow.CanvasColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(242, Byte), Integer))
        Me.GP_ilosc_markerow.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.GP_ilosc_markerow.Controls.Add(Me.tlp_LiczbaMarkerow)
        Me.GP_ilosc_markerow.DisabledBackColor = System.Drawing.Color.Empty
        resources.ApplyResources(Me.GP_ilosc_markerow, "GP_ilosc_markerow")
        Me.GP_ilosc_markerow.DrawTitleBox = False
        Me.GP_ilosc_markerow.Name = "GP_ilosc_markerow"
        '
        '
        '
        Me.GP_ilosc_markerow.Style.BackColorGradientAngle = 90
        Me.GP_ilosc_markerow.Style.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GP_ilosc_markerow.Style.BorderBottomWidth = 1
        Me.GP_ilosc_markerow.Style.BorderColor = System.Drawing.Color.Gray
        Me.GP_ilosc_markerow.Style.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GP_ilosc_markerow.Style.BorderLeftWidth = 1
        Me.GP_ilosc_markerow.Style.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GP_ilosc_markerow.Style.BorderRightWidth = 1
        Me.GP_ilosc_markerow.Style.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GP_ilosc_markerow.Style.BorderTopWidth = 1
        Me.GP_ilosc_markerow.Style.CornerDiameter = 4
        Me.GP_ilosc_markerow.Style.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.GP_ilosc_markerow.Style.TextAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Center
        Me.GP_ilosc_markerow.Style.TextColor = System.Drawing.Color.Gray
        Me.GP_ilosc_markerow.Style.TextLineAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Near
        '
        '
        '
        Me.GP_ilosc_markerow.StyleMouseDown.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        '
        '
        Me.GP_ilosc_markerow.StyleMouseOver.BorderColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(130, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.GP_ilosc_markerow.StyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        'tlp_LiczbaMarkerow
        '
        resources.ApplyResources(Me.tlp_LiczbaMarkerow, "tlp_LiczbaMarkerow")
        Me.tlp_LiczbaMarkerow.Controls.Add(Me.LabelX11, 1, 0)
        Me.tlp_LiczbaMarkerow.Controls.Add(Me.nud_LiczbaOsXDolna, 5, 0)
        Me.tlp_LiczbaMarkerow.Controls.Add(Me.LabelX17, 4, 0)
        Me.tlp_LiczbaMarkerow.Controls.Add(Me.nud_LiczbaOsXGorna, 2, 0)
        Me.tlp_LiczbaMarkerow.Name = "tlp_LiczbaMarkerow"
        '
        'LabelX11
        '
        resources.ApplyResources(Me.LabelX11, "LabelX11")
        Me.LabelX11.BackColor = System.Drawing.Color.Transparent
        Me.LabelX11.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX11.Name = "LabelX11"
        Me.LabelX11.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.LabelX11.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'LabelX17
        '
        resources.ApplyResources(Me.LabelX17, "LabelX17")
        Me.LabelX17.BackColor = System.Drawing.Color.Transparent
        Me.LabelX17.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX17.Name = "LabelX17"
        Me.LabelX17.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'btn_MarkerKolor
        '
        Me.btn_MarkerKolor.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btn_MarkerKolor.BackColor = System.Drawing.Color.Transparent
        Me.btn_MarkerKolor.Checked = True
        Me.btn_MarkerKolor.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        resources.ApplyResources(Me.btn_MarkerKolor, "btn_MarkerKolor")
        Me.btn_MarkerKolor.Name = "btn_MarkerKolor"
        Me.btn_MarkerKolor.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor()
        Me.btn_MarkerKolor.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.btn_MarkerKolor.Symbol = ""
        Me.btn_MarkerKolor.SymbolSize = 12.0!
        '
        'TableLayoutPanel18
        '
        resources.ApplyResources(Me.TableLayoutPanel18, "TableLayoutPanel18")
        Me.TableLayoutPanel18.Controls.Add(Me.tlp_NakladanePDF, 0, 0)
        Me.TableLayoutPanel18.Controls.Add(Me.TableLayoutPanel19, 0, 1)
        Me.TableLayoutPanel18.Name = "TableLayoutPanel18"
        '
        'tlp_NakladanePDF
        '
        resources.ApplyResources(Me.tlp_NakladanePDF, "tlp_NakladanePDF")
        Me.tlp_NakladanePDF.Controls.Add(Me.LabelX4, 1, 0)
        Me.tlp_NakladanePDF.Controls.Add(Me.LabelX8, 2, 0)
        Me.tlp_NakladanePDF.Controls.Add(Me.nud_MarginesCzolowy, 3, 0)
        Me.tlp_NakladanePDF.Controls.Add(Me.LabelX6, 4, 0)
        Me.tlp_NakladanePDF.Controls.Add(Me.LabelX15, 6, 0)
        Me.tlp_NakladanePDF.Controls.Add(Me.nud_MarginesTylny, 7, 0)
        Me.tlp_NakladanePDF.Controls.Add(Me.LabelX12, 8, 0)
        Me.tlp_NakladanePDF.Controls.Add(Me.LabelX10, 9, 0)
        Me.tlp_NakladanePDF.Controls.Add(Me.nud_MarginesLewyPrawy, 10, 0)
        Me.tlp_NakladanePDF.Name = "tlp_NakladanePDF"
        '
        'LabelX4
        '
        resources.ApplyResources(Me.LabelX4, "LabelX4")
        Me.LabelX4.BackColor = System.Drawing.Color.Transparent
        Me.LabelX4.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX4.Name = "LabelX4"
        Me.LabelX4.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.LabelX4.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'LabelX8
        '
        Me.LabelX8.BackColor = System.Drawing.Color.LightSkyBlue
        Me.LabelX8.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        resources.ApplyResources(Me.LabelX8, "LabelX8")
        Me.LabelX8.Name = "LabelX8"
        Me.LabelX8.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.LabelX8.TextAlignment = System.Drawing.StringAlignment.Far
        ToolTip1.SetToolTip(Me.LabelX8, resources.GetString("LabelX8.ToolTip"))
        '
        'nud_MarginesCzolowy
        '
        Me.nud_MarginesCzolowy.DecimalPlaces = 1
        resources.ApplyResources(Me.nud_MarginesCzolowy, "nud_MarginesCzolowy")
        Me.nud_MarginesCzolowy.Maximum = New Decimal(New Integer() {500000, 0, 0, 0})
        Me.nud_MarginesCzolowy.Name = "nud_MarginesCzolowy"
        Me.nud_MarginesCzolowy.Value = New Decimal(New Integer() {20, 0, 0, 0})
        '
        'LabelX6
        '
        resources.ApplyResources(Me.LabelX6, "LabelX6")
        Me.LabelX6.BackColor = System.Drawing.Color.Transparent
        Me.LabelX6.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX6.Name = "LabelX6"
        Me.LabelX6.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.LabelX6.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'LabelX15
        '
        Me.LabelX15.BackColor = System.Drawing.Color.DeepSkyBlue
        Me.LabelX15.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        resources.ApplyResources(Me.LabelX15, "LabelX15")
        Me.LabelX15.Name = "LabelX15"
        Me.LabelX15.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.LabelX15.TextAlignment = System.Drawing.StringAlignment.Far
        ToolTip1.SetToolTip(Me.LabelX15, resources.GetString("LabelX15.ToolTip"))
        '
        'nud_MarginesTylny
        '
        Me.nud_MarginesTylny.DecimalPlaces = 1
        resources.ApplyResources(Me.nud_MarginesTylny, "nud_MarginesTylny")
        Me.nud_MarginesTylny.Maximum = New Decimal(New Integer() {500000, 0, 0, 0})
        Me.nud_MarginesTylny.Name = "nud_MarginesTylny"
        Me.nud_MarginesTylny.Value = New Decimal(New Integer() {80, 0, 0, 0})
        '
        'LabelX12
        '
        resources.ApplyResources(Me.LabelX12, "LabelX12")
        Me.LabelX12.BackColor = System.Drawing.Color.Transparent
        Me.LabelX12.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX12.Name = "LabelX12"
        Me.LabelX12.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.LabelX12.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'LabelX10
        '
        Me.LabelX10.BackColor = System.Drawing.Color.SteelBlue
        Me.LabelX10.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        resources.ApplyResources(Me.LabelX10, "LabelX10")
        Me.LabelX10.Name = "LabelX10"
        Me.LabelX10.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.LabelX10.TextAlignment = System.Drawing.StringAlignment.Far
        ToolTip1.SetToolTip(Me.LabelX10, resources.GetString("LabelX10.ToolTip"))
        '
        'nud_MarginesLewyPrawy
        '
        Me.nud_MarginesLewyPrawy.DecimalPlaces = 1
        resources.ApplyResources(Me.nud_MarginesLewyPrawy, "nud_MarginesLewyPrawy")
        Me.nud_MarginesLewyPrawy.Maximum = New Decimal(New Integer() {500000, 0, 0, 0})
        Me.nud_MarginesLewyPrawy.Name = "nud_MarginesLewyPrawy"
        Me.nud_MarginesLewyPrawy.Value = New Decimal(New Integer() {20, 0, 0, 0})
        '
        'TableLayoutPanel19
        '
        resources.ApplyResources(Me.TableLayoutPanel19, "TableLayoutPanel19")
        Me.TableLayoutPanel19.Controls.Add(Me.LabelX2, 1, 0)
        Me.TableLayoutPanel19.Controls.Add(Me.LabelX16, 2, 0)
        Me.TableLayoutPanel19.Controls.Add(Me.nud_MPDF_X, 3, 0)
        Me.TableLayoutPanel19.Controls.Add(Me.LabelX3, 4, 0)
        Me.TableLayoutPanel19.Controls.Add(Me.LabelX19, 5, 0)
        Me.TableLayoutPanel19.Controls.Add(Me.nud_MPDF_Y, 6, 0)
        Me.TableLayoutPanel19.Name = "TableLayoutPanel19"
        '
        'LabelX2
        '
        resources.ApplyResources(Me.LabelX2, "LabelX2")
        Me.LabelX2.BackColor = System.Drawing.Color.Transparent
        Me.LabelX2.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX2.Name = "LabelX2"
        Me.LabelX2.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.LabelX2.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'LabelX16
        '
        Me.LabelX16.BackColor = System.Drawing.Color.Gold
        Me.LabelX16.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        resources.ApplyResources(Me.LabelX16, "LabelX16")
        Me.LabelX16.Name = "LabelX16"
        Me.LabelX16.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.LabelX16.TextAlignment = System.Drawing.StringAlignment.Far
        ToolTip1.SetToolTip(Me.LabelX16, resources.GetString("LabelX16.ToolTip"))
        '
        'nud_MPDF_X
        '
        Me.nud_MPDF_X.DecimalPlaces = 1
        resources.ApplyResources(Me.nud_MPDF_X, "nud_MPDF_X")
        Me.nud_MPDF_X.Maximum = New Decimal(New Integer() {1000000, 0, 0, 0})
        Me.nud_MPDF_X.Name = "nud_MPDF_X"
        Me.nud_MPDF_X.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'LabelX3
        '
        resources.ApplyResources(Me.LabelX3, "LabelX3")
        Me.LabelX3.BackColor = System.Drawing.Color.Transparent
        Me.LabelX3.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX3.Name = "LabelX3"
        Me.LabelX3.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.LabelX3.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'LabelX19
        '
        Me.LabelX19.BackColor = System.Drawing.Color.Goldenrod
        Me.LabelX19.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        resources.ApplyResources(Me.LabelX19, "LabelX19")
        Me.LabelX19.Name = "LabelX19"
        Me.LabelX19.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.LabelX19.TextAlignment = System.Drawing.StringAlignment.Far
        ToolTip1.SetToolTip(Me.LabelX19, resources.GetString("LabelX19.ToolTip"))
        '
        'nud_MPDF_Y
        '
        Me.nud_MPDF_Y.DecimalPlaces = 1
        resources.ApplyResources(Me.nud_MPDF_Y, "nud_MPDF_Y")
        Me.nud_MPDF_Y.Maximum = New Decimal(New Integer() {1000000, 0, 0, 0})
        Me.nud_MPDF_Y.Name = "nud_MPDF_Y"
        Me.nud_MPDF_Y.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'ItemContainer2
        '
        Me.ItemContainer2.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ItemContainer2.Name = "ItemContainer2"
        Me.ItemContainer2.TitleStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        'ItemContainer1
        '
        Me.ItemContainer1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ItemContainer1.Name = "ItemContainer1"
        Me.ItemContainer1.TitleStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        'gp_Podglad
        '
        Me.gp_Podglad.BackColor = System.Drawing.Color.FromArgb(CType(CType(45, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(48, Byte), Integer))
        Me.gp_Podglad.CanvasColor = System.Drawing.Color.FromArgb(CType(CType(45, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(48, Byte), Integer))
        Me.gp_Podglad.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.gp_Podglad.Controls.Add(Me.TableLayoutPanel10)
        Me.gp_Podglad.DisabledBackColor = System.Drawing.Color.Empty
        resources.ApplyResources(Me.gp_Podglad, "gp_Podglad")
        Me.gp_Podglad.DrawTitleBox = False
        Me.gp_Podglad.Name = "gp_Podglad"
        '
        '
        '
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
        '
        '
        '
        Me.gp_Podglad.StyleMouseDown.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        '
        '
        Me.gp_Podglad.StyleMouseOver.BorderColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(130, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.gp_Podglad.StyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        'TableLayoutPanel10
        '
        resources.ApplyResources(Me.TableLayoutPanel10, "TableLayoutPanel10")
        Me.TableLayoutPanel10.Controls.Add(Me.tlp_ZoomViewer, 0, 0)
        Me.TableLayoutPanel10.Controls.Add(Me.Viewer, 0, 1)
        Me.TableLayoutPanel10.Name = "TableLayoutPanel10"
        '
        'tlp_ZoomViewer
        '
        resources.ApplyResources(Me.tlp_ZoomViewer, "tlp_ZoomViewer")
        Me.tlp_ZoomViewer.Controls.Add(Me.Lbl_IloscStron, 15, 0)
        Me.tlp_ZoomViewer.Controls.Add(Me.nud_Filepage, 14, 0)
        Me.tlp_ZoomViewer.Controls.Add(Me.LabelX1, 13, 0)
        Me.tlp_ZoomViewer.Controls.Add(Me.btn_ViewerSzerokosc, 2, 0)
        Me.tlp_ZoomViewer.Controls.Add(Me.btn_ViewerFit, 1, 0)
        Me.tlp_ZoomViewer.Controls.Add(Me.btn_ViewerWysokosc, 3, 0)
        Me.tlp_ZoomViewer.Controls.Add(Me.btn_Zoom100, 4, 0)
        Me.tlp_ZoomViewer.Controls.Add(Me.btn_ZoomPlus30, 5, 0)
        Me.tlp_ZoomViewer.Controls.Add(Me.btn_ZoomMinus30, 6, 0)
        Me.tlp_ZoomViewer.Controls.Add(Me.btn_WorkMode, 7, 0)
        Me.tlp_ZoomViewer.Controls.Add(Me.btn_Lupka, 8, 0)
        Me.tlp_ZoomViewer.Controls.Add(Me.btn_PaskiPrzewijania, 10, 0)
        Me.tlp_ZoomViewer.Controls.Add(Me.btn_SIATKA, 9, 0)
        Me.tlp_ZoomViewer.Controls.Add(Me.Button_PodgladTrue, 11, 0)
        Me.tlp_ZoomViewer.Name = "tlp_ZoomViewer"
        '
        'Lbl_IloscStron
        '
        resources.ApplyResources(Me.Lbl_IloscStron, "Lbl_IloscStron")
        Me.Lbl_IloscStron.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.Lbl_IloscStron.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Lbl_IloscStron.Name = "Lbl_IloscStron"
        Me.Lbl_IloscStron.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        '
        'nud_Filepage
        '
        resources.ApplyResources(Me.nud_Filepage, "nud_Filepage")
        Me.nud_Filepage.Maximum = New Decimal(New Integer() {1000000, 0, 0, 0})
        Me.nud_Filepage.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nud_Filepage.Name = "nud_Filepage"
        Me.nud_Filepage.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'LabelX1
        '
        resources.ApplyResources(Me.LabelX1, "LabelX1")
        Me.LabelX1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelX1.Name = "LabelX1"
        Me.LabelX1.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.LabelX1.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'btn_ViewerSzerokosc
        '
        Me.btn_ViewerSzerokosc.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btn_ViewerSzerokosc.AntiAlias = True
        Me.btn_ViewerSzerokosc.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.btn_ViewerSzerokosc.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.btn_ViewerSzerokosc, "btn_ViewerSzerokosc")
        Me.btn_ViewerSzerokosc.FocusCuesEnabled = False
        Me.btn_ViewerSzerokosc.Image = CType(resources.GetObject("btn_ViewerSzerokosc.Image"), System.Drawing.Image)
        Me.btn_ViewerSzerokosc.ImageAlt = CType(resources.GetObject("btn_ViewerSzerokosc.ImageAlt"), System.Drawing.Image)
        Me.btn_ViewerSzerokosc.Name = "btn_ViewerSzerokosc"
        Me.btn_ViewerSzerokosc.ShowSubItems = False
        Me.btn_ViewerSzerokosc.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.btn_ViewerSzerokosc.SymbolSize = 12.0!
        '
        'btn_ViewerFit
        '
        Me.btn_ViewerFit.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btn_ViewerFit.AntiAlias = True
        Me.btn_ViewerFit.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.btn_ViewerFit.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.btn_ViewerFit, "btn_ViewerFit")
        Me.btn_ViewerFit.FocusCuesEnabled = False
        Me.btn_ViewerFit.Image = CType(resources.GetObject("btn_ViewerFit.Image"), System.Drawing.Image)
        Me.btn_ViewerFit.ImageAlt = CType(resources.GetObject("btn_ViewerFit.ImageAlt"), System.Drawing.Image)
        Me.btn_ViewerFit.Name = "btn_ViewerFit"
        Me.btn_ViewerFit.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor()
        Me.btn_ViewerFit.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.btn_ViewerFit.SymbolSize = 12.0!
        '
        'btn_ViewerWysokosc
        '
        Me.btn_ViewerWysokosc.AccessibleRole = System.Windows.Forms.AccessibleRole.CheckButton
        Me.btn_ViewerWysokosc.AntiAlias = True
        Me.btn_ViewerWysokosc.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.btn_ViewerWysokosc.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.btn_ViewerWysokosc, "btn_ViewerWysokosc")
        Me.btn_ViewerWysokosc.FocusCuesEnabled = False
        Me.btn_ViewerWysokosc.Image = CType(resources.GetObject("btn_ViewerWysokosc.Image"), System.Drawing.Image)
        Me.btn_ViewerWysokosc.ImageAlt = CType(resources.GetObject("btn_ViewerWysokosc.ImageAlt"), System.Drawing.Image)
        Me.btn_ViewerWysokosc.Name = "btn_ViewerWysokosc"
        Me.btn_ViewerWysokosc.ShowSubItems = False
        Me.btn_ViewerWysokosc.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.btn_ViewerWysokosc.SymbolSize = 12.0!
        '
        'btn_Zoom100
        '
        Me.btn_Zoom100.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btn_Zoom100.AntiAlias = True
        Me.btn_Zoom100.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.btn_Zoom100.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.btn_Zoom100, "btn_Zoom100")
        Me.btn_Zoom100.FocusCuesEnabled = False
        Me.btn_Zoom100.Image = CType(resources.GetObject("btn_Zoom100.Image"), System.Drawing.Image)
        Me.btn_Zoom100.ImageAlt = CType(resources.GetObject("btn_Zoom100.ImageAlt"), System.Drawing.Image)
        Me.btn_Zoom100.Name = "btn_Zoom100"
        Me.btn_Zoom100.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor()
        Me.btn_Zoom100.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.btn_Zoom100.SymbolSize = 12.0!
        '
        'btn_ZoomPlus30
        '
        Me.btn_ZoomPlus30.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btn_ZoomPlus30.AntiAlias = True
        Me.btn_ZoomPlus30.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.btn_ZoomPlus30.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.btn_ZoomPlus30, "btn_ZoomPlus30")
        Me.btn_ZoomPlus30.FocusCuesEnabled = False
        Me.btn_ZoomPlus30.Image = CType(resources.GetObject("btn_ZoomPlus30.Image"), System.Drawing.Image)
        Me.btn_ZoomPlus30.ImageAlt = CType(resources.GetObject("btn_ZoomPlus30.ImageAlt"), System.Drawing.Image)
        Me.btn_ZoomPlus30.Name = "btn_ZoomPlus30"
        Me.btn_ZoomPlus30.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor()
        Me.btn_ZoomPlus30.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.btn_ZoomPlus30.SymbolSize = 12.0!
        ToolTip1.SetToolTip(Me.btn_ZoomPlus30, resources.GetString("btn_ZoomPlus30.ToolTip"))
        '
        'btn_ZoomMinus30
        '
        Me.btn_ZoomMinus30.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btn_ZoomMinus30.AntiAlias = True
        Me.btn_ZoomMinus30.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.btn_ZoomMinus30.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.btn_ZoomMinus30, "btn_ZoomMinus30")
        Me.btn_ZoomMinus30.FocusCuesEnabled = False
        Me.btn_ZoomMinus30.Image = CType(resources.GetObject("btn_ZoomMinus30.Image"), System.Drawing.Image)
        Me.btn_ZoomMinus30.ImageAlt = CType(resources.GetObject("btn_ZoomMinus30.ImageAlt"), System.Drawing.Image)
        Me.btn_ZoomMinus30.Name = "btn_ZoomMinus30"
        Me.btn_ZoomMinus30.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor()
        Me.btn_ZoomMinus30.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.btn_ZoomMinus30.SymbolSize = 12.0!
        ToolTip1.SetToolTip(Me.btn_ZoomMinus30, resources.GetString("btn_ZoomMinus30.ToolTip"))
        '
        'btn_WorkMode
        '
        Me.btn_WorkMode.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btn_WorkMode.AntiAlias = True
        Me.btn_WorkMode.AutoCheckOnClick = True
        Me.btn_WorkMode.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.btn_WorkMode.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.btn_WorkMode, "btn_WorkMode")
        Me.btn_WorkMode.FocusCuesEnabled = False
        Me.btn_WorkMode.Image = CType(resources.GetObject("btn_WorkMode.Image"), System.Drawing.Image)
        Me.btn_WorkMode.ImageAlt = CType(resources.GetObject("btn_WorkMode.ImageAlt"), System.Drawing.Image)
        Me.btn_WorkMode.Name = "btn_WorkMode"
        Me.btn_WorkMode.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.btn_WorkMode.SymbolSize = 12.0!
        '
        'btn_Lupka
        '
        Me.btn_Lupka.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btn_Lupka.AntiAlias = True
        Me.btn_Lupka.AutoCheckOnClick = True
        Me.btn_Lupka.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.btn_Lupka.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.btn_Lupka, "btn_Lupka")
        Me.btn_Lupka.FocusCuesEnabled = False
        Me.btn_Lupka.Image = CType(resources.GetObject("btn_Lupka.Image"), System.Drawing.Image)
        Me.btn_Lupka.ImageAlt = CType(resources.GetObject("btn_Lupka.ImageAlt"), System.Drawing.Image)
        Me.btn_Lupka.Name = "btn_Lupka"
        Me.btn_Lupka.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.btn_Lupka.SymbolSize = 12.0!
        '
        'btn_PaskiPrzewijania
        '
        Me.btn_PaskiPrzewijania.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btn_PaskiPrzewijania.AntiAlias = True
        Me.btn_PaskiPrzewijania.AutoCheckOnClick = True
        Me.btn_PaskiPrzewijania.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.btn_PaskiPrzewijania.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.btn_PaskiPrzewijania, "btn_PaskiPrzewijania")
        Me.btn_PaskiPrzewijania.FocusCuesEnabled = False
        Me.btn_PaskiPrzewijania.Image = CType(resources.GetObject("btn_PaskiPrzewijania.Image"), System.Drawing.Image)
        Me.btn_PaskiPrzewijania.ImageAlt = CType(resources.GetObject("btn_PaskiPrzewijania.ImageAlt"), System.Drawing.Image)
        Me.btn_PaskiPrzewijania.Name = "btn_PaskiPrzewijania"
        Me.btn_PaskiPrzewijania.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.btn_PaskiPrzewijania.SymbolSize = 12.0!
        ToolTip1.SetToolTip(Me.btn_PaskiPrzewijania, resources.GetString("btn_PaskiPrzewijania.ToolTip"))
        '
        'btn_SIATKA
        '
        Me.btn_SIATKA.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btn_SIATKA.AntiAlias = True
        Me.btn_SIATKA.AutoCheckOnClick = True
        Me.btn_SIATKA.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.btn_SIATKA.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.btn_SIATKA, "btn_SIATKA")
        Me.btn_SIATKA.FocusCuesEnabled = False
        Me.btn_SIATKA.Image = CType(resources.GetObject("btn_SIATKA.Image"), System.Drawing.Image)
        Me.btn_SIATKA.ImageAlt = CType(resources.GetObject("btn_SIATKA.ImageAlt"), System.Drawing.Image)
        Me.btn_SIATKA.Name = "btn_SIATKA"
        Me.btn_SIATKA.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.btn_SIATKA.SymbolSize = 12.0!
        '
        'Button_PodgladTrue
        '
        Me.Button_PodgladTrue.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.Button_PodgladTrue.AntiAlias = True
        Me.Button_PodgladTrue.AutoCheckOnClick = True
        Me.Button_PodgladTrue.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.Button_PodgladTrue.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.Button_PodgladTrue, "Button_PodgladTrue")
        Me.Button_PodgladTrue.FocusCuesEnabled = False
        Me.Button_PodgladTrue.Image = CType(resources.GetObject("Button_PodgladTrue.Image"), System.Drawing.Image)
        Me.Button_PodgladTrue.ImageAlt = CType(resources.GetObject("Button_PodgladTrue.ImageAlt"), System.Drawing.Image)
        Me.Button_PodgladTrue.Name = "Button_PodgladTrue"
        Me.Button_PodgladTrue.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.Button_PodgladTrue.SymbolSize = 13.0!
        '
        'Viewer
        '
        Me.Viewer.BackColor = System.Drawing.Color.FromArgb(CType(CType(86, Byte), Integer), CType(CType(86, Byte), Integer), CType(CType(86, Byte), Integer))
        Me.Viewer.DisplayUnit = ceTe.DynamicPDF.Viewer.Units.Point
        resources.ApplyResources(Me.Viewer, "Viewer")
        Me.Viewer.FocusBorderColor = System.Drawing.Color.Transparent
        Me.Viewer.FocusBorderWidth = 0
        Me.Viewer.InitialOrientation = Nothing
        Me.Viewer.InitialPage = New System.Nullable(Of Integer)(CType(1, Integer))
        Me.Viewer.InitialPageMode = New System.Nullable(Of ceTe.DynamicPDF.Viewer.PageDisplayMode)(CType(ceTe.DynamicPDF.Viewer.PageDisplayMode.SinglePage, ceTe.DynamicPDF.Viewer.PageDisplayMode))
        Me.Viewer.InitialVisibleNavigationPane = New System.Nullable(Of ceTe.DynamicPDF.Viewer.NavigationPane)(CType(ceTe.DynamicPDF.Viewer.NavigationPane.Hidden, ceTe.DynamicPDF.Viewer.NavigationPane))
        Me.Viewer.InitialZoomMode = New System.Nullable(Of ceTe.DynamicPDF.Viewer.Zoom)(CType(ceTe.DynamicPDF.Viewer.Zoom.FitContent, ceTe.DynamicPDF.Viewer.Zoom))
        Me.Viewer.InitialZoomPercent = Nothing
        Me.Viewer.Name = "Viewer"
        Me.Viewer.NavigationPanelWidth = 245
        Me.Viewer.PageColor = System.Drawing.Color.White
        Me.Viewer.RightToLeftText = Nothing
        Me.Viewer.ShowBookmarkIcon = False
        Me.Viewer.ShowHorizontalScrollbar = False
        Me.Viewer.ShowNavigationPanel = False
        Me.Viewer.ShowStatusBar = False
        Me.Viewer.ShowThumbnailIcon = False
        Me.Viewer.ShowToolbar = False
        Me.Viewer.ShowToolStrip = False
        Me.Viewer.ShowVerticalScrollbar = False
        Me.Viewer.TextSelectionColor = System.Drawing.Color.Empty
        Me.Viewer.VisibleNavigationPane = ceTe.DynamicPDF.Viewer.NavigationPane.Hidden
        '
        'ExPanelMarker
        '
        Me.ExPanelMarker.CanvasColor = System.Drawing.SystemColors.Control
        Me.ExPanelMarker.CollapseDirection = DevComponents.DotNetBar.eCollapseDirection.TopToBottom
        Me.ExPanelMarker.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.ExPanelMarker.Controls.Add(Me.TableLayoutPanel17)
        Me.ExPanelMarker.DisabledBackColor = System.Drawing.Color.Empty
        resources.ApplyResources(Me.ExPanelMarker, "ExPanelMarker")
        Me.ExPanelMarker.Expanded = False
        Me.ExPanelMarker.ExpandedBounds = New System.Drawing.Rectangle(5, 9, 376, 464)
        Me.ExPanelMarker.ExpandOnTitleClick = True
        Me.ExPanelMarker.HideControlsWhenCollapsed = True
        Me.ExPanelMarker.Name = "ExPanelMarker"
        '
        '
        '
        Me.ExPanelMarker.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.ExPanelMarker.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemPressedBackground
        Me.ExPanelMarker.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.ExPanelMarker.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemText
        Me.ExPanelMarker.Style.GradientAngle = 90
        '
        '
        '
        Me.ExPanelMarker.TitleStyle.Alignment = System.Drawing.StringAlignment.Center
        Me.ExPanelMarker.TitleStyle.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemPressedBackground
        Me.ExPanelMarker.TitleStyle.Border = DevComponents.DotNetBar.eBorderType.RaisedInner
        Me.ExPanelMarker.TitleStyle.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemPressedBorder
        Me.ExPanelMarker.TitleStyle.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemPressedText
        Me.ExPanelMarker.TitleStyle.GradientAngle = 90
        '
        'ExPanelMarginesy
        '
        Me.ExPanelMarginesy.CanvasColor = System.Drawing.SystemColors.Control
        Me.ExPanelMarginesy.CollapseDirection = DevComponents.DotNetBar.eCollapseDirection.TopToBottom
        Me.ExPanelMarginesy.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.ExPanelMarginesy.Controls.Add(Me.TableLayoutPanel18)
        Me.ExPanelMarginesy.DisabledBackColor = System.Drawing.Color.Empty
        resources.ApplyResources(Me.ExPanelMarginesy, "ExPanelMarginesy")
        Me.ExPanelMarginesy.ExpandOnTitleClick = True
        Me.ExPanelMarginesy.HideControlsWhenCollapsed = True
        Me.ExPanelMarginesy.Name = "ExPanelMarginesy"
        '
        '
        '
        Me.ExPanelMarginesy.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.ExPanelMarginesy.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemPressedBackground
        Me.ExPanelMarginesy.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.ExPanelMarginesy.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemText
        Me.ExPanelMarginesy.Style.GradientAngle = 90
        '
        '
        '
        Me.ExPanelMarginesy.TitleStyle.Alignment = System.Drawing.StringAlignment.Center
        Me.ExPanelMarginesy.TitleStyle.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemPressedBackground
        Me.ExPanelMarginesy.TitleStyle.Border = DevComponents.DotNetBar.eBorderType.RaisedInner
        Me.ExPanelMarginesy.TitleStyle.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemPressedBorder
        Me.ExPanelMarginesy.TitleStyle.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemPressedText
        Me.ExPanelMarginesy.TitleStyle.GradientAngle = 90
        '
        'TableLayoutPanel4
        '
        resources.ApplyResources(Me.TableLayoutPanel4, "TableLayoutPanel4")
        Me.TableLayoutPanel4.Controls.Add(Me.GP_RozmiarNettoStrony, 1, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.gp_Podglad, 0, 0)
        Me.TableLayoutPanel4.Name = "TableLayoutPanel4"
        '
        'GP_RozmiarNettoStrony
        '
        Me.GP_RozmiarNettoStrony.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(242, Byte), Integer))
        Me.GP_RozmiarNettoStrony.CanvasColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(242, Byte), Integer))
        Me.GP_RozmiarNettoStrony.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.GP_RozmiarNettoStrony.Controls.Add(Me.ExPanelObroty)
        Me.GP_RozmiarNettoStrony.Controls.Add(Me.ExPanelSkalowanie)
        Me.GP_RozmiarNettoStrony.Controls.Add(Me.ExPanelMarker)
        Me.GP_RozmiarNettoStrony.Controls.Add(Me.ExPanelMarginesy)
        Me.GP_RozmiarNettoStrony.Controls.Add(Me.ButtonX_Otworz)
        Me.GP_RozmiarNettoStrony.Controls.Add(Me.TableLayoutPanel7)
        Me.GP_RozmiarNettoStrony.DisabledBackColor = System.Drawing.Color.Empty
        resources.ApplyResources(Me.GP_RozmiarNettoStrony, "GP_RozmiarNettoStrony")
        Me.GP_RozmiarNettoStrony.DrawTitleBox = False
        Me.GP_RozmiarNettoStrony.Name = "GP_RozmiarNettoStrony"
        '
        '
        '
        Me.GP_RozmiarNettoStrony.Style.BackColorGradientAngle = 90
        Me.GP_RozmiarNettoStrony.Style.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GP_RozmiarNettoStrony.Style.BorderBottomWidth = 1
        Me.GP_RozmiarNettoStrony.Style.BorderColor = System.Drawing.Color.Gray
        Me.GP_RozmiarNettoStrony.Style.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GP_RozmiarNettoStrony.Style.BorderLeftWidth = 1
        Me.GP_RozmiarNettoStrony.Style.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GP_RozmiarNettoStrony.Style.BorderRightWidth = 1
        Me.GP_RozmiarNettoStrony.Style.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GP_RozmiarNettoStrony.Style.BorderTopWidth = 1
        Me.GP_RozmiarNettoStrony.Style.CornerDiameter = 4
        Me.GP_RozmiarNettoStrony.Style.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.GP_RozmiarNettoStrony.Style.TextAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Center
        Me.GP_RozmiarNettoStrony.Style.TextColor = System.Drawing.Color.Gray
        Me.GP_RozmiarNettoStrony.Style.TextLineAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Near
        '
        '
        '
        Me.GP_RozmiarNettoStrony.StyleMouseDown.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        '
        '
        Me.GP_RozmiarNettoStrony.StyleMouseOver.BorderColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(130, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.GP_RozmiarNettoStrony.StyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        'ExPanelObroty
        '
        Me.ExPanelObroty.CanvasColor = System.Drawing.SystemColors.Control
        Me.ExPanelObroty.CollapseDirection = DevComponents.DotNetBar.eCollapseDirection.TopToBottom
        Me.ExPanelObroty.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ExPanelObroty.Controls.Add(Me.TableLayoutPanel15)
        Me.ExPanelObroty.DisabledBackColor = System.Drawing.Color.Empty
        resources.ApplyResources(Me.ExPanelObroty, "ExPanelObroty")
        Me.ExPanelObroty.ExpandOnTitleClick = True
        Me.ExPanelObroty.HideControlsWhenCollapsed = True
        Me.ExPanelObroty.Name = "ExPanelObroty"
        '
        '
        '
        Me.ExPanelObroty.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.ExPanelObroty.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemPressedBackground
        Me.ExPanelObroty.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.ExPanelObroty.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemText
        Me.ExPanelObroty.Style.GradientAngle = 90
        '
        '
        '
        Me.ExPanelObroty.TitleStyle.Alignment = System.Drawing.StringAlignment.Center
        Me.ExPanelObroty.TitleStyle.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemPressedBackground
        Me.ExPanelObroty.TitleStyle.Border = DevComponents.DotNetBar.eBorderType.RaisedInner
        Me.ExPanelObroty.TitleStyle.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemPressedBorder
        Me.ExPanelObroty.TitleStyle.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemPressedText
        Me.ExPanelObroty.TitleStyle.GradientAngle = 90
        '
        'TableLayoutPanel15
        '
        resources.ApplyResources(Me.TableLayoutPanel15, "TableLayoutPanel15")
        Me.TableLayoutPanel15.Controls.Add(Me.GroupBox2, 0, 1)
        Me.TableLayoutPanel15.Controls.Add(Me.GroupBox1, 0, 0)
        Me.TableLayoutPanel15.Name = "TableLayoutPanel15"
        '
        'GroupBox2
        '
        resources.ApplyResources(Me.GroupBox2, "GroupBox2")
        Me.GroupBox2.Controls.Add(Me.TableLayoutPanel9)
        Me.GroupBox2.ForeColor = System.Drawing.Color.DimGray
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.TabStop = False
        '
        'TableLayoutPanel9
        '
        resources.ApplyResources(Me.TableLayoutPanel9, "TableLayoutPanel9")
        Me.TableLayoutPanel9.Controls.Add(Me.rbOut270, 4, 0)
        Me.TableLayoutPanel9.Controls.Add(Me.rbOut180, 3, 0)
        Me.TableLayoutPanel9.Controls.Add(Me.rbOut90, 2, 0)
        Me.TableLayoutPanel9.Controls.Add(Me.rbOut0, 1, 0)
        Me.TableLayoutPanel9.Name = "TableLayoutPanel9"
        '
        'rbOut270
        '
        resources.ApplyResources(Me.rbOut270, "rbOut270")
        Me.rbOut270.Name = "rbOut270"
        Me.rbOut270.UseVisualStyleBackColor = True
        '
        'rbOut180
        '
        resources.ApplyResources(Me.rbOut180, "rbOut180")
        Me.rbOut180.Name = "rbOut180"
        Me.rbOut180.UseVisualStyleBackColor = True
        '
        'rbOut90
        '
        resources.ApplyResources(Me.rbOut90, "rbOut90")
        Me.rbOut90.Name = "rbOut90"
        Me.rbOut90.UseVisualStyleBackColor = True
        '
        'rbOut0
        '
        resources.ApplyResources(Me.rbOut0, "rbOut0")
        Me.rbOut0.Checked = True
        Me.rbOut0.Name = "rbOut0"
        Me.rbOut0.TabStop = True
        Me.rbOut0.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.Controls.Add(Me.TableLayoutPanel25)
        Me.GroupBox1.ForeColor = System.Drawing.Color.DimGray
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabStop = False
        '
        'TableLayoutPanel25
        '
        resources.ApplyResources(Me.TableLayoutPanel25, "TableLayoutPanel25")
        Me.TableLayoutPanel25.Controls.Add(Me.rbIn270, 4, 0)
        Me.TableLayoutPanel25.Controls.Add(Me.rbIn180, 3, 0)
        Me.TableLayoutPanel25.Controls.Add(Me.rbIn90, 2, 0)
        Me.TableLayoutPanel25.Controls.Add(Me.rbIn0, 1, 0)
        Me.TableLayoutPanel25.Name = "TableLayoutPanel25"
        '
        'rbIn270
        '
        resources.ApplyResources(Me.rbIn270, "rbIn270")
        Me.rbIn270.Name = "rbIn270"
        Me.rbIn270.UseVisualStyleBackColor = True
        '
        'rbIn180
        '
        resources.ApplyResources(Me.rbIn180, "rbIn180")
        Me.rbIn180.Name = "rbIn180"
        Me.rbIn180.UseVisualStyleBackColor = True
        '
        'rbIn90
        '
        resources.ApplyResources(Me.rbIn90, "rbIn90")
        Me.rbIn90.Name = "rbIn90"
        Me.rbIn90.UseVisualStyleBackColor = True
        '
        'rbIn0
        '
        resources.ApplyResources(Me.rbIn0, "rbIn0")
        Me.rbIn0.Checked = True
        Me.rbIn0.Name = "rbIn0"
        Me.rbIn0.TabStop = True
        Me.rbIn0.UseVisualStyleBackColor = True
        '
        'ExPanelSkalowanie
        '
        Me.ExPanelSkalowanie.CanvasColor = System.Drawing.SystemColors.Control
        Me.ExPanelSkalowanie.CollapseDirection = DevComponents.DotNetBar.eCollapseDirection.TopToBottom
        Me.ExPanelSkalowanie.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.ExPanelSkalowanie.Controls.Add(Me.TableLayoutPanel2)
        Me.ExPanelSkalowanie.DisabledBackColor = System.Drawing.Color.Empty
        resources.ApplyResources(Me.ExPanelSkalowanie, "ExPanelSkalowanie")
        Me.ExPanelSkalowanie.Expanded = False
        Me.ExPanelSkalowanie.ExpandedBounds = New System.Drawing.Rectangle(5, 304, 376, 137)
        Me.ExPanelSkalowanie.ExpandOnTitleClick = True
        Me.ExPanelSkalowanie.HideControlsWhenCollapsed = True
        Me.ExPanelSkalowanie.Name = "ExPanelSkalowanie"
        '
        '
        '
        Me.ExPanelSkalowanie.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.ExPanelSkalowanie.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemPressedBackground
        Me.ExPanelSkalowanie.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.ExPanelSkalowanie.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemText
        Me.ExPanelSkalowanie.Style.GradientAngle = 90
        '
        '
        '
        Me.ExPanelSkalowanie.TitleStyle.Alignment = System.Drawing.StringAlignment.Center
        Me.ExPanelSkalowanie.TitleStyle.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemPressedBackground
        Me.ExPanelSkalowanie.TitleStyle.Border = DevComponents.DotNetBar.eBorderType.RaisedInner
        Me.ExPanelSkalowanie.TitleStyle.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemPressedBorder
        Me.ExPanelSkalowanie.TitleStyle.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemPressedText
        Me.ExPanelSkalowanie.TitleStyle.GradientAngle = 90
        '
        'TableLayoutPanel2
        '
        resources.ApplyResources(Me.TableLayoutPanel2, "TableLayoutPanel2")
        Me.TableLayoutPanel2.Controls.Add(Me.TableLayoutPanel20, 0, 0)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        '
        'TableLayoutPanel20
        '
        resources.ApplyResources(Me.TableLayoutPanel20, "TableLayoutPanel20")
        Me.TableLayoutPanel20.Controls.Add(Me.sb_Procentowo, 0, 0)
        Me.TableLayoutPanel20.Controls.Add(Me.Tlp_Skalowanie, 0, 1)
        Me.TableLayoutPanel20.Name = "TableLayoutPanel20"
        '
        'sb_Procentowo
        '
        Me.sb_Procentowo.BackColor = System.Drawing.Color.Transparent
        Me.sb_Procentowo.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.sb_Procentowo.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.sb_Procentowo, "sb_Procentowo")
        Me.sb_Procentowo.Name = "sb_Procentowo"
        Me.sb_Procentowo.ReadOnlyMarkerColor = System.Drawing.Color.Empty
        Me.sb_Procentowo.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.sb_Procentowo.Value = True
        Me.sb_Procentowo.ValueObject = ""
        '
        'Tlp_Skalowanie
        '
        resources.ApplyResources(Me.Tlp_Skalowanie, "Tlp_Skalowanie")
        Me.Tlp_Skalowanie.Controls.Add(Me.nud_ProcentWysokosc, 5, 1)
        Me.Tlp_Skalowanie.Controls.Add(Me.PercentHeightLabel, 1, 0)
        Me.Tlp_Skalowanie.Controls.Add(Me.nud_ProcentSzerokosc, 5, 0)
        Me.Tlp_Skalowanie.Controls.Add(Me.LabelSix, 6, 1)
        Me.Tlp_Skalowanie.Controls.Add(Me.nud_WysokoscWartosc, 3, 1)
        Me.Tlp_Skalowanie.Controls.Add(Me.nud_SzerokoscWartosc, 3, 0)
        Me.Tlp_Skalowanie.Controls.Add(Me.LabelFour, 4, 1)
        Me.Tlp_Skalowanie.Controls.Add(Me.LabelThree, 4, 0)
        Me.Tlp_Skalowanie.Controls.Add(Me.LabelFive, 6, 0)
        Me.Tlp_Skalowanie.Controls.Add(Me.LabelTwo, 1, 1)
        Me.Tlp_Skalowanie.Controls.Add(Me.sb_PropSzerokosc, 2, 0)
        Me.Tlp_Skalowanie.Controls.Add(Me.sb_PropWysokosc, 2, 1)
        Me.Tlp_Skalowanie.Name = "Tlp_Skalowanie"
        '
        'nud_ProcentWysokosc
        '
        Me.nud_ProcentWysokosc.DecimalPlaces = 1
        resources.ApplyResources(Me.nud_ProcentWysokosc, "nud_ProcentWysokosc")
        Me.nud_ProcentWysokosc.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.nud_ProcentWysokosc.Maximum = New Decimal(New Integer() {500000, 0, 0, 0})
        Me.nud_ProcentWysokosc.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nud_ProcentWysokosc.Name = "nud_ProcentWysokosc"
        Me.nud_ProcentWysokosc.Value = New Decimal(New Integer() {100, 0, 0, 0})
        '
        'PercentHeightLabel
        '
        resources.ApplyResources(Me.PercentHeightLabel, "L1")
        Me.PercentHeightLabel.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.PercentHeightLabel.ForeColor = System.Drawing.Color.Black
        Me.PercentHeightLabel.Name = "L1"
        Me.PercentHeightLabel.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'nud_ProcentSzerokosc
        '
        Me.nud_ProcentSzerokosc.DecimalPlaces = 1
        resources.ApplyResources(Me.nud_ProcentSzerokosc, "nud_ProcentSzerokosc")
        Me.nud_ProcentSzerokosc.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.nud_ProcentSzerokosc.Maximum = New Decimal(New Integer() {500000, 0, 0, 0})
        Me.nud_ProcentSzerokosc.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nud_ProcentSzerokosc.Name = "nud_ProcentSzerokosc"
        Me.nud_ProcentSzerokosc.Value = New Decimal(New Integer() {100, 0, 0, 0})
        '
        'LabelSix
        '
        resources.ApplyResources(Me.LabelSix, "L6")
        Me.LabelSix.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelSix.ForeColor = System.Drawing.Color.Black
        Me.LabelSix.Name = "L6"
        '
        'nud_WysokoscWartosc
        '
        Me.nud_WysokoscWartosc.DecimalPlaces = 1
        resources.ApplyResources(Me.nud_WysokoscWartosc, "nud_WysokoscWartosc")
        Me.nud_WysokoscWartosc.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.nud_WysokoscWartosc.Maximum = New Decimal(New Integer() {500000, 0, 0, 0})
        Me.nud_WysokoscWartosc.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nud_WysokoscWartosc.Name = "nud_WysokoscWartosc"
        Me.nud_WysokoscWartosc.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'nud_SzerokoscWartosc
        '
        Me.nud_SzerokoscWartosc.DecimalPlaces = 1
        resources.ApplyResources(Me.nud_SzerokoscWartosc, "nud_SzerokoscWartosc")
        Me.nud_SzerokoscWartosc.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.nud_SzerokoscWartosc.Maximum = New Decimal(New Integer() {500000, 0, 0, 0})
        Me.nud_SzerokoscWartosc.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nud_SzerokoscWartosc.Name = "nud_SzerokoscWartosc"
        Me.nud_SzerokoscWartosc.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'LabelFour
        '
        resources.ApplyResources(Me.LabelFour, "L4")
        Me.LabelFour.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelFour.ForeColor = System.Drawing.Color.Black
        Me.LabelFour.Name = "L4"
        '
        'LabelThree
        '
        resources.ApplyResources(Me.LabelThree, "L3")
        Me.LabelThree.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelThree.ForeColor = System.Drawing.Color.Black
        Me.LabelThree.Name = "L3"
        '
        'LabelFive
        '
        resources.ApplyResources(Me.LabelFive, "L5")
        Me.LabelFive.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelFive.ForeColor = System.Drawing.Color.Black
        Me.LabelFive.Name = "L5"
        '
        'LabelTwo
        '
        resources.ApplyResources(Me.LabelTwo, "L2")
        Me.LabelTwo.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelTwo.ForeColor = System.Drawing.Color.Black
        Me.LabelTwo.Name = "L2"
        Me.LabelTwo.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'sb_PropSzerokosc
        '
        Me.sb_PropSzerokosc.BackColor = System.Drawing.Color.Transparent
        Me.sb_PropSzerokosc.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.sb_PropSzerokosc.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.sb_PropSzerokosc, "sb_PropSzerokosc")
        Me.sb_PropSzerokosc.Name = "sb_PropSzerokosc"
        Me.sb_PropSzerokosc.ReadOnlyMarkerColor = System.Drawing.Color.Empty
        Me.sb_PropSzerokosc.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.sb_PropSzerokosc.SwitchWidth = 14
        '
        'sb_PropWysokosc
        '
        Me.sb_PropWysokosc.BackColor = System.Drawing.Color.Transparent
        Me.sb_PropWysokosc.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.sb_PropWysokosc.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.sb_PropWysokosc, "sb_PropWysokosc")
        Me.sb_PropWysokosc.Name = "sb_PropWysokosc"
        Me.sb_PropWysokosc.ReadOnlyMarkerColor = System.Drawing.Color.Empty
        Me.sb_PropWysokosc.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.sb_PropWysokosc.SwitchWidth = 14
        '
        'Dodatkowe_Ploterownica
        '
        Me.AllowDrop = True
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BottomLeftCornerSize = 0
        Me.BottomRightCornerSize = 0
        Me.CaptionFont = New System.Drawing.Font("", 9.0!)
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.TableLayoutPanel4)
        Me.DoubleBuffered = True
        Me.MinimizeBox = False
        Me.Name = "Dodatkowe_Ploterownica"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.TopLeftCornerSize = 0
        Me.TopRightCornerSize = 0
        CType(Me.nud_MarkerRozmiar, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nud_MarkerGrubosc, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nud_LiczbaOsXGorna, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nud_LiczbaOsXDolna, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.TableLayoutPanel3.PerformLayout()
        CType(Me.nud_KrawedzSzerokosc, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupPanel1.ResumeLayout(False)
        Me.TableLayoutPanel5.ResumeLayout(False)
        Me.TableLayoutPanel5.PerformLayout()
        Me.TableLayoutPanel7.ResumeLayout(False)
        Me.TableLayoutPanel17.ResumeLayout(False)
        Me.GroupPanel3.ResumeLayout(False)
        Me.GroupPanel3.PerformLayout()
        Me.TableLayoutPanel16.ResumeLayout(False)
        Me.TableLayoutPanel16.PerformLayout()
        Me.GroupPanel4.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.GP_ilosc_markerow.ResumeLayout(False)
        Me.GP_ilosc_markerow.PerformLayout()
        Me.tlp_LiczbaMarkerow.ResumeLayout(False)
        Me.tlp_LiczbaMarkerow.PerformLayout()
        Me.TableLayoutPanel18.ResumeLayout(False)
        Me.tlp_NakladanePDF.ResumeLayout(False)
        Me.tlp_NakladanePDF.PerformLayout()
        CType(Me.nud_MarginesCzolowy, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nud_MarginesTylny, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nud_MarginesLewyPrawy, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel19.ResumeLayout(False)
        Me.TableLayoutPanel19.PerformLayout()
        CType(Me.nud_MPDF_X, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nud_MPDF_Y, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gp_Podglad.ResumeLayout(False)
        Me.TableLayoutPanel10.ResumeLayout(False)
        Me.tlp_ZoomViewer.ResumeLayout(False)
        Me.tlp_ZoomViewer.PerformLayout()
        CType(Me.nud_Filepage, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ExPanelMarker.ResumeLayout(False)
        Me.ExPanelMarginesy.ResumeLayout(False)
        Me.TableLayoutPanel4.ResumeLayout(False)
        Me.GP_RozmiarNettoStrony.ResumeLayout(False)
        Me.GP_RozmiarNettoStrony.PerformLayout()
        Me.ExPanelObroty.ResumeLayout(False)
        Me.TableLayoutPanel15.ResumeLayout(False)
        Me.TableLayoutPanel15.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.TableLayoutPanel9.ResumeLayout(False)
        Me.TableLayoutPanel9.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.TableLayoutPanel25.ResumeLayout(False)
        Me.TableLayoutPanel25.PerformLayout()
        Me.ExPanelSkalowanie.ResumeLayout(False)
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel20.ResumeLayout(False)
        Me.Tlp_Skalowanie.ResumeLayout(False)
        Me.Tlp_Skalowanie.PerformLayout()
        CType(Me.nud_ProcentWysokosc, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nud_ProcentSzerokosc, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nud_WysokoscWartosc, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nud_SzerokoscWartosc, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
End Namespace
