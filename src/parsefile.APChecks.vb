' Runs a set of configuration checks on every access point in the current configuration set and
' appends numbered MessageItem findings to each AP's messagesEnh list. For each AP with a nonzero
' controllerID, it first checks radio slots 0 and 1, then checks AP-wide settings such as
' services, credentials, addressing, TCP-MSS, mesh, flex groups, certificates and
' primary/secondary/tertiary controllers. Controller data is read through
' controllers.Item(AP.controllerID), so the controllers, their WLANs, flex groups and mngHashTable
' must already be filled before this runs. Besides adding messages, it updates shared state:
' low-SNR band counters and the controller's FeatureTCPMSS flag.
Option Strict Off
Option Explicit On

Imports System.IO
Imports System.Text.RegularExpressions

Imports System.Net


Partial Module parsefile

#Region "Check AP Module"

    ''' <summary>
    ''' Findings are only ever appended, so calling this twice on the same configuration set adds
    ''' each message a second time. Every AP that reaches the checks must have at least two slots,
    ''' because slots 0 and 1 are read directly.
    ''' </summary>
    Public Sub CheckAPGeneral()

        Dim SameSwitchNumber As Boolean
        Dim switchnamesnomatch As Boolean
        Dim Channellist() As String
        Dim channelFound As Boolean


        For Each AP In MDIMain.CurrentConfigSet.aps
            ' Next-generation APs (controllerID 0) have no classic controller to check against.
            If AP.controllerID = 0 Then Continue For

            ' Or evaluates both sides, so both slots are always tested. An empty RadioType in
            ' either slot produces one 20024 message.
            If AP.slot(1).RadioType.Length = 0 Or AP.slot(0).RadioType.Length = 0 Then
                AP.messagesEnh.Add(New MessageItem(20024, "AP: Missing configuration, information not present in file. Possible corrupted file"))
            End If

            'ENHANCEMENTS 11.04.14
            '///////////////////////////////////////////////////////////////////////////////////////////////////////////////////////

            channelFound = False


            ' Only the first two radio slots are checked, whatever else the AP holds.
            For j = 0 To 1
                ' A slot that has a radio type but was never marked as having RF data gets 10020,
                ' and the message names the slot number.
                If AP.slot(j).RadioType <> "" And AP.slot(j).RFInfo = False Then
                    AP.messagesEnh.Add(New MessageItem(10020, "General: No RF information was found for this AP on " & " Slot " & CStr(j) & " Radio"))
                End If
                ' A Channel of 0 skips the DCA list check for this slot.
                If AP.slot(j).Channel <> 0 Then
                    ' Band 0 is checked against the controller's 11b DCA list and Band 1 against
                    ' its 11a list. Any other Band value gets no DCA check.
                    Select Case AP.slot(j).Band
                        Case 0
                            channelFound = False
                            ' The list is split on commas. For example, "1,6,11," gives
                            ' "1","6","11","". With Channel 6, the scan stops at "6", and the
                            ' trailing empty entry is never a match.
                            Channellist = Split(MDIMain.CurrentConfigSet.controllers.Item(AP.controllerID).DCA11bAllowedChannels, ",")
                            'Validate on allowed channel list, to be sure that it is legal.  Anyways it will never be accepted in config page.
                            For Each allowedchannel In Channellist
                                ' Empty or non-numeric entries are skipped, so CInt only ever sees
                                ' numeric text.
                                If allowedchannel <> "" And IsNumeric(allowedchannel) Then
                                    If CInt(allowedchannel) = AP.slot(j).Channel Then
                                        channelFound = True
                                        Exit For
                                    End If
                                End If
                            Next
                            If channelFound = False Then
                                ' The message names the band, not the slot number j.
                                AP.messagesEnh.Add(New MessageItem(20028, String.Format("AP: The assigned channel is not in the DCA list. AP slot:{0} ", "802.11b")))
                            End If

                        Case 1
                            channelFound = False
                            ' Same scan as the 11b case, but it uses the controller's 11a
                            ' allowed-channel list.
                            Channellist = Split(MDIMain.CurrentConfigSet.controllers.Item(AP.controllerID).DCA11aAllowedChannels, ",")
                            'Validate on allowed channel list, to be sure that it is legal.  Anyways it will never be accepted in config page.
                            For Each allowedchannel In Channellist
                                If allowedchannel <> "" And IsNumeric(allowedchannel) Then
                                    If CInt(allowedchannel) = AP.slot(j).Channel Then
                                        channelFound = True
                                        Exit For
                                    End If
                                End If
                            Next
                            If channelFound = False Then
                                AP.messagesEnh.Add(New MessageItem(20028, String.Format("AP: The assigned channel is not in the DCA list. AP slot:{0} ", "802.11a")))
                            End If

                    End Select
                End If
                'End of ENHANCEMENTS 11.04.14
                '///////////////////////////////////////////////////////////////////////////////////////////////////////////////////////

                If InStr(AP.slot(j).RadioType, "RADIO_TYPE_80211ac") > 0 Or InStr(AP.slot(j).RadioType, "RADIO_TYPE_80211n") > 0 Then

                    Dim SecurityOK As Boolean
                    SecurityOK = False
                    ' Scans the WLANs of the current slot. Any WLAN with WPA2AES, or with
                    ' none of the legacy flags, ends the scan with SecurityOK False and no
                    ' message. The message is raised only when every WLAN uses a legacy method. An
                    ' empty list leaves SecurityOK False, so nothing is raised.
                    For Each wlanSSID In AP.slot(j).WLANList
                        Dim MyWLAN As wlan
                        ' Each SSID in the slot's WLANList is used as the key into the AP's own
                        ' controller WLANs.
                        MyWLAN = MDIMain.CurrentConfigSet.controllers.Item(AP.controllerID).WLANs(wlanSSID)
                        Select Case MyWLAN.WPA2AES
                            Case True
                                SecurityOK = False
                                Exit For
                            Case Else
                                ' Example: WLAN A has only WPA2TKIP, so SecurityOK becomes True.
                                ' If WLAN B then has WPA2AES, SecurityOK drops to False and the
                                ' scan stops, so no 20026 is raised. Only B's flags decide the
                                ' result at that point.
                                If MyWLAN.WPA2TKIP Or MyWLAN.DynamicWep Or MyWLAN.StaticWep Or MyWLAN.WPAAES Or MyWLAN.WPATKIP Then
                                    SecurityOK = True
                                Else
                                    SecurityOK = False
                                    Exit For
                                End If
                        End Select
                    Next
                    If SecurityOK = True Then
                        AP.messagesEnh.Add(New MessageItem(20026, "AP: Radio 11n or 11ac, operating in legacy mode due to security settings (no wlan with WPA2/AES or Open)"))
                    End If
                End If

                ' The limit is strict: five or more WLANs on a radio raise 20023.
                If AP.slot(j).WLANCount > 4 Then
                    AP.messagesEnh.Add(New MessageItem(20023, "AP: More than 4 SSID per radio. High SSID counts may contribute to higher channel utilization. It is advisable to keep the SSID count per radio to the minimum  needed."))
                End If
                ' Blank and "AUTO" both count as the default. Any other threshold text is reported
                ' along with its value.
                If AP.slot(j).rxop <> "" And AP.slot(j).rxop <> "AUTO" Then
                    AP.messagesEnh.Add(New MessageItem(30050, String.Format("General: RX OP is in use for radio slot: {0} Threshold {1}", j, AP.slot(j).rxop)))
                End If
                ' Same rule as RX OP: any CCA value other than blank or "AUTO" is reported with
                ' the slot number.
                If AP.slot(j).cca <> "" And AP.slot(j).cca <> "AUTO" Then
                    AP.messagesEnh.Add(New MessageItem(30051, String.Format("General: CCA is in use for radio slot: {0} Threshold {1}", j, AP.slot(j).cca)))
                End If
                'Low SNR CLients
                If AP.slot(j).LowSNRClients = True Then
                    Dim WLCName As String
                    Dim WLCID As Integer

                    WLCName = AP.name
                    WLCID = AP.controllerID
                    ' The per-group counter is only updated when the controller has AP groups. It
                    ' is indexed by the AP's ApGroupID and this slot's band.
                    If MDIMain.CurrentConfigSet.controllers.Item(AP.controllerID).ApGroupsList.Count > 0 Then
                        Dim AP_GROUP As Integer
                        AP_GROUP = AP.ApGroupID
                        MDIMain.CurrentConfigSet.controllers.Item(AP.controllerID).ApGroupsList(AP.ApGroupID).band(AP.slot(j).Band).TotalAPLowSNRCient += 1
                    End If
                    ' The configuration-wide counter for the slot's band is incremented for every
                    ' low-SNR slot, whether or not the controller has AP groups.
                    MDIMain.CurrentConfigSet.band(AP.slot(j).Band).TotalAPLowSNRCient += 1

                End If
                If AP.slot(j).ServicingClients = True Then
                    ' Containment is only judged on slots that are servicing clients; idle radios
                    ' with containment are not flagged.
                    If AP.slot(j).containment > 0 Then
                        AP.messagesEnh.Add(New MessageItem(20032, "AP: Containment count over 0, this can produce performances issues."))
                    End If
                End If
                Dim ChannelWidthValue As Integer
                ' Val reads the leading number from the text. For example, "40 MHz" gives 40, and
                ' text with no leading digits gives 0, which never matches 40 or 80.
                ChannelWidthValue = CInt(Val(AP.slot(j).ChannelWidth))
                ' This only applies to band 1 slots on controllers where both the 11ac and 11n
                ' networks are off.
                If AP.slot(j).Band = 1 And Not MDIMain.CurrentConfigSet.controllers.Item(AP.controllerID).Network80211ac And Not MDIMain.CurrentConfigSet.controllers.Item(AP.controllerID).Network80211aN Then
                    If AP.slot(1).AutoRFChannel = False And (ChannelWidthValue = 40 Or ChannelWidthValue = 80) Then
                        AP.messagesEnh.Add(New MessageItem(20027, "AP:  Manual channel assignment in use with channel bonding and 11ac and/or 11n are disabled. Invalid configuration"))
                    End If
                End If
            Next

            '# Services Section

            If AP.SSHState = "Enabled" Then
                ' The comparison is exact and case-sensitive, and the same holds for TelnetState
                ' below. Any other spelling is not reported.
                AP.messagesEnh.Add(New MessageItem(20015, "AP: SSH is enabled on this access point. Depending on security policies this may or not be correct"))
            End If
            If AP.TelnetState = "Enabled" Then
                AP.messagesEnh.Add(New MessageItem(20016, "AP: Telnet is enabled on this access point. Depending on security policies this may or not be correct"))
            End If
            If AP.SyslogServer = "255.255.255.255" Then
                AP.messagesEnh.Add(New MessageItem(20017, "AP: Syslog messages are sent to broadcast address, if there are errors reported by many APs, and there are too many APs per vlan, this can cause broadcast storms. For best practices, it is better to configure to individual server"))
            End If

            'Local Credentials Section
            If AP.APUsername = "" Or AP.APUsername = "cisco" Or AP.APUsername = "Cisco" Or AP.APUsername = "Not Configured" Then
                AP.messagesEnh.Add(New MessageItem(120008, "Security:  AP Local credentials to access  point CLI are not configured. For best security practices, it is desirable to configure to Username/passwords to all APs"))
            End If

            'IP Address Validation

            If AP.gateway <> "" And AP.ipaddress <> "" And AP.mask <> "" Then
                If IPFunctions.IsAddressOnSameSubnet(AP.ipaddress, AP.gateway, AP.mask) <> 1 Then
                    AP.messagesEnh.Add(New MessageItem(20021, "AP: Default gateway not on same subnet as IP address of AP, this may be result of IP redirect or proxy ARP, this can cause severe problems, check your IP/DHCP config"))
                End If
            End If

            '- TCP-MSS feature should be enabled
            '- It is recommended to set the MSS size at 1300
            If AP.TCPState = False Then
                AP.messagesEnh.Add(New MessageItem(20029, "AP: TCP-MSS feature should be enabled"))
            Else
                If AP.MSSSize <> 1300 Then
                    AP.messagesEnh.Add(New MessageItem(20030, "AP: It is recommended to set the MSS size at 1300"))
                End If
                ' The AP's controller is marked as using TCP-MSS as soon as any one of its APs has
                ' it enabled. Nothing here sets the flag back to False.
                MDIMain.CurrentConfigSet.controllers.Item(AP.controllerID).FeatureTCPMSS = True
            End If

            '802.11bgn Authentication -->Shared Secret
            If AP.mode = "Bridge" Then
                ' For a bridge-mode AP, an empty BGN value is treated as the default shared
                ' secret.
                If AP.BGN = "" Then
                    AP.messagesEnh.Add(New MessageItem(70003, "Mesh: Bridge Shared Secret is set to the default value, it is recommended to set  a user defined secret on mesh environments. AP:" & AP.name))
                End If
            End If

            If AP.mode = "Bridge" Then
                ' Only slot 1 is checked as the backhaul radio. The width must be exactly "20
                ' MHz", and the radio type must contain 11n or 11ac.
                If AP.slot(1).ChannelWidth = "20 MHz" And (InStr(AP.slot(1).RadioType, "11n") > 0 Or InStr(AP.slot(1).RadioType, "11ac") > 0) Then
                    AP.messagesEnh.Add(New MessageItem(70005, "Mesh: if AP density/channel allocation allows it, it is recommended to use 40 or 80 channel width for backhaul. AP:" & AP.name))
                End If
            End If

            ' The dot1x check runs only when the global CheckSecurity switch is on.
            If MDIMain.CheckSecurity = True Then
                'This is optional, if desired to be highly secure should use, in mid level security should be avoided.
                If AP.dot1xUser = "Not Configured" Then
                    AP.messagesEnh.Add(New MessageItem(120011, "Security: if high security is needed, AP should use dot1x authentication towards switch port. AP:" & AP.name))
                End If
            End If
            If AP.isFlex Then
                ' A NativeVlan of 0 is taken to mean the value is unset for a flex AP.
                If AP.NativeVlan = 0 Then
                    AP.messagesEnh.Add(New MessageItem(20031, "AP: Native vlan ID should be set"))
                End If
                'Flex AP without flex group
                If AP.FlexGroup = "" Then
                    AP.messagesEnh.Add(New MessageItem(100003, "Flex: Flex AP without flex group detected. AP:" & AP.name))
                End If
                'Discrepancy between Flexgroup and AP's vlans
                If AP.FlexGroupID > 0 Then
                    Dim MyFlexGroup As FlexGroup
                    MyFlexGroup = CType(MDIMain.CurrentConfigSet.controllers.Item(AP.controllerID), controller).FlexGroups(AP.FlexGroupID)
                    ' A different number of WLAN-VLAN entries raises 100004 directly. Only when
                    ' the counts match are the individual WLAN IDs compared.
                    If MyFlexGroup.WlanVlans.Count <> AP.FlexWLanVlan.Count Then
                        AP.messagesEnh.Add(New MessageItem(100004, "AP: It is recommended that the FlexGroup and the AP have the same VLAN configuration."))
                    Else
                        For i = 0 To CInt(AP.FlexWLanVlan.Count - 1)
                            ' Only checks that each AP WLAN ID exists in the group; the VLAN IDs
                            ' themselves are not compared. Exit For keeps message 100004 to one
                            ' per AP.
                            If Not MyFlexGroup.WlanVlans.Exists(Function(p) p.wlanID = AP.FlexWLanVlan.Item(i).wlanID) Then
                                AP.messagesEnh.Add(New MessageItem(100004, "AP: It is recommended that the FlexGroup and the AP have the same VLAN configuration."))
                                Exit For
                            End If
                        Next
                    End If
                End If

            End If

            ' A Nothing expiration date does not cause a date check. Instead, message 10011 is
            ' added to a controller rather than to the AP.
            If Not IsNothing(AP.CertExpirationDate) Then
                Try
                    If AP.CertExpirationDate <> "Invalid SN" Then
                        ' Reads CheckExpirationMIC from the AP's own controller.
                        ' A date CDate cannot parse throws into the Catch, which
                        ' logs 10011 instead of aborting the AP loop.
                        If DateDiff(DateInterval.Day, Now, CDate(AP.CertExpirationDate)) < 60 And Not MDIMain.CurrentConfigSet.controllers.Item(AP.controllerID).CheckExpirationMIC Then
                            AP.messagesEnh.Add(New MessageItem(20025, String.Format("AP: Certificate with less than {0} calculated days left and Ignore MIC certs expiration is not enabled. Please validate cert date on directly on AP for confirmation, and enable the expiration date ignore feature on WLC", 60) & ". AP:" & AP.name))
                        End If
                    End If
                Catch ex As Exception
                    If MDIMain.CurrentConfigSet.controllers.Count > 0 Then
                        ' The Count > 0 guard avoids indexing an empty collection. The message
                        ' goes to the controller at the index equal to Count, not to the AP's own
                        ' controller.
                        MDIMain.CurrentConfigSet.controllers.Item(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10011, "Exception catch parsing file . Possible wrong date format during AP Checks in AP: " & AP.name))
                    End If
                End Try
            Else
                If MDIMain.CurrentConfigSet.controllers.Count > 0 Then
                    MDIMain.CurrentConfigSet.controllers.Item(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10011, "Exception catch parsing file . Partially missing configuration for AP: " & AP.name))
                End If
            End If

            ' The primary controller's switch name is looked up in mngHashTable, and its
            ' management address is compared with the AP's PrimaryIP. Any exception during the
            ' lookup or comparison turns into 20007 instead of 20034.
            If AP.PrimaryIP <> "Not Configured" And AP.PrimaryIP <> "" Then ' this is basic case, the AP has to be primary
                Dim myInterface As Config_Analyzer.ManagementInfo
                Try
                    ' The key is the switch name, so its spelling must match the key used when
                    ' mngHashTable was filled.
                    myInterface = MDIMain.CurrentConfigSet.mngHashTable.Item(AP.primarysw)
                    If AP.PrimaryIP IsNot Nothing Then
                        If AP.PrimaryIP <> myInterface.ipaddress Then
                            AP.messagesEnh.Add(New MessageItem(20034, String.Format("AP: Invalid IP address on the {0} Controller, it does not match current connected WLC", "Primary")))
                        End If
                    End If
                Catch ex As Exception
                    AP.messagesEnh.Add(New MessageItem(20007, "AP: Possibly incorrect primary switch configuration, not found in controller list, or controller config not loaded., Configured Primary switch name: " & AP.primarysw))
                End Try
            End If
            ' Same steps as the primary check, using secondarysw and secondaryip. A failure gives
            ' 20008.
            If AP.secondaryip <> "Not Configured" And AP.secondaryip <> "" Then ' this is basic case, the AP has to be primary
                Dim myInterface As Config_Analyzer.ManagementInfo
                Try
                    myInterface = MDIMain.CurrentConfigSet.mngHashTable.Item(AP.secondarysw)
                    If AP.secondaryip <> myInterface.ipaddress Then
                        AP.messagesEnh.Add(New MessageItem(20034, String.Format("AP: Invalid IP address on the {0} Controller, it does not match current connected WLC", "Secondary")))
                    End If
                Catch ex As Exception
                    AP.messagesEnh.Add(New MessageItem(20008, "AP: Possibly incorrect secondary switch configuration, not found in controller list, or controller config not loaded., Configured Secondary switch name: " & AP.secondarysw))
                End Try
            End If

            ' Same steps again for the tertiary controller. A failure gives 20009.
            If AP.tertiaryip <> "Not Configured" And AP.tertiaryip <> "" Then ' this is basic case, the AP has to be tertiary
                Dim myInterface As Config_Analyzer.ManagementInfo
                Try
                    myInterface = MDIMain.CurrentConfigSet.mngHashTable.Item(AP.tertiarysw)
                    If AP.tertiaryip <> myInterface.ipaddress Then
                        AP.messagesEnh.Add(New MessageItem(20034, String.Format("AP: Invalid IP address on the {0} Controller, it does not match current connected WLC", "Tertiary")))
                    End If
                Catch ex As Exception
                    AP.messagesEnh.Add(New MessageItem(20009, "AP: Possibly incorrect tertiary switch configuration, not found in controller list, or controller config not loaded., Configured Tertiary switch name: " & AP.tertiarysw))
                End Try
            End If

            ' Example: primary "WLC1" and secondary "WLC1" raise one 20013. An empty primary name
            ' skips this pair.
            If AP.secondarysw = AP.primarysw And AP.primarysw <> "" Then
                AP.messagesEnh.Add(New MessageItem(20013, String.Format("AP: {0} and {1} switch names are the same, not recommended", "Primary", "Secondary")))
            End If
            ' If all three names are the same non-empty value, each of the three pair checks
            ' fires, so the AP gets three 20013 messages.
            If AP.secondarysw = AP.tertiarysw And AP.secondarysw <> "" Then
                AP.messagesEnh.Add(New MessageItem(20013, String.Format("AP: {0} and {1} switch names are the same, not recommended", "Secondary", "Tertiary")))
            End If


            ' Together with the two checks above, this covers every pair of primary, secondary and
            ' tertiary names.
            If AP.tertiarysw = AP.primarysw And AP.primarysw <> "" Then
                AP.messagesEnh.Add(New MessageItem(20013, String.Format("AP: {0} and {1} switch names are the same, not recommended", "Primary", "Tertiary")))
            End If

            ' Only an AP whose Primed flag is False gets 20035. The empty True branch adds
            ' nothing.
            If AP.Primed Then
            Else
                AP.messagesEnh.Add(New MessageItem(20035, String.Format("AP: UX Device has not been primed, this will affect funcionality")))
            End If


        Next
    End Sub
#End Region
End Module
