' Fills the form's shared info grid with Flex AP reports: a summary of Flex-mode APs, plus
' per-WLAN central DHCP, policy ACL, web ACL, split ACL and WLAN-VLAN listings drawn from the aps
' collection. Every report runs in the same order: Wait, ClearInfoGrid, add numbered columns and
' set their headers, add rows, AutoResizeRows, show gridInfo through ShowInfoTab1, then StopWait.
' The Controller column is found by using each AP's controllerID as an index into controllers.
' Five of the six reports take an AP index, where a positive value limits the report to that AP or
' highlights it, and 0 lists every AP without targeting one.
#Region "Imports"

Imports System.Text.RegularExpressions
Imports System.Drawing.Drawing2D
Imports System.Runtime.CompilerServices
Imports System.Net.Mail

#End Region

Partial Public Class main
    Inherits Form

#Region "Flex Report"

    ''' <summary>
    ''' Lists the central DHCP, DNS override and NAT-PAT settings for each WLAN. A positive index
    ''' shows only that AP's entries. Any other value lists all APs and selects the rows whose AP
    ''' name equals aps(index).name.
    ''' </summary>
    Public Sub ShowFlexAPCentralDHCP(ByVal index As Integer)
        Wait()
        ClearInfoGrid()
        gridInfo.ColumnHeadersVisible = True
        lblInfo.Text = "Flex AP Central DHCP"

        '#####################
        Dim i As Integer
        ' Columns are created with empty headers so they can be named by position 0 to 6 below.
        ' Each Rows.Add call passes exactly seven values to match.
        For i = 1 To 7
            gridInfo.Columns.Add("colgridInfodata" & CStr(i), "")
        Next

        ' Single selection means each row later marked Selected replaces the previous one. When an
        ' AP owns several rows, the last one added stays selected.
        gridInfo.MultiSelect = False

        gridInfo.SelectionMode = DataGridViewSelectionMode.FullRowSelect

        gridInfo.Columns(0).HeaderText = "Controller"
        gridInfo.Columns(1).HeaderText = "AP Name"
        gridInfo.Columns(2).HeaderText = "WLAN ID"
        gridInfo.Columns(3).HeaderText = "Central-DHCP"
        gridInfo.Columns(4).HeaderText = "DNS-Override"
        gridInfo.Columns(5).HeaderText = "NAT-PAT"
        gridInfo.Columns(6).HeaderText = "Type"

        ' In the single-AP branch nothing is selected or scrolled, so the grid opens at its first
        ' row.
        If index > 0 Then
            If aps(index).FlexWlanCentralDHCPs.Count > 0 Then
                For Each flexwlancentralippddhcp In aps(index).FlexWlanCentralDHCPs
                    gridInfo.Rows.Add(controllers(aps(index).controllerID).Name, aps(index).name, flexwlancentralippddhcp.wlanID, flexwlancentralippddhcp.CentralDHCP, flexwlancentralippddhcp.DNSOverride, flexwlancentralippddhcp.NatPat, flexwlancentralippddhcp.type)
                Next
            End If
        Else
            For Each ap In aps
                If ap.FlexWlanCentralDHCPs.Count > 0 Then
                    For Each flexwlancentralippddhcp In ap.FlexWlanCentralDHCPs
                        gridInfo.Rows.Add(controllers(ap.controllerID).Name, ap.name, flexwlancentralippddhcp.wlanID, flexwlancentralippddhcp.CentralDHCP, flexwlancentralippddhcp.DNSOverride, flexwlancentralippddhcp.NatPat, flexwlancentralippddhcp.type)
                        ' The match is by AP name, not by index, so any other AP with the same
                        ' name is highlighted as well.
                        If ap.name = aps(index).name Then
                            gridInfo.FirstDisplayedScrollingRowIndex = gridInfo.Rows.Count - 1
                            gridInfo.Rows(gridInfo.Rows.Count - 1).Selected = True
                        End If
                    Next
                End If
            Next
        End If

        ' Rows are resized only after all rows are in, so heights fit the final cell contents.
        gridInfo.AutoResizeRows()

        ShowInfoTab1(gridInfo)

        StopWait()

    End Sub

    ''' <summary>
    ''' Lists AP-level policy ACLs. Both branches list every AP and differ only in which rows get
    ''' selected. An index of 0 selects each row in turn, and any other index selects only the rows
    ''' whose AP name matches aps(index).name.
    ''' </summary>
    Public Sub ShowFlexAPPolicyACLs(ByVal index As Integer)
        Wait()
        ClearInfoGrid()
        gridInfo.ColumnHeadersVisible = True
        lblInfo.Text = "Flex AP Policy ACLs"

        '################### 
        Dim i As Integer
        For i = 1 To 3
            gridInfo.Columns.Add("colgridInfodata" & CStr(i), "")
        Next

        gridInfo.MultiSelect = False

        gridInfo.SelectionMode = DataGridViewSelectionMode.FullRowSelect

        gridInfo.Columns(0).HeaderText = "Controller"
        gridInfo.Columns(1).HeaderText = "AP Name"
        gridInfo.Columns(2).HeaderText = "ACL"

        If index = 0 Then
            For Each ap In aps
                If ap.FlexWLanPolicyACL.Count > 0 Then
                    For Each FlexPolicyACL In ap.FlexWLanPolicyACL
                        gridInfo.Rows.Add(controllers(ap.controllerID).Name, ap.name, FlexPolicyACL.acl)
                        ' Scrolling and selecting each new row leaves the grid at the last row.
                        ' For example, three ACL rows end with row 2 visible and selected.
                        gridInfo.FirstDisplayedScrollingRowIndex = gridInfo.Rows.Count - 1
                        gridInfo.Rows(gridInfo.Rows.Count - 1).Selected = True
                    Next
                End If
            Next
        Else
            For Each ap In aps
                If ap.FlexWLanPolicyACL.Count > 0 Then
                    For Each FlexPolicyACL In ap.FlexWLanPolicyACL
                        gridInfo.Rows.Add(controllers(ap.controllerID).Name, ap.name, FlexPolicyACL.acl)
                        If ap.name = aps(index).name Then
                            gridInfo.FirstDisplayedScrollingRowIndex = gridInfo.Rows.Count - 1
                            gridInfo.Rows(gridInfo.Rows.Count - 1).Selected = True
                        End If
                    Next
                End If
            Next
        End If

        ' When no AP has a policy ACL, one explanatory row is added. Rows.Add with a single value
        ' fills only the Controller column.
        If Me.gridInfo.RowCount = 0 Then
            gridInfo.Rows.Add("No AP specific Policy ACL defined - Chcek Flex Groups")
        End If

        gridInfo.AutoResizeRows()

        ShowInfoTab1(gridInfo)

        StopWait()

    End Sub

    ''' <summary>
    ''' Lists per-WLAN web ACLs with their SSID. An index of 0 lists every AP with nothing selected.
    ''' Any other index also lists every AP but selects and scrolls to the rows whose AP name
    ''' matches aps(index).name.
    ''' </summary>
    Public Sub ShowFlexAPWebAuthACLs(ByVal index As Integer)
        Wait()
        ClearInfoGrid()
        gridInfo.ColumnHeadersVisible = True
        lblInfo.Text = "Flex AP Web ACLs"

        '################### 
        Dim i As Integer
        For i = 1 To 5
            gridInfo.Columns.Add("colgridInfodata" & CStr(i), "")
        Next

        gridInfo.MultiSelect = False

        gridInfo.SelectionMode = DataGridViewSelectionMode.FullRowSelect

        gridInfo.Columns(0).HeaderText = "Controller"
        gridInfo.Columns(1).HeaderText = "AP Name"
        gridInfo.Columns(2).HeaderText = "WLAN ID"
        gridInfo.Columns(3).HeaderText = "ACL"
        gridInfo.Columns(4).HeaderText = "SSID"

        If index = 0 Then
            For Each ap In aps
                ' For Each over an empty FlexWebACLs adds no rows, so no Count check is needed
                ' here.
                For Each flexwebacl In ap.FlexWebACLs
                    gridInfo.Rows.Add(controllers(ap.controllerID).Name, ap.name, flexwebacl.wlanID, flexwebacl.acl, flexwebacl.ssid)
                Next
            Next
        Else
            For Each ap In aps
                If ap.FlexWebACLs.Count > 0 Then
                    For Each flexwebacl In ap.FlexWebACLs
                        gridInfo.Rows.Add(controllers(ap.controllerID).Name, ap.name, flexwebacl.wlanID, flexwebacl.acl, flexwebacl.ssid)
                        If ap.name = aps(index).name Then
                            gridInfo.FirstDisplayedScrollingRowIndex = gridInfo.Rows.Count - 1
                            gridInfo.Rows(gridInfo.Rows.Count - 1).Selected = True
                        End If
                    Next
                End If
            Next
        End If

        ' A single-cell message row stands in for an empty report so the grid is never blank.
        If Me.gridInfo.RowCount = 0 Then
            gridInfo.Rows.Add("No AP specific Web ACL defined - Chcek Flex Groups")
        End If

        gridInfo.AutoResizeRows()

        ShowInfoTab1(gridInfo)

        StopWait()

    End Sub

    ''' <summary>
    ''' Lists per-WLAN local split ACLs with their type. A positive index shows only that AP. Any
    ''' other value lists all APs and highlights rows matching aps(index).name. This report has no
    ''' placeholder, so an empty result shows an empty grid.
    ''' </summary>
    Public Sub ShowFlexAPSplitACL(ByVal index As Integer)
        Wait()
        ClearInfoGrid()
        gridInfo.ColumnHeadersVisible = True
        lblInfo.Text = "Flex Split ACLs"

        '#################
        Dim i As Integer
        For i = 1 To 5
            gridInfo.Columns.Add("colgridInfodata" & CStr(i), "")
        Next

        gridInfo.MultiSelect = False

        gridInfo.SelectionMode = DataGridViewSelectionMode.FullRowSelect

        gridInfo.Columns(0).HeaderText = "Controller"
        gridInfo.Columns(1).HeaderText = "AP Name"
        gridInfo.Columns(2).HeaderText = "WLAN ID"
        gridInfo.Columns(3).HeaderText = "ACL"
        gridInfo.Columns(4).HeaderText = "Type"

        If index > 0 Then
            If aps(index).FlexLocalSplitACLs.Count > 0 Then
                For Each flexsplitacl In aps(index).FlexLocalSplitACLs
                    gridInfo.Rows.Add(controllers(aps(index).controllerID).Name, aps(index).name, flexsplitacl.wlanID, flexsplitacl.acl, flexsplitacl.type)
                Next
            End If
        Else
            For Each ap In aps
                If ap.FlexLocalSplitACLs.Count > 0 Then
                    For Each flexsplitacl In ap.FlexLocalSplitACLs
                        gridInfo.Rows.Add(controllers(ap.controllerID).Name, ap.name, flexsplitacl.wlanID, flexsplitacl.acl, flexsplitacl.type)
                        If ap.name = aps(index).name Then
                            gridInfo.FirstDisplayedScrollingRowIndex = gridInfo.Rows.Count - 1
                            gridInfo.Rows(gridInfo.Rows.Count - 1).Selected = True
                        End If
                    Next
                End If
            Next
        End If

        gridInfo.AutoResizeRows()

        ShowInfoTab1(gridInfo)

        StopWait()

    End Sub

    ''' <summary>
    ''' Gives one row per Flex AP with its group, VLAN settings, static RADIUS servers and the sizes
    ''' of its five Flex collections. No AP is highlighted.
    ''' </summary>
    Public Sub ShowFlexSummary()
        Wait()
        ClearInfoGrid()
        gridInfo.ColumnHeadersVisible = True
        lblInfo.Text = "Flex Summary"

        '##################
        Dim i As Integer
        For i = 1 To 12
            gridInfo.Columns.Add("colgridInfodata" & CStr(i), "")
        Next

        gridInfo.MultiSelect = False

        gridInfo.SelectionMode = DataGridViewSelectionMode.FullRowSelect

        gridInfo.Columns(0).HeaderText = "Controller"
        gridInfo.Columns(1).HeaderText = "AP Name"
        gridInfo.Columns(2).HeaderText = "Flex Group"
        gridInfo.Columns(3).HeaderText = "Flex VLAN Support"
        gridInfo.Columns(4).HeaderText = "Native Vlan ID"
        gridInfo.Columns(5).HeaderText = "Primary Radius Server"
        gridInfo.Columns(6).HeaderText = "Secondary  Radius Server"
        gridInfo.Columns(7).HeaderText = "VLAN Mapping Count"
        gridInfo.Columns(8).HeaderText = "VLAN ACL Count"
        gridInfo.Columns(9).HeaderText = "Web ACL Count"
        gridInfo.Columns(10).HeaderText = "Central DHCP Count"
        gridInfo.Columns(11).HeaderText = "WLAN Plolicy ACL Count"

        For Each ap In aps
            ' APs for which isFlex returns False are left out entirely, even if their Flex
            ' collections hold entries.
            If ap.isFlex() Then
                ' IIf evaluates both branches, which is harmless here because both are string
                ' literals. The last five cells are plain Count values. For example, an AP with 2
                ' WLAN-VLAN mappings and no web ACLs shows 2 in column 7 and 0 in column 9.
                gridInfo.Rows.Add(controllers(ap.controllerID).Name, ap.name, ap.FlexGroup, IIf(ap.FlexVlan, "Enabled", "Disabled"), ap.NativeVlan, ap.StaticRadiusPrimary, ap.StaticRadiusSecondary, ap.FlexWLanVlan.Count, ap.FlexVlanACLs.Count, ap.FlexWebACLs.Count, ap.FlexWlanCentralDHCPs.Count, ap.FlexWLanPolicyACL.Count)
            End If
        Next

        gridInfo.AutoResizeRows()

        ShowInfoTab1(gridInfo)

        StopWait()

    End Sub

    ''' <summary>
    ''' Lists each WLAN's VLAN mapping and its inheritance value. A positive index shows only that
    ''' AP. Any other value lists all APs and highlights rows matching aps(index).name.
    ''' </summary>
    Public Sub ShowFlexAPWLANVlans(ByVal index As Integer)
        Wait()
        ClearInfoGrid()
        gridInfo.ColumnHeadersVisible = True
        lblInfo.Text = "Flex AP WLAN-VLAN Mappings"

        '####################
        Dim i As Integer
        For i = 1 To 5
            gridInfo.Columns.Add("colgridInfodata" & CStr(i), "")
        Next

        gridInfo.MultiSelect = False

        gridInfo.SelectionMode = DataGridViewSelectionMode.FullRowSelect

        gridInfo.Columns(0).HeaderText = "Controller"
        gridInfo.Columns(1).HeaderText = "AP Name"
        gridInfo.Columns(2).HeaderText = "WLAN ID"
        gridInfo.Columns(3).HeaderText = "VLAN ID"
        gridInfo.Columns(4).HeaderText = "Inheritance"

        If index > 0 Then
            If aps(index).FlexWLanVlan.Count > 0 Then
                For Each flexwlanvlan In aps(index).FlexWLanVlan
                    ' A vlanID of 0 is shown as "Native", and any other value is shown as-is. For
                    ' example, 0 becomes "Native" and 20 stays 20. IIf returns Object, so the cell
                    ' holds either a string or the original number.
                    gridInfo.Rows.Add(controllers(aps(index).controllerID).Name, aps(index).name, flexwlanvlan.wlanID, IIf(flexwlanvlan.vlanID = 0, "Native", flexwlanvlan.vlanID), flexwlanvlan.inheritance)
                Next
            End If
        Else
            For Each ap In aps
                If ap.FlexWLanVlan.Count > 0 Then
                    For Each flexwlanvlan In ap.FlexWLanVlan
                        ' This line mirrors the single-AP row above, so the two outputs stay
                        ' identical whichever branch produced them.
                        gridInfo.Rows.Add(controllers(ap.controllerID).Name, ap.name, flexwlanvlan.wlanID, IIf(flexwlanvlan.vlanID = 0, "Native", flexwlanvlan.vlanID), flexwlanvlan.inheritance)
                        If ap.name = aps(index).name Then
                            gridInfo.FirstDisplayedScrollingRowIndex = gridInfo.Rows.Count - 1
                            gridInfo.Rows(gridInfo.Rows.Count - 1).Selected = True
                        End If
                    Next
                End If
            Next
        End If

        gridInfo.AutoResizeRows()

        ShowInfoTab1(gridInfo)

        StopWait()

    End Sub

#End Region

End Class
