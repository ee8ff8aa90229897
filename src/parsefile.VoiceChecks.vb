' Audits each loaded controller's settings against a fixed set of voice-service recommendations
' and records one MessageItem per deviation found. CheckVoiceConfig walks
' MDIMain.CurrentConfigSet.controllers in order and runs independent checks on each controller,
' covering both the 2.4 GHz (11b/g) and 5 GHz (11a) bands. Each finding goes into that
' controller's messagesEnh list; nothing is returned. A finding pairs a numeric code with a text,
' and several codes are shared by a 2.4 GHz and a 5 GHz check, so only the text tells the band
' apart. An exception stops all remaining checks, raises an ErrorBox notification and, if any
' controllers exist, logs code 10011 on the last one.
Option Strict Off
Option Explicit On

Imports System.Collections.Generic
Imports System.Text.RegularExpressions
Imports System.Diagnostics
Partial Module parsefile


    '########################################################
    'Verify VOICE Config
    '########################################################
    Public Sub CheckVoiceConfig()
        ' Index into controllers, running from 1 through Count, so the collection is addressed
        ' from 1, and an empty collection runs no checks at all.
        Dim j As Integer
        ' Scratch message text; each check overwrites it just before building its MessageItem, so
        ' no text carries over from one check to the next.
        Dim f As String
        ' Scratch finding code, overwritten by each check in the same way as f.
        Dim i_sev As Integer
        ' The Try wraps the whole loop, so an exception on one controller skips its remaining
        ' checks and every later controller, while messages already added stay in place.
        Try

            ' The If blocks below are independent, so a controller can collect any number of
            ' messages in one pass, and their order here sets the order of entries in messagesEnh.
            For j = 1 To MDIMain.CurrentConfigSet.controllers.Count
                If MDIMain.CurrentConfigSet.controllers(j).ARPUnicast Then
                    i_sev = 40008
                    f = "Voice: ARP unicast is enabled, it must be in disable state, check in network config"
                    ' Findings are only appended; nothing in this routine clears messagesEnh, so
                    ' entries already on the controller remain ahead of these.
                    MDIMain.CurrentConfigSet.controllers(j).messagesEnh.Add(New MessageItem(i_sev, f))
                End If
                'Check for DTI valid value
                If MDIMain.CurrentConfigSet.controllers(j).DTMI80211b <> 2 And MDIMain.CurrentConfigSet.controllers(j).DTMI80211b > 0 Then
                    ' Reached only when DTMI80211b is positive and not 2, so 0 or a negative value
                    ' is skipped; a value of 3 yields "currently it is 3".
                    i_sev = 40009
                    f = "Voice: DTIM value should be 2, currently it is " & MDIMain.CurrentConfigSet.controllers(j).DTMI80211b & ", check in 802.11b Configuration"
                    MDIMain.CurrentConfigSet.controllers(j).messagesEnh.Add(New MessageItem(i_sev, f))
                End If
                'Check for Beacon Internal value on 802.11b/g Network config
                If MDIMain.CurrentConfigSet.controllers(j).BeaconInterval80211b <> 100 Then
                    ' Unlike the DTIM test, there is no positive guard here, so 0 is also
                    ' reported; a value of 102 yields "currently it is 102".
                    i_sev = 40010
                    f = "Voice: Beacon Interval should be 100, currently it is " & MDIMain.CurrentConfigSet.controllers(j).BeaconInterval80211b & ", check in 802.11b Configuration"
                    MDIMain.CurrentConfigSet.controllers(j).messagesEnh.Add(New MessageItem(i_sev, f))
                End If
                'Check for short preamble on 802.11b Config
                If MDIMain.CurrentConfigSet.controllers(j).ShortPreamble <> "True" Then
                    ' The setting is compared with the text "True", so any other value, including
                    ' an empty one, produces finding 40011.
                    i_sev = 40011
                    f = "Voice: Short Preamble should be enabled if using B2000 badges. Check in 802.11b Configuration. Leave unchanged for newer Vocera models"
                    MDIMain.CurrentConfigSet.controllers(j).messagesEnh.Add(New MessageItem(i_sev, f))
                End If
                'Check low data rates should be desabled in 802.11b
                If MDIMain.CurrentConfigSet.controllers(j).BRate1mbps <> "Disabled" Or MDIMain.CurrentConfigSet.controllers(j).BRate2mbps <> "Disabled" Then
                    ' Either rate not exactly "Disabled" triggers this, and one message covers
                    ' both; 1 Mbps "Disabled" with 2 Mbps "Supported" is still reported.
                    i_sev = 40012
                    f = "Voice: Low data rates (1 and 2 mbps) must be disabled for voice, check in 802.11b Network Configuration"
                    MDIMain.CurrentConfigSet.controllers(j).messagesEnh.Add(New MessageItem(i_sev, f))
                End If
                'Check 5.5 mbps rate
                If MDIMain.CurrentConfigSet.controllers(j).BRate5mbps <> "Disabled" Then
                    ' Uses the same exact-match test, so "Supported", "Mandatory" or any
                    ' unrecognised text for 5.5 Mbps produces 40013.
                    i_sev = 40013
                    f = "Voice: 5.5 mbps should be disabled for voice, check in 802.11b Network Configuration. This depends on phone density versus desired cell size"
                    MDIMain.CurrentConfigSet.controllers(j).messagesEnh.Add(New MessageItem(i_sev, f))
                End If
                'Check VoiceACM80211b
                If Not MDIMain.CurrentConfigSet.controllers(j).VoiceACM80211b Then
                    ' Reported when VoiceACM80211b is False; the 5 GHz counterpart further down
                    ' uses 40016 instead.
                    i_sev = 40015
                    f = "Voice: ACM is not enabled, check in 802.11b Voice Configuration"
                    MDIMain.CurrentConfigSet.controllers(j).messagesEnh.Add(New MessageItem(i_sev, f))
                End If
                'Check DataRate 12
                If MDIMain.CurrentConfigSet.controllers(j).BRate12mbps = "Disabled" Then
                    ' This test runs in the opposite direction from the low-rate tests: only the
                    ' exact "Disabled" state reports, so "Supported", "Mandatory" or unexpected
                    ' text all pass.
                    i_sev = 40044
                    f = "Voice: 12 mbps rate should be enabled or mandatory, as it is the default PHY rate for 7921. This can be an issue on 7921 firmware 1.2.1 or later. Check 11b band"
                    MDIMain.CurrentConfigSet.controllers(j).messagesEnh.Add(New MessageItem(i_sev, f))
                End If
                If MDIMain.CurrentConfigSet.controllers(j).ARate12mbps = "Disabled" Then
                    ' Shares code 40044 with the 2.4 GHz test above; only the closing band word in
                    ' the text differs.
                    i_sev = 40044
                    f = "Voice: 12 mbps rate should be enabled or mandatory, as it is the default PHY rate for 7921. This can be an issue on 7921 firmware 1.2.1 or later. Check 11a band"
                    MDIMain.CurrentConfigSet.controllers(j).messagesEnh.Add(New MessageItem(i_sev, f))
                End If
                'Check for valid DTI value
                If MDIMain.CurrentConfigSet.controllers(j).DTMI80211a <> 2 And MDIMain.CurrentConfigSet.controllers(j).DTMI80211a > 0 Then
                    ' Uses the same positive-and-not-2 guard as the 2.4 GHz DTIM check and shares
                    ' code 40009 with it.
                    i_sev = 40009
                    f = "Voice: DTIM value should be 2, currently it is " & MDIMain.CurrentConfigSet.controllers(j).DTMI80211a & ", check in 802.11a Configuration"
                    MDIMain.CurrentConfigSet.controllers(j).messagesEnh.Add(New MessageItem(i_sev, f))
                End If
                'Check for Beacon internal value on 802.11a Network config
                If MDIMain.CurrentConfigSet.controllers(j).BeaconInterval80211a <> 100 Then
                    ' Shares 40010 with the 2.4 GHz beacon check, and 0 is reported here too.
                    i_sev = 40010
                    f = "Voice: Beacon Interval should be 100, currently it is " & MDIMain.CurrentConfigSet.controllers(j).BeaconInterval80211a & ", check in 802.11a Configuration"
                    MDIMain.CurrentConfigSet.controllers(j).messagesEnh.Add(New MessageItem(i_sev, f))
                End If
                'Check low data rates should be desabled in 802.11a
                If MDIMain.CurrentConfigSet.controllers(j).ARate6mbps <> "Disabled" Or MDIMain.CurrentConfigSet.controllers(j).ARate9mbps <> "Disabled" Then
                    ' Either 6 or 9 Mbps not exactly "Disabled" yields a single 40028 message for
                    ' the band.
                    i_sev = 40028
                    f = "Voice: Low data rates (6 and 9 mbps) should be disabled for voice, check in 802.11a Network Configuration (7921 recommendations)"
                    MDIMain.CurrentConfigSet.controllers(j).messagesEnh.Add(New MessageItem(i_sev, f))
                End If
                'Check ACM Status on 802.11a Voice config
                If Not MDIMain.CurrentConfigSet.controllers(j).VoiceACM80211a Then
                    ' Reported when VoiceACM80211a is False.
                    i_sev = 40016
                    f = "Voice: ACM is not enabled, check in 802.11a Voice Configuration"
                    MDIMain.CurrentConfigSet.controllers(j).messagesEnh.Add(New MessageItem(i_sev, f))
                End If
                'Check Global Peer to Peer
                If MDIMain.CurrentConfigSet.controllers(j).Peer2PeerBlock = True Then
                    ' Reported only when global blocking is True.
                    i_sev = 40031
                    f = "Voice: Global Peer to Peer blocking is enabled, this is not recommended for Voice services"
                    MDIMain.CurrentConfigSet.controllers(j).messagesEnh.Add(New MessageItem(i_sev, f))
                End If
                If MDIMain.CurrentConfigSet.controllers(j).VoiceMaxBandwidth80211b <> 75 Then
                    ' The recommended 75 is concatenated as a literal, so the text states the
                    ' target and not the controller's current value; any other value, 0 included,
                    ' reports 40036.
                    i_sev = 40036
                    f = "Voice: Max RF bandwidth is not matching the recommended: " & 75 & " in 11b/g band"
                    MDIMain.CurrentConfigSet.controllers(j).messagesEnh.Add(New MessageItem(i_sev, f))
                End If
                If MDIMain.CurrentConfigSet.controllers(j).VoiceMaxBandwidth80211a <> 75 Then
                    i_sev = 40036
                    f = "Voice: Max RF bandwidth is not matching the recommended: " & 75 & " in 11a band"
                    MDIMain.CurrentConfigSet.controllers(j).messagesEnh.Add(New MessageItem(i_sev, f))
                End If
                'Check for Max Reserved Bandwidth 
                If MDIMain.CurrentConfigSet.controllers(j).VoiceReservedBandwidth80211a <> 6 Then
                    ' The target here is 6, and both bands share 40037; this pair runs 11a before
                    ' 11b, the reverse of the bandwidth pair above, which decides their order in
                    ' messagesEnh.
                    i_sev = 40037
                    f = "Voice: Max reserved roaming bandwidth is not matching the recommended: " & 6 & " in 11a band"
                    MDIMain.CurrentConfigSet.controllers(j).messagesEnh.Add(New MessageItem(i_sev, f))
                End If
                If MDIMain.CurrentConfigSet.controllers(j).VoiceReservedBandwidth80211b <> 6 Then
                    i_sev = 40037
                    f = "Voice: Max reserved roaming bandwidth is not matching the recommended: " & 6 & " in 11b/g band"
                    MDIMain.CurrentConfigSet.controllers(j).messagesEnh.Add(New MessageItem(i_sev, f))
                End If
                'Check TSM
                If MDIMain.CurrentConfigSet.controllers(j).TSM11b = False Then
                    ' An advisory finding raised whenever TSM11b is False; TSM11a is checked the
                    ' same way just below with the same code.
                    i_sev = 40038
                    f = "Voice: Traffic Stream Metrics collection is disabled. It is recommended, although not mandatory, to enable it in 11b/g band"
                    MDIMain.CurrentConfigSet.controllers(j).messagesEnh.Add(New MessageItem(i_sev, f))
                End If
                If MDIMain.CurrentConfigSet.controllers(j).TSM11a = False Then
                    i_sev = 40038
                    f = "Voice: Traffic Stream Metrics collection is disabled. It is recommended, although not mandatory, to enable it in 11a band"
                    MDIMain.CurrentConfigSet.controllers(j).messagesEnh.Add(New MessageItem(i_sev, f))
                End If
                'Check 802.11b/g high data rate state
                If MDIMain.CurrentConfigSet.controllers(j).BRate36Mbps = "Supported" Or
                            MDIMain.CurrentConfigSet.controllers(j).BRate36Mbps = "Mandatory" Or
                            MDIMain.CurrentConfigSet.controllers(j).BRate48mbps = "Supported" Or
                            MDIMain.CurrentConfigSet.controllers(j).BRate48mbps = "Mandatory" Or
                            MDIMain.CurrentConfigSet.controllers(j).BRate54Mbps = "Supported" Or
                            MDIMain.CurrentConfigSet.controllers(j).BRate54Mbps = "Mandatory" Then
                    ' Any one of 36, 48 or 54 Mbps in "Supported" or "Mandatory" triggers 40041,
                    ' so 54 Mbps "Supported" alone is enough; only when none of the three is in
                    ' either state does the check stay silent.
                    i_sev = 40041
                    f = "Voice: Depending on your RF coverage, and desired call density, it may be recommended to disable high data rates for voice services (36, 48, 54 mbps) in 11b/g band"
                    MDIMain.CurrentConfigSet.controllers(j).messagesEnh.Add(New MessageItem(i_sev, f))
                End If
                'Check 802.11a high data rate state
                If MDIMain.CurrentConfigSet.controllers(j).ARate36Mbps = "Supported" Or
                            MDIMain.CurrentConfigSet.controllers(j).ARate36Mbps = "Mandatory" Or
                            MDIMain.CurrentConfigSet.controllers(j).ARate48mbps = "Supported" Or
                            MDIMain.CurrentConfigSet.controllers(j).ARate48mbps = "Mandatory" Or
                            MDIMain.CurrentConfigSet.controllers(j).ARate54Mbps = "Supported" Or
                            MDIMain.CurrentConfigSet.controllers(j).ARate54Mbps = "Mandatory" Then
                    ' Applies the same any-of-three rule to the 11a rates, sharing 40041.
                    i_sev = 40041
                    f = "Voice: Depending on your RF coverage, and desired call density, it may be recommended to disable high data rates for voice services (36, 48, 54 mbps) in 11a band"
                    MDIMain.CurrentConfigSet.controllers(j).messagesEnh.Add(New MessageItem(i_sev, f))
                End If
                If (MDIMain.CurrentConfigSet.controllers(j).VoiceOptimization11a Or MDIMain.CurrentConfigSet.controllers(j).VoiceOptimization11b) And MDIMain.CurrentConfigSet.controllers(j).Feature11n Then
                    ' Requires Feature11n to be True plus at least one band's VoiceOptimization
                    ' flag; with Feature11n False nothing is reported whatever the optimization
                    ' settings.
                    i_sev = 40047
                    f = "Voice: Low Latency Mac or Voice optimizations, are not supported currently with 802.11n Aps models. This must be disabled"
                    MDIMain.CurrentConfigSet.controllers(j).messagesEnh.Add(New MessageItem(i_sev, f))
                End If
                'Check client low SNR controller 2.4 GHz
                If MDIMain.CurrentConfigSet.controllers(j).ClientLowSNRControllerB > ((MDIMain.CurrentConfigSet.controllers(j).ClientHighSNRControllerB + MDIMain.CurrentConfigSet.controllers(j).ClientLowSNRControllerB) * 10) / 100 Then
                    ' The threshold is 10 percent of total clients (high plus low SNR), and "/"
                    ' divides as floating point; with high 80 and low 12 the total is 92, the
                    ' threshold is 9.2 and 12 exceeds it, so the text ends "Low SNR Count:12
                    ' Total Clients: 92". With high 91 and low 9 the threshold is 10 and nothing
                    ' is reported, and with both zero 0 > 0 is false.
                    i_sev = 40048
                    f = "Voice: Percentage of clients with low SNR detected, it may be indication of poor RF coverage or bad roaming in clients. 2.4 GHz Low SNR Count:" &
               MDIMain.CurrentConfigSet.controllers(j).ClientLowSNRControllerB & "  Total Clients: " &
                (MDIMain.CurrentConfigSet.controllers(j).ClientHighSNRControllerB + MDIMain.CurrentConfigSet.controllers(j).ClientLowSNRControllerB)
                    MDIMain.CurrentConfigSet.controllers(j).messagesEnh.Add(New MessageItem(i_sev, f))
                End If
                'Check client low SNR controller 5 GHz
                If MDIMain.CurrentConfigSet.controllers(j).ClientLowSNRControllerA > ((MDIMain.CurrentConfigSet.controllers(j).ClientHighSNRControllerA + MDIMain.CurrentConfigSet.controllers(j).ClientLowSNRControllerA) * 10) / 100 Then
                    ' Applies the same 10 percent rule to the 5 GHz counters and shares code
                    ' 40048.
                    i_sev = 40048
                    f = "Voice: Percentage of clients with low SNR detected, it may be indication of poor RF coverage or bad roaming in clients. 5.0 GHz Low SNR Count:" &
               MDIMain.CurrentConfigSet.controllers(j).ClientLowSNRControllerA & "  Total Clients: " &
                (MDIMain.CurrentConfigSet.controllers(j).ClientHighSNRControllerA + MDIMain.CurrentConfigSet.controllers(j).ClientLowSNRControllerA)
                    MDIMain.CurrentConfigSet.controllers(j).messagesEnh.Add(New MessageItem(i_sev, f))
                End If
                'Check DTPC 802.11a
                If Not MDIMain.CurrentConfigSet.controllers(j).DTPC80211a Then
                    ' Reported when DTPC80211a is False; the 2.4 GHz check below shares code
                    ' 40050.
                    i_sev = 40050
                    f = "Voice: DTPC should be enabled to help adjust  TX power in client to match AP and prevent half-way voice issues. Found in  in 11a band"
                    MDIMain.CurrentConfigSet.controllers(j).messagesEnh.Add(New MessageItem(i_sev, f))
                End If
                'Check DTPC 802.11b
                If Not MDIMain.CurrentConfigSet.controllers(j).DTPC80211b Then
                    i_sev = 40050
                    f = "Voice: DTPC should be enabled to help adjust  TX power in client to match AP and prevent half-way voice issues. Found in  in 11b band"
                    MDIMain.CurrentConfigSet.controllers(j).messagesEnh.Add(New MessageItem(i_sev, f))
                End If
                'Check Fearture RX SOP enabled
                If MDIMain.CurrentConfigSet.controllers(j).FeatureRXSOP Then
                    ' Reported only when FeatureRXSOP is True.
                    i_sev = 40054
                    f = "Voice: RX-SOP is in use. This can have sever impact on voice during roaming, not recommended, except for data-only networks"
                    MDIMain.CurrentConfigSet.controllers(j).messagesEnh.Add(New MessageItem(i_sev, f))
                End If
                'Verify AMPDU aggregation for voice and video priorities
                For Each singleAgg As Aggregation In MDIMain.CurrentConfigSet.controllers(j).AMPDU11a
                    ' Only entries with State True and Priority 6 or 7 count; Exit For caps this
                    ' at one 40055 message for the band even when both priorities match.
                    If singleAgg.State = True And (singleAgg.Priority = 6 Or singleAgg.Priority = 7) Then
                        i_sev = 40055
                        f = "Voice: A-MPDU aggregation is enabled for either voice or video priorities for 5GHz band"
                        MDIMain.CurrentConfigSet.controllers(j).messagesEnh.Add(New MessageItem(i_sev, f))
                        Exit For
                    End If
                Next
                ' Repeats the A-MPDU scan for the 2.4 GHz list, again stopping at the first match.
                For Each singleAgg As Aggregation In MDIMain.CurrentConfigSet.controllers(j).AMPDU11b
                    If singleAgg.State = True And (singleAgg.Priority = 6 Or singleAgg.Priority = 7) Then
                        i_sev = 40055
                        f = "Voice: A-MPDU aggregation is enabled for either voice or video priorities for 2.4GHz band"
                        MDIMain.CurrentConfigSet.controllers(j).messagesEnh.Add(New MessageItem(i_sev, f))
                        Exit For
                    End If
                Next
                ' The A-MSDU scans run only when isAffectedCSCvd06463 returns True for the
                ' controller's version. Unlike the A-MPDU scans, any entry with State True counts,
                ' whatever its priority.
                If isAffectedCSCvd06463(MDIMain.CurrentConfigSet.controllers(j).version) Then
                    For Each singleAgg As Aggregation In MDIMain.CurrentConfigSet.controllers(j).AMSDU11a
                        If singleAgg.State = True Then
                            i_sev = 40056
                            f = "Voice: A-MSDU aggregation  is in use for at least one  priority, and not using fixed WLC code for 5GHz band"
                            MDIMain.CurrentConfigSet.controllers(j).messagesEnh.Add(New MessageItem(i_sev, f))
                            Exit For
                        End If
                    Next
                    For Each singleAgg As Aggregation In MDIMain.CurrentConfigSet.controllers(j).AMSDU11b
                        If singleAgg.State = True Then
                            i_sev = 40056
                            f = "Voice: A-MSDU aggregation  is in use for at least one  priority, and not using fixed WLC code for 2.4GHz band"
                            MDIMain.CurrentConfigSet.controllers(j).messagesEnh.Add(New MessageItem(i_sev, f))
                            Exit For
                        End If
                    Next
                End If
            Next
        Catch ex As Exception
            ' Receives a method name from a new StackTrace; frame 0 of a trace built here is this
            ' method itself, so the name is CheckVoiceConfig and not the member where the
            ' exception was thrown.
            Dim code As String
            ' ------------------------------------------
            ' get the method name from stack trace
            ' ------------------------------------------
            code = New System.Diagnostics.StackTrace().GetFrame(0).GetMethod().Name
            ' ---------------------------------------------------
            ' send the error info to bug collection form
            ' ---------------------------------------------------
            ErrorBox.notify("Processing Error", "Error on " & code, "Please send config file to support@vendor.example." & vbCrLf & vbCrLf & "Exception message:" & vbCrLf & ex.Message, "Checking Voice Config")

            'catch exceptions not handled releated to parsing process
            If MDIMain.CurrentConfigSet.controllers.Count > 0 Then
                ' The Count > 0 guard avoids indexing an empty collection. Code 10011 goes on the
                ' last controller in the collection, whichever controller was being checked when
                ' the exception occurred.
                MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10011, "Exception catch parsing file " & code))
            End If
        End Try
    End Sub

End Module
