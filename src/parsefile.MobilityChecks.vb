' Runs mobility and multicast consistency checks over every loaded controller in
' MDIMain.CurrentConfigSet and appends each finding to that controller's messagesEnh list as a
' MessageItem keyed by a numeric ID. CheckMobilityGroup works in a fixed order. It first runs
' per-controller checks on peer status and multicast addresses. Only when more than one controller
' is loaded does it go on to pairwise comparisons, the 50017 subnet evaluation and
' management-interface peer matching. Some checks run only when their ID is marked Activated in
' messages.messagesClassDB. Any exception stops the remaining checks and is reported through
' ErrorBox plus a 10011 message on the last controller.
Partial Module parsefile
#Region "Mobility"

    ''' <summary>
    ''' Controllers are indexed from 1 to Count, so the collection is 1-based; the pairwise loops
    ''' start b at c + 1, so each unordered pair is compared once and most pair messages land on the
    ''' lower-indexed controller c.
    ''' </summary>
    Public Sub CheckMobilityGroup()
        Try
            Dim c As Integer
            ''Check if all members are up
            For c = 1 To MDIMain.CurrentConfigSet.controllers.Count
                ' Entries with an empty name are skipped here; several later loops skip them too,
                ' but the 50011, 50019 and management-interface loops do not.
                If MDIMain.CurrentConfigSet.controllers(c).name <> "" Then
                    For Each mobilitymember As mobilitymember In MDIMain.CurrentConfigSet.controllers(c).MobilityPeers
                        ' A blank status is treated as unknown and not reported; any other value
                        ' that is not exactly Up raises 50003 for that peer.
                        If mobilitymember.status <> "" And mobilitymember.status <> "Up" Then
                            MDIMain.CurrentConfigSet.controllers(c).messagesEnh.Add(New MessageItem(50003, "Mobility: Peer " + mobilitymember.ipaddress + " on invalid status " + mobilitymember.status))
                        End If
                    Next mobilitymember

                    ' Fires when this controller lists more mobility peers than there are
                    ' controllers loaded, e.g. 4 peers with 2 loaded controllers gives 4 > 2 and
                    ' the 50020 advisory.
                    If MDIMain.CurrentConfigSet.controllers(c).MobilityPeers.Count > MDIMain.CurrentConfigSet.controllers.Count Then
                        MDIMain.CurrentConfigSet.controllers(c).messagesEnh.Add(New MessageItem(50020, "Mobility: The number of peers is less than the total number of loaded controllers in the config file. It is strongly suggested to load all controllers in the mobility group to enable all possible checks"))

                    End If

                End If
            Next c

            'Null message to initialize class
            Dim messageNULL As New messages.MessageClass
            ' FindIndex returns -1 when no entry has ID 50018, and indexing the list with -1
            ' throws, which jumps to the Catch and skips every later check.
            If messages.messagesClassDB(messages.messagesClassDB.FindIndex(Function(x) x.ID = 50018)).Activated = True Then
                For c = 1 To MDIMain.CurrentConfigSet.controllers.Count
                    If Left(MDIMain.CurrentConfigSet.controllers(c).Version, 2) = "5." Then
                        ' In VB a string compared with = Nothing is treated as empty, so both
                        ' tests catch a missing or blank address.
                        If MDIMain.CurrentConfigSet.controllers(c).MobilityMulticastAddress = "" Or MDIMain.CurrentConfigSet.controllers(c).MobilityMulticastAddress = Nothing Then
                            MDIMain.CurrentConfigSet.controllers(c).messagesEnh.Add(New MessageItem(50018, "Mobility: On 5.0 and above, it is recommended to enable multicast mobility, to optimize Mobility Group traffic"))

                        End If
                    End If
                Next c
            End If

            For c = 1 To MDIMain.CurrentConfigSet.controllers.Count
                If MDIMain.CurrentConfigSet.controllers(c).name <> "" Then
                    If MDIMain.CurrentConfigSet.controllers(c).MobilityMulticastAddress <> "" And MDIMain.CurrentConfigSet.controllers(c).MobilityMulticastAddress <> Nothing Then
                        If MDIMain.CurrentConfigSet.controllers(c).MobilityMulticastAddress = "224.0.0.251" Then
                            MDIMain.CurrentConfigSet.controllers(c).messagesEnh.Add(New MessageItem(50014, "Mobility: Multicast address is same as mDNS (224.0.0.251), this may cause problems with Apple Bonjour, iTunes"))
                        End If
                        ' Only the first three characters are compared, so any text beginning with
                        ' 239 passes this test regardless of the remaining octets.
                        If Left(MDIMain.CurrentConfigSet.controllers(c).MobilityMulticastAddress, 3) <> "239" Then
                            MDIMain.CurrentConfigSet.controllers(c).messagesEnh.Add(New MessageItem(50015, "Mobility: Current address is " & MDIMain.CurrentConfigSet.controllers(c).MobilityMulticastAddress & ", it is recommended for best practices to use a multicast address on the rage of 239.0.0.0-239.255.255.255, not including for 239.0.0. and 239.128.0.x."))
                        End If
                        If (InStr(MDIMain.CurrentConfigSet.controllers(c).MobilityMulticastAddress, ".0.0.") Or (InStr(MDIMain.CurrentConfigSet.controllers(c).MobilityMulticastAddress, ".128.0."))) Then
                            MDIMain.CurrentConfigSet.controllers(c).messagesEnh.Add(New MessageItem(50016, "Mobility: Current selected multicast address (" & MDIMain.CurrentConfigSet.controllers(c).MobilityMulticastAddress & "), can generate a flood, as it overlaps with local mac address. It is strongly recommended to use one on the rage of 239.0.0.0-239.255.255.255, not including for 239.0.0.x and 239.128.0.x"))
                        End If
                    End If
                End If
            Next c

            ' With zero controllers this does not exit, but every later loop runs from 1 to 0 and
            ' does nothing.
            If MDIMain.CurrentConfigSet.controllers.Count = 1 Then Exit Sub       ' Not to parse if loading just 1 WLC, only in fact if there are MORE than 1
            Dim b As Integer
            For c = 1 To MDIMain.CurrentConfigSet.controllers.Count
                If MDIMain.CurrentConfigSet.controllers(c).name <> "" Then
                    ' b starts at c + 1, so the c <> b test below always holds and each pair is
                    ' seen once; the message goes only to controller c, and b's name is not
                    ' checked for being empty.
                    For b = c + 1 To MDIMain.CurrentConfigSet.controllers.Count
                        If c <> b Then
                            If MDIMain.CurrentConfigSet.controllers(c).MobilityGroup <> MDIMain.CurrentConfigSet.controllers(b).MobilityGroup Then
                                MDIMain.CurrentConfigSet.controllers(c).messagesEnh.Add(New MessageItem(50002, "Mobility: Group Name is different with  Controller: " & MDIMain.CurrentConfigSet.controllers(b).Name & ", my Mobility Group :" & MDIMain.CurrentConfigSet.controllers(c).MobilityGroup & ", its group :" & MDIMain.CurrentConfigSet.controllers(b).MobilityGroup))
                            End If
                            ' With three entries of the same name, the first gets 50004 twice and
                            ' the second once, since each pair is visited once from its lower
                            ' index.
                            If MDIMain.CurrentConfigSet.controllers(c).Name = MDIMain.CurrentConfigSet.controllers(b).Name Then
                                MDIMain.CurrentConfigSet.controllers(c).messagesEnh.Add(New MessageItem(50004, "Mobility: System name is duplicated with another controller, or the same controller appears twice in the config file"))
                            End If
                        End If
                    Next b
                End If
            Next c


            ' Like 50018, these pair checks run only when the ID is Activated and need the ID to
            ' exist in messagesClassDB. For three controllers with symmetric modes A, B, B,
            ' controller 1 gets 50011 twice and controllers 2 and 3 get nothing.
            If messages.messagesClassDB(messages.messagesClassDB.FindIndex(Function(x) x.ID = 50011)).Activated = True Then
                For c = 1 To MDIMain.CurrentConfigSet.controllers.Count
                    For b = c + 1 To MDIMain.CurrentConfigSet.controllers.Count
                        If MDIMain.CurrentConfigSet.controllers(b).MobilitySymmetricMode <> MDIMain.CurrentConfigSet.controllers(c).MobilitySymmetricMode Then
                            MDIMain.CurrentConfigSet.controllers(c).messagesEnh.Add(New MessageItem(50011, "Mobility: Controllers have different Symmetric Mobility Setting: " & MDIMain.CurrentConfigSet.controllers(b).Name & " and " & MDIMain.CurrentConfigSet.controllers(c).Name))
                        End If
                    Next b
                Next c
            End If

            If messages.messagesClassDB(messages.messagesClassDB.FindIndex(Function(x) x.ID = 50019)).Activated = True Then
                For c = 1 To MDIMain.CurrentConfigSet.controllers.Count
                    For b = c + 1 To MDIMain.CurrentConfigSet.controllers.Count
                        ' Raises 50019 on c for each later controller whose CountryList differs;
                        ' names are not checked in this loop, so unnamed entries take part.
                        If MDIMain.CurrentConfigSet.controllers(b).CountryList <> MDIMain.CurrentConfigSet.controllers(c).CountryList Then
                            MDIMain.CurrentConfigSet.controllers(c).messagesEnh.Add(New MessageItem(50019, "Mobility: For RF adjacent controllers, it is necessary that the country selection list match, to permit proper RF grouping. Also for APs redundancy, country mismatch can cause radio disable due to channel errors, Controllers:    " & MDIMain.CurrentConfigSet.controllers(b).Name & " and " & MDIMain.CurrentConfigSet.controllers(c).Name))
                        End If
                    Next b
                Next c
            End If

            ''Check Multicast Mobility Setting
            For c = 1 To MDIMain.CurrentConfigSet.controllers.Count
                If MDIMain.CurrentConfigSet.controllers(c).name <> "" Then
                    ' Only a controller that has a mobility multicast address starts comparisons,
                    ' so 50012 (attached to b) reaches only controllers later in the list; with
                    ' addresses blank, X, X on controllers 1 to 3, controller 1 never starts a
                    ' comparison and no 50012 is raised.
                    If MDIMain.CurrentConfigSet.controllers(c).MobilityMulticastAddress <> "" And MDIMain.CurrentConfigSet.controllers(c).MobilityMulticastAddress <> Nothing Then
                        ''For every controller
                        For b = c + 1 To MDIMain.CurrentConfigSet.controllers.Count
                            ''For every controller except the controller itself
                            If MDIMain.CurrentConfigSet.controllers(b).MobilityMulticastAddress = "" Then
                                'Mobility multicast is not configured on some of the controllers
                                MDIMain.CurrentConfigSet.controllers(b).messagesEnh.Add(New MessageItem(50012, "Mobility: This controller does not have Multicast Address assigned, but others peers have. Validate that this is intentional, that this is not a mix of different controllers versions, or error in parsing config file" & MDIMain.CurrentConfigSet.controllers(b).Name))
                            ElseIf MDIMain.CurrentConfigSet.controllers(c).MobilityMulticastAddress <> MDIMain.CurrentConfigSet.controllers(b).MobilityMulticastAddress Then
                                'Mobility multicast is not the same on some of the controllers
                                MDIMain.CurrentConfigSet.controllers(c).messagesEnh.Add(New MessageItem(50013, "Mobility: Controllers have different Mobility Multicast Address. Validate configuration" & MDIMain.CurrentConfigSet.controllers(b).Name & " and " & MDIMain.CurrentConfigSet.controllers(c).Name))
                            End If
                        Next b
                    End If
                End If
            Next c

            'Check Multicast Forwarding Address
            For c = 1 To MDIMain.CurrentConfigSet.controllers.Count
                If MDIMain.CurrentConfigSet.controllers(c).name <> "" Then
                    ' Forwarding comparisons start only from a controller with a forwarding
                    ' address and MulticastStatus true; 30033 is then attached to a later
                    ' controller b with no address, and 30034 to c when b's address is identical,
                    ' whether or not b's own MulticastStatus is set.
                    If MDIMain.CurrentConfigSet.controllers(c).MulticastAddress <> "" And MDIMain.CurrentConfigSet.controllers(c).MulticastAddress <> Nothing And MDIMain.CurrentConfigSet.controllers(c).MulticastStatus Then
                        ''For every controller
                        For b = c + 1 To MDIMain.CurrentConfigSet.controllers.Count
                            ''For every controller except the controller itself
                            If MDIMain.CurrentConfigSet.controllers(b).MulticastAddress = "" Then
                                'Multicast forwarding is not configured on some of the controllers
                                MDIMain.CurrentConfigSet.controllers(b).messagesEnh.Add(New MessageItem(30033, "General: Multicast forwarding address not found for controller " & MDIMain.CurrentConfigSet.controllers(b).Name))
                            ElseIf MDIMain.CurrentConfigSet.controllers(c).MulticastStatus And MDIMain.CurrentConfigSet.controllers(c).MulticastAddress = MDIMain.CurrentConfigSet.controllers(b).MulticastAddress Then
                                'Multicast forwarding address is the same on some of the controllers
                                MDIMain.CurrentConfigSet.controllers(c).messagesEnh.Add(New MessageItem(30034, "General: Multicast forwarding address is same across controllers, to optimize AP CPU load, it is recommended to be different across controllers on same mobility group, " & MDIMain.CurrentConfigSet.controllers(b).Name & " and " & MDIMain.CurrentConfigSet.controllers(c).Name))
                            End If
                        Next b
                    End If
                End If
            Next c

            ' aapgroup records whether controller c shows any reason for the 50017
            ' symmetric-mobility advice: AP groups, AAA override, or the same SSID mapped to
            ' interfaces on different subnets on a later controller.
            Dim aapgroup As Boolean
            aapgroup = False
            For c = 1 To MDIMain.CurrentConfigSet.controllers.Count
                If MDIMain.CurrentConfigSet.controllers(c).name <> "" Then
                    aapgroup = False
                    ' The major version is read, and Continue For moves on to the next
                    ' controller, so this controller is not evaluated for 50017.
                    If Val(MDIMain.CurrentConfigSet.controllers(c).Version) >= 5 Then
                        aapgroup = False
                        Continue For
                    End If
                    ' Continue For moves on to the next controller here as well, so a controller
                    ' with symmetric mobility enabled is not evaluated for 50017.
                    If MDIMain.CurrentConfigSet.controllers(c).MobilitySymmetricMode = "Enabled" Then
                        aapgroup = False
                        Continue For
                    End If
                    ' Symmetric mode was matched against the exact text Enabled, so any other
                    ' value, blank included, reaches here; apgroups is used directly as a Boolean,
                    ' and when set the WLAN and subnet scans are skipped.
                    If MDIMain.CurrentConfigSet.controllers(c).apgroups Then
                        aapgroup = True
                    End If
                    If aapgroup = False Then
                        ' A single WLAN with AAAOverride is enough, so the loop stops at the first
                        ' one.
                        For Each wlan As wlan In MDIMain.CurrentConfigSet.controllers(c).WLANs
                            If wlan.AAAOverride = True Then
                                aapgroup = True
                                Exit For
                            End If
                        Next wlan
                    End If
                    ' For every later controller b and every WLAN of c, this resolves the WLAN's
                    ' interface on c, then looks on b for the first WLAN with the same SSID and
                    ' resolves its interface too. Scanning continues after aapgroup turns True, so
                    ' a later lookup failure can still end the method.
                    If (aapgroup = False) Then
                        For b = c + 1 To MDIMain.CurrentConfigSet.controllers.Count
                            For Each wlan1 As wlan In MDIMain.CurrentConfigSet.controllers(c).WLANs
                                Dim ipwlantrue As Integer
                                Dim ipwlancheck As intf
                                ipwlantrue = 0
                                Dim i2 As Integer
                                i2 = 1
                                ' i2 counts positions from 1, so ipwlantrue stays 0 only when no
                                ' interface name matches; only that zero test uses it, while
                                ' ipwlancheck holds the matching interface.
                                For Each interfaces As intf In MDIMain.CurrentConfigSet.controllers(c).interfaces
                                    If interfaces.name = wlan1.InterfaceName Then
                                        ipwlantrue = i2
                                        ipwlancheck = interfaces
                                        Exit For
                                    End If
                                    i2 = i2 + 1

                                Next interfaces
                                If ipwlantrue = 0 Then
                                    'IP not found
                                    MDIMain.CurrentConfigSet.controllers(c).messagesEnh.Add(New MessageItem(10009, "Error: Interface Name for WLAN not found, potential configuration file error, " & MDIMain.CurrentConfigSet.controllers(c).Name & " and " & MDIMain.CurrentConfigSet.controllers(c).Name))
                                    ' Exit Sub ends the whole method, not just this loop, so the
                                    ' 50017 result for this controller and all the
                                    ' management-interface checks after it are skipped.
                                    Exit Sub
                                End If
                                For Each wlan As wlan In MDIMain.CurrentConfigSet.controllers(b).WLANs
                                    ' SSIDs are matched by text only; the first matching WLAN on b
                                    ' decides, and the Exit For below ignores any further WLANs on
                                    ' b with the same SSID.
                                    If wlan1.ssid = wlan.ssid Then
                                        Dim ipwlantrue2 As Integer
                                        Dim ipwlancheck2 As intf
                                        ipwlantrue2 = 0
                                        i2 = 1
                                        For Each interfaces As intf In MDIMain.CurrentConfigSet.controllers(b).interfaces
                                            If interfaces.name = wlan.InterfaceName Then
                                                ipwlantrue2 = i2
                                                ipwlancheck2 = interfaces
                                                Exit For
                                            End If
                                            i2 = i2 + 1
                                        Next interfaces
                                        If ipwlantrue2 = 0 Then
                                            'IP not found
                                            MDIMain.CurrentConfigSet.controllers(b).messagesEnh.Add(New MessageItem(10009, "Error: Interface Name for WLAN not found, potential configuration file error, " & MDIMain.CurrentConfigSet.controllers(b).Name & " and " & MDIMain.CurrentConfigSet.controllers(c).Name))
                                            ' As on c, a missing interface on b ends the whole
                                            ' method; this message goes to b and names both
                                            ' controllers.
                                            Exit Sub


                                        End If
                                        ' Only c's interface mask is passed, and any result other
                                        ' than 1 counts as different subnets and sets aapgroup.
                                        If (IPFunctions.IsAddressOnSameSubnet(ipwlancheck.ipaddress, ipwlancheck2.ipaddress, ipwlancheck.mask) <> 1) Then
                                            aapgroup = True
                                        End If
                                        Exit For
                                    End If
                                Next wlan

                            Next wlan1
                        Next b
                    End If
                    ' 50017 is attached only to c, never to b, even when the subnet difference
                    ' involves b's interface.
                    If aapgroup Then
                        'Whenever AAA override is configured on the same wlan-id on at least one SSID on both controllers then user warned to enable symmemtric mobility
                        MDIMain.CurrentConfigSet.controllers(c).messagesEnh.Add(New MessageItem(50017, "Mobility: One of the following situations has been found: AAA Override, AP groups, of different  subnetwork across same WLAN between WLCs evaluated. As you may have L3 mobility, for best practices, it is recommended to enable Symmetric mobility if using Voice services, or network core has RPF checks (Antispoofing, FW for example)" & MDIMain.CurrentConfigSet.controllers(c).Name))
                    End If
                End If
            Next c

            ' mgmtinterface serves two roles: inside the b loop it marks whether c's management IP
            ' was found among b's peers, and after the interface loop it marks whether c has a
            ' management interface at all; as a Boolean it starts False.
            Dim mgmtinterface As Boolean
            For c = 1 To MDIMain.CurrentConfigSet.controllers.Count
                For Each interfaces As intf In MDIMain.CurrentConfigSet.controllers(c).interfaces
                    ' Only an interface named exactly management is used, and only the first such
                    ' one, because of the Exit For after processing it.
                    If interfaces.name = "management" Then
                        ' Unlike the pair loops, b runs over every controller, c included, so each
                        ' controller is expected to list its own management IP among its peers; if
                        ' it does not, 50009 names the controller itself.
                        For b = 1 To MDIMain.CurrentConfigSet.controllers.Count
                            For Each mobilitymember As mobilitymember In MDIMain.CurrentConfigSet.controllers(b).MobilityPeers
                                If mobilitymember.ipaddress = interfaces.ipaddress Then
                                    mgmtinterface = True

                                    ' Only the first 15 characters are compared; for a
                                    ' 17-character value such as aa:bb:cc:dd:ee:ff that is
                                    ' aa:bb:cc:dd:ee:, so the last two characters never matter.
                                    If Left(mobilitymember.macaddress, 15) <> Left(interfaces.macaddress, 15) Then
                                        MDIMain.CurrentConfigSet.controllers(c).messagesEnh.Add(New MessageItem(50005, "Mobility: Controller is configured with wrong mac address in controller: " & MDIMain.CurrentConfigSet.controllers(b).Name))
                                    End If
                                    ' For c's own peer entry only the MAC is checked; the
                                    ' group-name checks apply only to entries held by other
                                    ' controllers.
                                    If c = b Then Exit For
                                    If mobilitymember.groupname = "<local>" Then
                                        MDIMain.CurrentConfigSet.controllers(c).messagesEnh.Add(New MessageItem(50007, "Mobility: Controller is referenced as <local> in controller " & MDIMain.CurrentConfigSet.controllers(b).Name))
                                    End If

                                    ' A <local> entry also differs from any real group name, so it
                                    ' raises 50008 as well as 50007 unless MobilityGroup is itself
                                    ' <local>.
                                    If mobilitymember.groupname <> MDIMain.CurrentConfigSet.controllers(c).MobilityGroup Then
                                        MDIMain.CurrentConfigSet.controllers(c).messagesEnh.Add(New MessageItem(50008, "Mobility: Controller has different group name as configured in controller " & MDIMain.CurrentConfigSet.controllers(b).Name & " mobility peer config"))
                                    End If
                                    ' Only the first peer with a matching IP is evaluated.
                                    Exit For
                                End If
                            Next mobilitymember
                            If mgmtinterface = False Then
                                MDIMain.CurrentConfigSet.controllers(c).messagesEnh.Add(New MessageItem(50009, "Mobility: Controller is not a configured peer of " & MDIMain.CurrentConfigSet.controllers(b).Name))
                            End If
                            ' Reset before the next b, so a match on one controller cannot hide a
                            ' miss on another.
                            mgmtinterface = False
                        Next b
                        ' Set True after the b loop so the 50010 test below sees that a management
                        ' interface existed, whatever the peer results were.
                        mgmtinterface = True
                        Exit For
                    End If
                Next interfaces
                If mgmtinterface = False Then
                    MDIMain.CurrentConfigSet.controllers(c).messagesEnh.Add(New MessageItem(50010, "Mobility: No management interface found!. Probably an incorrect config file"))
                End If
                ' Reset so the next controller starts with no management interface found.
                mgmtinterface = False
            Next c

        Catch ex As Exception
            ' Frame 0 of a newly created StackTrace is the method creating it, so methodname holds
            ' CheckMobilityGroup.
            Dim excep As New System.Diagnostics.StackTrace
            Dim methodname As String
            methodname = excep.GetFrame(0).GetMethod.Name
            ErrorBox.notify("Processing Error", "Error on " + methodname, "Please send config file to support@mail.example." & vbCrLf & vbCrLf & "Exception message:" & vbCrLf + ex.Message, "Checking Mobility")
            ' The exception marker goes on the last controller in the collection; with no
            ' controllers loaded, only the notification is shown.
            If MDIMain.CurrentConfigSet.controllers.Count > 0 Then
                MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10011, "Exception catch parsing file " + methodname))
            End If
        End Try
    End Sub
#End Region

End Module
