Namespace Prinera
Partial Class Dodatkowe_NakStary
    Inherits DevComponents.DotNetBar.Office2007Form

    Friend WithEvents PrimaryComboItem As DevComponents.Editors.ComboItem
    Friend WithEvents ComboItem56 As DevComponents.Editors.ComboItem
    Friend WithEvents ComboItem57 As DevComponents.Editors.ComboItem
    Friend WithEvents TableLayoutPanel9 As TableLayoutPanel
    Friend WithEvents II_Do_strony_9 As DevComponents.Editors.IntegerInput
    Friend WithEvents II_Do_strony_8 As DevComponents.Editors.IntegerInput
    Friend WithEvents II_Od_strony_0 As DevComponents.Editors.IntegerInput
    Friend WithEvents II_Do_strony_7 As DevComponents.Editors.IntegerInput
    Friend WithEvents II_Od_strony_1 As DevComponents.Editors.IntegerInput
    Friend WithEvents II_Do_strony_6 As DevComponents.Editors.IntegerInput
    Friend WithEvents II_Od_strony_2 As DevComponents.Editors.IntegerInput
    Friend WithEvents II_Do_strony_5 As DevComponents.Editors.IntegerInput
    Friend WithEvents II_Od_strony_3 As DevComponents.Editors.IntegerInput
    Friend WithEvents II_Do_strony_4 As DevComponents.Editors.IntegerInput
    Friend WithEvents II_Od_strony_4 As DevComponents.Editors.IntegerInput
    Friend WithEvents II_Do_strony_3 As DevComponents.Editors.IntegerInput
    Friend WithEvents II_Od_strony_5 As DevComponents.Editors.IntegerInput
    Friend WithEvents II_Do_strony_2 As DevComponents.Editors.IntegerInput
    Friend WithEvents II_Od_strony_6 As DevComponents.Editors.IntegerInput
    Friend WithEvents II_Do_strony_1 As DevComponents.Editors.IntegerInput
    Friend WithEvents II_Od_strony_7 As DevComponents.Editors.IntegerInput
    Friend WithEvents II_Do_strony_0 As DevComponents.Editors.IntegerInput
    Friend WithEvents II_Od_strony_8 As DevComponents.Editors.IntegerInput
    Friend WithEvents II_Od_strony_9 As DevComponents.Editors.IntegerInput
    Friend WithEvents TableLayoutPanel8 As TableLayoutPanel
    Friend WithEvents DI_pion_9 As DevComponents.Editors.DoubleInput
    Friend WithEvents DI_pion_5 As DevComponents.Editors.DoubleInput
    Friend WithEvents DI_pion_8 As DevComponents.Editors.DoubleInput
    Friend WithEvents DI_pion_7 As DevComponents.Editors.DoubleInput
    Friend WithEvents DI_pion_6 As DevComponents.Editors.DoubleInput
    Friend WithEvents DI_poziom_0 As DevComponents.Editors.DoubleInput
    Friend WithEvents DI_poziom_1 As DevComponents.Editors.DoubleInput
    Friend WithEvents DI_poziom_2 As DevComponents.Editors.DoubleInput
    Friend WithEvents DI_pion_4 As DevComponents.Editors.DoubleInput
    Friend WithEvents DI_poziom_3 As DevComponents.Editors.DoubleInput
    Friend WithEvents DI_pion_3 As DevComponents.Editors.DoubleInput
    Friend WithEvents DI_poziom_4 As DevComponents.Editors.DoubleInput
    Friend WithEvents DI_pion_2 As DevComponents.Editors.DoubleInput
    Friend WithEvents DI_poziom_5 As DevComponents.Editors.DoubleInput
    Friend WithEvents DI_pion_1 As DevComponents.Editors.DoubleInput
    Friend WithEvents DI_poziom_6 As DevComponents.Editors.DoubleInput
    Friend WithEvents DI_pion_0 As DevComponents.Editors.DoubleInput
    Friend WithEvents DI_poziom_7 As DevComponents.Editors.DoubleInput
    Friend WithEvents DI_poziom_9 As DevComponents.Editors.DoubleInput
    Friend WithEvents DI_poziom_8 As DevComponents.Editors.DoubleInput
    Friend WithEvents TableLayoutPanel14 As TableLayoutPanel
    Friend WithEvents MainLayoutPanel As TableLayoutPanel
    Friend WithEvents ProgressIndicator As DevComponents.DotNetBar.Controls.CircularProgress
    Friend WithEvents ButtonX_Anuluj As DevComponents.DotNetBar.ButtonX
End Class
End Namespace
