' Draws vertical cut-mark lines onto the imposition source page for a 12-up layout, and handles an
' Escape-key prompt on this form. The drawing routine reads rotation, mode and brand state from
' LayoutCalculator, ImpositionState, the main form's grid and the options form. From these it
' picks an offset multiplier of 1 or 2 and adds at most one Line element per matching case to
' ImpositionState.SourcePage. Coordinates are built in settings units and multiplied by
' SettingsExporter.UnitScale only when each Line is created. The Escape handler only writes
' ImpositionState.IsRotated from the user's answer.
Imports DevComponents.DotNetBar
Imports DevComponents.DotNetBar.SuperGrid
Imports ceTe.DynamicPDF
Imports ceTe.DynamicPDF.PageElements
Imports Imposition
Imports App.Geometry
Imports SettingsExport

Namespace Prinera
Partial Public Class Form_PasekWykonaj
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Strona_p_n is the row index into DataGridView_Skladka_M, since Item(String, Integer) takes a
    ''' column name and then a row. Nothing is drawn unless the sb_RysujSrodek12 switch is on and
    ''' GroupSize is 12.
    ''' </summary>
    Public Sub RysujZnacznikiWycinki_na12(ByVal Strona_p_n As Integer)

        Dim PozycjaX As Single
        Dim PozycjaY As Single
        ' PozycjaOffset starts at 0 and stays 0 when HalfLayoutA(1, 1) is not 0, 90, 180 or 270,
        ' so the mark then sits at the margins plus half the gap only.
        Dim PozycjaOffset As Single
        Dim PozycjaOffsetY As Single

        If Form_Opcje.sb_RysujSrodek12.Value = True Then

            ' At 0 or 180 degrees the horizontal step is GuideOffsetG; at 90 or 270 the two guide
            ' offsets swap roles.
            If LayoutCalculator.HalfLayoutA(1, 1) = 0 Or LayoutCalculator.HalfLayoutA(1, 1) = 180 Then

                PozycjaOffset = ImpositionState.GuideOffsetG
                PozycjaOffsetY = ImpositionState.GuideOffsetH

            End If
            If LayoutCalculator.HalfLayoutA(1, 1) = 90 Or LayoutCalculator.HalfLayoutA(1, 1) = 270 Then

                PozycjaOffset = ImpositionState.GuideOffsetH
                PozycjaOffsetY = ImpositionState.GuideOffsetG

            End If


            If LayoutCalculator.GroupSize = 12 Then

                '=======================================================================================================================================
                'Przednia
                '=======================================================================================================================================
                If LayoutCalculator.Mode = StringTable.StringTable.LookupString(76062) Then
                    ' In this mode, either of the two cell values leads to the position two
                    ' offsets in from the crop edge, with no brand check.
                    If CStr(Form_Glowna.DataGridView_Skladka_M.Item(StringTable.StringTable.LookupString(77348), Strona_p_n).Value) = StringTable.StringTable.LookupString(49008) Or CStr(Form_Glowna.DataGridView_Skladka_M.Item(StringTable.StringTable.LookupString(77348), Strona_p_n).Value) = StringTable.StringTable.LookupString(77364) Then

                        ' X is the left margin plus crop offset plus two offsets plus half the
                        ' NUD_Odstep12 gap; for example, margin 10, crop 5, offset 50 and gap 4
                        ' give 10 + 5 + 100 + 2 = 117 before scaling.
                        PozycjaX = My.Settings.MarginesLewy + ImpositionState.CropOffsetLeft + (2 * PozycjaOffset) + Decimal.Divide(Form_Opcje.NUD_Odstep12.Value, 2)
                        ' Every branch uses this same Y, below the top margin plus gripper
                        ' clearance, and runs the line down by PrintAreaHeight.
                        PozycjaY = My.Settings.MarginesGorny + ImpositionState.GripperClearance

                        ' Start and end share the same X, so the mark is vertical and runs down
                        ' from PozycjaY by PrintAreaHeight.
                        ImpositionState.SourcePage.Elements.Add(New Line(PozycjaX * SettingsExporter.UnitScale, PozycjaY * SettingsExporter.UnitScale, PozycjaX * SettingsExporter.UnitScale, (PozycjaY + ImpositionState.PrintAreaHeight) * SettingsExporter.UnitScale, Convert.ToSingle(Znaczniki_Wycinka.nud_WycinkaZnacznikiGrubosc.Value), Znaczniki_Wycinka.KZW))

                    End If
                    ' For this third cell value the multiplier depends on the brand: BrandB uses
                    ' one offset and BrandC uses two, and any other brand draws nothing.
                    If CStr(Form_Glowna.DataGridView_Skladka_M.Item(StringTable.StringTable.LookupString(77348), Strona_p_n).Value) = StringTable.StringTable.LookupString(49028) Then

                        If Form_Glowna.rm_Marki.Symbol = Form_Glowna.BrandB.Symbol Then '/MB

                            PozycjaX = My.Settings.MarginesLewy + ImpositionState.CropOffsetLeft + (1 * PozycjaOffset) + Decimal.Divide(Form_Opcje.NUD_Odstep12.Value, 2)
                            PozycjaY = My.Settings.MarginesGorny + ImpositionState.GripperClearance

                            ImpositionState.SourcePage.Elements.Add(New Line(PozycjaX * SettingsExporter.UnitScale, PozycjaY * SettingsExporter.UnitScale, PozycjaX * SettingsExporter.UnitScale, (PozycjaY + ImpositionState.PrintAreaHeight) * SettingsExporter.UnitScale, Convert.ToSingle(Znaczniki_Wycinka.nud_WycinkaZnacznikiGrubosc.Value), Znaczniki_Wycinka.KZW))

                        End If
                        If Form_Glowna.rm_Marki.Symbol = Form_Glowna.BrandC.Symbol Then '/MC

                            PozycjaX = My.Settings.MarginesLewy + ImpositionState.CropOffsetLeft + (2 * PozycjaOffset) + Decimal.Divide(Form_Opcje.NUD_Odstep12.Value, 2)
                            PozycjaY = My.Settings.MarginesGorny + ImpositionState.GripperClearance

                            ImpositionState.SourcePage.Elements.Add(New Line(PozycjaX * SettingsExporter.UnitScale, PozycjaY * SettingsExporter.UnitScale, PozycjaX * SettingsExporter.UnitScale, (PozycjaY + ImpositionState.PrintAreaHeight) * SettingsExporter.UnitScale, Convert.ToSingle(Znaczniki_Wycinka.nud_WycinkaZnacznikiGrubosc.Value), Znaczniki_Wycinka.KZW))

                        End If

                    End If

                End If
                ' This mode mirrors the first one with the multipliers reversed: the first two
                ' cell values use one offset, while for the third value BrandB uses two and BrandC
                ' uses one.
                If LayoutCalculator.Mode = StringTable.StringTable.LookupString(76088) Then
                    If CStr(Form_Glowna.DataGridView_Skladka_M.Item(StringTable.StringTable.LookupString(77348), Strona_p_n).Value) = StringTable.StringTable.LookupString(49008) Or CStr(Form_Glowna.DataGridView_Skladka_M.Item(StringTable.StringTable.LookupString(77348), Strona_p_n).Value) = StringTable.StringTable.LookupString(77364) Then

                        PozycjaX = My.Settings.MarginesLewy + ImpositionState.CropOffsetLeft + (1 * PozycjaOffset) + Decimal.Divide(Form_Opcje.NUD_Odstep12.Value, 2)
                        PozycjaY = My.Settings.MarginesGorny + ImpositionState.GripperClearance

                        ImpositionState.SourcePage.Elements.Add(New Line(PozycjaX * SettingsExporter.UnitScale, PozycjaY * SettingsExporter.UnitScale, PozycjaX * SettingsExporter.UnitScale, (PozycjaY + ImpositionState.PrintAreaHeight) * SettingsExporter.UnitScale, Convert.ToSingle(Znaczniki_Wycinka.nud_WycinkaZnacznikiGrubosc.Value), Znaczniki_Wycinka.KZW))

                    End If
                    If CStr(Form_Glowna.DataGridView_Skladka_M.Item(StringTable.StringTable.LookupString(77348), Strona_p_n).Value) = StringTable.StringTable.LookupString(49028) Then

                        If Form_Glowna.rm_Marki.Symbol = Form_Glowna.BrandB.Symbol Then '/MB

                            PozycjaX = My.Settings.MarginesLewy + ImpositionState.CropOffsetLeft + (2 * PozycjaOffset) + Decimal.Divide(Form_Opcje.NUD_Odstep12.Value, 2)
                            PozycjaY = My.Settings.MarginesGorny + ImpositionState.GripperClearance

                            ImpositionState.SourcePage.Elements.Add(New Line(PozycjaX * SettingsExporter.UnitScale, PozycjaY * SettingsExporter.UnitScale, PozycjaX * SettingsExporter.UnitScale, (PozycjaY + ImpositionState.PrintAreaHeight) * SettingsExporter.UnitScale, Convert.ToSingle(Znaczniki_Wycinka.nud_WycinkaZnacznikiGrubosc.Value), Znaczniki_Wycinka.KZW))

                        End If
                        If Form_Glowna.rm_Marki.Symbol = Form_Glowna.BrandC.Symbol Then '/MC

                            PozycjaX = My.Settings.MarginesLewy + ImpositionState.CropOffsetLeft + (1 * PozycjaOffset) + Decimal.Divide(Form_Opcje.NUD_Odstep12.Value, 2)
                            PozycjaY = My.Settings.MarginesGorny + ImpositionState.GripperClearance

                            ImpositionState.SourcePage.Elements.Add(New Line(PozycjaX * SettingsExporter.UnitScale, PozycjaY * SettingsExporter.UnitScale, PozycjaX * SettingsExporter.UnitScale, (PozycjaY + ImpositionState.PrintAreaHeight) * SettingsExporter.UnitScale, Convert.ToSingle(Znaczniki_Wycinka.nud_WycinkaZnacznikiGrubosc.Value), Znaczniki_Wycinka.KZW))

                        End If

                    End If

                End If

            End If

        End If

    End Sub
    ''' <summary>
    ''' Only Escape is acted on, and every other key is ignored. The signature matches a
    ''' KeyEventHandler, with d as the sender.
    ''' </summary>
    Private Sub HandleEscapeKey(ByVal d As Object, ByVal e As System.Windows.Forms.KeyEventArgs)

        If e.KeyCode = Keys.Escape Then

            ' The flag is cleared before the dialog opens, so it reads False until an OK answer
            ' comes back.
            ImpositionState.IsRotated = False
            ' ShowMessageDialog gets the abort question, title and yes/no captions. IsRotated
            ' becomes True only when it returns DialogResult.OK, and False for any other result.
            If SettingsExporter.ShowMessageDialog(My.Resources.ResourceStrings.txtPrzerwac_dzialanie_modulu, My.Resources.ResourceStrings.txtKomunikat, My.Resources.ResourceStrings.txtTak, My.Resources.ResourceStrings.txtNie, "", "!"c, False) = DialogResult.OK Then

                ImpositionState.IsRotated = True

            Else
                ImpositionState.IsRotated = False
            End If
        End If

    End Sub

End Class
End Namespace
