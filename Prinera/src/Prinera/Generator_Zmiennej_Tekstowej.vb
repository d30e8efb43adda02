' Declares the controls and private state of a DotNetBar Office2007Form: file dialogs, text boxes,
' numeric up-down boxes, switch buttons, colour buttons, layout panels, and a PDFView4NET page
' viewer bound to a PDF document. It also declares fields for ceTe.DynamicPDF font, page and
' colour objects. The class is Partial, so its other declarations join with this one into a single
' form class. Every control is a WithEvents field, so methods with Handles clauses on them are
' wired to their events. Dispose frees the designer component container before running the base
' form's cleanup.
Namespace Prinera
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Generator_Zmiennej_Tekstowej
    Inherits DevComponents.DotNetBar.Office2007Form

    'Formularz przesłania metodę dispose, aby wyczyścić listę składników.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Components are freed only on the explicit Dispose path (disposing True), because on the
        ' finalizer path they may already be finalized. The Nothing check covers a form whose
        ' designer created no component container.
        If disposing AndAlso _components IsNot Nothing Then
            _components.Dispose()
        End If
        ' The base call runs on both paths and after the form's own components, so the form's
        ' handle and child controls are still released even when disposing is False.
        MyBase.Dispose(disposing)
    End Sub

    'Wymagane przez Projektanta formularzy systemu Windows
    Private _components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Because this is a WithEvents field, assigning a new instance to it moves every Handles-bound
    ''' handler from the old object to the new one.
    ''' </summary>
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents ButtonX_Wykonaj As DevComponents.DotNetBar.ButtonX
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents ButtonX_KolorTXT As DevComponents.DotNetBar.ButtonX
    Friend WithEvents TextBox_TekstPO As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents TextBox_TekstPRZED As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents ButtonX_KolorTlo As DevComponents.DotNetBar.ButtonX
    Friend WithEvents GroupPanel1 As DevComponents.DotNetBar.Controls.GroupPanel
    ''' <summary>
    ''' The type name is unqualified, so it resolves to System.Windows.Forms.OpenFileDialog only
    ''' through a project-level import of that namespace.
    ''' </summary>
    Friend WithEvents OpenFileFont As OpenFileDialog
    Friend WithEvents LabelX4 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX5 As DevComponents.DotNetBar.LabelX
    Friend WithEvents GroupPanel2 As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents LabelX7 As DevComponents.DotNetBar.LabelX
    Friend WithEvents GroupPanel3 As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents TableLayoutPanel2 As TableLayoutPanel
    Friend WithEvents TableLayoutPanel1 As TableLayoutPanel
    Friend WithEvents GroupPanel4 As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents TableLayoutPanel5 As TableLayoutPanel
    Friend WithEvents TableLayoutPanel6 As TableLayoutPanel
    Friend WithEvents SB_ZTlem As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents TableLayoutPanel7 As TableLayoutPanel
    Friend WithEvents SaveFileDialog2 As SaveFileDialog
    ''' <summary>
    ''' NumericUpDown.Value is a Decimal, so using these values with Single or Integer fields needs
    ''' an explicit or implicit conversion.
    ''' </summary>
    Friend WithEvents NUP_PrzesuniecieH As NumericUpDown
    Friend WithEvents NUP_PrzesuniecieV As NumericUpDown
    ''' <summary>
    ''' The four DI_ fields are plain WinForms NumericUpDown controls, the same type as the NUP_
    ''' fields despite their different prefix.
    ''' </summary>
    Friend WithEvents DI_OdstepPrzed As NumericUpDown
    Friend WithEvents DI_OdstepNad As NumericUpDown
    Friend WithEvents DI_OdstepPo As NumericUpDown
    Friend WithEvents DI_OdstepPod As NumericUpDown
    Friend WithEvents NUP_FontRozmiar As NumericUpDown
    Friend WithEvents GroupPanel8 As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents TableLayoutPanel3 As TableLayoutPanel
    Friend WithEvents txtCiagTestowy As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents cb_NameFont As DevComponents.DotNetBar.Controls.ComboBoxEx
    Friend WithEvents TableLayoutPanel4 As TableLayoutPanel
    Friend WithEvents TableLayoutPanel9 As TableLayoutPanel
    Friend WithEvents TableLayoutPanel10 As TableLayoutPanel
    Friend WithEvents TableLayoutPanel17 As TableLayoutPanel
    Friend WithEvents TableLayoutPanel12 As TableLayoutPanel
    Friend WithEvents tlp_ZoomViewer As TableLayoutPanel
    Friend WithEvents btn_WorkMode As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btn_SIATKA As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btn_Zoom100 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btn_Zoom200 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btn_Zoom500 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btn_ViewerFit As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btn_ViewerWysokosc As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btn_ViewerSzerokosc As DevComponents.DotNetBar.ButtonX
    ''' <summary>
    ''' PDFPageView renders one page of a PDFDocument, so it shows content only after a document
    ''' with at least one page is attached.
    ''' </summary>
    Friend WithEvents Viewer2 As O2S.Components.PDFView4NET.PDFPageView
    Friend WithEvents GB_Offset As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents TableLayoutPanel21 As TableLayoutPanel
    ''' <summary>
    ''' Eleven ComboItem entries, cb0 through cb10, are declared as separate fields so that code can
    ''' reach each one by name.
    ''' </summary>
    Friend WithEvents cb0 As DevComponents.Editors.ComboItem
    Friend WithEvents cb1 As DevComponents.Editors.ComboItem
    Friend WithEvents cb2 As DevComponents.Editors.ComboItem
    Friend WithEvents cb3 As DevComponents.Editors.ComboItem
    Friend WithEvents cb4 As DevComponents.Editors.ComboItem
    Friend WithEvents cb5 As DevComponents.Editors.ComboItem
    Friend WithEvents cb6 As DevComponents.Editors.ComboItem
    Friend WithEvents cb7 As DevComponents.Editors.ComboItem
    Friend WithEvents cb8 As DevComponents.Editors.ComboItem
    Friend WithEvents cb9 As DevComponents.Editors.ComboItem
    Friend WithEvents cb10 As DevComponents.Editors.ComboItem
    Friend WithEvents ExP As DevComponents.DotNetBar.ExpandablePanel
    Friend WithEvents PdfDocument2 As O2S.Components.PDFView4NET.PDFDocument
    Friend WithEvents TableLayoutPanel14 As TableLayoutPanel
    Friend WithEvents ButtonX1 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents TableLayoutPanel13 As TableLayoutPanel
    Friend WithEvents GroupPanel6 As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents TableLayoutPanel8 As TableLayoutPanel
    Friend WithEvents nud_SKOK As NumericUpDown
    Friend WithEvents LabelX1 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX6 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX2 As DevComponents.DotNetBar.LabelX
    Friend WithEvents nud_DO As NumericUpDown
    Friend WithEvents nud_OD As NumericUpDown
    Friend WithEvents GroupPanel7 As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents TableLayoutPanel15 As TableLayoutPanel
    Friend WithEvents sb_Format As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents tlp_Format As TableLayoutPanel
    Friend WithEvents LabelX8 As DevComponents.DotNetBar.LabelX
    Friend WithEvents nud_CyfrWNumerze As NumericUpDown
    Friend WithEvents TextBox2 As TextBox
    Friend WithEvents LabelX3 As DevComponents.DotNetBar.LabelX
    Friend WithEvents TableLayoutPanel11 As TableLayoutPanel
    Friend WithEvents TLP As TableLayoutPanel
    ''' <summary>
    ''' CircularProgress is a DotNetBar progress indicator, declared here next to the TLP layout
    ''' panel.
    ''' </summary>
    Friend WithEvents CP As DevComponents.DotNetBar.Controls.CircularProgress
    Friend WithEvents GroupPanel5 As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents TableLayoutPanel16 As TableLayoutPanel
    Friend WithEvents Tlp_Kontur As TableLayoutPanel
    Friend WithEvents TableLayoutPanel19 As TableLayoutPanel
    Friend WithEvents LabelX10 As DevComponents.DotNetBar.LabelX
    Friend WithEvents NUD_GruboscKontur As NumericUpDown
    Friend WithEvents ButtonX_KolorKontur As DevComponents.DotNetBar.ButtonX
    Friend WithEvents SB_Kontur As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents ButtonX_Zapisz As DevComponents.DotNetBar.ButtonX

    ' Variables
    Private _isInitialized As Boolean
    ''' <summary>
    ''' An OpenTypeFont from DynamicPDF, kept as a field so the same font object can be reused
    ''' across several page builds.
    ''' </summary>
    Private _embeddedFont As ceTe.DynamicPDF.Text.OpenTypeFont
    Private _fontName As String
    Private _lineCount As Integer
    ''' <summary>
    ''' At class level, Dim gives the same Private access as the neighbouring fields.
    ''' </summary>
    Dim _fontFamilyName As String
    ''' <summary>
    ''' A ReadOnly field can be assigned only in its declaration or in a constructor; after that it
    ''' is fixed for the life of the form.
    ''' </summary>
    Private ReadOnly _pageWidth As Single
    Private DragStartY As Single
    Private ReadOnly _pageHeight As Single
    Private DragCurrentY As Single
    Private _isRotated As Boolean
    Private _pdfPage As ceTe.DynamicPDF.Page
    ''' <summary>
    ''' This one statement declares three DynamicPDF Color fields, each Nothing until a value is
    ''' assigned.
    ''' </summary>
    Private _textColor, _backgroundColor, _borderColor As ceTe.DynamicPDF.Color

    ''' <summary>
    ''' The First, Second and Third groups each pair a Boolean flag with their own settings, so the
    ''' flag can switch its group on or off independently.
    ''' </summary>
    Private FirstBlockFlag As Boolean

    Private FirstBlockText As String
    ''' <summary>
    ''' The Byte type keeps the align value in the range 0 to 255; storing a larger value raises an
    ''' overflow.
    ''' </summary>
    Private FirstBlockAlign As Byte
    Private FirstBlockValue1 As Integer
    Private FirstBlockValue2 As Integer
    Private FirstBlockValue3 As Integer
    Private FirstBlockValue4 As Integer
    Private SecondBlockFlag As Boolean
    Private _backgroundSpotInkName As String
    ''' <summary>
    ''' The spot tint is also a Byte, so the value is limited to 0–255, while the four CMYK
    ''' components below are Integers with no such limit.
    ''' </summary>
    Private _backgroundSpotTint As Byte
    Private _backgroundCyan As Integer
    Private _backgroundMagenta As Integer
    Private _backgroundYellow As Integer
    Private _backgroundBlack As Integer
    Private ThirdBlockFlag As Boolean
    Private ThirdBlockText As String
    Private ThirdBlockAlign As Byte
    Private ThirdBlockValue1 As Integer
    Private ThirdBlockValue2 As Integer
    Private ThirdBlockValue3 As Integer
    Private ThirdBlockValue4 As Integer
    ''' <summary>
    ''' Like the page size fields, these CmykColor fields are ReadOnly, so they can be set only
    ''' during construction.
    ''' </summary>
    Private ReadOnly _textCmykColor As ceTe.DynamicPDF.CmykColor
    Private ReadOnly _backgroundCmykColor As ceTe.DynamicPDF.CmykColor

End Class
End Namespace
