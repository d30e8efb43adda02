Namespace Prinera
Partial Public Class Dodatkowe_NakStary
    ''' <summary>The texts the test run of this tool (OnGenerateClicked) uses under the name CultureInfo: the answer button of the
    ''' optimisation question, and the pieces of the test file name "Test_Impozycja_N.pdf" in PDF\Wynikowe.</summary>
    Private NotInheritable Class CultureInfo
        Public Shared ReadOnly Property txt_Tak As String
            Get
                Return My.Resources.ResourceStrings.txtTak
            End Get
        End Property
        Public Const txt_Test As String = "Test", txt_Impozycja_N As String = "_Impozycja_N", pdf As String = ".pdf"
    End Class
End Class
End Namespace
