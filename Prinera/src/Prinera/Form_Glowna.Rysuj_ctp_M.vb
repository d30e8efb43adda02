' Redraws the two mockup CTP preview viewers for the fold selected in DataGridView_Skladka_M. A
' mockup preview is generated for that fold, and each viewer then loads either a PDF file from the
' export base path or its in-memory stream, depending on btn_PreviewTrueM. The rysowanie_ctp flag
' keeps this from running again while a draw is in progress. The Finally block clears that flag
' and resets the cursor on every way out.
Imports System.IO

Namespace Prinera
Partial Public Class Form_Glowna
    Inherits DevComponents.DotNetBar.Office2007RibbonForm

    ''' <summary>
    ''' Funkcja rysująca podgląd CTP dla makiety
    ''' </summary>
    ''' <param name="reset_viewer">Czy dostosować widok po zmianie</param>
    Public Sub Rysuj_ctp_M(ByVal reset_viewer As Boolean)
        ' A new imposition in progress skips drawing entirely.
        If nowa_impozycja Then Exit Sub

        ' While rysowanie_ctp is True, any call, including the nested ones in the Catch blocks
        ' below, returns here without drawing.
        If Not rysowanie_ctp Then
            rysowanie_ctp = True
            Try
            ' Drawing happens only with the watermark on and split pages, grid view and settings
            ' loading all off. Otherwise only the Finally block runs.
            If App.Geometry.ImpositionState.IsWatermarkEnabled And Not App.Geometry.ImpositionState.IsSplitPages And Not SettingsExport.SettingsExporter.IsGridVisible And Not SettingsExport.SettingsExporter.IsLoading Then
                Call Oblicz_pole_zadruku_offset()

                SettingsExport.SettingsExporter.DecorationsEnabled = True
                ' The scroll position is captured before the documents are closed so it can be
                ' restored at the end.
                Dim X_position = Viewer1M.ScrollPosition.X
                Dim Y_position = Viewer1M.ScrollPosition.Y
                Dim zoom = Viewer1M.Zoom

                GetViewer1MDocument().Close()
                GetViewer2MDocument().Close()
                ' Fresh streams replace the previous ones before the preview is generated, so the
                ' loads below never read an old stream.
                outputStreamM(1) = New MemoryStream()
                outputStreamM(2) = New MemoryStream()

                ' With no current row, the code tries to select column 1 of the first row. Errors
                ' are swallowed, for example when the grid has no rows.
                If DataGridView_Skladka_M.CurrentCellAddress.Y = -1 Then
                    Try
                        DataGridView_Skladka_M.CurrentCell = DataGridView_Skladka_M.Item(1, 0)
                        DataGridView_Skladka_M.Focus()
                    Catch ex As Exception

                    End Try

                End If
                ' If there is still no row, it exits here, and the Finally block still clears
                ' rysowanie_ctp.
                If DataGridView_Skladka_M.CurrentCellAddress.Y = -1 Then Exit Sub
                ' Strona_M is one-based, so the index is one less: Strona_M 3 gives 2.
                My.Forms.Form_PasekWykonaj.GenerujSkladke_MultiPreview(CInt(DataGridView_Skladka_M.Rows(DataGridView_Skladka_M.CurrentCellAddress.Y).Cells("Strona_M").Value) - 1)
                If Imposition.LayoutCalculator.IsLastPageActive Then
                    Try
                        ' When checked, the saved makieta.pdf is shown instead of the memory
                        ' stream. A missing file leaves the viewer empty.
                        If btn_PreviewTrueM.Checked Then
                            If File.Exists(SettingsExport.SettingsExporter.BasePath & "\makieta.pdf") Then GetViewer1MDocument().Load(SettingsExport.SettingsExporter.BasePath & "\makieta.pdf")
                        End If
                    Catch ex As Exception
                        Try
                            ' After a failed file load, the checkbox is cleared, so later draws
                            ' use the memory stream.
                            btn_PreviewTrueM.Checked = False
                            Rysuj_ctp_M(reset_viewer)
                        Catch ex2 As Exception
                            btn_PreviewTrueM.Checked = False
                            Rysuj_ctp_M(reset_viewer)
                        End Try
                    End Try

                    Try
                        If Not btn_PreviewTrueM.Checked Then

                            GetViewer1MDocument().Load(outputStreamM(1))
                        End If
                    Catch ex As Exception
                        Try
                            outputStreamM(1) = New MemoryStream()
                            Rysuj_ctp_M(reset_viewer)
                        Catch ex2 As Exception
                            outputStreamM(1) = New MemoryStream()
                            Rysuj_ctp_M(reset_viewer)
                        End Try

                    End Try
                    If reset_viewer Then
                        ' Both previews are shown, so each column gets half the width.
                        sc_VieweryM.ColumnStyles(1) = New ColumnStyle(SizeType.Percent, 50)
                        sc_VieweryM.ColumnStyles(0) = New ColumnStyle(SizeType.Percent, 50)
                        Viewer1M.ZoomMode = O2S.Components.PDFView4NET.PDFZoomMode.HorizontalFit
                        Viewer2M.ZoomMode = O2S.Components.PDFView4NET.PDFZoomMode.HorizontalFit
                        Viewer2M.Zoom = Viewer1M.Zoom

                    End If
                End If
                ' Viewer 2 is used only for this case. Otherwise its column collapses to 0% and
                ' viewer 1 takes the full width.
                If Imposition.LayoutCalculator.IsFirstPageActive Then

                    Try
                        If btn_PreviewTrueM.Checked Then
                            If File.Exists(SettingsExport.SettingsExporter.BasePath & "\makieta_A.pdf") Then GetViewer2MDocument().Load(SettingsExport.SettingsExporter.BasePath & "\makieta_A.pdf")
                        End If
                    Catch ex As Exception
                        btn_PreviewTrueM.Checked = False
                        Rysuj_ctp_M(reset_viewer)
                    End Try

                    Try
                        If Not btn_PreviewTrueM.Checked Then

                            GetViewer2MDocument().Load(outputStreamM(2))
                        End If
                    Catch ex As Exception
                        outputStreamM(2) = New MemoryStream()
                        Rysuj_ctp_M(reset_viewer)
                    End Try
                    If reset_viewer Then
                        ' Switching to ActualSize first makes the HorizontalFit assignment an
                        ' actual change of mode, even if it was already set.
                        Viewer1M.ZoomMode = O2S.Components.PDFView4NET.PDFZoomMode.ActualSize
                        Viewer1M.ZoomMode = O2S.Components.PDFView4NET.PDFZoomMode.HorizontalFit
                        Viewer2M.ZoomMode = O2S.Components.PDFView4NET.PDFZoomMode.ActualSize
                        Viewer2M.ZoomMode = O2S.Components.PDFView4NET.PDFZoomMode.HorizontalFit
                        Viewer2M.Zoom = Viewer1M.Zoom
                    End If
                Else
                    sc_VieweryM.ColumnStyles(1) = New ColumnStyle(SizeType.Percent, 0)
                    sc_VieweryM.ColumnStyles(0) = New ColumnStyle(SizeType.Percent, 100)
                    If reset_viewer Then
                        Viewer1M.ZoomMode = O2S.Components.PDFView4NET.PDFZoomMode.ActualSize
                        Viewer1M.ZoomMode = O2S.Components.PDFView4NET.PDFZoomMode.HorizontalFit
                    End If
                End If

                ' Math.Abs turns a reported position such as (-120, -40) into (120, 40) for
                ' restoring the scroll.
                Viewer1M.ScrollPosition = New Point(Math.Abs(X_position), Math.Abs(Y_position))
            End If

            Finally
            Cursor.Current = Cursors.Default
            rysowanie_ctp = False
            End Try
        End If

    End Sub
End Class
End Namespace
