Namespace Prinera
Partial Class Dodatkowe_Oczkowator2
    Inherits DevComponents.DotNetBar.Office2007Form

    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents tlp As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents LabelX11 As DevComponents.DotNetBar.LabelX
    Friend WithEvents nud_Left As System.Windows.Forms.NumericUpDown
    Friend WithEvents LabelX17 As DevComponents.DotNetBar.LabelX
    Friend WithEvents nud_Top As System.Windows.Forms.NumericUpDown
    Friend WithEvents TableLayoutPanel16 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents LabelX7 As DevComponents.DotNetBar.LabelX
    Friend WithEvents nud_GruboscMarkera As System.Windows.Forms.NumericUpDown
    Friend WithEvents dd As DevComponents.DotNetBar.LabelX
    Friend WithEvents nud_SrednicaMarkera As System.Windows.Forms.NumericUpDown
    Friend WithEvents btn_KolorOczko As DevComponents.DotNetBar.ButtonX
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel15 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents GP_Viewer As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents ItemContainer1 As DevComponents.DotNetBar.ItemContainer
    Friend WithEvents ButtonX_Otworz As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ItemContainer2 As DevComponents.DotNetBar.ItemContainer
    Friend WithEvents LabelX9 As DevComponents.DotNetBar.LabelX
    Friend WithEvents nud_Bottom As System.Windows.Forms.NumericUpDown
    Friend WithEvents LabelX14 As DevComponents.DotNetBar.LabelX
    Friend WithEvents TableLayoutPanel14 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel3 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents btn_KolorRamki As DevComponents.DotNetBar.ButtonX
    Friend WithEvents TableLayoutPanel5 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents LabelX22 As DevComponents.DotNetBar.LabelX
    Friend WithEvents TableLayoutPanel13 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents tlp_OdsuniecieOczka As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents nud_Odsuniecie As System.Windows.Forms.NumericUpDown
    Friend WithEvents btn_KolorKontur As DevComponents.DotNetBar.ButtonX
    Friend WithEvents sb_SrodekOczka As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents sb_RamkaNetto As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents sb_RamkaBrutto As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents TableLayoutPanel17 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel19 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents ExpandablePanel2 As DevComponents.DotNetBar.ExpandablePanel
    Friend WithEvents ExpandablePanel3 As DevComponents.DotNetBar.ExpandablePanel
    Friend WithEvents ExpandablePanel1 As DevComponents.DotNetBar.ExpandablePanel
    Friend WithEvents TableLayoutPanel22 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents sb_KolorOczka As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents TableLayoutPanel21 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents nud_Filepage As System.Windows.Forms.NumericUpDown
    Friend WithEvents LabelX2 As DevComponents.DotNetBar.LabelX
    Friend WithEvents nud_Right As System.Windows.Forms.NumericUpDown
    Friend WithEvents LabelX3 As DevComponents.DotNetBar.LabelX
    Friend WithEvents TableLayoutPanel11 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel7 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents ButtonX_Zapisz As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ButtonX_Wykonaj As DevComponents.DotNetBar.ButtonX
    Friend WithEvents GP_PDF As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents GroupPanel6 As DevComponents.DotNetBar.Controls.GroupPanel
End Class
End Namespace
