' Reads the access-point part of a controller configuration dump, line by line, into the AP
' records of MDIMain.CurrentConfigSet. It also updates counters and feature flags on the
' controller being parsed, which is always the last one in the controllers collection. GetAPConfig
' classifies the shared text_line by its first 21 characters and calls ReadLine to advance. Locals
' carry state from line to line: index (the current AP, -1 for none), slot (the current radio),
' FlexFlag (which flex table the rows belong to) and boolDcaChannels. It returns 0 at the next
' section header, which it leaves in CurrentSection, 2 at a "System Inventory" header, and 0 after
' an end-of-file message otherwise.
Partial Module parsefile

    ''' <summary>
    ''' Gets the AP specific portion of the config file.
    ''' Initial APs found in non AP section (DisplayAP=true) alreay created, rest of subconfigs missing
    ''' </summary>
    Function GetAPConfig() As Integer
        Dim key As String
        Dim tmp As String
        Dim tmp2 As String
        ' index is the position in aps of the record that the following lines are written to. -1
        ' means lines are still read but ignored until an AP name resolves to a record.
        Dim index As Integer = 0
        ' flagExists is True only between the name line of an AP that had no record yet and that
        ' AP's MAC line. It tells the MAC case to finish and register the new object held in
        ' objAP.
        Dim flagExists As Boolean

        Dim objAP As ap
        Dim aptxtpowerlevel As Integer
        ' FlexFlag selects how unmatched lines are read: 0 for switch name and IP lines, 1 for
        ' flex VLAN mode lines, 2 for the VLAN ACL block, 3 for the web-auth block (ignored), 4
        ' for local split rows, 5 for central DHCP rows and 6 for AP-specific template lines.
        Dim FlexFlag As Integer
        Dim tmpint As Integer
        Dim i As Integer
        Dim tmpstring As String
        Dim tmpstring2 As String
        Dim listindex As Integer
        Dim flexvlanacl As FlexVlanACL
        Dim flexwlanvlan As FlexWLanVlan
        Dim tmplong As Long
        Dim obj As Object
        Dim msg As String
        Dim newindex As Integer
        Dim objMeshSector As MeshSector
        Dim arr() As String, arrPar() As Boolean
        Dim tmpbgn, tmpmac, tmpgateway As String
        Dim tmpbgn2, tmpmac2, tmpgateway2 As String
        Dim apname As String, AdminState As String
        ' Set by a PHY parameters header and cleared after the next "Configuration" line, so only
        ' that line is taken as the slot's channel assignment mode.
        Dim boolDcaChannels As Boolean
        ' slot is set by the "Attributes for Slot" header and is not reset between APs, so
        ' per-slot lines always go to the most recently announced slot.
        Dim slot As Integer
        Dim index2 As Integer, index3 As Integer, index4 As Integer
        Dim flexLocalSplit As FlexLocalSplitACL
        Dim flexwlancentraldhcp As FlexWlanCentralDHCP
        Dim flexpolicyacl As FlexPolicyACL

        ' Any exception inside the loop ends the parsing of this section. It is shown to the user
        ' and logged on the controller, and control then goes to the end-of-file message below.
        Try     'parse AP name
            ' Each pass handles the line already in text_line before reading the next one, so the
            ' caller must leave the first AP line in text_line before calling.
            Do
                ' Every label is matched as an exact 21-character prefix, including its dots and
                ' leading spaces. A label padded differently falls through to the flex handling in
                ' the inner Case Else.
                key = Left(text_line, 21)
                Select Case key
                    ' A new AP block starts. The previous AP is dropped and the per-AP state is
                    ' reset, so nothing is written until the name line identifies a record.
                    Case "Cisco AP Identifier.."    'new ap
                        index = -1    'using.dat structure
                        flagExists = False
                        boolDcaChannels = False
                        FlexFlag = 0
                    Case "Cisco AP Name........"    'get name, search in createed 
                        ' The name is everything after the first ". " in the line. For a
                        ' 26-character line whose dots end at column 21, followed by " AP-1", ". "
                        ' starts at 21, and the rightmost 26 - 21 - 1 = 4 characters give "AP-1".
                        apname = Right(text_line, Len(text_line) - InStr(text_line, ". ") - 1)
                        ' A carriage return left in the line would otherwise become part of the
                        ' name and spoil every lookup by name. Only the last character is dropped,
                        ' so this relies on the CR being at the end.
                        If InStr(apname, vbCr) > 0 Then apname = Left(apname, Len(apname) - 1)
                        ' An empty name leaves index at -1, so the whole block is skipped.
                        If apname = "" Then
                            index = -1
                        Else
                            ' An AP that already has a record is found by name and becomes the
                            ' target straight away. When no record is found, the -1 result is kept
                            ' in index.
                            index = FindApByName(apname, False)

                            ' With no record found, index stays -1 and a fresh object is prepared
                            ' but not yet added to aps. Lines between here and the MAC line are
                            ' therefore not stored for that AP.
                            If index <> -1 Then
                            Else 'need to create
                                objAP = New ap
                                objAP.name = apname
                                ' Marks objAP as waiting to be registered when its MAC line
                                ' arrives.
                                flagExists = True
                            End If
                        End If

                    Case "MAC Address.........."
                        ' Only a pending new AP is registered here. For an AP found by name, the
                        ' MAC line is ignored and its stored MAC is kept.
                        If flagExists Then
                            ' The MAC starts right after the first run of five dots followed by a
                            ' space. With dots up to column 21 and a space at 22, InStr returns 17
                            ' and newindex becomes 22. Mid then takes 17 characters from column
                            ' 23, the length of a colon-separated MAC.
                            newindex = InStr(text_line, "..... ") + 5
                            If newindex < 1 Then
                                MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10002, "Error: Wrong File format. Unexpected AP config format (no index) or ap name not found"))
                            End If
                            objAP.ethmac = Mid(text_line, newindex + 1, 17)
                            ' Ties the AP to the controller being parsed, both by name and by that
                            ' controller's position in the controllers collection.
                            objAP.controller = MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).Name
                            objAP.controllerID = MDIMain.CurrentConfigSet.controllers.Count
                            'temporary create only the new ones and add them to the list. 
                            objAP.ID = MDIMain.CurrentConfigSet.aps.Count
                            ' ID is the count of aps before the add. It is the value stored
                            ' against the MAC and the name in the lookup tables below.
                            MDIMain.CurrentConfigSet.aps.Add(objAP)

                            Try
                                ' A duplicate MAC is reported as such and the name is still
                                ' indexed; a duplicate name is reported as a duplicate name. The AP
                                ' itself stays in aps either way.
                                If objAP.ethmac <> "" Then
                                    Try
                                        MDIMain.CurrentConfigSet.aps_ethmaclist.Add(objAP.ethmac, objAP.ID)
                                    Catch exMac As Exception
                                        MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10019 & Delimiter, "General: Error while parsing, Duplicated AP MAC address:" & objAP.ethmac))
                                    End Try
                                End If
                                ' If the plain name list rejects the name, the sorted list is not
                                ' updated either. The MAC entry made just above remains in place.
                                If objAP.name <> "" Then
                                    MDIMain.CurrentConfigSet.aps_namelist.Add(objAP.name, objAP.ID)
                                    MDIMain.CurrentConfigSet.aps_namelist_sorted.Add(objAP.name, objAP.ID)
                                End If 'avoids adding of empty mac to hash to prevent duplicates.
                            Catch ex As Exception
                                MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10019 & Delimiter, "General: Error while parsing, Duplicated AP name:" & objAP.name))
                            End Try

                            ' Clearing the flag stops a second MAC line in the same block from
                            ' adding the AP again.
                            flagExists = False
                            ' Looks the AP up again by name, so the new record becomes the target
                            ' of the lines that follow.
                            index = FindApByName(objAP.name, False)
                        End If
                    ' Either of these headers marks the start of the section after the AP list.
                    Case "AP Airewave Director ", "802.11a Configuration"
                        'AP's finished
                        CurrentSection = text_line 'cause may use again later
                        ' Returning here leaves the header in CurrentSection, so the caller can
                        ' act on it without that line having to be read again.
                        GetAPConfig = 0
                        Exit Function
                End Select

                '-----------------------general properties common to all APs doesnt matter type---------------
                If index > -1 Then
                    '''''
                    'FIRST PART of sections always same attributes
                    '''''

                    Select Case key
                        '-------start of section--------------
                        Case "Administrative State "
                            ' Values sit at column 51 in this fixed-width layout. Only the exact
                            ' text ADMIN_DISABLED counts as disabled and adds to the controller's
                            ' disabled-AP count. Any other value, a blank one included, is
                            ' recorded as Enabled.
                            tmp = Mid(text_line, 51, 50)
                            If tmp = "ADMIN_DISABLED" Then
                                MDIMain.CurrentConfigSet.aps(index).AdminState = "Disabled"
                                MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).APDisabledCount += 1
                            Else
                                MDIMain.CurrentConfigSet.aps(index).AdminState = "Enabled"
                            End If
                            '-------end of section--------------
                        Case "IP Address..........."
                            MDIMain.CurrentConfigSet.aps(index).ipaddress = Mid(text_line, 51, 50)
                        Case "IP Address Configurat"
                            MDIMain.CurrentConfigSet.aps(index).iptype = Mid(text_line, 51, 50)
                            '-------end of section--------------
                        Case "Gateway IP Addr......"
                            MDIMain.CurrentConfigSet.aps(index).gateway = Mid(text_line, 51, 50)
                            '-------end of section--------------
                        Case "Universal AP Prime St"
                            ' Only the first character decides. W or N mean primed and U means not
                            ' primed. Anything else leaves Primed as it was and logs the line.
                            tmp = Mid(text_line, 51, 1)
                            Select Case tmp
                                Case "W", "N"
                                    MDIMain.CurrentConfigSet.aps(index).Primed = True
                                Case "U"
                                    MDIMain.CurrentConfigSet.aps(index).Primed = False
                                Case Else
                                    If MDIMain.CurrentConfigSet.controllers.Count > 0 Then MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10011, "Error parsing  AP config Line :" & text_line))
                            End Select
                        Case "IP NetMask..........."
                            ' Mask and serial take the rest of the line with no length limit,
                            ' unlike the 50-character fields around them.
                            MDIMain.CurrentConfigSet.aps(index).mask = Mid(text_line, 51)
                            '-------end of section-------------- in case it has empty, and to keep old file compatibility
                        Case "AP Serial Number....."
                            MDIMain.CurrentConfigSet.aps(index).serial = Mid(text_line, 51)
                            ' The certificate expiry is derived from the serial as soon as the
                            ' serial is read. A later serial line for the same AP therefore
                            ' replaces both values.
                            MDIMain.CurrentConfigSet.aps(index).CertExpirationDate = CalculateCertExpire(MDIMain.CurrentConfigSet.aps(index).serial)
                        Case "Cisco AP Group Name.."
                            MDIMain.CurrentConfigSet.aps(index).groupname = Mid(text_line, 51) 'gets the groupname
                            ' Any group other than "none", an empty name or "default-group" marks
                            ' the controller as using AP groups.
                            If MDIMain.CurrentConfigSet.aps(index).groupname <> "none" And MDIMain.CurrentConfigSet.aps(index).groupname <> "" And _
                            MDIMain.CurrentConfigSet.aps(index).groupname <> "default-group" Then
                                MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).apgroups = True
                                ' The group is resolved only while ApGroupID is still 0, so an ID
                                ' that is already set is never replaced by this line.
                                If MDIMain.CurrentConfigSet.aps(index).ApGroupID = 0 Then
                                    ' The group is searched only within the current controller,
                                    ' which is identified by its position in the controllers
                                    ' collection.
                                    tmpint = FindAPGroupbyNAme(MDIMain.CurrentConfigSet.aps(index).groupname, MDIMain.CurrentConfigSet.controllers.Count, False)
                                    If Not tmpint = -1 Then 'if the Group is not foung, means that is a leftover from an override, so the reference needs to be 0
                                        MDIMain.CurrentConfigSet.aps(index).ApGroupID = tmpint
                                    Else
                                        MDIMain.CurrentConfigSet.aps(index).ApGroupID = 0
                                        MDIMain.CurrentConfigSet.aps(index).messagesEnh.Add(New MessageItem(10011, "Line structure error while parsing AP group name profile, group not found:" & MDIMain.CurrentConfigSet.aps(index).groupname))
                                    End If
                                End If
                            End If

                        Case "AP Certificate Type.."
                            ' Only the first character is checked: M, S and L map to MIC, SSC and
                            ' LSC. Any other value leaves CertType as it was and adds an AP
                            ' message.
                            tmp = Mid(text_line, 51, 1)
                            Select Case tmp
                                Case "M"
                                    MDIMain.CurrentConfigSet.aps(index).CertType = "MIC"
                                Case "S"
                                    MDIMain.CurrentConfigSet.aps(index).CertType = "SSC"
                                Case "L"
                                    MDIMain.CurrentConfigSet.aps(index).CertType = "LSC"
                                Case Else
                                    MDIMain.CurrentConfigSet.aps(index).messagesEnh.Add(New MessageItem(20001, "AP: Invalid certificate type, possible config error, or file format"))
                            End Select
                        Case "AP Model............."
                            MDIMain.CurrentConfigSet.aps(index).model = Mid(text_line, 51, 50)
                            ' The checks run in order and stop at the first substring found, so a
                            ' model containing several of these markers sets only the first one's
                            ' flags. Every branch sets Feature11n. A model matching none of them
                            ' sets no flag at all.
                            If InStr(MDIMain.CurrentConfigSet.aps(index).model, "AP125") > 0 Then
                                MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).Feature1250 = True
                                MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).Feature11n = True
                            ElseIf InStr(MDIMain.CurrentConfigSet.aps(index).model, "AP114") > 0 Then
                                MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).Feature1140AP = True
                                MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).Feature11n = True
                            ElseIf InStr(MDIMain.CurrentConfigSet.aps(index).model, "CAP350") > 0 Then
                                MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).Feature11n = True
                            ElseIf InStr(MDIMain.CurrentConfigSet.aps(index).model, "AP801") > 0 Or InStr(MDIMain.CurrentConfigSet.aps(index).model, "AP104") > 0 Then
                                MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).Feature11n = True
                            ElseIf InStr(MDIMain.CurrentConfigSet.aps(index).model, "AP126") > 0 Then
                                MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).Feature11n = True
                            ElseIf InStr(MDIMain.CurrentConfigSet.aps(index).model, "AP155") > 0 Then
                                MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).Feature11n = True
                            End If
                        Case "AP Mode ............."
                            MDIMain.CurrentConfigSet.aps(index).mode = Mid(text_line, 51)
                            'this code counts the modes, but NOT per controller always. only once
                            If Not MDIMain.CurrentConfigSet.aps(index).counted Then
                                ' The first two characters classify the mode, and "H-" and "Fl"
                                ' both add to HReapcount. A mode with any other prefix is stored
                                ' but not counted, yet counted is still set.
                                tmp = Left(MDIMain.CurrentConfigSet.aps(index).mode, 2)
                                Select Case tmp
                                    Case "H-"               'actually, H- is the first 2; legacy compatibility; careful if changing this for files load
                                        MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).HReapcount += 1
                                    Case "Fl"
                                        MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).HReapcount += 1
                                    Case "Re"
                                        MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).Reapcount += 1
                                    Case "Lo"
                                        MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).LocalCount += 1
                                    Case "Mo"
                                        MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).MonitorCount += 1
                                    Case "Br"
                                        MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).BridgeCount += 1
                                    Case "Sn"
                                        MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).SnifferCount += 1
                                    Case "Ro"
                                        MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).RogueDetectCount += 1
                                End Select
                                MDIMain.CurrentConfigSet.aps(index).counted = True
                            End If
                        Case "Number Of Slots......"
                            ' Val stops at the first non-numeric character, so "2 extra" gives 2
                            ' and a blank value gives 0.
                            tmpstring = Val(Mid(text_line, 51))
                            ' A count equal to the one already stored changes nothing and logs
                            ' nothing.
                            If MDIMain.CurrentConfigSet.aps(index).slots = tmpstring Then
                            ElseIf tmpstring = 0 Then
                                MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(20002, "AP: Access point without radio, possible domain error"))
                                MDIMain.CurrentConfigSet.aps(index).slots = 0
                            Else
                                ' The slot array is enlarged only for more than two slots. ReDim
                                ' Preserve keeps the slots already filled and sets the upper bound
                                ' to the slot count, so indexes 0 to that count become valid.
                                If tmpstring > 2 Then
                                    ReDim Preserve MDIMain.CurrentConfigSet.aps(index).slot(CInt(tmpstring))
                                End If
                                MDIMain.CurrentConfigSet.aps(index).slots = tmpstring
                            End If
                            '---------start of per slot items-------------------
                        Case "    Mesh Radio Role ."
                            ' All per-slot fields write to slot(slot), the slot last announced by
                            ' an "Attributes for Slot" line.
                            MDIMain.CurrentConfigSet.aps(index).slot(slot).MeshRadioRole = Mid(text_line, 51)
                        Case "    Radio Role ......"
                            MDIMain.CurrentConfigSet.aps(index).slot(slot).RadioRole = Mid(text_line, 51)
                        Case "      Assignment Meth"
                            MDIMain.CurrentConfigSet.aps(index).slot(slot).AssignamentMethod = Mid(text_line, 51)
                        Case "      Band..........."
                            ' Only the exact texts 2.4GHz and 5GHz set the band. Any other text
                            ' keeps the band set by the slot header and adds an AP message.
                            tmp = Mid(text_line, 51)
                            Select Case tmp
                                Case "2.4GHz"
                                    MDIMain.CurrentConfigSet.aps(index).slot(slot).Band = RadioBand._24GHz
                                Case "5GHz"
                                    MDIMain.CurrentConfigSet.aps(index).slot(slot).Band = RadioBand._5GHz
                                Case Else
                                    MDIMain.CurrentConfigSet.aps(index).messagesEnh.Add(New MessageItem(20004, String.Format("AP: Unknown radio type, slot:{0} ", tmp)))
                            End Select
                        Case "    Radio Type......."  '802.11a/n This is what triggered the need for second pass
                            tmp = TrimComplete(Mid(text_line, 51))
                            MDIMain.CurrentConfigSet.aps(index).slot(slot).RadioType = tmp
                        Case "AP Up Time..........."
                            MDIMain.CurrentConfigSet.aps(index).APUpTime = Mid(text_line, 51)
                            '---------end of slot specific stuff
                            '------------ return of common part---------
                        Case "AP Role ............."
                            ' The role must be read before the BGN line, because the mesh sector
                            ' counts below depend on it.
                            MDIMain.CurrentConfigSet.aps(index).role = Mid(text_line, 51)
                        Case "AP User Name.........", "Console Login Name..."
                            MDIMain.CurrentConfigSet.aps(index).APUsername = Mid(text_line, 51) 'must come after up time and before system logging
                            ' This line closes the flex part of the AP. FlexParsingDone makes the
                            ' VLAN ACL, local split, central DHCP and template handling skip any
                            ' later lines for this AP. Resetting FlexFlag to 0 lets the switch
                            ' name and IP lines be read again.
                            MDIMain.CurrentConfigSet.aps(index).FlexParsingDone = True
                            FlexFlag = 0
                        Case "Cisco AP system loggi"        'removed " at the end , cuase changes in an update of the system
                            MDIMain.CurrentConfigSet.aps(index).SyslogServer = Mid(text_line, 51, 50)
                            If InStr(MDIMain.CurrentConfigSet.aps(index).SyslogServer, "255.255.255.255") = 0 Then MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).FeatureAPSyslog = True
                        Case "Daisy Chaining ......"
                            ' Only the first character decides: E means enabled, D means disabled,
                            ' and anything else logs the line while leaving DaisyChaining
                            ' unchanged.
                            tmp = Mid(text_line, 51, 1)
                            Select Case tmp
                                Case "E"
                                    MDIMain.CurrentConfigSet.aps(index).DaisyChaining = True
                                Case "D"
                                    MDIMain.CurrentConfigSet.aps(index).DaisyChaining = False
                                Case Else
                                    If MDIMain.CurrentConfigSet.controllers.Count > 0 Then MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10011, "Error parsing  AP config Line :" & text_line))
                            End Select
                        Case "Bridge GroupName ...." 'Mesh stuff
                            ' A new sector object is built for every BGN line. It is stored only
                            ' when its name is not yet a key in the controller's MeshSectors
                            ' collection.
                            objMeshSector = New MeshSector
                            MDIMain.CurrentConfigSet.aps(index).BGN = Mid(text_line, 51)
                            ' An empty BGN is keyed as "Not Set", so all APs without a bridge
                            ' group name share one sector. The AP record itself keeps the empty
                            ' value.
                            If MDIMain.CurrentConfigSet.aps(index).BGN = "" Then '3.5 fix, allows empty bgn
                                objMeshSector.bgn = "Not Set"
                            Else
                                objMeshSector.bgn = MDIMain.CurrentConfigSet.aps(index).BGN
                            End If
                            '3.5 fix
                            If Not MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).MeshSectors.Contains(objMeshSector.bgn) Then
                                ' A new sector starts with a count of 1 for RootAP or MeshAP. Any
                                ' other role logs an error, but the sector is still added with
                                ' neither count set.
                                If MDIMain.CurrentConfigSet.aps(index).role = "RootAP" Then
                                    objMeshSector.RapCount = 1
                                ElseIf MDIMain.CurrentConfigSet.aps(index).role = "MeshAP" Then
                                    objMeshSector.MapCount = 1
                                Else
                                    If MDIMain.CurrentConfigSet.controllers.Count > 0 Then MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10011, "Error parsing  AP config, unknown role. Line :" & text_line))
                                End If
                                MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).MeshSectors.Add(objMeshSector, objMeshSector.bgn)
                            Else 'already exist
                                ' An existing sector is fetched by its BGN key, and its root or
                                ' mesh count is incremented according to the AP's role.
                                objMeshSector = MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).MeshSectors.Item(objMeshSector.bgn)
                                If MDIMain.CurrentConfigSet.aps(index).role = "RootAP" Then
                                    objMeshSector.RapCount += 1
                                ElseIf MDIMain.CurrentConfigSet.aps(index).role = "MeshAP" Then
                                    objMeshSector.MapCount += 1
                                Else
                                    If MDIMain.CurrentConfigSet.controllers.Count > 0 Then MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10011, "Error parsing  AP config, unknown role. Line :" & text_line))
                                End If
                            End If
                        Case "Strict-Matching BGN ."
                            ' Same E/D rule as the other flags. Here the error message is added
                            ' without first checking that a controller exists.
                            tmp = Mid(text_line, 51, 1)
                            Select Case tmp
                                Case "E"
                                    MDIMain.CurrentConfigSet.aps(index).StrictMatchingBGN = True
                                Case "D"
                                    MDIMain.CurrentConfigSet.aps(index).StrictMatchingBGN = False
                                Case Else
                                    MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10011, "Error parsing  AP config, BGN. Line :" & text_line))
                            End Select
                        Case "ATF Mode: ..........."
                            'ap 2.4Ghz flexattr
                            '        ATF Mode: ........................... Disable
                            index2 = InStr(text_line, ".. ")
                            ' The value starts three characters after the first ".. " in the line,
                            ' that is, just past the dots and the space, whatever its column. For
                            ' "ATF Mode: ...... Disable" InStr finds the last two dots, and +3
                            ' lands on "Disable".
                            If index2 > 0 Then
                                MDIMain.CurrentConfigSet.aps(index).ATFMode = Mid(text_line, index2 + 3)
                            Else
                                ' A line without ".. " leaves ATFMode unchanged and is logged on
                                ' the controller.
                                MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10011, "Error parsing  AP config, atf mode. Line :" & text_line))
                            End If
                        Case "Rogue Detection ....."
                            'ap 2.4Ghz flexattr
                            'Rogue Detection .....................
                            index2 = InStr(text_line, ".. ")
                            ' Same rule as ATF Mode: the value is whatever follows the first "..
                            ' ".
                            If index2 > 0 Then
                                MDIMain.CurrentConfigSet.aps(index).RogueDetection = Mid(text_line, index2 + 3)
                            Else
                                MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10011, "Error parsing  AP config, atf mode. Line :" & text_line))
                            End If
                        Case "AP Vlan Trunking ...." 'typo in san joes cisco wlc software
                            ' Same E/D first-character rule. Any other value is logged and
                            ' VlanTrunking stays as it was.
                            tmp = Mid(text_line, 51, 1)
                            Select Case tmp
                                Case "E"
                                    MDIMain.CurrentConfigSet.aps(index).VlanTrunking = True
                                Case "D"
                                    MDIMain.CurrentConfigSet.aps(index).VlanTrunking = False
                                Case Else
                                    MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10011, "Exception catch parsing file in line: " & text_line))
                            End Select
                        Case "Antenna Band Mode ..."
                            ' The value is taken after the first ".. ", as for ATF Mode, rather
                            ' than from column 51.
                            index2 = InStr(text_line, ".. ")
                            If index2 > 0 Then
                                MDIMain.CurrentConfigSet.aps(index).AntennaBandMode = Mid(text_line, index2 + 3)
                            Else
                                If MDIMain.CurrentConfigSet.controllers.Count > 0 Then MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10011, "Exception catch parsing file in line: " & text_line))
                            End If
                        Case "AP LAG Configuration "
                            ' LAG configuration uses the E/D first-character rule; LAG support
                            ' below stores free text after ".. ".
                            tmp = Mid(text_line, 51, 1)
                            Select Case tmp
                                Case "E"
                                    MDIMain.CurrentConfigSet.aps(index).LAGConfigStatus = True
                                Case "D"
                                    MDIMain.CurrentConfigSet.aps(index).LAGConfigStatus = False
                                Case Else
                                    MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10011, "Exception catch parsing file in line: " & text_line))
                            End Select
                        Case "LAG Support for AP .."
                            index2 = InStr(text_line, ".. ")
                            If index2 > 0 Then
                                MDIMain.CurrentConfigSet.aps(index).LAGSupport = Mid(text_line, index2 + 3)
                            Else
                                If MDIMain.CurrentConfigSet.controllers.Count > 0 Then MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10011, "Exception catch parsing file in line: " & text_line))
                            End If
                        Case "Native Vlan Inheritan"
                            index2 = InStr(text_line, ".. ")
                            If index2 > 0 Then
                                MDIMain.CurrentConfigSet.aps(index).NativeVlanInhe = Mid(text_line, index2 + 3)
                            Else
                                If MDIMain.CurrentConfigSet.controllers.Count > 0 Then MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10011, "Exception catch parsing file in line: " & text_line))
                            End If
                        Case "AP Dot1x User Name..." 'part of 7.4 antenna
                            ' Any dot1x user value that does not contain "Not Configured" marks
                            ' the controller as using AP dot1x.
                            MDIMain.CurrentConfigSet.aps(index).dot1xUser = Mid(text_line, 51, 50)
                            If InStr(MDIMain.CurrentConfigSet.aps(index).dot1xUser, "Not Configured") = 0 Then MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).FeatureAPDot1x = True
                        Case "Telnet State........."
                            MDIMain.CurrentConfigSet.aps(index).TelnetState = Mid(text_line, 51, 50)
                            ' A state containing "Ena" marks the controller as having AP telnet.
                            ' The SSH line below works the same way.
                            If InStr(MDIMain.CurrentConfigSet.aps(index).TelnetState, "Ena") > 0 Then MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).FeatureAPTelnet = True
                        Case "Ssh State............"
                            MDIMain.CurrentConfigSet.aps(index).SSHState = Mid(text_line, 51, 50)
                            If InStr(MDIMain.CurrentConfigSet.aps(index).SSHState, "Ena") > 0 Then MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).FeatureAPSSH = True
                        Case "AP LWAPP Up Time....."
                            MDIMain.CurrentConfigSet.aps(index).LWAPPUptime = Mid(text_line, 51, 50)
                        ' Two label wordings are accepted for each RADIUS server line. E sets the
                        ' AP flag and also marks the controller feature. D clears only the AP
                        ' flag, so the controller flag, once set by any AP, stays set.
                        Case " Static Primary Radiu", " Primary Radius Serve"
                            tmp = Mid(text_line, 51, 1)
                            Select Case tmp
                                Case "E"
                                    MDIMain.CurrentConfigSet.aps(index).StaticRadiusPrimary = True
                                    MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).FeatureHreapRadius = True
                                Case "D"
                                    MDIMain.CurrentConfigSet.aps(index).StaticRadiusPrimary = False
                                Case Else
                                    MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10014, "Parsing error on AP during Hreap Static Radius"))
                            End Select
                        ' Same handling as the primary server, applied to the secondary server
                        ' flag.
                        Case " Static Secondary Rad", " Secondary Radius Ser"
                            tmp = Mid(text_line, 51, 1)
                            Select Case tmp
                                Case "E"
                                    MDIMain.CurrentConfigSet.aps(index).StaticRadiusSecondary = True
                                    MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).FeatureHreapRadius = True
                                Case "D"
                                    MDIMain.CurrentConfigSet.aps(index).StaticRadiusSecondary = False
                                Case Else
                                    MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10014, "Parsing error on AP during Hreap Static Radius"))
                            End Select
                        ' Group server lines follow the same E/D rule and set the same controller
                        ' feature.
                        Case " Group Primary Radius"
                            tmp = Mid(text_line, 51, 1)
                            Select Case tmp
                                Case "E"
                                    MDIMain.CurrentConfigSet.aps(index).GroupRadiusPrimary = True
                                    MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).FeatureHreapRadius = True
                                Case "D"
                                    MDIMain.CurrentConfigSet.aps(index).GroupRadiusPrimary = False
                                Case Else
                                    MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10014, "Parsing error on AP during Hreap Static Radius"))
                            End Select
                        Case " Group Secondary Radi"
                            tmp = Mid(text_line, 51, 1)
                            Select Case tmp
                                Case "E"
                                    MDIMain.CurrentConfigSet.aps(index).GroupRadiusSecondary = True
                                    MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).FeatureHreapRadius = True
                                Case "D"
                                    MDIMain.CurrentConfigSet.aps(index).GroupRadiusSecondary = False
                                Case Else
                                    MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10014, "Parsing error on AP during Hreap Static Radius"))
                            End Select
                        Case "Join Date and Time..."
                            MDIMain.CurrentConfigSet.aps(index).JoinTime = Mid(text_line, 51)
                        Case "      BSSID ........."
                            'parse back so 1008 can use it
                            tmp = Mid(text_line, 51, 17)
                            MDIMain.CurrentConfigSet.aps(index).radiomac = tmp 'just store it for the controller section

                            ' A line with no value stops here, so an empty key never enters
                            ' aps_radiomaclist.
                            If tmp = "" Then Exit Select
                            ' Only the first AP to report a given BSSID is kept in
                            ' aps_radiomaclist, mapped to that AP's position in aps. radiomac on
                            ' the AP holds the last BSSID read for it, whichever slot that came
                            ' from.
                            If Not MDIMain.CurrentConfigSet.aps_radiomaclist.ContainsKey(tmp.ToString) Then MDIMain.CurrentConfigSet.aps_radiomaclist.Add(tmp.ToString, index)
                            '-----------end of per radio items--------------
                        Case "Attributes for Slot  "
                            ' The last two characters hold the slot number. For "Attributes for
                            ' Slot  1" they are " 1", and Val gives 1.
                            slot = Val(Right(text_line, 2))
                            ' A number outside 0 to 2 is logged and slot keeps its previous value,
                            ' so the following per-slot lines land on the earlier slot.
                            If slot < 0 Or slot > 2 Then
                                MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10011, "Exception catch parsing file in line: " & text_line))
                            Else
                                ' The slot number is stored as the band until a "Band" line
                                ' replaces it. The counters below send band 0 to the counters
                                ' ending in 2 and band 1 to those ending in 5.
                                MDIMain.CurrentConfigSet.aps(index).slot(slot).Band = slot
                            End If
                        Case "      Antenna Type..."
                            ' Antenna fields keep at most 32 characters of the value.
                            MDIMain.CurrentConfigSet.aps(index).slot(slot).AntennaType = Mid(text_line, 51, 32)
                        Case "      Diversity......"
                            MDIMain.CurrentConfigSet.aps(index).slot(slot).Diversity = Mid(text_line, 51, 32)
                        Case "      AntennaMode...."
                            ' AntennaMode writes into the same Diversity field as the Diversity
                            ' line, so whichever of the two comes last wins.
                            MDIMain.CurrentConfigSet.aps(index).slot(slot).Diversity = Mid(text_line, 51, 32)
                        Case "      Extension Chann"
                            MDIMain.CurrentConfigSet.aps(index).slot(slot).ExtensionChannel = Mid(text_line, 51, 32)
                        Case "      Channel Width.."
                            MDIMain.CurrentConfigSet.aps(index).slot(slot).ChannelWidth = Mid(text_line, 51, 32)
                            ' 40 MHz with automatic channels is flagged only on slot 1. It is
                            ' flagged only when this slot's channel Configuration line, which sets
                            ' AutoRFChannel, came before this line.
                            If InStr(MDIMain.CurrentConfigSet.aps(index).slot(slot).ChannelWidth, "40") > 0 And MDIMain.CurrentConfigSet.aps(index).slot(slot).AutoRFChannel And slot = 1 Then
                                MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).Feature40MHzAutoRF = True
                            End If
                        Case "    Administrative St"
                            tmp = Mid(text_line, 51, 50)
                            ' A disabled radio is counted per band. A band other than 0 or 1 is
                            ' stored but not counted.
                            If tmp = "ADMIN_DISABLED" Then
                                MDIMain.CurrentConfigSet.aps(index).slot(slot).AdminState = "Disabled"
                                If MDIMain.CurrentConfigSet.aps(index).slot(slot).Band = 0 Then
                                    MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).RadioDisabledCount2 += 1
                                ElseIf MDIMain.CurrentConfigSet.aps(index).slot(slot).Band = 1 Then
                                    MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).RadioDisabledCount5 += 1
                                End If
                            Else
                                MDIMain.CurrentConfigSet.aps(index).slot(slot).AdminState = "Enabled"
                            End If
                        Case "    Operation State ."
                            tmp = Mid(text_line, 51, 50)
                            ' Only the exact value DOWN is counted as a down radio, per band. UP
                            ' is stored as Up, and any other text is stored as Unknown without
                            ' being counted.
                            If tmp = "DOWN" Then
                                MDIMain.CurrentConfigSet.aps(index).slot(slot).OpState = "Down"
                                If MDIMain.CurrentConfigSet.aps(index).slot(slot).Band = 0 Then
                                    MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).RadioDownCount2 += 1
                                ElseIf MDIMain.CurrentConfigSet.aps(index).slot(slot).Band = 1 Then
                                    MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).RadioDownCount5 += 1
                                End If
                            ElseIf tmp = "UP" Then
                                MDIMain.CurrentConfigSet.aps(index).slot(slot).OpState = "Up"
                            Else
                                MDIMain.CurrentConfigSet.aps(index).slot(slot).OpState = "Unknown"
                            End If
                        Case "      External Antenn"
                            ' External and internal antenna gain share the Gain field. An AP
                            ' reports one or the other.
                            MDIMain.CurrentConfigSet.aps(index).slot(slot).Gain = Mid(text_line, 51, 32)
                        Case "      Internal Antenn"
                            'Like 1130 gain
                            MDIMain.CurrentConfigSet.aps(index).slot(slot).Gain = Mid(text_line, 51, 32)
                        Case "      Num Of Supporte"
                            ' A blank or non-numeric count gives 0. That is reported but still
                            ' stored, and a stored 0 turns off the range check on the current
                            ' power below.
                            tmpstring = Val(Mid(text_line, 51))
                            If tmpstring = 0 Then
                                MDIMain.CurrentConfigSet.aps(index).messagesEnh.Add(New MessageItem(20005, String.Format("AP: Access point without valid TX levels, on slot {0}", slot)))
                            End If
                            MDIMain.CurrentConfigSet.aps(index).slot(slot).PowerLevels = Val(tmpstring)
                        Case "      Current Tx Powe"
                            '"      Current Tx Power Level ........................... 4" 
                            tmpstring = Val(Mid(text_line, 51, 32))
                            ' Power keeps the reported level, and AdjustedPower starts equal to
                            ' it.
                            MDIMain.CurrentConfigSet.aps(index).slot(slot).Power = Val(tmpstring)
                            MDIMain.CurrentConfigSet.aps(index).slot(slot).AdjustedPower = Val(tmpstring)

                            ' Only levels 1 to 8 are tallied in PowerCount by slot and level. They
                            ' are tallied only for a radio that already has RadioUp and
                            ' ServicingClients set when this line is read.
                            If MDIMain.CurrentConfigSet.aps(index).slot(slot).Power >= 1 And MDIMain.CurrentConfigSet.aps(index).slot(slot).Power <= 8 Then
                                With MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count)
                                    If MDIMain.CurrentConfigSet.aps(index).slot(slot).RadioUp And MDIMain.CurrentConfigSet.aps(index).slot(slot).ServicingClients Then
                                        .PowerCount(slot, MDIMain.CurrentConfigSet.aps(index).slot(slot).Power) += 1
                                    End If
                                End With
                            End If

                            ' Example: with 7 supported levels, a current level of 8 adds the
                            ' out-of-range message. With PowerLevels 0 the check is skipped.
                            If MDIMain.CurrentConfigSet.aps(index).slot(slot).PowerLevels > 0 And MDIMain.CurrentConfigSet.aps(index).slot(slot).Power > MDIMain.CurrentConfigSet.aps(index).slot(slot).PowerLevels Then
                                MDIMain.CurrentConfigSet.aps(index).messagesEnh.Add(New MessageItem(20005, String.Format("AP: Access point without valid TX levels, on slot {0}", slot) & ". Current power level not in the AP supported range"))
                            End If
                        Case "      Tx Power Level "
                            tmpint = Val(Mid(text_line, 51))
                            ' Each level line is appended, so the list keeps the order of the
                            ' file.
                            MDIMain.CurrentConfigSet.aps(index).slot(slot).TXPowerLevels.Add(tmpint)
                        Case "    Phy OFDM paramete", "    Phy DSSS paramete"
                            ' Marks that the next "Configuration" line belongs to this slot's
                            ' channel settings.
                            boolDcaChannels = True
                        Case "      Configuration ." 'dca channets config (default automatic)
                            ' Lines with the same 21-character prefix that appear outside that
                            ' block are ignored.
                            If Not boolDcaChannels Then Exit Select
                            tmpstring = TrimComplete(Mid(text_line, 51))
                            ' AUTOMATIC counts an automatic channel for the slot's band. Any other
                            ' value counts as a manual channel.
                            If tmpstring = "AUTOMATIC" Then
                                MDIMain.CurrentConfigSet.aps(index).slot(slot).AutoRFChannel = True
                                If MDIMain.CurrentConfigSet.aps(index).slot(slot).Band = 0 Then
                                    MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).AutoRFChannelCount2 += 1
                                ElseIf MDIMain.CurrentConfigSet.aps(index).slot(slot).Band = 1 Then
                                    MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).AutoRFChannelCount5 += 1
                                End If
                            Else
                                MDIMain.CurrentConfigSet.aps(index).slot(slot).AutoRFChannel = False
                                If MDIMain.CurrentConfigSet.aps(index).slot(slot).Band = 0 Then
                                    MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).ManualChannelCount2 += 1
                                ElseIf MDIMain.CurrentConfigSet.aps(index).slot(slot).Band = 1 Then
                                    MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).ManualChannelCount5 += 1
                                End If
                            End If
                            ' Cleared so that only the first Configuration line after the header
                            ' is counted.
                            boolDcaChannels = False

                        Case "      Tx Power Config" 'automatic or manual
                            tmpstring = TrimComplete(Mid(text_line, 51, 32))
                            ' Transmit power uses the same split: AUTOMATIC against anything else,
                            ' counted per band.
                            If tmpstring = "AUTOMATIC" Then
                                MDIMain.CurrentConfigSet.aps(index).slot(slot).AutoRFPower = True
                                If MDIMain.CurrentConfigSet.aps(index).slot(slot).Band = 0 Then
                                    MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).AutoRFPowerCount2 += 1
                                ElseIf MDIMain.CurrentConfigSet.aps(index).slot(slot).Band = 1 Then
                                    MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).AutoRFPowerCount5 += 1
                                End If
                            Else
                                MDIMain.CurrentConfigSet.aps(index).slot(slot).AutoRFPower = False
                                If MDIMain.CurrentConfigSet.aps(index).slot(slot).Band = 0 Then
                                    MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).ManualPowerCount2 += 1
                                ElseIf MDIMain.CurrentConfigSet.aps(index).slot(slot).Band = 1 Then
                                    MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).ManualPowerCount5 += 1
                                End If
                            End If
                        Case "      Current Channel"

                            ' Val gives 0 for a blank or non-numeric channel, and 0 is never
                            ' tallied.
                            tmpstring = Val(Mid(text_line, 51, 32))
                            MDIMain.CurrentConfigSet.aps(index).slot(slot).Channel = Val(tmpstring)
                            ' Channel tallies need RadioUp to be already set on the slot.
                            If MDIMain.CurrentConfigSet.aps(index).slot(slot).RadioUp And MDIMain.CurrentConfigSet.aps(index).slot(slot).Channel > 0 Then
                                If MDIMain.CurrentConfigSet.aps(index).slot(slot).Band = 1 Then
                                    ' For band 1, ToChannelIndex maps the channel to a position in
                                    ' ChannelA, and only results from 2 to 29 are tallied. The DFS
                                    ' or non-DFS count below is added even when the index is
                                    ' rejected.
                                    tmpstring = ToChannelIndex(MDIMain.CurrentConfigSet.aps(index).slot(slot).Channel)
                                    If tmpstring > 1 And tmpstring <= 29 Then
                                        MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).ChannelA(tmpstring) += 1
                                    Else
                                        MDIMain.CurrentConfigSet.aps(index).messagesEnh.Add(New MessageItem(20020, "AP: Channel number not found for 11a on Radio Parsing. Possible corrupted or incomplete config"))
                                    End If

                                    If MDIMain.CurrentConfigSet.aps(index).slot(slot).DFS Then
                                        MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).band(1).APsDFSChannel += 1
                                    Else
                                        MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).band(1).APsNonDFSChannel += 1
                                    End If
                                Else
                                    ' Every other band uses the channel number itself as the
                                    ' ChannelB index, accepting 1 to 14.
                                    If MDIMain.CurrentConfigSet.aps(index).slot(slot).Channel < 1 Or MDIMain.CurrentConfigSet.aps(index).slot(slot).Channel > 14 Then
                                        MDIMain.CurrentConfigSet.aps(index).messagesEnh.Add(New MessageItem(20020, "AP: Channel number not found for 11b on Radio Parsing. Possible corrupted or incomplete config"))
                                    Else
                                        MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).ChannelB(MDIMain.CurrentConfigSet.aps(index).slot(slot).Channel) += 1
                                    End If

                                End If

                            End If

                        Case "      RX SOP threshol"
                            MDIMain.CurrentConfigSet.aps(index).slot(slot).rxop = Trim(Mid(text_line, 51, 6))
                            ' Any RX SOP value other than AUTO, empty or 0 marks the controller
                            ' feature.
                            If MDIMain.CurrentConfigSet.aps(index).slot(slot).rxop <> "AUTO" And MDIMain.CurrentConfigSet.aps(index).slot(slot).rxop <> "" And MDIMain.CurrentConfigSet.aps(index).slot(slot).rxop <> "0" Then
                                MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).FeatureRXSOP = True
                            End If

                        Case "      CCA threshold.." '2010 config check
                            MDIMain.CurrentConfigSet.aps(index).slot(slot).cca = Trim(Mid(text_line, 51, 6))
                        Case "NAT External IP Addre" 'apnumber >0
                            MDIMain.CurrentConfigSet.aps(index).NATAddress = Trim(Mid(text_line, 51))
                        Case "CAPWAP Path MTU......"
                            ' Val on the trimmed first six characters. A non-numeric MTU becomes
                            ' 0.
                            MDIMain.CurrentConfigSet.aps(index).CAPWAPMTU = Val(Trim(Mid(text_line, 51, 6)))
                        Case "      Number Of WLANs"
                            MDIMain.CurrentConfigSet.aps(index).slot(slot).WLANCount = Val(Mid(text_line, 51))
                            '''''
                            'SECOND part of sections different attributes
                            '''''

                        Case "FlexConnect Group...."    'start of flex section
                            index2 = InStr(text_line, ".. ")
                            ' The group name is whatever follows the first ".. ". Without that
                            ' separator, the name stays unchanged and the line is logged.
                            If index2 > 0 Then
                                MDIMain.CurrentConfigSet.aps(index).FlexGroup = Mid(text_line, index2 + 3)
                            Else
                                MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10021, "AP configuration structure error while parsing per AP flex info, Line:" & text_line))
                            End If
                        Case "Power Type/Mode......"
                            index2 = InStr(text_line, ".. ")
                            If index2 > 0 Then
                                MDIMain.CurrentConfigSet.aps(index).PowerState = Mid(text_line, index2 + 3)
                            Else
                                If MDIMain.CurrentConfigSet.controllers.Count > 0 Then MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10011, "Exception catch parsing file in line: " & text_line))
                            End If
                        Case "FlexConnect Vlan mode"
                            ' E or D sets FlexVlan. Any value then moves to state 1, so the
                            ' unmatched lines that follow are read as native VLAN and WLAN-VLAN
                            ' mapping lines.
                            tmp = Mid(text_line, 51, 1) 'enabled or disabled?'
                            Select Case tmp
                                Case "E"
                                    MDIMain.CurrentConfigSet.aps(index).FlexVlan = True
                                Case "D"
                                    MDIMain.CurrentConfigSet.aps(index).FlexVlan = False
                                Case Else
                                    MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10013, "Line parsing error,  value not found (check config file). Text causing the problem: " & text_line))
                            End Select
                            FlexFlag = 1
                        Case "FlexConnect VLAN ACL "
                            ' These headers switch FlexFlag only while flex parsing for this AP is
                            ' still open. Once the AP is done, FlexFlag stays where it was.
                            If MDIMain.CurrentConfigSet.aps(index).FlexParsingDone Then Exit Select
                            FlexFlag = 2
                        Case "FlexConnect Local-Spl"
                            If MDIMain.CurrentConfigSet.aps(index).FlexParsingDone Then Exit Select
                            FlexFlag = 4
                        Case " Flexconnect Central-", "Flexconnect Central-D"
                            If MDIMain.CurrentConfigSet.aps(index).FlexParsingDone Then Exit Select
                            FlexFlag = 5
                            'wlc  > 7.1 Flex ACL Paramenters
                        Case "Vlan :..............."
                            If MDIMain.CurrentConfigSet.aps(index).FlexParsingDone Then Exit Select
                            ' Each "Vlan :" line adds a new entry, whatever FlexFlag is, and turns
                            ' on ShowFlexVlans for the config set. The Ingress and Egress lines
                            ' after it fill in that last entry.
                            flexvlanacl = New FlexVlanACL
                            index2 = InStr(text_line, ".. ")
                            If index2 > 0 Then
                                flexvlanacl.vlanID = Val(Mid(text_line, index2 + 3))
                                MDIMain.CurrentConfigSet.aps(index).FlexVlanACLs.Add(flexvlanacl)
                                MDIMain.CurrentConfigSet.ShowFlexVlans = True
                            Else
                                If MDIMain.CurrentConfigSet.controllers.Count > 0 Then MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10011, "Exception catch parsing file in line: " & text_line))
                            End If
                        ' Both label forms are accepted, padded either with spaces or with a tab.
                        Case "        Ingress ACL :", vbTab & "Ingress ACL :......."
                            If MDIMain.CurrentConfigSet.aps(index).FlexParsingDone Then Exit Select
                            ' Ingress is written only inside a VLAN ACL block and only once per
                            ' entry. A second ingress for the same VLAN is logged instead of
                            ' overwriting. Outside the block the line is ignored without a
                            ' message.
                            If FlexFlag = 2 And MDIMain.CurrentConfigSet.aps(index).FlexVlanACLs.Count > 0 Then
                                If MDIMain.CurrentConfigSet.aps(index).FlexVlanACLs(MDIMain.CurrentConfigSet.aps(index).FlexVlanACLs.Count - 1).IngressACL = "" Then
                                    index2 = InStr(text_line, ".. ")
                                    If index2 > 0 Then
                                        MDIMain.CurrentConfigSet.aps(index).FlexVlanACLs(MDIMain.CurrentConfigSet.aps(index).FlexVlanACLs.Count - 1).IngressACL = Mid(text_line, index2 + 3)
                                    Else
                                        MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10021, "AP configuration structure error while parsing per AP flex info, Line:" & text_line))
                                    End If
                                Else
                                    MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10021, "AP configuration structure error while parsing per AP flex info, Line:" & text_line))
                                End If
                            End If
                        Case vbTab & "Egress ACL :........", "        Egress ACL :."
                            If MDIMain.CurrentConfigSet.aps(index).FlexParsingDone Then Exit Select
                            ' Egress follows the same rules, applied to the last entry's
                            ' EgressACL.
                            If FlexFlag = 2 And MDIMain.CurrentConfigSet.aps(index).FlexVlanACLs.Count > 0 Then
                                If MDIMain.CurrentConfigSet.aps(index).FlexVlanACLs(MDIMain.CurrentConfigSet.aps(index).FlexVlanACLs.Count - 1).EgressACL = "" Then
                                    index2 = InStr(text_line, ".. ")
                                    If index2 > 0 Then
                                        MDIMain.CurrentConfigSet.aps(index).FlexVlanACLs(MDIMain.CurrentConfigSet.aps(index).FlexVlanACLs.Count - 1).EgressACL = Mid(text_line, index2 + 3)
                                    Else
                                        MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10021, "AP configuration structure error while parsing per AP flex info, Line:" & text_line))
                                    End If
                                Else
                                    MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10021, "AP configuration structure error while parsing per AP flex info, Line:" & text_line))
                                End If
                            End If
                            '''''
                            'intersection for all sections, attributtes in flex config, but whose value is in common with other sections (only info in controller)
                            '''''

                        Case "    Containment Count"
                            ' The count is the number after the first ".. ".
                            index2 = InStr(text_line, ".. ")
                            MDIMain.CurrentConfigSet.aps(index).slot(slot).containment = Val(Mid(text_line, index2 + 3))

                        Case "AP-Specific FlexConne"
                            ' This header opens the template lines handled in state 6. Unlike the
                            ' other flex headers it is not checked against FlexParsingDone here;
                            ' that check happens in state 6 itself.
                            FlexFlag = 6
                        Case "FlexConnect Web-Auth "
                            ' Web-auth rows are read in state 3, which ignores them.
                            FlexFlag = 3
                        Case "FlexConnect Backup Au"
                            ' The backup header returns to state 0, so the switch name and IP
                            ' lines after it are read.
                            FlexFlag = 0
                        ' These headers are matched only so they do not reach the flex state
                        ' handling in Case Else.
                        Case "Group VLAN ACL Mappin", "Group VLAN Name to Id", " Template in Modified"

                        ' Lines whose 21-character key matched nothing above are read according to
                        ' the flex table that is currently open.
                        Case Else
                            '''''
                            ' if flex case
                            '''''

                            Select Case FlexFlag
                                Case 0
                                    ' The switch labels need 24 characters: the primary switch
                                    ' name label and the primary switch IP label share their first
                                    ' 21 characters. State 0 lines matching none of these labels
                                    ' are ignored.
                                    tmp = Left(text_line, 24)

                                    Select Case tmp
                                        Case "Primary Cisco Switch...."
                                            MDIMain.CurrentConfigSet.aps(index).primarysw = Mid(text_line, 51, 50)
                                        Case "Primary Cisco Switch Nam"
                                            MDIMain.CurrentConfigSet.aps(index).primarysw = Mid(text_line, 51, 50)
                                        Case "Secondary Cisco Switch.."
                                            MDIMain.CurrentConfigSet.aps(index).secondarysw = Mid(text_line, 51, 50)
                                        Case "Secondary Cisco Switch N"
                                            MDIMain.CurrentConfigSet.aps(index).secondarysw = Mid(text_line, 51, 50)
                                        Case "Tertiary Cisco Switch..."
                                            MDIMain.CurrentConfigSet.aps(index).tertiarysw = Mid(text_line, 51, 50)
                                        Case "Tertiary Cisco Switch Na"
                                            MDIMain.CurrentConfigSet.aps(index).tertiarysw = Mid(text_line, 51, 50)
                                        Case "Primary Cisco Switch IP "
                                            MDIMain.CurrentConfigSet.aps(index).PrimaryIP = Mid(text_line, 51, 50)
                                            ' An IP that does not contain "Not Conf" marks the
                                            ' controller as using backup switches. The secondary
                                            ' and tertiary IPs below do the same.
                                            If InStr(MDIMain.CurrentConfigSet.aps(index).PrimaryIP, "Not Conf") = 0 Then MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).FeatureAPBackup = True
                                        Case "Secondary Cisco Switch I"
                                            MDIMain.CurrentConfigSet.aps(index).secondaryip = Mid(text_line, 51, 50)
                                            If InStr(MDIMain.CurrentConfigSet.aps(index).secondaryip, "Not Conf") = 0 Then MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).FeatureAPBackup = True
                                        Case "Tertiary Cisco Switch IP"
                                            MDIMain.CurrentConfigSet.aps(index).tertiaryip = Mid(text_line, 51, 50)
                                            If InStr(MDIMain.CurrentConfigSet.aps(index).tertiaryip, "Not Conf") = 0 Then MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).FeatureAPBackup = True
                                    End Select

                                Case 1
                                    If MDIMain.CurrentConfigSet.aps(index).FlexParsingDone Then Exit Select
                                    ' The line is split on the module's separators with empty
                                    ' tokens dropped, and the first token decides what the line
                                    ' is.
                                    arr = text_line.Split(separators, System.StringSplitOptions.RemoveEmptyEntries)
                                    If arr.Length > 0 Then
                                        Select Case arr(0)
                                            Case "Native"
                                                ' The native VLAN is the number after the first "..
                                                ' ".
                                                index2 = InStr(text_line, ".. ")
                                                If index2 > 0 Then
                                                    MDIMain.CurrentConfigSet.aps(index).NativeVlan = Val(Mid(text_line, index2 + 3))
                                                Else
                                                    MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10021, "AP configuration structure error while parsing per AP flex info, Line:" & text_line))
                                                End If
                                            Case "WLAN"
                                                index2 = InStr(text_line, ".. ")
                                                index3 = InStr(text_line, "LAN")
                                                index4 = InStr(text_line, ":.")
                                                ' All three markers must be present, otherwise the
                                                ' line is logged and nothing is added.
                                                If index2 > 0 And index3 > 0 And index4 > 0 Then
                                                    flexwlanvlan = New FlexWLanVlan
                                                    flexwlanvlan.vlanID = Val(Mid(text_line, index2 + 3))
                                                    ' Example: for "WLAN 3 :...... 20 (abc)", "LAN" is
                                                    ' at 2, so Mid from 5 gives " 3 :..." and Val
                                                    ' returns 3. The value after ".. " gives vlanID 20,
                                                    ' and the text between the parentheses, "abc",
                                                    ' becomes the inheritance.
                                                    flexwlanvlan.wlanID = Val(Mid(text_line, index3 + 3, index4 - index3 + 3))
                                                    index2 = InStr(text_line, "(")
                                                    index3 = InStr(text_line, ")")
                                                    If index2 > 0 And index3 > 0 Then
                                                        flexwlanvlan.inheritance = Mid(text_line, index2 + 1, index3 - index2 - 1)
                                                    Else
                                                        ' Without parentheses the inheritance gets a fixed
                                                        ' placeholder text.
                                                        flexwlanvlan.inheritance = "Uknown"
                                                    End If
                                                    MDIMain.CurrentConfigSet.aps(index).FlexWLanVlan.Add(flexwlanvlan)
                                                    MDIMain.CurrentConfigSet.ShowAPsFlexWlanVlan = True
                                                Else
                                                    MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10021, "AP configuration structure error while parsing per AP flex info, Line:" & text_line))
                                                End If
                                            ' Lines starting with these tokens are skipped without
                                            ' changing state.
                                            Case "--More", "current"
                                            Case Else
                                                ' Any other first token is logged, and FlexFlag
                                                ' returns to 0. Later lines are then read as switch
                                                ' lines rather than VLAN mapping lines.
                                                MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10021, "AP configuration structure error while parsing per AP flex info, Line:" & text_line))
                                                FlexFlag = 0    'protectiion to avoid rest of info to be pulled.
                                        End Select
                                    End If
                                ' States 2 and 3 read nothing here. In state 2 the Vlan, Ingress
                                ' and Egress lines are matched by their own keys above.
                                Case 2  'go to vlan acl attributes
                                Case 3
                                Case 4 'local switching
                                    'some time after version 5 the total of items varies if dhcp and libary config
                                    If MDIMain.CurrentConfigSet.aps(index).FlexParsingDone Then Exit Select
                                    arr = text_line.Split(separators, StringSplitOptions.RemoveEmptyEntries)
                                    ' Only lines that split into exactly six tokens count as table
                                    ' rows. Header, separator and prompt rows are excluded by
                                    ' their first token. Only the first four tokens are stored.
                                    If arr.Length = 6 Then
                                        If arr(0) <> "WLAN" And arr(0) <> "-------" And arr(0) <> "current" Then
                                            flexLocalSplit = New FlexLocalSplitACL
                                            flexLocalSplit.wlanID = arr(0)
                                            flexLocalSplit.ssid = arr(1)
                                            flexLocalSplit.acl = arr(2)
                                            flexLocalSplit.type = arr(3)
                                            MDIMain.CurrentConfigSet.aps(index).FlexLocalSplitACLs.Add(flexLocalSplit)
                                            MDIMain.CurrentConfigSet.ShowAPsFlexLocalSplitACLs = True
                                        End If
                                    End If
                                Case 5 'central dhcp
                                    If MDIMain.CurrentConfigSet.aps(index).FlexParsingDone Then Exit Select
                                    arr = text_line.Split(separators, StringSplitOptions.RemoveEmptyEntries)
                                    ' Same six-token filter, and rows whose first token is "Flex"
                                    ' are skipped as well.
                                    If arr.Length = 6 Then
                                        If arr(0) <> "WLAN" And arr(0) <> "-------" And arr(0) <> "current" And arr(0) <> "Flex" Then
                                            flexwlancentraldhcp = New FlexWlanCentralDHCP
                                            ' The first token must be a WLAN number. A non-numeric
                                            ' six-token row is logged and ends the table by
                                            ' setting FlexFlag to 0.
                                            If IsNumeric(arr(0)) Then
                                                flexwlancentraldhcp.wlanID = arr(0)
                                                flexwlancentraldhcp.ssid = arr(1)
                                                flexwlancentraldhcp.CentralDHCP = arr(2)
                                                flexwlancentraldhcp.DNSOverride = arr(3)
                                                flexwlancentraldhcp.NatPat = arr(4)
                                                flexwlancentraldhcp.type = arr(5)
                                                MDIMain.CurrentConfigSet.aps(index).FlexWlanCentralDHCPs.Add(flexwlancentraldhcp)
                                                MDIMain.CurrentConfigSet.ShowAPsFlexCentralDHCP = True
                                            Else
                                                MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10021, "AP configuration structure error while parsing per AP flex info, Line:" & text_line))
                                                FlexFlag = 0
                                            End If
                                        End If
                                    End If
                                Case 6 'local template
                                    If Not MDIMain.CurrentConfigSet.aps(index).FlexParsingDone Then
                                        ' Template lines are split with a separator set that
                                        ' includes colons. Only four-token lines starting with
                                        ' "ACL" are kept, and the fourth token is the ACL name.
                                        arr = text_line.Split(separatorsWithColoms, StringSplitOptions.RemoveEmptyEntries)
                                        '--- VLAN Template Name...................... FlyVlanTemplate
                                        If arr.Length = 4 AndAlso arr(0) = "ACL" Then
                                            flexpolicyacl = New FlexPolicyACL
                                            flexpolicyacl.acl = arr(3)
                                            MDIMain.CurrentConfigSet.aps(index).FlexWLanPolicyACL.Add(flexpolicyacl)
                                            MDIMain.CurrentConfigSet.ShowFlexPolicyAcl = True

                                        End If
                                    End If
                            End Select
                    End Select
                End If
                'section stays same Else send error line
                If (Left(text_line, 16) = "System Inventory") Then
                    CurrentSection = "System Inventory" 'using var as nav_AP section just for message
                    MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10001, "Error: Incomplete config or section delimiter not found in AP Config"))
                    MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).Incomplete = True
                    ' Returns 2 with the controller marked Incomplete and CurrentSection set. The
                    ' header line is not consumed.
                    GetAPConfig = 2
                    Exit Function
                Else
                    ' ReadLine advances text_line to the next line, and the loop ends once
                    ' EndofFile is set.
                    ReadLine()
                End If
            Loop Until EndofFile = True

        Catch ex As Exception
            ' The name of the current method, taken from the top stack frame, for use in the error
            ' texts.
            Dim s As String = (New System.Diagnostics.StackTrace).GetFrame(0).GetMethod.Name
            ' Shows the user the exception message, the line being parsed and the full exception
            ' text.
            ErrorBox.notify("Parsing Error", "Error on " & s, _
                            "Please send config file to parser-support@tools.example." & vbNewLine & vbNewLine & "Exception message:" & vbNewLine & ex.Message, _
                            "Line causing the problem: " & vbNewLine & text_line & vbNewLine & "---" & vbNewLine & ex.ToString)
            ' Here the controller message is added only when a controller exists.
            If MDIMain.CurrentConfigSet.controllers.Count > 0 Then MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10011, "Exception catch parsing file " & s))
            ' After an exception, control continues to the end-of-file message, so that message is
            ' logged too and the function returns its default value of 0.
            GoTo ContinueData02
        End Try

' Reached when the loop ends at EndofFile or after an exception. GetAPConfig is never assigned on
' these paths, so the caller receives 0, the same value as a normal section end.
ContinueData02:
        'Shouldn't parse..." 
        MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10006, "Error: Section delimiter not found. Reached end of file in AP Config"))


    End Function

End Module
