Namespace Prinera
Partial Class Dodatkowe_Renumerator
    Inherits DevComponents.DotNetBar.Office2007Form

    Friend WithEvents PdfDocument1 As O2S.Components.PDFView4NET.PDFDocument
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents TableLayoutPanel13 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel7 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents ButtonX_Wykonaj As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ItemContainer1 As DevComponents.DotNetBar.ItemContainer
    Friend WithEvents ButtonX_Otworz As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ItemContainer2 As DevComponents.DotNetBar.ItemContainer
    Friend WithEvents gp_Podglad As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents TableLayoutPanel10 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents LabelX1 As DevComponents.DotNetBar.LabelX
    Friend WithEvents nud_Filepage As System.Windows.Forms.NumericUpDown
    Friend WithEvents Viewer As O2S.Components.PDFView4NET.PDFPageView
    Friend WithEvents tlp_ZoomViewer As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents btn_Lupka As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btn_WorkMode As DevComponents.DotNetBar.ButtonX
    Friend WithEvents Button_PodgladTrue As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btn_SIATKA As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btn_Zoom100 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btn_Zoom30 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btn_ZoomM30 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btn_ViewerFit As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btn_ViewerWysokosc As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btn_ViewerSzerokosc As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ChB_Optymalizacja As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents TableLayoutPanel4 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents PanelEx1 As DevComponents.DotNetBar.PanelEx
    Friend WithEvents PanelEx2 As DevComponents.DotNetBar.PanelEx
    Friend WithEvents SB_tabRT As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents SB_tabPM As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents EP_RT As DevComponents.DotNetBar.ExpandablePanel
    Friend WithEvents TLP_RTNP As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents ButtonX_KolorRT As DevComponents.DotNetBar.ButtonX
    Friend WithEvents TableLayoutPanel17 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents LabelX20 As DevComponents.DotNetBar.LabelX
    Friend WithEvents EP_PM As DevComponents.DotNetBar.ExpandablePanel
    Friend WithEvents TLP_PMNP As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel12 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents LabelX2 As DevComponents.DotNetBar.LabelX
    Friend WithEvents Nud_PMSzer As System.Windows.Forms.NumericUpDown
    Friend WithEvents LabelX6 As DevComponents.DotNetBar.LabelX
    Friend WithEvents Nud_PMWys As System.Windows.Forms.NumericUpDown
    Friend WithEvents Nud_PMY As System.Windows.Forms.NumericUpDown
    Friend WithEvents LabelX16 As DevComponents.DotNetBar.LabelX
    Friend WithEvents Nud_PMX As System.Windows.Forms.NumericUpDown
    Friend WithEvents LabelX18 As DevComponents.DotNetBar.LabelX
    Friend WithEvents ButtonX_KolorPM As DevComponents.DotNetBar.ButtonX
End Class
End Namespace
