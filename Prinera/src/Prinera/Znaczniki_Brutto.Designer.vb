Namespace Prinera
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Znaczniki_Brutto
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Znaczniki_Brutto))
        Me.gp1 = New DevComponents.DotNetBar.Controls.GroupPanel()
        Me.tlp2 = New System.Windows.Forms.TableLayoutPanel()
        Me.sb_ZaznaczNaroznikiB = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.btn_KolorZnacznikaBrutto = New DevComponents.DotNetBar.ButtonX()
        Me.tlp3 = New System.Windows.Forms.TableLayoutPanel()
        Me.nud_ZnacznikiBruttoDlugoscLP = New System.Windows.Forms.NumericUpDown()
        Me.L1 = New DevComponents.DotNetBar.LabelX()
        Me.nud_ZnacznikiBruttoGrubosc = New System.Windows.Forms.NumericUpDown()
        Me.nud_ZnacznikiBruttoDlugoscGD = New System.Windows.Forms.NumericUpDown()
        Me.L2 = New DevComponents.DotNetBar.LabelX()
        Me.sb_LPrGD = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.LabelX1 = New DevComponents.DotNetBar.LabelX()
        Me.tlp1 = New System.Windows.Forms.TableLayoutPanel()
        Me.GroupPanel1 = New DevComponents.DotNetBar.Controls.GroupPanel()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.Sb_NaArkuszuPierwszymB = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.tlp_strony = New System.Windows.Forms.TableLayoutPanel()
        Me.RB_ZBP = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.RB_ZBNP = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.RB_ZBAll = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.sb_BRUTTO = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.tlp4 = New System.Windows.Forms.TableLayoutPanel()
        Me.btn_Anuluj = New DevComponents.DotNetBar.ButtonX()
        Me.btn_OK = New DevComponents.DotNetBar.ButtonX()
        Me.btn_ZapiszDomyslne = New DevComponents.DotNetBar.ButtonItem()
        Me.gp1.SuspendLayout()
        Me.tlp2.SuspendLayout()
        Me.tlp3.SuspendLayout()
        CType(Me.nud_ZnacznikiBruttoDlugoscLP, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nud_ZnacznikiBruttoGrubosc, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nud_ZnacznikiBruttoDlugoscGD, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tlp1.SuspendLayout()
        Me.GroupPanel1.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.tlp_strony.SuspendLayout()
        Me.tlp4.SuspendLayout()
        Me.SuspendLayout()
        '
        'gp1
        '
        Me.gp1.BackColor = System.Drawing.Color.FromArgb(CType(CType(45, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(48, Byte), Integer))
        Me.gp1.CanvasColor = System.Drawing.Color.FromArgb(CType(CType(45, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(48, Byte), Integer))
        Me.gp1.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        Me.gp1.Controls.Add(Me.tlp2)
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
        'tlp2
        '
        resources.ApplyResources(Me.tlp2, "tlp2")
        Me.tlp2.Controls.Add(Me.sb_ZaznaczNaroznikiB, 0, 2)
        Me.tlp2.Controls.Add(Me.btn_KolorZnacznikaBrutto, 0, 1)
        Me.tlp2.Controls.Add(Me.tlp3, 0, 0)
        Me.tlp2.Name = "tlp2"
        '
        'sb_ZaznaczNaroznikiB
        '
        '
        '
        '
        Me.sb_ZaznaczNaroznikiB.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.sb_ZaznaczNaroznikiB.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.sb_ZaznaczNaroznikiB, "sb_ZaznaczNaroznikiB")
        Me.sb_ZaznaczNaroznikiB.Name = "sb_ZaznaczNaroznikiB"
        Me.sb_ZaznaczNaroznikiB.ReadOnlyMarkerColor = System.Drawing.Color.Empty
        Me.sb_ZaznaczNaroznikiB.Style = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        '
        'btn_KolorZnacznikaBrutto
        '
        Me.btn_KolorZnacznikaBrutto.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btn_KolorZnacznikaBrutto.BackColor = System.Drawing.Color.Transparent
        Me.btn_KolorZnacznikaBrutto.Checked = True
        Me.btn_KolorZnacznikaBrutto.ColorTable = DevComponents.DotNetBar.eButtonColor.Flat
        resources.ApplyResources(Me.btn_KolorZnacznikaBrutto, "btn_KolorZnacznikaBrutto")
        Me.btn_KolorZnacznikaBrutto.Name = "btn_KolorZnacznikaBrutto"
        Me.btn_KolorZnacznikaBrutto.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor()
        Me.btn_KolorZnacznikaBrutto.Style = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        '
        'tlp3
        '
        resources.ApplyResources(Me.tlp3, "tlp3")
        Me.tlp3.Controls.Add(Me.nud_ZnacznikiBruttoDlugoscLP, 2, 0)
        Me.tlp3.Controls.Add(Me.L1, 1, 0)
        Me.tlp3.Controls.Add(Me.nud_ZnacznikiBruttoGrubosc, 2, 3)
        Me.tlp3.Controls.Add(Me.nud_ZnacznikiBruttoDlugoscGD, 2, 2)
        Me.tlp3.Controls.Add(Me.L2, 1, 3)
        Me.tlp3.Controls.Add(Me.sb_LPrGD, 2, 1)
        Me.tlp3.Controls.Add(Me.LabelX1, 1, 2)
        Me.tlp3.Name = "tlp3"
        '
        'nud_ZnacznikiBruttoDlugoscLP
        '
        resources.ApplyResources(Me.nud_ZnacznikiBruttoDlugoscLP, "nud_ZnacznikiBruttoDlugoscLP")
        Me.nud_ZnacznikiBruttoDlugoscLP.Maximum = New Decimal(New Integer() {2147483647, 0, 0, 0})
        Me.nud_ZnacznikiBruttoDlugoscLP.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nud_ZnacznikiBruttoDlugoscLP.Name = "nud_ZnacznikiBruttoDlugoscLP"
        Me.nud_ZnacznikiBruttoDlugoscLP.Value = New Decimal(New Integer() {1, 0, 0, 0})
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
        Me.L1.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'nud_ZnacznikiBruttoGrubosc
        '
        Me.nud_ZnacznikiBruttoGrubosc.DecimalPlaces = 2
        resources.ApplyResources(Me.nud_ZnacznikiBruttoGrubosc, "nud_ZnacznikiBruttoGrubosc")
        Me.nud_ZnacznikiBruttoGrubosc.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.nud_ZnacznikiBruttoGrubosc.Minimum = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.nud_ZnacznikiBruttoGrubosc.Name = "nud_ZnacznikiBruttoGrubosc"
        Me.nud_ZnacznikiBruttoGrubosc.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'nud_ZnacznikiBruttoDlugoscGD
        '
        resources.ApplyResources(Me.nud_ZnacznikiBruttoDlugoscGD, "nud_ZnacznikiBruttoDlugoscGD")
        Me.nud_ZnacznikiBruttoDlugoscGD.Maximum = New Decimal(New Integer() {2147483647, 0, 0, 0})
        Me.nud_ZnacznikiBruttoDlugoscGD.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nud_ZnacznikiBruttoDlugoscGD.Name = "nud_ZnacznikiBruttoDlugoscGD"
        Me.nud_ZnacznikiBruttoDlugoscGD.Value = New Decimal(New Integer() {1, 0, 0, 0})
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
        Me.L2.TextAlignment = System.Drawing.StringAlignment.Far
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
        Me.sb_LPrGD.Style = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        Me.sb_LPrGD.SwitchWidth = 14
        '
        'LabelX1
        '
        resources.ApplyResources(Me.LabelX1, "LabelX1")
        '
        '
        '
        Me.LabelX1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX1.ForeColor = System.Drawing.Color.Black
        Me.LabelX1.Name = "LabelX1"
        Me.LabelX1.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'tlp1
        '
        resources.ApplyResources(Me.tlp1, "tlp1")
        Me.tlp1.Controls.Add(Me.GroupPanel1, 0, 3)
        Me.tlp1.Controls.Add(Me.sb_BRUTTO, 0, 0)
        Me.tlp1.Controls.Add(Me.tlp4, 0, 3)
        Me.tlp1.Controls.Add(Me.gp1, 0, 1)
        Me.tlp1.Name = "tlp1"
        '
        'GroupPanel1
        '
        Me.GroupPanel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(242, Byte), Integer))
        Me.GroupPanel1.CanvasColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(242, Byte), Integer))
        Me.GroupPanel1.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Metro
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
        Me.TableLayoutPanel1.Controls.Add(Me.Sb_NaArkuszuPierwszymB, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.tlp_strony, 0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        '
        'Sb_NaArkuszuPierwszymB
        '
        '
        '
        '
        Me.Sb_NaArkuszuPierwszymB.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.Sb_NaArkuszuPierwszymB.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.Sb_NaArkuszuPierwszymB, "Sb_NaArkuszuPierwszymB")
        Me.Sb_NaArkuszuPierwszymB.Name = "Sb_NaArkuszuPierwszymB"
        Me.Sb_NaArkuszuPierwszymB.ReadOnlyMarkerColor = System.Drawing.Color.Empty
        Me.Sb_NaArkuszuPierwszymB.Style = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        '
        'tlp_strony
        '
        resources.ApplyResources(Me.tlp_strony, "tlp_strony")
        Me.tlp_strony.Controls.Add(Me.RB_ZBP, 3, 0)
        Me.tlp_strony.Controls.Add(Me.RB_ZBNP, 2, 0)
        Me.tlp_strony.Controls.Add(Me.RB_ZBAll, 1, 0)
        Me.tlp_strony.Name = "tlp_strony"
        '
        'RB_ZBP
        '
        resources.ApplyResources(Me.RB_ZBP, "RB_ZBP")
        '
        '
        '
        Me.RB_ZBP.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.RB_ZBP.CheckBoxStyle = DevComponents.DotNetBar.eCheckBoxStyle.RadioButton
        Me.RB_ZBP.Name = "RB_ZBP"
        Me.RB_ZBP.Style = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        '
        'RB_ZBNP
        '
        resources.ApplyResources(Me.RB_ZBNP, "RB_ZBNP")
        '
        '
        '
        Me.RB_ZBNP.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.RB_ZBNP.CheckBoxStyle = DevComponents.DotNetBar.eCheckBoxStyle.RadioButton
        Me.RB_ZBNP.Name = "RB_ZBNP"
        Me.RB_ZBNP.Style = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        '
        'RB_ZBAll
        '
        resources.ApplyResources(Me.RB_ZBAll, "RB_ZBAll")
        '
        '
        '
        Me.RB_ZBAll.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.RB_ZBAll.CheckBoxStyle = DevComponents.DotNetBar.eCheckBoxStyle.RadioButton
        Me.RB_ZBAll.Checked = True
        Me.RB_ZBAll.CheckState = System.Windows.Forms.CheckState.Checked
        Me.RB_ZBAll.CheckValue = resources.GetString("RB_ZBAll.CheckValue")
        Me.RB_ZBAll.Name = "RB_ZBAll"
        Me.RB_ZBAll.Style = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        '
        'sb_BRUTTO
        '
        '
        '
        '
        Me.sb_BRUTTO.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.sb_BRUTTO.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.sb_BRUTTO, "sb_BRUTTO")
        Me.sb_BRUTTO.Name = "sb_BRUTTO"
        Me.sb_BRUTTO.ReadOnlyMarkerColor = System.Drawing.Color.Empty
        Me.sb_BRUTTO.Style = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        '
        'tlp4
        '
        resources.ApplyResources(Me.tlp4, "tlp4")
        Me.tlp4.Controls.Add(Me.btn_Anuluj, 0, 0)
        Me.tlp4.Controls.Add(Me.btn_OK, 1, 0)
        Me.tlp4.Name = "tlp4"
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
        Me.btn_ZapiszDomyslne.Symbol = "61642"
        Me.btn_ZapiszDomyslne.SymbolSize = 12.0!
        resources.ApplyResources(Me.btn_ZapiszDomyslne, "btn_ZapiszDomyslne")
        '
        'Znaczniki_Brutto
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BottomLeftCornerSize = 0
        Me.BottomRightCornerSize = 0
        Me.CancelButton = Me.btn_Anuluj
        Me.CaptionFont = New System.Drawing.Font("Segoe UI", 9.0!)
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.tlp1)
        Me.DoubleBuffered = True
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Znaczniki_Brutto"
        Me.ShowInTaskbar = False
        Me.TopLeftCornerSize = 0
        Me.TopRightCornerSize = 0
        Me.gp1.ResumeLayout(False)
        Me.tlp2.ResumeLayout(False)
        Me.tlp3.ResumeLayout(False)
        Me.tlp3.PerformLayout()
        CType(Me.nud_ZnacznikiBruttoDlugoscLP, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nud_ZnacznikiBruttoGrubosc, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nud_ZnacznikiBruttoDlugoscGD, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tlp1.ResumeLayout(False)
        Me.GroupPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.tlp_strony.ResumeLayout(False)
        Me.tlp_strony.PerformLayout()
        Me.tlp4.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents gp1 As DevComponents.DotNetBar.Controls.GroupPanel
	Friend WithEvents btn_KolorZnacznikaBrutto As DevComponents.DotNetBar.ButtonX
	Friend WithEvents L2 As DevComponents.DotNetBar.LabelX
	Friend WithEvents L1 As DevComponents.DotNetBar.LabelX
	Friend WithEvents tlp2 As System.Windows.Forms.TableLayoutPanel
	Friend WithEvents tlp3 As System.Windows.Forms.TableLayoutPanel
	Friend WithEvents tlp1 As System.Windows.Forms.TableLayoutPanel
	Friend WithEvents tlp4 As System.Windows.Forms.TableLayoutPanel
	Friend WithEvents btn_Anuluj As DevComponents.DotNetBar.ButtonX
	Friend WithEvents btn_OK As DevComponents.DotNetBar.ButtonX
	Friend WithEvents sb_BRUTTO As DevComponents.DotNetBar.Controls.SwitchButton
	Friend WithEvents btn_ZapiszDomyslne As DevComponents.DotNetBar.ButtonItem
	Friend WithEvents sb_ZaznaczNaroznikiB As DevComponents.DotNetBar.Controls.SwitchButton
	Friend WithEvents nud_ZnacznikiBruttoDlugoscLP As System.Windows.Forms.NumericUpDown
	Friend WithEvents nud_ZnacznikiBruttoGrubosc As System.Windows.Forms.NumericUpDown
	Friend WithEvents nud_ZnacznikiBruttoDlugoscGD As System.Windows.Forms.NumericUpDown
	Friend WithEvents LabelX1 As DevComponents.DotNetBar.LabelX
	Friend WithEvents sb_LPrGD As DevComponents.DotNetBar.Controls.SwitchButton
	Friend WithEvents GroupPanel1 As DevComponents.DotNetBar.Controls.GroupPanel
	Friend WithEvents tlp_strony As System.Windows.Forms.TableLayoutPanel
	Friend WithEvents RB_ZBP As DevComponents.DotNetBar.Controls.CheckBoxX
	Friend WithEvents RB_ZBNP As DevComponents.DotNetBar.Controls.CheckBoxX
	Friend WithEvents RB_ZBAll As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Sb_NaArkuszuPierwszymB As DevComponents.DotNetBar.Controls.SwitchButton
End Class
End Namespace
