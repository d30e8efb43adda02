' A progress dialog that shows a progress bar and status labels on a black, 75 percent opaque,
' fixed-size window. It exposes many public mode flags, geometry values and PDF merge documents
' for other code to set and read while the dialog is open. The designer code stacks the ESC label,
' status label, progress bar and summary label in rows 0 to 3 of one table layout, and sets the
' wait cursor on every control. Two helper functions read grids on the main form. One counts rows
' carrying a localized marker text, and the other finds the page value of the first occupied slot
' on a sheet.
Imports ceTe.DynamicPDF
Imports ceTe.DynamicPDF.Merger

Namespace Prinera
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Form_PasekWykonaj
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private _components As System.ComponentModel.IContainer

    Friend WithEvents ProgressBarX2 As DevComponents.DotNetBar.Controls.ProgressBarX
    Friend WithEvents LabelX1 As DevComponents.DotNetBar.LabelX
    Friend WithEvents TableLayoutPanel1 As Windows.Forms.TableLayoutPanel
    Friend WithEvents FolderBrowserDialog1 As Windows.Forms.FolderBrowserDialog
    Friend WithEvents Label_Summary As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelESC As DevComponents.DotNetBar.LabelX

    ''' <summary>
    ''' Mode flags start as False, and nothing in this class sets them.
    ''' </summary>
    Public Zapisywanie_projektu As Boolean = False
    Public Wykonywanie_projektu As Boolean = False
    Public Wczytywanie_projektu As Boolean = False
    Public Resetowanie_ustawien As Boolean = False
    Public nazwa_uklad As String = ""
    Public fraza2 As String = ""
    Public fraza_rodzaj_arkusza As String = ""
    Public aktualna_nazwa As String = ""
    Public SZ_gorny_prev As Single = 0
    Public SZ_dolny_prev As Single = 0
    Public SZ_lewy_prev As Single = 0
    Public SZ_prawy_prev As Single = 0
    Public GenerowanieFinalnejImpozycji As Boolean = False
    Public PlikZbiorczy As String
    Public doc_summary As Document
    ''' <summary>
    ''' The three merge documents and the summary document are created empty when the form is
    ''' constructed, so each new dialog instance begins with fresh PDF containers.
    ''' </summary>
    Public MyDocumentMerge As New ceTe.DynamicPDF.Merger.MergeDocument
    Public MyDocumentMergeArkusz As New ceTe.DynamicPDF.Merger.MergeDocument
    Public MyDocumentMergeStrona As New ceTe.DynamicPDF.Merger.MergeDocument
    ''' <summary>
    ''' This is a field initializer, so the PDF at BasePath plus the looked-up file name is loaded
    ''' during construction, before InitializeComponent runs.
    ''' </summary>
    Public pdfzbiorczy As New PdfDocument(SettingsExport.SettingsExporter.BasePath & StringTable.StringTable.LookupString(73452))
    Public MyDocumentZbiorczy As New Document
    Public virt_BruttoH As Single = 0
    Public virt_BruttoV As Single = 0
    Public rysowanie_ZMB As Boolean = False
    Public wuz_wymiar As Single = 0
    Public licznik_niepelnych_F_po_rozcięciu_D2P_aktualnykomplet As Integer = 0
    Public Do_Kompletu As Integer = 1
    Public Od_Kompletu As Integer = 1
    Public NUD_Sl_i_Value As Single = 0
    Public NUD_Sp_i_Value As Single = 0
    Public NUD_Sg_i_Value As Single = 0
    Public NUD_Sd_i_Value As Single = 0
    Public Strona_wylaczona As Boolean = False
    Public A_jest As Boolean = False
    Public korektaH_prev_plyta As Single = 0
    Public korektaV_prev_plyta As Single = 0
    ''' <summary>
    ''' CMYK components run from 0 to 1. This one is 100 percent black only, and the underlay colour
    ''' below uses no ink at all.
    ''' </summary>
    Public KZUchida As ceTe.DynamicPDF.Color = New ceTe.DynamicPDF.CmykColor(0, 0, 0, 1)
    Public KZUchida_podklad As ceTe.DynamicPDF.Color = New ceTe.DynamicPDF.CmykColor(0, 0, 0, 0)

    Public MarkOriginX As Single
    Public MarkOriginY As Single
    Public LengthX As Single
    Public LengthY As Single

    Public PaperOriginX As Single
    Public PaperOriginY As Single
    Public PaperWidth As Single
    Public PaperHeight As Single
    Public Spad As Single = 0

    Public szereg_temp As Integer = 1

    Public Max_progress_kreator As Integer = 0
    Public BruttoH_A1 As Single = 0
    Public BruttoH_A2 As Single = 0
    Public BruttoH_A3 As Single = 0
    Public BruttoH_A4 As Single = 0
    Public BruttoH_A5 As Single = 0
    Public BruttoH_A6 As Single = 0
    Public BruttoH_A7 As Single = 0
    Public BruttoH_DL As Single = 0
    Public BruttoV_A1 As Single = 0
    Public BruttoV_A2 As Single = 0
    Public BruttoV_A3 As Single = 0
    Public BruttoV_A4 As Single = 0
    Public BruttoV_A5 As Single = 0
    Public BruttoV_A6 As Single = 0
    Public BruttoV_A7 As Single = 0
    Public BruttoV_DL As Single = 0
    Public najdluzszy_znacznik As Single = 0
    Public aktualna As Integer = 1
    Public odsuniecie_pasera As Single = 0

    Private LeftLabelOffset As Single = 0
    Private _duplexPassCount As Integer = 0
    Private _outputPath As String
    Private _currentColumn As Integer
    Private _currentRow As Integer
    Private _signatureRowIndex As Integer
    Private _pageDescription As String
    Private _pageNumberText As String = Nothing
    Private _cellRotationText As String = Nothing
    Private _pageAnchorX As Single
    Private _pageAnchorY As Single
    Private _cellOriginX As Single
    Private _cellOriginY As Single
    Private _gapShiftX As Single
    Private _gapShiftY As Single
    ''' <summary>
    ''' These fields describe a colour patch: either four CMYK values, or a spot colour name with a
    ''' byte tint when _patchIsSpot is set.
    ''' </summary>
    Private _patchCyan As Single
    Private _patchMagenta As Single
    Private _patchYellow As Single
    Private _patchBlack As Single
    Private _patchIsSpot As Boolean
    Private _patchSpotName As String
    Private _patchSpotTint As Byte
    ''' <summary>
    ''' The fixed palette uses pure cyan, pure magenta, red (magenta plus yellow), dark red (red
    ''' plus 20 percent black), blue (cyan plus magenta), pure yellow, 100 percent black, 30 percent
    ''' black, and registration at 100 percent of all four inks.
    ''' </summary>
    Private ReadOnly Category1Color As New ceTe.DynamicPDF.CmykColor(1, 0, 0, 0)
    Private ReadOnly Category2Color As New ceTe.DynamicPDF.CmykColor(0, 1, 0, 0)
    Private ReadOnly FrameColor As New ceTe.DynamicPDF.CmykColor(0, 1, 1, 0)
    Private ReadOnly _darkRedColor As New ceTe.DynamicPDF.CmykColor(0, 1, 1, 0.2F)
    Private ReadOnly _blueColor As New ceTe.DynamicPDF.CmykColor(1, 1, 0, 0)
    Private ReadOnly Category3Color As New ceTe.DynamicPDF.CmykColor(0, 0, 1, 0)
    Private ReadOnly DefaultTextColor As New ceTe.DynamicPDF.CmykColor(0, 0, 0, 1)
    Private ReadOnly _greyColor As New ceTe.DynamicPDF.CmykColor(0, 0, 0, 0.3F)
    Private ReadOnly _registrationColor As New ceTe.DynamicPDF.CmykColor(1, 1, 1, 1)
    Public ReadOnly cmykWhite As New ceTe.DynamicPDF.CmykColor(0, 0, 0, 0)
    Private Label1Text As String
    Private Label2Text As String
    Private Label3Text As String
    Private Label4Text As String
    Private FileDescriptionText As String
    Private ExtraDefinition1Text As String
    Private ExtraDefinition2Text As String
    Private ExtraDefinition3Text As String
    Private ExtraDefinition4Text As String
    Private ExtraDefinition5Text As String
    Private ExtraDefinition6Text As String
    Private SheetPageText As String
    Private LeftPosition As Single
    Private _leftEdgeTableX As Single
    Private TableHeight As Single
    Private FontSizeAdjustment As Single
    Private _leftEdgeTableAdjustment As Single
    Private ReadOnly _mockupSheetSide As Integer

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The component container is released only on an explicit Dispose, not when called from
        ' finalization.
        If disposing AndAlso _components IsNot Nothing Then
            _components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form_PasekWykonaj))
        Me.ProgressBarX2 = New DevComponents.DotNetBar.Controls.ProgressBarX()
        Me.LabelX1 = New DevComponents.DotNetBar.LabelX()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.Label_Summary = New DevComponents.DotNetBar.LabelX()
        Me.LabelESC = New DevComponents.DotNetBar.LabelX()
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ProgressBarX2
        '
        Me.ProgressBarX2.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ProgressBarX2.BackgroundStyle.TextAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Center
        Me.ProgressBarX2.BackgroundStyle.TextColor = System.Drawing.Color.Black
        resources.ApplyResources(Me.ProgressBarX2, "ProgressBarX2")
        Me.ProgressBarX2.Name = "ProgressBarX2"
        Me.ProgressBarX2.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.ProgressBarX2.TextVisible = True
        Me.ProgressBarX2.UseWaitCursor = True
        '
        'LabelX1
        '
        Me.LabelX1.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        resources.ApplyResources(Me.LabelX1, "LabelX1")
        Me.LabelX1.ForeColor = System.Drawing.Color.White
        Me.LabelX1.Name = "LabelX1"
        Me.LabelX1.PaddingRight = 20
        Me.LabelX1.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.LabelX1.TextAlignment = System.Drawing.StringAlignment.Far
        Me.LabelX1.TextLineAlignment = System.Drawing.StringAlignment.Far
        Me.LabelX1.UseWaitCursor = True
        '
        'TableLayoutPanel1
        '
        resources.ApplyResources(Me.TableLayoutPanel1, "TableLayoutPanel1")
        Me.TableLayoutPanel1.Controls.Add(Me.Label_Summary, 0, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.LabelESC, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.LabelX1, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.ProgressBarX2, 0, 2)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.UseWaitCursor = True
        '
        'Label_Summary
        '
        Me.Label_Summary.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        resources.ApplyResources(Me.Label_Summary, "Label_Summary")
        Me.Label_Summary.ForeColor = System.Drawing.Color.White
        Me.Label_Summary.Name = "Label_Summary"
        Me.Label_Summary.PaddingRight = 20
        Me.Label_Summary.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.Label_Summary.TextAlignment = System.Drawing.StringAlignment.Far
        Me.Label_Summary.TextLineAlignment = System.Drawing.StringAlignment.Near
        Me.Label_Summary.UseWaitCursor = True
        '
        'LabelESC
        '
        resources.ApplyResources(Me.LabelESC, "LabelESC")
        Me.LabelESC.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.LabelESC.ForeColor = System.Drawing.Color.Firebrick
        Me.LabelESC.Name = "LabelESC"
        Me.LabelESC.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.LabelESC.TextAlignment = System.Drawing.StringAlignment.Far
        Me.LabelESC.UseWaitCursor = True
        '
        'Form_PasekWykonaj
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.Black
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
        Me.ForeColor = System.Drawing.Color.Black
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.Name = "Form_PasekWykonaj"
        Me.Opacity = 0.75R
        Me.UseWaitCursor = True
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    ''' <summary>
    ''' Scans rows 0 to N-1 of DataGridView_Skladka_M, in the column named by the looked-up string,
    ''' and counts the cells that contain the localized marker. For example, with N = 3 and the
    ''' marker in rows 0 and 2, it returns 2. When N is 0 or negative the loop is skipped and the
    ''' result is 0. N must not exceed the grid's row count, because rows are indexed directly. The
    ''' parameter shadows the public field of the same name, so only the passed value is used.
    ''' </summary>
    Public Function Licznik_niepelnych_F_po_rozcięciu_D2P(ByVal licznik_niepelnych_F_po_rozcięciu_D2P_aktualnykomplet As Integer) As Integer
        Dim licznik As Integer = 0
        For i As Integer = 0 To licznik_niepelnych_F_po_rozcięciu_D2P_aktualnykomplet - 1
            ' InStr returns a 1-based position, or 0 when the text is absent. CompareMethod.Text
            ' makes the match case-insensitive.
            If InStr(CStr(My.Forms.Form_Glowna.DataGridView_Skladka_M(StringTable.StringTable.LookupString(39390), i).Value), My.Resources.ResourceStrings.LocalizedTextAN, CompareMethod.Text) <> 0 Then
                licznik += 1
            End If
        Next
        Return licznik
    End Function

    ''' <summary>
    ''' Looks for the first non-zero entry of FoldMarkFlagGrid on sheet ar and returns column 6 of
    ''' the file-list row that the entry points to. For example, if entry (2,1,ar,0) is 5 and every
    ''' earlier slot is 0, it returns the value in row 4, column 6.
    ''' </summary>
    Public Function StronaNaPierwszymZajetymUzytyku(ByVal ar As Integer) As String
        Dim strona As String
        Dim kolumna, wiersz, k As Integer
        Dim strony As Integer = 0
        ' Only the two full-duplex options add a second side. In that case k runs over 0 and 1,
        ' otherwise only over side 0.
        If My.Forms.Form_Glowna.ButtonX_DwustronnyPelnyB.Checked Or My.Forms.Form_Glowna.ButtonX_DwustronnyPelnyC.Checked Then
            strony = 1
        End If
        strona = ""
        For k = 0 To strony
            ' The search goes column by column, and all rows of column 1 come before column 2. A
            ' slot in a lower column wins over a slot in a higher row, and side 0 is searched
            ' before side 1.
            For kolumna = 1 To CInt(My.Forms.Form_Glowna.NUD_UzytkiKolumny.Value)
                For wiersz = 1 To CInt(My.Forms.Form_Glowna.NUD_UzytkiWiersze.Value)
                    If App.Geometry.ImpositionState.FoldMarkFlagGrid(kolumna, wiersz, ar, k) <> 0 Then
                        ' The grid stores 1-based row numbers, with 0 meaning an empty slot, so 1
                        ' is subtracted to get the DataGridView row index.
                        strona = CStr(My.Forms.Form_Glowna.DGW_ListaPlikowI(6, App.Geometry.ImpositionState.FoldMarkFlagGrid(kolumna, wiersz, ar, k) - 1).Value)
                        Return strona
                    End If
                Next
            Next
        Next
        ' This is reached only when every scanned slot is 0, and it returns an empty string.
        Return strona
    End Function
End Class
End Namespace
