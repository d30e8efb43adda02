Namespace Prinera
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DialogForm
    Inherits DevComponents.DotNetBar.Office2007Form

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then components.Dispose()
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.LabelX_symbol = New DevComponents.DotNetBar.LabelX()
        Me.LabelX_komunikat = New DevComponents.DotNetBar.LabelX()
        Me.ChB_NiePokazujKomunikatu = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.ButtonsPanel = New System.Windows.Forms.FlowLayoutPanel()
        Me.ButtonX1 = New DevComponents.DotNetBar.ButtonX()
        Me.ButtonX2 = New DevComponents.DotNetBar.ButtonX()
        Me.ButtonX3 = New DevComponents.DotNetBar.ButtonX()
        Me.ButtonsPanel.SuspendLayout()
        Me.SuspendLayout()
        '
        'LabelX_symbol
        '
        Me.LabelX_symbol.Location = New System.Drawing.Point(12, 12)
        Me.LabelX_symbol.Name = "LabelX_symbol"
        Me.LabelX_symbol.Size = New System.Drawing.Size(48, 48)
        Me.LabelX_symbol.SymbolSize = 32.0!
        '
        'LabelX_komunikat
        '
        Me.LabelX_komunikat.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LabelX_komunikat.Location = New System.Drawing.Point(72, 12)
        Me.LabelX_komunikat.Name = "LabelX_komunikat"
        Me.LabelX_komunikat.Size = New System.Drawing.Size(376, 104)
        Me.LabelX_komunikat.TextLineAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Near
        Me.LabelX_komunikat.WordWrap = True
        '
        'ChB_NiePokazujKomunikatu
        '
        Me.ChB_NiePokazujKomunikatu.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ChB_NiePokazujKomunikatu.Location = New System.Drawing.Point(72, 120)
        Me.ChB_NiePokazujKomunikatu.Name = "ChB_NiePokazujKomunikatu"
        Me.ChB_NiePokazujKomunikatu.Size = New System.Drawing.Size(376, 22)
        Me.ChB_NiePokazujKomunikatu.Text = "Do not show this message again"
        '
        'ButtonsPanel: right to left, so hidden buttons leave no gap and ButtonX1 stands first
        '
        Me.ButtonsPanel.Controls.Add(Me.ButtonX3)
        Me.ButtonsPanel.Controls.Add(Me.ButtonX2)
        Me.ButtonsPanel.Controls.Add(Me.ButtonX1)
        Me.ButtonsPanel.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ButtonsPanel.FlowDirection = System.Windows.Forms.FlowDirection.RightToLeft
        Me.ButtonsPanel.Name = "ButtonsPanel"
        Me.ButtonsPanel.Padding = New System.Windows.Forms.Padding(6)
        Me.ButtonsPanel.Size = New System.Drawing.Size(460, 44)
        '
        'ButtonX1, ButtonX2, ButtonX3
        '
        Me.ButtonX1.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.ButtonX1.Name = "ButtonX1"
        Me.ButtonX1.Size = New System.Drawing.Size(100, 28)
        Me.ButtonX2.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.ButtonX2.Name = "ButtonX2"
        Me.ButtonX2.Size = New System.Drawing.Size(100, 28)
        Me.ButtonX3.DialogResult = System.Windows.Forms.DialogResult.Abort
        Me.ButtonX3.Name = "ButtonX3"
        Me.ButtonX3.Size = New System.Drawing.Size(100, 28)
        '
        'DialogForm
        '
        Me.AcceptButton = Me.ButtonX1
        Me.ClientSize = New System.Drawing.Size(460, 194)
        Me.Controls.Add(Me.LabelX_symbol)
        Me.Controls.Add(Me.LabelX_komunikat)
        Me.Controls.Add(Me.ChB_NiePokazujKomunikatu)
        Me.Controls.Add(Me.ButtonsPanel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "DialogForm"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.ButtonsPanel.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents LabelX_symbol As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX_komunikat As DevComponents.DotNetBar.LabelX
    Friend WithEvents ChB_NiePokazujKomunikatu As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents ButtonsPanel As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents ButtonX1 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ButtonX2 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ButtonX3 As DevComponents.DotNetBar.ButtonX
End Class
End Namespace
