Namespace Prinera
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Znaczniki_Opis
    Inherits DevComponents.DotNetBar.Office2007Form

    'Formularz przesłania metodę dispose, aby wyczyścić listę składników.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Wymagane przez Projektanta formularzy systemu Windows
    Private components As System.ComponentModel.IContainer

    'UWAGA: następująca procedura jest wymagana przez Projektanta formularzy systemu Windows
    'Możesz to modyfikować, używając Projektanta formularzy systemu Windows.  
    'Nie należy modyfikować za pomocą edytora kodu.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Znaczniki_Opis))
        Me.MarkupGroup = New DevComponents.DotNetBar.Controls.GroupPanel()
        Me.ModeLayout = New System.Windows.Forms.TableLayoutPanel()
        Me.AdditionalInfoLayout = New System.Windows.Forms.TableLayoutPanel()
        Me.btn_KolorInfDodatkowych = New DevComponents.DotNetBar.ButtonX()
        Me.btn_Wybierz = New DevComponents.DotNetBar.ButtonX()
        Me.AdditionalInfoLabel = New DevComponents.DotNetBar.LabelX()
        Me.sb_OpisDod = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.FileNameLayout = New System.Windows.Forms.TableLayoutPanel()
        Me.btn_KolorNazwyPliku = New DevComponents.DotNetBar.ButtonX()
        Me.FileNameLabel = New DevComponents.DotNetBar.LabelX()
        Me.BasicInfoLayout = New System.Windows.Forms.TableLayoutPanel()
        Me.btn_KolorInfPodstawowych = New DevComponents.DotNetBar.ButtonX()
        Me.BasicColorLabel = New DevComponents.DotNetBar.LabelX()
        Me.btn_Definiuj = New DevComponents.DotNetBar.ButtonX()
        Me.sb_OpisP_ArkuszStrona = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.sb_OpisPlik = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.tlp_stopien = New System.Windows.Forms.TableLayoutPanel()
        Me.Pt14Box = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.Pt12Box = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.Pt10Box = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.Pt7Box = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.Pt5Box = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.InkTextLayout = New System.Windows.Forms.TableLayoutPanel()
        Me.K1_text = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.K4_text = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.InkSwitch4 = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.K3_text = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.InkSwitch3 = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.K2_text = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.InkSwitch1 = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.InkSwitch2 = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.SpotInkLayout = New System.Windows.Forms.TableLayoutPanel()
        Me.K5_text = New DevComponents.DotNetBar.LabelX()
        Me.K6_text = New DevComponents.DotNetBar.LabelX()
        Me.K7_text = New DevComponents.DotNetBar.LabelX()
        Me.K8_text = New DevComponents.DotNetBar.LabelX()
        Me.InkSwitch8 = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.InkSwitch5 = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.InkSwitch7 = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.btn_K5 = New DevComponents.DotNetBar.ButtonX()
        Me.btn_K6 = New DevComponents.DotNetBar.ButtonX()
        Me.InkSwitch6 = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.btn_K7 = New DevComponents.DotNetBar.ButtonX()
        Me.btn_K8 = New DevComponents.DotNetBar.ButtonX()
        Me.GP_WielkoscLiter = New DevComponents.DotNetBar.Controls.GroupPanel()
        Me.FontLayout = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.RB_Courier = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.RB_Arial = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.ButtonLayout = New System.Windows.Forms.TableLayoutPanel()
        Me.btn_Anuluj = New DevComponents.DotNetBar.ButtonX()
        Me.btn_OK = New DevComponents.DotNetBar.ButtonX()
        Me.btn_ZapiszDomyslne = New DevComponents.DotNetBar.ButtonItem()
        Me.sb_OPIS = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.MarkupLayout = New System.Windows.Forms.TableLayoutPanel()
        Me.InkExpander = New DevComponents.DotNetBar.ExpandablePanel()
        Me.TextExpander = New DevComponents.DotNetBar.ExpandablePanel()
        Me.GroupPanel2 = New DevComponents.DotNetBar.Controls.GroupPanel()
        Me.PositionLayout = New System.Windows.Forms.TableLayoutPanel()
        Me.chb_OpisNaBoku = New System.Windows.Forms.RadioButton()
        Me.chb_OpisNaGorze = New System.Windows.Forms.RadioButton()
        Me.chb_OpisNaWPoziomej = New System.Windows.Forms.RadioButton()
        Me.chb_OpisNaWPionowej = New System.Windows.Forms.RadioButton()
        Me.MarkupGroup.SuspendLayout()
        Me.ModeLayout.SuspendLayout()
        Me.AdditionalInfoLayout.SuspendLayout()
        Me.FileNameLayout.SuspendLayout()
        Me.BasicInfoLayout.SuspendLayout()
        Me.tlp_stopien.SuspendLayout()
        Me.InkTextLayout.SuspendLayout()
        Me.SpotInkLayout.SuspendLayout()
        Me.GP_WielkoscLiter.SuspendLayout()
        Me.FontLayout.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.ButtonLayout.SuspendLayout()
        Me.MarkupLayout.SuspendLayout()
        Me.InkExpander.SuspendLayout()
        Me.TextExpander.SuspendLayout()
        Me.GroupPanel2.SuspendLayout()
        Me.PositionLayout.SuspendLayout()
        Me.SuspendLayout()
        '
        'MarkupGroup
        '
        Me.MarkupGroup.BackColor = System.Drawing.Color.FromArgb(CType(CType(45, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(48, Byte), Integer))
        Me.MarkupGroup.CanvasColor = System.Drawing.Color.FromArgb(CType(CType(45, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(48, Byte), Integer))
        Me.MarkupGroup.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.MarkupGroup.Controls.Add(Me.ModeLayout)
        Me.MarkupGroup.DisabledBackColor = System.Drawing.Color.Empty
        Me.MarkupGroup.DrawTitleBox = False
        resources.ApplyResources(Me.MarkupGroup, "gp3")
        Me.MarkupGroup.Name = "gp3"
        Me.MarkupGroup.Style.BackColorGradientAngle = 90
        Me.MarkupGroup.Style.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.MarkupGroup.Style.BorderBottomWidth = 1
        Me.MarkupGroup.Style.BorderColor = System.Drawing.Color.Gray
        Me.MarkupGroup.Style.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.MarkupGroup.Style.BorderLeftWidth = 1
        Me.MarkupGroup.Style.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.MarkupGroup.Style.BorderRightWidth = 1
        Me.MarkupGroup.Style.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.MarkupGroup.Style.BorderTopWidth = 1
        Me.MarkupGroup.Style.CornerDiameter = 4
        Me.MarkupGroup.Style.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.MarkupGroup.Style.TextAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Center
        Me.MarkupGroup.Style.TextColor = System.Drawing.Color.Gray
        Me.MarkupGroup.Style.TextLineAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Near
        Me.MarkupGroup.StyleMouseDown.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.MarkupGroup.StyleMouseOver.BorderColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(130, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.MarkupGroup.StyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        'ModeLayout
        '
        resources.ApplyResources(Me.ModeLayout, "tlp8")
        Me.ModeLayout.Controls.Add(Me.AdditionalInfoLayout, 1, 2)
        Me.ModeLayout.Controls.Add(Me.sb_OpisDod, 0, 2)
        Me.ModeLayout.Controls.Add(Me.FileNameLayout, 1, 0)
        Me.ModeLayout.Controls.Add(Me.BasicInfoLayout, 1, 1)
        Me.ModeLayout.Controls.Add(Me.sb_OpisP_ArkuszStrona, 0, 1)
        Me.ModeLayout.Controls.Add(Me.sb_OpisPlik, 0, 0)
        Me.ModeLayout.Name = "tlp8"
        '
        'AdditionalInfoLayout
        '
        resources.ApplyResources(Me.AdditionalInfoLayout, "tlp9")
        Me.AdditionalInfoLayout.Controls.Add(Me.btn_KolorInfDodatkowych, 2, 0)
        Me.AdditionalInfoLayout.Controls.Add(Me.btn_Wybierz, 1, 0)
        Me.AdditionalInfoLayout.Controls.Add(Me.AdditionalInfoLabel, 0, 0)
        Me.AdditionalInfoLayout.Name = "tlp9"
        '
        'btn_KolorInfDodatkowych
        '
        Me.btn_KolorInfDodatkowych.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btn_KolorInfDodatkowych.BackColor = System.Drawing.Color.Transparent
        Me.btn_KolorInfDodatkowych.Checked = True
        Me.btn_KolorInfDodatkowych.ColorTable = DevComponents.DotNetBar.eButtonColor.Flat
        resources.ApplyResources(Me.btn_KolorInfDodatkowych, "btn_KolorInfDodatkowych")
        Me.btn_KolorInfDodatkowych.Name = "btn_KolorInfDodatkowych"
        Me.btn_KolorInfDodatkowych.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor()
        Me.btn_KolorInfDodatkowych.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        '
        'btn_Wybierz
        '
        Me.btn_Wybierz.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btn_Wybierz.BackColor = System.Drawing.Color.Transparent
        Me.btn_Wybierz.Checked = True
        Me.btn_Wybierz.ColorTable = DevComponents.DotNetBar.eButtonColor.Flat
        resources.ApplyResources(Me.btn_Wybierz, "btn_Wybierz")
        Me.btn_Wybierz.Name = "btn_Wybierz"
        Me.btn_Wybierz.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor()
        Me.btn_Wybierz.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        '
        'AdditionalInfoLabel
        '
        Me.AdditionalInfoLabel.BackgroundStyle.BorderBottomWidth = 1
        Me.AdditionalInfoLabel.BackgroundStyle.BorderColor = System.Drawing.Color.Gray
        Me.AdditionalInfoLabel.BackgroundStyle.BorderLeftWidth = 1
        Me.AdditionalInfoLabel.BackgroundStyle.BorderRightWidth = 1
        Me.AdditionalInfoLabel.BackgroundStyle.BorderTopWidth = 1
        Me.AdditionalInfoLabel.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        resources.ApplyResources(Me.AdditionalInfoLabel, "L3")
        Me.AdditionalInfoLabel.Name = "L3"
        Me.AdditionalInfoLabel.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        '
        'sb_OpisDod
        '
        Me.sb_OpisDod.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.sb_OpisDod.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.sb_OpisDod, "sb_OpisDod")
        Me.sb_OpisDod.Name = "sb_OpisDod"
        Me.sb_OpisDod.ReadOnlyMarkerColor = System.Drawing.Color.Empty
        Me.sb_OpisDod.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.sb_OpisDod.SwitchWidth = 14
        Me.sb_OpisDod.Value = True
        Me.sb_OpisDod.ValueObject = CType(-1, Object)
        '
        'FileNameLayout
        '
        resources.ApplyResources(Me.FileNameLayout, "tlp7")
        Me.FileNameLayout.Controls.Add(Me.btn_KolorNazwyPliku, 1, 0)
        Me.FileNameLayout.Controls.Add(Me.FileNameLabel, 0, 0)
        Me.FileNameLayout.Name = "tlp7"
        '
        'btn_KolorNazwyPliku
        '
        Me.btn_KolorNazwyPliku.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btn_KolorNazwyPliku.BackColor = System.Drawing.Color.Transparent
        Me.btn_KolorNazwyPliku.Checked = True
        Me.btn_KolorNazwyPliku.ColorTable = DevComponents.DotNetBar.eButtonColor.Flat
        resources.ApplyResources(Me.btn_KolorNazwyPliku, "btn_KolorNazwyPliku")
        Me.btn_KolorNazwyPliku.Name = "btn_KolorNazwyPliku"
        Me.btn_KolorNazwyPliku.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor()
        Me.btn_KolorNazwyPliku.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        '
        'FileNameLabel
        '
        Me.FileNameLabel.BackgroundStyle.BorderBottomWidth = 1
        Me.FileNameLabel.BackgroundStyle.BorderColor = System.Drawing.Color.Gray
        Me.FileNameLabel.BackgroundStyle.BorderLeftWidth = 1
        Me.FileNameLabel.BackgroundStyle.BorderRightWidth = 1
        Me.FileNameLabel.BackgroundStyle.BorderTopWidth = 1
        Me.FileNameLabel.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        resources.ApplyResources(Me.FileNameLabel, "L1")
        Me.FileNameLabel.Name = "L1"
        Me.FileNameLabel.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        '
        'BasicInfoLayout
        '
        resources.ApplyResources(Me.BasicInfoLayout, "tlp6")
        Me.BasicInfoLayout.Controls.Add(Me.btn_KolorInfPodstawowych, 2, 0)
        Me.BasicInfoLayout.Controls.Add(Me.BasicColorLabel, 0, 0)
        Me.BasicInfoLayout.Controls.Add(Me.btn_Definiuj, 1, 0)
        Me.BasicInfoLayout.Name = "tlp6"
        '
        'btn_KolorInfPodstawowych
        '
        Me.btn_KolorInfPodstawowych.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btn_KolorInfPodstawowych.BackColor = System.Drawing.Color.Transparent
        Me.btn_KolorInfPodstawowych.Checked = True
        Me.btn_KolorInfPodstawowych.ColorTable = DevComponents.DotNetBar.eButtonColor.Flat
        resources.ApplyResources(Me.btn_KolorInfPodstawowych, "btn_KolorInfPodstawowych")
        Me.btn_KolorInfPodstawowych.Name = "btn_KolorInfPodstawowych"
        Me.btn_KolorInfPodstawowych.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor()
        Me.btn_KolorInfPodstawowych.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        '
        'BasicColorLabel
        '
        Me.BasicColorLabel.BackgroundStyle.BorderBottomWidth = 1
        Me.BasicColorLabel.BackgroundStyle.BorderColor = System.Drawing.Color.Gray
        Me.BasicColorLabel.BackgroundStyle.BorderLeftWidth = 1
        Me.BasicColorLabel.BackgroundStyle.BorderRightWidth = 1
        Me.BasicColorLabel.BackgroundStyle.BorderTopWidth = 1
        Me.BasicColorLabel.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        resources.ApplyResources(Me.BasicColorLabel, "L2")
        Me.BasicColorLabel.Name = "L2"
        Me.BasicColorLabel.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        '
        'btn_Definiuj
        '
        Me.btn_Definiuj.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btn_Definiuj.BackColor = System.Drawing.Color.Transparent
        Me.btn_Definiuj.Checked = True
        Me.btn_Definiuj.ColorTable = DevComponents.DotNetBar.eButtonColor.Flat
        resources.ApplyResources(Me.btn_Definiuj, "btn_Definiuj")
        Me.btn_Definiuj.Name = "btn_Definiuj"
        Me.btn_Definiuj.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor()
        Me.btn_Definiuj.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        '
        'sb_OpisP_ArkuszStrona
        '
        Me.sb_OpisP_ArkuszStrona.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.sb_OpisP_ArkuszStrona.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.sb_OpisP_ArkuszStrona, "sb_OpisP_ArkuszStrona")
        Me.sb_OpisP_ArkuszStrona.Name = "sb_OpisP_ArkuszStrona"
        Me.sb_OpisP_ArkuszStrona.ReadOnlyMarkerColor = System.Drawing.Color.Empty
        Me.sb_OpisP_ArkuszStrona.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.sb_OpisP_ArkuszStrona.SwitchWidth = 14
        Me.sb_OpisP_ArkuszStrona.Value = True
        Me.sb_OpisP_ArkuszStrona.ValueObject = CType(-1, Object)
        '
        'sb_OpisPlik
        '
        Me.sb_OpisPlik.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.sb_OpisPlik.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.sb_OpisPlik, "sb_OpisPlik")
        Me.sb_OpisPlik.Name = "sb_OpisPlik"
        Me.sb_OpisPlik.ReadOnlyMarkerColor = System.Drawing.Color.Empty
        Me.sb_OpisPlik.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.sb_OpisPlik.SwitchWidth = 14
        Me.sb_OpisPlik.Value = True
        Me.sb_OpisPlik.ValueObject = CType(-1, Object)
        '
        'tlp_stopien
        '
        resources.ApplyResources(Me.tlp_stopien, "tlp_stopien")
        Me.tlp_stopien.Controls.Add(Me.Pt14Box, 4, 0)
        Me.tlp_stopien.Controls.Add(Me.Pt12Box, 3, 0)
        Me.tlp_stopien.Controls.Add(Me.Pt10Box, 2, 0)
        Me.tlp_stopien.Controls.Add(Me.Pt7Box, 1, 0)
        Me.tlp_stopien.Controls.Add(Me.Pt5Box, 0, 0)
        Me.tlp_stopien.Name = "tlp_stopien"
        '
        'Pt14Box
        '
        resources.ApplyResources(Me.Pt14Box, "RB_14pt")
        Me.Pt14Box.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.Pt14Box.CheckBoxStyle = DevComponents.DotNetBar.eCheckBoxStyle.RadioButton
        Me.Pt14Box.Name = "RB_14pt"
        Me.Pt14Box.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        '
        'Pt12Box
        '
        resources.ApplyResources(Me.Pt12Box, "RB_12pt")
        Me.Pt12Box.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.Pt12Box.CheckBoxStyle = DevComponents.DotNetBar.eCheckBoxStyle.RadioButton
        Me.Pt12Box.Name = "RB_12pt"
        Me.Pt12Box.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        '
        'Pt10Box
        '
        resources.ApplyResources(Me.Pt10Box, "RB_10pt")
        Me.Pt10Box.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.Pt10Box.CheckBoxStyle = DevComponents.DotNetBar.eCheckBoxStyle.RadioButton
        Me.Pt10Box.Name = "RB_10pt"
        Me.Pt10Box.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        '
        'Pt7Box
        '
        resources.ApplyResources(Me.Pt7Box, "RB_7pt")
        Me.Pt7Box.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.Pt7Box.CheckBoxStyle = DevComponents.DotNetBar.eCheckBoxStyle.RadioButton
        Me.Pt7Box.Name = "RB_7pt"
        Me.Pt7Box.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        '
        'Pt5Box
        '
        resources.ApplyResources(Me.Pt5Box, "RB_5pt")
        Me.Pt5Box.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.Pt5Box.CheckBoxStyle = DevComponents.DotNetBar.eCheckBoxStyle.RadioButton
        Me.Pt5Box.Checked = True
        Me.Pt5Box.CheckState = System.Windows.Forms.CheckState.Checked
        Me.Pt5Box.CheckValue = CType(-1, Object)
        Me.Pt5Box.Name = "RB_5pt"
        Me.Pt5Box.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        '
        'InkTextLayout
        '
        Me.InkTextLayout.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.InkTextLayout, "tlp12")
        Me.InkTextLayout.Controls.Add(Me.K1_text, 1, 0)
        Me.InkTextLayout.Controls.Add(Me.K4_text, 1, 3)
        Me.InkTextLayout.Controls.Add(Me.InkSwitch4, 0, 3)
        Me.InkTextLayout.Controls.Add(Me.K3_text, 1, 2)
        Me.InkTextLayout.Controls.Add(Me.InkSwitch3, 0, 2)
        Me.InkTextLayout.Controls.Add(Me.K2_text, 1, 1)
        Me.InkTextLayout.Controls.Add(Me.InkSwitch1, 0, 0)
        Me.InkTextLayout.Controls.Add(Me.InkSwitch2, 0, 1)
        Me.InkTextLayout.Name = "tlp12"
        '
        'K1_text
        '
        Me.K1_text.BackColor = System.Drawing.Color.White
        Me.K1_text.Border.Class = "TextBoxBorder"
        Me.K1_text.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.K1_text.DisabledBackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.K1_text, "K1_text")
        Me.K1_text.ForeColor = System.Drawing.Color.Black
        Me.K1_text.Name = "K1_text"
        Me.K1_text.PreventEnterBeep = True
        '
        'K4_text
        '
        Me.K4_text.BackColor = System.Drawing.Color.White
        Me.K4_text.Border.Class = "TextBoxBorder"
        Me.K4_text.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.K4_text.DisabledBackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.K4_text, "K4_text")
        Me.K4_text.ForeColor = System.Drawing.Color.Black
        Me.K4_text.Name = "K4_text"
        Me.K4_text.PreventEnterBeep = True
        '
        'InkSwitch4
        '
        Me.InkSwitch4.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.InkSwitch4.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.InkSwitch4, "sb_K4")
        Me.InkSwitch4.Name = "sb_K4"
        Me.InkSwitch4.ReadOnlyMarkerColor = System.Drawing.Color.Empty
        Me.InkSwitch4.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.InkSwitch4.SwitchWidth = 14
        Me.InkSwitch4.Value = True
        Me.InkSwitch4.ValueObject = CType(-1, Object)
        '
        'K3_text
        '
        Me.K3_text.BackColor = System.Drawing.Color.White
        Me.K3_text.Border.Class = "TextBoxBorder"
        Me.K3_text.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.K3_text.DisabledBackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.K3_text, "K3_text")
        Me.K3_text.ForeColor = System.Drawing.Color.Black
        Me.K3_text.Name = "K3_text"
        Me.K3_text.PreventEnterBeep = True
        '
        'InkSwitch3
        '
        Me.InkSwitch3.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.InkSwitch3.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.InkSwitch3, "sb_K3")
        Me.InkSwitch3.Name = "sb_K3"
        Me.InkSwitch3.ReadOnlyMarkerColor = System.Drawing.Color.Empty
        Me.InkSwitch3.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.InkSwitch3.SwitchWidth = 14
        Me.InkSwitch3.Value = True
        Me.InkSwitch3.ValueObject = CType(-1, Object)
        '
        'K2_text
        '
        Me.K2_text.BackColor = System.Drawing.Color.White
        Me.K2_text.Border.Class = "TextBoxBorder"
        Me.K2_text.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.K2_text.DisabledBackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.K2_text, "K2_text")
        Me.K2_text.ForeColor = System.Drawing.Color.Black
        Me.K2_text.Name = "K2_text"
        Me.K2_text.PreventEnterBeep = True
        '
        'InkSwitch1
        '
        Me.InkSwitch1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.InkSwitch1.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.InkSwitch1, "sb_K1")
        Me.InkSwitch1.Name = "sb_K1"
        Me.InkSwitch1.ReadOnlyMarkerColor = System.Drawing.Color.Empty
        Me.InkSwitch1.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.InkSwitch1.SwitchWidth = 14
        Me.InkSwitch1.Value = True
        Me.InkSwitch1.ValueObject = CType(-1, Object)
        '
        'InkSwitch2
        '
        Me.InkSwitch2.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.InkSwitch2.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.InkSwitch2, "sb_K2")
        Me.InkSwitch2.Name = "sb_K2"
        Me.InkSwitch2.ReadOnlyMarkerColor = System.Drawing.Color.Empty
        Me.InkSwitch2.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.InkSwitch2.SwitchWidth = 14
        Me.InkSwitch2.Value = True
        Me.InkSwitch2.ValueObject = CType(-1, Object)
        '
        'SpotInkLayout
        '
        Me.SpotInkLayout.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.SpotInkLayout, "tlp5")
        Me.SpotInkLayout.Controls.Add(Me.K5_text, 1, 0)
        Me.SpotInkLayout.Controls.Add(Me.K6_text, 1, 1)
        Me.SpotInkLayout.Controls.Add(Me.K7_text, 1, 2)
        Me.SpotInkLayout.Controls.Add(Me.K8_text, 1, 3)
        Me.SpotInkLayout.Controls.Add(Me.InkSwitch8, 0, 3)
        Me.SpotInkLayout.Controls.Add(Me.InkSwitch5, 0, 0)
        Me.SpotInkLayout.Controls.Add(Me.InkSwitch7, 0, 2)
        Me.SpotInkLayout.Controls.Add(Me.btn_K5, 2, 0)
        Me.SpotInkLayout.Controls.Add(Me.btn_K6, 2, 1)
        Me.SpotInkLayout.Controls.Add(Me.InkSwitch6, 0, 1)
        Me.SpotInkLayout.Controls.Add(Me.btn_K7, 2, 2)
        Me.SpotInkLayout.Controls.Add(Me.btn_K8, 2, 3)
        Me.SpotInkLayout.Name = "tlp5"
        '
        'K5_text
        '
        Me.K5_text.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        resources.ApplyResources(Me.K5_text, "K5_text")
        Me.K5_text.Name = "K5_text"
        Me.K5_text.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        '
        'K6_text
        '
        Me.K6_text.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        resources.ApplyResources(Me.K6_text, "K6_text")
        Me.K6_text.Name = "K6_text"
        Me.K6_text.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        '
        'K7_text
        '
        Me.K7_text.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        resources.ApplyResources(Me.K7_text, "K7_text")
        Me.K7_text.Name = "K7_text"
        Me.K7_text.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        '
        'K8_text
        '
        Me.K8_text.BackgroundStyle.BorderBottomWidth = 1
        Me.K8_text.BackgroundStyle.BorderColor = System.Drawing.Color.Gray
        Me.K8_text.BackgroundStyle.BorderLeftWidth = 1
        Me.K8_text.BackgroundStyle.BorderRightWidth = 1
        Me.K8_text.BackgroundStyle.BorderTopWidth = 1
        Me.K8_text.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        resources.ApplyResources(Me.K8_text, "K8_text")
        Me.K8_text.Name = "K8_text"
        Me.K8_text.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        '
        'InkSwitch8
        '
        Me.InkSwitch8.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.InkSwitch8.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.InkSwitch8, "sb_K8")
        Me.InkSwitch8.Name = "sb_K8"
        Me.InkSwitch8.ReadOnlyMarkerColor = System.Drawing.Color.Empty
        Me.InkSwitch8.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.InkSwitch8.SwitchWidth = 14
        '
        'InkSwitch5
        '
        Me.InkSwitch5.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.InkSwitch5.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.InkSwitch5, "sb_K5")
        Me.InkSwitch5.Name = "sb_K5"
        Me.InkSwitch5.ReadOnlyMarkerColor = System.Drawing.Color.Empty
        Me.InkSwitch5.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.InkSwitch5.SwitchWidth = 14
        '
        'InkSwitch7
        '
        Me.InkSwitch7.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.InkSwitch7.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.InkSwitch7, "sb_K7")
        Me.InkSwitch7.Name = "sb_K7"
        Me.InkSwitch7.ReadOnlyMarkerColor = System.Drawing.Color.Empty
        Me.InkSwitch7.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.InkSwitch7.SwitchWidth = 14
        '
        'btn_K5
        '
        Me.btn_K5.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btn_K5.BackColor = System.Drawing.Color.Transparent
        Me.btn_K5.Checked = True
        Me.btn_K5.ColorTable = DevComponents.DotNetBar.eButtonColor.Flat
        resources.ApplyResources(Me.btn_K5, "btn_K5")
        Me.btn_K5.Name = "btn_K5"
        Me.btn_K5.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor()
        Me.btn_K5.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        '
        'btn_K6
        '
        Me.btn_K6.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btn_K6.BackColor = System.Drawing.Color.Transparent
        Me.btn_K6.Checked = True
        Me.btn_K6.ColorTable = DevComponents.DotNetBar.eButtonColor.Flat
        resources.ApplyResources(Me.btn_K6, "btn_K6")
        Me.btn_K6.Name = "btn_K6"
        Me.btn_K6.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor()
        Me.btn_K6.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        '
        'InkSwitch6
        '
        Me.InkSwitch6.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.InkSwitch6.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.InkSwitch6, "sb_K6")
        Me.InkSwitch6.Name = "sb_K6"
        Me.InkSwitch6.ReadOnlyMarkerColor = System.Drawing.Color.Empty
        Me.InkSwitch6.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.InkSwitch6.SwitchWidth = 14
        '
        'btn_K7
        '
        Me.btn_K7.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btn_K7.BackColor = System.Drawing.Color.Transparent
        Me.btn_K7.Checked = True
        Me.btn_K7.ColorTable = DevComponents.DotNetBar.eButtonColor.Flat
        resources.ApplyResources(Me.btn_K7, "btn_K7")
        Me.btn_K7.Name = "btn_K7"
        Me.btn_K7.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor()
        Me.btn_K7.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        '
        'btn_K8
        '
        Me.btn_K8.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btn_K8.BackColor = System.Drawing.Color.Transparent
        Me.btn_K8.Checked = True
        Me.btn_K8.ColorTable = DevComponents.DotNetBar.eButtonColor.Flat
        resources.ApplyResources(Me.btn_K8, "btn_K8")
        Me.btn_K8.Name = "btn_K8"
        Me.btn_K8.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor()
        Me.btn_K8.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        '
        'GP_WielkoscLiter
        '
        Me.GP_WielkoscLiter.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(242, Byte), Integer))
        Me.GP_WielkoscLiter.CanvasColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(242, Byte), Integer))
        Me.GP_WielkoscLiter.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.GP_WielkoscLiter.Controls.Add(Me.FontLayout)
        Me.GP_WielkoscLiter.DisabledBackColor = System.Drawing.Color.Empty
        Me.GP_WielkoscLiter.DrawTitleBox = False
        resources.ApplyResources(Me.GP_WielkoscLiter, "GP_WielkoscLiter")
        Me.GP_WielkoscLiter.Name = "GP_WielkoscLiter"
        Me.GP_WielkoscLiter.Style.BackColorGradientAngle = 90
        Me.GP_WielkoscLiter.Style.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GP_WielkoscLiter.Style.BorderBottomWidth = 1
        Me.GP_WielkoscLiter.Style.BorderColor = System.Drawing.Color.Gray
        Me.GP_WielkoscLiter.Style.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GP_WielkoscLiter.Style.BorderLeftWidth = 1
        Me.GP_WielkoscLiter.Style.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GP_WielkoscLiter.Style.BorderRightWidth = 1
        Me.GP_WielkoscLiter.Style.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GP_WielkoscLiter.Style.BorderTopWidth = 1
        Me.GP_WielkoscLiter.Style.CornerDiameter = 4
        Me.GP_WielkoscLiter.Style.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.GP_WielkoscLiter.Style.TextAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Center
        Me.GP_WielkoscLiter.Style.TextColor = System.Drawing.Color.Gray
        Me.GP_WielkoscLiter.Style.TextLineAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Near
        Me.GP_WielkoscLiter.StyleMouseDown.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.GP_WielkoscLiter.StyleMouseOver.BorderColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(130, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.GP_WielkoscLiter.StyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        'FontLayout
        '
        resources.ApplyResources(Me.FontLayout, "tlp11")
        Me.FontLayout.Controls.Add(Me.tlp_stopien, 0, 0)
        Me.FontLayout.Controls.Add(Me.TableLayoutPanel1, 1, 0)
        Me.FontLayout.Name = "tlp11"
        '
        'TableLayoutPanel1
        '
        resources.ApplyResources(Me.TableLayoutPanel1, "TableLayoutPanel1")
        Me.TableLayoutPanel1.Controls.Add(Me.RB_Courier, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.RB_Arial, 1, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        '
        'RB_Courier
        '
        resources.ApplyResources(Me.RB_Courier, "RB_Courier")
        Me.RB_Courier.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.RB_Courier.CheckBoxStyle = DevComponents.DotNetBar.eCheckBoxStyle.RadioButton
        Me.RB_Courier.Checked = True
        Me.RB_Courier.CheckState = System.Windows.Forms.CheckState.Checked
        Me.RB_Courier.CheckValue = CType(-1, Object)
        Me.RB_Courier.Name = "RB_Courier"
        Me.RB_Courier.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        '
        'RB_Arial
        '
        resources.ApplyResources(Me.RB_Arial, "RB_Arial")
        Me.RB_Arial.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.RB_Arial.CheckBoxStyle = DevComponents.DotNetBar.eCheckBoxStyle.RadioButton
        Me.RB_Arial.Name = "RB_Arial"
        Me.RB_Arial.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        '
        'ButtonLayout
        '
        resources.ApplyResources(Me.ButtonLayout, "tlp2")
        Me.ButtonLayout.Controls.Add(Me.btn_Anuluj, 0, 0)
        Me.ButtonLayout.Controls.Add(Me.btn_OK, 1, 0)
        Me.ButtonLayout.Name = "tlp2"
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
        Me.btn_Anuluj.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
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
        Me.btn_OK.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.btn_OK.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.btn_ZapiszDomyslne})
        Me.btn_OK.SubItemsExpandWidth = 24
        '
        'btn_ZapiszDomyslne
        '
        Me.btn_ZapiszDomyslne.Name = "btn_ZapiszDomyslne"
        Me.btn_ZapiszDomyslne.Symbol = "61530"
        Me.btn_ZapiszDomyslne.SymbolSize = 12.0!
        resources.ApplyResources(Me.btn_ZapiszDomyslne, "btn_ZapiszDomyslne")
        '
        'sb_OPIS
        '
        Me.sb_OPIS.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.sb_OPIS.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.sb_OPIS, "sb_OPIS")
        Me.sb_OPIS.Name = "sb_OPIS"
        Me.sb_OPIS.ReadOnlyMarkerColor = System.Drawing.Color.Empty
        Me.sb_OPIS.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        '
        'MarkupLayout
        '
        resources.ApplyResources(Me.MarkupLayout, "tlp1")
        Me.MarkupLayout.Controls.Add(Me.sb_OPIS, 0, 0)
        Me.MarkupLayout.Name = "tlp1"
        '
        'InkExpander
        '
        Me.InkExpander.CanvasColor = System.Drawing.SystemColors.Control
        Me.InkExpander.CollapseDirection = DevComponents.DotNetBar.eCollapseDirection.RightToLeft
        Me.InkExpander.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.InkExpander.Controls.Add(Me.SpotInkLayout)
        Me.InkExpander.DisabledBackColor = System.Drawing.Color.Empty
        resources.ApplyResources(Me.InkExpander, "EP1")
        Me.InkExpander.Expanded = False
        Me.InkExpander.ExpandedBounds = New System.Drawing.Rectangle(15, 371, 384, 168)
        Me.InkExpander.HideControlsWhenCollapsed = True
        Me.InkExpander.Name = "EP1"
        Me.InkExpander.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.InkExpander.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.InkExpander.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.InkExpander.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemText
        Me.InkExpander.Style.GradientAngle = 90
        Me.InkExpander.TitleStyle.Alignment = System.Drawing.StringAlignment.Center
        Me.InkExpander.TitleStyle.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.InkExpander.TitleStyle.Border = DevComponents.DotNetBar.eBorderType.RaisedInner
        Me.InkExpander.TitleStyle.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.InkExpander.TitleStyle.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.InkExpander.TitleStyle.GradientAngle = 90
        '
        'TextExpander
        '
        Me.TextExpander.CanvasColor = System.Drawing.SystemColors.Control
        Me.TextExpander.CollapseDirection = DevComponents.DotNetBar.eCollapseDirection.RightToLeft
        Me.TextExpander.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.TextExpander.Controls.Add(Me.InkTextLayout)
        Me.TextExpander.DisabledBackColor = System.Drawing.Color.Empty
        resources.ApplyResources(Me.TextExpander, "EP2")
        Me.TextExpander.Expanded = False
        Me.TextExpander.ExpandedBounds = New System.Drawing.Rectangle(15, 334, 384, 169)
        Me.TextExpander.HideControlsWhenCollapsed = True
        Me.TextExpander.Name = "EP2"
        Me.TextExpander.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.TextExpander.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.TextExpander.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.TextExpander.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemText
        Me.TextExpander.Style.GradientAngle = 90
        Me.TextExpander.TitleStyle.Alignment = System.Drawing.StringAlignment.Center
        Me.TextExpander.TitleStyle.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.TextExpander.TitleStyle.Border = DevComponents.DotNetBar.eBorderType.RaisedInner
        Me.TextExpander.TitleStyle.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.TextExpander.TitleStyle.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.TextExpander.TitleStyle.GradientAngle = 90
        '
        'GroupPanel2
        '
        Me.GroupPanel2.BackColor = System.Drawing.Color.FromArgb(CType(CType(45, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(48, Byte), Integer))
        Me.GroupPanel2.CanvasColor = System.Drawing.Color.FromArgb(CType(CType(45, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(48, Byte), Integer))
        Me.GroupPanel2.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.GroupPanel2.Controls.Add(Me.PositionLayout)
        Me.GroupPanel2.DisabledBackColor = System.Drawing.Color.Empty
        Me.GroupPanel2.DrawTitleBox = False
        resources.ApplyResources(Me.GroupPanel2, "GroupPanel2")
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
        Me.GroupPanel2.Style.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.GroupPanel2.Style.TextAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Center
        Me.GroupPanel2.Style.TextColor = System.Drawing.Color.Gray
        Me.GroupPanel2.Style.TextLineAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Near
        Me.GroupPanel2.StyleMouseDown.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.GroupPanel2.StyleMouseOver.BorderColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(130, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.GroupPanel2.StyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        'PositionLayout
        '
        resources.ApplyResources(Me.PositionLayout, "tlp3")
        Me.PositionLayout.Controls.Add(Me.chb_OpisNaBoku, 0, 0)
        Me.PositionLayout.Controls.Add(Me.chb_OpisNaGorze, 0, 1)
        Me.PositionLayout.Controls.Add(Me.chb_OpisNaWPoziomej, 0, 2)
        Me.PositionLayout.Controls.Add(Me.chb_OpisNaWPionowej, 0, 3)
        Me.PositionLayout.Name = "tlp3"
        '
        'chb_OpisNaBoku
        '
        resources.ApplyResources(Me.chb_OpisNaBoku, "chb_OpisNaBoku")
        Me.chb_OpisNaBoku.Checked = True
        Me.chb_OpisNaBoku.Name = "chb_OpisNaBoku"
        Me.chb_OpisNaBoku.TabStop = True
        Me.chb_OpisNaBoku.UseVisualStyleBackColor = True
        '
        'chb_OpisNaGorze
        '
        resources.ApplyResources(Me.chb_OpisNaGorze, "chb_OpisNaGorze")
        Me.chb_OpisNaGorze.Name = "chb_OpisNaGorze"
        Me.chb_OpisNaGorze.UseVisualStyleBackColor = True
        '
        'chb_OpisNaWPoziomej
        '
        resources.ApplyResources(Me.chb_OpisNaWPoziomej, "chb_OpisNaWPoziomej")
        Me.chb_OpisNaWPoziomej.Name = "chb_OpisNaWPoziomej"
        Me.chb_OpisNaWPoziomej.UseVisualStyleBackColor = True
        '
        'chb_OpisNaWPionowej
        '
        resources.ApplyResources(Me.chb_OpisNaWPionowej, "chb_OpisNaWPionowej")
        Me.chb_OpisNaWPionowej.Name = "chb_OpisNaWPionowej"
        Me.chb_OpisNaWPionowej.UseVisualStyleBackColor = True
        '
        'Znaczniki_Opis
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.White
        Me.BottomLeftCornerSize = 0
        Me.BottomRightCornerSize = 0
        Me.CancelButton = Me.btn_Anuluj
        Me.CaptionFont = New System.Drawing.Font("Tahoma", 9.0!)
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.TextExpander)
        Me.Controls.Add(Me.InkExpander)
        Me.Controls.Add(Me.GroupPanel2)
        Me.Controls.Add(Me.MarkupGroup)
        Me.Controls.Add(Me.GP_WielkoscLiter)
        Me.Controls.Add(Me.ButtonLayout)
        Me.Controls.Add(Me.MarkupLayout)
        Me.DoubleBuffered = True
        Me.EnableGlass = True
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Znaczniki_Opis"
        Me.ShowInTaskbar = False
        Me.TopLeftCornerSize = 0
        Me.TopRightCornerSize = 0
        Me.MarkupGroup.ResumeLayout(False)
        Me.ModeLayout.ResumeLayout(False)
        Me.ModeLayout.PerformLayout()
        Me.AdditionalInfoLayout.ResumeLayout(False)
        Me.FileNameLayout.ResumeLayout(False)
        Me.BasicInfoLayout.ResumeLayout(False)
        Me.tlp_stopien.ResumeLayout(False)
        Me.tlp_stopien.PerformLayout()
        Me.InkTextLayout.ResumeLayout(False)
        Me.SpotInkLayout.ResumeLayout(False)
        Me.GP_WielkoscLiter.ResumeLayout(False)
        Me.FontLayout.ResumeLayout(False)
        Me.FontLayout.PerformLayout()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.ButtonLayout.ResumeLayout(False)
        Me.MarkupLayout.ResumeLayout(False)
        Me.InkExpander.ResumeLayout(False)
        Me.TextExpander.ResumeLayout(False)
        Me.GroupPanel2.ResumeLayout(False)
        Me.PositionLayout.ResumeLayout(False)
        Me.PositionLayout.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents InkTextLayout As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents btn_KolorInfDodatkowych As DevComponents.DotNetBar.ButtonX
    Friend WithEvents tlp_stopien As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents btn_Definiuj As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btn_KolorInfPodstawowych As DevComponents.DotNetBar.ButtonX
    Friend WithEvents MarkupGroup As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents ModeLayout As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents btn_Wybierz As DevComponents.DotNetBar.ButtonX
    Friend WithEvents InkSwitch4 As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents InkSwitch3 As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents InkSwitch1 As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents InkSwitch2 As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents K2_text As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents K3_text As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents K4_text As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents sb_OpisP_ArkuszStrona As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents BasicColorLabel As DevComponents.DotNetBar.LabelX
    Friend WithEvents sb_OpisPlik As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents FileNameLabel As DevComponents.DotNetBar.LabelX
    Friend WithEvents AdditionalInfoLayout As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents sb_OpisDod As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents AdditionalInfoLabel As DevComponents.DotNetBar.LabelX
    Friend WithEvents K1_text As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents Pt10Box As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents Pt7Box As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents Pt5Box As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents ButtonLayout As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents btn_Anuluj As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btn_OK As DevComponents.DotNetBar.ButtonX
    Friend WithEvents FileNameLayout As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents btn_KolorNazwyPliku As DevComponents.DotNetBar.ButtonX
    Friend WithEvents BasicInfoLayout As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents sb_OPIS As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents MarkupLayout As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents btn_ZapiszDomyslne As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents SpotInkLayout As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents K5_text As DevComponents.DotNetBar.LabelX
    Friend WithEvents K6_text As DevComponents.DotNetBar.LabelX
    Friend WithEvents K7_text As DevComponents.DotNetBar.LabelX
    Friend WithEvents K8_text As DevComponents.DotNetBar.LabelX
    Friend WithEvents InkSwitch8 As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents InkSwitch5 As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents InkSwitch7 As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents btn_K5 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btn_K6 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents InkSwitch6 As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents btn_K7 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btn_K8 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents GP_WielkoscLiter As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents FontLayout As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents RB_Courier As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents RB_Arial As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents Pt12Box As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents Pt14Box As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents InkExpander As DevComponents.DotNetBar.ExpandablePanel
    Friend WithEvents TextExpander As DevComponents.DotNetBar.ExpandablePanel
    Friend WithEvents GroupPanel2 As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents PositionLayout As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents chb_OpisNaBoku As System.Windows.Forms.RadioButton
    Friend WithEvents chb_OpisNaGorze As System.Windows.Forms.RadioButton
    Friend WithEvents chb_OpisNaWPoziomej As System.Windows.Forms.RadioButton
    Friend WithEvents chb_OpisNaWPionowej As System.Windows.Forms.RadioButton
End Class
End Namespace
