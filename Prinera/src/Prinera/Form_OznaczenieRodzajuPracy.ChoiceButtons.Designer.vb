Imports DevComponents.DotNetBar

Namespace Prinera
Partial Class Form_OznaczenieRodzajuPracy
    Inherits DevComponents.DotNetBar.Office2007Form

    Friend WithEvents ChoiceButton01 As ButtonX
    Friend WithEvents ChoiceButton02 As ButtonX
    Friend WithEvents ChoiceButton03 As ButtonX
    Friend WithEvents ChoiceButton04 As ButtonX
    Friend WithEvents ChoiceButton05 As ButtonX
    Friend WithEvents ChoiceButton06 As ButtonX
    Friend WithEvents ChoiceButton07 As ButtonX
    Friend WithEvents ChoiceButton08 As ButtonX
    Friend WithEvents ChoiceButton09 As ButtonX
    Friend WithEvents ChoiceButton10 As ButtonX
    Friend WithEvents ChoiceButton11 As ButtonX
    Friend WithEvents ChoiceButton12 As ButtonX
    Friend WithEvents ChoiceButton13 As ButtonX
    Friend WithEvents ChoiceButton14 As ButtonX
    Friend WithEvents ChoiceButton15 As ButtonX
    Friend WithEvents ChoiceButton16 As ButtonX
    Friend WithEvents ChoiceButton17 As ButtonX
    Friend WithEvents ChoiceButton18 As ButtonX
    Friend WithEvents ChoiceButton19 As ButtonX
    Friend WithEvents ChoiceButton20 As ButtonX
    Friend WithEvents ChoiceButton21 As ButtonX
    Friend WithEvents ChoiceButton22 As ButtonX
    Friend WithEvents ChoiceButton23 As ButtonX
    Friend WithEvents ChoiceButton24 As ButtonX
    Friend WithEvents ChoiceButton25 As ButtonX
    Friend WithEvents ChoiceButton26 As ButtonX
    Friend WithEvents ChoiceButton27 As ButtonX
    Friend WithEvents ChoiceButton28 As ButtonX
    Friend WithEvents ChoiceButton29 As ButtonX
    Friend WithEvents ChoiceButton30 As ButtonX
    Friend WithEvents ChoiceButton31 As ButtonX
    Friend WithEvents ChoiceButton32 As ButtonX
    Friend WithEvents ChoiceButton33 As ButtonX
    Friend WithEvents ChoiceButton34 As ButtonX
    Friend WithEvents ChoiceButton35 As ButtonX
    Friend WithEvents ChoiceButton36 As ButtonX
    Friend WithEvents ButtonX_Anuluj As ButtonX

End Class
End Namespace
