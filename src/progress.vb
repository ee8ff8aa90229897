Public Class progress
    Inherits System.Windows.Forms.Form

    Public Property status As String
        Get
            Throw New NotImplementedException("issue 4")
        End Get
        Set(ByVal value As String)
            Throw New NotImplementedException("issue 4")
        End Set
    End Property
End Class
