' Turns the current selection in the controller tree into an RF health or RF stats table.
' TreeSelectedViewRF reads the selected node's full path, takes a band index from the path text
' and uses the path segments to choose a display routine. The Show routines all write to the
' shared gridInfo grid and lblInfo label. Each one calls ClearInfoGrid, adds its columns, sets the
' title and headers, fills one row per group from MDIMain.CurrentConfigSet and ends with
' ShowInfoTab1, so these steps must run in that order.
Imports System.Math
Imports System.Text.RegularExpressions
Imports System.IO
Imports Microsoft.VisualBasic
Imports System.Collections.ObjectModel


Partial Public Class main
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Dispatches on the selected tree node in three branches: nodes under "Individual WLC View",
    ''' nodes under "Site Summary", and everything else, which goes to TreeRFViewSingleWLC. The
    ''' local wlcindex holds the band index taken from the path, and it is passed wherever a callee
    ''' expects a band.
    ''' </summary>
    Public Sub TreeSelectedViewRF()
        Dim wlcindex As Integer
        Dim delimiters As String() = New String() {"\"}
        ' "2.4" is tested first, so a path containing both strings counts as 2.4 GHz. "5 " with
        ' its trailing space matches text such as "Band 5 GHz", so "RF Health\Site Summary\Band 5
        ' GHz" gives 1. A path with neither string gives -1, which is passed on to the callees
        ' unchanged.
        If InStr(tvController.SelectedNode.FullPath, "2.4") > 0 Then
            wlcindex = 0
        ElseIf InStr(tvController.SelectedNode.FullPath, "5 ") > 0 Then
            wlcindex = 1
        Else
            wlcindex = -1
        End If
        ' Splits on backslash, which is the TreeView's default path separator, so path(0) is the
        ' root node's text (for example "RF Health" or "AP Groups - SNR %") and deeper indexes
        ' follow the tree levels. RemoveEmptyEntries stops empty segments from shifting those
        ' indexes.
        Dim path = tvController.SelectedNode.FullPath.Split(delimiters, StringSplitOptions.RemoveEmptyEntries)
        If InStr(tvController.SelectedNode.FullPath, "Individual WLC View") <> 0 Then
            Dim selectednodetext = tvController.SelectedNode.Text
            Select Case selectednodetext
                Case "Individual WLC View"
                    ' The "Individual WLC View" node itself shows a per-band overview, and which
                    ' one depends on the root. Any root other than "RF Health" or "RF Stats" shows
                    ' nothing.
                    Select Case path(0)
                        Case "RF Health"
                            ShowRFHealthWLCs(tvController.SelectedNode.Tag, wlcindex)
                        Case "RF Stats"
                            ShowControllerRFAll(wlcindex)
                    End Select
                Case Else
                    Dim ParentNode As System.Windows.Forms.TreeNode
                    Dim ChildNode As System.Windows.Forms.TreeNode
                    ' Climbs from the selection to the node directly under "Individual WLC View",
                    ' whose Tag identifies the controller. If the selection is already that node,
                    ' the loop does not run and ChildNode stays the selection. This needs an
                    ' ancestor whose text is exactly "Individual WLC View"; without one,
                    ' ParentNode becomes Nothing and the loop throws.
                    ParentNode = tvController.SelectedNode.Parent
                    ChildNode = tvController.SelectedNode
                    Do Until ParentNode.Text = "Individual WLC View"
                        ChildNode = ParentNode
                        ParentNode = ParentNode.Parent
                    Loop
                    TreeRFViewSingleWLC(ChildNode.Tag, path, wlcindex)
            End Select
        ElseIf InStr(tvController.SelectedNode.FullPath, "Site Summary") <> 0 Then
            Dim selectednodetext = tvController.SelectedNode.Text
            Select Case selectednodetext
                Case "RF Health"
                    ' The RF Health and RF Stats nodes under Site Summary carry no band segment in
                    ' the text matched here, so the band comes from wlcindex as set above.
                    ShowRFHealthWLCsSummary(wlcindex)
                Case "RF Stats"
                    ShowRFStatsController(tvController.SelectedNode.Tag, wlcindex)
                ' The same band node text appears under both roots, so the parent's text decides
                ' between the health view and the stats view.
                Case "Band 2.4 GHz"
                    Select Case tvController.SelectedNode.Parent.Text
                        Case "RF Health"
                            ShowRFHealthWLCs(tvController.SelectedNode.Tag, wlcindex)
                        Case "RF Stats"
                            ShowRFSTatsSummary(wlcindex)
                    End Select
                Case "Band 5 GHz"
                    Select Case tvController.SelectedNode.Parent.Text
                        Case "RF Health"
                            ShowRFHealthWLCs(tvController.SelectedNode.Tag, wlcindex)
                        Case "RF Stats"
                            ShowRFSTatsSummary(wlcindex)
                    End Select
                Case "Neighbor List"
                    HideInfo()
                Case "AP Groups"
                    ' Five or more segments means the AP Groups node sits below a controller-level
                    ' node. The Tag of its parent is then passed as the controller index, and the
                    ' length test keeps the read of path(4) in range. For a shorter path, only the
                    ' RF Health root gives a site-wide group summary.
                    If path.Length >= 5 Then
                        If path(4) = "Neighbor List" Then
                            HideInfo()
                        Else
                            ' The root text picks the metric. The two trailing numbers passed to
                            ' ShowGroupsClientDistribution encode it: the first is 0 for SNR
                            ' count, 1 for SNR %, 2 for RSSI count and 3 for RSSI %, and the
                            ' second is 0 for AP groups and 1 for Flex groups.
                            Select Case path(0)
                                Case "RF Health"
                                    ShowRFHealthPGroups(tvController.SelectedNode.Parent.Tag, wlcindex)
                                Case "RF Stats"
                                    ShowRFStatsAPGroups(tvController.SelectedNode.Parent.Tag, wlcindex)
                                Case "Neighbor List"
                                    ShowNearbyNeighborgsAPGroup(tvController.SelectedNode.Parent.Tag, tvController.SelectedNode.Tag, wlcindex)
                                Case "AP Groups - SNR %"
                                    ShowGroupsClientDistribution(tvController.SelectedNode.Parent.Tag, tvController.SelectedNode.Tag, wlcindex, 1, 0)
                                Case "AP Groups - SNR Count"
                                    ShowGroupsClientDistribution(tvController.SelectedNode.Parent.Tag, tvController.SelectedNode.Tag, wlcindex, 0, 0)
                                Case "AP Groups - RSSI Count"
                                    ShowGroupsClientDistribution(tvController.SelectedNode.Parent.Tag, tvController.SelectedNode.Tag, wlcindex, 2, 0)
                                Case "AP Groups - RSSI %"
                                    ShowGroupsClientDistribution(tvController.SelectedNode.Parent.Tag, tvController.SelectedNode.Tag, wlcindex, 3, 0)
                                Case "Flex Groups - SNR %"
                                    ShowGroupsClientDistribution(tvController.SelectedNode.Parent.Tag, tvController.SelectedNode.Tag, wlcindex, 1, 1)
                                Case "Flex Groups - SNR Count"
                                    ShowGroupsClientDistribution(tvController.SelectedNode.Parent.Tag, tvController.SelectedNode.Tag, wlcindex, 0, 1)
                                Case "Flex Groups - RSSI Count"
                                    ShowGroupsClientDistribution(tvController.SelectedNode.Parent.Tag, tvController.SelectedNode.Tag, wlcindex, 2, 1)
                                Case "Flex Groups - RSSI %"
                                    ShowGroupsClientDistribution(tvController.SelectedNode.Parent.Tag, tvController.SelectedNode.Tag, wlcindex, 3, 1)
                            End Select
                        End If

                    Else
                        Select Case path(0)
                            Case "RF Health"
                                ShowRFSiteSummaryAPGroups(wlcindex)
                        End Select
                    End If
                Case "Flex Groups"
                    ' Unlike AP Groups, the root is checked before path(4). A "Neighbor List" root
                    ' always shows the flex neighbor view, and path(4) only matters for roots not
                    ' listed here.
                    If path.Length >= 5 Then
                        Select Case path(0)
                            Case "RF Health"
                                ShowRFHealthFlexGroups(tvController.SelectedNode.Parent.Tag, wlcindex)
                            Case "RF Stats"
                                ShowRFStatsFlexGroups(tvController.SelectedNode.Parent.Tag, wlcindex)
                            Case "Neighbor List"
                                ShowNearbyNeighborgsFlex(tvController.SelectedNode.Parent.Tag, tvController.SelectedNode.Tag, wlcindex)
                            Case Else
                                If path(4) = "Neighbor List" Then
                                    HideInfo()
                                End If
                        End Select
                    Else
                        Select Case path(0)
                            Case "RF Health"
                                ShowRFSiteSummaryFlexGroups(wlcindex)
                        End Select
                    End If
                Case "All APs"
                    ' At this depth, a fourth segment of "All APs" shows RF health for all APs
                    ' whatever the root. Otherwise the root picks health, stats or neighbors.
                    If path.Length >= 5 Then
                        If path(4) = "Neighbor List" Then
                            ShowNearbyNeighborgsAll(tvController.SelectedNode.Parent.Tag, wlcindex)
                        Else
                            If path(3) = "All APs" Then
                                ShowRFHealthAllAps(tvController.SelectedNode.Parent.Tag, wlcindex)
                            Else
                                Select Case path(0)
                                    Case "RF Health"
                                        ShowRFHealthAllAps(tvController.SelectedNode.Parent.Tag, wlcindex)
                                    Case "RF Stats"
                                        ShowRFStatsAllAPs(tvController.SelectedNode.Parent.Tag, wlcindex)
                                    Case "Neighbor List"
                                        ShowNearbyNeighborgsAll(tvController.SelectedNode.Parent.Tag, wlcindex)
                                End Select
                            End If

                        End If
                    Else
                        Select Case path(0)
                            Case "RF Health"
                                ShowRFHealthSiteSummaryAllAps(wlcindex)
                        End Select
                    End If
                ' Covers leaf nodes under a group folder, such as one named group. The parent's
                ' Tag is the controller index and the node's own Tag identifies the group. This
                ' path reads path(4) without checking its length, so it relies on such nodes
                ' sitting at least five levels deep.
                Case Else
                    Select Case tvController.SelectedNode.Parent.Text
                        Case "AP Groups"
                            If path(4) = "Neighbor List" Then
                                ShowNearbyNeighborgsAPGroup(tvController.SelectedNode.Parent.Tag, tvController.SelectedNode.Tag, wlcindex)
                            Else
                                Select Case path(0)
                                    Case "RF Health"
                                        ShowRFHealthSiteSummaryAPgroupsDetail(tvController.SelectedNode.Tag, wlcindex, tvController.SelectedNode.Parent.Tag)
                                    Case "RF Stats"
                                        ShowRFStatsAPGroupsDetail(tvController.SelectedNode.Parent.Tag, tvController.SelectedNode.Tag, wlcindex)
                                End Select
                            End If
                        Case "Flex Groups"
                            If path(4) = "Neighbor List" Then
                                ShowNearbyNeighborgsFlex(tvController.SelectedNode.Parent.Tag, tvController.SelectedNode.Tag, wlcindex)
                            Else
                                Select Case path(0)
                                    Case "RF Health"
                                        If path(2) = "Individual WLC View" Then
                                            ShowRFHealthFlexGroupsDetail(tvController.SelectedNode.Parent.Tag, tvController.SelectedNode.Tag, wlcindex)
                                        Else
                                            ShowRFHealthSiteSummaryFlexgroupsDetail(tvController.SelectedNode.Tag, wlcindex)
                                        End If
                                    Case "RF Stats"
                                        ShowRFStatsFlexGroupsDetail(tvController.SelectedNode.Parent.Tag, tvController.SelectedNode.Tag, wlcindex)
                                End Select
                            End If
                    End Select

                End Select
        Else
            ' Selections outside both views go to the single-controller handler, with 1 as its
            ' first argument in place of a node Tag.
            TreeRFViewSingleWLC(1, path, wlcindex)
        End If
    End Sub

    ''' <summary>
    ''' Builds the RF health table of one controller's AP groups for one band. TreeSelectedViewRF
    ''' supplies the controller index from a parent node's Tag and the band from the path.
    ''' </summary>
    Public Sub ShowRFHealthPGroups(wlcindex As Integer, bandindex As Integer)
        Dim controller As controller
        Dim i As Integer

        ' wlcindex indexes controllers directly, so it must be a valid index into that collection.
        controller = MDIMain.CurrentConfigSet.controllers(wlcindex)
        ClearInfoGrid()
        ' The columns are appended after ClearInfoGrid, and the header assignments below use
        ' indexes 0 to 5, so they assume these six are the grid's only columns.
        For i = 1 To 6
            gridInfo.Columns.Add("colgridInfodata" & i, "")
        Next
        If bandindex = 0 Then
            lblInfo.Text = "RF Health AP Groups - 2.4 GHz Band"
        Else
            lblInfo.Text = "RF Health AP Groups - 5 GHz Band"
        End If

        gridInfo.ColumnHeadersVisible = True
        gridInfo.Columns(0).HeaderText = "Group  Name"
        ' Header text contains vbCrLf so that each header shows on two lines.
        gridInfo.Columns(1).HeaderText = "Health " & vbCrLf & "Summary"
        gridInfo.Columns(2).HeaderText = "APs Low " & vbCrLf & "Health"
        gridInfo.Columns(3).HeaderText = "APs Medium " & vbCrLf & "Health"
        gridInfo.Columns(4).HeaderText = "APs High " & vbCrLf & "Health"
        gridInfo.Columns(5).HeaderText = "Health " & vbCrLf & "Average"


        For Each group As APGroup In controller.ApGroupsList
            ' Groups with no APs are skipped, so the table can have fewer rows than ApGroupsList
            ' has entries.
            If group.Aps.Count > 0 Then
                ' Column 1 gets an empty string in the row. RFHealthPutColorSummary is called
                ' straight after Rows.Add with the same low, medium and high counts, so it runs
                ' when the new row is the last one in the grid.
                gridInfo.Rows.Add(group.Name, "", group.band(bandindex).APLowCount, group.band(bandindex).APMediumCount, group.band(bandindex).APHighCount, group.band(bandindex).HealthOveralAverage)
                RFHealthPutColorSummary(group.band(bandindex).APLowCount, group.band(bandindex).APMediumCount, group.band(bandindex).APHighCount, 1)
            End If
        Next

        ShowInfoTab1(gridInfo)
    End Sub
    ''' <summary>
    ''' Site-wide version of the AP group health table. It draws on the config set's merged APGroups
    ''' rather than on a single controller.
    ''' </summary>
    Public Sub ShowRFSiteSummaryAPGroups(band As Integer)

        ClearInfoGrid()
        For i = 1 To 6
            gridInfo.Columns.Add("colgridInfodata" & i, "")
        Next
        If band = 0 Then
            lblInfo.Text = "RF Health AP Groups - 2.4 GHz Band"
        Else
            lblInfo.Text = "RF Health AP Groups - 5 GHz Band"
        End If


        gridInfo.ColumnHeadersVisible = True
        gridInfo.Columns(0).HeaderText = "Group  Name"
        gridInfo.Columns(1).HeaderText = "Health " & vbCrLf & "Summary"
        gridInfo.Columns(2).HeaderText = "APs Low " & vbCrLf & "Health"
        gridInfo.Columns(3).HeaderText = "APs Medium " & vbCrLf & "Health"
        gridInfo.Columns(4).HeaderText = "APs High " & vbCrLf & "Health"
        gridInfo.Columns(5).HeaderText = "Health " & vbCrLf & "Average"


        For Each apgroup As APGroup In MDIMain.CurrentConfigSet.APGroups
            If apgroup.Aps.Count > 0 Then
                gridInfo.Rows.Add(apgroup.Name, "", apgroup.band(band).APLowCount, apgroup.band(band).APMediumCount, apgroup.band(band).APHighCount, apgroup.band(band).HealthOveralAverage)
                RFHealthPutColorSummary(apgroup.band(band).APLowCount, apgroup.band(band).APMediumCount, apgroup.band(band).APHighCount, 1)
            End If
        Next
        ' Adds the AP groups of the first entry in ngcontrollers after the site groups, and only
        ' that entry. The Count check keeps the (0) index from throwing when the list is empty.
        If MDIMain.CurrentConfigSet.ngcontrollers.Count > 0 Then
            For Each apgroup As APGroup In MDIMain.CurrentConfigSet.ngcontrollers(0).ApGroupsList
                If apgroup.Aps.Count > 0 Then
                    gridInfo.Rows.Add(apgroup.Name, "", apgroup.band(band).APLowCount, apgroup.band(band).APMediumCount, apgroup.band(band).APHighCount, apgroup.band(band).HealthOveralAverage)
                    RFHealthPutColorSummary(apgroup.band(band).APLowCount, apgroup.band(band).APMediumCount, apgroup.band(band).APHighCount, 1)
                End If
            Next

        End If

        ShowInfoTab1(gridInfo)
    End Sub
    ''' <summary>
    ''' Site-wide flex group health table that gathers the FlexGroups of every controller into one
    ''' grid. Groups with no joined APs are left out, which here is tested with JoinedAPs rather
    ''' than Aps.Count.
    ''' </summary>
    Public Sub ShowRFSiteSummaryFlexGroups(band As Integer)
        Dim i As Integer
        Dim count As Integer
        Dim wlc As controller
        ClearInfoGrid()
        For i = 1 To 6
            gridInfo.Columns.Add("colgridInfodata" & i, "")
        Next
        If band = 0 Then
            lblInfo.Text = "RF Health Flex Groups - 2.4 GHz Band"
        Else
            lblInfo.Text = "RF Health Flex Groups - 5 GHz Band"
        End If


        gridInfo.ColumnHeadersVisible = True
        gridInfo.Columns(0).HeaderText = "Group  Name"
        gridInfo.Columns(1).HeaderText = "Health " & vbCrLf & "Summary"
        gridInfo.Columns(2).HeaderText = "APs Low " & vbCrLf & "Health"
        gridInfo.Columns(3).HeaderText = "APs Medium " & vbCrLf & "Health"
        gridInfo.Columns(4).HeaderText = "APs High " & vbCrLf & "Health"
        gridInfo.Columns(5).HeaderText = "Health " & vbCrLf & "Average"
        ' The loop reads controllers(1) through controllers(Count), so it assumes the collection's
        ' indexes start at 1.
        count = MDIMain.CurrentConfigSet.controllers.Count
        For i = 1 To count
            wlc = MDIMain.CurrentConfigSet.controllers(i)
            ' Groups with the same name on different controllers each get their own row, and no
            ' merging is done.
            For Each flexgroup As FlexGroup In wlc.FlexGroups
                If flexgroup.JoinedAPs > 0 Then
                    gridInfo.Rows.Add(flexgroup.name, "", flexgroup.band(band).APLowCount, flexgroup.band(band).APMediumCount, flexgroup.band(band).APHighCount, flexgroup.band(band).HealthOveralAverage)
                    RFHealthPutColorSummary(flexgroup.band(band).APLowCount, flexgroup.band(band).APMediumCount, flexgroup.band(band).APHighCount, 1)
                End If
            Next
        Next

        ShowInfoTab1(gridInfo)
    End Sub

    ''' <summary>
    ''' Fills the same six-column, per-band AP group health table for one controller as
    ''' ShowRFHealthPGroups, reading the controller at wlcindex.
    ''' </summary>
    Public Sub ShowRFViewAPGroupsAP(wlcindex As Integer, band As Integer)
        Dim controller As controller
        Dim i As Integer

        controller = MDIMain.CurrentConfigSet.controllers(wlcindex)
        ClearInfoGrid()
        For i = 1 To 6
            gridInfo.Columns.Add("colgridInfodata" & i, "")
        Next
        If band = 0 Then
            lblInfo.Text = "RF Health AP Groups - 2.4 GHz Band"
        Else
            lblInfo.Text = "RF Health AP Groups - 5 GHz Band"
        End If


        gridInfo.ColumnHeadersVisible = True
        gridInfo.Columns(0).HeaderText = "Group  Name"
        gridInfo.Columns(1).HeaderText = "Health " & vbCrLf & "Summary"
        gridInfo.Columns(2).HeaderText = "APs Low " & vbCrLf & "Health"
        gridInfo.Columns(3).HeaderText = "APs Medium " & vbCrLf & "Health"
        gridInfo.Columns(4).HeaderText = "APs High " & vbCrLf & "Health"
        gridInfo.Columns(5).HeaderText = "Health " & vbCrLf & "Average"


        For Each group As APGroup In controller.ApGroupsList
            If group.Aps.Count > 0 Then
                gridInfo.Rows.Add(group.Name, "", group.band(band).APLowCount, group.band(band).APMediumCount, group.band(band).APHighCount, group.band(band).HealthOveralAverage)
                i = group.band(band).APLowCount + group.band(band).APMediumCount + group.band(band).APHighCount
                RFHealthPutColorSummary(group.band(band).APLowCount, group.band(band).APMediumCount, group.band(band).APHighCount, 1)
            End If
        Next

        ShowInfoTab1(gridInfo)
    End Sub


    ''' <summary>
    ''' Builds the twelve-column RF stats table of one controller's AP groups for one band, using
    ''' the same build order as the health tables but with no color summary call.
    ''' </summary>
    Public Sub ShowRFStatsAPGroups(wlcindex As Integer, band As Integer)
        Dim controller As controller
        Dim i As Integer

        controller = MDIMain.CurrentConfigSet.controllers(wlcindex)
        ClearInfoGrid()
        For i = 1 To 12
            gridInfo.Columns.Add("colgridInfodata" & i, "")
        Next
        If band = 0 Then
            lblInfo.Text = "RF Stats AP Groups - 2.4 GHz Band"
        Else
            lblInfo.Text = "RF Stats AP Groups - 5 GHz Band"
        End If


        gridInfo.ColumnHeadersVisible = True
        gridInfo.Columns(0).HeaderText = "Group  Name"
        gridInfo.Columns(1).HeaderText = "Total Clients"
        gridInfo.Columns(2).HeaderText = "Clients High SNR"
        gridInfo.Columns(3).HeaderText = "Clients Low SNR"
        gridInfo.Columns(4).HeaderText = "Total APs"
        gridInfo.Columns(5).HeaderText = "APs with High Cochannel Interf."
        gridInfo.Columns(6).HeaderText = "APs with High Noise"
        gridInfo.Columns(7).HeaderText = "APs with High Utilization"
        gridInfo.Columns(8).HeaderText = "APs with Auto Channel"
        gridInfo.Columns(9).HeaderText = "APs with Manual Channel"
        gridInfo.Columns(10).HeaderText = "APs with Auto Power"
        gridInfo.Columns(11).HeaderText = "APs with Manual Power"


        For Each group As APGroup In controller.ApGroupsList
            If group.Aps.Count > 0 Then
                ' Every column except "Total APs" reads from the band-specific record. "Total APs"
                ' uses group.Aps.Count, so it counts the group's APs whatever the band.
                gridInfo.Rows.Add(group.Name, group.band(band).TotalSNRClients, group.band(band).ClientHighSNRTotal, group.band(band).ClientLowSNRTotal, group.Aps.Count, group.band(band).TotalAPHighCochannel, group.band(band).TotalAPHighNoise, group.band(band).TotalAPHighUtilization, group.band(band).TotalAutoRFChannelCount, group.band(band).TotalManualChannelCount, group.band(band).TotalAutoRFPowerCount, group.band(band).TotalManualPowerCount)
            End If
        Next
        ' The grid is shown only after every row has been added.
        ShowInfoTab1(gridInfo)
    End Sub

End Class
