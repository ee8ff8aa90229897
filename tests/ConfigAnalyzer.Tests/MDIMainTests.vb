Imports Config_Analyzer.My

Public Class MDIMainTests

    <Fact>
    Public Sub StartShowsMenusWithLoadItemsDisabled()
        ' A fresh main window, as the program starts it; the shared one may hold loaded sets.
        Dim parent As New MDIMain
        parent.Show()
        Assert.True(parent.IsMdiContainer)
        Assert.True(messages.messagesClassDB.Count > 0)
        Assert.True(parent.OpenShRunToolStripMenuItem.Enabled)
        Assert.False(parent.ReportCenterToolStripMenuItem.Enabled)
        Assert.False(parent.toolCharts.Enabled)
        Assert.False(parent.SearchBox.Enabled)
        parent.Close()
    End Sub

    <Fact>
    Public Sub SupportedMessagesListsTheCatalogue()
        Dim parent As MDIMain = MyProject.Forms.MDIMain
        parent.Show()
        parent.SupportedMessagesToolStripMenuItem.PerformClick()
        Assert.True(MyProject.Forms.messagelist.Visible)
        Assert.Equal(messages.messagesClassDB.Count, MyProject.Forms.messagelist.grdMessages.Rows.Count)
        MyProject.Forms.messagelist.Close()
    End Sub

    <Fact>
    Public Sub AboutShowsTheProduct()
        Dim parent As MDIMain = MyProject.Forms.MDIMain
        parent.Show()
        Dim about As Form = CloseModal(Sub() parent.AboutToolStripMenuItem.PerformClick())
        Assert.IsType(Of AboutBox1)(about)
        Assert.Equal("Config Analyzer", CType(about, AboutBox1).LabelProductName.Text)
    End Sub

    <Fact>
    Public Sub OpenAsksForAuditTypesFirstWhenSet()
        Dim parent As MDIMain = MyProject.Forms.MDIMain
        parent.Show()
        Dim before As Integer = parent.ConfigSetCount
        MySettings.Default.AskForAuditTypes = True
        Try
            ' The checks dialog is answered with Security ticked; the file dialog after it is cancelled.
            Dim answer As New Timer With {.Interval = 200}
            AddHandler answer.Tick, Sub()
                                        For Each open As Form In Application.OpenForms.Cast(Of Form).ToList()
                                            If TypeOf open Is checkstoapply Then
                                                CType(open, checkstoapply).chkSecurity.Checked = True
                                                CType(open, checkstoapply).OK_Button.PerformClick()
                                            ElseIf open.Modal Then
                                                answer.Stop()
                                                open.Close()
                                            End If
                                        Next
                                    End Sub
            answer.Start()
            parent.OpenShRunToolStripMenuItem.PerformClick()
        Finally
            MySettings.Default.AskForAuditTypes = False
        End Try
        Assert.True(parent.CheckSecurity)
        Assert.Equal(before + 1, parent.ConfigSetCount)
        parent.CurrentConfigSet.Close()
        ' The audit types chosen stay for the loads of later tests otherwise.
        parent.CheckSecurity = False
        parent.DoSiteSummary = False
        parent.DisplaySiteSummary = False
    End Sub

    <Fact>
    Public Sub ReloadParsesTheSetAgainAndTheFrontSetIsCurrent()
        Dim parent As MDIMain = MyProject.Forms.MDIMain
        parent.Show()
        Dim first As main = TestSet.Load("classic-wlc.txt")
        Dim second As main = TestSet.Load("classic-wlc.txt")
        first.Activate()
        Assert.Same(first, parent.CurrentConfigSet)
        first.tvController.Nodes.Clear()
        Dim warnings As Integer = first.gridGlobalWarnings.RowCount
        parent.ReloadCurreToolStripMenuItem.PerformClick()
        Assert.Equal(1, first.controllers.Count)
        Assert.Equal(warnings, first.gridGlobalWarnings.RowCount)
        Assert.NotEmpty(first.tvController.Nodes)
        Assert.StartsWith("Config Set# ", first.Text)
        second.Activate()
        Assert.Same(second, parent.CurrentConfigSet)
        ' Closing the set in front leaves the other one current, with the toolbar enabled.
        second.Close()
        Assert.Same(first, parent.CurrentConfigSet)
        Assert.True(parent.toolReportCenter.Enabled)
        first.Close()
    End Sub

    <Fact>
    Public Sub AddingANextGenerationControllerKeepsBothKindsInTheSet()
        Dim parent As MDIMain = MyProject.Forms.MDIMain
        parent.Show()
        Dim configSet As main = TestSet.Load("classic-wlc.txt")
        Dim clients As Integer = configSet.controllers(1).band(0).TotalAssociatedClients + configSet.controllers(1).band(1).TotalAssociatedClients
        Dim aps As Integer = configSet.stats.TotalAPs
        ' The file dialog is answered with the next-generation sample, whose APs are new to the set.
        TestSet.AnswerFileDialog(TestSet.DataFile("ng-wlc.txt"), Sub() parent.AddControllerToLoadedFileToolStripMenuItem.PerformClick())

        Assert.Equal(1, configSet.controllers.Count)
        Assert.Equal("WLC-9800", configSet.ngcontrollers.Single().Name)
        Assert.Equal({"AP-01", "AP-02", "AP-03", "AP-04", "UA-01", "UA-02"}, configSet.aps.Select(Function(a) a.name))
        Assert.Contains("UA Controllers", configSet.tvController.Nodes.Cast(Of TreeNode).Select(Function(n) n.Text))
        ' Each controller's warnings once, those of the classic controller too.
        Dim warnings = configSet.gridGlobalWarnings.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells(1).Value) & " " & Split(r.Cells(3).Value, ",")(0)).ToList()
        Assert.Single(warnings, Function(w) w = "WLC-1 30076")
        Assert.Single(warnings, Function(w) w = "WLC-9800 230088")
        ' The classic controller's figures are counted once, as with its file loaded alone.
        Assert.Equal(clients, configSet.controllers(1).band(0).TotalAssociatedClients + configSet.controllers(1).band(1).TotalAssociatedClients)
        Assert.Equal(aps, configSet.stats.TotalAPs)
        configSet.Close()
    End Sub

    <Fact>
    Public Sub SettingsMenusOpenTheirDialogs()
        Dim parent As MDIMain = MyProject.Forms.MDIMain
        parent.Show()
        Assert.IsType(Of generalsettings)(CloseModal(Sub() parent.GeneralSettingsToolStripMenuItem.PerformClick()))
        Assert.IsType(Of AuditSettings)(CloseModal(Sub() parent.AuditSettingsToolStripMenuItem.PerformClick()))
        Assert.IsType(Of ApplicationSettings)(CloseModal(Sub() parent.ApplicationSettingsToolStripMenuItem.PerformClick()))
    End Sub

End Class
