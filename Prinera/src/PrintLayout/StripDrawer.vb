' Module-wide state for drawing with DynamicPDF: a label font, two CMYK colours, and position,
' spacing, bleed and margin values shared by every member of the module.
Imports DevComponents.DotNetBar.SuperGrid
Imports ceTe.DynamicPDF
Imports ceTe.DynamicPDF.Merger
Imports ceTe.DynamicPDF.PageElements
Imports ceTe.DynamicPDF.PageElements.Path.SystemDrawing
Imports ceTe.DynamicPDF.Text
Imports ceTe.DynamicPDF.Barcoding
Imports ceTe.DynamicPDF.PageElements.Image.SystemDrawing
Imports System.Drawing.Printing
Imports ceTe.DynamicPDF.PageElements.Table
Imports ceTe.DynamicPDF.PageElements.Path

Namespace PrintLayout
Partial Module StripDrawer

    ''' <summary>
    ''' The font file is loaded once, when the module is first used, and reused for every label.
    ''' </summary>
    Private ReadOnly LabelFont As New ceTe.DynamicPDF.Text.OpenTypeFont("arial.ttf")
    Private StripColumnCount As Integer = 0
    Private StripRowCount As Integer = 0

    ''' <summary>
    ''' CMYK (0, 1, 1, 0) is full magenta plus full yellow, with no cyan or black, which prints as
    ''' red.
    ''' </summary>
    Private ReadOnly _redColor As New ceTe.DynamicPDF.CmykColor(0, 1, 1, 0)
    ''' <summary>
    ''' All four CMYK components at zero mean no ink, so this colour shows the paper, usually white.
    ''' </summary>
    Private ReadOnly LabelColor As New ceTe.DynamicPDF.CmykColor(0, 0, 0, 0)

    ''' <summary>
    ''' Module fields are not cleared between calls, so values from one drawing stay until they are
    ''' reassigned.
    ''' </summary>
    Private BaseX As Single = 0
    Private CurrentY As Single = 0
    Private LeftSpacing As Single = 0
    Private RightSpacing As Single = 0
    Private NextAngleOffset As Single = 0
    Private CurrentAngleOffset As Single = 0
    Private BleedLeft As Single = 0
    Private BleedTop As Single = 0
    Private BleedRight As Single = 0
    Private BleedBottom As Single = 0
    Private _indentWidth As Single = 0
    Private MiddleLabelY As Single = 0
    Private PageMarginTop As Single = 0
    Private PageMarginBottom As Single = 0
    Private PageMarginLeft As Single = 0
    Private PageMarginRight As Single = 0
    ''' <summary>
    ''' The row of DataGridView_Skladka_M and DataGridView_Obroty_M being drawn. This is the only
    ''' field visible outside the module.
    ''' </summary>
    Public SignatureRowIndex As Integer
    ''' <summary>
    ''' These have no initializer, so they start at zero.
    ''' </summary>
    Private _columnIndex As Integer
    Private _pageWidth As Single
    Private _pageHeight As Single


End Module
End Namespace
