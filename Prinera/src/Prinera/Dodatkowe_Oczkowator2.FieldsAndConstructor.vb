' Holds the state of a DotNetBar Office 2007-style form that builds a DynamicPDF document: header
' and footer text, cut positions and a grid of PDF labels, and colour settings for three groups
' (main, contour and eye) as CMYK values or a named spot colour with a tint. It also keeps bleed,
' cut spacing and page size. The constructor builds the designer controls, and Dispose releases
' the component container before the base form.
Namespace Prinera
Partial Public Class Dodatkowe_Oczkowator2
    Inherits DevComponents.DotNetBar.Office2007Form

   Private _components As System.ComponentModel.IContainer

   Dim _headerText As String = ""
   Dim _footerText As String = ""

   ''' <summary>
   ''' Declared with upper bound 0, so each array starts with one element and the label grid starts
   ''' as 1 by 1.
   ''' </summary>
   Dim _verticalCutPositions(0) As Integer
   Dim _horizontalCutPositions(0) As Integer
   Dim _labelGrid(0, 0) As ceTe.DynamicPDF.PageElements.Label

   Dim _isSizeCaptionSwapped As Boolean = False
   Public pdfFile As New ceTe.DynamicPDF.Document()
   Private ReadOnly _cyanColor As New ceTe.DynamicPDF.CmykColor(1, 0, 0, 0)
   Private ReadOnly _magentaColor As New ceTe.DynamicPDF.CmykColor(0, 1, 0, 0)
   Dim _isSpotColor As Boolean = False

   Dim _colorCyan As Integer = 0
   Dim _colorBlack As Integer = 0
   Dim _colorMagenta As Integer = 0
   Dim _colorYellow As Integer = 0

   Dim _colorName As String = "b"
   Dim _spotTint As Byte = 0
   Dim _contourShade As Boolean = False

   Dim _contourRed As Integer = 0
   Dim _contourAlpha As Integer = 100
   Dim _contourGreen As Integer = 0
   Dim _contourBlue As Integer = 0
   Dim _contourColorName As String = "b"
   Dim _contourByte As Byte = 0
   Dim _eyeIsSpot As Boolean = False
   Dim _eyeCyan As Integer = 0
   Dim _eyeBlack As Integer = 0
   Dim _eyeMagenta As Integer = 0
   Dim _eyeYellow As Integer = 0
   Dim _eyeColorName As String = "b"
   Dim _eyeSpotTint As Byte = 0
   Dim _totalBleed As Integer = 0
   Dim _verticalCutSpacing As Integer = 0
   Dim _horizontalCutSpacing As Integer = 0
   Dim _pageWidth As Single = 0
   Dim _pageHeight As Single = 0

   Public Sub New()
      InitializeComponent()
   End Sub

   'Component overrides dispose to clean up components in list.
   <System.Diagnostics.DebuggerNonUserCode()>
   Protected Overrides Sub Dispose(ByVal disposing As Boolean)
      ' Try/Finally makes the base Dispose run even if disposing the container throws.
      Try
         ' The container is released only on explicit disposal and only once it exists.
         If disposing AndAlso _components IsNot Nothing Then
            _components.Dispose()
         End If
      Finally
         MyBase.Dispose(disposing)
      End Try
   End Sub

End Class
End Namespace
