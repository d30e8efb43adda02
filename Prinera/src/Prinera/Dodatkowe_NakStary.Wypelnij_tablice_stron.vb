' Builds a 10-row table of page numbers (PageMatrix) from ten groups of form inputs, one row per
' group, with one column per page counted in lblIloscStron. The value-change handler keeps each
' group's ExcludeSwitches entry enabled only while its FirstPageInputs and FromInputs values are
' equal, then calls UpdatePageRangeState. Wypelnij_tablice_stron reads those same inputs and
' switches to fill the rows.
Imports DevComponents.DotNetBar

Namespace Prinera
Partial Public Class Dodatkowe_NakStary
    Inherits DevComponents.DotNetBar.Office2007Form

    ''' <summary>
    ''' Shared by all ten II_Do_strony controls. The last character of the sender's name selects the
    ''' group, so II_Do_strony_4 maps to index 4 in every array.
    ''' </summary>
    Private Sub OnToPageValueChanged(sender As Object, e As EventArgs) Handles II_Do_strony_9.ValueChanged, II_Do_strony_8.ValueChanged, II_Do_strony_7.ValueChanged, II_Do_strony_6.ValueChanged, II_Do_strony_5.ValueChanged, II_Do_strony_4.ValueChanged, II_Do_strony_3.ValueChanged, II_Do_strony_2.ValueChanged, II_Do_strony_1.ValueChanged, II_Do_strony_0.ValueChanged
        If IsInitialized Then
            If FirstPageInputs(Microsoft.VisualBasic.Right(sender.Name, 1)).Value = FromInputs(Microsoft.VisualBasic.Right(sender.Name, 1)).Value Then
                ExcludeSwitches(Microsoft.VisualBasic.Right(sender.Name, 1)).Enabled = True
            Else
                ExcludeSwitches(Microsoft.VisualBasic.Right(sender.Name, 1)).Enabled = False
            End If
        End If
        ' Runs even before IsInitialized is set, so the range state is refreshed on every change.
        UpdatePageRangeState()
    End Sub

    Public Sub Wypelnij_tablice_stron()
        ' Column count comes from the label text, so non-numeric text makes CInt throw here.
        ReDim PageMatrix(9, CInt(lblIloscStron.Text) - 1)

        Dim rowIndex, pageIndex As Integer
        For pageIndex = 0 To CInt(lblIloscStron.Text) - 1
            ' Zero marks a page with no assigned number for that row.
            PageMatrix(0, pageIndex) = 0
            PageMatrix(1, pageIndex) = 0
            PageMatrix(2, pageIndex) = 0
            PageMatrix(3, pageIndex) = 0
            PageMatrix(4, pageIndex) = 0
            PageMatrix(5, pageIndex) = 0
            PageMatrix(6, pageIndex) = 0
            PageMatrix(7, pageIndex) = 0
            PageMatrix(8, pageIndex) = 0
            PageMatrix(9, pageIndex) = 0
        Next

        rowIndex = 0
        rowIndex = 0

        Do
            If FileNameLabels(rowIndex).Text <> "" Then
                ' Ascending case. With 3 pages, From=3, FirstPage=6 and an enabled range value of
                ' 2, column 1 gets 3 and column 2 gets 4. At m=2 the index 2+2-1=3 exceeds 2, so
                ' the loop stops.
                If FromInputs(rowIndex).Value <= FirstPageInputs(rowIndex).Value Then
                    Dim j, m As Integer
                    j = 0
                    m = 0
                    For j = FromInputs(rowIndex).Value To FirstPageInputs(rowIndex).Value
                        ' The bound uses the range value even when that input is disabled, in
                        ' which case writes start at column m.
                        If (m + PageRangeInputs(rowIndex).Value - 1) > (CInt(lblIloscStron.Text) - 1) Then
                            Exit For
                        End If
                        If PageRangeInputs(rowIndex).Enabled = True Then
                            PageMatrix(rowIndex, (m + PageRangeInputs(rowIndex).Value - 1)) = j
                        Else
                            PageMatrix(rowIndex, m) = j
                        End If
                        m = m + 1
                    Next
                End If
                If FromInputs(rowIndex).Value > FirstPageInputs(rowIndex).Value Then
                    Dim j, m As Integer
                    j = 0
                    m = 0
                    ' Descending case: same placement rules, counting down from From to FirstPage.
                    For j = FromInputs(rowIndex).Value To FirstPageInputs(rowIndex).Value Step -1
                        If m + PageRangeInputs(rowIndex).Value - 1 > CInt(lblIloscStron.Text) - 1 Then
                            Exit For
                        End If
                        If PageRangeInputs(rowIndex).Enabled = True Then
                            PageMatrix(rowIndex, m + PageRangeInputs(rowIndex).Value - 1) = j
                        Else
                            PageMatrix(rowIndex, m) = j
                        End If
                        m = m + 1
                    Next
                End If

                ' The handler enables this switch when From equals FirstPage. When it is also on,
                ' the whole row is overwritten with that single value.
                If ExcludeSwitches(rowIndex).Enabled = True And ExcludeSwitches(rowIndex).Value = True Then
                    Dim j As Integer
                    For j = 0 To CInt(lblIloscStron.Text) - 1
                        PageMatrix(rowIndex, j) = FromInputs(rowIndex).Value
                    Next
                End If

            End If

            ' Covers rows 0 through 9, matching the ten control groups.
            rowIndex = rowIndex + 1
        Loop While rowIndex <= 9
    End Sub

End Class
End Namespace
