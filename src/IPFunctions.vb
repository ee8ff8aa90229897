Public Module IPFunctions

    Public Function IsAddressOnSameSubnet(ByVal address1 As String, ByVal address2 As String, ByVal mask As String) As Integer
        Throw New NotImplementedException("issue 7")
    End Function

    Public Function BitsToMask(ByVal bits As String) As String
        Throw New NotImplementedException("issue 7")
    End Function

End Module
