Namespace Prinera
Partial Class Dodatkowe_Wypelniacz
    Inherits DevComponents.DotNetBar.Office2007Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Dodatkowe_Wypelniacz))
        Me.TableLayoutPanel10 = New System.Windows.Forms.TableLayoutPanel()
        Me.GP_Viewer = New DevComponents.DotNetBar.Controls.GroupPanel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Viewer = New O2S.Components.PDFView4NET.PDFPageView()
        Me.PdfDocument1 = New O2S.Components.PDFView4NET.PDFDocument(Me.components)
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.TableLayoutPanel12 = New System.Windows.Forms.TableLayoutPanel()
        Me.GP_Powiekszenie = New DevComponents.DotNetBar.Controls.GroupPanel()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.btn_Szer = New DevComponents.DotNetBar.ButtonX()
        Me.LabelX1 = New DevComponents.DotNetBar.LabelX()
        Me.btn_Fit = New DevComponents.DotNetBar.ButtonX()
        Me.btn_Wys = New DevComponents.DotNetBar.ButtonX()
        Me.btn_100 = New DevComponents.DotNetBar.ButtonX()
        Me.btn_500 = New DevComponents.DotNetBar.ButtonX()
        Me.btn_1000 = New DevComponents.DotNetBar.ButtonX()
        Me.nud_Zoom = New System.Windows.Forms.NumericUpDown()
        Me.btn_50 = New DevComponents.DotNetBar.ButtonX()
        Me.GP_PokazRozmiar = New DevComponents.DotNetBar.Controls.GroupPanel()
        Me.TableLayoutPanel4 = New System.Windows.Forms.TableLayoutPanel()
        Me.RB_RegionNetto = New DevComponents.DotNetBar.ButtonX()
        Me.TableLayoutPanel13 = New System.Windows.Forms.TableLayoutPanel()
        Me.LabelX6 = New DevComponents.DotNetBar.LabelX()
        Me.GP_PDF = New DevComponents.DotNetBar.Controls.GroupPanel()
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel()
        Me.LabelX10 = New DevComponents.DotNetBar.LabelX()
        Me.lblVPDF = New DevComponents.DotNetBar.LabelX()
        Me.LabelX7 = New DevComponents.DotNetBar.LabelX()
        Me.lblHPDF = New DevComponents.DotNetBar.LabelX()
        Me.GP_NakladanePDF = New DevComponents.DotNetBar.Controls.GroupPanel()
        Me.tlp_NakladanePDF = New System.Windows.Forms.TableLayoutPanel()
        Me.btn_ReloadFile5 = New DevComponents.DotNetBar.ButtonX()
        Me.LabelX5 = New DevComponents.DotNetBar.LabelX()
        Me.nud_Filepage5 = New System.Windows.Forms.NumericUpDown()
        Me.LabelX15 = New DevComponents.DotNetBar.LabelX()
        Me.lbl_FileName3 = New DevComponents.DotNetBar.LabelX()
        Me.btn_CancelFile5 = New DevComponents.DotNetBar.ButtonX()
        Me.lbl_FileName2 = New DevComponents.DotNetBar.LabelX()
        Me.btn_CancelFile4 = New DevComponents.DotNetBar.ButtonX()
        Me.btn_CancelFile3 = New DevComponents.DotNetBar.ButtonX()
        Me.btn_CancelFile2 = New DevComponents.DotNetBar.ButtonX()
        Me.btn_CancelFile1 = New DevComponents.DotNetBar.ButtonX()
        Me.lbl_FileName1 = New DevComponents.DotNetBar.LabelX()
        Me.lbl_FileName4 = New DevComponents.DotNetBar.LabelX()
        Me.lbl_FileName5 = New DevComponents.DotNetBar.LabelX()
        Me.btn_OpenFile5 = New DevComponents.DotNetBar.ButtonX()
        Me.btn_OpenFile1 = New DevComponents.DotNetBar.ButtonX()
        Me.btn_OpenFile4 = New DevComponents.DotNetBar.ButtonX()
        Me.btn_OpenFile2 = New DevComponents.DotNetBar.ButtonX()
        Me.btn_OpenFile3 = New DevComponents.DotNetBar.ButtonX()
        Me.nud_Filepage1 = New System.Windows.Forms.NumericUpDown()
        Me.nud_Filepage2 = New System.Windows.Forms.NumericUpDown()
        Me.nud_Filepage3 = New System.Windows.Forms.NumericUpDown()
        Me.nud_Filepage4 = New System.Windows.Forms.NumericUpDown()
        Me.btn_ReloadFile1 = New DevComponents.DotNetBar.ButtonX()
        Me.btn_ReloadFile2 = New DevComponents.DotNetBar.ButtonX()
        Me.btn_ReloadFile3 = New DevComponents.DotNetBar.ButtonX()
        Me.btn_ReloadFile4 = New DevComponents.DotNetBar.ButtonX()
        Me.RadialMenu1 = New DevComponents.DotNetBar.RadialMenu()
        Me.RadialItem0Of1 = New DevComponents.DotNetBar.RadialMenuItem()
        Me.RadialItem90Of1 = New DevComponents.DotNetBar.RadialMenuItem()
        Me.RadialItem180Of1 = New DevComponents.DotNetBar.RadialMenuItem()
        Me.RadialItem270Of1 = New DevComponents.DotNetBar.RadialMenuItem()
        Me.RadialMenu2 = New DevComponents.DotNetBar.RadialMenu()
        Me.RadialItem0Of2 = New DevComponents.DotNetBar.RadialMenuItem()
        Me.RadialItem90Of2 = New DevComponents.DotNetBar.RadialMenuItem()
        Me.RadialItem180Of2 = New DevComponents.DotNetBar.RadialMenuItem()
        Me.RadialItem270Of2 = New DevComponents.DotNetBar.RadialMenuItem()
        Me.RadialMenu3 = New DevComponents.DotNetBar.RadialMenu()
        Me.RadialItem0Of3 = New DevComponents.DotNetBar.RadialMenuItem()
        Me.RadialItem90Of3 = New DevComponents.DotNetBar.RadialMenuItem()
        Me.RadialItem180Of3 = New DevComponents.DotNetBar.RadialMenuItem()
        Me.RadialItem270Of3 = New DevComponents.DotNetBar.RadialMenuItem()
        Me.RadialMenu4 = New DevComponents.DotNetBar.RadialMenu()
        Me.RadialItem0 = New DevComponents.DotNetBar.RadialMenuItem()
        Me.RadialItem90 = New DevComponents.DotNetBar.RadialMenuItem()
        Me.RadialItem180 = New DevComponents.DotNetBar.RadialMenuItem()
        Me.RadialItem270 = New DevComponents.DotNetBar.RadialMenuItem()
        Me.RadialMenu5 = New DevComponents.DotNetBar.RadialMenu()
        Me.RadialItem0Of5 = New DevComponents.DotNetBar.RadialMenuItem()
        Me.RadialItem90Of5 = New DevComponents.DotNetBar.RadialMenuItem()
        Me.RadialItem180Of5 = New DevComponents.DotNetBar.RadialMenuItem()
        Me.RadialItem270Of5 = New DevComponents.DotNetBar.RadialMenuItem()
        Me.ButtonX_Anuluj = New DevComponents.DotNetBar.ButtonX()
        Me.ButtonX_Wykonaj = New DevComponents.DotNetBar.ButtonX()
        Me.GP_RozmiarNettoStrony = New DevComponents.DotNetBar.Controls.GroupPanel()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.LabelX2 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX3 = New DevComponents.DotNetBar.LabelX()
        Me.lbl_FileName0 = New DevComponents.DotNetBar.LabelX()
        Me.btn_OpenFile0 = New DevComponents.DotNetBar.ButtonX()
        Me.nud_Filepage0 = New System.Windows.Forms.NumericUpDown()
        Me.TableLayoutPanel6 = New System.Windows.Forms.TableLayoutPanel()
        Me.lbl_Actual = New DevComponents.DotNetBar.LabelX()
        Me.lbl_LLY = New DevComponents.DotNetBar.LabelX()
        Me.lbl_LLX = New DevComponents.DotNetBar.LabelX()
        Me.lbl_URX = New DevComponents.DotNetBar.LabelX()
        Me.lbl_URY = New DevComponents.DotNetBar.LabelX()
        Me.RadialMenuItem4 = New DevComponents.DotNetBar.RadialMenuItem()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.TableLayoutPanel10.SuspendLayout()
        Me.GP_Viewer.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.TableLayoutPanel12.SuspendLayout()
        Me.GP_Powiekszenie.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        CType(Me.nud_Zoom, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GP_PokazRozmiar.SuspendLayout()
        Me.TableLayoutPanel4.SuspendLayout()
        Me.TableLayoutPanel13.SuspendLayout()
        Me.GP_PDF.SuspendLayout()
        Me.TableLayoutPanel3.SuspendLayout()
        Me.GP_NakladanePDF.SuspendLayout()
        Me.tlp_NakladanePDF.SuspendLayout()
        CType(Me.nud_Filepage5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nud_Filepage1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nud_Filepage2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nud_Filepage3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nud_Filepage4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GP_RozmiarNettoStrony.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.nud_Filepage0, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel6.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel10
        '
        resources.ApplyResources(Me.TableLayoutPanel10, "TableLayoutPanel10")
        Me.TableLayoutPanel10.Controls.Add(Me.GP_Viewer, 0, 0)
        Me.TableLayoutPanel10.Controls.Add(Me.TableLayoutPanel13, 1, 0)
        Me.TableLayoutPanel10.Name = "TableLayoutPanel10"
        '
        'GP_Viewer
        '
        Me.GP_Viewer.BackColor = System.Drawing.Color.FromArgb(CType(CType(45, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(48, Byte), Integer))
        Me.GP_Viewer.CanvasColor = System.Drawing.Color.FromArgb(CType(CType(45, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(48, Byte), Integer))
        Me.GP_Viewer.Controls.Add(Me.Panel2)
        Me.GP_Viewer.Controls.Add(Me.Panel1)
        Me.GP_Viewer.DisabledBackColor = System.Drawing.Color.Empty
        resources.ApplyResources(Me.GP_Viewer, "GP_Viewer")
        Me.GP_Viewer.DrawTitleBox = False
        Me.GP_Viewer.Name = "GP_Viewer"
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
        Me.GP_Viewer.Style.CornerType = DevComponents.DotNetBar.eCornerType.Rounded
        Me.GP_Viewer.Style.TextAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Center
        Me.GP_Viewer.Style.TextColor = System.Drawing.Color.Gray
        Me.GP_Viewer.Style.TextLineAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Near
        Me.GP_Viewer.StyleMouseDown.CornerType = DevComponents.DotNetBar.eCornerType.Rounded
        Me.GP_Viewer.StyleMouseOver.BorderColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(130, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.GP_Viewer.StyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Rounded
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.FromArgb(CType(CType(243, Byte), Integer), CType(CType(242, Byte), Integer), CType(CType(241, Byte), Integer))
        Me.Panel2.Controls.Add(Me.Viewer)
        resources.ApplyResources(Me.Panel2, "Panel2")
        Me.Panel2.Name = "Panel2"
        '
        'Viewer
        '
        Me.Viewer.DefaultEllipseAnnotationBorderWidth = 1.0R
        Me.Viewer.DefaultInkAnnotationWidth = 1.0R
        Me.Viewer.DefaultRectangleAnnotationBorderWidth = 1.0R
        resources.ApplyResources(Me.Viewer, "Viewer")
        Me.Viewer.Document = Me.PdfDocument1
        Me.Viewer.DownscaleLargeImages = False
        Me.Viewer.EnableRepeatedKeys = False
        Me.Viewer.Name = "Viewer"
        Me.Viewer.PageNumber = 0
        Me.Viewer.RenderingProgressColor = System.Drawing.Color.Empty
        Me.Viewer.RequiredFormFieldHighlightColor = System.Drawing.Color.Empty
        Me.Viewer.ScrollPosition = New System.Drawing.Point(0, 0)
        Me.Viewer.SubstituteFonts = Nothing
        Me.Viewer.WorkMode = O2S.Components.PDFView4NET.UserInteractiveWorkMode.Default
        Me.PdfDocument1.Metadata = Nothing
        Me.PdfDocument1.PageLayout = O2S.Components.PDFView4NET.PDFPageLayout.Default
        Me.PdfDocument1.PageMode = O2S.Components.PDFView4NET.PDFPageMode.Default
        Me.PdfDocument1.SerialNumber = "G8GyNSotKSYmKS4uJjs7Oys7MA=="
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.TableLayoutPanel12)
        resources.ApplyResources(Me.Panel1, "Panel1")
        Me.Panel1.Name = "Panel1"
        '
        'TableLayoutPanel12
        '
        resources.ApplyResources(Me.TableLayoutPanel12, "TableLayoutPanel12")
        Me.TableLayoutPanel12.Controls.Add(Me.GP_Powiekszenie, 2, 0)
        Me.TableLayoutPanel12.Controls.Add(Me.GP_PokazRozmiar, 0, 0)
        Me.TableLayoutPanel12.Name = "TableLayoutPanel12"
        '
        'GP_Powiekszenie
        '
        Me.GP_Powiekszenie.BackColor = System.Drawing.Color.FromArgb(CType(CType(45, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(48, Byte), Integer))
        Me.GP_Powiekszenie.CanvasColor = System.Drawing.Color.FromArgb(CType(CType(45, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(48, Byte), Integer))
        Me.GP_Powiekszenie.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.VS2012Dark
        Me.GP_Powiekszenie.Controls.Add(Me.TableLayoutPanel2)
        Me.GP_Powiekszenie.DisabledBackColor = System.Drawing.Color.Empty
        resources.ApplyResources(Me.GP_Powiekszenie, "GP_Powiekszenie")
        Me.GP_Powiekszenie.DrawTitleBox = False
        Me.GP_Powiekszenie.Name = "GP_Powiekszenie"
        Me.GP_Powiekszenie.Style.BackColorGradientAngle = 90
        Me.GP_Powiekszenie.Style.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GP_Powiekszenie.Style.BorderBottomWidth = 1
        Me.GP_Powiekszenie.Style.BorderColor = System.Drawing.Color.Gray
        Me.GP_Powiekszenie.Style.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GP_Powiekszenie.Style.BorderLeftWidth = 1
        Me.GP_Powiekszenie.Style.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GP_Powiekszenie.Style.BorderRightWidth = 1
        Me.GP_Powiekszenie.Style.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GP_Powiekszenie.Style.BorderTopWidth = 1
        Me.GP_Powiekszenie.Style.CornerDiameter = 4
        Me.GP_Powiekszenie.Style.CornerType = DevComponents.DotNetBar.eCornerType.Rounded
        Me.GP_Powiekszenie.Style.TextAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Center
        Me.GP_Powiekszenie.Style.TextColor = System.Drawing.Color.Gray
        Me.GP_Powiekszenie.Style.TextLineAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Near
        Me.GP_Powiekszenie.StyleMouseDown.CornerType = DevComponents.DotNetBar.eCornerType.Rounded
        Me.GP_Powiekszenie.StyleMouseOver.BorderColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(130, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.GP_Powiekszenie.StyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Rounded
        '
        'TableLayoutPanel2
        '
        resources.ApplyResources(Me.TableLayoutPanel2, "TableLayoutPanel2")
        Me.TableLayoutPanel2.BackColor = System.Drawing.Color.Transparent
        Me.TableLayoutPanel2.Controls.Add(Me.btn_Szer, 2, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.LabelX1, 8, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.btn_Fit, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.btn_Wys, 1, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.btn_100, 4, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.btn_500, 5, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.btn_1000, 6, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.nud_Zoom, 7, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.btn_50, 3, 0)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        '
        'btn_Szer
        '
        Me.btn_Szer.AccessibleRole = System.Windows.Forms.AccessibleRole.RadioButton
        Me.btn_Szer.AntiAlias = True
        Me.btn_Szer.BackColor = System.Drawing.Color.Transparent
        Me.btn_Szer.Checked = True
        Me.btn_Szer.ColorTable = DevComponents.DotNetBar.eButtonColor.Office2010
        resources.ApplyResources(Me.btn_Szer, "btn_Szer")
        Me.btn_Szer.Name = "btn_Szer"
        Me.btn_Szer.Style = DevComponents.DotNetBar.eDotNetBarStyle.VS2012Dark
        Me.btn_Szer.Symbol = ""
        Me.btn_Szer.SymbolSize = 12.0!
        '
        'LabelX1
        '
        resources.ApplyResources(Me.LabelX1, "LabelX1")
        Me.LabelX1.BackColor = System.Drawing.Color.Transparent
        Me.LabelX1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Rounded
        Me.LabelX1.Name = "LabelX1"
        Me.LabelX1.SingleLineColor = System.Drawing.Color.Black
        Me.LabelX1.Style = DevComponents.DotNetBar.eDotNetBarStyle.VS2012Dark
        Me.LabelX1.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'btn_Fit
        '
        Me.btn_Fit.AccessibleRole = System.Windows.Forms.AccessibleRole.RadioButton
        Me.btn_Fit.AntiAlias = True
        Me.btn_Fit.BackColor = System.Drawing.Color.Transparent
        Me.btn_Fit.Checked = True
        Me.btn_Fit.ColorTable = DevComponents.DotNetBar.eButtonColor.Office2010
        resources.ApplyResources(Me.btn_Fit, "btn_Fit")
        Me.btn_Fit.Name = "btn_Fit"
        Me.btn_Fit.Style = DevComponents.DotNetBar.eDotNetBarStyle.VS2012Dark
        Me.btn_Fit.Symbol = ""
        Me.btn_Fit.SymbolSize = 12.0!
        '
        'btn_Wys
        '
        Me.btn_Wys.AccessibleRole = System.Windows.Forms.AccessibleRole.RadioButton
        Me.btn_Wys.AntiAlias = True
        Me.btn_Wys.BackColor = System.Drawing.Color.Transparent
        Me.btn_Wys.Checked = True
        Me.btn_Wys.ColorTable = DevComponents.DotNetBar.eButtonColor.Office2010
        resources.ApplyResources(Me.btn_Wys, "btn_Wys")
        Me.btn_Wys.Name = "btn_Wys"
        Me.btn_Wys.Style = DevComponents.DotNetBar.eDotNetBarStyle.VS2012Dark
        Me.btn_Wys.Symbol = ""
        Me.btn_Wys.SymbolSize = 12.0!
        '
        'btn_100
        '
        Me.btn_100.AccessibleRole = System.Windows.Forms.AccessibleRole.RadioButton
        Me.btn_100.AntiAlias = True
        Me.btn_100.BackColor = System.Drawing.Color.Transparent
        Me.btn_100.Checked = True
        Me.btn_100.ColorTable = DevComponents.DotNetBar.eButtonColor.Office2010
        resources.ApplyResources(Me.btn_100, "btn_100")
        Me.btn_100.Name = "btn_100"
        Me.btn_100.Style = DevComponents.DotNetBar.eDotNetBarStyle.VS2012Dark
        '
        'btn_500
        '
        Me.btn_500.AccessibleRole = System.Windows.Forms.AccessibleRole.RadioButton
        Me.btn_500.AntiAlias = True
        Me.btn_500.BackColor = System.Drawing.Color.Transparent
        Me.btn_500.Checked = True
        Me.btn_500.ColorTable = DevComponents.DotNetBar.eButtonColor.Office2010
        resources.ApplyResources(Me.btn_500, "btn_500")
        Me.btn_500.Name = "btn_500"
        Me.btn_500.Style = DevComponents.DotNetBar.eDotNetBarStyle.VS2012Dark
        '
        'btn_1000
        '
        Me.btn_1000.AccessibleRole = System.Windows.Forms.AccessibleRole.RadioButton
        Me.btn_1000.AntiAlias = True
        Me.btn_1000.BackColor = System.Drawing.Color.Transparent
        Me.btn_1000.Checked = True
        Me.btn_1000.ColorTable = DevComponents.DotNetBar.eButtonColor.Office2010
        resources.ApplyResources(Me.btn_1000, "btn_1000")
        Me.btn_1000.Name = "btn_1000"
        Me.btn_1000.Style = DevComponents.DotNetBar.eDotNetBarStyle.VS2012Dark
        '
        'nud_Zoom
        '
        resources.ApplyResources(Me.nud_Zoom, "nud_Zoom")
        Me.nud_Zoom.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.nud_Zoom.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nud_Zoom.Name = "nud_Zoom"
        Me.nud_Zoom.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'btn_50
        '
        Me.btn_50.AccessibleRole = System.Windows.Forms.AccessibleRole.RadioButton
        Me.btn_50.AntiAlias = True
        Me.btn_50.BackColor = System.Drawing.Color.Transparent
        Me.btn_50.Checked = True
        Me.btn_50.ColorTable = DevComponents.DotNetBar.eButtonColor.Office2010
        resources.ApplyResources(Me.btn_50, "btn_50")
        Me.btn_50.Name = "btn_50"
        Me.btn_50.Style = DevComponents.DotNetBar.eDotNetBarStyle.VS2012Dark
        '
        'GP_PokazRozmiar
        '
        Me.GP_PokazRozmiar.BackColor = System.Drawing.Color.FromArgb(CType(CType(45, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(48, Byte), Integer))
        Me.GP_PokazRozmiar.CanvasColor = System.Drawing.Color.FromArgb(CType(CType(45, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(48, Byte), Integer))
        Me.GP_PokazRozmiar.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.VS2012Dark
        Me.GP_PokazRozmiar.Controls.Add(Me.TableLayoutPanel4)
        Me.GP_PokazRozmiar.DisabledBackColor = System.Drawing.Color.Empty
        resources.ApplyResources(Me.GP_PokazRozmiar, "GP_PokazRozmiar")
        Me.GP_PokazRozmiar.DrawTitleBox = False
        Me.GP_PokazRozmiar.Name = "GP_PokazRozmiar"
        Me.GP_PokazRozmiar.Style.BackColorGradientAngle = 90
        Me.GP_PokazRozmiar.Style.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GP_PokazRozmiar.Style.BorderBottomWidth = 1
        Me.GP_PokazRozmiar.Style.BorderColor = System.Drawing.Color.Gray
        Me.GP_PokazRozmiar.Style.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GP_PokazRozmiar.Style.BorderLeftWidth = 1
        Me.GP_PokazRozmiar.Style.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GP_PokazRozmiar.Style.BorderRightWidth = 1
        Me.GP_PokazRozmiar.Style.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GP_PokazRozmiar.Style.BorderTopWidth = 1
        Me.GP_PokazRozmiar.Style.CornerDiameter = 4
        Me.GP_PokazRozmiar.Style.CornerType = DevComponents.DotNetBar.eCornerType.Rounded
        Me.GP_PokazRozmiar.Style.TextAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Center
        Me.GP_PokazRozmiar.Style.TextColor = System.Drawing.Color.Gray
        Me.GP_PokazRozmiar.Style.TextLineAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Near
        Me.GP_PokazRozmiar.StyleMouseDown.CornerType = DevComponents.DotNetBar.eCornerType.Rounded
        Me.GP_PokazRozmiar.StyleMouseOver.BorderColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(130, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.GP_PokazRozmiar.StyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Rounded
        '
        'TableLayoutPanel4
        '
        resources.ApplyResources(Me.TableLayoutPanel4, "TableLayoutPanel4")
        Me.TableLayoutPanel4.BackColor = System.Drawing.Color.Transparent
        Me.TableLayoutPanel4.Controls.Add(Me.RB_RegionNetto, 0, 0)
        Me.TableLayoutPanel4.Name = "TableLayoutPanel4"
        '
        'RB_RegionNetto
        '
        Me.RB_RegionNetto.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.RB_RegionNetto.AntiAlias = True
        Me.RB_RegionNetto.AutoCheckOnClick = True
        Me.RB_RegionNetto.BackColor = System.Drawing.Color.Transparent
        Me.RB_RegionNetto.Checked = True
        Me.RB_RegionNetto.ColorTable = DevComponents.DotNetBar.eButtonColor.Office2010
        resources.ApplyResources(Me.RB_RegionNetto, "RB_RegionNetto")
        Me.RB_RegionNetto.Name = "RB_RegionNetto"
        Me.RB_RegionNetto.Style = DevComponents.DotNetBar.eDotNetBarStyle.VS2012Dark
        '
        'TableLayoutPanel13
        '
        resources.ApplyResources(Me.TableLayoutPanel13, "TableLayoutPanel13")
        Me.TableLayoutPanel13.Controls.Add(Me.LabelX6, 0, 3)
        Me.TableLayoutPanel13.Controls.Add(Me.GP_PDF, 0, 1)
        Me.TableLayoutPanel13.Controls.Add(Me.GP_NakladanePDF, 0, 2)
        Me.TableLayoutPanel13.Controls.Add(Me.ButtonX_Anuluj, 0, 7)
        Me.TableLayoutPanel13.Controls.Add(Me.ButtonX_Wykonaj, 0, 6)
        Me.TableLayoutPanel13.Controls.Add(Me.GP_RozmiarNettoStrony, 0, 0)
        Me.TableLayoutPanel13.Controls.Add(Me.TableLayoutPanel6, 0, 4)
        Me.TableLayoutPanel13.Name = "TableLayoutPanel13"
        '
        'LabelX6
        '
        Me.LabelX6.BackColor = System.Drawing.Color.Transparent
        Me.LabelX6.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Rounded
        resources.ApplyResources(Me.LabelX6, "LabelX6")
        Me.LabelX6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelX6.Name = "LabelX6"
        Me.LabelX6.Style = DevComponents.DotNetBar.eDotNetBarStyle.VS2012Dark
        Me.LabelX6.TextAlignment = System.Drawing.StringAlignment.Center
        '
        'GP_PDF
        '
        Me.GP_PDF.BackColor = System.Drawing.Color.FromArgb(CType(CType(45, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(48, Byte), Integer))
        Me.GP_PDF.CanvasColor = System.Drawing.Color.FromArgb(CType(CType(45, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(48, Byte), Integer))
        Me.GP_PDF.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.VS2012Dark
        Me.GP_PDF.Controls.Add(Me.TableLayoutPanel3)
        Me.GP_PDF.DisabledBackColor = System.Drawing.Color.Empty
        resources.ApplyResources(Me.GP_PDF, "GP_PDF")
        Me.GP_PDF.DrawTitleBox = False
        Me.GP_PDF.Name = "GP_PDF"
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
        Me.GP_PDF.Style.CornerType = DevComponents.DotNetBar.eCornerType.Rounded
        Me.GP_PDF.Style.TextAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Center
        Me.GP_PDF.Style.TextColor = System.Drawing.Color.Gray
        Me.GP_PDF.Style.TextLineAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Near
        Me.GP_PDF.StyleMouseDown.CornerType = DevComponents.DotNetBar.eCornerType.Rounded
        Me.GP_PDF.StyleMouseOver.BorderColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(130, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.GP_PDF.StyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Rounded
        '
        'TableLayoutPanel3
        '
        resources.ApplyResources(Me.TableLayoutPanel3, "TableLayoutPanel3")
        Me.TableLayoutPanel3.Controls.Add(Me.LabelX10, 1, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.lblVPDF, 2, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.LabelX7, 1, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.lblHPDF, 2, 0)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        '
        'LabelX10
        '
        resources.ApplyResources(Me.LabelX10, "LabelX10")
        Me.LabelX10.BackColor = System.Drawing.Color.Transparent
        Me.LabelX10.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Rounded
        Me.LabelX10.Name = "LabelX10"
        Me.LabelX10.SingleLineColor = System.Drawing.Color.Black
        Me.LabelX10.Style = DevComponents.DotNetBar.eDotNetBarStyle.VS2012Dark
        Me.LabelX10.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'lblVPDF
        '
        Me.lblVPDF.BackColor = System.Drawing.Color.Transparent
        Me.lblVPDF.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Rounded
        resources.ApplyResources(Me.lblVPDF, "lblVPDF")
        Me.lblVPDF.Name = "lblVPDF"
        Me.lblVPDF.SingleLineColor = System.Drawing.Color.Black
        Me.lblVPDF.Style = DevComponents.DotNetBar.eDotNetBarStyle.VS2012Dark
        '
        'LabelX7
        '
        resources.ApplyResources(Me.LabelX7, "LabelX7")
        Me.LabelX7.BackColor = System.Drawing.Color.Transparent
        Me.LabelX7.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Rounded
        Me.LabelX7.Name = "LabelX7"
        Me.LabelX7.Style = DevComponents.DotNetBar.eDotNetBarStyle.VS2012Dark
        Me.LabelX7.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'lblHPDF
        '
        Me.lblHPDF.BackColor = System.Drawing.Color.Transparent
        Me.lblHPDF.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Rounded
        resources.ApplyResources(Me.lblHPDF, "lblHPDF")
        Me.lblHPDF.Name = "lblHPDF"
        Me.lblHPDF.SingleLineColor = System.Drawing.Color.Black
        Me.lblHPDF.Style = DevComponents.DotNetBar.eDotNetBarStyle.VS2012Dark
        '
        'GP_NakladanePDF
        '
        Me.GP_NakladanePDF.BackColor = System.Drawing.Color.FromArgb(CType(CType(45, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(48, Byte), Integer))
        Me.GP_NakladanePDF.CanvasColor = System.Drawing.Color.FromArgb(CType(CType(45, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(48, Byte), Integer))
        Me.GP_NakladanePDF.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.VS2012Dark
        Me.GP_NakladanePDF.Controls.Add(Me.tlp_NakladanePDF)
        Me.GP_NakladanePDF.DisabledBackColor = System.Drawing.Color.Empty
        resources.ApplyResources(Me.GP_NakladanePDF, "GP_NakladanePDF")
        Me.GP_NakladanePDF.DrawTitleBox = False
        Me.GP_NakladanePDF.Name = "GP_NakladanePDF"
        Me.GP_NakladanePDF.Style.BackColorGradientAngle = 90
        Me.GP_NakladanePDF.Style.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GP_NakladanePDF.Style.BorderBottomWidth = 1
        Me.GP_NakladanePDF.Style.BorderColor = System.Drawing.Color.Gray
        Me.GP_NakladanePDF.Style.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GP_NakladanePDF.Style.BorderLeftWidth = 1
        Me.GP_NakladanePDF.Style.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GP_NakladanePDF.Style.BorderRightWidth = 1
        Me.GP_NakladanePDF.Style.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GP_NakladanePDF.Style.BorderTopWidth = 1
        Me.GP_NakladanePDF.Style.CornerDiameter = 4
        Me.GP_NakladanePDF.Style.CornerType = DevComponents.DotNetBar.eCornerType.Rounded
        Me.GP_NakladanePDF.Style.TextAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Center
        Me.GP_NakladanePDF.Style.TextColor = System.Drawing.Color.Gray
        Me.GP_NakladanePDF.Style.TextLineAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Near
        Me.GP_NakladanePDF.StyleMouseDown.CornerType = DevComponents.DotNetBar.eCornerType.Rounded
        Me.GP_NakladanePDF.StyleMouseOver.BorderColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(130, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.GP_NakladanePDF.StyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Rounded
        '
        'tlp_NakladanePDF
        '
        resources.ApplyResources(Me.tlp_NakladanePDF, "tlp_NakladanePDF")
        Me.tlp_NakladanePDF.Controls.Add(Me.btn_ReloadFile5, 4, 5)
        Me.tlp_NakladanePDF.Controls.Add(Me.LabelX5, 0, 0)
        Me.tlp_NakladanePDF.Controls.Add(Me.nud_Filepage5, 0, 5)
        Me.tlp_NakladanePDF.Controls.Add(Me.LabelX15, 1, 0)
        Me.tlp_NakladanePDF.Controls.Add(Me.lbl_FileName3, 1, 3)
        Me.tlp_NakladanePDF.Controls.Add(Me.btn_CancelFile5, 3, 5)
        Me.tlp_NakladanePDF.Controls.Add(Me.lbl_FileName2, 1, 2)
        Me.tlp_NakladanePDF.Controls.Add(Me.btn_CancelFile4, 3, 4)
        Me.tlp_NakladanePDF.Controls.Add(Me.btn_CancelFile3, 3, 3)
        Me.tlp_NakladanePDF.Controls.Add(Me.btn_CancelFile2, 3, 2)
        Me.tlp_NakladanePDF.Controls.Add(Me.btn_CancelFile1, 3, 1)
        Me.tlp_NakladanePDF.Controls.Add(Me.lbl_FileName1, 1, 1)
        Me.tlp_NakladanePDF.Controls.Add(Me.lbl_FileName4, 1, 4)
        Me.tlp_NakladanePDF.Controls.Add(Me.lbl_FileName5, 1, 5)
        Me.tlp_NakladanePDF.Controls.Add(Me.btn_OpenFile5, 2, 5)
        Me.tlp_NakladanePDF.Controls.Add(Me.btn_OpenFile1, 2, 1)
        Me.tlp_NakladanePDF.Controls.Add(Me.btn_OpenFile4, 2, 4)
        Me.tlp_NakladanePDF.Controls.Add(Me.btn_OpenFile2, 2, 2)
        Me.tlp_NakladanePDF.Controls.Add(Me.btn_OpenFile3, 2, 3)
        Me.tlp_NakladanePDF.Controls.Add(Me.nud_Filepage1, 0, 1)
        Me.tlp_NakladanePDF.Controls.Add(Me.nud_Filepage2, 0, 2)
        Me.tlp_NakladanePDF.Controls.Add(Me.nud_Filepage3, 0, 3)
        Me.tlp_NakladanePDF.Controls.Add(Me.nud_Filepage4, 0, 4)
        Me.tlp_NakladanePDF.Controls.Add(Me.btn_ReloadFile1, 4, 1)
        Me.tlp_NakladanePDF.Controls.Add(Me.btn_ReloadFile2, 4, 2)
        Me.tlp_NakladanePDF.Controls.Add(Me.btn_ReloadFile3, 4, 3)
        Me.tlp_NakladanePDF.Controls.Add(Me.btn_ReloadFile4, 4, 4)
        Me.tlp_NakladanePDF.Controls.Add(Me.RadialMenu1, 5, 1)
        Me.tlp_NakladanePDF.Controls.Add(Me.RadialMenu2, 5, 2)
        Me.tlp_NakladanePDF.Controls.Add(Me.RadialMenu3, 5, 3)
        Me.tlp_NakladanePDF.Controls.Add(Me.RadialMenu4, 5, 4)
        Me.tlp_NakladanePDF.Controls.Add(Me.RadialMenu5, 5, 5)
        Me.tlp_NakladanePDF.Name = "tlp_NakladanePDF"
        '
        'btn_ReloadFile5
        '
        Me.btn_ReloadFile5.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btn_ReloadFile5.BackColor = System.Drawing.Color.Transparent
        Me.btn_ReloadFile5.ColorTable = DevComponents.DotNetBar.eButtonColor.Office2010
        Me.btn_ReloadFile5.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.btn_ReloadFile5, "btn_ReloadFile5")
        Me.btn_ReloadFile5.HotTrackingStyle = DevComponents.DotNetBar.eHotTrackingStyle.Image
        Me.btn_ReloadFile5.Name = "btn_ReloadFile5"
        Me.btn_ReloadFile5.Style = DevComponents.DotNetBar.eDotNetBarStyle.VS2012Dark
        Me.btn_ReloadFile5.Symbol = ""
        Me.btn_ReloadFile5.SymbolSize = 12.0!
        '
        'LabelX5
        '
        Me.LabelX5.BackColor = System.Drawing.Color.Transparent
        Me.LabelX5.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Rounded
        resources.ApplyResources(Me.LabelX5, "LabelX5")
        Me.LabelX5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelX5.Name = "LabelX5"
        Me.LabelX5.Style = DevComponents.DotNetBar.eDotNetBarStyle.VS2012Dark
        Me.LabelX5.TextAlignment = System.Drawing.StringAlignment.Center
        '
        'nud_Filepage5
        '
        resources.ApplyResources(Me.nud_Filepage5, "nud_Filepage5")
        Me.nud_Filepage5.Maximum = New Decimal(New Integer() {500000, 0, 0, 0})
        Me.nud_Filepage5.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nud_Filepage5.Name = "nud_Filepage5"
        Me.nud_Filepage5.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'LabelX15
        '
        Me.LabelX15.BackColor = System.Drawing.Color.Transparent
        Me.LabelX15.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Rounded
        resources.ApplyResources(Me.LabelX15, "LabelX15")
        Me.LabelX15.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelX15.Name = "LabelX15"
        Me.LabelX15.Style = DevComponents.DotNetBar.eDotNetBarStyle.VS2012Dark
        Me.LabelX15.TextAlignment = System.Drawing.StringAlignment.Center
        '
        'lbl_FileName3
        '
        Me.lbl_FileName3.BackColor = System.Drawing.Color.MediumSeaGreen
        Me.lbl_FileName3.BackgroundStyle.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.lbl_FileName3.BackgroundStyle.BorderBottomWidth = 1
        Me.lbl_FileName3.BackgroundStyle.BorderColor = System.Drawing.Color.Gray
        Me.lbl_FileName3.BackgroundStyle.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.lbl_FileName3.BackgroundStyle.BorderLeftWidth = 1
        Me.lbl_FileName3.BackgroundStyle.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.lbl_FileName3.BackgroundStyle.BorderRightWidth = 1
        Me.lbl_FileName3.BackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.lbl_FileName3.BackgroundStyle.BorderTopWidth = 1
        Me.lbl_FileName3.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Rounded
        resources.ApplyResources(Me.lbl_FileName3, "lbl_FileName3")
        Me.lbl_FileName3.Name = "lbl_FileName3"
        Me.lbl_FileName3.SingleLineColor = System.Drawing.Color.Black
        Me.lbl_FileName3.Style = DevComponents.DotNetBar.eDotNetBarStyle.VS2012Dark
        '
        'btn_CancelFile5
        '
        Me.btn_CancelFile5.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btn_CancelFile5.BackColor = System.Drawing.Color.Transparent
        Me.btn_CancelFile5.ColorTable = DevComponents.DotNetBar.eButtonColor.Office2010
        Me.btn_CancelFile5.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.btn_CancelFile5, "btn_CancelFile5")
        Me.btn_CancelFile5.HotTrackingStyle = DevComponents.DotNetBar.eHotTrackingStyle.Image
        Me.btn_CancelFile5.Name = "btn_CancelFile5"
        Me.btn_CancelFile5.Style = DevComponents.DotNetBar.eDotNetBarStyle.VS2012Dark
        Me.btn_CancelFile5.Symbol = ""
        Me.btn_CancelFile5.SymbolSize = 12.0!
        '
        'lbl_FileName2
        '
        Me.lbl_FileName2.BackColor = System.Drawing.Color.Tomato
        Me.lbl_FileName2.BackgroundStyle.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.lbl_FileName2.BackgroundStyle.BorderBottomWidth = 1
        Me.lbl_FileName2.BackgroundStyle.BorderColor = System.Drawing.Color.Gray
        Me.lbl_FileName2.BackgroundStyle.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.lbl_FileName2.BackgroundStyle.BorderLeftWidth = 1
        Me.lbl_FileName2.BackgroundStyle.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.lbl_FileName2.BackgroundStyle.BorderRightWidth = 1
        Me.lbl_FileName2.BackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.lbl_FileName2.BackgroundStyle.BorderTopWidth = 1
        Me.lbl_FileName2.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Rounded
        resources.ApplyResources(Me.lbl_FileName2, "lbl_FileName2")
        Me.lbl_FileName2.Name = "lbl_FileName2"
        Me.lbl_FileName2.SingleLineColor = System.Drawing.Color.Black
        Me.lbl_FileName2.Style = DevComponents.DotNetBar.eDotNetBarStyle.VS2012Dark
        '
        'btn_CancelFile4
        '
        Me.btn_CancelFile4.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btn_CancelFile4.BackColor = System.Drawing.Color.Transparent
        Me.btn_CancelFile4.ColorTable = DevComponents.DotNetBar.eButtonColor.Office2010
        Me.btn_CancelFile4.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.btn_CancelFile4, "btn_CancelFile4")
        Me.btn_CancelFile4.HotTrackingStyle = DevComponents.DotNetBar.eHotTrackingStyle.Image
        Me.btn_CancelFile4.Name = "btn_CancelFile4"
        Me.btn_CancelFile4.Style = DevComponents.DotNetBar.eDotNetBarStyle.VS2012Dark
        Me.btn_CancelFile4.Symbol = ""
        Me.btn_CancelFile4.SymbolSize = 12.0!
        '
        'btn_CancelFile3
        '
        Me.btn_CancelFile3.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btn_CancelFile3.BackColor = System.Drawing.Color.Transparent
        Me.btn_CancelFile3.ColorTable = DevComponents.DotNetBar.eButtonColor.Office2010
        Me.btn_CancelFile3.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.btn_CancelFile3, "btn_CancelFile3")
        Me.btn_CancelFile3.HotTrackingStyle = DevComponents.DotNetBar.eHotTrackingStyle.Image
        Me.btn_CancelFile3.Name = "btn_CancelFile3"
        Me.btn_CancelFile3.Style = DevComponents.DotNetBar.eDotNetBarStyle.VS2012Dark
        Me.btn_CancelFile3.Symbol = ""
        Me.btn_CancelFile3.SymbolSize = 12.0!
        '
        'btn_CancelFile2
        '
        Me.btn_CancelFile2.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btn_CancelFile2.BackColor = System.Drawing.Color.Transparent
        Me.btn_CancelFile2.ColorTable = DevComponents.DotNetBar.eButtonColor.Office2010
        Me.btn_CancelFile2.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.btn_CancelFile2, "btn_CancelFile2")
        Me.btn_CancelFile2.HotTrackingStyle = DevComponents.DotNetBar.eHotTrackingStyle.Image
        Me.btn_CancelFile2.Name = "btn_CancelFile2"
        Me.btn_CancelFile2.Style = DevComponents.DotNetBar.eDotNetBarStyle.VS2012Dark
        Me.btn_CancelFile2.Symbol = ""
        Me.btn_CancelFile2.SymbolSize = 12.0!
        '
        'btn_CancelFile1
        '
        Me.btn_CancelFile1.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btn_CancelFile1.BackColor = System.Drawing.Color.Transparent
        Me.btn_CancelFile1.ColorTable = DevComponents.DotNetBar.eButtonColor.Office2010
        Me.btn_CancelFile1.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.btn_CancelFile1, "btn_CancelFile1")
        Me.btn_CancelFile1.HotTrackingStyle = DevComponents.DotNetBar.eHotTrackingStyle.Image
        Me.btn_CancelFile1.Name = "btn_CancelFile1"
        Me.btn_CancelFile1.Style = DevComponents.DotNetBar.eDotNetBarStyle.VS2012Dark
        Me.btn_CancelFile1.Symbol = ""
        Me.btn_CancelFile1.SymbolSize = 12.0!
        '
        'lbl_FileName1
        '
        Me.lbl_FileName1.BackColor = System.Drawing.Color.Orange
        Me.lbl_FileName1.BackgroundStyle.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.lbl_FileName1.BackgroundStyle.BorderBottomWidth = 1
        Me.lbl_FileName1.BackgroundStyle.BorderColor = System.Drawing.Color.Gray
        Me.lbl_FileName1.BackgroundStyle.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.lbl_FileName1.BackgroundStyle.BorderLeftWidth = 1
        Me.lbl_FileName1.BackgroundStyle.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.lbl_FileName1.BackgroundStyle.BorderRightWidth = 1
        Me.lbl_FileName1.BackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.lbl_FileName1.BackgroundStyle.BorderTopWidth = 1
        Me.lbl_FileName1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Rounded
        resources.ApplyResources(Me.lbl_FileName1, "lbl_FileName1")
        Me.lbl_FileName1.Name = "lbl_FileName1"
        Me.lbl_FileName1.SingleLineColor = System.Drawing.Color.Black
        Me.lbl_FileName1.Style = DevComponents.DotNetBar.eDotNetBarStyle.VS2012Dark
        '
        'lbl_FileName4
        '
        Me.lbl_FileName4.BackColor = System.Drawing.Color.CornflowerBlue
        Me.lbl_FileName4.BackgroundStyle.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.lbl_FileName4.BackgroundStyle.BorderBottomWidth = 1
        Me.lbl_FileName4.BackgroundStyle.BorderColor = System.Drawing.Color.Gray
        Me.lbl_FileName4.BackgroundStyle.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.lbl_FileName4.BackgroundStyle.BorderLeftWidth = 1
        Me.lbl_FileName4.BackgroundStyle.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.lbl_FileName4.BackgroundStyle.BorderRightWidth = 1
        Me.lbl_FileName4.BackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.lbl_FileName4.BackgroundStyle.BorderTopWidth = 1
        Me.lbl_FileName4.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Rounded
        resources.ApplyResources(Me.lbl_FileName4, "lbl_FileName4")
        Me.lbl_FileName4.Name = "lbl_FileName4"
        Me.lbl_FileName4.SingleLineColor = System.Drawing.Color.Black
        Me.lbl_FileName4.Style = DevComponents.DotNetBar.eDotNetBarStyle.VS2012Dark
        '
        'lbl_FileName5
        '
        Me.lbl_FileName5.BackColor = System.Drawing.Color.Silver
        Me.lbl_FileName5.BackgroundStyle.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.lbl_FileName5.BackgroundStyle.BorderBottomWidth = 1
        Me.lbl_FileName5.BackgroundStyle.BorderColor = System.Drawing.Color.Gray
        Me.lbl_FileName5.BackgroundStyle.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.lbl_FileName5.BackgroundStyle.BorderLeftWidth = 1
        Me.lbl_FileName5.BackgroundStyle.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.lbl_FileName5.BackgroundStyle.BorderRightWidth = 1
        Me.lbl_FileName5.BackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.lbl_FileName5.BackgroundStyle.BorderTopWidth = 1
        Me.lbl_FileName5.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Rounded
        resources.ApplyResources(Me.lbl_FileName5, "lbl_FileName5")
        Me.lbl_FileName5.Name = "lbl_FileName5"
        Me.lbl_FileName5.SingleLineColor = System.Drawing.Color.Black
        Me.lbl_FileName5.Style = DevComponents.DotNetBar.eDotNetBarStyle.VS2012Dark
        '
        'btn_OpenFile5
        '
        Me.btn_OpenFile5.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btn_OpenFile5.BackColor = System.Drawing.Color.Transparent
        Me.btn_OpenFile5.ColorTable = DevComponents.DotNetBar.eButtonColor.Office2010
        Me.btn_OpenFile5.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.btn_OpenFile5, "btn_OpenFile5")
        Me.btn_OpenFile5.HotTrackingStyle = DevComponents.DotNetBar.eHotTrackingStyle.Image
        Me.btn_OpenFile5.Name = "btn_OpenFile5"
        Me.btn_OpenFile5.Style = DevComponents.DotNetBar.eDotNetBarStyle.VS2012Dark
        Me.btn_OpenFile5.Symbol = ""
        Me.btn_OpenFile5.SymbolSize = 12.0!
        '
        'btn_OpenFile1
        '
        Me.btn_OpenFile1.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btn_OpenFile1.BackColor = System.Drawing.Color.Transparent
        Me.btn_OpenFile1.ColorTable = DevComponents.DotNetBar.eButtonColor.Office2010
        Me.btn_OpenFile1.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.btn_OpenFile1, "btn_OpenFile1")
        Me.btn_OpenFile1.HotTrackingStyle = DevComponents.DotNetBar.eHotTrackingStyle.Image
        Me.btn_OpenFile1.Name = "btn_OpenFile1"
        Me.btn_OpenFile1.Style = DevComponents.DotNetBar.eDotNetBarStyle.VS2012Dark
        Me.btn_OpenFile1.Symbol = ""
        Me.btn_OpenFile1.SymbolSize = 12.0!
        '
        'btn_OpenFile4
        '
        Me.btn_OpenFile4.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btn_OpenFile4.BackColor = System.Drawing.Color.Transparent
        Me.btn_OpenFile4.ColorTable = DevComponents.DotNetBar.eButtonColor.Office2010
        Me.btn_OpenFile4.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.btn_OpenFile4, "btn_OpenFile4")
        Me.btn_OpenFile4.HotTrackingStyle = DevComponents.DotNetBar.eHotTrackingStyle.Image
        Me.btn_OpenFile4.Name = "btn_OpenFile4"
        Me.btn_OpenFile4.Style = DevComponents.DotNetBar.eDotNetBarStyle.VS2012Dark
        Me.btn_OpenFile4.Symbol = ""
        Me.btn_OpenFile4.SymbolSize = 12.0!
        '
        'btn_OpenFile2
        '
        Me.btn_OpenFile2.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btn_OpenFile2.BackColor = System.Drawing.Color.Transparent
        Me.btn_OpenFile2.ColorTable = DevComponents.DotNetBar.eButtonColor.Office2010
        Me.btn_OpenFile2.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.btn_OpenFile2, "btn_OpenFile2")
        Me.btn_OpenFile2.HotTrackingStyle = DevComponents.DotNetBar.eHotTrackingStyle.Image
        Me.btn_OpenFile2.Name = "btn_OpenFile2"
        Me.btn_OpenFile2.Style = DevComponents.DotNetBar.eDotNetBarStyle.VS2012Dark
        Me.btn_OpenFile2.Symbol = ""
        Me.btn_OpenFile2.SymbolSize = 12.0!
        '
        'btn_OpenFile3
        '
        Me.btn_OpenFile3.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btn_OpenFile3.BackColor = System.Drawing.Color.Transparent
        Me.btn_OpenFile3.ColorTable = DevComponents.DotNetBar.eButtonColor.Office2010
        Me.btn_OpenFile3.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.btn_OpenFile3, "btn_OpenFile3")
        Me.btn_OpenFile3.HotTrackingStyle = DevComponents.DotNetBar.eHotTrackingStyle.Image
        Me.btn_OpenFile3.Name = "btn_OpenFile3"
        Me.btn_OpenFile3.Style = DevComponents.DotNetBar.eDotNetBarStyle.VS2012Dark
        Me.btn_OpenFile3.Symbol = ""
        Me.btn_OpenFile3.SymbolSize = 12.0!
        '
        'nud_Filepage1
        '
        resources.ApplyResources(Me.nud_Filepage1, "nud_Filepage1")
        Me.nud_Filepage1.Maximum = New Decimal(New Integer() {500000, 0, 0, 0})
        Me.nud_Filepage1.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nud_Filepage1.Name = "nud_Filepage1"
        Me.nud_Filepage1.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'nud_Filepage2
        '
        resources.ApplyResources(Me.nud_Filepage2, "nud_Filepage2")
        Me.nud_Filepage2.Maximum = New Decimal(New Integer() {500000, 0, 0, 0})
        Me.nud_Filepage2.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nud_Filepage2.Name = "nud_Filepage2"
        Me.nud_Filepage2.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'nud_Filepage3
        '
        resources.ApplyResources(Me.nud_Filepage3, "nud_Filepage3")
        Me.nud_Filepage3.Maximum = New Decimal(New Integer() {500000, 0, 0, 0})
        Me.nud_Filepage3.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nud_Filepage3.Name = "nud_Filepage3"
        Me.nud_Filepage3.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'nud_Filepage4
        '
        resources.ApplyResources(Me.nud_Filepage4, "nud_Filepage4")
        Me.nud_Filepage4.Maximum = New Decimal(New Integer() {500000, 0, 0, 0})
        Me.nud_Filepage4.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nud_Filepage4.Name = "nud_Filepage4"
        Me.nud_Filepage4.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'btn_ReloadFile1
        '
        Me.btn_ReloadFile1.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btn_ReloadFile1.BackColor = System.Drawing.Color.Transparent
        Me.btn_ReloadFile1.ColorTable = DevComponents.DotNetBar.eButtonColor.Office2010
        Me.btn_ReloadFile1.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.btn_ReloadFile1, "btn_ReloadFile1")
        Me.btn_ReloadFile1.HotTrackingStyle = DevComponents.DotNetBar.eHotTrackingStyle.Image
        Me.btn_ReloadFile1.Name = "btn_ReloadFile1"
        Me.btn_ReloadFile1.Style = DevComponents.DotNetBar.eDotNetBarStyle.VS2012Dark
        Me.btn_ReloadFile1.Symbol = ""
        Me.btn_ReloadFile1.SymbolSize = 12.0!
        '
        'btn_ReloadFile2
        '
        Me.btn_ReloadFile2.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btn_ReloadFile2.BackColor = System.Drawing.Color.Transparent
        Me.btn_ReloadFile2.ColorTable = DevComponents.DotNetBar.eButtonColor.Office2010
        Me.btn_ReloadFile2.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.btn_ReloadFile2, "btn_ReloadFile2")
        Me.btn_ReloadFile2.HotTrackingStyle = DevComponents.DotNetBar.eHotTrackingStyle.Image
        Me.btn_ReloadFile2.Name = "btn_ReloadFile2"
        Me.btn_ReloadFile2.Style = DevComponents.DotNetBar.eDotNetBarStyle.VS2012Dark
        Me.btn_ReloadFile2.Symbol = ""
        Me.btn_ReloadFile2.SymbolSize = 12.0!
        '
        'btn_ReloadFile3
        '
        Me.btn_ReloadFile3.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btn_ReloadFile3.BackColor = System.Drawing.Color.Transparent
        Me.btn_ReloadFile3.ColorTable = DevComponents.DotNetBar.eButtonColor.Office2010
        Me.btn_ReloadFile3.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.btn_ReloadFile3, "btn_ReloadFile3")
        Me.btn_ReloadFile3.HotTrackingStyle = DevComponents.DotNetBar.eHotTrackingStyle.Image
        Me.btn_ReloadFile3.Name = "btn_ReloadFile3"
        Me.btn_ReloadFile3.Style = DevComponents.DotNetBar.eDotNetBarStyle.VS2012Dark
        Me.btn_ReloadFile3.Symbol = ""
        Me.btn_ReloadFile3.SymbolSize = 12.0!
        '
        'btn_ReloadFile4
        '
        Me.btn_ReloadFile4.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btn_ReloadFile4.BackColor = System.Drawing.Color.Transparent
        Me.btn_ReloadFile4.ColorTable = DevComponents.DotNetBar.eButtonColor.Office2010
        Me.btn_ReloadFile4.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.btn_ReloadFile4, "btn_ReloadFile4")
        Me.btn_ReloadFile4.HotTrackingStyle = DevComponents.DotNetBar.eHotTrackingStyle.Image
        Me.btn_ReloadFile4.Name = "btn_ReloadFile4"
        Me.btn_ReloadFile4.Style = DevComponents.DotNetBar.eDotNetBarStyle.VS2012Dark
        Me.btn_ReloadFile4.Symbol = ""
        Me.btn_ReloadFile4.SymbolSize = 12.0!
        '
        'RM1
        '
        Me.RadialMenu1.CenterButtonDiameter = 90
        Me.RadialMenu1.Colors.CircularBackColor = System.Drawing.Color.White
        Me.RadialMenu1.Colors.CircularBorderColor = System.Drawing.Color.Orange
        Me.RadialMenu1.Colors.CircularForeColor = System.Drawing.Color.Black
        Me.RadialMenu1.Colors.RadialMenuBackground = System.Drawing.Color.White
        Me.RadialMenu1.Colors.RadialMenuBorder = System.Drawing.Color.Orange
        Me.RadialMenu1.Colors.RadialMenuButtonBackground = System.Drawing.Color.Transparent
        Me.RadialMenu1.Colors.RadialMenuButtonBorder = System.Drawing.Color.Orange
        Me.RadialMenu1.Colors.RadialMenuExpandForeground = System.Drawing.Color.White
        Me.RadialMenu1.Colors.RadialMenuInactiveBorder = System.Drawing.Color.Orange
        Me.RadialMenu1.Colors.RadialMenuItemForeground = System.Drawing.Color.Black
        Me.RadialMenu1.Colors.RadialMenuItemMouseOverBackground = System.Drawing.Color.Orange
        Me.RadialMenu1.Colors.RadialMenuItemMouseOverForeground = System.Drawing.Color.Black
        Me.RadialMenu1.Colors.RadialMenuMouseOverBorder = System.Drawing.Color.Orange
        Me.RadialMenu1.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.RadialMenu1, "RM1")
        Me.RadialMenu1.ForeColor = System.Drawing.Color.Transparent
        Me.RadialMenu1.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.RadialItem0Of1, Me.RadialItem90Of1, Me.RadialItem180Of1, Me.RadialItem270Of1})
        Me.RadialMenu1.Name = "RM1"
        Me.RadialMenu1.SubMenuEdgeWidth = 5
        Me.RadialMenu1.Symbol = ""
        Me.RadialMenu1.SymbolSize = 7.0!
        '
        'K0_1
        '
        Me.RadialItem0Of1.Name = "K0_1"
        resources.ApplyResources(Me.RadialItem0Of1, "K0_1")
        '
        'K90_1
        '
        Me.RadialItem90Of1.Name = "K90_1"
        resources.ApplyResources(Me.RadialItem90Of1, "K90_1")
        '
        'K180_1
        '
        Me.RadialItem180Of1.Name = "K180_1"
        resources.ApplyResources(Me.RadialItem180Of1, "K180_1")
        '
        'K270_1
        '
        Me.RadialItem270Of1.Name = "K270_1"
        resources.ApplyResources(Me.RadialItem270Of1, "K270_1")
        '
        'RM2
        '
        Me.RadialMenu2.CenterButtonDiameter = 90
        Me.RadialMenu2.Colors.CircularBackColor = System.Drawing.Color.White
        Me.RadialMenu2.Colors.CircularBorderColor = System.Drawing.Color.Tomato
        Me.RadialMenu2.Colors.CircularForeColor = System.Drawing.Color.Black
        Me.RadialMenu2.Colors.RadialMenuBackground = System.Drawing.Color.White
        Me.RadialMenu2.Colors.RadialMenuBorder = System.Drawing.Color.Tomato
        Me.RadialMenu2.Colors.RadialMenuButtonBackground = System.Drawing.Color.Transparent
        Me.RadialMenu2.Colors.RadialMenuButtonBorder = System.Drawing.Color.Tomato
        Me.RadialMenu2.Colors.RadialMenuExpandForeground = System.Drawing.Color.White
        Me.RadialMenu2.Colors.RadialMenuInactiveBorder = System.Drawing.Color.Tomato
        Me.RadialMenu2.Colors.RadialMenuItemForeground = System.Drawing.Color.Black
        Me.RadialMenu2.Colors.RadialMenuItemMouseOverBackground = System.Drawing.Color.Tomato
        Me.RadialMenu2.Colors.RadialMenuItemMouseOverForeground = System.Drawing.Color.Black
        Me.RadialMenu2.Colors.RadialMenuMouseOverBorder = System.Drawing.Color.Tomato
        Me.RadialMenu2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RadialMenu2.ForeColor = System.Drawing.Color.Transparent
        Me.RadialMenu2.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.RadialItem0Of2, Me.RadialItem90Of2, Me.RadialItem180Of2, Me.RadialItem270Of2})
        resources.ApplyResources(Me.RadialMenu2, "RM2")
        Me.RadialMenu2.Name = "RM2"
        Me.RadialMenu2.SubMenuEdgeWidth = 5
        Me.RadialMenu2.Symbol = ""
        Me.RadialMenu2.SymbolSize = 7.0!
        '
        'K0_2
        '
        Me.RadialItem0Of2.Name = "K0_2"
        resources.ApplyResources(Me.RadialItem0Of2, "K0_2")
        '
        'K90_2
        '
        Me.RadialItem90Of2.Name = "K90_2"
        resources.ApplyResources(Me.RadialItem90Of2, "K90_2")
        '
        'K180_2
        '
        Me.RadialItem180Of2.Name = "K180_2"
        resources.ApplyResources(Me.RadialItem180Of2, "K180_2")
        '
        'K270_2
        '
        Me.RadialItem270Of2.Name = "K270_2"
        resources.ApplyResources(Me.RadialItem270Of2, "K270_2")
        '
        'RM3
        '
        Me.RadialMenu3.CenterButtonDiameter = 90
        Me.RadialMenu3.Colors.CircularBackColor = System.Drawing.Color.White
        Me.RadialMenu3.Colors.CircularBorderColor = System.Drawing.Color.MediumSeaGreen
        Me.RadialMenu3.Colors.CircularForeColor = System.Drawing.Color.Black
        Me.RadialMenu3.Colors.RadialMenuBackground = System.Drawing.Color.White
        Me.RadialMenu3.Colors.RadialMenuBorder = System.Drawing.Color.MediumSeaGreen
        Me.RadialMenu3.Colors.RadialMenuButtonBackground = System.Drawing.Color.Transparent
        Me.RadialMenu3.Colors.RadialMenuButtonBorder = System.Drawing.Color.MediumSeaGreen
        Me.RadialMenu3.Colors.RadialMenuExpandForeground = System.Drawing.Color.White
        Me.RadialMenu3.Colors.RadialMenuInactiveBorder = System.Drawing.Color.MediumSeaGreen
        Me.RadialMenu3.Colors.RadialMenuItemForeground = System.Drawing.Color.Black
        Me.RadialMenu3.Colors.RadialMenuItemMouseOverBackground = System.Drawing.Color.MediumSeaGreen
        Me.RadialMenu3.Colors.RadialMenuItemMouseOverForeground = System.Drawing.Color.Black
        Me.RadialMenu3.Colors.RadialMenuMouseOverBorder = System.Drawing.Color.MediumSeaGreen
        Me.RadialMenu3.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RadialMenu3.ForeColor = System.Drawing.Color.Transparent
        Me.RadialMenu3.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.RadialItem0Of3, Me.RadialItem90Of3, Me.RadialItem180Of3, Me.RadialItem270Of3})
        resources.ApplyResources(Me.RadialMenu3, "RM3")
        Me.RadialMenu3.Name = "RM3"
        Me.RadialMenu3.SubMenuEdgeWidth = 5
        Me.RadialMenu3.Symbol = ""
        Me.RadialMenu3.SymbolSize = 7.0!
        '
        'K0_3
        '
        Me.RadialItem0Of3.Name = "K0_3"
        resources.ApplyResources(Me.RadialItem0Of3, "K0_3")
        '
        'K90_3
        '
        Me.RadialItem90Of3.Name = "K90_3"
        resources.ApplyResources(Me.RadialItem90Of3, "K90_3")
        '
        'K180_3
        '
        Me.RadialItem180Of3.Name = "K180_3"
        resources.ApplyResources(Me.RadialItem180Of3, "K180_3")
        '
        'K270_3
        '
        Me.RadialItem270Of3.Name = "K270_3"
        resources.ApplyResources(Me.RadialItem270Of3, "K270_3")
        '
        'RM4
        '
        Me.RadialMenu4.CenterButtonDiameter = 90
        Me.RadialMenu4.Colors.CircularBackColor = System.Drawing.Color.White
        Me.RadialMenu4.Colors.CircularBorderColor = System.Drawing.Color.CornflowerBlue
        Me.RadialMenu4.Colors.CircularForeColor = System.Drawing.Color.Black
        Me.RadialMenu4.Colors.RadialMenuBackground = System.Drawing.Color.White
        Me.RadialMenu4.Colors.RadialMenuBorder = System.Drawing.Color.CornflowerBlue
        Me.RadialMenu4.Colors.RadialMenuButtonBackground = System.Drawing.Color.Transparent
        Me.RadialMenu4.Colors.RadialMenuButtonBorder = System.Drawing.Color.CornflowerBlue
        Me.RadialMenu4.Colors.RadialMenuExpandForeground = System.Drawing.Color.White
        Me.RadialMenu4.Colors.RadialMenuInactiveBorder = System.Drawing.Color.CornflowerBlue
        Me.RadialMenu4.Colors.RadialMenuItemForeground = System.Drawing.Color.Black
        Me.RadialMenu4.Colors.RadialMenuItemMouseOverBackground = System.Drawing.Color.CornflowerBlue
        Me.RadialMenu4.Colors.RadialMenuItemMouseOverForeground = System.Drawing.Color.Black
        Me.RadialMenu4.Colors.RadialMenuMouseOverBorder = System.Drawing.Color.CornflowerBlue
        Me.RadialMenu4.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RadialMenu4.ForeColor = System.Drawing.Color.Transparent
        Me.RadialMenu4.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.RadialItem0, Me.RadialItem90, Me.RadialItem180, Me.RadialItem270})
        resources.ApplyResources(Me.RadialMenu4, "RM4")
        Me.RadialMenu4.Name = "RM4"
        Me.RadialMenu4.SubMenuEdgeWidth = 5
        Me.RadialMenu4.Symbol = ""
        Me.RadialMenu4.SymbolSize = 7.0!
        '
        'K0_4
        '
        Me.RadialItem0.Name = "K0_4"
        resources.ApplyResources(Me.RadialItem0, "K0_4")
        '
        'K90_4
        '
        Me.RadialItem90.Name = "K90_4"
        resources.ApplyResources(Me.RadialItem90, "K90_4")
        '
        'K180_4
        '
        Me.RadialItem180.Name = "K180_4"
        resources.ApplyResources(Me.RadialItem180, "K180_4")
        '
        'K270_4
        '
        Me.RadialItem270.Name = "K270_4"
        resources.ApplyResources(Me.RadialItem270, "K270_4")
        '
        'RM5
        '
        Me.RadialMenu5.CenterButtonDiameter = 90
        Me.RadialMenu5.Colors.CircularBackColor = System.Drawing.Color.White
        Me.RadialMenu5.Colors.CircularBorderColor = System.Drawing.Color.Silver
        Me.RadialMenu5.Colors.CircularForeColor = System.Drawing.Color.Black
        Me.RadialMenu5.Colors.RadialMenuBackground = System.Drawing.Color.White
        Me.RadialMenu5.Colors.RadialMenuBorder = System.Drawing.Color.Silver
        Me.RadialMenu5.Colors.RadialMenuButtonBackground = System.Drawing.Color.Transparent
        Me.RadialMenu5.Colors.RadialMenuButtonBorder = System.Drawing.Color.Silver
        Me.RadialMenu5.Colors.RadialMenuExpandForeground = System.Drawing.Color.White
        Me.RadialMenu5.Colors.RadialMenuInactiveBorder = System.Drawing.Color.Silver
        Me.RadialMenu5.Colors.RadialMenuItemForeground = System.Drawing.Color.Black
        Me.RadialMenu5.Colors.RadialMenuItemMouseOverBackground = System.Drawing.Color.Silver
        Me.RadialMenu5.Colors.RadialMenuItemMouseOverForeground = System.Drawing.Color.Black
        Me.RadialMenu5.Colors.RadialMenuMouseOverBorder = System.Drawing.Color.Silver
        Me.RadialMenu5.Cursor = System.Windows.Forms.Cursors.Hand
        Me.RadialMenu5.ForeColor = System.Drawing.Color.Transparent
        Me.RadialMenu5.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.RadialItem0Of5, Me.RadialItem90Of5, Me.RadialItem180Of5, Me.RadialItem270Of5})
        resources.ApplyResources(Me.RadialMenu5, "RM5")
        Me.RadialMenu5.Name = "RM5"
        Me.RadialMenu5.SubMenuEdgeWidth = 5
        Me.RadialMenu5.Symbol = ""
        Me.RadialMenu5.SymbolSize = 7.0!
        '
        'K0_5
        '
        Me.RadialItem0Of5.Name = "K0_5"
        resources.ApplyResources(Me.RadialItem0Of5, "K0_5")
        '
        'K90_5
        '
        Me.RadialItem90Of5.Name = "K90_5"
        resources.ApplyResources(Me.RadialItem90Of5, "K90_5")
        '
        'K180_5
        '
        Me.RadialItem180Of5.Name = "K180_5"
        resources.ApplyResources(Me.RadialItem180Of5, "K180_5")
        '
        'K270_5
        '
        Me.RadialItem270Of5.Name = "K270_5"
        resources.ApplyResources(Me.RadialItem270Of5, "K270_5")
        '
        'ButtonX_Anuluj
        '
        Me.ButtonX_Anuluj.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonX_Anuluj.Checked = True
        Me.ButtonX_Anuluj.ColorTable = DevComponents.DotNetBar.eButtonColor.Office2010
        Me.ButtonX_Anuluj.DialogResult = System.Windows.Forms.DialogResult.Cancel
        resources.ApplyResources(Me.ButtonX_Anuluj, "ButtonX_Anuluj")
        Me.ButtonX_Anuluj.Name = "ButtonX_Anuluj"
        Me.ButtonX_Anuluj.Style = DevComponents.DotNetBar.eDotNetBarStyle.VS2012Dark
        '
        'ButtonX_Wykonaj
        '
        Me.ButtonX_Wykonaj.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonX_Wykonaj.Checked = True
        Me.ButtonX_Wykonaj.ColorTable = DevComponents.DotNetBar.eButtonColor.Office2010
        resources.ApplyResources(Me.ButtonX_Wykonaj, "ButtonX_Wykonaj")
        Me.ButtonX_Wykonaj.Name = "ButtonX_Wykonaj"
        Me.ButtonX_Wykonaj.PopupSide = DevComponents.DotNetBar.ePopupSide.Bottom
        Me.ButtonX_Wykonaj.ShowSubItems = False
        Me.ButtonX_Wykonaj.Style = DevComponents.DotNetBar.eDotNetBarStyle.VS2012Dark
        Me.ButtonX_Wykonaj.SubItemsExpandWidth = 24
        '
        'GP_RozmiarNettoStrony
        '
        Me.GP_RozmiarNettoStrony.BackColor = System.Drawing.Color.FromArgb(CType(CType(45, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(48, Byte), Integer))
        Me.GP_RozmiarNettoStrony.CanvasColor = System.Drawing.Color.FromArgb(CType(CType(45, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(48, Byte), Integer))
        Me.GP_RozmiarNettoStrony.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.VS2012Dark
        Me.GP_RozmiarNettoStrony.Controls.Add(Me.TableLayoutPanel1)
        Me.GP_RozmiarNettoStrony.DisabledBackColor = System.Drawing.Color.Empty
        resources.ApplyResources(Me.GP_RozmiarNettoStrony, "GP_RozmiarNettoStrony")
        Me.GP_RozmiarNettoStrony.DrawTitleBox = False
        Me.GP_RozmiarNettoStrony.Name = "GP_RozmiarNettoStrony"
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
        Me.GP_RozmiarNettoStrony.Style.CornerType = DevComponents.DotNetBar.eCornerType.Rounded
        Me.GP_RozmiarNettoStrony.Style.TextAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Center
        Me.GP_RozmiarNettoStrony.Style.TextColor = System.Drawing.Color.Gray
        Me.GP_RozmiarNettoStrony.Style.TextLineAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Near
        Me.GP_RozmiarNettoStrony.StyleMouseDown.CornerType = DevComponents.DotNetBar.eCornerType.Rounded
        Me.GP_RozmiarNettoStrony.StyleMouseOver.BorderColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(130, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.GP_RozmiarNettoStrony.StyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Rounded
        '
        'TableLayoutPanel1
        '
        resources.ApplyResources(Me.TableLayoutPanel1, "TableLayoutPanel1")
        Me.TableLayoutPanel1.Controls.Add(Me.LabelX2, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.LabelX3, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.lbl_FileName0, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.btn_OpenFile0, 2, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.nud_Filepage0, 0, 1)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        '
        'LabelX2
        '
        Me.LabelX2.BackColor = System.Drawing.Color.Transparent
        Me.LabelX2.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Rounded
        resources.ApplyResources(Me.LabelX2, "LabelX2")
        Me.LabelX2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelX2.Name = "LabelX2"
        Me.LabelX2.Style = DevComponents.DotNetBar.eDotNetBarStyle.VS2012Dark
        Me.LabelX2.TextAlignment = System.Drawing.StringAlignment.Center
        '
        'LabelX3
        '
        Me.LabelX3.BackColor = System.Drawing.Color.Transparent
        Me.LabelX3.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Rounded
        resources.ApplyResources(Me.LabelX3, "LabelX3")
        Me.LabelX3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LabelX3.Name = "LabelX3"
        Me.LabelX3.Style = DevComponents.DotNetBar.eDotNetBarStyle.VS2012Dark
        Me.LabelX3.TextAlignment = System.Drawing.StringAlignment.Center
        '
        'lbl_FileName0
        '
        Me.lbl_FileName0.BackgroundStyle.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.lbl_FileName0.BackgroundStyle.BorderBottomWidth = 1
        Me.lbl_FileName0.BackgroundStyle.BorderColor = System.Drawing.Color.Gray
        Me.lbl_FileName0.BackgroundStyle.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.lbl_FileName0.BackgroundStyle.BorderLeftWidth = 1
        Me.lbl_FileName0.BackgroundStyle.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.lbl_FileName0.BackgroundStyle.BorderRightWidth = 1
        Me.lbl_FileName0.BackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.lbl_FileName0.BackgroundStyle.BorderTopWidth = 1
        Me.lbl_FileName0.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Rounded
        resources.ApplyResources(Me.lbl_FileName0, "lbl_FileName0")
        Me.lbl_FileName0.Name = "lbl_FileName0"
        Me.lbl_FileName0.SingleLineColor = System.Drawing.Color.Black
        Me.lbl_FileName0.Style = DevComponents.DotNetBar.eDotNetBarStyle.VS2012Dark
        '
        'btn_OpenFile0
        '
        Me.btn_OpenFile0.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btn_OpenFile0.BackColor = System.Drawing.Color.Transparent
        Me.btn_OpenFile0.ColorTable = DevComponents.DotNetBar.eButtonColor.Office2010
        Me.btn_OpenFile0.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.btn_OpenFile0, "btn_OpenFile0")
        Me.btn_OpenFile0.HotTrackingStyle = DevComponents.DotNetBar.eHotTrackingStyle.Image
        Me.btn_OpenFile0.Name = "btn_OpenFile0"
        Me.btn_OpenFile0.Style = DevComponents.DotNetBar.eDotNetBarStyle.VS2012Dark
        Me.btn_OpenFile0.Symbol = ""
        Me.btn_OpenFile0.SymbolSize = 12.0!
        '
        'nud_Filepage0
        '
        resources.ApplyResources(Me.nud_Filepage0, "nud_Filepage0")
        Me.nud_Filepage0.Maximum = New Decimal(New Integer() {500000, 0, 0, 0})
        Me.nud_Filepage0.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nud_Filepage0.Name = "nud_Filepage0"
        Me.nud_Filepage0.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'TableLayoutPanel6
        '
        resources.ApplyResources(Me.TableLayoutPanel6, "TableLayoutPanel6")
        Me.TableLayoutPanel6.Controls.Add(Me.lbl_Actual, 1, 1)
        Me.TableLayoutPanel6.Controls.Add(Me.lbl_LLY, 1, 2)
        Me.TableLayoutPanel6.Controls.Add(Me.lbl_LLX, 0, 1)
        Me.TableLayoutPanel6.Controls.Add(Me.lbl_URX, 1, 0)
        Me.TableLayoutPanel6.Controls.Add(Me.lbl_URY, 2, 1)
        Me.TableLayoutPanel6.Name = "TableLayoutPanel6"
        '
        'lbl_Actual
        '
        Me.lbl_Actual.BackColor = System.Drawing.Color.Red
        Me.lbl_Actual.BackgroundStyle.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.lbl_Actual.BackgroundStyle.BorderBottomWidth = 1
        Me.lbl_Actual.BackgroundStyle.BorderColor = System.Drawing.Color.Gray
        Me.lbl_Actual.BackgroundStyle.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.lbl_Actual.BackgroundStyle.BorderLeftWidth = 1
        Me.lbl_Actual.BackgroundStyle.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.lbl_Actual.BackgroundStyle.BorderRightWidth = 1
        Me.lbl_Actual.BackgroundStyle.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.lbl_Actual.BackgroundStyle.BorderTopWidth = 1
        Me.lbl_Actual.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Rounded
        resources.ApplyResources(Me.lbl_Actual, "lbl_Actual")
        Me.lbl_Actual.Name = "lbl_Actual"
        Me.lbl_Actual.SingleLineColor = System.Drawing.Color.Black
        Me.lbl_Actual.Style = DevComponents.DotNetBar.eDotNetBarStyle.VS2012Dark
        '
        'lbl_LLY
        '
        Me.lbl_LLY.BackColor = System.Drawing.Color.Transparent
        Me.lbl_LLY.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Rounded
        resources.ApplyResources(Me.lbl_LLY, "lbl_LLY")
        Me.lbl_LLY.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbl_LLY.Name = "lbl_LLY"
        Me.lbl_LLY.Style = DevComponents.DotNetBar.eDotNetBarStyle.VS2012Dark
        '
        'lbl_LLX
        '
        Me.lbl_LLX.BackColor = System.Drawing.Color.Transparent
        Me.lbl_LLX.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Rounded
        resources.ApplyResources(Me.lbl_LLX, "lbl_LLX")
        Me.lbl_LLX.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbl_LLX.Name = "lbl_LLX"
        Me.lbl_LLX.Style = DevComponents.DotNetBar.eDotNetBarStyle.VS2012Dark
        Me.lbl_LLX.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'lbl_URX
        '
        Me.lbl_URX.BackColor = System.Drawing.Color.Transparent
        Me.lbl_URX.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Rounded
        resources.ApplyResources(Me.lbl_URX, "lbl_URX")
        Me.lbl_URX.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbl_URX.Name = "lbl_URX"
        Me.lbl_URX.Style = DevComponents.DotNetBar.eDotNetBarStyle.VS2012Dark
        Me.lbl_URX.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'lbl_URY
        '
        Me.lbl_URY.BackColor = System.Drawing.Color.Transparent
        Me.lbl_URY.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Rounded
        resources.ApplyResources(Me.lbl_URY, "lbl_URY")
        Me.lbl_URY.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbl_URY.Name = "lbl_URY"
        Me.lbl_URY.Style = DevComponents.DotNetBar.eDotNetBarStyle.VS2012Dark
        '
        'RadialMenuItem4
        '
        Me.RadialMenuItem4.Name = "RadialMenuItem4"
        resources.ApplyResources(Me.RadialMenuItem4, "RadialMenuItem4")
        '
        'OpenFileDialog1
        '
        resources.ApplyResources(Me.OpenFileDialog1, "OpenFileDialog1")
        '
        'SaveFileDialog1
        '
        Me.SaveFileDialog1.DefaultExt = "pdf"
        resources.ApplyResources(Me.SaveFileDialog1, "SaveFileDialog1")
        '
        'Dodatkowe_Wypelniacz
        '
        Me.AcceptButton = Me.ButtonX_Wykonaj
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BottomLeftCornerSize = 0
        Me.BottomRightCornerSize = 0
        Me.CancelButton = Me.ButtonX_Anuluj
        Me.CaptionFont = New System.Drawing.Font("Segoe UI", 9.0!)
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.TableLayoutPanel10)
        Me.DoubleBuffered = True
        Me.MinimizeBox = False
        Me.Name = "Dodatkowe_Wypelniacz"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Show
        Me.TopLeftCornerSize = 0
        Me.TopRightCornerSize = 0
        Me.TableLayoutPanel10.ResumeLayout(False)
        Me.GP_Viewer.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.TableLayoutPanel12.ResumeLayout(False)
        Me.GP_Powiekszenie.ResumeLayout(False)
        Me.GP_Powiekszenie.PerformLayout()
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        CType(Me.nud_Zoom, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GP_PokazRozmiar.ResumeLayout(False)
        Me.GP_PokazRozmiar.PerformLayout()
        Me.TableLayoutPanel4.ResumeLayout(False)
        Me.TableLayoutPanel13.ResumeLayout(False)
        Me.GP_PDF.ResumeLayout(False)
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.TableLayoutPanel3.PerformLayout()
        Me.GP_NakladanePDF.ResumeLayout(False)
        Me.tlp_NakladanePDF.ResumeLayout(False)
        CType(Me.nud_Filepage5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nud_Filepage1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nud_Filepage2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nud_Filepage3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nud_Filepage4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GP_RozmiarNettoStrony.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        CType(Me.nud_Filepage0, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel6.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
End Namespace
