' Keeps the state of a form that builds calendar content and a DynamicPDF document. It holds
' button arrays for month and alignment choices, text grids for calendar cells and day labels, and
' per-slot colour and font settings. The constructor builds the designer controls, and Dispose
' releases them.
Imports System.ComponentModel
Imports ceTe.DynamicPDF
Imports ceTe.DynamicPDF.PageElements
Imports ceTe.DynamicPDF.Text
Imports ceTe.DynamicPDF.LayoutEngine
Imports DevComponents.DotNetBar

Namespace Prinera
    Partial Public Class Dodatkowe_KreatorK
        Inherits DevComponents.DotNetBar.Office2007Form

        'Required by the Windows Form Designer

        Private _fontsLoaded As Boolean = False
        Private _currentIndex As Integer = 0
        'KALENDARZ
        Public Tabela_Miesiecy(12) As DevComponents.DotNetBar.ButtonX
        Public Tabela_Miesiecy_nazwy(12) As String

        Public Tabela_WyrownanH(3) As DevComponents.DotNetBar.ButtonX
        Public Tabela_WyrownanH_nazwy(12) As String

        Public Tabela_WyrownanV(3) As DevComponents.DotNetBar.ButtonX
        Public Tabela_WyrownanV_nazwy(12) As String

        ''' <summary>
        ''' Each bound is inclusive, so this is 13 by 8 by 6 cells; (12, 7, 5) is the last valid
        ''' index.
        ''' </summary>
        Private _calendarCells(12, 7, 5) As String
        ''' <summary>
        ''' An upper bound of 366 gives 367 slots, so day number 366 of a leap year stays in range.
        ''' </summary>
        Private _dayLabels(366) As String

        Private ReadOnly _monthDayCounts(12) As Integer

        Private _currentFilePath As String = ""

        'zmienne do wydruku
        Private _isDirty As Boolean = False
        '#############################################################
        '   Dane potrzebne do wygenerowania pliku PDF- jasna komenda
        '#############################################################
        ' Tworzymy dokument PDF
        Public pdfFile As ceTe.DynamicPDF.Document = New ceTe.DynamicPDF.Document()
        ''' <summary>
        ''' ReadOnly fixes only the array reference, so elements can still be assigned later. These
        ''' colour arrays all span indices 0 to 17.
        ''' </summary>
        Private ReadOnly _colors(17) As ceTe.DynamicPDF.Color
        Private ReadOnly _cmykColors(17) As ceTe.DynamicPDF.CmykColor
        Private ReadOnly _spotInks(17) As ceTe.DynamicPDF.SpotColorInk
        Private ReadOnly _colorFlags(17) As Boolean
        Private ReadOnly FirstColorComponent(17) As Integer
        Private ReadOnly AlphaValues(17) As Integer
        Private ReadOnly GreenValues(17) As Integer
        Private ReadOnly BlueValues(17) As Integer
        Private ReadOnly ColorNames(17) As String
        Private ReadOnly ShadeLevels(17) As Byte
        ''' <summary>
        ''' The font settings form a second set of same-sized arrays, spanning indices 0 to 15.
        ''' </summary>
        Private ReadOnly _openTypeFonts(15) As ceTe.DynamicPDF.Text.OpenTypeFont
        Private ReadOnly _fontNames(15) As String
        Private ReadOnly _fontSizes(15) As Integer
        Private ReadOnly _lineSpacings(15) As Single
        Private ReadOnly CellVerticalOffsets(15) As Single
        Private ReadOnly HorizontalAlignments(15) As ceTe.DynamicPDF.TextAlign
        Private ReadOnly VerticalAlignments(15) As ceTe.DynamicPDF.TextAlign
        Private ColumnHeaders(7) As String
        Private RowHeaders(7) As String
        Private MonthLabels(12) As String
        Private MonthNotes(12) As String

        Private YearDayLabels(366) As String
        Private YearDayColors(366) As String
        Private ReadOnly ColorItems(15) As DevComponents.DotNetBar.ButtonItem
        Private NameDayTexts(366) As String
        Private ReadOnly _selectedFilePaths(4) As String
        Private _cellPadding As Single = 0.0F
        Private _cellSpacing As Single = 0.0F
        Private _isPreviewReady As Boolean = False

        ''' <summary>
        ''' InitializeComponent creates the designer controls, so it must run before any control
        ''' field is used.
        ''' </summary>
        Public Sub New()
            InitializeComponent()
        End Sub

        <System.Diagnostics.DebuggerNonUserCode()>
        Protected Overrides Sub Dispose(ByVal disposing As Boolean)
            ' Finally makes the base form dispose even if releasing the components throws.
            Try
                ' Components are released only on an explicit Dispose call, not from a finalizer,
                ' where disposing is False.
                If disposing AndAlso _components IsNot Nothing Then
                    _components.Dispose()
                End If
            Finally
                MyBase.Dispose(disposing)
            End Try
        End Sub
    End Class
End Namespace
