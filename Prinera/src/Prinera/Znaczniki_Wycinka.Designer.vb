Namespace Prinera
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Znaczniki_Wycinka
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
    'Możesz to modyfikować przy użyciu Projektanta formularzy systemu Windows. Nie należy modyfikować
    'za pomocą edytora kodu.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Znaczniki_Wycinka))
        Me.LabelHorizontalCut = New DevComponents.DotNetBar.LabelX()
        Me.nud_WycinkaPozioma = New System.Windows.Forms.NumericUpDown()
        Me.sb_ZaznaczSrodekWycinkiPoziomej = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.LabelCutInfo = New DevComponents.DotNetBar.LabelX()
        Me.GroupCut = New DevComponents.DotNetBar.Controls.GroupPanel()
        Me.TableCutOptions = New System.Windows.Forms.TableLayoutPanel()
        Me.sb_DodajPasekKalibracyjny = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.TableVerticalRow = New System.Windows.Forms.TableLayoutPanel()
        Me.LabelVerticalCut = New DevComponents.DotNetBar.LabelX()
        Me.NUD_WycinkaPionowa = New System.Windows.Forms.NumericUpDown()
        Me.btn_WycinkaPionowaAuto = New DevComponents.DotNetBar.ButtonX()
        Me.btn_WycinkaPoziomaAuto = New DevComponents.DotNetBar.ButtonX()
        Me.sb_ZaznaczSrodekWycinkiPionowej = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.GroupMarkers = New DevComponents.DotNetBar.Controls.GroupPanel()
        Me.TableMarkers = New System.Windows.Forms.TableLayoutPanel()
        Me.TableMarkerLength = New System.Windows.Forms.TableLayoutPanel()
        Me.sb_ZnacznikPoleZadruku = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.nud_WycinkaZnacznikiDlugosc = New System.Windows.Forms.NumericUpDown()
        Me.TableMarkerThickness = New System.Windows.Forms.TableLayoutPanel()
        Me.LabelMarkerThickness = New DevComponents.DotNetBar.LabelX()
        Me.nud_WycinkaZnacznikiGrubosc = New System.Windows.Forms.NumericUpDown()
        Me.btn_KolorZnacznikaWycinki = New DevComponents.DotNetBar.ButtonX()
        Me.TableCut = New System.Windows.Forms.TableLayoutPanel()
        Me.TableButtons = New System.Windows.Forms.TableLayoutPanel()
        Me.btn_Anuluj = New DevComponents.DotNetBar.ButtonX()
        Me.btn_OK = New DevComponents.DotNetBar.ButtonX()
        Me.btn_ZapiszDomyslne = New DevComponents.DotNetBar.ButtonItem()
        Me.sb_WYCINKA = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.TableRoot = New System.Windows.Forms.TableLayoutPanel()
        CType(Me.nud_WycinkaPozioma, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupCut.SuspendLayout()
        Me.TableCutOptions.SuspendLayout()
        Me.TableVerticalRow.SuspendLayout()
        CType(Me.NUD_WycinkaPionowa, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupMarkers.SuspendLayout()
        Me.TableMarkers.SuspendLayout()
        Me.TableMarkerLength.SuspendLayout()
        CType(Me.nud_WycinkaZnacznikiDlugosc, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableMarkerThickness.SuspendLayout()
        CType(Me.nud_WycinkaZnacznikiGrubosc, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableCut.SuspendLayout()
        Me.TableButtons.SuspendLayout()
        Me.TableRoot.SuspendLayout()
        Me.SuspendLayout()
        '
        'LabelHorizontalCut
        '
        resources.ApplyResources(Me.LabelHorizontalCut, "L4")
        Me.LabelHorizontalCut.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.LabelHorizontalCut.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelHorizontalCut.ForeColor = System.Drawing.Color.Black
        Me.LabelHorizontalCut.Name = "L4"
        Me.LabelHorizontalCut.Style = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        Me.LabelHorizontalCut.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'nud_WycinkaPozioma
        '
        Me.nud_WycinkaPozioma.DecimalPlaces = 1
        resources.ApplyResources(Me.nud_WycinkaPozioma, "nud_WycinkaPozioma")
        Me.nud_WycinkaPozioma.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.nud_WycinkaPozioma.Maximum = New Decimal(New Integer() {2147483647, 0, 0, 0})
        Me.nud_WycinkaPozioma.Name = "nud_WycinkaPozioma"
        '
        'sb_ZaznaczSrodekWycinkiPoziomej
        '
        '
        '
        '
        Me.sb_ZaznaczSrodekWycinkiPoziomej.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.sb_ZaznaczSrodekWycinkiPoziomej.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.sb_ZaznaczSrodekWycinkiPoziomej, "sb_ZaznaczSrodekWycinkiPoziomej")
        Me.sb_ZaznaczSrodekWycinkiPoziomej.Name = "sb_ZaznaczSrodekWycinkiPoziomej"
        Me.sb_ZaznaczSrodekWycinkiPoziomej.ReadOnlyMarkerColor = System.Drawing.Color.Empty
        Me.sb_ZaznaczSrodekWycinkiPoziomej.Style = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        '
        'LabelCutInfo
        '
        resources.ApplyResources(Me.LabelCutInfo, "L3")
        Me.LabelCutInfo.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.LabelCutInfo.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelCutInfo.ForeColor = System.Drawing.Color.Black
        Me.LabelCutInfo.Name = "L3"
        Me.LabelCutInfo.Style = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        Me.LabelCutInfo.TextLineAlignment = System.Drawing.StringAlignment.Near
        Me.LabelCutInfo.WordWrap = True
        '
        'GroupCut
        '
        Me.GroupCut.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(242, Byte), Integer))
        '
        '
        '
        Me.GroupCut.CanvasColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(242, Byte), Integer))
        Me.GroupCut.Controls.Add(Me.TableCutOptions)
        Me.GroupCut.DisabledBackColor = System.Drawing.Color.Empty
        resources.ApplyResources(Me.GroupCut, "gp1")
        Me.GroupCut.DrawTitleBox = False
        Me.GroupCut.Name = "gp1"
        '
        '
        '
        Me.GroupCut.Style.BackColorGradientAngle = 90
        Me.GroupCut.Style.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GroupCut.Style.BorderBottomWidth = 1
        Me.GroupCut.Style.BorderColor = System.Drawing.Color.Gray
        Me.GroupCut.Style.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GroupCut.Style.BorderLeftWidth = 1
        Me.GroupCut.Style.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GroupCut.Style.BorderRightWidth = 1
        Me.GroupCut.Style.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GroupCut.Style.BorderTopWidth = 1
        Me.GroupCut.Style.CornerDiameter = 4
        Me.GroupCut.Style.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.GroupCut.Style.TextAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Center
        Me.GroupCut.Style.TextColor = System.Drawing.Color.Gray
        Me.GroupCut.Style.TextLineAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Near
        '
        '
        '
        Me.GroupCut.StyleMouseDown.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        '
        '
        Me.GroupCut.StyleMouseOver.BorderColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(130, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.GroupCut.StyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        'TableCutOptions
        '
        Me.TableCutOptions.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.TableCutOptions, "tlp3")
        Me.TableCutOptions.Controls.Add(Me.sb_DodajPasekKalibracyjny, 0, 1)
        Me.TableCutOptions.Controls.Add(Me.TableVerticalRow, 0, 0)
        Me.TableCutOptions.Name = "tlp3"
        '
        'sb_DodajPasekKalibracyjny
        '
        '
        '
        '
        Me.sb_DodajPasekKalibracyjny.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.sb_DodajPasekKalibracyjny.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.sb_DodajPasekKalibracyjny, "sb_DodajPasekKalibracyjny")
        Me.sb_DodajPasekKalibracyjny.Name = "sb_DodajPasekKalibracyjny"
        Me.sb_DodajPasekKalibracyjny.ReadOnlyMarkerColor = System.Drawing.Color.Empty
        Me.sb_DodajPasekKalibracyjny.Style = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        '
        'TableVerticalRow
        '
        resources.ApplyResources(Me.TableVerticalRow, "tlp4")
        Me.TableVerticalRow.Controls.Add(Me.nud_WycinkaPozioma, 2, 1)
        Me.TableVerticalRow.Controls.Add(Me.LabelHorizontalCut, 1, 1)
        Me.TableVerticalRow.Controls.Add(Me.LabelVerticalCut, 1, 0)
        Me.TableVerticalRow.Controls.Add(Me.NUD_WycinkaPionowa, 2, 0)
        Me.TableVerticalRow.Controls.Add(Me.btn_WycinkaPionowaAuto, 3, 0)
        Me.TableVerticalRow.Controls.Add(Me.btn_WycinkaPoziomaAuto, 3, 1)
        Me.TableVerticalRow.Name = "tlp4"
        '
        'LabelVerticalCut
        '
        resources.ApplyResources(Me.LabelVerticalCut, "L2")
        Me.LabelVerticalCut.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.LabelVerticalCut.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelVerticalCut.ForeColor = System.Drawing.Color.Black
        Me.LabelVerticalCut.Name = "L2"
        Me.LabelVerticalCut.Style = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        Me.LabelVerticalCut.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'NUD_WycinkaPionowa
        '
        Me.NUD_WycinkaPionowa.DecimalPlaces = 1
        resources.ApplyResources(Me.NUD_WycinkaPionowa, "NUD_WycinkaPionowa")
        Me.NUD_WycinkaPionowa.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.NUD_WycinkaPionowa.Maximum = New Decimal(New Integer() {2147483647, 0, 0, 0})
        Me.NUD_WycinkaPionowa.Name = "NUD_WycinkaPionowa"
        '
        'btn_WycinkaPionowaAuto
        '
        Me.btn_WycinkaPionowaAuto.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btn_WycinkaPionowaAuto.AntiAlias = True
        Me.btn_WycinkaPionowaAuto.BackColor = System.Drawing.Color.Transparent
        Me.btn_WycinkaPionowaAuto.Checked = True
        Me.btn_WycinkaPionowaAuto.ColorTable = DevComponents.DotNetBar.eButtonColor.Flat
        resources.ApplyResources(Me.btn_WycinkaPionowaAuto, "btn_WycinkaPionowaAuto")
        Me.btn_WycinkaPionowaAuto.Name = "btn_WycinkaPionowaAuto"
        Me.btn_WycinkaPionowaAuto.Style = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        '
        'btn_WycinkaPoziomaAuto
        '
        Me.btn_WycinkaPoziomaAuto.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btn_WycinkaPoziomaAuto.AntiAlias = True
        Me.btn_WycinkaPoziomaAuto.BackColor = System.Drawing.Color.Transparent
        Me.btn_WycinkaPoziomaAuto.Checked = True
        Me.btn_WycinkaPoziomaAuto.ColorTable = DevComponents.DotNetBar.eButtonColor.Flat
        resources.ApplyResources(Me.btn_WycinkaPoziomaAuto, "btn_WycinkaPoziomaAuto")
        Me.btn_WycinkaPoziomaAuto.Name = "btn_WycinkaPoziomaAuto"
        Me.btn_WycinkaPoziomaAuto.Style = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        '
        'sb_ZaznaczSrodekWycinkiPionowej
        '
        '
        '
        '
        Me.sb_ZaznaczSrodekWycinkiPionowej.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.sb_ZaznaczSrodekWycinkiPionowej.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.sb_ZaznaczSrodekWycinkiPionowej, "sb_ZaznaczSrodekWycinkiPionowej")
        Me.sb_ZaznaczSrodekWycinkiPionowej.Name = "sb_ZaznaczSrodekWycinkiPionowej"
        Me.sb_ZaznaczSrodekWycinkiPionowej.ReadOnlyMarkerColor = System.Drawing.Color.Empty
        Me.sb_ZaznaczSrodekWycinkiPionowej.Style = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        '
        'GroupMarkers
        '
        Me.GroupMarkers.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(242, Byte), Integer))
        '
        '
        '
        Me.GroupMarkers.CanvasColor = System.Drawing.Color.FromArgb(CType(CType(45, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(48, Byte), Integer))
        Me.GroupMarkers.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        Me.GroupMarkers.Controls.Add(Me.TableMarkers)
        Me.GroupMarkers.DisabledBackColor = System.Drawing.Color.Empty
        resources.ApplyResources(Me.GroupMarkers, "gp3")
        Me.GroupMarkers.DrawTitleBox = False
        Me.GroupMarkers.Name = "gp3"
        '
        '
        '
        Me.GroupMarkers.Style.BackColorGradientAngle = 90
        Me.GroupMarkers.Style.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GroupMarkers.Style.BorderBottomWidth = 1
        Me.GroupMarkers.Style.BorderColor = System.Drawing.Color.Gray
        Me.GroupMarkers.Style.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GroupMarkers.Style.BorderLeftWidth = 1
        Me.GroupMarkers.Style.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GroupMarkers.Style.BorderRightWidth = 1
        Me.GroupMarkers.Style.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GroupMarkers.Style.BorderTopWidth = 1
        Me.GroupMarkers.Style.CornerDiameter = 4
        Me.GroupMarkers.Style.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.GroupMarkers.Style.TextAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Center
        Me.GroupMarkers.Style.TextColor = System.Drawing.Color.Gray
        Me.GroupMarkers.Style.TextLineAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Near
        '
        '
        '
        Me.GroupMarkers.StyleMouseDown.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        '
        '
        Me.GroupMarkers.StyleMouseOver.BorderColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(130, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.GroupMarkers.StyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        'TableMarkers
        '
        resources.ApplyResources(Me.TableMarkers, "tlp7")
        Me.TableMarkers.Controls.Add(Me.sb_ZaznaczSrodekWycinkiPoziomej, 0, 1)
        Me.TableMarkers.Controls.Add(Me.TableMarkerLength, 0, 3)
        Me.TableMarkers.Controls.Add(Me.sb_ZaznaczSrodekWycinkiPionowej, 0, 0)
        Me.TableMarkers.Controls.Add(Me.TableMarkerThickness, 0, 2)
        Me.TableMarkers.Controls.Add(Me.btn_KolorZnacznikaWycinki, 0, 4)
        Me.TableMarkers.Name = "tlp7"
        '
        'TableMarkerLength
        '
        resources.ApplyResources(Me.TableMarkerLength, "tlp9")
        Me.TableMarkerLength.Controls.Add(Me.sb_ZnacznikPoleZadruku, 0, 0)
        Me.TableMarkerLength.Controls.Add(Me.nud_WycinkaZnacznikiDlugosc, 1, 0)
        Me.TableMarkerLength.Name = "tlp9"
        '
        'sb_ZnacznikPoleZadruku
        '
        '
        '
        '
        Me.sb_ZnacznikPoleZadruku.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.sb_ZnacznikPoleZadruku.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.sb_ZnacznikPoleZadruku, "sb_ZnacznikPoleZadruku")
        Me.sb_ZnacznikPoleZadruku.Name = "sb_ZnacznikPoleZadruku"
        Me.sb_ZnacznikPoleZadruku.ReadOnlyMarkerColor = System.Drawing.Color.Empty
        Me.sb_ZnacznikPoleZadruku.Style = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        '
        'nud_WycinkaZnacznikiDlugosc
        '
        resources.ApplyResources(Me.nud_WycinkaZnacznikiDlugosc, "nud_WycinkaZnacznikiDlugosc")
        Me.nud_WycinkaZnacznikiDlugosc.Maximum = New Decimal(New Integer() {2147483647, 0, 0, 0})
        Me.nud_WycinkaZnacznikiDlugosc.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nud_WycinkaZnacznikiDlugosc.Name = "nud_WycinkaZnacznikiDlugosc"
        Me.nud_WycinkaZnacznikiDlugosc.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'TableMarkerThickness
        '
        resources.ApplyResources(Me.TableMarkerThickness, "tlp8")
        Me.TableMarkerThickness.Controls.Add(Me.LabelMarkerThickness, 1, 0)
        Me.TableMarkerThickness.Controls.Add(Me.nud_WycinkaZnacznikiGrubosc, 2, 0)
        Me.TableMarkerThickness.Name = "tlp8"
        '
        'LabelMarkerThickness
        '
        resources.ApplyResources(Me.LabelMarkerThickness, "L5")
        Me.LabelMarkerThickness.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.LabelMarkerThickness.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelMarkerThickness.ForeColor = System.Drawing.Color.Black
        Me.LabelMarkerThickness.Name = "L5"
        Me.LabelMarkerThickness.Style = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        Me.LabelMarkerThickness.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'nud_WycinkaZnacznikiGrubosc
        '
        Me.nud_WycinkaZnacznikiGrubosc.DecimalPlaces = 1
        resources.ApplyResources(Me.nud_WycinkaZnacznikiGrubosc, "nud_WycinkaZnacznikiGrubosc")
        Me.nud_WycinkaZnacznikiGrubosc.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.nud_WycinkaZnacznikiGrubosc.Maximum = New Decimal(New Integer() {2147483647, 0, 0, 0})
        Me.nud_WycinkaZnacznikiGrubosc.Minimum = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.nud_WycinkaZnacznikiGrubosc.Name = "nud_WycinkaZnacznikiGrubosc"
        Me.nud_WycinkaZnacznikiGrubosc.Value = New Decimal(New Integer() {1, 0, 0, 65536})
        '
        'btn_KolorZnacznikaWycinki
        '
        Me.btn_KolorZnacznikaWycinki.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btn_KolorZnacznikaWycinki.BackColor = System.Drawing.Color.Transparent
        Me.btn_KolorZnacznikaWycinki.Checked = True
        Me.btn_KolorZnacznikaWycinki.ColorTable = DevComponents.DotNetBar.eButtonColor.Flat
        resources.ApplyResources(Me.btn_KolorZnacznikaWycinki, "btn_KolorZnacznikaWycinki")
        Me.btn_KolorZnacznikaWycinki.Name = "btn_KolorZnacznikaWycinki"
        Me.btn_KolorZnacznikaWycinki.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor()
        Me.btn_KolorZnacznikaWycinki.Style = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        '
        'TableCut
        '
        resources.ApplyResources(Me.TableCut, "tlp2")
        Me.TableCut.Controls.Add(Me.GroupMarkers, 0, 3)
        Me.TableCut.Controls.Add(Me.GroupCut, 0, 1)
        Me.TableCut.Controls.Add(Me.LabelCutInfo, 0, 0)
        Me.TableCut.Name = "tlp2"
        '
        'TableButtons
        '
        resources.ApplyResources(Me.TableButtons, "tlp10")
        Me.TableButtons.Controls.Add(Me.btn_Anuluj, 0, 0)
        Me.TableButtons.Controls.Add(Me.btn_OK, 1, 0)
        Me.TableButtons.Name = "tlp10"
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
        'sb_WYCINKA
        '
        '
        '
        '
        Me.sb_WYCINKA.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.sb_WYCINKA.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.sb_WYCINKA, "sb_WYCINKA")
        Me.sb_WYCINKA.Name = "sb_WYCINKA"
        Me.sb_WYCINKA.ReadOnlyMarkerColor = System.Drawing.Color.Empty
        Me.sb_WYCINKA.Style = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        '
        'TableRoot
        '
        resources.ApplyResources(Me.TableRoot, "tlp1")
        Me.TableRoot.Controls.Add(Me.TableButtons, 0, 2)
        Me.TableRoot.Controls.Add(Me.TableCut, 0, 1)
        Me.TableRoot.Controls.Add(Me.sb_WYCINKA, 0, 0)
        Me.TableRoot.Name = "tlp1"
        '
        'Znaczniki_Wycinka
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.White
        Me.BottomLeftCornerSize = 0
        Me.BottomRightCornerSize = 0
        Me.CancelButton = Me.btn_Anuluj
        Me.CaptionFont = New System.Drawing.Font("Tahoma", 9.0!)
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.TableRoot)
        Me.DoubleBuffered = True
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Znaczniki_Wycinka"
        Me.ShowInTaskbar = False
        Me.TopLeftCornerSize = 0
        Me.TopRightCornerSize = 0
        CType(Me.nud_WycinkaPozioma, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupCut.ResumeLayout(False)
        Me.TableCutOptions.ResumeLayout(False)
        Me.TableVerticalRow.ResumeLayout(False)
        Me.TableVerticalRow.PerformLayout()
        CType(Me.NUD_WycinkaPionowa, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupMarkers.ResumeLayout(False)
        Me.TableMarkers.ResumeLayout(False)
        Me.TableMarkerLength.ResumeLayout(False)
        CType(Me.nud_WycinkaZnacznikiDlugosc, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableMarkerThickness.ResumeLayout(False)
        Me.TableMarkerThickness.PerformLayout()
        CType(Me.nud_WycinkaZnacznikiGrubosc, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableCut.ResumeLayout(False)
        Me.TableCut.PerformLayout()
        Me.TableButtons.ResumeLayout(False)
        Me.TableRoot.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents LabelVerticalCut As DevComponents.DotNetBar.LabelX
    Friend WithEvents GroupMarkers As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents btn_KolorZnacznikaWycinki As DevComponents.DotNetBar.ButtonX
    Friend WithEvents GroupCut As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents TableCutOptions As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableVerticalRow As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents LabelHorizontalCut As DevComponents.DotNetBar.LabelX
    Friend WithEvents TableMarkers As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents LabelCutInfo As DevComponents.DotNetBar.LabelX
    Friend WithEvents sb_DodajPasekKalibracyjny As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents sb_ZaznaczSrodekWycinkiPionowej As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents sb_ZaznaczSrodekWycinkiPoziomej As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents TableMarkerThickness As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents LabelMarkerThickness As DevComponents.DotNetBar.LabelX
    Friend WithEvents sb_ZnacznikPoleZadruku As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents TableMarkerLength As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableCut As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableButtons As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents btn_Anuluj As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btn_OK As DevComponents.DotNetBar.ButtonX
    Friend WithEvents sb_WYCINKA As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents TableRoot As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents btn_ZapiszDomyslne As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents NUD_WycinkaPionowa As System.Windows.Forms.NumericUpDown
    Friend WithEvents nud_WycinkaPozioma As System.Windows.Forms.NumericUpDown
    Friend WithEvents nud_WycinkaZnacznikiGrubosc As System.Windows.Forms.NumericUpDown
    Friend WithEvents nud_WycinkaZnacznikiDlugosc As System.Windows.Forms.NumericUpDown
    Friend WithEvents btn_WycinkaPionowaAuto As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btn_WycinkaPoziomaAuto As DevComponents.DotNetBar.ButtonX
End Class
End Namespace
