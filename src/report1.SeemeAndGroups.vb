' Writes several CSV reports from the configuration set currently held by MDIMain. Each method
' takes a base path and adds its own suffix to form the file name. Each report opens its file with
' File.CreateText, writes a title or header, and then walks the APs, RF groups or controllers,
' writing one delimited row per item before closing the writer. Header lines use literal commas,
' while data rows are joined with the module's Delimiter. The methods read only the configuration
' set and settings and do not call one another, so they can run in any order.
Partial Module report1

    ''' <summary>
    ''' Writes one row for each seeme entry on slots 0 and 1 of every AP. An entry's APIndex points
    ''' at the neighbouring AP in aps, and its Position indexes that neighbour's nearPower and
    ''' nearChannel lists for the same slot, so heard power and channel come from the neighbour's
    ''' record. For example, aps(3).slot(1).seeme(0) with APIndex 7 and Position 2 yields
    ''' aps(3).name, aps(7).name, aps(7).slot(1).nearPower(2), the compensated value, the entry's
    ''' RXSlot and aps(7).slot(1).nearChannel(2).
    ''' </summary>
    Sub ExportSeeme(filename)
        Dim y, x, signal As Integer

        Dim strfilename As System.IO.StreamWriter
        ' CreateText replaces any earlier export at the same path, and the title line is written
        ' before any branching, so the file always holds at least that line.
        strfilename = System.IO.File.CreateText(filename & "-Seeme.csv")
        strfilename.WriteLine("List of Seeme Info per Ap")

        ' The three cases differ only in the header and the second column, which holds the
        ' neighbour's name, Ethernet MAC or radio MAC. Any other APIdentity value leaves the file
        ' with only the title line.
        Select Case My.Settings.APIdentity
            Case "AP Name"
                strfilename.WriteLine("Seen Ap Name, Neigh AP Name, Heard Power, Compensated Heard Power, Slot, Channel")
                strfilename.WriteLine("---")
                For index = 0 To MDIMain.CurrentConfigSet.aps.Count - 1
                    For index2 = 0 To 1
                        For z = 0 To MDIMain.CurrentConfigSet.aps(index).slot(index2).seeme.Count - 1
                            ' CompensatedPower receives the neighbour AP first, then this AP, the
                            ' list position and the slot number. Its result fills the Compensated
                            ' Heard Power column, next to the raw nearPower value.
                            signal = ap_functions.CompensatedPower(MDIMain.CurrentConfigSet.aps(MDIMain.CurrentConfigSet.aps(index).slot(index2).seeme(z).APIndex), MDIMain.CurrentConfigSet.aps(index), MDIMain.CurrentConfigSet.aps(index).slot(index2).seeme(z).Position, index2)
                            strfilename.WriteLine(MDIMain.CurrentConfigSet.aps(index).name & Delimiter & MDIMain.CurrentConfigSet.aps(MDIMain.CurrentConfigSet.aps(index).slot(index2).seeme(z).APIndex).name & Delimiter & CStr(MDIMain.CurrentConfigSet.aps(MDIMain.CurrentConfigSet.aps(index).slot(index2).seeme(z).APIndex).slot(index2).nearPower(MDIMain.CurrentConfigSet.aps(index).slot(index2).seeme(z).Position)) & Delimiter & CStr(signal) & Delimiter & CStr(MDIMain.CurrentConfigSet.aps(index).slot(index2).seeme(z).RXSlot) & Delimiter & CStr(MDIMain.CurrentConfigSet.aps(MDIMain.CurrentConfigSet.aps(index).slot(index2).seeme(z).APIndex).slot(index2).nearChannel(MDIMain.CurrentConfigSet.aps(index).slot(index2).seeme(z).Position)))
                        Next
                    Next
                Next
            Case "Ethernet MAC"
                strfilename.WriteLine("Seen Ap Name, Neigh AP Ethernet Mac, Heard Power, Compensated Heard Power, Slot, Channel")
                strfilename.WriteLine("---")
                For index = 0 To MDIMain.CurrentConfigSet.aps.Count - 1
                    For index2 = 0 To 1
                        For z = 0 To MDIMain.CurrentConfigSet.aps(index).slot(index2).seeme.Count - 1
                            signal = (ap_functions.CompensatedPower(MDIMain.CurrentConfigSet.aps(MDIMain.CurrentConfigSet.aps(index).slot(index2).seeme(z).APIndex), MDIMain.CurrentConfigSet.aps(index), MDIMain.CurrentConfigSet.aps(index).slot(index2).seeme(z).Position, index2))
                            strfilename.WriteLine(MDIMain.CurrentConfigSet.aps(index).name & Delimiter & MDIMain.CurrentConfigSet.aps(MDIMain.CurrentConfigSet.aps(index).slot(index2).seeme(z).APIndex).ethmac & Delimiter & CStr(MDIMain.CurrentConfigSet.aps(MDIMain.CurrentConfigSet.aps(index).slot(index2).seeme(z).APIndex).slot(index2).nearPower(MDIMain.CurrentConfigSet.aps(index).slot(index2).seeme(z).Position)) & Delimiter & CStr(signal) & Delimiter & CStr(MDIMain.CurrentConfigSet.aps(index).slot(index2).seeme(z).RXSlot) & Delimiter & CStr(MDIMain.CurrentConfigSet.aps(MDIMain.CurrentConfigSet.aps(index).slot(index2).seeme(z).APIndex).slot(index2).nearChannel(MDIMain.CurrentConfigSet.aps(index).slot(index2).seeme(z).Position)))
                        Next
                    Next
                Next
            Case "Radio MAC"
                strfilename.WriteLine("Seen Ap Name, Neigh Radio Mac, Heard Power, Compensated Heard Power, Slot, Channel")
                strfilename.WriteLine("---")
                For index = 0 To MDIMain.CurrentConfigSet.aps.Count - 1
                    For index2 = 0 To 1
                        For z = 0 To MDIMain.CurrentConfigSet.aps(index).slot(index2).seeme.Count - 1
                            signal = (ap_functions.CompensatedPower(MDIMain.CurrentConfigSet.aps(MDIMain.CurrentConfigSet.aps(index).slot(index2).seeme(z).APIndex), MDIMain.CurrentConfigSet.aps(index), MDIMain.CurrentConfigSet.aps(index).slot(index2).seeme(z).Position, index2))
                            strfilename.WriteLine(MDIMain.CurrentConfigSet.aps(index).name & Delimiter & MDIMain.CurrentConfigSet.aps(MDIMain.CurrentConfigSet.aps(index).slot(index2).seeme(z).APIndex).radiomac & Delimiter & CStr(MDIMain.CurrentConfigSet.aps(MDIMain.CurrentConfigSet.aps(index).slot(index2).seeme(z).APIndex).slot(index2).nearPower(MDIMain.CurrentConfigSet.aps(index).slot(index2).seeme(z).Position)) & Delimiter & CStr(signal) & Delimiter & CStr(MDIMain.CurrentConfigSet.aps(index).slot(index2).seeme(z).RXSlot) & Delimiter & CStr(MDIMain.CurrentConfigSet.aps(MDIMain.CurrentConfigSet.aps(index).slot(index2).seeme(z).APIndex).slot(index2).nearChannel(MDIMain.CurrentConfigSet.aps(index).slot(index2).seeme(z).Position)))
                        Next
                    Next
                Next
        End Select
        ' Close flushes the buffered rows to disk, so the file may be incomplete until this call
        ' runs.
        strfilename.Close()
    End Sub

    ''' <summary>
    ''' Bands are indexed 0 and 1 and labelled 2.4 and 5.0. Groups and their members are walked from
    ''' 1 to Count, so both collections are read one-based, and the group number written is that
    ''' one-based position.
    ''' </summary>
    Sub ExportRFGroups(filename)
        Dim strfilename As System.IO.StreamWriter
        strfilename = System.IO.File.CreateText(filename & "-RFGRoups.csv")
        strfilename.WriteLine("RF Groups per Band, at " & RFGroupThreshold & " dBm")
        strfilename.WriteLine("Group Num, Band, AP Name, Radio MAC")
        strfilename.WriteLine("---")
        For index = 0 To 1
            For ind = 1 To MDIMain.CurrentConfigSet.RFGroups(index).Count
                For i = 1 To MDIMain.CurrentConfigSet.RFGroups(index)(ind).AP.Count
                    ' An apindex of -1 marks a member with no matching AP in aps. Such rows print
                    ' Unknown for the name but still carry the MAC recorded in the group.
                    If MDIMain.CurrentConfigSet.RFGroups(index)(ind).ap(i).apindex <> -1 Then
                        strfilename.WriteLine(ind & Delimiter & IIf(index = 0, " 2.4", "5.0") & Delimiter & MDIMain.CurrentConfigSet.aps(MDIMain.CurrentConfigSet.RFGroups(index)(ind).ap(i).apindex).name & Delimiter & MDIMain.CurrentConfigSet.RFGroups(index)(ind).ap(i).apmac)
                    Else
                        strfilename.WriteLine(ind & Delimiter & IIf(index = 0, " 2.4", "5.0") & Delimiter & "Unknown" & Delimiter & MDIMain.CurrentConfigSet.RFGroups(index)(ind).ap(i).apmac)
                    End If
                Next
            Next
        Next
        strfilename.Close()
    End Sub

    ''' <summary>
    ''' Emits one row for each WLAN-to-VLAN mapping of each Flex AP, repeating the AP's native VLAN,
    ''' Flex group and VLAN support flag on every row. A Flex AP with no mappings produces no row,
    ''' and non-Flex APs are skipped.
    ''' </summary>
    Sub ExportFlexGroups(filename)
        Dim strfilename As System.IO.StreamWriter
        strfilename = System.IO.File.CreateText(filename & "-Flex.csv")
        strfilename.WriteLine("AP name, Native Vlan, WLAN ID, VLAN ID,Inheritance, Flex group, VLAN Support")
        strfilename.WriteLine("---")
        For Each a In MDIMain.CurrentConfigSet.aps
            If a.isFlex Then
                For Each vl In a.FlexWLanVlan
                    strfilename.WriteLine(a.name & Delimiter & CStr(a.NativeVlan) & Delimiter & CStr(vl.wlanID) & Delimiter & CStr(vl.vlanID) & Delimiter & CStr(vl.inheritance) & Delimiter & CStr(a.FlexGroup) & Delimiter & IIf(a.FlexVlan, "Enabled", "Disabled"))
                Next
            End If
        Next
        strfilename.Close()
    End Sub

    ''' <summary>
    ''' Rows are ordered by controller, then AP group, then the WLANs assigned to that group, and
    ''' the group's two RF profiles are repeated on each WLAN row. Unlike the other reports, no ---
    ''' separator line follows the header.
    ''' </summary>
    Sub ExportAPGroupListCSV(filename)
        Dim strfilename As System.IO.StreamWriter
        strfilename = System.IO.File.CreateText(filename & "-APGRoups.csv")
        strfilename.WriteLine("AP Groups Export")
        strfilename.WriteLine("Controller, Group Name, WLAN ID, Profile, SSID, Interface, RF Profile 2.4 GHz, RF Profile 5 GHz")
        For Each cnt As controller In MDIMain.CurrentConfigSet.controllers
            ' Controllers with an empty name are skipped entirely, together with all of their AP
            ' groups.
            If cnt.Name <> "" Then
                For Each ApGroupItem As APGroup In cnt.ApGroupsList
                    For Each wln As APGroupWlan In ApGroupItem.Wlans
                        ' The WLAN is looked up by ID only within the same controller, and Find
                        ' returns the first match; an ID it lacks leaves the profile and SSID empty.
                        Dim wl As wlan = cnt.WLANs.Find(Function(c) c.id = wln.ID)
                        ' The interface name comes from the AP group's WLAN entry rather than from
                        ' the WLAN found on the controller, so it is written even when the lookup
                        ' fails.
                        strfilename.WriteLine(cnt.Name & Delimiter & ApGroupItem.Name & Delimiter & CStr(wln.ID) & Delimiter & If(wl Is Nothing, "", wl.profile) & Delimiter & If(wl Is Nothing, "", wl.ssid) & Delimiter & wln.InterfaceName & Delimiter & ApGroupItem.RFProf24 & Delimiter & ApGroupItem.RFProf5)

                    Next
                Next
            End If
        Next
        strfilename.Close()
    End Sub

End Module
