Namespace Prinera
Partial Class Form_Opcje
    Inherits DevComponents.DotNetBar.Office2007Form

    Friend WithEvents ButtonX_UsunPlyty As DevComponents.DotNetBar.ButtonX
    Friend WithEvents TableLayoutPanel25 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents GroupPanel7 As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents tlp2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents btn_Anuluj As DevComponents.DotNetBar.ButtonX
    Friend WithEvents GroupPanel5 As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents ButtonOK2 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents GroupPanel6 As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents TableLayoutPanel26 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents ChB_PdfVersion_13 As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents ChB_PdfVersion_14 As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents ChB_PdfVersion_15 As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents ChB_PdfVersion_16 As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents TableLayoutPanel27 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents LabelX15 As DevComponents.DotNetBar.LabelX
    Friend WithEvents NUD_Odstep12 As NumericUpDown
    Friend WithEvents ZnacznikiCieciaGrubosc As NumericUpDown
    Friend WithEvents ZnacznikiCieciaOdleglosc As NumericUpDown
    Friend WithEvents NUD_RoznicaRozmiarow As NumericUpDown
    Friend WithEvents SB_Ukryj As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents LabelX12 As DevComponents.DotNetBar.LabelX
    Friend WithEvents SB_Wierszami As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents LabelX3 As DevComponents.DotNetBar.LabelX
    Friend WithEvents GroupPanel8 As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents TableLayoutPanel28 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents GroupPanel9 As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents TableLayoutPanel30 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents sb_ZMB_N_13 As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents GroupPanel10 As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents TableLayoutPanel31 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents chb_ZMP_N_LR As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents chb_ZMP_N_L As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents chb_ZMP_N_R As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents chb_ZMP_N_X As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents GroupPanel11 As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents TableLayoutPanel29 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents GroupPanel13 As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents TableLayoutPanel33 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents sb_ZMB_P_SYM As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents GroupPanel12 As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents TableLayoutPanel32 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents chb_ZMP_P_LR As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents chb_ZMP_P_L As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents chb_ZMP_P_R As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents chb_ZMP_P_X As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents ContextMenuBar1 As DevComponents.DotNetBar.ContextMenuBar
    Friend WithEvents SuwakNieparzysty As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents SliderNieparzysty As DevComponents.DotNetBar.SliderItem
    Friend WithEvents SuwakParzysty As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents SliderParzysty As DevComponents.DotNetBar.SliderItem
    Friend WithEvents LabelX6 As DevComponents.DotNetBar.LabelX
End Class
End Namespace
