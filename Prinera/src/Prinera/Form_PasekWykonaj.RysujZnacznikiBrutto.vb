' Decides whether gross marks are drawn for the current sheet, and hands the drawing to
' RysujZnacznikiBrutto_Normal or RysujZnacznikiBrutto_MultiKreator. The branch is chosen by
' comparing SettingsExporter.ActiveSourceTab against two looked-up strings, and neither branch
' runs in gripper single mode. Inside each branch, Sb_NaArkuszuPierwszymB limits which sheets
' qualify, and RB_ZBNP/RB_ZBP suppress drawing for one side.
Imports App.Geometry
Namespace Prinera
Partial Public Class Form_PasekWykonaj
    Inherits Form

    ''' <summary>
    ''' aktualna_dla_akcydensow is tested against 1 and 2 and passed to the Normal routine; arkusz
    ''' is the row index into DataGridView_Skladka_M and is passed to the MultiKreator routine.
    ''' </summary>
    Public Sub RysujZnacznikiBrutto(ByVal aktualna_dla_akcydensow As Integer, ByVal arkusz As Integer)


        If SettingsExport.SettingsExporter.ActiveSourceTab = StringTable.StringTable.LookupString(71346) And ImpositionState.IsGripperSingleMode = False Then
            'żeby nie rysował rzeru na pierwszym arkuszu gdy jest przesuniecie ze storny 1
            If Znaczniki_Brutto.Sb_NaArkuszuPierwszymB.Value = True And ImpositionState.ActiveSheetIndex = 1 Then
                ' And binds tighter than OrElse, so drawing is skipped for RB_ZBNP with value 2 or
                ' RB_ZBP with value 1; for example, RB_ZBP with value 2 still draws.
                If Znaczniki_Brutto.RB_ZBNP.Checked = True And aktualna_dla_akcydensow = 2 _
                OrElse Znaczniki_Brutto.RB_ZBP.Checked = True And aktualna_dla_akcydensow = 1 Then Exit Sub Else RysujZnacznikiBrutto_Normal(aktualna_dla_akcydensow)
            End If
            ' With the switch off, the same skip test applies to every sheet.
            If Znaczniki_Brutto.Sb_NaArkuszuPierwszymB.Value = False Then
                If Znaczniki_Brutto.RB_ZBNP.Checked = True And aktualna_dla_akcydensow = 2 _
                OrElse Znaczniki_Brutto.RB_ZBP.Checked = True And aktualna_dla_akcydensow = 1 Then Exit Sub Else RysujZnacznikiBrutto_Normal(aktualna_dla_akcydensow)
            End If
        End If
        If SettingsExport.SettingsExporter.ActiveSourceTab = StringTable.StringTable.LookupString(71436) And ImpositionState.IsGripperSingleMode = False Then
            'żeby nie rysował rzeru na pierwszym arkuszu gdy jest przesuniecie ze storny 1
            If Znaczniki_Brutto.Sb_NaArkuszuPierwszymB.Value = True And CStr(Form_Glowna.DataGridView_Skladka_M.Item(StringTable.StringTable.LookupString(39390), arkusz).Value) = StringTable.StringTable.LookupString(49008) Then
                ' RB_ZBP skips on either of two values in this column, while RB_ZBNP skips on only
                ' one.
                If Znaczniki_Brutto.RB_ZBNP.Checked = True And CStr(Form_Glowna.DataGridView_Skladka_M.Item(StringTable.StringTable.LookupString(77348), arkusz).Value) = StringTable.StringTable.LookupString(49028) _
                OrElse Znaczniki_Brutto.RB_ZBP.Checked = True And (CStr(Form_Glowna.DataGridView_Skladka_M.Item(StringTable.StringTable.LookupString(77348), arkusz).Value) = StringTable.StringTable.LookupString(49008) Or CStr(Form_Glowna.DataGridView_Skladka_M.Item(StringTable.StringTable.LookupString(77348), arkusz).Value) = StringTable.StringTable.LookupString(77364)) Then Exit Sub Else RysujZnacznikiBrutto_MultiKreator(arkusz)
            End If
            If Znaczniki_Brutto.Sb_NaArkuszuPierwszymB.Value = False Then
                ' The switch is off, so the skip test applies to every row.
                If Znaczniki_Brutto.RB_ZBNP.Checked = True And CStr(Form_Glowna.DataGridView_Skladka_M.Item(StringTable.StringTable.LookupString(77348), arkusz).Value) = StringTable.StringTable.LookupString(49028) _
                OrElse Znaczniki_Brutto.RB_ZBP.Checked = True And (CStr(Form_Glowna.DataGridView_Skladka_M.Item(StringTable.StringTable.LookupString(77348), arkusz).Value) = StringTable.StringTable.LookupString(49008) Or CStr(Form_Glowna.DataGridView_Skladka_M.Item(StringTable.StringTable.LookupString(77348), arkusz).Value) = StringTable.StringTable.LookupString(77364)) Then Exit Sub Else RysujZnacznikiBrutto_MultiKreator(arkusz)
            End If
        End If

    End Sub
End Class
End Namespace
