Imports DevComponents.DotNetBar.Input
Imports DevComponents.DotNetBar.Controls

Namespace Prinera
Partial Class Form_Opcje
    Inherits DevComponents.DotNetBar.Office2007Form

    Friend WithEvents btn_OK As DevComponents.DotNetBar.ButtonX
    Friend WithEvents DGWX_RozmiaryPapierow As DevComponents.DotNetBar.Controls.DataGridViewX
    Friend WithEvents ButtonX_PrzywrocPapiery As DevComponents.DotNetBar.ButtonX
    Friend WithEvents DGWX_RozmiaryPlyt As DevComponents.DotNetBar.Controls.DataGridViewX
    Friend WithEvents KeywordsLabel As DevComponents.DotNetBar.LabelX
    Friend WithEvents TextBoxX_Keywords As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents SubjectLabel As DevComponents.DotNetBar.LabelX
    Friend WithEvents TextBoxX_Temat As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents AuthorLabel As DevComponents.DotNetBar.LabelX
    Friend WithEvents TextBoxX_Autor As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents TitleLabel As DevComponents.DotNetBar.LabelX
    Friend WithEvents TextBoxX_Tytul As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents ZC_Parametry As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents Button_KolorZnacznikaCiecia As DevComponents.DotNetBar.ButtonX
    Friend WithEvents L15 As DevComponents.DotNetBar.LabelX
    Friend WithEvents L14 As DevComponents.DotNetBar.LabelX
    Friend WithEvents GroupPanel1 As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents LabelX20 As DevComponents.DotNetBar.LabelX
    Friend WithEvents GP_RoznicaRozmiarow As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents L16 As DevComponents.DotNetBar.LabelX
    Friend WithEvents GroupPanel2 As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents L9 As DevComponents.DotNetBar.LabelX
    Friend WithEvents SB_Nadpisuj As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents L5 As DevComponents.DotNetBar.LabelX
    Friend WithEvents SB_ZapisujUstawienia As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents L3 As DevComponents.DotNetBar.LabelX
    Friend WithEvents SB_fraza As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents SB_PrzeskladajAuto As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents L2 As DevComponents.DotNetBar.LabelX
    Friend WithEvents SB_zmiana_rozmiaru As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents L8 As DevComponents.DotNetBar.LabelX
    Friend WithEvents TableLayoutPanel4 As TableLayoutPanel
    Friend WithEvents TableLayoutPanel2 As TableLayoutPanel
    Friend WithEvents TableLayoutPanel1 As TableLayoutPanel
    Friend WithEvents TableLayoutPanel5 As TableLayoutPanel
    Friend WithEvents LabelX10 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX11 As DevComponents.DotNetBar.LabelX
    Friend WithEvents SB_ChwytNew As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents TableLayoutPanel10 As TableLayoutPanel
    Friend WithEvents TableLayoutPanel11 As TableLayoutPanel
    Friend WithEvents TableLayoutPanel12 As TableLayoutPanel
    Friend WithEvents TableLayoutPanel13 As TableLayoutPanel
    Friend WithEvents TableLayoutPanel14 As TableLayoutPanel
    Friend WithEvents SB_KreatorRoznicaRozmiarow As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents SB_KreatorDodajZnacznikiCiecia As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents TableLayoutPanel16 As TableLayoutPanel
    Friend WithEvents TableLayoutPanel17 As TableLayoutPanel
    Friend WithEvents TableLayoutPanel19 As TableLayoutPanel
    Friend WithEvents TableLayoutPanel20 As TableLayoutPanel
    Friend WithEvents LabelX1 As DevComponents.DotNetBar.LabelX
    Friend WithEvents TableLayoutPanel15 As TableLayoutPanel
    Friend WithEvents ButtonX_DodajPapier As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ButtonX_EdytujPapiery As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ButtonX_UsunPapiery As DevComponents.DotNetBar.ButtonX
    Friend WithEvents TableLayoutPanel21 As TableLayoutPanel
    Friend WithEvents ButtonX_DodajPlyte As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ButtonX_PrzywrocPlyty As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ButtonX_EdytujPlyty As DevComponents.DotNetBar.ButtonX
End Class
End Namespace
