Namespace Prinera
Partial Class Dodatkowe_Nakladacz
    Inherits DevComponents.DotNetBar.Office2007Form

    Friend WithEvents TableLayoutPanel15 As TableLayoutPanel
    Friend WithEvents TableLayoutPanel16 As TableLayoutPanel
    Friend WithEvents TableLayoutPanel3 As TableLayoutPanel
    Friend WithEvents GP_Podklad As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents TableLayoutPanel7 As TableLayoutPanel
    Friend WithEvents ButtonX_PodgladPodklad As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ButtonX_KasujPodklad As DevComponents.DotNetBar.ButtonX
    Friend WithEvents lbl_PdfBazowyNazwa As DevComponents.DotNetBar.LabelX
    Friend WithEvents ButtonX_OtworzPodklad As DevComponents.DotNetBar.ButtonX
    Friend WithEvents GroupPanel5 As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents TableLayoutPanel8 As TableLayoutPanel
    Friend WithEvents LabelX4 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX5 As DevComponents.DotNetBar.LabelX
    Friend WithEvents TableLayoutPanel9 As TableLayoutPanel
    Friend WithEvents LabelX2 As DevComponents.DotNetBar.LabelX
    Friend WithEvents gp_Podglad As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents TableLayoutPanel10 As TableLayoutPanel
    Friend WithEvents Viewer1 As O2S.Components.PDFView4NET.PDFPageView
    Friend WithEvents tlp_ZoomViewer As TableLayoutPanel
    Friend WithEvents btn_Lupka As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btn_WorkMode As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btn_PreviewTrue As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btn_SIATKA As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btn_Zoom100 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btn_Zoom200 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btn_Zoom500 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btn_ViewerFit As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btn_ViewerWysokosc As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btn_ViewerSzerokosc As DevComponents.DotNetBar.ButtonX
    Friend WithEvents TableLayoutPanel11 As TableLayoutPanel
    Friend WithEvents LabelX3 As DevComponents.DotNetBar.LabelX
#If False Then ' the same component as PdfDocument1 (Dodatkowe_Nakladacz.vb)
    Friend WithEvents PdfDocument As O2S.Components.PDFView4NET.PDFDocument
#End If
    Friend WithEvents II_MnoznikBazowy As NumericUpDown
    Friend WithEvents II_DoStronyBazowy As NumericUpDown
    Friend WithEvents II_OdStronyBazowy As NumericUpDown
    Friend WithEvents NUD_wysokosc_strony_NK As NumericUpDown
    Friend WithEvents II_IloscStronDefiniowany As NumericUpDown
    Friend WithEvents NUD_szerokosc_strony_NK As NumericUpDown
    Friend WithEvents II_Do_strony_0 As NumericUpDown
    Friend WithEvents II_Od_strony_0 As NumericUpDown
    Friend WithEvents DI_pion_0 As NumericUpDown
    Friend WithEvents DI_poziom_0 As NumericUpDown
    Friend WithEvents II_Zacznij_Od As NumericUpDown
    Friend WithEvents II_PokazStrone As NumericUpDown
    Friend WithEvents nud_Spad As NumericUpDown
    Friend WithEvents LabelX1 As DevComponents.DotNetBar.LabelX
    Friend WithEvents TableLayoutPanel6 As TableLayoutPanel
End Class
End Namespace
