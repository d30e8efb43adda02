Namespace Prinera
Partial Class Dodatkowe_Wypelniacz
    Inherits DevComponents.DotNetBar.Office2007Form

    Friend WithEvents nud_Filepage5 As NumericUpDown
    Friend WithEvents nud_Filepage1 As NumericUpDown
    Friend WithEvents nud_Filepage2 As NumericUpDown
    Friend WithEvents nud_Filepage3 As NumericUpDown
    Friend WithEvents nud_Filepage4 As NumericUpDown
    Friend WithEvents TableLayoutPanel1 As TableLayoutPanel
    Friend WithEvents LabelX2 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX3 As DevComponents.DotNetBar.LabelX
    Friend WithEvents lbl_FileName0 As DevComponents.DotNetBar.LabelX
    Friend WithEvents nud_Filepage0 As NumericUpDown
    Friend WithEvents btn_ReloadFile5 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btn_ReloadFile1 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btn_ReloadFile2 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btn_ReloadFile3 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btn_ReloadFile4 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents OpenFileDialog1 As OpenFileDialog
    Friend WithEvents SaveFileDialog1 As SaveFileDialog
    Friend WithEvents LabelX6 As DevComponents.DotNetBar.LabelX
    Friend WithEvents TableLayoutPanel6 As TableLayoutPanel
    Friend WithEvents lbl_Actual As DevComponents.DotNetBar.LabelX
    Friend WithEvents lbl_LLY As DevComponents.DotNetBar.LabelX
    Friend WithEvents lbl_LLX As DevComponents.DotNetBar.LabelX
    Friend WithEvents lbl_URX As DevComponents.DotNetBar.LabelX
    Friend WithEvents lbl_URY As DevComponents.DotNetBar.LabelX
    Friend WithEvents btn_OpenFile0 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents RadialMenu1 As DevComponents.DotNetBar.RadialMenu
    Friend WithEvents RadialItem0Of5 As DevComponents.DotNetBar.RadialMenuItem
    Friend WithEvents RadialItem90Of5 As DevComponents.DotNetBar.RadialMenuItem
    Friend WithEvents RadialItem180Of5 As DevComponents.DotNetBar.RadialMenuItem
    Friend WithEvents RadialItem270Of5 As DevComponents.DotNetBar.RadialMenuItem
    Friend WithEvents RadialMenu2 As DevComponents.DotNetBar.RadialMenu
    Friend WithEvents RadialMenu3 As DevComponents.DotNetBar.RadialMenu
    Friend WithEvents RadialMenu4 As DevComponents.DotNetBar.RadialMenu
    Friend WithEvents RadialMenu5 As DevComponents.DotNetBar.RadialMenu
    Friend WithEvents RadialItem0Of1 As DevComponents.DotNetBar.RadialMenuItem
    Friend WithEvents RadialItem90Of1 As DevComponents.DotNetBar.RadialMenuItem
    Friend WithEvents RadialItem180Of1 As DevComponents.DotNetBar.RadialMenuItem
    Friend WithEvents RadialItem270Of1 As DevComponents.DotNetBar.RadialMenuItem
    Friend WithEvents RadialItem0Of2 As DevComponents.DotNetBar.RadialMenuItem
    Friend WithEvents RadialItem90Of2 As DevComponents.DotNetBar.RadialMenuItem
    Friend WithEvents RadialItem180Of2 As DevComponents.DotNetBar.RadialMenuItem
    Friend WithEvents RadialItem270Of2 As DevComponents.DotNetBar.RadialMenuItem
    Friend WithEvents RadialItem0Of3 As DevComponents.DotNetBar.RadialMenuItem
    Friend WithEvents RadialItem90Of3 As DevComponents.DotNetBar.RadialMenuItem
    Friend WithEvents RadialItem180Of3 As DevComponents.DotNetBar.RadialMenuItem
    Friend WithEvents RadialItem270Of3 As DevComponents.DotNetBar.RadialMenuItem
End Class
End Namespace
