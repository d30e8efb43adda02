Namespace Prinera
Public Class Form_KonwersjaBitmap
    ''' <summary>
    ''' Full page size in millimetres; the NewTB pair below is the same size reduced by Spad on each
    ''' side.
    ''' </summary>
    Public NewPDFPageWidth As Single
    Public NewPDFPageHeight As Single
    Public NewTBPageWidth As Single
    Public NewTBPageHeight As Single

    ''' <summary>
    ''' Margin in millimetres taken from nud_Spad, kept at 0 when trimming is off or when it would
    ''' leave under 1 mm.
    ''' </summary>
    Public Spad As Single
    ''' <summary>
    ''' Rotation in degrees (0, 90, 180 or 270), taken from the checked radio button.
    ''' </summary>
    Public ObrotBmp As Integer
    Public ROpcja As Integer

    Public imgWidth As Single
    Public imgHeight As Single

    ''' <summary>
    ''' Re-entry guard: False while one linked box is writing to another, so the box being written
    ''' only recalculates.
    ''' </summary>
    Public zamiana As Boolean
    Public PPI_W As Integer
    Public PPI_H As Integer

    Private Sub cb72_CheckedChanged(sender As Object, e As EventArgs) _
        Handles cb60.CheckedChanged,
                cb72.CheckedChanged,
                cb96.CheckedChanged,
                cb150.CheckedChanged,
                cb200.CheckedChanged,
                cb220.CheckedChanged,
                cb300.CheckedChanged,
                cb350.CheckedChanged,
                cb600.CheckedChanged
        ' sender is late-bound; each preset checkbox keeps its PPI number in AccessibleName, so
        ' one handler serves all nine.
        If sender.checked = True Then
            ' Setting NUD_PPI raises its ValueChanged, which does the recalculation.
            NUD_PPI.Value = CType(sender.accessibleName, Integer)
        End If
    End Sub

    Private Sub NUD_PPI_ValueChanged(sender As Object, e As EventArgs) _
        Handles NUD_PPI.ValueChanged
        ObliczRozmiaryStronyPoKonwersji()
    End Sub

    Private Sub cbWlasna_CheckedChanged(sender As Object, e As EventArgs) _
        Handles cbWlasna.CheckedChanged
        If cbWlasna.Checked Then
            PPI_H = Convert.ToInt32(NUD_PPI.Value)
            PPI_W = Convert.ToInt32(NUD_PPI.Value)
            ' Pixels / PPI * 25.4 gives millimetres, e.g. 2480 px at 300 PPI is 209.97, shown as
            ' 210.
            RozmiarMB.Text = Math.Round(imgWidth / PPI_W * 25.4, 1) & "x" _
                & Math.Round(imgHeight / PPI_H * 25.4, 1)

        End If
        NUD_PPI.Enabled = cbWlasna.Checked
    End Sub

    Private Sub sb_RozmiarWlasny_ValueChanged(sender As Object, e As EventArgs) Handles SB_RozmiarWlasny.ValueChanged
        ' Collapsing the panel switches between the PPI view and the custom-size view.
        If Not SB_RozmiarWlasny.Value Then
            SC2.Panel2Collapsed = True
            PPI_H = Convert.ToInt32(NUD_PPI.Value)
            PPI_W = Convert.ToInt32(NUD_PPI.Value)
        Else
            SC2.Panel1Collapsed = True
        End If
        ObliczRozmiaryStronyPoKonwersji()
    End Sub

    Private Sub Form_KonwersjaBitmap_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        ' The form stays invisible during setup and is shown in the Shown handler.
        Me.Opacity = 0
        SettingsExport.SettingsExporter.ApplyColorScheme(Me)
        ' Setting these switches may raise their change handlers; zamiana is still False here, so
        ' linked boxes do not convert.
        SB_RozmiarWlasny.Value = False
        sb_Trim.Value = False
        Spad = 0
        If Not SB_RozmiarWlasny.Value Then
            SC2.Panel2Collapsed = True
        Else
            SC2.Panel1Collapsed = True
        End If
        NUD_PPI.Enabled = cbWlasna.Checked
        nud_Spad.Enabled = sb_Trim.Value
        rb0.Checked = True
        ObliczRozmiaryStronyPoKonwersji()
        ' Enabled only now, so events fired during Load never start the width/height/PPI cascade.
        zamiana = True
    End Sub

    Private Sub ButtonX_Wybierz_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonX_Wybierz.Click
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Form_KonwersjaBitmap_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        Me.Opacity = 100
        ButtonX_Wybierz.Focus()

    End Sub

    Private Sub nud_NewPageWidth_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles nud_NewPageWidth.ValueChanged
        ' Writing ppiH and the height box below raises their handlers; clearing zamiana makes them
        ' only recalculate instead of writing back here.
        If zamiana Then
            zamiana = False
            ' Horizontal PPI from the new width: pixels / mm * 25.4, e.g. 2480 px over 210 mm
            ' gives 300.
            ppiH.Value = CStr(Math.Round(CType(imgWidth / Convert.ToSingle(nud_NewPageWidth.Value) * 25.4, Single), 0))
            ' With the vertical lock on, height follows width by the image aspect ratio.
            If sb_V_prop.Value Then
                nud_NewPageHeight.Value = Math.Round((Convert.ToSingle(nud_NewPageWidth.Value) * _
                                            (imgHeight / imgWidth)), 1)
                ppiW.Value = CStr(Math.Round(CType(imgHeight / Convert.ToSingle(nud_NewPageHeight.Value) * _
                                        71.999999999999, Single) * SettingsExport.SettingsExporter.ScaleFactor, 0))
            End If
            zamiana = True
        End If
        ObliczRozmiaryStronyPoKonwersji()
    End Sub

    Private Sub nud_NewPageHeight_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles nud_NewPageHeight.ValueChanged
        If zamiana Then
            zamiana = False
            ' Mirror of the width handler: vertical PPI from the new height.
            ppiW.Value = CStr(Math.Round(CType(imgHeight / Convert.ToSingle(nud_NewPageHeight.Value) * 25.4, Single), 0))
            If sb_H_prop.Value Then
                nud_NewPageWidth.Value = Math.Round((Convert.ToSingle(nud_NewPageHeight.Value) * _
                                            (imgWidth / imgHeight)), 1)
                ppiH.Value = CStr(Math.Round(CType(imgWidth / Convert.ToSingle(nud_NewPageWidth.Value) * _
                                        71.999999999999, Single) * SettingsExport.SettingsExporter.ScaleFactor, 0))
            End If
            zamiana = True
        End If
        ObliczRozmiaryStronyPoKonwersji()
    End Sub

    Private Sub nud_Spad_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles nud_Spad.ValueChanged
        ObliczRozmiaryStronyPoKonwersji()
    End Sub

    Private Sub ButtonX_Anuluj_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonX_Anuluj.Click
        ' Cancel returns No, not Cancel, so callers must test for OK.
        Me.DialogResult = Windows.Forms.DialogResult.No
        Me.Close()
    End Sub

    Private Sub sb_H_prop_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles sb_H_prop.ValueChanged
        ' Only one proportional lock may be on; turning this one on turns the other off, and that
        ' handler runs too.
        If sb_H_prop.Value And sb_V_prop.Value Then
            sb_V_prop.Value = False
        End If
        nud_NewPageWidth.Enabled = Not sb_H_prop.Value
        ppiH.Enabled = nud_NewPageWidth.Enabled
        ' The locked width is recomputed from the height using the image aspect ratio.
        If sb_H_prop.Value Then
            nud_NewPageWidth.Value = Math.Round((Convert.ToSingle(nud_NewPageHeight.Value) * _
                                    (imgWidth / imgHeight)), 1)
        End If
    End Sub

    ''' <summary>
    ''' Mirror of sb_H_prop_ValueChanged for the height axis.
    ''' </summary>
    Private Sub sb_V_prop_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles sb_V_prop.ValueChanged
        If sb_V_prop.Value And sb_H_prop.Value Then
            sb_H_prop.Value = False
        End If
        nud_NewPageHeight.Enabled = Not sb_V_prop.Value
        ppiW.Enabled = nud_NewPageHeight.Enabled
        If sb_V_prop.Value Then
            nud_NewPageHeight.Value = Math.Round((Convert.ToSingle(nud_NewPageWidth.Value) * _
                                        (imgHeight / imgWidth)), 1)
        End If
    End Sub

    ''' <summary>
    ''' The margin box is usable only while trimming is on.
    ''' </summary>
    Private Sub sb_Trim_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles sb_Trim.ValueChanged
        nud_Spad.Enabled = sb_Trim.Value
        ObliczRozmiaryStronyPoKonwersji()
    End Sub

    Private Sub ppiH_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles ppiH.ValueChanged
        If zamiana Then
            zamiana = False
            ' Inverse of the PPI formula: width in mm = pixels / PPI * 25.4, rounded to 0.1 mm.
            nud_NewPageWidth.Value = Math.Round(imgWidth / Convert.ToSingle(ppiH.Value) * 25.4, 1)
            ' With the vertical lock on, both axes share the same PPI and height keeps the image
            ' aspect ratio.
            If sb_V_prop.Value Then
                ppiW.Value = ppiH.Value
                nud_NewPageHeight.Value = Convert.ToSingle(nud_NewPageWidth.Value) * (imgHeight / imgWidth)
            End If
            zamiana = True
        End If
        ObliczRozmiaryStronyPoKonwersji()
    End Sub

    ''' <summary>
    ''' Mirror of ppiH_ValueChanged for the height axis.
    ''' </summary>
    Private Sub ppiW_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles ppiW.ValueChanged
        If zamiana Then
            zamiana = False
            nud_NewPageHeight.Value = Math.Round(imgHeight / Convert.ToSingle(ppiW.Value) * 25.4, 1)
            If sb_H_prop.Value Then
                ppiH.Value = ppiW.Value
                nud_NewPageWidth.Value = Convert.ToSingle(nud_NewPageHeight.Value) * (imgWidth / imgHeight)
            End If
            zamiana = True
        End If
        ObliczRozmiaryStronyPoKonwersji()
    End Sub

    ''' <summary>
    ''' Fires for both the button being unchecked and the one being checked; the last matching test
    ''' decides ObrotBmp.
    ''' </summary>
    Private Sub rb0_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles rb180.CheckedChanged, rb0.CheckedChanged, rb270.CheckedChanged, rb90.CheckedChanged
        If rb0.Checked Then ObrotBmp = 0
        If rb90.Checked Then ObrotBmp = 90
        If rb180.Checked Then ObrotBmp = 180
        If rb270.Checked Then ObrotBmp = 270
        ObliczRozmiaryStronyPoKonwersji()
    End Sub

    ''' <summary>
    ''' Public so callers can recompute after changing imgWidth or imgHeight. Two modes: PPI mode
    ''' derives the page from pixels, custom mode takes the width/height boxes as given.
    ''' </summary>
    Public Sub ObliczRozmiaryStronyPoKonwersji()
        ' Both PPI fields always take NUD_PPI, even in custom mode where the per-axis boxes are
        ' shown instead.
        PPI_H = Convert.ToInt32(NUD_PPI.Value)
        PPI_W = Convert.ToInt32(NUD_PPI.Value)
        If Not SB_RozmiarWlasny.Value Then
            ' Example: 2480x3508 px at 300 PPI gives 210x297 mm.
            NewPDFPageWidth = Math.Round(imgWidth / PPI_W * 25.4, 1)
            NewPDFPageHeight = Math.Round(imgHeight / PPI_H * 25.4, 1)
            RozmiarMB.Text = NewPDFPageWidth & "x" & NewPDFPageHeight
            If sb_Trim.Value = False Then
                Spad = 0
            Else
                Spad = nud_Spad.Value
            End If
            ' If Spad would leave a side under 1 mm, it is dropped: a 5 mm page with Spad 3 gives
            ' -1, so Spad becomes 0 and the reduced size equals the full size.
            If (Math.Round((NewPDFPageWidth - (2 * Spad)), 1) < 1 Or Math.Round((NewPDFPageHeight - (2 * Spad)), 1) < 1) Then
                Me.Spad = 0
                Me.Spad = 0
            End If
            ' Continuing the example with Spad 3: 210-6 by 297-6 gives 204x291.
            NewTBPageWidth = Math.Round((NewPDFPageWidth - (2 * Spad)), 1)
            NewTBPageHeight = Math.Round((NewPDFPageHeight - (2 * Spad)), 1)
            RozmiarMB.Text = NewPDFPageWidth & "x" & NewPDFPageHeight
            RozmiarTB.Text = NewTBPageWidth & "x" & NewTBPageHeight
            Exit Sub
        End If
        ' Custom mode: the page size is read directly from the boxes, with the same margin rule as
        ' above.
        NewPDFPageWidth = nud_NewPageWidth.Value
        NewPDFPageHeight = nud_NewPageHeight.Value
        RozmiarMB.Text = NewPDFPageWidth & "x" & NewPDFPageHeight
        If sb_Trim.Value = False Then
            Spad = 0
        Else
            Spad = nud_Spad.Value
        End If
        ' Same 1 mm guard as in PPI mode.
        If (Math.Round((NewPDFPageWidth - (2 * Spad)), 1) < 1 Or Math.Round((NewPDFPageHeight - (2 * Spad)), 1) < 1) Then
            Me.Spad = 0
            Me.Spad = 0
        End If
        NewTBPageWidth = Math.Round((NewPDFPageWidth - (2 * Spad)), 1)
        NewTBPageHeight = Math.Round((NewPDFPageHeight - (2 * Spad)), 1)
        RozmiarMB.Text = NewPDFPageWidth & "x" & NewPDFPageHeight
        RozmiarTB.Text = NewTBPageWidth & "x" & NewTBPageHeight

    End Sub
End Class
End Namespace
