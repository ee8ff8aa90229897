' Audits a parsed wireless configuration against voice-badge deployment rules and records each
' finding as a numbered MessageItem on the controller or access point it concerns.
' CheckVoceraConfig reads everything from MDIMain.CurrentConfigSet, so that set must already be
' filled in by parsing before it runs. It makes three passes in order: controller-wide settings,
' then each controller's WLANs, then the first radio slot of every AP. Findings are only appended,
' never cleared, so calling it again on the same set adds duplicate messages. Any exception ends
' all remaining checks, but the findings already added are kept.
Imports System.IO
Imports System.Text.RegularExpressions
Imports System.Reflection


Partial Module parsefile

#Region "Custom privates"


#End Region


#Region "Vendor checks"

    Public Sub CheckVoceraConfig()
        Try
            ' i is reused by both loops: the controllers are walked from 1 to Count, while the APs
            ' are walked from 0 to Count - 1. j and hh are per-controller WLAN counters that are
            ' reset before each WLAN pass.
            Dim i, j, hh As Integer

            'Controllers
            For i = 1 To MDIMain.CurrentConfigSet.controllers.Count
                '========================================================

                'S3.1 Multicast Enabled globally
                If Not MDIMain.CurrentConfigSet.controllers(i).MulticastStatus Then
                    ' A false MulticastStatus always produces a finding, whatever MulticastMode
                    ' says on the next check.
                    MDIMain.CurrentConfigSet.controllers(i).messagesEnh.Add(New MessageItem(90008, "Vocera: Multicast forwarding must be enabled"))
                End If
                'S3.2 Multicast mode enabled
                If MDIMain.CurrentConfigSet.controllers(i).MulticastMode <> "Mcast" And _
                   MDIMain.CurrentConfigSet.controllers(i).MulticastMode <> "Multicast" Then
                    ' The mode must equal exactly "Mcast" or "Multicast". Any other value,
                    ' including an empty string, adds 90022.
                    MDIMain.CurrentConfigSet.controllers(i).messagesEnh.Add(New MessageItem(90022, "Vocera: Multicast forwarding mode should be in use. If APs and WLC management are on different vlans, please make sure multicast routing is properly set on the network infrastructure"))
                End If
                'S3.3 DTIM
                'S3.3b Disable short preamble
                'S3.4 ARP Unicast
                'S3.5 LWAPP Transport must be set as Layer 3
                'S3.7 Set load balancing to default

                If MDIMain.CurrentConfigSet.controllers(i).DTMI80211b > 0 And _
                    MDIMain.CurrentConfigSet.controllers(i).DTMI80211b <> 1 And _
                    Val(MDIMain.CurrentConfigSet.controllers(i).Version) >= 6 Then
                    MDIMain.CurrentConfigSet.controllers(i).messagesEnh.Add(New MessageItem(90003, "Vocera: DTIM value should be 1, currently it is " & MDIMain.CurrentConfigSet.controllers(i).DTMI80211b & ", check in 802.11b Configuration"))
                End If

                ' ShortPreamble is compared as text, so any value other than exactly "False",
                ' including empty, adds 90004.
                If MDIMain.CurrentConfigSet.controllers(i).ShortPreamble <> "False" Then MDIMain.CurrentConfigSet.controllers(i).messagesEnh.Add(New MessageItem(90004, "Vocera: Short Preamble should be disabled, check in 802.11b Configuration"))

                If MDIMain.CurrentConfigSet.controllers(i).ARPUnicast Then
                    MDIMain.CurrentConfigSet.controllers(i).messagesEnh.Add(New MessageItem(90002, "Vocera: ARP unicast is enabled, it must be in disable state, check in network config"))
                End If


                If MDIMain.CurrentConfigSet.controllers(i).LoadBalancing Then
                    MDIMain.CurrentConfigSet.controllers(i).messagesEnh.Add(New MessageItem(90001, "Vocera: Aggressive load balancing is enabled. Disable if providing Vocera services"))
                End If

                ' apgroups is a single flag. The message is added whenever it is set; the version
                ' is not checked here.
                If MDIMain.CurrentConfigSet.controllers(i).apgroups Then
                    MDIMain.CurrentConfigSet.controllers(i).messagesEnh.Add(New MessageItem(90009, "Vocera: At least one access point with AP-Groups enabled, if using version before 4.2 this is not recommended"))
                End If

                ' Any one of the three low 11b rates set to "Disabled" is enough to add 90033.
                If MDIMain.CurrentConfigSet.controllers(i).BRate1mbps = "Disabled" Or _
                   MDIMain.CurrentConfigSet.controllers(i).BRate2mbps = "Disabled" Or _
                   MDIMain.CurrentConfigSet.controllers(i).BRate5mbps = "Disabled" Then

                    MDIMain.CurrentConfigSet.controllers(i).messagesEnh.Add(New MessageItem(90033, "Vocera:  Low speed 11b rates (1,2,5.5 mbps)  must be enabled if B1000 badges are in use.  If only  newer badges are in use, this can be ignored"))
                End If

                ' Any one of the OFDM rates set to "Mandatory" adds 90006. "Supported" and
                ' "Disabled" both pass.
                If MDIMain.CurrentConfigSet.controllers(i).BRate54Mbps = "Mandatory" Or _
                   MDIMain.CurrentConfigSet.controllers(i).BRate48mbps = "Mandatory" Or _
                   MDIMain.CurrentConfigSet.controllers(i).BRate36Mbps = "Mandatory" Or _
                   MDIMain.CurrentConfigSet.controllers(i).BRate24mbps = "Mandatory" Or _
                   MDIMain.CurrentConfigSet.controllers(i).BRate12mbps = "Mandatory" Or _
                   MDIMain.CurrentConfigSet.controllers(i).BRate9mbps = "Mandatory" Or _
                   MDIMain.CurrentConfigSet.controllers(i).BRate6mbps = "Mandatory" Then

                    MDIMain.CurrentConfigSet.controllers(i).messagesEnh.Add(New MessageItem(90006, "Vocera: 802.11g datarates should be disabled if B1000 badges are in use. Check in 802.11b Network Configuration"))
                End If

                If MDIMain.CurrentConfigSet.controllers(i).DTPC80211b Then
                    MDIMain.CurrentConfigSet.controllers(i).messagesEnh.Add(New MessageItem(90007, "Vocera: DTPC should be disabled. Check in 802.11b Network Configuration"))
                End If

                ' This advisory has no condition and is added for every controller. It reports the
                ' current PowerThreshold80211b next to the fixed -65.
                MDIMain.CurrentConfigSet.controllers(i).messagesEnh.Add(New MessageItem(90013, "Vocera: Recommended TPC threshold is " & CStr(-65) & ", currently it is " & MDIMain.CurrentConfigSet.controllers(i).PowerThreshold80211b & ". This setting depends on site RF characteristics, adjust only if needed to insure device coverage"))

                ' Fires when low-SNR clients are present and at least 10% of high plus low. Example:
                ' high 90 and low 10 gives (100 * 10) / 100 = 10, and 10 >= 10 adds the message.
                If MDIMain.CurrentConfigSet.controllers(i).ClientLowSNRControllerB > 0 And MDIMain.CurrentConfigSet.controllers(i).ClientLowSNRControllerB >= ((MDIMain.CurrentConfigSet.controllers(i).ClientHighSNRControllerB + MDIMain.CurrentConfigSet.controllers(i).ClientLowSNRControllerB) * 10) / 100 Then
                    MDIMain.CurrentConfigSet.controllers(i).messagesEnh.Add(New MessageItem(90026, "Vocera: Percentage of clients with low SNR detected, it may be indication of poor RF coverage or bad roaming in clients. Low SNR Count in 2.4:" & MDIMain.CurrentConfigSet.controllers(i).ClientLowSNRControllerB & "  Total Clients: " & MDIMain.CurrentConfigSet.controllers(i).ClientHighSNRControllerB))
                End If

                ' Voice optimization on either band counts, but only when 802.11n is also present
                ' on the controller.
                If (MDIMain.CurrentConfigSet.controllers(i).VoiceOptimization11a Or MDIMain.CurrentConfigSet.controllers(i).VoiceOptimization11b) And _
                   MDIMain.CurrentConfigSet.controllers(i).Feature11n Then

                    MDIMain.CurrentConfigSet.controllers(i).messagesEnh.Add(New MessageItem(90027, "Vocera: Low Latency Mac or Voice optimizations, are not supported currently with 802.11n Aps models. This must be disabled"))
                End If

                ' Any beacon interval other than exactly 100 fires, including 0 when the value was
                ' never parsed.
                If MDIMain.CurrentConfigSet.controllers(i).BeaconInterval80211b <> 100 Then MDIMain.CurrentConfigSet.controllers(i).messagesEnh.Add(New MessageItem(90015, "Vocera: Beacon interval is different from 100. Please use recommended setting"))
                If MDIMain.CurrentConfigSet.controllers(i).Peer2PeerBlock Then
                    MDIMain.CurrentConfigSet.controllers(i).messagesEnh.Add(New MessageItem(90016, "Vocera: Peer to Peer blocking is enabled. It must be disabled  globally (4.0) and in  Vocera service WLANs (4.2+)"))
                End If

                ' The interval check applies only when the mode is exactly "AUTO". Values from 1
                ' to 11 fire, and so does exactly 600. Values of 0 and from 12 to 599 do not.
                If MDIMain.CurrentConfigSet.controllers(i).ChannelSelectionMode80211b = "AUTO" Then
                    If (MDIMain.CurrentConfigSet.controllers(i).ChannelSelectionInterval80211b < 12 And MDIMain.CurrentConfigSet.controllers(i).ChannelSelectionInterval80211b > 0) Or _
                       MDIMain.CurrentConfigSet.controllers(i).ChannelSelectionInterval80211b = 600 Then
                        MDIMain.CurrentConfigSet.controllers(i).messagesEnh.Add(New MessageItem(90017, "Vocera: Channel selection is marked as Auto, with a timer lower than 12h. Depending on site RF characteristics, it could be advisable to use 12h channel change period"))
                    End If
                End If

                If Val(Left(MDIMain.CurrentConfigSet.controllers(i).Version, 3)) < 4.1 Then
                    MDIMain.CurrentConfigSet.controllers(i).messagesEnh.Add(New MessageItem(90018, "Vocera: Recommended version must be 4.1.185 or higher, recommended Assurewave certified"))
                End If

                ' The power cap is checked only when assignment is "AUTO". A max TX power of 15
                ' fires, while 14 passes.
                If MDIMain.CurrentConfigSet.controllers(i).PowerAssignamentMode80211b = "AUTO" And _
                   MDIMain.CurrentConfigSet.controllers(i).maxTXPower80211b > 14 Then
                    MDIMain.CurrentConfigSet.controllers(i).messagesEnh.Add(New MessageItem(90019, "Vocera: Transmit Power Control is set as Auto, but the max power level is not restricted to  14 dBm."))
                End If

                ' Version must match one of these three strings exactly. Any other version,
                ' including newer builds and an empty value, adds 90030.
                If MDIMain.CurrentConfigSet.controllers(i).Version <> "4.0.209.0" And _
                    MDIMain.CurrentConfigSet.controllers(i).Version <> "4.0.207.0" And _
                    MDIMain.CurrentConfigSet.controllers(i).Version <> "6.0.202.0" Then
                    MDIMain.CurrentConfigSet.controllers(i).messagesEnh.Add(New MessageItem(90030, "Vocera: it is recommended to use a AssureWave  tested version"))
                End If

                '============================================================================================
                'Wlans testing
                If MDIMain.CurrentConfigSet.controllers(i).WLANs.Count > 0 Then
                    ' Counters are reset for each controller. j counts Platinum WLANs and hh
                    ' counts all enabled WLANs.
                    j = 0
                    hh = 0
                    ' Each WLAN is visited once. The Platinum checks and the enabled count below
                    ' are independent, so one WLAN can add to both j and hh.
                    For Each elem As wlan In MDIMain.CurrentConfigSet.controllers(i).WLANs
                        ' Only WLANs whose QoS matches one of these two exact strings are checked.
                        ' All others are skipped except for the enabled count.
                        If elem.QoS = "Platinum (voice)" Or elem.QoS = "Platinum" Then
                            If Not elem.Beacon Then
                                ' A Platinum WLAN that does not broadcast its SSID is reported by
                                ' name.
                                MDIMain.CurrentConfigSet.controllers(i).messagesEnh.Add(New MessageItem(90011, "Vocera: WLAN should be marked as Broadcast SSID. Detected platinum SSID: " + elem.ssid))
                            End If
                            If elem.Peer2PeerBlock Then
                                ' This reuses code 90016 from the global check. A controller can
                                ' therefore carry the same code once globally and once for each
                                ' Platinum WLAN.
                                MDIMain.CurrentConfigSet.controllers(i).messagesEnh.Add(New MessageItem(90016, "Vocera: Peer to Peer blocking is enabled. It must be disabled  globally (4.0) and in  Vocera service WLANs (4.2+)"))
                            End If
                            If elem.LoadBalancing Then
                                ' The finding depends on the global setting: 90021 is added when
                                ' load balancing is on both globally and on the WLAN, and 90020
                                ' when it is on the WLAN only.
                                If MDIMain.CurrentConfigSet.controllers(i).LoadBalancing Then
                                    MDIMain.CurrentConfigSet.controllers(i).messagesEnh.Add(New MessageItem(90021, "Vocera: Load balancing is enabled on the wlan and globally, this can generate problems on voice services: " + elem.ssid))
                                Else
                                    MDIMain.CurrentConfigSet.controllers(i).messagesEnh.Add(New MessageItem(90020, "Vocera: Load balancing is enabled on the wlan, but globally is disabled. The feature is not active, but for precaution is recommended also to disable on WLAN configuration: " + elem.ssid))
                                End If
                            End If

                            ' Only "Mandatory" WMM is reported. Every other WMM value passes.
                            If elem.WMM = "Mandatory" Then
                                MDIMain.CurrentConfigSet.controllers(i).messagesEnh.Add(New MessageItem(90024, "Vocera: SSID " + elem.ssid + " has WMM enabled. It should be disabled or optional"))
                            End If

                            If elem.DHCPReq Then
                                MDIMain.CurrentConfigSet.controllers(i).messagesEnh.Add(New MessageItem(90025, "Vocera: SSID " + elem.ssid + " has DHCP required enabled. It must be disabled "))
                            End If

                            ' A timeout of 0 is skipped, and 28800 seconds (8 hours) or more
                            ' passes. For example, 3600 satisfies 0 < 3600 < 28800 and fires.
                            If elem.SessionTimeout > 0 And elem.SessionTimeout < 28800 Then
                                MDIMain.CurrentConfigSet.controllers(i).messagesEnh.Add(New MessageItem(90031, "Vocera:  Session timeout should be 8h or higher to minimize voice disruptions"))
                            End If

                            ' Any positive exclusion timer adds 90029. The timer's length is not
                            ' considered.
                            If elem.ExclusionTimer > 0 Then
                                MDIMain.CurrentConfigSet.controllers(i).messagesEnh.Add(New MessageItem(90029, "Vocera: Client exclusion is enabled, this may generate issues on voice wlans if device is excluded. Correct setting may depend on your security policies."))
                            End If

                            ' This fires only when the global DTIM is 0, which is exactly the case
                            ' the global check skips. Unlike that check, it does not depend on
                            ' Version. For example, a global value of 0 with a WLAN DTIM of 3
                            ' reports 3 for that WLAN's profile.
                            If MDIMain.CurrentConfigSet.controllers(i).DTMI80211b = 0 And Not elem.DTIM80211b = 1 Then
                                MDIMain.CurrentConfigSet.controllers(i).messagesEnh.Add(New MessageItem(90003, "Vocera: DTIM value should be 1, currently it is " & elem.DTIM80211b & ", check in WLAN " & elem.profile & " Configuration"))
                            End If
                            ' j counts only the WLANs that passed the Platinum QoS test.
                            j += 1
                        End If
                        ' hh counts enabled WLANs of any QoS.
                        If elem.status Then
                            hh += 1
                        End If
                    Next
                    ' hh counts all enabled WLANs, so 6 or more fire this message.
                    If hh > 5 Then MDIMain.CurrentConfigSet.controllers(i).messagesEnh.Add(New MessageItem(90028, "Vocera: More than 5 WLANs are enabled, depending on AP Group settings, this may generate a high RF utilization"))
                    ' When j is still 0, none of this controller's WLANs matched either Platinum
                    ' string. A controller with no WLANs at all never reaches this check.
                    If j = 0 Then
                        MDIMain.CurrentConfigSet.controllers(i).messagesEnh.Add(New MessageItem(90012, "Vocera: No Platinum level WLAN found"))
                    End If
                End If

            Next

            'checking max power level on Aps

            For i = 0 To MDIMain.CurrentConfigSet.aps.Count - 1

                ' Only slot(0) of each AP is examined, and only when its Band is 0 and it has
                ' power levels. And does not short-circuit here, so Band is read even when the
                ' list is empty. The list is only indexed inside the nested If.
                If MDIMain.CurrentConfigSet.aps(i).slot(0).TXPowerLevels.Count > 0 And MDIMain.CurrentConfigSet.aps(i).slot(0).Band = 0 Then
                    ' Power is used as the position in TXPowerLevels, and the level stored there
                    ' is compared with 14. For example, a stored level of 17 fires, while 14
                    ' passes.
                    If MDIMain.CurrentConfigSet.aps(i).slot(0).TXPowerLevels.Item(MDIMain.CurrentConfigSet.aps(i).slot(0).Power) > 14 Then
                        MDIMain.CurrentConfigSet.aps(i).messagesEnh.Add(New MessageItem(90010, "Vocera: AP has TX power level higher than 14 dBm, not recommended. Current power level: " & MDIMain.CurrentConfigSet.aps(i).slot(0).TXPowerLevels.Item(MDIMain.CurrentConfigSet.aps(i).slot(0).Power)))
                    End If

                End If
            Next
        Catch ex As Exception
            ' Get the stack trace of the current method
            Dim st = New StackTrace()
            ' Get the top stack frame
            Dim sf = st.GetFrame(0)
            ' Get the method name from the stack frame
            Dim line = sf.GetMethod().Name
            ' A new StackTrace taken here has this method at frame 0, so line holds the method
            ' name rather than a line number. The user is shown that name, the exception message
            ' and the stack trace.
            ErrorBox.notify("Processing Error", "Error on " & line, "Please send config file to support@vendor.example." & vbNewLine & vbNewLine & "Exception message:" & vbNewLine & ex.Message & vbNewLine & "Exception Data:" & vbNewLine & ex.StackTrace, "Checking Vocera")
            ' The guard matters because the code indexes at Count. With an empty controller list,
            ' that index would raise a second exception inside the handler.
            If MDIMain.CurrentConfigSet.controllers.Count > 0 Then
                ' The 10011 marker goes on the controller at position Count, which is the last one
                ' under the 1-based indexing used above. It goes there even when a different
                ' controller, or the AP loop, raised the error.
                MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10011, "Exception catch parsing file " & line))
            End If

        End Try
    End Sub

#End Region


End Module
