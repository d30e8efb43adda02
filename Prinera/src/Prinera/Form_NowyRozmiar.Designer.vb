Namespace Prinera
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_NowyRozmiar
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form_NowyRozmiar))
        Me.OpenFileDialog2 = New System.Windows.Forms.OpenFileDialog()
        Me.OK_Button = New DevComponents.DotNetBar.ButtonX()
        Me.Cancel_Button = New DevComponents.DotNetBar.ButtonX()
        Me.GroupPanel2 = New DevComponents.DotNetBar.Controls.GroupPanel()
        Me.TableLayoutPanel6 = New System.Windows.Forms.TableLayoutPanel()
        Me.sb_WszystkieWiersze = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.II_Wycinka_W = New System.Windows.Forms.NumericUpDown()
        Me.LabelX4 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX5 = New DevComponents.DotNetBar.LabelX()
        Me.II_Wycinka_K = New System.Windows.Forms.NumericUpDown()
        Me.sb_WszystkieKolumny = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.II_Wiersz = New System.Windows.Forms.NumericUpDown()
        Me.LabelX3 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX2 = New DevComponents.DotNetBar.LabelX()
        Me.GroupPanel1 = New DevComponents.DotNetBar.Controls.GroupPanel()
        Me.TableLayoutPanel5 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.II_Kolumna = New System.Windows.Forms.NumericUpDown()
        Me.TableLayoutPanel4 = New System.Windows.Forms.TableLayoutPanel()
        Me.btn_ZamienRozmiary = New DevComponents.DotNetBar.ButtonX()
        Me.btn_ZaznaczonaStrona = New DevComponents.DotNetBar.ButtonX()
        Me.GroupPanel3 = New DevComponents.DotNetBar.Controls.GroupPanel()
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel()
        Me.ButtonX_Wyzeruj = New DevComponents.DotNetBar.ButtonX()
        Me.GroupPanel2.SuspendLayout()
        Me.TableLayoutPanel6.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.II_Wycinka_W, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.II_Wycinka_K, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.II_Wiersz, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupPanel1.SuspendLayout()
        Me.TableLayoutPanel5.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        CType(Me.II_Kolumna, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel4.SuspendLayout()
        Me.GroupPanel3.SuspendLayout()
        Me.TableLayoutPanel3.SuspendLayout()
        Me.SuspendLayout()
        '
        'OpenFileDialog2
        '
        resources.ApplyResources(Me.OpenFileDialog2, "OpenFileDialog2")
        '
        'OK_Button
        '
        Me.OK_Button.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.OK_Button.BackColor = System.Drawing.Color.Transparent
        Me.OK_Button.Checked = True
        Me.OK_Button.ColorTable = DevComponents.DotNetBar.eButtonColor.BlackAndWhite
        resources.ApplyResources(Me.OK_Button, "OK_Button")
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Style = DevComponents.DotNetBar.eDotNetBarStyle.VS2005
        '
        'Cancel_Button
        '
        Me.Cancel_Button.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.Cancel_Button.BackColor = System.Drawing.Color.Transparent
        Me.Cancel_Button.Checked = True
        Me.Cancel_Button.ColorTable = DevComponents.DotNetBar.eButtonColor.BlackAndWhite
        Me.Cancel_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        resources.ApplyResources(Me.Cancel_Button, "Cancel_Button")
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.Style = DevComponents.DotNetBar.eDotNetBarStyle.VS2005
        '
        'GroupPanel2
        '
        Me.GroupPanel2.BackColor = System.Drawing.Color.FromArgb(CType(CType(45, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(48, Byte), Integer))
        '
        '
        '
        Me.GroupPanel2.CanvasColor = System.Drawing.Color.FromArgb(CType(CType(45, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(48, Byte), Integer))
        Me.GroupPanel2.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.VS2005
        Me.GroupPanel2.Controls.Add(Me.TableLayoutPanel6)
        Me.GroupPanel2.DisabledBackColor = System.Drawing.Color.Empty
        resources.ApplyResources(Me.GroupPanel2, "GroupPanel2")
        Me.GroupPanel2.DrawTitleBox = False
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
        Me.GroupPanel2.StyleMouseOver.BorderColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(130, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.GroupPanel2.StyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        'TableLayoutPanel6
        '
        resources.ApplyResources(Me.TableLayoutPanel6, "TableLayoutPanel6")
        Me.TableLayoutPanel6.Controls.Add(Me.sb_WszystkieWiersze, 0, 2)
        Me.TableLayoutPanel6.Controls.Add(Me.TableLayoutPanel1, 0, 0)
        Me.TableLayoutPanel6.Controls.Add(Me.sb_WszystkieKolumny, 0, 1)
        Me.TableLayoutPanel6.Name = "TableLayoutPanel6"
        '
        'sb_WszystkieWiersze
        '
        '
        '
        '
        Me.sb_WszystkieWiersze.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.sb_WszystkieWiersze.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.sb_WszystkieWiersze, "sb_WszystkieWiersze")
        Me.sb_WszystkieWiersze.Name = "sb_WszystkieWiersze"
        Me.sb_WszystkieWiersze.ReadOnlyMarkerColor = System.Drawing.Color.Empty
        Me.sb_WszystkieWiersze.Style = DevComponents.DotNetBar.eDotNetBarStyle.VS2005
        '
        'TableLayoutPanel1
        '
        resources.ApplyResources(Me.TableLayoutPanel1, "TableLayoutPanel1")
        Me.TableLayoutPanel1.Controls.Add(Me.II_Wycinka_W, 2, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.LabelX4, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.LabelX5, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.II_Wycinka_K, 2, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        '
        'II_Wycinka_W
        '
        Me.II_Wycinka_W.DecimalPlaces = 1
        resources.ApplyResources(Me.II_Wycinka_W, "II_Wycinka_W")
        Me.II_Wycinka_W.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.II_Wycinka_W.Maximum = New Decimal(New Integer() {1000000, 0, 0, 0})
        Me.II_Wycinka_W.Name = "II_Wycinka_W"
        '
        'LabelX4
        '
        resources.ApplyResources(Me.LabelX4, "LabelX4")
        '
        '
        '
        Me.LabelX4.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX4.Name = "LabelX4"
        Me.LabelX4.Style = DevComponents.DotNetBar.eDotNetBarStyle.VS2005
        Me.LabelX4.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'LabelX5
        '
        resources.ApplyResources(Me.LabelX5, "LabelX5")
        '
        '
        '
        Me.LabelX5.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX5.Name = "LabelX5"
        Me.LabelX5.Style = DevComponents.DotNetBar.eDotNetBarStyle.VS2005
        Me.LabelX5.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'II_Wycinka_K
        '
        Me.II_Wycinka_K.DecimalPlaces = 1
        resources.ApplyResources(Me.II_Wycinka_K, "II_Wycinka_K")
        Me.II_Wycinka_K.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.II_Wycinka_K.Maximum = New Decimal(New Integer() {1000000, 0, 0, 0})
        Me.II_Wycinka_K.Name = "II_Wycinka_K"
        '
        'sb_WszystkieKolumny
        '
        '
        '
        '
        Me.sb_WszystkieKolumny.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.sb_WszystkieKolumny.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.sb_WszystkieKolumny, "sb_WszystkieKolumny")
        Me.sb_WszystkieKolumny.Name = "sb_WszystkieKolumny"
        Me.sb_WszystkieKolumny.ReadOnlyMarkerColor = System.Drawing.Color.Empty
        Me.sb_WszystkieKolumny.Style = DevComponents.DotNetBar.eDotNetBarStyle.VS2005
        '
        'II_Wiersz
        '
        Me.II_Wiersz.DecimalPlaces = 1
        resources.ApplyResources(Me.II_Wiersz, "II_Wiersz")
        Me.II_Wiersz.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.II_Wiersz.Maximum = New Decimal(New Integer() {1000000, 0, 0, 0})
        Me.II_Wiersz.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.II_Wiersz.Name = "II_Wiersz"
        Me.II_Wiersz.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'LabelX3
        '
        resources.ApplyResources(Me.LabelX3, "LabelX3")
        '
        '
        '
        Me.LabelX3.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX3.Name = "LabelX3"
        Me.LabelX3.Style = DevComponents.DotNetBar.eDotNetBarStyle.VS2005
        Me.LabelX3.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'LabelX2
        '
        resources.ApplyResources(Me.LabelX2, "LabelX2")
        '
        '
        '
        Me.LabelX2.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX2.Name = "LabelX2"
        Me.LabelX2.Style = DevComponents.DotNetBar.eDotNetBarStyle.VS2005
        Me.LabelX2.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'GroupPanel1
        '
        Me.GroupPanel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(45, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(48, Byte), Integer))
        '
        '
        '
        Me.GroupPanel1.CanvasColor = System.Drawing.Color.FromArgb(CType(CType(45, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(48, Byte), Integer))
        Me.GroupPanel1.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.VS2005
        Me.GroupPanel1.Controls.Add(Me.TableLayoutPanel5)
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
        'TableLayoutPanel5
        '
        resources.ApplyResources(Me.TableLayoutPanel5, "TableLayoutPanel5")
        Me.TableLayoutPanel5.Controls.Add(Me.TableLayoutPanel2, 0, 0)
        Me.TableLayoutPanel5.Controls.Add(Me.TableLayoutPanel4, 0, 1)
        Me.TableLayoutPanel5.Name = "TableLayoutPanel5"
        '
        'TableLayoutPanel2
        '
        resources.ApplyResources(Me.TableLayoutPanel2, "TableLayoutPanel2")
        Me.TableLayoutPanel2.Controls.Add(Me.II_Kolumna, 1, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.LabelX2, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.LabelX3, 0, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.II_Wiersz, 1, 1)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        '
        'II_Kolumna
        '
        Me.II_Kolumna.DecimalPlaces = 1
        resources.ApplyResources(Me.II_Kolumna, "II_Kolumna")
        Me.II_Kolumna.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.II_Kolumna.Maximum = New Decimal(New Integer() {1000000, 0, 0, 0})
        Me.II_Kolumna.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.II_Kolumna.Name = "II_Kolumna"
        Me.II_Kolumna.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'TableLayoutPanel4
        '
        resources.ApplyResources(Me.TableLayoutPanel4, "TableLayoutPanel4")
        Me.TableLayoutPanel4.Controls.Add(Me.btn_ZamienRozmiary, 0, 1)
        Me.TableLayoutPanel4.Controls.Add(Me.btn_ZaznaczonaStrona, 0, 0)
        Me.TableLayoutPanel4.Name = "TableLayoutPanel4"
        '
        'btn_ZamienRozmiary
        '
        Me.btn_ZamienRozmiary.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btn_ZamienRozmiary.BackColor = System.Drawing.Color.Transparent
        Me.btn_ZamienRozmiary.Checked = True
        Me.btn_ZamienRozmiary.ColorTable = DevComponents.DotNetBar.eButtonColor.BlackAndWhite
        resources.ApplyResources(Me.btn_ZamienRozmiary, "btn_ZamienRozmiary")
        Me.btn_ZamienRozmiary.Name = "btn_ZamienRozmiary"
        Me.btn_ZamienRozmiary.Style = DevComponents.DotNetBar.eDotNetBarStyle.VS2005
        Me.btn_ZamienRozmiary.Symbol = ""
        Me.btn_ZamienRozmiary.SymbolSize = 14.0!
        '
        'btn_ZaznaczonaStrona
        '
        Me.btn_ZaznaczonaStrona.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btn_ZaznaczonaStrona.BackColor = System.Drawing.Color.Transparent
        Me.btn_ZaznaczonaStrona.Checked = True
        Me.btn_ZaznaczonaStrona.ColorTable = DevComponents.DotNetBar.eButtonColor.BlackAndWhite
        resources.ApplyResources(Me.btn_ZaznaczonaStrona, "btn_ZaznaczonaStrona")
        Me.btn_ZaznaczonaStrona.Name = "btn_ZaznaczonaStrona"
        Me.btn_ZaznaczonaStrona.Style = DevComponents.DotNetBar.eDotNetBarStyle.VS2005
        '
        'GroupPanel3
        '
        Me.GroupPanel3.BackColor = System.Drawing.Color.FromArgb(CType(CType(45, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(48, Byte), Integer))
        '
        '
        '
        Me.GroupPanel3.CanvasColor = System.Drawing.Color.FromArgb(CType(CType(45, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(48, Byte), Integer))
        Me.GroupPanel3.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.VS2005
        Me.GroupPanel3.Controls.Add(Me.TableLayoutPanel3)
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
        'TableLayoutPanel3
        '
        resources.ApplyResources(Me.TableLayoutPanel3, "TableLayoutPanel3")
        Me.TableLayoutPanel3.Controls.Add(Me.ButtonX_Wyzeruj, 0, 2)
        Me.TableLayoutPanel3.Controls.Add(Me.GroupPanel1, 0, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.GroupPanel2, 0, 1)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        '
        'ButtonX_Wyzeruj
        '
        Me.ButtonX_Wyzeruj.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonX_Wyzeruj.BackColor = System.Drawing.Color.Transparent
        Me.ButtonX_Wyzeruj.Checked = True
        Me.ButtonX_Wyzeruj.ColorTable = DevComponents.DotNetBar.eButtonColor.BlackAndWhite
        resources.ApplyResources(Me.ButtonX_Wyzeruj, "ButtonX_Wyzeruj")
        Me.ButtonX_Wyzeruj.Name = "ButtonX_Wyzeruj"
        Me.ButtonX_Wyzeruj.Style = DevComponents.DotNetBar.eDotNetBarStyle.VS2005
        '
        'Form_NowyRozmiar
        '
        Me.AcceptButton = Me.OK_Button
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BottomLeftCornerSize = 0
        Me.BottomRightCornerSize = 0
        Me.CancelButton = Me.Cancel_Button
        Me.CaptionFont = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Controls.Add(Me.GroupPanel3)
        Me.Controls.Add(Me.OK_Button)
        Me.Controls.Add(Me.Cancel_Button)
        Me.DoubleBuffered = True
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Form_NowyRozmiar"
        Me.ShowInTaskbar = False
        Me.TopLeftCornerSize = 0
        Me.TopRightCornerSize = 0
        Me.GroupPanel2.ResumeLayout(False)
        Me.TableLayoutPanel6.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        CType(Me.II_Wycinka_W, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.II_Wycinka_K, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.II_Wiersz, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupPanel1.ResumeLayout(False)
        Me.TableLayoutPanel5.ResumeLayout(False)
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        CType(Me.II_Kolumna, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel4.ResumeLayout(False)
        Me.GroupPanel3.ResumeLayout(False)
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents OpenFileDialog2 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents GroupPanel2 As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents OK_Button As DevComponents.DotNetBar.ButtonX
    Friend WithEvents Cancel_Button As DevComponents.DotNetBar.ButtonX
    Friend WithEvents TableLayoutPanel1 As TableLayoutPanel
    Friend WithEvents LabelX5 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX4 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX2 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX3 As DevComponents.DotNetBar.LabelX
    Friend WithEvents GroupPanel1 As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents TableLayoutPanel2 As TableLayoutPanel
    Friend WithEvents GroupPanel3 As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents TableLayoutPanel3 As TableLayoutPanel
    Friend WithEvents II_Kolumna As NumericUpDown
    Friend WithEvents II_Wycinka_W As NumericUpDown
    Friend WithEvents II_Wiersz As NumericUpDown
    Friend WithEvents II_Wycinka_K As NumericUpDown
    Friend WithEvents btn_ZaznaczonaStrona As DevComponents.DotNetBar.ButtonX
    Friend WithEvents TableLayoutPanel6 As TableLayoutPanel
    Friend WithEvents sb_WszystkieKolumny As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents TableLayoutPanel5 As TableLayoutPanel
    Friend WithEvents TableLayoutPanel4 As TableLayoutPanel
    Friend WithEvents btn_ZamienRozmiary As DevComponents.DotNetBar.ButtonX
    Friend WithEvents sb_WszystkieWiersze As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents ButtonX_Wyzeruj As DevComponents.DotNetBar.ButtonX
End Class
End Namespace
