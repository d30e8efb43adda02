' Declares the designer half of a DotNetBar Office2007-styled dialog, holding its switch buttons,
' numeric inputs, layout panels and OK, cancel and save buttons as WithEvents fields so handlers
' can bind to them, and releasing its component container on disposal.
Namespace Prinera
    <Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
    Partial Class Znaczniki_Paski
        Inherits DevComponents.DotNetBar.Office2007Form

        'Required by the Windows Form Designer
        Private _components As System.ComponentModel.IContainer

        Friend WithEvents SB_PrzytnijPasek As DevComponents.DotNetBar.Controls.SwitchButton
        Friend WithEvents tlp3 As TableLayoutPanel
        Friend WithEvents tlp1 As TableLayoutPanel
        Friend WithEvents btn_Anuluj As DevComponents.DotNetBar.ButtonX
        Friend WithEvents btn_OK As DevComponents.DotNetBar.ButtonX
        Friend WithEvents tlp7 As TableLayoutPanel
        Friend WithEvents btn_ZapiszDefault As DevComponents.DotNetBar.ButtonX
        Friend WithEvents sb_PASKI As DevComponents.DotNetBar.Controls.SwitchButton
        Friend WithEvents btn_ZapiszDomyslne As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents nud_IloscStref As NumericUpDown
        Friend WithEvents nud_Paski_SzerokoscKostki As NumericUpDown
        Friend WithEvents nud_Paski_WysokoscKostki As NumericUpDown
        Friend WithEvents nud_OdsuniecieBrodzikow As NumericUpDown
        Friend WithEvents nud_OdcieciePaska As NumericUpDown

        Private _loadedFileName As String
        ''' <summary>
        ''' Starts False, so the dialog counts as unconfirmed until code sets it.
        ''' </summary>
        Private _confirmed As Boolean = False

        ''' <summary>
        ''' InitializeComponent must run first so the control fields exist before any later setup
        ''' touches them.
        ''' </summary>
        Sub New()
            ' This call is required by the designer.
            InitializeComponent()
            ' Add any initialization after the InitializeComponent() call.
        End Sub

        'Form overrides dispose to clean up the component list.
        <System.Diagnostics.DebuggerNonUserCode()>
        Protected Overrides Sub Dispose(ByVal disposing As Boolean)
            ' The container is released only when disposing is True and it was created.
            If disposing AndAlso _components IsNot Nothing Then
                _components.Dispose()
            End If
            ' Base disposal runs last on every path, whichever branch was taken.
            MyBase.Dispose(disposing)
        End Sub
    End Class
End Namespace
