' Updates the main form's file-list context menu to match the shared imposition state and the rows
' selected in the grid tabela, and refreshes the signature layout shown in DataGridView_Skladka_M.
' The menu method enables every row command first, then narrows them down. Several selected rows
' switch off the single-file commands. For one selected row, the values in columns 17 and 6 of the
' current row disable more items. The name label follows the selection and is cleared when the
' grid is empty, while the layout method runs the calculator's steps in a fixed sequence before
' giving the grid focus.
Imports System.Drawing.Printing
Imports System.Drawing.Drawing2D
Imports O2S.Components.PDFView4NET
Imports PrineraLicenseService
Imports DynamicPDF
Imports Infralution.Licensing.Forms
Imports App.Geometry
Imports SettingsExport
Imports Imposition


Namespace Prinera
Partial Public Class Form_Glowna
    Inherits DevComponents.DotNetBar.Office2007RibbonForm

    ''' <summary>
    ''' WithEvents lets handlers on this form attach to these controls through Handles clauses.
    ''' </summary>
    Friend WithEvents lbl_Trial As DevComponents.DotNetBar.LabelItem
    Friend WithEvents Button_Aktywacja As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents MenuLabelImp As DevComponents.DotNetBar.LabelItem
    Friend WithEvents MenuLabelKreator As DevComponents.DotNetBar.LabelItem
    Friend WithEvents ButtonItem26 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents TLP_OpenPDF_i As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel19 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents CP_PagePDF_i As DevComponents.DotNetBar.Controls.CircularProgress
    Friend WithEvents CP_FilePDF_i As DevComponents.DotNetBar.Controls.ProgressBarX
    Friend WithEvents Item_SkopiujZaznaczoneDoTabeli As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ButtonX_SkopiujDoAkcydensów As DevComponents.DotNetBar.ButtonX
    Friend WithEvents PanelExM_podklad As DevComponents.DotNetBar.PanelEx
    Friend WithEvents TLP_OpenPDF_m As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel21 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents CP_PagePDF_m As DevComponents.DotNetBar.Controls.CircularProgress
    Friend WithEvents CP_FilePDF_m As DevComponents.DotNetBar.Controls.ProgressBarX
    Friend WithEvents CMD_RibbonTabItem_MULTI_Click As DevComponents.DotNetBar.Command
    Friend WithEvents CMD_RibbonTabItem_MONO_Click As DevComponents.DotNetBar.Command
    Private WithEvents Btn_AutoObliczanie As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ButtonItem27 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ButtonItem33 As DevComponents.DotNetBar.ButtonItem

#Region "WINNK"

    Public Sub ZmienMenu_DGW_ListaPlikow()
        ' The menu is only recomputed when output is double-sided and gripper single mode is off;
        ' otherwise every item keeps the enabled and visible state left by the previous call.
        If (ImpositionState.IsDoubleSidedOutput = True) AndAlso (ImpositionState.IsGripperSingleMode = False) Then
            ' Switching everything on first resets the menu on each call, so the branches below
            ' only ever need to switch items off.
            Me.KorygujToolStripMenuItem.Enabled = True
            Me.Item_EdytujWiersz.Enabled = True
            Me.Item_ZamienPlik.Enabled = True
            Me.Item_OtworzAcrobat.Enabled = True
            Me.Ustaw_parametry_uzytka.Enabled = True
            Me.Item_WierszPrzed.Enabled = True
            Me.Item_WierszPo.Enabled = True
            Me.Item_WstawPilkPO.Enabled = True
            Me.Item_WstawPlikPRZED.Enabled = True
            Me.Item_UsunStronyZPlikiem.Enabled = True
            Me.Item_UsunWiersz.Enabled = True
            Me.Item_SzerokoscWysokosc.Enabled = True
            Me.Item_AutoWypelnianiePelne.Enabled = True
            Me.Item_ZaznaczNieujete.Enabled = True
            Me.Item_ZaznaczUjete.Enabled = True
            Me.Item_ZapiszZaznaczone.Enabled = True


            ' The full auto-fill item is visible only while the exporter's active source tab is
            ' the string Verso-Recto, and hidden for any other tab.
            If SettingsExporter.ActiveSourceTab = "Verso-Recto" Then : Me.Item_AutoWypelnianiePelne.Visible = True
            Else : Me.Item_AutoWypelnianiePelne.Visible = False
            End If

            ' These commands act on a single file, so selecting two or more rows disables them
            ' while the row-insert, delete and mark commands stay available.
            If Me.tabela.SelectedRows.Count > 1 Then
                Me.KorygujToolStripMenuItem.Enabled = False
                Me.Item_OtworzAcrobat.Enabled = False
                Me.Item_ZamienPlik.Enabled = False
                Me.Ustaw_parametry_uzytka.Enabled = False
                Me.Item_UsunStronyZPlikiem.Enabled = False
            End If


            If Me.tabela.SelectedRows.Count > 1 Then
                Label_nazwa.Text = ""

                For ImpositionState.DuplicatePageCount = 0 To 1 Step 1
                    For ImpositionState.OutputPageCount = 1 To ImpositionState.PlateRowCount Step 1
                        For ImpositionState.ImposedPageCount = 1 To ImpositionState.PlateColumnsCount Step 1

                        Next
                    Next
                Next

            ElseIf Me.tabela.SelectedRows.Count = 1 Then

                ' The label is read from column 6 of CurrentRow, not from the selected row
                ' collection; the same cell is tested for emptiness further down.
                Label_nazwa.Text = Me.tabela.Item(6, Me.tabela.CurrentRow.Index).Value

                For ImpositionState.DuplicatePageCount = 0 To 1 Step 1
                    For ImpositionState.OutputPageCount = 1 To ImpositionState.PlateRowCount Step 1
                        For ImpositionState.ImposedPageCount = 1 To ImpositionState.PlateColumnsCount Step 1


                        Next
                    Next
                Next

                ' A value above zero in column 17 of the current row blocks correction, opening in
                ' Acrobat, full auto-fill and saving the selection, even though they were enabled
                ' above.
                If Me.tabela.Item(17, Me.tabela.CurrentRow.Index).Value > 0 Then
                    Me.KorygujToolStripMenuItem.Enabled = False
                    Me.Item_OtworzAcrobat.Enabled = False
                    Me.Item_AutoWypelnianiePelne.Enabled = False
                    Me.Item_ZapiszZaznaczone.Enabled = False
                End If

                ' When column 6 of the current row is empty, the commands that need a file for
                ' that row are disabled as well.
                If Me.tabela.Item(6, Me.tabela.CurrentRow.Index).Value = "" Then
                    Me.KorygujToolStripMenuItem.Enabled = False
                    Me.Item_OtworzAcrobat.Enabled = False
                    Me.Ustaw_parametry_uzytka.Enabled = False
                    Me.Item_UsunStronyZPlikiem.Enabled = False
                End If

            End If

        End If

        ' This check sits outside the double-sided condition, so an empty grid clears the label
        ' whatever the imposition state.
        If Me.tabela.RowCount = 0 Then
            Label_nazwa.Text = ""
        End If

    End Sub

    ''' <summary>
    ''' Computes the sheet layout in the calculator's current mode, shows DGW_ListaPlikowM, then
    ''' calculates sheets and builds the signature grid in that order before moving keyboard focus
    ''' to DataGridView_Skladka_M.
    ''' </summary>
    Public Sub Zmien_skladke_M()
        LayoutCalculator.ComputeSheetLayout(LayoutCalculator.Mode)
        Me.DGW_ListaPlikowM.Visible = True
        LayoutCalculator.CalculateSheets()
        LayoutCalculator.BuildSignatureGrid()
        DataGridView_Skladka_M.Focus()

    End Sub

#End Region

End Class
End Namespace
