Namespace Prinera
Partial Class Form_Glowna
    Inherits DevComponents.DotNetBar.Office2007RibbonForm

    Friend WithEvents CMD_BI_SzytoKlejona4 As DevComponents.DotNetBar.Command
    Friend WithEvents CMD_ZmienSchematFalcowania As DevComponents.DotNetBar.Command
    Friend WithEvents CMD_MonoObrotUzytka0 As DevComponents.DotNetBar.Command
    Friend WithEvents CMD_MonoZA_J As DevComponents.DotNetBar.Command
    Friend WithEvents CMD_MonoZA_DPMB As DevComponents.DotNetBar.Command
    Friend WithEvents CMD_MonoZA_DPMC As DevComponents.DotNetBar.Command
    Friend WithEvents CMD_MonoZA_DNMC As DevComponents.DotNetBar.Command
    Friend WithEvents CMD_MonoZA_DNMB As DevComponents.DotNetBar.Command
    Friend WithEvents CMD_Sprawdzenie_licencji_jezykowych As DevComponents.DotNetBar.Command
    Friend WithEvents CMD_TworzenieItemRozmiaryPapieruCyfra As DevComponents.DotNetBar.Command
    Friend WithEvents CMD_OdtwarzanieBrakujacychPlikow As DevComponents.DotNetBar.Command
    Friend WithEvents ReadMarksCommand As DevComponents.DotNetBar.Command
    Friend WithEvents CMD_ZmianaPolaZadrukuOffset As DevComponents.DotNetBar.Command
    Friend WithEvents CMD_VieweryI_Fit As DevComponents.DotNetBar.Command
    Friend WithEvents CMD_VieweryM_Fit As DevComponents.DotNetBar.Command
    Friend WithEvents ButtonItem_NowaImpozycja3 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ButtonItem_ZapiszUstawienia3 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ButtonItem_ZapiszUstawieniaJako3 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents btn_OnOff As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents CMD_ZmianaZestawuCO As DevComponents.DotNetBar.Command
    Friend WithEvents ItemPrzeksztacStrone As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ItemZmienRozmiar As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ItemObroc As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ItemDodajSpady As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents Item_ZaznaczZeStrona As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents btn_OffAll As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents btn_OnAll As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ButtonItem13 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents PanelExI_podklad As DevComponents.DotNetBar.PanelEx
    Friend WithEvents ActionButtonNine As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ActionButtonTen As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ActionButtonEleven As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ActionButtonTwelve As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents AWSC5 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents AWSC6 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents AWSC7 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents AWSC8 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents AWSC9 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents AWSC10 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents AWSC11 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents AWSC12 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ButtonItem24 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents Item_Plus90 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ButtonItem14 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents EduLabelItem As DevComponents.DotNetBar.LabelItem
    Friend WithEvents Lbl_StatusLicencji As DevComponents.DotNetBar.LabelItem

End Class
End Namespace
