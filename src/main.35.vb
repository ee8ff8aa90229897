Partial Public Class main

    Public Sub ShowControllerInfo(ByVal index As Integer)
        Throw New NotImplementedException("issue 11")
    End Sub

    Public Sub ShowBestPracticesController(ByVal index As Integer)
        Throw New NotImplementedException("issue 11")
    End Sub

End Class
