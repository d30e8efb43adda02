' Deletes the renumerator's saved options XML file from the settings base folder, if it exists,
' when this form's event handler runs.
Imports DevComponents.DotNetBar
Imports DevComponents.DotNetBar.Controls
Imports System.IO
Imports DevComponents.DotNetBar.SuperGrid
Namespace Prinera
Partial Public Class Dodatkowe_Renumerator
    Inherits DevComponents.DotNetBar.Office2007Form

    Friend WithEvents RtXNumeric As System.Windows.Forms.NumericUpDown
    Friend WithEvents RtYNumeric As System.Windows.Forms.NumericUpDown
    Friend WithEvents RtHeightNumeric As System.Windows.Forms.NumericUpDown

  Private Sub DeleteOutputFile(sender As Object, e As EventArgs)
    ' The path is joined by plain string concatenation, so BasePath must already end with a
    ' directory separator or the file name merges into the folder name.
    If File.Exists(SettingsExport.SettingsExporter.BasePath + "Opcje_renumeratora_D.xml") Then
      File.Delete(SettingsExport.SettingsExporter.BasePath + "Opcje_renumeratora_D.xml")

    End If
  End Sub

End Class
End Namespace
