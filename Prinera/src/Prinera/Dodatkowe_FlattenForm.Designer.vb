Imports DevComponents.DotNetBar
Imports DevComponents.DotNetBar.Controls

Namespace Prinera
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Dodatkowe_FlattenForm
    Inherits Office2007Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Dodatkowe_FlattenForm))
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.TLP = New System.Windows.Forms.TableLayoutPanel()
        Me.CP = New DevComponents.DotNetBar.Controls.CircularProgress()
        Me.Button_OtworzPlik = New DevComponents.DotNetBar.ButtonX()
        Me.TableLayoutPanel12 = New System.Windows.Forms.TableLayoutPanel()
        Me.Button_Otworz1 = New DevComponents.DotNetBar.ButtonX()
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog()
        Me.BTB_Anuluj = New DevComponents.DotNetBar.ButtonX()
        Me.TLP.SuspendLayout()
        Me.TableLayoutPanel12.SuspendLayout()
        Me.SuspendLayout()
        '
        'OpenFileDialog1
        '
        resources.ApplyResources(Me.OpenFileDialog1, "OpenFileDialog1")
        '
        'SaveFileDialog1
        '
        Me.SaveFileDialog1.DefaultExt = "pdf"
        resources.ApplyResources(Me.SaveFileDialog1, "SaveFileDialog1")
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
        Me.CP.BackgroundStyle.BackColor = System.Drawing.Color.Transparent
        Me.CP.BackgroundStyle.BackColor2 = System.Drawing.Color.Transparent
        Me.CP.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.CP.Cursor = System.Windows.Forms.Cursors.WaitCursor
        resources.ApplyResources(Me.CP, "CP")
        Me.CP.Name = "CP"
        Me.CP.PieBorderDark = System.Drawing.Color.Transparent
        Me.CP.PieBorderLight = System.Drawing.Color.Transparent
        Me.CP.ProgressBarType = DevComponents.DotNetBar.eCircularProgressType.Pie
        Me.CP.ProgressColor = System.Drawing.Color.Gray
        Me.CP.ProgressTextColor = System.Drawing.Color.Black
        Me.CP.ProgressTextFormat = ""
        Me.CP.ProgressTextVisible = True
        Me.CP.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2000
        '
        'Button_OtworzPlik
        '
        Me.Button_OtworzPlik.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.Button_OtworzPlik.BackColor = System.Drawing.Color.Transparent
        Me.Button_OtworzPlik.Checked = True
        Me.Button_OtworzPlik.ColorTable = DevComponents.DotNetBar.eButtonColor.Flat
        resources.ApplyResources(Me.Button_OtworzPlik, "Button_OtworzPlik")
        Me.Button_OtworzPlik.Name = "Button_OtworzPlik"
        Me.Button_OtworzPlik.Style = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        Me.Button_OtworzPlik.SymbolSize = 15.0!
        '
        'TableLayoutPanel12
        '
        resources.ApplyResources(Me.TableLayoutPanel12, "TableLayoutPanel12")
        Me.TableLayoutPanel12.Controls.Add(Me.Button_OtworzPlik, 0, 0)
        Me.TableLayoutPanel12.Controls.Add(Me.Button_Otworz1, 0, 2)
        Me.TableLayoutPanel12.Name = "TableLayoutPanel12"
        '
        'Button_Otworz1
        '
        Me.Button_Otworz1.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.Button_Otworz1.BackColor = System.Drawing.Color.Transparent
        Me.Button_Otworz1.Checked = True
        Me.Button_Otworz1.ColorTable = DevComponents.DotNetBar.eButtonColor.Flat
        resources.ApplyResources(Me.Button_Otworz1, "Button_Otworz1")
        Me.Button_Otworz1.Name = "Button_Otworz1"
        Me.Button_Otworz1.Style = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        Me.Button_Otworz1.SymbolSize = 15.0!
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
        'Dodatkowe_FlattenForm
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BottomLeftCornerSize = 0
        Me.BottomRightCornerSize = 0
        Me.CancelButton = Me.BTB_Anuluj
        Me.CaptionFont = New System.Drawing.Font("Verdana", 9.0!)
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.BTB_Anuluj)
        Me.Controls.Add(Me.TableLayoutPanel12)
        Me.Controls.Add(Me.TLP)
        Me.DoubleBuffered = True
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Dodatkowe_FlattenForm"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Show
        Me.TopLeftCornerSize = 0
        Me.TopRightCornerSize = 0
        Me.TLP.ResumeLayout(False)
        Me.TableLayoutPanel12.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents TLP As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents CP As CircularProgress
    Friend WithEvents Button_OtworzPlik As ButtonX
    Friend WithEvents TableLayoutPanel12 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Button_Otworz1 As ButtonX
    Friend WithEvents FolderBrowserDialog1 As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents BTB_Anuluj As ButtonX
End Class
End Namespace
