Namespace Prinera
Partial Class Dodatkowe_KreatorK
    Inherits DevComponents.DotNetBar.Office2007Form

    Friend WithEvents MenuItem4 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents MenuItem9 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents MenuItem10 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents MenuItem11 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents MenuItem13 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents MenuItem12 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents MenuItem14 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents MenuItem15 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents MenuItem7 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents MenuItem8 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents nud_Glowka As System.Windows.Forms.NumericUpDown
    Friend WithEvents LabelX6 As DevComponents.DotNetBar.LabelX
    Friend WithEvents btn_ElementTekstowy As DevComponents.DotNetBar.ButtonX
    Friend WithEvents EditItem2 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents EditItem1 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents EditItem4 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents EditItem7 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents EditItem8 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents EditItem6 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents EditItem10 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents btn_KolorRamki As DevComponents.DotNetBar.ButtonX
    Friend WithEvents TableLayoutPanel4 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents MenuItem2 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents EditItem9 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents EditItem3 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents EditItem5 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents EditItem13 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents PasswordItem1 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents PasswordItem2 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents PasswordItem3 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents btn_ROK As DevComponents.DotNetBar.ButtonX
    Friend WithEvents YearItem2015 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents YearItem2016 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents YearItem2017 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents YearItem2018 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents YearItem2019 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents YearItem2020 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents YearItem2021 As DevComponents.DotNetBar.ButtonItem
End Class
End Namespace
