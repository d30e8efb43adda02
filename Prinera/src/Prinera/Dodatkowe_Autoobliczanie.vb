' Declares the designer side of a form class that holds auto-calculation state in public fields.
' The constructor builds the form's controls, and Dispose releases the component container before
' disposing the base form.
Namespace Prinera
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Dodatkowe_Autoobliczanie
    Inherits DevComponents.DotNetBar.Office2007Form

    'Required by the Windows Form Designer
    Private _components As System.ComponentModel.IContainer

    Private _pageCounter As Integer
    Private _cancelRequested As Boolean = False

    Public NowyNaklad As Integer
    Public PlikPDFWygenerowany As Boolean = False

    ''' <summary>
    ''' These initializers run once per instance, before the constructor body, so later changes to
    ''' the saved settings don't reach an open form.
    ''' </summary>
    Public CenaArkusza As Single = My.Settings.CenaArkusza
    Public CenaNarzadu As Single = My.Settings.CenaNarzadu
    ''' <summary>
    ''' Sheet usage is the main form's row count times its column count, e.g. 3 rows and 4 columns
    ''' give 12.
    ''' </summary>
    Public UsagePerSheet As Integer = CInt(My.Forms.Form_Glowna.NUD_UzytkiWiersze.Value * My.Forms.Form_Glowna.NUD_UzytkiKolumny.Value)

    Public maxwierszy As Integer

    Public naklady() As String
    Public maxnaklad As Integer = 0
    Public minnaklad As Integer

    Public RunCount As Integer
    Public NakladArkusza As Integer               'docelowy naklad Arkusza - do tabeli Mind
    Public NWD_true As Integer
    Public NadmiarArkuszy As Integer     'ilosc nadmiaorw arkuszy


    Public NakladyArkuszy() As Integer
    Public NakladyPrac() As Integer

    Public MinimalnaIloscArkuszy As Integer              'najmniejsza ilosć arkuszy

    Public ZmianaNakladuArkusza As Boolean = False

    Public CanUpdate As Boolean = False

    Public arraytemp(,) As String
    Public FinalnaTablicaRozkladow(,,) As String
    Public ObliczonyRozkladTAKNIE() As Boolean

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' Components are released only when disposing is True, meaning Dispose was called
            ' directly.
            If disposing AndAlso _components IsNot Nothing Then
                _components.Dispose()
            End If
        Finally
            ' This sits in Finally so the base form is disposed even if releasing the components
            ' throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
End Namespace
