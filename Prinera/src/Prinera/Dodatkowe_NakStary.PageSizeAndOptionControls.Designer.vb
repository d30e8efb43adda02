Namespace Prinera
Partial Class Dodatkowe_NakStary
    Inherits DevComponents.DotNetBar.Office2007Form

    Friend WithEvents LabelX7 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX8 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX9 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX10 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX14 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX16 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX11 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX15 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX18 As DevComponents.DotNetBar.LabelX
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents ButtonX1 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ButtonX2 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents TableLayoutPanel1 As TableLayoutPanel
    Friend WithEvents SB_SiatkaMM As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents SB_Polacz As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents ChB_Optymalizacja As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents SB_RozmiarStronyDefiniowany As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents TableLayoutPanel2 As TableLayoutPanel
    Friend WithEvents TableLayoutPanel3 As TableLayoutPanel
    Friend WithEvents TableLayoutPanel4 As TableLayoutPanel
    Friend WithEvents GP_WlasneRozmiary As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents NUD_ilosc_stron_NK As DevComponents.Editors.IntegerInput
    Friend WithEvents NUD_szerokosc_strony_NK As DevComponents.Editors.DoubleInput
    Friend WithEvents NUD_wysokosc_strony_NK As DevComponents.Editors.DoubleInput
    Friend WithEvents LabelX17 As DevComponents.DotNetBar.LabelX
    Friend WithEvents TableLayoutPanel6 As TableLayoutPanel
    Friend WithEvents lblIloscStron As DevComponents.DotNetBar.LabelX
    Friend WithEvents TableLayoutPanel13 As TableLayoutPanel
    Friend WithEvents TableLayoutPanel12 As TableLayoutPanel
    Friend WithEvents TableLayoutPanel11 As TableLayoutPanel
    Friend WithEvents CHB_all9 As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents LabelX19 As DevComponents.DotNetBar.LabelX
    Friend WithEvents CHB_all8 As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents CHB_all0 As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents CHB_all7 As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents CHB_all1 As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents CHB_all6 As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents CHB_all2 As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents CHB_all5 As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents CHB_all3 As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents CHB_all4 As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents TableLayoutPanel10 As TableLayoutPanel
    Friend WithEvents II_Zacznij_0 As DevComponents.Editors.IntegerInput
    Friend WithEvents II_Zacznij_1 As DevComponents.Editors.IntegerInput
    Friend WithEvents II_Zacznij_2 As DevComponents.Editors.IntegerInput
    Friend WithEvents II_Zacznij_3 As DevComponents.Editors.IntegerInput
    Friend WithEvents II_Zacznij_4 As DevComponents.Editors.IntegerInput
    Friend WithEvents II_Zacznij_5 As DevComponents.Editors.IntegerInput
    Friend WithEvents II_Zacznij_6 As DevComponents.Editors.IntegerInput
    Friend WithEvents II_Zacznij_7 As DevComponents.Editors.IntegerInput
    Friend WithEvents II_Zacznij_8 As DevComponents.Editors.IntegerInput
    Friend WithEvents II_Zacznij_9 As DevComponents.Editors.IntegerInput
    Friend WithEvents TableLayoutPanel7 As TableLayoutPanel
    Friend WithEvents PageSizeComboBox As DevComponents.DotNetBar.Controls.ComboBoxEx
    Friend WithEvents LandscapeItem As DevComponents.Editors.ComboItem
    Friend WithEvents CustomItem As DevComponents.Editors.ComboItem
    Friend WithEvents PortraitItem As DevComponents.Editors.ComboItem
    Friend WithEvents OrientationComboBox As DevComponents.DotNetBar.Controls.ComboBoxEx
End Class
End Namespace
