Imports DevComponents.DotNetBar

Namespace Prinera
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Dodatkowe_Scalacz_OK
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Dodatkowe_Scalacz_OK))
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.Button_Polacz = New DevComponents.DotNetBar.ButtonX()
        Me.ChB_Optymalizacja = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.TLP = New System.Windows.Forms.TableLayoutPanel()
        Me.CP = New DevComponents.DotNetBar.Controls.CircularProgress()
        Me.ListaPlikow = New System.Windows.Forms.ListBox()
        Me.Button_Otworz1 = New DevComponents.DotNetBar.ButtonX()
        Me.ButtonX_Usun = New DevComponents.DotNetBar.ButtonX()
        Me.ButtonX_AZ = New DevComponents.DotNetBar.ButtonX()
        Me.ButtonX_ZA = New DevComponents.DotNetBar.ButtonX()
        Me.ButtonX_MoveUp = New DevComponents.DotNetBar.ButtonX()
        Me.ButtonX_MoveDown = New DevComponents.DotNetBar.ButtonX()
        Me.Lbl_ListaPlikow = New System.Windows.Forms.Label()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.ButtonX1 = New DevComponents.DotNetBar.ButtonX()
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog()
        Me.BTB_Anuluj = New DevComponents.DotNetBar.ButtonX()
        Me.TLP.SuspendLayout()
        Me.SuspendLayout()
        '
        'OpenFileDialog1
        '
        resources.ApplyResources(Me.OpenFileDialog1, "OpenFileDialog1")
        Me.OpenFileDialog1.Multiselect = True
        '
        'Button_Polacz
        '
        Me.Button_Polacz.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.Button_Polacz.BackColor = System.Drawing.Color.Transparent
        Me.Button_Polacz.Checked = True
        Me.Button_Polacz.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueOrb
        resources.ApplyResources(Me.Button_Polacz, "Button_Polacz")
        Me.Button_Polacz.Name = "Button_Polacz"
        Me.Button_Polacz.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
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
        Me.ChB_Optymalizacja.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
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
        Me.CP.ProgressBarType = DevComponents.DotNetBar.eCircularProgressType.Pie
        Me.CP.ProgressColor = System.Drawing.Color.Gray
        Me.CP.ProgressTextColor = System.Drawing.Color.Black
        Me.CP.ProgressTextFormat = "#"
        Me.CP.ProgressTextVisible = True
        Me.CP.Style = DevComponents.DotNetBar.eDotNetBarStyle.OfficeXP
        '
        'ListaPlikow
        '
        Me.ListaPlikow.FormattingEnabled = True
        resources.ApplyResources(Me.ListaPlikow, "ListaPlikow")
        Me.ListaPlikow.Name = "ListaPlikow"
        '
        'Button_Otworz1
        '
        Me.Button_Otworz1.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.Button_Otworz1.BackColor = System.Drawing.Color.Transparent
        Me.Button_Otworz1.Checked = True
        Me.Button_Otworz1.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueOrb
        resources.ApplyResources(Me.Button_Otworz1, "Button_Otworz1")
        Me.Button_Otworz1.Name = "Button_Otworz1"
        Me.Button_Otworz1.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
        Me.Button_Otworz1.Symbol = ChrW(61796)
        Me.Button_Otworz1.SymbolSize = 15.0!
        '
        'ButtonX_Usun
        '
        Me.ButtonX_Usun.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonX_Usun.BackColor = System.Drawing.Color.Transparent
        Me.ButtonX_Usun.Checked = True
        Me.ButtonX_Usun.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueOrb
        resources.ApplyResources(Me.ButtonX_Usun, "ButtonX_Usun")
        Me.ButtonX_Usun.Name = "ButtonX_Usun"
        Me.ButtonX_Usun.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
        Me.ButtonX_Usun.Symbol = ChrW(61656)
        Me.ButtonX_Usun.SymbolSize = 15.0!
        '
        'ButtonX_AZ
        '
        Me.ButtonX_AZ.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonX_AZ.BackColor = System.Drawing.Color.Transparent
        Me.ButtonX_AZ.Checked = True
        Me.ButtonX_AZ.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueOrb
        resources.ApplyResources(Me.ButtonX_AZ, "ButtonX_AZ")
        Me.ButtonX_AZ.Name = "ButtonX_AZ"
        Me.ButtonX_AZ.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
        Me.ButtonX_AZ.Symbol = ChrW(61866)
        Me.ButtonX_AZ.SymbolSize = 15.0!
        '
        'ButtonX_ZA
        '
        Me.ButtonX_ZA.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonX_ZA.BackColor = System.Drawing.Color.Transparent
        Me.ButtonX_ZA.Checked = True
        Me.ButtonX_ZA.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueOrb
        resources.ApplyResources(Me.ButtonX_ZA, "ButtonX_ZA")
        Me.ButtonX_ZA.Name = "ButtonX_ZA"
        Me.ButtonX_ZA.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
        Me.ButtonX_ZA.Symbol = ChrW(61884)
        Me.ButtonX_ZA.SymbolSize = 15.0!
        '
        'ButtonX_MoveUp
        '
        Me.ButtonX_MoveUp.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonX_MoveUp.BackColor = System.Drawing.Color.Transparent
        Me.ButtonX_MoveUp.Checked = True
        Me.ButtonX_MoveUp.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueOrb
        resources.ApplyResources(Me.ButtonX_MoveUp, "ButtonX_MoveUp")
        Me.ButtonX_MoveUp.Name = "ButtonX_MoveUp"
        Me.ButtonX_MoveUp.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
        Me.ButtonX_MoveUp.Symbol = ChrW(57388)
        Me.ButtonX_MoveUp.SymbolSize = 15.0!
        '
        'ButtonX_MoveDown
        '
        Me.ButtonX_MoveDown.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonX_MoveDown.BackColor = System.Drawing.Color.Transparent
        Me.ButtonX_MoveDown.Checked = True
        Me.ButtonX_MoveDown.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueOrb
        resources.ApplyResources(Me.ButtonX_MoveDown, "ButtonX_MoveDown")
        Me.ButtonX_MoveDown.Name = "ButtonX_MoveDown"
        Me.ButtonX_MoveDown.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
        Me.ButtonX_MoveDown.Symbol = ChrW(57370)
        Me.ButtonX_MoveDown.SymbolSize = 15.0!
        '
        'Lbl_ListaPlikow
        '
        resources.ApplyResources(Me.Lbl_ListaPlikow, "Lbl_ListaPlikow")
        Me.Lbl_ListaPlikow.Name = "Lbl_ListaPlikow"
        '
        'SaveFileDialog1
        '
        Me.SaveFileDialog1.DefaultExt = "*.pdf"
        resources.ApplyResources(Me.SaveFileDialog1, "SaveFileDialog1")
        '
        'ButtonX1
        '
        Me.ButtonX1.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonX1.BackColor = System.Drawing.Color.Transparent
        Me.ButtonX1.Checked = True
        Me.ButtonX1.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueOrb
        resources.ApplyResources(Me.ButtonX1, "ButtonX1")
        Me.ButtonX1.Name = "ButtonX1"
        Me.ButtonX1.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
        Me.ButtonX1.Symbol = ChrW(47520)
        Me.ButtonX1.SymbolSize = 15.0!
        '
        'FolderBrowserDialog1
        '
        Me.FolderBrowserDialog1.ShowNewFolderButton = False
        '
        'BTB_Anuluj
        '
        Me.BTB_Anuluj.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.BTB_Anuluj.BackColor = System.Drawing.Color.Transparent
        Me.BTB_Anuluj.Checked = True
        Me.BTB_Anuluj.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueOrb
        Me.BTB_Anuluj.DialogResult = System.Windows.Forms.DialogResult.Cancel
        resources.ApplyResources(Me.BTB_Anuluj, "BTB_Anuluj")
        Me.BTB_Anuluj.Name = "BTB_Anuluj"
        Me.BTB_Anuluj.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
        Me.BTB_Anuluj.SymbolSize = 15.0!
        '
        'Dodatkowe_Scalacz_OK
        '
        Me.AcceptButton = Me.Button_Polacz
        Me.AllowDrop = True
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BottomLeftCornerSize = 0
        Me.BottomRightCornerSize = 0
        Me.CancelButton = Me.BTB_Anuluj
        Me.CaptionFont = New System.Drawing.Font("Tahoma", 9.0!)
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.BTB_Anuluj)
        Me.Controls.Add(Me.TLP)
        Me.Controls.Add(Me.Lbl_ListaPlikow)
        Me.Controls.Add(Me.ButtonX_MoveDown)
        Me.Controls.Add(Me.ButtonX_MoveUp)
        Me.Controls.Add(Me.ButtonX_ZA)
        Me.Controls.Add(Me.ButtonX_AZ)
        Me.Controls.Add(Me.ButtonX_Usun)
        Me.Controls.Add(Me.Button_Otworz1)
        Me.Controls.Add(Me.ListaPlikow)
        Me.Controls.Add(Me.Button_Polacz)
        Me.Controls.Add(Me.ChB_Optymalizacja)
        Me.Controls.Add(Me.ButtonX1)
        Me.DoubleBuffered = True
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Dodatkowe_Scalacz_OK"
        Me.RenderFormIcon = False
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.TopLeftCornerSize = 0
        Me.TopRightCornerSize = 0
        Me.TLP.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents Button_Polacz As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ChB_Optymalizacja As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents TLP As TableLayoutPanel
    Friend WithEvents CP As DevComponents.DotNetBar.Controls.CircularProgress
    Friend WithEvents ListaPlikow As System.Windows.Forms.ListBox
    Friend WithEvents Button_Otworz1 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ButtonX_Usun As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ButtonX_AZ As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ButtonX_ZA As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ButtonX_MoveUp As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ButtonX_MoveDown As DevComponents.DotNetBar.ButtonX
    Friend WithEvents Lbl_ListaPlikow As System.Windows.Forms.Label
    Friend WithEvents SaveFileDialog1 As SaveFileDialog
    Friend WithEvents ButtonX1 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents FolderBrowserDialog1 As FolderBrowserDialog
    Friend WithEvents BTB_Anuluj As ButtonX
End Class
End Namespace
