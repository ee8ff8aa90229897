' Fills the shared gridInfo grid and lblInfo label with AP group data: WLANs per AP group, AP
' group settings, and per-group client SNR/RSSI distributions for AP or Flex groups. Each routine
' first calls ClearInfoGrid, then adds its columns, sets the label, adds rows and passes the grid
' to ShowInfoTab1. The columns must exist before any header text or rows are set. The index
' argument selects an entry in controllers or ngcontrollers, while -2 selects the combined
' APGroups list. The WLAN views join each AP group WLAN entry to the controller's WLAN profiles by
' matching ID.
Imports Config_Analyzer.ap_functions
Partial Public Class main
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Lists every WLAN of every AP group for one controller, or for the combined group list when
    ''' index is -2. Each AP group WLAN is matched by ID against the controller's WLAN profiles to
    ''' fill in the profile, SSID and radio policy.
    ''' </summary>
    Private Sub ShowAPGroupsWLANs(ByVal index As Integer, ByVal isNGWC As Boolean)
        ' These hold the profile fields found for the current AP group WLAN and are written into
        ' its row.
        Dim wlan_profile As String
        Dim ssid As String
        Dim RadioPolicy As String

        ClearInfoGrid()

        ' Nine columns match the nine headers below. NGWC rows fill all nine cells; the other
        ' branches pass eight values, so the OpenDNS cell stays empty for them.
        For i = 1 To 9
            gridInfo.Columns.Add("colgridInfodata", "")
        Next

        lblInfo.Text = "AP Group - WLAN list"
        gridInfo.Columns.Item(0).HeaderText = "Controller"
        gridInfo.Columns.Item(1).HeaderText = "AP Group"
        gridInfo.Columns.Item(2).HeaderText = "WLAN ID"
        gridInfo.Columns.Item(3).HeaderText = "WLAN Profile"
        gridInfo.Columns.Item(4).HeaderText = "SSID"
        gridInfo.Columns.Item(5).HeaderText = "Radio Policy"
        gridInfo.Columns.Item(6).HeaderText = "Interface"
        gridInfo.Columns.Item(7).HeaderText = "NAC"
        gridInfo.Columns.Item(8).HeaderText = "OpenDNS"
        gridInfo.ColumnHeadersVisible = True

        ' NGWC controllers keep their own list and WLAN type, so this branch reads ngcontrollers
        ' instead of controllers.
        If (isNGWC = True) Then
            For Each apg As APGroup In ngcontrollers(index).ApGroupsList
                If apg.Wlans IsNot Nothing Then
                    For Each apWlan As APGroupWlan In apg.Wlans
                        ' Reset for each entry so that an entry with no matching profile gets
                        ' empty cells instead of the previous row's values.
                        wlan_profile = Nothing
                        ssid = Nothing
                        RadioPolicy = Nothing
                        ' Linear search by WLAN ID; the first profile with that ID wins because of
                        ' the Exit For.
                        For Each profile As ngwc_mem_struct.ngWlan In ngcontrollers(index).WLANs
                            If (apWlan.ID = profile.id) Then
                                wlan_profile = profile.profile
                                ssid = profile.ssid
                                ' The group-level policy "None" is shown together with the
                                ' profile's own policy, e.g. profile policy "All" gives "None (
                                ' All )"; any other group policy is shown alone.
                                If (apWlan.Policy = "None") Then
                                    RadioPolicy = apWlan.Policy & " ( " & profile.RadioPolicy & " )"
                                Else
                                    RadioPolicy = apWlan.Policy
                                End If
                                Exit For
                            End If
                        Next profile

                        ' The row is added whether or not a profile matched, so every AP group
                        ' WLAN appears once.
                        gridInfo.Rows.Add(ngcontrollers(index).Name, apg.Name, apWlan.ID, wlan_profile, ssid, RadioPolicy,
                                          apWlan.InterfaceName, apWlan.Nac, apWlan.OpenDNS)
                    Next apWlan
                End If
            Next apg
        Else
            ' A positive index selects a single controller from controllers.
            If (index > 0) Then
                For Each apg As APGroup In controllers(index).ApGroupsList
                    If apg.Wlans IsNot Nothing Then
                        For Each apWlan As APGroupWlan In apg.Wlans
                            wlan_profile = Nothing
                            ssid = Nothing
                            RadioPolicy = Nothing
                            For Each profile As wlan In controllers(index).WLANs
                                If (apWlan.ID = profile.id) Then
                                    wlan_profile = profile.profile
                                    ssid = profile.ssid
                                    If (apWlan.Policy = "None") Then
                                        RadioPolicy = apWlan.Policy & " ( " & profile.RadioPolicy & " )"
                                    Else
                                        RadioPolicy = apWlan.Policy
                                    End If
                                    Exit For
                                End If
                            Next profile
                            gridInfo.Rows.Add(controllers(index).Name, apg.Name, apWlan.ID, wlan_profile, ssid, RadioPolicy,
                                              apWlan.InterfaceName, apWlan.Nac)
                        Next apWlan
                    End If
                Next apg
            ElseIf (index = -2) Then
                ' With index -2 the combined group list is matched against every controller. The
                ' fields are not reset here, and a row is added only on a match, so an entry can
                ' give one row per controller that has a WLAN with that ID, or none at all.
                For Each apg As APGroup In APGroups
                    If apg.Wlans IsNot Nothing Then
                        For Each apWlan As APGroupWlan In apg.Wlans
                            For Each mcontroller As controller In controllers
                                For Each profile As wlan In mcontroller.WLANs
                                    If (apWlan.ID = profile.id) Then
                                        wlan_profile = profile.profile
                                        ssid = profile.ssid
                                        If (apWlan.Policy = "None") Then
                                            RadioPolicy = apWlan.Policy & " ( " & profile.RadioPolicy & " )"
                                        Else
                                            RadioPolicy = apWlan.Policy
                                        End If
                                        gridInfo.Rows.Add(mcontroller.Name, apg.Name, apWlan.ID, wlan_profile, ssid, RadioPolicy,
                                              apWlan.InterfaceName, apWlan.Nac)
                                        ' This only leaves the profile loop, so the search goes on
                                        ' with the next controller.
                                        Exit For
                                    End If
                                Next profile
                            Next mcontroller
                        Next apWlan
                    End If
                Next apg
            End If
        End If
        ' Shows the filled grid; called even when no rows were added.
        ShowInfoTab1(gridInfo)

    End Sub

    ''' <summary>
    ''' Same view as ShowAPGroupsWLANs but limited to groups whose name equals apgroupname. Every
    ''' group with that name is shown, and if none matches the grid has headers only.
    ''' </summary>
    Private Sub ShowAPGroupWLANs(ByVal index As Integer, ByVal apgroupname As String, ByVal isNGWC As Boolean)
        Dim wlan_profile As String
        Dim ssid As String
        Dim RadioPolicy As String

        ClearInfoGrid()

        For i = 1 To 9
            gridInfo.Columns.Add("colgridInfodata", "")
        Next

        lblInfo.Text = "AP Group - WLAN list"
        gridInfo.Columns.Item(0).HeaderText = "Controller"
        gridInfo.Columns.Item(1).HeaderText = "AP Group"
        gridInfo.Columns.Item(2).HeaderText = "WLAN ID"
        gridInfo.Columns.Item(3).HeaderText = "WLAN Profile"
        gridInfo.Columns.Item(4).HeaderText = "SSID"
        gridInfo.Columns.Item(5).HeaderText = "Radio Policy"
        gridInfo.Columns.Item(6).HeaderText = "Interface"
        gridInfo.Columns.Item(7).HeaderText = "NAC"
        gridInfo.Columns.Item(8).HeaderText = "OpenDNS"

        gridInfo.ColumnHeadersVisible = True

        If (isNGWC = True) Then
            For Each apg As APGroup In ngcontrollers(index).ApGroupsList
                ' Exact name comparison; the WLAN lookup inside is the same ID join as in
                ' ShowAPGroupsWLANs.
                If (apg.Name = apgroupname) Then
                    If apg.Wlans IsNot Nothing Then
                        For Each apWlan As APGroupWlan In apg.Wlans
                            wlan_profile = Nothing
                            ssid = Nothing
                            RadioPolicy = Nothing
                            For Each profile As ngwc_mem_struct.ngWlan In ngcontrollers(index).WLANs
                                If (apWlan.ID = profile.id) Then
                                    wlan_profile = profile.profile
                                    ssid = profile.ssid
                                    If (apWlan.Policy = "None") Then
                                        RadioPolicy = apWlan.Policy & " ( " & profile.RadioPolicy & " )"
                                    Else
                                        RadioPolicy = apWlan.Policy
                                    End If
                                    Exit For
                                End If
                            Next profile
                            gridInfo.Rows.Add(ngcontrollers(index).Name, apg.Name, apWlan.ID, wlan_profile, ssid, RadioPolicy,
                                              apWlan.InterfaceName, apWlan.Nac, apWlan.OpenDNS)
                        Next apWlan
                    End If
                End If
            Next apg
        Else
            If (index > 0) Then
                For Each apg As APGroup In controllers(index).ApGroupsList
                    If (apg.Name = apgroupname) Then
                        If apg.Wlans IsNot Nothing Then
                            For Each apWlan As APGroupWlan In apg.Wlans
                                wlan_profile = Nothing
                                ssid = Nothing
                                RadioPolicy = Nothing
                                For Each profile As wlan In controllers(index).WLANs
                                    If (apWlan.ID = profile.id) Then
                                        wlan_profile = profile.profile
                                        ssid = profile.ssid
                                        If (apWlan.Policy = "None") Then
                                            RadioPolicy = apWlan.Policy & " ( " & profile.RadioPolicy & " )"
                                        Else
                                            RadioPolicy = apWlan.Policy
                                        End If
                                        Exit For
                                    End If
                                Next profile
                                gridInfo.Rows.Add(controllers(index).Name, apg.Name, apWlan.ID, wlan_profile, ssid, RadioPolicy,
                                                  apWlan.InterfaceName, apWlan.Nac)
                            Next apWlan
                        End If
                    End If
                Next apg
            ElseIf (index = -2) Then
                ' Combined-list case: as in ShowAPGroupsWLANs, each name-matched entry gets one
                ' row per controller whose WLAN has the same ID.
                For Each apg As APGroup In APGroups
                    If (apg.Name = apgroupname) Then
                        If apg.Wlans IsNot Nothing Then
                            For Each apWlan As APGroupWlan In apg.Wlans
                                For Each c As controller In controllers
                                    For Each profile As wlan In c.WLANs
                                        If (apWlan.ID = profile.id) Then
                                            wlan_profile = profile.profile
                                            ssid = profile.ssid
                                            If (apWlan.Policy = "None") Then
                                                RadioPolicy = apWlan.Policy & " ( " & profile.RadioPolicy & " )"
                                            Else
                                                RadioPolicy = apWlan.Policy
                                            End If
                                            gridInfo.Rows.Add(c.Name, apg.Name, apWlan.ID, wlan_profile, ssid, RadioPolicy,
                                                              apWlan.InterfaceName, apWlan.Nac)
                                            Exit For
                                        End If
                                    Next profile
                                Next c
                            Next apWlan
                        End If
                    End If
                Next apg
            End If
        End If

        ShowInfoTab1(gridInfo)

    End Sub

    ''' <summary>
    ''' Lists the settings of each AP group, one row per group, for one controller or, with index
    ''' -2, for the combined group list.
    ''' </summary>
    Private Sub ShowAPGroups(ByVal index As Integer)

        ClearInfoGrid()

        For i = 1 To 9
            gridInfo.Columns.Add("colgridInfodata", "")
        Next
        lblInfo.Text = "AP Groups"

        ' The titles go in as the first data row (set in bold below) rather than as column
        ' headers.
        gridInfo.Rows.Add("Controller", "AP Group Name", "NAS-ID", "CAPWAP Mode", "RF Profile 2.4 GHz", "RF Profile 5 GHz", "Client QinQ",
                          "DHCPv4 QinQ", "AP Operating Class")
        gridInfo.Rows(gridInfo.Rows.Count - 1).DefaultCellStyle.Font = New Font("Arial", 8, FontStyle.Bold)
        ' Any other negative index leaves only the title row.
        If index >= 0 Then
            For Each apg As APGroup In controllers(index).ApGroupsList
                gridInfo.Rows.Add(controllers(index).Name, apg.Name, apg.NASID, apg.CapwapMode, apg.RFProf24, apg.RFProf5,
                                  apg.ClientTrafficQinQ, apg.DHCPv4QinQ, apg.APOperatingClass)
            Next

        ElseIf index = -2 Then
            For Each apg As APGroup In APGroups
                ' The combined list is not tied to one controller, so the controller cell is left
                ' blank.
                gridInfo.Rows.Add("", apg.Name, apg.NASID, apg.CapwapMode, apg.RFProf24, apg.RFProf5,
                                  apg.ClientTrafficQinQ, apg.DHCPv4QinQ, apg.APOperatingClass)
            Next
        End If

        ShowInfoTab1(gridInfo)

    End Sub

    ''' <summary>
    ''' Builds a per-group table of client counts or percentages by signal level on one radio slot.
    ''' type 0 gives SNR counts, 1 SNR percentages, 2 RSSI counts and 3 RSSI percentages. source 0
    ''' reads AP groups and 1 reads Flex groups.
    ''' </summary>
    Private Sub ShowGroupsClientDistribution(ByVal index As Integer, ByVal apgroupid As Integer, ByVal slot As Integer, ByVal type As Integer,
                                             ByVal source As Integer)
        Dim arr(10) As Integer
        Dim total As Integer
        ClearInfoGrid()
        ' Two name columns plus one column per level: 12 for the ten SNR levels (types 0 and 1)
        ' and 9 for the seven RSSI levels (types 2 and 3). The case comments here do not match the
        ' type meanings used below.
        Select Case type
            Case 0 'SNR
                For i = 1 To 12 'col1 controller Name col2 : AP group name; col3=snr 0, col4=snr 1
                    gridInfo.Columns.Add("colgridInfodata", "")
                Next
            Case 1 'RSSI
                For i = 1 To 12 'col1 controller Name col2 : AP group name; col3=rssi 1, col4=rssi 2.......
                    gridInfo.Columns.Add("colgridInfodata", "")
                Next
            Case 2 'SNR percentage
                For i = 1 To 9 'col1 controller Name col2 : AP group name; col3=rssi 1, col4=rssi 2.......
                    gridInfo.Columns.Add("colgridInfodata", "")
                Next
            Case 3 'RSSI percentage
                For i = 1 To 9 'col1 controller Name col2 : AP group name; col3=rssi 1, col4=rssi 2.......
                    gridInfo.Columns.Add("colgridInfodata", "")
                Next
        End Select

        ' The first row acts as the title row; its first two cells name the controller and group
        ' columns.
        If (source = 0) Then
            lblInfo.Text = "AP Groups - "
            gridInfo.Rows.Add("Controller", "AP Group Name")
        Else
            lblInfo.Text = "Flex Groups - "
            gridInfo.Rows.Add("Controller", "Flex Group Name")
        End If
        Select Case type
            Case 2

                lblInfo.Text += "RSSI Client Count"
                For i = 1 To 7
                    ' Level i goes in cell i+1, after the two name cells. The label comes from
                    ' ap_functions.fromRSSILevel or fromSNRLevel for that level.
                    gridInfo.Rows(gridInfo.Rows.Count() - 1).Cells(i + 1).Value = CStr(ap_functions.fromRSSILevel(i)) & "-Count"
                Next
            Case 0

                lblInfo.Text += "SNR Client Count"
                For i = 1 To 10
                    gridInfo.Rows(gridInfo.Rows.Count() - 1).Cells(i + 1).Value = CStr(ap_functions.fromSNRLevel(i)) & "-Count"
                Next

            Case 3

                lblInfo.Text += "RSSI Client Percentage"
                For i = 1 To 7
                    gridInfo.Rows(gridInfo.Rows.Count() - 1).Cells(i + 1).Value = CStr(ap_functions.fromRSSILevel(i)) & "-RSSI %"
                Next
            Case 1

                lblInfo.Text += "SNR Client Percentage"
                For i = 1 To 10
                    gridInfo.Rows(gridInfo.Rows.Count() - 1).Cells(i + 1).Value = CStr(ap_functions.fromSNRLevel(i)) & "-SNR %"
                Next

        End Select

        ' Only the title row is bold; data rows keep the default font.
        gridInfo.Rows(gridInfo.Rows.Count - 1).DefaultCellStyle.Font = New Font("Arial", 8, FontStyle.Bold)
        ' Data rows are added only for a real controller index; for -2 the grid shows just the
        ' title row.
        If index >= 0 Then
            If source = 0 Then
                For Each grp As APGroup In controllers(index).ApGroupsList
                    ' AP groups with an RSSI client total of zero on this slot are left out of
                    ' every table type.
                    If (grp.band(slot).TotalRSSIClients > 0) Then
                        Select Case type
                            Case 0 ' snr levels
                                gridInfo.Rows.Add(controllers(index).Name, grp.Name)
                                For i = 1 To 10
                                    gridInfo.Rows(gridInfo.Rows.Count() - 1).Cells(i + 1).Value = grp.band(slot).ClientSNRLevels(i).Client_Count
                                Next
                            Case 1 ' snr pct levels
                                gridInfo.Rows.Add(controllers(index).Name, grp.Name)
                                For i = 1 To 10
                                    ' "/" is floating division and CInt rounds half to even, e.g.
                                    ' 3 of 8 clients gives 37.5 and shows 38 %, while 1 of 8 gives
                                    ' 12.5 and shows 12 %. The row may therefore not add up to
                                    ' exactly 100 %.
                                    total = CInt((grp.band(slot).ClientSNRLevels(i).Client_Count()) * 100 / grp.band(slot).TotalSNRClients)

                                    gridInfo.Rows(gridInfo.Rows.Count() - 1).Cells(i + 1).Value = CStr(total) & " %"
                                Next
                            Case 2 ' rssi level
                                gridInfo.Rows.Add(controllers(index).Name, grp.Name)
                                For i = 1 To 7
                                    gridInfo.Rows(gridInfo.Rows.Count() - 1).Cells(i + 1).Value = grp.band(slot).ClientRSSILevels(i).Client_Count
                                Next
                            Case 3 ' rssi pct levels
                                gridInfo.Rows.Add(controllers(index).Name, grp.Name)
                                For i = 1 To 7
                                    total = CInt((grp.band(slot).ClientRSSILevels(i).Client_Count()) * 100 / grp.band(slot).TotalRSSIClients)
                                    gridInfo.Rows(gridInfo.Rows.Count() - 1).Cells(i + 1).Value = CStr(total) & " %"
                                Next


                        End Select
                    End If
                Next
            ElseIf source = 1 Then
                For Each flexGrp As FlexGroup In controllers(index).Flexgroups
                    ' Flex groups are filtered on their SNR client total instead, for every table
                    ' type.
                    If (flexGrp.band(slot).TotalSNRClients > 0) Then
                        Select Case type
                            Case 0 ' snr levels
                                gridInfo.Rows.Add(controllers(index).Name, flexGrp.name)
                                For i = 1 To 10
                                    gridInfo.Rows(gridInfo.Rows.Count() - 1).Cells(i + 1).Value = flexGrp.band(slot).ClientSNRLevels(i).Client_Count
                                Next
                            Case 1 ' snr pct levels

                                gridInfo.Rows.Add(controllers(index).Name, flexGrp.name)
                                For i = 1 To 10
                                    total = CInt((flexGrp.band(slot).ClientSNRLevels(i).Client_Count()) * 100 / flexGrp.band(slot).TotalSNRClients)

                                    gridInfo.Rows(gridInfo.Rows.Count() - 1).Cells(i + 1).Value = CStr(total) & " %"
                                Next
                            Case 2 ' rssi level
                                gridInfo.Rows.Add(controllers(index).Name, flexGrp.name)
                                For i = 1 To 7
                                    gridInfo.Rows(gridInfo.Rows.Count() - 1).Cells(i + 1).Value = flexGrp.band(slot).ClientRSSILevels(i).Client_Count
                                Next
                            Case 3 ' rssi pct levels
                                gridInfo.Rows.Add(controllers(index).Name, flexGrp.name)
                                For i = 1 To 7
                                    total = CInt((flexGrp.band(slot).ClientRSSILevels(i).Client_Count()) * 100 / flexGrp.band(slot).TotalRSSIClients)
                                    gridInfo.Rows(gridInfo.Rows.Count() - 1).Cells(i + 1).Value = CStr(total) & " %"
                                Next

                        End Select
                    End If
                Next
            End If
        End If
        ' The grid is handed over even when no group passed the filter.
        ShowInfoTab1(gridInfo)

    End Sub

End Class
