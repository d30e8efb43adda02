' Reads a block of mark settings from a text file, applies it to the controls and fields of
' Znaczniki_Netto, and then builds the mark line colour from those values. The reader looks for a
' marker line, then a count line, then that many record lines, each split on whitespace. If the
' marker is not found, the file may be deleted, EnsureDefaultProfileFiles(False) is called and the
' path is read again. Errors in the first record propagate to the caller. Each later record has
' its own Try whose Catch sets defaults, so files without those records still load.
Imports ceTe.DynamicPDF
Namespace SettingsExport
Partial Module SettingsExporter
    Sub LoadMarkSettings(ByVal sciezka As String, ByVal usunPlik As Boolean)
        Dim OdczytajTXT As New IO.StreamReader(sciezka)
        Try
        Dim linia As String = ""
        Dim Brak As Boolean = False
        ' Scans for the marker line. Hitting end of stream first counts as missing, so defaults
        ' are saved and the file is searched again for the marker.
        Do While linia <> StringTable.StringTable.LookupString(160196)
            linia = OdczytajTXT.ReadLine
            ' The check runs right after each read, so Brak is set as soon as the last line of the
            ' file has been consumed.
            If OdczytajTXT.EndOfStream Then
                Brak = True
                OdczytajTXT.Close()
                If IO.File.Exists(sciezka) And usunPlik Then
                    IO.File.Delete(sciezka)
                End If
                EnsureDefaultProfileFiles(False)
                Exit Do
            End If
        Loop
        If Brak Then
            ' The same path is opened again, and this reader replaces the closed one, so the
            ' Finally closes this new one. If the file is empty, the Sub exits and every control
            ' is left unchanged.
            OdczytajTXT = New IO.StreamReader(sciezka)
            If OdczytajTXT.EndOfStream Then
                OdczytajTXT.Close()
                Exit Sub
            End If
            linia = ""
            ' This second search has no fallback: if it hits end of stream, reading continues from
            ' there.
            Do Until linia = StringTable.StringTable.LookupString(160196) OrElse OdczytajTXT.EndOfStream
                linia = OdczytajTXT.ReadLine
            Loop
        End If
        Dim l As Integer = CInt(OdczytajTXT.ReadLine.Split()(0))
        Dim ztxt(l) As String
        For g = 1 To l
            ztxt(g) = OdczytajTXT.ReadLine
        Next
        Dim n() As String
        n = ztxt(1).Split()
        ' The number is normalised by a string-table substitution and then parsed with the
        ' invariant culture, so the result does not depend on the machine's culture.
        Znaczniki_Netto.nud_ZnacznikiNettoDlugoscLP.Value = Decimal.Parse(n(0).Replace(StringTable.StringTable.LookupString(40490), StringTable.StringTable.LookupString(40496)), Globalization.CultureInfo.InvariantCulture)
        Znaczniki_Netto.nud_ZnacznikiNettoGrubosc.Value = Decimal.Parse(n(1).Replace(StringTable.StringTable.LookupString(40490), StringTable.StringTable.LookupString(40496)), Globalization.CultureInfo.InvariantCulture)
        Znaczniki_Netto.znSpot = CBool(n(2))
        ' The fields are stored in the order C, K, M, Y, but the CmykColor constructor below takes
        ' them as C, M, Y, K.
        Znaczniki_Netto.znC = CInt(n(3))
        Znaczniki_Netto.znK = CInt(n(4))
        Znaczniki_Netto.znM = CInt(n(5))
        Znaczniki_Netto.znY = CInt(n(6))
        Znaczniki_Netto.znSpotName = n(7).Replace(StringTable.StringTable.LookupString(45912), StringTable.StringTable.LookupString(40474))
        ' This maps one stored name onto the name that the colour step treats as the shared
        ' ImpositionState.CutMarkInk.
        If Znaczniki_Netto.znSpotName = StringTable.StringTable.LookupString(53070) Then Znaczniki_Netto.znSpotName = StringTable.StringTable.LookupString(41502)
        Znaczniki_Netto.znSpotTinta = CByte(n(8))

        Znaczniki_Netto.SwitchNettoCenter.Value = CBool(n(9))
        Znaczniki_Netto.sb_NETTO.Value = CBool(n(10))
        ' The toolbar button on the main form mirrors the enable switch that was just loaded.
        Form_Glowna.ButtonX_ZnacznikiNetto.Checked = Znaczniki_Netto.sb_NETTO.Value

        ' Records written without a twelfth field make n(11) throw IndexOutOfRangeException, which
        ' leaves the corners switch off.
        Try
            Znaczniki_Netto.SwitchNettoCorners.Value = CBool(n(11))
        Catch ex As Exception
            Znaczniki_Netto.SwitchNettoCorners.Value = False
        End Try

        Try
            Dim d_LP_GD As String() = ztxt(2).Split()
            Znaczniki_Netto.sb_LPrGD.Value = CBool(d_LP_GD(0))
            Znaczniki_Netto.nud_ZnacznikiNettoDlugoscGD.Value = Decimal.Parse(d_LP_GD(1).Replace(StringTable.StringTable.LookupString(40490), StringTable.StringTable.LookupString(40496)), Globalization.CultureInfo.InvariantCulture)
        Catch ex As Exception
            Znaczniki_Netto.sb_LPrGD.Value = True
            ' When the second length is missing, it copies the first length loaded above, so all
            ' sides match.
            Znaczniki_Netto.nud_ZnacznikiNettoDlugoscGD.Value = Znaczniki_Netto.nud_ZnacznikiNettoDlugoscLP.Value
        End Try

        Try
            Dim f_ZNall_ZNnp_ZNp As String() = ztxt(3).Split()
            Znaczniki_Netto.RB_ZNAll.Checked = CBool(f_ZNall_ZNnp_ZNp(0))
            Znaczniki_Netto.RB_ZNNP.Checked = CBool(f_ZNall_ZNnp_ZNp(1))
            Znaczniki_Netto.RB_ZNP.Checked = CBool(f_ZNall_ZNnp_ZNp(2))
        Catch ex As Exception
            ' The fallback selects only the first option, so exactly one radio button is checked.
            Znaczniki_Netto.RB_ZNAll.Checked = True
            Znaczniki_Netto.RB_ZNNP.Checked = False
            Znaczniki_Netto.RB_ZNP.Checked = False
        End Try

        Try
            ' The whole fourth line is converted as a single Boolean, not split.
            Znaczniki_Netto.Sb_NaArkuszuPierwszymN.Value = CBool(ztxt(4))
        Catch ex As Exception
            Znaczniki_Netto.Sb_NaArkuszuPierwszymN.Value = False
        End Try

        Try
            Dim DK_KrK_As() As String = ztxt(5).Split()
            Znaczniki_Netto.nud_NettoDlugoscKreskiNaroznej.Value = Decimal.Parse(DK_KrK_As(0).Replace(StringTable.StringTable.LookupString(40490), StringTable.StringTable.LookupString(40496)), Globalization.CultureInfo.InvariantCulture)
            Znaczniki_Netto.chb_NettoNaroznikLG.Checked = CBool(DK_KrK_As(1))
            Znaczniki_Netto.chb_NettoNaroznikLD.Checked = CBool(DK_KrK_As(2))
            Znaczniki_Netto.chb_NettoNaroznikPG.Checked = CBool(DK_KrK_As(3))
            Znaczniki_Netto.chb_NettoNaroznikPD.Checked = CBool(DK_KrK_As(4))
        Catch ex As Exception
            ' The default corner line length is 2, with all four corners enabled.
            Znaczniki_Netto.nud_NettoDlugoscKreskiNaroznej.Value = 2
            Znaczniki_Netto.chb_NettoNaroznikLG.Checked = True
            Znaczniki_Netto.chb_NettoNaroznikLD.Checked = True
            Znaczniki_Netto.chb_NettoNaroznikPG.Checked = True
            Znaczniki_Netto.chb_NettoNaroznikPD.Checked = True
        End Try

        If Not Znaczniki_Netto.znSpot Then
            ' Percentages become fractions, because VB "/" returns a Double. For example, znC = 50
            ' gives a cyan of 0.5.
            Znaczniki_Netto.LineColor = New CmykColor(Znaczniki_Netto.znC / 100, Znaczniki_Netto.znM / 100, Znaczniki_Netto.znY / 100, Znaczniki_Netto.znK / 100)
        End If
        If Znaczniki_Netto.znSpot Then
            Dim kolorukladakrajarlowy As New CmykColor(Znaczniki_Netto.znC / 100, Znaczniki_Netto.znM / 100, Znaczniki_Netto.znY / 100, Znaczniki_Netto.znK / 100)
            Dim JesbNaKrajarle As New SpotColorInk(Znaczniki_Netto.znSpotName, kolorukladakrajarlowy)
            ' The tint is also a percentage: znSpotTinta = 80 gives a tint of 0.8 of the named
            ' ink, with the CMYK colour as its alternate.
            Znaczniki_Netto.LineColor = New SpotColor(Znaczniki_Netto.znSpotTinta / 100, JesbNaKrajarle)
            If Znaczniki_Netto.znSpotName = StringTable.StringTable.LookupString(41502) Then
                ' For the special name, the ink built above is replaced by the shared CutMarkInk,
                ' but the tint is kept.
                Znaczniki_Netto.LineColor = New SpotColor(Znaczniki_Netto.znSpotTinta / 100, App.Geometry.ImpositionState.CutMarkInk)
            End If
            If Znaczniki_Netto.znSpotName <> StringTable.StringTable.LookupString(41502) Then
                FontCache.Remove(Znaczniki_Netto.znSpotName)
                ' The entry for this spot name is removed and added again, so it holds the
                ' components just loaded, in the order C, M, Y, K, joined by a string-table
                ' separator.
                FontCache.Add(Znaczniki_Netto.znSpotName, CStr(Znaczniki_Netto.znC) & StringTable.StringTable.LookupString(40490) & CStr(Znaczniki_Netto.znM) & StringTable.StringTable.LookupString(40490) & CStr(Znaczniki_Netto.znY) & StringTable.StringTable.LookupString(40490) & CStr(Znaczniki_Netto.znK))
            End If
        End If
        Finally
            ' This closes whichever reader is current, including on the paths that already closed
            ' it or that throw partway through.
            OdczytajTXT.Close()
        End Try

    End Sub
End Module
End Namespace
