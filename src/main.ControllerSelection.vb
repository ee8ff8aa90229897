' Routes a click in the controller tree view to the routine that fills the display for that node.
' It works by matching the selected node's label text against fixed category names. Category nodes
' pass their parent's Text and Tag, which is read as the controller number, or their own Tag.
' Other nodes are routed by their parent's label: first by its first letter, then by its full
' text. The mDNS profile nodes also consult both MDIMain.CurrentConfigSet.controllers and the
' form's controllers collection before showing anything.
Partial Public Class main
    Inherits System.Windows.Forms.Form

    Private Sub TreeSelectedViewController()

        ' Routing depends on exact, case-sensitive node labels, so a label changed where the tree
        ' is built must be changed here too, or the click falls through to the Case Else branch.
        Select Case tvController.SelectedNode.Text

            'first level nodes
            Case "Controllers"
                ' The top node adapts to how many controllers are loaded. With 3 controllers, Case
                ' Is > 1 shows the combined RF view with -1 instead of a controller index. With
                ' exactly 1, that controller's info is shown. With 0, Case Else shows the first
                ' info tab.
                Select Case controllers.Count
                    Case Is > 1
                        ShowControllerRFAll(-1)
                    Case 1
                        ' The info and nearby boxes are reset to a prompt so text from an earlier
                        ' selection does not stay next to the single controller's info.
                        txtInfo.Text = "Select Item"
                        txtNearby.Text = "Select Item"
                        lblInformation.Text = "Information"
                        ' Index 1 addresses the only controller; controllers(ctrl) is also indexed
                        ' by controller number further down.
                        ShowControllerInfo(1)
                    Case Else
                        Call ShowInfoTab1(txtInfo)
                End Select
                Exit Select
            ' From here on, category nodes sit under a controller node, so Parent.Text and
            ' Parent.Tag carry that controller's label and number to the display routine.
            Case "Interfaces"
                'show interface page
                ShowInterfaces(tvController.SelectedNode.Parent.Text, tvController.SelectedNode.Parent.Tag)
                Exit Select

            Case "Ports"
                ShowPorts(tvController.SelectedNode.Parent.Text, tvController.SelectedNode.Parent.Tag)
                Exit Select

            Case "WLANs"
                ShowWlans(tvController.SelectedNode.Parent.Text, tvController.SelectedNode.Parent.Tag)
                Exit Select

            Case "RLANs"
                ShowRlans(tvController.SelectedNode.Parent.Text)
                Exit Select

            Case "Guest Lans"
                ShowGlans(tvController.SelectedNode.Parent.Text)
                Exit Select

            Case "Mobility Peers"
                ShowMobility(tvController.SelectedNode.Parent.Text, tvController.SelectedNode.Parent.Tag)
                Exit Select

            Case "Radius Servers"
                ShowRadius(tvController.SelectedNode.Parent.Text, tvController.SelectedNode.Parent.Tag)
                Exit Select

            Case "DHCP Servers"
                Call ShowDHCPServers(tvController.SelectedNode.Parent.Text, tvController.SelectedNode.Parent.Tag)
                Exit Select

            Case "Tacacs Servers"
                Call ShowTacacs(tvController.SelectedNode.Parent.Text)
                Exit Select

            Case "Site Summary"
                Call ShowControllerSiteSummary()
                Exit Select

            ' The AP Group views take only the parent's Tag; several of them pass False as a
            ' second argument, where the per-group calls in the Case Else branch also pass False.
            Case "AP Groups"
                ShowAPGroups(tvController.SelectedNode.Parent.Tag)
                Exit Select

            Case "AP Groups - WLANs"
                Call ShowAPGroupsWLANs(tvController.SelectedNode.Parent.Tag, False)
                Exit Select

            Case "AP Groups LAN Port Configs"
                Call ShowAPGroupsLANPorts(tvController.SelectedNode.Parent.Tag)
                Exit Select

            Case "AP Groups - APs"
                Call ShowAPGroupsAPs(tvController.SelectedNode.Parent.Tag, False)
                Exit Select


            Case "RF Group"
                ShowRFGroups(tvController.SelectedNode.Parent.Text)
                Exit Select

            Case "RF Profiles"
                ShowRFProfiles(tvController.SelectedNode.Parent.Text, tvController.SelectedNode.Parent.Tag)
                Exit Select

            Case "RF Summary"
                Call ShowControllerRFSummary(tvController.SelectedNode.Parent.Tag)
                Exit Select

            Case "Redundancy"
                Call ShowRedundancyInfo(tvController.SelectedNode.Parent.Text, tvController.SelectedNode.Parent.Tag)
                Exit Select

            Case "Webauth Profiles"
                Call ShowWebauthProfiles(tvController.SelectedNode.Parent.Text)
                Exit Select

            Case "Rogue Policies"

                Call ShowRoguePOlicies(tvController.SelectedNode.Parent.Text, tvController.SelectedNode.Parent.Tag)
                Exit Select

            Case "Interface Groups"
                Call ShowInterfaceGroup(tvController.SelectedNode.Parent.Text)
            Case "Mesh Sectors"
                Call ShowMeshSectors(tvController.SelectedNode.Parent.Tag)
            Case "Best Practices"
                ' Tag is an Object converted implicitly to Integer, so the parent's Tag must hold
                ' a number.
                Dim ctrler As Integer = tvController.SelectedNode.Parent.Tag
                ' Best practices are refreshed before each of the three best-practice views is
                ' drawn, so a view never shows results from an earlier evaluation.
                Call parsefile.refreshBestPractices()
                Call ShowBestPracticesController(ctrler)
                Exit Select
            Case "Best Practices-All controllers"
                Call parsefile.refreshBestPractices()
                Call ShowBestPracticesAllControllers()
                Exit Select
            ' These category labels are passed on unchanged as the node text, so the details
            ' routine selects the category by the same string shown in the tree.
            Case "AP", "General", "Mobility", "RF", "Voice - Calranex", "Voice - Spectralink", _
                 "Voice - Vocera", "Mesh", "Flex", "BYOD", "Security"
                ' As with the other best-practice branches, the controller number comes from the
                ' parent node's Tag.
                Dim ctrlr As Integer = tvController.SelectedNode.Parent.Tag
                Call parsefile.refreshBestPractices()
                Call ShowBestPracticesAllControllerDetails(ctrlr, tvController.SelectedNode.Text)
            ' The Flex Group nodes carry the controller in their own Tag, unlike most categories
            ' above, which read the parent's Tag.
            Case "Flex Groups"
                'selected node tag is the ctrl
                Call ShowFlexGroups(tvController.SelectedNode.Tag)
            Case "Flex Group APs"
                Call ShowFlexgroupsAPs(tvController.SelectedNode.Tag)
            Case "Flex Groups Vlan ACLs"
                Call ShowFlexgroupsVlan(tvController.SelectedNode.Tag)
            Case "Flex Groups Local-Split ACLs"
                Call ShowFlexgroupsSplitACL(tvController.SelectedNode.Tag)
            Case "Flex Groups Webauth ACLs"
                Call ShowFlexgroupsWebauthACL(tvController.SelectedNode.Tag)
            Case "Flex Groups Central DHCP"
                Call ShowFlexgroupsCentralDHCP(tvController.SelectedNode.Tag)
            Case "Flex Groups Policy ACLs"
                Call ShowFlexgroupsPolicy(tvController.SelectedNode.Tag)
            Case "Flex Groups WLAN-VLANs"
                Call ShowFlexgroupsWlanVlans(tvController.SelectedNode.Tag)
            ' These health and service views take the node's own Tag first and the parent's label
            ' second, the reverse order of the interface-style calls above.
            Case "mDNS"
                Call ShowmDNS(tvController.SelectedNode.Tag, tvController.SelectedNode.Parent.Text)
            Case "Hotspot 2.0"
                Call ShowHotspot(tvController.SelectedNode.Tag, tvController.SelectedNode.Parent.Text)
            Case "NTP Servers"
                Call ShowNTPServers(tvController.SelectedNode.Tag, tvController.SelectedNode.Parent.Text)
            Case "Health Data"

            Case "Tasks"
                ShowTasks(tvController.SelectedNode.Tag, tvController.SelectedNode.Parent.Text)
            Case "Queues"
                ShowQueues(tvController.SelectedNode.Tag, tvController.SelectedNode.Parent.Text)
            Case "ARP"
                ShowArp(tvController.SelectedNode.Tag, tvController.SelectedNode.Parent.Text)
            Case "Timers"
                ShowTimers(tvController.SelectedNode.Tag, tvController.SelectedNode.Parent.Text)
            Case "PMK Entries"
                ShowPMK(tvController.SelectedNode.Tag, tvController.SelectedNode.Parent.Text)
            Case "Client States"
                ' Client States reads the parent's Tag where its sibling health nodes read their
                ' own.
                ShowClientStates(tvController.SelectedNode.Parent.Tag, tvController.SelectedNode.Parent.Text)
            Case "CPU"
                ShowCPU(tvController.SelectedNode.Tag, tvController.SelectedNode.Parent.Text)
            Case "Memory"
                ShowMemory(tvController.SelectedNode.Tag, tvController.SelectedNode.Parent.Text)
            ' Nodes that are not a fixed category are data items, such as an interface or profile
            ' name, and are identified by the node above them.
            Case Else
                'need to decide which node was selected

                Select Case Mid(tvController.SelectedNode.Parent.Text, 1, 1)
                    ' Any parent whose label starts with "I" lands here. For example, a node under
                    ' "Interfaces" passes the grandparent's label and the clicked interface name.
                    Case "I"
                        'it is an interface
                        Call SelectControllerInterfaces(tvController.SelectedNode.Parent.Parent.Text, tvController.SelectedNode.Text)
                    Case "P"
                    ' Under a parent starting with "C", such as "Controllers", the child's own Tag
                    ' holds the controller number.
                    Case "C"
                        Dim ctrl As Integer = tvController.SelectedNode.Tag
                        Call ShowControllerInfo(ctrl)

                    Case Else


                        ' Parents that do not start with I, P or C are matched by their full
                        ' label.
                        Select Case tvController.SelectedNode.Parent.Text
                            Case "AP Groups - WLANs"
                                ShowAPGroupWLANs(tvController.SelectedNode.Tag, tvController.SelectedNode.Text, False)

                            Case "AP Groups - APs"
                                ShowAPGroupAPs(tvController.SelectedNode.Tag, tvController.SelectedNode.Text, False)

                            Case Else
                                ' The parent's Tag is converted to Integer. A value above zero
                                ' means the parent belongs to a specific controller; otherwise the
                                ' node's own Tag is used.
                                Dim ctrl As Integer = tvController.SelectedNode.Parent.Tag
                                If ctrl > 0 Then
                                    'if the parent node tag is > 0 then that is the controller switch id
                                    If tvController.SelectedNode.Text = "All Services" Then
                                        ' The False flag marks the per-controller path; the path
                                        ' below passes True with the node's own Tag.
                                        Call ShowAllmDNSServices(ctrl, tvController.SelectedNode.Text, False)

                                    Else

                                        ' The clicked label is compared with every mDNS profile
                                        ' name of that controller in the current configuration
                                        ' set. The services view opens only on an exact match.
                                        For Each ms As mDNSProfile In MDIMain.CurrentConfigSet.controllers.Item(ctrl).mDNSProfiles
                                            If ms.ProfileName = tvController.SelectedNode.Text Then
                                                ' Even when the profile matches, nothing is shown
                                                ' unless the form's controllers entry has mDNS set
                                                ' to True.
                                                If controllers(ctrl).mDNS = True Then
                                                    Call ShowmDNSServices(ctrl, tvController.SelectedNode.Text, False)
                                                End If

                                            End If

                                        Next


                                    End If
                                Else
                                    ' This path handles mDNS nodes whose parent Tag is not above
                                    ' zero. Here the node itself carries the identifier, and True
                                    ' is passed instead of False.
                                    If tvController.SelectedNode.Text = "All Services" Then
                                        'show the mdns services pages
                                        Call ShowAllmDNSServices(tvController.SelectedNode.Tag, tvController.SelectedNode.Text, True)
                                    Else
                                        Call ShowmDNSServices(tvController.SelectedNode.Tag, tvController.SelectedNode.Text, True)
                                    End If

                                End If


                        End Select

                End Select

        End Select


    End Sub

End Class
