Namespace Prinera
    Partial Class Form_Glowna
        Inherits DevComponents.DotNetBar.Office2007RibbonForm

        Friend WithEvents sb_DodajSummary As DevComponents.DotNetBar.Controls.SwitchButton
        Friend WithEvents ButtonX_LaczeniePlikow As DevComponents.DotNetBar.ButtonX
        Friend WithEvents ChB_Optymalizacja As DevComponents.DotNetBar.Controls.SwitchButton
        Friend WithEvents GroupPanel3 As DevComponents.DotNetBar.Controls.GroupPanel
        Friend WithEvents TableLayoutPanel34 As System.Windows.Forms.TableLayoutPanel
        Friend WithEvents ChB_OtworzOstatniPlik As DevComponents.DotNetBar.Controls.SwitchButton
        Friend WithEvents ChB_OtworzOstatniFolder As DevComponents.DotNetBar.Controls.SwitchButton
        Friend WithEvents sb_PrzetworzPloterownica As DevComponents.DotNetBar.Controls.SwitchButton
        Friend WithEvents Tlp_GenerujPlikiPogladowe As System.Windows.Forms.TableLayoutPanel
        Friend WithEvents ChB_GenerujPrevJpg As DevComponents.DotNetBar.Controls.SwitchButton
        Friend WithEvents cb_GenerujPrevPpi As System.Windows.Forms.ComboBox
        Friend WithEvents SB_DodajTrimBox As DevComponents.DotNetBar.Controls.SwitchButton
        Friend WithEvents SB_Perfector As DevComponents.DotNetBar.Controls.SwitchButton
        Friend WithEvents TableLayoutPanel7 As System.Windows.Forms.TableLayoutPanel
        Friend WithEvents ButtonItem3 As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents ButtonItem25 As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents SuperTabControl1 As DevComponents.DotNetBar.SuperTabControl
        Friend WithEvents CMD_PrzypiszSzablon As DevComponents.DotNetBar.Command
        Friend WithEvents ButtonItem_NowaImpozycja2 As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents Button_WczytajPDF3 As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents ButtonItem_WczytajUstawienia2 As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents ButtonItem_ZapiszUstawienia2 As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents ButtonItem_ZapiszUstawieniaJako2 As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents ButtonItem_ZamknijProgram2 As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents SuperTabControlPanel2 As DevComponents.DotNetBar.SuperTabControlPanel
        Friend WithEvents SuperTabItem_Komunikaty As DevComponents.DotNetBar.SuperTabItem
        Friend WithEvents ToolTipOne As System.Windows.Forms.ToolTip
        Friend WithEvents TableLayoutPanel32 As System.Windows.Forms.TableLayoutPanel
        Friend WithEvents LabelX4 As DevComponents.DotNetBar.LabelX
        Friend WithEvents TxT_Komunikaty As DevComponents.DotNetBar.Controls.TextBoxX
        Friend WithEvents CMD_OtworzSzablon As DevComponents.DotNetBar.Command
        Friend WithEvents Button_EAN13_v2 As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents CMD_ButtonX_2 As DevComponents.DotNetBar.Command
        Friend WithEvents CMD_ButtonX_4 As DevComponents.DotNetBar.Command
        Friend WithEvents CMD_ButtonX_8 As DevComponents.DotNetBar.Command
        Friend WithEvents CMD_ButtonX_12 As DevComponents.DotNetBar.Command
        Friend WithEvents CMD_ButtonX_16 As DevComponents.DotNetBar.Command
        Friend WithEvents CMD_BI_KlejonaAOA As DevComponents.DotNetBar.Command
        Friend WithEvents CMD_BI_ZeszytowaAWA As DevComponents.DotNetBar.Command
        Friend WithEvents CMD_BI_SzytoKlejona As DevComponents.DotNetBar.Command
        Friend WithEvents CMD_BI_KlejonaANA As DevComponents.DotNetBar.Command
        Friend WithEvents CMD_BI_StronyPowielone As DevComponents.DotNetBar.Command
        Friend WithEvents CMD_BI_KartkiPowieloneK As DevComponents.DotNetBar.Command
        Friend WithEvents CMD_BI_ZeszytowaANA As DevComponents.DotNetBar.Command
        Friend WithEvents CMD_BI_4Powielone As DevComponents.DotNetBar.Command

    End Class
End Namespace
