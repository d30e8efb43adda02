' Draws edge strip rectangles and signature marks for one of three layout variants, chosen by
' comparing the string i with three entries fetched from StringTable. PaintEdgeMarks first draws
' strip rectangles at plus and minus half of SettingsExporter.StripHeightLimit for the strip
' positions that variant uses. It then passes d and e on to either AddSignatureMarks or
' DrawSignatureMark, depending on the sb_SygnaturaNaKrawedzi switch on the Znaczniki_Sygnatura
' form. In the DrawSignatureMark path, the RadioSg, RadioSd and RadioSgd buttons decide which
' position numbers get marks. Every input is read from that form and from SettingsExporter at call
' time, and nothing is stored here.
Namespace SignatureDrawing
Partial Module EdgeSignatureDrawer


  ''' <summary>
  ''' d and e are passed unchanged to every mark call, and only i steers which calls happen. If i
  ''' matches none of the three looked-up strings, no rectangle and no mark is drawn.
  ''' </summary>
  Public Sub PaintEdgeMarks(ByVal d As Integer, ByVal e As Integer, ByVal i As String)

    ' The three variants cover strip position 4 alone, positions 3 and 4, or positions 1 through
    ' 4. Each rectangle is drawn twice, shifted once by minus half of StripHeightLimit and once by
    ' plus half.
    If i = StringTable.StringTable.LookupString(77252) Then
        ' VB's / operator gives a floating result, so a StripHeightLimit of 9 yields offsets of
        ' -4.5 and 4.5 here rather than truncated values.
        DrawStripRectangle(4, 1, -SettingsExport.SettingsExporter.StripHeightLimit / 2)
        DrawStripRectangle(4, 1, SettingsExport.SettingsExporter.StripHeightLimit / 2)
      End If
    
      ' Adds position 3 to the position-4 pair, giving four rectangles.
      If i = StringTable.StringTable.LookupString(77262) Then
    
        DrawStripRectangle(3, 1, -SettingsExport.SettingsExporter.StripHeightLimit / 2)
        DrawStripRectangle(4, 1, -SettingsExport.SettingsExporter.StripHeightLimit / 2)
    
        DrawStripRectangle(3, 1, SettingsExport.SettingsExporter.StripHeightLimit / 2)
        DrawStripRectangle(4, 1, SettingsExport.SettingsExporter.StripHeightLimit / 2)
    
      End If
    
    ' The widest variant covers positions 1 to 4, for eight rectangles in total.
    If i = StringTable.StringTable.LookupString(77272) Then
    
        DrawStripRectangle(1, 1, -SettingsExport.SettingsExporter.StripHeightLimit / 2)
        DrawStripRectangle(2, 1, -SettingsExport.SettingsExporter.StripHeightLimit / 2)
        DrawStripRectangle(3, 1, -SettingsExport.SettingsExporter.StripHeightLimit / 2)
        DrawStripRectangle(4, 1, -SettingsExport.SettingsExporter.StripHeightLimit / 2)
    
        DrawStripRectangle(1, 1, SettingsExport.SettingsExporter.StripHeightLimit / 2)
        DrawStripRectangle(2, 1, SettingsExport.SettingsExporter.StripHeightLimit / 2)
        DrawStripRectangle(3, 1, SettingsExport.SettingsExporter.StripHeightLimit / 2)
        DrawStripRectangle(4, 1, SettingsExport.SettingsExporter.StripHeightLimit / 2)
    
      End If

    ' With the edge-signature switch off, marks go through AddSignatureMarks. Odd positions get
    ' False with angle 0 and even positions get True with angle 180, so neighbouring marks
    ' alternate in orientation.
    If My.Forms.Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value = False Then

        ' Adds only the position-4 mark, matching the single rectangle pair drawn for this
        ' variant.
        If i = StringTable.StringTable.LookupString(77252) Then
            AddSignatureMarks(d, e, 4, 1, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 180)
          End If
    
          If i = StringTable.StringTable.LookupString(77262) Then
    
            AddSignatureMarks(d, e, 3, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 0)
            AddSignatureMarks(d, e, 4, 1, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 180)
    
          End If
    
          ' Adds one mark for each of positions 1 to 4, the same positions as the eight rectangles
          ' drawn earlier.
          If i = StringTable.StringTable.LookupString(77272) Then
    
            AddSignatureMarks(d, e, 1, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 0)
            AddSignatureMarks(d, e, 2, 1, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 180)
            AddSignatureMarks(d, e, 3, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 0)
            AddSignatureMarks(d, e, 4, 1, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 180)
    
          End If

      End If

      ' With the switch on, each DrawSignatureMark call comes in a pair on one position number:
      ' fourth argument 1 with False, and 2 with True. RadioSg or RadioSgd enables the pairs on
      ' position 1 (and position 3 in the widest variant). RadioSd or RadioSgd enables positions
      ' 0, 2 and 4, so RadioSgd turns on both sets.
      If My.Forms.Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value = True Then
    
        ' In this path, this variant issues the same DrawSignatureMark calls as the block for the
        ' second string below.
        If i = StringTable.StringTable.LookupString(77252) Then
          If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then

          DrawSignatureMark(d, e, 1, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 270)
        End If

        If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then

          DrawSignatureMark(d, e, 1, 2, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 270)
        End If

        ' Position 0 gets no strip rectangle in the first section, but it does get marks here at
        ' angle 270 with no offset.
        If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then

          DrawSignatureMark(d, e, 0, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 270)
        End If

        If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then

          DrawSignatureMark(d, e, 0, 2, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 270)
        End If

        ' Position 2 marks are the only ones with a horizontal offset, half of XPosition. When
        ' XPosition is positive, four marks are drawn, with each of pairs 1 and 2 appearing on
        ' both sides. For example, XPosition 10 places pair 1 at -5 (90) and +5 (270), and pair 2
        ' at +5 (270) and -5 (90), so a negative offset goes with 90 and a positive one with 270.
        If SettingsExport.SettingsExporter.XPosition > 0 Then


          If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then

            DrawSignatureMark(d, e, 2, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, -SettingsExport.SettingsExporter.XPosition / 2, 0, 90)

          End If

          If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then


            DrawSignatureMark(d, e, 2, 2, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, SettingsExport.SettingsExporter.XPosition / 2, 0, 270)
          End If

          If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then

            DrawSignatureMark(d, e, 2, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, SettingsExport.SettingsExporter.XPosition / 2, 0, 270)
          End If

          If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then


            DrawSignatureMark(d, e, 2, 2, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, -SettingsExport.SettingsExporter.XPosition / 2, 0, 90)
          End If
        Else

          ' With XPosition zero or negative, only two marks are drawn and the angle pairing flips:
          ' pair 1 at -X/2 with 270 and pair 2 at +X/2 with 90. With XPosition 0, both offsets are
          ' 0, so the two marks differ only in flag and angle. With XPosition -6, pair 1 sits at
          ' +3 and pair 2 at -3.
          If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then

            DrawSignatureMark(d, e, 2, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, -SettingsExport.SettingsExporter.XPosition / 2, 0, 270)
          End If

          If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then


            DrawSignatureMark(d, e, 2, 2, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, SettingsExport.SettingsExporter.XPosition / 2, 0, 90)
          End If

        End If

          ' Position 4 marks use angle 90, unlike positions 0 and 1, which use 270. They are
          ' issued after the position-2 marks whichever XPosition branch ran.
          If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then

              DrawSignatureMark(d, e, 4, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 90)
            End If

            If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then

              DrawSignatureMark(d, e, 4, 2, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 90)
            End If

        End If
    
        ' Position 3 gets no DrawSignatureMark pair in this variant, even though a rectangle pair
        ' was drawn for it in the first section.
        If i = StringTable.StringTable.LookupString(77262) Then
          If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then

          DrawSignatureMark(d, e, 1, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 270)
        End If

        If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then

          DrawSignatureMark(d, e, 1, 2, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 270)
        End If

        If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then

          DrawSignatureMark(d, e, 0, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 270)
        End If

        If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then

          DrawSignatureMark(d, e, 0, 2, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 270)
        End If

        ' Uses the same XPosition split as the variant above, with identical offsets and angles.
        If SettingsExport.SettingsExporter.XPosition > 0 Then


          If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then

            DrawSignatureMark(d, e, 2, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, -SettingsExport.SettingsExporter.XPosition / 2, 0, 90)

          End If

          If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then


            DrawSignatureMark(d, e, 2, 2, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, SettingsExport.SettingsExporter.XPosition / 2, 0, 270)
          End If

          If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then

            DrawSignatureMark(d, e, 2, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, SettingsExport.SettingsExporter.XPosition / 2, 0, 270)
          End If

          If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then


            DrawSignatureMark(d, e, 2, 2, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, -SettingsExport.SettingsExporter.XPosition / 2, 0, 90)
          End If
        Else

          If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then

            DrawSignatureMark(d, e, 2, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, -SettingsExport.SettingsExporter.XPosition / 2, 0, 270)
          End If

          If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then


            DrawSignatureMark(d, e, 2, 2, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, SettingsExport.SettingsExporter.XPosition / 2, 0, 90)
          End If

        End If

        If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then

              DrawSignatureMark(d, e, 4, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 90)
            End If

            If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then

              DrawSignatureMark(d, e, 4, 2, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 90)
            End If

        End If

    
        ' Issues everything the other two variants do, plus a position-3 pair at angle 270 under
        ' the RadioSg condition.
        If i = StringTable.StringTable.LookupString(77272) Then
           If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then

            DrawSignatureMark(d, e, 1, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 270)
          End If

          If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then

            DrawSignatureMark(d, e, 1, 2, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 270)
          End If

          ' Position 3 is gated like position 1, by RadioSg or RadioSgd, not by the RadioSd
          ' condition.
          If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then

            DrawSignatureMark(d, e, 3, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 270)
          End If

          If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then

              DrawSignatureMark(d, e, 3, 2, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 270)
            End If

            ' The position 0 pair is gated by RadioSd or RadioSgd, like positions 2 and 4.
            If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then

              DrawSignatureMark(d, e, 0, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 270)
            End If

            If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then

              DrawSignatureMark(d, e, 0, 2, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 270)
            End If


        ' Uses the same XPosition split as the other variants: four offset marks when XPosition is
        ' positive, otherwise two with the reversed angle pairing.
        If SettingsExport.SettingsExporter.XPosition > 0 Then

          If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then

            DrawSignatureMark(d, e, 2, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, -SettingsExport.SettingsExporter.XPosition / 2, 0, 90)
          End If

          If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then


            DrawSignatureMark(d, e, 2, 2, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, SettingsExport.SettingsExporter.XPosition / 2, 0, 270)
          End If

          If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then

            DrawSignatureMark(d, e, 2, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, SettingsExport.SettingsExporter.XPosition / 2, 0, 270)
          End If

          If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then


            DrawSignatureMark(d, e, 2, 2, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, -SettingsExport.SettingsExporter.XPosition / 2, 0, 90)
          End If
        Else

          If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then

            DrawSignatureMark(d, e, 2, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, -SettingsExport.SettingsExporter.XPosition / 2, 0, 270)
          End If

          If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then


            DrawSignatureMark(d, e, 2, 2, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, SettingsExport.SettingsExporter.XPosition / 2, 0, 90)
          End If

        End If

        ' The closing position-4 pair uses angle 90, as in the other two variants.
        If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then

              DrawSignatureMark(d, e, 4, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 90)
            End If

            If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then

              DrawSignatureMark(d, e, 4, 2, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 90)
            End If

        End If
    
      End If

  End Sub


End Module
End Namespace
