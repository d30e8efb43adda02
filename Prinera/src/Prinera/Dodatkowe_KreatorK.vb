' Designer-generated part of a DotNetBar Office 2007-styled form that holds a PDFView4NET document
' component and per-form state: a zoom factor, page counters, colour and file indices, a border
' width and a default file name.
Imports DevComponents.DotNetBar
Imports O2S.Components.PDFView4NET

Namespace Prinera
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Dodatkowe_KreatorK
    Inherits DevComponents.DotNetBar.Office2007Form

    'Required by the Windows Form Designer
    Private _components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents binds any Handles clauses to this field, so assigning a new document moves those
    ''' handlers to it.
    ''' </summary>
    Friend WithEvents PdfDocument1 As O2S.Components.PDFView4NET.PDFDocument

    ''' <summary>
    ''' Dim at class level makes these fields Private, and each starts at 0 until assigned.
    ''' </summary>
    Dim _zoomFactor As Single
    Dim _secondIndex As Integer
    Dim _fillColorIndex As Integer
    Dim _borderColorIndex As Integer

    Dim _selectedFileIndex As Integer
    Dim _borderWidth As Integer
    Dim _previewPage As Integer


#Region "Przyciski wyboru Przedziałów w Kreatorze Graficznym"



    ''' <summary>
    ''' ReadOnly allows assignment only here or in a constructor, but the array's elements can still
    ''' be changed.
    ''' </summary>
    Private ReadOnly _movableHolidays() As Integer
    Dim _isDaysPreviewHeld As Boolean
    Dim _pageNumber As Integer
    Dim _totalPages As Integer
    Dim _fontScale As Single

#End Region

#Region "PDF"

#End Region

#Region "Zaznaczenie elementow"
#End Region

#Region "Dodatkowe Właściwości"
    Dim _defaultFileName As String

#End Region


End Class
End Namespace
