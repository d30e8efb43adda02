Namespace Prinera
Partial Class Form_Glowna
    Inherits DevComponents.DotNetBar.Office2007RibbonForm

    Friend WithEvents ComboItem7 As DevComponents.Editors.ComboItem
    Friend WithEvents ComboItem6 As DevComponents.Editors.ComboItem
    Friend WithEvents ComboItem5 As DevComponents.Editors.ComboItem
    Friend WithEvents ComboItem4 As DevComponents.Editors.ComboItem
    Friend WithEvents ComboBoxOne As DevComponents.Editors.ComboItem
    Friend WithEvents ComboBoxTwo As DevComponents.Editors.ComboItem
    Friend WithEvents ComboBoxThree As DevComponents.Editors.ComboItem
    Friend WithEvents ComboBoxFour As DevComponents.Editors.ComboItem
    Friend WithEvents ComboBoxFive As DevComponents.Editors.ComboItem
    Friend WithEvents ComboBoxSix As DevComponents.Editors.ComboItem
    Friend WithEvents ComboBoxSeven As DevComponents.Editors.ComboItem
    Friend WithEvents ComboBoxEight As DevComponents.Editors.ComboItem
    Friend WithEvents ComboBoxNine As DevComponents.Editors.ComboItem
    Friend WithEvents ComboBoxTen As DevComponents.Editors.ComboItem
    Friend WithEvents ItemContainer15 As DevComponents.DotNetBar.ItemContainer
    Friend WithEvents ItemContainer19 As DevComponents.DotNetBar.ItemContainer
    Friend WithEvents CB_template_I As DevComponents.DotNetBar.ComboBoxItem
    Friend WithEvents RB_MakietaNajwyzej As DevComponents.DotNetBar.SwitchButtonItem
    Friend WithEvents sb_ParzystaNiezaleznie As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents sb_PokazujArkusz As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents btn_PaneleRowne_I As DevComponents.DotNetBar.ButtonX
    Friend WithEvents MenuPK_Kreator As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents Item_Plus180Kreator As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents Item_Wyczysc_uzytekKreator As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents Item_Wyczysc_wszystkie_uzytkiKreator As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents Kreator_End As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents Item_Powiel As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents TableLayoutPanel8 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Button_Zapisz As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ButtonItem10 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents tlp_TabelaMono As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents btnWykonajSzablon As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ButtonItem29 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ZapiszDomyslneImpo As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ZapiszWstegaImpo As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ZapiszDomyslneMulti As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ZapiszWstegaMulti As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ItemContainer5 As DevComponents.DotNetBar.ItemContainer
    Friend WithEvents ItemContainer9 As DevComponents.DotNetBar.ItemContainer
    Friend WithEvents LabelItem5 As DevComponents.DotNetBar.LabelItem
    Friend WithEvents ControlContainerItem6 As DevComponents.DotNetBar.ControlContainerItem
    Friend WithEvents ItemContainer10 As DevComponents.DotNetBar.ItemContainer
    Friend WithEvents LabelItem4 As DevComponents.DotNetBar.LabelItem
    Friend WithEvents ControlContainerItem7 As DevComponents.DotNetBar.ControlContainerItem
    Friend WithEvents Tlp_NPArkusze As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents btn_WorkMode_I As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btn_Lupka_I As DevComponents.DotNetBar.ButtonX
    Friend WithEvents Split_MonoMulti As System.Windows.Forms.SplitContainer
    Friend WithEvents TableLayoutPanel18 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel23 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents GroupPanel_MULTI As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents TableLayoutPanelFortyEight As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents SplitContainer_ArkuszeM As System.Windows.Forms.SplitContainer

End Class
End Namespace
