' Handles the main form's grid and tree events: it copies grid contents to the clipboard, opens
' the AP info window for the AP under the current row or tree node, filters gridAPRF rows by band
' or AP type, hides and restores gridInfo columns, and supplies message-grid cells on demand from
' the per-grid info lists. Every show-info handler sets apinfo's MDI parent to MDIMain before
' calling ShowAP, so the window opens inside that parent. The row filters turn off column
' autosizing, then wrap the row loop in Wait/StopWait and SuspendLayout/ResumeLayout. Clipboard
' and lookup handlers catch only ExternalException and report it through ErrorBox.notify; other
' exceptions propagate.
Partial Public Class main
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' mnuWarnings_Opening shows this item only while the "AP Messages" tab is selected, because
    ''' its click reads the AP name from gridAPMessages.
    ''' </summary>
    Friend WithEvents ShowAPInfoToolStripMenuItem3 As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Set by SelectedRows: it shows the selected-row count and stays hidden when two or fewer rows
    ''' are selected.
    ''' </summary>
    Friend WithEvents lblSelected As System.Windows.Forms.Label

    ''' <summary>
    ''' Copies all of gridNeighbors with header text, not just the selection. A selected cell is
    ''' still required, and SelectAll replaces the user's selection. The header mode stays set on
    ''' the grid for later copies.
    ''' </summary>
    Private Sub ToolStripMenuItem14_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem14.Click
        Try
            If gridNeighbors.GetCellCount(DataGridViewElementStates.Selected) > 0 Then
                gridNeighbors.SelectAll()
                gridNeighbors.ClipboardCopyMode = DataGridViewClipboardCopyMode.EnableAlwaysIncludeHeaderText
                Clipboard.SetDataObject(gridNeighbors.GetClipboardContent())
            End If
        Catch ex As System.Runtime.InteropServices.ExternalException
            ErrorBox.notify("Internal Error", "Error while copying information to clipboard", "Please send config file to analyzer-feedback@support.example, and description of steps to reproduce", "")
        End Try
    End Sub

    Private Sub mnuAPgrid_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles mnuAPgrid.KeyPress
        Select Case e.KeyChar
            Case "c"
            Case Else
        End Select
    End Sub

    ''' <summary>
    ''' Reads the AP name from whichever grid is visible, checking gridAps first. gridAps keeps the
    ''' name in column 1 and gridAPRF in column 0. Nothing happens if neither grid is visible or the
    ''' visible grid has no current row.
    ''' </summary>
    Private Sub ShowAPInfoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ShowAPInfoToolStripMenuItem.Click
        Try
            apinfo.MdiParent = MDIMain
            If gridAps.Visible Then
                If Not IsNothing(gridAps.CurrentRow) Then
                    apinfo.ShowAP(gridAps.CurrentRow.Cells(1).Value)
                End If
            ElseIf gridAPRF.Visible Then
                If Not IsNothing(gridAPRF.CurrentRow) Then
                    apinfo.ShowAP(gridAPRF.CurrentRow.Cells(0).Value)
                End If
            End If

        Catch ex As System.Runtime.InteropServices.ExternalException
            ErrorBox.notify("Internal Error", "Error while searching for AP info", "Please send config file to analyzer-feedback@support.example, and description of steps to reproduce", "")
        End Try
    End Sub


    ''' <summary>
    ''' Resolves the selected tree node to an AP and shows it. The "RX Neighbors" and "TX Neighbors"
    ''' group nodes only beep. A node with children carries an aps index in its Tag. A leaf is
    ''' resolved by the first character of its full path, which comes from the root node's text.
    ''' </summary>
    Private Sub ShowAPInfoToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ShowAPInfoToolStripMenuItem1.Click
        Try
            apinfo.MdiParent = MDIMain

            If Not IsNothing(tvNearby.SelectedNode) Then
                If tvNearby.SelectedNode.Text <> "RX Neighbors" And tvNearby.SelectedNode.Text <> "TX Neighbors" _
                Then
                    If tvNearby.SelectedNode.Nodes.Count > 0 Then
                        ' Nodes with children are AP nodes, so their Tag indexes aps directly.
                        apinfo.ShowAP(aps(tvNearby.SelectedNode.Tag).name)
                    Else
                        Dim radio As Object
                        ' Only "N" and "A" roots are handled; a leaf under any other root does
                        ' nothing.
                        Select Case Mid(tvNearby.SelectedNode.FullPath, 1, 1)
                            Case "N"
                                ' The parent band node's Tag is the AP's aps index and the leaf's
                                ' Tag indexes that radio's nearMac list. A "Band 2.4 GHz" parent
                                ' selects slot 0; any other parent text selects slot 1.
                                If tvNearby.SelectedNode.Parent.Text = "Band 2.4 GHz" Then
                                    radio = FindAPbyRadioMac(aps(tvNearby.SelectedNode.Parent.Tag).slot(0).nearMac(tvNearby.SelectedNode.Tag))
                                Else
                                    radio = FindAPbyRadioMac(aps(tvNearby.SelectedNode.Parent.Tag).slot(1).nearMac(tvNearby.SelectedNode.Tag))
                                End If

                                ' FindAPbyRadioMac returns -1 when no AP has that radio MAC, which
                                ' happens when the neighbor is not in the loaded config.
                                If radio = -1 Then
                                    MsgBox("No information on this AP mac address, probably not in config file", MsgBoxStyle.OkOnly + MsgBoxStyle.Information, "WLC Config Analyzer")
                                    Return
                                End If
                                apinfo.ShowAP(aps(radio).name)
                            Case "A"
                                ' Under an "A" root, the leaf's own Tag is the aps index.
                                apinfo.ShowAP(aps(tvNearby.SelectedNode.Tag).name)
                        End Select
                    End If
                Else
                    Beep()
                End If
            End If
        Catch ex As System.Runtime.InteropServices.ExternalException
            ErrorBox.notify("Internal Error", "Error while searching for AP info", "Please send config file to analyzer-feedback@support.example, and description of steps to reproduce", "")
        End Try

    End Sub

    ''' <summary>
    ''' Same lookup as the gridAps/gridAPRF handler, but gridNeighbors is checked first, and both
    ''' grids keep the AP name in column 0.
    ''' </summary>
    Private Sub ShowApInfoToolStripMenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ShowApInfoToolStripMenuItem2.Click
        Try
            apinfo.MdiParent = MDIMain
            If gridNeighbors.Visible Then
                If Not IsNothing(gridNeighbors.CurrentRow) Then
                    apinfo.ShowAP(gridNeighbors.CurrentRow.Cells(0).Value)
                End If
            ElseIf gridAPRF.Visible Then
                If Not IsNothing(gridAPRF.CurrentRow) Then
                    apinfo.ShowAP(gridAPRF.CurrentRow.Cells(0).Value)
                End If
            End If
        Catch ex As Runtime.InteropServices.ExternalException
            ErrorBox.notify("Internal Error", "Error while searching for AP info", "Please send config file to analyzer-feedback@support.example, and description of steps to reproduce", "")
        End Try

    End Sub

    ''' <summary>
    ''' Column 1 of gridAPMessages is the device name that addWarningGridView writes from
    ''' aps(apid).name.
    ''' </summary>
    Private Sub ShowAPInfoToolStripMenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ShowAPInfoToolStripMenuItem3.Click
        Try
            apinfo.MdiParent = MDIMain
            If Not IsNothing(gridAPMessages.CurrentRow) Then
                apinfo.ShowAP(gridAPMessages.CurrentRow.Cells(1).Value)
            End If
        Catch ex As System.Runtime.InteropServices.ExternalException
            ErrorBox.notify("Internal Error", "Error while searching for AP info", "Please send config file to analyzer-feedback@support.example, and description of steps to reproduce", "")
        End Try
    End Sub

    ''' <summary>
    ''' Runs on every opening, so the item follows the currently selected tab rather than the tab
    ''' that was active when the menu was built.
    ''' </summary>
    Private Sub mnuWarnings_Opening(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles mnuWarnings.Opening
        If tbControllers.SelectedTab.Text = "AP Messages" Then
            ShowAPInfoToolStripMenuItem3.Visible = True
        Else
            ShowAPInfoToolStripMenuItem3.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Resets the numFilterPower range and default for the chosen filter. Indexes 0 and 1 use
    ''' -100..0 with a default of -90, and index 2 uses 1..165 with a default of 1. Value is
    ''' assigned last, so it falls inside the new range.
    ''' </summary>
    Private Sub cmdFilter_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdFilter.SelectedIndexChanged
        Select Case cmdFilter.SelectedIndex
            Case 0, 1
                numFilterPower.Maximum = 0
                numFilterPower.Minimum = -100
                numFilterPower.Value = -90

            Case 2
                numFilterPower.Maximum = 165
                numFilterPower.Minimum = 1
                numFilterPower.Value = 1
        End Select

        ' Clearing the selection and putting the same node back makes the tree raise its selection
        ' events again. The view built from that node is then redone with the new filter;
        ' assigning the same node alone would not change the selection. If no node was selected,
        ' both assignments leave it empty.
        Dim sel As TreeNode
        sel = tvNearby.SelectedNode
        tvNearby.SelectedNode = Nothing
        tvNearby.SelectedNode = sel
    End Sub

    ''' <summary>
    ''' The label counts whole selected rows only; cells selected without selecting their full row
    ''' are not counted.
    ''' </summary>
    Private Sub gridAps_SelectionChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles gridAps.SelectionChanged
        SelectedRows(gridAps.SelectedRows.Count)
    End Sub

    ''' <summary>
    ''' For example, 3 selected rows show "Selected: 3", while 1 or 2 rows hide the label.
    ''' </summary>
    Sub SelectedRows(ByVal count As Integer)
        If count > 2 Then
            lblSelected.Text = "Selected: " & count
            lblSelected.Visible = True
        Else
            lblSelected.Visible = False
        End If
    End Sub

    Private Sub gridAPRF_SelectionChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles gridAPRF.SelectionChanged
        SelectedRows(gridAPRF.SelectedRows.Count)
    End Sub

    ''' <summary>
    ''' Rows whose column 5 holds 0 are shown or hidden to match chk24Band; all other rows keep
    ''' their visibility. Column autosizing is switched off first so widths are not recalculated as
    ''' each row changes.
    ''' </summary>
    Private Sub chk24Band_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk24Band.CheckedChanged
        Dim i As Integer
        Wait()
        gridAPRF.SuspendLayout()
        For i = 0 To gridAPRF.ColumnCount - 1
            gridAPRF.Columns(i).AutoSizeMode = DataGridViewAutoSizeColumnMode.None
        Next
        For i = 0 To gridAPRF.RowCount - 1
            ' Value is compared through late binding, so a cell holding 0 of any numeric type
            ' matches.
            If gridAPRF.Rows(i).Cells(5).Value = 0 Then
                gridAPRF.Rows(i).Visible = chk24Band.Checked
            End If
        Next
        gridAPRF.ResumeLayout()
        StopWait()
    End Sub

    ''' <summary>
    ''' Mirror of the chk24Band handler for rows whose column 5 holds 1, so the two checkboxes act
    ''' on separate rows.
    ''' </summary>
    Private Sub chk50Band_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk50Band.CheckedChanged
        Dim i As Integer
        Wait()
        gridAPRF.SuspendLayout()

        For i = 0 To gridAPRF.ColumnCount - 1
            gridAPRF.Columns(i).AutoSizeMode = DataGridViewAutoSizeColumnMode.None
        Next

        For i = 0 To gridAPRF.RowCount - 1
            If gridAPRF.Rows(i).Cells(5).Value = 1 Then
                gridAPRF.Rows(i).Visible = chk50Band.Checked
            End If
        Next
        gridAPRF.ResumeLayout()
        StopWait()
    End Sub

    ''' <summary>
    ''' CurrentCellAddress.X is -1 when there is no current cell. gridInfo_MouseDown moves the
    ''' current cell under the right click, so this hides the clicked column.
    ''' </summary>
    Private Sub menuGridInfoHideColumn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuGridInfoHideColumn.Click
        Try
            If gridInfo.CurrentCellAddress.X > -1 Then gridInfo.Columns(gridInfo.CurrentCellAddress.X).Visible = False
        Catch ex As System.Runtime.InteropServices.ExternalException
            ErrorBox.notify("Internal Error", "Error while copying information to clipboard", "Please send config file to analyzer-feedback@support.example, and description of steps to reproduce", "")
        End Try
    End Sub

    ''' <summary>
    ''' Undoes every column hide from menuGridInfoHideColumn, whichever columns were hidden.
    ''' </summary>
    Private Sub menuGridInfoShowAllColumns_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuGridInfoShowAllColumns.Click
        Try
            Dim i As Integer
            For i = 0 To gridInfo.Columns.Count - 1
                gridInfo.Columns(i).Visible = True
            Next
        Catch ex As System.Runtime.InteropServices.ExternalException
            ErrorBox.notify("Internal Error", "Error while copying information to clipboard", "Please send config file to analyzer-feedback@support.example, and description of steps to reproduce", "")
        End Try

    End Sub

    ''' <summary>
    ''' Like the gridNeighbors full copy: it needs an existing selection, then selects every cell
    ''' and copies them with headers.
    ''' </summary>
    Private Sub menuGridInfoCopyClipboard_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuGridInfoCopyClipboard.Click
        Try
            If gridInfo.GetCellCount(DataGridViewElementStates.Selected) > 0 Then
                gridInfo.SelectAll()
                gridInfo.ClipboardCopyMode = DataGridViewClipboardCopyMode.EnableAlwaysIncludeHeaderText
                Clipboard.SetDataObject(gridInfo.GetClipboardContent())
            End If
        Catch ex As System.Runtime.InteropServices.ExternalException
            ErrorBox.notify("Internal Error", "Error while copying information to clipboard", "Please send config file to analyzer-feedback@support.example, and description of steps to reproduce", "")
        End Try

    End Sub

    ''' <summary>
    ''' Only right clicks open mnuGridInfo. Cursor.Position is in screen coordinates, which is what
    ''' ContextMenuStrip.Show(Point) expects.
    ''' </summary>
    Private Sub gridInfo_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles gridInfo.MouseClick
        ' A view that gives gridInfo its own menu (the WLANs' mnuWLAN) has it open already.
        If e.Button = Windows.Forms.MouseButtons.Right And gridInfo.ContextMenuStrip Is Nothing Then
            mnuGridInfo.Show(Cursor.Position)
        End If
    End Sub

    ''' <summary>
    ''' Moves the current cell to the clicked spot before the click handlers and menus run, so
    ''' hide-column and cell-copy act on the cell under the mouse. The RowCount check matters
    ''' because a header click targets row 0, which must exist.
    ''' </summary>
    Private Sub gridInfo_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles gridInfo.MouseDown
        Dim ht As DataGridView.HitTestInfo = gridInfo.HitTest(e.X, e.Y)
        If gridInfo.RowCount > 0 Then
            Select Case ht.Type
                Case DataGridViewHitTestType.None
                Case DataGridViewHitTestType.Cell

                    gridInfo.CurrentCell = gridInfo(ht.ColumnIndex, ht.RowIndex)

                Case DataGridViewHitTestType.ColumnHeader
                    ' For example, clicking the header of column 3 makes cell (3, 0) current, so
                    ' "Hide column" then hides column 3.
                    gridInfo.CurrentCell = gridInfo(ht.ColumnIndex, 0)
                Case Else

            End Select
        End If
    End Sub

    ''' <summary>
    ''' Hides every gridAPRF row whose column 1 differs from the selected AP type. Matching rows
    ''' keep their current visibility and are not made visible here.
    ''' </summary>
    Private Sub cmbAPType_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbAPType.SelectedIndexChanged
        Dim i As Integer
        Wait()
        gridAPRF.SuspendLayout()

        For i = 0 To gridAPRF.ColumnCount - 1
            gridAPRF.Columns(i).AutoSizeMode = DataGridViewAutoSizeColumnMode.None
        Next

        For i = 0 To gridAPRF.RowCount - 1
            If gridAPRF.Rows(i).Cells(1).Value <> cmbAPType.SelectedItem Then
                gridAPRF.Rows(i).Visible = False
            End If
        Next
        gridAPRF.ResumeLayout()
        StopWait()
    End Sub


    ''' <summary>
    ''' Adds one message row for the AP at index apid of aps. Category and color come from the
    ''' messagesClassDB entry with the same ID, and level is used as a packed ARGB value. IDs 10000
    ''' to 10999 go to gridParsingErrors and all others to gridAPMessages; for example, ID 10005 is
    ''' a parsing error and ID 9999 an AP message.
    ''' </summary>
    Public Sub addWarningGridView(ByVal apid, ByVal onemsg)
        ' The ID must exist in messagesClassDB; otherwise FindIndex returns -1 and the next line's
        ' index fails.
        Dim ind = messagesClassDB.FindIndex(Function(x) x.ID = onemsg.ID)
        Dim m = messagesClassDB(ind)

        If onemsg.ID >= 10000 AndAlso onemsg.ID <= 10999 Then
            ' The last column joins the ID and the message text with Delimiter.
            gridParsingErrors.Rows.Add(New Object() {"AP", aps(apid).name, CategoryToString(m.Category), onemsg.ID & Delimiter & onemsg.content})
            ' The row just added is the last one, so Count - 1 addresses it for coloring.
            gridParsingErrors.Rows(gridParsingErrors.Rows.Count - 1).DefaultCellStyle.BackColor = Color.FromArgb(m.level)
        Else
            gridAPMessages.Rows.Add(New Object() {"AP", aps(apid).name, CategoryToString(m.Category), onemsg.ID & Delimiter & onemsg.content})
            gridAPMessages.Rows(gridAPMessages.Rows.Count - 1).DefaultCellStyle.BackColor = Color.FromArgb(m.level)
        End If
    End Sub


    ''' <summary>
    ''' e.RowIndex indexes APGridInfo directly, so that list must hold at least as many entries as
    ''' the grid has rows. Row color is set when column 0 is requested, and columns 0 to 3 map to
    ''' type, device, category and warning. Any other column index leaves e.Value unset.
    ''' </summary>
    Private Sub gridAPMessages_CellValueNeeded(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellValueEventArgs) Handles gridAPMessages.CellValueNeeded
        Select Case e.ColumnIndex
            Case 0
                gridAPMessages.Rows(e.RowIndex).DefaultCellStyle.BackColor = Color.FromArgb(APGridInfo(e.RowIndex).color)
                e.Value = APGridInfo(e.RowIndex).type
            Case 1
                e.Value = APGridInfo(e.RowIndex).device
            Case 2
                e.Value = APGridInfo(e.RowIndex).category
            Case 3
                e.Value = APGridInfo(e.RowIndex).warning
        End Select
    End Sub


    ''' <summary>
    ''' Unlike menuGridInfoCopyClipboard, this copies only the current selection, still with header
    ''' text.
    ''' </summary>
    Private Sub menuGridInfoCellCopyClipboard_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles menuGridInfoCellCopyClipboard.Click
        Try
            If gridInfo.GetCellCount(DataGridViewElementStates.Selected) > 0 Then
                gridInfo.ClipboardCopyMode = DataGridViewClipboardCopyMode.EnableAlwaysIncludeHeaderText
                Clipboard.SetDataObject(gridInfo.GetClipboardContent())
            End If
        Catch ex As System.Runtime.InteropServices.ExternalException
            ErrorBox.notify("Internal Error", "Error while copying information to clipboard", "Please send config file to analyzer-feedback@support.example, and description of steps to reproduce", "")
        End Try
    End Sub


    ''' <summary>
    ''' Copies the gridAps selection using whatever ClipboardCopyMode the grid already has; headers
    ''' are not forced here.
    ''' </summary>
    Private Sub ToolStripMenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem2.Click
        If gridAps.GetCellCount(DataGridViewElementStates.Selected) > 0 Then

            Try
                If gridAps.GetCellCount(DataGridViewElementStates.Selected) > 0 Then
                    Clipboard.SetDataObject(gridAps.GetClipboardContent())
                End If
            Catch ex As System.Runtime.InteropServices.ExternalException
                ErrorBox.notify("Internal Error", "Error while copying information to clipboard", "Please send config file to analyzer-feedback@support.example, and description of steps to reproduce", "")
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Copies only the selected gridNeighbors cells. It sets the same header mode as the full-grid
    ''' copy, so the output format matches.
    ''' </summary>
    Private Sub ToolStripMenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem3.Click
        Try
            If gridNeighbors.GetCellCount(DataGridViewElementStates.Selected) > 0 Then
                gridNeighbors.ClipboardCopyMode = DataGridViewClipboardCopyMode.EnableAlwaysIncludeHeaderText
                Clipboard.SetDataObject(gridNeighbors.GetClipboardContent())
            End If
        Catch ex As System.Runtime.InteropServices.ExternalException
            ErrorBox.notify("Internal Error", "Error while copying information to clipboard", "Please send config file to analyzer-feedback@support.example, and description of steps to reproduce", "")
        End Try
    End Sub

    ''' <summary>
    ''' Copies the gridAPRF selection with the grid's existing copy mode, so header text is not
    ''' forced.
    ''' </summary>
    Private Sub ToolStripMenuItem4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem4.Click
        Try
            If gridAPRF.GetCellCount(DataGridViewElementStates.Selected) > 0 Then
                Clipboard.SetDataObject(gridAPRF.GetClipboardContent())
            End If
        Catch ex As System.Runtime.InteropServices.ExternalException
            ErrorBox.notify("Internal Error", "Error while copying information to clipboard", "Please send config file to analyzer-feedback@support.example, and description of steps to reproduce", "")
        End Try
    End Sub

    ''' <summary>
    ''' Same copy as menuGridInfoCellCopyClipboard: the selection with header text. Here the
    ''' selection test sits outside the Try.
    ''' </summary>
    Private Sub ToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem1.Click
        If gridInfo.GetCellCount(DataGridViewElementStates.Selected) > 0 Then
            Try
                gridInfo.ClipboardCopyMode = DataGridViewClipboardCopyMode.EnableAlwaysIncludeHeaderText
                Clipboard.SetDataObject(gridInfo.GetClipboardContent())
            Catch ex As System.Runtime.InteropServices.ExternalException
                ErrorBox.notify("Internal Error", "Error while copying information to clipboard", "Please send config file to analyzer-feedback@support.example, and description of steps to reproduce", "")
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Same on-demand pattern as gridAPMessages, with rows indexed into GlobalGridInfo and row
    ''' color set when column 0 is requested.
    ''' </summary>
    Private Sub gridGlobalWarnings_CellValueNeeded(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellValueEventArgs) Handles gridGlobalWarnings.CellValueNeeded
        Select Case e.ColumnIndex
            Case 0
                gridGlobalWarnings.Rows(e.RowIndex).DefaultCellStyle.BackColor = Color.FromArgb(GlobalGridInfo(e.RowIndex).color)
                e.Value = GlobalGridInfo(e.RowIndex).type
            Case 1
                e.Value = GlobalGridInfo(e.RowIndex).device
            Case 2
                e.Value = GlobalGridInfo(e.RowIndex).category
            Case 3
                e.Value = GlobalGridInfo(e.RowIndex).warning
        End Select
    End Sub

    ''' <summary>
    ''' Same on-demand pattern, with rows indexed into ParsingGridInfo.
    ''' </summary>
    Private Sub gridParsingErrors_CellValueNeeded(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellValueEventArgs) Handles gridParsingErrors.CellValueNeeded
        Select Case e.ColumnIndex
            Case 0
                gridParsingErrors.Rows(e.RowIndex).DefaultCellStyle.BackColor = Color.FromArgb(ParsingGridInfo(e.RowIndex).color)
                e.Value = ParsingGridInfo(e.RowIndex).type
            Case 1
                e.Value = ParsingGridInfo(e.RowIndex).device
            Case 2
                e.Value = ParsingGridInfo(e.RowIndex).category
            Case 3
                e.Value = ParsingGridInfo(e.RowIndex).warning
        End Select
    End Sub

    ''' <summary>
    ''' Same on-demand pattern, with rows indexed into VoiceGridInfo; columns beyond 3 stay empty.
    ''' </summary>
    Private Sub gridVoiceMessages_CellValueNeeded(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellValueEventArgs) Handles gridVoiceMessages.CellValueNeeded
        Select Case e.ColumnIndex
            Case 0
                gridVoiceMessages.Rows(e.RowIndex).DefaultCellStyle.BackColor = Color.FromArgb(VoiceGridInfo(e.RowIndex).color)
                e.Value = VoiceGridInfo(e.RowIndex).type
            Case 1
                e.Value = VoiceGridInfo(e.RowIndex).device
            Case 2
                e.Value = VoiceGridInfo(e.RowIndex).category
            Case 3
                e.Value = VoiceGridInfo(e.RowIndex).warning
        End Select
    End Sub

End Class
