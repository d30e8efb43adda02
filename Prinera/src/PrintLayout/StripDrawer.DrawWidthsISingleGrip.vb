Namespace PrintLayout
Partial Module StripDrawer

    Public Sub DrawWidthsISingleGrip()

    '*** ROWEROWE

    'GORNA KRAWEDZ Papieru
    If My.Forms.Znaczniki_Paski.SB_PasekNaGorze.Value And My.Forms.Znaczniki_Paski.sb_PASKI.Value = True Then
        ' The offset and spacing are added only when the top strip and strips are both switched
        ' on.
        CurrentY = PageMarginTop + SettingsExport.SettingsExporter.ColorBarHeightMm + CSng(My.Forms.Znaczniki_Paski.nud_OdsuniecieBrodzikow.Value) + App.Geometry.ImpositionState.SheetOffsetY + App.Geometry.ImpositionState.PlateIndexB + BleedTop + 7
    Else
        CurrentY = PageMarginTop + App.Geometry.ImpositionState.SheetOffsetY + App.Geometry.ImpositionState.PlateIndexB + BleedTop + 7
    End If

    Dim i As Integer
    Dim pozycjaY As Single = 0
    '***************GORNE PASKI
    'GORA POD INDEKS
        DrawHorizontalRuler("5918", 0, CurrentY, PageMarginLeft + App.Geometry.ImpositionState.ScaleX + App.Geometry.ImpositionState.SheetOffsetX + App.Geometry.ImpositionState.SideMarginMarkLength)
        'paska krojcza
        For i = 1 To StripColumnCount
            DrawHorizontalRuler("5918", BaseX, CurrentY, My.Forms.Form_PasekWykonaj.virt_BruttoH)
            ' VB "\" divides as integers, so with 5 strips the notch follows strip 2, where the
            ' layout puts the centre gap. The top notch also needs XPosition above zero.
            If i = StripColumnCount \ 2 And SettingsExport.SettingsExporter.XPosition > 0 Then
                'GORNY notatnik
                DrawHorizontalRuler("5918", BaseX, CurrentY, SettingsExport.SettingsExporter.XPosition)
            End If
            ' This sums the top strip widths, for example 4 strips × 300 = 1200. Both left side
            ' strips use the total for their length.
            pozycjaY += My.Forms.Form_PasekWykonaj.virt_BruttoH
        Next
    'PASEK BOCZNY PRAWY
    DrawHorizontalRuler("5918", BaseX, CurrentY, PageMarginRight + App.Geometry.ImpositionState.ScaleX + App.Geometry.ImpositionState.SheetOffsetX + App.Geometry.ImpositionState.SideMarginMarkLength)
    'PASEK BOCZNY LEWY
    DrawHorizontalRuler("5918", PageMarginLeft + App.Geometry.ImpositionState.ScaleX + App.Geometry.ImpositionState.SheetOffsetX + App.Geometry.ImpositionState.SideMarginMarkLength, CurrentY + 6, pozycjaY + SettingsExport.SettingsExporter.XPosition)

    'DOLNA KRAWEDZ Papieru
    CurrentY = PageMarginTop + App.Geometry.ImpositionState.PaperHeightAdjust - App.Geometry.ImpositionState.SheetOffsetY - App.Geometry.ImpositionState.PlateIndexC - 10 - 13
    If My.Forms.Znaczniki_Paski.SB_PasekNaDole.Value And My.Forms.Znaczniki_Paski.sb_PASKI.Value Then
        ' This moves the bottom strip up by the same amount the top strip moves down when strips
        ' are enabled.
        CurrentY = CurrentY - SettingsExport.SettingsExporter.ColorBarHeightMm - CSng(My.Forms.Znaczniki_Paski.nud_OdsuniecieBrodzikow.Value)
    End If

    '***************DOLNE PASKI
    'DOL POD INDEKS
        DrawHorizontalRuler("5918", 0, CurrentY, PageMarginLeft + App.Geometry.ImpositionState.ScaleX + App.Geometry.ImpositionState.SheetOffsetX + App.Geometry.ImpositionState.SideMarginMarkLength + BleedLeft)
        'paska krojcza
        RightSpacing = CSng(My.Forms.Form_Glowna.NUD_Sl_i.Value)
        LeftSpacing = CSng(My.Forms.Form_Glowna.NUD_Sl_i.Value)
        For i = 1 To StripColumnCount - 1
            ' Each bottom cut segment is the strip width less both gaps, for example 300 − 3 − 3 =
            ' 294. With the gap segment, each strip still spans 300.
            DrawHorizontalRuler("5918", BaseX, CurrentY, My.Forms.Form_PasekWykonaj.virt_BruttoH - RightSpacing - LeftSpacing)
            ' This uses the same middle match as the top loop, but without the XPosition check.
            ' With XPosition 0, the middle gap is as wide as the others.
            If i = StripColumnCount \ 2 Then
                'DOLNY notatnik
                DrawHorizontalRuler("5918", BaseX, CurrentY, LeftSpacing + RightSpacing + SettingsExport.SettingsExporter.XPosition)
            Else
                DrawHorizontalRuler("5918", BaseX, CurrentY, LeftSpacing + RightSpacing)
            End If
        Next
    ' The loop draws StripColumnCount − 1 strips, and this draws the last one with no gap after it.
    ' With StripColumnCount of 1 or less, the loop is skipped and the spacings set before it are used.
    DrawHorizontalRuler("5918", BaseX, CurrentY, My.Forms.Form_PasekWykonaj.virt_BruttoH - RightSpacing - LeftSpacing)
    'PASEK BOCZNY PRAWY
    DrawHorizontalRuler("5918", BaseX, CurrentY, RightSpacing + PageMarginRight + App.Geometry.ImpositionState.ScaleX + App.Geometry.ImpositionState.SheetOffsetX + App.Geometry.ImpositionState.SideMarginMarkLength)
    'PASEK BOCZNY LEWY
    DrawHorizontalRuler("5918", PageMarginLeft + App.Geometry.ImpositionState.ScaleX + App.Geometry.ImpositionState.SheetOffsetX + App.Geometry.ImpositionState.SideMarginMarkLength + BleedLeft, CurrentY + 6, pozycjaY - BleedLeft - BleedRight + SettingsExport.SettingsExporter.XPosition)


    '***************NASTEPNY KRAWEDZ BRZEGU-----------------------
    CurrentY = PageMarginTop + SettingsExport.SettingsExporter.ColorBarHeightMm + CSng(My.Forms.Znaczniki_Paski.nud_OdsuniecieBrodzikow.Value) + App.Geometry.ImpositionState.SheetOffsetY + App.Geometry.ImpositionState.PlateIndexB + 10 + 25
    BaseX = 0
    'notatnik na brzegu
    If App.Geometry.ImpositionState.ScaleX > 0 Then DrawHorizontalRuler("5918", 0, CurrentY, App.Geometry.ImpositionState.ScaleX)
    'pasek lewy
    If App.Geometry.ImpositionState.SheetOffsetX > 0 Then DrawHorizontalRuler("5918", BaseX, CurrentY, App.Geometry.ImpositionState.SheetOffsetX)
    'pasek gorny prawy
    If App.Geometry.ImpositionState.SideMarginMarkLength > 0 Then DrawHorizontalRuler("5918", BaseX, CurrentY, App.Geometry.ImpositionState.SideMarginMarkLength)
    ' BaseX moves to the right edge: paper width less the four right-side widths. For example,
    ' 1000 − (10 + 5 + 5 + 5) = 975.
    BaseX = App.Geometry.ImpositionState.PaperWidthAdjust - (PageMarginRight + App.Geometry.ImpositionState.SheetOffsetX + App.Geometry.ImpositionState.SideMarginMarkLength + App.Geometry.ImpositionState.ScaleX)
    'pasek gorny krojczy
    If App.Geometry.ImpositionState.SideMarginMarkLength > 0 Then DrawHorizontalRuler("5918", BaseX, CurrentY, App.Geometry.ImpositionState.SideMarginMarkLength)
    'pasek gorny krojczy
    If App.Geometry.ImpositionState.SheetOffsetX > 0 Then DrawHorizontalRuler("5918", BaseX, CurrentY, App.Geometry.ImpositionState.SheetOffsetX)
    'notatnik GORNY prawy
    If App.Geometry.ImpositionState.ScaleX > 0 Then DrawHorizontalRuler("5918", BaseX, CurrentY, App.Geometry.ImpositionState.ScaleX)

End Sub


End Module
End Namespace
