Imports DevComponents.DotNetBar

Namespace Prinera
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class LicenseSelectFormEDU
    Inherits DevComponents.DotNetBar.Office2007Form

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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(LicenseSelectFormEDU))
        Me.serverPortUpDown = New System.Windows.Forms.NumericUpDown()
        Me.serverPortLabel = New System.Windows.Forms.Label()
        Me.serverAddressLabel = New System.Windows.Forms.Label()
        Me.licenseServerBox = New DevComponents.DotNetBar.Controls.GroupPanel()
        Me.ServerLayoutPanel = New System.Windows.Forms.TableLayoutPanel()
        Me.serverAddressText = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.TableLayoutPanel12 = New System.Windows.Forms.TableLayoutPanel()
        Me.ButtonX1 = New DevComponents.DotNetBar.ButtonX()
        Me.okButton = New DevComponents.DotNetBar.ButtonX()
        Me.formCancelButton = New DevComponents.DotNetBar.ButtonX()
        CType(Me.serverPortUpDown, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.licenseServerBox.SuspendLayout()
        Me.ServerLayoutPanel.SuspendLayout()
        Me.TableLayoutPanel12.SuspendLayout()
        Me.SuspendLayout()
        '
        'serverPortUpDown
        '
        resources.ApplyResources(Me.serverPortUpDown, "serverPortUpDown")
        Me.serverPortUpDown.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.serverPortUpDown.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.serverPortUpDown.Name = "serverPortUpDown"
        Me.serverPortUpDown.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'serverPortLabel
        '
        resources.ApplyResources(Me.serverPortLabel, "serverPortLabel")
        Me.serverPortLabel.Name = "serverPortLabel"
        '
        'serverAddressLabel
        '
        resources.ApplyResources(Me.serverAddressLabel, "serverAddressLabel")
        Me.serverAddressLabel.Name = "serverAddressLabel"
        '
        'licenseServerBox
        '
        Me.licenseServerBox.BackColor = System.Drawing.Color.FromArgb(CType(CType(45, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(48, Byte), Integer))
        '
        '
        '
        Me.licenseServerBox.CanvasColor = System.Drawing.SystemColors.Control
        Me.licenseServerBox.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.OfficeMobile2014
        Me.licenseServerBox.Controls.Add(Me.ServerLayoutPanel)
        Me.licenseServerBox.DisabledBackColor = System.Drawing.Color.Empty
        resources.ApplyResources(Me.licenseServerBox, "licenseServerBox")
        Me.licenseServerBox.DrawTitleBox = False
        Me.licenseServerBox.Name = "licenseServerBox"
        '
        '
        '
        Me.licenseServerBox.Style.BackColor2SchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.licenseServerBox.Style.BackColorGradientAngle = 90
        Me.licenseServerBox.Style.BackColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBackground
        Me.licenseServerBox.Style.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.licenseServerBox.Style.BorderBottomWidth = 1
        Me.licenseServerBox.Style.BorderColor = System.Drawing.Color.Gray
        Me.licenseServerBox.Style.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.licenseServerBox.Style.BorderLeftWidth = 1
        Me.licenseServerBox.Style.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.licenseServerBox.Style.BorderRightWidth = 1
        Me.licenseServerBox.Style.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.licenseServerBox.Style.BorderTopWidth = 1
        Me.licenseServerBox.Style.CornerDiameter = 4
        Me.licenseServerBox.Style.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.licenseServerBox.Style.TextAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Center
        Me.licenseServerBox.Style.TextColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.licenseServerBox.Style.TextLineAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Near
        '
        '
        '
        Me.licenseServerBox.StyleMouseDown.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        '
        '
        Me.licenseServerBox.StyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        'ServerLayoutPanel
        '
        resources.ApplyResources(Me.ServerLayoutPanel, "tlp1")
        Me.ServerLayoutPanel.Controls.Add(Me.serverPortUpDown, 1, 1)
        Me.ServerLayoutPanel.Controls.Add(Me.serverAddressLabel, 0, 0)
        Me.ServerLayoutPanel.Controls.Add(Me.serverPortLabel, 0, 1)
        Me.ServerLayoutPanel.Controls.Add(Me.serverAddressText, 1, 0)
        Me.ServerLayoutPanel.Name = "tlp1"
        '
        'serverAddressText
        '
        Me.serverAddressText.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.serverAddressText.Border.Class = "TextBoxBorder"
        Me.serverAddressText.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.serverAddressText.DisabledBackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.serverAddressText, "serverAddressText")
        Me.serverAddressText.ForeColor = System.Drawing.Color.Black
        Me.serverAddressText.Name = "serverAddressText"
        Me.serverAddressText.PreventEnterBeep = True
        '
        'TableLayoutPanel12
        '
        resources.ApplyResources(Me.TableLayoutPanel12, "TableLayoutPanel12")
        Me.TableLayoutPanel12.Controls.Add(Me.ButtonX1, 2, 1)
        Me.TableLayoutPanel12.Controls.Add(Me.okButton, 2, 0)
        Me.TableLayoutPanel12.Controls.Add(Me.formCancelButton, 0, 0)
        Me.TableLayoutPanel12.Name = "TableLayoutPanel12"
        '
        'ButtonX1
        '
        Me.ButtonX1.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonX1.AntiAlias = True
        Me.ButtonX1.BackColor = System.Drawing.Color.Transparent
        Me.ButtonX1.Checked = True
        Me.ButtonX1.ColorTable = DevComponents.DotNetBar.eButtonColor.Flat
        Me.ButtonX1.DialogResult = System.Windows.Forms.DialogResult.OK
        resources.ApplyResources(Me.ButtonX1, "ButtonX1")
        Me.ButtonX1.Name = "ButtonX1"
        Me.ButtonX1.Style = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        Me.ButtonX1.SubItemsExpandWidth = 28
        '
        'okButton
        '
        Me.okButton.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.okButton.AntiAlias = True
        Me.okButton.BackColor = System.Drawing.Color.Transparent
        Me.okButton.Checked = True
        Me.okButton.ColorTable = DevComponents.DotNetBar.eButtonColor.Flat
        Me.okButton.DialogResult = System.Windows.Forms.DialogResult.OK
        resources.ApplyResources(Me.okButton, "okButton")
        Me.okButton.Name = "okButton"
        Me.okButton.Style = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        Me.okButton.SubItemsExpandWidth = 28
        '
        'formCancelButton
        '
        Me.formCancelButton.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.formCancelButton.AntiAlias = True
        Me.formCancelButton.BackColor = System.Drawing.Color.Transparent
        Me.formCancelButton.Checked = True
        Me.formCancelButton.ColorTable = DevComponents.DotNetBar.eButtonColor.Flat
        Me.formCancelButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
        resources.ApplyResources(Me.formCancelButton, "formCancelButton")
        Me.formCancelButton.Name = "formCancelButton"
        Me.formCancelButton.Style = DevComponents.DotNetBar.eDotNetBarStyle.Metro
        Me.formCancelButton.SymbolSize = 15.0!
        '
        'LicenseSelectFormEDU
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BottomLeftCornerSize = 0
        Me.BottomRightCornerSize = 0
        Me.CancelButton = Me.formCancelButton
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.TableLayoutPanel12)
        Me.Controls.Add(Me.licenseServerBox)
        Me.DoubleBuffered = True
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "LicenseSelectFormEDU"
        Me.RenderFormIcon = False
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.TopLeftCornerSize = 0
        Me.TopRightCornerSize = 0
        CType(Me.serverPortUpDown, System.ComponentModel.ISupportInitialize).EndInit()
        Me.licenseServerBox.ResumeLayout(False)
        Me.licenseServerBox.PerformLayout()
        Me.ServerLayoutPanel.ResumeLayout(False)
        Me.ServerLayoutPanel.PerformLayout()
        Me.TableLayoutPanel12.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Private WithEvents serverPortUpDown As System.Windows.Forms.NumericUpDown
    Private WithEvents serverPortLabel As System.Windows.Forms.Label
    Private WithEvents serverAddressLabel As System.Windows.Forms.Label
    Friend WithEvents licenseServerBox As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents ServerLayoutPanel As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents TableLayoutPanel12 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents okButton As ButtonX
    Friend WithEvents formCancelButton As ButtonX
    Friend WithEvents serverAddressText As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents ButtonX1 As ButtonX
End Class
End Namespace
