' Rebuilds the program's settings and layout files, then copies per-set files onto their working
' names, advancing a splash-screen progress bar as it goes. One handler, run when the
' CMD_OdtwarzanieBrakujacychPlikow command executes, calls a fixed sequence of SettingsExporter
' methods. Then, for each of a list of file pairs, it copies a source file whose name contains the
' current My.Settings.Zestaw value onto a fixed destination under SettingsExporter.BasePath. The
' state it relies on is the splash progress bar, the exporter's BasePath and the Zestaw setting.
' The writes finish before the copies start, so a copy replaces whatever already sits at its
' destination.
#Region "Imports"

Imports System.IO
Imports DevComponents.DotNetBar
Imports DevComponents.DotNetBar.Controls
Imports O2S.Components.PDFView4NET
Imports O2S.Components.PDFRender4NET
Imports Infralution.Licensing
Imports System.Management
Imports System.IO.Compression
Imports System.IO.Ports
Imports SettingsExport

#End Region

Namespace Prinera
Partial Public Class Form_Glowna
    Inherits DevComponents.DotNetBar.Office2007RibbonForm

#Region "Wszystkie_Funkcje_Inicjalizacja_Programu"

    ''' <summary>
    ''' The Handles clause wires this method to the command's Executed event, so it runs each time
    ''' that event fires. There is no Try block, so an exception from any exporter call or copy
    ''' stops the remaining steps and propagates to the code that raised the event. The bar and the
    ''' files are then left partly updated.
    ''' </summary>
    Private Sub RunStartupAndCopyFiles(d As Object, e As System.EventArgs) Handles CMD_OdtwarzanieBrakujacychPlikow.Executed

        ' Each exporter call in this first group receives False. The steps run strictly in this
        ' order, one after another, and each is followed by a one-step advance of the progress
        ' bar, so the bar tracks how many steps have finished.
        SettingsExporter.CreateDefaultSettings(False)
        ' The bar is advanced by reading Value and adding 1, not by assigning a fixed step number,
        ' so its final position depends on where it stood before the handler ran. In total this
        ' handler adds 24: a bar starting at 0 ends at 24. Adding or removing steps changes that
        ' total, so the bar's range should be kept in line with it.
        SplashScreen1.ProgressBar_Splash1.Value = SplashScreen1.ProgressBar_Splash1.Value + 1

        SettingsExporter.WriteDefaultPrintLayout(False)
        SplashScreen1.ProgressBar_Splash1.Value = SplashScreen1.ProgressBar_Splash1.Value + 1

        SettingsExporter.EnsureDefaultSettingsFiles(False)
        SplashScreen1.ProgressBar_Splash1.Value = SplashScreen1.ProgressBar_Splash1.Value + 1

        SettingsExporter.EnsureSettingsFiles(False)
        SplashScreen1.ProgressBar_Splash1.Value = SplashScreen1.ProgressBar_Splash1.Value + 1

        ' These two writes share one progress step, so adding or removing a call here does not
        ' change the bar total.
        SettingsExporter.WriteLayoutAndPrintIniFiles(False)
        SettingsExporter.WriteSettingsFiles(False)

        SplashScreen1.ProgressBar_Splash1.Value = SplashScreen1.ProgressBar_Splash1.Value + 1

        SettingsExporter.WriteSettingsFiles2(False)
        SplashScreen1.ProgressBar_Splash1.Value = SplashScreen1.ProgressBar_Splash1.Value + 1

        SettingsExporter.WriteLayoutFiles(False)
        SplashScreen1.ProgressBar_Splash1.Value = SplashScreen1.ProgressBar_Splash1.Value + 1

        SettingsExporter.WriteSettingsSetThree(False)
        SplashScreen1.ProgressBar_Splash1.Value = SplashScreen1.ProgressBar_Splash1.Value + 1

        SettingsExporter.WriteSettingsSetOne(False)
        SplashScreen1.ProgressBar_Splash1.Value = SplashScreen1.ProgressBar_Splash1.Value + 1

        SettingsExporter.WriteSettingsSetTwo(False)
        SplashScreen1.ProgressBar_Splash1.Value = SplashScreen1.ProgressBar_Splash1.Value + 1

        SettingsExporter.WriteVersionAndPresetFiles(False)
        SplashScreen1.ProgressBar_Splash1.Value = SplashScreen1.ProgressBar_Splash1.Value + 1

        SettingsExporter.EnsureDefaultOptionFiles(False)
        SplashScreen1.ProgressBar_Splash1.Value = SplashScreen1.ProgressBar_Splash1.Value + 1

        SettingsExporter.EnsureDefaultProfileFiles(False)
        SplashScreen1.ProgressBar_Splash1.Value = SplashScreen1.ProgressBar_Splash1.Value + 1

        SettingsExporter.WriteAllSettings(False)
        SplashScreen1.ProgressBar_Splash1.Value = SplashScreen1.ProgressBar_Splash1.Value + 1

        SettingsExporter.WriteInfoFile2(False)
        SplashScreen1.ProgressBar_Splash1.Value = SplashScreen1.ProgressBar_Splash1.Value + 1

        SettingsExporter.WriteDefaultsFile(False)
        SplashScreen1.ProgressBar_Splash1.Value = SplashScreen1.ProgressBar_Splash1.Value + 1

        SettingsExporter.WriteSettingsFile(False)
        SplashScreen1.ProgressBar_Splash1.Value = SplashScreen1.ProgressBar_Splash1.Value + 1

        ' This advance has no exporter call of its own but still counts toward the total of 24.
        SplashScreen1.ProgressBar_Splash1.Value = SplashScreen1.ProgressBar_Splash1.Value + 1

        SettingsExporter.WriteInfoFile(False)
        SplashScreen1.ProgressBar_Splash1.Value = SplashScreen1.ProgressBar_Splash1.Value + 1

        SettingsExporter.WriteDefaultSettings(False)
        SplashScreen1.ProgressBar_Splash1.Value = SplashScreen1.ProgressBar_Splash1.Value + 1

        SettingsExporter.CreateSettingFiles(False)
        SplashScreen1.ProgressBar_Splash1.Value = SplashScreen1.ProgressBar_Splash1.Value + 1

        SettingsExporter.WriteMarkerDefinitions(False)
        SplashScreen1.ProgressBar_Splash1.Value = SplashScreen1.ProgressBar_Splash1.Value + 1

        SettingsExporter.CreateDefaultFiles(False)
        SplashScreen1.ProgressBar_Splash1.Value = SplashScreen1.ProgressBar_Splash1.Value + 1

        ' These six calls take no argument and share the single advance that follows them.
        SettingsExporter.WriteVersionFile()
        SettingsExporter.WriteVersionHeader()
        SettingsExporter.WriteFullConfig()
        SettingsExporter.WriteExtendedConfig()
        SettingsExporter.CreateEmptyStateFile()
        SettingsExporter.CreateEmptyFile()

        SplashScreen1.ProgressBar_Splash1.Value = SplashScreen1.ProgressBar_Splash1.Value + 1

        ' The source path joins BasePath, a looked-up prefix, the Zestaw setting as text and a
        ' looked-up suffix, in that order. With Zestaw set to 2, the name carries "2" between
        ' prefix and suffix, so each set has its own copy of the file. File.Exists returns False
        ' when the file is absent; the copy is then skipped and the destination keeps its current
        ' contents. Copy is passed True, so an existing destination is overwritten instead of
        ' raising an IOException.
        If File.Exists(SettingsExporter.BasePath & StringTable.StringTable.LookupString(145442) & CStr(My.Settings.Zestaw) & StringTable.StringTable.LookupString(145480)) Then
            File.Copy(SettingsExporter.BasePath & StringTable.StringTable.LookupString(145442) & CStr(My.Settings.Zestaw) & StringTable.StringTable.LookupString(145480), SettingsExporter.BasePath & StringTable.StringTable.LookupString(145500), True)
        End If

        ' This block repeats the pattern above with a different prefix and destination. Every
        ' block in this list builds its path strings separately for the check and for the copy, so
        ' a changed prefix or suffix has to be edited in both places to keep them matching.
        If File.Exists(SettingsExporter.BasePath & StringTable.StringTable.LookupString(145542) & CStr(My.Settings.Zestaw) & StringTable.StringTable.LookupString(145480)) Then
            File.Copy(SettingsExporter.BasePath & StringTable.StringTable.LookupString(145542) & CStr(My.Settings.Zestaw) & StringTable.StringTable.LookupString(145480), SettingsExporter.BasePath & StringTable.StringTable.LookupString(94448), True)
        End If

        If File.Exists(SettingsExporter.BasePath & StringTable.StringTable.LookupString(145582) & CStr(My.Settings.Zestaw) & StringTable.StringTable.LookupString(145480)) Then
            File.Copy(SettingsExporter.BasePath & StringTable.StringTable.LookupString(145582) & CStr(My.Settings.Zestaw) & StringTable.StringTable.LookupString(145480), SettingsExporter.BasePath & StringTable.StringTable.LookupString(92600), True)
        End If

        If File.Exists(SettingsExporter.BasePath & StringTable.StringTable.LookupString(145634) & CStr(My.Settings.Zestaw) & StringTable.StringTable.LookupString(145480)) Then
            File.Copy(SettingsExporter.BasePath & StringTable.StringTable.LookupString(145634) & CStr(My.Settings.Zestaw) & StringTable.StringTable.LookupString(145480), SettingsExporter.BasePath & StringTable.StringTable.LookupString(77656), True)
        End If

        If File.Exists(SettingsExporter.BasePath & StringTable.StringTable.LookupString(145688) & CStr(My.Settings.Zestaw) & StringTable.StringTable.LookupString(145480)) Then
            File.Copy(SettingsExporter.BasePath & StringTable.StringTable.LookupString(145688) & CStr(My.Settings.Zestaw) & StringTable.StringTable.LookupString(145480), SettingsExporter.BasePath & StringTable.StringTable.LookupString(78294), True)
        End If

        If File.Exists(SettingsExporter.BasePath & StringTable.StringTable.LookupString(145734) & CStr(My.Settings.Zestaw) & StringTable.StringTable.LookupString(145774)) Then
            File.Copy(SettingsExporter.BasePath & StringTable.StringTable.LookupString(145734) & CStr(My.Settings.Zestaw) & StringTable.StringTable.LookupString(145480), SettingsExporter.BasePath & StringTable.StringTable.LookupString(145786), True)
        End If

        If File.Exists(SettingsExporter.BasePath & StringTable.StringTable.LookupString(145830) & CStr(My.Settings.Zestaw) & StringTable.StringTable.LookupString(145480)) Then
            File.Copy(SettingsExporter.BasePath & StringTable.StringTable.LookupString(145830) & CStr(My.Settings.Zestaw) & StringTable.StringTable.LookupString(145480), SettingsExporter.BasePath & StringTable.StringTable.LookupString(91976), True)
        End If

        If File.Exists(SettingsExporter.BasePath & StringTable.StringTable.LookupString(145880) & CStr(My.Settings.Zestaw) & StringTable.StringTable.LookupString(145480)) Then
            File.Copy(SettingsExporter.BasePath & StringTable.StringTable.LookupString(145880) & CStr(My.Settings.Zestaw) & StringTable.StringTable.LookupString(145480), SettingsExporter.BasePath & StringTable.StringTable.LookupString(93014), True)
        End If

        If File.Exists(SettingsExporter.BasePath & StringTable.StringTable.LookupString(145918) & CStr(My.Settings.Zestaw) & StringTable.StringTable.LookupString(145480)) Then
            File.Copy(SettingsExporter.BasePath & StringTable.StringTable.LookupString(145918) & CStr(My.Settings.Zestaw) & StringTable.StringTable.LookupString(145480), SettingsExporter.BasePath & StringTable.StringTable.LookupString(145964), True)
        End If

        ' The blocks do not depend on one another: a missing source for one name only skips that
        ' copy, and the remaining blocks still run.
        If File.Exists(SettingsExporter.BasePath & StringTable.StringTable.LookupString(146014) & CStr(My.Settings.Zestaw) & StringTable.StringTable.LookupString(145480)) Then
            File.Copy(SettingsExporter.BasePath & StringTable.StringTable.LookupString(146014) & CStr(My.Settings.Zestaw) & StringTable.StringTable.LookupString(145480), SettingsExporter.BasePath & StringTable.StringTable.LookupString(90526), True)
        End If

        If File.Exists(SettingsExporter.BasePath & StringTable.StringTable.LookupString(146050) & CStr(My.Settings.Zestaw) & StringTable.StringTable.LookupString(145480)) Then
            File.Copy(SettingsExporter.BasePath & StringTable.StringTable.LookupString(146050) & CStr(My.Settings.Zestaw) & StringTable.StringTable.LookupString(145480), SettingsExporter.BasePath & StringTable.StringTable.LookupString(90866), True)
        End If

        If File.Exists(SettingsExporter.BasePath & StringTable.StringTable.LookupString(145734) & CStr(My.Settings.Zestaw) & StringTable.StringTable.LookupString(145480)) Then
            File.Copy(SettingsExporter.BasePath & StringTable.StringTable.LookupString(145734) & CStr(My.Settings.Zestaw) & StringTable.StringTable.LookupString(145480), SettingsExporter.BasePath & StringTable.StringTable.LookupString(145786), True)
        End If

        If File.Exists(SettingsExporter.BasePath & StringTable.StringTable.LookupString(146092) & CStr(My.Settings.Zestaw) & StringTable.StringTable.LookupString(145480)) Then
            File.Copy(SettingsExporter.BasePath & StringTable.StringTable.LookupString(146092) & CStr(My.Settings.Zestaw) & StringTable.StringTable.LookupString(145480), SettingsExporter.BasePath & StringTable.StringTable.LookupString(146134), True)
        End If

        If File.Exists(SettingsExporter.BasePath & StringTable.StringTable.LookupString(146180) & CStr(My.Settings.Zestaw) & StringTable.StringTable.LookupString(145480)) Then
            File.Copy(SettingsExporter.BasePath & StringTable.StringTable.LookupString(146180) & CStr(My.Settings.Zestaw) & StringTable.StringTable.LookupString(145480), SettingsExporter.BasePath & StringTable.StringTable.LookupString(146222), True)
        End If

        If File.Exists(SettingsExporter.BasePath & StringTable.StringTable.LookupString(146268) & CStr(My.Settings.Zestaw) & StringTable.StringTable.LookupString(145480)) Then
            File.Copy(SettingsExporter.BasePath & StringTable.StringTable.LookupString(146268) & CStr(My.Settings.Zestaw) & StringTable.StringTable.LookupString(145480), SettingsExporter.BasePath & StringTable.StringTable.LookupString(93784), True)
        End If

        If File.Exists(SettingsExporter.BasePath & StringTable.StringTable.LookupString(146308) & CStr(My.Settings.Zestaw) & StringTable.StringTable.LookupString(145480)) Then
            ' This is the last copy. The handler then returns without a result or status, so
            ' callers learn of a failure only through an exception.
            File.Copy(SettingsExporter.BasePath & StringTable.StringTable.LookupString(146308) & CStr(My.Settings.Zestaw) & StringTable.StringTable.LookupString(145480), SettingsExporter.BasePath & StringTable.StringTable.LookupString(146346), True)
        End If

    End Sub

#End Region


End Class

End Namespace
