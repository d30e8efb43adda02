Namespace Prinera
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_InfoDodatkoweDefinicja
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form_InfoDodatkoweDefinicja))
        Me.ButtonOK2 = New DevComponents.DotNetBar.ButtonX()
        Me.OpisD1_OK = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.OpisD2_OK = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.OpisD3_OK = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.OpisD4_OK = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.OpisD5_OK = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.OpisD6_OK = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.OpisD6_OK_text = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.SuspendLayout()
        '
        'ButtonOK2
        '
        Me.ButtonOK2.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonOK2.BackColor = System.Drawing.Color.Transparent
        Me.ButtonOK2.Checked = True
        Me.ButtonOK2.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        resources.ApplyResources(Me.ButtonOK2, "ButtonOK2")
        Me.ButtonOK2.Name = "ButtonOK2"
        Me.ButtonOK2.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor()
        Me.ButtonOK2.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        '
        'OpisD1_OK
        '
        resources.ApplyResources(Me.OpisD1_OK, "OpisD1_OK")
        '
        '
        '
        Me.OpisD1_OK.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.OpisD1_OK.Name = "OpisD1_OK"
        Me.OpisD1_OK.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        '
        'OpisD2_OK
        '
        resources.ApplyResources(Me.OpisD2_OK, "OpisD2_OK")
        '
        '
        '
        Me.OpisD2_OK.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.OpisD2_OK.Name = "OpisD2_OK"
        Me.OpisD2_OK.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        '
        'OpisD3_OK
        '
        resources.ApplyResources(Me.OpisD3_OK, "OpisD3_OK")
        '
        '
        '
        Me.OpisD3_OK.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.OpisD3_OK.Name = "OpisD3_OK"
        Me.OpisD3_OK.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        '
        'OpisD4_OK
        '
        resources.ApplyResources(Me.OpisD4_OK, "OpisD4_OK")
        '
        '
        '
        Me.OpisD4_OK.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.OpisD4_OK.Name = "OpisD4_OK"
        Me.OpisD4_OK.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        '
        'OpisD5_OK
        '
        resources.ApplyResources(Me.OpisD5_OK, "OpisD5_OK")
        '
        '
        '
        Me.OpisD5_OK.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.OpisD5_OK.Name = "OpisD5_OK"
        Me.OpisD5_OK.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        '
        'OpisD6_OK
        '
        resources.ApplyResources(Me.OpisD6_OK, "OpisD6_OK")
        '
        '
        '
        Me.OpisD6_OK.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.OpisD6_OK.Name = "OpisD6_OK"
        Me.OpisD6_OK.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        '
        'OpisD6_OK_text
        '
        Me.OpisD6_OK_text.BackColor = System.Drawing.Color.Black
        '
        '
        '
        Me.OpisD6_OK_text.Border.Class = "TextBoxBorder"
        Me.OpisD6_OK_text.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.OpisD6_OK_text.DisabledBackColor = System.Drawing.Color.White
        Me.OpisD6_OK_text.ForeColor = System.Drawing.Color.White
        resources.ApplyResources(Me.OpisD6_OK_text, "OpisD6_OK_text")
        Me.OpisD6_OK_text.Name = "OpisD6_OK_text"
        Me.OpisD6_OK_text.PreventEnterBeep = True
        '
        'Form_InfoDodatkoweDefinicja
        '
        Me.AcceptButton = Me.ButtonOK2
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CaptionFont = New System.Drawing.Font("Tahoma", 9.0!)
        Me.ControlBox = False
        Me.Controls.Add(Me.OpisD6_OK_text)
        Me.Controls.Add(Me.OpisD6_OK)
        Me.Controls.Add(Me.OpisD5_OK)
        Me.Controls.Add(Me.OpisD4_OK)
        Me.Controls.Add(Me.OpisD3_OK)
        Me.Controls.Add(Me.OpisD2_OK)
        Me.Controls.Add(Me.OpisD1_OK)
        Me.Controls.Add(Me.ButtonOK2)
        Me.DoubleBuffered = True
        Me.EnableGlass = True
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Form_InfoDodatkoweDefinicja"
        Me.ShowInTaskbar = False
        Me.TopLeftCornerSize = 0
        Me.TopRightCornerSize = 0
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ButtonOK2 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents OpisD1_OK As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents OpisD2_OK As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents OpisD3_OK As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents OpisD4_OK As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents OpisD5_OK As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents OpisD6_OK As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents OpisD6_OK_text As DevComponents.DotNetBar.Controls.TextBoxX
End Class
End Namespace
