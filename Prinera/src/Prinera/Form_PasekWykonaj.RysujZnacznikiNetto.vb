' Decides whether net (netto) marks are drawn for a sheet and hands drawing to
' RysujZnacznikiNetto_Normal or RysujZnacznikiNetto_Multi. One branch runs when the active source
' tab matches one looked-up string, and the other when it matches a second one. Both run only
' while gripper single mode is off. Each branch is filtered by the first-sheet switch and by the
' selected RB_ZNNP or RB_ZNP radio button.
Imports O2S.Components.PDFView4NET
Imports O2S.Components.PDFRender4NET
Imports DynamicPDF.Viewer
Imports DynamicPDF
Imports SettingsExport
Imports App.Geometry

Namespace Prinera
Partial Public Class Form_PasekWykonaj
    Inherits Form


    ''' <summary>
    ''' aktualna_dla_akcydensow is only compared with 1 and 2 and is passed on to the Normal
    ''' routine. arkusz is the row index into DataGridView_Skladka_M and is passed on to the Multi
    ''' routine.
    ''' </summary>
    Public Sub RysujZnacznikiNetto(ByVal aktualna_dla_akcydensow As Integer, ByVal arkusz As Integer)

        If (SettingsExporter.ActiveSourceTab = StringTable.StringTable.LookupString(71346) And ImpositionState.IsGripperSingleMode = False) Then
            ' With the first-sheet switch on, this branch draws only when ActiveSheetIndex is 1.
            ' On any other sheet it draws nothing.
            If My.Forms.Znaczniki_Netto.Sb_NaArkuszuPierwszymN.Value = True And ImpositionState.ActiveSheetIndex = 1 Then
                ' And binds tighter than OrElse, so this skips on RB_ZNNP with value 2 or on
                ' RB_ZNP with value 1. For example, RB_ZNP checked with value 2 goes on to draw.
                If (My.Forms.Znaczniki_Netto.RB_ZNNP.Checked = True And aktualna_dla_akcydensow = 2 OrElse My.Forms.Znaczniki_Netto.RB_ZNP.Checked = True And aktualna_dla_akcydensow = 1) Then
                    Exit Sub
                Else
                    RysujZnacznikiNetto_Normal(aktualna_dla_akcydensow)
                End If
            End If

            If My.Forms.Znaczniki_Netto.Sb_NaArkuszuPierwszymN.Value = False Then
                If (My.Forms.Znaczniki_Netto.RB_ZNNP.Checked = True And aktualna_dla_akcydensow = 2 OrElse My.Forms.Znaczniki_Netto.RB_ZNP.Checked = True And aktualna_dla_akcydensow = 1) Then
                    Exit Sub
                Else
                    RysujZnacznikiNetto_Normal(aktualna_dla_akcydensow)
                End If

            End If
        End If
        If (SettingsExporter.ActiveSourceTab = StringTable.StringTable.LookupString(71436) And ImpositionState.IsGripperSingleMode = False) Then

            ' The non-short-circuit And reads the grid cell even when the switch is off, so arkusz
            ' must be a valid row here.
            If My.Forms.Znaczniki_Netto.Sb_NaArkuszuPierwszymN.Value = True And CStr(My.Forms.Form_Glowna.DataGridView_Skladka_M.Item(StringTable.StringTable.LookupString(39390), arkusz).Value) = StringTable.StringTable.LookupString(49008) Then
                If (My.Forms.Znaczniki_Netto.RB_ZNNP.Checked = True And CStr(My.Forms.Form_Glowna.DataGridView_Skladka_M.Item(StringTable.StringTable.LookupString(77348), arkusz).Value) = StringTable.StringTable.LookupString(49028)) OrElse (My.Forms.Znaczniki_Netto.RB_ZNP.Checked = True And (CStr(My.Forms.Form_Glowna.DataGridView_Skladka_M.Item(StringTable.StringTable.LookupString(77348), arkusz).Value) = StringTable.StringTable.LookupString(49008) Or CStr(My.Forms.Form_Glowna.DataGridView_Skladka_M.Item(StringTable.StringTable.LookupString(77348), arkusz).Value) = StringTable.StringTable.LookupString(77364))) Then
                    Exit Sub
                Else
                    RysujZnacznikiNetto_Multi(arkusz)
                End If

            End If

            If My.Forms.Znaczniki_Netto.Sb_NaArkuszuPierwszymN.Value = False Then
                ' The empty Then part is the skip case, matching the Exit Sub in the branch above.
                If (My.Forms.Znaczniki_Netto.RB_ZNNP.Checked = True And CStr(My.Forms.Form_Glowna.DataGridView_Skladka_M.Item(StringTable.StringTable.LookupString(77348), arkusz).Value) = StringTable.StringTable.LookupString(49028)) OrElse (My.Forms.Znaczniki_Netto.RB_ZNP.Checked = True And (CStr(My.Forms.Form_Glowna.DataGridView_Skladka_M.Item(StringTable.StringTable.LookupString(77348), arkusz).Value) = StringTable.StringTable.LookupString(49008) Or CStr(My.Forms.Form_Glowna.DataGridView_Skladka_M.Item(StringTable.StringTable.LookupString(77348), arkusz).Value) = StringTable.StringTable.LookupString(77364))) Then
                Else
                    RysujZnacznikiNetto_Multi(arkusz)
                End If

            End If
        End If

    End Sub
End Class
End Namespace
