' Stand-in for the program's hidden string table. Its strings are not decoded here: each id gives a
' fixed placeholder made from the id, the same every time, so a name written with an id is read back
' with the same id. A module, so that StringTable.StringTable.LookupString and, with Imports StringTable,
' StringTable.LookupString both reach it.
Namespace StringTable
    Public Module StringTable
        Public Function LookupString(ByVal id As Integer) As String
            Return "s" & id
        End Function
    End Module
End Namespace

' The same table under another name: strings kept as bytes. They are not decoded here either: each gives
' a fixed placeholder made from its bytes.
Public Module GLOBALCONFIGSPACE
    Public ReadOnly ENC As New HiddenText

    Public Class HiddenText
        Public Function GetString(ByVal bytes As Byte()) As String
            Dim sum As Integer = 0
            For Each b As Byte In bytes
                sum = (sum * 31 + b) And &HFFFFFF
            Next
            Return "s" & sum
        End Function
    End Class
End Module
