Namespace Prinera
Partial Class Form_Opcje
    Inherits DevComponents.DotNetBar.Office2007Form

    Friend WithEvents ValueSpinnerPrimary As Windows.Forms.NumericUpDown
    Friend WithEvents ValueSpinnerSecondary As Windows.Forms.NumericUpDown
    Friend WithEvents TableLayoutPanel34 As Windows.Forms.TableLayoutPanel
    Friend WithEvents sb_RysujSrodek12 As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents LabelX9 As DevComponents.DotNetBar.LabelX
    Friend WithEvents SB_UmiescMakiety As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents SB_fraza2 As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents LabelX13 As DevComponents.DotNetBar.LabelX
    Friend WithEvents ButtonX_RozmiaryPodstawoweKreator As DevComponents.DotNetBar.ButtonX
    Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewCheckBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewCheckBoxColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Nazwa As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Szerokosc As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Wysokosc As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Offsetowy As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents Cyfrowy As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents GroupPanel18 As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents TableLayoutPanel39 As Windows.Forms.TableLayoutPanel
    Friend WithEvents Nud_BruttoLineSize As System.Windows.Forms.NumericUpDown
    Friend WithEvents Btn_KolorBruttoLine As DevComponents.DotNetBar.ButtonX
    Friend WithEvents SB_BruttoLineStyle As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents GroupPanel14 As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents TableLayoutPanel35 As Windows.Forms.TableLayoutPanel
    Friend WithEvents Btn_KolorNettoLine As DevComponents.DotNetBar.ButtonX
    Friend WithEvents SB_NettoLineStyle As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents Nud_NettoLineSize As System.Windows.Forms.NumericUpDown
    Friend WithEvents GroupPanel15 As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents TableLayoutPanel36 As Windows.Forms.TableLayoutPanel
    Friend WithEvents Btn_KolorMargLine As DevComponents.DotNetBar.ButtonX
    Friend WithEvents SB_MargLineStyle As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents Nud_MargLineSize As System.Windows.Forms.NumericUpDown
    Friend WithEvents GroupPanel16 As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents TableLayoutPanel37 As Windows.Forms.TableLayoutPanel
    Friend WithEvents Btn_KolorTekst As DevComponents.DotNetBar.ButtonX
    Friend WithEvents SB_RysujBruttoLine As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents Nud_TekstSize As System.Windows.Forms.NumericUpDown
    Friend WithEvents SB_RysujNr As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents SB_RysujKod As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents SB_RysujMargLine As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents SB_RysujNettoLine As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents Btn_KolorKonturLine As DevComponents.DotNetBar.ButtonX
    Friend WithEvents Nud_KonturLineSize As System.Windows.Forms.NumericUpDown
    Friend WithEvents LabelX17 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX16 As DevComponents.DotNetBar.LabelX
    Friend WithEvents Nud_Margines As System.Windows.Forms.NumericUpDown
    Friend WithEvents LabelX18 As DevComponents.DotNetBar.LabelX
    Friend WithEvents SB_RysujRamkeZNazwa As DevComponents.DotNetBar.Controls.SwitchButton
End Class
End Namespace
