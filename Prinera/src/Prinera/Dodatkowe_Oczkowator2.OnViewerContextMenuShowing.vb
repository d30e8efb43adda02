' Suppresses the PDF viewer's right-click menu by cancelling each ContextMenuShowing event it
' raises.
Imports ceTe.DynamicPDF.Viewer

Namespace Prinera
Partial Public Class Dodatkowe_Oczkowator2
    Inherits DevComponents.DotNetBar.Office2007Form

    Private Sub OnViewerContextMenuShowing(d As Object, e As ContextMenuShowingEventArgs) Handles Viewer.ContextMenuShowing
        ' No event data is inspected, so the menu is cancelled in every case.
        e.Cancel = True
    End Sub
End Class
End Namespace
