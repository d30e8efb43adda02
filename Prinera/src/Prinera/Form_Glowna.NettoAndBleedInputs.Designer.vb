Namespace Prinera
Partial Class Form_Glowna
    Inherits DevComponents.DotNetBar.Office2007RibbonForm

    Friend WithEvents Button_OtworzMyPrinera As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents MenuOznaczenieRodzajuZestawu As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ButtonItem2 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents Button_TrimOryginal As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents Button_TrimOryginal0Spad As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents Button_TrimOryginal3Spad As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents Button_TrimKorekta0Spad As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents Button_TrimKorekta3Spad As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents NUD_VNetto_i As System.Windows.Forms.NumericUpDown
    Friend WithEvents NUD_HNetto_i As System.Windows.Forms.NumericUpDown
    Friend WithEvents NUD_HNetto_m As System.Windows.Forms.NumericUpDown
    Friend WithEvents NUD_VNetto_m As System.Windows.Forms.NumericUpDown
    Friend WithEvents ControlContainerItem21 As DevComponents.DotNetBar.ControlContainerItem
    Friend WithEvents ControlContainerItem22 As DevComponents.DotNetBar.ControlContainerItem
    Friend WithEvents ControlContainerItem5 As DevComponents.DotNetBar.ControlContainerItem
    Friend WithEvents ControlContainerItem8 As DevComponents.DotNetBar.ControlContainerItem
    Friend WithEvents ButtonItem4 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ButtonItem5 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents NUD_UzytkiWiersze As System.Windows.Forms.NumericUpDown
    Friend WithEvents ButtonX_DwustronnyPelnyC As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ControlContainerItem33 As DevComponents.DotNetBar.ControlContainerItem
    Friend WithEvents ButtonX_ZnacznikiCrop As DevComponents.DotNetBar.ButtonX
    Friend WithEvents NUD_Sd_m As System.Windows.Forms.NumericUpDown
    Friend WithEvents NUD_Sg_m As System.Windows.Forms.NumericUpDown
    Friend WithEvents NUD_Sw_m As System.Windows.Forms.NumericUpDown
    Friend WithEvents NUD_Sz_m As System.Windows.Forms.NumericUpDown
    Friend WithEvents ControlContainerItem31 As DevComponents.DotNetBar.ControlContainerItem
    Friend WithEvents ControlContainerItem32 As DevComponents.DotNetBar.ControlContainerItem
    Friend WithEvents ControlContainerItem34 As DevComponents.DotNetBar.ControlContainerItem
    Friend WithEvents ControlContainerItem35 As DevComponents.DotNetBar.ControlContainerItem
    Friend WithEvents NUD_Sl_i As System.Windows.Forms.NumericUpDown
    Friend WithEvents NUD_Sp_i As System.Windows.Forms.NumericUpDown
    Friend WithEvents NUD_Sg_i As System.Windows.Forms.NumericUpDown
    Friend WithEvents NUD_Sd_i As System.Windows.Forms.NumericUpDown
    Friend WithEvents ControlContainerItem17 As DevComponents.DotNetBar.ControlContainerItem
    Friend WithEvents ControlContainerItem30 As DevComponents.DotNetBar.ControlContainerItem
    Friend WithEvents ControlContainerItem36 As DevComponents.DotNetBar.ControlContainerItem
    Friend WithEvents ControlContainerItem37 As DevComponents.DotNetBar.ControlContainerItem
    Friend WithEvents BI_SzytoKlejona4 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents AWSC1 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents AWSC2 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents AWSC3 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents AWSC4 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents btn_PolozenieSkladkiNiekompletnej As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents Item_Wyczysc As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents Item_Umiesc As DevComponents.DotNetBar.ButtonItem
End Class
End Namespace
