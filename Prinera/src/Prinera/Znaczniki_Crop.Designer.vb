Namespace Prinera
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Znaczniki_Crop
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Znaczniki_Crop))
        Me.OptionsPanel = New DevComponents.DotNetBar.Controls.GroupPanel()
        Me.TrimRowLayout = New System.Windows.Forms.TableLayoutPanel()
        Me.TrimLabel = New DevComponents.DotNetBar.LabelX()
        Me.nud_CropTrimBox = New System.Windows.Forms.NumericUpDown()
        Me.btn_Anuluj = New DevComponents.DotNetBar.ButtonX()
        Me.btn_OK = New DevComponents.DotNetBar.ButtonX()
        Me.btn_ZapiszDomyslne = New DevComponents.DotNetBar.ButtonItem()
        Me.OptionsLayout = New System.Windows.Forms.TableLayoutPanel()
        Me.HintLabel = New DevComponents.DotNetBar.LabelX()
        Me.ButtonLayout = New System.Windows.Forms.TableLayoutPanel()
        Me.sb_CROP = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.MainLayout = New System.Windows.Forms.TableLayoutPanel()
        Me.OptionsPanel.SuspendLayout()
        Me.TrimRowLayout.SuspendLayout()
        CType(Me.nud_CropTrimBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.OptionsLayout.SuspendLayout()
        Me.ButtonLayout.SuspendLayout()
        Me.MainLayout.SuspendLayout()
        Me.SuspendLayout()
        '
        'gp1
        '
        Me.OptionsPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(242, Byte), Integer))
        Me.OptionsPanel.CanvasColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(242, Byte), Integer))
        Me.OptionsPanel.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        Me.OptionsPanel.Controls.Add(Me.TrimRowLayout)
        Me.OptionsPanel.DisabledBackColor = System.Drawing.Color.Empty
        resources.ApplyResources(Me.OptionsPanel, "gp1")
        Me.OptionsPanel.DrawTitleBox = False
        Me.OptionsPanel.Name = "gp1"
        Me.OptionsPanel.Style.BackColorGradientAngle = 90
        Me.OptionsPanel.Style.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.OptionsPanel.Style.BorderBottomWidth = 1
        Me.OptionsPanel.Style.BorderColor = System.Drawing.Color.Gray
        Me.OptionsPanel.Style.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.OptionsPanel.Style.BorderLeftWidth = 1
        Me.OptionsPanel.Style.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.OptionsPanel.Style.BorderRightWidth = 1
        Me.OptionsPanel.Style.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.OptionsPanel.Style.BorderTopWidth = 1
        Me.OptionsPanel.Style.CornerDiameter = 4
        Me.OptionsPanel.Style.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.OptionsPanel.Style.TextAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Center
        Me.OptionsPanel.Style.TextColor = System.Drawing.Color.Gray
        Me.OptionsPanel.Style.TextLineAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Near
        Me.OptionsPanel.StyleMouseDown.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.OptionsPanel.StyleMouseOver.BorderColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(130, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.OptionsPanel.StyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        'tlp3
        '
        resources.ApplyResources(Me.TrimRowLayout, "tlp3")
        Me.TrimRowLayout.Controls.Add(Me.TrimLabel, 1, 0)
        Me.TrimRowLayout.Controls.Add(Me.nud_CropTrimBox, 2, 0)
        Me.TrimRowLayout.Name = "tlp3"
        '
        'L1
        '
        resources.ApplyResources(Me.TrimLabel, "L1")
        Me.TrimLabel.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.TrimLabel.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.TrimLabel.ForeColor = System.Drawing.Color.Black
        Me.TrimLabel.Name = "L1"
        Me.TrimLabel.SingleLineColor = System.Drawing.Color.DimGray
        Me.TrimLabel.Style = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        Me.TrimLabel.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'nud_CropTrimBox
        '
        Me.nud_CropTrimBox.DecimalPlaces = 2
        Me.nud_CropTrimBox.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        resources.ApplyResources(Me.nud_CropTrimBox, "nud_CropTrimBox")
        Me.nud_CropTrimBox.Minimum = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.nud_CropTrimBox.Name = "nud_CropTrimBox"
        Me.nud_CropTrimBox.Value = New Decimal(New Integer() {1, 0, 0, 0})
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
        'tlp4
        '
        resources.ApplyResources(Me.OptionsLayout, "tlp4")
        Me.OptionsLayout.Controls.Add(Me.HintLabel, 0, 2)
        Me.OptionsLayout.Controls.Add(Me.OptionsPanel, 0, 0)
        Me.OptionsLayout.Name = "tlp4"
        '
        'L2
        '
        resources.ApplyResources(Me.HintLabel, "L2")
        Me.HintLabel.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.HintLabel.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.HintLabel.ForeColor = System.Drawing.Color.Black
        Me.HintLabel.Name = "L2"
        Me.HintLabel.SingleLineColor = System.Drawing.Color.DimGray
        Me.HintLabel.Style = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        Me.HintLabel.TextLineAlignment = System.Drawing.StringAlignment.Near
        Me.HintLabel.WordWrap = True
        '
        'tlp2
        '
        resources.ApplyResources(Me.ButtonLayout, "tlp2")
        Me.ButtonLayout.Controls.Add(Me.btn_Anuluj, 0, 0)
        Me.ButtonLayout.Controls.Add(Me.btn_OK, 1, 0)
        Me.ButtonLayout.Name = "tlp2"
        '
        'sb_CROP
        '
        '
        '
        '
        Me.sb_CROP.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.sb_CROP.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.sb_CROP, "sb_CROP")
        Me.sb_CROP.Name = "sb_CROP"
        Me.sb_CROP.ReadOnlyMarkerColor = System.Drawing.Color.Empty
        Me.sb_CROP.Style = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        '
        'tlp1
        '
        resources.ApplyResources(Me.MainLayout, "tlp1")
        Me.MainLayout.Controls.Add(Me.sb_CROP, 0, 0)
        Me.MainLayout.Controls.Add(Me.OptionsLayout, 0, 1)
        Me.MainLayout.Controls.Add(Me.ButtonLayout, 0, 2)
        Me.MainLayout.Name = "tlp1"
        '
        'Znaczniki_Crop
        '
        Me.AcceptButton = Me.btn_OK
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.White
        Me.BottomLeftCornerSize = 0
        Me.BottomRightCornerSize = 0
        Me.CancelButton = Me.btn_Anuluj
        Me.CaptionFont = New System.Drawing.Font("Tahoma", 9.0!)
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.MainLayout)
        Me.DoubleBuffered = True
        Me.EnableGlass = True
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Znaczniki_Crop"
        Me.ShowInTaskbar = False
        Me.TopLeftCornerSize = 0
        Me.TopRightCornerSize = 0
        Me.OptionsPanel.ResumeLayout(False)
        Me.TrimRowLayout.ResumeLayout(False)
        Me.TrimRowLayout.PerformLayout()
        CType(Me.nud_CropTrimBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.OptionsLayout.ResumeLayout(False)
        Me.OptionsLayout.PerformLayout()
        Me.ButtonLayout.ResumeLayout(False)
        Me.MainLayout.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents OptionsPanel As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents btn_Anuluj As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btn_OK As DevComponents.DotNetBar.ButtonX
    Friend WithEvents TrimRowLayout As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TrimLabel As DevComponents.DotNetBar.LabelX
    Friend WithEvents OptionsLayout As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents HintLabel As DevComponents.DotNetBar.LabelX
    Friend WithEvents ButtonLayout As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents sb_CROP As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents MainLayout As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents btn_ZapiszDomyslne As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents nud_CropTrimBox As System.Windows.Forms.NumericUpDown
End Class
End Namespace
