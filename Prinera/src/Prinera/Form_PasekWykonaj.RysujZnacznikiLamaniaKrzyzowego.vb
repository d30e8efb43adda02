' Decides which marks to place on one side of the sheet and places each one by calling
' Rysuj_ZnacznikLamaniaKrzyzowego with a first argument of 1, 2 or 3. Every call passes
' Znaczniki_Falcowanie.KZFK as the second argument. Imposition.LayoutCalculator.GroupSize picks
' the branch. App.Geometry.ImpositionState.BlankCellText ("PR1" or "PR2") and
' LayoutCalculator.Mode pick the rule set, the start of rskladki picks the "Miki" or "Wla" rules,
' and Form_Glowna.rm_Marki.Symbol compared with BrandB or BrandC picks the side-B variant. Most
' side-B marks are drawn only while the Znaczniki_Falcowanie.sb_ZLKnaObuStronach switch is on, and
' the exceptions are noted inline.
Imports DevComponents.DotNetBar
Imports VB = Microsoft.VisualBasic
Imports DevComponents.DotNetBar.SuperGrid
Imports O2S.Components.PDFView4Net
Namespace Prinera
Partial Public Class Form_PasekWykonaj
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The method returns nothing, and its whole effect is the sequence of
    ''' Rysuj_ZnacznikLamaniaKrzyzowego calls it makes. It compares stronaarkusza with the literals
    ''' "stronaA" and "stronaB", and in the "Wla" rules with a looked-up string. Only the first 3 or
    ''' 4 characters of rskladki matter. VB Left returns the whole string when it is shorter and an
    ''' empty string for Nothing, so a short or Nothing rskladki matches no prefix and draws nothing
    ''' in the branches that test it. Calls run top to bottom, so the order of the If blocks is the
    ''' order of drawing.
    ''' </summary>
    Sub RysujZnacznikiLamaniaKrzyzowego(ByVal stronaarkusza As String, ByVal rskladki As String)

        '-------FALCOWANIE PIONOWE
        Select Case Imposition.LayoutCalculator.GroupSize

            ' For group size 8 the first argument is always 1. The result depends only on
            ' BlankCellText, Mode, the side and the both-sides switch; rskladki and the brand are
            ' never read here. A BlankCellText other than "PR1" or "PR2" draws nothing for this
            ' size.
            Case 8 'V-V
                ' The four modes "K", "L", "A" and "B" each lead to the same single call. Because
                ' these literals are distinct, side A gets at most one mark from this block.
                If App.Geometry.ImpositionState.BlankCellText = "PR2" Then
                    If stronaarkusza = "stronaA" Then
                        If Imposition.LayoutCalculator.Mode = "K" Then
                            Rysuj_ZnacznikLamaniaKrzyzowego(1, Znaczniki_Falcowanie.KZFK)
                        End If
                        If Imposition.LayoutCalculator.Mode = "L" Then
                            Rysuj_ZnacznikLamaniaKrzyzowego(1, Znaczniki_Falcowanie.KZFK)
                        End If
                        If Imposition.LayoutCalculator.Mode = "A" Then
                            Rysuj_ZnacznikLamaniaKrzyzowego(1, Znaczniki_Falcowanie.KZFK)
                        End If
                        If Imposition.LayoutCalculator.Mode = "B" Then
                            Rysuj_ZnacznikLamaniaKrzyzowego(1, Znaczniki_Falcowanie.KZFK)
                        End If

                    End If

                    ' The switch test sits outside the side-A test, so it only gates side B. For
                    ' example, with PR2, Mode "L" and stronaB, the switch off gives no call and
                    ' the switch on gives one call with 1.
                    If Znaczniki_Falcowanie.sb_ZLKnaObuStronach.Value = True Then

                        If stronaarkusza = "stronaB" Then
                            If Imposition.LayoutCalculator.Mode = "K" Then
                                Rysuj_ZnacznikLamaniaKrzyzowego(1, Znaczniki_Falcowanie.KZFK)
                            End If
                            If Imposition.LayoutCalculator.Mode = "L" Then
                                Rysuj_ZnacznikLamaniaKrzyzowego(1, Znaczniki_Falcowanie.KZFK)
                            End If
                            If Imposition.LayoutCalculator.Mode = "A" Then
                                Rysuj_ZnacznikLamaniaKrzyzowego(1, Znaczniki_Falcowanie.KZFK)
                            End If
                            If Imposition.LayoutCalculator.Mode = "B" Then
                                Rysuj_ZnacznikLamaniaKrzyzowego(1, Znaczniki_Falcowanie.KZFK)
                            End If

                        End If

                    End If
                End If

                ' The PR1 set compares Mode with four looked-up strings plus the literal "B", and
                ' every match leads to the same call with 1. These are independent Ifs rather than
                ' ElseIf, so each comparison that holds adds its own call.
                If App.Geometry.ImpositionState.BlankCellText = "PR1" Then
                    If stronaarkusza = "stronaA" Then

                        ' LookupString is called again on each comparison, and the result is
                        ' compared by value with Mode.
                        If Imposition.LayoutCalculator.Mode = StringTable.StringTable.LookupString(76458) Then
                            Rysuj_ZnacznikLamaniaKrzyzowego(1, Znaczniki_Falcowanie.KZFK)
                        End If
                        If Imposition.LayoutCalculator.Mode = StringTable.StringTable.LookupString(76476) Then
                            Rysuj_ZnacznikLamaniaKrzyzowego(1, Znaczniki_Falcowanie.KZFK)
                        End If
                        If Imposition.LayoutCalculator.Mode = StringTable.StringTable.LookupString(76494) Then
                            Rysuj_ZnacznikLamaniaKrzyzowego(1, Znaczniki_Falcowanie.KZFK)
                        End If
                        If Imposition.LayoutCalculator.Mode = StringTable.StringTable.LookupString(76512) Then
                            Rysuj_ZnacznikLamaniaKrzyzowego(1, Znaczniki_Falcowanie.KZFK)
                        End If
                        If Imposition.LayoutCalculator.Mode = "B" Then
                            Rysuj_ZnacznikLamaniaKrzyzowego(1, Znaczniki_Falcowanie.KZFK)
                        End If
                    End If

                    ' Side B under PR1 follows the same gating as under PR2: the switch must be
                    ' on, and the same mode list is repeated.
                    If Znaczniki_Falcowanie.sb_ZLKnaObuStronach.Value = True Then

                        If stronaarkusza = "stronaB" Then
                            If Imposition.LayoutCalculator.Mode = StringTable.StringTable.LookupString(76458) Then
                                Rysuj_ZnacznikLamaniaKrzyzowego(1, Znaczniki_Falcowanie.KZFK)
                            End If
                            If Imposition.LayoutCalculator.Mode = StringTable.StringTable.LookupString(76476) Then
                                Rysuj_ZnacznikLamaniaKrzyzowego(1, Znaczniki_Falcowanie.KZFK)
                            End If
                            If Imposition.LayoutCalculator.Mode = StringTable.StringTable.LookupString(76494) Then
                                Rysuj_ZnacznikLamaniaKrzyzowego(1, Znaczniki_Falcowanie.KZFK)
                            End If
                            If Imposition.LayoutCalculator.Mode = StringTable.StringTable.LookupString(76512) Then
                                Rysuj_ZnacznikLamaniaKrzyzowego(1, Znaczniki_Falcowanie.KZFK)
                            End If
                            If Imposition.LayoutCalculator.Mode = "B" Then
                                Rysuj_ZnacznikLamaniaKrzyzowego(1, Znaczniki_Falcowanie.KZFK)
                            End If
                        End If

                    End If

                End If

            ' Case 12 never reads BlankCellText, so the same rules apply whatever its value.
            ' Nothing is drawn unless the first four characters of rskladki equal looked-up string
            ' 76638.
            Case 12 ' VXV

                If stronaarkusza = "stronaA" Then

                    ' Side-A mapping from Mode to the first argument: 76062 gives 2, 76088 gives
                    ' 1, 76650 gives 2, 76702 gives 1 and 76676 gives 2. The modes alternate
                    ' between 2 and 1.
                    If Microsoft.VisualBasic.Left(rskladki, 4) = StringTable.StringTable.LookupString(76638) Then

                        If Imposition.LayoutCalculator.Mode = StringTable.StringTable.LookupString(76062) Then
                            Rysuj_ZnacznikLamaniaKrzyzowego(2, Znaczniki_Falcowanie.KZFK)
                        End If
                        If Imposition.LayoutCalculator.Mode = StringTable.StringTable.LookupString(76088) Then
                            Rysuj_ZnacznikLamaniaKrzyzowego(1, Znaczniki_Falcowanie.KZFK)
                        End If
                        If Imposition.LayoutCalculator.Mode = StringTable.StringTable.LookupString(76650) Then
                            Rysuj_ZnacznikLamaniaKrzyzowego(2, Znaczniki_Falcowanie.KZFK)
                        End If
                        If Imposition.LayoutCalculator.Mode = StringTable.StringTable.LookupString(76702) Then
                            Rysuj_ZnacznikLamaniaKrzyzowego(1, Znaczniki_Falcowanie.KZFK)
                        End If
                        If Imposition.LayoutCalculator.Mode = StringTable.StringTable.LookupString(76676) Then
                            Rysuj_ZnacznikLamaniaKrzyzowego(2, Znaczniki_Falcowanie.KZFK)
                        End If

                    End If

                End If

                ' Side B needs the switch on and the same rskladki prefix, and it also needs a
                ' matching brand below.
                If Znaczniki_Falcowanie.sb_ZLKnaObuStronach.Value = True Then

                    If stronaarkusza = "stronaB" Then

                        If Microsoft.VisualBasic.Left(rskladki, 4) = StringTable.StringTable.LookupString(76638) Then

                            ' For BrandB every side-B value swaps 1 and 2 against side A. For
                            ' example, with Mode equal to 76062, side A gets 2 while side B under
                            ' BrandB gets 1.
                            If Form_Glowna.rm_Marki.Symbol = Form_Glowna.BrandB.Symbol Then
                                If Imposition.LayoutCalculator.Mode = StringTable.StringTable.LookupString(76062) Then
                                    Rysuj_ZnacznikLamaniaKrzyzowego(1, Znaczniki_Falcowanie.KZFK)
                                End If
                                If Imposition.LayoutCalculator.Mode = StringTable.StringTable.LookupString(76088) Then
                                    Rysuj_ZnacznikLamaniaKrzyzowego(2, Znaczniki_Falcowanie.KZFK)
                                End If
                                If Imposition.LayoutCalculator.Mode = StringTable.StringTable.LookupString(76650) Then
                                    Rysuj_ZnacznikLamaniaKrzyzowego(1, Znaczniki_Falcowanie.KZFK)
                                End If
                                If Imposition.LayoutCalculator.Mode = StringTable.StringTable.LookupString(76702) Then
                                    Rysuj_ZnacznikLamaniaKrzyzowego(2, Znaczniki_Falcowanie.KZFK)
                                End If
                                If Imposition.LayoutCalculator.Mode = StringTable.StringTable.LookupString(76676) Then
                                    Rysuj_ZnacznikLamaniaKrzyzowego(1, Znaczniki_Falcowanie.KZFK)
                                End If
                            End If

                            ' For BrandC, side B repeats the side-A mapping exactly, so Mode 76062
                            ' gives 2 on both sides. A brand symbol matching neither BrandB nor
                            ' BrandC draws nothing on side B, even with the switch on.
                            If Form_Glowna.rm_Marki.Symbol = Form_Glowna.BrandC.Symbol Then
                                If Imposition.LayoutCalculator.Mode = StringTable.StringTable.LookupString(76062) Then
                                    Rysuj_ZnacznikLamaniaKrzyzowego(2, Znaczniki_Falcowanie.KZFK)
                                End If
                                If Imposition.LayoutCalculator.Mode = StringTable.StringTable.LookupString(76088) Then
                                    Rysuj_ZnacznikLamaniaKrzyzowego(1, Znaczniki_Falcowanie.KZFK)
                                End If
                                If Imposition.LayoutCalculator.Mode = StringTable.StringTable.LookupString(76650) Then
                                    Rysuj_ZnacznikLamaniaKrzyzowego(2, Znaczniki_Falcowanie.KZFK)
                                End If
                                If Imposition.LayoutCalculator.Mode = StringTable.StringTable.LookupString(76702) Then
                                    Rysuj_ZnacznikLamaniaKrzyzowego(1, Znaczniki_Falcowanie.KZFK)
                                End If
                                If Imposition.LayoutCalculator.Mode = StringTable.StringTable.LookupString(76676) Then
                                    Rysuj_ZnacznikLamaniaKrzyzowego(2, Znaczniki_Falcowanie.KZFK)
                                End If
                            End If

                        End If

                    End If

                End If

            ' The label block is reached only through this jump, because the Exit Sub after End
            ' Select stands in front of it.
            Case 16
                GoTo przejsccia

        End Select
        ' This Exit Sub keeps cases 8 and 12, and any unmatched group size, from running on into
        ' the group-16 code below the label.
        Exit Sub

' The group-16 rules form two top-level blocks, PR2 and PR1. Inside each one, Mode is compared
' with a separate set of looked-up strings, and each mode carries a "Miki" rule set and a "Wla"
' rule. A Mode matching none of them, or a rskladki starting with neither prefix, draws nothing.
przejsccia:
        If App.Geometry.ImpositionState.BlankCellText = "PR2" Then
            '----------------------------------------
            If Imposition.LayoutCalculator.Mode = StringTable.StringTable.LookupString(76728) Then

                ' Under the "Miki" rules, side-A calls run whatever the switch is set to, while
                ' side-B calls need the switch and, in this mode, a matching brand.
                If Microsoft.VisualBasic.Left(rskladki, 4) = "Miki" Then

                    ' Two separate Ifs test the same side, so stronaA receives two calls in this
                    ' order: 2, then 3.
                    If stronaarkusza = "stronaA" Then
                        Rysuj_ZnacznikLamaniaKrzyzowego(2, Znaczniki_Falcowanie.KZFK)
                    End If
                    If stronaarkusza = "stronaA" Then
                        Rysuj_ZnacznikLamaniaKrzyzowego(3, Znaczniki_Falcowanie.KZFK)
                    End If

                    If Znaczniki_Falcowanie.sb_ZLKnaObuStronach.Value = True Then

                        ' BrandB replaces 3 with 1 and keeps 2 against side A, and BrandC repeats
                        ' side A. Worked case for this mode with stronaB and the switch on: BrandB
                        ' gives calls 2 then 1, and BrandC gives 2 then 3.
                        If Form_Glowna.rm_Marki.Symbol = Form_Glowna.BrandB.Symbol Then
                            If stronaarkusza = "stronaB" Then
                                Rysuj_ZnacznikLamaniaKrzyzowego(2, Znaczniki_Falcowanie.KZFK)
                            End If
                            If stronaarkusza = "stronaB" Then
                                Rysuj_ZnacznikLamaniaKrzyzowego(1, Znaczniki_Falcowanie.KZFK)
                            End If
                        End If

                        If Form_Glowna.rm_Marki.Symbol = Form_Glowna.BrandC.Symbol Then
                            If stronaarkusza = "stronaB" Then
                                Rysuj_ZnacznikLamaniaKrzyzowego(2, Znaczniki_Falcowanie.KZFK)
                            End If
                            If stronaarkusza = "stronaB" Then
                                Rysuj_ZnacznikLamaniaKrzyzowego(3, Znaczniki_Falcowanie.KZFK)
                            End If
                        End If

                    End If

                End If

                ' The "Wla" rule ignores both the switch and the brand. It compares the side with
                ' looked-up string 77364 instead of a literal. VB And evaluates both operands,
                ' which is harmless here since both are plain comparisons. A rskladki starting
                ' with "Wla" cannot also start with "Miki", so for a given rskladki only one of
                ' the two rule sets applies.
                If Microsoft.VisualBasic.Left(rskladki, 3) = "Wla" _
                    And stronaarkusza = StringTable.StringTable.LookupString(77364) Then

                    Rysuj_ZnacznikLamaniaKrzyzowego(3, Znaczniki_Falcowanie.KZFK)

                End If

            End If

            ' In this mode side A gets 2 then 1. Side B gets 2 then 3 under BrandB, the same
            ' 1-for-3 swap, and 2 then 1 under BrandC. "Wla" gives 1.
            If Imposition.LayoutCalculator.Mode = StringTable.StringTable.LookupString(76754) Then

                If Microsoft.VisualBasic.Left(rskladki, 4) = "Miki" Then

                    If stronaarkusza = "stronaA" Then
                        Rysuj_ZnacznikLamaniaKrzyzowego(2, Znaczniki_Falcowanie.KZFK)
                    End If
                    If stronaarkusza = "stronaA" Then
                        Rysuj_ZnacznikLamaniaKrzyzowego(1, Znaczniki_Falcowanie.KZFK)
                    End If

                    If Znaczniki_Falcowanie.sb_ZLKnaObuStronach.Value = True Then

                        If Form_Glowna.rm_Marki.Symbol = Form_Glowna.BrandB.Symbol Then
                            If stronaarkusza = "stronaB" Then
                                Rysuj_ZnacznikLamaniaKrzyzowego(2, Znaczniki_Falcowanie.KZFK)
                            End If
                            If stronaarkusza = "stronaB" Then
                                Rysuj_ZnacznikLamaniaKrzyzowego(3, Znaczniki_Falcowanie.KZFK)
                            End If
                        End If

                        If Form_Glowna.rm_Marki.Symbol = Form_Glowna.BrandC.Symbol Then
                            If stronaarkusza = "stronaB" Then
                                Rysuj_ZnacznikLamaniaKrzyzowego(2, Znaczniki_Falcowanie.KZFK)
                            End If
                            If stronaarkusza = "stronaB" Then
                                Rysuj_ZnacznikLamaniaKrzyzowego(1, Znaczniki_Falcowanie.KZFK)
                            End If
                        End If

                    End If

                End If

                If Microsoft.VisualBasic.Left(rskladki, 3) = "Wla" _
                    And stronaarkusza = StringTable.StringTable.LookupString(77364) Then

                    Rysuj_ZnacznikLamaniaKrzyzowego(1, Znaczniki_Falcowanie.KZFK)

                End If
            End If

            ' In this mode "Miki" gives all three values, in order 1, 2, 3, on side A. Side B gets
            ' the same three when the switch is on, and the brand is not read. "Wla" gives 3.
            If Imposition.LayoutCalculator.Mode = StringTable.StringTable.LookupString(76780) Then

                If Microsoft.VisualBasic.Left(rskladki, 4) = "Miki" Then

                    If stronaarkusza = "stronaA" Then
                        Rysuj_ZnacznikLamaniaKrzyzowego(1, Znaczniki_Falcowanie.KZFK)
                    End If
                    If stronaarkusza = "stronaA" Then
                        Rysuj_ZnacznikLamaniaKrzyzowego(2, Znaczniki_Falcowanie.KZFK)
                    End If
                    If stronaarkusza = "stronaA" Then
                        Rysuj_ZnacznikLamaniaKrzyzowego(3, Znaczniki_Falcowanie.KZFK)
                    End If

                    If Znaczniki_Falcowanie.sb_ZLKnaObuStronach.Value = True Then

                        If stronaarkusza = "stronaB" Then
                            Rysuj_ZnacznikLamaniaKrzyzowego(1, Znaczniki_Falcowanie.KZFK)
                        End If
                        If stronaarkusza = "stronaB" Then
                            Rysuj_ZnacznikLamaniaKrzyzowego(2, Znaczniki_Falcowanie.KZFK)
                        End If
                        If stronaarkusza = "stronaB" Then
                            Rysuj_ZnacznikLamaniaKrzyzowego(3, Znaczniki_Falcowanie.KZFK)
                        End If

                    End If

                End If

                If Microsoft.VisualBasic.Left(rskladki, 3) = "Wla" _
                    And stronaarkusza = StringTable.StringTable.LookupString(77364) Then

                    Rysuj_ZnacznikLamaniaKrzyzowego(3, Znaczniki_Falcowanie.KZFK)

                End If
            End If

            ' The "Miki" calls are identical to the previous mode, and the only difference is that
            ' "Wla" gives 1 instead of 3.
            If Imposition.LayoutCalculator.Mode = StringTable.StringTable.LookupString(76806) Then


                If Microsoft.VisualBasic.Left(rskladki, 4) = "Miki" Then

                    If stronaarkusza = "stronaA" Then
                        Rysuj_ZnacznikLamaniaKrzyzowego(1, Znaczniki_Falcowanie.KZFK)
                    End If
                    If stronaarkusza = "stronaA" Then
                        Rysuj_ZnacznikLamaniaKrzyzowego(2, Znaczniki_Falcowanie.KZFK)
                    End If
                    If stronaarkusza = "stronaA" Then
                        Rysuj_ZnacznikLamaniaKrzyzowego(3, Znaczniki_Falcowanie.KZFK)
                    End If

                    If Znaczniki_Falcowanie.sb_ZLKnaObuStronach.Value = True Then
                        If stronaarkusza = "stronaB" Then
                            Rysuj_ZnacznikLamaniaKrzyzowego(1, Znaczniki_Falcowanie.KZFK)
                        End If
                        If stronaarkusza = "stronaB" Then
                            Rysuj_ZnacznikLamaniaKrzyzowego(2, Znaczniki_Falcowanie.KZFK)
                        End If
                        If stronaarkusza = "stronaB" Then
                            Rysuj_ZnacznikLamaniaKrzyzowego(3, Znaczniki_Falcowanie.KZFK)
                        End If
                    End If


                End If

                If Microsoft.VisualBasic.Left(rskladki, 3) = "Wla" _
                    And stronaarkusza = StringTable.StringTable.LookupString(77364) Then

                    Rysuj_ZnacznikLamaniaKrzyzowego(1, Znaczniki_Falcowanie.KZFK)

                End If
            End If


            ' This mode repeats the first PR2 mode in every call: side A 2 then 3, BrandB 2 then
            ' 1, BrandC 2 then 3, and "Wla" 3.
            If Imposition.LayoutCalculator.Mode = StringTable.StringTable.LookupString(76832) Then

                If Microsoft.VisualBasic.Left(rskladki, 4) = "Miki" Then

                    If stronaarkusza = "stronaA" Then
                        Rysuj_ZnacznikLamaniaKrzyzowego(2, Znaczniki_Falcowanie.KZFK)
                    End If
                    If stronaarkusza = "stronaA" Then
                        Rysuj_ZnacznikLamaniaKrzyzowego(3, Znaczniki_Falcowanie.KZFK)
                    End If

                    If Znaczniki_Falcowanie.sb_ZLKnaObuStronach.Value = True Then

                        If Form_Glowna.rm_Marki.Symbol = Form_Glowna.BrandB.Symbol Then
                            If stronaarkusza = "stronaB" Then
                                Rysuj_ZnacznikLamaniaKrzyzowego(2, Znaczniki_Falcowanie.KZFK)
                            End If
                            If stronaarkusza = "stronaB" Then
                                Rysuj_ZnacznikLamaniaKrzyzowego(1, Znaczniki_Falcowanie.KZFK)
                            End If
                        End If

                        If Form_Glowna.rm_Marki.Symbol = Form_Glowna.BrandC.Symbol Then
                            If stronaarkusza = "stronaB" Then
                                Rysuj_ZnacznikLamaniaKrzyzowego(2, Znaczniki_Falcowanie.KZFK)
                            End If
                            If stronaarkusza = "stronaB" Then
                                Rysuj_ZnacznikLamaniaKrzyzowego(3, Znaczniki_Falcowanie.KZFK)
                            End If
                        End If

                    End If

                End If

                If Microsoft.VisualBasic.Left(rskladki, 3) = "Wla" _
                    And stronaarkusza = StringTable.StringTable.LookupString(77364) Then

                    Rysuj_ZnacznikLamaniaKrzyzowego(3, Znaczniki_Falcowanie.KZFK)

                End If
            End If


            ' Two modes share one "Miki" rule set here, and the "Wla" value is chosen by the inner
            ' mode tests further down.
            If Imposition.LayoutCalculator.Mode = StringTable.StringTable.LookupString(76858) Or Imposition.LayoutCalculator.Mode = StringTable.StringTable.LookupString(77024) Then

                If Microsoft.VisualBasic.Left(rskladki, 4) = "Miki" Then

                    If stronaarkusza = "stronaA" Then
                        Rysuj_ZnacznikLamaniaKrzyzowego(1, Znaczniki_Falcowanie.KZFK)
                    End If
                    If stronaarkusza = "stronaA" Then
                        Rysuj_ZnacznikLamaniaKrzyzowego(2, Znaczniki_Falcowanie.KZFK)
                    End If

                    If Znaczniki_Falcowanie.sb_ZLKnaObuStronach.Value = True Then

                        ' Against side A's 1 then 2, BrandB gives 3 then 2, which swaps 1 for 3
                        ' while keeping 2. BrandC gives 1 then 2, the same as side A.
                        If Form_Glowna.rm_Marki.Symbol = Form_Glowna.BrandB.Symbol Then
                            If stronaarkusza = "stronaB" Then
                                Rysuj_ZnacznikLamaniaKrzyzowego(3, Znaczniki_Falcowanie.KZFK)
                            End If
                            If stronaarkusza = "stronaB" Then
                                Rysuj_ZnacznikLamaniaKrzyzowego(2, Znaczniki_Falcowanie.KZFK)
                            End If
                        End If

                        If Form_Glowna.rm_Marki.Symbol = Form_Glowna.BrandC.Symbol Then
                            If stronaarkusza = "stronaB" Then
                                Rysuj_ZnacznikLamaniaKrzyzowego(1, Znaczniki_Falcowanie.KZFK)
                            End If
                            If stronaarkusza = "stronaB" Then
                                Rysuj_ZnacznikLamaniaKrzyzowego(2, Znaczniki_Falcowanie.KZFK)
                            End If
                        End If

                    End If

                End If

                ' The mode test is repeated so that "Wla" gives 1 for mode 76858 and 3 for mode
                ' 77024, even though their "Miki" calls are identical.
                If Imposition.LayoutCalculator.Mode = StringTable.StringTable.LookupString(76858) Then
                    If Microsoft.VisualBasic.Left(rskladki, 3) = "Wla" _
                        And stronaarkusza = StringTable.StringTable.LookupString(77364) Then

                        Rysuj_ZnacznikLamaniaKrzyzowego(1, Znaczniki_Falcowanie.KZFK)

                    End If
                End If

                If Imposition.LayoutCalculator.Mode = StringTable.StringTable.LookupString(77024) Then
                    If Microsoft.VisualBasic.Left(rskladki, 3) = "Wla" _
                        And stronaarkusza = StringTable.StringTable.LookupString(77364) Then

                        Rysuj_ZnacznikLamaniaKrzyzowego(3, Znaczniki_Falcowanie.KZFK)

                    End If
                End If
            End If

            ' As with mode 76780, "Miki" gives 1, 2, 3 on side A, and on side B when the switch is
            ' on, regardless of brand. "Wla" gives 3.
            If Imposition.LayoutCalculator.Mode = StringTable.StringTable.LookupString(76884) Then

                If Microsoft.VisualBasic.Left(rskladki, 4) = "Miki" Then

                    If stronaarkusza = "stronaA" Then
                        Rysuj_ZnacznikLamaniaKrzyzowego(1, Znaczniki_Falcowanie.KZFK)
                    End If
                    If stronaarkusza = "stronaA" Then
                        Rysuj_ZnacznikLamaniaKrzyzowego(2, Znaczniki_Falcowanie.KZFK)
                    End If
                    If stronaarkusza = "stronaA" Then
                        Rysuj_ZnacznikLamaniaKrzyzowego(3, Znaczniki_Falcowanie.KZFK)
                    End If

                    If Znaczniki_Falcowanie.sb_ZLKnaObuStronach.Value = True Then

                        If stronaarkusza = "stronaB" Then
                            Rysuj_ZnacznikLamaniaKrzyzowego(1, Znaczniki_Falcowanie.KZFK)
                        End If
                        If stronaarkusza = "stronaB" Then
                            Rysuj_ZnacznikLamaniaKrzyzowego(2, Znaczniki_Falcowanie.KZFK)
                        End If
                        If stronaarkusza = "stronaB" Then
                            Rysuj_ZnacznikLamaniaKrzyzowego(3, Znaczniki_Falcowanie.KZFK)
                        End If

                    End If

                End If

                If Microsoft.VisualBasic.Left(rskladki, 3) = "Wla" _
                    And stronaarkusza = StringTable.StringTable.LookupString(77364) Then

                    Rysuj_ZnacznikLamaniaKrzyzowego(3, Znaczniki_Falcowanie.KZFK)

                End If
            End If

            ' The "Miki" calls are the same as the previous mode, and "Wla" gives 1 here.
            If Imposition.LayoutCalculator.Mode = StringTable.StringTable.LookupString(76910) Then

                If Microsoft.VisualBasic.Left(rskladki, 4) = "Miki" Then

                    If stronaarkusza = "stronaA" Then
                        Rysuj_ZnacznikLamaniaKrzyzowego(1, Znaczniki_Falcowanie.KZFK)
                    End If
                    If stronaarkusza = "stronaA" Then
                        Rysuj_ZnacznikLamaniaKrzyzowego(2, Znaczniki_Falcowanie.KZFK)
                    End If
                    If stronaarkusza = "stronaA" Then
                        Rysuj_ZnacznikLamaniaKrzyzowego(3, Znaczniki_Falcowanie.KZFK)
                    End If

                    If Znaczniki_Falcowanie.sb_ZLKnaObuStronach.Value = True Then

                        If stronaarkusza = "stronaB" Then
                            Rysuj_ZnacznikLamaniaKrzyzowego(1, Znaczniki_Falcowanie.KZFK)
                        End If
                        If stronaarkusza = "stronaB" Then
                            Rysuj_ZnacznikLamaniaKrzyzowego(2, Znaczniki_Falcowanie.KZFK)
                        End If
                        If stronaarkusza = "stronaB" Then
                            Rysuj_ZnacznikLamaniaKrzyzowego(3, Znaczniki_Falcowanie.KZFK)
                        End If

                    End If

                End If

                If Microsoft.VisualBasic.Left(rskladki, 3) = "Wla" _
                    And stronaarkusza = StringTable.StringTable.LookupString(77364) Then

                    Rysuj_ZnacznikLamaniaKrzyzowego(1, Znaczniki_Falcowanie.KZFK)

                End If
            End If

            ' Only one "Miki" mark per side in this mode. Side A gets 3, and side B gets 1 under
            ' BrandB or 3 under BrandC. "Wla" gives 1.
            If Imposition.LayoutCalculator.Mode = StringTable.StringTable.LookupString(76998) Then

                If Microsoft.VisualBasic.Left(rskladki, 4) = "Miki" Then

                    If stronaarkusza = "stronaA" Then
                        Rysuj_ZnacznikLamaniaKrzyzowego(3, Znaczniki_Falcowanie.KZFK)
                    End If

                    If Znaczniki_Falcowanie.sb_ZLKnaObuStronach.Value = True Then

                        If Form_Glowna.rm_Marki.Symbol = Form_Glowna.BrandB.Symbol Then
                            If stronaarkusza = "stronaB" Then
                                Rysuj_ZnacznikLamaniaKrzyzowego(1, Znaczniki_Falcowanie.KZFK)
                            End If
                        End If

                        If Form_Glowna.rm_Marki.Symbol = Form_Glowna.BrandC.Symbol Then
                            If stronaarkusza = "stronaB" Then
                                Rysuj_ZnacznikLamaniaKrzyzowego(3, Znaczniki_Falcowanie.KZFK)
                            End If
                        End If

                    End If

                End If

                If Microsoft.VisualBasic.Left(rskladki, 3) = "Wla" _
                    And stronaarkusza = StringTable.StringTable.LookupString(77364) Then

                    Rysuj_ZnacznikLamaniaKrzyzowego(1, Znaczniki_Falcowanie.KZFK)

                End If
            End If


        End If


        ' This is the PR1 counterpart of the block above, with its own set of looked-up mode
        ' strings. It uses the same pattern: "Miki" side A is unconditional, side B needs the
        ' switch, BrandB swaps 1 and 3 against side A, and BrandC repeats side A.
        If App.Geometry.ImpositionState.BlankCellText = "PR1" Then
            '----------------------------------------
            If Imposition.LayoutCalculator.Mode = StringTable.StringTable.LookupString(77050) Then

                ' Side A gets 1 then 2. Side B gets 3 then 2 under BrandB, or 1 then 2 under
                ' BrandC.
                If Microsoft.VisualBasic.Left(rskladki, 4) = "Miki" Then

                    If stronaarkusza = "stronaA" Then
                        Rysuj_ZnacznikLamaniaKrzyzowego(1, Znaczniki_Falcowanie.KZFK)
                    End If
                    If stronaarkusza = "stronaA" Then
                        Rysuj_ZnacznikLamaniaKrzyzowego(2, Znaczniki_Falcowanie.KZFK)
                    End If

                    If Znaczniki_Falcowanie.sb_ZLKnaObuStronach.Value = True Then

                        If Form_Glowna.rm_Marki.Symbol = Form_Glowna.BrandB.Symbol Then
                            If stronaarkusza = "stronaB" Then
                                Rysuj_ZnacznikLamaniaKrzyzowego(3, Znaczniki_Falcowanie.KZFK)
                            End If
                            If stronaarkusza = "stronaB" Then
                                Rysuj_ZnacznikLamaniaKrzyzowego(2, Znaczniki_Falcowanie.KZFK)
                            End If
                        End If

                        If Form_Glowna.rm_Marki.Symbol = Form_Glowna.BrandC.Symbol Then
                            If stronaarkusza = "stronaB" Then
                                Rysuj_ZnacznikLamaniaKrzyzowego(1, Znaczniki_Falcowanie.KZFK)
                            End If
                            If stronaarkusza = "stronaB" Then
                                Rysuj_ZnacznikLamaniaKrzyzowego(2, Znaczniki_Falcowanie.KZFK)
                            End If
                        End If

                    End If

                End If

                ' For this mode "Wla" gives 1, with no switch or brand condition.
                If Microsoft.VisualBasic.Left(rskladki, 3) = "Wla" _
                    And stronaarkusza = StringTable.StringTable.LookupString(77364) Then

                    Rysuj_ZnacznikLamaniaKrzyzowego(1, Znaczniki_Falcowanie.KZFK)

                End If
            End If

            ' Side A gets 2 then 3. Side B gets 2 then 1 under BrandB, or 2 then 3 under BrandC.
            If Imposition.LayoutCalculator.Mode = StringTable.StringTable.LookupString(77076) Then

                If Microsoft.VisualBasic.Left(rskladki, 4) = "Miki" Then

                    If stronaarkusza = "stronaA" Then
                        Rysuj_ZnacznikLamaniaKrzyzowego(2, Znaczniki_Falcowanie.KZFK)
                    End If
                    If stronaarkusza = "stronaA" Then
                        Rysuj_ZnacznikLamaniaKrzyzowego(3, Znaczniki_Falcowanie.KZFK)
                    End If

                    If Znaczniki_Falcowanie.sb_ZLKnaObuStronach.Value = True Then

                        If Form_Glowna.rm_Marki.Symbol = Form_Glowna.BrandB.Symbol Then
                            If stronaarkusza = "stronaB" Then
                                Rysuj_ZnacznikLamaniaKrzyzowego(2, Znaczniki_Falcowanie.KZFK)
                            End If
                            If stronaarkusza = "stronaB" Then
                                Rysuj_ZnacznikLamaniaKrzyzowego(1, Znaczniki_Falcowanie.KZFK)
                            End If
                        End If

                        If Form_Glowna.rm_Marki.Symbol = Form_Glowna.BrandC.Symbol Then
                            If stronaarkusza = "stronaB" Then
                                Rysuj_ZnacznikLamaniaKrzyzowego(2, Znaczniki_Falcowanie.KZFK)
                            End If
                            If stronaarkusza = "stronaB" Then
                                Rysuj_ZnacznikLamaniaKrzyzowego(3, Znaczniki_Falcowanie.KZFK)
                            End If
                        End If

                    End If

                End If

                ' "Wla" gives 3 for this mode.
                If Microsoft.VisualBasic.Left(rskladki, 3) = "Wla" _
                    And stronaarkusza = StringTable.StringTable.LookupString(77364) Then

                    Rysuj_ZnacznikLamaniaKrzyzowego(3, Znaczniki_Falcowanie.KZFK)

                End If
            End If

            ' Every call matches the previous mode, including "Wla" giving 3, so two looked-up
            ' modes behave the same.
            If Imposition.LayoutCalculator.Mode = StringTable.StringTable.LookupString(77102) Then

                If Microsoft.VisualBasic.Left(rskladki, 4) = "Miki" Then

                    If stronaarkusza = "stronaA" Then
                        Rysuj_ZnacznikLamaniaKrzyzowego(2, Znaczniki_Falcowanie.KZFK)
                    End If
                    If stronaarkusza = "stronaA" Then
                        Rysuj_ZnacznikLamaniaKrzyzowego(3, Znaczniki_Falcowanie.KZFK)
                    End If

                    If Znaczniki_Falcowanie.sb_ZLKnaObuStronach.Value = True Then

                        If Form_Glowna.rm_Marki.Symbol = Form_Glowna.BrandB.Symbol Then
                            If stronaarkusza = "stronaB" Then
                                Rysuj_ZnacznikLamaniaKrzyzowego(2, Znaczniki_Falcowanie.KZFK)
                            End If
                            If stronaarkusza = "stronaB" Then
                                Rysuj_ZnacznikLamaniaKrzyzowego(1, Znaczniki_Falcowanie.KZFK)
                            End If
                        End If

                        If Form_Glowna.rm_Marki.Symbol = Form_Glowna.BrandC.Symbol Then
                            If stronaarkusza = "stronaB" Then
                                Rysuj_ZnacznikLamaniaKrzyzowego(2, Znaczniki_Falcowanie.KZFK)
                            End If
                            If stronaarkusza = "stronaB" Then
                                Rysuj_ZnacznikLamaniaKrzyzowego(3, Znaczniki_Falcowanie.KZFK)
                            End If
                        End If

                    End If

                End If

                ' "Wla" gives 3, the same as mode 77076.
                If Microsoft.VisualBasic.Left(rskladki, 3) = "Wla" _
                    And stronaarkusza = StringTable.StringTable.LookupString(77364) Then

                    Rysuj_ZnacznikLamaniaKrzyzowego(3, Znaczniki_Falcowanie.KZFK)

                End If
            End If

            ' The calls mirror mode 77050: side A 1 then 2, BrandB 3 then 2, BrandC 1 then 2.
            If Imposition.LayoutCalculator.Mode = StringTable.StringTable.LookupString(77128) Then

                If Microsoft.VisualBasic.Left(rskladki, 4) = "Miki" Then

                    If stronaarkusza = "stronaA" Then
                        Rysuj_ZnacznikLamaniaKrzyzowego(1, Znaczniki_Falcowanie.KZFK)
                    End If
                    If stronaarkusza = "stronaA" Then
                        Rysuj_ZnacznikLamaniaKrzyzowego(2, Znaczniki_Falcowanie.KZFK)
                    End If

                    If Znaczniki_Falcowanie.sb_ZLKnaObuStronach.Value = True Then

                        If Form_Glowna.rm_Marki.Symbol = Form_Glowna.BrandB.Symbol Then
                            If stronaarkusza = "stronaB" Then
                                Rysuj_ZnacznikLamaniaKrzyzowego(3, Znaczniki_Falcowanie.KZFK)
                            End If
                            If stronaarkusza = "stronaB" Then
                                Rysuj_ZnacznikLamaniaKrzyzowego(2, Znaczniki_Falcowanie.KZFK)
                            End If
                        End If

                        If Form_Glowna.rm_Marki.Symbol = Form_Glowna.BrandC.Symbol Then
                            If stronaarkusza = "stronaB" Then
                                Rysuj_ZnacznikLamaniaKrzyzowego(1, Znaczniki_Falcowanie.KZFK)
                            End If
                            If stronaarkusza = "stronaB" Then
                                Rysuj_ZnacznikLamaniaKrzyzowego(2, Znaczniki_Falcowanie.KZFK)
                            End If
                        End If

                    End If

                End If

                ' "Wla" gives 1 for this mode, the same as mode 77050.
                If Microsoft.VisualBasic.Left(rskladki, 3) = "Wla" _
                    And stronaarkusza = StringTable.StringTable.LookupString(77364) Then

                    Rysuj_ZnacznikLamaniaKrzyzowego(1, Znaczniki_Falcowanie.KZFK)

                End If
            End If

            ' This mode ignores the brand and splits the three values across the two sides. With
            ' the switch off, stronaA gets 1 then 3 and stronaB gets 2. With the switch on,
            ' stronaA gets 1, 3, 2 and stronaB gets 2, 3, 1.
            If Imposition.LayoutCalculator.Mode = StringTable.StringTable.LookupString(77154) Then

                If Microsoft.VisualBasic.Left(rskladki, 4) = "Miki" Then

                    If stronaarkusza = "stronaA" Then
                        Rysuj_ZnacznikLamaniaKrzyzowego(1, Znaczniki_Falcowanie.KZFK)
                    End If
                    If stronaarkusza = "stronaA" Then
                        Rysuj_ZnacznikLamaniaKrzyzowego(3, Znaczniki_Falcowanie.KZFK)
                    End If
                    ' This side-B call sits outside the switch test, so side B gets the value 2
                    ' even when the switch is off.
                    If stronaarkusza = "stronaB" Then
                        Rysuj_ZnacznikLamaniaKrzyzowego(2, Znaczniki_Falcowanie.KZFK)
                    End If

                    ' Inside the switch block, side B gains 3 and 1, and side A also gains a
                    ' further call.
                    If Znaczniki_Falcowanie.sb_ZLKnaObuStronach.Value = True Then

                        If stronaarkusza = "stronaB" Then
                            Rysuj_ZnacznikLamaniaKrzyzowego(3, Znaczniki_Falcowanie.KZFK)
                        End If
                        If stronaarkusza = "stronaB" Then
                            Rysuj_ZnacznikLamaniaKrzyzowego(1, Znaczniki_Falcowanie.KZFK)
                        End If
                        ' Side A gets 2 only when the switch is on, so here the switch changes
                        ' side A as well as side B.
                        If stronaarkusza = "stronaA" Then
                            Rysuj_ZnacznikLamaniaKrzyzowego(2, Znaczniki_Falcowanie.KZFK)
                        End If

                    End If

                End If

                ' "Wla" gives 3 for this mode.
                If Microsoft.VisualBasic.Left(rskladki, 3) = "Wla" _
                    And stronaarkusza = StringTable.StringTable.LookupString(77364) Then

                    Rysuj_ZnacznikLamaniaKrzyzowego(3, Znaczniki_Falcowanie.KZFK)

                End If
            End If

            ' Every call matches mode 77154, including the ungated side-B call with 2 and the
            ' side-A call with 2 that depends on the switch.
            If Imposition.LayoutCalculator.Mode = StringTable.StringTable.LookupString(77188) Then

                If Microsoft.VisualBasic.Left(rskladki, 4) = "Miki" Then

                    If stronaarkusza = "stronaA" Then
                        Rysuj_ZnacznikLamaniaKrzyzowego(1, Znaczniki_Falcowanie.KZFK)
                    End If
                    If stronaarkusza = "stronaA" Then
                        Rysuj_ZnacznikLamaniaKrzyzowego(3, Znaczniki_Falcowanie.KZFK)
                    End If
                    ' Like the matching line in the previous mode, this call is not gated by the
                    ' switch.
                    If stronaarkusza = "stronaB" Then
                        Rysuj_ZnacznikLamaniaKrzyzowego(2, Znaczniki_Falcowanie.KZFK)
                    End If

                    If Znaczniki_Falcowanie.sb_ZLKnaObuStronach.Value = True Then

                        If stronaarkusza = "stronaB" Then
                            Rysuj_ZnacznikLamaniaKrzyzowego(3, Znaczniki_Falcowanie.KZFK)
                        End If
                        If stronaarkusza = "stronaB" Then
                            Rysuj_ZnacznikLamaniaKrzyzowego(1, Znaczniki_Falcowanie.KZFK)
                        End If
                        ' As in the previous mode, side A gets 2 only when the both-sides switch
                        ' is on.
                        If stronaarkusza = "stronaA" Then
                            Rysuj_ZnacznikLamaniaKrzyzowego(2, Znaczniki_Falcowanie.KZFK)
                        End If

                    End If

                End If

                ' "Wla" gives 3 here too. This is the last rule, after which the method ends
                ' without drawing anything more.
                If Microsoft.VisualBasic.Left(rskladki, 3) = "Wla" _
                    And stronaarkusza = StringTable.StringTable.LookupString(77364) Then

                    Rysuj_ZnacznikLamaniaKrzyzowego(3, Znaczniki_Falcowanie.KZFK)

                End If
            End If


        End If


    End Sub

End Class
End Namespace
