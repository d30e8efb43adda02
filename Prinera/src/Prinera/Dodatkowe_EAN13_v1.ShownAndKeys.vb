Imports System.ComponentModel

Namespace Prinera
Partial Public Class Dodatkowe_EAN13_v1
    Inherits DevComponents.DotNetBar.Office2007Form

    Private przerwac_dzialanie_modulu As Boolean
#Enable Warning IDE0052 ' Remove unread private members
#Enable Warning IDE0052 ' Remove unread private members
#Enable Warning IDE0060 ' Usuń nieużywany parametr
#Enable Warning IDE0060 ' Usuń nieużywany parametr
#Enable Warning IDE0060 ' Usuń nieużywany parametr
#Disable Warning IDE0051 ' Usuń nieużywane prywatne składowe
    Private Sub CP_VisibleChanged(ByVal d As System.Object, ByVal e As System.EventArgs) Handles CP.VisibleChanged
#Enable Warning IDE0051 ' Usuń nieużywane prywatne składowe
        If CP.Visible Then
            CancelButton = Nothing
            TableLayoutPanel13.Visible = False
            EP_Parametry.Visible = False
            ' Fill lets TLP take the space freed by the hidden controls.
            TLP.Dock = DockStyle.Fill

            Cursor.Current = Cursors.WaitCursor
        Else
            CancelButton = BTB_Anuluj
            TLP.Dock = DockStyle.None

            EP_Parametry.Visible = True
            TableLayoutPanel13.Visible = True

            Cursor.Current = Cursors.Default
        End If

        ' Refresh repaints at once, so the new layout shows before the UI thread is busy.
        Refresh()
    End Sub
#Enable Warning IDE0060 ' Usuń nieużywany parametr

#Enable Warning IDE0052 ' Remove unread private members
#Enable Warning IDE0060 ' Usuń nieużywany parametr


    'Keydown
#Enable Warning IDE0060 ' Usuń nieużywany parametr
#Enable Warning IDE0060 ' Usuń nieużywany parametr
#Disable Warning IDE0051 ' Usuń nieużywane prywatne składowe
    Private Sub OnFormKeyDown(ByVal d As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
#Enable Warning IDE0051 ' Usuń nieużywane prywatne składowe
        If e.KeyCode = Keys.Escape Then
            ' Only set here, never cleared.
            przerwac_dzialanie_modulu = True
        End If
    End Sub
#Enable Warning IDE0060 ' Usuń nieużywany parametr

#Enable Warning IDE0060 ' Usuń nieużywany parametr
#Enable Warning IDE0060 ' Usuń nieużywany parametr
#Disable Warning IDE0051 ' Usuń nieużywane prywatne składowe
    Private Sub OnFormShown(ByVal d As System.Object, ByVal e As System.EventArgs) Handles Me.Shown
#Enable Warning IDE0051 ' Usuń nieużywane prywatne składowe
        ' Opacity runs from 0.0 to 1.0 and larger values are clamped, so 100 means fully opaque.
        Opacity = 100
        ' Turned off while the dialog is open. MarkClosing turns it back on.
        SettingsExport.SettingsExporter.DecorationsEnabled = False
    End Sub

#Enable Warning IDE0060 ' Usuń nieużywany parametr
#Enable Warning IDE0060 ' Usuń nieużywany parametr
#Disable Warning IDE0051 ' Usuń nieużywane prywatne składowe
    Private Sub MarkClosing(ByVal d As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
#Enable Warning IDE0051 ' Usuń nieużywane prywatne składowe
        SettingsExport.SettingsExporter.DecorationsEnabled = True
    End Sub
#Enable Warning IDE0060 ' Usuń nieużywany parametr


#Enable Warning IDE0060 ' Usuń nieużywany parametr


#Enable Warning IDE0052 ' Remove unread private members
#Enable Warning IDE0052 ' Remove unread private members
End Class
End Namespace
