Namespace Prinera
''' <summary>
''' The message box behind SettingsExporter.ShowMessageDialog: a message, a symbol, up to three
''' buttons (a button with an empty caption is hidden) and a "don't show again" check box. The
''' buttons close it with DialogResult 1 (ButtonX1), 2 (ButtonX2) and 3 (ButtonX3); closing the
''' window gives 2.
''' </summary>
Public Class DialogForm
End Class
End Namespace
