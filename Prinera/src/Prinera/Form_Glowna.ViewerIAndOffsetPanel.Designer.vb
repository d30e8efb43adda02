Namespace Prinera
Partial Class Form_Glowna
    Inherits DevComponents.DotNetBar.Office2007RibbonForm

    Friend WithEvents btn_KompletLeft As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btn_KompletRight As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ButtonItem9 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ButtonX_ZnacznikiWycinarek As DevComponents.DotNetBar.ButtonX
    Friend WithEvents PdfDocumentOne As O2S.Components.PDFView4NET.PDFDocument
    Friend WithEvents PdfDocumentTwo As O2S.Components.PDFView4NET.PDFDocument
    Friend WithEvents tlp_ZoomViewerI As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents btn_PreviewTrueI As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btn_ViewerWysokosc_I As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btn_ViewerSzerokosc_I As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btn_ViewerFit_I As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btn_OznaczeniaArkuszy_I As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btn_SIATKA_I As DevComponents.DotNetBar.ButtonX
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents btn_Zoom100_I As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btn_ZoomPlus30_I As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btn_ZoomMinus30_I As DevComponents.DotNetBar.ButtonX
    Friend WithEvents exp_OpcjeWykonczeniowe As DevComponents.DotNetBar.ExpandablePanel
    Friend WithEvents TLP_Wspolny As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents exp_OpcjeDodatkowe_I As DevComponents.DotNetBar.ExpandablePanel
    Friend WithEvents GB_Offset_I As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents exp_PlytyPapieryOffset_I As DevComponents.DotNetBar.ExpandablePanel
    Friend WithEvents TableLayoutPanel10 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel11 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents CB_plyty_I As DevComponents.DotNetBar.Controls.ComboBoxEx
    Friend WithEvents NUD_RPlyty_Wys_I As System.Windows.Forms.NumericUpDown
    Friend WithEvents NUD_RPlyty_Szer_I As System.Windows.Forms.NumericUpDown
    Friend WithEvents CB_papier_I As DevComponents.DotNetBar.Controls.ComboBoxEx
    Friend WithEvents PlateLabel As DevComponents.DotNetBar.LabelX
    Friend WithEvents PaperLabel As DevComponents.DotNetBar.LabelX
    Friend WithEvents PaperWidthLabel As DevComponents.DotNetBar.LabelX
    Friend WithEvents PaperHeightLabel As DevComponents.DotNetBar.LabelX
    Friend WithEvents NUD_RPapieru_Szer_I As System.Windows.Forms.NumericUpDown
    Friend WithEvents NUD_RPapieru_Wys_I As System.Windows.Forms.NumericUpDown
    Friend WithEvents TableLayoutPanel13 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents MarginLabel2 As DevComponents.DotNetBar.LabelX
    Friend WithEvents PawLabel As DevComponents.DotNetBar.LabelX
    Friend WithEvents NUD_Lapki_I As System.Windows.Forms.NumericUpDown
    Friend WithEvents NUD_MarginesDolny_I As System.Windows.Forms.NumericUpDown
    Friend WithEvents ChB_PasekKontrolnyPlyty_I As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents ChB_CentrujOsPozioma_I As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents TableLayoutPanel16 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents LabelX_PZ_I As DevComponents.DotNetBar.LabelX
    Friend WithEvents sb_RozmiarMakiety As DevComponents.DotNetBar.ButtonX
    Friend WithEvents sb_RozmiarPapieru As DevComponents.DotNetBar.ButtonX
    Friend WithEvents sb_PoleZadruku As DevComponents.DotNetBar.ButtonX
End Class
End Namespace
