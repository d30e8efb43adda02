Namespace Prinera
Partial Class Znaczniki_Paski
    Inherits DevComponents.DotNetBar.Office2007Form

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources = New System.ComponentModel.ComponentResourceManager(GetType(Znaczniki_Paski))
        Me.StripeOptionsGroup = New DevComponents.DotNetBar.Controls.GroupPanel()
        Me.PositionLayoutPanel = New System.Windows.Forms.TableLayoutPanel()
        Me.MarginLayoutPanel = New System.Windows.Forms.TableLayoutPanel()
        Me.SB_PasekNaDole = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.SB_PaseknaWycince = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.SB_PasekNaGorze = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.nud_Paski_SzerokoscKostki = New System.Windows.Forms.NumericUpDown()
        Me.nud_Paski_WysokoscKostki = New System.Windows.Forms.NumericUpDown()
        Me.btn_WczytajPasek = New DevComponents.DotNetBar.ButtonX()
        Me.btn_ZapiszPasek = New DevComponents.DotNetBar.ButtonX()
        Me.SizeGroupPanel = New DevComponents.DotNetBar.Controls.GroupPanel()
        Me.GapLayoutPanel = New System.Windows.Forms.TableLayoutPanel()
        Me.ShiftLabel = New DevComponents.DotNetBar.LabelX()
        Me.ColorLayoutPanel = New System.Windows.Forms.TableLayoutPanel()
        Me.OptionCheckBox9 = New System.Windows.Forms.CheckBox()
        Me.OptionCheckBox8 = New System.Windows.Forms.CheckBox()
        Me.OptionCheckBox7 = New System.Windows.Forms.CheckBox()
        Me.OptionCheckBox12 = New System.Windows.Forms.CheckBox()
        Me.OptionCheckBox11 = New System.Windows.Forms.CheckBox()
        Me.OptionCheckBox10 = New System.Windows.Forms.CheckBox()
        Me.OptionCheckBox3 = New System.Windows.Forms.CheckBox()
        Me.OptionCheckBox2 = New System.Windows.Forms.CheckBox()
        Me.OptionCheckBox1 = New System.Windows.Forms.CheckBox()
        Me.OptionCheckBox6 = New System.Windows.Forms.CheckBox()
        Me.OptionCheckBox5 = New System.Windows.Forms.CheckBox()
        Me.OptionCheckBox4 = New System.Windows.Forms.CheckBox()
        Me.SizeLabel = New DevComponents.DotNetBar.LabelX()
        Me.AlignGroupPanel = New DevComponents.DotNetBar.Controls.GroupPanel()
        Me.ButtonLayoutPanel = New System.Windows.Forms.TableLayoutPanel()
        Me.nud_IloscStref = New System.Windows.Forms.NumericUpDown()
        Me.TitleLabel = New DevComponents.DotNetBar.LabelX()
        Me.HeightLabel = New DevComponents.DotNetBar.LabelX()
        Me.OffsetLabel = New DevComponents.DotNetBar.LabelX()
        Me.WidthLabel = New DevComponents.DotNetBar.LabelX()
        Me.gp_Programowy = New DevComponents.DotNetBar.Controls.GroupPanel()
        Me.gp_PZewnetrzny = New DevComponents.DotNetBar.Controls.GroupPanel()
        Me.PreviewLayoutPanel = New System.Windows.Forms.TableLayoutPanel()
        Me.tlp7 = New System.Windows.Forms.TableLayoutPanel()
        Me.btn_ZapiszDefault = New DevComponents.DotNetBar.ButtonX()
        Me.UnitLabel = New DevComponents.DotNetBar.LabelX()
        Me.ListBox1 = New DevComponents.DotNetBar.Controls.ComboBoxEx()
        Me.PrintLayoutPanel = New System.Windows.Forms.TableLayoutPanel()
        Me.SB_PrzytnijPasek = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.nud_OdcieciePaska = New System.Windows.Forms.NumericUpDown()
        Me.SB_Wycentrowany = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.OpenFileDialogPaski = New System.Windows.Forms.OpenFileDialog()
        Me.SaveFileDialogPaski = New System.Windows.Forms.SaveFileDialog()
        Me.sb_PaskiZewnetrzne = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.tlp3 = New System.Windows.Forms.TableLayoutPanel()
        Me.nud_OdsuniecieBrodzikow = New System.Windows.Forms.NumericUpDown()
        Me.tlp1 = New System.Windows.Forms.TableLayoutPanel()
        Me.btn_Anuluj = New DevComponents.DotNetBar.ButtonX()
        Me.btn_OK = New DevComponents.DotNetBar.ButtonX()
        Me.btn_ZapiszDomyslne = New DevComponents.DotNetBar.ButtonItem()
        Me.sb_PASKI = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.StripeOptionsGroup.SuspendLayout()
        Me.PositionLayoutPanel.SuspendLayout()
        Me.MarginLayoutPanel.SuspendLayout()
        CType(Me.nud_Paski_SzerokoscKostki, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nud_Paski_WysokoscKostki, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SizeGroupPanel.SuspendLayout()
        Me.GapLayoutPanel.SuspendLayout()
        Me.ColorLayoutPanel.SuspendLayout()
        Me.AlignGroupPanel.SuspendLayout()
        Me.ButtonLayoutPanel.SuspendLayout()
        CType(Me.nud_IloscStref, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gp_Programowy.SuspendLayout()
        Me.gp_PZewnetrzny.SuspendLayout()
        Me.PreviewLayoutPanel.SuspendLayout()
        Me.tlp7.SuspendLayout()
        Me.PrintLayoutPanel.SuspendLayout()
        CType(Me.nud_OdcieciePaska, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tlp3.SuspendLayout()
        CType(Me.nud_OdsuniecieBrodzikow, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tlp1.SuspendLayout()
        Me.SuspendLayout()
        '
        'StripeOptionsGroup
        '
        Me.StripeOptionsGroup.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(242, Byte), Integer))
        '
        '
        '
        Me.StripeOptionsGroup.CanvasColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(242, Byte), Integer))
        Me.StripeOptionsGroup.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        Me.StripeOptionsGroup.Controls.Add(Me.PositionLayoutPanel)
        Me.StripeOptionsGroup.DisabledBackColor = System.Drawing.Color.Empty
        Me.StripeOptionsGroup.DrawTitleBox = False
        resources.ApplyResources(Me.StripeOptionsGroup, "gp3")
        Me.StripeOptionsGroup.Name = "gp3"
        '
        '
        '
        Me.StripeOptionsGroup.Style.BackColorGradientAngle = 90
        Me.StripeOptionsGroup.Style.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.StripeOptionsGroup.Style.BorderBottomWidth = 1
        Me.StripeOptionsGroup.Style.BorderColor = System.Drawing.Color.Gray
        Me.StripeOptionsGroup.Style.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.StripeOptionsGroup.Style.BorderLeftWidth = 1
        Me.StripeOptionsGroup.Style.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.StripeOptionsGroup.Style.BorderRightWidth = 1
        Me.StripeOptionsGroup.Style.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.StripeOptionsGroup.Style.BorderTopWidth = 1
        Me.StripeOptionsGroup.Style.CornerDiameter = 4
        Me.StripeOptionsGroup.Style.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.StripeOptionsGroup.Style.TextAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Center
        Me.StripeOptionsGroup.Style.TextColor = System.Drawing.Color.Gray
        Me.StripeOptionsGroup.Style.TextLineAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Near
        '
        '
        '
        Me.StripeOptionsGroup.StyleMouseDown.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        '
        '
        Me.StripeOptionsGroup.StyleMouseOver.BorderColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(130, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.StripeOptionsGroup.StyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        'PositionLayoutPanel
        '
        resources.ApplyResources(Me.PositionLayoutPanel, "tlp10")
        Me.PositionLayoutPanel.Controls.Add(Me.MarginLayoutPanel, 1, 0)
        Me.PositionLayoutPanel.Name = "tlp10"
        '
        'MarginLayoutPanel
        '
        resources.ApplyResources(Me.MarginLayoutPanel, "tlp11")
        Me.MarginLayoutPanel.Controls.Add(Me.SB_PasekNaDole, 0, 2)
        Me.MarginLayoutPanel.Controls.Add(Me.SB_PaseknaWycince, 0, 1)
        Me.MarginLayoutPanel.Controls.Add(Me.SB_PasekNaGorze, 0, 0)
        Me.MarginLayoutPanel.Name = "tlp11"
        '
        'SB_PasekNaDole
        '
        resources.ApplyResources(Me.SB_PasekNaDole, "SB_PasekNaDole")
        '
        '
        '
        Me.SB_PasekNaDole.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.SB_PasekNaDole.Cursor = System.Windows.Forms.Cursors.Hand
        Me.SB_PasekNaDole.Name = "SB_PasekNaDole"
        Me.SB_PasekNaDole.ReadOnlyMarkerColor = System.Drawing.Color.Empty
        Me.SB_PasekNaDole.Style = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        '
        'SB_PaseknaWycince
        '
        resources.ApplyResources(Me.SB_PaseknaWycince, "SB_PaseknaWycince")
        '
        '
        '
        Me.SB_PaseknaWycince.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.SB_PaseknaWycince.Cursor = System.Windows.Forms.Cursors.Hand
        Me.SB_PaseknaWycince.Name = "SB_PaseknaWycince"
        Me.SB_PaseknaWycince.ReadOnlyMarkerColor = System.Drawing.Color.Empty
        Me.SB_PaseknaWycince.Style = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        '
        'SB_PasekNaGorze
        '
        resources.ApplyResources(Me.SB_PasekNaGorze, "SB_PasekNaGorze")
        '
        '
        '
        Me.SB_PasekNaGorze.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.SB_PasekNaGorze.Cursor = System.Windows.Forms.Cursors.Hand
        Me.SB_PasekNaGorze.Name = "SB_PasekNaGorze"
        Me.SB_PasekNaGorze.ReadOnlyMarkerColor = System.Drawing.Color.Empty
        Me.SB_PasekNaGorze.Style = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        Me.SB_PasekNaGorze.Value = True
        Me.SB_PasekNaGorze.ValueObject = "Y"
        '
        'nud_Paski_SzerokoscKostki
        '
        Me.nud_Paski_SzerokoscKostki.DecimalPlaces = 3
        Me.nud_Paski_SzerokoscKostki.Increment = New Decimal(New Integer() {1, 0, 0, 196608})
        resources.ApplyResources(Me.nud_Paski_SzerokoscKostki, "nud_Paski_SzerokoscKostki")
        Me.nud_Paski_SzerokoscKostki.Maximum = New Decimal(New Integer() {2147483647, 0, 0, 0})
        Me.nud_Paski_SzerokoscKostki.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nud_Paski_SzerokoscKostki.Name = "nud_Paski_SzerokoscKostki"
        Me.nud_Paski_SzerokoscKostki.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'nud_Paski_WysokoscKostki
        '
        resources.ApplyResources(Me.nud_Paski_WysokoscKostki, "nud_Paski_WysokoscKostki")
        Me.nud_Paski_WysokoscKostki.Maximum = New Decimal(New Integer() {2147483647, 0, 0, 0})
        Me.nud_Paski_WysokoscKostki.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nud_Paski_WysokoscKostki.Name = "nud_Paski_WysokoscKostki"
        Me.nud_Paski_WysokoscKostki.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'btn_WczytajPasek
        '
        Me.btn_WczytajPasek.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btn_WczytajPasek.AntiAlias = True
        Me.btn_WczytajPasek.BackColor = System.Drawing.Color.Transparent
        Me.btn_WczytajPasek.Checked = True
        Me.btn_WczytajPasek.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        resources.ApplyResources(Me.btn_WczytajPasek, "btn_WczytajPasek")
        Me.btn_WczytajPasek.Name = "btn_WczytajPasek"
        Me.btn_WczytajPasek.PopupSide = DevComponents.DotNetBar.ePopupSide.Bottom
        Me.btn_WczytajPasek.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor()
        Me.btn_WczytajPasek.ShowSubItems = False
        Me.btn_WczytajPasek.Style = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        Me.btn_WczytajPasek.SubItemsExpandWidth = 30
        '
        'btn_ZapiszPasek
        '
        Me.btn_ZapiszPasek.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btn_ZapiszPasek.AntiAlias = True
        Me.btn_ZapiszPasek.BackColor = System.Drawing.Color.Transparent
        Me.btn_ZapiszPasek.Checked = True
        Me.btn_ZapiszPasek.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        resources.ApplyResources(Me.btn_ZapiszPasek, "btn_ZapiszPasek")
        Me.btn_ZapiszPasek.Name = "btn_ZapiszPasek"
        Me.btn_ZapiszPasek.PopupSide = DevComponents.DotNetBar.ePopupSide.Bottom
        Me.btn_ZapiszPasek.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor()
        Me.btn_ZapiszPasek.ShowSubItems = False
        Me.btn_ZapiszPasek.Style = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        Me.btn_ZapiszPasek.SubItemsExpandWidth = 30
        '
        'SizeGroupPanel
        '
        Me.SizeGroupPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(242, Byte), Integer))
        '
        '
        '
        Me.SizeGroupPanel.CanvasColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(242, Byte), Integer))
        Me.SizeGroupPanel.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        Me.SizeGroupPanel.Controls.Add(Me.GapLayoutPanel)
        Me.SizeGroupPanel.DisabledBackColor = System.Drawing.Color.Empty
        Me.SizeGroupPanel.DrawTitleBox = False
        resources.ApplyResources(Me.SizeGroupPanel, "gp1")
        Me.SizeGroupPanel.Name = "gp1"
        '
        '
        '
        Me.SizeGroupPanel.Style.BackColorGradientAngle = 90
        Me.SizeGroupPanel.Style.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.SizeGroupPanel.Style.BorderBottomWidth = 1
        Me.SizeGroupPanel.Style.BorderColor = System.Drawing.Color.Gray
        Me.SizeGroupPanel.Style.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.SizeGroupPanel.Style.BorderLeftWidth = 1
        Me.SizeGroupPanel.Style.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.SizeGroupPanel.Style.BorderRightWidth = 1
        Me.SizeGroupPanel.Style.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.SizeGroupPanel.Style.BorderTopWidth = 1
        Me.SizeGroupPanel.Style.CornerDiameter = 4
        Me.SizeGroupPanel.Style.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.SizeGroupPanel.Style.TextAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Center
        Me.SizeGroupPanel.Style.TextColor = System.Drawing.Color.Gray
        Me.SizeGroupPanel.Style.TextLineAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Near
        '
        '
        '
        Me.SizeGroupPanel.StyleMouseDown.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        '
        '
        Me.SizeGroupPanel.StyleMouseOver.BorderColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(130, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.SizeGroupPanel.StyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        'GapLayoutPanel
        '
        Me.GapLayoutPanel.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.GapLayoutPanel, "tlp8")
        Me.GapLayoutPanel.Controls.Add(Me.ShiftLabel, 0, 1)
        Me.GapLayoutPanel.Controls.Add(Me.ColorLayoutPanel, 0, 0)
        Me.GapLayoutPanel.Name = "tlp8"
        '
        'ShiftLabel
        '
        '
        '
        '
        Me.ShiftLabel.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        resources.ApplyResources(Me.ShiftLabel, "L6")
        Me.ShiftLabel.ForeColor = System.Drawing.Color.Gray
        Me.ShiftLabel.Name = "L6"
        Me.ShiftLabel.Style = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        Me.ShiftLabel.TextAlignment = System.Drawing.StringAlignment.Center
        '
        'ColorLayoutPanel
        '
        Me.ColorLayoutPanel.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.ColorLayoutPanel, "tlp9")
        Me.ColorLayoutPanel.Controls.Add(Me.OptionCheckBox9, 0, 0)
        Me.ColorLayoutPanel.Controls.Add(Me.OptionCheckBox8, 0, 0)
        Me.ColorLayoutPanel.Controls.Add(Me.OptionCheckBox7, 0, 0)
        Me.ColorLayoutPanel.Controls.Add(Me.OptionCheckBox12, 0, 0)
        Me.ColorLayoutPanel.Controls.Add(Me.OptionCheckBox11, 0, 0)
        Me.ColorLayoutPanel.Controls.Add(Me.OptionCheckBox10, 0, 0)
        Me.ColorLayoutPanel.Controls.Add(Me.OptionCheckBox3, 0, 0)
        Me.ColorLayoutPanel.Controls.Add(Me.OptionCheckBox2, 0, 0)
        Me.ColorLayoutPanel.Controls.Add(Me.OptionCheckBox1, 0, 0)
        Me.ColorLayoutPanel.Controls.Add(Me.OptionCheckBox6, 0, 0)
        Me.ColorLayoutPanel.Controls.Add(Me.OptionCheckBox5, 0, 0)
        Me.ColorLayoutPanel.Controls.Add(Me.OptionCheckBox4, 0, 0)
        Me.ColorLayoutPanel.Name = "tlp9"
        '
        'OptionCheckBox9
        '
        Me.OptionCheckBox9.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.OptionCheckBox9, "K9")
        Me.OptionCheckBox9.ForeColor = System.Drawing.Color.Black
        Me.OptionCheckBox9.Name = "K9"
        Me.OptionCheckBox9.UseVisualStyleBackColor = False
        '
        'OptionCheckBox8
        '
        Me.OptionCheckBox8.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.OptionCheckBox8, "K8")
        Me.OptionCheckBox8.ForeColor = System.Drawing.Color.Black
        Me.OptionCheckBox8.Name = "K8"
        Me.OptionCheckBox8.UseVisualStyleBackColor = False
        '
        'OptionCheckBox7
        '
        Me.OptionCheckBox7.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.OptionCheckBox7, "K7")
        Me.OptionCheckBox7.ForeColor = System.Drawing.Color.Black
        Me.OptionCheckBox7.Name = "K7"
        Me.OptionCheckBox7.UseVisualStyleBackColor = False
        '
        'OptionCheckBox12
        '
        Me.OptionCheckBox12.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.OptionCheckBox12, "K12")
        Me.OptionCheckBox12.ForeColor = System.Drawing.Color.Black
        Me.OptionCheckBox12.Name = "K12"
        Me.OptionCheckBox12.UseVisualStyleBackColor = False
        '
        'OptionCheckBox11
        '
        Me.OptionCheckBox11.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.OptionCheckBox11, "K11")
        Me.OptionCheckBox11.ForeColor = System.Drawing.Color.Black
        Me.OptionCheckBox11.Name = "K11"
        Me.OptionCheckBox11.UseVisualStyleBackColor = False
        '
        'OptionCheckBox10
        '
        Me.OptionCheckBox10.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.OptionCheckBox10, "K10")
        Me.OptionCheckBox10.ForeColor = System.Drawing.Color.Black
        Me.OptionCheckBox10.Name = "K10"
        Me.OptionCheckBox10.UseVisualStyleBackColor = False
        '
        'OptionCheckBox3
        '
        Me.OptionCheckBox3.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.OptionCheckBox3, "K3")
        Me.OptionCheckBox3.ForeColor = System.Drawing.Color.Black
        Me.OptionCheckBox3.Name = "K3"
        Me.OptionCheckBox3.UseVisualStyleBackColor = False
        '
        'OptionCheckBox2
        '
        Me.OptionCheckBox2.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.OptionCheckBox2, "K2")
        Me.OptionCheckBox2.ForeColor = System.Drawing.Color.Black
        Me.OptionCheckBox2.Name = "K2"
        Me.OptionCheckBox2.UseVisualStyleBackColor = False
        '
        'OptionCheckBox1
        '
        Me.OptionCheckBox1.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.OptionCheckBox1, "K1")
        Me.OptionCheckBox1.ForeColor = System.Drawing.Color.Black
        Me.OptionCheckBox1.Name = "K1"
        Me.OptionCheckBox1.UseVisualStyleBackColor = False
        '
        'OptionCheckBox6
        '
        Me.OptionCheckBox6.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.OptionCheckBox6, "K6")
        Me.OptionCheckBox6.ForeColor = System.Drawing.Color.Black
        Me.OptionCheckBox6.Name = "K6"
        Me.OptionCheckBox6.UseVisualStyleBackColor = False
        '
        'OptionCheckBox5
        '
        Me.OptionCheckBox5.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.OptionCheckBox5, "K5")
        Me.OptionCheckBox5.ForeColor = System.Drawing.Color.Black
        Me.OptionCheckBox5.Name = "K5"
        Me.OptionCheckBox5.UseVisualStyleBackColor = False
        '
        'OptionCheckBox4
        '
        Me.OptionCheckBox4.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.OptionCheckBox4, "K4")
        Me.OptionCheckBox4.ForeColor = System.Drawing.Color.Black
        Me.OptionCheckBox4.Name = "K4"
        Me.OptionCheckBox4.UseVisualStyleBackColor = False
        '
        'SizeLabel
        '
        '
        '
        '
        Me.SizeLabel.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        resources.ApplyResources(Me.SizeLabel, "L5")
        Me.SizeLabel.ForeColor = System.Drawing.Color.Gray
        Me.SizeLabel.Name = "L5"
        Me.SizeLabel.Style = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        Me.SizeLabel.TextAlignment = System.Drawing.StringAlignment.Center
        '
        'AlignGroupPanel
        '
        Me.AlignGroupPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(242, Byte), Integer))
        '
        '
        '
        Me.AlignGroupPanel.CanvasColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(242, Byte), Integer))
        Me.AlignGroupPanel.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        Me.AlignGroupPanel.Controls.Add(Me.ButtonLayoutPanel)
        Me.AlignGroupPanel.DisabledBackColor = System.Drawing.Color.Empty
        Me.AlignGroupPanel.DrawTitleBox = False
        resources.ApplyResources(Me.AlignGroupPanel, "gp2")
        Me.AlignGroupPanel.Name = "gp2"
        '
        '
        '
        Me.AlignGroupPanel.Style.BackColorGradientAngle = 90
        Me.AlignGroupPanel.Style.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.AlignGroupPanel.Style.BorderBottomWidth = 1
        Me.AlignGroupPanel.Style.BorderColor = System.Drawing.Color.Gray
        Me.AlignGroupPanel.Style.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.AlignGroupPanel.Style.BorderLeftWidth = 1
        Me.AlignGroupPanel.Style.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.AlignGroupPanel.Style.BorderRightWidth = 1
        Me.AlignGroupPanel.Style.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.AlignGroupPanel.Style.BorderTopWidth = 1
        Me.AlignGroupPanel.Style.CornerDiameter = 4
        Me.AlignGroupPanel.Style.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.AlignGroupPanel.Style.TextAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Center
        Me.AlignGroupPanel.Style.TextColor = System.Drawing.Color.Gray
        Me.AlignGroupPanel.Style.TextLineAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Near
        '
        '
        '
        Me.AlignGroupPanel.StyleMouseDown.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        '
        '
        Me.AlignGroupPanel.StyleMouseOver.BorderColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(130, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.AlignGroupPanel.StyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        'ButtonLayoutPanel
        '
        Me.ButtonLayoutPanel.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.ButtonLayoutPanel, "tlp2")
        Me.ButtonLayoutPanel.Controls.Add(Me.nud_Paski_SzerokoscKostki, 2, 0)
        Me.ButtonLayoutPanel.Controls.Add(Me.nud_IloscStref, 2, 2)
        Me.ButtonLayoutPanel.Controls.Add(Me.nud_Paski_WysokoscKostki, 2, 1)
        Me.ButtonLayoutPanel.Controls.Add(Me.TitleLabel, 1, 0)
        Me.ButtonLayoutPanel.Controls.Add(Me.HeightLabel, 1, 1)
        Me.ButtonLayoutPanel.Controls.Add(Me.OffsetLabel, 1, 2)
        Me.ButtonLayoutPanel.Name = "tlp2"
        '
        'nud_IloscStref
        '
        resources.ApplyResources(Me.nud_IloscStref, "nud_IloscStref")
        Me.nud_IloscStref.Maximum = New Decimal(New Integer() {2147483647, 0, 0, 0})
        Me.nud_IloscStref.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nud_IloscStref.Name = "nud_IloscStref"
        Me.nud_IloscStref.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'TitleLabel
        '
        resources.ApplyResources(Me.TitleLabel, "L1")
        '
        '
        '
        Me.TitleLabel.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.TitleLabel.Name = "L1"
        Me.TitleLabel.Style = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        Me.TitleLabel.TextAlignment = System.Drawing.StringAlignment.Center
        '
        'HeightLabel
        '
        resources.ApplyResources(Me.HeightLabel, "L2")
        '
        '
        '
        Me.HeightLabel.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.HeightLabel.Name = "L2"
        Me.HeightLabel.Style = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        Me.HeightLabel.TextAlignment = System.Drawing.StringAlignment.Center
        '
        'OffsetLabel
        '
        resources.ApplyResources(Me.OffsetLabel, "L3")
        '
        '
        '
        Me.OffsetLabel.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.OffsetLabel.Name = "L3"
        Me.OffsetLabel.Style = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        Me.OffsetLabel.TextAlignment = System.Drawing.StringAlignment.Center
        '
        'WidthLabel
        '
        resources.ApplyResources(Me.WidthLabel, "L4")
        '
        '
        '
        Me.WidthLabel.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.WidthLabel.Name = "L4"
        Me.WidthLabel.SingleLineColor = System.Drawing.Color.DimGray
        Me.WidthLabel.Style = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        Me.WidthLabel.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'gp_Programowy
        '
        Me.gp_Programowy.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(242, Byte), Integer))
        '
        '
        '
        Me.gp_Programowy.CanvasColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(242, Byte), Integer))
        Me.gp_Programowy.Controls.Add(Me.btn_WczytajPasek)
        Me.gp_Programowy.Controls.Add(Me.SizeGroupPanel)
        Me.gp_Programowy.Controls.Add(Me.btn_ZapiszPasek)
        Me.gp_Programowy.Controls.Add(Me.SizeLabel)
        Me.gp_Programowy.Controls.Add(Me.AlignGroupPanel)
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
        'gp_PZewnetrzny
        '
        Me.gp_PZewnetrzny.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(242, Byte), Integer))
        '
        '
        '
        Me.gp_PZewnetrzny.CanvasColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(242, Byte), Integer))
        Me.gp_PZewnetrzny.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        Me.gp_PZewnetrzny.Controls.Add(Me.PreviewLayoutPanel)
        Me.gp_PZewnetrzny.DisabledBackColor = System.Drawing.Color.Empty
        Me.gp_PZewnetrzny.DrawTitleBox = False
        resources.ApplyResources(Me.gp_PZewnetrzny, "gp_PZewnetrzny")
        Me.gp_PZewnetrzny.Name = "gp_PZewnetrzny"
        '
        '
        '
        Me.gp_PZewnetrzny.Style.BackColorGradientAngle = 90
        Me.gp_PZewnetrzny.Style.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.gp_PZewnetrzny.Style.BorderBottomWidth = 1
        Me.gp_PZewnetrzny.Style.BorderColor = System.Drawing.Color.Gray
        Me.gp_PZewnetrzny.Style.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.gp_PZewnetrzny.Style.BorderLeftWidth = 1
        Me.gp_PZewnetrzny.Style.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.gp_PZewnetrzny.Style.BorderRightWidth = 1
        Me.gp_PZewnetrzny.Style.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.gp_PZewnetrzny.Style.BorderTopWidth = 1
        Me.gp_PZewnetrzny.Style.CornerDiameter = 4
        Me.gp_PZewnetrzny.Style.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.gp_PZewnetrzny.Style.TextAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Center
        Me.gp_PZewnetrzny.Style.TextColor = System.Drawing.Color.Gray
        Me.gp_PZewnetrzny.Style.TextLineAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Near
        '
        '
        '
        Me.gp_PZewnetrzny.StyleMouseDown.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        '
        '
        Me.gp_PZewnetrzny.StyleMouseOver.BorderColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(130, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.gp_PZewnetrzny.StyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        'PreviewLayoutPanel
        '
        resources.ApplyResources(Me.PreviewLayoutPanel, "tlp5")
        Me.PreviewLayoutPanel.Controls.Add(Me.tlp7, 0, 3)
        Me.PreviewLayoutPanel.Controls.Add(Me.ListBox1, 0, 2)
        Me.PreviewLayoutPanel.Controls.Add(Me.PrintLayoutPanel, 0, 0)
        Me.PreviewLayoutPanel.Controls.Add(Me.SB_Wycentrowany, 0, 1)
        Me.PreviewLayoutPanel.Name = "tlp5"
        '
        'tlp7
        '
        resources.ApplyResources(Me.tlp7, "tlp7")
        Me.tlp7.Controls.Add(Me.btn_ZapiszDefault, 1, 0)
        Me.tlp7.Controls.Add(Me.UnitLabel, 0, 0)
        Me.tlp7.Name = "tlp7"
        '
        'btn_ZapiszDefault
        '
        Me.btn_ZapiszDefault.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btn_ZapiszDefault.BackColor = System.Drawing.Color.Transparent
        Me.btn_ZapiszDefault.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.btn_ZapiszDefault.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.btn_ZapiszDefault, "btn_ZapiszDefault")
        Me.btn_ZapiszDefault.HotTrackingStyle = DevComponents.DotNetBar.eHotTrackingStyle.Image
        Me.btn_ZapiszDefault.Name = "btn_ZapiszDefault"
        Me.btn_ZapiszDefault.Style = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        Me.btn_ZapiszDefault.Symbol = ""
        Me.btn_ZapiszDefault.SymbolSize = 15.0!
        '
        'UnitLabel
        '
        resources.ApplyResources(Me.UnitLabel, "L7")
        '
        '
        '
        Me.UnitLabel.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.UnitLabel.Name = "L7"
        Me.UnitLabel.SingleLineColor = System.Drawing.Color.DimGray
        Me.UnitLabel.Style = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        Me.UnitLabel.TextLineAlignment = System.Drawing.StringAlignment.Near
        Me.UnitLabel.WordWrap = True
        '
        'ListBox1
        '
        Me.ListBox1.DisplayMember = "Text"
        resources.ApplyResources(Me.ListBox1, "ListBox1")
        Me.ListBox1.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.ListBox1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.Simple
        Me.ListBox1.ForeColor = System.Drawing.Color.White
        Me.ListBox1.Name = "ListBox1"
        Me.ListBox1.Style = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        '
        'PrintLayoutPanel
        '
        resources.ApplyResources(Me.PrintLayoutPanel, "tlp6")
        Me.PrintLayoutPanel.Controls.Add(Me.SB_PrzytnijPasek, 0, 0)
        Me.PrintLayoutPanel.Controls.Add(Me.nud_OdcieciePaska, 1, 0)
        Me.PrintLayoutPanel.Name = "tlp6"
        '
        'SB_PrzytnijPasek
        '
        '
        '
        '
        Me.SB_PrzytnijPasek.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.SB_PrzytnijPasek.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.SB_PrzytnijPasek, "SB_PrzytnijPasek")
        Me.SB_PrzytnijPasek.Name = "SB_PrzytnijPasek"
        Me.SB_PrzytnijPasek.ReadOnlyMarkerColor = System.Drawing.Color.Empty
        Me.SB_PrzytnijPasek.Style = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        Me.SB_PrzytnijPasek.Value = True
        Me.SB_PrzytnijPasek.ValueObject = "Y"
        '
        'nud_OdcieciePaska
        '
        Me.nud_OdcieciePaska.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.nud_OdcieciePaska.DecimalPlaces = 2
        Me.nud_OdcieciePaska.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        resources.ApplyResources(Me.nud_OdcieciePaska, "nud_OdcieciePaska")
        Me.nud_OdcieciePaska.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.nud_OdcieciePaska.Minimum = New Decimal(New Integer() {10000, 0, 0, -2147483648})
        Me.nud_OdcieciePaska.Name = "nud_OdcieciePaska"
        Me.nud_OdcieciePaska.Value = New Decimal(New Integer() {5, 0, 0, 0})
        '
        'SB_Wycentrowany
        '
        '
        '
        '
        Me.SB_Wycentrowany.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.SB_Wycentrowany.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.SB_Wycentrowany, "SB_Wycentrowany")
        Me.SB_Wycentrowany.Name = "SB_Wycentrowany"
        Me.SB_Wycentrowany.ReadOnlyMarkerColor = System.Drawing.Color.Empty
        Me.SB_Wycentrowany.Style = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        Me.SB_Wycentrowany.Value = True
        Me.SB_Wycentrowany.ValueObject = "Y"
        '
        'OpenFileDialogPaski
        '
        Me.OpenFileDialogPaski.DefaultExt = "ipp"
        resources.ApplyResources(Me.OpenFileDialogPaski, "OpenFileDialogPaski")
        '
        'SaveFileDialogPaski
        '
        Me.SaveFileDialogPaski.DefaultExt = "ipp"
        resources.ApplyResources(Me.SaveFileDialogPaski, "SaveFileDialogPaski")
        Me.SaveFileDialogPaski.RestoreDirectory = True
        '
        'sb_PaskiZewnetrzne
        '
        '
        '
        '
        Me.sb_PaskiZewnetrzne.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.sb_PaskiZewnetrzne.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.sb_PaskiZewnetrzne, "sb_PaskiZewnetrzne")
        Me.sb_PaskiZewnetrzne.Name = "sb_PaskiZewnetrzne"
        Me.sb_PaskiZewnetrzne.ReadOnlyMarkerColor = System.Drawing.Color.Empty
        Me.sb_PaskiZewnetrzne.Style = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        Me.sb_PaskiZewnetrzne.Value = True
        Me.sb_PaskiZewnetrzne.ValueObject = "Y"
        '
        'tlp3
        '
        resources.ApplyResources(Me.tlp3, "tlp3")
        Me.tlp3.Controls.Add(Me.WidthLabel, 1, 0)
        Me.tlp3.Controls.Add(Me.nud_OdsuniecieBrodzikow, 2, 0)
        Me.tlp3.Name = "tlp3"
        '
        'nud_OdsuniecieBrodzikow
        '
        Me.nud_OdsuniecieBrodzikow.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.nud_OdsuniecieBrodzikow, "nud_OdsuniecieBrodzikow")
        Me.nud_OdsuniecieBrodzikow.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.nud_OdsuniecieBrodzikow.Minimum = New Decimal(New Integer() {10000, 0, 0, -2147483648})
        Me.nud_OdsuniecieBrodzikow.Name = "nud_OdsuniecieBrodzikow"
        Me.nud_OdsuniecieBrodzikow.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'tlp1
        '
        resources.ApplyResources(Me.tlp1, "tlp1")
        Me.tlp1.Controls.Add(Me.btn_Anuluj, 0, 0)
        Me.tlp1.Controls.Add(Me.btn_OK, 1, 0)
        Me.tlp1.Name = "tlp1"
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
        Me.btn_Anuluj.Style = DevComponents.DotNetBar.eDotNetBarStyle.Metro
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
        Me.btn_OK.Style = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        Me.btn_OK.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.btn_ZapiszDomyslne})
        Me.btn_OK.SubItemsExpandWidth = 24
        '
        'btn_ZapiszDomyslne
        '
        Me.btn_ZapiszDomyslne.Name = "btn_ZapiszDomyslne"
        Me.btn_ZapiszDomyslne.Symbol = ""
        Me.btn_ZapiszDomyslne.SymbolSize = 12.0!
        resources.ApplyResources(Me.btn_ZapiszDomyslne, "btn_ZapiszDomyslne")
        '
        'sb_PASKI
        '
        '
        '
        '
        Me.sb_PASKI.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.sb_PASKI.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.sb_PASKI, "sb_PASKI")
        Me.sb_PASKI.Name = "sb_PASKI"
        Me.sb_PASKI.ReadOnlyMarkerColor = System.Drawing.Color.Empty
        Me.sb_PASKI.Style = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        '
        'Znaczniki_Paski
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BottomLeftCornerSize = 0
        Me.BottomRightCornerSize = 0
        Me.CancelButton = Me.btn_Anuluj
        Me.CaptionFont = New System.Drawing.Font(resources.GetString("$this.CaptionFont"), 9.0!)
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.sb_PASKI)
        Me.Controls.Add(Me.tlp1)
        Me.Controls.Add(Me.tlp3)
        Me.Controls.Add(Me.sb_PaskiZewnetrzne)
        Me.Controls.Add(Me.StripeOptionsGroup)
        Me.Controls.Add(Me.gp_PZewnetrzny)
        Me.Controls.Add(Me.gp_Programowy)
        Me.DoubleBuffered = True
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Znaczniki_Paski"
        Me.ShowInTaskbar = False
        Me.TopLeftCornerSize = 0
        Me.TopRightCornerSize = 0
        Me.StripeOptionsGroup.ResumeLayout(False)
        Me.PositionLayoutPanel.ResumeLayout(False)
        Me.MarginLayoutPanel.ResumeLayout(False)
        CType(Me.nud_Paski_SzerokoscKostki, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nud_Paski_WysokoscKostki, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SizeGroupPanel.ResumeLayout(False)
        Me.GapLayoutPanel.ResumeLayout(False)
        Me.ColorLayoutPanel.ResumeLayout(False)
        Me.AlignGroupPanel.ResumeLayout(False)
        Me.ButtonLayoutPanel.ResumeLayout(False)
        Me.ButtonLayoutPanel.PerformLayout()
        CType(Me.nud_IloscStref, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gp_Programowy.ResumeLayout(False)
        Me.gp_PZewnetrzny.ResumeLayout(False)
        Me.PreviewLayoutPanel.ResumeLayout(False)
        Me.tlp7.ResumeLayout(False)
        Me.tlp7.PerformLayout()
        Me.PrintLayoutPanel.ResumeLayout(False)
        CType(Me.nud_OdcieciePaska, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tlp3.ResumeLayout(False)
        Me.tlp3.PerformLayout()
        CType(Me.nud_OdsuniecieBrodzikow, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tlp1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
End Namespace
