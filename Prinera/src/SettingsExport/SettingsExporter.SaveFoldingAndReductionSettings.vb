' Saves print-mark settings as INI-style sections, each a bracketed header, a version line and one
' comma-separated line of values read from form controls. The Write routines take an already open
' writer and never close it, so the caller owns the stream. The Save routines choose the file
' name, open a writer, pass it to a Write routine and close it afterwards.
Imports System.IO

Namespace SettingsExport
Partial Module SettingsExporter


    Public Sub WriteReductionSettings(sw As StreamWriter)
        sw.WriteLine("[ZNACZNIKI_REDUKCJA]")
        ' Major and minor are comma-joined, e.g. "PrineraVersion=2,1".
        sw.WriteLine("PrineraVersion=" & My.Application.Info.Version.Major & "," & My.Application.Info.Version.Minor)
        ' Decimals use invariant culture so the separator is always a period, never a comma that
        ' would split a field; booleans concatenate as "True" or "False".
        sw.WriteLine(Znaczniki_Redukcja.SB_RedukcjaMetodaReczna.Value & "," & Znaczniki_Redukcja.nud_RedukcjaReczna.Value.ToString(Globalization.CultureInfo.InvariantCulture) & "," & Znaczniki_Redukcja.nud_RedukcjaGrubosc.Value.ToString(Globalization.CultureInfo.InvariantCulture) & "," & Znaczniki_Redukcja.nud_RedukcjaJakosc.Value.ToString(Globalization.CultureInfo.InvariantCulture) & "," & Form_Glowna.ButtonX_ZnacznikiRedukcja.Checked & "," & Znaczniki_Redukcja.sb_MetodaKadrowanie.Value)
    End Sub

    Public Sub SaveFoldingSettings(nr_konfiguracji As Integer, z_numerem As Boolean)

        Dim plik As String = BasePath & "Ustawienia_Adobe.ini"

        ' With z_numerem set and nr_konfiguracji 3, the file becomes "Ustawienia_Adobe3.ini".
        If z_numerem Then
            plik = BasePath & "Ustawienia_Adobe" & nr_konfiguracji & ".ini"
        End If

        ' The writer is created outside the Try, so an error opening the file reaches the caller
        ' instead of the dialog; an existing file is overwritten.
        Dim SW As New StreamWriter(plik)

        Try
            Cursor.Current = Cursors.WaitCursor

            WriteFoldingSettings(SW)

            Cursor.Current = Cursors.Default

        Catch ex As Exception
            Call ShowMessageDialog(My.Resources.ResourceStrings.txtNie_mozna_zapisac_ustawien_do_pliku & " Ustawienia_Adobe.ini", My.Resources.ResourceStrings.txtKomunikat, "OK", "", "", "!"c, False)

        End Try
        ' Closing flushes the buffered lines to disk.
        SW.Close()

    End Sub
    Public Sub WriteFoldingSettings(sw As StreamWriter)
        sw.WriteLine("[ZNACZNIKI_FALCOWANIE]")
        sw.WriteLine("PrineraVersion=" & My.Application.Info.Version.Major & "," & My.Application.Info.Version.Minor)
        ' Commas in the spot name become "@@" so the name cannot add fields to the comma-separated
        ' line.
        sw.WriteLine(Znaczniki_Falcowanie.nud_ZnacznikFalcowanieDlugosc.Value.ToString(Globalization.CultureInfo.InvariantCulture) & "," & Znaczniki_Falcowanie.nud_ZnacznikFalcowanieGrubosc.Value.ToString(Globalization.CultureInfo.InvariantCulture) & "," & Znaczniki_Falcowanie.zFK_Spot & "," & Znaczniki_Falcowanie.zFK_C & "," & Znaczniki_Falcowanie.zFK_K & "," & Znaczniki_Falcowanie.zFK_M & "," & Znaczniki_Falcowanie.zFK_Y & "," & Znaczniki_Falcowanie.zFK_SpotName.Replace(",", "@@") & "," & Znaczniki_Falcowanie.zFK_SpotTinta & "," & Form_Glowna.ButtonX_ZnacznikiFalcowanie.Checked & "," & Znaczniki_Falcowanie.sb_ZLKnaObuStronach.Value)
    End Sub

    ''' <summary>
    ''' Follows the same naming, open, write and close sequence as SaveFoldingSettings, using the
    ''' Baner file names.
    ''' </summary>
    Public Sub SaveStripeSettings(nr_konfiguracji As Integer, z_numerem As Boolean)

        Dim plik As String = BasePath & "Ustawienia_Baner.ini"

        If z_numerem Then
            plik = BasePath & "Ustawienia_Baner" & nr_konfiguracji & ".ini"
        End If

        Dim SW As New StreamWriter(plik)

        Try
            Cursor.Current = Cursors.WaitCursor

            WriteEdgeStripSettings(SW)

            Cursor.Current = Cursors.Default

        Catch ex As Exception
            Call ShowMessageDialog(My.Resources.ResourceStrings.txtNie_mozna_zapisac_ustawien_do_pliku & " Ustawienia_Baner.ini", My.Resources.ResourceStrings.txtKomunikat, "OK", "", "", "!"c, False)

        End Try
        SW.Close()

    End Sub

End Module
End Namespace
