' Declares the fields of a partial DotNetBar Office 2007-style form that works with a DynamicPDF
' Document. The form holds switch buttons, sliders, numeric boxes, text boxes and combo boxes,
' plus parallel three-slot arrays for RT and PM geometry, colours, fonts, alignments and phrases.
' Those arrays are selected by _rtIndex and _pmIndex. The constructor builds the controls, and
' Dispose releases the component container before the base form.
Imports ceTe.DynamicPDF
Imports ceTe.DynamicPDF.Text

Namespace Prinera
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Dodatkowe_Renumerator
    Inherits DevComponents.DotNetBar.Office2007Form

    'Required by the Windows Form Designer
    Private _components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets Handles clauses bind to these fields, and assigning a different control to a
    ''' field moves those handlers to the new instance.
    ''' </summary>
    Friend WithEvents SB_PMna_parzystej_symetrycznie As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents SB_RTna_parzystej_symetrycznie As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents Slider_Nud_PMX As DevComponents.DotNetBar.Controls.Slider
    Friend WithEvents Slider_Nud_PMWys As DevComponents.DotNetBar.Controls.Slider
    Friend WithEvents Slider_Nud_PMSzer As DevComponents.DotNetBar.Controls.Slider
    Friend WithEvents Slider_Nud_PMY As DevComponents.DotNetBar.Controls.Slider
    Friend WithEvents tlp_RamkaPaska As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents SB_RysujPasek As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents TableLayoutPanel16 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Slider_Nud_RTWys As DevComponents.DotNetBar.Controls.Slider
    Friend WithEvents Slider_Nud_RTY As DevComponents.DotNetBar.Controls.Slider
    Friend WithEvents LabelX19 As DevComponents.DotNetBar.LabelX
#If False Then ' the same control as RtXNumeric/RtYNumeric/RtHeightNumeric (Dodatkowe_Renumerator.DeleteOutputFile.vb)
    Friend WithEvents Nud_RTX As System.Windows.Forms.NumericUpDown
#End If
    Friend WithEvents LabelX21 As DevComponents.DotNetBar.LabelX
#If False Then ' the same control as RtXNumeric/RtYNumeric/RtHeightNumeric (Dodatkowe_Renumerator.DeleteOutputFile.vb)
    Friend WithEvents Nud_RTY As System.Windows.Forms.NumericUpDown
#End If
    Friend WithEvents LabelX22 As DevComponents.DotNetBar.LabelX
#If False Then ' the same control as RtXNumeric/RtYNumeric/RtHeightNumeric (Dodatkowe_Renumerator.DeleteOutputFile.vb)
    Friend WithEvents Nud_RTWys As System.Windows.Forms.NumericUpDown
#End If
    Friend WithEvents Slider_Nud_RTX As DevComponents.DotNetBar.Controls.Slider
    Friend WithEvents LabelX24 As DevComponents.DotNetBar.LabelX
    Friend WithEvents Nud_RTSzer As System.Windows.Forms.NumericUpDown
    Friend WithEvents Slider_Nud_RTSzer As DevComponents.DotNetBar.Controls.Slider
    Friend WithEvents Slider_NrPage As DevComponents.DotNetBar.Controls.Slider
    Friend WithEvents ButtonX_KopiujDoRamkiTekstowej As DevComponents.DotNetBar.ButtonX
    Friend WithEvents SB_RysujRamke As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents Button_Zapisz As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents Tb_FrazaPrzed As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents LabelX8 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX9 As DevComponents.DotNetBar.LabelX
    Friend WithEvents Tb_FrazaPo As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents CBox_Wyrownanie As System.Windows.Forms.ComboBox
    Friend WithEvents Cb_NameFont As System.Windows.Forms.ComboBox
    Friend WithEvents TableLayoutPanel3 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel5 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents tlp_RamkaTekstowa As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents ButtonX_KopiujDoPaskaMaskujacego As DevComponents.DotNetBar.ButtonX
    Friend WithEvents Button_Przywroc As DevComponents.DotNetBar.ButtonItem

    ''' <summary>
    ''' These two arrays have no size, so they stay Nothing until assigned, and indexing them before
    ''' that throws NullReferenceException.
    ''' </summary>
    Dim LabelEnabledPages() As Boolean
    Dim PageRectangleEnabled() As Boolean
    ''' <summary>
    ''' Both indexes start at 1, the middle of the 0 to 2 range that every three-slot array below
    ''' accepts.
    ''' </summary>
    Dim _rtIndex As Integer = 1
    Dim _pmIndex As Integer = 1
    ''' <summary>
    ''' In VB, (2) is the upper bound, so each array has three elements, indexed 0, 1 and 2.
    ''' ReadOnly only fixes the array reference, so its elements can still be written.
    ''' </summary>
    ReadOnly _textAlignments(2) As TextAlign
    ReadOnly _fonts(2) As OpenTypeFont
    ReadOnly FontFilePaths(2) As String
    ReadOnly _repeatCounts(2) As Integer
    ReadOnly RectangleEnabled(2) As Boolean
    ReadOnly _pmX(2) As Single
    ReadOnly _pmY(2) As Single
    ReadOnly _pmWidth(2) As Single
    ReadOnly _pmHeight(2) As Single
    ReadOnly AltSectionEnabled(2) As Boolean
    ReadOnly _rtX(2) As Single
    ReadOnly _rtY(2) As Single
    ReadOnly _rtWidth(2) As Single
    ReadOnly _rtHeight(2) As Single
    ''' <summary>
    ''' ReadOnly with an initializer means this stays False unless a constructor assigns it.
    ''' </summary>
    ReadOnly _optimizeOutput As Boolean = False
    Dim IsSourceLoaded As Boolean
    ReadOnly _fillBackground As Boolean = False
    Dim SourceFilePath As String
    Public pdfFile As New Document
    ''' <summary>
    ''' DynamicPDF CmykColor takes cyan, magenta, yellow and black from 0 to 1, so this line colour
    ''' is pure magenta and the rectangle colour below is pure cyan.
    ''' </summary>
    ReadOnly LineColor As New CmykColor(0, 1, 0, 0)
    ReadOnly RectangleColor As New CmykColor(1, 0, 0, 0)
    ReadOnly Colors(2) As ceTe.DynamicPDF.Color
    ReadOnly _pmIsNamedColor(2) As Boolean
    ''' <summary>
    ''' Integer CMYK parts for PM are stored per slot beside the named-colour flag and name, and a
    ''' slot keeps its parts whichever colour mode it uses.
    ''' </summary>
    ReadOnly _pmCyan(2) As Integer
    ReadOnly _pmBlack(2) As Integer
    ReadOnly _pmMagenta(2) As Integer
    ReadOnly _pmYellow(2) As Integer
    ReadOnly _pmColorNames(2) As String
    ''' <summary>
    ''' Byte tints range from 0 to 255 per slot.
    ''' </summary>
    ReadOnly SpotTints(2) As Byte
    ReadOnly AltColors(2) As ceTe.DynamicPDF.Color
    ''' <summary>
    ''' These RT colour arrays mirror the PM ones above slot for slot, so index i in each refers to
    ''' the same RT setting.
    ''' </summary>
    ReadOnly _rtIsNamedColor(2) As Boolean
    ReadOnly _rtCyan(2) As Integer
    ReadOnly _rtBlack(2) As Integer
    ReadOnly _rtMagenta(2) As Integer
    ReadOnly _rtYellow(2) As Integer
    ReadOnly _rtColorNames(2) As String
    ReadOnly AltSpotTints(2) As Byte
    ReadOnly _phrasesBefore(2) As String
    ReadOnly _phrasesAfter(2) As String
    ''' <summary>
    ''' Preview starts enabled. The other Boolean fields without initializers start False.
    ''' </summary>
    Dim IsPreviewEnabled As Boolean = True

    ''' <summary>
    ''' InitializeComponent must run first, because until it does every WithEvents control field is
    ''' Nothing.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Finally makes MyBase.Dispose run even when disposing the component container throws.
        Try
            ' When disposing is False, the call comes from finalization, so managed components are
            ' left alone and only the base class runs.
            If disposing AndAlso _components IsNot Nothing Then
                _components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
End Namespace
