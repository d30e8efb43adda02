Namespace Prinera
Partial Class Dodatkowe_Wypelniacz
    Inherits DevComponents.DotNetBar.Office2007Form

    Friend WithEvents TableLayoutPanel10 As TableLayoutPanel
    Friend WithEvents GP_Viewer As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents Panel2 As Panel
    Friend WithEvents Panel1 As Panel
    Friend WithEvents GP_PokazRozmiar As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents TableLayoutPanel4 As TableLayoutPanel
    Friend WithEvents RB_RegionNetto As DevComponents.DotNetBar.ButtonX
    Friend WithEvents GP_Powiekszenie As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents TableLayoutPanel2 As TableLayoutPanel
    Friend WithEvents btn_Szer As DevComponents.DotNetBar.ButtonX
    Friend WithEvents TableLayoutPanel13 As TableLayoutPanel
    Friend WithEvents GP_RozmiarNettoStrony As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents GP_NakladanePDF As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents GP_PDF As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents lblVPDF As DevComponents.DotNetBar.LabelX
    Friend WithEvents lblHPDF As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX10 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX7 As DevComponents.DotNetBar.LabelX
    Friend WithEvents ButtonX_Wykonaj As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ButtonX_Anuluj As DevComponents.DotNetBar.ButtonX
    Friend WithEvents TableLayoutPanel3 As TableLayoutPanel
    Friend WithEvents TableLayoutPanel12 As TableLayoutPanel
    Friend WithEvents Viewer As O2S.Components.PDFView4NET.PDFPageView
    Friend WithEvents PdfDocument1 As O2S.Components.PDFView4NET.PDFDocument
    Friend WithEvents btn_50 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btn_Wys As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btn_100 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btn_500 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btn_1000 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents nud_Zoom As NumericUpDown
    Friend WithEvents RadialMenuItem4 As DevComponents.DotNetBar.RadialMenuItem
    Friend WithEvents LabelX1 As DevComponents.DotNetBar.LabelX
    Friend WithEvents btn_Fit As DevComponents.DotNetBar.ButtonX
    Friend WithEvents tlp_NakladanePDF As TableLayoutPanel
    Friend WithEvents LabelX15 As DevComponents.DotNetBar.LabelX
    Friend WithEvents lbl_FileName3 As DevComponents.DotNetBar.LabelX
    Friend WithEvents btn_CancelFile5 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents lbl_FileName2 As DevComponents.DotNetBar.LabelX
    Friend WithEvents btn_CancelFile4 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btn_CancelFile3 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btn_CancelFile2 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btn_CancelFile1 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents lbl_FileName1 As DevComponents.DotNetBar.LabelX
    Friend WithEvents lbl_FileName4 As DevComponents.DotNetBar.LabelX
    Friend WithEvents lbl_FileName5 As DevComponents.DotNetBar.LabelX
    Friend WithEvents btn_OpenFile5 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btn_OpenFile1 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btn_OpenFile4 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btn_OpenFile2 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btn_OpenFile3 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents LabelX5 As DevComponents.DotNetBar.LabelX
End Class
End Namespace
