Namespace Prinera
Partial Class Form_Glowna
    Inherits DevComponents.DotNetBar.Office2007RibbonForm

    Friend WithEvents TableLayoutPanelFortyNine As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents ViewerZoomMTableLayoutPanel As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents MagnifierMButton As DevComponents.DotNetBar.ButtonX
    Friend WithEvents WorkModeMButton As DevComponents.DotNetBar.ButtonX
    Friend WithEvents PlatesEvenMButton As DevComponents.DotNetBar.ButtonX
    Friend WithEvents PreviewTrueMButton As DevComponents.DotNetBar.ButtonX
    Friend WithEvents SheetLabelsMButton As DevComponents.DotNetBar.ButtonX
    Friend WithEvents GridMButton As DevComponents.DotNetBar.ButtonX
    Friend WithEvents Zoom100MButton As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ZoomPlus30MButton As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ZoomMinus30MButton As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ViewerFitMButton As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btn_ViewerWysokosc_M As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ViewerWidthMButton As DevComponents.DotNetBar.ButtonX
    Friend WithEvents MultiTableLayoutPanel As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents MultiSheetListGroupPanel As DevComponents.DotNetBar.Controls.GroupPanel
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
    Friend WithEvents MultiFileListDataGrid As DevComponents.DotNetBar.Controls.DataGridViewX
    Friend WithEvents ImposeMultiButton As DevComponents.DotNetBar.ButtonX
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
    Friend WithEvents RadialTopItem As DevComponents.DotNetBar.RadialMenuItem
    Friend WithEvents RadialRightItem As DevComponents.DotNetBar.RadialMenuItem
    Friend WithEvents RadialBottomItem As DevComponents.DotNetBar.RadialMenuItem
    Friend WithEvents RadialLeftItem As DevComponents.DotNetBar.RadialMenuItem
    Friend WithEvents PdfDocumentOneM As O2S.Components.PDFView4NET.PDFDocument
    Friend WithEvents PdfDocumentTwoM As O2S.Components.PDFView4NET.PDFDocument
    Friend WithEvents TableLayoutPanelFourteen As System.Windows.Forms.TableLayoutPanel
End Class
End Namespace
