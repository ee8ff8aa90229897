Partial Module parsefile

    ''' <summary>
    ''' Parses the WLAN section one line at a time, starting on the line after its header, into the
    ''' WLANs of the controller added last: WLANs (type 0) and guest LANs (type 1, id + 512); a
    ''' remote LAN block is handed to GetRlans. Each line is "label..... value", matched on its
    ''' first 24 characters. Returns 0 on the ACL section header, 2 when "System Inventory" comes
    ''' first, -1 at end of file or on an exception.
    ''' </summary>
    Public Function GetWlans() As Integer
        Dim addwlan As New wlan
        Dim wlc As controller
        ' Which block the repeated lines belong to: the cipher lines follow WPA (1) or WPA2 (2),
        ' the DHCP/HTTP lines follow Radius (1) or Local (2) profiling, the rate lines follow the
        ' per-SSID (1) or per-client (2) header.
        Dim wpaIE, profiling, rates As Integer
        Dim r() As String
        Dim i As Integer
        Try
            wlc = MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count)
            Do
                Select Case Left(text_line, 24)
                    Case "ACL Configuration", "CPU ACL Configuration"
                        If addwlan.id <> 0 Then wlc.WLANs.Add(addwlan)
                        ' WLAN ids (type 0 only, remote LANs reuse them) and profile names point
                        ' at the entry's position in WLANs.
                        For i = 0 To wlc.WLANs.Count - 1
                            If wlc.WLANs(i).type = 0 Then wlc.WLANsDictionary(wlc.WLANs(i).id) = i
                            wlc.WLANsProfileNames(wlc.WLANs(i).profile) = i
                        Next
                        CurrentSection = text_line
                        Return 0
                    Case "WLAN Identifier.........", "Guest LAN Identifier....", "Remote LAN Identifier..."
                        If addwlan.id <> 0 Then wlc.WLANs.Add(addwlan)
                        addwlan = New wlan
                        wpaIE = 0
                        profiling = 0
                        rates = 0
                        If Left(text_line, 1) = "R" Then
                            ' GetRlans stores the remote LANs itself and stops on the next
                            ' identifier or section header, which is then read here.
                            i = GetRlans()
                            If i <> 0 Then Return i
                            Continue Do
                        ElseIf Left(text_line, 1) = "G" Then
                            addwlan.type = 1
                            addwlan.id = Val(WlanValue()) + 512
                            wlc.GuestLANs = True
                        Else
                            addwlan.id = Val(WlanValue())
                        End If
                    Case "Profile Name............"
                        addwlan.profile = WlanValue()
                    Case "Network Name (SSID)....."
                        addwlan.ssid = WlanValue()
                    Case "Status.................."
                        addwlan.status = WlanFlag()
                    Case "MAC Filtering..........."
                        addwlan.MACFilter = WlanFlag()
                    Case "Broadcast SSID.........."
                        addwlan.Beacon = WlanFlag()
                    Case "AAA Policy Override....."
                        addwlan.AAAOverride = WlanFlag()
                        If addwlan.AAAOverride Then wlc.AAAOverride = True
                    Case "    Radius Profiling ..."
                        addwlan.ProfilingClient = WlanFlag()
                        profiling = 1
                    Case "    Local Profiling ...."
                        addwlan.LocalProfilingClient = WlanFlag()
                        profiling = 2
                    Case "     DHCP .............."
                        If profiling = 1 Then
                            addwlan.ProfilingDHCP = WlanFlag()
                        Else
                            addwlan.LocalProfilingDHCP = WlanFlag()
                        End If
                    Case "     HTTP .............."
                        If profiling = 1 Then
                            addwlan.ProfilingHTTP = WlanFlag()
                        Else
                            addwlan.LocalProfilingHTTP = WlanFlag()
                        End If
                    Case "  Radius-NAC State......"
                        addwlan.radiusNAC = WlanFlag()
                    Case "  SNMP-NAC State........"
                        addwlan.snmpNAC = WlanFlag()
                    Case "Maximum number of Associ"
                        addwlan.MaxClientsWlan = Val(WlanValue())
                    Case "Maximum Clients Allowed "
                        addwlan.MaxClientsRadio = Val(WlanValue())
                    Case "Number of Active Clients"
                        addwlan.ActiveClients = Val(WlanValue())
                    Case "Exclusionlist Timeout..."
                        addwlan.ExclusionTimer = Val(WlanValue())
                    Case "Session Timeout........."
                        addwlan.SessionTimeout = Val(WlanValue())
                    Case "User Idle Timeout......."
                        addwlan.UserIdleTimeout = Val(WlanValue())
                    Case "User Idle Threshold....."
                        addwlan.UserIdleThreshold = Val(WlanValue())
                    Case "NAS-identifier.........."
                        addwlan.NasID = WlanValue()
                    Case "CHD per WLAN............"
                        addwlan.CHD = WlanFlag()
                    Case "Webauth DHCP exclusion.."
                        addwlan.WebauthDHCPExclusion = WlanFlag()
                    Case "Interface..............."
                        addwlan.InterfaceName = WlanValue()
                    Case "Multicast Interface....."
                        addwlan.MulticastInterface = WlanValue()
                    Case "Ingress Interface......."
                        addwlan.IngressInterface = WlanValue()
                    Case "WLAN IPv4 ACL..........."
                        addwlan.ACLIPv4 = WlanValue()
                    Case "WLAN IPv6 ACL..........."
                        addwlan.ACLIPv6 = WlanValue()
                    Case "mDNS Status............."
                        addwlan.mDNS = WlanFlag()
                    Case "mDNS Profile Name......."
                        addwlan.mDNSProfile = WlanValue()
                    Case "DHCP Server............."
                        addwlan.DHCPServer = WlanValue()
                    Case "DHCP Address Assignment "
                        addwlan.DHCPReq = WlanFlag()
                    Case "Static IP client tunneli"
                        addwlan.StaticIPTunneling = WlanFlag()
                    Case "PMIPv6 Mobility Type...."
                        addwlan.PMIPv6MobilityType = WlanValue()
                    Case "Tunnel Profile.........."
                        addwlan.TunnelProfile = WlanValue()
                    Case "Quality of Service......"
                        addwlan.QoS = WlanValue()
                    Case "Per-SSID Rate Limits...."
                        rates = 1
                    Case "Per-Client Rate Limits.."
                        rates = 2
                    ' Rate lines hold the upstream and the downstream value.
                    Case "Average Data Rate......."
                        r = RateValues()
                        If rates = 1 Then
                            addwlan.SSIDAverageDataUp = r(0)
                            addwlan.SSIDAverageDataDown = r(1)
                        Else
                            addwlan.ClientAverageDataUp = r(0)
                            addwlan.ClientAverageDataDown = r(1)
                        End If
                    Case "Average Realtime Data Ra"
                        r = RateValues()
                        If rates = 1 Then
                            addwlan.SSIDAverageRTDataUp = r(0)
                            addwlan.SSIDAverageRTDataDown = r(1)
                        Else
                            addwlan.ClientAverageRTDataUp = r(0)
                            addwlan.ClientAverageRTDataDown = r(1)
                        End If
                    Case "Burst Data Rate........."
                        r = RateValues()
                        If rates = 1 Then
                            addwlan.SSIDBurstDataUp = r(0)
                            addwlan.SSIDBurstDataDown = r(1)
                        Else
                            addwlan.ClientBurstDataUp = r(0)
                            addwlan.ClientBurstDataDown = r(1)
                        End If
                    Case "Burst Realtime Data Rate"
                        r = RateValues()
                        If rates = 1 Then
                            addwlan.SSIDBurstRTDataUp = r(0)
                            addwlan.SSIDBurstRTDataDown = r(1)
                        Else
                            addwlan.ClientBurstRTDataUp = r(0)
                            addwlan.ClientBurstRTDataDown = r(1)
                        End If
                    Case "Scan Defer Priority....."
                        addwlan.scandefer = WlanValue()
                    Case "Scan Defer Time........."
                        addwlan.scandefertime = Val(WlanValue())
                    Case "WMM....................."
                        addwlan.WMM = WlanValue()
                    Case "Media Stream Multicast-d"
                        addwlan.MulticastStream = WlanFlag()
                    Case "CCX - AironetIe Support."
                        addwlan.AironetExtensions = WlanFlag()
                    Case "Dot11-Phone Mode (7920)."
                        addwlan.Mode7920 = WlanValue()
                    Case "Wired Protocol.........."
                        addwlan.WiredProtocol = WlanValue()
                    Case "Passive Client Feature.."
                        addwlan.passiveclient = WlanFlag()
                    Case "Peer-to-Peer Blocking Ac"
                        addwlan.Peer2PeerBlock = WlanValue() <> "Disabled"
                    Case "Radio Policy............"
                        addwlan.RadioPolicy = WlanValue()
                    Case "DTIM period for 802.11a "
                        addwlan.DTIM80211a = Val(WlanValue())
                    Case "DTIM period for 802.11b "
                        addwlan.DTIM80211b = Val(WlanValue())
                    Case "   Dynamic Interface...."
                        addwlan.RadiusIntfOverride = WlanFlag()
                    Case "   Interim Update......."
                        addwlan.InterimAccounting = WlanFlag()
                    Case "Local EAP Authentication"
                        addwlan.LocalEAP = WlanValue()
                    Case "   FT Support..........."
                        addwlan.FT = WlanValue()
                    Case "   Static WEP Keys......"
                        addwlan.StaticWep = WlanFlag()
                    Case "   802.1X..............."
                        addwlan.DynamicWep = WlanFlag()
                    Case "      WPA (SSN IE)......"
                        addwlan.WPA = WlanFlag()
                        wpaIE = 1
                    Case "      WPA2 (RSN IE)....."
                        addwlan.WPA2 = WlanFlag()
                        wpaIE = 2
                    Case "         TKIP Cipher...."
                        If wpaIE = 1 Then
                            addwlan.WPATKIP = WlanFlag()
                        Else
                            addwlan.WPA2TKIP = WlanFlag()
                        End If
                    Case "         AES Cipher....."
                        If wpaIE = 1 Then
                            addwlan.WPAAES = WlanFlag()
                        Else
                            addwlan.WPA2AES = WlanFlag()
                        End If
                    Case "         802.1x........."
                        addwlan.Dot1x = WlanFlag()
                    Case "         PSK............"
                        addwlan.psk = WlanFlag()
                    Case "         CCKM..........."
                        addwlan.cckm = WlanFlag()
                    Case "         FT-1X(802.11r)."
                        addwlan.ft1x = WlanFlag()
                    Case "         FT-PSK(802.11r)"
                        addwlan.ftPSK = WlanFlag()
                    Case "         PMF-1X(802.11w)"
                        addwlan.pmf1x = WlanFlag()
                    Case "         PMF-PSK(802.11w"
                        addwlan.pmfpsk = WlanFlag()
                    Case "      FT Over-The-DS mod"
                        addwlan.FTOverDS = WlanFlag()
                    Case "      GTK Randomization."
                        addwlan.GTKRandomization = WlanFlag()
                    Case "      SKC Cache Support."
                        addwlan.SKC = WlanFlag()
                    Case "      CCKM TSF Tolerance"
                        addwlan.CCKMTolerance = Val(WlanValue())
                    Case "   WAPI................."
                        addwlan.WAPI = WlanFlag()
                    Case "   Wi-Fi Direct policy c"
                        addwlan.WiFiDirect = WlanValue()
                    Case "   EAP-Passthrough......"
                        addwlan.EapPassthrough = WlanFlag()
                    Case "   Web Based Authenticat"
                        addwlan.WebAuth = WlanFlag()
                    Case "   Web-Passthrough......"
                        addwlan.WebPasstrhough = WlanFlag()
                    Case "   Pre-auth IPv4 ACL...."
                        addwlan.preauthACLv4 = WlanValue()
                    Case "   Pre-auth IPv6 ACL...."
                        addwlan.preauthACLv6 = WlanValue()
                    Case "   Auto Anchor.........."
                        addwlan.AutoAnchor = WlanFlag()
                    Case "   FlexConnect Local Swi"
                        addwlan.FlexLS = WlanFlag()
                        If addwlan.FlexLS Then wlc.FeatureFlexLS = True
                    Case "   flexconnect Central D"
                        addwlan.FlexCentralDHCP = WlanFlag()
                    Case "   flexconnect nat-pat F"
                        addwlan.FlexCentralNAT = WlanFlag()
                    Case "   flexconnect Dns Overr"
                        addwlan.FlexDNSOverride = WlanFlag()
                    Case "   flexconnect PPPoE pas"
                        addwlan.FlexPPOEPass = WlanFlag()
                    Case "   flexconnect local-swi"
                        addwlan.FlexLSSourceGuard = WlanFlag()
                    Case "   FlexConnect Vlan base"
                        addwlan.FlexCentralVlanCS = WlanFlag()
                    Case "   FlexConnect Local Aut"
                        addwlan.FlexCentralAuth = WlanFlag()
                    Case "   FlexConnect Central A"
                        addwlan.FlexCentralAssoc = WlanFlag()
                    Case "   FlexConnect Learn IP "
                        addwlan.FlexLearnIPAddress = WlanFlag()
                    Case "   Client MFP..........."
                        addwlan.MFPClient = WlanValue()
                    Case "   Infrastructure MFP pr"
                        addwlan.MFPInfra = WlanValue()
                    Case "   PMF.................."
                        addwlan.PMF = WlanFlag()
                    Case "   Tkip MIC Countermeasu"
                        addwlan.TKIPHoldoff = Val(WlanValue())
                    Case "Call Snooping..........."
                        addwlan.CallSnooping = WlanFlag()
                    Case "Band Select............."
                        addwlan.BandSelect = WlanFlag()
                    Case "Load Balancing.........."
                        addwlan.LoadBalancing = WlanFlag()
                    Case "IPv6 Support............"
                        addwlan.IPv6 = WlanFlag()
                    Case "Sleep Client............"
                        addwlan.SleepingClient = WlanFlag()
                    Case "Sleep Client Timeout...."
                        addwlan.SleepingTimer = WlanValue()
                    Case "Lync State.............."
                        addwlan.LyncState = WlanFlag()
                    Case "Audio QoS Policy........"
                        addwlan.AudioQoSPolicy = WlanValue()
                    Case "Video QoS Policy........"
                        addwlan.VideoQoSPolicy = WlanValue()
                    Case "App-Share QoS Policy...."
                        addwlan.AppShareQoSPolicy = WlanValue()
                    Case "File Transfer QoS Policy"
                        addwlan.FileTxQoSPolicy = WlanValue()
                    Case "ATF Policy.............."
                        addwlan.ATFPolicy = Val(WlanValue())
                    Case "AVC Visibilty..........."
                        addwlan.AVC = WlanFlag()
                    Case "AVC Profile Name........"
                        addwlan.AVCProfile = WlanValue()
                    Case "Flow Monitor Name......."
                        addwlan.FlowName = WlanValue()
                    Case "Neighbor List..........."
                        addwlan.Neighlist11k = WlanFlag()
                    Case "11v BSS Transition Suppo"
                        addwlan.BSSTransition11v = WlanFlag()
                    Case "Mu-Mimo................."
                        addwlan.MuMimo = WlanFlag()
                    Case "Fastlane................"
                        addwlan.FastLane = WlanFlag()
                    Case "Fabric Status..........."
                        addwlan.Fabric = WlanFlag()
                End Select

                If SectionInterrupted("WLAN") = 2 Then Return 2
                Readline()
            Loop Until EndofFile
        Catch ex As Exception
            Return SectionFailed("WLAN", ex, Reflection.MethodBase.GetCurrentMethod.Name)
        End Try
        Return SectionFailed("WLAN", Nothing, "")
    End Function

    ''' <summary>
    ''' The value of the current "label..... value" line, from the first column after the dot
    ''' leader. As in GetRlans, a line ending before column 51 and a line without a leader are
    ''' reported on the controller added last; without a leader the value is read from column 51.
    ''' </summary>
    Private Function WlanValue() As String
        Dim y As Integer = InStr(text_line, "..... ")
        If Len(text_line) < 51 Then
            MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(MsgEnum.Parser_Line_Short, "Line parsing error, too short (check config file). Text causing the problem: " & text_line))
        End If
        If y < 1 Then
            MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(MsgEnum.Parser_Line_No_Value, "Line parsing error,  value not found (check config file). Text causing the problem: " & text_line))
            y = 45
        End If
        Return Trim(Mid(text_line, y + 6))
    End Function

    ''' <summary>
    ''' True when the value of the current line starts with "E" (Enabled).
    ''' </summary>
    Private Function WlanFlag() As Boolean
        Return Left(WlanValue(), 1) = "E"
    End Function

    ''' <summary>
    ''' The upstream and downstream numbers of a rate line; a missing one is 0.
    ''' </summary>
    Private Function RateValues() As String()
        Return (WlanValue() & " 0 0").Split(separators, StringSplitOptions.RemoveEmptyEntries)
    End Function

    ''' <summary>
    ''' Skips the LDAP section (no controller member holds its servers) up to the header that follows
    ''' it. Return codes as GetRoutes.
    ''' </summary>
    Public Function GetLDAP() As Integer
        Try
            Do
                Select Case Left(text_line, 21)
                    Case "Local EAP Configurati", "FlexConnect Group Sum", "HREAP Group Summary", "Route  Info"
                        CurrentSection = text_line
                        Return 0
                End Select
                If SectionInterrupted("LDAP") = 2 Then Return 2
                Readline()
            Loop Until EndofFile
        Catch ex As Exception
            Return SectionFailed("LDAP", ex, Reflection.MethodBase.GetCurrentMethod.Name)
        End Try
        Return SectionFailed("LDAP", Nothing, "")
    End Function

    ''' <summary>
    ''' Parses the FlexConnect group details into FlexGroups of the controller added last (keyed by
    ''' name, ID its position) and into the set's Flexgroups. A "Group Name..... name" line starts a
    ''' group, "label..... value" lines set it, and a title line ("Group APs:", "WLAN VLAN
    ''' Mapping:", "WebAuth ACL Mapping:", "Local-Split ACL Mapping:", "Central DHCP:", "Policy
    ''' ACLs:", "Group Users:") starts a table whose rows run to the next blank line. Return codes
    ''' as GetRoutes; the section ends at "Route  Info".
    ''' </summary>
    Public Function GetHreap() As Integer
        Dim wlc As controller
        Dim group As FlexGroup = Nothing
        Dim table As Integer
        Dim arr() As String
        Dim dots As Integer
        Dim value As String
        Dim label As String
        Dim columns As Integer
        Dim flexap As FlexAP
        Dim vlanacl As FlexVlanACL
        Dim wlanvlan As FlexWLanVlan
        Dim webacl As FlexWebACL
        Dim splitacl As FlexLocalSplitACL
        Dim centraldhcp As FlexWlanCentralDHCP
        Dim policyacl As FlexPolicyACL
        Try
            wlc = MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count)
            Do
                If Left(text_line, 11) = "Route  Info" Then
                    CurrentSection = text_line
                    Return 0
                End If
                dots = InStr(text_line, ".. ")
                value = Trim(Mid(text_line, dots + 3))
                arr = text_line.Split(separators, StringSplitOptions.RemoveEmptyEntries)
                ' The label is the text before the dot leader; a line without one is a table
                ' title or row.
                label = ""
                If dots > 0 Then label = Trim(Left(text_line, InStr(text_line, "..") - 1))
                Select Case label
                    Case "Group Name"
                        group = New FlexGroup
                        group.name = value
                        wlc.FlexGroups.Add(group, group.name)
                        group.ID = wlc.FlexGroups.Count
                        MDIMain.CurrentConfigSet.Flexgroups.Add(group)
                    Case "Efficient AP Image Upgrade"
                        group.EfficientUpgrade = Left(value, 1) = "E"
                    Case "AP RADIUS server"
                        group.APRadiusServer = Left(value, 1) = "E"
                    Case "EAP-FAST Auth"
                        group.EAPFastAuth = Left(value, 1) = "E"
                    Case "LEAP Auth"
                        group.LEAPAuth = Left(value, 1) = "E"
                    Case "EAP-TLS Auth"
                        group.TLSAuth = Left(value, 1) = "E"
                    Case "EAP-TLS CERT Download"
                        group.TLSCertDownload = Left(value, 1) = "E"
                    Case "PEAP Auth"
                        group.PEAPAuth = Left(value, 1) = "E"
                    Case "Multicast on Overridden interface config"
                        group.MulticastInfOverride = Left(value, 1) = "E"
                    Case "DHCP Broadcast Overridden interface config"
                        group.DHCPBroadcastOverride = Left(value, 1) = "E"
                    Case "Vlan Mode"
                        group.vlanMode = Left(value, 1) = "E"
                    Case "Native Vlan"
                        group.NativeVlan = Val(value)
                    Case "Override AP Config"
                        group.OverrideAPConfig = Left(value, 1) = "E"
                    Case "Vlan :"
                        vlanacl = New FlexVlanACL
                        vlanacl.vlanID = Val(value)
                        group.VlanACLs.Add(vlanacl)
                        MDIMain.CurrentConfigSet.ShowFlexVlans = True
                    Case "Ingress ACL :"
                        group.VlanACLs(group.VlanACLs.Count - 1).IngressACL = value
                    Case "Egress ACL :"
                        group.VlanACLs(group.VlanACLs.Count - 1).EgressACL = value
                    Case ""
                        Select Case Trim(text_line)
                            Case ""
                                table = 0
                            Case "Group APs:"
                                table = 1
                            Case "WLAN VLAN Mapping:"
                                table = 2
                            Case "WebAuth ACL Mapping:"
                                table = 3
                            Case "Local-Split ACL Mapping:"
                                table = 4
                            Case "Central DHCP:"
                                table = 5
                            Case "Policy ACLs:"
                                table = 6
                            Case "Group Users:"
                                table = 7
                            Case Else
                                ' Column headings and dashes are passed over: AP rows start with a
                                ' MAC address, WLAN rows with the WLAN id.
                                If (table = 1 And InStr(arr(0), ":") > 0) Or (table >= 2 And table <= 5 And IsNumeric(arr(0))) Or (table >= 6 And Left(arr(0), 1) <> "-") Then
                                    ' Columns a row of the table needs.
                                    Select Case table
                                        Case 1
                                            columns = 3
                                        Case 2
                                            columns = 2
                                        Case 3
                                            columns = 3
                                        Case 4
                                            columns = 4
                                        Case 5
                                            columns = 5
                                        Case Else
                                            columns = 1
                                    End Select
                                    If arr.Length < columns Then
                                        wlc.messagesEnh.Add(New MessageItem(MsgEnum.Parser_Line_Short, "Line parsing error, too short (check config file). Text causing the problem: " & text_line))
                                    Else
                                        Select Case table
                                            Case 1
                                                flexap = New FlexAP
                                                flexap.mac = arr(0)
                                                flexap.name = arr(1)
                                                flexap.state = arr(2)
                                                flexap.id = FindApByName(arr(1), False)
                                                group.APs.Add(flexap)
                                                If arr(2) = "Joined" Then group.JoinedAPs = group.JoinedAPs + 1
                                                MDIMain.CurrentConfigSet.ShowFlexAPs = True
                                            Case 2
                                                wlanvlan = New FlexWLanVlan
                                                wlanvlan.wlanID = Val(arr(0))
                                                wlanvlan.vlanID = arr(1)
                                                group.WlanVlans.Add(wlanvlan)
                                                MDIMain.CurrentConfigSet.ShowFlexWLans = True
                                            Case 3
                                                webacl = New FlexWebACL
                                                webacl.wlanID = Val(arr(0))
                                                webacl.ssid = arr(1)
                                                webacl.acl = arr(2)
                                                group.WebAuthACLs.Add(webacl)
                                                MDIMain.CurrentConfigSet.ShowFlexWebauthACLs = True
                                            Case 4
                                                splitacl = New FlexLocalSplitACL
                                                splitacl.wlanID = Val(arr(0))
                                                splitacl.ssid = arr(1)
                                                splitacl.acl = arr(2)
                                                splitacl.type = arr(3)
                                                group.SplitACLs.Add(splitacl)
                                                MDIMain.CurrentConfigSet.ShowFlexLocalSplitACLs = True
                                            Case 5
                                                centraldhcp = New FlexWlanCentralDHCP
                                                centraldhcp.wlanID = Val(arr(0))
                                                centraldhcp.ssid = arr(1)
                                                centraldhcp.CentralDHCP = arr(2)
                                                centraldhcp.DNSOverride = arr(3)
                                                centraldhcp.NatPat = arr(4)
                                                ' The type column may be missing.
                                                If arr.Length > 5 Then
                                                    centraldhcp.type = arr(5)
                                                Else
                                                    centraldhcp.type = ""
                                                End If
                                                group.CentralDhcps.Add(centraldhcp)
                                                MDIMain.CurrentConfigSet.ShowFlexCentralDHCP = True
                                            Case 6
                                                policyacl = New FlexPolicyACL
                                                policyacl.acl = arr(0)
                                                group.PolicyACLs.Add(policyacl)
                                                MDIMain.CurrentConfigSet.ShowFlexPolicyAcl = True
                                            Case 7
                                                group.Usernames.Add(arr(0))
                                        End Select
                                    End If
                                End If
                        End Select
                End Select

                If SectionInterrupted("FlexConnect") = 2 Then Return 2
                Readline()
            Loop Until EndofFile
        Catch ex As Exception
            Return SectionFailed("FlexConnect", ex, Reflection.MethodBase.GetCurrentMethod.Name)
        End Try
        Return SectionFailed("FlexConnect", Nothing, "")
    End Function

    ''' <summary>
    ''' WLAN best practices per controller (WLANs of type 0) and, when the setting is on, the same
    ''' WLAN profile compared across controllers.
    ''' </summary>
    Public Sub CheckWLAN()
        Dim j, k As Integer
        Dim wlans As List(Of wlan)
        Dim radios As String
        Dim intgroup As Boolean
        Dim other As wlan
        ' Settings that at least one WLAN of the controller uses.
        Dim localprofiling, bandselect, loadbalancing, dot1x, exclusion As Boolean
        Try
            For j = 1 To MDIMain.CurrentConfigSet.controllers.Count
                Dim wlc As controller = MDIMain.CurrentConfigSet.controllers(j)
                wlans = New List(Of wlan)
                For Each w As wlan In wlc.WLANs
                    If w.type = 0 Then wlans.Add(w)
                Next
                ' Radio types of this controller's APs, for the WMM checks.
                radios = ""
                For Each ap1 As ap In MDIMain.CurrentConfigSet.aps
                    If ap1.controllerID = j Then
                        If radios <> "" Then radios = radios & " "
                        radios = radios & ap1.slot(0).RadioType & " " & ap1.slot(1).RadioType
                    End If
                Next
                If My.Settings.checkAAAOverride And wlc.AAAOverride Then wlc.messagesEnh.Add(New MessageItem(msg_general_aaaoverrideID, msg_general_aaaoverride))
                For Each w As wlan In wlans
                    With w
                        If My.Settings.checkWPAandWPA2 And .WPA And .WPA2 Then wlc.messagesEnh.Add(New MessageItem(msg_general_wpawpa2ID, msg_general_wpawpa2 & ". WLAN: " & .profile))
                        If (.WPATKIP Or .WPA2TKIP) And Not (.WPAAES Or .WPA2AES) Then wlc.messagesEnh.Add(New MessageItem(msg_general_TKIPStandaloneID, msg_general_TKIPStandalone & .profile))
                        If .WPA And .WPAAES Then wlc.messagesEnh.Add(New MessageItem(msg_general_WPAAESDID, msg_general_WPAAESD & .profile))
                        If .GTKRandomization Then wlc.messagesEnh.Add(New MessageItem(msg_general_GTKID, msg_general_GTK & .profile))
                        If wlc.FastSSID And (.radiusNAC Or .snmpNAC) Then wlc.messagesEnh.Add(New MessageItem(msg_general_NAT_FASTSSIDID, msg_general_NAT_FASTSSID & .profile))
                        If .WebAuth And (.preauthACLv4 = "" Or .preauthACLv4 = "none") Then wlc.messagesEnh.Add(New MessageItem(msg_gemeral_preauthACLv4ID, msg_general_preauthACLv4 & ". WLAN: " & .profile))
                        If .WebAuth And .IPv6 And (.preauthACLv6 = "" Or .preauthACLv6 = "none") Then wlc.messagesEnh.Add(New MessageItem(msg_general_preauthACLv6ID, msg_general_preauthACLv6 & ". WLAN: " & .profile))
                        If .WMM = "Disabled" And InStr(radios, "11ac") > 0 Then wlc.messagesEnh.Add(New MessageItem(msg_general_11acbutnowmmID, msg_general_11acbutnowmm & ". WLAN: " & .profile))
                        If .WMM = "Disabled" And InStr(radios, "11n") > 0 Then wlc.messagesEnh.Add(New MessageItem(msg_general_11nbutnowmmID, msg_general_11nbutnowmm & ". WLAN: " & .profile))
                        If .LocalEAP <> "" And .LocalEAP <> "Disabled" Then wlc.messagesEnh.Add(New MessageItem(msg_general_LocalEAPID, msg_general_LocalEAP & .profile))
                        If Not .AVC Then wlc.messagesEnh.Add(New MessageItem(msg_general_AVCID, msg_general_AVC & .profile))
                        ' A WLAN with Platinum QoS is a voice WLAN, which wants the extensions.
                        If My.Settings.checkWLANAironet And .AironetExtensions And InStr(.QoS, "Platinum") = 0 Then wlc.messagesEnh.Add(New MessageItem(msg_general_AironetExID, msg_general_AironetEx & .profile))
                        If .SleepingClient And .SessionTimeout > 0 And .UserIdleTimeout >= .SessionTimeout Then wlc.messagesEnh.Add(New MessageItem(msg_general_SleepIdletimerID, msg_general_SleepIdletimer & ". WLAN: " & .profile))
                        ' Whether the interface is an interface group.
                        intgroup = False
                        For Each g As Interfacegroup In wlc.InterfaceGroups
                            If g.name = .InterfaceName Then
                                intgroup = True
                                Exit For
                            End If
                        Next
                        If intgroup And (.MulticastInterface = "" Or .MulticastInterface = "Not Configured") Then wlc.messagesEnh.Add(New MessageItem(msg_general_IntGroupMulticastID, msg_general_IntGroupMulticast & .profile))
                        If .BSSTransition11v And (wlc.GlobalInfMFP Or .MFPInfra = "Enabled") Then wlc.messagesEnh.Add(New MessageItem(msg_general_CSCun79908ID, msg_general_CSCun79908 & " WLAN: " & .profile))
                        If MDIMain.CheckSecurity Then
                            If .InterfaceName = "management" Then wlc.messagesEnh.Add(New MessageItem(msg_security_MGMTVlanUserID, msg_security_MGMTVlanUser & .profile))
                            If .WiFiDirect <> "Not-Allow" Then wlc.messagesEnh.Add(New MessageItem(msg_security_WiFiDirectID, msg_security_WiFiDirect & .profile))
                            If .StaticWep Or .DynamicWep Then wlc.messagesEnh.Add(New MessageItem(msg_Security_WEPID, String.Format(msg_Security_WEP, .profile)))
                        End If
                        If MDIMain.CheckBYOD Then
                            If Not .radiusNAC Then wlc.messagesEnh.Add(New MessageItem(msg_BYOD_RadiusNACID, msg_BYOD_RadiusNAC & .profile))
                            If Not .MACFilter Then wlc.messagesEnh.Add(New MessageItem(msg_BYOD_MACFilterID, msg_BYOD_MACFilter & .profile))
                            If Not .AAAOverride Then wlc.messagesEnh.Add(New MessageItem(msg_BYOD_AAAOverrideID, msg_BYOD_AAAOverride & .profile))
                            If .FT <> "Enabled" And .FT <> "Adaptive" Then wlc.messagesEnh.Add(New MessageItem(msg_BYOD_11rConfiguredID, msg_BYOD_11rConfigured & .profile))
                            If .SessionTimeout = 0 Or .SessionTimeout > IIf(.Dot1x, 86400, 65535) Then wlc.messagesEnh.Add(New MessageItem(msg_BYOD_SessionTimeoutID, msg_BYOD_SessionTimeout & .profile))
                            If .InterimAccounting Then wlc.messagesEnh.Add(New MessageItem(msg_BYOD_InterimAccountingID, msg_BYOD_InterimAccounting & .profile))
                            If .UserIdleTimeout > 300 Then wlc.messagesEnh.Add(New MessageItem(msg_BYOD_UserIdleTimeoutID, msg_BYOD_UserIdleTimeout & .profile))
                            If .ExclusionTimer <> 180 Then wlc.messagesEnh.Add(New MessageItem(msg_BYOD_ClientExclusionID, msg_BYOD_ClientExclusion & .profile))
                        End If
                    End With
                Next
                ' Settings that no WLAN of the controller uses.
                If wlans.Count > 0 Then
                    localprofiling = False
                    bandselect = False
                    loadbalancing = False
                    dot1x = False
                    exclusion = False
                    For Each w As wlan In wlans
                        If w.LocalProfilingClient Then localprofiling = True
                        If w.BandSelect Then bandselect = True
                        If w.LoadBalancing Then loadbalancing = True
                        If w.Dot1x Then dot1x = True
                        If w.ExclusionTimer > 0 Then exclusion = True
                    Next
                    If Not localprofiling Then wlc.messagesEnh.Add(New MessageItem(msg_general_LocalProfilingID, msg_general_LocalProfiling))
                    If Not bandselect Then wlc.messagesEnh.Add(New MessageItem(msg_general_BandSelectID, msg_general_BandSelect))
                    If MDIMain.CheckEnterprise And Not loadbalancing Then wlc.messagesEnh.Add(New MessageItem(msg_general_LBEnterpriseID, msg_general_LBEnterprise))
                    If MDIMain.CheckSecurity And Not dot1x Then wlc.messagesEnh.Add(New MessageItem(msg_security_dot1xID, msg_security_dot1x))
                    If MDIMain.CheckSecurity And Not exclusion Then wlc.messagesEnh.Add(New MessageItem(msg_security_ExclusionID, msg_security_Exclusion))
                End If
                ' The same profile on an earlier controller: another SSID, or other settings.
                If My.Settings.checkWLANConfig Then
                    For k = 1 To j - 1
                        For Each w As wlan In wlans
                            ' The first WLAN of the same profile on controller k.
                            other = Nothing
                            For Each x As wlan In CType(MDIMain.CurrentConfigSet.controllers(k), controller).WLANs
                                If x.type = 0 And x.profile = w.profile Then
                                    other = x
                                    Exit For
                                End If
                            Next
                            If Not other Is Nothing Then
                                If other.ssid <> w.ssid Then
                                    wlc.messagesEnh.Add(New MessageItem(msg_general_profile_diffID, msg_general_profile_diff & ". WLAN: " & w.profile))
                                ElseIf other.status <> w.status Or other.RadioPolicy <> w.RadioPolicy Or other.QoS <> w.QoS Or other.WPA <> w.WPA Or other.WPA2 <> w.WPA2 Or other.WPA2AES <> w.WPA2AES Or other.WPA2TKIP <> w.WPA2TKIP Or other.Dot1x <> w.Dot1x Or other.psk <> w.psk Or other.WebAuth <> w.WebAuth Or other.MACFilter <> w.MACFilter Or other.AAAOverride <> w.AAAOverride Or other.SessionTimeout <> w.SessionTimeout Or other.ExclusionTimer <> w.ExclusionTimer Then
                                    wlc.messagesEnh.Add(New MessageItem(msg_general_wlandiffID, msg_general_wlandiff & MDIMain.CurrentConfigSet.controllers(k).Name & ", WLAN: " & w.profile))
                                End If
                            End If
                        Next
                    Next
                End If
            Next
        Catch ex As Exception
            CheckFailed(ex, Reflection.MethodBase.GetCurrentMethod.Name, "Checking WLAN Config")
        End Try
    End Sub

    ''' <summary>
    ''' RRM: the signal strength (neighbor) interval as RRM timer, hot APs, and, when the setting is
    ''' on, each controller's RRM settings against an earlier controller of the same RF group.
    ''' </summary>
    Public Sub CheckRRMConfig()
        Dim j, k As Integer
        Try
            For j = 1 To MDIMain.CurrentConfigSet.controllers.Count
                Dim wlc As controller = MDIMain.CurrentConfigSet.controllers(j)
                ' The signal strength interval of each band; 0 when absent.
                If wlc.IntervalSignal11a = 3600 Then
                    wlc.messagesEnh.Add(New MessageItem(msg_general_RRM3600id, msg_general_RRM3600))
                ElseIf wlc.IntervalSignal11a > 0 And wlc.IntervalSignal11a <> 60 Then
                    wlc.messagesEnh.Add(New MessageItem(msg_general_RRMTIMERID, msg_general_RRMTIMER & " Interval: " & wlc.IntervalSignal11a))
                End If
                If wlc.IntervalSignal11b = 3600 Then
                    wlc.messagesEnh.Add(New MessageItem(msg_general_RRM3600id, msg_general_RRM3600))
                ElseIf wlc.IntervalSignal11b > 0 And wlc.IntervalSignal11b <> 60 Then
                    wlc.messagesEnh.Add(New MessageItem(msg_general_RRMTIMERID, msg_general_RRMTIMER & " Interval: " & wlc.IntervalSignal11b))
                End If
                If My.Settings.checkRRMConfig Then
                    For k = 1 To j - 1
                        Dim o As controller = MDIMain.CurrentConfigSet.controllers(k)
                        If o.RFGroup = wlc.RFGroup Then
                            Dim n As String = o.Name & ", 11a: " & "{0} / {1}" & ", 11b: " & "{2} / {3}"
                            If o.PowerThreshold80211a <> wlc.PowerThreshold80211a Or o.PowerThreshold80211b <> wlc.PowerThreshold80211b Then wlc.messagesEnh.Add(New MessageItem(msg_general_PowerThreshodlD, msg_general_PowerThreshod & String.Format(n, o.PowerThreshold80211a, wlc.PowerThreshold80211a, o.PowerThreshold80211b, wlc.PowerThreshold80211b)))
                            If o.CoverageThreshold80211a <> wlc.CoverageThreshold80211a Or o.CoverageThreshold80211b <> wlc.CoverageThreshold80211b Then wlc.messagesEnh.Add(New MessageItem(msg_general_CoverageThresholdID, msg_general_CoverageThreshold & String.Format(n, o.CoverageThreshold80211a, wlc.CoverageThreshold80211a, o.CoverageThreshold80211b, wlc.CoverageThreshold80211b)))
                            If o.CoverageClients80211a <> wlc.CoverageClients80211a Or o.CoverageClients80211b <> wlc.CoverageClients80211b Then wlc.messagesEnh.Add(New MessageItem(msg_general_CoverageClientsID, msg_general_CoverageClients & String.Format(n, o.CoverageClients80211a, wlc.CoverageClients80211a, o.CoverageClients80211b, wlc.CoverageClients80211b)))
                            If o.ChannelSelectionMode80211a <> wlc.ChannelSelectionMode80211a Or o.ChannelSelectionMode80211b <> wlc.ChannelSelectionMode80211b Then wlc.messagesEnh.Add(New MessageItem(msg_general_ChannelModeID, msg_general_ChannelMode & String.Format(n, o.ChannelSelectionMode80211a, wlc.ChannelSelectionMode80211a, o.ChannelSelectionMode80211b, wlc.ChannelSelectionMode80211b)))
                            If o.aEdca <> wlc.aEdca Or o.bEdca <> wlc.bEdca Then wlc.messagesEnh.Add(New MessageItem(msg_general_EDCAID, msg_general_EDCA & String.Format(n, o.aEdca, wlc.aEdca, o.bEdca, wlc.bEdca)))
                            If o.Network80211a <> wlc.Network80211a Or o.Network80211b <> wlc.Network80211b Then wlc.messagesEnh.Add(New MessageItem(msg_general_NetworkStateMatchID, msg_general_NetworkStateMatch & String.Format(n, o.Network80211a, wlc.Network80211a, o.Network80211b, wlc.Network80211b)))
                            If o.maxTXPower80211a <> wlc.maxTXPower80211a Or o.maxTXPower80211b <> wlc.maxTXPower80211b Then wlc.messagesEnh.Add(New MessageItem(msg_general_MaxPowerLimitID, msg_general_MaxPowerLimit & String.Format(n, o.maxTXPower80211a, wlc.maxTXPower80211a, o.maxTXPower80211b, wlc.maxTXPower80211b)))
                            If o.minTXPower80211a <> wlc.minTXPower80211a Or o.minTXPower80211b <> wlc.minTXPower80211b Then wlc.messagesEnh.Add(New MessageItem(msg_general_MinPowerLimitID, msg_general_MinPowerLimit & String.Format(n, o.minTXPower80211a, wlc.minTXPower80211a, o.minTXPower80211b, wlc.minTXPower80211b)))
                            If o.IntervalSignal11a <> wlc.IntervalSignal11a Or o.IntervalSignal11b <> wlc.IntervalSignal11b Then wlc.messagesEnh.Add(New MessageItem(msg_general_RRMMatchid, msg_general_RRMMatch & String.Format(n, o.IntervalSignal11a, wlc.IntervalSignal11a, o.IntervalSignal11b, wlc.IntervalSignal11b)))
                        End If
                    Next
                End If
            Next
            ' A radio heard at -60 dBm or more by at least the set number of APs (CalculateSeemeAPs
            ' counts them).
            If My.Settings.chekAPHot Then
                For Each ap1 As ap In MDIMain.CurrentConfigSet.aps
                    For k = 0 To 1
                        If ap1.slot(k).SeemeHot >= My.Settings.HotApDetecting Then
                            If ap1.slot(k).Band = constants.Frequency24GHz Then
                                ap1.messagesEnh.Add(New MessageItem(msg_rf_hotAP_bID, msg_rf_hotAP_b & ap1.slot(k).SeemeHot & " APs. AP: " & ap1.name))
                            Else
                                ap1.messagesEnh.Add(New MessageItem(msg_rf_hotAP_aID, msg_rf_hotAP_a & ap1.slot(k).SeemeHot & " APs. AP: " & ap1.name))
                            End If
                        End If
                    Next
                Next
            End If
        Catch ex As Exception
            CheckFailed(ex, Reflection.MethodBase.GetCurrentMethod.Name, "Checking RRM Config")
        End Try
    End Sub

    ''' <summary>
    ''' Voice checks of the AutoRF (RRM) settings of each band, each under its audit setting.
    ''' </summary>
    Public Sub checkVoiceAutoRF()
        Dim j As Integer
        Try
            For j = 1 To MDIMain.CurrentConfigSet.controllers.Count
                With CType(MDIMain.CurrentConfigSet.controllers(j), controller)
                    ' Automatic assignment is advised against before 4.2.
                    If My.Settings.CheckPowerAssignament And Val(.Version) < 4.2 Then
                        If InStr(UCase(.PowerAssignamentMode80211a), "AUTO") > 0 Then .messagesEnh.Add(New MessageItem(msg_voice_power_autorf_aID, msg_voice_power_autorf_a))
                        If InStr(UCase(.PowerAssignamentMode80211b), "AUTO") > 0 Then .messagesEnh.Add(New MessageItem(msg_voice_power_autorf_bID, msg_voice_power_autorf_b))
                    End If
                    If My.Settings.checkChannelAssignament And Val(.Version) < 4.2 Then
                        If InStr(UCase(.ChannelSelectionMode80211a), "AUTO") > 0 Then .messagesEnh.Add(New MessageItem(msg_voice_channel_autorf_aID, msg_voice_channel_autorf_a))
                        If InStr(UCase(.ChannelSelectionMode80211b), "AUTO") > 0 Then .messagesEnh.Add(New MessageItem(msg_voice_channel_autorf_bID, msg_voice_channel_autorf_b))
                    End If
                    If My.Settings.checkCoverageThreshold Then
                        If .CoverageThreshold80211a < My.Settings.CoverageThreshold Then .messagesEnh.Add(New MessageItem(msg_voice_coverage_threshold_aID, msg_voice_coverage_threshold_a & .CoverageThreshold80211a & " is lower than " & My.Settings.CoverageThreshold))
                        If .CoverageThreshold80211b < My.Settings.CoverageThreshold Then .messagesEnh.Add(New MessageItem(msg_voice_coverage_threshold_bID, msg_voice_coverage_threshold_b & .CoverageThreshold80211b & " is lower than " & My.Settings.CoverageThreshold))
                    End If
                    If My.Settings.CheckCoverageClient Then
                        If .CoverageClients80211a < My.Settings.CoverageClients Then .messagesEnh.Add(New MessageItem(msg_voice_coverage_min_aID, msg_voice_coverage_min_a & .CoverageClients80211a & " is lower than " & My.Settings.CoverageClients))
                        If .CoverageClients80211b < My.Settings.CoverageClients Then .messagesEnh.Add(New MessageItem(msg_voice_coverage_min_bID, msg_voice_coverage_min_b & .CoverageClients80211b & " is lower than " & My.Settings.CoverageClients))
                    End If
                    ' The minimum TPC threshold is the one set in the audit settings.
                    If My.Settings.checkPowerThreshold Then
                        If .PowerThreshold80211a < My.Settings.PowerThreshold Then .messagesEnh.Add(New MessageItem(msg_voice_powerthreshold_aID, msg_voice_powerthreshold_a & .PowerThreshold80211a & " is lower than " & My.Settings.PowerThreshold))
                        If .PowerThreshold80211b < My.Settings.PowerThreshold Then .messagesEnh.Add(New MessageItem(msg_voice_powerthreshold_bID, msg_voice_powerthreshold_b & .PowerThreshold80211b & " is lower than " & My.Settings.PowerThreshold))
                    End If
                    ' The DCA interval is read in seconds; 12 hours is 43200.
                    If My.Settings.checkVoiceDCAPeriod Then
                        If .ChannelSelectionInterval80211a < 43200 Then .messagesEnh.Add(New MessageItem(msg_voice_DCAPeriodID, String.Format(msg_voice_DCAPeriod, 12) & " 802.11a: " & .ChannelSelectionInterval80211a & " seconds"))
                        If .ChannelSelectionInterval80211b < 43200 Then .messagesEnh.Add(New MessageItem(msg_voice_DCAPeriodID, String.Format(msg_voice_DCAPeriod, 12) & " 802.11b: " & .ChannelSelectionInterval80211b & " seconds"))
                    End If
                End With
            Next
        Catch ex As Exception
            CheckFailed(ex, Reflection.MethodBase.GetCurrentMethod.Name, "Checking Voice AutoRF Config")
        End Try
    End Sub

    ''' <summary>
    ''' Writes the controller information of the set, one controller a row, to filename &amp;
    ''' "-Controllers.csv".
    ''' </summary>
    Public Sub ExportControllerInfo(ByVal filename As String, ByVal delimiter As String)
        Try
            Dim outputFile As IO.StreamWriter = IO.File.CreateText(filename & "-Controllers.csv")
            outputFile.WriteLine("List of Controllers")
            outputFile.WriteLine("Name" & delimiter & "Model" & delimiter & "Serial Number" & delimiter & "Version" & delimiter & "Management IP" & delimiter & "Up Time" & delimiter & "Max APs" & delimiter & "APs" & delimiter & "Clients" & delimiter & "WLANs" & delimiter & "Mobility Group" & delimiter & "RF Group")
            outputFile.WriteLine("---")
            For Each c As controller In MDIMain.CurrentConfigSet.controllers
                outputFile.WriteLine(c.Name & delimiter & c.Model & delimiter & c.SerialNumber & delimiter & Trim(c.Version) & delimiter & c.ManagementIP & delimiter & c.UPtime & delimiter & c.maxAPs & delimiter & c.APs.Count & delimiter & c.ClientCount & delimiter & c.WLANs.Count & delimiter & c.MobilityGroup & delimiter & c.RFGroup)
            Next
            outputFile.Close()
        Catch ex As Exception
            CheckFailed(ex, Reflection.MethodBase.GetCurrentMethod.Name, "Exporting Controller Info")
        End Try
    End Sub

    ''' <summary>
    ''' What the section readers check on every line: another controller's inventory (this one is
    ''' marked incomplete and a new one added for the next lines) or a show-tech dump. Returns 2
    ''' then, 0 otherwise.
    ''' </summary>
    Private Function SectionInterrupted(ByVal section As String) As Integer
        Dim wlc As controller = MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count)
        If Left(text_line, 16) = "System Inventory" Then
            CurrentSection = "System Inventory"
            wlc.messagesEnh.Add(New MessageItem(MessageCodes.ConfigurationError, "Error: Incomplete config or section delimiter not found in " & section & " Section"))
            wlc.Incomplete = True
            MDIMain.CurrentConfigSet.controllers.Add(New controller)
            Return 2
        ElseIf text_line = "---------------Show Interface ---------------" Then
            CurrentSection = ""
            wlc.messagesEnh.Add(New MessageItem(MessageCodes.ShTechDetected, "Warning: Sh tech detected in file while parsing sh run-config"))
            Return 2
        End If
        Return 0
    End Function

    ''' <summary>
    ''' How a section reader ends on an exception, or (ex Nothing) at the end of file without its
    ''' delimiter: reported on the controller added last, -1 for the section loop.
    ''' </summary>
    Private Function SectionFailed(ByVal section As String, ByVal ex As Exception, ByVal method As String) As Integer
        If ex Is Nothing Then
            MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(MessageCodes.SectionEndNotFound, "Error: Section delimiter not found. Reached end of file in " & section & " Config"))
        Else
            ErrorBox.notify("Parsing Error", "Error on " & method, "Please send config file to parser-support@tools.example." + vbCrLf + vbCrLf + "Exception message:" + vbCrLf + ex.Message, "Line causing the problem: " + vbCrLf + text_line + vbCrLf + "---" + vbCrLf + ex.ToString)
            If MDIMain.CurrentConfigSet.controllers.Count > 0 Then
                MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(MessageCodes.ExceptionErr, "Exception catch parsing file " & method))
            End If
        End If
        Return -1
    End Function

    ''' <summary>
    ''' How a check or export reports an exception: the error window and a message on the
    ''' controller added last.
    ''' </summary>
    Private Sub CheckFailed(ByVal ex As Exception, ByVal method As String, ByVal what As String)
        ErrorBox.notify("Processing Error", "Error on " & method, "Please send config file to config-team@mail.example." & vbNewLine & vbNewLine & "Exception message:" & vbNewLine & ex.Message, what)
        If MDIMain.CurrentConfigSet.controllers.Count > 0 Then
            MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(MessageCodes.ExceptionErr, "Exception catch parsing file " & method))
        End If
    End Sub

End Module
