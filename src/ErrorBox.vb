Public Class ErrorBox
    Inherits System.Windows.Forms.Form

    Public Sub notify(ByVal title As String, ByVal heading As String, ByVal message As String, ByVal details As String)
        Throw New NotImplementedException("issue 4")
    End Sub
End Class
