Namespace Prinera
Partial Class Form_Glowna
    Inherits DevComponents.DotNetBar.Office2007RibbonForm

    Friend WithEvents Item_WierszPo As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents Item_WstawPlikPRZED As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents Item_WstawPilkPO As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents Item_ZapiszZaznaczone As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents Item_Usun As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents Item_SzerokoscWysokosc As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents Item_Kopiuj As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents Item_Wytnij As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents Item_Wklej As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents Item_UsunWiersz As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents Item_UsunStronyZPlikiem As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents Item_UsunWakaty As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents MenuPK_Prinera As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents Item_Wyczysc_uzytek As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents Item_Wyczysc_wszystkie_uzytki As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents Item_Wyczysc_wiersz As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents WyrównajObszarBrutto As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents Centralnie_Item As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents LewegoGórnego_Item As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents LewegoDolnego_Item As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents PrawegoGórnego_Item As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents PrawegoDolnego_Item As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents Item_ObliczIloscUzytkow As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ImpozycjaCzastkowa0 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ImpozycjaCzastkowa1 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ImpozycjaCzastkowa2 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ItemContainer35 As DevComponents.DotNetBar.ItemContainer
    Friend WithEvents ItemContainer38 As DevComponents.DotNetBar.ItemContainer
    Friend WithEvents ChB_SpadyRowne_m As DevComponents.DotNetBar.CheckBoxItem
    Friend WithEvents ButtonX_RodzajOprawy As DevComponents.DotNetBar.ButtonX
    Friend WithEvents Lbl_ArkuszeFalcowane As DevComponents.DotNetBar.LabelItem
    Friend WithEvents BI_KlejonaAOA As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents BI_ZeszytowaAWA As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents BI_SzytoKlejona As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents Lbl_ArkuszeNieFalcowane As DevComponents.DotNetBar.LabelItem
    Friend WithEvents LabelItem18 As DevComponents.DotNetBar.LabelItem
    Friend WithEvents BI_KlejonaANA As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents BI_ZeszytowaANA As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents BI_StronyPowielone As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ControlContainerItem29 As DevComponents.DotNetBar.ControlContainerItem
    Friend WithEvents ComboItem1 As DevComponents.Editors.ComboItem
    Friend WithEvents ComboItem2 As DevComponents.Editors.ComboItem
    Friend WithEvents ComboItem3 As DevComponents.Editors.ComboItem
    Friend WithEvents AWS2 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents AWS3 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents AWS4 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents AWS5 As DevComponents.DotNetBar.ButtonItem
End Class
End Namespace
