' Holds the state of a DotNetBar Office2007-style form that works with PDFView4NET pages and
' annotations: a constructor that builds the designer layout, and a Dispose override that releases
' designer components. Most fields are fixed-size arrays declared with the same upper bound,
' covering file names, page sizes, annotation positions, rotations, highlight annotations and
' per-slot controls.
Imports O2S.Components.PDFView4NET
Imports O2S.Components.PDFView4NET.Annotations

Namespace Prinera
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Dodatkowe_Wypelniacz
    Inherits Global.DevComponents.DotNetBar.Office2007Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Declaring these items WithEvents lets Handles clauses elsewhere in the class attach to their
    ''' events.
    ''' </summary>
    Friend WithEvents RadialItem0 As DevComponents.DotNetBar.RadialMenuItem
    Friend WithEvents RadialItem90 As DevComponents.DotNetBar.RadialMenuItem
    Friend WithEvents RadialItem180 As DevComponents.DotNetBar.RadialMenuItem
    Friend WithEvents RadialItem270 As DevComponents.DotNetBar.RadialMenuItem

    Private _abortWarningPending As Boolean = False

    ''' <summary>
    ''' An upper bound of 5 gives six elements, indices 0 to 5; ReadOnly fixes only the array
    ''' reference, so elements can still be assigned.
    ''' </summary>
    Private ReadOnly Nazwa_plikow(5) As String
    Private ReadOnly _selectedFilePath As String

    Private ReadOnly _pageWidths(5) As Single
    Private ReadOnly _pageHeights(5) As Single
    Private ReadOnly _annotationX(5) As Single
    Private ReadOnly _annotationY(5) As Single
    Private ReadOnly _pageRotations(5) As Single

    Private ReadOnly _widthTexts(5) As String
    Private ReadOnly _heightTexts(5) As String

    Private ReadOnly _highlightAnnotations(5) As PDFHighlightAnnotation
    Private ReadOnly _highlightColors(5) As Drawing.Color


    Private ReadOnly _nettoWidth As Double
    Private ReadOnly opuszczenieRB As Double

    Private ReadOnly _cancelButtons(5) As DevComponents.DotNetBar.ButtonX
    Private ReadOnly _cancelFileButtons(5) As DevComponents.DotNetBar.ButtonX
    Private ReadOnly _openFileButtons(5) As DevComponents.DotNetBar.ButtonX
    Private ReadOnly _fileNameLabels(5) As DevComponents.DotNetBar.LabelX
    Private ReadOnly _filePageSpinners(5) As NumericUpDown

    Private ReadOnly _radialMenus(5) As DevComponents.DotNetBar.RadialMenu
    Private ReadOnly _rotate0Items(5) As DevComponents.DotNetBar.RadialMenuItem
    Private ReadOnly _rotate90Items(5) As DevComponents.DotNetBar.RadialMenuItem
    Private ReadOnly _rotate180Items(5) As DevComponents.DotNetBar.RadialMenuItem
    Private ReadOnly _rotate270Items(5) As DevComponents.DotNetBar.RadialMenuItem


    Private _selectedAnnotation As PDFAnnotation


    ''' <summary>
    ''' ReadOnly means this can change only in a constructor; otherwise it keeps the False set here.
    ''' </summary>
    Private ReadOnly _cropDrawingEnabled As Boolean = False
    Private _cropLeft As Single
    Private _cropTop As Single

    Private ReadOnly _stampAppearance As PDFImageAppearance
    Public instance As PageClickEventArgs

    ''' <summary>
    ''' InitializeComponent creates the designer controls, so nothing should touch them before it
    ''' runs.
    ''' </summary>
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Finally makes the base Dispose run even if disposing the components throws.
        Try
            ' When disposing is False, managed components are left alone and only the base class
            ' runs.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
End Namespace
