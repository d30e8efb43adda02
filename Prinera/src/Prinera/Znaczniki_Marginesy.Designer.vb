Namespace Prinera
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Znaczniki_Marginesy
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Znaczniki_Marginesy))
        Me.BleedGroup = New DevComponents.DotNetBar.Controls.GroupPanel()
        Me.BleedLayout = New System.Windows.Forms.TableLayoutPanel()
        Me.sb_Spad_Zewnetrzne = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.sb_DodajAple = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.DescriptionLabel = New DevComponents.DotNetBar.LabelX()
        Me.WarningLabel = New DevComponents.DotNetBar.LabelX()
        Me.btn_KolorPapieru = New DevComponents.DotNetBar.ButtonX()
        Me.btn_WyzerujSpady = New DevComponents.DotNetBar.ButtonX()
        Me.OffsetLayout = New System.Windows.Forms.TableLayoutPanel()
        Me.OffsetLabel = New DevComponents.DotNetBar.LabelX()
        Me.nud_OdstepDodatkowy_nud = New System.Windows.Forms.NumericUpDown()
        Me.MarginLayout = New System.Windows.Forms.TableLayoutPanel()
        Me.ButtonLayout = New System.Windows.Forms.TableLayoutPanel()
        Me.btn_Anuluj = New DevComponents.DotNetBar.ButtonX()
        Me.btn_OK = New DevComponents.DotNetBar.ButtonX()
        Me.btn_ZapiszDomyslne = New DevComponents.DotNetBar.ButtonItem()
        Me.sb_MARGINESY = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.MainLayout = New System.Windows.Forms.TableLayoutPanel()
        Me.BleedGroup.SuspendLayout()
        Me.BleedLayout.SuspendLayout()
        Me.OffsetLayout.SuspendLayout()
        CType(Me.nud_OdstepDodatkowy_nud, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MarginLayout.SuspendLayout()
        Me.ButtonLayout.SuspendLayout()
        Me.MainLayout.SuspendLayout()
        Me.SuspendLayout()
        '
        'BleedGroup
        '
        Me.BleedGroup.BackColor = System.Drawing.Color.FromArgb(CType(CType(45, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(48, Byte), Integer))
        Me.BleedGroup.CanvasColor = System.Drawing.Color.FromArgb(CType(CType(45, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(48, Byte), Integer))
        Me.BleedGroup.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.VS2010
        Me.BleedGroup.Controls.Add(Me.BleedLayout)
        Me.BleedGroup.DisabledBackColor = System.Drawing.Color.Empty
        resources.ApplyResources(Me.BleedGroup, "gp1")
        Me.BleedGroup.DrawTitleBox = False
        Me.BleedGroup.Name = "gp1"
        Me.BleedGroup.Style.BackColorGradientAngle = 90
        Me.BleedGroup.Style.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.BleedGroup.Style.BorderBottomWidth = 1
        Me.BleedGroup.Style.BorderColor = System.Drawing.Color.Gray
        Me.BleedGroup.Style.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.BleedGroup.Style.BorderLeftWidth = 1
        Me.BleedGroup.Style.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.BleedGroup.Style.BorderRightWidth = 1
        Me.BleedGroup.Style.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.BleedGroup.Style.BorderTopWidth = 1
        Me.BleedGroup.Style.CornerDiameter = 4
        Me.BleedGroup.Style.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.BleedGroup.Style.TextAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Center
        Me.BleedGroup.Style.TextColor = System.Drawing.Color.Gray
        Me.BleedGroup.Style.TextLineAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Near
        Me.BleedGroup.StyleMouseDown.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.BleedGroup.StyleMouseOver.BorderColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(130, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.BleedGroup.StyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        'BleedLayout
        '
        Me.BleedLayout.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.BleedLayout, "tlp5")
        Me.BleedLayout.Controls.Add(Me.sb_Spad_Zewnetrzne, 0, 4)
        Me.BleedLayout.Controls.Add(Me.sb_DodajAple, 0, 2)
        Me.BleedLayout.Controls.Add(Me.DescriptionLabel, 0, 7)
        Me.BleedLayout.Controls.Add(Me.WarningLabel, 0, 5)
        Me.BleedLayout.Controls.Add(Me.btn_KolorPapieru, 0, 3)
        Me.BleedLayout.Controls.Add(Me.btn_WyzerujSpady, 0, 6)
        Me.BleedLayout.Controls.Add(Me.OffsetLayout, 0, 0)
        Me.BleedLayout.Name = "tlp5"
        '
        'sb_Spad_Zewnetrzne
        '
        Me.sb_Spad_Zewnetrzne.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.sb_Spad_Zewnetrzne.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.sb_Spad_Zewnetrzne, "sb_Spad_Zewnetrzne")
        Me.sb_Spad_Zewnetrzne.Name = "sb_Spad_Zewnetrzne"
        Me.sb_Spad_Zewnetrzne.ReadOnlyMarkerColor = System.Drawing.Color.Empty
        Me.sb_Spad_Zewnetrzne.Style = DevComponents.DotNetBar.eDotNetBarStyle.VS2010
        '
        'sb_DodajAple
        '
        Me.sb_DodajAple.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.sb_DodajAple.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.sb_DodajAple, "sb_DodajAple")
        Me.sb_DodajAple.Name = "sb_DodajAple"
        Me.sb_DodajAple.ReadOnlyMarkerColor = System.Drawing.Color.Empty
        Me.sb_DodajAple.Style = DevComponents.DotNetBar.eDotNetBarStyle.VS2010
        '
        'DescriptionLabel
        '
        resources.ApplyResources(Me.DescriptionLabel, "L3")
        Me.DescriptionLabel.BackColor = System.Drawing.Color.Transparent
        Me.DescriptionLabel.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.DescriptionLabel.ForeColor = System.Drawing.Color.Black
        Me.DescriptionLabel.Name = "L3"
        Me.DescriptionLabel.Style = DevComponents.DotNetBar.eDotNetBarStyle.VS2010
        Me.DescriptionLabel.TextLineAlignment = System.Drawing.StringAlignment.Near
        Me.DescriptionLabel.WordWrap = True
        '
        'WarningLabel
        '
        resources.ApplyResources(Me.WarningLabel, "L2")
        Me.WarningLabel.BackColor = System.Drawing.Color.Transparent
        Me.WarningLabel.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.WarningLabel.ForeColor = System.Drawing.Color.Black
        Me.WarningLabel.Name = "L2"
        Me.WarningLabel.Style = DevComponents.DotNetBar.eDotNetBarStyle.VS2010
        Me.WarningLabel.Symbol = "61555"
        Me.WarningLabel.SymbolColor = System.Drawing.Color.Red
        Me.WarningLabel.SymbolSize = 24.0!
        Me.WarningLabel.WordWrap = True
        '
        'btn_KolorPapieru
        '
        Me.btn_KolorPapieru.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btn_KolorPapieru.BackColor = System.Drawing.Color.Transparent
        Me.btn_KolorPapieru.Checked = True
        Me.btn_KolorPapieru.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        resources.ApplyResources(Me.btn_KolorPapieru, "btn_KolorPapieru")
        Me.btn_KolorPapieru.Name = "btn_KolorPapieru"
        Me.btn_KolorPapieru.Style = DevComponents.DotNetBar.eDotNetBarStyle.VS2010
        '
        'btn_WyzerujSpady
        '
        Me.btn_WyzerujSpady.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btn_WyzerujSpady.BackColor = System.Drawing.Color.Transparent
        Me.btn_WyzerujSpady.Checked = True
        Me.btn_WyzerujSpady.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        resources.ApplyResources(Me.btn_WyzerujSpady, "btn_WyzerujSpady")
        Me.btn_WyzerujSpady.Name = "btn_WyzerujSpady"
        Me.btn_WyzerujSpady.Style = DevComponents.DotNetBar.eDotNetBarStyle.VS2010
        '
        'OffsetLayout
        '
        Me.OffsetLayout.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.OffsetLayout, "tlp4")
        Me.OffsetLayout.Controls.Add(Me.OffsetLabel, 1, 0)
        Me.OffsetLayout.Controls.Add(Me.nud_OdstepDodatkowy_nud, 2, 0)
        Me.OffsetLayout.Name = "tlp4"
        '
        'OffsetLabel
        '
        resources.ApplyResources(Me.OffsetLabel, "L1")
        Me.OffsetLabel.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.OffsetLabel.ForeColor = System.Drawing.Color.Black
        Me.OffsetLabel.Name = "L1"
        Me.OffsetLabel.Style = DevComponents.DotNetBar.eDotNetBarStyle.VS2010
        Me.OffsetLabel.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'nud_OdstepDodatkowy_nud
        '
        resources.ApplyResources(Me.nud_OdstepDodatkowy_nud, "nud_OdstepDodatkowy_nud")
        Me.nud_OdstepDodatkowy_nud.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.nud_OdstepDodatkowy_nud.Minimum = New Decimal(New Integer() {10000, 0, 0, -2147483648})
        Me.nud_OdstepDodatkowy_nud.Name = "nud_OdstepDodatkowy_nud"
        '
        'MarginLayout
        '
        resources.ApplyResources(Me.MarginLayout, "tlp2")
        Me.MarginLayout.Controls.Add(Me.BleedGroup, 0, 0)
        Me.MarginLayout.Name = "tlp2"
        '
        'ButtonLayout
        '
        resources.ApplyResources(Me.ButtonLayout, "tlp1")
        Me.ButtonLayout.Controls.Add(Me.btn_Anuluj, 0, 0)
        Me.ButtonLayout.Controls.Add(Me.btn_OK, 1, 0)
        Me.ButtonLayout.Name = "tlp1"
        '
        'btn_Anuluj
        '
        Me.btn_Anuluj.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btn_Anuluj.AntiAlias = True
        Me.btn_Anuluj.BackColor = System.Drawing.Color.Transparent
        Me.btn_Anuluj.Checked = True
        Me.btn_Anuluj.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.btn_Anuluj.DialogResult = System.Windows.Forms.DialogResult.Cancel
        resources.ApplyResources(Me.btn_Anuluj, "btn_Anuluj")
        Me.btn_Anuluj.Name = "btn_Anuluj"
        Me.btn_Anuluj.PopupSide = DevComponents.DotNetBar.ePopupSide.Bottom
        Me.btn_Anuluj.ShowSubItems = False
        Me.btn_Anuluj.Style = DevComponents.DotNetBar.eDotNetBarStyle.VS2010
        Me.btn_Anuluj.SubItemsExpandWidth = 30
        '
        'btn_OK
        '
        Me.btn_OK.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btn_OK.AntiAlias = True
        Me.btn_OK.BackColor = System.Drawing.Color.Transparent
        Me.btn_OK.Checked = True
        Me.btn_OK.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        resources.ApplyResources(Me.btn_OK, "btn_OK")
        Me.btn_OK.Name = "btn_OK"
        Me.btn_OK.PopupSide = DevComponents.DotNetBar.ePopupSide.Bottom
        Me.btn_OK.Style = DevComponents.DotNetBar.eDotNetBarStyle.VS2010
        Me.btn_OK.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.btn_ZapiszDomyslne})
        Me.btn_OK.SubItemsExpandWidth = 24
        '
        'btn_ZapiszDomyslne
        '
        Me.btn_ZapiszDomyslne.Name = "btn_ZapiszDomyslne"
        Me.btn_ZapiszDomyslne.Symbol = "59530"
        Me.btn_ZapiszDomyslne.SymbolSize = 12.0!
        resources.ApplyResources(Me.btn_ZapiszDomyslne, "btn_ZapiszDomyslne")
        '
        'sb_MARGINESY
        '
        Me.sb_MARGINESY.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.sb_MARGINESY.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.sb_MARGINESY, "sb_MARGINESY")
        Me.sb_MARGINESY.Name = "sb_MARGINESY"
        Me.sb_MARGINESY.ReadOnlyMarkerColor = System.Drawing.Color.Empty
        Me.sb_MARGINESY.Style = DevComponents.DotNetBar.eDotNetBarStyle.VS2010
        '
        'MainLayout
        '
        resources.ApplyResources(Me.MainLayout, "tlp3")
        Me.MainLayout.Controls.Add(Me.sb_MARGINESY, 0, 0)
        Me.MainLayout.Controls.Add(Me.MarginLayout, 0, 1)
        Me.MainLayout.Controls.Add(Me.ButtonLayout, 0, 2)
        Me.MainLayout.Name = "tlp3"
        '
        'Znaczniki_Marginesy
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.White
        Me.BottomLeftCornerSize = 0
        Me.BottomRightCornerSize = 0
        Me.CancelButton = Me.btn_Anuluj
        Me.CaptionFont = New System.Drawing.Font("Segoe UI", 9.0!)
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.MainLayout)
        Me.DoubleBuffered = True
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Znaczniki_Marginesy"
        Me.ShowInTaskbar = False
        Me.TopLeftCornerSize = 0
        Me.TopRightCornerSize = 0
        Me.BleedGroup.ResumeLayout(False)
        Me.BleedLayout.ResumeLayout(False)
        Me.BleedLayout.PerformLayout()
        Me.OffsetLayout.ResumeLayout(False)
        Me.OffsetLayout.PerformLayout()
        CType(Me.nud_OdstepDodatkowy_nud, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MarginLayout.ResumeLayout(False)
        Me.ButtonLayout.ResumeLayout(False)
        Me.MainLayout.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btn_KolorPapieru As DevComponents.DotNetBar.ButtonX
    Friend WithEvents BleedGroup As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents BleedLayout As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents OffsetLayout As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents OffsetLabel As DevComponents.DotNetBar.LabelX
    Friend WithEvents btn_WyzerujSpady As DevComponents.DotNetBar.ButtonX
    Friend WithEvents WarningLabel As DevComponents.DotNetBar.LabelX
    Friend WithEvents sb_Spad_Zewnetrzne As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents sb_DodajAple As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents MarginLayout As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents ButtonLayout As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents btn_Anuluj As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btn_OK As DevComponents.DotNetBar.ButtonX
    Friend WithEvents sb_MARGINESY As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents MainLayout As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents btn_ZapiszDomyslne As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents DescriptionLabel As DevComponents.DotNetBar.LabelX
    Friend WithEvents nud_OdstepDodatkowy_nud As System.Windows.Forms.NumericUpDown
End Class
End Namespace
