Namespace Prinera
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Form_Autoobliczanie
    Inherits DevComponents.DotNetBar.Office2007Form

    'Required by the Windows Form Designer
    Private _components As System.ComponentModel.IContainer

    Private _previousCellValue As Integer
    Private StopRequested As Boolean = False

    Public NowyNaklad As Integer
    Public PlikPDFWygenerowany As Boolean = False

    ''' <summary>
    ''' Konstruktor okienka
    ''' </summary>
    Public Sub New()
        ' To wywołanie jest wymagane przez konstruktor projektanta formularzy systemu Windows.
        InitializeComponent()

        ' Dodaj wszelkie inicjalizacje po wywołaniu metody InitializeComponent().
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes the base Dispose run even if disposing the components throws, so
        ' the form's own handle is still released.
        Try
            ' Components are disposed only on the explicit Dispose path. On the finalizer path
            ' (disposing False) other managed objects may already be gone.
            If disposing AndAlso _components IsNot Nothing Then
                _components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    ''' <summary>
    ''' Prices are copied from the settings when the dialog is created. Later changes to the
    ''' settings do not reach this instance unless the field is assigned again.
    ''' </summary>
    Public CenaArkusza As Single = My.MySettings.Default.CenaArkusza
    Public CenaNarzadu As Single = My.MySettings.Default.CenaNarzadu
    ''' <summary>
    ''' Rows times columns gives the items per sheet, e.g. 3 rows and 4 columns make 12. This is
    ''' read once when the dialog is created, so later changes on Form_Glowna are not picked up by
    ''' an open dialog. CInt uses banker's rounding if the product is fractional.
    ''' </summary>
    Public UsagePerSheet As Integer = CInt(Form_Glowna.NUD_UzytkiWiersze.Value * Form_Glowna.NUD_UzytkiKolumny.Value) 'uzyskujemy liczbę sztuk na arkuszu

    Public maxwierszy As Integer
    Public naklady As String()
    ''' <summary>
    ''' Starting at 0 means the first positive run read becomes the maximum.
    ''' </summary>
    Public maxnaklad As Integer = 0
    Public minnaklad As Integer
    Public CostTotal As Integer
    Public NakladArkusza As Integer
    Public NWD_true As Integer

    Public NadmiarArkuszy As Integer
    Public NakladyArkuszy As Integer()
    Public NakladyPrac As Integer()

    Public MinimalnaIloscArkuszy As Integer

    Public ZmianaNakladuArkusza As Boolean = False

    Public Allowed As Boolean = False

    Public arraytemp As String(,)
    Public FinalnaTablicaRozkladow As String(,,)

    Public ObliczonyRozkladTAKNIE As Boolean()

End Class
End Namespace
