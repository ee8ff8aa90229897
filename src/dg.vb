' Shows a graph of access points from MDIMain.CurrentConfigSet inside a NodeXL WPF control hosted
' on this form: one vertex per access point, one edge per "seeme" entry on the chosen slot. Load
' creates the control and fills the selectors. Draw then builds vertices sized by the chosen
' metric, followed by edges colored by GetdBMColor from nearPower readings. The layout, weight and
' button handlers clear the graph before calling Draw again, while the zoom and scale trackbars
' only redraw. Draw writes each access point's vertex position back into the shared config set,
' and its edge pass relies on those values from the same call.
Imports Smrf.NodeXL.Visualization
Imports Smrf.NodeXL.Visualization.Wpf
Imports Smrf.NodeXL.Core
Imports Smrf.NodeXL.Layouts



Public Class dg

    ''' <summary>
    ''' Created in dg_Load and used by every handler; only chkWeight_CheckedChanged checks it for
    ''' Nothing before use.
    ''' </summary>
    Dim node As Smrf.NodeXL.Visualization.Wpf.NodeXLControl
    Private Sub dg_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        Dim APGroupDic As New Dictionary(Of String, String)
        Try
            node = New NodeXLControl
            ElementHost1.Child = node
            ' Setting this index raises cmbLayout_SelectedIndexChanged, which builds a graph only
            ' when the control reports IsLoaded and is not already laying out.
            Me.cmbLayout.SelectedIndex = 1
            Me.cmbAPType.SelectedIndex = 0
            Me.cmbSlot.SelectedIndex = 0
            ' Index 0 is selected before the group names are appended, so it refers to an entry
            ' already in the list; Draw treats index 0 as no group filter.
            Me.cmbAPlist.SelectedIndex = 0

            For Each groupname As String In MDIMain.CurrentConfigSet.APGroupDic.Keys
                cmbAPlist.Items.Add(groupname)
            Next

        Catch ex As Exception
            ' A StackTrace created here has the current method at frame 0, so the reported name is
            ' this handler's own.
            Dim st As New StackTrace
            Dim sf As StackFrame = st.GetFrame(0)
            ErrorBox.notify("Graph  Processing", "Error on " & sf.GetMethod.Name, "Please send config file to support-team@mailhost.example." & vbCrLf & vbCrLf & "Exception message:" & vbCrLf & ex.Message, "Graph Draw" & vbCrLf & ex.StackTrace)
            MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesenh.Add(New MessageItem(10011, "Exception catch parsing file " & sf.GetMethod.Name))
        End Try

    End Sub

    ''' <summary>
    ''' Uses the absolute value of the reading, so -52 and 52 give the same color. Each whole number
    ''' from 35 to 75 has its own shade, passing through the named Maroon, DarkOrange, Yellow and
    ''' Aqua at 35, 42, 52 and 66. For example, -52 becomes 52 and returns Yellow.
    ''' </summary>
    Function GetdBMColor(dbm As Integer) As Color
        Select Case Math.Abs(dbm)
            Case 35
                GetdBMColor = Color.Maroon
            Case 36
                GetdBMColor = Color.FromArgb(255, 149, 21, 0)
            Case 37
                GetdBMColor = Color.FromArgb(255, 170, 43, 0)
            Case 38
                GetdBMColor = Color.FromArgb(255, 191, 64, 0)
            Case 39
                GetdBMColor = Color.FromArgb(255, 212, 85, 0)
            Case 40
                GetdBMColor = Color.FromArgb(255, 234, 107, 0)
            Case 41
                GetdBMColor = Color.FromArgb(255, 255, 128, 0)
            Case 42
                GetdBMColor = Color.DarkOrange
            Case 43
                GetdBMColor = Color.FromArgb(255, 255, 151, 0)
            Case 44
                GetdBMColor = Color.FromArgb(255, 255, 163, 0)
            Case 45
                GetdBMColor = Color.FromArgb(255, 255, 174, 0)
            Case 46
                GetdBMColor = Color.FromArgb(255, 255, 186, 0)
            Case 47
                GetdBMColor = Color.FromArgb(255, 255, 197, 0)
            Case 48
                GetdBMColor = Color.FromArgb(255, 255, 209, 0)
            Case 49
                GetdBMColor = Color.FromArgb(255, 255, 220, 0)
            Case 50
                GetdBMColor = Color.FromArgb(255, 255, 232, 0)
            Case 51
                GetdBMColor = Color.FromArgb(255, 255, 243, 0)
            Case 52
                GetdBMColor = Color.Yellow
            Case 53
                GetdBMColor = Color.FromArgb(255, 212, 255, 11)
            Case 54
                GetdBMColor = Color.FromArgb(255, 170, 255, 21)
            Case 55
                GetdBMColor = Color.FromArgb(255, 128, 255, 32)
            Case 56
                GetdBMColor = Color.FromArgb(255, 85, 255, 43)
            Case 57
                GetdBMColor = Color.FromArgb(255, 43, 255, 53)
            Case 58
                GetdBMColor = Color.FromArgb(255, 0, 255, 64)
            Case 59
                GetdBMColor = Color.FromArgb(255, 0, 255, 88)
            Case 60
                GetdBMColor = Color.FromArgb(255, 0, 255, 112)
            Case 61
                GetdBMColor = Color.FromArgb(255, 0, 255, 136)
            Case 62
                GetdBMColor = Color.FromArgb(255, 0, 255, 159)
            Case 63
                GetdBMColor = Color.FromArgb(255, 0, 255, 183)
            Case 64
                GetdBMColor = Color.FromArgb(255, 0, 255, 207)
            Case 65
                GetdBMColor = Color.FromArgb(255, 0, 255, 231)
            Case 66
                GetdBMColor = Color.Aqua
            Case 67
                GetdBMColor = Color.FromArgb(255, 0, 241, 254)
            Case 68
                GetdBMColor = Color.FromArgb(255, 1, 228, 252)
            Case 69
                GetdBMColor = Color.FromArgb(255, 1, 214, 251)
            Case 70
                GetdBMColor = Color.FromArgb(255, 1, 200, 249)
            Case 71
                GetdBMColor = Color.FromArgb(255, 2, 187, 248)
            Case 72
                GetdBMColor = Color.FromArgb(255, 2, 173, 246)
            Case 73
                GetdBMColor = Color.FromArgb(255, 2, 159, 245)
            Case 74
                GetdBMColor = Color.FromArgb(255, 2, 146, 244)
            Case 75
                GetdBMColor = Color.FromArgb(255, 3, 132, 242)
            ' Readings stronger than 75 share the color of 75, so -80 and -75 look alike.
            Case Is > 75
                GetdBMColor = Color.FromArgb(255, 3, 132, 242)
            ' Together with the case above, this covers every other integer, so the function
            ' always assigns a color. Math.Abs throws OverflowException for Integer.MinValue
            ' before any case is tested.
            Case Is < 35
                GetdBMColor = Color.Maroon
        End Select

    End Function
    ''' <summary>
    ''' Draw only adds to the existing vertex and edge collections, so the graph is cleared first to
    ''' avoid duplicates.
    ''' </summary>
    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs) Handles Button1.Click
        node.ClearGraph()
        Draw()
    End Sub

    Private Sub DisableControls()
        Me.cmbLayout.Enabled = False
        Me.Button1.Enabled = False
        Me.trkZoon.Enabled = False
        Me.trkScale.Enabled = False
    End Sub

    ''' <summary>
    ''' Called at the end of a Draw that succeeds; a failed Draw leaves these controls as they were.
    ''' </summary>
    Private Sub EnableControls()
        Me.cmbLayout.Enabled = True
        Me.Button1.Enabled = True
        Me.trkZoon.Enabled = True
        Me.trkScale.Enabled = True
    End Sub

    ''' <summary>
    ''' The trackbar value becomes GraphZoom directly. Any value other than 1 switches the mouse to
    ''' ZoomOut mode, and 1 restores Select.
    ''' </summary>
    Private Sub trkZoon_Scroll(sender As System.Object, e As System.EventArgs) Handles trkZoon.Scroll
        node.GraphZoom = Me.trkZoon.Value
        If Me.trkZoon.Value <> 1 Then
            node.MouseMode = MouseMode.ZoomOut
        Else
            node.MouseMode = MouseMode.Select
        End If
        node.DrawGraph(True)
    End Sub

    ''' <summary>
    ''' Changes only the drawing scale and redraws the existing graph without rebuilding it.
    ''' </summary>
    Private Sub TrackBar1_Scroll(sender As System.Object, e As System.EventArgs) Handles trkScale.Scroll
        node.GraphScale = Me.trkScale.Value
        node.DrawGraph(True)
    End Sub

    ''' <summary>
    ''' Works in two passes. The first creates vertices for the access points that pass the group
    ''' filter and records where each one landed. The second adds edges from each vertex's seeme
    ''' list on the selected slot.
    ''' </summary>
    Private Sub Draw()
        Try
            Dim SeemeVertex As Vertex
            Dim SeemeVertexColl As VertexCollection
            Dim SeemeEdgeColl As EdgeCollection
            Dim APVertex As Vertex
            Dim SeemeEdge As Edge
            Dim ap, sl, i, sm As Integer
            Dim substr As Integer
            Dim v As Vertex
            APVertex = New Vertex
            SeemeVertexColl = node.Graph.Vertices
            SeemeEdgeColl = node.Graph.Edges
            sl = Me.cmbSlot.SelectedIndex
            node.ShowVertexToolTips = True
            Dim AP_Dic As Dictionary(Of Integer, IVertex) = New Dictionary(Of Integer, IVertex)()

            For i = 0 To MDIMain.CurrentConfigSet.aps.Count - 1
                ' Item 0 is "All APs", so index 0 disables the group filter; any other item is
                ' matched against the AP's group name, lower-cased as the APGroupDic keys are.
                If Me.cmbAPlist.SelectedIndex = 0 Or LCase(MDIMain.CurrentConfigSet.aps(i).groupname) = Me.cmbAPlist.SelectedItem Then
                    SeemeVertex = New Vertex()
                    ' Chooses the vertex radius. Index 0 keeps the default size, 3 uses total
                    ' utilization, 1 uses channel noise, 2 uses channel interference and 4 uses
                    ' attached clients. Any other index sets no shape or size.
                    Select Case Me.cmbAPType.SelectedIndex
                        Case 0  'static sizing
                            SeemeVertex.SetValue(ReservedMetadataKeys.PerVertexShape, VertexShape.Circle)
                        Case 3
                            SeemeVertex.SetValue(ReservedMetadataKeys.PerVertexShape, VertexShape.Circle)
                            SeemeVertex.SetValue(ReservedMetadataKeys.PerColor, Color.Black)
                            SeemeVertex.SetValue(ReservedMetadataKeys.PerVertexRadius, 10.0F)
                            ' The radius equals the absolute utilization, so a utilization of 25
                            ' gives radius 25 and zero gives radius 0.
                            SeemeVertex.SetValue(ReservedMetadataKeys.PerVertexRadius, CSng(Math.Abs(MDIMain.CurrentConfigSet.aps(i).slot(Me.cmbSlot.SelectedIndex).TotalUtilization)))

                        Case 1
                            SeemeVertex.SetValue(ReservedMetadataKeys.PerVertexShape, VertexShape.Circle)
                            SeemeVertex.SetValue(ReservedMetadataKeys.PerColor, Color.Black)
                            ' Scans noise entries for the one on the slot's current channel. If
                            ' several match, the last one sets the radius; if none match, the
                            ' radius stays at the control's default. A -92 dBm entry gives radius
                            ' 102.
                            For sm = 1 To MDIMain.CurrentConfigSet.aps(i).slot(sl).ChannelNoise.Count()
                                If MDIMain.CurrentConfigSet.aps(i).slot(sl).ChannelNoise(sm).channel_num = MDIMain.CurrentConfigSet.aps(i).slot(sl).Channel Then

                                    SeemeVertex.SetValue(ReservedMetadataKeys.PerVertexRadius, CSng(Math.Abs(MDIMain.CurrentConfigSet.aps(i).slot(Me.cmbSlot.SelectedIndex).ChannelNoise(sm).dbm)) + 10)
                                End If
                            Next
                        Case 2

                            SeemeVertex.SetValue(ReservedMetadataKeys.PerVertexShape, VertexShape.Circle)
                            SeemeVertex.SetValue(ReservedMetadataKeys.PerColor, Color.Black)
                            ' Same channel match as the noise case, using the interference
                            ' percentage: 15 gives radius 25.
                            For sm = 1 To MDIMain.CurrentConfigSet.aps(i).slot(sl).ChannelInterference.Count()
                                If MDIMain.CurrentConfigSet.aps(i).slot(sl).ChannelInterference(sm).channel_num = MDIMain.CurrentConfigSet.aps(i).slot(sl).Channel Then

                                    SeemeVertex.SetValue(ReservedMetadataKeys.PerVertexRadius, CSng(Math.Abs(MDIMain.CurrentConfigSet.aps(i).slot(Me.cmbSlot.SelectedIndex).ChannelInterference(sm).percentage)) + 10)
                                End If
                            Next
                        Case 4
                            SeemeVertex.SetValue(ReservedMetadataKeys.PerVertexShape, VertexShape.Circle)
                            ' Seven attached clients give radius 17.
                            SeemeVertex.SetValue(ReservedMetadataKeys.PerVertexRadius, MDIMain.CurrentConfigSet.aps(i).slot(sl).AttachedClients + 10)
                    End Select
                    SeemeVertex.SetValue(ReservedMetadataKeys.PerVertexToolTip, MDIMain.CurrentConfigSet.aps(i).name)
                    SeemeVertex.Name = MDIMain.CurrentConfigSet.aps(i).name
                    ' The access point index is kept on the vertex so the edge pass can find its
                    ' seeme list and look it up in AP_Dic.
                    SeemeVertex.Tag = i
                    ' Any slot selection other than 0 counts seeme entries on slot 1, while the
                    ' edge pass reads the selected slot itself.
                    If sl = 0 Then
                        substr = MDIMain.CurrentConfigSet.aps(i).slot(0).seeme.Count
                    Else
                        substr = MDIMain.CurrentConfigSet.aps(i).slot(1).seeme.Count
                    End If
                    ' A vertex is kept when it has seeme entries or the isolated filter is off.
                    ' Its position in the collection is stored on the access point, and -1 marks a
                    ' skipped one. Access points outside the group filter are not touched, so
                    ' their vertex value can remain from an earlier Draw. That is why the edge
                    ' pass also checks AP_Dic.
                    If substr > 0 Or Me.chkFilterIsolated.Checked = False Then
                        SeemeVertexColl.Add(SeemeVertex)
                        ' Keys are unique because each loop index is visited once, so Add cannot
                        ' meet a duplicate here.
                        AP_Dic.Add(i, SeemeVertex)
                        MDIMain.CurrentConfigSet.aps(i).vertex = SeemeVertexColl.Count - 1
                    Else
                        MDIMain.CurrentConfigSet.aps(i).vertex = -1
                    End If

                End If
            Next

            ' An edge is added for every seeme pointer whose target is in the graph. If two access
            ' points list each other, the pair gets two undirected edges. The color and weight
            ' come from the target's nearPower at the pointer's Position.
            For Each v In SeemeVertexColl
                substr = MDIMain.CurrentConfigSet.aps(v.Tag).slot(sl).seeme.Count
                If substr > 0 Then
                    For Each p As SeemePointer In MDIMain.CurrentConfigSet.aps(v.Tag).slot(sl).seeme
                        If MDIMain.CurrentConfigSet.aps(p.APIndex).vertex > -1 Then
                            If AP_Dic.ContainsKey(p.APIndex) Then

                                APVertex = AP_Dic(p.APIndex)
                                SeemeEdge = New Edge(v, APVertex, False)
                                ap = MDIMain.CurrentConfigSet.aps(p.APIndex).slot(sl).nearPower(p.Position)
                                SeemeEdge.SetValue(ReservedMetadataKeys.PerColor, GetdBMColor(ap))
                                If Me.chkWeight.Checked Then
                                    ' With ap = -60 the weight is 68 and the color is
                                    ' GetdBMColor's shade for 60.
                                    SeemeEdge.SetValue(ReservedMetadataKeys.EdgeWeight, CDbl(128 + ap))
                                End If
                                SeemeEdgeColl.Add(SeemeEdge)

                            End If
                        End If
                    Next

                    ' At this point adjacency counts this vertex's new edges plus edges added by
                    ' vertices processed earlier. A vertex whose seeme targets are all missing is
                    ' marked as a red sphere. Vertices with no seeme entries never reach this
                    ' check.
                    If v.AdjacentVertices.Count = 0 Then
                        v.SetValue(ReservedMetadataKeys.PerVertexShape, VertexShape.Sphere)
                        v.SetValue(ReservedMetadataKeys.PerColor, Color.Red)
                    End If
                End If

            Next

            AP_Dic.Clear()
            ' Lays out and renders the graph built above; EnableControls is reached only when
            ' nothing threw.
            node.DrawGraph(True)
            EnableControls()
        Catch ex As Exception
            ' Reports and logs the failure the same way as dg_Load, naming Draw as the method.
            Dim st As New StackTrace
            Dim sf As StackFrame = st.GetFrame(0)
            ErrorBox.notify("Graph  Processing", "Error on " & sf.GetMethod.Name, "Please send config file to support-team@mailhost.example." & vbCrLf & vbCrLf & "Exception message:" & vbCrLf & ex.Message, "Graph Draw" & vbCrLf & ex.StackTrace)
            MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesenh.Add(New MessageItem(10011, "Exception catch parsing file " & sf.GetMethod.Name))


        End Try
    End Sub


    ''' <summary>
    ''' Rebuilds only when the control is loaded and no layout is running. chkWeight is enabled only
    ''' for the Fruchterman Reingold choice. Text matching no case keeps the previous layout but
    ''' still redraws.
    ''' </summary>
    Private Sub cmbLayout_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cmbLayout.SelectedIndexChanged
        If node.IsLayingOutGraph = False And node.IsLoaded = True Then
            node.ClearGraph()
            Me.chkWeight.Enabled = False
            Select Case Me.cmbLayout.SelectedItem
                Case "Circle"
                    node.Layout = New CircleLayout
                Case "Fruchterman Reingold"
                    node.Layout = New FruchtermanReingoldLayout
                    Me.chkWeight.Enabled = True
                Case "Grid"
                    node.Layout = New GridLayout
                Case "Polar Absolute"
                    node.Layout = New PolarAbsoluteLayout
                Case "Polar"
                    node.Layout = New PolarLayout
                Case "Random"
                    node.Layout = New RandomLayout
                Case "Sinusoid Horizontal"
                    node.Layout = New SinusoidHorizontalLayout
                Case "Sinusoid Vertical"
                    node.Layout = New SinusoidVerticalLayout
                Case "Spiral"
                    node.Layout = New SpiralLayout
            End Select
            Draw()
        End If
    End Sub

    ''' <summary>
    ''' Rebuilding is needed because EdgeWeight values are set only while Draw creates the edges.
    ''' </summary>
    Private Sub chkWeight_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkWeight.CheckedChanged
        If Not IsNothing(node) Then
            node.ClearGraph()
            Draw()
        End If
    End Sub

End Class
