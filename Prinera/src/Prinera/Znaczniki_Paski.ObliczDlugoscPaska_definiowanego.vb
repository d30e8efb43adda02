' Computes the length of a user-defined colour bar from the form's controls and stores the results
' in the shared App.Geometry.ImpositionState. When any of three switch buttons is on, the method
' works out four things: the zone width is one patch width for each checked box among twelve
' option check boxes; the checked box numbers are recorded in order in ColorBarPatchIndices; the
' bar length is that width times the zone count; and the bar length as a percentage of
' PrintAreaWidth sets the panel's colour and labels. When all three switches are off,
' ColorBarLengthMm is set to 0 and nothing else changes.
Imports DevComponents.DotNetBar

Namespace Prinera
Partial Public Class Znaczniki_Paski
    Inherits Office2007Form


    Public Sub ObliczDlugoscPaska_definiowanego()

        ' Any one switch being on enables the whole calculation; with all off, the Else branch
        ' only zeroes ColorBarLengthMm.
        If SB_PasekNaGorze.Value Or SB_PasekNaDole.Value Or SB_PaseknaWycince.Value Then

            ' Called before any check box is read, so the sums below see the check state as it is
            ' after this call.
            ValidateCheckedCubes()

            ' Both values are reset first because the steps below only add to them; without the
            ' reset, each call would grow the width and the count further.
            App.Geometry.ImpositionState.ColorBarZoneWidthMm = 0
            App.Geometry.ImpositionState.SpreadIndex = 0
            ' Each checked box adds one patch width; for example, 4 checked boxes at 5 mm give a
            ' zone width of 20 mm.
            If OptionCheckBox1.Checked Then App.Geometry.ImpositionState.ColorBarZoneWidthMm += nud_Paski_SzerokoscKostki.Value
            If OptionCheckBox2.Checked Then App.Geometry.ImpositionState.ColorBarZoneWidthMm += nud_Paski_SzerokoscKostki.Value
            If OptionCheckBox3.Checked Then App.Geometry.ImpositionState.ColorBarZoneWidthMm += nud_Paski_SzerokoscKostki.Value
            If OptionCheckBox4.Checked Then App.Geometry.ImpositionState.ColorBarZoneWidthMm += nud_Paski_SzerokoscKostki.Value
            If OptionCheckBox5.Checked Then App.Geometry.ImpositionState.ColorBarZoneWidthMm += nud_Paski_SzerokoscKostki.Value
            If OptionCheckBox6.Checked Then App.Geometry.ImpositionState.ColorBarZoneWidthMm += nud_Paski_SzerokoscKostki.Value
            If OptionCheckBox7.Checked Then App.Geometry.ImpositionState.ColorBarZoneWidthMm += nud_Paski_SzerokoscKostki.Value
            If OptionCheckBox8.Checked Then App.Geometry.ImpositionState.ColorBarZoneWidthMm += nud_Paski_SzerokoscKostki.Value
            If OptionCheckBox9.Checked Then App.Geometry.ImpositionState.ColorBarZoneWidthMm += nud_Paski_SzerokoscKostki.Value
            If OptionCheckBox10.Checked Then App.Geometry.ImpositionState.ColorBarZoneWidthMm += nud_Paski_SzerokoscKostki.Value
            If OptionCheckBox11.Checked Then App.Geometry.ImpositionState.ColorBarZoneWidthMm += nud_Paski_SzerokoscKostki.Value
            If OptionCheckBox12.Checked Then App.Geometry.ImpositionState.ColorBarZoneWidthMm += nud_Paski_SzerokoscKostki.Value

            ' SpreadIndex is used here as a plain count of the checked boxes, which sizes the
            ' array below.
            If OptionCheckBox1.Checked Then App.Geometry.ImpositionState.SpreadIndex += 1
            If OptionCheckBox2.Checked Then App.Geometry.ImpositionState.SpreadIndex += 1
            If OptionCheckBox3.Checked Then App.Geometry.ImpositionState.SpreadIndex += 1
            If OptionCheckBox4.Checked Then App.Geometry.ImpositionState.SpreadIndex += 1
            If OptionCheckBox5.Checked Then App.Geometry.ImpositionState.SpreadIndex += 1
            If OptionCheckBox6.Checked Then App.Geometry.ImpositionState.SpreadIndex += 1
            If OptionCheckBox7.Checked Then App.Geometry.ImpositionState.SpreadIndex += 1
            If OptionCheckBox8.Checked Then App.Geometry.ImpositionState.SpreadIndex += 1
            If OptionCheckBox9.Checked Then App.Geometry.ImpositionState.SpreadIndex += 1
            If OptionCheckBox10.Checked Then App.Geometry.ImpositionState.SpreadIndex += 1
            If OptionCheckBox11.Checked Then App.Geometry.ImpositionState.SpreadIndex += 1
            If OptionCheckBox12.Checked Then App.Geometry.ImpositionState.SpreadIndex += 1


            ' The upper bound is count minus 1, giving one slot per checked box; with no box
            ' checked the bound is -1 and the array is empty.
            ReDim App.Geometry.ImpositionState.ColorBarPatchIndices(App.Geometry.ImpositionState.SpreadIndex - 1)
            ' Starting at -1 lets each checked box step to the next free slot, beginning at 0.
            App.Geometry.ImpositionState.SpreadIndex = -1

            ' Boxes are visited from 1 to 12, so the array holds the checked box numbers in
            ' ascending order; boxes 2, 5 and 9 give {2, 5, 9}, and afterwards SpreadIndex holds
            ' the last used index.
            If OptionCheckBox1.Checked Then
                App.Geometry.ImpositionState.SpreadIndex += 1 : App.Geometry.ImpositionState.ColorBarPatchIndices(App.Geometry.ImpositionState.SpreadIndex) = 1
            End If
            If OptionCheckBox2.Checked Then
                App.Geometry.ImpositionState.SpreadIndex += 1 : App.Geometry.ImpositionState.ColorBarPatchIndices(App.Geometry.ImpositionState.SpreadIndex) = 2
            End If
            If OptionCheckBox3.Checked Then
                App.Geometry.ImpositionState.SpreadIndex += 1 : App.Geometry.ImpositionState.ColorBarPatchIndices(App.Geometry.ImpositionState.SpreadIndex) = 3
            End If
            If OptionCheckBox4.Checked Then
                App.Geometry.ImpositionState.SpreadIndex += 1 : App.Geometry.ImpositionState.ColorBarPatchIndices(App.Geometry.ImpositionState.SpreadIndex) = 4
            End If
            If OptionCheckBox5.Checked Then
                App.Geometry.ImpositionState.SpreadIndex += 1 : App.Geometry.ImpositionState.ColorBarPatchIndices(App.Geometry.ImpositionState.SpreadIndex) = 5
            End If
            If OptionCheckBox6.Checked Then
                App.Geometry.ImpositionState.SpreadIndex += 1 : App.Geometry.ImpositionState.ColorBarPatchIndices(App.Geometry.ImpositionState.SpreadIndex) = 6
            End If
            If OptionCheckBox7.Checked Then
                App.Geometry.ImpositionState.SpreadIndex += 1 : App.Geometry.ImpositionState.ColorBarPatchIndices(App.Geometry.ImpositionState.SpreadIndex) = 7
            End If
            If OptionCheckBox8.Checked Then
                App.Geometry.ImpositionState.SpreadIndex += 1 : App.Geometry.ImpositionState.ColorBarPatchIndices(App.Geometry.ImpositionState.SpreadIndex) = 8
            End If
            If OptionCheckBox9.Checked Then
                App.Geometry.ImpositionState.SpreadIndex += 1 : App.Geometry.ImpositionState.ColorBarPatchIndices(App.Geometry.ImpositionState.SpreadIndex) = 9
            End If
            If OptionCheckBox10.Checked Then
                App.Geometry.ImpositionState.SpreadIndex += 1 : App.Geometry.ImpositionState.ColorBarPatchIndices(App.Geometry.ImpositionState.SpreadIndex) = 10
            End If
            If OptionCheckBox11.Checked Then
                App.Geometry.ImpositionState.SpreadIndex += 1 : App.Geometry.ImpositionState.ColorBarPatchIndices(App.Geometry.ImpositionState.SpreadIndex) = 11
            End If
            If OptionCheckBox12.Checked Then
                App.Geometry.ImpositionState.SpreadIndex += 1 : App.Geometry.ImpositionState.ColorBarPatchIndices(App.Geometry.ImpositionState.SpreadIndex) = 12
            End If


            ' SafeAreaMargin takes the full print area width.
            App.Geometry.ImpositionState.SafeAreaMargin = App.Geometry.ImpositionState.PrintAreaWidth
            ' This value is replaced two lines below by the zone-count product.
            App.Geometry.ImpositionState.ColorBarLengthMm = App.Geometry.ImpositionState.ColorBarZoneWidthMm
            ' Convert.ToInt32 on the control's Decimal value rounds to the nearest integer,
            ' sending halves to the even neighbour.
            App.Geometry.ImpositionState.ColorBarZoneCount = Convert.ToInt32(nud_IloscStref.Value)
            ' Sixteen zones of 20 mm give a bar 320 mm long.
            App.Geometry.ImpositionState.ColorBarLengthMm = App.Geometry.ImpositionState.ColorBarZoneCount * App.Geometry.ImpositionState.ColorBarZoneWidthMm


            ' The parity of the zone count chooses which resource string goes into
            ' _loadedFileName.
            If App.Geometry.ImpositionState.ColorBarZoneCount Mod 2 = 0 Then
                _loadedFileName = My.Resources.ResourceStrings.txtParzysta
            Else
                _loadedFileName = My.Resources.ResourceStrings.txtNieparzysta
            End If

            ' The length is accepted when it rounds to 95 to 105 percent of PrintAreaWidth. For
            ' example, 320 over 330 is 96.97, which rounds to 97 and keeps the text black, while
            ' 300 over 330 rounds to 91 and turns it red.
            If Math.Round(App.Geometry.ImpositionState.ColorBarLengthMm / App.Geometry.ImpositionState.PrintAreaWidth * 100) > 105 Or Math.Round(App.Geometry.ImpositionState.ColorBarLengthMm / App.Geometry.ImpositionState.PrintAreaWidth * 100) < 95 Then
                AlignGroupPanel.Style.TextColor = Color.Red
            Else
                AlignGroupPanel.Style.TextColor = Color.Black
            End If
            ' Shows the zone count and zone width; the panel title below shows the bar length and
            ' the same rounded percentage used in the colour check.
            OffsetLabel.Text = My.Resources.ResourceStrings.txtIlosc_stref & ": " & App.Geometry.ImpositionState.ColorBarZoneCount & ", " & My.Resources.ResourceStrings.txtSzerokosc_strefy & ": " & App.Geometry.ImpositionState.ColorBarZoneWidthMm & " mm"
            AlignGroupPanel.Text = My.Resources.ResourceStrings.txtDlugosc_paska & ": " & App.Geometry.ImpositionState.ColorBarLengthMm & " (" & Math.Round(App.Geometry.ImpositionState.ColorBarLengthMm / App.Geometry.ImpositionState.PrintAreaWidth * 100, 0) & "%)"

            ' Repaints the form so the new colour and texts appear at once.
            Refresh()

        Else : App.Geometry.ImpositionState.ColorBarLengthMm = 0
        End If

    End Sub


End Class
End Namespace
