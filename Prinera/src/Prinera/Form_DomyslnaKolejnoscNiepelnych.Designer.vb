Namespace Prinera
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_DomyslnaKolejnoscNiepelnych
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form_DomyslnaKolejnoscNiepelnych))
        Dim GridColumn2 As DevComponents.DotNetBar.SuperGrid.GridColumn = New DevComponents.DotNetBar.SuperGrid.GridColumn()
        Dim Background1 As DevComponents.DotNetBar.SuperGrid.Style.Background = New DevComponents.DotNetBar.SuperGrid.Style.Background()
        Me.TableLayoutPanel4 = New System.Windows.Forms.TableLayoutPanel()
        Me.LabelX15 = New DevComponents.DotNetBar.LabelX()
        Me.tlp2 = New System.Windows.Forms.TableLayoutPanel()
        Me.btn_Anuluj = New DevComponents.DotNetBar.ButtonX()
        Me.btn_Restore = New DevComponents.DotNetBar.ButtonX()
        Me.btn_OK = New DevComponents.DotNetBar.ButtonX()
        Me.gp = New DevComponents.DotNetBar.Controls.GroupPanel()
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel()
        Me.LabelX1 = New DevComponents.DotNetBar.LabelX()
        Me.GroupPanel1 = New DevComponents.DotNetBar.Controls.GroupPanel()
        Me.TableLayoutPanel5 = New System.Windows.Forms.TableLayoutPanel()
        Me.btn_S12 = New DevComponents.DotNetBar.ButtonX()
        Me.btn_S8 = New DevComponents.DotNetBar.ButtonX()
        Me.btn_S16 = New DevComponents.DotNetBar.ButtonX()
        Me.btn_S4 = New DevComponents.DotNetBar.ButtonX()
        Me.GP2_Form_KolejnoscNiepelnych = New DevComponents.DotNetBar.Controls.GroupPanel()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.SG = New DevComponents.DotNetBar.SuperGrid.SuperGridControl()
        Me.GP_oprawa_16 = New DevComponents.DotNetBar.Controls.GroupPanel()
        Me.TableLayoutPanel10 = New System.Windows.Forms.TableLayoutPanel()
        Me.btn_S = New DevComponents.DotNetBar.ButtonX()
        Me.btn_Z = New DevComponents.DotNetBar.ButtonX()
        Me.btn_K = New DevComponents.DotNetBar.ButtonX()
        Me.TableLayoutPanel4.SuspendLayout()
        Me.tlp2.SuspendLayout()
        Me.gp.SuspendLayout()
        Me.TableLayoutPanel3.SuspendLayout()
        Me.GroupPanel1.SuspendLayout()
        Me.TableLayoutPanel5.SuspendLayout()
        Me.GP2_Form_KolejnoscNiepelnych.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.GP_oprawa_16.SuspendLayout()
        Me.TableLayoutPanel10.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel4
        '
        resources.ApplyResources(Me.TableLayoutPanel4, "TableLayoutPanel4")
        Me.TableLayoutPanel4.Controls.Add(Me.LabelX15, 0, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.tlp2, 0, 2)
        Me.TableLayoutPanel4.Controls.Add(Me.gp, 0, 1)
        Me.TableLayoutPanel4.Name = "TableLayoutPanel4"
        '
        'LabelX15
        '
        Me.LabelX15.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        resources.ApplyResources(Me.LabelX15, "LabelX15")
        Me.LabelX15.Name = "LabelX15"
        Me.LabelX15.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.LabelX15.TextAlignment = System.Drawing.StringAlignment.Center
        Me.LabelX15.WordWrap = True
        '
        'tlp2
        '
        resources.ApplyResources(Me.tlp2, "tlp2")
        Me.tlp2.Controls.Add(Me.btn_Anuluj, 1, 0)
        Me.tlp2.Controls.Add(Me.btn_Restore, 2, 0)
        Me.tlp2.Controls.Add(Me.btn_OK, 3, 0)
        Me.tlp2.Name = "tlp2"
        '
        'btn_Anuluj
        '
        Me.btn_Anuluj.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btn_Anuluj.AntiAlias = True
        Me.btn_Anuluj.BackColor = System.Drawing.Color.Transparent
        Me.btn_Anuluj.Checked = True
        Me.btn_Anuluj.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueOrb
        resources.ApplyResources(Me.btn_Anuluj, "btn_Anuluj")
        Me.btn_Anuluj.Name = "btn_Anuluj"
        Me.btn_Anuluj.PopupSide = DevComponents.DotNetBar.ePopupSide.Bottom
        Me.btn_Anuluj.ShowSubItems = False
        Me.btn_Anuluj.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.btn_Anuluj.SubItemsExpandWidth = 30
        '
        'btn_Restore
        '
        Me.btn_Restore.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btn_Restore.AntiAlias = True
        Me.btn_Restore.BackColor = System.Drawing.Color.Transparent
        Me.btn_Restore.Checked = True
        Me.btn_Restore.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueOrb
        resources.ApplyResources(Me.btn_Restore, "btn_Restore")
        Me.btn_Restore.Name = "btn_Restore"
        Me.btn_Restore.PopupSide = DevComponents.DotNetBar.ePopupSide.Bottom
        Me.btn_Restore.ShowSubItems = False
        Me.btn_Restore.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.btn_Restore.SubItemsExpandWidth = 30
        Me.btn_Restore.Symbol = Global.Microsoft.VisualBasic.ChrW(59576)
        '
        'btn_OK
        '
        Me.btn_OK.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btn_OK.AntiAlias = True
        Me.btn_OK.BackColor = System.Drawing.Color.Transparent
        Me.btn_OK.Checked = True
        Me.btn_OK.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueOrb
        resources.ApplyResources(Me.btn_OK, "btn_OK")
        Me.btn_OK.Name = "btn_OK"
        Me.btn_OK.PopupSide = DevComponents.DotNetBar.ePopupSide.Bottom
        Me.btn_OK.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.btn_OK.SubItemsExpandWidth = 24
        '
        'gp
        '
        Me.gp.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(242, Byte), Integer))
        Me.gp.CanvasColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(242, Byte), Integer))
        Me.gp.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.gp.Controls.Add(Me.TableLayoutPanel3)
        Me.gp.DisabledBackColor = System.Drawing.Color.Empty
        resources.ApplyResources(Me.gp, "gp")
        Me.gp.DrawTitleBox = False
        Me.gp.Name = "gp"
        '
        '
        '
        Me.gp.Style.BackColorGradientAngle = 90
        Me.gp.Style.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.gp.Style.BorderBottomWidth = 1
        Me.gp.Style.BorderColor = System.Drawing.Color.Gray
        Me.gp.Style.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.gp.Style.BorderLeftWidth = 1
        Me.gp.Style.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.gp.Style.BorderRightWidth = 1
        Me.gp.Style.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.gp.Style.BorderTopWidth = 1
        Me.gp.Style.CornerDiameter = 4
        Me.gp.Style.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.gp.Style.TextAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Center
        Me.gp.Style.TextColor = System.Drawing.Color.Gray
        Me.gp.Style.TextLineAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Near
        '
        '
        '
        Me.gp.StyleMouseDown.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        '
        '
        Me.gp.StyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        'TableLayoutPanel3
        '
        resources.ApplyResources(Me.TableLayoutPanel3, "TableLayoutPanel3")
        Me.TableLayoutPanel3.Controls.Add(Me.LabelX1, 0, 3)
        Me.TableLayoutPanel3.Controls.Add(Me.GroupPanel1, 0, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.GP2_Form_KolejnoscNiepelnych, 0, 2)
        Me.TableLayoutPanel3.Controls.Add(Me.GP_oprawa_16, 0, 1)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        '
        'LabelX1
        '
        Me.LabelX1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        resources.ApplyResources(Me.LabelX1, "LabelX1")
        Me.LabelX1.Name = "LabelX1"
        Me.LabelX1.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.LabelX1.TextAlignment = System.Drawing.StringAlignment.Center
        Me.LabelX1.TextLineAlignment = System.Drawing.StringAlignment.Near
        Me.LabelX1.WordWrap = True
        '
        'GroupPanel1
        '
        Me.GroupPanel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(242, Byte), Integer))
        Me.GroupPanel1.CanvasColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(242, Byte), Integer))
        Me.GroupPanel1.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.GroupPanel1.Controls.Add(Me.TableLayoutPanel5)
        Me.GroupPanel1.DisabledBackColor = System.Drawing.Color.Empty
        resources.ApplyResources(Me.GroupPanel1, "GroupPanel1")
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
        Me.GroupPanel1.StyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        'TableLayoutPanel5
        '
        resources.ApplyResources(Me.TableLayoutPanel5, "TableLayoutPanel5")
        Me.TableLayoutPanel5.Controls.Add(Me.btn_S12, 0, 0)
        Me.TableLayoutPanel5.Controls.Add(Me.btn_S8, 0, 0)
        Me.TableLayoutPanel5.Controls.Add(Me.btn_S16, 1, 0)
        Me.TableLayoutPanel5.Controls.Add(Me.btn_S4, 0, 0)
        Me.TableLayoutPanel5.Name = "TableLayoutPanel5"
        '
        'btn_S12
        '
        Me.btn_S12.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btn_S12.AntiAlias = True
        Me.btn_S12.BackColor = System.Drawing.Color.Transparent
        Me.btn_S12.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueOrb
        resources.ApplyResources(Me.btn_S12, "btn_S12")
        Me.btn_S12.Name = "btn_S12"
        Me.btn_S12.PopupSide = DevComponents.DotNetBar.ePopupSide.Bottom
        Me.btn_S12.ShowSubItems = False
        Me.btn_S12.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.btn_S12.SubItemsExpandWidth = 30
        '
        'btn_S8
        '
        Me.btn_S8.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btn_S8.AntiAlias = True
        Me.btn_S8.BackColor = System.Drawing.Color.Transparent
        Me.btn_S8.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueOrb
        resources.ApplyResources(Me.btn_S8, "btn_S8")
        Me.btn_S8.Name = "btn_S8"
        Me.btn_S8.PopupSide = DevComponents.DotNetBar.ePopupSide.Bottom
        Me.btn_S8.ShowSubItems = False
        Me.btn_S8.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.btn_S8.SubItemsExpandWidth = 30
        '
        'btn_S16
        '
        Me.btn_S16.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btn_S16.AntiAlias = True
        Me.btn_S16.BackColor = System.Drawing.Color.Transparent
        Me.btn_S16.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueOrb
        resources.ApplyResources(Me.btn_S16, "btn_S16")
        Me.btn_S16.Name = "btn_S16"
        Me.btn_S16.PopupSide = DevComponents.DotNetBar.ePopupSide.Bottom
        Me.btn_S16.ShowSubItems = False
        Me.btn_S16.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.btn_S16.SubItemsExpandWidth = 30
        '
        'btn_S4
        '
        Me.btn_S4.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btn_S4.AntiAlias = True
        Me.btn_S4.BackColor = System.Drawing.Color.Transparent
        Me.btn_S4.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueOrb
        resources.ApplyResources(Me.btn_S4, "btn_S4")
        Me.btn_S4.Name = "btn_S4"
        Me.btn_S4.PopupSide = DevComponents.DotNetBar.ePopupSide.Bottom
        Me.btn_S4.ShowSubItems = False
        Me.btn_S4.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.btn_S4.SubItemsExpandWidth = 30
        '
        'GP2_Form_KolejnoscNiepelnych
        '
        Me.GP2_Form_KolejnoscNiepelnych.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(242, Byte), Integer))
        Me.GP2_Form_KolejnoscNiepelnych.CanvasColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(242, Byte), Integer))
        Me.GP2_Form_KolejnoscNiepelnych.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.GP2_Form_KolejnoscNiepelnych.Controls.Add(Me.TableLayoutPanel2)
        Me.GP2_Form_KolejnoscNiepelnych.DisabledBackColor = System.Drawing.Color.Empty
        resources.ApplyResources(Me.GP2_Form_KolejnoscNiepelnych, "GP2_Form_KolejnoscNiepelnych")
        Me.GP2_Form_KolejnoscNiepelnych.DrawTitleBox = False
        Me.GP2_Form_KolejnoscNiepelnych.Name = "GP2_Form_KolejnoscNiepelnych"
        '
        '
        '
        Me.GP2_Form_KolejnoscNiepelnych.Style.BackColorGradientAngle = 90
        Me.GP2_Form_KolejnoscNiepelnych.Style.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GP2_Form_KolejnoscNiepelnych.Style.BorderBottomWidth = 1
        Me.GP2_Form_KolejnoscNiepelnych.Style.BorderColor = System.Drawing.Color.Gray
        Me.GP2_Form_KolejnoscNiepelnych.Style.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GP2_Form_KolejnoscNiepelnych.Style.BorderLeftWidth = 1
        Me.GP2_Form_KolejnoscNiepelnych.Style.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GP2_Form_KolejnoscNiepelnych.Style.BorderRightWidth = 1
        Me.GP2_Form_KolejnoscNiepelnych.Style.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GP2_Form_KolejnoscNiepelnych.Style.BorderTopWidth = 1
        Me.GP2_Form_KolejnoscNiepelnych.Style.CornerDiameter = 4
        Me.GP2_Form_KolejnoscNiepelnych.Style.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.GP2_Form_KolejnoscNiepelnych.Style.TextAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Center
        Me.GP2_Form_KolejnoscNiepelnych.Style.TextColor = System.Drawing.Color.Gray
        Me.GP2_Form_KolejnoscNiepelnych.Style.TextLineAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Near
        '
        '
        '
        Me.GP2_Form_KolejnoscNiepelnych.StyleMouseDown.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        '
        '
        Me.GP2_Form_KolejnoscNiepelnych.StyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        'TableLayoutPanel2
        '
        resources.ApplyResources(Me.TableLayoutPanel2, "TableLayoutPanel2")
        Me.TableLayoutPanel2.Controls.Add(Me.SG, 0, 0)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        '
        'SG
        '
        Me.SG.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(242, Byte), Integer))
        Me.SG.Cursor = System.Windows.Forms.Cursors.SizeWE
        Me.SG.DefaultVisualStyles.ColumnHeaderStyles.Default.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        resources.ApplyResources(Me.SG, "SG")
        Me.SG.FilterExprColors.SysFunction = System.Drawing.Color.DarkRed
        Me.SG.ForeColor = System.Drawing.Color.Black
        Me.SG.HScrollBarVisible = False
        Me.SG.LicenseKey = "F962CEC7-CD8F-4911-A9E9-CAB39962FC1F"
        Me.SG.Name = "SG"
        Me.SG.PrimaryGrid.ColumnHeader.RowHeight = 33
        GridColumn2.ColumnSortMode = DevComponents.DotNetBar.SuperGrid.ColumnSortMode.None
        Background1.Color1 = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Background1.Color2 = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        GridColumn2.HeaderStyles.Default.Background = Background1
        GridColumn2.HeaderStyles.Default.TextColor = System.Drawing.Color.Black
        GridColumn2.Name = "SG_4"
        GridColumn2.ResizeMode = DevComponents.DotNetBar.SuperGrid.ColumnResizeMode.Disabled
        Me.SG.PrimaryGrid.Columns.Add(GridColumn2)
        Me.SG.PrimaryGrid.DefaultRowHeight = 33
        Me.SG.PrimaryGrid.MultiSelect = False
        Me.SG.PrimaryGrid.ShowRowHeaders = False
        Me.SG.PrimaryGrid.SizingStyle = DevComponents.DotNetBar.SuperGrid.Style.StyleType.None
        Me.SG.PrimaryGrid.Visible = False
        Me.SG.SizingStyle = DevComponents.DotNetBar.SuperGrid.Style.StyleType.None
        Me.SG.TouchEnabled = False
        Me.SG.VScrollBarVisible = False
        '
        'GP_oprawa_16
        '
        Me.GP_oprawa_16.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(242, Byte), Integer))
        Me.GP_oprawa_16.CanvasColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(242, Byte), Integer))
        Me.GP_oprawa_16.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.GP_oprawa_16.Controls.Add(Me.TableLayoutPanel10)
        Me.GP_oprawa_16.DisabledBackColor = System.Drawing.Color.Empty
        resources.ApplyResources(Me.GP_oprawa_16, "GP_oprawa_16")
        Me.GP_oprawa_16.DrawTitleBox = False
        Me.GP_oprawa_16.Name = "GP_oprawa_16"
        '
        '
        '
        Me.GP_oprawa_16.Style.BackColorGradientAngle = 90
        Me.GP_oprawa_16.Style.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GP_oprawa_16.Style.BorderBottomWidth = 1
        Me.GP_oprawa_16.Style.BorderColor = System.Drawing.Color.Gray
        Me.GP_oprawa_16.Style.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GP_oprawa_16.Style.BorderLeftWidth = 1
        Me.GP_oprawa_16.Style.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GP_oprawa_16.Style.BorderRightWidth = 1
        Me.GP_oprawa_16.Style.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GP_oprawa_16.Style.BorderTopWidth = 1
        Me.GP_oprawa_16.Style.CornerDiameter = 4
        Me.GP_oprawa_16.Style.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.GP_oprawa_16.Style.TextAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Center
        Me.GP_oprawa_16.Style.TextColor = System.Drawing.Color.Gray
        Me.GP_oprawa_16.Style.TextLineAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Near
        '
        '
        '
        Me.GP_oprawa_16.StyleMouseDown.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        '
        '
        Me.GP_oprawa_16.StyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        'TableLayoutPanel10
        '
        resources.ApplyResources(Me.TableLayoutPanel10, "TableLayoutPanel10")
        Me.TableLayoutPanel10.Controls.Add(Me.btn_S, 2, 0)
        Me.TableLayoutPanel10.Controls.Add(Me.btn_Z, 1, 0)
        Me.TableLayoutPanel10.Controls.Add(Me.btn_K, 0, 0)
        Me.TableLayoutPanel10.Name = "TableLayoutPanel10"
        '
        'btn_S
        '
        Me.btn_S.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btn_S.AntiAlias = True
        Me.btn_S.BackColor = System.Drawing.Color.Transparent
        Me.btn_S.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueOrb
        resources.ApplyResources(Me.btn_S, "btn_S")
        Me.btn_S.Name = "btn_S"
        Me.btn_S.PopupSide = DevComponents.DotNetBar.ePopupSide.Bottom
        Me.btn_S.ShowSubItems = False
        Me.btn_S.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.btn_S.SubItemsExpandWidth = 30
        '
        'btn_Z
        '
        Me.btn_Z.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btn_Z.AntiAlias = True
        Me.btn_Z.BackColor = System.Drawing.Color.Transparent
        Me.btn_Z.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueOrb
        resources.ApplyResources(Me.btn_Z, "btn_Z")
        Me.btn_Z.Name = "btn_Z"
        Me.btn_Z.PopupSide = DevComponents.DotNetBar.ePopupSide.Bottom
        Me.btn_Z.ShowSubItems = False
        Me.btn_Z.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.btn_Z.SubItemsExpandWidth = 30
        '
        'btn_K
        '
        Me.btn_K.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btn_K.AntiAlias = True
        Me.btn_K.BackColor = System.Drawing.Color.Transparent
        Me.btn_K.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueOrb
        resources.ApplyResources(Me.btn_K, "btn_K")
        Me.btn_K.Name = "btn_K"
        Me.btn_K.PopupSide = DevComponents.DotNetBar.ePopupSide.Bottom
        Me.btn_K.ShowSubItems = False
        Me.btn_K.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.btn_K.SubItemsExpandWidth = 30
        '
        'Form_DomyslnaKolejnoscNiepelnych
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.CaptionFont = New System.Drawing.Font("Arial", 9.0!)
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.TableLayoutPanel4)
        Me.DoubleBuffered = True
        Me.EnableGlass = True
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Form_DomyslnaKolejnoscNiepelnych"
        Me.ShowInTaskbar = False
        Me.TopLeftCornerSize = 0
        Me.TopRightCornerSize = 0
        Me.TableLayoutPanel4.ResumeLayout(False)
        Me.tlp2.ResumeLayout(False)
        Me.gp.ResumeLayout(False)
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.GroupPanel1.ResumeLayout(False)
        Me.GroupPanel1.PerformLayout()
        Me.TableLayoutPanel5.ResumeLayout(False)
        Me.GP2_Form_KolejnoscNiepelnych.ResumeLayout(False)
        Me.GP2_Form_KolejnoscNiepelnych.PerformLayout()
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.GP_oprawa_16.ResumeLayout(False)
        Me.GP_oprawa_16.PerformLayout()
        Me.TableLayoutPanel10.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents TableLayoutPanel4 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents LabelX15 As DevComponents.DotNetBar.LabelX
    Friend WithEvents tlp2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents btn_Anuluj As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btn_Restore As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btn_OK As DevComponents.DotNetBar.ButtonX
    Friend WithEvents gp As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents TableLayoutPanel3 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents GroupPanel1 As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents TableLayoutPanel5 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents btn_S12 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btn_S8 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btn_S16 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btn_S4 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents GP2_Form_KolejnoscNiepelnych As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents SG As DevComponents.DotNetBar.SuperGrid.SuperGridControl
    Friend WithEvents GP_oprawa_16 As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents TableLayoutPanel10 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents btn_S As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btn_Z As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btn_K As DevComponents.DotNetBar.ButtonX
    Friend WithEvents LabelX1 As DevComponents.DotNetBar.LabelX
End Class
End Namespace
