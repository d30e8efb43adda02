' Sets up the form when it is created and loaded, handles Escape, blocks the viewer's context menu
' and offers a comma-splitting helper. Load starts with the form fully transparent, fills the
' margin spinners with fixed defaults and then branches on SettingsExporter.IsBorderVisible. When
' that is false, the file state is reset and Button_DodajSpady is disabled. When it is true, the
' button is enabled and, once _isLoading is cleared, a preview of the current page is generated.
Imports System.IO

Namespace Prinera
Partial Public Class Dodatkowe_Spadododawacz_OK
    Inherits DevComponents.DotNetBar.Office2007Form

    ''' <summary>
    ''' Set by the Escape key and cleared again on every load.
    ''' </summary>
    Private _cancelRequested As Boolean = False
    Public NazwaPDFprzetwarzany As String = ""
    Private _isLoading As Boolean = False
    ''' <summary>
    ''' Upper bound 1, so this holds two elements.
    ''' </summary>
    Private _selectedPages(1) As Boolean

    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub OnFormKeyDown(ByVal d As Object, ByVal e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            ' Only records the request; the flag is not read in this method.
            _cancelRequested = True
        End If
    End Sub

    Private Sub OnFormLoad(ByVal d As Object, ByVal e As EventArgs) Handles Me.Load
        ' Nothing in this method restores the opacity.
        Me.Opacity = 0

        SettingsExport.SettingsExporter.DecorationsEnabled = False
        ' ladowanie startowe
        Me.MainTableLayoutPanel.Dock = System.Windows.Forms.DockStyle.None
        Me.SpinnerProgress.Visible = False
        Me.SpinnerProgress.IsRunning = False

        ' Stays True for the whole setup and is cleared just before the preview step.
        _isLoading = True

        SettingsExport.SettingsExporter.ApplyColorScheme(Me)

        _cancelRequested = False ' zerowanie zatrzymania
        NUD_SpadL.Value = 3
        NUD_SpadP.Value = 3
        NUD_SpadG.Value = 3
        NUD_SpadD.Value = 3
        NUD_OWL.Value = 0
        NUD_OWP.Value = 0
        NUD_OWD.Value = 0
        NUD_OWG.Value = 0
        NUD_SWL.Value = 0.1
        NUD_SWP.Value = 0.1
        NUD_SWG.Value = 0.1
        NUD_SWD.Value = 0.1
        If SettingsExport.SettingsExporter.IsBorderVisible = False Then

            nud_Filepage.Value = 1
            ' Pins the page selector to page 1 while no file is set.
            nud_Filepage.Maximum = 1
            NazwaPDFprzetwarzany = ""
            GroupPanel1.Text = My.Resources.ResourceStrings.txtPDF_przetwarzany & " " & "(" & "Brak pliku" & ")"

            ' reset ustawień
            NazwaPDFprzetwarzany = ""
            ButtonX_Otworz.Text = My.Resources.ResourceStrings.txtOtworz
            SB_ZakresStron.Value = False
            TextBox_Zakres.Text = ""
            NazwaPDFprzetwarzany = ""
            TextBox_Zakres.Text = ""
            ButtonX_Otworz.Enabled = True
            tlp_ZakresStron.Enabled = True

            ChB_Optymalizacja.Enabled = True
            Button_DodajSpady.Enabled = False
        Else

            Button_DodajSpady.Enabled = True
        End If
        ' Each load gets a new empty stream, and the viewer is closed.
        outputStreamSpadododawacz = New MemoryStream
        Viewer.Close()

        btn_ViewerSzerokosc.Checked = False
        btn_ViewerFit.Checked = False
        btn_ViewerWysokosc.Checked = False

        btn_Zoom100.Checked = False
        btn_WorkMode.Checked = False
        btn_Lupka.Checked = False
        btn_ZoomPlus30.Checked = False
        btn_ZoomMinus30.Checked = False
        btn_PaskiPrzewijania.Checked = False
        btn_SIATKA_I.Checked = False
        btn_PreviewTrue.Checked = True
        nud_Filepage.Enabled = False

        SettingsExport.SettingsExporter.OutputFileSuffix = StringTable.StringTable.LookupString(110462)
        _isLoading = False

        ' The preview uses the nud_Filepage value as left by the setup above.
        If SettingsExport.SettingsExporter.IsBorderVisible Then
            GenerujPodglad(nud_Filepage.Value)
        End If
    End Sub


    Private Sub OnViewerContextMenuShowing(ByVal d As Object, ByVal e As ceTe.DynamicPDF.Viewer.ContextMenuShowingEventArgs) Handles Viewer.ContextMenuShowing
        e.Cancel = True ' zablokowania menu podręcznego - użyteczne

    End Sub

    Public Function Prawy_przecinek(ByVal txt As String) As String
        ' Returns the text after the last comma, so "1,2,5" gives "5". Input with no comma is
        ' returned whole.
        Dim z() As String = txt.Split(",")
        Return z(z.GetUpperBound(0))
    End Function

End Class
End Namespace
