Namespace Prinera
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_LaczeniePlikow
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form_LaczeniePlikow))
        Me.btn_OK = New DevComponents.DotNetBar.ButtonX()
        Me.btn_Anuluj = New DevComponents.DotNetBar.ButtonX()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.ChB_1AO = New System.Windows.Forms.RadioButton()
        Me.ChB_1A = New System.Windows.Forms.RadioButton()
        Me.ChB_1 = New System.Windows.Forms.RadioButton()
        Me.ChB_1O = New System.Windows.Forms.RadioButton()
        Me.ChB_O = New System.Windows.Forms.RadioButton()
        Me.ChB_A = New System.Windows.Forms.RadioButton()
        Me.ChB_AO = New System.Windows.Forms.RadioButton()
        Me.TableLayoutPanel1.SuspendLayout
        Me.SuspendLayout
        '
        'btn_OK
        '
        Me.btn_OK.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btn_OK.BackColor = System.Drawing.Color.Transparent
        Me.btn_OK.Checked = true
        Me.btn_OK.ColorTable = DevComponents.DotNetBar.eButtonColor.Office2007WithBackground
        Me.btn_OK.DialogResult = System.Windows.Forms.DialogResult.Cancel
        resources.ApplyResources(Me.btn_OK, "btn_OK")
        Me.btn_OK.Name = "btn_OK"
        Me.btn_OK.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        '
        'btn_Anuluj
        '
        Me.btn_Anuluj.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btn_Anuluj.BackColor = System.Drawing.Color.Transparent
        Me.btn_Anuluj.Checked = true
        Me.btn_Anuluj.ColorTable = DevComponents.DotNetBar.eButtonColor.Office2007WithBackground
        Me.btn_Anuluj.DialogResult = System.Windows.Forms.DialogResult.Cancel
        resources.ApplyResources(Me.btn_Anuluj, "btn_Anuluj")
        Me.btn_Anuluj.Name = "btn_Anuluj"
        Me.btn_Anuluj.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        '
        'TableLayoutPanel1
        '
        resources.ApplyResources(Me.TableLayoutPanel1, "TableLayoutPanel1")
        Me.TableLayoutPanel1.Controls.Add(Me.ChB_1AO, 0, 5)
        Me.TableLayoutPanel1.Controls.Add(Me.ChB_1A, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.ChB_1, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.ChB_1O, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.ChB_O, 0, 6)
        Me.TableLayoutPanel1.Controls.Add(Me.ChB_A, 0, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.ChB_AO, 0, 4)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        '
        'ChB_1AO
        '
        resources.ApplyResources(Me.ChB_1AO, "ChB_1AO")
        Me.ChB_1AO.Name = "ChB_1AO"
        Me.ChB_1AO.UseVisualStyleBackColor = true
        '
        'ChB_1A
        '
        resources.ApplyResources(Me.ChB_1A, "ChB_1A")
        Me.ChB_1A.Name = "ChB_1A"
        Me.ChB_1A.UseVisualStyleBackColor = true
        '
        'ChB_1
        '
        resources.ApplyResources(Me.ChB_1, "ChB_1")
        Me.ChB_1.Checked = true
        Me.ChB_1.Name = "ChB_1"
        Me.ChB_1.TabStop = true
        Me.ChB_1.UseVisualStyleBackColor = true
        '
        'ChB_1O
        '
        resources.ApplyResources(Me.ChB_1O, "ChB_1O")
        Me.ChB_1O.Name = "ChB_1O"
        Me.ChB_1O.UseVisualStyleBackColor = true
        '
        'ChB_O
        '
        resources.ApplyResources(Me.ChB_O, "ChB_O")
        Me.ChB_O.Name = "ChB_O"
        Me.ChB_O.UseVisualStyleBackColor = true
        '
        'ChB_A
        '
        resources.ApplyResources(Me.ChB_A, "ChB_A")
        Me.ChB_A.Name = "ChB_A"
        Me.ChB_A.UseVisualStyleBackColor = true
        '
        'ChB_AO
        '
        resources.ApplyResources(Me.ChB_AO, "ChB_AO")
        Me.ChB_AO.Name = "ChB_AO"
        Me.ChB_AO.UseVisualStyleBackColor = true
        '
        'Form_LaczeniePlikow
        '
        Me.AcceptButton = Me.btn_OK
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.CancelButton = Me.btn_Anuluj
        Me.CaptionFont = New System.Drawing.Font("Segoe UI", 9!)
        resources.ApplyResources(Me, "$this")
        Me.ControlBox = false
        Me.Controls.Add(Me.btn_Anuluj)
        Me.Controls.Add(Me.btn_OK)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.DoubleBuffered = true
        Me.EnableGlass = true
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = true
        Me.MaximizeBox = false
        Me.MinimizeBox = false
        Me.Name = "Form_LaczeniePlikow"
        Me.ShowIcon = false
        Me.ShowInTaskbar = false
        Me.TopLeftCornerSize = 0
        Me.TopRightCornerSize = 0
        Me.TableLayoutPanel1.ResumeLayout(false)
        Me.TableLayoutPanel1.PerformLayout
        Me.ResumeLayout(false)

End Sub
    Friend WithEvents btn_OK As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btn_Anuluj As DevComponents.DotNetBar.ButtonX
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents ChB_1 As System.Windows.Forms.RadioButton
    Friend WithEvents ChB_A As System.Windows.Forms.RadioButton
    Friend WithEvents ChB_O As System.Windows.Forms.RadioButton
    Friend WithEvents ChB_1O As System.Windows.Forms.RadioButton
    Friend WithEvents ChB_AO As System.Windows.Forms.RadioButton
    Friend WithEvents ChB_1AO As System.Windows.Forms.RadioButton
    Friend WithEvents ChB_1A As System.Windows.Forms.RadioButton
End Class
End Namespace
