' Writes the program's description and marker settings to a caller-supplied StreamWriter as plain
' text lines. Values are read from the default form instances through My.Forms, which creates any
' form that has not been shown yet. The first line is a header and the second is the version;
' every later line is a semicolon-separated record. The position of each line and the order of
' fields within it form the file layout, so a reader must take them in the same order. Inserting a
' field shifts every later position. The sub neither flushes nor closes the writer; the caller
' owns it.
Namespace SettingsExport
    Partial Module SettingsExporter
        Public Sub WriteDescriptionSettings(ByVal d As System.IO.StreamWriter)
            d.WriteLine("=== USTAWIENIA MARKI PROGRAMU ===")
            ' The major version is joined directly to "wersja" with no separator, and the minor
            ' version follows a semicolon; version 3.7 gives "wersja3;7".
            d.WriteLine("wersja" & My.Application.Info.Version.Major & ";" & My.Application.Info.Version.Minor)
            '' Parametry główne (podstawowe)
            d.WriteLine(My.Forms.Znaczniki_Opis.InkSwitch1.Value & ";" & My.Forms.Znaczniki_Opis.InkSwitch2.Value & ";" & My.Forms.Znaczniki_Opis.InkSwitch3.Value & ";" & My.Forms.Znaczniki_Opis.InkSwitch4.Value & ";" & My.Forms.Znaczniki_Opis.InkSwitch5.Value & ";" & My.Forms.Znaczniki_Opis.InkSwitch6.Value & ";" & My.Forms.Znaczniki_Opis.InkSwitch7.Value & ";" & My.Forms.Znaczniki_Opis.InkSwitch8.Value)
            ' Semicolons are removed from each typed text so that user input cannot add extra
            ' fields; for example, "A;B" is written as "AB". The line always has exactly eight
            ' fields, one per text box.
            d.WriteLine(My.Forms.Znaczniki_Opis.K1_text.Text.Replace(";", "") & ";" & My.Forms.Znaczniki_Opis.K2_text.Text.Replace(";", "") & ";" & My.Forms.Znaczniki_Opis.K3_text.Text.Replace(";", "") & ";" & My.Forms.Znaczniki_Opis.K4_text.Text.Replace(";", "") & ";" & My.Forms.Znaczniki_Opis.K5_text.Text.Replace(";", "") & ";" & My.Forms.Znaczniki_Opis.K6_text.Text.Replace(";", "") & ";" & My.Forms.Znaczniki_Opis.K7_text.Text.Replace(";", "") & ";" & My.Forms.Znaczniki_Opis.K8_text.Text.Replace(";", ""))
            'paraemtry dla oznaczania plików oraz spot kolory
            d.WriteLine(My.Forms.Znaczniki_Opis.sb_OpisPlik.Value & ";" & My.Forms.Znaczniki_Opis.iplikSpot & ";" & My.Forms.Znaczniki_Opis.iplikC & ";" & My.Forms.Znaczniki_Opis.iplikM & ";" & My.Forms.Znaczniki_Opis.iplikY & ";" & My.Forms.Znaczniki_Opis.iplikK & ";" & My.Forms.Znaczniki_Opis.iplikSpotName.Replace(";", "") & ";" & My.Forms.Znaczniki_Opis.iplikSpotTinta)
            ' This line has the same eight-field layout as the file line above it: the sb_ value,
            ' then the Spot, C, M, Y and K fields, the spot name with semicolons removed, and
            ' finally the tint.
            d.WriteLine(My.Forms.Znaczniki_Opis.sb_OpisP_ArkuszStrona.Value & ";" & My.Forms.Znaczniki_Opis.ipSpot & ";" & My.Forms.Znaczniki_Opis.ipC & ";" & My.Forms.Znaczniki_Opis.ipM & ";" & My.Forms.Znaczniki_Opis.ipY & ";" & My.Forms.Znaczniki_Opis.ipK & ";" & My.Forms.Znaczniki_Opis.ipSpotName.Replace(";", "") & ";" & My.Forms.Znaczniki_Opis.ipSpotTinta)
            ' Three texts from the sheet/page definition form, each with semicolons removed, are
            ' followed by the value of SB_NumeracjaStronyArabska, giving four fields.
            d.WriteLine(My.Forms.Form_ArkuszStronaDefinicja.TextBox_Skladka.Text.Replace(";", "") & ";" & My.Forms.Form_ArkuszStronaDefinicja.TextBox_Arkusz.Text.Replace(";", "") & ";" & My.Forms.Form_ArkuszStronaDefinicja.TextBox_Strona.Text.Replace(";", "") & ";" & My.Forms.Form_ArkuszStronaDefinicja.SB_NumeracjaStronyArabska.Value)
            ' This line repeats the eight-field layout of the two lines above, using the
            ' id-prefixed fields and the sb_OpisDod value.
            d.WriteLine(My.Forms.Znaczniki_Opis.sb_OpisDod.Value & ";" & My.Forms.Znaczniki_Opis.idSpot & ";" & My.Forms.Znaczniki_Opis.idC & ";" & My.Forms.Znaczniki_Opis.idM & ";" & My.Forms.Znaczniki_Opis.idY & ";" & My.Forms.Znaczniki_Opis.idK & ";" & My.Forms.Znaczniki_Opis.idSpotName.Replace(";", "") & ";" & My.Forms.Znaczniki_Opis.idSpotTinta)
            ' Concatenating a Checked Boolean with & writes it as "True" or "False", so the reader
            ' gets six words rather than 0/1 flags.
            d.WriteLine(My.Forms.Form_InfoDodatkoweDefinicja.OpisD1_OK.Checked & ";" & My.Forms.Form_InfoDodatkoweDefinicja.OpisD2_OK.Checked & ";" & My.Forms.Form_InfoDodatkoweDefinicja.OpisD3_OK.Checked & ";" & My.Forms.Form_InfoDodatkoweDefinicja.OpisD4_OK.Checked & ";" & My.Forms.Form_InfoDodatkoweDefinicja.OpisD5_OK.Checked & ";" & My.Forms.Form_InfoDodatkoweDefinicja.OpisD6_OK.Checked)
            ' The full text is written on a line of its own with no semicolon removal, so the
            ' reader must treat this entire line as one field.
            d.WriteLine(My.Forms.Form_InfoDodatkoweDefinicja.OpisD6_OK_text.Text)
            ' The three checkbox states are written in the order Pt5, Pt7, Pt10. The later line
            ' for Pt12 and Pt14 continues this set.
            d.WriteLine(My.Forms.Znaczniki_Opis.Pt5Box.Checked & ";" & My.Forms.Znaczniki_Opis.Pt7Box.Checked & ";" & My.Forms.Znaczniki_Opis.Pt10Box.Checked)
            '' Parametry dodatkowe (rozszerzone)
            d.WriteLine(My.Forms.Znaczniki_Opis.Tablica_C_Opis(1) & ";" & My.Forms.Znaczniki_Opis.Tablica_C_Opis(2) & ";" & My.Forms.Znaczniki_Opis.Tablica_C_Opis(3) & ";" & My.Forms.Znaczniki_Opis.Tablica_C_Opis(4) & ";" & My.Forms.Znaczniki_Opis.Tablica_C_Opis(5) & ";" & My.Forms.Znaczniki_Opis.Tablica_C_Opis(6) & ";" & My.Forms.Znaczniki_Opis.Tablica_C_Opis(7) & ";" & My.Forms.Znaczniki_Opis.Tablica_C_Opis(8))
            ' Each per-colour array is written on one line using elements 1 through 8; element 0
            ' is never written. Each array must therefore reach index 8. C, M, Y, K, Spot, Tinta
            ' and SpotName each get a line, in that order.
            d.WriteLine(My.Forms.Znaczniki_Opis.Tablica_M_Opis(1) & ";" & My.Forms.Znaczniki_Opis.Tablica_M_Opis(2) & ";" & My.Forms.Znaczniki_Opis.Tablica_M_Opis(3) & ";" & My.Forms.Znaczniki_Opis.Tablica_M_Opis(4) & ";" & My.Forms.Znaczniki_Opis.Tablica_M_Opis(5) & ";" & My.Forms.Znaczniki_Opis.Tablica_M_Opis(6) & ";" & My.Forms.Znaczniki_Opis.Tablica_M_Opis(7) & ";" & My.Forms.Znaczniki_Opis.Tablica_M_Opis(8))
            d.WriteLine(My.Forms.Znaczniki_Opis.Tablica_Y_Opis(1) & ";" & My.Forms.Znaczniki_Opis.Tablica_Y_Opis(2) & ";" & My.Forms.Znaczniki_Opis.Tablica_Y_Opis(3) & ";" & My.Forms.Znaczniki_Opis.Tablica_Y_Opis(4) & ";" & My.Forms.Znaczniki_Opis.Tablica_Y_Opis(5) & ";" & My.Forms.Znaczniki_Opis.Tablica_Y_Opis(6) & ";" & My.Forms.Znaczniki_Opis.Tablica_Y_Opis(7) & ";" & My.Forms.Znaczniki_Opis.Tablica_Y_Opis(8))
            d.WriteLine(My.Forms.Znaczniki_Opis.Tablica_K_Opis(1) & ";" & My.Forms.Znaczniki_Opis.Tablica_K_Opis(2) & ";" & My.Forms.Znaczniki_Opis.Tablica_K_Opis(3) & ";" & My.Forms.Znaczniki_Opis.Tablica_K_Opis(4) & ";" & My.Forms.Znaczniki_Opis.Tablica_K_Opis(5) & ";" & My.Forms.Znaczniki_Opis.Tablica_K_Opis(6) & ";" & My.Forms.Znaczniki_Opis.Tablica_K_Opis(7) & ";" & My.Forms.Znaczniki_Opis.Tablica_K_Opis(8))
            d.WriteLine(My.Forms.Znaczniki_Opis.Tablica_Spot_Opis(1) & ";" & My.Forms.Znaczniki_Opis.Tablica_Spot_Opis(2) & ";" & My.Forms.Znaczniki_Opis.Tablica_Spot_Opis(3) & ";" & My.Forms.Znaczniki_Opis.Tablica_Spot_Opis(4) & ";" & My.Forms.Znaczniki_Opis.Tablica_Spot_Opis(5) & ";" & My.Forms.Znaczniki_Opis.Tablica_Spot_Opis(6) & ";" & My.Forms.Znaczniki_Opis.Tablica_Spot_Opis(7) & ";" & My.Forms.Znaczniki_Opis.Tablica_Spot_Opis(8))
            d.WriteLine(My.Forms.Znaczniki_Opis.Tablica_Tinta_Opis(1) & ";" & My.Forms.Znaczniki_Opis.Tablica_Tinta_Opis(2) & ";" & My.Forms.Znaczniki_Opis.Tablica_Tinta_Opis(3) & ";" & My.Forms.Znaczniki_Opis.Tablica_Tinta_Opis(4) & ";" & My.Forms.Znaczniki_Opis.Tablica_Tinta_Opis(5) & ";" & My.Forms.Znaczniki_Opis.Tablica_Tinta_Opis(6) & ";" & My.Forms.Znaczniki_Opis.Tablica_Tinta_Opis(7) & ";" & My.Forms.Znaczniki_Opis.Tablica_Tinta_Opis(8))
            ' Spot names from this array are written as stored, without the semicolon removal
            ' applied to the single-name fields above.
            d.WriteLine(My.Forms.Znaczniki_Opis.Tablica_SpotName_Opis(1) & ";" & My.Forms.Znaczniki_Opis.Tablica_SpotName_Opis(2) & ";" & My.Forms.Znaczniki_Opis.Tablica_SpotName_Opis(3) & ";" & My.Forms.Znaczniki_Opis.Tablica_SpotName_Opis(4) & ";" & My.Forms.Znaczniki_Opis.Tablica_SpotName_Opis(5) & ";" & My.Forms.Znaczniki_Opis.Tablica_SpotName_Opis(6) & ";" & My.Forms.Znaczniki_Opis.Tablica_SpotName_Opis(7) & ";" & My.Forms.Znaczniki_Opis.Tablica_SpotName_Opis(8))
            ' The Checked state of a button on the main form is written alone on its line, as one
            ' "True"/"False" field.
            d.WriteLine(My.Forms.Form_Glowna.ButtonX_ZnacznikiOpis.Checked)
            ' Four placement checkbox states are written in a fixed order: top, side, horizontal,
            ' vertical.
            d.WriteLine(My.Forms.Znaczniki_Opis.chb_OpisNaGorze.Checked & ";" & My.Forms.Znaczniki_Opis.chb_OpisNaBoku.Checked & ";" & My.Forms.Znaczniki_Opis.chb_OpisNaWPoziomej.Checked & ";" & My.Forms.Znaczniki_Opis.chb_OpisNaWPionowej.Checked)
            d.WriteLine(My.Forms.Znaczniki_Opis.Pt12Box.Checked & ";" & My.Forms.Znaczniki_Opis.Pt14Box.Checked)
            ' Both radio-button states are written, so the reader gets each flag directly instead
            ' of inferring one from the other.
            d.WriteLine(My.Forms.Znaczniki_Opis.RB_Courier.Checked & ";" & My.Forms.Znaczniki_Opis.RB_Arial.Checked)
        End Sub

    End Module
End Namespace
