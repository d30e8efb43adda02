Namespace Prinera
Partial Class Dodatkowe_Autoobliczanie
    Inherits DevComponents.DotNetBar.Office2007Form

    Friend WithEvents NUD_IloscArkuszy As System.Windows.Forms.NumericUpDown
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents LabelX3 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX2 As DevComponents.DotNetBar.LabelX
    Friend WithEvents NUD_CenaArkusza As System.Windows.Forms.NumericUpDown
    Friend WithEvents Btn_Zapisz As DevComponents.DotNetBar.ButtonX
    Friend WithEvents LabelX4 As DevComponents.DotNetBar.LabelX
    Friend WithEvents Bar1 As DevComponents.DotNetBar.Bar
    Friend WithEvents LabelStatus As DevComponents.DotNetBar.LabelItem
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents NUD_CenaNarzadu As System.Windows.Forms.NumericUpDown
    Friend WithEvents TableLayoutPanel7 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents TableLayoutPanel10 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents LabelX1 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelItem2 As DevComponents.DotNetBar.LabelItem
    Friend WithEvents ContextMenuBar1 As DevComponents.DotNetBar.ContextMenuBar
    Friend WithEvents MenuPK As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents WstawWiersz As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents UsunWiersz As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents GroupPanel2 As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents GroupPanel3 As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents GroupPanel4 As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents lblDiag1 As DevComponents.DotNetBar.LabelItem
    Friend WithEvents lblDiag2 As DevComponents.DotNetBar.LabelItem
    Friend WithEvents Btn_Oblicz As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ch_RozkladNonFull As System.Windows.Forms.CheckBox
    Friend WithEvents TableLayoutPanel3 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TLP_PokazujRozklad As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel11 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents nud_IloscProb As System.Windows.Forms.NumericUpDown
    Friend WithEvents chb_NWD As System.Windows.Forms.CheckBox
    Friend WithEvents DGWX As System.Windows.Forms.DataGridView
    Friend WithEvents DGWKoszt As System.Windows.Forms.DataGridView
    Friend WithEvents Koszt As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents LabelX5 As DevComponents.DotNetBar.LabelX
    Friend WithEvents nud_Uzytki As System.Windows.Forms.NumericUpDown
    Friend WithEvents Nazwa As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Info As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents NakladDocelowy As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
End Namespace
