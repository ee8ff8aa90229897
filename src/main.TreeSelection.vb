' Routes each selection in the tvController tree to a display routine, using the selected node's
' label, its parent's label and the Tag or Index values stored on the nodes. The AfterSelect
' handler picks a branch handler from the first character of the node's full path. Each branch
' handler then matches the node text and passes an index to a Show routine. The AP branch treats
' Tag as a position in the aps collection, and the controller branch passes the parent's Tag or
' Index. Because of this, node labels and Tags must match the values tested here.
Partial Public Class main
    Inherits System.Windows.Forms.Form

    Private Sub TreeSelectedViewAPs()
        Dim index As Integer
        ' Node labels are the dispatch keys, so renaming a label where the tree is built silently
        ' sends that node to Case Else.
        Select Case tvController.SelectedNode.Text
            Case "Slot 0 Radio"
                index = tvController.SelectedNode.Tag
                Call ShowAPRadioInfoSlot(index, 0)
            Case "Slot 1 Radio"
                index = tvController.SelectedNode.Tag
                Call ShowAPRadioInfoSlot(index, 1)
            Case "Slot 0 WLANs"
                index = tvController.SelectedNode.Tag
                Call ShowSlotWlans(index, 0)
            Case "Slot 1 WLANs"
                index = tvController.SelectedNode.Tag
                Call ShowSlotWlans(index, 1)
            Case "WLANs per Slot"
                Call ShowSummarySlotWlans()
            ' The "Access Points" label shares the Configuration view, so its Tag must also be a
            ' valid position in aps.
            Case "Configuration", "Access Points"
                index = tvController.SelectedNode.Tag
                Call ShowApInfo(aps(index))
            Case "RF Summary"
                index = tvController.SelectedNode.Tag
                Call ShowAPRFSummary(aps(index))
            Case "CleanAir Persistent Devices"
                index = tvController.SelectedNode.Tag
                Call ShowPersistentDevices(aps(index).name)
            Case "Flex AP Split Acls"
                index = tvController.SelectedNode.Tag
                ' The Flex views get the raw index, not the aps element, so each one does its own
                ' lookup.
                ShowFlexAPSplitACL(index)
            Case "Flex AP Central DHCP Override"
                index = tvController.SelectedNode.Tag
                ShowFlexAPCentralDHCP(index)
            Case "Flex AP Vlan Acls"
                index = tvController.SelectedNode.Tag
                ShowFlexAPVlanACL(index)
            Case "Flex AP Wlan Vlan Maps"
                index = tvController.SelectedNode.Tag
                ShowFlexAPWLANVlans(index)
            Case "Flex AP Policy ACLs"
                index = tvController.SelectedNode.Tag
                Call ShowFlexAPPolicyACLs(index)
            Case "Flex AP WebAuth ACLs"
                index = tvController.SelectedNode.Tag
                Call ShowFlexAPWebAuthACLs(index)
            Case "AP Flex Summary"
                Call ShowFlexSummary()
            Case "Flexible Radio Role Information"
                Call ShowFRAInfo()
            Case Else
                ' Nodes not matched by label, such as per-AP children, are routed by their
                ' parent's label, while their own Tag still holds the aps position. A root node
                ' has no parent and falls through with no display.
                If Not (tvController.SelectedNode.Parent Is Nothing) Then
                    Select Case tvController.SelectedNode.Parent.Text
                        Case "Configuration"
                            index = tvController.SelectedNode.Tag
                            Call ShowApInfo(aps(index))
                        Case "RF Summary"
                            index = tvController.SelectedNode.Tag
                            Call ShowAPRFSummary(aps(index))
                        Case "CleanAir Persistent Devices"
                            index = tvController.SelectedNode.Tag
                            Call ShowPersistentDevices(aps(index).name)
                    End Select
                End If
        End Select
    End Sub

    Private Sub TreeSelectedViewUAControllers()
        ' Tag is read here before any case runs, but only Case Else uses it. Every other case
        ' reads its value from the parent node.
        Dim ControllerIndex As Integer = tvController.SelectedNode.Tag
        Select Case tvController.SelectedNode.Text
            Case "Controllers"
                txtInfo.Text = "Select Item"
                txtNearby.Text = "Select Item"
                lblInformation.Text = "Information"
                Call ShowInfoTab1(txtInfo)
            Case "Interfaces"
                ' Parent.Index is the parent's position among its siblings, for example 2 when the
                ' controller node is the third child. This is not the same as Parent.Tag, which
                ' some other cases use.
                Call ShowNGInterfaces(tvController.SelectedNode.Parent.Index)
            Case "Fans"
                Call ShowNGFans(tvController.SelectedNode.Parent.Index)
            Case "AP Groups - WLANs"
                Call ShowAPGroupsWLANs(tvController.SelectedNode.Parent.Index, True)
            Case "AP Groups - APs"
                Call ShowAPGroupsAPs(tvController.SelectedNode.Parent.Index, True)
            Case "Vlans"
                Call ShowNGVlans(tvController.SelectedNode.Parent.Index)
            Case "RF Group"
                ' RF Group is keyed by the parent's label text rather than by a number.
                Call ShowRFGroups(tvController.SelectedNode.Parent.Text)
            Case "RF Summary"
                Call ShowNGControllerRFSummary(tvController.SelectedNode.Parent.Tag)
            Case "Mobility Peers"
                Call ShowNGMobilityPeers(tvController.SelectedNode.Parent.Index)
            Case "Radius Servers"
                Call ShowNGRadiusConfig(tvController.SelectedNode.Parent.Index)
            Case "RRM Configuration"
                Call ShowNGRFConfig(tvController.SelectedNode.Parent.Tag)
            Case "WLANs"
                Call ShowNGWlans(tvController.SelectedNode.Parent.Index)
            Case "2.4 Configuration"
                Call showBand24Config(tvController.SelectedNode.Parent.Tag)
            Case "5.x Configuration"
                Call showBand5Config(tvController.SelectedNode.Parent.Tag)
            Case "Rogue Policies"
                Call showNGRogue(tvController.SelectedNode.Parent.Tag)
            Case "Best Practices"
                ' refreshBestPractices runs before every best-practice display, both the summary
                ' here and the category views below.
                parsefile.refreshBestPractices()
                Call ShowNGBestPracticesController(tvController.SelectedNode.Parent.Tag)
            ' One call serves all these category labels by passing the label itself. A new
            ' category needs its exact text added to this list.
            Case "AP", "General", "Mobility", "RF", "Voice - Calranex", "Voice - Spectralink", "Voice - Vocera", "Mesh", "Flex", "BYOD", "Security"
                parsefile.refreshBestPractices()
                Call ShowNGBestPracticesAllControllerDetails(tvController.SelectedNode.Parent.Tag, tvController.SelectedNode.Text)
            Case Else
                Call showNGControllerInfo(ControllerIndex)
        End Select
    End Sub

    Private Sub tvController_AfterSelect(sender As Object, e As TreeViewEventArgs) Handles tvController.AfterSelect
        If tvController.SelectedNode.FullPath IsNot Nothing Then
            ' FullPath begins with the root node's text, so the first character selects the
            ' top-level branch. For example, "UA Controllers\..." yields "U" and "Controllers\..."
            ' yields "C".
            Select Case Mid(tvController.SelectedNode.FullPath, 1, 1)
                Case "C"
                    Call TreeSelectedViewController()
                Case "A"
                    ' Without this guard the AP handlers would look up aps(index) in an empty
                    ' collection.
                    If aps.Count > 0 Then
                        Call TreeSelectedViewAPs()
                    End If
                Case "U"
                    Call TreeSelectedViewUAControllers()
                Case "R"
                    Call TreeSelectedViewRF()
            End Select
        Else
            ' The placeholder is written first, so any case below that shows nothing still leaves
            ' "Select Item" visible.
            txtInfo.Text = "Select Item"
            If Not IsNothing(tvController.SelectedNode) Then
                Select Case tvController.SelectedNode.Text
                    Case "Access Points"
                        If aps.Count > 0 Then
                            Call ShowApInfo(aps(0))
                        End If
                    Case "Controllers"
                        ' With more than one controller, -1 is passed to request the combined RF
                        ' view. With exactly one, the info view is called with 1, and with none,
                        ' only the first info tab is shown.
                        If controllers.Count > 1 Then
                            Call ShowControllerRFAll(-1)
                        ElseIf controllers.Count = 1 Then
                            txtInfo.Text = "Select Item"
                            txtNearby.Text = "Select Item"
                            lblInformation.Text = "Information"
                            Call ShowControllerInfo(1)
                        Else
                            Call ShowInfoTab1(txtInfo)
                        End If
                    Case "UA Controllers"
                        ' A count above zero is enough here, and the value 1 is always passed
                        ' whatever the count.
                        If controllers.Count > 0 Then
                            Call showNGControllerInfo(1)
                        End If
                End Select
            End If
        End If
    End Sub
End Class
