Namespace Prinera
Partial Class Form_Glowna
    Inherits DevComponents.DotNetBar.Office2007RibbonForm

    ''' <summary>
    ''' WithEvents lets handlers bind to this field through Handles clauses. Assigning a new control
    ''' here moves those handlers to the new instance and drops them from the old one.
    ''' </summary>
    Friend WithEvents btn_WykonajBezTegoArkusza As DevComponents.DotNetBar.ButtonItem

    Friend WithEvents TableLayoutPanel31 As TableLayoutPanel
    Friend WithEvents sb_PrzesuniecieOnOff As DevComponents.DotNetBar.Controls.SwitchButton

    Friend WithEvents btn_DefiniujPolozenieZMB As DevComponents.DotNetBar.ButtonX

    Friend WithEvents ButtonX_ZnacznikiPasery2 As DevComponents.DotNetBar.ButtonX


    Friend WithEvents ButtonX_ZnacznikiUniversal As DevComponents.DotNetBar.ButtonX


    Friend WithEvents ButtonX_ZnacznikiOpcje As DevComponents.DotNetBar.ButtonX

    ''' <summary>
    ''' Declared as a SwitchButton, not a ButtonX, despite its prefix. Code that casts or handles it
    ''' as a ButtonX will not match this type.
    ''' </summary>
    Friend WithEvents ButtonX_CO As DevComponents.DotNetBar.Controls.SwitchButton

    Friend WithEvents btn_PokazSpadyI As DevComponents.DotNetBar.ButtonX

    Friend WithEvents ItemContainer4 As DevComponents.DotNetBar.ItemContainer

    Friend WithEvents ControlContainerItem9 As DevComponents.DotNetBar.ControlContainerItem


    Friend WithEvents ItemContainer21 As DevComponents.DotNetBar.ItemContainer

    Friend WithEvents ControlContainerItem13 As DevComponents.DotNetBar.ControlContainerItem
    Friend WithEvents RibbonBar2 As DevComponents.DotNetBar.RibbonBar
    Friend WithEvents rm_Marki As DevComponents.DotNetBar.RadialMenu
    Friend WithEvents ItemContainer24 As DevComponents.DotNetBar.ItemContainer
    Friend WithEvents BrandC As DevComponents.DotNetBar.RadialMenuItem
    Friend WithEvents BrandB As DevComponents.DotNetBar.RadialMenuItem
    Friend WithEvents ControlContainerItem15 As DevComponents.DotNetBar.ControlContainerItem
    Friend WithEvents tlp_Centrowanie As TableLayoutPanel
    Friend WithEvents nud_Centrowanie As NumericUpDown
    Friend WithEvents rb_Centruj As RadioButton
    Friend WithEvents rb_Przesun As RadioButton
    Friend WithEvents ButtonX_UzytekWieloarkuszowy As DevComponents.DotNetBar.ButtonX
    Friend WithEvents item_Przesun As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents item_JedenDoGory As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents item_JedenDodolu As DevComponents.DotNetBar.ButtonItem
    ''' <summary>
    ''' Fully qualified here, while other panels use the imported TableLayoutPanel name. Both refer
    ''' to the same type.
    ''' </summary>
    Friend WithEvents TableLayoutPanel33 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents ButtonX1 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents Item_ZnajdzStrone As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ButtonX_WykonajIMakieteI As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ButtonX_WykonajIMakieteM As DevComponents.DotNetBar.ButtonX
    Friend WithEvents Btn_Podzielna2 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents Btn_Podzielna3 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents Btn_UsunPodzial As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents Item_Wyczysc_wszystkie_uzytkiAllKreator As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ButtonItem11 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents Button_EAN13EAN8 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ButtonItem32 As DevComponents.DotNetBar.ButtonItem

    ''' <summary>
    ''' These columns are held as fields so code can reach them by name. Renaming one here also
    ''' requires renaming every reference to it in the rest of the partial class.
    ''' </summary>
    Friend WithEvents lp2_I As DataGridViewTextBoxColumn
    Friend WithEvents Strona_PDF2_I As DataGridViewTextBoxColumn
    Friend WithEvents Nazwa_pliku_Bez_path2_I As DataGridViewTextBoxColumn
    Friend WithEvents Szerokosc_PDF_w_mm2_I As DataGridViewTextBoxColumn
End Class
End Namespace
