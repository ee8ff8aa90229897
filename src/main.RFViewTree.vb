' Builds the RF Stats and RF Health branches of the tvController tree from the form's controllers,
' ngcontrollers, APGroups and Flexgroups collections. LoadRFView adds both root nodes and, for
' each band, passes a child node to LoadRFViewStats or loadRFVIewHealth, which hang controller, AP
' group and flex group nodes beneath it. Node Tags carry indexes for whatever handles a selection:
' controllers and their group lists are read from index 1 upward, while the form-wide Flexgroups
' list is read from index 0. The loaders only add nodes, so calling LoadRFView again without
' clearing tvController adds duplicate roots.
Imports System.Windows.Forms

Imports Smrf.NodeXL.Visualization.Wpf
Imports Smrf.NodeXL.Core
Imports Smrf.NodeXL.Layouts
Imports System.Collections.ObjectModel

Imports System.Windows.Documents
Imports vb = Microsoft.VisualBasic

Partial Public Class main
    Inherits System.Windows.Forms.Form

    Public Sub LoadRFViewStatsSiteSummary()
        Dim main, other, child As New TreeNode
        Dim maingroups As New TreeNode
        Dim mainflex As New TreeNode
        Dim maincurr As New TreeNode
        Dim currgroup As New TreeNode
        Dim currflex As New TreeNode
    End Sub

    Public Sub LoadRFView()
        Dim main, other, child As New TreeNode
        Dim maingroups As New TreeNode
        Dim mainflex As New TreeNode
        Dim maincurr As New TreeNode

        Dim CurrentWLC, CurrentAP, CurrentAPG, CurrentFG, maphop, subMAPhop, First_MAP_First_RAP, x, z As Integer

        ' Both counts are tested even when the first is zero, since And does not short-circuit;
        ' with no controllers or no APs nothing is added to the tree.
        If controllers.Count > 0 And aps.Count > 0 Then

            main = tvController.Nodes.Add("", "RF Stats")
            child = main.Nodes.Add("", "Band 2.4 GHz")
            ' The second argument is 0 for the 2.4 GHz branch and 1 for 5 GHz; the two health
            ' branches below get no band argument, so loadRFVIewHealth builds the same node layout
            ' under each and only the parent text tells them apart.
            LoadRFViewStats(child, 0)
            child = main.Nodes.Add("", "Band 5 GHz")
            LoadRFViewStats(child, 1)

            other = tvController.Nodes.Add("", "RF Health")
            child = other.Nodes.Add("", "Band 2.4 GHz")
            loadRFVIewHealth(child)
            child = other.Nodes.Add("", "Band 5 GHz")
            loadRFVIewHealth(child)
        End If
    End Sub

    ''' <summary>
    ''' Fills one RF Health band node. With more than one entry in either controller list, it first
    ''' adds a Site Summary of form-wide groups and an Individual WLC View container; otherwise
    ''' per-controller content is attached straight to the band node.
    ''' </summary>
    Public Sub loadRFVIewHealth(ByVal child As TreeNode)

        Dim x, y, z As Integer
        Dim currap As New TreeNode
        Dim child_sitesummary As New TreeNode
        Dim child_site_zero As New TreeNode
        Dim child_individual As New TreeNode

        If controllers.Count > 1 Or ngcontrollers.Count > 1 Then
            child_sitesummary = child.Nodes.Add("", "Site Summary")

            If APGroups.Count > 0 Then
                child_site_zero = child_sitesummary.Nodes.Add("", "AP Groups")
                ' A form-wide AP group is tagged with its id, not its position, and groups holding
                ' no APs are left out.
                For Each GROUP As APGroup In APGroups
                    If GROUP.Aps.Count > 0 Then
                        currap = child_site_zero.Nodes.Add("", GROUP.Name)
                        currap.Tag = GROUP.id
                    End If
                Next
            End If

            If Flexgroups.Count > 0 Then
                child_site_zero = child_sitesummary.Nodes.Add("", "Flex Groups")
                ' Flexgroups is walked from 0, so the Tag is a zero-based index: the third entry
                ' gets Tag 2, whereas the per-controller flex group nodes below carry one-based
                ' positions.
                For x = 0 To Flexgroups.Count - 1 Step 1
                    If Flexgroups(x).JoinedAPs > 0 Then
                        currap = child_site_zero.Nodes.Add("", Flexgroups(x).name)
                        currap.Tag = x
                    End If
                Next
            End If

            child_site_zero = child_sitesummary.Nodes.Add("", "All APs")

            child_individual = child.Nodes.Add("", "Individual WLC View")
        Else
            child_individual = child
        End If

        ' controllers is indexed from 1 to Count, and controllers without APs get no nodes at all.
        For x = 1 To controllers.Count Step 1
            If (controllers(x).APs.Count > 0) Then
                If controllers.Count > 1 Or ngcontrollers.Count > 1 Then
                    currap = child_individual.Nodes.Add("", controllers(x).Name)
                    currap.Tag = x
                Else
                    ' With a single controller, currap is the band node itself, so the group nodes
                    ' become its direct children.
                    currap = child_individual
                End If


                If controllers(x).ApGroupsList.Count > 0 Then
                    child_site_zero = currap.Nodes.Add("", "AP Groups")
                    child_site_zero.Tag = x
                    For y = 1 To controllers(x).ApGroupsList.Count Step 1
                        If controllers(x).ApGroupsList(y).Aps.Count > 0 Then
                            ' Tag y is the group's one-based position in this controller's
                            ' ApGroupsList, so a handler needs both this Tag and the parent node's
                            ' Tag x to find the group.
                            child_site_zero.Nodes.Add("", controllers(x).ApGroupsList(y).Name).Tag = y
                        End If
                    Next

                End If

                If controllers(x).FlexGroups.Count > 0 Then
                    child_site_zero = currap.Nodes.Add("", "Flex Groups")
                    child_site_zero.Tag = x
                    z = controllers(x).FlexGroups.Count
                    For y = 1 To z Step 1
                        If controllers(x).FlexGroups(y).joinedaps > 0 Then
                            child_site_zero.Nodes.Add("", controllers(x).FlexGroups(y).Name).Tag = y
                        End If
                    Next
                End If

                child_site_zero = currap.Nodes.Add("", "All APs")

            End If
        Next
        ' Entries in ngcontrollers get AP Groups and All APs nodes but no Flex Groups node, and
        ' they are added under child_individual whether or not the multi-controller containers
        ' were created.
        For Each controller In ngcontrollers
            If controller.APCount > 0 Then
                currap = child_individual.Nodes.Add("", controller.Name)
                ' x still holds what the finished For loop left, controllers.Count + 1, so with
                ' three controllers every node here and its AP Groups node are tagged 4.
                currap.Tag = x


                If controller.ApGroupsList.Count > 0 Then
                    child_site_zero = currap.Nodes.Add("", "AP Groups")
                    child_site_zero.Tag = x
                    z = controller.ApGroupsList.Count
                    For y = 1 To z Step 1
                        If controller.ApGroupsList(y).Aps.Count > 0 Then
                            child_site_zero.Nodes.Add("", controller.ApGroupsList(y).Name).Tag = y
                        End If
                    Next

                End If

                child_site_zero = currap.Nodes.Add("", "All APs")
            End If
        Next


    End Sub
    ''' <summary>
    ''' Fills one RF Stats band node with per-controller views. Only controllers is consulted here,
    ''' so ngcontrollers never appear in the stats tree and the Individual WLC View container
    ''' depends on controllers.Count alone.
    ''' </summary>
    Public Sub LoadRFViewStats(child As TreeNode, slot As Integer)
        Dim currap, currchild, child_site_zero, main, other As New TreeNode
        Dim x, y, z, zz, num As Integer

        If controllers.Count > 1 Then
            ' child is a by-value parameter, so reassigning it only redirects where this method
            ' adds nodes; the caller's band node gains the container as its child.
            child = child.Nodes.Add("", "Individual WLC View")
        Else
            child = child
        End If

        z = controllers.Count
        ' The upper bound is evaluated once when the loop starts, so reusing z for group counts
        ' inside the body does not change how many controllers are visited.
        For x = 1 To z Step 1

            If (controllers(x).APs.Count > 0) Then
                If controllers.Count > 1 Then
                    currap = child.Nodes.Add("", controllers(x).Name)
                    currap.Tag = x
                Else
                    currap = child
                End If

                If controllers(x).ApGroupsList.Count > 0 Then
                    child_site_zero = currap.Nodes.Add("", "AP Groups")
                    child_site_zero.Tag = x
                    z = controllers(x).ApGroupsList.Count
                    For y = 1 To z Step 1
                        If controllers(x).ApGroupsList(y).Aps.Count > 0 Then
                            currchild = child_site_zero.Nodes.Add("", controllers(x).ApGroupsList(y).Name)
                            currchild.Tag = y
                        End If
                    Next

                End If

                If controllers(x).FlexGroups.Count > 0 Then
                    child_site_zero = currap.Nodes.Add("", "Flex Groups")
                    child_site_zero.Tag = x
                    num = controllers(x).FlexGroups.Count
                    For y = 1 To num Step 1
                        If controllers(x).FlexGroups(y).JoinedAPs > 0 Then
                            currchild = child_site_zero.Nodes.Add("", controllers(x).FlexGroups(y).Name)
                            currchild.Tag = y
                        End If
                    Next
                End If

                ' Client Distribution appears only when the controller has clients; its four AP
                ' group views are added even if ApGroupsList is empty, and the four flex views
                ' only when the controller has flex groups. The node text ends with a space, so
                ' any lookup by text must include it.
                If controllers(x).ClientCount > 0 Then
                    child_site_zero = currap.Nodes.Add("", "Client Distribution ")
                    child_site_zero.Tag = x

                    currchild = child_site_zero.Nodes.Add("", "AP Groups - SNR Count")
                    currchild.Tag = x
                    currchild = child_site_zero.Nodes.Add("", "AP Groups - SNR %")
                    currchild.Tag = x
                    currchild = child_site_zero.Nodes.Add("", "AP Groups - RSSI Count")
                    currchild.Tag = x
                    currchild = child_site_zero.Nodes.Add("", "AP Groups - RSSI %")
                    currchild.Tag = x
                    If controllers(x).FlexGroups.Count > 0 Then
                        currchild = child_site_zero.Nodes.Add("", "Flex Groups - SNR Count")
                        currchild.Tag = x
                        currchild = child_site_zero.Nodes.Add("", "Flex Groups - SNR %")
                        currchild.Tag = x
                        currchild = child_site_zero.Nodes.Add("", "Flex Groups - RSSI Count")
                        currchild.Tag = x
                        currchild = child_site_zero.Nodes.Add("", "Flex Groups - RSSI %")
                        currchild.Tag = x
                    End If
                End If

                ' Neighbor List is added for every controller with APs; its group branches repeat
                ' the filters used above, skipping AP groups without APs and flex groups with no
                ' joined APs.
                child_site_zero = currap.Nodes.Add("", "Neighbor List")
                child_site_zero.Tag = x

                If controllers(x).ApGroupsList.Count > 0 Then
                    currchild = child_site_zero.Nodes.Add("", "AP Groups Neighbours")
                    currchild.Tag = x

                    z = controllers(x).ApGroupsList.Count
                    For y = 1 To z Step 1
                        If controllers(x).ApGroupsList(y).Aps.Count > 0 Then
                            currchild.Nodes.Add("", controllers(x).ApGroupsList(y).Name).Tag = y
                        End If
                    Next
                End If

                If controllers(x).FlexGroups.Count > 0 Then
                    currchild = child_site_zero.Nodes.Add("", "Flex Groups Neighbours")
                    currchild.Tag = x

                    num = controllers(x).FlexGroups.Count
                    For y = 1 To num Step 1
                        If controllers(x).FlexGroups(y).JoinedAPs > 0 Then
                            currchild.Nodes.Add("", controllers(x).FlexGroups(y).Name).Tag = y
                        End If
                    Next
                End If

                ' These two views cover the whole controller, so they carry only the controller
                ' index.
                currchild = child_site_zero.Nodes.Add("", "Full List")
                currchild.Tag = x
                currchild = child_site_zero.Nodes.Add("", "Full List Band Comparison")
                currchild.Tag = x

                ' Unlike the earlier branches, the Channel View group entries are single leaves
                ' tagged with the controller index x, listing no individual groups.
                child_site_zero = currap.Nodes.Add("", "Channel View")
                child_site_zero.Tag = x

                If controllers(x).ApGroupsList.Count > 0 Then
                    currchild = child_site_zero.Nodes.Add("", "AP Groups")
                    currchild.Tag = x
                End If
                If controllers(x).FlexGroups.Count > 0 Then
                    currchild = child_site_zero.Nodes.Add("", "Flex Groups")
                    currchild.Tag = x
                End If
                ' All APs is left without a Tag, as in the health tree.
                child_site_zero = currap.Nodes.Add("", "All APs")
            End If
        Next
    End Sub


End Class
