' Builds the text strings printed as marks on an imposed sheet: four user labels, a file
' description, six extra-definition lines, and a sheet/page line. PrzygotujOpis reads switches,
' checkboxes, text boxes and numeric inputs from Znaczniki_Opis, Form_InfoDodatkoweDefinicja,
' Form_Glowna and Form_ArkuszStronaDefinicja. It also reads shared values from ImpositionState,
' SettingsExporter, LayoutCalculator and SheetData, then stores each result in a class-level text
' field. Those settings must already be in place when it runs, because the method reads them as
' they stand and does not check or normalise them. SettingsExporter.ActiveSourceTab, compared
' against lookups 71346 and 71436, picks which definition and sheet/page variants are built.
Imports System.IO
Imports O2S.Components.PDFRender4NET
Imports DevComponents.DotNetBar.SuperGrid
Imports DevComponents.DotNetBar
Imports App.Geometry
Imports SettingsExport
Imports Imposition
Imports KeyHandling


Namespace Prinera
Partial Public Class Form_PasekWykonaj
    Inherits Form


    ''' <summary>
    ''' Refills the mark-text fields from the current UI state for one sheet and page. The three
    ''' arguments are inserted as given; aktualna_skladka is used only for the stitched-and-glued
    ''' bindings on tab 71436. Most fields are cleared to an empty string when their switch or
    ''' checkbox is off, so calling this again after a toggle removes stale text. SheetPageText is
    ''' the exception: it keeps its old value when its switch is on but the active tab matches
    ''' neither 71436 nor 71346.
    ''' </summary>
    Sub PrzygotujOpis(ByVal aktualna_skladka As String, ByVal aktualny_arkusz As String, ByVal aktualna_strona As String)


        ' Each label is built the same way. The box's text is uppercased, lookup 40474 is
        ' appended, and then every occurrence of lookup 44418 in that combined string is swapped
        ' for lookup 39170. Label texts are not wrapped in lookups 112110 and 87368, unlike the
        ' description and definition fields below.
        If Znaczniki_Opis.InkSwitch1.Value = True Then
            Label1Text = Replace(CType(Znaczniki_Opis.K1_text, TextBox).Text.ToUpper + StringTable.StringTable.LookupString(40474), StringTable.StringTable.LookupString(44418), StringTable.StringTable.LookupString(39170))
        Else
            Label1Text = ""
        End If

        If Znaczniki_Opis.InkSwitch2.Value = True Then
            Label2Text = Replace(CType(Znaczniki_Opis.K2_text, TextBox).Text.ToUpper + StringTable.StringTable.LookupString(40474), StringTable.StringTable.LookupString(44418), StringTable.StringTable.LookupString(39170))
        Else
            Label2Text = ""
        End If

        If Znaczniki_Opis.InkSwitch3.Value = True Then
            Label3Text = Replace(CType(Znaczniki_Opis.K3_text, TextBox).Text.ToUpper + StringTable.StringTable.LookupString(40474), StringTable.StringTable.LookupString(44418), StringTable.StringTable.LookupString(39170))
        Else
            Label3Text = ""
        End If

        If Znaczniki_Opis.InkSwitch4.Value = True Then
            Label4Text = Replace(CType(Znaczniki_Opis.K4_text, TextBox).Text.ToUpper + StringTable.StringTable.LookupString(40474), StringTable.StringTable.LookupString(44418), StringTable.StringTable.LookupString(39170))
        Else
            Label4Text = ""
        End If

        ' The file description uses the last path segment of the output directory.
        ' Path.GetFileName returns an empty string when that path ends with a directory separator,
        ' which would leave only the wrapping strings.
        If Znaczniki_Opis.sb_OpisPlik.Value = True Then
            FileDescriptionText = Replace(Path.GetFileName(ImpositionState.OutputDirectory), StringTable.StringTable.LookupString(44418), StringTable.StringTable.LookupString(39170))
            ' Lookups 112110 and 87368 wrap the text, and the whole result is uppercased
            ' afterwards. The same three-step pattern of build, wrap and uppercase is repeated for
            ' every extra-definition field.
            FileDescriptionText = StringTable.StringTable.LookupString(112110) + FileDescriptionText + StringTable.StringTable.LookupString(87368)
            FileDescriptionText = FileDescriptionText.ToUpper
        Else
            FileDescriptionText = ""
        End If

        ' The paper adjustments are converted with CDbl and rounded to one decimal before being
        ' turned into text. For example, a width of 210.46 becomes "210.5", and a height of 297.04
        ' becomes "297".
        If Form_InfoDodatkoweDefinicja.OpisD1_OK.Checked = True Then
            ExtraDefinition1Text = My.Resources.ResourceStrings.txtPZ + StringTable.StringTable.LookupString(40474) + CType(Math.Round(CDbl(ImpositionState.PaperWidthAdjust), 1), String) + StringTable.StringTable.LookupString(51022) + CType(Math.Round(CDbl(ImpositionState.PaperHeightAdjust), 1), String)
            ExtraDefinition1Text = StringTable.StringTable.LookupString(112110) + ExtraDefinition1Text + StringTable.StringTable.LookupString(87368)
            ExtraDefinition1Text = ExtraDefinition1Text.ToUpper
        Else
            ExtraDefinition1Text = ""
        End If

        ' On tab 71346 the second definition is always empty, whatever the OpisD2_OK checkbox
        ' says.
        If SettingsExporter.ActiveSourceTab = StringTable.StringTable.LookupString(71346) Then
            ExtraDefinition2Text = ""
        Else
            ' VB's And does not short-circuit, but Len returns 0 for an empty or Nothing string.
            ' That keeps the Left call below, which needs at least one character, inside the
            ' guarded branch.
            If Form_InfoDodatkoweDefinicja.OpisD2_OK.Checked = True And Len(_pageDescription) > 0 Then
                ' Strings.Left with Len minus 1 drops the last character of _pageDescription. For
                ' example, "ABC" becomes "AB". The resource prefix has its 44418-to-39170
                ' replacement applied, but the page description itself does not.
                ExtraDefinition2Text = Replace(My.Resources.ResourceStrings.txtStrony.ToUpper, StringTable.StringTable.LookupString(44418), StringTable.StringTable.LookupString(39170)) + StringTable.StringTable.LookupString(40474) + Strings.Left(_pageDescription, Len(_pageDescription) - 1)
                ExtraDefinition2Text = StringTable.StringTable.LookupString(112110) + ExtraDefinition2Text + StringTable.StringTable.LookupString(87368)
                ExtraDefinition2Text = ExtraDefinition2Text.ToUpper
            Else
                ExtraDefinition2Text = ""
            End If
        End If


        ' The third definition has two variants: tab 71346 uses the NUD_*_i bleed inputs with the
        ' L/P/G/D resource labels, and other tabs use the NUD_*_m inputs with the W_F/Z/G/D
        ' labels. The four guide offsets are rounded to one decimal in both variants.
        If SettingsExporter.ActiveSourceTab = StringTable.StringTable.LookupString(71346) Then

            If Form_InfoDodatkoweDefinicja.OpisD3_OK.Checked = True Then
                ' The numeric-up-down values are converted with CType to String without rounding,
                ' so they appear with whatever precision the controls hold.
                ExtraDefinition3Text = My.Resources.ResourceStrings.txtNetto + StringTable.StringTable.LookupString(40474) + CType(Math.Round(CDbl(ImpositionState.GuideOffsetA), 1), String) + StringTable.StringTable.LookupString(51022) + CType(Math.Round(CDbl(ImpositionState.GuideOffsetB), 1), String) + StringTable.StringTable.LookupString(40474) + My.Resources.ResourceStrings.txtBrutto + StringTable.StringTable.LookupString(40474) + CType(Math.Round(CDbl(ImpositionState.GuideOffsetG), 1), String) + StringTable.StringTable.LookupString(51022) + CType(Math.Round(CDbl(ImpositionState.GuideOffsetH), 1), String) + StringTable.StringTable.LookupString(40480) + My.Resources.ResourceStrings.txtSpady + StringTable.StringTable.LookupString(40474) + My.Resources.ResourceStrings.LocalizedTextL + StringTable.StringTable.LookupString(39972) + CType(Form_Glowna.NUD_Sl_i.Value, String) + StringTable.StringTable.LookupString(40474) + My.Resources.ResourceStrings.LocalizedTextP + StringTable.StringTable.LookupString(39972) + CType(Form_Glowna.NUD_Sp_i.Value, String) + StringTable.StringTable.LookupString(40474) + My.Resources.ResourceStrings.LocalizedTextG + StringTable.StringTable.LookupString(39972) + CType(Form_Glowna.NUD_Sg_i.Value, String) + StringTable.StringTable.LookupString(40474) + My.Resources.ResourceStrings.LocalizedTextD + StringTable.StringTable.LookupString(39972) + CType(Form_Glowna.NUD_Sd_i.Value, String)
            Else
                ExtraDefinition3Text = ""
            End If

            ' The wrapping runs after the checkbox branch, so an unchecked OpisD3_OK still
            ' produces the two wrapping strings rather than an empty string. This differs from the
            ' other definition fields.
            ExtraDefinition3Text = StringTable.StringTable.LookupString(112110) + ExtraDefinition3Text + StringTable.StringTable.LookupString(87368)
            ExtraDefinition3Text = ExtraDefinition3Text.ToUpper
        Else


            ' This matches the 71346 branch above except for which bleed inputs and labels are
            ' read.
            If Form_InfoDodatkoweDefinicja.OpisD3_OK.Checked = True Then
                ExtraDefinition3Text = My.Resources.ResourceStrings.txtNetto + StringTable.StringTable.LookupString(40474) + CType(Math.Round(CDbl(ImpositionState.GuideOffsetA), 1), String) + StringTable.StringTable.LookupString(51022) + CType(Math.Round(CDbl(ImpositionState.GuideOffsetB), 1), String) + StringTable.StringTable.LookupString(40474) + My.Resources.ResourceStrings.txtBrutto + StringTable.StringTable.LookupString(40474) + CType(Math.Round(CDbl(ImpositionState.GuideOffsetG), 1), String) + StringTable.StringTable.LookupString(51022) + CType(Math.Round(CDbl(ImpositionState.GuideOffsetH), 1), String) + StringTable.StringTable.LookupString(40480) + My.Resources.ResourceStrings.txtSpady + StringTable.StringTable.LookupString(40474) + My.Resources.ResourceStrings.txtW_F + StringTable.StringTable.LookupString(39972) + CType(Form_Glowna.NUD_Sw_m.Value, String) + StringTable.StringTable.LookupString(40474) + My.Resources.ResourceStrings.txtZ + StringTable.StringTable.LookupString(39972) + CType(Form_Glowna.NUD_Sz_m.Value, String) + StringTable.StringTable.LookupString(40474) + My.Resources.ResourceStrings.LocalizedTextG + StringTable.StringTable.LookupString(39972) + CType(Form_Glowna.NUD_Sg_m.Value, String) + StringTable.StringTable.LookupString(40474) + My.Resources.ResourceStrings.LocalizedTextD + StringTable.StringTable.LookupString(39972) + CType(Form_Glowna.NUD_Sd_m.Value, String)
            Else
                ExtraDefinition3Text = ""
            End If

            ExtraDefinition3Text = StringTable.StringTable.LookupString(112110) + ExtraDefinition3Text + StringTable.StringTable.LookupString(87368)
            ExtraDefinition3Text = ExtraDefinition3Text.ToUpper
        End If


        ' On tab 71346 the fourth definition is always empty. Otherwise it describes the binding
        ' type chosen on Form_Glowna.
        If SettingsExporter.ActiveSourceTab = StringTable.StringTable.LookupString(71346) Then
            ExtraDefinition4Text = ""
        Else

            ' d is overwritten by each checked binding button in turn, so if more than one were
            ' checked, the last one tested here would win. If none is checked, d stays empty and
            ' the definition starts directly with lookup 40480.
            Dim d As String = ""
            If Form_Glowna.BI_KlejonaAOA.Checked Then
                d = CType(LayoutCalculator.GroupSize, String) + My.Resources.ResourceStrings.txtK_AOA
            End If

            If Form_Glowna.BI_KlejonaANA.Checked Then
                d = CType(LayoutCalculator.GroupSize, String) + My.Resources.ResourceStrings.txtK_ANA
            End If

            If Form_Glowna.BI_ZeszytowaAWA.Checked Then
                d = CType(LayoutCalculator.GroupSize, String) + My.Resources.ResourceStrings.txtZ_AWA
            End If

            If Form_Glowna.BI_ZeszytowaANA.Checked Then
                d = CType(LayoutCalculator.GroupSize, String) + My.Resources.ResourceStrings.txtZ_ANA
            End If

            If Form_Glowna.BI_SzytoKlejona.Checked Then
                ' Both stitched-and-glued bindings add SettingsExporter.GridStep between lookups
                ' 44386 and 39978. The other bindings use only the group size and a resource
                ' suffix.
                d = CType(LayoutCalculator.GroupSize, String) + My.Resources.ResourceStrings.txtSK + StringTable.StringTable.LookupString(44386) + CType(SettingsExporter.GridStep, String) + StringTable.StringTable.LookupString(39978)
            End If

            If Form_Glowna.BI_StronyPowielone.Checked Then
                d = CType(LayoutCalculator.GroupSize, String) + My.Resources.ResourceStrings.txtK_SP
            End If

            If Form_Glowna.BI_4Powielone.Checked Then
                d = CType(LayoutCalculator.GroupSize, String) + My.Resources.ResourceStrings.txtZ_4P
            End If

            If Form_Glowna.BI_KartkiPowieloneK.Checked Then
                d = CType(LayoutCalculator.GroupSize, String) + My.Resources.ResourceStrings.txtK_KP
            End If

            If Form_Glowna.BI_SzytoKlejona4.Checked Then
                d = CType(LayoutCalculator.GroupSize, String) + My.Resources.ResourceStrings.txtSK + StringTable.StringTable.LookupString(44386) + CType(SettingsExporter.GridStep, String) + StringTable.StringTable.LookupString(39978)
            End If

            ' The fold text appends LayoutCalculator.Mode after lookup 40474, and the binding part
            ' d comes first. For example, with a group size of 16 the text starts with "16"
            ' followed by the binding suffix.
            If Form_InfoDodatkoweDefinicja.OpisD4_OK.Checked = True Then
                ExtraDefinition4Text = d + StringTable.StringTable.LookupString(40480) + My.Resources.ResourceStrings.txtFalc + StringTable.StringTable.LookupString(40474) + LayoutCalculator.Mode
                ExtraDefinition4Text = StringTable.StringTable.LookupString(112110) + ExtraDefinition4Text + StringTable.StringTable.LookupString(87368)
                ExtraDefinition4Text = ExtraDefinition4Text.ToUpper
            Else
                ExtraDefinition4Text = ""
            End If
        End If

        ' The date and time are formatted by CType using the current culture, so their text
        ' depends on the machine's regional settings. Uppercasing then affects any letters those
        ' formats contain.
        If Form_InfoDodatkoweDefinicja.OpisD5_OK.Checked = True Then
            ExtraDefinition5Text = CType(Date.Today, String) + StringTable.StringTable.LookupString(40474) + CType(TimeOfDay, String)
            ExtraDefinition5Text = StringTable.StringTable.LookupString(112110) + ExtraDefinition5Text + StringTable.StringTable.LookupString(87368)
            ExtraDefinition5Text = ExtraDefinition5Text.ToUpper
        Else
            ExtraDefinition5Text = ""
        End If

        ' The free text from OpisD6_OK_text gets only the 44418-to-39170 replacement before
        ' wrapping. Unlike the labels, lookup 40474 is not appended first.
        If Form_InfoDodatkoweDefinicja.OpisD6_OK.Checked = True Then
            ExtraDefinition6Text = Replace(CType(Form_InfoDodatkoweDefinicja.OpisD6_OK_text, TextBox).Text, StringTable.StringTable.LookupString(44418), StringTable.StringTable.LookupString(39170))
            ExtraDefinition6Text = StringTable.StringTable.LookupString(112110) + ExtraDefinition6Text + StringTable.StringTable.LookupString(87368)
            ExtraDefinition6Text = ExtraDefinition6Text.ToUpper
        Else
            ExtraDefinition6Text = ""
        End If

        ' The sheet/page line is built only when its switch is on. Each of the two tab branches
        ' builds a different format, and any other tab leaves the field untouched.
        If Znaczniki_Opis.sb_OpisP_ArkuszStrona.Value = True Then

            If SettingsExporter.ActiveSourceTab = StringTable.StringTable.LookupString(71436) Then

                ' With Arabic numbering, the page argument is used verbatim. Otherwise only three
                ' specific page values map to lookups 90366, 112118 and 112126; any other value
                ' leaves this helper empty.
                Dim pglb_string_help As String = ""

                If Form_ArkuszStronaDefinicja.SB_NumeracjaStronyArabska.Value = True Then

                    pglb_string_help = aktualna_strona

                End If


                If Form_ArkuszStronaDefinicja.SB_NumeracjaStronyArabska.Value = False Then

                    If aktualna_strona = StringTable.StringTable.LookupString(49008) Then
                        pglb_string_help = StringTable.StringTable.LookupString(90366)

                    End If

                    If aktualna_strona = StringTable.StringTable.LookupString(49028) Then
                        pglb_string_help = StringTable.StringTable.LookupString(112118)
                    End If

                    If aktualna_strona = StringTable.StringTable.LookupString(77364) Then
                        pglb_string_help = StringTable.StringTable.LookupString(112126)

                    End If

                End If

                ' For stitched-and-glued bindings, the line starts with the TextBox_Skladka
                ' caption and aktualna_skladka. The sheet and page parts follow in the same form
                ' as the non-stitched layout, separated by lookup 40480.
                If Form_Glowna.BI_SzytoKlejona.Checked Or Form_Glowna.BI_SzytoKlejona4.Checked Then


                    SheetPageText = CType(Form_ArkuszStronaDefinicja.TextBox_Skladka, TextBox).Text + StringTable.StringTable.LookupString(40474) + aktualna_skladka + StringTable.StringTable.LookupString(40480) + CType(Form_ArkuszStronaDefinicja.TextBox_Arkusz, TextBox).Text + StringTable.StringTable.LookupString(40474) + aktualny_arkusz + StringTable.StringTable.LookupString(40480) + CType(Form_ArkuszStronaDefinicja.TextBox_Strona, TextBox).Text + StringTable.StringTable.LookupString(40474) + pglb_string_help
                Else
                    ' This branch's text is not uppercased, unlike the 71346 branch further down.
                    SheetPageText = CType(Form_ArkuszStronaDefinicja.TextBox_Arkusz, TextBox).Text + StringTable.StringTable.LookupString(40474) + aktualny_arkusz + StringTable.StringTable.LookupString(40480) + CType(Form_ArkuszStronaDefinicja.TextBox_Strona, TextBox).Text + StringTable.StringTable.LookupString(40474) + pglb_string_help
                End If

            End If

            ' On tab 71346, the page part describes the printing style rather than a page number.
            ' It is chosen by IsGripperSingleMode, either from the Form_Glowna buttons or from the
            ' SheetData flags.
            If SettingsExporter.ActiveSourceTab = StringTable.StringTable.LookupString(71346) Then


                ' UR_string_help is assigned by each matching check below, and a later match
                ' replaces an earlier one. If nothing matches, the line ends with an empty page
                ' part.
                Dim UR_string_help As String = ""

                ' In this mode the printing style comes from the five buttons on Form_Glowna. The
                ' order of the checks sets the precedence if more than one reads as checked.
                If ImpositionState.IsGripperSingleMode = False Then


                    ' Single-sided output uses a fixed prefix and ignores the page argument. The
                    ' prefix is lookup 112138 with Arabic numbering and lookup 112150 otherwise.
                    If Form_Glowna.ButtonX_Jednostronny.Checked = True Then


                        If Form_ArkuszStronaDefinicja.SB_NumeracjaStronyArabska.Value = True Then
                            UR_string_help = StringTable.StringTable.LookupString(112138) + My.Resources.ResourceStrings.txtDJ

                        End If


                        If Form_ArkuszStronaDefinicja.SB_NumeracjaStronyArabska.Value = False Then
                            UR_string_help = StringTable.StringTable.LookupString(112150) + My.Resources.ResourceStrings.txtDJ
                        End If

                    End If


                    ' For full double-sided printing with Arabic numbering, the page argument is
                    ' shown followed by lookup 40480 and the suffix. Without Arabic numbering,
                    ' only the page values matching lookups 49008 and 49028 map to lookups 112150
                    ' and 112162; any other page leaves the helper unchanged.
                    If Form_Glowna.ButtonX_DwustronnyPelnyB.Checked = True Then

                        If Form_ArkuszStronaDefinicja.SB_NumeracjaStronyArabska.Value = True Then
                            UR_string_help = aktualna_strona + StringTable.StringTable.LookupString(40480) + My.Resources.ResourceStrings.txtPB

                        End If


                        If Form_ArkuszStronaDefinicja.SB_NumeracjaStronyArabska.Value = False Then

                            If aktualna_strona = StringTable.StringTable.LookupString(49008) Then
                                UR_string_help = StringTable.StringTable.LookupString(112150) + My.Resources.ResourceStrings.txtPB

                            End If

                            If aktualna_strona = StringTable.StringTable.LookupString(49028) Then
                                UR_string_help = StringTable.StringTable.LookupString(112162) + My.Resources.ResourceStrings.txtPB

                            End If

                        End If

                    End If


                    If Form_Glowna.ButtonX_DwustronnyPelnyC.Checked = True Then


                        If Form_ArkuszStronaDefinicja.SB_NumeracjaStronyArabska.Value = True Then
                            UR_string_help = aktualna_strona + StringTable.StringTable.LookupString(40480) + My.Resources.ResourceStrings.txtPC

                        End If


                        If Form_ArkuszStronaDefinicja.SB_NumeracjaStronyArabska.Value = False Then

                            If aktualna_strona = StringTable.StringTable.LookupString(49008) Then
                                UR_string_help = StringTable.StringTable.LookupString(112150) + My.Resources.ResourceStrings.txtPC

                            End If

                            If aktualna_strona = StringTable.StringTable.LookupString(49028) Then
                                UR_string_help = StringTable.StringTable.LookupString(112162) + My.Resources.ResourceStrings.txtPC

                            End If

                        End If

                    End If

                    ' Partial double-sided styles also ignore the page argument. They use lookup
                    ' 112176 or 112192, depending on the numbering switch, followed by the NB or
                    ' NC suffix.
                    If Form_Glowna.ButtonX_DwustronnyNiepelnyB.Checked = True Then

                        If Form_ArkuszStronaDefinicja.SB_NumeracjaStronyArabska.Value = True Then
                            UR_string_help = StringTable.StringTable.LookupString(112176) + My.Resources.ResourceStrings.txtNB

                        End If


                        If Form_ArkuszStronaDefinicja.SB_NumeracjaStronyArabska.Value = False Then

                            UR_string_help = StringTable.StringTable.LookupString(112192) + My.Resources.ResourceStrings.txtNB

                        End If

                    End If


                    If Form_Glowna.ButtonX_DwustronnyNiepelnyC.Checked = True Then

                        If Form_ArkuszStronaDefinicja.SB_NumeracjaStronyArabska.Value = True Then
                            UR_string_help = StringTable.StringTable.LookupString(112176) + My.Resources.ResourceStrings.txtNC

                        End If


                        If Form_ArkuszStronaDefinicja.SB_NumeracjaStronyArabska.Value = False Then

                            UR_string_help = StringTable.StringTable.LookupString(112192) + My.Resources.ResourceStrings.txtNC

                        End If

                    End If

                End If

                ' In single-gripper mode the same five outcomes are chosen from SheetData flags
                ' instead of buttons. Single-sided is tested with = True, and the other flags
                ' directly.
                If ImpositionState.IsGripperSingleMode = True Then


                    If SheetData.SingleSided = True Then


                        If Form_ArkuszStronaDefinicja.SB_NumeracjaStronyArabska.Value = True Then
                            UR_string_help = StringTable.StringTable.LookupString(112138) + My.Resources.ResourceStrings.txtDJ

                        End If


                        If Form_ArkuszStronaDefinicja.SB_NumeracjaStronyArabska.Value = False Then
                            UR_string_help = StringTable.StringTable.LookupString(112150) + My.Resources.ResourceStrings.txtDJ
                        End If

                    End If


                    ' This repeats the full double-sided mapping used for
                    ' ButtonX_DwustronnyPelnyB, with the PB suffix. The Mirrored check below uses
                    ' the PC suffix in the same way.
                    If SheetData.DoubleSided Then

                        If Form_ArkuszStronaDefinicja.SB_NumeracjaStronyArabska.Value = True Then
                            UR_string_help = aktualna_strona + StringTable.StringTable.LookupString(40480) + My.Resources.ResourceStrings.txtPB

                        End If


                        If Form_ArkuszStronaDefinicja.SB_NumeracjaStronyArabska.Value = False Then

                            If aktualna_strona = StringTable.StringTable.LookupString(49008) Then
                                UR_string_help = StringTable.StringTable.LookupString(112150) + My.Resources.ResourceStrings.txtPB

                            End If

                            If aktualna_strona = StringTable.StringTable.LookupString(49028) Then
                                UR_string_help = StringTable.StringTable.LookupString(112162) + My.Resources.ResourceStrings.txtPB

                            End If

                        End If

                    End If


                    If SheetData.Mirrored Then

                        If Form_ArkuszStronaDefinicja.SB_NumeracjaStronyArabska.Value = True Then
                            UR_string_help = aktualna_strona + StringTable.StringTable.LookupString(40480) + My.Resources.ResourceStrings.txtPC

                        End If


                        If Form_ArkuszStronaDefinicja.SB_NumeracjaStronyArabska.Value = False Then

                            If aktualna_strona = StringTable.StringTable.LookupString(49008) Then
                                UR_string_help = StringTable.StringTable.LookupString(112150) + My.Resources.ResourceStrings.txtPC

                            End If

                            If aktualna_strona = StringTable.StringTable.LookupString(49028) Then
                                UR_string_help = StringTable.StringTable.LookupString(112162) + My.Resources.ResourceStrings.txtPC

                            End If

                        End If

                    End If

                    ' These repeat the partial double-sided mapping with the NB and NC suffixes.
                    ' The page argument is not used.
                    If SheetData.PartialDoubleSided Then

                        If Form_ArkuszStronaDefinicja.SB_NumeracjaStronyArabska.Value = True Then
                            UR_string_help = StringTable.StringTable.LookupString(112176) + My.Resources.ResourceStrings.txtNB

                        End If

                        If Form_ArkuszStronaDefinicja.SB_NumeracjaStronyArabska.Value = False Then

                            UR_string_help = StringTable.StringTable.LookupString(112192) + My.Resources.ResourceStrings.txtNB

                        End If

                    End If


                    If SheetData.PartialMirrored Then

                        If Form_ArkuszStronaDefinicja.SB_NumeracjaStronyArabska.Value = True Then
                            UR_string_help = StringTable.StringTable.LookupString(112176) + My.Resources.ResourceStrings.txtNC

                        End If

                        If Form_ArkuszStronaDefinicja.SB_NumeracjaStronyArabska.Value = False Then

                            UR_string_help = StringTable.StringTable.LookupString(112192) + My.Resources.ResourceStrings.txtNC

                        End If

                    End If

                End If

                ' The aktualny_arkusz argument is always placed after the TextBox_Arkusz caption.
                ' The TextBox_Strona caption is then followed by the printing-style text built
                ' above instead of a page number.
                SheetPageText = CType(Form_ArkuszStronaDefinicja.TextBox_Arkusz, TextBox).Text + StringTable.StringTable.LookupString(40474) + aktualny_arkusz + StringTable.StringTable.LookupString(40480) + CType(Form_ArkuszStronaDefinicja.TextBox_Strona, TextBox).Text + StringTable.StringTable.LookupString(40474) + UR_string_help


                SheetPageText = SheetPageText.ToUpper

            End If
        Else
            ' Turning the switch off clears the line whatever tab is active.
            SheetPageText = ""
        End If


    End Sub

End Class
End Namespace
