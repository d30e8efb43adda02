Imports System.Runtime.Serialization

''' <summary>
''' Thrown by LicenseServer.GetLicense when every floating licence is taken.
''' </summary>
<Serializable()>
Public Class LicenseLimitException
    Inherits Exception

    Private ReadOnly _limit As Integer

    Public Sub New(ByVal limit As Integer)
        MyBase.New(String.Format("All {0} floating licences are in use", limit))
        _limit = limit
    End Sub

    Protected Sub New(ByVal info As SerializationInfo, ByVal context As StreamingContext)
        MyBase.New(info, context)
        _limit = info.GetInt32("Limit")
    End Sub

    Public ReadOnly Property Limit() As Integer
        Get
            Return _limit
        End Get
    End Property

    Public Overrides Sub GetObjectData(ByVal info As SerializationInfo, ByVal context As StreamingContext)
        MyBase.GetObjectData(info, context)
        info.AddValue("Limit", _limit)
    End Sub

End Class
