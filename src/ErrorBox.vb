''' <summary>
''' Shows a failure to the user: a title, a heading, the message and the details for support.
''' </summary>
Public Class ErrorBox

    Public Sub notify(ByVal title As String, ByVal heading As String, ByVal message As String, ByVal details As String)
        Me.Text = title
        lblHeading.Text = heading
        lblMessage.Text = message
        txtDetails.Text = details
        ' Not modal, so a failure inside a load does not stop the load.
        Me.Show()
        Me.BringToFront()
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

End Class
