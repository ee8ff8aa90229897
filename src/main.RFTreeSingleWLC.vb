' Routes a selection in the tvController tree to one of many display routines for the controller
' at wlcindex, passing slot through unchanged. The choice is made first on the selected node's own
' text, and then on its parent's text or on entries of the nodes array, which tell apart branches
' that reuse the same label. Group-level views also receive the selected node's Tag, converted
' with CInt, as their second argument. A selection that matches no case does nothing.
Imports Smrf.NodeXL.Core
Imports Microsoft.Win32
Partial Public Class main
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The checks run in a fixed order: the exact text of the selected node comes first, and the
    ''' parent's text is consulted only in the band cases and the final Case Else. nodes(0) is read
    ''' in the group and All APs branches, and nodes(2) is read in the RF Stats group branches, so
    ''' nodes must hold at least three entries there.
    ''' </summary>
    Sub TreeRFViewSingleWLC(ByVal wlcindex As Integer, ByRef nodes As String(), ByVal slot As Integer)
        Select Case tvController.SelectedNode.Text
            Case "RF Health"
                ShowRFHealthWLCs(wlcindex, slot)
            Case "RF Stats"
                ShowRFStatsController(wlcindex, slot)
            Case "Neighbor List"
                ShowRFStatsNeigh(wlcindex, slot)
            Case "Channel View"
                ShowRFStatsChannelViewController(wlcindex, slot)
            ' Both band labels appear under several sections, so the parent's text decides the
            ' view. A band node under any parent other than these three shows nothing. These
            ' branches read SelectedNode.Parent, so they need the band node to have a parent.
            Case "Band 2.4 GHz"
                Select Case tvController.SelectedNode.Parent.Text
                    Case "RF Health"
                        ShowRFHealthWLCs(wlcindex, slot)
                    Case "RF Stats"
                        ShowRFStatsController(wlcindex, slot)
                    Case "Channel View"
                        ShowRFStatsChannelViewController(wlcindex, slot)
                End Select
            Case "Band 5 GHz"
                Select Case tvController.SelectedNode.Parent.Text
                    Case "RF Health"
                        ShowRFHealthWLCs(wlcindex, slot)
                    Case "RF Stats"
                        ShowRFStatsController(wlcindex, slot)
                    Case "Channel View"
                        ShowRFStatsChannelViewController(wlcindex, slot)
                End Select
            ' "AP Groups" also appears under more than one section, so nodes(0) picks the section.
            ' Under RF Stats, a nodes(2) of "Channel View" selects the per-group channel view, and
            ' any other value selects the group summary.
            Case "AP Groups"
                Select Case nodes(0)
                    Case "RF Health"
                        ShowRFHealthPGroups(wlcindex, slot)
                    Case "RF Stats"
                        Select Case nodes(2)
                            Case "Channel View"
                                ' CInt turns a Tag of Nothing into 0 and throws
                                ' InvalidCastException for a Tag that is not numeric.
                                ShowRFStatsChannelViewAPGroup(wlcindex, CInt(tvController.SelectedNode.Tag), slot)
                            Case Else
                                ShowRFStatsAPGroups(wlcindex, slot)
                        End Select
                    Case "Neighbor List"
                        ShowNearbyNeighborgsAPGroup(wlcindex, CInt(tvController.SelectedNode.Tag), slot)
                End Select
            Case "Flex Groups"
                Select Case nodes(0)
                    Case "RF Health"
                        ShowRFHealthFlexGroups(wlcindex, slot)
                    Case "RF Stats"
                        Select Case nodes(2)
                            Case "Channel View"
                                ShowRFStatsChannelViewFlexGroup(wlcindex, CInt(tvController.SelectedNode.Tag), slot)
                            Case Else
                                ShowRFStatsFlexGroups(wlcindex, slot)
                        End Select
                    Case "Neighbor List"
                        ShowNearbyNeighborgsFlex(wlcindex, CInt(tvController.SelectedNode.Tag), slot)
                    Case "Channel View"
                End Select
            Case "Flex Groups Neighbours"
                ShowRFStatsFlexGroupsNeigh(wlcindex, slot)
            Case "AP Groups Neighbours"
                ShowRFStatsAPGroupsNeigh(wlcindex, slot)
            Case "All APs"
                Select Case nodes(0)
                    Case "RF Health"
                        ShowRFHealthAllAps(wlcindex, slot)
                    Case "RF Stats"
                        ShowRFStatsAllAPs(wlcindex, slot)
                End Select
            Case "Full List"
                ShowNearbyNeighborgsAll(wlcindex, slot)
            ' This is the only call in this routine that takes no slot argument.
            Case "Full ListBand Comparison"
                ShowNearbyNeighborgsBandComparison(wlcindex)
            ' The last two arguments encode the label. The first is 0 for SNR Count, 1 for SNR %,
            ' 2 for RSSI Count and 3 for RSSI %. The second is 0 for AP groups and 1 for Flex
            ' groups. For example, "Flex Groups - RSSI %" produces the arguments (wlcindex, Tag,
            ' slot, 3, 1).
            Case "AP Groups - SNR Count"
                ShowGroupsClientDistribution(wlcindex, CInt(tvController.SelectedNode.Tag), slot, 0, 0)
            Case "AP Groups - SNR %"
                ShowGroupsClientDistribution(wlcindex, CInt(tvController.SelectedNode.Tag), slot, 1, 0)
            Case "AP Groups - RSSI Count"
                ShowGroupsClientDistribution(wlcindex, CInt(tvController.SelectedNode.Tag), slot, 2, 0)
            Case "AP Groups - RSSI %"
                ShowGroupsClientDistribution(wlcindex, CInt(tvController.SelectedNode.Tag), slot, 3, 0)
            Case "Flex Groups - SNR Count"
                ShowGroupsClientDistribution(wlcindex, CInt(tvController.SelectedNode.Tag), slot, 0, 1)
            Case "Flex Groups - SNR %"
                ShowGroupsClientDistribution(wlcindex, CInt(tvController.SelectedNode.Tag), slot, 1, 1)
            Case "Flex Groups - RSSI Count"
                ShowGroupsClientDistribution(wlcindex, CInt(tvController.SelectedNode.Tag), slot, 2, 1)
            Case "Flex Groups - RSSI %"
                ShowGroupsClientDistribution(wlcindex, CInt(tvController.SelectedNode.Tag), slot, 3, 1)
            ' Any other label is treated as a child of a named container, such as an individual
            ' group whose Tag carries its number, so the parent's text selects the view. This
            ' branch reads SelectedNode.Parent, so it relies on the selected node having a parent.
            Case Else
                Select Case tvController.SelectedNode.Parent.Text
                    Case "AP Groups"
                        Select Case nodes(0)
                            Case "RF Health"
                                ShowRFHealthAPgroupsDetail(wlcindex, CInt(tvController.SelectedNode.Tag), slot)
                            Case "RF Stats"
                                ShowRFStatsAPGroupsDetail(wlcindex, CInt(tvController.SelectedNode.Tag), slot)
                            Case "Channel View"
                        End Select
                    Case "Flex Groups"
                        Select Case nodes(0)
                            Case "RF Health"
                                ShowRFHealthFlexGroupsDetail(wlcindex, CInt(tvController.SelectedNode.Tag), slot)
                            Case "RF Stats"
                                ShowRFStatsFlexGroupsDetail(wlcindex, CInt(tvController.SelectedNode.Tag), slot)
                            Case "Channel View"
                        End Select
                    ' Children of the neighbour containers reuse the same per-group neighbour
                    ' views as the "Neighbor List" branches of "AP Groups" and "Flex Groups",
                    ' again passing the child's Tag.
                    Case "Flex Groups Neighbours"
                        ShowNearbyNeighborgsFlex(wlcindex, CInt(tvController.SelectedNode.Tag), slot)
                    Case "AP Groups Neighbours"
                        ShowNearbyNeighborgsAPGroup(wlcindex, CInt(tvController.SelectedNode.Tag), slot)
                    ' Children of "Individual WLC View" lead to the same controller-wide health
                    ' and stats views as the top-level entries, with nodes(0) choosing between
                    ' them.
                    Case "Individual WLC View"
                        Select Case nodes(0)
                            Case "RF Health"
                                ShowRFHealthWLCs(wlcindex, slot)
                            Case "RF Stats"
                                ShowRFStatsController(wlcindex, slot)
                        End Select
                End Select
        End Select
    End Sub

End Class
