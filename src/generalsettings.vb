''' <summary>
''' Settings dialog where cancelling reloads the stored values, OK saves the current ones, and
''' btLoadDef returns them to their defaults.
''' </summary>
Public Class generalsettings
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' Reload throws away any unsaved edits made in this dialog.
        My.Settings.Reload()
        Me.Close()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btOK.Click
        Me.tabControl1.SelectedTab = Me.tabControllerChecks
        My.Settings.Save()
        Me.Close()
    End Sub
    Private Sub btLoadDef_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Cursor = Cursors.WaitCursor
        ' Reset restores the default values and also persists them.
        My.Settings.Reset()
        Me.Cursor = Cursors.Default
        Me.Refresh()
    End Sub

End Class
