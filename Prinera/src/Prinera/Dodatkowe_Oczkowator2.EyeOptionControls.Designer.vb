Namespace Prinera
Partial Class Dodatkowe_Oczkowator2
    Inherits DevComponents.DotNetBar.Office2007Form

    Friend WithEvents nud_SpadDodany As System.Windows.Forms.NumericUpDown
    Friend WithEvents nud_SpadPlik As System.Windows.Forms.NumericUpDown
    Friend WithEvents rb_OczkaUser As System.Windows.Forms.RadioButton
    Friend WithEvents rb_OczkaNaRamceBack As System.Windows.Forms.RadioButton
    Friend WithEvents rb_OczkaNaRamceFront As System.Windows.Forms.RadioButton
    Friend WithEvents GroupPanel4 As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents tlp_PolozenieOczek As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents LabelX4 As DevComponents.DotNetBar.LabelX
    Friend WithEvents ExpandablePanel4 As DevComponents.DotNetBar.ExpandablePanel
    Friend WithEvents TableLayoutPanel8 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel23 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents LabelX5 As DevComponents.DotNetBar.LabelX
    Friend WithEvents nud_StopienPisma As System.Windows.Forms.NumericUpDown
    Friend WithEvents sb_OpisWlasny As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents tb_Opis As System.Windows.Forms.TextBox
    Friend WithEvents sb_Bold As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents TableLayoutPanel20 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents GroupPanel1 As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents TableLayoutPanel24 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents tlp_OdstepSrodkow As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents LabelX6 As DevComponents.DotNetBar.LabelX
    Friend WithEvents nud_OdstepSrodkow As System.Windows.Forms.NumericUpDown
    Friend WithEvents sb_Podwojne As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents GroupPanel3 As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents tlp_WypelnienieDodanego As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents GroupPanel5 As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents tlp_Wycinek As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents NUD_OWL As System.Windows.Forms.NumericUpDown
    Friend WithEvents LabelX10 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX8 As DevComponents.DotNetBar.LabelX
    Friend WithEvents NUD_SWL As System.Windows.Forms.NumericUpDown
    Friend WithEvents sb_WypelnienieWycinkiem As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents ExpandablePanel5 As DevComponents.DotNetBar.ExpandablePanel
    Friend WithEvents TableLayoutPanel9 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents GroupPanel8 As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents LabelX15 As DevComponents.DotNetBar.LabelX
    Friend WithEvents nud_KLewa As System.Windows.Forms.NumericUpDown
    Friend WithEvents tlp_KorektaPI As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents LabelX16 As DevComponents.DotNetBar.LabelX
    Friend WithEvents nud_NrKorektyPI As System.Windows.Forms.NumericUpDown
    Friend WithEvents GroupPanel9 As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents tlp_KorektaPI2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents sb_ZzPrawej As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents nud_ZakladkaLP As System.Windows.Forms.NumericUpDown
    Friend WithEvents GroupPanel11 As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents tlp_KorektaPZ2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents sb_ZDolu As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents nud_ZakladkaGD As System.Windows.Forms.NumericUpDown
    Friend WithEvents GroupPanel12 As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents LabelX20 As DevComponents.DotNetBar.LabelX
    Friend WithEvents nud_KGora As System.Windows.Forms.NumericUpDown
End Class
End Namespace
