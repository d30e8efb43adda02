' Checks up to four optional PDF templates in the folder BasePath, in the fixed order t.pdf,
' t1Z.pdf, t2Z.pdf, t3Z.pdf. For each file that opens and has a positive first-page size, it
' stores that width and height in ImpositionState, sets a matching flag and loads the page's
' contents. Every file goes through the same steps: existence test, open and probe for an owner
' password, read the page 1 dimensions, check they are positive, then load the contents. A missing
' file, or an error the outer handler does not recognise, clears that file's flag and moves on to
' the next file. A protected, damaged or zero-sized file shows a warning and ends the whole
' routine, so the files after it keep whatever ImpositionState held before the call.
Imports App.Geometry

Namespace SettingsExport
Partial Module SettingsExporter

    ''' <summary>
    ''' Expects BasePath to hold the folder path without a trailing backslash, because each file
    ''' name is appended with its own leading backslash; a path already ending in one would produce
    ''' a doubled separator.
    ''' </summary>
    Public Sub ValidatePdfFiles()
        ''' <summary>
        ''' Check files background
        ''' </summary>
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
        ' Without t.pdf the first template counts as absent: IsSingleSided is cleared and
        ' FrontPageContents is left unchanged.
        If System.IO.File.Exists(BasePath + "\t.pdf") Then
            Try
                ' An exception thrown while opening the document skips the inner handler and goes
                ' straight to the outer Catch below.
                Dim tmpBGPDF As New ceTe.DynamicPDF.Merger.PdfDocument(BasePath & "\t.pdf")
                Try
                    ' The page count is read so that an owner-password exception, if the library
                    ' raises one at this point, reaches the inner handler before any page is
                    ' imported.
                    Dim tmpBGPDFPagesCount = tmpBGPDF.Pages.Count
                    ImpositionState.IsSingleSided = True
                Catch ex As Exception
                    ' Only the library's exact owner-password message is recognised; on a match
                    ' the user is warned and the routine stops. Any other exception here is
                    ' swallowed, so processing continues with the page import below and
                    ' IsSingleSided keeps its earlier value for now.
                    If ex.Message = "An owner password is required; pass a PdfSecurity object to the PdfDocument constructor and set the OwnerPassword property to the appropriate password." Then
                        ' The dialog shows the folder BasePath in quotes, not the full file path,
                        ' between the two resource strings.
                        ShowMessageDialog(My.Resources.ResourceStrings.txtPlik & " """ & BasePath & """" & " " & My.Resources.ResourceStrings.txt_Plik_zabezpieczony1, My.Resources.ResourceStrings.txtOstrzezenie, , "", "", "!"c, False)
                        ImpositionState.IsSingleSided = False
                        Exit Sub
                    End If
                End Try
                Dim BG As ceTe.DynamicPDF.Page = New ceTe.DynamicPDF.Merger.ImportedPage(BasePath & "\t.pdf", 1)
                ' Page 1's width and height become the stored sizes: a 595 by 842 page sets
                ' ContentOffsetY to 595 and BleedBottomOffset to 842, both positive, so
                ' IsSingleSided ends True.
                ImpositionState.ContentOffsetY = BG.Dimensions.Width
                ImpositionState.BleedBottomOffset = BG.Dimensions.Height
                ' If either size just read is not positive, the routine warns that the size cannot
                ' be set, clears the flag and stops.
                If ImpositionState.ContentOffsetY <= 0 Or ImpositionState.BleedBottomOffset <= 0 Then
                    ShowMessageDialog(My.Resources.ResourceStrings.txtPlik & " """ & BasePath & """" & " " & My.Resources.ResourceStrings.txt_Nie_mozna_ustalic_rozmiaru1, My.Resources.ResourceStrings.txtOstrzezenie, , "", "", "!"c, False)
                    ImpositionState.IsSingleSided = False
                    Exit Sub
                Else
                    If ImpositionState.ContentOffsetY > 0 And ImpositionState.BleedBottomOffset > 0 Then
                        ImpositionState.IsSingleSided = True
                    Else
                        ImpositionState.IsSingleSided = False
                    End If
                End If
                ' The contents are loaded only when the flag is set, and the file's existence is
                ' tested again; if the file has disappeared in between, FrontPageContents keeps
                ' its previous value.
                If ImpositionState.IsSingleSided Then
                    If System.IO.File.Exists(BasePath & "\t.pdf") Then
                        ImpositionState.FrontPageContents = New ceTe.DynamicPDF.Merger.ImportedPageContents(BasePath + "\t.pdf", 1)
                    End If
                Else
                    ImpositionState.FrontPageContents = Nothing
                End If
            Catch ex As Exception
                ' Left takes the first seven characters of the message, or all of it when the
                ' message is shorter. The lower-cased result is compared with "the pdf", so any
                ' message starting with those words in any case counts as a file problem: the user
                ' is warned and the routine stops. Other errors clear IsSingleSided and processing
                ' goes on to t1Z.pdf.
                If Left(ex.Message, 7).ToLower = "the pdf" Then
                    ShowMessageDialog(My.Resources.ResourceStrings.txtPlik & " """ & BasePath & """" & " " & My.Resources.ResourceStrings.txt_Plik_uszkodzony1, My.Resources.ResourceStrings.txtOstrzezenie, , "", "", "!"c, False)
                    ImpositionState.IsSingleSided = False
                    Exit Sub
                Else
                    ImpositionState.IsSingleSided = False
                End If
            End Try
        Else
            ImpositionState.IsSingleSided = False
        End If

        ' t1Z.pdf follows the same steps as t.pdf, but its width and height go to
        ' SpacingHorizontal and BleedLeftOffset, its flag is IsCutBeforeFold and its contents go
        ' to BackPageContents.
        If System.IO.File.Exists(BasePath + "\t1Z.pdf") Then
            Try
                Dim tmpBGPDF As New ceTe.DynamicPDF.Merger.PdfDocument(BasePath & "\t1Z.pdf")
                Try
                    Dim tmpBGPDFPagesCount = tmpBGPDF.Pages.Count
                    ImpositionState.IsCutBeforeFold = True
                Catch ex As Exception
                    If ex.Message = "An owner password is required; pass a PdfSecurity object to the PdfDocument constructor and set the OwnerPassword property to the appropriate password." Then
                        ShowMessageDialog(My.Resources.ResourceStrings.txtPlik & " """ & BasePath & """" & " " & My.Resources.ResourceStrings.txt_Plik_zabezpieczony1, My.Resources.ResourceStrings.txtOstrzezenie, , "", "", "!"c, False)
                        ImpositionState.IsCutBeforeFold = False
                        ' Stopping here skips t2Z.pdf and t3Z.pdf, so their flags and sizes keep
                        ' what they held before this call.
                        Exit Sub
                    End If
                End Try
                Dim BGWew As ceTe.DynamicPDF.Page = New ceTe.DynamicPDF.Merger.ImportedPage(BasePath & "\t1Z.pdf", 1)
                ' A 300 by 200 first page sets SpacingHorizontal to 300 and BleedLeftOffset to
                ' 200.
                ImpositionState.SpacingHorizontal = BGWew.Dimensions.Width
                ImpositionState.BleedLeftOffset = BGWew.Dimensions.Height
                ' A zero or negative dimension warns and stops before BackPageContents is touched,
                ' leaving any contents from an earlier call in place.
                If ImpositionState.SpacingHorizontal <= 0 Or ImpositionState.BleedLeftOffset <= 0 Then
                    ShowMessageDialog(My.Resources.ResourceStrings.txtPlik & " """ & BasePath & """" & " " & My.Resources.ResourceStrings.txt_Nie_mozna_ustalic_rozmiaru1, My.Resources.ResourceStrings.txtOstrzezenie, , "", "", "!"c, False)
                    ImpositionState.IsCutBeforeFold = False
                    Exit Sub
                Else
                    If ImpositionState.SpacingHorizontal > 0 And ImpositionState.BleedLeftOffset > 0 Then
                        ImpositionState.IsCutBeforeFold = True
                    Else
                        ImpositionState.IsCutBeforeFold = False
                    End If
                End If
                If ImpositionState.IsCutBeforeFold Then
                    If System.IO.File.Exists(BasePath + "\t1Z.pdf") Then
                        ImpositionState.BackPageContents = New ceTe.DynamicPDF.Merger.ImportedPageContents(BasePath & "\t1Z.pdf", 1)
                    End If
                Else
                    ImpositionState.BackPageContents = Nothing
                End If
            Catch ex As Exception
                ' Same prefix test as for t.pdf; an unrecognised error only clears
                ' IsCutBeforeFold, and processing continues with t2Z.pdf.
                If Left(ex.Message, 7).ToLower = "the pdf" Then
                    ShowMessageDialog(My.Resources.ResourceStrings.txtPlik & " """ & BasePath & """" & " " & My.Resources.ResourceStrings.txt_Plik_uszkodzony1, My.Resources.ResourceStrings.txtOstrzezenie, , "", "", "!"c, False)
                    ImpositionState.IsCutBeforeFold = False
                    Exit Sub
                Else
                    ImpositionState.IsCutBeforeFold = False
                End If
            End Try
        Else
            ImpositionState.IsCutBeforeFold = False
        End If


        ' t2Z.pdf uses the same steps again: its width and height go to SpacingVertical and
        ' BleedRightOffset, its flag is IsRegistrationShown and its contents go to
        ' FrontPageOverlay.
        If System.IO.File.Exists(BasePath + "\t2Z.pdf") Then
            Try
                Dim tmpBGPDF As New ceTe.DynamicPDF.Merger.PdfDocument(BasePath & "\t2Z.pdf")
                Try
                    Dim tmpBGPDFPagesCount = tmpBGPDF.Pages.Count
                    ImpositionState.IsRegistrationShown = True
                Catch ex As Exception
                    If ex.Message = "An owner password is required; pass a PdfSecurity object to the PdfDocument constructor and set the OwnerPassword property to the appropriate password." Then
                        ShowMessageDialog(My.Resources.ResourceStrings.txtPlik & " """ & BasePath & """" & " " & My.Resources.ResourceStrings.txt_Plik_zabezpieczony1, My.Resources.ResourceStrings.txtOstrzezenie, , "", "", "!"c, False)
                        ImpositionState.IsRegistrationShown = False
                        ' Ending here leaves t3Z.pdf unchecked, and IsCropShown keeps its earlier
                        ' value.
                        Exit Sub
                    End If
                End Try
                Dim BGWew2 As ceTe.DynamicPDF.Page = New ceTe.DynamicPDF.Merger.ImportedPage(BasePath & "\t2Z.pdf", 1)
                ' A 20 by 0 first page would store SpacingVertical 20 and BleedRightOffset 0, and
                ' the check below would then warn and stop.
                ImpositionState.SpacingVertical = BGWew2.Dimensions.Width
                ImpositionState.BleedRightOffset = BGWew2.Dimensions.Height
                If ImpositionState.SpacingVertical <= 0 Or ImpositionState.BleedRightOffset <= 0 Then
                    ShowMessageDialog(My.Resources.ResourceStrings.txtPlik & " """ & BasePath & """" & " " & My.Resources.ResourceStrings.txt_Nie_mozna_ustalic_rozmiaru1, My.Resources.ResourceStrings.txtOstrzezenie, , "", "", "!"c, False)
                    ImpositionState.IsRegistrationShown = False
                    Exit Sub
                Else
                    If ImpositionState.SpacingVertical > 0 And ImpositionState.BleedRightOffset > 0 Then
                        ImpositionState.IsRegistrationShown = True
                    Else
                        ImpositionState.IsRegistrationShown = False
                    End If
                End If
                If ImpositionState.IsRegistrationShown Then
                    If System.IO.File.Exists(BasePath + "\t2Z.pdf") Then
                        ' FrontPageOverlay comes from page 1, the same page whose size was just
                        ' checked.
                        ImpositionState.FrontPageOverlay = New ceTe.DynamicPDF.Merger.ImportedPageContents(BasePath + "\t2Z.pdf", 1)
                    End If
                Else
                    ImpositionState.FrontPageOverlay = Nothing
                End If
            Catch ex As Exception
                ' A message starting with "the pdf" warns and stops before t3Z.pdf; any other
                ' error clears IsRegistrationShown and moves on.
                If Left(ex.Message, 7).ToLower = "the pdf" Then
                    ShowMessageDialog(My.Resources.ResourceStrings.txtPlik & " """ & BasePath & """" & " " & My.Resources.ResourceStrings.txt_Plik_uszkodzony1, My.Resources.ResourceStrings.txtOstrzezenie, , "", "", "!"c, False)
                    ImpositionState.IsRegistrationShown = False
                    Exit Sub
                Else
                    ImpositionState.IsRegistrationShown = False
                End If
            End Try
        Else
            ImpositionState.IsRegistrationShown = False
        End If

        ' t3Z.pdf is handled last: its width and height go to BleedTopOffset and PlateCropOffset,
        ' its flag is IsCropShown and its contents go to BackPageOverlay.
        If System.IO.File.Exists(BasePath + "\t3Z.pdf") Then
            Try
                Dim tmpBGPDF As New ceTe.DynamicPDF.Merger.PdfDocument(BasePath & "\t3Z.pdf")
                Try
                    Dim tmpBGPDFPagesCount = tmpBGPDF.Pages.Count
                    ImpositionState.IsCropShown = True
                Catch ex As Exception
                    If ex.Message = "An owner password is required; pass a PdfSecurity object to the PdfDocument constructor and set the OwnerPassword property to the appropriate password." Then
                        ShowMessageDialog(My.Resources.ResourceStrings.txtPlik & " """ & BasePath & """" & " " & My.Resources.ResourceStrings.txt_Plik_zabezpieczony1, My.Resources.ResourceStrings.txtOstrzezenie, , "", "", "!"c, False)
                        ImpositionState.IsCropShown = False
                        ' Because no file follows t3Z.pdf, exiting here only skips the remaining
                        ' steps for this file.
                        Exit Sub
                    End If
                End Try
                Dim BGWew3 As ceTe.DynamicPDF.Page = New ceTe.DynamicPDF.Merger.ImportedPage(BasePath & "\t3Z.pdf", 1)
                ImpositionState.BleedTopOffset = BGWew3.Dimensions.Width
                ImpositionState.PlateCropOffset = BGWew3.Dimensions.Height
                If ImpositionState.BleedTopOffset <= 0 Or ImpositionState.PlateCropOffset <= 0 Then
                    ShowMessageDialog(My.Resources.ResourceStrings.txtPlik & " """ & BasePath & """" & " " & My.Resources.ResourceStrings.txt_Nie_mozna_ustalic_rozmiaru1, My.Resources.ResourceStrings.txtOstrzezenie, , "", "", "!"c, False)
                    ImpositionState.IsCropShown = False
                    Exit Sub
                Else
                    If ImpositionState.BleedTopOffset > 0 And ImpositionState.PlateCropOffset > 0 Then
                        ImpositionState.IsCropShown = True
                    Else
                        ImpositionState.IsCropShown = False
                    End If
                End If
                If ImpositionState.IsCropShown Then
                    If System.IO.File.Exists(BasePath + "\t3Z.pdf") Then
                        ' BackPageOverlay comes from page 1, the page whose size was just
                        ' validated.
                        ImpositionState.BackPageOverlay = New ceTe.DynamicPDF.Merger.ImportedPageContents(BasePath + "\t3Z.pdf", 1)
                    End If

                Else
                    ImpositionState.BackPageOverlay = Nothing
                End If

            Catch ex As Exception
                ' Any error here, recognised or not, leaves IsCropShown False; the two branches
                ' differ only in whether the warning dialog is shown.
                If Left(ex.Message, 7).ToLower = "the pdf" Then
                    ShowMessageDialog(My.Resources.ResourceStrings.txtPlik & " """ & BasePath & """" & " " & My.Resources.ResourceStrings.txt_Plik_uszkodzony1, My.Resources.ResourceStrings.txtOstrzezenie, , "", "", "!"c, False)
                    ImpositionState.IsCropShown = False
                    Exit Sub
                Else
                    ImpositionState.IsCropShown = False
                End If
            End Try
        Else
            ' With t3Z.pdf absent, only the flag is cleared, while BleedTopOffset, PlateCropOffset
            ' and BackPageOverlay stay as they were.
            ImpositionState.IsCropShown = False
        End If
    End Sub

End Module
End Namespace
