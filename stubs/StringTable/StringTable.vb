' Stand-in for the program's hidden string table. Its strings are not decoded here: each id gives a
' fixed placeholder made from the id, the same every time, so a name written with an id is read back
' with the same id.
Namespace StringTable
    Public Class StringTable
        Public Shared Function LookupString(ByVal id As Integer) As String
            Return "s" & id
        End Function
    End Class
End Namespace
