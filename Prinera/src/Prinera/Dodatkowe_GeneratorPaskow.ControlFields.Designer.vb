Namespace Prinera
Partial Class Dodatkowe_GeneratorPaskow
    Inherits DevComponents.DotNetBar.Office2007Form

    Friend WithEvents gp_Programowy As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents SecondLayoutPanel As TableLayoutPanel
    Friend WithEvents InfoLabel5 As DevComponents.DotNetBar.LabelX
    Friend WithEvents OpenFileDialogCCS As OpenFileDialog
    Friend WithEvents SaveFileDialogCCS As SaveFileDialog
    Friend WithEvents InfoLabel3 As DevComponents.DotNetBar.LabelX
    Friend WithEvents InfoLabel2 As DevComponents.DotNetBar.LabelX
    Friend WithEvents InfoLabel1 As DevComponents.DotNetBar.LabelX
    Friend WithEvents OkButtonsPanel As TableLayoutPanel
    Friend WithEvents btn_Anuluj As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btn_OK As DevComponents.DotNetBar.ButtonX
    Friend WithEvents nud_PaskiIloscStref As NumericUpDown
    Friend WithEvents nud_PaskiSzerokoscKostki As NumericUpDown
    Friend WithEvents nud_PaskiWysokoscKostki As NumericUpDown
    Friend WithEvents ToolTip As ToolTip
    Friend WithEvents FirstLayoutPanel As TableLayoutPanel
    Friend WithEvents OptionCheckBox9 As CheckBox
    Friend WithEvents OptionCheckBox8 As CheckBox
    Friend WithEvents OptionCheckBox7 As CheckBox
    Friend WithEvents OptionCheckBox12 As CheckBox
    Friend WithEvents OptionCheckBox11 As CheckBox
    Friend WithEvents OptionCheckBox10 As CheckBox
    Friend WithEvents OptionCheckBox3 As CheckBox
    Friend WithEvents OptionCheckBox2 As CheckBox
    Friend WithEvents OptionCheckBox1 As CheckBox
    Friend WithEvents OptionCheckBox6 As CheckBox
    Friend WithEvents OptionCheckBox5 As CheckBox
    Friend WithEvents OptionCheckBox4 As CheckBox
    Friend WithEvents tlp_ParametryPaskadefiniowanego As TableLayoutPanel
    Friend WithEvents SequencePdfDocument As O2S.Components.PDFView4NET.PDFDocument
    Friend WithEvents ContextMenuBar1 As DevComponents.DotNetBar.ContextMenuBar
    Friend WithEvents MenuKoloryKostek As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents BtnKolorKostkiGornej As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents BtnKolorKostkiDolnej As DevComponents.DotNetBar.ButtonItem
    Public WithEvents ViewerSekwencji As O2S.Components.PDFView4NET.PDFPageView
    Friend WithEvents gp_PodgladPaska As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents TableLayoutPanel5 As TableLayoutPanel
    Friend WithEvents sb_PaskiRysujDolne As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents btn_ZapiszPasekDefiniowany As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btn_OtworzPasekDefiniowany As DevComponents.DotNetBar.ButtonX
    Friend WithEvents GroupPanel1 As DevComponents.DotNetBar.Controls.GroupPanel
    Public WithEvents ViewerPaska As O2S.Components.PDFView4NET.PDFPageView
    Friend WithEvents StripPdfDocument As O2S.Components.PDFView4NET.PDFDocument
    Friend WithEvents SaveFileDialogPDF As SaveFileDialog
    Friend WithEvents ZapiszPlikCSS As DevComponents.DotNetBar.CheckBoxItem
End Class
End Namespace
