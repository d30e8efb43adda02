Namespace Prinera
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_PrzesuniecieLP_na_plycie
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form_PrzesuniecieLP_na_plycie))
        Me.btn_OK = New DevComponents.DotNetBar.ButtonX()
        Me.btn_Anuluj = New DevComponents.DotNetBar.ButtonX()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.nud_PNP = New System.Windows.Forms.NumericUpDown()
        Me.LabelX1 = New DevComponents.DotNetBar.LabelX()
        Me.LabelX2 = New DevComponents.DotNetBar.LabelX()
        Me.nud_PP = New System.Windows.Forms.NumericUpDown()
        Me.sb_ParzystaNiezaleznieOD = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.nud_PNP, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nud_PP, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btn_OK
        '
        Me.btn_OK.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btn_OK.BackColor = System.Drawing.Color.Transparent
        Me.btn_OK.Checked = True
        Me.btn_OK.ColorTable = DevComponents.DotNetBar.eButtonColor.Flat
        Me.btn_OK.DialogResult = System.Windows.Forms.DialogResult.Cancel
        resources.ApplyResources(Me.btn_OK, "btn_OK")
        Me.btn_OK.Name = "btn_OK"
        Me.btn_OK.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        '
        'btn_Anuluj
        '
        Me.btn_Anuluj.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btn_Anuluj.BackColor = System.Drawing.Color.Transparent
        Me.btn_Anuluj.Checked = True
        Me.btn_Anuluj.ColorTable = DevComponents.DotNetBar.eButtonColor.Flat
        Me.btn_Anuluj.DialogResult = System.Windows.Forms.DialogResult.Cancel
        resources.ApplyResources(Me.btn_Anuluj, "btn_Anuluj")
        Me.btn_Anuluj.Name = "btn_Anuluj"
        Me.btn_Anuluj.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        '
        'TableLayoutPanel1
        '
        resources.ApplyResources(Me.TableLayoutPanel1, "TableLayoutPanel1")
        Me.TableLayoutPanel1.Controls.Add(Me.nud_PNP, 2, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.LabelX1, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.LabelX2, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.nud_PP, 2, 1)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        '
        'nud_PNP
        '
        Me.nud_PNP.DecimalPlaces = 1
        resources.ApplyResources(Me.nud_PNP, "nud_PNP")
        Me.nud_PNP.Increment = New Decimal(New Integer() {5, 0, 0, 65536})
        Me.nud_PNP.Maximum = New Decimal(New Integer() {1000000, 0, 0, 0})
        Me.nud_PNP.Minimum = New Decimal(New Integer() {1000000, 0, 0, -2147483648})
        Me.nud_PNP.Name = "nud_PNP"
        '
        'LabelX1
        '
        resources.ApplyResources(Me.LabelX1, "LabelX1")
        '
        '
        '
        Me.LabelX1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX1.Name = "LabelX1"
        Me.LabelX1.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.LabelX1.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'LabelX2
        '
        resources.ApplyResources(Me.LabelX2, "LabelX2")
        '
        '
        '
        Me.LabelX2.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX2.Name = "LabelX2"
        Me.LabelX2.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.LabelX2.TextAlignment = System.Drawing.StringAlignment.Far
        '
        'nud_PP
        '
        Me.nud_PP.DecimalPlaces = 1
        Me.nud_PP.Increment = New Decimal(New Integer() {5, 0, 0, 65536})
        resources.ApplyResources(Me.nud_PP, "nud_PP")
        Me.nud_PP.Maximum = New Decimal(New Integer() {1000000, 0, 0, 0})
        Me.nud_PP.Minimum = New Decimal(New Integer() {1000000, 0, 0, -2147483648})
        Me.nud_PP.Name = "nud_PP"
        '
        'sb_ParzystaNiezaleznieOD
        '
        '
        '
        '
        Me.sb_ParzystaNiezaleznieOD.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.sb_ParzystaNiezaleznieOD.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.sb_ParzystaNiezaleznieOD, "sb_ParzystaNiezaleznieOD")
        Me.sb_ParzystaNiezaleznieOD.Name = "sb_ParzystaNiezaleznieOD"
        Me.sb_ParzystaNiezaleznieOD.ReadOnlyMarkerColor = System.Drawing.Color.Empty
        Me.sb_ParzystaNiezaleznieOD.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        '
        'Form_PrzesuniecieLP_na_plycie
        '
        Me.AcceptButton = Me.btn_OK
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.CancelButton = Me.btn_Anuluj
        Me.CaptionFont = New System.Drawing.Font("Segoe UI", 9.0!)
        resources.ApplyResources(Me, "$this")
        Me.ControlBox = False
        Me.Controls.Add(Me.sb_ParzystaNiezaleznieOD)
        Me.Controls.Add(Me.btn_Anuluj)
        Me.Controls.Add(Me.btn_OK)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.DoubleBuffered = True
        Me.EnableGlass = True
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Form_PrzesuniecieLP_na_plycie"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.TopLeftCornerSize = 0
        Me.TopRightCornerSize = 0
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        CType(Me.nud_PNP, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nud_PP, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btn_OK As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btn_Anuluj As DevComponents.DotNetBar.ButtonX
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents nud_PNP As System.Windows.Forms.NumericUpDown
    Friend WithEvents LabelX1 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX2 As DevComponents.DotNetBar.LabelX
    Friend WithEvents nud_PP As System.Windows.Forms.NumericUpDown
    Friend WithEvents sb_ParzystaNiezaleznieOD As DevComponents.DotNetBar.Controls.SwitchButton
End Class
End Namespace
