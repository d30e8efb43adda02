Namespace Prinera
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_ArkuszStronaDefinicja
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form_ArkuszStronaDefinicja))
        Me.ButtonOK2 = New DevComponents.DotNetBar.ButtonX()
        Me.LabelX1 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX2 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX3 = New DevComponents.DotNetBar.LabelX()
        Me.TextBox_Skladka = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.TextBox_Arkusz = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.TextBox_Strona = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.SB_NumeracjaStronyArabska = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.LabelX4 = New DevComponents.DotNetBar.LabelX()
        Me.GroupPanel1 = New DevComponents.DotNetBar.Controls.GroupPanel()
        Me.GroupPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ButtonOK2
        '
        Me.ButtonOK2.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonOK2.BackColor = System.Drawing.Color.Transparent
        Me.ButtonOK2.Checked = True
        Me.ButtonOK2.ColorTable = DevComponents.DotNetBar.eButtonColor.Flat
        resources.ApplyResources(Me.ButtonOK2, "ButtonOK2")
        Me.ButtonOK2.Name = "ButtonOK2"
        Me.ButtonOK2.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor()
        Me.ButtonOK2.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ButtonOK2.SymbolSize = 14.0!
        '
        'LabelX1
        '
        resources.ApplyResources(Me.LabelX1, "LabelX1")
        Me.LabelX1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX1.Name = "LabelX1"
        '
        'LabelX2
        '
        resources.ApplyResources(Me.LabelX2, "LabelX2")
        Me.LabelX2.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX2.Name = "LabelX2"
        '
        'LabelX3
        '
        resources.ApplyResources(Me.LabelX3, "LabelX3")
        Me.LabelX3.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX3.ForeColor = System.Drawing.Color.Transparent
        Me.LabelX3.Name = "LabelX3"
        '
        'TextBox_Skladka
        '
        Me.TextBox_Skladka.BackColor = System.Drawing.Color.Black
        '
        '
        '
        Me.TextBox_Skladka.Border.Class = "TextBoxBorder"
        Me.TextBox_Skladka.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.TextBox_Skladka.DisabledBackColor = System.Drawing.Color.Black
        Me.TextBox_Skladka.ForeColor = System.Drawing.Color.White
        resources.ApplyResources(Me.TextBox_Skladka, "TextBox_Skladka")
        Me.TextBox_Skladka.Name = "TextBox_Skladka"
        Me.TextBox_Skladka.PreventEnterBeep = True
        '
        'TextBox_Arkusz
        '
        Me.TextBox_Arkusz.BackColor = System.Drawing.Color.Black
        '
        '
        '
        Me.TextBox_Arkusz.Border.Class = "TextBoxBorder"
        Me.TextBox_Arkusz.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.TextBox_Arkusz.DisabledBackColor = System.Drawing.Color.Black
        Me.TextBox_Arkusz.ForeColor = System.Drawing.Color.White
        resources.ApplyResources(Me.TextBox_Arkusz, "TextBox_Arkusz")
        Me.TextBox_Arkusz.Name = "TextBox_Arkusz"
        Me.TextBox_Arkusz.PreventEnterBeep = True
        '
        'TextBox_Strona
        '
        Me.TextBox_Strona.BackColor = System.Drawing.Color.Black
        '
        '
        '
        Me.TextBox_Strona.Border.Class = "TextBoxBorder"
        Me.TextBox_Strona.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.TextBox_Strona.DisabledBackColor = System.Drawing.Color.Black
        Me.TextBox_Strona.ForeColor = System.Drawing.Color.White
        resources.ApplyResources(Me.TextBox_Strona, "TextBox_Strona")
        Me.TextBox_Strona.Name = "TextBox_Strona"
        Me.TextBox_Strona.PreventEnterBeep = True
        '
        'SB_NumeracjaStronyArabska
        '
        Me.SB_NumeracjaStronyArabska.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.SB_NumeracjaStronyArabska.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.SB_NumeracjaStronyArabska, "SB_NumeracjaStronyArabska")
        Me.SB_NumeracjaStronyArabska.Name = "SB_NumeracjaStronyArabska"
        Me.SB_NumeracjaStronyArabska.ReadOnlyMarkerColor = System.Drawing.Color.Empty
        Me.SB_NumeracjaStronyArabska.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.SB_NumeracjaStronyArabska.SwitchWidth = 14
        '
        'LabelX4
        '
        resources.ApplyResources(Me.LabelX4, "LabelX4")
        Me.LabelX4.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX4.ForeColor = System.Drawing.Color.Transparent
        Me.LabelX4.Name = "LabelX4"
        '
        'GroupPanel1
        '
        Me.GroupPanel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(45, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(48, Byte), Integer))
        Me.GroupPanel1.CanvasColor = System.Drawing.Color.FromArgb(CType(CType(45, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(48, Byte), Integer))
        Me.GroupPanel1.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.GroupPanel1.Controls.Add(Me.LabelX3)
        Me.GroupPanel1.Controls.Add(Me.LabelX4)
        Me.GroupPanel1.Controls.Add(Me.SB_NumeracjaStronyArabska)
        Me.GroupPanel1.Controls.Add(Me.TextBox_Strona)
        Me.GroupPanel1.DisabledBackColor = System.Drawing.Color.Empty
        Me.GroupPanel1.DrawTitleBox = False
        resources.ApplyResources(Me.GroupPanel1, "GroupPanel1")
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
        'Form_ArkuszStronaDefinicja
        '
        Me.AcceptButton = Me.ButtonOK2
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CaptionFont = New System.Drawing.Font("Yu Gothic UI Semilight", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.ControlBox = False
        Me.Controls.Add(Me.GroupPanel1)
        Me.Controls.Add(Me.TextBox_Arkusz)
        Me.Controls.Add(Me.TextBox_Skladka)
        Me.Controls.Add(Me.LabelX2)
        Me.Controls.Add(Me.LabelX1)
        Me.Controls.Add(Me.ButtonOK2)
        Me.DoubleBuffered = True
        Me.EnableGlass = True
        Me.ForeColor = System.Drawing.Color.Transparent
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Form_ArkuszStronaDefinicja"
        Me.ShowInTaskbar = False
        Me.TopLeftCornerSize = 0
        Me.TopRightCornerSize = 0
        Me.GroupPanel1.ResumeLayout(False)
        Me.GroupPanel1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ButtonOK2 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents LabelX1 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX2 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX3 As DevComponents.DotNetBar.LabelX
    Friend WithEvents TextBox_Skladka As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents TextBox_Arkusz As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents TextBox_Strona As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents SB_NumeracjaStronyArabska As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents LabelX4 As DevComponents.DotNetBar.LabelX
    Friend WithEvents GroupPanel1 As DevComponents.DotNetBar.Controls.GroupPanel
End Class
End Namespace
