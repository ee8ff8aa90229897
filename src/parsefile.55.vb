Partial Module parsefile

    Public Function GetWlans() As Integer
        Throw New NotImplementedException("issue 7")
    End Function

    Public Function GetLDAP() As Integer
        Throw New NotImplementedException("issue 7")
    End Function

    Public Function GetHreap() As Integer
        Throw New NotImplementedException("issue 7")
    End Function

    Public Sub CheckWLAN()
        Throw New NotImplementedException("issue 7")
    End Sub

    Public Sub CheckRRMConfig()
        Throw New NotImplementedException("issue 7")
    End Sub

    Public Sub checkVoiceAutoRF()
        Throw New NotImplementedException("issue 7")
    End Sub

    Public Sub ExportControllerInfo(ByVal filename As String, ByVal delimiter As String)
        Throw New NotImplementedException("issue 7")
    End Sub

End Module
