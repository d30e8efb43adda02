Namespace Prinera
Partial Class Form_Glowna
    Inherits DevComponents.DotNetBar.Office2007RibbonForm

    Friend WithEvents sb_RozmiarPlyty As DevComponents.DotNetBar.ButtonX
    Friend WithEvents GB_CyfraI As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents exp_PrzesunieciePolaZadruku_I As DevComponents.DotNetBar.ExpandablePanel
    Friend WithEvents TLP_Przesuniecie As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents tlp_OstatniaScinka_I As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents btn_Centrowanie As DevComponents.DotNetBar.ButtonX
    Friend WithEvents sb_OstatniaScinka As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents nud_OstatniaScinka As System.Windows.Forms.NumericUpDown
    Friend WithEvents sb_OsiePapieru As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents InfoLabel As DevComponents.DotNetBar.LabelX
    Friend WithEvents TLP_P_NP As System.Windows.Forms.TableLayoutPanel

    Friend WithEvents GP_PrzesuniecieNieparzystej_I As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents TLP_PrzesuniecieNieparzystej_I As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents MarginLabel As DevComponents.DotNetBar.LabelX
    Friend WithEvents OffsetLabel As DevComponents.DotNetBar.LabelX
    Friend WithEvents DI_X_Nieparzysta As System.Windows.Forms.NumericUpDown
    Friend WithEvents DI_Y_Nieparzysta As System.Windows.Forms.NumericUpDown
    Friend WithEvents TableLayoutPanel17 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents KeyPoint As DevComponents.DotNetBar.RadialMenu
    Friend WithEvents GP_PrzesuniecieParzystej_I As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents TLP_PrzesuniecieParzystej_I As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents ShiftLabel As DevComponents.DotNetBar.LabelX
    Friend WithEvents ShiftValueLabel As DevComponents.DotNetBar.LabelX
    Friend WithEvents DI_X_Parzysta As System.Windows.Forms.NumericUpDown
    Friend WithEvents DI_Y_Parzysta As System.Windows.Forms.NumericUpDown
    Friend WithEvents TableLayoutPanel20 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TLP_PZPapier_I As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TLP_PapierCyfra_I As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents NUD_RPapieru_Wys_Cyfra As System.Windows.Forms.NumericUpDown
    Friend WithEvents CB_papier_cyfra As DevComponents.DotNetBar.Controls.ComboBoxEx
    Friend WithEvents NUD_RPapieru_Szer_Cyfra As System.Windows.Forms.NumericUpDown
    Friend WithEvents PaperLabel2 As DevComponents.DotNetBar.LabelX
    Friend WithEvents ButtonX_Zamiana As DevComponents.DotNetBar.ButtonX
    Friend WithEvents TemplateLabel As DevComponents.DotNetBar.LabelX
    Friend WithEvents CutLabel As DevComponents.DotNetBar.LabelX
    Friend WithEvents SB_DodajMakieteCyfra As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents TLP_Makieta As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents CB_template_cyfra As DevComponents.DotNetBar.Controls.ComboBoxEx
    Friend WithEvents RB_MakietaCyfraNajwyzej As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents ChB_Cyfra_DodajParzysta As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents SB_PZ_CyfraPapier As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents RB_TrybOffsetowy As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents ItemContainer_RP As DevComponents.DotNetBar.ItemContainer
    Friend WithEvents ItemContainer14 As DevComponents.DotNetBar.ItemContainer
    Friend WithEvents LabelItem7 As DevComponents.DotNetBar.LabelItem
    Friend WithEvents NUD_KorektaRozmiaruPlyty As DevComponents.DotNetBar.ComboBoxItem
    Friend WithEvents DefaultComboItem As DevComponents.Editors.ComboItem
    Friend WithEvents ComboItem11 As DevComponents.Editors.ComboItem
    Friend WithEvents ComboItem10 As DevComponents.Editors.ComboItem
    Friend WithEvents ComboItem9 As DevComponents.Editors.ComboItem
    Friend WithEvents ComboItem8 As DevComponents.Editors.ComboItem
End Class
End Namespace
