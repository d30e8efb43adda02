' Declares the designer half of a form: how it disposes of its designer-owned components, and the
' controls and state fields that the rest of the class works with. The fields are a PDF document,
' alignment combo boxes, load/new/save buttons with their file dialogs, a picture box, numeric
' layout values, and DynamicPDF page objects.
Imports System.ComponentModel
Imports O2S.Components.PDFView4NET
Imports System.Management
Imports DevComponents.Editors
Imports ceTe.DynamicPDF
Imports ceTe.DynamicPDF.Merger

Namespace Prinera
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Dodatkowe_Nakladacz
    Inherits DevComponents.DotNetBar.Office2007Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The owned components are released only on an explicit Dispose call (disposing True) and
        ' only if a container exists; during finalization they are left alone.
        If disposing AndAlso _components IsNot Nothing Then
            _components.Dispose()
        End If
        ' Base cleanup always runs, after the owned components have been released.
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private _components As System.ComponentModel.IContainer

    Friend WithEvents PdfDocument1 As O2S.Components.PDFView4NET.PDFDocument
    Friend WithEvents lblIloscStron As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX17 As DevComponents.DotNetBar.LabelX
    Friend WithEvents VerticalAlignCombo As System.Windows.Forms.ComboBox
    Friend WithEvents HorizontalAlignCombo As System.Windows.Forms.ComboBox
    Friend WithEvents btn_TB As DevComponents.DotNetBar.ButtonX
    Friend WithEvents TableLayoutPanel4 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents ButtonX_Wczytaj As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ButtonX_Nowy As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ButtonX_Zapisz As DevComponents.DotNetBar.ButtonX
    Friend WithEvents SaveFileDialog_GK As System.Windows.Forms.SaveFileDialog
    Friend WithEvents OpenFileDialog_GK As System.Windows.Forms.OpenFileDialog
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox

#Region "zmienne kolorow"
#End Region
    ''' <summary>
    ''' Being ReadOnly, these layout values can be assigned only in a constructor or initializer.
    ''' </summary>
    Private ReadOnly _pagesPerRow As Integer

    Private ReadOnly _nodeX As System.Single
    Private ReadOnly _nodeY As System.Single
    Private ReadOnly _stepX As System.Single
    Private ReadOnly _stepY As System.Single

    Dim CurrentPage As Page
    Dim _importedPageArea As ImportedPageArea
#Region "FLAGA"
#End Region
#Region "tablice dla Formatowania"
    Private MergedOutputPath As String
    ''' <summary>
    ''' ReadOnly fixes only the array reference; its elements can still be changed.
    ''' </summary>
    Private ReadOnly _itemStartPages() As Integer
#End Region
End Class
End Namespace
