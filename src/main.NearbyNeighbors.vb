' Fills the main form's neighbor grid and detail text box from the shared aps array for one
' selected access point. The tree view handler reads the selected node and writes a per-band
' summary into txtNearby. It then calls ShowNearbyNeighborgs to list the radios this AP hears, or
' ShowSeemeNeighborgs to list the radios that hear it. Both routines clear gridNeighbors, refill
' it under the numFilterPower threshold and reapply the sort the user had chosen. For leaf nodes,
' SelectNearbyNeighborgs then moves the current cell to the row that names that neighbor.
Imports Smrf.NodeXL.Visualization.Wpf
Imports Smrf.NodeXL.Control.Wpf
Imports System.IO

Partial Public Class main
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Its SelectedIndex picks the filter mode in ShowNearbyNeighborgs: 0 is raw power, 1 is
    ''' compensated power and 2 is channel match; any other index matches no case, so no rows are
    ''' added.
    ''' </summary>
    Friend WithEvents cmdFilter As System.Windows.Forms.ComboBox

    ''' <summary>
    ''' Lists the neighbors heard by aps(index) on both radio slots, with band 0 for 2.4 GHz, 1 for
    ''' 5 GHz and -1 for both bands; nearMac, nearPower, nearChannel, nearSlot and nearChannelExt
    ''' are read at the same position i, so they must stay parallel.
    ''' </summary>
    Public Sub ShowNearbyNeighborgs(ByVal index As Integer, ByVal band As Integer)
        Dim i As Integer
        Dim Index2 As Integer
        Dim slot As Integer
        Dim healthx As Integer
        Dim sortCol As DataGridViewColumn
        ' The sorted column and direction are captured before Rows.Clear so the user's sort can be
        ' restored once the rows are rebuilt.
        sortCol = Me.gridNeighbors.SortedColumn
        Dim sortDirection As Object
        sortDirection = Me.gridNeighbors.SortOrder
        Me.gridNeighbors.Rows.Clear()
        Dim health24 As String
        Dim health5 As String

        Try
            For slot = 0 To 1
                If (band = aps(index).slot(slot).Band Or band = -1) And aps(index).slot(slot).nearMac.Count > 0 Then
                    For i = 0 To aps(index).slot(slot).nearMac.Count - 1
                        ' The rest of the loop treats -1 as a MAC that matches no known AP; such a
                        ' neighbor gets placeholder columns instead of the neighbor AP's own
                        ' settings.
                        Index2 = ap_functions.FindAPbyRadioMac(aps(index).slot(slot).nearMac(i))

                        Dim use As Boolean = False
                        ' The single numeric control is used as a power threshold in modes 0 and 1
                        ' and as an exact channel in mode 2; for example, a threshold of 70 keeps
                        ' a neighbor heard at 75 and drops one heard at 70.
                        Select Case cmdFilter.SelectedIndex

                            Case 0 'Neigh Power
                                If aps(index).slot(slot).nearPower(i) > numFilterPower.Value Then use = True
                            Case 1 'Compensated neigh Power 
                                ' Compensated power needs the neighbor's own record, so in this
                                ' mode unknown MACs are never shown.
                                If Index2 > -1 Then
                                    If ap_functions.CompensatedPower(aps(index), aps(Index2), i, slot) > numFilterPower.Value Then use = True
                                End If
                            Case 2 'band channel
                                If aps(index).slot(slot).nearChannel(i) = numFilterPower.Value Then use = True

                        End Select

                        If use = True Then
                            If Index2 = -1 Then 'not known
                                ' An empty nearChannelExt list means no extended-channel data
                                ' exists for this slot, and only the primary channel is shown; a
                                ' stored value of 0 at position i is handled the same way.
                                If aps(index).slot(slot).nearChannelExt.Count = 0 Then
                                    Me.gridNeighbors.Rows.Add("Not known", aps(index).slot(slot).nearMac(i), slot, aps(index).slot(slot).nearChannel(i), aps(index).slot(slot).nearPower(i), 0, 0, 0, 0, "N/A", "N/A", "N/A")
                                Else
                                    If aps(index).slot(slot).nearChannelExt(i) = 0 Then
                                        Me.gridNeighbors.Rows.Add("Not known", aps(index).slot(slot).nearMac(i), slot, aps(index).slot(slot).nearChannel(i), aps(index).slot(slot).nearPower(i), 0, 0, 0, 0, "N/A", "N/A", "N/A")
                                    Else
                                        ' A nonzero extension is joined to the primary channel as
                                        ' "channel,extension" in the channel column.
                                        Me.gridNeighbors.Rows.Add("Not known", aps(index).slot(slot).nearMac(i), slot, aps(index).slot(slot).nearChannel(i) & "," & aps(index).slot(slot).nearChannelExt(i), aps(index).slot(slot).nearPower(i), 0, 0, 0, "N/A", "N/A", "N/A")
                                    End If

                                End If
                            Else
                                ' An asterisk is added after the neighbor's power when its
                                ' AutoRFPower flag is set, and after its channel when
                                ' AutoRFChannel is set, even though the variable names mention
                                ' bands.
                                If aps(Index2).slot(slot).AutoRFPower Then
                                    health24 = "*"
                                Else : health24 = ""
                                End If

                                If aps(Index2).slot(slot).AutoRFChannel Then
                                    health5 = "*"
                                Else : health5 = ""
                                End If
                                ' A neighbor slot without an RFHealth object shows a health of 0
                                ' rather than failing.
                                If IsNothing(aps(Index2).slot(slot).RFHealth) Then
                                    healthx = 0
                                Else
                                    healthx = aps(Index2).slot(slot).RFHealth.Health
                                End If
                                ' OrElse makes sure nearChannelExt(i) is read only when the list
                                ' is not empty.
                                If aps(index).slot(slot).nearChannelExt.Count = 0 OrElse aps(index).slot(slot).nearChannelExt(i) = 0 Then
                                    ' Columns, in order: neighbor name, MAC heard, local slot,
                                    ' channel heard, power heard, compensated power, health, slot
                                    ' the neighbor was heard on, the neighbor's configured channel
                                    ' and power, and its mode.
                                    Me.gridNeighbors.Rows.Add(aps(Index2).name, aps(index).slot(slot).nearMac(i), slot,
                                                              aps(index).slot(slot).nearChannel(i), aps(index).slot(slot).nearPower(i),
                                                              ap_functions.CompensatedPower(aps(index), aps(Index2), i, slot), healthx, aps(index).slot(slot).nearSlot(i), aps(Index2).slot(slot).Channel & health5,
                                                              aps(Index2).slot(slot).Power & health24, aps(Index2).mode)

                                Else
                                    Me.gridNeighbors.Rows.Add(aps(Index2).name, aps(index).slot(slot).nearMac(i), slot,
                                                              aps(index).slot(slot).nearChannel(i) & ", " & aps(index).slot(slot).nearChannelExt(i),
                                                              aps(index).slot(slot).nearPower(i),
                                                              ap_functions.CompensatedPower(aps(index), aps(Index2), i, slot), healthx, aps(index).slot(slot).nearSlot(i), aps(Index2).slot(slot).Channel & health5, aps(Index2).slot(slot).Power & health24,
                                                              aps(Index2).mode)

                                End If

                                ' Every added row gets a back color, so rows for Monitor-mode APs
                                ' stand out in light blue and the others are set to white.
                                If aps(Index2).mode = "Monitor" Then
                                    Me.gridNeighbors.Rows(Me.gridNeighbors.Rows.Count - 1).DefaultCellStyle.BackColor = Color.LightBlue
                                Else : Me.gridNeighbors.Rows(Me.gridNeighbors.Rows.Count - 1).DefaultCellStyle.BackColor = Color.White
                                End If
                            End If
                        End If
                    Next

                End If
                ' SortOrder 1 is Ascending and 2 is Descending; with 0 (None) the rows keep the
                ' order they were added in. This runs inside the slot loop, so it is applied again
                ' after each slot's rows are added.
                If Not IsNothing(sortCol) Then
                    If sortDirection = 2 Then
                        Me.gridNeighbors.Sort(sortCol, System.ComponentModel.ListSortDirection.Descending)
                    ElseIf sortDirection = 1 Then
                        Me.gridNeighbors.Sort(sortCol, System.ComponentModel.ListSortDirection.Ascending)
                    End If
                End If
                Me.gridNeighbors.AutoResizeColumns()
            Next
            Me.lblInformation.Text = "Information: Neighbors received by selected AP"
        Catch ex As System.Runtime.InteropServices.ExternalException
            ErrorBox.notify("Internal Error", "Error while showing grid", "Please send config file to feedback@analyzer-team.example, and description of steps to reproduce", "")
        End Try
    End Sub

    ''' <summary>
    ''' Lists the APs that hear aps(index). Each seeme entry gives the hearing AP (APIndex), the
    ''' slot that heard it (RXSlot) and a Position into that AP's near lists, so power and channel
    ''' are read from the hearer's side. Only the power threshold filters these rows; cmdFilter is
    ''' not consulted.
    ''' </summary>
    Public Sub ShowSeemeNeighborgs(ByVal index As Integer, ByVal band As Integer)

        Dim i As Integer
        Dim Index2 As Integer

        Try
            Dim sortCol As DataGridViewColumn
            sortCol = gridNeighbors.SortedColumn
            Dim sortDirection As Object
            sortDirection = gridNeighbors.SortOrder
            Me.lblInformation.Text = "Information: Neighbors that receive selected AP"

            Dim slot2 As Integer
            Dim channel As Integer
            Dim healthy As Integer
            Me.gridNeighbors.Rows.Clear()
            ' slot2 is still zero here, so this leaves the grid empty when neither slot 0 nor slot
            ' 1 has any seeme entries.
            If aps(index).slot(slot2).seeme.Count = 0 And aps(index).slot(1).seeme.Count = 0 Then : Exit Sub
            End If
            For slot2 = 0 To 1
                If aps(index).slot(slot2).Band = band Or band = -1 Then
                    For i = 0 To aps(index).slot(slot2).seeme.Count - 1
                        Index2 = aps(index).slot(slot2).seeme(i).APIndex

                        ' The variable named channel holds the receiving slot number and is used
                        ' only to index aps(Index2).slot.
                        channel = aps(index).slot(slot2).seeme(i).RXSlot
                        ' Includes the row only if the power at which the hearing AP received this
                        ' AP is above numFilterPower; equal values are left out.
                        If aps(Index2).slot(channel).nearPower(aps(index).slot(slot2).seeme(i).Position) > Me.numFilterPower.Value Then

                            If IsNothing(aps(Index2).slot(channel).RFHealth) Then
                                healthy = 0
                            Else : healthy = aps(Index2).slot(channel).RFHealth.Health
                            End If
                            If aps(Index2).slot(channel).nearChannelExt(aps(index).slot(slot2).seeme(i).Position) = 0 Then
                                ' The slot column is always 0 and compensated power is shown as
                                ' "NA" in this view. The configured channel and power are taken
                                ' from the hearing AP's slot2, the same slot number as the local
                                ' radio.
                                Me.gridNeighbors.Rows.Add(aps(Index2).name, aps(Index2).radiomac, 0, aps(Index2).slot(channel).nearChannel(aps(index).slot(slot2).seeme(i).Position), _
                                                       aps(Index2).slot(channel).nearPower(aps(index).slot(slot2).seeme(i).Position), "NA", healthy, _
                                                       aps(Index2).slot(channel).nearSlot(aps(index).slot(slot2).seeme(i).Position), aps(Index2).slot(slot2).Channel, aps(Index2).slot(slot2).Power, aps(Index2).mode)
                            Else
                                Me.gridNeighbors.Rows.Add(aps(Index2).name, aps(Index2).radiomac, 0, aps(Index2).slot(channel).nearChannel(aps(index).slot(slot2).seeme(i).Position) & "," & _
                                                         aps(Index2).slot(channel).nearChannelExt(aps(index).slot(slot2).seeme(i).Position), aps(Index2).slot(channel).nearPower(aps(index).slot(slot2).seeme(i).Position), "NA", healthy, _
                                                         aps(Index2).slot(channel).nearSlot(aps(index).slot(slot2).seeme(i).Position), aps(Index2).slot(slot2).Channel, aps(Index2).slot(slot2).Power, aps(Index2).mode)
                            End If

                            If aps(Index2).mode = "Monitor" Then
                                Me.gridNeighbors.Rows(Me.gridNeighbors.Rows.Count - 1).DefaultCellStyle.BackColor = Color.LightBlue
                            Else : Me.gridNeighbors.Rows(Me.gridNeighbors.Rows.Count - 1).DefaultCellStyle.BackColor = Color.White
                            End If
                        End If

                    Next

                End If
            Next
            ' Restores the sort captured before clearing the grid, using the same 1/2 mapping as
            ' ShowNearbyNeighborgs.
            If Not IsNothing(sortCol) Then
                If sortDirection = 2 Then
                    Me.gridNeighbors.Sort(sortCol, System.ComponentModel.ListSortDirection.Descending)
                ElseIf sortDirection = 1 Then
                    Me.gridNeighbors.Sort(sortCol, System.ComponentModel.ListSortDirection.Ascending)
                End If
            End If
            gridNeighbors.AutoResizeColumns()

        Catch ex As System.Runtime.InteropServices.ExternalException
            ErrorBox.notify("Internal Error", "Error while showing grid", "Please send config file to feedback@analyzer-team.example, and description of steps to reproduce", "")
        End Try
    End Sub

    ''' <summary>
    ''' Sets the wait cursor for the current thread; StopWait puts back the default cursor.
    ''' </summary>
    Public Sub Wait()
        Cursor.Current = Cursors.WaitCursor
    End Sub

    Public Sub StopWait()
        Cursor.Current = Cursors.Default
    End Sub

    ''' <summary>
    ''' Makes the first row whose column 0 text equals apname the current cell; if no row matches,
    ''' the selection stays where it was.
    ''' </summary>
    Private Sub SelectNearbyNeighborgs(ByVal apname As String)

        Dim index As Integer

        Try
            Wait()

            For index = 0 To Me.gridNeighbors.Rows.Count - 1
                ' FormattedValue is compared, so the match is against the text shown in the grid
                ' and not the underlying cell value.
                If Me.gridNeighbors(0, index).FormattedValue = apname Then
                    Me.gridNeighbors.CurrentCell = Me.gridNeighbors(0, index)
                    Exit For
                End If
            Next
        Catch ex As System.Runtime.InteropServices.ExternalException
            ErrorBox.notify("Internal Error", "Error while sorting grid", "Please send config file to feedback@analyzer-team.example, and description of steps to reproduce", "")
        End Try
    End Sub

    ''' <summary>
    ''' Node meaning comes from the tree layout. The first character of FullPath picks the received
    ''' ("R") or transmitting ("T") branch. Band nodes carry the AP index in their parent's Tag.
    ''' Leaf nodes carry a list position in their own Tag and the AP index in the parent's Tag.
    ''' Other nodes that have children carry the AP index themselves.
    ''' </summary>
    Private Sub tvNearby_AfterSelect(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles tvNearby.AfterSelect

        Dim index As Integer
        Dim slot As Integer
        Dim band As Integer
        Dim slot2 As Integer
        Try
            ' A node without a Tag resets the panel: placeholder text, empty grid and hidden
            ' channel labels.
            If Not IsNothing(Me.tvNearby.SelectedNode.Tag) Then

                Select Case Mid(Me.tvNearby.SelectedNode.FullPath, 1, 1)
                    Case "R" 'Neighboors received by this AP

                        Select Case Me.tvNearby.SelectedNode.Text
                            Case "Band 2.4 GHz"
                                index = Me.tvNearby.SelectedNode.Parent.Tag
                                slot = 0
                                ' Both slots are checked for the band. The text is assigned, not
                                ' appended, so if both slots are on the band, the later slot's
                                ' summary is the one shown.
                                Do Until slot = 2
                                    If aps(index).slot(slot).Band = 0 Then
                                        Me.txtNearby.Text = "2.4 GHz Band, Slot: " & slot & vbCrLf
                                        Me.txtNearby.Text = Me.txtNearby.Text & "Total APs received: " & aps(index).slot(slot).HeardCount _
                                            & vbCrLf & "Max Power:" & aps(index).slot(slot).HeardMax & _
                                            vbCrLf & "Min Power: " & aps(index).slot(slot).HeardMin & vbCrLf & " Channel: " & _
                                            aps(index).slot(slot).Channel & ", Power: " & aps(index).slot(slot).Power & vbCrLf
                                    End If

                                    slot = slot + 1
                                Loop
                                ShowNearbyNeighborgs(Me.tvNearby.SelectedNode.Parent.Tag, 0)
                            Case "Band 5 GHz"
                                index = Me.tvNearby.SelectedNode.Parent.Tag
                                slot = 0
                                Do Until slot = 2
                                    If aps(index).slot(slot).Band = 1 Then

                                        Me.txtNearby.Text = "5 GHz Band, Slot: " & slot & vbCrLf
                                        Me.txtNearby.Text = Me.txtNearby.Text & "Total APs received: " & aps(index).slot(slot).HeardCount _
                                            & vbCrLf & "Max Power:" & aps(index).slot(slot).HeardMax & _
                                            vbCrLf & "Min Power: " & aps(index).slot(slot).HeardMin & vbCrLf & " Channel: " & _
                                             aps(index).slot(slot).Channel & ", Power: " & aps(index).slot(slot).Power & vbCrLf
                                    End If

                                    slot = slot + 1
                                Loop
                                ShowNearbyNeighborgs(Me.tvNearby.SelectedNode.Parent.Tag, 1)

                            ' A node that has children is an AP node and shows all its neighbors
                            ' on both bands; a leaf is a single neighbor under a band node.
                            Case Else ' if number of nodes are zero then show nearby else get band 
                                If Me.tvNearby.SelectedNode.Nodes.Count = 0 Then ' show nearby neighboor

                                    index = Me.tvNearby.SelectedNode.Tag
                                    ' Despite its name, slot holds the AP index here, and index
                                    ' holds the neighbor's position in that AP's near lists.
                                    slot = Me.tvNearby.SelectedNode.Parent.Tag ' When expansion, parent is slot, Parent.tag is Ap index
                                    ' A negative position skips the detail text, but the grid is
                                    ' still filled and searched.
                                    If index >= 0 Then
                                        ' The parent band node's text decides which band's slot is
                                        ' read at that position: "Band 5 GHz" gives band 1,
                                        ' anything else gives band 0.
                                        If Me.tvNearby.SelectedNode.Parent.Text = "Band 5 GHz" Then
                                            band = 1
                                        Else : band = 0
                                        End If
                                        Me.txtNearby.Text = ""
                                        slot2 = 0
                                        Do Until slot2 = 2
                                            If aps(slot).slot(slot2).Band = band Then
                                                Me.txtNearby.Text = "Slot:" & slot2 & " " & "Heard Nearby AP: " & aps(slot).slot(slot2).nearMac(index) & vbCrLf & _
                                                     "Power:" & aps(slot).slot(slot2).nearPower(index) & ", Channel: " & aps(slot).slot(slot2).nearChannel(index)
                                            End If
                                            slot2 = slot2 + 1
                                        Loop
                                    End If
                                    ShowNearbyNeighborgs(Me.tvNearby.SelectedNode.Parent.Tag, -1)
                                    ' Highlights the grid row whose name column equals the leaf's
                                    ' text, which only matches neighbors that resolved to a known
                                    ' AP name.
                                    SelectNearbyNeighborgs(Me.tvNearby.SelectedNode.Text)
                                Else
                                    index = Me.tvNearby.SelectedNode.Tag
                                    ShowNearbyNeighborgs(index, -1)
                                    ShowApNearby(Me.txtNearby.Text, aps(index), "Nearby")
                                End If

                        End Select

                    ' Unlike the "R" branch, summaries here are appended, so a band present on
                    ' both slots lists both.
                    Case "T" ' Neigboars Transmitting

                        Me.txtNearby.Text = ""
                        ' Every case in this branch first reads the parent's Tag as an AP index,
                        ' even though the Case Else branch replaces it afterwards.
                        index = Me.tvNearby.SelectedNode.Parent.Tag
                        Select Case Me.tvNearby.SelectedNode.Text
                            Case "Band 2.4 GHz"
                                slot2 = 0
                                Do Until slot2 = 2
                                    If aps(index).slot(slot2).Band = 0 Then
                                        Me.txtNearby.Text = Me.txtNearby.Text & "Band 2.4 GHz" & vbCrLf & _
                                             "Total APs that hear this AP at Slot  " & slot2 & ": " & _
                                              aps(index).slot(slot2).seeme.Count & _
                                            vbCrLf & "Max Power 802.11b/g:" & aps(index).slot(slot2).SeemeMax & _
                                            vbCrLf & "Min Power 802.11b/g: " & aps(index).slot(slot2).SeemeMin & vbCrLf
                                    End If
                                    slot2 = slot2 + 1
                                Loop
                                ShowSeemeNeighborgs(index, 0)

                            Case "Band 5 GHz"
                                slot2 = 0
                                Do Until slot2 = 2
                                    If aps(index).slot(slot2).Band = 1 Then
                                        Me.txtNearby.Text = Me.txtNearby.Text & "Band 5 GHz" & vbCrLf & _
                                             "Total APs that hear this AP at Slot  " & slot2 & ": " & _
                                              aps(index).slot(slot2).seeme.Count & _
                                            vbCrLf & "Max Power 802.11b/g:" & aps(index).slot(slot2).SeemeMax & _
                                            vbCrLf & "Min Power 802.11b/g: " & aps(index).slot(slot2).SeemeMin & vbCrLf
                                    End If
                                    slot2 = slot2 + 1
                                Loop
                                ShowSeemeNeighborgs(index, 1)
                            Case Else
                                If Me.tvNearby.SelectedNode.Nodes.Count = 0 Then ' show seeme neighboor
                                    index = Me.tvNearby.SelectedNode.Tag

                                    ' The parent's Tag is the AP index, and index is this node's
                                    ' position in that AP's seeme list for the chosen slot.
                                    slot = Me.tvNearby.SelectedNode.Parent.Tag
                                    If index >= 0 Then
                                        ' Nodes under "Radio 802.11a" read seeme entries from slot
                                        ' 1; all others read from slot 0. Power and channel come
                                        ' from the hearing AP's near lists at the stored Position.
                                        If Me.tvNearby.SelectedNode.Parent.Text = "Radio 802.11a" Then
                                            Me.txtNearby.Text = "See me AP: " & aps(aps(slot).slot(1).seeme(index).APIndex).radiomac & vbCrLf & _
                                            "Power:" & aps(aps(slot).slot(1).seeme(index).APIndex).slot(1).nearPower(aps(slot).slot(1).seeme(index).Position) & ", Channel: " & aps(aps(slot).slot(1).seeme(index).APIndex).slot(1).nearChannel(aps(slot).slot(1).seeme(index).Position)
                                            ShowSeemeNeighborgs(Me.tvNearby.SelectedNode.Parent.Tag, 1)
                                        Else
                                            Me.txtNearby.Text = "See me AP: " & aps(aps(slot).slot(0).seeme(index).APIndex).radiomac & vbCrLf & _
                                              "Power:" & aps(aps(slot).slot(0).seeme(index).APIndex).slot(0).nearPower(aps(slot).slot(0).seeme(index).Position) & ", Channel: " & aps(aps(slot).slot(0).seeme(index).APIndex).slot(0).nearChannel(aps(slot).slot(0).seeme(index).Position)
                                            ShowSeemeNeighborgs(Me.tvNearby.SelectedNode.Parent.Tag, 0)
                                        End If

                                        ' Selects the grid row whose name column equals this
                                        ' node's text.
                                        SelectNearbyNeighborgs(Me.tvNearby.SelectedNode.Text)
                                    End If
                                Else
                                    index = Me.tvNearby.SelectedNode.Tag
                                    ' An AP node lists every AP that hears it, on both bands.
                                    ShowSeemeNeighborgs(index, -1)
                                    ShowApNearby(Me.txtNearby.Text, aps(index), "Seeme")
                                End If

                        End Select

                End Select
            Else : Me.txtNearby.Text = "Select Item"
                ' The panel reset also clears the information label.
                Me.lblInformation.Text = "Information:"
                Me.gridNeighbors.Rows.Clear()
                Me.lbl111bChannel.Visible = False
                Me.lbl11aChannel.Visible = False
            End If
        Catch ex As System.Runtime.InteropServices.ExternalException
            ErrorBox.notify("Internal Error", "Error while displaying grid", "Please send config file to feedback@analyzer-team.example, and description of steps to reproduce", "")
        End Try
    End Sub

    ''' <summary>
    ''' Each time this form becomes active, it records itself as the MDI parent's current
    ''' configuration set.
    ''' </summary>
    Private Sub main_Activated(ByVal sender As System.Object,
                        ByVal e As System.EventArgs) Handles Me.Activated

        MDIMain.CurrentConfigSet = Me

    End Sub

End Class
