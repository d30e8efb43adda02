Namespace Prinera
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_NiepelneSkladki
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form_NiepelneSkladki))
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.rs1 = New DevComponents.DotNetBar.Controls.RangeSlider()
        Me.rs2 = New DevComponents.DotNetBar.Controls.RangeSlider()
        Me.l1 = New System.Windows.Forms.Label()
        Me.rs3 = New DevComponents.DotNetBar.Controls.RangeSlider()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.pn8 = New DevComponents.DotNetBar.LabelX()
        Me.pn7 = New DevComponents.DotNetBar.LabelX()
        Me.pn6 = New DevComponents.DotNetBar.LabelX()
        Me.pn5 = New DevComponents.DotNetBar.LabelX()
        Me.pn4 = New DevComponents.DotNetBar.LabelX()
        Me.pn3 = New DevComponents.DotNetBar.LabelX()
        Me.pn2 = New DevComponents.DotNetBar.LabelX()
        Me.pn1 = New DevComponents.DotNetBar.LabelX()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.nud8 = New System.Windows.Forms.NumericUpDown()
        Me.nud7 = New System.Windows.Forms.NumericUpDown()
        Me.nud6 = New System.Windows.Forms.NumericUpDown()
        Me.nud5 = New System.Windows.Forms.NumericUpDown()
        Me.nud4 = New System.Windows.Forms.NumericUpDown()
        Me.nud3 = New System.Windows.Forms.NumericUpDown()
        Me.l3 = New System.Windows.Forms.Label()
        Me.l2 = New System.Windows.Forms.Label()
        Me.sb1 = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.sb2 = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.nud1 = New System.Windows.Forms.NumericUpDown()
        Me.nud2 = New System.Windows.Forms.NumericUpDown()
        Me.sb3 = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.sb4 = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.sb5 = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.sb6 = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.sb7 = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.sb8 = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.rs4 = New DevComponents.DotNetBar.Controls.RangeSlider()
        Me.rs5 = New DevComponents.DotNetBar.Controls.RangeSlider()
        Me.rs6 = New DevComponents.DotNetBar.Controls.RangeSlider()
        Me.rs7 = New DevComponents.DotNetBar.Controls.RangeSlider()
        Me.rs8 = New DevComponents.DotNetBar.Controls.RangeSlider()
        Me.l4 = New System.Windows.Forms.Label()
        Me.l5 = New System.Windows.Forms.Label()
        Me.l6 = New System.Windows.Forms.Label()
        Me.l7 = New System.Windows.Forms.Label()
        Me.l8 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.l13 = New System.Windows.Forms.Label()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.l16 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.l9 = New System.Windows.Forms.Label()
        Me.l15 = New System.Windows.Forms.Label()
        Me.l20 = New System.Windows.Forms.Label()
        Me.l12 = New System.Windows.Forms.Label()
        Me.l19 = New System.Windows.Forms.Label()
        Me.l18 = New System.Windows.Forms.Label()
        Me.l11 = New System.Windows.Forms.Label()
        Me.l10 = New System.Windows.Forms.Label()
        Me.l17 = New System.Windows.Forms.Label()
        Me.DGW_RozkladSkladek = New System.Windows.Forms.DataGridView()
        Me.GroupPanel1 = New DevComponents.DotNetBar.Controls.GroupPanel()
        Me.GroupPanel2 = New DevComponents.DotNetBar.Controls.GroupPanel()
        Me.GroupPanel3 = New DevComponents.DotNetBar.Controls.GroupPanel()
        Me.ButtonX_OK = New DevComponents.DotNetBar.ButtonX()
        Me.ButtonX_Anuluj = New DevComponents.DotNetBar.ButtonX()
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.nud8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nud7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nud6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nud5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nud4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nud3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nud1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nud2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel2.SuspendLayout()
        CType(Me.DGW_RozkladSkladek, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupPanel1.SuspendLayout()
        Me.GroupPanel2.SuspendLayout()
        Me.GroupPanel3.SuspendLayout()
        Me.SuspendLayout()
        '
        'rs1
        '
        Me.rs1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        resources.ApplyResources(Me.rs1, "rs1")
        Me.rs1.FocusCuesEnabled = False
        Me.rs1.Maximum = 124
        Me.rs1.MinimumAbsoluteRange = 4
        Me.rs1.Name = "rs1"
        Me.rs1.RangeButtonSize = New System.Drawing.Size(10, 10)
        Me.rs1.RangeLineHeight = 6
        Me.rs1.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.rs1.TicksStep = 4
        Me.rs1.Value = New DevComponents.DotNetBar.RangeValue(0, 124)
        '
        'rs2
        '
        Me.rs2.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        resources.ApplyResources(Me.rs2, "rs2")
        Me.rs2.FocusCuesEnabled = False
        Me.rs2.Maximum = 124
        Me.rs2.MinimumAbsoluteRange = 4
        Me.rs2.Name = "rs2"
        Me.rs2.RangeButtonSize = New System.Drawing.Size(10, 10)
        Me.rs2.RangeLineHeight = 6
        Me.rs2.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.rs2.TicksStep = 4
        Me.rs2.Value = New DevComponents.DotNetBar.RangeValue(0, 124)
        '
        'l1
        '
        resources.ApplyResources(Me.l1, "l1")
        Me.l1.Name = "l1"
        '
        'rs3
        '
        Me.rs3.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        resources.ApplyResources(Me.rs3, "rs3")
        Me.rs3.FocusCuesEnabled = False
        Me.rs3.Maximum = 124
        Me.rs3.MinimumAbsoluteRange = 4
        Me.rs3.Name = "rs3"
        Me.rs3.RangeButtonSize = New System.Drawing.Size(10, 10)
        Me.rs3.RangeLineHeight = 6
        Me.rs3.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.rs3.TicksStep = 4
        Me.rs3.Value = New DevComponents.DotNetBar.RangeValue(0, 64)
        '
        'TableLayoutPanel1
        '
        resources.ApplyResources(Me.TableLayoutPanel1, "TableLayoutPanel1")
        Me.TableLayoutPanel1.Controls.Add(Me.pn8, 3, 8)
        Me.TableLayoutPanel1.Controls.Add(Me.pn7, 3, 7)
        Me.TableLayoutPanel1.Controls.Add(Me.pn6, 3, 6)
        Me.TableLayoutPanel1.Controls.Add(Me.pn5, 3, 5)
        Me.TableLayoutPanel1.Controls.Add(Me.pn4, 3, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.pn3, 3, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.pn2, 3, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.pn1, 3, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Label10, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Label11, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Label13, 4, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.nud8, 4, 8)
        Me.TableLayoutPanel1.Controls.Add(Me.nud7, 4, 7)
        Me.TableLayoutPanel1.Controls.Add(Me.nud6, 4, 6)
        Me.TableLayoutPanel1.Controls.Add(Me.nud5, 4, 5)
        Me.TableLayoutPanel1.Controls.Add(Me.nud4, 4, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.nud3, 4, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.l3, 2, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.l2, 2, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.rs3, 1, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.sb1, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.sb2, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.rs2, 1, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.l1, 2, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.rs1, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.nud1, 4, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.nud2, 4, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.sb3, 0, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.sb4, 0, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.sb5, 0, 5)
        Me.TableLayoutPanel1.Controls.Add(Me.sb6, 0, 6)
        Me.TableLayoutPanel1.Controls.Add(Me.sb7, 0, 7)
        Me.TableLayoutPanel1.Controls.Add(Me.sb8, 0, 8)
        Me.TableLayoutPanel1.Controls.Add(Me.rs4, 1, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.rs5, 1, 5)
        Me.TableLayoutPanel1.Controls.Add(Me.rs6, 1, 6)
        Me.TableLayoutPanel1.Controls.Add(Me.rs7, 1, 7)
        Me.TableLayoutPanel1.Controls.Add(Me.rs8, 1, 8)
        Me.TableLayoutPanel1.Controls.Add(Me.l4, 2, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.l5, 2, 5)
        Me.TableLayoutPanel1.Controls.Add(Me.l6, 2, 6)
        Me.TableLayoutPanel1.Controls.Add(Me.l7, 2, 7)
        Me.TableLayoutPanel1.Controls.Add(Me.l8, 2, 8)
        Me.TableLayoutPanel1.Controls.Add(Me.Label12, 3, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        '
        'pn8
        '
        Me.pn8.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        resources.ApplyResources(Me.pn8, "pn8")
        Me.pn8.Name = "pn8"
        '
        'pn7
        '
        Me.pn7.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        resources.ApplyResources(Me.pn7, "pn7")
        Me.pn7.Name = "pn7"
        '
        'pn6
        '
        Me.pn6.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        resources.ApplyResources(Me.pn6, "pn6")
        Me.pn6.Name = "pn6"
        '
        'pn5
        '
        Me.pn5.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        resources.ApplyResources(Me.pn5, "pn5")
        Me.pn5.Name = "pn5"
        '
        'pn4
        '
        Me.pn4.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        resources.ApplyResources(Me.pn4, "pn4")
        Me.pn4.Name = "pn4"
        '
        'pn3
        '
        Me.pn3.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        resources.ApplyResources(Me.pn3, "pn3")
        Me.pn3.Name = "pn3"
        '
        'pn2
        '
        Me.pn2.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        resources.ApplyResources(Me.pn2, "pn2")
        Me.pn2.Name = "pn2"
        '
        'pn1
        '
        Me.pn1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        resources.ApplyResources(Me.pn1, "pn1")
        Me.pn1.Name = "pn1"
        '
        'Label10
        '
        resources.ApplyResources(Me.Label10, "Label10")
        Me.Label10.ForeColor = System.Drawing.Color.Gray
        Me.Label10.Name = "Label10"
        '
        'Label11
        '
        resources.ApplyResources(Me.Label11, "Label11")
        Me.Label11.ForeColor = System.Drawing.Color.Gray
        Me.Label11.Name = "Label11"
        '
        'Label13
        '
        resources.ApplyResources(Me.Label13, "Label13")
        Me.Label13.ForeColor = System.Drawing.Color.Gray
        Me.Label13.Name = "Label13"
        '
        'nud8
        '
        resources.ApplyResources(Me.nud8, "nud8")
        Me.nud8.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nud8.Name = "nud8"
        Me.nud8.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'nud7
        '
        resources.ApplyResources(Me.nud7, "nud7")
        Me.nud7.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nud7.Name = "nud7"
        Me.nud7.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'nud6
        '
        resources.ApplyResources(Me.nud6, "nud6")
        Me.nud6.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nud6.Name = "nud6"
        Me.nud6.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'nud5
        '
        resources.ApplyResources(Me.nud5, "nud5")
        Me.nud5.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nud5.Name = "nud5"
        Me.nud5.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'nud4
        '
        resources.ApplyResources(Me.nud4, "nud4")
        Me.nud4.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nud4.Name = "nud4"
        Me.nud4.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'nud3
        '
        resources.ApplyResources(Me.nud3, "nud3")
        Me.nud3.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nud3.Name = "nud3"
        Me.nud3.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'l3
        '
        resources.ApplyResources(Me.l3, "l3")
        Me.l3.Name = "l3"
        '
        'l2
        '
        resources.ApplyResources(Me.l2, "l2")
        Me.l2.Name = "l2"
        '
        'sb1
        '
        Me.sb1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.sb1.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.sb1, "sb1")
        Me.sb1.IsReadOnly = True
        Me.sb1.Name = "sb1"
        Me.sb1.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.sb1.SwitchWidth = 14
        Me.sb1.Value = True
        Me.sb1.ValueObject = "1"
        '
        'sb2
        '
        Me.sb2.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.sb2.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.sb2, "sb2")
        Me.sb2.Name = "sb2"
        Me.sb2.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.sb2.SwitchWidth = 14
        '
        'nud1
        '
        resources.ApplyResources(Me.nud1, "nud1")
        Me.nud1.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nud1.Name = "nud1"
        Me.nud1.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'nud2
        '
        resources.ApplyResources(Me.nud2, "nud2")
        Me.nud2.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nud2.Name = "nud2"
        Me.nud2.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'sb3
        '
        Me.sb3.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.sb3.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.sb3, "sb3")
        Me.sb3.Name = "sb3"
        Me.sb3.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.sb3.SwitchWidth = 14
        '
        'sb4
        '
        Me.sb4.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.sb4.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.sb4, "sb4")
        Me.sb4.Name = "sb4"
        Me.sb4.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.sb4.SwitchWidth = 14
        '
        'sb5
        '
        Me.sb5.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.sb5.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.sb5, "sb5")
        Me.sb5.Name = "sb5"
        Me.sb5.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.sb5.SwitchWidth = 14
        '
        'sb6
        '
        Me.sb6.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.sb6.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.sb6, "sb6")
        Me.sb6.Name = "sb6"
        Me.sb6.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.sb6.SwitchWidth = 14
        '
        'sb7
        '
        Me.sb7.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.sb7.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.sb7, "sb7")
        Me.sb7.Name = "sb7"
        Me.sb7.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.sb7.SwitchWidth = 14
        '
        'sb8
        '
        Me.sb8.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.sb8.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.sb8, "sb8")
        Me.sb8.Name = "sb8"
        Me.sb8.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.sb8.SwitchWidth = 14
        '
        'rs4
        '
        Me.rs4.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        resources.ApplyResources(Me.rs4, "rs4")
        Me.rs4.FocusCuesEnabled = False
        Me.rs4.Maximum = 124
        Me.rs4.MinimumAbsoluteRange = 4
        Me.rs4.Name = "rs4"
        Me.rs4.RangeButtonSize = New System.Drawing.Size(10, 10)
        Me.rs4.RangeLineHeight = 6
        Me.rs4.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.rs4.TicksStep = 4
        Me.rs4.Value = New DevComponents.DotNetBar.RangeValue(0, 100)
        '
        'rs5
        '
        Me.rs5.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        resources.ApplyResources(Me.rs5, "rs5")
        Me.rs5.FocusCuesEnabled = False
        Me.rs5.Maximum = 124
        Me.rs5.MinimumAbsoluteRange = 4
        Me.rs5.Name = "rs5"
        Me.rs5.RangeButtonSize = New System.Drawing.Size(10, 10)
        Me.rs5.RangeLineHeight = 6
        Me.rs5.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.rs5.TicksStep = 4
        Me.rs5.Value = New DevComponents.DotNetBar.RangeValue(0, 124)
        '
        'rs6
        '
        Me.rs6.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        resources.ApplyResources(Me.rs6, "rs6")
        Me.rs6.FocusCuesEnabled = False
        Me.rs6.Maximum = 124
        Me.rs6.MinimumAbsoluteRange = 4
        Me.rs6.Name = "rs6"
        Me.rs6.RangeButtonSize = New System.Drawing.Size(10, 10)
        Me.rs6.RangeLineHeight = 6
        Me.rs6.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.rs6.TicksStep = 4
        Me.rs6.Value = New DevComponents.DotNetBar.RangeValue(0, 124)
        '
        'rs7
        '
        Me.rs7.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        resources.ApplyResources(Me.rs7, "rs7")
        Me.rs7.FocusCuesEnabled = False
        Me.rs7.Maximum = 124
        Me.rs7.MinimumAbsoluteRange = 4
        Me.rs7.Name = "rs7"
        Me.rs7.RangeButtonSize = New System.Drawing.Size(10, 10)
        Me.rs7.RangeLineHeight = 6
        Me.rs7.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.rs7.TicksStep = 4
        Me.rs7.Value = New DevComponents.DotNetBar.RangeValue(0, 124)
        '
        'rs8
        '
        Me.rs8.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        resources.ApplyResources(Me.rs8, "rs8")
        Me.rs8.FocusCuesEnabled = False
        Me.rs8.Maximum = 124
        Me.rs8.MinimumAbsoluteRange = 4
        Me.rs8.Name = "rs8"
        Me.rs8.RangeButtonSize = New System.Drawing.Size(10, 10)
        Me.rs8.RangeLineHeight = 6
        Me.rs8.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.rs8.TicksStep = 4
        Me.rs8.Value = New DevComponents.DotNetBar.RangeValue(0, 124)
        '
        'l4
        '
        resources.ApplyResources(Me.l4, "l4")
        Me.l4.Name = "l4"
        '
        'l5
        '
        resources.ApplyResources(Me.l5, "l5")
        Me.l5.Name = "l5"
        '
        'l6
        '
        resources.ApplyResources(Me.l6, "l6")
        Me.l6.Name = "l6"
        '
        'l7
        '
        resources.ApplyResources(Me.l7, "l7")
        Me.l7.Name = "l7"
        '
        'l8
        '
        resources.ApplyResources(Me.l8, "l8")
        Me.l8.Name = "l8"
        '
        'Label12
        '
        resources.ApplyResources(Me.Label12, "Label12")
        Me.Label12.ForeColor = System.Drawing.Color.Gray
        Me.Label12.Name = "Label12"
        '
        'l13
        '
        resources.ApplyResources(Me.l13, "l13")
        Me.l13.Name = "l13"
        '
        'TableLayoutPanel2
        '
        resources.ApplyResources(Me.TableLayoutPanel2, "TableLayoutPanel2")
        Me.TableLayoutPanel2.Controls.Add(Me.l16, 2, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.Label2, 1, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.l9, 1, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.l15, 2, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.l13, 4, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.l20, 5, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.l12, 4, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.l19, 5, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.l18, 5, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.l11, 4, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.l10, 1, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.l17, 2, 2)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        '
        'l16
        '
        resources.ApplyResources(Me.l16, "l16")
        Me.l16.Name = "l16"
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'l9
        '
        resources.ApplyResources(Me.l9, "l9")
        Me.l9.Name = "l9"
        '
        'l15
        '
        resources.ApplyResources(Me.l15, "l15")
        Me.l15.Name = "l15"
        '
        'l20
        '
        resources.ApplyResources(Me.l20, "l20")
        Me.l20.Name = "l20"
        '
        'l12
        '
        resources.ApplyResources(Me.l12, "l12")
        Me.l12.Name = "l12"
        '
        'l19
        '
        resources.ApplyResources(Me.l19, "l19")
        Me.l19.Name = "l19"
        '
        'l18
        '
        resources.ApplyResources(Me.l18, "l18")
        Me.l18.Name = "l18"
        '
        'l11
        '
        resources.ApplyResources(Me.l11, "l11")
        Me.l11.Name = "l11"
        '
        'l10
        '
        resources.ApplyResources(Me.l10, "l10")
        Me.l10.Name = "l10"
        '
        'l17
        '
        resources.ApplyResources(Me.l17, "l17")
        Me.l17.Name = "l17"
        '
        'DGW_RozkladSkladek
        '
        Me.DGW_RozkladSkladek.AllowUserToAddRows = False
        Me.DGW_RozkladSkladek.AllowUserToDeleteRows = False
        Me.DGW_RozkladSkladek.AllowUserToResizeColumns = False
        Me.DGW_RozkladSkladek.AllowUserToResizeRows = False
        DataGridViewCellStyle4.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle4.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.Color.White
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.Color.Black
        Me.DGW_RozkladSkladek.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle4
        Me.DGW_RozkladSkladek.BackgroundColor = System.Drawing.Color.White
        Me.DGW_RozkladSkladek.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.DGW_RozkladSkladek.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.Disable
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle5.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        DataGridViewCellStyle5.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.Color.White
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DGW_RozkladSkladek.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle5
        Me.DGW_RozkladSkladek.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        resources.ApplyResources(Me.DGW_RozkladSkladek, "DGW_RozkladSkladek")
        Me.DGW_RozkladSkladek.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.DGW_RozkladSkladek.MultiSelect = False
        Me.DGW_RozkladSkladek.Name = "DGW_RozkladSkladek"
        Me.DGW_RozkladSkladek.RowHeadersVisible = False
        Me.DGW_RozkladSkladek.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.AutoSizeToDisplayedHeaders
        Me.DGW_RozkladSkladek.RowTemplate.DefaultCellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DGW_RozkladSkladek.RowTemplate.DefaultCellStyle.BackColor = System.Drawing.Color.White
        Me.DGW_RozkladSkladek.RowTemplate.DefaultCellStyle.ForeColor = System.Drawing.Color.Black
        Me.DGW_RozkladSkladek.RowTemplate.DefaultCellStyle.SelectionBackColor = System.Drawing.Color.White
        Me.DGW_RozkladSkladek.RowTemplate.DefaultCellStyle.SelectionForeColor = System.Drawing.Color.Black
        Me.DGW_RozkladSkladek.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.DGW_RozkladSkladek.ShowCellErrors = False
        Me.DGW_RozkladSkladek.ShowCellToolTips = False
        Me.DGW_RozkladSkladek.ShowEditingIcon = False
        Me.DGW_RozkladSkladek.StandardTab = True
        Me.DGW_RozkladSkladek.TabStop = False
        '
        'GroupPanel1
        '
        resources.ApplyResources(Me.GroupPanel1, "GroupPanel1")
        Me.GroupPanel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(45, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(48, Byte), Integer))
        Me.GroupPanel1.CanvasColor = System.Drawing.Color.FromArgb(CType(CType(45, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(48, Byte), Integer))
        Me.GroupPanel1.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.GroupPanel1.Controls.Add(Me.TableLayoutPanel2)
        Me.GroupPanel1.DisabledBackColor = System.Drawing.Color.Empty
        Me.GroupPanel1.DrawTitleBox = False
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
        'GroupPanel2
        '
        resources.ApplyResources(Me.GroupPanel2, "GroupPanel2")
        Me.GroupPanel2.BackColor = System.Drawing.Color.FromArgb(CType(CType(45, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(48, Byte), Integer))
        Me.GroupPanel2.CanvasColor = System.Drawing.Color.FromArgb(CType(CType(45, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(48, Byte), Integer))
        Me.GroupPanel2.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.GroupPanel2.Controls.Add(Me.TableLayoutPanel1)
        Me.GroupPanel2.DisabledBackColor = System.Drawing.Color.Empty
        Me.GroupPanel2.DrawTitleBox = False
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
        'GroupPanel3
        '
        resources.ApplyResources(Me.GroupPanel3, "GroupPanel3")
        Me.GroupPanel3.BackColor = System.Drawing.Color.FromArgb(CType(CType(45, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(48, Byte), Integer))
        Me.GroupPanel3.CanvasColor = System.Drawing.Color.FromArgb(CType(CType(45, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(48, Byte), Integer))
        Me.GroupPanel3.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.GroupPanel3.Controls.Add(Me.DGW_RozkladSkladek)
        Me.GroupPanel3.DisabledBackColor = System.Drawing.Color.Empty
        Me.GroupPanel3.DrawTitleBox = False
        Me.GroupPanel3.Name = "GroupPanel3"
        '
        '
        '
        Me.GroupPanel3.Style.BackColorGradientAngle = 90
        Me.GroupPanel3.Style.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GroupPanel3.Style.BorderBottomWidth = 1
        Me.GroupPanel3.Style.BorderColor = System.Drawing.Color.Gray
        Me.GroupPanel3.Style.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GroupPanel3.Style.BorderLeftWidth = 1
        Me.GroupPanel3.Style.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GroupPanel3.Style.BorderRightWidth = 1
        Me.GroupPanel3.Style.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GroupPanel3.Style.BorderTopWidth = 1
        Me.GroupPanel3.Style.CornerDiameter = 4
        Me.GroupPanel3.Style.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.GroupPanel3.Style.TextAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Center
        Me.GroupPanel3.Style.TextColor = System.Drawing.Color.Gray
        Me.GroupPanel3.Style.TextLineAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Near
        '
        '
        '
        Me.GroupPanel3.StyleMouseDown.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        '
        '
        Me.GroupPanel3.StyleMouseOver.BorderColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(130, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.GroupPanel3.StyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        'ButtonX_OK
        '
        Me.ButtonX_OK.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonX_OK.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueWithBackground
        resources.ApplyResources(Me.ButtonX_OK, "ButtonX_OK")
        Me.ButtonX_OK.Name = "ButtonX_OK"
        Me.ButtonX_OK.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        '
        'ButtonX_Anuluj
        '
        Me.ButtonX_Anuluj.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonX_Anuluj.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueWithBackground
        resources.ApplyResources(Me.ButtonX_Anuluj, "ButtonX_Anuluj")
        Me.ButtonX_Anuluj.Name = "ButtonX_Anuluj"
        Me.ButtonX_Anuluj.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        '
        'Form_NiepelneSkladki
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.White
        Me.BottomLeftCornerSize = 0
        Me.BottomRightCornerSize = 0
        Me.CaptionFont = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.ButtonX_Anuluj)
        Me.Controls.Add(Me.ButtonX_OK)
        Me.Controls.Add(Me.GroupPanel3)
        Me.Controls.Add(Me.GroupPanel2)
        Me.Controls.Add(Me.GroupPanel1)
        Me.DoubleBuffered = True
        Me.EnableGlass = True
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Form_NiepelneSkladki"
        Me.ShowInTaskbar = False
        Me.TopLeftCornerSize = 0
        Me.TopRightCornerSize = 0
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        CType(Me.nud8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nud7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nud6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nud5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nud4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nud3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nud1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nud2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        CType(Me.DGW_RozkladSkladek, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupPanel1.ResumeLayout(False)
        Me.GroupPanel2.ResumeLayout(False)
        Me.GroupPanel3.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents rs1 As DevComponents.DotNetBar.Controls.RangeSlider
    Friend WithEvents rs2 As DevComponents.DotNetBar.Controls.RangeSlider
    Friend WithEvents l1 As System.Windows.Forms.Label
    Friend WithEvents rs3 As DevComponents.DotNetBar.Controls.RangeSlider
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents sb1 As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents sb2 As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents rs4 As DevComponents.DotNetBar.Controls.RangeSlider
    Friend WithEvents rs5 As DevComponents.DotNetBar.Controls.RangeSlider
    Friend WithEvents rs6 As DevComponents.DotNetBar.Controls.RangeSlider
    Friend WithEvents nud8 As System.Windows.Forms.NumericUpDown
    Friend WithEvents nud7 As System.Windows.Forms.NumericUpDown
    Friend WithEvents nud6 As System.Windows.Forms.NumericUpDown
    Friend WithEvents nud5 As System.Windows.Forms.NumericUpDown
    Friend WithEvents nud4 As System.Windows.Forms.NumericUpDown
    Friend WithEvents nud3 As System.Windows.Forms.NumericUpDown
    Friend WithEvents l3 As System.Windows.Forms.Label
    Friend WithEvents l2 As System.Windows.Forms.Label
    Friend WithEvents nud1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents nud2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents sb3 As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents sb4 As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents sb5 As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents sb6 As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents sb7 As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents sb8 As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents rs7 As DevComponents.DotNetBar.Controls.RangeSlider
    Friend WithEvents rs8 As DevComponents.DotNetBar.Controls.RangeSlider
    Friend WithEvents l4 As System.Windows.Forms.Label
    Friend WithEvents l5 As System.Windows.Forms.Label
    Friend WithEvents l6 As System.Windows.Forms.Label
    Friend WithEvents l7 As System.Windows.Forms.Label
    Friend WithEvents l8 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents l13 As System.Windows.Forms.Label
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents l11 As System.Windows.Forms.Label
    Friend WithEvents l9 As System.Windows.Forms.Label
    Friend WithEvents l19 As System.Windows.Forms.Label
    Friend WithEvents l12 As System.Windows.Forms.Label
    Friend WithEvents l10 As System.Windows.Forms.Label
    Friend WithEvents l17 As System.Windows.Forms.Label
    Friend WithEvents l18 As System.Windows.Forms.Label
    Friend WithEvents l20 As System.Windows.Forms.Label
    Friend WithEvents l15 As System.Windows.Forms.Label
    Friend WithEvents l16 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents pn1 As DevComponents.DotNetBar.LabelX
    Friend WithEvents pn8 As DevComponents.DotNetBar.LabelX
    Friend WithEvents pn7 As DevComponents.DotNetBar.LabelX
    Friend WithEvents pn6 As DevComponents.DotNetBar.LabelX
    Friend WithEvents pn5 As DevComponents.DotNetBar.LabelX
    Friend WithEvents pn4 As DevComponents.DotNetBar.LabelX
    Friend WithEvents pn3 As DevComponents.DotNetBar.LabelX
    Friend WithEvents pn2 As DevComponents.DotNetBar.LabelX
    Friend WithEvents DGW_RozkladSkladek As System.Windows.Forms.DataGridView
    Friend WithEvents GroupPanel1 As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents GroupPanel2 As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents GroupPanel3 As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents ButtonX_OK As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ButtonX_Anuluj As DevComponents.DotNetBar.ButtonX
End Class
End Namespace
