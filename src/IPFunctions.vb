Public Module IPFunctions

    ''' <summary>
    ''' 1 when both IPv4 addresses fall in the same subnet under mask, 0 when they do not, -1 when
    ''' an address or the mask cannot be read.
    ''' </summary>
    Public Function IsAddressOnSameSubnet(ByVal address1 As String, ByVal address2 As String, ByVal mask As String) As Integer
        Dim ip1, ip2, ipmask As System.Net.IPAddress
        If Not System.Net.IPAddress.TryParse(Trim(address1), ip1) Or Not System.Net.IPAddress.TryParse(Trim(address2), ip2) Or Not System.Net.IPAddress.TryParse(Trim(mask), ipmask) Then Return -1
        Dim b1() As Byte = ip1.GetAddressBytes(), b2() As Byte = ip2.GetAddressBytes(), m() As Byte = ipmask.GetAddressBytes()
        If b1.Length <> 4 Or b2.Length <> 4 Or m.Length <> 4 Then Return -1
        For i As Integer = 0 To 3
            If (b1(i) And m(i)) <> (b2(i) And m(i)) Then Return 0
        Next
        Return 1
    End Function

    ''' <summary>
    ''' The dotted mask of a prefix length: "24" gives "255.255.255.0".
    ''' </summary>
    Public Function BitsToMask(ByVal bits As String) As String
        Dim n As Integer = Math.Max(0, Math.Min(32, CInt(Val(bits))))
        Dim mask As Long = (&HFFFFFFFFL << (32 - n)) And &HFFFFFFFFL
        Return (mask >> 24) & "." & ((mask >> 16) And 255) & "." & ((mask >> 8) And 255) & "." & (mask And 255)
    End Function

End Module
