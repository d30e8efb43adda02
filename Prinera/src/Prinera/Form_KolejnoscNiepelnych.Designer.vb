Namespace Prinera
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_KolejnoscNiepelnych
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form_KolejnoscNiepelnych))
        Dim GridColumn1 As DevComponents.DotNetBar.SuperGrid.GridColumn = New DevComponents.DotNetBar.SuperGrid.GridColumn()
        Dim Background1 As DevComponents.DotNetBar.SuperGrid.Style.Background = New DevComponents.DotNetBar.SuperGrid.Style.Background()
        Me.TableLayoutPanel4 = New System.Windows.Forms.TableLayoutPanel()
        Me.LabelX1 = New DevComponents.DotNetBar.LabelX()
        Me.GP2_Form_KolejnoscNiepelnych = New DevComponents.DotNetBar.Controls.GroupPanel()
        Me.SG_KolejnoscArkuszy = New DevComponents.DotNetBar.SuperGrid.SuperGridControl()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.tlp2 = New System.Windows.Forms.TableLayoutPanel()
        Me.btn_Anuluj = New DevComponents.DotNetBar.ButtonX()
        Me.btn_OK = New DevComponents.DotNetBar.ButtonX()
        Me.TableLayoutPanel4.SuspendLayout()
        Me.GP2_Form_KolejnoscNiepelnych.SuspendLayout()
        Me.tlp2.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel4
        '
        resources.ApplyResources(Me.TableLayoutPanel4, "TableLayoutPanel4")
        Me.TableLayoutPanel4.Controls.Add(Me.LabelX1, 0, 1)
        Me.TableLayoutPanel4.Controls.Add(Me.GP2_Form_KolejnoscNiepelnych, 0, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.tlp2, 0, 2)
        Me.TableLayoutPanel4.Name = "TableLayoutPanel4"
        '
        'LabelX1
        '
        Me.LabelX1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        resources.ApplyResources(Me.LabelX1, "LabelX1")
        Me.LabelX1.Name = "LabelX1"
        Me.LabelX1.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.LabelX1.TextAlignment = System.Drawing.StringAlignment.Center
        Me.LabelX1.TextLineAlignment = System.Drawing.StringAlignment.Near
        Me.LabelX1.WordWrap = True
        '
        'GP2_Form_KolejnoscNiepelnych
        '
        Me.GP2_Form_KolejnoscNiepelnych.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(242, Byte), Integer))
        Me.GP2_Form_KolejnoscNiepelnych.CanvasColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(242, Byte), Integer))
        Me.GP2_Form_KolejnoscNiepelnych.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.GP2_Form_KolejnoscNiepelnych.Controls.Add(Me.SG_KolejnoscArkuszy)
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
        'SG_KolejnoscArkuszy
        '
        Me.SG_KolejnoscArkuszy.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(242, Byte), Integer))
        Me.SG_KolejnoscArkuszy.Cursor = System.Windows.Forms.Cursors.SizeWE
        Me.SG_KolejnoscArkuszy.DefaultVisualStyles.ColumnHeaderStyles.Default.Font = New System.Drawing.Font("Trebuchet MS", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        resources.ApplyResources(Me.SG_KolejnoscArkuszy, "SG_KolejnoscArkuszy")
        Me.SG_KolejnoscArkuszy.FilterExprColors.SysFunction = System.Drawing.Color.DarkRed
        Me.SG_KolejnoscArkuszy.ForeColor = System.Drawing.Color.Black
        Me.SG_KolejnoscArkuszy.LicenseKey = "YOUR-SUPERGRID-LICENSE-KEY"
        Me.SG_KolejnoscArkuszy.Name = "SG_KolejnoscArkuszy"
        '
        '
        '
        Me.SG_KolejnoscArkuszy.PrimaryGrid.ColumnHeader.RowHeight = 33
        GridColumn1.ColumnSortMode = DevComponents.DotNetBar.SuperGrid.ColumnSortMode.None
        Background1.Color1 = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Background1.Color2 = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        GridColumn1.HeaderStyles.Default.Background = Background1
        GridColumn1.HeaderStyles.Default.TextColor = System.Drawing.Color.Black
        GridColumn1.Name = "GC1"
        GridColumn1.ResizeMode = DevComponents.DotNetBar.SuperGrid.ColumnResizeMode.None
        Me.SG_KolejnoscArkuszy.PrimaryGrid.Columns.Add(GridColumn1)
        Me.SG_KolejnoscArkuszy.PrimaryGrid.DefaultRowHeight = 33
        Me.SG_KolejnoscArkuszy.PrimaryGrid.InitialActiveRow = DevComponents.DotNetBar.SuperGrid.RelativeRow.None
        Me.SG_KolejnoscArkuszy.PrimaryGrid.InitialSelection = DevComponents.DotNetBar.SuperGrid.RelativeSelection.None
        Me.SG_KolejnoscArkuszy.PrimaryGrid.MultiSelect = False
        Me.SG_KolejnoscArkuszy.PrimaryGrid.ShowRowHeaders = False
        Me.SG_KolejnoscArkuszy.PrimaryGrid.SizingStyle = DevComponents.DotNetBar.SuperGrid.Style.StyleType.Default
        Me.SG_KolejnoscArkuszy.PrimaryGrid.Visible = False
        Me.SG_KolejnoscArkuszy.SizingStyle = DevComponents.DotNetBar.SuperGrid.Style.StyleType.Default
        Me.SG_KolejnoscArkuszy.TouchEnabled = False
        Me.SG_KolejnoscArkuszy.VScrollBarVisible = False
        '
        'TableLayoutPanel2
        '
        resources.ApplyResources(Me.TableLayoutPanel2, "TableLayoutPanel2")
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        '
        'tlp2
        '
        resources.ApplyResources(Me.tlp2, "tlp2")
        Me.tlp2.Controls.Add(Me.btn_Anuluj, 1, 0)
        Me.tlp2.Controls.Add(Me.btn_OK, 2, 0)
        Me.tlp2.Name = "tlp2"
        '
        'btn_Anuluj
        '
        Me.btn_Anuluj.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btn_Anuluj.AntiAlias = True
        Me.btn_Anuluj.BackColor = System.Drawing.Color.Transparent
        Me.btn_Anuluj.Checked = True
        Me.btn_Anuluj.ColorTable = DevComponents.DotNetBar.eButtonColor.Office2007WithBackground
        resources.ApplyResources(Me.btn_Anuluj, "btn_Anuluj")
        Me.btn_Anuluj.Name = "btn_Anuluj"
        Me.btn_Anuluj.PopupSide = DevComponents.DotNetBar.ePopupSide.Bottom
        Me.btn_Anuluj.ShowSubItems = False
        Me.btn_Anuluj.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.btn_Anuluj.SubItemsExpandWidth = 30
        '
        'btn_OK
        '
        Me.btn_OK.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btn_OK.AntiAlias = True
        Me.btn_OK.BackColor = System.Drawing.Color.Transparent
        Me.btn_OK.Checked = True
        Me.btn_OK.ColorTable = DevComponents.DotNetBar.eButtonColor.Office2007WithBackground
        resources.ApplyResources(Me.btn_OK, "btn_OK")
        Me.btn_OK.Name = "btn_OK"
        Me.btn_OK.PopupSide = DevComponents.DotNetBar.ePopupSide.Bottom
        Me.btn_OK.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.btn_OK.SubItemsExpandWidth = 24
        '
        'Form_KolejnoscNiepelnych
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.CaptionFont = New System.Drawing.Font("Trebuchet MS", 9.0!)
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.TableLayoutPanel4)
        Me.DoubleBuffered = True
        Me.EnableGlass = True
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Form_KolejnoscNiepelnych"
        Me.ShowInTaskbar = False
        Me.TopLeftCornerSize = 0
        Me.TopRightCornerSize = 0
        Me.TableLayoutPanel4.ResumeLayout(False)
        Me.GP2_Form_KolejnoscNiepelnych.ResumeLayout(False)
        Me.GP2_Form_KolejnoscNiepelnych.PerformLayout()
        Me.tlp2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanel4 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents tlp2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents btn_Anuluj As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btn_OK As DevComponents.DotNetBar.ButtonX
    Friend WithEvents GP2_Form_KolejnoscNiepelnych As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents SG_KolejnoscArkuszy As DevComponents.DotNetBar.SuperGrid.SuperGridControl
    Friend WithEvents LabelX1 As DevComponents.DotNetBar.LabelX
End Class
End Namespace
