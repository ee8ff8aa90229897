' Builds the tables shown in the form's gridInfo panel: client counts per RSSI level for AP
' groups, the APs in AP groups, persistent devices on AP radios, RADIUS servers, DHCP server
' counters and controller task CPU use. Each method follows the same sequence: clear the grid, add
' a fixed number of columns, set the lblInfo caption, fill rows from the shared controllers,
' ngcontrollers, aps or APGroups collections, then pass the grid to ShowInfoTab1. In most methods
' index picks one controller by position, or -2 for all of them. The AP group methods put their
' headings in a bold first data row. The later methods use real column headers, wrap their work in
' Wait and StopWait, and move the current cell to the first row whose first column matches name.
Imports System
Imports System.Threading

Imports System.Drawing.Drawing2D

Imports System.Text.RegularExpressions

Imports System.Security
Imports System.Security.Permissions

Imports System.Drawing.Printing

Imports Microsoft.Win32

Imports system.Collections.Generic


Partial Public Class main
    Inherits System.Windows.Forms.Form

#Region "Client Distribution By Controller"
    ''' <summary>
    ''' Fills gridInfo with one row per AP group of a single controller, showing the client count
    ''' for each of seven RSSI levels on the given radio slot. Rows are built only when apgroupid is
    ''' -1; for any other apgroupid the grid is cleared but left empty, and then shown.
    ''' </summary>
    Private Sub ShowAPGroupsClientDistributionRSSI(ByVal index As Integer, ByVal apgroupid As Integer, ByVal slot As Integer)
        Dim i As Integer
        Dim s As APGroup

        ClearInfoGrid()

        If apgroupid = -1 Then
            ' Twelve columns are created, but cells 0 to 8 are the ones filled: two name columns
            ' plus seven RSSI level columns.
            For i = 1 To 12
                gridInfo.Columns.Add("colgridInfodata", "")
            Next

            lblInfo.Text = "AP Groups"
            ' The headings go in a data row, not in the column headers. Level labels come from
            ' fromRSSILevel for levels 1 to 7, so level i lands in cell i + 1; for example, level
            ' 3 lands in cell 4.
            gridInfo.Rows.Add("Controller", "AP Group Name")

            For i = 1 To 7
                gridInfo.Rows(gridInfo.Rows.Count - 1).Cells(i + 1).Value = fromRSSILevel(i)
            Next

            ' Replaces the caption set a few lines above, so this is the text that appears.
            lblInfo.Text = "AP Groups Client Distribution - RSSI"
            gridInfo.Rows(gridInfo.Rows.Count - 1).DefaultCellStyle.Font = New Font("Arial", 8, FontStyle.Bold)

            ' A negative index leaves only the heading row.
            If index >= 0 Then
                For Each s In controllers(index).ApGroupsList
                    gridInfo.Rows.Add(controllers(index).Name, s.Name)
                    For i = 1 To 7
                        ' slot chooses which band of the group is read, so
                        ' s.band(slot).ClientRSSILevels must hold entries 1 through 7.
                        gridInfo.Rows(gridInfo.Rows.Count - 1).Cells(i + 1).Value = s.band(slot).ClientRSSILevels(i).Client_Count
                    Next
                Next
            End If
        End If

        ShowInfoTab1(gridInfo)

    End Sub

#End Region

#Region "Show AP Groups - AP list"
    ''' <summary>
    ''' Lists every AP of every AP group, one row per AP, for one controller or, with -2, for the
    ''' global group list. Name and MAC values come from the shared aps table through each
    ''' APGroupAP's id, so each id must be a valid aps position.
    ''' </summary>
    Private Sub ShowAPGroupsAPs(ByVal index As Integer, ByVal isNGWC As Boolean)
        Dim s As APGroup
        Dim ap As APGroupAP

        ClearInfoGrid()

        For i As Integer = 1 To 5
            gridInfo.Columns.Add("colgridInfodata", "")
        Next


        lblInfo.Text = "AP Group - AP list"
        gridInfo.Rows.Add("Controller", "AP Group", "AP", "Ethernet MAC", "Radio MAC")

        gridInfo.Rows(gridInfo.Rows.Count - 1).DefaultCellStyle.Font = New Font("Arial", 8, FontStyle.Bold)

        If index >= 0 Then
            ' isNGWC reads ngcontrollers instead of controllers; apart from that, the two branches
            ' build the same rows.
            If isNGWC Then
                For Each s In ngcontrollers(index).ApGroupsList
                    ' A group whose Aps is Nothing adds no rows.
                    If Not IsNothing(s.Aps) Then
                        For Each ap In s.Aps
                            gridInfo.Rows.Add(ngcontrollers(index).Name, s.Name, aps(ap.id).name, aps(ap.id).ethmac, aps(ap.id).radiomac)
                        Next
                    End If
                Next
            Else
                For Each s In controllers(index).ApGroupsList
                    If Not IsNothing(s.Aps) Then
                        For Each ap In s.Aps
                            gridInfo.Rows.Add(controllers(index).Name, s.Name, aps(ap.id).name, aps(ap.id).ethmac, aps(ap.id).radiomac)
                        Next
                    End If
                Next
            End If
        ElseIf index = -2 Then
            ' With -2 the groups are not tied to a controller variable, so each row takes its
            ' controller name from the AP's controllerID.
            For Each s In APGroups
                If Not IsNothing(s.Aps) Then
                    For Each ap In s.Aps
                        gridInfo.Rows.Add(controllers(aps(ap.id).controllerID).Name, s.Name, aps(ap.id).name, aps(ap.id).ethmac, aps(ap.id).radiomac)
                    Next
                End If
            Next
        End If

        ShowInfoTab1(gridInfo)

    End Sub

#End Region

#Region "Show AP Group AP"

    ''' <summary>
    ''' Builds the same listing as ShowAPGroupsAPs, but only for the group whose name equals
    ''' apgroupname.
    ''' </summary>
    Private Sub ShowAPGroupAPs(ByVal index As Integer, ByVal apgroupname As String, ByVal isNGWC As Boolean)
        Dim s As APGroup
        Dim ap As APGroupAP

        ClearInfoGrid()

        For i As Integer = 1 To 5
            gridInfo.Columns.Add("colgridInfodata", "")
        Next

        lblInfo.Text = "AP Group - AP list"
        gridInfo.Rows.Add("Controller", "AP Group", "AP", "Ethernet MAC", "Radio MAC")

        gridInfo.Rows(gridInfo.Rows.Count - 1).DefaultCellStyle.Font = New Font("Arial", 8, FontStyle.Bold)

        ' The test is index > 0, so index 0 yields only the heading row here, while
        ' ShowAPGroupsAPs accepts 0.
        If index > 0 Then
            If isNGWC Then
                For Each s In ngcontrollers(index).ApGroupsList
                    If apgroupname = s.Name Then
                        If Not IsNothing(s.Aps) Then
                            For Each ap In s.Aps
                                gridInfo.Rows.Add(ngcontrollers(index).Name, s.Name, aps(ap.id).name, aps(ap.id).ethmac, aps(ap.id).radiomac)
                            Next
                        End If
                        ' Stops at the first group with a matching name, so a later group with the
                        ' same name is not listed.
                        Exit For
                    End If
                Next
            Else
                For Each s In controllers(index).ApGroupsList
                    If apgroupname = s.Name Then
                        If Not IsNothing(s.Aps) Then
                            For Each ap In s.Aps
                                gridInfo.Rows.Add(controllers(index).Name, s.Name, aps(ap.id).name, aps(ap.id).ethmac, aps(ap.id).radiomac)
                            Next
                        End If
                        Exit For
                    End If
                Next
            End If
        ElseIf index = -2 Then
            For Each s In APGroups
                If apgroupname = s.Name Then
                    If Not IsNothing(s.Aps) Then
                        For Each ap In s.Aps
                            gridInfo.Rows.Add(controllers(aps(ap.id).controllerID).Name, s.Name, aps(ap.id).name, aps(ap.id).ethmac, aps(ap.id).radiomac)
                        Next
                    End If

                    ' The all-groups search also ends at the first name match.
                    Exit For
                End If
            Next
        End If

        ShowInfoTab1(gridInfo)

    End Sub

#End Region

#Region "Show Persistent Devices"

    ''' <summary>
    ''' Lists every persistent device on slots 0 and 1 of every AP, then selects the first row whose
    ''' AP name matches name.
    ''' </summary>
    Private Sub ShowPersistentDevices(ByVal name As Object)
        Dim i As Integer, j As Integer
        Dim item As CleanAirDevice

        ' Wait is paired with the StopWait call at the end of the method.
        Wait()

        ClearInfoGrid()

        gridInfo.ColumnHeadersVisible = True

        For i = 1 To 8
            gridInfo.Columns.Add("colgridInfodata" & i, "")
        Next

        lblInfo.Text = "Persistent Devices"

        gridInfo.Columns(0).HeaderText = "AP Name"
        gridInfo.Columns(1).HeaderText = "Slot"
        gridInfo.Columns(2).HeaderText = "Band"
        gridInfo.Columns(3).HeaderText = "Class Type"
        gridInfo.Columns(4).HeaderText = "Channel"
        gridInfo.Columns(5).HeaderText = "Duty Cycle"
        gridInfo.Columns(6).HeaderText = "RSSI"
        gridInfo.Columns(7).HeaderText = "Last Update"

        For i = 0 To aps.Count - 1
            For j = 0 To 1
                ' Slots 0 and 1 are the ones read, so each aps entry needs both slot(0) and
                ' slot(1) present.
                If aps(i).slot(j).PersistentDevices.Count > 0 Then
                    For Each item In aps(i).slot(j).PersistentDevices
                        ' The Slot column shows the loop counter j; for example, a device on the
                        ' second radio shows 1. Band 0 shows as 2.4 GHz and any other band value
                        ' as 5 GHz.
                        gridInfo.Rows.Add(aps(i).name, j, _
                                            IIf(aps(i).slot(j).Band = 0, "2.4 GHz", "5 GHz"), _
                                            item.ClassType, item.Channel, _
                                            item.DC, item.RSSI, _
                                            item.LastUpdate)
                    Next
                End If
            Next
        Next

        ' Rows are resized before the grid is handed to ShowInfoTab1.
        gridInfo.AutoResizeRows()

        ShowInfoTab1(gridInfo)

        ' Compares name with each row's formatted first cell. If no row matches, this loop leaves
        ' the current cell unchanged.
        For i = 0 To gridInfo.Rows.Count - 1
            If gridInfo(0, i).FormattedValue = name Then
                gridInfo.CurrentCell = gridInfo(0, i)
                Exit For

            End If
        Next i

        StopWait()

    End Sub

#End Region

#Region "Show Radius"

    ''' <summary>
    ''' Lists each controller's RADIUS authentication servers, followed by its accounting servers,
    ''' either for one controller (index &gt; 0) or for every controller (index -2).
    ''' </summary>
    Private Sub ShowRadius(ByVal name As Object, ByVal index As Object)
        Dim i As Integer
        Dim item As RadiusServer

        Wait()

        ClearInfoGrid()

        gridInfo.ColumnHeadersVisible = True

        For i = 1 To 11
            gridInfo.Columns.Add("colgridInfodata" & i, "")
        Next

        lblInfo.Text = "Radius"

        gridInfo.Columns(0).HeaderText = "Controller"
        gridInfo.Columns(1).HeaderText = "Flags"
        gridInfo.Columns(2).HeaderText = "Index"
        gridInfo.Columns(3).HeaderText = "Server IP"
        gridInfo.Columns(4).HeaderText = "Server Port"
        gridInfo.Columns(5).HeaderText = "Type"
        gridInfo.Columns(6).HeaderText = "Timeout"
        gridInfo.Columns(7).HeaderText = "Enabled"
        gridInfo.Columns(8).HeaderText = "Mgmt Timeout"
        gridInfo.Columns(9).HeaderText = "RFC3576"
        gridInfo.Columns(10).HeaderText = "IPsec"

        If index > 0 Then

            For Each item In controllers(index).RadiusAuthServers
                ' A management timeout of 0 or less shows as "NA". For example, MgmtTout 0 shows
                ' "NA" and MgmtTout 5 shows 5.
                gridInfo.Rows.Add(controllers(index).Name, _
                                    "Authentication", _
                                    item.ServerIndex, item.ServerIP, item.Port, item.Type, _
                                    item.Timeout, item.State, IIf(item.MgmtTout > 0, item.MgmtTout, "NA"), _
                                    item.RFC3576, item.IPsec)
            Next
            ' Accounting rows have no RFC3576 value, so that column gets "NA".
            For Each item In controllers(index).RadiusAccServers
                gridInfo.Rows.Add(controllers(index).Name, _
                                    "Accounting", _
                                    item.ServerIndex, _
                                    item.ServerIP, item.Port, item.Type, _
                                    item.Timeout, item.State, IIf(item.MgmtTout > 0, item.MgmtTout, "NA"), _
                                    "NA", _
                                    item.IPsec)
            Next
        ElseIf index = -2 Then
            ' Walks positions 1 through controllers.Count, the same range the single-controller
            ' branch accepts.
            For i = 1 To controllers.Count
                For Each item In controllers(i).RadiusAuthServers
                    gridInfo.Rows.Add(controllers(i).Name, _
                                        "Authentication", _
                                        item.ServerIndex, item.ServerIP, item.Port, item.Type, _
                                        item.Timeout, item.State, IIf(item.MgmtTout > 0, item.MgmtTout, "NA"), _
                                        item.RFC3576, item.IPsec)
                Next
                For Each item In controllers(i).RadiusAccServers
                    gridInfo.Rows.Add(controllers(i).Name, _
                                        "Accounting", _
                                        item.ServerIndex, _
                                        item.ServerIP, item.Port, item.Type, _
                                        item.Timeout, item.State, IIf(item.MgmtTout > 0, item.MgmtTout, "NA"), _
                                        "NA", _
                                        item.IPsec)
                Next
            Next
        End If

        gridInfo.AutoResizeRows()

        ShowInfoTab1(gridInfo)

        For i = 0 To gridInfo.Rows.Count - 1
            ' Highlights the first row whose controller name matches name.
            If gridInfo(0, i).FormattedValue = name Then
                gridInfo.CurrentCell = gridInfo(0, i)
                Exit For

            End If
        Next

        StopWait()
    End Sub

#End Region

#Region "Show DHCP Servers"

    ''' <summary>
    ''' Lists the DHCP server counters per controller, one row per server, scoped by index in the
    ''' same way as ShowRadius.
    ''' </summary>
    Private Sub ShowDHCPServers(ByVal name As Object, ByVal index As Object)
        Dim i As Integer
        Dim item As DHCPServer

        Wait()

        ClearInfoGrid()

        gridInfo.ColumnHeadersVisible = True

        ' Looping 0 To 13 creates 14 columns, one for each heading set below.
        For i = 0 To 13
            gridInfo.Columns.Add("colgridInfodata" & i, "")
        Next

        lblInfo.Text = "DHCP Servers"

        gridInfo.Columns(0).HeaderText = "Controller"
        gridInfo.Columns(1).HeaderText = "Server IP"
        gridInfo.Columns(2).HeaderText = "RX Discovery"
        gridInfo.Columns(3).HeaderText = "TX Discovery"
        gridInfo.Columns(4).HeaderText = "Requests"
        gridInfo.Columns(5).HeaderText = "Informs"
        gridInfo.Columns(6).HeaderText = "Declines"
        gridInfo.Columns(7).HeaderText = "Releases"
        gridInfo.Columns(8).HeaderText = "Replies"
        gridInfo.Columns(9).HeaderText = "Offers"
        gridInfo.Columns(10).HeaderText = "NAKs"
        gridInfo.Columns(11).HeaderText = "TX Fails"
        gridInfo.Columns(12).HeaderText = "Last RX"
        gridInfo.Columns(13).HeaderText = "Last TX"

        ' index is an Object, so this comparison and the -2 test below are evaluated late-bound.
        If index > 0 Then

            For Each item In controllers(index).DHCPServers
                gridInfo.Rows.Add(controllers(index).Name, _
                                    item.IPAddress, _
                                    item.DiscoveryRX, item.DiscoveryTX, _
                                    item.RQCount, item.InformCount, item.DeclineCount, _
                                    item.ReleaseCount, item.ReplyCount, item.OfferCount, item.NAKCount, _
                                    item.TXFails, item.LastRX, item.LastTX)
            Next

        ElseIf index = -2 Then
            For i = 1 To controllers.Count
                For Each item In controllers(i).DHCPServers
                    gridInfo.Rows.Add(controllers(i).Name, _
                                        item.IPAddress, _
                                        item.DiscoveryRX, item.DiscoveryTX, _
                                        item.RQCount, item.InformCount, item.DeclineCount, _
                                        item.ReleaseCount, item.ReplyCount, item.OfferCount, item.NAKCount, _
                                        item.TXFails, item.LastRX, item.LastTX)
                Next
            Next
        End If

        gridInfo.AutoResizeRows()

        ShowInfoTab1(gridInfo)

        ' Selects the first row for the named controller, if there is one.
        For i = 0 To gridInfo.Rows.Count - 1
            If gridInfo(0, i).FormattedValue = name Then
                gridInfo.CurrentCell = gridInfo(0, i)
                Exit For

            End If
        Next

        StopWait()
    End Sub

#End Region

#Region "Tasks"

    ''' <summary>
    ''' The parameters are in the order index, name, which is the reverse of ShowRadius and
    ''' ShowDHCPServers, so callers must pass them in this order.
    ''' </summary>
    Private Sub ShowTasks(ByVal index As Object, ByVal name As Object)
        Dim i As Integer
        Dim item As Task

        Wait()

        ClearInfoGrid()

        gridInfo.ColumnHeadersVisible = True

        For i = 0 To 3
            gridInfo.Columns.Add("colgridInfodata" & i, "")
        Next

        lblInfo.Text = "Task List"

        gridInfo.Columns(0).HeaderText = "Controller"
        gridInfo.Columns(1).HeaderText = "Task Name"
        gridInfo.Columns(2).HeaderText = "CPU In Use"
        gridInfo.Columns(3).HeaderText = "Hardware Max"

        If index > 0 Then
            For Each item In controllers(index).Tasks

                gridInfo.Rows.Add(controllers(index).Name, item.name, item.CPUUse, item.HWM)
                ' CPU use above 80 turns the CPU In Use cell red; for example, 81 is red and 80 is
                ' not.
                If item.CPUUse > 80 Then
                    gridInfo.Rows(gridInfo.Rows.Count - 1).Cells(2).Style.BackColor = Color.Red
                End If
            Next
        ElseIf index = -2 Then
            ' In the all-controllers branch, rows are added without the red CPU highlight.
            For i = 1 To controllers.Count
                For Each item In controllers(i).Tasks
                    gridInfo.Rows.Add(controllers(i).Name, item.name, item.CPUUse, item.HWM)
                Next
            Next
        End If


        gridInfo.AutoResizeRows()

        ShowInfoTab1(gridInfo)

        ' Moves the current cell to the first row whose controller name matches name.
        For i = 0 To gridInfo.Rows.Count - 1
            If gridInfo(0, i).FormattedValue = name Then
                gridInfo.CurrentCell = gridInfo(0, i)
                Exit For

            End If
        Next

        StopWait()
    End Sub

#End Region
End Class
