Option Strict Off
Option Explicit On

Partial Module parsefile

    ''' <summary>
    ''' Adds numbered warnings to each controller's messagesEnh list and never removes existing
    ''' ones, so calling it twice adds the same warnings twice.
    ''' </summary>
    Public Sub CheckSpectralinkConfig()
        'Lets Go
        Dim Con As Integer
        Dim arg3 As String

        Try
            ' Controllers are indexed from 1 to Count, and the error handler below relies on the
            ' same indexing.
            For Con = 1 To MDIMain.CurrentConfigSet.controllers.Count
                If MDIMain.CurrentConfigSet.controllers(Con).ARPUnicast Then
                    'Spectralink ARP unicast is enabled, please disable or remove
                    MDIMain.CurrentConfigSet.controllers(Con).messagesEnh.Add(New MessageItem(80002, "Spectralink: ARP unicast is enabled, it must be in disable state, check in network config"))
                End If

                If MDIMain.CurrentConfigSet.controllers(Con).LoadBalancing Then
                    'Spectralink Aggressive load balancing is enabled
                    MDIMain.CurrentConfigSet.controllers(Con).messagesEnh.Add(New MessageItem(80001, "Spectralink: Aggressive load balancing is enabled. Disable if providing Spectralink services"))
                End If

                If Not MDIMain.CurrentConfigSet.controllers(Con).MulticastStatus Then
                    'Spectralink Multicast forwarding should be enabled
                    MDIMain.CurrentConfigSet.controllers(Con).messagesEnh.Add(New MessageItem(80008, "Multicast forwarding should be enabled"))
                End If

                ' Either spelling of the multicast mode passes. Any other value, including an
                ' empty string, raises 80009.
                If MDIMain.CurrentConfigSet.controllers(Con).MulticastMode <> "Mcast" And MDIMain.CurrentConfigSet.controllers(Con).MulticastMode <> "Multicast" Then
                    'Spectralink Multicast mode should be Multicast
                    MDIMain.CurrentConfigSet.controllers(Con).messagesEnh.Add(New MessageItem(80009, "Spectralink: Multicast mode should be Multicast"))
                End If

                If MDIMain.CurrentConfigSet.controllers(Con).MulticastAddress = "224.0.1.116" Then
                    'SL-Spectralink: Multicast address must not be 224.0.1.116
                    MDIMain.CurrentConfigSet.controllers(Con).messagesEnh.Add(New MessageItem(80010, "Spectralink: Multicast address must not be 224.0.1.116"))
                End If

                ' A controller DTIM of 0 is not reported here. For that case the per-WLAN check in
                ' CheckSpectralinkWLANConfig reports each platinum WLAN's own DTIM under the same
                ' code, 80003.
                If MDIMain.CurrentConfigSet.controllers(Con).DTMI80211b <> 2 And MDIMain.CurrentConfigSet.controllers(Con).DTMI80211b > 0 Then
                    'Spectralink: DTIM value should be 2, currently it is
                    MDIMain.CurrentConfigSet.controllers(Con).messagesEnh.Add(New MessageItem(80003, "Spectralink: DTIM value should be 2, currently it is " & MDIMain.CurrentConfigSet.controllers(Con).DTMI80211b & ", check in 802.11b Configuration"))
                End If

                ' This is a string comparison, so any value other than exactly "False" warns,
                ' including an empty one.
                If MDIMain.CurrentConfigSet.controllers(Con).ShortPreamble <> "False" Then
                    'Spectralink: Short Preamble should be disabled, check in 802.11b Configuration
                    MDIMain.CurrentConfigSet.controllers(Con).messagesEnh.Add(New MessageItem(80004, "Spectralink: Short Preamble should be disabled, check in 802.11b Configuration"))
                End If

                ' A single warning covers all three low rates. Any value other than "Disabled",
                ' such as "Supported" or an empty string, triggers it.
                If MDIMain.CurrentConfigSet.controllers(Con).BRate1mbps <> "Disabled" Or MDIMain.CurrentConfigSet.controllers(Con).BRate2mbps <> "Disabled" Or MDIMain.CurrentConfigSet.controllers(Con).BRate5mbps <> "Disabled" Then
                    'SPECTRALINK: 802.11b datarates lower than 11 mbps  should be disabled. Check in 802.11b Network Configuration
                    MDIMain.CurrentConfigSet.controllers(Con).messagesEnh.Add(New MessageItem(80005, "Spectralink: 802.11b datarates lower than 11 mbps  should be disabled. Check in 802.11b Network Configuration"))
                End If

                ' Only "Mandatory" triggers this, so 802.11g rates set to "Supported" pass.
                If MDIMain.CurrentConfigSet.controllers(Con).BRate54Mbps = "Mandatory" Or MDIMain.CurrentConfigSet.controllers(Con).BRate48mbps = "Mandatory" Or MDIMain.CurrentConfigSet.controllers(Con).BRate36Mbps = "Mandatory" Or MDIMain.CurrentConfigSet.controllers(Con).BRate24mbps = "Mandatory" Or MDIMain.CurrentConfigSet.controllers(Con).BRate12mbps = "Mandatory" Or MDIMain.CurrentConfigSet.controllers(Con).BRate9mbps = "Mandatory" Or MDIMain.CurrentConfigSet.controllers(Con).BRate6mbps = "Mandatory" Then
                    'SPECTRALINK: 802.11g datarates should be disabled
                    MDIMain.CurrentConfigSet.controllers(Con).messagesEnh.Add(New MessageItem(80006, "Spectralink: Depending on phone model, 802.11g datarates should be disabled. Check in spectralink documentation"))
                End If

                If MDIMain.CurrentConfigSet.controllers(Con).DTPC80211b Then
                    'Spectralink: DTPC is not used. Check that phones have matching power to AP config
                    MDIMain.CurrentConfigSet.controllers(Con).messagesEnh.Add(New MessageItem(80007, "Spectralink: DTPC is not used. Check that phones have matching power to AP config"))
                End If

                'check Edcg parameter have been matched with Spectralink
                If MDIMain.CurrentConfigSet.controllers(Con).bEdca = "" Then
                    ' An empty EDCA value means it could not be checked, so an advisory (80016) is
                    ' raised instead of a mismatch (80015).
                    MDIMain.CurrentConfigSet.controllers(Con).messagesEnh.Add(New MessageItem(80016, "Spectralink: EDCA information, not checked (not visible if not using 4.2 and above), please validate that EDCA is set to spectralink in 802.11b advanced configuration"))
                ElseIf MDIMain.CurrentConfigSet.controllers(Con).bEdca <> "spectralink" Then
                    MDIMain.CurrentConfigSet.controllers(Con).messagesEnh.Add(New MessageItem(80015, "Spectralink: EDCA parameters is not set to spectralink, check 802.11b advanced configuration"))
                End If
            Next

        Catch ex As Exception
            ' Frame 0 is this method, so arg3 names CheckSpectralinkConfig in the error text.
            arg3 = New StackTrace().GetFrame(0).GetMethod().Name
            ErrorBox.notify("Processing Error", "Error on " & arg3, "Please send config file to support@mail.example." & vbCrLf & vbCrLf & "Exception message:" & vbCrLf & ex.Message, "Checking Spectralink Configs")
            ' Warnings added before the exception stay in place. The error note goes on the last
            ' controller, and the Count check avoids indexing an empty collection.
            If MDIMain.CurrentConfigSet.controllers.Count > 0 Then
                MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10011, "Exception catch parsing file " & arg3))
            End If
        End Try
    End Sub

    ''' <summary>
    ''' There is no Try here, so exceptions reach the caller.
    ''' </summary>
    Public Sub CheckSpectralinkWLANConfig()
        Dim Con As Integer
        Dim HasPlatinumSSID As Boolean
        Dim wlanItem As wlan

        For Con = 1 To MDIMain.CurrentConfigSet.controllers.Count
            For Each wlanItem In MDIMain.CurrentConfigSet.controllers(Con).WLANs
                ' Only WLANs with a platinum QoS are checked. Both QoS spellings count.
                If wlanItem.QoS = "Platinum (voice)" Or wlanItem.QoS = "Platinum" Then
                    HasPlatinumSSID = True

                    If wlanItem.WMM <> "Disabled" And wlanItem.WMM <> "Allowed" Then
                        '80012 	SL-SPEC-WMM-ENABLED 	Spectralink: SSID <SSID> has WMM enabled. It should be disabled or optional for Spectralink services.
                        MDIMain.CurrentConfigSet.controllers(Con).messagesEnh.Add(New MessageItem(80012, "Spectralink: SSID " & wlanItem.ssid & " has WMM enabled. It should be disabled or optional for Spectralink services"))
                    End If

                    If wlanItem.Beacon = False Then
                        'SL-SPEC-NO-BRD-SSID 	Spectralink: SSID <SSID> has broadcast SSID disabled. It should be enabled for Spectralink services.
                        MDIMain.CurrentConfigSet.controllers(Con).messagesEnh.Add(New MessageItem(80013, "Spectralink: SSID " & wlanItem.ssid & " has broadcast SSID disabled. It should be enabled for Spectralink services"))
                    End If

                    ' InStr returns 0 when the text is absent, including when Mode7920 is empty,
                    ' and that raises 80011.
                    If (InStr(wlanItem.Mode7920, "client-cac-limit") = 0) Then
                        '80011 	SL-CLIENT-CAC 	Spectralink: SSID <SSID> has Client CAC limit disabled, must be enabled
                        MDIMain.CurrentConfigSet.controllers(Con).messagesEnh.Add(New MessageItem(80011, "Spectralink: SSID " & wlanItem.ssid & " has Client CAC limit disabled, must be enabled"))
                    End If

                    ' This applies only when the controller-wide DTIM is 0. For example, a
                    ' controller DTIM of 0 and a WLAN DTIM of 1 warns "currently it is 1".
                    If MDIMain.CurrentConfigSet.controllers(Con).DTMI80211b = 0 AndAlso wlanItem.DTIM80211b <> 2 Then
                        'Spectralink: DTIM value should be 2, currently it is 
                        MDIMain.CurrentConfigSet.controllers(Con).messagesEnh.Add(New MessageItem(80003, "Spectralink: DTIM value should be 2, currently it is " & wlanItem.DTIM80211b & ", check in WLAN: " & wlanItem.profile))
                    End If

                End If

            Next

            ' This is evaluated once per controller after all its WLANs. A controller with no
            ' WLANs always gets 80014.
            If HasPlatinumSSID = False Then
                '80014 	SL-NO-PLAT-SSID 	Spectralink: No platinum level SSID found, possible incorrect configuration, or controller not intended for Spectralink support
                MDIMain.CurrentConfigSet.controllers(Con).messagesEnh.Add(New MessageItem(80014, "Spectralink: No platinum level SSID found, possible incorrect configuration, or controller not intended for Spectralink support"))
            End If

            ' This resets the flag to False before the next controller. Without it, one
            ' controller's platinum SSID would suppress 80014 on every later controller.
            HasPlatinumSSID = Nothing
        Next

    End Sub

End Module
