Namespace Prinera
Partial Public Class Dodatkowe_Autoobliczanie
    ' Grid column names of the correction passes: the per-sheet and job-run columns of Podsumowanie_Bez_Formatowania,
    ' and the row-length column of Form_Autoobliczanie's WykonajKorekte4.
    Private Const ShColumn33 As String = "Nakład arkusza"
    Private Const ShColumn32 As String = "Nakłady prac"
    Private ReadOnly ShColumn31_old As String = StringTable.StringTable.LookupString(39552)
End Class
End Namespace
