Namespace Prinera
Partial Public Class Dodatkowe_Ploterownica
    Inherits DevComponents.DotNetBar.Office2007Form

    Friend WithEvents ExPanelMarginesy As DevComponents.DotNetBar.ExpandablePanel
    Friend WithEvents TableLayoutPanel4 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Viewer As ceTe.DynamicPDF.Viewer.PdfViewer
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents tlp_ZoomViewer As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents btn_ViewerSzerokosc As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btn_ViewerFit As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btn_ViewerWysokosc As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btn_Zoom100 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btn_ZoomPlus30 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btn_ZoomMinus30 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btn_WorkMode As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btn_Lupka As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btn_PaskiPrzewijania As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btn_SIATKA As DevComponents.DotNetBar.ButtonX
    Friend WithEvents Button_PodgladTrue As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ExPanelObroty As DevComponents.DotNetBar.ExpandablePanel
    Friend WithEvents TableLayoutPanel15 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents ExPanelSkalowanie As DevComponents.DotNetBar.ExpandablePanel
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel25 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents rbIn270 As System.Windows.Forms.RadioButton
    Friend WithEvents rbIn180 As System.Windows.Forms.RadioButton
    Friend WithEvents rbIn90 As System.Windows.Forms.RadioButton
    Friend WithEvents rbIn0 As System.Windows.Forms.RadioButton
    Friend WithEvents TableLayoutPanel20 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents sb_Procentowo As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents Tlp_Skalowanie As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents nud_ProcentWysokosc As System.Windows.Forms.NumericUpDown
    Friend WithEvents PercentHeightLabel As DevComponents.DotNetBar.LabelX
    Friend WithEvents nud_ProcentSzerokosc As System.Windows.Forms.NumericUpDown
    Friend WithEvents LabelSix As DevComponents.DotNetBar.LabelX
    Friend WithEvents nud_WysokoscWartosc As System.Windows.Forms.NumericUpDown
    Friend WithEvents nud_SzerokoscWartosc As System.Windows.Forms.NumericUpDown
    Friend WithEvents LabelFour As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelThree As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelFive As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelTwo As DevComponents.DotNetBar.LabelX
    Friend WithEvents sb_PropSzerokosc As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents sb_PropWysokosc As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents TableLayoutPanel9 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents rbOut270 As System.Windows.Forms.RadioButton
    Friend WithEvents rbOut180 As System.Windows.Forms.RadioButton
    Friend WithEvents rbOut90 As System.Windows.Forms.RadioButton
    Friend WithEvents rbOut0 As System.Windows.Forms.RadioButton
End Class
End Namespace
