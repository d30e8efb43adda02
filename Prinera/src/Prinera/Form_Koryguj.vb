' Declares the controls and public state of a DotNetBar Office2007Form dialog for previewing and
' adjusting a PDF page correction: zoom buttons and a zoom field, a radial colour menu, nine check
' boxes, two switches with a layout panel, and a tooltip. The public fields hold the preview
' highlight annotation, the new rectangle, the correction sizes and target file, and several
' flags, each with its starting value. The constructor only calls InitializeComponent, and Dispose
' releases the component container before handing over to the base form.
Namespace Prinera
<Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class Form_Koryguj
    Inherits DevComponents.DotNetBar.Office2007Form

    'Required by the Windows Form Designer
    Private _components As System.ComponentModel.IContainer

#If False Then ' repeats, under other names, the declarations in Form_Koryguj.ControlFields.Designer.vb
    ''' <summary>
    ''' The constant False condition makes the compiler drop every line down to #End If, so none of
    ''' these fields is a member of the class and editing or removing them here has no effect on the
    ''' build.
    ''' </summary>
    Friend WithEvents TableLayoutPanel102 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents GpViewer As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents Panel22 As System.Windows.Forms.Panel
    Friend WithEvents Panel12 As System.Windows.Forms.Panel
    Friend WithEvents TableLayoutPanel42 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents RbRegionNetto As DevComponents.DotNetBar.ButtonX
    Friend WithEvents GpPowiekszenie As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents TableLayoutPanel22 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents BtnSzer As DevComponents.DotNetBar.ButtonX
    Friend WithEvents TableLayoutPanel132 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents GpRozmiarNettoStrony As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents LabelX22 As DevComponents.DotNetBar.LabelX
    Friend WithEvents GpPrzycinaniePdf As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents GpPdf As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents LabelX122 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX112 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX102 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX72 As DevComponents.DotNetBar.LabelX
    Friend WithEvents BtnKoryguj As DevComponents.DotNetBar.ButtonX
    Friend WithEvents BtnAnuluj As DevComponents.DotNetBar.ButtonX
    Friend WithEvents WczytajNaNowo As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents BtnNoweRozmiaryUzytka As DevComponents.DotNetBar.ButtonX
    Friend WithEvents MenuKadruj As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ToolStripKadrujNetto As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripKadrujBrutto As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RbStronyParzyste As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents RbStronyNieparzyste As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents RbWszystkieStrony As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents TableLayoutPanel52 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel32 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel112 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel82 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel72 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents LabelX42 As DevComponents.DotNetBar.LabelX
    Friend WithEvents SbBlokada As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents LabelX32 As DevComponents.DotNetBar.LabelX
    Friend WithEvents TableLayoutPanel122 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents NudHNetto As System.Windows.Forms.NumericUpDown
    Friend WithEvents NudVNetto As System.Windows.Forms.NumericUpDown
    Friend WithEvents NudCropHnp As System.Windows.Forms.NumericUpDown
    Friend WithEvents NudCropHnl As System.Windows.Forms.NumericUpDown
    Friend WithEvents NudCropVng As System.Windows.Forms.NumericUpDown
    Friend WithEvents NudCropVnd As System.Windows.Forms.NumericUpDown
    Friend WithEvents Viewer2 As O2S.Components.PDFView4NET.PDFPageView
    Friend WithEvents Btn50 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents BtnWys As DevComponents.DotNetBar.ButtonX
#End If
    ''' <summary>
    ''' Declared WithEvents so handler methods can subscribe through Handles clauses; each field is
    ''' Nothing until InitializeComponent assigns it, so no such handler can fire before the
    ''' constructor has run.
    ''' </summary>
    Friend WithEvents btn_100 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btn_500 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btn_1000 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents nud_Zoom As System.Windows.Forms.NumericUpDown
    ''' <summary>
    ''' The radial menu and the five RadialMenuItem fields after it are separate WithEvents fields,
    ''' so each colour item can raise its own events independently of the menu.
    ''' </summary>
    Friend WithEvents RadialMenu1 As DevComponents.DotNetBar.RadialMenu
    Friend WithEvents green As DevComponents.DotNetBar.RadialMenuItem
    Friend WithEvents red As DevComponents.DotNetBar.RadialMenuItem
    Friend WithEvents blue As DevComponents.DotNetBar.RadialMenuItem
    Friend WithEvents black As DevComponents.DotNetBar.RadialMenuItem
    Friend WithEvents yellow As DevComponents.DotNetBar.RadialMenuItem
    Friend WithEvents LabelX1 As DevComponents.DotNetBar.LabelX
    Friend WithEvents btn_Fit As DevComponents.DotNetBar.ButtonX
    Friend WithEvents TableLayoutPanel9 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel6 As System.Windows.Forms.TableLayoutPanel
    ''' <summary>
    ''' Nine separate check box fields; nothing in this class ties them into a group, so any logic
    ''' that treats them as one set has to reference all nine by name.
    ''' </summary>
    Friend WithEvents RbLt As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents RbLc As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents RbLb As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents RbCt As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents RbRt As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents RbRc As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents RbCb As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents RbCc As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents RbRb As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents TableLayoutPanel14 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel16 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents sb_KorektaZakres As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents tlp_Zakres As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents sb_ZakresPlik As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents GroupPanel1 As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip

    'Flaga okreslajaca czy mozna zamknac okno - jezeli nie to pytamy o zapisanie zmian jezeli one byly.
    Public mozna_zamknac As Boolean = True

    'PDFHighlightAnnotation - Adnotacja pokazujaca zmiany po kadrowaniu kartki netto.
    Public netto_prev As O2S.Components.PDFView4NET.Annotations.PDFHighlightAnnotation

    'Wspolzedne nowego netto
    Public rect_prev As O2S.Components.PDFView4NET.PDFRectangle

    ''' <summary>
    ''' Page height and width start at 0 and are not assigned anywhere in this class declaration;
    ''' unlike the public fields they are reachable only from inside the class.
    ''' </summary>
    Private _pageHeight As Double

    Private _pageWidth As Double

    'Okresla czy w SN,SR,SP chcimy kadrowac symetrycznie (dla spodu,rewersu symerycznie sa kadrowane automatycznie)
    Public korekta_symetrycznie As Boolean = False

    'okresla czy zamieniac Vertical z Horizontal przy obracaniu wartosci poczatkowych
    Public zamiana As Boolean = True

    'Resolution
    Public PDF_H_oryg As Single = 0
    ''' <summary>
    ''' Both values start at 0, so 0 means either that nothing has been stored yet or a real zero
    ''' size; the field type alone cannot tell these apart.
    ''' </summary>
    Public PDF_V_oryg As Single = 0

    'Flaga okreslajaca czy podglad korekty pliku PDF wystapil blad
    Public blad As Boolean = False

    'Flaga okreslajaca czy zostal juz wczytany podglad pliku PDF
    Public PDFprev_Wczytany As Boolean = False

    'Zawiera informacje o zapisie ktore sa PDFem.
    Public pominiete As String

    'Zawiera wspolzedne korekty i wskazanie pliku PDF do ktorego ma zostac tez 
    'rozna korekta
    Public szer_korekta As Single
    ''' <summary>
    ''' Together with plik_korekta these carry a correction size and the file it applies to; the
    ''' Single fields start at 0 and the String at Nothing until code sets them.
    ''' </summary>
    Public wys_korekta As Single
    Public plik_korekta As String

    ''' <summary>
    ''' InitializeComponent is what creates and wires the controls declared above, so any code
    ''' placed before this call would find every control field still Nothing.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block guarantees MyBase.Dispose runs even when disposing the container
        ' throws, so the base form still releases its own resources.
        Try
            ' When disposing is False the call comes from the finalizer, where other managed
            ' objects may already be finalized, so the container is disposed only on an explicit
            ' Dispose; the Nothing check covers a form whose container was never created.
            If disposing AndAlso _components IsNot Nothing Then
                _components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
End Namespace
