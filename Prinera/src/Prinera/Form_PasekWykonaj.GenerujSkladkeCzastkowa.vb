' Builds partial-sheet PDF files for the current imposition job and adds them to the main file
' list. The code first saves the user's margin and marker settings and forces a preset chosen by
' the caller. It then runs one pass per duplex side, and each pass writes one single-page PDF. On
' success, on a locked output file, on a rotated layout or on a failed save, the saved settings
' are written back and the print area is recalculated. This keeps the preset from leaking into
' later work.
Imports App.Geometry
Imports SettingsExport

Namespace Prinera
Partial Public Class Form_PasekWykonaj
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Parameter nr picks the marker preset: 0 turns every marker off, 1 keeps only net and gross
    ''' marks with length 1, and 2 enables all of them at length 2 with 5 pt descriptions. Any other
    ''' value keeps the user's markers and only disables the strips.
    ''' </summary>
    Public Sub GenerujSkladkeCzastkowa(ByVal nr As Integer)
        ' The wait cursor goes back to Default only at the normal end. The early Exit Sub paths do
        ' not reset it.
        Cursor.Current = System.Windows.Forms.Cursors.WaitCursor


        ' The viewer stays hidden while pages are generated. Each Exit Sub branch and the normal
        ' end make it visible again.
        Form_Glowna.sc_VieweryI.Visible = False

        ' These snapshots hold the marker toggles, lengths, diameter and font-size choices. They
        ' are written back to the forms at every restore point below.
        Dim zNETTO As Boolean = My.Forms.Znaczniki_Netto.sb_NETTO.Value
        Dim zBRUTTO As Boolean = My.Forms.Znaczniki_Brutto.sb_BRUTTO.Value
        Dim zPASERY As Boolean = My.Forms.Znaczniki_Pasery.sb_PASERY.Value
        Dim zPASKI As Boolean = My.Forms.Znaczniki_Paski.sb_PASKI.Value

        Dim zZND_LP As Single = My.Forms.Znaczniki_Netto.nud_ZnacznikiNettoDlugoscLP.Value
        Dim zZND_GD As Single = My.Forms.Znaczniki_Netto.nud_ZnacznikiNettoDlugoscGD.Value

        Dim zZBD_LP As Single = My.Forms.Znaczniki_Brutto.nud_ZnacznikiBruttoDlugoscLP.Value
        Dim zZBD_GD As Single = My.Forms.Znaczniki_Brutto.nud_ZnacznikiBruttoDlugoscGD.Value

        Dim zPSR As Single = My.Forms.Znaczniki_Pasery.nud_PaserySrednica.Value

        Dim zOPIS As Boolean = My.Forms.Znaczniki_Opis.sb_OPIS.Value

        Dim ro5 As Boolean = My.Forms.Znaczniki_Opis.Pt5Box.Checked
        Dim ro7 As Boolean = My.Forms.Znaczniki_Opis.Pt7Box.Checked
        Dim ro10 As Boolean = My.Forms.Znaczniki_Opis.Pt10Box.Checked
        Dim ro12 As Boolean = My.Forms.Znaczniki_Opis.Pt12Box.Checked
        Dim ro14 As Boolean = My.Forms.Znaczniki_Opis.Pt14Box.Checked

        ' The margin settings are stored before they are zeroed so the user's values can be put
        ' back afterwards.
        Dim tm1 As Single = My.Settings.MarginesLewy
        Dim tm2 As Single = My.Settings.MarginesPrawy
        Dim tm3 As Single = My.Settings.MarginesGorny
        Dim tm4 As Single = My.Settings.MarginesDolny

        ' Margins are forced to zero because the partial sheet uses the full paper size. They are
        ' zeroed again further down, after the print-area recalculation.
        My.Settings.MarginesLewy = 0
        My.Settings.MarginesPrawy = 0
        My.Settings.MarginesGorny = 0
        My.Settings.MarginesDolny = 0

        ' Strips are turned off for every preset, including values of nr outside 0 to 2.
        My.Forms.Znaczniki_Paski.sb_PASKI.Value = False

        If nr = 0 Then
            My.Forms.Znaczniki_Netto.sb_NETTO.Value = False
            My.Forms.Znaczniki_Brutto.sb_BRUTTO.Value = False
            My.Forms.Znaczniki_Pasery.sb_PASERY.Value = False
            My.Forms.Znaczniki_Opis.sb_OPIS.Value = False
        End If

        If nr = 1 Then
            My.Forms.Znaczniki_Netto.sb_NETTO.Value = True
            My.Forms.Znaczniki_Brutto.sb_BRUTTO.Value = True
            My.Forms.Znaczniki_Pasery.sb_PASERY.Value = False
            My.Forms.Znaczniki_Opis.sb_OPIS.Value = False

            My.Forms.Znaczniki_Netto.nud_ZnacznikiNettoDlugoscLP.Value = 1
            My.Forms.Znaczniki_Brutto.nud_ZnacznikiBruttoDlugoscLP.Value = 1
            My.Forms.Znaczniki_Netto.nud_ZnacznikiNettoDlugoscGD.Value = 1
            My.Forms.Znaczniki_Brutto.nud_ZnacznikiBruttoDlugoscGD.Value = 1
        End If

        If nr = 2 Then
            My.Forms.Znaczniki_Netto.sb_NETTO.Value = True
            My.Forms.Znaczniki_Brutto.sb_BRUTTO.Value = True
            My.Forms.Znaczniki_Pasery.sb_PASERY.Value = True
            My.Forms.Znaczniki_Opis.sb_OPIS.Value = True

            My.Forms.Znaczniki_Opis.Pt14Box.Checked = False
            My.Forms.Znaczniki_Opis.Pt12Box.Checked = False
            My.Forms.Znaczniki_Opis.Pt10Box.Checked = False
            My.Forms.Znaczniki_Opis.Pt7Box.Checked = False
            ' Only the 5 pt description size stays checked, so the description uses the smallest
            ' font.
            My.Forms.Znaczniki_Opis.Pt5Box.Checked = True

            My.Forms.Znaczniki_Netto.nud_ZnacznikiNettoDlugoscLP.Value = 2
            My.Forms.Znaczniki_Brutto.nud_ZnacznikiBruttoDlugoscLP.Value = 2
            My.Forms.Znaczniki_Netto.nud_ZnacznikiNettoDlugoscGD.Value = 2
            My.Forms.Znaczniki_Brutto.nud_ZnacznikiBruttoDlugoscGD.Value = 2

            My.Forms.Znaczniki_Pasery.nud_PaserySrednica.Value = 2
        End If

        ' The print area is recalculated from the zeroed margins and the preset just applied.
        Call SettingsExporter.RecalculatePrintArea()

        ImpositionState.IsSplitPages = True
        Dim nazwapliku As String = ""
        Dim licznik As Integer = 1
        Dim nazwaFolderu As String = ""

        My.Settings.MarginesDolny = 0
        My.Settings.MarginesGorny = 0
        My.Settings.MarginesPrawy = 0
        My.Settings.MarginesLewy = 0

        ImpositionState.IsRotated = False

        ' Two passes are made when either full-duplex option is checked, for example when B is
        ' checked. Each pass produces its own file. Otherwise one pass is made.
        If Form_Glowna.ButtonX_DwustronnyPelnyB.Checked = True Or Form_Glowna.ButtonX_DwustronnyPelnyC.Checked = True Then
            _duplexPassCount = 2
        Else
            _duplexPassCount = 1
        End If

        ' A skip chosen in an earlier load does not carry over to the files inserted below.
        SettingsExporter.IsPrinterReady = False
        For aktualna = 1 To _duplexPassCount
            ' Width adjust goes into PaddingTop and height adjust into PaddingLeft, and these feed
            ' the page width and height below.
            SettingsExporter.PaddingTop = ImpositionState.PaperWidthAdjust
            SettingsExporter.PaddingLeft = ImpositionState.PaperHeightAdjust

            ' The page size is the padding times UnitScale. For example, a padding of 100 with a
            ' UnitScale of 2 gives a page dimension of 200.
            Dim RozmiarPapieruXWyk As Single = SettingsExporter.PaddingTop * SettingsExporter.UnitScale
            Dim RozmiarPapieruYWyk As Single = SettingsExporter.PaddingLeft * SettingsExporter.UnitScale

            ' The output folder is the folder of the path in column 6 of the first list row. It is
            ' evaluated again on each pass.
            If Form_Glowna.DGW_ListaPlikowI.RowCount = 0 Then
                nazwaFolderu = ""
            Else
                nazwaFolderu = System.IO.Path.GetDirectoryName(Form_Glowna.DGW_ListaPlikowI.Item(6, 0).Value)
            End If


            ' With no folder available the user is asked to pick one. Cancelling ends the method
            ' after re-showing the viewer.
            If nazwaFolderu = "" Then
                If FolderBrowserDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                    nazwaFolderu = FolderBrowserDialog1.SelectedPath
                Else
                    Form_Glowna.sc_VieweryI.Visible = True
                    Exit Sub
                End If
            End If


' The counter grows until the name is free. If PDF_TEMP_1.pdf and PDF_TEMP_2.pdf already exist,
' the file becomes PDF_TEMP_3.pdf. The counter is kept between passes, so the second pass starts
' its search from the first pass's number.
Nazwanowa:
            If System.IO.File.Exists(nazwaFolderu & "\PDF_TEMP_" & licznik & ".pdf") Then
                licznik += 1
                GoTo Nazwanowa
            End If
            nazwapliku = nazwaFolderu & "\PDF_TEMP_" & licznik & ".pdf"

            '-------------------------------------------------------------------
            '---PRACA NA POJEDYNCZYM PLIKU
            '-------------------------------------------------------------------



            While Not ImpositionState.TryPrepareOutputFile(nazwapliku)
                ' Preparing the output file is retried until it succeeds or the imposition state
                ' reports the file as locked.
                If ImpositionState.IsOutputFileLocked Then Exit While
            End While

            ' A locked file restores all saved settings, recalculates the print area, closes this
            ' form and stops.
            If ImpositionState.IsOutputFileLocked Then

                My.Settings.MarginesLewy = tm1
                My.Settings.MarginesPrawy = tm2
                My.Settings.MarginesGorny = tm3
                My.Settings.MarginesDolny = tm4

                My.Forms.Znaczniki_Netto.sb_NETTO.Value = zNETTO
                My.Forms.Znaczniki_Brutto.sb_BRUTTO.Value = zBRUTTO
                My.Forms.Znaczniki_Pasery.sb_PASERY.Value = zPASERY
                My.Forms.Znaczniki_Opis.sb_OPIS.Value = zOPIS
                My.Forms.Znaczniki_Paski.sb_PASKI.Value = zPASKI

                My.Forms.Znaczniki_Opis.Pt5Box.Checked = ro5
                My.Forms.Znaczniki_Opis.Pt7Box.Checked = ro7
                My.Forms.Znaczniki_Opis.Pt10Box.Checked = ro10
                My.Forms.Znaczniki_Opis.Pt12Box.Checked = ro12
                My.Forms.Znaczniki_Opis.Pt14Box.Checked = ro14

                My.Forms.Znaczniki_Netto.nud_ZnacznikiNettoDlugoscLP.Value = zZND_LP
                My.Forms.Znaczniki_Netto.nud_ZnacznikiNettoDlugoscGD.Value = zZND_GD

                My.Forms.Znaczniki_Brutto.nud_ZnacznikiBruttoDlugoscLP.Value = zZBD_LP
                My.Forms.Znaczniki_Brutto.nud_ZnacznikiBruttoDlugoscGD.Value = zZBD_GD

                My.Forms.Znaczniki_Pasery.nud_PaserySrednica.Value = zPSR

                Call SettingsExporter.RecalculatePrintArea()
                Form_Glowna.sc_VieweryI.Visible = True

                Me.Close()

                Exit Sub

            End If

            ' Each pass builds a fresh document that will hold exactly one page.
            Dim D_PDF_temp As New ceTe.DynamicPDF.Document
            If 1 = 1 Then
                ' The page uses the scaled paper size from this pass. The marker and imposition
                ' routines below draw onto ImpositionState.SourcePage.
                ImpositionState.SourcePage = New ceTe.DynamicPDF.Page(RozmiarPapieruXWyk, RozmiarPapieruYWyk, 0)

#Disable Warning BC42016 ' Konwersja niejawna z „System.Windows.Forms.Control”
                If My.Forms.Form_Glowna.ButtonX_ZnacznikiMarginesy.Checked Then Call RysujPapier()
#Enable Warning BC42016 ' Konwersja niejawna z „System.Windows.Forms.Control”

                ' This label is set before the imposition runs.
                SettingsExporter.ErrorLevelSetting = "Składka"

                ' The current pass number is handed over so the imposition lays out the matching
                ' duplex side.
                Call WykonajImpozycje_Normal(aktualna, ImpositionState.ActiveSheetIndex)

                ' IsRotated was cleared before the loop, so a True value here comes from the
                ' imposition call. The page is discarded, the settings are restored and the method
                ' stops without saving or closing this form.
                If ImpositionState.IsRotated Then

                    D_PDF_temp = Nothing
                    ImpositionState.SourcePage = Nothing

                    My.Settings.MarginesLewy = tm1
                    My.Settings.MarginesPrawy = tm2
                    My.Settings.MarginesGorny = tm3
                    My.Settings.MarginesDolny = tm4

                    My.Forms.Znaczniki_Netto.sb_NETTO.Value = zNETTO
                    My.Forms.Znaczniki_Brutto.sb_BRUTTO.Value = zBRUTTO
                    My.Forms.Znaczniki_Pasery.sb_PASERY.Value = zPASERY
                    My.Forms.Znaczniki_Opis.sb_OPIS.Value = zOPIS
                    My.Forms.Znaczniki_Paski.sb_PASKI.Value = zPASKI

                    My.Forms.Znaczniki_Opis.Pt5Box.Checked = ro5
                    My.Forms.Znaczniki_Opis.Pt7Box.Checked = ro7
                    My.Forms.Znaczniki_Opis.Pt10Box.Checked = ro10
                    My.Forms.Znaczniki_Opis.Pt12Box.Checked = ro12
                    My.Forms.Znaczniki_Opis.Pt14Box.Checked = ro14

                    My.Forms.Znaczniki_Netto.nud_ZnacznikiNettoDlugoscLP.Value = zZND_LP
                    My.Forms.Znaczniki_Netto.nud_ZnacznikiNettoDlugoscGD.Value = zZND_GD

                    My.Forms.Znaczniki_Brutto.nud_ZnacznikiBruttoDlugoscLP.Value = zZBD_LP
                    My.Forms.Znaczniki_Brutto.nud_ZnacznikiBruttoDlugoscGD.Value = zZBD_GD

                    My.Forms.Znaczniki_Pasery.nud_PaserySrednica.Value = zPSR

                    Call SettingsExporter.RecalculatePrintArea()
                    Form_Glowna.sc_VieweryI.Visible = True

                    Exit Sub

                End If

                If My.Forms.Form_Glowna.ButtonX_ZnacznikiWycinka.Checked Then Call RysujPasekPionowy(1)

                ' The longest bleed and marker values are computed before any marker that depends
                ' on them is drawn.
                Call Oblicz_NajdluzszySpad_NajdluzszyZnacznik()

                Call RysujPasery()
                ' Gross marks are drawn before net marks, and both receive the pass number.
                RysujZnacznikiBrutto(aktualna, 1)
                RysujZnacznikiNetto(aktualna, 1)

                If My.Forms.Form_Glowna.ButtonX_ZnacznikiOpis.Checked Then
                    PrzygotujOpis(0, ImpositionState.ActiveSheetIndex, aktualna)
                    ' The page description is cleared between preparing the description and adding
                    ' it to the page.
                    _pageDescription = ""
                    DodajOpis()
                End If

                ' Cut marks and the second set of register marks are skipped when processing has
                ' been cancelled.
                If My.Forms.Form_Glowna.ButtonX_ZnacznikiWycinka.Checked And Not ImpositionState.IsProcessingCanceled Then Call RysujZnacznikiWycinki(1)
                If My.Forms.Form_Glowna.ButtonX_ZnacznikiPasery2.Checked And Not ImpositionState.IsProcessingCanceled Then Call RysujPasery2()


                ' The secondary area is drawn onto the page before the page is added to the
                ' document.
                If SettingsExporter.IsMergeEnabled Then

                    Call SettingsExporter.DecorateWithSecondaryArea(ImpositionState.SourcePage)

                End If

                ' The finished page is attached only after all markers are drawn.
                D_PDF_temp.Pages.Add(ImpositionState.SourcePage)

                ' A failed save restores every saved setting and stops. Files written by earlier
                ' passes stay on disk.
                If Not SaveDocument(D_PDF_temp, nazwapliku, False) Then
                    My.Settings.MarginesLewy = tm1
                    My.Settings.MarginesPrawy = tm2
                    My.Settings.MarginesGorny = tm3
                    My.Settings.MarginesDolny = tm4

                    My.Forms.Znaczniki_Netto.sb_NETTO.Value = zNETTO
                    My.Forms.Znaczniki_Brutto.sb_BRUTTO.Value = zBRUTTO
                    My.Forms.Znaczniki_Pasery.sb_PASERY.Value = zPASERY
                    My.Forms.Znaczniki_Opis.sb_OPIS.Value = zOPIS
                    My.Forms.Znaczniki_Paski.sb_PASKI.Value = zPASKI

                    My.Forms.Znaczniki_Opis.Pt5Box.Checked = ro5
                    My.Forms.Znaczniki_Opis.Pt7Box.Checked = ro7
                    My.Forms.Znaczniki_Opis.Pt10Box.Checked = ro10
                    My.Forms.Znaczniki_Opis.Pt12Box.Checked = ro12
                    My.Forms.Znaczniki_Opis.Pt14Box.Checked = ro14

                    My.Forms.Znaczniki_Netto.nud_ZnacznikiNettoDlugoscLP.Value = zZND_LP
                    My.Forms.Znaczniki_Netto.nud_ZnacznikiNettoDlugoscGD.Value = zZND_GD

                    My.Forms.Znaczniki_Brutto.nud_ZnacznikiBruttoDlugoscLP.Value = zZBD_LP
                    My.Forms.Znaczniki_Brutto.nud_ZnacznikiBruttoDlugoscGD.Value = zZBD_GD

                    My.Forms.Znaczniki_Pasery.nud_PaserySrednica.Value = zPSR

                    Call SettingsExporter.RecalculatePrintArea()
                    Form_Glowna.sc_VieweryI.Visible = True
                    Exit Sub
                End If

                ' The saved file is inserted using the list's last row index, counted before the
                ' insert.
                Form_Glowna.WstawPilkPO(nazwapliku, Form_Glowna.DGW_ListaPlikowI.RowCount - 1, False, False)

            End If

        Next
        ' The list is renumbered once after all passes, instead of after each insert.
        Form_Glowna.Przenumeruj()

        ' This is the normal-finish restore of margins and marker settings, followed by a
        ' print-area recalculation so it matches the user's values again.
        My.Settings.MarginesLewy = tm1
        My.Settings.MarginesPrawy = tm2
        My.Settings.MarginesGorny = tm3
        My.Settings.MarginesDolny = tm4

        My.Forms.Znaczniki_Netto.sb_NETTO.Value = zNETTO
        My.Forms.Znaczniki_Brutto.sb_BRUTTO.Value = zBRUTTO
        My.Forms.Znaczniki_Pasery.sb_PASERY.Value = zPASERY
        My.Forms.Znaczniki_Opis.sb_OPIS.Value = zOPIS
        My.Forms.Znaczniki_Paski.sb_PASKI.Value = zPASKI

        My.Forms.Znaczniki_Opis.Pt5Box.Checked = ro5
        My.Forms.Znaczniki_Opis.Pt7Box.Checked = ro7
        My.Forms.Znaczniki_Opis.Pt10Box.Checked = ro10
        My.Forms.Znaczniki_Opis.Pt12Box.Checked = ro12
        My.Forms.Znaczniki_Opis.Pt14Box.Checked = ro14

        My.Forms.Znaczniki_Netto.nud_ZnacznikiNettoDlugoscLP.Value = zZND_LP
        My.Forms.Znaczniki_Netto.nud_ZnacznikiNettoDlugoscGD.Value = zZND_GD

        My.Forms.Znaczniki_Brutto.nud_ZnacznikiBruttoDlugoscLP.Value = zZBD_LP
        My.Forms.Znaczniki_Brutto.nud_ZnacznikiBruttoDlugoscGD.Value = zZBD_GD

        My.Forms.Znaczniki_Pasery.nud_PaserySrednica.Value = zPSR


        Call SettingsExporter.RecalculatePrintArea()
        Form_Glowna.sc_VieweryI.Visible = True
        Cursor.Current = System.Windows.Forms.Cursors.Default
        ' This form is closed only after a successful run or when the output file is locked.
        Me.Close()

    End Sub

End Class
End Namespace
