Namespace Prinera
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_KonwersjaBitmap
    Inherits DevComponents.DotNetBar.Office2007Form

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer

    'UWAGA: następująca procedura jest wymagana przez Projektanta Windows Form
    'Możesz to modyfikować, używając Projektanta Windows Form.  
    'Nie należy go modyfikować za pomocą edytora kodu.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form_KonwersjaBitmap))
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.ppiW = New System.Windows.Forms.NumericUpDown()
        Me.nud_NewPageHeight = New System.Windows.Forms.NumericUpDown()
        Me.nud_NewPageWidth = New System.Windows.Forms.NumericUpDown()
        Me.ppiH = New System.Windows.Forms.NumericUpDown()
        Me.lpiX = New DevComponents.DotNetBar.LabelX()
        Me.sb_V_prop = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.sb_H_prop = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.LabelX1 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX3 = New DevComponents.DotNetBar.LabelX()
        Me.lpiY = New DevComponents.DotNetBar.LabelX()
        Me.sb_Trim = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.nud_Spad = New System.Windows.Forms.NumericUpDown()
        Me.ButtonX_Wybierz = New DevComponents.DotNetBar.ButtonX()
        Me.LabelX_Nazwa = New DevComponents.DotNetBar.LabelX()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.cbWlasna = New System.Windows.Forms.RadioButton()
        Me.cb60 = New System.Windows.Forms.RadioButton()
        Me.cb72 = New System.Windows.Forms.RadioButton()
        Me.cb96 = New System.Windows.Forms.RadioButton()
        Me.cb150 = New System.Windows.Forms.RadioButton()
        Me.cb200 = New System.Windows.Forms.RadioButton()
        Me.cb220 = New System.Windows.Forms.RadioButton()
        Me.cb300 = New System.Windows.Forms.RadioButton()
        Me.cb350 = New System.Windows.Forms.RadioButton()
        Me.cb600 = New System.Windows.Forms.RadioButton()
        Me.NUD_PPI = New System.Windows.Forms.NumericUpDown()
        Me.RozmiarMB = New DevComponents.DotNetBar.LabelX()
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel()
        Me.ButtonX_Anuluj = New DevComponents.DotNetBar.ButtonX()
        Me.SB_ZastosujDlaWszystkich = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.SB_ZapiszWPodfolderze = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.GroupPanel2 = New DevComponents.DotNetBar.Controls.GroupPanel()
        Me.TableLayoutPanel6 = New System.Windows.Forms.TableLayoutPanel()
        Me.RozmiarTB = New DevComponents.DotNetBar.LabelX()
        Me.LabelX4 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX2 = New DevComponents.DotNetBar.LabelX()
        Me.SC2 = New System.Windows.Forms.SplitContainer()
        Me.GroupPanel3 = New DevComponents.DotNetBar.Controls.GroupPanel()
        Me.GroupPanel4 = New DevComponents.DotNetBar.Controls.GroupPanel()
        Me.TableLayoutPanel4 = New System.Windows.Forms.TableLayoutPanel()
        Me.GroupPanel6 = New DevComponents.DotNetBar.Controls.GroupPanel()
        Me.TableLayoutPanel8 = New System.Windows.Forms.TableLayoutPanel()
        Me.rb270 = New System.Windows.Forms.RadioButton()
        Me.rb180 = New System.Windows.Forms.RadioButton()
        Me.rb90 = New System.Windows.Forms.RadioButton()
        Me.rb0 = New System.Windows.Forms.RadioButton()
        Me.GroupPanel1 = New DevComponents.DotNetBar.Controls.GroupPanel()
        Me.TableLayoutPanel11 = New System.Windows.Forms.TableLayoutPanel()
        Me.SB_RozmiarWlasny = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.ppiW, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nud_NewPageHeight, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nud_NewPageWidth, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ppiH, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nud_Spad, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel2.SuspendLayout()
        CType(Me.NUD_PPI, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel3.SuspendLayout()
        Me.GroupPanel2.SuspendLayout()
        Me.TableLayoutPanel6.SuspendLayout()
        CType(Me.SC2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SC2.Panel1.SuspendLayout()
        Me.SC2.Panel2.SuspendLayout()
        Me.SC2.SuspendLayout()
        Me.GroupPanel3.SuspendLayout()
        Me.GroupPanel4.SuspendLayout()
        Me.TableLayoutPanel4.SuspendLayout()
        Me.GroupPanel6.SuspendLayout()
        Me.TableLayoutPanel8.SuspendLayout()
        Me.GroupPanel1.SuspendLayout()
        Me.TableLayoutPanel11.SuspendLayout()
        Me.SuspendLayout()
        '
        'TextBox1
        '
        resources.ApplyResources(Me.TextBox1, "TextBox1")
        Me.TextBox1.Name = "TextBox1"
        '
        'TableLayoutPanel1
        '
        resources.ApplyResources(Me.TableLayoutPanel1, "TableLayoutPanel1")
        Me.TableLayoutPanel1.Controls.Add(Me.ppiW, 6, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.nud_NewPageHeight, 3, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.nud_NewPageWidth, 3, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.ppiH, 6, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.lpiX, 5, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.sb_V_prop, 2, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.sb_H_prop, 2, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.LabelX1, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.LabelX3, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.lpiY, 5, 1)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        '
        'ppiW
        '
        resources.ApplyResources(Me.ppiW, "ppiW")
        Me.ppiW.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.ppiW.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.ppiW.Name = "ppiW"
        Me.ppiW.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'nud_NewPageHeight
        '
        Me.nud_NewPageHeight.DecimalPlaces = 1
        resources.ApplyResources(Me.nud_NewPageHeight, "nud_NewPageHeight")
        Me.nud_NewPageHeight.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.nud_NewPageHeight.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.nud_NewPageHeight.Minimum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.nud_NewPageHeight.Name = "nud_NewPageHeight"
        Me.nud_NewPageHeight.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'nud_NewPageWidth
        '
        Me.nud_NewPageWidth.DecimalPlaces = 1
        resources.ApplyResources(Me.nud_NewPageWidth, "nud_NewPageWidth")
        Me.nud_NewPageWidth.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.nud_NewPageWidth.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.nud_NewPageWidth.Minimum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.nud_NewPageWidth.Name = "nud_NewPageWidth"
        Me.nud_NewPageWidth.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'ppiH
        '
        resources.ApplyResources(Me.ppiH, "ppiH")
        Me.ppiH.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.ppiH.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.ppiH.Name = "ppiH"
        Me.ppiH.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'lpiX
        '
        resources.ApplyResources(Me.lpiX, "lpiX")
        '
        '
        '
        Me.lpiX.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.lpiX.Name = "lpiX"
        '
        'sb_V_prop
        '
        Me.sb_V_prop.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.sb_V_prop.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.sb_V_prop.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.sb_V_prop, "sb_V_prop")
        Me.sb_V_prop.Name = "sb_V_prop"
        Me.sb_V_prop.ReadOnlyMarkerColor = System.Drawing.Color.Empty
        Me.sb_V_prop.Style = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        Me.sb_V_prop.SwitchWidth = 14
        '
        'sb_H_prop
        '
        Me.sb_H_prop.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.sb_H_prop.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.sb_H_prop.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.sb_H_prop, "sb_H_prop")
        Me.sb_H_prop.Name = "sb_H_prop"
        Me.sb_H_prop.ReadOnlyMarkerColor = System.Drawing.Color.Empty
        Me.sb_H_prop.Style = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        Me.sb_H_prop.SwitchWidth = 14
        '
        'LabelX1
        '
        resources.ApplyResources(Me.LabelX1, "LabelX1")
        '
        '
        '
        Me.LabelX1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX1.Name = "LabelX1"
        '
        'LabelX3
        '
        resources.ApplyResources(Me.LabelX3, "LabelX3")
        '
        '
        '
        Me.LabelX3.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX3.Name = "LabelX3"
        '
        'lpiY
        '
        resources.ApplyResources(Me.lpiY, "lpiY")
        '
        '
        '
        Me.lpiY.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.lpiY.Name = "lpiY"
        '
        'sb_Trim
        '
        Me.sb_Trim.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.sb_Trim.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.sb_Trim.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.sb_Trim, "sb_Trim")
        Me.sb_Trim.Name = "sb_Trim"
        Me.sb_Trim.ReadOnlyMarkerColor = System.Drawing.Color.Empty
        Me.sb_Trim.Style = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        Me.sb_Trim.SwitchWidth = 14
        '
        'nud_Spad
        '
        Me.nud_Spad.DecimalPlaces = 1
        resources.ApplyResources(Me.nud_Spad, "nud_Spad")
        Me.nud_Spad.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.nud_Spad.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.nud_Spad.Name = "nud_Spad"
        Me.nud_Spad.Value = New Decimal(New Integer() {3, 0, 0, 0})
        '
        'ButtonX_Wybierz
        '
        Me.ButtonX_Wybierz.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonX_Wybierz.AntiAlias = True
        Me.ButtonX_Wybierz.BackColor = System.Drawing.Color.Transparent
        Me.ButtonX_Wybierz.Checked = True
        Me.ButtonX_Wybierz.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        resources.ApplyResources(Me.ButtonX_Wybierz, "ButtonX_Wybierz")
        Me.ButtonX_Wybierz.Name = "ButtonX_Wybierz"
        Me.ButtonX_Wybierz.PopupSide = DevComponents.DotNetBar.ePopupSide.Bottom
        Me.ButtonX_Wybierz.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor()
        Me.ButtonX_Wybierz.Style = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        Me.ButtonX_Wybierz.SubItemsExpandWidth = 24
        '
        'LabelX_Nazwa
        '
        '
        '
        '
        Me.LabelX_Nazwa.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        resources.ApplyResources(Me.LabelX_Nazwa, "LabelX_Nazwa")
        Me.LabelX_Nazwa.Name = "LabelX_Nazwa"
        Me.LabelX_Nazwa.TextAlignment = System.Drawing.StringAlignment.Center
        '
        'TableLayoutPanel2
        '
        resources.ApplyResources(Me.TableLayoutPanel2, "TableLayoutPanel2")
        Me.TableLayoutPanel2.Controls.Add(Me.cbWlasna, 9, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.cb60, 8, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.cb72, 7, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.cb96, 6, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.cb150, 5, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.cb200, 4, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.cb220, 3, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.cb300, 2, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.cb350, 1, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.cb600, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.NUD_PPI, 10, 0)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        '
        'cbWlasna
        '
        resources.ApplyResources(Me.cbWlasna, "cbWlasna")
        Me.cbWlasna.Name = "cbWlasna"
        Me.cbWlasna.UseVisualStyleBackColor = True
        '
        'cb60
        '
        resources.ApplyResources(Me.cb60, "cb60")
        Me.cb60.Name = "cb60"
        Me.cb60.UseVisualStyleBackColor = True
        '
        'cb72
        '
        resources.ApplyResources(Me.cb72, "cb72")
        Me.cb72.Name = "cb72"
        Me.cb72.UseVisualStyleBackColor = True
        '
        'cb96
        '
        resources.ApplyResources(Me.cb96, "cb96")
        Me.cb96.Name = "cb96"
        Me.cb96.UseVisualStyleBackColor = True
        '
        'cb150
        '
        resources.ApplyResources(Me.cb150, "cb150")
        Me.cb150.Name = "cb150"
        Me.cb150.UseVisualStyleBackColor = True
        '
        'cb200
        '
        resources.ApplyResources(Me.cb200, "cb200")
        Me.cb200.Name = "cb200"
        Me.cb200.UseVisualStyleBackColor = True
        '
        'cb220
        '
        resources.ApplyResources(Me.cb220, "cb220")
        Me.cb220.Name = "cb220"
        Me.cb220.UseVisualStyleBackColor = True
        '
        'cb300
        '
        resources.ApplyResources(Me.cb300, "cb300")
        Me.cb300.Checked = True
        Me.cb300.Name = "cb300"
        Me.cb300.TabStop = True
        Me.cb300.UseVisualStyleBackColor = True
        '
        'cb350
        '
        resources.ApplyResources(Me.cb350, "cb350")
        Me.cb350.Name = "cb350"
        Me.cb350.UseVisualStyleBackColor = True
        '
        'cb600
        '
        resources.ApplyResources(Me.cb600, "cb600")
        Me.cb600.Name = "cb600"
        Me.cb600.UseVisualStyleBackColor = True
        '
        'NUD_PPI
        '
        resources.ApplyResources(Me.NUD_PPI, "NUD_PPI")
        Me.NUD_PPI.Maximum = New Decimal(New Integer() {3000, 0, 0, 0})
        Me.NUD_PPI.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_PPI.Name = "NUD_PPI"
        Me.NUD_PPI.Value = New Decimal(New Integer() {300, 0, 0, 0})
        '
        'RozmiarMB
        '
        '
        '
        '
        Me.RozmiarMB.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        resources.ApplyResources(Me.RozmiarMB, "RozmiarMB")
        Me.RozmiarMB.Name = "RozmiarMB"
        Me.RozmiarMB.TextAlignment = System.Drawing.StringAlignment.Center
        Me.RozmiarMB.TextLineAlignment = System.Drawing.StringAlignment.Near
        '
        'TableLayoutPanel3
        '
        resources.ApplyResources(Me.TableLayoutPanel3, "TableLayoutPanel3")
        Me.TableLayoutPanel3.Controls.Add(Me.ButtonX_Anuluj, 0, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.ButtonX_Wybierz, 1, 0)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        '
        'ButtonX_Anuluj
        '
        Me.ButtonX_Anuluj.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonX_Anuluj.AntiAlias = True
        Me.ButtonX_Anuluj.BackColor = System.Drawing.Color.Transparent
        Me.ButtonX_Anuluj.Checked = True
        Me.ButtonX_Anuluj.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.ButtonX_Anuluj.DialogResult = System.Windows.Forms.DialogResult.Cancel
        resources.ApplyResources(Me.ButtonX_Anuluj, "ButtonX_Anuluj")
        Me.ButtonX_Anuluj.Name = "ButtonX_Anuluj"
        Me.ButtonX_Anuluj.PopupSide = DevComponents.DotNetBar.ePopupSide.Bottom
        Me.ButtonX_Anuluj.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor()
        Me.ButtonX_Anuluj.Style = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        Me.ButtonX_Anuluj.SubItemsExpandWidth = 24
        '
        'SB_ZastosujDlaWszystkich
        '
        Me.SB_ZastosujDlaWszystkich.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.SB_ZastosujDlaWszystkich.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.SB_ZastosujDlaWszystkich.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.SB_ZastosujDlaWszystkich, "SB_ZastosujDlaWszystkich")
        Me.SB_ZastosujDlaWszystkich.Name = "SB_ZastosujDlaWszystkich"
        Me.SB_ZastosujDlaWszystkich.ReadOnlyMarkerColor = System.Drawing.Color.Empty
        Me.SB_ZastosujDlaWszystkich.Style = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        '
        'SB_ZapiszWPodfolderze
        '
        Me.SB_ZapiszWPodfolderze.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.SB_ZapiszWPodfolderze.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.SB_ZapiszWPodfolderze.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.SB_ZapiszWPodfolderze, "SB_ZapiszWPodfolderze")
        Me.SB_ZapiszWPodfolderze.Name = "SB_ZapiszWPodfolderze"
        Me.SB_ZapiszWPodfolderze.ReadOnlyMarkerColor = System.Drawing.Color.Empty
        Me.SB_ZapiszWPodfolderze.Style = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        '
        'GroupPanel2
        '
        Me.GroupPanel2.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(242, Byte), Integer))
        '
        '
        '
        Me.GroupPanel2.CanvasColor = System.Drawing.Color.FromArgb(CType(CType(45, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(48, Byte), Integer))
        Me.GroupPanel2.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        Me.GroupPanel2.Controls.Add(Me.TableLayoutPanel6)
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
        'TableLayoutPanel6
        '
        resources.ApplyResources(Me.TableLayoutPanel6, "TableLayoutPanel6")
        Me.TableLayoutPanel6.Controls.Add(Me.RozmiarTB, 0, 7)
        Me.TableLayoutPanel6.Controls.Add(Me.RozmiarMB, 0, 5)
        Me.TableLayoutPanel6.Controls.Add(Me.LabelX4, 0, 6)
        Me.TableLayoutPanel6.Controls.Add(Me.LabelX2, 0, 4)
        Me.TableLayoutPanel6.Controls.Add(Me.LabelX_Nazwa, 0, 0)
        Me.TableLayoutPanel6.Controls.Add(Me.SC2, 0, 2)
        Me.TableLayoutPanel6.Controls.Add(Me.TableLayoutPanel4, 0, 3)
        Me.TableLayoutPanel6.Controls.Add(Me.SB_RozmiarWlasny, 0, 1)
        Me.TableLayoutPanel6.Name = "TableLayoutPanel6"
        '
        'RozmiarTB
        '
        '
        '
        '
        Me.RozmiarTB.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        resources.ApplyResources(Me.RozmiarTB, "RozmiarTB")
        Me.RozmiarTB.Name = "RozmiarTB"
        Me.RozmiarTB.TextAlignment = System.Drawing.StringAlignment.Center
        Me.RozmiarTB.TextLineAlignment = System.Drawing.StringAlignment.Near
        '
        'LabelX4
        '
        '
        '
        '
        Me.LabelX4.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        resources.ApplyResources(Me.LabelX4, "LabelX4")
        Me.LabelX4.Name = "LabelX4"
        Me.LabelX4.TextAlignment = System.Drawing.StringAlignment.Center
        Me.LabelX4.TextLineAlignment = System.Drawing.StringAlignment.Far
        '
        'LabelX2
        '
        '
        '
        '
        Me.LabelX2.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        resources.ApplyResources(Me.LabelX2, "LabelX2")
        Me.LabelX2.Name = "LabelX2"
        Me.LabelX2.TextAlignment = System.Drawing.StringAlignment.Center
        Me.LabelX2.TextLineAlignment = System.Drawing.StringAlignment.Far
        '
        'SC2
        '
        resources.ApplyResources(Me.SC2, "SC2")
        Me.SC2.Name = "SC2"
        '
        'SC2.Panel1
        '
        Me.SC2.Panel1.Controls.Add(Me.GroupPanel3)
        '
        'SC2.Panel2
        '
        Me.SC2.Panel2.Controls.Add(Me.GroupPanel4)
        '
        'GroupPanel3
        '
        Me.GroupPanel3.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(242, Byte), Integer))
        '
        '
        '
        Me.GroupPanel3.CanvasColor = System.Drawing.Color.FromArgb(CType(CType(45, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(48, Byte), Integer))
        Me.GroupPanel3.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        Me.GroupPanel3.Controls.Add(Me.TableLayoutPanel2)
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
        'GroupPanel4
        '
        Me.GroupPanel4.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(242, Byte), Integer))
        '
        '
        '
        Me.GroupPanel4.CanvasColor = System.Drawing.Color.FromArgb(CType(CType(45, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(48, Byte), Integer))
        Me.GroupPanel4.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        Me.GroupPanel4.Controls.Add(Me.TableLayoutPanel1)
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
        'TableLayoutPanel4
        '
        resources.ApplyResources(Me.TableLayoutPanel4, "TableLayoutPanel4")
        Me.TableLayoutPanel4.Controls.Add(Me.GroupPanel6, 1, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.GroupPanel1, 0, 0)
        Me.TableLayoutPanel4.Name = "TableLayoutPanel4"
        '
        'GroupPanel6
        '
        Me.GroupPanel6.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(242, Byte), Integer))
        '
        '
        '
        Me.GroupPanel6.CanvasColor = System.Drawing.Color.FromArgb(CType(CType(45, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(48, Byte), Integer))
        Me.GroupPanel6.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Metro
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
        Me.TableLayoutPanel8.Controls.Add(Me.rb270, 3, 0)
        Me.TableLayoutPanel8.Controls.Add(Me.rb180, 2, 0)
        Me.TableLayoutPanel8.Controls.Add(Me.rb90, 1, 0)
        Me.TableLayoutPanel8.Controls.Add(Me.rb0, 0, 0)
        Me.TableLayoutPanel8.Name = "TableLayoutPanel8"
        '
        'rb270
        '
        resources.ApplyResources(Me.rb270, "rb270")
        Me.rb270.Name = "rb270"
        Me.rb270.UseVisualStyleBackColor = True
        '
        'rb180
        '
        resources.ApplyResources(Me.rb180, "rb180")
        Me.rb180.Name = "rb180"
        Me.rb180.UseVisualStyleBackColor = True
        '
        'rb90
        '
        resources.ApplyResources(Me.rb90, "rb90")
        Me.rb90.Name = "rb90"
        Me.rb90.UseVisualStyleBackColor = True
        '
        'rb0
        '
        resources.ApplyResources(Me.rb0, "rb0")
        Me.rb0.Checked = True
        Me.rb0.Name = "rb0"
        Me.rb0.TabStop = True
        Me.rb0.UseVisualStyleBackColor = True
        '
        'GroupPanel1
        '
        Me.GroupPanel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(242, Byte), Integer))
        '
        '
        '
        Me.GroupPanel1.CanvasColor = System.Drawing.Color.FromArgb(CType(CType(45, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(48, Byte), Integer))
        Me.GroupPanel1.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        Me.GroupPanel1.Controls.Add(Me.TableLayoutPanel11)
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
        'TableLayoutPanel11
        '
        resources.ApplyResources(Me.TableLayoutPanel11, "TableLayoutPanel11")
        Me.TableLayoutPanel11.Controls.Add(Me.sb_Trim, 0, 0)
        Me.TableLayoutPanel11.Controls.Add(Me.nud_Spad, 1, 0)
        Me.TableLayoutPanel11.Name = "TableLayoutPanel11"
        '
        'SB_RozmiarWlasny
        '
        Me.SB_RozmiarWlasny.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.SB_RozmiarWlasny.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.SB_RozmiarWlasny.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.SB_RozmiarWlasny, "SB_RozmiarWlasny")
        Me.SB_RozmiarWlasny.Name = "SB_RozmiarWlasny"
        Me.SB_RozmiarWlasny.ReadOnlyMarkerColor = System.Drawing.Color.Empty
        Me.SB_RozmiarWlasny.Style = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        '
        'Form_KonwersjaBitmap
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.White
        Me.BottomLeftCornerSize = 0
        Me.BottomRightCornerSize = 0
        Me.CancelButton = Me.ButtonX_Anuluj
        Me.CaptionFont = New System.Drawing.Font("Century Gothic", 9.0!)
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.GroupPanel2)
        Me.Controls.Add(Me.SB_ZapiszWPodfolderze)
        Me.Controls.Add(Me.TableLayoutPanel3)
        Me.Controls.Add(Me.SB_ZastosujDlaWszystkich)
        Me.DoubleBuffered = True
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Form_KonwersjaBitmap"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.TopLeftCornerSize = 0
        Me.TopMost = True
        Me.TopRightCornerSize = 0
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        CType(Me.ppiW, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nud_NewPageHeight, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nud_NewPageWidth, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ppiH, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nud_Spad, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        CType(Me.NUD_PPI, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.GroupPanel2.ResumeLayout(False)
        Me.TableLayoutPanel6.ResumeLayout(False)
        Me.SC2.Panel1.ResumeLayout(False)
        Me.SC2.Panel2.ResumeLayout(False)
        CType(Me.SC2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SC2.ResumeLayout(False)
        Me.GroupPanel3.ResumeLayout(False)
        Me.GroupPanel3.PerformLayout()
        Me.GroupPanel4.ResumeLayout(False)
        Me.GroupPanel4.PerformLayout()
        Me.TableLayoutPanel4.ResumeLayout(False)
        Me.GroupPanel6.ResumeLayout(False)
        Me.GroupPanel6.PerformLayout()
        Me.TableLayoutPanel8.ResumeLayout(False)
        Me.TableLayoutPanel8.PerformLayout()
        Me.GroupPanel1.ResumeLayout(False)
        Me.GroupPanel1.PerformLayout()
        Me.TableLayoutPanel11.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents LabelX1 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX3 As DevComponents.DotNetBar.LabelX
    Friend WithEvents ButtonX_Wybierz As DevComponents.DotNetBar.ButtonX
    Friend WithEvents LabelX_Nazwa As DevComponents.DotNetBar.LabelX
    Friend WithEvents lpiX As DevComponents.DotNetBar.LabelX
    Friend WithEvents lpiY As DevComponents.DotNetBar.LabelX
    Friend WithEvents TableLayoutPanel3 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents ButtonX_Anuluj As DevComponents.DotNetBar.ButtonX
    Friend WithEvents sb_Trim As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents sb_V_prop As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents sb_H_prop As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents ppiW As System.Windows.Forms.NumericUpDown
    Friend WithEvents nud_NewPageHeight As System.Windows.Forms.NumericUpDown
    Friend WithEvents nud_Spad As System.Windows.Forms.NumericUpDown
    Friend WithEvents nud_NewPageWidth As System.Windows.Forms.NumericUpDown
    Friend WithEvents ppiH As System.Windows.Forms.NumericUpDown
    Friend WithEvents SB_ZastosujDlaWszystkich As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents SB_ZapiszWPodfolderze As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents GroupPanel2 As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents TableLayoutPanel6 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents SC2 As System.Windows.Forms.SplitContainer
    Friend WithEvents GroupPanel3 As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents GroupPanel4 As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents SB_RozmiarWlasny As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents TableLayoutPanel11 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents RozmiarMB As DevComponents.DotNetBar.LabelX
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents cbWlasna As System.Windows.Forms.RadioButton
    Friend WithEvents cb60 As System.Windows.Forms.RadioButton
    Friend WithEvents cb72 As System.Windows.Forms.RadioButton
    Friend WithEvents cb96 As System.Windows.Forms.RadioButton
    Friend WithEvents cb150 As System.Windows.Forms.RadioButton
    Friend WithEvents cb200 As System.Windows.Forms.RadioButton
    Friend WithEvents cb220 As System.Windows.Forms.RadioButton
    Friend WithEvents cb300 As System.Windows.Forms.RadioButton
    Friend WithEvents cb350 As System.Windows.Forms.RadioButton
    Friend WithEvents cb600 As System.Windows.Forms.RadioButton
    Friend WithEvents NUD_PPI As System.Windows.Forms.NumericUpDown
    Friend WithEvents GroupPanel1 As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents RozmiarTB As DevComponents.DotNetBar.LabelX
    Friend WithEvents TableLayoutPanel4 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents GroupPanel6 As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents TableLayoutPanel8 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents rb270 As System.Windows.Forms.RadioButton
    Friend WithEvents rb180 As System.Windows.Forms.RadioButton
    Friend WithEvents rb90 As System.Windows.Forms.RadioButton
    Friend WithEvents rb0 As System.Windows.Forms.RadioButton
    Friend WithEvents LabelX4 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX2 As DevComponents.DotNetBar.LabelX
End Class
End Namespace
