Namespace Prinera
Partial Class Dodatkowe_GeneratorPaskow
    Inherits DevComponents.DotNetBar.Office2007Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me._components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Dodatkowe_GeneratorPaskow))
        Me.nud_PaskiSzerokoscKostki = New System.Windows.Forms.NumericUpDown()
        Me.nud_PaskiWysokoscKostki = New System.Windows.Forms.NumericUpDown()
        Me.gp_Programowy = New DevComponents.DotNetBar.Controls.GroupPanel()
        Me.tlp_ParametryPaskadefiniowanego = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel5 = New System.Windows.Forms.TableLayoutPanel()
        Me.sb_PaskiRysujDolne = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.btn_ZapiszPasekDefiniowany = New DevComponents.DotNetBar.ButtonX()
        Me.btn_OtworzPasekDefiniowany = New DevComponents.DotNetBar.ButtonX()
        Me.InfoLabel5 = New DevComponents.DotNetBar.LabelX()
        Me.FirstLayoutPanel = New System.Windows.Forms.TableLayoutPanel()
        Me.OptionCheckBox9 = New System.Windows.Forms.CheckBox()
        Me.OptionCheckBox8 = New System.Windows.Forms.CheckBox()
        Me.OptionCheckBox12 = New System.Windows.Forms.CheckBox()
        Me.OptionCheckBox7 = New System.Windows.Forms.CheckBox()
        Me.OptionCheckBox11 = New System.Windows.Forms.CheckBox()
        Me.OptionCheckBox1 = New System.Windows.Forms.CheckBox()
        Me.OptionCheckBox10 = New System.Windows.Forms.CheckBox()
        Me.OptionCheckBox2 = New System.Windows.Forms.CheckBox()
        Me.OptionCheckBox3 = New System.Windows.Forms.CheckBox()
        Me.OptionCheckBox4 = New System.Windows.Forms.CheckBox()
        Me.OptionCheckBox5 = New System.Windows.Forms.CheckBox()
        Me.OptionCheckBox6 = New System.Windows.Forms.CheckBox()
        Me.SecondLayoutPanel = New System.Windows.Forms.TableLayoutPanel()
        Me.nud_PaskiIloscStref = New System.Windows.Forms.NumericUpDown()
        Me.InfoLabel3 = New DevComponents.DotNetBar.LabelX()
        Me.InfoLabel1 = New DevComponents.DotNetBar.LabelX()
        Me.InfoLabel2 = New DevComponents.DotNetBar.LabelX()
        Me.ViewerSekwencji = New O2S.Components.PDFView4NET.PDFPageView()
        Me.SequencePdfDocument = New O2S.Components.PDFView4NET.PDFDocument(Me._components)
        Me.OpenFileDialogCCS = New System.Windows.Forms.OpenFileDialog()
        Me.SaveFileDialogCCS = New System.Windows.Forms.SaveFileDialog()
        Me.OkButtonsPanel = New System.Windows.Forms.TableLayoutPanel()
        Me.btn_Anuluj = New DevComponents.DotNetBar.ButtonX()
        Me.btn_OK = New DevComponents.DotNetBar.ButtonX()
        Me.ZapiszPlikCSS = New DevComponents.DotNetBar.CheckBoxItem()
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me._components)
        Me.ContextMenuBar1 = New DevComponents.DotNetBar.ContextMenuBar()
        Me.MenuKoloryKostek = New DevComponents.DotNetBar.ButtonItem()
        Me.BtnKolorKostkiGornej = New DevComponents.DotNetBar.ButtonItem()
        Me.BtnKolorKostkiDolnej = New DevComponents.DotNetBar.ButtonItem()
        Me.gp_PodgladPaska = New DevComponents.DotNetBar.Controls.GroupPanel()
        Me.GroupPanel1 = New DevComponents.DotNetBar.Controls.GroupPanel()
        Me.ViewerPaska = New O2S.Components.PDFView4NET.PDFPageView()
        Me.StripPdfDocument = New O2S.Components.PDFView4NET.PDFDocument(Me._components)
        Me.SaveFileDialogPDF = New System.Windows.Forms.SaveFileDialog()
        CType(Me.nud_PaskiSzerokoscKostki, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nud_PaskiWysokoscKostki, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gp_Programowy.SuspendLayout()
        Me.tlp_ParametryPaskadefiniowanego.SuspendLayout()
        Me.TableLayoutPanel5.SuspendLayout()
        Me.FirstLayoutPanel.SuspendLayout()
        Me.SecondLayoutPanel.SuspendLayout()
        CType(Me.nud_PaskiIloscStref, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.OkButtonsPanel.SuspendLayout()
        CType(Me.ContextMenuBar1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gp_PodgladPaska.SuspendLayout()
        Me.GroupPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'nud_PaskiSzerokoscKostki
        '
        Me.nud_PaskiSzerokoscKostki.DecimalPlaces = 3
        Me.nud_PaskiSzerokoscKostki.Increment = New Decimal(New Integer() {1, 0, 0, 196608})
        resources.ApplyResources(Me.nud_PaskiSzerokoscKostki, "nud_PaskiSzerokoscKostki")
        Me.nud_PaskiSzerokoscKostki.Maximum = New Decimal(New Integer() {2147483647, 0, 0, 0})
        Me.nud_PaskiSzerokoscKostki.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nud_PaskiSzerokoscKostki.Name = "nud_PaskiSzerokoscKostki"
        Me.nud_PaskiSzerokoscKostki.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'nud_PaskiWysokoscKostki
        '
        Me.nud_PaskiWysokoscKostki.DecimalPlaces = 3
        resources.ApplyResources(Me.nud_PaskiWysokoscKostki, "nud_PaskiWysokoscKostki")
        Me.nud_PaskiWysokoscKostki.Maximum = New Decimal(New Integer() {2147483647, 0, 0, 0})
        Me.nud_PaskiWysokoscKostki.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nud_PaskiWysokoscKostki.Name = "nud_PaskiWysokoscKostki"
        Me.nud_PaskiWysokoscKostki.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'gp_Programowy
        '
        Me.gp_Programowy.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(242, Byte), Integer))
        '
        '
        '
        Me.gp_Programowy.CanvasColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(242, Byte), Integer))
        Me.gp_Programowy.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
        Me.gp_Programowy.Controls.Add(Me.tlp_ParametryPaskadefiniowanego)
        Me.gp_Programowy.DisabledBackColor = System.Drawing.Color.Empty
        Me.gp_Programowy.DrawTitleBox = False
        resources.ApplyResources(Me.gp_Programowy, "gp_Programowy")
        Me.gp_Programowy.Name = "gp_Programowy"
        '
        '
        '
        Me.gp_Programowy.Style.BackColorGradientAngle = 90
        Me.gp_Programowy.Style.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.gp_Programowy.Style.BorderBottomWidth = 1
        Me.gp_Programowy.Style.BorderColor = System.Drawing.Color.Gray
        Me.gp_Programowy.Style.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.gp_Programowy.Style.BorderLeftWidth = 1
        Me.gp_Programowy.Style.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.gp_Programowy.Style.BorderRightWidth = 1
        Me.gp_Programowy.Style.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.gp_Programowy.Style.BorderTopWidth = 1
        Me.gp_Programowy.Style.CornerDiameter = 4
        Me.gp_Programowy.Style.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.gp_Programowy.Style.TextAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Center
        Me.gp_Programowy.Style.TextColor = System.Drawing.Color.Gray
        Me.gp_Programowy.Style.TextLineAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Near
        '
        '
        '
        Me.gp_Programowy.StyleMouseDown.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        '
        '
        Me.gp_Programowy.StyleMouseOver.BorderColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(130, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.gp_Programowy.StyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        'tlp_ParametryPaskadefiniowanego
        '
        resources.ApplyResources(Me.tlp_ParametryPaskadefiniowanego, "tlp_ParametryPaskadefiniowanego")
        Me.tlp_ParametryPaskadefiniowanego.Controls.Add(Me.TableLayoutPanel5, 0, 4)
        Me.tlp_ParametryPaskadefiniowanego.Controls.Add(Me.InfoLabel5, 0, 1)
        Me.tlp_ParametryPaskadefiniowanego.Controls.Add(Me.FirstLayoutPanel, 0, 0)
        Me.tlp_ParametryPaskadefiniowanego.Controls.Add(Me.SecondLayoutPanel, 0, 3)
        Me.tlp_ParametryPaskadefiniowanego.Name = "tlp_ParametryPaskadefiniowanego"
        '
        'TableLayoutPanel5
        '
        resources.ApplyResources(Me.TableLayoutPanel5, "TableLayoutPanel5")
        Me.TableLayoutPanel5.Controls.Add(Me.sb_PaskiRysujDolne, 0, 0)
        Me.TableLayoutPanel5.Controls.Add(Me.btn_ZapiszPasekDefiniowany, 1, 0)
        Me.TableLayoutPanel5.Controls.Add(Me.btn_OtworzPasekDefiniowany, 2, 0)
        Me.TableLayoutPanel5.Name = "TableLayoutPanel5"
        '
        'sb_PaskiRysujDolne
        '
        '
        '
        '
        Me.sb_PaskiRysujDolne.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.sb_PaskiRysujDolne.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.sb_PaskiRysujDolne, "sb_PaskiRysujDolne")
        Me.sb_PaskiRysujDolne.Name = "sb_PaskiRysujDolne"
        Me.sb_PaskiRysujDolne.ReadOnlyMarkerColor = System.Drawing.Color.Empty
        Me.sb_PaskiRysujDolne.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
        Me.ToolTip.SetToolTip(Me.sb_PaskiRysujDolne, resources.GetString("sb_PaskiRysujDolne.ToolTip"))
        '
        'btn_ZapiszPasekDefiniowany
        '
        Me.btn_ZapiszPasekDefiniowany.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btn_ZapiszPasekDefiniowany.AntiAlias = True
        Me.btn_ZapiszPasekDefiniowany.BackColor = System.Drawing.Color.Transparent
        Me.btn_ZapiszPasekDefiniowany.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.btn_ZapiszPasekDefiniowany.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.btn_ZapiszPasekDefiniowany, "btn_ZapiszPasekDefiniowany")
        Me.btn_ZapiszPasekDefiniowany.FocusCuesEnabled = False
        Me.btn_ZapiszPasekDefiniowany.Image = My.Resources.Resources.Save16
        Me.btn_ZapiszPasekDefiniowany.ImagePosition = DevComponents.DotNetBar.eImagePosition.Top
        Me.btn_ZapiszPasekDefiniowany.ImageTextSpacing = 5
        Me.btn_ZapiszPasekDefiniowany.Name = "btn_ZapiszPasekDefiniowany"
        Me.btn_ZapiszPasekDefiniowany.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
        Me.btn_ZapiszPasekDefiniowany.SymbolSize = 12.0!
        Me.ToolTip.SetToolTip(Me.btn_ZapiszPasekDefiniowany, resources.GetString("btn_ZapiszPasekDefiniowany.ToolTip"))
        '
        'btn_OtworzPasekDefiniowany
        '
        Me.btn_OtworzPasekDefiniowany.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btn_OtworzPasekDefiniowany.AntiAlias = True
        Me.btn_OtworzPasekDefiniowany.BackColor = System.Drawing.Color.Transparent
        Me.btn_OtworzPasekDefiniowany.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.btn_OtworzPasekDefiniowany.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.btn_OtworzPasekDefiniowany, "btn_OtworzPasekDefiniowany")
        Me.btn_OtworzPasekDefiniowany.FocusCuesEnabled = False
        Me.btn_OtworzPasekDefiniowany.Image = My.Resources.Resources.Open16
        Me.btn_OtworzPasekDefiniowany.ImagePosition = DevComponents.DotNetBar.eImagePosition.Top
        Me.btn_OtworzPasekDefiniowany.ImageTextSpacing = 5
        Me.btn_OtworzPasekDefiniowany.Name = "btn_OtworzPasekDefiniowany"
        Me.btn_OtworzPasekDefiniowany.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
        Me.btn_OtworzPasekDefiniowany.SymbolSize = 12.0!
        Me.ToolTip.SetToolTip(Me.btn_OtworzPasekDefiniowany, resources.GetString("btn_OtworzPasekDefiniowany.ToolTip"))
        '
        'InfoLabel5
        '
        '
        '
        '
        Me.InfoLabel5.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        resources.ApplyResources(Me.InfoLabel5, "L5")
        Me.InfoLabel5.ForeColor = System.Drawing.Color.Gray
        Me.InfoLabel5.Name = "L5"
        Me.InfoLabel5.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
        Me.InfoLabel5.TextAlignment = System.Drawing.StringAlignment.Center
        '
        'FirstLayoutPanel
        '
        Me.FirstLayoutPanel.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.FirstLayoutPanel, "tlp1")
        Me.FirstLayoutPanel.Controls.Add(Me.OptionCheckBox9, 8, 0)
        Me.FirstLayoutPanel.Controls.Add(Me.OptionCheckBox8, 7, 0)
        Me.FirstLayoutPanel.Controls.Add(Me.OptionCheckBox12, 11, 0)
        Me.FirstLayoutPanel.Controls.Add(Me.OptionCheckBox7, 6, 0)
        Me.FirstLayoutPanel.Controls.Add(Me.OptionCheckBox11, 10, 0)
        Me.FirstLayoutPanel.Controls.Add(Me.OptionCheckBox1, 0, 0)
        Me.FirstLayoutPanel.Controls.Add(Me.OptionCheckBox10, 9, 0)
        Me.FirstLayoutPanel.Controls.Add(Me.OptionCheckBox2, 1, 0)
        Me.FirstLayoutPanel.Controls.Add(Me.OptionCheckBox3, 2, 0)
        Me.FirstLayoutPanel.Controls.Add(Me.OptionCheckBox4, 3, 0)
        Me.FirstLayoutPanel.Controls.Add(Me.OptionCheckBox5, 4, 0)
        Me.FirstLayoutPanel.Controls.Add(Me.OptionCheckBox6, 5, 0)
        Me.FirstLayoutPanel.Name = "tlp1"
        '
        'OptionCheckBox9
        '
        Me.OptionCheckBox9.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.OptionCheckBox9, "K9")
        Me.ContextMenuBar1.SetContextMenuEx(Me.OptionCheckBox9, Me.MenuKoloryKostek)
        Me.OptionCheckBox9.ForeColor = System.Drawing.Color.Black
        Me.OptionCheckBox9.Name = "K9"
        Me.OptionCheckBox9.UseVisualStyleBackColor = False
        '
        'OptionCheckBox8
        '
        Me.OptionCheckBox8.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.OptionCheckBox8, "K8")
        Me.ContextMenuBar1.SetContextMenuEx(Me.OptionCheckBox8, Me.MenuKoloryKostek)
        Me.OptionCheckBox8.ForeColor = System.Drawing.Color.Black
        Me.OptionCheckBox8.Name = "K8"
        Me.OptionCheckBox8.UseVisualStyleBackColor = False
        '
        'OptionCheckBox12
        '
        Me.OptionCheckBox12.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.OptionCheckBox12, "K12")
        Me.ContextMenuBar1.SetContextMenuEx(Me.OptionCheckBox12, Me.MenuKoloryKostek)
        Me.OptionCheckBox12.ForeColor = System.Drawing.Color.Black
        Me.OptionCheckBox12.Name = "K12"
        Me.OptionCheckBox12.UseVisualStyleBackColor = False
        '
        'OptionCheckBox7
        '
        Me.OptionCheckBox7.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.OptionCheckBox7, "K7")
        Me.ContextMenuBar1.SetContextMenuEx(Me.OptionCheckBox7, Me.MenuKoloryKostek)
        Me.OptionCheckBox7.ForeColor = System.Drawing.Color.Black
        Me.OptionCheckBox7.Name = "K7"
        Me.OptionCheckBox7.UseVisualStyleBackColor = False
        '
        'OptionCheckBox11
        '
        Me.OptionCheckBox11.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.OptionCheckBox11, "K11")
        Me.ContextMenuBar1.SetContextMenuEx(Me.OptionCheckBox11, Me.MenuKoloryKostek)
        Me.OptionCheckBox11.ForeColor = System.Drawing.Color.Black
        Me.OptionCheckBox11.Name = "K11"
        Me.OptionCheckBox11.UseVisualStyleBackColor = False
        '
        'OptionCheckBox1
        '
        Me.OptionCheckBox1.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.OptionCheckBox1, "K1")
        Me.OptionCheckBox1.Checked = True
        Me.OptionCheckBox1.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ContextMenuBar1.SetContextMenuEx(Me.OptionCheckBox1, Me.MenuKoloryKostek)
        Me.OptionCheckBox1.ForeColor = System.Drawing.Color.Black
        Me.OptionCheckBox1.Name = "K1"
        Me.OptionCheckBox1.UseVisualStyleBackColor = False
        '
        'OptionCheckBox10
        '
        Me.OptionCheckBox10.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.OptionCheckBox10, "K10")
        Me.ContextMenuBar1.SetContextMenuEx(Me.OptionCheckBox10, Me.MenuKoloryKostek)
        Me.OptionCheckBox10.ForeColor = System.Drawing.Color.Black
        Me.OptionCheckBox10.Name = "K10"
        Me.OptionCheckBox10.UseVisualStyleBackColor = False
        '
        'OptionCheckBox2
        '
        Me.OptionCheckBox2.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.OptionCheckBox2, "K2")
        Me.OptionCheckBox2.Checked = True
        Me.OptionCheckBox2.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ContextMenuBar1.SetContextMenuEx(Me.OptionCheckBox2, Me.MenuKoloryKostek)
        Me.OptionCheckBox2.ForeColor = System.Drawing.Color.Black
        Me.OptionCheckBox2.Name = "K2"
        Me.OptionCheckBox2.UseVisualStyleBackColor = False
        '
        'OptionCheckBox3
        '
        Me.OptionCheckBox3.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.OptionCheckBox3, "K3")
        Me.OptionCheckBox3.Checked = True
        Me.OptionCheckBox3.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ContextMenuBar1.SetContextMenuEx(Me.OptionCheckBox3, Me.MenuKoloryKostek)
        Me.OptionCheckBox3.ForeColor = System.Drawing.Color.Black
        Me.OptionCheckBox3.Name = "K3"
        Me.OptionCheckBox3.UseVisualStyleBackColor = False
        '
        'OptionCheckBox4
        '
        Me.OptionCheckBox4.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.OptionCheckBox4, "K4")
        Me.OptionCheckBox4.Checked = True
        Me.OptionCheckBox4.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ContextMenuBar1.SetContextMenuEx(Me.OptionCheckBox4, Me.MenuKoloryKostek)
        Me.OptionCheckBox4.ForeColor = System.Drawing.Color.Black
        Me.OptionCheckBox4.Name = "K4"
        Me.OptionCheckBox4.UseVisualStyleBackColor = False
        '
        'OptionCheckBox5
        '
        Me.OptionCheckBox5.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.OptionCheckBox5, "K5")
        Me.ContextMenuBar1.SetContextMenuEx(Me.OptionCheckBox5, Me.MenuKoloryKostek)
        Me.OptionCheckBox5.ForeColor = System.Drawing.Color.Black
        Me.OptionCheckBox5.Name = "K5"
        Me.OptionCheckBox5.UseVisualStyleBackColor = False
        '
        'OptionCheckBox6
        '
        Me.OptionCheckBox6.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.OptionCheckBox6, "K6")
        Me.ContextMenuBar1.SetContextMenuEx(Me.OptionCheckBox6, Me.MenuKoloryKostek)
        Me.OptionCheckBox6.ForeColor = System.Drawing.Color.Black
        Me.OptionCheckBox6.Name = "K6"
        Me.OptionCheckBox6.UseVisualStyleBackColor = False
        '
        'SecondLayoutPanel
        '
        Me.SecondLayoutPanel.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.SecondLayoutPanel, "tlp2")
        Me.SecondLayoutPanel.Controls.Add(Me.nud_PaskiIloscStref, 5, 1)
        Me.SecondLayoutPanel.Controls.Add(Me.nud_PaskiSzerokoscKostki, 1, 1)
        Me.SecondLayoutPanel.Controls.Add(Me.InfoLabel3, 5, 0)
        Me.SecondLayoutPanel.Controls.Add(Me.nud_PaskiWysokoscKostki, 3, 1)
        Me.SecondLayoutPanel.Controls.Add(Me.InfoLabel1, 1, 0)
        Me.SecondLayoutPanel.Controls.Add(Me.InfoLabel2, 3, 0)
        Me.SecondLayoutPanel.Name = "tlp2"
        '
        'nud_PaskiIloscStref
        '
        resources.ApplyResources(Me.nud_PaskiIloscStref, "nud_PaskiIloscStref")
        Me.nud_PaskiIloscStref.Maximum = New Decimal(New Integer() {2147483647, 0, 0, 0})
        Me.nud_PaskiIloscStref.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nud_PaskiIloscStref.Name = "nud_PaskiIloscStref"
        Me.nud_PaskiIloscStref.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'InfoLabel3
        '
        '
        '
        '
        Me.InfoLabel3.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        resources.ApplyResources(Me.InfoLabel3, "L3")
        Me.InfoLabel3.Name = "L3"
        Me.InfoLabel3.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
        Me.InfoLabel3.TextAlignment = System.Drawing.StringAlignment.Center
        '
        'InfoLabel1
        '
        resources.ApplyResources(Me.InfoLabel1, "L1")
        '
        '
        '
        Me.InfoLabel1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.InfoLabel1.Name = "L1"
        Me.InfoLabel1.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
        Me.InfoLabel1.TextAlignment = System.Drawing.StringAlignment.Center
        '
        'InfoLabel2
        '
        '
        '
        '
        Me.InfoLabel2.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        resources.ApplyResources(Me.InfoLabel2, "L2")
        Me.InfoLabel2.Name = "L2"
        Me.InfoLabel2.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
        Me.InfoLabel2.TextAlignment = System.Drawing.StringAlignment.Center
        '
        'ViewerSekwencji
        '
        Me.ViewerSekwencji.ActivePageBorderColor = System.Drawing.Color.Transparent
        Me.ViewerSekwencji.DefaultEllipseAnnotationBorderWidth = 1.0R
        Me.ViewerSekwencji.DefaultInkAnnotationWidth = 1.0R
        Me.ViewerSekwencji.DefaultRectangleAnnotationBorderWidth = 1.0R
        resources.ApplyResources(Me.ViewerSekwencji, "ViewerSekwencji")
        Me.ViewerSekwencji.Document = Me.SequencePdfDocument
        Me.ViewerSekwencji.DownscaleLargeImages = False
        Me.ViewerSekwencji.EnableRepeatedKeys = False
        Me.ViewerSekwencji.Name = "ViewerSekwencji"
        Me.ViewerSekwencji.PageBorderColor = System.Drawing.Color.Transparent
        Me.ViewerSekwencji.PageNumber = 0
        Me.ViewerSekwencji.RenderingProgressColor = System.Drawing.Color.Empty
        Me.ViewerSekwencji.RenderingProgressDisplay = O2S.Components.PDFView4NET.PDFRenderingProgressDisplayMode.CircularWaiting
        Me.ViewerSekwencji.RequiredFormFieldHighlightColor = System.Drawing.Color.Empty
        Me.ViewerSekwencji.ScrollPosition = New System.Drawing.Point(0, 0)
        Me.ViewerSekwencji.ShowAnnotations = False
        Me.ViewerSekwencji.SubstituteFonts = Nothing
        Me.ViewerSekwencji.TextSelectionColor = System.Drawing.Color.Transparent
        Me.ViewerSekwencji.WorkMode = O2S.Components.PDFView4NET.UserInteractiveWorkMode.Default
        Me.ViewerSekwencji.ZoomMode = O2S.Components.PDFView4NET.PDFZoomMode.FitToBounds
        Me.SequencePdfDocument.Metadata = Nothing
        Me.SequencePdfDocument.PageLayout = O2S.Components.PDFView4NET.PDFPageLayout.SinglePage
        Me.SequencePdfDocument.PageMode = O2S.Components.PDFView4NET.PDFPageMode.UseNone
        Me.SequencePdfDocument.PrerenderDocumentPages = True
        Me.SequencePdfDocument.SerialNumber = "PDFVIEW4NET-SERIAL-PLACEHOLDER"
        '
        'OpenFileDialogCCS
        '
        Me.OpenFileDialogCCS.DefaultExt = "CCS"
        resources.ApplyResources(Me.OpenFileDialogCCS, "OpenFileDialogCCS")
        '
        'SaveFileDialogCCS
        '
        Me.SaveFileDialogCCS.DefaultExt = "CCS"
        resources.ApplyResources(Me.SaveFileDialogCCS, "SaveFileDialogCCS")
        Me.SaveFileDialogCCS.RestoreDirectory = True
        '
        'OkButtonsPanel
        '
        resources.ApplyResources(Me.OkButtonsPanel, "tlpOK")
        Me.OkButtonsPanel.Controls.Add(Me.btn_Anuluj, 0, 0)
        Me.OkButtonsPanel.Controls.Add(Me.btn_OK, 1, 0)
        Me.OkButtonsPanel.Name = "tlpOK"
        '
        'btn_Anuluj
        '
        Me.btn_Anuluj.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btn_Anuluj.AntiAlias = True
        Me.btn_Anuluj.BackColor = System.Drawing.Color.Transparent
        Me.btn_Anuluj.Checked = True
        Me.btn_Anuluj.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.btn_Anuluj.DialogResult = System.Windows.Forms.DialogResult.Cancel
        resources.ApplyResources(Me.btn_Anuluj, "btn_Anuluj")
        Me.btn_Anuluj.Name = "btn_Anuluj"
        Me.btn_Anuluj.PopupSide = DevComponents.DotNetBar.ePopupSide.Bottom
        Me.btn_Anuluj.ShowSubItems = False
        Me.btn_Anuluj.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
        Me.btn_Anuluj.SubItemsExpandWidth = 30
        '
        'btn_OK
        '
        Me.btn_OK.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btn_OK.AntiAlias = True
        Me.btn_OK.BackColor = System.Drawing.Color.Transparent
        Me.btn_OK.Checked = True
        Me.btn_OK.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        resources.ApplyResources(Me.btn_OK, "btn_OK")
        Me.btn_OK.Name = "btn_OK"
        Me.btn_OK.PopupSide = DevComponents.DotNetBar.ePopupSide.Bottom
        Me.btn_OK.SplitButton = True
        Me.btn_OK.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
        Me.btn_OK.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ZapiszPlikCSS})
        Me.btn_OK.SubItemsExpandWidth = 32
        Me.ToolTip.SetToolTip(Me.btn_OK, resources.GetString("btn_OK.ToolTip"))
        '
        'ZapiszPlikCSS
        '
        Me.ZapiszPlikCSS.Checked = True
        Me.ZapiszPlikCSS.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ZapiszPlikCSS.GlobalItem = False
        Me.ZapiszPlikCSS.Name = "ZapiszPlikCSS"
        resources.ApplyResources(Me.ZapiszPlikCSS, "ZapiszPlikCSS")
        '
        'ContextMenuBar1
        '
        Me.ContextMenuBar1.AntiAlias = True
        resources.ApplyResources(Me.ContextMenuBar1, "ContextMenuBar1")
        Me.ContextMenuBar1.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.MenuKoloryKostek})
        Me.ContextMenuBar1.Name = "ContextMenuBar1"
        Me.ContextMenuBar1.Stretch = True
        Me.ContextMenuBar1.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ContextMenuBar1.TabStop = False
        '
        'MenuKoloryKostek
        '
        Me.MenuKoloryKostek.AutoExpandOnClick = True
        Me.MenuKoloryKostek.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.MenuKoloryKostek.Name = "MenuKoloryKostek"
        Me.MenuKoloryKostek.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.BtnKolorKostkiGornej, Me.BtnKolorKostkiDolnej})
        resources.ApplyResources(Me.MenuKoloryKostek, "MenuKoloryKostek")
        '
        'BtnKolorKostkiGornej
        '
        Me.BtnKolorKostkiGornej.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.BtnKolorKostkiGornej.Image = My.Resources.Resources.Up16
        Me.BtnKolorKostkiGornej.Name = "BtnKolorKostkiGornej"
        Me.BtnKolorKostkiGornej.SymbolSize = 10.0!
        resources.ApplyResources(Me.BtnKolorKostkiGornej, "BtnKolorKostkiGornej")
        '
        'BtnKolorKostkiDolnej
        '
        Me.BtnKolorKostkiDolnej.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.BtnKolorKostkiDolnej.Image = My.Resources.Resources.Down16
        Me.BtnKolorKostkiDolnej.Name = "BtnKolorKostkiDolnej"
        Me.BtnKolorKostkiDolnej.SymbolSize = 10.0!
        resources.ApplyResources(Me.BtnKolorKostkiDolnej, "BtnKolorKostkiDolnej")
        '
        'gp_PodgladPaska
        '
        Me.gp_PodgladPaska.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(242, Byte), Integer))
        '
        '
        '
        Me.gp_PodgladPaska.CanvasColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(242, Byte), Integer))
        Me.gp_PodgladPaska.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
        Me.gp_PodgladPaska.Controls.Add(Me.ViewerSekwencji)
        Me.gp_PodgladPaska.DisabledBackColor = System.Drawing.Color.Empty
        Me.gp_PodgladPaska.DrawTitleBox = False
        resources.ApplyResources(Me.gp_PodgladPaska, "gp_PodgladPaska")
        Me.gp_PodgladPaska.Name = "gp_PodgladPaska"
        '
        '
        '
        Me.gp_PodgladPaska.Style.BackColorGradientAngle = 90
        Me.gp_PodgladPaska.Style.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.gp_PodgladPaska.Style.BorderBottomWidth = 1
        Me.gp_PodgladPaska.Style.BorderColor = System.Drawing.Color.Gray
        Me.gp_PodgladPaska.Style.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.gp_PodgladPaska.Style.BorderLeftWidth = 1
        Me.gp_PodgladPaska.Style.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.gp_PodgladPaska.Style.BorderRightWidth = 1
        Me.gp_PodgladPaska.Style.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.gp_PodgladPaska.Style.BorderTopWidth = 1
        Me.gp_PodgladPaska.Style.CornerDiameter = 4
        Me.gp_PodgladPaska.Style.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.gp_PodgladPaska.Style.TextAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Center
        Me.gp_PodgladPaska.Style.TextColor = System.Drawing.Color.Gray
        Me.gp_PodgladPaska.Style.TextLineAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Near
        '
        '
        '
        Me.gp_PodgladPaska.StyleMouseDown.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        '
        '
        Me.gp_PodgladPaska.StyleMouseOver.BorderColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(130, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.gp_PodgladPaska.StyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        'GroupPanel1
        '
        Me.GroupPanel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(242, Byte), Integer))
        '
        '
        '
        Me.GroupPanel1.CanvasColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(242, Byte), Integer))
        Me.GroupPanel1.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
        Me.GroupPanel1.Controls.Add(Me.ViewerPaska)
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
        'ViewerPaska
        '
        Me.ViewerPaska.ActivePageBorderColor = System.Drawing.Color.Transparent
        Me.ViewerPaska.DefaultEllipseAnnotationBorderWidth = 1.0R
        Me.ViewerPaska.DefaultInkAnnotationWidth = 1.0R
        Me.ViewerPaska.DefaultRectangleAnnotationBorderWidth = 1.0R
        resources.ApplyResources(Me.ViewerPaska, "ViewerPaska")
        Me.ViewerPaska.Document = Me.StripPdfDocument
        Me.ViewerPaska.DownscaleLargeImages = False
        Me.ViewerPaska.EnableRepeatedKeys = False
        Me.ViewerPaska.Name = "ViewerPaska"
        Me.ViewerPaska.PageBorderColor = System.Drawing.Color.Transparent
        Me.ViewerPaska.PageNumber = 0
        Me.ViewerPaska.RenderingProgressColor = System.Drawing.Color.Empty
        Me.ViewerPaska.RenderingProgressDisplay = O2S.Components.PDFView4NET.PDFRenderingProgressDisplayMode.CircularWaiting
        Me.ViewerPaska.RequiredFormFieldHighlightColor = System.Drawing.Color.Empty
        Me.ViewerPaska.ScrollPosition = New System.Drawing.Point(0, 0)
        Me.ViewerPaska.ShowAnnotations = False
        Me.ViewerPaska.SubstituteFonts = Nothing
        Me.ViewerPaska.TextSelectionColor = System.Drawing.Color.Transparent
        Me.ViewerPaska.WorkMode = O2S.Components.PDFView4NET.UserInteractiveWorkMode.Default
        Me.ViewerPaska.ZoomMode = O2S.Components.PDFView4NET.PDFZoomMode.FitToPageWidth
        Me.StripPdfDocument.Metadata = Nothing
        Me.StripPdfDocument.PageLayout = O2S.Components.PDFView4NET.PDFPageLayout.SinglePage
        Me.StripPdfDocument.PageMode = O2S.Components.PDFView4NET.PDFPageMode.UseNone
        Me.StripPdfDocument.PrerenderDocumentPages = True
        Me.StripPdfDocument.SerialNumber = "PDFVIEW4NET-SERIAL-PLACEHOLDER"
        '
        'SaveFileDialogPDF
        '
        Me.SaveFileDialogPDF.DefaultExt = "pdf"
        resources.ApplyResources(Me.SaveFileDialogPDF, "SaveFileDialogPDF")
        Me.SaveFileDialogPDF.RestoreDirectory = True
        '
        'Dodatkowe_GeneratorPaskow
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BottomLeftCornerSize = 0
        Me.BottomRightCornerSize = 0
        Me.CancelButton = Me.btn_Anuluj
        Me.CaptionFont = New System.Drawing.Font("Calibri", 9.0!)
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.GroupPanel1)
        Me.Controls.Add(Me.gp_Programowy)
        Me.Controls.Add(Me.gp_PodgladPaska)
        Me.Controls.Add(Me.ContextMenuBar1)
        Me.Controls.Add(Me.OkButtonsPanel)
        Me.DoubleBuffered = True
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.HelpButton = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Dodatkowe_GeneratorPaskow"
        Me.ShowInTaskbar = False
        Me.TitleText = "Generator pasków"
        Me.TopLeftCornerSize = 0
        Me.TopRightCornerSize = 0
        CType(Me.nud_PaskiSzerokoscKostki, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nud_PaskiWysokoscKostki, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gp_Programowy.ResumeLayout(False)
        Me.tlp_ParametryPaskadefiniowanego.ResumeLayout(False)
        Me.TableLayoutPanel5.ResumeLayout(False)
        Me.FirstLayoutPanel.ResumeLayout(False)
        Me.SecondLayoutPanel.ResumeLayout(False)
        CType(Me.nud_PaskiIloscStref, System.ComponentModel.ISupportInitialize).EndInit()
        Me.OkButtonsPanel.ResumeLayout(False)
        CType(Me.ContextMenuBar1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gp_PodgladPaska.ResumeLayout(False)
        Me.GroupPanel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
End Namespace
