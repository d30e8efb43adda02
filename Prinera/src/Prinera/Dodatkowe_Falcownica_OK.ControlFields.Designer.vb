Namespace Prinera
Partial Class Dodatkowe_Falcownica_OK
    Inherits DevComponents.DotNetBar.Office2007Form

    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents Button_Falcuj As DevComponents.DotNetBar.ButtonX
    Friend WithEvents Button_Otworz As DevComponents.DotNetBar.ButtonX
    Friend WithEvents GP_Parametry As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents GP_PDF As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents Button_KolorZnacznikaFalcu As DevComponents.DotNetBar.ButtonX
    Friend WithEvents TableLayoutPanel4 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents ListaSchematow As DevComponents.DotNetBar.Controls.ComboBoxEx
    Friend WithEvents ButtonX_Zapisz As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ButtonX_Usun As DevComponents.DotNetBar.ButtonX
    Friend WithEvents GroupPanel1 As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents RB_All As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents RB_Recto As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents RB_Verso As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents LabelX3 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX7 As DevComponents.DotNetBar.LabelX
    Friend WithEvents ChB_Optymalizacja As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents TableLayoutPanel3 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel10 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel9 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel8 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TLP As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents CP As DevComponents.DotNetBar.Controls.CircularProgress
    Friend WithEvents BTB_Anuluj As DevComponents.DotNetBar.ButtonX
    Friend WithEvents TableLayoutPanel11 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel12 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel13 As System.Windows.Forms.TableLayoutPanel
#If False Then ' the same component as ToolTip1 (Dodatkowe_Falcownica_OK.vb)
    Friend WithEvents _toolTip As System.Windows.Forms.ToolTip
#End If
    Friend WithEvents GP_Viewer As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents TableLayoutPanel14 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents tlp_ZoomViewerI As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents btn_ViewerSzerokosc As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btn_ViewerFit As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btn_ViewerWysokosc As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btn_Zoom100 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btn_ZoomPlus30 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btn_ZoomMinus30 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btn_WorkMode As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btn_Lupka As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btn_PaskiPrzewijania As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btn_SIATKA_I As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btn_PreviewTrue As DevComponents.DotNetBar.ButtonX
    Friend WithEvents Viewer As ceTe.DynamicPDF.Viewer.PdfViewer
    Friend WithEvents ButtonX_New As DevComponents.DotNetBar.ButtonX
    Friend WithEvents TableLayoutPanel15 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents PI6 As System.Windows.Forms.NumericUpDown
End Class
End Namespace
