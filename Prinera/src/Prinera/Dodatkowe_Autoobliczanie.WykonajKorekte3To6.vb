' These passes rebalance how the grid rows of DGWX are spread across the per-sheet columns
' ShColumn33 & x, and how many runs each sheet needs in NakladyArkuszy. Each pass reads the row
' quantities in ShColumn32 and a per-sheet value in row maxwierszy + 1, which it compares against
' UsagePerSheet. Each pass chooses a receiving sheet and a donor sheet, edits their cells, and
' then recomputes run counts by rounding up. After each change it calls a Podsumowanie routine, so
' later searches read the grid and NakladyArkuszy as earlier steps left them.
Imports DevComponents.DotNetBar
Namespace Prinera
Partial Public Class Dodatkowe_Autoobliczanie
  Inherits Office2007Form

  ''' <summary>
  ''' Pairs a sheet whose row maxwierszy + 1 value equals UsagePerSheet with the other sheet that
  ''' has more than two positive rows and the most runs, then moves one row from the second sheet to
  ''' the first.
  ''' </summary>
  Sub WykonajKorekte4(ByVal IloscArkuszy As Integer)
    Dim x As Integer
    Dim Start As Integer = 0
    Dim StartTak As Integer = 0
    Dim C As Integer = 0
    Dim OK As Integer = 0
    Dim OKOK As Integer = 0

    Do
      Start = 0
      C = 0
      StartTak = 0

      ' There is no early exit, so Start ends as the last matching sheet, but every matching sheet
      ' has its run count reset to zero.
      For x = 1 To IloscArkuszy
        If DGWX.Item(ShColumn33 & x, maxwierszy + 1).Value > 0 And DGWX.Item(ShColumn33 & x, maxwierszy + 1).Value = UsagePerSheet Then
          Start = x
          NakladyArkuszy(Start) = 0
        End If
      Next

      If Start > 0 Then
        For x = 1 To IloscArkuszy
          C = 0
          ' C stays 0 for the Start sheet itself, so that sheet can never become StartTak.
          If Start <> x Then
            For ww = 0 To maxwierszy - 1
              If DGWX.Item(ShColumn33 & x, ww).Value > 0 Then
                C = C + 1
              End If
            Next
          End If

          'Jeżeli na arkuszu jest ponad 2 wiersze to go wybieramy
          If C > 2 Then
            ' The comparison below is strict, so on equal run counts the earlier sheet stays
            ' chosen.
            If StartTak = 0 Then
              StartTak = x
            Else
              'a następnie sprawdzamy czy jest wiekszy nóż
              If NakladyArkuszy(x) > NakladyArkuszy(StartTak) Then
                StartTak = x
              End If
            End If
          End If
        Next
      End If
      If Start > 0 And StartTak > 0 Then
        OK = 0
        ' OK keeps the largest ShColumn31_old value among the rows that StartTak uses, and OKOK is
        ' reassigned on each such row.
        For www As Integer = 0 To maxwierszy - 1
          If DGWX.Item(ShColumn31_old, www).Value <> Nothing Then
            If DGWX.Item(ShColumn33 & StartTak, www).Value <> 0 Then
              OKOK = www
              If DGWX.Item(ShColumn31_old, www).Value > OK Then
                OK = DGWX.Item(ShColumn31_old, www).Value
                OKOK = www
              End If
            End If
          End If
        Next

        ' OK stays 0 when no qualifying row has a positive ShColumn31_old value, and the row then
        ' comes from WyznaczMaxWiersz for the StartTak column.
        If OK = 0 Then OKOK = WyznaczMaxWiersz(ShColumn33 & StartTak)

        DGWX.Item(ShColumn33 & Start, OKOK).Value = UsagePerSheet
        ' The run count is the ceiling of quantity over UsagePerSheet: with quantity 25 and
        ' UsagePerSheet 4, 25 \ 4 = 6, and 6 * 4 = 24 < 25, so it becomes 7.
        NakladyArkuszy(Start) = DGWX.Item(ShColumn32, OKOK).Value \ UsagePerSheet
        If NakladyArkuszy(Start) * UsagePerSheet < DGWX.Item(ShColumn32, OKOK).Value Then NakladyArkuszy(Start) = NakladyArkuszy(Start) + 1
        ' Emptying the cell completes the move, so StartTak has one positive row fewer when the
        ' next pass counts.
        DGWX.Item(ShColumn33 & StartTak, OKOK).Value = Nothing

        Call Podsumowanie_Bez_Formatowania(IloscArkuszy)
      End If
    Loop While Start > 0 And StartTak > 0

  End Sub
  ''' <summary>
  ''' Works like WykonajKorekte4, but the donor must have exactly two positive rows, and the donor's
  ''' remaining row is also set to UsagePerSheet, which splits one two-row sheet into two single-row
  ''' sheets.
  ''' </summary>
  Sub WykonajKorekte3(ByVal IloscArkuszy As Integer)
    Dim x As Integer
    Dim Start As Integer = 0
    Dim StartTak As Integer = 0
    Dim C As Integer = 0
    Dim OK As Integer = 0
    Dim OKOK As Integer = 0

    Do
      Start = 0
      C = 0
      StartTak = 0

      'Poszukujemy dostępnego noża w seriach
      For x = 1 To IloscArkuszy
        If DGWX.Item(ShColumn33 & x, maxwierszy + 1).Value > 0 And DGWX.Item(ShColumn33 & x, maxwierszy + 1).Value = UsagePerSheet Then
          Start = x
          NakladyArkuszy(Start) = 0
        End If
      Next

      If Start > 0 Then
        'Jeżeli znaleźliśmy dostępny szyb to szukamy arkuszy
        'Najpierw szukamy arkusza gdzie jest 2 noże
        For x = 1 To IloscArkuszy
          C = 0
          If Start <> x Then
            For ww = 0 To maxwierszy - 1
              If DGWX.Item(ShColumn33 & x, ww).Value > 0 Then
                C = C + 1
              End If
            Next
          End If

          'Jeżeli na arkuszu są 2 noże to go wybieramy
          If C = 2 Then
            If StartTak = 0 Then
              StartTak = x
            Else
              'a następnie sprawdzamy czy jest większy nóż
              If NakladyArkuszy(x) > NakladyArkuszy(StartTak) Then StartTak = x
            End If
          End If
        Next
      End If

      If Start > 0 And StartTak > 0 Then
        'Najpierw szukamy maksymalnego noża tam
        OK = 0
        For www As Integer = 0 To maxwierszy - 1
          If DGWX.Item(ShColumn31_old, www).Value <> Nothing Then
            If DGWX.Item(ShColumn33 & StartTak, www).Value <> 0 Then
              OKOK = www
              If DGWX.Item(ShColumn31_old, www).Value > OK Then
                OK = DGWX.Item(ShColumn31_old, www).Value
                OKOK = www
              End If
            End If
          End If
        Next
        ' In the fallback, OKOK takes the last non-zero row of StartTak.
        If OK = 0 Then
          'Sytuacja taka jest gdy noże na matrycy znajdują się w tym samym miejscu
          For www As Integer = 0 To maxwierszy - 1
            If DGWX.Item(ShColumn33 & StartTak, www).Value <> Nothing Then
              If DGWX.Item(ShColumn33 & StartTak, www).Value <> 0 Then
                OKOK = www
              End If
            End If
          Next
        End If
        DGWX.Item(ShColumn33 & Start, OKOK).Value = UsagePerSheet
        NakladyArkuszy(Start) = DGWX.Item(ShColumn32, OKOK).Value \ UsagePerSheet
        If NakladyArkuszy(Start) * UsagePerSheet < DGWX.Item(ShColumn32, OKOK).Value Then NakladyArkuszy(Start) = NakladyArkuszy(Start) + 1
        DGWX.Item(ShColumn33 & StartTak, OKOK).Value = Nothing

        'Trzeba jeszcze w seriach zmienić noże
        'Najpierw szukamy maksymalnego noża tam
        For www As Integer = 0 To maxwierszy - 1
          If DGWX.Item(ShColumn33 & StartTak, www).Value <> Nothing Then
            If DGWX.Item(ShColumn33 & StartTak, www).Value <> 0 Then
              OKOK = www
            End If
          End If
        Next

        ' After the clear, OKOK is StartTak's remaining non-zero row, and its runs are rounded up
        ' the same way: quantity 10 with UsagePerSheet 4 gives 10 \ 4 = 2, then 8 < 10, so 3.
        DGWX.Item(ShColumn33 & StartTak, OKOK).Value = UsagePerSheet
        NakladyArkuszy(StartTak) = DGWX.Item(ShColumn32, OKOK).Value \ UsagePerSheet
        If NakladyArkuszy(StartTak) * UsagePerSheet < DGWX.Item(ShColumn32, OKOK).Value Then NakladyArkuszy(StartTak) = NakladyArkuszy(StartTak) + 1

        Call Podsumowanie_Bez_Formatowania(IloscArkuszy)
      End If
    Loop While Start > 0 And StartTak > 0

  End Sub
  ''' <summary>
  ''' Makes one pass over the sheets, and for each sheet with exactly one positive row it sets the
  ''' runs to cover that row's quantity minus what the other sheets already produce.
  ''' </summary>
  Sub WykonajKorekte6(ByVal IloscArkuszy As Integer)
    Dim x As Integer
    Dim Start As Integer = 0
    Dim StartTak As Integer = 0
    Dim OKOKOK As Integer = 0

    StartTak = 0
    Start = 0
    For x = 1 To IloscArkuszy
      StartTak = 0
      Start = 0
      For y As Integer = 0 To maxwierszy - 1
        If DGWX.Item(ShColumn33 & x, y).Value > 0 Then
          StartTak += 1
        End If
      Next

      If StartTak = 1 Then
        Start = x
      End If

      If Start > 0 Then
        Dim ILJEDEN As Integer

        ' OKOKOK is not reset between sheets, but a sheet with exactly one positive cell always
        ' sets it, because a positive value passes both checks.
        For y As Integer = 0 To maxwierszy - 1
          If DGWX.Item(ShColumn33 & Start, y).Value <> Nothing Then
            If DGWX.Item(ShColumn33 & Start, y).Value <> 0 Then
              OKOKOK = y
            End If
          End If
        Next


        ILJEDEN = 0
        ' ILJEDEN adds up the copies of this row that the other sheets produce, counting each
        ' sheet's runs times its cell.
        For xxx = 1 To IloscArkuszy

          If xxx <> Start Then
            If DGWX.Item(ShColumn33 & xxx, OKOKOK).Value <> Nothing And DGWX.Item(ShColumn33 & xxx, OKOKOK).Value > 0 Then
              ILJEDEN = ILJEDEN + NakladyArkuszy(xxx) * DGWX.Item(ShColumn33 & xxx, OKOKOK).Value
            End If
          End If
        Next

        ' For example, quantity 100, ILJEDEN 30, UsagePerSheet 8 and cell 8 give 70 \ 8 = 8; then
        ' 8 * 8 + 30 = 94 < 100, so the runs become 9. The division uses UsagePerSheet, while the
        ' check below uses the sheet's own cell.
        NakladyArkuszy(Start) = (DGWX.Item(ShColumn32, OKOKOK).Value - ILJEDEN) \ UsagePerSheet

        If DGWX.Item(ShColumn33 & Start, OKOKOK).Value * NakladyArkuszy(Start) + ILJEDEN < DGWX.Item(ShColumn32, OKOKOK).Value Then NakladyArkuszy(Start) = NakladyArkuszy(Start) + 1

        ' The call sits inside the sheet loop, so ILJEDEN for later sheets uses the run counts
        ' already updated here.
        Call Podsumowanie_Bez_Formatowania(IloscArkuszy)


      End If

    Next

  End Sub
  ''' <summary>
  ''' Chooses a sheet whose row maxwierszy + 1 value lies strictly between 0 and UsagePerSheet, puts
  ''' that many copies of a single-row sheet's row on it, and reduces the donor's runs to match.
  ''' </summary>
  Sub WykonajKorekte5(ByVal IloscArkuszy As Integer)
    Dim x As Integer
    Dim Start As Integer = 0
    Dim StartTak As Integer = 0
    Dim C As Integer = 0
    Dim OK As Integer = 0
    Dim OKOK As Integer = 0
    Dim O As Integer = 0
    Dim S As Integer = 0


    Do
      Start = 0
      C = 0
      OK = 0
      StartTak = 0

      'Poszukujemy noża który mamy przejść na zwiększanie

      For x = 1 To IloscArkuszy
        If DGWX.Item(ShColumn33 & x, maxwierszy + 1).Value > 0 And DGWX.Item(ShColumn33 & x, maxwierszy + 1).Value < UsagePerSheet Then
          If Start = 0 Then
            Start = x
            C = DGWX.Item(ShColumn33 & x, maxwierszy + 1).Value
          Else
            ' O is the current best product of value and runs, and a later sheet replaces Start
            ' only when its product is strictly larger.
            O = C * NakladyArkuszy(Start)
            If CInt(DGWX.Item(ShColumn33 & x, maxwierszy + 1).Value * NakladyArkuszy(x)) > O Then
              Start = x
              C = DGWX.Item(ShColumn33 & x, maxwierszy + 1).Value
            End If
          End If
        End If
      Next

      If Start > 0 Then
        'Jeżeli znaleźliśmy dostępny szyb to szukamy arkuszy
        'Najpierw szukamy arkusza gdzie jest 1 szyb
        For x = 1 To IloscArkuszy
          ' Only sheets with exactly one positive row qualify, and among them the one with the
          ' most runs wins, with ties going to the earlier sheet.
          OK = 0
          If Start <> x Then
            For ww = 0 To maxwierszy - 1
              If DGWX.Item(ShColumn33 & x, ww).Value > 0 Then
                OK = OK + 1
              End If
            Next
            If OK = 1 Then
              'Jeżeli na arkuszu jest 1 nóż to go wybieramy
              If StartTak = 0 Then
                StartTak = x
              Else
                'a następnie sprawdzamy czy jest większy nóż
                If NakladyArkuszy(x) > NakladyArkuszy(StartTak) Then StartTak = x
              End If
            Else
              OK = 0
            End If
          End If
        Next
      End If

      If Start > 0 And StartTak > 0 Then
        ' Because StartTak has exactly one positive row, OKOK becomes that row.
        For www As Integer = 0 To maxwierszy - 1
          If DGWX.Item(ShColumn33 & StartTak, www).Value <> Nothing Then
            If DGWX.Item(ShColumn33 & StartTak, www).Value <> 0 Then
              OKOK = www
            End If
          End If
        Next

        ' The pass proceeds only when Start does not already carry this row, and S keeps the old
        ' cell value so that a full rollback can be detected.
        If DGWX.Item(ShColumn33 & Start, OKOK).Value = 0 Or DGWX.Item(ShColumn33 & Start, OKOK).Value = Nothing Then
          S = DGWX.Item(ShColumn33 & Start, OKOK).Value
          DGWX.Item(ShColumn33 & Start, OKOK).Value = DGWX.Item(ShColumn33 & Start, OKOK).Value + C
          DGWX.Item(ShColumn33 & Start, maxwierszy + 1).Value = DGWX.Item(ShColumn33 & Start, maxwierszy + 1).Value - C
          ' OK is the number of full UsagePerSheet sheets left after Start's copies: with quantity
          ' 100, UsagePerSheet 10, Start runs 4 and C 3, (100 - 12) \ 10 = 8.
          OK = (DGWX.Item(ShColumn32, OKOK).Value - (DGWX.Item(ShColumn33 & Start, OKOK).Value * NakladyArkuszy(Start))) \ UsagePerSheet
          If DGWX.Item(ShColumn33 & StartTak, OKOK).Value * NakladyArkuszy(StartTak) < DGWX.Item(ShColumn32, OKOK).Value - DGWX.Item(ShColumn33 & Start, OKOK).Value * NakladyArkuszy(Start) Then
            NakladyArkuszy(StartTak) = NakladyArkuszy(StartTak) + 1
          End If
          ' This loop takes copies back one at a time, each returned to row maxwierszy + 1, until
          ' a full sheet remains or Start carries none. For quantity 20, runs 6 and C 3, it goes
          ' 2, then 8, then 14, and stops at one copy with OK equal to 1.
          While OK <= 0 And DGWX.Item(ShColumn33 & Start, OKOK).Value > 0
            DGWX.Item(ShColumn33 & Start, OKOK).Value = DGWX.Item(ShColumn33 & Start, OKOK).Value - 1
            DGWX.Item(ShColumn33 & Start, maxwierszy + 1).Value = DGWX.Item(ShColumn33 & Start, maxwierszy + 1).Value + 1
            OK = (DGWX.Item(ShColumn32, OKOK).Value - (DGWX.Item(ShColumn33 & Start, OKOK).Value * NakladyArkuszy(Start))) \ UsagePerSheet
          End While
          ' When copies remain, StartTak's runs become OK rounded up: continuing the 100/10
          ' example with a StartTak cell of 10, 80 < 88, so 9.
          If DGWX.Item(ShColumn33 & Start, OKOK).Value <> S Then
            OK = (DGWX.Item(ShColumn32, OKOK).Value - (DGWX.Item(ShColumn33 & Start, OKOK).Value * NakladyArkuszy(Start))) \ UsagePerSheet
            NakladyArkuszy(StartTak) = OK
            If DGWX.Item(ShColumn33 & StartTak, OKOK).Value * NakladyArkuszy(StartTak) < DGWX.Item(ShColumn32, OKOK).Value - DGWX.Item(ShColumn33 & Start, OKOK).Value * NakladyArkuszy(Start) Then
              NakladyArkuszy(StartTak) = NakladyArkuszy(StartTak) + 1
            End If
          ElseIf DGWX.Item(ShColumn33 & Start, OKOK).Value = 0 Then
            ' Every added copy was taken back, so the cell returns to Nothing.
            DGWX.Item(ShColumn33 & Start, OKOK).Value = Nothing
          End If
          OK = 0
        Else
          OK = 0
        End If

        ' This pass calls Podsumowanie, while the other passes call Podsumowanie_Bez_Formatowania.
        Call Podsumowanie(IloscArkuszy)

      End If
    Loop While Start > 0 And OK > 0
  End Sub
End Class
End Namespace
