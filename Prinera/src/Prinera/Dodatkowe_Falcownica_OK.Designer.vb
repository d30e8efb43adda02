Namespace Prinera
Partial Class Dodatkowe_Falcownica_OK
  Inherits DevComponents.DotNetBar.Office2007Form

  'NOTE: The following procedure is required by the Windows Form Designer
  'It can be modified using the Windows Form Designer.  
  'Do not modify it using the code editor.
  <System.Diagnostics.DebuggerStepThrough()> _
  Private Sub InitializeComponent()
    Me._components = New System.ComponentModel.Container()
    Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Dodatkowe_Falcownica_OK))
    Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
    Me.Button_Falcuj = New DevComponents.DotNetBar.ButtonX()
    Me.GP_Parametry = New DevComponents.DotNetBar.Controls.GroupPanel()
    Me.TableLayoutPanel10 = New System.Windows.Forms.TableLayoutPanel()
    Me.TableLayoutPanel9 = New System.Windows.Forms.TableLayoutPanel()
    Me.Button_KolorZnacznikaFalcu = New DevComponents.DotNetBar.ButtonX()
    Me.TableLayoutPanel8 = New System.Windows.Forms.TableLayoutPanel()
    Me.ZnacznikiFalcOdleglosc = New System.Windows.Forms.NumericUpDown()
    Me.LabelX7 = New DevComponents.DotNetBar.LabelX()
    Me.ZnacznikiFalcGrubosc = New System.Windows.Forms.NumericUpDown()
    Me.LabelX3 = New DevComponents.DotNetBar.LabelX()
    Me.PictureBox1 = New System.Windows.Forms.PictureBox()
    Me.Button_Otworz = New DevComponents.DotNetBar.ButtonX()
    Me.GP_PDF = New DevComponents.DotNetBar.Controls.GroupPanel()
    Me.TableLayoutPanel5 = New System.Windows.Forms.TableLayoutPanel()
    Me.TableLayoutPanel21 = New System.Windows.Forms.TableLayoutPanel()
    Me.nud_Filepage = New System.Windows.Forms.NumericUpDown()
    Me.LabelX10 = New DevComponents.DotNetBar.LabelX()
    Me.GroupPanel1 = New DevComponents.DotNetBar.Controls.GroupPanel()
    Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel()
    Me.RB_All = New DevComponents.DotNetBar.Controls.CheckBoxX()
    Me.RB_Recto = New DevComponents.DotNetBar.Controls.CheckBoxX()
    Me.RB_Verso = New DevComponents.DotNetBar.Controls.CheckBoxX()
    Me.TableLayoutPanel15 = New System.Windows.Forms.TableLayoutPanel()
    Me.PI6 = New System.Windows.Forms.NumericUpDown()
    Me.FoldRowSpinner5 = New System.Windows.Forms.NumericUpDown()
    Me.FoldRowSpinner4 = New System.Windows.Forms.NumericUpDown()
    Me.FoldRowSpinner3 = New System.Windows.Forms.NumericUpDown()
    Me.FoldRowSpinner2 = New System.Windows.Forms.NumericUpDown()
    Me.FoldRowSpinner1 = New System.Windows.Forms.NumericUpDown()
    Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
    Me.PageSpinner6 = New System.Windows.Forms.NumericUpDown()
    Me.PageSpinner5 = New System.Windows.Forms.NumericUpDown()
    Me.PageSpinner1 = New System.Windows.Forms.NumericUpDown()
    Me.PageSpinner4 = New System.Windows.Forms.NumericUpDown()
    Me.PageSpinner2 = New System.Windows.Forms.NumericUpDown()
    Me.PageSpinner3 = New System.Windows.Forms.NumericUpDown()
    Me.TableLayoutPanel4 = New System.Windows.Forms.TableLayoutPanel()
    Me.ButtonX_New = New DevComponents.DotNetBar.ButtonX()
    Me.ListaSchematow = New DevComponents.DotNetBar.Controls.ComboBoxEx()
    Me.ButtonX_Zapisz = New DevComponents.DotNetBar.ButtonX()
    Me.ButtonX_Usun = New DevComponents.DotNetBar.ButtonX()
    Me.ChB_Optymalizacja = New DevComponents.DotNetBar.Controls.SwitchButton()
    Me.TLP = New System.Windows.Forms.TableLayoutPanel()
    Me.CP = New DevComponents.DotNetBar.Controls.CircularProgress()
    Me.BTB_Anuluj = New DevComponents.DotNetBar.ButtonX()
    Me.TableLayoutPanel11 = New System.Windows.Forms.TableLayoutPanel()
    Me.TableLayoutPanel12 = New System.Windows.Forms.TableLayoutPanel()
    Me.TableLayoutPanel13 = New System.Windows.Forms.TableLayoutPanel()
    Me.GP_Viewer = New DevComponents.DotNetBar.Controls.GroupPanel()
    Me.Panel2 = New System.Windows.Forms.Panel()
    Me.TableLayoutPanel14 = New System.Windows.Forms.TableLayoutPanel()
    Me.tlp_ZoomViewerI = New System.Windows.Forms.TableLayoutPanel()
    Me.btn_ViewerSzerokosc = New DevComponents.DotNetBar.ButtonX()
    Me.btn_ViewerFit = New DevComponents.DotNetBar.ButtonX()
    Me.btn_ViewerWysokosc = New DevComponents.DotNetBar.ButtonX()
    Me.btn_Zoom100 = New DevComponents.DotNetBar.ButtonX()
    Me.btn_ZoomPlus30 = New DevComponents.DotNetBar.ButtonX()
    Me.btn_ZoomMinus30 = New DevComponents.DotNetBar.ButtonX()
    Me.btn_WorkMode = New DevComponents.DotNetBar.ButtonX()
    Me.btn_Lupka = New DevComponents.DotNetBar.ButtonX()
    Me.btn_PaskiPrzewijania = New DevComponents.DotNetBar.ButtonX()
    Me.btn_SIATKA_I = New DevComponents.DotNetBar.ButtonX()
    Me.btn_PreviewTrue = New DevComponents.DotNetBar.ButtonX()
    Me.btn_Wymiarowanie = New DevComponents.DotNetBar.ButtonX()
    Me.Viewer = New ceTe.DynamicPDF.Viewer.PdfViewer()
    Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me._components)
    Me.GP_Parametry.SuspendLayout()
    Me.TableLayoutPanel10.SuspendLayout()
    Me.TableLayoutPanel9.SuspendLayout()
    Me.TableLayoutPanel8.SuspendLayout()
    CType(Me.ZnacznikiFalcOdleglosc, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.ZnacznikiFalcGrubosc, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.GP_PDF.SuspendLayout()
    Me.TableLayoutPanel5.SuspendLayout()
    Me.TableLayoutPanel21.SuspendLayout()
    CType(Me.nud_Filepage, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.GroupPanel1.SuspendLayout()
    Me.TableLayoutPanel3.SuspendLayout()
    Me.TableLayoutPanel15.SuspendLayout()
    CType(Me.PI6, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.FoldRowSpinner5, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.FoldRowSpinner4, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.FoldRowSpinner3, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.FoldRowSpinner2, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.FoldRowSpinner1, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.TableLayoutPanel1.SuspendLayout()
    CType(Me.PageSpinner6, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.PageSpinner5, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.PageSpinner1, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.PageSpinner4, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.PageSpinner2, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.PageSpinner3, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.TableLayoutPanel4.SuspendLayout()
    Me.TLP.SuspendLayout()
    Me.TableLayoutPanel11.SuspendLayout()
    Me.TableLayoutPanel12.SuspendLayout()
    Me.TableLayoutPanel13.SuspendLayout()
    Me.GP_Viewer.SuspendLayout()
    Me.Panel2.SuspendLayout()
    Me.TableLayoutPanel14.SuspendLayout()
    Me.tlp_ZoomViewerI.SuspendLayout()
    Me.SuspendLayout()
    '
    'OpenFileDialog1
    '
    resources.ApplyResources(Me.OpenFileDialog1, "OpenFileDialog1")
    '
    'Button_Falcuj
    '
    Me.Button_Falcuj.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
    Me.Button_Falcuj.BackColor = System.Drawing.Color.Transparent
    Me.Button_Falcuj.Checked = True
    Me.Button_Falcuj.ColorTable = DevComponents.DotNetBar.eButtonColor.Office2010WithBackground
    resources.ApplyResources(Me.Button_Falcuj, "Button_Falcuj")
    Me.Button_Falcuj.Name = "Button_Falcuj"
    Me.Button_Falcuj.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
    '
    'GP_Parametry
    '
    Me.GP_Parametry.BackColor = System.Drawing.Color.FromArgb(CType(CType(45, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(48, Byte), Integer))
    Me.GP_Parametry.CanvasColor = System.Drawing.Color.FromArgb(CType(CType(45, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(48, Byte), Integer))
    Me.GP_Parametry.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
    Me.GP_Parametry.Controls.Add(Me.TableLayoutPanel10)
    Me.GP_Parametry.DisabledBackColor = System.Drawing.Color.Empty
    Me.GP_Parametry.DrawTitleBox = False
    resources.ApplyResources(Me.GP_Parametry, "GP_Parametry")
    Me.GP_Parametry.Name = "GP_Parametry"
    '
    '
    '
    Me.GP_Parametry.Style.BackColorGradientAngle = 90
    Me.GP_Parametry.Style.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
    Me.GP_Parametry.Style.BorderBottomWidth = 1
    Me.GP_Parametry.Style.BorderColor = System.Drawing.Color.Gray
    Me.GP_Parametry.Style.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
    Me.GP_Parametry.Style.BorderLeftWidth = 1
    Me.GP_Parametry.Style.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
    Me.GP_Parametry.Style.BorderRightWidth = 1
    Me.GP_Parametry.Style.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
    Me.GP_Parametry.Style.BorderTopWidth = 1
    Me.GP_Parametry.Style.CornerDiameter = 4
    Me.GP_Parametry.Style.CornerType = DevComponents.DotNetBar.eCornerType.Square
    Me.GP_Parametry.Style.TextAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Center
    Me.GP_Parametry.Style.TextColor = System.Drawing.Color.Gray
    Me.GP_Parametry.Style.TextLineAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Near
    '
    '
    '
    Me.GP_Parametry.StyleMouseDown.CornerType = DevComponents.DotNetBar.eCornerType.Square
    '
    '
    '
    Me.GP_Parametry.StyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square
    '
    'TableLayoutPanel10
    '
    resources.ApplyResources(Me.TableLayoutPanel10, "TableLayoutPanel10")
    Me.TableLayoutPanel10.Controls.Add(Me.TableLayoutPanel9, 0, 0)
    Me.TableLayoutPanel10.Name = "TableLayoutPanel10"
    '
    'TableLayoutPanel9
    '
    resources.ApplyResources(Me.TableLayoutPanel9, "TableLayoutPanel9")
    Me.TableLayoutPanel9.Controls.Add(Me.Button_KolorZnacznikaFalcu, 0, 1)
    Me.TableLayoutPanel9.Controls.Add(Me.TableLayoutPanel8, 0, 0)
    Me.TableLayoutPanel9.Controls.Add(Me.PictureBox1, 0, 2)
    Me.TableLayoutPanel9.Name = "TableLayoutPanel9"
    '
    'Button_KolorZnacznikaFalcu
    '
    Me.Button_KolorZnacznikaFalcu.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
    Me.Button_KolorZnacznikaFalcu.BackColor = System.Drawing.Color.Transparent
    Me.Button_KolorZnacznikaFalcu.Checked = True
    Me.Button_KolorZnacznikaFalcu.ColorTable = DevComponents.DotNetBar.eButtonColor.Office2010WithBackground
    resources.ApplyResources(Me.Button_KolorZnacznikaFalcu, "Button_KolorZnacznikaFalcu")
    Me.Button_KolorZnacznikaFalcu.Name = "Button_KolorZnacznikaFalcu"
    Me.Button_KolorZnacznikaFalcu.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor()
    Me.Button_KolorZnacznikaFalcu.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
    '
    'TableLayoutPanel8
    '
    resources.ApplyResources(Me.TableLayoutPanel8, "TableLayoutPanel8")
    Me.TableLayoutPanel8.Controls.Add(Me.ZnacznikiFalcOdleglosc, 2, 0)
    Me.TableLayoutPanel8.Controls.Add(Me.LabelX7, 1, 0)
    Me.TableLayoutPanel8.Controls.Add(Me.ZnacznikiFalcGrubosc, 5, 0)
    Me.TableLayoutPanel8.Controls.Add(Me.LabelX3, 4, 0)
    Me.TableLayoutPanel8.Name = "TableLayoutPanel8"
    '
    'ZnacznikiFalcOdleglosc
    '
    Me.ZnacznikiFalcOdleglosc.DecimalPlaces = 1
    resources.ApplyResources(Me.ZnacznikiFalcOdleglosc, "ZnacznikiFalcOdleglosc")
    Me.ZnacznikiFalcOdleglosc.Maximum = New Decimal(New Integer() {50000, 0, 0, 0})
    Me.ZnacznikiFalcOdleglosc.Name = "ZnacznikiFalcOdleglosc"
    Me.ZnacznikiFalcOdleglosc.Value = New Decimal(New Integer() {2, 0, 0, 0})
    '
    'LabelX7
    '
    resources.ApplyResources(Me.LabelX7, "LabelX7")
    '
    '
    '
    Me.LabelX7.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
    Me.LabelX7.ForeColor = System.Drawing.Color.DarkGray
    Me.LabelX7.Name = "LabelX7"
    Me.LabelX7.TextAlignment = System.Drawing.StringAlignment.Far
    '
    'ZnacznikiFalcGrubosc
    '
    Me.ZnacznikiFalcGrubosc.DecimalPlaces = 1
    resources.ApplyResources(Me.ZnacznikiFalcGrubosc, "ZnacznikiFalcGrubosc")
    Me.ZnacznikiFalcGrubosc.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
    Me.ZnacznikiFalcGrubosc.Minimum = New Decimal(New Integer() {1, 0, 0, 131072})
    Me.ZnacznikiFalcGrubosc.Name = "ZnacznikiFalcGrubosc"
    Me.ZnacznikiFalcGrubosc.Value = New Decimal(New Integer() {5, 0, 0, 65536})
    '
    'LabelX3
    '
    resources.ApplyResources(Me.LabelX3, "LabelX3")
    '
    '
    '
    Me.LabelX3.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
    Me.LabelX3.ForeColor = System.Drawing.Color.DarkGray
    Me.LabelX3.Name = "LabelX3"
    Me.LabelX3.TextAlignment = System.Drawing.StringAlignment.Far
    '
    'PictureBox1
    '
    resources.ApplyResources(Me.PictureBox1, "PictureBox1")
    Me.PictureBox1.Image = Global.My.Resources.Resources.Falcownica
    Me.PictureBox1.Name = "PictureBox1"
    Me.PictureBox1.TabStop = False
    '
    'Button_Otworz
    '
    Me.Button_Otworz.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
    Me.Button_Otworz.BackColor = System.Drawing.Color.Transparent
    Me.Button_Otworz.Checked = True
    Me.Button_Otworz.ColorTable = DevComponents.DotNetBar.eButtonColor.Office2010WithBackground
    resources.ApplyResources(Me.Button_Otworz, "Button_Otworz")
    Me.Button_Otworz.Name = "Button_Otworz"
    Me.Button_Otworz.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
    '
    'GP_PDF
    '
    Me.GP_PDF.BackColor = System.Drawing.Color.FromArgb(CType(CType(45, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(48, Byte), Integer))
    Me.GP_PDF.CanvasColor = System.Drawing.Color.FromArgb(CType(CType(45, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(48, Byte), Integer))
    Me.GP_PDF.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
    Me.GP_PDF.Controls.Add(Me.TableLayoutPanel5)
    Me.GP_PDF.DisabledBackColor = System.Drawing.Color.Empty
    resources.ApplyResources(Me.GP_PDF, "GP_PDF")
    Me.GP_PDF.DrawTitleBox = False
    Me.GP_PDF.Name = "GP_PDF"
    '
    '
    '
    Me.GP_PDF.Style.BackColorGradientAngle = 90
    Me.GP_PDF.Style.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
    Me.GP_PDF.Style.BorderBottomWidth = 1
    Me.GP_PDF.Style.BorderColor = System.Drawing.Color.Gray
    Me.GP_PDF.Style.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
    Me.GP_PDF.Style.BorderLeftWidth = 1
    Me.GP_PDF.Style.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
    Me.GP_PDF.Style.BorderRightWidth = 1
    Me.GP_PDF.Style.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
    Me.GP_PDF.Style.BorderTopWidth = 1
    Me.GP_PDF.Style.CornerDiameter = 4
    Me.GP_PDF.Style.CornerType = DevComponents.DotNetBar.eCornerType.Square
    Me.GP_PDF.Style.TextAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Center
    Me.GP_PDF.Style.TextColor = System.Drawing.Color.Gray
    Me.GP_PDF.Style.TextLineAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Near
    '
    '
    '
    Me.GP_PDF.StyleMouseDown.CornerType = DevComponents.DotNetBar.eCornerType.Square
    '
    '
    '
    Me.GP_PDF.StyleMouseOver.BorderColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(130, Byte), Integer), CType(CType(0, Byte), Integer))
    Me.GP_PDF.StyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square
    '
    'TableLayoutPanel5
    '
    resources.ApplyResources(Me.TableLayoutPanel5, "TableLayoutPanel5")
    Me.TableLayoutPanel5.Controls.Add(Me.Button_Otworz, 0, 0)
    Me.TableLayoutPanel5.Controls.Add(Me.TableLayoutPanel21, 0, 1)
    Me.TableLayoutPanel5.Name = "TableLayoutPanel5"
    '
    'TableLayoutPanel21
    '
    resources.ApplyResources(Me.TableLayoutPanel21, "TableLayoutPanel21")
    Me.TableLayoutPanel21.Controls.Add(Me.nud_Filepage, 2, 0)
    Me.TableLayoutPanel21.Controls.Add(Me.LabelX10, 1, 0)
    Me.TableLayoutPanel21.Name = "TableLayoutPanel21"
    '
    'nud_Filepage
    '
    resources.ApplyResources(Me.nud_Filepage, "nud_Filepage")
    Me.nud_Filepage.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
    Me.nud_Filepage.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
    Me.nud_Filepage.Name = "nud_Filepage"
    Me.nud_Filepage.Value = New Decimal(New Integer() {1, 0, 0, 0})
    '
    'LabelX10
    '
    resources.ApplyResources(Me.LabelX10, "LabelX10")
    '
    '
    '
    Me.LabelX10.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
    Me.LabelX10.Name = "LabelX10"
    Me.LabelX10.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
    Me.LabelX10.TextAlignment = System.Drawing.StringAlignment.Far
    '
    'GroupPanel1
    '
    Me.GroupPanel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(45, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(48, Byte), Integer))
    Me.GroupPanel1.CanvasColor = System.Drawing.Color.FromArgb(CType(CType(45, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(48, Byte), Integer))
    Me.GroupPanel1.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
    Me.GroupPanel1.Controls.Add(Me.TableLayoutPanel3)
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
    Me.GroupPanel1.StyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square
    '
    'TableLayoutPanel3
    '
    resources.ApplyResources(Me.TableLayoutPanel3, "TableLayoutPanel3")
    Me.TableLayoutPanel3.Controls.Add(Me.RB_All, 1, 0)
    Me.TableLayoutPanel3.Controls.Add(Me.RB_Recto, 2, 0)
    Me.TableLayoutPanel3.Controls.Add(Me.RB_Verso, 3, 0)
    Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
    '
    'RB_All
    '
    resources.ApplyResources(Me.RB_All, "RB_All")
    '
    '
    '
    Me.RB_All.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
    Me.RB_All.CheckBoxStyle = DevComponents.DotNetBar.eCheckBoxStyle.RadioButton
    Me.RB_All.Checked = True
    Me.RB_All.CheckState = System.Windows.Forms.CheckState.Checked
    Me.RB_All.CheckValue = CObj(resources.GetObject("RB_All.CheckValue"))
    Me.RB_All.FocusCuesEnabled = False
    Me.RB_All.Name = "RB_All"
    Me.RB_All.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
    '
    'RB_Recto
    '
    resources.ApplyResources(Me.RB_Recto, "RB_Recto")
    '
    '
    '
    Me.RB_Recto.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
    Me.RB_Recto.CheckBoxStyle = DevComponents.DotNetBar.eCheckBoxStyle.RadioButton
    Me.RB_Recto.FocusCuesEnabled = False
    Me.RB_Recto.Name = "RB_Recto"
    Me.RB_Recto.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
    '
    'RB_Verso
    '
    resources.ApplyResources(Me.RB_Verso, "RB_Verso")
    '
    '
    '
    Me.RB_Verso.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
    Me.RB_Verso.CheckBoxStyle = DevComponents.DotNetBar.eCheckBoxStyle.RadioButton
    Me.RB_Verso.FocusCuesEnabled = False
    Me.RB_Verso.Name = "RB_Verso"
    Me.RB_Verso.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
    '
    'TableLayoutPanel15
    '
    resources.ApplyResources(Me.TableLayoutPanel15, "TableLayoutPanel15")
    Me.TableLayoutPanel15.Controls.Add(Me.PI6, 0, 6)
    Me.TableLayoutPanel15.Controls.Add(Me.FoldRowSpinner5, 0, 5)
    Me.TableLayoutPanel15.Controls.Add(Me.FoldRowSpinner4, 0, 4)
    Me.TableLayoutPanel15.Controls.Add(Me.FoldRowSpinner3, 0, 3)
    Me.TableLayoutPanel15.Controls.Add(Me.FoldRowSpinner2, 0, 2)
    Me.TableLayoutPanel15.Controls.Add(Me.FoldRowSpinner1, 0, 1)
    Me.TableLayoutPanel15.Name = "TableLayoutPanel15"
    '
    'PI6
    '
    Me.PI6.DecimalPlaces = 1
    resources.ApplyResources(Me.PI6, "PI6")
    Me.PI6.Maximum = New Decimal(New Integer() {50000, 0, 0, 0})
    Me.PI6.Name = "PI6"
    '
    'FoldRowSpinner5
    '
    Me.FoldRowSpinner5.DecimalPlaces = 1
    resources.ApplyResources(Me.FoldRowSpinner5, "PI5")
    Me.FoldRowSpinner5.Maximum = New Decimal(New Integer() {50000, 0, 0, 0})
    Me.FoldRowSpinner5.Name = "PI5"
    '
    'FoldRowSpinner4
    '
    Me.FoldRowSpinner4.DecimalPlaces = 1
    resources.ApplyResources(Me.FoldRowSpinner4, "PI4")
    Me.FoldRowSpinner4.Maximum = New Decimal(New Integer() {50000, 0, 0, 0})
    Me.FoldRowSpinner4.Name = "PI4"
    '
    'FoldRowSpinner3
    '
    Me.FoldRowSpinner3.DecimalPlaces = 1
    resources.ApplyResources(Me.FoldRowSpinner3, "PI3")
    Me.FoldRowSpinner3.Maximum = New Decimal(New Integer() {50000, 0, 0, 0})
    Me.FoldRowSpinner3.Name = "PI3"
    '
    'FoldRowSpinner2
    '
    Me.FoldRowSpinner2.DecimalPlaces = 1
    resources.ApplyResources(Me.FoldRowSpinner2, "PI2")
    Me.FoldRowSpinner2.Maximum = New Decimal(New Integer() {50000, 0, 0, 0})
    Me.FoldRowSpinner2.Name = "PI2"
    '
    'FoldRowSpinner1
    '
    Me.FoldRowSpinner1.DecimalPlaces = 1
    resources.ApplyResources(Me.FoldRowSpinner1, "PI1")
    Me.FoldRowSpinner1.Maximum = New Decimal(New Integer() {50000, 0, 0, 0})
    Me.FoldRowSpinner1.Name = "PI1"
    '
    'TableLayoutPanel1
    '
    resources.ApplyResources(Me.TableLayoutPanel1, "TableLayoutPanel1")
    Me.TableLayoutPanel1.Controls.Add(Me.PageSpinner6, 6, 0)
    Me.TableLayoutPanel1.Controls.Add(Me.PageSpinner5, 5, 0)
    Me.TableLayoutPanel1.Controls.Add(Me.PageSpinner1, 1, 0)
    Me.TableLayoutPanel1.Controls.Add(Me.PageSpinner4, 4, 0)
    Me.TableLayoutPanel1.Controls.Add(Me.PageSpinner2, 2, 0)
    Me.TableLayoutPanel1.Controls.Add(Me.PageSpinner3, 3, 0)
    Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
    '
    'PageSpinner6
    '
    Me.PageSpinner6.DecimalPlaces = 1
    resources.ApplyResources(Me.PageSpinner6, "PZ6")
    Me.PageSpinner6.Maximum = New Decimal(New Integer() {50000, 0, 0, 0})
    Me.PageSpinner6.Name = "PZ6"
    '
    'PageSpinner5
    '
    Me.PageSpinner5.DecimalPlaces = 1
    resources.ApplyResources(Me.PageSpinner5, "PZ5")
    Me.PageSpinner5.Maximum = New Decimal(New Integer() {50000, 0, 0, 0})
    Me.PageSpinner5.Name = "PZ5"
    '
    'PageSpinner1
    '
    Me.PageSpinner1.DecimalPlaces = 1
    resources.ApplyResources(Me.PageSpinner1, "PZ1")
    Me.PageSpinner1.Maximum = New Decimal(New Integer() {50000, 0, 0, 0})
    Me.PageSpinner1.Name = "PZ1"
    '
    'PageSpinner4
    '
    Me.PageSpinner4.DecimalPlaces = 1
    resources.ApplyResources(Me.PageSpinner4, "PZ4")
    Me.PageSpinner4.Maximum = New Decimal(New Integer() {50000, 0, 0, 0})
    Me.PageSpinner4.Name = "PZ4"
    '
    'PageSpinner2
    '
    Me.PageSpinner2.DecimalPlaces = 1
    resources.ApplyResources(Me.PageSpinner2, "PZ2")
    Me.PageSpinner2.Maximum = New Decimal(New Integer() {50000, 0, 0, 0})
    Me.PageSpinner2.Name = "PZ2"
    '
    'PageSpinner3
    '
    Me.PageSpinner3.DecimalPlaces = 1
    resources.ApplyResources(Me.PageSpinner3, "PZ3")
    Me.PageSpinner3.Maximum = New Decimal(New Integer() {50000, 0, 0, 0})
    Me.PageSpinner3.Name = "PZ3"
    '
    'TableLayoutPanel4
    '
    resources.ApplyResources(Me.TableLayoutPanel4, "TableLayoutPanel4")
    Me.TableLayoutPanel4.Controls.Add(Me.ButtonX_New, 0, 0)
    Me.TableLayoutPanel4.Controls.Add(Me.ListaSchematow, 0, 0)
    Me.TableLayoutPanel4.Controls.Add(Me.ButtonX_Zapisz, 2, 0)
    Me.TableLayoutPanel4.Controls.Add(Me.ButtonX_Usun, 3, 0)
    Me.TableLayoutPanel4.Name = "TableLayoutPanel4"
    Me.TableLayoutPanel4.TabStop = True
    '
    'ButtonX_New
    '
    Me.ButtonX_New.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
    Me.ButtonX_New.AntiAlias = True
    resources.ApplyResources(Me.ButtonX_New, "ButtonX_New")
    Me.ButtonX_New.ColorTable = DevComponents.DotNetBar.eButtonColor.Office2010WithBackground
    Me.ButtonX_New.Cursor = System.Windows.Forms.Cursors.Hand
    Me.ButtonX_New.HotTrackingStyle = DevComponents.DotNetBar.eHotTrackingStyle.Image
    Me.ButtonX_New.Image = Global.My.Resources.Resources.CircleAdd16
    Me.ButtonX_New.ImageAlt = Global.My.Resources.Resources.CircleAdd16al
    Me.ButtonX_New.Name = "ButtonX_New"
    Me.ButtonX_New.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor()
    Me.ButtonX_New.ShowSubItems = False
    Me.ButtonX_New.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
    Me.ButtonX_New.SubItemsExpandWidth = 30
    ToolTip1.SetToolTip(Me.ButtonX_New, resources.GetString("ButtonX_New.ToolTip"))
    '
    'ListaSchematow
    '
    Me.ListaSchematow.DisplayMember = "NazwaPliku"
    resources.ApplyResources(Me.ListaSchematow, "ListaSchematow")
    Me.ListaSchematow.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
    Me.ListaSchematow.ForeColor = System.Drawing.Color.Black
    Me.ListaSchematow.FormattingEnabled = True
    Me.ListaSchematow.Name = "ListaSchematow"
    Me.ListaSchematow.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
    '
    'ButtonX_Zapisz
    '
    Me.ButtonX_Zapisz.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
    Me.ButtonX_Zapisz.AntiAlias = True
    resources.ApplyResources(Me.ButtonX_Zapisz, "ButtonX_Zapisz")
    Me.ButtonX_Zapisz.ColorTable = DevComponents.DotNetBar.eButtonColor.Office2010WithBackground
    Me.ButtonX_Zapisz.Cursor = System.Windows.Forms.Cursors.Hand
    Me.ButtonX_Zapisz.HotTrackingStyle = DevComponents.DotNetBar.eHotTrackingStyle.Image
    Me.ButtonX_Zapisz.Image = Global.My.Resources.Resources.Save16
    Me.ButtonX_Zapisz.ImageAlt = Global.My.Resources.Resources.Save16al
    Me.ButtonX_Zapisz.Name = "ButtonX_Zapisz"
    Me.ButtonX_Zapisz.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor()
    Me.ButtonX_Zapisz.ShowSubItems = False
    Me.ButtonX_Zapisz.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
    Me.ButtonX_Zapisz.SubItemsExpandWidth = 30
    '
    'ButtonX_Usun
    '
    Me.ButtonX_Usun.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
    Me.ButtonX_Usun.AntiAlias = True
    resources.ApplyResources(Me.ButtonX_Usun, "ButtonX_Usun")
    Me.ButtonX_Usun.ColorTable = DevComponents.DotNetBar.eButtonColor.Office2010WithBackground
    Me.ButtonX_Usun.Cursor = System.Windows.Forms.Cursors.Hand
    Me.ButtonX_Usun.HotTrackingStyle = DevComponents.DotNetBar.eHotTrackingStyle.Image
    Me.ButtonX_Usun.Image = Global.My.Resources.Resources.Delete16
    Me.ButtonX_Usun.ImageAlt = Global.My.Resources.Resources.Delete16al
    Me.ButtonX_Usun.Name = "ButtonX_Usun"
    Me.ButtonX_Usun.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor()
    Me.ButtonX_Usun.ShowSubItems = False
    Me.ButtonX_Usun.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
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
    Me.ChB_Optymalizacja.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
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
    Me.CP.ProgressBarType = DevComponents.DotNetBar.eCircularProgressType.Donut
    Me.CP.ProgressColor = System.Drawing.Color.Gray
    Me.CP.ProgressTextColor = System.Drawing.Color.Black
    Me.CP.ProgressTextFormat = "Przekształcanie..."
    Me.CP.ProgressTextVisible = True
    Me.CP.Style = DevComponents.DotNetBar.eDotNetBarStyle.OfficeXP
    '
    'BTB_Anuluj
    '
    Me.BTB_Anuluj.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
    Me.BTB_Anuluj.BackColor = System.Drawing.Color.Transparent
    Me.BTB_Anuluj.Checked = True
    Me.BTB_Anuluj.ColorTable = DevComponents.DotNetBar.eButtonColor.Office2010WithBackground
    Me.BTB_Anuluj.DialogResult = System.Windows.Forms.DialogResult.Cancel
    resources.ApplyResources(Me.BTB_Anuluj, "BTB_Anuluj")
    Me.BTB_Anuluj.Name = "BTB_Anuluj"
    Me.BTB_Anuluj.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
    Me.BTB_Anuluj.SymbolSize = 15.0!
    '
    'TableLayoutPanel11
    '
    resources.ApplyResources(Me.TableLayoutPanel11, "TableLayoutPanel11")
    Me.TableLayoutPanel11.Controls.Add(Me.GP_Parametry, 0, 2)
    Me.TableLayoutPanel11.Controls.Add(Me.GroupPanel1, 0, 3)
    Me.TableLayoutPanel11.Controls.Add(Me.TableLayoutPanel12, 0, 8)
    Me.TableLayoutPanel11.Controls.Add(Me.ChB_Optymalizacja, 0, 7)
    Me.TableLayoutPanel11.Controls.Add(Me.GP_PDF, 0, 0)
    Me.TableLayoutPanel11.Controls.Add(Me.TableLayoutPanel4, 0, 1)
    Me.TableLayoutPanel11.Name = "TableLayoutPanel11"
    '
    'TableLayoutPanel12
    '
    resources.ApplyResources(Me.TableLayoutPanel12, "TableLayoutPanel12")
    Me.TableLayoutPanel12.Controls.Add(Me.Button_Falcuj, 1, 1)
    Me.TableLayoutPanel12.Controls.Add(Me.BTB_Anuluj, 0, 1)
    Me.TableLayoutPanel12.Name = "TableLayoutPanel12"
    '
    'TableLayoutPanel13
    '
    resources.ApplyResources(Me.TableLayoutPanel13, "TableLayoutPanel13")
    Me.TableLayoutPanel13.Controls.Add(Me.GP_Viewer, 0, 0)
    Me.TableLayoutPanel13.Controls.Add(Me.TableLayoutPanel11, 1, 0)
    Me.TableLayoutPanel13.Name = "TableLayoutPanel13"
    '
    'GP_Viewer
    '
    Me.GP_Viewer.BackColor = System.Drawing.Color.FromArgb(CType(CType(45, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(48, Byte), Integer))
    Me.GP_Viewer.CanvasColor = System.Drawing.Color.FromArgb(CType(CType(45, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(48, Byte), Integer))
    Me.GP_Viewer.Controls.Add(Me.Panel2)
    Me.GP_Viewer.DisabledBackColor = System.Drawing.Color.Empty
    resources.ApplyResources(Me.GP_Viewer, "GP_Viewer")
    Me.GP_Viewer.DrawTitleBox = False
    Me.GP_Viewer.Name = "GP_Viewer"
    '
    '
    '
    Me.GP_Viewer.Style.BackColorGradientAngle = 90
    Me.GP_Viewer.Style.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
    Me.GP_Viewer.Style.BorderBottomWidth = 1
    Me.GP_Viewer.Style.BorderColor = System.Drawing.Color.Gray
    Me.GP_Viewer.Style.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
    Me.GP_Viewer.Style.BorderLeftWidth = 1
    Me.GP_Viewer.Style.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
    Me.GP_Viewer.Style.BorderRightWidth = 1
    Me.GP_Viewer.Style.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
    Me.GP_Viewer.Style.BorderTopWidth = 1
    Me.GP_Viewer.Style.CornerDiameter = 4
    Me.GP_Viewer.Style.CornerType = DevComponents.DotNetBar.eCornerType.Square
    Me.GP_Viewer.Style.TextAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Center
    Me.GP_Viewer.Style.TextColor = System.Drawing.Color.Gray
    Me.GP_Viewer.Style.TextLineAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Near
    '
    '
    '
    Me.GP_Viewer.StyleMouseDown.CornerType = DevComponents.DotNetBar.eCornerType.Square
    '
    '
    '
    Me.GP_Viewer.StyleMouseOver.BorderColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(130, Byte), Integer), CType(CType(0, Byte), Integer))
    Me.GP_Viewer.StyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square
    '
    'Panel2
    '
    Me.Panel2.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(242, Byte), Integer), CType(CType(241, Byte), Integer))
    Me.Panel2.Controls.Add(Me.TableLayoutPanel14)
    resources.ApplyResources(Me.Panel2, "Panel2")
    Me.Panel2.Name = "Panel2"
    '
    'TableLayoutPanel14
    '
    resources.ApplyResources(Me.TableLayoutPanel14, "TableLayoutPanel14")
    Me.TableLayoutPanel14.Controls.Add(Me.tlp_ZoomViewerI, 1, 0)
    Me.TableLayoutPanel14.Controls.Add(Me.TableLayoutPanel1, 1, 1)
    Me.TableLayoutPanel14.Controls.Add(Me.TableLayoutPanel15, 0, 2)
    Me.TableLayoutPanel14.Controls.Add(Me.Viewer, 1, 2)
    Me.TableLayoutPanel14.Name = "TableLayoutPanel14"
    '
    'tlp_ZoomViewerI
    '
    resources.ApplyResources(Me.tlp_ZoomViewerI, "tlp_ZoomViewerI")
    Me.tlp_ZoomViewerI.Controls.Add(Me.btn_ViewerSzerokosc, 2, 0)
    Me.tlp_ZoomViewerI.Controls.Add(Me.btn_ViewerFit, 1, 0)
    Me.tlp_ZoomViewerI.Controls.Add(Me.btn_ViewerWysokosc, 3, 0)
    Me.tlp_ZoomViewerI.Controls.Add(Me.btn_Zoom100, 4, 0)
    Me.tlp_ZoomViewerI.Controls.Add(Me.btn_ZoomPlus30, 5, 0)
    Me.tlp_ZoomViewerI.Controls.Add(Me.btn_ZoomMinus30, 6, 0)
    Me.tlp_ZoomViewerI.Controls.Add(Me.btn_WorkMode, 7, 0)
    Me.tlp_ZoomViewerI.Controls.Add(Me.btn_Lupka, 8, 0)
    Me.tlp_ZoomViewerI.Controls.Add(Me.btn_PaskiPrzewijania, 10, 0)
    Me.tlp_ZoomViewerI.Controls.Add(Me.btn_SIATKA_I, 9, 0)
    Me.tlp_ZoomViewerI.Controls.Add(Me.btn_PreviewTrue, 12, 0)
    Me.tlp_ZoomViewerI.Controls.Add(Me.btn_Wymiarowanie, 11, 0)
    Me.tlp_ZoomViewerI.Name = "tlp_ZoomViewerI"
    '
    'btn_ViewerSzerokosc
    '
    Me.btn_ViewerSzerokosc.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
    Me.btn_ViewerSzerokosc.AntiAlias = True
    Me.btn_ViewerSzerokosc.ColorTable = DevComponents.DotNetBar.eButtonColor.Office2010WithBackground
    Me.btn_ViewerSzerokosc.Cursor = System.Windows.Forms.Cursors.Hand
    resources.ApplyResources(Me.btn_ViewerSzerokosc, "btn_ViewerSzerokosc")
    Me.btn_ViewerSzerokosc.FocusCuesEnabled = False
    Me.btn_ViewerSzerokosc.Image = Global.My.Resources.Resources.ZoomWidth24
    Me.btn_ViewerSzerokosc.ImageAlt = Global.My.Resources.Resources.ZoomWidth24al
    Me.btn_ViewerSzerokosc.Name = "btn_ViewerSzerokosc"
    Me.btn_ViewerSzerokosc.ShowSubItems = False
    Me.btn_ViewerSzerokosc.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
    Me.btn_ViewerSzerokosc.SymbolSize = 12.0!
    ToolTip1.SetToolTip(Me.btn_ViewerSzerokosc, resources.GetString("btn_ViewerSzerokosc.ToolTip"))
    '
    'btn_ViewerFit
    '
    Me.btn_ViewerFit.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
    Me.btn_ViewerFit.AntiAlias = True
    Me.btn_ViewerFit.ColorTable = DevComponents.DotNetBar.eButtonColor.Office2010WithBackground
    Me.btn_ViewerFit.Cursor = System.Windows.Forms.Cursors.Hand
    resources.ApplyResources(Me.btn_ViewerFit, "btn_ViewerFit")
    Me.btn_ViewerFit.FocusCuesEnabled = False
    Me.btn_ViewerFit.Image = Global.My.Resources.Resources.ZoomFit24
    Me.btn_ViewerFit.ImageAlt = Global.My.Resources.Resources.ZoomFit24al
    Me.btn_ViewerFit.Name = "btn_ViewerFit"
    Me.btn_ViewerFit.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor()
    Me.btn_ViewerFit.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
    Me.btn_ViewerFit.SymbolSize = 12.0!
    ToolTip1.SetToolTip(Me.btn_ViewerFit, resources.GetString("btn_ViewerFit.ToolTip"))
    '
    'btn_ViewerWysokosc
    '
    Me.btn_ViewerWysokosc.AccessibleRole = System.Windows.Forms.AccessibleRole.CheckButton
    Me.btn_ViewerWysokosc.AntiAlias = True
    Me.btn_ViewerWysokosc.ColorTable = DevComponents.DotNetBar.eButtonColor.Office2010WithBackground
    Me.btn_ViewerWysokosc.Cursor = System.Windows.Forms.Cursors.Hand
    resources.ApplyResources(Me.btn_ViewerWysokosc, "btn_ViewerWysokosc")
    Me.btn_ViewerWysokosc.FocusCuesEnabled = False
    Me.btn_ViewerWysokosc.Image = Global.My.Resources.Resources.ZoomHeight24
    Me.btn_ViewerWysokosc.ImageAlt = Global.My.Resources.Resources.ZoomHeight24al
    Me.btn_ViewerWysokosc.Name = "btn_ViewerWysokosc"
    Me.btn_ViewerWysokosc.ShowSubItems = False
    Me.btn_ViewerWysokosc.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
    Me.btn_ViewerWysokosc.SymbolSize = 12.0!
    ToolTip1.SetToolTip(Me.btn_ViewerWysokosc, resources.GetString("btn_ViewerWysokosc.ToolTip"))
    '
    'btn_Zoom100
    '
    Me.btn_Zoom100.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
    Me.btn_Zoom100.AntiAlias = True
    Me.btn_Zoom100.ColorTable = DevComponents.DotNetBar.eButtonColor.Office2010WithBackground
    Me.btn_Zoom100.Cursor = System.Windows.Forms.Cursors.Hand
    resources.ApplyResources(Me.btn_Zoom100, "btn_Zoom100")
    Me.btn_Zoom100.FocusCuesEnabled = False
    Me.btn_Zoom100.Image = Global.My.Resources.Resources.Zomm100
    Me.btn_Zoom100.ImageAlt = Global.My.Resources.Resources.Zomm100al
    Me.btn_Zoom100.Name = "btn_Zoom100"
    Me.btn_Zoom100.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor()
    Me.btn_Zoom100.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
    Me.btn_Zoom100.SymbolSize = 12.0!
    ToolTip1.SetToolTip(Me.btn_Zoom100, resources.GetString("btn_Zoom100.ToolTip"))
    '
    'btn_ZoomPlus30
    '
    Me.btn_ZoomPlus30.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
    Me.btn_ZoomPlus30.AntiAlias = True
    Me.btn_ZoomPlus30.ColorTable = DevComponents.DotNetBar.eButtonColor.Office2010WithBackground
    Me.btn_ZoomPlus30.Cursor = System.Windows.Forms.Cursors.Hand
    resources.ApplyResources(Me.btn_ZoomPlus30, "btn_ZoomPlus30")
    Me.btn_ZoomPlus30.FocusCuesEnabled = False
    Me.btn_ZoomPlus30.Image = Global.My.Resources.Resources.ZoomIn24
    Me.btn_ZoomPlus30.ImageAlt = Global.My.Resources.Resources.ZoomIn24al
    Me.btn_ZoomPlus30.Name = "btn_ZoomPlus30"
    Me.btn_ZoomPlus30.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor()
    Me.btn_ZoomPlus30.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
    Me.btn_ZoomPlus30.SymbolSize = 12.0!
    ToolTip1.SetToolTip(Me.btn_ZoomPlus30, resources.GetString("btn_ZoomPlus30.ToolTip"))
    '
    'btn_ZoomMinus30
    '
    Me.btn_ZoomMinus30.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
    Me.btn_ZoomMinus30.AntiAlias = True
    Me.btn_ZoomMinus30.ColorTable = DevComponents.DotNetBar.eButtonColor.Office2010WithBackground
    Me.btn_ZoomMinus30.Cursor = System.Windows.Forms.Cursors.Hand
    resources.ApplyResources(Me.btn_ZoomMinus30, "btn_ZoomMinus30")
    Me.btn_ZoomMinus30.FocusCuesEnabled = False
    Me.btn_ZoomMinus30.Image = Global.My.Resources.Resources.ZoomOut24
    Me.btn_ZoomMinus30.ImageAlt = Global.My.Resources.Resources.ZoomOut24al
    Me.btn_ZoomMinus30.Name = "btn_ZoomMinus30"
    Me.btn_ZoomMinus30.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor()
    Me.btn_ZoomMinus30.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
    Me.btn_ZoomMinus30.SymbolSize = 12.0!
    ToolTip1.SetToolTip(Me.btn_ZoomMinus30, resources.GetString("btn_ZoomMinus30.ToolTip"))
    '
    'btn_WorkMode
    '
    Me.btn_WorkMode.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
    Me.btn_WorkMode.AntiAlias = True
    Me.btn_WorkMode.AutoCheckOnClick = True
    Me.btn_WorkMode.ColorTable = DevComponents.DotNetBar.eButtonColor.Office2010WithBackground
    Me.btn_WorkMode.Cursor = System.Windows.Forms.Cursors.Hand
    resources.ApplyResources(Me.btn_WorkMode, "btn_WorkMode")
    Me.btn_WorkMode.FocusCuesEnabled = False
    Me.btn_WorkMode.Image = Global.My.Resources.Resources.ZoomHand24
    Me.btn_WorkMode.ImageAlt = Global.My.Resources.Resources.ZoomHand24al
    Me.btn_WorkMode.Name = "btn_WorkMode"
    Me.btn_WorkMode.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
    Me.btn_WorkMode.SymbolSize = 12.0!
    ToolTip1.SetToolTip(Me.btn_WorkMode, resources.GetString("btn_WorkMode.ToolTip"))
    '
    'btn_Lupka
    '
    Me.btn_Lupka.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
    Me.btn_Lupka.AntiAlias = True
    Me.btn_Lupka.AutoCheckOnClick = True
    Me.btn_Lupka.ColorTable = DevComponents.DotNetBar.eButtonColor.Office2010WithBackground
    Me.btn_Lupka.Cursor = System.Windows.Forms.Cursors.Hand
    resources.ApplyResources(Me.btn_Lupka, "btn_Lupka")
    Me.btn_Lupka.FocusCuesEnabled = False
    Me.btn_Lupka.Image = CType(resources.GetObject("btn_Lupka.Image"), System.Drawing.Image)
    Me.btn_Lupka.ImageAlt = Global.My.Resources.Resources.Zooming24al
    Me.btn_Lupka.Name = "btn_Lupka"
    Me.btn_Lupka.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
    Me.btn_Lupka.SymbolSize = 12.0!
    ToolTip1.SetToolTip(Me.btn_Lupka, resources.GetString("btn_Lupka.ToolTip"))
    '
    'btn_PaskiPrzewijania
    '
    Me.btn_PaskiPrzewijania.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
    Me.btn_PaskiPrzewijania.AntiAlias = True
    Me.btn_PaskiPrzewijania.AutoCheckOnClick = True
    Me.btn_PaskiPrzewijania.ColorTable = DevComponents.DotNetBar.eButtonColor.Office2010WithBackground
    Me.btn_PaskiPrzewijania.Cursor = System.Windows.Forms.Cursors.Hand
    resources.ApplyResources(Me.btn_PaskiPrzewijania, "btn_PaskiPrzewijania")
    Me.btn_PaskiPrzewijania.FocusCuesEnabled = False
    Me.btn_PaskiPrzewijania.Image = Global.My.Resources.Resources.Zoom_Scroll24_3
    Me.btn_PaskiPrzewijania.ImageAlt = Global.My.Resources.Resources.Zoom_Scroll24_3al
    Me.btn_PaskiPrzewijania.Name = "btn_PaskiPrzewijania"
    Me.btn_PaskiPrzewijania.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
    Me.btn_PaskiPrzewijania.SymbolSize = 12.0!
    ToolTip1.SetToolTip(Me.btn_PaskiPrzewijania, resources.GetString("btn_PaskiPrzewijania.ToolTip"))
    '
    'btn_SIATKA_I
    '
    Me.btn_SIATKA_I.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
    Me.btn_SIATKA_I.AntiAlias = True
    Me.btn_SIATKA_I.AutoCheckOnClick = True
    Me.btn_SIATKA_I.ColorTable = DevComponents.DotNetBar.eButtonColor.Office2010WithBackground
    Me.btn_SIATKA_I.Cursor = System.Windows.Forms.Cursors.Hand
    resources.ApplyResources(Me.btn_SIATKA_I, "btn_SIATKA_I")
    Me.btn_SIATKA_I.FocusCuesEnabled = False
    Me.btn_SIATKA_I.Image = Global.My.Resources.Resources.grid24
    Me.btn_SIATKA_I.ImageAlt = Global.My.Resources.Resources.grid24al
    Me.btn_SIATKA_I.Name = "btn_SIATKA_I"
    Me.btn_SIATKA_I.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
    Me.btn_SIATKA_I.SymbolSize = 12.0!
    ToolTip1.SetToolTip(Me.btn_SIATKA_I, resources.GetString("btn_SIATKA_I.ToolTip"))
    '
    'btn_PreviewTrue
    '
    Me.btn_PreviewTrue.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
    Me.btn_PreviewTrue.AntiAlias = True
    Me.btn_PreviewTrue.AutoCheckOnClick = True
    Me.btn_PreviewTrue.ColorTable = DevComponents.DotNetBar.eButtonColor.Office2010WithBackground
    Me.btn_PreviewTrue.Cursor = System.Windows.Forms.Cursors.Hand
    resources.ApplyResources(Me.btn_PreviewTrue, "btn_PreviewTrue")
    Me.btn_PreviewTrue.FocusCuesEnabled = False
    Me.btn_PreviewTrue.ImageAlt = Global.My.Resources.Resources.Eye24al
    Me.btn_PreviewTrue.Name = "btn_PreviewTrue"
    Me.btn_PreviewTrue.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
    Me.btn_PreviewTrue.SymbolSize = 13.0!
    ToolTip1.SetToolTip(Me.btn_PreviewTrue, resources.GetString("btn_PreviewTrue.ToolTip"))
    '
    'btn_Wymiarowanie
    '
    Me.btn_Wymiarowanie.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
    Me.btn_Wymiarowanie.AntiAlias = True
    Me.btn_Wymiarowanie.AutoCheckOnClick = True
    Me.btn_Wymiarowanie.ColorTable = DevComponents.DotNetBar.eButtonColor.Office2010WithBackground
    Me.btn_Wymiarowanie.Cursor = System.Windows.Forms.Cursors.Hand
    resources.ApplyResources(Me.btn_Wymiarowanie, "btn_Wymiarowanie")
    Me.btn_Wymiarowanie.FocusCuesEnabled = False
    Me.btn_Wymiarowanie.Image = Global.My.Resources.Resources.Measurements24_3
    Me.btn_Wymiarowanie.ImageAlt = Global.My.Resources.Resources.Measurements24_3al
    Me.btn_Wymiarowanie.Name = "btn_Wymiarowanie"
    Me.btn_Wymiarowanie.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
    Me.btn_Wymiarowanie.SymbolSize = 13.0!
    ToolTip1.SetToolTip(Me.btn_Wymiarowanie, resources.GetString("btn_Wymiarowanie.ToolTip"))
    '
    'Viewer
    '
    Me.Viewer.BackColor = System.Drawing.Color.FromArgb(CType(CType(86, Byte), Integer), CType(CType(86, Byte), Integer), CType(CType(86, Byte), Integer))
    Me.Viewer.DisplayUnit = ceTe.DynamicPDF.Viewer.Units.Point
    resources.ApplyResources(Me.Viewer, "Viewer")
    Me.Viewer.FocusBorderColor = System.Drawing.Color.Transparent
    Me.Viewer.FocusBorderWidth = 0
    Me.Viewer.InitialOrientation = Nothing
    Me.Viewer.InitialPage = New Integer?(1)
    Me.Viewer.InitialPageMode = New ceTe.DynamicPDF.Viewer.PageDisplayMode?(ceTe.DynamicPDF.Viewer.PageDisplayMode.None)
    Me.Viewer.InitialVisibleNavigationPane = New ceTe.DynamicPDF.Viewer.NavigationPane?(ceTe.DynamicPDF.Viewer.NavigationPane.Bookmarks)
    Me.Viewer.InitialZoomMode = New ceTe.DynamicPDF.Viewer.Zoom?(ceTe.DynamicPDF.Viewer.Zoom.FitBest)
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
    Me.Viewer.VisibleNavigationPane = ceTe.DynamicPDF.Viewer.NavigationPane.Bookmarks
    '
    'Dodatkowe_Falcownica_OK
    '
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
    Me.CancelButton = Me.BTB_Anuluj
    Me.CaptionFont = New System.Drawing.Font("Segoe UI", 9.0!)
    resources.ApplyResources(Me, "$this")
    Me.Controls.Add(Me.TableLayoutPanel13)
    Me.Controls.Add(Me.TLP)
    Me.DoubleBuffered = True
    Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
    Me.KeyPreview = True
    Me.MinimizeBox = False
    Me.Name = "Dodatkowe_Falcownica_OK"
    Me.ShowInTaskbar = False
    Me.TopLeftCornerSize = 0
    Me.TopRightCornerSize = 0
    Me.GP_Parametry.ResumeLayout(False)
    Me.TableLayoutPanel10.ResumeLayout(False)
    Me.TableLayoutPanel9.ResumeLayout(False)
    Me.TableLayoutPanel8.ResumeLayout(False)
    Me.TableLayoutPanel8.PerformLayout()
    CType(Me.ZnacznikiFalcOdleglosc, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.ZnacznikiFalcGrubosc, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
    Me.GP_PDF.ResumeLayout(False)
    Me.TableLayoutPanel5.ResumeLayout(False)
    Me.TableLayoutPanel5.PerformLayout()
    Me.TableLayoutPanel21.ResumeLayout(False)
    Me.TableLayoutPanel21.PerformLayout()
    CType(Me.nud_Filepage, System.ComponentModel.ISupportInitialize).EndInit()
    Me.GroupPanel1.ResumeLayout(False)
    Me.TableLayoutPanel3.ResumeLayout(False)
    Me.TableLayoutPanel3.PerformLayout()
    Me.TableLayoutPanel15.ResumeLayout(False)
    CType(Me.PI6, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.FoldRowSpinner5, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.FoldRowSpinner4, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.FoldRowSpinner3, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.FoldRowSpinner2, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.FoldRowSpinner1, System.ComponentModel.ISupportInitialize).EndInit()
    Me.TableLayoutPanel1.ResumeLayout(False)
    CType(Me.PageSpinner6, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.PageSpinner5, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.PageSpinner1, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.PageSpinner4, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.PageSpinner2, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.PageSpinner3, System.ComponentModel.ISupportInitialize).EndInit()
    Me.TableLayoutPanel4.ResumeLayout(False)
    Me.TableLayoutPanel4.PerformLayout()
    Me.TLP.ResumeLayout(False)
    Me.TableLayoutPanel11.ResumeLayout(False)
    Me.TableLayoutPanel12.ResumeLayout(False)
    Me.TableLayoutPanel13.ResumeLayout(False)
    Me.GP_Viewer.ResumeLayout(False)
    Me.Panel2.ResumeLayout(False)
    Me.TableLayoutPanel14.ResumeLayout(False)
    Me.tlp_ZoomViewerI.ResumeLayout(False)
    Me.ResumeLayout(False)

  End Sub

End Class
End Namespace
