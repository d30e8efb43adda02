Namespace Prinera
Partial Class Form_Glowna
    Inherits DevComponents.DotNetBar.Office2007RibbonForm

    Friend WithEvents Viewer1I As O2S.Components.PDFView4NET.PDFPageView
    Friend WithEvents Viewer2I As O2S.Components.PDFView4NET.PDFPageView
    Friend WithEvents ButtonX_SkopiujDoKsiazek As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ButtonX3_WykonajImpozycje As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ButtonItem31 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents TableLayoutPanel15 As TableLayoutPanel
    Friend WithEvents TableLayoutPanel24 As TableLayoutPanel
    Friend WithEvents TableLayoutPanel25 As TableLayoutPanel
    Friend WithEvents sb_PoleZadruku_ZMB As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents sb_RozmiarPlyty_ZMB As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents sb_RozmiarPapieru_ZMB As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents sb_PoleZadrukuChwyt_ZMB As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents TableLayoutPanel26 As TableLayoutPanel
    Friend WithEvents sb_PoleZadrukuChwyt As DevComponents.DotNetBar.ButtonX
    Friend WithEvents TableLayoutPanel27 As TableLayoutPanel
    Friend WithEvents sb_RozmiarMakiety_ZMB As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents TableLayoutPanel28 As TableLayoutPanel
    Friend WithEvents sb_RozmiarPapieruChwyt_ZMB As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents sb_RozmiarPapieruChwyt As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btn_Zapisz_I As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btn_StartNakladacz1 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents TableLayoutPanel29 As TableLayoutPanel
    Friend WithEvents btn_Zapisz_M As DevComponents.DotNetBar.ButtonX
    Friend WithEvents DiesExpandablePanel As DevComponents.DotNetBar.ExpandablePanel
    Friend WithEvents TableLayoutPanel30 As TableLayoutPanel
    Friend WithEvents sb_PominKrancowe As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents GroupPanel2 As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents ColumnLayoutPanel As TableLayoutPanel
    Friend WithEvents sb_PokazujWykrojnik As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents DieCutText As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents ButtonX_Wyzeruj As DevComponents.DotNetBar.ButtonX
    Friend WithEvents GroupPanel1 As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents tlp_Wiersz As TableLayoutPanel
    Friend WithEvents PageHeightNumeric As NumericUpDown
    Friend WithEvents sb_PrzesuniecieWierszy As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents PageWidthNumeric As NumericUpDown
    Friend WithEvents SuwakWiersz As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents SliderWiersz As DevComponents.DotNetBar.SliderItem
    Friend WithEvents SuwakKolumna As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents SliderKolumna As DevComponents.DotNetBar.SliderItem
    Friend WithEvents btn_WykonajTylkoTenArkusz As DevComponents.DotNetBar.ButtonItem
End Class
End Namespace
