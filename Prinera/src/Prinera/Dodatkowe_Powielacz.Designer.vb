Namespace Prinera
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Dodatkowe_Powielacz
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Dodatkowe_Powielacz))
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.Button_Start = New DevComponents.DotNetBar.ButtonX()
        Me.Button_Otworz = New DevComponents.DotNetBar.ButtonX()
        Me.GroupPanel3 = New DevComponents.DotNetBar.Controls.GroupPanel()
        Me.ChB_Optymalizacja = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.GroupPanel2 = New DevComponents.DotNetBar.Controls.GroupPanel()
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel()
        Me.tlp_PowielanieStron = New System.Windows.Forms.TableLayoutPanel()
        Me.LabelX2 = New DevComponents.DotNetBar.LabelX()
        Me.nud_LicznikPowielen = New System.Windows.Forms.NumericUpDown()
        Me.LabelX1 = New DevComponents.DotNetBar.LabelX()
        Me.TextBox_Zakres = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.SB_ZakresStron = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.TLP = New System.Windows.Forms.TableLayoutPanel()
        Me.CP = New DevComponents.DotNetBar.Controls.CircularProgress()
        Me.BTB_Anuluj = New DevComponents.DotNetBar.ButtonX()
        Me.GroupPanel3.SuspendLayout()
        Me.GroupPanel2.SuspendLayout()
        Me.TableLayoutPanel3.SuspendLayout()
        Me.tlp_PowielanieStron.SuspendLayout()
        CType(Me.nud_LicznikPowielen, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TLP.SuspendLayout()
        Me.SuspendLayout()
        '
        'OpenFileDialog1
        '
        resources.ApplyResources(Me.OpenFileDialog1, "OpenFileDialog1")
        '
        'Button_Start
        '
        Me.Button_Start.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.Button_Start.BackColor = System.Drawing.Color.Transparent
        Me.Button_Start.Checked = True
        Me.Button_Start.ColorTable = DevComponents.DotNetBar.eButtonColor.Flat
        resources.ApplyResources(Me.Button_Start, "Button_Start")
        Me.Button_Start.Name = "Button_Start"
        Me.Button_Start.Style = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        '
        'Button_Otworz
        '
        Me.Button_Otworz.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.Button_Otworz.BackColor = System.Drawing.Color.Transparent
        Me.Button_Otworz.Checked = True
        Me.Button_Otworz.ColorTable = DevComponents.DotNetBar.eButtonColor.Flat
        resources.ApplyResources(Me.Button_Otworz, "Button_Otworz")
        Me.Button_Otworz.Name = "Button_Otworz"
        Me.Button_Otworz.Style = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        Me.Button_Otworz.SymbolSize = 15.0!
        '
        'GroupPanel3
        '
        Me.GroupPanel3.BackColor = System.Drawing.Color.FromArgb(CType(CType(45, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(48, Byte), Integer))
        '
        '
        '
        Me.GroupPanel3.CanvasColor = System.Drawing.Color.FromArgb(CType(CType(45, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(48, Byte), Integer))
        Me.GroupPanel3.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        Me.GroupPanel3.Controls.Add(Me.Button_Otworz)
        Me.GroupPanel3.DisabledBackColor = System.Drawing.Color.Empty
        Me.GroupPanel3.DrawTitleBox = False
        resources.ApplyResources(Me.GroupPanel3, "GroupPanel3")
        Me.GroupPanel3.Name = "GroupPanel3"
        '
        '
        '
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
        Me.GroupPanel3.Style.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.GroupPanel3.Style.TextAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Center
        Me.GroupPanel3.Style.TextColor = System.Drawing.Color.Gray
        Me.GroupPanel3.Style.TextLineAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Near
        '
        '
        '
        Me.GroupPanel3.StyleMouseDown.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        '
        '
        Me.GroupPanel3.StyleMouseOver.BorderColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(130, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.GroupPanel3.StyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        'ChB_Optymalizacja
        '
        Me.ChB_Optymalizacja.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.ChB_Optymalizacja.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ChB_Optymalizacja.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.ChB_Optymalizacja, "ChB_Optymalizacja")
        Me.ChB_Optymalizacja.Name = "ChB_Optymalizacja"
        '
        '
        '
        Me.ChB_Optymalizacja.ReadOnlyMarkerColor = System.Drawing.Color.Empty
        Me.ChB_Optymalizacja.Style = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        '
        'GroupPanel2
        '
        Me.GroupPanel2.BackColor = System.Drawing.Color.FromArgb(CType(CType(45, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(48, Byte), Integer))
        '
        '
        '
        Me.GroupPanel2.CanvasColor = System.Drawing.Color.FromArgb(CType(CType(45, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(48, Byte), Integer))
        Me.GroupPanel2.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        Me.GroupPanel2.Controls.Add(Me.TableLayoutPanel3)
        Me.GroupPanel2.DisabledBackColor = System.Drawing.Color.Empty
        Me.GroupPanel2.DrawTitleBox = False
        resources.ApplyResources(Me.GroupPanel2, "GroupPanel2")
        Me.GroupPanel2.Name = "GroupPanel2"
        '
        '
        '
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
        '
        '
        '
        Me.GroupPanel2.StyleMouseDown.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        '
        '
        Me.GroupPanel2.StyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        'TableLayoutPanel3
        '
        resources.ApplyResources(Me.TableLayoutPanel3, "TableLayoutPanel3")
        Me.TableLayoutPanel3.Controls.Add(Me.tlp_PowielanieStron, 0, 3)
        Me.TableLayoutPanel3.Controls.Add(Me.LabelX1, 0, 2)
        Me.TableLayoutPanel3.Controls.Add(Me.TextBox_Zakres, 0, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.SB_ZakresStron, 0, 0)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        '
        'tlp_PowielanieStron
        '
        resources.ApplyResources(Me.tlp_PowielanieStron, "tlp_PowielanieStron")
        Me.tlp_PowielanieStron.Controls.Add(Me.LabelX2, 1, 0)
        Me.tlp_PowielanieStron.Controls.Add(Me.nud_LicznikPowielen, 2, 0)
        Me.tlp_PowielanieStron.Name = "tlp_PowielanieStron"
        '
        'LabelX2
        '
        resources.ApplyResources(Me.LabelX2, "LabelX2")
        '
        '
        '
        Me.LabelX2.BackColor = System.Drawing.Color.Transparent
        Me.LabelX2.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX2.ForeColor = System.Drawing.Color.Black
        Me.LabelX2.Name = "LabelX2"
        Me.LabelX2.SingleLineColor = System.Drawing.Color.DimGray
        Me.LabelX2.Style = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        Me.LabelX2.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'nud_LicznikPowielen
        '
        resources.ApplyResources(Me.nud_LicznikPowielen, "nud_LicznikPowielen")
        Me.nud_LicznikPowielen.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.nud_LicznikPowielen.Minimum = New Decimal(New Integer() {2, 0, 0, 0})
        Me.nud_LicznikPowielen.Name = "nud_LicznikPowielen"
        Me.nud_LicznikPowielen.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        'LabelX1
        '
        resources.ApplyResources(Me.LabelX1, "LabelX1")
        '
        '
        '
        Me.LabelX1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX1.Name = "LabelX1"
        Me.LabelX1.Style = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        Me.LabelX1.TextLineAlignment = System.Drawing.StringAlignment.Near
        Me.LabelX1.WordWrap = True
        '
        'TextBox_Zakres
        '
        Me.TextBox_Zakres.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.TextBox_Zakres.Border.Class = "TextBoxBorder"
        Me.TextBox_Zakres.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.TextBox_Zakres.DisabledBackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.TextBox_Zakres, "TextBox_Zakres")
        Me.TextBox_Zakres.ForeColor = System.Drawing.Color.Black
        Me.TextBox_Zakres.Name = "TextBox_Zakres"
        '
        'SB_ZakresStron
        '
        Me.SB_ZakresStron.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.SB_ZakresStron.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.SB_ZakresStron.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.SB_ZakresStron, "SB_ZakresStron")
        Me.SB_ZakresStron.Name = "SB_ZakresStron"
        '
        '
        '
        Me.SB_ZakresStron.ReadOnlyMarkerColor = System.Drawing.Color.Empty
        Me.SB_ZakresStron.Style = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        '
        'TLP
        '
        Me.TLP.BackColor = System.Drawing.Color.LightGray
        resources.ApplyResources(Me.TLP, "TLP")
        Me.TLP.Controls.Add(Me.CP, 1, 1)
        Me.TLP.Name = "TLP"
        '
        'CP
        '
        Me.CP.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.CP.BackgroundStyle.BackColor = System.Drawing.Color.Transparent
        Me.CP.BackgroundStyle.BackColor2 = System.Drawing.Color.Transparent
        Me.CP.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.CP.Cursor = System.Windows.Forms.Cursors.WaitCursor
        resources.ApplyResources(Me.CP, "CP")
        Me.CP.Name = "CP"
        Me.CP.PieBorderDark = System.Drawing.Color.Transparent
        Me.CP.PieBorderLight = System.Drawing.Color.Transparent
        Me.CP.ProgressBarType = DevComponents.DotNetBar.eCircularProgressType.Donut
        Me.CP.ProgressColor = System.Drawing.Color.Gray
        Me.CP.ProgressTextColor = System.Drawing.Color.Black
        Me.CP.ProgressTextFormat = resources.GetString("CP.ProgressTextFormat")
        Me.CP.ProgressTextVisible = True
        Me.CP.Style = DevComponents.DotNetBar.eDotNetBarStyle.OfficeXP
        '
        'BTB_Anuluj
        '
        Me.BTB_Anuluj.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.BTB_Anuluj.BackColor = System.Drawing.Color.Transparent
        Me.BTB_Anuluj.Checked = True
        Me.BTB_Anuluj.ColorTable = DevComponents.DotNetBar.eButtonColor.Flat
        Me.BTB_Anuluj.DialogResult = System.Windows.Forms.DialogResult.Cancel
        resources.ApplyResources(Me.BTB_Anuluj, "BTB_Anuluj")
        Me.BTB_Anuluj.Name = "BTB_Anuluj"
        Me.BTB_Anuluj.Style = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        Me.BTB_Anuluj.SymbolSize = 15.0!
        '
        'Dodatkowe_Powielacz
        '
        Me.AcceptButton = Me.Button_Start
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BottomLeftCornerSize = 0
        Me.BottomRightCornerSize = 0
        Me.CancelButton = Me.BTB_Anuluj
        Me.CaptionFont = New System.Drawing.Font("Segoe UI", 9.0!)
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.BTB_Anuluj)
        Me.Controls.Add(Me.TLP)
        Me.Controls.Add(Me.GroupPanel2)
        Me.Controls.Add(Me.GroupPanel3)
        Me.Controls.Add(Me.Button_Start)
        Me.Controls.Add(Me.ChB_Optymalizacja)
        Me.DoubleBuffered = True
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Dodatkowe_Powielacz"
        Me.RenderFormIcon = False
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.TopLeftCornerSize = 0
        Me.TopRightCornerSize = 0
        Me.GroupPanel3.ResumeLayout(False)
        Me.GroupPanel2.ResumeLayout(False)
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.TableLayoutPanel3.PerformLayout()
        Me.tlp_PowielanieStron.ResumeLayout(False)
        Me.tlp_PowielanieStron.PerformLayout()
        CType(Me.nud_LicznikPowielen, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TLP.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents OpenFileDialog1 As OpenFileDialog
    Friend WithEvents Button_Start As DevComponents.DotNetBar.ButtonX
    Friend WithEvents Button_Otworz As DevComponents.DotNetBar.ButtonX
    Friend WithEvents GroupPanel3 As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents ChB_Optymalizacja As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents GroupPanel2 As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents TableLayoutPanel3 As TableLayoutPanel
    Friend WithEvents LabelX1 As DevComponents.DotNetBar.LabelX
    Friend WithEvents TextBox_Zakres As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents SB_ZakresStron As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents TLP As TableLayoutPanel
    Friend WithEvents CP As DevComponents.DotNetBar.Controls.CircularProgress
    Friend WithEvents tlp_PowielanieStron As TableLayoutPanel
    Friend WithEvents LabelX2 As DevComponents.DotNetBar.LabelX
    Friend WithEvents nud_LicznikPowielen As NumericUpDown
    Friend WithEvents BTB_Anuluj As DevComponents.DotNetBar.ButtonX
End Class
End Namespace
