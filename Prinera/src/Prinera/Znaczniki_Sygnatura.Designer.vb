Imports DevComponents.DotNetBar

Namespace Prinera
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Znaczniki_Sygnatura
    Inherits Office2007Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Znaczniki_Sygnatura))
        Me.OptionsGroup = New DevComponents.DotNetBar.Controls.GroupPanel()
        Me.OptionsLayout = New System.Windows.Forms.TableLayoutPanel()
        Me.sb_NumerowanieSygnatur = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.TLP_SygnaturaStala = New System.Windows.Forms.TableLayoutPanel()
        Me.nud_PoczatekSygnatury = New System.Windows.Forms.NumericUpDown()
        Me.nud_DlugoscSygnatury = New System.Windows.Forms.NumericUpDown()
        Me.LabelX2 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX1 = New DevComponents.DotNetBar.LabelX()
        Me.btn_KolorSygnaturyGrzbietowej = New DevComponents.DotNetBar.ButtonX()
        Me.SgLayout = New System.Windows.Forms.TableLayoutPanel()
        Me.SgLabel = New DevComponents.DotNetBar.LabelX()
        Me.SgUpDown = New System.Windows.Forms.NumericUpDown()
        Me.SB_SygnaturaPolozenieStale = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.btn_Anuluj = New DevComponents.DotNetBar.ButtonX()
        Me.btn_OK = New DevComponents.DotNetBar.ButtonX()
        Me.btn_ZapiszDomyslne = New DevComponents.DotNetBar.ButtonItem()
        Me.SectionsLayout = New System.Windows.Forms.TableLayoutPanel()
        Me.GlueStripGroup = New DevComponents.DotNetBar.Controls.GroupPanel()
        Me.GlueStripLayout = New System.Windows.Forms.TableLayoutPanel()
        Me.GlueStripLabel = New DevComponents.DotNetBar.LabelX()
        Me.nud_PasekKlejowy = New System.Windows.Forms.NumericUpDown()
        Me.ButtonsLayout = New System.Windows.Forms.TableLayoutPanel()
        Me.sb_SYGNATURA = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.RootLayout = New System.Windows.Forms.TableLayoutPanel()
        Me.ColorModeLayout = New System.Windows.Forms.TableLayoutPanel()
        Me.sb_KrawedzieNaParzystych = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.RadioSg = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.RadioSd = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.RadioSgd = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.sb_SygnaturaNaKrawedzi = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.OptionsGroup.SuspendLayout()
        Me.OptionsLayout.SuspendLayout()
        Me.TLP_SygnaturaStala.SuspendLayout()
        CType(Me.nud_PoczatekSygnatury, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nud_DlugoscSygnatury, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SgLayout.SuspendLayout()
        CType(Me.SgUpDown, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SectionsLayout.SuspendLayout()
        Me.GlueStripGroup.SuspendLayout()
        Me.GlueStripLayout.SuspendLayout()
        CType(Me.nud_PasekKlejowy, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ButtonsLayout.SuspendLayout()
        Me.RootLayout.SuspendLayout()
        Me.ColorModeLayout.SuspendLayout()
        Me.SuspendLayout()
        '
        'OptionsGroup
        '
        Me.OptionsGroup.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(242, Byte), Integer))
        Me.OptionsGroup.CanvasColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(242, Byte), Integer))
        Me.OptionsGroup.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.OptionsGroup.Controls.Add(Me.OptionsLayout)
        Me.OptionsGroup.DisabledBackColor = System.Drawing.Color.Empty
        resources.ApplyResources(Me.OptionsGroup, "gp1")
        Me.OptionsGroup.DrawTitleBox = False
        Me.OptionsGroup.Name = "gp1"
        '
        '
        '
        Me.OptionsGroup.Style.BackColorGradientAngle = 90
        Me.OptionsGroup.Style.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.OptionsGroup.Style.BorderBottomWidth = 1
        Me.OptionsGroup.Style.BorderColor = System.Drawing.Color.Gray
        Me.OptionsGroup.Style.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.OptionsGroup.Style.BorderLeftWidth = 1
        Me.OptionsGroup.Style.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.OptionsGroup.Style.BorderRightWidth = 1
        Me.OptionsGroup.Style.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.OptionsGroup.Style.BorderTopWidth = 1
        Me.OptionsGroup.Style.CornerDiameter = 4
        Me.OptionsGroup.Style.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.OptionsGroup.Style.TextAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Center
        Me.OptionsGroup.Style.TextColor = System.Drawing.Color.Gray
        Me.OptionsGroup.Style.TextLineAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Near
        '
        '
        '
        Me.OptionsGroup.StyleMouseDown.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        '
        '
        Me.OptionsGroup.StyleMouseOver.BorderColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(130, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.OptionsGroup.StyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        'OptionsLayout
        '
        Me.OptionsLayout.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.OptionsLayout, "tlp6")
        Me.OptionsLayout.Controls.Add(Me.sb_NumerowanieSygnatur, 0, 4)
        Me.OptionsLayout.Controls.Add(Me.TLP_SygnaturaStala, 0, 5)
        Me.OptionsLayout.Controls.Add(Me.btn_KolorSygnaturyGrzbietowej, 0, 1)
        Me.OptionsLayout.Controls.Add(Me.SgLayout, 0, 0)
        Me.OptionsLayout.Controls.Add(Me.SB_SygnaturaPolozenieStale, 0, 2)
        Me.OptionsLayout.Controls.Add(Me.PictureBox1, 0, 3)
        Me.OptionsLayout.Name = "tlp6"
        '
        'sb_NumerowanieSygnatur
        '
        '
        '
        '
        Me.sb_NumerowanieSygnatur.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.sb_NumerowanieSygnatur.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.sb_NumerowanieSygnatur, "sb_NumerowanieSygnatur")
        Me.sb_NumerowanieSygnatur.Name = "sb_NumerowanieSygnatur"
        Me.sb_NumerowanieSygnatur.ReadOnlyMarkerColor = System.Drawing.Color.Empty
        Me.sb_NumerowanieSygnatur.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        '
        'TLP_SygnaturaStala
        '
        resources.ApplyResources(Me.TLP_SygnaturaStala, "TLP_SygnaturaStala")
        Me.TLP_SygnaturaStala.Controls.Add(Me.nud_PoczatekSygnatury, 2, 1)
        Me.TLP_SygnaturaStala.Controls.Add(Me.nud_DlugoscSygnatury, 2, 0)
        Me.TLP_SygnaturaStala.Controls.Add(Me.LabelX2, 1, 1)
        Me.TLP_SygnaturaStala.Controls.Add(Me.LabelX1, 1, 0)
        Me.TLP_SygnaturaStala.Name = "TLP_SygnaturaStala"
        '
        'nud_PoczatekSygnatury
        '
        Me.nud_PoczatekSygnatury.DecimalPlaces = 1
        Me.nud_PoczatekSygnatury.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        resources.ApplyResources(Me.nud_PoczatekSygnatury, "nud_PoczatekSygnatury")
        Me.nud_PoczatekSygnatury.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.nud_PoczatekSygnatury.Name = "nud_PoczatekSygnatury"
        '
        'nud_DlugoscSygnatury
        '
        Me.nud_DlugoscSygnatury.DecimalPlaces = 1
        Me.nud_DlugoscSygnatury.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        resources.ApplyResources(Me.nud_DlugoscSygnatury, "nud_DlugoscSygnatury")
        Me.nud_DlugoscSygnatury.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.nud_DlugoscSygnatury.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nud_DlugoscSygnatury.Name = "nud_DlugoscSygnatury"
        Me.nud_DlugoscSygnatury.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'LabelX2
        '
        resources.ApplyResources(Me.LabelX2, "LabelX2")
        Me.LabelX2.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.LabelX2.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX2.ForeColor = System.Drawing.Color.Black
        Me.LabelX2.Name = "LabelX2"
        Me.LabelX2.SingleLineColor = System.Drawing.Color.DimGray
        Me.LabelX2.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.LabelX2.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'LabelX1
        '
        resources.ApplyResources(Me.LabelX1, "LabelX1")
        Me.LabelX1.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.LabelX1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX1.ForeColor = System.Drawing.Color.Black
        Me.LabelX1.Name = "LabelX1"
        Me.LabelX1.SingleLineColor = System.Drawing.Color.DimGray
        Me.LabelX1.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.LabelX1.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'btn_KolorSygnaturyGrzbietowej
        '
        Me.btn_KolorSygnaturyGrzbietowej.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btn_KolorSygnaturyGrzbietowej.BackColor = System.Drawing.Color.Transparent
        Me.btn_KolorSygnaturyGrzbietowej.Checked = True
        Me.btn_KolorSygnaturyGrzbietowej.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        resources.ApplyResources(Me.btn_KolorSygnaturyGrzbietowej, "btn_KolorSygnaturyGrzbietowej")
        Me.btn_KolorSygnaturyGrzbietowej.Name = "btn_KolorSygnaturyGrzbietowej"
        Me.btn_KolorSygnaturyGrzbietowej.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor()
        Me.btn_KolorSygnaturyGrzbietowej.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        '
        'SgLayout
        '
        resources.ApplyResources(Me.SgLayout, "tlp5")
        Me.SgLayout.Controls.Add(Me.SgLabel, 1, 0)
        Me.SgLayout.Controls.Add(Me.SgUpDown, 2, 0)
        Me.SgLayout.Name = "tlp5"
        '
        'SgLabel
        '
        resources.ApplyResources(Me.SgLabel, "L1")
        Me.SgLabel.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.SgLabel.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.SgLabel.ForeColor = System.Drawing.Color.Black
        Me.SgLabel.Name = "L1"
        Me.SgLabel.SingleLineColor = System.Drawing.Color.DimGray
        Me.SgLabel.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.SgLabel.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'SgUpDown
        '
        Me.SgUpDown.DecimalPlaces = 1
        Me.SgUpDown.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        resources.ApplyResources(Me.SgUpDown, "nud_SG")
        Me.SgUpDown.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.SgUpDown.Name = "nud_SG"
        Me.SgUpDown.Value = New Decimal(New Integer() {9, 0, 0, 65536})
        '
        'SB_SygnaturaPolozenieStale
        '
        '
        '
        '
        Me.SB_SygnaturaPolozenieStale.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.SB_SygnaturaPolozenieStale.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.SB_SygnaturaPolozenieStale, "SB_SygnaturaPolozenieStale")
        Me.SB_SygnaturaPolozenieStale.Name = "SB_SygnaturaPolozenieStale"
        Me.SB_SygnaturaPolozenieStale.ReadOnlyMarkerColor = System.Drawing.Color.Empty
        Me.SB_SygnaturaPolozenieStale.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        '
        'PictureBox1
        '
        resources.ApplyResources(Me.PictureBox1, "PictureBox1")
        Me.PictureBox1.Image = My.Resources.Resources.sygnatura_zmienna1
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.TabStop = False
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
        Me.btn_Anuluj.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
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
        Me.btn_OK.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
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
        'SectionsLayout
        '
        resources.ApplyResources(Me.SectionsLayout, "tlp7")
        Me.SectionsLayout.Controls.Add(Me.GlueStripGroup, 0, 1)
        Me.SectionsLayout.Controls.Add(Me.OptionsGroup, 0, 0)
        Me.SectionsLayout.Name = "tlp7"
        '
        'GlueStripGroup
        '
        Me.GlueStripGroup.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(242, Byte), Integer))
        Me.GlueStripGroup.CanvasColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(242, Byte), Integer))
        Me.GlueStripGroup.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.GlueStripGroup.Controls.Add(Me.GlueStripLayout)
        Me.GlueStripGroup.DisabledBackColor = System.Drawing.Color.Empty
        resources.ApplyResources(Me.GlueStripGroup, "gp2")
        Me.GlueStripGroup.DrawTitleBox = False
        Me.GlueStripGroup.Name = "gp2"
        '
        '
        '
        Me.GlueStripGroup.Style.BackColorGradientAngle = 90
        Me.GlueStripGroup.Style.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GlueStripGroup.Style.BorderBottomWidth = 1
        Me.GlueStripGroup.Style.BorderColor = System.Drawing.Color.Gray
        Me.GlueStripGroup.Style.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GlueStripGroup.Style.BorderLeftWidth = 1
        Me.GlueStripGroup.Style.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GlueStripGroup.Style.BorderRightWidth = 1
        Me.GlueStripGroup.Style.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GlueStripGroup.Style.BorderTopWidth = 1
        Me.GlueStripGroup.Style.CornerDiameter = 4
        Me.GlueStripGroup.Style.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.GlueStripGroup.Style.TextAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Center
        Me.GlueStripGroup.Style.TextColor = System.Drawing.Color.Gray
        Me.GlueStripGroup.Style.TextLineAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Near
        '
        '
        '
        Me.GlueStripGroup.StyleMouseDown.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        '
        '
        Me.GlueStripGroup.StyleMouseOver.BorderColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(130, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.GlueStripGroup.StyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        'GlueStripLayout
        '
        resources.ApplyResources(Me.GlueStripLayout, "tlp4")
        Me.GlueStripLayout.Controls.Add(Me.GlueStripLabel, 1, 0)
        Me.GlueStripLayout.Controls.Add(Me.nud_PasekKlejowy, 2, 0)
        Me.GlueStripLayout.Name = "tlp4"
        '
        'GlueStripLabel
        '
        resources.ApplyResources(Me.GlueStripLabel, "L3")
        Me.GlueStripLabel.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.GlueStripLabel.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.GlueStripLabel.ForeColor = System.Drawing.Color.Black
        Me.GlueStripLabel.Name = "L3"
        Me.GlueStripLabel.SingleLineColor = System.Drawing.Color.DimGray
        Me.GlueStripLabel.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.GlueStripLabel.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'nud_PasekKlejowy
        '
        Me.nud_PasekKlejowy.DecimalPlaces = 1
        Me.nud_PasekKlejowy.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        resources.ApplyResources(Me.nud_PasekKlejowy, "nud_PasekKlejowy")
        Me.nud_PasekKlejowy.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.nud_PasekKlejowy.Name = "nud_PasekKlejowy"
        '
        'ButtonsLayout
        '
        resources.ApplyResources(Me.ButtonsLayout, "tlp2")
        Me.ButtonsLayout.Controls.Add(Me.btn_Anuluj, 0, 0)
        Me.ButtonsLayout.Controls.Add(Me.btn_OK, 1, 0)
        Me.ButtonsLayout.Name = "tlp2"
        '
        'sb_SYGNATURA
        '
        '
        '
        '
        Me.sb_SYGNATURA.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.sb_SYGNATURA.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.sb_SYGNATURA, "sb_SYGNATURA")
        Me.sb_SYGNATURA.Name = "sb_SYGNATURA"
        Me.sb_SYGNATURA.ReadOnlyMarkerColor = System.Drawing.Color.Empty
        Me.sb_SYGNATURA.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        '
        'RootLayout
        '
        resources.ApplyResources(Me.RootLayout, "tlp1")
        Me.RootLayout.Controls.Add(Me.ColorModeLayout, 0, 2)
        Me.RootLayout.Controls.Add(Me.sb_SygnaturaNaKrawedzi, 0, 1)
        Me.RootLayout.Controls.Add(Me.sb_SYGNATURA, 0, 0)
        Me.RootLayout.Controls.Add(Me.SectionsLayout, 0, 3)
        Me.RootLayout.Controls.Add(Me.ButtonsLayout, 0, 4)
        Me.RootLayout.Name = "tlp1"
        '
        'ColorModeLayout
        '
        resources.ApplyResources(Me.ColorModeLayout, "tlp_SGD")
        Me.ColorModeLayout.Controls.Add(Me.sb_KrawedzieNaParzystych, 4, 0)
        Me.ColorModeLayout.Controls.Add(Me.RadioSg, 1, 0)
        Me.ColorModeLayout.Controls.Add(Me.RadioSd, 2, 0)
        Me.ColorModeLayout.Controls.Add(Me.RadioSgd, 3, 0)
        Me.ColorModeLayout.Name = "tlp_SGD"
        '
        'sb_KrawedzieNaParzystych
        '
        '
        '
        '
        Me.sb_KrawedzieNaParzystych.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.sb_KrawedzieNaParzystych.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.sb_KrawedzieNaParzystych, "sb_KrawedzieNaParzystych")
        Me.sb_KrawedzieNaParzystych.Name = "sb_KrawedzieNaParzystych"
        Me.sb_KrawedzieNaParzystych.ReadOnlyMarkerColor = System.Drawing.Color.Empty
        Me.sb_KrawedzieNaParzystych.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.sb_KrawedzieNaParzystych.SwitchWidth = 14
        '
        'RadioSg
        '
        resources.ApplyResources(Me.RadioSg, "rb_SG")
        '
        '
        '
        Me.RadioSg.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.RadioSg.CheckBoxStyle = DevComponents.DotNetBar.eCheckBoxStyle.RadioButton
        Me.RadioSg.Checked = True
        Me.RadioSg.CheckState = System.Windows.Forms.CheckState.Checked
        Me.RadioSg.CheckValue = "Y"
        Me.RadioSg.Name = "rb_SG"
        Me.RadioSg.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        '
        'RadioSd
        '
        resources.ApplyResources(Me.RadioSd, "rb_SD")
        '
        '
        '
        Me.RadioSd.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.RadioSd.CheckBoxStyle = DevComponents.DotNetBar.eCheckBoxStyle.RadioButton
        Me.RadioSd.Name = "rb_SD"
        Me.RadioSd.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        '
        'RadioSgd
        '
        resources.ApplyResources(Me.RadioSgd, "rb_SGD")
        '
        '
        '
        Me.RadioSgd.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.RadioSgd.CheckBoxStyle = DevComponents.DotNetBar.eCheckBoxStyle.RadioButton
        Me.RadioSgd.Name = "rb_SGD"
        Me.RadioSgd.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        '
        'sb_SygnaturaNaKrawedzi
        '
        '
        '
        '
        Me.sb_SygnaturaNaKrawedzi.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.sb_SygnaturaNaKrawedzi.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.sb_SygnaturaNaKrawedzi, "sb_SygnaturaNaKrawedzi")
        Me.sb_SygnaturaNaKrawedzi.Name = "sb_SygnaturaNaKrawedzi"
        Me.sb_SygnaturaNaKrawedzi.ReadOnlyMarkerColor = System.Drawing.Color.Empty
        Me.sb_SygnaturaNaKrawedzi.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        '
        'Znaczniki_Sygnatura
        '
        Me.AcceptButton = Me.btn_OK
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.White
        Me.BottomLeftCornerSize = 0
        Me.BottomRightCornerSize = 0
        Me.CancelButton = Me.btn_Anuluj
        Me.CaptionFont = New System.Drawing.Font("Verdana", 9.0!)
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.RootLayout)
        Me.DoubleBuffered = True
        Me.EnableGlass = True
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Znaczniki_Sygnatura"
        Me.ShowInTaskbar = False
        Me.TopLeftCornerSize = 0
        Me.TopRightCornerSize = 0
        Me.OptionsGroup.ResumeLayout(False)
        Me.OptionsLayout.ResumeLayout(False)
        Me.TLP_SygnaturaStala.ResumeLayout(False)
        Me.TLP_SygnaturaStala.PerformLayout()
        CType(Me.nud_PoczatekSygnatury, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nud_DlugoscSygnatury, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SgLayout.ResumeLayout(False)
        Me.SgLayout.PerformLayout()
        CType(Me.SgUpDown, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SectionsLayout.ResumeLayout(False)
        Me.GlueStripGroup.ResumeLayout(False)
        Me.GlueStripLayout.ResumeLayout(False)
        Me.GlueStripLayout.PerformLayout()
        CType(Me.nud_PasekKlejowy, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ButtonsLayout.ResumeLayout(False)
        Me.RootLayout.ResumeLayout(False)
        Me.ColorModeLayout.ResumeLayout(False)
        Me.ColorModeLayout.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents OptionsLayout As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents OptionsGroup As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents btn_Anuluj As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btn_OK As DevComponents.DotNetBar.ButtonX
    Friend WithEvents SgLayout As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents SgLabel As DevComponents.DotNetBar.LabelX
    Friend WithEvents btn_KolorSygnaturyGrzbietowej As DevComponents.DotNetBar.ButtonX
    Friend WithEvents SectionsLayout As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents GlueStripGroup As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents GlueStripLayout As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents GlueStripLabel As DevComponents.DotNetBar.LabelX
    Friend WithEvents ButtonsLayout As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents sb_SYGNATURA As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents RootLayout As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents btn_ZapiszDomyslne As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents TLP_SygnaturaStala As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents LabelX2 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX1 As DevComponents.DotNetBar.LabelX
    Friend WithEvents SB_SygnaturaPolozenieStale As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents SgUpDown As System.Windows.Forms.NumericUpDown
    Friend WithEvents nud_DlugoscSygnatury As System.Windows.Forms.NumericUpDown
    Friend WithEvents nud_PoczatekSygnatury As System.Windows.Forms.NumericUpDown
    Friend WithEvents nud_PasekKlejowy As System.Windows.Forms.NumericUpDown
    Friend WithEvents sb_NumerowanieSygnatur As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents sb_SygnaturaNaKrawedzi As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents ColorModeLayout As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents RadioSg As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents RadioSd As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents RadioSgd As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents sb_KrawedzieNaParzystych As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
End Class
End Namespace
