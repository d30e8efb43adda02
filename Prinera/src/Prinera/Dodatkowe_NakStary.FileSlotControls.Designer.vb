Namespace Prinera
Partial Class Dodatkowe_NakStary
    Inherits DevComponents.DotNetBar.Office2007Form

    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents ProgressBar_Postep As DevComponents.DotNetBar.Controls.ProgressBarX
    Friend WithEvents LabelX4a As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX5a As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX2a As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX3a As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX7a As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX6a As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX8a As DevComponents.DotNetBar.LabelX
    Friend WithEvents ramka1 As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents Label_S0 As DevComponents.DotNetBar.LabelX
    Friend WithEvents Button_K0 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents Button_O0 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents Label_S9 As DevComponents.DotNetBar.LabelX
    Friend WithEvents Button_K9 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents Button_O9 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents Label_S8 As DevComponents.DotNetBar.LabelX
    Friend WithEvents Button_K8 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents Button_O8 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents Label_S7 As DevComponents.DotNetBar.LabelX
    Friend WithEvents Button_K7 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents Button_O7 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents Label_S6 As DevComponents.DotNetBar.LabelX
    Friend WithEvents Button_K6 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents Button_O6 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents Label_S5 As DevComponents.DotNetBar.LabelX
    Friend WithEvents Button_K5 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents Button_O5 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents Label_S4 As DevComponents.DotNetBar.LabelX
    Friend WithEvents Button_K4 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents Button_O4 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents Label_S3 As DevComponents.DotNetBar.LabelX
    Friend WithEvents Button_K3 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents Button_O3 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents Label_S2 As DevComponents.DotNetBar.LabelX
    Friend WithEvents Button_K2 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents Button_O2 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents Label_S1 As DevComponents.DotNetBar.LabelX
    Friend WithEvents Button_K1 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents Button_O1 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents GroupPanel1 As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents LabelX12 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX13 As DevComponents.DotNetBar.LabelX
    Friend WithEvents ButtonX_Wykonaj As DevComponents.DotNetBar.ButtonX
    Friend WithEvents LabelX1 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX2 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX3 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX4 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX5 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX6 As DevComponents.DotNetBar.LabelX
End Class
End Namespace
