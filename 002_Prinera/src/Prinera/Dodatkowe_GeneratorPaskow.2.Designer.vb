Namespace Prinera
Partial Class Dodatkowe_GeneratorPaskow
    Inherits DevComponents.DotNetBar.Office2007Form

    Friend WithEvents ProgramGroupPanel As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents SecondLayoutPanel As TableLayoutPanel
    Friend WithEvents InfoLabel5 As DevComponents.DotNetBar.LabelX
    Friend WithEvents OpenFileDialogCCS As OpenFileDialog
    Friend WithEvents SaveCssDialog As SaveFileDialog
    Friend WithEvents InfoLabel3 As DevComponents.DotNetBar.LabelX
    Friend WithEvents InfoLabel2 As DevComponents.DotNetBar.LabelX
    Friend WithEvents InfoLabel1 As DevComponents.DotNetBar.LabelX
    Friend WithEvents OkButtonsPanel As TableLayoutPanel
    Friend Shadows WithEvents CancelButton As DevComponents.DotNetBar.ButtonX
    Friend WithEvents OkButton As DevComponents.DotNetBar.ButtonX
    Friend WithEvents StripZoneCountUpDown As NumericUpDown
    Friend WithEvents CellWidthUpDown As NumericUpDown
    Friend WithEvents CellHeightUpDown As NumericUpDown
    Friend WithEvents ToolTip As ToolTip
    Friend WithEvents FirstLayoutPanel As TableLayoutPanel
    Friend WithEvents OptionCheckBox9 As CheckBox
    Friend WithEvents OptionCheckBox8 As CheckBox
    Friend WithEvents OptionCheckBox7 As CheckBox
    Friend WithEvents OptionCheckBox12 As CheckBox
    Friend WithEvents OptionCheckBox11 As CheckBox
    Friend WithEvents OptionCheckBox10 As CheckBox
    Friend WithEvents OptionCheckBox3 As CheckBox
    Friend WithEvents OptionCheckBox2 As CheckBox
    Friend WithEvents OptionCheckBox1 As CheckBox
    Friend WithEvents OptionCheckBox6 As CheckBox
    Friend WithEvents OptionCheckBox5 As CheckBox
    Friend WithEvents OptionCheckBox4 As CheckBox
    Friend WithEvents PredefinedStripParametersLayoutPanel As TableLayoutPanel
    Friend WithEvents SequencePdfDocument As O2S.Components.PDFView4NET.PDFDocument
    Friend WithEvents ContextMenuBar As DevComponents.DotNetBar.ContextMenuBar
    Friend WithEvents CellColorsMenu As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents UpperCellColorButton As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents LowerCellColorButton As DevComponents.DotNetBar.ButtonItem
    Public WithEvents SequenceViewer As O2S.Components.PDFView4NET.PDFPageView
    Friend WithEvents StripPreviewGroupPanel As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents LayoutPanelFive As TableLayoutPanel
    Friend WithEvents DrawBottomStripsSwitch As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents SavePredefinedStripButton As DevComponents.DotNetBar.ButtonX
    Friend WithEvents OpenPredefinedStripButton As DevComponents.DotNetBar.ButtonX
    Friend WithEvents GroupPanelOne As DevComponents.DotNetBar.Controls.GroupPanel
    Public WithEvents StripViewer As O2S.Components.PDFView4NET.PDFPageView
    Friend WithEvents StripPdfDocument As O2S.Components.PDFView4NET.PDFDocument
    Friend WithEvents SavePdfDialog As SaveFileDialog
    Friend WithEvents SaveCssItem As DevComponents.DotNetBar.CheckBoxItem
End Class
End Namespace
