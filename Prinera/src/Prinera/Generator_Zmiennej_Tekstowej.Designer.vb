Namespace Prinera
Partial Class Generator_Zmiennej_Tekstowej
    Inherits DevComponents.DotNetBar.Office2007Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me._components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Generator_Zmiennej_Tekstowej))
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.TableLayoutPanel10 = New System.Windows.Forms.TableLayoutPanel()
        Me.GroupPanel5 = New DevComponents.DotNetBar.Controls.GroupPanel()
        Me.TableLayoutPanel16 = New System.Windows.Forms.TableLayoutPanel()
        Me.Tlp_Kontur = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel19 = New System.Windows.Forms.TableLayoutPanel()
        Me.LabelX10 = New DevComponents.DotNetBar.LabelX()
        Me.NUD_GruboscKontur = New System.Windows.Forms.NumericUpDown()
        Me.ButtonX_KolorKontur = New DevComponents.DotNetBar.ButtonX()
        Me.SB_Kontur = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.GroupPanel3 = New DevComponents.DotNetBar.Controls.GroupPanel()
        Me.TableLayoutPanel6 = New System.Windows.Forms.TableLayoutPanel()
        Me.SB_ZTlem = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.ButtonX_KolorTlo = New DevComponents.DotNetBar.ButtonX()
        Me.GroupPanel1 = New DevComponents.DotNetBar.Controls.GroupPanel()
        Me.TableLayoutPanel5 = New System.Windows.Forms.TableLayoutPanel()
        Me.cb_NameFont = New DevComponents.DotNetBar.Controls.ComboBoxEx()
        Me.ButtonX_KolorTXT = New DevComponents.DotNetBar.ButtonX()
        Me.GroupPanel4 = New DevComponents.DotNetBar.Controls.GroupPanel()
        Me.TableLayoutPanel7 = New System.Windows.Forms.TableLayoutPanel()
        Me.DI_OdstepNad = New System.Windows.Forms.NumericUpDown()
        Me.NUP_FontRozmiar = New System.Windows.Forms.NumericUpDown()
        Me.DI_OdstepPo = New System.Windows.Forms.NumericUpDown()
        Me.DI_OdstepPrzed = New System.Windows.Forms.NumericUpDown()
        Me.DI_OdstepPod = New System.Windows.Forms.NumericUpDown()
        Me.GroupPanel2 = New DevComponents.DotNetBar.Controls.GroupPanel()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.LabelX7 = New DevComponents.DotNetBar.LabelX()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.LabelX5 = New DevComponents.DotNetBar.LabelX()
        Me.NUP_PrzesuniecieH = New System.Windows.Forms.NumericUpDown()
        Me.LabelX4 = New DevComponents.DotNetBar.LabelX()
        Me.NUP_PrzesuniecieV = New System.Windows.Forms.NumericUpDown()
        Me.TextBox_TekstPO = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.TextBox_TekstPRZED = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.ButtonX_Wykonaj = New DevComponents.DotNetBar.ButtonX()
        Me.btn_ViewerSzerokosc = New DevComponents.DotNetBar.ButtonX()
        Me.btn_ViewerWysokosc = New DevComponents.DotNetBar.ButtonX()
        Me.btn_ViewerFit = New DevComponents.DotNetBar.ButtonX()
        Me.btn_Zoom500 = New DevComponents.DotNetBar.ButtonX()
        Me.btn_Zoom200 = New DevComponents.DotNetBar.ButtonX()
        Me.btn_Zoom100 = New DevComponents.DotNetBar.ButtonX()
        Me.btn_SIATKA = New DevComponents.DotNetBar.ButtonX()
        Me.btn_WorkMode = New DevComponents.DotNetBar.ButtonX()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.OpenFileFont = New System.Windows.Forms.OpenFileDialog()
        Me.SaveFileDialog2 = New System.Windows.Forms.SaveFileDialog()
        Me.GroupPanel8 = New DevComponents.DotNetBar.Controls.GroupPanel()
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel()
        Me.txtCiagTestowy = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.TableLayoutPanel4 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel9 = New System.Windows.Forms.TableLayoutPanel()
        Me.GB_Offset = New DevComponents.DotNetBar.Controls.GroupPanel()
        Me.TableLayoutPanel21 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel11 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel12 = New System.Windows.Forms.TableLayoutPanel()
        Me.tlp_ZoomViewer = New System.Windows.Forms.TableLayoutPanel()
        Me.Viewer2 = New O2S.Components.PDFView4NET.PDFPageView()
        Me.PdfDocument2 = New O2S.Components.PDFView4NET.PDFDocument(Me._components)
        Me.TableLayoutPanel17 = New System.Windows.Forms.TableLayoutPanel()
        Me.ButtonX_Zapisz = New DevComponents.DotNetBar.ButtonX()
        Me.ExP = New DevComponents.DotNetBar.ExpandablePanel()
        Me.TableLayoutPanel14 = New System.Windows.Forms.TableLayoutPanel()
        Me.GroupPanel7 = New DevComponents.DotNetBar.Controls.GroupPanel()
        Me.TableLayoutPanel15 = New System.Windows.Forms.TableLayoutPanel()
        Me.sb_Format = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.tlp_Format = New System.Windows.Forms.TableLayoutPanel()
        Me.LabelX8 = New DevComponents.DotNetBar.LabelX()
        Me.nud_CyfrWNumerze = New System.Windows.Forms.NumericUpDown()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.LabelX3 = New DevComponents.DotNetBar.LabelX()
        Me.ButtonX1 = New DevComponents.DotNetBar.ButtonX()
        Me.TableLayoutPanel13 = New System.Windows.Forms.TableLayoutPanel()
        Me.GroupPanel6 = New DevComponents.DotNetBar.Controls.GroupPanel()
        Me.TableLayoutPanel8 = New System.Windows.Forms.TableLayoutPanel()
        Me.nud_SKOK = New System.Windows.Forms.NumericUpDown()
        Me.LabelX1 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX6 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX2 = New DevComponents.DotNetBar.LabelX()
        Me.nud_DO = New System.Windows.Forms.NumericUpDown()
        Me.nud_OD = New System.Windows.Forms.NumericUpDown()
        Me.cb0 = New DevComponents.Editors.ComboItem()
        Me.cb1 = New DevComponents.Editors.ComboItem()
        Me.cb2 = New DevComponents.Editors.ComboItem()
        Me.cb3 = New DevComponents.Editors.ComboItem()
        Me.cb4 = New DevComponents.Editors.ComboItem()
        Me.cb5 = New DevComponents.Editors.ComboItem()
        Me.cb6 = New DevComponents.Editors.ComboItem()
        Me.cb7 = New DevComponents.Editors.ComboItem()
        Me.cb8 = New DevComponents.Editors.ComboItem()
        Me.cb9 = New DevComponents.Editors.ComboItem()
        Me.cb10 = New DevComponents.Editors.ComboItem()
        Me.TLP = New System.Windows.Forms.TableLayoutPanel()
        Me.CP = New DevComponents.DotNetBar.Controls.CircularProgress()
        Me.TableLayoutPanel10.SuspendLayout()
        Me.GroupPanel5.SuspendLayout()
        Me.TableLayoutPanel16.SuspendLayout()
        Me.Tlp_Kontur.SuspendLayout()
        Me.TableLayoutPanel19.SuspendLayout()
        CType(Me.NUD_GruboscKontur, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupPanel3.SuspendLayout()
        Me.TableLayoutPanel6.SuspendLayout()
        Me.GroupPanel1.SuspendLayout()
        Me.TableLayoutPanel5.SuspendLayout()
        Me.GroupPanel4.SuspendLayout()
        Me.TableLayoutPanel7.SuspendLayout()
        CType(Me.DI_OdstepNad, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUP_FontRozmiar, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DI_OdstepPo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DI_OdstepPrzed, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DI_OdstepPod, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupPanel2.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.NUP_PrzesuniecieH, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUP_PrzesuniecieV, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupPanel8.SuspendLayout()
        Me.TableLayoutPanel3.SuspendLayout()
        Me.TableLayoutPanel4.SuspendLayout()
        Me.TableLayoutPanel9.SuspendLayout()
        Me.GB_Offset.SuspendLayout()
        Me.TableLayoutPanel21.SuspendLayout()
        Me.TableLayoutPanel11.SuspendLayout()
        Me.TableLayoutPanel12.SuspendLayout()
        Me.tlp_ZoomViewer.SuspendLayout()
        Me.TableLayoutPanel17.SuspendLayout()
        Me.ExP.SuspendLayout()
        Me.TableLayoutPanel14.SuspendLayout()
        Me.GroupPanel7.SuspendLayout()
        Me.TableLayoutPanel15.SuspendLayout()
        Me.tlp_Format.SuspendLayout()
        CType(Me.nud_CyfrWNumerze, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel13.SuspendLayout()
        Me.GroupPanel6.SuspendLayout()
        Me.TableLayoutPanel8.SuspendLayout()
        CType(Me.nud_SKOK, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nud_DO, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nud_OD, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TLP.SuspendLayout()
        Me.SuspendLayout()
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.DefaultExt = "pdf"
        resources.ApplyResources(Me.OpenFileDialog1, "OpenFileDialog1")
        '
        'TextBox1
        '
        resources.ApplyResources(Me.TextBox1, "TextBox1")
        Me.TextBox1.Name = "TextBox1"
        '
        'TableLayoutPanel10
        '
        resources.ApplyResources(Me.TableLayoutPanel10, "TableLayoutPanel10")
        Me.TableLayoutPanel10.Controls.Add(Me.GroupPanel5, 0, 3)
        Me.TableLayoutPanel10.Controls.Add(Me.GroupPanel3, 0, 2)
        Me.TableLayoutPanel10.Controls.Add(Me.GroupPanel1, 0, 0)
        Me.TableLayoutPanel10.Controls.Add(Me.GroupPanel2, 0, 1)
        Me.TableLayoutPanel10.Controls.Add(Me.TextBox_TekstPO, 0, 5)
        Me.TableLayoutPanel10.Controls.Add(Me.TextBox_TekstPRZED, 0, 4)
        Me.TableLayoutPanel10.Name = "TableLayoutPanel10"
        '
        'GroupPanel5
        '
        Me.GroupPanel5.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(242, Byte), Integer))
        Me.GroupPanel5.CanvasColor = System.Drawing.Color.FromArgb(CType(CType(45, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(48, Byte), Integer))
        Me.GroupPanel5.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.VS2010
        Me.GroupPanel5.Controls.Add(Me.TableLayoutPanel16)
        Me.GroupPanel5.DisabledBackColor = System.Drawing.Color.Empty
        resources.ApplyResources(Me.GroupPanel5, "GroupPanel5")
        Me.GroupPanel5.DrawTitleBox = False
        Me.GroupPanel5.Name = "GroupPanel5"
        '
        '
        '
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
        '
        '
        '
        Me.GroupPanel5.StyleMouseDown.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        '
        '
        Me.GroupPanel5.StyleMouseOver.BorderColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(130, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.GroupPanel5.StyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        'TableLayoutPanel16
        '
        resources.ApplyResources(Me.TableLayoutPanel16, "TableLayoutPanel16")
        Me.TableLayoutPanel16.Controls.Add(Me.Tlp_Kontur, 0, 1)
        Me.TableLayoutPanel16.Controls.Add(Me.SB_Kontur, 0, 0)
        Me.TableLayoutPanel16.Name = "TableLayoutPanel16"
        '
        'Tlp_Kontur
        '
        resources.ApplyResources(Me.Tlp_Kontur, "Tlp_Kontur")
        Me.Tlp_Kontur.Controls.Add(Me.TableLayoutPanel19, 0, 1)
        Me.Tlp_Kontur.Controls.Add(Me.ButtonX_KolorKontur, 0, 0)
        Me.Tlp_Kontur.Name = "Tlp_Kontur"
        '
        'TableLayoutPanel19
        '
        resources.ApplyResources(Me.TableLayoutPanel19, "TableLayoutPanel19")
        Me.TableLayoutPanel19.Controls.Add(Me.LabelX10, 1, 0)
        Me.TableLayoutPanel19.Controls.Add(Me.NUD_GruboscKontur, 2, 0)
        Me.TableLayoutPanel19.Name = "TableLayoutPanel19"
        '
        'LabelX10
        '
        resources.ApplyResources(Me.LabelX10, "LabelX10")
        Me.LabelX10.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.LabelX10.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX10.ForeColor = System.Drawing.Color.Black
        Me.LabelX10.Name = "LabelX10"
        Me.LabelX10.Style = DevComponents.DotNetBar.eDotNetBarStyle.VS2010
        Me.LabelX10.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'NUD_GruboscKontur
        '
        Me.NUD_GruboscKontur.DecimalPlaces = 1
        resources.ApplyResources(Me.NUD_GruboscKontur, "NUD_GruboscKontur")
        Me.NUD_GruboscKontur.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.NUD_GruboscKontur.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.NUD_GruboscKontur.Minimum = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.NUD_GruboscKontur.Name = "NUD_GruboscKontur"
        Me.NUD_GruboscKontur.Value = New Decimal(New Integer() {1, 0, 0, 65536})
        '
        'ButtonX_KolorKontur
        '
        Me.ButtonX_KolorKontur.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonX_KolorKontur.Checked = True
        Me.ButtonX_KolorKontur.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        resources.ApplyResources(Me.ButtonX_KolorKontur, "ButtonX_KolorKontur")
        Me.ButtonX_KolorKontur.Name = "ButtonX_KolorKontur"
        Me.ButtonX_KolorKontur.Style = DevComponents.DotNetBar.eDotNetBarStyle.VS2010
        '
        'SB_Kontur
        '
        Me.SB_Kontur.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.SB_Kontur.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.SB_Kontur.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.SB_Kontur, "SB_Kontur")
        Me.SB_Kontur.Name = "SB_Kontur"
        Me.SB_Kontur.ReadOnlyMarkerColor = System.Drawing.Color.Empty
        Me.SB_Kontur.Style = DevComponents.DotNetBar.eDotNetBarStyle.VS2010
        '
        'GroupPanel3
        '
        Me.GroupPanel3.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(242, Byte), Integer))
        Me.GroupPanel3.CanvasColor = System.Drawing.Color.FromArgb(CType(CType(45, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(48, Byte), Integer))
        Me.GroupPanel3.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.VS2010
        Me.GroupPanel3.Controls.Add(Me.TableLayoutPanel6)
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
        'TableLayoutPanel6
        '
        resources.ApplyResources(Me.TableLayoutPanel6, "TableLayoutPanel6")
        Me.TableLayoutPanel6.Controls.Add(Me.SB_ZTlem, 0, 0)
        Me.TableLayoutPanel6.Controls.Add(Me.ButtonX_KolorTlo, 0, 1)
        Me.TableLayoutPanel6.Name = "TableLayoutPanel6"
        '
        'SB_ZTlem
        '
        Me.SB_ZTlem.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.SB_ZTlem.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.SB_ZTlem.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.SB_ZTlem, "SB_ZTlem")
        Me.SB_ZTlem.Name = "SB_ZTlem"
        Me.SB_ZTlem.ReadOnlyMarkerColor = System.Drawing.Color.Empty
        Me.SB_ZTlem.Style = DevComponents.DotNetBar.eDotNetBarStyle.VS2010
        '
        'ButtonX_KolorTlo
        '
        Me.ButtonX_KolorTlo.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonX_KolorTlo.Checked = True
        Me.ButtonX_KolorTlo.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        resources.ApplyResources(Me.ButtonX_KolorTlo, "ButtonX_KolorTlo")
        Me.ButtonX_KolorTlo.Name = "ButtonX_KolorTlo"
        Me.ButtonX_KolorTlo.Style = DevComponents.DotNetBar.eDotNetBarStyle.VS2010
        '
        'GroupPanel1
        '
        Me.GroupPanel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(242, Byte), Integer))
        Me.GroupPanel1.CanvasColor = System.Drawing.Color.FromArgb(CType(CType(45, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(48, Byte), Integer))
        Me.GroupPanel1.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.VS2010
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
        Me.TableLayoutPanel5.Controls.Add(Me.cb_NameFont, 0, 0)
        Me.TableLayoutPanel5.Controls.Add(Me.ButtonX_KolorTXT, 0, 1)
        Me.TableLayoutPanel5.Controls.Add(Me.GroupPanel4, 0, 2)
        Me.TableLayoutPanel5.Name = "TableLayoutPanel5"
        '
        'cb_NameFont
        '
        Me.cb_NameFont.DisplayMember = "Text"
        resources.ApplyResources(Me.cb_NameFont, "cb_NameFont")
        Me.cb_NameFont.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cb_NameFont.ForeColor = System.Drawing.Color.Black
        Me.cb_NameFont.Name = "cb_NameFont"
        Me.cb_NameFont.Style = DevComponents.DotNetBar.eDotNetBarStyle.VS2010
        '
        'ButtonX_KolorTXT
        '
        Me.ButtonX_KolorTXT.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonX_KolorTXT.Checked = True
        Me.ButtonX_KolorTXT.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        resources.ApplyResources(Me.ButtonX_KolorTXT, "ButtonX_KolorTXT")
        Me.ButtonX_KolorTXT.Name = "ButtonX_KolorTXT"
        Me.ButtonX_KolorTXT.Style = DevComponents.DotNetBar.eDotNetBarStyle.VS2010
        '
        'GroupPanel4
        '
        Me.GroupPanel4.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(242, Byte), Integer))
        Me.GroupPanel4.CanvasColor = System.Drawing.Color.FromArgb(CType(CType(45, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(48, Byte), Integer))
        Me.GroupPanel4.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.VS2010
        Me.GroupPanel4.Controls.Add(Me.TableLayoutPanel7)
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
        'TableLayoutPanel7
        '
        resources.ApplyResources(Me.TableLayoutPanel7, "TableLayoutPanel7")
        Me.TableLayoutPanel7.Controls.Add(Me.DI_OdstepNad, 1, 0)
        Me.TableLayoutPanel7.Controls.Add(Me.NUP_FontRozmiar, 1, 1)
        Me.TableLayoutPanel7.Controls.Add(Me.DI_OdstepPo, 2, 1)
        Me.TableLayoutPanel7.Controls.Add(Me.DI_OdstepPrzed, 0, 1)
        Me.TableLayoutPanel7.Controls.Add(Me.DI_OdstepPod, 1, 2)
        Me.TableLayoutPanel7.Name = "TableLayoutPanel7"
        '
        'DI_OdstepNad
        '
        Me.DI_OdstepNad.DecimalPlaces = 1
        resources.ApplyResources(Me.DI_OdstepNad, "DI_OdstepNad")
        Me.DI_OdstepNad.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.DI_OdstepNad.Maximum = New Decimal(New Integer() {1000000, 0, 0, 0})
        Me.DI_OdstepNad.Name = "DI_OdstepNad"
        '
        'NUP_FontRozmiar
        '
        resources.ApplyResources(Me.NUP_FontRozmiar, "NUP_FontRozmiar")
        Me.NUP_FontRozmiar.Maximum = New Decimal(New Integer() {1000000, 0, 0, 0})
        Me.NUP_FontRozmiar.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUP_FontRozmiar.Name = "NUP_FontRozmiar"
        Me.NUP_FontRozmiar.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'DI_OdstepPo
        '
        Me.DI_OdstepPo.DecimalPlaces = 1
        resources.ApplyResources(Me.DI_OdstepPo, "DI_OdstepPo")
        Me.DI_OdstepPo.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.DI_OdstepPo.Maximum = New Decimal(New Integer() {1000000, 0, 0, 0})
        Me.DI_OdstepPo.Name = "DI_OdstepPo"
        '
        'DI_OdstepPrzed
        '
        Me.DI_OdstepPrzed.DecimalPlaces = 1
        resources.ApplyResources(Me.DI_OdstepPrzed, "DI_OdstepPrzed")
        Me.DI_OdstepPrzed.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.DI_OdstepPrzed.Maximum = New Decimal(New Integer() {1000000, 0, 0, 0})
        Me.DI_OdstepPrzed.Name = "DI_OdstepPrzed"
        '
        'DI_OdstepPod
        '
        Me.DI_OdstepPod.DecimalPlaces = 1
        resources.ApplyResources(Me.DI_OdstepPod, "DI_OdstepPod")
        Me.DI_OdstepPod.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.DI_OdstepPod.Maximum = New Decimal(New Integer() {1000000, 0, 0, 0})
        Me.DI_OdstepPod.Name = "DI_OdstepPod"
        '
        'GroupPanel2
        '
        Me.GroupPanel2.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(242, Byte), Integer))
        Me.GroupPanel2.CanvasColor = System.Drawing.Color.FromArgb(CType(CType(45, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(48, Byte), Integer))
        Me.GroupPanel2.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.VS2010
        Me.GroupPanel2.Controls.Add(Me.TableLayoutPanel2)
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
        'TableLayoutPanel2
        '
        resources.ApplyResources(Me.TableLayoutPanel2, "TableLayoutPanel2")
        Me.TableLayoutPanel2.Controls.Add(Me.LabelX7, 0, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.TableLayoutPanel1, 0, 0)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        '
        'LabelX7
        '
        '
        '
        '
        Me.LabelX7.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        resources.ApplyResources(Me.LabelX7, "LabelX7")
        Me.LabelX7.Name = "LabelX7"
        Me.LabelX7.Style = DevComponents.DotNetBar.eDotNetBarStyle.VS2010
        Me.LabelX7.TextAlignment = System.Drawing.StringAlignment.Center
        Me.LabelX7.WordWrap = True
        '
        'TableLayoutPanel1
        '
        resources.ApplyResources(Me.TableLayoutPanel1, "TableLayoutPanel1")
        Me.TableLayoutPanel1.Controls.Add(Me.LabelX5, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.NUP_PrzesuniecieH, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.LabelX4, 3, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.NUP_PrzesuniecieV, 4, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        '
        'LabelX5
        '
        resources.ApplyResources(Me.LabelX5, "LabelX5")
        Me.LabelX5.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.LabelX5.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX5.ForeColor = System.Drawing.Color.Black
        Me.LabelX5.Name = "LabelX5"
        Me.LabelX5.Style = DevComponents.DotNetBar.eDotNetBarStyle.VS2010
        Me.LabelX5.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'NUP_PrzesuniecieH
        '
        Me.NUP_PrzesuniecieH.DecimalPlaces = 1
        resources.ApplyResources(Me.NUP_PrzesuniecieH, "NUP_PrzesuniecieH")
        Me.NUP_PrzesuniecieH.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.NUP_PrzesuniecieH.Maximum = New Decimal(New Integer() {1000000, 0, 0, 0})
        Me.NUP_PrzesuniecieH.Minimum = New Decimal(New Integer() {1000000, 0, 0, -2147483648})
        Me.NUP_PrzesuniecieH.Name = "NUP_PrzesuniecieH"
        '
        'LabelX4
        '
        resources.ApplyResources(Me.LabelX4, "LabelX4")
        Me.LabelX4.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.LabelX4.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX4.ForeColor = System.Drawing.Color.Black
        Me.LabelX4.Name = "LabelX4"
        Me.LabelX4.Style = DevComponents.DotNetBar.eDotNetBarStyle.VS2010
        Me.LabelX4.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'NUP_PrzesuniecieV
        '
        Me.NUP_PrzesuniecieV.DecimalPlaces = 1
        resources.ApplyResources(Me.NUP_PrzesuniecieV, "NUP_PrzesuniecieV")
        Me.NUP_PrzesuniecieV.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.NUP_PrzesuniecieV.Maximum = New Decimal(New Integer() {1000000, 0, 0, 0})
        Me.NUP_PrzesuniecieV.Minimum = New Decimal(New Integer() {1000000, 0, 0, -2147483648})
        Me.NUP_PrzesuniecieV.Name = "NUP_PrzesuniecieV"
        '
        'TextBox_TekstPO
        '
        Me.TextBox_TekstPO.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.TextBox_TekstPO.Border.Class = "TextBoxBorder"
        Me.TextBox_TekstPO.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.TextBox_TekstPO.ButtonCustom2.Text = resources.GetString("TextBox_TekstPO.ButtonCustom2.Text")
        Me.TextBox_TekstPO.ButtonCustom2.Visible = True
        Me.TextBox_TekstPO.DisabledBackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.TextBox_TekstPO, "TextBox_TekstPO")
        Me.TextBox_TekstPO.ForeColor = System.Drawing.Color.Black
        Me.TextBox_TekstPO.Name = "TextBox_TekstPO"
        '
        'TextBox_TekstPRZED
        '
        Me.TextBox_TekstPRZED.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.TextBox_TekstPRZED.Border.Class = "TextBoxBorder"
        Me.TextBox_TekstPRZED.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.TextBox_TekstPRZED.ButtonCustom2.Text = resources.GetString("TextBox_TekstPRZED.ButtonCustom2.Text")
        Me.TextBox_TekstPRZED.ButtonCustom2.Visible = True
        Me.TextBox_TekstPRZED.DisabledBackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.TextBox_TekstPRZED, "TextBox_TekstPRZED")
        Me.TextBox_TekstPRZED.ForeColor = System.Drawing.Color.Black
        Me.TextBox_TekstPRZED.Name = "TextBox_TekstPRZED"
        '
        'ButtonX_Wykonaj
        '
        Me.ButtonX_Wykonaj.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonX_Wykonaj.Checked = True
        Me.ButtonX_Wykonaj.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        resources.ApplyResources(Me.ButtonX_Wykonaj, "ButtonX_Wykonaj")
        Me.ButtonX_Wykonaj.Name = "ButtonX_Wykonaj"
        Me.ButtonX_Wykonaj.Style = DevComponents.DotNetBar.eDotNetBarStyle.VS2010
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
        Me.btn_ViewerSzerokosc.Style = DevComponents.DotNetBar.eDotNetBarStyle.VS2010
        Me.btn_ViewerSzerokosc.Symbol = ""
        Me.btn_ViewerSzerokosc.SymbolSize = 14.0!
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
        Me.btn_ViewerWysokosc.Style = DevComponents.DotNetBar.eDotNetBarStyle.VS2010
        Me.btn_ViewerWysokosc.Symbol = ""
        Me.btn_ViewerWysokosc.SymbolSize = 14.0!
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
        Me.btn_ViewerFit.Style = DevComponents.DotNetBar.eDotNetBarStyle.VS2010
        Me.btn_ViewerFit.Symbol = ""
        Me.btn_ViewerFit.SymbolSize = 14.0!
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
        Me.btn_Zoom500.Style = DevComponents.DotNetBar.eDotNetBarStyle.VS2010
        Me.btn_Zoom500.Symbol = ""
        Me.btn_Zoom500.SymbolSize = 14.0!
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
        Me.btn_Zoom200.Style = DevComponents.DotNetBar.eDotNetBarStyle.VS2010
        Me.btn_Zoom200.Symbol = ""
        Me.btn_Zoom200.SymbolSize = 14.0!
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
        Me.btn_Zoom100.Style = DevComponents.DotNetBar.eDotNetBarStyle.VS2010
        Me.btn_Zoom100.SymbolSize = 12.0!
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
        Me.btn_SIATKA.Style = DevComponents.DotNetBar.eDotNetBarStyle.VS2010
        Me.btn_SIATKA.Symbol = ""
        Me.btn_SIATKA.SymbolSize = 14.0!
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
        Me.btn_WorkMode.Style = DevComponents.DotNetBar.eDotNetBarStyle.VS2010
        Me.btn_WorkMode.Symbol = ""
        Me.btn_WorkMode.SymbolSize = 14.0!
        '
        'SaveFileDialog1
        '
        Me.SaveFileDialog1.DefaultExt = "impoz"
        resources.ApplyResources(Me.SaveFileDialog1, "SaveFileDialog1")
        Me.SaveFileDialog1.OverwritePrompt = False
        '
        'OpenFileFont
        '
        Me.OpenFileFont.DefaultExt = "ttf"
        resources.ApplyResources(Me.OpenFileFont, "OpenFileFont")
        '
        'SaveFileDialog2
        '
        Me.SaveFileDialog2.DefaultExt = "pdf"
        resources.ApplyResources(Me.SaveFileDialog2, "SaveFileDialog2")
        Me.SaveFileDialog2.OverwritePrompt = False
        '
        'GroupPanel8
        '
        Me.GroupPanel8.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(242, Byte), Integer))
        Me.GroupPanel8.CanvasColor = System.Drawing.Color.FromArgb(CType(CType(45, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(48, Byte), Integer))
        Me.GroupPanel8.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.VS2010
        Me.GroupPanel8.Controls.Add(Me.TableLayoutPanel3)
        Me.GroupPanel8.DisabledBackColor = System.Drawing.Color.Empty
        resources.ApplyResources(Me.GroupPanel8, "GroupPanel8")
        Me.GroupPanel8.DrawTitleBox = False
        Me.GroupPanel8.Name = "GroupPanel8"
        '
        '
        '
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
        '
        '
        '
        Me.GroupPanel8.StyleMouseDown.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        '
        '
        Me.GroupPanel8.StyleMouseOver.BorderColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(130, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.GroupPanel8.StyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        'TableLayoutPanel3
        '
        resources.ApplyResources(Me.TableLayoutPanel3, "TableLayoutPanel3")
        Me.TableLayoutPanel3.Controls.Add(Me.txtCiagTestowy, 0, 0)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        '
        'txtCiagTestowy
        '
        Me.txtCiagTestowy.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.txtCiagTestowy.Border.Class = "TextBoxBorder"
        Me.txtCiagTestowy.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.txtCiagTestowy.ButtonCustom.Checked = True
        Me.txtCiagTestowy.ButtonCustom.Text = resources.GetString("txtCiagTestowy.ButtonCustom.Text")
        Me.txtCiagTestowy.ButtonCustom2.Text = resources.GetString("txtCiagTestowy.ButtonCustom2.Text")
        Me.txtCiagTestowy.ButtonCustom2.Visible = True
        Me.txtCiagTestowy.DisabledBackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.txtCiagTestowy, "txtCiagTestowy")
        Me.txtCiagTestowy.ForeColor = System.Drawing.Color.Black
        Me.txtCiagTestowy.Name = "txtCiagTestowy"
        '
        'TableLayoutPanel4
        '
        resources.ApplyResources(Me.TableLayoutPanel4, "TableLayoutPanel4")
        Me.TableLayoutPanel4.Controls.Add(Me.TableLayoutPanel10, 0, 1)
        Me.TableLayoutPanel4.Name = "TableLayoutPanel4"
        '
        'TableLayoutPanel9
        '
        resources.ApplyResources(Me.TableLayoutPanel9, "TableLayoutPanel9")
        Me.TableLayoutPanel9.Controls.Add(Me.GB_Offset, 2, 0)
        Me.TableLayoutPanel9.Controls.Add(Me.TableLayoutPanel4, 0, 0)
        Me.TableLayoutPanel9.Name = "TableLayoutPanel9"
        '
        'GB_Offset
        '
        Me.GB_Offset.BackColor = System.Drawing.Color.FromArgb(CType(CType(45, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(48, Byte), Integer))
        Me.GB_Offset.CanvasColor = System.Drawing.Color.FromArgb(CType(CType(45, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(48, Byte), Integer))
        Me.GB_Offset.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.VS2010
        Me.GB_Offset.Controls.Add(Me.TableLayoutPanel21)
        Me.GB_Offset.DisabledBackColor = System.Drawing.Color.Empty
        resources.ApplyResources(Me.GB_Offset, "GB_Offset")
        Me.GB_Offset.DrawTitleBox = False
        Me.GB_Offset.Name = "GB_Offset"
        '
        '
        '
        Me.GB_Offset.Style.BackColorGradientAngle = 90
        Me.GB_Offset.Style.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GB_Offset.Style.BorderBottomWidth = 1
        Me.GB_Offset.Style.BorderColor = System.Drawing.Color.Gray
        Me.GB_Offset.Style.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GB_Offset.Style.BorderLeftWidth = 1
        Me.GB_Offset.Style.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GB_Offset.Style.BorderRightWidth = 1
        Me.GB_Offset.Style.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GB_Offset.Style.BorderTopWidth = 1
        Me.GB_Offset.Style.CornerDiameter = 4
        Me.GB_Offset.Style.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.GB_Offset.Style.TextAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Center
        Me.GB_Offset.Style.TextColor = System.Drawing.Color.Gray
        Me.GB_Offset.Style.TextLineAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Near
        '
        '
        '
        Me.GB_Offset.StyleMouseDown.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        '
        '
        Me.GB_Offset.StyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        'TableLayoutPanel21
        '
        resources.ApplyResources(Me.TableLayoutPanel21, "TableLayoutPanel21")
        Me.TableLayoutPanel21.Controls.Add(Me.TableLayoutPanel11, 0, 0)
        Me.TableLayoutPanel21.Controls.Add(Me.TableLayoutPanel17, 0, 2)
        Me.TableLayoutPanel21.Name = "TableLayoutPanel21"
        '
        'TableLayoutPanel11
        '
        resources.ApplyResources(Me.TableLayoutPanel11, "TableLayoutPanel11")
        Me.TableLayoutPanel11.Controls.Add(Me.TableLayoutPanel12, 0, 0)
        Me.TableLayoutPanel11.Name = "TableLayoutPanel11"
        '
        'TableLayoutPanel12
        '
        resources.ApplyResources(Me.TableLayoutPanel12, "TableLayoutPanel12")
        Me.TableLayoutPanel12.Controls.Add(Me.tlp_ZoomViewer, 1, 0)
        Me.TableLayoutPanel12.Controls.Add(Me.Viewer2, 0, 0)
        Me.TableLayoutPanel12.Name = "TableLayoutPanel12"
        '
        'tlp_ZoomViewer
        '
        resources.ApplyResources(Me.tlp_ZoomViewer, "tlp_ZoomViewer")
        Me.tlp_ZoomViewer.Controls.Add(Me.btn_WorkMode, 0, 6)
        Me.tlp_ZoomViewer.Controls.Add(Me.btn_SIATKA, 0, 8)
        Me.tlp_ZoomViewer.Controls.Add(Me.btn_Zoom100, 0, 3)
        Me.tlp_ZoomViewer.Controls.Add(Me.btn_Zoom200, 0, 4)
        Me.tlp_ZoomViewer.Controls.Add(Me.btn_Zoom500, 0, 5)
        Me.tlp_ZoomViewer.Controls.Add(Me.btn_ViewerFit, 0, 1)
        Me.tlp_ZoomViewer.Controls.Add(Me.btn_ViewerWysokosc, 0, 2)
        Me.tlp_ZoomViewer.Controls.Add(Me.btn_ViewerSzerokosc, 0, 0)
        Me.tlp_ZoomViewer.Name = "tlp_ZoomViewer"
        '
        'Viewer2
        '
        Me.Viewer2.ActivePageBorderColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Viewer2, "Viewer2")
        Me.Viewer2.DefaultEllipseAnnotationBorderWidth = 1.0R
        Me.Viewer2.DefaultInkAnnotationWidth = 1.0R
        Me.Viewer2.DefaultRectangleAnnotationBorderWidth = 1.0R
        Me.Viewer2.Document = Me.PdfDocument2
        Me.Viewer2.DownscaleLargeImages = False
        Me.Viewer2.EnableRepeatedKeys = False
        Me.Viewer2.MouseWheelScrollDelta = 3
        Me.Viewer2.Name = "Viewer2"
        Me.Viewer2.PageBorderColor = System.Drawing.Color.White
        Me.Viewer2.PageDisplayLayout = O2S.Components.PDFView4NET.PDFPageDisplayLayout.SinglePage
        Me.Viewer2.PageNumber = 0
        Me.Viewer2.RenderingProgressColor = System.Drawing.Color.Empty
        Me.Viewer2.RenderingProgressDisplay = O2S.Components.PDFView4NET.PDFRenderingProgressDisplayMode.Never
        Me.Viewer2.RenderPageOnZoomOut = True
        Me.Viewer2.RequiredFormFieldHighlightColor = System.Drawing.Color.Empty
        Me.Viewer2.ScrollPosition = New System.Drawing.Point(0, 0)
        Me.Viewer2.ShowAnnotations = False
        Me.Viewer2.SubstituteFonts = Nothing
        Me.Viewer2.WorkMode = O2S.Components.PDFView4NET.UserInteractiveWorkMode.Selection
        Me.Viewer2.ZoomMode = O2S.Components.PDFView4NET.PDFZoomMode.FitToSize
        '
        'PdfDocument2
        '
        Me.PdfDocument2.Metadata = Nothing
        Me.PdfDocument2.PageLayout = O2S.Components.PDFView4NET.PDFPageLayout.SinglePage
        Me.PdfDocument2.PageMode = O2S.Components.PDFView4NET.PDFPageMode.UseNone
        Me.PdfDocument2.SerialNumber = "PDFVIEW4NET-SERIAL-PLACEHOLDER"
        '
        'TableLayoutPanel17
        '
        resources.ApplyResources(Me.TableLayoutPanel17, "TableLayoutPanel17")
        Me.TableLayoutPanel17.Controls.Add(Me.ButtonX_Zapisz, 2, 0)
        Me.TableLayoutPanel17.Controls.Add(Me.GroupPanel8, 0, 0)
        Me.TableLayoutPanel17.Controls.Add(Me.ButtonX_Wykonaj, 1, 0)
        Me.TableLayoutPanel17.Name = "TableLayoutPanel17"
        '
        'ButtonX_Zapisz
        '
        Me.ButtonX_Zapisz.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonX_Zapisz.Checked = True
        Me.ButtonX_Zapisz.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        resources.ApplyResources(Me.ButtonX_Zapisz, "ButtonX_Zapisz")
        Me.ButtonX_Zapisz.Name = "ButtonX_Zapisz"
        Me.ButtonX_Zapisz.ShowSubItems = False
        Me.ButtonX_Zapisz.Style = DevComponents.DotNetBar.eDotNetBarStyle.VS2010
        Me.ButtonX_Zapisz.Symbol = ""
        Me.ButtonX_Zapisz.SymbolSize = 14.0!
        '
        'ExP
        '
        Me.ExP.CanvasColor = System.Drawing.SystemColors.Control
        Me.ExP.CollapseDirection = DevComponents.DotNetBar.eCollapseDirection.BottomToTop
        Me.ExP.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.VS2010
        Me.ExP.Controls.Add(Me.TableLayoutPanel14)
        Me.ExP.DisabledBackColor = System.Drawing.Color.Empty
        resources.ApplyResources(Me.ExP, "ExP")
        Me.ExP.Expanded = False
        Me.ExP.ExpandedBounds = New System.Drawing.Rectangle(724, 10, 350, 631)
        Me.ExP.ExpandOnTitleClick = True
        Me.ExP.HideControlsWhenCollapsed = True
        Me.ExP.Name = "ExP"
        Me.ExP.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.ExP.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.ExP.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.ExP.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemText
        Me.ExP.Style.GradientAngle = 90
        Me.ExP.TabStop = True
        Me.ExP.TitleStyle.Alignment = System.Drawing.StringAlignment.Center
        Me.ExP.TitleStyle.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.ExP.TitleStyle.Border = DevComponents.DotNetBar.eBorderType.RaisedInner
        Me.ExP.TitleStyle.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.ExP.TitleStyle.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.ExP.TitleStyle.GradientAngle = 90
        '
        'TableLayoutPanel14
        '
        resources.ApplyResources(Me.TableLayoutPanel14, "TableLayoutPanel14")
        Me.TableLayoutPanel14.Controls.Add(Me.GroupPanel7, 0, 1)
        Me.TableLayoutPanel14.Controls.Add(Me.ButtonX1, 0, 2)
        Me.TableLayoutPanel14.Controls.Add(Me.TableLayoutPanel13, 0, 0)
        Me.TableLayoutPanel14.Name = "TableLayoutPanel14"
        '
        'GroupPanel7
        '
        Me.GroupPanel7.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(242, Byte), Integer))
        Me.GroupPanel7.CanvasColor = System.Drawing.Color.FromArgb(CType(CType(45, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(48, Byte), Integer))
        Me.GroupPanel7.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.VS2010
        Me.GroupPanel7.Controls.Add(Me.TableLayoutPanel15)
        Me.GroupPanel7.DisabledBackColor = System.Drawing.Color.Empty
        resources.ApplyResources(Me.GroupPanel7, "GroupPanel7")
        Me.GroupPanel7.DrawTitleBox = False
        Me.GroupPanel7.Name = "GroupPanel7"
        '
        '
        '
        Me.GroupPanel7.Style.BackColorGradientAngle = 90
        Me.GroupPanel7.Style.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GroupPanel7.Style.BorderBottomWidth = 1
        Me.GroupPanel7.Style.BorderColor = System.Drawing.Color.Gray
        Me.GroupPanel7.Style.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GroupPanel7.Style.BorderLeftWidth = 1
        Me.GroupPanel7.Style.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GroupPanel7.Style.BorderRightWidth = 1
        Me.GroupPanel7.Style.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GroupPanel7.Style.BorderTopWidth = 1
        Me.GroupPanel7.Style.CornerDiameter = 4
        Me.GroupPanel7.Style.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.GroupPanel7.Style.TextAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Center
        Me.GroupPanel7.Style.TextColor = System.Drawing.Color.Gray
        Me.GroupPanel7.Style.TextLineAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Near
        '
        '
        '
        Me.GroupPanel7.StyleMouseDown.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        '
        '
        Me.GroupPanel7.StyleMouseOver.BorderColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(130, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.GroupPanel7.StyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        'TableLayoutPanel15
        '
        resources.ApplyResources(Me.TableLayoutPanel15, "TableLayoutPanel15")
        Me.TableLayoutPanel15.Controls.Add(Me.sb_Format, 0, 0)
        Me.TableLayoutPanel15.Controls.Add(Me.tlp_Format, 0, 1)
        Me.TableLayoutPanel15.Name = "TableLayoutPanel15"
        '
        'sb_Format
        '
        Me.sb_Format.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.sb_Format.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.sb_Format.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.sb_Format, "sb_Format")
        Me.sb_Format.Name = "sb_Format"
        Me.sb_Format.ReadOnlyMarkerColor = System.Drawing.Color.Empty
        Me.sb_Format.Style = DevComponents.DotNetBar.eDotNetBarStyle.VS2010
        Me.sb_Format.SwitchWidth = 14
        '
        'tlp_Format
        '
        resources.ApplyResources(Me.tlp_Format, "tlp_Format")
        Me.tlp_Format.Controls.Add(Me.LabelX8, 0, 0)
        Me.tlp_Format.Controls.Add(Me.nud_CyfrWNumerze, 1, 0)
        Me.tlp_Format.Controls.Add(Me.TextBox2, 1, 1)
        Me.tlp_Format.Controls.Add(Me.LabelX3, 0, 1)
        Me.tlp_Format.Name = "tlp_Format"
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
        'nud_CyfrWNumerze
        '
        resources.ApplyResources(Me.nud_CyfrWNumerze, "nud_CyfrWNumerze")
        Me.nud_CyfrWNumerze.Maximum = New Decimal(New Integer() {1000000, 0, 0, 0})
        Me.nud_CyfrWNumerze.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nud_CyfrWNumerze.Name = "nud_CyfrWNumerze"
        Me.nud_CyfrWNumerze.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'TextBox2
        '
        resources.ApplyResources(Me.TextBox2, "TextBox2")
        Me.TextBox2.Name = "TextBox2"
        '
        'LabelX3
        '
        resources.ApplyResources(Me.LabelX3, "LabelX3")
        '
        '
        '
        Me.LabelX3.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX3.Name = "LabelX3"
        Me.LabelX3.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'ButtonX1
        '
        Me.ButtonX1.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonX1.Checked = True
        Me.ButtonX1.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        resources.ApplyResources(Me.ButtonX1, "ButtonX1")
        Me.ButtonX1.Name = "ButtonX1"
        Me.ButtonX1.Style = DevComponents.DotNetBar.eDotNetBarStyle.VS2010
        Me.ButtonX1.Symbol = ""
        '
        'TableLayoutPanel13
        '
        resources.ApplyResources(Me.TableLayoutPanel13, "TableLayoutPanel13")
        Me.TableLayoutPanel13.Controls.Add(Me.GroupPanel6, 0, 0)
        Me.TableLayoutPanel13.Name = "TableLayoutPanel13"
        '
        'GroupPanel6
        '
        Me.GroupPanel6.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(242, Byte), Integer))
        Me.GroupPanel6.CanvasColor = System.Drawing.Color.FromArgb(CType(CType(45, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(48, Byte), Integer))
        Me.GroupPanel6.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.VS2010
        Me.GroupPanel6.Controls.Add(Me.TableLayoutPanel8)
        Me.GroupPanel6.DisabledBackColor = System.Drawing.Color.Empty
        resources.ApplyResources(Me.GroupPanel6, "GroupPanel6")
        Me.GroupPanel6.DrawTitleBox = False
        Me.GroupPanel6.Name = "GroupPanel6"
        '
        '
        '
        Me.GroupPanel6.Style.BackColorGradientAngle = 90
        Me.GroupPanel6.Style.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GroupPanel6.Style.BorderBottomWidth = 1
        Me.GroupPanel6.Style.BorderColor = System.Drawing.Color.Gray
        Me.GroupPanel6.Style.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GroupPanel6.Style.BorderLeftWidth = 1
        Me.GroupPanel6.Style.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GroupPanel6.Style.BorderRightWidth = 1
        Me.GroupPanel6.Style.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GroupPanel6.Style.BorderTopWidth = 1
        Me.GroupPanel6.Style.CornerDiameter = 4
        Me.GroupPanel6.Style.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.GroupPanel6.Style.TextAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Center
        Me.GroupPanel6.Style.TextColor = System.Drawing.Color.Gray
        Me.GroupPanel6.Style.TextLineAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Near
        '
        '
        '
        Me.GroupPanel6.StyleMouseDown.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        '
        '
        Me.GroupPanel6.StyleMouseOver.BorderColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(130, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.GroupPanel6.StyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        'TableLayoutPanel8
        '
        resources.ApplyResources(Me.TableLayoutPanel8, "TableLayoutPanel8")
        Me.TableLayoutPanel8.Controls.Add(Me.nud_SKOK, 1, 2)
        Me.TableLayoutPanel8.Controls.Add(Me.LabelX1, 0, 1)
        Me.TableLayoutPanel8.Controls.Add(Me.LabelX6, 0, 2)
        Me.TableLayoutPanel8.Controls.Add(Me.LabelX2, 0, 0)
        Me.TableLayoutPanel8.Controls.Add(Me.nud_DO, 1, 1)
        Me.TableLayoutPanel8.Controls.Add(Me.nud_OD, 1, 0)
        Me.TableLayoutPanel8.Name = "TableLayoutPanel8"
        '
        'nud_SKOK
        '
        resources.ApplyResources(Me.nud_SKOK, "nud_SKOK")
        Me.nud_SKOK.Maximum = New Decimal(New Integer() {10000000, 0, 0, 0})
        Me.nud_SKOK.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nud_SKOK.Name = "nud_SKOK"
        Me.nud_SKOK.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'LabelX1
        '
        resources.ApplyResources(Me.LabelX1, "LabelX1")
        '
        '
        '
        Me.LabelX1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX1.Name = "LabelX1"
        Me.LabelX1.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'LabelX6
        '
        resources.ApplyResources(Me.LabelX6, "LabelX6")
        '
        '
        '
        Me.LabelX6.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX6.Name = "LabelX6"
        Me.LabelX6.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'LabelX2
        '
        resources.ApplyResources(Me.LabelX2, "LabelX2")
        '
        '
        '
        Me.LabelX2.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX2.Name = "LabelX2"
        Me.LabelX2.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'nud_DO
        '
        resources.ApplyResources(Me.nud_DO, "nud_DO")
        Me.nud_DO.Maximum = New Decimal(New Integer() {10000000, 0, 0, 0})
        Me.nud_DO.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nud_DO.Name = "nud_DO"
        Me.nud_DO.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'nud_OD
        '
        resources.ApplyResources(Me.nud_OD, "nud_OD")
        Me.nud_OD.Maximum = New Decimal(New Integer() {10000000, 0, 0, 0})
        Me.nud_OD.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nud_OD.Name = "nud_OD"
        Me.nud_OD.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'cb0
        '
        resources.ApplyResources(Me.cb0, "cb0")
        '
        'cb1
        '
        resources.ApplyResources(Me.cb1, "cb1")
        '
        'cb2
        '
        resources.ApplyResources(Me.cb2, "cb2")
        '
        'cb3
        '
        resources.ApplyResources(Me.cb3, "cb3")
        '
        'cb4
        '
        resources.ApplyResources(Me.cb4, "cb4")
        '
        'cb5
        '
        resources.ApplyResources(Me.cb5, "cb5")
        '
        'cb6
        '
        resources.ApplyResources(Me.cb6, "cb6")
        '
        'cb7
        '
        resources.ApplyResources(Me.cb7, "cb7")
        '
        'cb8
        '
        resources.ApplyResources(Me.cb8, "cb8")
        '
        'cb9
        '
        resources.ApplyResources(Me.cb9, "cb9")
        '
        'cb10
        '
        resources.ApplyResources(Me.cb10, "cb10")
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
        Me.CP.ProgressTextFormat = "{0}"
        Me.CP.ProgressTextVisible = True
        Me.CP.Style = DevComponents.DotNetBar.eDotNetBarStyle.OfficeXP
        Me.CP.TabStop = False
        '
        'Generator_Zmiennej_Tekstowej
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.White
        Me.BottomLeftCornerSize = 0
        Me.BottomRightCornerSize = 0
        Me.CaptionFont = New System.Drawing.Font("Segoe UI", 9.0!)
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.TLP)
        Me.Controls.Add(Me.ExP)
        Me.Controls.Add(Me.TableLayoutPanel9)
        Me.DoubleBuffered = True
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.Name = "Generator_Zmiennej_Tekstowej"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.TopLeftCornerSize = 0
        Me.TopRightCornerSize = 0
        Me.TableLayoutPanel10.ResumeLayout(False)
        Me.GroupPanel5.ResumeLayout(False)
        Me.TableLayoutPanel16.ResumeLayout(False)
        Me.Tlp_Kontur.ResumeLayout(False)
        Me.TableLayoutPanel19.ResumeLayout(False)
        Me.TableLayoutPanel19.PerformLayout()
        CType(Me.NUD_GruboscKontur, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupPanel3.ResumeLayout(False)
        Me.TableLayoutPanel6.ResumeLayout(False)
        Me.GroupPanel1.ResumeLayout(False)
        Me.TableLayoutPanel5.ResumeLayout(False)
        Me.GroupPanel4.ResumeLayout(False)
        Me.TableLayoutPanel7.ResumeLayout(False)
        CType(Me.DI_OdstepNad, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUP_FontRozmiar, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DI_OdstepPo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DI_OdstepPrzed, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DI_OdstepPod, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        CType(Me.NUP_PrzesuniecieH, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUP_PrzesuniecieV, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupPanel8.ResumeLayout(False)
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.TableLayoutPanel4.ResumeLayout(False)
        Me.TableLayoutPanel9.ResumeLayout(False)
        Me.GB_Offset.ResumeLayout(False)
        Me.GB_Offset.PerformLayout()
        Me.TableLayoutPanel21.ResumeLayout(False)
        Me.TableLayoutPanel11.ResumeLayout(False)
        Me.TableLayoutPanel12.ResumeLayout(False)
        Me.TableLayoutPanel12.PerformLayout()
        Me.tlp_ZoomViewer.ResumeLayout(False)
        Me.TableLayoutPanel17.ResumeLayout(False)
        Me.ExP.ResumeLayout(False)
        Me.TableLayoutPanel14.ResumeLayout(False)
        Me.TableLayoutPanel14.PerformLayout()
        Me.GroupPanel7.ResumeLayout(False)
        Me.TableLayoutPanel15.ResumeLayout(False)
        Me.tlp_Format.ResumeLayout(False)
        Me.tlp_Format.PerformLayout()
        CType(Me.nud_CyfrWNumerze, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel13.ResumeLayout(False)
        Me.GroupPanel6.ResumeLayout(False)
        Me.GroupPanel6.PerformLayout()
        Me.TableLayoutPanel8.ResumeLayout(False)
        Me.TableLayoutPanel8.PerformLayout()
        CType(Me.nud_SKOK, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nud_DO, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nud_OD, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TLP.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
End Namespace
