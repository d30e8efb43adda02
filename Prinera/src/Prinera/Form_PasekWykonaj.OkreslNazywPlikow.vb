' Builds the file-name suffixes for the current export and then the output paths and PDF metadata.
' The method first sets SettingsExporter.LanguageCode from the pass number and options. It then
' builds fraza2 from the sheet type and grid, or from the binding choice, depending on the active
' source tab. Both are joined to the source path in LastErrorCode to form nazwa_uklad (first pass
' only) and _outputPath. Those paths then fill MyDocumentMerge's metadata. fraza_rodzaj_arkusza,
' fraza2, nazwa_uklad and _outputPath are class fields, so a branch that assigns nothing leaves
' the value from an earlier call.
Imports System.Drawing.Drawing2D
Imports System.IO
Imports ceTe.DynamicPDF.Merger
Imports ceTe.DynamicPDF
Imports ceTe.DynamicPDF.PageElements
Imports System.Drawing.Printing
Imports System.Drawing.Text


Namespace Prinera
Partial Public Class Form_PasekWykonaj
    Inherits System.Windows.Forms.Form

    Public Sub OkreslNazywPlikow()


        '------------------------------------------------------------------------------------
        '                             okresl fraze dla nazwy pliku
        '------------------------------------------------------------------------------------
        SettingsExport.SettingsExporter.LanguageCode = ""

        ' VB's And does not short-circuit, so both form values are read. The summary suffix is
        ' used only on the second pass of a multi-pass run. Otherwise the SB_fraza option decides
        ' between the imposition suffix and none.
        If My.Forms.Form_Glowna.przebieg = 2 And My.Forms.Form_Glowna.ilosc_przebiegow > 1 Then

            SettingsExport.SettingsExporter.LanguageCode = StringTable.StringTable.LookupString(64308) + My.Resources.ResourceStrings.txtFraza_podsumowanie
        Else
            If My.Forms.Form_Opcje.SB_fraza.Value = True Then
                SettingsExport.SettingsExporter.LanguageCode = StringTable.StringTable.LookupString(64308) + My.Resources.ResourceStrings.txtFraza_impozycja
            Else

                SettingsExport.SettingsExporter.LanguageCode = ""

            End If

        End If

        ' These two checks replace LanguageCode outright rather than appending to it, so any
        ' suffix chosen above is discarded when either condition holds.
        If SettingsExport.SettingsExporter.ActiveSourceTab = StringTable.StringTable.LookupString(71436) And Imposition.LayoutCalculator.ForceSecondaryGrid Then
            SettingsExport.SettingsExporter.LanguageCode = StringTable.StringTable.LookupString(112354)

        End If
        If SettingsExport.SettingsExporter.ActiveSourceTab = StringTable.StringTable.LookupString(71346) And (SettingsExport.SettingsExporter.ErrorLevelSetting = StringTable.StringTable.LookupString(111862) Or SettingsExport.SettingsExporter.ErrorLevelSetting = StringTable.StringTable.LookupString(111748)) Then
            SettingsExport.SettingsExporter.LanguageCode = StringTable.StringTable.LookupString(112354)

        End If
        ' The two blocks below are complementary on IsGripperSingleMode, so exactly one of them
        ' runs for this tab.
        If SettingsExport.SettingsExporter.ActiveSourceTab = StringTable.StringTable.LookupString(71346) Then

            If Not App.Geometry.ImpositionState.IsGripperSingleMode Then

                ' These are independent Ifs, not ElseIf. If several buttons were checked, the last
                ' one tested wins. If none is checked, fraza_rodzaj_arkusza keeps whatever value
                ' it already held.
                If My.Forms.Form_Glowna.ButtonX_DwustronnyPelnyB.Checked = True Then
                    fraza_rodzaj_arkusza = My.Resources.ResourceStrings.txtPB
                End If
                If My.Forms.Form_Glowna.ButtonX_DwustronnyPelnyC.Checked = True Then
                    fraza_rodzaj_arkusza = My.Resources.ResourceStrings.txtPC
                End If
                If My.Forms.Form_Glowna.ButtonX_Jednostronny.Checked = True Then
                    fraza_rodzaj_arkusza = My.Resources.ResourceStrings.txtJ
                End If
                If My.Forms.Form_Glowna.ButtonX_DwustronnyNiepelnyB.Checked = True Then
                    fraza_rodzaj_arkusza = My.Resources.ResourceStrings.txtNB
                End If
                If My.Forms.Form_Glowna.ButtonX_DwustronnyNiepelnyC.Checked = True Then
                    fraza_rodzaj_arkusza = My.Resources.ResourceStrings.txtNC
                End If


                ' fraza2 is always assigned in this branch, either to the grid phrase or to an
                ' empty string.
                If My.Forms.Form_Opcje.SB_fraza2.Value = True Then

                    ' For example, with PlateRowCount 3 and PlateColumnsCount 2, "3" follows the row
                    ' abbreviation and "2" follows the column abbreviation, and the sheet side
                    ' abbreviation comes last.
                    fraza2 = StringTable.StringTable.LookupString(64308) + My.Resources.ResourceStrings.txt_skrotWiersz + CStr(App.Geometry.ImpositionState.PlateRowCount) + My.Resources.ResourceStrings.txt_SkrotKolumna + CStr(App.Geometry.ImpositionState.PlateColumnsCount) + fraza_rodzaj_arkusza


                Else
                    fraza2 = ""
                End If

            End If

            If App.Geometry.ImpositionState.IsGripperSingleMode Then

                ' The flags are tested in sequence, so later ones take priority. For example, if
                ' both Mirrored and SingleSided are set, the result is txtJ, not txtPC. Note that
                ' Mirrored maps to txtPC and DoubleSided to txtPB, the reverse of the button order
                ' above.
                If KeyHandling.SheetData.Mirrored Then
                    fraza_rodzaj_arkusza = My.Resources.ResourceStrings.txtPC
                End If
                If KeyHandling.SheetData.DoubleSided Then
                    fraza_rodzaj_arkusza = My.Resources.ResourceStrings.txtPB
                End If
                If KeyHandling.SheetData.SingleSided Then
                    fraza_rodzaj_arkusza = My.Resources.ResourceStrings.txtJ
                End If
                If KeyHandling.SheetData.PartialDoubleSidedB Then
                    fraza_rodzaj_arkusza = My.Resources.ResourceStrings.txtNB
                End If
                If KeyHandling.SheetData.PartialDoubleSidedC Then
                    fraza_rodzaj_arkusza = My.Resources.ResourceStrings.txtNC
                End If

                If My.Forms.Form_Opcje.SB_fraza2.Value = True Then

                    ' The phrase is the uppercased txtKreator, a separator, the layout label and
                    ' count, and then the sheet-type abbreviation chosen just above.
                    fraza2 = StringTable.StringTable.LookupString(64308) + My.Resources.ResourceStrings.txtKreator.ToUpper() + StringTable.StringTable.LookupString(44418) + KeyHandling.SheetData.LayoutLabel + CStr(KeyHandling.SheetData.LayoutCount) + fraza_rodzaj_arkusza

                Else
                    fraza2 = ""
                End If

            End If


        End If


        ' In this tab, each binding button is tested independently, and the last checked one
        ' determines fraza2. If none is checked, fraza2 is left unchanged from before.
        If SettingsExport.SettingsExporter.ActiveSourceTab = StringTable.StringTable.LookupString(71436) Then

            If My.Forms.Form_Glowna.BI_KlejonaAOA.Checked = True Then

                If My.Forms.Form_Opcje.SB_fraza2.Value = True Then

                    ' Each binding variant uses the same pattern: a prefix, the group size, a
                    ' separator, the binding abbreviation, and a closing string. Only the
                    ' abbreviation differs among the simple variants.
                    fraza2 = StringTable.StringTable.LookupString(64308) + CStr(Imposition.LayoutCalculator.GroupSize) + StringTable.StringTable.LookupString(44386) + My.Resources.ResourceStrings.txtK_AOA + StringTable.StringTable.LookupString(39978)

                Else
                    fraza2 = ""
                End If


            End If
            If My.Forms.Form_Glowna.BI_KlejonaANA.Checked = True Then

                If My.Forms.Form_Opcje.SB_fraza2.Value = True Then

                    fraza2 = StringTable.StringTable.LookupString(64308) + CStr(Imposition.LayoutCalculator.GroupSize) + StringTable.StringTable.LookupString(44386) + My.Resources.ResourceStrings.txtK_ANA + StringTable.StringTable.LookupString(39978)

                Else
                    fraza2 = ""
                End If



            End If

            If My.Forms.Form_Glowna.BI_ZeszytowaAWA.Checked = True Then

                If My.Forms.Form_Opcje.SB_fraza2.Value = True Then
                    fraza2 = StringTable.StringTable.LookupString(64308) + CStr(Imposition.LayoutCalculator.GroupSize) + StringTable.StringTable.LookupString(44386) + My.Resources.ResourceStrings.txtZ_AWA + StringTable.StringTable.LookupString(39978)

                Else
                    fraza2 = ""
                End If


            End If
            If My.Forms.Form_Glowna.BI_ZeszytowaANA.Checked = True Then

                If My.Forms.Form_Opcje.SB_fraza2.Value = True Then
                    fraza2 = StringTable.StringTable.LookupString(64308) + CStr(Imposition.LayoutCalculator.GroupSize) + StringTable.StringTable.LookupString(44386) + My.Resources.ResourceStrings.txtZ_ANA + StringTable.StringTable.LookupString(39978)

                Else
                    fraza2 = ""
                End If


            End If

            If My.Forms.Form_Glowna.BI_SzytoKlejona.Checked = True Then

                If My.Forms.Form_Opcje.SB_fraza2.Value = True Then
                    ' The stitched-and-glued variant also inserts SettingsExporter.GridStep before
                    ' the closing string.
                    fraza2 = StringTable.StringTable.LookupString(64308) + CStr(Imposition.LayoutCalculator.GroupSize) + StringTable.StringTable.LookupString(44386) + My.Resources.ResourceStrings.txtSK + StringTable.StringTable.LookupString(39170) + CStr(SettingsExport.SettingsExporter.GridStep) + StringTable.StringTable.LookupString(39978)

                Else
                    fraza2 = ""
                End If


            End If
            If My.Forms.Form_Glowna.BI_StronyPowielone.Checked = True Then

                If My.Forms.Form_Opcje.SB_fraza2.Value = True Then
                    fraza2 = StringTable.StringTable.LookupString(64308) + CStr(Imposition.LayoutCalculator.GroupSize) + StringTable.StringTable.LookupString(44386) + My.Resources.ResourceStrings.txtK_SP + StringTable.StringTable.LookupString(39978)

                Else
                    fraza2 = ""
                End If


            End If
            If My.Forms.Form_Glowna.BI_KartkiPowieloneK.Checked = True Then

                If My.Forms.Form_Opcje.SB_fraza2.Value = True Then
                    fraza2 = StringTable.StringTable.LookupString(64308) + CStr(Imposition.LayoutCalculator.GroupSize) + StringTable.StringTable.LookupString(44386) + My.Resources.ResourceStrings.txtK_KP + StringTable.StringTable.LookupString(39978)

                Else
                    fraza2 = ""
                End If


            End If
            If My.Forms.Form_Glowna.BI_4Powielone.Checked = True Then

                If My.Forms.Form_Opcje.SB_fraza2.Value = True Then
                    fraza2 = StringTable.StringTable.LookupString(64308) + CStr(Imposition.LayoutCalculator.GroupSize) + StringTable.StringTable.LookupString(44386) + My.Resources.ResourceStrings.txtZ_4P + StringTable.StringTable.LookupString(39978)

                Else
                    fraza2 = ""
                End If


            End If
            If My.Forms.Form_Glowna.BI_SzytoKlejona4.Checked = True Then

                If My.Forms.Form_Opcje.SB_fraza2.Value = True Then
                    ' This four-way variant inserts SettingsExporter.RowCount rather than
                    ' GridStep.
                    fraza2 = StringTable.StringTable.LookupString(64308) + CStr(Imposition.LayoutCalculator.GroupSize) + StringTable.StringTable.LookupString(44386) + My.Resources.ResourceStrings.txtSK4 + StringTable.StringTable.LookupString(39170) + CStr(SettingsExport.SettingsExporter.RowCount) + StringTable.StringTable.LookupString(39978)

                Else
                    fraza2 = ""
                End If


            End If

        End If

        ' nazwa_uklad is rebuilt only on the first pass, so later passes reuse the first pass's
        ' value.
        If My.Forms.Form_Glowna.przebieg = 1 Then
            ' For a LastErrorCode of C:\work\job.pdf, this yields C:\work, then a looked-up
            ' separator, then job, fraza2, LanguageCode and a looked-up ending. It differs from
            ' _outputPath below only in that final looked-up string.
            nazwa_uklad = IO.Path.GetDirectoryName(App.Geometry.ImpositionState.LastErrorCode) + StringTable.StringTable.LookupString(43462) + IO.Path.GetFileNameWithoutExtension(App.Geometry.ImpositionState.LastErrorCode) + fraza2 + SettingsExport.SettingsExporter.LanguageCode + StringTable.StringTable.LookupString(112374)
            ' Settings are saved beside the layout path only when the option is on and
            ' ErrorLevelSetting differs from that one looked-up value. The False argument
            ' suppresses the save notice.
            If My.Forms.Form_Opcje.SB_ZapisujUstawienia.Value = True And SettingsExport.SettingsExporter.ErrorLevelSetting <> StringTable.StringTable.LookupString(111862) Then
                ZAPISZ_USTAWIENIA(nazwa_uklad, False) 'Zapisuje ustawianai bez wyswietlania informacji o zapisie
            End If
        End If
        ' Built on every pass from the same parts as nazwa_uklad, so the second pass's summary
        ' suffix in LanguageCode appears here.
        _outputPath = IO.Path.GetDirectoryName(App.Geometry.ImpositionState.LastErrorCode) + StringTable.StringTable.LookupString(43462) + IO.Path.GetFileNameWithoutExtension(App.Geometry.ImpositionState.LastErrorCode) + fraza2 + SettingsExport.SettingsExporter.LanguageCode + StringTable.StringTable.LookupString(43468)
        ' Producer and Creator always come from the exporter settings, with no fallback.
        MyDocumentMerge.Producer = SettingsExport.SettingsExporter.ProducerName
        MyDocumentMerge.Creator = SettingsExport.SettingsExporter.CreatorName
        ' Each metadata field uses the option text when it is non-empty. Otherwise it falls back
        ' to the output file name, e.g. job plus suffixes and ending, without the directory.
        If My.Forms.Form_Opcje.TextBoxX_Autor.Text <> "" Then
            MyDocumentMerge.Author = My.Forms.Form_Opcje.TextBoxX_Autor.Text
        Else
            MyDocumentMerge.Author = IO.Path.GetFileName(_outputPath)
        End If

        ' Same fallback rule as Author: an empty title box yields the output file name.
        If My.Forms.Form_Opcje.TextBoxX_Tytul.Text <> "" Then
            MyDocumentMerge.Title = My.Forms.Form_Opcje.TextBoxX_Tytul.Text
        Else
            MyDocumentMerge.Title = IO.Path.GetFileName(_outputPath)
        End If
        If My.Forms.Form_Opcje.TextBoxX_Temat.Text <> "" Then
            MyDocumentMerge.Subject = My.Forms.Form_Opcje.TextBoxX_Temat.Text
        Else
            MyDocumentMerge.Subject = IO.Path.GetFileName(_outputPath)
        End If
        ' Keywords follow the same fallback, so an empty box yields the output file name rather
        ' than empty keywords.
        If My.Forms.Form_Opcje.TextBoxX_Keywords.Text <> "" Then
            MyDocumentMerge.Keywords = My.Forms.Form_Opcje.TextBoxX_Keywords.Text
        Else
            MyDocumentMerge.Keywords = IO.Path.GetFileName(_outputPath)
        End If

    End Sub

End Class

End Namespace
