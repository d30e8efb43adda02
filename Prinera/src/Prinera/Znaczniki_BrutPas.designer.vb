Namespace Prinera
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Znaczniki_BrutPas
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Znaczniki_BrutPas))
        Me.sb_PASERY2 = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.LabelX6 = New DevComponents.DotNetBar.LabelX()
        Me.V2 = New System.Windows.Forms.NumericUpDown()
        Me.LabelX5 = New DevComponents.DotNetBar.LabelX()
        Me.V1 = New System.Windows.Forms.NumericUpDown()
        Me.LabelX1 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX3 = New DevComponents.DotNetBar.LabelX()
        Me.H2 = New System.Windows.Forms.NumericUpDown()
        Me.H1 = New System.Windows.Forms.NumericUpDown()
        Me.LabelX2 = New DevComponents.DotNetBar.LabelX()
        Me.nud_PaseryGrubosc2 = New System.Windows.Forms.NumericUpDown()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.LabelX4 = New DevComponents.DotNetBar.LabelX()
        Me.btn_KolorPaser2 = New DevComponents.DotNetBar.ButtonX()
        Me.tlp9 = New System.Windows.Forms.TableLayoutPanel()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.tlp12 = New System.Windows.Forms.TableLayoutPanel()
        Me.gp2 = New DevComponents.DotNetBar.Controls.GroupPanel()
        Me.tlp5 = New System.Windows.Forms.TableLayoutPanel()
        Me.btn_ZapiszDomyslne = New DevComponents.DotNetBar.ButtonItem()
        Me.btn_Anuluj = New DevComponents.DotNetBar.ButtonX()
        Me.btn_OK = New DevComponents.DotNetBar.ButtonX()
        Me.tlp10 = New System.Windows.Forms.TableLayoutPanel()
        Me.tlp6 = New System.Windows.Forms.TableLayoutPanel()
        CType(Me.V2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.V1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.H2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.H1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nud_PaseryGrubosc2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.tlp9.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tlp12.SuspendLayout()
        Me.gp2.SuspendLayout()
        Me.tlp5.SuspendLayout()
        Me.tlp10.SuspendLayout()
        Me.tlp6.SuspendLayout()
        Me.SuspendLayout()
        '
        'sb_PASERY2
        '
        Me.sb_PASERY2.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.sb_PASERY2.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.sb_PASERY2, "sb_PASERY2")
        Me.sb_PASERY2.Name = "sb_PASERY2"
        Me.sb_PASERY2.ReadOnlyMarkerColor = System.Drawing.Color.Empty
        Me.sb_PASERY2.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        '
        'LabelX6
        '
        resources.ApplyResources(Me.LabelX6, "LabelX6")
        '
        '
        '
        Me.LabelX6.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX6.ForeColor = System.Drawing.Color.Black
        Me.LabelX6.Name = "LabelX6"
        Me.LabelX6.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.LabelX6.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'V2
        '
        resources.ApplyResources(Me.V2, "V2")
        Me.V2.Maximum = New Decimal(New Integer() {2147483647, 0, 0, 0})
        Me.V2.Name = "V2"
        Me.V2.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'LabelX5
        '
        resources.ApplyResources(Me.LabelX5, "LabelX5")
        '
        '
        '
        Me.LabelX5.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX5.ForeColor = System.Drawing.Color.Black
        Me.LabelX5.Name = "LabelX5"
        Me.LabelX5.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.LabelX5.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'V1
        '
        resources.ApplyResources(Me.V1, "V1")
        Me.V1.Maximum = New Decimal(New Integer() {2147483647, 0, 0, 0})
        Me.V1.Name = "V1"
        Me.V1.Value = New Decimal(New Integer() {1, 0, 0, 0})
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
        Me.LabelX1.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.LabelX1.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'LabelX3
        '
        resources.ApplyResources(Me.LabelX3, "LabelX3")
        '
        '
        '
        Me.LabelX3.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX3.ForeColor = System.Drawing.Color.Black
        Me.LabelX3.Name = "LabelX3"
        Me.LabelX3.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.LabelX3.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'H2
        '
        resources.ApplyResources(Me.H2, "H2")
        Me.H2.Maximum = New Decimal(New Integer() {2147483647, 0, 0, 0})
        Me.H2.Name = "H2"
        Me.H2.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'H1
        '
        resources.ApplyResources(Me.H1, "H1")
        Me.H1.Maximum = New Decimal(New Integer() {2147483647, 0, 0, 0})
        Me.H1.Name = "H1"
        Me.H1.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'LabelX2
        '
        resources.ApplyResources(Me.LabelX2, "LabelX2")
        '
        '
        '
        Me.LabelX2.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX2.ForeColor = System.Drawing.Color.Black
        Me.LabelX2.Name = "LabelX2"
        Me.LabelX2.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.LabelX2.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'nud_PaseryGrubosc2
        '
        Me.nud_PaseryGrubosc2.DecimalPlaces = 2
        Me.nud_PaseryGrubosc2.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        resources.ApplyResources(Me.nud_PaseryGrubosc2, "nud_PaseryGrubosc2")
        Me.nud_PaseryGrubosc2.Minimum = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.nud_PaseryGrubosc2.Name = "nud_PaseryGrubosc2"
        Me.nud_PaseryGrubosc2.Value = New Decimal(New Integer() {3, 0, 0, 131072})
        '
        'TableLayoutPanel1
        '
        resources.ApplyResources(Me.TableLayoutPanel1, "TableLayoutPanel1")
        Me.TableLayoutPanel1.Controls.Add(Me.LabelX6, 0, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.V2, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.LabelX5, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.V1, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.LabelX1, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.LabelX3, 0, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.H2, 1, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.H1, 1, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.LabelX2, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.nud_PaseryGrubosc2, 1, 4)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        '
        'LabelX4
        '
        resources.ApplyResources(Me.LabelX4, "LabelX4")
        '
        '
        '
        Me.LabelX4.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX4.ForeColor = System.Drawing.Color.Black
        Me.LabelX4.Name = "LabelX4"
        Me.LabelX4.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.LabelX4.WordWrap = True
        '
        'btn_KolorPaser2
        '
        Me.btn_KolorPaser2.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btn_KolorPaser2.BackColor = System.Drawing.Color.Transparent
        Me.btn_KolorPaser2.Checked = True
        Me.btn_KolorPaser2.ColorTable = DevComponents.DotNetBar.eButtonColor.MagentaWithBackground
        resources.ApplyResources(Me.btn_KolorPaser2, "btn_KolorPaser2")
        Me.btn_KolorPaser2.Name = "btn_KolorPaser2"
        Me.btn_KolorPaser2.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor()
        Me.btn_KolorPaser2.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        '
        'tlp9
        '
        resources.ApplyResources(Me.tlp9, "tlp9")
        Me.tlp9.Controls.Add(Me.PictureBox1, 0, 0)
        Me.tlp9.Controls.Add(Me.TableLayoutPanel1, 1, 0)
        Me.tlp9.Name = "tlp9"
        '
        'PictureBox1
        '
        resources.ApplyResources(Me.PictureBox1, "PictureBox1")
        Me.PictureBox1.Image = Global.My.Resources.Resources.BruttoPas2
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.TabStop = False
        '
        'tlp12
        '
        resources.ApplyResources(Me.tlp12, "tlp12")
        Me.tlp12.Controls.Add(Me.btn_KolorPaser2, 0, 1)
        Me.tlp12.Controls.Add(Me.tlp9, 0, 0)
        Me.tlp12.Controls.Add(Me.LabelX4, 0, 3)
        Me.tlp12.Name = "tlp12"
        '
        'gp2
        '
        Me.gp2.BackColor = System.Drawing.Color.FromArgb(CType(CType(45, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(48, Byte), Integer))
        '
        '
        '
        Me.gp2.CanvasColor = System.Drawing.Color.FromArgb(CType(CType(45, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(48, Byte), Integer))
        Me.gp2.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.gp2.Controls.Add(Me.tlp12)
        Me.gp2.DisabledBackColor = System.Drawing.Color.Empty
        resources.ApplyResources(Me.gp2, "gp2")
        Me.gp2.DrawTitleBox = False
        Me.gp2.Name = "gp2"
        '
        '
        '
        Me.gp2.Style.BackColorGradientAngle = 90
        Me.gp2.Style.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.gp2.Style.BorderBottomWidth = 1
        Me.gp2.Style.BorderColor = System.Drawing.Color.Gray
        Me.gp2.Style.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.gp2.Style.BorderLeftWidth = 1
        Me.gp2.Style.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.gp2.Style.BorderRightWidth = 1
        Me.gp2.Style.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.gp2.Style.BorderTopWidth = 1
        Me.gp2.Style.CornerDiameter = 4
        Me.gp2.Style.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.gp2.Style.TextAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Center
        Me.gp2.Style.TextColor = System.Drawing.Color.Gray
        Me.gp2.Style.TextLineAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Near
        '
        '
        '
        Me.gp2.StyleMouseDown.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        '
        '
        Me.gp2.StyleMouseOver.BorderColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(130, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.gp2.StyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        'tlp5
        '
        resources.ApplyResources(Me.tlp5, "tlp5")
        Me.tlp5.Controls.Add(Me.gp2, 0, 5)
        Me.tlp5.Name = "tlp5"
        '
        'btn_ZapiszDomyslne
        '
        Me.btn_ZapiszDomyslne.Name = "btn_ZapiszDomyslne"
        Me.btn_ZapiszDomyslne.Symbol = "57354"
        Me.btn_ZapiszDomyslne.SymbolSize = 12.0!
        resources.ApplyResources(Me.btn_ZapiszDomyslne, "btn_ZapiszDomyslne")
        '
        'btn_Anuluj
        '
        Me.btn_Anuluj.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btn_Anuluj.AntiAlias = True
        Me.btn_Anuluj.BackColor = System.Drawing.Color.Transparent
        Me.btn_Anuluj.Checked = True
        Me.btn_Anuluj.ColorTable = DevComponents.DotNetBar.eButtonColor.MagentaWithBackground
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
        Me.btn_OK.ColorTable = DevComponents.DotNetBar.eButtonColor.MagentaWithBackground
        resources.ApplyResources(Me.btn_OK, "btn_OK")
        Me.btn_OK.Name = "btn_OK"
        Me.btn_OK.PopupSide = DevComponents.DotNetBar.ePopupSide.Bottom
        Me.btn_OK.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.btn_OK.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.btn_ZapiszDomyslne})
        Me.btn_OK.SubItemsExpandWidth = 24
        '
        'tlp10
        '
        resources.ApplyResources(Me.tlp10, "tlp10")
        Me.tlp10.Controls.Add(Me.btn_Anuluj, 0, 0)
        Me.tlp10.Controls.Add(Me.btn_OK, 1, 0)
        Me.tlp10.Name = "tlp10"
        '
        'tlp6
        '
        resources.ApplyResources(Me.tlp6, "tlp6")
        Me.tlp6.Controls.Add(Me.tlp10, 0, 2)
        Me.tlp6.Controls.Add(Me.tlp5, 0, 1)
        Me.tlp6.Controls.Add(Me.sb_PASERY2, 0, 0)
        Me.tlp6.Name = "tlp6"
        '
        'Znaczniki_BrutPas
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BottomLeftCornerSize = 0
        Me.BottomRightCornerSize = 0
        Me.CancelButton = Me.btn_Anuluj
        Me.CaptionFont = New System.Drawing.Font(Global.Microsoft.VisualBasic.ChrW(77), 9.0!)
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.tlp6)
        Me.DoubleBuffered = True
        Me.EnableGlass = True
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Znaczniki_BrutPas"
        Me.ShowInTaskbar = False
        Me.TopLeftCornerSize = 0
        Me.TopRightCornerSize = 0
        CType(Me.V2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.V1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.H2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.H1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nud_PaseryGrubosc2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.tlp9.ResumeLayout(False)
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tlp12.ResumeLayout(False)
        Me.tlp12.PerformLayout()
        Me.gp2.ResumeLayout(False)
        Me.tlp5.ResumeLayout(False)
        Me.tlp10.ResumeLayout(False)
        Me.tlp6.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents sb_PASERY2 As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents LabelX6 As DevComponents.DotNetBar.LabelX
    Friend WithEvents V2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents LabelX5 As DevComponents.DotNetBar.LabelX
    Friend WithEvents V1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents LabelX1 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX3 As DevComponents.DotNetBar.LabelX
    Friend WithEvents H2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents H1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents LabelX2 As DevComponents.DotNetBar.LabelX
    Friend WithEvents nud_PaseryGrubosc2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents LabelX4 As DevComponents.DotNetBar.LabelX
    Friend WithEvents btn_KolorPaser2 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents tlp9 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents tlp12 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents gp2 As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents tlp5 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents btn_ZapiszDomyslne As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents btn_Anuluj As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btn_OK As DevComponents.DotNetBar.ButtonX
    Friend WithEvents tlp10 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents tlp6 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
End Class
End Namespace
