Namespace Prinera
    ''' <summary>Template-file markers of Dodatkowe_Nakladacz: header (checked by the reader), field separator
    ''' (the reader splits on whitespace), data-line count (31 lines follow) and end line.</summary>
    Public Module Info_ver
        Public ReadOnly usto_4 As String = StringTable.StringTable.LookupString(50132)
        Public Const usto_2 As String = " "
        Public Const usto_5 As String = "31"
        Public Const usto_6 As String = ""
    End Module
End Namespace
