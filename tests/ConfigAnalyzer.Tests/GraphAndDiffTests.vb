Imports Config_Analyzer.My
Imports Smrf.NodeXL.Visualization.Wpf

''' <summary>
''' The AP graph (dg) of a loaded set and the compare tool (DiffTool) with its Differences list.
''' </summary>
Public Class GraphAndDiffTests

    Public Sub New()
        MyProject.Forms.MDIMain.Show()
    End Sub

    <Fact>
    Public Sub GraphHoldsAVertexPerAPAndAnEdgePerNeighbour()
        Dim configSet As main = TestSet.Load("classic-wlc.txt")
        MyProject.Forms.MDIMain.toolGraph.PerformClick()
        Dim graph As dg = MyProject.Forms.dg
        graph.Button1.PerformClick()

        Dim node = CType(graph.ElementHost1.Child, NodeXLControl)
        Assert.Equal({"AP-01", "AP-02", "AP-03", "AP-04"}, node.Graph.Vertices.Select(Function(v) v.Name))
        ' Slot 0: each AP hears two others, one edge per "AP ... slot 0" line of the nearby lists.
        Assert.Equal(8, node.Graph.Edges.Count)
        Assert.Equal("AP-02", node.Graph.Edges(0).Vertex2.Name)
        ' Slot and layout redraw without an error; a zoom above 1 turns the mouse to zoom out.
        graph.cmbSlot.SelectedIndex = 1
        graph.cmbLayout.SelectedIndex = 0
        Assert.Equal(8, CType(graph.ElementHost1.Child, NodeXLControl).Graph.Edges.Count)
        graph.trkZoon.Value = 3
        GetType(dg).GetMethod("trkZoon_Scroll", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(graph, {Nothing, Nothing})
        Assert.Equal(MouseMode.ZoomOut, node.MouseMode)
        ' The AP group list holds the group names lower-cased; AP-01 and AP-02 are in Floor-1.
        graph.cmbAPlist.SelectedItem = "floor-1"
        graph.Button1.PerformClick()
        Assert.Equal({"AP-01", "AP-02"}, CType(graph.ElementHost1.Child, NodeXLControl).Graph.Vertices.Select(Function(v) v.Name))
        Assert.False(MyProject.Forms.ErrorBox.Visible, MyProject.Forms.ErrorBox.lblHeading.Text & MyProject.Forms.ErrorBox.txtDetails.Text)
        graph.Close()
        configSet.Close()
    End Sub

    <Fact>
    Public Sub DiffToolListsTheAPAndTheControllerVersionThatDiffer()
        Dim initial As main = TestSet.Load("classic-wlc.txt")
        ' The same file with a newer software version and AP-01 in Monitor mode.
        Dim final As main = TestSet.Load(TestSet.Changed("classic-wlc.txt", "Product Version.................................. 8.5.140.0", "Product Version.................................. 8.10.130.0",
                                                         "AP Mode ......................................... Local", "AP Mode ......................................... Monitor"))
        MyProject.Forms.MDIMain.DiffToolToolStripMenuItem.PerformClick()
        Dim tool As DiffTool = MyProject.Forms.DiffTool
        tool.cmbInitial.SelectedItem = initial.Text
        tool.cmbFinal.SelectedItem = final.Text
        tool.btnRunCheck.PerformClick()

        Dim lines = MyProject.Forms.Differences.lview.Items.Cast(Of ListViewItem).Select(Function(i) String.Join("|", i.SubItems.Cast(Of ListViewItem.ListViewSubItem).Select(Function(s) s.Text)))
        Assert.Equal({"AP|AP-01|Mode|Local|Monitor", "Controller|WLC-1|Software Version|8.5.140.0|8.10.130.0"}, lines)
        MyProject.Forms.Differences.Close()
        tool.Close()
        initial.Close()
        final.Close()
    End Sub

    <Fact>
    Public Sub DiffToolWantsTwoConfigSets()
        ' Sets other tests left open would count too.
        For Each open As Form In MyProject.Forms.MDIMain.MdiChildren
            open.Close()
        Next
        Dim configSet As main = TestSet.Load("classic-wlc.txt")
        MyProject.Forms.MDIMain.DiffToolToolStripMenuItem.PerformClick()
        Application.DoEvents()

        Assert.Equal("Not Enough Config Sets", MyProject.Forms.ErrorBox.lblHeading.Text)
        ' The tool closed itself after showing.
        Assert.DoesNotContain(MyProject.Forms.MDIMain.MdiChildren, Function(f) TypeOf f Is DiffTool)
        MyProject.Forms.ErrorBox.Close()
        configSet.Close()
    End Sub

End Class
