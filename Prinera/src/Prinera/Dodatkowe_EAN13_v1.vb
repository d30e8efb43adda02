' Declares the designer half of a DotNetBar Office2007-styled form. It holds the WithEvents
' control fields, the barcode and background colour settings, the spot-colour settings, the output
' path fields and a PDF memory stream, all as state shared across the class. The constructor
' builds the controls through InitializeComponent. Dispose releases the designer component
' container and then hands off to the base form.
Imports O2S.Components.PDFRender4NET
#Region "Imports"
Imports O2S.Components.PDFView4NET
Imports O2S.Components.PDFView4NET.Annotations
Imports O2S.Components.PDFView4NET.Drawing
Imports O2S.Components.PDFView4NET.Interactive
Imports O2S.Components.PDFView4NET.Presentation
Imports DynamicPDF.Viewer
Imports DynamicPDF.Imaging
Imports System.IO
#End Region

Namespace Prinera
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Dodatkowe_EAN13_v1
    Inherits DevComponents.DotNetBar.Office2007Form

    'Required by the Windows Form Designer
    Private _components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets handlers in the class attach with Handles clauses, and Friend keeps each
    ''' control reachable from other code in the same assembly.
    ''' </summary>
    Friend WithEvents TableLayoutPanel13 As TableLayoutPanel
    Friend WithEvents GP_RozmiarKodu As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents ButtonX_Wykonaj As DevComponents.DotNetBar.ButtonX
    Friend WithEvents TableLayoutPanel1 As TableLayoutPanel
    Friend WithEvents OpenFileDialog1 As OpenFileDialog
    Friend WithEvents SaveFileDialog1 As SaveFileDialog
    Friend WithEvents Button_Otworz1 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btn_KolorKodu As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btn_KolorTla As DevComponents.DotNetBar.ButtonX
    Friend WithEvents TableLayoutPanel11 As TableLayoutPanel
    Friend WithEvents nud_Skala As NumericUpDown
    Friend WithEvents LabelX3 As DevComponents.DotNetBar.LabelX
    Friend WithEvents TableLayoutPanel2 As TableLayoutPanel
    Friend WithEvents LabelX1 As DevComponents.DotNetBar.LabelX
    Friend WithEvents TableLayoutPanel4 As TableLayoutPanel
    Friend WithEvents LabelX2 As DevComponents.DotNetBar.LabelX
    Friend WithEvents TableLayoutPanel5 As TableLayoutPanel
    Friend WithEvents Nud_MarginesGD As NumericUpDown
    Friend WithEvents Nud_MarginesLP As NumericUpDown
    Friend WithEvents TableLayoutPanel6 As TableLayoutPanel
    Friend WithEvents GroupPanel1 As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents TableLayoutPanel8 As TableLayoutPanel
    Friend WithEvents SB_TloPrzezroczyste As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents RB_0cyfr As RadioButton
    Friend WithEvents RB_5cyfr As RadioButton
    Friend WithEvents RB_2cyfry As RadioButton
    Friend WithEvents GroupPanel2 As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents Lbl_rozmiar As DevComponents.DotNetBar.LabelX
    Friend WithEvents SB_EAN8 As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents SB_KodyOsobno As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents GroupPanel3 As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents TableLayoutPanel7 As TableLayoutPanel
    Friend WithEvents GroupPanel5 As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents TableLayoutPanel9 As TableLayoutPanel
    Friend WithEvents GroupPanel6 As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents TableLayoutPanel12 As TableLayoutPanel
    Friend WithEvents EP_Parametry As DevComponents.DotNetBar.ExpandablePanel
    Friend WithEvents TB_SingleCode As TextBox
    Friend WithEvents TLP As TableLayoutPanel
    Friend WithEvents CP As DevComponents.DotNetBar.Controls.CircularProgress
    Friend WithEvents BTB_Anuluj As DevComponents.DotNetBar.ButtonX

    Private _pdfStream As MemoryStream
    Private ze_zmiana_skali As Boolean = False
    ''' <summary>
    ''' ReadOnly means it can only be set here or in a constructor, and the shown constructor does
    ''' not set it, so it stays 0.
    ''' </summary>
    Private ReadOnly _mode As Integer = 0
    ''' <summary>
    ''' The code colour starts with black at 100 and cyan, magenta and yellow at 0, while all four
    ''' background channels start at 0.
    ''' </summary>
    Private CodeCyan As Single = 0.0F
    Private CodeMagenta As Single = 0.0F
    Private CodeYellow As Single = 0.0F
    Private CodeBlack As Single = 100.0F
    Private BackgroundCyan As Single = 0.0F
    Private BackgroundMagenta As Single = 0.0F
    Private BackgroundYellow As Single = 0.0F
    Private BackgroundBlack As Single = 0.0F

    ''' <summary>
    ''' These spot-colour settings are Public so callers can set them directly, and each tint is a
    ''' Byte, which limits it to 0 through 255.
    ''' </summary>
    Public kkSpot As Boolean
    Public kkSpotName As String
    Public kkSpotTinta As Byte
    Public ktSpot As Boolean
    Public ktSpotName As String
    Public ktSpotTinta As Byte
    ''' <summary>
    ''' It starts as an empty string rather than Nothing, so string operations on it need no null
    ''' check before it is first assigned.
    ''' </summary>
    Private BarcodeText As String = ""
    Private _outputFolder As String
    Private OutputPath As String

    ''' <summary>
    ''' InitializeComponent must run before any control field is used, because until then every
    ''' WithEvents field is Nothing.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes sure the base form's Dispose still runs even if disposing the
        ' component container throws.
        Try
            ' When disposing is False the call comes from finalization, so the managed container
            ' is left alone, and it is also skipped when no container was created.
            If disposing AndAlso _components IsNot Nothing Then
                _components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
End Namespace
