' Lets the user pick an output sheet size from two series of three sizes and a printing layout,
' stores those choices in the shared SheetData state, and rebuilds the SheetData layout tables for
' the chosen size. Load applies the color scheme, applies default selections once, and fills the
' size labels from the Form_PapieryWyjscioweKreator default instance. The two click handlers keep
' one size button and one layout button checked. Confirming with btn_OK1 must set the layout flags
' before it calls an InicjacjaTabel method, because each of those methods reads PartialMirrored to
' decide which table level to enable. Each initializer also writes eight blank preview PDFs under
' BasePath when they are not already there.
Imports ceTe.DynamicPDF
Imports Color = System.Drawing.Color
Imports System.IO
Imports KeyHandling

Namespace Prinera
''' <summary>
''' Dialog form whose results are the SheetData fields it writes and the DialogResult it sets. The
''' six size buttons and the five layout buttons are kept exclusive by the click handlers below, not
''' by control grouping.
''' </summary>
Public Class Form_WyborKreatora

    ''' <summary>
    ''' Turns the checked buttons into SheetData fields, asks the paper form to compute its series,
    ''' rebuilds the tables and closes with OK. Each If writes only when its button is checked, so
    ''' if no size button or no layout button were checked, the earlier SheetData values would stay
    ''' unchanged. Load's first-run defaults and the exclusive click handlers are what normally
    ''' leave one button of each kind checked.
    ''' </summary>
    Private Sub btn_OK1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_OK1.Click


        ' The size index 1 to 3 is shared by both series. RBA2 and RBB2 both give FormatIndex 2
        ' and differ only in FormatSeries; for example, RBB2 gives index 2 with series "B".
        If Me.RBA1.Checked Then SheetData.FormatIndex = 1
        If Me.RBA2.Checked Then SheetData.FormatIndex = 2
        If Me.RBA3.Checked Then SheetData.FormatIndex = 3
        If Me.RBA1.Checked Then SheetData.FormatSeries = "A"
        If Me.RBA2.Checked Then SheetData.FormatSeries = "A"
        If Me.RBA3.Checked Then SheetData.FormatSeries = "A"
        If Me.RBB1.Checked Then SheetData.FormatIndex = 1
        If Me.RBB2.Checked Then SheetData.FormatIndex = 2
        If Me.RBB3.Checked Then SheetData.FormatIndex = 3
        If Me.RBB1.Checked Then SheetData.FormatSeries = "B"
        If Me.RBB2.Checked Then SheetData.FormatSeries = "B"
        If Me.RBB3.Checked Then SheetData.FormatSeries = "B"
        ' Each layout button assigns all five layout flags, so that one flag ends True and flags
        ' from an earlier choice do not linger. For example, a previous PartialMirrored = True is
        ' cleared when single-sided is picked.
        If Me.ButtonX_JednostronnyK.Checked Then
            SheetData.SingleSided = True
            SheetData.PartialDoubleSided = False
            SheetData.PartialMirrored = False
            SheetData.DoubleSided = False
            SheetData.Mirrored = False
        End If
        If Me.ButtonX_DwustronnyPelnyKB.Checked Then
            SheetData.SingleSided = False
            SheetData.PartialDoubleSided = False
            SheetData.DoubleSided = True
            SheetData.Mirrored = False
            SheetData.PartialMirrored = False
        End If
        ' DwustronnyPelnyKC sets Mirrored, not DoubleSided. In this file only PartialMirrored is
        ' read back, by the table initializers; the other four flags are stored for other code
        ' that reads SheetData.
        If Me.ButtonX_DwustronnyPelnyKC.Checked Then
            SheetData.SingleSided = False
            SheetData.PartialDoubleSided = False
            SheetData.DoubleSided = False
            SheetData.Mirrored = True
            SheetData.PartialMirrored = False
        End If
        ' DwustronnyNiepelnyKB and DwustronnyNiepelnyKC differ only in whether PartialDoubleSided
        ' or PartialMirrored becomes True. Only the second choice changes which table level the
        ' initializers enable.
        If Me.ButtonX_DwustronnyNiepelnyKB.Checked Then
            SheetData.SingleSided = False
            SheetData.PartialDoubleSided = True
            SheetData.PartialMirrored = False
            SheetData.DoubleSided = False
            SheetData.Mirrored = False
        End If
        If Me.ButtonX_DwustronnyNiepelnyKC.Checked Then
            SheetData.SingleSided = False
            SheetData.PartialDoubleSided = False
            SheetData.PartialMirrored = True
            SheetData.DoubleSided = False
            SheetData.Mirrored = False
        End If

        ' Called with the series letter just stored, so the paper form works with the current A or
        ' B choice. Accessing My.Forms creates that form's default instance if it does not exist
        ' yet.
        My.Forms.Form_PapieryWyjscioweKreator.
            WyliczSzereg(SheetData.FormatSeries)

        ' The table builder is chosen by FormatIndex alone, so A2 and B2 both run
        ' InicjacjaTabelA2, and the series reaches only WyliczSzereg. This call must come after
        ' the layout flags above, because the builders branch on PartialMirrored. An exception
        ' from the PDF writing inside them leaves this form open without DialogResult set.
        If SheetData.FormatIndex = 1 Then
            InicjacjaTabelA1()
        End If
        If SheetData.FormatIndex = 2 Then
            InicjacjaTabelA2()
        End If
        If SheetData.FormatIndex = 3 Then
            InicjacjaTabelA3()
        End If
        ' The code that opened this form modally reads OK from DialogResult; the explicit Close
        ' then ends the dialog.
        DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    ''' <summary>
    ''' Prepares the form while it is still invisible. It applies the color scheme, styles the
    ''' buttons, applies the default selection once, and shows the current output paper sizes.
    ''' </summary>
    Private Sub Form_WyborKreatora_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load


        ' Starting fully transparent hides the restyling and the default clicks below. The Shown
        ' handler raises Opacity again after the form is displayed.
        Me.Opacity = 0.0

        ' The color scheme is applied before the per-button color tables below, so any ColorTable
        ' the scheme gives these buttons is replaced by the explicit assignments.
        SettingsExport.SettingsExporter.ApplyColorScheme(Me)

        ' The layout buttons are styled on every load. The size buttons get the same color table
        ' only inside the first-run block below.
        ButtonX_JednostronnyK.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        ButtonX_DwustronnyPelnyKB.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        ButtonX_DwustronnyPelnyKC.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        ButtonX_DwustronnyNiepelnyKB.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        ButtonX_DwustronnyNiepelnyKC.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground

        ' This block runs only while the shared flag is False, and it sets the flag True at its
        ' end. The defaults therefore apply once, until other code resets the flag, and later
        ' loads skip this block.
        If App.Geometry.ImpositionState.IsGripperSingleMode = False Then


            ' All checks are cleared first so that the two PerformClick calls below leave one
            ' layout button and one size button checked.
            ButtonX_JednostronnyK.Checked = False
            ButtonX_DwustronnyPelnyKB.Checked = False
            ButtonX_DwustronnyPelnyKC.Checked = False
            ButtonX_DwustronnyNiepelnyKB.Checked = False
            ButtonX_DwustronnyNiepelnyKC.Checked = False

            ' The size buttons receive their orange color table only on this first-run pass.
            RBA1.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
            RBA2.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
            RBA3.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground

            RBB1.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
            RBB2.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
            RBB3.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground

            RBA1.Checked = False
            RBA2.Checked = False
            RBA3.Checked = False

            RBB1.Checked = False
            RBB2.Checked = False
            RBB3.Checked = False


            ' PerformClick raises the Click events handled by ButtonsRozkladu and RadioButtons.
            ' The defaults, single-sided layout and size A1, therefore go through the same
            ' exclusivity logic as a user click.
            ButtonX_JednostronnyK.PerformClick()
            RBA1.PerformClick()

            ' Setting the flag last means that an exception in the clicks above leaves it False,
            ' so the defaults are tried again on the next load.
            App.Geometry.ImpositionState.IsGripperSingleMode = True
        End If

        ' Each label joins width and height from the paper form as "W x H mm"; for example, width
        ' 500 and height 700 give "500 x 700 mm". The & operator converts the numbers with the
        ' current culture, so fractional sizes show that culture's decimal separator.
        Lbl_Wyjsciowy_A1.Text = My.Forms.Form_PapieryWyjscioweKreator.PaperA1Width &
                                " x " & My.Forms.Form_PapieryWyjscioweKreator.PaperA1Height & " mm"

        Lbl_Wyjsciowy_A2.Text = My.Forms.Form_PapieryWyjscioweKreator.PaperA2Width &
                                " x " & My.Forms.Form_PapieryWyjscioweKreator.PaperA2Height & " mm"

        Lbl_Wyjsciowy_A3.Text = My.Forms.Form_PapieryWyjscioweKreator.PaperA3Width &
                                " x " & My.Forms.Form_PapieryWyjscioweKreator.PaperA3Height & " mm"

        Lbl_Wyjsciowy_B1.Text = My.Forms.Form_PapieryWyjscioweKreator.PaperB1Width &
                                " x " & My.Forms.Form_PapieryWyjscioweKreator.PaperB1Height & " mm"

        Lbl_Wyjsciowy_B2.Text = My.Forms.Form_PapieryWyjscioweKreator.PaperB2Width &
                                " x " & My.Forms.Form_PapieryWyjscioweKreator.PaperB2Height & " mm"

        Lbl_Wyjsciowy_B3.Text = My.Forms.Form_PapieryWyjscioweKreator.PaperB3Width &
                                " x " & My.Forms.Form_PapieryWyjscioweKreator.PaperB3Height & " mm"


    End Sub

    ''' <summary>
    ''' Keeps the five layout buttons mutually exclusive by checking the sender and unchecking the
    ''' other four. The sender is matched by its Name string through late binding. Renaming a button
    ''' in the designer without changing the literal here makes its click change nothing, and Load's
    ''' PerformClick relies on the same matching.
    ''' </summary>
    Private Sub ButtonsRozkladu(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX_JednostronnyK.Click, ButtonX_DwustronnyPelnyKB.Click, ButtonX_DwustronnyPelnyKC.Click, ButtonX_DwustronnyNiepelnyKB.Click, ButtonX_DwustronnyNiepelnyKC.Click


        ' Each branch sets all five Checked values, so the result does not depend on which button
        ' was checked before.
        If sender.Name.ToString() = "ButtonX_JednostronnyK" Then

            ButtonX_JednostronnyK.Checked = True
            ButtonX_DwustronnyPelnyKB.Checked = False
            ButtonX_DwustronnyPelnyKC.Checked = False
            ButtonX_DwustronnyNiepelnyKB.Checked = False
            ButtonX_DwustronnyNiepelnyKC.Checked = False

        End If

        If sender.Name.ToString() = "ButtonX_DwustronnyPelnyKB" Then


            ButtonX_JednostronnyK.Checked = False
            ButtonX_DwustronnyPelnyKB.Checked = True
            ButtonX_DwustronnyPelnyKC.Checked = False
            ButtonX_DwustronnyNiepelnyKB.Checked = False
            ButtonX_DwustronnyNiepelnyKC.Checked = False

        End If

        If sender.Name.ToString() = "ButtonX_DwustronnyPelnyKC" Then

            ButtonX_JednostronnyK.Checked = False
            ButtonX_DwustronnyPelnyKB.Checked = False
            ButtonX_DwustronnyPelnyKC.Checked = True
            ButtonX_DwustronnyNiepelnyKB.Checked = False
            ButtonX_DwustronnyNiepelnyKC.Checked = False

        End If

        If sender.Name.ToString() = "ButtonX_DwustronnyNiepelnyKB" Then


            ButtonX_JednostronnyK.Checked = False
            ButtonX_DwustronnyPelnyKB.Checked = False
            ButtonX_DwustronnyPelnyKC.Checked = False
            ButtonX_DwustronnyNiepelnyKB.Checked = True
            ButtonX_DwustronnyNiepelnyKC.Checked = False

        End If

        If sender.Name.ToString() = "ButtonX_DwustronnyNiepelnyKC" Then


            ButtonX_JednostronnyK.Checked = False
            ButtonX_DwustronnyPelnyKB.Checked = False
            ButtonX_DwustronnyPelnyKC.Checked = False
            ButtonX_DwustronnyNiepelnyKB.Checked = False
            ButtonX_DwustronnyNiepelnyKC.Checked = True

        End If

    End Sub

    ''' <summary>
    ''' Runs after the form is first displayed. It undoes the transparency set in Load and moves the
    ''' focus to the OK button.
    ''' </summary>
    Private Sub Form_WyborKreatora_Shown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Shown


        Me.Opacity = 100.0
        btn_OK1.Focus()

    End Sub


    ''' <summary>
    ''' Makes the six size buttons act as one radio group across both series. Checking any A or B
    ''' size unchecks the other five, so btn_OK1_Click derives a single FormatIndex and FormatSeries
    ''' pair. Matching is by Name string, as in ButtonsRozkladu.
    ''' </summary>
    Private Sub RadioButtons(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RBA1.Click, RBA2.Click, RBA3.Click, RBB1.Click, _
        RBB2.Click, RBB3.Click
        ' RBA1 also unchecks all three B buttons, because A and B sizes share one selection.
        If sender.Name.ToString() = "RBA1" Then

            RBA1.Checked = True
            RBA2.Checked = False
            RBA3.Checked = False

            RBB1.Checked = False
            RBB2.Checked = False
            RBB3.Checked = False

        End If


        If sender.Name.ToString() = "RBA2" Then

            RBA1.Checked = False
            RBA2.Checked = True
            RBA3.Checked = False

            RBB1.Checked = False
            RBB2.Checked = False
            RBB3.Checked = False

        End If

        If sender.Name.ToString() = "RBA3" Then

            RBA1.Checked = False
            RBA2.Checked = False
            RBA3.Checked = True

            RBB1.Checked = False
            RBB2.Checked = False
            RBB3.Checked = False

        End If

        If sender.Name.ToString() = "RBB1" Then

            RBA1.Checked = False
            RBA2.Checked = False
            RBA3.Checked = False

            RBB1.Checked = True
            RBB2.Checked = False
            RBB3.Checked = False

        End If


        If sender.Name.ToString() = "RBB2" Then

            RBA1.Checked = False
            RBA2.Checked = False
            RBA3.Checked = False

            RBB1.Checked = False
            RBB2.Checked = True
            RBB3.Checked = False

        End If

        If sender.Name.ToString() = "RBB3" Then

            RBA1.Checked = False
            RBA2.Checked = False
            RBA3.Checked = False

            RBB1.Checked = False
            RBB2.Checked = False
            RBB3.Checked = True

        End If

    End Sub

    ''' <summary>
    ''' Opens the paper-size form modally. Only when it returns OK are the settings exported and the
    ''' six size labels rewritten from that form's properties; on any other result the labels keep
    ''' their old text.
    ''' </summary>
    Private Sub ButtonX1_Click(sender As Object, e As EventArgs) Handles ButtonX1.Click


        My.Forms.Form_PapieryWyjscioweKreator.ShowDialog()

        If (My.Forms.Form_PapieryWyjscioweKreator.DialogResult = Windows.Forms.DialogResult.OK) Then


            ' Settings are exported before the labels are refreshed, so an exception here leaves
            ' the labels showing the previous sizes.
            SettingsExport.SettingsExporter.ExportSettings()

            ' These six assignments repeat the ones in Load, so a change to the label format has
            ' to be made in both places.
            Lbl_Wyjsciowy_A1.Text = My.Forms.Form_PapieryWyjscioweKreator.PaperA1Width &
                                    " x " & My.Forms.Form_PapieryWyjscioweKreator.PaperA1Height & " mm"

            Lbl_Wyjsciowy_A2.Text = My.Forms.Form_PapieryWyjscioweKreator.PaperA2Width &
                                    " x " & My.Forms.Form_PapieryWyjscioweKreator.PaperA2Height & " mm"

            Lbl_Wyjsciowy_A3.Text = My.Forms.Form_PapieryWyjscioweKreator.PaperA3Width &
                                    " x " & My.Forms.Form_PapieryWyjscioweKreator.PaperA3Height & " mm"

            Lbl_Wyjsciowy_B1.Text = My.Forms.Form_PapieryWyjscioweKreator.PaperB1Width &
                                    " x " & My.Forms.Form_PapieryWyjscioweKreator.PaperB1Height & " mm"

            Lbl_Wyjsciowy_B2.Text = My.Forms.Form_PapieryWyjscioweKreator.PaperB2Width &
                                    " x " & My.Forms.Form_PapieryWyjscioweKreator.PaperB2Height & " mm"

            Lbl_Wyjsciowy_B3.Text = My.Forms.Form_PapieryWyjscioweKreator.PaperB3Width &
                                    " x " & My.Forms.Form_PapieryWyjscioweKreator.PaperB3Height & " mm"

            ' Refresh repaints the form at once, so the new label texts appear before control
            ' returns to the message loop.
            Me.Refresh()
        End If

    End Sub

#Region "Inicjacje Rozkładów"

    ''' <summary>
    ''' Rebuilds every SheetData layout table for size index 1, enables one table level depending on
    ''' PartialMirrored, and then makes sure the preview files exist. No ReDim here uses Preserve,
    ''' so all earlier placements, rotations and flags are discarded and reset to their type
    ''' defaults. The loops then set the flags to False and colors 1 to 10 to White. Across levels
    ''' H, G, F, E, D, B and A, the first two bounds give 1, 2, 4, 8, 16, 32 and 64 cells, each
    ''' level doubling the one before; C is 4 by 6.
    ''' </summary>
    Public Sub InicjacjaTabelA1()


        ' ----------------------------- Inicjacja A1 ---------------------------------------

        Dim i As Integer = 0
        ' The four counters are reused by every nested loop below. In each loop the last color
        ' index k runs from 1 to 10, so slot 0 of every color array keeps the default Color value
        ' instead of White.
        Dim j As Integer = 0
        Dim x As Integer = 0
        Dim k As Integer = 0

        ' --------------------------------- KOLOR ARKUSZA OBCIĘŚCIA -----------------------------------

        ReDim SheetData.ColorsH(0 To 0, 0 To 0, 0 To 1, 0 To 10)
        ' Level H holds a single cell, with a two-slot third index like every other level.
        ReDim SheetData.EnabledH(0 To 0, 0 To 0, 0 To 1)

        ReDim SheetData.PlacementsH(0 To 0, 0 To 0, 0 To 1, 0 To 10)
        ReDim SheetData.PrimaryRotationH(0 To 0, 0 To 0, 0 To 1, 0 To 10)
        ReDim SheetData.SecondaryRotationH(0 To 0, 0 To 0, 0 To 1, 0 To 10)
        ReDim SheetData.DefaultPrimaryRotationH(0 To 0, 0 To 0, 0 To 1)
        ReDim SheetData.DefaultSecondaryRotationH(0 To 0, 0 To 0, 0 To 1)
        ReDim SheetData.AuxValuesH(0 To 0, 0 To 0, 0 To 1, 0 To 10)
        ReDim SheetData.OrientationH(0 To 0, 0 To 0, 0 To 1)

        ' Both H flags are switched on here and switched off again after all tables are rebuilt,
        ' so H ends the method disabled.
        SheetData.EnabledH(0, 0, 1) = True
        SheetData.EnabledH(0, 0, 0) = True

        ' Only ColorsH(0, 0, 1, k) is filled. The entry with third index 0 keeps the default Color
        ' value for every k.
        For k = 1 To 10

            SheetData.ColorsH(0, 0, 1, k) = Color.White

        Next

        ' ------------------------------- PODSTRONICOWANIE -------------------------------------------

        ReDim SheetData.ColorsG(0 To 1, 0 To 0, 0 To 1, 0 To 10)
        ' Level G has two cells for A1. They are the cells enabled at the end when PartialMirrored
        ' is False.
        ReDim SheetData.EnabledG(0 To 1, 0 To 0, 0 To 1)
        ReDim SheetData.PlacementsG(0 To 1, 0 To 0, 0 To 1, 0 To 10)
        ReDim SheetData.PrimaryRotationG(0 To 1, 0 To 0, 0 To 1, 0 To 10)
        ReDim SheetData.SecondaryRotationG(0 To 1, 0 To 0, 0 To 1, 0 To 10)
        ReDim SheetData.DefaultPrimaryRotationG(0 To 1, 0 To 0, 0 To 1)
        ReDim SheetData.DefaultSecondaryRotationG(0 To 1, 0 To 0, 0 To 1)
        ReDim SheetData.AuxValuesG(0 To 1, 0 To 0, 0 To 1, 0 To 10)
        ReDim SheetData.OrientationG(0 To 1, 0 To 0, 0 To 1)

        ' Every index combination is visited once, so nesting order does not matter. The Enabled
        ' write repeats for each k, which only restates False.
        For i = 0 To 1
            For x = 0 To 0
                For j = 0 To 1
                    For k = 1 To 10
                        SheetData.EnabledG(i, x, j) = False
                        SheetData.ColorsG(i, x, j, k) = Color.White
                    Next

                Next
            Next
        Next

        ' --------------------------- DZIELENIE - ROZKŁADANIE ---------------------------------------------------

        ReDim SheetData.ColorsF(0 To 1, 0 To 1, 0 To 1, 0 To 10)          ' - kolor arkuszy
        ' Level F doubles G into a 2 by 2 grid. It is the level enabled for A1 when
        ' PartialMirrored is True.
        ReDim SheetData.EnabledF(0 To 1, 0 To 1, 0 To 1)                   ' - flaga czy wyświetlać
        ReDim SheetData.PlacementsF(0 To 1, 0 To 1, 0 To 1, 0 To 10)          ' - X1
        ReDim SheetData.PrimaryRotationF(0 To 1, 0 To 1, 0 To 1, 0 To 10)          ' - Y1
        ReDim SheetData.SecondaryRotationF(0 To 1, 0 To 1, 0 To 1, 0 To 10)         ' - Y2
        ReDim SheetData.DefaultPrimaryRotationF(0 To 1, 0 To 1, 0 To 1)                   ' - szerokość
        ReDim SheetData.DefaultSecondaryRotationF(0 To 1, 0 To 1, 0 To 1)                   ' - wysokość
        ReDim SheetData.AuxValuesF(0 To 1, 0 To 1, 0 To 1, 0 To 10)          ' - rotacja
        ReDim SheetData.OrientationF(0 To 1, 0 To 1, 0 To 1)                   ' - etykieta

        ' This loop puts j outermost and indexes as (x, i, j), but it still visits each of the 2
        ' by 2 by 2 cells once.
        For j = 0 To 1
            For x = 0 To 1
                For i = 0 To 1
                    For k = 1 To 10
                        SheetData.EnabledF(x, i, j) = False
                        SheetData.ColorsF(x, i, j, k) = Color.White
                    Next

                Next
            Next
        Next


        ' ---------------------------- BIGOWANIE -----------------------------------------

        ReDim SheetData.ColorsE(0 To 3, 0 To 1, 0 To 1, 0 To 10)
        ' Levels E, D, B, A and C are only cleared for A1; the branch at the end of this method
        ' enables none of them.
        ReDim SheetData.EnabledE(0 To 3, 0 To 1, 0 To 1)
        ReDim SheetData.PlacementsE(0 To 3, 0 To 1, 0 To 1, 0 To 10)
        ReDim SheetData.PrimaryRotationE(0 To 3, 0 To 1, 0 To 1, 0 To 10)
        ReDim SheetData.SecondaryRotationE(0 To 3, 0 To 1, 0 To 1, 0 To 10)
        ReDim SheetData.DefaultPrimaryRotationE(0 To 3, 0 To 1, 0 To 1)
        ReDim SheetData.DefaultSecondaryRotationE(0 To 3, 0 To 1, 0 To 1)
        ReDim SheetData.AuxValuesE(0 To 3, 0 To 1, 0 To 1, 0 To 10)
        ReDim SheetData.OrientationE(0 To 3, 0 To 1, 0 To 1)

        For i = 0 To 3
            For j = 0 To 1
                For x = 0 To 1
                    For k = 1 To 10

                        SheetData.EnabledE(i, j, x) = False
                        SheetData.ColorsE(i, j, x, k) = Color.White

                    Next
                Next
            Next
        Next

        ' ------------------------------ DOGIĘCIE -------------------------------------------
        ReDim SheetData.ColorsD(0 To 3, 0 To 3, 0 To 1, 0 To 10)
        ReDim SheetData.EnabledD(0 To 3, 0 To 3, 0 To 1)
        ReDim SheetData.PlacementsD(0 To 3, 0 To 3, 0 To 1, 0 To 10)
        ReDim SheetData.PrimaryRotationD(0 To 3, 0 To 3, 0 To 1, 0 To 10)
        ReDim SheetData.SecondaryRotationD(0 To 3, 0 To 3, 0 To 1, 0 To 10)
        ReDim SheetData.DefaultPrimaryRotationD(0 To 3, 0 To 3, 0 To 1)
        ReDim SheetData.DefaultSecondaryRotationD(0 To 3, 0 To 3, 0 To 1)
        ReDim SheetData.AuxValuesD(0 To 3, 0 To 3, 0 To 1, 0 To 10)
        ReDim SheetData.OrientationD(0 To 3, 0 To 3, 0 To 1)

        For i = 0 To 3
            For j = 0 To 3
                For x = 0 To 1
                    For k = 1 To 10

                        SheetData.EnabledD(i, j, x) = False
                        SheetData.ColorsD(i, j, x, k) = Color.White

                    Next
                Next
            Next
        Next

        ' ------------------------------ RANDOMY -------------------------------------------

        ReDim SheetData.ColorsB(0 To 7, 0 To 3, 0 To 1, 0 To 10)
        ' Level B covers 32 cells for A1 in its flag and color arrays, 8 in the first dimension
        ' and 4 in the second.
        ReDim SheetData.EnabledB(0 To 7, 0 To 3, 0 To 1)
        ReDim SheetData.PlacementsB(0 To 7, 0 To 3, 0 To 1, 0 To 10)
        ReDim SheetData.PrimaryRotationB(0 To 7, 0 To 7, 0 To 1, 0 To 10)
        ReDim SheetData.SecondaryRotationB(0 To 7, 0 To 7, 0 To 1, 0 To 10)
        ReDim SheetData.DefaultPrimaryRotationB(0 To 7, 0 To 7, 0 To 1)
        ReDim SheetData.DefaultSecondaryRotationB(0 To 7, 0 To 7, 0 To 1)
        ReDim SheetData.AuxValuesB(0 To 7, 0 To 7, 0 To 1, 0 To 10)
        ReDim SheetData.OrientationB(0 To 7, 0 To 7, 0 To 1)

        For i = 0 To 7
            For j = 0 To 3
                For x = 0 To 1
                    For k = 1 To 10

                        SheetData.EnabledB(i, j, x) = False
                        SheetData.ColorsB(i, j, x, k) = Color.White

                    Next
                Next
            Next
        Next

        ' Level A has 64 cells for A1. It shrinks to 32 in InicjacjaTabelA2 and to 16 in
        ' InicjacjaTabelA3, following the same halving as the other levels.
        ReDim SheetData.ColorsA(0 To 7, 0 To 7, 0 To 1, 0 To 10)
        ReDim SheetData.EnabledA(0 To 7, 0 To 7, 0 To 1)
        ReDim SheetData.PlacementsA(0 To 7, 0 To 7, 0 To 1, 0 To 10)
        ReDim SheetData.PrimaryRotationA(0 To 7, 0 To 7, 0 To 1, 0 To 10)
        ReDim SheetData.SecondaryRotationA(0 To 7, 0 To 7, 0 To 1, 0 To 10)
        ReDim SheetData.DefaultPrimaryRotationA(0 To 7, 0 To 7, 0 To 1)
        ReDim SheetData.DefaultSecondaryRotationA(0 To 7, 0 To 7, 0 To 1)
        ReDim SheetData.AuxValuesA(0 To 7, 0 To 7, 0 To 1, 0 To 10)
        ReDim SheetData.OrientationA(0 To 7, 0 To 7, 0 To 1)

        For i = 0 To 7
            For j = 0 To 7
                For x = 0 To 1
                    For k = 1 To 10

                        SheetData.EnabledA(i, j, x) = False
                        SheetData.ColorsA(i, j, x, k) = Color.White

                    Next
                Next
            Next
        Next

        ' Level C is 4 by 6, 24 cells, outside the doubling sequence. A2 uses 6 by 2 and A3 uses 2
        ' by 3, so each step from A1 to A3 halves its cell count: 24, 12, 6.
        ReDim SheetData.ColorsC(0 To 3, 0 To 5, 0 To 1, 0 To 10)          ' - kolor arkuszy
        ReDim SheetData.EnabledC(0 To 3, 0 To 5, 0 To 1)                   ' - flaga czy wyświetlać
        ReDim SheetData.PlacementsC(0 To 3, 0 To 5, 0 To 1, 0 To 10)          ' - X1
        ReDim SheetData.PrimaryRotationC(0 To 3, 0 To 5, 0 To 1, 0 To 10)          ' - Y1
        ReDim SheetData.SecondaryRotationC(0 To 3, 0 To 5, 0 To 1, 0 To 10)          ' - Y2
        ReDim SheetData.DefaultPrimaryRotationC(0 To 3, 0 To 5, 0 To 1)                   ' - szerokość
        ReDim SheetData.DefaultSecondaryRotationC(0 To 3, 0 To 5, 0 To 1)                   ' - wysokość
        ReDim SheetData.AuxValuesC(0 To 3, 0 To 5, 0 To 1, 0 To 10)          ' - rotacja
        ReDim SheetData.OrientationC(0 To 3, 0 To 5, 0 To 1)                   ' - etykieta


        For i = 0 To 3
            For j = 0 To 5
                For x = 0 To 1
                    For k = 1 To 10

                        SheetData.EnabledC(i, j, x) = False
                        SheetData.ColorsC(i, j, x, k) = Color.White

                    Next
                Next
            Next
        Next

        ' ------------------------------------------------------------------------------------------

        SheetData.EnabledH(0, 0, 1) = False
        ' H, switched on at the top, is turned off now that all tables exist, which leaves only
        ' the level chosen below enabled.
        SheetData.EnabledH(0, 0, 0) = False

        ' Trace: with DwustronnyNiepelnyKC chosen, btn_OK1_Click sets PartialMirrored True, so G
        ' stays off and all four F cells are enabled for both third-index entries, eight flags in
        ' total. With any other layout, the two G cells are enabled instead, four flags.
        If SheetData.PartialMirrored = False Then

            '---------------------------------- PODSTRONICOWANIE -------------------------------
            SheetData.EnabledG(0, 0, 0) = True
            SheetData.EnabledG(1, 0, 0) = True

            SheetData.EnabledG(0, 0, 1) = True
            SheetData.EnabledG(1, 0, 1) = True

        Else
            '---------------------------------- PODSTRONICOWANIE -------------------------------
            SheetData.EnabledG(0, 0, 0) = False
            SheetData.EnabledG(1, 0, 0) = False

            SheetData.EnabledG(0, 0, 1) = False
            SheetData.EnabledG(1, 0, 1) = False

            '---------------------------------- DZIELENIE - ROZKŁADANIE -----------------------------------
            SheetData.EnabledF(0, 0, 0) = True
            SheetData.EnabledF(1, 0, 0) = True
            SheetData.EnabledF(0, 1, 0) = True
            SheetData.EnabledF(1, 1, 0) = True

            SheetData.EnabledF(0, 0, 1) = True
            SheetData.EnabledF(1, 0, 1) = True
            SheetData.EnabledF(0, 1, 1) = True
            SheetData.EnabledF(1, 1, 1) = True


        End If

        ' C numbers the preview files 1 to 8. Each name joins BasePath, "Podgląd", the number and
        ' ".pdf" with no separator, so BasePath must end with a directory separator for the files
        ' to land inside that folder.
        Dim C As Integer = 1

        For C = 1 To 8

            ' A new one-page document is built on every pass, even when the file already exists
            ' and nothing is drawn.
            Dim pdfDocument As New ceTe.DynamicPDF.Document
            ' The page is square, using the same scaled size for width and height, with zero
            ' margin.
            Dim page As New ceTe.DynamicPDF.Page(700 * SettingsExport.SettingsExporter.UnitScale, 700 * SettingsExport.SettingsExporter.UnitScale, 0.0F)

            pdfDocument.Pages.Add(page)

            ' Existing previews are never overwritten: files already on disk keep their content
            ' through repeated confirmations, and only missing numbers are created. An exception
            ' from Draw propagates out of this method to btn_OK1_Click.
            If File.Exists(SettingsExport.SettingsExporter.BasePath & "Podgląd" & C & ".pdf") = False Then

                pdfDocument.Draw(SettingsExport.SettingsExporter.BasePath & "Podgląd" & C & ".pdf")

            End If


        Next


    End Sub


    ''' <summary>
    ''' Follows the same procedure as InicjacjaTabelA1 with every level one step smaller: H and G
    ''' have one cell, F 2, E 4, D 8, B 16, A 32 and C 12. Here G is the level that starts enabled
    ''' and is switched off at the end, and the final branch chooses between F, with two cells, and
    ''' E, with four.
    ''' </summary>
    Public Sub InicjacjaTabelA2()

        ' ----------------------------- Inicjacja A2 ---------------------------------------

        Dim i As Integer = 0
        Dim j As Integer = 0
        Dim x As Integer = 0
        Dim k As Integer = 0

        ' --------------------------------- KOLOR ARKUSZA OBCIĘŚCIA -----------------------------------

        ReDim SheetData.ColorsH(0 To 0, 0 To 0, 0 To 1, 0 To 10)

        ' For A2 only ColorsH and EnabledH are redimensioned. The other H arrays keep the size and
        ' contents left by the previous initializer call. Both H flags are False, so H stays off.
        ReDim SheetData.EnabledH(0 To 0, 0 To 0, 0 To 1)

        SheetData.EnabledH(0, 0, 1) = False
        SheetData.EnabledH(0, 0, 0) = False

        For k = 1 To 10

            SheetData.ColorsH(0, 0, 0, k) = Color.White
            SheetData.ColorsH(0, 0, 1, k) = Color.White

        Next

        ' ------------------------------- PODSTRONICOWANIE -------------------------------------------

        ReDim SheetData.ColorsG(0 To 0, 0 To 0, 0 To 1, 0 To 10)
        ReDim SheetData.EnabledG(0 To 0, 0 To 0, 0 To 1)
        ReDim SheetData.PlacementsG(0 To 0, 0 To 0, 0 To 1, 0 To 10)
        ReDim SheetData.PrimaryRotationG(0 To 0, 0 To 0, 0 To 1, 0 To 10)
        ReDim SheetData.SecondaryRotationG(0 To 0, 0 To 0, 0 To 1, 0 To 10)
        ReDim SheetData.DefaultPrimaryRotationG(0 To 0, 0 To 0, 0 To 1)
        ReDim SheetData.DefaultSecondaryRotationG(0 To 0, 0 To 0, 0 To 1)
        ReDim SheetData.AuxValuesG(0 To 0, 0 To 0, 0 To 1, 0 To 10)
        ReDim SheetData.OrientationG(0 To 0, 0 To 0, 0 To 1)

        ' G is enabled here and disabled again after the rebuild, the same pattern H follows in
        ' InicjacjaTabelA1.
        SheetData.EnabledG(0, 0, 1) = True
        SheetData.EnabledG(0, 0, 0) = True


        For k = 1 To 10

            SheetData.ColorsG(0, 0, 0, k) = Color.White
            SheetData.ColorsG(0, 0, 1, k) = Color.White

        Next

        ' --------------------------- DZIELENIE - ROZKŁADANIE ---------------------------------------------------

        ReDim SheetData.ColorsF(0 To 1, 0 To 0, 0 To 1, 0 To 10)          ' - kolor arkuszy
        ReDim SheetData.EnabledF(0 To 1, 0 To 0, 0 To 1)                   ' - flaga czy wyświetlać
        ReDim SheetData.PlacementsF(0 To 1, 0 To 0, 0 To 1, 0 To 10)          ' - X1
        ReDim SheetData.PrimaryRotationF(0 To 1, 0 To 0, 0 To 1, 0 To 10)          ' - Y1
        ReDim SheetData.SecondaryRotationF(0 To 1, 0 To 0, 0 To 1, 0 To 10)         ' - Y2
        ReDim SheetData.DefaultPrimaryRotationF(0 To 1, 0 To 0, 0 To 1)                   ' - szerokość
        ReDim SheetData.DefaultSecondaryRotationF(0 To 1, 0 To 0, 0 To 1)                   ' - wysokość
        ReDim SheetData.AuxValuesF(0 To 1, 0 To 0, 0 To 1, 0 To 10)          ' - rotacja
        ReDim SheetData.OrientationF(0 To 1, 0 To 0, 0 To 1)                   ' - etykieta

        ' F for A2 is 2 by 1, the shape G had for A1; these are the two cells enabled when
        ' PartialMirrored is False.
        For i = 0 To 1
            For j = 0 To 0
                For x = 0 To 1
                    For k = 1 To 10
                        SheetData.EnabledF(i, j, x) = False
                        SheetData.ColorsF(i, j, x, k) = Color.White

                    Next

                Next
            Next
        Next

        ' ---------------------------- BIGOWANIE -----------------------------------------

        ReDim SheetData.ColorsE(0 To 1, 0 To 1, 0 To 1, 0 To 10)
        ' E for A2 is a 2 by 2 grid, the four cells the PartialMirrored branch enables.
        ReDim SheetData.EnabledE(0 To 1, 0 To 1, 0 To 1)
        ReDim SheetData.PlacementsE(0 To 1, 0 To 1, 0 To 1, 0 To 10)
        ReDim SheetData.PrimaryRotationE(0 To 1, 0 To 1, 0 To 1, 0 To 10)
        ReDim SheetData.SecondaryRotationE(0 To 1, 0 To 1, 0 To 1, 0 To 10)
        ReDim SheetData.DefaultPrimaryRotationE(0 To 1, 0 To 1, 0 To 1)
        ReDim SheetData.DefaultSecondaryRotationE(0 To 1, 0 To 1, 0 To 1)
        ReDim SheetData.AuxValuesE(0 To 1, 0 To 1, 0 To 1, 0 To 10)
        ReDim SheetData.OrientationE(0 To 1, 0 To 1, 0 To 1)

        For i = 0 To 1
            For j = 0 To 1
                For x = 0 To 1
                    For k = 1 To 10

                        SheetData.EnabledE(i, j, x) = False
                        SheetData.ColorsE(i, j, x, k) = Color.White

                    Next
                Next
            Next
        Next

        ' ------------------------------ DOGIĘCIE -------------------------------------------
        ReDim SheetData.ColorsD(0 To 3, 0 To 1, 0 To 1, 0 To 10)
        ' Levels D, B, A and C are only cleared for A2; the final branch never enables them.
        ReDim SheetData.EnabledD(0 To 3, 0 To 1, 0 To 1)
        ReDim SheetData.PlacementsD(0 To 3, 0 To 1, 0 To 1, 0 To 10)
        ReDim SheetData.PrimaryRotationD(0 To 3, 0 To 1, 0 To 1, 0 To 10)
        ReDim SheetData.SecondaryRotationD(0 To 3, 0 To 1, 0 To 1, 0 To 10)
        ReDim SheetData.DefaultPrimaryRotationD(0 To 3, 0 To 1, 0 To 1)
        ReDim SheetData.DefaultSecondaryRotationD(0 To 3, 0 To 1, 0 To 1)
        ReDim SheetData.AuxValuesD(0 To 3, 0 To 1, 0 To 1, 0 To 10)
        ReDim SheetData.OrientationD(0 To 3, 0 To 1, 0 To 1)

        For i = 0 To 3
            For j = 0 To 1
                For x = 0 To 1
                    For k = 1 To 10

                        SheetData.EnabledD(i, j, x) = False
                        SheetData.ColorsD(i, j, x, k) = Color.White

                    Next
                Next
            Next
        Next

        ' ------------------------------ RANDOMY -------------------------------------------

        ReDim SheetData.ColorsB(0 To 3, 0 To 3, 0 To 1, 0 To 10)
        ' B for A2 is 4 by 4, 16 cells, half of its A1 size.
        ReDim SheetData.EnabledB(0 To 3, 0 To 3, 0 To 1)
        ReDim SheetData.PlacementsB(0 To 3, 0 To 3, 0 To 1, 0 To 10)
        ReDim SheetData.PrimaryRotationB(0 To 3, 0 To 3, 0 To 1, 0 To 10)
        ReDim SheetData.SecondaryRotationB(0 To 3, 0 To 3, 0 To 1, 0 To 10)
        ReDim SheetData.DefaultPrimaryRotationB(0 To 3, 0 To 3, 0 To 1)
        ReDim SheetData.DefaultSecondaryRotationB(0 To 3, 0 To 3, 0 To 1)
        ReDim SheetData.AuxValuesB(0 To 3, 0 To 3, 0 To 1, 0 To 10)
        ReDim SheetData.OrientationB(0 To 3, 0 To 3, 0 To 1)

        For i = 0 To 3
            For j = 0 To 3
                For x = 0 To 1
                    For k = 1 To 10

                        SheetData.EnabledB(i, j, x) = False
                        SheetData.ColorsB(i, j, x, k) = Color.White

                    Next
                Next
            Next
        Next


        ' A for A2 takes the 8 by 4 shape, 32 cells.
        ReDim SheetData.ColorsA(0 To 7, 0 To 3, 0 To 1, 0 To 10)
        ReDim SheetData.EnabledA(0 To 7, 0 To 3, 0 To 1)
        ReDim SheetData.PlacementsA(0 To 7, 0 To 3, 0 To 1, 0 To 10)
        ReDim SheetData.PrimaryRotationA(0 To 7, 0 To 3, 0 To 1, 0 To 10)
        ReDim SheetData.SecondaryRotationA(0 To 7, 0 To 3, 0 To 1, 0 To 10)
        ReDim SheetData.DefaultPrimaryRotationA(0 To 7, 0 To 3, 0 To 1)
        ReDim SheetData.DefaultSecondaryRotationA(0 To 7, 0 To 3, 0 To 1)
        ReDim SheetData.AuxValuesA(0 To 7, 0 To 3, 0 To 1, 0 To 10)
        ReDim SheetData.OrientationA(0 To 7, 0 To 3, 0 To 1)

        For i = 0 To 7
            For j = 0 To 3
                For x = 0 To 1
                    For k = 1 To 10

                        SheetData.EnabledA(i, j, x) = False
                        SheetData.ColorsA(i, j, x, k) = Color.White

                    Next
                Next
            Next
        Next

        ' C changes to 6 by 2 for A2, 12 cells, so its first dimension grows while its total
        ' halves.
        ReDim SheetData.ColorsC(0 To 5, 0 To 1, 0 To 1, 0 To 10)          ' - kolor arkuszy
        ReDim SheetData.EnabledC(0 To 5, 0 To 1, 0 To 1)                   ' - flaga czy wyświetlać
        ReDim SheetData.PlacementsC(0 To 5, 0 To 1, 0 To 1, 0 To 10)          ' - X1
        ReDim SheetData.PrimaryRotationC(0 To 5, 0 To 1, 0 To 1, 0 To 10)          ' - Y1
        ReDim SheetData.SecondaryRotationC(0 To 5, 0 To 1, 0 To 1, 0 To 10)          ' - Y2
        ReDim SheetData.DefaultPrimaryRotationC(0 To 5, 0 To 1, 0 To 1)                   ' - szerokość
        ReDim SheetData.DefaultSecondaryRotationC(0 To 5, 0 To 1, 0 To 1)                   ' - wysokość
        ReDim SheetData.AuxValuesC(0 To 5, 0 To 1, 0 To 1, 0 To 10)          ' - rotacja
        ReDim SheetData.OrientationC(0 To 5, 0 To 1, 0 To 1)                   ' - etykieta

        For i = 0 To 5
            For j = 0 To 1
                For x = 0 To 1
                    For k = 1 To 10

                        SheetData.EnabledC(i, j, x) = False
                        SheetData.ColorsC(i, j, x, k) = Color.White

                    Next
                Next
            Next
        Next

        ' ------------------------------------------------------------------------------------------


        SheetData.EnabledG(0, 0, 1) = False
        ' G is switched off before the branch, so one level is on when the method ends: two F
        ' cells without PartialMirrored, or four E cells with it.
        SheetData.EnabledG(0, 0, 0) = False

        ' Trace for RBA2 with DwustronnyPelnyKB: PartialMirrored is False, so EnabledF at (0,0,0),
        ' (1,0,0), (0,0,1) and (1,0,1) become True and E stays fully off.
        If SheetData.PartialMirrored = False Then

            '---------------------------------- DZIELENIE - ROZKŁADANIE -----------------------------------
            SheetData.EnabledF(0, 0, 0) = True
            SheetData.EnabledF(1, 0, 0) = True

            SheetData.EnabledF(0, 0, 1) = True
            SheetData.EnabledF(1, 0, 1) = True


        Else

            '---------------------------------- DZIELENIE - ROZKŁADANIE -----------------------------------
            SheetData.EnabledF(0, 0, 0) = False
            SheetData.EnabledF(1, 0, 0) = False

            SheetData.EnabledF(0, 0, 1) = False
            SheetData.EnabledF(1, 0, 1) = False

            '---------------------------------- BIGOWANIE -----------------------------------------

            SheetData.EnabledE(0, 0, 0) = True
            ' The four E cells are enabled for both third-index entries, the same way
            ' InicjacjaTabelA1 enables the four F cells.
            SheetData.EnabledE(1, 0, 0) = True
            SheetData.EnabledE(0, 1, 0) = True
            SheetData.EnabledE(1, 1, 0) = True


            SheetData.EnabledE(0, 0, 1) = True
            SheetData.EnabledE(1, 0, 1) = True
            SheetData.EnabledE(0, 1, 1) = True
            SheetData.EnabledE(1, 1, 1) = True


        End If


        ' Same preview-file step as in InicjacjaTabelA1: eight fixed names, each written only when
        ' missing.
        Dim C As Integer = 1

        For C = 1 To 8

            Dim pdfDocument As New ceTe.DynamicPDF.Document
            Dim page As New ceTe.DynamicPDF.Page(700 * SettingsExport.SettingsExporter.UnitScale, 700 * SettingsExport.SettingsExporter.UnitScale, 0.0F)

            pdfDocument.Pages.Add(page)

            If File.Exists(SettingsExport.SettingsExporter.BasePath & "Podgląd" & C & ".pdf") = False Then

                pdfDocument.Draw(SettingsExport.SettingsExporter.BasePath & "Podgląd" & C & ".pdf")

            End If


        Next


    End Sub

    ''' <summary>
    ''' Follows the same procedure shifted one more step: H, G and F have one cell, E 2, D 4, B 8, A
    ''' 16 and C 6. F starts enabled and is switched off at the end, and the final branch picks E,
    ''' with two cells, or D, with four.
    ''' </summary>
    Public Sub InicjacjaTabelA3()

        ' ----------------------------- Inicjacja A3 ---------------------------------------

        Dim i As Integer = 0
        Dim j As Integer = 0
        Dim x As Integer = 0
        Dim k As Integer = 0

        ' --------------------------------- KOLOR ARKUSZA OBCIĘŚCIA -----------------------------------

        ReDim SheetData.ColorsH(0 To 0, 0 To 0, 0 To 1, 0 To 10)
        ' Unlike in A1, both third-index entries of H get White here. EnabledH is never assigned,
        ' so it keeps the False value from the ReDim.
        ReDim SheetData.EnabledH(0 To 0, 0 To 0, 0 To 1)
        ReDim SheetData.PlacementsH(0 To 0, 0 To 0, 0 To 1, 0 To 10)
        ReDim SheetData.PrimaryRotationH(0 To 0, 0 To 0, 0 To 1, 0 To 10)
        ReDim SheetData.SecondaryRotationH(0 To 0, 0 To 0, 0 To 1, 0 To 10)
        ReDim SheetData.DefaultPrimaryRotationH(0 To 0, 0 To 0, 0 To 1)
        ReDim SheetData.DefaultSecondaryRotationH(0 To 0, 0 To 0, 0 To 1)
        ReDim SheetData.AuxValuesH(0 To 0, 0 To 0, 0 To 1, 0 To 10)
        ReDim SheetData.OrientationH(0 To 0, 0 To 0, 0 To 1)

        For k = 1 To 10

            SheetData.ColorsH(0, 0, 0, k) = Color.White
            SheetData.ColorsH(0, 0, 1, k) = Color.White

        Next

        ' -------------------------------PODSTRONICOWANIE ------------------------------------------

        ReDim SheetData.ColorsG(0 To 0, 0 To 0, 0 To 1, 0 To 10)
        ' G is redimensioned and colored but never enabled for A3, so its flags stay False from
        ' the ReDim.
        ReDim SheetData.EnabledG(0 To 0, 0 To 0, 0 To 1)
        ReDim SheetData.PlacementsG(0 To 0, 0 To 0, 0 To 1, 0 To 10)
        ReDim SheetData.PrimaryRotationG(0 To 0, 0 To 0, 0 To 1, 0 To 10)
        ReDim SheetData.SecondaryRotationG(0 To 0, 0 To 0, 0 To 1, 0 To 10)
        ReDim SheetData.DefaultPrimaryRotationG(0 To 0, 0 To 0, 0 To 1)
        ReDim SheetData.DefaultSecondaryRotationG(0 To 0, 0 To 0, 0 To 1)
        ReDim SheetData.AuxValuesG(0 To 0, 0 To 0, 0 To 1, 0 To 10)
        ReDim SheetData.OrientationG(0 To 0, 0 To 0, 0 To 1)

        For k = 1 To 10

            SheetData.ColorsG(0, 0, 0, k) = Color.White
            SheetData.ColorsG(0, 0, 1, k) = Color.White

        Next


        ' --------------------------- DZIELENIE - ROZKŁADANIE ---------------------------------------------------

        ReDim SheetData.ColorsF(0 To 0, 0 To 0, 0 To 1, 0 To 10)          ' - kolor arkuszy
        ReDim SheetData.EnabledF(0 To 0, 0 To 0, 0 To 1)                   ' - flaga czy wyświetlać
        ReDim SheetData.PlacementsF(0 To 0, 0 To 0, 0 To 1, 0 To 10)          ' - X1
        ReDim SheetData.PrimaryRotationF(0 To 0, 0 To 0, 0 To 1, 0 To 10)          ' - Y1
        ReDim SheetData.SecondaryRotationF(0 To 0, 0 To 0, 0 To 1, 0 To 10)         ' - Y2
        ReDim SheetData.DefaultPrimaryRotationF(0 To 0, 0 To 0, 0 To 1)                   ' - szerokość
        ReDim SheetData.DefaultSecondaryRotationF(0 To 0, 0 To 0, 0 To 1)                   ' - wysokość
        ReDim SheetData.AuxValuesF(0 To 0, 0 To 0, 0 To 1, 0 To 10)          ' - rotacja
        ReDim SheetData.OrientationF(0 To 0, 0 To 0, 0 To 1)                   ' - etykieta

        ' F plays the part here that G plays in InicjacjaTabelA2: it is on during the rebuild and
        ' off again before the final branch.
        SheetData.EnabledF(0, 0, 1) = True
        SheetData.EnabledF(0, 0, 0) = True

        ' Both third-index entries of F get White for colors 1 to 10; slot 0 keeps the default
        ' Color.
        For k = 1 To 10

            SheetData.ColorsF(0, 0, 0, k) = Color.White
            SheetData.ColorsF(0, 0, 1, k) = Color.White

        Next

        ' ---------------------------- BIGOWANIE -----------------------------------------

        ReDim SheetData.ColorsE(0 To 1, 0 To 0, 0 To 1, 0 To 10)
        ' E is 2 by 1 for A3. These two cells are enabled when PartialMirrored is False.
        ReDim SheetData.EnabledE(0 To 1, 0 To 0, 0 To 1)
        ReDim SheetData.PlacementsE(0 To 1, 0 To 0, 0 To 1, 0 To 10)
        ReDim SheetData.PrimaryRotationE(0 To 1, 0 To 0, 0 To 1, 0 To 10)
        ReDim SheetData.SecondaryRotationE(0 To 1, 0 To 0, 0 To 1, 0 To 10)
        ReDim SheetData.DefaultPrimaryRotationE(0 To 1, 0 To 0, 0 To 1)
        ReDim SheetData.DefaultSecondaryRotationE(0 To 1, 0 To 0, 0 To 1)
        ReDim SheetData.AuxValuesE(0 To 1, 0 To 0, 0 To 1, 0 To 10)
        ReDim SheetData.OrientationE(0 To 1, 0 To 0, 0 To 1)

        ' The middle loop makes a single pass because E's second dimension is 0 To 0 for A3.
        For i = 0 To 1
            For j = 0 To 0
                For x = 0 To 1
                    For k = 1 To 10

                        SheetData.EnabledE(i, j, x) = False
                        SheetData.ColorsE(i, j, x, k) = Color.White

                    Next
                Next
            Next
        Next

        ' ------------------------------ DOGIĘCIE -------------------------------------------
        ReDim SheetData.ColorsD(0 To 1, 0 To 1, 0 To 1, 0 To 10)
        ' D is a 2 by 2 grid for A3, the four cells enabled when PartialMirrored is True.
        ReDim SheetData.EnabledD(0 To 1, 0 To 1, 0 To 1)
        ReDim SheetData.PlacementsD(0 To 1, 0 To 1, 0 To 1, 0 To 10)
        ReDim SheetData.PrimaryRotationD(0 To 1, 0 To 1, 0 To 1, 0 To 10)
        ReDim SheetData.SecondaryRotationD(0 To 1, 0 To 1, 0 To 1, 0 To 10)
        ReDim SheetData.DefaultPrimaryRotationD(0 To 1, 0 To 1, 0 To 1)
        ReDim SheetData.DefaultSecondaryRotationD(0 To 1, 0 To 1, 0 To 1)
        ReDim SheetData.AuxValuesD(0 To 1, 0 To 1, 0 To 1, 0 To 10)
        ReDim SheetData.OrientationD(0 To 1, 0 To 1, 0 To 1)

        For i = 0 To 1
            For j = 0 To 1
                For x = 0 To 1
                    For k = 1 To 10

                        SheetData.EnabledD(i, j, x) = False
                        SheetData.ColorsD(i, j, x, k) = Color.White

                    Next
                Next
            Next
        Next

        ' ------------------------------ RANDOMY -------------------------------------------

        ReDim SheetData.ColorsB(0 To 3, 0 To 1, 0 To 1, 0 To 10)
        ' Levels B, A and C are only cleared for A3; B covers 8 cells here.
        ReDim SheetData.EnabledB(0 To 3, 0 To 1, 0 To 1)
        ReDim SheetData.PlacementsB(0 To 3, 0 To 1, 0 To 1, 0 To 10)
        ReDim SheetData.PrimaryRotationB(0 To 3, 0 To 1, 0 To 1, 0 To 10)
        ReDim SheetData.SecondaryRotationB(0 To 3, 0 To 1, 0 To 1, 0 To 10)
        ReDim SheetData.DefaultPrimaryRotationB(0 To 3, 0 To 1, 0 To 1)
        ReDim SheetData.DefaultSecondaryRotationB(0 To 3, 0 To 1, 0 To 1)
        ReDim SheetData.AuxValuesB(0 To 3, 0 To 1, 0 To 1, 0 To 10)
        ReDim SheetData.OrientationB(0 To 3, 0 To 1, 0 To 1)

        For i = 0 To 3
            For j = 0 To 1
                For x = 0 To 1
                    For k = 1 To 10

                        SheetData.EnabledB(i, j, x) = False
                        SheetData.ColorsB(i, j, x, k) = Color.White

                    Next
                Next
            Next
        Next

        ' A for A3 is 4 by 4, 16 cells, half of A2's 32.
        ReDim SheetData.ColorsA(0 To 3, 0 To 3, 0 To 1, 0 To 10)
        ReDim SheetData.EnabledA(0 To 3, 0 To 3, 0 To 1)
        ReDim SheetData.PlacementsA(0 To 3, 0 To 3, 0 To 1, 0 To 10)
        ReDim SheetData.PrimaryRotationA(0 To 3, 0 To 3, 0 To 1, 0 To 10)
        ReDim SheetData.SecondaryRotationA(0 To 3, 0 To 3, 0 To 1, 0 To 10)
        ReDim SheetData.DefaultPrimaryRotationA(0 To 3, 0 To 3, 0 To 1)
        ReDim SheetData.DefaultSecondaryRotationA(0 To 3, 0 To 3, 0 To 1)
        ReDim SheetData.AuxValuesA(0 To 3, 0 To 3, 0 To 1, 0 To 10)
        ReDim SheetData.OrientationA(0 To 3, 0 To 3, 0 To 10)

        For i = 0 To 3
            For j = 0 To 3
                For x = 0 To 1
                    For k = 1 To 10

                        SheetData.EnabledA(i, j, x) = False
                        SheetData.ColorsA(i, j, x, k) = Color.White

                    Next
                Next
            Next
        Next

        ' C shrinks to 2 by 3 for A3, six cells.
        ReDim SheetData.ColorsC(0 To 1, 0 To 2, 0 To 1, 0 To 10)          ' - kolor arkuszy
        ReDim SheetData.EnabledC(0 To 1, 0 To 2, 0 To 1)                   ' - flaga czy wyświetlać
        ReDim SheetData.PlacementsC(0 To 1, 0 To 2, 0 To 1, 0 To 10)          ' - X1
        ReDim SheetData.PrimaryRotationC(0 To 1, 0 To 2, 0 To 1, 0 To 10)          ' - Y1
        ReDim SheetData.SecondaryRotationC(0 To 1, 0 To 2, 0 To 1, 0 To 10)          ' - Y2
        ReDim SheetData.DefaultPrimaryRotationC(0 To 1, 0 To 2, 0 To 1)                   ' - szerokość
        ReDim SheetData.DefaultSecondaryRotationC(0 To 1, 0 To 2, 0 To 1)                   ' - wysokość
        ReDim SheetData.AuxValuesC(0 To 1, 0 To 2, 0 To 1, 0 To 10)          ' - rotacja
        ReDim SheetData.OrientationC(0 To 1, 0 To 2, 0 To 1)                   ' - etykieta

        For i = 0 To 1
            For j = 0 To 2
                For x = 0 To 1
                    For k = 1 To 10

                        SheetData.EnabledC(i, j, x) = False
                        SheetData.ColorsC(i, j, x, k) = Color.White

                    Next
                Next
            Next
        Next

        ' ------------------------------------------------------------------------------------------

        SheetData.EnabledF(0, 0, 1) = False
        ' F is cleared here, so the branch below decides the single enabled level.
        SheetData.EnabledF(0, 0, 0) = False

        ' Trace for RBA3 with DwustronnyNiepelnyKC: PartialMirrored is True, so both E cells stay
        ' off and D at (0,0), (1,0), (0,1) and (1,1) is enabled for third-index entries 0 and 1,
        ' eight flags True.
        If SheetData.PartialMirrored = False Then

            '---------------------------------- BIGOWANIE -----------------------------------------
            SheetData.EnabledE(0, 0, 0) = True
            SheetData.EnabledE(1, 0, 0) = True

            SheetData.EnabledE(0, 0, 1) = True
            SheetData.EnabledE(1, 0, 1) = True


        Else

            '---------------------------------- BIGOWANIE -----------------------------------------
            SheetData.EnabledE(0, 0, 0) = False
            SheetData.EnabledE(1, 0, 0) = False

            SheetData.EnabledE(0, 0, 1) = False
            SheetData.EnabledE(1, 0, 1) = False

            '---------------------------------- DOGIĘCIE -------------------------------------------

            SheetData.EnabledD(0, 0, 0) = True
            SheetData.EnabledD(1, 0, 0) = True
            SheetData.EnabledD(0, 1, 0) = True
            SheetData.EnabledD(1, 1, 0) = True


            SheetData.EnabledD(0, 0, 1) = True
            SheetData.EnabledD(1, 0, 1) = True
            SheetData.EnabledD(0, 1, 1) = True
            SheetData.EnabledD(1, 1, 1) = True


        End If

        ' Preview files are handled exactly as in the other two initializers, so switching between
        ' sizes never rewrites an existing Podgląd file.
        Dim C As Integer = 1

        For C = 1 To 8

            Dim pdfDocument As New ceTe.DynamicPDF.Document
            Dim page As New ceTe.DynamicPDF.Page(700 * SettingsExport.SettingsExporter.UnitScale, 700 * SettingsExport.SettingsExporter.UnitScale, 0.0F)

            pdfDocument.Pages.Add(page)

            If File.Exists(SettingsExport.SettingsExporter.BasePath & "Podgląd" & C & ".pdf") = False Then

                pdfDocument.Draw(SettingsExport.SettingsExporter.BasePath & "Podgląd" & C & ".pdf")

            End If


        Next


    End Sub

#End Region

End Class
End Namespace
