''' <summary>
''' Shows the message catalogue in a grid where each message's activation flag can be toggled, and
''' keeps the best-practice enable lists on MDIMain in step with those flags. On load the catalogue
''' is sorted by ID and added row by row, so a grid row index equals the index of the same message
''' in messages.messagesClassDB. The click handler depends on this to find the message it changes.
''' Toggling a message whose Category is 1 adds or removes a BestPracticesEnable chosen by the
''' message's ID range, and closing the form saves the catalogue with its flags.
''' </summary>
Public Class msgActivationList

    Private Sub messagelist_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load


        grdMessages.Rows.Clear()
        Dim strCategory As String = ""
        Dim tempControl As New CheckBox
        ' Sorting before filling the grid is what lets row numbers double as catalogue indexes
        ' later. List.Sort reorders the shared list itself, so every other user of messagesClassDB
        ' also sees it in ID order.
        messages.messagesClassDB.Sort(Function(x, y) x.ID.CompareTo(y.ID))

        For Each message As messages.MessageClass In messages.messagesClassDB
            ' The level value does double duty: it selects the category label here, and below it
            ' is passed to Color.FromArgb as the row's background, so rows of one category share
            ' one tint.
            Select Case message.level
                Case &HFFB0C4DE
                    strCategory = "Informational"
                Case &HFFFF0000
                    strCategory = "Error"
                Case &HFFFFFFE0
                    strCategory = "Warning"
            End Select
            ' Column order matters: column 1 holds the Activated flag, which is the only column
            ' the click handler reacts to.
            grdMessages.Rows.Add(New Object() { message.ID, message.Activated, strCategory, message.text })
            ' The row just added is the last one, so Rows.Count - 1 addresses it and receives the
            ' color taken from the message's level.
            grdMessages.Rows(grdMessages.Rows.Count - 1).DefaultCellStyle.BackColor = Color.FromArgb(message.level)
        Next
        grdMessages.AutoResizeColumns()
    End Sub

    ''' <summary>
    ''' The catalogue is saved with its activation flags, so the next start reads them back.
    ''' </summary>
    Private Sub msgActivationList_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        messages.saveMessagesDB()
    End Sub

    Public Sub New()
        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub


    ''' <summary>
    ''' Reacts only to clicks in the Activated column; RowIndex is -1 for the header row, which the
    ''' check skips. The cell value is flipped here in code, and the same row index reaches into
    ''' messages.messagesClassDB, so grid and list must still be in the order set on load.
    ''' </summary>
    Private Sub myDataGrid_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grdMessages.CellContentClick
        If e.ColumnIndex = 1 AndAlso e.RowIndex >= 0 Then
            ' When the flag was on it is turned off. For a best-practice message (Category 1), the
            ' matching entry is then taken out of the MDIMain list picked by ID range. For
            ' example, an ID of 40012 falls in 40000 To 40999 and is searched for in
            ' BestPracticesLists.Voice.
            If CBool(grdMessages.Rows(e.RowIndex).Cells(e.ColumnIndex).Value) Then
                grdMessages.Rows(e.RowIndex).Cells(e.ColumnIndex).Value() = False
                messages.messagesClassDB(e.RowIndex).Activated = False
                If messages.messagesClassDB(e.RowIndex).Category = 1 Then
                    Dim tempID As Integer = messages.messagesClassDB(e.RowIndex).ID
                    ' A fresh BestPracticesEnable is built from the ID only to obtain the
                    ' bestPracticesID to compare against. It is not itself in any list, so
                    ' matching is by that value and not by reference.
                    Dim tempBPEnable As New BestPracticesEnable(tempID)
                    Select Case tempID
                        Case 20000 To 20999
                            For Each item As BestPracticesEnable In MDIMain.BestPracticesLists.AP
                                If item.bestPracticesID = tempBPEnable.bestPracticesID Then
                                    ' Exit Sub right after Remove stops the For Each before it
                                    ' moves on over the list it has just changed. As a result,
                                    ' only the first entry with that bestPracticesID is removed.
                                    MDIMain.BestPracticesLists.AP.Remove(item)
                                    Exit Sub
                                End If
                            Next
                        Case 30000 To 30999
                            For Each item As BestPracticesEnable In MDIMain.BestPracticesLists.General
                                If item.bestPracticesID = tempBPEnable.bestPracticesID Then
                                    MDIMain.BestPracticesLists.General.Remove(item)
                                    Exit Sub
                                End If
                            Next
                        Case 40000 To 40999
                            For Each item As BestPracticesEnable In MDIMain.BestPracticesLists.Voice
                                If item.bestPracticesID = tempBPEnable.bestPracticesID Then
                                    MDIMain.BestPracticesLists.Voice.Remove(item)
                                    Exit Sub
                                End If
                            Next
                        Case 50000 To 50999
                            For Each item As BestPracticesEnable In MDIMain.BestPracticesLists.Mobility
                                If item.bestPracticesID = tempBPEnable.bestPracticesID Then
                                    MDIMain.BestPracticesLists.Mobility.Remove(item)
                                    Exit Sub
                                End If
                            Next
                        Case 60000 To 60999
                            For Each item As BestPracticesEnable In MDIMain.BestPracticesLists.RF
                                If item.bestPracticesID = tempBPEnable.bestPracticesID Then
                                    MDIMain.BestPracticesLists.RF.Remove(item)
                                    Exit Sub
                                End If
                            Next
                        Case 70000 To 70999
                            For Each item As BestPracticesEnable In MDIMain.BestPracticesLists.MEsh
                                If item.bestPracticesID = tempBPEnable.bestPracticesID Then
                                    MDIMain.BestPracticesLists.MEsh.Remove(item)
                                    Exit Sub
                                End If
                            Next
                        Case 80000 To 80999
                            For Each item As BestPracticesEnable In MDIMain.BestPracticesLists.Spectralink
                                If item.bestPracticesID = tempBPEnable.bestPracticesID Then
                                    MDIMain.BestPracticesLists.Spectralink.Remove(item)
                                    Exit Sub
                                End If
                            Next
                        Case 90000 To 90999
                            For Each item As BestPracticesEnable In MDIMain.BestPracticesLists.Vocera
                                If item.bestPracticesID = tempBPEnable.bestPracticesID Then
                                    MDIMain.BestPracticesLists.Vocera.Remove(item)
                                    Exit Sub
                                End If
                            Next
                        Case 100000 To 100999
                            For Each item As BestPracticesEnable In MDIMain.BestPracticesLists.Flex
                                If item.bestPracticesID = tempBPEnable.bestPracticesID Then
                                    MDIMain.BestPracticesLists.Flex.Remove(item)
                                    Exit Sub
                                End If
                            Next
                        Case 110000 To 110999
                            For Each item As BestPracticesEnable In MDIMain.BestPracticesLists.BYOD
                                If item.bestPracticesID = tempBPEnable.bestPracticesID Then
                                    MDIMain.BestPracticesLists.BYOD.Remove(item)
                                    Exit Sub
                                End If
                            Next
                        Case 120000 To 120999
                            For Each item As BestPracticesEnable In MDIMain.BestPracticesLists.Security
                                If item.bestPracticesID = tempBPEnable.bestPracticesID Then
                                    MDIMain.BestPracticesLists.Security.Remove(item)
                                    Exit Sub
                                End If
                            Next
                        ' IDs from 220000 upward go to NGBestPracticesLists, which has a smaller
                        ' set of lists. IDs outside every range, such as 130000 or 200500, change
                        ' the flag but touch no list.
                        Case 220000 To 220999
                            For Each item As BestPracticesEnable In MDIMain.NGBestPracticesLists.AP
                                If item.bestPracticesID = tempBPEnable.bestPracticesID Then
                                    MDIMain.NGBestPracticesLists.AP.Remove(item)
                                    Exit Sub
                                End If
                            Next
                        Case 230000 To 230999
                            For Each item As BestPracticesEnable In MDIMain.NGBestPracticesLists.General
                                If item.bestPracticesID = tempBPEnable.bestPracticesID Then
                                    MDIMain.NGBestPracticesLists.General.Remove(item)
                                    Exit Sub
                                End If
                            Next
                        Case 240000 To 240999
                            For Each item As BestPracticesEnable In MDIMain.NGBestPracticesLists.Voice
                                If item.bestPracticesID = tempBPEnable.bestPracticesID Then
                                    MDIMain.NGBestPracticesLists.Voice.Remove(item)
                                    Exit Sub
                                End If
                            Next
                        Case 250000 To 250999
                            For Each item As BestPracticesEnable In MDIMain.NGBestPracticesLists.Mobility
                                If item.bestPracticesID = tempBPEnable.bestPracticesID Then
                                    MDIMain.NGBestPracticesLists.Mobility.Remove(item)
                                    Exit Sub
                                End If
                            Next
                        Case 320000 To 320999
                            For Each item As BestPracticesEnable In MDIMain.NGBestPracticesLists.Security
                                If item.bestPracticesID = tempBPEnable.bestPracticesID Then
                                    MDIMain.NGBestPracticesLists.Security.Remove(item)
                                    Exit Sub
                                End If
                            Next
                    End Select
                End If
            Else
                ' Turning a message on mirrors the branch above: a Category 1 message gets a new
                ' BestPracticesEnable added to the list for its ID range, so 60005 goes to
                ' BestPracticesLists.RF.
                grdMessages.Rows(e.RowIndex).Cells(e.ColumnIndex).Value() = True
                messages.messagesClassDB(e.RowIndex).Activated = True
                If messages.messagesClassDB(e.RowIndex).Category = 1 Then
                    Dim tempID As Integer = messages.messagesClassDB(e.RowIndex).ID
                    Dim tempBPEnable As New BestPracticesEnable(tempID)
                    Select Case tempID
                        Case 20000 To 20999
                            MDIMain.BestPracticesLists.AP.Add(tempBPEnable)
                        Case 30000 To 30999
                            MDIMain.BestPracticesLists.General.Add(tempBPEnable)
                        Case 40000 To 40999
                            MDIMain.BestPracticesLists.Voice.Add(tempBPEnable)
                        Case 50000 To 50999
                            MDIMain.BestPracticesLists.Mobility.Add(tempBPEnable)
                        Case 60000 To 60999
                            MDIMain.BestPracticesLists.RF.Add(tempBPEnable)
                        Case 70000 To 70999
                            MDIMain.BestPracticesLists.MEsh.Add(tempBPEnable)
                        Case 80000 To 80999
                            MDIMain.BestPracticesLists.Spectralink.Add(tempBPEnable)
                        Case 90000 To 90999
                            MDIMain.BestPracticesLists.Vocera.Add(tempBPEnable)
                        Case 100000 To 100999
                            MDIMain.BestPracticesLists.Flex.Add(tempBPEnable)
                        Case 110000 To 110999
                            MDIMain.BestPracticesLists.BYOD.Add(tempBPEnable)
                        Case 120000 To 120999
                            MDIMain.BestPracticesLists.Security.Add(tempBPEnable)
                        ' The ranges here must stay identical to those in the removal branch, or
                        ' an entry added on one click could not be found when the flag is cleared
                        ' again.
                        Case 220000 To 220999
                            MDIMain.NGBestPracticesLists.AP.Add(tempBPEnable)
                        Case 230000 To 230999
                            MDIMain.NGBestPracticesLists.General.Add(tempBPEnable)
                        Case 240000 To 240999
                            MDIMain.NGBestPracticesLists.Voice.Add(tempBPEnable)
                        Case 250000 To 250999
                            MDIMain.NGBestPracticesLists.Mobility.Add(tempBPEnable)
                        Case 320000 To 320999
                            MDIMain.NGBestPracticesLists.Security.Add(tempBPEnable)
                    End Select
                End If


            End If
        End If
    End Sub
End Class
