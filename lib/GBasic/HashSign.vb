''' <summary>
''' Fiscal signatures: the Base64 SHA-256 digest of the signed data.
''' </summary>
Public Class HashSign
    Public Shared Function Sign(ByVal Data As Byte()) As String
        Using Sha As System.Security.Cryptography.SHA256 = System.Security.Cryptography.SHA256.Create()
            Return Convert.ToBase64String(Sha.ComputeHash(Data))
        End Using
    End Function

    Public Shared Function Verify(ByVal Data As Byte(), ByVal Signature As String) As Boolean
        Return Not String.IsNullOrEmpty(Signature) AndAlso Sign(Data) = Signature
    End Function
End Class
