''' <summary>
''' A seat handed out by LicenseServer. It stays on the server and crosses remoting by reference, so
''' Release and Renew run there.
''' </summary>
Public Class FloatingLicense
    Inherits MarshalByRefObject

    Private ReadOnly _client As String

    Public Sub New(ByVal client As String)
        _client = client
    End Sub

    Public ReadOnly Property Client() As String
        Get
            Return _client
        End Get
    End Property

    Public Sub Release()
        LicenseServer.Instance.ReleaseLicense(Me)
    End Sub

    ''' <summary>
    ''' Throws when the server no longer holds this seat.
    ''' </summary>
    Public Sub Renew()
        If LicenseServer.Instance.GetLicense(_client) IsNot Me Then
            Throw New InvalidOperationException("The licence was removed")
        End If
    End Sub

    Public Overrides Function InitializeLifetimeService() As Object
        Return Nothing
    End Function

End Class
