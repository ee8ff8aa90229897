' Handles mouse clicks on the analyzer's result grids. Four header-click handlers each sort their
' own row list (APGridInfo, GlobalGridInfo, ParsingGridInfo, VoiceGridInfo) by one of four fields,
' then rebuild that grid's rows from the list's length. All four flip one shared compareState
' field, so the direction of a sort follows the last header click in any of these grids, not only
' in the one clicked. The double-click handler on gridInfo uses RootIndex to find the "RF Stats"
' and "RF Health" roots of tvController. It then moves the selection to the node at the same path
' under the other root.
Imports System.ComponentModel
Imports Config_Analyzer.common_utilities.debug
Imports Config_Analyzer.configs
Imports Config_Analyzer.ngwc_mem_struct
Imports Config_Analyzer.messages
Imports Microsoft.VisualBasic.Logging


Partial Public Class main

    ''' <summary>
    ''' Column 0 sorts by type, 1 by device, 2 by category and 3 by warning. A click on any other
    ''' column sorts nothing but still rebuilds the rows. After the flip, compareState = 1 means
    ''' ascending (x compared to y) and any other value means descending (y compared to x). If it
    ''' held -1, one click gives 1 and an ascending sort, and the next click gives -1 and a
    ''' descending one.
    ''' </summary>
    Private Sub gridAPMessages_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles gridAPMessages.ColumnHeaderMouseClick

        ' Each header click turns the order around.
        compareState *= -1

        ' ColumnHeaderMouseClick reports header clicks with RowIndex -1, so this check holds for
        ' this event. compareState has already been flipped above it either way.
        If e.RowIndex = -1 Then
            Select Case e.ColumnIndex
                Case 0
                    If compareState = 1 Then
                        ' List.Sort is not stable, so rows with equal keys can change their
                        ' relative order from one click to the next.
                        APGridInfo.Sort(Function(x, y) x.type.CompareTo(y.type))
                    Else
                        APGridInfo.Sort(Function(x, y) y.type.CompareTo(x.type))
                    End If
                Case 1
                    If compareState = 1 Then
                        APGridInfo.Sort(Function(x, y) x.device.CompareTo(y.device))
                    Else
                        APGridInfo.Sort(Function(x, y) y.device.CompareTo(x.device))
                    End If
                Case 2
                    If compareState = 1 Then
                        APGridInfo.Sort(Function(x, y) x.category.CompareTo(y.category))
                    Else
                        APGridInfo.Sort(Function(x, y) y.category.CompareTo(x.category))
                    End If
                Case 3
                    If compareState = 1 Then
                        APGridInfo.Sort(Function(x, y) x.warning.CompareTo(y.warning))
                    Else
                        APGridInfo.Sort(Function(x, y) y.warning.CompareTo(x.warning))
                    End If
            End Select
            ' Rows are rebuilt rather than edited in place. Clearing them and then setting
            ' RowCount to the list's length gives one fresh row per entry of the sorted list.
            Me.gridAPMessages.Rows.Clear()
            Me.gridAPMessages.RowCount = APGridInfo.Count
        End If
    End Sub

    ''' <summary>
    ''' Uses the same column-to-field mapping and direction rule as the AP grid, applied to
    ''' GlobalGridInfo. It flips the same compareState, so if a click on another grid left it at 1,
    ''' the first click here makes it -1 and sorts descending.
    ''' </summary>
    Private Sub gridGlobalWarnings_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles gridGlobalWarnings.ColumnHeaderMouseClick

        compareState *= -1

        If e.RowIndex = -1 Then
            Select Case e.ColumnIndex
                Case 0
                    If compareState = 1 Then
                        GlobalGridInfo.Sort(Function(x, y) x.type.CompareTo(y.type))
                    Else
                        GlobalGridInfo.Sort(Function(x, y) y.type.CompareTo(x.type))
                    End If
                Case 1
                    If compareState = 1 Then
                        GlobalGridInfo.Sort(Function(x, y) x.device.CompareTo(y.device))
                    Else
                        GlobalGridInfo.Sort(Function(x, y) y.device.CompareTo(x.device))
                    End If
                Case 2
                    If compareState = 1 Then
                        GlobalGridInfo.Sort(Function(x, y) x.category.CompareTo(y.category))
                    Else
                        GlobalGridInfo.Sort(Function(x, y) y.category.CompareTo(x.category))
                    End If
                Case 3
                    If compareState = 1 Then
                        GlobalGridInfo.Sort(Function(x, y) x.warning.CompareTo(y.warning))
                    Else
                        GlobalGridInfo.Sort(Function(x, y) y.warning.CompareTo(x.warning))
                    End If
            End Select
            ' Same rebuild as the AP grid: one row per entry of GlobalGridInfo after the sort.
            Me.gridGlobalWarnings.Rows.Clear()
            Me.gridGlobalWarnings.RowCount = GlobalGridInfo.Count
        End If
    End Sub

    ''' <summary>
    ''' Same mapping and shared direction toggle, applied to ParsingGridInfo and gridParsingErrors.
    ''' </summary>
    Private Sub gridParsingErrors_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles gridParsingErrors.ColumnHeaderMouseClick

        compareState *= -1

        If e.RowIndex = -1 Then
            Select Case e.ColumnIndex
                Case 0
                    If compareState = 1 Then
                        ParsingGridInfo.Sort(Function(x, y) x.type.CompareTo(y.type))
                    Else
                        ParsingGridInfo.Sort(Function(x, y) y.type.CompareTo(x.type))
                    End If
                Case 1
                    If compareState = 1 Then
                        ParsingGridInfo.Sort(Function(x, y) x.device.CompareTo(y.device))
                    Else
                        ParsingGridInfo.Sort(Function(x, y) y.device.CompareTo(x.device))
                    End If
                Case 2
                    If compareState = 1 Then
                        ParsingGridInfo.Sort(Function(x, y) x.category.CompareTo(y.category))
                    Else
                        ParsingGridInfo.Sort(Function(x, y) y.category.CompareTo(x.category))
                    End If
                Case 3
                    If compareState = 1 Then
                        ParsingGridInfo.Sort(Function(x, y) x.warning.CompareTo(y.warning))
                    Else
                        ParsingGridInfo.Sort(Function(x, y) y.warning.CompareTo(x.warning))
                    End If
            End Select
            ' Rebuilds gridParsingErrors with one row per entry of the sorted ParsingGridInfo.
            Me.gridParsingErrors.Rows.Clear()
            Me.gridParsingErrors.RowCount = ParsingGridInfo.Count
        End If
    End Sub

    ''' <summary>
    ''' Same mapping and shared direction toggle, applied to VoiceGridInfo and gridVoiceMessages.
    ''' </summary>
    Private Sub gridVoiceMessages_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles gridVoiceMessages.ColumnHeaderMouseClick

        compareState *= -1

        If e.RowIndex = -1 Then
            Select Case e.ColumnIndex
                Case 0
                    If compareState = 1 Then
                        VoiceGridInfo.Sort(Function(x, y) x.type.CompareTo(y.type))
                    Else
                        VoiceGridInfo.Sort(Function(x, y) y.type.CompareTo(x.type))
                    End If
                Case 1
                    If compareState = 1 Then
                        VoiceGridInfo.Sort(Function(x, y) x.device.CompareTo(y.device))
                    Else
                        VoiceGridInfo.Sort(Function(x, y) y.device.CompareTo(x.device))
                    End If
                Case 2
                    If compareState = 1 Then
                        VoiceGridInfo.Sort(Function(x, y) x.category.CompareTo(y.category))
                    Else
                        VoiceGridInfo.Sort(Function(x, y) y.category.CompareTo(x.category))
                    End If
                Case 3
                    If compareState = 1 Then
                        VoiceGridInfo.Sort(Function(x, y) x.warning.CompareTo(y.warning))
                    Else
                        VoiceGridInfo.Sort(Function(x, y) y.warning.CompareTo(x.warning))
                    End If
            End Select
            ' Rebuilds gridVoiceMessages with one row per entry of the sorted VoiceGridInfo.
            Me.gridVoiceMessages.Rows.Clear()
            Me.gridVoiceMessages.RowCount = VoiceGridInfo.Count
        End If

    End Sub

    ''' <summary>
    ''' Double-clicking a name in the first column moves the tree selection to the matching node
    ''' under the other of the two top-level nodes "RF Stats" and "RF Health".
    ''' </summary>
    Private Sub gridInfo_CellMouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles gridInfo.CellMouseDoubleClick

        Dim i As Integer
        Dim j As Integer
        Dim k As Integer
        Dim parentNode As String
        ' node is reused below as the loop variable when searching a node's children by text.
        Dim node As New TreeNode
        Dim subNode As New TreeNode

        ' Level > 1 guarantees that Parent.Parent exists for the test below. Nodes on the top two
        ' levels, and any node whose grandparent is "Site Summary", are ignored.
        If tvController.SelectedNode.Level > 1 Then
            If Not tvController.SelectedNode.Parent.Parent.Text = "Site Summary" Then
                ' Only data cells in the first column count; a header cell has RowIndex -1.
                If e.ColumnIndex = 0 And e.RowIndex >= 0 Then
                    ' The name is read before the tree selection moves, so every search below uses
                    ' the value that was double-clicked.
                    parentNode = gridInfo.Rows(e.RowIndex).Cells(e.ColumnIndex).Value
                    ' With more than one controller of either kind, the paths below have two more
                    ' steps (child 0 or 1, then node k) between a controller and its group node
                    ' than in the single-controller branch.
                    If MDIMain.CurrentConfigSet.controllers.Count > 1 Or MDIMain.CurrentConfigSet.ngcontrollers.Count > 1 Then
                        If tvController.SelectedNode.Parent.Text = "AP Groups" Or tvController.SelectedNode.Parent.Text = "Flex Groups" Then
                            ' The selection sits five levels under its root: root, controller i,
                            ' child 0 or 1, node k, group node j, then the selection itself. i, j
                            ' and k are recorded before the selection changes.
                            i = tvController.SelectedNode.Parent.Parent.Parent.Parent.Index
                            j = tvController.SelectedNode.Parent.Index
                            k = tvController.SelectedNode.Parent.Parent.Index
                            ' The root ("RF Stats" or "RF Health") tells which top-level tree holds
                            ' the selection. The same path is then followed in the other tree, so both
                            ' trees must list controllers, groups and members in the same order.
                            If tvController.SelectedNode.Parent.Parent.Parent.Parent.Parent.Index = RootIndex("RF Stats") Then
                                ' Under "RF Health" the matching children sit under child 1 of the
                                ' controller, under "RF Stats" under child 0.
                                Me.tvController.SelectedNode = Me.tvController.Nodes(RootIndex("RF Health")).Nodes(i).Nodes(1).Nodes(k).Nodes(j).Nodes(tvController.SelectedNode.Index)
                                ' The row whose first cell equals the double-clicked name becomes
                                ' the current cell. The search stops at the first match and leaves
                                ' the current cell alone when nothing matches.
                                For w = 0 To Me.gridInfo.Rows.Count - 1
                                    If gridInfo.Rows(w).Cells(0).Value = parentNode Then
                                        Me.gridInfo.CurrentCell = Me.gridInfo.Rows(w).Cells(0)
                                        Exit For
                                    End If
                                Next
                            ElseIf tvController.SelectedNode.Parent.Parent.Parent.Parent.Parent.Index = RootIndex("RF Health") Then
                                ' This is the mirror move: from "RF Health" the path goes through
                                ' child 0 under "RF Stats". The last index is read from the old
                                ' selection, because the right-hand side is evaluated before
                                ' SelectedNode is assigned.
                                Me.tvController.SelectedNode = Me.tvController.Nodes(RootIndex("RF Stats")).Nodes(i).Nodes(0).Nodes(k).Nodes(j).Nodes(tvController.SelectedNode.Index)
                                For w = 0 To Me.gridInfo.Rows.Count - 1
                                    If gridInfo.Rows(w).Cells(0).Value = parentNode Then
                                        Me.gridInfo.CurrentCell = Me.gridInfo.Rows(w).Cells(0)
                                        Exit For
                                    End If
                                Next
                            End If
                        ElseIf tvController.SelectedNode.Parent.Parent.Text = "Individual WLC View" Then
                            ' Here the selection is two levels under "Individual WLC View", whose
                            ' parent is controller i. The counterpart path uses the fixed child 1
                            ' or 0 rather than that node's own index, then k and j, landing on a
                            ' node at the same depth as the selection.
                            i = tvController.SelectedNode.Parent.Parent.Parent.Index
                            j = tvController.SelectedNode.Index()
                            k = tvController.SelectedNode.Parent.Index()
                            ' RootIndex returns -1 for a missing root and no node index is -1, so
                            ' when neither root exists neither branch runs.
                            If tvController.SelectedNode.Parent.Parent.Parent.Parent.Index = RootIndex("RF Stats") Then
                                Me.tvController.SelectedNode = Me.tvController.Nodes(RootIndex("RF Health")).Nodes(i).Nodes(1).Nodes(k).Nodes(j)
                                ' Among the new node's children, the one whose text equals the
                                ' double-clicked name is selected and the handler ends. If none
                                ' matches, the selection stays on the counterpart node itself.
                                For Each node In Me.tvController.SelectedNode.Nodes
                                    If node.Text = parentNode Then
                                        Me.tvController.SelectedNode = node
                                        Exit Sub
                                    End If
                                Next
                            ElseIf tvController.SelectedNode.Parent.Parent.Parent.Parent.Index = RootIndex("RF Health") Then
                                ' Mirror of the move above, going from "RF Health" to child 0
                                ' under "RF Stats" and then searching that node's children by
                                ' name.
                                Me.tvController.SelectedNode = Me.tvController.Nodes(RootIndex("RF Stats")).Nodes(i).Nodes(0).Nodes(k).Nodes(j)
                                For Each node In Me.tvController.SelectedNode.Nodes
                                    If node.Text = parentNode Then
                                        Me.tvController.SelectedNode = node
                                        Exit Sub
                                    End If
                                Next
                            End If
                        End If
                    Else
                        ' With at most one controller of each kind, groups hang directly under
                        ' controller i: root, i, group node j, then the selection. The same
                        ' indices are followed under the other root with no child 0 or 1 step.
                        If tvController.SelectedNode.Parent.Text = "AP Groups" Or tvController.SelectedNode.Parent.Text = "Flex Groups" Then
                            i = tvController.SelectedNode.Parent.Parent.Index
                            j = tvController.SelectedNode.Parent.Index()
                            If tvController.SelectedNode.Parent.Parent.Parent.Index = RootIndex("RF Stats") Then
                                ' For example, with the selection at index 3 under group node 1 of
                                ' controller 0, the new selection is Nodes(RootIndex("RF
                                ' Health")).Nodes(0).Nodes(1).Nodes(3).
                                Me.tvController.SelectedNode = Me.tvController.Nodes(RootIndex("RF Health")).Nodes(i).Nodes(j).Nodes(tvController.SelectedNode.Index)
                                For w = 0 To Me.gridInfo.Rows.Count - 1
                                    If gridInfo.Rows(w).Cells(0).Value = parentNode Then
                                        Me.gridInfo.CurrentCell = Me.gridInfo.Rows(w).Cells(0)
                                        Exit For
                                    End If
                                Next
                            ElseIf tvController.SelectedNode.Parent.Parent.Parent.Index = RootIndex("RF Health") Then
                                Me.tvController.SelectedNode = Me.tvController.Nodes(RootIndex("RF Stats")).Nodes(i).Nodes(j).Nodes(tvController.SelectedNode.Index)
                                For w = 0 To Me.gridInfo.Rows.Count - 1
                                    If gridInfo.Rows(w).Cells(0).Value = parentNode Then
                                        Me.gridInfo.CurrentCell = Me.gridInfo.Rows(w).Cells(0)
                                        Exit For
                                    End If
                                Next
                            End If
                        ElseIf tvController.SelectedNode.Text = "AP Groups" Or tvController.SelectedNode.Text = "Flex Groups" Then
                            i = tvController.SelectedNode.Parent.Index
                            j = tvController.SelectedNode.Index
                            If tvController.SelectedNode.Parent.Parent.Index = RootIndex("RF Stats") Then
                                Me.tvController.SelectedNode = Me.tvController.Nodes(RootIndex("RF Health")).Nodes(i).Nodes(j)
                                ' The first child with matching text wins and ends the handler.
                                ' With no match, the counterpart group node stays selected.
                                For Each node In Me.tvController.SelectedNode.Nodes
                                    If node.Text = parentNode Then
                                        Me.tvController.SelectedNode = node
                                        Exit Sub
                                    End If
                                Next
                            ElseIf tvController.SelectedNode.Parent.Parent.Index = RootIndex("RF Health") Then
                                Me.tvController.SelectedNode = Me.tvController.Nodes(RootIndex("RF Stats")).Nodes(i).Nodes(j)
                                For Each node In Me.tvController.SelectedNode.Nodes
                                    If node.Text = parentNode Then
                                        Me.tvController.SelectedNode = node
                                        Exit Sub
                                    End If
                                Next
                            End If
                        End If
                    End If
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' The index of the tvController root with this text, or -1. The roots are added with an empty
    ''' key, and a next-generation controller in the set puts "UA Controllers" before the others.
    ''' </summary>
    Function RootIndex(ByVal text As String) As Integer
        ' Roots are scanned in order and the first whose text exactly equals the argument is
        ' returned. Two roots with equal text would therefore always resolve to the earlier one.
        For Each root As TreeNode In tvController.Nodes
            If root.Text = text Then Return root.Index
        Next
        Return -1
    End Function

End Class
