' Declares the designer-generated controls of a DotNetBar Office 2007-style form, with ten
' numbered buttons, a test button and a picture box, plus fields holding page layout sizes and
' DynamicPDF page state. WithEvents lets event handlers attach to these controls through Handles
' clauses.
Imports ceTe.DynamicPDF.PageElements
Imports ceTe.DynamicPDF.DocumentElements
Imports ceTe.DynamicPDF.Merger
Imports ceTe.DynamicPDF

Namespace Prinera
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class Dodatkowe_NakStary
    Inherits DevComponents.DotNetBar.Office2007Form

    'Wymagane przez Projektanta formularzy systemu Windows

    Friend WithEvents Button_E9 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents Button_E8 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents Button_E7 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents Button_E6 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents Button_E5 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents Button_E4 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents Button_E3 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents Button_E2 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents Button_E0 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents Button_E1 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ButtonX_WykonajTest As DevComponents.DotNetBar.ButtonX
    Friend WithEvents PictureBox1 As PictureBox

#Region "OPISY STRON - Declarations & Properties"

    Dim ActiveFileIndex As Integer
    ''' <summary>
    ''' ReadOnly, so these four sizes can be set only in a declaration or a constructor; unset, each
    ''' keeps its default of 0.
    ''' </summary>
    Private ReadOnly _pageWidth, _pageHeight, _cellWidth, _cellHeight As Single

#End Region

    Private CurrentPage As Page
    ''' <summary>
    ''' DynamicPDF page element that places a page imported from an existing PDF file.
    ''' </summary>
    Private ImportedPage1 As ImportedPageArea
    Private _sourceFilePath As String

End Class
End Namespace
