' Fills the form's grids with per-radio RF index and RF health figures from the access points of
' MDIMain.CurrentConfigSet, and turns band totals into averages for AP groups, flex groups and
' controllers. RFGroupsShow runs CalculateIndex, shows the form and then ShowValues, which
' refreshes the pair of grids that belongs to the selected tab. CalculateHealth runs
' CalculateAPHealth and then CalculateGroupStats, which divides band fields in place. Those fields
' must hold sums when it runs, and a second run would divide them again. Every method works on the
' shared config set, and the calculation methods show the wait cursor and progress window while
' they run.
Partial Public Class rfproblemfinder
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Refreshes one pair of grids, chosen by tab: tabs 0 and 1 share the RF index grids, and tabs
    ''' 2 and 3 share the RF health grids. Both grids of the pair are rebuilt whichever of the two
    ''' tabs is showing, and any other tab index leaves all grids untouched.
    ''' </summary>
    Sub ShowValues()
        Select Case TabControl1.SelectedIndex
            Case 0, 1
                Dim I As Integer
                Dim B As Integer
                ' Both grids are cleared first so that a repeated call rebuilds them instead of
                ' appending duplicate rows.
                grdRFGBG.Rows.Clear()
                grdRFGA.Rows.Clear()
                ' Each AP adds at most one row to each grid: slot 0 goes to grdRFGBG and slot 1 to
                ' grdRFGA. A radio that is not up is skipped, so an AP can appear in only one of
                ' the two grids. The loop reads slot(0) and slot(1) of every AP, so each AP is
                ' expected to have both slots.
                For I = 0 To MDIMain.CurrentConfigSet.aps.Count - 1
                    B = 0
                    If MDIMain.CurrentConfigSet.aps(I).slot(B).RadioUp Then

                        ' Values are passed by position, so their order must match the grid's
                        ' column order. A new field needs a column at the same position, or every
                        ' later value lands in the wrong column.
                        grdRFGBG.Rows.Add(MDIMain.CurrentConfigSet.aps(I).name,
                                           MDIMain.CurrentConfigSet.aps(I).radiomac,
                                           MDIMain.CurrentConfigSet.aps(I).slot(B).RFIndex,
                                           MDIMain.CurrentConfigSet.aps(I).slot(B).RFIndexSameChannel,
                                           MDIMain.CurrentConfigSet.aps(I).slot(B).RFIndexSideChannel,
                                           MDIMain.CurrentConfigSet.aps(I).slot(B).RFIndexNoiseSameChannel,
                                           MDIMain.CurrentConfigSet.aps(I).slot(B).RFIndexNoiseSideChannel,
                                           MDIMain.CurrentConfigSet.aps(I).slot(B).RFIndexInterferenceSameChannel,
                                           MDIMain.CurrentConfigSet.aps(I).slot(B).RFIndexInterferenceSideChannel,
                                           MDIMain.CurrentConfigSet.aps(I).slot(B).RFIndexRadioUtilization,
                                           MDIMain.CurrentConfigSet.aps(I).slot(B).RFIndexLowRSSIClients,
                                           MDIMain.CurrentConfigSet.aps(I).slot(B).RFIndexChannelChangeCount
                                          )

                    End If
                    B = 1
                    ' Slot 1 is read with the same field order as slot 0 and feeds the second
                    ' grid.
                    If MDIMain.CurrentConfigSet.aps(I).slot(B).RadioUp Then
                        grdRFGA.Rows.Add(MDIMain.CurrentConfigSet.aps(I).name,
                                         MDIMain.CurrentConfigSet.aps(I).radiomac,
                                         MDIMain.CurrentConfigSet.aps(I).slot(B).RFIndex,
                                         MDIMain.CurrentConfigSet.aps(I).slot(B).RFIndexSameChannel,
                                         MDIMain.CurrentConfigSet.aps(I).slot(B).RFIndexSideChannel,
                                         MDIMain.CurrentConfigSet.aps(I).slot(B).RFIndexNoiseSameChannel,
                                         MDIMain.CurrentConfigSet.aps(I).slot(B).RFIndexNoiseSideChannel,
                                         MDIMain.CurrentConfigSet.aps(I).slot(B).RFIndexInterferenceSameChannel,
                                         MDIMain.CurrentConfigSet.aps(I).slot(B).RFIndexInterferenceSideChannel,
                                         MDIMain.CurrentConfigSet.aps(I).slot(B).RFIndexRadioUtilization,
                                         MDIMain.CurrentConfigSet.aps(I).slot(B).RFIndexLowRSSIClients,
                                         MDIMain.CurrentConfigSet.aps(I).slot(B).RFIndexChannelChangeCount
                                        )

                    End If
                Next
                ' Columns are resized only after all rows are in, so the widths fit the final
                ' contents. Each grid is then sorted by its RF index column in descending order,
                ' which puts the highest index at the top.
                grdRFGBG.AutoResizeColumns()
                grdRFGBG.Sort(colRFIndex, System.ComponentModel.ListSortDirection.Descending)
                grdRFGA.AutoResizeColumns()
                grdRFGA.Sort(colRFIndexA, System.ComponentModel.ListSortDirection.Descending)
            ' The health tabs follow the same slot mapping: slot 0 fills gridRFHB and slot 1 fills
            ' grdRFHa.
            Case 2, 3
                Dim I As Integer
                Dim B As Integer
                grdRFHa.Rows.Clear()
                gridRFHB.Rows.Clear()
                For I = 0 To MDIMain.CurrentConfigSet.aps.Count - 1
                    B = 0
                    If MDIMain.CurrentConfigSet.aps(I).slot(B).RadioUp Then

                        gridRFHB.Rows.Add(MDIMain.CurrentConfigSet.aps(I).name,
                                           MDIMain.CurrentConfigSet.aps(I).radiomac,
                                           MDIMain.CurrentConfigSet.aps(I).slot(B).RFHealth.Health,
                                           MDIMain.CurrentConfigSet.aps(I).slot(B).RFHealth.NeighborChannelUtilzation,
                                           MDIMain.CurrentConfigSet.aps(I).slot(B).RFHealth.NeighborCoChannel,
                                           MDIMain.CurrentConfigSet.aps(I).slot(B).RFHealth.SideChannel,
                                           MDIMain.CurrentConfigSet.aps(I).slot(B).RFHealth.RadioUtilization,
                                           MDIMain.CurrentConfigSet.aps(I).slot(B).RFHealth.NoiseSameChannel,
                                           MDIMain.CurrentConfigSet.aps(I).slot(B).RFHealth.NoiseSideChannel,
                                           MDIMain.CurrentConfigSet.aps(I).slot(B).RFHealth.InterferenceSameChannel,
                                           MDIMain.CurrentConfigSet.aps(I).slot(B).RFHealth.InterferenceSideChannel,
                                           MDIMain.CurrentConfigSet.aps(I).slot(B).RFHealth.LowSNRClients,
                                           MDIMain.CurrentConfigSet.aps(I).slot(B).RFHealth.PDA
                                          )
                        ' The row just appended is taken as the last row, Rows.Count - 1, and is
                        ' coloured by its health value. Below 40 is red and above 65 is green. 40
                        ' through 65 inclusive is yellow, so 39 is red, 40 and 65 are yellow, and
                        ' 65.5 or 66 is green.
                        Select Case MDIMain.CurrentConfigSet.aps(I).slot(B).RFHealth.Health
                            Case Is < 40
                                gridRFHB.Rows(gridRFHB.Rows.Count - 1).DefaultCellStyle.BackColor = Drawing.Color.Red
                            Case Is > 65
                                gridRFHB.Rows(gridRFHB.Rows.Count - 1).DefaultCellStyle.BackColor = Drawing.Color.Green
                            Case Else
                                gridRFHB.Rows(gridRFHB.Rows.Count - 1).DefaultCellStyle.BackColor = Drawing.Color.Yellow
                        End Select

                    End If
                    B = 1
                    If MDIMain.CurrentConfigSet.aps(I).slot(B).RadioUp Then
                        grdRFHa.Rows.Add(MDIMain.CurrentConfigSet.aps(I).name,
                                         MDIMain.CurrentConfigSet.aps(I).radiomac,
                                         MDIMain.CurrentConfigSet.aps(I).slot(B).RFHealth.Health,
                                         MDIMain.CurrentConfigSet.aps(I).slot(B).RFHealth.NeighborChannelUtilzation,
                                         MDIMain.CurrentConfigSet.aps(I).slot(B).RFHealth.NeighborCoChannel,
                                         MDIMain.CurrentConfigSet.aps(I).slot(B).RFHealth.SideChannel,
                                         MDIMain.CurrentConfigSet.aps(I).slot(B).RFHealth.RadioUtilization,
                                         MDIMain.CurrentConfigSet.aps(I).slot(B).RFHealth.NoiseSameChannel,
                                         MDIMain.CurrentConfigSet.aps(I).slot(B).RFHealth.NoiseSideChannel,
                                         MDIMain.CurrentConfigSet.aps(I).slot(B).RFHealth.InterferenceSameChannel,
                                         MDIMain.CurrentConfigSet.aps(I).slot(B).RFHealth.InterferenceSideChannel,
                                         MDIMain.CurrentConfigSet.aps(I).slot(B).RFHealth.LowSNRClients,
                                         MDIMain.CurrentConfigSet.aps(I).slot(B).RFHealth.PDA
                                        )
                        ' The thresholds match the slot 0 grid; a change to one band's limits has
                        ' to be repeated here to keep the two grids consistent.
                        Select Case MDIMain.CurrentConfigSet.aps(I).slot(B).RFHealth.Health
                            Case Is < 40
                                grdRFHa.Rows(grdRFHa.Rows.Count - 1).DefaultCellStyle.BackColor = Drawing.Color.Red
                            Case Is > 65
                                grdRFHa.Rows(grdRFHa.Rows.Count - 1).DefaultCellStyle.BackColor = Drawing.Color.Green
                            Case Else
                                grdRFHa.Rows(grdRFHa.Rows.Count - 1).DefaultCellStyle.BackColor = Drawing.Color.Yellow
                        End Select

                    End If
                Next
                ' Sorting comes after colouring. A row's DefaultCellStyle moves with the row, so
                ' each colour stays with its AP once the grid is sorted by health, highest first.
                gridRFHB.AutoResizeColumns()
                gridRFHB.Sort(colRFHealthB, System.ComponentModel.ListSortDirection.Descending)
                grdRFHa.AutoResizeColumns()
                grdRFHa.Sort(colRFHealthA, System.ComponentModel.ListSortDirection.Descending)
        End Select
    End Sub

    ''' <summary>
    ''' The index is calculated before anything is shown. With no config set, CalculateIndex reports
    ''' the error and the form is never shown.
    ''' </summary>
    Sub RFGroupsShow(Graphs As Boolean)
        CalculateIndex()
        ' This second check is needed because CalculateIndex only returns after its notice;
        ' without it ShowValues would dereference Nothing.
        If IsNothing(MDIMain.CurrentConfigSet) Then Exit Sub
        Show()
        ShowValues()
    End Sub

    ''' <summary>
    ''' Wraps CalculateAPIndex with a guard, the wait cursor and the progress window. It does not
    ''' return a status, so callers check the config set again themselves.
    ''' </summary>
    Sub CalculateIndex()
        If IsNothing(MDIMain.CurrentConfigSet) Then
            ' The notice explains that the config set was closed while this form was in use, and
            ' the method then leaves without showing the progress window.
            ErrorBox.notify("Processing Error", "No active Config Set", "The active config set was closed, please open new one", "After using this form, the active config set was closed. Open new config set to continue")
            Exit Sub
        End If
        ' The cursor is set before the blocking work and restored afterwards; the progress window
        ' is shown and closed around the same span.
        Cursor.Current = Cursors.WaitCursor
        progress.Show()
        progress.status = "Calculating AP Index"
        CalculateAPIndex()
        Cursor.Current = Cursors.Default
        progress.Close()
    End Sub

    ''' <summary>
    ''' Computes per-AP health and then the group averages in a single pass. The averaging step
    ''' divides whatever the band fields hold at that moment, so it has to come second and run only
    ''' once per calculation.
    ''' </summary>
    Sub CalculateHealth()
        If IsNothing(MDIMain.CurrentConfigSet) Then
            ErrorBox.notify("Processing Error", "No active Config Set", "The active config set was closed, please open new one", "After using this form, the active config set was closed. Open new config set to continue")
            Exit Sub
        End If
        'Calculate AP Health
        Cursor.Current = Cursors.WaitCursor
        progress.Show()
        progress.status = "Calculating AP Health"
        CalculateAPHealth()
        ' Must follow CalculateAPHealth: the averages are only correct if the band fields hold
        ' totals when this runs.
        CalculateGroupStats()
        Cursor.Current = Cursors.Default
        progress.Close()
    End Sub

    ''' <summary>
    ''' For every controller it visits each AP group, each flex group and the controller itself; for
    ''' each ngcontroller it visits its AP groups and the ngcontroller itself. At each level, for
    ''' bands 0 and 1, every RFHealthAvg field and HealthOveralAverage is divided by the band's
    ''' high, medium and low AP count. For example, a Health total of 150 with 2 high and 1 low AP
    ''' becomes 50. This method does not check for a missing config set and relies on its callers
    ''' for that.
    ''' </summary>
    Sub CalculateGroupStats()
        Dim I As Integer
        Dim B As Integer
        Dim APCount As Integer
        Dim CurrentController As controller
        'AP Groups Average
        For I = 1 To MDIMain.CurrentConfigSet.controllers.Count
            For Each item As APGroup In MDIMain.CurrentConfigSet.controllers(I).ApGroupsList
                For B = 0 To 1
                    ' Only APs counted as high, medium or low make up the divisor; an AP counted
                    ' in none of the three is left out.
                    APCount = item.band(B).APHighCount + item.band(B).APMediumCount + item.band(B).APLowCount
                    ' A band with no counted APs is skipped, which avoids division by zero and
                    ' leaves its fields unchanged.
                    If APCount > 0 Then
                        item.band(B).RFHealthAvg.Health /= APCount
                        item.band(B).RFHealthAvg.InterferenceSameChannel /= APCount
                        item.band(B).RFHealthAvg.InterferenceSideChannel /= APCount
                        item.band(B).RFHealthAvg.LowSNRClients /= APCount
                        item.band(B).RFHealthAvg.NeighborChannelUtilzation /= APCount
                        item.band(B).RFHealthAvg.NeighborCoChannel /= APCount
                        item.band(B).RFHealthAvg.NoiseSameChannel /= APCount
                        item.band(B).RFHealthAvg.NoiseSideChannel /= APCount
                        item.band(B).RFHealthAvg.PDA /= APCount
                        item.band(B).RFHealthAvg.RadioUtilization /= APCount
                        item.band(B).RFHealthAvg.SideChannel /= APCount
                        item.band(B).HealthOveralAverage /= APCount
                    End If
                Next
            Next
            'FlexGroups average
            For Each item As FlexGroup In MDIMain.CurrentConfigSet.controllers(I).FlexGroups
                For B = 0 To 1
                    APCount = item.band(B).APHighCount + item.band(B).APMediumCount + item.band(B).APLowCount
                    If APCount > 0 Then
                        item.band(B).RFHealthAvg.Health /= APCount
                        item.band(B).RFHealthAvg.InterferenceSameChannel /= APCount
                        item.band(B).RFHealthAvg.InterferenceSideChannel /= APCount
                        item.band(B).RFHealthAvg.LowSNRClients /= APCount
                        item.band(B).RFHealthAvg.NeighborChannelUtilzation /= APCount
                        item.band(B).RFHealthAvg.NeighborCoChannel /= APCount
                        item.band(B).RFHealthAvg.NoiseSameChannel /= APCount
                        item.band(B).RFHealthAvg.NoiseSideChannel /= APCount
                        item.band(B).RFHealthAvg.PDA /= APCount
                        item.band(B).RFHealthAvg.RadioUtilization /= APCount
                        item.band(B).RFHealthAvg.SideChannel /= APCount
                        item.band(B).HealthOveralAverage /= APCount

                    End If
                Next
            Next
            'controller Average
            For B = 0 To 1
                ' The controller's own band fields are divided by the controller's own counts, not
                ' rebuilt from the group averages above, so each level is averaged independently.
                CurrentController = MDIMain.CurrentConfigSet.controllers(I)
                APCount = CurrentController.band(B).APHighCount + CurrentController.band(B).APMediumCount + CurrentController.band(B).APLowCount
                If APCount > 0 Then
                    CurrentController.band(B).RFHealthAvg.Health /= APCount
                    CurrentController.band(B).RFHealthAvg.InterferenceSameChannel /= APCount
                    CurrentController.band(B).RFHealthAvg.InterferenceSideChannel /= APCount
                    CurrentController.band(B).RFHealthAvg.LowSNRClients /= APCount
                    CurrentController.band(B).RFHealthAvg.NeighborChannelUtilzation /= APCount
                    CurrentController.band(B).RFHealthAvg.NeighborCoChannel /= APCount
                    CurrentController.band(B).RFHealthAvg.NoiseSameChannel /= APCount
                    CurrentController.band(B).RFHealthAvg.NoiseSideChannel /= APCount
                    CurrentController.band(B).RFHealthAvg.PDA /= APCount
                    CurrentController.band(B).RFHealthAvg.RadioUtilization /= APCount
                    CurrentController.band(B).RFHealthAvg.SideChannel /= APCount
                    CurrentController.band(B).HealthOveralAverage /= APCount
                End If
            Next
        Next
        'NGCcontroller AVerage
        For Each item As ngwc_mem_struct.ngcontroller In MDIMain.CurrentConfigSet.ngcontrollers
            ' An ngcontroller's AP groups are averaged by the same rule as those of regular
            ' controllers.
            For Each Ap As APGroup In item.ApGroupsList
                For B = 0 To 1
                    APCount = Ap.band(B).APHighCount + Ap.band(B).APMediumCount + Ap.band(B).APLowCount
                    If APCount > 0 Then
                        Ap.band(B).RFHealthAvg.Health /= APCount
                        Ap.band(B).RFHealthAvg.InterferenceSameChannel /= APCount
                        Ap.band(B).RFHealthAvg.InterferenceSideChannel /= APCount
                        Ap.band(B).RFHealthAvg.LowSNRClients /= APCount
                        Ap.band(B).RFHealthAvg.NeighborChannelUtilzation /= APCount
                        Ap.band(B).RFHealthAvg.NeighborCoChannel /= APCount
                        Ap.band(B).RFHealthAvg.NoiseSameChannel /= APCount
                        Ap.band(B).RFHealthAvg.NoiseSideChannel /= APCount
                        Ap.band(B).RFHealthAvg.PDA /= APCount
                        Ap.band(B).RFHealthAvg.RadioUtilization /= APCount
                        Ap.band(B).RFHealthAvg.SideChannel /= APCount
                        Ap.band(B).HealthOveralAverage /= APCount
                    End If
                Next
            Next
            ' Last, the ngcontroller's own band fields are divided, with the same skip for a zero
            ' count.
            For B = 0 To 1
                APCount = item.band(B).APHighCount + item.band(B).APMediumCount + item.band(B).APLowCount
                If APCount > 0 Then
                    item.band(B).RFHealthAvg.Health /= APCount
                    item.band(B).RFHealthAvg.InterferenceSameChannel /= APCount
                    item.band(B).RFHealthAvg.InterferenceSideChannel /= APCount
                    item.band(B).RFHealthAvg.LowSNRClients /= APCount
                    item.band(B).RFHealthAvg.NeighborChannelUtilzation /= APCount
                    item.band(B).RFHealthAvg.NeighborCoChannel /= APCount
                    item.band(B).RFHealthAvg.NoiseSameChannel /= APCount
                    item.band(B).RFHealthAvg.NoiseSideChannel /= APCount
                    item.band(B).RFHealthAvg.PDA /= APCount
                    item.band(B).RFHealthAvg.RadioUtilization /= APCount
                    item.band(B).RFHealthAvg.SideChannel /= APCount
                    item.band(B).HealthOveralAverage /= APCount
                End If
            Next
        Next
    End Sub

End Class
