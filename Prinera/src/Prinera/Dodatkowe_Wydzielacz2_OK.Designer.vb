Namespace Prinera
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class Dodatkowe_Wydzielacz2_OK
    Inherits DevComponents.DotNetBar.Office2007Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Dodatkowe_Wydzielacz2_OK))
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.Button_Otworz = New DevComponents.DotNetBar.ButtonX()
        Me.GroupPanel3 = New DevComponents.DotNetBar.Controls.GroupPanel()
        Me.ChB_Optymalizacja = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.GP_LiczbaPlikow = New DevComponents.DotNetBar.Controls.GroupPanel()
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel()
        Me.LabelX1 = New DevComponents.DotNetBar.LabelX()
        Me.II_StronWPliku = New System.Windows.Forms.NumericUpDown()
        Me.MainLayout = New System.Windows.Forms.TableLayoutPanel()
        Me.ProgressIndicator = New DevComponents.DotNetBar.Controls.CircularProgress()
        Me.ButtonX_Wydziel = New DevComponents.DotNetBar.ButtonX()
        Me.BTB_Anuluj = New DevComponents.DotNetBar.ButtonX()
        Me.GroupPanel3.SuspendLayout()
        Me.GP_LiczbaPlikow.SuspendLayout()
        Me.TableLayoutPanel3.SuspendLayout()
        CType(Me.II_StronWPliku, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MainLayout.SuspendLayout()
        Me.SuspendLayout()
        '
        'OpenFileDialog1
        '
        resources.ApplyResources(Me.OpenFileDialog1, "OpenFileDialog1")
        '
        'Button_Otworz
        '
        Me.Button_Otworz.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.Button_Otworz.BackColor = System.Drawing.Color.Transparent
        Me.Button_Otworz.Checked = True
        Me.Button_Otworz.ColorTable = DevComponents.DotNetBar.eButtonColor.Magenta
        resources.ApplyResources(Me.Button_Otworz, "Button_Otworz")
        Me.Button_Otworz.Name = "Button_Otworz"
        Me.Button_Otworz.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.Button_Otworz.SymbolSize = 15.0!
        '
        'GroupPanel3
        '
        Me.GroupPanel3.BackColor = System.Drawing.Color.FromArgb(CType(CType(45, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(48, Byte), Integer))
        '
        '
        '
        Me.GroupPanel3.CanvasColor = System.Drawing.Color.FromArgb(CType(CType(45, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(48, Byte), Integer))
        Me.GroupPanel3.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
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
        Me.ChB_Optymalizacja.ReadOnlyMarkerColor = System.Drawing.Color.Empty
        Me.ChB_Optymalizacja.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        '
        'GP_LiczbaPlikow
        '
        Me.GP_LiczbaPlikow.BackColor = System.Drawing.Color.FromArgb(CType(CType(45, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(48, Byte), Integer))
        '
        '
        '
        Me.GP_LiczbaPlikow.CanvasColor = System.Drawing.Color.FromArgb(CType(CType(45, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(48, Byte), Integer))
        Me.GP_LiczbaPlikow.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.GP_LiczbaPlikow.Controls.Add(Me.TableLayoutPanel3)
        Me.GP_LiczbaPlikow.DisabledBackColor = System.Drawing.Color.Empty
        Me.GP_LiczbaPlikow.DrawTitleBox = False
        resources.ApplyResources(Me.GP_LiczbaPlikow, "GP_LiczbaPlikow")
        Me.GP_LiczbaPlikow.Name = "GP_LiczbaPlikow"
        '
        '
        '
        Me.GP_LiczbaPlikow.Style.BackColorGradientAngle = 90
        Me.GP_LiczbaPlikow.Style.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GP_LiczbaPlikow.Style.BorderBottomWidth = 1
        Me.GP_LiczbaPlikow.Style.BorderColor = System.Drawing.Color.Gray
        Me.GP_LiczbaPlikow.Style.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GP_LiczbaPlikow.Style.BorderLeftWidth = 1
        Me.GP_LiczbaPlikow.Style.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GP_LiczbaPlikow.Style.BorderRightWidth = 1
        Me.GP_LiczbaPlikow.Style.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GP_LiczbaPlikow.Style.BorderTopWidth = 1
        Me.GP_LiczbaPlikow.Style.CornerDiameter = 4
        Me.GP_LiczbaPlikow.Style.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.GP_LiczbaPlikow.Style.TextAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Center
        Me.GP_LiczbaPlikow.Style.TextColor = System.Drawing.Color.Gray
        Me.GP_LiczbaPlikow.Style.TextLineAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Near
        '
        '
        '
        Me.GP_LiczbaPlikow.StyleMouseDown.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        '
        '
        Me.GP_LiczbaPlikow.StyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        'TableLayoutPanel3
        '
        resources.ApplyResources(Me.TableLayoutPanel3, "TableLayoutPanel3")
        Me.TableLayoutPanel3.Controls.Add(Me.LabelX1, 1, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.II_StronWPliku, 2, 0)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        '
        'LabelX1
        '
        resources.ApplyResources(Me.LabelX1, "LabelX1")
        '
        '
        '
        Me.LabelX1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX1.ForeColor = System.Drawing.Color.Gray
        Me.LabelX1.Name = "LabelX1"
        Me.LabelX1.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.LabelX1.TextAlignment = System.Drawing.StringAlignment.Far
        Me.LabelX1.TextLineAlignment = System.Drawing.StringAlignment.Near
        '
        'II_StronWPliku
        '
        resources.ApplyResources(Me.II_StronWPliku, "II_StronWPliku")
        Me.II_StronWPliku.Maximum = New Decimal(New Integer() {2147483647, 0, 0, 0})
        Me.II_StronWPliku.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.II_StronWPliku.Name = "II_StronWPliku"
        Me.II_StronWPliku.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'MainLayout
        '
        Me.MainLayout.BackColor = System.Drawing.Color.LightGray
        resources.ApplyResources(Me.MainLayout, "TLP")
        Me.MainLayout.Controls.Add(Me.ProgressIndicator, 1, 1)
        Me.MainLayout.Name = "TLP"
        '
        'ProgressIndicator
        '
        Me.ProgressIndicator.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.ProgressIndicator.BackgroundStyle.BackColor = System.Drawing.Color.Transparent
        Me.ProgressIndicator.BackgroundStyle.BackColor2 = System.Drawing.Color.Transparent
        Me.ProgressIndicator.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ProgressIndicator.Cursor = System.Windows.Forms.Cursors.WaitCursor
        resources.ApplyResources(Me.ProgressIndicator, "CP")
        Me.ProgressIndicator.Name = "CP"
        Me.ProgressIndicator.PieBorderDark = System.Drawing.Color.Transparent
        Me.ProgressIndicator.PieBorderLight = System.Drawing.Color.Transparent
        Me.ProgressIndicator.ProgressBarType = DevComponents.DotNetBar.eCircularProgressType.Donut
        Me.ProgressIndicator.ProgressColor = System.Drawing.Color.Gray
        Me.ProgressIndicator.ProgressTextColor = System.Drawing.Color.Black
        Me.ProgressIndicator.ProgressTextFormat = ""
        Me.ProgressIndicator.ProgressTextVisible = True
        Me.ProgressIndicator.Style = DevComponents.DotNetBar.eDotNetBarStyle.OfficeXP
        '
        'ButtonX_Wydziel
        '
        Me.ButtonX_Wydziel.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonX_Wydziel.BackColor = System.Drawing.Color.Transparent
        Me.ButtonX_Wydziel.Checked = True
        Me.ButtonX_Wydziel.ColorTable = DevComponents.DotNetBar.eButtonColor.Magenta
        resources.ApplyResources(Me.ButtonX_Wydziel, "ButtonX_Wydziel")
        Me.ButtonX_Wydziel.Name = "ButtonX_Wydziel"
        Me.ButtonX_Wydziel.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        '
        'BTB_Anuluj
        '
        Me.BTB_Anuluj.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.BTB_Anuluj.BackColor = System.Drawing.Color.Transparent
        Me.BTB_Anuluj.Checked = True
        Me.BTB_Anuluj.ColorTable = DevComponents.DotNetBar.eButtonColor.Magenta
        Me.BTB_Anuluj.DialogResult = System.Windows.Forms.DialogResult.Cancel
        resources.ApplyResources(Me.BTB_Anuluj, "BTB_Anuluj")
        Me.BTB_Anuluj.Name = "BTB_Anuluj"
        Me.BTB_Anuluj.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.BTB_Anuluj.SymbolSize = 15.0!
        '
        'Dodatkowe_Wydzielacz2_OK
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BottomLeftCornerSize = 0
        Me.BottomRightCornerSize = 0
        Me.CancelButton = Me.BTB_Anuluj
        Me.CaptionFont = New System.Drawing.Font("Tahoma", 9.0!)
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.BTB_Anuluj)
        Me.Controls.Add(Me.MainLayout)
        Me.Controls.Add(Me.GP_LiczbaPlikow)
        Me.Controls.Add(Me.GroupPanel3)
        Me.Controls.Add(Me.ChB_Optymalizacja)
        Me.Controls.Add(Me.ButtonX_Wydziel)
        Me.DoubleBuffered = True
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Dodatkowe_Wydzielacz2_OK"
        Me.RenderFormIcon = False
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.TopLeftCornerSize = 0
        Me.TopRightCornerSize = 0
        Me.GroupPanel3.ResumeLayout(False)
        Me.GP_LiczbaPlikow.ResumeLayout(False)
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.TableLayoutPanel3.PerformLayout()
        CType(Me.II_StronWPliku, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MainLayout.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents OpenFileDialog1 As OpenFileDialog
    Friend WithEvents Button_Otworz As DevComponents.DotNetBar.ButtonX
    Friend WithEvents GroupPanel3 As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents ChB_Optymalizacja As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents GP_LiczbaPlikow As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents TableLayoutPanel3 As TableLayoutPanel
    Friend WithEvents MainLayout As TableLayoutPanel
    Friend WithEvents ProgressIndicator As DevComponents.DotNetBar.Controls.CircularProgress
    Friend WithEvents ButtonX_Wydziel As DevComponents.DotNetBar.ButtonX
    Friend WithEvents LabelX1 As DevComponents.DotNetBar.LabelX
    Friend WithEvents BTB_Anuluj As DevComponents.DotNetBar.ButtonX
    Friend WithEvents II_StronWPliku As NumericUpDown
End Class
End Namespace
