Partial Module ngwc_parser

    Private Sub GetNG24txpower()
        Throw New NotImplementedException("issue 8")
    End Sub

    Private Sub GetNG5Coverage()
        Throw New NotImplementedException("issue 8")
    End Sub

    Private Sub GetNG5Group()
        Throw New NotImplementedException("issue 8")
    End Sub

    Private Sub GetNG5Monitor()
        Throw New NotImplementedException("issue 8")
    End Sub

    Private Sub GetNG5txpower()
        Throw New NotImplementedException("issue 8")
    End Sub

    Private Sub GetNGAPGlobal()
        Throw New NotImplementedException("issue 8")
    End Sub

    Private Function apbyname(ByVal thisap As ap) As Boolean
        Throw New NotImplementedException("issue 8")
    End Function

End Module
