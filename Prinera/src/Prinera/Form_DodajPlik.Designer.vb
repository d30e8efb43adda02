Namespace Prinera
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_DodajPlik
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form_DodajPlik))
        Me.OpenFileDialog2 = New System.Windows.Forms.OpenFileDialog()
        Me.OK_Button = New DevComponents.DotNetBar.ButtonX()
        Me.Cancel_Button = New DevComponents.DotNetBar.ButtonX()
        Me.GroupPanel2 = New DevComponents.DotNetBar.Controls.GroupPanel()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label_IloscStron = New DevComponents.DotNetBar.LabelX()
        Me.NUD_Strona = New DevComponents.Editors.IntegerInput()
        Me.LabelX1 = New DevComponents.DotNetBar.LabelX()
        Me.Button_Open = New DevComponents.DotNetBar.ButtonX()
        Me.ViewerSTARY = New O2S.Components.PDFView4NET.PDFPageView()
        Me.PdfDocumentSTARY = New O2S.Components.PDFView4NET.PDFDocument(Me.components)
        Me.PdfDocumentNowy = New O2S.Components.PDFView4NET.PDFDocument(Me.components)
        Me.ViewerNOWY = New O2S.Components.PDFView4NET.PDFPageView()
        Me.LabelX2 = New DevComponents.DotNetBar.LabelX()
        Me.GroupPanel2.SuspendLayout
        Me.TableLayoutPanel2.SuspendLayout
        Me.TableLayoutPanel1.SuspendLayout
        CType(Me.NUD_Strona, System.ComponentModel.ISupportInitialize).BeginInit
        Me.SuspendLayout
        '
        'OpenFileDialog2
        '
        resources.ApplyResources(Me.OpenFileDialog2, "OpenFileDialog2")
        '
        'OK_Button
        '
        Me.OK_Button.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.OK_Button.BackColor = System.Drawing.Color.Transparent
        Me.OK_Button.Checked = true
        Me.OK_Button.ColorTable = CType(8, DevComponents.DotNetBar.eButtonColor)
        resources.ApplyResources(Me.OK_Button, "OK_Button")
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Style = CType(8, DevComponents.DotNetBar.eDotNetBarStyle)
        '
        'Cancel_Button
        '
        Me.Cancel_Button.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.Cancel_Button.BackColor = System.Drawing.Color.Transparent
        Me.Cancel_Button.Checked = true
        Me.Cancel_Button.ColorTable = CType(8, DevComponents.DotNetBar.eButtonColor)
        Me.Cancel_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        resources.ApplyResources(Me.Cancel_Button, "Cancel_Button")
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.Style = CType(8, DevComponents.DotNetBar.eDotNetBarStyle)
        '
        'GroupPanel2
        '
        Me.GroupPanel2.BackColor = System.Drawing.Color.FromArgb(CType(CType(45,Byte),Integer), CType(CType(45,Byte),Integer), CType(CType(48,Byte),Integer))
        Me.GroupPanel2.CanvasColor = System.Drawing.Color.FromArgb(CType(CType(45,Byte),Integer), CType(CType(45,Byte),Integer), CType(CType(48,Byte),Integer))
        Me.GroupPanel2.ColorSchemeStyle = CType(8, DevComponents.DotNetBar.eDotNetBarStyle)
        Me.GroupPanel2.Controls.Add(Me.TableLayoutPanel2)
        Me.GroupPanel2.DisabledBackColor = System.Drawing.Color.Empty
        Me.GroupPanel2.DrawTitleBox = false
        resources.ApplyResources(Me.GroupPanel2, "GroupPanel2")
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
        Me.GroupPanel2.StyleMouseOver.BorderColor = System.Drawing.Color.FromArgb(CType(CType(255,Byte),Integer), CType(CType(130,Byte),Integer), CType(CType(0,Byte),Integer))
        Me.GroupPanel2.StyleMouseOver.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        'TableLayoutPanel2
        '
        resources.ApplyResources(Me.TableLayoutPanel2, "TableLayoutPanel2")
        Me.TableLayoutPanel2.Controls.Add(Me.TableLayoutPanel1, 0, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.Button_Open, 0, 0)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        '
        'TableLayoutPanel1
        '
        resources.ApplyResources(Me.TableLayoutPanel1, "TableLayoutPanel1")
        Me.TableLayoutPanel1.Controls.Add(Me.Label_IloscStron, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.NUD_Strona, 2, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.LabelX1, 1, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        '
        'Label_IloscStron
        '
        resources.ApplyResources(Me.Label_IloscStron, "Label_IloscStron")
        '
        '
        '
        Me.Label_IloscStron.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.Label_IloscStron.Name = "Label_IloscStron"
        Me.Label_IloscStron.Style = CType(8, DevComponents.DotNetBar.eDotNetBarStyle)
        '
        'NUD_Strona
        '
        '
        '
        '
        Me.NUD_Strona.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.NUD_Strona.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        '
        '
        '
        Me.NUD_Strona.ButtonFreeText.Shortcut = DevComponents.DotNetBar.eShortcut.F2
        resources.ApplyResources(Me.NUD_Strona, "NUD_Strona")
        Me.NUD_Strona.MinValue = 1
        Me.NUD_Strona.Name = "NUD_Strona"
        Me.NUD_Strona.ShowUpDown = true
        Me.NUD_Strona.Value = 1
        '
        'LabelX1
        '
        resources.ApplyResources(Me.LabelX1, "LabelX1")
        '
        '
        '
        Me.LabelX1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX1.Name = "LabelX1"
        Me.LabelX1.Style = CType(8, DevComponents.DotNetBar.eDotNetBarStyle)
        '
        'Button_Open
        '
        Me.Button_Open.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.Button_Open.BackColor = System.Drawing.Color.Transparent
        Me.Button_Open.Checked = true
        Me.Button_Open.ColorTable = CType(8, DevComponents.DotNetBar.eButtonColor)
        resources.ApplyResources(Me.Button_Open, "Button_Open")
        Me.Button_Open.Name = "Button_Open"
        Me.Button_Open.Style = CType(8, DevComponents.DotNetBar.eDotNetBarStyle)
        '
        'ViewerSTARY
        '
        '
        '
        '
        Me.ViewerSTARY.ActivePageBorderColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.ViewerSTARY, "ViewerSTARY")
        Me.ViewerSTARY.BackColor = System.Drawing.Color.Transparent
        Me.ViewerSTARY.CacheRenderedPages = false
        Me.ViewerSTARY.DefaultEllipseAnnotationBorderWidth = 1R
        Me.ViewerSTARY.DefaultInkAnnotationWidth = 1R
        Me.ViewerSTARY.DefaultRectangleAnnotationBorderWidth = 1R
        Me.ViewerSTARY.Document = Me.PdfDocumentSTARY
        Me.ViewerSTARY.DownscaleLargeImages = false
        Me.ViewerSTARY.EnableRepeatedKeys = false
        Me.ViewerSTARY.MouseWheelScrollDelta = 3
        Me.ViewerSTARY.Name = "ViewerSTARY"
        Me.ViewerSTARY.PageBorderColor = System.Drawing.Color.White
        Me.ViewerSTARY.PageDisplayLayout = CType(1, O2S.Components.PDFView4NET.PDFPageDisplayLayout)
        Me.ViewerSTARY.PageNumber = 0
        Me.ViewerSTARY.RenderingProgressColor = System.Drawing.Color.Empty
        Me.ViewerSTARY.RenderingProgressDisplay = CType(0, O2S.Components.PDFView4NET.PDFRenderingProgressDisplayMode)
        Me.ViewerSTARY.RenderPageOnZoomOut = true
        Me.ViewerSTARY.RequiredFormFieldHighlightColor = System.Drawing.Color.Empty
        Me.ViewerSTARY.ScrollPosition = New System.Drawing.Point(0, 0)
        Me.ViewerSTARY.ShowAnnotations = false
        Me.ViewerSTARY.SubstituteFonts = Nothing
        Me.ViewerSTARY.WorkMode = CType(0, O2S.Components.PDFView4NET.UserInteractiveWorkMode)
        Me.ViewerSTARY.ZoomMode = CType(3, O2S.Components.PDFView4NET.PDFZoomMode)
        '
        'PdfDocumentSTARY
        '
        Me.PdfDocumentSTARY.Metadata = Nothing
        Me.PdfDocumentSTARY.PageLayout = CType(0, O2S.Components.PDFView4NET.PDFPageLayout)
        Me.PdfDocumentSTARY.PageMode = CType(0, O2S.Components.PDFView4NET.PDFPageMode)
        Me.PdfDocumentSTARY.PrerenderDocumentPages = true
        Me.PdfDocumentSTARY.SerialNumber = ""
        '
        'PdfDocumentNowy
        '
        Me.PdfDocumentNowy.Metadata = Nothing
        Me.PdfDocumentNowy.PageLayout = CType(0, O2S.Components.PDFView4NET.PDFPageLayout)
        Me.PdfDocumentNowy.PageMode = CType(0, O2S.Components.PDFView4NET.PDFPageMode)
        Me.PdfDocumentNowy.PrerenderDocumentPages = true
        Me.PdfDocumentNowy.SerialNumber = ""
        '
        'ViewerNOWY
        '
        '
        '
        '
        Me.ViewerNOWY.ActivePageBorderColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.ViewerNOWY, "ViewerNOWY")
        Me.ViewerNOWY.BackColor = System.Drawing.Color.Transparent
        Me.ViewerNOWY.CacheRenderedPages = false
        Me.ViewerNOWY.DefaultEllipseAnnotationBorderWidth = 1R
        Me.ViewerNOWY.DefaultInkAnnotationWidth = 1R
        Me.ViewerNOWY.DefaultRectangleAnnotationBorderWidth = 1R
        Me.ViewerNOWY.Document = Me.PdfDocumentNowy
        Me.ViewerNOWY.DownscaleLargeImages = false
        Me.ViewerNOWY.EnableRepeatedKeys = false
        Me.ViewerNOWY.MouseWheelScrollDelta = 3
        Me.ViewerNOWY.Name = "ViewerNOWY"
        Me.ViewerNOWY.PageBorderColor = System.Drawing.Color.White
        Me.ViewerNOWY.PageDisplayLayout = CType(1, O2S.Components.PDFView4NET.PDFPageDisplayLayout)
        Me.ViewerNOWY.PageNumber = 0
        Me.ViewerNOWY.RenderingProgressColor = System.Drawing.Color.Empty
        Me.ViewerNOWY.RenderingProgressDisplay = CType(0, O2S.Components.PDFView4NET.PDFRenderingProgressDisplayMode)
        Me.ViewerNOWY.RenderPageOnZoomOut = true
        Me.ViewerNOWY.RequiredFormFieldHighlightColor = System.Drawing.Color.Empty
        Me.ViewerNOWY.ScrollPosition = New System.Drawing.Point(0, 0)
        Me.ViewerNOWY.ShowAnnotations = false
        Me.ViewerNOWY.SubstituteFonts = Nothing
        Me.ViewerNOWY.WorkMode = CType(0, O2S.Components.PDFView4NET.UserInteractiveWorkMode)
        Me.ViewerNOWY.ZoomMode = CType(3, O2S.Components.PDFView4NET.PDFZoomMode)
        '
        'LabelX2
        '
        resources.ApplyResources(Me.LabelX2, "LabelX2")
        '
        '
        '
        Me.LabelX2.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelX2.Name = "LabelX2"
        Me.LabelX2.Style = CType(8, DevComponents.DotNetBar.eDotNetBarStyle)
        '
        'Form_DodajPlik
        '
        Me.AcceptButton = Me.OK_Button
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BottomLeftCornerSize = 0
        Me.BottomRightCornerSize = 0
        Me.CancelButton = Me.Cancel_Button
        Me.CaptionFont = New System.Drawing.Font("Microsoft YaHei", 9!)
        Me.Controls.Add(Me.LabelX2)
        Me.Controls.Add(Me.ViewerNOWY)
        Me.Controls.Add(Me.ViewerSTARY)
        Me.Controls.Add(Me.OK_Button)
        Me.Controls.Add(Me.Cancel_Button)
        Me.Controls.Add(Me.GroupPanel2)
        Me.DoubleBuffered = true
        Me.EnableGlass = true
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = false
        Me.MinimizeBox = false
        Me.Name = "Form_DodajPlik"
        Me.ShowInTaskbar = false
        Me.TopLeftCornerSize = 0
        Me.TopRightCornerSize = 0
        Me.GroupPanel2.ResumeLayout(false)
        Me.TableLayoutPanel2.ResumeLayout(false)
        Me.TableLayoutPanel1.ResumeLayout(false)
        Me.TableLayoutPanel1.PerformLayout
        CType(Me.NUD_Strona, System.ComponentModel.ISupportInitialize).EndInit
        Me.ResumeLayout(false)
        Me.PerformLayout

End Sub
    Friend WithEvents OpenFileDialog2 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents GroupPanel2 As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents OK_Button As DevComponents.DotNetBar.ButtonX
    Friend WithEvents Cancel_Button As DevComponents.DotNetBar.ButtonX
    Friend WithEvents Button_Open As DevComponents.DotNetBar.ButtonX
    Friend WithEvents LabelX1 As DevComponents.DotNetBar.LabelX
    Friend WithEvents NUD_Strona As DevComponents.Editors.IntegerInput
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents ViewerSTARY As O2S.Components.PDFView4NET.PDFPageView
    Friend WithEvents PdfDocumentSTARY As O2S.Components.PDFView4NET.PDFDocument
    Friend WithEvents Label_IloscStron As DevComponents.DotNetBar.LabelX
    Friend WithEvents PdfDocumentNowy As O2S.Components.PDFView4NET.PDFDocument
    Friend WithEvents ViewerNOWY As O2S.Components.PDFView4NET.PDFPageView
    Friend WithEvents LabelX2 As DevComponents.DotNetBar.LabelX
End Class
End Namespace
