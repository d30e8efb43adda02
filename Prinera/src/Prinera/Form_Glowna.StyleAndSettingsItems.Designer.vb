Namespace Prinera
Partial Class Form_Glowna
    Inherits DevComponents.DotNetBar.Office2007RibbonForm

    Friend WithEvents AWS6 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents AWS7 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents AWS8 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents buttonChangeStyle As DevComponents.DotNetBar.ButtonItem

    Friend WithEvents buttonBialy2014 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents buttonCzarny2014 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents buttonSzary2014 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents BI_4Powielone As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents RibbonBar11 As DevComponents.DotNetBar.RibbonBar
    Friend WithEvents ItemContainer16 As DevComponents.DotNetBar.ItemContainer
    Friend WithEvents ItemContainer39 As DevComponents.DotNetBar.ItemContainer
    Friend WithEvents ItemContainer40 As DevComponents.DotNetBar.ItemContainer
    Friend WithEvents ItemContainer41 As DevComponents.DotNetBar.ItemContainer
    Friend WithEvents Item_OtworzAcrobat As DevComponents.DotNetBar.ButtonItem
    Public WithEvents ChB_SpadyRowne_i As DevComponents.DotNetBar.CheckBoxItem
    Friend WithEvents BI_KartkiPowieloneK As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents Kreator_Start As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ItemContainer11 As DevComponents.DotNetBar.ItemContainer
    Friend WithEvents ButtonX_DodatkowyObrot As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ControlContainerItem2 As DevComponents.DotNetBar.ControlContainerItem
    Friend WithEvents Btn_Obrot_Uzytka90 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ItemContainer51 As DevComponents.DotNetBar.ItemContainer
    Friend WithEvents ItemContainer53 As DevComponents.DotNetBar.ItemContainer
    Friend WithEvents ControlContainerItem4 As DevComponents.DotNetBar.ControlContainerItem
    Friend WithEvents Item_Wyczysc_wszystkie_uzytki_all As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents Item_Plus180 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents Item_Plus180Rzad As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents Item_Plus180Kolumna As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ButtonX_ZnacznikiFalcowanie As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ButtonX_ZnacznikiPasery As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ButtonX_ZnacznikiBrutto As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ItemContainer36 As DevComponents.DotNetBar.ItemContainer
    Friend WithEvents Label_Gorny_m As DevComponents.DotNetBar.LabelItem
    Friend WithEvents ItemContainer37 As DevComponents.DotNetBar.ItemContainer
    Friend WithEvents Label_Dolny_m As DevComponents.DotNetBar.LabelItem
    Friend WithEvents ItemContainer42 As DevComponents.DotNetBar.ItemContainer
    Friend WithEvents LabelItemLS As DevComponents.DotNetBar.LabelItem
    Friend WithEvents LabelItemPS As DevComponents.DotNetBar.LabelItem
    Friend WithEvents ItemContainer43 As DevComponents.DotNetBar.ItemContainer
    Friend WithEvents Label_Gorny_i As DevComponents.DotNetBar.LabelItem
    Friend WithEvents ItemContainer44 As DevComponents.DotNetBar.ItemContainer
    Friend WithEvents Label_Dolny_i As DevComponents.DotNetBar.LabelItem
    Friend WithEvents CBox_SchematFalcowania As DevComponents.DotNetBar.Controls.ComboBoxEx
    Friend WithEvents ControlContainerItem27 As DevComponents.DotNetBar.ControlContainerItem
    Friend WithEvents SaveFileDialogUstawienia As System.Windows.Forms.SaveFileDialog
    Friend WithEvents OpenFileDialogUstawienia As System.Windows.Forms.OpenFileDialog
    Friend WithEvents OznaczenieRodzajuPracy As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ButtonItem1 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents MenuPK_Multi As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents MenuOpcjeiUstawienia As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents Button_Ustawienia As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents Button_OProgramie As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents StyleManagerLegacy As DevComponents.DotNetBar.StyleManager
End Class
End Namespace
