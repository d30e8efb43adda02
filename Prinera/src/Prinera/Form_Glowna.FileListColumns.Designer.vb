Namespace Prinera
Partial Class Form_Glowna
    Inherits DevComponents.DotNetBar.Office2007RibbonForm

    Friend WithEvents Wysokosc_PDF_w_mm2_I As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents IloscStron_W_PDF2_I As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Nazwa_full2_I As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Szer_PDF_w_pt2_I As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Wys_PDF_w_pt2_I As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Uzyty_I As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents tempH_TB_pt_NAZWA_I As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents tempV_TB_pt_NAZWA_I As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Crop_LJM_NAZWA_I As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Crop_Hnp_TB_NAZWA_I As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Crop_Vng_TB_NAZWA_I As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Crop_Vnd_TB_NAZWA_I As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TB_zmieniony_I As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Weryfikacja_I As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents RotatePage_I As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PDFX_I As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PDFX_visible_I As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents lp2_M As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Strona_PDF2_M As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Nazwa_pliku_Bez_path2_M As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Szerokosc_PDF_w_mm2_M As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Wysokosc_PDF_w_mm2_M As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents IloscStron_W_PDF2_M As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Nazwa_full2_M As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Szer_PDF_w_pt2_M As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Wys_PDF_w_pt2_M As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Uzyty_M As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents tempH_TB_pt_NAZWA_M As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents tempV_TB_pt_NAZWA_M As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Crop_LJM_NAZWA_M As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Crop_Hnp_TB_NAZWA_M As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Crop_Vng_TB_NAZWA_M As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Crop_Vnd_TB_NAZWA_M As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TB_zmieniony_M As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Weryfikacja_M As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents RotatePage_M As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PDFX_M As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PDFX_visible_M As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ButtonItem22 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents Column1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Viewer1M As O2S.Components.PDFView4NET.PDFPageView
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Viewer2M As O2S.Components.PDFView4NET.PDFPageView
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents sc_VieweryM As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents sc_VieweryI As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents LayoutGroup1 As DevComponents.DotNetBar.Layout.LayoutGroup
    Friend WithEvents LayoutSpacerItem1 As DevComponents.DotNetBar.Layout.LayoutSpacerItem
    Friend WithEvents QatCustomizeItem1 As DevComponents.DotNetBar.QatCustomizeItem
    Friend WithEvents CMD_WczytajPlikzLastPDFFIle As DevComponents.DotNetBar.Command
    Friend WithEvents CMD_UsunNiedostepnePDFzlisty As DevComponents.DotNetBar.Command
    Friend WithEvents Button_WczytajPR As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents CMD_WczytajPlikzLastPROJEKT As DevComponents.DotNetBar.Command
    Friend WithEvents CMD_UsunNiedostepnePRzlisty As DevComponents.DotNetBar.Command
    Friend WithEvents TableLayoutPanel6 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents SB_PytajONazwe2 As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents SB_PytajZakres2 As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents TableLayoutPanel4 As System.Windows.Forms.TableLayoutPanel
End Class
End Namespace
