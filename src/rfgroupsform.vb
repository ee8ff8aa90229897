''' <summary>
''' Shows the RF groups of the current config set in two grids, with index 0 of RFGroups going to
''' grdRFGBG and index 1 to grdRFGA. RFGroupsShow is the entry point: it checks that a config set is
''' open, sets up graph mode, has Calculate generate groups only when both collections are empty,
''' then shows the form and has ShowValues fill the grids. Recalculate applies a new threshold by
''' clearing both collections and rerunning RFGroupsShow. ShowGraph carries the graph mode between
''' these calls. Context-menu handlers hide or restore columns and copy a grid to the clipboard.
''' </summary>
Public Class rfgroupsform
    ''' <summary>
    ''' Keeps the Graphs argument of the last RFGroupsShow call so that Recalculate can rerun it in
    ''' the same mode.
    ''' </summary>
    Private ShowGraph As Boolean

    ''' <summary>
    ''' Rebuilds both grids from scratch with one row per AP, holding the group number, the AP name
    ''' and the MAC, and shades each group as a block.
    ''' </summary>
    Sub ShowValues()
        Dim rowcounter As Integer
        Dim RFGCounter As Integer
        Dim APCounter As Integer
        Dim timesigntwo As Boolean = True
        Dim gray As Boolean
        btnRecalculate.Enabled = True
        grdRFGBG.Rows.Clear()

        ' Groups and their APs are indexed from 1 here, and a band with no groups leaves its grid
        ' empty.
        For RFGCounter = 1 To MDIMain.CurrentConfigSet.RFGroups(0).Count
            rowcounter = MDIMain.CurrentConfigSet.RFGroups(0)(RFGCounter).ap.Count()

            For APCounter = 1 To rowcounter
                ' An apindex of -1 means the AP was not matched to an entry in aps, so only its
                ' MAC is known and the name shows as "Unknown".
                If MDIMain.CurrentConfigSet.RFGroups(0)(RFGCounter).ap(APCounter).apindex <> -1 Then
                    grdRFGBG.Rows.Add(RFGCounter, MDIMain.CurrentConfigSet.aps(MDIMain.CurrentConfigSet.RFGroups(0)(RFGCounter).ap(APCounter).apindex).name, MDIMain.CurrentConfigSet.RFGroups(0)(RFGCounter).ap(APCounter).APMac)
                Else
                    grdRFGBG.Rows.Add(RFGCounter, "Unknown", MDIMain.CurrentConfigSet.RFGroups(0)(RFGCounter).ap(APCounter).APMac)

                End If

                ' gray stays fixed for all rows of one group, so every AP in a group gets the same
                ' colour.
                If gray Then
                    grdRFGBG.Rows(grdRFGBG.Rows.Count - 1).DefaultCellStyle.BackColor = Color.LightBlue
                Else
                    grdRFGBG.Rows(grdRFGBG.Rows.Count - 1).DefaultCellStyle.BackColor = Color.White
                End If
            Next
            ' Xor with True flips the flag after each group, so groups 1, 2 and 3 come out white,
            ' light blue and white.
            gray = gray Xor timesigntwo

        Next

        grdRFGBG.AutoResizeColumns()

        grdRFGA.Rows.Clear()
        ' Resetting gray makes the second grid start white, whatever the number of groups in the
        ' first.
        gray = False

        For RFGCounter = 1 To MDIMain.CurrentConfigSet.RFGroups(1).Count
            rowcounter = MDIMain.CurrentConfigSet.RFGroups(1)(RFGCounter).ap.Count()

            For APCounter = 1 To rowcounter
                If MDIMain.CurrentConfigSet.RFGroups(1)(RFGCounter).ap(APCounter).apindex <> -1 Then
                    grdRFGA.Rows.Add(RFGCounter, MDIMain.CurrentConfigSet.aps(MDIMain.CurrentConfigSet.RFGroups(1)(RFGCounter).ap(APCounter).apindex).name, MDIMain.CurrentConfigSet.RFGroups(1)(RFGCounter).ap(APCounter).APMac)
                Else
                    grdRFGA.Rows.Add(RFGCounter, "Unknown", MDIMain.CurrentConfigSet.RFGroups(1)(RFGCounter).ap(APCounter).APMac)

                End If

                If gray Then
                    grdRFGA.Rows(grdRFGA.Rows.Count - 1).DefaultCellStyle.BackColor = Color.LightBlue
                Else
                    grdRFGA.Rows(grdRFGA.Rows.Count - 1).DefaultCellStyle.BackColor = Color.White
                End If
            Next
            gray = gray Xor timesigntwo

        Next

        grdRFGA.AutoResizeColumns()
    End Sub


    Private Sub btnRecalculate_Click(sender As Object, e As EventArgs) Handles btnRecalculate.Click
        ' Nothing happens unless the threshold actually changed.
        If numNewRFGroupthreshold.Value <> parsefile.RFGroupThreshold Then
            parsefile.RFGroupThreshold = numNewRFGroupthreshold.Value

            ' Emptying both collections is what makes Calculate regenerate them, because Calculate
            ' skips generation while either band still has groups.
            For x As Integer = 0 To 1
                MDIMain.CurrentConfigSet.RFGroups(x).Clear()
            Next

            RFGroupsShow(ShowGraph)
        End If
    End Sub

    Public Sub RFGroupsShow(Graphs As Boolean)
        ' Without an open config set, every later step would fail, so the user is told and nothing
        ' is shown.
        If IsNothing(MDIMain.CurrentConfigSet) Then
            ErrorBox.notify("Processing Error", "No active Config Set", "The active config set was closed, please open new one", "After using this form, the active config set was closed. Open new config set to continue")
            Exit Sub
        End If

        ShowGraph = Graphs
        If ShowGraph Then
            ' The Contains check keeps repeated calls from adding a second graph column, and the
            ' column stays in place when a later call passes False.
            If Not grdRFGBG.Columns.Contains("colGraph") Then
                grdRFGBG.Columns.Add("colGraph", "Show Graph")
            End If
            btnGraph.Visible = True
        Else
            btnGraph.Visible = False
        End If

        ' Groups must exist before ShowValues reads them, so Calculate runs first.
        Calculate()

        Show()
        ShowValues()

    End Sub

    Sub Calculate()
        ' Existing groups are reused as they are, and the generation, progress display and export
        ' below happen only when both bands are empty.
        If MDIMain.CurrentConfigSet.RFGroups(0).Count = 0 And MDIMain.CurrentConfigSet.RFGroups(1).Count = 0 Then
            Cursor.Current = Cursors.WaitCursor
            progress.Show()
            progress.status = "Generating RF Groups"
            parsefile.CalculateRFGroups()
            Cursor.Current = Cursors.Default
            progress.Close()

            ' Export runs only right after a fresh generation, using the config set's filename.
            If My.Settings.ExportRFGroups Then
                report1.ExportRFGroups(MDIMain.CurrentConfigSet.filename)
            End If
        End If
    End Sub

    Private Sub rfgroups_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' A form closed while maximized is set back to Normal first.
        If Me.WindowState = System.Windows.Forms.FormWindowState.Maximized Then
            Me.WindowState = System.Windows.Forms.FormWindowState.Normal
        End If
    End Sub

    Private Sub rfgroups_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Appends the config set's text to the caption set in the designer.
        Me.Text = Me.Text + "For: " + MDIMain.CurrentConfigSet.Text
    End Sub

    Private Sub rfgroups_SizeChanged(sender As Object, e As EventArgs) Handles Me.SizeChanged
        ' Keeps a minimum size of 680 by 411 only when not maximized.
        If Me.WindowState <> System.Windows.Forms.FormWindowState.Maximized Then
            If Me.Width < 680 Then
                Me.Width = 680
            End If
            If Me.Height < 411 Then
                Me.Height = 411
            End If
        End If
    End Sub

    Private Sub HideColumnToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles HideColumnToolStripMenuItem.Click
        ' CurrentCellAddress.X is -1 when there is no current cell, so there is no column to hide.
        If grdRFGBG.CurrentCellAddress.X > -1 Then
            grdRFGBG.Columns(grdRFGBG.CurrentCellAddress.X).Visible = False
        End If
    End Sub

    Private Sub ShowDefaultViewToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ShowDefaultViewToolStripMenuItem.Click
        For x As Integer = 0 To grdRFGBG.Columns.Count - 1
            grdRFGBG.Columns(x).Visible = True
        Next
    End Sub

    Private Sub ToolStripMenuItem9_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem9.Click
        ' At least one selected cell is needed to start, yet SelectAll then copies the whole grid
        ' with headers.
        If grdRFGBG.GetCellCount(DataGridViewElementStates.Selected) > 0 Then
            Try
                ' Copy to clipboard
                grdRFGBG.SelectAll()

                grdRFGBG.ClipboardCopyMode = DataGridViewClipboardCopyMode.EnableAlwaysIncludeHeaderText
                Clipboard.SetDataObject(grdRFGBG.GetClipboardContent())
            Catch ex As System.Runtime.InteropServices.ExternalException
                ErrorBox.notify("Internal Error", "Error while copying information to clipboard", "Please send config file to config-tool-dev@support.example, and description of steps to reproduce", "")
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Does the same as the grdRFGBG handlers, for the grdRFGA grid.
    ''' </summary>
    Private Sub ToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem1.Click
        If grdRFGA.CurrentCellAddress.X > -1 Then
            grdRFGA.Columns(grdRFGA.CurrentCellAddress.X).Visible = False
        End If
    End Sub

    Private Sub ToolStripMenuItem2_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem2.Click
        For x As Integer = 0 To grdRFGA.Columns.Count - 1
            grdRFGA.Columns(x).Visible = True
        Next
    End Sub

    Private Sub ToolStripMenuItem3_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem3.Click
        If grdRFGA.GetCellCount(DataGridViewElementStates.Selected) > 0 Then
            Try
                ' Copy to clipboard
                grdRFGA.SelectAll()

                grdRFGA.ClipboardCopyMode = DataGridViewClipboardCopyMode.EnableAlwaysIncludeHeaderText
                Clipboard.SetDataObject(grdRFGA.GetClipboardContent())
            Catch ex As System.Runtime.InteropServices.ExternalException
                ErrorBox.notify("Internal Error", "Error while copying information to clipboard", "Please send config file to config-tool-dev@support.example, and description of steps to reproduce", "")
            End Try
        End If
    End Sub
End Class
