' Each Show routine rebuilds the shared gridInfo grid to show one group of statistics taken from
' the controllers collection. All of them follow the same order: Wait, ClearInfoGrid, add columns,
' set lblInfo, add rows, AutoResizeRows, ShowInfoTab1, select the first row whose column 0 text
' equals name, then StopWait. The single-controller views read controllers(index) directly. The
' list views add rows only when index is above 0, and some of them treat index -2 as every
' controller from 1 to controllers.Count. Cells whose values pass fixed thresholds are painted
' red.
Imports System.Drawing.Drawing2D
Imports Smrf.NodeXL.Layouts
Imports Smrf.NodeXL.Visualization.Wpf
Imports System.Windows.Forms
Imports System.Windows.Forms.DataVisualization.Charting
Partial Public Class main
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' index picks the controller to report, and name is compared with column 0 text to choose the
    ''' selected row.
    ''' </summary>
    Private Sub ShowTimers(ByVal index, ByVal name)
        Wait()
        ClearInfoGrid()
        ' Three unnamed columns: column 0 holds the bold title line, column 1 the label and column
        ' 2 the value.
        For i = 0 To 2
            gridInfo.Columns.Add("colgridInfodata" & i, "")
        Next
        lblInfo.Text = "Timer  Stats"

        ' The title row fills only column 0, and the font change below applies to this last added
        ' row.
        gridInfo.Rows.Add("Timer  Stats. Controller: " & controllers(index).name)
        gridInfo.Rows(gridInfo.Rows.Count - 1).DefaultCellStyle.Font = New Font("Arial", 8, FontStyle.Bold)

        gridInfo.Rows.Add("", "Total Timers", controllers(index).TimersTotal)
        gridInfo.Rows.Add("", "Timers Allocated", controllers(index).TimersAllocated)
        ' Marks the Allocated row just added when usage is strictly above 80% of the total; with
        ' 1000 timers, 801 is red but 800 is not.
        If controllers(index).TimersAllocated > controllers(index).timerstotal * 0.8 Then
            gridInfo.Rows(gridInfo.Rows.Count - 1).Cells(2).Style.BackColor = Drawing.Color.Red
        End If
        gridInfo.Rows.Add("", "Timers Peak", controllers(index).TimersPeak)
        gridInfo.Rows.Add("", "Timers Allocation Failures", controllers(index).TimersAllocFailures)

        gridInfo.AutoResizeRows()

        ShowInfoTab1(gridInfo)
        ' Only column 0 is searched and Exit For keeps the first match, so the title row is the
        ' usual hit here.
        For row = 0 To gridInfo.Rows.Count - 1
            If gridInfo(0, row).FormattedValue = name Then
                gridInfo.CurrentCell = gridInfo(0, row)
                Exit For
            End If
        Next
        StopWait()
    End Sub

    Private Sub ShowPMK(ByVal index, ByVal name)
        Wait()
        ClearInfoGrid()
        For i = 0 To 2
            gridInfo.Columns.Add("colgridInfodata" & i, "")
        Next
        lblInfo.Text = "PMK Cache  Stats"
        ' Same three-column layout as the timer view: title, then label and value pairs.
        gridInfo.Rows.Add("PMK Stats. Controller: " & controllers(index).name)
        gridInfo.Rows(gridInfo.Rows.Count - 1).DefaultCellStyle.Font = New Font("Arial", 8, FontStyle.Bold)
        gridInfo.Rows.Add("", "Total PMK entries", controllers(index).PMKTotal)
        gridInfo.Rows.Add("", "PMK Allocated", controllers(index).PMKCacheEntries)
        ' Strictly above 80% of PMKTotal turns the PMKCacheEntries value red; with 500 entries the
        ' limit is anything over 400.
        If controllers(index).PMKCacheEntries > controllers(index).PMKTotal * 0.8 Then
            gridInfo.Rows(gridInfo.Rows.Count - 1).Cells(2).Style.BackColor = Drawing.Color.Red
        End If

        gridInfo.AutoResizeRows()

        ShowInfoTab1(gridInfo)
        For row = 0 To gridInfo.Rows.Count - 1
            If gridInfo(0, row).FormattedValue = name Then
                gridInfo.CurrentCell = gridInfo(0, row)
                Exit For
            End If
        Next
        StopWait()
    End Sub


    Private Sub ShowArp(ByVal index, ByVal name)
        Wait()
        ClearInfoGrid()
        For i As Integer = 0 To 2
            gridInfo.Columns.Add("colgridInfodata" & i, "")
        Next
        lblInfo.Text = "Arp Stats"
        ' Arp values are only listed; no cell is highlighted in this view.
        gridInfo.Rows.Add("Arp Stats. Controller: " & controllers(index).name)
        gridInfo.Rows(gridInfo.Rows.Count - 1).DefaultCellStyle.Font = New Font("Arial", 8, FontStyle.Bold)
        gridInfo.Rows.Add("", "Arp Switchdriver max entries", controllers(index).ARPMaxEntriesSwitchdriver)
        gridInfo.Rows.Add("", "Arp Switchdriver current  entries", controllers(index).ARPSwitchdriver)
        gridInfo.Rows.Add("", "Arp Kernel  max entries", controllers(index).ARPMaxEntriesKernel)
        gridInfo.Rows.Add("", "Arp Kernel  current  entries", controllers(index).ARPKernel)

        gridInfo.AutoResizeRows()

        ShowInfoTab1(gridInfo)
        For row = 0 To gridInfo.Rows.Count - 1
            If gridInfo(0, row).FormattedValue = name Then
                gridInfo.CurrentCell = gridInfo(0, row)
                Exit For
            End If
        Next
        StopWait()
    End Sub


    Private Sub ShowMemory(ByVal index, ByVal name)
        Wait()
        ClearInfoGrid()
        For i As Integer = 0 To 2
            gridInfo.Columns.Add("colgridInfodata" & i, "")
        Next
        lblInfo.Text = "Memory Stats"
        gridInfo.Rows.Add("Memory Stats. Controller: " & controllers(index).name)
        gridInfo.Rows(gridInfo.Rows.Count - 1).DefaultCellStyle.Font = New Font("Arial", 8, FontStyle.Bold)
        ' The labels say MB and %, so the values are shown as the controller object holds them,
        ' with no conversion here.
        gridInfo.Rows.Add("", "Total Memory MB", controllers(index).MemoryTotal)
        gridInfo.Rows.Add("", " Memory Free MB", controllers(index).MemoryFree)
        gridInfo.Rows.Add("", " Memory Free %", controllers(index).MemoryFreePercent)
        gridInfo.Rows.Add("", " Memory Cache", controllers(index).MemoryCache)
        ' An empty row separates the memory figures from the MBUF figures.
        gridInfo.Rows.Add("")
        gridInfo.Rows.Add("", " MBUF Max", controllers(index).MBUFMax)
        gridInfo.Rows.Add("", " MBUF Free", controllers(index).MBUFFree)


        gridInfo.AutoResizeRows()

        ShowInfoTab1(gridInfo)
        For row = 0 To gridInfo.Rows.Count - 1
            If gridInfo(0, row).FormattedValue = name Then
                gridInfo.CurrentCell = gridInfo(0, row)
                Exit For
            End If
        Next
        StopWait()
    End Sub


    Private Sub ShowQueues(ByVal index, ByVal name)
        Wait()
        ClearInfoGrid()
        ' Headers are turned on because this view names each column, unlike the label and value
        ' views above.
        gridInfo.ColumnHeadersVisible = True
        For i As Integer = 0 To 5
            gridInfo.Columns.Add("colgridInfodata" & i, "")
        Next
        lblInfo.Text = "Queue List"
        gridInfo.Columns(0).HeaderText = "Controller"
        gridInfo.Columns(1).HeaderText = "Queue"
        gridInfo.Columns(2).HeaderText = "Size"
        gridInfo.Columns(3).HeaderText = "In Use"
        gridInfo.Columns(4).HeaderText = "Max Used"
        gridInfo.Columns(5).HeaderText = "Breached"
        ' Only a positive index fills rows; any other value leaves an empty grid with headers.
        If index > 0 Then

            For Each q As IPCQueue In controllers(index).ipcqueues
                gridInfo.Rows.Add(controllers(index).Name, q.name, q.allocated, q.inUse, q.maxUsed, q.Breached)
                ' Column 5 goes red once a queue has been breached more than 10 times.
                If q.Breached > 10 Then
                    gridInfo.Rows(gridInfo.Rows.Count - 1).Cells(5).Style.BackColor = Drawing.Color.Red
                End If
                ' This test uses >= so reaching exactly 80% counts; with 50 allocated, 40 in use
                ' turns column 3 red.
                If q.inUse >= q.allocated * 0.8 Then
                    gridInfo.Rows(gridInfo.Rows.Count - 1).Cells(3).Style.BackColor = Drawing.Color.Red
                End If

            Next
        End If


        gridInfo.AutoResizeRows()

        ShowInfoTab1(gridInfo)
        For row = 0 To gridInfo.Rows.Count - 1
            ' Column 0 holds the controller name on every row, so a matching name selects that
            ' controller's first queue.
            If gridInfo(0, row).FormattedValue = name Then
                gridInfo.CurrentCell = gridInfo(0, row)
                Exit For
            End If
        Next
        StopWait()
    End Sub


    Private Sub ShowCPU(ByVal index, ByVal name)
        Wait()
        ClearInfoGrid()
        gridInfo.ColumnHeadersVisible = True
        For i As Integer = 0 To 3
            gridInfo.Columns.Add("colgridInfodata" & i, "")
        Next
        lblInfo.Text = "CPU  List"
        gridInfo.Columns(0).HeaderText = "Controller"
        gridInfo.Columns(1).HeaderText = "CPU"
        gridInfo.Columns(2).HeaderText = "Usage"

        ' As with queues, rows appear only for a positive index.
        If index > 0 Then

            For Each c As CPU In controllers(index).CPUsUsage
                gridInfo.Rows.Add(controllers(index).Name, c.name, c.usage)
                ' Usage above 70 marks the Usage cell; exactly 70 stays unmarked.
                If c.usage > 70 Then
                    gridInfo.Rows(gridInfo.Rows.Count - 1).Cells(2).Style.BackColor = Drawing.Color.Red
                End If
            Next
        End If

        gridInfo.AutoResizeRows()
        ShowInfoTab1(gridInfo)
        For row = 0 To gridInfo.Rows.Count - 1
            If gridInfo(0, row).FormattedValue = name Then
                gridInfo.CurrentCell = gridInfo(0, row)
                Exit For
            End If
        Next
        StopWait()
    End Sub


    Private Sub ShowClientStates(ByVal index, ByVal name)
        Wait()
        ClearInfoGrid()
        gridInfo.ColumnHeadersVisible = True
        For i As Integer = 0 To 2
            gridInfo.Columns.Add("colgridInfodata" & i, "")
        Next
        lblInfo.Text = "Client Summary"
        gridInfo.Columns(0).HeaderText = "Controller"
        gridInfo.Columns(1).HeaderText = "State"
        gridInfo.Columns(2).HeaderText = "Count"
        ' A positive index lists one controller's states, while -2 lists the states of all
        ' controllers in order.
        If index > 0 Then


            For Each s As ClientState In controllers(index).ClientStates
                gridInfo.Rows.Add(controllers(index).Name, s.statename, s.count)
            Next
        ElseIf index = -2 Then
            ' Reads controllers(1) through controllers(controllers.Count), which is the same range
            ' ShowRFProfiles uses.
            For i As Integer = 1 To controllers.Count
                For Each s As ClientState In controllers(i).ClientStates
                    gridInfo.Rows.Add(controllers(i).Name, s.statename, s.count)
                Next
            Next

        End If
        gridInfo.AutoResizeRows()

        ShowInfoTab1(gridInfo)
        For row = 0 To gridInfo.Rows.Count - 1
            ' With several controllers listed, a name match selects that controller's first state
            ' row.
            If gridInfo(0, row).FormattedValue = name Then
                gridInfo.CurrentCell = gridInfo(0, row)
                Exit For
            End If
        Next
        StopWait()
    End Sub

    ''' <summary>
    ''' Appends one 12-value row per RF profile of the given controller and skips entries that are
    ''' Nothing. The values follow the column order set up in ShowRFProfiles.
    ''' </summary>
    Private Sub AddNewRFProfileRow(ByVal index)
        For Each r As RFProfile In controllers(index).RFProfiles
            Dim ratestring As String = ""
            Dim ratestring24 As String = ""
            If Not r Is Nothing Then
                For Each rate As rate In r.operationalrates5
                    ' Each rate becomes its own line; rates 6 and 9 give "6M .. " plus state, a
                    ' newline, then "9M .. " plus state and a newline.
                    ratestring = ratestring & rate.speed & "M .. " & rate.state & vbNewLine
                Next
                For Each rate As rate In r.operationalrates24
                    ratestring24 = ratestring24 & rate.speed & "M .. " & rate.state & vbNewLine
                Next
                ' The 5 GHz rate text is shown when the profile has any; only otherwise does the
                ' 2.4 GHz text fill the Data Rates column.
                If ratestring <> "" Then
                    ' A DCABandwidth of 0 is displayed as "NA" instead of the number.
                    gridInfo.Rows.Add(controllers(index).Name, r.name, r.description, r.radiopolicy, r.TPCv1, r.TPCv2, r.minTPCpower, r.maxTPCpower, ratestring, IIf(r.DCABandwidth = 0, "NA", r.DCABandwidth), r.RxSopThreshold, r.CCAThreshold)
                Else
                    gridInfo.Rows.Add(controllers(index).Name, r.name, r.description, r.radiopolicy, r.TPCv1, r.TPCv2, r.minTPCpower, r.maxTPCpower, ratestring24, IIf(r.DCABandwidth = 0, "NA", r.DCABandwidth), r.RxSopThreshold, r.CCAThreshold)
                End If

                ratestring = ""
                ratestring24 = ""
            End If
        Next
    End Sub


    ''' <summary>
    ''' The parameters come in the order name then index, the reverse of the other Show routines, so
    ''' callers must pass them that way round.
    ''' </summary>
    Private Sub ShowRFProfiles(name, ByVal index)
        Wait()
        ClearInfoGrid()
        gridInfo.ColumnHeadersVisible = True
        ' The loop adds 12 columns named colgridInfodata1 to colgridInfodata12, which are reached
        ' below by positions 0 to 11.
        For i As Integer = 1 To 12

            gridInfo.Columns.Add("colgridInfodata" & i, "")
        Next


        lblInfo.Text = "RF Profiles"
        gridInfo.Columns(0).HeaderText = "Controller"
        gridInfo.Columns(1).HeaderText = "Profile Name"
        gridInfo.Columns(2).HeaderText = "Description"
        gridInfo.Columns(3).HeaderText = "Radio Policy"
        gridInfo.Columns(4).HeaderText = "TPC Threshold v1"
        gridInfo.Columns(5).HeaderText = "TPC Threshold v2"
        gridInfo.Columns(6).HeaderText = "Min Power"
        gridInfo.Columns(7).HeaderText = "Max Power"
        gridInfo.Columns(8).HeaderText = "Data Rates"
        gridInfo.Columns(9).HeaderText = "DCA Bandwidth"
        gridInfo.Columns(10).HeaderText = "RX-SOP"
        gridInfo.Columns(11).HeaderText = "CCA"

        ' Wrapping in the Data Rates column lets the multi-line rate text show one rate per line.
        gridInfo.Columns(8).DefaultCellStyle.WrapMode = DataGridViewTriState.True
        ' A positive index adds one controller's profiles, and -2 adds the profiles of every
        ' controller through the same row builder.
        If index > 0 Then
            AddNewRFProfileRow(index)

        ElseIf index = -2 Then
            For i = 1 To controllers.Count
                AddNewRFProfileRow(i)
            Next

        End If

        ' Row heights are set after all rows exist, so each wrapped rate cell grows to fit its
        ' lines.
        gridInfo.AutoResizeRows()
        ShowInfoTab1(gridInfo)
        For row = 0 To gridInfo.Rows.Count - 1
            If gridInfo(0, row).FormattedValue = name Then
                gridInfo.CurrentCell = gridInfo(0, row)

                Exit For
            End If
        Next
        StopWait()
    End Sub
End Class
