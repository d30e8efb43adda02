Namespace Prinera
Partial Class Dodatkowe_Nakladacz
    Inherits DevComponents.DotNetBar.Office2007Form

    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents LabelX4a As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX5a As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX2a As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX3a As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX7a As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX6a As DevComponents.DotNetBar.LabelX
    Friend WithEvents Label_S0 As DevComponents.DotNetBar.LabelX
    Friend WithEvents Button_K0 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents Button_OtworzNakladane As DevComponents.DotNetBar.ButtonX
    Friend WithEvents GroupPanel1 As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents LabelX12 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX13 As DevComponents.DotNetBar.LabelX
    Friend WithEvents ButtonX_Wykonaj As DevComponents.DotNetBar.ButtonX
    Friend WithEvents LabelX18 As DevComponents.DotNetBar.LabelX
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents ButtonX1 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ButtonX2 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents SB_Polacz As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents SB_RozmiarStronyDefiniowany As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents GP_WlasneRozmiary As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents TableLayoutPanel12 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents tlp_Wezel As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents tlp_ZakresStron As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents NodeCoordinatesLayoutPanel As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel14 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents RootLayoutPanel As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents ProgressIndicator As DevComponents.DotNetBar.Controls.CircularProgress
    Friend WithEvents Button_E0 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents gp_ZakresStron As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents NodeCoordinatesGroupPanel As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents GroupPanel4 As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents gp_Wezel As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents gp_NazwaNakladany As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents FileLayoutPanel As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel5 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents rmPlik As DevComponents.DotNetBar.RadialMenu
    Friend WithEvents item1 As DevComponents.DotNetBar.RadialMenuItem
    Friend WithEvents item2 As DevComponents.DotNetBar.RadialMenuItem
    Friend WithEvents item3 As DevComponents.DotNetBar.RadialMenuItem
    Friend WithEvents item4 As DevComponents.DotNetBar.RadialMenuItem
    Friend WithEvents item5 As DevComponents.DotNetBar.RadialMenuItem
    Friend WithEvents item6 As DevComponents.DotNetBar.RadialMenuItem
    Friend WithEvents item7 As DevComponents.DotNetBar.RadialMenuItem
    Friend WithEvents item8 As DevComponents.DotNetBar.RadialMenuItem
    Friend WithEvents OptionsGroupPanel As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents LabelX19 As DevComponents.DotNetBar.LabelX
    Friend WithEvents ApplyToAllSwitch As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents OptionsLayoutPanel As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents LabelX8a As DevComponents.DotNetBar.LabelX
    Friend WithEvents GroupPanel8 As DevComponents.DotNetBar.Controls.GroupPanel
End Class
End Namespace
