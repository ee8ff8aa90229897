' Reads the Network Information section of a controller configuration text dump one line at a
' time. Each recognised setting is copied onto the last controller in
' MDIMain.CurrentConfigSet.controllers. GetNetworkInformation expects text_line to already hold
' the first line of the section. It matches the first 18 characters of each line against known
' labels and takes the value either from a fixed column or from just after a dot-leader marker,
' then calls Readline to move on until EndofFile. Parse problems are recorded as MessageItem
' entries in the controller's messagesEnh list and do not stop the loop. The result is 0 at the
' Port Summary line, 2 at a premature System Inventory line, and -1 on an exception or end of
' file; CurrentSection and text_line are left for the caller's next section parser.
Partial Module parsefile
    ''' <summary>
    ''' No As clause is given, so the result is typed Object. The caller gets only a status number
    ''' back; all parsed data is written into the current controller object. Every write targets the
    ''' element at position Count, which is the most recently added controller when the collection
    ''' is one-based.
    ''' </summary>
    Public Function GetNetworkInformation()

        ' Each call gives the controller a new, empty WebPortalServerStats collection before any
        ' line is handled. Anything stored there by an earlier pass over this section is dropped,
        ' so web portal stats reflect only the current run.
        MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).WebPortalServerStats = New Collection
        Try
            ' The body handles the line already in text_line and reads the next one only at the
            ' bottom. The incoming line is therefore processed before any Readline, and a line
            ' that ends the section is never consumed here.
            Do
                ' Labels are keyed on their first 18 characters, so dot leaders and trailing
                ' spaces are part of several keys. A line beginning 'Telnet............ Enabled'
                ' gives the key 'Telnet............'. A label shorter than 18 characters matches
                ' only when the whole line equals it. Lines matching no key fall through
                ' untouched.
                Select Case Left(text_line, 18)
                    Case "Allow Old Bridging"
                        ' The value sits at fixed column 51. 'Di' leaves AllowOld as it was; any
                        ' other two characters set it True, including the empty string Mid returns
                        ' for a line shorter than 51 characters.
                        If Mid(text_line, 51, 2) = "Di" Then
                        Else
                            MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).AllowOld = True
                        End If
                    ' The mode and address come from fixed columns, while the enabled state is
                    ' found through the marker. A dump whose columns shift would therefore misread
                    ' the mode and address even when the state parses correctly.
                    Case "Ethernet Multicast"
                        ' Each Case block is its own scope in Visual Basic, which is why q can be
                        ' declared again in every branch without clashing.
                        Dim q As Integer
                        ' InStr returns the 1-based start of the first run of three dots followed
                        ' by a space, so q + 4 is the first character of the value. In 'Mode...
                        ' Enabled', q is 5 and position 9 holds 'E'.
                        q = InStr(text_line, "... ")
                        ' When the marker is missing, a code 10011 message is added to the
                        ' controller instead of raising an error.
                        If q = 0 Then
                            If MDIMain.CurrentConfigSet.controllers.Count > 0 Then
                                MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10011, "Error parsing Controller Multicast state"))
                            End If
                        End If
                        ' Only the first letter of the value is examined: 'D' means disabled and
                        ' 'E' means enabled. Any other letter records the unknown-state text in
                        ' both string fields and sets the status False.
                        Select Case Mid(text_line, q + 4, 1)
                            Case "D"
                                MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).MulticastStatus = False
                                ' The mode is read from columns 61 to 66 whatever the position of
                                ' the marker, then passed through TrimComplete.
                                MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).MulticastMode = TrimComplete(Mid(text_line, 61, 6))
                                MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).MulticastAddress = "N/A"
                            Case "E"
                                MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).MulticastStatus = True
                                MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).MulticastMode = TrimComplete(Mid(text_line, 61, 6))
                                ' The address is taken from columns 68 to 82. That is 15
                                ' characters, the width of the longest dotted IPv4 address,
                                ' 255.255.255.255.
                                MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).MulticastAddress = TrimComplete(Mid(text_line, 68, 15))
                            Case Else
                                MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).MulticastStatus = False
                                MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).MulticastMode = "Unknown state/error in parsing"
                                MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).MulticastAddress = "Unknown state/error in parsing"
                        End Select
                    ' Uses the same marker and first-letter scheme as the multicast line but
                    ' stores only the Boolean. An unrecognised letter sets BroadcastStatus False
                    ' and also logs a 10011 message.
                    Case "Ethernet Broadcast"

                        Dim q As Integer
                        q = InStr(text_line, "... ")
                        If q = 0 Then
                            If MDIMain.CurrentConfigSet.controllers.Count > 0 Then
                                MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10011, "Error parsing Controller Broadcast state"))
                            End If
                        End If
                        Select Case Mid(text_line, q + 4, 1)
                            Case "D"
                                MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).BroadcastStatus = False
                            Case "E"
                                MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).BroadcastStatus = True
                            Case Else
                                MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).BroadcastStatus = False
                                If MDIMain.CurrentConfigSet.controllers.Count > 0 Then
                                    MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10011, "Error parsing Controller Broadcast  state"))
                                End If
                        End Select
                    ' Four label variants share this branch, and the line's own first four
                    ' characters pick the target. Only lines starting 'IPv4' write MulticastMode
                    ' and MulticastAddress; the 'IPv6' line and both unprefixed labels write the
                    ' IPv6 fields. Because the Ethernet Multicast branch writes the same IPv4
                    ' fields, whichever of those lines appears later in the dump decides the
                    ' stored values.
                    Case "AP Multicast/Broad", "IPv4 AP Multicast/", "IPv6 AP Multicast/", "AP Multicast Mode."
                        Dim q As Integer
                        ' The same three-dots-and-space marker as above locates the value, so q +
                        ' 4 again points at its first character.
                        q = InStr(text_line, "... ")
                        If q = 0 Then
                            If MDIMain.CurrentConfigSet.controllers.Count > 0 Then
                                MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10011, "Error parsing AP Multicast state"))
                            End If
                        End If
                        Select Case Mid(text_line, q + 4, 1)
                            ' A value starting with 'U' takes 7 characters, from the value start,
                            ' as the mode. The address is recorded as N/A because this mode
                            ' carries no group address.
                            Case "U"
                                If Mid(text_line, 1, 4) = "IPv4" Then
                                    MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).MulticastMode = TrimComplete(Mid(text_line, q + 4, 7))
                                    MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).MulticastAddress = "N/A"
                                Else
                                    MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).IPv6MulticastMode = TrimComplete(Mid(text_line, q + 4, 7))
                                    MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).IPv6MulticastAddress = "N/A"
                                End If
                            ' A value starting with 'M' takes 9 characters as the mode and then
                            ' looks for a group address elsewhere on the same line. Any other
                            ' first letter matches neither case, and the line is left without
                            ' effect or message.
                            Case "M"
                                If Mid(text_line, 1, 4) = "IPv4" Then
                                    MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).MulticastMode = TrimComplete(Mid(text_line, q + 4, 9))
                                Else
                                    MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).IPv6MulticastMode = TrimComplete(Mid(text_line, q + 4, 9))
                                End If
                                q = InStr(text_line, "ss :")
                                ' If no address label is found, only a message is logged and the
                                ' address field keeps whatever value it had before this line.
                                If q = 0 Then
                                    If MDIMain.CurrentConfigSet.controllers.Count > 0 Then
                                        MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10011, "Error parsing AP Multicast address"))
                                    End If
                                Else
                                    ' The IPv4 prefix test is repeated here so the address lands
                                    ' in the same family of fields as the mode just written.
                                    If Mid(text_line, 1, 4) = "IPv4" Then
                                        MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).MulticastAddress = TrimComplete(Mid(text_line, q + 4, 15))
                                    Else
                                        MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).IPv6MulticastAddress = TrimComplete(Mid(text_line, q + 4, 15))
                                    End If
                                End If
                        End Select
                    ' The key is cut mid-word at 18 characters, so any label beginning with these
                    ' characters matches.
                    Case "Bridge AP Zero Con"
                        ' Same fixed-column rule as Allow Old Bridging: anything but 'Di' at
                        ' column 51 turns APZeroConfig on, and 'Di' leaves it unchanged.
                        If Mid(text_line, 51, 2) = "Di" Then
                        Else
                            MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).APZeroConfig = True
                        End If
                    Case "Bridge Security Mo"
                        Dim q As Integer
                        ' This label uses a two-dot marker, so q + 3 is the value start. The whole
                        ' rest of the line, untrimmed, becomes BridgeSecurityMode.
                        q = InStr(text_line, ".. ")
                        ' Seeing this line also forces APZeroConfig on and AllowOld off. Since the
                        ' two fixed-column lines above can also set these fields, whichever of the
                        ' three lines comes last decides their final values.
                        MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).APZeroConfig = True
                        MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).AllowOld = False
                        MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).BridgeSecurityMode = Mid(text_line, q + 3)
                    ' The key includes two leading spaces, so only the indented form of this label
                    ' matches. After GetWebPortalServerStats returns, the loop goes on with
                    ' whatever text_line then holds: it runs the System Inventory check and a
                    ' Readline.
                    Case "  WebPortal Server"
                        GetWebPortalServerStats()
                    Case "RF-Network Name..."
                        ' The RF group name is read from column 46 as up to 50 characters without
                        ' trimming, so any trailing spaces stay in the stored value.
                        MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).RFGroup = Mid(text_line, 46, 50)
                    Case "Bridge Shared Secr"
                        ' Uses the same fixed column 46 and 50-character width as the RF group
                        ' name, also stored untrimmed.
                        MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).BridgeSharedSecret = Mid(text_line, 46, 50)
                    Case "ARP Unicast Mode.."
                        Dim q As Integer
                        ' Five dots and a space mark the value, so q + 6 is its first character.
                        ' 'En' sets ARPUnicast True and any other text sets it False. Without the
                        ' marker the field stays unchanged and only a message is logged.
                        q = InStr(text_line, "..... ")
                        If q > 0 Then
                            If Mid(text_line, q + 6, 2) = "En" Then
                                MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).ARPUnicast = True
                            Else
                                MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).ARPUnicast = False
                            End If
                        Else
                            If MDIMain.CurrentConfigSet.controllers.Count > 0 Then
                                MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10011, "Error parsing Controller ARP unicast state"))
                            End If

                        End If
                    Case "User Idle Timeout."
                        Dim q As Integer
                        Dim i As Integer
                        ' The same five-dot marker as the ARP line is used, so the number starts
                        ' at q + 6.
                        q = InStr(text_line, "..... ")
                        If q > 0 Then
                            ' Val reads the leading number and stops at the first non-numeric
                            ' character, so '300 seconds' gives 300. The Double result is then
                            ' converted to Integer when stored in i.
                            i = Val(Mid(text_line, q + 6))
                            ' A result of zero or below is treated like an unreadable value: a
                            ' 10011 message is logged and UserIdleTimeout keeps its previous
                            ' value. Non-numeric text yields 0 from Val and ends up here too.
                            If i > 0 Then
                                MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).UserIdleTimeout = i
                            Else
                                If MDIMain.CurrentConfigSet.controllers.Count > 0 Then
                                    MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10011, "Error parsing Controller User Idle timeout"))
                                End If
                            End If
                        Else
                            If MDIMain.CurrentConfigSet.controllers.Count > 0 Then
                                MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10011, "Error parsing Controller User Idle timeout"))
                            End If
                        End If
                    ' Another key cut mid-word. The value is found with the five-dot marker, as
                    ' for ARP unicast.
                    Case "Mobile Peer to Pee"
                        Dim q As Integer
                        q = InStr(text_line, "..... ")
                        If q > 0 Then
                            ' A value starting with 'En' sets Peer2PeerBlock True; any other value
                            ' sets it False without a message.
                            If Mid(text_line, q + 6, 2) = "En" Then
                                MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).Peer2PeerBlock = True
                            Else
                                MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).Peer2PeerBlock = False
                            End If
                        Else
                            If MDIMain.CurrentConfigSet.controllers.Count > 0 Then
                                MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10011, "Error parsing Controller Peer to Peer blocking state"))
                            End If
                        End If
                    ' IGMP, MLD, both mesh RRM labels, AP join priority, IP/MAC binding, Fast
                    ' SSID, network profile, the other mesh labels and link-local bridging all
                    ' follow one shape. 'D' gives False, 'E' gives True, and any other first
                    ' letter gives False plus a 10011 message carrying that label's text.
                    Case "IGMP snooping....."
                        Dim q As Integer
                        q = InStr(text_line, "... ")
                        If q = 0 Then
                            If MDIMain.CurrentConfigSet.controllers.Count > 0 Then
                                MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10011, "Error parsing Controller IGMP state"))
                            End If
                        End If
                        Select Case Mid(text_line, q + 4, 1)
                            Case "D"
                                MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).IGMPSnooping = False
                            Case "E"
                                MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).IGMPSnooping = True
                            Case Else
                                MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).IGMPSnooping = False
                                If MDIMain.CurrentConfigSet.controllers.Count > 0 Then
                                    MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10011, "Error parsing Controller IGMP state"))
                                End If
                        End Select
                    ' Mirrors the IGMP branch, writing MLDSnooping instead.
                    Case "MLD snooping......"
                        Dim q As Integer
                        q = InStr(text_line, "... ")
                        If q = 0 Then
                            If MDIMain.CurrentConfigSet.controllers.Count > 0 Then
                                MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10011, "Error parsing Controller MLD state"))
                            End If
                        End If
                        Select Case Mid(text_line, q + 4, 1)
                            Case "D"
                                MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).MLDSnooping = False
                            Case "E"
                                MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).MLDSnooping = True
                            Case Else
                                MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).MLDSnooping = False
                                If MDIMain.CurrentConfigSet.controllers.Count > 0 Then
                                    MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10011, "Error parsing Controller MLD state"))
                                End If
                        End Select
                    ' 'Mesh Backhaul RRM.' and 'Mesh BH RRM.......' are separate keys. They write
                    ' MeshBackhaulRRM and MeshBHRRM respectively, so a dump may set either field
                    ' or both.
                    Case "Mesh Backhaul RRM."
                        Dim q As Integer
                        q = InStr(text_line, "... ")
                        If q = 0 Then
                            If MDIMain.CurrentConfigSet.controllers.Count > 0 Then
                                MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10011, "Error parsing Controller MESH RRM state"))
                            End If
                        End If
                        Select Case Mid(text_line, q + 4, 1)
                            Case "D"
                                MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).MeshBackhaulRRM = False
                            Case "E"
                                MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).MeshBackhaulRRM = True
                            Case Else
                                MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).MeshBackhaulRRM = False
                                If MDIMain.CurrentConfigSet.controllers.Count > 0 Then
                                    MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10011, "Error parsing Controller MESH RRM state"))
                                End If
                        End Select
                    ' The join-priority setting is reduced to a Boolean by its first letter, so
                    ' any detail after 'Enabled' or 'Disabled' is not kept.
                    Case "AP Join Priority.."
                        Dim q As Integer
                        q = InStr(text_line, "... ")
                        If q = 0 Then
                            If MDIMain.CurrentConfigSet.controllers.Count > 0 Then
                                MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10011, "Error parsing Controller Join Priority"))
                            End If
                        End If
                        Select Case Mid(text_line, q + 4, 1)
                            Case "D"
                                MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).APJoinPriority = False
                            Case "E"
                                MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).APJoinPriority = True
                            Case Else
                                MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).APJoinPriority = False
                                If MDIMain.CurrentConfigSet.controllers.Count > 0 Then
                                    MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10011, "Error parsing Controller Join Priority"))
                                End If
                        End Select
                    ' Only the key prefix is fixed, so any label beginning 'IP/MAC Addr Bindin'
                    ' lands here and sets IPBinding.
                    Case "IP/MAC Addr Bindin"
                        Dim q As Integer
                        q = InStr(text_line, "... ")
                        If q = 0 Then
                            If MDIMain.CurrentConfigSet.controllers.Count > 0 Then
                                MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10011, "Error parsing Controller IP Binding check"))
                            End If
                        End If
                        Select Case Mid(text_line, q + 4, 1)
                            Case "D"
                                MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).IPBinding = False
                            Case "E"
                                MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).IPBinding = True
                            Case Else
                                MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).IPBinding = False
                                If MDIMain.CurrentConfigSet.controllers.Count > 0 Then
                                    MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10011, "Error parsing Controller IP Binding check"))
                                End If
                        End Select
                    ' The key includes the space before the dot leader. 'Fast SSID Change' is 16
                    ' characters, followed by a space at column 17 and a dot at column 18.
                    Case "Fast SSID Change ."
                        Dim q As Integer
                        q = InStr(text_line, "... ")
                        If q = 0 Then
                            If MDIMain.CurrentConfigSet.controllers.Count > 0 Then
                                MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10011, "Error parsing Controller FastSSID"))
                            End If
                        End If
                        Select Case Mid(text_line, q + 4, 1)
                            Case "D"
                                MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).FastSSID = False
                            Case "E"
                                MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).FastSSID = True
                            Case Else
                                MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).FastSSID = False
                                If MDIMain.CurrentConfigSet.controllers.Count > 0 Then
                                    MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10011, "Error parsing Controller FastSSID"))
                                End If
                        End Select
                    ' Only an 'E' right after the two-dot marker sets mDNSSnooping True. Every
                    ' other character, including an empty value, sets it False and logs nothing.
                    Case "mDNS snooping....."
                        Dim q As Integer
                        q = InStr(text_line, ".. ")
                        If Mid(text_line, q + 3, 1) = "E" Then
                            MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).mDNSSnooping = True
                        Else
                            MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).mDNSSnooping = False
                        End If
                    ' This key also matches any longer label that continues after '(ssh)', and
                    ' column 20 separates the two. In 'Secure Shell (ssh)......', columns 19 and
                    ' 20 are dots, so SSH is set. A label with a space and a word after '(ssh)'
                    ' has a letter at column 20, so SSHCipherOption is set instead.
                    Case "Secure Shell (ssh)"
                        Dim q As Integer
                        q = InStr(text_line, ".. ")
                        If q > 0 Then
                            Select Case Mid(text_line, q + 3, 1)
                                Case "E"
                                    If Mid(text_line, 20, 1) = "." Then
                                        MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).SSH = True
                                    Else
                                        MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).SSHCipherOption = True
                                    End If
                                Case "D"
                                    If Mid(text_line, 20, 1) = "." Then
                                        MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).SSH = False
                                    Else
                                        MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).SSHCipherOption = False
                                    End If
                                Case Else
                                    ' Code 10013 means the marker was found but the value is
                                    ' neither enabled nor disabled by its first letter. The
                                    ' offending line is quoted in full so it can be found in the
                                    ' file.
                                    MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10013, "Line parsing error,  value not found (check config file). Text causing the problem: " + text_line))
                            End Select
                        Else
                            ' Code 10012 means the two-dot marker is missing altogether. The field
                            ' keeps its earlier value and the whole line is quoted.
                            MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10012, "Line parsing error, too short (check config file). Text causing the problem: " + text_line))
                        End If
                    ' Telnet, management over wireless, and the secure-web and web-auth labels
                    ' below share the two-dot scheme. They use 10012 for a missing marker and
                    ' 10013 for an unrecognised value, and they leave the field unchanged in both
                    ' cases.
                    Case "Telnet............"
                        Dim q As Integer
                        q = InStr(text_line, ".. ")
                        If q > 0 Then
                            Select Case Mid(text_line, q + 3, 1)
                                Case "E"
                                    MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).Telnet = True
                                Case "D"
                                    MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).Telnet = False
                                Case Else
                                    MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10013, "Line parsing error,  value not found (check config file). Text causing the problem: " + text_line))
                            End Select
                        Else
                            MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10012, "Line parsing error, too short (check config file). Text causing the problem: " + text_line))
                        End If
                    ' The key ends with a space, so it matches only when column 18, right after
                    ' 'Wireless', holds a space.
                    Case "Mgmt Via Wireless "
                        Dim q As Integer
                        q = InStr(text_line, ".. ")
                        If q > 0 Then
                            Select Case Mid(text_line, q + 3, 1)
                                Case "E"
                                    MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).ManagementOverWireless = True
                                Case "D"
                                    MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).ManagementOverWireless = False
                                Case Else
                                    MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10013, "Line parsing error,  value not found (check config file). Text causing the problem: " + text_line))
                            End Select
                        Else
                            MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10012, "Line parsing error, too short (check config file). Text causing the problem: " + text_line))
                        End If
                    ' In this key the dot leader starts at column 16, right after 'Mode'. The Ci,
                    ' RC and SS keys have a space there and differ from column 16 on, so the four
                    ' labels never collide.
                    Case "Secure Web Mode..."
                        Dim q As Integer
                        q = InStr(text_line, ".. ")
                        If q > 0 Then
                            Select Case Mid(text_line, q + 3, 1)
                                Case "E"
                                    MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).SecureWeb = True
                                Case "D"
                                    MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).SecureWeb = False
                                Case Else
                                    MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10013, "Line parsing error,  value not found (check config file). Text causing the problem: " + text_line))
                            End Select
                        Else
                            MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10012, "Line parsing error, too short (check config file). Text causing the problem: " + text_line))
                        End If
                    ' Shares the two-dot scheme but adds a content test before the value is used.
                    Case "Secure Web Mode Ci"
                        Dim q As Integer
                        q = InStr(text_line, ".. ")
                        If q > 0 Then
                            ' Only lines containing 'High' anywhere update SecureWebHigh. A line
                            ' with this prefix but without that word is skipped with no message.
                            If InStr(text_line, "High") > 0 Then
                                Select Case Mid(text_line, q + 3, 1)
                                    Case "E"
                                        MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).SecureWebHigh = True
                                    Case "D"
                                        MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).SecureWebHigh = False
                                    Case Else
                                        MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10013, "Line parsing error,  value not found (check config file). Text causing the problem: " + text_line))
                                End Select
                            End If
                        Else
                            MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10012, "Line parsing error, too short (check config file). Text causing the problem: " + text_line))
                        End If
                    ' Writes SecureWebRC4 from the letter after the marker, with the usual 10012
                    ' and 10013 messages.
                    Case "Secure Web Mode RC"
                        Dim q As Integer
                        q = InStr(text_line, ".. ")
                        If q > 0 Then
                            Select Case Mid(text_line, q + 3, 1)
                                Case "E"
                                    MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).SecureWebRC4 = True
                                Case "D"
                                    MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).SecureWebRC4 = False
                                Case Else
                                    MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10013, "Line parsing error,  value not found (check config file). Text causing the problem: " + text_line))
                            End Select
                        Else
                            MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10012, "Line parsing error, too short (check config file). Text causing the problem: " + text_line))
                        End If
                    ' Writes SecureWebSSL2 the same way as the RC4 branch.
                    Case "Secure Web Mode SS"
                        Dim q As Integer
                        q = InStr(text_line, ".. ")
                        If q > 0 Then

                            Select Case Mid(text_line, q + 3, 1)
                                Case "E"
                                    MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).SecureWebSSL2 = True
                                Case "D"
                                    MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).SecureWebSSL2 = False
                                Case Else
                                    MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10013, "Line parsing error,  value not found (check config file). Text causing the problem: " + text_line))
                            End Select
                        Else
                            MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10012, "Line parsing error, too short (check config file). Text causing the problem: " + text_line))
                        End If
                    ' Plain web mode is stored in WebMode, separately from the secure-web flags
                    ' above.
                    Case "Web Mode.........."
                        Dim q As Integer
                        q = InStr(text_line, ".. ")
                        If q > 0 Then
                            Select Case Mid(text_line, q + 3, 1)
                                Case "E"
                                    MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).WebMode = True
                                Case "D"
                                    MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).WebMode = False
                                Case Else
                                    MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10013, "Line parsing error,  value not found (check config file). Text causing the problem: " + text_line))
                            End Select
                        Else
                            MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10012, "Line parsing error, too short (check config file). Text causing the problem: " + text_line))
                        End If
                    ' Captive bypass setting, stored as a Boolean by the first letter after the
                    ' two-dot marker.
                    Case "Web Auth Captive-B"
                        Dim q As Integer
                        q = InStr(text_line, ".. ")
                        If q > 0 Then
                            Select Case Mid(text_line, q + 3, 1)
                                Case "E"
                                    MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).WebAuthCaptiveBypass = True
                                Case "D"
                                    MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).WebAuthCaptiveBypass = False
                                Case Else
                                    MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10013, "Line parsing error,  value not found (check config file). Text causing the problem: " + text_line))
                            End Select
                        Else
                            MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10012, "Line parsing error, too short (check config file). Text causing the problem: " + text_line))
                        End If
                    ' Proxy redirect setting, handled exactly like captive bypass.
                    Case "Web Auth Proxy Red"
                        Dim q As Integer
                        q = InStr(text_line, ".. ")
                        If q > 0 Then
                            Select Case Mid(text_line, q + 3, 1)
                                Case "E"
                                    MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).WebAuthProxyRedirect = True
                                Case "D"
                                    MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).WebAuthProxyRedirect = False
                                Case Else
                                    MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10013, "Line parsing error,  value not found (check config file). Text causing the problem: " + text_line))
                            End Select
                        Else
                            MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10012, "Line parsing error, too short (check config file). Text causing the problem: " + text_line))
                        End If
                    ' Secure redirect setting, handled exactly like captive bypass.
                    Case "Web Auth Secure Re"
                        Dim q As Integer
                        q = InStr(text_line, ".. ")
                        If q > 0 Then
                            Select Case Mid(text_line, q + 3, 1)
                                Case "E"
                                    MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).WebAuthSecureRedirect = True
                                Case "D"
                                    MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).WebAuthSecureRedirect = False
                                Case Else
                                    MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10013, "Line parsing error,  value not found (check config file). Text causing the problem: " + text_line))
                            End Select
                        Else
                            MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10012, "Line parsing error, too short (check config file). Text causing the problem: " + text_line))
                        End If
                    ' From here on, failed lines log the generic 'network section' text, so the
                    ' message alone does not say which label broke; the quoted code 10011 is the
                    ' same for all of them.
                    Case "Network Profile..."
                        Dim q As Integer
                        q = InStr(text_line, "... ")
                        If q = 0 Then
                            If MDIMain.CurrentConfigSet.controllers.Count > 0 Then
                                MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10011, "Error parsing Controller network section"))
                            End If
                        End If
                        Select Case Mid(text_line, q + 4, 1)
                            Case "D"
                                MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).NetworkProfile = False
                            Case "E"
                                MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).NetworkProfile = True
                            Case Else
                                MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).NetworkProfile = False
                                If MDIMain.CurrentConfigSet.controllers.Count > 0 Then
                                    MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10011, "Error parsing Controller network section"))
                                End If
                        End Select
                    ' Writes MeshBHRRM, which is independent of the MeshBackhaulRRM field set by
                    ' the longer label.
                    Case "Mesh BH RRM......."
                        Dim q As Integer
                        q = InStr(text_line, "... ")
                        If q = 0 Then
                            If MDIMain.CurrentConfigSet.controllers.Count > 0 Then
                                MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10011, "Error parsing Controller network section"))
                            End If
                        End If
                        Select Case Mid(text_line, q + 4, 1)
                            Case "D"
                                MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).MeshBHRRM = False
                            Case "E"
                                MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).MeshBHRRM = True
                            Case Else
                                MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).MeshBHRRM = False
                                If MDIMain.CurrentConfigSet.controllers.Count > 0 Then
                                    MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10011, "Error parsing Controller network section"))
                                End If
                        End Select
                    ' Aggressive DCA flag by the first-letter rule, written to MeshAggressiveDCA.
                    Case "Mesh Aggressive DC"
                        Dim q As Integer
                        q = InStr(text_line, "... ")
                        If q = 0 Then
                            If MDIMain.CurrentConfigSet.controllers.Count > 0 Then
                                MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10011, "Error parsing Controller network section"))
                            End If
                        End If
                        Select Case Mid(text_line, q + 4, 1)
                            Case "D"
                                MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).MeshAggressiveDCA = False
                            Case "E"
                                MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).MeshAggressiveDCA = True
                            Case Else
                                MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).MeshAggressiveDCA = False
                                If MDIMain.CurrentConfigSet.controllers.Count > 0 Then
                                    MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10011, "Error parsing Controller network section"))
                                End If
                        End Select
                    ' Auto RF flag by the first-letter rule, written to MeshAutoRF.
                    Case "Mesh Auto RF......"
                        Dim q As Integer
                        q = InStr(text_line, "... ")
                        If q = 0 Then
                            If MDIMain.CurrentConfigSet.controllers.Count > 0 Then
                                MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10011, "Error parsing Controller network section"))
                            End If
                        End If
                        Select Case Mid(text_line, q + 4, 1)
                            Case "D"
                                MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).MeshAutoRF = False
                            Case "E"
                                MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).MeshAutoRF = True
                            Case Else
                                MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).MeshAutoRF = False
                                If MDIMain.CurrentConfigSet.controllers.Count > 0 Then
                                    MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10011, "Error parsing Controller network section"))
                                End If
                        End Select
                    ' Unlike the Boolean labels, this one stores text.
                    Case "Capwap Prefer Mode"
                        Dim q As Integer
                        q = InStr(text_line, "... ")
                        If q = 0 Then
                            If MDIMain.CurrentConfigSet.controllers.Count > 0 Then
                                MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10011, "Error parsing Controller network section"))
                            End If
                        End If
                        ' The whole rest of the line after the three-dot marker is stored as
                        ' CapwapMode, untrimmed, so trailing spaces in the dump become part of the
                        ' value.
                        MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).CapwapMode = Mid(text_line, q + 4)

                    ' Link-local bridging flag by the first-letter rule, written to LinkLocal.
                    Case "Link Local Bridgin"
                        Dim q As Integer
                        q = InStr(text_line, "... ")
                        If q = 0 Then
                            If MDIMain.CurrentConfigSet.controllers.Count > 0 Then
                                MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10011, "Error parsing Controller network section"))
                            End If
                        End If
                        Select Case Mid(text_line, q + 4, 1)
                            Case "D"
                                MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).LinkLocal = False
                            Case "E"
                                MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).LinkLocal = True
                            Case Else
                                MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).LinkLocal = False
                                If MDIMain.CurrentConfigSet.controllers.Count > 0 Then
                                    MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10011, "Error parsing Controller network section"))
                                End If
                        End Select
                    ' 'Port Summary' is shorter than 18 characters, so this case fires only when
                    ' the line is exactly that text.
                    Case "Port Summary"
                        CurrentSection = text_line
                        ' Returns 0 without calling Readline, so the caller's next parser starts
                        ' on this same Port Summary line. CurrentSection has just been set from
                        ' it.
                        Return 0
                End Select
                ' Checked after the Select on every line, using a 16-character prefix. Reaching
                ' the inventory section before Port Summary means this section ended early.
                If Left(text_line, 16) = "System Inventory" Then
                    CurrentSection = "System Inventory"
                    ' The 10001 message and the Incomplete flag go to the controller that was
                    ' being filled, before a new one is added.
                    MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10001, "Error: Incomplete config or section delimiter not found in Network Information Section"))
                    MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).Incomplete = True
                    ' A new controller is appended, so later parsing, which always targets
                    ' position Count, writes into a new object instead of the incomplete one.
                    MDIMain.CurrentConfigSet.controllers.Add(New controller)
                    ' Returns 2 with text_line still on the System Inventory line and
                    ' CurrentSection already set, ready for that section's parser.
                    Return 2
                End If
                ' Advances to the next line. The loop condition then tests EndofFile, so reaching
                ' the end leaves the loop and falls through to the end-of-file message after the
                ' Try block.
                Readline()
            Loop While EndofFile = False
        Catch ex As Exception
            ' Any runtime error while parsing, whether from string handling or from indexing the
            ' controller collection, is caught here and reported instead of propagating to the
            ' caller.
            Dim trace As StackTrace
            trace = New StackTrace
            ' Frame 0 of a StackTrace built inside this handler is the current method, so proc
            ' holds this function's name for the report and the message.
            Dim proc As String = trace.GetFrame(0).GetMethod().Name
            ' The report passes a title, the method name, the exception message, and a detail
            ' block holding the line being parsed and the full exception text.
            ErrorBox.notify("Parsing Error", "Error on " + proc, "Please send config file to support@mailhost.example." + vbCrLf + vbCrLf + "Exception message:" + vbCrLf + ex.Message, "Line causing the problem: " + vbCrLf + text_line + vbCrLf + "---" + vbCrLf + ex.ToString())
            ' A 10011 message is also attached to the current controller when one exists, so the
            ' failure is listed with that controller's other parse messages.
            If MDIMain.CurrentConfigSet.controllers.Count > 0 Then MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10011, "Exception catch parsing file " + proc))
            ' Returns -1 to signal failure. text_line is left on the line that raised the error,
            ' and CurrentSection is not changed.
            Return -1
        End Try
        ' Reached only when Readline set EndofFile before a Port Summary or System Inventory line
        ' appeared. It logs code 10006 against the current controller.
        MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10006, "Error: Section delimiter not found. Reached end of file in Network Configuration"))
        ' This is the same -1 an exception returns, so the caller cannot tell the two cases apart
        ' by the result alone; the controller's messages show which one happened.
        Return -1
    End Function


End Module
