' These methods fill the shared gridInfo grid with data read from the controllers collection: mDNS
' services, hotspot settings, NTP servers, mobility peers, TACACS+ servers and AP group LAN ports.
' Most of them run the same sequence: Wait, ClearInfoGrid, add blank columns and set their
' headers, add rows for one controller or for all controllers, AutoResizeRows, ShowInfoTab1,
' select the first row whose first cell matches a name, then StopWait. The controllers collection
' is walked from 1 to Count, so it is indexed from 1. ShowAPGroupsLANPorts does not follow this
' sequence and puts its headers in a bold first data row instead.
Option Explicit On
Imports Microsoft.Win32
Imports System.Net
Imports System.Net.Sockets
Imports System.IO.Directory
Imports System.Text.RegularExpressions
Imports System.ComponentModel

Partial Public Class main
    Inherits Form

#Region "Services and Hotspot functions"

    ''' <summary>
    ''' When sitesummary is True, the grid has six columns and a row for every service of every
    ''' controller, with the controller name first. Otherwise it has five columns and lists only the
    ''' services of controllers(index).
    ''' </summary>
    Public Sub ShowAllmDNSServices(ByVal index As Integer, ByVal category As String, ByVal sitesummary As Boolean)
        Dim m As New mDNSProfile
        Wait()
        Dim j As Integer
        ClearInfoGrid()
        gridInfo.ColumnHeadersVisible = True
        ' This line reads controllers(index).Name even in summary mode, where the label is
        ' overwritten just after, so index must still be a valid controller position.
        lblInfo.Text = "All Services from " & controllers(index).Name
        If sitesummary Then
            lblInfo.Text = "All Services"
        End If
        If sitesummary Then
            For j = 1 To 6
                gridInfo.Columns.Add("colgridInfodata" & j, "")
            Next j
            gridInfo.Columns(0).HeaderText = "Controller"
            gridInfo.Columns(1).HeaderText = "Service Name"
            gridInfo.Columns(2).HeaderText = "LSS"
            gridInfo.Columns(3).HeaderText = "Origin"
            gridInfo.Columns(4).HeaderText = "No SP"
            gridInfo.Columns(5).HeaderText = "Service"
        Else
            For j = 1 To 5
                gridInfo.Columns.Add("colgridInfodata" & j, "")
            Next j
            gridInfo.Columns(0).HeaderText = "Service Name"
            gridInfo.Columns(1).HeaderText = "LSS"
            gridInfo.Columns(2).HeaderText = "Origin"
            gridInfo.Columns(3).HeaderText = "No SP"
            gridInfo.Columns(4).HeaderText = "Service"
        End If

        If sitesummary Then
            For s As Integer = 1 To controllers.Count
                For Each service As mDNSService In controllers(s).mDNSServices
                    gridInfo.Rows.Add(controllers(s).Name, service.ServiceName, service.LSS, service.Origin, service.nSP, service.ServiceString)
                Next service
            Next s
        Else
            For Each service As mDNSService In controllers(index).mDNSServices
                gridInfo.Rows.Add(service.ServiceName, service.LSS, service.Origin, service.nSP, service.ServiceString)
            Next service
        End If
        gridInfo.AutoResizeRows()
        ShowInfoTab1(gridInfo)
        ' Column 0 holds the controller name in summary mode but the service name otherwise, so
        ' the first-cell match lands on a different kind of value in each mode.
        For j = 0 To gridInfo.Rows.Count - 1
            If gridInfo.Item(0, j).FormattedValue = Name Then
                gridInfo.CurrentCell = gridInfo.Item(0, j)
                Exit For
            End If
        Next j
        StopWait()
    End Sub

    ''' <summary>
    ''' Index and name are Object, so the comparison with 0 and the first-cell match are resolved by
    ''' late binding at run time.
    ''' </summary>
    Private Sub ShowHotspot(ByVal index As Object, ByVal name As Object)
        Wait()
        Dim j As Integer
        ClearInfoGrid()
        gridInfo.ColumnHeadersVisible = True

        For j = 1 To 5
            gridInfo.Columns.Add("colgridInfodata" & j, "")
        Next j
        lblInfo.Text = "Hotspot Information"
        gridInfo.Columns(0).HeaderText = "Controller name"
        gridInfo.Columns(1).HeaderText = "ANQP 4-way state"
        gridInfo.Columns(2).HeaderText = "GARP Broadcast state"
        gridInfo.Columns(3).HeaderText = "GAS request rate limit"
        gridInfo.Columns(4).HeaderText = "ANQP comeback delay in TUs(TU=1024usec)"
        ' An index above 0 gives one row for that controller; 0 or a negative index gives one row
        ' per controller, in collection order.
        If index > 0 Then
            gridInfo.Rows.Add(controllers(index).Name, controllers(index).hotspot.ANQP4WayState, controllers(index).hotspot.GARP, controllers(index).hotspot.GAS, controllers(index).hotspot.ANQPComeback)
        Else
            Dim count As Integer = controllers.Count
            For j = 1 To count
                gridInfo.Rows.Add(controllers(j).Name, controllers(j).hotspot.ANQP4WayState, controllers(j).hotspot.GARP, controllers(j).hotspot.GAS, controllers(j).hotspot.ANQPComeback)
            Next j
        End If
        gridInfo.AutoResizeRows()
        ShowInfoTab1(gridInfo)
        For j = 0 To gridInfo.Rows.Count - 1
            If gridInfo.Item(0, j).FormattedValue = name Then
                gridInfo.CurrentCell = gridInfo.Item(0, j)
                Exit For
            End If
        Next j

        StopWait()
    End Sub

    ''' <summary>
    ''' The rows carry no controller name, so in all-controllers mode the servers of different
    ''' controllers are only told apart by their order.
    ''' </summary>
    Private Sub ShowNTPServers(ByVal index As Object, ByVal name As Object)
        Wait()
        Dim j As Integer
        ClearInfoGrid()
        gridInfo.ColumnHeadersVisible = True
        For j = 1 To 5
            gridInfo.Columns.Add("colgridInfodata" & j, "")
        Next j
        lblInfo.Text = "NTP Servers Information"
        gridInfo.Columns(0).HeaderText = "Index"
        gridInfo.Columns(1).HeaderText = "NTP Key Index"
        gridInfo.Columns(2).HeaderText = "NTP Server"
        gridInfo.Columns(3).HeaderText = "Status"
        gridInfo.Columns(4).HeaderText = "NTP Msg Auth Status"

        If index > 0 Then
            For Each server As NTP In controllers(index).NTP
                gridInfo.Rows.Add(server.Index, server.KeyIndex, server.Server, server.Status, server.MsgAuthStatus)
            Next server
        Else
            Dim count As Integer = controllers.Count
            For j = 1 To count
                For Each server As NTP In controllers(j).NTP
                    gridInfo.Rows.Add(server.Index, server.KeyIndex, server.Server, server.Status, server.MsgAuthStatus)
                Next server
            Next j
        End If
        gridInfo.AutoResizeRows()
        ShowInfoTab1(gridInfo)
        For j = 0 To gridInfo.Rows.Count - 1
            ' Column 0 holds the NTP server Index here, so name is matched against index values
            ' rather than controller names.
            If gridInfo.Item(0, j).FormattedValue = name Then
                gridInfo.CurrentCell = gridInfo.Item(0, j)
                Exit For
            End If
        Next j

        StopWait()
    End Sub

    ''' <summary>
    ''' Fields that are Nothing are set to "NA" on the member before its row is added, so the Status
    ''' and Multicast Address cells show "NA" instead of staying blank.
    ''' </summary>
    Private Sub AddNewMobilityRow(ByVal index As Object)
        For Each member As mobilitymember In controllers(index).MobilityPeers
            If member.MulticastAddress Is Nothing Then member.MulticastAddress = "NA"
            If member.status Is Nothing Then member.status = "NA"
            gridInfo.Rows.Add(controllers(index).Name, member.ipaddress, member.status, member.macaddress, member.groupname, member.MulticastAddress)
        Next member
    End Sub

    ''' <summary>
    ''' The parameter order here is (name, index), the reverse of ShowHotspot and ShowNTPServers.
    ''' </summary>
    Private Sub ShowMobility(ByVal name As Object, ByVal index As Object)
        Wait()
        Dim j As Integer
        ClearInfoGrid()
        gridInfo.ColumnHeadersVisible = True

        For j = 1 To 6
            gridInfo.Columns.Add("colgridInfodata" & j, "")
        Next j
        lblInfo.Text = "Mobility"
        gridInfo.Columns(0).HeaderText = "Controller"
        gridInfo.Columns(1).HeaderText = "Peer IP Address"
        gridInfo.Columns(2).HeaderText = "Status"
        gridInfo.Columns(3).HeaderText = "Mac Address"
        gridInfo.Columns(4).HeaderText = "Group Name"
        gridInfo.Columns(5).HeaderText = "Multicast Address"

        ' An index above 0 shows one controller and -2 shows all of them; any other value, such as
        ' 0 or -1, leaves only the header columns with no rows.
        If index > 0 Then
            AddNewMobilityRow(index)

        ElseIf index = -2 Then
            Dim count As Integer = controllers.Count
            For j = 1 To count
                AddNewMobilityRow(j)
            Next j
        End If
        gridInfo.AutoResizeRows()
        ShowInfoTab1(gridInfo)
        For j = 0 To gridInfo.Rows.Count - 1
            If gridInfo.Item(0, j).FormattedValue = name Then
                gridInfo.CurrentCell = gridInfo.Item(0, j)
                Exit For
            End If
        Next j

        StopWait()
    End Sub

    ''' <summary>
    ''' This method always lists every controller and takes no index. For each controller it adds
    ''' the authentication, authorization and accounting servers in that order, with the Type column
    ''' naming the list each row came from.
    ''' </summary>
    Private Sub ShowTacacs(ByVal name As Object)
        Wait()
        Dim j As Integer
        ClearInfoGrid()
        gridInfo.ColumnHeadersVisible = True
        For j = 1 To 8
            gridInfo.Columns.Add("colgridInfodata" & j, "")
        Next j
        lblInfo.Text = "Tacacs+"
        gridInfo.Columns(0).HeaderText = "Controller"
        gridInfo.Columns(1).HeaderText = "Type"
        gridInfo.Columns(2).HeaderText = "Index"
        gridInfo.Columns(3).HeaderText = "Server IP"
        gridInfo.Columns(4).HeaderText = "Server Port"
        gridInfo.Columns(5).HeaderText = "Timeout"
        gridInfo.Columns(6).HeaderText = "Management Timeout"
        gridInfo.Columns(7).HeaderText = "Enabled"
        Dim count As Integer = controllers.Count
        For j = 1 To count
            For Each server As TacacsServer In controllers(j).TacacsAuthServers
                gridInfo.Rows.Add(controllers(j).Name, "Authentication", server.ServerIndex, server.ServerIP, server.Port, server.Timeout, server.MgTimeout, server.State)
            Next server
            For Each server As TacacsServer In controllers(j).TacacsAuthoServers
                gridInfo.Rows.Add(controllers(j).Name, "Authorization", server.ServerIndex, server.ServerIP, server.Port, server.Timeout, server.MgTimeout, server.State)
            Next server
            For Each server As TacacsServer In controllers(j).TacacsAccServers
                gridInfo.Rows.Add(controllers(j).Name, "Accounting", server.ServerIndex, server.ServerIP, server.Port, server.Timeout, server.MgTimeout, server.State)
            Next server
        Next j
        gridInfo.AutoResizeRows()
        ShowInfoTab1(gridInfo)
        ' Column 0 is the controller name, so a match selects the first row of that controller,
        ' which is an authentication row if it has any.
        For j = 0 To gridInfo.Rows.Count - 1
            If gridInfo.Item(0, j).FormattedValue = name Then
                gridInfo.CurrentCell = gridInfo.Item(0, j)
                Exit For
            End If
        Next j
        StopWait()
    End Sub

    ''' <summary>
    ''' Unlike the other views, every column gets the same name and no header text, and there is no
    ''' Wait/StopWait or ShowInfoTab1 call. The header labels are added as the first data row
    ''' instead.
    ''' </summary>
    Private Sub ShowAPGroupsLANPorts(ByVal index As Integer)
        Dim j As Integer
        ClearInfoGrid()
        For j = 1 To 8
            gridInfo.Columns.Add("colgridInfodata", "")
        Next j
        lblInfo.Text = "AP Group - LAN Port Config"
        gridInfo.Rows.Add("Controller", "AP Group", "LAN", "Status", "POE", "RLAN", "Flex LS", "Flex Vlan ID")
        ' The row just added is the label row, so only that row is set in bold Arial 8.
        gridInfo.Rows(gridInfo.Rows.Count - 1).DefaultCellStyle.Font = New Font("Arial", 8, FontStyle.Bold)

        ' Only an index above 0 adds data rows; any other index leaves the grid with just the
        ' label row.
        If index > 0 Then
            Dim wlan_id, vlan_id As Integer
            Dim flexls As Boolean
            For Each q As APGroup In controllers(index).ApGroupsList
                ' AP groups whose Wlans is Nothing are skipped entirely, even if they have LAN
                ' ports.
                If q.Wlans Is Nothing = False Then
                    For Each p As APGroupLANPort In q.LANPorts
                        ' flexls and vlan_id are reset for every port so that a port whose RLAN is
                        ' not found shows "Disabled" and 0 rather than values from the previous
                        ' port.
                        flexls = False
                        vlan_id = 0
                        ' WLANsProfileNames maps an RLAN profile name to a WLAN id, which then
                        ' indexes wlans for the FlexConnect settings. For example, if p.RLAN maps
                        ' to 5 and wlans(5).FlexLS is True with FlexVlanIDRLAN 20, the row shows
                        ' "Enabled" and 20.
                        If controllers(index).WLANsProfileNames.containskey(p.RLAN) Then
                            wlan_id = controllers(index).WLANsProfileNames(p.RLAN)
                            flexls = controllers(index).wlans(wlan_id).FlexLS
                            vlan_id = controllers(index).wlans(wlan_id).FlexVlanIDRLAN
                        End If
                        gridInfo.Rows.Add(controllers(index).Name, q.Name, p.LAN, p.status, p.POE, p.RLAN, IIf(flexls, "Enabled", "Disabled"), vlan_id)
                    Next p
                End If
            Next q
        End If

    End Sub

#End Region

End Class
