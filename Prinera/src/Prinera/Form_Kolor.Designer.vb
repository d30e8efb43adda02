Namespace Prinera
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_Kolor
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form_Kolor))
        Me.ButtonOK = New DevComponents.DotNetBar.ButtonX()
        Me.GroupPanel1 = New DevComponents.DotNetBar.Controls.GroupPanel()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.SliderTinta = New DevComponents.DotNetBar.Controls.Slider()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.nudC = New System.Windows.Forms.NumericUpDown()
        Me.BtnKasujK = New DevComponents.DotNetBar.ButtonX()
        Me.nudM = New System.Windows.Forms.NumericUpDown()
        Me.BtnKasujY = New DevComponents.DotNetBar.ButtonX()
        Me.BtnKasujC = New DevComponents.DotNetBar.ButtonX()
        Me.L4 = New DevComponents.DotNetBar.LabelX()
        Me.BtnKasujM = New DevComponents.DotNetBar.ButtonX()
        Me.L3 = New DevComponents.DotNetBar.LabelX()
        Me.L2 = New DevComponents.DotNetBar.LabelX()
        Me.L1 = New DevComponents.DotNetBar.LabelX()
        Me.L7 = New DevComponents.DotNetBar.LabelX()
        Me.L8 = New DevComponents.DotNetBar.LabelX()
        Me.L5 = New DevComponents.DotNetBar.LabelX()
        Me.L6 = New DevComponents.DotNetBar.LabelX()
        Me.SliderC = New DevComponents.DotNetBar.Controls.Slider()
        Me.SliderM = New DevComponents.DotNetBar.Controls.Slider()
        Me.SliderY = New DevComponents.DotNetBar.Controls.Slider()
        Me.SliderK = New DevComponents.DotNetBar.Controls.Slider()
        Me.nudY = New System.Windows.Forms.NumericUpDown()
        Me.nudK = New System.Windows.Forms.NumericUpDown()
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel()
        Me.ButtonX_ColorSpot = New DevComponents.DotNetBar.ButtonX()
        Me.CMD_SpotPerformClick = New DevComponents.DotNetBar.Command(Me.components)
        Me.ButtonX_ColorCMYK = New DevComponents.DotNetBar.ButtonX()
        Me.CMD_CMYKPerformClick = New DevComponents.DotNetBar.Command(Me.components)
        Me.tlpKD = New System.Windows.Forms.TableLayoutPanel()
        Me.ButtonX_Nowy = New DevComponents.DotNetBar.ButtonX()
        Me.CBox_ListaSpot = New DevComponents.DotNetBar.Controls.ComboBoxEx()
        Me.ButtonX_Zapisz = New DevComponents.DotNetBar.ButtonX()
        Me.ButtonX_Usun = New DevComponents.DotNetBar.ButtonX()
        Me.ButtonAnuluj = New DevComponents.DotNetBar.ButtonX()
        Me.ComboBoxEx2 = New DevComponents.DotNetBar.Controls.ComboBoxEx()
        Me.L9 = New DevComponents.DotNetBar.LabelX()
        Me.ViewerPasek = New O2S.Components.PDFView4NET.PDFPageView()
        Me.PdfDocumentPasek = New O2S.Components.PDFView4NET.PDFDocument(Me.components)
        Me.GroupPanel1.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.nudC, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudM, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudY, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudK, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel3.SuspendLayout()
        Me.tlpKD.SuspendLayout()
        Me.SuspendLayout()
        '
        'ButtonOK
        '
        Me.ButtonOK.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonOK.BackColor = System.Drawing.Color.Transparent
        Me.ButtonOK.Checked = True
        Me.ButtonOK.ColorTable = DevComponents.DotNetBar.eButtonColor.Flat
        resources.ApplyResources(Me.ButtonOK, "ButtonOK")
        Me.ButtonOK.Name = "ButtonOK"
        Me.ButtonOK.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor()
        Me.ButtonOK.Style = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        '
        'GroupPanel1
        '
        Me.GroupPanel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(242, Byte), Integer))
        Me.GroupPanel1.CanvasColor = System.Drawing.Color.FromArgb(CType(CType(45, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(48, Byte), Integer))
        Me.GroupPanel1.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        Me.GroupPanel1.Controls.Add(Me.TableLayoutPanel2)
        Me.GroupPanel1.DisabledBackColor = System.Drawing.Color.Empty
        Me.GroupPanel1.DrawTitleBox = False
        resources.ApplyResources(Me.GroupPanel1, "GroupPanel1")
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
        'TableLayoutPanel2
        '
        resources.ApplyResources(Me.TableLayoutPanel2, "TableLayoutPanel2")
        Me.TableLayoutPanel2.Controls.Add(Me.SliderTinta, 0, 3)
        Me.TableLayoutPanel2.Controls.Add(Me.TableLayoutPanel1, 0, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.TableLayoutPanel3, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.tlpKD, 0, 1)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        '
        'SliderTinta
        '
        '
        '
        '
        Me.SliderTinta.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        resources.ApplyResources(Me.SliderTinta, "SliderTinta")
        Me.SliderTinta.FocusCuesEnabled = False
        Me.SliderTinta.LabelPosition = DevComponents.DotNetBar.eSliderLabelPosition.Top
        Me.SliderTinta.Name = "SliderTinta"
        Me.SliderTinta.Style = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        Me.SliderTinta.Value = 100
        '
        'TableLayoutPanel1
        '
        resources.ApplyResources(Me.TableLayoutPanel1, "TableLayoutPanel1")
        Me.TableLayoutPanel1.Controls.Add(Me.nudC, 2, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.BtnKasujK, 3, 6)
        Me.TableLayoutPanel1.Controls.Add(Me.nudM, 2, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.BtnKasujY, 3, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.BtnKasujC, 3, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.L4, 1, 6)
        Me.TableLayoutPanel1.Controls.Add(Me.BtnKasujM, 3, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.L3, 1, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.L2, 1, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.L1, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.L7, 4, 6)
        Me.TableLayoutPanel1.Controls.Add(Me.L8, 4, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.L5, 4, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.L6, 4, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.SliderC, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.SliderM, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.SliderY, 0, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.SliderK, 0, 6)
        Me.TableLayoutPanel1.Controls.Add(Me.nudY, 2, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.nudK, 2, 6)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        '
        'nudC
        '
        resources.ApplyResources(Me.nudC, "nudC")
        Me.nudC.Name = "nudC"
        Me.nudC.Value = New Decimal(New Integer() {50, 0, 0, 0})
        '
        'BtnKasujK
        '
        Me.BtnKasujK.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.BtnKasujK.BackColor = System.Drawing.Color.Transparent
        Me.BtnKasujK.ColorTable = DevComponents.DotNetBar.eButtonColor.Flat
        resources.ApplyResources(Me.BtnKasujK, "BtnKasujK")
        Me.BtnKasujK.Image = CType(resources.GetObject("BtnKasujK.Image"), System.Drawing.Image)
        Me.BtnKasujK.Name = "BtnKasujK"
        Me.BtnKasujK.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor()
        Me.BtnKasujK.Style = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        Me.BtnKasujK.SymbolSize = 12.0!
        '
        'nudM
        '
        resources.ApplyResources(Me.nudM, "nudM")
        Me.nudM.Name = "nudM"
        Me.nudM.Value = New Decimal(New Integer() {50, 0, 0, 0})
        '
        'BtnKasujY
        '
        Me.BtnKasujY.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.BtnKasujY.BackColor = System.Drawing.Color.Transparent
        Me.BtnKasujY.ColorTable = DevComponents.DotNetBar.eButtonColor.Flat
        resources.ApplyResources(Me.BtnKasujY, "BtnKasujY")
        Me.BtnKasujY.Image = CType(resources.GetObject("BtnKasujY.Image"), System.Drawing.Image)
        Me.BtnKasujY.Name = "BtnKasujY"
        Me.BtnKasujY.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor()
        Me.BtnKasujY.Style = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        Me.BtnKasujY.SymbolSize = 12.0!
        '
        'BtnKasujC
        '
        Me.BtnKasujC.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.BtnKasujC.BackColor = System.Drawing.Color.Transparent
        Me.BtnKasujC.ColorTable = DevComponents.DotNetBar.eButtonColor.Flat
        resources.ApplyResources(Me.BtnKasujC, "BtnKasujC")
        Me.BtnKasujC.Image = CType(resources.GetObject("BtnKasujC.Image"), System.Drawing.Image)
        Me.BtnKasujC.ImageFixedSize = New System.Drawing.Size(16, 16)
        Me.BtnKasujC.Name = "BtnKasujC"
        Me.BtnKasujC.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor()
        Me.BtnKasujC.Style = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        Me.BtnKasujC.SymbolSize = 12.0!
        '
        'L4
        '
        resources.ApplyResources(Me.L4, "L4")
        '
        '
        '
        Me.L4.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.L4.ForeColor = System.Drawing.Color.Black
        Me.L4.Name = "L4"
        Me.L4.Style = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        '
        'BtnKasujM
        '
        Me.BtnKasujM.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.BtnKasujM.BackColor = System.Drawing.Color.Transparent
        Me.BtnKasujM.ColorTable = DevComponents.DotNetBar.eButtonColor.Flat
        resources.ApplyResources(Me.BtnKasujM, "BtnKasujM")
        Me.BtnKasujM.Image = CType(resources.GetObject("BtnKasujM.Image"), System.Drawing.Image)
        Me.BtnKasujM.Name = "BtnKasujM"
        Me.BtnKasujM.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor()
        Me.BtnKasujM.Style = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        Me.BtnKasujM.SymbolSize = 12.0!
        '
        'L3
        '
        resources.ApplyResources(Me.L3, "L3")
        '
        '
        '
        Me.L3.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.L3.ForeColor = System.Drawing.Color.Black
        Me.L3.Name = "L3"
        Me.L3.Style = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        '
        'L2
        '
        resources.ApplyResources(Me.L2, "L2")
        '
        '
        '
        Me.L2.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.L2.ForeColor = System.Drawing.Color.Black
        Me.L2.Name = "L2"
        Me.L2.Style = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        '
        'L1
        '
        resources.ApplyResources(Me.L1, "L1")
        '
        '
        '
        Me.L1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.L1.ForeColor = System.Drawing.Color.Black
        Me.L1.Name = "L1"
        Me.L1.Style = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        '
        'L7
        '
        resources.ApplyResources(Me.L7, "L7")
        '
        '
        '
        Me.L7.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.L7.ForeColor = System.Drawing.Color.Black
        Me.L7.Name = "L7"
        Me.L7.Style = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        '
        'L8
        '
        resources.ApplyResources(Me.L8, "L8")
        '
        '
        '
        Me.L8.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.L8.ForeColor = System.Drawing.Color.Black
        Me.L8.Name = "L8"
        Me.L8.Style = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        '
        'L5
        '
        resources.ApplyResources(Me.L5, "L5")
        '
        '
        '
        Me.L5.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.L5.ForeColor = System.Drawing.Color.Black
        Me.L5.Name = "L5"
        Me.L5.Style = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        '
        'L6
        '
        resources.ApplyResources(Me.L6, "L6")
        '
        '
        '
        Me.L6.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.L6.ForeColor = System.Drawing.Color.Black
        Me.L6.Name = "L6"
        Me.L6.Style = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        '
        'SliderC
        '
        '
        '
        '
        Me.SliderC.BackgroundStyle.BackColor = System.Drawing.Color.White
        Me.SliderC.BackgroundStyle.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(173, Byte), Integer), CType(CType(239, Byte), Integer))
        Me.SliderC.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        resources.ApplyResources(Me.SliderC, "SliderC")
        Me.SliderC.LabelPosition = DevComponents.DotNetBar.eSliderLabelPosition.Top
        Me.SliderC.LabelVisible = False
        Me.SliderC.Name = "SliderC"
        Me.SliderC.Style = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        Me.SliderC.Value = 100
        '
        'SliderM
        '
        '
        '
        '
        Me.SliderM.BackgroundStyle.BackColor = System.Drawing.Color.White
        Me.SliderM.BackgroundStyle.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(236, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(140, Byte), Integer))
        Me.SliderM.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        resources.ApplyResources(Me.SliderM, "SliderM")
        Me.SliderM.LabelPosition = DevComponents.DotNetBar.eSliderLabelPosition.Top
        Me.SliderM.LabelVisible = False
        Me.SliderM.Name = "SliderM"
        Me.SliderM.Style = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        Me.SliderM.Value = 100
        '
        'SliderY
        '
        '
        '
        '
        Me.SliderY.BackgroundStyle.BackColor = System.Drawing.Color.White
        Me.SliderY.BackgroundStyle.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(242, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.SliderY.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        resources.ApplyResources(Me.SliderY, "SliderY")
        Me.SliderY.LabelPosition = DevComponents.DotNetBar.eSliderLabelPosition.Top
        Me.SliderY.LabelVisible = False
        Me.SliderY.Name = "SliderY"
        Me.SliderY.Style = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        Me.SliderY.Value = 100
        '
        'SliderK
        '
        '
        '
        '
        Me.SliderK.BackgroundStyle.BackColor = System.Drawing.Color.White
        Me.SliderK.BackgroundStyle.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(35, Byte), Integer), CType(CType(31, Byte), Integer), CType(CType(32, Byte), Integer))
        Me.SliderK.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        resources.ApplyResources(Me.SliderK, "SliderK")
        Me.SliderK.LabelPosition = DevComponents.DotNetBar.eSliderLabelPosition.Top
        Me.SliderK.LabelVisible = False
        Me.SliderK.Name = "SliderK"
        Me.SliderK.Style = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        Me.SliderK.Value = 100
        '
        'nudY
        '
        resources.ApplyResources(Me.nudY, "nudY")
        Me.nudY.Name = "nudY"
        Me.nudY.Value = New Decimal(New Integer() {50, 0, 0, 0})
        '
        'nudK
        '
        resources.ApplyResources(Me.nudK, "nudK")
        Me.nudK.Name = "nudK"
        Me.nudK.Value = New Decimal(New Integer() {50, 0, 0, 0})
        '
        'TableLayoutPanel3
        '
        resources.ApplyResources(Me.TableLayoutPanel3, "TableLayoutPanel3")
        Me.TableLayoutPanel3.Controls.Add(Me.ButtonX_ColorSpot, 1, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.ButtonX_ColorCMYK, 0, 0)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        '
        'ButtonX_ColorSpot
        '
        Me.ButtonX_ColorSpot.AccessibleRole = System.Windows.Forms.AccessibleRole.RadioButton
        Me.ButtonX_ColorSpot.AntiAlias = True
        Me.ButtonX_ColorSpot.BackColor = System.Drawing.Color.Transparent
        Me.ButtonX_ColorSpot.ColorTable = DevComponents.DotNetBar.eButtonColor.Flat
        Me.ButtonX_ColorSpot.Command = Me.CMD_SpotPerformClick
        resources.ApplyResources(Me.ButtonX_ColorSpot, "ButtonX_ColorSpot")
        Me.ButtonX_ColorSpot.Name = "ButtonX_ColorSpot"
        Me.ButtonX_ColorSpot.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor()
        Me.ButtonX_ColorSpot.Style = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        '
        'CMD_SpotPerformClick
        '
        Me.CMD_SpotPerformClick.Name = "CMD_SpotPerformClick"
        '
        'ButtonX_ColorCMYK
        '
        Me.ButtonX_ColorCMYK.AccessibleRole = System.Windows.Forms.AccessibleRole.RadioButton
        Me.ButtonX_ColorCMYK.AntiAlias = True
        Me.ButtonX_ColorCMYK.BackColor = System.Drawing.Color.Transparent
        Me.ButtonX_ColorCMYK.Checked = True
        Me.ButtonX_ColorCMYK.ColorTable = DevComponents.DotNetBar.eButtonColor.Flat
        Me.ButtonX_ColorCMYK.Command = Me.CMD_CMYKPerformClick
        resources.ApplyResources(Me.ButtonX_ColorCMYK, "ButtonX_ColorCMYK")
        Me.ButtonX_ColorCMYK.Name = "ButtonX_ColorCMYK"
        Me.ButtonX_ColorCMYK.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor()
        Me.ButtonX_ColorCMYK.Style = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        '
        'CMD_CMYKPerformClick
        '
        Me.CMD_CMYKPerformClick.Name = "CMD_CMYKPerformClick"
        '
        'tlpKD
        '
        resources.ApplyResources(Me.tlpKD, "tlpKD")
        Me.tlpKD.Controls.Add(Me.ButtonX_Nowy, 3, 0)
        Me.tlpKD.Controls.Add(Me.CBox_ListaSpot, 0, 0)
        Me.tlpKD.Controls.Add(Me.ButtonX_Zapisz, 1, 0)
        Me.tlpKD.Controls.Add(Me.ButtonX_Usun, 2, 0)
        Me.tlpKD.Name = "tlpKD"
        '
        'ButtonX_Nowy
        '
        Me.ButtonX_Nowy.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonX_Nowy.AntiAlias = True
        resources.ApplyResources(Me.ButtonX_Nowy, "ButtonX_Nowy")
        Me.ButtonX_Nowy.BackColor = System.Drawing.Color.Transparent
        Me.ButtonX_Nowy.ColorTable = DevComponents.DotNetBar.eButtonColor.Flat
        Me.ButtonX_Nowy.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ButtonX_Nowy.HotTrackingStyle = DevComponents.DotNetBar.eHotTrackingStyle.Color
        Me.ButtonX_Nowy.Image = My.Resources.Resources.CircleAdd16
        Me.ButtonX_Nowy.ImageFixedSize = New System.Drawing.Size(16, 16)
        Me.ButtonX_Nowy.Name = "ButtonX_Nowy"
        Me.ButtonX_Nowy.PopupSide = DevComponents.DotNetBar.ePopupSide.Bottom
        Me.ButtonX_Nowy.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor()
        Me.ButtonX_Nowy.ShowSubItems = False
        Me.ButtonX_Nowy.Style = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        Me.ButtonX_Nowy.SubItemsExpandWidth = 30
        Me.ButtonX_Nowy.SymbolSize = 12.0!
        '
        'CBox_ListaSpot
        '
        Me.CBox_ListaSpot.DisplayMember = "Nazwa"
        resources.ApplyResources(Me.CBox_ListaSpot, "CBox_ListaSpot")
        Me.CBox_ListaSpot.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.CBox_ListaSpot.ForeColor = System.Drawing.Color.Black
        Me.CBox_ListaSpot.FormattingEnabled = True
        Me.CBox_ListaSpot.Name = "CBox_ListaSpot"
        Me.CBox_ListaSpot.Style = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        '
        'ButtonX_Zapisz
        '
        Me.ButtonX_Zapisz.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonX_Zapisz.AntiAlias = True
        resources.ApplyResources(Me.ButtonX_Zapisz, "ButtonX_Zapisz")
        Me.ButtonX_Zapisz.BackColor = System.Drawing.Color.Transparent
        Me.ButtonX_Zapisz.ColorTable = DevComponents.DotNetBar.eButtonColor.Flat
        Me.ButtonX_Zapisz.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ButtonX_Zapisz.HotTrackingStyle = DevComponents.DotNetBar.eHotTrackingStyle.Color
        Me.ButtonX_Zapisz.Image = My.Resources.Resources.Save16
        Me.ButtonX_Zapisz.Name = "ButtonX_Zapisz"
        Me.ButtonX_Zapisz.PopupSide = DevComponents.DotNetBar.ePopupSide.Bottom
        Me.ButtonX_Zapisz.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor()
        Me.ButtonX_Zapisz.ShowSubItems = False
        Me.ButtonX_Zapisz.Style = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        Me.ButtonX_Zapisz.SubItemsExpandWidth = 30
        Me.ButtonX_Zapisz.SymbolSize = 12.0!
        '
        'ButtonX_Usun
        '
        Me.ButtonX_Usun.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonX_Usun.AntiAlias = True
        resources.ApplyResources(Me.ButtonX_Usun, "ButtonX_Usun")
        Me.ButtonX_Usun.BackColor = System.Drawing.Color.Transparent
        Me.ButtonX_Usun.ColorTable = DevComponents.DotNetBar.eButtonColor.Flat
        Me.ButtonX_Usun.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ButtonX_Usun.HotTrackingStyle = DevComponents.DotNetBar.eHotTrackingStyle.Color
        Me.ButtonX_Usun.Image = My.Resources.Resources.Delete161
        Me.ButtonX_Usun.Name = "ButtonX_Usun"
        Me.ButtonX_Usun.PopupSide = DevComponents.DotNetBar.ePopupSide.Bottom
        Me.ButtonX_Usun.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor()
        Me.ButtonX_Usun.ShowSubItems = False
        Me.ButtonX_Usun.Style = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        Me.ButtonX_Usun.SubItemsExpandWidth = 30
        Me.ButtonX_Usun.SymbolSize = 12.0!
        '
        'ButtonAnuluj
        '
        Me.ButtonAnuluj.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonAnuluj.BackColor = System.Drawing.Color.Transparent
        Me.ButtonAnuluj.Checked = True
        Me.ButtonAnuluj.ColorTable = DevComponents.DotNetBar.eButtonColor.Flat
        Me.ButtonAnuluj.DialogResult = System.Windows.Forms.DialogResult.Cancel
        resources.ApplyResources(Me.ButtonAnuluj, "ButtonAnuluj")
        Me.ButtonAnuluj.Name = "ButtonAnuluj"
        Me.ButtonAnuluj.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor()
        Me.ButtonAnuluj.Style = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        '
        'ComboBoxEx2
        '
        Me.ComboBoxEx2.DisplayMember = "Nazwa"
        Me.ComboBoxEx2.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.ComboBoxEx2.ForeColor = System.Drawing.Color.Black
        Me.ComboBoxEx2.FormattingEnabled = True
        resources.ApplyResources(Me.ComboBoxEx2, "ComboBoxEx2")
        Me.ComboBoxEx2.Name = "ComboBoxEx2"
        Me.ComboBoxEx2.Style = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        Me.ComboBoxEx2.TabStop = False
        '
        'L9
        '
        resources.ApplyResources(Me.L9, "L9")
        '
        '
        '
        Me.L9.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.L9.Name = "L9"
        Me.L9.Style = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        '
        'ViewerPasek
        '
        Me.ViewerPasek.ActivePageBorderColor = System.Drawing.Color.Transparent
        Me.ViewerPasek.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.ViewerPasek, "ViewerPasek")
        Me.ViewerPasek.CacheRenderedPages = False
        Me.ViewerPasek.DefaultEllipseAnnotationBorderWidth = 1.0R
        Me.ViewerPasek.DefaultInkAnnotationWidth = 1.0R
        Me.ViewerPasek.DefaultRectangleAnnotationBorderWidth = 1.0R
        Me.ViewerPasek.Document = Me.PdfDocumentPasek
        Me.ViewerPasek.DownscaleLargeImages = False
        Me.ViewerPasek.EnableKeyboardScroll = False
        Me.ViewerPasek.EnableRepeatedKeys = False
        Me.ViewerPasek.MouseWheelScrollDelta = 3
        Me.ViewerPasek.Name = "ViewerPasek"
        Me.ViewerPasek.PageBorderColor = System.Drawing.Color.White
        Me.ViewerPasek.PageDisplayLayout = O2S.Components.PDFView4NET.PDFPageDisplayLayout.OneColumn
        Me.ViewerPasek.PageNumber = 0
        Me.ViewerPasek.RenderingProgressColor = System.Drawing.Color.Empty
        Me.ViewerPasek.RenderingProgressDisplay = O2S.Components.PDFView4NET.PDFRenderingProgressDisplayMode.None
        Me.ViewerPasek.RenderPageOnZoomOut = True
        Me.ViewerPasek.RequiredFormFieldHighlightColor = System.Drawing.Color.Empty
        Me.ViewerPasek.ScrollPosition = New System.Drawing.Point(0, 0)
        Me.ViewerPasek.ShowAnnotations = False
        Me.ViewerPasek.SubstituteFonts = Nothing
        Me.ViewerPasek.WorkMode = O2S.Components.PDFView4NET.UserInteractiveWorkMode.None
        Me.ViewerPasek.ZoomMode = O2S.Components.PDFView4NET.PDFZoomMode.FitHeight
        '
        'PdfDocumentPasek
        '
        Me.PdfDocumentPasek.Metadata = Nothing
        Me.PdfDocumentPasek.PageLayout = O2S.Components.PDFView4NET.PDFPageLayout.SinglePage
        Me.PdfDocumentPasek.PageMode = O2S.Components.PDFView4NET.PDFPageMode.None
        Me.PdfDocumentPasek.PrerenderDocumentPages = True
        Me.PdfDocumentPasek.SerialNumber = "YOUR-PDFVIEW4NET-SERIAL-NUMBER"
        '
        'Form_Kolor
        '
        Me.AcceptButton = Me.ButtonOK
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.White
        Me.CancelButton = Me.ButtonAnuluj
        Me.CaptionFont = New System.Drawing.Font("Arial", 9.0!)
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.ViewerPasek)
        Me.Controls.Add(Me.L9)
        Me.Controls.Add(Me.ComboBoxEx2)
        Me.Controls.Add(Me.ButtonAnuluj)
        Me.Controls.Add(Me.ButtonOK)
        Me.Controls.Add(Me.GroupPanel1)
        Me.DoubleBuffered = True
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Form_Kolor"
        Me.ShowInTaskbar = False
        Me.TopLeftCornerSize = 0
        Me.TopRightCornerSize = 0
        Me.GroupPanel1.ResumeLayout(False)
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        CType(Me.nudC, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudM, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudY, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudK, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.tlpKD.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents GroupPanel1 As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents ButtonX_ColorCMYK As DevComponents.DotNetBar.ButtonX
    Friend WithEvents TableLayoutPanel2 As TableLayoutPanel
    Friend WithEvents TableLayoutPanel1 As TableLayoutPanel
    Friend WithEvents L4 As DevComponents.DotNetBar.LabelX
    Friend WithEvents L3 As DevComponents.DotNetBar.LabelX
    Friend WithEvents L2 As DevComponents.DotNetBar.LabelX
    Friend WithEvents L1 As DevComponents.DotNetBar.LabelX
    Friend WithEvents L8 As DevComponents.DotNetBar.LabelX
    Friend WithEvents L7 As DevComponents.DotNetBar.LabelX
    Friend WithEvents L6 As DevComponents.DotNetBar.LabelX
    Friend WithEvents L5 As DevComponents.DotNetBar.LabelX
    Friend WithEvents ButtonOK As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ButtonAnuluj As DevComponents.DotNetBar.ButtonX
    Friend WithEvents TableLayoutPanel3 As TableLayoutPanel
    Friend WithEvents ButtonX_Zapisz As DevComponents.DotNetBar.ButtonX
    Friend WithEvents tlpKD As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents CBox_ListaSpot As DevComponents.DotNetBar.Controls.ComboBoxEx
    Friend WithEvents ButtonX_Nowy As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ButtonX_Usun As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ButtonX_ColorSpot As DevComponents.DotNetBar.ButtonX
    Friend WithEvents SliderTinta As DevComponents.DotNetBar.Controls.Slider
    Friend WithEvents ComboBoxEx2 As DevComponents.DotNetBar.Controls.ComboBoxEx
    Friend WithEvents L9 As DevComponents.DotNetBar.LabelX
    Friend WithEvents BtnKasujC As DevComponents.DotNetBar.ButtonX
    Friend WithEvents BtnKasujK As DevComponents.DotNetBar.ButtonX
    Friend WithEvents SliderK As DevComponents.DotNetBar.Controls.Slider
    Friend WithEvents SliderY As DevComponents.DotNetBar.Controls.Slider
    Friend WithEvents BtnKasujY As DevComponents.DotNetBar.ButtonX
    Friend WithEvents SliderM As DevComponents.DotNetBar.Controls.Slider
    Friend WithEvents SliderC As DevComponents.DotNetBar.Controls.Slider
    Friend WithEvents BtnKasujM As DevComponents.DotNetBar.ButtonX
    Friend WithEvents nudM As NumericUpDown
    Friend WithEvents nudC As NumericUpDown
    Friend WithEvents nudY As NumericUpDown
    Friend WithEvents nudK As NumericUpDown
    Friend WithEvents CMD_SpotPerformClick As DevComponents.DotNetBar.Command
    Friend WithEvents CMD_CMYKPerformClick As DevComponents.DotNetBar.Command
    Friend WithEvents ViewerPasek As O2S.Components.PDFView4NET.PDFPageView
    Friend WithEvents PdfDocumentPasek As O2S.Components.PDFView4NET.PDFDocument
End Class
End Namespace
