' Places edge marks by calling drawing helpers from elsewhere in the EdgeSignatureDrawer module:
' one public method per side, plus one for the origin. Every method reads the live controls of the
' Znaczniki_Sygnatura form through My.Forms. The sb_SygnaturaNaKrawedzi switch picks between a
' compact set of calls and a larger set. RadioSg, RadioSd and RadioSgd decide which calls in the
' larger set run. The four side methods first draw a pair of strip rectangles. The origin method
' draws glue strips instead and applies the switch the opposite way. The d and e arguments pass
' unchanged to every mark call.
#Region "Imports"

Imports System.Drawing.Imaging
Imports System.Drawing.Printing

Imports DevComponents.DotNetBar
Imports DevComponents.DotNetBar.Controls
Imports DevComponents.DotNetBar.SuperGrid
Imports DevComponents.DotNetBar.SuperGrid.Style
Imports DevComponents.Editors
Imports DevComponents.Editors.Enumerations

Imports O2S.Components.PDFView4NET
Imports O2S.Components.PDFView4NET.PDFPrint
Imports O2S.Components.PDFRender4NET
Imports O2S.Components.PDFRender4NET.IO
Imports O2S.Components.PDFRender4NET.Printing
Imports O2S.Components.PDFView4NET.Annotations

#End Region 'Imports

Namespace SignatureDrawing
Partial Module EdgeSignatureDrawer


   ''' <summary>
   ''' Draws two glue strips, then marks chosen by the switch. With sb_SygnaturaNaKrawedzi off, it
   ''' makes two DrawSignatureMark calls at 90 degrees. With it on, it makes up to nine
   ''' AddSignatureMarks calls. This is the reverse of the side methods, where AddSignatureMarks is
   ''' the switch-off path.
   ''' </summary>
   Public Sub DrawOriginEdgeMarks(d As Integer, e As Integer)
      '********KZ**********
      DrawGlueStrip(1, 1, 0)
      ' Both glue strips use first argument 1 and last argument 0. They differ only in the second
      ' argument, 1 then 2, matching the (1,1) and (1,2) pairs passed to DrawSignatureMark just
      ' below.
      DrawGlueStrip(1, 2, 0)

      'strona 1 
      If Not My.Forms.Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value Then
         ' The two marks differ only in the second argument and the flag: (1,1) goes with True,
         ' and (1,2) goes with False.
         DrawSignatureMark(d, e, 1, 1, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 90)
         DrawSignatureMark(d, e, 1, 2, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 90)
      End If
      ' The second test reads the same Value the first one negated, so exactly one of the two
      ' blocks runs on any call.
      If My.Forms.Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value Then
         ' Or evaluates both Checked properties. RadioSg gates only this (1,1) mark at 180
         ' degrees, and RadioSd gates the other eight. With RadioSgd checked all nine run; with no
         ' radio checked none run, leaving only the glue strips.
         If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then AddSignatureMarks(d, e, 1, 1, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 180)
         ' The second-argument-0 marks all use 0 degrees. Their flag alternates True, False, True,
         ' False as the first argument goes 1, 2, 3, 4.
         If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then AddSignatureMarks(d, e, 1, 0, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 0)
         If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then AddSignatureMarks(d, e, 2, 0, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 0)

         If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then AddSignatureMarks(d, e, 3, 0, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 0)

         If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then AddSignatureMarks(d, e, 4, 0, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 0)

         ' The second-argument-2 marks repeat the same first-argument and flag pattern, rotated to
         ' 180 degrees.
         If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then AddSignatureMarks(d, e, 1, 2, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 180)
         If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then AddSignatureMarks(d, e, 2, 2, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 180)

         If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then AddSignatureMarks(d, e, 3, 2, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 180)
         If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then AddSignatureMarks(d, e, 4, 2, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 180)
      End If

   End Sub


   ''' <summary>
   ''' Handles side 2. The two strip rectangles sit at minus and plus half of StripHeightLimit.
   ''' Because / is floating division, a limit of 12 gives -6 and +6, and a limit of 7 gives -3.5
   ''' and +3.5. The mark logic then follows the same switch-and-radio scheme as the other side
   ''' methods.
   ''' </summary>
   Public Sub DrawTopEdgeMarks(d As Integer, e As Integer)
      '***********************STRONA 2***********************
      'strona 2
      DrawStripRectangle(2, 1, -SettingsExport.SettingsExporter.StripHeightLimit / 2)
      ' Second strip of the pair, at the mirrored offset. In all four side methods the strip
      ' call's second argument is 1.
      DrawStripRectangle(2, 1, +SettingsExport.SettingsExporter.StripHeightLimit / 2)
      ' With the switch off, this single AddSignatureMarks call at (2,1), flag True, 180 degrees,
      ' stands in for all eight DrawSignatureMark calls below.
      If Not My.Forms.Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value Then AddSignatureMarks(d, e, 2, 1, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 180)
      ' Eight DrawSignatureMark calls run in two groups of four. The first group has second
      ' argument 2 and flag True; the second has second argument 1 and flag False. The first
      ' argument goes 0, 1, 2, 4. RadioSg gates only first argument 1, RadioSd gates 0, 2 and 4,
      ' and RadioSgd enables all.
      If My.Forms.Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value Then
         ' In all four side methods, first argument 0 is drawn at 270 degrees. Here first argument
         ' 1 is also 270, while 2 and 4 use 90.
         If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then DrawSignatureMark(d, e, 0, 2, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 270)
         If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then DrawSignatureMark(d, e, 1, 2, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 270)
         If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then DrawSignatureMark(d, e, 2, 2, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 90)

         If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then DrawSignatureMark(d, e, 4, 2, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 90)

         ' The second group repeats the first group's first arguments and angles, changing only
         ' the second argument and the flag.
         If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then DrawSignatureMark(d, e, 0, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 270)
         If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then DrawSignatureMark(d, e, 1, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 270)
         If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then DrawSignatureMark(d, e, 2, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 90)

         If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then DrawSignatureMark(d, e, 4, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 90)
      End If
   End Sub


   ''' <summary>
   ''' Handles side 3, with the same structure as DrawTopEdgeMarks. Only the values differ: side-3
   ''' strips, and an AddSignatureMarks call at (3,1) with flag False and 0 degrees. The switch-on
   ''' groups use first arguments 0, 2, 3, 4.
   ''' </summary>
   Public Sub DrawRightEdgeMarks(d As Integer, e As Integer)
      '***********************STRONA 3***********************
      'strona 3
      DrawStripRectangle(3, 1, -SettingsExport.SettingsExporter.StripHeightLimit / 2)
      DrawStripRectangle(3, 1, +SettingsExport.SettingsExporter.StripHeightLimit / 2)
      If Not My.Forms.Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value Then AddSignatureMarks(d, e, 3, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 0)
      If My.Forms.Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value Then
         ' Here RadioSg gates first argument 3. First arguments 0 and 2 use 270 degrees and 3 and
         ' 4 use 90, the same in both groups.
         If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then DrawSignatureMark(d, e, 0, 2, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 270)
         If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then DrawSignatureMark(d, e, 2, 2, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 270)
         If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then DrawSignatureMark(d, e, 3, 2, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 90)
         If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then DrawSignatureMark(d, e, 4, 2, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 90)

         If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then DrawSignatureMark(d, e, 0, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 270)
         If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then DrawSignatureMark(d, e, 2, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 270)
         If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then DrawSignatureMark(d, e, 3, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 90)
         If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then DrawSignatureMark(d, e, 4, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 90)
      End If
   End Sub


   ''' <summary>
   ''' Handles side 4. It draws side-4 strips and, with the switch off, one AddSignatureMarks call
   ''' at (4,1) with flag True and 180 degrees.
   ''' </summary>
   Public Sub DrawBottomEdgeMarks(d As Integer, e As Integer)
      '***********************STRONA 4***********************
      'strona 4
      DrawStripRectangle(4, 1, -SettingsExport.SettingsExporter.StripHeightLimit / 2)
      DrawStripRectangle(4, 1, +SettingsExport.SettingsExporter.StripHeightLimit / 2)
      If Not My.Forms.Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value Then AddSignatureMarks(d, e, 4, 1, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 180)
      If My.Forms.Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value Then
         ' The groups use first arguments 0, 2, 3, 4, with RadioSg gating 3. The angles alternate
         ' 270, 90, 270, 90, unlike the right side, where 0 and 2 share 270.
         If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then DrawSignatureMark(d, e, 0, 2, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 270)
         If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then DrawSignatureMark(d, e, 2, 2, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 90)
         If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then DrawSignatureMark(d, e, 3, 2, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 270)
         If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then DrawSignatureMark(d, e, 4, 2, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 90)

         If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then DrawSignatureMark(d, e, 0, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 270)
         If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then DrawSignatureMark(d, e, 2, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 90)
         If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then DrawSignatureMark(d, e, 3, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 270)
         If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then DrawSignatureMark(d, e, 4, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 90)
      End If

   End Sub


   ''' <summary>
   ''' Handles side 1. It draws side-1 strips and, with the switch off, one AddSignatureMarks call
   ''' at (1,1) with flag False and 0 degrees. Across the four sides, these switch-off calls
   ''' alternate: True at 180 degrees for sides 2 and 4, and False at 0 degrees for sides 3 and 1.
   ''' </summary>
   Public Sub DrawLeftEdgeMarks(d As Integer, e As Integer)
      '***********************STRONA 1***********************
      'strona 1 
      DrawStripRectangle(1, 1, -SettingsExport.SettingsExporter.StripHeightLimit / 2)
      DrawStripRectangle(1, 1, +SettingsExport.SettingsExporter.StripHeightLimit / 2)
      If Not My.Forms.Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value Then AddSignatureMarks(d, e, 1, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 0)
      If My.Forms.Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value Then
         ' The groups use first arguments 0, 1, 2, 4, with RadioSg gating 1. The angles alternate
         ' 270, 90, 270, 90. Checking no radio leaves only the two strips drawn.
         If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then DrawSignatureMark(d, e, 0, 2, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 270)
         If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then DrawSignatureMark(d, e, 1, 2, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 90)
         If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then DrawSignatureMark(d, e, 2, 2, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 270)
         If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then DrawSignatureMark(d, e, 4, 2, True, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 90)

         If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then DrawSignatureMark(d, e, 0, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 270)
         If My.Forms.Znaczniki_Sygnatura.RadioSg.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then DrawSignatureMark(d, e, 1, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 90)
         If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then DrawSignatureMark(d, e, 2, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 270)
         If My.Forms.Znaczniki_Sygnatura.RadioSd.Checked Or My.Forms.Znaczniki_Sygnatura.RadioSgd.Checked Then DrawSignatureMark(d, e, 4, 1, False, My.Forms.Znaczniki_Sygnatura.SignatureSource, 0, 0, 90)
      End If
   End Sub
End Module
End Namespace
