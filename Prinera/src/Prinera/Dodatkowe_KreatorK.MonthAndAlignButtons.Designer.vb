Namespace Prinera
Partial Class Dodatkowe_KreatorK
    Inherits DevComponents.DotNetBar.Office2007Form

    Friend WithEvents ScaleItem1 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ScaleItem2 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ScaleItem3 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ScaleItem4 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ScaleItem5 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ScaleItem6 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ScaleItem7 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ScaleItem8 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ScaleItem9 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents GP_Powiekszenie As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents TableLayoutPanel6 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel9 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents ScaleButton12 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ScaleButton11 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ScaleButton10 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ScaleButton9 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ScaleButton8 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ScaleButton7 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ScaleButton6 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ScaleButton5 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ScaleButton4 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ScaleButton3 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ScaleButton2 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ScaleButton1 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btn_Right As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btn_CenterH As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btn_Left As DevComponents.DotNetBar.ButtonX
    Friend WithEvents PresetItem11 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents PresetItem14 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents PresetItem12 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents PresetItem15 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents OptionItem5 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents OptionItem6 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ExpandablePanel5 As DevComponents.DotNetBar.ExpandablePanel
    Friend WithEvents TableLayoutPanel12 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents sb_DodajSpad As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents tlp_Spad As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents LabelX2 As DevComponents.DotNetBar.LabelX
    Friend WithEvents nud_Spad As System.Windows.Forms.NumericUpDown
    Friend WithEvents LabelX11 As DevComponents.DotNetBar.LabelX
    Friend WithEvents sb_ImieninyKolorDnia As DevComponents.DotNetBar.Controls.SwitchButton
End Class
End Namespace
