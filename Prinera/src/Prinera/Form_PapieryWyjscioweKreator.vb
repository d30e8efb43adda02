' Lets the user review or customise the A and B paper series used for output, either as fixed
' millimetre sizes or as a series built by repeated halving from a user-entered size-1 sheet. The
' caller fills the public size fields before showing the form. Load snapshots those fields and the
' control states, then WyliczSzeregA and CalculateSeriesB overwrite the fields from the controls
' and refresh the size labels. Each change to a switch or a size-1 input reruns the matching
' calculation, and the size-1 input handlers also decide whether OK is enabled. Cancel restores
' the snapshot and recomputes both series, while WyliczSzereg is a separate path that writes one
' series into KeyHandling.SheetData instead of into this form's fields.
Namespace Prinera
Public Class Form_PapieryWyjscioweKreator

    ''' <summary>
    ''' Each pair holds the first and second dimension shown in the matching label, in millimetres.
    ''' Values set by the caller are snapshotted in Load and then replaced by the series
    ''' calculations.
    ''' </summary>
    Public PaperA1Width As Single
    Public PaperA1Height As Single

    Public PaperA2Width As Single
    Public PaperA2Height As Single

    Public PaperA3Width As Single
    Public PaperA3Height As Single

    Public PaperA4Width As Single
    Public PaperA4Height As Single

    Public PaperA5Width As Single
    Public PaperA5Height As Single

    Public PaperA6Width As Single
    Public PaperA6Height As Single

    Public PaperA7Width As Single
    Public PaperA7Height As Single

    ''' <summary>
    ''' DL pair for the A series: in the computed branch of WyliczSzeregA it takes A4's second
    ''' dimension and one third of A4's first dimension.
    ''' </summary>
    Public kpaDLAS As Single
    Public kpaDLAW As Single

    Public PaperB1Width As Single
    Public PaperB1Height As Single

    Public PaperB2Width As Single
    Public PaperB2Height As Single

    Public PaperB3Width As Single
    Public PaperB3Height As Single

    Public PaperB4Width As Single
    Public PaperB4Height As Single

    Public PaperB5Width As Single
    Public PaperB5Height As Single

    Public PaperB6Width As Single
    Public PaperB6Height As Single

    Public PaperB7Width As Single
    Public PaperB7Height As Single

    Public PaperDLBWidth As Single
    Public PaperDLBHeight As Single

    ''' <summary>
    ''' Runs for either A1 input. OK stays enabled only while each size-1 sheet's first dimension is
    ''' at most twice its second. The next size takes the old second dimension as its first and half
    ''' the old first as its second, so 900 x 400 would give an A2 of 400 x 450 and flip the
    ''' orientation down the rest of the series.
    ''' </summary>
    Private Sub Nud_A1Szer_ValueChanged(sender As System.Object, e As System.EventArgs) Handles Nud_A1Szer.ValueChanged, Nud_A1Wys.ValueChanged
        If Nud_A1Szer.Value > (2 * Nud_A1Wys.Value) OrElse Nud_B1Szer.Value > (2 * Nud_B1Wys.Value) Then
            btn_OK.Enabled = False
        Else
            btn_OK.Enabled = True
        End If
        WyliczSzeregA()
    End Sub

    ''' <summary>
    ''' Snapshot of the public fields as they were when the form loaded, kept for the cancel
    ''' handler.
    ''' </summary>
    Dim kpaTymczasoweA1S As Single
    Dim kpaTymczasoweA1W As Single

    Dim kpaTymczasoweA2S As Single
    Dim kpaTymczasoweA2W As Single

    Dim kpaTymczasoweA3S As Single
    Dim kpaTymczasoweA3W As Single

    Dim kpaTymczasoweA4S As Single
    Dim kpaTymczasoweA4W As Single

    Dim kpaTymczasoweA5S As Single
    Dim kpaTymczasoweA5W As Single

    Dim kpaTymczasoweA6S As Single
    Dim kpaTymczasoweA6W As Single

    Dim kpaTymczasoweA7S As Single
    Dim kpaTymczasoweA7W As Single

    Dim kpaTymczasoweDLAS As Single
    Dim kpaTymczasoweDLAW As Single

    Dim kpaTymczasoweB1S As Single
    Dim kpaTymczasoweB1W As Single

    Dim kpaTymczasoweB2S As Single
    Dim kpaTymczasoweB2W As Single

    Dim kpaTymczasoweB3S As Single
    Dim kpaTymczasoweB3W As Single

    Dim kpaTymczasoweB4S As Single
    Dim kpaTymczasoweB4W As Single

    Dim kpaTymczasoweB5S As Single
    Dim kpaTymczasoweB5W As Single

    Dim kpaTymczasoweB6S As Single
    Dim kpaTymczasoweB6W As Single

    Dim kpaTymczasoweB7S As Single
    Dim kpaTymczasoweB7W As Single

    Dim kpaTymczasoweDLBS As Single
    Dim kpaTymczasoweDLBW As Single

    ''' <summary>
    ''' Snapshot of the size-1 inputs. Because these are Integer, any fractional part of the control
    ''' values is rounded when stored.
    ''' </summary>
    Dim TymczasoweA1StoS As Integer
    Dim TymczasoweA1StoW As Integer

    Dim TymczasoweB1StoS As Integer
    Dim TymczasoweB1StoW As Integer

    ''' <summary>
    ''' Snapshot of the two switch states that choose between fixed and computed series.
    ''' </summary>
    Dim TymczasoweWyliczenieA1 As Boolean
    Dim TymczasoweWyliczenieB1 As Boolean

    ''' <summary>
    ''' Order matters here: the snapshots must be taken before WyliczSzeregA and CalculateSeriesB
    ''' run, because those overwrite every public size field from the controls. The form is
    ''' transparent from here until Shown, so the color scheme and label updates happen before it
    ''' becomes visible.
    ''' </summary>
    Private Sub Form_PapieryWyjscioweKreator_Load(sender As Object, e As System.EventArgs) Handles Me.Load
        Me.Opacity = 0.0
        Call SettingsExport.SettingsExporter.ApplyColorScheme(Me)

        kpaTymczasoweA1S = PaperA1Width
        kpaTymczasoweA1W = PaperA1Height
        kpaTymczasoweA2S = PaperA2Width
        kpaTymczasoweA2W = PaperA2Height
        kpaTymczasoweA3S = PaperA3Width
        kpaTymczasoweA3W = PaperA3Height
        kpaTymczasoweA4S = PaperA4Width
        kpaTymczasoweA4W = PaperA4Height
        kpaTymczasoweA5S = PaperA5Width
        kpaTymczasoweA5W = PaperA5Height
        kpaTymczasoweA6S = PaperA6Width
        kpaTymczasoweA6W = PaperA6Height
        kpaTymczasoweA7S = PaperA7Width
        kpaTymczasoweA7W = PaperA7Height
        kpaTymczasoweDLAS = kpaDLAS
        kpaTymczasoweDLAW = kpaDLAW

        kpaTymczasoweB1S = PaperB1Width
        kpaTymczasoweB1W = PaperB1Height
        kpaTymczasoweB2S = PaperB2Width
        kpaTymczasoweB2W = PaperB2Height
        kpaTymczasoweB3S = PaperB3Width
        kpaTymczasoweB3W = PaperB3Height
        kpaTymczasoweB4S = PaperB4Width
        kpaTymczasoweB4W = PaperB4Height
        kpaTymczasoweB5S = PaperB5Width
        kpaTymczasoweB5W = PaperB5Height
        kpaTymczasoweB6S = PaperB6Width
        kpaTymczasoweB6W = PaperB6Height
        kpaTymczasoweB7S = PaperB7Width
        kpaTymczasoweB7W = PaperB7Height
        kpaTymczasoweDLBS = PaperDLBWidth
        kpaTymczasoweDLBW = PaperDLBHeight

        TymczasoweA1StoS = Nud_A1Szer.Value
        TymczasoweA1StoW = Nud_A1Wys.Value

        TymczasoweB1StoS = Nud_B1Szer.Value
        TymczasoweB1StoW = Nud_B1Wys.Value

        TymczasoweWyliczenieA1 = SB_A1ISO.Value
        TymczasoweWyliczenieB1 = SB_B1ISO.Value

        ' The A1 input area is visible only while the switch is on, which is also the only case in
        ' which WyliczSzeregA reads those inputs.
        Tlp_A1.Visible = SB_A1ISO.Value
        WyliczSzeregA()

        Tlp_B1.Visible = SB_B1ISO.Value
        CalculateSeriesB()
    End Sub

    ''' <summary>
    ''' Toggles between fixed and computed A sizes. The OK state is not re-evaluated here, only in
    ''' the input handlers.
    ''' </summary>
    Private Sub SB_A1ISO_ValueChanged(sender As Object, e As System.EventArgs) Handles SB_A1ISO.ValueChanged
        Tlp_A1.Visible = SB_A1ISO.Value
        WyliczSzeregA()
    End Sub

    ''' <summary>
    ''' Fills the A fields and labels. With the switch off it uses fixed sizes; with it on, each
    ''' size is built from the previous one by swapping and halving. Example: inputs 800 x 600 give
    ''' A2 600 x 400, A3 400 x 300, A4 300 x 200, A5 200 x 150, A6 150 x 100, A7 100 x 75.
    ''' </summary>
    Public Sub WyliczSzeregA()

        If SB_A1ISO.Value = False Then

            PaperA1Width = 841
            PaperA1Height = 594

            PaperA2Width = 594
            PaperA2Height = 420

            PaperA3Width = 420
            PaperA3Height = 297

            PaperA4Width = 297
            PaperA4Height = 210

            PaperA5Width = 210
            PaperA5Height = 148

            PaperA6Width = 148
            PaperA6Height = 105

            PaperA7Width = 105
            PaperA7Height = 74

            kpaDLAS = 210
            kpaDLAW = 99

        Else

            PaperA1Width = Nud_A1Szer.Value
            PaperA1Height = Nud_A1Wys.Value

            ' Each line reads the size computed just before it, so these assignments must stay in
            ' this order. Because rounding to two decimals happens at every step, each size is
            ' halved from the already rounded previous size.
            PaperA2Width = Math.Round(PaperA1Height, 2)
            PaperA2Height = Math.Round(PaperA1Width / 2, 2)

            PaperA3Width = Math.Round(PaperA2Height, 2)
            PaperA3Height = Math.Round(PaperA2Width / 2, 2)

            PaperA4Width = Math.Round(PaperA3Height, 2)
            PaperA4Height = Math.Round(PaperA3Width / 2, 2)

            PaperA5Width = Math.Round(PaperA4Height, 2)
            PaperA5Height = Math.Round(PaperA4Width / 2, 2)

            PaperA6Width = Math.Round(PaperA5Height, 2)
            PaperA6Height = Math.Round(PaperA5Width / 2, 2)

            PaperA7Width = Math.Round(PaperA6Height, 2)
            PaperA7Height = Math.Round(PaperA6Width / 2, 2)

            ' DL is derived from A4 rather than from A7. In the 800 x 600 example, A4 of 300 x 200
            ' gives a DL of 200 x 100.
            kpaDLAS = Math.Round(PaperA4Height, 2)
            kpaDLAW = Math.Round(PaperA4Width / 3, 2)

        End If

        ' Labels are refreshed in both branches. The Single values are concatenated using default
        ' number formatting.
        LblA1.Text = PaperA1Width & "mm x " & PaperA1Height & "mm"
        LblA2.Text = PaperA2Width & "mm x " & PaperA2Height & "mm"
        LblA3.Text = PaperA3Width & "mm x " & PaperA3Height & "mm"
        LblA4.Text = PaperA4Width & "mm x " & PaperA4Height & "mm"
        LblA5.Text = PaperA5Width & "mm x " & PaperA5Height & "mm"
        LblA6.Text = PaperA6Width & "mm x " & PaperA6Height & "mm"
        LblA7.Text = PaperA7Width & "mm x " & PaperA7Height & "mm"
        LblDLA.Text = kpaDLAS & "mm x " & kpaDLAW & "mm"

    End Sub

    Private Sub Nud_B1Szer_ValueChanged(sender As Object, e As EventArgs) Handles Nud_B1Szer.ValueChanged, Nud_B1Wys.ValueChanged
        ' This handler and the A handler both check both pairs, so OK is enabled only when
        ' both pairs are valid.
        If Nud_A1Szer.Value > (2 * Nud_A1Wys.Value) OrElse Nud_B1Szer.Value > (2 * Nud_B1Wys.Value) Then
            btn_OK.Enabled = False
        Else
            btn_OK.Enabled = True
        End If
        ' Recompute only the B series; these inputs do not affect the A series.
        CalculateSeriesB()
    End Sub

    ''' <summary>
    ''' Same pattern as the A switch: show the B inputs only while the switch is on, then recompute.
    ''' </summary>
    Private Sub SB_B1ISO_ValueChanged(sender As Object, e As EventArgs) Handles SB_B1ISO.ValueChanged
        Tlp_B1.Visible = SB_B1ISO.Value
        CalculateSeriesB()
    End Sub

    ''' <summary>
    ''' Mirror of WyliczSzeregA for the B fields and labels. Example with inputs 1000 x 700: B2 700
    ''' x 500, B3 500 x 350, B4 350 x 250, and DLB 250 x 116.67, because 350 / 3 is rounded to two
    ''' decimals.
    ''' </summary>
    Public Sub CalculateSeriesB()

        If SB_B1ISO.Value = False Then

            PaperB1Width = 1000
            PaperB1Height = 707

            PaperB2Width = 707
            PaperB2Height = 500

            PaperB3Width = 500
            PaperB3Height = 353

            PaperB4Width = 353
            PaperB4Height = 250

            PaperB5Width = 250
            PaperB5Height = 176

            PaperB6Width = 176
            PaperB6Height = 125

            PaperB7Width = 125
            PaperB7Height = 88

            PaperDLBWidth = 250
            PaperDLBHeight = 117

        Else

            PaperB1Width = Nud_B1Szer.Value
            PaperB1Height = Nud_B1Wys.Value

            PaperB2Width = Math.Round(PaperB1Height, 2)
            PaperB2Height = Math.Round(PaperB1Width / 2, 2)

            PaperB3Width = Math.Round(PaperB2Height, 2)
            PaperB3Height = Math.Round(PaperB2Width / 2, 2)

            PaperB4Width = Math.Round(PaperB3Height, 2)
            PaperB4Height = Math.Round(PaperB3Width / 2, 2)

            PaperB5Width = Math.Round(PaperB4Height, 2)
            PaperB5Height = Math.Round(PaperB4Width / 2, 2)

            PaperB6Width = Math.Round(PaperB5Height, 2)
            PaperB6Height = Math.Round(PaperB5Width / 2, 2)

            PaperB7Width = Math.Round(PaperB6Height, 2)
            PaperB7Height = Math.Round(PaperB6Width / 2, 2)

            PaperDLBWidth = Math.Round(PaperB4Height, 2)
            PaperDLBHeight = Math.Round(PaperB4Width / 3, 2)

        End If

        LblB1.Text = PaperB1Width & "mm x " & PaperB1Height & "mm"
        LblB2.Text = PaperB2Width & "mm x " & PaperB2Height & "mm"
        LblB3.Text = PaperB3Width & "mm x " & PaperB3Height & "mm"
        LblB4.Text = PaperB4Width & "mm x " & PaperB4Height & "mm"
        LblB5.Text = PaperB5Width & "mm x " & PaperB5Height & "mm"
        LblB6.Text = PaperB6Width & "mm x " & PaperB6Height & "mm"
        LblB7.Text = PaperB7Width & "mm x " & PaperB7Height & "mm"
        LblDLB.Text = PaperDLBWidth & "mm x " & PaperDLBHeight & "mm"

    End Sub


    ''' <summary>
    ''' Writes a whole series into KeyHandling.SheetData rather than into this form's fields, using
    ''' the same fixed values or the same swap-and-halve rule. Pass "A1" or "B1"; any other string
    ''' changes nothing. Both branches target the same kpaA* and kpaDLA* fields, so a "B1" call
    ''' replaces whatever an "A1" call stored there.
    ''' </summary>
    Public Sub WyliczSzereg(ByVal oznaczenie_szeregu As String)

        If oznaczenie_szeregu = "A1" Then

            If SB_A1ISO.Value = False Then

                KeyHandling.SheetData.kpaA1S = 841
                KeyHandling.SheetData.kpaA1W = 594

                KeyHandling.SheetData.kpaA2S = 594
                KeyHandling.SheetData.kpaA2W = 420

                KeyHandling.SheetData.kpaA3S = 420
                KeyHandling.SheetData.kpaA3W = 297

                KeyHandling.SheetData.kpaA4S = 297
                KeyHandling.SheetData.kpaA4W = 210

                KeyHandling.SheetData.kpaA5S = 210
                KeyHandling.SheetData.kpaA5W = 148

                KeyHandling.SheetData.kpaA6S = 148
                KeyHandling.SheetData.kpaA6W = 105

                KeyHandling.SheetData.kpaA7S = 105
                KeyHandling.SheetData.kpaA7W = 74

                KeyHandling.SheetData.kpaDLAS = 210
                KeyHandling.SheetData.kpaDLAW = 99

            Else

                ' The computed chain reads back the SheetData fields it has just written, so each
                ' step depends on the assignment before it.
                KeyHandling.SheetData.kpaA1S = Nud_A1Szer.Value
                KeyHandling.SheetData.kpaA1W = Nud_A1Wys.Value

                KeyHandling.SheetData.kpaA2S = Math.Round(KeyHandling.SheetData.kpaA1W, 2)
                KeyHandling.SheetData.kpaA2W = Math.Round(KeyHandling.SheetData.kpaA1S / 2, 2)

                KeyHandling.SheetData.kpaA3S = Math.Round(KeyHandling.SheetData.kpaA2W, 2)
                KeyHandling.SheetData.kpaA3W = Math.Round(KeyHandling.SheetData.kpaA2S / 2, 2)

                KeyHandling.SheetData.kpaA4S = Math.Round(KeyHandling.SheetData.kpaA3W, 2)
                KeyHandling.SheetData.kpaA4W = Math.Round(KeyHandling.SheetData.kpaA3S / 2, 2)

                KeyHandling.SheetData.kpaA5S = Math.Round(KeyHandling.SheetData.kpaA4W, 2)
                KeyHandling.SheetData.kpaA5W = Math.Round(KeyHandling.SheetData.kpaA4S / 2, 2)

                KeyHandling.SheetData.kpaA6S = Math.Round(KeyHandling.SheetData.kpaA5W, 2)
                KeyHandling.SheetData.kpaA6W = Math.Round(KeyHandling.SheetData.kpaA5S / 2, 2)

                KeyHandling.SheetData.kpaA7S = Math.Round(KeyHandling.SheetData.kpaA6W, 2)
                KeyHandling.SheetData.kpaA7W = Math.Round(KeyHandling.SheetData.kpaA6S / 2, 2)

                KeyHandling.SheetData.kpaDLAS = Math.Round(KeyHandling.SheetData.kpaA4W, 2)
                KeyHandling.SheetData.kpaDLAW = Math.Round(KeyHandling.SheetData.kpaA4S / 3, 2)

            End If

        End If

        ' Independent of the "A1" check above; the fixed B values below go into the same A-named
        ' fields.
        If oznaczenie_szeregu = "B1" Then

            If SB_B1ISO.Value = False Then

                KeyHandling.SheetData.kpaA1S = 1000
                KeyHandling.SheetData.kpaA1W = 707

                KeyHandling.SheetData.kpaA2S = 707
                KeyHandling.SheetData.kpaA2W = 500

                KeyHandling.SheetData.kpaA3S = 500
                KeyHandling.SheetData.kpaA3W = 353

                KeyHandling.SheetData.kpaA4S = 353
                KeyHandling.SheetData.kpaA4W = 250

                KeyHandling.SheetData.kpaA5S = 250
                KeyHandling.SheetData.kpaA5W = 176

                KeyHandling.SheetData.kpaA6S = 176
                KeyHandling.SheetData.kpaA6W = 125

                KeyHandling.SheetData.kpaA7S = 125
                KeyHandling.SheetData.kpaA7W = 88

                KeyHandling.SheetData.kpaDLAS = 250
                KeyHandling.SheetData.kpaDLAW = 117

            Else

                ' The B inputs feed the same chain and end up in the kpaA* fields.
                KeyHandling.SheetData.kpaA1S = Nud_B1Szer.Value
                KeyHandling.SheetData.kpaA1W = Nud_B1Wys.Value

                KeyHandling.SheetData.kpaA2S = Math.Round(KeyHandling.SheetData.kpaA1W, 2)
                KeyHandling.SheetData.kpaA2W = Math.Round(KeyHandling.SheetData.kpaA1S / 2, 2)

                KeyHandling.SheetData.kpaA3S = Math.Round(KeyHandling.SheetData.kpaA2W, 2)
                KeyHandling.SheetData.kpaA3W = Math.Round(KeyHandling.SheetData.kpaA2S / 2, 2)

                KeyHandling.SheetData.kpaA4S = Math.Round(KeyHandling.SheetData.kpaA3W, 2)
                KeyHandling.SheetData.kpaA4W = Math.Round(KeyHandling.SheetData.kpaA3S / 2, 2)

                KeyHandling.SheetData.kpaA5S = Math.Round(KeyHandling.SheetData.kpaA4W, 2)
                KeyHandling.SheetData.kpaA5W = Math.Round(KeyHandling.SheetData.kpaA4S / 2, 2)

                KeyHandling.SheetData.kpaA6S = Math.Round(KeyHandling.SheetData.kpaA5W, 2)
                KeyHandling.SheetData.kpaA6W = Math.Round(KeyHandling.SheetData.kpaA5S / 2, 2)

                KeyHandling.SheetData.kpaA7S = Math.Round(KeyHandling.SheetData.kpaA6W, 2)
                KeyHandling.SheetData.kpaA7W = Math.Round(KeyHandling.SheetData.kpaA6S / 2, 2)

                KeyHandling.SheetData.kpaDLAS = Math.Round(KeyHandling.SheetData.kpaA4W, 2)
                KeyHandling.SheetData.kpaDLAW = Math.Round(KeyHandling.SheetData.kpaA4S / 3, 2)

            End If

        End If

    End Sub

    ''' <summary>
    ''' Puts back the Load snapshot of fields, inputs and switches. The two calls at the end then
    ''' recompute both series from the restored controls, so the public fields end up holding what
    ''' those controls produce.
    ''' </summary>
    Private Sub btn_Anuluj_Click(sender As Object, e As EventArgs) Handles btn_Anuluj.Click
        PaperA1Width = kpaTymczasoweA1S
        PaperA1Height = kpaTymczasoweA1W

        PaperA2Width = kpaTymczasoweA2S
        PaperA2Height = kpaTymczasoweA2W

        PaperA3Width = kpaTymczasoweA3S
        PaperA3Height = kpaTymczasoweA3W

        PaperA4Width = kpaTymczasoweA4S
        PaperA4Height = kpaTymczasoweA4W

        PaperA5Width = kpaTymczasoweA5S
        PaperA5Height = kpaTymczasoweA5W

        PaperA6Width = kpaTymczasoweA6S
        PaperA6Height = kpaTymczasoweA6W

        kpaDLAS = kpaTymczasoweDLAS
        kpaDLAW = kpaTymczasoweDLAW

        PaperB1Width = kpaTymczasoweB1S
        PaperB1Height = kpaTymczasoweB1W

        PaperB2Width = kpaTymczasoweB2S
        PaperB2Height = kpaTymczasoweB2W

        PaperB3Width = kpaTymczasoweB3S
        PaperB3Height = kpaTymczasoweB3W

        PaperB4Width = kpaTymczasoweB4S
        PaperB4Height = kpaTymczasoweB4W

        PaperB5Width = kpaTymczasoweB5S
        PaperB5Height = kpaTymczasoweB5W

        PaperB6Width = kpaTymczasoweB6S
        PaperB6Height = kpaTymczasoweB6W

        PaperDLBWidth = kpaTymczasoweDLBS
        PaperDLBHeight = kpaTymczasoweDLBW

        ' The Integer snapshots go back into the inputs. The switches are restored after them, so
        ' both series are recomputed in their original mode.
        Nud_A1Szer.Value = TymczasoweA1StoS
        Nud_A1Wys.Value = TymczasoweA1StoW


        Nud_B1Szer.Value = TymczasoweB1StoS
        Nud_B1Wys.Value = TymczasoweB1StoW

        SB_A1ISO.Value = TymczasoweWyliczenieA1
        SB_B1ISO.Value = TymczasoweWyliczenieB1

        ' Recompute both series and labels from the restored controls.
        WyliczSzeregA()
        CalculateSeriesB()

    End Sub

    ''' <summary>
    ''' Pairs with the zero opacity set in Load, making the form visible once it has been shown.
    ''' </summary>
    Private Sub Form_PapieryWyjscioweKreator_Shown(sender As Object, e As System.EventArgs) Handles Me.Shown
        Me.Opacity = 100
    End Sub

End Class
End Namespace
