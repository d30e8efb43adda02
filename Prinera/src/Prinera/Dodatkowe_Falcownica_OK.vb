' Holds the designer-side half of a DotNetBar Office2007-style form: its hosted controls
' (NumericUpDown spinners, a button, layout panels, a picture box) and the state the form's other
' partial code shares. That state covers a DynamicPDF source document and page, page dimensions
' and rotation, an XML configuration document, caption font and colors, and dirty/cancel flags.
' The constructor builds the controls, and Dispose releases the component container before the
' base form.
Imports System.Xml

Namespace Prinera
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Dodatkowe_Falcownica_OK
    Inherits DevComponents.DotNetBar.Office2007Form

    'Required by the Windows Form Designer
    Private _components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets other partial code handle these controls' events through Handles clauses.
    ''' </summary>
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents FoldRowSpinner5 As System.Windows.Forms.NumericUpDown
    Friend WithEvents FoldRowSpinner4 As System.Windows.Forms.NumericUpDown
    Friend WithEvents FoldRowSpinner3 As System.Windows.Forms.NumericUpDown
    Friend WithEvents FoldRowSpinner2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents FoldRowSpinner1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents PageSpinner6 As System.Windows.Forms.NumericUpDown
    Friend WithEvents PageSpinner5 As System.Windows.Forms.NumericUpDown
    Friend WithEvents PageSpinner1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents PageSpinner4 As System.Windows.Forms.NumericUpDown
    Friend WithEvents PageSpinner2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents PageSpinner3 As System.Windows.Forms.NumericUpDown
    Friend WithEvents ZnacznikiFalcGrubosc As System.Windows.Forms.NumericUpDown
    Friend WithEvents ZnacznikiFalcOdleglosc As System.Windows.Forms.NumericUpDown
    Friend WithEvents btn_Wymiarowanie As DevComponents.DotNetBar.ButtonX
    Friend WithEvents TableLayoutPanel5 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel21 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents nud_Filepage As System.Windows.Forms.NumericUpDown
    Friend WithEvents LabelX10 As DevComponents.DotNetBar.LabelX
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox

    Private CurrentView As ceTe.DynamicPDF.Viewer.View
    ''' <summary>
    ''' ReadOnly, so this and the page count can only be set by a constructor or initializer.
    ''' </summary>
    Private ReadOnly _sourceDocument As ceTe.DynamicPDF.Merger.PdfDocument
    Private ReadOnly _pageCount As Integer
    Private SourcePage As ceTe.DynamicPDF.Merger.ImportedPage
    Private PageRotation As Integer
    Private SourceDimensions As ceTe.DynamicPDF.AutoPageDimensions
    Private ExtendedDimensions As ceTe.DynamicPDF.ExtendedPageDimensions
    Public ConfigXml As New XmlDocument
    Public wezelkopiowany As XmlNode
    ''' <summary>
    ''' Created once per form instance when field initializers run, before InitializeComponent.
    ''' </summary>
    Private ReadOnly _captionFont As New ceTe.DynamicPDF.Text.OpenTypeFont("arial.ttf")
    ''' <summary>
    ''' All four CMYK components are zero.
    ''' </summary>
    Private ReadOnly _captionColor As New ceTe.DynamicPDF.CmykColor(0.0F, 0.0F, 0.0F, 0.0F)
    Private _cancelRequested As Boolean = False
    Private _currentFilePath As String
    Private _currentPage As ceTe.DynamicPDF.Page
    Private _isDirty As Boolean = False
    ''' <summary>
    ''' Starts as Nothing and is not assigned here.
    ''' </summary>
    Private _lineColor As ceTe.DynamicPDF.Color = Nothing
    Private SpotInk As ceTe.DynamicPDF.SpotColorInk
    Private _previewStream As IO.MemoryStream
    ''' <summary>
    ''' RGB (0, 1, 0), full green only.
    ''' </summary>
    Private ReadOnly _frameColor As ceTe.DynamicPDF.Color = New ceTe.DynamicPDF.RgbColor(0.0F, 1.0F, 0.0F)

    ''' <summary>
    ''' In Visual Basic, field initializers above run before this call builds the controls.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Skipped when disposing is False, as from a finalizer, or when no container was created.
        If disposing AndAlso _components IsNot Nothing Then
            _components.Dispose()
        End If
        ' The base form is disposed in every case.
        MyBase.Dispose(disposing)
    End Sub
End Class
End Namespace
