' Designer-side declarations of a DotNetBar Office2007 form: the layout panels, buttons, page
' selector and DynamicPDF viewer it hosts, a held viewer View, a public in-memory stream, and
' disposal of the designer's component container.
Namespace Prinera
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class Dodatkowe_Spadododawacz_OK
    Inherits DevComponents.DotNetBar.Office2007Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The container is released only on an explicit Dispose call (disposing True), and the
        ' Nothing check covers a form with no container-owned components.
        If disposing AndAlso _components IsNot Nothing Then
            _components.Dispose()
        End If
        ' Runs on every path, so the base form still frees its own resources when the container is
        ' absent.
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private _components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets methods attach to these controls' events through Handles clauses.
    ''' </summary>
    Friend WithEvents tlp_ZoomViewerI As TableLayoutPanel
    Friend WithEvents btn_ViewerSzerokosc As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btn_ViewerFit As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btn_ViewerWysokosc As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btn_Zoom100 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btn_ZoomPlus30 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btn_ZoomMinus30 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btn_WorkMode As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btn_Lupka As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btn_PaskiPrzewijania As DevComponents.DotNetBar.ButtonX
    Friend WithEvents Viewer As ceTe.DynamicPDF.Viewer.PdfViewer
    Friend WithEvents btn_SIATKA_I As DevComponents.DotNetBar.ButtonX
    Friend WithEvents TableLayoutPanel5 As TableLayoutPanel
    Friend WithEvents TableLayoutPanel21 As TableLayoutPanel
    Friend WithEvents nud_Filepage As NumericUpDown
    Friend WithEvents LabelX10 As DevComponents.DotNetBar.LabelX
    Friend WithEvents TableLayoutPanel12 As TableLayoutPanel
    Friend WithEvents btn_PreviewTrue As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ToolTip1 As ToolTip
    Friend WithEvents GroupPanel6 As DevComponents.DotNetBar.Controls.GroupPanel

    ''' <summary>
    ''' A class-level Dim is Private.
    ''' </summary>
    Dim _currentView As ceTe.DynamicPDF.Viewer.View

    ''' <summary>
    ''' Public, so other code can assign or read it; this Dispose does not release it.
    ''' </summary>
    Public outputStreamSpadododawacz As System.IO.MemoryStream

End Class
End Namespace
