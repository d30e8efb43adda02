Namespace Prinera
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class Dodatkowe_QR
    Inherits DevComponents.DotNetBar.Office2007Form

    'Formularz przesłania metodę dispose, aby wyczyścić listę składników.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Wymagane przez projektanta formularzy systemu Windows
    Private components As System.ComponentModel.IContainer

    'UWAGA: następująca procedura jest wymagana przez projektanta formularzy systemu Windows
    'Możesz to modyfikować, używając projektanta formularzy systemu Windows.
    'Nie należy modyfikować za pomocą edytora kodu.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Dodatkowe_QR))
        Me.TableLayoutPanel13 = New System.Windows.Forms.TableLayoutPanel()
        Me.GroupPanel3 = New DevComponents.DotNetBar.Controls.GroupPanel()
        Me.TableLayoutPanel7 = New System.Windows.Forms.TableLayoutPanel()
        Me.GroupPanel6 = New DevComponents.DotNetBar.Controls.GroupPanel()
        Me.TableLayoutPanel12 = New System.Windows.Forms.TableLayoutPanel()
        Me.Button_Otworz1 = New DevComponents.DotNetBar.ButtonX()
        Me.SB_KodyOsobno = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.GroupPanel5 = New DevComponents.DotNetBar.Controls.GroupPanel()
        Me.TableLayoutPanel9 = New System.Windows.Forms.TableLayoutPanel()
        Me.ButtonX_Wykonaj = New DevComponents.DotNetBar.ButtonX()
        Me.TB_SingleCode = New System.Windows.Forms.TextBox()
        Me.GP_RozmiarKodu = New DevComponents.DotNetBar.Controls.GroupPanel()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.Lbl_rozmiar = New DevComponents.DotNetBar.LabelX()
        Me.EP_Parametry = New DevComponents.DotNetBar.ExpandablePanel()
        Me.TableLayoutPanel5 = New System.Windows.Forms.TableLayoutPanel()
        Me.GroupPanel2 = New DevComponents.DotNetBar.Controls.GroupPanel()
        Me.TableLayoutPanel6 = New System.Windows.Forms.TableLayoutPanel()
        Me.RadioM = New System.Windows.Forms.RadioButton()
        Me.RadioH = New System.Windows.Forms.RadioButton()
        Me.RadioQ = New System.Windows.Forms.RadioButton()
        Me.RadioL = New System.Windows.Forms.RadioButton()
        Me.GroupPanel1 = New DevComponents.DotNetBar.Controls.GroupPanel()
        Me.TableLayoutPanel8 = New System.Windows.Forms.TableLayoutPanel()
        Me.SwitchTransparentBackground = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.btn_KolorTla = New DevComponents.DotNetBar.ButtonX()
        Me.TableLayoutPanel4 = New System.Windows.Forms.TableLayoutPanel()
        Me.Nud_Wersja = New System.Windows.Forms.NumericUpDown()
        Me.LabelX2 = New DevComponents.DotNetBar.LabelX()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.Nud_MarginesLP = New System.Windows.Forms.NumericUpDown()
        Me.LabelX1 = New DevComponents.DotNetBar.LabelX()
        Me.btn_KolorKodu = New DevComponents.DotNetBar.ButtonX()
        Me.TableLayoutPanel11 = New System.Windows.Forms.TableLayoutPanel()
        Me.CB_TrybKodowania = New System.Windows.Forms.ComboBox()
        Me.LabelX3 = New DevComponents.DotNetBar.LabelX()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.TableLayoutProgress = New System.Windows.Forms.TableLayoutPanel()
        Me.ProgressCircle = New DevComponents.DotNetBar.Controls.CircularProgress()
        Me.BTB_Anuluj = New DevComponents.DotNetBar.ButtonX()
        Me.TableLayoutPanel13.SuspendLayout()
        Me.GroupPanel3.SuspendLayout()
        Me.TableLayoutPanel7.SuspendLayout()
        Me.GroupPanel6.SuspendLayout()
        Me.TableLayoutPanel12.SuspendLayout()
        Me.GroupPanel5.SuspendLayout()
        Me.TableLayoutPanel9.SuspendLayout()
        Me.GP_RozmiarKodu.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.EP_Parametry.SuspendLayout()
        Me.TableLayoutPanel5.SuspendLayout()
        Me.GroupPanel2.SuspendLayout()
        Me.TableLayoutPanel6.SuspendLayout()
        Me.GroupPanel1.SuspendLayout()
        Me.TableLayoutPanel8.SuspendLayout()
        Me.TableLayoutPanel4.SuspendLayout()
        CType(Me.Nud_Wersja, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel2.SuspendLayout()
        CType(Me.Nud_MarginesLP, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel11.SuspendLayout()
        Me.TableLayoutProgress.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel13
        '
        resources.ApplyResources(Me.TableLayoutPanel13, "TableLayoutPanel13")
        Me.TableLayoutPanel13.Controls.Add(Me.GroupPanel3, 0, 1)
        Me.TableLayoutPanel13.Controls.Add(Me.GP_RozmiarKodu, 0, 0)
        Me.TableLayoutPanel13.Name = "TableLayoutPanel13"
        '
        'GroupPanel3
        '
        Me.GroupPanel3.BackColor = System.Drawing.Color.FromArgb(CType(CType(45, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(48, Byte), Integer))
        Me.GroupPanel3.CanvasColor = System.Drawing.Color.FromArgb(CType(CType(45, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(48, Byte), Integer))
        Me.GroupPanel3.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.GroupPanel3.Controls.Add(Me.TableLayoutPanel7)
        Me.GroupPanel3.DisabledBackColor = System.Drawing.Color.Empty
        resources.ApplyResources(Me.GroupPanel3, "GroupPanel3")
        Me.GroupPanel3.DrawTitleBox = False
        Me.GroupPanel3.Name = "GroupPanel3"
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
        Me.GroupPanel3.Style.CornerType = DevComponents.DotNetBar.eCornerType.Rounded
        Me.GroupPanel3.Style.TextAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Center
        Me.GroupPanel3.Style.TextColor = System.Drawing.Color.Gray
        Me.GroupPanel3.Style.TextLineAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Near
        Me.GroupPanel3.StyleMouseDown.CornerType = DevComponents.DotNetBar.eCornerType.Rounded
        Me.GroupPanel3.StyleMouseOver.BorderColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(130, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.GroupPanel3.StyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Rounded
        '
        'TableLayoutPanel7
        '
        resources.ApplyResources(Me.TableLayoutPanel7, "TableLayoutPanel7")
        Me.TableLayoutPanel7.Controls.Add(Me.GroupPanel6, 0, 1)
        Me.TableLayoutPanel7.Controls.Add(Me.GroupPanel5, 0, 0)
        Me.TableLayoutPanel7.Name = "TableLayoutPanel7"
        '
        'GroupPanel6
        '
        Me.GroupPanel6.BackColor = System.Drawing.Color.FromArgb(CType(CType(45, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(48, Byte), Integer))
        Me.GroupPanel6.CanvasColor = System.Drawing.Color.FromArgb(CType(CType(45, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(48, Byte), Integer))
        Me.GroupPanel6.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.GroupPanel6.Controls.Add(Me.TableLayoutPanel12)
        Me.GroupPanel6.DisabledBackColor = System.Drawing.Color.Empty
        resources.ApplyResources(Me.GroupPanel6, "GroupPanel6")
        Me.GroupPanel6.DrawTitleBox = False
        Me.GroupPanel6.Name = "GroupPanel6"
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
        Me.GroupPanel6.Style.CornerType = DevComponents.DotNetBar.eCornerType.Rounded
        Me.GroupPanel6.Style.TextAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Center
        Me.GroupPanel6.Style.TextColor = System.Drawing.Color.Gray
        Me.GroupPanel6.Style.TextLineAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Near
        Me.GroupPanel6.StyleMouseDown.CornerType = DevComponents.DotNetBar.eCornerType.Rounded
        Me.GroupPanel6.StyleMouseOver.BorderColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(130, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.GroupPanel6.StyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Rounded
        '
        'TableLayoutPanel12
        '
        resources.ApplyResources(Me.TableLayoutPanel12, "TableLayoutPanel12")
        Me.TableLayoutPanel12.Controls.Add(Me.Button_Otworz1, 0, 0)
        Me.TableLayoutPanel12.Controls.Add(Me.SB_KodyOsobno, 0, 1)
        Me.TableLayoutPanel12.Name = "TableLayoutPanel12"
        '
        'Button_Otworz1
        '
        Me.Button_Otworz1.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.Button_Otworz1.BackColor = System.Drawing.Color.Transparent
        Me.Button_Otworz1.Checked = True
        Me.Button_Otworz1.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueOrb
        resources.ApplyResources(Me.Button_Otworz1, "Button_Otworz1")
        Me.Button_Otworz1.Name = "Button_Otworz1"
        Me.Button_Otworz1.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.Button_Otworz1.SymbolSize = 15.0!
        '
        'SB_KodyOsobno
        '
        Me.SB_KodyOsobno.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Rounded
        Me.SB_KodyOsobno.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.SB_KodyOsobno, "SB_KodyOsobno")
        Me.SB_KodyOsobno.Name = "SB_KodyOsobno"
        Me.SB_KodyOsobno.ReadOnlyMarkerColor = System.Drawing.Color.Empty
        Me.SB_KodyOsobno.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.SB_KodyOsobno.SwitchWidth = 14
        '
        'GroupPanel5
        '
        Me.GroupPanel5.BackColor = System.Drawing.Color.FromArgb(CType(CType(45, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(48, Byte), Integer))
        Me.GroupPanel5.CanvasColor = System.Drawing.Color.FromArgb(CType(CType(45, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(48, Byte), Integer))
        Me.GroupPanel5.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.GroupPanel5.Controls.Add(Me.TableLayoutPanel9)
        Me.GroupPanel5.DisabledBackColor = System.Drawing.Color.Empty
        resources.ApplyResources(Me.GroupPanel5, "GroupPanel5")
        Me.GroupPanel5.DrawTitleBox = False
        Me.GroupPanel5.Name = "GroupPanel5"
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
        Me.GroupPanel5.Style.CornerType = DevComponents.DotNetBar.eCornerType.Rounded
        Me.GroupPanel5.Style.TextAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Center
        Me.GroupPanel5.Style.TextColor = System.Drawing.Color.Gray
        Me.GroupPanel5.Style.TextLineAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Near
        Me.GroupPanel5.StyleMouseDown.CornerType = DevComponents.DotNetBar.eCornerType.Rounded
        Me.GroupPanel5.StyleMouseOver.BorderColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(130, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.GroupPanel5.StyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Rounded
        '
        'TableLayoutPanel9
        '
        resources.ApplyResources(Me.TableLayoutPanel9, "TableLayoutPanel9")
        Me.TableLayoutPanel9.Controls.Add(Me.ButtonX_Wykonaj, 1, 0)
        Me.TableLayoutPanel9.Controls.Add(Me.TB_SingleCode, 0, 0)
        Me.TableLayoutPanel9.Name = "TableLayoutPanel9"
        '
        'ButtonX_Wykonaj
        '
        Me.ButtonX_Wykonaj.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonX_Wykonaj.Checked = True
        Me.ButtonX_Wykonaj.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueOrb
        resources.ApplyResources(Me.ButtonX_Wykonaj, "ButtonX_Wykonaj")
        Me.ButtonX_Wykonaj.Name = "ButtonX_Wykonaj"
        Me.ButtonX_Wykonaj.PopupSide = DevComponents.DotNetBar.ePopupSide.Bottom
        Me.ButtonX_Wykonaj.ShowSubItems = False
        Me.ButtonX_Wykonaj.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ButtonX_Wykonaj.SubItemsExpandWidth = 24
        '
        'TB_SingleCode
        '
        resources.ApplyResources(Me.TB_SingleCode, "TB_SingleCode")
        Me.TB_SingleCode.Name = "TB_SingleCode"
        '
        'GP_RozmiarKodu
        '
        Me.GP_RozmiarKodu.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(242, Byte), Integer))
        Me.GP_RozmiarKodu.CanvasColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(242, Byte), Integer))
        Me.GP_RozmiarKodu.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.GP_RozmiarKodu.Controls.Add(Me.TableLayoutPanel1)
        Me.GP_RozmiarKodu.DisabledBackColor = System.Drawing.Color.Empty
        Me.GP_RozmiarKodu.DrawTitleBox = False
        resources.ApplyResources(Me.GP_RozmiarKodu, "GP_RozmiarKodu")
        Me.GP_RozmiarKodu.Name = "GP_RozmiarKodu"
        Me.GP_RozmiarKodu.Style.BackColorGradientAngle = 90
        Me.GP_RozmiarKodu.Style.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GP_RozmiarKodu.Style.BorderBottomWidth = 1
        Me.GP_RozmiarKodu.Style.BorderColor = System.Drawing.Color.Gray
        Me.GP_RozmiarKodu.Style.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GP_RozmiarKodu.Style.BorderLeftWidth = 1
        Me.GP_RozmiarKodu.Style.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GP_RozmiarKodu.Style.BorderRightWidth = 1
        Me.GP_RozmiarKodu.Style.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GP_RozmiarKodu.Style.BorderTopWidth = 1
        Me.GP_RozmiarKodu.Style.CornerDiameter = 4
        Me.GP_RozmiarKodu.Style.CornerType = DevComponents.DotNetBar.eCornerType.Rounded
        Me.GP_RozmiarKodu.Style.TextAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Center
        Me.GP_RozmiarKodu.Style.TextColor = System.Drawing.Color.Gray
        Me.GP_RozmiarKodu.Style.TextLineAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Near
        Me.GP_RozmiarKodu.StyleMouseDown.CornerType = DevComponents.DotNetBar.eCornerType.Rounded
        Me.GP_RozmiarKodu.StyleMouseOver.BorderColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(130, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.GP_RozmiarKodu.StyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Rounded
        '
        'TableLayoutPanel1
        '
        resources.ApplyResources(Me.TableLayoutPanel1, "TableLayoutPanel1")
        Me.TableLayoutPanel1.Controls.Add(Me.Lbl_rozmiar, 0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        '
        'Lbl_rozmiar
        '
        Me.Lbl_rozmiar.BackColor = System.Drawing.Color.Transparent
        Me.Lbl_rozmiar.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Rounded
        resources.ApplyResources(Me.Lbl_rozmiar, "Lbl_rozmiar")
        Me.Lbl_rozmiar.Name = "Lbl_rozmiar"
        Me.Lbl_rozmiar.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.Lbl_rozmiar.TextAlignment = System.Drawing.StringAlignment.Center
        '
        'EP_Parametry
        '
        Me.EP_Parametry.CanvasColor = System.Drawing.SystemColors.Control
        Me.EP_Parametry.CollapseDirection = DevComponents.DotNetBar.eCollapseDirection.RightToLeft
        Me.EP_Parametry.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.EP_Parametry.Controls.Add(Me.TableLayoutPanel5)
        Me.EP_Parametry.DisabledBackColor = System.Drawing.Color.Empty
        resources.ApplyResources(Me.EP_Parametry, "EP_Parametry")
        Me.EP_Parametry.Expanded = False
        Me.EP_Parametry.ExpandedBounds = New System.Drawing.Rectangle(10, 90, 335, 366)
        Me.EP_Parametry.ExpandOnTitleClick = True
        Me.EP_Parametry.HideControlsWhenCollapsed = True
        Me.EP_Parametry.Name = "EP_Parametry"
        Me.EP_Parametry.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.EP_Parametry.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.EP_Parametry.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.EP_Parametry.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemText
        Me.EP_Parametry.Style.GradientAngle = 90
        Me.EP_Parametry.TabStop = True
        Me.EP_Parametry.TitleStyle.Alignment = System.Drawing.StringAlignment.Center
        Me.EP_Parametry.TitleStyle.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.EP_Parametry.TitleStyle.Border = DevComponents.DotNetBar.eBorderType.RaisedInner
        Me.EP_Parametry.TitleStyle.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.EP_Parametry.TitleStyle.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.EP_Parametry.TitleStyle.GradientAngle = 90
        '
        'TableLayoutPanel5
        '
        resources.ApplyResources(Me.TableLayoutPanel5, "TableLayoutPanel5")
        Me.TableLayoutPanel5.Controls.Add(Me.GroupPanel2, 0, 5)
        Me.TableLayoutPanel5.Controls.Add(Me.GroupPanel1, 0, 1)
        Me.TableLayoutPanel5.Controls.Add(Me.TableLayoutPanel4, 0, 3)
        Me.TableLayoutPanel5.Controls.Add(Me.TableLayoutPanel2, 0, 2)
        Me.TableLayoutPanel5.Controls.Add(Me.btn_KolorKodu, 0, 0)
        Me.TableLayoutPanel5.Controls.Add(Me.TableLayoutPanel11, 0, 4)
        Me.TableLayoutPanel5.Name = "TableLayoutPanel5"
        '
        'GroupPanel2
        '
        Me.GroupPanel2.BackColor = System.Drawing.Color.FromArgb(CType(CType(45, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(48, Byte), Integer))
        Me.GroupPanel2.CanvasColor = System.Drawing.Color.FromArgb(CType(CType(45, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(48, Byte), Integer))
        Me.GroupPanel2.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.GroupPanel2.Controls.Add(Me.TableLayoutPanel6)
        Me.GroupPanel2.DisabledBackColor = System.Drawing.Color.Empty
        resources.ApplyResources(Me.GroupPanel2, "GroupPanel2")
        Me.GroupPanel2.DrawTitleBox = False
        Me.GroupPanel2.Name = "GroupPanel2"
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
        Me.GroupPanel2.Style.CornerType = DevComponents.DotNetBar.eCornerType.Rounded
        Me.GroupPanel2.Style.TextAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Center
        Me.GroupPanel2.Style.TextColor = System.Drawing.Color.Gray
        Me.GroupPanel2.Style.TextLineAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Near
        Me.GroupPanel2.StyleMouseDown.CornerType = DevComponents.DotNetBar.eCornerType.Rounded
        Me.GroupPanel2.StyleMouseOver.BorderColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(130, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.GroupPanel2.StyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Rounded
        '
        'TableLayoutPanel6
        '
        resources.ApplyResources(Me.TableLayoutPanel6, "TableLayoutPanel6")
        Me.TableLayoutPanel6.Controls.Add(Me.RadioM, 0, 0)
        Me.TableLayoutPanel6.Controls.Add(Me.RadioH, 2, 0)
        Me.TableLayoutPanel6.Controls.Add(Me.RadioQ, 1, 0)
        Me.TableLayoutPanel6.Controls.Add(Me.RadioL, 0, 0)
        Me.TableLayoutPanel6.Name = "TableLayoutPanel6"
        '
        'RadioM
        '
        resources.ApplyResources(Me.RadioM, "RB_M")
        Me.RadioM.Checked = True
        Me.RadioM.Name = "RB_M"
        Me.RadioM.TabStop = True
        Me.RadioM.UseVisualStyleBackColor = True
        '
        'RadioH
        '
        resources.ApplyResources(Me.RadioH, "RB_H")
        Me.RadioH.Name = "RB_H"
        Me.RadioH.UseVisualStyleBackColor = True
        '
        'RadioQ
        '
        resources.ApplyResources(Me.RadioQ, "RB_Q")
        Me.RadioQ.Name = "RB_Q"
        Me.RadioQ.UseVisualStyleBackColor = True
        '
        'RadioL
        '
        resources.ApplyResources(Me.RadioL, "RB_L")
        Me.RadioL.Name = "RB_L"
        Me.RadioL.UseVisualStyleBackColor = True
        '
        'GroupPanel1
        '
        Me.GroupPanel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(45, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(48, Byte), Integer))
        Me.GroupPanel1.CanvasColor = System.Drawing.Color.FromArgb(CType(CType(45, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(48, Byte), Integer))
        Me.GroupPanel1.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.GroupPanel1.Controls.Add(Me.TableLayoutPanel8)
        Me.GroupPanel1.DisabledBackColor = System.Drawing.Color.Empty
        resources.ApplyResources(Me.GroupPanel1, "GroupPanel1")
        Me.GroupPanel1.DrawTitleBox = False
        Me.GroupPanel1.Name = "GroupPanel1"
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
        Me.GroupPanel1.Style.CornerType = DevComponents.DotNetBar.eCornerType.Rounded
        Me.GroupPanel1.Style.TextAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Center
        Me.GroupPanel1.Style.TextColor = System.Drawing.Color.Gray
        Me.GroupPanel1.Style.TextLineAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Near
        Me.GroupPanel1.StyleMouseDown.CornerType = DevComponents.DotNetBar.eCornerType.Rounded
        Me.GroupPanel1.StyleMouseOver.BorderColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(130, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.GroupPanel1.StyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Rounded
        '
        'TableLayoutPanel8
        '
        resources.ApplyResources(Me.TableLayoutPanel8, "TableLayoutPanel8")
        Me.TableLayoutPanel8.Controls.Add(Me.SwitchTransparentBackground, 0, 0)
        Me.TableLayoutPanel8.Controls.Add(Me.btn_KolorTla, 0, 1)
        Me.TableLayoutPanel8.Name = "TableLayoutPanel8"
        '
        'SwitchTransparentBackground
        '
        Me.SwitchTransparentBackground.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Rounded
        Me.SwitchTransparentBackground.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.SwitchTransparentBackground, "SB_TloPrzezroczyste")
        Me.SwitchTransparentBackground.Name = "SB_TloPrzezroczyste"
        Me.SwitchTransparentBackground.ReadOnlyMarkerColor = System.Drawing.Color.Empty
        Me.SwitchTransparentBackground.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        '
        'btn_KolorTla
        '
        Me.btn_KolorTla.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btn_KolorTla.BackColor = System.Drawing.Color.Transparent
        Me.btn_KolorTla.Checked = True
        Me.btn_KolorTla.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueOrb
        resources.ApplyResources(Me.btn_KolorTla, "btn_KolorTla")
        Me.btn_KolorTla.Name = "btn_KolorTla"
        Me.btn_KolorTla.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor()
        Me.btn_KolorTla.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        '
        'TableLayoutPanel4
        '
        resources.ApplyResources(Me.TableLayoutPanel4, "TableLayoutPanel4")
        Me.TableLayoutPanel4.Controls.Add(Me.Nud_Wersja, 0, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.LabelX2, 0, 0)
        Me.TableLayoutPanel4.Name = "TableLayoutPanel4"
        '
        'Nud_Wersja
        '
        resources.ApplyResources(Me.Nud_Wersja, "Nud_Wersja")
        Me.Nud_Wersja.Maximum = New Decimal(New Integer() {40, 0, 0, 0})
        Me.Nud_Wersja.Name = "Nud_Wersja"
        '
        'LabelX2
        '
        resources.ApplyResources(Me.LabelX2, "LabelX2")
        Me.LabelX2.BackColor = System.Drawing.Color.Transparent
        Me.LabelX2.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Rounded
        Me.LabelX2.Name = "LabelX2"
        Me.LabelX2.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.LabelX2.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'TableLayoutPanel2
        '
        resources.ApplyResources(Me.TableLayoutPanel2, "TableLayoutPanel2")
        Me.TableLayoutPanel2.Controls.Add(Me.Nud_MarginesLP, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.LabelX1, 0, 0)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        '
        'Nud_MarginesLP
        '
        resources.ApplyResources(Me.Nud_MarginesLP, "Nud_MarginesLP")
        Me.Nud_MarginesLP.Name = "Nud_MarginesLP"
        Me.Nud_MarginesLP.Value = New Decimal(New Integer() {4, 0, 0, 0})
        '
        'LabelX1
        '
        resources.ApplyResources(Me.LabelX1, "LabelX1")
        Me.LabelX1.BackColor = System.Drawing.Color.Transparent
        Me.LabelX1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Rounded
        Me.LabelX1.Name = "LabelX1"
        Me.LabelX1.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.LabelX1.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'btn_KolorKodu
        '
        Me.btn_KolorKodu.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btn_KolorKodu.BackColor = System.Drawing.Color.Transparent
        Me.btn_KolorKodu.Checked = True
        Me.btn_KolorKodu.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueOrb
        resources.ApplyResources(Me.btn_KolorKodu, "btn_KolorKodu")
        Me.btn_KolorKodu.Name = "btn_KolorKodu"
        Me.btn_KolorKodu.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor()
        Me.btn_KolorKodu.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        '
        'TableLayoutPanel11
        '
        resources.ApplyResources(Me.TableLayoutPanel11, "TableLayoutPanel11")
        Me.TableLayoutPanel11.Controls.Add(Me.CB_TrybKodowania, 1, 0)
        Me.TableLayoutPanel11.Controls.Add(Me.LabelX3, 0, 0)
        Me.TableLayoutPanel11.Name = "TableLayoutPanel11"
        '
        'CB_TrybKodowania
        '
        resources.ApplyResources(Me.CB_TrybKodowania, "CB_TrybKodowania")
        Me.CB_TrybKodowania.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CB_TrybKodowania.FormattingEnabled = True
        Me.CB_TrybKodowania.Items.AddRange(New Object() {resources.GetString("CB_TrybKodowania.Items"), resources.GetString("CB_TrybKodowania.Items1"), resources.GetString("CB_TrybKodowania.Items2"), resources.GetString("CB_TrybKodowania.Items3"), resources.GetString("CB_TrybKodowania.Items4")})
        Me.CB_TrybKodowania.Name = "CB_TrybKodowania"
        '
        'LabelX3
        '
        resources.ApplyResources(Me.LabelX3, "LabelX3")
        Me.LabelX3.BackColor = System.Drawing.Color.Transparent
        Me.LabelX3.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Rounded
        Me.LabelX3.Name = "LabelX3"
        Me.LabelX3.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.LabelX3.TextAlignment = System.Drawing.StringAlignment.Far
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
        'TableLayoutProgress
        '
        Me.TableLayoutProgress.BackColor = System.Drawing.Color.LightGray
        resources.ApplyResources(Me.TableLayoutProgress, "TLP")
        Me.TableLayoutProgress.Controls.Add(Me.ProgressCircle, 1, 1)
        Me.TableLayoutProgress.Name = "TLP"
        '
        'ProgressCircle
        '
        Me.ProgressCircle.BackColor = System.Drawing.Color.Transparent
        Me.ProgressCircle.BackgroundStyle.BackColor = System.Drawing.Color.Transparent
        Me.ProgressCircle.BackgroundStyle.BackColor2 = System.Drawing.Color.Transparent
        Me.ProgressCircle.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Rounded
        Me.ProgressCircle.Cursor = System.Windows.Forms.Cursors.WaitCursor
        resources.ApplyResources(Me.ProgressCircle, "CP")
        Me.ProgressCircle.Name = "CP"
        Me.ProgressCircle.PieBorderDark = System.Drawing.Color.Transparent
        Me.ProgressCircle.PieBorderLight = System.Drawing.Color.Transparent
        Me.ProgressCircle.ProgressBarType = DevComponents.DotNetBar.eCircularProgressType.Donut
        Me.ProgressCircle.ProgressColor = System.Drawing.Color.Gray
        Me.ProgressCircle.ProgressTextColor = System.Drawing.Color.Black
        Me.ProgressCircle.ProgressTextFormat = "P0"
        Me.ProgressCircle.ProgressTextVisible = True
        Me.ProgressCircle.Style = DevComponents.DotNetBar.eDotNetBarStyle.OfficeXP
        '
        'BTB_Anuluj
        '
        Me.BTB_Anuluj.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.BTB_Anuluj.BackColor = System.Drawing.Color.Transparent
        Me.BTB_Anuluj.Checked = True
        Me.BTB_Anuluj.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueOrb
        Me.BTB_Anuluj.DialogResult = System.Windows.Forms.DialogResult.Cancel
        resources.ApplyResources(Me.BTB_Anuluj, "BTB_Anuluj")
        Me.BTB_Anuluj.Name = "BTB_Anuluj"
        Me.BTB_Anuluj.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.BTB_Anuluj.SymbolSize = 15.0!
        '
        'Dodatkowe_QR
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BottomLeftCornerSize = 0
        Me.BottomRightCornerSize = 0
        Me.CancelButton = Me.BTB_Anuluj
        Me.CaptionFont = New System.Drawing.Font("Tahoma", 9.0!)
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.BTB_Anuluj)
        Me.Controls.Add(Me.TableLayoutProgress)
        Me.Controls.Add(Me.EP_Parametry)
        Me.Controls.Add(Me.TableLayoutPanel13)
        Me.DoubleBuffered = True
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Dodatkowe_QR"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Show
        Me.TopLeftCornerSize = 0
        Me.TopRightCornerSize = 0
        Me.TableLayoutPanel13.ResumeLayout(False)
        Me.GroupPanel3.ResumeLayout(False)
        Me.TableLayoutPanel7.ResumeLayout(False)
        Me.GroupPanel6.ResumeLayout(False)
        Me.TableLayoutPanel12.ResumeLayout(False)
        Me.GroupPanel5.ResumeLayout(False)
        Me.TableLayoutPanel9.ResumeLayout(False)
        Me.TableLayoutPanel9.PerformLayout()
        Me.GP_RozmiarKodu.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.EP_Parametry.ResumeLayout(False)
        Me.TableLayoutPanel5.ResumeLayout(False)
        Me.TableLayoutPanel5.PerformLayout()
        Me.GroupPanel2.ResumeLayout(False)
        Me.GroupPanel2.PerformLayout()
        Me.TableLayoutPanel6.ResumeLayout(False)
        Me.TableLayoutPanel6.PerformLayout()
        Me.GroupPanel1.ResumeLayout(False)
        Me.TableLayoutPanel8.ResumeLayout(False)
        Me.TableLayoutPanel4.ResumeLayout(False)
        Me.TableLayoutPanel4.PerformLayout()
        CType(Me.Nud_Wersja, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        CType(Me.Nud_MarginesLP, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel11.ResumeLayout(False)
        Me.TableLayoutPanel11.PerformLayout()
        Me.TableLayoutProgress.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanel13 As TableLayoutPanel
    Friend WithEvents GP_RozmiarKodu As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents ButtonX_Wykonaj As DevComponents.DotNetBar.ButtonX
    Friend WithEvents TableLayoutPanel1 As TableLayoutPanel
    Friend WithEvents OpenFileDialog1 As OpenFileDialog
    Friend WithEvents SaveFileDialog1 As SaveFileDialog
    Friend WithEvents Button_Otworz1 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btn_KolorKodu As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btn_KolorTla As DevComponents.DotNetBar.ButtonX
    Friend WithEvents TableLayoutPanel11 As TableLayoutPanel
    Friend WithEvents LabelX3 As DevComponents.DotNetBar.LabelX
    Friend WithEvents TableLayoutPanel2 As TableLayoutPanel
    Friend WithEvents LabelX1 As DevComponents.DotNetBar.LabelX
    Friend WithEvents TableLayoutPanel4 As TableLayoutPanel
    Friend WithEvents LabelX2 As DevComponents.DotNetBar.LabelX
    Friend WithEvents TableLayoutPanel5 As TableLayoutPanel
    Friend WithEvents Nud_MarginesLP As NumericUpDown
    Friend WithEvents TableLayoutPanel6 As TableLayoutPanel
    Friend WithEvents GroupPanel1 As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents TableLayoutPanel8 As TableLayoutPanel
    Friend WithEvents SwitchTransparentBackground As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents RadioH As RadioButton
    Friend WithEvents RadioQ As RadioButton
    Friend WithEvents RadioL As RadioButton
    Friend WithEvents GroupPanel2 As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents Lbl_rozmiar As DevComponents.DotNetBar.LabelX
    Friend WithEvents SB_KodyOsobno As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents GroupPanel3 As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents TableLayoutPanel7 As TableLayoutPanel
    Friend WithEvents GroupPanel5 As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents TableLayoutPanel9 As TableLayoutPanel
    Friend WithEvents GroupPanel6 As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents TableLayoutPanel12 As TableLayoutPanel
    Friend WithEvents EP_Parametry As DevComponents.DotNetBar.ExpandablePanel
    Friend WithEvents TB_SingleCode As TextBox
    Friend WithEvents RadioM As RadioButton
    Friend WithEvents Nud_Wersja As NumericUpDown
    Friend WithEvents CB_TrybKodowania As ComboBox
    Friend WithEvents TableLayoutProgress As TableLayoutPanel
    Friend WithEvents ProgressCircle As DevComponents.DotNetBar.Controls.CircularProgress
    Friend WithEvents BTB_Anuluj As DevComponents.DotNetBar.ButtonX
End Class
End Namespace
