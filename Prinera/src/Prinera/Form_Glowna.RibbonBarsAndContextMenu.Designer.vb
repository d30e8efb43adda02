Namespace Prinera
Partial Class Form_Glowna
    Inherits DevComponents.DotNetBar.Office2007RibbonForm

    Friend WithEvents RibbonBar1 As DevComponents.DotNetBar.RibbonBar
    Friend WithEvents ButtonX_2 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ButtonX_4 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ButtonX_8 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ButtonX_12 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ButtonX_16 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ButtonX_ZapiszDomyslnySchematFalcowania As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ItemContainer18 As DevComponents.DotNetBar.ItemContainer
    Friend WithEvents ItemContainer20 As DevComponents.DotNetBar.ItemContainer
    Friend WithEvents ControlContainerItem20 As DevComponents.DotNetBar.ControlContainerItem
    Friend WithEvents ControlContainerItem23 As DevComponents.DotNetBar.ControlContainerItem
    Friend WithEvents ControlContainerItem24 As DevComponents.DotNetBar.ControlContainerItem
    Friend WithEvents ControlContainerItem25 As DevComponents.DotNetBar.ControlContainerItem
    Friend WithEvents ControlContainerItem26 As DevComponents.DotNetBar.ControlContainerItem
    Friend WithEvents ItemContainer30 As DevComponents.DotNetBar.ItemContainer
    Friend WithEvents LabelItem6 As DevComponents.DotNetBar.LabelItem
    Friend WithEvents ControlContainerItem28 As DevComponents.DotNetBar.ControlContainerItem
    Friend WithEvents RibbonBar6 As DevComponents.DotNetBar.RibbonBar
    Friend WithEvents ItemContainer31 As DevComponents.DotNetBar.ItemContainer
    Friend WithEvents RibbonBar9 As DevComponents.DotNetBar.RibbonBar
    Friend WithEvents ItemContainer32 As DevComponents.DotNetBar.ItemContainer
    Friend WithEvents ItemContainer33 As DevComponents.DotNetBar.ItemContainer
    Friend WithEvents LabelItem2 As DevComponents.DotNetBar.LabelItem
    Friend WithEvents ItemContainer34 As DevComponents.DotNetBar.ItemContainer
    Friend WithEvents LabelItem10 As DevComponents.DotNetBar.LabelItem
    Friend WithEvents ButtonX_ZnacznikiRedukcja As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ButtonX_ZnacznikiSygnaturaG As DevComponents.DotNetBar.ButtonX
    Friend WithEvents DataGridView_Obroty_M As System.Windows.Forms.DataGridView
    Friend WithEvents RibbonBar_Uzytek_m As DevComponents.DotNetBar.RibbonBar
    Friend WithEvents ItemContainer17 As DevComponents.DotNetBar.ItemContainer
    Friend WithEvents ItemContainer28 As DevComponents.DotNetBar.ItemContainer
    Friend WithEvents LabelItem11 As DevComponents.DotNetBar.LabelItem
    Friend WithEvents ItemContainer29 As DevComponents.DotNetBar.ItemContainer
    Friend WithEvents LabelItem12 As DevComponents.DotNetBar.LabelItem
    Friend WithEvents DataGridView_Skladka_M As System.Windows.Forms.DataGridView
    Friend WithEvents ContextMenuBar1 As DevComponents.DotNetBar.ContextMenuBar
    Friend WithEvents MenuPK_TabelaStron As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents KorygujToolStripMenuItem As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents Item_EdytujWiersz As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents Item_ZamienPlik As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents Ustaw_parametry_uzytka As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents Item_Wstaw As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents Item_Zaznacz As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents Item_OdwrocZaznaczenie As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents Item_ZaznaczNieujete As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents Item_ZaznaczUjete As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents Iten_ZaznaczParzyste As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents Item_ZaznaczNieparzyste As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents Item_ZaznaczWszystko As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents Item_WierszPrzed As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents Item_WyczyscWiersz As DevComponents.DotNetBar.ButtonItem
End Class
End Namespace
