Namespace Prinera
Partial Class Dodatkowe_KreatorK
    Inherits DevComponents.DotNetBar.Office2007Form

    Friend WithEvents sb_GlowkaPodKolumnami As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents ButtonItem1 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents TableLayoutPanel14 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents ButtonX_Wczytaj As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ButtonX_Nowy As DevComponents.DotNetBar.ButtonX
    Friend WithEvents OpenFileDialog_GK As System.Windows.Forms.OpenFileDialog
    Friend WithEvents btn_SaveDefault As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents SaveFileDialog_GK As System.Windows.Forms.SaveFileDialog
    Friend WithEvents bi16 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents btn_Bottom As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btn_CenterV As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btn_Top As DevComponents.DotNetBar.ButtonX
    Friend WithEvents LabelX10 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX4 As DevComponents.DotNetBar.LabelX
    Friend WithEvents sb_DniTygodniaKolorKolumn As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents ButtonItem2 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents cb_NameFont As DevComponents.DotNetBar.Controls.ComboBoxEx
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents TableLayoutPanel10 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents tlp_ZoomViewerM As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents btn_PodgladDniRoku As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btn_100 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btn_Plus30 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btn_Minus30 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btn_Fit As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btn_Wys As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btn_Szer As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btn_500 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btn_400 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btn_300 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btn_200 As DevComponents.DotNetBar.ButtonX
End Class
End Namespace
