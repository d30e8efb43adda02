Imports System.IO.Path
Imports System.IO
Imports O2S.Components.PDFRender4NET
Imports ceTe.DynamicPDF
Imports PrineraLicenseService
Imports Infralution.Licensing.Forms
Imports ceTe.DynamicPDF.PageElements
Imports SettingsExport
Imports App.Geometry
Namespace Prinera
Partial Public Class Form_Glowna
    Inherits DevComponents.DotNetBar.Office2007RibbonForm

    Private Sub OnResizeRowFileClick(ByVal d As Object, ByVal e As System.EventArgs) Handles ItemZmienRozmiar.Click

        SettingsExporter.IsBorderVisible = True

        'wybierz plik
        My.Forms.Dodatkowe_Skalowacz_OK.NazwaPDFprzetwarzany = tabela.Item(6, tabela.CurrentRow.Index).Value
        My.Forms.Dodatkowe_Skalowacz_OK.Button_Otworz.Text = SettingsExporter.Abbreviate(My.Forms.Dodatkowe_Skalowacz_OK.NazwaPDFprzetwarzany, 48)

        'powiększ plik
        My.Forms.Dodatkowe_Skalowacz_OK.TextBox_Zakres.Text = CStr(tabela.Item(1, tabela.CurrentRow.Index).Value)

        My.Forms.Dodatkowe_Skalowacz_OK.Button_Otworz.Enabled = False

        My.Forms.Dodatkowe_Skalowacz_OK.SB_ZakresStron.Value = True


        If My.Forms.Dodatkowe_Skalowacz_OK.ShowDialog() = Windows.Forms.DialogResult.OK Then
            SettingsExporter.TryMeasureFilePage(SettingsExporter.LastError, 1, True)


            'dodaj plik

            Dim x As Integer = tabela.CurrentRow.Index

            tabela.Item(1, x).Value = 1
            tabela.Item(2, x).Value = GetFileName(SettingsExporter.LastError)
            tabela.Item(3, x).Value = Math.Round(ImpositionState.TrimWidthMm, 1)
            tabela.Item(4, x).Value = Math.Round(ImpositionState.TrimHeightMm, 1)

            tabela.Item(7, x).Value = SettingsExporter.CurrentPage.CropBox.Width
            tabela.Item(8, x).Value = SettingsExporter.CurrentPage.CropBox.Height
            tabela.Item(10, x).Value = SettingsExporter.CurrentPage.TrimBox.Width
            tabela.Item(11, x).Value = SettingsExporter.CurrentPage.TrimBox.Height
            tabela.Item(5, x).Value = ImpositionState.SourcePageCountText
            tabela.Item(6, x).Value = SettingsExporter.LastError

            'pasy
            tabela.Item(12, x).Value = ImpositionState.PageGapLeftMm
            tabela.Item(13, x).Value = ImpositionState.PageGapRightMm
            tabela.Item(14, x).Value = ImpositionState.PageGapBottomMm
            tabela.Item(15, x).Value = ImpositionState.PageGapTopMm

            tabela.Item(17, x).Value = "01/01/2016"
            tabela.Item(18, x).Value = SettingsExporter.PageRotation.ToString
            tabela.Item(19, x).Value = CStr(ImpositionState.IsPdfXCompliant)
            If tabela.Item(3, x).Value <= tabela.Item(4, x).Value Then
                tabela.Item(16, x).Value = "#00aa00"
            Else
                tabela.Item(16, x).Value = "#95b2dc"
            End If

            If SettingsExporter.ActiveSourceTab = "KROJARKA" Then Podsumuj_skladke_I()
            Rysuj_ctp(False)
            Przenumeruj()

            Me.Label_nazwa.Text = tabela.Item(6, tabela.CurrentRow.Index).Value
        End If


        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default

        SettingsExporter.IsBorderVisible = False

    End Sub

    Private Sub ApplyRotationToSelection(ByVal d As Object, ByVal e As System.EventArgs) Handles Item_Plus90.Click
        If wybrana_kolumna >= 1 And wybrany_wiersz >= 1 And wybrana_kolumna_DOWN >= 1 And wybrany_wiersz_DOWN >= 1 Then
            Dim k1 As Integer
            Dim k2 As Integer
            If wybrana_kolumna >= wybrana_kolumna_DOWN Then
                k2 = wybrana_kolumna
                k1 = wybrana_kolumna_DOWN
            Else
                k1 = wybrana_kolumna
                k2 = wybrana_kolumna_DOWN
            End If

            Dim w1 As Integer
            Dim w2 As Integer
            If wybrany_wiersz >= wybrany_wiersz_DOWN Then
                w2 = wybrany_wiersz
                w1 = wybrany_wiersz_DOWN
            Else
                w1 = wybrany_wiersz
                w2 = wybrany_wiersz_DOWN
            End If

            For kk As Integer = k1 To k2
                For ww As Integer = w1 To w2
                    'obrot nowy
                    If ImpositionState.FoldMarkFlagGrid(kk, ww, ImpositionState.ActiveSheetIndex, wybrana_strona) > 0 Then
                        ImpositionState.CutMarkFlagGrid(kk, ww, ImpositionState.ActiveSheetIndex, wybrana_strona) =
                            ImpositionState.CutMarkFlagGrid(kk, ww, ImpositionState.ActiveSheetIndex, wybrana_strona) + 90
                    End If
                    If ImpositionState.CutMarkFlagGrid(kk, ww, ImpositionState.ActiveSheetIndex, wybrana_strona) >= 360 Then
                        ImpositionState.CutMarkFlagGrid(kk, ww, ImpositionState.ActiveSheetIndex, wybrana_strona) = ImpositionState.CutMarkFlagGrid(kk, ww, ImpositionState.ActiveSheetIndex, wybrana_strona) - 360
                    End If
                    If ButtonX_UzytekWieloarkuszowy.Checked Then
                        For kr As Integer = 1 To DGW_Arkusze.ColumnCount
                            If ImpositionState.FoldMarkFlagGrid(kk, ww, kr, wybrana_strona) > 0 Then
                                ImpositionState.CutMarkFlagGrid(kk, ww, kr, wybrana_strona) = ImpositionState.CutMarkFlagGrid(kk, ww, ImpositionState.ActiveSheetIndex, wybrana_strona)
                            End If
                        Next
                    End If
                Next
            Next
        End If

        Podsumuj_skladke_I_KreatorFalse()

        Rysuj_ctp(False)
    End Sub

    Private Sub OnRotate90Toggled(ByVal d As Object, ByVal e As System.EventArgs) Handles Btn_Obrot_Uzytka90.CheckedChanged

        SettingsExporter.IsPreviewMode = Btn_Obrot_Uzytka90.Checked

        If SettingsExporter.IsLoading = False Then
            AktualizujObrot_0_90_I()

            SettingsExporter.RecalculatePrintArea()
            Rysuj_ctp(False)
            Przenumeruj()
        End If
    End Sub

    Private Sub OnMainFormLoad(ByVal d As Object, ByVal e As System.EventArgs) Handles Button_Aktywacja.Click

        My.Application.ShowLicenseInstallDialog()
        UpdateLicense()

        SettingsExporter.IsMergeEnabled = False

        If EvaluationMonitor.Licencja_Zaladowana = False Then
            If SettingsExporter.PageCountLimit >= 30 Then
                SettingsExporter.IsMergeEnabled = True
            Else

                If PageLayout.StartupSetup.InstalacjaWykryta = True Then
                    SettingsExporter.IsMergeEnabled = True
                End If
            End If
        End If

        If SettingsExporter.IsMergeEnabled Then

            Try
                If IO.File.Exists(Application.StartupPath & "\watermark.xml") = False Then
                    My.Computer.Network.DownloadFile("http://licencje.example/program_aktualizacja/watermark.xml", IO.Path.Combine(Application.StartupPath & "\watermark.xml"), "", "", False, 2000, True)
                End If
            Catch ex As Exception

            End Try

            Try
                If IO.File.Exists(Application.StartupPath & "\watermark.xml") = False Then

                    My.Computer.Network.DownloadFile("http://licencje.example/program_aktualizacja/watermark_setup.txt", IO.Path.Combine(Application.StartupPath & "\watermark.xml"), "USERNAME_PLACEHOLDER", "PASSWORD_PLACEHOLDER", False, 1500, True)
                End If
            Catch ex As Exception

            End Try

            If IO.File.Exists(Application.StartupPath & "\watermark.xml") Then
                Dim pdfWatermarkDocument As New Merger.PdfDocument(Application.StartupPath & "\watermark.xml")
                Dim pdfWatermark As Merger.PdfPage = pdfWatermarkDocument.GetPage(1)

                SettingsExporter.FirstImportedArea = New Merger.ImportedPageArea(pdfWatermark, 0.0, 0.0, 1)
                SettingsExporter.PrimaryPageArea = New Merger.ImportedPageArea(pdfWatermark, 0.0, 0.0, 1)
            Else

                SettingsExporter.FirstImportedArea = Nothing
                SettingsExporter.PrimaryPageArea = Nothing
            End If
        End If

    End Sub

#Region "przyciski obrotu, przycisk grupujący"


    Private Sub OnStripGeneratorClick(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonItem26.Click

        My.Forms.Dodatkowe_GeneratorPaskow.ShowDialog()

    End Sub
#End Region


    Public Sub AktualizujObrot_0_90_I()

        If SettingsExporter.IsPreviewMode = False Then
            ImpositionState.GuideOffsetC = NUD_HNetto_i.Value
            ImpositionState.GuideOffsetD = NUD_VNetto_i.Value

            Btn_Obrot_Uzytka90.Text = "0°→90°"

        End If

        If SettingsExporter.IsPreviewMode = True Then
            SettingsExporter.IsPreviewMode = True

            'zmian w lewo
            ImpositionState.GuideOffsetC = NUD_VNetto_i.Value

            'zmian na prawo
            ImpositionState.GuideOffsetD = NUD_HNetto_i.Value

            Btn_Obrot_Uzytka90.Text = "90°→0°"

        End If


        For k As Integer = 1 To ImpositionState.PlateColumnsCount
            If ImpositionState.ColumnLockedGrid(k, 1) = False Then
                ImpositionState.ScaleGrid(k, 1) = ImpositionState.GuideOffsetC
            End If
            If ImpositionState.ColumnLockedGrid(k, 0) = False Then
                ImpositionState.ScaleGrid(k, 0) = ImpositionState.GuideOffsetC
            End If
        Next

        For w As Integer = 1 To ImpositionState.PlateRowCount
            If ImpositionState.CellLockedGrid(w, 1) = False Then
                ImpositionState.OffsetGrid(w, 1) = ImpositionState.GuideOffsetD
            End If
            If ImpositionState.CellLockedGrid(w, 0) = False Then
                ImpositionState.OffsetGrid(w, 0) = ImpositionState.GuideOffsetD
            End If
        Next

        'Właczenie podglądu rysunku, obliczania obrotów i naprawiania wyrównań

        Oblicz_Obroty_i_Wyrownania_Na_Wzorze()
        Oblicz_Obroty_i_wyrownania()

        'Podsumuj samą skladkę
        Podsumuj_skladke_I_KreatorFalse()

    End Sub


    Public Sub AktualizujRodzajArkusza_I(Rysuj As Boolean)

        If SettingsExporter.TargetFilePath = "Indywidualne" And (SettingsExporter.PendingAction = "MozliwePosuniecie" Or SettingsExporter.PendingAction = "MozliwePosuniecieKomplet") Then
            'petla wiersz po wierszu aby przywrocic wyłodki pas dolny 1
            For ImpositionState.CutCountHorizontal = 1 To ImpositionState.PlateRowCount

                For ImpositionState.CutCountVertical = 1 To ImpositionState.PlateColumnsCount
                    For KR As Integer = 1 To DGW_Arkusze.ColumnCount
                        ImpositionState.FoldMarkFlagGrid(ImpositionState.CutCountVertical, ImpositionState.CutCountHorizontal, KR, 1) = 0
                    Next
                Next
            Next
        Else
            ReDim ImpositionState.FoldMarkFlagGrid(0, 0, 0, 0)
            ReDim ImpositionState.FoldMarkFlagGrid(ImpositionState.PlateColumnsCount, ImpositionState.PlateRowCount, DGW_Arkusze.ColumnCount, 1)
        End If


        If ImpositionState.IsProcessingCanceled = True Then
            ButtonX_DwustronnyNiepelnyB.Enabled = False
            ButtonX_DwustronnyNiepelnyC.Enabled = False
            AktualizujWierszeKolumnyWykrojnik()
        Else
            ButtonX_DwustronnyNiepelnyB.Enabled = True
            ButtonX_DwustronnyNiepelnyC.Enabled = True

        End If

        'tutaj nie ma sensu, bo i tak przy aktualizacji pasa dolnego będzie zmiana
        Zmien_Spady_Wycinarka()

        If Rysuj = True Then
            Oblicz_Obroty_i_Wyrownania_Na_Wzorze()
            Oblicz_Obroty_i_wyrownania()
        End If

        If SettingsExporter.TargetFilePath = "Indywidualne" And SettingsExporter.PendingAction = StringTable.StringTable.LookupString(73060) Then
            For k As Integer = 1 To DGW_Arkusze.ColumnCount
                If ImpositionState.ArrangementFlags(k) Then
                    For wi As Integer = 1 To ImpositionState.PlateRowCount
                        Dim la As Integer = CInt(ImpositionState.PlateColumnsCount / 2 + 1)
                        For job As Integer = la To ImpositionState.PlateColumnsCount
                            ImpositionState.FoldMarkFlagGrid(job, wi, k, 0) = 0
                        Next
                    Next
                End If
            Next
        End If
        If SettingsExporter.TargetFilePath = "Indywidualne" And SettingsExporter.PendingAction = StringTable.StringTable.LookupString(73048) Then
            For k As Integer = 1 To DGW_Arkusze.ColumnCount
                If ImpositionState.ArrangementFlags(k) Then
                    Dim la As Integer = CInt(ImpositionState.PlateRowCount / 2 + 1)
                    For job As Integer = la To ImpositionState.PlateRowCount
                        For rowj As Integer = 1 To ImpositionState.PlateColumnsCount
                            ImpositionState.FoldMarkFlagGrid(rowj, job, k, 0) = 0
                        Next
                    Next
                End If
            Next
        End If

        Podsumuj_skladke_I()

        If Rysuj Then Przenumeruj()

        If Rysuj Then SettingsExporter.RecalculatePrintArea()

        If Rysuj Then Rysuj_ctp(True)

    End Sub


#Region "datagrid"

    Private Sub OnSheetCellClickEmpty(ByVal d As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView_Skladka_M.CellContentClick

    End Sub

#End Region

    Private Sub OnEmptyHandler(d As Object, e As EventArgs) Handles EduLabelItem.Click

    End Sub

    Public Sub ZajmijUzytek(akolumna As Integer, awiersz As Integer, akomplet As Integer, astrona As Integer, atresc As Integer)

        Dim stara_tresc As String = ImpositionState.DefaultCellText
        ImpositionState.FoldMarkFlagGrid(akolumna, awiersz, akomplet, astrona) = atresc


        If atresc - 1 >= 0 Then
            stara_tresc = CStr(DGW_ListaPlikowI.Item(16, atresc - 1).Value)
        End If

        Dim updateDiffColor As String

        If ImpositionState.ColumnLockedGrid(akolumna, astrona) = True Or ImpositionState.CellLockedGrid(awiersz, astrona) = True Then
            If ImpositionState.ScaleGrid(akolumna, astrona) <= ImpositionState.OffsetGrid(awiersz, astrona) Then
                updateDiffColor = "#00aa00"
            Else
                updateDiffColor = "#95b2dc"
            End If
        Else
            updateDiffColor = ImpositionState.DefaultCellText
        End If

        If updateDiffColor = stara_tresc Then
            ImpositionState.CutMarkFlagGrid(akolumna, awiersz, akomplet, astrona) = ImpositionState.SideFlagGrid(akolumna, awiersz, 1, astrona)
        Else
            ImpositionState.CutMarkFlagGrid(akolumna, awiersz, akomplet, astrona) = ImpositionState.SideOrderGrid(akolumna, awiersz, 1, astrona)
        End If

    End Sub

End Class
End Namespace
