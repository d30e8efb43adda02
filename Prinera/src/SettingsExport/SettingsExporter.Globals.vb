Namespace SettingsExport
Partial Module SettingsExporter
    ''' <summary>Left margin of an even (second) side in digital mode; OddLeftOffset holds the odd side's.</summary>
    Public EvenLeftOffset As Single = 0.0F
End Module
End Namespace
