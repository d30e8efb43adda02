' Draws short vertical marks along the top edge of a PDF sheet for one column of an imposed
' layout. It takes the brutto strip size of the chosen format, stores it in shared
' ImpositionState, and works out how much brutto width is left over beyond the netto width. From
' that it places a brutto and a netto line at each side of the column, with odd and even columns
' mirrored so that a pair puts its spare margin toward each other. Settings on Znaczniki_Netto,
' Znaczniki_Brutto and Form_Glowna decide which lines are drawn, and the lines are added to
' ImpositionState.SourcePage scaled by SettingsExporter.UnitScale. It also overwrites
' ImpositionState.ProcessedPageCount and RemainingPageCount, so later readers of those fields see
' this call's values.
Imports ceTe.DynamicPDF
Imports ceTe.DynamicPDF.LayoutEngine
Imports ceTe.DynamicPDF.PageElements
Imports System.Windows.Forms
Imports Infralution.Licensing
Imports System.Management
Imports App.Geometry
Imports KeyHandling
Imports SettingsExport
Namespace Prinera
Partial Public Class Form_PasekWykonaj
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Draws up to four lines for column k, which is 1-based: a brutto line at each outer edge of
    ''' the column and a netto line NUD_Sl_i inside each of them. szereg_t picks the format (1–7 the
    ''' A sizes, 8 DL), and aktualna is matched against 1 or 2 by the radio-button choices.
    ''' </summary>
    Public Sub RysujZnacznikiBruttoNettoKreator_GornaKrawedz(ByVal szereg_t As Integer, ByVal w As Integer, ByVal k As Integer, ByVal aktualna As Integer)

        ' Single locals start at 0, so if szereg_t is outside 1–8, x_netto stays 0 and StripWidth
        ' keeps whatever an earlier call left in ImpositionState.
        Dim x_biezace As Single
        Dim x_netto As Single
        Dim y_zn As Single
        Dim x2_zn As Single
        Dim y2_zn As Single
        Dim x1_zn As Single
        Dim oms As String


        Dim przesuniecie_biezace As Single = 0


        'ustalenie bruttoH i bruttoV
        If Me._currentColumn Mod 2 = 1 Then oms = My.Resources.ResourceStrings.LocalizedTextL Else oms = My.Resources.ResourceStrings.LocalizedTextP
        If (Me._currentColumn Mod 2 = 1) And (SheetData.TrybStron = 2) And (ImpositionState.FoldCountHorizontal = 2) Then oms = My.Resources.ResourceStrings.LocalizedTextP
        If (Me._currentColumn Mod 2 = 1) And (SheetData.TrybStron = 1) And (ImpositionState.FoldCountHorizontal = 1) Then oms = My.Resources.ResourceStrings.LocalizedTextP
        If (Me._currentColumn Mod 2 = 1) And (SheetData.TrybStron = 3) And (ImpositionState.FoldCountHorizontal = 3) Then oms = My.Resources.ResourceStrings.LocalizedTextP


        ' The shared strip size is replaced with the chosen format's brutto size, and every x
        ' position below multiplies it by the column index.
        If (szereg_t = 1) Then ImpositionState.StripWidth = Me.BruttoH_A1
        If (szereg_t = 1) Then ImpositionState.StripHeight = Me.BruttoV_A1

        If (szereg_t = 2) Then ImpositionState.StripWidth = Me.BruttoH_A2
        If (szereg_t = 2) Then ImpositionState.StripHeight = Me.BruttoV_A2

        If (szereg_t = 3) Then ImpositionState.StripWidth = Me.BruttoH_A3
        If (szereg_t = 3) Then ImpositionState.StripHeight = Me.BruttoV_A3

        If (szereg_t = 4) Then ImpositionState.StripWidth = Me.BruttoH_A4
        If (szereg_t = 4) Then ImpositionState.StripHeight = Me.BruttoV_A4

        If (szereg_t = 5) Then ImpositionState.StripWidth = Me.BruttoH_A5
        If (szereg_t = 5) Then ImpositionState.StripHeight = Me.BruttoV_A5

        If (szereg_t = 6) Then ImpositionState.StripWidth = Me.BruttoH_A6
        If (szereg_t = 6) Then ImpositionState.StripHeight = Me.BruttoV_A6

        If (szereg_t = 7) Then ImpositionState.StripWidth = Me.BruttoH_A7
        If (szereg_t = 7) Then ImpositionState.StripHeight = Me.BruttoV_A7

        If (szereg_t = 8) Then ImpositionState.StripWidth = Me.BruttoH_DL
        If (szereg_t = 8) Then ImpositionState.StripHeight = Me.BruttoV_DL


        ' x_netto is the brutto width left after the netto width and a NUD_Sl_i inset on both
        ' sides. The netto width follows the brutto box's orientation: Poziomo when BruttoH >=
        ' BruttoV, else Pionowo. Example: BruttoH_A4 = 220, NettoA4_Poziomo = 210 and NUD_Sl_i = 3
        ' give 220 - (210 + 6) = 4.
        If (szereg_t = 1) And (Me.BruttoH_A1 >= Me.BruttoV_A1) Then x_netto = Me.BruttoH_A1 - (SheetData.NettoA1_Poziomo + CSng(Form_Glowna.NUD_Sl_i.Value * 2))
        If (szereg_t = 1) And (Me.BruttoH_A1 < Me.BruttoV_A1) Then x_netto = Me.BruttoH_A1 - (SheetData.NettoA1_Pionowo + CSng(Form_Glowna.NUD_Sl_i.Value * 2))
        If (szereg_t = 2) And (Me.BruttoH_A2 >= Me.BruttoV_A2) Then x_netto = Me.BruttoH_A2 - (SheetData.NettoA2_Poziomo + CSng(Form_Glowna.NUD_Sl_i.Value * 2))
        If (szereg_t = 2) And (Me.BruttoH_A2 < Me.BruttoV_A2) Then x_netto = Me.BruttoH_A2 - (SheetData.NettoA2_Pionowo + CSng(Form_Glowna.NUD_Sl_i.Value * 2))
        If (szereg_t = 3) And (Me.BruttoH_A3 >= Me.BruttoV_A3) Then x_netto = Me.BruttoH_A3 - (SheetData.NettoA3_Poziomo + CSng(Form_Glowna.NUD_Sl_i.Value * 2))
        If (szereg_t = 3) And (Me.BruttoH_A3 < Me.BruttoV_A3) Then x_netto = Me.BruttoH_A3 - (SheetData.NettoA3_Pionowo + CSng(Form_Glowna.NUD_Sl_i.Value * 2))
        If (szereg_t = 4) And (Me.BruttoH_A4 >= Me.BruttoV_A4) Then x_netto = Me.BruttoH_A4 - (SheetData.NettoA4_Poziomo + CSng(Form_Glowna.NUD_Sl_i.Value * 2))
        If (szereg_t = 4) And (Me.BruttoH_A4 < Me.BruttoV_A4) Then x_netto = Me.BruttoH_A4 - (SheetData.NettoA4_Pionowo + CSng(Form_Glowna.NUD_Sl_i.Value * 2))
        If (szereg_t = 5) And (Me.BruttoH_A5 >= Me.BruttoV_A5) Then x_netto = Me.BruttoH_A5 - (SheetData.NettoA5_Poziomo + CSng(Form_Glowna.NUD_Sl_i.Value * 2))
        If (szereg_t = 5) And (Me.BruttoH_A5 < Me.BruttoV_A5) Then x_netto = Me.BruttoH_A5 - (SheetData.NettoA5_Pionowo + CSng(Form_Glowna.NUD_Sl_i.Value * 2))
        If (szereg_t = 6) And (Me.BruttoH_A6 >= Me.BruttoV_A6) Then x_netto = Me.BruttoH_A6 - (SheetData.NettoA6_Poziomo + CSng(Form_Glowna.NUD_Sl_i.Value * 2))
        If (szereg_t = 6) And (Me.BruttoH_A6 < Me.BruttoV_A6) Then x_netto = Me.BruttoH_A6 - (SheetData.NettoA6_Pionowo + CSng(Form_Glowna.NUD_Sl_i.Value * 2))
        If (szereg_t = 7) And (Me.BruttoH_A7 >= Me.BruttoV_A7) Then x_netto = Me.BruttoH_A7 - (SheetData.NettoA7_Poziomo + CSng(Form_Glowna.NUD_Sl_i.Value * 2))
        If (szereg_t = 7) And (Me.BruttoH_A7 < Me.BruttoV_A7) Then x_netto = Me.BruttoH_A7 - (SheetData.NettoA7_Pionowo + CSng(Form_Glowna.NUD_Sl_i.Value * 2))
        If (szereg_t = 8) And (Me.BruttoH_DL >= Me.BruttoV_DL) Then x_netto = Me.BruttoH_DL - (SheetData.NettoDL_Poziomo + CSng(Form_Glowna.NUD_Sl_i.Value * 2))
        If (szereg_t = 8) And (Me.BruttoH_DL < Me.BruttoV_DL) Then x_netto = Me.BruttoH_DL - (SheetData.NettoDL_Pionowo + CSng(Form_Glowna.NUD_Sl_i.Value * 2))

        ' These copies update shared counters, and the ProcessedPageCount set here is the value
        ' the shift test below halves.
        ImpositionState.ProcessedPageCount = ImpositionState.PlateSequenceNumber
        ImpositionState.RemainingPageCount = ImpositionState.StackCount



        ' A positive combined offset shifts only the second half of the columns. k is compared
        ' with ProcessedPageCount / 2 using floating division, so with 4 columns k = 3 and 4
        ' shift, and with 5 (half = 2.5) k = 3, 4 and 5 shift. A sum of zero or less shifts
        ' nothing.
        If (SettingsExporter.XPosition + ImpositionState.RegistrationOffsetAD) > 0 Then
            If k <= ImpositionState.ProcessedPageCount / 2 Then przesuniecie_biezace = 0.0F
            If k > ImpositionState.ProcessedPageCount / 2 Then przesuniecie_biezace = SettingsExporter.XPosition + ImpositionState.RegistrationOffsetAD
        Else
            przesuniecie_biezace = 0.0F
        End If

        ' Marks start below the top margin plus the gripper clearance and run downward by the
        ' configured length, since y grows downward on the page.
        y_zn = My.MySettings.Default.MarginesGorny + ImpositionState.GripperClearance

        'rysownie linii
        If k Mod 2 = 1 Then x_biezace = My.MySettings.Default.MarginesLewy + ImpositionState.CropOffsetLeft + (k - 1) * ImpositionState.StripWidth + przesuniecie_biezace

        ' Odd and even columns are mirrored. An odd column's brutto line sits at its strip's left
        ' edge, while an even column's is pushed right by x_netto, so its spare margin lies next
        ' to the preceding odd column. With margin plus CropOffsetLeft = 10, StripWidth = 220,
        ' x_netto = 4 and no shift, k = 1 gives 10 and k = 2 gives 234.
        If k Mod 2 = 0 Then x_biezace = My.MySettings.Default.MarginesLewy + ImpositionState.CropOffsetLeft + (k - 1) * ImpositionState.StripWidth + przesuniecie_biezace + x_netto

        ' sprawdzanie czy rysujemy brutto i netto
        Dim netto_Rysowac As Boolean = False
        ' Each flag starts False and can only become True below. The All buttons draw whatever
        ' aktualna is, while the other two buttons need aktualna to be 1 or 2 respectively.
        Dim brutto_Rysowac As Boolean = False
        ' With the first-sheet switch on, netto marks are considered only while ActiveSheetIndex
        ' is 1; with it off, the next block applies on every sheet.
        If (Znaczniki_Netto.Sb_NaArkuszuPierwszymN.Value = True) And (ImpositionState.ActiveSheetIndex = 1) Then
            If (Znaczniki_Netto.RB_ZNNP.Checked = True) And (aktualna = 1) Then netto_Rysowac = True
            If (Znaczniki_Netto.RB_ZNP.Checked = True) And (aktualna = 2) Then netto_Rysowac = True
            If (Znaczniki_Netto.RB_ZNAll.Checked = True) Then netto_Rysowac = True
        End If

        If (Znaczniki_Netto.Sb_NaArkuszuPierwszymN.Value = False) Then
            If (Znaczniki_Netto.RB_ZNNP.Checked = True) And (aktualna = 1) Then netto_Rysowac = True
            If (Znaczniki_Netto.RB_ZNP.Checked = True) And (aktualna = 2) Then netto_Rysowac = True
            If (Znaczniki_Netto.RB_ZNAll.Checked = True) Then netto_Rysowac = True
        End If


        ' Brutto flags follow the same rules, driven by the Znaczniki_Brutto controls.
        If (Znaczniki_Brutto.Sb_NaArkuszuPierwszymB.Value = True) And (ImpositionState.ActiveSheetIndex = 1) Then
            If (Znaczniki_Brutto.RB_ZBNP.Checked = True) And (aktualna = 1) Then brutto_Rysowac = True
            If (Znaczniki_Brutto.RB_ZBP.Checked = True) And (aktualna = 2) Then brutto_Rysowac = True
            If (Znaczniki_Brutto.RB_ZBAll.Checked = True) Then brutto_Rysowac = True
        End If

        If (Znaczniki_Brutto.Sb_NaArkuszuPierwszymB.Value = False) Then
            If (Znaczniki_Brutto.RB_ZBNP.Checked = True) And (aktualna = 1) Then brutto_Rysowac = True
            If (Znaczniki_Brutto.RB_ZBP.Checked = True) And (aktualna = 2) Then brutto_Rysowac = True
            If (Znaczniki_Brutto.RB_ZBAll.Checked = True) Then brutto_Rysowac = True
        End If


        If (brutto_Rysowac = True) Then
            ' A line is drawn only if the flag is set, the toolbar button is checked and the
            ' length is above zero. Coordinates are scaled by UnitScale, but the thickness is
            ' passed unscaled.
            If (Form_Glowna.ButtonX_ZnacznikiBrutto.Checked = True) And Not Znaczniki_Brutto.nud_ZnacznikiBruttoDlugoscGD.Value <= 0 Then
                ImpositionState.SourcePage.Elements.Add(New Line(x_biezace * SettingsExporter.UnitScale, y_zn * SettingsExporter.UnitScale, x_biezace * SettingsExporter.UnitScale, (y_zn + CSng(Znaczniki_Brutto.nud_ZnacznikiBruttoDlugoscGD.Value)) * SettingsExporter.UnitScale, CSng(Znaczniki_Brutto.nud_ZnacznikiBruttoGrubosc.Value), Znaczniki_Brutto.KZB))
            End If
        End If

        ' Despite its name, y2_zn is an x coordinate: the left netto line, NUD_Sl_i inside the
        ' brutto line, with one formula for both parities. For k = 1 in the example it is 10 + 3 =
        ' 13.
        If k Mod 2 = 1 Then y2_zn = x_biezace + CSng(Form_Glowna.NUD_Sl_i.Value)
        If k Mod 2 = 0 Then y2_zn = x_biezace + CSng(Form_Glowna.NUD_Sl_i.Value)


        If (netto_Rysowac = True) Then
            If (Form_Glowna.ButtonX_ZnacznikiNetto.Checked = True) And Not Znaczniki_Netto.nud_ZnacznikiNettoDlugoscGD.Value <= 0 Then ImpositionState.SourcePage.Elements.Add(New Line(y2_zn * SettingsExporter.UnitScale, y_zn * SettingsExporter.UnitScale, y2_zn * SettingsExporter.UnitScale, (y_zn + CSng(Znaczniki_Netto.nud_ZnacznikiNettoDlugoscGD.Value)) * SettingsExporter.UnitScale, CSng(Znaczniki_Netto.nud_ZnacznikiNettoGrubosc.Value), Znaczniki_Netto.LineColor))
        End If

        ' For odd k, the right brutto edge is the strip's right edge minus x_netto (10 + 220 - 4 =
        ' 226). For even k it is the full right edge (10 + 2*220 = 450). This leaves a 2*x_netto
        ' gap, 226 to 234, between the paired columns.
        If k Mod 2 = 1 Then x1_zn = x_biezace + ImpositionState.StripWidth - x_netto
        If k Mod 2 = 0 Then x1_zn = My.MySettings.Default.MarginesLewy + ImpositionState.CropOffsetLeft + (k) * ImpositionState.StripWidth + przesuniecie_biezace

        If (brutto_Rysowac = True) Then
            If (Form_Glowna.ButtonX_ZnacznikiBrutto.Checked = True) And Not Znaczniki_Brutto.nud_ZnacznikiBruttoDlugoscGD.Value <= 0 Then
                ImpositionState.SourcePage.Elements.Add(New Line(x1_zn * SettingsExporter.UnitScale, y_zn * SettingsExporter.UnitScale, x1_zn * SettingsExporter.UnitScale, (y_zn + CSng(Znaczniki_Brutto.nud_ZnacznikiBruttoDlugoscGD.Value)) * SettingsExporter.UnitScale, CSng(Znaczniki_Brutto.nud_ZnacznikiBruttoGrubosc.Value), Znaczniki_Brutto.KZB))
            End If
        End If

        '*** po liniach kontroli
        If (k Mod 2 = 1) Then x2_zn = x1_zn - CSng(Form_Glowna.NUD_Sl_i.Value)
        ' The right netto line sits NUD_Sl_i inside the right brutto line, so for k = 1 the netto
        ' lines fall at 13 and 223, exactly the netto width of 210 apart.
        If (k Mod 2 = 0) Then x2_zn = x1_zn - CSng(Form_Glowna.NUD_Sl_i.Value)

        If (netto_Rysowac = True) Then
            ' Netto lines use the netto form's own length, thickness and LineColor, independent of
            ' the brutto settings.
            If (Form_Glowna.ButtonX_ZnacznikiNetto.Checked = True) And Not Znaczniki_Netto.nud_ZnacznikiNettoDlugoscGD.Value <= 0 Then ImpositionState.SourcePage.Elements.Add(New Line(x2_zn * SettingsExporter.UnitScale, y_zn * SettingsExporter.UnitScale, x2_zn * SettingsExporter.UnitScale, (y_zn + CSng(Znaczniki_Netto.nud_ZnacznikiNettoDlugoscGD.Value)) * SettingsExporter.UnitScale, CSng(Znaczniki_Netto.nud_ZnacznikiNettoGrubosc.Value), Znaczniki_Netto.LineColor))
        End If

    End Sub

End Class
End Namespace
