' Declares the fields of an options form built on the DotNetBar Office 2007 form base. It holds
' numeric spinners, a navigation pane whose panels are paired with button items, switch buttons,
' labels and picture boxes. Next to the controls it keeps six public groups of color settings,
' each with the same eight-field layout. The fields have no initializers, so until something
' assigns them the Booleans are False, the numbers are zero, and the strings and object references
' are Nothing.
Namespace Prinera
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_Opcje
    Inherits DevComponents.DotNetBar.Office2007Form

    'Required by the Windows Form Designer
    Private _components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Declared WithEvents, so methods in this class can use Handles clauses to subscribe to these
    ''' spinners' events, such as value changes.
    ''' </summary>
    Friend WithEvents NUD_PolozenieNumeru As System.Windows.Forms.NumericUpDown
    Friend WithEvents NUD_PolozenieRamki As System.Windows.Forms.NumericUpDown
    Friend WithEvents NUD_PolozenieKodu As System.Windows.Forms.NumericUpDown
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    ''' <summary>
    ''' The pane switches between its panels; each ButtonItemN declared after a NavigationPanePanelN
    ''' is its selector in the pane's button list.
    ''' </summary>
    Friend WithEvents NavigationPane As DevComponents.DotNetBar.NavigationPane
    Friend WithEvents NavigationPanePanel9 As DevComponents.DotNetBar.NavigationPanePanel
    Friend WithEvents ButtonItem9 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents NavigationPanePanel2 As DevComponents.DotNetBar.NavigationPanePanel
    Friend WithEvents ButtonItem2 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents NavigationPanePanel3 As DevComponents.DotNetBar.NavigationPanePanel
    Friend WithEvents ButtonItem3 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents NavigationPanePanel4 As DevComponents.DotNetBar.NavigationPanePanel
    Friend WithEvents ButtonItem4 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents NavigationPanePanel5 As DevComponents.DotNetBar.NavigationPanePanel
    Friend WithEvents ButtonItem5 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents NavigationPanePanel6 As DevComponents.DotNetBar.NavigationPanePanel
    Friend WithEvents ButtonItem6 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents NavigationPanePanel7 As DevComponents.DotNetBar.NavigationPanePanel
    Friend WithEvents NavigationPanePanel8 As DevComponents.DotNetBar.NavigationPanePanel
    Friend WithEvents ButtonItem8 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents NavigationPanePanel1 As DevComponents.DotNetBar.NavigationPanePanel
    Friend WithEvents ButtonItem1 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents LabelX5 As DevComponents.DotNetBar.LabelX
    ''' <summary>
    ''' SwitchButton controls expose a Boolean on/off state, so each of these stands for one yes/no
    ''' option on the form.
    ''' </summary>
    Friend WithEvents SB_PaskiDensytometryczneNad As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents PictureBoxB As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBoxA As System.Windows.Forms.PictureBox
    Friend WithEvents TableLayoutPanel3 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents SB_OznaczenieSzerokosciArkuszaZMB As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents LabelX2 As DevComponents.DotNetBar.LabelX
    Friend WithEvents SB_Linearyzacja As DevComponents.DotNetBar.Controls.SwitchButton

    ''' <summary>
    ''' The first color group uses the zc and CutMark prefixes instead of the sum_ pattern but keeps
    ''' the same layout: a spot flag, a name, a Byte Tinta limited to 0 to 255, four Int32 channels
    ''' named for cyan, magenta, yellow and black, and a DynamicPDF Color.
    ''' </summary>
    Public zcSpot As Boolean
    Public zcName As String
    Public zcTinta As Byte
    Public CutMarkCyan As Int32
    Public CutMarkMagenta As Int32
    Public CutMarkYellow As Int32
    Public CutMarkBlack As Int32
    Public CutMarkColor As ceTe.DynamicPDF.Color
    ''' <summary>
    ''' Each of the five sum_ groups below repeats that layout. The group is identified by the infix
    ''' after sum_, and its Color field is named K_sum_ followed by the same infix.
    ''' </summary>
    Public sum_b_Spot As Boolean
    Public sum_b_Name As String
    Public sum_b_Tinta As Byte
    Public sum_b_C As Int32
    Public sum_b_M As Int32
    Public sum_b_Y As Int32
    Public sum_b_K As Int32
    Public K_sum_b As ceTe.DynamicPDF.Color
    Public sum_n_Spot As Boolean
    Public sum_n_Name As String
    Public sum_n_Tinta As Byte
    Public sum_n_C As Int32
    Public sum_n_M As Int32
    Public sum_n_Y As Int32
    Public sum_n_K As Int32
    Public K_sum_n As ceTe.DynamicPDF.Color
    Public sum_m_Spot As Boolean
    Public sum_m_Name As String
    Public sum_m_Tinta As Byte
    Public sum_m_C As Int32
    Public sum_m_M As Int32
    Public sum_m_Y As Int32
    Public sum_m_K As Int32
    Public K_sum_m As ceTe.DynamicPDF.Color
    Public sum_txt_Spot As Boolean
    Public sum_txt_Name As String
    Public sum_txt_Tinta As Byte
    Public sum_txt_C As Int32
    Public sum_txt_M As Int32
    Public sum_txt_Y As Int32
    Public sum_txt_K As Int32
    Public K_sum_txt As ceTe.DynamicPDF.Color
    Public sum_cnt_Spot As Boolean
    Public sum_cnt_Name As String
    Public sum_cnt_Tinta As Byte
    Public sum_cnt_C As Int32
    Public sum_cnt_M As Int32
    Public sum_cnt_Y As Int32
    Public sum_cnt_K As Int32
    Public K_sum_cnt As ceTe.DynamicPDF.Color

End Class
End Namespace
