' Opens with its top-left corner on the main form's top-left corner.
Imports DevComponents.DotNetBar
Namespace Prinera
Public Class Show_1poziom_form
    Private Sub Show_1poziom_form_Load(ByVal d As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Location = SettingsExport.SettingsExporter.MainForm.Location
    End Sub
End Class
End Namespace
