Public Class AboutBox1
    Inherits System.Windows.Forms.Form

    Public Sub New()
        Throw New NotImplementedException("issue 4")
    End Sub
End Class
