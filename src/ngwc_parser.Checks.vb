' Runs best-practice checks over the parsed controllers and APs in MDIMain.CurrentConfigSet, and
' adds a MessageItem (a numeric ID plus advisory text) to the owning object's message list
' whenever a setting differs from the recommended one. NGChecks is the entry point and calls the
' seven check routines in a fixed order, so each list fills in that order. Nothing here clears a
' list, so running the checks twice on the same set adds every message again. Most findings go to
' a controller's messagesenh. The AP check sends SSID-count findings to the controller indexed by
' the AP's controllerID, and credential findings to the AP's own messagesEnh.
Partial Module ngwc_parser

    ''' <summary>
    ''' The call order sets the order of messages within each controller's list; every routine reads
    ''' MDIMain.CurrentConfigSet, so that set must be loaded first.
    ''' </summary>
    Public Sub NGChecks()
        CheckNGGeneralWarnings()
        CheckNGWLANs()
        CheckNGAPGeneral()
        CheckNGMobility()
        CheckNGWPSConfig()
        CheckNGMedia()
        CheckNGBestPractices()
    End Sub

    Public Sub CheckNGWPSConfig()
        For Each ngc As ngcontroller In MDIMain.CurrentConfigSet.ngcontrollers
            ' A threshold of 0 is taken as unset and skipped; for example -85 raises 230067, while
            ' -80 or -60 does not.
            If ngc.RogueMinRSSI <> 0 And ngc.RogueMinRSSI < -80 Then
                ngc.messagesenh.Add(New MessageItem(230067, "General: Minimum rogue RSSI detection threshold should be set to -70 or higher, unless mandated by your security policies."))
            End If
            ' A single message is added however many of the four contain flags are on.
            If ngc.RogueonWireContain Or ngc.RogueoOwnSSIDContain Or ngc.RogueClientContain Or ngc.RogueAdHocContain Then
                ngc.messagesenh.Add(New MessageItem(230069, "General: At least one Autocontain policy is enabled. Rogue contention has severe impact on client serving time, it should be avoided unless mandated by your security policies."))
            End If

            ' Any value other than exactly 1200, including 0, raises 230091.
            If ngc.RogueDetectionTrasientInterval <> 1200 Then ngc.messagesenh.Add(New MessageItem(230091, "General: Rogue min transient time is recommended to be configured 1200."))
        Next
    End Sub

    Public Sub CheckNGAPGeneral()
        For Each apitem As ap In MDIMain.CurrentConfigSet.aps
            ' Both slot(0) and slot(1) must exist on every AP. The message goes to the controller
            ' at position controllerID in ngcontrollers, so that ID must be a valid index into
            ' that list.
            If apitem.slot(0).WLANCount > 4 Or apitem.slot(1).WLANCount > 4 Then
                MDIMain.CurrentConfigSet.ngcontrollers(apitem.controllerID).messagesenh.Add(New MessageItem(220023, "AP: More than 4 SSID per radio. High SSID counts may contribute to higher channel utilization.\n It is advisable to keep the SSID count per radio to the minimum  needed."))
            End If
            ' The comparisons are exact and case-sensitive, so only these four spellings count as
            ' unconfigured.
            If apitem.APUsername = "" Or apitem.APUsername = "cisco" Or apitem.APUsername = "Cisco" Or apitem.APUsername = "Not Configured" Then
                apitem.messagesEnh.Add(New MessageItem(320008, "AP: Local credentials to access  point CLI are not configured. For best security practices, it is desirable to configure to Username/passwords to all APs."))
            End If
        Next
    End Sub

    Public Sub CheckNGWLANs()
        Dim VoiceSSIDPresent As Boolean = False
        Dim VoiceSNOOPPresent As Boolean = False
        Dim VoicePlatinumPresent As Boolean = False
        Dim ParamMapFound As Boolean = False
        For Each ngc As ngcontroller In MDIMain.CurrentConfigSet.ngcontrollers
            For Each ngw As ngWlan In ngc.WLANs
                ' The WLAN profile is appended straight onto the end of the message text.
                If ngw.AVC = "Disabled" Then
                    ngc.messagesenh.Add(New MessageItem(230070, "General: AVC visibility is recommended. Please refer to this link for configuration: http://www.cisco.com/c/en/us/td/docs/wireless/controller/technotes/5700/software/release/ios_xe_33/iosXE_3point3_AVC_DG.html" & ngw.profile))
                End If
                If ngw.LoadBalancing = False Then ngc.messagesenh.Add(New MessageItem(230082, "General: Load Balance is recommended on WLAN for better client experience."))
                If ngw.BandSelect = False Then ngc.messagesenh.Add(New MessageItem(230081, "General: Band Select is recommended on WLAN for better client experience."))
                ' Reset for each WLAN, so a map found for an earlier WLAN cannot satisfy this one.
                ParamMapFound = False
                ' The lookup runs only when web auth is on and a map name is set. "Disabled" and
                ' the empty string both mean no map, and the name must match a parameter map's
                ' name exactly.
                If ngw.WebAuth = True And (ngw.WebauthParameterMap <> "Disabled" And ngw.WebauthParameterMap <> "") Then
                    For Each paramap As NGParamaterMap In ngc.paramaterMaps
                        If paramap.name = ngw.WebauthParameterMap Then
                            ParamMapFound = True
                            Exit For
                        End If
                    Next
                    If ParamMapFound = False Then
                        ngc.messagesenh.Add(New MessageItem(230085, "General: If Web authentication is configured, a corresponding parameter map is recommended to be configured."))
                    End If
                End If
                ' InStr is case-sensitive here, and both the input and the output QoS names must
                ' contain "platinum" for the WLAN to count as a voice SSID.
                If InStr(ngw.QoSServiceInputName, "platinum") > 0 And InStr(ngw.QoSServiceOutputName, "platinum") > 0 Then
                    VoicePlatinumPresent = True
                    ' Despite its name, this flag records that at least one platinum WLAN has call
                    ' snooping off. That is the case the 240053 message reports.
                    If ngw.CallSnooping = False Then VoiceSNOOPPresent = True
                End If
            Next
            ' At most one 240023 is raised per controller, and only if none of its WLANs matched
            ' platinum.
            If VoicePlatinumPresent = False Then
                ngc.messagesenh.Add(New MessageItem(240023, "Voice: No platinum level SSID is found. Voice checks could not complete. Ensure you have the voice SSID configured with Platinum QoS."))
            Else
                VoicePlatinumPresent = False
            End If
            If VoiceSNOOPPresent = True Then
                ngc.messagesenh.Add(New MessageItem(240053, "Voice: SIP snooping is recommended if SIP calling is required."))
            End If
            VoiceSNOOPPresent = False
        Next
    End Sub

    Public Sub CheckNGMedia()
        For Each ngc As ngcontroller In MDIMain.CurrentConfigSet.ngcontrollers
            ' One message is raised if any of the four ACM/SIP settings across the two bands is
            ' off.
            If ngc.Voice24ACM = False Or ngc.Voice24SIP = False Or ngc.Voice5SIP = False Or ngc.Voice5ACM = False Then ngc.messagesenh.Add(New MessageItem(240015, "Voice: ACM and SIP is recommended to be configured."))
        Next
    End Sub

    Public Sub CheckNGGeneralWarnings()
        For Each ngc As ngcontroller In MDIMain.CurrentConfigSet.ngcontrollers
            Dim startloc As Integer

            '------------------------------------------
            If InStr(" 03.03.00.E 03.03.01.E 03.03.02.E ", " " & ngc.Version & " ") > 0 Then ngc.messagesenh.Add(New MessageItem(230001, ("General: Controller with non recommended code version. Please go to http://software.cisco.com/download/navigator.html?i=!ch for latest version." & ngc.Version)))

            '------------------------------------------
            If Not ngc.FastSSID Then
                ngc.messagesenh.Add(New MessageItem(230071, "General: Fast SSID enabled is recommended for networks that may have Apple IOS client devices."))
            End If

            If ngc.MulticastMode = "Multicast" Then
                If ngc.MulticastAddress = "224.0.0.251" Then ngc.messagesenh.Add(New MessageItem(230014, "General: Multicast address is same as mDNS (224.0.0.251), this may cause problems with Apple Bonjour, iTunes."))
                ' Only the first three characters are compared, so any address starting with "239"
                ' passes this test.
                If Left(ngc.MulticastAddress, 3) <> "239" Then ngc.messagesenh.Add(New MessageItem(230015, "General: Current address is " & ngc.MulticastAddress & ". It is recommended for best practices to use a multicast address on the rage of 239.0.0.0-239.255.255.255, not including for 239.0.0. and 239.128.0.x."))
                If InStr(ngc.MulticastAddress, ".0.0.") > 0 Or InStr(ngc.MulticastAddress, ".128.0.") > 0 Then ngc.messagesenh.Add(New MessageItem(230016, "General: Current selected multicast address (" & ngc.MulticastAddress & "), can generate a flood, as it overlaps with local mac address. It is strongly recommended to use one on the rage of 239.0.0.0-239.255.255.255, not including for 239.0.0.x and 239.128.0.x"))

            End If

            ' This applies only when both MDIMain voice-vendor flags are False. Either "Mcast" or
            ' "Multicast" counts as multicast mode here.
            If MDIMain.CheckVoiceVocera = False And MDIMain.CheckVoiceSpectralink = False Then
                If ngc.MulticastStatus = False Or (ngc.MulticastMode <> "Mcast" And ngc.MulticastMode <> "Multicast") Then
                    ngc.messagesenh.Add(New MessageItem(230058, "General: Multicast unicast mode is suboptimal transport for networks with IPv6, mDNS, etc. Multicast mode is recommended. To use it, you also need multicast routing between WLC and APs. Please refer to 'Multicast Forwarding Mode' in the deployment guide."))
                End If
            End If
            ' The timeout and retry limits are checked separately, so a controller can receive
            ' both 230064 and 230065.
            If ngc.EAPRequestTimeout > 400 Then ngc.messagesenh.Add(New MessageItem(230064, "General: EAP request timeout larger than 400ms. EAP requests may benefit for faster recovery, and better behavior on bad RF, by using higher counts, lower retry timeout. Please validate on your specific client types before enforcing the changes."))
            If ngc.EAPRequestRetries < 3 Then ngc.messagesenh.Add(New MessageItem(230065, "General: EAP request retries lower than 3. EAP requests may benefit for faster recovery, and better behavior on bad RF, by using higher counts, lower retry timeout. Please validate on your specific client types before enforcing the changes."))


            ' Both bands share ID 230072 and differ only in the band named at the end of the text.
            If ngc.CleanAir11a = False Then
                ngc.messagesenh.Add(New MessageItem(230072, "General: CleanAir detection is highly recommended if your current  AP HW types support the feature. For 802.11a band"))
            End If
            If ngc.CleanAir11b = False Then
                ngc.messagesenh.Add(New MessageItem(230072, "General: CleanAir detection is highly recommended if your current  AP HW types support the feature. For 802.11b band"))
            End If
            If ngc.DHCPSnooping = True Then
                ' Val reads only the leading number of each entry. " 10" gives 10, but an entry
                ' such as "10-20" counts only as 10, and a blank entry gives 0, which never
                ' matches a VLAN.
                Dim DHCPSnoopingVLans() As String = ngc.DHCPSnoopingVlans.Split(",")
                Dim DHCPSnoopingEnabled As Boolean = False
                Dim vInt As Integer
                For Each interfaceitem As ngWlan In ngc.WLANs
                    ' The interface "default" is treated as VLAN 1. Any other name goes through
                    ' Val, so a name with no leading digits gives 0 and its WLAN is skipped by the
                    ' vInt > 0 test.
                    If interfaceitem.InterfaceName = "default" Then
                        vInt = 1
                    Else
                        vInt = Val(interfaceitem.InterfaceName)
                    End If
                    If vInt > 0 Then
                        For Each intVlan As String In DHCPSnoopingVLans
                            If vInt = CInt(Val(intVlan)) Then
                                DHCPSnoopingEnabled = True
                                Exit For
                            End If
                        Next
                        ' The first WLAN whose VLAN is missing from the snooping list adds one
                        ' message and ends the WLAN scan. On a match, the flag is cleared so the
                        ' next WLAN is tested from scratch.
                        If DHCPSnoopingEnabled = False Then
                            ngc.messagesenh.Add(New MessageItem(230083, "General: DHCP Snooping is recommended both globally and on each vlan. Please make sure the dhcp trust is enabled on upstream port of the controller as well."))
                            Exit For
                        Else
                            DHCPSnoopingEnabled = False
                        End If
                    End If
                Next
                ' Cleared again before the AP-group pass, which uses the same match-then-reset
                ' pattern.
                DHCPSnoopingEnabled = False
                For Each apgroup As APGroup In ngc.ApGroupsList
                    For Each apgroupwlan As APGroupWlan In apgroup.Wlans
                        ' The VLAN number is read from the text after the first "VLAN", "vlan" or
                        ' "Vlan" (the +4 skips that word), so "Vlan0100" gives 100; other names
                        ' fall back to Val of the whole name.
                        If apgroupwlan.InterfaceName = "default" Then
                            vInt = 1
                        ElseIf InStr(apgroupwlan.InterfaceName, "VLAN") > 0 Then
                            startloc = InStr(apgroupwlan.InterfaceName, "VLAN")
                            vInt = Val(Mid(apgroupwlan.InterfaceName, startloc + 4))
                        ElseIf InStr(apgroupwlan.InterfaceName, "vlan") > 0 Then
                            startloc = InStr(apgroupwlan.InterfaceName, "vlan")
                            vInt = Val(Mid(apgroupwlan.InterfaceName, startloc + 4))
                        ElseIf InStr(apgroupwlan.InterfaceName, "Vlan") > 0 Then
                            startloc = InStr(apgroupwlan.InterfaceName, "Vlan")
                            vInt = Val(Mid(apgroupwlan.InterfaceName, startloc + 4))
                        Else
                            vInt = Val(apgroupwlan.InterfaceName)
                        End If
                        If vInt > 0 Then
                            For Each intVlan As String In DHCPSnoopingVLans
                                If vInt = CInt(Val(intVlan)) Then
                                    DHCPSnoopingEnabled = True
                                    Exit For
                                End If
                            Next
                            If DHCPSnoopingEnabled = False Then
                                ngc.messagesenh.Add(New MessageItem(230083, "General: DHCP Snooping is recommended both globally and on each vlan. Please make sure the dhcp trust is enabled on upstream port of the controller as well."))
                                ' This Exit For leaves only the current group's WLAN loop. Each AP
                                ' group can therefore add its own 230083, on top of any added by
                                ' the WLAN pass above.
                                Exit For
                            Else
                                DHCPSnoopingEnabled = False
                            End If
                        End If
                    Next
                Next
            Else
                ' Global snooping off raises 230083 once, and no per-VLAN checks run.
                ngc.messagesenh.Add(New MessageItem(230083, "General: DHCP Snooping is recommended both globally and on each vlan. Please make sure the dhcp trust is enabled on upstream port of the controller as well."))
            End If
            If ngc.bootpBroadcast = False Then
                ngc.messagesenh.Add(New MessageItem(230093, "General: It is recommended that bootP broadcast dhcp snooping is enabled."))
            End If

            For Each rateitem As rate In ngc.Band24DataRates
                ' Each enabled rate of 1, 2, 5.5 or 6 adds its own copy of 230057, so one band can
                ' add it up to four times.
                If (rateitem.speed = 1 Or rateitem.speed = 2 Or rateitem.speed = 5.5 Or rateitem.speed = 6) AndAlso rateitem.state <> "Disabled" Then
                    ngc.messagesenh.Add(New MessageItem(230057, "General: Disabling low data rates/11b can help to optimize the channel utilization on the 2.4 band. Depending on RF coverage, or if using legacy clients, this may cause problems. Please validate before enforcing the changes, as this may have important RF dependencies. Refer to 'Radio Resources Management Configuration' for configuration in the deployment guide."))
                End If
            Next

            ' The global flag and each RADIUS server group are tested separately, so 230084 can
            ' appear several times for one controller.
            If ngc.RadiusLoadBalancing = False Then
                ngc.messagesenh.Add(New MessageItem(230084, "General: Radius load balancing is recommended for better performance."))
            End If
            For Each radiusgroup As RadiusGroupNGWC In ngc.radiusServerGroups
                If Not radiusgroup.loadbalance Then ngc.messagesenh.Add(New MessageItem(230084, "General: Radius load balancing is recommended for better performance."))
            Next
            If ngc.RadiusTimeout <> 1 Then ngc.messagesenh.Add(New MessageItem(230060, "General: Radius Timeout is recommended to be configured to be 1."))

            For Each paramap As NGParamaterMap In ngc.paramaterMaps
                ' Any one of the four faults on a map raises 230086, and this repeats for each map
                ' that has one.
                If paramap.virtualIPv4 = False Or paramap.timeout <= 0 Or paramap.maxHttpConns <= 0 Or paramap.name = "" Then ngc.messagesenh.Add(New MessageItem(230086, "General: Web authentication parameter is not configured correctly."))
            Next
            ' Only exactly 5 passes; both higher and lower values are reported.
            If ngc.maxLogin <> 5 Then ngc.messagesenh.Add(New MessageItem(230087, "General: Max Concurrent Logins for a user name is recommended to be configured. The recommended value is 5."))
            If ngc.strongPassword = False Then ngc.messagesenh.Add(New MessageItem(230088, "General: Strong password policy is recommended."))
            If ngc.sshSupport = False Then ngc.messagesenh.Add(New MessageItem(320006, "General: SSH support is recommended to be configured."))
            If ngc.snmpSupport = False Then ngc.messagesenh.Add(New MessageItem(230090, "General: SNMPv3 is recommended to be configured."))

            ' A single 230092 covers all five exclusion policies, and it is raised if any one of
            ' them is off.
            If ngc.dot11AssocExclusion = False Or ngc.dot11AuthExclusion = False Or ngc.dot1xAuthExclusion = False Or ngc.ipTheftExclusion = False Or ngc.webauthExclusion = False Then ngc.messagesenh.Add(New MessageItem(230092, "General: It is recommended that all the client exclusion policies are enabled."))
        Next
    End Sub

    Public Sub CheckNGMobility()
        For Each ngc As ngcontroller In MDIMain.CurrentConfigSet.ngcontrollers
            For Each member As mobilitymember In ngc.MobilityPeers
                ' VB's string = treats Nothing and "" as equal, so an unset address is reported
                ' just like an empty one or 0.0.0.0. Each such peer adds its own 250018.
                If member.MulticastAddress = "" Or member.MulticastAddress = vbNullString Or member.MulticastAddress = "0.0.0.0" Then ngc.messagesenh.Add(New MessageItem(250018, "Mobility: it is recommended to enable multicast mobility to optimize Mobility Group traffic."))
            Next
        Next
    End Sub
End Module
