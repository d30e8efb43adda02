Namespace Prinera
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Znaczniki_UCHIDA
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Znaczniki_UCHIDA))
        Me.PositionLabel = New DevComponents.DotNetBar.LabelX()
        Me.PositionPanel = New System.Windows.Forms.TableLayoutPanel()
        Me.nud_OdstepKolumny = New System.Windows.Forms.NumericUpDown()
        Me.nud_OdstepWiersze = New System.Windows.Forms.NumericUpDown()
        Me.ColumnOffsetLabel = New DevComponents.DotNetBar.LabelX()
        Me.ElementDefinitionLabel = New DevComponents.DotNetBar.LabelX()
        Me.SB_RysujElement = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.ElementNumberLabel = New DevComponents.DotNetBar.LabelX()
        Me.HorizontalSwitch1 = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.HorizontalSwitch = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.HorizontalSwitch2 = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.HorizontalSwitchPanel = New System.Windows.Forms.TableLayoutPanel()
        Me.VerticalSwitchPanel = New System.Windows.Forms.TableLayoutPanel()
        Me.VerticalSwitch1 = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.VerticalSwitch2 = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.VerticalSwitch = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.HorizontalSpinPanel = New System.Windows.Forms.TableLayoutPanel()
        Me.nud_H1 = New System.Windows.Forms.NumericUpDown()
        Me.nud_H = New System.Windows.Forms.NumericUpDown()
        Me.nud_H2 = New System.Windows.Forms.NumericUpDown()
        Me.VerticalSpinPanel = New System.Windows.Forms.TableLayoutPanel()
        Me.nud_V1 = New System.Windows.Forms.NumericUpDown()
        Me.nud_V = New System.Windows.Forms.NumericUpDown()
        Me.nud_V2 = New System.Windows.Forms.NumericUpDown()
        Me.HorizontalCheckPanel = New System.Windows.Forms.TableLayoutPanel()
        Me.HorizontalCheck2 = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.HorizontalCheck1 = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.ThirdColumnPanel = New System.Windows.Forms.TableLayoutPanel()
        Me.HorizontalGroupPanel = New System.Windows.Forms.TableLayoutPanel()
        Me.VerticalGroupPanel = New System.Windows.Forms.TableLayoutPanel()
        Me.tlp_DefinicjaElementu = New System.Windows.Forms.TableLayoutPanel()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.SB_Wycentrowany = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.ValueHintLabel = New DevComponents.DotNetBar.LabelX()
        Me.SB_ElementNr2 = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.MainLayoutPanel = New System.Windows.Forms.TableLayoutPanel()
        Me.OffsetGroupPanel = New DevComponents.DotNetBar.Controls.GroupPanel()
        Me.MarkNameTextBox = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.ExpandablePanel1 = New DevComponents.DotNetBar.ExpandablePanel()
        Me.ExpandablePanel2 = New DevComponents.DotNetBar.ExpandablePanel()
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel()
        Me.SB_RysujNaObuStronachArkusza = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.TableLayoutPanel4 = New System.Windows.Forms.TableLayoutPanel()
        Me.btn_OK = New DevComponents.DotNetBar.ButtonX()
        Me.GroupPanel1 = New DevComponents.DotNetBar.Controls.GroupPanel()
        Me.TagButtonsPanel = New System.Windows.Forms.TableLayoutPanel()
        Me.btn_dz5 = New DevComponents.DotNetBar.ButtonX()
        Me.btn_dz1 = New DevComponents.DotNetBar.ButtonX()
        Me.btn_dz2 = New DevComponents.DotNetBar.ButtonX()
        Me.btn_dz3 = New DevComponents.DotNetBar.ButtonX()
        Me.btn_dz4 = New DevComponents.DotNetBar.ButtonX()
        Me.sb_UCHIDA = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.ButtonX1 = New DevComponents.DotNetBar.ButtonX()
        Me.ButtonX_OK = New DevComponents.DotNetBar.ButtonX()
        Me.btn_ZapiszDomyslne = New DevComponents.DotNetBar.ButtonItem()
        Me.PositionPanel.SuspendLayout()
        CType(Me.nud_OdstepKolumny, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nud_OdstepWiersze, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.HorizontalSwitchPanel.SuspendLayout()
        Me.VerticalSwitchPanel.SuspendLayout()
        Me.HorizontalSpinPanel.SuspendLayout()
        CType(Me.nud_H1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nud_H, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nud_H2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.VerticalSpinPanel.SuspendLayout()
        CType(Me.nud_V1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nud_V, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nud_V2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.HorizontalCheckPanel.SuspendLayout()
        Me.HorizontalGroupPanel.SuspendLayout()
        Me.VerticalGroupPanel.SuspendLayout()
        Me.tlp_DefinicjaElementu.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MainLayoutPanel.SuspendLayout()
        Me.OffsetGroupPanel.SuspendLayout()
        Me.ExpandablePanel1.SuspendLayout()
        Me.ExpandablePanel2.SuspendLayout()
        Me.TableLayoutPanel3.SuspendLayout()
        Me.TableLayoutPanel4.SuspendLayout()
        Me.GroupPanel1.SuspendLayout()
        Me.TagButtonsPanel.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'PositionLabel
        '
        resources.ApplyResources(Me.PositionLabel, "L20")
        Me.PositionLabel.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.PositionLabel.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.PositionLabel.ForeColor = System.Drawing.Color.Black
        Me.PositionLabel.Name = "L20"
        Me.PositionLabel.SingleLineColor = System.Drawing.Color.DimGray
        Me.PositionLabel.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.PositionLabel.TextAlignment = System.Drawing.StringAlignment.Far
        Me.PositionLabel.TextLineAlignment = System.Drawing.StringAlignment.Near
        '
        'PositionPanel
        '
        resources.ApplyResources(Me.PositionPanel, "tlp2")
        Me.PositionPanel.Controls.Add(Me.nud_OdstepKolumny, 2, 0)
        Me.PositionPanel.Controls.Add(Me.PositionLabel, 1, 0)
        Me.PositionPanel.Controls.Add(Me.nud_OdstepWiersze, 4, 0)
        Me.PositionPanel.Controls.Add(Me.ColumnOffsetLabel, 3, 0)
        Me.PositionPanel.Name = "tlp2"
        '
        'nud_OdstepKolumny
        '
        resources.ApplyResources(Me.nud_OdstepKolumny, "nud_OdstepKolumny")
        Me.nud_OdstepKolumny.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.nud_OdstepKolumny.Name = "nud_OdstepKolumny"
        '
        'nud_OdstepWiersze
        '
        resources.ApplyResources(Me.nud_OdstepWiersze, "nud_OdstepWiersze")
        Me.nud_OdstepWiersze.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.nud_OdstepWiersze.Name = "nud_OdstepWiersze"
        '
        'ColumnOffsetLabel
        '
        resources.ApplyResources(Me.ColumnOffsetLabel, "L21")
        Me.ColumnOffsetLabel.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.ColumnOffsetLabel.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ColumnOffsetLabel.ForeColor = System.Drawing.Color.Black
        Me.ColumnOffsetLabel.Name = "L21"
        Me.ColumnOffsetLabel.SingleLineColor = System.Drawing.Color.DimGray
        Me.ColumnOffsetLabel.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ColumnOffsetLabel.TextAlignment = System.Drawing.StringAlignment.Far
        Me.ColumnOffsetLabel.TextLineAlignment = System.Drawing.StringAlignment.Near
        '
        'ElementDefinitionLabel
        '
        Me.ElementDefinitionLabel.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.ElementDefinitionLabel.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        resources.ApplyResources(Me.ElementDefinitionLabel, "L2")
        Me.ElementDefinitionLabel.ForeColor = System.Drawing.Color.Black
        Me.ElementDefinitionLabel.Name = "L2"
        Me.ElementDefinitionLabel.SingleLineColor = System.Drawing.Color.DimGray
        Me.ElementDefinitionLabel.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ElementDefinitionLabel.TextLineAlignment = System.Drawing.StringAlignment.Far
        Me.ElementDefinitionLabel.WordWrap = True
        '
        'SB_RysujElement
        '
        '
        '
        '
        Me.SB_RysujElement.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.SB_RysujElement.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.SB_RysujElement, "SB_RysujElement")
        Me.SB_RysujElement.Name = "SB_RysujElement"
        Me.SB_RysujElement.ReadOnlyMarkerColor = System.Drawing.Color.Empty
        Me.SB_RysujElement.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.SB_RysujElement.Value = True
        Me.SB_RysujElement.ValueObject = "Y"
        '
        'ElementNumberLabel
        '
        '
        '
        '
        Me.ElementNumberLabel.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        resources.ApplyResources(Me.ElementNumberLabel, "L1")
        Me.ElementNumberLabel.Name = "L1"
        Me.ElementNumberLabel.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ElementNumberLabel.TextAlignment = System.Drawing.StringAlignment.Center
        '
        'HorizontalSwitch1
        '
        '
        '
        '
        Me.HorizontalSwitch1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.HorizontalSwitch1.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.HorizontalSwitch1, "SB_H1")
        Me.HorizontalSwitch1.Name = "SB_H1"
        Me.HorizontalSwitch1.ReadOnlyMarkerColor = System.Drawing.Color.Empty
        Me.HorizontalSwitch1.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        '
        'HorizontalSwitch
        '
        '
        '
        '
        Me.HorizontalSwitch.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.HorizontalSwitch.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.HorizontalSwitch, "SB_H")
        Me.HorizontalSwitch.Name = "SB_H"
        Me.HorizontalSwitch.ReadOnlyMarkerColor = System.Drawing.Color.Empty
        Me.HorizontalSwitch.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.HorizontalSwitch.Value = True
        Me.HorizontalSwitch.ValueObject = "Y"
        '
        'HorizontalSwitch2
        '
        '
        '
        '
        Me.HorizontalSwitch2.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.HorizontalSwitch2.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.HorizontalSwitch2, "SB_H2")
        Me.HorizontalSwitch2.Name = "SB_H2"
        Me.HorizontalSwitch2.ReadOnlyMarkerColor = System.Drawing.Color.Empty
        Me.HorizontalSwitch2.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.HorizontalSwitch2.Value = True
        Me.HorizontalSwitch2.ValueObject = "Y"
        '
        'HorizontalSwitchPanel
        '
        resources.ApplyResources(Me.HorizontalSwitchPanel, "tlp4")
        Me.HorizontalSwitchPanel.Controls.Add(Me.HorizontalSwitch1, 0, 0)
        Me.HorizontalSwitchPanel.Controls.Add(Me.HorizontalSwitch2, 0, 2)
        Me.HorizontalSwitchPanel.Controls.Add(Me.HorizontalSwitch, 0, 1)
        Me.HorizontalSwitchPanel.Name = "tlp4"
        '
        'VerticalSwitchPanel
        '
        resources.ApplyResources(Me.VerticalSwitchPanel, "tlp8")
        Me.VerticalSwitchPanel.Controls.Add(Me.VerticalSwitch1, 0, 0)
        Me.VerticalSwitchPanel.Controls.Add(Me.VerticalSwitch2, 0, 2)
        Me.VerticalSwitchPanel.Controls.Add(Me.VerticalSwitch, 0, 1)
        Me.VerticalSwitchPanel.Name = "tlp8"
        '
        'VerticalSwitch1
        '
        '
        '
        '
        Me.VerticalSwitch1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.VerticalSwitch1.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.VerticalSwitch1, "SB_V1")
        Me.VerticalSwitch1.Name = "SB_V1"
        Me.VerticalSwitch1.ReadOnlyMarkerColor = System.Drawing.Color.Empty
        Me.VerticalSwitch1.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        '
        'VerticalSwitch2
        '
        '
        '
        '
        Me.VerticalSwitch2.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.VerticalSwitch2.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.VerticalSwitch2, "SB_V2")
        Me.VerticalSwitch2.Name = "SB_V2"
        Me.VerticalSwitch2.ReadOnlyMarkerColor = System.Drawing.Color.Empty
        Me.VerticalSwitch2.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.VerticalSwitch2.Value = True
        Me.VerticalSwitch2.ValueObject = "Y"
        '
        'VerticalSwitch
        '
        '
        '
        '
        Me.VerticalSwitch.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.VerticalSwitch.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.VerticalSwitch, "SB_V")
        Me.VerticalSwitch.Name = "SB_V"
        Me.VerticalSwitch.ReadOnlyMarkerColor = System.Drawing.Color.Empty
        Me.VerticalSwitch.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.VerticalSwitch.Value = True
        Me.VerticalSwitch.ValueObject = "Y"
        '
        'HorizontalSpinPanel
        '
        resources.ApplyResources(Me.HorizontalSpinPanel, "tlp5")
        Me.HorizontalSpinPanel.Controls.Add(Me.nud_H1, 0, 0)
        Me.HorizontalSpinPanel.Controls.Add(Me.nud_H, 0, 1)
        Me.HorizontalSpinPanel.Controls.Add(Me.nud_H2, 0, 2)
        Me.HorizontalSpinPanel.Name = "tlp5"
        '
        'nud_H1
        '
        resources.ApplyResources(Me.nud_H1, "nud_H1")
        Me.nud_H1.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.nud_H1.Name = "nud_H1"
        Me.nud_H1.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'nud_H
        '
        resources.ApplyResources(Me.nud_H, "nud_H")
        Me.nud_H.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.nud_H.Name = "nud_H"
        Me.nud_H.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'nud_H2
        '
        resources.ApplyResources(Me.nud_H2, "nud_H2")
        Me.nud_H2.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.nud_H2.Name = "nud_H2"
        Me.nud_H2.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'VerticalSpinPanel
        '
        resources.ApplyResources(Me.VerticalSpinPanel, "tlp9")
        Me.VerticalSpinPanel.Controls.Add(Me.nud_V1, 0, 0)
        Me.VerticalSpinPanel.Controls.Add(Me.nud_V, 0, 1)
        Me.VerticalSpinPanel.Controls.Add(Me.nud_V2, 0, 2)
        Me.VerticalSpinPanel.Name = "tlp9"
        '
        'nud_V1
        '
        resources.ApplyResources(Me.nud_V1, "nud_V1")
        Me.nud_V1.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.nud_V1.Name = "nud_V1"
        Me.nud_V1.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'nud_V
        '
        resources.ApplyResources(Me.nud_V, "nud_V")
        Me.nud_V.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.nud_V.Name = "nud_V"
        Me.nud_V.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'nud_V2
        '
        resources.ApplyResources(Me.nud_V2, "nud_V2")
        Me.nud_V2.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.nud_V2.Name = "nud_V2"
        Me.nud_V2.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'HorizontalCheckPanel
        '
        resources.ApplyResources(Me.HorizontalCheckPanel, "tlp6")
        Me.HorizontalCheckPanel.Controls.Add(Me.HorizontalCheck2, 0, 2)
        Me.HorizontalCheckPanel.Controls.Add(Me.HorizontalCheck1, 0, 0)
        Me.HorizontalCheckPanel.Name = "tlp6"
        '
        'HorizontalCheck2
        '
        resources.ApplyResources(Me.HorizontalCheck2, "cb_mp")
        '
        '
        '
        Me.HorizontalCheck2.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.HorizontalCheck2.Name = "cb_mp"
        Me.HorizontalCheck2.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        '
        'HorizontalCheck1
        '
        resources.ApplyResources(Me.HorizontalCheck1, "cb_ml")
        '
        '
        '
        Me.HorizontalCheck1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.HorizontalCheck1.Name = "cb_ml"
        Me.HorizontalCheck1.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        '
        'ThirdColumnPanel
        '
        resources.ApplyResources(Me.ThirdColumnPanel, "tlp10")
        Me.ThirdColumnPanel.Name = "tlp10"
        '
        'HorizontalGroupPanel
        '
        resources.ApplyResources(Me.HorizontalGroupPanel, "tlp3")
        Me.HorizontalGroupPanel.Controls.Add(Me.HorizontalSwitchPanel, 0, 0)
        Me.HorizontalGroupPanel.Controls.Add(Me.HorizontalSpinPanel, 1, 0)
        Me.HorizontalGroupPanel.Controls.Add(Me.HorizontalCheckPanel, 2, 0)
        Me.HorizontalGroupPanel.Name = "tlp3"
        '
        'VerticalGroupPanel
        '
        resources.ApplyResources(Me.VerticalGroupPanel, "tlp7")
        Me.VerticalGroupPanel.Controls.Add(Me.VerticalSwitchPanel, 0, 0)
        Me.VerticalGroupPanel.Controls.Add(Me.VerticalSpinPanel, 1, 0)
        Me.VerticalGroupPanel.Controls.Add(Me.ThirdColumnPanel, 2, 0)
        Me.VerticalGroupPanel.Name = "tlp7"
        '
        'tlp_DefinicjaElementu
        '
        resources.ApplyResources(Me.tlp_DefinicjaElementu, "tlp_DefinicjaElementu")
        Me.tlp_DefinicjaElementu.Controls.Add(Me.PictureBox1, 0, 2)
        Me.tlp_DefinicjaElementu.Controls.Add(Me.SB_Wycentrowany, 0, 0)
        Me.tlp_DefinicjaElementu.Controls.Add(Me.ElementNumberLabel, 0, 1)
        Me.tlp_DefinicjaElementu.Controls.Add(Me.ValueHintLabel, 0, 5)
        Me.tlp_DefinicjaElementu.Controls.Add(Me.VerticalGroupPanel, 0, 6)
        Me.tlp_DefinicjaElementu.Controls.Add(Me.HorizontalGroupPanel, 0, 4)
        Me.tlp_DefinicjaElementu.Controls.Add(Me.ElementDefinitionLabel, 0, 3)
        Me.tlp_DefinicjaElementu.Name = "tlp_DefinicjaElementu"
        '
        'PictureBox1
        '
        resources.ApplyResources(Me.PictureBox1, "PictureBox1")
        Me.PictureBox1.Image = Global.My.Resources.Resources.uchida_z_lewej
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.TabStop = False
        '
        'SB_Wycentrowany
        '
        '
        '
        '
        Me.SB_Wycentrowany.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.SB_Wycentrowany.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.SB_Wycentrowany, "SB_Wycentrowany")
        Me.SB_Wycentrowany.Name = "SB_Wycentrowany"
        Me.SB_Wycentrowany.ReadOnlyMarkerColor = System.Drawing.Color.Empty
        Me.SB_Wycentrowany.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        '
        'ValueHintLabel
        '
        Me.ValueHintLabel.BackColor = System.Drawing.Color.Transparent
        '
        '
        '
        Me.ValueHintLabel.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        resources.ApplyResources(Me.ValueHintLabel, "L22")
        Me.ValueHintLabel.ForeColor = System.Drawing.Color.Black
        Me.ValueHintLabel.Name = "L22"
        Me.ValueHintLabel.SingleLineColor = System.Drawing.Color.DimGray
        Me.ValueHintLabel.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ValueHintLabel.TextLineAlignment = System.Drawing.StringAlignment.Far
        Me.ValueHintLabel.WordWrap = True
        '
        'SB_ElementNr2
        '
        '
        '
        '
        Me.SB_ElementNr2.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.SB_ElementNr2.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.SB_ElementNr2, "SB_ElementNr2")
        Me.SB_ElementNr2.Name = "SB_ElementNr2"
        Me.SB_ElementNr2.ReadOnlyMarkerColor = System.Drawing.Color.Empty
        Me.SB_ElementNr2.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        '
        'MainLayoutPanel
        '
        resources.ApplyResources(Me.MainLayoutPanel, "tlp1")
        Me.MainLayoutPanel.Controls.Add(Me.tlp_DefinicjaElementu, 0, 2)
        Me.MainLayoutPanel.Controls.Add(Me.SB_ElementNr2, 0, 0)
        Me.MainLayoutPanel.Controls.Add(Me.SB_RysujElement, 0, 1)
        Me.MainLayoutPanel.Name = "tlp1"
        '
        'OffsetGroupPanel
        '
        Me.OffsetGroupPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(45, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(48, Byte), Integer))
        '
        '
        '
        Me.OffsetGroupPanel.CanvasColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(242, Byte), Integer))
        Me.OffsetGroupPanel.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.OffsetGroupPanel.Controls.Add(Me.PositionPanel)
        Me.OffsetGroupPanel.DisabledBackColor = System.Drawing.Color.Empty
        resources.ApplyResources(Me.OffsetGroupPanel, "gp2")
        Me.OffsetGroupPanel.DrawTitleBox = False
        Me.OffsetGroupPanel.Name = "gp2"
        '
        '
        '
        Me.OffsetGroupPanel.Style.BackColorGradientAngle = 90
        Me.OffsetGroupPanel.Style.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.OffsetGroupPanel.Style.BorderBottomWidth = 1
        Me.OffsetGroupPanel.Style.BorderColor = System.Drawing.Color.Gray
        Me.OffsetGroupPanel.Style.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.OffsetGroupPanel.Style.BorderLeftWidth = 1
        Me.OffsetGroupPanel.Style.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.OffsetGroupPanel.Style.BorderRightWidth = 1
        Me.OffsetGroupPanel.Style.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.OffsetGroupPanel.Style.BorderTopWidth = 1
        Me.OffsetGroupPanel.Style.CornerDiameter = 4
        Me.OffsetGroupPanel.Style.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.OffsetGroupPanel.Style.TextAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Center
        Me.OffsetGroupPanel.Style.TextColor = System.Drawing.Color.Gray
        Me.OffsetGroupPanel.Style.TextLineAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Near
        '
        '
        '
        Me.OffsetGroupPanel.StyleMouseDown.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        '
        '
        Me.OffsetGroupPanel.StyleMouseOver.BorderColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(130, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.OffsetGroupPanel.StyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        'MarkNameTextBox
        '
        Me.MarkNameTextBox.BackColor = System.Drawing.Color.White
        '
        '
        '
        Me.MarkNameTextBox.Border.Class = "TextBoxBorder"
        Me.MarkNameTextBox.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.MarkNameTextBox.DisabledBackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.MarkNameTextBox, "txt_NazwaZnacznika")
        Me.MarkNameTextBox.ForeColor = System.Drawing.Color.Black
        Me.MarkNameTextBox.Name = "txt_NazwaZnacznika"
        Me.MarkNameTextBox.PreventEnterBeep = True
        '
        'ExpandablePanel1
        '
        '
        '
        '
        Me.ExpandablePanel1.CanvasColor = System.Drawing.SystemColors.Control
        Me.ExpandablePanel1.CollapseDirection = DevComponents.DotNetBar.eCollapseDirection.TopToBottom
        Me.ExpandablePanel1.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ExpandablePanel1.Controls.Add(Me.ExpandablePanel2)
        Me.ExpandablePanel1.Controls.Add(Me.TableLayoutPanel3)
        Me.ExpandablePanel1.DisabledBackColor = System.Drawing.Color.Empty
        resources.ApplyResources(Me.ExpandablePanel1, "ExpandablePanel1")
        Me.ExpandablePanel1.ExpandOnTitleClick = True
        Me.ExpandablePanel1.HideControlsWhenCollapsed = True
        Me.ExpandablePanel1.Name = "ExpandablePanel1"
        '
        '
        '
        Me.ExpandablePanel1.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.ExpandablePanel1.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground
        Me.ExpandablePanel1.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.ExpandablePanel1.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarText
        Me.ExpandablePanel1.Style.GradientAngle = 90
        Me.ExpandablePanel1.TitleStyle.Alignment = System.Drawing.StringAlignment.Center
        Me.ExpandablePanel1.TitleStyle.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground
        Me.ExpandablePanel1.TitleStyle.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.ExpandablePanel1.TitleStyle.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemText
        Me.ExpandablePanel1.TitleStyle.GradientAngle = 90
        '
        'ExpandablePanel2
        '
        '
        '
        '
        Me.ExpandablePanel2.CanvasColor = System.Drawing.SystemColors.Control
        Me.ExpandablePanel2.CollapseDirection = DevComponents.DotNetBar.eCollapseDirection.TopToBottom
        Me.ExpandablePanel2.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ExpandablePanel2.Controls.Add(Me.MainLayoutPanel)
        Me.ExpandablePanel2.DisabledBackColor = System.Drawing.Color.Empty
        resources.ApplyResources(Me.ExpandablePanel2, "ExpandablePanel2")
        Me.ExpandablePanel2.HideControlsWhenCollapsed = True
        Me.ExpandablePanel2.Name = "ExpandablePanel2"
        '
        '
        '
        Me.ExpandablePanel2.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.ExpandablePanel2.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground
        Me.ExpandablePanel2.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.ExpandablePanel2.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarText
        Me.ExpandablePanel2.Style.GradientAngle = 90
        Me.ExpandablePanel2.TitleStyle.Alignment = System.Drawing.StringAlignment.Center
        Me.ExpandablePanel2.TitleStyle.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground
        Me.ExpandablePanel2.TitleStyle.Border = DevComponents.DotNetBar.eBorderType.RaisedInner
        Me.ExpandablePanel2.TitleStyle.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.ExpandablePanel2.TitleStyle.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.ItemText
        Me.ExpandablePanel2.TitleStyle.GradientAngle = 90
        '
        'TableLayoutPanel3
        '
        resources.ApplyResources(Me.TableLayoutPanel3, "TableLayoutPanel3")
        Me.TableLayoutPanel3.Controls.Add(Me.SB_RysujNaObuStronachArkusza, 0, 2)
        Me.TableLayoutPanel3.Controls.Add(Me.OffsetGroupPanel, 0, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.MarkNameTextBox, 0, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.TableLayoutPanel4, 0, 3)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        '
        'SB_RysujNaObuStronachArkusza
        '
        '
        '
        '
        Me.SB_RysujNaObuStronachArkusza.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.SB_RysujNaObuStronachArkusza.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.SB_RysujNaObuStronachArkusza, "SB_RysujNaObuStronachArkusza")
        Me.SB_RysujNaObuStronachArkusza.Name = "SB_RysujNaObuStronachArkusza"
        Me.SB_RysujNaObuStronachArkusza.ReadOnlyMarkerColor = System.Drawing.Color.Empty
        Me.SB_RysujNaObuStronachArkusza.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        '
        'TableLayoutPanel4
        '
        resources.ApplyResources(Me.TableLayoutPanel4, "TableLayoutPanel4")
        Me.TableLayoutPanel4.Controls.Add(Me.btn_OK, 0, 0)
        Me.TableLayoutPanel4.Name = "TableLayoutPanel4"
        '
        'btn_OK
        '
        Me.btn_OK.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btn_OK.AntiAlias = True
        Me.btn_OK.BackColor = System.Drawing.Color.Transparent
        Me.btn_OK.Checked = True
        Me.btn_OK.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        resources.ApplyResources(Me.btn_OK, "btn_OK")
        Me.btn_OK.Name = "btn_OK"
        Me.btn_OK.PopupSide = DevComponents.DotNetBar.ePopupSide.Top
        Me.btn_OK.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.btn_OK.SubItemsExpandWidth = 24
        Me.btn_OK.Symbol = "59521"
        Me.btn_OK.SymbolSize = 15.0!
        '
        'GroupPanel1
        '
        Me.GroupPanel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(45, Byte), Integer), CType(CType(45, Byte), Integer), CType(CType(48, Byte), Integer))
        '
        '
        '
        Me.GroupPanel1.CanvasColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(242, Byte), Integer))
        Me.GroupPanel1.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.GroupPanel1.Controls.Add(Me.TagButtonsPanel)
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
        'TagButtonsPanel
        '
        resources.ApplyResources(Me.TagButtonsPanel, "tlp_Znaczniki")
        Me.TagButtonsPanel.Controls.Add(Me.btn_dz5, 0, 4)
        Me.TagButtonsPanel.Controls.Add(Me.btn_dz1, 0, 0)
        Me.TagButtonsPanel.Controls.Add(Me.btn_dz2, 0, 1)
        Me.TagButtonsPanel.Controls.Add(Me.btn_dz3, 0, 2)
        Me.TagButtonsPanel.Controls.Add(Me.btn_dz4, 0, 3)
        Me.TagButtonsPanel.Name = "tlp_Znaczniki"
        '
        'btn_dz5
        '
        Me.btn_dz5.AccessibleRole = System.Windows.Forms.AccessibleRole.RadioButton
        Me.btn_dz5.AntiAlias = True
        Me.btn_dz5.BackColor = System.Drawing.Color.Transparent
        Me.btn_dz5.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        resources.ApplyResources(Me.btn_dz5, "btn_dz5")
        Me.btn_dz5.Name = "btn_dz5"
        Me.btn_dz5.PopupSide = DevComponents.DotNetBar.ePopupSide.Top
        Me.btn_dz5.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.btn_dz5.SubItemsExpandWidth = 24
        '
        'btn_dz1
        '
        Me.btn_dz1.AccessibleRole = System.Windows.Forms.AccessibleRole.RadioButton
        Me.btn_dz1.AntiAlias = True
        Me.btn_dz1.BackColor = System.Drawing.Color.Transparent
        Me.btn_dz1.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        resources.ApplyResources(Me.btn_dz1, "btn_dz1")
        Me.btn_dz1.Name = "btn_dz1"
        Me.btn_dz1.PopupSide = DevComponents.DotNetBar.ePopupSide.Top
        Me.btn_dz1.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.btn_dz1.SubItemsExpandWidth = 24
        '
        'btn_dz2
        '
        Me.btn_dz2.AccessibleRole = System.Windows.Forms.AccessibleRole.RadioButton
        Me.btn_dz2.AntiAlias = True
        Me.btn_dz2.BackColor = System.Drawing.Color.Transparent
        Me.btn_dz2.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        resources.ApplyResources(Me.btn_dz2, "btn_dz2")
        Me.btn_dz2.Name = "btn_dz2"
        Me.btn_dz2.PopupSide = DevComponents.DotNetBar.ePopupSide.Top
        Me.btn_dz2.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.btn_dz2.SubItemsExpandWidth = 24
        '
        'btn_dz3
        '
        Me.btn_dz3.AccessibleRole = System.Windows.Forms.AccessibleRole.RadioButton
        Me.btn_dz3.AntiAlias = True
        Me.btn_dz3.BackColor = System.Drawing.Color.Transparent
        Me.btn_dz3.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        resources.ApplyResources(Me.btn_dz3, "btn_dz3")
        Me.btn_dz3.Name = "btn_dz3"
        Me.btn_dz3.PopupSide = DevComponents.DotNetBar.ePopupSide.Top
        Me.btn_dz3.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.btn_dz3.SubItemsExpandWidth = 24
        '
        'btn_dz4
        '
        Me.btn_dz4.AccessibleRole = System.Windows.Forms.AccessibleRole.RadioButton
        Me.btn_dz4.AntiAlias = True
        Me.btn_dz4.BackColor = System.Drawing.Color.Transparent
        Me.btn_dz4.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        resources.ApplyResources(Me.btn_dz4, "btn_dz4")
        Me.btn_dz4.Name = "btn_dz4"
        Me.btn_dz4.PopupSide = DevComponents.DotNetBar.ePopupSide.Top
        Me.btn_dz4.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.btn_dz4.SubItemsExpandWidth = 24
        '
        'sb_UCHIDA
        '
        '
        '
        '
        Me.sb_UCHIDA.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.sb_UCHIDA.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.sb_UCHIDA, "sb_UCHIDA")
        Me.sb_UCHIDA.Name = "sb_UCHIDA"
        Me.sb_UCHIDA.ReadOnlyMarkerColor = System.Drawing.Color.Empty
        Me.sb_UCHIDA.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        '
        'TableLayoutPanel2
        '
        resources.ApplyResources(Me.TableLayoutPanel2, "TableLayoutPanel2")
        Me.TableLayoutPanel2.Controls.Add(Me.ButtonX1, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.ButtonX_OK, 1, 0)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        '
        'ButtonX1
        '
        Me.ButtonX1.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonX1.AntiAlias = True
        Me.ButtonX1.BackColor = System.Drawing.Color.Transparent
        Me.ButtonX1.Checked = True
        Me.ButtonX1.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.ButtonX1.DialogResult = System.Windows.Forms.DialogResult.Cancel
        resources.ApplyResources(Me.ButtonX1, "ButtonX1")
        Me.ButtonX1.Name = "ButtonX1"
        Me.ButtonX1.PopupSide = DevComponents.DotNetBar.ePopupSide.Top
        Me.ButtonX1.ShowSubItems = False
        Me.ButtonX1.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ButtonX1.SubItemsExpandWidth = 30
        '
        'ButtonX_OK
        '
        Me.ButtonX_OK.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.ButtonX_OK.AntiAlias = True
        Me.ButtonX_OK.BackColor = System.Drawing.Color.Transparent
        Me.ButtonX_OK.Checked = True
        Me.ButtonX_OK.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        resources.ApplyResources(Me.ButtonX_OK, "ButtonX_OK")
        Me.ButtonX_OK.Name = "ButtonX_OK"
        Me.ButtonX_OK.PopupSide = DevComponents.DotNetBar.ePopupSide.Top
        Me.ButtonX_OK.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ButtonX_OK.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.btn_ZapiszDomyslne})
        Me.ButtonX_OK.SubItemsExpandWidth = 24
        '
        'btn_ZapiszDomyslne
        '
        Me.btn_ZapiszDomyslne.Name = "btn_ZapiszDomyslne"
        Me.btn_ZapiszDomyslne.Symbol = "59521"
        Me.btn_ZapiszDomyslne.SymbolSize = 12.0!
        resources.ApplyResources(Me.btn_ZapiszDomyslne, "btn_ZapiszDomyslne")
        '
        'Znaczniki_UCHIDA
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.DimGray
        Me.BottomLeftCornerSize = 0
        Me.BottomRightCornerSize = 0
        Me.CaptionFont = New System.Drawing.Font("Trebuchet MS", 9.0!)
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.ExpandablePanel1)
        Me.Controls.Add(Me.sb_UCHIDA)
        Me.Controls.Add(Me.GroupPanel1)
        Me.Controls.Add(Me.TableLayoutPanel2)
        Me.DoubleBuffered = True
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Znaczniki_UCHIDA"
        Me.ShowInTaskbar = False
        Me.TopLeftCornerSize = 0
        Me.TopRightCornerSize = 0
        Me.PositionPanel.ResumeLayout(False)
        Me.PositionPanel.PerformLayout()
        CType(Me.nud_OdstepKolumny, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nud_OdstepWiersze, System.ComponentModel.ISupportInitialize).EndInit()
        Me.HorizontalSwitchPanel.ResumeLayout(False)
        Me.VerticalSwitchPanel.ResumeLayout(False)
        Me.HorizontalSpinPanel.ResumeLayout(False)
        CType(Me.nud_H1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nud_H, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nud_H2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.VerticalSpinPanel.ResumeLayout(False)
        CType(Me.nud_V1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nud_V, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nud_V2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.HorizontalCheckPanel.ResumeLayout(False)
        Me.HorizontalCheckPanel.PerformLayout()
        Me.HorizontalGroupPanel.ResumeLayout(False)
        Me.HorizontalGroupPanel.PerformLayout()
        Me.VerticalGroupPanel.ResumeLayout(False)
        Me.VerticalGroupPanel.PerformLayout()
        Me.tlp_DefinicjaElementu.ResumeLayout(False)
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MainLayoutPanel.ResumeLayout(False)
        Me.OffsetGroupPanel.ResumeLayout(False)
        Me.ExpandablePanel1.ResumeLayout(False)
        Me.ExpandablePanel2.ResumeLayout(False)
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.TableLayoutPanel4.ResumeLayout(False)
        Me.GroupPanel1.ResumeLayout(False)
        Me.GroupPanel1.PerformLayout()
        Me.TagButtonsPanel.ResumeLayout(False)
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents PositionLabel As DevComponents.DotNetBar.LabelX
    Friend WithEvents PositionPanel As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents ColumnOffsetLabel As DevComponents.DotNetBar.LabelX
    Friend WithEvents ElementDefinitionLabel As DevComponents.DotNetBar.LabelX
    Friend WithEvents SB_RysujElement As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents HorizontalSwitch1 As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents HorizontalSwitch As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents HorizontalSwitch2 As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents HorizontalSwitchPanel As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents VerticalSwitchPanel As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents VerticalSwitch1 As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents VerticalSwitch2 As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents VerticalSwitch As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents HorizontalSpinPanel As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents VerticalSpinPanel As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents HorizontalCheckPanel As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents HorizontalCheck2 As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents HorizontalCheck1 As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents ThirdColumnPanel As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents HorizontalGroupPanel As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents VerticalGroupPanel As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents tlp_DefinicjaElementu As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents ValueHintLabel As DevComponents.DotNetBar.LabelX
    Friend WithEvents ElementNumberLabel As DevComponents.DotNetBar.LabelX
    Friend WithEvents SB_ElementNr2 As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents OffsetGroupPanel As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents MainLayoutPanel As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents SB_Wycentrowany As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents nud_H1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents nud_H As System.Windows.Forms.NumericUpDown
    Friend WithEvents nud_H2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents nud_V1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents nud_V As System.Windows.Forms.NumericUpDown
    Friend WithEvents nud_V2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents nud_OdstepKolumny As System.Windows.Forms.NumericUpDown
    Friend WithEvents nud_OdstepWiersze As System.Windows.Forms.NumericUpDown
    Friend WithEvents MarkNameTextBox As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents ExpandablePanel1 As DevComponents.DotNetBar.ExpandablePanel
    Friend WithEvents GroupPanel1 As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents TagButtonsPanel As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents btn_dz5 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btn_dz1 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btn_dz2 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btn_dz3 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btn_dz4 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents sb_UCHIDA As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents ButtonX1 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ButtonX_OK As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btn_ZapiszDomyslne As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents TableLayoutPanel3 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel4 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents btn_OK As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ExpandablePanel2 As DevComponents.DotNetBar.ExpandablePanel
    Friend WithEvents SB_RysujNaObuStronachArkusza As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox

End Class
End Namespace
