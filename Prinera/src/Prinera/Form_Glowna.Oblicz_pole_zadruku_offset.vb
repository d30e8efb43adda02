' Recomputes the printable-area size and margins for offset mode and redraws the two-page plate
' preview. Rysuj_ctp_I calls Oblicz_pole_zadruku_offset first, then closes both viewer documents,
' makes new streams in outputStreamN(1) and outputStreamN(2), has Form_PasekWykonaj generate into
' them and loads the results or on-disk preview files. Oblicz_pole_zadruku_offset clears
' ImpositionState.IsWatermarkEnabled while it changes values and sets it again at the end;
' Rysuj_ctp_I draws only when that flag is true. Shared state is ImpositionState, Final_HPZ,
' Final_VPZ and the rysowanie_ctp and nowa_impozycja flags.
Imports System.IO
Imports App.Geometry
Imports SettingsExport
Imports Imposition
Imports KeyHandling

Namespace Prinera
Partial Public Class Form_Glowna
    Inherits DevComponents.DotNetBar.Office2007RibbonForm

    ''' <summary>
    ''' In offset mode, sets ExtraGripMargin from the centring controls, sets which switches are
    ''' enabled, picks Final_HPZ and Final_VPZ from the checked size source and applies the paper
    ''' margins. In any other mode it only sets whether ChB_Cyfra_DodajParzysta is enabled, then
    ''' applies the margins.
    ''' </summary>
    Public Sub Oblicz_pole_zadruku_offset()
        If RB_TrybOffsetowy.Value = True Then
            ImpositionState.ComputeCutOffset()
            ' Cleared while values change and set again after ApplyPaperMargins, so the flag is
            ' true only once this method has finished a pass.
            ImpositionState.IsWatermarkEnabled = False
            If ChB_CentrujOsPozioma_I.Value = True Then
                If rb_Centruj.Checked = True Then
                    ' Paper-based centring applies only when the template size is not the chosen
                    ' source.
                    If sb_RozmiarMakiety.Checked = False Then
                        ' Centres the layout vertically on the sheet. Example: paper 700,
                        ' PrintAreaHeight 600, MinimumMarginX 10, grip 12, offset 2 gives 50 - 10 - 12
                        ' + 2 = 30. A negative result leaves nud_Centrowanie and ExtraGripMargin
                        ' at their previous values.
                        If (Convert.ToSingle(NUD_RPapieru_Wys_I.Value) - ImpositionState.PrintAreaHeight) / 2 - ImpositionState.MinimumMarginX - Convert.ToSingle(NUD_Lapki_I.Value) + ImpositionState.ComputedMarginOffset >= 0 Then
                            nud_Centrowanie.Value = CDec((Convert.ToSingle(NUD_RPapieru_Wys_I.Value) - ImpositionState.PrintAreaHeight) / 2 - ImpositionState.MinimumMarginX - Convert.ToSingle(NUD_Lapki_I.Value) + ImpositionState.ComputedMarginOffset)
                            ImpositionState.ExtraGripMargin = Convert.ToSingle(nud_Centrowanie.Value)
                        End If
                    End If
                    If sb_RozmiarMakiety.Checked = True Then
                        ' Template-based centring uses the template height, scaled and rounded to
                        ' 0.1. Example: template height 500, ScaleFactor 1, PrintAreaHeight 440
                        ' gives (500 - 440) / 2 = 30. The list is read at the combo index plus
                        ' one.
                        Final_VPZ = CSng(Math.Round(CSng(CDbl(ImpositionState.TemplateHeightList(CB_template_I.SelectedIndex + 1)) * SettingsExporter.ScaleFactor), 1))
                        If (Final_VPZ - ImpositionState.PrintAreaHeight) / 2 >= 0 Then
                            nud_Centrowanie.Value = CDec((Final_VPZ - ImpositionState.PrintAreaHeight) / 2)
                            ImpositionState.ExtraGripMargin = Convert.ToSingle(nud_Centrowanie.Value)
                        End If
                    End If
                End If
                ' Manual centring: the number typed into nud_Centrowanie is used as is.
                If rb_Centruj.Checked = False Then
                    ImpositionState.ExtraGripMargin = Convert.ToSingle(nud_Centrowanie.Value)
                End If
            Else
                ' With the centring switch off, no extra grip margin is added.
                ImpositionState.ExtraGripMargin = 0
            End If
            ' The plate control strip is disabled when the bottom margin is not larger than the
            ' scaled outer margin. Rounding to 5 places keeps float noise out of the comparison.
            ' Example: BottomOuterMargin 4, ScaleFactor 2.5 gives 10, so a bottom margin of 10
            ' disables it.
            If Convert.ToDouble(NUD_MarginesDolny_I.Value) <= Math.Round((ImpositionState.BottomOuterMargin * SettingsExporter.ScaleFactor), 5) Then
                ChB_PasekKontrolnyPlyty_I.Enabled = False
            ElseIf ImpositionState.HasUnsavedChanges = True Then
                ChB_PasekKontrolnyPlyty_I.Enabled = True
            Else
                ChB_PasekKontrolnyPlyty_I.Enabled = False
            End If
            If sb_PoleZadruku.Checked = True Then ChB_PasekKontrolnyPlyty_I.Enabled = False   ' ne może być impozycji pola zadruku z pasem kontrolnym
            ' These two lines run after the margin test, so they override its result.
            If sb_RozmiarPapieru.Checked = True Then ChB_PasekKontrolnyPlyty_I.Enabled = False
            If sb_RozmiarPlyty.Checked = True Then
                ' The plate-size option switch is usable only while plate size is the selected
                ' source.
                sb_RozmiarPlyty_ZMB.Enabled = True
            Else
                sb_RozmiarPlyty_ZMB.Enabled = False
            End If
            ' When the printable area is the source, centring is forced off and locked.
            If sb_PoleZadruku.Checked = True Then
                ChB_CentrujOsPozioma_I.Value = False
                ChB_CentrujOsPozioma_I.Enabled = False  ' włącza lub wyłącza przełącznik centrowania
            Else
                ChB_CentrujOsPozioma_I.Enabled = True
            End If
            ' The size-source blocks are separate Ifs, not ElseIf, so when several are checked,
            ' the last matching block sets Final_HPZ and Final_VPZ. Each _ZMB variant adds the
            ' scaled PaperWidthDelta, rounded to 0.1, to the paper width. Example: width 700,
            ' delta 4, ScaleFactor 2.5 gives 710.
            If sb_PoleZadruku.Checked = True And sb_PoleZadruku_ZMB.Value = False Then
                Final_HPZ = CSng(Math.Round(ImpositionState.PaperWidthAdjust, 1))
                Final_VPZ = CSng(Math.Round(ImpositionState.PaperHeightAdjust, 1))
            End If
            If sb_PoleZadruku.Checked = True And sb_PoleZadruku_ZMB.Value = True Then
                Final_HPZ = CSng(Convert.ToDouble(NUD_RPapieru_Szer_I.Value) + Math.Round(ImpositionState.PaperWidthDelta * SettingsExporter.ScaleFactor, 1))
                Final_VPZ = CSng(Math.Round(ImpositionState.PaperHeightAdjust, 1))
            End If
            ' The gripper variant adds the bottom margin and ExtraGripMargin to the height and
            ' takes away ComputedMarginOffset. Example: 600 + 15 + 30 - 2 = 643.
            If sb_PoleZadrukuChwyt.Checked = True And sb_PoleZadrukuChwyt_ZMB.Value = False Then
                Final_HPZ = CSng(Math.Round(ImpositionState.PaperWidthAdjust, 1))
                Final_VPZ = CSng(Math.Round(ImpositionState.PaperHeightAdjust + Convert.ToSingle(NUD_MarginesDolny_I.Value) + ImpositionState.ExtraGripMargin - ImpositionState.ComputedMarginOffset, 1))
            End If
            If sb_PoleZadrukuChwyt.Checked = True And sb_PoleZadrukuChwyt_ZMB.Value = True Then
                Final_HPZ = CSng(Convert.ToDouble(NUD_RPapieru_Szer_I.Value) + Math.Round(ImpositionState.PaperWidthDelta * SettingsExporter.ScaleFactor, 1))
                Final_VPZ = CSng(Math.Round(ImpositionState.PaperHeightAdjust + Convert.ToSingle(NUD_MarginesDolny_I.Value) + ImpositionState.ExtraGripMargin - ImpositionState.ComputedMarginOffset, 1))
            End If
            If sb_RozmiarPapieru.Checked = True And sb_RozmiarPapieru_ZMB.Value = False Then
                Final_HPZ = NUD_RPapieru_Szer_I.Value
                Final_VPZ = NUD_RPapieru_Wys_I.Value
            End If
            If sb_RozmiarPapieru.Checked = True And sb_RozmiarPapieru_ZMB.Value = True Then
                Final_HPZ = CSng(Convert.ToDouble(NUD_RPapieru_Szer_I.Value) + Math.Round(ImpositionState.PaperWidthDelta * SettingsExporter.ScaleFactor, 1))
                Final_VPZ = NUD_RPapieru_Wys_I.Value
            End If
            ' The height here is paper height plus bottom margin minus grip. Example: 500 + 15 -
            ' 12 = 503.
            If sb_RozmiarPapieruChwyt.Checked = True And sb_RozmiarPapieruChwyt_ZMB.Value = False Then
                Final_HPZ = NUD_RPapieru_Szer_I.Value
                Final_VPZ = NUD_RPapieru_Wys_I.Value + NUD_MarginesDolny_I.Value - NUD_Lapki_I.Value
            End If
            If sb_RozmiarPapieruChwyt.Checked = True And sb_RozmiarPapieruChwyt_ZMB.Value = True Then
                Final_HPZ = CSng(Convert.ToDouble(NUD_RPapieru_Szer_I.Value) + Math.Round(ImpositionState.PaperWidthDelta * SettingsExporter.ScaleFactor, 1))
                Final_VPZ = NUD_RPapieru_Wys_I.Value + NUD_MarginesDolny_I.Value - NUD_Lapki_I.Value
            End If
            ' Plate size, checked later, overrides every paper-based source above.
            If sb_RozmiarPlyty.Checked = True Then
                Final_HPZ = NUD_RPlyty_Szer_I.Value
                Final_VPZ = NUD_RPlyty_Wys_I.Value
            End If
            ' Template size is checked last, so it wins over every other source. Its width and
            ' height are scaled and rounded to 0.1.
            If sb_RozmiarMakiety.Checked = True Then
                Final_HPZ = CSng(Math.Round(CSng(CDbl(ImpositionState.TemplateWidthList(CB_template_I.SelectedIndex + 1)) * SettingsExporter.ScaleFactor), 1))
                Final_VPZ = CSng(Math.Round(CSng(CDbl(ImpositionState.TemplateHeightList(CB_template_I.SelectedIndex + 1)) * SettingsExporter.ScaleFactor), 1))
            End If
            ' The label shows both sizes rounded to one decimal place.
            LabelX_PZ_I.Text = Math.Round(Final_HPZ, 1) & " x " & Math.Round(Final_VPZ, 1) & " mm"
            ImpositionState.ApplyPaperMargins()
            ' ExtraOffsetBottom is read after ApplyPaperMargins runs and caps both spinners in
            ' Form_Opcje.
            Form_Opcje.ValueSpinnerSecondary.Maximum = CDec(ImpositionState.ExtraOffsetBottom)
            Form_Opcje.ValueSpinnerPrimary.Maximum = CDec(ImpositionState.ExtraOffsetBottom)
            ImpositionState.IsWatermarkEnabled = True
        End If
        ' In the non-offset mode, only the even-number checkbox needs updating.
        If RB_TrybOffsetowy.Value = False Then
            ImpositionState.IsWatermarkEnabled = False
            ' For COLOR, the checks run in order and the last matching one decides. The checkbox
            ' is enabled only for a partial double-sided or partial mirrored layout, and nothing
            ' changes if no option matches.
            If SettingsExporter.ActiveSourceTab = "COLOR" Then
                If ImpositionState.IsGripperSingleMode = False Then
                    If ButtonX_DwustronnyPelnyB.Checked = True Or ButtonX_DwustronnyPelnyC.Checked = True Then
                        ChB_Cyfra_DodajParzysta.Enabled = False
                    End If
                    If ButtonX_DwustronnyNiepelnyB.Checked = True Or ButtonX_DwustronnyNiepelnyC.Checked = True Then
                        ChB_Cyfra_DodajParzysta.Enabled = True
                    End If
                    If ButtonX_Jednostronny.Checked = True Then
                        ChB_Cyfra_DodajParzysta.Enabled = False
                    End If
                End If
                ' Single-gripper mode reads the side settings from SheetData instead of from the
                ' ribbon buttons.
                If ImpositionState.IsGripperSingleMode = True Then
                    If SheetData.DoubleSided = True Or SheetData.Mirrored = True Then
                        ChB_Cyfra_DodajParzysta.Enabled = False
                    End If
                    If SheetData.DoubleSidedPartial = True Or SheetData.MirroredPartial = True Then
                        ChB_Cyfra_DodajParzysta.Enabled = True
                    End If
                    If SheetData.SingleSided = True Then
                        ChB_Cyfra_DodajParzysta.Enabled = False
                    End If
                End If
            End If
            ' FLEXO always allows the even-number option.
            If SettingsExporter.ActiveSourceTab = "FLEXO" Then
                ChB_Cyfra_DodajParzysta.Enabled = True
            End If
            ImpositionState.ApplyPaperMargins()
            ImpositionState.IsWatermarkEnabled = True
        End If
    End Sub

    ''' <summary>
    ''' Does nothing while nowa_impozycja is true or while a redraw is already running. When
    ''' reset_viewer is true, the column split and the zoom modes are reset.
    ''' </summary>
    Public Sub Rysuj_ctp_I(ByVal reset_viewer As Boolean)
        If nowa_impozycja = False Then
            If rysowanie_ctp = False Then
                ' Re-entry guard: a nested call returns at once. Finally clears the flag even if
                ' drawing throws.
                rysowanie_ctp = True
                Try
                ' Drawing is skipped while split pages, the grid or loading is active, or while
                ' the watermark flag is cleared.
                If ImpositionState.IsWatermarkEnabled = True And ImpositionState.IsSplitPages = False And SettingsExporter.IsGridVisible = False And SettingsExporter.IsLoading = False Then
                    ' The viewer container stays hidden during the reload and is shown again only
                    ' when a cover page is active.
                    sc_VieweryI.Visible = False
                    Oblicz_pole_zadruku_offset()
                    SettingsExporter.DecorationsEnabled = True
                    ' The scroll position is saved before the documents are replaced and restored
                    ' at the end.
                    Dim sx As Integer = Viewer1I.ScrollPosition.X
                    Dim sy As Integer = Viewer1I.ScrollPosition.Y
                    GetViewer1IDocument().Close()
                    GetViewer2IDocument().Close()
                    ' Fresh streams replace the old ones. Index 1 feeds Viewer1I and index 2 feeds
                    ' Viewer2I.
                    outputStreamN(1) = New MemoryStream
                    outputStreamN(2) = New MemoryStream
                    ' The preview generator is chosen by ErrorLevelSetting: the PDFCREATOR value
                    ' uses the creator preview, and any other value uses the normal preview for
                    ' the active sheet.
                    If SettingsExporter.ErrorLevelSetting <> "PDFCREATOR" Then
                        Form_PasekWykonaj.GenerujSkladke_NormalPreview(ImpositionState.ActiveSheetIndex)
                    End If
                    If SettingsExporter.ErrorLevelSetting = "PDFCREATOR" Then
                        Form_PasekWykonaj.GenerujSkladke_KreatorPreview()
                    End If
                    If LayoutCalculator.IsCoverPageActive = True Then
                        Try
                            ' The true preview loads a file from BasePath if it exists. If that
                            ' fails, the preview is turned off and Rysuj_ctp(False) is called; the
                            ' inner Catch repeats the same fallback.
                            If (btn_PreviewTrueI.Checked = True) Then
                                If File.Exists(SettingsExporter.BasePath & "levelup.po") Then GetViewer1IDocument().Load(SettingsExporter.BasePath & "levelup.po")
                            End If
                        Catch ex As Exception
                            Try
                                btn_PreviewTrueI.Checked = False
                                Rysuj_ctp(False)
                            Catch ex2 As Exception
                                btn_PreviewTrueI.Checked = False
                                Rysuj_ctp(False)
                            End Try
                        End Try
                        Try
                            ' If loading the stream fails, it is replaced with an empty stream
                            ' before Rysuj_ctp(False) is called.
                            If (btn_PreviewTrueI.Checked = False) Then GetViewer1IDocument().Load(outputStreamN(1))
                        Catch ex As Exception
                            Try
                                outputStreamN(1) = New MemoryStream
                                Rysuj_ctp(False)
                            Catch ex2 As Exception
                                outputStreamN(1) = New MemoryStream
                                Rysuj_ctp(False)
                            End Try
                        End Try
                        ' A reset splits the viewers 50/50 and fits both pages.
                        If reset_viewer = True Then
                            sc_VieweryI.ColumnStyles(1) = New ColumnStyle(SizeType.Percent, 50.0!)
                            sc_VieweryI.ColumnStyles(0) = New ColumnStyle(SizeType.Percent, 50.0!)
                            Viewer1I.ZoomMode = O2S.Components.PDFView4NET.PDFZoomMode.FitBoth
                            Viewer2I.ZoomMode = O2S.Components.PDFView4NET.PDFZoomMode.FitBoth
                        End If
                        ' Viewer2I follows Viewer1I's zoom, so both pages appear at the same
                        ' scale.
                        Viewer2I.Zoom = Viewer1I.Zoom
                    End If
                    ' The second viewer is shown only when a middle page exists.
                    If LayoutCalculator.IsMiddlePageActive = True Then
                        Viewer2I.Visible = LayoutCalculator.IsMiddlePageActive
                        If (btn_PreviewTrueI.Checked = True) Then
                            Try
                                If File.Exists(SettingsExporter.BasePath & "reverse.po") Then GetViewer2IDocument().Load(SettingsExporter.BasePath & "reverse.po")
                            Catch ex As Exception
                                btn_PreviewTrueI.Checked = False
                                Rysuj_ctp(False)
                            End Try
                        Else
                            Try
                                GetViewer2IDocument().Load(outputStreamN(2))
                            Catch ex As Exception
                                outputStreamN(2) = New MemoryStream
                                Rysuj_ctp(False)
                            End Try
                        End If
                        If reset_viewer = True Then
                            ' Switching to FitToWidth first means the FitBoth assignment is always
                            ' a change from the current mode.
                            Viewer1I.ZoomMode = O2S.Components.PDFView4NET.PDFZoomMode.FitToWidth
                            Viewer1I.ZoomMode = O2S.Components.PDFView4NET.PDFZoomMode.FitBoth
                            Viewer2I.ZoomMode = O2S.Components.PDFView4NET.PDFZoomMode.FitToWidth
                            Viewer2I.ZoomMode = O2S.Components.PDFView4NET.PDFZoomMode.FitBoth
                            Viewer2I.Zoom = Viewer1I.Zoom
                        End If
                    Else
                        ' Without a middle page, the second column shrinks to 0% and Viewer1I
                        ' takes the full width.
                        sc_VieweryI.ColumnStyles(1) = New ColumnStyle(SizeType.Percent, 0.0!)
                        sc_VieweryI.ColumnStyles(0) = New ColumnStyle(SizeType.Percent, 100.0!)
                        If reset_viewer = True Then
                            Viewer1I.ZoomMode = O2S.Components.PDFView4NET.PDFZoomMode.FitToWidth
                            Viewer1I.ZoomMode = O2S.Components.PDFView4NET.PDFZoomMode.FitBoth
                        End If
                    End If
                    If LayoutCalculator.IsCoverPageActive = True And nowa_impozycja = False Then sc_VieweryI.Visible = True
                    ' Restores the saved scroll position, with any negative coordinate made
                    ' positive.
                    Viewer1I.ScrollPosition = New Point(Math.Abs(sx), Math.Abs(sy))
                End If
                Finally
                ' Runs even on exceptions, so the cursor and the re-entry flag are always reset.
                Cursor.Current = Cursors.Default
                rysowanie_ctp = False
                End Try
            End If
        End If
    End Sub

End Class
End Namespace
