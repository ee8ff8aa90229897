''' <summary>
''' Shows the step that a long job is at.
''' </summary>
Public Class progress

    Public Property status() As String
        Get
            Return lblStatus.Text
        End Get
        Set(ByVal value As String)
            lblStatus.Text = value
            ' The job runs on the UI thread, so the window's messages are handled at each step:
            ' under Mono a shown window appears and redraws only then.
            My.Application.DoEvents()
        End Set
    End Property

End Class
