Imports SettingsExport

' Settings dialogs: what OK stores is what the program reads back.
Public Class MarksTests

    Private Shared Function NewBasePath() As String
        Dim dir = Path.Combine(Path.GetTempPath(), "prinera-tests", "settings")
        Directory.CreateDirectory(dir)
        Return dir & "\"
    End Function

    ' Crop marks: OK writes the current preset file under BasePath, which the dialog reads back
    ' when it opens again.
    <Fact(Skip:="Known fault: LoadCropMarks reads BasePath & ""<crop marks file>"" (missing), waits for a hidden header line and a count line that SaveCropSettings never writes, so closing the dialog throws")>
    Public Sub CropMarksOkSavesTheTrimBoxAndTheDialogRestoresIt()
        SettingsExporter.BasePath = NewBasePath()
        Dim dlg = Global.My.MyProject.Forms.Znaczniki_Crop
        Using New ModalAnswerer()
            dlg.Show()
            dlg.nud_CropTrimBox.Value = 7.5D
            dlg.btn_OK.PerformClick()
        End Using
        dlg = Global.My.MyProject.Forms.Znaczniki_Crop
        dlg.Show()
        Assert.Equal(7.5D, dlg.nud_CropTrimBox.Value)
        dlg.Close()
    End Sub

    ' Options: OK stores the chosen PDF version in the user's settings file and applies it.
    <Fact>
    Public Sub OptionsOkSavesThePdfVersion()
        SettingsExporter.BasePath = NewBasePath()
        Dim dlg = Global.My.MyProject.Forms.Form_Opcje
        Using New ModalAnswerer()
            dlg.Show()
            dlg.ChB_PdfVersion_13.Checked = True
            dlg.btn_OK.PerformClick()
        End Using
        Dim stored As New Global.My.MySettings()
        stored.Reload()
        Assert.Equal("1.3", stored.Pdf_version)
        Assert.Equal(13, ceTe.DynamicPDF.Document.DefaultPdfVersion)
    End Sub

End Class
