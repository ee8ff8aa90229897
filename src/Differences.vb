''' <summary>
''' Lists the differences DiffTool found between two config sets: one line each, checked lines are
''' the ones copied.
''' </summary>
Public Class Differences

    Private Sub Differences_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        lview.Columns.Add("Type", 80)
        lview.Columns.Add("Name", 120)
        lview.Columns.Add("Difference", 120)
        lview.Columns.Add("Initial", 120)
        lview.Columns.Add("Compared to", 120)
    End Sub

    Private Sub checkall_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles checkall.Click
        For Each item As ListViewItem In lview.Items
            item.Checked = True
        Next
    End Sub

    Private Sub uncheckall_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles uncheckall.Click
        For Each item As ListViewItem In lview.Items
            item.Checked = False
        Next
    End Sub

    Private Sub bt_copy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt_copy.Click
        Dim text As String = ""
        For Each item As ListViewItem In lview.CheckedItems
            For Each subitem As ListViewItem.ListViewSubItem In item.SubItems
                text = text & subitem.Text & vbTab
            Next
            text = text & vbCrLf
        Next
        If text <> "" Then
            Try
                Clipboard.SetDataObject(text)
            Catch ex As System.Runtime.InteropServices.ExternalException
                ErrorBox.notify("Internal Error", "Error while copying information to clipboard", "Please send config file to support@mail.example, and description of steps to reproduce", "")
            End Try
        End If
    End Sub

End Class
