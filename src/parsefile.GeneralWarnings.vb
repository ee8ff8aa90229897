' Checks the controllers already parsed into MDIMain.CurrentConfigSet against best-practice and
' cross-controller consistency rules, and records each finding as a MessageItem with a numeric
' code and text. Most findings go into the controller's own messagesEnh list, and a few go to a
' peer controller or an AP. The single sub first tests the last controller in the 1-based
' collection, then runs per-device checks and pairwise comparisons for every named controller.
' After that it runs certificate, BYOD and emergency image checks for every controller. Flags on
' MDIMain switch groups of checks on or off. The sub also writes IP and name fields into RF group
' entries, so it must run after the whole set is populated.
Imports System.IO
Imports Microsoft.VisualBasic.FileIO
Imports System.Text.RegularExpressions
Imports System.Threading

Partial Module parsefile

    ''' <summary>
    ''' Takes no arguments and works on whatever configuration set MDIMain currently holds. Its only
    ''' effects are appended messages and the RF group fields it fills in near the end.
    ''' </summary>
    Sub CheckGeneralWarnings()

        'Temperature
        If MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).Temperature > 65 Then
            ' Only the controller at position controllers.Count, the last one in the 1-based
            ' collection, is tested here. A temperature strictly above 65 adds 30008 with the
            ' reading appended to the text, so a value of exactly 65 passes.
            MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(30008, "General: Controller with high temperature: " & MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).Temperature))
        End If
        ' Code Version
        If InStr("3.2. 4.0. 4.1. 4.2. 6.0. 5.0. 5.1. 5.2. 7.1 7.2. 7.3. 7.5 7.0.98 7.0.116. 7.0.220. 7.0.230 7.0.235. 7.0.240. 7.4.100.0 7.4.110.0 7.6.100.0, 8.0.100.0, 8.2.121.0, 8.2.111.0, 8.2.110.0, " &
               "8.1.131.0, 8.1.111.0, 8.1.102.0, 8.0.100.0,  8.0.120.0, 8.0.110.0 7.6.130.0 7.6.120.0 7.6.110.0, 7.6.100.0, 7.5.102.0 ", _
                 MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).Version) > 0 Then
            MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(30001, "General: Controller with non recommended code version: " & MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).Version))
        End If

        ' Visits every controller in collection order. Inside the With block, a leading dot always
        ' refers to the controller of the current pass, so each finding below lands on that
        ' controller unless another list is named explicitly.
        For Each ctrl As controller In MDIMain.CurrentConfigSet.controllers
            With ctrl
                ' A controller with an empty Name skips every check from here to the RF group
                ' lookup, including the pairwise comparison with later controllers. It still
                ' reaches the certificate, BYOD and emergency image checks after this block.
                If .Name <> "" Then
                    ' High Availability
                    If InStr(.Model, "550") > 0 Or InStr(.Model, "750") > 0 Or InStr(.Model, "850") > 0 Or InStr(.Model, "WISM2") > 0 Then
                        ' The model test is a substring match, so any model text that contains
                        ' 550, 750, 850 or WISM2 qualifies, for example one containing "5508". For
                        ' these models, any redundancy mode other than exactly "SSO ENABLED" or a
                        ' single space adds 30083.
                        If .RedundancyMode <> "SSO ENABLED" And .RedundancyMode <> " " Then
                            .messagesEnh.Add(New MessageItem(30083, "General: High Availability is a recommended redundancy solution for supported platforms"))
                        End If
                    End If
                    'AP Count
                    If .maxAPs > 0 Then
                        ' A maxAPs of zero or less skips the AP count checks entirely. An AP count
                        ' exactly equal to the limit gives 30028. Any other count at or above 90%
                        ' of the limit lands in the capacity branch. Example: with maxAPs 500 the
                        ' threshold is 450, so counts from 450 to 499 land there, and so does any
                        ' count above 500, because it fails the equality test but passes 450.
                        If .APCount = .maxAPs Then
                            '------------------------------
                            .messagesEnh.Add(New MessageItem(30028, "General: Max AP count reached on controller"))
                            '------------------------------
                        ElseIf .APCount >= (.maxAPs * 0.9) Then
                            If .APJoinPriority = True Then
                                ' The choice between 30089 and 30088 depends only on
                                ' APJoinPriority, and only one of the two is ever added for a
                                ' controller.
                                .messagesEnh.Add(New MessageItem(30089, "General: Controller with 90% or more of capacity in use and join priority enabled, monitor usage as AP disconnections may happen as configured"))
                            Else
                                .messagesEnh.Add(New MessageItem(30088, 30088))
                            End If
                        End If
                    End If
                    'AP-Groups
                    If .apgroups = True Then
                        '------------------------------
                        .messagesEnh.Add(New MessageItem(30002, "General: Controller with APs with AP-Group in use"))
                        '------------------------------
                    End If
                    ' Layer 2
                    If .LWAPPTransportMode = "Layer 2" Then
                        '------------------------------
                        .messagesEnh.Add(New MessageItem(30004, "General: Controller is currently on Layer 2 mode, this may lead to scalability problems or broadcast control issues"))
                        '------------------------------
                    End If
                    'Mulitast Mode
                    If .MulticastMode = "Mcast" Or .MulticastMode = "Multicast" Then
                        'mdns address
                        If .MulticastAddress = "224.0.0.251" Then
                            ' An exact match on the mDNS group address adds 30014 even when
                            ' multicast status is off. With status on, that same address also
                            ' starts with 224 and contains ".0.0.", so it raises 30015 and 30016
                            ' as well.
                            .messagesEnh.Add(New MessageItem(30014, "General: Multicast address is same as mDNS (224.0.0.251), this may cause problems with Apple Bonjour, iTunes"))
                        End If
                        'Multicast Address
                        If .MulticastStatus = True And Left(.MulticastAddress, 3) <> "239" Then
                            ' Only the first three characters are compared, so any address that
                            ' starts with "239" passes this check. The 239.0.0.x and 239.128.0.x
                            ' exclusions named in the text are left to the overlap test that
                            ' follows.
                            .messagesEnh.Add(New MessageItem(30015, "General: " & "Current address is " & .MulticastAddress & ", it is recommended for best practices to use a multicast address on the rage of 239.0.0.0-239.255.255.255, not including for 239.0.0. and 239.128.0.x."))
                        End If
                        'Multicast Address Overlapping
                        If .MulticastStatus And (InStr(.MulticastAddress, ".0.0.") Or InStr(.MulticastAddress, ".128.0.")) Then
                            .messagesEnh.Add(New MessageItem(30016, "General: " & "Current selected multicast address (" & .MulticastAddress & "), can generate a flood, as it overlaps with local mac address. It is strongly recommended to use one on the rage of 239.0.0.0-239.255.255.255, not including for 239.0.0.x and 239.128.0.x"))
                        End If
                        'Unicast Forwarding Mode
                    ElseIf (.MulticastMode = "Unicast" Or .MulticastMode = "Ucast") Then
                        'AP count is 50 or more, and Multicast/Broadcast in use, and Unicast mode in use for Data Fowarding
                        If (.BroadcastStatus Or .MulticastStatus) And (.APCount > 50) Then
                            ' This is reached only for the two unicast mode names. It needs
                            ' broadcast or multicast forwarding on and strictly more than 50 APs,
                            ' so a controller with exactly 50 APs does not raise 30123.
                            .messagesEnh.Add(New MessageItem(30123, "General: Multicast Unicast forwarding mode is enabled, and either multicast or broadcast is in use with more than 50 APs. Depending on network traffic characteristics, this could have large performance impact.  It is advisable to use multicast-multicast mode to prevent issues, which may have multicast routing dependencies on your infrastructure "))
                        End If
                    End If
                    'RRM Tx Power
                    If .maxTXPower80211a <> 0 And .maxTXPower80211a <> 100 And .maxTXPower80211a <> 30 Then
                        ' For each band, the maximum power counts as a configured limit unless it
                        ' is exactly 0, 100 or 30. The minimum checks treat 0, -100 and -10 the
                        ' same way. A maximum of 17, for instance, adds 30032 for that band, and
                        ' both bands can report independently.
                        .messagesEnh.Add(New MessageItem(30032, "General: RRM Max power limit  in use, 11a Band"))
                    End If
                    If .minTXPower80211a <> 0 And .minTXPower80211a <> -100 And .minTXPower80211a <> -10 Then
                        ' Uses the same three-value exclusion as the maximum check, but with the
                        ' negative defaults. Both bands share code 30031 and differ only in the
                        ' band named at the end of the text.
                        .messagesEnh.Add(New MessageItem(30031, "General: RRM Min power limit  in use, 11a Band"))
                    End If
                    If .maxTXPower80211b <> 0 And .maxTXPower80211b <> 100 And .maxTXPower80211b <> 30 Then
                        .messagesEnh.Add(New MessageItem(30032, "General: RRM Max power limit  in use, 11b Band"))
                    End If
                    If .minTXPower80211b <> 0 And .minTXPower80211b <> -100 And .minTXPower80211b <> -10 Then
                        .messagesEnh.Add(New MessageItem(30031, "General: RRM Min power limit  in use, 11b Band"))
                    End If
                    'DCA
                    If Not .Network80211ac And Not .Network80211aN And _
                    IsChannelBondinginUse(.ChannelWidth11a) Then
                        ' Fires only when 11ac and 11n are both off on the 5 GHz side and
                        ' IsChannelBondinginUse returns true for the ChannelWidth11a text. The 2.4
                        ' GHz width is not passed to the helper.
                        .messagesEnh.Add(New MessageItem(30104, "General: DCA with channel bonding in use and 11ac and/or 11n are disabled. Invalid configuration."))
                    End If
                    'MDNS
                    If .mDNS Then
                        'mDNS Snoopig
                        For Each wlanitem In .WLANs
                            ' This only runs when the controller's global mDNS flag is on. A WLAN
                            ' counts when its own mDNS flag is set and its profile is neither
                            ' "default-mdns-profile" nor "unconfigured". While global snooping is
                            ' off, each such WLAN adds its own 30109 naming the WLAN profile, so
                            ' several WLANs give several messages.
                            If wlanitem.mDNS And wlanitem.mDNSProfile <> "default-mdns-profile" And wlanitem.mDNSProfile <> "unconfigured" And Not .mDNSSnooping Then
                                .messagesEnh.Add(New MessageItem(30109, "General: mDNS profile is configured in WLAN, but global mDNS snoopig is disabled. WLAN:" & wlanitem.profile))
                            End If
                        Next
                    End If
                    'IPv6 Multicast Unicast
                    If .IPv6MulticastMode = "Unicast" And .IPv6 And (.BroadcastStatus Or .MulticastStatus) Then
                        ' Needs IPv6 enabled, the IPv6 multicast mode exactly "Unicast", and
                        ' broadcast or multicast forwarding on. Unlike the IPv4 unicast test,
                        ' there is no AP count threshold here and "Ucast" is not accepted.
                        .messagesEnh.Add(New MessageItem(30112, "General: The IPv6 Multicast/Broadcast mode is on Unicast."))
                    End If
                    'WIPS/legacy coexsistence
                    If .LegacyIDS And .AutoInmuneWIPS Then
                        ' 30110 is added only when both flags are set together. Either one on its
                        ' own is accepted silently.
                        .messagesEnh.Add(New MessageItem(30110, "General: IDS legacy and WIPs submode are enabled at the same time."))
                    End If
                    'Network globally disabled
                    If Not .Network80211ac And Not .Network80211aN And Not .Network80211a And Not .Network80211b And Not .Network80211bN And Not .Network80211g Then
                        ' Fires only when all six flags are off: three standards on the 5 GHz band
                        ' and three on the 2.4 GHz band. A single enabled standard on either band
                        ' suppresses 30108.
                        .messagesEnh.Add(New MessageItem(30108, "General: 2.4 and 5 GHz Networks are disabled."))
                    End If

                    'Aggregation Scheduler
                    If Not .AggregationSchedulerA And (.Network80211aN Or .Network80211ac) Then
                        ' The 5 GHz scheduler is judged only when 11n or 11ac is on for that band.
                        ' The 2.4 GHz scheduler below is judged only when 11n is on there. A
                        ' disabled scheduler on a band without those standards is never reported,
                        ' and both bands use code 30105.
                        .messagesEnh.Add(New MessageItem(30105, "General: Aggregation scheduler disabled. 5GHz Band"))
                    End If
                    If Not .AggregationSchedulerB And .Network80211bN Then
                        .messagesEnh.Add(New MessageItem(30105, "General: Aggregation scheduler disabled. 2.4GHz Band"))
                    End If
                    'Remove 7.0.x in general review
                    Dim strCheck() As String = Split(.Version, ".")
                    If Val(strCheck(0)) = 7 AndAlso ((Val(strCheck(1)) = 4 And Val(strCheck(2)) < 120) Or (Val(strCheck(1)) = 6 And Val(strCheck(2)) < 130)) Then
                        .messagesEnh.Add(New MessageItem(30106, "General: Upgrade your product version. Recommended 7.4.120, 7.6.130 or higher."))
                    End If
                    'DHCP Proxy
                    If Not .DHCPPRoxy Then
                        ' The global DHCPPRoxy flag also controls the interface DHCP checks
                        ' further down and is compared across controllers. Here it only adds 30111
                        ' when the flag is off.
                        .messagesEnh.Add(New MessageItem(30111, "General: It is recommended to have the DHCP proxy enabled."))
                    End If
                    'RAID status
                    If .RAID Then
                        If .oldRAIDStatus = "---" Then
                            ' The text "---" in oldRAIDStatus selects the per-drive check. Each
                            ' drive whose status is not exactly "Good" gets its own 30115 naming
                            ' drive 0 or 1, so two failing drives give two messages. The whole
                            ' block runs only when the RAID flag is set.
                            If .RAIDStatusDrive0 <> "Good" Then .messagesEnh.Add(New MessageItem(30115, String.Format("General: Drive{0} status is {1}.", "0", .RAIDStatusDrive0)))
                            If .RAIDStatusDrive1 <> "Good" Then .messagesEnh.Add(New MessageItem(30115, String.Format("General: Drive{0} status is {1}.", "1", .RAIDStatusDrive1)))
                        Else
                            If .oldRAIDStatus <> "OK" Then
                                ' Any oldRAIDStatus other than "---" is treated as an overall
                                ' status, and only the exact text "OK" passes it.
                                .messagesEnh.Add(New MessageItem(30115, "General: RAID status is not OK."))
                            End If
                        End If
                    End If
                    'Load Balancing Window
                    If .LoadBalancing And Val(.Version) < 6 Then
                        If .LoadBalancingWindow = 0 Then
                            ' Val stops reading at the second dot, so a version beginning 5.2
                            ' reads as 5.2 and qualifies, while one beginning 6.0 reads as 6 and
                            ' does not. A window of 0 gives 30041. Any value from 1 to 4, or any
                            ' negative value, gives 30040. A window of 5 or more passes.
                            .messagesEnh.Add(New MessageItem(30041, "General: Load Balancing window is zero, it is strongly suggested to use higher value"))
                        ElseIf .LoadBalancingWindow < 5 Then
                            .messagesEnh.Add(New MessageItem(30040, "General: Load Balancing window value too aggressive. Minimum recommended value is 5 or higher"))
                        End If
                    End If
                    '802.11 rates
                    For Each mcs As MCSrate In .MCSRates11a
                        If mcs.rate < &H10 And mcs.state <> "Supported" Then
                            ' &H10 is 16, so rates 0 through 15 must be in the exact state
                            ' "Supported". Each rate in that range with any other state adds its
                            ' own 30048 naming the band, rate and state, so three disabled rates
                            ' give three messages. Rates of 16 and above are never checked. The
                            ' 2.4 GHz list below follows the same rule.
                            .messagesEnh.Add(New MessageItem(30048, "General: MCS rate disabled, all rates from 0 to 15 must be set minimum, as supported, otherwise it may generate interoperability issues with some clients. 802.11a band, rate: " & mcs.rate & " State:" & mcs.state))
                        End If
                    Next
                    For Each mcs As MCSrate In .MCSRates11b
                        If mcs.rate < &H10 And mcs.state <> "Supported" Then
                            .messagesEnh.Add(New MessageItem(30048, "General: MCS rate disabled, all rates from 0 to 15 must be set minimum, as supported, otherwise it may generate interoperability issues with some clients. 802.11b band, rate: " & mcs.rate & " State:" & mcs.state))
                        End If
                    Next
                    'Broadcast 0.0.0.0
                    If (.MulticastStatus Or .BroadcastStatus) And .MulticastAddress = "0.0.0.0" Then
                        .messagesEnh.Add(New MessageItem(30049, "General: Multicast or Broadcast forwarding enabled, with null multicast address destination. You should configure a multicast address"))
                    End If

                    ' The global 2.4 GHz rate set counts as using low rates when any one of the 1,
                    ' 2, 5.5 or 11 Mbps rates is in any state other than exactly "Disabled". A
                    ' single 30057 covers all four rates.
                    If .BRate1mbps <> "Disabled" Or .BRate2mbps <> "Disabled" Or .BRate5mbps <> "Disabled" Or .BRate11mbps <> "Disabled" Then
                        ' 802.11b/g rates - check global config
                        .messagesEnh.Add(New MessageItem(30057, "General: Disabling low data rates/11b can help to optimize the channel utilization on the 2.4 band. Depending on RF coverage, or if using legacy clients, this may cause problems. Please validate before enforcing the changes, as this may have important RF dependencies. Global Configuration"))
                    End If

                    'check profiles
                    Dim issue11brates As Boolean
                    ' RF profiles get the same low-rate test one profile at a time. Entries that
                    ' are Nothing are skipped, and only profiles whose radio policy is exactly
                    ' "2.4 GHz" are scanned. The flag is reset for each such profile, so each
                    ' profile adds at most one 30057, named after it. A profile with only 11 Mbps
                    ' left enabled still counts.
                    For Each rfp As RFProfile In .RFProfiles
                        If Not IsNothing(rfp) Then
                            If rfp.radiopolicy = "2.4 GHz" Then
                                issue11brates = False
                                For Each ratetmp As rate In rfp.operationalrates24
                                    ' Speeds are compared as numbers, so 5.5 must match exactly.
                                    ' Any other speed in the operational list is ignored by this
                                    ' test whatever its state.
                                    If (ratetmp.speed = 1 Or ratetmp.speed = 2 Or ratetmp.speed = 5.5 Or ratetmp.speed = 11) And ratetmp.state <> "Disabled" Then
                                        issue11brates = True
                                    End If
                                Next
                                If issue11brates Then
                                    .messagesEnh.Add(New MessageItem(30057, "General: Disabling low data rates/11b can help to optimize the channel utilization on the 2.4 band. Depending on RF coverage, or if using legacy clients, this may cause problems. Please validate before enforcing the changes, as this may have important RF dependencies.. For RF Profile: " & rfp.name))
                                End If
                            End If
                        End If
                    Next

                    'multicast unicast mode
                    If Not MDIMain.CheckVoiceVocera And Not MDIMain.CheckVoiceSpectralink Then
                        ' Skipped entirely when either of the two voice-check flags on MDIMain is
                        ' set. Otherwise, multicast status on with a mode other than "Mcast" or
                        ' "Multicast" adds 30058. That covers the unicast names and any
                        ' unrecognised mode text alike.
                        If .MulticastStatus And .MulticastMode <> "Mcast" And .MulticastMode <> "Multicast" Then
                            'multicast unicast  mode is suboptimal transport for networks with IPv6, mDNS, etc. Multicast mode is recommended. 
                            'To use it, you also need multicast routing between WLC and Aps
                            .messagesEnh.Add(New MessageItem(30058, "General: Multicast unicast mode is suboptimal transport for networks with IPv6, mDNS, etc. Multicast mode is recommended. To use it, you also need multicast routing between WLC and Aps"))
                        End If
                    End If
                    'Controller memory check
                    Dim MinPercentage As Object = 0
                    ' A MemoryTotal of 0 or less skips the memory check. Otherwise MinPercentage
                    ' is picked by exact model text: 10 for the first five models listed, 7 for
                    ' the next two, 5 for the last two. Any other model keeps 0 and fails the
                    ' comparison below. Example: a model from the first group with 8 percent free
                    ' is under 10 and adds 30124, which reports MemoryFree and the threshold used.
                    If .MemoryTotal > 0 Then
                        Select Case .Model
                            Case "AIR-CT7510-K9", "AIR-CT8510-K9", "AIR-CT85DC-K9", "AIR-CT5520-K9", "AIR-CT8540-K9"
                                MinPercentage = 10
                            Case "AIR-CTVM-K9", "WiSM2"
                                MinPercentage = 7
                            Case "WLC-CT5508-K9", "WLC-CT2504-K9"
                                MinPercentage = 5
                        End Select

                        If (MinPercentage > 0) And (.MemoryFreePercent < MinPercentage) Then
                            .messagesEnh.Add(New MessageItem(30124, String.Format("General: Controller with low memory: {0} MB, less than {1} % available", .MemoryFree, MinPercentage)))
                        End If
                    End If
                    'Mobility Members
                    If .MobilityMembers > 15 Then
                        ' More than 15 mobility members, so 16 or more, adds 30059. Exactly 15
                        ' passes.
                        .messagesEnh.Add(New MessageItem(30059, "General: This controller has a large mobility group count. For optimization purposes, please ensure that controllers with the same mobility group name are only configured when there is a shared RF space where roaming can happen"))
                    End If
                    'radius timeout
                    If Not MDIMain.CheckBYOD Then
                        ' Each authentication server whose timeout is above 2 adds its own 30060
                        ' with identical text, so three such servers give three copies. The loop
                        ' is skipped when BYOD checks are on. In that case the BYOD block tests
                        ' these same servers for RFC3576 instead.
                        For Each radius As RadiusServer In .RadiusAuthServers
                            If radius.Timeout > 2 Then
                                .messagesEnh.Add(New MessageItem(30060, "General: Using a low radius timeout is beneficial on high usage networks, but it may have negative effect on slow networks (WAN),  slow clients or BYOD/NAC scenarios. Please validate before enforcing the changes for applicability on your network"))
                            End If
                        Next
                    End If

                    'EAP ident timeout
                    If .EAPIDRequestTimeout < 10 Then
                        ' Any EAP identity request timeout below 10 adds 30061. The BYOD block
                        ' looks at the identity request retries, not this timeout.
                        .messagesEnh.Add(New MessageItem(30061, "General: EAP identity may need to be larger if using EAP-TLS, OTP based authentication. Please validate on your specific client types before enforcing the changes"))
                    End If

                    'Dynamic Interface on same subnet as mngt
                    For Each intft As intf In .interfaces
                        ' This check targets interfaces whose primary DHCP address equals the
                        ' controller's ManagementIP text exactly. And binds tighter than Or, so
                        ' the next test reads (mode not "Disabled" And global proxy on) Or mode
                        ' "Enabled". An interface set to "Enabled" is therefore flagged even with
                        ' global proxy off, and any mode other than "Disabled" is flagged when
                        ' global proxy is on.
                        If intft.PrimaryDhcp = .ManagementIP Then
                            If intft.dhcpproxymode <> "Disabled" And .DHCPPRoxy Or intft.dhcpproxymode = "Enabled" Then
                                .messagesEnh.Add(New MessageItem(30062, "General: Interface pointing to WLC as Internal DHCP server. This feature is not intended for large scale deployments. Please check depending on your network size, it may  be recommended to use external DHCP Server Interface: " & intft.name))
                            End If
                        End If
                        ' DHCP enabled without configured DHCP address
                        If intft.dhcpproxymode <> "Disabled" And .DHCPPRoxy Then
                            If intft.PrimaryDhcp = "Unconfigured" And intft.SecondaryDhcp = "Unconfigured" And Not intft.GuestInterface Then
                                ' Proxy counts as active here only when the interface mode is not
                                ' "Disabled" and the global proxy is on. Then, both DHCP addresses
                                ' left "Unconfigured" add 30107 unless the interface is a guest
                                ' interface. Each such interface reports once.
                                .messagesEnh.Add(New MessageItem(30107, "General: DHCP enabled on the interface, but DHCP IP is not configured.. Interface:" & intft.name))
                            End If
                        End If
                    Next

                    'eapol timeout
                    If .EAPoLTimeout > 400 Then
                        ' A value above 400 adds 30064. The BYOD block tests this same
                        ' EAPoLTimeout field against 3, so with BYOD on a single value can raise
                        ' both findings.
                        .messagesEnh.Add(New MessageItem(30064, "General: EAPoL request timeout larger than 400ms. EAP key requests may benefit for faster recovery, and better behavior on bad RF, by using higher counts, lower retry timeout. Please validate on your specific client types before enforcing the changes"))
                    End If

                    'eapol retries
                    If .EAPoLRetries < 3 Then
                        ' Fewer than 3 retries, so 0 to 2, adds 30065. The BYOD block separately
                        ' flags more than 10 retries on the same field.
                        .messagesEnh.Add(New MessageItem(30065, "General: EAP request retries lower than 3. EAP requests may benefit for faster recovery, and better behavior on bad RF, by using higher counts, lower retry timeout. Please validate on your specific client types before enforcing the changes"))
                    End If

                    'Tacas OTP timeout (short)
                    For Each serv As TacacsServer In .TacacsAuthServers
                        If serv.MgTimeout < 5 Then
                            ' Each TACACS authentication server with a management timeout below 5
                            ' adds its own 30066, with the server IP appended.
                            .messagesEnh.Add(New MessageItem(30066, "General: Tacacs management timeout lower than 5 seconds. Using longer TACACS timeout is recommended for OTP systems Server IP:" & serv.ServerIP))
                        End If
                    Next

                    'rogue RSSI threshold
                    If .RogueMinRSSI <> 0 And .RogueMinRSSI < -80 Then
                        ' A value of 0 is treated as unset and skipped. Otherwise, anything below
                        ' -80 is flagged: -81 adds 30067 and -80 does not.
                        .messagesEnh.Add(New MessageItem(30067, "General: Minimum Rogue RSSI detection threshold should be set to -80 or higher, unless mandated by your security policies. Current Value: " & .RogueMinRSSI))
                    End If

                    'rogue containment
                    If .RogueAdHocContain Or .RogueClientContain Or .RogueonWireContain Or .RogueoOwnSSIDContain Then
                        ' Any one of the four auto-contain flags is enough. Only a single 30069 is
                        ' added, however many of them are set.
                        .messagesEnh.Add(New MessageItem(30069, "General: At least one Autocontain policy is enabled. Rogue contention has severe impact on client serving time, it should be avoided unless mandated by your security policies"))
                    End If

                    'FAST SSID
                    If Not .FastSSID Then
                        ' Fires when FastSSID is off. The same flag is compared across controllers
                        ' later and reported as 30078 when it differs.
                        .messagesEnh.Add(New MessageItem(30071, "General: Fast SSID enabled is recommended for networks that may have Apple IOS client devices"))
                    End If
                    'Clean Air on 
                    If Not .CleanAir11a Then
                        ' Each band whose detection flag is off adds its own 30072, so both bands
                        ' off gives two messages.
                        .messagesEnh.Add(New MessageItem(30072, "General: CleanAir detection is highly recommended if your current  AP HW types support the feature. For 802.11a band"))
                    End If
                    If Not .CleanAir11b Then
                        .messagesEnh.Add(New MessageItem(30072, "General: CleanAir detection is highly recommended if your current  AP HW types support the feature. For 802.11b band"))
                    End If

                    '-----------------------------------------------------------
                    '-----------------------------------------------------------
                    ' General checks refering to WLC as a base
                    '   Device dependant ones
                    '-----------------------------------------------------------
                    '-----------------------------------------------------------
                    ' Timezone/Time, NTP
                    ' at least 1 ntp server configured
                    Dim searchresult As Boolean = False
                    ' With NTP entries present, the first entry whose Status is exactly "In Sync"
                    ' ends the search. If none is in sync, 30076 mentions the unsynced server.
                    ' With an empty list, the TimeSync flag decides instead, and if it is off the
                    ' plain 30076 is added. Either way, at most one 30076 per controller.
                    If .NTP.Count > 0 Then
                        For Each ntpserver In .NTP
                            If ntpserver.Status = "In Sync" Then
                                searchresult = True
                                Exit For
                            End If
                        Next
                        If searchresult = False Then
                            .messagesEnh.Add(New MessageItem(30076, "General: Controller without time source,  please configure a valid NTP server. Not synched NTP server found"))
                        End If
                    Else
                        If Not .TimeSync Then
                            .messagesEnh.Add(New MessageItem(30076, "General: Controller without time source,  please configure a valid NTP server"))
                        End If
                    End If
                    'ntp polling interval with out ntp server
                    If .NTPPollingInterval > 0 And .NTP.Count = 0 Then
                        ' A polling interval above 0 with an empty NTP list adds 30119. This comes
                        ' on top of any 30076 from the time source check.
                        .messagesEnh.Add(New MessageItem(30119, "General: NTP Polling Interval is configured, but no NTP Server is configured."))
                    End If
                    '-----------------------------------------------------------
                    'Transport
                    If .Telnet Then
                        ' Telnet on always adds 30077 here. The security block adds 120006 only
                        ' when SSH is also off and CheckSecurity is set.
                        .messagesEnh.Add(New MessageItem(30077, "General: Controller with telnet enabled,  this is not advisable for security issues"))
                    End If

                    'DCA80211a Channel Width
                    If .ChannelWidth11a <> "" And .ChannelWidth11a <> "40 MHz" And .ChannelWidth11a <> "BEST" Then
                        ' An empty width skips the check. "40 MHz" and "BEST" pass only when
                        ' written exactly like that, and any other text adds 30092.
                        .messagesEnh.Add(New MessageItem(30092, "General: For enterprise environments, it is recommended to use DCA with 40 MHz channel width or Best setting, except for High Density deployment scenarios"))
                    End If
                    'check profiles
                    If .RFProfiles.Count > 0 Then
                        ' When the list has entries, each profile that is not Nothing, has radio
                        ' policy exactly "5 GHz" and has a DCABandwidth below 40 adds 30092 naming
                        ' it. An empty list adds 30094 instead. A list holding only Nothing
                        ' entries counts as non-empty and yields neither message.
                        For Each rfp As RFProfile In .RFProfiles
                            If Not IsNothing(rfp) Then
                                ' dca rfprofile
                                If rfp.radiopolicy = "5 GHz" Then
                                    If rfp.DCABandwidth < 40 Then
                                        .messagesEnh.Add(New MessageItem(30092, "General: For enterprise environments, it is recommended to use DCA with 40 MHz channel width or Best setting, except for High Density deployment scenarios. RF Profile:" & rfp.name))
                                    End If
                                End If
                            End If
                        Next
                    Else
                        .messagesEnh.Add(New MessageItem(30094, "General: RF profiles are not in use. For enterprise environments, it is best practices to enable this feature for more granular RF control"))
                    End If

                    If .ApGroupsList.Count = 0 Then
                        ' This looks only at the parsed ApGroupsList. The earlier 30002 comes from
                        ' the separate apgroups flag, so the two findings are independent of each
                        ' other.
                        .messagesEnh.Add(New MessageItem(30093, "General: AP groups are not in use. For enterprise environments,  it is best practices to enable this feature for more granular AP  settings"))
                    End If
                    'DCA 80211b Channel Selection Mode
                    If .ChannelSelectionMode80211b <> "AUTO" Then
                        ' The mode text must be exactly "AUTO". Each band is checked on its own,
                        ' and the TPC assignment checks that follow use the same exact-text rule
                        ' with code 30097.
                        .messagesEnh.Add(New MessageItem(30095, "General: DCA is not set to Auto. For general deployments it is recommended to use RRM. Band: 2.4 GHz"))
                    End If
                    'DCA 80211a Channel Selection Mode
                    If .ChannelSelectionMode80211a <> "AUTO" Then
                        .messagesEnh.Add(New MessageItem(30095, "General: DCA is not set to Auto. For general deployments it is recommended to use RRM. Band: 5 GHz"))
                    End If
                    'TPC Power Assignament Mode
                    If .PowerAssignamentMode80211a <> "AUTO" Then
                        .messagesEnh.Add(New MessageItem(30097, "General: TPC is not set to Auto. For general deployments it is recommended to use RRM. Band: 5 GHz"))
                    End If
                    If .PowerAssignamentMode80211b <> "AUTO" Then
                        .messagesEnh.Add(New MessageItem(30097, "General: TPC is not set to Auto. For general deployments it is recommended to use RRM. Band: 2.4 GHz"))
                    End If
                    ' ED_Rrm
                    If Not .CleanAirEDRRM11b Then
                        ' Each band whose ED-RRM flag is off adds its own 30098.
                        .messagesEnh.Add(New MessageItem(30098, "General: ED-RRM is not in use. It is recommended to enable for enterprise environments. Band: 2.4 GHz"))
                    End If
                    If Not .CleanAirEDRRM11a Then
                        .messagesEnh.Add(New MessageItem(30098, "General: ED-RRM is not in use. It is recommended to enable for enterprise environments. Band: 5 GHz"))
                    End If

                    ' dca load on
                    If .DCA11aCalcLoad Then
                        ' The load metric is reported when it is on, per band. The
                        ' cross-controller section also compares these two flags as 30100.
                        .messagesEnh.Add(New MessageItem(30099, "General: AP Load is not a recommended metric for Enterprise DCA. Disable to avoid possible channel flapping. Band:5 GHz"))
                    End If
                    If .DCA11bCalcLoad Then
                        .messagesEnh.Add(New MessageItem(30099, "General: AP Load is not a recommended metric for Enterprise DCA. Disable to avoid possible channel flapping. Band:2.4 GHz"))
                    End If

                    'dca allowed unii channels
                    If InStr(.DCA11aAllowedChannels, "100") = 0 And InStr(.DCA11aAllowedChannels, "104") = 0 And _
                    InStr(.DCA11aAllowedChannels, "108") = 0 And InStr(.DCA11aAllowedChannels, "112") = 0 And _
                    InStr(.DCA11aAllowedChannels, "116") = 0 And InStr(.DCA11aAllowedChannels, "132") = 0 And _
                    InStr(.DCA11aAllowedChannels, "136") = 0 And InStr(.DCA11aAllowedChannels, "140") = 0 Then
                        '----------------------------------------------
                        If .BridgeCount > 0 Then
                            ' The enclosing test holds only when none of eight channel numbers
                            ' appears as a substring of the allowed channel text: 100, 104, 108,
                            ' 112, 116, 132, 136 and 140. Channels 120, 124 and 128 are not
                            ' searched, so a list holding only those still counts as none.
                            ' Example: "36,40,44,48" contains none of the eight, giving 30101,
                            ' plus 70007 when bridge APs exist.
                            .messagesEnh.Add(New MessageItem(70007, "Mesh:  Use of UNI-II channels is necessary for some outdoor domains (p. e. ETSI)"))
                        End If
                        .messagesEnh.Add(New MessageItem(30101, "General: Detected channels on band 100-140 as not in use for DCA. If country regulations allows it, it is advisable to enable to improve channel distribution on 802.11a band"))
                    End If
                    'monitor channels
                    'monitor-channels-80211a
                    If .MonitorChannels11a <> "All channels" Then
                        ' Any text other than exactly "All channels" adds 120003 for the band,
                        ' even though this sits outside the CheckSecurity block. The 2.4 GHz
                        ' setting below is checked the same way.
                        .messagesEnh.Add(New MessageItem(120003, "Security: It is recommended to monitor all channels for rogue detection. Band:5 GHz"))
                    ElseIf .MonitorChannels11a = "" Then
                        .messagesEnh.Add(New MessageItem(10011, "Error parsing Monitor Channels on 11a, possible config file error"))
                    End If
                    'monitor-channels-80211b
                    If .MonitorChannels11b <> "All channels" Then
                        .messagesEnh.Add(New MessageItem(120003, "Security: It is recommended to monitor all channels for rogue detection. Band:2.4 GHz"))
                    ElseIf .MonitorChannels11b = "" Then
                        .messagesEnh.Add(New MessageItem(10011, "Error parsing Monitor Channels on 11b, possible config file error"))
                    End If

                    ' Control/Mobility path Bridging
                    If .LinkLocal = True Then
                        Dim showmessages As Boolean = False
                        Dim codestring() As String = .Version.Split(New Char() {"."})
                        '7.3.136.0
                        If codestring.Length = 4 Then
                            Select Case codestring(0)
                                Case "8"
                                    Select Case codestring(1)
                                        Case "2"
                                            If Int(codestring(2)) <= 170 Then showmessages = True
                                        Case "3"
                                            If Int(codestring(2)) <= 130 Then showmessages = True
                                        Case "4"
                                            showmessages = True
                                        Case "5"
                                            If Int(codestring(2)) <= 110 Then showmessages = True
                                    End Select
                            End Select
                        End If
                        If showmessages = True Then
                            .messagesEnh.Add(New MessageItem(30125, "General: Link Local bridging is enabled, and the controller is not running code with the fix CSCvf15991, this may cause traffic forwarding issues"))
                        End If
                    End If
                    '------------------------------------------------------------------------------------
                    ' Bridge arrays
                    '------------------------------------------------------------------------------------
                    If .BridgeCount > 0 Then
                        ' With bridge APs present, any security mode other than exactly "EAP" adds
                        ' 70006. The same field is compared across controllers as 70008.
                        If .BridgeSecurityMode <> "EAP" Then
                            '-------------------------------------------------------------------------------
                            .messagesEnh.Add(New MessageItem(70006, "Mesh:  it is recommended to use EAP as authentication method for mesh networks"))
                            '---------------------------------------------------------------------------------
                        End If
                        If .MeshSectors.Count > 0 Then

                            For Each sector As MeshSector In .MeshSectors
                                '-------------------------------------------------------------------------------
                                If sector.RapCount = 1 And sector.MapCount > 0 Then
                                    ' A sector with exactly one RAP and at least one MAP adds
                                    ' 70004. Each such sector adds its own message, all with
                                    ' identical text.
                                    .messagesEnh.Add(New MessageItem(70004, "Mesh: It is recommended to have more than one RAP per BGN for redundancy on sectors with multiple MAPs"))
                                End If
                            Next
                            '---------------------------------------------------------------------------------
                        End If
                    End If

                    '------------------------------------------------------------------------------------
                    ' Flex group general config
                    '------------------------------------------------------------------------------------
                    If .HReapcount > 0 Then
                        If .FlexGroups.Count = 0 Then
                            ' Flex APs present with no flex groups adds 100001, and the group loop
                            ' below then has nothing to visit.
                            .messagesEnh.Add(New MessageItem(100001, "Flex: Flex Aps detected, but no flex groups in use"))
                        End If
                        For Each gr As FlexGroup In .FlexGroups
                            ' Efficient Upgrade
                            If gr.EfficientUpgrade = False Then
                                ' Each group with efficient upgrade off adds its own 100002, named
                                ' after the group.
                                .messagesEnh.Add(New MessageItem(100002, "Flex: Efficient AP upgrade is not enabled for Flex group:" & gr.name))
                            End If

                            'Native VLAN ID-matching for all APs in a Flex-group
                            Dim nativevlan As Integer
                            ' The first AP in the group with an id above -1 sets the reference
                            ' native VLAN. Then every AP with an id above -1 is compared to it,
                            ' using the id as an index into CurrentConfigSet.aps. APs with id -1
                            ' are ignored. Mismatches go into the AP's own messagesEnh as 20033,
                            ' not the controller's. Example: VLANs 10, 10 and 20 flag only the
                            ' third AP, and the reference AP can never be flagged.
                            If gr.APs.Count > 0 Then
                                For Each ap In gr.APs
                                    If ap.id > -1 Then
                                        nativevlan = MDIMain.CurrentConfigSet.aps(ap.id).NativeVlan
                                        Exit For
                                    End If
                                Next
                                For Each ap In gr.APs
                                    ' Check all of their native vlan ids
                                    If ap.id > -1 Then
                                        If nativevlan <> MDIMain.CurrentConfigSet.aps(ap.id).NativeVlan Then
                                            MDIMain.CurrentConfigSet.aps(ap.id).messagesEnh.Add(New MessageItem(20033, "AP: Native VLAN id should be same accross the APs in Flex  group."))
                                        End If
                                    End If
                                Next
                            End If
                        Next

                    End If


                    '-----------------------------------------------------------------------
                    '-----------------------------------------------------------------------
                    '   SECURITY CHECKS BELOW- If boolean variable set in Form1
                    '-----------------------------------------------------------------------
                    '-----------------------------------------------------------------------
                    If MDIMain.CheckSecurity Then
                        ' ROGUE detection - If enabled? No means bad
                        If .RogueEntries = 0 Then
                            ' Everything up to the end of this block runs only when
                            ' MDIMain.CheckSecurity is set. A rogue entry count of exactly 0 adds
                            ' 120005.
                            .messagesEnh.Add(New MessageItem(120005, "Security: No Rogue entries found. If Rogue detection is not enabled, it is recommended for security, check current status"))
                        End If
                        'SSH/TELNET (Advanced/transport)
                        If .Telnet And Not .SSH Then
                            .messagesEnh.Add(New MessageItem(120006, "Security: SSH is disabled, telnet is enabled. it is recommended to use SSH for security reasons"))
                        End If
                        'CPU ACL
                        If .CPUACL = "" Or .CPUACL = "NOT CONFIGURED" Then
                            ' An empty CPUACL or the exact text "NOT CONFIGURED" adds 120009. Any
                            ' other text counts as a configured ACL.
                            .messagesEnh.Add(New MessageItem(120009, "Security: it is recommended to set a CPU ACL, to control the management access to the controller"))
                        End If
                        'Management Via HTTP  Highsec since 7.4, mitm
                        If .WebMode Then
                            ' HTTP access and disabled HTTPS are separate checks. A controller
                            ' with HTTP on and HTTPS off gets both 120015 and 120002.
                            .messagesEnh.Add(New MessageItem(120015, "Security: HTTP access to management is enabled, it is recommended to only allow https for security reasons"))
                        End If
                        'Management VIA HTTPS
                        If Not .SecureWeb Then
                            .messagesEnh.Add(New MessageItem(120002, "Security: HTTPS for management is disabled, it is recommended to always encrypt management connections"))
                        End If
                        'Management VIA HTTPS
                        If Not .SecureWebHigh Then
                            ' The high encryption flag is tested on its own, so 120016 can appear
                            ' even when HTTPS itself is already reported as disabled.
                            .messagesEnh.Add(New MessageItem(120016, "Security: High encryption for management is not enabled"))
                        End If

                        'cipher RC4
                        If .SecureWebRC4 Then
                            ' RC4 and SSL are two independent flags, and each adds its own code
                            ' when set.
                            .messagesEnh.Add(New MessageItem(120020, "Security: RC4 is enabled for GUI management access, for security reasons it is recommended not to use it"))
                        End If
                        'ssl version too low
                        If .SecureWebSSL2 Then
                            .messagesEnh.Add(New MessageItem(120019, "Security: SSL is enabled for GUI management access, for security reasons it is recommended not to use it"))
                        End If
                        'Mangement Over Wireless
                        If .ManagementOverWireless Then
                            .messagesEnh.Add(New MessageItem(120001, "Security: It is recommended to disable Management over wireless for security reasons"))
                        End If
                        'Management Password policy
                        If Not .StrongPasswordDefault Then
                            ' Each of the four policy flags that is off adds its own 120014, so a
                            ' controller with none set gets four messages under the same code.
                            .messagesEnh.Add(New MessageItem(120014, "Security: Management Password policy not set: Default check"))
                        End If
                        If Not .StrongPasswordCase Then
                            .messagesEnh.Add(New MessageItem(120014, "Security: Management Password policy not set: Case check"))
                        End If
                        If Not .StrongPasswordConsecutive Then
                            .messagesEnh.Add(New MessageItem(120014, "Security: Management Password policy not set: Consecutive check"))
                        End If
                        If Not .StrongPasswordUsername Then
                            .messagesEnh.Add(New MessageItem(120014, "Security: Management Password policy not set: Username check"))
                        End If
                        'Minumum password length
                        If .StrongPasswordMinLength < 8 And .StrongPasswordMinLength > 0 Then
                            ' Lengths from 1 to 7 add 120013. A length of 0 is treated as unset
                            ' and skipped, as are lengths of 8 and above.
                            .messagesEnh.Add(New MessageItem(120013, "Security: Minimum management password length should be 8 or higher"))
                        End If

                        ' Local EAP and LEAP in the same controller
                        If .FeatureLocalEAP And .FeatureLocalLeap Then
                            ' Both local EAP and local LEAP on together adds 120018. Either one
                            ' alone passes.
                            .messagesEnh.Add(New MessageItem(120018, "Security: It is not recommended to have the EAP local policy with LEAP."))
                        End If
                    End If 'end security
                    'RLDP is enabled
                    If .RLDP = "Enabled" Then
                        ' Only the exact text "Enabled" counts. Any other RLDP value passes
                        ' without a message.
                        .messagesEnh.Add(New MessageItem(30122, "General: RLDP is enabled for all AP types. This may have severe impact on voice applications, and lower performance for general data. It is advisable to use the option of monitor mode Aps if this is a security requirement, or disable it"))
                    End If

                    'Mobility general checks
                    Dim controllersno As Integer
                    Dim controllerindex As Integer
                    Dim manintf As intf
                    ' controllersno takes .index, and the loop below starts at the next position,
                    ' so each pair of controllers is compared once. Differences are recorded on
                    ' the lower-indexed controller. Example with three controllers: 1 is compared
                    ' with 2 and 3, 2 with 3, and 3 with none, so the last controller gets no
                    ' mismatch messages from this section. This relies on .index matching the
                    ' controller's place in the 1-based collection.
                    controllersno = .index
                    If .interfaces.Count > 0 Then
                        ' A controller with no interfaces skips the whole pairwise section.
                        ' manintf is its interface at ManagementInterfaceIndex and supplies the
                        ' address and mask used against every peer.
                        manintf = .interfaces(.ManagementInterfaceIndex)
                        If MDIMain.CurrentConfigSet.controllers.Count > 1 Then

                            ' Runs only when the set holds more than one controller, so a single
                            ' controller never enters the comparison loop.
                            For controllerindex = controllersno + 1 To MDIMain.CurrentConfigSet.controllers.Count
                                ' The subnet checks apply only to peers whose
                                ' ManagementInterfaceIndex is above 0. The setting comparisons
                                ' further down run for every later peer regardless of this test.
                                If MDIMain.CurrentConfigSet.controllers(controllerindex).ManagementInterfaceIndex > 0 Then
                                    ' This branch runs when IsAddressOnSameSubnet returns 0 for
                                    ' the two management addresses under this controller's mask.
                                    ' Inside it, each peer interface for which the helper returns
                                    ' 1 against this controller's management address and mask adds
                                    ' 30114. That message goes to the peer's list, not this
                                    ' controller's.
                                    If IsAddressOnSameSubnet(manintf.ipaddress, MDIMain.CurrentConfigSet.controllers(controllerindex).interfaces(MDIMain.CurrentConfigSet.controllers(controllerindex).ManagementInterfaceIndex).ipaddress, manintf.mask) = 0 Then
                                        'Check Dynamic Iface is not living on WLC management subnet
                                        For Each dynintf As intf In MDIMain.CurrentConfigSet.controllers(controllerindex).interfaces
                                            If IsAddressOnSameSubnet(manintf.ipaddress, dynintf.ipaddress, manintf.mask) = 1 Then
                                                MDIMain.CurrentConfigSet.controllers(controllerindex).messagesEnh.Add(New MessageItem(30114, String.Format("General: Controller {0} has dynamic interface on same subnet as management of controller {1}, this may lead to mobility protocol errors", .Name, MDIMain.CurrentConfigSet.controllers(controllerindex).Name)))
                                            End If
                                        Next

                                        ' if mobility multicast is on then validate that the peer wlacs are on mgt interface vlans---------
                                        If MDIMain.CurrentConfigSet.controllers(controllerindex).MobilityMulticastMode = "Enabled" Then
                                            For Each mobiitymem As mobilitymember In MDIMain.CurrentConfigSet.controllers(controllerindex).MobilityPeers

                                                ' If multicast address is set to 0.0.0.0 , means that it is not in use (a valid is required for v5, not for newer versions. 7.0.x has the option disabled)
                                                If mobiitymem.MulticastAddress <> "0.0.0.0" And (IsAddressOnSameSubnet(manintf.ipaddress, mobiitymem.ipaddress, manintf.mask) = 0) Then
                                                    .messagesEnh.Add(New MessageItem(30116, String.Format("General: Mobility Multicast enabled but the mobility peer {0} is not in the controller management subnet.", mobiitymem.ipaddress)))
                                                End If
                                            Next
                                        End If
                                    End If
                                End If

                                'Load balancing checks
                                If .LoadBalancingWindow <> MDIMain.CurrentConfigSet.controllers(controllerindex).LoadBalancingWindow Then
                                    ' Every comparison from here to the end of the peer loop is a
                                    ' plain inequality between this controller and the peer. Each
                                    ' difference adds one message to this controller's list, names
                                    ' the peer and usually shows both values. None of them depends
                                    ' on the subnet branches above.
                                    .messagesEnh.Add(New MessageItem(30042, "General: Load Balancing window not matching: " & MDIMain.CurrentConfigSet.controllers(controllerindex).Name & ". My Window:" & .LoadBalancingWindow & ", its Window :" & MDIMain.CurrentConfigSet.controllers(controllerindex).LoadBalancingWindow))
                                End If
                                'RADUIS checks
                                'RADIUS fallback test mode
                                If .RadiusFallBackTestMode <> MDIMain.CurrentConfigSet.controllers(controllerindex).RadiusFallBackTestMode Then
                                    ' All RADIUS setting mismatches share code 30043, one message
                                    ' per differing field, so two controllers that differ in three
                                    ' fields produce three messages.
                                    .messagesEnh.Add(New MessageItem(30043, "General: Radius config not matching: " & MDIMain.CurrentConfigSet.controllers(controllerindex).Name & ". My fallback test mode:" & .RadiusFallBackTestMode & ", its mode :" & MDIMain.CurrentConfigSet.controllers(controllerindex).RadiusFallBackTestMode))
                                End If
                                'radius vendor id
                                If .RadiusVendorIDCompatibility <> MDIMain.CurrentConfigSet.controllers(controllerindex).RadiusVendorIDCompatibility Then
                                    .messagesEnh.Add(New MessageItem(30043, "General: Radius config not matching: " & MDIMain.CurrentConfigSet.controllers(controllerindex).Name & ". My Vendor ID: " & .RadiusVendorIDCompatibility & ", its Vendor ID :" & MDIMain.CurrentConfigSet.controllers(controllerindex).RadiusVendorIDCompatibility))
                                End If
                                'Radius Call Station ID Case
                                If .RadiusCallStationIDCase <> MDIMain.CurrentConfigSet.controllers(controllerindex).RadiusCallStationIDCase Then
                                    .messagesEnh.Add(New MessageItem(30043, "General: Radius config not matching: " & MDIMain.CurrentConfigSet.controllers(controllerindex).Name & ". My Call Station ID Case: " & .RadiusCallStationIDCase & ", its Call Station ID Case: " & MDIMain.CurrentConfigSet.controllers(controllerindex).RadiusCallStationIDCase))
                                End If
                                'Radius Call Station ID Type
                                If .RadiusCallStationIDType <> MDIMain.CurrentConfigSet.controllers(controllerindex).RadiusCallStationIDType Then
                                    .messagesEnh.Add(New MessageItem(30043, "General: Radius config not matching: " & MDIMain.CurrentConfigSet.controllers(controllerindex).Name & ". My Call Station ID Type: " & .RadiusCallStationIDType & ", its Call Station ID Type: " & MDIMain.CurrentConfigSet.controllers(controllerindex).RadiusCallStationIDType))
                                End If
                                'Radius Auth Call Station ID Type
                                If .RadiusCallStationIDTypeAuth <> "" And MDIMain.CurrentConfigSet.controllers(controllerindex).RadiusCallStationIDTypeAuth <> "" And .RadiusCallStationIDTypeAuth <> MDIMain.CurrentConfigSet.controllers(controllerindex).RadiusCallStationIDTypeAuth Then
                                    ' The auth call station type is compared only when both sides
                                    ' have non-empty text. A controller without the setting never
                                    ' counts as a mismatch.
                                    .messagesEnh.Add(New MessageItem(30043, "General: Radius config not matching: " & MDIMain.CurrentConfigSet.controllers(controllerindex).Name & ". My Auth Call Station ID Type: " & .RadiusCallStationIDTypeAuth & ", its Auth Call Station ID Type: " & MDIMain.CurrentConfigSet.controllers(controllerindex).RadiusCallStationIDTypeAuth))
                                End If
                                'radius aggressive failover
                                If .RadiusAggressiveFailover <> MDIMain.CurrentConfigSet.controllers(controllerindex).RadiusAggressiveFailover Then
                                    .messagesEnh.Add(New MessageItem(30043, "General: Radius config not matching: " & MDIMain.CurrentConfigSet.controllers(controllerindex).Name & ". My Aggresive Failover: " & .RadiusAggressiveFailover & ", its Aggresive Failover: " & MDIMain.CurrentConfigSet.controllers(controllerindex).RadiusAggressiveFailover))
                                End If
                                'radius keywrap
                                If .RadiusKeywrap <> MDIMain.CurrentConfigSet.controllers(controllerindex).RadiusKeywrap Then
                                    .messagesEnh.Add(New MessageItem(30043, "General: Radius config not matching: " & MDIMain.CurrentConfigSet.controllers(controllerindex).Name & ". My Keywrap: " & .RadiusKeywrap & ", its Keywrap: " & MDIMain.CurrentConfigSet.controllers(controllerindex).RadiusKeywrap))
                                End If
                                'radius fallback username
                                If .RadiusFallbackUsername <> MDIMain.CurrentConfigSet.controllers(controllerindex).RadiusFallbackUsername Then
                                    .messagesEnh.Add(New MessageItem(30043, "General: Radius config not matching: " & MDIMain.CurrentConfigSet.controllers(controllerindex).Name & ". My Fallback Probe User Name: " & .RadiusFallbackUsername & ", its Fallback Probe User Name: " & MDIMain.CurrentConfigSet.controllers(controllerindex).RadiusFallbackUsername))
                                End If
                                'radius fallback interval
                                If .RadiusFallbackInterval <> MDIMain.CurrentConfigSet.controllers(controllerindex).RadiusFallbackInterval Then
                                    .messagesEnh.Add(New MessageItem(30043, "General: Radius config not matching: " & MDIMain.CurrentConfigSet.controllers(controllerindex).Name & ". My Fallback Interval: " & .RadiusFallbackInterval & ", its Fallback Interval: " & MDIMain.CurrentConfigSet.controllers(controllerindex).RadiusFallbackInterval))
                                End If
                                'Radius Mac Address Delimiter Accounting
                                If .RadiusMacDelimiterAccounting <> MDIMain.CurrentConfigSet.controllers(controllerindex).RadiusMacDelimiterAccounting Then
                                    .messagesEnh.Add(New MessageItem(30043, "General: Radius config not matching: " & MDIMain.CurrentConfigSet.controllers(controllerindex).Name & ". MAC Delimiter for Accounting: " & .RadiusMacDelimiterAccounting & ", its Delimiter : " & MDIMain.CurrentConfigSet.controllers(controllerindex).RadiusMacDelimiterAccounting))
                                End If
                                'Radius Mac Address Delimiter Authentication
                                If .RadiusMacDelimiterAuth <> MDIMain.CurrentConfigSet.controllers(controllerindex).RadiusMacDelimiterAuth Then
                                    .messagesEnh.Add(New MessageItem(30043, "General: Radius config not matching: " & MDIMain.CurrentConfigSet.controllers(controllerindex).Name & ". MAC Delimiter for Authentication: " & .RadiusMacDelimiterAuth & ", its Delimiter : " & MDIMain.CurrentConfigSet.controllers(controllerindex).RadiusMacDelimiterAuth))
                                End If

                                'rogue checks
                                'rogue -  containment 
                                If (InStr(.Version, "7.") > 0) And InStr(MDIMain.CurrentConfigSet.controllers(controllerindex).Version, "7.") Then
                                    'these features are from 6.0 - 7.1 config
                                    If .RogueAdHocContain <> MDIMain.CurrentConfigSet.controllers(controllerindex).RogueAdHocContain Then
                                        ' This rogue block runs only when both version strings
                                        ' contain "7." somewhere, as a substring and not a prefix
                                        ' test. The peer's InStr result is an integer that And
                                        ' combines with the first Boolean, so the If is false
                                        ' whenever either search returns 0. Each differing rogue
                                        ' setting adds 30068.
                                        .messagesEnh.Add(New MessageItem(30068, "General: Rogue Policy not matching: " & MDIMain.CurrentConfigSet.controllers(controllerindex).Name & ". Adhoc AutoContain: " & .RogueAdHocContain & ", its value : " & MDIMain.CurrentConfigSet.controllers(controllerindex).RogueAdHocContain))
                                    End If
                                    'rogue-rogue-ap-auto-contain
                                    If .RogueonWireContain <> MDIMain.CurrentConfigSet.controllers(controllerindex).RogueonWireContain Then
                                        .messagesEnh.Add(New MessageItem(30068, "General: Rogue Policy not matching: " & MDIMain.CurrentConfigSet.controllers(controllerindex).Name & ". Rogue AP AutoContain: " & .RogueonWireContain & ", its value : " & MDIMain.CurrentConfigSet.controllers(controllerindex).RogueonWireContain))
                                    End If
                                    'rogue-our-ssid-ap-auto-contain
                                    If .RogueoOwnSSIDContain <> MDIMain.CurrentConfigSet.controllers(controllerindex).RogueoOwnSSIDContain Then
                                        .messagesEnh.Add(New MessageItem(30068, "General: Rogue Policy not matching: " & MDIMain.CurrentConfigSet.controllers(controllerindex).Name & ".  Our SSID AutoContain: " & .RogueoOwnSSIDContain & ", its value : " & MDIMain.CurrentConfigSet.controllers(controllerindex).RogueoOwnSSIDContain))
                                    End If
                                    'rogue-valid-client-ap-auto-contain
                                    If .RogueClientContain <> MDIMain.CurrentConfigSet.controllers(controllerindex).RogueClientContain Then
                                        .messagesEnh.Add(New MessageItem(30068, "General: Rogue Policy not matching: " & MDIMain.CurrentConfigSet.controllers(controllerindex).Name & ". Valid Client AutoContain: " & .RogueClientContain & ", its value : " & MDIMain.CurrentConfigSet.controllers(controllerindex).RogueClientContain))
                                    End If
                                    'rogue timeout
                                    If .RogueTimeout <> MDIMain.CurrentConfigSet.controllers(controllerindex).RogueTimeout Then
                                        .messagesEnh.Add(New MessageItem(30068, "General: Rogue Policy not matching: " & MDIMain.CurrentConfigSet.controllers(controllerindex).Name & ". Rogue timeout: " & .RogueTimeout & ", its value : " & MDIMain.CurrentConfigSet.controllers(controllerindex).RogueTimeout))
                                    End If
                                    'rogue report interval
                                    If .RogueReportInterval <> MDIMain.CurrentConfigSet.controllers(controllerindex).RogueReportInterval Then
                                        .messagesEnh.Add(New MessageItem(30068, "General: Rogue Policy not matching: " & MDIMain.CurrentConfigSet.controllers(controllerindex).Name & ". Rogue report interval: " & .RogueReportInterval & ", its value : " & MDIMain.CurrentConfigSet.controllers(controllerindex).RogueReportInterval))
                                    End If
                                    'rogue min rssi
                                    If .RogueMinRSSI <> MDIMain.CurrentConfigSet.controllers(controllerindex).RogueMinRSSI Then
                                        .messagesEnh.Add(New MessageItem(30068, "General: Rogue Policy not matching: " & MDIMain.CurrentConfigSet.controllers(controllerindex).Name & ". Rogue Min RSSI: " & .RogueMinRSSI & ", its value : " & MDIMain.CurrentConfigSet.controllers(controllerindex).RogueMinRSSI))
                                    End If
                                    'Rogue Detection Threshold
                                    If .RogueDetectionClientThreshold <> MDIMain.CurrentConfigSet.controllers(controllerindex).RogueDetectionClientThreshold Then
                                        .messagesEnh.Add(New MessageItem(30068, "General: Rogue Policy not matching: " & MDIMain.CurrentConfigSet.controllers(controllerindex).Name & ". Rogue Detection Client Threshold: " & .RogueDetectionClientThreshold & ", its value : " & MDIMain.CurrentConfigSet.controllers(controllerindex).RogueDetectionClientThreshold))
                                    End If
                                    'Rogue Trasient Interval
                                    If .RogueDetectionTrasientInterval <> MDIMain.CurrentConfigSet.controllers(controllerindex).RogueDetectionTrasientInterval Then
                                        .messagesEnh.Add(New MessageItem(30068, "General: Rogue Policy not matching: " & MDIMain.CurrentConfigSet.controllers(controllerindex).Name & ". Rogue Detection Trasient Interval: " & .RogueDetectionTrasientInterval & ", its value : " & MDIMain.CurrentConfigSet.controllers(controllerindex).RogueDetectionTrasientInterval))
                                    End If
                                    'Rogue AdHOC Detection
                                    If .RogueAdHocDetect <> MDIMain.CurrentConfigSet.controllers(controllerindex).RogueAdHocDetect Then
                                        .messagesEnh.Add(New MessageItem(30068, "General: Rogue Policy not matching: " & MDIMain.CurrentConfigSet.controllers(controllerindex).Name & ". Rogue Adhoc Detect: " & .RogueAdHocDetect & ", its value : " & MDIMain.CurrentConfigSet.controllers(controllerindex).RogueAdHocDetect))
                                    End If
                                    'Rouge Client AAA
                                    If .RogueClientAAA <> MDIMain.CurrentConfigSet.controllers(controllerindex).RogueClientAAA Then
                                        .messagesEnh.Add(New MessageItem(30068, "General: Rogue Policy not matching: " & MDIMain.CurrentConfigSet.controllers(controllerindex).Name & ". Client AAA validation: " & .RogueClientAAA & ", its value : " & MDIMain.CurrentConfigSet.controllers(controllerindex).RogueClientAAA))
                                    End If
                                    'Rogue Detection
                                    If .RogueDetectionSecurityLevel <> "" And MDIMain.CurrentConfigSet.controllers(controllerindex).RogueDetectionSecurityLevel <> "" Then
                                        'rogue client mse validationf
                                        If .RogueClientMSE <> MDIMain.CurrentConfigSet.controllers(controllerindex).RogueClientMSE Then
                                            ' MSE validation and detection security level are
                                            ' compared only when both controllers report a
                                            ' non-empty detection security level. Otherwise both
                                            ' fields are skipped for this pair.
                                            .messagesEnh.Add(New MessageItem(30068, "General: Rogue Policy not matching: " & MDIMain.CurrentConfigSet.controllers(controllerindex).Name & ". Client MSE validation: " & .RogueClientMSE & ", its value : " & MDIMain.CurrentConfigSet.controllers(controllerindex).RogueClientMSE))
                                        End If
                                        'Rogue Detection
                                        If .RogueDetectionSecurityLevel <> MDIMain.CurrentConfigSet.controllers(controllerindex).RogueDetectionSecurityLevel Then
                                            .messagesEnh.Add(New MessageItem(30068, "General: Rogue Policy not matching: " & MDIMain.CurrentConfigSet.controllers(controllerindex).Name & ". Detection Security Level: " & .RogueDetectionSecurityLevel & ", its value : " & MDIMain.CurrentConfigSet.controllers(controllerindex).RogueDetectionSecurityLevel))
                                        End If
                                    End If
                                End If
                                'Clean air related parameters
                                'clean air 80211n band b
                                If .CleanAir11b <> MDIMain.CurrentConfigSet.controllers(controllerindex).CleanAir11b Then
                                    ' The 2.4 GHz air quality, interference reporting, ED-RRM and
                                    ' PDA settings are compared one by one. Each difference adds
                                    ' 30073 with both values.
                                    .messagesEnh.Add(New MessageItem(30073, "General: CleanAir Configuration not matching:" & MDIMain.CurrentConfigSet.controllers(controllerindex).Name & ". Clean Air state 11b: " & .CleanAir11b & ", its value : " & MDIMain.CurrentConfigSet.controllers(controllerindex).CleanAir11b))
                                End If
                                'Air quality reporting 80211n b
                                If .AirQualityReporting11b <> MDIMain.CurrentConfigSet.controllers(controllerindex).AirQualityReporting11b Then
                                    .messagesEnh.Add(New MessageItem(30073, "General: CleanAir Configuration not matching:" & MDIMain.CurrentConfigSet.controllers(controllerindex).Name & ". Air Quality Reporting 11b: " & .AirQualityReporting11b & ", its value : " & MDIMain.CurrentConfigSet.controllers(controllerindex).AirQualityReporting11b))
                                End If
                                'Air quality reporting Period 80211n b
                                If .AirQualityReportingPeriod11b <> MDIMain.CurrentConfigSet.controllers(controllerindex).AirQualityReportingPeriod11b Then
                                    .messagesEnh.Add(New MessageItem(30073, "General: CleanAir Configuration not matching:" & MDIMain.CurrentConfigSet.controllers(controllerindex).Name & ". Air Quality Reporting Period 11b: " & .AirQualityReportingPeriod11b & ", its value : " & MDIMain.CurrentConfigSet.controllers(controllerindex).AirQualityReportingPeriod11b))
                                End If
                                'Air quality alarms 802.11n
                                If .AirQualityAlarms11b <> MDIMain.CurrentConfigSet.controllers(controllerindex).AirQualityAlarms11b Then
                                    .messagesEnh.Add(New MessageItem(30073, "General: CleanAir Configuration not matching:" & MDIMain.CurrentConfigSet.controllers(controllerindex).Name & ". Air Quality Alarms 11b: " & .AirQualityAlarms11b & ", its value : " & MDIMain.CurrentConfigSet.controllers(controllerindex).AirQualityAlarms11b))
                                End If
                                'Interference device reporting 802.11b
                                If .InterferenceDeviceReporting11b <> MDIMain.CurrentConfigSet.controllers(controllerindex).InterferenceDeviceReporting11b Then
                                    .messagesEnh.Add(New MessageItem(30073, "General: CleanAir Configuration not matching:" & MDIMain.CurrentConfigSet.controllers(controllerindex).Name & ". Interference Device Reporting 11b: " & .InterferenceDeviceReporting11b & ", its value : " & MDIMain.CurrentConfigSet.controllers(controllerindex).InterferenceDeviceReporting11b))
                                End If
                                'Ed-RRm
                                If .CleanAirEDRRM11b <> MDIMain.CurrentConfigSet.controllers(controllerindex).CleanAirEDRRM11b Then
                                    .messagesEnh.Add(New MessageItem(30073, "General: CleanAir Configuration not matching:" & MDIMain.CurrentConfigSet.controllers(controllerindex).Name & ". ED-RRM 11b: " & .CleanAirEDRRM11b & ", its value : " & MDIMain.CurrentConfigSet.controllers(controllerindex).CleanAirEDRRM11b))
                                End If
                                'ED-RRM Sensitivity
                                If .CleanAirEDRRMSensitivity11b <> MDIMain.CurrentConfigSet.controllers(controllerindex).CleanAirEDRRMSensitivity11b Then
                                    .messagesEnh.Add(New MessageItem(30073, "General: CleanAir Configuration not matching:" & MDIMain.CurrentConfigSet.controllers(controllerindex).Name & ". ED-RRM Sensitivity 11b: " & .CleanAirEDRRMSensitivity11b & ", its value : " & MDIMain.CurrentConfigSet.controllers(controllerindex).CleanAirEDRRMSensitivity11b))
                                End If
                                'ED-RRM Threshold
                                If .CleanAirEDRRMThreshold11b <> MDIMain.CurrentConfigSet.controllers(controllerindex).CleanAirEDRRMThreshold11b Then
                                    .messagesEnh.Add(New MessageItem(30073, "General: CleanAir Configuration not matching:" & MDIMain.CurrentConfigSet.controllers(controllerindex).Name & ". ED-RRM Threshold 11b: " & .CleanAirEDRRMThreshold11b & ", its value : " & MDIMain.CurrentConfigSet.controllers(controllerindex).CleanAirEDRRMThreshold11b))
                                End If
                                'CleanAir PDR state
                                If .CleanAirPDAState11b <> MDIMain.CurrentConfigSet.controllers(controllerindex).CleanAirPDAState11b Then
                                    .messagesEnh.Add(New MessageItem(30073, "General: CleanAir Configuration not matching:" & MDIMain.CurrentConfigSet.controllers(controllerindex).Name & ". PDA State 11b: " & .CleanAirPDAState11b & ", its value : " & MDIMain.CurrentConfigSet.controllers(controllerindex).CleanAirPDAState11b))
                                End If
                                'PDR propagation
                                If .CleanAirPDAPropagation11b <> MDIMain.CurrentConfigSet.controllers(controllerindex).CleanAirPDAPropagation11b Then
                                    .messagesEnh.Add(New MessageItem(30073, "General: CleanAir Configuration not matching:" & MDIMain.CurrentConfigSet.controllers(controllerindex).Name & ". PDA Propagation 11b: " & .CleanAirPDAPropagation11b & ", its value : " & MDIMain.CurrentConfigSet.controllers(controllerindex).CleanAirPDAPropagation11b))
                                End If

                                'clean air 80211a band a
                                If .CleanAir11a <> MDIMain.CurrentConfigSet.controllers(controllerindex).CleanAir11a Then
                                    ' Repeats the same comparisons for the 5 GHz side, using the
                                    ' same code 30073 with "11a" in the text.
                                    .messagesEnh.Add(New MessageItem(30073, "General: CleanAir Configuration not matching:" & MDIMain.CurrentConfigSet.controllers(controllerindex).Name & ". Clean Air state 11a: " & .CleanAir11a & ", its value : " & MDIMain.CurrentConfigSet.controllers(controllerindex).CleanAir11a))
                                End If
                                'Air quality reporting 80211a
                                If .AirQualityReporting11a <> MDIMain.CurrentConfigSet.controllers(controllerindex).AirQualityReporting11a Then
                                    .messagesEnh.Add(New MessageItem(30073, "General: CleanAir Configuration not matching:" & MDIMain.CurrentConfigSet.controllers(controllerindex).Name & ". Air Quality Reporting 11a: " & .AirQualityReporting11a & ", its value : " & MDIMain.CurrentConfigSet.controllers(controllerindex).AirQualityReporting11a))
                                End If
                                'Air quality reporting Period 80211a
                                If .AirQualityReportingPeriod11a <> MDIMain.CurrentConfigSet.controllers(controllerindex).AirQualityReportingPeriod11a Then
                                    .messagesEnh.Add(New MessageItem(30073, "General: CleanAir Configuration not matching:" & MDIMain.CurrentConfigSet.controllers(controllerindex).Name & ". Air Quality Reporting Period 11a: " & .AirQualityReportingPeriod11a & ", its value : " & MDIMain.CurrentConfigSet.controllers(controllerindex).AirQualityReportingPeriod11a))
                                End If
                                'Air quality alarms 802.11n
                                If .AirQualityAlarms11a <> MDIMain.CurrentConfigSet.controllers(controllerindex).AirQualityAlarms11a Then
                                    .messagesEnh.Add(New MessageItem(30073, "General: CleanAir Configuration not matching:" & MDIMain.CurrentConfigSet.controllers(controllerindex).Name & ". Air Quality Alarms 11a: " & .AirQualityAlarms11a & ", its value : " & MDIMain.CurrentConfigSet.controllers(controllerindex).AirQualityAlarms11a))
                                End If
                                'Interference device reporting 802.11n
                                If .InterferenceDeviceReporting11a <> MDIMain.CurrentConfigSet.controllers(controllerindex).InterferenceDeviceReporting11a Then
                                    .messagesEnh.Add(New MessageItem(30073, "General: CleanAir Configuration not matching:" & MDIMain.CurrentConfigSet.controllers(controllerindex).Name & ". Interference Device Reporting 11a: " & .InterferenceDeviceReporting11a & ", its value : " & MDIMain.CurrentConfigSet.controllers(controllerindex).InterferenceDeviceReporting11a))
                                End If
                                'Ed-RRm
                                If .CleanAirEDRRM11a <> MDIMain.CurrentConfigSet.controllers(controllerindex).CleanAirEDRRM11a Then
                                    .messagesEnh.Add(New MessageItem(30073, "General: CleanAir Configuration not matching:" & MDIMain.CurrentConfigSet.controllers(controllerindex).Name & ". ED-RRM 11a: " & .CleanAirEDRRM11a & ", its value : " & MDIMain.CurrentConfigSet.controllers(controllerindex).CleanAirEDRRM11a))
                                End If
                                'ED-RRM Sensitivity
                                If .CleanAirEDRRMSensitivity11a <> MDIMain.CurrentConfigSet.controllers(controllerindex).CleanAirEDRRMSensitivity11a Then
                                    .messagesEnh.Add(New MessageItem(30073, "General: CleanAir Configuration not matching:" & MDIMain.CurrentConfigSet.controllers(controllerindex).Name & ". ED-RRM Sensitivity 11a: " & .CleanAirEDRRMSensitivity11a & ", its value : " & MDIMain.CurrentConfigSet.controllers(controllerindex).CleanAirEDRRMSensitivity11a))
                                End If
                                'ED-RRM Threshold
                                If .CleanAirEDRRMThreshold11a <> MDIMain.CurrentConfigSet.controllers(controllerindex).CleanAirEDRRMThreshold11a Then
                                    .messagesEnh.Add(New MessageItem(30073, "General: CleanAir Configuration not matching:" & MDIMain.CurrentConfigSet.controllers(controllerindex).Name & ". ED-RRM Threshold 11a: " & .CleanAirEDRRMThreshold11a & ", its value : " & MDIMain.CurrentConfigSet.controllers(controllerindex).CleanAirEDRRMThreshold11a))
                                End If
                                'CleanAir PDR state
                                If .CleanAirPDAState11a <> MDIMain.CurrentConfigSet.controllers(controllerindex).CleanAirPDAState11a Then
                                    .messagesEnh.Add(New MessageItem(30073, "General: CleanAir Configuration not matching:" & MDIMain.CurrentConfigSet.controllers(controllerindex).Name & ". PDA State 11a: " & .CleanAirPDAState11a & ", its value : " & MDIMain.CurrentConfigSet.controllers(controllerindex).CleanAirPDAState11a))
                                End If
                                'PDR propagation
                                If .CleanAirPDAPropagation11a <> MDIMain.CurrentConfigSet.controllers(controllerindex).CleanAirPDAPropagation11a Then
                                    .messagesEnh.Add(New MessageItem(30073, "General: CleanAir Configuration not matching:" & MDIMain.CurrentConfigSet.controllers(controllerindex).Name & ". PDA Propagation 11a: " & .CleanAirPDAPropagation11a & ", its value : " & MDIMain.CurrentConfigSet.controllers(controllerindex).CleanAirPDAPropagation11a))
                                End If
                                'fast ssid
                                If .FastSSID <> MDIMain.CurrentConfigSet.controllers(controllerindex).FastSSID Then
                                    ' The fast SSID, DHCP proxy, management-over-wireless and idle
                                    ' timeout mismatches each have their own code. They name only
                                    ' the peer, not the differing values.
                                    .messagesEnh.Add(New MessageItem(30078, "General: Controller with mismatched Fast SSID setting: " & MDIMain.CurrentConfigSet.controllers(controllerindex).Name))
                                End If
                                ' dhcp proxy enabled
                                If .DHCPPRoxy <> MDIMain.CurrentConfigSet.controllers(controllerindex).DHCPPRoxy Then
                                    .messagesEnh.Add(New MessageItem(30079, "General: Controller with mismatched DHCP Proxy setting: " & MDIMain.CurrentConfigSet.controllers(controllerindex).Name))
                                End If
                                'Management over wireless
                                If .ManagementOverWireless <> MDIMain.CurrentConfigSet.controllers(controllerindex).ManagementOverWireless Then
                                    .messagesEnh.Add(New MessageItem(30080, "General: Controller with mismatched Management Over Wireless setting: " & MDIMain.CurrentConfigSet.controllers(controllerindex).Name))
                                End If
                                'User Idle timer
                                If .UserIdleTimeout <> MDIMain.CurrentConfigSet.controllers(controllerindex).UserIdleTimeout Then
                                    .messagesEnh.Add(New MessageItem(30102, "General: Controller with mismatched User Idle timeout setting: " & MDIMain.CurrentConfigSet.controllers(controllerindex).Name))
                                End If
                                'DCA 2.4 Channel Selection
                                If .ChannelSelectionMode80211b <> MDIMain.CurrentConfigSet.controllers(controllerindex).ChannelSelectionMode80211b Then
                                    ' All DCA mismatches share 30100, split by band and setting.
                                    ' The allowed and monitor channel lists are compared as whole
                                    ' strings, so the same channels in a different order or
                                    ' spacing count as different.
                                    .messagesEnh.Add(New MessageItem(30100, "General: Controller with mismatching DCA setting: 2.4 GHz band Channel Selection Mode. Controller: " & MDIMain.CurrentConfigSet.controllers(controllerindex).Name))
                                End If
                                'DCA 5 Channel Selection
                                If .ChannelSelectionMode80211a <> MDIMain.CurrentConfigSet.controllers(controllerindex).ChannelSelectionMode80211a Then
                                    .messagesEnh.Add(New MessageItem(30100, "General: Controller with mismatching DCA setting: 5 GHz band Channel Selection Mode. Controller: " & MDIMain.CurrentConfigSet.controllers(controllerindex).Name))
                                End If
                                'DCA 5 Channel Selection Interval
                                If .ChannelSelectionInterval80211a <> MDIMain.CurrentConfigSet.controllers(controllerindex).ChannelSelectionInterval80211a Then
                                    .messagesEnh.Add(New MessageItem(30100, "General: Controller with mismatching DCA setting: 5 GHz band Channel Selection Interval. Controller: " & MDIMain.CurrentConfigSet.controllers(controllerindex).Name))
                                End If
                                'DCA 2.4 Channel Selection Interval
                                If .ChannelSelectionInterval80211b <> MDIMain.CurrentConfigSet.controllers(controllerindex).ChannelSelectionInterval80211b Then
                                    .messagesEnh.Add(New MessageItem(30100, "General: Controller with mismatching DCA setting: 2.4 GHz band Channel Selection Interval. Controller: " & MDIMain.CurrentConfigSet.controllers(controllerindex).Name))
                                End If
                                'DCA Channel width V7.5 and 7.6
                                If .ChannelWidth11a <> MDIMain.CurrentConfigSet.controllers(controllerindex).ChannelWidth11a Then
                                    .messagesEnh.Add(New MessageItem(30100, "General: Controller with mismatching DCA setting: 5 GHz band, Channel Width. Controller: " & MDIMain.CurrentConfigSet.controllers(controllerindex).Name))
                                End If
                                'dca metrics 802.11a-load
                                If .DCA11aCalcLoad <> MDIMain.CurrentConfigSet.controllers(controllerindex).DCA11aCalcLoad Then
                                    .messagesEnh.Add(New MessageItem(30100, "General: Controller with mismatching DCA setting: 5 GHz band, DCA Metric, Load. Controller: " & MDIMain.CurrentConfigSet.controllers(controllerindex).Name))
                                End If
                                'dca metrics 802.11a-Noise
                                If .DCA11aCalcNoise <> MDIMain.CurrentConfigSet.controllers(controllerindex).DCA11aCalcNoise Then
                                    .messagesEnh.Add(New MessageItem(30100, "General: Controller with mismatching DCA setting: 5 GHz band, DCA Metric, Noise. Controller: " & MDIMain.CurrentConfigSet.controllers(controllerindex).Name))
                                End If
                                'dca metrics 802.11a-Interference
                                If .DCA11aCalcInterference <> MDIMain.CurrentConfigSet.controllers(controllerindex).DCA11aCalcInterference Then
                                    .messagesEnh.Add(New MessageItem(30100, "General: Controller with mismatching DCA setting: 5 GHz band, DCA Metric, Interference. Controller: " & MDIMain.CurrentConfigSet.controllers(controllerindex).Name))
                                End If
                                'dca metrics 802.11a-device aware
                                If .DCA11aCalcDeviceAware <> MDIMain.CurrentConfigSet.controllers(controllerindex).DCA11aCalcDeviceAware Then
                                    .messagesEnh.Add(New MessageItem(30100, "General: Controller with mismatching DCA setting: 5 GHz band, DCA Metric, Device Aware. Controller: " & MDIMain.CurrentConfigSet.controllers(controllerindex).Name))
                                End If

                                'dca metrics 802.11b-load
                                If .DCA11bCalcLoad <> MDIMain.CurrentConfigSet.controllers(controllerindex).DCA11bCalcLoad Then
                                    .messagesEnh.Add(New MessageItem(30100, "General: Controller with mismatching DCA setting: 2.4 GHz band, DCA Metric, Load. Controller: " & MDIMain.CurrentConfigSet.controllers(controllerindex).Name))
                                End If
                                'dca metrics 802.11b-Noise
                                If .DCA11bCalcNoise <> MDIMain.CurrentConfigSet.controllers(controllerindex).DCA11bCalcNoise Then
                                    .messagesEnh.Add(New MessageItem(30100, "General: Controller with mismatching DCA setting: 2.4 GHz band, DCA Metric, Noise. Controller: " & MDIMain.CurrentConfigSet.controllers(controllerindex).Name))
                                End If
                                'dca metrics 802.11b-Interference
                                If .DCA11bCalcInterference <> MDIMain.CurrentConfigSet.controllers(controllerindex).DCA11bCalcInterference Then
                                    .messagesEnh.Add(New MessageItem(30100, "General: Controller with mismatching DCA setting: 2.4 GHz band, DCA Metric, Interference. Controller: " & MDIMain.CurrentConfigSet.controllers(controllerindex).Name))
                                End If
                                'dca metrics 802.11b-device aware
                                If .DCA11bCalcDeviceAware <> MDIMain.CurrentConfigSet.controllers(controllerindex).DCA11bCalcDeviceAware Then
                                    .messagesEnh.Add(New MessageItem(30100, "General: Controller with mismatching DCA setting: 2.4 GHz band, DCA Metric, Device Aware. Controller: " & MDIMain.CurrentConfigSet.controllers(controllerindex).Name))
                                End If
                                'Channel allowed unii channels
                                If .DCA11aAllowedChannels <> MDIMain.CurrentConfigSet.controllers(controllerindex).DCA11aAllowedChannels Then
                                    .messagesEnh.Add(New MessageItem(30100, "General: Controller with mismatching DCA setting: 5  GHz band, DCA Allowed Channel list. Controller: " & MDIMain.CurrentConfigSet.controllers(controllerindex).Name))
                                End If
                                'Channe allowed 802.11b
                                If .DCA11bAllowedChannels <> MDIMain.CurrentConfigSet.controllers(controllerindex).DCA11bAllowedChannels Then
                                    .messagesEnh.Add(New MessageItem(30100, "General: Controller with mismatching DCA setting: 2.4  GHz band, DCA Allowed Channel list. Controller: " & MDIMain.CurrentConfigSet.controllers(controllerindex).Name))
                                End If
                                'Monitor Channels 802.11a
                                If .MonitorChannels11a <> MDIMain.CurrentConfigSet.controllers(controllerindex).MonitorChannels11a Then
                                    .messagesEnh.Add(New MessageItem(30100, "General: Controller with mismatching DCA setting: 5 GHz band, Monitor Channel list. Controller: " & MDIMain.CurrentConfigSet.controllers(controllerindex).Name))
                                End If
                                'Monitor Channeks
                                If .MonitorChannels11b <> MDIMain.CurrentConfigSet.controllers(controllerindex).MonitorChannels11b Then
                                    .messagesEnh.Add(New MessageItem(30100, "General: Controller with mismatching DCA setting: 2.4 GHz band, Monitor Channel list. Controller: " & MDIMain.CurrentConfigSet.controllers(controllerindex).Name))
                                End If
                                'TPC Global Level Power thold
                                If .PowerThreshold80211b <> MDIMain.CurrentConfigSet.controllers(controllerindex).PowerThreshold80211b Then
                                    ' TPC mismatches share 30096. String.Format puts a
                                    ' band-and-setting label and the peer name into the text.
                                    .messagesEnh.Add(New MessageItem(30096, String.Format("General: TPC configuration is not matching across WLCs. Band {0}, with controller {1}", "2.4 GHz Power Threshold", MDIMain.CurrentConfigSet.controllers(controllerindex).Name)))
                                End If

                                'TPC Global Level LPower thold
                                If .PowerThreshold80211a <> MDIMain.CurrentConfigSet.controllers(controllerindex).PowerThreshold80211a Then
                                    .messagesEnh.Add(New MessageItem(30096, String.Format("General: TPC configuration is not matching across WLCs. Band {0}, with controller {1}", "5 GHz Power Threshold", MDIMain.CurrentConfigSet.controllers(controllerindex).Name)))
                                End If
                                'TPC global-transmit-power-80211a maxmin200708
                                If .PowerAssignamentMode80211a <> MDIMain.CurrentConfigSet.controllers(controllerindex).PowerAssignamentMode80211a Then
                                    .messagesEnh.Add(New MessageItem(30096, String.Format("General: TPC configuration is not matching across WLCs. Band {0}, with controller {1}", "5 GHz Power Assignament Mode", MDIMain.CurrentConfigSet.controllers(controllerindex).Name)))
                                End If
                                'TPC global-transmit-power-80211b
                                If .PowerAssignamentMode80211b <> MDIMain.CurrentConfigSet.controllers(controllerindex).PowerAssignamentMode80211b Then
                                    .messagesEnh.Add(New MessageItem(30096, String.Format("General: TPC configuration is not matching across WLCs. Band {0}, with controller {1}", "2.4 GHz Power Assignament Mode", MDIMain.CurrentConfigSet.controllers(controllerindex).Name)))
                                End If
                                'Mesh Bridge security mode
                                If .BridgeSecurityMode <> MDIMain.CurrentConfigSet.controllers(controllerindex).BridgeSecurityMode Then
                                    ' The bridge security mode and both web authentication
                                    ' settings all use code 70008 with text that starts with
                                    ' "Mesh:".
                                    .messagesEnh.Add(New MessageItem(70008, "Mesh: configuration is not matching across WLCs. Bridge Security Mode. Controller: " & MDIMain.CurrentConfigSet.controllers(controllerindex).Name))
                                End If
                                'Security
                                ' Webauth-captive-Bypass
                                If .WebAuthCaptiveBypass <> MDIMain.CurrentConfigSet.controllers(controllerindex).WebAuthCaptiveBypass Then
                                    .messagesEnh.Add(New MessageItem(70008, "Mesh: configuration is not matching across WLCs. Webauth Captive Bypass. Controller: " & MDIMain.CurrentConfigSet.controllers(controllerindex).Name))
                                End If
                                'Webauth-Proxy-Redirect
                                If .WebAuthProxyRedirect <> MDIMain.CurrentConfigSet.controllers(controllerindex).WebAuthProxyRedirect Then
                                    .messagesEnh.Add(New MessageItem(70008, "Mesh: configuration is not matching across WLCs. Webauth Proxy Redirect. Controller: " & MDIMain.CurrentConfigSet.controllers(controllerindex).Name))
                                End If

                                'RF profiles matching
                                For Each rfp As RFProfile In .RFProfiles
                                    ' RF profiles are paired by exact name. For each profile here
                                    ' that is not Nothing, the first non-Nothing peer profile with
                                    ' the same name is compared, and then the peer loop exits. A
                                    ' duplicate name on the peer is never examined, and profiles
                                    ' present on only one side produce nothing.
                                    If Not IsNothing(rfp) Then
                                        For Each rfpSec As RFProfile In MDIMain.CurrentConfigSet.controllers(controllerindex).RFProfiles
                                            If Not IsNothing(rfpSec) Then ' Test first one and check paring
                                                If rfp.name = rfpSec.name Then
                                                    'these rf profiles matsh
                                                    If rfp.maxTPCpower <> rfpSec.maxTPCpower Then
                                                        ' Each differing power, TPC or radio policy field
                                                        ' adds its own 30044 naming the peer, so one pair of
                                                        ' profiles can produce several messages.
                                                        .messagesEnh.Add(New MessageItem(30044, "General: RF Profile not matching: " & MDIMain.CurrentConfigSet.controllers(controllerindex).Name & ". Max TPC power: " & rfp.maxTPCpower & ", its power : " & rfpSec.maxTPCpower))
                                                    End If
                                                    If rfp.minTPCpower <> rfpSec.minTPCpower Then
                                                        .messagesEnh.Add(New MessageItem(30044, "General: RF Profile not matching: " & MDIMain.CurrentConfigSet.controllers(controllerindex).Name & ". Min TPC power: " & rfp.minTPCpower & ", its power : " & rfpSec.minTPCpower))
                                                    End If
                                                    If rfp.TPCv1 <> rfpSec.TPCv1 Then
                                                        .messagesEnh.Add(New MessageItem(30044, "General: RF Profile not matching: " & MDIMain.CurrentConfigSet.controllers(controllerindex).Name & ". Min TPC v1: " & rfp.TPCv1 & ", its power : " & rfpSec.TPCv1))
                                                    End If
                                                    If rfp.TPCv2 <> rfpSec.TPCv2 Then
                                                        .messagesEnh.Add(New MessageItem(30044, "General: RF Profile not matching: " & MDIMain.CurrentConfigSet.controllers(controllerindex).Name & ". Min TPC v2: " & rfp.TPCv2 & ", its power : " & rfpSec.TPCv2))
                                                    End If
                                                    If rfp.radiopolicy <> rfpSec.radiopolicy Then
                                                        .messagesEnh.Add(New MessageItem(30044, "General: RF Profile not matching: " & MDIMain.CurrentConfigSet.controllers(controllerindex).Name & ". Radio Policy: " & rfp.radiopolicy & ", its policy : " & rfpSec.radiopolicy))
                                                    End If
                                                    'data rates
                                                    For Each ratetmp As rate In rfp.operationalrates24
                                                        ' The 2.4 GHz rates are paired by equal speed. The
                                                        ' first pair of that speed whose states differ adds
                                                        ' 30044, and Exit For leaves only the inner loop, so
                                                        ' each rate of this profile reports at most once. A
                                                        ' speed present on only one side is never reported.
                                                        For Each ratetmp2 As rate In rfpSec.operationalrates24
                                                            If ratetmp.speed = ratetmp2.speed Then
                                                                If ratetmp.state <> ratetmp2.state Then
                                                                    .messagesEnh.Add(New MessageItem(30044, "General: RF Profile not matching: " & MDIMain.CurrentConfigSet.controllers(controllerindex).Name & ". Rate: " & ratetmp.speed & "M " & ratetmp.state & ", its policy : " & ratetmp2.speed & "M " & ratetmp2.state))
                                                                    Exit For
                                                                End If
                                                            End If
                                                        Next
                                                    Next
                                                    'end of data rates
                                                    Exit For
                                                End If
                                            End If
                                        Next
                                    End If
                                Next


                            Next ' next controller, iteration

                        End If
                    End If

                    ' Runs for each named controller after the pairwise checks. RFGroup11a is
                    ' walked from 1 to Count, so it is 1-based. An entry with a non-empty mac
                    ' takes the IP of the first mobility peer with an identical MAC text and has
                    ' its name set to "NA". Entries without a matching peer are left as they were.
                    ' These are writes to the parsed data, not messages.
                    For i = 1 To .RFGroup11a.Count
                        If .RFGroup11a(i).mac <> "" Then
                            For Each mobiitymem As mobilitymember In .MobilityPeers
                                'Get IP Address
                                If .RFGroup11a(i).mac = mobiitymem.macaddress Then
                                    .RFGroup11a(i).ip = mobiitymem.ipaddress
                                    .RFGroup11a(i).name = "NA"
                                    Exit For
                                End If
                            Next
                        End If
                    Next
                    ' Applies the same MAC-to-peer lookup to the 2.4 GHz RF group. Only the first
                    ' matching peer is used for each entry.
                    For i = 1 To .RFGroup11b.Count
                        If .RFGroup11b(i).mac <> "" Then
                            For Each mobiitymem As mobilitymember In .MobilityPeers
                                'Get IP Address
                                If .RFGroup11b(i).mac = mobiitymem.macaddress Then
                                    .RFGroup11b(i).ip = mobiitymem.ipaddress
                                    .RFGroup11b(i).name = "NA"
                                    Exit For
                                End If
                            Next
                        End If
                    Next
                End If

                'Serial Number expiration date
                Dim date_expire As String
                ' Runs for every controller, named or not. CalculateCertExpire returns either the
                ' text "Invalid SN", which adds 30118, or a date string that CType converts to
                ' Date. DateDiff counts whole days from now to that date. Any result below 60,
                ' including negative values for dates already past, adds 30117 unless
                ' CheckExpirationMIC is set. Example: 45 days left gives 45 < 60.
                date_expire = CalculateCertExpire(.SerialNumber)
                If date_expire <> "Invalid SN" Then

                    'Checking for certificate validity
                    If DateDiff(DateInterval.Day, Now, CType(date_expire, Date)) < (60) And .CheckExpirationMIC = False Then

                        .messagesEnh.Add(New MessageItem(30117, String.Format("General: Certificate with less than {0} calculated days left and Ignore MIC certs expiration is not enabled. Please validate cert date on directly on Controller for confirmation, and enable the expiration date ignore feature on WLC", 60)))
                    End If
                Else
                    .messagesEnh.Add(New MessageItem(30118, "General: Diferent Serial Number format. Certification Expiration Date can not be calculated."))
                End If

                If MDIMain.CheckBYOD Then
                    'Aggressive failover, should be Disabled
                    If .RadiusAggressiveFailover Then
                        ' The whole BYOD block runs for every controller when MDIMain.CheckBYOD is
                        ' set. Aggressive failover on adds 110009.
                        .messagesEnh.Add(New MessageItem(110009, "BYOD: Aggressive failover should be disabled to prevent WLC from pre-maturely mark ISE dead. However is based on customer needs and maybe still needs to be enabled"))
                    End If
                    ' if type of EAP prompts there could be several retry what must be avoided.
                    'EAPOL number retries
                    If .EAPoLRetries > 10 Then
                        ' More than 10 retries adds 110010, so exactly 10 passes.
                        .messagesEnh.Add(New MessageItem(110010, "BYOD: It is recommended to have less than 10 EAPOL Identity Request Retries."))
                    End If
                    'EAPOL timeout
                    If .EAPoLTimeout > 3 Then
                        ' A value above 3 adds 110011. The general section tests the same field
                        ' against 400, so thresholds for this field differ between the two blocks.
                        .messagesEnh.Add(New MessageItem(110011, "BYOD: It is recommended to have EAPOL Request Timeout less than 3 seconds."))
                    End If
                    'PerUser EAP Retries
                    If .EAPIDRequestRetries > 10 Then
                        ' More than 10 EAP identity request retries adds 110012.
                        .messagesEnh.Add(New MessageItem(110012, "BYOD: It is recommended to have less than 10 EAP Identity Request Retries."))
                    End If
                    ' RFC3576 on RADIUS, should be enabled
                    For Each radius As RadiusServer In .RadiusAuthServers
                        If radius.RFC3576 = False Then
                            ' Each authentication server with RFC3576 off adds its own 110013,
                            ' with its IP appended.
                            .messagesEnh.Add(New MessageItem(110013, "BYOD: RFC3576 is not enabled on the radius server, please enable it for BYOD deployments. Server IP:" & radius.ServerIP))
                        End If
                    Next
                End If

                'Emergency image
                If .Model = "AIR-CT8510-K9" Or .Model = "AIR-CT7510-K9" Then
                    'Emergency image version
                    If .EmergencyImgVersion = "" Then
                        ' Only the two model strings in the condition are checked. An empty
                        ' emergency image version adds 30120 and skips the version comparison.
                        .messagesEnh.Add(New MessageItem(30120, "General: Emergency Image Version not found. It is recommended to have it configured."))
                    Else
                        Dim version() As String = Split(.EmergencyImgVersion, ".")
                        If version(0) < 8 Then
                            .messagesEnh.Add(New MessageItem(30121, "General: It is recommended to update the Emergency Image Version to 8.1.102.0."))
                        ElseIf version(0) = 8 And version(1) < 1 Then
                            .messagesEnh.Add(New MessageItem(30121, "General: It is recommended to update the Emergency Image Version to 8.1.102.0."))
                        ElseIf version(0) = 8 And version(1) = 1 And version(2) < 120 Then
                            .messagesEnh.Add(New MessageItem(30121, "General: It is recommended to update the Emergency Image Version to 8.1.102.0."))
                        End If
                    End If

                End If
            End With
        Next

    End Sub

End Module
