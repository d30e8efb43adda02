Namespace Prinera
    ''' <summary>Path pieces used when Dodatkowe_Oczkowator2 builds its output file names.</summary>
    Public Module OsobnikD
        Public Const Backslash As String = "\"
        Public Const Format_plikow_PDF As String = ".pdf"
    End Module
End Namespace
