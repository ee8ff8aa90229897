''' <summary>
''' Predicts transmit power control over a user-chosen number of iterations for each AP's slot 0
''' radio and shows the results in a grid. PredictionShow runs rrmTXNeigh, then Calculate_TPC, shows
''' the form and then calls ShowValues. Calculate_TPC resets AdjustedPower on both slots, then fills
''' APIterations11b with one result collection per iteration through CalculateTPC11b and
''' LradSetPower. ShowValues rebuilds grdRFGBG from those collections and highlights levels that
''' changed. Button1 reruns the calculation and the display, and the remaining handlers hide,
''' restore or copy columns of grdRFGBG and grdRFGA.
''' </summary>
Public Class tpcpredictor
    ''' <summary>
    ''' A 1-based Collection holding one inner Collection per iteration. Each entry exposes apindex
    ''' and txlevel, and ShowValues reads entry x of every iteration as the same AP.
    ''' </summary>
    Dim APIterations11b As new Collection
    Dim APIterations11a As new Collection

    Public Sub ShowValues()

        Try
            ' Columns and rows are cleared first, so a rerun with a different iteration count does
            ' not leave extra columns behind.
            grdRFGBG.Columns.Clear()
            grdRFGBG.Rows.Clear()

            Dim x As Integer
            Dim rfindex As Integer
            Dim i As Integer
            Dim index As Integer
            ' The template keeps no style of its own: Mono's cell copies share the template's
            ' style object, so colouring one cell would colour them all.
            Dim c As DataGridViewCell = New DataGridViewTextBoxCell
            Dim C1 As New DataGridViewTextBoxColumn
            C1.HeaderText = "AP Name"
            C1.CellTemplate = c
            grdRFGBG.Columns.Add(C1)

            Dim C2 As New DataGridViewTextBoxColumn
            C2.HeaderText = "Radio Mac"
            C2.CellTemplate = c
            grdRFGBG.Columns.Add(C2)

            Dim C3 As New DataGridViewTextBoxColumn
            C3.HeaderText = "Current TX Level"
            C3.CellTemplate = c
            grdRFGBG.Columns.Add(C3)

            Dim C4 As New DataGridViewTextBoxColumn
            C4.HeaderText = "Current TX Power"
            C4.CellTemplate = c
            grdRFGBG.Columns.Add(C4)

            ' Each iteration adds a level column and a power column after the four fixed ones.
            ' Iteration i therefore uses cells i*2+2 and i*2+3: iteration 1 uses cells 4 and 5,
            ' and iteration 2 uses cells 6 and 7.
            For index = 1 To Convert.ToInt32(numIterations.Value)

                Dim C_txlevel As New DataGridViewTextBoxColumn
                C_txlevel.HeaderText = "TX Level, #" & index
                C_txlevel.CellTemplate = c
                grdRFGBG.Columns.Add(C_txlevel)

                Dim C_txpower As New DataGridViewTextBoxColumn
                C_txpower.HeaderText = "TX Power, #" & index
                C_txpower.CellTemplate = c
                grdRFGBG.Columns.Add(C_txpower)

            Next


            
            ' Rows come from the first iteration's entries. If numIterations is 0, APIterations11b
            ' is empty, so this index throws and the Catch below reports it.
            For x = 1 To APIterations11b(1).Count

                rfindex = APIterations11b(1)(x).apindex

                ' Only APs whose slot 0 radio is up get a row, so the grid can have fewer rows
                ' than there are entries.
                If MDIMain.CurrentConfigSet.aps(rfindex).slot(0).RadioUp Then
                    grdRFGBG.Rows.Add(MDIMain.CurrentConfigSet.aps(rfindex).name, MDIMain.CurrentConfigSet.aps(rfindex).radiomac, MDIMain.CurrentConfigSet.aps(rfindex).slot(0).Power, LevelToPower(rfindex, MDIMain.CurrentConfigSet.aps(rfindex).slot(0).Power, 0))

                    For i = 1 To Convert.ToInt32(numIterations.Value)
                        ' Rows.Count - 1 addresses the row added just above.
                        grdRFGBG.Rows(grdRFGBG.Rows.Count - 1).Cells(i * 2 + 2).Value = APIterations11b(i)(x).txlevel

                        grdRFGBG.Rows(grdRFGBG.Rows.Count - 1).Cells(i * 2 + 3).Value = LevelToPower(rfindex, APIterations11b(i)(x).txlevel, 0)

                        ' From the second iteration on, each level is compared with the previous
                        ' iteration's level for the same entry.
                        If i > 1 Then
                            ' A level of -5 shows as grey, and its level text becomes "NA". The
                            ' power cell keeps the value LevelToPower returned for -5.
                            If APIterations11b(i)(x).txlevel = -5 Then
                                grdRFGBG.Rows(grdRFGBG.Rows.Count - 1).Cells(i * 2 + 2).Style.BackColor = Color.lightgray
                                grdRFGBG.Rows(grdRFGBG.Rows.Count - 1).Cells(i * 2 + 3).Style.BackColor = Color.lightgray
                                grdRFGBG.Rows(grdRFGBG.Rows.Count - 1).Cells(i * 2 + 2).Value = "NA"
                            ElseIf (APIterations11b(i - 1)(x).txlevel <> APIterations11b(i)(x).txlevel) Then
                                grdRFGBG.Rows(grdRFGBG.Rows.Count - 1).Cells(i * 2 + 2).Style.BackColor = Color.Aquamarine
                                grdRFGBG.Rows(grdRFGBG.Rows.Count - 1).Cells(i * 2 + 3).Style.BackColor = Color.Aquamarine
                            End If
                        Else
                            ' The first iteration has no earlier result, so it is compared with
                            ' the AP's configured slot 0 Power instead. Cells 4 and 5 are i*2+2
                            ' and i*2+3 for i = 1.
                            If (APIterations11b(i)(x).txlevel = -5) Then
                                grdRFGBG.Rows(grdRFGBG.Rows.Count - 1).Cells(4).Value = "NA"
                                grdRFGBG.Rows(grdRFGBG.Rows.Count - 1).Cells(4).Style.BackColor = Color.lightgray
                                grdRFGBG.Rows(grdRFGBG.Rows.Count - 1).Cells(5).Style.BackColor = Color.lightgray
                            ElseIf (MDIMain.CurrentConfigSet.aps(rfindex).slot(0).Power <> APIterations11b(i)(x).txlevel) Then
                                grdRFGBG.Rows(grdRFGBG.Rows.Count - 1).Cells(4).Style.BackColor = Color.Aquamarine
                                grdRFGBG.Rows(grdRFGBG.Rows.Count - 1).Cells(5).Style.BackColor = Color.Aquamarine
                            End If
                        End If

                    Next

                End If


            Next


            ' Columns are sized after all rows exist, so the widths fit the longest values.
            grdRFGBG.AutoResizeColumns()

        Catch ex As Exception
            ' Frame 0 is this method's own frame, so str holds the name of the routine that
            ' failed.
            Dim str As String = New StackTrace().GetFrame(0).GetMethod.Name

            ErrorBox.notify("RF Display Error", "Error on " & str, "Please send config file to feedback@tools.example." & vbCrLf & vbCrLf & "Exception message:" & vbCrLf & ex.Message, "")
        End Try

    End Sub

    ''' <summary>
    ''' The grid is filled only after Calculate_TPC has produced APIterations11b and the form is
    ''' visible.
    ''' </summary>
    Public Sub PredictionShow()
        rrmTXNeigh()
        Calculate_TPC()
        Me.Show()
        ShowValues()
    End Sub


    Public Sub Calculate_TPC()
        Windows.Forms.Cursor.Current = Windows.Forms.Cursors.WaitCursor

        Dim rfindex
        
        ' AdjustedPower is set back to the configured Power on both slots, so a rerun from Button1
        ' starts from the configuration rather than from the previous run.
        For rfindex = 0 To MDIMain.CurrentConfigSet.aps.Count - 1
            MDIMain.CurrentConfigSet.aps(rfindex).slot(0).AdjustedPower = MDIMain.CurrentConfigSet.aps(rfindex).slot(0).Power

            MDIMain.CurrentConfigSet.aps(rfindex).slot(1).AdjustedPower = MDIMain.CurrentConfigSet.aps(rfindex).slot(1).Power
        Next

        ' The collection is cleared so that iteration i's results end up at APIterations11b(i).
        APIterations11b.Clear()

        ' Each pass adds a fresh collection, fills it through CalculateTPC11b using
        ' numTXPC11b.Value, and passes it to LradSetPower with 0.
        For rfindex = 1 To Convert.ToInt32(numIterations.Value)

            APIterations11b.Add(New Collection)

            progress.Show()
            progress.status = "Calculating AP TPC 11b"
            CalculateTPC11b(3, numTXPC11b.Value, APIterations11b(rfindex))

            progress.status = "Calculating AP Resulting Power 11b"
            LradSetPower((APIterations11b(rfindex)), 0)

            ' The cursor is restored and the progress window is closed inside the loop, once for
            ' each iteration.
            Windows.Forms.Cursor.Current = Windows.Forms.Cursors.Default
            progress.Close()

        Next

    End Sub

    
    Private Sub rfproblemfinder_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' A maximized window is put back to Normal before the form closes.
        If Me.WindowState = FormWindowState.Maximized Then
            Me.WindowState = FormWindowState.Normal
        End If
    End Sub


    Private Sub tpcpredictor_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' The current config set's text is appended to the caption each time the form loads.
        Me.Text = Me.Text & "For: " & MDIMain.CurrentConfigSet.Text

    End Sub

    Private Sub rfgroups_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.SizeChanged
        ' The minimum size is enforced by resizing the form back whenever it shrinks below 680 by
        ' 411.
        If Me.Width < 680 Then
            Me.Width = 680
        End If
        If Me.Height < 411 Then
            Me.Height = 411
        End If
    End Sub

    
    ''' <summary>
    ''' This reruns the calculation and the display with the current numIterations and numTXPC11b
    ''' values, without calling rrmTXNeigh again.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Calculate_TPC()
        ShowValues()
    End Sub

    Private Sub HideColumnToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HideColumnToolStripMenuItem.Click
        ' X is -1 when there is no current cell, so nothing is hidden then.
        If grdRFGBG.CurrentCellAddress.X > -1 Then
            grdRFGBG.Columns(grdRFGBG.CurrentCellAddress.X).Visible = False
        End If
    End Sub


    Private Sub ShowDefaultViewToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ShowDefaultViewToolStripMenuItem.Click
        Dim i As Integer
        ' Every column of grdRFGBG becomes visible again, which undoes any hidden columns.
        For i = 0 To grdRFGBG.Columns.Count - 1
            grdRFGBG.Columns(i).Visible = True
        Next
    End Sub

    Private Sub ToolStripMenuItem9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem9.Click
        ' The copy needs an existing selection, then selects the whole grid and copies it with
        ' header text.
        If grdRFGBG.GetCellCount(DataGridViewElementStates.Selected) > 0 Then
            Try
                ' Add the selection to the clipboard.
                grdRFGBG.SelectAll()
                grdRFGBG.ClipboardCopyMode = DataGridViewClipboardCopyMode.EnableAlwaysIncludeHeaderText
                Clipboard.SetDataObject(grdRFGBG.GetClipboardContent())
            Catch ex As System.Runtime.InteropServices.ExternalException
                ErrorBox.notify("Internal Error", "Error while copying information to clipboard", "Please send config file to feedback@tools.example, and description of steps to reproduce", "")
            End Try
        End If
    End Sub

    Private Sub ToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem1.Click
        ' This is the grdRFGA counterpart of hiding the current cell's column.
        If grdRFGA.CurrentCellAddress.X > -1 Then
            grdRFGA.Columns(grdRFGA.CurrentCellAddress.X).Visible = False
        End If
    End Sub
    Private Sub ToolStripMenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem2.Click
        Dim i As Integer
        ' All of grdRFGA's columns are made visible again.
        For i = 0 To grdRFGA.Columns.Count - 1
            grdRFGA.Columns(i).Visible = True
        Next
    End Sub
    Private Sub ToolStripMenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem3.Click
        ' grdRFGA is copied the same way: a selection is required, then the whole grid is copied
        ' with its headers.
        If grdRFGA.GetCellCount(DataGridViewElementStates.Selected) > 0 Then
            Try
                ' Add the selection to the clipboard.
                grdRFGA.SelectAll()
                grdRFGA.ClipboardCopyMode = DataGridViewClipboardCopyMode.EnableAlwaysIncludeHeaderText
                Clipboard.SetDataObject(grdRFGA.GetClipboardContent())
            Catch ex As System.Runtime.InteropServices.ExternalException
                ErrorBox.notify("Internal Error", "Error while copying information to clipboard", "Please send config file to feedback@tools.example, and description of steps to reproduce", "")
            End Try
        End If
    End Sub

    ''' <summary>
    ''' The handler is empty, so entering GroupBox1 has no effect.
    ''' </summary>
    Private Sub GroupBox1_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GroupBox1.Enter

    End Sub
End Class
