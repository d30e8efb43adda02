' Declares the designer half of a DotNetBar Office2007Form that pairs a ceTe DynamicPDF PdfViewer
' with input controls: NumericUpDown fields, DotNetBar switch buttons, colour buttons, and
' expandable and group panels laid out in TableLayoutPanels, plus a strip of viewer zoom buttons.
' Every control is declared WithEvents, so methods in other parts of the class can attach to its
' events through Handles clauses. The class also keeps a few private fields for viewer state and
' fixed numbers, each at its type default until assigned.
Namespace Prinera
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class Dodatkowe_Oczkowator2
    Inherits DevComponents.DotNetBar.Office2007Form

    ''' <summary>
    ''' IContainer is the type that groups components such as a ToolTip, so that one Dispose call
    ''' releases them all. This field starts as Nothing.
    ''' </summary>
    Private Components2 As System.ComponentModel.IContainer

    Friend WithEvents tlp2 As System.Windows.Forms.TableLayoutPanel
    ''' <summary>
    ''' nudLeft and nudTop have siblings nudBottom and nudRight declared further down, so code that
    ''' handles each side must reach all four.
    ''' </summary>
    Friend WithEvents nudLeft As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudTop As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudGruboscMarkera As System.Windows.Forms.NumericUpDown
    Friend WithEvents dd2 As DevComponents.DotNetBar.LabelX
    Friend WithEvents nudSrednicaMarkera As System.Windows.Forms.NumericUpDown
    Friend WithEvents btnKolorOczko As DevComponents.DotNetBar.ButtonX
    Friend WithEvents itemContainer12 As DevComponents.DotNetBar.ItemContainer
    Friend WithEvents buttonXOtworz As DevComponents.DotNetBar.ButtonX
    Friend WithEvents itemContainer22 As DevComponents.DotNetBar.ItemContainer
    Friend WithEvents nudBottom As System.Windows.Forms.NumericUpDown
    Friend WithEvents btnKolorRamki As DevComponents.DotNetBar.ButtonX
    Friend WithEvents tlpOdsuniecieOczka As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents nudOdsuniecie As System.Windows.Forms.NumericUpDown
    Friend WithEvents btnKolorKontur As DevComponents.DotNetBar.ButtonX
    Friend WithEvents sbSrodekOczka As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents sbRamkaNetto As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents sbRamkaBrutto As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents expandablePanel22 As DevComponents.DotNetBar.ExpandablePanel
    Friend WithEvents expandablePanel32 As DevComponents.DotNetBar.ExpandablePanel
    Friend WithEvents expandablePanel12 As DevComponents.DotNetBar.ExpandablePanel
    Friend WithEvents sbKolorOczka As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents nudFilepage As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudRight As System.Windows.Forms.NumericUpDown
    Friend WithEvents buttonXZapisz As DevComponents.DotNetBar.ButtonX
    Friend WithEvents buttonXWykonaj As DevComponents.DotNetBar.ButtonX
    Friend WithEvents gpPdf As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents groupPanel62 As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents tlp_KorektaPZ As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents LabelX21 As DevComponents.DotNetBar.LabelX
    Friend WithEvents nud_NrKorektyPZ As System.Windows.Forms.NumericUpDown
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents sb_RysujOczka As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents GroupPanel7 As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents TableLayoutPanel18 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents nud_CiecPZ As System.Windows.Forms.NumericUpDown
    Friend WithEvents LabelX19 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX12 As DevComponents.DotNetBar.LabelX
    Friend WithEvents nud_CiecPI As System.Windows.Forms.NumericUpDown
    Friend WithEvents Viewer As ceTe.DynamicPDF.Viewer.PdfViewer
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents tlp_ZoomViewerI As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents btn_ViewerSzerokosc As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btn_ViewerFit As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btn_ViewerWysokosc As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btn_Zoom100 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btn_ZoomPlus30 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btn_ZoomMinus30 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btn_WorkMode As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btn_Lupka As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btn_PaskiPrzewijania As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip

#Region " DEFINICJE ZMIENNYCH I STAŁYCH "
    ''' <summary>
    ''' _currentView uses the View type from the same ceTe DynamicPDF Viewer library as Viewer, and
    ''' it holds Nothing until something assigns it.
    ''' </summary>
    Dim _currentView As ceTe.DynamicPDF.Viewer.View
    ''' <summary>
    ''' ReadOnly fields can be set only at their declaration or inside a constructor of this class,
    ''' and never change after that. With no initializer they start at 0, and the Single below
    ''' starts at 0.0.
    ''' </summary>
    Private ReadOnly _fixedIntegerOne As Integer
    Private ReadOnly _fixedIntegerTwo As Integer
    Private ReadOnly _fixedSingle As Single
    ''' <summary>
    ''' A Boolean field starts as False and stays so until code sets it to True.
    ''' </summary>
    Dim _isPreviewEnabled As Boolean
    ''' <summary>
    ''' Same 0 to 255 Byte range as _spotTint.
    ''' </summary>
    Dim _contourIndex As Byte

#End Region
End Class
End Namespace
