' Dialog for autofill options that previews the fill order as a picture and suggests a repeat
' count from the main window's file list. The preview picks one of two resource images by the
' column-direction switch, then flips it to match the checked corner button; load, the direction
' switch and each corner handler rebuild it the same way. The stack-direction switch reads the
' file list, the print-side mode buttons on Form_Glowna and the ImpositionState plate dimensions
' to fill the repeat counter. The caller tells OK from cancel by the dialog result.
Imports App.Geometry
Imports SettingsExport

Namespace Prinera
Public Class Dodatkowe_Autowypelnianie

    Private Sub btn_Cancel_Click(sender As Object, e As EventArgs)
        Me.Close()
    End Sub

    Private Sub Dodatkowe_Autowypelnianie_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' Opacity stays 0 until the Shown handler, so the color scheme and preview are in place
        ' before the form becomes visible.
        Me.Opacity = 0
        SettingsExporter.ApplyColorScheme(Me)

        ' The direction switch picks the base image and the corner checks below orient it.
        ' RotateFlip alters the image in place, so the base image is assigned first; if more than
        ' one corner were checked, their flips would apply one after another.
        If Me.sb_KierunekWypelnianiaKolumny.Value = False Then
            Me.PictureBox1.Image = My.Resources.KlgImage
        Else
            Me.PictureBox1.Image = My.Resources.WlgImage
        End If


        ' Top-left keeps the image as loaded; the other corners mirror it horizontally, rotate it
        ' 180 degrees, or rotate it 180 degrees and mirror it.
        If Me.sb_LG.Checked Then
            Me.PictureBox1.Image.RotateFlip(RotateFlipType.RotateNoneFlipNone)
        End If
        If Me.sb_PG.Checked Then
            Me.PictureBox1.Image.RotateFlip(RotateFlipType.RotateNoneFlipX)
        End If

        If Me.sb_PD.Checked Then
            Me.PictureBox1.Image.RotateFlip(RotateFlipType.Rotate180FlipNone)
        End If

        If Me.sb_LD.Checked Then
            Me.PictureBox1.Image.RotateFlip(RotateFlipType.Rotate180FlipX)
        End If

        ' Focus goes to the repeat counter so a count can be typed straight away.
        Me.NUD_IloscPowtorzen.Select()


    End Sub

    ''' <summary>
    ''' Repeats the Load logic, so switching direction rebuilds the preview from a fresh base image
    ''' with the current corner flip; Refresh forces an immediate repaint.
    ''' </summary>
    Private Sub sb_KierunekWypelnianiaKolumny_ValueChanged(sender As Object, e As EventArgs) Handles sb_KierunekWypelnianiaKolumny.ValueChanged

        If Me.sb_KierunekWypelnianiaKolumny.Value = False Then
            Me.PictureBox1.Image = My.Resources.KlgImage
        Else
            Me.PictureBox1.Image = My.Resources.WlgImage
        End If


        If Me.sb_LG.Checked Then
            Me.PictureBox1.Image.RotateFlip(RotateFlipType.RotateNoneFlipNone)
        End If
        If Me.sb_PG.Checked Then
            Me.PictureBox1.Image.RotateFlip(RotateFlipType.RotateNoneFlipX)
        End If

        If Me.sb_PD.Checked Then
            Me.PictureBox1.Image.RotateFlip(RotateFlipType.Rotate180FlipNone)
        End If

        If Me.sb_LD.Checked Then
            Me.PictureBox1.Image.RotateFlip(RotateFlipType.Rotate180FlipX)
        End If

        Me.PictureBox1.Refresh()

    End Sub

    ''' <summary>
    ''' Only the newly checked corner acts; the corner being unchecked also raises CheckedChanged
    ''' but falls through. Reassigning the base image before the flip keeps orientations from
    ''' stacking on the picture already shown. Any exception is swallowed and leaves the current
    ''' picture.
    ''' </summary>
    Private Sub sb_LG_CheckedChanged(sender As Object, e As EventArgs) Handles sb_LG.CheckedChanged

        If Me.sb_LG.Checked Then
            Try
                If Me.sb_KierunekWypelnianiaKolumny.Value = False Then
                    Me.PictureBox1.Image = My.Resources.KlgImage
                Else
                    Me.PictureBox1.Image = My.Resources.WlgImage
                End If
                Me.PictureBox1.Image.RotateFlip(RotateFlipType.RotateNoneFlipNone)
                Me.PictureBox1.Refresh()
            Catch ex As Exception

            End Try

        End If


    End Sub

    ''' <summary>
    ''' Same pattern as top-left, with a horizontal mirror.
    ''' </summary>
    Private Sub sb_PG_CheckedChanged(sender As Object, e As EventArgs) Handles sb_PG.CheckedChanged

        If Me.sb_PG.Checked Then
            Try
                If Me.sb_KierunekWypelnianiaKolumny.Value = False Then
                    Me.PictureBox1.Image = My.Resources.KlgImage
                Else
                    Me.PictureBox1.Image = My.Resources.WlgImage
                End If
                Me.PictureBox1.Image.RotateFlip(RotateFlipType.RotateNoneFlipX)
                Me.PictureBox1.Refresh()
            Catch ex As Exception

            End Try
        End If

    End Sub

    ''' <summary>
    ''' Same pattern, rotated 180 degrees.
    ''' </summary>
    Private Sub sb_PD_CheckedChanged(sender As Object, e As EventArgs) Handles sb_PD.CheckedChanged

        If Me.sb_PD.Checked Then
            Try
                If Me.sb_KierunekWypelnianiaKolumny.Value = False Then
                    Me.PictureBox1.Image = My.Resources.KlgImage
                Else
                    Me.PictureBox1.Image = My.Resources.WlgImage
                End If
                Me.PictureBox1.Image.RotateFlip(RotateFlipType.Rotate180FlipNone)
                Me.PictureBox1.Refresh()
            Catch ex As Exception

            End Try
        End If

    End Sub

    ''' <summary>
    ''' Same pattern, rotated 180 degrees and mirrored horizontally.
    ''' </summary>
    Private Sub sb_LD_CheckedChanged(sender As Object, e As EventArgs) Handles sb_LD.CheckedChanged

        If Me.sb_LD.Checked Then
            Try
                If Me.sb_KierunekWypelnianiaKolumny.Value = False Then
                    Me.PictureBox1.Image = My.Resources.KlgImage
                Else
                    Me.PictureBox1.Image = My.Resources.WlgImage
                End If
                Me.PictureBox1.Image.RotateFlip(RotateFlipType.Rotate180FlipX)
                Me.PictureBox1.Refresh()
            Catch ex As Exception

            End Try
        End If


    End Sub

    Private Sub btn_OK_Click(sender As Object, e As EventArgs) Handles btn_OK.Click
        ' Setting DialogResult before Close lets a ShowDialog caller see OK; the cancel button
        ' below does the same with Cancel.
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub btn_Anuluj_Click(sender As Object, e As EventArgs) Handles btn_Anuluj.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    ''' <summary>
    ''' Suggests a repeat count when every listed file fits on one sheet. The base is PlateRowCount *
    ''' PlateColumnsCount, doubled for full two-sided. Example: 2 copies, 3 columns, 4 files
    ''' one-sided gives base 6, one sheet, so 6 \ 4 = 1 repeat. The result is at least 1 because the
    ''' file count is never above the base on a single sheet.
    ''' </summary>
    Private Sub sb_KierunekStos_ValueChanged(sender As Object, e As EventArgs) Handles sb_KierunekStos.ValueChanged
        ' Any change to the stack switch enables the layout panel, even when no count is suggested
        ' below.
        Me.TableLayoutPanel1.Enabled = True
        ' Stays 1 only when no mode button matches, and in that case the counter is left unchanged
        ' anyway.
        Dim ILoscElementowNaArkuszu As Integer = 1


        ' With an empty file list the counter is not touched. The three mode checks are separate
        ' Ifs, so if more than one were checked, the last matching block would set the value.
        If Form_Glowna.DGW_ListaPlikowI.Rows.Count > 0 Then
            Dim ILoscArkuszy, Podstawa As Integer

            If Form_Glowna.ButtonX_Jednostronny.Checked Then
                Podstawa = (ImpositionState.PlateRowCount * ImpositionState.PlateColumnsCount)
                ILoscElementowNaArkuszu = Form_Glowna.DGW_ListaPlikowI.RowCount
                ' Sheet count is a ceiling division: 7 files on base 6 gives 7 \ 6 = 1, plus 1 for
                ' the remainder, so 2 sheets and no suggestion.
                ILoscArkuszy = ILoscElementowNaArkuszu \ Podstawa
                If ILoscElementowNaArkuszu Mod Podstawa > 0 Then
                    ILoscArkuszy += 1
                End If

                If ILoscArkuszy = 1 Then
                    Me.NUD_IloscPowtorzen.Value = CDec(Podstawa \ ILoscElementowNaArkuszu)
                End If


            End If


            ' Non-full two-sided uses a single-side base but pads an odd file count to even, so 5
            ' files count as 6.
            If Form_Glowna.ButtonX_DwustronnyNiepelnyC.Checked Or Form_Glowna.ButtonX_DwustronnyNiepelnyB.Checked Then
                Podstawa = (ImpositionState.PlateRowCount * ImpositionState.PlateColumnsCount)

                If Form_Glowna.DGW_ListaPlikowI.RowCount Mod 2 = 0 Then
                    ILoscElementowNaArkuszu = Form_Glowna.DGW_ListaPlikowI.RowCount
                End If

                If Form_Glowna.DGW_ListaPlikowI.RowCount Mod 2 = 1 Then
                    ILoscElementowNaArkuszu = Form_Glowna.DGW_ListaPlikowI.RowCount + 1
                End If

                ILoscArkuszy = ILoscElementowNaArkuszu \ Podstawa
                If ILoscElementowNaArkuszu Mod Podstawa > 0 Then
                    ILoscArkuszy += 1
                End If

                If ILoscArkuszy = 1 Then
                    Me.NUD_IloscPowtorzen.Value = CDec(Podstawa \ ILoscElementowNaArkuszu)
                End If

            End If

            If Form_Glowna.ButtonX_DwustronnyPelnyB.Checked Or Form_Glowna.ButtonX_DwustronnyPelnyC.Checked Then
                ' Full two-sided doubles the base: 2 rows by 3 columns gives 12, and 5 files
                ' padded to 6 fit one sheet, so 12 \ 6 = 2 repeats.
                Podstawa = (ImpositionState.PlateRowCount * ImpositionState.PlateColumnsCount) * 2

                If Form_Glowna.DGW_ListaPlikowI.RowCount Mod 2 = 0 Then
                    ILoscElementowNaArkuszu = Form_Glowna.DGW_ListaPlikowI.RowCount
                End If

                If Form_Glowna.DGW_ListaPlikowI.RowCount Mod 2 = 1 Then
                    ILoscElementowNaArkuszu = Form_Glowna.DGW_ListaPlikowI.RowCount + 1
                End If

                ILoscArkuszy = ILoscElementowNaArkuszu \ Podstawa
                If ILoscElementowNaArkuszu Mod Podstawa > 0 Then
                    ILoscArkuszy += 1
                End If

                If ILoscArkuszy = 1 Then
                    Me.NUD_IloscPowtorzen.Value = CDec(Podstawa \ ILoscElementowNaArkuszu)
                End If

            End If

        End If

    End Sub

    Private Sub Dodatkowe_Autowypelnianie_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ' Reveals the form once it has been shown for the first time.
        Me.Opacity = 100
    End Sub


End Class
End Namespace
