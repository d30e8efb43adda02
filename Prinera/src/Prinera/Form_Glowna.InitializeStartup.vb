' Startup loading, a ribbon selector for the print-area and size options, and a reset for the two
' PDF viewers, all as command handlers on the main form. InitializeStartup runs a fixed sequence
' of SettingsExporter validation, generation and load calls, building most file paths from
' SettingsExporter.BasePath, and advances the splash progress bar between them. It then enables or
' disables the custom-mark dialog controls depending on which marker files exist, and caches three
' combo selections. UpdatePaperButtonStates works like a radio group: it clears six buttons, marks
' the one given by the command parameter, then recalculates the print area and redraws.
' ResetViewers hides the viewer container, re-lays out both viewers and aligns their zoom before
' showing it again.
Imports System.IO
Imports DevComponents.DotNetBar
Imports SettingsExport

Namespace Prinera
Partial Public Class Form_Glowna
    Inherits DevComponents.DotNetBar.Office2007RibbonForm

    ''' <summary>
    ''' Each step runs only after the previous call returns, and no return value is checked, so a
    ''' failing loader doesn't stop the later ones unless it throws.
    ''' </summary>
    Private Sub InitializeStartup(d As Object, e As EventArgs) Handles ReadMarksCommand.Executed

        ' The bar advances 24 times in this method, one step for most calls or pairs of calls.
        ' Adding or removing a step changes how far it gets, so the bar's Maximum has to leave
        ' room for every increment.
        SplashScreen1.ProgressBar_Splash1.Value = SplashScreen1.ProgressBar_Splash1.Value + 1

        SettingsExporter.ValidateFirstTemplate()
        SplashScreen1.ProgressBar_Splash1.Value = SplashScreen1.ProgressBar_Splash1.Value + 1

        SettingsExporter.ValidateSecondTemplate()
        SplashScreen1.ProgressBar_Splash1.Value = SplashScreen1.ProgressBar_Splash1.Value + 1

        ' The source-file and PDF validations share the single increment that follows them.
        SettingsExporter.ValidateSourceFile()

        SettingsExporter.ValidatePdfFiles()

        SplashScreen1.ProgressBar_Splash1.Value = SplashScreen1.ProgressBar_Splash1.Value + 1

        SettingsExporter.CreateSwatchPdf()
        SplashScreen1.ProgressBar_Splash1.Value = SplashScreen1.ProgressBar_Splash1.Value + 1

        SettingsExporter.CreateGridTemplates()

        SplashScreen1.ProgressBar_Splash1.Value = SplashScreen1.ProgressBar_Splash1.Value + 1

        SettingsExporter.LoadJdfTemplates()
        SplashScreen1.ProgressBar_Splash1.Value = SplashScreen1.ProgressBar_Splash1.Value + 1
        SettingsExporter.LoadTemplates()
        SplashScreen1.ProgressBar_Splash1.Value = SplashScreen1.ProgressBar_Splash1.Value + 1

        SettingsExporter.LoadSpotColors()
        SplashScreen1.ProgressBar_Splash1.Value = SplashScreen1.ProgressBar_Splash1.Value + 1

        SettingsExporter.FillPaperSizes()
        SplashScreen1.ProgressBar_Splash1.Value = SplashScreen1.ProgressBar_Splash1.Value + 1

        ' FillBoardSizes has no increment of its own; the next step covers it.
        SettingsExporter.FillBoardSizes()

        SplashScreen1.ProgressBar_Splash1.Value = SplashScreen1.ProgressBar_Splash1.Value + 1

        SettingsExporter.LoadLookup()
        SplashScreen1.ProgressBar_Splash1.Value = SplashScreen1.ProgressBar_Splash1.Value + 1
        ' Each loader gets BasePath joined with a file name from StringTable, plus True as its
        ' second argument.
        SettingsExporter.LoadMarkSettings(SettingsExporter.BasePath & StringTable.StringTable.LookupString(160140), True)
        SplashScreen1.ProgressBar_Splash1.Value = SplashScreen1.ProgressBar_Splash1.Value + 1
        SettingsExporter.LoadTagConfig(SettingsExporter.BasePath & StringTable.StringTable.LookupString(160660), True)
        SplashScreen1.ProgressBar_Splash1.Value = SplashScreen1.ProgressBar_Splash1.Value + 1
        ' This file name is a literal, not a StringTable lookup, and this call and the next share
        ' one progress step.
        SettingsExporter.LoadPaserMarks(SettingsExporter.BasePath & "\rozkladanie.ini", True)
        SettingsExporter.LoadBrutPasMarks(SettingsExporter.BasePath & StringTable.StringTable.LookupString(148692), True)
        SplashScreen1.ProgressBar_Splash1.Value = SplashScreen1.ProgressBar_Splash1.Value + 1
        SettingsExporter.LoadLabelSettings(SettingsExporter.BasePath & StringTable.StringTable.LookupString(148974), True)
        SplashScreen1.ProgressBar_Splash1.Value = SplashScreen1.ProgressBar_Splash1.Value + 1
        SettingsExporter.LoadStripeSettings(SettingsExporter.BasePath & StringTable.StringTable.LookupString(150508), True)
        SplashScreen1.ProgressBar_Splash1.Value = SplashScreen1.ProgressBar_Splash1.Value + 1
        SettingsExporter.LoadMarginSettings(SettingsExporter.BasePath & StringTable.StringTable.LookupString(159818), True)
        SplashScreen1.ProgressBar_Splash1.Value = SplashScreen1.ProgressBar_Splash1.Value + 1
        SettingsExporter.LoadSettings(SettingsExporter.BasePath & StringTable.StringTable.LookupString(159430), True)
        SplashScreen1.ProgressBar_Splash1.Value = SplashScreen1.ProgressBar_Splash1.Value + 1
        SettingsExporter.LoadMarkingSettings(SettingsExporter.BasePath & StringTable.StringTable.LookupString(154434), True)
        SplashScreen1.ProgressBar_Splash1.Value = SplashScreen1.ProgressBar_Splash1.Value + 1
        SettingsExporter.LoadReductionMarks(SettingsExporter.BasePath & StringTable.StringTable.LookupString(155416), True)
        SplashScreen1.ProgressBar_Splash1.Value = SplashScreen1.ProgressBar_Splash1.Value + 1
        SettingsExporter.LoadSignatureMarks(SettingsExporter.BasePath & StringTable.StringTable.LookupString(154764), True)
        SplashScreen1.ProgressBar_Splash1.Value = SplashScreen1.ProgressBar_Splash1.Value + 1
        SettingsExporter.LoadCropMarks(SettingsExporter.BasePath & StringTable.StringTable.LookupString(155188), True)
        SplashScreen1.ProgressBar_Splash1.Value = SplashScreen1.ProgressBar_Splash1.Value + 1
        SettingsExporter.LoadSettingsFile(SettingsExporter.BasePath & StringTable.StringTable.LookupString(157106), True)
        SplashScreen1.ProgressBar_Splash1.Value = SplashScreen1.ProgressBar_Splash1.Value + 1
        ' The last three loaders don't advance the bar, and LoadUchidaMarkers is the only one
        ' called without the True argument.
        SettingsExporter.LoadUchidaMarkers(SettingsExporter.BasePath & StringTable.StringTable.LookupString(93828))
        SettingsExporter.LoadUchidaNames(SettingsExporter.BasePath & StringTable.StringTable.LookupString(161912), True)
        SettingsExporter.LoadCustomMarkers(SettingsExporter.BasePath & StringTable.StringTable.LookupString(163444), True)

        ' Each of the four .msk files controls one switch. A missing file disables its switch, but
        ' an existing file doesn't re-enable it, so the switch keeps whatever state it already
        ' had.
        If File.Exists(SettingsExporter.BasePath + "\Znacznik_Wlasny\8x1L.msk") = False Then
            CustomMarksDialog.OddLeftSwitch.Enabled = False
        End If

        If File.Exists(SettingsExporter.BasePath + "\Znacznik_Wlasny\8x1P.msk") = False Then
            CustomMarksDialog.OddRightSwitch.Enabled = False
        End If

        If File.Exists(SettingsExporter.BasePath + "\Znacznik_Wlasny\8x2L.msk") = False Then
            CustomMarksDialog.EvenLeftSwitch.Enabled = False
        End If

        If File.Exists(SettingsExporter.BasePath + "\Znacznik_Wlasny\8x2P.msk") = False Then
            CustomMarksDialog.EvenRightSwitch.Enabled = False
        End If

        ' The horizontal and vertical controls follow their switch. For example, if 8x1P.msk is
        ' missing, OddRightSwitch, OddRightHorizontal and OddRightVertical all end up disabled.
        CustomMarksDialog.OddLeftHorizontal.Enabled = CustomMarksDialog.OddLeftSwitch.Enabled
        CustomMarksDialog.OddLeftVertical.Enabled = CustomMarksDialog.OddLeftSwitch.Enabled

        CustomMarksDialog.OddRightHorizontal.Enabled = CustomMarksDialog.OddRightSwitch.Enabled
        CustomMarksDialog.OddRightVertical.Enabled = CustomMarksDialog.OddRightSwitch.Enabled

        CustomMarksDialog.EvenLeftHorizontal.Enabled = CustomMarksDialog.EvenLeftSwitch.Enabled
        CustomMarksDialog.EvenLeftVertical.Enabled = CustomMarksDialog.EvenLeftSwitch.Enabled

        CustomMarksDialog.EvenRightHorizontal.Enabled = CustomMarksDialog.EvenRightSwitch.Enabled
        CustomMarksDialog.EvenRightVertical.Enabled = CustomMarksDialog.EvenRightSwitch.Enabled

        ' A combo with no selection throws on ToString. The Catch lets startup finish, but fields
        ' after the failing line keep their earlier values.
        Try
            CB_papier_cyfra_text = CB_papier_cyfra.SelectedItem.ToString
            CB_papier_offset_text = CB_papier_I.SelectedItem.ToString
            CB_plates_text = CB_plyty_I.SelectedItem.ToString
        Catch ex As Exception

        End Try

    End Sub


    ''' <summary>
    ''' CommandParameter holds the option number from 1 to 6. Each number checks one button, makes
    ''' its font bold and enables its matching _ZMB item.
    ''' </summary>
    Private Sub UpdatePaperButtonStates(d As Object, e As EventArgs) Handles CMD_ZmianaPolaZadrukuOffset.Executed

        ' The sender is expected to be the command source, because its CommandParameter selects
        ' the option below.
        Dim cmd As ICommandSource = TryCast(d, ICommandSource)

        ' All six buttons are cleared first, so at most one is checked when the method ends.
        sb_PoleZadruku.Checked = False
        sb_PoleZadrukuChwyt.Checked = False
        sb_RozmiarPapieru.Checked = False
        sb_RozmiarPapieruChwyt.Checked = False
        sb_RozmiarPlyty.Checked = False
        sb_RozmiarMakiety.Checked = False

        ' Every font here uses the same name, decoded from a byte array by GLOBALCONFIGSPACE.ENC,
        ' at 9 points with character-set byte 238. Only the style switches between Regular and
        ' Bold.
        sb_PoleZadruku.Font = New Drawing.Font(GLOBALCONFIGSPACE.ENC.GetString(New Byte() {65, 114, 105, 97, 108, 32, 67, 69, 32}), 9.0!, Drawing.FontStyle.Regular, GraphicsUnit.Point, CType(238, Byte))

        sb_PoleZadruku_ZMB.Enabled = False
        sb_PoleZadrukuChwyt.Font = New Drawing.Font(GLOBALCONFIGSPACE.ENC.GetString(New Byte() {65, 114, 105, 97, 108, 32, 67, 69, 32}), 9.0!, Drawing.FontStyle.Regular, GraphicsUnit.Point, CType(238, Byte))

        sb_PoleZadrukuChwyt_ZMB.Enabled = False
        sb_RozmiarPapieru.Font = New Drawing.Font(GLOBALCONFIGSPACE.ENC.GetString(New Byte() {65, 114, 105, 97, 108, 32, 67, 69, 32}), 9.0!, Drawing.FontStyle.Regular, GraphicsUnit.Point, CType(238, Byte))

        sb_RozmiarPapieru_ZMB.Enabled = False
        sb_RozmiarPapieruChwyt.Font = New Drawing.Font(GLOBALCONFIGSPACE.ENC.GetString(New Byte() {65, 114, 105, 97, 108, 32, 67, 69, 32}), 9.0!, Drawing.FontStyle.Regular, GraphicsUnit.Point, CType(238, Byte))

        sb_RozmiarPapieruChwyt_ZMB.Enabled = False
        sb_RozmiarPlyty.Font = New Drawing.Font(GLOBALCONFIGSPACE.ENC.GetString(New Byte() {65, 114, 105, 97, 108, 32, 67, 69, 32}), 9.0!, Drawing.FontStyle.Regular, GraphicsUnit.Point, CType(238, Byte))

        sb_RozmiarPlyty_ZMB.Enabled = False
        sb_RozmiarMakiety.Font = New Drawing.Font(GLOBALCONFIGSPACE.ENC.GetString(New Byte() {65, 114, 105, 97, 108, 32, 67, 69, 32}), 9.0!, Drawing.FontStyle.Regular, GraphicsUnit.Point, CType(238, Byte))

        sb_RozmiarMakiety_ZMB.Enabled = False

        ' Int truncates the parameter before comparing it, so a parameter of "4" checks
        ' sb_RozmiarPapieruChwyt. A value outside 1–6 leaves every button unchecked and every _ZMB
        ' item disabled.
        If Int(cmd.CommandParameter) = 1 Then
            sb_PoleZadruku.Checked = True
            sb_PoleZadruku.Font = New Drawing.Font(GLOBALCONFIGSPACE.ENC.GetString(New Byte() {65, 114, 105, 97, 108, 32, 67, 69, 32}), 9.0!, Drawing.FontStyle.Bold, GraphicsUnit.Point, CType(238, Byte))

            sb_PoleZadruku_ZMB.Enabled = True
        End If

        If Int(cmd.CommandParameter) = 2 Then
            sb_PoleZadrukuChwyt.Checked = True
            sb_PoleZadrukuChwyt.Font = New Drawing.Font(GLOBALCONFIGSPACE.ENC.GetString(New Byte() {65, 114, 105, 97, 108, 32, 67, 69, 32}), 9.0!, Drawing.FontStyle.Bold, GraphicsUnit.Point, CType(238, Byte))

            sb_PoleZadrukuChwyt_ZMB.Enabled = True
        End If

        If Int(cmd.CommandParameter) = 3 Then
            sb_RozmiarPapieru.Checked = True
            sb_RozmiarPapieru.Font = New Drawing.Font(GLOBALCONFIGSPACE.ENC.GetString(New Byte() {65, 114, 105, 97, 108, 32, 67, 69, 32}), 9.0!, Drawing.FontStyle.Bold, GraphicsUnit.Point, CType(238, Byte))

            sb_RozmiarPapieru_ZMB.Enabled = True
        End If

        If Int(cmd.CommandParameter) = 4 Then
            sb_RozmiarPapieruChwyt.Checked = True
            sb_RozmiarPapieruChwyt.Font = New Drawing.Font(GLOBALCONFIGSPACE.ENC.GetString(New Byte() {65, 114, 105, 97, 108, 32, 67, 69, 32}), 9.0!, Drawing.FontStyle.Bold, GraphicsUnit.Point, CType(238, Byte))

            sb_RozmiarPapieruChwyt_ZMB.Enabled = True
        End If

        If Int(cmd.CommandParameter) = 5 Then
            sb_RozmiarPlyty.Checked = True
            sb_RozmiarPlyty.Font = New Drawing.Font(GLOBALCONFIGSPACE.ENC.GetString(New Byte() {65, 114, 105, 97, 108, 32, 67, 69, 32}), 9.0!, Drawing.FontStyle.Bold, GraphicsUnit.Point, CType(238, Byte))

            sb_RozmiarPlyty_ZMB.Enabled = True
        End If

        If Int(cmd.CommandParameter) = 6 Then
            sb_RozmiarMakiety.Checked = True
            sb_RozmiarMakiety.Font = New Drawing.Font(GLOBALCONFIGSPACE.ENC.GetString(New Byte() {65, 114, 105, 97, 108, 32, 67, 69, 32}), 9.0!, Drawing.FontStyle.Bold, GraphicsUnit.Point, CType(238, Byte))

            sb_RozmiarMakiety_ZMB.Enabled = True
        End If


        ' Only the plate-size and mockup-size buttons expose sub-items, and only while checked.
        If sb_RozmiarPlyty.Checked = True Then
            sb_RozmiarPlyty.ShowSubItems = True
        Else
            sb_RozmiarPlyty.ShowSubItems = False
        End If

        If sb_RozmiarMakiety.Checked = True Then
            sb_RozmiarMakiety.ShowSubItems = True
        Else
            sb_RozmiarMakiety.ShowSubItems = False
        End If

        ' The print area is recalculated after the selection changes and before Rysuj_ctp redraws,
        ' so the drawing uses the new choice.
        SettingsExporter.RecalculatePrintArea()


        Rysuj_ctp(False)

    End Sub

    ''' <summary>
    ''' Resets both viewers to the default work mode and cursor, refits them to the container and
    ''' gives Viewer2I the same zoom as Viewer1I.
    ''' </summary>
    Private Sub ResetViewers(d As Object, e As EventArgs) Handles CMD_VieweryI_Fit.Executed
        ' The container stays hidden while docking and zoom change, so the intermediate layouts
        ' never show.
        sc_VieweryI.Visible = False
        ' Both toggle buttons are cleared to match the Automatic work mode set below.
        btn_Lupka_I.Checked = False
        btn_WorkMode_I.Checked = False
        Viewer1I.WorkMode = O2S.Components.PDFView4NET.UserInteractiveWorkMode.Automatic
        Viewer2I.WorkMode = O2S.Components.PDFView4NET.UserInteractiveWorkMode.Automatic

        Viewer1I.Cursor = Cursors.Default
        Viewer2I.Cursor = Cursors.Default

        ' Viewer2I copies Viewer1I's zoom before re-docking, so both go through the layout change
        ' at the same zoom.
        Viewer2I.Zoom = Viewer1I.Zoom

        ' Setting Dock to Fill when it is already Fill changes nothing. Switching to None first
        ' forces both viewers to fill the current container size again.
        Viewer1I.Dock = DockStyle.None
        Viewer2I.Dock = DockStyle.None

        Viewer1I.Dock = DockStyle.Fill
        Viewer2I.Dock = DockStyle.Fill

        ' Custom zoom mode keeps an explicit zoom value instead of a fit mode.
        Viewer1I.ZoomMode = O2S.Components.PDFView4NET.PDFZoomMode.Custom
        Viewer2I.ZoomMode = O2S.Components.PDFView4NET.PDFZoomMode.Custom

        ' The zoom is copied again after re-docking and the mode change, so both viewers end equal
        ' even if those steps changed Viewer1I.Zoom.
        Viewer2I.Zoom = Viewer1I.Zoom
        sc_VieweryI.Visible = True
    End Sub

End Class
End Namespace
