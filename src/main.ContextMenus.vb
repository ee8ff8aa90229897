' Context-menu, mouse and resize handlers on the main form let the user move between the
' controller tree, the nearby tree and the data grids. Most handlers work on positions in aps:
' controller-tree AP nodes and nearby-tree AP nodes keep that position in their Tag, and the
' ap_functions lookups return one or -1 when nothing matches. The first root of tvNearby holds the
' "Nearby" AP nodes and the second holds the "heard by" nodes, so the jump handlers match Tags
' within the right root and then pass the position to the display routines. Each grid's MouseDown
' handler moves the current cell to the clicked cell, and the hide-column items then act on that
' current column. The copy items select a whole grid and copy it with headers, and a double-click
' on the neighbor grid adds rows to the roaming prediction form.
Partial Public Class main
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Chooses which AP to show from the node selected in the nearby tree. A node with children is
    ''' an AP node whose Tag indexes aps directly. A leaf is a neighbor entry whose Tag indexes
    ''' nearMac of one radio slot of the parent AP. That neighbor MAC must be turned back into an
    ''' aps position before ShowApInfo can use it.
    ''' </summary>
    Private Sub ShowApDetailsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles ShowApDetailsToolStripMenuItem.Click
        Dim midap As Integer
        Dim destination As String
        If IsNothing(tvNearby.SelectedNode) = False Then
            ' The two grouping labels are not APs, so selecting one only beeps and leaves the tab
            ' unchanged.
            If tvNearby.SelectedNode.Text <> "RX Neighbors" And tvNearby.SelectedNode.Text <> "TX Neighbors" Then
                If tvNearby.SelectedNode.Nodes.Count > 0 Then
                    ShowApInfo(aps(tvNearby.SelectedNode.Tag))
                Else
                    ' FullPath starts with the root node's text, so its first character tells
                    ' which root the leaf sits under. Only a root starting with "N" leads to a
                    ' lookup, and the "A" case does nothing.
                    destination = Mid(tvNearby.SelectedNode.FullPath, 1, 1)
                    Select Case destination
                        Case "N"
                            ' The parent's text picks the radio slot. Exactly "Band 2.4 GHz" reads
                            ' slot 0, and any other parent text reads slot 1.
                            If tvNearby.SelectedNode.Parent.Text = "Band 2.4 GHz" Then
                                midap =
                                    ap_functions.FindAPbyRadioMac(aps(tvNearby.SelectedNode.Parent.Tag).slot(0).nearMac(
                                        tvNearby.SelectedNode.Tag))
                            Else
                                midap =
                                    ap_functions.FindAPbyRadioMac(aps(tvNearby.SelectedNode.Parent.Tag).slot(1).nearMac(
                                        tvNearby.SelectedNode.Tag))
                            End If
                            ' -1 means the neighbor's radio MAC matched no loaded AP. The sub
                            ' exits here, so the tab switch below is skipped and the user stays on
                            ' the nearby view.
                            If midap = -1 Then
                                MsgBox("No information on this AP mac address, probably not in config file",
                                       MsgBoxStyle.Information, "WLC Config Analyzer")
                                Exit Sub
                            Else
                                ShowApInfo(aps(midap))
                            End If
                        Case "A"
                    End Select
                End If
                ' This line is reached after an AP node, a resolved neighbor, or a leaf whose root
                ' gave no lookup, so in every one of those cases the first tab is brought forward.
                tbControllers.SelectedTab = TabPage1
            Else
                Beep()
            End If
        End If
    End Sub

    Private Sub MoreInformationToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' An empty Catch swallows any failure to start the browser, so the user sees nothing if no
        ' handler is registered.
        Try
            Process.Start("https://supportforums.calranex.com/docs/DOC-1373")
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' This routine has no Handles clause, so something else must attach it to an event before it
    ''' runs.
    ''' </summary>
    Private Sub ShowGraphToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        dg.Show()
    End Sub

    ''' <summary>
    ''' Sets a minimum size only while the form is not maximized. For example, a resize to 300 high
    ''' by 700 wide sets Height back to 393 and leaves Width at 700. A resize to 500 by 400 keeps
    ''' the height of 500 and raises the width to 620.
    ''' </summary>
    Private Sub main_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.SizeChanged
        If WindowState <> FormWindowState.Maximized Then
            If Height < 393 Then
                Height = 393
            End If
            If Width < 620 Then
                Width = 620
            End If
        End If
    End Sub

    Private Sub ShowWarningControllersMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles ShowWarningControllersMenu.Click
        ' Runs the controller tree's double-click path, so the menu item and a double-click on a
        ' node behave the same.
        tvController_DoubleClick(sender, e)
    End Sub

    ''' <summary>
    ''' Sets which menu items are enabled just before the menu opens. The result depends on the node
    ''' selected at that moment. With no node selected, every item keeps the enabled state from the
    ''' last opening.
    ''' </summary>
    Private Sub mnuControllerTree_Opening(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs _
                                          ) Handles mnuControllerTree.Opening
        If tvController.SelectedNode IsNot Nothing Then
            ' Enabled only under a root whose text starts with "A", and not for the node whose
            ' full path is just "Access Points". Tag lookups in the jump handlers below need an AP
            ' node, and that root node is not one.
            If Mid(tvController.SelectedNode.FullPath, 1, 1) = "A" And tvController.SelectedNode.FullPath <> "Access Points" _
                Then
                ShowNearbyInfoToolStripMenuItem.Enabled = True
                ShowHeardByInfoToolStripMenuItem.Enabled = True
                ControllerFindApByNameToolStripMenuItem.Enabled = True
                ControllerFindApByMacToolStripMenuItem.Enabled = True
            Else
                ShowNearbyInfoToolStripMenuItem.Enabled = False
                ShowHeardByInfoToolStripMenuItem.Enabled = False
                ControllerFindApByNameToolStripMenuItem.Enabled = False
                ControllerFindApByMacToolStripMenuItem.Enabled = False
            End If

            ' A red foreground marks a node that has warnings, so the warnings item is enabled
            ' only for those nodes.
            If tvController.SelectedNode.ForeColor = Color.Red Then
                ShowWarningControllersMenu.Enabled = True
            Else
                ShowWarningControllersMenu.Enabled = False
            End If
        End If
    End Sub


    ''' <summary>
    ''' Jumps from a controller-tree AP to its entry in the first nearby root by matching Tags. The
    ''' nearby node is selected before the two display calls, and the second tab is shown. If no
    ''' nearby node carries the same Tag, nothing changes.
    ''' </summary>
    Private Sub ShowNearbyInfoToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) _
        Handles ShowNearbyInfoToolStripMenuItem.Click
        If tvController.SelectedNode IsNot Nothing Then
            For Each nearapnode As TreeNode In tvNearby.Nodes(0).Nodes
                If nearapnode.Tag = tvController.SelectedNode.Tag Then
                    tvNearby.SelectedNode = nearapnode
                    ShowNearbyNeighborgs(tvController.SelectedNode.Tag, -1)
                    ShowApNearby(txtNearby.Text, aps(tvController.SelectedNode.Tag), "Nearby")
                    tbControllers.SelectedTab = TabPage2
                    Exit For
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' Same jump as the nearby one, but it searches the second nearby root and passes "Seeme" as
    ''' the view, so it shows which APs hear this one.
    ''' </summary>
    Private Sub ShowHeardByInfoToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) _
        Handles ShowHeardByInfoToolStripMenuItem.Click
        If tvController.SelectedNode IsNot Nothing Then
            For Each apnode As TreeNode In tvNearby.Nodes(1).Nodes
                If apnode.Tag = tvController.SelectedNode.Tag Then
                    tvNearby.SelectedNode = apnode
                    ShowSeemeNeighborgs(tvController.SelectedNode.Tag, -1)
                    ShowApNearby(txtNearby.Text, aps(tvController.SelectedNode.Tag), "Seeme")
                    tbControllers.SelectedTab = TabPage2
                    Exit For
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' Cancelling InputBox or leaving it blank returns "", which skips the search. A found AP is
    ''' selected and shown in the first nearby root, and the active tab is not changed here.
    ''' </summary>
    Private Sub FindApByNameToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles FindApByNameToolStripMenuItem1.Click
        Dim apname As String
        Dim found As Integer
        apname = InputBox("Name of AP to search", "WLC Config Analyzer")
        If apname <> "" Then
            ' found is a position in aps, compared below with the nearby nodes' Tags. -1 means no
            ' match.
            found = ap_functions.FindApByName(apname, False)
            If found <> -1 Then
                For Each apnode As TreeNode In tvNearby.Nodes(0).Nodes
                    If apnode.Tag = found Then
                        tvNearby.SelectedNode = apnode
                        ShowNearbyNeighborgs(found, -1)
                        ShowApNearby(txtNearby.Text, aps(found), "Nearby")
                        Exit For
                    End If
                Next
            Else
                MsgBox("AP name not found", MsgBoxStyle.Information, "WLC Config Analyzer")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same as the name search, but it resolves the typed radio MAC through FindAPbyRadioMac. The
    ''' text is passed exactly as typed.
    ''' </summary>
    Private Sub FindApByMacToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles FindApByMacToolStripMenuItem1.Click
        Dim macapinfo As String
        Dim found As Integer
        macapinfo = InputBox("Radio Mac of AP to search", "WLC Config Analyzer")
        If macapinfo <> "" Then
            found = ap_functions.FindAPbyRadioMac(macapinfo)
            If found <> -1 Then
                For Each apnode As TreeNode In tvNearby.Nodes(0).Nodes
                    If apnode.Tag = found Then
                        tvNearby.SelectedNode = apnode
                        ShowNearbyNeighborgs(found, -1)
                        ShowApNearby(txtNearby.Text, aps(found), "Nearby")
                        Exit For
                    End If
                Next
            Else
                MsgBox("AP Mac not found", MsgBoxStyle.Information, "WLC Config Analyzer")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Searches by name, then selects the matching node in the controller tree and shows it with
    ''' ShowApInfo instead of switching to the nearby view.
    ''' </summary>
    Private Sub ControllerFindApByNameToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) _
        Handles ControllerFindApByNameToolStripMenuItem.Click
        Dim apname As String
        Dim found As Integer
        apname = InputBox("Name of AP to search", "WLC Config Analyzer")
        If apname <> "" Then
            found = ap_functions.FindApByName(apname, False)
            If found <> -1 Then
                ' AP nodes in the controller tree carry the key "Access Points" (the first of them
                ' under "Configuration"), and their Tags are aps indices.
                For Each apnode As TreeNode In tvController.Nodes.Find("Access Points", True)
                    ' The Tag must equal the aps position for the node to match. If none of the
                    ' found nodes match, nothing is selected and no message is shown.
                    If apnode.Tag = found Then
                        tvController.SelectedNode = apnode
                        ShowApInfo(aps(found))
                        Exit For
                    End If
                Next
            Else
                MsgBox("AP name not found", MsgBoxStyle.Information, "WLC Config Analyzer")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Radio-MAC version of the controller-tree search. Its flow and its not-found message follow
    ''' the name search above.
    ''' </summary>
    Private Sub ControllerFindApByMacToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) _
        Handles ControllerFindApByMacToolStripMenuItem.Click
        Dim macapinfo As String
        Dim found As Integer
        macapinfo = InputBox("Radio Mac of AP to search", "WLC Config Analyzer")
        If macapinfo <> "" Then
            found = ap_functions.FindAPbyRadioMac(macapinfo)
            If found <> -1 Then
                For Each apnode As TreeNode In tvController.Nodes.Find("Access Points", True)
                    If apnode.Tag = found Then
                        tvController.SelectedNode = apnode
                        ShowApInfo(aps(found))
                        Exit For
                    End If
                Next
            Else
                MsgBox("AP Mac not found", MsgBoxStyle.Information, "WLC Config Analyzer")

            End If
        End If
    End Sub

    ''' <summary>
    ''' The two FileProcess flags differ from the reload item below, which passes True for both.
    ''' </summary>
    Private Sub AddControllerToLoadedFileToolStripMenuItem_Click(ByVal sender As System.Object, _
                                                                 ByVal e As System.EventArgs _
                                                                 )
        FileProcess(False, False)
    End Sub

    Private Sub MessagesDocumentationToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            Process.Start("https://supportforums.calranex.com/docs/DOC-1373")
        Catch
        End Try
    End Sub

    Private Sub ReloadCurreToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        FileProcess(True, True)
    End Sub

    Private Sub ShowAPGraphToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        dg.Show()
    End Sub
    ''' <summary>
    ''' The wait cursor is set on this form only and stays while ShowValues fills the profiles form.
    ''' It is then set back to default.
    ''' </summary>
    Private Sub ProfileAnalysisToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Cursor = Cursors.WaitCursor
        ' MdiParent is assigned before Show, so the profiles form opens inside MDIMain.
        profiles.MdiParent = MDIMain
        profiles.Show()
        profiles.ShowValues()
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub RFGroupsListToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' The RF groups form is made a child of MDIMain before RFGroupsShow is called, so whatever
        ' it displays opens inside the MDI window.
        rfgroupsform.MdiParent = MDIMain
        rfgroupsform.RFGroupsShow(False)
    End Sub

    Private Sub HideColumnToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles HideColumnToolStripMenuItem.Click
        ' CurrentCellAddress.X is -1 when the grid has no current cell, and then no column is
        ' hidden. The column hidden is the one gridAps_MouseDown made current at the right-click.
        If gridAps.CurrentCellAddress.X > -1 Then
            gridAps.Columns(gridAps.CurrentCellAddress.X).Visible = False
        End If
    End Sub

    Private Sub ShowDefaultViewToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles ShowDefaultViewToolStripMenuItem.Click
        ' Makes every column visible again, including columns hidden by any other path.
        For column = 0 To gridAps.Columns.Count - 1
            gridAps.Columns(column).Visible = True
        Next
    End Sub

    Private Sub gridAps_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) _
        Handles gridAps.KeyDown

    End Sub

    ''' <summary>
    ''' Moves the current cell to the point under the mouse so the context menu's hide action
    ''' targets that column. A click on a column header uses row 0 of that column, so the RowCount
    ''' check is needed. For example, a right-click on the header of column 3 makes (3, 0) current,
    ''' and Hide then hides column 3. Clicks on row headers or empty space leave the current cell
    ''' unchanged.
    ''' </summary>
    Private Sub gridAps_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles _
        gridAps.MouseDown
        Dim hti As DataGridView.HitTestInfo = gridAps.HitTest(e.X, e.Y)
        If gridAps.RowCount > 0 Then
            Select Case hti.Type
                Case DataGridViewHitTestType.Cell
                    gridAps.CurrentCell = gridAps(hti.ColumnIndex, hti.RowIndex)
                Case DataGridViewHitTestType.ColumnHeader
                    gridAps.CurrentCell = gridAps(hti.ColumnIndex, 0)
                Case DataGridViewHitTestType.RowHeader
                Case DataGridViewHitTestType.None
                Case Else
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Hides the current column of gridInfo, with the same -1 guard as the AP grid.
    ''' </summary>
    Private Sub mnuWLANHide_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuWLANHide.Click
        If gridInfo.CurrentCellAddress.X > -1 Then
            gridInfo.Columns(gridInfo.CurrentCellAddress.X).Visible = False
        End If
    End Sub

    Private Sub mnuShowWLAN_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles mnuShowWLAN.Click
        For column = 0 To gridInfo.Columns.Count - 1
            gridInfo.Columns(column).Visible = True
        Next
    End Sub

    ''' <summary>
    ''' Same hit-test logic as the AP grid, applied to gridInfo. It has no Handles clause, so it
    ''' runs only if it is attached elsewhere.
    ''' </summary>
    Private Sub gridWLans_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        Dim hti As DataGridView.HitTestInfo = gridInfo.HitTest(e.X, e.Y)
        If gridInfo.RowCount > 0 Then
            Select Case hti.Type
                Case DataGridViewHitTestType.Cell
                    gridInfo.CurrentCell = gridInfo(hti.ColumnIndex, hti.RowIndex)
                Case DataGridViewHitTestType.ColumnHeader
                    gridInfo.CurrentCell = gridInfo(hti.ColumnIndex, 0)
                Case DataGridViewHitTestType.RowHeader
                Case DataGridViewHitTestType.None
                Case Else
            End Select
        End If
    End Sub

    Private Sub mnuNeighborsHide_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles mnuNeighborsHide.Click
        Try
            ' Only ExternalException is caught. Any other exception from hiding the column reaches
            ' the caller.
            If gridNeighbors.CurrentCellAddress.X > -1 Then gridNeighbors.Columns(gridNeighbors.CurrentCellAddress.X).Visible = False
        Catch ex As System.Runtime.InteropServices.ExternalException
            ErrorBox.notify("Internal Error", "Error while sorting grid", "Please send config file to support@mail.example, and description of steps to reproduce", "")

        End Try
    End Sub

    Private Sub mnuNeighborsShow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles mnuNeighborsShow.Click
        Try
            For column = 0 To (gridNeighbors.Columns.Count - 1)
                gridNeighbors.Columns(column).Visible = True
            Next
        Catch excep As System.Runtime.InteropServices.ExternalException
            ErrorBox.notify("Internal Error", "Error while sorting grid", "Please send config file to support@mail.example, and description of steps to reproduce", "")

        End Try
    End Sub

    ''' <summary>
    ''' Adds the AP on the double-clicked neighbor row to the roaming prediction list. Each accepted
    ''' AP adds a name row tagged with its aps position, followed by an untagged arrow row, so the
    ''' list alternates AP rows and arrow rows.
    ''' </summary>
    Private Sub gridNeighbors_CellContentDoubleClick(ByVal sender As Object, _
                                                     ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) _
        Handles gridNeighbors.CellDoubleClick
        ' CellDoubleClick, not CellContentDoubleClick: Mono's grid never raises the latter.
        Dim apid As Integer
        Try
            ' The roaming form is made an MDI child and shown only the first time. Later
            ' double-clicks reuse the same open form.
            If roaming_prediction.IsMdiChild = False Then
                roaming_prediction.MdiParent = MDIMain
                roaming_prediction.Show()
            End If
            ' A header double-click gives RowIndex -1, which is ignored.
            If e.RowIndex >= 0 Then
                If IsNothing(gridNeighbors(e.ColumnIndex, e.RowIndex)) = False Then
                    ' Column 0 of the clicked row holds the AP name, whichever cell was clicked.
                    ' That name is turned back into an aps position.
                    apid = ap_functions.FindApByName(gridNeighbors.Rows(e.RowIndex).Cells(0).Value, False)
                    If apid = -1 Then
                        ErrorBox.notify("Internal Error", "AP name not found in list double click",
                                              "Failed to find Ap by name in roaming prediction", "")
                    Else
                        ' Checks the existing roaming rows for this AP. Arrow rows have no Tag and
                        ' are skipped, and a tagged row with the same position rejects the
                        ' duplicate before anything is added.
                        For nullcell = 0 To (roaming_prediction.RoamingRowsCount - 1)
                            If IsNothing(roaming_prediction.gridRoaming.Rows(nullcell).Tag) = False Then
                                If roaming_prediction.gridRoaming.Rows(nullcell).Tag = apid Then
                                    ErrorBox.notify("Error", "Duplicated AP name",
                                                          "Failed to add AP as it is already in the list", "")
                                    Exit Sub
                                End If
                            End If
                        Next
                        'ad new row to roaming grid
                        roaming_prediction.gridRoaming.Rows.Add(MDIMain.CurrentConfigSet.aps(apid).name, "", "", "")
                        ' Tags the row at RoamingRowsCount - 1 with the aps position, right after
                        ' the name row is added and before the arrow row. The duplicate check
                        ' above depends on that Tag.
                        roaming_prediction.gridRoaming.Rows(roaming_prediction.RoamingRowsCount - 1).Tag = apid
                        roaming_prediction.gridRoaming.Rows.Add("↓", "", "", "")
                    End If
                End If
            End If
        Catch excep As System.Runtime.InteropServices.ExternalException
            ErrorBox.notify("Internal Error", "Error while  loading roaming prediction",
                                  "Please send config file to support@mail.example, and description of steps to reproduce", "")

        End Try
    End Sub

    Private Sub gridNeighbors_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) _
        Handles gridNeighbors.MouseDown
        Try
            ' The hit-test and current-cell logic matches gridAps_MouseDown, here wrapped so that
            ' an ExternalException is reported through ErrorBox.
            Dim hti As DataGridView.HitTestInfo = gridNeighbors.HitTest(e.X, e.Y)
            If gridNeighbors.RowCount > 0 Then
                Select Case hti.Type
                    Case DataGridViewHitTestType.Cell
                        gridNeighbors.CurrentCell = gridNeighbors(hti.ColumnIndex, hti.RowIndex)
                    Case DataGridViewHitTestType.ColumnHeader
                        gridNeighbors.CurrentCell = gridNeighbors(hti.ColumnIndex, 0)
                    Case DataGridViewHitTestType.RowHeader
                    Case DataGridViewHitTestType.None
                    Case Else
                End Select
            End If
        Catch excep As System.Runtime.InteropServices.ExternalException
            ErrorBox.notify("Internal Error", "Error while sorting grid", "Please send config file to support@mail.example, and description of steps to reproduce", "")

        End Try
    End Sub

    Private Sub mnuHideWarnings_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuHideWarnings.Click
        ' mnuWarnings serves the AP messages grid too: the grid on the tab shown is the one meant.
        Dim grid As DataGridView = If(gridAPMessages.Visible, gridAPMessages, gridGlobalWarnings)
        ' Hides the current column of whichever warnings grid is visible, and does nothing when
        ' that grid has no current cell.
        If grid.CurrentCellAddress.X > -1 Then
            grid.Columns(grid.CurrentCellAddress.X).Visible = False
        End If
    End Sub

    Private Sub mnuShowWarnings_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles mnuShowWarnings.Click
        ' Shows every column of whichever of the two warnings grids is visible.
        Dim grid As DataGridView = If(gridAPMessages.Visible, gridAPMessages, gridGlobalWarnings)
        For column = 0 To grid.Columns.Count - 1
            grid.Columns(column).Visible = True
        Next
    End Sub

    ''' <summary>
    ''' Only gridGlobalWarnings is wired to this handler. The AP messages grid does not get this
    ''' right-click current-cell move here.
    ''' </summary>
    Private Sub gridWarnings_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) _
        Handles gridGlobalWarnings.MouseDown
        Dim hti As DataGridView.HitTestInfo = gridGlobalWarnings.HitTest(e.X, e.Y)
        If gridGlobalWarnings.RowCount > 0 Then
            Select Case hti.Type
                Case DataGridViewHitTestType.Cell
                    gridGlobalWarnings.CurrentCell = gridGlobalWarnings(hti.ColumnIndex, hti.RowIndex)
                Case DataGridViewHitTestType.ColumnHeader
                    gridGlobalWarnings.CurrentCell = gridGlobalWarnings(hti.ColumnIndex, 0)
                Case DataGridViewHitTestType.RowHeader
                Case DataGridViewHitTestType.None
                Case Else
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Changes to the power filter do not update the view by themselves. Clearing the nearby tree's
    ''' selection and then restoring the same node gives a real selection change, so the tree's
    ''' selection handling runs again with the new filter value. Assigning the same node directly
    ''' would not count as a change. With no node selected, both assignments are Nothing.
    ''' </summary>
    Private Sub numFilterPower_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles numFilterPower.ValueChanged
        Dim savedtreenode As TreeNode
        savedtreenode = tvNearby.SelectedNode
        tvNearby.SelectedNode = Nothing
        tvNearby.SelectedNode = savedtreenode
    End Sub

    Private Sub CopyContentsToClipboardToolStripMenuItem_Click(ByVal sender As System.Object, _
                                                               ByVal e As System.EventArgs) _
        Handles CopyContentsToClipboardToolStripMenuItem.Click
        ' Copying happens only if at least one cell is already selected. SelectAll then widens the
        ' copy to the whole grid with header text, and the grid stays fully selected afterwards.
        If gridInfo.GetCellCount(DataGridViewElementStates.Selected) > 0 Then
            Try
                gridInfo.SelectAll()
                gridInfo.ClipboardCopyMode = DataGridViewClipboardCopyMode.EnableAlwaysIncludeHeaderText
                ' Clipboard access can throw ExternalException, for example when another process
                ' holds the clipboard. That exception is reported instead of ending the handler.
                Clipboard.SetDataObject(gridInfo.GetClipboardContent())
            Catch ex As System.Runtime.InteropServices.ExternalException
                ErrorBox.notify("Internal Error", "Error while copying information to clipboard",
                                                              "Please send config file to support@mail.example, and description of steps to reproduce", "")
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Copies the whole AP grid with headers, under the same rule that some cell must already be
    ''' selected.
    ''' </summary>
    Private Sub ToolStripMenuItem9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem9.Click
        If gridAps.GetCellCount(DataGridViewElementStates.Selected) > 0 Then
            Try
                gridAps.SelectAll()
                gridAps.ClipboardCopyMode = DataGridViewClipboardCopyMode.EnableAlwaysIncludeHeaderText
                Clipboard.SetDataObject(gridAps.GetClipboardContent())
            Catch ex As System.Runtime.InteropServices.ExternalException
                ErrorBox.notify("Internal Error", "Error while copying information to clipboard",
                                                              "Please send config file to support@mail.example, and description of steps to reproduce", "")
            End Try
        End If
    End Sub
    ''' <summary>
    ''' Copies the whole AP RF grid with headers, again only when a cell is already selected.
    ''' </summary>
    Private Sub ToolStripMenuItem15_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem15.Click
        If gridAPRF.GetCellCount(DataGridViewElementStates.Selected) > 0 Then
            Try
                gridAPRF.SelectAll()
                gridAPRF.ClipboardCopyMode = DataGridViewClipboardCopyMode.EnableAlwaysIncludeHeaderText
                Clipboard.SetDataObject(gridAPRF.GetClipboardContent())
            Catch ex As System.Runtime.InteropServices.ExternalException
                ErrorBox.notify("Internal Error", "Error while copying information to clipboard",
                                                              "Please send config file to support@mail.example, and description of steps to reproduce", "")
            End Try
        End If
    End Sub
    Private Sub ToolStripMenuItem11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem11.Click
        ' The grid copied is whichever warnings grid is on view.
        Dim grid As DataGridView = If(gridAPMessages.Visible, gridAPMessages, gridGlobalWarnings)
        If grid.GetCellCount(DataGridViewElementStates.Selected) > 0 Then
            Try
                grid.SelectAll()
                grid.ClipboardCopyMode = DataGridViewClipboardCopyMode.EnableAlwaysIncludeHeaderText
                Clipboard.SetDataObject(grid.GetClipboardContent())
            Catch ex As System.Runtime.InteropServices.ExternalException
                ErrorBox.notify("Internal Error", "Error while copying information to clipboard",
                                                              "Please send config file to support@mail.example, and description of steps to reproduce", "")
            End Try
        End If
    End Sub
    ''' <summary>
    ''' Hides the current neighbor-grid column, the same action as mnuNeighborsHide under a second
    ''' menu item.
    ''' </summary>
    Private Sub ToolStripMenuItem12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem12.Click
        Try
            If gridNeighbors.CurrentCellAddress.X > -1 Then gridNeighbors.Columns(gridNeighbors.CurrentCellAddress.X).Visible = False
        Catch ex As System.Runtime.InteropServices.ExternalException
            ErrorBox.notify("Internal Error", "Error while copying information to clipboard", "Please send config file to support@mail.example, and description of steps to reproduce", "")

        End Try

    End Sub
    ''' <summary>
    ''' Shows all neighbor-grid columns again, the same action as mnuNeighborsShow.
    ''' </summary>
    Private Sub ToolStripMenuItem13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem13.Click
        Try
            For column = 0 To (gridNeighbors.Columns.Count - 1)
                gridNeighbors.Columns(column).Visible = True
            Next
        Catch excep As System.Runtime.InteropServices.ExternalException
            ErrorBox.notify("Internal Error", "Error while copying information to clipboard", "Please send config file to support@mail.example, and description of steps to reproduce", "")
        End Try

    End Sub
End Class
