''' <summary>
''' The controller tree of a loaded classic set: a node is selected as a click selects it
''' (main.ControllerSelection.vb / main.TreeSelection.vb dispatch), then gridInfo is read.
''' </summary>
Public Class ControllerViewTests

    Public Sub New()
        Config_Analyzer.My.MyProject.Forms.MDIMain.Show()
    End Sub

    Private Shared Sub SelectNode(ByVal configSet As main, ByVal ParamArray path() As String)
        Dim nodes As TreeNodeCollection = configSet.tvController.Nodes
        Dim found As TreeNode = Nothing
        For Each text As String In path
            found = nodes.Cast(Of TreeNode).First(Function(n) n.Text = text)
            nodes = found.Nodes
        Next
        configSet.tvController.SelectedNode = found
    End Sub

    Private Shared Function Column(ByVal configSet As main, ByVal index As Integer) As List(Of String)
        Return configSet.gridInfo.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells(index).Value)).ToList()
    End Function

    <Fact>
    Public Sub FlexGroupApsNodeListsTheGroupsAPs()
        Dim configSet As main = TestSet.Load("classic-wlc.txt")

        SelectNode(configSet, "Controllers", "WLC-1", "Flex Groups", "Flex Group APs")

        Assert.Equal("Flex Group Aps", configSet.lblInfo.Text)
        Assert.Equal({"AP-03", "AP-04"}, Column(configSet, 2))
        Assert.Equal({"Store-1", "Store-1"}, Column(configSet, 1))
        configSet.Close()
    End Sub

    ''' <summary>
    ''' The WLAN-VLAN maps of the FlexConnect APs announce their node in the AP Flex Summary.
    ''' </summary>
    <Fact>
    Public Sub ApFlexSummaryListsTheApsWlanVlanMaps()
        Dim parent As MDIMain = Config_Analyzer.My.MyProject.Forms.MDIMain
        parent.CheckFlex = True
        Try
            Dim configSet As main = TestSet.Load("classic-wlc.txt")

            SelectNode(configSet, "Access Points", "AP Flex Summary", "Flex AP Wlan Vlan Maps")

            Assert.Equal({"AP-03", "AP-03", "AP-04", "AP-04"}, Column(configSet, 1))
            Assert.Equal({"1", "2", "1", "2"}, Column(configSet, 2))
            Assert.Equal("Group-specific", configSet.gridInfo(4, 0).Value)
            configSet.Close()
        Finally
            parent.CheckFlex = False
        End Try
    End Sub

    <Fact>
    Public Sub ControllerNodeShowsTheControllersInformation()
        Dim configSet As main = TestSet.Load("classic-wlc.txt")
        SelectNode(configSet, "Controllers", "WLC-1", "Ports")

        SelectNode(configSet, "Controllers", "WLC-1")

        Dim value = Function(label As String) configSet.gridInfo.Rows.Cast(Of DataGridViewRow).Single(Function(r) r.Cells(1).Value = label).Cells(2).Value
        Assert.Equal("Controller: WLC-1", configSet.gridInfo(0, 0).Value)
        Assert.Equal("AIR-CT5520-K9", value("Model: "))
        Assert.Equal("8.5.140.0", value("Version:"))
        Assert.Equal("192.0.2.10", value("Management IP: "))
        Assert.Equal(1500, value("Max APs supported:"))
        Assert.Equal(4, value("Number of APs:"))
        Assert.Equal("lab-mobility", value("Mobility Group: "))
        ' EAP timers the file does not hold add no row.
        Assert.DoesNotContain("EAP-Request Max Retries: ", Column(configSet, 1))
        configSet.Close()
    End Sub

    <Fact>
    Public Sub InterfaceNodeSelectsItsRow()
        Dim configSet As main = TestSet.Load("classic-wlc.txt")

        SelectNode(configSet, "Controllers", "WLC-1", "Interfaces", "corp-data")

        Assert.Equal("Interfaces", configSet.lblInfo.Text)
        Assert.Equal({"management", "corp-data", "guest"}, Column(configSet, 1))
        Assert.Equal(1, configSet.gridInfo.CurrentCell.RowIndex)
        Assert.Equal("corp-data", configSet.gridInfo.CurrentCell.Value)
        configSet.Close()
    End Sub

    <Fact>
    Public Sub BestPracticesNodeSummarisesTheCategories()
        Dim configSet As main = TestSet.Load("classic-wlc.txt")

        SelectNode(configSet, "Controllers", "WLC-1", "Best Practices")

        Dim general = configSet.gridInfo.Rows.Cast(Of DataGridViewRow).Single(Function(r) r.Cells(1).Value = "General")
        Dim bp As BestPractices = CType(configSet.controllers(1), controller).BestPractices
        Assert.Equal(bp.GeneralCompliance & "%", general.Cells(2).Value)
        ' Passed plus failed make the enabled checks of the category.
        Assert.Equal(general.Cells(3).Value, general.Cells(4).Value + general.Cells(5).Value)
        Assert.Equal(bp.totalGeneralEnabled, general.Cells(5).Value)
        Assert.Equal("Total:", configSet.gridInfo(0, configSet.gridInfo.Rows.Count - 1).Value)
        configSet.Close()
    End Sub

    <Fact>
    Public Sub VoiceAuditChosenShowsTheVoiceCategoryDetails()
        ' The checks dialog's voice choice, as its OK button records it.
        Dim checks As New checkstoapply
        checks.Show()
        checks.chkVoice.Checked = True
        checks.radChecksType.Checked = True
        checks.OK_Button.PerformClick()
        Try
            Dim configSet As main = TestSet.Load("classic-wlc.txt")
            SelectNode(configSet, "Controllers", "WLC-1", "Best Practices", "Voice - Calranex")
            Dim voice As Integer = CType(configSet.controllers(1), controller).BestPractices.voiceCompliance
            Assert.Equal(voice & "%", configSet.gridInfo(1, configSet.gridInfo.Rows.Count - 1).Value)
            configSet.Close()
        Finally
            ' The dialog's other choices go back too, for the loads of later tests.
            With Config_Analyzer.My.MyProject.Forms.MDIMain
                .CheckVoiceCalranex = False
                .DoSiteSummary = False
                .DisplaySiteSummary = False
            End With
        End Try
    End Sub

    <Fact>
    Public Sub BusiestAPsAreListedByTheirClients()
        ' The classic sample with 1, 5, 2 and 4 clients on both radios of AP-01 to AP-04.
        Dim attached As String = "    Attached Clients............................. "
        Dim changes As New List(Of String)
        For Each count As Integer In {1, 1, 5, 5, 2, 2, 4, 4}
            changes.Add(attached & "3 clients")
            changes.Add(attached & count & " clients")
        Next
        Dim configSet As main = TestSet.Load(TestSet.Changed("classic-wlc.txt", changes.ToArray()))

        SelectNode(configSet, "RF Stats", "Band 2.4 GHz")
        Dim at As Integer = Column(configSet, 0).IndexOf("Busiest APs 2.4 GHz Band")
        Assert.Equal({"AP Name:AP-02", "AP Name:AP-04", "AP Name:AP-03", "AP Name:AP-01", Nothing}, Column(configSet, 1).Skip(at + 1).Take(5))
        configSet.Close()
    End Sub

    <Fact>
    Public Sub EveryTreeNodeShowsItsViewWithoutError()
        Dim configSet As main = TestSet.Load("classic-wlc.txt", "ng-wlc.txt")
        Dim box As ErrorBox = Config_Analyzer.My.MyProject.Forms.ErrorBox
        Dim failed As New List(Of String)
        Dim count As Integer = 0
        For Each tree As TreeView In {configSet.tvController, configSet.tvNearby}
            Dim pending As New Queue(Of TreeNode)(tree.Nodes.Cast(Of TreeNode))
            Do While pending.Count > 0
                Dim node As TreeNode = pending.Dequeue()
                For Each child As TreeNode In node.Nodes
                    pending.Enqueue(child)
                Next
                box.Hide()
                tree.SelectedNode = node
                count += 1
                If box.Visible Then failed.Add(node.FullPath & ": " & box.lblHeading.Text & " " & box.lblMessage.Text)
            Loop
        Next
        box.Hide()
        Assert.True(count > 100)
        Assert.Empty(failed)
        configSet.Close()
    End Sub

    ''' <summary>
    ''' One classic controller beside two next-generation ones: its RF Health views sit under its
    ''' own name node in the Individual WLC View.
    ''' </summary>
    <Fact>
    Public Sub ClassicControllerOfAMixedSetShowsItsRFHealthAPs()
        Dim second As String = TestSet.Changed("ng-wlc.txt", "hostname WLC-9800", "hostname WLC-9801")
        Dim configSet As main = TestSet.Load("classic-wlc.txt", "ng-wlc.txt", second)

        SelectNode(configSet, "RF Health", "Band 2.4 GHz", "Individual WLC View", "WLC-1", "All APs")

        Assert.Equal("RF Health All APs - 2.4 GHz Band", configSet.lblInfo.Text)
        Assert.Equal({"AP-01", "AP-02", "AP-03", "AP-04"}, Column(configSet, 0))
        configSet.Close()
    End Sub

    <Fact>
    Public Sub DoubleClickOnAnRFStatsGroupJumpsToItsRFHealthNodeInAMixedSet()
        Dim configSet As main = TestSet.Load("classic-wlc.txt", "ng-wlc.txt")
        SelectNode(configSet, "RF Stats", "Band 2.4 GHz", "AP Groups")
        Dim group As String = configSet.gridInfo(0, 0).Value
        ' A double-click on the first column's header (row -1) moves nothing.
        GetType(main).GetMethod("gridInfo_CellMouseDoubleClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(configSet, {configSet.gridInfo, New DataGridViewCellMouseEventArgs(0, -1, 0, 0, New MouseEventArgs(MouseButtons.Left, 2, 0, 0, 0))})
        Assert.Equal("RF Stats\Band 2.4 GHz\AP Groups", configSet.tvController.SelectedNode.FullPath)
        GetType(DataGridView).GetMethod("OnCellMouseDoubleClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(configSet.gridInfo, {New DataGridViewCellMouseEventArgs(0, 0, 0, 0, New MouseEventArgs(MouseButtons.Left, 2, 0, 0, 0))})
        Assert.Equal("RF Health\Band 2.4 GHz\AP Groups\" & group, configSet.tvController.SelectedNode.FullPath)
        configSet.Close()
    End Sub

    <Fact>
    Public Sub DoubleClickOnARuleTogglesItAndRedraws()
        Dim configSet As main = TestSet.Load("classic-wlc.txt")
        Dim lists As BestPracticesEnableLists = Config_Analyzer.My.MyProject.Forms.MDIMain.BestPracticesLists
        SelectNode(configSet, "Controllers", "WLC-1", "Best Practices", "General")
        ' The first rule row: below the header row, in the Compliant column.
        configSet.gridInfo.CurrentCell = configSet.gridInfo(1, 2)
        Dim id As Integer = configSet.gridInfo(2, 2).Value
        Dim rule As BestPracticesEnable = lists.General.First(Function(b) b.bestPracticesID = id)
        Assert.True(rule.bestPracticesEnabled)
        ' The confirmation box is answered Yes.
        Dim answer As New Timer With {.Interval = 200}
        AddHandler answer.Tick, Sub()
                                    For Each open As Form In Application.OpenForms.Cast(Of Form).ToList()
                                        Dim yes = open.Controls.OfType(Of Button).FirstOrDefault(Function(b) b.Text.Replace("&", "") = "Yes")
                                        If open.Modal AndAlso yes IsNot Nothing Then
                                            answer.Stop()
                                            yes.PerformClick()
                                        End If
                                    Next
                                End Sub
        answer.Start()
        Try
            GetType(DataGridView).GetMethod("OnDoubleClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(configSet.gridInfo, {EventArgs.Empty})
            Assert.False(rule.bestPracticesEnabled)
            Assert.Equal("Best Practices Details - Controller: WLC-1", configSet.lblInfo.Text)
        Finally
            rule.bestPracticesEnabled = True
            configSet.Close()
        End Try
    End Sub

End Class
