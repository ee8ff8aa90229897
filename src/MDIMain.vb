''' <summary>
''' The MDI parent and start form. Each loaded config set is a main window inside it; the tools
''' act on CurrentConfigSet, the config set window in front.
''' </summary>
Public Class MDIMain

    Public CurrentConfigSet As main
    Public ConfigSetCount As Integer = 0
    Public BestPracticesLists As New BestPracticesEnableLists
    Public NGBestPracticesLists As New BestPracticesEnableLists
    'Audit types chosen in checkstoapply
    Public CheckVoiceVocera As Boolean = False
    Public CheckVoiceSpectralink As Boolean = False
    Public CheckVoiceCalranex As Boolean = False
    Public CheckEnterprise As Boolean = True
    Public CheckBYOD As Boolean = False
    Public CheckSecurity As Boolean = False
    Public CheckMesh As Boolean = False
    Public CheckFlex As Boolean = False
    Public DoSiteSummary As Boolean = False
    Public DisplaySiteSummary As Boolean = False
    'SNR levels shown in the reports (ap_functions.fromSNRLevel knows 10)
    Public MaxSNR_to_show As Integer = 10
    Public SearchText As String = ""

    Private Sub MDIMain_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' The catalogue and the best-practice lists must be ready before the first load.
        If messagesClassDB.Count = 0 Then
            messages.loadMessagesClassDB()
        End If
    End Sub

    Private Sub MDIMain_MdiChildActivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.MdiChildActivate
        If TypeOf Me.ActiveMdiChild Is main Then
            CurrentConfigSet = CType(Me.ActiveMdiChild, main)
        End If
    End Sub

    Private Sub OpenShRunToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OpenShRunToolStripMenuItem.Click, toolOpen.Click
        ' When audit types are asked for, loading starts only if the checks dialog ends with OK.
        ' Otherwise the voice checks follow the Default Check Type of the application settings.
        If My.Settings.AskForAuditTypes Then
            If checkstoapply.ShowDialog() <> DialogResult.OK Then Exit Sub
        Else
            CheckVoiceCalranex = My.Settings.ApplicationChecks = "Voice (792x)"
            CheckVoiceVocera = My.Settings.ApplicationChecks = "Vocera"
            CheckVoiceSpectralink = My.Settings.ApplicationChecks = "Spectralink"
        End If
        ConfigSetCount = ConfigSetCount + 1
        CurrentConfigSet = New main
        CurrentConfigSet.FileProcess(True, False)
    End Sub

    Private Sub AddControllerToLoadedFileToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AddControllerToLoadedFileToolStripMenuItem.Click, toolAddConfig.Click
        CurrentConfigSet.FileProcess(False, False)
    End Sub

    Private Sub ReloadCurreToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ReloadCurreToolStripMenuItem.Click
        CurrentConfigSet.FileProcess(True, True)
    End Sub

    Private Sub ExitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem.Click
        Me.Close()
    End Sub

    Private Sub ReportCenterToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ReportCenterToolStripMenuItem.Click, toolReportCenter.Click
        ReportCenter.MdiParent = Me
        ReportCenter.Show()
    End Sub

    Private Sub FindToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FindToolStripMenuItem.Click
        SearchText = SearchBox.Text
        ShowSearch()
    End Sub

    Private Sub SearchBox_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles SearchBox.KeyPress
        ' Only Enter starts a search, as in the search window's own box.
        If e.KeyChar <> Chr(13) Then Exit Sub
        e.Handled = True
        SearchText = SearchBox.Text
        ShowSearch()
    End Sub

    Private Sub ShowSearch()
        Search.MdiParent = Me
        ' An open search window reruns the search with the new text; a new one runs it on load.
        If Search.Visible Then
            Search.newSearch()
        Else
            Search.Show()
        End If
    End Sub

    Private Sub DiffToolToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DiffToolToolStripMenuItem.Click
        DiffTool.MdiParent = Me
        DiffTool.Show()
    End Sub

    Private Sub toolCharts_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles toolCharts.Click
        Charts.MdiParent = Me
        Charts.Show()
    End Sub

    Private Sub toolGraph_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles toolGraph.Click
        dg.MdiParent = Me
        dg.Show()
    End Sub

    Private Sub toolProfiles_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles toolProfiles.Click
        ' The MDI parent is set before Show, and the values are loaded after the form is visible.
        Me.Cursor = Cursors.WaitCursor
        profiles.MdiParent = Me
        profiles.Show()
        profiles.ShowValues()
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub toolRFGroups_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles toolRFGroups.Click
        rfgroupsform.MdiParent = Me
        rfgroupsform.RFGroupsShow(False)
    End Sub

    Private Sub RFAnalysisToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RFAnalysisToolStripMenuItem.Click
        rfproblemfinder.MdiParent = Me
        rfproblemfinder.RFGroupsShow(False)
    End Sub

    Private Sub TPCPredictorToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TPCPredictorToolStripMenuItem.Click
        If CurrentConfigSet Is Nothing Then Exit Sub
        tpcpredictor.MdiParent = Me
        tpcpredictor.PredictionShow()
    End Sub

    Private Sub SupportedMessagesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SupportedMessagesToolStripMenuItem.Click
        messagelist.MdiParent = Me
        messagelist.Show()
    End Sub

    Private Sub MessageActivationToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MessageActivationToolStripMenuItem.Click
        msgActivationList.MdiParent = Me
        msgActivationList.Show()
    End Sub

    Private Sub GeneralSettingsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GeneralSettingsToolStripMenuItem.Click
        ' Shows the wait cursor while the settings dialog loads and is open.
        Me.Cursor = Cursors.WaitCursor
        generalsettings.ShowDialog()
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub AuditSettingsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AuditSettingsToolStripMenuItem.Click
        AuditSettings.ShowDialog()
    End Sub

    Private Sub ApplicationSettingsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ApplicationSettingsToolStripMenuItem.Click
        ApplicationSettings.ShowDialog()
    End Sub

    Private Sub CascadeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CascadeToolStripMenuItem.Click
        Me.LayoutMdi(MdiLayout.Cascade)
    End Sub

    Private Sub TileHorizontalToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TileHorizontalToolStripMenuItem.Click
        Me.LayoutMdi(MdiLayout.TileHorizontal)
    End Sub

    Private Sub AboutToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AboutToolStripMenuItem.Click
        AboutBox1.ShowDialog()
    End Sub

End Class
