' Draws strip rectangles and signature marks for one sheet position, in two variants that differ
' in which strip columns are used and how the marks are rotated. Both subs read a count from
' Form_PasekWykonaj and turn the caller's y, x and n into the two indices passed to every mark
' call. They then branch on whether rozm equals the A3 or the A4 resource string. Inside each
' size, the sb_SygnaturaNaKrawedzi switch chooses between AddSignatureMarks calls (off) and up to
' six DrawSignatureMark calls (on), and the RadioSg, RadioSd and RadioSgd buttons decide which of
' those six run. The subs hold no state of their own; every input comes from the arguments, the
' form controls and module members.
Imports O2S.Components.PDFRender4NET
Imports DevComponents.DotNetBar.Controls
Imports DevComponents.Editors
Imports DevComponents.DotNetBar
Imports System.Math
Imports System.Data.OleDb
Imports System.IO.Compression
Imports System.Drawing.Drawing2D
Imports System.Convert
Imports O2S.Components.PDFView4NET
Imports SettingsExport
Namespace SignatureDrawing
Partial Module EdgeSignatureDrawer

    ''' <summary>
    ''' y, x and n only feed the two index arguments; rozm selects the size branch, and if it
    ''' matches neither resource string nothing is drawn.
    ''' </summary>
    Public Sub DrawEdgeMarks3(ByVal y As Integer, ByVal x As Integer, ByVal n As Integer, ByVal rozm As String)
        ' The count for the current set is subtracted from the first index below. This lookup runs
        ' before the size check, so it is evaluated even when rozm matches neither size.
        Dim rozmiar_F As Integer = Form_PasekWykonaj.Licznik_niepelnych_F_po_rozcięciu_D2P(Form_PasekWykonaj.licznik_niepelnych_F_po_rozcięciu_D2P_aktualnykomplet)

        ' A3 uses strip column 2 only, and its AddSignatureMarks call is rotated 180.
        If rozm = My.Resources.A3 Then

            ' The two calls take offsets of opposite sign, -StripHeightLimit / 2 and
            ' +StripHeightLimit / 2, on the same column and row.
            DrawStripRectangle(2, 1, -StripHeightLimit / 2)
            DrawStripRectangle(2, 1, StripHeightLimit / 2)

            ' The switch-off branch and the switch-on branch test the same value, so exactly one
            ' of them runs for a True/False value.
            If Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value = False Then

                ' Worked indices: y=3, x=2, n=1 and a count of 1 give (3-1)*2+1-1 = 4 and 2*2+1 =
                ' 5. Every call in this file uses these same two expressions.
                AddSignatureMarks((y - 1) * 2 + 1 - rozmiar_F, x * 2 + n, 2, 1, True, Znaczniki_Sygnatura.SignatureSource, 0, 0, 180)

            End If

            ' In edge mode each mark is placed by a column (0, 1 or 2), a row (1 or 2) and a
            ' rotation. The True flag goes with row 2 and False with row 1.
            If Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value = True Then

                ' RadioSg or RadioSgd enables the two column-1 marks. RadioSd or RadioSgd enables
                ' the four marks in columns 0 and 2. So RadioSgd draws all six, and with no button
                ' checked only the strips appear.
                If Znaczniki_Sygnatura.RadioSg.Checked = True Or Znaczniki_Sygnatura.RadioSgd.Checked = True Then

                    DrawSignatureMark((y - 1) * 2 + 1 - rozmiar_F, x * 2 + n, 1, 1, False, Znaczniki_Sygnatura.SignatureSource, 0, 0, 270)  'lewy górny

                End If

                If Znaczniki_Sygnatura.RadioSg.Checked = True Or Znaczniki_Sygnatura.RadioSgd.Checked = True Then

                    DrawSignatureMark((y - 1) * 2 + 1 - rozmiar_F, x * 2 + n, 1, 2, True, Znaczniki_Sygnatura.SignatureSource, 0, 0, 270)   'lewy dół

                End If

                ' Columns 0 and 2 share the same RadioSd/RadioSgd condition. Column 0 is rotated
                ' 270 and column 2 is rotated 90 in every size and variant here.
                If Znaczniki_Sygnatura.RadioSd.Checked = True Or Znaczniki_Sygnatura.RadioSgd.Checked = True Then

                    DrawSignatureMark((y - 1) * 2 + 1 - rozmiar_F, x * 2 + n, 0, 1, False, Znaczniki_Sygnatura.SignatureSource, 0, 0, 270)   'prawy górny

                End If

                If Znaczniki_Sygnatura.RadioSd.Checked = True Or Znaczniki_Sygnatura.RadioSgd.Checked = True Then

                    DrawSignatureMark((y - 1) * 2 + 1 - rozmiar_F, x * 2 + n, 0, 2, True, Znaczniki_Sygnatura.SignatureSource, 0, 0, 270)   'prawy dół

                End If

                If Znaczniki_Sygnatura.RadioSd.Checked = True Or Znaczniki_Sygnatura.RadioSgd.Checked = True Then

                    DrawSignatureMark((y - 1) * 2 + 1 - rozmiar_F, x * 2 + n, 2, 1, False, Znaczniki_Sygnatura.SignatureSource, 0, 0, 90)  'lewy górny

                End If

                If Znaczniki_Sygnatura.RadioSd.Checked = True Or Znaczniki_Sygnatura.RadioSgd.Checked = True Then

                    DrawSignatureMark((y - 1) * 2 + 1 - rozmiar_F, x * 2 + n, 2, 2, True, Znaczniki_Sygnatura.SignatureSource, 0, 0, 90)   'lewy dół

                End If

            End If


        End If

        ' A4 draws strips in columns 2 and 1 and pairs them with two AddSignatureMarks calls, one
        ' per column.
        If rozm = My.Resources.A4 Then

            ' The two columns get the negative offset first and the positive offset after.
            DrawStripRectangle(2, 1, -StripHeightLimit / 2)
            DrawStripRectangle(1, 1, -StripHeightLimit / 2)

            DrawStripRectangle(2, 1, StripHeightLimit / 2)
            DrawStripRectangle(1, 1, StripHeightLimit / 2)

            If Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value = False Then

                ' The column-2 mark keeps the True flag and 180 rotation used for A3. The column-1
                ' mark uses False and 0, matching the mirrored variant's column-1 call.
                AddSignatureMarks((y - 1) * 2 + 1 - rozmiar_F, x * 2 + n, 2, 1, True, Znaczniki_Sygnatura.SignatureSource, 0, 0, 180)

                AddSignatureMarks((y - 1) * 2 + 1 - rozmiar_F, x * 2 + n, 1, 1, False, Znaczniki_Sygnatura.SignatureSource, 0, 0, 0)

            End If

            ' This block matches the A3 edge block except for the first column-1 mark below.
            If Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value = True Then

                If Znaczniki_Sygnatura.RadioSg.Checked = True Or Znaczniki_Sygnatura.RadioSgd.Checked = True Then

                    ' Here the row-1 mark in column 1 is rotated 90, while its row-2 partner stays
                    ' at 270.
                    DrawSignatureMark((y - 1) * 2 + 1 - rozmiar_F, x * 2 + n, 1, 1, False, Znaczniki_Sygnatura.SignatureSource, 0, 0, 90)  'lewy górny

                End If

                If Znaczniki_Sygnatura.RadioSg.Checked = True Or Znaczniki_Sygnatura.RadioSgd.Checked = True Then

                    DrawSignatureMark((y - 1) * 2 + 1 - rozmiar_F, x * 2 + n, 1, 2, True, Znaczniki_Sygnatura.SignatureSource, 0, 0, 270)   'lewy dół

                End If

                If Znaczniki_Sygnatura.RadioSd.Checked = True Or Znaczniki_Sygnatura.RadioSgd.Checked = True Then

                    DrawSignatureMark((y - 1) * 2 + 1 - rozmiar_F, x * 2 + n, 0, 1, False, Znaczniki_Sygnatura.SignatureSource, 0, 0, 270)   'prawy górny

                End If

                If Znaczniki_Sygnatura.RadioSd.Checked = True Or Znaczniki_Sygnatura.RadioSgd.Checked = True Then

                    DrawSignatureMark((y - 1) * 2 + 1 - rozmiar_F, x * 2 + n, 0, 2, True, Znaczniki_Sygnatura.SignatureSource, 0, 0, 270)   'prawy dół

                End If

                If Znaczniki_Sygnatura.RadioSd.Checked = True Or Znaczniki_Sygnatura.RadioSgd.Checked = True Then

                    DrawSignatureMark((y - 1) * 2 + 1 - rozmiar_F, x * 2 + n, 2, 1, False, Znaczniki_Sygnatura.SignatureSource, 0, 0, 90)   'lewy górny

                End If

                If Znaczniki_Sygnatura.RadioSd.Checked = True Or Znaczniki_Sygnatura.RadioSgd.Checked = True Then

                    DrawSignatureMark((y - 1) * 2 + 1 - rozmiar_F, x * 2 + n, 2, 2, True, Znaczniki_Sygnatura.SignatureSource, 0, 0, 90)   'lewy dół

                End If

            End If

        End If

    End Sub

    ''' <summary>
    ''' Same structure and index arithmetic as DrawEdgeMarks3. For A3 it uses column 1 instead of
    ''' column 2 for the strips and the AddSignatureMarks call, and it changes the column-1 edge
    ''' rotations.
    ''' </summary>
    Public Sub DrawEdgeMarksMirrored(ByVal y As Integer, ByVal x As Integer, ByVal n As Integer, ByVal rozm As String)
        Dim rozmiar_F As Integer = Form_PasekWykonaj.Licznik_niepelnych_F_po_rozcięciu_D2P(Form_PasekWykonaj.licznik_niepelnych_F_po_rozcięciu_D2P_aktualnykomplet)

        ' A3 here mirrors the other variant onto column 1: one strip pair and one unrotated
        ' AddSignatureMarks call.
        If rozm = My.Resources.A3 Then

            ' Same opposite-sign pair of offsets as the other variant, applied to column 1.
            DrawStripRectangle(1, 1, -StripHeightLimit / 2)
            DrawStripRectangle(1, 1, StripHeightLimit / 2)

            If Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value = False Then

                ' False flag with rotation 0, where DrawEdgeMarks3's A3 branch uses column 2 with
                ' True and 180.
                AddSignatureMarks((y - 1) * 2 + 1 - rozmiar_F, x * 2 + n, 1, 1, False, Znaczniki_Sygnatura.SignatureSource, 0, 0, 0)

            End If

            If Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value = True Then

                ' Both column-1 marks are rotated 90 here, unlike the 270/270 of DrawEdgeMarks3's
                ' A3 branch.
                If Znaczniki_Sygnatura.RadioSg.Checked = True Or Znaczniki_Sygnatura.RadioSgd.Checked = True Then

                    ' Row 1 with the False flag, matching the row/flag pairing used throughout.
                    DrawSignatureMark((y - 1) * 2 + 1 - rozmiar_F, x * 2 + n, 1, 1, False, Znaczniki_Sygnatura.SignatureSource, 0, 0, 90)  'lewy górny

                End If

                If Znaczniki_Sygnatura.RadioSg.Checked = True Or Znaczniki_Sygnatura.RadioSgd.Checked = True Then

                    DrawSignatureMark((y - 1) * 2 + 1 - rozmiar_F, x * 2 + n, 1, 2, True, Znaczniki_Sygnatura.SignatureSource, 0, 0, 90)   'lewy dół

                End If

                If Znaczniki_Sygnatura.RadioSd.Checked = True Or Znaczniki_Sygnatura.RadioSgd.Checked = True Then

                    DrawSignatureMark((y - 1) * 2 + 1 - rozmiar_F, x * 2 + n, 0, 1, False, Znaczniki_Sygnatura.SignatureSource, 0, 0, 270)   'prawy górny

                End If

                If Znaczniki_Sygnatura.RadioSd.Checked = True Or Znaczniki_Sygnatura.RadioSgd.Checked = True Then

                    DrawSignatureMark((y - 1) * 2 + 1 - rozmiar_F, x * 2 + n, 0, 2, True, Znaczniki_Sygnatura.SignatureSource, 0, 0, 270)   'prawy dół

                End If

                If Znaczniki_Sygnatura.RadioSd.Checked = True Or Znaczniki_Sygnatura.RadioSgd.Checked = True Then

                    DrawSignatureMark((y - 1) * 2 + 1 - rozmiar_F, x * 2 + n, 2, 1, False, Znaczniki_Sygnatura.SignatureSource, 0, 0, 90)  'lewy górny

                End If

                If Znaczniki_Sygnatura.RadioSd.Checked = True Or Znaczniki_Sygnatura.RadioSgd.Checked = True Then

                    DrawSignatureMark((y - 1) * 2 + 1 - rozmiar_F, x * 2 + n, 2, 2, True, Znaczniki_Sygnatura.SignatureSource, 0, 0, 90)   'lewy dół

                End If

            End If

        End If

        ' The A4 branch draws the same columns, flags and rotations as DrawEdgeMarks3's A4 branch;
        ' only the order of the strip and AddSignatureMarks calls is reversed (column 1 before
        ' column 2).
        If rozm = My.Resources.A4 Then

            ' Column 1 is drawn before column 2 for each offset sign, the reverse of the other
            ' variant.
            DrawStripRectangle(1, 1, -StripHeightLimit / 2)
            DrawStripRectangle(2, 1, -StripHeightLimit / 2)

            DrawStripRectangle(1, 1, StripHeightLimit / 2)
            DrawStripRectangle(2, 1, StripHeightLimit / 2)

            If Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value = False Then

                ' Column-1 call (False, 0) first, then the column-2 call (True, 180).
                AddSignatureMarks((y - 1) * 2 + 1 - rozmiar_F, x * 2 + n, 1, 1, False, Znaczniki_Sygnatura.SignatureSource, 0, 0, 0)

                AddSignatureMarks((y - 1) * 2 + 1 - rozmiar_F, x * 2 + n, 2, 1, True, Znaczniki_Sygnatura.SignatureSource, 0, 0, 180)

            End If

            ' The edge block is identical to DrawEdgeMarks3's A4 edge block: column 1 at 90 then
            ' 270, column 0 at 270, column 2 at 90.
            If Znaczniki_Sygnatura.sb_SygnaturaNaKrawedzi.Value = True Then

                If Znaczniki_Sygnatura.RadioSg.Checked = True Or Znaczniki_Sygnatura.RadioSgd.Checked = True Then

                    DrawSignatureMark((y - 1) * 2 + 1 - rozmiar_F, x * 2 + n, 1, 1, False, Znaczniki_Sygnatura.SignatureSource, 0, 0, 90)   'lewy górny

                End If

                If Znaczniki_Sygnatura.RadioSg.Checked = True Or Znaczniki_Sygnatura.RadioSgd.Checked = True Then

                    DrawSignatureMark((y - 1) * 2 + 1 - rozmiar_F, x * 2 + n, 1, 2, True, Znaczniki_Sygnatura.SignatureSource, 0, 0, 270)   'lewy dół

                End If

                If Znaczniki_Sygnatura.RadioSd.Checked = True Or Znaczniki_Sygnatura.RadioSgd.Checked = True Then

                    DrawSignatureMark((y - 1) * 2 + 1 - rozmiar_F, x * 2 + n, 0, 1, False, Znaczniki_Sygnatura.SignatureSource, 0, 0, 270)   'prawy górny

                End If

                If Znaczniki_Sygnatura.RadioSd.Checked = True Or Znaczniki_Sygnatura.RadioSgd.Checked = True Then

                    DrawSignatureMark((y - 1) * 2 + 1 - rozmiar_F, x * 2 + n, 0, 2, True, Znaczniki_Sygnatura.SignatureSource, 0, 0, 270)    'prawy dół

                End If

                If Znaczniki_Sygnatura.RadioSd.Checked = True Or Znaczniki_Sygnatura.RadioSgd.Checked = True Then

                    DrawSignatureMark((y - 1) * 2 + 1 - rozmiar_F, x * 2 + n, 2, 1, False, Znaczniki_Sygnatura.SignatureSource, 0, 0, 90)   'lewy górny

                End If

                If Znaczniki_Sygnatura.RadioSd.Checked = True Or Znaczniki_Sygnatura.RadioSgd.Checked = True Then

                    DrawSignatureMark((y - 1) * 2 + 1 - rozmiar_F, x * 2 + n, 2, 2, True, Znaczniki_Sygnatura.SignatureSource, 0, 0, 90)   'lewy dół

                End If

            End If
        End If


    End Sub

End Module
End Namespace
