Namespace PermissionFlags
''' <summary>
''' Makes the random passwords of the PDF security settings (SettingsExporter's owner, user and default passwords).
''' </summary>
Friend NotInheritable Class PermissionBuilder
    Private Shared ReadOnly Rng As New System.Security.Cryptography.RNGCryptoServiceProvider()

    ''' <summary>A 16-character password drawn from the character groups switched on.</summary>
    Public Shared Function GeneratePassword(ByVal lower As Boolean, ByVal upper As Boolean, ByVal digits As Boolean, ByVal symbols As Boolean) As String
        Dim chars As String = If(lower, "abcdefghijkmnopqrstuvwxyz", "") & If(upper, "ABCDEFGHJKLMNPQRSTUVWXYZ", "") &
                              If(digits, "23456789", "") & If(symbols, "!#$%&*+-=?@", "")
        If chars.Length = 0 Then chars = "abcdefghijkmnopqrstuvwxyz"
        Dim bytes(15) As Byte
        Rng.GetBytes(bytes)
        Dim sb As New System.Text.StringBuilder(16)
        For Each b As Byte In bytes
            sb.Append(chars(b Mod chars.Length))
        Next
        Return sb.ToString()
    End Function
End Class
End Namespace
