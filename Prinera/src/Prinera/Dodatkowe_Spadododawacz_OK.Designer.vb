Namespace Prinera
Partial Class Dodatkowe_Spadododawacz_OK
    Inherits DevComponents.DotNetBar.Office2007Form

    Friend WithEvents OpenFileDialog1 As OpenFileDialog
    Friend WithEvents TextBox1 As TextBox
    Friend WithEvents Button_DodajSpady As DevComponents.DotNetBar.ButtonX
    Friend WithEvents GroupPanel1 As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents ButtonX_Otworz As DevComponents.DotNetBar.ButtonX
    Friend WithEvents GroupPanel2 As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents tlp_ZakresStron As TableLayoutPanel
    Friend WithEvents LabelX1 As DevComponents.DotNetBar.LabelX
    Friend WithEvents TextBox_Zakres As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents SB_ZakresStron As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents ChB_Optymalizacja As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents TableLayoutPanel2 As TableLayoutPanel
    Friend WithEvents DropLabelNine As DevComponents.DotNetBar.LabelX
    Friend WithEvents DropLabelEight As DevComponents.DotNetBar.LabelX
    Friend WithEvents DropLabelSeven As DevComponents.DotNetBar.LabelX
    Friend WithEvents DropLabelSix As DevComponents.DotNetBar.LabelX
    Friend WithEvents SB_SpadyNad As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents MainTableLayoutPanel As TableLayoutPanel
    Friend WithEvents SpinnerProgress As DevComponents.DotNetBar.Controls.CircularProgress
    Friend WithEvents TableLayoutPanel6 As TableLayoutPanel
    Friend WithEvents NUD_OWD As NumericUpDown
    Friend WithEvents NUD_OWG As NumericUpDown
    Friend WithEvents NUD_OWL As NumericUpDown
    Friend WithEvents NUD_OWP As NumericUpDown
    Friend WithEvents ThirdExpandablePanel As DevComponents.DotNetBar.ExpandablePanel
    Friend WithEvents TableLayoutPanel7 As TableLayoutPanel
    Friend WithEvents SecondExpandablePanel As DevComponents.DotNetBar.ExpandablePanel
    Friend WithEvents TableLayoutPanel8 As TableLayoutPanel
    Friend WithEvents TableLayoutPanel9 As TableLayoutPanel
    Friend WithEvents NUD_SWD As NumericUpDown
    Friend WithEvents NUD_SWG As NumericUpDown
    Friend WithEvents NUD_SWL As NumericUpDown
    Friend WithEvents NUD_SWP As NumericUpDown
    Friend WithEvents LabelX2 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX3 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX4 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX5 As DevComponents.DotNetBar.LabelX
    Friend WithEvents FirstExpandablePanel As DevComponents.DotNetBar.ExpandablePanel
    Friend WithEvents TableLayoutPanel10 As TableLayoutPanel
    Friend WithEvents TableLayoutPanel11 As TableLayoutPanel
    Friend WithEvents NUD_SpadD As NumericUpDown
    Friend WithEvents NUD_SpadG As NumericUpDown
    Friend WithEvents NUD_SpadL As NumericUpDown
    Friend WithEvents NUD_SpadP As NumericUpDown
    Friend WithEvents LabelX6 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX7 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX8 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX9 As DevComponents.DotNetBar.LabelX
    Friend WithEvents BTB_Anuluj As DevComponents.DotNetBar.ButtonX
    Friend WithEvents TableLayoutPanel1 As TableLayoutPanel
    Friend WithEvents Panel1 As Panel
    Friend WithEvents GP_Viewer As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents Panel2 As Panel
    Friend WithEvents TableLayoutPanel4 As TableLayoutPanel
End Class
End Namespace
