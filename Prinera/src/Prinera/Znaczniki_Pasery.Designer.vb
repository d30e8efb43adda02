Namespace Prinera
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class Znaczniki_Pasery
    Inherits DevComponents.DotNetBar.Office2007Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents LinkLabel As DevComponents.DotNetBar.LabelX
    Friend WithEvents SpacingPanel As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents ShortSideLabel As DevComponents.DotNetBar.LabelX
    Friend WithEvents ThicknessLabel As DevComponents.DotNetBar.LabelX
    Friend WithEvents DiameterLabel As DevComponents.DotNetBar.LabelX
    Friend WithEvents LongSideLabel As DevComponents.DotNetBar.LabelX
    Friend WithEvents SpacingGrid As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents CustomDistancePanel As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents nud_OdlegloscPaserowWlasna As DevComponents.Editors.IntegerInput
    Friend WithEvents CustomDistanceGrid As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents PresetPanel As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents btn_Paser3 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btn_Paser2 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btn_Paser1 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents sb_OdlegloscPaserowWlasna As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents sb_PaseryPRZYRogach As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents ContentGrid As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents PresetGrid As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents ButtonGrid As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents btn_Anuluj As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btn_OK As DevComponents.DotNetBar.ButtonX
    Friend WithEvents sb_PASERY As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents MainGrid As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents SpacingLayout As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents sb_PaseryNarozneIKrawedziowe As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents CornerGrid As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents btn_ZapiszDomyslne As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents nud_PaserySrednica As System.Windows.Forms.NumericUpDown
    Friend WithEvents nud_PaseryShortBok As System.Windows.Forms.NumericUpDown
    Friend WithEvents nud_PaseryLongBok As System.Windows.Forms.NumericUpDown
    Friend WithEvents nud_PaseryGrubosc As System.Windows.Forms.NumericUpDown
    Friend WithEvents ContextMenuBar2 As DevComponents.DotNetBar.ContextMenuBar
    Friend WithEvents btn_DefiniujKolor As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ButtonItem1 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents PictureBox1 As PictureBox

    Dim components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Znaczniki_Pasery))
        Me.LinkLabel = New DevComponents.DotNetBar.LabelX()
        Me.SpacingPanel = New DevComponents.DotNetBar.Controls.GroupPanel()
        Me.SpacingLayout = New System.Windows.Forms.TableLayoutPanel()
        Me.SpacingGrid = New System.Windows.Forms.TableLayoutPanel()
        Me.nud_PaseryGrubosc = New System.Windows.Forms.NumericUpDown()
        Me.nud_PaseryShortBok = New System.Windows.Forms.NumericUpDown()
        Me.nud_PaseryLongBok = New System.Windows.Forms.NumericUpDown()
        Me.nud_PaserySrednica = New System.Windows.Forms.NumericUpDown()
        Me.DiameterLabel = New DevComponents.DotNetBar.LabelX()
        Me.ThicknessLabel = New DevComponents.DotNetBar.LabelX()
        Me.LongSideLabel = New DevComponents.DotNetBar.LabelX()
        Me.ShortSideLabel = New DevComponents.DotNetBar.LabelX()
        Me.sb_PaseryNarozneIKrawedziowe = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.CustomDistancePanel = New DevComponents.DotNetBar.Controls.GroupPanel()
        Me.CustomDistanceGrid = New System.Windows.Forms.TableLayoutPanel()
        Me.sb_OdlegloscPaserowWlasna = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.nud_OdlegloscPaserowWlasna = New DevComponents.Editors.IntegerInput()
        Me.PresetPanel = New DevComponents.DotNetBar.Controls.GroupPanel()
        Me.PresetGrid = New System.Windows.Forms.TableLayoutPanel()
        Me.btn_Paser3 = New DevComponents.DotNetBar.ButtonX()
        Me.btn_Paser2 = New DevComponents.DotNetBar.ButtonX()
        Me.btn_Paser1 = New DevComponents.DotNetBar.ButtonX()
        Me.sb_PaseryPRZYRogach = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.ContentGrid = New System.Windows.Forms.TableLayoutPanel()
        Me.CornerGrid = New System.Windows.Forms.TableLayoutPanel()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.ButtonGrid = New System.Windows.Forms.TableLayoutPanel()
        Me.btn_Anuluj = New DevComponents.DotNetBar.ButtonX()
        Me.btn_OK = New DevComponents.DotNetBar.ButtonX()
        Me.btn_ZapiszDomyslne = New DevComponents.DotNetBar.ButtonItem()
        Me.sb_PASERY = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.MainGrid = New System.Windows.Forms.TableLayoutPanel()
        Me.ContextMenuBar2 = New DevComponents.DotNetBar.ContextMenuBar()
        Me.btn_DefiniujKolor = New DevComponents.DotNetBar.ButtonItem()
        Me.ButtonItem1 = New DevComponents.DotNetBar.ButtonItem()
        Me.SpacingPanel.SuspendLayout()
        Me.SpacingLayout.SuspendLayout()
        Me.SpacingGrid.SuspendLayout()
        CType(Me.nud_PaseryGrubosc, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nud_PaseryShortBok, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nud_PaseryLongBok, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nud_PaserySrednica, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.CustomDistancePanel.SuspendLayout()
        Me.CustomDistanceGrid.SuspendLayout()
        CType(Me.nud_OdlegloscPaserowWlasna, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PresetPanel.SuspendLayout()
        Me.PresetGrid.SuspendLayout()
        Me.ContentGrid.SuspendLayout()
        Me.CornerGrid.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ButtonGrid.SuspendLayout()
        Me.MainGrid.SuspendLayout()
        CType(Me.ContextMenuBar2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'LinkLabel
        '
        resources.ApplyResources(Me.LinkLabel, "L6")
        '
        '
        '
        Me.LinkLabel.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LinkLabel.Cursor = System.Windows.Forms.Cursors.Hand
        Me.LinkLabel.ForeColor = System.Drawing.Color.Gray
        Me.LinkLabel.Name = "L6"
        Me.LinkLabel.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        '
        'SpacingPanel
        '
        Me.SpacingPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(45, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(48, Byte), Integer))
        '
        '
        '
        Me.SpacingPanel.CanvasColor = System.Drawing.Color.FromArgb(CType(CType(45, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(48, Byte), Integer))
        Me.SpacingPanel.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.SpacingPanel.Controls.Add(Me.SpacingLayout)
        Me.SpacingPanel.DisabledBackColor = System.Drawing.Color.Empty
        resources.ApplyResources(Me.SpacingPanel, "gp2")
        Me.SpacingPanel.DrawTitleBox = False
        Me.SpacingPanel.Name = "gp2"
        '
        '
        '
        Me.SpacingPanel.Style.BackColorGradientAngle = 90
        Me.SpacingPanel.Style.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.SpacingPanel.Style.BorderBottomWidth = 1
        Me.SpacingPanel.Style.BorderColor = System.Drawing.Color.Gray
        Me.SpacingPanel.Style.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.SpacingPanel.Style.BorderLeftWidth = 1
        Me.SpacingPanel.Style.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.SpacingPanel.Style.BorderRightWidth = 1
        Me.SpacingPanel.Style.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.SpacingPanel.Style.BorderTopWidth = 1
        Me.SpacingPanel.Style.CornerDiameter = 4
        Me.SpacingPanel.Style.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.SpacingPanel.Style.TextAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Center
        Me.SpacingPanel.Style.TextColor = System.Drawing.Color.Gray
        Me.SpacingPanel.Style.TextLineAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Near
        '
        '
        '
        Me.SpacingPanel.StyleMouseDown.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        '
        '
        Me.SpacingPanel.StyleMouseOver.BorderColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(130, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.SpacingPanel.StyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        'SpacingLayout
        '
        resources.ApplyResources(Me.SpacingLayout, "tlp8")
        Me.SpacingLayout.Controls.Add(Me.SpacingGrid, 0, 0)
        Me.SpacingLayout.Controls.Add(Me.sb_PaseryNarozneIKrawedziowe, 0, 1)
        Me.SpacingLayout.Name = "tlp8"
        '
        'SpacingGrid
        '
        resources.ApplyResources(Me.SpacingGrid, "tlp7")
        Me.SpacingGrid.Controls.Add(Me.nud_PaseryGrubosc, 2, 1)
        Me.SpacingGrid.Controls.Add(Me.nud_PaseryShortBok, 4, 1)
        Me.SpacingGrid.Controls.Add(Me.nud_PaseryLongBok, 4, 0)
        Me.SpacingGrid.Controls.Add(Me.nud_PaserySrednica, 2, 0)
        Me.SpacingGrid.Controls.Add(Me.DiameterLabel, 1, 0)
        Me.SpacingGrid.Controls.Add(Me.ThicknessLabel, 1, 1)
        Me.SpacingGrid.Controls.Add(Me.LongSideLabel, 3, 0)
        Me.SpacingGrid.Controls.Add(Me.ShortSideLabel, 3, 1)
        Me.SpacingGrid.Name = "tlp7"
        '
        'nud_PaseryGrubosc
        '
        Me.nud_PaseryGrubosc.DecimalPlaces = 2
        Me.nud_PaseryGrubosc.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        resources.ApplyResources(Me.nud_PaseryGrubosc, "nud_PaseryGrubosc")
        Me.nud_PaseryGrubosc.Minimum = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.nud_PaseryGrubosc.Name = "nud_PaseryGrubosc"
        Me.nud_PaseryGrubosc.Value = New Decimal(New Integer() {3, 0, 0, 131072})
        '
        'nud_PaseryShortBok
        '
        resources.ApplyResources(Me.nud_PaseryShortBok, "nud_PaseryShortBok")
        Me.nud_PaseryShortBok.Maximum = New Decimal(New Integer() {2147483647, 0, 0, 0})
        Me.nud_PaseryShortBok.Name = "nud_PaseryShortBok"
        '
        'nud_PaseryLongBok
        '
        resources.ApplyResources(Me.nud_PaseryLongBok, "nud_PaseryLongBok")
        Me.nud_PaseryLongBok.Maximum = New Decimal(New Integer() {2147483647, 0, 0, 0})
        Me.nud_PaseryLongBok.Name = "nud_PaseryLongBok"
        '
        'nud_PaserySrednica
        '
        resources.ApplyResources(Me.nud_PaserySrednica, "nud_PaserySrednica")
        Me.nud_PaserySrednica.Maximum = New Decimal(New Integer() {2147483647, 0, 0, 0})
        Me.nud_PaserySrednica.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nud_PaserySrednica.Name = "nud_PaserySrednica"
        Me.nud_PaserySrednica.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'DiameterLabel
        '
        resources.ApplyResources(Me.DiameterLabel, "L1")
        '
        '
        '
        Me.DiameterLabel.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.DiameterLabel.ForeColor = System.Drawing.Color.Black
        Me.DiameterLabel.Name = "L1"
        Me.DiameterLabel.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.DiameterLabel.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'ThicknessLabel
        '
        resources.ApplyResources(Me.ThicknessLabel, "L2")
        '
        '
        '
        Me.ThicknessLabel.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ThicknessLabel.ForeColor = System.Drawing.Color.Black
        Me.ThicknessLabel.Name = "L2"
        Me.ThicknessLabel.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ThicknessLabel.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'LongSideLabel
        '
        resources.ApplyResources(Me.LongSideLabel, "L3")
        '
        '
        '
        Me.LongSideLabel.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LongSideLabel.ForeColor = System.Drawing.Color.Black
        Me.LongSideLabel.Name = "L3"
        Me.LongSideLabel.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.LongSideLabel.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'ShortSideLabel
        '
        resources.ApplyResources(Me.ShortSideLabel, "L4")
        '
        '
        '
        Me.ShortSideLabel.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ShortSideLabel.ForeColor = System.Drawing.Color.Black
        Me.ShortSideLabel.Name = "L4"
        Me.ShortSideLabel.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ShortSideLabel.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'sb_PaseryNarozneIKrawedziowe
        '
        '
        '
        '
        Me.sb_PaseryNarozneIKrawedziowe.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.sb_PaseryNarozneIKrawedziowe.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.sb_PaseryNarozneIKrawedziowe, "sb_PaseryNarozneIKrawedziowe")
        Me.sb_PaseryNarozneIKrawedziowe.Name = "sb_PaseryNarozneIKrawedziowe"
        Me.sb_PaseryNarozneIKrawedziowe.ReadOnlyMarkerColor = System.Drawing.Color.Empty
        Me.sb_PaseryNarozneIKrawedziowe.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.sb_PaseryNarozneIKrawedziowe.SwitchWidth = 20
        '
        'CustomDistancePanel
        '
        Me.CustomDistancePanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(45, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(48, Byte), Integer))
        '
        '
        '
        Me.CustomDistancePanel.CanvasColor = System.Drawing.Color.FromArgb(CType(CType(45, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(48, Byte), Integer))
        Me.CustomDistancePanel.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.CustomDistancePanel.Controls.Add(Me.CustomDistanceGrid)
        Me.CustomDistancePanel.DisabledBackColor = System.Drawing.Color.Empty
        resources.ApplyResources(Me.CustomDistancePanel, "gp3")
        Me.CustomDistancePanel.DrawTitleBox = False
        Me.CustomDistancePanel.Name = "gp3"
        '
        '
        '
        Me.CustomDistancePanel.Style.BackColorGradientAngle = 90
        Me.CustomDistancePanel.Style.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.CustomDistancePanel.Style.BorderBottomWidth = 1
        Me.CustomDistancePanel.Style.BorderColor = System.Drawing.Color.Gray
        Me.CustomDistancePanel.Style.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.CustomDistancePanel.Style.BorderLeftWidth = 1
        Me.CustomDistancePanel.Style.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.CustomDistancePanel.Style.BorderRightWidth = 1
        Me.CustomDistancePanel.Style.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.CustomDistancePanel.Style.BorderTopWidth = 1
        Me.CustomDistancePanel.Style.CornerDiameter = 4
        Me.CustomDistancePanel.Style.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.CustomDistancePanel.Style.TextAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Center
        Me.CustomDistancePanel.Style.TextColor = System.Drawing.Color.Gray
        Me.CustomDistancePanel.Style.TextLineAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Near
        '
        '
        '
        Me.CustomDistancePanel.StyleMouseDown.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        '
        '
        Me.CustomDistancePanel.StyleMouseOver.BorderColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(130, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.CustomDistancePanel.StyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        'CustomDistanceGrid
        '
        resources.ApplyResources(Me.CustomDistanceGrid, "tlp11")
        Me.CustomDistanceGrid.Controls.Add(Me.sb_OdlegloscPaserowWlasna, 0, 0)
        Me.CustomDistanceGrid.Controls.Add(Me.nud_OdlegloscPaserowWlasna, 1, 0)
        Me.CustomDistanceGrid.Name = "tlp11"
        '
        'sb_OdlegloscPaserowWlasna
        '
        '
        '
        '
        Me.sb_OdlegloscPaserowWlasna.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.sb_OdlegloscPaserowWlasna.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.sb_OdlegloscPaserowWlasna, "sb_OdlegloscPaserowWlasna")
        Me.sb_OdlegloscPaserowWlasna.Name = "sb_OdlegloscPaserowWlasna"
        Me.sb_OdlegloscPaserowWlasna.ReadOnlyMarkerColor = System.Drawing.Color.Empty
        Me.sb_OdlegloscPaserowWlasna.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.sb_OdlegloscPaserowWlasna.SwitchWidth = 20
        '
        'nud_OdlegloscPaserowWlasna
        '
        '
        '
        '
        Me.nud_OdlegloscPaserowWlasna.BackgroundStyle.Class = ""
        Me.nud_OdlegloscPaserowWlasna.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        resources.ApplyResources(Me.nud_OdlegloscPaserowWlasna, "nud_OdlegloscPaserowWlasna")
        Me.nud_OdlegloscPaserowWlasna.MinValue = 1
        Me.nud_OdlegloscPaserowWlasna.Name = "nud_OdlegloscPaserowWlasna"
        Me.nud_OdlegloscPaserowWlasna.ShowUpDown = True
        Me.nud_OdlegloscPaserowWlasna.Value = 11
        '
        'PresetPanel
        '
        Me.PresetPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(45, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(48, Byte), Integer))
        '
        '
        '
        Me.PresetPanel.CanvasColor = System.Drawing.Color.FromArgb(CType(CType(45, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(48, Byte), Integer))
        Me.PresetPanel.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.PresetPanel.Controls.Add(Me.PresetGrid)
        Me.PresetPanel.DisabledBackColor = System.Drawing.Color.Empty
        resources.ApplyResources(Me.PresetPanel, "gp1")
        Me.PresetPanel.DrawTitleBox = False
        Me.PresetPanel.Name = "gp1"
        '
        '
        '
        Me.PresetPanel.Style.BackColorGradientAngle = 90
        Me.PresetPanel.Style.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.PresetPanel.Style.BorderBottomWidth = 1
        Me.PresetPanel.Style.BorderColor = System.Drawing.Color.Gray
        Me.PresetPanel.Style.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.PresetPanel.Style.BorderLeftWidth = 1
        Me.PresetPanel.Style.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.PresetPanel.Style.BorderRightWidth = 1
        Me.PresetPanel.Style.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.PresetPanel.Style.BorderTopWidth = 1
        Me.PresetPanel.Style.CornerDiameter = 4
        Me.PresetPanel.Style.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.PresetPanel.Style.TextAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Center
        Me.PresetPanel.Style.TextColor = System.Drawing.Color.Gray
        Me.PresetPanel.Style.TextLineAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Near
        '
        '
        '
        Me.PresetPanel.StyleMouseDown.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        '
        '
        Me.PresetPanel.StyleMouseOver.BorderColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(130, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.PresetPanel.StyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        'PresetGrid
        '
        resources.ApplyResources(Me.PresetGrid, "tlp4")
        Me.PresetGrid.Controls.Add(Me.btn_Paser3, 2, 0)
        Me.PresetGrid.Controls.Add(Me.btn_Paser2, 1, 0)
        Me.PresetGrid.Controls.Add(Me.btn_Paser1, 0, 0)
        Me.PresetGrid.Name = "tlp4"
        '
        'btn_Paser3
        '
        Me.btn_Paser3.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btn_Paser3.AntiAlias = True
        Me.btn_Paser3.AutoCheckOnClick = True
        Me.btn_Paser3.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.btn_Paser3.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btn_Paser3.DisabledImagesGrayScale = False
        resources.ApplyResources(Me.btn_Paser3, "btn_Paser3")
        Me.btn_Paser3.HotTrackingStyle = DevComponents.DotNetBar.eHotTrackingStyle.Image
        Me.btn_Paser3.Image = Global.My.Resources.Resources.paser3
        Me.btn_Paser3.ImagePosition = DevComponents.DotNetBar.eImagePosition.Top
        Me.btn_Paser3.ImageTextSpacing = 5
        Me.btn_Paser3.Name = "btn_Paser3"
        Me.btn_Paser3.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor()
        Me.btn_Paser3.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.btn_Paser3.SubItemsExpandWidth = 25
        '
        'btn_Paser2
        '
        Me.btn_Paser2.AccessibleRole = System.Windows.Forms.AccessibleRole.RadioButton
        Me.btn_Paser2.AntiAlias = True
        Me.btn_Paser2.AutoCheckOnClick = True
        Me.btn_Paser2.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.ContextMenuBar2.SetContextMenuEx(Me.btn_Paser2, Me.btn_DefiniujKolor)
        Me.btn_Paser2.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.btn_Paser2, "btn_Paser2")
        Me.btn_Paser2.HotTrackingStyle = DevComponents.DotNetBar.eHotTrackingStyle.Image
        Me.btn_Paser2.Image = Global.My.Resources.Resources.paser2
        Me.btn_Paser2.ImagePosition = DevComponents.DotNetBar.eImagePosition.Top
        Me.btn_Paser2.ImageTextSpacing = 5
        Me.btn_Paser2.Name = "btn_Paser2"
        Me.btn_Paser2.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.btn_Paser2.SubItemsExpandWidth = 0
        '
        'btn_Paser1
        '
        Me.btn_Paser1.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btn_Paser1.AntiAlias = True
        Me.btn_Paser1.AutoCheckOnClick = True
        Me.btn_Paser1.Checked = True
        Me.btn_Paser1.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.ContextMenuBar2.SetContextMenuEx(Me.btn_Paser1, Me.btn_DefiniujKolor)
        Me.btn_Paser1.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.btn_Paser1, "btn_Paser1")
        Me.btn_Paser1.HotTrackingStyle = DevComponents.DotNetBar.eHotTrackingStyle.Image
        Me.btn_Paser1.Image = Global.My.Resources.Resources.paser1
        Me.btn_Paser1.ImagePosition = DevComponents.DotNetBar.eImagePosition.Top
        Me.btn_Paser1.ImageTextSpacing = 5
        Me.btn_Paser1.Name = "btn_Paser1"
        Me.btn_Paser1.ShowSubItems = False
        Me.btn_Paser1.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.btn_Paser1.SubItemsExpandWidth = 25
        '
        'sb_PaseryPRZYRogach
        '
        '
        '
        '
        Me.sb_PaseryPRZYRogach.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.sb_PaseryPRZYRogach.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.sb_PaseryPRZYRogach, "sb_PaseryPRZYRogach")
        Me.sb_PaseryPRZYRogach.Name = "sb_PaseryPRZYRogach"
        Me.sb_PaseryPRZYRogach.ReadOnlyMarkerColor = System.Drawing.Color.Empty
        Me.sb_PaseryPRZYRogach.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.sb_PaseryPRZYRogach.SwitchWidth = 20
        '
        'ContentGrid
        '
        resources.ApplyResources(Me.ContentGrid, "tlp5")
        Me.ContentGrid.Controls.Add(Me.CornerGrid, 0, 6)
        Me.ContentGrid.Controls.Add(Me.LinkLabel, 0, 1)
        Me.ContentGrid.Controls.Add(Me.SpacingPanel, 0, 2)
        Me.ContentGrid.Controls.Add(Me.PresetPanel, 0, 0)
        Me.ContentGrid.Name = "tlp5"
        '
        'CornerGrid
        '
        resources.ApplyResources(Me.CornerGrid, "tlp12")
        Me.CornerGrid.Controls.Add(Me.PictureBox1, 0, 1)
        Me.CornerGrid.Controls.Add(Me.sb_PaseryPRZYRogach, 0, 0)
        Me.CornerGrid.Controls.Add(Me.CustomDistancePanel, 0, 2)
        Me.CornerGrid.Name = "tlp12"
        '
        'PictureBox1
        '
        resources.ApplyResources(Me.PictureBox1, "PictureBox1")
        Me.PictureBox1.Image = Global.My.Resources.Resources.PaseryWnaroznikach
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.TabStop = False
        '
        'ButtonGrid
        '
        resources.ApplyResources(Me.ButtonGrid, "tlp10")
        Me.ButtonGrid.Controls.Add(Me.btn_Anuluj, 0, 0)
        Me.ButtonGrid.Controls.Add(Me.btn_OK, 1, 0)
        Me.ButtonGrid.Name = "tlp10"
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
        'sb_PASERY
        '
        '
        '
        '
        Me.sb_PASERY.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.sb_PASERY.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.sb_PASERY, "sb_PASERY")
        Me.sb_PASERY.Name = "sb_PASERY"
        Me.sb_PASERY.ReadOnlyMarkerColor = System.Drawing.Color.Empty
        Me.sb_PASERY.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        '
        'MainGrid
        '
        resources.ApplyResources(Me.MainGrid, "tlp6")
        Me.MainGrid.Controls.Add(Me.ButtonGrid, 0, 2)
        Me.MainGrid.Controls.Add(Me.ContentGrid, 0, 1)
        Me.MainGrid.Controls.Add(Me.sb_PASERY, 0, 0)
        Me.MainGrid.Name = "tlp6"
        '
        'ContextMenuBar2
        '
        Me.ContextMenuBar2.AntiAlias = True
        resources.ApplyResources(Me.ContextMenuBar2, "ContextMenuBar2")
        Me.ContextMenuBar2.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.btn_DefiniujKolor})
        Me.ContextMenuBar2.Name = "ContextMenuBar2"
        Me.ContextMenuBar2.Stretch = True
        Me.ContextMenuBar2.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ContextMenuBar2.TabStop = False
        '
        'btn_DefiniujKolor
        '
        Me.btn_DefiniujKolor.AutoExpandOnClick = True
        Me.btn_DefiniujKolor.ColorTable = DevComponents.DotNetBar.eButtonColor.Flat
        Me.btn_DefiniujKolor.Name = "btn_DefiniujKolor"
        Me.btn_DefiniujKolor.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.ButtonItem1})
        resources.ApplyResources(Me.btn_DefiniujKolor, "btn_DefiniujKolor")
        '
        'ButtonItem1
        '
        Me.ButtonItem1.ColorTable = DevComponents.DotNetBar.eButtonColor.Flat
        Me.ButtonItem1.Name = "ButtonItem1"
        resources.ApplyResources(Me.ButtonItem1, "ButtonItem1")
        '
        'Znaczniki_Pasery
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BottomLeftCornerSize = 0
        Me.BottomRightCornerSize = 0
        Me.CancelButton = Me.btn_Anuluj
        Me.CaptionFont = New System.Drawing.Font("Arial", 9.0!)
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.ContextMenuBar2)
        Me.Controls.Add(Me.MainGrid)
        Me.DoubleBuffered = True
        Me.EnableGlass = True
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Znaczniki_Pasery"
        Me.ShowInTaskbar = False
        Me.TopLeftCornerSize = 0
        Me.TopRightCornerSize = 0
        Me.SpacingPanel.ResumeLayout(False)
        Me.SpacingLayout.ResumeLayout(False)
        Me.SpacingGrid.ResumeLayout(False)
        Me.SpacingGrid.PerformLayout()
        CType(Me.nud_PaseryGrubosc, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nud_PaseryShortBok, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nud_PaseryLongBok, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nud_PaserySrednica, System.ComponentModel.ISupportInitialize).EndInit()
        Me.CustomDistancePanel.ResumeLayout(False)
        Me.CustomDistanceGrid.ResumeLayout(False)
        CType(Me.nud_OdlegloscPaserowWlasna, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PresetPanel.ResumeLayout(False)
        Me.PresetGrid.ResumeLayout(False)
        Me.ContentGrid.ResumeLayout(False)
        Me.ContentGrid.PerformLayout()
        Me.CornerGrid.ResumeLayout(False)
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ButtonGrid.ResumeLayout(False)
        Me.MainGrid.ResumeLayout(False)
        CType(Me.ContextMenuBar2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
End Namespace
