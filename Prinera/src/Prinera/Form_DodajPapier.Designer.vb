Namespace Prinera
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_DodajPapier
    Inherits DevComponents.DotNetBar.Office2007Form

    'Form overrides dispose to clean up the component list.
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
    'Możesz to modyfikować, używając Projektanta formularzy systemu Windows. 
    'Nie należy modyfikować za pomocą edytora kodu.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form_DodajPapier))
        Me.OpenFileDialog2 = New System.Windows.Forms.OpenFileDialog()
        Me.OK_Button = New DevComponents.DotNetBar.ButtonX()
        Me.Cancel_Button = New DevComponents.DotNetBar.ButtonX()
        Me.GroupPanel2 = New DevComponents.DotNetBar.Controls.GroupPanel()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.II_WymiarKrotszy = New System.Windows.Forms.NumericUpDown()
        Me.LabelX5 = New DevComponents.DotNetBar.LabelX()
        Me.II_WymiarDluzszy = New System.Windows.Forms.NumericUpDown()
        Me.LabelX4 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX2 = New DevComponents.DotNetBar.LabelX()
        Me.TB_Nazwa = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.LabelX1 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX3 = New DevComponents.DotNetBar.LabelX()
        Me.SB_DrukOffsetowy = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.SB_DrukCyfrowy = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.GroupPanel2.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.II_WymiarKrotszy, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.II_WymiarDluzszy, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.OK_Button.ColorTable = CType(8, DevComponents.DotNetBar.eButtonColor)
        resources.ApplyResources(Me.OK_Button, "OK_Button")
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Style = CType(8, DevComponents.DotNetBar.eDotNetBarStyle)
        '
        'Cancel_Button
        '
        Me.Cancel_Button.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.Cancel_Button.BackColor = System.Drawing.Color.Transparent
        Me.Cancel_Button.Checked = True
        Me.Cancel_Button.ColorTable = CType(8, DevComponents.DotNetBar.eButtonColor)
        Me.Cancel_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        resources.ApplyResources(Me.Cancel_Button, "Cancel_Button")
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.Style = CType(8, DevComponents.DotNetBar.eDotNetBarStyle)
        '
        'GroupPanel2
        '
        Me.GroupPanel2.BackColor = System.Drawing.Color.FromArgb(CType(CType(45, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(48, Byte), Integer))
        Me.GroupPanel2.CanvasColor = System.Drawing.Color.FromArgb(CType(CType(45, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(48, Byte), Integer))
        Me.GroupPanel2.ColorSchemeStyle = CType(8, DevComponents.DotNetBar.eDotNetBarStyle)
        Me.GroupPanel2.Controls.Add(Me.TableLayoutPanel1)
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
        Me.GroupPanel2.StyleMouseOver.BorderColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(130, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.GroupPanel2.StyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        'TableLayoutPanel1
        '
        resources.ApplyResources(Me.TableLayoutPanel1, "TableLayoutPanel1")
        Me.TableLayoutPanel1.Controls.Add(Me.II_WymiarKrotszy, 1, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.LabelX5, 0, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.II_WymiarDluzszy, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.LabelX4, 0, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.LabelX2, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.TB_Nazwa, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.LabelX1, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.LabelX3, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.SB_DrukOffsetowy, 1, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.SB_DrukCyfrowy, 1, 4)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        '
        'II_WymiarKrotszy
        '
        resources.ApplyResources(Me.II_WymiarKrotszy, "II_WymiarKrotszy")
        Me.II_WymiarKrotszy.Maximum = New Decimal(New Integer() {2147483647, 0, 0, 0})
        Me.II_WymiarKrotszy.Name = "II_WymiarKrotszy"
        Me.II_WymiarKrotszy.Value = New Decimal(New Integer() {100, 0, 0, 0})
        '
        'LabelX5
        '
        resources.ApplyResources(Me.LabelX5, "LabelX5")
        '
        '
        '
        Me.LabelX5.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX5.Name = "LabelX5"
        Me.LabelX5.Style = CType(8, DevComponents.DotNetBar.eDotNetBarStyle)
        '
        'II_WymiarDluzszy
        '
        resources.ApplyResources(Me.II_WymiarDluzszy, "II_WymiarDluzszy")
        Me.II_WymiarDluzszy.Maximum = New Decimal(New Integer() {2147483647, 0, 0, 0})
        Me.II_WymiarDluzszy.Name = "II_WymiarDluzszy"
        Me.II_WymiarDluzszy.Value = New Decimal(New Integer() {100, 0, 0, 0})
        '
        'LabelX4
        '
        resources.ApplyResources(Me.LabelX4, "LabelX4")
        '
        '
        '
        Me.LabelX4.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX4.Name = "LabelX4"
        Me.LabelX4.Style = CType(8, DevComponents.DotNetBar.eDotNetBarStyle)
        '
        'LabelX2
        '
        resources.ApplyResources(Me.LabelX2, "LabelX2")
        '
        '
        '
        Me.LabelX2.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX2.Name = "LabelX2"
        Me.LabelX2.Style = CType(8, DevComponents.DotNetBar.eDotNetBarStyle)
        '
        'TB_Nazwa
        '
        Me.TB_Nazwa.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.TB_Nazwa.Border.Class = "TextBoxBorder"
        Me.TB_Nazwa.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.TB_Nazwa.DisabledBackColor = System.Drawing.Color.White
        Me.TB_Nazwa.ForeColor = System.Drawing.Color.Black
        resources.ApplyResources(Me.TB_Nazwa, "TB_Nazwa")
        Me.TB_Nazwa.Name = "TB_Nazwa"
        Me.TB_Nazwa.PreventEnterBeep = True
        '
        'LabelX1
        '
        resources.ApplyResources(Me.LabelX1, "LabelX1")
        '
        '
        '
        Me.LabelX1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX1.Name = "LabelX1"
        Me.LabelX1.Style = CType(8, DevComponents.DotNetBar.eDotNetBarStyle)
        '
        'LabelX3
        '
        resources.ApplyResources(Me.LabelX3, "LabelX3")
        '
        '
        '
        Me.LabelX3.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX3.Name = "LabelX3"
        Me.LabelX3.Style = CType(8, DevComponents.DotNetBar.eDotNetBarStyle)
        '
        'SB_DrukOffsetowy
        '
        '
        '
        '
        Me.SB_DrukOffsetowy.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        resources.ApplyResources(Me.SB_DrukOffsetowy, "SB_DrukOffsetowy")
        Me.SB_DrukOffsetowy.Name = "SB_DrukOffsetowy"
        Me.SB_DrukOffsetowy.Style = CType(8, DevComponents.DotNetBar.eDotNetBarStyle)
        Me.SB_DrukOffsetowy.SwitchWidth = 14
        '
        'SB_DrukCyfrowy
        '
        '
        '
        '
        Me.SB_DrukCyfrowy.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        resources.ApplyResources(Me.SB_DrukCyfrowy, "SB_DrukCyfrowy")
        Me.SB_DrukCyfrowy.Name = "SB_DrukCyfrowy"
        Me.SB_DrukCyfrowy.Style = CType(8, DevComponents.DotNetBar.eDotNetBarStyle)
        Me.SB_DrukCyfrowy.SwitchWidth = 14
        '
        'Form_DodajPapier
        '
        Me.AcceptButton = Me.OK_Button
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BottomLeftCornerSize = 0
        Me.BottomRightCornerSize = 0
        Me.CancelButton = Me.Cancel_Button
        Me.CaptionFont = New System.Drawing.Font("Lucida Sans Unicode", 9.0!)
        Me.Controls.Add(Me.OK_Button)
        Me.Controls.Add(Me.Cancel_Button)
        Me.Controls.Add(Me.GroupPanel2)
        Me.DoubleBuffered = True
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Form_DodajPapier"
        Me.ShowInTaskbar = False
        Me.TopLeftCornerSize = 0
        Me.TopRightCornerSize = 0
        Me.GroupPanel2.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        CType(Me.II_WymiarKrotszy, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.II_WymiarDluzszy, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents OpenFileDialog2 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents GroupPanel2 As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents OK_Button As DevComponents.DotNetBar.ButtonX
    Friend WithEvents Cancel_Button As DevComponents.DotNetBar.ButtonX
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TB_Nazwa As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents LabelX5 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX4 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX2 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX1 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX3 As DevComponents.DotNetBar.LabelX
    Friend WithEvents SB_DrukOffsetowy As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents SB_DrukCyfrowy As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents II_WymiarKrotszy As System.Windows.Forms.NumericUpDown
    Friend WithEvents II_WymiarDluzszy As System.Windows.Forms.NumericUpDown

End Class
End Namespace
