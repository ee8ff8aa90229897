''' <summary>
''' Closes the dialog either keeping or discarding changes to My.Settings: btOK saves them, Button2
''' reloads the stored values.
''' </summary>
Public Class AuditSettings

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' Reload replaces any unsaved in-memory setting changes with the last saved values.
        My.Settings.Reload()
        Me.Close()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btOK.Click
        ' Save persists the current setting values before the form closes.
        My.Settings.Save()
        Me.Close()
    End Sub

    Private Sub AuditSettings_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

End Class
