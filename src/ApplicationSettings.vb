Public Class ApplicationSettings


    ''' <summary>
    ''' Reload undoes the edits that the bindings have already pushed into My.Settings.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        My.Settings.Reload()
        Me.Close()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btOK.Click
        ' Mono does not push the text of a drop-down list into its bound setting.
        My.Settings.APIdentity = cmbAPIdentity.Text
        My.Settings.ApplicationChecks = cmdCheckTypes.Text
        My.Settings.Save()

        Me.Close()
    End Sub

    Private Sub btLoadDef_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Cursor = Cursors.WaitCursor
        My.Settings.Reset()
        Me.Cursor = Cursors.Default
        Me.Refresh()
    End Sub

    Private Sub btnWorkingDirectory_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnWorkingDirectory.Click
        If FolderBrowserDialog1.ShowDialog() = DialogResult.OK Then
            ' The binding copies this text into the setting.
            txtWorkingDirectory.Text = FolderBrowserDialog1.SelectedPath
        End If
    End Sub

    Private Sub ApplicationSettings_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub
End Class
