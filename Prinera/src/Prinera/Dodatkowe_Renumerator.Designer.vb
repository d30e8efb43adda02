Namespace Prinera
Partial Class Dodatkowe_Renumerator
    Inherits DevComponents.DotNetBar.Office2007Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me._components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Dodatkowe_Renumerator))
        Me.PdfDocument1 = New O2S.Components.PDFView4NET.PDFDocument(Me._components)
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.ButtonX_Wykonaj = New DevComponents.DotNetBar.ButtonX()
        Me.Button_Zapisz = New DevComponents.DotNetBar.ButtonItem()
        Me.Button_Przywroc = New DevComponents.DotNetBar.ButtonItem()
        Me.TableLayoutPanel13 = New System.Windows.Forms.TableLayoutPanel()
        Me.ButtonX_Otworz = New DevComponents.DotNetBar.ButtonX()
        Me.ChB_Optymalizacja = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.TableLayoutPanel7 = New System.Windows.Forms.TableLayoutPanel()
        Me.ItemContainer2 = New DevComponents.DotNetBar.ItemContainer()
        Me.ItemContainer1 = New DevComponents.DotNetBar.ItemContainer()
        Me.gp_Podglad = New DevComponents.DotNetBar.Controls.GroupPanel()
        Me.TableLayoutPanel10 = New System.Windows.Forms.TableLayoutPanel()
        Me.Slider_NrPage = New DevComponents.DotNetBar.Controls.Slider()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.SB_tabRT = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.SB_tabPM = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.LabelX1 = New DevComponents.DotNetBar.LabelX()
        Me.nud_Filepage = New System.Windows.Forms.NumericUpDown()
        Me.Viewer = New O2S.Components.PDFView4NET.PDFPageView()
        Me.Button_PodgladTrue = New DevComponents.DotNetBar.ButtonX()
        Me.tlp_ZoomViewer = New System.Windows.Forms.TableLayoutPanel()
        Me.btn_Lupka = New DevComponents.DotNetBar.ButtonX()
        Me.btn_WorkMode = New DevComponents.DotNetBar.ButtonX()
        Me.btn_SIATKA = New DevComponents.DotNetBar.ButtonX()
        Me.btn_Zoom100 = New DevComponents.DotNetBar.ButtonX()
        Me.btn_Zoom30 = New DevComponents.DotNetBar.ButtonX()
        Me.btn_ZoomM30 = New DevComponents.DotNetBar.ButtonX()
        Me.btn_ViewerFit = New DevComponents.DotNetBar.ButtonX()
        Me.btn_ViewerWysokosc = New DevComponents.DotNetBar.ButtonX()
        Me.btn_ViewerSzerokosc = New DevComponents.DotNetBar.ButtonX()
        Me.Slider_Nud_PMX = New DevComponents.DotNetBar.Controls.Slider()
        Me.TableLayoutPanel4 = New System.Windows.Forms.TableLayoutPanel()
        Me.PanelEx1 = New DevComponents.DotNetBar.PanelEx()
        Me.EP_RT = New DevComponents.DotNetBar.ExpandablePanel()
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel()
        Me.SB_RTna_parzystej_symetrycznie = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.tlp_RamkaTekstowa = New System.Windows.Forms.TableLayoutPanel()
        Me.ButtonX_KopiujDoPaskaMaskujacego = New DevComponents.DotNetBar.ButtonX()
        Me.TLP_RTNP = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel16 = New System.Windows.Forms.TableLayoutPanel()
        Me.Slider_Nud_RTWys = New DevComponents.DotNetBar.Controls.Slider()
        Me.Slider_Nud_RTY = New DevComponents.DotNetBar.Controls.Slider()
        Me.LabelX19 = New DevComponents.DotNetBar.LabelX()
        Me.RtXNumeric = New System.Windows.Forms.NumericUpDown()
        Me.LabelX21 = New DevComponents.DotNetBar.LabelX()
        Me.RtYNumeric = New System.Windows.Forms.NumericUpDown()
        Me.LabelX22 = New DevComponents.DotNetBar.LabelX()
        Me.RtHeightNumeric = New System.Windows.Forms.NumericUpDown()
        Me.Slider_Nud_RTX = New DevComponents.DotNetBar.Controls.Slider()
        Me.LabelX24 = New DevComponents.DotNetBar.LabelX()
        Me.Nud_RTSzer = New System.Windows.Forms.NumericUpDown()
        Me.Slider_Nud_RTSzer = New DevComponents.DotNetBar.Controls.Slider()
        Me.ButtonX_KolorRT = New DevComponents.DotNetBar.ButtonX()
        Me.TableLayoutPanel17 = New System.Windows.Forms.TableLayoutPanel()
        Me.LabelX9 = New DevComponents.DotNetBar.LabelX()
        Me.Tb_FrazaPo = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.LabelX8 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX20 = New DevComponents.DotNetBar.LabelX()
        Me.CBox_Wyrownanie = New System.Windows.Forms.ComboBox()
        Me.Tb_FrazaPrzed = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.Cb_NameFont = New System.Windows.Forms.ComboBox()
        Me.SB_RysujRamke = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.EP_PM = New DevComponents.DotNetBar.ExpandablePanel()
        Me.TableLayoutPanel5 = New System.Windows.Forms.TableLayoutPanel()
        Me.SB_PMna_parzystej_symetrycznie = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.tlp_RamkaPaska = New System.Windows.Forms.TableLayoutPanel()
        Me.SB_RysujPasek = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.TLP_PMNP = New System.Windows.Forms.TableLayoutPanel()
        Me.ButtonX_KopiujDoRamkiTekstowej = New DevComponents.DotNetBar.ButtonX()
        Me.TableLayoutPanel12 = New System.Windows.Forms.TableLayoutPanel()
        Me.Slider_Nud_PMWys = New DevComponents.DotNetBar.Controls.Slider()
        Me.Slider_Nud_PMY = New DevComponents.DotNetBar.Controls.Slider()
        Me.LabelX18 = New DevComponents.DotNetBar.LabelX()
        Me.Nud_PMX = New System.Windows.Forms.NumericUpDown()
        Me.LabelX16 = New DevComponents.DotNetBar.LabelX()
        Me.Nud_PMY = New System.Windows.Forms.NumericUpDown()
        Me.LabelX6 = New DevComponents.DotNetBar.LabelX()
        Me.Nud_PMWys = New System.Windows.Forms.NumericUpDown()
        Me.LabelX2 = New DevComponents.DotNetBar.LabelX()
        Me.Nud_PMSzer = New System.Windows.Forms.NumericUpDown()
        Me.Slider_Nud_PMSzer = New DevComponents.DotNetBar.Controls.Slider()
        Me.ButtonX_KolorPM = New DevComponents.DotNetBar.ButtonX()
        Me.PanelEx2 = New DevComponents.DotNetBar.PanelEx()
        Me.TableLayoutPanel13.SuspendLayout()
        Me.TableLayoutPanel7.SuspendLayout()
        Me.gp_Podglad.SuspendLayout()
        Me.TableLayoutPanel10.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        CType(Me.nud_Filepage, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tlp_ZoomViewer.SuspendLayout()
        Me.TableLayoutPanel4.SuspendLayout()
        Me.PanelEx1.SuspendLayout()
        Me.EP_RT.SuspendLayout()
        Me.TableLayoutPanel3.SuspendLayout()
        Me.tlp_RamkaTekstowa.SuspendLayout()
        Me.TLP_RTNP.SuspendLayout()
        Me.TableLayoutPanel16.SuspendLayout()
        CType(Me.RtXNumeric, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RtYNumeric, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RtHeightNumeric, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Nud_RTSzer, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel17.SuspendLayout()
        Me.EP_PM.SuspendLayout()
        Me.TableLayoutPanel5.SuspendLayout()
        Me.tlp_RamkaPaska.SuspendLayout()
        Me.TLP_PMNP.SuspendLayout()
        Me.TableLayoutPanel12.SuspendLayout()
        CType(Me.Nud_PMX, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Nud_PMY, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Nud_PMWys, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Nud_PMSzer, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelEx2.SuspendLayout()
        Me.SuspendLayout()
        '
        'PdfDocument1
        '
        Me.PdfDocument1.Metadata = Nothing
        Me.PdfDocument1.PageLayout = O2S.Components.PDFView4NET.PDFPageLayout.Default
        Me.PdfDocument1.PageMode = O2S.Components.PDFView4NET.PDFPageMode.Default
        Me.PdfDocument1.SerialNumber = "YOUR-PDFVIEW4NET-SERIAL-NUMBER"
        '
        'OpenFileDialog1
        '
        resources.ApplyResources(Me.OpenFileDialog1, "OpenFileDialog1")
        '
        'SaveFileDialog1
        '
        Me.SaveFileDialog1.DefaultExt = ".pdf"
        resources.ApplyResources(Me.SaveFileDialog1, "SaveFileDialog1")
        '
        'ButtonX_Wykonaj
        '
        Me.ButtonX_Wykonaj.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonX_Wykonaj.Checked = True
        Me.ButtonX_Wykonaj.ColorTable = DevComponents.DotNetBar.eButtonColor.Magenta
        resources.ApplyResources(Me.ButtonX_Wykonaj, "ButtonX_Wykonaj")
        Me.ButtonX_Wykonaj.Name = "ButtonX_Wykonaj"
        Me.ButtonX_Wykonaj.PopupSide = DevComponents.DotNetBar.ePopupSide.Top
        Me.ButtonX_Wykonaj.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.ButtonX_Wykonaj.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.Button_Zapisz, Me.Button_Przywroc})
        Me.ButtonX_Wykonaj.SubItemsExpandWidth = 24
        '
        'Button_Zapisz
        '
        Me.Button_Zapisz.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueWithBackground
        Me.Button_Zapisz.Name = "Button_Zapisz"
        resources.ApplyResources(Me.Button_Zapisz, "Button_Zapisz")
        '
        'Button_Przywroc
        '
        Me.Button_Przywroc.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueWithBackground
        Me.Button_Przywroc.GlobalItem = False
        Me.Button_Przywroc.Name = "Button_Przywroc"
        resources.ApplyResources(Me.Button_Przywroc, "Button_Przywroc")
        '
        'TableLayoutPanel13
        '
        resources.ApplyResources(Me.TableLayoutPanel13, "TableLayoutPanel13")
        Me.TableLayoutPanel13.Controls.Add(Me.ButtonX_Otworz, 0, 0)
        Me.TableLayoutPanel13.Name = "TableLayoutPanel13"
        '
        'ButtonX_Otworz
        '
        Me.ButtonX_Otworz.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonX_Otworz.BackColor = System.Drawing.Color.Transparent
        Me.ButtonX_Otworz.Checked = True
        Me.ButtonX_Otworz.ColorTable = DevComponents.DotNetBar.eButtonColor.Magenta
        resources.ApplyResources(Me.ButtonX_Otworz, "ButtonX_Otworz")
        Me.ButtonX_Otworz.Name = "ButtonX_Otworz"
        Me.ButtonX_Otworz.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.ButtonX_Otworz.SymbolSize = 15.0!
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
        Me.ChB_Optymalizacja.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        '
        'TableLayoutPanel7
        '
        resources.ApplyResources(Me.TableLayoutPanel7, "TableLayoutPanel7")
        Me.TableLayoutPanel7.Controls.Add(Me.ButtonX_Wykonaj, 0, 1)
        Me.TableLayoutPanel7.Controls.Add(Me.ChB_Optymalizacja, 0, 0)
        Me.TableLayoutPanel7.Name = "TableLayoutPanel7"
        '
        'ItemContainer2
        '
        '
        '
        '
        Me.ItemContainer2.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ItemContainer2.Name = "ItemContainer2"
        '
        '
        '
        Me.ItemContainer2.TitleStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        'ItemContainer1
        '
        '
        '
        '
        Me.ItemContainer1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ItemContainer1.Name = "ItemContainer1"
        '
        '
        '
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
        Me.TableLayoutPanel10.Controls.Add(Me.Slider_NrPage, 0, 2)
        Me.TableLayoutPanel10.Controls.Add(Me.TableLayoutPanel2, 0, 1)
        Me.TableLayoutPanel10.Controls.Add(Me.Viewer, 0, 0)
        Me.TableLayoutPanel10.Controls.Add(Me.Button_PodgladTrue, 1, 1)
        Me.TableLayoutPanel10.Controls.Add(Me.tlp_ZoomViewer, 1, 0)
        Me.TableLayoutPanel10.Name = "TableLayoutPanel10"
        '
        'Slider_NrPage
        '
        '
        '
        '
        Me.Slider_NrPage.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        resources.ApplyResources(Me.Slider_NrPage, "Slider_NrPage")
        Me.Slider_NrPage.LabelVisible = False
        Me.Slider_NrPage.Minimum = 1
        Me.Slider_NrPage.Name = "Slider_NrPage"
        Me.Slider_NrPage.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.Slider_NrPage.Value = 1
        '
        'TableLayoutPanel2
        '
        resources.ApplyResources(Me.TableLayoutPanel2, "TableLayoutPanel2")
        Me.TableLayoutPanel2.Controls.Add(Me.SB_tabRT, 3, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.SB_tabPM, 2, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.LabelX1, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.nud_Filepage, 1, 0)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        '
        'SB_tabRT
        '
        Me.SB_tabRT.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.SB_tabRT.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.SB_tabRT.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.SB_tabRT, "SB_tabRT")
        Me.SB_tabRT.Name = "SB_tabRT"
        Me.SB_tabRT.ReadOnlyMarkerColor = System.Drawing.Color.Empty
        Me.SB_tabRT.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.SB_tabRT.Value = True
        Me.SB_tabRT.ValueObject = "Checked"
        '
        'SB_tabPM
        '
        Me.SB_tabPM.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.SB_tabPM.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.SB_tabPM.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.SB_tabPM, "SB_tabPM")
        Me.SB_tabPM.Name = "SB_tabPM"
        Me.SB_tabPM.ReadOnlyMarkerColor = System.Drawing.Color.Empty
        Me.SB_tabPM.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.SB_tabPM.Value = True
        Me.SB_tabPM.ValueObject = "Checked"
        '
        'LabelX1
        '
        resources.ApplyResources(Me.LabelX1, "LabelX1")
        '
        '
        '
        Me.LabelX1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelX1.Name = "LabelX1"
        Me.LabelX1.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.LabelX1.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'nud_Filepage
        '
        resources.ApplyResources(Me.nud_Filepage, "nud_Filepage")
        Me.nud_Filepage.ForeColor = System.Drawing.Color.White
        Me.nud_Filepage.Maximum = New Decimal(New Integer() {1000000, 0, 0, 0})
        Me.nud_Filepage.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nud_Filepage.Name = "nud_Filepage"
        Me.nud_Filepage.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Viewer
        '
        Me.Viewer.ActivePageBorderColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Viewer, "Viewer")
        Me.Viewer.DefaultEllipseAnnotationBorderWidth = 1.0R
        Me.Viewer.DefaultInkAnnotationWidth = 1.0R
        Me.Viewer.DefaultRectangleAnnotationBorderWidth = 1.0R
        Me.Viewer.Document = Me.PdfDocument1
        Me.Viewer.DownscaleLargeImages = False
        Me.Viewer.EnableRepeatedKeys = False
        Me.Viewer.MouseWheelScrollDelta = 3
        Me.Viewer.Name = "Viewer"
        Me.Viewer.PageBorderColor = System.Drawing.Color.White
        Me.Viewer.PageDisplayLayout = O2S.Components.PDFView4NET.PDFPageDisplayLayout.Continuous
        Me.Viewer.PageNumber = 0
        Me.Viewer.RenderingProgressColor = System.Drawing.Color.Empty
        Me.Viewer.RenderingProgressDisplay = O2S.Components.PDFView4NET.PDFRenderingProgressDisplayMode.None
        Me.Viewer.RenderPageOnZoomOut = True
        Me.Viewer.RequiredFormFieldHighlightColor = System.Drawing.Color.Empty
        Me.Viewer.ScrollPosition = New System.Drawing.Point(0, 0)
        Me.Viewer.ShowAnnotations = False
        Me.Viewer.SubstituteFonts = Nothing
        Me.Viewer.WorkMode = O2S.Components.PDFView4NET.UserInteractiveWorkMode.None
        Me.Viewer.ZoomMode = O2S.Components.PDFView4NET.PDFZoomMode.Specific
        '
        'Button_PodgladTrue
        '
        Me.Button_PodgladTrue.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.Button_PodgladTrue.AntiAlias = True
        Me.Button_PodgladTrue.AutoCheckOnClick = True
        Me.Button_PodgladTrue.ColorTable = DevComponents.DotNetBar.eButtonColor.Magenta
        Me.Button_PodgladTrue.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.Button_PodgladTrue, "Button_PodgladTrue")
        Me.Button_PodgladTrue.ImageFixedSize = New System.Drawing.Size(30, 30)
        Me.Button_PodgladTrue.Name = "Button_PodgladTrue"
        Me.Button_PodgladTrue.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.Button_PodgladTrue.Symbol = ""
        Me.Button_PodgladTrue.SymbolSize = 14.0!
        '
        'tlp_ZoomViewer
        '
        resources.ApplyResources(Me.tlp_ZoomViewer, "tlp_ZoomViewer")
        Me.tlp_ZoomViewer.Controls.Add(Me.btn_Lupka, 0, 7)
        Me.tlp_ZoomViewer.Controls.Add(Me.btn_WorkMode, 0, 6)
        Me.tlp_ZoomViewer.Controls.Add(Me.btn_SIATKA, 0, 10)
        Me.tlp_ZoomViewer.Controls.Add(Me.btn_Zoom100, 0, 3)
        Me.tlp_ZoomViewer.Controls.Add(Me.btn_Zoom30, 0, 4)
        Me.tlp_ZoomViewer.Controls.Add(Me.btn_ZoomM30, 0, 5)
        Me.tlp_ZoomViewer.Controls.Add(Me.btn_ViewerFit, 0, 1)
        Me.tlp_ZoomViewer.Controls.Add(Me.btn_ViewerWysokosc, 0, 2)
        Me.tlp_ZoomViewer.Controls.Add(Me.btn_ViewerSzerokosc, 0, 0)
        Me.tlp_ZoomViewer.Name = "tlp_ZoomViewer"
        '
        'btn_Lupka
        '
        Me.btn_Lupka.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btn_Lupka.AntiAlias = True
        Me.btn_Lupka.AutoCheckOnClick = True
        Me.btn_Lupka.ColorTable = DevComponents.DotNetBar.eButtonColor.Magenta
        Me.btn_Lupka.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.btn_Lupka, "btn_Lupka")
        Me.btn_Lupka.ImageFixedSize = New System.Drawing.Size(32, 32)
        Me.btn_Lupka.Name = "btn_Lupka"
        Me.btn_Lupka.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.btn_Lupka.Symbol = ""
        Me.btn_Lupka.SymbolSize = 14.0!
        '
        'btn_WorkMode
        '
        Me.btn_WorkMode.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btn_WorkMode.AntiAlias = True
        Me.btn_WorkMode.AutoCheckOnClick = True
        Me.btn_WorkMode.ColorTable = DevComponents.DotNetBar.eButtonColor.Magenta
        Me.btn_WorkMode.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.btn_WorkMode, "btn_WorkMode")
        Me.btn_WorkMode.ImageFixedSize = New System.Drawing.Size(32, 32)
        Me.btn_WorkMode.Name = "btn_WorkMode"
        Me.btn_WorkMode.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.btn_WorkMode.Symbol = ""
        Me.btn_WorkMode.SymbolSize = 14.0!
        '
        'btn_SIATKA
        '
        Me.btn_SIATKA.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btn_SIATKA.AntiAlias = True
        Me.btn_SIATKA.AutoCheckOnClick = True
        Me.btn_SIATKA.ColorTable = DevComponents.DotNetBar.eButtonColor.Magenta
        Me.btn_SIATKA.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.btn_SIATKA, "btn_SIATKA")
        Me.btn_SIATKA.ImageFixedSize = New System.Drawing.Size(32, 32)
        Me.btn_SIATKA.Name = "btn_SIATKA"
        Me.btn_SIATKA.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.btn_SIATKA.Symbol = ""
        Me.btn_SIATKA.SymbolSize = 14.0!
        '
        'btn_Zoom100
        '
        Me.btn_Zoom100.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btn_Zoom100.AntiAlias = True
        Me.btn_Zoom100.ColorTable = DevComponents.DotNetBar.eButtonColor.Magenta
        Me.btn_Zoom100.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.btn_Zoom100, "btn_Zoom100")
        Me.btn_Zoom100.ImageFixedSize = New System.Drawing.Size(32, 32)
        Me.btn_Zoom100.Name = "btn_Zoom100"
        Me.btn_Zoom100.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor()
        Me.btn_Zoom100.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.btn_Zoom100.SymbolSize = 12.0!
        '
        'btn_Zoom30
        '
        Me.btn_Zoom30.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btn_Zoom30.AntiAlias = True
        Me.btn_Zoom30.ColorTable = DevComponents.DotNetBar.eButtonColor.Magenta
        Me.btn_Zoom30.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.btn_Zoom30, "btn_Zoom30")
        Me.btn_Zoom30.ImageFixedSize = New System.Drawing.Size(32, 32)
        Me.btn_Zoom30.Name = "btn_Zoom30"
        Me.btn_Zoom30.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor()
        Me.btn_Zoom30.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.btn_Zoom30.Symbol = ""
        Me.btn_Zoom30.SymbolSize = 14.0!
        '
        'btn_ZoomM30
        '
        Me.btn_ZoomM30.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btn_ZoomM30.AntiAlias = True
        Me.btn_ZoomM30.ColorTable = DevComponents.DotNetBar.eButtonColor.Magenta
        Me.btn_ZoomM30.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.btn_ZoomM30, "btn_ZoomM30")
        Me.btn_ZoomM30.ImageFixedSize = New System.Drawing.Size(32, 32)
        Me.btn_ZoomM30.Name = "btn_ZoomM30"
        Me.btn_ZoomM30.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor()
        Me.btn_ZoomM30.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.btn_ZoomM30.Symbol = ""
        Me.btn_ZoomM30.SymbolSize = 14.0!
        '
        'btn_ViewerFit
        '
        Me.btn_ViewerFit.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btn_ViewerFit.AntiAlias = True
        Me.btn_ViewerFit.ColorTable = DevComponents.DotNetBar.eButtonColor.Magenta
        Me.btn_ViewerFit.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.btn_ViewerFit, "btn_ViewerFit")
        Me.btn_ViewerFit.ImageFixedSize = New System.Drawing.Size(32, 32)
        Me.btn_ViewerFit.Name = "btn_ViewerFit"
        Me.btn_ViewerFit.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor()
        Me.btn_ViewerFit.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.btn_ViewerFit.Symbol = ""
        Me.btn_ViewerFit.SymbolSize = 14.0!
        '
        'btn_ViewerWysokosc
        '
        Me.btn_ViewerWysokosc.AccessibleRole = System.Windows.Forms.AccessibleRole.CheckButton
        Me.btn_ViewerWysokosc.AntiAlias = True
        Me.btn_ViewerWysokosc.ColorTable = DevComponents.DotNetBar.eButtonColor.Magenta
        Me.btn_ViewerWysokosc.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.btn_ViewerWysokosc, "btn_ViewerWysokosc")
        Me.btn_ViewerWysokosc.ImageFixedSize = New System.Drawing.Size(32, 32)
        Me.btn_ViewerWysokosc.Name = "btn_ViewerWysokosc"
        Me.btn_ViewerWysokosc.ShowSubItems = False
        Me.btn_ViewerWysokosc.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.btn_ViewerWysokosc.Symbol = ""
        Me.btn_ViewerWysokosc.SymbolSize = 14.0!
        '
        'btn_ViewerSzerokosc
        '
        Me.btn_ViewerSzerokosc.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btn_ViewerSzerokosc.AntiAlias = True
        Me.btn_ViewerSzerokosc.ColorTable = DevComponents.DotNetBar.eButtonColor.Magenta
        Me.btn_ViewerSzerokosc.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.btn_ViewerSzerokosc, "btn_ViewerSzerokosc")
        Me.btn_ViewerSzerokosc.ImageFixedSize = New System.Drawing.Size(32, 32)
        Me.btn_ViewerSzerokosc.Name = "btn_ViewerSzerokosc"
        Me.btn_ViewerSzerokosc.ShowSubItems = False
        Me.btn_ViewerSzerokosc.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.btn_ViewerSzerokosc.Symbol = ""
        Me.btn_ViewerSzerokosc.SymbolSize = 14.0!
        '
        'Slider_Nud_PMX
        '
        '
        '
        '
        Me.Slider_Nud_PMX.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        resources.ApplyResources(Me.Slider_Nud_PMX, "Slider_Nud_PMX")
        Me.Slider_Nud_PMX.LabelVisible = False
        Me.Slider_Nud_PMX.Name = "Slider_Nud_PMX"
        Me.Slider_Nud_PMX.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.Slider_Nud_PMX.Value = 0
        '
        'TableLayoutPanel4
        '
        resources.ApplyResources(Me.TableLayoutPanel4, "TableLayoutPanel4")
        Me.TableLayoutPanel4.Controls.Add(Me.PanelEx1, 1, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.gp_Podglad, 0, 0)
        Me.TableLayoutPanel4.Name = "TableLayoutPanel4"
        '
        'PanelEx1
        '
        Me.PanelEx1.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.PanelEx1.Controls.Add(Me.EP_RT)
        Me.PanelEx1.Controls.Add(Me.EP_PM)
        Me.PanelEx1.Controls.Add(Me.TableLayoutPanel13)
        Me.PanelEx1.Controls.Add(Me.PanelEx2)
        Me.PanelEx1.DisabledBackColor = System.Drawing.Color.Empty
        resources.ApplyResources(Me.PanelEx1, "PanelEx1")
        Me.PanelEx1.Name = "PanelEx1"
        Me.PanelEx1.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.PanelEx1.Style.BackColor1.Color = System.Drawing.Color.Transparent
        Me.PanelEx1.Style.Border = DevComponents.DotNetBar.eBorderType.Etched
        Me.PanelEx1.Style.BorderColor.Color = System.Drawing.Color.Gray
        Me.PanelEx1.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.PanelEx1.Style.GradientAngle = 90
        '
        'EP_RT
        '
        Me.EP_RT.CanvasColor = System.Drawing.SystemColors.Control
        Me.EP_RT.CollapseDirection = DevComponents.DotNetBar.eCollapseDirection.TopToBottom
        Me.EP_RT.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.EP_RT.Controls.Add(Me.TableLayoutPanel3)
        Me.EP_RT.DisabledBackColor = System.Drawing.Color.Empty
        resources.ApplyResources(Me.EP_RT, "EP_RT")
        Me.EP_RT.ExpandOnTitleClick = True
        Me.EP_RT.HideControlsWhenCollapsed = True
        Me.EP_RT.Name = "EP_RT"
        '
        '
        '
        Me.EP_RT.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.EP_RT.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarDockedBorder
        Me.EP_RT.Style.Border = DevComponents.DotNetBar.eBorderType.Etched
        Me.EP_RT.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemText
        Me.EP_RT.Style.GradientAngle = 90
        Me.EP_RT.TabStop = True
        '
        '
        '
        Me.EP_RT.TitleStyle.Alignment = System.Drawing.StringAlignment.Center
        Me.EP_RT.TitleStyle.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarDockedBorder
        Me.EP_RT.TitleStyle.Border = DevComponents.DotNetBar.eBorderType.RaisedInner
        Me.EP_RT.TitleStyle.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.MenuBorder
        Me.EP_RT.TitleStyle.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.EP_RT.TitleStyle.GradientAngle = 90
        '
        'TableLayoutPanel3
        '
        resources.ApplyResources(Me.TableLayoutPanel3, "TableLayoutPanel3")
        Me.TableLayoutPanel3.Controls.Add(Me.SB_RTna_parzystej_symetrycznie, 0, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.tlp_RamkaTekstowa, 0, 1)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        '
        'SB_RTna_parzystej_symetrycznie
        '
        Me.SB_RTna_parzystej_symetrycznie.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.SB_RTna_parzystej_symetrycznie.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.SB_RTna_parzystej_symetrycznie.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.SB_RTna_parzystej_symetrycznie, "SB_RTna_parzystej_symetrycznie")
        Me.SB_RTna_parzystej_symetrycznie.Name = "SB_RTna_parzystej_symetrycznie"
        Me.SB_RTna_parzystej_symetrycznie.ReadOnlyMarkerColor = System.Drawing.Color.Empty
        Me.SB_RTna_parzystej_symetrycznie.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.SB_RTna_parzystej_symetrycznie.Value = True
        Me.SB_RTna_parzystej_symetrycznie.ValueObject = "Checked"
        '
        'tlp_RamkaTekstowa
        '
        resources.ApplyResources(Me.tlp_RamkaTekstowa, "tlp_RamkaTekstowa")
        Me.tlp_RamkaTekstowa.Controls.Add(Me.ButtonX_KopiujDoPaskaMaskujacego, 0, 2)
        Me.tlp_RamkaTekstowa.Controls.Add(Me.TLP_RTNP, 0, 1)
        Me.tlp_RamkaTekstowa.Controls.Add(Me.SB_RysujRamke, 0, 0)
        Me.tlp_RamkaTekstowa.Name = "tlp_RamkaTekstowa"
        '
        'ButtonX_KopiujDoPaskaMaskujacego
        '
        Me.ButtonX_KopiujDoPaskaMaskujacego.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonX_KopiujDoPaskaMaskujacego.BackColor = System.Drawing.Color.Transparent
        Me.ButtonX_KopiujDoPaskaMaskujacego.Checked = True
        Me.ButtonX_KopiujDoPaskaMaskujacego.ColorTable = DevComponents.DotNetBar.eButtonColor.Magenta
        resources.ApplyResources(Me.ButtonX_KopiujDoPaskaMaskujacego, "ButtonX_KopiujDoPaskaMaskujacego")
        Me.ButtonX_KopiujDoPaskaMaskujacego.Name = "ButtonX_KopiujDoPaskaMaskujacego"
        Me.ButtonX_KopiujDoPaskaMaskujacego.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor()
        Me.ButtonX_KopiujDoPaskaMaskujacego.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        '
        'TLP_RTNP
        '
        resources.ApplyResources(Me.TLP_RTNP, "TLP_RTNP")
        Me.TLP_RTNP.Controls.Add(Me.TableLayoutPanel16, 0, 0)
        Me.TLP_RTNP.Controls.Add(Me.ButtonX_KolorRT, 0, 2)
        Me.TLP_RTNP.Controls.Add(Me.TableLayoutPanel17, 0, 3)
        Me.TLP_RTNP.Controls.Add(Me.Cb_NameFont, 0, 1)
        Me.TLP_RTNP.Name = "TLP_RTNP"
        '
        'TableLayoutPanel16
        '
        resources.ApplyResources(Me.TableLayoutPanel16, "TableLayoutPanel16")
        Me.TableLayoutPanel16.Controls.Add(Me.Slider_Nud_RTWys, 2, 3)
        Me.TableLayoutPanel16.Controls.Add(Me.Slider_Nud_RTY, 2, 2)
        Me.TableLayoutPanel16.Controls.Add(Me.LabelX19, 0, 0)
        Me.TableLayoutPanel16.Controls.Add(Me.RtXNumeric, 1, 0)
        Me.TableLayoutPanel16.Controls.Add(Me.LabelX21, 0, 2)
        Me.TableLayoutPanel16.Controls.Add(Me.RtYNumeric, 1, 2)
        Me.TableLayoutPanel16.Controls.Add(Me.LabelX22, 0, 3)
        Me.TableLayoutPanel16.Controls.Add(Me.RtHeightNumeric, 1, 3)
        Me.TableLayoutPanel16.Controls.Add(Me.Slider_Nud_RTX, 2, 0)
        Me.TableLayoutPanel16.Controls.Add(Me.LabelX24, 0, 1)
        Me.TableLayoutPanel16.Controls.Add(Me.Nud_RTSzer, 1, 1)
        Me.TableLayoutPanel16.Controls.Add(Me.Slider_Nud_RTSzer, 2, 1)
        Me.TableLayoutPanel16.Name = "TableLayoutPanel16"
        '
        'Slider_Nud_RTWys
        '
        '
        '
        '
        Me.Slider_Nud_RTWys.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        resources.ApplyResources(Me.Slider_Nud_RTWys, "Slider_Nud_RTWys")
        Me.Slider_Nud_RTWys.LabelVisible = False
        Me.Slider_Nud_RTWys.Maximum = 2500
        Me.Slider_Nud_RTWys.Minimum = 1
        Me.Slider_Nud_RTWys.Name = "Slider_Nud_RTWys"
        Me.Slider_Nud_RTWys.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.Slider_Nud_RTWys.Value = 0
        '
        'Slider_Nud_RTY
        '
        '
        '
        '
        Me.Slider_Nud_RTY.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        resources.ApplyResources(Me.Slider_Nud_RTY, "Slider_Nud_RTY")
        Me.Slider_Nud_RTY.LabelVisible = False
        Me.Slider_Nud_RTY.Name = "Slider_Nud_RTY"
        Me.Slider_Nud_RTY.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.Slider_Nud_RTY.Value = 0
        '
        'LabelX19
        '
        resources.ApplyResources(Me.LabelX19, "LabelX19")
        Me.LabelX19.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.LabelX19.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX19.Name = "LabelX19"
        Me.LabelX19.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.LabelX19.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'RtXNumeric
        '
        Me.RtXNumeric.DecimalPlaces = 1
        resources.ApplyResources(Me.RtXNumeric, "Nud_RTX")
        Me.RtXNumeric.Maximum = New Decimal(New Integer() {500000, 0, 0, 0})
        Me.RtXNumeric.Name = "Nud_RTX"
        '
        'LabelX21
        '
        resources.ApplyResources(Me.LabelX21, "LabelX21")
        Me.LabelX21.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.LabelX21.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX21.Name = "LabelX21"
        Me.LabelX21.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.LabelX21.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'RtYNumeric
        '
        Me.RtYNumeric.DecimalPlaces = 1
        resources.ApplyResources(Me.RtYNumeric, "Nud_RTY")
        Me.RtYNumeric.Maximum = New Decimal(New Integer() {500000, 0, 0, 0})
        Me.RtYNumeric.Name = "Nud_RTY"
        '
        'LabelX22
        '
        resources.ApplyResources(Me.LabelX22, "LabelX22")
        Me.LabelX22.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.LabelX22.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX22.Name = "LabelX22"
        Me.LabelX22.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.LabelX22.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'RtHeightNumeric
        '
        Me.RtHeightNumeric.DecimalPlaces = 1
        resources.ApplyResources(Me.RtHeightNumeric, "Nud_RTWys")
        Me.RtHeightNumeric.Maximum = New Decimal(New Integer() {250, 0, 0, 0})
        Me.RtHeightNumeric.Minimum = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.RtHeightNumeric.Name = "Nud_RTWys"
        Me.RtHeightNumeric.Value = New Decimal(New Integer() {5, 0, 0, 0})
        '
        'Slider_Nud_RTX
        '
        '
        '
        '
        Me.Slider_Nud_RTX.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        resources.ApplyResources(Me.Slider_Nud_RTX, "Slider_Nud_RTX")
        Me.Slider_Nud_RTX.LabelVisible = False
        Me.Slider_Nud_RTX.Name = "Slider_Nud_RTX"
        Me.Slider_Nud_RTX.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.Slider_Nud_RTX.Value = 0
        '
        'LabelX24
        '
        resources.ApplyResources(Me.LabelX24, "LabelX24")
        Me.LabelX24.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.LabelX24.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX24.Name = "LabelX24"
        Me.LabelX24.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.LabelX24.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'Nud_RTSzer
        '
        Me.Nud_RTSzer.DecimalPlaces = 1
        resources.ApplyResources(Me.Nud_RTSzer, "Nud_RTSzer")
        Me.Nud_RTSzer.Maximum = New Decimal(New Integer() {500000, 0, 0, 0})
        Me.Nud_RTSzer.Minimum = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.Nud_RTSzer.Name = "Nud_RTSzer"
        Me.Nud_RTSzer.Value = New Decimal(New Integer() {100, 0, 0, 0})
        '
        'Slider_Nud_RTSzer
        '
        '
        '
        '
        Me.Slider_Nud_RTSzer.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        resources.ApplyResources(Me.Slider_Nud_RTSzer, "Slider_Nud_RTSzer")
        Me.Slider_Nud_RTSzer.LabelVisible = False
        Me.Slider_Nud_RTSzer.Minimum = 1
        Me.Slider_Nud_RTSzer.Name = "Slider_Nud_RTSzer"
        Me.Slider_Nud_RTSzer.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.Slider_Nud_RTSzer.Value = 0
        '
        'ButtonX_KolorRT
        '
        Me.ButtonX_KolorRT.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonX_KolorRT.BackColor = System.Drawing.Color.Transparent
        Me.ButtonX_KolorRT.Checked = True
        Me.ButtonX_KolorRT.ColorTable = DevComponents.DotNetBar.eButtonColor.Magenta
        resources.ApplyResources(Me.ButtonX_KolorRT, "ButtonX_KolorRT")
        Me.ButtonX_KolorRT.Name = "ButtonX_KolorRT"
        Me.ButtonX_KolorRT.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor()
        Me.ButtonX_KolorRT.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        '
        'TableLayoutPanel17
        '
        resources.ApplyResources(Me.TableLayoutPanel17, "TableLayoutPanel17")
        Me.TableLayoutPanel17.Controls.Add(Me.LabelX9, 0, 2)
        Me.TableLayoutPanel17.Controls.Add(Me.Tb_FrazaPo, 1, 2)
        Me.TableLayoutPanel17.Controls.Add(Me.LabelX8, 0, 1)
        Me.TableLayoutPanel17.Controls.Add(Me.LabelX20, 0, 0)
        Me.TableLayoutPanel17.Controls.Add(Me.CBox_Wyrownanie, 1, 0)
        Me.TableLayoutPanel17.Controls.Add(Me.Tb_FrazaPrzed, 1, 1)
        Me.TableLayoutPanel17.Name = "TableLayoutPanel17"
        '
        'LabelX9
        '
        resources.ApplyResources(Me.LabelX9, "LabelX9")
        '
        '
        '
        Me.LabelX9.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX9.Name = "LabelX9"
        Me.LabelX9.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'Tb_FrazaPo
        '
        Me.Tb_FrazaPo.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.Tb_FrazaPo.Border.Class = "TextBoxBorder"
        Me.Tb_FrazaPo.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.Tb_FrazaPo.DisabledBackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.Tb_FrazaPo, "Tb_FrazaPo")
        Me.Tb_FrazaPo.ForeColor = System.Drawing.Color.Black
        Me.Tb_FrazaPo.Name = "Tb_FrazaPo"
        Me.Tb_FrazaPo.PreventEnterBeep = True
        '
        'LabelX8
        '
        resources.ApplyResources(Me.LabelX8, "LabelX8")
        '
        '
        '
        Me.LabelX8.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX8.Name = "LabelX8"
        Me.LabelX8.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'LabelX20
        '
        resources.ApplyResources(Me.LabelX20, "LabelX20")
        Me.LabelX20.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.LabelX20.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX20.Name = "LabelX20"
        Me.LabelX20.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.LabelX20.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'CBox_Wyrownanie
        '
        resources.ApplyResources(Me.CBox_Wyrownanie, "CBox_Wyrownanie")
        Me.CBox_Wyrownanie.FormattingEnabled = True
        Me.CBox_Wyrownanie.Items.AddRange(New Object() {resources.GetString("CBox_Wyrownanie.Items"), resources.GetString("CBox_Wyrownanie.Items1"), resources.GetString("CBox_Wyrownanie.Items2")})
        Me.CBox_Wyrownanie.Name = "CBox_Wyrownanie"
        '
        'Tb_FrazaPrzed
        '
        Me.Tb_FrazaPrzed.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.Tb_FrazaPrzed.Border.Class = "TextBoxBorder"
        Me.Tb_FrazaPrzed.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.Tb_FrazaPrzed.DisabledBackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.Tb_FrazaPrzed, "Tb_FrazaPrzed")
        Me.Tb_FrazaPrzed.ForeColor = System.Drawing.Color.Black
        Me.Tb_FrazaPrzed.Name = "Tb_FrazaPrzed"
        Me.Tb_FrazaPrzed.PreventEnterBeep = True
        '
        'Cb_NameFont
        '
        resources.ApplyResources(Me.Cb_NameFont, "Cb_NameFont")
        Me.Cb_NameFont.FormattingEnabled = True
        Me.Cb_NameFont.Name = "Cb_NameFont"
        '
        'SB_RysujRamke
        '
        Me.SB_RysujRamke.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.SB_RysujRamke.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.SB_RysujRamke.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.SB_RysujRamke, "SB_RysujRamke")
        Me.SB_RysujRamke.Name = "SB_RysujRamke"
        Me.SB_RysujRamke.ReadOnlyMarkerColor = System.Drawing.Color.Empty
        Me.SB_RysujRamke.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.SB_RysujRamke.Value = True
        Me.SB_RysujRamke.ValueObject = "Checked"
        '
        'EP_PM
        '
        Me.EP_PM.CanvasColor = System.Drawing.SystemColors.Control
        Me.EP_PM.CollapseDirection = DevComponents.DotNetBar.eCollapseDirection.TopToBottom
        Me.EP_PM.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.EP_PM.Controls.Add(Me.TableLayoutPanel5)
        Me.EP_PM.DisabledBackColor = System.Drawing.Color.Empty
        resources.ApplyResources(Me.EP_PM, "EP_PM")
        Me.EP_PM.ExpandOnTitleClick = True
        Me.EP_PM.HideControlsWhenCollapsed = True
        Me.EP_PM.Name = "EP_PM"
        '
        '
        '
        Me.EP_PM.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.EP_PM.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarDockedBorder
        Me.EP_PM.Style.Border = DevComponents.DotNetBar.eBorderType.Etched
        Me.EP_PM.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemText
        Me.EP_PM.Style.GradientAngle = 90
        Me.EP_PM.TabStop = True
        '
        '
        '
        Me.EP_PM.TitleStyle.Alignment = System.Drawing.StringAlignment.Center
        Me.EP_PM.TitleStyle.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarDockedBorder
        Me.EP_PM.TitleStyle.Border = DevComponents.DotNetBar.eBorderType.RaisedInner
        Me.EP_PM.TitleStyle.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.MenuBorder
        Me.EP_PM.TitleStyle.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.EP_PM.TitleStyle.GradientAngle = 90
        '
        'TableLayoutPanel5
        '
        resources.ApplyResources(Me.TableLayoutPanel5, "TableLayoutPanel5")
        Me.TableLayoutPanel5.Controls.Add(Me.SB_PMna_parzystej_symetrycznie, 0, 0)
        Me.TableLayoutPanel5.Controls.Add(Me.tlp_RamkaPaska, 0, 1)
        Me.TableLayoutPanel5.Name = "TableLayoutPanel5"
        '
        'SB_PMna_parzystej_symetrycznie
        '
        Me.SB_PMna_parzystej_symetrycznie.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.SB_PMna_parzystej_symetrycznie.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.SB_PMna_parzystej_symetrycznie.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.SB_PMna_parzystej_symetrycznie, "SB_PMna_parzystej_symetrycznie")
        Me.SB_PMna_parzystej_symetrycznie.Name = "SB_PMna_parzystej_symetrycznie"
        Me.SB_PMna_parzystej_symetrycznie.ReadOnlyMarkerColor = System.Drawing.Color.Empty
        Me.SB_PMna_parzystej_symetrycznie.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.SB_PMna_parzystej_symetrycznie.Value = True
        Me.SB_PMna_parzystej_symetrycznie.ValueObject = "Checked"
        '
        'tlp_RamkaPaska
        '
        resources.ApplyResources(Me.tlp_RamkaPaska, "tlp_RamkaPaska")
        Me.tlp_RamkaPaska.Controls.Add(Me.SB_RysujPasek, 0, 0)
        Me.tlp_RamkaPaska.Controls.Add(Me.TLP_PMNP, 0, 1)
        Me.tlp_RamkaPaska.Name = "tlp_RamkaPaska"
        '
        'SB_RysujPasek
        '
        Me.SB_RysujPasek.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.SB_RysujPasek.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.SB_RysujPasek.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.SB_RysujPasek, "SB_RysujPasek")
        Me.SB_RysujPasek.Name = "SB_RysujPasek"
        Me.SB_RysujPasek.ReadOnlyMarkerColor = System.Drawing.Color.Empty
        Me.SB_RysujPasek.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.SB_RysujPasek.Value = True
        Me.SB_RysujPasek.ValueObject = "Checked"
        '
        'TLP_PMNP
        '
        resources.ApplyResources(Me.TLP_PMNP, "TLP_PMNP")
        Me.TLP_PMNP.Controls.Add(Me.ButtonX_KopiujDoRamkiTekstowej, 0, 2)
        Me.TLP_PMNP.Controls.Add(Me.TableLayoutPanel12, 0, 0)
        Me.TLP_PMNP.Controls.Add(Me.ButtonX_KolorPM, 0, 1)
        Me.TLP_PMNP.Name = "TLP_PMNP"
        '
        'ButtonX_KopiujDoRamkiTekstowej
        '
        Me.ButtonX_KopiujDoRamkiTekstowej.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonX_KopiujDoRamkiTekstowej.BackColor = System.Drawing.Color.Transparent
        Me.ButtonX_KopiujDoRamkiTekstowej.Checked = True
        Me.ButtonX_KopiujDoRamkiTekstowej.ColorTable = DevComponents.DotNetBar.eButtonColor.Magenta
        resources.ApplyResources(Me.ButtonX_KopiujDoRamkiTekstowej, "ButtonX_KopiujDoRamkiTekstowej")
        Me.ButtonX_KopiujDoRamkiTekstowej.Name = "ButtonX_KopiujDoRamkiTekstowej"
        Me.ButtonX_KopiujDoRamkiTekstowej.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor()
        Me.ButtonX_KopiujDoRamkiTekstowej.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        '
        'TableLayoutPanel12
        '
        resources.ApplyResources(Me.TableLayoutPanel12, "TableLayoutPanel12")
        Me.TableLayoutPanel12.Controls.Add(Me.Slider_Nud_PMWys, 2, 3)
        Me.TableLayoutPanel12.Controls.Add(Me.Slider_Nud_PMY, 2, 2)
        Me.TableLayoutPanel12.Controls.Add(Me.LabelX18, 0, 0)
        Me.TableLayoutPanel12.Controls.Add(Me.Nud_PMX, 1, 0)
        Me.TableLayoutPanel12.Controls.Add(Me.LabelX16, 0, 2)
        Me.TableLayoutPanel12.Controls.Add(Me.Nud_PMY, 1, 2)
        Me.TableLayoutPanel12.Controls.Add(Me.LabelX6, 0, 3)
        Me.TableLayoutPanel12.Controls.Add(Me.Nud_PMWys, 1, 3)
        Me.TableLayoutPanel12.Controls.Add(Me.Slider_Nud_PMX, 2, 0)
        Me.TableLayoutPanel12.Controls.Add(Me.LabelX2, 0, 1)
        Me.TableLayoutPanel12.Controls.Add(Me.Nud_PMSzer, 1, 1)
        Me.TableLayoutPanel12.Controls.Add(Me.Slider_Nud_PMSzer, 2, 1)
        Me.TableLayoutPanel12.Name = "TableLayoutPanel12"
        '
        'Slider_Nud_PMWys
        '
        '
        '
        '
        Me.Slider_Nud_PMWys.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        resources.ApplyResources(Me.Slider_Nud_PMWys, "Slider_Nud_PMWys")
        Me.Slider_Nud_PMWys.LabelVisible = False
        Me.Slider_Nud_PMWys.Minimum = 1
        Me.Slider_Nud_PMWys.Name = "Slider_Nud_PMWys"
        Me.Slider_Nud_PMWys.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.Slider_Nud_PMWys.Value = 0
        '
        'Slider_Nud_PMY
        '
        '
        '
        '
        Me.Slider_Nud_PMY.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        resources.ApplyResources(Me.Slider_Nud_PMY, "Slider_Nud_PMY")
        Me.Slider_Nud_PMY.LabelVisible = False
        Me.Slider_Nud_PMY.Name = "Slider_Nud_PMY"
        Me.Slider_Nud_PMY.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.Slider_Nud_PMY.Value = 0
        '
        'LabelX18
        '
        resources.ApplyResources(Me.LabelX18, "LabelX18")
        Me.LabelX18.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.LabelX18.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX18.Name = "LabelX18"
        Me.LabelX18.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.LabelX18.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'Nud_PMX
        '
        Me.Nud_PMX.DecimalPlaces = 1
        resources.ApplyResources(Me.Nud_PMX, "Nud_PMX")
        Me.Nud_PMX.Maximum = New Decimal(New Integer() {500000, 0, 0, 0})
        Me.Nud_PMX.Name = "Nud_PMX"
        '
        'LabelX16
        '
        resources.ApplyResources(Me.LabelX16, "LabelX16")
        Me.LabelX16.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.LabelX16.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX16.Name = "LabelX16"
        Me.LabelX16.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.LabelX16.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'Nud_PMY
        '
        Me.Nud_PMY.DecimalPlaces = 1
        resources.ApplyResources(Me.Nud_PMY, "Nud_PMY")
        Me.Nud_PMY.Maximum = New Decimal(New Integer() {500000, 0, 0, 0})
        Me.Nud_PMY.Name = "Nud_PMY"
        '
        'LabelX6
        '
        resources.ApplyResources(Me.LabelX6, "LabelX6")
        Me.LabelX6.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.LabelX6.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX6.Name = "LabelX6"
        Me.LabelX6.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.LabelX6.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'Nud_PMWys
        '
        Me.Nud_PMWys.DecimalPlaces = 1
        resources.ApplyResources(Me.Nud_PMWys, "Nud_PMWys")
        Me.Nud_PMWys.Maximum = New Decimal(New Integer() {500000, 0, 0, 0})
        Me.Nud_PMWys.Minimum = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.Nud_PMWys.Name = "Nud_PMWys"
        Me.Nud_PMWys.Value = New Decimal(New Integer() {5, 0, 0, 0})
        '
        'LabelX2
        '
        resources.ApplyResources(Me.LabelX2, "LabelX2")
        Me.LabelX2.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.LabelX2.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX2.Name = "LabelX2"
        Me.LabelX2.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.LabelX2.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'Nud_PMSzer
        '
        Me.Nud_PMSzer.DecimalPlaces = 1
        resources.ApplyResources(Me.Nud_PMSzer, "Nud_PMSzer")
        Me.Nud_PMSzer.Maximum = New Decimal(New Integer() {500000, 0, 0, 0})
        Me.Nud_PMSzer.Minimum = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.Nud_PMSzer.Name = "Nud_PMSzer"
        Me.Nud_PMSzer.Value = New Decimal(New Integer() {100, 0, 0, 0})
        '
        'Slider_Nud_PMSzer
        '
        '
        '
        '
        Me.Slider_Nud_PMSzer.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        resources.ApplyResources(Me.Slider_Nud_PMSzer, "Slider_Nud_PMSzer")
        Me.Slider_Nud_PMSzer.LabelVisible = False
        Me.Slider_Nud_PMSzer.Minimum = 1
        Me.Slider_Nud_PMSzer.Name = "Slider_Nud_PMSzer"
        Me.Slider_Nud_PMSzer.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.Slider_Nud_PMSzer.Value = 0
        '
        'ButtonX_KolorPM
        '
        Me.ButtonX_KolorPM.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonX_KolorPM.BackColor = System.Drawing.Color.Transparent
        Me.ButtonX_KolorPM.Checked = True
        Me.ButtonX_KolorPM.ColorTable = DevComponents.DotNetBar.eButtonColor.Magenta
        resources.ApplyResources(Me.ButtonX_KolorPM, "ButtonX_KolorPM")
        Me.ButtonX_KolorPM.Name = "ButtonX_KolorPM"
        Me.ButtonX_KolorPM.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor()
        Me.ButtonX_KolorPM.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        '
        'PanelEx2
        '
        Me.PanelEx2.CanvasColor = System.Drawing.SystemColors.Control
        Me.PanelEx2.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.PanelEx2.Controls.Add(Me.TableLayoutPanel7)
        Me.PanelEx2.DisabledBackColor = System.Drawing.Color.Empty
        resources.ApplyResources(Me.PanelEx2, "PanelEx2")
        Me.PanelEx2.Name = "PanelEx2"
        Me.PanelEx2.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.PanelEx2.Style.BackColor1.Color = System.Drawing.Color.Transparent
        Me.PanelEx2.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.MenuBorder
        Me.PanelEx2.Style.BorderDashStyle = System.Drawing.Drawing2D.DashStyle.DashDot
        Me.PanelEx2.Style.BorderWidth = 0
        Me.PanelEx2.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.PanelEx2.Style.GradientAngle = 90
        '
        'Dodatkowe_Renumerator
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BottomLeftCornerSize = 0
        Me.BottomRightCornerSize = 0
        Me.CaptionFont = New System.Drawing.Font("Segoe UI", 9.0!)
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.TableLayoutPanel4)
        Me.DoubleBuffered = True
        Me.KeyPreview = True
        Me.MinimizeBox = False
        Me.Name = "Dodatkowe_Renumerator"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.TopLeftCornerSize = 0
        Me.TopRightCornerSize = 0
        Me.TableLayoutPanel13.ResumeLayout(False)
        Me.TableLayoutPanel7.ResumeLayout(False)
        Me.gp_Podglad.ResumeLayout(False)
        Me.TableLayoutPanel10.ResumeLayout(False)
        Me.TableLayoutPanel10.PerformLayout()
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        CType(Me.nud_Filepage, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tlp_ZoomViewer.ResumeLayout(False)
        Me.TableLayoutPanel4.ResumeLayout(False)
        Me.PanelEx1.ResumeLayout(False)
        Me.EP_RT.ResumeLayout(False)
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.tlp_RamkaTekstowa.ResumeLayout(False)
        Me.TLP_RTNP.ResumeLayout(False)
        Me.TableLayoutPanel16.ResumeLayout(False)
        Me.TableLayoutPanel16.PerformLayout()
        CType(Me.RtXNumeric, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RtYNumeric, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RtHeightNumeric, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Nud_RTSzer, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel17.ResumeLayout(False)
        Me.TableLayoutPanel17.PerformLayout()
        Me.EP_PM.ResumeLayout(False)
        Me.TableLayoutPanel5.ResumeLayout(False)
        Me.tlp_RamkaPaska.ResumeLayout(False)
        Me.TLP_PMNP.ResumeLayout(False)
        Me.TableLayoutPanel12.ResumeLayout(False)
        Me.TableLayoutPanel12.PerformLayout()
        CType(Me.Nud_PMX, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Nud_PMY, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Nud_PMWys, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Nud_PMSzer, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelEx2.ResumeLayout(False)
        Me.PanelEx2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
End Class
End Namespace
