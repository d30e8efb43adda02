Namespace Prinera
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_RozmiescWstepnie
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form_RozmiescWstepnie))
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.DataGridView_RozmiescWstepnie = New System.Windows.Forms.DataGridView()
        Me.NameColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Szerokosc = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.HeightColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Szerokosc_PZ = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SheetHeightColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Orientacja = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.UKolumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.UWierszy = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.UsageCountColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PoziomoOver = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PionowoOver = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Wykorzystanie = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.HintLabel = New DevComponents.DotNetBar.LabelX()
        Me.btn_Anuluj = New DevComponents.DotNetBar.ButtonX()
        Me.Button_Wybierz = New DevComponents.DotNetBar.ButtonX()
        Me.GP_ZnacznikiNetto = New DevComponents.DotNetBar.Controls.GroupPanel()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.GripLabel = New DevComponents.DotNetBar.LabelX()
        Me.GripInput = New DevComponents.Editors.IntegerInput()
        Me.IgnoreSwitch = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel()
        CType(Me.DataGridView_RozmiescWstepnie, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GP_ZnacznikiNetto.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.GripInput, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.TableLayoutPanel3.SuspendLayout()
        Me.SuspendLayout()
        'DataGridView_RozmiescWstepnie
        Me.DataGridView_RozmiescWstepnie.AllowUserToAddRows = False
        Me.DataGridView_RozmiescWstepnie.AllowUserToDeleteRows = False
        Me.DataGridView_RozmiescWstepnie.AllowUserToResizeColumns = False
        Me.DataGridView_RozmiescWstepnie.AllowUserToResizeRows = False
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font(StringTable.StringTable.LookupString(37532), 9.0!)
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView_RozmiescWstepnie.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.DataGridView_RozmiescWstepnie.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.DataGridView_RozmiescWstepnie.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.NameColumn, Me.Szerokosc, Me.HeightColumn, Me.Szerokosc_PZ, Me.SheetHeightColumn, Me.Orientacja, Me.UKolumn, Me.UWierszy, Me.UsageCountColumn, Me.PoziomoOver, Me.PionowoOver, Me.Wykorzystanie})
        resources.ApplyResources(Me.DataGridView_RozmiescWstepnie, "DataGridView_RozmiescWstepnie")
        Me.DataGridView_RozmiescWstepnie.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.DataGridView_RozmiescWstepnie.MultiSelect = False
        Me.DataGridView_RozmiescWstepnie.Name = "DataGridView_RozmiescWstepnie"
        Me.DataGridView_RozmiescWstepnie.ReadOnly = True
        Me.DataGridView_RozmiescWstepnie.RowHeadersVisible = False
        Me.DataGridView_RozmiescWstepnie.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridView_RozmiescWstepnie.ShowEditingIcon = False
        Me.DataGridView_RozmiescWstepnie.TabStop = False
        'NameColumn
        Me.NameColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.NameColumn.DefaultCellStyle = DataGridViewCellStyle2
        resources.ApplyResources(Me.NameColumn, "Nazwa")
        Me.NameColumn.Name = "Nazwa"
        Me.NameColumn.ReadOnly = True
        Me.NameColumn.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.NameColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        'Szerokosc
        resources.ApplyResources(Me.Szerokosc, "Szerokosc")
        Me.Szerokosc.Name = "Szerokosc"
        Me.Szerokosc.ReadOnly = True
        'HeightColumn
        resources.ApplyResources(Me.HeightColumn, "Wysokosc")
        Me.HeightColumn.Name = "Wysokosc"
        Me.HeightColumn.ReadOnly = True
        'Szerokosc_PZ
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.Szerokosc_PZ.DefaultCellStyle = DataGridViewCellStyle3
        resources.ApplyResources(Me.Szerokosc_PZ, "Szerokosc_PZ")
        Me.Szerokosc_PZ.Name = "Szerokosc_PZ"
        Me.Szerokosc_PZ.ReadOnly = True
        Me.Szerokosc_PZ.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Szerokosc_PZ.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        'SheetHeightColumn
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.SheetHeightColumn.DefaultCellStyle = DataGridViewCellStyle4
        resources.ApplyResources(Me.SheetHeightColumn, "Wysokosc_PZ")
        Me.SheetHeightColumn.Name = "Wysokosc_PZ"
        Me.SheetHeightColumn.ReadOnly = True
        Me.SheetHeightColumn.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.SheetHeightColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        'Orientacja
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Orientacja.DefaultCellStyle = DataGridViewCellStyle5
        resources.ApplyResources(Me.Orientacja, "Orientacja")
        Me.Orientacja.Name = "Orientacja"
        Me.Orientacja.ReadOnly = True
        Me.Orientacja.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Orientacja.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        'UKolumn
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.UKolumn.DefaultCellStyle = DataGridViewCellStyle6
        resources.ApplyResources(Me.UKolumn, "UKolumn")
        Me.UKolumn.Name = "UKolumn"
        Me.UKolumn.ReadOnly = True
        Me.UKolumn.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.UKolumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        'UWierszy
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.UWierszy.DefaultCellStyle = DataGridViewCellStyle7
        resources.ApplyResources(Me.UWierszy, "UWierszy")
        Me.UWierszy.Name = "UWierszy"
        Me.UWierszy.ReadOnly = True
        Me.UWierszy.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.UWierszy.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        'UsageCountColumn
        Me.UsageCountColumn.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.ColumnHeader
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.UsageCountColumn.DefaultCellStyle = DataGridViewCellStyle8
        resources.ApplyResources(Me.UsageCountColumn, "RUzytkow")
        Me.UsageCountColumn.Name = "RUzytkow"
        Me.UsageCountColumn.ReadOnly = True
        Me.UsageCountColumn.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.UsageCountColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        'PoziomoOver
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.PoziomoOver.DefaultCellStyle = DataGridViewCellStyle9
        resources.ApplyResources(Me.PoziomoOver, "PoziomoOver")
        Me.PoziomoOver.Name = "PoziomoOver"
        Me.PoziomoOver.ReadOnly = True
        Me.PoziomoOver.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.PoziomoOver.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        'PionowoOver
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.PionowoOver.DefaultCellStyle = DataGridViewCellStyle10
        resources.ApplyResources(Me.PionowoOver, "PionowoOver")
        Me.PionowoOver.Name = "PionowoOver"
        Me.PionowoOver.ReadOnly = True
        Me.PionowoOver.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.PionowoOver.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        'Wykorzystanie
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Wykorzystanie.DefaultCellStyle = DataGridViewCellStyle11
        resources.ApplyResources(Me.Wykorzystanie, "Wykorzystanie")
        Me.Wykorzystanie.Name = "Wykorzystanie"
        Me.Wykorzystanie.ReadOnly = True
        Me.Wykorzystanie.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        'HintLabel
        resources.ApplyResources(Me.HintLabel, "L2")
        Me.HintLabel.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.HintLabel.ForeColor = System.Drawing.Color.Black
        Me.HintLabel.Name = "L2"
        Me.HintLabel.SingleLineColor = System.Drawing.Color.Black
        Me.HintLabel.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.HintLabel.TextLineAlignment = System.Drawing.StringAlignment.Near
        Me.HintLabel.WordWrap = True
        'btn_Anuluj
        Me.btn_Anuluj.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btn_Anuluj.BackColor = System.Drawing.Color.Transparent
        Me.btn_Anuluj.Checked = True
        Me.btn_Anuluj.ColorTable = DevComponents.DotNetBar.eButtonColor.Office2007WithBackground
        Me.btn_Anuluj.DialogResult = System.Windows.Forms.DialogResult.Cancel
        resources.ApplyResources(Me.btn_Anuluj, "btn_Anuluj")
        Me.btn_Anuluj.Name = "btn_Anuluj"
        Me.btn_Anuluj.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        'Button_Wybierz
        Me.Button_Wybierz.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.Button_Wybierz.BackColor = System.Drawing.Color.Transparent
        Me.Button_Wybierz.Checked = True
        Me.Button_Wybierz.ColorTable = DevComponents.DotNetBar.eButtonColor.Office2007WithBackground
        resources.ApplyResources(Me.Button_Wybierz, "Button_Wybierz")
        Me.Button_Wybierz.Name = "Button_Wybierz"
        Me.Button_Wybierz.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        'GP_ZnacznikiNetto
        Me.GP_ZnacznikiNetto.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(242, Byte), Integer))
        Me.GP_ZnacznikiNetto.CanvasColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(242, Byte), Integer))
        Me.GP_ZnacznikiNetto.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.GP_ZnacznikiNetto.Controls.Add(Me.TableLayoutPanel1)
        Me.GP_ZnacznikiNetto.DisabledBackColor = System.Drawing.Color.Empty
        resources.ApplyResources(Me.GP_ZnacznikiNetto, "GP_ZnacznikiNetto")
        Me.GP_ZnacznikiNetto.DrawTitleBox = False
        Me.GP_ZnacznikiNetto.Name = "GP_ZnacznikiNetto"
        Me.GP_ZnacznikiNetto.Style.BackColorGradientAngle = 90
        Me.GP_ZnacznikiNetto.Style.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GP_ZnacznikiNetto.Style.BorderBottomWidth = 1
        Me.GP_ZnacznikiNetto.Style.BorderColor = System.Drawing.Color.Gray
        Me.GP_ZnacznikiNetto.Style.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GP_ZnacznikiNetto.Style.BorderLeftWidth = 1
        Me.GP_ZnacznikiNetto.Style.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GP_ZnacznikiNetto.Style.BorderRightWidth = 1
        Me.GP_ZnacznikiNetto.Style.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GP_ZnacznikiNetto.Style.BorderTopWidth = 1
        Me.GP_ZnacznikiNetto.Style.CornerDiameter = 4
        Me.GP_ZnacznikiNetto.Style.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.GP_ZnacznikiNetto.Style.TextAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Center
        Me.GP_ZnacznikiNetto.Style.TextColor = System.Drawing.Color.Gray
        Me.GP_ZnacznikiNetto.Style.TextLineAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Near
        Me.GP_ZnacznikiNetto.StyleMouseDown.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.GP_ZnacznikiNetto.StyleMouseOver.BorderColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(130, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.GP_ZnacznikiNetto.StyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square
        'TableLayoutPanel1
        resources.ApplyResources(Me.TableLayoutPanel1, "TableLayoutPanel1")
        Me.TableLayoutPanel1.Controls.Add(Me.GripLabel, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.GripInput, 2, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.IgnoreSwitch, 3, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        'GripLabel
        resources.ApplyResources(Me.GripLabel, "L1")
        Me.GripLabel.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.GripLabel.ForeColor = System.Drawing.Color.Black
        Me.GripLabel.Name = "L1"
        Me.GripLabel.TextAlignment = System.Drawing.StringAlignment.Far
        'GripInput
        Me.GripInput.BackgroundStyle.Class = StringTable.StringTable.LookupString(58450)
        Me.GripInput.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.GripInput.ButtonFreeText.Shortcut = DevComponents.DotNetBar.eShortcut.F2
        Me.GripInput.DataBindings.Add(New System.Windows.Forms.Binding("Value", My.MySettings.Default, "Chwyt", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        resources.ApplyResources(Me.GripInput, "NUD_Chwyt")
        Me.GripInput.MinValue = 0
        Me.GripInput.Name = "NUD_Chwyt"
        Me.GripInput.ShowUpDown = True
        Me.GripInput.Value = My.MySettings.Default.Chwyt
        'IgnoreSwitch
        Me.IgnoreSwitch.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.IgnoreSwitch.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.IgnoreSwitch, "sb_NieUwzgledniaj")
        Me.IgnoreSwitch.Name = "sb_NieUwzgledniaj"
        Me.IgnoreSwitch.ReadOnlyMarkerColor = System.Drawing.Color.Empty
        Me.IgnoreSwitch.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.IgnoreSwitch.SwitchWidth = 14
        'TableLayoutPanel2
        resources.ApplyResources(Me.TableLayoutPanel2, "TableLayoutPanel2")
        Me.TableLayoutPanel2.Controls.Add(Me.TableLayoutPanel3, 0, 3)
        Me.TableLayoutPanel2.Controls.Add(Me.GP_ZnacznikiNetto, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.DataGridView_RozmiescWstepnie, 0, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.HintLabel, 0, 2)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        'TableLayoutPanel3
        resources.ApplyResources(Me.TableLayoutPanel3, "TableLayoutPanel3")
        Me.TableLayoutPanel3.Controls.Add(Me.btn_Anuluj, 0, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.Button_Wybierz, 1, 0)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        'Form_RozmiescWstepnie
        Me.AcceptButton = Me.Button_Wybierz
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoValidate = System.Windows.Forms.AutoValidate.Disable
        Me.BackColor = System.Drawing.Color.White
        Me.BottomLeftCornerSize = 0
        Me.BottomRightCornerSize = 0
        Me.CancelButton = Me.btn_Anuluj
        Me.CaptionFont = New System.Drawing.Font(StringTable.StringTable.LookupString(37532), 9.0!)
        Me.Controls.Add(Me.TableLayoutPanel2)
        Me.DoubleBuffered = True
        Me.EnableGlass = True
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "StyleManagerControlled1"
        Me.ShowInTaskbar = False
        Me.TopLeftCornerSize = 0
        Me.TopRightCornerSize = 0
        CType(Me.DataGridView_RozmiescWstepnie, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GP_ZnacznikiNetto.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        CType(Me.GripInput, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents DataGridView_RozmiescWstepnie As DataGridView
    Friend WithEvents GP_ZnacznikiNetto As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents Button_Wybierz As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btn_Anuluj As DevComponents.DotNetBar.ButtonX
    Friend WithEvents HintLabel As DevComponents.DotNetBar.LabelX
    Friend WithEvents GripLabel As DevComponents.DotNetBar.LabelX
    Friend WithEvents GripInput As DevComponents.Editors.IntegerInput
    Friend WithEvents TableLayoutPanel1 As TableLayoutPanel
    Friend WithEvents TableLayoutPanel2 As TableLayoutPanel
    Friend WithEvents TableLayoutPanel3 As TableLayoutPanel
    Friend WithEvents IgnoreSwitch As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents NameColumn As DataGridViewTextBoxColumn
    Friend WithEvents Szerokosc As DataGridViewTextBoxColumn
    Friend WithEvents HeightColumn As DataGridViewTextBoxColumn
    Friend WithEvents Szerokosc_PZ As DataGridViewTextBoxColumn
    Friend WithEvents SheetHeightColumn As DataGridViewTextBoxColumn
    Friend WithEvents Orientacja As DataGridViewTextBoxColumn
    Friend WithEvents UKolumn As DataGridViewTextBoxColumn
    Friend WithEvents UWierszy As DataGridViewTextBoxColumn
    Friend WithEvents UsageCountColumn As DataGridViewTextBoxColumn
    Friend WithEvents PoziomoOver As DataGridViewTextBoxColumn
    Friend WithEvents PionowoOver As DataGridViewTextBoxColumn
    Friend WithEvents Wykorzystanie As DataGridViewTextBoxColumn
End Class
End Namespace
