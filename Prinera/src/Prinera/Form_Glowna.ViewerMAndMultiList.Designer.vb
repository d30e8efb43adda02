Namespace Prinera
Partial Class Form_Glowna
    Inherits DevComponents.DotNetBar.Office2007RibbonForm

    Friend WithEvents TableLayoutPanelFortyNine As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents tlp_ZoomViewerM As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents btn_Lupka_M As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btn_WorkMode_M As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btn_PaneleRowne_M As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btn_PreviewTrueM As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btn_OznaczeniaArkuszy_M As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btn_SIATKA_M As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btn_Zoom100_M As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btn_ZoomPlus30_M As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btn_ZoomMinus30_M As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ViewerFitMButton As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btn_ViewerWysokosc_M As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btn_ViewerSzerokosc_M As DevComponents.DotNetBar.ButtonX
    Friend WithEvents MultiTableLayoutPanel As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents GP_ListaStronMulti As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents ComboItemTwelve As DevComponents.Editors.ComboItem
    Friend WithEvents ComboItemThirteen As DevComponents.Editors.ComboItem
    Friend WithEvents ComboItemFourteen As DevComponents.Editors.ComboItem
    Friend WithEvents ComboItemFifteen As DevComponents.Editors.ComboItem
    Friend WithEvents ComboItemSixteen As DevComponents.Editors.ComboItem
    Friend WithEvents ComboItemSeventeen As DevComponents.Editors.ComboItem
    Friend WithEvents ComboItemEighteen As DevComponents.Editors.ComboItem
    Friend WithEvents ComboItem19 As DevComponents.Editors.ComboItem
    Friend WithEvents ComboItemTwenty As DevComponents.Editors.ComboItem
    Friend WithEvents ComboItemTwentyOne As DevComponents.Editors.ComboItem
    Friend WithEvents ComboItemTwentyTwo As DevComponents.Editors.ComboItem
    Friend WithEvents MultiListTableLayoutPanel As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents DGW_ListaPlikowM As DevComponents.DotNetBar.Controls.DataGridViewX
    Friend WithEvents ButtonX3_WykonajImpozycje_M As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ButtonThirtyItem As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ComboItemTwentyThree As DevComponents.Editors.ComboItem
    Friend WithEvents ComboItemTwentyFour As DevComponents.Editors.ComboItem
    Friend WithEvents ComboItemTwentyFive As DevComponents.Editors.ComboItem
    Friend WithEvents ComboItemTwentySix As DevComponents.Editors.ComboItem
    Friend WithEvents ComboItemTwentySeven As DevComponents.Editors.ComboItem
    Friend WithEvents ComboItemTwentyEight As DevComponents.Editors.ComboItem
    Friend WithEvents ComboItemTwentyNine As DevComponents.Editors.ComboItem
    Friend WithEvents ComboItemThirty As DevComponents.Editors.ComboItem
    Friend WithEvents ComboItemThirtyOne As DevComponents.Editors.ComboItem
    Friend WithEvents ComboItemThirtyTwo As DevComponents.Editors.ComboItem
    Friend WithEvents ComboItemThirtyThree As DevComponents.Editors.ComboItem
    Friend WithEvents itemTop As DevComponents.DotNetBar.RadialMenuItem
    Friend WithEvents itemRight As DevComponents.DotNetBar.RadialMenuItem
    Friend WithEvents itemBottom As DevComponents.DotNetBar.RadialMenuItem
    Friend WithEvents itemLeft As DevComponents.DotNetBar.RadialMenuItem
    Friend WithEvents PdfDocumentOneM As O2S.Components.PDFView4NET.PDFDocument
    Friend WithEvents PdfDocumentTwoM As O2S.Components.PDFView4NET.PDFDocument
    Friend WithEvents TableLayoutPanel14 As System.Windows.Forms.TableLayoutPanel
End Class
End Namespace
