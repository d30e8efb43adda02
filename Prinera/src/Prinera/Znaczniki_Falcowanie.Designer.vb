Namespace Prinera
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class Znaczniki_Falcowanie
    Inherits DevComponents.DotNetBar.Office2007Form

    'Formularz przesłania metodę dispose, aby wyczyścić listę składników.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Wymagane przez Projektanta formularzy systemu Windows
    Private components As System.ComponentModel.IContainer

    'UWAGA: następująca procedura jest wymagana przez Projektanta formularzy systemu Windows
    'Możesz to zmodyfikować, używając Projektanta formularzy systemu Windows. 
    'Nie należy modyfikować za pomocą edytora kodu.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Znaczniki_Falcowanie))
        Me.InfoLabel = New DevComponents.DotNetBar.LabelX()
        Me.btn_Anuluj = New DevComponents.DotNetBar.ButtonX()
        Me.btn_OK = New DevComponents.DotNetBar.ButtonX()
        Me.btn_ZapiszDomyslne = New DevComponents.DotNetBar.ButtonItem()
        Me.ContentLayout = New System.Windows.Forms.TableLayoutPanel()
        Me.OptionsGroup = New DevComponents.DotNetBar.Controls.GroupPanel()
        Me.OptionsLayout = New System.Windows.Forms.TableLayoutPanel()
        Me.sb_ZLKnaObuStronach = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.CrossColorButton = New DevComponents.DotNetBar.ButtonX()
        Me.ValuesLayout = New System.Windows.Forms.TableLayoutPanel()
        Me.nud_ZnacznikFalcowanieGrubosc = New System.Windows.Forms.NumericUpDown()
        Me.nud_ZnacznikFalcowanieDlugosc = New System.Windows.Forms.NumericUpDown()
        Me.LengthLabel = New DevComponents.DotNetBar.LabelX()
        Me.ThicknessLabel = New DevComponents.DotNetBar.LabelX()
        Me.ButtonsLayout = New System.Windows.Forms.TableLayoutPanel()
        Me.sb_FALCOWANIE = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.RootLayout = New System.Windows.Forms.TableLayoutPanel()
        Me.ContentLayout.SuspendLayout()
        Me.OptionsGroup.SuspendLayout()
        Me.OptionsLayout.SuspendLayout()
        Me.ValuesLayout.SuspendLayout()
        CType(Me.nud_ZnacznikFalcowanieGrubosc, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nud_ZnacznikFalcowanieDlugosc, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ButtonsLayout.SuspendLayout()
        Me.RootLayout.SuspendLayout()
        Me.SuspendLayout()
        '
        'InfoLabel
        '
        resources.ApplyResources(Me.InfoLabel, "L2")
        Me.InfoLabel.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.InfoLabel.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.InfoLabel.ForeColor = System.Drawing.Color.Black
        Me.InfoLabel.Name = "L2"
        Me.InfoLabel.SingleLineColor = System.Drawing.Color.DimGray
        Me.InfoLabel.TextLineAlignment = System.Drawing.StringAlignment.Near
        Me.InfoLabel.WordWrap = True
        '
        'btn_Anuluj
        '
        '
        '
        '
        Me.btn_Anuluj.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btn_Anuluj.AntiAlias = True
        Me.btn_Anuluj.BackColor = System.Drawing.Color.Transparent
        Me.btn_Anuluj.Checked = True
        Me.btn_Anuluj.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueOrb
        Me.btn_Anuluj.DialogResult = System.Windows.Forms.DialogResult.Cancel
        resources.ApplyResources(Me.btn_Anuluj, "btn_Anuluj")
        Me.btn_Anuluj.Name = "btn_Anuluj"
        Me.btn_Anuluj.PopupSide = DevComponents.DotNetBar.ePopupSide.Top
        Me.btn_Anuluj.ShowSubItems = False
        Me.btn_Anuluj.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.btn_Anuluj.SubItemsExpandWidth = 30
        '
        'btn_OK
        '
        '
        '
        '
        Me.btn_OK.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btn_OK.AntiAlias = True
        Me.btn_OK.BackColor = System.Drawing.Color.Transparent
        Me.btn_OK.Checked = True
        Me.btn_OK.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueOrb
        resources.ApplyResources(Me.btn_OK, "btn_OK")
        Me.btn_OK.Name = "btn_OK"
        Me.btn_OK.PopupSide = DevComponents.DotNetBar.ePopupSide.Top
        Me.btn_OK.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.btn_OK.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.btn_ZapiszDomyslne})
        Me.btn_OK.SubItemsExpandWidth = 24
        '
        'btn_ZapiszDomyslne
        '
        Me.btn_ZapiszDomyslne.Name = "btn_ZapiszDomyslne"
        Me.btn_ZapiszDomyslne.Symbol = "59628"
        Me.btn_ZapiszDomyslne.SymbolSize = 12.0!
        resources.ApplyResources(Me.btn_ZapiszDomyslne, "btn_ZapiszDomyslne")
        '
        'ContentLayout
        '
        resources.ApplyResources(Me.ContentLayout, "tlp2")
        Me.ContentLayout.Controls.Add(Me.InfoLabel, 0, 2)
        Me.ContentLayout.Controls.Add(Me.OptionsGroup, 0, 0)
        Me.ContentLayout.Name = "tlp2"
        '
        'OptionsGroup
        '
        Me.OptionsGroup.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(242, Byte), Integer))
        '
        '
        '
        Me.OptionsGroup.CanvasColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(242, Byte), Integer))
        Me.OptionsGroup.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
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
        resources.ApplyResources(Me.OptionsLayout, "tlp4")
        Me.OptionsLayout.BackColor = System.Drawing.Color.Transparent
        Me.OptionsLayout.Controls.Add(Me.sb_ZLKnaObuStronach, 0, 1)
        Me.OptionsLayout.Controls.Add(Me.CrossColorButton, 0, 2)
        Me.OptionsLayout.Controls.Add(Me.ValuesLayout, 0, 0)
        Me.OptionsLayout.Name = "tlp4"
        '
        'sb_ZLKnaObuStronach
        '
        '
        '
        '
        Me.sb_ZLKnaObuStronach.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.sb_ZLKnaObuStronach.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.sb_ZLKnaObuStronach, "sb_ZLKnaObuStronach")
        Me.sb_ZLKnaObuStronach.Name = "sb_ZLKnaObuStronach"
        Me.sb_ZLKnaObuStronach.ReadOnlyMarkerColor = System.Drawing.Color.Empty
        Me.sb_ZLKnaObuStronach.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        '
        'CrossColorButton
        '
        '
        '
        '
        Me.CrossColorButton.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.CrossColorButton.BackColor = System.Drawing.Color.Transparent
        Me.CrossColorButton.Checked = True
        Me.CrossColorButton.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueOrb
        resources.ApplyResources(Me.CrossColorButton, "btn_KolorZnacznikaKrzyzowego")
        Me.CrossColorButton.Name = "btn_KolorZnacznikaKrzyzowego"
        Me.CrossColorButton.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor()
        Me.CrossColorButton.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        '
        'ValuesLayout
        '
        resources.ApplyResources(Me.ValuesLayout, "tlp5")
        Me.ValuesLayout.Controls.Add(Me.nud_ZnacznikFalcowanieGrubosc, 2, 1)
        Me.ValuesLayout.Controls.Add(Me.nud_ZnacznikFalcowanieDlugosc, 2, 0)
        Me.ValuesLayout.Controls.Add(Me.LengthLabel, 1, 0)
        Me.ValuesLayout.Controls.Add(Me.ThicknessLabel, 1, 1)
        Me.ValuesLayout.Name = "tlp5"
        '
        'nud_ZnacznikFalcowanieGrubosc
        '
        Me.nud_ZnacznikFalcowanieGrubosc.DecimalPlaces = 1
        Me.nud_ZnacznikFalcowanieGrubosc.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        resources.ApplyResources(Me.nud_ZnacznikFalcowanieGrubosc, "nud_ZnacznikFalcowanieGrubosc")
        Me.nud_ZnacznikFalcowanieGrubosc.Minimum = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.nud_ZnacznikFalcowanieGrubosc.Name = "nud_ZnacznikFalcowanieGrubosc"
        Me.nud_ZnacznikFalcowanieGrubosc.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'nud_ZnacznikFalcowanieDlugosc
        '
        resources.ApplyResources(Me.nud_ZnacznikFalcowanieDlugosc, "nud_ZnacznikFalcowanieDlugosc")
        Me.nud_ZnacznikFalcowanieDlugosc.Maximum = New Decimal(New Integer() {2147483647, 0, 0, 0})
        Me.nud_ZnacznikFalcowanieDlugosc.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nud_ZnacznikFalcowanieDlugosc.Name = "nud_ZnacznikFalcowanieDlugosc"
        Me.nud_ZnacznikFalcowanieDlugosc.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'LengthLabel
        '
        resources.ApplyResources(Me.LengthLabel, "L1")
        Me.LengthLabel.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.LengthLabel.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LengthLabel.ForeColor = System.Drawing.Color.Black
        Me.LengthLabel.Name = "L1"
        Me.LengthLabel.SingleLineColor = System.Drawing.Color.DimGray
        Me.LengthLabel.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'ThicknessLabel
        '
        resources.ApplyResources(Me.ThicknessLabel, "L3")
        Me.ThicknessLabel.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.ThicknessLabel.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ThicknessLabel.ForeColor = System.Drawing.Color.Black
        Me.ThicknessLabel.Name = "L3"
        Me.ThicknessLabel.SingleLineColor = System.Drawing.Color.DimGray
        Me.ThicknessLabel.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'ButtonsLayout
        '
        resources.ApplyResources(Me.ButtonsLayout, "tlp1")
        Me.ButtonsLayout.Controls.Add(Me.btn_Anuluj, 0, 0)
        Me.ButtonsLayout.Controls.Add(Me.btn_OK, 1, 0)
        Me.ButtonsLayout.Name = "tlp1"
        '
        'sb_FALCOWANIE
        '
        '
        '
        '
        Me.sb_FALCOWANIE.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.sb_FALCOWANIE.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.sb_FALCOWANIE, "sb_FALCOWANIE")
        Me.sb_FALCOWANIE.Name = "sb_FALCOWANIE"
        Me.sb_FALCOWANIE.ReadOnlyMarkerColor = System.Drawing.Color.Empty
        Me.sb_FALCOWANIE.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        '
        'RootLayout
        '
        resources.ApplyResources(Me.RootLayout, "tlp3")
        Me.RootLayout.Controls.Add(Me.ButtonsLayout, 0, 2)
        Me.RootLayout.Controls.Add(Me.ContentLayout, 0, 1)
        Me.RootLayout.Controls.Add(Me.sb_FALCOWANIE, 0, 0)
        Me.RootLayout.Name = "tlp3"
        '
        'Znaczniki_Falcowanie
        '
        Me.AcceptButton = Me.btn_OK
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.White
        Me.BottomLeftCornerSize = 0
        Me.BottomRightCornerSize = 0
        Me.CancelButton = Me.btn_Anuluj
        Me.CaptionFont = New System.Drawing.Font("Calibri", 9.0!)
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.RootLayout)
        Me.DoubleBuffered = True
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Znaczniki_Falcowanie"
        Me.ShowInTaskbar = False
        Me.TopLeftCornerSize = 0
        Me.TopRightCornerSize = 0
        Me.ContentLayout.ResumeLayout(False)
        Me.ContentLayout.PerformLayout()
        Me.OptionsGroup.ResumeLayout(False)
        Me.OptionsGroup.PerformLayout()
        Me.OptionsLayout.ResumeLayout(False)
        Me.OptionsLayout.PerformLayout()
        Me.ValuesLayout.ResumeLayout(False)
        Me.ValuesLayout.PerformLayout()
        CType(Me.nud_ZnacznikFalcowanieGrubosc, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nud_ZnacznikFalcowanieDlugosc, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ButtonsLayout.ResumeLayout(False)
        Me.RootLayout.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents btn_Anuluj As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btn_OK As DevComponents.DotNetBar.ButtonX
    Friend WithEvents InfoLabel As DevComponents.DotNetBar.LabelX
    Friend WithEvents ContentLayout As TableLayoutPanel
    Friend WithEvents ButtonsLayout As TableLayoutPanel
    Friend WithEvents OptionsGroup As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents OptionsLayout As TableLayoutPanel
    Friend WithEvents CrossColorButton As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ValuesLayout As TableLayoutPanel
    Friend WithEvents LengthLabel As DevComponents.DotNetBar.LabelX
    Friend WithEvents ThicknessLabel As DevComponents.DotNetBar.LabelX
    Friend WithEvents sb_FALCOWANIE As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents RootLayout As TableLayoutPanel
    Friend WithEvents btn_ZapiszDomyslne As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents nud_ZnacznikFalcowanieDlugosc As NumericUpDown
    Friend WithEvents nud_ZnacznikFalcowanieGrubosc As NumericUpDown
    Friend WithEvents sb_ZLKnaObuStronach As DevComponents.DotNetBar.Controls.SwitchButton
End Class
End Namespace
