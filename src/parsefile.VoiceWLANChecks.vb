' Audits each loaded controller's WLANs for voice readiness and writes the export outputs the user
' has switched on. CheckVoiceWLANConfig walks the controllers in the shared
' MDIMain.CurrentConfigSet and treats any WLAN whose QoS is Platinum as a voice WLAN. For every
' recommended setting such a WLAN misses, it appends a numbered MessageItem to that controller's
' messagesEnh list. Exports does not depend on those checks. It reads My.Settings and
' MDIMain.DoSiteSummary to decide which warning, access-point, nearby, controller and HTML outputs
' to write under one filename.
Option Strict Off
Option Explicit On

Imports System.IO

Partial Module parsefile

#Region "Check Voice WLAN general config"
    ''' <summary>
    ''' Only adds findings and never changes the configuration. Each check has a fixed message code,
    ''' except that both DTIM band checks share 40009 and differ only in their text.
    ''' </summary>
    Public Sub CheckVoiceWLANConfig()
        Try
            Dim controllerCount As Integer
            Dim currentWlan As wlan
            ' Counts the Platinum WLANs on the controller currently being checked; it is cleared
            ' after each controller so the totals never mix.
            Dim VoiceWLAN As Integer
            VoiceWLAN = 0
            ' Controllers are addressed by position from 1 to Count, the same indexing the catch
            ' block relies on when it picks the last controller.
            For controllerCount = 1 To MDIMain.CurrentConfigSet.controllers.Count
                ' A controller with no WLANs is skipped entirely, so it receives neither voice
                ' findings nor the 40023 "no platinum SSID" message.
                If MDIMain.CurrentConfigSet.controllers(controllerCount).WLANs.Count > 0 Then
                    For Each currentWlan In MDIMain.CurrentConfigSet.controllers(controllerCount).WLANs
                        With currentWlan
                            ' Either QoS label marks a voice WLAN; any other QoS string bypasses
                            ' every check below for that WLAN.
                            If .QoS = "Platinum (voice)" Or .QoS = "Platinum" Then
                                VoiceWLAN = VoiceWLAN + 1

                                If .WMM = "Disabled" Then
                                    MDIMain.CurrentConfigSet.controllers(controllerCount).messagesEnh.Add(New MessageItem(40017, "Voice: SSID " & .ssid & " has WMM disabled. It should be optional or enabled for voice if using 7921"))
                                End If

                                If .DHCPReq Then
                                    MDIMain.CurrentConfigSet.controllers(controllerCount).messagesEnh.Add(New MessageItem(40018, "Voice: SSID " & .ssid & " has DHCP Required enabled. It must be disabled for voice"))
                                End If

                                ' InStr returns 0 when the text is absent, so a Mode7920 value
                                ' without "ap-cac-limit" is reported. "client-cac-limit" does not
                                ' contain that text and is tested separately below.
                                If InStr(.Mode7920, "ap-cac-limit") = 0 Then
                                    MDIMain.CurrentConfigSet.controllers(controllerCount).messagesEnh.Add(New MessageItem(40019, "Voice: SSID " & .ssid & " does not have AP CAC limit enabled"))
                                End If

                                If InStr(.Mode7920, "client-cac-limit") > 0 Then
                                    MDIMain.CurrentConfigSet.controllers(controllerCount).messagesEnh.Add(New MessageItem(40020, "Voice: SSID " & .ssid & " has Client CAC limit enabled, must be disabled"))
                                End If

                                ' This is a substring test, so any MFPClient value containing
                                ' "Enabled" is reported.
                                If InStr(.MFPClient, "Enabled") > 0 Then
                                    MDIMain.CurrentConfigSet.controllers(controllerCount).messagesEnh.Add(New MessageItem(40021, "Voice: SSID " & .ssid & " has Client MFP as enabled, must be either optional or disabled"))
                                End If

                                ' Only these two exact strings pass; a value such as "802.1P
                                ' (Tag=4)" or "None" is reported.
                                If .WiredProtocol <> "802.1P (Tag=5)" And .WiredProtocol <> "802.1P (Tag=6)" Then
                                    MDIMain.CurrentConfigSet.controllers(controllerCount).messagesEnh.Add(New MessageItem(40022, "Voice: SSID " & .ssid & " Platinum QoS settings are not set to 802.1p 5 or 6, check in Controller QoS Profiles"))
                                End If

                                ' Zero counts as disabled and is accepted. Only timeouts from 1 to
                                ' 14 are flagged, so 10 is reported while 0 and 1800 are not.
                                If .SessionTimeout < 15 And .SessionTimeout > 0 Then
                                    MDIMain.CurrentConfigSet.controllers(controllerCount).messagesEnh.Add(New MessageItem(40029, "Voice: Session timeout should be either disabled (zero) or high, to avoid voice disruptions during authentication, WLAN:" & .ssid & ", Current Timeout:" & .SessionTimeout))
                                End If

                                ' Val reads a leading number and gives 0 for non-numeric text. "1"
                                ' is therefore reported, while "0" or text with no leading digits
                                ' is not.
                                If Val(.MACFilter) <> 0 Then
                                    MDIMain.CurrentConfigSet.controllers(controllerCount).messagesEnh.Add(New MessageItem(40042, "Voice: Mac filtering in voice WLANs is not recommended due to potential delays on association process/roaming, WLAN:" & .ssid))
                                End If

                                ' EAP without CCKM is flagged; either setting on its own passes.
                                If .Dot1x And Not .cckm Then
                                    MDIMain.CurrentConfigSet.controllers(controllerCount).messagesEnh.Add(New MessageItem(40030, "Voice: WLAN with EAP, without CCKM, roaming would be disrupted, WLAN:" & .ssid))
                                End If

                                ' The per-WLAN DTIM value is checked only when the
                                ' controller-level field is 0; any other controller value skips
                                ' this band.
                                If MDIMain.CurrentConfigSet.controllers(controllerCount).DTMI80211a = 0 Then
                                    If .DTIM80211a <> 2 Then
                                        MDIMain.CurrentConfigSet.controllers(controllerCount).messagesEnh.Add(New MessageItem(40009, "Voice: DTIM value should be 2, currently it is " & .DTIM80211a & ", check in WLAN 802.11a Configuration"))
                                    End If
                                End If

                                If MDIMain.CurrentConfigSet.controllers(controllerCount).DTMI80211b = 0 Then
                                    If .DTIM80211b <> 2 Then
                                        MDIMain.CurrentConfigSet.controllers(controllerCount).messagesEnh.Add(New MessageItem(40009, "Voice: DTIM value should be 2, currently it is " & .DTIM80211b & ", check in WLAN 802.11b Configuration"))
                                    End If
                                End If

                                If .Peer2PeerBlock Then
                                    MDIMain.CurrentConfigSet.controllers(controllerCount).messagesEnh.Add(New MessageItem(40032, "Voice: WLAN Peer to Peer blocking is enabled, this is not recommended if using Voice services on this WLAN:" & .ssid))
                                End If

                                ' Both conditions must hold: a TKIP WLAN with a zero hold-off
                                ' passes, and so does a non-TKIP WLAN with any hold-off.
                                If .TKIPHoldoff > 0 And .WPATKIP Then
                                    MDIMain.CurrentConfigSet.controllers(controllerCount).messagesEnh.Add(New MessageItem(40033, "Voice: WLAN has TKIP as L2 policy, and Hold Down timer is not disabled, this is not recommended, as it may cause voice problems in case of MIC errors introduced by other devices, " & .ssid))
                                End If

                                If .ExclusionTimer > 0 Then
                                    MDIMain.CurrentConfigSet.controllers(controllerCount).messagesEnh.Add(New MessageItem(40034, "Voice: WLAN has exclusion timer enabled, it is recommended to disable in  voice WLANs to allow faster recovery: " & .ssid))
                                End If

                                If Not .AironetExtensions Then
                                    MDIMain.CurrentConfigSet.controllers(controllerCount).messagesEnh.Add(New MessageItem(40039, "Voice: Aironet Extensions are disabled, it is recommended to enable them, WLAN: " & .ssid))
                                End If

                                ' When load balancing is on for the WLAN, exactly one of 40045 or
                                ' 40046 is added, chosen by the controller-wide flag.
                                If .LoadBalancing Then
                                    If MDIMain.CurrentConfigSet.controllers(controllerCount).LoadBalancing Then
                                        MDIMain.CurrentConfigSet.controllers(controllerCount).messagesEnh.Add(New MessageItem(40045, "Voice: Load balancing is enabled on the wlan, and globally, this can generate problems on voice services: " & .ssid))
                                    Else
                                        MDIMain.CurrentConfigSet.controllers(controllerCount).messagesEnh.Add(New MessageItem(40046, "Voice: Load balancing is enabled on the wlan, but globally is disabled. The feature is not active, but for precaution is recommended also to disable on WLAN configuration: " & .ssid))

                                    End If
                                End If

                                ' This is an exact match, so every other radio policy, including
                                ' combined-band ones, receives the advisory 40049.
                                If .RadioPolicy <> "802.11a only" Then
                                    MDIMain.CurrentConfigSet.controllers(controllerCount).messagesEnh.Add(New MessageItem(40049, "Voice: If your RF coverage is adequate, it is  advisable to use 11a band for voice deployments, as it offers more channels and less interference than 11b band. A proper site survey should be done first to ensure coverage for 11a band. WLAN: " & .ssid))
                                End If

                                ' Only exactly 100 passes; both 0 and 200 are reported.
                                If .scandefertime <> 100 Then
                                    MDIMain.CurrentConfigSet.controllers(controllerCount).messagesEnh.Add(New MessageItem(40051, "Voice: Scan defer time should be enabled, ideally with 100ms as defer time. Wlan: " & .ssid))

                                End If

                                ' This is a plain substring match on the text "5,6", so "4,5,6"
                                ' passes while "6,5" or "5,7" is reported.
                                If InStr(.scandefer, "5,6") = 0 Then
                                    'Scan defer priorities should contain 5,6
                                    MDIMain.CurrentConfigSet.controllers(controllerCount).messagesEnh.Add(New MessageItem(40052, "Voice: Scan defer priorities should contain 5,6. Wlan: " & .ssid))
                                End If

                                ' Any tolerance below 5000 is reported; 5000 or higher passes.
                                If .CCKMTolerance < 5000 Then
                                    MDIMain.CurrentConfigSet.controllers(controllerCount).messagesEnh.Add(New MessageItem(40053, "Voice: CCKM tolerance should be set to 5000 to reduce possible CCKM errors on roaming" & .ssid))

                                End If

                            End If
                        End With
                    Next
                    ' Evaluated once all of this controller's WLANs are done: a count of 0 gives
                    ' 40023, 1 gives nothing, and 2 or more gives 40040.
                    If VoiceWLAN = 0 Then
                        MDIMain.CurrentConfigSet.controllers(controllerCount).messagesEnh.Add(New MessageItem(40023, "Voice: No platinum level SSID found, voice checks could not complete, ensure you have the voice SSID configured with Platinum QoS, then get a new show run-config and run it again"))
                    Else
                        If VoiceWLAN > 1 Then
                            MDIMain.CurrentConfigSet.controllers(controllerCount).messagesEnh.Add(New MessageItem(40040, "Voice: More than one WLAN with Platinum level found. Check if this is intentional (for example servicing 7920/7921). Not recommended otherwise"))
                        End If
                    End If
                End If
                ' Without this reset the next controller would inherit this controller's count and
                ' could skip 40023 or wrongly receive 40040.
                VoiceWLAN = 0
            Next

        Catch ex As Exception
            ' Frame 0 of a fresh stack trace is this method, so the name shown and logged is
            ' CheckVoiceWLANConfig.
            Dim currentMethod = (New System.Diagnostics.StackTrace).GetFrame(0).GetMethod.Name
            ErrorBox.notify("Processing Error", "Error on " & currentMethod,
                "Please send config file to config-team@mail.example." & vbNewLine & vbNewLine &
                    "Exception message:" & vbNewLine & ex.Message,
            "Checking Voice WLAN Config")
            ' The exception ends the loop, so later controllers go unchecked while findings
            ' already added stay in place. The note is attached to the last controller, which may
            ' not be the one that failed. The Count guard prevents indexing an empty collection.
            If MDIMain.CurrentConfigSet.controllers.Count > 0 Then
                MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10011, "Exception catch parsing file " & currentMethod))
            End If
        End Try

    End Sub
#End Region

    ''' <summary>
    ''' The filename is passed unchanged to every exporter. Each output is gated on its own and
    ''' written in this fixed order, so nothing is written when every switch is off.
    ''' </summary>
    Public Sub Exports(ByVal filename)

        If My.Settings.ExportWarnings Then
            ' Delimiter is a module-level value, shared with the controller-info export below.
            ExportWarnings(filename, Delimiter)
        End If

        If My.Settings.exportAPList Then
            report1.ExportAPs(filename)
        End If

        If My.Settings.ExportNearby Then
            report1.ExportNearby(filename)
        End If

        If My.Settings.ExportSeeme Then
            report1.ExportSeeme(filename)
        End If

        If My.Settings.ExportControllerInfo Then
            ExportControllerInfo(filename, Delimiter)
        End If

        ' The HTML site summary is driven by a flag on MDIMain rather than by a saved setting like
        ' the other outputs.
        If MDIMain.DoSiteSummary = True Then
            report1.ReportHtml(filename)
        End If
    End Sub

End Module
