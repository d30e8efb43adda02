''' <summary>
''' Plain labels of the licence states (written to SettingsExporter.OutputFileName), the evaluation monitor's id and
''' the suffix added to the demo key's authentication data.
''' </summary>
Friend Module CustomUtilities
    Public ReadOnly KontaktSTR As String = "Prinera (evaluation: contact the vendor for a licence)"
    Public ReadOnly PelnaSTR As String = "Prinera (full licence)"
    Public ReadOnly LicencjaBasicSTR As String = "Prinera (basic floating licence)"
    Public ReadOnly LogSTR As String = "Prinera.Evaluation"
    Public ReadOnly DaysinUseSTR As String = "DaysInUse"
End Module
