' Stores the color set chosen with a toggle button and refreshes everything that depends on it.
' The main handler marks every sheet column as selected and restyles the ribbon from the stored
' interface color and the set number. It then copies set-numbered image files over fixed-name
' files in the "other" folder and passes each fixed-name file to a SettingsExporter loader, all
' while the zmiana_kolorow and IsLoading flags are held True. Two small handlers keep pairs of
' duplicate ribbon items enabled together.
Imports DevComponents.DotNetBar
Imports System.IO
Imports SettingsExport
Imports App.Geometry

Namespace Prinera
Partial Public Class Form_Glowna
    Inherits Office2007RibbonForm

    ''' <summary>
    ''' Runs when CMD_ZmianaZestawuCO executes. The order matters: the copies must finish before the
    ''' loaders open the fixed names, and the four spin-box values are captured before any load and
    ''' written back only after every loader has run.
    ''' </summary>
    Private Sub ApplyInterfaceSettings(ByVal sender As Object, ByVal e As System.EventArgs) Handles CMD_ZmianaZestawuCO.Executed
        Cursor = Cursors.WaitCursor
        ' The button off gives set 1 and on gives set 2. This number is appended to every source
        ' image name below, so set 2 copies from "Skalowanie Zadanie2.png".
        If ButtonX_CO.Value = False Then My.Settings.Zestaw = 1
        If ButtonX_CO.Value = True Then My.Settings.Zestaw = 2

        SettingsExporter.PageSelectionFlags = New Boolean(0) {}
        ' ReDim without Preserve makes the upper bound equal to the column count. With 3 columns
        ' the indices run from 0 to 3, the loop sets 1 to 3 True, and index 0 stays False.
        ReDim SettingsExporter.PageSelectionFlags(DGW_Arkusze.ColumnCount)
        ' The shared ImpositionState.PlatePageCount serves as the loop counter. After the loop it
        ' holds ColumnCount + 1, which is 4 in the example above.
        For ImpositionState.PlatePageCount = 1 To DGW_Arkusze.ColumnCount
            SettingsExporter.PageSelectionFlags(ImpositionState.PlatePageCount) = True
        Next

        Dim Sl_i, Sp_i, Sg_i, Sd_i As Single
        ' Both flags stay True through the restyle, every load and the spin-box restore. They are
        ' cleared together only after all of that has run.
        zmiana_kolorow = True
        SettingsExporter.IsLoading = True

        ' These four values are captured before the loaders run and written back afterwards.
        ' Whatever the reload does to these spin boxes, they end the handler with the values they
        ' had at the start.
        Sl_i = Convert.ToSingle(NUD_Sl_i.Value)
        Sp_i = Convert.ToSingle(NUD_Sp_i.Value)
        Sg_i = Convert.ToSingle(NUD_Sg_i.Value)
        Sd_i = Convert.ToSingle(NUD_Sd_i.Value)
        zmiana_kolorow = True
        ' Values 1 to 3 choose the Metro style with a black, white or silver base. The accent is
        ' blue for set 1 and orange for set 2, so interface color 2 with set 2 gives white and
        ' orange. Any value other than 1 to 4 leaves the current style as it is.
        Select Case My.Settings.KolorInterfejsu
            Case 1
                DevComponents.DotNetBar.StyleManager.ChangeStyle(eStyle.Metro, Color.Empty)
                If My.Settings.Zestaw = 1 Then GetStyleManager().MetroColorParameters = New DevComponents.DotNetBar.Metro.ColorTables.MetroColorGeneratorParameters(ColorBlack, ColorBlue)
                If My.Settings.Zestaw = 2 Then GetStyleManager().MetroColorParameters = New DevComponents.DotNetBar.Metro.ColorTables.MetroColorGeneratorParameters(ColorBlack, ColorOrange)

            Case 2
                DevComponents.DotNetBar.StyleManager.ChangeStyle(eStyle.Metro, Color.Empty)
                If My.Settings.Zestaw = 1 Then GetStyleManager().MetroColorParameters = New DevComponents.DotNetBar.Metro.ColorTables.MetroColorGeneratorParameters(ColorWhite, ColorBlue)
                If My.Settings.Zestaw = 2 Then GetStyleManager().MetroColorParameters = New DevComponents.DotNetBar.Metro.ColorTables.MetroColorGeneratorParameters(ColorWhite, ColorOrange)

            Case 3
                DevComponents.DotNetBar.StyleManager.ChangeStyle(eStyle.Metro, Color.Empty)
                If My.Settings.Zestaw = 1 Then GetStyleManager().MetroColorParameters = New DevComponents.DotNetBar.Metro.ColorTables.MetroColorGeneratorParameters(ColorSilver, ColorBlue)
                If My.Settings.Zestaw = 2 Then GetStyleManager().MetroColorParameters = New DevComponents.DotNetBar.Metro.ColorTables.MetroColorGeneratorParameters(ColorSilver, ColorOrange)
            Case 4
                ' Office2007Black gets no Metro color parameters, so the set number makes no
                ' difference to the style here. With interface color 4, only the copied images
                ' differ between the two sets.
                DevComponents.DotNetBar.StyleManager.ChangeStyle(eStyle.Office2007Black, Color.Empty)

        End Select
        ' Called once per switch, after the style and the Metro colors are in place and before any
        ' image file is replaced.
        ZamienKoloryInterfejsu()

        ' Each line copies the set-numbered source to its fixed name with overwrite on. When a
        ' source is missing, that copy is skipped and any fixed-name file from an earlier switch
        ' stays as it was.
        If System.IO.File.Exists(SettingsExporter.BasePath & "other" & Path.DirectorySeparatorChar & "Skalowanie Zadanie" & My.Settings.Zestaw & ".png") Then System.IO.File.Copy(SettingsExporter.BasePath & "other" & Path.DirectorySeparatorChar & "Skalowanie Zadanie" & My.Settings.Zestaw & ".png", SettingsExporter.BasePath & "other" & Path.DirectorySeparatorChar & "Skaluj_zadanie.png", True)
        If System.IO.File.Exists(SettingsExporter.BasePath & "other" & Path.DirectorySeparatorChar & "Formatuj_bez_zmiany_Zadanie" & My.Settings.Zestaw & ".png") Then System.IO.File.Copy(SettingsExporter.BasePath & "other" & Path.DirectorySeparatorChar & "Formatuj_bez_zmiany_Zadanie" & My.Settings.Zestaw & ".png", SettingsExporter.BasePath & "other" & Path.DirectorySeparatorChar & "Formatuj_zadanie_bez_zmiany.png", True)

        If System.IO.File.Exists(SettingsExporter.BasePath & "other" & Path.DirectorySeparatorChar & "kadruj_zadanie_lewy_dolny" & My.Settings.Zestaw & ".png") Then System.IO.File.Copy(SettingsExporter.BasePath & "other" & Path.DirectorySeparatorChar & "kadruj_zadanie_lewy_dolny" & My.Settings.Zestaw & ".png", SettingsExporter.BasePath & "other" & Path.DirectorySeparatorChar & "Kadruj_Zadanie_lewy_dolny.png", True)
        If System.IO.File.Exists(SettingsExporter.BasePath & "other" & Path.DirectorySeparatorChar & "kadruj_zadanie_lewy_gorny" & My.Settings.Zestaw & ".png") Then System.IO.File.Copy(SettingsExporter.BasePath & "other" & Path.DirectorySeparatorChar & "kadruj_zadanie_lewy_gorny" & My.Settings.Zestaw & ".png", SettingsExporter.BasePath & "other" & Path.DirectorySeparatorChar & "Kadruj_Zadanie_lewy_gorny.png", True)
        If System.IO.File.Exists(SettingsExporter.BasePath & "other" & Path.DirectorySeparatorChar & "kadruj_zadanie_prawy_dolny" & My.Settings.Zestaw & ".png") Then System.IO.File.Copy(SettingsExporter.BasePath & "other" & Path.DirectorySeparatorChar & "kadruj_zadanie_prawy_dolny" & My.Settings.Zestaw & ".png", SettingsExporter.BasePath & "other" & Path.DirectorySeparatorChar & "Kadruj_Zadanie_prawy_dolny.png", True)
        If System.IO.File.Exists(SettingsExporter.BasePath & "other" & Path.DirectorySeparatorChar & "kadruj_zadanie_prawy_gorny" & My.Settings.Zestaw & ".png") Then System.IO.File.Copy(SettingsExporter.BasePath & "other" & Path.DirectorySeparatorChar & "kadruj_zadanie_prawy_gorny" & My.Settings.Zestaw & ".png", SettingsExporter.BasePath & "other" & Path.DirectorySeparatorChar & "Kadruj_Zadanie_prawy_gorny.png", True)

        ' A target is not always the source name minus the digit. The frame-position targets end
        ' in an underscore.
        If System.IO.File.Exists(SettingsExporter.BasePath & "other" & Path.DirectorySeparatorChar & "Odwroc_Zadanie" & My.Settings.Zestaw & ".png") Then System.IO.File.Copy(SettingsExporter.BasePath & "other" & Path.DirectorySeparatorChar & "Odwroc_Zadanie" & My.Settings.Zestaw & ".png", SettingsExporter.BasePath & "other" & Path.DirectorySeparatorChar & "Odwroc_zadanie.png", True)
        If System.IO.File.Exists(SettingsExporter.BasePath & "other" & Path.DirectorySeparatorChar & "Zadanie_polozenie_ramki_lewy_dolny" & My.Settings.Zestaw & ".png") Then System.IO.File.Copy(SettingsExporter.BasePath & "other" & Path.DirectorySeparatorChar & "Zadanie_polozenie_ramki_lewy_dolny" & My.Settings.Zestaw & ".png", SettingsExporter.BasePath & "other" & Path.DirectorySeparatorChar & "Zadanie_polozenie_ramki_lewy_dolny_.png", True)
        If System.IO.File.Exists(SettingsExporter.BasePath & "other" & Path.DirectorySeparatorChar & "Zadanie_polozenie_ramki_lewy_gorny" & My.Settings.Zestaw & ".png") Then System.IO.File.Copy(SettingsExporter.BasePath & "other" & Path.DirectorySeparatorChar & "Zadanie_polozenie_ramki_lewy_gorny" & My.Settings.Zestaw & ".png", SettingsExporter.BasePath & "other" & Path.DirectorySeparatorChar & "Zadanie_polozenie_ramki_lewy_gorny_.png", True)
        If System.IO.File.Exists(SettingsExporter.BasePath & "other" & Path.DirectorySeparatorChar & "Zadanie_polozenie_ramki_prawy_dolny" & My.Settings.Zestaw & ".png") Then System.IO.File.Copy(SettingsExporter.BasePath & "other" & Path.DirectorySeparatorChar & "Zadanie_polozenie_ramki_prawy_dolny" & My.Settings.Zestaw & ".png", SettingsExporter.BasePath & "other" & Path.DirectorySeparatorChar & "Zadanie_polozenie_ramki_prawy_dolny_.png", True)
        If System.IO.File.Exists(SettingsExporter.BasePath & "other" & Path.DirectorySeparatorChar & "Zadanie_polozenie_ramki_prawy_gorny" & My.Settings.Zestaw & ".png") Then System.IO.File.Copy(SettingsExporter.BasePath & "other" & Path.DirectorySeparatorChar & "Zadanie_polozenie_ramki_prawy_gorny" & My.Settings.Zestaw & ".png", SettingsExporter.BasePath & "other" & Path.DirectorySeparatorChar & "Zadanie_polozenie_ramki_prawy_gorny_.png", True)

        ' "pasuj_do_formatu_if" plus the set number is copied to the differently named
        ' "Skaluj_do_wszystkich_formatow.png". Only three handle corners (lower-left, upper-left,
        ' lower-right) are copied.
        If System.IO.File.Exists(SettingsExporter.BasePath & "other" & Path.DirectorySeparatorChar & "pasuj_do_formatu_if" & My.Settings.Zestaw & ".png") Then System.IO.File.Copy(SettingsExporter.BasePath & "other" & Path.DirectorySeparatorChar & "pasuj_do_formatu_if" & My.Settings.Zestaw & ".png", SettingsExporter.BasePath & "other" & Path.DirectorySeparatorChar & "Skaluj_do_wszystkich_formatow.png", True)
        If System.IO.File.Exists(SettingsExporter.BasePath & "other" & Path.DirectorySeparatorChar & "Uchwyt_Plus_lewy_dolny" & My.Settings.Zestaw & ".png") Then System.IO.File.Copy(SettingsExporter.BasePath & "other" & Path.DirectorySeparatorChar & "Uchwyt_Plus_lewy_dolny" & My.Settings.Zestaw & ".png", SettingsExporter.BasePath & "other" & Path.DirectorySeparatorChar & "Uchwyt_lewy_dolny.png", True)
        If System.IO.File.Exists(SettingsExporter.BasePath & "other" & Path.DirectorySeparatorChar & "Uchwyt_Plus_lewy_gorny" & My.Settings.Zestaw & ".png") Then System.IO.File.Copy(SettingsExporter.BasePath & "other" & Path.DirectorySeparatorChar & "Uchwyt_Plus_lewy_gorny" & My.Settings.Zestaw & ".png", SettingsExporter.BasePath & "other" & Path.DirectorySeparatorChar & "Uchwyt_lewy_gorny.png", True)
        If System.IO.File.Exists(SettingsExporter.BasePath & "other" & Path.DirectorySeparatorChar & "Uchwyt_Plus_prawy_dolny" & My.Settings.Zestaw & ".png") Then System.IO.File.Copy(SettingsExporter.BasePath & "other" & Path.DirectorySeparatorChar & "Uchwyt_Plus_prawy_dolny" & My.Settings.Zestaw & ".png", SettingsExporter.BasePath & "other" & Path.DirectorySeparatorChar & "Uchwyt_prawy_dolny.png", True)


        zmiana_kolorow = True
        ' Each of the fifteen fixed-name files written above is passed to exactly one loader, each
        ' time with True. The pairing does not follow the copy order: LoadLabelSettings gets the
        ' lower-right crop image, and LoadStripeSettings gets the upper-left one.
        SettingsExporter.LoadMarkSettings(SettingsExporter.BasePath & "other" & Path.DirectorySeparatorChar & "Skaluj_zadanie.png", True)
        SettingsExporter.LoadTagConfig(SettingsExporter.BasePath & "other" & Path.DirectorySeparatorChar & "Formatuj_zadanie_bez_zmiany.png", True)
        SettingsExporter.LoadPaserMarks(SettingsExporter.BasePath & "other" & Path.DirectorySeparatorChar & "Kadruj_Zadanie_lewy_dolny.png", True)
        SettingsExporter.LoadLabelSettings(SettingsExporter.BasePath & "other" & Path.DirectorySeparatorChar & "Kadruj_Zadanie_prawy_dolny.png", True)
        SettingsExporter.LoadStripeSettings(SettingsExporter.BasePath & "other" & Path.DirectorySeparatorChar & "Kadruj_Zadanie_lewy_gorny.png", True)
        SettingsExporter.LoadMarginSettings(SettingsExporter.BasePath & "other" & Path.DirectorySeparatorChar & "Zadanie_polozenie_ramki_prawy_dolny_.png", True)
        SettingsExporter.LoadSettings(SettingsExporter.BasePath & "other" & Path.DirectorySeparatorChar & "Zadanie_polozenie_ramki_prawy_gorny_.png", True)
        SettingsExporter.LoadMarkingSettings(SettingsExporter.BasePath & "other" & Path.DirectorySeparatorChar & "Zadanie_polozenie_ramki_lewy_gorny_.png", True)
        SettingsExporter.LoadReductionMarks(SettingsExporter.BasePath & "other" & Path.DirectorySeparatorChar & "Kadruj_Zadanie_prawy_gorny.png", True)
        SettingsExporter.LoadSignatureMarks(SettingsExporter.BasePath & "other" & Path.DirectorySeparatorChar & "Odwroc_zadanie.png", True)
        SettingsExporter.LoadCropMarks(SettingsExporter.BasePath & "other" & Path.DirectorySeparatorChar & "Zadanie_polozenie_ramki_lewy_dolny_.png", True)
        SettingsExporter.LoadSettingsFile(SettingsExporter.BasePath & "other" & Path.DirectorySeparatorChar & "Skaluj_do_wszystkich_formatow.png", True)
        SettingsExporter.LoadUchidaNames(SettingsExporter.BasePath & "other" & Path.DirectorySeparatorChar & "Uchwyt_lewy_dolny.png", True)
        SettingsExporter.LoadBrutPasMarks(SettingsExporter.BasePath & "other" & Path.DirectorySeparatorChar & "Uchwyt_lewy_gorny.png", True)
        SettingsExporter.LoadCustomMarkers(SettingsExporter.BasePath & "other" & Path.DirectorySeparatorChar & "Uchwyt_prawy_dolny.png", True)


        ' The saved values are written back while both flags are still True, so these writes also
        ' happen under the loading state.
        NUD_Sl_i.Value = Sl_i
        NUD_Sp_i.Value = Sp_i
        NUD_Sg_i.Value = Sg_i
        NUD_Sd_i.Value = Sd_i

        ' An exception from a copy or a loader leaves the method before this point. In that case
        ' both flags stay True and the wait cursor is not reset.
        zmiana_kolorow = False
        SettingsExporter.IsLoading = False
        zmiana_kolorow = False

        ' Rysuj_ctp runs only after the flags are cleared, so it sees the non-loading state. It is
        ' skipped while Form_PasekWykonaj.Resetowanie_ustawien is True.
        If Form_PasekWykonaj.Resetowanie_ustawien = False Then Rysuj_ctp(False)
        Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Copies the Enabled state of ButtonItem_NowaImpozycja2 onto ButtonItem_NowaImpozycja3 each
    ''' time it changes. The link goes one way, so changing item 3 directly does not affect item 2.
    ''' </summary>
    Private Sub SyncNewLayoutItemEnabled(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonItem_NowaImpozycja2.EnabledChanged
        ButtonItem_NowaImpozycja3.Enabled = ButtonItem_NowaImpozycja2.Enabled
    End Sub

    ''' <summary>
    ''' Keeps ButtonItem_ZapiszUstawieniaJako3 enabled exactly when ButtonItem_ZapiszUstawieniaJako2
    ''' is. As with the handler above, only changes on item 2 are copied across.
    ''' </summary>
    Private Sub SyncSaveSettingsItemEnabled(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonItem_ZapiszUstawieniaJako2.EnabledChanged
        ButtonItem_ZapiszUstawieniaJako3.Enabled = ButtonItem_ZapiszUstawieniaJako2.Enabled
    End Sub

End Class
End Namespace
