Namespace Prinera
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CustomMarksDialog
    Inherits DevComponents.DotNetBar.Office2007Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CustomMarksDialog))
        Me.SuwakParzystyL = New DevComponents.DotNetBar.ButtonItem()
        Me.SliderParzystyL = New DevComponents.DotNetBar.SliderItem()
        Me.SuwakNieparzystyL = New DevComponents.DotNetBar.ButtonItem()
        Me.SliderNieparzystyL = New DevComponents.DotNetBar.SliderItem()
        Me.LabelX6 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX5 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX4 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX3 = New DevComponents.DotNetBar.LabelX()
        Me.OddRightVertical = New System.Windows.Forms.NumericUpDown()
        Me.OddLeftVertical = New System.Windows.Forms.NumericUpDown()
        Me.SliderNieparzystyP = New DevComponents.DotNetBar.SliderItem()
        Me.SuwakNieparzystyP = New DevComponents.DotNetBar.ButtonItem()
        Me.OddRightHorizontal = New System.Windows.Forms.NumericUpDown()
        Me.OddLeftHorizontal = New System.Windows.Forms.NumericUpDown()
        Me.LabelX1 = New DevComponents.DotNetBar.LabelX()
        Me.ContextMenuBar1 = New DevComponents.DotNetBar.ContextMenuBar()
        Me.SuwakParzystyP = New DevComponents.DotNetBar.ButtonItem()
        Me.SliderParzystyP = New DevComponents.DotNetBar.SliderItem()
        Me.EvenLeftVertical = New System.Windows.Forms.NumericUpDown()
        Me.EvenRightVertical = New System.Windows.Forms.NumericUpDown()
        Me.LabelX2 = New DevComponents.DotNetBar.LabelX()
        Me.sb_UNIWERSALNY = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.OddLeftSwitch = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.OddRightSwitch = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.EvenLeftSwitch = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.EvenRightSwitch = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.MainLayoutPanel = New System.Windows.Forms.TableLayoutPanel()
        Me.ButtonsLayoutPanel = New System.Windows.Forms.TableLayoutPanel()
        Me.btn_Anuluj = New DevComponents.DotNetBar.ButtonX()
        Me.btn_OK = New DevComponents.DotNetBar.ButtonX()
        Me.btn_ZapiszDomyslne = New DevComponents.DotNetBar.ButtonItem()
        Me.ValuesLayoutPanel = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel30 = New System.Windows.Forms.TableLayoutPanel()
        Me.EvenLeftHorizontal = New System.Windows.Forms.NumericUpDown()
        Me.EvenRightHorizontal = New System.Windows.Forms.NumericUpDown()
        Me.LabelX7 = New DevComponents.DotNetBar.LabelX()
        CType(Me.OddRightVertical, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.OddLeftVertical, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.OddRightHorizontal, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.OddLeftHorizontal, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ContextMenuBar1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EvenLeftVertical, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EvenRightVertical, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MainLayoutPanel.SuspendLayout()
        Me.ButtonsLayoutPanel.SuspendLayout()
        Me.ValuesLayoutPanel.SuspendLayout()
        Me.TableLayoutPanel30.SuspendLayout()
        CType(Me.EvenLeftHorizontal, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EvenRightHorizontal, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'SuwakParzystyL
        '
        Me.SuwakParzystyL.AutoExpandOnClick = True
        Me.SuwakParzystyL.Name = "SuwakParzystyL"
        Me.SuwakParzystyL.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.SliderParzystyL})
        resources.ApplyResources(Me.SuwakParzystyL, "SuwakParzystyL")
        '
        'SliderParzystyL
        '
        Me.SliderParzystyL.AutoCollapseOnClick = False
        Me.SliderParzystyL.LabelPosition = DevComponents.DotNetBar.eSliderLabelPosition.Top
        Me.SliderParzystyL.Name = "SliderParzystyL"
        Me.SliderParzystyL.TrackMarker = False
        Me.SliderParzystyL.Value = 0
        Me.SliderParzystyL.Width = 400
        '
        'SuwakNieparzystyL
        '
        Me.SuwakNieparzystyL.AutoExpandOnClick = True
        Me.SuwakNieparzystyL.Name = "SuwakNieparzystyL"
        Me.SuwakNieparzystyL.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.SliderNieparzystyL})
        resources.ApplyResources(Me.SuwakNieparzystyL, "SuwakNieparzystyL")
        '
        'SliderNieparzystyL
        '
        Me.SliderNieparzystyL.AutoCollapseOnClick = False
        Me.SliderNieparzystyL.LabelPosition = DevComponents.DotNetBar.eSliderLabelPosition.Top
        Me.SliderNieparzystyL.Name = "SliderNieparzystyL"
        Me.SliderNieparzystyL.TrackMarker = False
        Me.SliderNieparzystyL.Value = 0
        Me.SliderNieparzystyL.Width = 400
        '
        'LabelX6
        '
        Me.LabelX6.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.LabelX6.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        resources.ApplyResources(Me.LabelX6, "LabelX6")
        Me.LabelX6.Name = "LabelX6"
        Me.LabelX6.Style = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        Me.LabelX6.TextAlignment = System.Drawing.StringAlignment.Center
        '
        'LabelX5
        '
        Me.LabelX5.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.LabelX5.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        resources.ApplyResources(Me.LabelX5, "LabelX5")
        Me.LabelX5.Name = "LabelX5"
        Me.LabelX5.Style = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        Me.LabelX5.TextAlignment = System.Drawing.StringAlignment.Center
        '
        'LabelX4
        '
        Me.LabelX4.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.LabelX4.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        resources.ApplyResources(Me.LabelX4, "LabelX4")
        Me.LabelX4.Name = "LabelX4"
        Me.LabelX4.Style = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        Me.LabelX4.TextAlignment = System.Drawing.StringAlignment.Center
        '
        'LabelX3
        '
        Me.LabelX3.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.LabelX3.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        resources.ApplyResources(Me.LabelX3, "LabelX3")
        Me.LabelX3.Name = "LabelX3"
        Me.LabelX3.Style = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        Me.LabelX3.TextAlignment = System.Drawing.StringAlignment.Center
        '
        'OddRightVertical
        '
        Me.ContextMenuBar1.SetContextMenuEx(Me.OddRightVertical, Me.SuwakNieparzystyP)
        resources.ApplyResources(Me.OddRightVertical, "ii_1Rv")
        Me.OddRightVertical.Maximum = New Decimal(New Integer() {1000000, 0, 0, 0})
        Me.OddRightVertical.Name = "ii_1Rv"
        Me.OddRightVertical.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'OddLeftVertical
        '
        Me.ContextMenuBar1.SetContextMenuEx(Me.OddLeftVertical, Me.SuwakNieparzystyL)
        resources.ApplyResources(Me.OddLeftVertical, "ii_1Lv")
        Me.OddLeftVertical.Maximum = New Decimal(New Integer() {1000000, 0, 0, 0})
        Me.OddLeftVertical.Name = "ii_1Lv"
        Me.OddLeftVertical.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'SliderNieparzystyP
        '
        Me.SliderNieparzystyP.AutoCollapseOnClick = False
        Me.SliderNieparzystyP.LabelPosition = DevComponents.DotNetBar.eSliderLabelPosition.Top
        Me.SliderNieparzystyP.Name = "SliderNieparzystyP"
        Me.SliderNieparzystyP.TrackMarker = False
        Me.SliderNieparzystyP.Value = 0
        Me.SliderNieparzystyP.Width = 400
        '
        'SuwakNieparzystyP
        '
        Me.SuwakNieparzystyP.AutoExpandOnClick = True
        Me.SuwakNieparzystyP.Name = "SuwakNieparzystyP"
        Me.SuwakNieparzystyP.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.SliderNieparzystyP})
        resources.ApplyResources(Me.SuwakNieparzystyP, "SuwakNieparzystyP")
        '
        'OddRightHorizontal
        '
        resources.ApplyResources(Me.OddRightHorizontal, "ii_1Rh")
        Me.OddRightHorizontal.Maximum = New Decimal(New Integer() {1000000, 0, 0, 0})
        Me.OddRightHorizontal.Minimum = New Decimal(New Integer() {1000000, 0, 0, -2147483648})
        Me.OddRightHorizontal.Name = "ii_1Rh"
        Me.OddRightHorizontal.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'OddLeftHorizontal
        '
        resources.ApplyResources(Me.OddLeftHorizontal, "ii_1Lh")
        Me.OddLeftHorizontal.Maximum = New Decimal(New Integer() {1000000, 0, 0, 0})
        Me.OddLeftHorizontal.Minimum = New Decimal(New Integer() {1000000, 0, 0, -2147483648})
        Me.OddLeftHorizontal.Name = "ii_1Lh"
        Me.OddLeftHorizontal.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'LabelX1
        '
        Me.LabelX1.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.LabelX1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        resources.ApplyResources(Me.LabelX1, "LabelX1")
        Me.LabelX1.Name = "LabelX1"
        Me.LabelX1.Style = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        Me.LabelX1.TextAlignment = System.Drawing.StringAlignment.Center
        '
        'ContextMenuBar1
        '
        Me.ContextMenuBar1.AntiAlias = True
        resources.ApplyResources(Me.ContextMenuBar1, "ContextMenuBar1")
        Me.ContextMenuBar1.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.SuwakNieparzystyL, Me.SuwakParzystyL, Me.SuwakNieparzystyP, Me.SuwakParzystyP})
        Me.ContextMenuBar1.Name = "ContextMenuBar1"
        Me.ContextMenuBar1.Stretch = True
        Me.ContextMenuBar1.Style = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        Me.ContextMenuBar1.TabStop = False
        '
        'SuwakParzystyP
        '
        Me.SuwakParzystyP.AutoExpandOnClick = True
        Me.SuwakParzystyP.Name = "SuwakParzystyP"
        Me.SuwakParzystyP.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.SliderParzystyP})
        resources.ApplyResources(Me.SuwakParzystyP, "SuwakParzystyP")
        '
        'SliderParzystyP
        '
        Me.SliderParzystyP.AutoCollapseOnClick = False
        Me.SliderParzystyP.LabelPosition = DevComponents.DotNetBar.eSliderLabelPosition.Top
        Me.SliderParzystyP.Name = "SliderParzystyP"
        Me.SliderParzystyP.TrackMarker = False
        Me.SliderParzystyP.Value = 0
        Me.SliderParzystyP.Width = 400
        '
        'EvenLeftVertical
        '
        Me.ContextMenuBar1.SetContextMenuEx(Me.EvenLeftVertical, Me.SuwakParzystyL)
        resources.ApplyResources(Me.EvenLeftVertical, "ii_2Lv")
        Me.EvenLeftVertical.Maximum = New Decimal(New Integer() {1000000, 0, 0, 0})
        Me.EvenLeftVertical.Name = "ii_2Lv"
        Me.EvenLeftVertical.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'EvenRightVertical
        '
        Me.ContextMenuBar1.SetContextMenuEx(Me.EvenRightVertical, Me.SuwakParzystyP)
        resources.ApplyResources(Me.EvenRightVertical, "ii_2Rv")
        Me.EvenRightVertical.Maximum = New Decimal(New Integer() {1000000, 0, 0, 0})
        Me.EvenRightVertical.Name = "ii_2Rv"
        Me.EvenRightVertical.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'LabelX2
        '
        Me.LabelX2.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.LabelX2.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        resources.ApplyResources(Me.LabelX2, "LabelX2")
        Me.LabelX2.Name = "LabelX2"
        Me.LabelX2.Style = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        Me.LabelX2.TextAlignment = System.Drawing.StringAlignment.Center
        '
        'sb_UNIWERSALNY
        '
        '
        '
        '
        Me.sb_UNIWERSALNY.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.sb_UNIWERSALNY.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.sb_UNIWERSALNY, "sb_UNIWERSALNY")
        Me.sb_UNIWERSALNY.Name = "sb_UNIWERSALNY"
        Me.sb_UNIWERSALNY.ReadOnlyMarkerColor = System.Drawing.Color.Empty
        Me.sb_UNIWERSALNY.Style = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        '
        'OddLeftSwitch
        '
        Me.OddLeftSwitch.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.OddLeftSwitch.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.OddLeftSwitch.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.OddLeftSwitch, "sb_1L")
        Me.OddLeftSwitch.Name = "sb_1L"
        Me.OddLeftSwitch.ReadOnlyMarkerColor = System.Drawing.Color.Empty
        Me.OddLeftSwitch.Style = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        '
        'OddRightSwitch
        '
        Me.OddRightSwitch.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.OddRightSwitch.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.OddRightSwitch.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.OddRightSwitch, "sb_1R")
        Me.OddRightSwitch.Name = "sb_1R"
        Me.OddRightSwitch.ReadOnlyMarkerColor = System.Drawing.Color.Empty
        Me.OddRightSwitch.Style = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        '
        'EvenLeftSwitch
        '
        Me.EvenLeftSwitch.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.EvenLeftSwitch.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.EvenLeftSwitch.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.EvenLeftSwitch, "sb_2L")
        Me.EvenLeftSwitch.Name = "sb_2L"
        Me.EvenLeftSwitch.ReadOnlyMarkerColor = System.Drawing.Color.Empty
        Me.EvenLeftSwitch.Style = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        '
        'EvenRightSwitch
        '
        Me.EvenRightSwitch.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.EvenRightSwitch.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.EvenRightSwitch.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.EvenRightSwitch, "sb_2R")
        Me.EvenRightSwitch.Name = "sb_2R"
        Me.EvenRightSwitch.ReadOnlyMarkerColor = System.Drawing.Color.Empty
        Me.EvenRightSwitch.Style = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        '
        'MainLayoutPanel
        '
        resources.ApplyResources(Me.MainLayoutPanel, "tlp1")
        Me.MainLayoutPanel.Controls.Add(Me.ButtonsLayoutPanel, 0, 2)
        Me.MainLayoutPanel.Controls.Add(Me.ValuesLayoutPanel, 0, 1)
        Me.MainLayoutPanel.Controls.Add(Me.sb_UNIWERSALNY, 0, 0)
        Me.MainLayoutPanel.Name = "tlp1"
        '
        'ButtonsLayoutPanel
        '
        resources.ApplyResources(Me.ButtonsLayoutPanel, "tlp10")
        Me.ButtonsLayoutPanel.Controls.Add(Me.btn_Anuluj, 0, 0)
        Me.ButtonsLayoutPanel.Controls.Add(Me.btn_OK, 1, 0)
        Me.ButtonsLayoutPanel.Name = "tlp10"
        '
        'btn_Anuluj
        '
        Me.btn_Anuluj.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btn_Anuluj.AntiAlias = True
        Me.btn_Anuluj.BackColor = System.Drawing.Color.Transparent
        Me.btn_Anuluj.Checked = True
        Me.btn_Anuluj.ColorTable = DevComponents.DotNetBar.eButtonColor.Flat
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
        Me.btn_OK.ColorTable = DevComponents.DotNetBar.eButtonColor.Flat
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
        'ValuesLayoutPanel
        '
        resources.ApplyResources(Me.ValuesLayoutPanel, "tlp2")
        Me.ValuesLayoutPanel.Controls.Add(Me.TableLayoutPanel30, 0, 1)
        Me.ValuesLayoutPanel.Controls.Add(Me.LabelX7, 0, 2)
        Me.ValuesLayoutPanel.Name = "tlp2"
        '
        'TableLayoutPanel30
        '
        resources.ApplyResources(Me.TableLayoutPanel30, "TableLayoutPanel30")
        Me.TableLayoutPanel30.Controls.Add(Me.LabelX6, 2, 3)
        Me.TableLayoutPanel30.Controls.Add(Me.LabelX5, 1, 3)
        Me.TableLayoutPanel30.Controls.Add(Me.LabelX4, 0, 3)
        Me.TableLayoutPanel30.Controls.Add(Me.LabelX3, 0, 0)
        Me.TableLayoutPanel30.Controls.Add(Me.OddRightVertical, 2, 2)
        Me.TableLayoutPanel30.Controls.Add(Me.OddLeftVertical, 2, 1)
        Me.TableLayoutPanel30.Controls.Add(Me.OddRightHorizontal, 1, 2)
        Me.TableLayoutPanel30.Controls.Add(Me.OddLeftHorizontal, 1, 1)
        Me.TableLayoutPanel30.Controls.Add(Me.LabelX2, 2, 0)
        Me.TableLayoutPanel30.Controls.Add(Me.LabelX1, 1, 0)
        Me.TableLayoutPanel30.Controls.Add(Me.OddLeftSwitch, 0, 1)
        Me.TableLayoutPanel30.Controls.Add(Me.OddRightSwitch, 0, 2)
        Me.TableLayoutPanel30.Controls.Add(Me.EvenLeftSwitch, 0, 4)
        Me.TableLayoutPanel30.Controls.Add(Me.EvenRightSwitch, 0, 6)
        Me.TableLayoutPanel30.Controls.Add(Me.EvenLeftHorizontal, 1, 4)
        Me.TableLayoutPanel30.Controls.Add(Me.EvenRightHorizontal, 1, 6)
        Me.TableLayoutPanel30.Controls.Add(Me.EvenLeftVertical, 2, 4)
        Me.TableLayoutPanel30.Controls.Add(Me.EvenRightVertical, 2, 6)
        Me.TableLayoutPanel30.Name = "TableLayoutPanel30"
        '
        'EvenLeftHorizontal
        '
        resources.ApplyResources(Me.EvenLeftHorizontal, "ii_2Lh")
        Me.EvenLeftHorizontal.Maximum = New Decimal(New Integer() {1000000, 0, 0, 0})
        Me.EvenLeftHorizontal.Minimum = New Decimal(New Integer() {1000000, 0, 0, -2147483648})
        Me.EvenLeftHorizontal.Name = "ii_2Lh"
        Me.EvenLeftHorizontal.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'EvenRightHorizontal
        '
        resources.ApplyResources(Me.EvenRightHorizontal, "ii_2Rh")
        Me.EvenRightHorizontal.Maximum = New Decimal(New Integer() {1000000, 0, 0, 0})
        Me.EvenRightHorizontal.Minimum = New Decimal(New Integer() {1000000, 0, 0, -2147483648})
        Me.EvenRightHorizontal.Name = "ii_2Rh"
        Me.EvenRightHorizontal.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'LabelX7
        '
        resources.ApplyResources(Me.LabelX7, "LabelX7")
        Me.LabelX7.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.LabelX7.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX7.Name = "LabelX7"
        Me.LabelX7.Style = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        Me.LabelX7.TextLineAlignment = System.Drawing.StringAlignment.Near
        Me.LabelX7.WordWrap = True
        '
        'CustomMarksDialog
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.White
        Me.BottomLeftCornerSize = 0
        Me.BottomRightCornerSize = 0
        Me.CancelButton = Me.btn_Anuluj
        Me.CaptionFont = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.ContextMenuBar1)
        Me.Controls.Add(Me.MainLayoutPanel)
        Me.DoubleBuffered = True
        Me.EnableGlass = True
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Znaczniki_Wlasny"
        Me.ShowInTaskbar = False
        Me.TopLeftCornerSize = 0
        Me.TopRightCornerSize = 0
        CType(Me.OddRightVertical, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.OddLeftVertical, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.OddRightHorizontal, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.OddLeftHorizontal, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ContextMenuBar1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EvenLeftVertical, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EvenRightVertical, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MainLayoutPanel.ResumeLayout(False)
        Me.ButtonsLayoutPanel.ResumeLayout(False)
        Me.ValuesLayoutPanel.ResumeLayout(False)
        Me.ValuesLayoutPanel.PerformLayout()
        Me.TableLayoutPanel30.ResumeLayout(False)
        CType(Me.EvenLeftHorizontal, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EvenRightHorizontal, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents SuwakParzystyL As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents SliderParzystyL As DevComponents.DotNetBar.SliderItem
    Friend WithEvents SuwakNieparzystyL As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents SliderNieparzystyL As DevComponents.DotNetBar.SliderItem
    Friend WithEvents LabelX6 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX5 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX4 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX3 As DevComponents.DotNetBar.LabelX
    Friend WithEvents OddRightVertical As System.Windows.Forms.NumericUpDown
    Friend WithEvents ContextMenuBar1 As DevComponents.DotNetBar.ContextMenuBar
    Friend WithEvents SuwakNieparzystyP As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents SliderNieparzystyP As DevComponents.DotNetBar.SliderItem
    Friend WithEvents SuwakParzystyP As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents SliderParzystyP As DevComponents.DotNetBar.SliderItem
    Friend WithEvents OddLeftVertical As System.Windows.Forms.NumericUpDown
    Friend WithEvents OddRightHorizontal As System.Windows.Forms.NumericUpDown
    Friend WithEvents OddLeftHorizontal As System.Windows.Forms.NumericUpDown
    Friend WithEvents LabelX1 As DevComponents.DotNetBar.LabelX
    Friend WithEvents EvenLeftVertical As System.Windows.Forms.NumericUpDown
    Friend WithEvents EvenRightVertical As System.Windows.Forms.NumericUpDown
    Friend WithEvents LabelX2 As DevComponents.DotNetBar.LabelX
    Friend WithEvents sb_UNIWERSALNY As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents OddLeftSwitch As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents OddRightSwitch As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents EvenLeftSwitch As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents EvenRightSwitch As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents MainLayoutPanel As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents ButtonsLayoutPanel As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents btn_Anuluj As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btn_OK As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btn_ZapiszDomyslne As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ValuesLayoutPanel As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel30 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents EvenLeftHorizontal As System.Windows.Forms.NumericUpDown
    Friend WithEvents EvenRightHorizontal As System.Windows.Forms.NumericUpDown
    Friend WithEvents LabelX7 As DevComponents.DotNetBar.LabelX
End Class
End Namespace
