Namespace Prinera
Partial Class Znaczniki_Paski
    Inherits DevComponents.DotNetBar.Office2007Form

    Friend WithEvents PositionLayoutPanel As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents MarginLayoutPanel As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents StripeOptionsGroup As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents SizeGroupPanel As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents AlignGroupPanel As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents ColorLayoutPanel As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents GapLayoutPanel As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents ButtonLayoutPanel As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents SizeLabel As DevComponents.DotNetBar.LabelX
    Friend WithEvents WidthLabel As DevComponents.DotNetBar.LabelX
    Friend WithEvents btn_WczytajPasek As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btn_ZapiszPasek As DevComponents.DotNetBar.ButtonX
    Friend WithEvents gp_Programowy As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents gp_PZewnetrzny As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents OpenFileDialogPaski As System.Windows.Forms.OpenFileDialog
    Friend WithEvents SaveFileDialogPaski As System.Windows.Forms.SaveFileDialog


    Friend WithEvents OptionCheckBox4 As Windows.Forms.CheckBox
    Friend WithEvents OptionCheckBox9 As Windows.Forms.CheckBox
    Friend WithEvents OptionCheckBox8 As Windows.Forms.CheckBox
    Friend WithEvents OptionCheckBox7 As Windows.Forms.CheckBox
    Friend WithEvents OptionCheckBox12 As Windows.Forms.CheckBox
    Friend WithEvents OptionCheckBox11 As Windows.Forms.CheckBox
    Friend WithEvents OptionCheckBox10 As Windows.Forms.CheckBox
    Friend WithEvents OptionCheckBox3 As Windows.Forms.CheckBox
    Friend WithEvents OptionCheckBox2 As Windows.Forms.CheckBox
    Friend WithEvents OptionCheckBox1 As Windows.Forms.CheckBox
    Friend WithEvents OptionCheckBox6 As Windows.Forms.CheckBox
    Friend WithEvents OptionCheckBox5 As Windows.Forms.CheckBox
    Friend WithEvents sb_PaskiZewnetrzne As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents SB_PasekNaDole As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents SB_PaseknaWycince As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents SB_PasekNaGorze As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents ShiftLabel As DevComponents.DotNetBar.LabelX
    Friend WithEvents OffsetLabel As DevComponents.DotNetBar.LabelX
    Friend WithEvents HeightLabel As DevComponents.DotNetBar.LabelX
    Friend WithEvents TitleLabel As DevComponents.DotNetBar.LabelX
    Friend WithEvents UnitLabel As DevComponents.DotNetBar.LabelX
    Friend WithEvents ListBox1 As DevComponents.DotNetBar.Controls.ComboBoxEx
    Friend WithEvents SB_Wycentrowany As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents PreviewLayoutPanel As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents PrintLayoutPanel As System.Windows.Forms.TableLayoutPanel
End Class
End Namespace
