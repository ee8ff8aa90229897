' Fills the shared gridInfo table with FlexConnect settings taken from the loaded controllers and
' APs, with one method for each kind of setting. Each method follows the same steps: it resets the
' grid, appends its own columns and sets their headers by position, adds one row per entry, fits
' row heights, and passes the grid to ShowInfoTab1. In the group methods a positive index limits
' output to controllers(index), and any other value walks every named controller. The AP method
' always lists every AP and uses index only to highlight one AP's rows.
Partial Public Class main
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Lists each flex group's VLAN-to-ACL mappings. For example, index 2 shows only the groups of
    ''' controllers(2), and index 0 shows the groups of every named controller, in controllers
    ''' order.
    ''' </summary>
    Public Sub ShowFlexgroupsVlan(ByVal index As Integer)

        ' Runs before the column loop so that header indexes 0 to 4 below point at the columns
        ' this method adds.
        ClearInfoGrid()
        gridInfo.ColumnHeadersVisible = True
        lblInfo.Text = "Flex Group VLANs"
        ' Columns are created with generated names colgridInfodata1 to colgridInfodata5 and blank
        ' headers. The count here must equal the number of headers set next and the number of
        ' values passed to Rows.Add.
        For i = 1 To 5
            gridInfo.Columns.Add("colgridInfodata" & i, "")
        Next
        gridInfo.Columns.Item(0).HeaderText = "Controller"
        gridInfo.Columns.Item(1).HeaderText = "Group Name"
        gridInfo.Columns.Item(2).HeaderText = "VLAN ID"
        gridInfo.Columns.Item(3).HeaderText = "Ingress ACL"
        gridInfo.Columns.Item(4).HeaderText = "Egress ACL"
        ' Zero and negative values both fall through to the all-controllers branch.
        If index > 0 Then
            ' Controller slots with an empty Name are skipped in both branches, so an unnamed
            ' selection leaves the grid with headers but no rows.
            If controllers(index).Name <> "" Then
                If controllers(index).FlexGroups.Count > 0 Then
                    For Each FG As FlexGroup In controllers(index).FlexGroups
                        For Each vlanacl In FG.VlanACLs
                            ' Values are positional: controller name, group name, VLAN, ingress
                            ' ACL and egress ACL, matching headers 0 to 4.
                            gridInfo.Rows.Add(controllers(index).Name, FG.name, vlanacl.vlanID, vlanacl.IngressACL, vlanacl.EgressACL)
                        Next
                    Next
                End If
            End If
        Else
            ' Each named controller adds one row per VLAN ACL in each of its groups. A controller
            ' with 3 entries followed by one with 2 gives 5 rows.
            For Each c As controller In controllers
                If c.Name <> "" Then
                    If c.FlexGroups.Count > 0 Then
                        For Each FG As FlexGroup In c.FlexGroups

                            For Each vlanacl In FG.VlanACLs

                                gridInfo.Rows.Add(c.Name, FG.name, vlanacl.vlanID, vlanacl.IngressACL, vlanacl.EgressACL)
                            Next
                        Next
                    End If
                End If
            Next
        End If
        ' Row heights are fitted once, after every row has been added.
        gridInfo.AutoResizeRows()
        ' Hands the filled grid to the shared info tab for display.
        ShowInfoTab1(gridInfo)


    End Sub
    ''' <summary>
    ''' Lists split-tunnel ACLs per flex group in six columns, using the same index scope rule as
    ''' the VLAN listing above.
    ''' </summary>
    Public Sub ShowFlexgroupsSplitACL(ByVal index As Integer)

        ClearInfoGrid()
        gridInfo.ColumnHeadersVisible = True
        lblInfo.Text = "Flex Split ACLs"
        ' Six columns here, because each split ACL row also carries a WLAN ID, SSID and type.
        For i = 1 To 6
            gridInfo.Columns.Add("colgridInfodata" & i, "")
        Next
        gridInfo.Columns.Item(0).HeaderText = "Controller"
        gridInfo.Columns.Item(1).HeaderText = "Group Name"
        gridInfo.Columns.Item(2).HeaderText = "WLAN ID"
        gridInfo.Columns.Item(3).HeaderText = "SSID"
        gridInfo.Columns.Item(4).HeaderText = "ACL"
        gridInfo.Columns.Item(5).HeaderText = "Type"
        If index > 0 Then
            If controllers(index).Name <> "" Then
                If controllers(index).FlexGroups.Count > 0 Then
                    For Each FG As FlexGroup In controllers(index).FlexGroups
                        For Each splt In FG.SplitACLs
                            ' Field order must follow headers 0 to 5: wlanID, ssid, acl, type
                            ' after the controller and group names.
                            gridInfo.Rows.Add(controllers(index).Name, FG.name, splt.wlanID, splt.ssid, splt.acl, splt.type)
                        Next
                    Next
                End If
            End If
        Else
            For Each c As controller In controllers
                If c.Name <> "" Then
                    If c.FlexGroups.Count > 0 Then
                        For Each FG As FlexGroup In c.FlexGroups

                            For Each splt In FG.SplitACLs

                                gridInfo.Rows.Add(c.Name, FG.name, splt.wlanID, splt.ssid, splt.acl, splt.type)
                            Next
                        Next
                    End If
                End If
            Next
        End If
        gridInfo.AutoResizeRows()
        ShowInfoTab1(gridInfo)


    End Sub
    ''' <summary>
    ''' Lists web-auth ACLs per flex group, scoped by index in the same way as the other group
    ''' listings.
    ''' </summary>
    Public Sub ShowFlexgroupsWebauthACL(ByVal index As Integer)

        ClearInfoGrid()
        gridInfo.ColumnHeadersVisible = True
        lblInfo.Text = "Flex Webauth ACLs"
        For i = 1 To 5
            gridInfo.Columns.Add("colgridInfodata" & i, "")
        Next
        gridInfo.Columns.Item(0).HeaderText = "Controller"
        gridInfo.Columns.Item(1).HeaderText = "Group Name"
        gridInfo.Columns.Item(2).HeaderText = "WLAN ID"
        gridInfo.Columns.Item(3).HeaderText = "ACL"
        gridInfo.Columns.Item(4).HeaderText = "SSID"

        ' A positive index shows one controller's groups; anything else shows all named
        ' controllers.
        If index > 0 Then
            If controllers(index).Name <> "" Then
                If controllers(index).FlexGroups.Count > 0 Then
                    For Each FG As FlexGroup In controllers(index).FlexGroups
                        For Each webacl In FG.WebAuthACLs
                            gridInfo.Rows.Add(controllers(index).Name, FG.name, webacl.wlanID, webacl.acl)
                        Next
                    Next
                End If
            End If
        Else
            For Each c As controller In controllers
                If c.Name <> "" Then
                    If c.FlexGroups.Count > 0 Then
                        For Each FG As FlexGroup In c.FlexGroups

                            For Each webacl In FG.WebAuthACLs

                                gridInfo.Rows.Add(c.Name, FG.name, webacl.wlanID, webacl.acl)
                            Next
                        Next
                    End If
                End If
            Next
        End If
        gridInfo.AutoResizeRows()
        ShowInfoTab1(gridInfo)


    End Sub
    ''' <summary>
    ''' Shows the central DHCP settings for each flex group and WLAN across seven columns, with the
    ''' usual index scope.
    ''' </summary>
    Public Sub ShowFlexgroupsCentralDHCP(ByVal index As Integer)

        ClearInfoGrid()
        gridInfo.ColumnHeadersVisible = True
        lblInfo.Text = "Flex Groups Central DHCP"
        For i = 1 To 7
            gridInfo.Columns.Add("colgridInfodata" & i, "")
        Next
        gridInfo.Columns.Item(0).HeaderText = "Controller"
        gridInfo.Columns.Item(1).HeaderText = "Group Name"
        gridInfo.Columns.Item(2).HeaderText = "WLAN ID"
        gridInfo.Columns.Item(3).HeaderText = "SSID"
        gridInfo.Columns.Item(4).HeaderText = "Central DHCP"
        gridInfo.Columns.Item(5).HeaderText = "DNS Override"
        gridInfo.Columns.Item(6).HeaderText = "NAT-PAT"
        If index > 0 Then
            If controllers(index).Name <> "" Then
                If controllers(index).FlexGroups.Count > 0 Then
                    For Each FG As FlexGroup In controllers(index).FlexGroups
                        For Each centralDhcp In FG.CentralDhcps
                            ' The CentralDHCP, DNSOverride and NatPat values are placed in the
                            ' grid as stored, without conversion.
                            gridInfo.Rows.Add(controllers(index).Name, FG.name, centralDhcp.wlanID, centralDhcp.ssid, centralDhcp.CentralDHCP, centralDhcp.DNSOverride, centralDhcp.NatPat)
                        Next
                    Next
                End If
            End If
        Else
            For Each c As controller In controllers
                If c.Name <> "" Then
                    If c.FlexGroups.Count > 0 Then
                        For Each FG As FlexGroup In c.FlexGroups

                            For Each centralDhcp In FG.CentralDhcps

                                gridInfo.Rows.Add(c.Name, FG.name, centralDhcp.wlanID, centralDhcp.ssid, centralDhcp.CentralDHCP, centralDhcp.DNSOverride, centralDhcp.NatPat)
                            Next
                        Next
                    End If
                End If
            Next
        End If
        gridInfo.AutoResizeRows()
        ShowInfoTab1(gridInfo)


    End Sub
    ''' <summary>
    ''' Maps each group's WLAN IDs to VLAN IDs in four columns, scoped by index like the other group
    ''' listings.
    ''' </summary>
    Public Sub ShowFlexgroupsWlanVlans(ByVal index As Integer)

        ClearInfoGrid()
        gridInfo.ColumnHeadersVisible = True
        lblInfo.Text = "Flex WLAN VLANs"
        For i = 1 To 4
            gridInfo.Columns.Add("colgridInfodata" & i, "")
        Next
        gridInfo.Columns.Item(0).HeaderText = "Controller"
        gridInfo.Columns.Item(1).HeaderText = "Group Name"
        gridInfo.Columns.Item(2).HeaderText = "WLAN ID"
        gridInfo.Columns.Item(3).HeaderText = "VLAN ID"

        If index > 0 Then
            If controllers(index).Name <> "" Then
                If controllers(index).FlexGroups.Count > 0 Then
                    For Each FG As FlexGroup In controllers(index).FlexGroups
                        ' One row per WLAN-to-VLAN mapping, so a group with no mappings adds
                        ' nothing to the grid.
                        For Each wlanvlan In FG.WlanVlans
                            gridInfo.Rows.Add(controllers(index).Name, FG.name, wlanvlan.wlanID, wlanvlan.vlanID)
                        Next
                    Next
                End If
            End If
        Else
            For Each c As controller In controllers
                If c.Name <> "" Then
                    If c.FlexGroups.Count > 0 Then
                        For Each FG As FlexGroup In c.FlexGroups

                            For Each wlanvlan In FG.WlanVlans

                                gridInfo.Rows.Add(c.Name, FG.name, wlanvlan.wlanID, wlanvlan.vlanID)
                            Next
                        Next
                    End If
                End If
            Next
        End If
        gridInfo.AutoResizeRows()
        ShowInfoTab1(gridInfo)


    End Sub
    ''' <summary>
    ''' Lists the policy ACL names attached to each flex group in three columns.
    ''' </summary>
    Public Sub ShowFlexgroupsPolicy(ByVal index As Integer)

        ClearInfoGrid()
        gridInfo.ColumnHeadersVisible = True
        lblInfo.Text = "Flex Group Policies"
        For i = 1 To 3
            gridInfo.Columns.Add("colgridInfodata" & i, "")
        Next
        gridInfo.Columns.Item(0).HeaderText = "Controller"
        gridInfo.Columns.Item(1).HeaderText = "Group Name"
        gridInfo.Columns.Item(2).HeaderText = "Policy ACL"

        If index > 0 Then
            If controllers(index).Name <> "" Then
                If controllers(index).FlexGroups.Count > 0 Then
                    For Each FG As FlexGroup In controllers(index).FlexGroups
                        For Each policy In FG.PolicyACLs
                            ' Only the ACL name is shown, next to its controller and group.
                            gridInfo.Rows.Add(controllers(index).Name, FG.name, policy.acl)
                        Next
                    Next
                End If
            End If
        Else
            For Each c As controller In controllers
                If c.Name <> "" Then
                    If c.FlexGroups.Count > 0 Then
                        For Each FG As FlexGroup In c.FlexGroups

                            For Each policy In FG.PolicyACLs
                                gridInfo.Rows.Add(c.Name, FG.name, policy.acl)
                            Next
                        Next
                    End If
                End If
            Next
        End If
        gridInfo.AutoResizeRows()
        ShowInfoTab1(gridInfo)


    End Sub
    ''' <summary>
    ''' Lists per-AP VLAN ACLs. Unlike the group methods, it lists every AP in both branches and
    ''' uses index only to pick the AP whose rows get highlighted.
    ''' </summary>
    Public Sub ShowFlexAPVlanACL(ByVal index As Integer)

        ' Wait and StopWait bracket the whole build, since this method can loop over every AP.
        Wait()
        ClearInfoGrid()
        gridInfo.ColumnHeadersVisible = True

        lblInfo.Text = "Flex AP VLAN ACLs"
        For i = 1 To 5
            gridInfo.Columns.Add("colgridInfodata" & i, "")
        Next
        gridInfo.Columns.Item(0).HeaderText = "Controller"
        gridInfo.Columns.Item(1).HeaderText = "AP Name"
        gridInfo.Columns.Item(2).HeaderText = "VLAN ID"
        gridInfo.Columns.Item(3).HeaderText = "Ingress ACL"
        gridInfo.Columns.Item(4).HeaderText = "Egress ACL"
        ' Index 0 lists every AP's entries without selecting any row.
        If index = 0 Then
            For Each c In aps
                For Each vlanacl In c.FlexVlanACLs
                    ' An AP's controllerID indexes controllers to find the controller name shown
                    ' in column 0.
                    gridInfo.Rows.Add(controllers(c.controllerID).Name, c.name, vlanacl.vlanID, vlanacl.IngressACL, vlanacl.EgressACL)
                Next
            Next
        Else
            ' The grid still lists every AP, so the highlighted rows appear in context among the
            ' other APs.
            For Each c In aps
                If c.FlexVlanACLs.Count > 0 Then
                    For Each vlanacl In c.FlexVlanACLs
                        gridInfo.Rows.Add(controllers(c.controllerID).Name, c.name, vlanacl.vlanID, vlanacl.IngressACL, vlanacl.EgressACL)
                        ' Matching is by name, so every row of an AP whose name equals
                        ' aps(index).name is highlighted, not only rows for that exact entry.
                        If c.name = aps(index).name Then
                            ' Rows.Count - 1 is the row just added. With several matches, each one
                            ' scrolls again, so the last matching row becomes the first visible
                            ' one.
                            gridInfo.FirstDisplayedScrollingRowIndex = gridInfo.Rows.Count - 1
                            gridInfo.Rows.Item(gridInfo.Rows.Count - 1).Selected = True
                        End If
                    Next
                End If
            Next

        End If
        ' When no AP has VLAN ACLs, a single message row is added so the tab is not empty. Its one
        ' value lands in the Controller column.
        If gridInfo.RowCount = 0 Then
            gridInfo.Rows.Add("No AP specific  ACL defined - Chcek Flex Groups")
        End If
        gridInfo.AutoResizeRows()
        ShowInfoTab1(gridInfo)
        ' Ends the wait state only after the grid has been handed to the info tab.
        StopWait()

    End Sub
End Class
