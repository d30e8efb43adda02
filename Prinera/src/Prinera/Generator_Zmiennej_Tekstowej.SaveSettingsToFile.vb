' Writes the generator's current settings to a text file and keeps the colour preview in step with
' the inputs. SaveSettingsToFile writes the lines in a fixed order: a header, the application
' version, three semicolon-separated block lines, the spacing and offset values, two slider
' states, the texts before and after, the test string and the font name, so a reader must expect
' that order. Changing any listed text or numeric input redraws the preview. A vertical mouse drag
' on the viewer shifts the vertical offset, which in turn triggers that redraw.
Imports System.Globalization


Namespace Prinera
Partial Public Class Generator_Zmiennej_Tekstowej
    Inherits DevComponents.DotNetBar.Office2007Form



    Private Sub SaveSettingsToFile(d As Object, e As System.EventArgs) Handles ButtonX_Zapisz.Click

    Dim HandleFileName As String = SettingsExport.SettingsExporter.BasePath + StringTable.StringTable.LookupString(87324)
    Dim PlikUstawien As New System.IO.StreamWriter(HandleFileName)

        Try

            Cursor.Current = Cursors.WaitCursor
            PlikUstawien.WriteLine("Prefix")
            PlikUstawien.WriteLine("VER. " + CStr(My.Application.Info.Version.Major) + ";" + CStr(My.Application.Info.Version.Minor))
            ' Semicolons are removed from the block text because ";" separates the fields, so a
            ' text containing one would otherwise split into extra fields.
            PlikUstawien.WriteLine(CStr(FirstBlockFlag) + ";" + CStr(FirstBlockValue1) + ";" + CStr(FirstBlockValue4) + ";" + CStr(FirstBlockValue2) + ";" + CStr(FirstBlockValue3) + ";" + FirstBlockText.Replace(";", "") + ";" + CStr(FirstBlockAlign))
            PlikUstawien.WriteLine(CStr(SecondBlockFlag) + ";" + CStr(_backgroundCyan) + ";" + CStr(_backgroundBlack) + ";" + CStr(_backgroundMagenta) + ";" + CStr(_backgroundYellow) + ";" + _backgroundSpotInkName.Replace(";", "") + ";" + CStr(_backgroundSpotTint))
            PlikUstawien.WriteLine(CStr(ThirdBlockFlag) + ";" + CStr(ThirdBlockValue1) + ";" + CStr(ThirdBlockValue4) + ";" + CStr(ThirdBlockValue2) + ";" + CStr(ThirdBlockValue3) + ";" + ThirdBlockText.Replace(";", "") + ";" + CStr(ThirdBlockAlign))
            ' These values use the invariant culture, so the decimal separator is always "."
            ' whatever the user's locale.
            PlikUstawien.WriteLine(DI_OdstepPrzed.Value.ToString(CultureInfo.InvariantCulture) + ";" + DI_OdstepNad.Value.ToString(CultureInfo.InvariantCulture) + ";" + DI_OdstepPo.Value.ToString(CultureInfo.InvariantCulture) + ";" + DI_OdstepPod.Value.ToString(CultureInfo.InvariantCulture) + ";" + CStr(NUP_FontRozmiar.Value) + ";" + NUP_PrzesuniecieH.Value.ToString(CultureInfo.InvariantCulture) + ";" + NUP_PrzesuniecieV.Value.ToString(CultureInfo.InvariantCulture) + ";" + NUD_GruboscKontur.Value.ToString(CultureInfo.InvariantCulture))
            PlikUstawien.WriteLine(CStr(SB_ZTlem.Value) + ";" + CStr(SB_Kontur.Value))
            PlikUstawien.WriteLine(TextBox_TekstPRZED.Text)
            PlikUstawien.WriteLine(TextBox_TekstPO.Text)
            PlikUstawien.WriteLine(txtCiagTestowy.Text)
            PlikUstawien.WriteLine(cb_NameFont.Text)

            Cursor.Current = Cursors.Default

        Catch ex As Exception
            ' Write errors are reported in a dialog rather than passed on, and execution continues
            ' to the Close call after the Try block.
            SettingsExport.SettingsExporter.ShowMessageDialog(My.Resources.ResourceStrings.txtNie_mozna_zapisac_ustawien_do_pliku + StringTable.StringTable.LookupString(87446), My.Resources.ResourceStrings.txtKomunikat, StringTable.StringTable.LookupString(40466), "", "", "!"c, False)
        End Try

        PlikUstawien.Close()
    End Sub

    Private Sub ReloadPreview(d As Object, e As System.EventArgs) Handles TextBox_TekstPRZED.TextChanged, TextBox_TekstPO.TextChanged, txtCiagTestowy.TextChanged, NUP_FontRozmiar.ValueChanged, DI_OdstepPrzed.ValueChanged, DI_OdstepNad.ValueChanged, DI_OdstepPo.ValueChanged, DI_OdstepPod.ValueChanged, NUP_PrzesuniecieH.ValueChanged, NUP_PrzesuniecieV.ValueChanged, NUD_GruboscKontur.ValueChanged
        Podglad_kolor()
    End Sub


    Private Sub OnViewerMouseDown(d As Object, e As System.Windows.Forms.MouseEventArgs) Handles Viewer2.MouseDown
        ' Stores the press position in PDF page coordinates so the release handler can measure the
        ' drag in the same units.
        DragStartY = CSng(Viewer2.ConvertScreenPointToPDFPoint(e.Location).Y)


    End Sub

    Private Sub OnViewerMouseUp(d As Object, e As System.Windows.Forms.MouseEventArgs) Handles Viewer2.MouseUp

        DragCurrentY = CSng(Viewer2.ConvertScreenPointToPDFPoint(e.Location).Y)

        ' The offset changes by start minus end. Pressing at Y 100 and releasing at Y 80 adds 20
        ' to the vertical offset. The assignment raises ValueChanged, which redraws the preview
        ' through ReloadPreview.
        NUP_PrzesuniecieV.Value = NUP_PrzesuniecieV.Value + (DragStartY - DragCurrentY)
    End Sub

    Private Sub OnFormLoad(d As Object, e As System.EventArgs) Handles Me.Load
        Opacity = 100
    End Sub


End Class
End Namespace
