Namespace Prinera
Partial Class Form_Glowna
    Inherits DevComponents.DotNetBar.Office2007RibbonForm

    Friend WithEvents Item_UmiescNaUzytkach As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents Item_UmiescNaUzytkachWiersz As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents Item_UmiescNaUzytkachKolumna As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents Item_WyczyscKolumne As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents AWS1 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents btn_PolozenieArkuszyNiepelnych As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents btn_KolejnoscDomyslna As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents btn_PrzerzucDoNastepnej As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents btn_PrzerzucDoPoprzedniej As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents btn_PrzerzucDoPoprzedniej_Wew As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents btn_PrzerzucDoPoprzedniej_Zew As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents btn_PrzerzucDoNastepnej_Wew As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents btn_PrzerzucDoNastepnej_Zew As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents Tlp_Arkusze As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents ButtonX_UsunArkusz As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ButtonX_DodajArkusz As DevComponents.DotNetBar.ButtonX
    Friend WithEvents Item_AutoWypelnianiePelne As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents Menu_Arkusze As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents Button_UsunNieaktywne As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents btn_WlasnyRozmiarUzytka As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents DGW_Arkusze As System.Windows.Forms.DataGridView
    Friend WithEvents NUD_UzytkiKolumny As System.Windows.Forms.NumericUpDown
    Friend WithEvents btn_Dodatkowe As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ButtonItem7 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ButtonItem8 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ButtonItem16 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ButtonItem17 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ButtonItem18 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ButtonItem19 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ButtonItem20 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ButtonItem21 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents btn_StartNakladacz3 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ButtonItem12 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents btn_StartNakladacz2 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ButtonItem15 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ButtonItem23 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ButtonItem28 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ButtonItem6 As DevComponents.DotNetBar.ButtonItem
End Class
End Namespace
