' Fills the form's shared gridInfo table with WLAN settings, either from the controllers
' collection or from one entry of ngcontrollers. ShowWlans clears the grid, creates 47 columns
' with headers, then calls AddNewWLANRow for one controller or for every controller. AddNewWLANRow
' condenses each WLAN's many flags into multi-line summary cells, and their order must match those
' 47 headers. ShowNGWlans instead creates 73 columns with empty headers, writes a bold label row
' as the first row, and adds one row of raw values per WLAN. Both methods set up all columns
' before adding rows, then pass gridInfo to ShowInfoTab1.
Imports System.Windows.Forms
Partial Public Class main

    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Adds one grid row per type 0 WLAN of controllers(index). Passes exactly 47 values, in the
    ''' column order ShowWlans defines, so a value added or moved here needs the matching header
    ''' change there. Boolean fields go through ToEnableDisable, and the grouped cells are built
    ''' from the strings below.
    ''' </summary>
    Private Sub AddNewWLANRow(ByVal index)
        Dim qs As String
        Dim authentication As String
        Dim storeforward As String
        Dim WirelessCassoc As String
        Dim WirelessCAuth As String
        Dim nac As String
        Dim mc As String
        Dim uit As String
        Dim usipv4 As String
        Dim usmdns As String
        Dim usavc As String
        Dim usmaxradiodatarates As String
        Dim usmaxrtdatarates As String
        Dim myscandefer As String
        Dim AKM As String
        Dim aav As String

        Dim rslttlbr As Integer = -1

        ' A controller with an empty Name adds no rows at all.
        If controllers(index).Name <> "" Then

            For Each myWLAN As wlan In controllers(index).WLANs
                ' WLANs of any other type are skipped and get no row.
                If myWLAN.type = 0 Then
                    ' The summary strings are declared outside the loop and built with appends, so
                    ' each one is reset here; otherwise text from the previous WLAN would carry
                    ' into this row.
                    qs = ""
                    authentication = ""
                    storeforward = ""
                    WirelessCassoc = ""
                    WirelessCAuth = ""
                    nac = ""
                    mc = ""
                    uit = ""
                    usipv4 = ""
                    usmdns = ""
                    usavc = ""
                    usmaxradiodatarates = ""
                    usmaxrtdatarates = ""
                    myscandefer = ""
                    aav = ""
                    AKM = ""
                    ' qs becomes the "L2 Policies" cell, one policy per line; this first line
                    ' assigns rather than appends.
                    If myWLAN.MACFilter = True Then
                        qs = "Mac Filtering" & vbCrLf
                    End If
                    If myWLAN.StaticWep Then
                        qs = qs & "Static WEP" & vbCrLf
                    End If
                    If myWLAN.DynamicWep Then
                        qs = qs & "Dynamic WEP" & vbCrLf
                    End If
                    If myWLAN.WPA2 Then
                        ' With AES and TKIP both set this gives "WPA2-Encryption: AES TKIP". With
                        ' only TKIP it gives "WPA2-Encryption:  TKIP", with a double space,
                        ' because the TKIP part carries its own leading space. This line ends with
                        ' vbLf rather than vbCrLf.
                        qs = qs & "WPA2-Encryption: " & IIf(myWLAN.WPA2AES, "AES", "") & IIf(myWLAN.WPA2TKIP, " TKIP", "") & vbLf
                    End If
                    If myWLAN.WPA Then
                        qs = qs & "WPA-Encryption: " & IIf(myWLAN.WPAAES, "AES", "") & IIf(myWLAN.WPATKIP, " TKIP", "") & vbLf
                    End If

                    If myWLAN.Dot1x Then
                        qs = qs & "Authentication: Dot1x" & vbCrLf
                    End If
                    If myWLAN.psk Then
                        qs = qs & "Authentication: PSK" & vbCrLf
                    End If
                    ' The key-caching text is built only for WPA2 with AES; WPA alone or WPA2 with
                    ' TKIP only leaves AKM empty, and no Key Caching line appears.
                    If myWLAN.WPA2 And myWLAN.WPA2AES Then
                        If myWLAN.Dot1x Then
                            ' Each later item adds a leading space, so without Dot1x the text
                            ' starts with a space, for example " SKC CCKM".
                            AKM = AKM & "PMKID/OKC"
                        End If
                        If myWLAN.SKC Then AKM = AKM & " SKC"
                        If myWLAN.cckm Then AKM = AKM & " CCKM"
                        ' Only the exact strings "Enabled" and "Adaptive" add FT text. FT-1x takes
                        ' precedence over FT-PSK, and either FT mode adds a second line with the
                        ' Over-DS state. Example: Dot1x, cckm, ft1x and FTOverDS all set give
                        ' "PMKID/OKC CCKM FT-1x", then a line break, then "FT Over DS: Enabled".
                        If myWLAN.FT = "Enabled" Then
                            If myWLAN.ft1x Then
                                AKM = AKM & " FT-1x"
                            Else
                                If myWLAN.ftPSK Then
                                    AKM = AKM & " FT-PSK"
                                End If
                            End If
                            If myWLAN.FTOverDS Then
                                AKM = AKM & vbLf
                                AKM = AKM & "FT Over DS: Enabled"
                            Else
                                AKM = AKM & vbLf
                                AKM = AKM & "FT Over DS: Disabled"
                            End If
                        Else
                            If myWLAN.FT = "Adaptive" Then
                                AKM = AKM & " FT-Adaptive"
                                If myWLAN.FTOverDS Then
                                    AKM = AKM & vbCrLf
                                    AKM = AKM & "FT Over DS: Enabled"
                                Else
                                    AKM = AKM & vbCrLf
                                    AKM = AKM & "FT Over DS: Disabled"
                                End If
                            End If

                        End If


                    End If
                    If AKM <> "" Then
                        qs &= "Key Caching: " & AKM & vbCrLf
                    End If

                    ' TKIP Holdoff is listed whenever either TKIP flag is set, whether or not WPA
                    ' or WPA2 itself is enabled.
                    If myWLAN.WPA2TKIP Or myWLAN.WPATKIP Then
                        qs &= "TKIP Holdoff: " & myWLAN.TKIPHoldoff & vbCrLf
                    End If
                    If myWLAN.EapPassthrough Then
                        qs = qs & "EAP Pasthrough Enabled" & vbCrLf
                    End If
                    If myWLAN.LocalEAP <> "Disabled" Then
                        qs = qs & "Local EAP Enabled" & vbCrLf
                    End If
                    ' "Open/None" is chosen only when none of the checks above added text. The
                    ' Wifi Direct line below is appended after this test, so an open WLAN can show
                    ' both "Open/None" and a Wifi Direct line.
                    If qs = "" Then
                        qs = "Open/None" & vbCrLf
                    End If
                    If myWLAN.WiFiDirect <> "" Then
                        qs &= "Wifi Direct:" & myWLAN.WiFiDirect & vbCrLf
                    End If
                    If myWLAN.MFPClient <> "" Then
                        ' aav becomes the "MFP" cell; "Disabled" replaces it only when both MFP
                        ' strings are empty and PMF is off.
                        aav = "MFP Client:" & myWLAN.MFPClient & vbCrLf
                    End If
                    If myWLAN.MFPInfra <> "" Then
                        aav &= "MFP Infra:" & myWLAN.MFPInfra & vbCrLf
                    End If
                    If myWLAN.PMF Then
                        aav &= "PMF  Enabled:" & myWLAN.MFPInfra & vbCrLf
                        If myWLAN.pmf1x Then
                            aav &= "PMF-1X" & myWLAN.MFPInfra & vbCrLf
                        End If
                        If myWLAN.pmfpsk Then
                            aav &= "PMF-PSK" & myWLAN.MFPInfra & vbCrLf
                        End If
                    End If
                    If aav = "" Then aav = "Disabled"
                    ' authentication becomes the "L3 Policies" cell. Each item ends with a line
                    ' break except the sleeping-client text, which is always last.
                    If myWLAN.DHCPReq Then
                        authentication = "DHCP Required" & vbCrLf
                    End If
                    If myWLAN.WebAuth Then
                        authentication &= "WebAuth Required" & vbCrLf
                    End If
                    If myWLAN.WebPasstrhough Then
                        authentication &= "WebAuth Passthrough " & vbCrLf
                    End If
                    If myWLAN.WebauthDHCPExclusion Then
                        authentication &= "WebAuth DHCP Exclusion Enabled " & vbCrLf
                    End If
                    If myWLAN.SleepingClient Then
                        authentication &= "Sleeping Client Enabled"
                        If myWLAN.SleepingTimer <> "" Then
                            authentication &= ", Timer:" & myWLAN.SleepingTimer
                        End If
                    End If
                    ' "None" is used when DHCP, WebAuth and sleeping-client flags are all off.
                    If authentication = "" Then
                        authentication = "None"
                    End If
                    ' Any non-zero timeout, including a negative one, shows the timer. Example:
                    ' timeout 300 with threshold 0 gives only "Timer: 300"; a threshold above 0
                    ' adds a second line.
                    If myWLAN.UserIdleTimeout <> 0 Then
                        uit = "Timer: " & myWLAN.UserIdleTimeout & vbCrLf
                        If myWLAN.UserIdleThreshold > 0 Then
                            uit &= "Threshold:  " & myWLAN.UserIdleThreshold
                        End If
                    Else
                        uit = "Disabled"
                    End If
                    ' The IPv4 line is always written, even when ACLIPv4 is empty; the IPv6 line
                    ' appears only when an IPv6 ACL is set.
                    usipv4 = "IPv4: " & myWLAN.ACLIPv4 & vbCrLf
                    If myWLAN.ACLIPv6 <> "" Then
                        usipv4 = usipv4 & "IPv6: " & myWLAN.ACLIPv6 & vbCrLf
                    End If


                    ' The mDNS and AVC cells show "Disabled/NA" when the feature flag is off. When
                    ' it is on, the profile name is appended only if one is set.
                    If myWLAN.mDNS Then
                        usmdns = "Enabled"
                        If myWLAN.mDNSProfile <> "" Then
                            usmdns = usmdns & "Profile: " & myWLAN.mDNSProfile
                        End If
                    Else
                        usmdns = "Disabled/NA"
                    End If
                    If myWLAN.AVC Then
                        usavc = "Enabled"
                        If myWLAN.AVCProfile <> "" Then
                            usavc = usavc & "Profile: " & myWLAN.AVCProfile
                        End If
                    Else
                        usavc = "Disabled/NA"
                    End If
                    ' The "Local Profiling" cell lists the DHCP and HTTP methods in that order,
                    ' each followed by a space, for example "Enabled, Methods: DHCP HTTP ". The ",
                    ' Methods: " part is omitted when neither method is set.
                    If myWLAN.LocalProfilingClient Then
                        WirelessCassoc = "Enabled"
                        If myWLAN.LocalProfilingDHCP Or myWLAN.LocalProfilingHTTP Then
                            WirelessCassoc &= ", Methods: "
                            If myWLAN.LocalProfilingDHCP Then WirelessCassoc &= "DHCP "
                            If myWLAN.LocalProfilingHTTP Then WirelessCassoc &= "HTTP "
                        End If
                    Else
                        WirelessCassoc = "Disabled/NA"
                    End If
                    ' The "Radius Profiling" cell uses the same layout as the local profiling cell
                    ' above.
                    If myWLAN.ProfilingClient Then
                        WirelessCAuth = "Enabled"
                        If myWLAN.ProfilingDHCP Or myWLAN.ProfilingHTTP Then
                            WirelessCAuth &= ", Methods: "
                            If myWLAN.ProfilingDHCP Then WirelessCAuth &= "DHCP "
                            If myWLAN.ProfilingHTTP Then WirelessCAuth &= "HTTP "
                        End If
                    Else
                        WirelessCAuth = "Disabled/NA"
                    End If
                    ' RADIUS NAC wins when both NAC flags are set, so only one NAC type is ever
                    ' shown.
                    If myWLAN.radiusNAC Then
                        nac = "Radius NAC"
                    Else
                        If myWLAN.snmpNAC Then
                            nac = "SNMP NAC"
                        Else
                            nac = "Disabled"
                        End If
                    End If
                    ' Each limit is listed only when it is above 0; "Disabled/NA" is used when
                    ' neither limit is positive.
                    If myWLAN.MaxClientsRadio > 0 Then
                        mc = "Radio Max: " & myWLAN.MaxClientsRadio & vbCrLf
                    End If
                    If myWLAN.MaxClientsWlan > 0 Then
                        mc &= "Wlan Max: " & myWLAN.MaxClientsWlan & vbCrLf
                    End If
                    If mc = "" Then mc = "Disabled/NA"
                    ' The SSID rate-limit block appears when any of the six tested values is
                    ' non-zero, and it then prints all four up/down pairs, zeros included. The two
                    ' plain burst data values are printed but are not part of the test.
                    If (myWLAN.SSIDAverageDataDown <> 0 Or myWLAN.SSIDAverageDataUp <> 0 Or myWLAN.SSIDAverageRTDataDown <> 0 _
                            Or myWLAN.SSIDAverageRTDataUp <> 0 Or myWLAN.SSIDBurstRTDataDown <> 0 _
                            Or myWLAN.SSIDBurstRTDataUp <> 0) Then
                        usmaxradiodatarates = "Avg UP:" & myWLAN.SSIDAverageDataUp & " Down:" & myWLAN.SSIDAverageDataDown & vbCrLf
                        usmaxradiodatarates = usmaxradiodatarates & "RT UP:" & myWLAN.SSIDAverageRTDataUp & " Down:" & myWLAN.SSIDAverageRTDataDown & vbCrLf
                        usmaxradiodatarates = usmaxradiodatarates & "Burst DR UP:" & myWLAN.SSIDBurstDataUp & " Down:" & myWLAN.SSIDBurstDataDown & vbCrLf
                        usmaxradiodatarates = usmaxradiodatarates & "Burst RT UP:" & myWLAN.SSIDBurstRTDataUp & " Down:" & myWLAN.SSIDBurstRTDataDown & vbCrLf
                    Else
                        usmaxradiodatarates = "Disabled/NA"
                    End If
                    ' The per-client rate-limit cell follows the same rule and layout as the SSID
                    ' block above, using the Client fields.
                    If (myWLAN.ClientAverageDataDown <> 0 Or myWLAN.ClientAverageDataUp <> 0 Or myWLAN.ClientAverageRTDataDown <> 0 _
                            Or myWLAN.ClientAverageRTDataUp <> 0 Or myWLAN.ClientBurstRTDataDown <> 0 _
                            Or myWLAN.ClientBurstRTDataUp <> 0) Then
                        usmaxrtdatarates = "Avg UP:" & myWLAN.ClientAverageDataUp & " Down:" & myWLAN.ClientAverageDataDown & vbCrLf
                        usmaxrtdatarates = usmaxrtdatarates & "RT UP:" & myWLAN.ClientAverageRTDataUp & " Down:" & myWLAN.ClientAverageRTDataDown & vbCrLf
                        usmaxrtdatarates = usmaxrtdatarates & "Burst DR UP:" & myWLAN.ClientBurstDataUp & " Down:" & myWLAN.ClientBurstDataDown & vbCrLf
                        usmaxrtdatarates = usmaxrtdatarates & "Burst RT UP:" & myWLAN.ClientBurstRTDataUp & " Down:" & myWLAN.ClientBurstRTDataDown & vbCrLf
                    Else
                        usmaxrtdatarates = "Disabled/NA"
                    End If
                    ' When scandefer is empty the cell stays blank rather than showing a disabled
                    ' text. The timer is added on a second line only when it is above 0.
                    If myWLAN.scandefer <> "" Then
                        myscandefer = "Priority: " & myWLAN.scandefer
                        If myWLAN.scandefertime > 0 Then
                            myscandefer = myscandefer & vbLf & "Timer: " & myWLAN.scandefertime
                        End If
                    End If
                    ' storeforward becomes the "Flex Policies" cell, one line per enabled Flex
                    ' option, or "None" when no option is set.
                    If myWLAN.FlexLS Then
                        storeforward = "Flex Local Switching Enabled" & vbCrLf
                    End If
                    If myWLAN.FlexLearnIPAddress Then
                        storeforward = storeforward & "Flex Learn IP address Enabled" & vbCrLf
                    End If
                    If myWLAN.FlexCentralAssoc Then
                        storeforward = storeforward & "Flex Central Association Enabled" & vbCrLf
                    End If
                    If myWLAN.FlexCentralAuth Then
                        storeforward = storeforward & "Flex Local Authentication Enabled" & vbCrLf
                    End If

                    If myWLAN.FlexCentralNAT Then
                        storeforward = storeforward & "Flex Central NAT Enabled" & vbCrLf
                    End If
                    If myWLAN.FlexDNSOverride Then
                        storeforward = storeforward & "Flex DNS Override Enabled" & vbCrLf
                    End If
                    If myWLAN.FlexCentralDHCP Then
                        storeforward = storeforward & "Flex Central DHCP Enabled" & vbCrLf
                    End If
                    If myWLAN.FlexCentralVlanCS Then
                        storeforward = storeforward & "Flex Vlan based Central Switching Enabled" & vbCrLf
                    End If

                    If myWLAN.FlexPPOEPass Then
                        storeforward = storeforward & "Flex PPPoE Passthrough Enabled" & vbCrLf
                    End If
                    If myWLAN.FlexLSSourceGuard Then
                        storeforward = storeforward & "Flex Loca Switch IP Source Guard Enabled" & vbCrLf
                    End If
                    If storeforward = "" Then
                        storeforward = "None"
                    End If




                    ' The argument order here defines the column contents: for example, position
                    ' 10 is qs under "L2 Policies", 15 is WirelessCAuth under "Radius Profiling",
                    ' and 35 is aav under "MFP".
                    gridInfo.Rows.Add(controllers(index).Name, myWLAN.id, myWLAN.profile, myWLAN.ssid, ToEnableDisable(myWLAN.status), myWLAN.InterfaceName, myWLAN.MulticastInterface, ToEnableDisable(myWLAN.Beacon), myWLAN.RadioPolicy, qs, authentication, storeforward, ToEnableDisable(myWLAN.AAAOverride), _
                                    myWLAN.ExclusionTimer, WirelessCAuth, WirelessCassoc, nac, mc, myWLAN.SessionTimeout, uit, ToEnableDisable(myWLAN.CHD), usipv4, usmdns, usavc, myWLAN.QoS, usmaxradiodatarates, usmaxrtdatarates, _
                                     myWLAN.WiredProtocol, myscandefer, myWLAN.WMM, myWLAN.MulticastStream, ToEnableDisable(myWLAN.AironetExtensions), ToEnableDisable(myWLAN.LoadBalancing), ToEnableDisable(myWLAN.BandSelect), aav, _
                                       ToEnableDisable(myWLAN.StaticIPTunneling), _
                                    myWLAN.PMIPv6MobilityType, myWLAN.NasID, myWLAN.ActiveClients, myWLAN.MuMimo, myWLAN.TunnelProfile, myWLAN.ATFPolicy, myWLAN.LyncState, myWLAN.AudioQoSPolicy, myWLAN.VideoQoSPolicy, myWLAN.AppShareQoSPolicy, myWLAN.FileTxQoSPolicy)
                    If controllers(index).Name = Me.Name And rslttlbr < 0 Then
                        rslttlbr = gridInfo.Rows.Count - 1
                    End If
                End If
            Next

        End If
    End Sub
    ''' <summary>
    ''' Rebuilds gridInfo as the WLAN table. index selects one controller, or every controller when
    ''' it is -2. name picks the row to select and scroll to.
    ''' </summary>
    Private Sub ShowWlans(ByVal name, ByVal index)
        ' Wait and StopWait bracket the whole rebuild.
        Wait()
        ClearInfoGrid()
        gridInfo.ColumnHeadersVisible = True
        ' Right-clicks on the grid open mnuWLAN while this view is shown.
        gridInfo.ContextMenuStrip = mnuWLAN

        ' Creates columns 0 to 46 with unique names. Wrap mode is turned on so the multi-line
        ' summary cells from AddNewWLANRow keep their line breaks.
        For L = 1 To 47
            gridInfo.Columns.Add("colgridInfodata" & L, "")
            gridInfo.Columns(L - 1).DefaultCellStyle.WrapMode = DataGridViewTriState.True
        Next
        lblInfo.Text = "WLANs"
        gridInfo.Columns(0).HeaderText = "Controller"
        gridInfo.Columns(1).HeaderText = "WLAN ID"
        gridInfo.Columns(2).HeaderText = "Profile"
        gridInfo.Columns(3).HeaderText = "SSID"
        gridInfo.Columns(4).HeaderText = "Status"
        gridInfo.Columns(5).HeaderText = "Interface"
        gridInfo.Columns(6).HeaderText = "Multicast Interface"
        gridInfo.Columns(7).HeaderText = "Beacon"
        gridInfo.Columns(8).HeaderText = "Radio Policy"
        gridInfo.Columns(9).HeaderText = "L2 Policies"
        gridInfo.Columns(10).HeaderText = "L3 Policies"
        gridInfo.Columns(11).HeaderText = "Flex Policies"
        gridInfo.Columns(12).HeaderText = "AAA Override"
        gridInfo.Columns(13).HeaderText = "Exclusion"
        gridInfo.Columns(14).HeaderText = "Radius Profiling"
        gridInfo.Columns(15).HeaderText = "Local Profiling"
        gridInfo.Columns(16).HeaderText = "NAC"
        gridInfo.Columns(17).HeaderText = "Max Clients"
        gridInfo.Columns(18).HeaderText = "Session Timeout"
        gridInfo.Columns(19).HeaderText = "User Idle Timeout"
        gridInfo.Columns(20).HeaderText = "CHD"
        gridInfo.Columns(21).HeaderText = "ACLs"
        gridInfo.Columns(22).HeaderText = "mDNS"
        gridInfo.Columns(23).HeaderText = "AVC"
        gridInfo.Columns(24).HeaderText = "QOS"
        gridInfo.Columns(25).HeaderText = "SSID Rate Limiting"
        gridInfo.Columns(26).HeaderText = "Client Rate Limiting"
        gridInfo.Columns(27).HeaderText = "Wired Tagging"
        gridInfo.Columns(28).HeaderText = "Scan Defer"
        gridInfo.Columns(29).HeaderText = "WMM"
        gridInfo.Columns(30).HeaderText = "Multicast Streaming"
        gridInfo.Columns(31).HeaderText = "Aironet Extensions"
        gridInfo.Columns(32).HeaderText = "Load Balancing"
        gridInfo.Columns(33).HeaderText = "Band Select"
        gridInfo.Columns(34).HeaderText = "MFP"
        gridInfo.Columns(35).HeaderText = "Static Tunneling"
        gridInfo.Columns(36).HeaderText = "PMIPv6"
        gridInfo.Columns(37).HeaderText = "NAS ID"
        gridInfo.Columns(38).HeaderText = "Active Clients"
        gridInfo.Columns(39).HeaderText = "Mu-Mimo"
        gridInfo.Columns(40).HeaderText = "Tunnel Profile"
        gridInfo.Columns(41).HeaderText = "ATF Policy"
        gridInfo.Columns(42).HeaderText = "Lync State"
        gridInfo.Columns(43).HeaderText = "Audio QoS Policy"
        gridInfo.Columns(44).HeaderText = "Video QoS Policy"
        gridInfo.Columns(45).HeaderText = "App-Share QoS Policy"
        gridInfo.Columns(46).HeaderText = "File Transfer QoS Policy"


        Dim rslttlbr As Integer = -1

        ' Only a positive index or -2 adds rows; 0, -1 or any other negative value leaves the grid
        ' with headers and no rows.
        If index > 0 Then
            AddNewWLANRow(index)
        ElseIf index = -2 Then ' all controllers
            For Each mycontroller As controller In controllers
                AddNewWLANRow(mycontroller.index)
            Next
        End If
        ' Selects the first row whose Controller cell equals name. If no row matches, nothing is
        ' selected or scrolled.
        For r As Integer = 0 To gridInfo.Rows.Count - 1
            If CStr(gridInfo.Rows(r).Cells(0).Value) = name Then
                rslttlbr = r
                Exit For
            End If
        Next
        ' Rows are resized to fit the wrapped text before scrolling, so FirstDisplayedCell is set
        ' against the final row heights.
        gridInfo.AutoResizeRows()
        If rslttlbr > -1 Then
            gridInfo.CurrentCell = gridInfo.Rows(rslttlbr).Cells(0)
            gridInfo.FirstDisplayedCell = gridInfo.CurrentCell
            gridInfo.PerformLayout()
        End If
        ShowInfoTab1(gridInfo)
        StopWait()
    End Sub
    ''' <summary>
    ''' Shows the WLANs of ngcontrollers(index) as raw field values, one row per WLAN, with a label
    ''' row on top instead of column headers.
    ''' </summary>
    Private Sub ShowNGWlans(ByVal index As Integer)
        ClearInfoGrid()

        ' All 73 columns get the same name and an empty header, because the labels are written as
        ' the first data row below.
        For L = 1 To 73
            gridInfo.Columns.Add("colgridInfodata", "")
            gridInfo.Columns(L - 1).DefaultCellStyle.WrapMode = DataGridViewTriState.True
        Next
        lblInfo.Text = "WLANs"

        ' Exactly 73 labels, one per column, in the same order as the values added for each WLAN
        ' below; changing one list needs the same change in the other.
        gridInfo.Rows.Add("Controller Name", "WLAN ID", "Profile", "SSID", "Status", "Beacon", "Max Clients WLAN", "MAX Client AP", _
                          "Max Client AP Radio", "AAA Override", "Radius NAC", "Active Clients", "Exclusion Timer", "Session Timeout", "CHD", "WebAuth DHCP Exclusion", "Interface Name", "Intergace Status", "Multicast Interface", _
                          "ACL IPv4", "ACL IPv6", "DHCP Server", "DHCP Required", "Optioin 82", "Option82 Format", "Option82 ASCII", "Option82 Rid", "QosService Input Name", "Qos Service Output Name", _
                          "Qos Output State", "Qos Client Input Name", "Qos Client Output Name", "WMM", "WiFi Direct", "Scan Defer", "Scan Defer Time", "Multicast Stream", "Aironet Extensions", _
                          "Mode7920", "Wired Protocol", "Peer to Peer Block", "Radio Policy", "DTIM 80211a", "DTIM 80211b", "Local EAP", "MAC Filter", "Accounting List", "Dot1x List", "Dot11 Authentication", _
                          "Static WEP", "Dynamic WEP", "WPA", "WPA2", "WPA Dot1x", "PSK", "CCKM", "FT Support", "Web Auth", "Auto Anchor", "StickyAnchor", "MFP Infra", "MFP Client", "TKIP Handoff", "Call Snooping", _
                          "PassiveClient", "Non Cisco WGB", "Band Select", "Load Balancing", "IP Source Guard", "Roaming Neighbor List", "Roaming Pred. List", "Roaming Dual Band", "AVC")
        ' Only this label row is styled bold in Arial 8, which sets it apart from the data rows
        ' that follow it at row 1 and beyond.
        gridInfo.Rows(gridInfo.Rows.Count - 1).DefaultCellStyle.Font = New Drawing.Font("Arial", 8, FontStyle.Bold)

        For Each myWLAN As ngwc_mem_struct.ngWlan In ngcontrollers(index).WLANs

            ' Fields are added unformatted, so booleans and numbers appear as their default text
            ' rather than through ToEnableDisable or the summary strings used in AddNewWLANRow.
            gridInfo.Rows.Add(ngcontrollers(index).Name, myWLAN.id, myWLAN.profile, myWLAN.ssid, myWLAN.status, myWLAN.Beacon, myWLAN.MaxClientsWlan, myWLAN.MaxClientsAP, _
                              myWLAN.MaxClientsAPRadio, myWLAN.AAAOverride, myWLAN.radiusNAC, myWLAN.ActiveClients, myWLAN.ExclusionTimer, myWLAN.SessionTimeout, myWLAN.CHD, myWLAN.WebauthDHCPExclusion, myWLAN.InterfaceName, myWLAN.InterfaceStatus, myWLAN.MulticastInterface, _
                           myWLAN.ACLIPv4, myWLAN.ACLIPv6, myWLAN.DHCPServer, myWLAN.DHCPReq, myWLAN.DHCPOption82, myWLAN.DHCPOption82Format, myWLAN.DHCPOption82Ascii, myWLAN.DHCPOption82Rid, myWLAN.QoSServiceInputName, myWLAN.QoSServiceOutputName, _
                           myWLAN.QoSServiceOutputState, myWLAN.QoSServiceClientIputName, myWLAN.QoSServiceClientOutputName, myWLAN.WMM, myWLAN.WiFiDirect, myWLAN.scandefer, myWLAN.scandefertime, myWLAN.MulticastStream, myWLAN.AironetExtensions, _
                           myWLAN.Mode7920, myWLAN.WiredProtocol, myWLAN.Peer2PeerBlock, myWLAN.RadioPolicy, myWLAN.DTIM80211a, myWLAN.DTIM80211b, myWLAN.LocalEAP, myWLAN.MACFilter, myWLAN.AccountingList, myWLAN.Dot1xList, myWLAN.dot11Auth, _
                           myWLAN.StaticWep, myWLAN.DynamicWep, myWLAN.WPA, myWLAN.WPA2, myWLAN.WPADot1x, myWLAN.PSK, myWLAN.CCKM, myWLAN.FTSupport, myWLAN.WebAuth, myWLAN.AutoAnchor, myWLAN.StickyAnchoring, myWLAN.MFPInfra, myWLAN.MFPClient, myWLAN.TKIPHoldoff, myWLAN.CallSnooping, _
                           myWLAN.Passiveclient, myWLAN.NonCiscoWGB, myWLAN.BandSelect, myWLAN.LoadBalancing, myWLAN.IPSourceGuard, myWLAN.AssistedRoamingNeighborList, myWLAN.AssistedRoamingPredictionList, myWLAN.AssistedRoamingDualBandSupport, myWLAN.AVC)

        Next

        ' Unlike ShowWlans, this path makes no Wait/StopWait calls and sets no context menu or row
        ' selection before showing the grid.
        ShowInfoTab1(gridInfo)
    End Sub

End Class
