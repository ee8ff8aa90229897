' Rebuilds the controller and AP navigation tree, then refills the AP inventory, AP RF and RF
' group grids from the parsed controllers and aps collections. LoadControllerTree clears
' tvController and adds one branch per named controller, choosing its section nodes by what that
' controller's data holds. When there is more than one controller it adds a Site Summary branch
' whose optional nodes come from flags gathered during the controller pass. It then calls LoadUAC,
' adds an Access Points branch driven by MDIMain.CurrentConfigSet.aps_namelist_sorted, and calls
' LoadRFView before ending the tree update, filling the grids and calling loadNGGrids. Node Tags
' hold a position in controllers (1-based), a position in aps (0-based), or -2 for the site-wide
' branch.
Option Explicit On
Imports System.Windows.Forms
Imports System.Net
Imports System.IO
Imports WLC_Parser
Imports System.Windows.Forms.DataVisualization.Charting
Imports Config_Analyzer.parse
Imports System.Text.RegularExpressions

Partial Public Class main
    Inherits Form


    ''' <summary>
    ''' Takes no parameters and reads only form and MDIMain state, so controllers, aps, APGroups and
    ''' Flexgroups must be filled before it runs; each call replaces every tree node and grid row it
    ''' builds.
    ''' </summary>
    Sub LoadControllerTree()

        ' Reused cursors for each tree level: controller root or section root, item node,
        ' subsection node, and a scratch node for leaves. Each Add below reassigns them, so the
        ' initial New objects are never placed in the tree.
        Dim ctrlnode As New TreeNode
        Dim subnode As New TreeNode
        Dim subsubnode As New TreeNode
        Dim subsubsubnode As New TreeNode
        Dim tmpnode As New TreeNode

        Dim i As Integer

        ' These flags are set while walking the controllers and read only by the Site Summary
        ' branch, so a site node appears when at least one controller had the matching data.
        ' HasConfig follows mesh sectors, HasGeneral follows Radius or DHCP servers, and
        ' HasMobility follows Hotspot 2.0.
        Dim HasConfig, HasGeneral, HasMobility, HasRF, HasNTP, HasRFGroup, HasRedundancy As Boolean

        Dim HasmDNS As Boolean
        HasmDNS = False

        HasConfig = False
        HasNTP = False
        HasRF = False
        HasRFGroup = False
        HasRedundancy = False

        ' BeginUpdate stops the TreeView redrawing while many nodes are added; the matching
        ' EndUpdate comes after LoadRFView, and the Catch block also calls EndUpdate so the tree
        ' redraws after a failure.
        tvController.BeginUpdate()
        Try
            tvController.Nodes.Clear()
            ' With no controllers no Controllers root or Site Summary is built, but the Access
            ' Points branch and all grids below are still filled.
            If controllers.Count > 0 Then
                ctrlnode = tvController.Nodes.Add("", "Controllers")
                ' controllers is walked from 1 to Count, so it is 1-based here, unlike aps, which
                ' is walked from 0 further down.
                For i = 1 To controllers.Count
                    ' A controller with an empty name gets no branch, yet i still advances, so
                    ' each branch Tag stays equal to the controller's position in controllers, not
                    ' its position in the tree.
                    If controllers(i).name <> "" Then
                        ' The key "Controllers" becomes the node's Name, which sets controller
                        ' nodes apart from section nodes, all of which are added with an empty
                        ' key.
                        subnode = ctrlnode.Nodes.Add("Controllers", controllers(i).Name)
                        subnode.Tag = i

                        ' A controller with any warning message is drawn in red with a
                        ' double-click tooltip; AP nodes further down get the same marking by the
                        ' same test.
                        If controllers(i).messagesEnh.messages.Count > 0 Then
                            subnode.ToolTipText() = "Double Click to jump to Warnings"
                            subnode.ForeColor = Color.Red
                        End If

                        ' Interfaces, Ports, WLANs, Mobility Peers and RF Summary are added for
                        ' every named controller and carry no Tag of their own; the controller
                        ' index sits on their parent branch.
                        subsubnode = subnode.Nodes.Add("", "Interfaces")
                        ' One child per interface; a click selects its row (SelectControllerInterfaces).
                        For Each inte As intf In controllers(i).interfaces
                            subsubnode.Nodes.Add("", inte.name)
                        Next

                        ' Optional sections appear only when the controller has data for them, and
                        ' each gets Tag = i so a selection can reach its controller directly.
                        If controllers(i).InterfaceGroups.Count > 0 Then
                            subsubnode = subnode.Nodes.Add("", "Interface Groups")
                            subsubnode.Tag = i
                        End If


                        subsubnode = subnode.Nodes.Add("", "Ports")

                        ' AP Groups has three subsections built from the same list: APs shows only
                        ' groups with at least one AP, WLANs shows every group, and LAN Port
                        ' Configs shows only groups with LAN ports. All of these nodes carry the
                        ' controller index.
                        If controllers(i).ApGroupsList.Count > 0 Then
                            subsubnode = subnode.Nodes.Add("", "AP Groups")
                            subsubnode.Tag = i

                            subsubsubnode = subsubnode.Nodes.Add("", "AP Groups - APs")
                            subsubsubnode.Tag = i
                            For Each grp As APGroup In controllers(i).ApGroupsList
                                If grp.Aps.Count > 0 Then
                                    tmpnode = subsubsubnode.Nodes.Add("", grp.Name)
                                    tmpnode.Tag = i
                                End If
                            Next
                            subsubsubnode = subsubnode.Nodes.Add("", "AP Groups - WLANs")
                            subsubsubnode.Tag = i
                            For Each grp As APGroup In controllers(i).ApGroupsList
                                tmpnode = subsubsubnode.Nodes.Add("", grp.Name)
                                tmpnode.Tag = i
                            Next
                            subsubsubnode = subsubnode.Nodes.Add("", "AP Groups LAN Port Configs")
                            subsubsubnode.Tag = i
                            For Each grp As APGroup In controllers(i).ApGroupsList
                                If grp.LANPorts.Count > 0 Then
                                    tmpnode = subsubsubnode.Nodes.Add("", grp.Name)
                                    tmpnode.Tag = i
                                End If
                            Next
                            ' Only the LAN Port Configs subsection is dropped when empty;
                            ' subsubsubnode still points at it because it was reassigned by the
                            ' last Add. An APs subsection with no children stays in the tree.
                            If subsubsubnode.Nodes.Count = 0 Then
                                subsubsubnode.Remove()
                            End If

                        End If

                        subsubnode = subnode.Nodes.Add("", "WLANs")

                        ' RLANs and GuestLANs are tested directly as conditions, not as counts, so
                        ' these nodes follow whatever presence value the controller object holds.
                        If controllers(i).RLANs Then
                            subsubnode = subnode.Nodes.Add("", "RLANs")
                            subsubnode.Tag = i
                        End If

                        If controllers(i).GuestLANs Then
                            subsubnode = subnode.Nodes.Add("", "Guest Lans")
                            subsubnode.Tag = i
                        End If

                        ' HasRF and HasConfig are only ever raised inside the loop, never cleared,
                        ' so once any controller sets one it stays True for the rest of the pass.
                        If controllers(i).RFProfiles.Count > 0 Then
                            subsubnode = subnode.Nodes.Add("", "RF Profiles")
                            subsubnode.Tag = i
                            HasRF = True
                        End If

                        If controllers(i).MeshSectors.Count > 0 Then
                            subsubnode = subnode.Nodes.Add("", "Mesh Sectors")
                            subsubnode.Tag = i
                            HasConfig = True
                        End If

                        subsubnode = subnode.Nodes.Add("", "Mobility Peers")

                        ' Any one of the three Tacacs lists being non-empty is enough. This
                        ' section raises no site flag, so the Site Summary never gets a Tacacs
                        ' node.
                        If controllers(i).TacacsAccServers.Count > 0 Or controllers(i).TacacsAuthoServers.Count > 0 Or controllers(i).TacacsAuthServers.Count > 0 Then
                            subsubnode = subnode.Nodes.Add("", "Tacacs Servers")
                            subsubnode.Tag = i
                        End If

                        ' Radius servers and DHCP servers both raise HasGeneral, so a site whose
                        ' controllers have DHCP servers but no Radius servers still gets a
                        ' site-level "Radius Servers" node.
                        If controllers(i).RadiusAccServers.Count > 0 Or controllers(i).RadiusAuthServers.Count > 0 Then
                            subsubnode = subnode.Nodes.Add("", "Radius Servers")
                            subsubnode.Tag = i
                            HasGeneral = True
                        End If

                        If controllers(i).DHCPServers.Count > 0 Then
                            subsubnode = subnode.Nodes.Add("", "DHCP Servers")
                            subsubnode.Tag = i
                            HasGeneral = True
                        End If

                        subsubnode = subnode.Nodes.Add("", "RF Summary")


                        ' RF Group is shown only when either band lists more than one member. A
                        ' single member per band adds no node, though the RF group grid further
                        ' down still lists it.
                        If controllers(i).RFGroup11a.Count > 1 Or controllers(i).RFGroup11b.Count > 1 Then
                            subsubnode = subnode.Nodes.Add("", "RF Group")
                            subsubnode.Tag = i
                            HasRFGroup = True
                        End If

                        ' Adds at most one Webauth Profiles node per controller: the first WLAN
                        ' with webauthCustom adds it, and Exit For stops the scan.
                        For Each wl As wlan In controllers(i).WLANs
                            If wl.webauthCustom Then
                                subsubnode = subnode.Nodes.Add("", "Webauth Profiles")
                                subsubnode.Tag = i
                                Exit For
                            End If
                        Next

                        ' ShowRedundancy and the ShowFlex flags are form-level rather than per
                        ' controller, so when set they add the same node under every named
                        ' controller.
                        If ShowRedundancy Then
                            subsubnode = subnode.Nodes.Add("", "Redundancy")
                            subsubnode.Tag = i
                            HasRedundancy = True
                        End If

                        ' Rogue Policies is added for every named controller, with a Tag, whatever
                        ' its data.
                        subsubnode = subnode.Nodes.Add("", "Rogue Policies")
                        subsubnode.Tag = i

                        ' Flex subsections are considered only when this controller has flex
                        ' groups; each one present is chosen by its form flag and carries the
                        ' controller index.
                        If controllers(i).FlexGroups.Count > 0 Then
                            subsubnode = subnode.Nodes.Add("", "Flex Groups")
                            subsubnode.Tag = i

                            If ShowFlexAPs Then
                                subsubsubnode = subsubnode.Nodes.Add("", "Flex Group APs")
                                subsubsubnode.Tag = i
                            End If

                            If ShowFlexVlans Then
                                subsubsubnode = subsubnode.Nodes.Add("", "Flex Groups Vlan ACLs")
                                subsubsubnode.Tag = i
                            End If

                            If ShowFlexLocalSplitACLs Then
                                subsubsubnode = subsubnode.Nodes.Add("", "Flex Groups Local-Split ACLs")
                                subsubsubnode.Tag = i
                            End If

                            If ShowFlexWebauthACLs Then
                                subsubsubnode = subsubnode.Nodes.Add("", "Flex Groups Webauth ACLs")
                                subsubsubnode.Tag = i
                            End If


                            If ShowFlexWLans Then
                                subsubsubnode = subsubnode.Nodes.Add("", "Flex Groups WLAN-VLANs")
                                subsubsubnode.Tag = i
                            End If

                            If ShowFlexCentralDHCP Then
                                subsubsubnode = subsubnode.Nodes.Add("", "Flex Groups Central DHCP")
                                subsubsubnode.Tag = i
                            End If

                            If ShowFlexPolicyAcl Then
                                subsubsubnode = subsubnode.Nodes.Add("", "Flex Groups Policy ACLs")
                                subsubsubnode.Tag = i
                            End If

                        End If

                        ' Best Practices always exists. Each category child is added only when its
                        ' list in MDIMain.BestPracticesLists is non-empty, and the voice, BYOD and
                        ' Security categories also need their MDIMain check flag. The Tag lines
                        ' inside these blocks set the Best Practices node's Tag again, not the
                        ' child's, so category children carry no Tag.
                        subsubnode = subnode.Nodes.Add("", "Best Practices")
                        subsubnode.Tag = i
                        If MDIMain.BestPracticesLists.AP.Count > 0 Then
                            subsubnode.Nodes.Add("", "AP")
                            subsubnode.Tag = i
                        End If
                        If MDIMain.BestPracticesLists.General.Count > 0 Then
                            subsubnode.Nodes.Add("", "General")
                            subsubnode.Tag = i
                        End If
                        If MDIMain.BestPracticesLists.Mobility.Count > 0 Then
                            subsubnode.Nodes.Add("", "Mobility")
                            subsubnode.Tag = i
                        End If
                        If MDIMain.BestPracticesLists.RF.Count > 0 Then
                            subsubnode.Nodes.Add("", "RF")
                            subsubnode.Tag = i
                        End If

                        If MDIMain.BestPracticesLists.Voice.Count > 0 And MDIMain.CheckVoiceCalranex Then
                            subsubnode.Nodes.Add("", "Voice - Calranex")
                            subsubnode.Tag = i
                        End If
                        If MDIMain.BestPracticesLists.Spectralink.Count > 0 And MDIMain.CheckVoiceSpectralink Then
                            subsubnode.Nodes.Add("", "Voice - Spectralink")
                            subsubnode.Tag = i
                        End If

                        If MDIMain.BestPracticesLists.Vocera.Count > 0 And MDIMain.CheckVoiceVocera Then
                            subsubnode.Nodes.Add("", "Voice - Vocera")
                            subsubnode.Tag = i
                        End If

                        ' Mesh and Flex also depend on the controller itself: Mesh needs
                        ' BridgeCount > 0 and Flex needs HReapcount > 0. VB's And does not
                        ' short-circuit, so both sides are always evaluated.
                        If MDIMain.BestPracticesLists.MEsh.Count > 0 And controllers(i).BridgeCount > 0 Then
                            subsubnode.Nodes.Add("", "Mesh")
                            subsubnode.Tag = i
                        End If

                        If MDIMain.BestPracticesLists.Flex.Count > 0 And controllers(i).HReapcount > 0 Then
                            subsubnode.Nodes.Add("", "Flex")
                        End If

                        If MDIMain.BestPracticesLists.BYOD.Count > 0 And MDIMain.CheckBYOD Then
                            subsubnode.Nodes.Add("", "BYOD")
                            subsubnode.Tag = i
                        End If

                        If MDIMain.BestPracticesLists.Security.Count > 0 And MDIMain.CheckSecurity Then
                            subsubnode.Nodes.Add("", "Security")
                            subsubnode.Tag = i
                        End If


                        ' The mDNS section holds an All Services child followed by one child per
                        ' mDNS profile, all tagged with the controller index.
                        If controllers(i).mDNS = True Then
                            subsubnode = subnode.Nodes.Add("", "mDNS")
                            subsubnode.Tag = i
                            HasmDNS = True

                            tmpnode = subsubnode.Nodes.Add("", "All Services")
                            tmpnode.Tag = i
                            For Each profile As mDNSProfile In controllers(i).mDNSProfiles
                                tmpnode = subsubnode.Nodes.Add("", profile.ProfileName)
                                tmpnode.Tag = i
                            Next
                        End If

                        ' Hotspot 2.0 and NTP are detected by a non-Nothing object rather than by
                        ' a count; the hotspot case is the only thing that sets HasMobility.
                        If controllers(i).hotspot IsNot Nothing Then
                            subsubnode = subnode.Nodes.Add("", "Hotspot 2.0")
                            subsubnode.Tag = i
                            HasMobility = True
                        End If

                        If controllers(i).NTP IsNot Nothing Then
                            subsubnode = subnode.Nodes.Add("", "NTP Servers")
                            subsubnode.Tag = i
                            HasNTP = True
                        End If

                        ' Health Data appears when any of IPC queues, timers or tasks were
                        ' captured, and then always gets the same eight children in a fixed order,
                        ' even if only one of those three sources had data.
                        If controllers(i).IPCQueues.count > 0 Or controllers(i).TimersTotal > 0 Or controllers(i).Tasks.count > 0 Then
                            subsubnode = subnode.Nodes.Add("", "Health Data")
                            subsubnode.Tag = i

                            tmpnode = subsubnode.Nodes.Add("", "Tasks")
                            tmpnode.Tag = i
                            tmpnode = subsubnode.Nodes.Add("", "Queues")
                            tmpnode.Tag = i
                            tmpnode = subsubnode.Nodes.Add("", "ARP")
                            tmpnode.Tag = i
                            tmpnode = subsubnode.Nodes.Add("", "Timers")
                            tmpnode.Tag = i
                            tmpnode = subsubnode.Nodes.Add("", "PMK Entries")
                            tmpnode.Tag = i
                            tmpnode = subsubnode.Nodes.Add("", "Client States")
                            tmpnode.Tag = i
                            tmpnode = subsubnode.Nodes.Add("", "CPU")
                            tmpnode.Tag = i
                            tmpnode = subsubnode.Nodes.Add("", "Memory")
                            tmpnode.Tag = i
                        End If
                    End If
                Next

                ' Site Summary is built only for more than one controller. Its Tag of -2 marks it
                ' as site-wide and can never match a position in controllers, which starts at 1.
                If controllers.Count > 1 Then
                    subnode = ctrlnode.Nodes.Add("", "Site Summary")
                    subnode.Tag = -2

                    ' Most site nodes have no Tag and rely on the -2 of their parent; only the AP
                    ' group leaves and the mDNS entries set their own.
                    subsubnode = subnode.Nodes.Add("", "Best Practices-All controllers")

                    subsubnode = subnode.Nodes.Add("", "Interfaces")

                    subsubnode = subnode.Nodes.Add("", "Ports")

                    ' Site-level AP group nodes come from the shared APGroups collection rather
                    ' than any one controller. Both subsections list every group regardless of AP
                    ' count, and there is no LAN Port subsection here.
                    If APGroups.Count > 0 Then
                        subsubnode = subnode.Nodes.Add("", "AP Groups - WLANs")

                        For Each grp As APGroup In APGroups
                            tmpnode = subsubnode.Nodes.Add("", grp.Name)
                            tmpnode.Tag = -2
                        Next
                        subsubnode = subnode.Nodes.Add("", "AP Groups - APs")

                        For Each grp As APGroup In APGroups
                            tmpnode = subsubnode.Nodes.Add("", grp.Name)
                            tmpnode.Tag = -2
                        Next
                    End If

                    subsubnode = subnode.Nodes.Add("", "WLANs")

                    ' These optional site nodes use the flags gathered above. For example, with
                    ' two controllers where only the second has RF profiles, HasRF is True and RF
                    ' Profiles appears here.
                    If HasRF Then
                        subsubnode = subnode.Nodes.Add("", "RF Profiles")
                    End If

                    If HasConfig Then
                        subsubnode = subnode.Nodes.Add("", "Mesh Sectors")
                    End If

                    subsubnode = subnode.Nodes.Add("", "Mobility Peers")
                    If HasGeneral Then
                        subsubnode = subnode.Nodes.Add("", "Radius Servers")
                    End If
                    If HasRFGroup Then
                        subsubnode = subnode.Nodes.Add("", "RF Group")
                    End If
                    If HasRedundancy Then
                        subsubnode = subnode.Nodes.Add("", "Redundancy")
                    End If
                    subsubnode = subnode.Nodes.Add("", "Rogue Policies")
                    ' Site-level Flex Groups depend on the shared Flexgroups collection, and the
                    ' subsection nodes here carry no Tag.
                    If Flexgroups.Count > 0 Then
                        subsubnode = subnode.Nodes.Add("", "Flex Groups")

                        If ShowFlexAPs Then
                            subsubsubnode = subsubnode.Nodes.Add("", "Flex Group APs")
                        End If

                        If ShowFlexVlans Then
                            subsubsubnode = subsubnode.Nodes.Add("", "Flex Groups Vlan ACLs")
                        End If

                        If ShowFlexLocalSplitACLs Then
                            subsubsubnode = subsubnode.Nodes.Add("", "Flex Groups Local-Split ACLs")
                        End If

                        If ShowFlexWebauthACLs Then
                            subsubsubnode = subsubnode.Nodes.Add("", "Flex Groups Webauth ACLs")
                        End If

                        If ShowFlexWLans Then
                            subsubsubnode = subsubnode.Nodes.Add("", "Flex Groups WLAN-VLANs")
                        End If

                        If ShowFlexCentralDHCP Then
                            subsubsubnode = subsubnode.Nodes.Add("", "Flex Groups Central DHCP")
                        End If

                        If ShowFlexPolicyAcl Then
                            subsubsubnode = subsubnode.Nodes.Add("", "Flex Groups Policy ACLs")
                        End If
                    End If

                        If HasmDNS Then
                            subsubnode = subnode.Nodes.Add("", "mDNS")
                            tmpnode = subsubnode.Nodes.Add("", "All Services")
                            ' ShowAllmDNSServices reads controllers(index) in the site view too, so
                            ' the Tag must be a valid controller position.
                            tmpnode.Tag = 1
                            ' Reuses i to walk controllers again. Profiles are listed in
                            ' controller order, each tagged with its owning controller, so two
                            ' controllers with the same profile name give two separate nodes.
                            For i = 1 To controllers.Count
                                If controllers(i).mDNS = True Then

                                    For Each profile As mDNSProfile In controllers(i).mDNSProfiles
                                        tmpnode = subsubnode.Nodes.Add("", profile.ProfileName)
                                        tmpnode.Tag = i
                                    Next
                                End If
                            Next
                        End If

                        ' Like the other site flags, these are True only if some controller had a
                        ' hotspot object or an NTP object.
                        If HasMobility Then
                            subsubnode = subnode.Nodes.Add("", "Hotspot 2.0")
                        End If

                        If HasNTP Then
                            subsubnode = subnode.Nodes.Add("", "NTP Servers")
                        End If
                End If
            End If
            'Add Access Points section
            LoadUAC()

            ' The Access Points branch is built whether or not any controllers exist.
            If aps.Count > 0 Then
                ctrlnode = tvController.Nodes.Add("", "Access Points")

                subnode = ctrlnode.Nodes.Add("", "Configuration")

                ' Each pair holds an AP name and its index; APs are listed in the order this
                ' collection holds them, and Value is both the lookup position in aps and the node
                ' Tag.
                For Each subitem As KeyValuePair(Of String, Integer) In MDIMain.CurrentConfigSet.aps_namelist_sorted
                    ' The key "Access Points" gives AP nodes a Name that separates them from the
                    ' section nodes beneath them.
                    tmpnode = subnode.Nodes.Add("Access Points", aps(subitem.Value).name)

                    tmpnode.Tag = subitem.Value

                    If aps(subitem.Value).messagesEnh.messages.Count > 0 Then
                        tmpnode.ToolTipText() = "Double Click to jump to Warnings"
                        tmpnode.ForeColor = Color.Red
                    End If

                    ' Only slots 0 and 1 are examined; a Slot Radio node is added only when that
                    ' slot has a RadioType.
                    For i = 0 To 1
                        If aps(subitem.Value).slot(i).RadioType <> "" Then
                            subsubnode = tmpnode.Nodes.Add("", "Slot " & i & " Radio")
                            subsubnode.Tag = subitem.Value
                        End If
                    Next

                    For i = 0 To 1
                        ' WLANList may be Nothing, so it is checked before Count. The checks are
                        ' nested because VB's And would evaluate Count even on Nothing.
                        If aps(subitem.Value).slot(i).WLANList IsNot Nothing Then
                            If aps(subitem.Value).slot(i).WLANList.Count > 0 Then

                                subsubnode = tmpnode.Nodes.Add("", IIf(i = 0, "Slot 0 WLANs", "Slot 1 WLANs"))
                                subsubnode.Tag = subitem.Value
                            End If
                        End If
                    Next


                    ' Each Flex AP child appears only when the matching per-AP list has entries,
                    ' and it carries the AP index.
                    If aps(subitem.Value).FlexWLanVlan.Count > 0 Then

                        subsubnode = tmpnode.Nodes.Add("", "Flex AP Wlan Vlan Maps")

                        subsubnode.Tag = subitem.Value
                    End If

                    If aps(subitem.Value).FlexVlanACLs.Count > 0 Then

                        subsubnode = tmpnode.Nodes.Add("", "Flex AP Vlan Acls")

                        subsubnode.Tag = subitem.Value
                    End If

                    If aps(subitem.Value).FlexWlanCentralDHCPs.Count > 0 Then

                        subsubnode = tmpnode.Nodes.Add("", "Flex AP Central DHCP Override")

                        subsubnode.Tag = subitem.Value
                    End If

                    If aps(subitem.Value).FlexLocalSplitACLs.Count > 0 Then

                        subsubnode = tmpnode.Nodes.Add("", "Flex AP Split Acls")

                        subsubnode.Tag = subitem.Value
                    End If
                Next

                ' RF Summary repeats the same AP order and red warning marking, but its AP nodes
                ' have no slot or flex children.
                subnode = ctrlnode.Nodes.Add("", "RF Summary")

                For Each subitem As KeyValuePair(Of String, Integer) In MDIMain.CurrentConfigSet.aps_namelist_sorted
                    tmpnode = subnode.Nodes.Add("Access Points", aps(subitem.Value).name)
                    tmpnode.Tag = subitem.Value
                    If aps(subitem.Value).messagesEnh.messages.Count > 0 Then
                        tmpnode.ToolTipText() = "Double Click to jump to Warnings"
                        tmpnode.ForeColor = Color.Red
                    End If
                Next

                ' These section nodes are untagged; Flexible Radio Role Information appears only
                ' when FRAAPs is set.
                subnode = ctrlnode.Nodes.Add("", "WLANs per Slot")

                If FRAAPs Then
                    subnode = ctrlnode.Nodes.Add("", "Flexible Radio Role Information")
                End If

                subnode = ctrlnode.Nodes.Add("", "CleanAir Persistent Devices")

                ' CleanAir walks aps by index rather than by the name list, so these AP nodes
                ' follow aps order. An AP appears when either slot has persistent devices.
                For i = 0 To aps.Count - 1
                    If aps(i).slot(0).PersistentDevices.Count > 0 Or aps(i).slot(1).PersistentDevices.Count > 0 Then
                        tmpnode = subnode.Nodes.Add("Access Points", aps(i).name)
                        tmpnode.Tag = i
                        If aps(i).messagesEnh.messages.Count > 0 Then
                            tmpnode.ToolTipText() = "Double Click to jump to Warnings"
                            tmpnode.ForeColor = Color.Red
                        End If
                    End If
                Next

                ' AP Flex Summary depends on MDIMain.CheckFlex. The Vlan ACL, Policy ACL and
                ' WebAuth ACL children reuse the same ShowFlex flags as the controller Flex Groups
                ' section, while the others use ShowAPs flags.
                If MDIMain.CheckFlex Then
                    subnode = ctrlnode.Nodes.Add("", "AP Flex Summary")

                    If ShowAPsFlexLocalSplitACLs Then
                        subsubnode = subnode.Nodes.Add("", "Flex AP Split Acls")
                    End If
                    If ShowAPsFlexCentralDHCP Then
                        subsubnode = subnode.Nodes.Add("", "Flex AP Central DHCP Override")
                    End If

                    If ShowFlexVlans Then
                        subsubnode = subnode.Nodes.Add("", "Flex AP Vlan Acls")
                    End If

                    If ShowAPsFlexWlanVlan Then
                        subsubnode = subnode.Nodes.Add("", "Flex AP Wlan Vlan Maps")
                    End If

                    If ShowFlexPolicyAcl Then
                        subsubnode = subnode.Nodes.Add("", "Flex AP Policy ACLs")
                    End If

                    If ShowFlexWebauthACLs Then
                        subsubnode = subnode.Nodes.Add("", "Flex AP WebAuth ACLs")
                    End If

                End If
            End If

            ' LoadRFView runs before EndUpdate, so its nodes are also added while redraw is
            ' suspended.
            LoadRFView()
            tvController.EndUpdate()

            ' The grid is cleared first, so each call gives exactly one row per AP, in aps order.
            gridAps.Rows.Clear()

            ' Per-slot display strings, recomputed for each AP and computed again by the RF grid
            ' loop further down.
            Dim Channel, Slot0Power, powerldBm0, Slot0RadioType As String
            Dim channel2, Slot1Power, powerldBm1, slot1radiotype As String
            Dim calMSS As String

            For i = 0 To aps.Count - 1

                ' Radio state text. An up radio with Channel "36", Power 2 and PowerLevels 8 shows
                ' "36", "2/8" and its dBm value. An up radio whose channel Val reads as 0 (empty
                ' or non-numeric) shows "Down" in all three. A radio that is not up but has a
                ' RadioType shows "Disabled". A slot with no RadioType shows "N/A" and type "No
                ' Information".
                Slot0RadioType = aps(i).slot(0).RadioType
                If aps(i).slot(0).RadioUp = True Then
                    Channel = aps(i).slot(0).Channel
                    Slot0Power = aps(i).slot(0).Power & "/" & aps(i).slot(0).PowerLevels
                    powerldBm0 = aps(i).slot(0).PowerindBm
                    If Val(Channel) = 0 Then
                        Channel = "Down"
                        Slot0Power = "Down"
                        powerldBm0 = "Down"
                    End If
                Else
                    If aps(i).slot(0).RadioType <> "" Then
                        Channel = "Disabled"
                        Slot0Power = "Disabled"
                        powerldBm0 = "Disabled"
                    Else
                        Channel = "N/A"
                        Slot0Power = "N/A"
                        powerldBm0 = "N/A"
                        Slot0RadioType = "No Information"
                    End If
                End If

                ' Slot 1 follows the same rules as slot 0.
                slot1radiotype = aps(i).slot(1).RadioType
                If aps(i).slot(1).RadioUp = True Then
                    channel2 = aps(i).slot(1).Channel
                    Slot1Power = aps(i).slot(1).Power & "/" & aps(i).slot(1).PowerLevels
                    powerldBm1 = aps(i).slot(1).PowerindBm
                    If Val(channel2) = 0 Then
                        channel2 = "Down"
                        Slot1Power = "Down"
                        powerldBm1 = "Down"
                    End If
                Else
                    If aps(i).slot(1).RadioType <> "" Then
                        channel2 = "Disabled"
                        Slot1Power = "Disabled"
                        powerldBm1 = "Disabled"
                    Else
                        channel2 = "N/A"
                        Slot1Power = "N/A"
                        powerldBm1 = "N/A"
                        slot1radiotype = "No Information"
                    End If
                End If

                ' The MSS column shows MSSSize only when TCPState is True, and "Disabled"
                ' otherwise.
                If aps(i).TCPState = True Then
                    calMSS = aps(i).MSSSize
                Else
                    calMSS = "Disabled"
                End If

                ' These three fields are overwritten on the AP object itself, not just in the
                ' grid, so anything reading aps afterwards sees "Not applicable" instead of
                ' Nothing.
                If aps(i).AntennaBandMode Is Nothing Then
                    aps(i).AntennaBandMode = "Not applicable"
                End If

                If aps(i).LAGSupport Is Nothing Then
                    aps(i).LAGSupport = "Not applicable"
                End If

                If aps(i).NativeVlanInhe Is Nothing Then
                    aps(i).NativeVlanInhe = "Not applicable"
                End If

                ' Arguments are positional and must match gridAps column order. Column 0 is the AP
                ' index i and columns 1 to 8 are the ones given fixed tooltips below, followed by
                ' slot 0, slot 1, addressing, timers, feature settings, per-slot channel energy
                ' and band. Auto flags show as "Auto" or "Manual", and an empty rxop or cca shows
                ' as "NA".
                gridAps.Rows.Add(i, aps(i).name, aps(i).model, aps(i).AdminState, aps(i).radiomac, aps(i).ethmac,
                                 aps(i).serial, aps(i).CertExpirationDate, aps(i).controller, aps(i).mode, aps(i).CertType, aps(i).groupname, aps(i).FlexGroup, aps(i).PowerState,
                               aps(i).primarysw, aps(i).secondarysw, aps(i).tertiarysw, aps(i).APUsername, Slot0RadioType, aps(i).slot(0).OpState,
                               Channel, IIf(aps(i).slot(0).AutoRFChannel = True, "Auto", "Manual"), Slot0Power, powerldBm0, IIf(aps(i).slot(0).AutoRFPower = True, "Auto", "Manual"),
                               aps(i).slot(0).Gain, IIf(aps(i).slot(0).rxop <> "", aps(i).slot(0).rxop, "NA"),
                               IIf(aps(i).slot(0).cca <> "", aps(i).slot(0).cca, "NA"), aps(i).slot(0).WLANCount,
                                  slot1radiotype, aps(i).slot(1).OpState, channel2, IIf(aps(i).slot(1).AutoRFChannel = True, "Auto", "Manual"), Slot1Power, powerldBm1,
                               IIf(aps(i).slot(1).AutoRFPower = True, "Auto", "Manual"), aps(i).slot(1).ChannelWidth, aps(i).slot(1).ExtensionChannel, aps(i).slot(1).Gain,
                                  IIf(aps(i).slot(1).rxop <> "", aps(i).slot(1).rxop, "NA"), IIf(aps(i).slot(1).cca <> "", aps(i).slot(1).cca, "NA"), aps(i).slot(1).WLANCount, aps(i).ipaddress, aps(i).mask, aps(i).gateway,
                               aps(i).iptype, aps(i).NATAddress, aps(i).CAPWAPMTU, aps(i).APUpTime, aps(i).LWAPPUptime, aps(i).JoinTime, calMSS, aps(i).DaisyChaining,
                               aps(i).StrictMatchingBGN, aps(i).ATFMode, aps(i).RogueDetection, aps(i).VlanTrunking, aps(i).AntennaBandMode, aps(i).LAGConfigStatus, aps(i).LAGSupport, aps(i).NativeVlanInhe,
                               aps(i).slot(0).CurrentChannelAverageEnergy, aps(i).slot(0).PreviousChannelAverageEnergy, aps(i).slot(0).ChannelChangeCount,
                               aps(i).slot(0).LastChannelChangeTime, aps(i).slot(1).CurrentChannelAverageEnergy, aps(i).slot(1).PreviousChannelAverageEnergy,
                               aps(i).slot(1).ChannelChangeCount, aps(i).slot(1).LastChannelChangeTime, aps(i).slot(0).Band, aps(i).slot(1).Band)

            Next

            ' Tooltips for columns 1 to 8 are fixed text, so they depend on the argument order in
            ' Rows.Add above. Columns from 9 on repeat their header text, and column 0 gets none.
            gridAps.ShowCellToolTips = True
            gridAps.Columns(1).ToolTipText = "AP Configured Name"
            gridAps.Columns(2).ToolTipText = "HW model"
            gridAps.Columns(3).ToolTipText = "Administrative State"
            gridAps.Columns(4).ToolTipText = "Radio Mac"
            gridAps.Columns(5).ToolTipText = "Ethernet Mac"
            gridAps.Columns(6).ToolTipText = "Serial Number"
            gridAps.Columns(7).ToolTipText = "Calculated Cert Expiration Date. This can be +/- 60 days for the actual date, validate with AP side information"
            gridAps.Columns(8).ToolTipText = "Currently Joined Controller"
            For i = 9 To gridAps.Columns.Count - 1
                gridAps.Columns(i).ToolTipText = gridAps.Columns(i).HeaderText
            Next
            ' Resized after all rows exist, so widths fit the filled content.
            gridAps.AutoResizeColumns()

            ' gridAPRF holds one row per radio slot rather than one per AP.
            gridAPRF.Rows.Clear()

            For i = 0 To aps.Count - 1


                ' Same state rules as above, with two changes. An up radio with a non-zero channel
                ' gets "*" appended to the channel when AutoRFChannel is set and to the power when
                ' AutoRFPower is set, so channel "11" becomes "11*" and power "3/8" becomes
                ' "3/8*". A slot with no RadioType uses "No Radio" as its channel.
                If aps(i).slot(0).RadioUp = True Then
                    Channel = aps(i).slot(0).Channel
                    Slot0Power = aps(i).slot(0).Power & "/" & aps(i).slot(0).PowerLevels
                    powerldBm0 = aps(i).slot(0).PowerindBm
                    If Val(Channel) = 0 Then
                        Channel = "Down"
                        Slot0Power = "Down"
                        powerldBm0 = "Down"
                    Else
                        If aps(i).slot(0).AutoRFChannel = True Then
                            Channel = Channel & "*"
                        End If
                        If aps(i).slot(0).AutoRFPower = True Then
                            Slot0Power = Slot0Power & "*"
                        End If
                    End If
                Else
                    If aps(i).slot(0).RadioType <> "" Then
                        Channel = "Disabled"
                        Slot0Power = "Disabled"
                        powerldBm0 = "Disabled"
                    Else
                        Channel = "No Radio"
                        Slot0Power = "N/A"
                        powerldBm0 = "N/A"
                        Slot0RadioType = "No Information"
                    End If
                End If

                If aps(i).slot(1).RadioUp = True Then
                    channel2 = aps(i).slot(1).Channel
                    Slot1Power = aps(i).slot(1).Power & "/" & aps(i).slot(1).PowerLevels
                    powerldBm1 = aps(i).slot(1).PowerindBm
                    If Val(channel2) = 0 Then
                        channel2 = "Down"
                        Slot1Power = "Down"
                        powerldBm1 = "Down"
                    Else
                        If aps(i).slot(1).AutoRFChannel = True Then
                            channel2 = channel2 & "*"
                        End If
                        If aps(i).slot(1).AutoRFPower = True Then
                            Slot1Power = Slot1Power & "*"
                        End If
                    End If
                Else
                    If aps(i).slot(1).RadioType <> "" Then
                        channel2 = "Disabled"
                        Slot1Power = "Disabled"
                        powerldBm1 = "Disabled"
                    Else
                        channel2 = "No Radio"
                        Slot1Power = "N/A"
                        slot1radiotype = "No Information"
                        powerldBm1 = "N/A"
                    End If
                End If

                ' "No Radio" works as a marker that skips the row for a slot without a RadioType;
                ' "Down" and "Disabled" slots still get a row.
                If Channel <> "No Radio" Then
                    ' With exactly ten SNR levels the row gains ten client-count cells read from
                    ' position 10 down to 1; otherwise the row ends at InterferenceProfile and
                    ' those cells stay empty. HighestRX of -128, LowestRX of 128 and
                    ' NeighOnChannelCount of 0 are shown as "NA".
                    If aps(i).slot(0).SNRLevels.Count = 10 Then
                        gridAPRF.Rows.Add(aps(i).name, aps(i).mode,
                                    aps(i).radiomac, aps(i).controller, "0", aps(i).slot(0).Band, aps(i).slot(0).RadioRole,
                                    Channel, aps(i).slot(0).RFHealth.Health, aps(i).slot(0).RFIndex,
                                    IIf(aps(i).slot(0).rxop <> "", aps(i).slot(0).rxop, "NA"), IIf(aps(i).slot(0).cca <> "", aps(i).slot(0).cca, "NA"),
                                    Slot0Power, powerldBm0, aps(i).slot(0).nearMac.Count, aps(i).slot(0).seeme.Count,
                                   IIf(aps(i).slot(0).HighestRX = -128, "NA", CStr(aps(i).slot(0).HighestRX)),
                                   IIf(aps(i).slot(0).HighestRXonChannel = -128, "NA", CStr(aps(i).slot(0).HighestRXonChannel)),
                                   IIf(aps(i).slot(0).LowestRX = 128, "NA", CStr(aps(i).slot(0).LowestRX)),
                                   IIf(aps(i).slot(0).NeighOnChannelCount = 0, "NA", CStr(aps(i).slot(0).NeighOnChannelCount)), aps(i).slot(0).TotalUtilization,
                                    aps(i).slot(0).TXUtilization, aps(i).slot(0).RXUtilization, aps(i).slot(0).AttachedClients, aps(i).slot(0).NoiseProfile,
                                    aps(i).slot(0).InterferenceProfile,
                                    aps(i).slot(0).SNRLevels(10).Client_Count, aps(i).slot(0).SNRLevels(9).Client_Count,
                                    aps(i).slot(0).SNRLevels(8).Client_Count, aps(i).slot(0).SNRLevels(7).Client_Count,
                                    aps(i).slot(0).SNRLevels(6).Client_Count, aps(i).slot(0).SNRLevels(5).Client_Count,
                                    aps(i).slot(0).SNRLevels(4).Client_Count, aps(i).slot(0).SNRLevels(3).Client_Count,
                                    aps(i).slot(0).SNRLevels(2).Client_Count, aps(i).slot(0).SNRLevels(1).Client_Count)
                    Else
                        gridAPRF.Rows.Add(aps(i).name, aps(i).mode,
                                    aps(i).radiomac, aps(i).controller, "0", aps(i).slot(0).Band, aps(i).slot(0).RadioRole,
                                    Channel, aps(i).slot(0).RFHealth.Health, aps(i).slot(0).RFIndex,
                                    IIf(aps(i).slot(0).rxop <> "", aps(i).slot(0).rxop, "NA"), IIf(aps(i).slot(0).cca <> "", aps(i).slot(0).cca, "NA"),
                                    Slot0Power, powerldBm0, aps(i).slot(0).nearMac.Count, aps(i).slot(0).seeme.Count,
                                   IIf(aps(i).slot(0).HighestRX = -128, "NA", CStr(aps(i).slot(0).HighestRX)),
                                   IIf(aps(i).slot(0).HighestRXonChannel = -128, "NA", CStr(aps(i).slot(0).HighestRXonChannel)),
                                   IIf(aps(i).slot(0).LowestRX = 128, "NA", CStr(aps(i).slot(0).LowestRX)),
                                   IIf(aps(i).slot(0).NeighOnChannelCount = 0, "NA", CStr(aps(i).slot(0).NeighOnChannelCount)), aps(i).slot(0).TotalUtilization,
                                    aps(i).slot(0).TXUtilization, aps(i).slot(0).RXUtilization, aps(i).slot(0).AttachedClients, aps(i).slot(0).NoiseProfile,
                                    aps(i).slot(0).InterferenceProfile)
                    End If
                End If
                ' The slot 1 row mirrors slot 0, with "1" in the slot column.
                If channel2 <> "No Radio" Then
                    If aps(i).slot(1).SNRLevels.Count = 10 Then
                        gridAPRF.Rows.Add(aps(i).name, aps(i).mode, aps(i).radiomac, aps(i).controller, "1", aps(i).slot(1).Band, aps(i).slot(1).RadioRole, channel2, aps(i).slot(1).RFHealth.Health, aps(i).slot(1).RFIndex,
                                    IIf(aps(i).slot(1).rxop <> "", aps(i).slot(1).rxop, "NA"), IIf(aps(i).slot(1).cca <> "", aps(i).slot(1).cca, "NA"), Slot1Power, powerldBm1, aps(i).slot(1).nearMac.Count, aps(i).slot(1).seeme.Count,
                                   IIf(aps(i).slot(1).HighestRX = -128, "NA", CStr(aps(i).slot(1).HighestRX)),
                                   IIf(aps(i).slot(1).HighestRXonChannel = -128, "NA", CStr(aps(i).slot(1).HighestRXonChannel)),
                                   IIf(aps(i).slot(1).LowestRX = 128, "NA", CStr(aps(i).slot(1).LowestRX)),
                                   IIf(aps(i).slot(1).NeighOnChannelCount = 0, "NA", CStr(aps(i).slot(1).NeighOnChannelCount)), aps(i).slot(1).TotalUtilization,
                                    aps(i).slot(1).TXUtilization, aps(i).slot(1).RXUtilization, aps(i).slot(1).AttachedClients, aps(i).slot(1).NoiseProfile,
                                    aps(i).slot(1).InterferenceProfile,
                                    aps(i).slot(1).SNRLevels(10).Client_Count, aps(i).slot(1).SNRLevels(9).Client_Count,
                                    aps(i).slot(1).SNRLevels(8).Client_Count, aps(i).slot(1).SNRLevels(7).Client_Count,
                                    aps(i).slot(1).SNRLevels(6).Client_Count, aps(i).slot(1).SNRLevels(5).Client_Count,
                                    aps(i).slot(1).SNRLevels(4).Client_Count, aps(i).slot(1).SNRLevels(3).Client_Count,
                                    aps(i).slot(1).SNRLevels(2).Client_Count, aps(i).slot(1).SNRLevels(1).Client_Count)
                    Else
                        gridAPRF.Rows.Add(aps(i).name, aps(i).mode, aps(i).radiomac, aps(i).controller, "1", aps(i).slot(1).Band, aps(i).slot(1).RadioRole, channel2, aps(i).slot(1).RFHealth.Health, aps(i).slot(1).RFIndex,
                                    IIf(aps(i).slot(1).rxop <> "", aps(i).slot(1).rxop, "NA"), IIf(aps(i).slot(1).cca <> "", aps(i).slot(1).cca, "NA"), Slot1Power, powerldBm1, aps(i).slot(1).nearMac.Count, aps(i).slot(1).seeme.Count,
                                   IIf(aps(i).slot(1).HighestRX = -128, "NA", CStr(aps(i).slot(1).HighestRX)),
                                   IIf(aps(i).slot(1).HighestRXonChannel = -128, "NA", CStr(aps(i).slot(1).HighestRXonChannel)),
                                   IIf(aps(i).slot(1).LowestRX = 128, "NA", CStr(aps(i).slot(1).LowestRX)),
                                   IIf(aps(i).slot(1).NeighOnChannelCount = 0, "NA", CStr(aps(i).slot(1).NeighOnChannelCount)), aps(i).slot(1).TotalUtilization,
                                    aps(i).slot(1).TXUtilization, aps(i).slot(1).RXUtilization, aps(i).slot(1).AttachedClients, aps(i).slot(1).NoiseProfile,
                                    aps(i).slot(1).InterferenceProfile)
                    End If
                End If
            Next
            gridAPRF.AutoResizeColumns()

            'RFGroup

            gridRFGroup.Rows.Clear()

            ' For each controller in order, the RF group grid lists its 11b members and then its
            ' 11a members, each row starting with the controller name.
            For i = 1 To controllers.Count

                For Each groupMember As RFGroupMember In controllers(i).RFGroup11b
                    gridRFGroup.Rows.Add(controllers(i).Name, groupMember.band, groupMember.name, groupMember.ip, groupMember.role)
                Next

                For Each groupMember As RFGroupMember In controllers(i).RFGroup11a
                    gridRFGroup.Rows.Add(controllers(i).Name, groupMember.band, groupMember.name, groupMember.ip, groupMember.role)
                Next

            Next

            ' Widths are fitted once all RF group rows are in, before loadNGGrids fills its own
            ' grids.
            gridRFGroup.AutoResizeColumns()
            '' NodeXL RF Tabs.
            loadNGGrids()

        Catch ex As Exception
            ' Ends the tree update so the TreeView redraws after a failure while nodes were being
            ' added.
            tvController.EndUpdate()
            ' A StackTrace created inside this handler has this method as frame 0, so failingFunc
            ' holds this method's name.
            Dim stackTrace As StackTrace = New StackTrace()
            Dim failingFunc As String = stackTrace.GetFrame(0).GetMethod().Name
            ' Reports a title, a summary naming the method, a message asking the user to send the
            ' config file along with the exception message, and the full exception text as detail.
            ' The method then returns normally, and grids filled before the failure keep their
            ' rows.
            ErrorBox.notify("GUI error", "Error on " & failingFunc, "Please send config file to support@mail.example." + vbCrLf + vbCrLf + "Exception message:" + vbCrLf + ex.Message, vbCrLf & ex.ToString())
        End Try

    End Sub

End Class
