' Computes where a sheet's marks go and places each one by calling RysujPaseryZnacznik with a
' coordinate built from the top margin, a coordinate built from the left margin, and a looked-up
' string. RysujPasery first derives the shared odsuniecie_pasera offset from the Znaczniki_Pasery
' form and Form_Glowna. It then draws either a corner layout or an edge layout, plus evenly spaced
' marks along each edge. The ImpositionState values and the margin settings must already be set
' before it runs.
Imports DevComponents.DotNetBar
Imports App.Geometry
Imports SettingsExport


Namespace Prinera
Partial Public Class Form_PasekWykonaj
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Draws nothing unless Form_Glowna.ButtonX_ZnacznikiPasery is checked, but it still refreshes
    ''' odsuniecie_pasera on every call.
    ''' </summary>
    Public Sub RysujPasery()
        ' Zmienna_i_tekst is the Single loop counter for the edge marks, and Zmienna_j_tekst holds
        ' that loop's mark count.
        Dim Zmienna_i_tekst As Single
        Dim Zmienna_j_tekst As Integer = 0

        ' Resetting here keeps an offset from an earlier call from leaking in when
        ' sb_PaseryPRZYRogach is off or the active tab matches neither string below.
        odsuniecie_pasera = 0

        'Pasery 
        If My.Forms.Znaczniki_Pasery.sb_PaseryPRZYRogach.Value = True Then
            ' This tab branch and the one at 31 compute the same value, so either of the two tabs
            ' yields the same offset.
            If SettingsExporter.ActiveSourceTab = StringTable.StringTable.LookupString(71346) Then
                ' With an automatic distance, the offset is LeftLabelOffset plus
                ' najdluzszy_znacznik plus the mark diameter, e.g. 5 + 20 + 6 = 31.
                If My.Forms.Znaczniki_Pasery.sb_OdlegloscPaserowWlasna.Value = False Then
                    odsuniecie_pasera = LeftLabelOffset + najdluzszy_znacznik + My.Forms.Znaczniki_Pasery.nud_PaserySrednica.Value
                End If

                ' With a custom distance, the typed distance replaces both LeftLabelOffset and the
                ' diameter, but najdluzszy_znacznik is still added.
                If My.Forms.Znaczniki_Pasery.sb_OdlegloscPaserowWlasna.Value = True Then
                    odsuniecie_pasera = My.Forms.Znaczniki_Pasery.nud_OdlegloscPaserowWlasna.Value + najdluzszy_znacznik
                End If

                ' The margin toggle adds MarkOffsetMargin on top of whichever distance was chosen.
                If Form_Glowna.ButtonX_ZnacznikiMarginesy.Checked = True Then odsuniecie_pasera += ImpositionState.MarkOffsetMargin
            End If

            If SettingsExporter.ActiveSourceTab = StringTable.StringTable.LookupString(71436) Then
                If My.Forms.Znaczniki_Pasery.sb_OdlegloscPaserowWlasna.Value = False Then
                    odsuniecie_pasera = LeftLabelOffset + najdluzszy_znacznik + My.Forms.Znaczniki_Pasery.nud_PaserySrednica.Value
                End If

                If My.Forms.Znaczniki_Pasery.sb_OdlegloscPaserowWlasna.Value = True Then
                    odsuniecie_pasera = My.Forms.Znaczniki_Pasery.nud_OdlegloscPaserowWlasna.Value + najdluzszy_znacznik
                End If

                If Form_Glowna.ButtonX_ZnacznikiMarginesy.Checked = True Then odsuniecie_pasera += ImpositionState.MarkOffsetMargin
            End If
        End If

        If Form_Glowna.ButtonX_ZnacznikiPasery.Checked = True Then


            ' With near-corner placement on and corner-plus-edge off, each corner gets two marks:
            ' one shifted vertically by odsuniecie_pasera and one shifted horizontally. When both
            ' switches are on, neither corner block runs, so only the edge loops draw.
            If My.Forms.Znaczniki_Pasery.sb_PaseryPRZYRogach.Value = True AndAlso My.Forms.Znaczniki_Pasery.sb_PaseryNarozneIKrawedziowe.Value = False Then

                ' Top-left mark pushed down by the offset. Marks shifted vertically take string
                ' 90390, and those shifted sideways take 6296.
                RysujPaseryZnacznik(My.Settings.MarginesGorny + ImpositionState.GripperClearance + odsuniecie_pasera, My.Settings.MarginesLewy + ImpositionState.ScaleX, StringTable.StringTable.LookupString(90390))

                RysujPaseryZnacznik(My.Settings.MarginesGorny + ImpositionState.GripperClearance, My.Settings.MarginesLewy + ImpositionState.ScaleX + odsuniecie_pasera, StringTable.StringTable.LookupString(6296))

                ' The right-hand x is PaperWidthAdjust minus ColumnIndexA minus ScaleX, so the
                ' mark's far edge sits ScaleX in from the right.
                RysujPaseryZnacznik(My.Settings.MarginesGorny + ImpositionState.GripperClearance + odsuniecie_pasera, My.Settings.MarginesLewy + ImpositionState.PaperWidthAdjust - ImpositionState.ColumnIndexA - ImpositionState.ScaleX, StringTable.StringTable.LookupString(90390))

                RysujPaseryZnacznik(My.Settings.MarginesGorny + ImpositionState.GripperClearance, My.Settings.MarginesLewy + ImpositionState.PaperWidthAdjust - ImpositionState.ColumnIndexA - ImpositionState.ScaleX - odsuniecie_pasera, StringTable.StringTable.LookupString(6296))

                ' The bottom row y subtracts MinimumMarginX and ColumnIndexA from
                ' PaperHeightAdjust, mirroring the right-edge formula.
                RysujPaseryZnacznik(My.Settings.MarginesGorny + ImpositionState.PaperHeightAdjust - ImpositionState.MinimumMarginX - ImpositionState.ColumnIndexA, My.Settings.MarginesLewy + ImpositionState.ScaleX + odsuniecie_pasera, StringTable.StringTable.LookupString(6296))

                RysujPaseryZnacznik(My.Settings.MarginesGorny + ImpositionState.PaperHeightAdjust - ImpositionState.MinimumMarginX - ImpositionState.ColumnIndexA, My.Settings.MarginesLewy + ImpositionState.PaperWidthAdjust - ImpositionState.ColumnIndexA - ImpositionState.ScaleX - odsuniecie_pasera, StringTable.StringTable.LookupString(6296))

                ' The bottom marks shifted vertically subtract the offset so they move up, away
                ' from the bottom edge, toward the sheet interior.
                RysujPaseryZnacznik(My.Settings.MarginesGorny + ImpositionState.PaperHeightAdjust - ImpositionState.MinimumMarginX - ImpositionState.ColumnIndexA - odsuniecie_pasera, My.Settings.MarginesLewy + ImpositionState.PaperWidthAdjust - ImpositionState.ColumnIndexA - ImpositionState.ScaleX, StringTable.StringTable.LookupString(90390))

                RysujPaseryZnacznik(My.Settings.MarginesGorny + ImpositionState.PaperHeightAdjust - ImpositionState.MinimumMarginX - ImpositionState.ColumnIndexA - odsuniecie_pasera, My.Settings.MarginesLewy + ImpositionState.ScaleX, StringTable.StringTable.LookupString(90390))

            End If

            ' With both switches off, exactly four marks go at the unshifted corner positions,
            ' using string 56918.
            If My.Forms.Znaczniki_Pasery.sb_PaseryPRZYRogach.Value = False And My.Forms.Znaczniki_Pasery.sb_PaseryNarozneIKrawedziowe.Value = False Then

                RysujPaseryZnacznik(My.Settings.MarginesGorny + ImpositionState.GripperClearance, My.Settings.MarginesLewy + ImpositionState.ScaleX, StringTable.StringTable.LookupString(56918))

                RysujPaseryZnacznik(My.Settings.MarginesGorny + ImpositionState.GripperClearance, My.Settings.MarginesLewy + ImpositionState.PaperWidthAdjust - ImpositionState.ColumnIndexA - ImpositionState.ScaleX, StringTable.StringTable.LookupString(56918))

                RysujPaseryZnacznik(My.Settings.MarginesGorny + ImpositionState.PaperHeightAdjust - ImpositionState.MinimumMarginX - ImpositionState.ColumnIndexA, My.Settings.MarginesLewy + ImpositionState.ScaleX, StringTable.StringTable.LookupString(56918))

                RysujPaseryZnacznik(My.Settings.MarginesGorny + ImpositionState.PaperHeightAdjust - ImpositionState.MinimumMarginX - ImpositionState.ColumnIndexA, My.Settings.MarginesLewy + ImpositionState.PaperWidthAdjust - ImpositionState.ColumnIndexA - ImpositionState.ScaleX, StringTable.StringTable.LookupString(56918))

            End If

            ' Places n marks along the top and bottom edges, splitting PrintAreaWidth into n + 1
            ' gaps. For example, n = 3 and width 300 puts marks at 75, 150 and 225 past the left
            ' start.
            If My.Forms.Znaczniki_Pasery.nud_PaseryLongBok.Value > 0 Then
                ' The NumericUpDown value is stored as an Integer so the divisor n + 1 stays fixed
                ' for the whole loop.
                Zmienna_j_tekst = My.Forms.Znaczniki_Pasery.nud_PaseryLongBok.Value
                For Zmienna_i_tekst = 1 To My.Forms.Znaczniki_Pasery.nud_PaseryLongBok.Value
                    ' Subtracting half of RowIndexA centres each mark on its division point rather
                    ' than starting it there.
                    RysujPaseryZnacznik _
                    (My.Settings.MarginesGorny + ImpositionState.GripperClearance, My.Settings.MarginesLewy + ImpositionState.ScaleX + (Zmienna_i_tekst * (ImpositionState.PrintAreaWidth / (Zmienna_j_tekst + 1))) - (ImpositionState.RowIndexA / 2),
                     StringTable.StringTable.LookupString(6296))

                    ' The bottom edge mark uses the same x as its top partner. Its y subtracts
                    ' RowIndexA, not ColumnIndexA as the corner marks do.
                    RysujPaseryZnacznik _
                    (My.Settings.MarginesGorny + ImpositionState.PaperHeightAdjust - ImpositionState.MinimumMarginX - ImpositionState.RowIndexA, My.Settings.MarginesLewy + ImpositionState.ScaleX + (Zmienna_i_tekst * (ImpositionState.PrintAreaWidth / (Zmienna_j_tekst + 1))) - ImpositionState.RowIndexA / 2,
                     StringTable.StringTable.LookupString(6296))

                Next
            End If

            ' Same n + 1 spacing as the long edges, but it runs down the left and right edges over
            ' PrintAreaHeight.
            If My.Forms.Znaczniki_Pasery.nud_PaseryShortBok.Value > 0 Then
                Zmienna_j_tekst = My.Forms.Znaczniki_Pasery.nud_PaseryShortBok.Value
                For Zmienna_i_tekst = 1 To My.Forms.Znaczniki_Pasery.nud_PaseryShortBok.Value
                    ' On the left edge, SheetIndexA / 2 centres each mark on its division of
                    ' PrintAreaHeight.
                    RysujPaseryZnacznik _
                    (My.Settings.MarginesGorny + ImpositionState.GripperClearance + (Zmienna_i_tekst * (ImpositionState.PrintAreaHeight / (Zmienna_j_tekst + 1))) - (ImpositionState.SheetIndexA / 2), My.Settings.MarginesLewy + ImpositionState.ScaleX, StringTable.StringTable.LookupString(90390))

                    ' The right-edge x subtracts SheetIndexA and ScaleX from PaperWidthAdjust,
                    ' matching the left marks' inset from the opposite side.
                    RysujPaseryZnacznik _
                    (My.Settings.MarginesGorny + ImpositionState.GripperClearance + (Zmienna_i_tekst * (ImpositionState.PrintAreaHeight / (Zmienna_j_tekst + 1))) - (ImpositionState.SheetIndexA / 2), My.Settings.MarginesLewy + ImpositionState.PaperWidthAdjust - ImpositionState.SheetIndexA - ImpositionState.ScaleX, StringTable.StringTable.LookupString(90390))
                Next
            End If
        End If

    End Sub

End Class
End Namespace
