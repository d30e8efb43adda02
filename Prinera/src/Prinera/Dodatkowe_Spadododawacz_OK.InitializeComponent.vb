Namespace Prinera
Partial Public Class Dodatkowe_Spadododawacz_OK
    Inherits DevComponents.DotNetBar.Office2007Form

    'WYMAGANE PRZEZ PROJEKTANTA

    ''' <summary>
    ''' The debugger steps over this method instead of into it.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        ' Components created with this container, such as the ToolTip below, are disposed when the
        ' container is.
        _components = New System.ComponentModel.Container()
        ' The resource manager finds the form's .resx by this type's full name. Renaming the class
        ' or moving its namespace without its resources makes every ApplyResources, GetObject and
        ' GetString below find nothing.
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Dodatkowe_Spadododawacz_OK))
        OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        TextBox1 = New System.Windows.Forms.TextBox()
        Button_DodajSpady = New DevComponents.DotNetBar.ButtonX()
        GroupPanel1 = New DevComponents.DotNetBar.Controls.GroupPanel()
        TableLayoutPanel5 = New System.Windows.Forms.TableLayoutPanel()
        ButtonX_Otworz = New DevComponents.DotNetBar.ButtonX()
        TableLayoutPanel21 = New System.Windows.Forms.TableLayoutPanel()
        nud_Filepage = New System.Windows.Forms.NumericUpDown()
        LabelX10 = New DevComponents.DotNetBar.LabelX()
        SB_SpadyNad = New DevComponents.DotNetBar.Controls.SwitchButton()
        TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        NUD_OWD = New System.Windows.Forms.NumericUpDown()
        NUD_OWG = New System.Windows.Forms.NumericUpDown()
        NUD_OWL = New System.Windows.Forms.NumericUpDown()
        NUD_OWP = New System.Windows.Forms.NumericUpDown()
        DropLabelNine = New DevComponents.DotNetBar.LabelX()
        DropLabelEight = New DevComponents.DotNetBar.LabelX()
        DropLabelSeven = New DevComponents.DotNetBar.LabelX()
        DropLabelSix = New DevComponents.DotNetBar.LabelX()
        GroupPanel2 = New DevComponents.DotNetBar.Controls.GroupPanel()
        tlp_ZakresStron = New System.Windows.Forms.TableLayoutPanel()
        LabelX1 = New DevComponents.DotNetBar.LabelX()
        TextBox_Zakres = New DevComponents.DotNetBar.Controls.TextBoxX()
        SB_ZakresStron = New DevComponents.DotNetBar.Controls.SwitchButton()
        ChB_Optymalizacja = New DevComponents.DotNetBar.Controls.SwitchButton()
        MainTableLayoutPanel = New System.Windows.Forms.TableLayoutPanel()
        SpinnerProgress = New DevComponents.DotNetBar.Controls.CircularProgress()
        TableLayoutPanel6 = New System.Windows.Forms.TableLayoutPanel()
        GroupPanel6 = New DevComponents.DotNetBar.Controls.GroupPanel()
        FirstExpandablePanel = New DevComponents.DotNetBar.ExpandablePanel()
        TableLayoutPanel10 = New System.Windows.Forms.TableLayoutPanel()
        TableLayoutPanel11 = New System.Windows.Forms.TableLayoutPanel()
        NUD_SpadD = New System.Windows.Forms.NumericUpDown()
        NUD_SpadG = New System.Windows.Forms.NumericUpDown()
        NUD_SpadL = New System.Windows.Forms.NumericUpDown()
        NUD_SpadP = New System.Windows.Forms.NumericUpDown()
        LabelX6 = New DevComponents.DotNetBar.LabelX()
        LabelX7 = New DevComponents.DotNetBar.LabelX()
        LabelX8 = New DevComponents.DotNetBar.LabelX()
        LabelX9 = New DevComponents.DotNetBar.LabelX()
        SecondExpandablePanel = New DevComponents.DotNetBar.ExpandablePanel()
        TableLayoutPanel8 = New System.Windows.Forms.TableLayoutPanel()
        TableLayoutPanel9 = New System.Windows.Forms.TableLayoutPanel()
        NUD_SWD = New System.Windows.Forms.NumericUpDown()
        NUD_SWG = New System.Windows.Forms.NumericUpDown()
        NUD_SWL = New System.Windows.Forms.NumericUpDown()
        NUD_SWP = New System.Windows.Forms.NumericUpDown()
        LabelX2 = New DevComponents.DotNetBar.LabelX()
        LabelX3 = New DevComponents.DotNetBar.LabelX()
        LabelX4 = New DevComponents.DotNetBar.LabelX()
        LabelX5 = New DevComponents.DotNetBar.LabelX()
        ThirdExpandablePanel = New DevComponents.DotNetBar.ExpandablePanel()
        TableLayoutPanel7 = New System.Windows.Forms.TableLayoutPanel()
        TableLayoutPanel12 = New System.Windows.Forms.TableLayoutPanel()
        BTB_Anuluj = New DevComponents.DotNetBar.ButtonX()
        TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        GP_Viewer = New DevComponents.DotNetBar.Controls.GroupPanel()
        Panel2 = New System.Windows.Forms.Panel()
        TableLayoutPanel4 = New System.Windows.Forms.TableLayoutPanel()
        tlp_ZoomViewerI = New System.Windows.Forms.TableLayoutPanel()
        btn_ViewerSzerokosc = New DevComponents.DotNetBar.ButtonX()
        btn_ViewerFit = New DevComponents.DotNetBar.ButtonX()
        btn_ViewerWysokosc = New DevComponents.DotNetBar.ButtonX()
        btn_Zoom100 = New DevComponents.DotNetBar.ButtonX()
        btn_ZoomPlus30 = New DevComponents.DotNetBar.ButtonX()
        btn_ZoomMinus30 = New DevComponents.DotNetBar.ButtonX()
        btn_WorkMode = New DevComponents.DotNetBar.ButtonX()
        btn_Lupka = New DevComponents.DotNetBar.ButtonX()
        btn_PaskiPrzewijania = New DevComponents.DotNetBar.ButtonX()
        btn_SIATKA_I = New DevComponents.DotNetBar.ButtonX()
        btn_PreviewTrue = New DevComponents.DotNetBar.ButtonX()
        Viewer = New ceTe.DynamicPDF.Viewer.PdfViewer()
        Panel1 = New System.Windows.Forms.Panel()
        ' The ToolTip is created with _components as its container, so it is disposed together
        ' with that container rather than with any single control. All tooltip texts below are
        ' attached through ToolTip1.
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(_components)
        GroupPanel1.SuspendLayout()
        TableLayoutPanel5.SuspendLayout()
        TableLayoutPanel21.SuspendLayout()
        ' BeginInit defers the spinner's range check until the matching EndInit further down.
        ' Maximum, Minimum and Value can therefore be assigned in any order without Value being
        ' clamped against a bound that is not set yet. Keep every BeginInit paired with an
        ' EndInit.
        CType(nud_Filepage, System.ComponentModel.ISupportInitialize).BeginInit()
        TableLayoutPanel2.SuspendLayout()
        CType(NUD_OWD, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(NUD_OWG, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(NUD_OWL, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(NUD_OWP, System.ComponentModel.ISupportInitialize).BeginInit()
        GroupPanel2.SuspendLayout()
        tlp_ZakresStron.SuspendLayout()
        MainTableLayoutPanel.SuspendLayout()
        TableLayoutPanel6.SuspendLayout()
        GroupPanel6.SuspendLayout()
        FirstExpandablePanel.SuspendLayout()
        TableLayoutPanel10.SuspendLayout()
        TableLayoutPanel11.SuspendLayout()
        CType(NUD_SpadD, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(NUD_SpadG, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(NUD_SpadL, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(NUD_SpadP, System.ComponentModel.ISupportInitialize).BeginInit()
        SecondExpandablePanel.SuspendLayout()
        TableLayoutPanel8.SuspendLayout()
        TableLayoutPanel9.SuspendLayout()
        CType(NUD_SWD, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(NUD_SWG, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(NUD_SWL, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(NUD_SWP, System.ComponentModel.ISupportInitialize).BeginInit()
        ThirdExpandablePanel.SuspendLayout()
        TableLayoutPanel7.SuspendLayout()
        TableLayoutPanel12.SuspendLayout()
        TableLayoutPanel1.SuspendLayout()
        GP_Viewer.SuspendLayout()
        Panel2.SuspendLayout()
        TableLayoutPanel4.SuspendLayout()
        tlp_ZoomViewerI.SuspendLayout()
        Panel1.SuspendLayout()
        ' Layout is suspended on every container before any property is set. The many size, dock
        ' and cell assignments below then do not each trigger their own layout pass.
        Me.SuspendLayout()
        ' DefaultExt is appended when the user types a file name without an extension in the open
        ' dialog.
        OpenFileDialog1.DefaultExt = StringTable.StringTable.LookupString(38750)
        resources.ApplyResources(OpenFileDialog1, StringTable.StringTable.LookupString(43132))
        resources.ApplyResources(TextBox1, StringTable.StringTable.LookupString(47262))
        TextBox1.Name = StringTable.StringTable.LookupString(47262)
        Button_DodajSpady.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Button_DodajSpady.BackColor = System.Drawing.Color.Transparent
        Button_DodajSpady.Checked = True
        Button_DodajSpady.ColorTable = DevComponents.DotNetBar.eButtonColor.Flat
        ' The key passed to ApplyResources, not the Name, selects which "key.Property" entries in
        ' the .resx are applied. The same lookup feeds Name on the next line, so for each control
        ' the key and the Name stay equal.
        resources.ApplyResources(Button_DodajSpady, StringTable.StringTable.LookupString(110110))
        Button_DodajSpady.Name = StringTable.StringTable.LookupString(110110)
        Button_DodajSpady.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        ' As in every dark group panel here, CanvasColor matches BackColor, so the area painted
        ' around the panel's frame blends with its fill.
        GroupPanel1.BackColor = System.Drawing.Color.FromArgb(45, 45, 48)
        GroupPanel1.CanvasColor = System.Drawing.Color.FromArgb(45, 45, 48)
        GroupPanel1.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        GroupPanel1.Controls.Add(TableLayoutPanel5)
        GroupPanel1.DisabledBackColor = System.Drawing.Color.Empty
        resources.ApplyResources(GroupPanel1, StringTable.StringTable.LookupString(40538))
        GroupPanel1.DrawTitleBox = False
        GroupPanel1.Name = StringTable.StringTable.LookupString(40538)
        GroupPanel1.Style.BackColorGradientAngle = 90
        GroupPanel1.Style.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        GroupPanel1.Style.BorderBottomWidth = 1
        GroupPanel1.Style.BorderColor = System.Drawing.Color.Gray
        GroupPanel1.Style.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        GroupPanel1.Style.BorderLeftWidth = 1
        GroupPanel1.Style.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        GroupPanel1.Style.BorderRightWidth = 1
        GroupPanel1.Style.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        GroupPanel1.Style.BorderTopWidth = 1
        GroupPanel1.Style.CornerDiameter = 4
        GroupPanel1.Style.CornerType = DevComponents.DotNetBar.eCornerType.Square
        GroupPanel1.Style.TextAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Center
        GroupPanel1.Style.TextColor = System.Drawing.Color.Gray
        GroupPanel1.Style.TextLineAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Near
        GroupPanel1.StyleMouseDown.CornerType = DevComponents.DotNetBar.eCornerType.Square
        GroupPanel1.StyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square
        resources.ApplyResources(TableLayoutPanel5, StringTable.StringTable.LookupString(38036))
        TableLayoutPanel5.Controls.Add(ButtonX_Otworz, 0, 0)
        TableLayoutPanel5.Controls.Add(TableLayoutPanel21, 0, 1)
        TableLayoutPanel5.Name = StringTable.StringTable.LookupString(38036)
        ButtonX_Otworz.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        ButtonX_Otworz.BackColor = System.Drawing.Color.Transparent
        ButtonX_Otworz.Checked = True
        ButtonX_Otworz.ColorTable = DevComponents.DotNetBar.eButtonColor.Flat
        resources.ApplyResources(ButtonX_Otworz, StringTable.StringTable.LookupString(51212))
        ButtonX_Otworz.Name = StringTable.StringTable.LookupString(51212)
        ButtonX_Otworz.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        resources.ApplyResources(TableLayoutPanel21, StringTable.StringTable.LookupString(62676))
        TableLayoutPanel21.Controls.Add(nud_Filepage, 2, 0)
        TableLayoutPanel21.Controls.Add(LabelX10, 1, 0)
        TableLayoutPanel21.Name = StringTable.StringTable.LookupString(62676)
        resources.ApplyResources(nud_Filepage, StringTable.StringTable.LookupString(51416))
        ' Pages are numbered from 1, and 0 cannot be entered. Pages beyond 1000 cannot be chosen
        ' with this spinner.
        nud_Filepage.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        nud_Filepage.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        nud_Filepage.Name = StringTable.StringTable.LookupString(51416)
        nud_Filepage.Value = New Decimal(New Integer() {1, 0, 0, 0})
        resources.ApplyResources(LabelX10, StringTable.StringTable.LookupString(55074))
        LabelX10.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        LabelX10.Name = StringTable.StringTable.LookupString(55074)
        LabelX10.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        LabelX10.TextAlignment = System.Drawing.StringAlignment.Far
        SB_SpadyNad.BackColor = System.Drawing.Color.Transparent
        SB_SpadyNad.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        SB_SpadyNad.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(SB_SpadyNad, StringTable.StringTable.LookupString(110148))
        SB_SpadyNad.Name = StringTable.StringTable.LookupString(110148)
        SB_SpadyNad.ReadOnlyMarkerColor = System.Drawing.Color.Empty
        SB_SpadyNad.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        resources.ApplyResources(TableLayoutPanel2, StringTable.StringTable.LookupString(37410))
        ' The three edge groups share one grid pattern. Columns 2 and 4 hold the spinners, columns
        ' 1 and 3 their labels, and rows 0 and 1 take two spinners each. Column 0 is empty.
        ' TableLayoutPanel11 and TableLayoutPanel9 use the same cells for their D, G, L and P
        ' spinners, so keep all three in step when moving a field.
        TableLayoutPanel2.Controls.Add(NUD_OWD, 4, 1)
        TableLayoutPanel2.Controls.Add(NUD_OWG, 2, 1)
        TableLayoutPanel2.Controls.Add(NUD_OWL, 2, 0)
        TableLayoutPanel2.Controls.Add(NUD_OWP, 4, 0)
        TableLayoutPanel2.Controls.Add(DropLabelNine, 3, 1)
        TableLayoutPanel2.Controls.Add(DropLabelEight, 1, 1)
        TableLayoutPanel2.Controls.Add(DropLabelSeven, 3, 0)
        TableLayoutPanel2.Controls.Add(DropLabelSix, 1, 0)
        TableLayoutPanel2.Name = StringTable.StringTable.LookupString(37410)
        NUD_OWD.DecimalPlaces = 1
        ' A Decimal is built from four Int32 parts: low, mid, high and flags, with bits 16 to 23
        ' of the flags holding the scale. 65536 is 1 shifted left by 16, so the scale is 1 and the
        ' value is 1 / 10^1 = 0.1. Together with DecimalPlaces = 1 above, each arrow click moves
        ' the spinner by one tenth. The same encoding appears on every spinner in the three edge
        ' groups.
        NUD_OWD.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        resources.ApplyResources(NUD_OWD, StringTable.StringTable.LookupString(110174))
        ' Neither Minimum nor Value is set for this group of four. Each keeps the default floor of
        ' 0 and starts at 0.
        NUD_OWD.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        NUD_OWD.Name = StringTable.StringTable.LookupString(110174)
        NUD_OWG.DecimalPlaces = 1
        NUD_OWG.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        resources.ApplyResources(NUD_OWG, StringTable.StringTable.LookupString(110192))
        NUD_OWG.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        NUD_OWG.Name = StringTable.StringTable.LookupString(110192)
        NUD_OWL.DecimalPlaces = 1
        NUD_OWL.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        resources.ApplyResources(NUD_OWL, StringTable.StringTable.LookupString(62030))
        NUD_OWL.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        NUD_OWL.Name = StringTable.StringTable.LookupString(62030)
        NUD_OWP.DecimalPlaces = 1
        NUD_OWP.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        resources.ApplyResources(NUD_OWP, StringTable.StringTable.LookupString(110210))
        NUD_OWP.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        NUD_OWP.Name = StringTable.StringTable.LookupString(110210)
        resources.ApplyResources(DropLabelNine, StringTable.StringTable.LookupString(41362))
        DropLabelNine.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        DropLabelNine.Name = StringTable.StringTable.LookupString(41362)
        DropLabelNine.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        DropLabelNine.TextAlignment = System.Drawing.StringAlignment.Far
        DropLabelNine.TextLineAlignment = System.Drawing.StringAlignment.Far
        resources.ApplyResources(DropLabelEight, StringTable.StringTable.LookupString(40878))
        DropLabelEight.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        DropLabelEight.Name = StringTable.StringTable.LookupString(40878)
        DropLabelEight.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        DropLabelEight.TextAlignment = System.Drawing.StringAlignment.Far
        DropLabelEight.TextLineAlignment = System.Drawing.StringAlignment.Far
        resources.ApplyResources(DropLabelSeven, StringTable.StringTable.LookupString(40870))
        DropLabelSeven.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        DropLabelSeven.Name = StringTable.StringTable.LookupString(40870)
        DropLabelSeven.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        DropLabelSeven.TextAlignment = System.Drawing.StringAlignment.Far
        DropLabelSeven.TextLineAlignment = System.Drawing.StringAlignment.Far
        resources.ApplyResources(DropLabelSix, StringTable.StringTable.LookupString(40894))
        DropLabelSix.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        DropLabelSix.Name = StringTable.StringTable.LookupString(40894)
        DropLabelSix.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        DropLabelSix.TextAlignment = System.Drawing.StringAlignment.Far
        DropLabelSix.TextLineAlignment = System.Drawing.StringAlignment.Far
        GroupPanel2.BackColor = System.Drawing.Color.FromArgb(45, 45, 48)
        GroupPanel2.CanvasColor = System.Drawing.Color.FromArgb(45, 45, 48)
        GroupPanel2.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        GroupPanel2.Controls.Add(tlp_ZakresStron)
        GroupPanel2.DisabledBackColor = System.Drawing.Color.Empty
        resources.ApplyResources(GroupPanel2, StringTable.StringTable.LookupString(37448))
        GroupPanel2.DrawTitleBox = False
        GroupPanel2.Name = StringTable.StringTable.LookupString(37448)
        GroupPanel2.Style.BackColorGradientAngle = 90
        GroupPanel2.Style.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        GroupPanel2.Style.BorderBottomWidth = 1
        GroupPanel2.Style.BorderColor = System.Drawing.Color.Gray
        GroupPanel2.Style.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        GroupPanel2.Style.BorderLeftWidth = 1
        GroupPanel2.Style.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        GroupPanel2.Style.BorderRightWidth = 1
        GroupPanel2.Style.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        GroupPanel2.Style.BorderTopWidth = 1
        GroupPanel2.Style.CornerDiameter = 4
        GroupPanel2.Style.CornerType = DevComponents.DotNetBar.eCornerType.Square
        GroupPanel2.Style.TextAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Center
        GroupPanel2.Style.TextColor = System.Drawing.Color.Gray
        GroupPanel2.Style.TextLineAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Near
        GroupPanel2.StyleMouseDown.CornerType = DevComponents.DotNetBar.eCornerType.Square
        GroupPanel2.StyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square
        resources.ApplyResources(tlp_ZakresStron, StringTable.StringTable.LookupString(47708))
        ' From top to bottom: the range switch is in row 0, the range text box in row 1 and the
        ' label in row 2.
        tlp_ZakresStron.Controls.Add(LabelX1, 0, 2)
        tlp_ZakresStron.Controls.Add(TextBox_Zakres, 0, 1)
        tlp_ZakresStron.Controls.Add(SB_ZakresStron, 0, 0)
        tlp_ZakresStron.Name = StringTable.StringTable.LookupString(47708)
        resources.ApplyResources(LabelX1, StringTable.StringTable.LookupString(37514))
        LabelX1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        LabelX1.Name = StringTable.StringTable.LookupString(37514)
        LabelX1.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        LabelX1.TextLineAlignment = System.Drawing.StringAlignment.Near
        ' WordWrap lets the label's text wrap onto more lines within its cell instead of running
        ' past it.
        LabelX1.WordWrap = True
        TextBox_Zakres.BackColor = System.Drawing.Color.White
        TextBox_Zakres.Border.Class = StringTable.StringTable.LookupString(41828)
        TextBox_Zakres.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        ' DisabledBackColor equals BackColor, so the range box keeps its white background when
        ' disabled.
        TextBox_Zakres.DisabledBackColor = System.Drawing.Color.White
        resources.ApplyResources(TextBox_Zakres, StringTable.StringTable.LookupString(61716))
        TextBox_Zakres.ForeColor = System.Drawing.Color.Black
        TextBox_Zakres.Name = StringTable.StringTable.LookupString(61716)
        SB_ZakresStron.BackColor = System.Drawing.Color.Transparent
        SB_ZakresStron.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        SB_ZakresStron.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(SB_ZakresStron, StringTable.StringTable.LookupString(61748))
        SB_ZakresStron.Name = StringTable.StringTable.LookupString(61748)
        SB_ZakresStron.ReadOnlyMarkerColor = System.Drawing.Color.Empty
        SB_ZakresStron.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        ChB_Optymalizacja.BackColor = System.Drawing.Color.Transparent
        ChB_Optymalizacja.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        ChB_Optymalizacja.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(ChB_Optymalizacja, StringTable.StringTable.LookupString(51244))
        ChB_Optymalizacja.Name = StringTable.StringTable.LookupString(51244)
        ChB_Optymalizacja.ReadOnlyMarkerColor = System.Drawing.Color.Empty
        ChB_Optymalizacja.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        MainTableLayoutPanel.BackColor = System.Drawing.Color.LightGray
        resources.ApplyResources(MainTableLayoutPanel, StringTable.StringTable.LookupString(44296))
        MainTableLayoutPanel.Controls.Add(SpinnerProgress, 1, 1)
        MainTableLayoutPanel.Name = StringTable.StringTable.LookupString(44296)
        SpinnerProgress.BackColor = System.Drawing.Color.Transparent
        SpinnerProgress.BackgroundStyle.BackColor = System.Drawing.Color.Transparent
        SpinnerProgress.BackgroundStyle.BackColor2 = System.Drawing.Color.Transparent
        SpinnerProgress.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        ' The wait cursor appears whenever the pointer is over the progress spinner.
        SpinnerProgress.Cursor = System.Windows.Forms.Cursors.WaitCursor
        resources.ApplyResources(SpinnerProgress, StringTable.StringTable.LookupString(44306))
        SpinnerProgress.Name = StringTable.StringTable.LookupString(44306)
        SpinnerProgress.PieBorderDark = System.Drawing.Color.Transparent
        SpinnerProgress.PieBorderLight = System.Drawing.Color.Transparent
        SpinnerProgress.ProgressBarType = DevComponents.DotNetBar.eCircularProgressType.Donut
        SpinnerProgress.ProgressColor = System.Drawing.Color.Gray
        SpinnerProgress.ProgressTextColor = System.Drawing.Color.Black
        SpinnerProgress.ProgressTextFormat = StringTable.StringTable.LookupString(44314)
        SpinnerProgress.ProgressTextVisible = True
        SpinnerProgress.Style = DevComponents.DotNetBar.eDotNetBarStyle.OfficeXP
        resources.ApplyResources(TableLayoutPanel6, StringTable.StringTable.LookupString(42380))
        ' Rows 3 and 4 of this table stay empty. The group panels take rows 0 and 1, the
        ' optimisation switch row 2, the edge settings row 5 and the button row row 6.
        TableLayoutPanel6.Controls.Add(GroupPanel6, 0, 5)
        TableLayoutPanel6.Controls.Add(TableLayoutPanel12, 0, 6)
        TableLayoutPanel6.Controls.Add(GroupPanel1, 0, 0)
        TableLayoutPanel6.Controls.Add(GroupPanel2, 0, 1)
        TableLayoutPanel6.Controls.Add(ChB_Optymalizacja, 0, 2)
        TableLayoutPanel6.Name = StringTable.StringTable.LookupString(42380)
        ' This panel uses a light fill, unlike the dark group panels around it. Like GP_Viewer, it
        ' turns its border orange while the pointer is over it.
        GroupPanel6.BackColor = System.Drawing.Color.FromArgb(239, 239, 242)
        GroupPanel6.CanvasColor = System.Drawing.Color.FromArgb(239, 239, 242)
        GroupPanel6.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        GroupPanel6.Controls.Add(FirstExpandablePanel)
        GroupPanel6.Controls.Add(SecondExpandablePanel)
        GroupPanel6.Controls.Add(ThirdExpandablePanel)
        GroupPanel6.DisabledBackColor = System.Drawing.Color.Empty
        resources.ApplyResources(GroupPanel6, StringTable.StringTable.LookupString(43744))
        GroupPanel6.DrawTitleBox = False
        GroupPanel6.Name = StringTable.StringTable.LookupString(43744)
        GroupPanel6.Style.BackColorGradientAngle = 90
        GroupPanel6.Style.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        GroupPanel6.Style.BorderBottomWidth = 1
        GroupPanel6.Style.BorderColor = System.Drawing.Color.Gray
        GroupPanel6.Style.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        GroupPanel6.Style.BorderLeftWidth = 1
        GroupPanel6.Style.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        GroupPanel6.Style.BorderRightWidth = 1
        GroupPanel6.Style.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        GroupPanel6.Style.BorderTopWidth = 1
        GroupPanel6.Style.CornerDiameter = 4
        GroupPanel6.Style.CornerType = DevComponents.DotNetBar.eCornerType.Square
        GroupPanel6.Style.TextAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Center
        GroupPanel6.Style.TextColor = System.Drawing.Color.Gray
        GroupPanel6.Style.TextLineAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Near
        GroupPanel6.StyleMouseDown.CornerType = DevComponents.DotNetBar.eCornerType.Square
        GroupPanel6.StyleMouseOver.BorderColor = System.Drawing.Color.FromArgb(255, 130, 0)
        GroupPanel6.StyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square
        FirstExpandablePanel.CanvasColor = System.Drawing.SystemColors.Control
        FirstExpandablePanel.CollapseDirection = DevComponents.DotNetBar.eCollapseDirection.TopToBottom
        FirstExpandablePanel.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        FirstExpandablePanel.Controls.Add(TableLayoutPanel10)
        FirstExpandablePanel.DisabledBackColor = System.Drawing.Color.Empty
        resources.ApplyResources(FirstExpandablePanel, StringTable.StringTable.LookupString(70614))
        ' This group starts collapsed, and HideControlsWhenCollapsed hides its spinners and the
        ' switch below them. Their values, 3.0 on each spinner, still stand and can be read while
        ' hidden. The second and third panels do not set Expanded here.
        FirstExpandablePanel.Expanded = False
        ' When collapsed, the panel shrinks to its title bar. ExpandedBounds is the rectangle it
        ' takes when expanded: 385 × 143 at 5, 82. Resizing the panel's contents in the resources
        ' without updating this rectangle leaves the expanded size unchanged.
        FirstExpandablePanel.ExpandedBounds = New System.Drawing.Rectangle(5, 82, 385, 143)
        FirstExpandablePanel.ExpandOnTitleClick = True
        FirstExpandablePanel.HideControlsWhenCollapsed = True
        FirstExpandablePanel.Name = StringTable.StringTable.LookupString(70614)
        FirstExpandablePanel.Style.Alignment = System.Drawing.StringAlignment.Center
        FirstExpandablePanel.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        FirstExpandablePanel.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        FirstExpandablePanel.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemText
        FirstExpandablePanel.Style.GradientAngle = 90
        FirstExpandablePanel.TabStop = True
        FirstExpandablePanel.TitleStyle.Alignment = System.Drawing.StringAlignment.Center
        FirstExpandablePanel.TitleStyle.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        FirstExpandablePanel.TitleStyle.Border = DevComponents.DotNetBar.eBorderType.RaisedInner
        FirstExpandablePanel.TitleStyle.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        FirstExpandablePanel.TitleStyle.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        FirstExpandablePanel.TitleStyle.GradientAngle = 90
        resources.ApplyResources(TableLayoutPanel10, StringTable.StringTable.LookupString(37474))
        TableLayoutPanel10.Controls.Add(TableLayoutPanel11, 0, 0)
        ' SB_SpadyNad sits in row 1, under the four spinners in row 0, inside the collapsed first
        ' panel. It stays out of sight until that panel is expanded.
        TableLayoutPanel10.Controls.Add(SB_SpadyNad, 0, 1)
        TableLayoutPanel10.Name = StringTable.StringTable.LookupString(37474)
        resources.ApplyResources(TableLayoutPanel11, StringTable.StringTable.LookupString(37764))
        TableLayoutPanel11.Controls.Add(NUD_SpadD, 4, 1)
        TableLayoutPanel11.Controls.Add(NUD_SpadG, 2, 1)
        TableLayoutPanel11.Controls.Add(NUD_SpadL, 2, 0)
        TableLayoutPanel11.Controls.Add(NUD_SpadP, 4, 0)
        TableLayoutPanel11.Controls.Add(LabelX6, 3, 1)
        TableLayoutPanel11.Controls.Add(LabelX7, 1, 1)
        TableLayoutPanel11.Controls.Add(LabelX8, 3, 0)
        TableLayoutPanel11.Controls.Add(LabelX9, 1, 0)
        TableLayoutPanel11.Name = StringTable.StringTable.LookupString(37764)
        NUD_SpadD.DecimalPlaces = 1
        NUD_SpadD.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        resources.ApplyResources(NUD_SpadD, StringTable.StringTable.LookupString(110228))
        NUD_SpadD.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        NUD_SpadD.Name = StringTable.StringTable.LookupString(110228)
        ' {3,0,0,0} has scale 0, so this is exactly 3. That lies within the default floor of 0 and
        ' the Maximum of 1000 set above. All four spinners in this group start at 3.0.
        NUD_SpadD.Value = New Decimal(New Integer() {3, 0, 0, 0})
        NUD_SpadG.DecimalPlaces = 1
        NUD_SpadG.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        resources.ApplyResources(NUD_SpadG, StringTable.StringTable.LookupString(110250))
        NUD_SpadG.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        NUD_SpadG.Name = StringTable.StringTable.LookupString(110250)
        NUD_SpadG.Value = New Decimal(New Integer() {3, 0, 0, 0})
        NUD_SpadL.DecimalPlaces = 1
        NUD_SpadL.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        resources.ApplyResources(NUD_SpadL, StringTable.StringTable.LookupString(110272))
        NUD_SpadL.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        NUD_SpadL.Name = StringTable.StringTable.LookupString(110272)
        NUD_SpadL.Value = New Decimal(New Integer() {3, 0, 0, 0})
        NUD_SpadP.DecimalPlaces = 1
        NUD_SpadP.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        resources.ApplyResources(NUD_SpadP, StringTable.StringTable.LookupString(110294))
        NUD_SpadP.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        NUD_SpadP.Name = StringTable.StringTable.LookupString(110294)
        NUD_SpadP.Value = New Decimal(New Integer() {3, 0, 0, 0})
        resources.ApplyResources(LabelX6, StringTable.StringTable.LookupString(42654))
        LabelX6.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        LabelX6.Name = StringTable.StringTable.LookupString(42654)
        LabelX6.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        LabelX6.TextAlignment = System.Drawing.StringAlignment.Far
        LabelX6.TextLineAlignment = System.Drawing.StringAlignment.Far
        resources.ApplyResources(LabelX7, StringTable.StringTable.LookupString(57612))
        LabelX7.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        LabelX7.Name = StringTable.StringTable.LookupString(57612)
        LabelX7.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        LabelX7.TextAlignment = System.Drawing.StringAlignment.Far
        LabelX7.TextLineAlignment = System.Drawing.StringAlignment.Far
        resources.ApplyResources(LabelX8, StringTable.StringTable.LookupString(42418))
        LabelX8.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        LabelX8.Name = StringTable.StringTable.LookupString(42418)
        LabelX8.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        LabelX8.TextAlignment = System.Drawing.StringAlignment.Far
        LabelX8.TextLineAlignment = System.Drawing.StringAlignment.Far
        resources.ApplyResources(LabelX9, StringTable.StringTable.LookupString(52150))
        LabelX9.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        LabelX9.Name = StringTable.StringTable.LookupString(52150)
        LabelX9.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        LabelX9.TextAlignment = System.Drawing.StringAlignment.Far
        LabelX9.TextLineAlignment = System.Drawing.StringAlignment.Far
        SecondExpandablePanel.CanvasColor = System.Drawing.SystemColors.Control
        SecondExpandablePanel.CollapseDirection = DevComponents.DotNetBar.eCollapseDirection.TopToBottom
        SecondExpandablePanel.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        SecondExpandablePanel.Controls.Add(TableLayoutPanel8)
        SecondExpandablePanel.DisabledBackColor = System.Drawing.Color.Empty
        resources.ApplyResources(SecondExpandablePanel, StringTable.StringTable.LookupString(91784))
        SecondExpandablePanel.ExpandOnTitleClick = True
        SecondExpandablePanel.HideControlsWhenCollapsed = True
        SecondExpandablePanel.Name = StringTable.StringTable.LookupString(91784)
        SecondExpandablePanel.Style.Alignment = System.Drawing.StringAlignment.Center
        SecondExpandablePanel.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        SecondExpandablePanel.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        SecondExpandablePanel.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemText
        SecondExpandablePanel.Style.GradientAngle = 90
        SecondExpandablePanel.TabStop = True
        SecondExpandablePanel.TitleStyle.Alignment = System.Drawing.StringAlignment.Center
        SecondExpandablePanel.TitleStyle.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        SecondExpandablePanel.TitleStyle.Border = DevComponents.DotNetBar.eBorderType.RaisedInner
        SecondExpandablePanel.TitleStyle.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        SecondExpandablePanel.TitleStyle.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        SecondExpandablePanel.TitleStyle.GradientAngle = 90
        resources.ApplyResources(TableLayoutPanel8, StringTable.StringTable.LookupString(37998))
        TableLayoutPanel8.Controls.Add(TableLayoutPanel9, 0, 0)
        TableLayoutPanel8.Name = StringTable.StringTable.LookupString(37998)
        resources.ApplyResources(TableLayoutPanel9, StringTable.StringTable.LookupString(38074))
        TableLayoutPanel9.Controls.Add(NUD_SWD, 4, 1)
        TableLayoutPanel9.Controls.Add(NUD_SWG, 2, 1)
        TableLayoutPanel9.Controls.Add(NUD_SWL, 2, 0)
        TableLayoutPanel9.Controls.Add(NUD_SWP, 4, 0)
        TableLayoutPanel9.Controls.Add(LabelX2, 3, 1)
        TableLayoutPanel9.Controls.Add(LabelX3, 1, 1)
        TableLayoutPanel9.Controls.Add(LabelX4, 3, 0)
        TableLayoutPanel9.Controls.Add(LabelX5, 1, 0)
        TableLayoutPanel9.Name = StringTable.StringTable.LookupString(38074)
        NUD_SWD.DecimalPlaces = 1
        NUD_SWD.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        resources.ApplyResources(NUD_SWD, StringTable.StringTable.LookupString(110316))
        NUD_SWD.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        ' Minimum is 0.1, in the same encoding as the increment, so this spinner and its three
        ' siblings can never hold zero. The other two edge groups keep the default floor of 0.
        ' Value is also 0.1, so these four start at their lowest allowed value.
        NUD_SWD.Minimum = New Decimal(New Integer() {1, 0, 0, 65536})
        NUD_SWD.Name = StringTable.StringTable.LookupString(110316)
        NUD_SWD.Value = New Decimal(New Integer() {1, 0, 0, 65536})
        NUD_SWG.DecimalPlaces = 1
        NUD_SWG.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        resources.ApplyResources(NUD_SWG, StringTable.StringTable.LookupString(110334))
        NUD_SWG.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        NUD_SWG.Minimum = New Decimal(New Integer() {1, 0, 0, 65536})
        NUD_SWG.Name = StringTable.StringTable.LookupString(110334)
        NUD_SWG.Value = New Decimal(New Integer() {1, 0, 0, 65536})
        NUD_SWL.DecimalPlaces = 1
        NUD_SWL.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        resources.ApplyResources(NUD_SWL, StringTable.StringTable.LookupString(62012))
        NUD_SWL.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        NUD_SWL.Minimum = New Decimal(New Integer() {1, 0, 0, 65536})
        NUD_SWL.Name = StringTable.StringTable.LookupString(62012)
        NUD_SWL.Value = New Decimal(New Integer() {1, 0, 0, 65536})
        NUD_SWP.DecimalPlaces = 1
        NUD_SWP.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        resources.ApplyResources(NUD_SWP, StringTable.StringTable.LookupString(110352))
        NUD_SWP.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        NUD_SWP.Minimum = New Decimal(New Integer() {1, 0, 0, 65536})
        NUD_SWP.Name = StringTable.StringTable.LookupString(110352)
        NUD_SWP.Value = New Decimal(New Integer() {1, 0, 0, 65536})
        resources.ApplyResources(LabelX2, StringTable.StringTable.LookupString(37126))
        LabelX2.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        LabelX2.Name = StringTable.StringTable.LookupString(37126)
        LabelX2.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        LabelX2.TextAlignment = System.Drawing.StringAlignment.Far
        LabelX2.TextLineAlignment = System.Drawing.StringAlignment.Far
        resources.ApplyResources(LabelX3, StringTable.StringTable.LookupString(37178))
        LabelX3.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        LabelX3.Name = StringTable.StringTable.LookupString(37178)
        LabelX3.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        LabelX3.TextAlignment = System.Drawing.StringAlignment.Far
        LabelX3.TextLineAlignment = System.Drawing.StringAlignment.Far
        resources.ApplyResources(LabelX4, StringTable.StringTable.LookupString(37322))
        LabelX4.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        LabelX4.Name = StringTable.StringTable.LookupString(37322)
        LabelX4.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        LabelX4.TextAlignment = System.Drawing.StringAlignment.Far
        LabelX4.TextLineAlignment = System.Drawing.StringAlignment.Far
        resources.ApplyResources(LabelX5, StringTable.StringTable.LookupString(42570))
        LabelX5.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        LabelX5.Name = StringTable.StringTable.LookupString(42570)
        LabelX5.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        LabelX5.TextAlignment = System.Drawing.StringAlignment.Far
        LabelX5.TextLineAlignment = System.Drawing.StringAlignment.Far
        ThirdExpandablePanel.CanvasColor = System.Drawing.SystemColors.Control
        ThirdExpandablePanel.CollapseDirection = DevComponents.DotNetBar.eCollapseDirection.TopToBottom
        ThirdExpandablePanel.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        ThirdExpandablePanel.Controls.Add(TableLayoutPanel7)
        ThirdExpandablePanel.DisabledBackColor = System.Drawing.Color.Empty
        resources.ApplyResources(ThirdExpandablePanel, StringTable.StringTable.LookupString(110370))
        ThirdExpandablePanel.ExpandOnTitleClick = True
        ThirdExpandablePanel.HideControlsWhenCollapsed = True
        ThirdExpandablePanel.Name = StringTable.StringTable.LookupString(110370)
        ThirdExpandablePanel.Style.Alignment = System.Drawing.StringAlignment.Center
        ThirdExpandablePanel.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        ThirdExpandablePanel.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        ThirdExpandablePanel.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemText
        ThirdExpandablePanel.Style.GradientAngle = 90
        ThirdExpandablePanel.TabStop = True
        ThirdExpandablePanel.TitleStyle.Alignment = System.Drawing.StringAlignment.Center
        ThirdExpandablePanel.TitleStyle.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        ThirdExpandablePanel.TitleStyle.Border = DevComponents.DotNetBar.eBorderType.RaisedInner
        ThirdExpandablePanel.TitleStyle.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        ThirdExpandablePanel.TitleStyle.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        ThirdExpandablePanel.TitleStyle.GradientAngle = 90
        resources.ApplyResources(TableLayoutPanel7, StringTable.StringTable.LookupString(37650))
        TableLayoutPanel7.Controls.Add(TableLayoutPanel2, 0, 0)
        TableLayoutPanel7.Name = StringTable.StringTable.LookupString(37650)
        resources.ApplyResources(TableLayoutPanel12, StringTable.StringTable.LookupString(41896))
        ' Cancel takes column 0 and the apply button column 1, so Cancel appears on the left.
        TableLayoutPanel12.Controls.Add(Button_DodajSpady, 1, 0)
        TableLayoutPanel12.Controls.Add(BTB_Anuluj, 0, 0)
        TableLayoutPanel12.Name = StringTable.StringTable.LookupString(41896)
        BTB_Anuluj.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        BTB_Anuluj.BackColor = System.Drawing.Color.Transparent
        BTB_Anuluj.Checked = True
        BTB_Anuluj.ColorTable = DevComponents.DotNetBar.eButtonColor.Flat
        ' With DialogResult set, clicking this button closes the modal dialog with Cancel and
        ' needs no handler. Because it is also the form's CancelButton, Esc does the same.
        ' Button_DodajSpady has no DialogResult here, so clicking it does not close the dialog by
        ' itself.
        BTB_Anuluj.DialogResult = System.Windows.Forms.DialogResult.Cancel
        resources.ApplyResources(BTB_Anuluj, StringTable.StringTable.LookupString(44324))
        BTB_Anuluj.Name = StringTable.StringTable.LookupString(44324)
        BTB_Anuluj.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        BTB_Anuluj.SymbolSize = 15.0!
        resources.ApplyResources(TableLayoutPanel1, StringTable.StringTable.LookupString(36990))
        ' The preview takes column 0 and the settings panel column 1.
        TableLayoutPanel1.Controls.Add(GP_Viewer, 0, 0)
        TableLayoutPanel1.Controls.Add(Panel1, 1, 0)
        TableLayoutPanel1.Name = StringTable.StringTable.LookupString(36990)
        GP_Viewer.BackColor = System.Drawing.Color.FromArgb(45, 45, 48)
        GP_Viewer.CanvasColor = System.Drawing.Color.FromArgb(45, 45, 48)
        GP_Viewer.Controls.Add(Panel2)
        GP_Viewer.DisabledBackColor = System.Drawing.Color.Empty
        resources.ApplyResources(GP_Viewer, StringTable.StringTable.LookupString(42056))
        GP_Viewer.DrawTitleBox = False
        GP_Viewer.Name = StringTable.StringTable.LookupString(42056)
        GP_Viewer.Style.BackColorGradientAngle = 90
        GP_Viewer.Style.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        GP_Viewer.Style.BorderBottomWidth = 1
        GP_Viewer.Style.BorderColor = System.Drawing.Color.Gray
        GP_Viewer.Style.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        GP_Viewer.Style.BorderLeftWidth = 1
        GP_Viewer.Style.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        GP_Viewer.Style.BorderRightWidth = 1
        GP_Viewer.Style.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        GP_Viewer.Style.BorderTopWidth = 1
        GP_Viewer.Style.CornerDiameter = 4
        GP_Viewer.Style.CornerType = DevComponents.DotNetBar.eCornerType.Square
        GP_Viewer.Style.TextAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Center
        GP_Viewer.Style.TextColor = System.Drawing.Color.Gray
        GP_Viewer.Style.TextLineAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Near
        GP_Viewer.StyleMouseDown.CornerType = DevComponents.DotNetBar.eCornerType.Square
        GP_Viewer.StyleMouseOver.BorderColor = System.Drawing.Color.FromArgb(255, 130, 0)
        GP_Viewer.StyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Panel2.BackColor = System.Drawing.Color.FromArgb(243, 242, 241)
        Panel2.Controls.Add(TableLayoutPanel4)
        resources.ApplyResources(Panel2, StringTable.StringTable.LookupString(42078))
        Panel2.Name = StringTable.StringTable.LookupString(42078)
        resources.ApplyResources(TableLayoutPanel4, StringTable.StringTable.LookupString(38398))
        TableLayoutPanel4.Controls.Add(tlp_ZoomViewerI, 0, 0)
        TableLayoutPanel4.Controls.Add(Viewer, 0, 1)
        TableLayoutPanel4.Name = StringTable.StringTable.LookupString(38398)
        resources.ApplyResources(tlp_ZoomViewerI, StringTable.StringTable.LookupString(62716))
        ' The cell, not the add order, sets each button's position. Column 0 stays empty and
        ' buttons fill columns 1 to 11. btn_SIATKA_I (column 9) sits to the left of
        ' btn_PaskiPrzewijania (column 10) although it is added after it.
        tlp_ZoomViewerI.Controls.Add(btn_ViewerSzerokosc, 2, 0)
        tlp_ZoomViewerI.Controls.Add(btn_ViewerFit, 1, 0)
        tlp_ZoomViewerI.Controls.Add(btn_ViewerWysokosc, 3, 0)
        tlp_ZoomViewerI.Controls.Add(btn_Zoom100, 4, 0)
        tlp_ZoomViewerI.Controls.Add(btn_ZoomPlus30, 5, 0)
        tlp_ZoomViewerI.Controls.Add(btn_ZoomMinus30, 6, 0)
        tlp_ZoomViewerI.Controls.Add(btn_WorkMode, 7, 0)
        tlp_ZoomViewerI.Controls.Add(btn_Lupka, 8, 0)
        tlp_ZoomViewerI.Controls.Add(btn_PaskiPrzewijania, 10, 0)
        tlp_ZoomViewerI.Controls.Add(btn_SIATKA_I, 9, 0)
        tlp_ZoomViewerI.Controls.Add(btn_PreviewTrue, 11, 0)
        tlp_ZoomViewerI.Name = StringTable.StringTable.LookupString(62716)
        btn_ViewerSzerokosc.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        btn_ViewerSzerokosc.AntiAlias = True
        btn_ViewerSzerokosc.ColorTable = DevComponents.DotNetBar.eButtonColor.Flat
        btn_ViewerSzerokosc.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(btn_ViewerSzerokosc, StringTable.StringTable.LookupString(48920))
        btn_ViewerSzerokosc.FocusCuesEnabled = False
        btn_ViewerSzerokosc.Image = My.Resources.Resources.ZoomWidth24
        btn_ViewerSzerokosc.ImageAlt = My.Resources.Resources.ZoomWidth24al
        btn_ViewerSzerokosc.Name = StringTable.StringTable.LookupString(48920)
        btn_ViewerSzerokosc.ShowSubItems = False
        btn_ViewerSzerokosc.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        btn_ViewerSzerokosc.SymbolSize = 12.0!
        ' GetString returns Nothing when the key is missing from the .resx, and the button then
        ' gets no tooltip instead of raising an error.
        ToolTip1.SetToolTip(btn_ViewerSzerokosc, resources.GetString(StringTable.StringTable.LookupString(62750)))
        btn_ViewerFit.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        btn_ViewerFit.AntiAlias = True
        btn_ViewerFit.ColorTable = DevComponents.DotNetBar.eButtonColor.Flat
        btn_ViewerFit.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(btn_ViewerFit, StringTable.StringTable.LookupString(48844))
        btn_ViewerFit.FocusCuesEnabled = False
        btn_ViewerFit.Image = My.Resources.Resources.ZoomFit24
        btn_ViewerFit.ImageAlt = My.Resources.Resources.ZoomFit24al
        btn_ViewerFit.Name = StringTable.StringTable.LookupString(48844)
        ' The four one-shot zoom buttons (fit, 100, plus, minus) get a rounded shape. The width
        ' and height buttons keep the default shape.
        btn_ViewerFit.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor()
        btn_ViewerFit.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        btn_ViewerFit.SymbolSize = 12.0!
        ToolTip1.SetToolTip(btn_ViewerFit, resources.GetString(StringTable.StringTable.LookupString(62808)))
        btn_ViewerWysokosc.AccessibleRole = System.Windows.Forms.AccessibleRole.CheckButton
        btn_ViewerWysokosc.AntiAlias = True
        btn_ViewerWysokosc.ColorTable = DevComponents.DotNetBar.eButtonColor.Flat
        btn_ViewerWysokosc.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(btn_ViewerWysokosc, StringTable.StringTable.LookupString(48880))
        btn_ViewerWysokosc.FocusCuesEnabled = False
        btn_ViewerWysokosc.Image = My.Resources.Resources.ZoomHeight24
        btn_ViewerWysokosc.ImageAlt = My.Resources.Resources.ZoomHeight24al
        btn_ViewerWysokosc.Name = StringTable.StringTable.LookupString(48880)
        btn_ViewerWysokosc.ShowSubItems = False
        btn_ViewerWysokosc.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        btn_ViewerWysokosc.SymbolSize = 12.0!
        ToolTip1.SetToolTip(btn_ViewerWysokosc, resources.GetString(StringTable.StringTable.LookupString(62854)))
        btn_Zoom100.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        btn_Zoom100.AntiAlias = True
        btn_Zoom100.ColorTable = DevComponents.DotNetBar.eButtonColor.Flat
        btn_Zoom100.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(btn_Zoom100, StringTable.StringTable.LookupString(48754))
        btn_Zoom100.FocusCuesEnabled = False
        btn_Zoom100.Image = My.Resources.Resources.Zomm100
        btn_Zoom100.ImageAlt = My.Resources.Resources.Zomm100al
        btn_Zoom100.Name = StringTable.StringTable.LookupString(48754)
        btn_Zoom100.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor()
        btn_Zoom100.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        btn_Zoom100.SymbolSize = 12.0!
        ToolTip1.SetToolTip(btn_Zoom100, resources.GetString(StringTable.StringTable.LookupString(62910)))
        btn_ZoomPlus30.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        btn_ZoomPlus30.AntiAlias = True
        btn_ZoomPlus30.ColorTable = DevComponents.DotNetBar.eButtonColor.Flat
        btn_ZoomPlus30.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(btn_ZoomPlus30, StringTable.StringTable.LookupString(62952))
        btn_ZoomPlus30.FocusCuesEnabled = False
        btn_ZoomPlus30.Image = My.Resources.Resources.ZoomIn24
        btn_ZoomPlus30.ImageAlt = My.Resources.Resources.ZoomIn24al
        btn_ZoomPlus30.Name = StringTable.StringTable.LookupString(62952)
        btn_ZoomPlus30.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor()
        btn_ZoomPlus30.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        btn_ZoomPlus30.SymbolSize = 12.0!
        ToolTip1.SetToolTip(btn_ZoomPlus30, resources.GetString(StringTable.StringTable.LookupString(62984)))
        btn_ZoomMinus30.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        btn_ZoomMinus30.AntiAlias = True
        btn_ZoomMinus30.ColorTable = DevComponents.DotNetBar.eButtonColor.Flat
        btn_ZoomMinus30.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(btn_ZoomMinus30, StringTable.StringTable.LookupString(63032))
        btn_ZoomMinus30.FocusCuesEnabled = False
        btn_ZoomMinus30.Image = My.Resources.Resources.ZoomOut24
        btn_ZoomMinus30.ImageAlt = My.Resources.Resources.ZoomOut24al
        btn_ZoomMinus30.Name = StringTable.StringTable.LookupString(63032)
        btn_ZoomMinus30.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor()
        btn_ZoomMinus30.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        btn_ZoomMinus30.SymbolSize = 12.0!
        ToolTip1.SetToolTip(btn_ZoomMinus30, resources.GetString(StringTable.StringTable.LookupString(63066)))
        btn_WorkMode.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        btn_WorkMode.AntiAlias = True
        ' AutoCheckOnClick flips Checked on every click, so this button works as an on/off switch
        ' without code. The same applies to the four buttons after it. The zoom buttons above lack
        ' it and act once per click.
        btn_WorkMode.AutoCheckOnClick = True
        btn_WorkMode.ColorTable = DevComponents.DotNetBar.eButtonColor.Flat
        btn_WorkMode.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(btn_WorkMode, StringTable.StringTable.LookupString(48650))
        btn_WorkMode.FocusCuesEnabled = False
        btn_WorkMode.Image = My.Resources.Resources.ZoomHand24
        btn_WorkMode.ImageAlt = My.Resources.Resources.ZoomHand24al
        btn_WorkMode.Name = StringTable.StringTable.LookupString(48650)
        btn_WorkMode.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        btn_WorkMode.SymbolSize = 12.0!
        ToolTip1.SetToolTip(btn_WorkMode, resources.GetString(StringTable.StringTable.LookupString(69204)))
        btn_Lupka.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        btn_Lupka.AntiAlias = True
        btn_Lupka.AutoCheckOnClick = True
        btn_Lupka.ColorTable = DevComponents.DotNetBar.eButtonColor.Flat
        btn_Lupka.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(btn_Lupka, StringTable.StringTable.LookupString(48628))
        btn_Lupka.FocusCuesEnabled = False
        ' Unlike the other toolbar buttons, this normal image comes from the form's .resx, while
        ' its alternate image still comes from My.Resources. Replacing this icon means editing the
        ' .resx entry, not the project resources.
        btn_Lupka.Image = CType(resources.GetObject(StringTable.StringTable.LookupString(63116)), System.Drawing.Image)
        btn_Lupka.ImageAlt = My.Resources.Resources.Zooming24al
        btn_Lupka.Name = StringTable.StringTable.LookupString(48628)
        btn_Lupka.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        btn_Lupka.SymbolSize = 12.0!
        ToolTip1.SetToolTip(btn_Lupka, resources.GetString(StringTable.StringTable.LookupString(69248)))
        btn_PaskiPrzewijania.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        btn_PaskiPrzewijania.AntiAlias = True
        btn_PaskiPrzewijania.AutoCheckOnClick = True
        btn_PaskiPrzewijania.ColorTable = DevComponents.DotNetBar.eButtonColor.Flat
        btn_PaskiPrzewijania.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(btn_PaskiPrzewijania, StringTable.StringTable.LookupString(63150))
        btn_PaskiPrzewijania.FocusCuesEnabled = False
        btn_PaskiPrzewijania.Image = My.Resources.Resources.Zoom_Scroll24_3
        btn_PaskiPrzewijania.ImageAlt = My.Resources.Resources.Zoom_Scroll24_3al
        btn_PaskiPrzewijania.Name = StringTable.StringTable.LookupString(63150)
        btn_PaskiPrzewijania.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        btn_PaskiPrzewijania.SymbolSize = 12.0!
        ToolTip1.SetToolTip(btn_PaskiPrzewijania, resources.GetString(StringTable.StringTable.LookupString(63194)))
        btn_SIATKA_I.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        btn_SIATKA_I.AntiAlias = True
        btn_SIATKA_I.AutoCheckOnClick = True
        btn_SIATKA_I.ColorTable = DevComponents.DotNetBar.eButtonColor.Flat
        btn_SIATKA_I.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(btn_SIATKA_I, StringTable.StringTable.LookupString(69286))
        btn_SIATKA_I.FocusCuesEnabled = False
        btn_SIATKA_I.Image = My.Resources.Resources.grid24
        btn_SIATKA_I.ImageAlt = My.Resources.Resources.grid24al
        btn_SIATKA_I.Name = StringTable.StringTable.LookupString(69286)
        btn_SIATKA_I.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        btn_SIATKA_I.SymbolSize = 12.0!
        ToolTip1.SetToolTip(btn_SIATKA_I, resources.GetString(StringTable.StringTable.LookupString(69314)))
        btn_PreviewTrue.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        btn_PreviewTrue.AntiAlias = True
        btn_PreviewTrue.AutoCheckOnClick = True
        btn_PreviewTrue.ColorTable = DevComponents.DotNetBar.eButtonColor.Flat
        btn_PreviewTrue.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(btn_PreviewTrue, StringTable.StringTable.LookupString(48684))
        btn_PreviewTrue.FocusCuesEnabled = False
        btn_PreviewTrue.ImageAlt = My.Resources.Resources.Eye24al
        btn_PreviewTrue.Name = StringTable.StringTable.LookupString(48684)
        btn_PreviewTrue.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        btn_PreviewTrue.SymbolSize = 13.0!
        ToolTip1.SetToolTip(btn_PreviewTrue, resources.GetString(StringTable.StringTable.LookupString(69358)))
        ' Measurements shown by the viewer are in millimetres.
        Viewer.DisplayUnit = ceTe.DynamicPDF.Viewer.Units.Millimeters
        resources.ApplyResources(Viewer, StringTable.StringTable.LookupString(42094))
        Viewer.FocusBorderColor = System.Drawing.Color.Transparent
        ' A zero width and a transparent colour leave no visible focus frame around the viewer.
        Viewer.FocusBorderWidth = 0
        ' The preview opens on page 1, the same 1-based numbering as nud_Filepage, whose minimum
        ' and start value are 1.
        Viewer.InitialPage = New Integer?(1)
        ' The preview opens as a single page at fit-page zoom, with no navigation pane.
        Viewer.InitialPageMode = New ceTe.DynamicPDF.Viewer.PageDisplayMode?(ceTe.DynamicPDF.Viewer.PageDisplayMode.SinglePage)
        Viewer.InitialVisibleNavigationPane = New ceTe.DynamicPDF.Viewer.NavigationPane?(ceTe.DynamicPDF.Viewer.NavigationPane.None)
        Viewer.InitialZoomMode = New ceTe.DynamicPDF.Viewer.Zoom?(ceTe.DynamicPDF.Viewer.Zoom.FitPage)
        Viewer.Name = StringTable.StringTable.LookupString(42094)
        Viewer.NavigationPanelWidth = 245
        Viewer.RightToLeftText = Nothing
        Viewer.ShowBookmarkIcon = False
        ' Scrollbars, tool strip, status bar, bookmark and thumbnail icons, and the navigation
        ' panel are all hidden. The viewer shows just the page, and zoom and mode commands come
        ' from the button row above it.
        Viewer.ShowHorizontalScrollbar = False
        Viewer.ShowNavigationPanel = False
        Viewer.ShowStatusBar = False
        Viewer.ShowThumbnailIcon = False
        Viewer.ShowToolStrip = False
        Viewer.ShowVerticalScrollbar = False
        Viewer.TextSelectionColor = System.Drawing.Color.Empty
        Viewer.VisibleNavigationPane = ceTe.DynamicPDF.Viewer.NavigationPane.None
        Panel1.Controls.Add(TableLayoutPanel6)
        resources.ApplyResources(Panel1, StringTable.StringTable.LookupString(38622))
        Panel1.Name = StringTable.StringTable.LookupString(38622)
        ' AutoScaleMode None turns off font and DPI scaling. Sizes and positions from the
        ' resources are used as stored, whatever the system scaling.
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BottomLeftCornerSize = 0
        Me.BottomRightCornerSize = 0
        Me.CancelButton = BTB_Anuluj
        Me.CaptionFont = New System.Drawing.Font(StringTable.StringTable.LookupString(37532), 9.0!)
        ' The form's own properties are read under a different key than the one later assigned to
        ' Name. Changing the Name lookup therefore does not change which resources the form
        ' receives.
        resources.ApplyResources(Me, StringTable.StringTable.LookupString(36450))
        Me.Controls.Add(TableLayoutPanel1)
        ' Controls added later sit further back in the z-order. TableLayoutPanel1 is therefore in
        ' front of MainTableLayoutPanel, which holds the progress spinner. Swapping these two Add
        ' calls changes which covers the other, and changes the order in which docking hands out
        ' space.
        Me.Controls.Add(MainTableLayoutPanel)
        ' Double buffering paints the form through an off-screen buffer. This reduces flicker when
        ' the spinner and the preview redraw.
        Me.DoubleBuffered = True
        ' With KeyPreview the form receives key events before the focused control does, so
        ' form-level key handling sees keys pressed in any spinner or text box.
        Me.KeyPreview = True
        Me.MinimizeBox = False
        Me.Name = StringTable.StringTable.LookupString(110380)
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Show
        Me.TitleText = StringTable.StringTable.LookupString(110436)
        Me.TopLeftCornerSize = 0
        Me.TopRightCornerSize = 0
        ' Layout resumes with False, so no pass runs as each container resumes. PerformLayout is
        ' then called only for the table panels listed, and the form itself lays out when it is
        ' shown.
        GroupPanel1.ResumeLayout(False)
        TableLayoutPanel5.ResumeLayout(False)
        TableLayoutPanel5.PerformLayout()
        TableLayoutPanel21.ResumeLayout(False)
        TableLayoutPanel21.PerformLayout()
        ' EndInit checks each Value against the Minimum and Maximum assigned above. A default that
        ' falls outside its range surfaces here rather than where it was set.
        CType(nud_Filepage, System.ComponentModel.ISupportInitialize).EndInit()
        TableLayoutPanel2.ResumeLayout(False)
        TableLayoutPanel2.PerformLayout()
        CType(NUD_OWD, System.ComponentModel.ISupportInitialize).EndInit()
        CType(NUD_OWG, System.ComponentModel.ISupportInitialize).EndInit()
        CType(NUD_OWL, System.ComponentModel.ISupportInitialize).EndInit()
        CType(NUD_OWP, System.ComponentModel.ISupportInitialize).EndInit()
        GroupPanel2.ResumeLayout(False)
        tlp_ZakresStron.ResumeLayout(False)
        tlp_ZakresStron.PerformLayout()
        MainTableLayoutPanel.ResumeLayout(False)
        TableLayoutPanel6.ResumeLayout(False)
        GroupPanel6.ResumeLayout(False)
        FirstExpandablePanel.ResumeLayout(False)
        TableLayoutPanel10.ResumeLayout(False)
        TableLayoutPanel11.ResumeLayout(False)
        TableLayoutPanel11.PerformLayout()
        CType(NUD_SpadD, System.ComponentModel.ISupportInitialize).EndInit()
        CType(NUD_SpadG, System.ComponentModel.ISupportInitialize).EndInit()
        CType(NUD_SpadL, System.ComponentModel.ISupportInitialize).EndInit()
        CType(NUD_SpadP, System.ComponentModel.ISupportInitialize).EndInit()
        SecondExpandablePanel.ResumeLayout(False)
        TableLayoutPanel8.ResumeLayout(False)
        TableLayoutPanel9.ResumeLayout(False)
        TableLayoutPanel9.PerformLayout()
        CType(NUD_SWD, System.ComponentModel.ISupportInitialize).EndInit()
        CType(NUD_SWG, System.ComponentModel.ISupportInitialize).EndInit()
        CType(NUD_SWL, System.ComponentModel.ISupportInitialize).EndInit()
        CType(NUD_SWP, System.ComponentModel.ISupportInitialize).EndInit()
        ThirdExpandablePanel.ResumeLayout(False)
        TableLayoutPanel7.ResumeLayout(False)
        TableLayoutPanel12.ResumeLayout(False)
        TableLayoutPanel1.ResumeLayout(False)
        GP_Viewer.ResumeLayout(False)
        Panel2.ResumeLayout(False)
        TableLayoutPanel4.ResumeLayout(False)
        tlp_ZoomViewerI.ResumeLayout(False)
        Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)
    End Sub

End Class
End Namespace
