' Builds tabular reports in the shared gridInfo grid: RF neighbor lists for a controller, AP group
' or Flex group, a per-AP comparison of neighbors heard in slot 0 versus slot 1, and controller
' interfaces, ports, mDNS profiles and mDNS services. Every report follows the same sequence:
' Wait, ClearInfoGrid, add columns and set lblInfo, fill rows from the controllers and aps
' collections, AutoResizeRows, ShowInfoTab1, then StopWait. The three neighbor reports share
' ShowNearbyAddColumns, so their Rows.Add argument order must stay in step with its headers. The
' interface, port and mDNS reports also move the current cell to the first row whose first column
' equals a given name.
Imports Smrf.NodeXL.Core
Imports Smrf.NodeXL.Visualization.Wpf
Imports Smrf.NodeXL.Layouts
Imports Smrf.NodeXL.Control.Wpf
Imports System.Windows.Controls
Imports System.Media

Partial Public Class main
    Inherits System.Windows.Forms.Form

#Region "Network Analysis"
    ''' <summary>
    ''' Lists, for each AP in the Flex group, every neighbor MAC heard on a slot whose Band equals
    ''' the requested band. Each neighbor becomes one row pairing the local radio's channel and load
    ''' with the neighbor's.
    ''' </summary>
    Private Sub ShowNearbyNeighborgsFlex(ByVal controllerID As Integer, ByVal APgroupID As Integer, ByVal band As Integer)
        Dim T As Integer, N1 As Integer, N2 As Integer
        Dim workingAP As ap
        Wait()
        ClearInfoGrid()
        lblInfo.Text = "AP Neighbor List - Flex  Group:  " & controllers(controllerID).FlexGroups(APgroupID).name
        ShowNearbyAddColumns()
        Dim flex As FlexGroup = controllers(controllerID).FlexGroups(APgroupID)
        For Each cAP As FlexAP In flex.APs
            workingAP = aps(cAP.id)
            ' Only slots 0 and 1 are examined, so a radio in any higher slot never appears in this
            ' report.
            For y = 0 To 1
                If workingAP.slot(y).Band = band Then
                    For T = 0 To workingAP.slot(y).nearMac.Count - 1
                        ' FindAPbyRadioMac returns -1 for a MAC that matches no known AP, and such
                        ' neighbors are skipped. Otherwise N1 indexes aps.
                        N1 = ap_functions.FindAPbyRadioMac(workingAP.slot(y).nearMac(T))
                        If N1 <> -1 Then
                            ' The neighbor's power, channel, health and utilization are read from
                            ' the same slot index y as the local radio. nearPower(T) is the level
                            ' at which this radio heard neighbor T, so nearMac and nearPower are
                            ' read as parallel lists.
                            gridInfo.Rows.Add(workingAP.name, workingAP.radiomac, y, workingAP.slot(y).Channel, workingAP.slot(y).RFHealth.NeighborCoChannel, workingAP.slot(y).TotalUtilization, aps(N1).name, workingAP.slot(y).nearPower(T), aps(N1).slot(y).Power, aps(N1).slot(y).Channel, aps(N1).slot(y).RFHealth.NeighborCoChannel, aps(N1).slot(y).TotalUtilization)
                        End If
                    Next
                End If
            Next
        Next

        gridInfo.AutoResizeRows()
        ShowInfoTab1(gridInfo)
        StopWait()
    End Sub
    ''' <summary>
    ''' Same neighbor listing as the Flex version, driven by an AP group's member list. It leaves
    ''' lblInfo unchanged.
    ''' </summary>
    Private Sub ShowNearbyNeighborgsAPGroup(ByVal controllerID As Integer, ByVal APgroupID As Integer, ByVal band As Integer)
        Dim T As Integer, N1 As Integer, N2 As Integer
        Dim workingAP As ap
        Wait()
        ClearInfoGrid()
        ShowNearbyAddColumns()
        Dim workingGroup As APGroup = controllers(controllerID).ApGroupsList(APgroupID)
        For Each APgroupmember As APGroupAP In workingGroup.Aps
            ' Members with a negative id are skipped, because the id is used directly as an index
            ' into aps.
            If APgroupmember.id > -1 Then
                workingAP = aps(APgroupmember.id)
                For y = 0 To 1
                    If workingAP.slot(y).Band = band Then
                        For T = 0 To workingAP.slot(y).nearMac.Count - 1
                            N1 = ap_functions.FindAPbyRadioMac(workingAP.slot(y).nearMac(T))
                            If N1 <> -1 Then
                                gridInfo.Rows.Add(workingAP.name, workingAP.radiomac, y, workingAP.slot(y).Channel, workingAP.slot(y).RFHealth.NeighborCoChannel, workingAP.slot(y).TotalUtilization, aps(N1).name, workingAP.slot(y).nearPower(T), aps(N1).slot(y).Power, aps(N1).slot(y).Channel, aps(N1).slot(y).RFHealth.NeighborCoChannel, aps(N1).slot(y).TotalUtilization)
                            End If
                        Next
                    End If
                Next
            End If
        Next
        gridInfo.AutoResizeRows()
        ShowInfoTab1(gridInfo)
        StopWait()
    End Sub
    ''' <summary>
    ''' Appends 12 blank columns and then names them by index 0 to 11. The indices match only if the
    ''' grid had no columns beforehand, which is why each caller runs ClearInfoGrid first.
    ''' </summary>
    Private Sub ShowNearbyAddColumns()
        gridInfo.ColumnHeadersVisible = True
        For c = 1 To 12
            gridInfo.Columns.Add("colgridInfodata" & c, "")
        Next
        gridInfo.Columns(0).HeaderText = "AP Name"
        gridInfo.Columns(1).HeaderText = "Radio Mac"
        gridInfo.Columns(2).HeaderText = "Slot"
        gridInfo.Columns(3).HeaderText = "Channel"
        gridInfo.Columns(4).HeaderText = "Cochannel Health"
        gridInfo.Columns(5).HeaderText = "Channel Utilization"
        gridInfo.Columns(6).HeaderText = "Neighbor AP Name"
        gridInfo.Columns(7).HeaderText = "Neighbor Heard Power"
        gridInfo.Columns(8).HeaderText = "Neighbor Power Level"
        gridInfo.Columns(9).HeaderText = "Neighbor AP Channel"
        gridInfo.Columns(10).HeaderText = "Neighbor Cochannel Health"
        gridInfo.Columns(11).HeaderText = "Neighbor Channel Utilization"
    End Sub
    ''' <summary>
    ''' Neighbor listing for every AP index in the controller's APs list, using the same row layout
    ''' as the group variants.
    ''' </summary>
    Private Sub ShowNearbyNeighborgsAll(ByVal controllerID As Integer, ByVal band As Integer)
        Dim T As Integer, N1 As Integer, N2 As Integer
        Dim workingAP As ap
        Wait()
        ClearInfoGrid()
        lblInfo.Text = "AP Neighbor List - Controller:  " & controllers(controllerID).Name
        ShowNearbyAddColumns()
        For Each apID As Integer In controllers(controllerID).APs
            workingAP = aps(apID)
            For y = 0 To 1
                If workingAP.slot(y).Band = band Then
                    For T = 0 To workingAP.slot(y).nearMac.Count - 1
                        N1 = ap_functions.FindAPbyRadioMac(workingAP.slot(y).nearMac(T))
                        If N1 <> -1 Then
                            gridInfo.Rows.Add(workingAP.name, workingAP.radiomac, y, workingAP.slot(y).Channel, workingAP.slot(y).RFHealth.NeighborCoChannel, workingAP.slot(y).TotalUtilization, aps(N1).name, workingAP.slot(y).nearPower(T), aps(N1).slot(y).Power, aps(N1).slot(y).Channel, aps(N1).slot(y).RFHealth.NeighborCoChannel, aps(N1).slot(y).TotalUtilization)
                        End If
                    Next
                End If
            Next
        Next
        gridInfo.AutoResizeRows()
        ShowInfoTab1(gridInfo)
        StopWait()
    End Sub

    ''' <summary>
    ''' For each AP on the controller, matches every MAC heard on slot 0 against the MACs heard on
    ''' slot 1. The headers present these as 2.4 and 5. It reports how many match and the spread of
    ''' the power differences between matched pairs.
    ''' </summary>
    Private Sub ShowNearbyNeighborgsBandComparison(ByVal controllerID As Integer)
        Dim T As Integer, N1 As Integer, N2 As Integer
        Dim workingAP As ap
        Dim x As Integer, y As Integer, total As Integer, nomatch As Integer, differential As Integer
        Dim foundmatch As Boolean
        Wait()
        ClearInfoGrid()
        gridInfo.ColumnHeadersVisible = True
        For c = 1 To 9
            gridInfo.Columns.Add("colgridInfodata" & c, "")
        Next
        lblInfo.Text = "AP Neighbor List Band Comparison- Controller:  " & controllers(controllerID).Name

        gridInfo.Columns(0).HeaderText = "AP Name"
        gridInfo.Columns(1).HeaderText = "AP Model"
        gridInfo.Columns(2).HeaderText = "Neighbors in 2.4"
        gridInfo.Columns(3).HeaderText = "Neighbors in 5"
        gridInfo.Columns(4).HeaderText = "Neighbors in both bands"
        gridInfo.Columns(5).HeaderText = "Present in 2.4, missing in 5"
        gridInfo.Columns(6).HeaderText = "Present in Both, Average Diff"
        gridInfo.Columns(7).HeaderText = "Present in Both, Max Diff"
        gridInfo.Columns(8).HeaderText = "Present in Both, Min Diff"
        For Each apID As Integer In controllers(controllerID).APs
            workingAP = aps(apID)
            total = 0
            nomatch = 0
            differential = 0
            ' N1 is reused here as the running maximum difference and y as the running minimum.
            ' The value 6000 is a start value that any real difference replaces, so it acts as a
            ' sentinel for the minimum.
            N1 = 0
            y = 6000
            For T = 0 To workingAP.slot(0).nearMac.Count - 1
                foundmatch = False
                N2 = 0
                ' The Do...Loop Until body runs before its test, so this guard prevents indexing
                ' nearMac(0) on an empty slot-1 list.
                If workingAP.slot(1).nearMac.Count > 0 Then
                    Do
                        ' This is a linear search that stops at the first equal MAC. A duplicate
                        ' MAC in slot 1 is therefore counted only once per slot-0 entry.
                        If workingAP.slot(0).nearMac(T) = workingAP.slot(1).nearMac(N2) Then
                            total = total + 1
                            ' The difference is compared by magnitude. For example, -60 on slot 0
                            ' against -65 on slot 1 gives |60 - 65| = 5.
                            x = Math.Abs(Math.Abs(workingAP.slot(0).nearPower(T)) - Math.Abs(workingAP.slot(1).nearPower(N2)))
                            differential = differential + x
                            If x > N1 Then N1 = x
                            If x < y Then y = x
                            foundmatch = True
                            Exit Do
                        End If
                        N2 = N2 + 1
                    Loop Until N2 = workingAP.slot(1).nearMac.Count
                End If
                If foundmatch = False Then nomatch = nomatch + 1
            Next
            ' Worked case: slot 0 hears A -60, B -75 and C -80, and slot 1 hears A -65 and C -90.
            ' That gives total 2 and nomatch 1 (B), with differences of 5 and 10. The row shows an
            ' average of 7.50, a max of 10 and a min of 5. When nothing matches, the average and
            ' min show 0 and the max stays 0.
            gridInfo.Rows.Add(workingAP.name, workingAP.model, workingAP.slot(0).nearMac.Count, workingAP.slot(1).nearMac.Count, total, nomatch, FormatNumber(IIf(total > 0, differential / total, 0), 2), N1, IIf(y < 6000, y, 0))
        Next
        gridInfo.AutoResizeRows()
        ShowInfoTab1(gridInfo)
        StopWait()
    End Sub
    ''' <summary>
    ''' Lists controller interfaces. A controller value above 0 shows that one controller, -2 shows
    ''' controllers 1 through controllers.Count, and any other value leaves only the headers. name
    ''' selects the first row whose Controller column equals it.
    ''' </summary>
    Private Sub ShowInterfaces(ByVal name, ByVal controller)
        Wait()
        ClearInfoGrid()
        gridInfo.ColumnHeadersVisible = True
        For i = 1 To 12
            gridInfo.Columns.Add("colgridInfodata" & i, "")
        Next
        lblInfo.Text = "Interfaces"
        gridInfo.Columns(0).HeaderText = "Controller"
        gridInfo.Columns(1).HeaderText = "Name"
        gridInfo.Columns(2).HeaderText = "IP Address"
        gridInfo.Columns(3).HeaderText = "Mask"
        gridInfo.Columns(4).HeaderText = "Gateway"
        gridInfo.Columns(5).HeaderText = "Primary Port"
        gridInfo.Columns(6).HeaderText = "Backup Port"
        gridInfo.Columns(7).HeaderText = "VLAN"
        gridInfo.Columns(8).HeaderText = "MAC Address"
        gridInfo.Columns(9).HeaderText = "Primary DHCP"
        gridInfo.Columns(10).HeaderText = "Secondary DHCP"
        gridInfo.Columns(11).HeaderText = "DHCP Proxy Mode"
        If controller > 0 Then
            For Each inte As intf In controllers(controller).interfaces
                ' An empty dhcpproxymode is shown as "NA" so that the column never appears blank.
                gridInfo.Rows.Add(controllers(controller).Name, inte.name, inte.ipaddress, inte.mask, inte.gateway, inte.PrimaryPort, inte.SecondaryPort, inte.vlan, inte.macaddress, inte.PrimaryDhcp, inte.SecondaryDhcp, IIf(inte.dhcpproxymode <> "", inte.dhcpproxymode, "NA"))
            Next
        ElseIf controller = -2 Then
            ' Iteration starts at index 1 and includes Count itself, which is the same range the
            ' single-controller branch accepts through controller > 0.
            Dim workingcontroller As Integer = controllers.Count
            For i = 1 To workingcontroller
                For Each inte As intf In controllers(i).interfaces
                    gridInfo.Rows.Add(controllers(i).Name, inte.name, inte.ipaddress, inte.mask, inte.gateway, inte.PrimaryPort, inte.SecondaryPort, inte.vlan, inte.macaddress, inte.PrimaryDhcp, inte.SecondaryDhcp, IIf(inte.dhcpproxymode <> "", inte.dhcpproxymode, "NA"))
                Next
            Next
        End If
        gridInfo.AutoResizeRows()
        ShowInfoTab1(gridInfo)
        ' This runs after ShowInfoTab1 and moves the current cell to the first matching row. If no
        ' row matches, the grid keeps its default selection.
        For i = 0 To gridInfo.Rows.Count - 1
            If gridInfo.Item(0, i).FormattedValue = name Then
                gridInfo.CurrentCell = gridInfo.Item(0, i)
                Exit For
            End If
        Next
        StopWait()
    End Sub
    ''' <summary>
    ''' Port report with the same controller selection rules as ShowInterfaces: above 0 for one
    ''' controller, -2 for all controllers from 1 to Count, and any other value for none.
    ''' </summary>
    Private Sub ShowPorts(ByVal name, ByVal controller)
        Wait()
        ClearInfoGrid()
        gridInfo.ColumnHeadersVisible = True
        For i = 1 To 8
            gridInfo.Columns.Add("colgridInfodata" & i, "")
        Next
        lblInfo.Text = "Ports"
        gridInfo.Columns(0).HeaderText = "Controller"
        gridInfo.Columns(1).HeaderText = "Name"
        gridInfo.Columns(2).HeaderText = "STP Status"
        gridInfo.Columns(3).HeaderText = "Admin Mode"
        gridInfo.Columns(4).HeaderText = "Physical Mode"
        gridInfo.Columns(5).HeaderText = "Physical Status"
        gridInfo.Columns(6).HeaderText = "Link Status"
        gridInfo.Columns(7).HeaderText = "SFPType"
        If controller > 0 Then
            For Each portx As port In controllers(controller).ports
                gridInfo.Rows.Add(controllers(controller).Name, portx.number, portx.STPStatus, portx.AdminMode, portx.PhysicalMode, portx.PhysicalStatus, portx.LinkStatus, portx.SFPType)
            Next
        ElseIf controller = -2 Then
            Dim workingcontroller As Integer = controllers.Count
            For i = 1 To workingcontroller
                For Each portx As port In controllers(i).ports
                    gridInfo.Rows.Add(controllers(i).Name, portx.number, portx.STPStatus, portx.AdminMode, portx.PhysicalMode, portx.PhysicalStatus, portx.LinkStatus, portx.SFPType)
                Next
            Next
        End If
        gridInfo.AutoResizeRows()
        ShowInfoTab1(gridInfo)
        For i = 0 To gridInfo.Rows.Count - 1
            If gridInfo.Item(0, i).FormattedValue = name Then
                gridInfo.CurrentCell = gridInfo.Item(0, i)
                Exit For
            End If
        Next
        StopWait()
    End Sub
    ''' <summary>
    ''' mDNS profile summary. An index above 0 shows one controller, while any other index walks
    ''' every entry in controllers. Entries with an empty Name are skipped.
    ''' </summary>
    Private Sub ShowmDNS(ByVal index, ByVal name)
        Wait()
        ClearInfoGrid()
        lblInfo.Text = "mDNS"
        gridInfo.ColumnHeadersVisible = True
        For c = 1 To 7
            gridInfo.Columns.Add("colgridInfodata" & c, "")
        Next
        gridInfo.Columns(0).HeaderText = "Controller"
        gridInfo.Columns(1).HeaderText = "Profile Name"
        gridInfo.Columns(2).HeaderText = "Profile Id"
        gridInfo.Columns(3).HeaderText = "No of Services"
        gridInfo.Columns(4).HeaderText = "No. Interfaces Attached"
        gridInfo.Columns(5).HeaderText = "No. Interface Groups Attached"
        gridInfo.Columns(6).HeaderText = "No. Wlans Attached"
        ' This branch takes index before name, the reverse of the parameter order used by
        ' ShowInterfaces and ShowPorts.
        If index > 0 Then
            For Each profile As mDNSProfile In controllers(index).mDNSProfiles
                gridInfo.Rows.Add(controllers(index).Name, profile.ProfileName, profile.ProfileID, profile.Services.Count, profile.InterfacesAttached, profile.InterfaceGroupAttached, profile.noWLANsAttached)
            Next
        Else
            For Each x As controller In controllers
                If x.Name <> "" Then
                    For Each profile As mDNSProfile In x.mDNSProfiles
                        gridInfo.Rows.Add(x.Name, profile.ProfileName, profile.ProfileID, profile.Services.Count, profile.InterfacesAttached, profile.InterfaceGroupAttached, profile.noWLANsAttached)
                    Next
                End If
            Next
        End If
        gridInfo.AutoResizeRows()
        ShowInfoTab1(gridInfo)
        For i = 0 To gridInfo.Rows.Count - 1
            If gridInfo.Item(0, i).FormattedValue = name Then
                gridInfo.CurrentCell = gridInfo.Item(0, i)
                Exit For
            End If
        Next
        StopWait()
    End Sub
    ''' <summary>
    ''' Shows the controller's mDNS services that belong to the profile whose ProfileName equals
    ''' category. When sitesummary is True, the controller name is appended to the label.
    ''' </summary>
    Public Sub ShowmDNSServices(ByVal index As Integer, ByVal category As String, ByVal sitesummary As Boolean)
        Dim profile As New mDNSProfile
        Wait()
        ClearInfoGrid()
        gridInfo.ColumnHeadersVisible = True
        For c = 1 To 5
            gridInfo.Columns.Add("colgridInfodata" & c, "")
        Next
        lblInfo.Text = "mDNS Services from " & category
        If sitesummary = True Then
            With lblInfo
                .Text &= " - Controller: " & controllers(index).Name
            End With
        End If
        gridInfo.Columns(0).HeaderText = "Service Name"
        gridInfo.Columns(1).HeaderText = "LSS"
        gridInfo.Columns(2).HeaderText = "Origin"
        gridInfo.Columns(3).HeaderText = "No SP"
        gridInfo.Columns(4).HeaderText = "Service"
        ' Only the first profile with a matching name is used. If no profile matches, profile
        ' remains the New instance created above.
        For Each profilex As mDNSProfile In controllers(index).mDNSProfiles
            If profilex.ProfileName = category Then
                profile = profilex
                Exit For
            End If
        Next
        ' The outer loop runs over the controller's service list and the inner loop over the
        ' profile's service names. Rows therefore follow the controller's order, and a name listed
        ' twice in the profile adds its service twice.
        For Each service As mDNSService In controllers(index).mDNSServices
            For Each ser As String In profile.Services
                If ser = service.ServiceName Then
                    gridInfo.Rows.Add(service.ServiceName, service.LSS, service.Origin, service.nSP, service.ServiceString)
                End If
            Next
        Next
        gridInfo.AutoResizeRows()
        ShowInfoTab1(gridInfo)
        For i = 0 To gridInfo.Rows.Count - 1
            ' The first column here holds service names and is compared against the form's own
            ' Name.
            If gridInfo.Item(0, i).FormattedValue = Me.Name Then
                gridInfo.CurrentCell = gridInfo.Item(0, i)
                Exit For
            End If
        Next
        StopWait()
    End Sub
#End Region
End Class
