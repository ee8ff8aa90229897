' Fills the shared gridInfo grid with per-controller views: guest LANs, a next-gen controller
' summary, mesh sectors, flex groups and flex group APs, all read from the controllers,
' ngcontrollers and aps collections. Each view starts with ClearInfoGrid, which empties rows and
' columns and resets the label. It then adds a fresh set of columns, sets their headers, adds one
' row per item, resizes the rows and passes the grid to ShowInfoTab1. Index arguments pick one
' controller from the controllers collection, which is walked from 1 to Count; the flex views
' treat any non-positive index as all controllers, and the mesh view uses -2 for that. The
' selection helpers find a controller by name, show its view and then move the current cell or
' tree node to the match.
Partial Public Class main
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Lists guest LANs from every named controller in a 22-column grid, then makes current the
    ''' first row whose Controller cell equals name. Wait and StopWait bracket the whole rebuild.
    ''' </summary>
    Private Sub ShowGlans(ByVal name As Object)
        Wait()
        ClearInfoGrid()
        gridInfo.ColumnHeadersVisible = True

        ' The columns must exist before any HeaderText is set below. This loop adds indexes 0
        ' through 21, one for each header and one for each value in the row array.
        For i As Integer = 0 To 21
            gridInfo.Columns.Add("colgridInfodata" & i, "")
        Next

        lblInfo.Text = "Guest LANs"

        gridInfo.Columns(0).HeaderText = "Controller"
        gridInfo.Columns(1).HeaderText = "Guest LAN ID"
        gridInfo.Columns(2).HeaderText = "Profile"
        gridInfo.Columns(3).HeaderText = "Status"
        gridInfo.Columns(4).HeaderText = "Interface"
        gridInfo.Columns(5).HeaderText = "Ingress Interface"
        gridInfo.Columns(6).HeaderText = "Mac Filtering"
        gridInfo.Columns(7).HeaderText = "DHCP Required"
        gridInfo.Columns(8).HeaderText = "Flex Local Switching"
        gridInfo.Columns(9).HeaderText = "Flex VLAN ID"
        gridInfo.Columns(10).HeaderText = "Exclusion"
        gridInfo.Columns(11).HeaderText = "Webauth"
        gridInfo.Columns(12).HeaderText = "Session Timeout"
        gridInfo.Columns(13).HeaderText = "User idle Timeout"
        gridInfo.Columns(14).HeaderText = "NAS ID"
        gridInfo.Columns(15).HeaderText = "Webauth DHCP Exclusion"
        gridInfo.Columns(16).HeaderText = "Remote ACL"
        gridInfo.Columns(17).HeaderText = "DHCP Server"
        gridInfo.Columns(18).HeaderText = "Radius Intf Override"
        gridInfo.Columns(19).HeaderText = "AVC"
        gridInfo.Columns(20).HeaderText = "AVC Profile"
        gridInfo.Columns(21).HeaderText = "Netflow"

        For Each ctrl As controller In controllers
            ' Controllers with an empty Name are skipped, so blank entries in the collection add
            ' no rows.
            If ctrl.Name <> "" Then

                For Each glan As wlan In ctrl.WLANs
                    ' Only WLAN entries whose type equals 1 are listed here; entries of every
                    ' other type are left out of this view.
                    If glan.type = 1 Then
                        ' The displayed ID is id minus 512, so an entry stored with id 513 appears
                        ' as Guest LAN ID 1. The order of the array must match the header order
                        ' set above, because values are placed by position.
                        gridInfo.Rows.Add(New Object() {ctrl.Name, glan.id - 512, glan.profile, glan.status, glan.InterfaceName, glan.IngressInterface, glan.MACFilter, glan.DHCPReq, glan.FlexLS, glan.FlexVlanIDRLAN, glan.ExclusionTimer, glan.WebAuth, glan.SessionTimeout, glan.UserIdleTimeout, glan.NasID, glan.WebauthDHCPExclusion, glan.RemoteLanACL, glan.DHCPServer, glan.RadiusIntfOverride, glan.AVC, glan.AVCProfile, glan.FlowName})
                    End If
                Next
            End If
        Next
        gridInfo.AutoResizeRows()

        ' The grid is handed to ShowInfoTab1 before the selection search, so the loop below works
        ' on rows that are already filled.
        ShowInfoTab1(Me.gridInfo)

        ' The first matching row wins. If no Controller cell equals name, the current cell stays
        ' wherever the grid placed it.
        For i As Integer = 0 To gridInfo.Rows.Count - 1
            If gridInfo.Item(0, i).FormattedValue = name Then
                gridInfo.CurrentCell = gridInfo.Item(0, i)
                Exit For
            End If
        Next

        StopWait()
    End Sub


    ''' <summary>
    ''' Shows the interfaces of the controller named controllername and moves the current cell to
    ''' the first row whose Name column equals interfacename.
    ''' </summary>
    Private Sub SelectControllerInterfaces(ByVal controllername As String, ByVal interfacename As String)
        ' ci runs from 1 to Count, so controllers is indexed from 1 here. The matching position is
        ' passed to ShowInterfaces along with the name.
        For ci As Integer = 1 To controllers.Count
            If controllers(ci).Name = controllername Then
                ShowInterfaces(controllername, ci)
                For i As Integer = 0 To gridInfo.Rows.Count - 1
                    ' Matching compares the formatted text of column 1 and stops at the first row
                    ' equal to interfacename. If nothing matches, the current cell is left
                    ' unchanged.
                    If gridInfo.Item(1, i).FormattedValue = interfacename Then
                        gridInfo.CurrentCell = gridInfo.Item(1, i)
                        Exit For
                    End If
                Next
                ' Leaves after the first controller with that name, so duplicate names resolve to
                ' the lowest index.
                Exit For
            End If
        Next
    End Sub

    Private Sub SelectControllerPorts(ByVal controllername As String, ByVal portnum As Integer)

    End Sub

    ''' <summary>
    ''' Finds the controller named by the AP's controller field, shows its info, selects its node
    ''' under the tree's first root node and switches to TabPage1.
    ''' </summary>
    Public Sub SelectControllerForAP(ByVal apindex As Integer)
        Dim ci As Integer
        For ci = 1 To controllers.Count
            If controllers(ci).Name = aps(apindex).controller Then
                ' Only the direct children of the first root node are searched. If none has the
                ' controller's name as its text, nothing is shown, selected or switched.
                For Each node As TreeNode In tvController.Nodes(0).Nodes
                    If node.Text = controllers(ci).Name Then
                        ShowControllerInfo(ci)
                        tvController.SelectedNode = node
                        tbControllers.SelectedTab = Me.TabPage1
                        Exit For
                    End If
                Next
                ' The outer loop stops after the first name match, even when no tree node was
                ' found for it.
                Exit For

            End If
        Next
    End Sub

    ''' <summary>
    ''' Builds a three-column key/value report for ngcontrollers(index). Section headings go in
    ''' column 0 with their own font, labels go in column 1 and values in column 2. No header row is
    ''' shown, because ClearInfoGrid hides the column headers and this method does not turn them
    ''' back on.
    ''' </summary>
    Public Sub showNGControllerInfo(index As Integer)

        ClearInfoGrid()
        gridInfo.Columns.Add("colgridInfodata", "")
        gridInfo.Columns.Add("colgridInfodata2", "")
        gridInfo.Columns.Add("colgridInfodata3", "")

        ' When the configuration is flagged incomplete, the marker row is placed above the title
        ' row so it is seen first.
        If ngcontrollers(index).Incomplete Then
            gridInfo.Rows.Add(New Object() {"", "------ Incomplete Configuration ------"})
        End If
        gridInfo.Rows.Add(New Object() {"Controller: " & ngcontrollers(index).Name})
        ' The font is applied to Rows.Count - 1, which is the row just added. Each styling line
        ' must therefore directly follow its Add, or it will restyle the wrong row.
        gridInfo.Rows.Item(gridInfo.Rows.Count - 1).DefaultCellStyle.Font = New Font("Arial", 15, FontStyle.Regular)
        gridInfo.Rows.Add(New Object() {"Global Info"})
        gridInfo.Rows.Item(gridInfo.Rows.Count - 1).DefaultCellStyle.Font = New Font("Arial", 8, FontStyle.Bold)
        gridInfo.Rows.Add(New Object() {"", "Controller: ", ngcontrollers(index).Name})
        gridInfo.Rows.Add(New Object() {"", "Temperature:", ngcontrollers(index).Temperature})
        gridInfo.Rows.Add(New Object() {"", "Version:", ngcontrollers(index).Version})
        gridInfo.Rows.Add(New Object() {"", "Model: ", ngcontrollers(index).Model})
        gridInfo.Rows.Add(New Object() {"", "Uptime: ", ngcontrollers(index).UPtime})
        ' Boolean flags are shown as the text "Enabled" or "Disabled" rather than as True or
        ' False.
        If ngcontrollers(index).MulticastStatus Then
            gridInfo.Rows.Add(New Object() {"", "Multicast: ", "Enabled"})
        Else
            gridInfo.Rows.Add(New Object() {"", "Multicast: ", "Disabled"})
        End If

        ' Either "Mcast" or "Multicast" counts as multicast mode; any other value, including an
        ' empty one, is shown as unicast forwarding. The multicast address row appears only in the
        ' multicast case.
        If ngcontrollers(index).MulticastMode = "Mcast" Or ngcontrollers(index).MulticastMode = "Multicast" Then
            gridInfo.Rows.Add(New Object() {"", "Multicast Mode: ", "Multicast forwarding"})
            gridInfo.Rows.Add(New Object() {"", "Multicast Address:", ngcontrollers(index).MulticastAddress})
        Else
            gridInfo.Rows.Add(New Object() {"", "Multicast Mode: ", "Unicast forwarding"})
        End If
        ' The IP Address check row is added only when the flag is set; when it is off, no row is
        ' shown at all.
        If ngcontrollers(index).IPBinding Then
            gridInfo.Rows.Add(New Object() {"", "IP Address check:", "Enabled"})
        End If

        gridInfo.Rows.Add(New Object() {"", "Fast SSID: ", IIf(ngcontrollers(index).FastSSID, "Enabled", "Disabled")})
        gridInfo.Rows.Add(New Object() {"APs"})
        gridInfo.Rows.Item(gridInfo.Rows.Count - 1).DefaultCellStyle.Font = New Font("Arial", 8, FontStyle.Bold)
        ' The AP capacity and per-mode counts appear only when above zero. For example, a
        ' controller with 3 local-mode APs and no flex APs shows only the local-mode line under
        ' APs.
        If ngcontrollers(index).maxAPs > 0 Then
            gridInfo.Rows.Add(New Object() {"", "Max APs supported:", ngcontrollers(index).maxAPs})
        End If
        If ngcontrollers(index).LocalCount > 0 Then
            gridInfo.Rows.Add(New Object() {"", "Number of APs in Local Mode:", ngcontrollers(index).LocalCount})
        End If
        If ngcontrollers(index).Reapcount > 0 Then
            gridInfo.Rows.Add(New Object() {"", "Number of APs in Reap Mode:", ngcontrollers(index).Reapcount})
        End If
        If ngcontrollers(index).HReapcount > 0 Then
            gridInfo.Rows.Add(New Object() {"", "Number of APs in Flex Mode:", ngcontrollers(index).HReapcount})
        End If
        If ngcontrollers(index).SnifferCount > 0 Then
            gridInfo.Rows.Add(New Object() {"", "Number of APs in Sniffer Mode:", ngcontrollers(index).SnifferCount})
        End If
        If ngcontrollers(index).BridgeCount > 0 Then
            gridInfo.Rows.Add(New Object() {"", "Number of APs in Bridge Mode:", ngcontrollers(index).BridgeCount})
        End If
        If ngcontrollers(index).MonitorCount > 0 Then
            gridInfo.Rows.Add(New Object() {"", "Number of APs in Monitor Mode:", ngcontrollers(index).MonitorCount})
        End If
        If ngcontrollers(index).RogueDetectCount > 0 Then
            gridInfo.Rows.Add(New Object() {"", "Number of APs in Rogue Detection Mode:", ngcontrollers(index).RogueDetectCount})
        End If

        ' The disabled AP and disabled radio counts follow the same rule: a zero count adds no
        ' row.
        If ngcontrollers(index).APDisabledCount > 0 Then
            gridInfo.Rows.Add(New Object() {"", "Number of Disabled APs:", ngcontrollers(index).APDisabledCount})
        End If
        If ngcontrollers(index).RadioDisabledCount2 > 0 Then
            gridInfo.Rows.Add(New Object() {"", "Number of Disabled Radios 2.4 GHz:", ngcontrollers(index).RadioDisabledCount2})
        End If
        If ngcontrollers(index).RadioDisabledCount5 > 0 Then
            gridInfo.Rows.Add(New Object() {"", "Number of Disabled Radios 5.0 GHz:", ngcontrollers(index).RadioDisabledCount5})
        End If
        gridInfo.Rows.Add(New Object() {"Groups"})
        gridInfo.Rows.Item(gridInfo.Rows.Count - 1).DefaultCellStyle.Font = New Font("Arial", 8, FontStyle.Bold)

        gridInfo.Rows.Add(New Object() {"", "Mobility Group: ", ngcontrollers(index).MobilityGroup})
        gridInfo.Rows.Add(New Object() {"", "RF Group: ", ngcontrollers(index).RFGroup})

        gridInfo.Rows.Add(New Object() {"Wireless"})
        gridInfo.Rows.Item(gridInfo.Rows.Count - 1).DefaultCellStyle.Font = New Font("Arial", 8, FontStyle.Bold)
        If ngcontrollers(index).Network80211b Then
            gridInfo.Rows.Add(New Object() {"", "802.11b status: ", "Enabled"})
        Else
            gridInfo.Rows.Add(New Object() {"", "802.11b status: ", "Disabled"})
        End If
        If ngcontrollers(index).Network80211g Then
            gridInfo.Rows.Add(New Object() {"", "802.11g status: ", "Enabled"})
        Else
            gridInfo.Rows.Add(New Object() {"", "802.11g status: ", "Disabled"})
        End If
        If ngcontrollers(index).Network80211a Then
            gridInfo.Rows.Add(New Object() {"", "802.11a status: ", "Enabled"})
        Else
            gridInfo.Rows.Add(New Object() {"", "802.11a status: ", "Disabled"})
        End If
        gridInfo.Rows.Add(New Object() {"EAP Configuration"})
        gridInfo.Rows.Item(gridInfo.Rows.Count - 1).DefaultCellStyle.Font = New Font("Arial", 8, FontStyle.Bold)
        ' -1 marks an EAP value that is not set, and such rows are left out. Zero and every other
        ' value are shown.
        If ngcontrollers(index).EAPIDRequestTimeout <> -1 Then
            gridInfo.Rows.Add(New Object() {"", "EAP-Identity-Request Timeout (seconds): ", ngcontrollers(index).EAPIDRequestTimeout})
        End If
        If ngcontrollers(index).EAPIDRequestRetries <> -1 Then
            gridInfo.Rows.Add(New Object() {"", "EAP-Identity-Request Max Retries: ", ngcontrollers(index).EAPIDRequestRetries})
        End If
        If ngcontrollers(index).EAPRequestTimeout <> -1 Then
            gridInfo.Rows.Add(New Object() {"", "EAP-Request Timeout (seconds): ", ngcontrollers(index).EAPRequestTimeout})
        End If
        If ngcontrollers(index).EAPRequestRetries <> -1 Then
            gridInfo.Rows.Add(New Object() {"", "EAP-Request Max Retries: ", ngcontrollers(index).EAPRequestRetries})
        End If
        If ngcontrollers(index).EAPoLTimeout <> -1 Then
            gridInfo.Rows.Add(New Object() {"", "EAPOL-Key Timeout (milliseconds): ", ngcontrollers(index).EAPoLTimeout})
        End If
        If ngcontrollers(index).EAPoLRetries <> -1 Then
            gridInfo.Rows.Add(New Object() {"", "EAPOL-Key Max Retries: ", ngcontrollers(index).EAPoLRetries})
        End If
        gridInfo.Rows.Add(New Object() {"RRM Configuration"})
        gridInfo.Rows.Item(gridInfo.Rows.Count - 1).DefaultCellStyle.Font = New Font("Arial", 8, FontStyle.Bold)
        ' RRM intervals follow the same -1 rule. In the value cell, the load and noise values are
        ' prefixed with a tab character, while coverage and signal values are not.
        If ngcontrollers(index).IntervalCoverage11a <> -1 Then
            gridInfo.Rows.Add(New Object() {"", "802.11a AP Coverage Interval: ", ngcontrollers(index).IntervalCoverage11a})
        End If
        If ngcontrollers(index).IntervalLoad11a <> -1 Then
            gridInfo.Rows.Add(New Object() {"", "802.11a AP Load Interval: ", vbTab & ngcontrollers(index).IntervalLoad11a})
        End If
        If ngcontrollers(index).IntervalNoise11a <> -1 Then
            gridInfo.Rows.Add(New Object() {"", "802.11a AP Noise Interval: ", vbTab & ngcontrollers(index).IntervalNoise11a})
        End If
        If ngcontrollers(index).IntervalSignal11a <> -1 Then
            gridInfo.Rows.Add(New Object() {"", "802.11a AP Signal Strength  Interval: ", ngcontrollers(index).IntervalSignal11a})
        End If

        If ngcontrollers(index).IntervalCoverage11b <> -1 Then
            gridInfo.Rows.Add(New Object() {"", "802.11b AP Coverage Interval: ", ngcontrollers(index).IntervalCoverage11b})
        End If
        If ngcontrollers(index).IntervalLoad11b <> -1 Then
            gridInfo.Rows.Add(New Object() {"", "802.11b AP Load Interval: ", vbTab & ngcontrollers(index).IntervalLoad11b})
        End If
        If ngcontrollers(index).IntervalNoise11b <> -1 Then
            gridInfo.Rows.Add(New Object() {"", "802.11b AP Noise Interval: ", vbTab & ngcontrollers(index).IntervalNoise11b})
        End If
        If ngcontrollers(index).IntervalSignal11b <> -1 Then
            gridInfo.Rows.Add(New Object() {"", "802.11b AP Signal Strength  Interval: ", ngcontrollers(index).IntervalSignal11b})
        End If


        ' Rows are auto-sized only after all content and fonts are in place, so the larger title
        ' font gets a taller row.
        gridInfo.AutoResizeRows()

        ShowInfoTab1(Me.gridInfo)

    End Sub


#Region "Shows info in info tab section and TAB2"

    ''' <summary>
    ''' Resets the shared grid and label to a blank state. Every view calls it first because
    ''' Columns.Add appends and the views address columns by index from 0. It also drops any context
    ''' menu and sets the label back to size 8 in its current font family, undoing settings that an
    ''' earlier view left behind.
    ''' </summary>
    Public Sub ClearInfoGrid()
        gridInfo.Rows.Clear()
        gridInfo.Columns.Clear()
        gridInfo.ColumnHeadersVisible = False
        gridInfo.ContextMenuStrip = Nothing
        lblInfo.Text = ""
        lblInfo.Font = New Font(lblInfo.Font.FontFamily, 8)
    End Sub

#Region "Show mesh data in Grid"


    ''' <summary>
    ''' Lists mesh sectors with one row per sector. A positive index shows controllers(index) only,
    ''' -2 shows every named controller, and any other value leaves a grid with headers but no rows.
    ''' </summary>
    Public Sub ShowMeshSectors(ByVal index As Integer)


        Me.ClearInfoGrid()
        gridInfo.ColumnHeadersVisible = True

        Me.lblInfo.Text = "Mesh Sectors"
        gridInfo.Columns.Add("colgridInfodata", "")
        gridInfo.Columns.Add("colgridInfodata2", "")
        gridInfo.Columns.Add("colgridInfodata3", "")
        gridInfo.Columns.Add("colgridInfodata4", "")

        gridInfo.Columns(0).HeaderText = "Controller"
        gridInfo.Columns(1).HeaderText = "BGN"
        gridInfo.Columns(2).HeaderText = "RAP Count"
        gridInfo.Columns(3).HeaderText = "MAP Count"

        ' Even for a single controller, a blank Name suppresses every row, which matches the
        ' all-controllers branch.
        If index > 0 Then
            If controllers(index).Name <> "" Then
                If controllers(index).MeshSectors.Count > 0 Then
                    For Each sector As MeshSector In controllers(index).MeshSectors
                        gridInfo.Rows.Add(New Object() {controllers(index).Name, sector.bgn, sector.RapCount, sector.MapCount})
                    Next
                End If
            End If
        ElseIf index = -2 Then
            For Each ctrl As controller In controllers
                If ctrl.Name <> "" Then
                    If ctrl.MeshSectors.Count > 0 Then
                        For Each sector As MeshSector In ctrl.MeshSectors
                            gridInfo.Rows.Add(New Object() {ctrl.Name, sector.bgn, sector.RapCount, sector.MapCount})
                        Next
                    End If
                End If
            Next
        End If

        gridInfo.AutoResizeRows()

        ShowInfoTab1(Me.gridInfo)
    End Sub
#End Region



#Region "Show flexgroups in Grid"

    ''' <summary>
    ''' Lists flex groups in 15 columns. A positive index shows one controller; zero or any negative
    ''' value shows every named controller.
    ''' </summary>
    Public Sub ShowFlexGroups(ByVal index As Integer)
        Me.ClearInfoGrid()
        gridInfo.ColumnHeadersVisible = True

        Me.lblInfo.Text = "Flex Groups"
        ' Running i from 1 to 15 adds 15 columns, which are addressed below by indexes 0 through
        ' 14.
        For i As Integer = 1 To 15
            gridInfo.Columns.Add("colgridInfodata" & i, "")
        Next

        gridInfo.Columns(0).HeaderText = "Controller"
        gridInfo.Columns(1).HeaderText = "Group Name"
        gridInfo.Columns(2).HeaderText = "Ap Count"
        gridInfo.Columns(3).HeaderText = "Policy ACLs Count"
        gridInfo.Columns(4).HeaderText = "ACL Maps"
        gridInfo.Columns(5).HeaderText = "Efficient upgrade"
        gridInfo.Columns(6).HeaderText = "AP Radius Server"
        gridInfo.Columns(7).HeaderText = "Local Users Count"
        gridInfo.Columns(8).HeaderText = "EAP-Fast Auth"
        gridInfo.Columns(9).HeaderText = "LEAP Auth"
        gridInfo.Columns(10).HeaderText = "EAP-TLS Auth"
        gridInfo.Columns(11).HeaderText = "PEAP Auth"
        gridInfo.Columns(12).HeaderText = "VLAN Mode"
        gridInfo.Columns(13).HeaderText = "Native Vlan"
        gridInfo.Columns(14).HeaderText = "Override AP Config"


        If index > 0 Then
            If controllers(index).Name <> "" Then
                If controllers(index).FlexGroups.Count > 0 Then
                    For Each group As FlexGroup In controllers(index).FlexGroups
                        ' Cells follow the header order. Collections appear as counts, for example
                        ' a group with 4 APs and 2 usernames shows 4 under Ap Count and 2 under
                        ' Local Users Count. VlanACLs fill the ACL Maps column, and each flag is
                        ' shown as Enabled or Disabled.
                        gridInfo.Rows.Add(New Object() {controllers(index).Name, group.name, group.APs.Count, group.PolicyACLs.Count, group.VlanACLs.Count, IIf(group.EfficientUpgrade, "Enabled", "Disabled"), IIf(group.APRadiusServer, "Enabled", "Disabled"), group.Usernames.Count, IIf(group.EAPFastAuth, "Enabled", "Disabled"), IIf(group.LEAPAuth, "Enabled", "Disabled"), IIf(group.TLSAuth, "Enabled", "Disabled"), IIf(group.PEAPAuth, "Enabled", "Disabled"), IIf(group.vlanMode, "Enabled", "Disabled"), group.NativeVlan, IIf(group.OverrideAPConfig, "Enabled", "Disabled")})

                    Next
                End If
            End If
        Else

            ' This branch covers every index that is not positive, including 0 and -2, unlike
            ' ShowMeshSectors, which needs exactly -2 to show all controllers.
            For Each ctrl As controller In controllers
                If ctrl.Name <> "" Then
                    If ctrl.FlexGroups.Count > 0 Then
                        For Each group As FlexGroup In ctrl.FlexGroups
                            gridInfo.Rows.Add(New Object() {ctrl.Name, group.name, group.APs.Count, group.PolicyACLs.Count, group.VlanACLs.Count, IIf(group.EfficientUpgrade, "Enabled", "Disabled"), IIf(group.APRadiusServer, "Enabled", "Disabled"), group.Usernames.Count, IIf(group.EAPFastAuth, "Enabled", "Disabled"), IIf(group.LEAPAuth, "Enabled", "Disabled"), IIf(group.TLSAuth, "Enabled", "Disabled"), IIf(group.PEAPAuth, "Enabled", "Disabled"), IIf(group.vlanMode, "Enabled", "Disabled"), group.NativeVlan, IIf(group.OverrideAPConfig, "Enabled", "Disabled")})
                        Next

                    End If
                End If
            Next
        End If
        gridInfo.AutoResizeRows()
        ShowInfoTab1(Me.gridInfo)
    End Sub

    ''' <summary>
    ''' Lists each AP of every flex group, one row per AP, repeating the controller and group names
    ''' on each row. It uses the same index rule as ShowFlexGroups, and a group with no APs adds no
    ''' rows.
    ''' </summary>
    Public Sub ShowFlexgroupsAPs(ByVal index As Integer)
        Me.ClearInfoGrid()
        Me.gridInfo.ColumnHeadersVisible = True
        Me.lblInfo.Text = "Flex Group Aps"
        ' Running i from 1 to 5 adds five columns, addressed below by indexes 0 through 4.
        For i As Integer = 1 To 5
            gridInfo.Columns.Add("colgridInfodata" & i, "")

        Next


        gridInfo.Columns(0).HeaderText = "Controller"
        gridInfo.Columns(1).HeaderText = "Group Name"
        gridInfo.Columns(2).HeaderText = "Ap Name"
        gridInfo.Columns(3).HeaderText = "Mac Address"
        gridInfo.Columns(4).HeaderText = "State"

        If index > 0 Then
            If controllers(index).Name <> "" Then
                If controllers(index).FlexGroups.Count > 0 Then
                    For Each group As FlexGroup In controllers(index).FlexGroups
                        ' The inner loop adds one row per FlexAP, so the row count equals the
                        ' total number of APs across the shown groups.
                        For Each flexAccessPoint As FlexAP In group.APs
                            gridInfo.Rows.Add(New Object() {controllers(index).Name, group.name, flexAccessPoint.name, flexAccessPoint.mac, flexAccessPoint.state})
                        Next
                    Next
                End If
            End If
        Else

            For Each ctrl As controller In controllers
                If ctrl.Name <> "" Then
                    If ctrl.FlexGroups.Count > 0 Then
                        For Each group As FlexGroup In ctrl.FlexGroups
                            For Each flexAccessPoint As FlexAP In group.APs
                                gridInfo.Rows.Add(New Object() {ctrl.Name, group.name, flexAccessPoint.name, flexAccessPoint.mac, flexAccessPoint.state})
                            Next
                        Next
                    End If
                End If
            Next
        End If
        ' Row heights are fitted to content before the grid is passed to ShowInfoTab1, as in the
        ' other views.
        gridInfo.AutoResizeRows()

        ShowInfoTab1(Me.gridInfo)

    End Sub
#End Region
#End Region
End Class
