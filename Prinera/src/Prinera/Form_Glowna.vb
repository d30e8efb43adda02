Namespace Prinera
    ''' <summary>
    ''' Klasa opisująca okno główne programu
    ''' </summary>
    <Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
    Partial Class Form_Glowna
        Inherits DevComponents.DotNetBar.Office2007RibbonForm

        ''' <summary>
        ''' Container for the form's non-visual components. Disposing an IContainer disposes every
        ''' component added to it, so a component that sits only in one of the fields below and was
        ''' never added here is not released when this container is disposed.
        ''' </summary>
        Private Components As System.ComponentModel.IContainer

        ''' <summary>
        ''' Each Friend WithEvents field lets handlers declared with Handles follow whatever object
        ''' the field holds. Assigning a new instance moves those handlers from the old object to
        ''' the new one, and assigning Nothing detaches them, so a control swapped in through its
        ''' field keeps its events wired. Friend keeps these fields visible only inside this
        ''' assembly.
        ''' </summary>
        Friend WithEvents OpenFileDialog As System.Windows.Forms.OpenFileDialog
        ''' <summary>
        ''' StatusLabelOne is a ToolStripStatusLabel, a ToolStripItem and not a Control. It appears
        ''' only through a strip's Items collection, has no Parent control and cannot be added to a
        ''' form's Controls collection.
        ''' </summary>
        Friend WithEvents StatusLabelOne As System.Windows.Forms.ToolStripStatusLabel
        ''' <summary>
        ''' A ToolStripItem belongs to at most one strip at a time. Adding StatusLabelTwo to another
        ''' strip's Items moves it there and removes it from the first strip. Its Text should be
        ''' changed on the UI thread, as with any state of the controls on this form.
        ''' </summary>
        Friend WithEvents StatusLabelTwo As System.Windows.Forms.ToolStripStatusLabel
        ''' <summary>
        ''' This field and OpenFileDialog above carry the names of their own types. Inside this
        ''' class the bare name means the field, so creating another dialog of either type needs the
        ''' namespace-qualified type name, as these declarations use.
        ''' </summary>
        Friend WithEvents SaveFileDialog As System.Windows.Forms.SaveFileDialog
        ''' <summary>
        ''' NumericUpDown.Value is a Decimal and must lie between Minimum and Maximum. Setting a
        ''' value outside that range throws ArgumentOutOfRangeException, so code that writes to any
        ''' of these inputs has to clamp first or set the range first.
        ''' </summary>
        Friend WithEvents NumericUpDownOne As System.Windows.Forms.NumericUpDown
        ''' <summary>
        ''' With UseMnemonic at its default of True, an ampersand in a Label's Text is not shown;
        ''' instead it underlines the character after it. A literal ampersand in a caption therefore
        ''' has to be written as "&amp;&amp;".
        ''' </summary>
        Friend WithEvents CaptionLabel35 As System.Windows.Forms.Label
        ''' <summary>
        ''' A Label cannot take focus. Alt plus a label's underlined letter moves focus to the
        ''' control that follows the label by TabIndex, so the shortcut only lands on the right
        ''' input when the two TabIndex values are adjacent.
        ''' </summary>
        Friend WithEvents CaptionLabel36 As System.Windows.Forms.Label
        Friend WithEvents CaptionLabel37 As System.Windows.Forms.Label
        Friend WithEvents CaptionLabel38 As System.Windows.Forms.Label
        ''' <summary>
        ''' A GroupBox is a container control, and each child's Location is measured from the group
        ''' box, not from the form. Disabling or hiding the group box disables or hides all of its
        ''' children together.
        ''' </summary>
        Friend WithEvents GroupBox142 As System.Windows.Forms.GroupBox
        ''' <summary>
        ''' A Label with AutoSize True resizes to fit its Text. A longer caption can then run over
        ''' the controls beside it, unless the label sits in a layout panel that gives it its own
        ''' cell.
        ''' </summary>
        Friend WithEvents CaptionLabel39 As System.Windows.Forms.Label
        Friend WithEvents CaptionLabel40 As System.Windows.Forms.Label
        ''' <summary>
        ''' ValueChanged fires whenever Value changes, whether the user typed the number or code
        ''' assigned it. A handler that writes to another NumericUpDown can therefore start that
        ''' control's handler in turn. Assigning the value the control already holds raises nothing.
        ''' </summary>
        Friend WithEvents NumericUpDownThree As System.Windows.Forms.NumericUpDown
        Friend WithEvents CaptionLabel41 As System.Windows.Forms.Label
        Friend WithEvents CaptionLabel42 As System.Windows.Forms.Label
        Friend WithEvents CaptionLabel43 As System.Windows.Forms.Label
        ''' <summary>
        ''' While the user is still typing, Text can hold digits that Value does not yet reflect.
        ''' The typed text is parsed into Value when the control loses focus or Enter is pressed, so
        ''' code that reads Value before that commit sees the older number.
        ''' </summary>
        Friend WithEvents NumericUpDownFour As System.Windows.Forms.NumericUpDown
        Friend WithEvents CaptionLabel44 As System.Windows.Forms.Label
        Friend WithEvents CaptionLabel45 As System.Windows.Forms.Label
        Friend WithEvents CaptionLabel46 As System.Windows.Forms.Label
        ''' <summary>
        ''' Storing a Decimal Value in one of the Single fields below goes through CSng, which
        ''' rounds to the nearest Single: 0.1 becomes 0.100000001490116. Converting that Single back
        ''' with CDec gives 0.1 again, because the Single-to-Decimal conversion keeps seven
        ''' significant digits.
        ''' </summary>
        Friend WithEvents NumericUpDownFive As System.Windows.Forms.NumericUpDown
        ''' <summary>
        ''' When VB compares a Single with a Decimal such as Value, it widens the Decimal to Single
        ''' and compares in Single. A stored copy and the control's Value match as long as both came
        ''' from the same Decimal. A result of further arithmetic, such as a sum of three Single
        ''' values, can miss by a small rounding error.
        ''' </summary>
        Friend WithEvents NumericUpDownSix As System.Windows.Forms.NumericUpDown
        Friend WithEvents CaptionLabel47 As System.Windows.Forms.Label
        Friend WithEvents CaptionLabel48 As System.Windows.Forms.Label
        ''' <summary>
        ''' Minimum and Maximum can be changed at run time. When the new range no longer contains
        ''' the current Value, the control moves Value into the range itself. This is another way a
        ''' ValueChanged handler can be reached without the user touching the box.
        ''' </summary>
        Friend WithEvents NumericUpDownSeven As System.Windows.Forms.NumericUpDown
        Friend WithEvents CaptionLabel49 As System.Windows.Forms.Label
        ''' <summary>
        ''' Increment sets how much one arrow click or arrow key adds or subtracts. With Increment
        ''' 0.5 and Value 1.0, one click up gives 1.5. A click up at Maximum leaves Value at Maximum
        ''' instead of throwing.
        ''' </summary>
        Friend WithEvents NumericUpDownEight As System.Windows.Forms.NumericUpDown
        ''' <summary>
        ''' ToolStripMenuItemOne belongs to the System.Windows.Forms menu model: it lives in a
        ''' ToolStrip's Items collection and raises Click. The DotNetBar ButtonItem menus used
        ''' elsewhere in this class sit in bars and item containers instead, so code cannot treat
        ''' the two kinds the same way.
        ''' </summary>
        Friend WithEvents ToolStripMenuItemOne As System.Windows.Forms.ToolStripMenuItem
        ''' <summary>
        ''' A ToolStripMenuItem shows its child items from its DropDownItems collection. Adding an
        ''' item there that already belongs to another strip moves the item rather than copying it.
        ''' </summary>
        Friend WithEvents AdditionalToolsMenuItem As System.Windows.Forms.ToolStripMenuItem
        ''' <summary>
        ''' Only the inputs take part in the tab order, because labels cannot take focus. For
        ''' label-and-input pairs such as this one, the order of TabIndex values decides where Tab
        ''' and the label shortcuts move the cursor.
        ''' </summary>
        Friend WithEvents CaptionLabel34 As System.Windows.Forms.Label
        Friend WithEvents NumericUpDownTwelve As System.Windows.Forms.NumericUpDown
        Friend WithEvents CaptionLabel33 As System.Windows.Forms.Label
        Friend WithEvents NumericUpDownEleven As System.Windows.Forms.NumericUpDown
        Friend WithEvents CaptionLabel30 As System.Windows.Forms.Label
        Friend WithEvents NumericUpDownTen As System.Windows.Forms.NumericUpDown
        ''' <summary>
        ''' Setting Enabled to False on a container makes each child's Enabled read False as well,
        ''' while each child keeps its own setting. Turning the container back on restores exactly
        ''' the children that were enabled before.
        ''' </summary>
        Friend WithEvents CutParametersGroupBox As System.Windows.Forms.GroupBox
        Friend WithEvents CaptionLabel76 As System.Windows.Forms.Label
        ''' <summary>
        ''' Value is never Nothing. If the user clears the box and leaves it, the text that cannot
        ''' be parsed is replaced by the last valid Value, and Value itself is left unchanged.
        ''' </summary>
        Friend WithEvents CutMarkOffsetNumericUpDown As System.Windows.Forms.NumericUpDown
        Friend WithEvents CaptionLabel77 As System.Windows.Forms.Label
        ''' <summary>
        ''' With AutoCheck at its default of True, checking a RadioButton unchecks every other
        ''' RadioButton with the same parent control. Independent choices therefore need separate
        ''' containers. CheckedChanged fires twice per switch: once on the button being cleared and
        ''' once on the button being checked.
        ''' </summary>
        Friend WithEvents RadioButtonTwelve As System.Windows.Forms.RadioButton
        ''' <summary>
        ''' A GroupBox shows no scroll bars. A child placed beyond its bounds is clipped rather than
        ''' scrolled into view, so growing the inner controls needs a larger group box or a layout
        ''' panel.
        ''' </summary>
        Friend WithEvents CutWidthGroupBox As System.Windows.Forms.GroupBox
        Friend WithEvents NumericUpDownTwo As System.Windows.Forms.NumericUpDown
        Friend WithEvents CaptionLabel26 As System.Windows.Forms.Label
        Friend WithEvents CaptionLabel29 As System.Windows.Forms.Label
        Friend WithEvents CaptionLabel72 As System.Windows.Forms.Label
        Friend WithEvents CaptionLabel62 As System.Windows.Forms.Label
        Friend WithEvents CaptionLabel9 As System.Windows.Forms.Label
        Friend WithEvents GroupBox162 As System.Windows.Forms.GroupBox
        ''' <summary>
        ''' If this button and SideBelowSpineRadioButton share a parent, at most one of them is
        ''' checked at a time. Both can still be False together, as at start-up or after code clears
        ''' both, so code that reads them needs a branch for that case.
        ''' </summary>
        Friend WithEvents SideAboveSpineRadioButton As System.Windows.Forms.RadioButton
        ''' <summary>
        ''' Setting Checked to True in code unchecks the sibling buttons just as a click does, and
        ''' it raises CheckedChanged on both buttons. A handler that reacts to every event also runs
        ''' for the button being cleared, where Checked already reads False.
        ''' </summary>
        Friend WithEvents SideBelowSpineRadioButton As System.Windows.Forms.RadioButton
        Friend WithEvents CaptionLabel5 As System.Windows.Forms.Label
        Friend WithEvents GroupBox182 As System.Windows.Forms.GroupBox
        Friend WithEvents CaptionLabel17 As System.Windows.Forms.Label
        ''' <summary>
        ''' A control inside a TableLayoutPanel is placed by its row and column cell, not by its
        ''' Location; assigning Location has no lasting effect. Moving the control takes SetRow,
        ''' SetColumn or SetCellPosition. Row and column styles decide whether a cell is sized in
        ''' absolute pixels, as a percentage of the remaining space, or to fit its content.
        ''' </summary>
        Friend WithEvents TableLayoutPanelFive As System.Windows.Forms.TableLayoutPanel
        ''' <summary>
        ''' ButtonX is a DotNetBar control derived from Control, so it sits in a Controls collection
        ''' like a WinForms button. The ButtonItem fields are bar items, not controls, and show up
        ''' only inside a bar, ribbon, menu or item container.
        ''' </summary>
        Friend WithEvents OneSidedButton As DevComponents.DotNetBar.ButtonX
        Friend WithEvents TwoSidedIncompleteCButton As DevComponents.DotNetBar.ButtonX
        Friend WithEvents TwoSidedIncompleteBButton As DevComponents.DotNetBar.ButtonX
        ''' <summary>
        ''' A GroupPanel is a container control, and a control has one parent at a time. Adding a
        ''' child of this panel to another container's Controls collection removes it from this
        ''' panel.
        ''' </summary>
        Friend WithEvents SheetListGroupPanel As DevComponents.DotNetBar.Controls.GroupPanel
        ''' <summary>
        ''' DataGridViewX derives from DataGridView, so its rows, cells and events behave as in
        ''' DataGridView. Row and column indexes start at 0, and a cell's Value is an Object that is
        ''' Nothing until something is written to it.
        ''' </summary>
        Friend WithEvents FileListDataGrid As DevComponents.DotNetBar.Controls.DataGridViewX
        Friend WithEvents ImposeSingleButton As DevComponents.DotNetBar.ButtonX
        Friend WithEvents TableLayoutPanelNine As System.Windows.Forms.TableLayoutPanel
        Friend WithEvents ImposerGroupPanel As DevComponents.DotNetBar.Controls.GroupPanel
        ''' <summary>
        ''' A ToolStripSeparator is a ToolStripItem that draws a dividing line between its
        ''' neighbours. Like other strip items, each separator instance sits in one strip at a time,
        ''' so one field cannot divide two different menus.
        ''' </summary>
        Friend WithEvents ToolStripSeparatorTwo As System.Windows.Forms.ToolStripSeparator
        Friend WithEvents NetMarkersButton As DevComponents.DotNetBar.ButtonX
        Friend WithEvents CutMarkersButton As DevComponents.DotNetBar.ButtonX
        Friend WithEvents MarginMarkersButton As DevComponents.DotNetBar.ButtonX
        ''' <summary>
        ''' LabelItem is a DotNetBar bar item with no window handle of its own. It is drawn by
        ''' whichever bar or container hosts it, and it shows nothing until it has been added to
        ''' one.
        ''' </summary>
        Friend WithEvents LabelItemOne As DevComponents.DotNetBar.LabelItem
        Friend WithEvents ToolStripSeparatorSix As System.Windows.Forms.ToolStripSeparator
        Friend WithEvents DescriptionMarkersButton As DevComponents.DotNetBar.ButtonX
        Friend WithEvents StripMarkersButton As DevComponents.DotNetBar.ButtonX
        Friend WithEvents MarkersTableLayoutPanel As System.Windows.Forms.TableLayoutPanel
        ''' <summary>
        ''' A TabItem is a tab header in a DotNetBar TabControl and is tied to one panel. Selecting
        ''' the tab brings that panel to the front.
        ''' </summary>
        Friend WithEvents Tab_ImpozycjaJednokartkowa As DevComponents.DotNetBar.TabItem
        Friend WithEvents ToolStripSeparatorSeven As System.Windows.Forms.ToolStripSeparator
        Friend WithEvents ToolStripSeparatorNine As System.Windows.Forms.ToolStripSeparator
        Friend WithEvents ToolStripSeparatorTen As System.Windows.Forms.ToolStripSeparator
        Friend WithEvents ToolStripSeparatorFive As System.Windows.Forms.ToolStripSeparator
        Friend WithEvents ToolStripSeparatorTwelve As System.Windows.Forms.ToolStripSeparator
        Friend WithEvents ToolStripSeparatorThirteen As System.Windows.Forms.ToolStripSeparator
        Friend WithEvents ToolStripSeparatorFifteen As System.Windows.Forms.ToolStripSeparator
        Friend WithEvents ToolStripSeparatorSixteen As System.Windows.Forms.ToolStripSeparator
        Friend WithEvents ToolStripSeparatorFourteen As System.Windows.Forms.ToolStripSeparator
        ''' <summary>
        ''' A DotNetBar Bar is a control that hosts items. Items in its Items collection are laid
        ''' out inside the bar in collection order, so inserting an item at a given index changes
        ''' where it appears.
        ''' </summary>
        Friend WithEvents MainBar As DevComponents.DotNetBar.Bar
        Friend WithEvents StatusLabelItem As DevComponents.DotNetBar.LabelItem
        ''' <summary>
        ''' The RibbonControl holds RibbonTabItem headers and one RibbonPanel per tab. Selecting a
        ''' tab shows only that tab's panel. Controls on the hidden panels keep their values and
        ''' stay reachable from code while they are not visible.
        ''' </summary>
        Friend WithEvents RibbonControl As DevComponents.DotNetBar.RibbonControl
        ''' <summary>
        ''' A RibbonPanel is the control area under one ribbon tab. Its RibbonBar children line up
        ''' side by side, and each RibbonBar groups a set of items under one caption.
        ''' </summary>
        Friend WithEvents ImposerRibbonPanel As DevComponents.DotNetBar.RibbonPanel
        ''' <summary>
        ''' When the panel is too narrow to show every RibbonBar in full, a RibbonBar can collapse
        ''' into a single button that opens its items as a popup. Items in a collapsed bar still
        ''' exist and keep their state.
        ''' </summary>
        Friend WithEvents RibbonBarFive As DevComponents.DotNetBar.RibbonBar
        Friend WithEvents RibbonBarFour As DevComponents.DotNetBar.RibbonBar
        Friend WithEvents UserToolsRibbonBar As DevComponents.DotNetBar.RibbonBar
        ''' <summary>
        ''' An ItemContainer is a bar item that holds other items and arranges them in a row or a
        ''' column according to its LayoutOrientation. Nesting containers builds the small grids of
        ''' items seen inside ribbon bars.
        ''' </summary>
        Friend WithEvents ItemContainerSix As DevComponents.DotNetBar.ItemContainer
        Friend WithEvents ItemContainerSeven As DevComponents.DotNetBar.ItemContainer
        Friend WithEvents LabelItemThree As DevComponents.DotNetBar.LabelItem
        Friend WithEvents ItemContainerEight As DevComponents.DotNetBar.ItemContainer
        Friend WithEvents LabelItemEight As DevComponents.DotNetBar.LabelItem
        Friend WithEvents ItemContainerTwentyTwo As DevComponents.DotNetBar.ItemContainer
        ''' <summary>
        ''' A ControlContainerItem lets an ordinary control, set through its Control property, sit
        ''' among bar items. The control remains a real child control with its own events, while the
        ''' item decides where in the bar it is placed.
        ''' </summary>
        Friend WithEvents ControlContainerItemOne As DevComponents.DotNetBar.ControlContainerItem
        Friend WithEvents ItemContainerTwentyThree As DevComponents.DotNetBar.ItemContainer
        Friend WithEvents ControlContainerItemEighteen As DevComponents.DotNetBar.ControlContainerItem
        Friend WithEvents ImposerRibbonTab As DevComponents.DotNetBar.RibbonTabItem
        ''' <summary>
        ''' Office2007StartButton is the application button in the ribbon's top-left corner. The
        ''' items added to it form the menu that opens when it is clicked.
        ''' </summary>
        Friend WithEvents StartButton As DevComponents.DotNetBar.Office2007StartButton
        ''' <summary>
        ''' A ButtonItem has no window handle. It is drawn and hit-tested by the bar, ribbon, menu
        ''' or container that hosts it, so its Click event can only come from the user while it is
        ''' hosted somewhere visible.
        ''' </summary>
        Friend WithEvents LoadPdfButton As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents ItemContainerThirteen As DevComponents.DotNetBar.ItemContainer
        Friend WithEvents ControlContainerItemTen As DevComponents.DotNetBar.ControlContainerItem
        Friend WithEvents ControlContainerItemEleven As DevComponents.DotNetBar.ControlContainerItem
        Friend WithEvents ControlContainerItemTwelve As DevComponents.DotNetBar.ControlContainerItem
        Friend WithEvents ControlContainerItemFourteen As DevComponents.DotNetBar.ControlContainerItem
        ''' <summary>
        ''' A ListBox holds Objects in Items and shows each one through ToString. SelectedIndex is
        ''' -1 when nothing is selected, so reading Items(SelectedIndex) at that point throws
        ''' ArgumentOutOfRangeException.
        ''' </summary>
        Friend WithEvents FileListBox As System.Windows.Forms.ListBox
        Friend WithEvents ItemContainerTwelve As DevComponents.DotNetBar.ItemContainer
        Friend WithEvents NameLabelItem As DevComponents.DotNetBar.LabelItem
        Friend WithEvents TableLayoutPanelTwo As System.Windows.Forms.TableLayoutPanel
        Friend WithEvents SheetsGroupPanel As DevComponents.DotNetBar.Controls.GroupPanel
        Friend WithEvents MultiImposerRibbonPanel As DevComponents.DotNetBar.RibbonPanel
        Friend WithEvents MultiRibbonTab As DevComponents.DotNetBar.RibbonTabItem
        Friend WithEvents ButtonTwo As DevComponents.DotNetBar.ButtonX
        Friend WithEvents ButtonFour As DevComponents.DotNetBar.ButtonX
        Friend WithEvents ButtonEight As DevComponents.DotNetBar.ButtonX
        Friend WithEvents ButtonTwelve As DevComponents.DotNetBar.ButtonX
        Friend WithEvents ButtonSixteen As DevComponents.DotNetBar.ButtonX
        Friend WithEvents SaveDefaultFoldingSchemeButton As DevComponents.DotNetBar.ButtonX
        Friend WithEvents ItemContainerEighteen As DevComponents.DotNetBar.ItemContainer
        Friend WithEvents ItemContainerTwenty As DevComponents.DotNetBar.ItemContainer
        Friend WithEvents ControlContainerItemTwenty As DevComponents.DotNetBar.ControlContainerItem
        Friend WithEvents ControlContainerItemTwentyFour As DevComponents.DotNetBar.ControlContainerItem
        Friend WithEvents ControlContainerItemTwentyFive As DevComponents.DotNetBar.ControlContainerItem
        Friend WithEvents ControlContainerItemTwentySix As DevComponents.DotNetBar.ControlContainerItem
        Friend WithEvents ControlContainerItemTwentyEight As DevComponents.DotNetBar.ControlContainerItem
        Friend WithEvents RibbonBarSix As DevComponents.DotNetBar.RibbonBar
        Friend WithEvents ItemContainerThirtyOne As DevComponents.DotNetBar.ItemContainer
        Friend WithEvents RibbonBarNine As DevComponents.DotNetBar.RibbonBar
        Friend WithEvents ItemContainerThirtyTwo As DevComponents.DotNetBar.ItemContainer
        Friend WithEvents ItemContainerThirtyThree As DevComponents.DotNetBar.ItemContainer
        Friend WithEvents LabelItemTwo As DevComponents.DotNetBar.LabelItem
        Friend WithEvents ItemContainerThirtyFour As DevComponents.DotNetBar.ItemContainer
        Friend WithEvents LabelItemTen As DevComponents.DotNetBar.LabelItem
        Friend WithEvents ReductionMarkersButton As DevComponents.DotNetBar.ButtonX
        Friend WithEvents SignatureGMarkersButton As DevComponents.DotNetBar.ButtonX
        ''' <summary>
        ''' This grid and MonoContributionDataGrid are plain DataGridView controls, while
        ''' FileListDataGrid is a DataGridViewX. Code written against the common base type
        ''' DataGridView can take any of the three. The tabela field is declared as DataGridViewX
        ''' and cannot be given one of these plain grids.
        ''' </summary>
        Friend WithEvents MonoTurnoverDataGrid As System.Windows.Forms.DataGridView
        Friend WithEvents UserToolsMonoRibbonBar As DevComponents.DotNetBar.RibbonBar
        Friend WithEvents ItemContainerSeventeen As DevComponents.DotNetBar.ItemContainer
        Friend WithEvents ItemContainerTwentyEight As DevComponents.DotNetBar.ItemContainer
        Friend WithEvents ItemContainerTwentyNine As DevComponents.DotNetBar.ItemContainer
        Friend WithEvents LabelItemTwelve As DevComponents.DotNetBar.LabelItem
        ''' <summary>
        ''' A DataGridView commits typed text only when the edit ends: by Enter, by Tab, or by
        ''' moving to another cell. Until then the cell's Value still holds the earlier content, and
        ''' CellValueChanged has not fired.
        ''' </summary>
        Friend WithEvents MonoContributionDataGrid As System.Windows.Forms.DataGridView
        ''' <summary>
        ''' A ContextMenuBar holds popup menus, each a ButtonItem with SubItems. It hands one of
        ''' those menus to a control to show when the user right-clicks that control.
        ''' </summary>
        Friend WithEvents ContextMenuBarOne As DevComponents.DotNetBar.ContextMenuBar
        ''' <summary>
        ''' The SubItems of a ButtonItem form its own popup. A sub-item becomes visible only when
        ''' its parent item's popup opens, so its state can be changed from code at any time without
        ''' it being on screen.
        ''' </summary>
        Friend WithEvents MonoTableMenuItem As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents CorrectMenuItem As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents EditRowMenuItem As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents ReplaceFileMenuItem As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents UseSetParametersMenuItem As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents InsertMenuItem As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents SelectMenuItem As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents InvertSelectionMenuItem As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents SelectUnusedMenuItem As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents SelectUsedMenuItem As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents SelectEvenMenuItem As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents SelectOddMenuItem As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents SelectAllMenuItem As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents RowBeforeMenuItem As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents ClearRowMenuItem As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents RowAfterMenuItem As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents InsertFileBeforeMenuItem As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents InsertFileAfterMenuItem As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents SaveSelectedMenuItem As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents DeleteMenuItem As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents SizeHeightMenuItem As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents CopyMenuItem As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents CutMenuItem As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents PasteMenuItem As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents DeleteRowMenuItem As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents DeletePagesWithFileMenuItem As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents DeleteBlanksMenuItem As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents MonoMenuItem As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents ClearUsageMenuItem As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents ClearAllUsagesMenuItem As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents ClearRowItemMenuItem As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents AlignGrossAreaMenuItem As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents CenterMenuItem As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents TopLeftMenuItem As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents BottomLeftMenuItem As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents TopRightMenuItem As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents BottomRightMenuItem As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents CalculateUsageCountMenuItem As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents PartialImposition0MenuItem As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents PartialImposition1MenuItem As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents PartialImposition2MenuItem As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents ItemContainerThirtyFive As DevComponents.DotNetBar.ItemContainer
        Friend WithEvents ItemContainerThirtyEight As DevComponents.DotNetBar.ItemContainer
        ''' <summary>
        ''' A CheckBoxItem keeps its state in Checked, a Boolean that starts False unless set
        ''' otherwise. EqualMonoSpinesCheckBoxTwo is a separate item with its own Checked value, so
        ''' keeping the two in step requires code that copies one to the other.
        ''' </summary>
        Friend WithEvents EqualMonoSpinesCheckBox As DevComponents.DotNetBar.CheckBoxItem
        ''' <summary>
        ''' A ButtonX can carry SubItems and then acts as a drop-down button whose entries are
        ''' ButtonItems. Each entry raises its own Click, separate from the Click of the ButtonX.
        ''' </summary>
        Friend WithEvents BindingTypeButton As DevComponents.DotNetBar.ButtonX
        Friend WithEvents GlueBindButton As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents StitchedBindButton As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents StitchedGlueBindButton As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents UnfoldedSheetsLabel As DevComponents.DotNetBar.LabelItem
        Friend WithEvents LabelItemEighteen As DevComponents.DotNetBar.LabelItem
        Friend WithEvents GlueBindAnaButton As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents StitchedBindAnaButton As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents DuplicatedPagesButton As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents ControlContainerItemTwentyNineLater As DevComponents.DotNetBar.ControlContainerItem
        ''' <summary>
        ''' ComboItem entries live in a combo's Items collection. The box shows the Text of the
        ''' selected entry, and SelectedIndex counts entries from 0, with -1 meaning nothing is
        ''' selected.
        ''' </summary>
        Friend WithEvents ComboItemOne As DevComponents.Editors.ComboItem
        Friend WithEvents ComboItemTwo As DevComponents.Editors.ComboItem
        Friend WithEvents ComboItemThree As DevComponents.Editors.ComboItem
        Friend WithEvents ChangeStyleButton As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents WhiteStyle2014Button As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents BlackStyle2014Button As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents GreyStyle2014Button As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents Powielone4Button As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents RibbonBarEleven As DevComponents.DotNetBar.RibbonBar
        Friend WithEvents ItemContainerSixteen As DevComponents.DotNetBar.ItemContainer
        Friend WithEvents ItemContainerThirtyNineSixteen As DevComponents.DotNetBar.ItemContainer
        Friend WithEvents ItemContainerForty As DevComponents.DotNetBar.ItemContainer
        Friend WithEvents ItemContainerFortyOne As DevComponents.DotNetBar.ItemContainer
        Friend WithEvents EqualMonoSpinesCheckBoxTwo As DevComponents.DotNetBar.CheckBoxItem
        Friend WithEvents PagesCopiesKButton As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents WizardStartButton As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents AdditionalRotationButton As DevComponents.DotNetBar.ButtonX
        Friend WithEvents ControlContainerItemTwo As DevComponents.DotNetBar.ControlContainerItem
        Friend WithEvents Rotate90MonoButton As DevComponents.DotNetBar.ButtonX
        Friend WithEvents ItemContainerFiftyOne As DevComponents.DotNetBar.ItemContainer
        Friend WithEvents ItemContainerFiftyThree As DevComponents.DotNetBar.ItemContainer
        Friend WithEvents ControlContainerItemFour As DevComponents.DotNetBar.ControlContainerItem
        Friend WithEvents ClearAllUsagesAllMenuItem As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents Plus180MenuItem As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents Plus180RowMenuItem As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents Plus180ColumnMenuItem As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents FoldingMarkersButton As DevComponents.DotNetBar.ButtonX
        Friend WithEvents GlueMarkersButton As DevComponents.DotNetBar.ButtonX
        Friend WithEvents GrossMarkersButton As DevComponents.DotNetBar.ButtonX
        Friend WithEvents ItemContainerThirtySix As DevComponents.DotNetBar.ItemContainer
        Friend WithEvents UpperMLabelItem As DevComponents.DotNetBar.LabelItem
        Friend WithEvents ItemContainerThirtySeven As DevComponents.DotNetBar.ItemContainer
        Friend WithEvents LowerMLabelItem As DevComponents.DotNetBar.LabelItem
        Friend WithEvents ItemContainerFortyTwo As DevComponents.DotNetBar.ItemContainer
        Friend WithEvents LabelItemLS2 As DevComponents.DotNetBar.LabelItem
        Friend WithEvents LabelItemPS2 As DevComponents.DotNetBar.LabelItem
        Friend WithEvents ItemContainerFortyThree As DevComponents.DotNetBar.ItemContainer
        Friend WithEvents UpperILabelItem As DevComponents.DotNetBar.LabelItem
        Friend WithEvents ItemContainerFortyFour As DevComponents.DotNetBar.ItemContainer
        Friend WithEvents LowerILabelItem As DevComponents.DotNetBar.LabelItem
        ''' <summary>
        ''' ComboBoxEx derives from ComboBox. With DropDownStyle set to DropDown, Text can hold
        ''' typed text that matches no entry while SelectedIndex stays -1; with DropDownList, only
        ''' listed entries can be chosen.
        ''' </summary>
        Friend WithEvents FoldingSchemeComboBox As DevComponents.DotNetBar.Controls.ComboBoxEx
        Friend WithEvents ControlContainerItemTwentySeven As DevComponents.DotNetBar.ControlContainerItem
        ''' <summary>
        ''' A second SaveFileDialog keeps its own FileName, Filter and InitialDirectory, so saving
        ''' through one dialog does not change what the other offers next. ShowDialog returns
        ''' DialogResult.OK only when the user confirms a name. On Cancel, FileName keeps its
        ''' earlier value, so code must check the result before using FileName.
        ''' </summary>
        Friend WithEvents SaveSettingsFileDialog As System.Windows.Forms.SaveFileDialog
        ''' <summary>
        ''' Filter is a string of pairs such as "Text (*.txt)|*.txt|All (*.*)|*.*", and FilterIndex
        ''' counts those pairs from 1, not 0. With that filter, FilterIndex 2 selects the all-files
        ''' pair. With Multiselect off, FileNames holds only the single FileName.
        ''' </summary>
        Friend WithEvents OpenSettingsFileDialog As System.Windows.Forms.OpenFileDialog
        Friend WithEvents WorkTypeMenuItem As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents ButtonOne As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents MultiMenuItem As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents OptionsSettingsMenuItem As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents SettingsButton As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents AboutButton As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents OpenMyImposerButton As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents SetMenuItem As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents ButtonTwoItem As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents TrimOriginal0Button As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents TrimOriginal3Button As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents TrimCorrection0Button As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents TrimCorrection3Button As DevComponents.DotNetBar.ButtonItem
        ''' <summary>
        ''' The four Net inputs are separate controls, each with its own Minimum, Maximum and
        ''' DecimalPlaces. A value copied from one to another must fit the target's range, so a copy
        ''' can throw in one direction and succeed in the other when the two ranges differ.
        ''' </summary>
        Friend WithEvents NetVerticalINumericUpDown As System.Windows.Forms.NumericUpDown
        Friend WithEvents NetHorizontalINumericUpDown As System.Windows.Forms.NumericUpDown
        Friend WithEvents NetHorizontalMNumericUpDown As System.Windows.Forms.NumericUpDown
        Friend WithEvents NetVerticalMNumericUpDown As System.Windows.Forms.NumericUpDown
        Friend WithEvents ControlContainerItemTwentyOne As DevComponents.DotNetBar.ControlContainerItem
        Friend WithEvents ControlContainerItemTwentyTwo As DevComponents.DotNetBar.ControlContainerItem
        Friend WithEvents ControlContainerItemFive As DevComponents.DotNetBar.ControlContainerItem
        Friend WithEvents ControlContainerItemEight As DevComponents.DotNetBar.ControlContainerItem
        Friend WithEvents ButtonFourItem As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents ButtonFiveItem As DevComponents.DotNetBar.ButtonItem
        ''' <summary>
        ''' Value is a Decimal. CInt rounds half to even, so 2.5 becomes 2 and 3.5 becomes 4, while
        ''' Fix gives 2 and 3. The choice of conversion changes any count taken from this box
        ''' whenever it holds a fraction.
        ''' </summary>
        Friend WithEvents UsagesRowsNumericUpDown As System.Windows.Forms.NumericUpDown
        Friend WithEvents TwoSidedFullCButton As DevComponents.DotNetBar.ButtonX
        Friend WithEvents ControlContainerItemThirtyThree As DevComponents.DotNetBar.ControlContainerItem
        Friend WithEvents CropMarkersButton As DevComponents.DotNetBar.ButtonX
        Friend WithEvents ControlContainerItemThirtyOne As DevComponents.DotNetBar.ControlContainerItem
        Friend WithEvents ControlContainerItemThirtyTwo As DevComponents.DotNetBar.ControlContainerItem
        Friend WithEvents ControlContainerItemThirtyFour As DevComponents.DotNetBar.ControlContainerItem
        Friend WithEvents ControlContainerItemThirtyFive As DevComponents.DotNetBar.ControlContainerItem
        Friend WithEvents ControlContainerItemSeventeen As DevComponents.DotNetBar.ControlContainerItem
        Friend WithEvents ControlContainerItemThirty As DevComponents.DotNetBar.ControlContainerItem
        Friend WithEvents ControlContainerItemThirtySix As DevComponents.DotNetBar.ControlContainerItem
        Friend WithEvents ControlContainerItemThirtySeven As DevComponents.DotNetBar.ControlContainerItem
        Friend WithEvents SpineSolidFourButton As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents AwsC1Button As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents AwsC2Button As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents AwsC3Button As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents AwsC4Button As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents IncompleteSignaturePositionButton As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents ClearItemButton As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents PlaceButton As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents PlaceOnUsagesButton As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents PlaceOnUsagesRowButton As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents PlaceOnUsagesColumnButton As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents ClearColumnButton As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents IncompleteSheetsPositionButton As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents DefaultOrderButton As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents MoveToNextButton As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents MoveToPreviousButton As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents MoveToPreviousInnerButton As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents MoveToPreviousOuterButton As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents MoveToNextInnerButton As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents MoveToNextOuterButton As DevComponents.DotNetBar.ButtonItem
        ''' <summary>
        ''' At run time, RowCount and ColumnCount only change how many cells the grid has. The
        ''' matching RowStyles and ColumnStyles entries are kept separately, and a row or column
        ''' without a style is sized automatically, so adding a row may also need a style for it.
        ''' </summary>
        Friend WithEvents SheetsTableLayoutPanel As System.Windows.Forms.TableLayoutPanel
        Friend WithEvents RemoveSheetButton As DevComponents.DotNetBar.ButtonX
        Friend WithEvents AddSheetButton As DevComponents.DotNetBar.ButtonX
        Friend WithEvents AutoFillFullButton As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents SheetsMenuItem As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents RemoveInactiveButton As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents CustomUsageSizeButton As DevComponents.DotNetBar.ButtonItem
        ''' <summary>
        ''' With AllowUserToAddRows on, a DataGridView keeps one empty new row at the end.
        ''' Rows.Count includes that row, so a loop over all rows that should skip it needs to test
        ''' IsNewRow.
        ''' </summary>
        Friend WithEvents SheetsDataGrid As System.Windows.Forms.DataGridView
        Friend WithEvents UsageColumnsNumericUpDown As System.Windows.Forms.NumericUpDown
        Friend WithEvents AdditionalButton As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents ButtonSeven As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents ButtonEightItem As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents ButtonSixteen2 As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents ButtonSeventeen As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents ButtonEighteen As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents ButtonNineteen As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents ButtonTwenty As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents ButtonTwentyOne As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents StartPackerThreeButton As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents ButtonTwelveItem As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents StartPackerTwoButton As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents ButtonFifteen As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents ButtonTwentyThree As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents ButtonTwentyEight As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents ButtonSixItem As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents CompleteLeftButton As DevComponents.DotNetBar.ButtonX
        Friend WithEvents CompleteRightButton As DevComponents.DotNetBar.ButtonX
        Friend WithEvents ButtonNineItem As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents CutterMarkersButton As DevComponents.DotNetBar.ButtonX
        Friend WithEvents ViewerZoomTableLayoutPanel As System.Windows.Forms.TableLayoutPanel
        Friend WithEvents PreviewTrueButton As DevComponents.DotNetBar.ButtonX
        Friend WithEvents ViewerHeightButton As DevComponents.DotNetBar.ButtonX
        Friend WithEvents ViewerWidthButton As DevComponents.DotNetBar.ButtonX
        Friend WithEvents ViewerFitButton As DevComponents.DotNetBar.ButtonX
        Friend WithEvents SheetLabelsButton As DevComponents.DotNetBar.ButtonX
        Friend WithEvents GridButton As DevComponents.DotNetBar.ButtonX
        Friend WithEvents TableLayoutPanelOne As System.Windows.Forms.TableLayoutPanel
        Friend WithEvents Zoom100Button As DevComponents.DotNetBar.ButtonX
        Friend WithEvents ZoomPlus30Button As DevComponents.DotNetBar.ButtonX
        Friend WithEvents ZoomMinus30Button As DevComponents.DotNetBar.ButtonX
        ''' <summary>
        ''' An ExpandablePanel shows a title bar and collapses down to it when Expanded is False.
        ''' Its children keep their values while the panel is collapsed; they are only hidden.
        ''' </summary>
        Friend WithEvents FinishingOptionsPanel As DevComponents.DotNetBar.ExpandablePanel
        Friend WithEvents CommonTableLayoutPanel As System.Windows.Forms.TableLayoutPanel
        Friend WithEvents AdditionalOptionsPanel As DevComponents.DotNetBar.ExpandablePanel
        Friend WithEvents OffsetGroupPanel As DevComponents.DotNetBar.Controls.GroupPanel
        Friend WithEvents PlatePaperOffsetPanel As DevComponents.DotNetBar.ExpandablePanel
        Friend WithEvents TableLayoutPanelTen As System.Windows.Forms.TableLayoutPanel
        Friend WithEvents TableLayoutPanelEleven As System.Windows.Forms.TableLayoutPanel
        ''' <summary>
        ''' SelectedIndexChanged fires when code sets SelectedIndex, and when Items is cleared while
        ''' an entry is selected, as well as on a pick by the user. A handler attached during
        ''' loading can therefore run before the user has chosen anything.
        ''' </summary>
        Friend WithEvents PlateComboBox As DevComponents.DotNetBar.Controls.ComboBoxEx
        Friend WithEvents PlateHeightNumericUpDown As System.Windows.Forms.NumericUpDown
        Friend WithEvents PlateWidthNumericUpDown As System.Windows.Forms.NumericUpDown
        Friend WithEvents PaperComboBox As DevComponents.DotNetBar.Controls.ComboBoxEx
        Friend WithEvents PaperWidthNumericUpDown As System.Windows.Forms.NumericUpDown
        Friend WithEvents PaperHeightNumericUpDown As System.Windows.Forms.NumericUpDown
        Friend WithEvents TableLayoutPanelThirteen As System.Windows.Forms.TableLayoutPanel
        Friend WithEvents PawsNumericUpDown As System.Windows.Forms.NumericUpDown
        Friend WithEvents BottomMarginNumericUpDown As System.Windows.Forms.NumericUpDown
        ''' <summary>
        ''' A SwitchButton keeps its state in Value, a Boolean, and raises ValueChanged when that
        ''' state changes. The captions shown for on and off are separate text properties, so
        ''' changing them leaves Value unchanged.
        ''' </summary>
        Friend WithEvents PlateControlStripSwitch As DevComponents.DotNetBar.Controls.SwitchButton
        Friend WithEvents CenterHorizontalSwitch As DevComponents.DotNetBar.Controls.SwitchButton
        Friend WithEvents TableLayoutPanelSixteen As System.Windows.Forms.TableLayoutPanel
        Friend WithEvents PlateLabelX As DevComponents.DotNetBar.LabelX
        Friend WithEvents MockupSizeButton As DevComponents.DotNetBar.ButtonX
        Friend WithEvents PaperSizeButton As DevComponents.DotNetBar.ButtonX
        Friend WithEvents PrintAreaButton As DevComponents.DotNetBar.ButtonX
        Friend WithEvents DigitGroupPanel As DevComponents.DotNetBar.Controls.GroupPanel
        Friend WithEvents PrintAreaShiftPanel As DevComponents.DotNetBar.ExpandablePanel
        Friend WithEvents ShiftTableLayoutPanel As System.Windows.Forms.TableLayoutPanel
        Friend WithEvents LastCutTableLayoutPanel As System.Windows.Forms.TableLayoutPanel
        Friend WithEvents CenterButton As DevComponents.DotNetBar.ButtonX
        Friend WithEvents LastCutSwitch As DevComponents.DotNetBar.Controls.SwitchButton
        Friend WithEvents LastCutNumericUpDown As System.Windows.Forms.NumericUpDown
        Friend WithEvents PaperAxesSwitch As DevComponents.DotNetBar.Controls.SwitchButton
        Friend WithEvents EvenOddTableLayoutPanel As System.Windows.Forms.TableLayoutPanel
        Friend WithEvents OddShiftGroupPanel As DevComponents.DotNetBar.Controls.GroupPanel
        Friend WithEvents OddShiftTableLayoutPanel As System.Windows.Forms.TableLayoutPanel
        Friend WithEvents OddXNumericUpDown As System.Windows.Forms.NumericUpDown
        Friend WithEvents OddYNumericUpDown As System.Windows.Forms.NumericUpDown
        Friend WithEvents TableLayoutPanelSeventeen As System.Windows.Forms.TableLayoutPanel
        ''' <summary>
        ''' A RadialMenu shows its entries in a ring around a centre button. Each entry is a
        ''' RadialMenuItem in the menu's Items collection, and each raises its own Click.
        ''' </summary>
        Friend WithEvents RadialMenuKp As DevComponents.DotNetBar.RadialMenu
        Friend WithEvents EvenShiftTableLayoutPanel As System.Windows.Forms.TableLayoutPanel
        Friend WithEvents EvenXNumericUpDown As System.Windows.Forms.NumericUpDown
        Friend WithEvents EvenYNumericUpDown As System.Windows.Forms.NumericUpDown
        Friend WithEvents TableLayoutPanelTwenty As System.Windows.Forms.TableLayoutPanel
        Friend WithEvents PaperPlateTableLayoutPanel As System.Windows.Forms.TableLayoutPanel
        Friend WithEvents PaperDigitTableLayoutPanel As System.Windows.Forms.TableLayoutPanel
        Friend WithEvents PaperHeightDigitNumericUpDown As System.Windows.Forms.NumericUpDown
        Friend WithEvents PaperDigitComboBox As DevComponents.DotNetBar.Controls.ComboBoxEx
        Friend WithEvents PaperWidthDigitNumericUpDown As System.Windows.Forms.NumericUpDown
        Friend WithEvents ReplaceButton As DevComponents.DotNetBar.ButtonX
        Friend WithEvents AddMockupDigitSwitch As DevComponents.DotNetBar.Controls.SwitchButton
        Friend WithEvents MockupTableLayoutPanel As System.Windows.Forms.TableLayoutPanel
        Friend WithEvents TemplateDigitComboBox As DevComponents.DotNetBar.Controls.ComboBoxEx
        Friend WithEvents MockupDigitHighestSwitch As DevComponents.DotNetBar.Controls.SwitchButton
        Friend WithEvents DigitAddEvenSwitch As DevComponents.DotNetBar.Controls.SwitchButton
        Friend WithEvents PlateDigitPaperSwitch As DevComponents.DotNetBar.Controls.SwitchButton
        Friend WithEvents OffsetModeSwitch As DevComponents.DotNetBar.Controls.SwitchButton
        Friend WithEvents RpItemContainer As DevComponents.DotNetBar.ItemContainer
        Friend WithEvents ItemContainerFourteen As DevComponents.DotNetBar.ItemContainer
        Friend WithEvents LabelItemSeven As DevComponents.DotNetBar.LabelItem
        ''' <summary>
        ''' ComboBoxItem is a bar item that hosts a combo box inside a ribbon or bar. Its entries
        ''' are held in Items, and SelectedIndex is -1 while none of them is picked.
        ''' </summary>
        Friend WithEvents PlateSizeCorrectionComboItem As DevComponents.DotNetBar.ComboBoxItem
        Friend WithEvents ComboItemEleven As DevComponents.Editors.ComboItem
        Friend WithEvents ComboItemTen As DevComponents.Editors.ComboItem
        Friend WithEvents ComboItemNine As DevComponents.Editors.ComboItem
        Friend WithEvents ComboItemEight As DevComponents.Editors.ComboItem
        Friend WithEvents ComboItemSeven As DevComponents.Editors.ComboItem
        Friend WithEvents ComboItemSix As DevComponents.Editors.ComboItem
        Friend WithEvents ComboItemFive As DevComponents.Editors.ComboItem
        Friend WithEvents ComboItemFour As DevComponents.Editors.ComboItem
        Friend WithEvents ItemContainerFifteen As DevComponents.DotNetBar.ItemContainer
        Friend WithEvents ItemContainerNineteen As DevComponents.DotNetBar.ItemContainer
        Friend WithEvents TemplateItemComboBox As DevComponents.DotNetBar.ComboBoxItem
        ''' <summary>
        ''' SwitchButtonItem is the bar-item form of a switch and is hosted in a container like the
        ''' other items, whereas the SwitchButton fields are standalone controls. No two switches
        ''' share state, whatever their kind.
        ''' </summary>
        Friend WithEvents MockupHighestSwitchItem As DevComponents.DotNetBar.SwitchButtonItem
        Friend WithEvents EvenIndependentSwitch As DevComponents.DotNetBar.Controls.SwitchButton
        Friend WithEvents ShowSheetSwitch As DevComponents.DotNetBar.Controls.SwitchButton
        Friend WithEvents PlatesEvenButton As DevComponents.DotNetBar.ButtonX
        Friend WithEvents WizardMenuItem As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents Plus180WizardButton As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents ClearUsageWizardButton As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents ClearAllUsagesWizardButton As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents WizardEndButton As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents DuplicateButton As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents TableLayoutPanelEight As System.Windows.Forms.TableLayoutPanel
        Friend WithEvents ButtonTenItem As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents MonoTableLayoutPanel As System.Windows.Forms.TableLayoutPanel
        Friend WithEvents RunTemplateButton As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents ButtonTwentyNine As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents SaveDefaultImpoButton As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents SaveRibbonImpoButton As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents SaveDefaultMultiButton As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents SaveRibbonMultiButton As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents ItemContainerFive As DevComponents.DotNetBar.ItemContainer
        Friend WithEvents ItemContainerNine As DevComponents.DotNetBar.ItemContainer
        Friend WithEvents LabelItemFive As DevComponents.DotNetBar.LabelItem
        Friend WithEvents ControlContainerItemSix As DevComponents.DotNetBar.ControlContainerItem
        Friend WithEvents ItemContainerTen As DevComponents.DotNetBar.ItemContainer
        Friend WithEvents LabelItemFour As DevComponents.DotNetBar.LabelItem
        Friend WithEvents ControlContainerItemSeven As DevComponents.DotNetBar.ControlContainerItem
        Friend WithEvents NpSheetsTableLayoutPanel As System.Windows.Forms.TableLayoutPanel
        Friend WithEvents WorkModeButton As DevComponents.DotNetBar.ButtonX
        Friend WithEvents MagnifierButton As DevComponents.DotNetBar.ButtonX
        ''' <summary>
        ''' SplitterDistance must leave each side at least its Panel1MinSize or Panel2MinSize.
        ''' Assigning a value that does not fit the container's current size raises an exception.
        ''' When the container is narrower than the two minimums combined, no position is valid.
        ''' </summary>
        Friend WithEvents MonoMultiSplitContainer As System.Windows.Forms.SplitContainer
        Friend WithEvents TableLayoutPanelEighteen As System.Windows.Forms.TableLayoutPanel
        Friend WithEvents TableLayoutPanelTwentyThree As System.Windows.Forms.TableLayoutPanel
        Friend WithEvents MultiGroupPanel As DevComponents.DotNetBar.Controls.GroupPanel
        Friend WithEvents SheetsMSplitContainer As System.Windows.Forms.SplitContainer
        ''' <summary>
        ''' This viewer, ViewerTwoPageView, ViewerOneMPageView and ViewerTwoMPageView are four
        ''' separate viewer controls. A zoom level or page set on one does not carry over to the
        ''' others.
        ''' </summary>
        Friend WithEvents ViewerOnePageView As O2S.Components.PDFView4NET.PDFPageView
        Friend WithEvents ViewerTwoPageView As O2S.Components.PDFView4NET.PDFPageView
        Friend WithEvents CopyToBooksButton As DevComponents.DotNetBar.ButtonX
        Friend WithEvents ImposeButton As DevComponents.DotNetBar.ButtonX
        Friend WithEvents ButtonThirtyOneItem As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents TableLayoutPanelFifteen As System.Windows.Forms.TableLayoutPanel
        Friend WithEvents TableLayoutPanelTwentyFour As System.Windows.Forms.TableLayoutPanel
        Friend WithEvents TableLayoutPanelTwentyFive As System.Windows.Forms.TableLayoutPanel
        Friend WithEvents PrintAreaZmbSwitch As DevComponents.DotNetBar.Controls.SwitchButton
        Friend WithEvents PlateSizeZmbSwitch As DevComponents.DotNetBar.Controls.SwitchButton
        Friend WithEvents PaperSizeZmbSwitch As DevComponents.DotNetBar.Controls.SwitchButton
        Friend WithEvents PrintAreaGripZmbSwitch As DevComponents.DotNetBar.Controls.SwitchButton
        Friend WithEvents TableLayoutPanelTwentySix As System.Windows.Forms.TableLayoutPanel
        Friend WithEvents PrintAreaGripButton As DevComponents.DotNetBar.ButtonX
        Friend WithEvents TableLayoutPanelTwentySeven As System.Windows.Forms.TableLayoutPanel
        Friend WithEvents MockupSizeZmbSwitch As DevComponents.DotNetBar.Controls.SwitchButton
        Friend WithEvents TableLayoutPanelTwentyEight As System.Windows.Forms.TableLayoutPanel
        Friend WithEvents PaperSizeGripButton As DevComponents.DotNetBar.ButtonX
        Friend WithEvents SaveIButton As DevComponents.DotNetBar.ButtonX
        Friend WithEvents StartPackerOneButton As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents TableLayoutPanelTwentyNine As System.Windows.Forms.TableLayoutPanel
        Friend WithEvents TableLayoutPanelThirty As System.Windows.Forms.TableLayoutPanel
        Friend WithEvents OmitEdgesSwitch As DevComponents.DotNetBar.Controls.SwitchButton
        Friend WithEvents GroupPanelTwo As DevComponents.DotNetBar.Controls.GroupPanel
        Friend WithEvents ResetButton As DevComponents.DotNetBar.ButtonX
        Friend WithEvents GroupPanelOne As DevComponents.DotNetBar.Controls.GroupPanel
        Friend WithEvents RowTableLayoutPanel As System.Windows.Forms.TableLayoutPanel
        Friend WithEvents RowShiftSwitch As DevComponents.DotNetBar.Controls.SwitchButton
        Friend WithEvents RowSliderButtonItem As DevComponents.DotNetBar.ButtonItem
        ''' <summary>
        ''' A SliderItem keeps an integer Value between its Minimum and Maximum, so it can hold only
        ''' whole steps, unlike the Decimal values of the NumericUpDown fields.
        ''' </summary>
        Friend WithEvents RowSliderItem As DevComponents.DotNetBar.SliderItem
        Friend WithEvents ColumnSliderButtonItem As DevComponents.DotNetBar.ButtonItem
        ''' <summary>
        ''' ColumnSliderItem and RowSliderItem each keep their own Value. Moving one slider leaves
        ''' the other unchanged.
        ''' </summary>
        Friend WithEvents ColumnSliderItem As DevComponents.DotNetBar.SliderItem
        Friend WithEvents ImposeOnlyThisSheetButton As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents ImposeWithoutSheetButton As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents TableLayoutPanelThirtyOne As System.Windows.Forms.TableLayoutPanel
        Friend WithEvents ShiftOnOffSwitch As DevComponents.DotNetBar.Controls.SwitchButton
        Friend WithEvents DefinePositionZmbButton As DevComponents.DotNetBar.ButtonX
        Friend WithEvents CutMarkersTwoButton As DevComponents.DotNetBar.ButtonX
        Friend WithEvents UniversalMarkersButton As DevComponents.DotNetBar.ButtonX
        Friend WithEvents OptionsMarkersButton As DevComponents.DotNetBar.ButtonX
        Friend WithEvents CoSwitch As DevComponents.DotNetBar.Controls.SwitchButton
        Friend WithEvents ShowSpineIButton As DevComponents.DotNetBar.ButtonX
        Friend WithEvents ItemContainerFour As DevComponents.DotNetBar.ItemContainer
        Friend WithEvents ControlContainerItemNine As DevComponents.DotNetBar.ControlContainerItem
        Friend WithEvents btn_PokazSpadyM As DevComponents.DotNetBar.ButtonX
        Friend WithEvents ItemContainerTwentyOne As DevComponents.DotNetBar.ItemContainer
        Friend WithEvents ControlContainerItemThirteen As DevComponents.DotNetBar.ControlContainerItem
        Friend WithEvents RibbonBarTwo As DevComponents.DotNetBar.RibbonBar
        Friend WithEvents BrandRadialMenu As DevComponents.DotNetBar.RadialMenu
        Friend WithEvents ItemContainerTwentyFour As DevComponents.DotNetBar.ItemContainer
        Friend WithEvents RadialMcItem As DevComponents.DotNetBar.RadialMenuItem
        Friend WithEvents RadialMbItem As DevComponents.DotNetBar.RadialMenuItem
        Friend WithEvents ControlContainerItemFifteen As DevComponents.DotNetBar.ControlContainerItem
        Friend WithEvents CenteringTableLayoutPanel As System.Windows.Forms.TableLayoutPanel
        Friend WithEvents CenteringNumericUpDown As System.Windows.Forms.NumericUpDown
        Friend WithEvents CenterRadioButton As System.Windows.Forms.RadioButton
        Friend WithEvents ShiftRadioButton As System.Windows.Forms.RadioButton
        Friend WithEvents MultiSheetUsageButton As DevComponents.DotNetBar.ButtonX
        Friend WithEvents ShiftItemButton As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents OneUpButtonItem As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents OneDownButtonItem As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents TableLayoutPanelThirtyThree As System.Windows.Forms.TableLayoutPanel
        Friend WithEvents ButtonXOne As DevComponents.DotNetBar.ButtonX
        Friend WithEvents FindPageButton As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents ImposeAndMockupIButton As DevComponents.DotNetBar.ButtonX
        Friend WithEvents ImposeAndMockupMButton As DevComponents.DotNetBar.ButtonX
        Friend WithEvents SplitTwoButton As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents SplitThreeButton As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents RemoveSplitButton As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents ClearAllUsagesAllWizardButton As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents ButtonElevenItem As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents Ean13Ean8Button As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents ButtonThirtyTwoItem As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents ColumnLpTwoI As System.Windows.Forms.DataGridViewTextBoxColumn
        ''' <summary>
        ''' A cell's Value is an Object. CInt turns Nothing into 0, but it throws
        ''' InvalidCastException on DBNull.Value and on text that is not a number, so empty and
        ''' bound cells call for different checks.
        ''' </summary>
        Friend WithEvents ColumnPageTwoI As System.Windows.Forms.DataGridViewTextBoxColumn
        Friend WithEvents ColumnFileNameTwoI As System.Windows.Forms.DataGridViewTextBoxColumn
        ''' <summary>
        ''' Columns("name") looks a column up by its Name, not by its HeaderText caption.
        ''' DisplayIndex can differ from Index once the user drags columns into a new order.
        ''' </summary>
        Friend WithEvents ColumnPdfWidthMmTwoI As System.Windows.Forms.DataGridViewTextBoxColumn
        Friend WithEvents ColumnPdfHeightMmTwoI As System.Windows.Forms.DataGridViewTextBoxColumn
        Friend WithEvents ColumnPageCountTwoI As System.Windows.Forms.DataGridViewTextBoxColumn
        Friend WithEvents ColumnFullNameTwoI As System.Windows.Forms.DataGridViewTextBoxColumn
        Friend WithEvents ColumnPdfWidthPtTwoI As System.Windows.Forms.DataGridViewTextBoxColumn
        Friend WithEvents ColumnPdfHeightPtTwoI As System.Windows.Forms.DataGridViewTextBoxColumn
        ''' <summary>
        ''' When the cells hold strings, a sort started by clicking the header compares text. "10"
        ''' then comes before "9", because "1" sorts before "9".
        ''' </summary>
        Friend WithEvents ColumnUsedI As System.Windows.Forms.DataGridViewTextBoxColumn
        Friend WithEvents ColumnTempHNameI As System.Windows.Forms.DataGridViewTextBoxColumn
        Friend WithEvents ColumnTempVNameI As System.Windows.Forms.DataGridViewTextBoxColumn
        Friend WithEvents ColumnCropLjmNameI As System.Windows.Forms.DataGridViewTextBoxColumn
        Friend WithEvents ColumnCropHnpNameI As System.Windows.Forms.DataGridViewTextBoxColumn
        Friend WithEvents ColumnCropVngNameI As System.Windows.Forms.DataGridViewTextBoxColumn
        Friend WithEvents ColumnCropVndNameI As System.Windows.Forms.DataGridViewTextBoxColumn
        Friend WithEvents ColumnModifiedI As System.Windows.Forms.DataGridViewTextBoxColumn
        Friend WithEvents ColumnVerificationI As System.Windows.Forms.DataGridViewTextBoxColumn
        ''' <summary>
        ''' A column with Visible set to False keeps its cells and values, and it still counts in
        ''' Index. Cell indexes in each row therefore do not shift when a column is hidden.
        ''' </summary>
        Friend WithEvents ColumnRotatePageI As System.Windows.Forms.DataGridViewTextBoxColumn
        Friend WithEvents ColumnPdfXI As System.Windows.Forms.DataGridViewTextBoxColumn
        Friend WithEvents ColumnPdfXVisibleI As System.Windows.Forms.DataGridViewTextBoxColumn
        Friend WithEvents ColumnLpTwoM As System.Windows.Forms.DataGridViewTextBoxColumn
        Friend WithEvents ColumnPageTwoM As System.Windows.Forms.DataGridViewTextBoxColumn
        Friend WithEvents ColumnFileNameTwoM As System.Windows.Forms.DataGridViewTextBoxColumn
        Friend WithEvents ColumnPdfWidthMmTwoM As System.Windows.Forms.DataGridViewTextBoxColumn
        Friend WithEvents ColumnPdfHeightMmTwoM As System.Windows.Forms.DataGridViewTextBoxColumn
        Friend WithEvents ColumnPageCountTwoM As System.Windows.Forms.DataGridViewTextBoxColumn
        Friend WithEvents ColumnFullNameTwoM As System.Windows.Forms.DataGridViewTextBoxColumn
        Friend WithEvents ColumnPdfWidthPtTwoM As System.Windows.Forms.DataGridViewTextBoxColumn
        Friend WithEvents ColumnPdfHeightPtTwoM As System.Windows.Forms.DataGridViewTextBoxColumn
        Friend WithEvents ColumnUsedM As System.Windows.Forms.DataGridViewTextBoxColumn
        Friend WithEvents ColumnTempHNameM As System.Windows.Forms.DataGridViewTextBoxColumn
        Friend WithEvents ColumnTempVNameM As System.Windows.Forms.DataGridViewTextBoxColumn
        Friend WithEvents ColumnCropLjmNameM As System.Windows.Forms.DataGridViewTextBoxColumn
        Friend WithEvents ColumnCropHnpNameM As System.Windows.Forms.DataGridViewTextBoxColumn
        Friend WithEvents ColumnCropVngNameM As System.Windows.Forms.DataGridViewTextBoxColumn
        Friend WithEvents ColumnCropVndNameM As System.Windows.Forms.DataGridViewTextBoxColumn
        Friend WithEvents ColumnModifiedM As System.Windows.Forms.DataGridViewTextBoxColumn
        Friend WithEvents ColumnVerificationM As System.Windows.Forms.DataGridViewTextBoxColumn
        Friend WithEvents ColumnRotatePageM As System.Windows.Forms.DataGridViewTextBoxColumn
        Friend WithEvents ColumnPdfXM As System.Windows.Forms.DataGridViewTextBoxColumn
        Friend WithEvents ColumnPdfXVisibleM As System.Windows.Forms.DataGridViewTextBoxColumn
        Friend WithEvents ButtonTwentyTwoItem As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents ColumnOne As System.Windows.Forms.DataGridViewTextBoxColumn
        Friend WithEvents ViewerOneMPageView As O2S.Components.PDFView4NET.PDFPageView
        Friend WithEvents LabelOne As System.Windows.Forms.Label
        Friend WithEvents ViewerTwoMPageView As O2S.Components.PDFView4NET.PDFPageView
        Friend WithEvents LabelTwo As System.Windows.Forms.Label
        Friend WithEvents ViewerMTableLayoutPanel As System.Windows.Forms.TableLayoutPanel
        Friend WithEvents ViewerITableLayoutPanel As System.Windows.Forms.TableLayoutPanel
        ''' <summary>
        ''' LayoutGroup and LayoutSpacerItem belong to the DotNetBar layout control, which positions
        ''' controls through layout items. A spacer item takes up room without holding a control.
        ''' </summary>
        Friend WithEvents LayoutGroupOne As DevComponents.DotNetBar.Layout.LayoutGroup
        Friend WithEvents LayoutSpacerItemOne As DevComponents.DotNetBar.Layout.LayoutSpacerItem
        ''' <summary>
        ''' QatCustomizeItem is the quick access toolbar's customize entry. It opens the menu for
        ''' choosing which items the toolbar shows.
        ''' </summary>
        Friend WithEvents QatCustomizeItemOne As DevComponents.DotNetBar.QatCustomizeItem
        ''' <summary>
        ''' A DotNetBar Command is shared by every item whose Command property points to it. Running
        ''' any of those items raises the command's Executed event, so one handler serves buttons
        ''' and menu entries alike. Setting Enabled or Checked on the command updates all the items
        ''' bound to it.
        ''' </summary>
        Friend WithEvents LoadPdfLastFileCommand As DevComponents.DotNetBar.Command
        Friend WithEvents LoadProjectButton As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents LoadProjectLastFileCommand As DevComponents.DotNetBar.Command
        Friend WithEvents RemoveUnavailableProjectCommand As DevComponents.DotNetBar.Command
        Friend WithEvents TableLayoutPanelSix As System.Windows.Forms.TableLayoutPanel
        Friend WithEvents AskNameTwoSwitch As DevComponents.DotNetBar.Controls.SwitchButton
        Friend WithEvents AskRangeTwoSwitch As DevComponents.DotNetBar.Controls.SwitchButton
        Friend WithEvents TableLayoutPanelFour As System.Windows.Forms.TableLayoutPanel
        Friend WithEvents AddSummarySwitch As DevComponents.DotNetBar.Controls.SwitchButton
        Friend WithEvents MergeFilesButton As DevComponents.DotNetBar.ButtonX
        Friend WithEvents OptimizationSwitch As DevComponents.DotNetBar.Controls.SwitchButton
        Friend WithEvents GroupPanelThree As DevComponents.DotNetBar.Controls.GroupPanel
        Friend WithEvents TableLayoutPanelThirtyFour As System.Windows.Forms.TableLayoutPanel
        Friend WithEvents OpenLastFileSwitch As DevComponents.DotNetBar.Controls.SwitchButton
        Friend WithEvents OpenLastFolderSwitch As DevComponents.DotNetBar.Controls.SwitchButton
        Friend WithEvents ProcessPlotterSwitch As DevComponents.DotNetBar.Controls.SwitchButton
        Friend WithEvents GeneratePreviewsTableLayoutPanel As System.Windows.Forms.TableLayoutPanel
        Friend WithEvents GeneratePreviewJpgSwitch As DevComponents.DotNetBar.Controls.SwitchButton
        ''' <summary>
        ''' This is a plain WinForms ComboBox, and its Text is a String even when the entries look
        ''' like numbers. Using it as a number needs a parse: Integer.TryParse returns False on text
        ''' that is not a number, whereas CInt throws.
        ''' </summary>
        Friend WithEvents GeneratePreviewPpiComboBox As System.Windows.Forms.ComboBox
        Friend WithEvents AddTrimBoxSwitch As DevComponents.DotNetBar.Controls.SwitchButton
        Friend WithEvents PerfectorSwitch As DevComponents.DotNetBar.Controls.SwitchButton
        Friend WithEvents TableLayoutPanelSeven As System.Windows.Forms.TableLayoutPanel
        Friend WithEvents ButtonThreeItem As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents ButtonTwentyFiveItem As DevComponents.DotNetBar.ButtonItem
        ''' <summary>
        ''' SuperTabControl pairs each SuperTabItem with a SuperTabControlPanel and shows a tab's
        ''' panel when that tab is selected. The controls on the other panels still exist and keep
        ''' their values while they are hidden.
        ''' </summary>
        Friend WithEvents SuperTabControlOne As DevComponents.DotNetBar.SuperTabControl
        Friend WithEvents AssignTemplateCommand As DevComponents.DotNetBar.Command
        Friend WithEvents NewImpositionTwoButton As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents LoadPdfThreeButton As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents LoadSettingsTwoButton As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents SaveSettingsTwoButton As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents SaveSettingsAsTwoButton As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents ExitProgramTwoButton As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents SuperTabControlPanelTwo As DevComponents.DotNetBar.SuperTabControlPanel
        Friend WithEvents MessagesSuperTab As DevComponents.DotNetBar.SuperTabItem
        Friend WithEvents TableLayoutPanelThirtyTwo As System.Windows.Forms.TableLayoutPanel
        Friend WithEvents LabelFourX2 As DevComponents.DotNetBar.LabelX
        ''' <summary>
        ''' TextBoxX derives from TextBox. AppendText adds text at the end and scrolls to it, while
        ''' Text &amp;= rebuilds the whole string each time, which gets slower as the text grows. A
        ''' new line needs vbCrLf; a lone vbLf shows no line break in a multiline TextBox.
        ''' </summary>
        Friend WithEvents MessagesTextBoxX As DevComponents.DotNetBar.Controls.TextBoxX
        Friend WithEvents OpenTemplateCommand As DevComponents.DotNetBar.Command
        Friend WithEvents Ean13Ean8V2Button As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents ButtonTwoCommand As DevComponents.DotNetBar.Command
        Friend WithEvents ButtonFourCommand As DevComponents.DotNetBar.Command
        Friend WithEvents ButtonEightCommand As DevComponents.DotNetBar.Command
        Friend WithEvents ButtonTwelveCommand As DevComponents.DotNetBar.Command
        Friend WithEvents ButtonSixteenCommand As DevComponents.DotNetBar.Command
        Friend WithEvents BiKlejonaAoaCommand As DevComponents.DotNetBar.Command
        Friend WithEvents BiZeszytowaAwaCommand As DevComponents.DotNetBar.Command
        Friend WithEvents BiSzytoKlejonaCommand As DevComponents.DotNetBar.Command
        Friend WithEvents BiKlejonaAnaCommand As DevComponents.DotNetBar.Command
        Friend WithEvents BiStronyPowieloneCommand As DevComponents.DotNetBar.Command
        Friend WithEvents BiKartkiPowieloneKCommand As DevComponents.DotNetBar.Command
        Friend WithEvents BiZeszytowaAnaCommand As DevComponents.DotNetBar.Command
        Friend WithEvents Bi4PowieloneCommand As DevComponents.DotNetBar.Command
        Friend WithEvents BiSzytoKlejona4Command As DevComponents.DotNetBar.Command
        Friend WithEvents ChangeFoldingSchemeCommand As DevComponents.DotNetBar.Command
        Friend WithEvents MonoRotateSheet0Command As DevComponents.DotNetBar.Command
        Friend WithEvents MonoZaJCommand As DevComponents.DotNetBar.Command
        Friend WithEvents MonoZaDpmbCommand As DevComponents.DotNetBar.Command
        Friend WithEvents MonoZaDpmcCommand As DevComponents.DotNetBar.Command
        Friend WithEvents MonoZaDnmcCommand As DevComponents.DotNetBar.Command
        Friend WithEvents MonoZaDnmbCommand As DevComponents.DotNetBar.Command
        Friend WithEvents CheckLanguageLicensesCommand As DevComponents.DotNetBar.Command
        Friend WithEvents CreatePaperDigitItemCommand As DevComponents.DotNetBar.Command
        Friend WithEvents RestoreMissingFilesCommand As DevComponents.DotNetBar.Command
        Friend WithEvents ChangePlateOffsetCommand As DevComponents.DotNetBar.Command
        Friend WithEvents ViewerIFitCommand As DevComponents.DotNetBar.Command
        Friend WithEvents ViewerMFitCommand As DevComponents.DotNetBar.Command
        Friend WithEvents NewImpositionThreeButton As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents SaveSettingsThreeButton As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents SaveSettingsAsThreeButton As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents OnOffButton As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents ChangeSetCommand As DevComponents.DotNetBar.Command
        Friend WithEvents ProcessPageItem As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents ResizeItem As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents RotateItem As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents AddSpinesItem As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents OffAllButton As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents OnAllButton As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents ButtonThirteenItem As DevComponents.DotNetBar.ButtonItem
        ''' <summary>
        ''' PanelEx is the DotNetBar panel control with its own styling. Its children are placed
        ''' relative to it and are hidden together with it.
        ''' </summary>
        Friend WithEvents BackgroundPanelEx As DevComponents.DotNetBar.PanelEx
        Friend WithEvents AwsC5Button As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents AwsC6Button As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents AwsC7Button As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents AwsC8Button As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents AwsC9Button As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents AwsC10Button As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents AwsC11Button As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents AwsC12Button As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents ButtonTwentyFourItem As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents RotatePlus90Item As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents ButtonFourteenItem As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents LicenseStatusLabelItem As DevComponents.DotNetBar.LabelItem
        Friend WithEvents TrialLabelItem As DevComponents.DotNetBar.LabelItem
        Friend WithEvents ActivationButton As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents ImposerMenuLabelItem As DevComponents.DotNetBar.LabelItem
        Friend WithEvents CreatorMenuLabelItem As DevComponents.DotNetBar.LabelItem
        Friend WithEvents ButtonTwentySixItem As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents OpenPdfITableLayoutPanel As System.Windows.Forms.TableLayoutPanel
        Friend WithEvents TableLayoutPanelNineteen As System.Windows.Forms.TableLayoutPanel
        ''' <summary>
        ''' A CircularProgress spins while IsRunning is True. It keeps spinning until code sets
        ''' IsRunning back to False, including after the work it tracks has failed.
        ''' </summary>
        Friend WithEvents PagePdfICircularProgress As DevComponents.DotNetBar.Controls.CircularProgress
        ''' <summary>
        ''' With Maximum at 0, a percentage worked out as Value * 100 / Maximum in VB gives a Double
        ''' NaN or Infinity rather than an exception. CInt of that result then throws
        ''' OverflowException.
        ''' </summary>
        Friend WithEvents FilePdfIProgressBar As DevComponents.DotNetBar.Controls.ProgressBarX
        Friend WithEvents CopySelectedToTableItem As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents CopyToAccessoriesButton As DevComponents.DotNetBar.ButtonX
        Friend WithEvents BackgroundPanelExM As DevComponents.DotNetBar.PanelEx
        Friend WithEvents OpenPdfMTableLayoutPanel As System.Windows.Forms.TableLayoutPanel
        Friend WithEvents TableLayoutPanelTwentyOne As System.Windows.Forms.TableLayoutPanel
        Friend WithEvents PagePdfMCircularProgress As DevComponents.DotNetBar.Controls.CircularProgress
        Friend WithEvents FilePdfMProgressBar As DevComponents.DotNetBar.Controls.ProgressBarX
        Friend WithEvents MultiTabClickCommand As DevComponents.DotNetBar.Command
        Friend WithEvents MonoTabClickCommand As DevComponents.DotNetBar.Command
        Friend WithEvents AutoCalculationButton As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents ButtonTwentySevenItem As DevComponents.DotNetBar.ButtonItem
        ''' <summary>
        ''' Each control field starts as Nothing when the form object is created and holds a control
        ''' only after something assigns it. Code that reads a field earlier, such as a field
        ''' initializer, gets Nothing.
        ''' </summary>
        Friend WithEvents ButtonThirtyThreeItem As DevComponents.DotNetBar.ButtonItem

        ''' <summary>
        ''' Until it is assigned this holds FormWindowState.Normal, the enum's zero value, not the
        ''' window's real state.
        ''' </summary>
        Public FormWindowStateCurrent As System.Windows.Forms.FormWindowState
        ''' <summary>
        ''' Both strings start as Nothing, not as an empty string. Concatenation treats Nothing as
        ''' empty, but calling a String method on it throws NullReferenceException.
        ''' </summary>
        Public Label_IloscPelnychArkuszy_M_Text As String
        ''' <summary>
        ''' VB's = operator treats a Nothing string as equal to "". If Label4m_Text = "" is
        ''' therefore True both before any assignment and after an empty one, while
        ''' String.Equals(Label4m_Text, "") is False before assignment.
        ''' </summary>
        Public Label4m_Text As String
        ''' <summary>
        ''' As an Integer, the sum is exact. Adding 180 to a rotation of 270 gives 450, and bringing
        ''' an angle back into 0 to 359 needs Mod 360, which gives 90.
        ''' </summary>
        Public Add180 As Integer  'ile do końcowego obrotu strony w pdf dodaje (0 lub 180)
#Region "Aktualizacja"
#End Region

        ''' <summary>
        ''' In VB every name in a list like this takes the type after the last As, so all eight are
        ''' Boolean and start False. Splitting the line needs As Boolean on each part, or the names
        ''' before the last As lose the type.
        ''' </summary>
        Public fokusaIL, fokusaIP, fokusaIG, fokusaID, fokusaIWm, fokusaIZm, fokusaIGm, fokusaIDm As Boolean
        ''' <summary>
        ''' Nothing until sized. Reading an element or Length before then throws
        ''' NullReferenceException.
        ''' </summary>
        Public wektor() As String

#Region "Rysowanie_CTP"
        ''' <summary>
        ''' Holds a reference to a grid, not a copy of one. Once another grid is assigned here,
        ''' every later access through tabela acts on that grid.
        ''' </summary>
        Public tabela As DevComponents.DotNetBar.Controls.DataGridViewX
#End Region
        ''' <summary>
        ''' The three arrays are Nothing until sized, and each slot is Nothing until a ButtonItem is
        ''' stored in it.
        ''' </summary>
        Public itemi As DevComponents.DotNetBar.ButtonItem()
        ''' <summary>
        ''' ReDim itemm(n) makes n + 1 slots with indexes 0 to n, so ReDim itemm(4) gives five
        ''' slots. ReDim without Preserve drops every stored ButtonItem reference. ReDim Preserve
        ''' keeps them and can change only the last bound.
        ''' </summary>
        Public itemm As DevComponents.DotNetBar.ButtonItem()
        ''' <summary>
        ''' These arrays hold references. Storing one ButtonItem in two arrays makes both slots
        ''' point to the same item. Setting a slot to Nothing leaves the item itself in whatever bar
        ''' or container hosts it.
        ''' </summary>
        Public itemy As DevComponents.DotNetBar.ButtonItem()
        ''' <summary>
        ''' All three strings are Nothing until assigned, not empty strings.
        ''' </summary>
        Public CB_papier_cyfra_text As String
        ''' <summary>
        ''' A ComboBox returns "" from Text when it is empty, never Nothing. With VB's =, this field
        ''' compares equal to that "" while still unassigned; with String.Equals, it does not.
        ''' </summary>
        Public CB_papier_offset_text As String
        ''' <summary>
        ''' Strings are immutable, so text copied from a control's Text does not follow later edits
        ''' in that control. The field keeps the text as it was when it was assigned.
        ''' </summary>
        Public CB_plates_text As String
        ''' <summary>
        ''' By the same rule as the Boolean list above, all six names here are Single and start at
        ''' 0.
        ''' </summary>
        Public Final_HPZ, Final_VPZ, NUD_Sg_i_temp, NUD_Sd_i_temp, NUD_Sl_i_temp, NUD_Sp_i_temp As Single
        ''' <summary>
        ''' The row and column indexes start at 0. A DataGridView also uses 0 for its first row and
        ''' first column, so 0 alone cannot tell "nothing chosen yet" apart from the first cell.
        ''' </summary>
        Public wybrany_wiersz As Integer
        ''' <summary>
        ''' DataGridView cell events report RowIndex and ColumnIndex, and a click on a header gives
        ''' -1 for the row or for the column. A value stored from an event without a check can be
        ''' -1, and using it as an index then throws ArgumentOutOfRangeException.
        ''' </summary>
        Public wybrana_kolumna As Integer
        ''' <summary>
        ''' Row indexes are positions, not identities. After a sort, or an insert or delete above
        ''' the row, the same number points to a different row, so a stored index holds only until
        ''' the rows change.
        ''' </summary>
        Public wybrany_wiersz_DOWN As Integer
        ''' <summary>
        ''' Column Index follows collection order, counts hidden columns, and stays the same when
        ''' the user drags a column to a new place; only DisplayIndex changes then.
        ''' </summary>
        Public wybrana_kolumna_DOWN As Integer
        ''' <summary>
        ''' Starts at 0 until assigned.
        ''' </summary>
        Public wybrana_strona As Integer
        ''' <summary>
        ''' The old* fields start at 0 and False until assigned. A comparison made before the first
        ''' assignment compares against 0 or False, not against a value any control held.
        ''' </summary>
        Public oldNUD_Sl_i As Single
        ''' <summary>
        ''' A Single keeps about seven significant digits. 12345.678 stored here reads back as
        ''' 12345.68, so a value with more digits than that does not survive the trip through this
        ''' field unchanged.
        ''' </summary>
        Public oldNUD_Sp_i As Single
        Public oldNUD_Sg_i As Single
        Public oldNUD_Sd_i As Single
        ''' <summary>
        ''' A Boolean copy keeps the value it had when it was assigned and does not follow the
        ''' control. It differs from the control whenever the control changes after the copy is
        ''' taken.
        ''' </summary>
        Public oldChB_SpadyRowne_i As Boolean
        ''' <summary>
        ''' In VB, CInt(True) is -1, not 1, so a Boolean turned into a number gives -1 or 0.
        ''' Convert.ToInt32(True) gives 1, so the two conversions disagree for True.
        ''' </summary>
        Public oldPrzelacznikPasery2 As Boolean
        ''' <summary>
        ''' Xor of a stored Boolean and the current one is True exactly when the two differ: False
        ''' Xor True gives True, and True Xor True gives False.
        ''' </summary>
        Public oldPrzelacznikUchida As Boolean

    End Class
End Namespace
