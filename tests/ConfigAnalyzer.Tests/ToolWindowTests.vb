Imports System.Reflection
Imports Config_Analyzer.My

''' <summary>
''' The tool windows on a loaded set, each opened from MDIMain's menus and toolbar and driven by
''' its own buttons and handlers.
''' </summary>
Public Class ToolWindowTests

    Private ReadOnly parent As MDIMain = MyProject.Forms.MDIMain

    Public Sub New()
        parent.Show()
    End Sub

    <Fact>
    Public Sub SearchListsAPsByNameAndMacTheirCleanAirAndGroups()
        Dim configSet As main = TestSet.Load("classic-wlc.txt")

        ' AP-01 has a persistent interferer, so it is also listed under Clean Air.
        Dim found As TreeNode = Search("AP-01").Nodes(0)
        Assert.Equal("APs", found.Text)
        Assert.Equal({"AP Configuration", "AP Clean Air"}, Texts(found.Nodes))
        Assert.Equal({"AP-01"}, Texts(found.Nodes(1).Nodes))

        Assert.Equal({"AP-04 (Radio MAC address: 00:00:5e:00:53:84)"}, Texts(Search("00-00-5E-00-53-84").Nodes(0).Nodes(0).Nodes))

        found = Search("Floor").Nodes(0)
        Assert.Equal({"AP Groups - APs", "AP Groups - WLANs"}, Texts(found.Nodes))
        Assert.Equal("Floor-1@WLC-1", found.Nodes(1).Nodes(0).Tag)
        MyProject.Forms.Search.Close()
        configSet.Close()
    End Sub

    <Fact>
    Public Sub SearchHitsOfCleanAirAndAPGroupsAreMarkedInTheTreeAndReset()
        ' A set of both kinds: the UA Controllers branch stands before Access Points.
        Dim configSet As main = TestSet.Load("classic-wlc.txt", "ng-wlc.txt")
        Dim results As TreeView = Search("AP-01")
        results.SelectedNode = results.Nodes(0).Nodes(1).Nodes(0)
        Raise(results, "OnDoubleClick", EventArgs.Empty)
        Dim clean As TreeNode = configSet.tvController.SelectedNode
        Assert.Equal("Access Points\CleanAir Persistent Devices\AP-01", clean.FullPath)
        Assert.Equal(System.Drawing.Color.Yellow, clean.BackColor)

        results = Search("Floor")
        results.SelectedNode = results.Nodes(0).Nodes(0).Nodes(0)
        Raise(results, "OnDoubleClick", EventArgs.Empty)
        Dim group As TreeNode = configSet.tvController.SelectedNode
        Assert.Equal("Controllers\WLC-1\AP Groups\AP Groups - APs\Floor-1", group.FullPath)
        Assert.Equal(System.Drawing.Color.Yellow, group.BackColor)
        Assert.Equal(System.Drawing.Color.White, clean.BackColor)
        ' Closing the window takes the mark away.
        MyProject.Forms.Search.Close()
        Assert.Equal(System.Drawing.Color.White, group.BackColor)
        configSet.Close()
    End Sub

    <Fact>
    Public Sub ClosingSearchAfterAnotherSetCameToTheFrontClearsTheMarkInItsOwnSet()
        Dim first As main = TestSet.Load("classic-wlc.txt")
        Dim results As TreeView = Search("AP-04")
        results.SelectedNode = results.Nodes(0).Nodes(0).Nodes(0)
        Raise(results, "OnDoubleClick", EventArgs.Empty)
        Dim marked As TreeNode = first.tvController.SelectedNode
        ' The next-generation set's Access Points branch holds two APs, fewer than AP-04's index.
        Dim second As main = TestSet.Load("ng-wlc.txt")
        MyProject.Forms.Search.Close()
        Assert.Equal(System.Drawing.Color.White, marked.BackColor)
        Assert.Same(second, parent.CurrentConfigSet)
        second.Close()
        first.Close()
    End Sub

    <Fact>
    Public Sub ProfilesShowTheRadioProfilesAndRecalculateThePredictedOnes()
        Dim configSet As main = TestSet.Load("classic-wlc.txt")
        ' Opening the window twice lists each AP once.
        parent.toolProfiles.PerformClick()
        parent.toolProfiles.PerformClick()
        Dim form As profiles = MyProject.Forms.profiles
        Assert.Equal(4, form.gridProfiles24.Rows.Count)
        Assert.Equal(4, form.gridProfiles5.Rows.Count)
        Assert.Equal({"AP-01", "PASSED", "NA"}, Cells(form.gridProfiles24.Rows(0)).Take(3))

        ' AP-01's 2.4 GHz radio: noise -95 dBm and 2 % interference on its channel, TX 3 % + RX 2 %.
        form.numNoise.Value = -95
        form.numLoad.Value = 4
        form.btnRecalculate.PerformClick()
        With form.gridProfiles24.Rows(0)
            Assert.Equal("FAILED", .Cells("colNoiseP").Value)
            Assert.Equal("PASSED", .Cells("colInterfP").Value)
            Assert.Equal("FAILED", .Cells("colLoadP").Value)
            Assert.Equal("PASSED", .Cells("colCoverageP").Value)
        End With
        form.Close()
        configSet.Close()
    End Sub

    <Fact>
    Public Sub RFGroupsListTheGroupsAndRegroupAtANewThreshold()
        ' Loaded from a copy in the temporary folder: the groups export goes beside it.
        Dim loaded As String = TestSet.Changed("classic-wlc.txt")
        Dim configSet As main = TestSet.Load(loaded)
        MySettings.Default.ExportRFGroups = True
        Try
            parent.toolRFGroups.PerformClick()
        Finally
            MySettings.Default.Reload()
        End Try
        Assert.Equal("RF Groups per Band, at -80 dBm", File.ReadAllLines(loaded & "-RFGRoups.csv")(0))
        Dim form As rfgroupsform = MyProject.Forms.rfgroupsform
        Assert.Equal({"1 AP-01", "1 AP-02", "1 AP-03", "1 AP-04"}, GroupRows(form.grdRFGBG))

        ' At -60 dBm only AP-01/AP-02 and AP-03/AP-04 hear each other on 2.4 GHz.
        form.numNewRFGroupthreshold.Value = -60
        form.btnRecalculate.PerformClick()
        Assert.Equal({"1 AP-01", "1 AP-02", "2 AP-03", "2 AP-04"}, GroupRows(form.grdRFGBG))
        form.Close()
        configSet.Close()
    End Sub

    <Fact>
    Public Sub RFProblemFinderCalculatesTheIndexAndTheHealth()
        Dim configSet As main = TestSet.Load("classic-wlc.txt")
        ' The index is recalculated also once the set's RF groups are built.
        parent.toolRFGroups.PerformClick()
        MyProject.Forms.rfgroupsform.Close()
        parent.RFAnalysisToolStripMenuItem.PerformClick()
        Dim form As rfproblemfinder = MyProject.Forms.rfproblemfinder
        ' Each radio's 12 % channel utilization is above the 10 % threshold, weight 10.
        Dim row As DataGridViewRow = ApRow(form.grdRFGBG, "AP-01")
        Assert.Equal(120, row.Cells("colRFIndexRadioUtilization").Value)
        Assert.Equal(4, form.grdRFGA.Rows.Count)

        form.numUsage.Value = 20
        form.Button1.PerformClick()
        Assert.Equal(0, ApRow(form.grdRFGBG, "AP-01").Cells("colRFIndexRadioUtilization").Value)

        form.TabControl1.SelectedIndex = 2
        form.Button1.PerformClick()
        Assert.Equal(4, form.gridRFHB.Rows.Count)
        Assert.Equal(80, ApRow(form.gridRFHB, "AP-01").Cells("colRFHealthB").Value)
        form.Close()
        configSet.Close()
    End Sub

    <Fact>
    Public Sub TPCPredictorShowsEachRoundAndRecalculates()
        Dim configSet As main = TestSet.Load("classic-wlc.txt")
        parent.TPCPredictorToolStripMenuItem.PerformClick()
        Dim form As tpcpredictor = MyProject.Forms.tpcpredictor
        ' Name, MAC, current level and power, then level and power for each of 3 rounds. The
        ' sample's APs hear too few neighbours for a new level.
        Assert.Equal(10, form.grdRFGBG.Columns.Count)
        Assert.Equal({"AP-01", "00:00:5e:00:53:81", "3", "17", "-1", "No Enough Neigh"}, Cells(form.grdRFGBG.Rows(0)).Take(6))
        ' A round whose level differs from the current one is marked on its own cells only.
        Assert.Equal(System.Drawing.Color.Aquamarine, form.grdRFGBG.Rows(0).Cells(4).Style.BackColor)
        Assert.True(form.grdRFGBG.Rows(0).Cells(0).Style.BackColor.IsEmpty)

        form.numIterations.Value = 1
        form.Button1.PerformClick()
        Assert.Equal(6, form.grdRFGBG.Columns.Count)
        Assert.Equal(4, form.grdRFGBG.Rows.Count)
        form.Close()
        configSet.Close()
    End Sub

    <Fact>
    Public Sub RoamingPredictionTakesAPsFromTheNeighborsGridAndCalculates()
        Dim configSet As main = TestSet.Load("classic-wlc.txt")
        configSet.tbControllers.SelectedTab = configSet.TabPage2
        configSet.tvNearby.Nodes(0).Expand()
        ' From AP-02 to AP-01: AP-02 is heard by AP-01, AP-01 by AP-02.
        DoubleClickNeighbor(configSet, "AP-01", "AP-02")
        DoubleClickNeighbor(configSet, "AP-02", "AP-01")
        Dim form As roaming_prediction = MyProject.Forms.roaming_prediction
        Assert.Equal({"AP-02", "↓", "AP-01", "↓"}, form.gridRoaming.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells(0).Value)))
        Assert.Equal(4, form.lstAP.Items.Count)

        form.btnCalculate.PerformClick()
        ' Both at level 3 (17 dBm) on channels 6 and 1, AP-02 heard at -52 dBm; the signals are
        ' taken at 80 % of the way.
        With form.gridRoaming.Rows(1)
            Assert.Equal("OK", .Cells(1).Value)
            Assert.Equal(-52.2, CDbl(.Cells(3).Value), 6)
            Assert.Equal(-34.8, CDbl(.Cells(4).Value), 6)
        End With
        form.numIntersection.Value = 20
        form.btnCalculate.PerformClick()
        Assert.Equal("From AP > -70, Destination AP not 10 dBm better at intersection point", form.gridRoaming.Rows(1).Cells(1).Value)
        form.Close()
        configSet.Close()
    End Sub

    <Fact>
    Public Sub MessageActivationTurnsABestPracticeOffForTheNextLoad()
        parent.MessageActivationToolStripMenuItem.PerformClick()
        Dim form As msgActivationList = MyProject.Forms.msgActivationList
        Assert.Equal(messages.messagesClassDB.Count, form.grdMessages.Rows.Count)
        Dim row As Integer = messages.messagesClassDB.FindIndex(Function(m) m.ID = 30057)
        Dim toggle As Action = Sub() Raise(form.grdMessages, "OnCellContentClick", New DataGridViewCellEventArgs(1, row))

        toggle()
        Try
            Assert.Equal(False, form.grdMessages.Rows(row).Cells(1).Value)
            Assert.DoesNotContain(parent.BestPracticesLists.General, Function(b) b.bestPracticesID = 30057)
            Dim configSet As main = TestSet.Load("classic-wlc.txt")
            Dim general As List(Of Integer) = configSet.controllers(1).BestPractices.General
            Assert.DoesNotContain(30057, general)
            Assert.Contains(30061, general)
            configSet.Close()
            ' Closing the window saves the catalogue, and the next start reads it back.
            form.Close()
            messages.loadMessagesClassDB()
            Assert.False(messages.messagesClassDB.Single(Function(m) m.ID = 30057).Activated)
            Assert.DoesNotContain(parent.BestPracticesLists.General, Function(b) b.bestPracticesID = 30057)
        Finally
            parent.MessageActivationToolStripMenuItem.PerformClick()
            form = MyProject.Forms.msgActivationList
            toggle = Sub() Raise(form.grdMessages, "OnCellContentClick", New DataGridViewCellEventArgs(1, row))
            toggle()
            form.Close()
        End Try
        Assert.True(messages.messagesClassDB(row).Activated)
    End Sub

    <Fact>
    Public Sub MessageActivationTurnsANextGenerationFindingOutOfItsCompliance()
        parent.MessageActivationToolStripMenuItem.PerformClick()
        Dim form As msgActivationList = MyProject.Forms.msgActivationList
        Dim toggle As Action = Sub() Raise(form.grdMessages, "OnCellContentClick", New DataGridViewCellEventArgs(1, messages.messagesClassDB.FindIndex(Function(m) m.ID = 230058)))
        toggle()
        Try
            Dim configSet As main = TestSet.Load("ng-wlc.txt")
            Assert.DoesNotContain(230058, configSet.ngcontrollers(0).BestPractices.General)
            configSet.tvController.SelectedNode = configSet.tvController.Nodes(0).Nodes(0).Nodes.Cast(Of TreeNode).Single(Function(n) n.Text = "Best Practices")
            Dim general = configSet.gridInfo.Rows.Cast(Of DataGridViewRow).Single(Function(r) CStr(r.Cells(1).Value) = "General")
            Assert.Equal(String.Format("{0:##0}", 100 - general.Cells(5).Value * 100 / general.Cells(3).Value) & "%", general.Cells(2).Value)
            configSet.Close()
        Finally
            toggle()
            form.Close()
        End Try
    End Sub

    <Fact>
    Public Sub APInfoShowsTheAPFromTheAPGridAndTheNearbyTree()
        Dim configSet As main = TestSet.Load("classic-wlc.txt")
        ' Selecting the tree's "Access Points" shows the AP grid with the first AP current.
        configSet.tvController.SelectedNode = configSet.tvController.Nodes(1)
        configSet.ShowAPInfoToolStripMenuItem.PerformClick()
        Dim text As String = MyProject.Forms.apinfo.txtInfo.Text
        Assert.StartsWith("AP Name: " & vbTab & vbTab & "AP-01", text)
        Assert.Contains("  Channel Noise:" & vbTab & "1 -95 dBm, ", text)
        Assert.Contains("  Persistent Devices:" & vbTab & "Microwave Oven 36 Ch, ", text)

        configSet.tbControllers.SelectedTab = configSet.TabPage2
        configSet.tvNearby.Nodes(0).Expand()
        configSet.tvNearby.SelectedNode = ApNode(configSet, "AP-03")
        configSet.ShowAPInfoToolStripMenuItem1.PerformClick()
        Assert.StartsWith("AP Name: " & vbTab & vbTab & "AP-03", MyProject.Forms.apinfo.txtInfo.Text)
        MyProject.Forms.apinfo.Close()
        configSet.Close()
    End Sub

    Private Function Search(ByVal text As String) As TreeView
        parent.SearchBox.Text = text
        parent.FindToolStripMenuItem.PerformClick()
        Return MyProject.Forms.Search.tvSearch
    End Function

    Private Shared Function Texts(ByVal nodes As TreeNodeCollection) As IEnumerable(Of String)
        Return nodes.Cast(Of TreeNode).Select(Function(n) n.Text)
    End Function

    Private Shared Function Cells(ByVal row As DataGridViewRow) As IEnumerable(Of String)
        Return row.Cells.Cast(Of DataGridViewCell).Select(Function(c) CStr(c.Value))
    End Function

    Private Shared Function GroupRows(ByVal grid As DataGridView) As IEnumerable(Of String)
        Return grid.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells(0).Value) & " " & CStr(r.Cells(1).Value))
    End Function

    Private Shared Function ApRow(ByVal grid As DataGridView, ByVal name As String) As DataGridViewRow
        Return grid.Rows.Cast(Of DataGridViewRow).Single(Function(r) CStr(r.Cells(0).Value) = name)
    End Function

    Private Shared Function ApNode(ByVal configSet As main, ByVal name As String) As TreeNode
        Return configSet.tvNearby.Nodes(0).Nodes.Cast(Of TreeNode).Single(Function(n) n.Text = name)
    End Function

    ''' <summary>
    ''' Selects the AP in the nearby tree and double-clicks the row of its neighbour.
    ''' </summary>
    Private Shared Sub DoubleClickNeighbor(ByVal configSet As main, ByVal ap As String, ByVal neighbor As String)
        configSet.tvNearby.SelectedNode = ApNode(configSet, ap)
        Dim row As DataGridViewRow = configSet.gridNeighbors.Rows.Cast(Of DataGridViewRow).First(Function(r) CStr(r.Cells(0).Value) = neighbor)
        Raise(configSet.gridNeighbors, "OnCellDoubleClick", New DataGridViewCellEventArgs(0, row.Index))
    End Sub

    ''' <summary>
    ''' Raises a control's event as a click on it does.
    ''' </summary>
    Private Shared Sub Raise(ByVal control As Control, ByVal method As String, ByVal e As EventArgs)
        control.GetType().GetMethod(method, BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(control, {e})
    End Sub

End Class
