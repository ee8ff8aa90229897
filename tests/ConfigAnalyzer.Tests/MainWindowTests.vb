''' <summary>
''' The config-set window (main) after a load: its tree, grids and warnings tabs, and a
''' context-menu item acting on the grid of the tab shown.
''' </summary>
Public Class MainWindowTests

    Public Sub New()
        ' The program shows its MDI parent before any config set; the child's Load waits for it.
        Config_Analyzer.My.MyProject.Forms.MDIMain.Show()
    End Sub

    <Fact>
    Public Sub LoadFillsTreeGridsAndWarnings()
        Dim configSet As main = TestSet.Load("classic-wlc.txt")

        Assert.Equal("Access Points", configSet.tvController.Nodes(1).Text)
        ' One AP row each, the values under the columns that name them.
        Assert.Equal(4, configSet.gridAps.Rows.Count)
        With configSet.gridAps.Rows(2)
            Assert.Equal("AP-03", .Cells("colApName").Value)
            Assert.Equal("FlexConnect", .Cells("colApMode").Value)
            Assert.Equal("admin", .Cells("colAPUsername").Value)
            Assert.Equal(1, .Cells("colBandSlot1").Value)
        End With
        ' One RF row per radio; column 5 holds the band the band check boxes filter on.
        Assert.Equal(8, configSet.gridAPRF.Rows.Count)
        Assert.Equal("AP-01", configSet.gridAPRF.Rows(1).Cells("DataGridViewTextBoxColumn12").Value)
        Assert.Equal(1, configSet.gridAPRF.Rows(1).Cells(5).Value)
        Assert.Equal("36*", configSet.gridAPRF.Rows(1).Cells("DataGridViewTextBoxColumn24").Value)

        ' On the nearby tab, opening "RX Neighbors" and selecting an AP lists what it hears.
        ShowNearbyOfFirstAP(configSet)
        Assert.Equal(4, configSet.gridNeighbors.Rows.Count)
        Assert.Equal("AP-02", configSet.gridNeighbors.Rows(0).Cells("colNearbyAPName").Value)
        Assert.Equal("00:00:5e:00:53:82", configSet.gridNeighbors.Rows(0).Cells("colNearbyRadioMac").Value)

        Assert.Contains(configSet.tbWarnings, configSet.tbControllers.TabPages.Cast(Of TabPage))
        Assert.Equal("WLC-1", configSet.gridGlobalWarnings(1, 0).FormattedValue)
        configSet.Close()
    End Sub

    <Fact>
    Public Sub NeighborsMenuShowsInfoOfTheNeighborUnderTheCursor()
        Dim configSet As main = TestSet.Load("classic-wlc.txt")
        ShowNearbyOfFirstAP(configSet)
        configSet.gridNeighbors.CurrentCell = configSet.gridNeighbors(0, 1)

        Assert.Contains(configSet.ShowApInfoToolStripMenuItem2, configSet.gridNeighbors.ContextMenuStrip.Items.Cast(Of ToolStripItem))
        configSet.ShowApInfoToolStripMenuItem2.PerformClick()

        Dim info As apinfo = Config_Analyzer.My.MyProject.Forms.apinfo
        Assert.StartsWith("AP Name: " & vbTab & vbTab & "AP-03", info.txtInfo.Text)
        info.Close()
        configSet.Close()
    End Sub

    ''' <summary>
    ''' The heard-by item of an AP node in the controller tree shows the APs that hear it, as its
    ''' node in the heard-by branch of the nearby tree does.
    ''' </summary>
    <Fact>
    Public Sub HeardByMenuShowsTheAPsThatHearTheSelectedAP()
        Dim configSet As main = TestSet.Load("classic-wlc.txt")
        ' The nearby tab has been shown once, as its tree then keeps its selection.
        configSet.tbControllers.SelectedTab = configSet.TabPage2
        configSet.tvController.SelectedNode = configSet.tvController.Nodes.Find("Access Points", True).First(Function(n) n.Text = "AP-01")

        configSet.ShowHeardByInfoToolStripMenuItem.PerformClick()

        Assert.Equal("Information: Neighbors that  receive selected AP", configSet.lblInformation.Text)
        Assert.Contains("Total APs that see me (unfiltered): ", configSet.txtNearby.Text)
        configSet.Close()
    End Sub

    <Fact>
    Public Sub WarningsMenuActsOnTheGridShownAndAControllerJumpsToItsWarnings()
        Dim configSet As main = TestSet.Load("classic-wlc.txt")
        ' The menu the global and the AP messages grids share acts on the AP one on its tab.
        configSet.tbControllers.SelectedTab = configSet.tbAPMessages
        configSet.gridAPMessages.CurrentCell = configSet.gridAPMessages(2, 0)
        configSet.mnuHideWarnings.PerformClick()
        Assert.False(configSet.gridAPMessages.Columns(2).Visible)
        Assert.True(configSet.gridGlobalWarnings.Columns(2).Visible)
        configSet.mnuShowWarnings.PerformClick()
        Assert.True(configSet.gridAPMessages.Columns(2).Visible)
        configSet.ToolStripMenuItem11.PerformClick()
        Assert.StartsWith(vbTab & "Type" & vbTab & "Device" & vbTab & "Category" & vbTab & "Message" & Environment.NewLine & vbTab & "AP" & vbTab & "AP-01", Clipboard.GetText())

        ' "Show Warnings" on a red controller node does what a double-click on it does.
        configSet.tbControllers.SelectedTab = configSet.TabPage1
        configSet.tvController.SelectedNode = configSet.tvController.Nodes(0).Nodes(0)
        configSet.ShowWarningControllersMenu.PerformClick()
        Assert.Same(configSet.tbWarnings, configSet.tbControllers.SelectedTab)
        Assert.Equal("WLC-1", configSet.gridGlobalWarnings.CurrentCell.FormattedValue)
        configSet.Close()
    End Sub

    <Fact>
    Public Sub PowerFilterColumnHidingAndFindApByName()
        Dim configSet As main = TestSet.Load("classic-wlc.txt")
        ShowNearbyOfFirstAP(configSet)
        ' Only neighbours heard above -60 dBm: AP-02 at -52 and -58.
        configSet.numFilterPower.Value = -60
        Assert.Equal({"AP-02", "AP-02"}, configSet.gridNeighbors.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells(0).Value)))
        Answer("AP-04", Sub() configSet.FindApByNameToolStripMenuItem1.PerformClick())
        Assert.Equal("AP-04", configSet.tvNearby.SelectedNode.Text)

        configSet.tbControllers.SelectedTab = configSet.TabPage1
        Answer("AP-03", Sub() configSet.ControllerFindApByNameToolStripMenuItem.PerformClick())
        Assert.Equal("Access Points\Configuration\AP-03", configSet.tvController.SelectedNode.FullPath)
        Assert.Equal("AP-03", configSet.gridAps.CurrentRow.Cells("colApName").Value)
        configSet.HideColumnToolStripMenuItem.PerformClick()
        Assert.False(configSet.gridAps.Columns("colApName").Visible)
        configSet.ShowDefaultViewToolStripMenuItem.PerformClick()
        Assert.True(configSet.gridAps.Columns("colApName").Visible)
        configSet.Close()
    End Sub

    ''' <summary>
    ''' Runs an action that asks with InputBox and answers it with the text, as a user types it.
    ''' </summary>
    Private Shared Sub Answer(ByVal text As String, ByVal action As Action)
        Dim typist As New Timer With {.Interval = 200}
        AddHandler typist.Tick, Sub()
                                    For Each open As Form In Application.OpenForms.Cast(Of Form).ToList()
                                        If open.Modal Then
                                            typist.Stop()
                                            open.Controls.OfType(Of TextBox).First().Text = text
                                            open.Controls.OfType(Of Button).First(Function(b) b.Text = "OK").PerformClick()
                                        End If
                                    Next
                                End Sub
        typist.Start()
        action()
    End Sub

    Private Sub ShowNearbyOfFirstAP(ByVal configSet As main)
        configSet.tbControllers.SelectedTab = configSet.TabPage2
        configSet.tvNearby.Nodes(0).Expand()
        configSet.tvNearby.SelectedNode = configSet.tvNearby.Nodes(0).Nodes(0)
    End Sub

End Class
