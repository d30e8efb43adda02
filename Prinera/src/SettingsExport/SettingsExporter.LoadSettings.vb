' Reads a saved settings text file and copies its values into the options form, the main form, the
' output paper wizard and My.Settings. LoadSettings first skips lines up to a fixed marker line,
' then reads a header line. If the header's first number is 1 or 2, a short format follows that
' holds only Zestaw and one grip flag. Otherwise that number is the count of lines to read into an
' array, and each line is split on whitespace and parsed into switches, spinners, text boxes and
' colour components. Most later lines are wrapped in Try blocks that fall back to fixed defaults,
' and each colour group becomes a DynamicPDF CmykColor or SpotColor.
Imports ceTe.DynamicPDF
Imports ceTe.DynamicPDF.PageElements
Imports System.IO


Namespace SettingsExport
Partial Module SettingsExporter

    ''' <summary>
    ''' Loads settings from the file at path d. A missing or unreadable file throws from the
    ''' StreamReader constructor, which is not caught here. Any parse failure outside a Try block
    ''' also ends the load, after the earlier values have already been applied to the forms.
    ''' </summary>
    Sub LoadSettings(ByVal d As String)

        Using sr As New StreamReader(d)
        Dim t As String = ""
        ' i holds the first header token. It is either the short-format selector (1 or 2) or the
        ' number of block lines that follow the header.
        Dim i As Integer = 1
        ' Block lines are stored from index 1, so sr_b(0) is never filled and sr_b(n) holds the
        ' n-th line after the header.
        Dim li As Integer = 1

        ' Each pass reads one line, and the loop ends once the line just read equals the marker.
        ' The next ReadLine then returns the header that follows the marker.
        Do Until t = StringTable.StringTable.LookupString(112690)
            t = sr.ReadLine

            ' EndOfStream is tested after every read, before the loop condition. A file that ends
            ' before the marker, or whose marker is its very last line, returns without changing
            ' any setting.
            If sr.EndOfStream Then
                sr.Close()
                Exit Sub
            End If
        Loop
        ' Split with no arguments breaks the line on whitespace. Token 0 is i, and tokens 1 and 2
        ' feed the version number in the block branch.
        Dim so As String() = sr.ReadLine.Split
        ' A non-numeric first token makes CInt throw here, with no fallback.
        i = CInt(so(0))

        ' Short format: the header value itself becomes Zestaw. A block header that counts only
        ' one or two lines is also taken down this branch.
        If i = 1 Or i = 2 Then
            My.Settings.Zestaw = i
            ' Zestaw 1 clears ButtonX_CO and Zestaw 2 sets it. The two Ifs are exclusive because
            ' only 1 or 2 reach this point.
            If My.Settings.Zestaw = 1 Then
                Form_Glowna.ButtonX_CO.Value = False

            End If

            If My.Settings.Zestaw = 2 Then
                Form_Glowna.ButtonX_CO.Value = True

            End If
            ' The next line holds the grip flag as text, in the same form CStr gives a Boolean.
            t = sr.ReadLine

            ' The file value is compared as text with the current switch. Only when they differ is
            ' the user warned and the switch set from the file. Text that CBool cannot convert
            ' throws out of the method.
            If t <> CStr(Form_Opcje.SB_ChwytNew.Value) Then
                ShowMessageDialog(My.Resources.ResourceStrings.txtInna_wartosc_chwytu, My.Resources.ResourceStrings.txtOstrzezenie, StringTable.StringTable.LookupString(40466), "", "", "!"c, False)
                Form_Opcje.SB_ChwytNew.Value = CBool(t)
            End If

        Else


            ' The version is formed by joining tokens 1 and 2 as strings before converting. For
            ' example, tokens "3" and "7" give "37", so wersja = 37. A header without those tokens
            ' raises an index error and falls back to 33, which is below the threshold of 37
            ' tested later.
            Dim wersja As Integer = 0
            Try
                wersja = CInt(so(1) + so(2))
            Catch ex As Exception
                wersja = 33
            End Try

            ' VB array bounds are inclusive, so i = 25 gives sr_b(0 To 25), and the loop below
            ' fills indexes 1 to 25.
            Dim sr_b(i) As String
            ' Exactly i lines are read. Reads past the end of the stream return Nothing, and those
            ' entries then fail at Split or CBool. Lines after the header count are never read.
            Do Until li > i
                sr_b(li) = sr.ReadLine
                li += 1
            Loop
            Dim so_b As String() = sr_b(1).Split
            Try
                ' Zestaw is taken from the file only when d is not the path built from BasePath
                ' and the fixed name. A non-numeric token throws inside the Try and leaves Zestaw
                ' and ButtonX_CO unchanged.
                If d <> BasePath + StringTable.StringTable.LookupString(100568) AndAlso (so_b(0) <> StringTable.StringTable.LookupString(53362) Or so_b(0) <> StringTable.StringTable.LookupString(68022)) Then
                    My.Settings.Zestaw = CInt(so_b(0))

                    If My.Settings.Zestaw = 1 Then
                        Form_Glowna.ButtonX_CO.Value = False

                    End If

                    If My.Settings.Zestaw = 2 Then
                        Form_Glowna.ButtonX_CO.Value = True

                    End If


                End If
            Catch ex As Exception

            End Try



            ' Tokens 1 to 5 here and 7 to 9 below have no fallback. A missing or unconvertible
            ' token ends the whole load with an exception.
            Form_Opcje.SB_zmiana_rozmiaru.Value = CBool(so_b(1))
            Form_Opcje.SB_fraza.Value = CBool(so_b(2))
            Form_Opcje.SB_PrzeskladajAuto.Value = CBool(so_b(3))
            Form_Opcje.SB_ZapisujUstawienia.Value = CBool(so_b(4))
            Form_Opcje.SB_Nadpisuj.Value = CBool(so_b(5))

            Try

                ' Loading the file at the BasePath location sets the grip switch silently, while
                ' any other file warns first when the value differs. A missing token 6 is
                ' swallowed, and the switch keeps its current value.
                If d <> BasePath + StringTable.StringTable.LookupString(100568) Then
                    If so_b(6) <> CStr(Form_Opcje.SB_ChwytNew.Value) Then
                        ShowMessageDialog(My.Resources.ResourceStrings.txtInna_wartosc_chwytu, My.Resources.ResourceStrings.txtOstrzezenie, StringTable.StringTable.LookupString(40466), "", "", "!"c, False)
                        Form_Opcje.SB_ChwytNew.Value = CBool(so_b(6))
                    End If
                Else
                    Form_Opcje.SB_ChwytNew.Value = CBool(so_b(6))
                End If

            Catch ex As Exception

            End Try

            Form_Opcje.SB_KreatorRoznicaRozmiarow.Value = CBool(so_b(7))
            Form_Opcje.NUD_RoznicaRozmiarow.Value = CDec(so_b(8))
            Form_Opcje.NUD_Odstep12.Value = CDec(so_b(9))

            Try
                Form_Opcje.SB_Ukryj.Value = CBool(so_b(13))
            Catch ex As Exception
                Form_Opcje.SB_Ukryj.Value = False
            End Try
            Try
                Form_Opcje.SB_Wierszami.Value = CBool(so_b(14))
            Catch ex As Exception
                Form_Opcje.SB_Wierszami.Value = True
            End Try

            Dim so_c As String() = sr_b(2).Split


            ' A fixed replacement runs on the text before parsing with InvariantCulture, so the
            ' value does not depend on the machine's regional settings.
            Form_Opcje.ZnacznikiCieciaOdleglosc.Value = Decimal.Parse(so_c(0).Replace(StringTable.StringTable.LookupString(40490), StringTable.StringTable.LookupString(40496)), System.Globalization.CultureInfo.InvariantCulture)
            Form_Opcje.ZnacznikiCieciaGrubosc.Value = Decimal.Parse(so_c(1).Replace(StringTable.StringTable.LookupString(40490), StringTable.StringTable.LookupString(40496)), System.Globalization.CultureInfo.InvariantCulture)
            Form_Opcje.zcSpot = CBool(so_c(2))
            ' The file stores the channels as C, K, M, Y. The CmykColor constructor further down
            ' takes them as C, M, Y, K, so each field is placed by name and not by position.
            Form_Opcje.CutMarkCyan = CInt(so_c(3))
            Form_Opcje.CutMarkBlack = CInt(so_c(4))
            Form_Opcje.CutMarkMagenta = CInt(so_c(5))
            Form_Opcje.CutMarkYellow = CInt(so_c(6))
            ' The stored name has one fixed substring replaced before use. One particular name is
            ' then renamed to the reserved name, and that reserved name selects the shared
            ' CutMarkInk further down.
            Form_Opcje.zcName = so_c(7).Replace(StringTable.StringTable.LookupString(45912), StringTable.StringTable.LookupString(40474))
            If Form_Opcje.zcName = StringTable.StringTable.LookupString(53070) Then
                Form_Opcje.zcName = StringTable.StringTable.LookupString(41502)
            End If
            ' CByte accepts only 0 to 255, and a larger tint throws here with no fallback.
            Form_Opcje.zcTinta = CByte(so_c(8))
            Form_Opcje.SB_KreatorDodajZnacznikiCiecia.Value = CBool(so_c(9))


            ' The percentages are scaled to fractions from 0 to 1. For example, C = 100, M = 0, Y
            ' = 0, K = 20 gives CmykColor(1, 0, 0, 0.2). The / operator yields a Double, which
            ' CSng then narrows.
            If Form_Opcje.zcSpot = False Then
                Form_Opcje.CutMarkColor = New ceTe.DynamicPDF.CmykColor(CSng((Form_Opcje.CutMarkCyan / 100)), CSng((Form_Opcje.CutMarkMagenta / 100)), CSng((Form_Opcje.CutMarkYellow / 100)), CSng((Form_Opcje.CutMarkBlack / 100)))
            End If


            ' For a spot colour, the CMYK values become the alternate colour of a named
            ' SpotColorInk, and the tint is scaled the same way. For example, zcTinta = 50 gives a
            ' SpotColor with tint 0.5.
            If Form_Opcje.zcSpot = True Then
                Dim kol1 = New CmykColor(CSng((Form_Opcje.CutMarkCyan / 100)), CSng((Form_Opcje.CutMarkMagenta / 100)), CSng((Form_Opcje.CutMarkYellow / 100)), CSng((Form_Opcje.CutMarkBlack / 100)))

                Dim kol = New SpotColorInk(Form_Opcje.zcName, kol1)

                Form_Opcje.CutMarkColor = New SpotColor(CSng((Form_Opcje.zcTinta / 100)), kol)
                ' The reserved name replaces the freshly built ink with
                ' ImpositionState.CutMarkInk, so every colour carrying that name uses the same ink
                ' object.
                If Form_Opcje.zcName = StringTable.StringTable.LookupString(41502) Then
                    Form_Opcje.CutMarkColor = New SpotColor(CSng((Form_Opcje.zcTinta / 100)), App.Geometry.ImpositionState.CutMarkInk)
                End If


                ' Other names are re-registered in FontCache under the ink name. The value is C,
                ' M, Y and K joined by a fixed separator, for example 100, 0, 0, 20 in that order.
                ' Removing first replaces any entry left by an earlier load.
                If Form_Opcje.zcName <> StringTable.StringTable.LookupString(41502) Then

                    FontCache.Remove(Form_Opcje.zcName)

                    FontCache.Add(Form_Opcje.zcName, Form_Opcje.CutMarkCyan & StringTable.StringTable.LookupString(40490) & Form_Opcje.CutMarkMagenta & StringTable.StringTable.LookupString(40490) & Form_Opcje.CutMarkYellow & StringTable.StringTable.LookupString(40490) & Form_Opcje.CutMarkBlack)
                End If
            End If


            ' This runs with the active sheet index once the general switches and the cut mark
            ' colour are in place, and before the remaining lines are read.
            Form_Glowna.Wyrownaj_ustawienia_na_arkuszach(App.Geometry.ImpositionState.ActiveSheetIndex)

            CType(Form_Opcje.TextBoxX_Tytul, TextBox).Text = sr_b(3)
            CType(Form_Opcje.TextBoxX_Autor, TextBox).Text = sr_b(4)
            CType(Form_Opcje.TextBoxX_Temat, TextBox).Text = sr_b(5)
            CType(Form_Opcje.TextBoxX_Keywords, TextBox).Text = sr_b(6)
            Try
                My.Settings.Kod_default = sr_b(8)
                My.Settings.Save()
            Catch ex2 As Exception
                My.Settings.Kod_default = StringTable.StringTable.LookupString(161758)
                My.Settings.Save()

            End Try

            If wersja >= 37 Then
                Dim suma_m_ZMB As String() = sr_b(9).Split
                Dim suma_p_ZMB As String() = sr_b(10).Split
                ' Each of the two lines holds a switch, a spinner value and four check box states.
                ' Any failure among tokens 0 to 5 resets both groups together, to 20 for the
                ' secondary spinner and 40 for the primary, even if one line had parsed.
                Try
                    Form_Opcje.sb_ZMB_N_13.Value = CBool(suma_m_ZMB(0))
                    Form_Opcje.ValueSpinnerSecondary.Value = CDec(suma_m_ZMB(1))
                    Form_Opcje.chb_ZMP_N_LR.Checked = CBool(suma_m_ZMB(2))
                    Form_Opcje.chb_ZMP_N_L.Checked = CBool(suma_m_ZMB(3))
                    Form_Opcje.chb_ZMP_N_R.Checked = CBool(suma_m_ZMB(4))
                    Form_Opcje.chb_ZMP_N_X.Checked = CBool(suma_m_ZMB(5))

                    Form_Opcje.sb_ZMB_P_SYM.Value = CBool(suma_p_ZMB(0))
                    Form_Opcje.ValueSpinnerPrimary.Value = CDec(suma_p_ZMB(1))
                    Form_Opcje.chb_ZMP_P_LR.Checked = CBool(suma_p_ZMB(2))
                    Form_Opcje.chb_ZMP_P_L.Checked = CBool(suma_p_ZMB(3))
                    Form_Opcje.chb_ZMP_P_R.Checked = CBool(suma_p_ZMB(4))
                    Form_Opcje.chb_ZMP_P_X.Checked = CBool(suma_p_ZMB(5))

                    Try
                        Form_Opcje.SB_OznaczenieSzerokosciArkuszaZMB.Value = CBool(suma_p_ZMB(6))
                    Catch ex As Exception
                        Form_Opcje.SB_OznaczenieSzerokosciArkuszaZMB.Value = True
                    End Try
                Catch ex As Exception
                    Form_Opcje.sb_ZMB_N_13.Value = False
                    Form_Opcje.ValueSpinnerSecondary.Value = 20
                    Form_Opcje.chb_ZMP_N_LR.Checked = True
                    Form_Opcje.chb_ZMP_N_L.Checked = False
                    Form_Opcje.chb_ZMP_N_R.Checked = False
                    Form_Opcje.chb_ZMP_N_X.Checked = False

                    Form_Opcje.sb_ZMB_P_SYM.Value = False
                    Form_Opcje.ValueSpinnerPrimary.Value = 40
                    Form_Opcje.chb_ZMP_P_LR.Checked = True
                    Form_Opcje.chb_ZMP_P_L.Checked = False
                    Form_Opcje.chb_ZMP_P_R.Checked = False
                    Form_Opcje.chb_ZMP_P_X.Checked = False
                    Form_Opcje.SB_OznaczenieSzerokosciArkuszaZMB.Value = True
                End Try
            End If


            Try
                Dim linia_11 As String
                linia_11 = sr_b(11)
                Form_Opcje.sb_RysujSrodek12.Value = CBool(linia_11)
            Catch ex As Exception
                Form_Opcje.sb_RysujSrodek12.Value = False
            End Try

            Try
                Dim linia_12 As String
                linia_12 = sr_b(12)
                Form_Opcje.SB_UmiescMakiety.Value = CBool(linia_12)
            Catch ex As Exception
                Form_Opcje.SB_UmiescMakiety.Value = True
            End Try

            Try
                Dim linia_13 As String
                linia_13 = sr_b(13)
                Form_Opcje.SB_fraza2.Value = CBool(linia_13)
            Catch ex As Exception
                Form_Opcje.SB_fraza2.Value = True
            End Try

            Try
                Dim so_arkusze As String() = sr_b(14).Split
                Form_PapieryWyjscioweKreator.SB_A1ISO.Value = CBool(so_arkusze(0))
                Form_PapieryWyjscioweKreator.Nud_A1Szer.Value = CDec(so_arkusze(1))
                Form_PapieryWyjscioweKreator.Nud_A1Wys.Value = CDec(so_arkusze(2))
            Catch ex As Exception
                Form_PapieryWyjscioweKreator.SB_A1ISO.Value = False
                Form_PapieryWyjscioweKreator.Nud_A1Szer.Value = 840
                Form_PapieryWyjscioweKreator.Nud_A1Wys.Value = 590

            End Try
            Try
                Dim so_arkusze As String() = sr_b(15).Split
                Form_PapieryWyjscioweKreator.SB_B1ISO.Value = CBool(so_arkusze(0))
                Form_PapieryWyjscioweKreator.Nud_B1Szer.Value = CDec(so_arkusze(1))
                Form_PapieryWyjscioweKreator.Nud_B1Wys.Value = CDec(so_arkusze(2))
            Catch ex As Exception
                Form_PapieryWyjscioweKreator.SB_B1ISO.Value = False
                Form_PapieryWyjscioweKreator.Nud_B1Szer.Value = 980
                Form_PapieryWyjscioweKreator.Nud_B1Wys.Value = 675

            End Try

            ' Both series are recalculated only after the A and B base sizes have been set, so
            ' they reflect the loaded or default values.
            Form_PapieryWyjscioweKreator.WyliczSzeregA()
            Form_PapieryWyjscioweKreator.CalculateSeriesB()

            Try
                Dim linia_16 As String
                linia_16 = sr_b(16)
                Form_Opcje.SB_PaskiDensytometryczneNad.Value = CBool(linia_16)
            Catch ex As Exception
                Form_Opcje.SB_PaskiDensytometryczneNad.Value = False
            End Try
            Try
                Dim so_suma_b As String() = sr_b(17).Split
                Form_Opcje.sum_b_Spot = CBool(so_suma_b(0))
                Form_Opcje.sum_b_C = CInt(so_suma_b(1))
                Form_Opcje.sum_b_K = CInt(so_suma_b(2))
                Form_Opcje.sum_b_M = CInt(so_suma_b(3))
                Form_Opcje.sum_b_Y = CInt(so_suma_b(4))
                Form_Opcje.sum_b_Name = so_suma_b(5).Replace(StringTable.StringTable.LookupString(45912), StringTable.StringTable.LookupString(40474))


                If Form_Opcje.sum_b_Name = StringTable.StringTable.LookupString(53070) Then
                    Form_Opcje.sum_b_Name = StringTable.StringTable.LookupString(41502)
                End If

                ' The tint must fit in a Byte, from 0 to 255. A larger value throws and sends the
                ' group to its defaults.
                Form_Opcje.sum_b_Tinta = CByte(so_suma_b(6).ToString)
                ' The line size goes through the same replacement and InvariantCulture parse as
                ' the cut mark distance.
                Form_Opcje.Nud_BruttoLineSize.Value = Decimal.Parse(so_suma_b(7).Replace(StringTable.StringTable.LookupString(40490), StringTable.StringTable.LookupString(40496)), System.Globalization.CultureInfo.InvariantCulture)


                Form_Opcje.SB_BruttoLineStyle.Value = CBool(so_suma_b(8).ToString)

            Catch ex As Exception
                ' The defaults are C = 0, K = 0, M = 100, Y = 100 at full tint. The default name
                ' still passes the reserved-name check, so it can map to the shared ink.
                Form_Opcje.sum_b_Spot = False
                Form_Opcje.sum_b_C = 0
                Form_Opcje.sum_b_K = 0
                Form_Opcje.sum_b_M = 100
                Form_Opcje.sum_b_Y = 100
                Form_Opcje.sum_b_Name = StringTable.StringTable.LookupString(61848)
                If Form_Opcje.sum_b_Name = StringTable.StringTable.LookupString(53070) Then
                    Form_Opcje.sum_b_Name = StringTable.StringTable.LookupString(41502)
                End If

                Form_Opcje.sum_b_Tinta = 100
                Form_Opcje.Nud_BruttoLineSize.Value = 1
                Form_Opcje.SB_BruttoLineStyle.Value = False

            End Try

            ' This uses the same conversion as the cut marks. For example, the defaults give
            ' CmykColor(0, 1, 1, 0).
            If Form_Opcje.sum_b_Spot = False Then

                Form_Opcje.K_sum_b = New ceTe.DynamicPDF.CmykColor(CSng((Form_Opcje.sum_b_C / 100)), CSng((Form_Opcje.sum_b_M / 100)), CSng((Form_Opcje.sum_b_Y / 100)), CSng((Form_Opcje.sum_b_K / 100)))


            End If

            If Form_Opcje.sum_b_Spot = True Then

                Dim kol1 = New CmykColor(CSng((Form_Opcje.sum_b_C / 100)), CSng((Form_Opcje.sum_b_M / 100)), CSng((Form_Opcje.sum_b_Y / 100)), CSng((Form_Opcje.sum_b_K / 100)))
                Dim kol = New SpotColorInk(Form_Opcje.sum_b_Name, kol1)
                Form_Opcje.K_sum_b = New SpotColor(CSng((Form_Opcje.sum_b_Tinta / 100)), kol)
                If Form_Opcje.sum_b_Name = StringTable.StringTable.LookupString(41502) Then
                    Form_Opcje.K_sum_b = New SpotColor(CSng((Form_Opcje.sum_b_Tinta / 100)), App.Geometry.ImpositionState.CutMarkInk)
                End If

                ' As with the cut marks, a spot ink that is not the reserved one is written back
                ' to FontCache in C, M, Y, K order.
                If Form_Opcje.sum_b_Name <> StringTable.StringTable.LookupString(41502) Then

                    FontCache.Remove(Form_Opcje.sum_b_Name)

                    FontCache.Add(Form_Opcje.sum_b_Name, Form_Opcje.sum_b_C & StringTable.StringTable.LookupString(40490) & Form_Opcje.sum_b_M & StringTable.StringTable.LookupString(40490) & Form_Opcje.sum_b_Y & StringTable.StringTable.LookupString(40490) & Form_Opcje.sum_b_K)
                End If

            End If


            Try
                Dim so_suma_n As String() = sr_b(18).Split
                Form_Opcje.sum_n_Spot = CBool(so_suma_n(0))
                Form_Opcje.sum_n_C = CInt(so_suma_n(1))
                Form_Opcje.sum_n_K = CInt(so_suma_n(2))
                Form_Opcje.sum_n_M = CInt(so_suma_n(3))
                Form_Opcje.sum_n_Y = CInt(so_suma_n(4))
                Form_Opcje.sum_n_Name = so_suma_n(5).Replace(StringTable.StringTable.LookupString(45912), StringTable.StringTable.LookupString(40474))
                If Form_Opcje.sum_n_Name = StringTable.StringTable.LookupString(53070) Then
                    Form_Opcje.sum_n_Name = StringTable.StringTable.LookupString(41502)
                End If

                Form_Opcje.sum_n_Tinta = CByte(so_suma_n(6))
                Form_Opcje.Nud_NettoLineSize.Value = Decimal.Parse(so_suma_n(7).Replace(StringTable.StringTable.LookupString(40490), StringTable.StringTable.LookupString(40496)), System.Globalization.CultureInfo.InvariantCulture)

                Form_Opcje.SB_NettoLineStyle.Value = CBool(so_suma_n(8))

            Catch ex As Exception
                Form_Opcje.sum_n_Spot = False
                Form_Opcje.sum_n_C = 100
                Form_Opcje.sum_n_K = 0
                Form_Opcje.sum_n_M = 0
                Form_Opcje.sum_n_Y = 100
                Form_Opcje.sum_n_Name = StringTable.StringTable.LookupString(61848)
                If Form_Opcje.sum_n_Name = StringTable.StringTable.LookupString(53070) Then
                    Form_Opcje.sum_n_Name = StringTable.StringTable.LookupString(41502)
                End If

                Form_Opcje.sum_n_Tinta = 100
                Form_Opcje.Nud_NettoLineSize.Value = 1

                Form_Opcje.SB_NettoLineStyle.Value = False


            End Try

            If Form_Opcje.sum_n_Spot = False Then

                Form_Opcje.K_sum_n = New ceTe.DynamicPDF.CmykColor(CSng((Form_Opcje.sum_n_C / 100)), CSng((Form_Opcje.sum_n_M / 100)), CSng((Form_Opcje.sum_n_Y / 100)), CSng((Form_Opcje.sum_n_K / 100)))


            End If

            If Form_Opcje.sum_n_Spot = True Then
                Dim kol1 = New CmykColor(CSng((Form_Opcje.sum_n_C / 100)), CSng((Form_Opcje.sum_n_M / 100)), CSng((Form_Opcje.sum_n_Y / 100)), CSng((Form_Opcje.sum_n_K / 100)))
                Dim kol = New SpotColorInk(Form_Opcje.sum_n_Name, kol1)
                Form_Opcje.K_sum_n = New SpotColor(CSng((Form_Opcje.sum_n_Tinta / 100)), kol)

                If Form_Opcje.sum_n_Name = StringTable.StringTable.LookupString(41502) Then
                    Form_Opcje.K_sum_n = New SpotColor(CSng((Form_Opcje.sum_n_Tinta / 100)), App.Geometry.ImpositionState.CutMarkInk)

                End If

                ' This is the same FontCache refresh as the other colour groups, keyed by
                ' sum_n_Name.
                If Form_Opcje.sum_n_Name <> StringTable.StringTable.LookupString(41502) Then

                    FontCache.Remove(Form_Opcje.sum_n_Name)

                    FontCache.Add(Form_Opcje.sum_n_Name, Form_Opcje.sum_n_C & StringTable.StringTable.LookupString(40490) & Form_Opcje.sum_n_M & StringTable.StringTable.LookupString(40490) & Form_Opcje.sum_n_Y & StringTable.StringTable.LookupString(40490) & Form_Opcje.sum_n_K)
                End If

            End If


            Try
                Dim so_suma_m As String() = sr_b(19).Split
                Form_Opcje.sum_m_Spot = CBool(so_suma_m(0))
                Form_Opcje.sum_m_C = CInt(so_suma_m(1))
                Form_Opcje.sum_m_K = CInt(so_suma_m(2))
                Form_Opcje.sum_m_M = CInt(so_suma_m(3))
                Form_Opcje.sum_m_Y = CInt(so_suma_m(4))
                Form_Opcje.sum_m_Name = so_suma_m(5).Replace(StringTable.StringTable.LookupString(45912), StringTable.StringTable.LookupString(40474))
                If Form_Opcje.sum_m_Name = StringTable.StringTable.LookupString(53070) Then
                    Form_Opcje.sum_m_Name = StringTable.StringTable.LookupString(41502)
                End If

                Form_Opcje.sum_m_Tinta = CByte(so_suma_m(6))
                Form_Opcje.Nud_MargLineSize.Value = Decimal.Parse(so_suma_m(7).Replace(StringTable.StringTable.LookupString(40490), StringTable.StringTable.LookupString(40496)), System.Globalization.CultureInfo.InvariantCulture)

                Form_Opcje.SB_MargLineStyle.Value = CBool(so_suma_m(8))

            Catch ex As Exception
                Form_Opcje.sum_m_Spot = False
                Form_Opcje.sum_m_C = 100
                Form_Opcje.sum_m_K = 0
                Form_Opcje.sum_m_M = 0
                Form_Opcje.sum_m_Y = 0
                Form_Opcje.sum_m_Name = StringTable.StringTable.LookupString(61848)
                If Form_Opcje.sum_m_Name = StringTable.StringTable.LookupString(53070) Then
                    Form_Opcje.sum_m_Name = StringTable.StringTable.LookupString(41502)
                End If

                Form_Opcje.sum_m_Tinta = 100
                Form_Opcje.Nud_MargLineSize.Value = 1

                Form_Opcje.SB_MargLineStyle.Value = True

            End Try

            If Form_Opcje.sum_m_Spot = False Then

                Form_Opcje.K_sum_m = New ceTe.DynamicPDF.CmykColor(CSng((Form_Opcje.sum_m_C / 100)), CSng((Form_Opcje.sum_m_M / 100)), CSng((Form_Opcje.sum_m_Y / 100)), CSng((Form_Opcje.sum_m_K / 100)))


            End If

            If Form_Opcje.sum_m_Spot = True Then
                Dim kol1 = New CmykColor(CSng((Form_Opcje.sum_m_C / 100)), CSng((Form_Opcje.sum_m_M / 100)), CSng((Form_Opcje.sum_m_Y / 100)), CSng((Form_Opcje.sum_m_K / 100)))
                Dim kol = New SpotColorInk(Form_Opcje.sum_m_Name, kol1)
                Form_Opcje.K_sum_m = New SpotColor(CSng((Form_Opcje.sum_m_Tinta / 100)), kol)

                If Form_Opcje.sum_m_Name = StringTable.StringTable.LookupString(41502) Then
                    Form_Opcje.K_sum_m = New SpotColor(CSng((Form_Opcje.sum_m_Tinta / 100)), App.Geometry.ImpositionState.CutMarkInk)

                End If
                ' This is the same FontCache refresh, keyed by sum_m_Name.
                If Form_Opcje.sum_m_Name <> StringTable.StringTable.LookupString(41502) Then

                    FontCache.Remove(Form_Opcje.sum_m_Name)

                    FontCache.Add(Form_Opcje.sum_m_Name, Form_Opcje.sum_m_C & StringTable.StringTable.LookupString(40490) & Form_Opcje.sum_m_M & StringTable.StringTable.LookupString(40490) & Form_Opcje.sum_m_Y & StringTable.StringTable.LookupString(40490) & Form_Opcje.sum_m_K)
                End If
            End If

            Try
                Dim linia_20 As String
                linia_20 = sr_b(20)
                Form_Opcje.Nud_Margines.Value = CDec(linia_20)
            Catch ex As Exception
                Form_Opcje.Nud_Margines.Value = CDec(5)
            End Try

            Try
                Dim so_suma_txt As String() = sr_b(21).Split
                Form_Opcje.sum_txt_Spot = CBool(so_suma_txt(0))
                Form_Opcje.sum_txt_C = CInt(so_suma_txt(1))
                Form_Opcje.sum_txt_K = CInt(so_suma_txt(2))
                Form_Opcje.sum_txt_M = CInt(so_suma_txt(3))
                Form_Opcje.sum_txt_Y = CInt(so_suma_txt(4))
                Form_Opcje.sum_txt_Name = so_suma_txt(5).Replace(StringTable.StringTable.LookupString(45912), StringTable.StringTable.LookupString(40474))
                If Form_Opcje.sum_txt_Name = StringTable.StringTable.LookupString(53070) Then
                    Form_Opcje.sum_txt_Name = StringTable.StringTable.LookupString(41502)
                End If

                Form_Opcje.sum_txt_Tinta = CByte(so_suma_txt(6))
                Form_Opcje.Nud_TekstSize.Value = CDec(so_suma_txt(7))


            Catch ex As Exception
                Form_Opcje.sum_txt_Spot = False
                Form_Opcje.sum_txt_C = 0
                Form_Opcje.sum_txt_K = 100
                Form_Opcje.sum_txt_M = 0
                Form_Opcje.sum_txt_Y = 0
                Form_Opcje.sum_txt_Name = StringTable.StringTable.LookupString(61848)
                If Form_Opcje.sum_txt_Name = StringTable.StringTable.LookupString(53070) Then
                    Form_Opcje.sum_txt_Name = StringTable.StringTable.LookupString(41502)
                End If

                Form_Opcje.sum_txt_Tinta = 100
                Form_Opcje.Nud_TekstSize.Value = CDec(150)

            End Try

            ' The defaults give CmykColor(0, 0, 0, 1).
            If Form_Opcje.sum_txt_Spot = False Then
                Form_Opcje.K_sum_txt = New ceTe.DynamicPDF.CmykColor(CSng((Form_Opcje.sum_txt_C / 100)), CSng((Form_Opcje.sum_txt_M / 100)), CSng((Form_Opcje.sum_txt_Y / 100)), CSng((Form_Opcje.sum_txt_K / 100)))
            End If
            If Form_Opcje.sum_txt_Spot = True Then
                Dim kol1 = New CmykColor(CSng((Form_Opcje.sum_txt_C / 100)), CSng((Form_Opcje.sum_txt_M / 100)), CSng((Form_Opcje.sum_txt_Y / 100)), CSng((Form_Opcje.sum_txt_K / 100)))
                Dim kol = New SpotColorInk(Form_Opcje.sum_txt_Name, kol1)
                Form_Opcje.K_sum_txt = New SpotColor(CSng((Form_Opcje.sum_txt_Tinta / 100)), kol)
                If Form_Opcje.sum_txt_Name = StringTable.StringTable.LookupString(41502) Then
                    Form_Opcje.K_sum_txt = New SpotColor(CSng((Form_Opcje.sum_txt_Tinta / 100)), App.Geometry.ImpositionState.CutMarkInk)

                End If
                ' This is the same FontCache refresh, keyed by sum_txt_Name.
                If Form_Opcje.sum_txt_Name <> StringTable.StringTable.LookupString(41502) Then

                    FontCache.Remove(Form_Opcje.sum_txt_Name)

                    FontCache.Add(Form_Opcje.sum_txt_Name, Form_Opcje.sum_txt_C & StringTable.StringTable.LookupString(40490) & Form_Opcje.sum_txt_M & StringTable.StringTable.LookupString(40490) & Form_Opcje.sum_txt_Y & StringTable.StringTable.LookupString(40490) & Form_Opcje.sum_txt_K)
                End If
            End If


            Try
                Dim so_suma_cnt As String() = sr_b(22).Split

                Form_Opcje.sum_cnt_Spot = CBool(so_suma_cnt(0))
                Form_Opcje.sum_cnt_C = CInt(so_suma_cnt(1))
                Form_Opcje.sum_cnt_K = CInt(so_suma_cnt(2))
                Form_Opcje.sum_cnt_M = CInt(so_suma_cnt(3))
                Form_Opcje.sum_cnt_Y = CInt(so_suma_cnt(4))
                Form_Opcje.sum_cnt_Name = so_suma_cnt(5).Replace(StringTable.StringTable.LookupString(45912), StringTable.StringTable.LookupString(40474))
                If Form_Opcje.sum_cnt_Name = StringTable.StringTable.LookupString(53070) Then
                    Form_Opcje.sum_cnt_Name = StringTable.StringTable.LookupString(41502)
                End If

                Form_Opcje.sum_cnt_Tinta = CByte(so_suma_cnt(6))

                Form_Opcje.Nud_KonturLineSize.Value = Decimal.Parse(so_suma_cnt(7).Replace(StringTable.StringTable.LookupString(40490), StringTable.StringTable.LookupString(40496)), System.Globalization.CultureInfo.InvariantCulture)


            Catch ex As Exception
                Form_Opcje.sum_cnt_Spot = False
                Form_Opcje.sum_cnt_C = 0
                Form_Opcje.sum_cnt_K = 0
                Form_Opcje.sum_cnt_M = 0
                Form_Opcje.sum_cnt_Y = 0
                Form_Opcje.sum_cnt_Name = StringTable.StringTable.LookupString(61848)
                If Form_Opcje.sum_cnt_Name = StringTable.StringTable.LookupString(53070) Then
                    Form_Opcje.sum_cnt_Name = StringTable.StringTable.LookupString(41502)
                End If

                Form_Opcje.sum_cnt_Tinta = 100
                Form_Opcje.Nud_KonturLineSize.Value = 1

            End Try

            If Form_Opcje.sum_cnt_Spot = False Then
                Form_Opcje.K_sum_cnt = New ceTe.DynamicPDF.CmykColor(CSng((Form_Opcje.sum_cnt_C / 100)), CSng((Form_Opcje.sum_cnt_M / 100)), CSng((Form_Opcje.sum_cnt_Y / 100)), CSng((Form_Opcje.sum_cnt_K / 100)))
            End If
            If Form_Opcje.sum_cnt_Spot = True Then
                Dim kol1 = New CmykColor(CSng((Form_Opcje.sum_cnt_C / 100)), CSng((Form_Opcje.sum_cnt_M / 100)), CSng((Form_Opcje.sum_cnt_Y / 100)), CSng((Form_Opcje.sum_cnt_K / 100)))
                Dim kol = New SpotColorInk(Form_Opcje.sum_cnt_Name, kol1)
                Form_Opcje.K_sum_cnt = New SpotColor(CSng((Form_Opcje.sum_cnt_Tinta / 100)), kol)
                If Form_Opcje.sum_cnt_Name = StringTable.StringTable.LookupString(41502) Then
                    Form_Opcje.K_sum_cnt = New SpotColor(CSng((Form_Opcje.sum_cnt_Tinta / 100)), App.Geometry.ImpositionState.CutMarkInk)

                End If
                ' This is the same FontCache refresh, keyed by sum_cnt_Name.
                If Form_Opcje.sum_cnt_Name <> StringTable.StringTable.LookupString(41502) Then

                    FontCache.Remove(Form_Opcje.sum_cnt_Name)

                    FontCache.Add(Form_Opcje.sum_cnt_Name, Form_Opcje.sum_cnt_C & StringTable.StringTable.LookupString(40490) & Form_Opcje.sum_cnt_M & StringTable.StringTable.LookupString(40490) & Form_Opcje.sum_cnt_Y & StringTable.StringTable.LookupString(40490) & Form_Opcje.sum_cnt_K)
                End If
            End If

            Try
                Dim so_rysowanie As String() = sr_b(23).Split

                Form_Opcje.SB_RysujBruttoLine.Value = CBool(so_rysowanie(0).ToString)
                Form_Opcje.SB_RysujNettoLine.Value = CBool(so_rysowanie(1).ToString)
                Form_Opcje.SB_RysujMargLine.Value = CBool(so_rysowanie(2).ToString)
                Form_Opcje.SB_RysujKod.Value = CBool(so_rysowanie(3).ToString)
                Form_Opcje.SB_RysujNr.Value = CBool(so_rysowanie(4).ToString)
                Form_Opcje.SB_RysujRamkeZNazwa.Value = CBool(so_rysowanie(5).ToString)


            Catch ex As Exception

                Form_Opcje.SB_RysujBruttoLine.Value = True
                Form_Opcje.SB_RysujNettoLine.Value = True
                Form_Opcje.SB_RysujMargLine.Value = True
                Form_Opcje.SB_RysujKod.Value = True
                Form_Opcje.SB_RysujNr.Value = True
                Form_Opcje.SB_RysujRamkeZNazwa.Value = False

            End Try


            Try
                Dim so_polazenie As String() = sr_b(24).Split

                Form_Opcje.NUD_PolozenieKodu.Value = CDec(so_polazenie(0))
                Form_Opcje.NUD_PolozenieRamki.Value = CDec(so_polazenie(1))
                Form_Opcje.NUD_PolozenieNumeru.Value = CDec(so_polazenie(2))

            Catch ex As Exception


                Form_Opcje.NUD_PolozenieKodu.Value = -24
                Form_Opcje.NUD_PolozenieRamki.Value = 0
                Form_Opcje.NUD_PolozenieNumeru.Value = 70
            End Try

            Try
                Dim linia_25 As String
                linia_25 = sr_b(25)
                Form_Opcje.SB_Linearyzacja.Value = CBool(linia_25)
            Catch ex As Exception
                Form_Opcje.SB_Linearyzacja.Value = False
            End Try


        End If
        ' This closes the reader inside the Using block, and Using still disposes it at End Using.
        sr.Close()
        End Using


        ' This runs for the short format as well as the block format. Each matching value checks
        ' its box, and no box is unchecked here, so a value matching none of the four leaves the
        ' check boxes as they were.
        Try


            If My.Settings.Pdf_version = StringTable.StringTable.LookupString(100520) Then
                Form_Opcje.ChB_PdfVersion_13.Checked = True
            End If
            If My.Settings.Pdf_version = StringTable.StringTable.LookupString(100532) Then
                Form_Opcje.ChB_PdfVersion_14.Checked = True
            End If
            If My.Settings.Pdf_version = StringTable.StringTable.LookupString(100544) Then
                Form_Opcje.ChB_PdfVersion_15.Checked = True
            End If
            If My.Settings.Pdf_version = StringTable.StringTable.LookupString(100556) Then
                Form_Opcje.ChB_PdfVersion_16.Checked = True
            End If

        Catch ex As Exception
            ' An exception while reading Pdf_version or setting the boxes ends with
            ' ChB_PdfVersion_15 checked.
            Form_Opcje.ChB_PdfVersion_15.Checked = True

        End Try

    End Sub

End Module
End Namespace
