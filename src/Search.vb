''' <summary>
''' Builds a results tree from the text in MDIMain.SearchText by scanning the current config set's
''' controllers, AP groups and APs, and on double-click marks the matching node yellow in that set's
''' main tree. newSearch copies the text into SearchString and SearchStringUp, clears tvSearch and
''' runs the controller, AP and group searches. Each of these adds a category node whose Tag names a
''' main-tree branch, and removes that node again when it got no hits. Each hit's Tag carries the
''' text of the main-tree node to find, and markSearch compares it with the node texts in the branch
''' picked by the parent's Tag. The LastSearch fields link markSearch to ResetLastSearch, which
''' clears the previous mark before each new one and when the form closes.
''' </summary>
Public Class Search
    ''' <summary>
    ''' Text as typed, set by newSearch before any search method runs; the IP and MAC searches use
    ''' only this form.
    ''' </summary>
    Public SearchString As String
    ''' <summary>
    ''' Upper-case copy of the same text, so a name also matches if it holds the search text in
    ''' upper case.
    ''' </summary>
    Public SearchStringUp As String
    ''' <summary>
    ''' LastSearchOpt names the branch of the main tree that holds the yellow node, and
    ''' LastSearchIndex is that node's index in its parent. LastSearchSet is the config set whose
    ''' main tree holds it. ResetLastSearch uses all three, so they are only valid while that tree
    ''' keeps its layout.
    ''' </summary>
    Public LastSearchIndex, LastSearchControllerIndex As Integer
    Public LastSearchOpt As String
    Public LastSearchSet As main
    ''' <summary>
    ''' Closing the form raises FormClosed, which clears the mark.
    ''' </summary>
    Private Sub ExitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Close()
    End Sub
    ''' <summary>
    ''' Clears the yellow mark in the main tree so it does not outlive the search window.
    ''' </summary>
    Private Sub Search_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ResetLastSearch()
    End Sub
    ''' <summary>
    ''' Runs the search when the form opens, and again each time Enter is pressed in the search box.
    ''' </summary>
    Private Sub Search_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        newSearch()
    End Sub
    ''' <summary>
    ''' Adds one child to node for each of the AP's two MAC addresses that holds the search text.
    ''' Both sides are lower-cased and stripped of colons and dashes, so separators and case do not
    ''' matter. A search for 00:1A becomes 001a, and an ethmac of 00-1A-2B becomes 001a2b, where
    ''' InStr finds it at position 1. The child's Tag is the AP name, which markSearch looks up in
    ''' the main tree.
    ''' </summary>
    Public Sub SearchMAC(ByRef node As TreeNode, ByRef ap As ap)
        Dim StrCompareTmp As String

        StrCompareTmp = LCase(SearchString)
        StrCompareTmp = Replace(StrCompareTmp, ":", "")
        StrCompareTmp = Replace(StrCompareTmp, "-", "")

        'Search MAC addresses                                        
        If InStr(Replace(Replace(LCase(ap.ethmac), ":", ""), "-", ""), StrCompareTmp) > 0 Then
            node.Nodes.Add("APs", ap.name & " (Eth MAC address: " & ap.ethmac & ")").Tag = ap.name
        End If

        If InStr(Replace(Replace(LCase(ap.radiomac), ":", ""), "-", ""), StrCompareTmp) > 0 Then
            node.Nodes.Add("APs", ap.name & " (Radio MAC address: " & ap.radiomac & ")").Tag = ap.name
        End If
    End Sub
    ''' <summary>
    ''' Lists every AP of the current set whose name, IP address or MAC matches under an "AP
    ''' Configuration" category. One AP can give up to four children, one per matching field, all
    ''' tagged with the same AP name, so any of them leads markSearch to the same main-tree node.
    ''' </summary>
    Public Sub SearchAPName(ByRef parent As TreeNode)
        Dim APNode As TreeNode = New TreeNode
        Dim ResultsNode As TreeNode = New TreeNode
        APNode = parent.Nodes.Add("", "AP Configuration")
        ' APConf sends markSearch and ResetLastSearch to the AP configuration branch.
        APNode.Tag = "APConf"
        For Each ap As ap In MDIMain.CurrentConfigSet.aps
            Dim tmpUp As Integer

            Dim tmp As Integer = InStr(ap.name, SearchString)
            tmpUp = InStr(ap.name, SearchStringUp)

            If tmp > 0 Or tmpUp > 0 Then
                APNode.Nodes.Add("APs", ap.name).Tag = ap.name
            End If
            ' The address is matched against the typed text alone, not its upper-case form.
            If InStr(ap.ipaddress, SearchString) > 0 Then
                APNode.Nodes.Add("APs", ap.name & " (IP address: " & ap.ipaddress & ")").Tag = ap.name
            End If
            SearchMAC(APNode, ap)
        Next
        ' Drops the category when nothing matched, so the results show only categories with hits;
        ' SearchAPs then checks its own node in the same way.
        If APNode.Nodes.Count = 0 Then APNode.Remove()
    End Sub
    ''' <summary>
    ''' Runs the same three checks as SearchAPName, but only for APs that list persistent devices in
    ''' slot 0 or slot 1. Their hits go under an "AP Clean Air" category tagged Clean, which
    ''' markSearch maps to the Clean Air branch.
    ''' </summary>
    Public Sub SearchCleanAir(ByRef parent As TreeNode)
        Dim APNode As TreeNode = New TreeNode
        Dim ResultsNode As TreeNode = New TreeNode
        APNode = parent.Nodes.Add("", "AP Clean Air")
        APNode.Tag = "Clean"
        For Each ap As ap In MDIMain.CurrentConfigSet.aps
            Dim tmpUp As Integer
            If ap.slot(0).PersistentDevices.Count > 0 Or ap.slot(1).PersistentDevices.Count > 0 Then
                Dim tmp As Integer = InStr(ap.name, SearchString)
                tmpUp = InStr(ap.name, SearchStringUp)

                If tmp > 0 Or tmpUp > 0 Then
                    APNode.Nodes.Add("APs", ap.name).Tag = ap.name
                End If
                If InStr(ap.ipaddress, SearchString) > 0 Then
                    APNode.Nodes.Add("APs", ap.name & " (IP address: " & ap.ipaddress & ")").Tag = ap.name
                End If
                SearchMAC(APNode, ap)
            End If
        Next

        If APNode.Nodes.Count = 0 Then APNode.Remove()
    End Sub
    Public Sub SearchAPs()
        Dim resultsnode As TreeNode = New TreeNode
        ' The "APs" node gets no Tag, so when a category under it is double-clicked, markSearch
        ' falls to Case Else and marks nothing.
        resultsnode = tvSearch.Nodes.Add("", "APs")
        SearchAPName(resultsnode)
        SearchCleanAir(resultsnode)
        ' Removed when both category calls removed their own nodes, so no empty heading is left.
        If resultsnode.Nodes.Count = 0 Then resultsnode.Remove()
    End Sub
    ''' <summary>
    ''' Adds a hit for each AP group, across all controllers, whose name matches. The text shows the
    ''' group with its controller, and the Tag joins them as group@controller. markSearch splits
    ''' that Tag on "@" to pick both the controller node and the group node, so the same group name
    ''' on two controllers gives two distinct hits.
    ''' </summary>
    Public Sub SearchGroupNameAPs(ByRef parent As TreeNode)
        Dim GroupAPsNode As TreeNode = New TreeNode
        Dim ResultsNode As TreeNode = New TreeNode
        GroupAPsNode = parent.Nodes.Add("", "AP Groups - APs")
        GroupAPsNode.Tag = "GroupsAPs"
        For Each controller As controller In MDIMain.CurrentConfigSet.controllers
            For Each group As APGroup In controller.ApGroupsList
                Dim tmpUp As Integer
                Dim tmp As Integer = InStr(group.Name, SearchString)
                tmpUp = InStr(group.Name, SearchStringUp)
                If tmp > 0 Or tmpUp > 0 Then
                    GroupAPsNode.Nodes.Add("AP Groups - APs", group.Name & " ( " & controller.Name & " )").Tag = group.Name & "@" & controller.Name
                End If
            Next
        Next
        If GroupAPsNode.Nodes.Count = 0 Then GroupAPsNode.Remove()
    End Sub
    ''' <summary>
    ''' Runs the same scan as SearchGroupNameAPs with the same Tag format, but the hits go under a
    ''' category tagged GroupsWLANs, which sends markSearch to the "AP Groups - WLANs" branches
    ''' instead.
    ''' </summary>
    Public Sub SearchGroupNameWLANs(ByRef parent As TreeNode)
        Dim GroupWLANsNode As TreeNode = New TreeNode
        Dim ResultsNode As TreeNode = New TreeNode
        GroupWLANsNode = parent.Nodes.Add("", "AP Groups - WLANs")
        GroupWLANsNode.Tag = "GroupsWLANs"
        For Each controller As controller In MDIMain.CurrentConfigSet.controllers
            For Each group As APGroup In controller.ApGroupsList
                Dim tmpUp As Integer
                Dim tmp As Integer = InStr(group.Name, SearchString)
                tmpUp = InStr(group.Name, SearchStringUp)
                If tmp > 0 Or tmpUp > 0 Then
                    GroupWLANsNode.Nodes.Add("AP Groups - WLANs", group.Name & " ( " & controller.Name & " )").Tag = group.Name & "@" & controller.Name
                End If
            Next
        Next
        If GroupWLANsNode.Nodes.Count = 0 Then GroupWLANsNode.Remove()
    End Sub
    Public Sub SearchGroups()
        Dim resultsnode As TreeNode = New TreeNode
        resultsnode = tvSearch.Nodes.Add("", "Groups")
        SearchGroupNameAPs(resultsnode)
        SearchGroupNameWLANs(resultsnode)
        If resultsnode.Nodes.Count = 0 Then resultsnode.Remove()
    End Sub
    ''' <summary>
    ''' Adds a top-level "Controllers" category, tagged Controller, with one hit per controller
    ''' whose name matches. Each Tag is the controller name, which is matched against the children
    ''' of Nodes(0) in the main tree.
    ''' </summary>
    Public Sub SearchControllerName()
        Dim ControllerNode As TreeNode = New TreeNode
        Dim ResultsNode As TreeNode = New TreeNode
        ControllerNode = tvSearch.Nodes.Add("", "Controllers")
        ControllerNode.Tag = "Controller"
        For Each controller As controller In MDIMain.CurrentConfigSet.controllers
            Dim tmpUp As Integer
            Dim tmp As Integer = InStr(controller.Name, SearchString)
            tmpUp = InStr(controller.Name, SearchStringUp)
            If tmp > 0 Or tmpUp > 0 Then
                ControllerNode.Nodes.Add("Controllers", controller.Name).Tag = controller.Name
            End If
        Next
        If ControllerNode.Nodes.Count = 0 Then ControllerNode.Remove()
    End Sub
    ''' <summary>
    ''' Only Enter starts a new search: the text goes to MDIMain.SearchText, where newSearch reads
    ''' it, and the load handler reruns the whole search.
    ''' </summary>
    Private Sub newSearchBox_TextChanged(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles newSearchBox.KeyPress
        If e.KeyChar <> Chr(13) Then Exit Sub
        MDIMain.SearchText = newSearchBox.Text
        Search_Load(Me, e)
    End Sub
    Public Sub ResetLastSearch()
        ' The main tree must be laid out as follows: Nodes(0) holds the controllers, and the
        ' Access Points branch, after the UA Controllers branch of a set that holds both kinds,
        ' holds the AP configuration in Nodes(0) and Clean Air in Nodes(3), or in Nodes(4) after
        ' the Flexible Radio Role branch of a set with FRA APs. markSearch relies on the same
        ' indexes.
        ' With nothing marked, or its config set closed, there is no main tree to reset.
        If LastSearchSet Is Nothing OrElse LastSearchSet.IsDisposed Then
            Exit Sub
        End If
        ' A set with two controllers and no ngcontrollers gives 1, and a set with both kinds gives
        ' 2. The stored set is used, not the current one, so the index fits the tree that was
        ' marked.
        Dim apBranch As Integer = IIf(LastSearchSet.controllers.Count > 0 And LastSearchSet.ngcontrollers.Count > 0, 2, 1)
        Select Case LastSearchOpt
            Case "Controller"
                ' The stored index picks the node that markSearch turned yellow, as long as the
                ' branch keeps its layout.
                LastSearchSet.tvController.Nodes(0).Nodes(LastSearchIndex).BackColor = Color.White
                LastSearchSet.tvController.Nodes(0).Collapse()
            Case "APConf"
                LastSearchSet.tvController.Nodes(apBranch).Nodes(0).Nodes(LastSearchIndex).BackColor = Color.White
                LastSearchSet.tvController.Nodes(apBranch).Collapse()
            Case "Clean"
                LastSearchSet.tvController.Nodes(apBranch).Nodes(IIf(LastSearchSet.FRAAPs, 4, 3)).Nodes(LastSearchIndex).BackColor = Color.White
                LastSearchSet.tvController.Nodes(apBranch).Collapse()
            ' The group cases do not use LastSearchIndex. They whiten every node in every matching
            ' branch under every controller, since the index alone does not say which controller
            ' held the mark.
            Case "GroupsAPs"
                LastSearchSet.tvController.Nodes(0).Collapse()
                For i As Integer = 0 To LastSearchSet.tvController.Nodes(0).Nodes.Count - 1
                    For j As Integer = 0 To LastSearchSet.tvController.Nodes(0).Nodes.Item(i).Nodes.Count - 1
                        ' Mid(text, 1) returns the whole text, so this is an exact match on the
                        ' branch title.
                        ' The group branches sit under the controller's "AP Groups" node.
                        For Each branch As TreeNode In LastSearchSet.tvController.Nodes(0).Nodes.Item(i).Nodes.Item(j).Nodes
                            If Mid(branch.Text, 1) = "AP Groups - APs" Then
                                For k As Integer = 0 To branch.Nodes.Count - 1
                                    branch.Nodes.Item(k).BackColor = Color.White
                                Next
                            End If
                        Next
                    Next
                Next
            ' Same sweep as the GroupsAPs case, over the "AP Groups - WLANs" branches.
            Case "GroupsWLANs"
                LastSearchSet.tvController.Nodes(0).Collapse()
                For i As Integer = 0 To LastSearchSet.tvController.Nodes(0).Nodes.Count - 1
                    For j As Integer = 0 To LastSearchSet.tvController.Nodes(0).Nodes.Item(i).Nodes.Count - 1
                        ' The group branches sit under the controller's "AP Groups" node.
                        For Each branch As TreeNode In LastSearchSet.tvController.Nodes(0).Nodes.Item(i).Nodes.Item(j).Nodes
                            If Mid(branch.Text, 1) = "AP Groups - WLANs" Then
                                For k As Integer = 0 To branch.Nodes.Count - 1
                                    branch.Nodes.Item(k).BackColor = Color.White
                                Next
                            End If
                        Next
                    Next
                Next
            ' Nothing was marked, or the option is not one of the five above, so there is nothing
            ' to undo.
            Case Else
        End Select
    End Sub
    ''' <summary>
    ''' Finds the main-tree node that matches the selected hit, turns it yellow, scrolls to it and
    ''' selects it, then records what ResetLastSearch needs to undo it. The branch is chosen from
    ''' the parent category's Tag, and the node by comparing its Text with the hit's Tag; each case
    ''' stops at the first match.
    ''' </summary>
    Private Sub markSearch()
        Dim APs() As String
        ' Same branch index as in ResetLastSearch, here taken from the current set, whose tree is
        ' the one about to be marked.
        Dim apBranch As Integer = IIf(MDIMain.CurrentConfigSet.controllers.Count > 0 And MDIMain.CurrentConfigSet.ngcontrollers.Count > 0, 2, 1)
        ' Gives the main tree focus so the selection made below shows there.
        MDIMain.CurrentConfigSet.tvController.Select()
        ' The category comes from the parent's Tag. Parents without one, such as the "APs" and
        ' "Groups" nodes, fall through to Case Else. The set is kept with the branch it marks in.
        If tvSearch.SelectedNode.Parent.Tag IsNot Nothing Then LastSearchSet = MDIMain.CurrentConfigSet
        Select Case tvSearch.SelectedNode.Parent.Tag
            Case "Controller"
                LastSearchOpt = "Controller"
                For Each node As TreeNode In MDIMain.CurrentConfigSet.tvController.Nodes(0).Nodes
                    If node.Text = tvSearch.SelectedNode.Tag Then
                        ' The index is stored so ResetLastSearch can find this node again without
                        ' a search.
                        LastSearchIndex = node.Index
                        node.BackColor = Color.Yellow
                        node.EnsureVisible()
                        MDIMain.CurrentConfigSet.tvController.SelectedNode = node
                        Exit Sub
                    End If
                Next
            Case "APConf"
                LastSearchOpt = "APConf"
                For Each node As TreeNode In MDIMain.CurrentConfigSet.tvController.Nodes(apBranch).Nodes(0).Nodes
                    If node.Text = tvSearch.SelectedNode.Tag Then
                        LastSearchIndex = node.Index
                        node.BackColor = Color.Yellow
                        node.EnsureVisible()
                        MDIMain.CurrentConfigSet.tvController.SelectedNode = node
                        Exit Sub
                    End If
                Next
            Case "Clean"
                LastSearchOpt = "Clean"
                For Each node As TreeNode In MDIMain.CurrentConfigSet.tvController.Nodes(apBranch).Nodes(IIf(MDIMain.CurrentConfigSet.FRAAPs, 4, 3)).Nodes
                    If node.Text = tvSearch.SelectedNode.Tag Then
                        LastSearchIndex = node.Index
                        node.BackColor = Color.Yellow
                        node.EnsureVisible()
                        MDIMain.CurrentConfigSet.tvController.SelectedNode = node
                        Exit Sub
                    End If
                Next
            Case "GroupsAPs"
                LastSearchOpt = "GroupsAPs"
                ' APs(0) is the group name and APs(1) the controller name, taken from the
                ' group@controller Tag built by SearchGroupNameAPs.
                APs = Split(tvSearch.SelectedNode.Tag, "@")
                For i As Integer = 0 To MDIMain.CurrentConfigSet.tvController.Nodes(0).Nodes.Count - 1
                    For j As Integer = 0 To MDIMain.CurrentConfigSet.tvController.Nodes(0).Nodes.Item(i).Nodes.Count - 1
                        ' The group node must sit in a branch with this exact title, under the
                        ' controller's "AP Groups" node of the controller named in the Tag.
                        For Each branch As TreeNode In MDIMain.CurrentConfigSet.tvController.Nodes(0).Nodes.Item(i).Nodes.Item(j).Nodes
                            If Mid(branch.Text, 1) = "AP Groups - APs" And APs(1) = MDIMain.CurrentConfigSet.tvController.Nodes(0).Nodes.Item(i).Text Then
                                For Each node As TreeNode In branch.Nodes
                                    If node.Text = APs(0) Then
                                        ' Only the index within the branch is kept; for groups,
                                        ' ResetLastSearch whitens whole branches, so the
                                        ' controller need not be stored.
                                        LastSearchIndex = node.Index
                                        node.BackColor = Color.Yellow
                                        node.EnsureVisible()
                                        MDIMain.CurrentConfigSet.tvController.SelectedNode = node
                                        Exit Sub
                                    End If
                                Next
                            End If
                        Next
                    Next
                Next
            Case "GroupsWLANs"
                LastSearchOpt = "GroupsWLANs"
                ' Same lookup as the GroupsAPs case, but in the "AP Groups - WLANs" branch.
                APs = Split(tvSearch.SelectedNode.Tag, "@")
                For i As Integer = 0 To MDIMain.CurrentConfigSet.tvController.Nodes(0).Nodes.Count - 1
                    For j As Integer = 0 To MDIMain.CurrentConfigSet.tvController.Nodes(0).Nodes.Item(i).Nodes.Count - 1
                        For Each branch As TreeNode In MDIMain.CurrentConfigSet.tvController.Nodes(0).Nodes.Item(i).Nodes.Item(j).Nodes
                            If Mid(branch.Text, 1) = "AP Groups - WLANs" And APs(1) = MDIMain.CurrentConfigSet.tvController.Nodes(0).Nodes.Item(i).Text Then
                                For Each node As TreeNode In branch.Nodes
                                    If node.Text = APs(0) Then
                                        LastSearchIndex = node.Index
                                        node.BackColor = Color.Yellow
                                        node.EnsureVisible()
                                        MDIMain.CurrentConfigSet.tvController.SelectedNode = node
                                        Exit Sub
                                    End If
                                Next
                            End If
                        Next
                    Next
                Next
            Case Else
        End Select
    End Sub
    ''' <summary>
    ''' Double-clicking a hit clears the old mark and marks the new one.
    ''' </summary>
    Private Sub tvSearch_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tvSearch.DoubleClick
        If tvSearch.SelectedNode Is Nothing Then Exit Sub
        ' The three top-level categories have no Parent, which markSearch reads through
        ' SelectedNode.Parent.Tag.
        If tvSearch.SelectedNode.Text = "Controllers" Or tvSearch.SelectedNode.Text = "APs" Or tvSearch.SelectedNode.Text = "Groups" Then Exit Sub
        ' Reset runs first, while LastSearchSet still names the old set, so that at most one node
        ' stays yellow before markSearch replaces it.
        ResetLastSearch()
        markSearch()
    End Sub
    ''' <summary>
    ''' Rebuilds the results from scratch for the current MDIMain.SearchText.
    ''' </summary>
    Public Sub newSearch()
        SearchString = MDIMain.SearchText
        Me.Text = "Search: " & SearchString
        SearchStringUp = UCase(MDIMain.SearchText)
        ' Clears the old results, since each search method only adds nodes.
        tvSearch.Nodes.Clear()
        ' This order sets the order of the top-level categories: Controllers, then APs, then
        ' Groups.
        SearchControllerName()
        SearchAPs()
        SearchGroups()
    End Sub
End Class
