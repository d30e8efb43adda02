Namespace Prinera
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Znaczniki_Netto
    Inherits DevComponents.DotNetBar.Office2007Form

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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Znaczniki_Netto))
        Me.btn_KolorZnacznikaNetto = New DevComponents.DotNetBar.ButtonX()
        Me.L2 = New DevComponents.DotNetBar.LabelX()
        Me.L1 = New DevComponents.DotNetBar.LabelX()
        Me.tlp1 = New System.Windows.Forms.TableLayoutPanel()
        Me.sb_NETTO = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.GroupPanel1 = New DevComponents.DotNetBar.Controls.GroupPanel()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.Sb_NaArkuszuPierwszymN = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.tlp_strony = New System.Windows.Forms.TableLayoutPanel()
        Me.RB_ZNP = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.RB_ZNNP = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.RB_ZNAll = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.gp1 = New DevComponents.DotNetBar.Controls.GroupPanel()
        Me.tlp3 = New System.Windows.Forms.TableLayoutPanel()
        Me.SwitchNettoCenter = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.tlp4 = New System.Windows.Forms.TableLayoutPanel()
        Me.nud_ZnacznikiNettoDlugoscLP = New System.Windows.Forms.NumericUpDown()
        Me.nud_ZnacznikiNettoGrubosc = New System.Windows.Forms.NumericUpDown()
        Me.nud_ZnacznikiNettoDlugoscGD = New System.Windows.Forms.NumericUpDown()
        Me.LabelX1 = New DevComponents.DotNetBar.LabelX()
        Me.sb_LPrGD = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.GroupPanel2 = New DevComponents.DotNetBar.Controls.GroupPanel()
        Me.TLP_NaroznikiNetto = New System.Windows.Forms.TableLayoutPanel()
        Me.SwitchNettoCorners = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.tlp_ZaznaczNarozniki = New System.Windows.Forms.TableLayoutPanel()
        Me.nud_NettoDlugoscKreskiNaroznej = New System.Windows.Forms.NumericUpDown()
        Me.LabelX2 = New DevComponents.DotNetBar.LabelX()
        Me.Tlp_Narozniki = New System.Windows.Forms.TableLayoutPanel()
        Me.LabelX3 = New DevComponents.DotNetBar.LabelX()
        Me.chb_NettoNaroznikPD = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.chb_NettoNaroznikPG = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.chb_NettoNaroznikLG = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.chb_NettoNaroznikLD = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.tlp2 = New System.Windows.Forms.TableLayoutPanel()
        Me.btn_Anuluj = New DevComponents.DotNetBar.ButtonX()
        Me.btn_OK = New DevComponents.DotNetBar.ButtonX()
        Me.btn_ZapiszDomyslne = New DevComponents.DotNetBar.ButtonItem()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.tlp1.SuspendLayout()
        Me.GroupPanel1.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.tlp_strony.SuspendLayout()
        Me.gp1.SuspendLayout()
        Me.tlp3.SuspendLayout()
        Me.tlp4.SuspendLayout()
        CType(Me.nud_ZnacznikiNettoDlugoscLP, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nud_ZnacznikiNettoGrubosc, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nud_ZnacznikiNettoDlugoscGD, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupPanel2.SuspendLayout()
        Me.TLP_NaroznikiNetto.SuspendLayout()
        Me.tlp_ZaznaczNarozniki.SuspendLayout()
        CType(Me.nud_NettoDlugoscKreskiNaroznej, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Tlp_Narozniki.SuspendLayout()
        Me.tlp2.SuspendLayout()
        Me.SuspendLayout()
        '
        'btn_KolorZnacznikaNetto
        '
        Me.btn_KolorZnacznikaNetto.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btn_KolorZnacznikaNetto.BackColor = System.Drawing.Color.Transparent
        Me.btn_KolorZnacznikaNetto.Checked = True
        Me.btn_KolorZnacznikaNetto.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        resources.ApplyResources(Me.btn_KolorZnacznikaNetto, "btn_KolorZnacznikaNetto")
        Me.btn_KolorZnacznikaNetto.Name = "btn_KolorZnacznikaNetto"
        Me.btn_KolorZnacznikaNetto.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor()
        Me.btn_KolorZnacznikaNetto.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        '
        'L2
        '
        resources.ApplyResources(Me.L2, "L2")
        Me.L2.BackColor = System.Drawing.Color.Green
        '
        '
        '
        Me.L2.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.L2.Name = "L2"
        Me.L2.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.L2.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'L1
        '
        resources.ApplyResources(Me.L1, "L1")
        Me.L1.BackColor = System.Drawing.Color.Green
        '
        '
        '
        Me.L1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.L1.Name = "L1"
        Me.L1.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.L1.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'tlp1
        '
        resources.ApplyResources(Me.tlp1, "tlp1")
        Me.tlp1.Controls.Add(Me.sb_NETTO, 0, 0)
        Me.tlp1.Controls.Add(Me.GroupPanel1, 0, 4)
        Me.tlp1.Controls.Add(Me.gp1, 0, 1)
        Me.tlp1.Controls.Add(Me.GroupPanel2, 0, 3)
        Me.tlp1.Controls.Add(Me.tlp2, 0, 5)
        Me.tlp1.Name = "tlp1"
        '
        'sb_NETTO
        '
        '
        '
        '
        Me.sb_NETTO.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.sb_NETTO.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.sb_NETTO, "sb_NETTO")
        Me.sb_NETTO.Name = "sb_NETTO"
        Me.sb_NETTO.ReadOnlyMarkerColor = System.Drawing.Color.Empty
        Me.sb_NETTO.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        '
        'GroupPanel1
        '
        Me.GroupPanel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(242, Byte), Integer))
        Me.GroupPanel1.CanvasColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(242, Byte), Integer))
        Me.GroupPanel1.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.GroupPanel1.Controls.Add(Me.TableLayoutPanel1)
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
        'TableLayoutPanel1
        '
        resources.ApplyResources(Me.TableLayoutPanel1, "TableLayoutPanel1")
        Me.TableLayoutPanel1.Controls.Add(Me.Sb_NaArkuszuPierwszymN, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.tlp_strony, 0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        '
        'Sb_NaArkuszuPierwszymN
        '
        '
        '
        '
        Me.Sb_NaArkuszuPierwszymN.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.Sb_NaArkuszuPierwszymN.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.Sb_NaArkuszuPierwszymN, "Sb_NaArkuszuPierwszymN")
        Me.Sb_NaArkuszuPierwszymN.Name = "Sb_NaArkuszuPierwszymN"
        Me.Sb_NaArkuszuPierwszymN.ReadOnlyMarkerColor = System.Drawing.Color.Empty
        Me.Sb_NaArkuszuPierwszymN.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        '
        'tlp_strony
        '
        resources.ApplyResources(Me.tlp_strony, "tlp_strony")
        Me.tlp_strony.Controls.Add(Me.RB_ZNP, 3, 0)
        Me.tlp_strony.Controls.Add(Me.RB_ZNNP, 2, 0)
        Me.tlp_strony.Controls.Add(Me.RB_ZNAll, 1, 0)
        Me.tlp_strony.Name = "tlp_strony"
        '
        'RB_ZNP
        '
        resources.ApplyResources(Me.RB_ZNP, "RB_ZNP")
        '
        '
        '
        Me.RB_ZNP.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.RB_ZNP.CheckBoxStyle = DevComponents.DotNetBar.eCheckBoxStyle.RadioButton
        Me.RB_ZNP.Name = "RB_ZNP"
        Me.RB_ZNP.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        '
        'RB_ZNNP
        '
        resources.ApplyResources(Me.RB_ZNNP, "RB_ZNNP")
        '
        '
        '
        Me.RB_ZNNP.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.RB_ZNNP.CheckBoxStyle = DevComponents.DotNetBar.eCheckBoxStyle.RadioButton
        Me.RB_ZNNP.Name = "RB_ZNNP"
        Me.RB_ZNNP.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        '
        'RB_ZNAll
        '
        resources.ApplyResources(Me.RB_ZNAll, "RB_ZNAll")
        '
        '
        '
        Me.RB_ZNAll.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.RB_ZNAll.CheckBoxStyle = DevComponents.DotNetBar.eCheckBoxStyle.RadioButton
        Me.RB_ZNAll.Checked = True
        Me.RB_ZNAll.CheckState = System.Windows.Forms.CheckState.Checked
        Me.RB_ZNAll.CheckValue = "Y"
        Me.RB_ZNAll.Name = "RB_ZNAll"
        Me.RB_ZNAll.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        '
        'gp1
        '
        Me.gp1.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(242, Byte), Integer))
        Me.gp1.CanvasColor = System.Drawing.Color.FromArgb(CType(CType(45, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(48, Byte), Integer))
        Me.gp1.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.gp1.Controls.Add(Me.tlp3)
        Me.gp1.DisabledBackColor = System.Drawing.Color.Empty
        resources.ApplyResources(Me.gp1, "gp1")
        Me.gp1.DrawTitleBox = False
        Me.gp1.Name = "gp1"
        '
        '
        '
        Me.gp1.Style.BackColorGradientAngle = 90
        Me.gp1.Style.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.gp1.Style.BorderBottomWidth = 1
        Me.gp1.Style.BorderColor = System.Drawing.Color.Gray
        Me.gp1.Style.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.gp1.Style.BorderLeftWidth = 1
        Me.gp1.Style.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.gp1.Style.BorderRightWidth = 1
        Me.gp1.Style.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.gp1.Style.BorderTopWidth = 1
        Me.gp1.Style.CornerDiameter = 4
        Me.gp1.Style.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.gp1.Style.TextAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Center
        Me.gp1.Style.TextColor = System.Drawing.Color.Gray
        Me.gp1.Style.TextLineAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Near
        '
        '
        '
        Me.gp1.StyleMouseDown.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        '
        '
        Me.gp1.StyleMouseOver.BorderColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(130, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.gp1.StyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        'tlp3
        '
        resources.ApplyResources(Me.tlp3, "tlp3")
        Me.tlp3.Controls.Add(Me.SwitchNettoCenter, 0, 2)
        Me.tlp3.Controls.Add(Me.tlp4, 0, 0)
        Me.tlp3.Controls.Add(Me.btn_KolorZnacznikaNetto, 0, 1)
        Me.tlp3.Name = "tlp3"
        '
        'sb_ZaznaczSrodekNetto
        '
        '
        '
        '
        Me.SwitchNettoCenter.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.SwitchNettoCenter.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.SwitchNettoCenter, "SwitchNettoCenter")
        Me.SwitchNettoCenter.Name = "SwitchNettoCenter"
        Me.SwitchNettoCenter.ReadOnlyMarkerColor = System.Drawing.Color.Empty
        Me.SwitchNettoCenter.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        '
        'tlp4
        '
        resources.ApplyResources(Me.tlp4, "tlp4")
        Me.tlp4.Controls.Add(Me.L1, 1, 0)
        Me.tlp4.Controls.Add(Me.nud_ZnacznikiNettoDlugoscLP, 2, 0)
        Me.tlp4.Controls.Add(Me.nud_ZnacznikiNettoGrubosc, 2, 3)
        Me.tlp4.Controls.Add(Me.nud_ZnacznikiNettoDlugoscGD, 2, 2)
        Me.tlp4.Controls.Add(Me.LabelX1, 1, 3)
        Me.tlp4.Controls.Add(Me.L2, 1, 2)
        Me.tlp4.Controls.Add(Me.sb_LPrGD, 2, 1)
        Me.tlp4.Name = "tlp4"
        '
        'nud_ZnacznikiNettoDlugoscLP
        '
        resources.ApplyResources(Me.nud_ZnacznikiNettoDlugoscLP, "nud_ZnacznikiNettoDlugoscLP")
        Me.nud_ZnacznikiNettoDlugoscLP.Maximum = New Decimal(New Integer() {2147483647, 0, 0, 0})
        Me.nud_ZnacznikiNettoDlugoscLP.Name = "nud_ZnacznikiNettoDlugoscLP"
        Me.nud_ZnacznikiNettoDlugoscLP.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'nud_ZnacznikiNettoGrubosc
        '
        Me.nud_ZnacznikiNettoGrubosc.DecimalPlaces = 2
        resources.ApplyResources(Me.nud_ZnacznikiNettoGrubosc, "nud_ZnacznikiNettoGrubosc")
        Me.nud_ZnacznikiNettoGrubosc.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.nud_ZnacznikiNettoGrubosc.Minimum = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.nud_ZnacznikiNettoGrubosc.Name = "nud_ZnacznikiNettoGrubosc"
        Me.nud_ZnacznikiNettoGrubosc.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'nud_ZnacznikiNettoDlugoscGD
        '
        resources.ApplyResources(Me.nud_ZnacznikiNettoDlugoscGD, "nud_ZnacznikiNettoDlugoscGD")
        Me.nud_ZnacznikiNettoDlugoscGD.Maximum = New Decimal(New Integer() {2147483647, 0, 0, 0})
        Me.nud_ZnacznikiNettoDlugoscGD.Name = "nud_ZnacznikiNettoDlugoscGD"
        Me.nud_ZnacznikiNettoDlugoscGD.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'LabelX1
        '
        resources.ApplyResources(Me.LabelX1, "LabelX1")
        Me.LabelX1.BackColor = System.Drawing.Color.Green
        '
        '
        '
        Me.LabelX1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX1.Name = "LabelX1"
        Me.LabelX1.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.LabelX1.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'sb_LPrGD
        '
        '
        '
        '
        Me.sb_LPrGD.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.sb_LPrGD.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.sb_LPrGD, "sb_LPrGD")
        Me.sb_LPrGD.Name = "sb_LPrGD"
        Me.sb_LPrGD.ReadOnlyMarkerColor = System.Drawing.Color.Empty
        Me.sb_LPrGD.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.sb_LPrGD.SwitchWidth = 14
        '
        'GroupPanel2
        '
        Me.GroupPanel2.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(242, Byte), Integer))
        Me.GroupPanel2.CanvasColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(242, Byte), Integer))
        Me.GroupPanel2.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.GroupPanel2.Controls.Add(Me.TLP_NaroznikiNetto)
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
        'TLP_NaroznikiNetto
        '
        resources.ApplyResources(Me.TLP_NaroznikiNetto, "TLP_NaroznikiNetto")
        Me.TLP_NaroznikiNetto.Controls.Add(Me.SwitchNettoCorners, 0, 0)
        Me.TLP_NaroznikiNetto.Controls.Add(Me.tlp_ZaznaczNarozniki, 0, 1)
        Me.TLP_NaroznikiNetto.Controls.Add(Me.Tlp_Narozniki, 0, 2)
        Me.TLP_NaroznikiNetto.Name = "TLP_NaroznikiNetto"
        '
        'sb_ZaznaczNaroznikiN
        '
        '
        '
        '
        Me.SwitchNettoCorners.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.SwitchNettoCorners.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.SwitchNettoCorners, "SwitchNettoCorners")
        Me.SwitchNettoCorners.Name = "SwitchNettoCorners"
        Me.SwitchNettoCorners.ReadOnlyMarkerColor = System.Drawing.Color.Empty
        Me.SwitchNettoCorners.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        '
        'tlp_ZaznaczNarozniki
        '
        resources.ApplyResources(Me.tlp_ZaznaczNarozniki, "tlp_ZaznaczNarozniki")
        Me.tlp_ZaznaczNarozniki.Controls.Add(Me.nud_NettoDlugoscKreskiNaroznej, 2, 0)
        Me.tlp_ZaznaczNarozniki.Controls.Add(Me.LabelX2, 1, 0)
        Me.tlp_ZaznaczNarozniki.Name = "tlp_ZaznaczNarozniki"
        '
        'nud_NettoDlugoscKreskiNaroznej
        '
        Me.nud_NettoDlugoscKreskiNaroznej.DecimalPlaces = 1
        resources.ApplyResources(Me.nud_NettoDlugoscKreskiNaroznej, "nud_NettoDlugoscKreskiNaroznej")
        Me.nud_NettoDlugoscKreskiNaroznej.Maximum = New Decimal(New Integer() {2147483647, 0, 0, 0})
        Me.nud_NettoDlugoscKreskiNaroznej.Minimum = New Decimal(New Integer() {1, 0, 0, 196608})
        Me.nud_NettoDlugoscKreskiNaroznej.Name = "nud_NettoDlugoscKreskiNaroznej"
        Me.ToolTip1.SetToolTip(Me.nud_NettoDlugoscKreskiNaroznej, resources.GetString("nud_NettoDlugoscKreskiNaroznej.ToolTip"))
        Me.nud_NettoDlugoscKreskiNaroznej.Value = New Decimal(New Integer() {3, 0, 0, 0})
        '
        'LabelX2
        '
        resources.ApplyResources(Me.LabelX2, "LabelX2")
        '
        '
        '
        Me.LabelX2.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX2.ForeColor = System.Drawing.Color.Black
        Me.LabelX2.Name = "LabelX2"
        Me.LabelX2.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'Tlp_Narozniki
        '
        resources.ApplyResources(Me.Tlp_Narozniki, "Tlp_Narozniki")
        Me.Tlp_Narozniki.Controls.Add(Me.LabelX3, 1, 0)
        Me.Tlp_Narozniki.Controls.Add(Me.chb_NettoNaroznikPD, 5, 0)
        Me.Tlp_Narozniki.Controls.Add(Me.chb_NettoNaroznikPG, 3, 0)
        Me.Tlp_Narozniki.Controls.Add(Me.chb_NettoNaroznikLG, 2, 0)
        Me.Tlp_Narozniki.Controls.Add(Me.chb_NettoNaroznikLD, 4, 0)
        Me.Tlp_Narozniki.Name = "Tlp_Narozniki"
        '
        'LabelX3
        '
        resources.ApplyResources(Me.LabelX3, "LabelX3")
        '
        '
        '
        Me.LabelX3.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX3.ForeColor = System.Drawing.Color.Black
        Me.LabelX3.Name = "LabelX3"
        Me.LabelX3.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'chb_NettoNaroznikPD
        '
        resources.ApplyResources(Me.chb_NettoNaroznikPD, "chb_NettoNaroznikPD")
        '
        '
        '
        Me.chb_NettoNaroznikPD.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.chb_NettoNaroznikPD.Checked = True
        Me.chb_NettoNaroznikPD.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chb_NettoNaroznikPD.CheckValue = "Y"
        Me.chb_NettoNaroznikPD.FocusCuesEnabled = False
        Me.chb_NettoNaroznikPD.Name = "chb_NettoNaroznikPD"
        Me.chb_NettoNaroznikPD.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        '
        'chb_NettoNaroznikPG
        '
        resources.ApplyResources(Me.chb_NettoNaroznikPG, "chb_NettoNaroznikPG")
        '
        '
        '
        Me.chb_NettoNaroznikPG.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.chb_NettoNaroznikPG.Checked = True
        Me.chb_NettoNaroznikPG.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chb_NettoNaroznikPG.CheckValue = "Y"
        Me.chb_NettoNaroznikPG.FocusCuesEnabled = False
        Me.chb_NettoNaroznikPG.Name = "chb_NettoNaroznikPG"
        Me.chb_NettoNaroznikPG.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        '
        'chb_NettoNaroznikLG
        '
        resources.ApplyResources(Me.chb_NettoNaroznikLG, "chb_NettoNaroznikLG")
        '
        '
        '
        Me.chb_NettoNaroznikLG.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.chb_NettoNaroznikLG.Checked = True
        Me.chb_NettoNaroznikLG.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chb_NettoNaroznikLG.CheckValue = "Y"
        Me.chb_NettoNaroznikLG.FocusCuesEnabled = False
        Me.chb_NettoNaroznikLG.Name = "chb_NettoNaroznikLG"
        Me.chb_NettoNaroznikLG.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        '
        'chb_NettoNaroznikLD
        '
        resources.ApplyResources(Me.chb_NettoNaroznikLD, "chb_NettoNaroznikLD")
        '
        '
        '
        Me.chb_NettoNaroznikLD.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.chb_NettoNaroznikLD.Checked = True
        Me.chb_NettoNaroznikLD.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chb_NettoNaroznikLD.CheckValue = "Y"
        Me.chb_NettoNaroznikLD.FocusCuesEnabled = False
        Me.chb_NettoNaroznikLD.Name = "chb_NettoNaroznikLD"
        Me.chb_NettoNaroznikLD.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        '
        'tlp2
        '
        resources.ApplyResources(Me.tlp2, "tlp2")
        Me.tlp2.Controls.Add(Me.btn_Anuluj, 0, 0)
        Me.tlp2.Controls.Add(Me.btn_OK, 1, 0)
        Me.tlp2.Name = "tlp2"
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
        Me.btn_Anuluj.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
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
        Me.btn_OK.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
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
        'Znaczniki_Netto
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BottomLeftCornerSize = 0
        Me.BottomRightCornerSize = 0
        Me.CancelButton = Me.btn_Anuluj
        Me.CaptionFont = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.tlp1)
        Me.DoubleBuffered = True
        Me.ForeColor = System.Drawing.Color.Transparent
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Znaczniki_Netto"
        Me.RenderFormIcon = False
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.TopLeftCornerSize = 0
        Me.TopRightCornerSize = 0
        Me.tlp1.ResumeLayout(False)
        Me.GroupPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.tlp_strony.ResumeLayout(False)
        Me.tlp_strony.PerformLayout()
        Me.gp1.ResumeLayout(False)
        Me.tlp3.ResumeLayout(False)
        Me.tlp4.ResumeLayout(False)
        Me.tlp4.PerformLayout()
        CType(Me.nud_ZnacznikiNettoDlugoscLP, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nud_ZnacznikiNettoGrubosc, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nud_ZnacznikiNettoDlugoscGD, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupPanel2.ResumeLayout(False)
        Me.TLP_NaroznikiNetto.ResumeLayout(False)
        Me.tlp_ZaznaczNarozniki.ResumeLayout(False)
        Me.tlp_ZaznaczNarozniki.PerformLayout()
        CType(Me.nud_NettoDlugoscKreskiNaroznej, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Tlp_Narozniki.ResumeLayout(False)
        Me.Tlp_Narozniki.PerformLayout()
        Me.tlp2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents L1 As DevComponents.DotNetBar.LabelX
    Friend WithEvents L2 As DevComponents.DotNetBar.LabelX
    Friend WithEvents btn_KolorZnacznikaNetto As DevComponents.DotNetBar.ButtonX
    Friend WithEvents tlp1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents gp1 As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents tlp3 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents tlp4 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents SwitchNettoCenter As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents sb_NETTO As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents SwitchNettoCorners As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents nud_ZnacznikiNettoDlugoscLP As System.Windows.Forms.NumericUpDown
    Friend WithEvents nud_ZnacznikiNettoGrubosc As System.Windows.Forms.NumericUpDown
    Friend WithEvents nud_ZnacznikiNettoDlugoscGD As System.Windows.Forms.NumericUpDown
    Friend WithEvents LabelX1 As DevComponents.DotNetBar.LabelX
    Friend WithEvents sb_LPrGD As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents GroupPanel1 As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents tlp_strony As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents RB_ZNP As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents RB_ZNNP As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents RB_ZNAll As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents tlp2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents btn_Anuluj As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btn_OK As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btn_ZapiszDomyslne As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Sb_NaArkuszuPierwszymN As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents GroupPanel2 As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents TLP_NaroznikiNetto As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents tlp_ZaznaczNarozniki As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents nud_NettoDlugoscKreskiNaroznej As System.Windows.Forms.NumericUpDown
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents LabelX2 As DevComponents.DotNetBar.LabelX
    Friend WithEvents Tlp_Narozniki As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents chb_NettoNaroznikPD As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents chb_NettoNaroznikPG As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents chb_NettoNaroznikLG As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents chb_NettoNaroznikLD As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents LabelX3 As DevComponents.DotNetBar.LabelX
End Class
End Namespace
