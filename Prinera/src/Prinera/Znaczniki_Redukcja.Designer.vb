Namespace Prinera
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Znaczniki_Redukcja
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
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Znaczniki_Redukcja))
		Me.gp1 = New DevComponents.DotNetBar.Controls.GroupPanel()
		Me.tlp1 = New System.Windows.Forms.TableLayoutPanel()
		Me.nud_RedukcjaJakosc = New System.Windows.Forms.NumericUpDown()
		Me.nud_IloscStron = New System.Windows.Forms.NumericUpDown()
		Me.nud_RedukcjaGrubosc = New System.Windows.Forms.NumericUpDown()
		Me.nud_RedukcjaReczna = New System.Windows.Forms.NumericUpDown()
		Me.L4 = New DevComponents.DotNetBar.LabelX()
		Me.L1 = New DevComponents.DotNetBar.LabelX()
		Me.L2 = New DevComponents.DotNetBar.LabelX()
		Me.L5 = New DevComponents.DotNetBar.LabelX()
		Me.L6 = New DevComponents.DotNetBar.LabelX()
		Me.L3 = New DevComponents.DotNetBar.LabelX()
		Me.btn_Anuluj = New DevComponents.DotNetBar.ButtonX()
		Me.tlp2 = New System.Windows.Forms.TableLayoutPanel()
		Me.btn_OK = New DevComponents.DotNetBar.ButtonX()
		Me.btn_ZapiszDomyslne = New DevComponents.DotNetBar.ButtonItem()
		Me.SB_RedukcjaMetodaReczna = New DevComponents.DotNetBar.Controls.SwitchButton()
		Me.sb_REDUKCJA = New DevComponents.DotNetBar.Controls.SwitchButton()
		Me.sb_MetodaKadrowanie = New DevComponents.DotNetBar.Controls.SwitchButton()
		Me.PictureBox1 = New System.Windows.Forms.PictureBox()
		Me.gp1.SuspendLayout()
		Me.tlp1.SuspendLayout()
		CType(Me.nud_RedukcjaJakosc, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.nud_IloscStron, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.nud_RedukcjaGrubosc, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.nud_RedukcjaReczna, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.tlp2.SuspendLayout()
		CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.SuspendLayout()
		'
		'gp1
		'
		Me.gp1.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(242, Byte), Integer))
		Me.gp1.CanvasColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(242, Byte), Integer))
		Me.gp1.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
		Me.gp1.Controls.Add(Me.tlp1)
		Me.gp1.DisabledBackColor = System.Drawing.Color.Empty
		Me.gp1.DrawTitleBox = False
		resources.ApplyResources(Me.gp1, "gp1")
		Me.gp1.Name = "gp1"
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
		Me.gp1.StyleMouseDown.CornerType = DevComponents.DotNetBar.eCornerType.Square
		Me.gp1.StyleMouseOver.BorderColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(130, Byte), Integer), CType(CType(0, Byte), Integer))
		Me.gp1.StyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square
		'
		'tlp1
		'
		Me.tlp1.BackColor = System.Drawing.Color.Transparent
		resources.ApplyResources(Me.tlp1, "tlp1")
		Me.tlp1.Controls.Add(Me.nud_RedukcjaJakosc, 2, 3)
		Me.tlp1.Controls.Add(Me.nud_IloscStron, 2, 1)
		Me.tlp1.Controls.Add(Me.nud_RedukcjaGrubosc, 2, 2)
		Me.tlp1.Controls.Add(Me.nud_RedukcjaReczna, 2, 0)
		Me.tlp1.Controls.Add(Me.L4, 1, 3)
		Me.tlp1.Controls.Add(Me.L1, 1, 0)
		Me.tlp1.Controls.Add(Me.L2, 1, 1)
		Me.tlp1.Controls.Add(Me.L5, 1, 4)
		Me.tlp1.Controls.Add(Me.L6, 2, 4)
		Me.tlp1.Controls.Add(Me.L3, 1, 2)
		Me.tlp1.Name = "tlp1"
		'
		'nud_RedukcjaJakosc
		'
		Me.nud_RedukcjaJakosc.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.nud_RedukcjaJakosc.DecimalPlaces = 1
		resources.ApplyResources(Me.nud_RedukcjaJakosc, "nud_RedukcjaJakosc")
		Me.nud_RedukcjaJakosc.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
		Me.nud_RedukcjaJakosc.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
		Me.nud_RedukcjaJakosc.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
		Me.nud_RedukcjaJakosc.Name = "nud_RedukcjaJakosc"
		Me.nud_RedukcjaJakosc.Value = New Decimal(New Integer() {12, 0, 0, 65536})
		'
		'nud_IloscStron
		'
		Me.nud_IloscStron.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		resources.ApplyResources(Me.nud_IloscStron, "nud_IloscStron")
		Me.nud_IloscStron.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
		Me.nud_IloscStron.Name = "nud_IloscStron"
		'
		'nud_RedukcjaGrubosc
		'
		Me.nud_RedukcjaGrubosc.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.nud_RedukcjaGrubosc.DecimalPlaces = 3
		resources.ApplyResources(Me.nud_RedukcjaGrubosc, "nud_RedukcjaGrubosc")
		Me.nud_RedukcjaGrubosc.Increment = New Decimal(New Integer() {1, 0, 0, 196608})
		Me.nud_RedukcjaGrubosc.Maximum = New Decimal(New Integer() {2, 0, 0, 0})
		Me.nud_RedukcjaGrubosc.Minimum = New Decimal(New Integer() {1, 0, 0, 196608})
		Me.nud_RedukcjaGrubosc.Name = "nud_RedukcjaGrubosc"
		Me.nud_RedukcjaGrubosc.Value = New Decimal(New Integer() {1, 0, 0, 65536})
		'
		'nud_RedukcjaReczna
		'
		Me.nud_RedukcjaReczna.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.nud_RedukcjaReczna.DecimalPlaces = 1
		resources.ApplyResources(Me.nud_RedukcjaReczna, "nud_RedukcjaReczna")
		Me.nud_RedukcjaReczna.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
		Me.nud_RedukcjaReczna.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
		Me.nud_RedukcjaReczna.Name = "nud_RedukcjaReczna"
		'
		'L4
		'
		resources.ApplyResources(Me.L4, "L4")
		Me.L4.BackColor = System.Drawing.Color.Transparent
		Me.L4.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
		Me.L4.ForeColor = System.Drawing.Color.Black
		Me.L4.Name = "L4"
		Me.L4.SingleLineColor = System.Drawing.Color.DimGray
		Me.L4.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
		Me.L4.TextAlignment = System.Drawing.StringAlignment.Far
		'
		'L1
		'
		resources.ApplyResources(Me.L1, "L1")
		Me.L1.BackColor = System.Drawing.Color.Transparent
		Me.L1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
		Me.L1.ForeColor = System.Drawing.Color.Black
		Me.L1.Name = "L1"
		Me.L1.SingleLineColor = System.Drawing.Color.DimGray
		Me.L1.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
		Me.L1.TextAlignment = System.Drawing.StringAlignment.Far
		'
		'L2
		'
		resources.ApplyResources(Me.L2, "L2")
		Me.L2.BackColor = System.Drawing.Color.Transparent
		Me.L2.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
		Me.L2.ForeColor = System.Drawing.Color.Black
		Me.L2.Name = "L2"
		Me.L2.SingleLineColor = System.Drawing.Color.DimGray
		Me.L2.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
		Me.L2.TextAlignment = System.Drawing.StringAlignment.Far
		'
		'L5
		'
		resources.ApplyResources(Me.L5, "L5")
		Me.L5.BackColor = System.Drawing.Color.Transparent
		Me.L5.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
		Me.L5.ForeColor = System.Drawing.Color.Black
		Me.L5.Name = "L5"
		Me.L5.SingleLineColor = System.Drawing.Color.DimGray
		Me.L5.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
		Me.L5.TextAlignment = System.Drawing.StringAlignment.Far
		'
		'L6
		'
		resources.ApplyResources(Me.L6, "L6")
		Me.L6.BackColor = System.Drawing.Color.Transparent
		Me.L6.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
		Me.L6.ForeColor = System.Drawing.Color.Black
		Me.L6.Name = "L6"
		Me.L6.SingleLineColor = System.Drawing.Color.DimGray
		Me.L6.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
		Me.L6.TextAlignment = System.Drawing.StringAlignment.Far
		'
		'L3
		'
		resources.ApplyResources(Me.L3, "L3")
		Me.L3.BackColor = System.Drawing.Color.Transparent
		Me.L3.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
		Me.L3.ForeColor = System.Drawing.Color.Black
		Me.L3.Name = "L3"
		Me.L3.SingleLineColor = System.Drawing.Color.DimGray
		Me.L3.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
		Me.L3.TextAlignment = System.Drawing.StringAlignment.Far
		'
		'btn_Anuluj
		'
		Me.btn_Anuluj.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
		Me.btn_Anuluj.AntiAlias = True
		Me.btn_Anuluj.BackColor = System.Drawing.Color.Transparent
		Me.btn_Anuluj.Checked = True
		Me.btn_Anuluj.ColorTable = DevComponents.DotNetBar.eButtonColor.Office2007WithBackground
		Me.btn_Anuluj.DialogResult = System.Windows.Forms.DialogResult.Cancel
		resources.ApplyResources(Me.btn_Anuluj, "btn_Anuluj")
		Me.btn_Anuluj.Name = "btn_Anuluj"
		Me.btn_Anuluj.PopupSide = DevComponents.DotNetBar.ePopupSide.Bottom
		Me.btn_Anuluj.ShowSubItems = False
		Me.btn_Anuluj.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
		Me.btn_Anuluj.SubItemsExpandWidth = 30
		'
		'tlp2
		'
		resources.ApplyResources(Me.tlp2, "tlp2")
		Me.tlp2.Controls.Add(Me.btn_OK, 1, 0)
		Me.tlp2.Controls.Add(Me.btn_Anuluj, 0, 0)
		Me.tlp2.Name = "tlp2"
		'
		'btn_OK
		'
		Me.btn_OK.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
		Me.btn_OK.AntiAlias = True
		Me.btn_OK.BackColor = System.Drawing.Color.Transparent
		Me.btn_OK.Checked = True
		Me.btn_OK.ColorTable = DevComponents.DotNetBar.eButtonColor.Office2007WithBackground
		resources.ApplyResources(Me.btn_OK, "btn_OK")
		Me.btn_OK.Name = "btn_OK"
		Me.btn_OK.PopupSide = DevComponents.DotNetBar.ePopupSide.Bottom
		Me.btn_OK.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
		Me.btn_OK.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.btn_ZapiszDomyslne})
		Me.btn_OK.SubItemsExpandWidth = 24
		'
		'btn_ZapiszDomyslne
		'
		Me.btn_ZapiszDomyslne.Name = "btn_ZapiszDomyslne"
		Me.btn_ZapiszDomyslne.Symbol = "57354"
		Me.btn_ZapiszDomyslne.SymbolSize = 12.0!
		resources.ApplyResources(Me.btn_ZapiszDomyslne, "btn_ZapiszDomyslne")
		'
		'SB_RedukcjaMetodaReczna
		'
		Me.SB_RedukcjaMetodaReczna.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
		Me.SB_RedukcjaMetodaReczna.Cursor = System.Windows.Forms.Cursors.Hand
		resources.ApplyResources(Me.SB_RedukcjaMetodaReczna, "SB_RedukcjaMetodaReczna")
		Me.SB_RedukcjaMetodaReczna.Name = "SB_RedukcjaMetodaReczna"
		Me.SB_RedukcjaMetodaReczna.ReadOnlyMarkerColor = System.Drawing.Color.Empty
		Me.SB_RedukcjaMetodaReczna.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
		Me.SB_RedukcjaMetodaReczna.Value = True
		Me.SB_RedukcjaMetodaReczna.ValueObject = "Y"
		'
		'sb_REDUKCJA
		'
		Me.sb_REDUKCJA.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
		Me.sb_REDUKCJA.Cursor = System.Windows.Forms.Cursors.Hand
		resources.ApplyResources(Me.sb_REDUKCJA, "sb_REDUKCJA")
		Me.sb_REDUKCJA.Name = "sb_REDUKCJA"
		Me.sb_REDUKCJA.ReadOnlyMarkerColor = System.Drawing.Color.Empty
		Me.sb_REDUKCJA.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
		'
		'sb_MetodaKadrowanie
		'
		Me.sb_MetodaKadrowanie.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
		Me.sb_MetodaKadrowanie.Cursor = System.Windows.Forms.Cursors.Hand
		resources.ApplyResources(Me.sb_MetodaKadrowanie, "sb_MetodaKadrowanie")
		Me.sb_MetodaKadrowanie.Name = "sb_MetodaKadrowanie"
		Me.sb_MetodaKadrowanie.ReadOnlyMarkerColor = System.Drawing.Color.Empty
		Me.sb_MetodaKadrowanie.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
		Me.sb_MetodaKadrowanie.Value = True
		Me.sb_MetodaKadrowanie.ValueObject = "Y"
		'
		'PictureBox1
		'
		Me.PictureBox1.Image = Global.My.Resources.Resources.redukcja
		resources.ApplyResources(Me.PictureBox1, "PictureBox1")
		Me.PictureBox1.Name = "PictureBox1"
		Me.PictureBox1.TabStop = False
		'
		'Znaczniki_Redukcja
		'
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
		Me.BackColor = System.Drawing.Color.White
		Me.BottomLeftCornerSize = 0
		Me.BottomRightCornerSize = 0
		Me.CancelButton = Me.btn_Anuluj
		Me.CaptionFont = New System.Drawing.Font("Tahoma", 9.0!)
		resources.ApplyResources(Me, "$this")
		Me.Controls.Add(Me.PictureBox1)
		Me.Controls.Add(Me.sb_MetodaKadrowanie)
		Me.Controls.Add(Me.sb_REDUKCJA)
		Me.Controls.Add(Me.SB_RedukcjaMetodaReczna)
		Me.Controls.Add(Me.tlp2)
		Me.Controls.Add(Me.gp1)
		Me.DoubleBuffered = True
		Me.EnableGlass = True
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "Znaczniki_Redukcja"
		Me.ShowInTaskbar = False
		Me.TopLeftCornerSize = 0
		Me.TopRightCornerSize = 0
		Me.gp1.ResumeLayout(False)
		Me.tlp1.ResumeLayout(False)
		Me.tlp1.PerformLayout()
		CType(Me.nud_RedukcjaJakosc, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.nud_IloscStron, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.nud_RedukcjaGrubosc, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.nud_RedukcjaReczna, System.ComponentModel.ISupportInitialize).EndInit()
		Me.tlp2.ResumeLayout(False)
		CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ResumeLayout(False)

	End Sub
    Friend WithEvents tlp1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents L1 As DevComponents.DotNetBar.LabelX
    Friend WithEvents gp1 As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents btn_Anuluj As DevComponents.DotNetBar.ButtonX
    Friend WithEvents tlp2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents btn_OK As DevComponents.DotNetBar.ButtonX
    Friend WithEvents L4 As DevComponents.DotNetBar.LabelX
    Friend WithEvents L2 As DevComponents.DotNetBar.LabelX
    Friend WithEvents L5 As DevComponents.DotNetBar.LabelX
    Friend WithEvents L6 As DevComponents.DotNetBar.LabelX
    Friend WithEvents L3 As DevComponents.DotNetBar.LabelX
    Friend WithEvents SB_RedukcjaMetodaReczna As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents sb_REDUKCJA As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents btn_ZapiszDomyslne As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents sb_MetodaKadrowanie As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents nud_RedukcjaReczna As System.Windows.Forms.NumericUpDown
    Friend WithEvents nud_RedukcjaGrubosc As System.Windows.Forms.NumericUpDown
    Friend WithEvents nud_RedukcjaJakosc As System.Windows.Forms.NumericUpDown
    Friend WithEvents nud_IloscStron As System.Windows.Forms.NumericUpDown
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
End Class
End Namespace
