Namespace Prinera
Partial Class Form_OznaczenieRodzajuPracy
    Inherits DevComponents.DotNetBar.Office2007Form

    Friend WithEvents btn_OK As DevComponents.DotNetBar.ButtonX
    Friend WithEvents WorkTypeButton1 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents WorkTypeButton2 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents WorkTypeButton3 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents WorkTypeButton4 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents WorkTypeButton5 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents WorkTypeButton6 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents WorkTypeButton7 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents WorkTypeButton8 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents WorkTypeButton9 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents WorkTypeButton10 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents WorkTypeButton11 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents WorkTypeButton12 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents WorkTypeButton13 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents WorkTypeButton14 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents WorkTypeButton15 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents WorkTypeButton16 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents WorkTypeButton17 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents WorkTypeButton18 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents WorkTypeButton19 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents WorkTypeButton20 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents WorkTypeButton21 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents WorkTypeButton22 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents WorkTypeButton23 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents WorkTypeButton24 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents WorkTypeButton25 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents WorkTypeButton26 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents WorkTypeButton27 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents WorkTypeButton28 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents WorkTypeButton29 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents WorkTypeButton30 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents WorkTypeButton31 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents WorkTypeButton32 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents WorkTypeButton33 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents WorkTypeButton34 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents WorkTypeButton35 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents WorkTypeButton36 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents GroupPanel1 As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents GroupPanel2 As DevComponents.DotNetBar.Controls.GroupPanel
End Class
End Namespace
