Imports Config_Analyzer.My

Public Class SettingsTests

    <Fact>
    Public Sub GeneralSettingsSaveKeepsStringDefaultsForTheNextStart()
        Dim dialog = MyProject.Forms.generalsettings
        dialog.Show()
        dialog.chkSTP.Checked = False
        dialog.btOK.PerformClick()
        Try
            ' Reload reads user.config again, as the next start does.
            MySettings.Default.Reload()
            Assert.False(MySettings.Default.checkSTP)
            Assert.Equal("AP Name", MySettings.Default.APIdentity)
            Assert.Equal("Commas ,", MySettings.Default.ExpDelimiter)
        Finally
            MySettings.Default.Reset()
            MySettings.Default.Save()
        End Try
    End Sub

    ''' <summary>
    ''' The primary-empty box and the 11b DTPC box each write an option of their own, not the
    ''' option of the box beside them.
    ''' </summary>
    <Fact>
    Public Sub SettingsBoxesLeaveTheirNeighboursOptionAsItWas()
        Dim general = MyProject.Forms.generalsettings
        general.Show()
        general.chkAPPrimaryEmpty.Checked = False
        Dim audit = MyProject.Forms.AuditSettings
        audit.Show()
        audit.CheckBox5.Checked = False
        Try
            Assert.Equal({True, True}, {MySettings.Default.checkAPTXLevels, MySettings.Default.checkVoiceHighRates11b})
        Finally
            general.Close()
            audit.Close()
            MySettings.Default.Reset()
            MySettings.Default.Save()
        End Try
    End Sub

    ''' <summary>
    ''' The audit settings' minimum power threshold is saved, and the voice checks of a load
    ''' compare with it.
    ''' </summary>
    <Fact>
    Public Sub AuditPowerThresholdIsSavedAndUsedByTheVoiceChecks()
        Dim audit = MyProject.Forms.AuditSettings
        audit.Show()
        ' Its tab is shown first, as a user opens it.
        audit.tabControl1.SelectedTab = audit.tabVoiceII
        audit.numPowerThreshold.Value = -65
        audit.btOK.PerformClick()
        MyProject.Forms.MDIMain.CheckVoiceCalranex = True
        Try
            MySettings.Default.Reload()
            Assert.Equal(-65, MySettings.Default.PowerThreshold)
            Dim configSet As main = TestSet.Load("classic-wlc.txt")
            Assert.Contains(CType(configSet.controllers(1), controller).messagesEnh.messages, Function(m) m.ID = msg_voice_powerthreshold_aID And m.content.EndsWith("-70 is lower than -65"))
            configSet.Close()
        Finally
            MyProject.Forms.MDIMain.CheckVoiceCalranex = False
            MySettings.Default.Reset()
            MySettings.Default.Save()
        End Try
    End Sub

    <Fact>
    Public Sub ApplicationSettingsDelimiterSeparatesTheWarningsExportOfALoad()
        Dim sample As String = Path.Combine(Path.GetTempPath(), "settings-wlc.txt")
        File.Copy(TestSet.DataFile("classic-wlc.txt"), sample, True)
        Dim dialog = MyProject.Forms.ApplicationSettings
        dialog.Show()
        dialog.chkCSVWarnings.Checked = True
        dialog.cmdExpDelimiter.SelectedItem = "Commas and Double Quotes "","""
        dialog.btOK.PerformClick()
        Try
            MySettings.Default.Reload()
            TestSet.Load(sample)

            Dim lines = File.ReadAllLines(sample & "-Warnings.csv")
            Assert.Equal("Object "","" Identifier "","" Warning Text", lines(1))
            Assert.StartsWith("WLC-1"",""", lines(3))
        Finally
            MySettings.Default.Reset()
            MySettings.Default.Save()
        End Try
    End Sub

    <Fact>
    Public Sub ApplicationSettingsDropDownsAreSavedAndTheNearbyExportNamesTheChosenIdentity()
        Dim dialog = MyProject.Forms.ApplicationSettings
        dialog.Show()
        dialog.cmbAPIdentity.SelectedItem = "Radio MAC"
        dialog.cmdCheckTypes.SelectedItem = "Vocera"
        dialog.btOK.PerformClick()
        Try
            MySettings.Default.Reload()
            Assert.Equal("Vocera", MySettings.Default.ApplicationChecks)
            Dim out As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N"))
            Dim configSet As main = TestSet.Load("classic-wlc.txt")
            report1.ExportNearby(out)
            configSet.Close()

            Dim lines = File.ReadAllLines(out & "-Nearby.csv")
            Assert.Equal("Detecting Ap Mac, Neigh Radio Mac, Heard Power, Compensated Heard Power, Slot, Channel", lines(1))
            Assert.StartsWith("00:00:5e:00:53:81,00:00:5e:00:53:82,-52,", lines(3))
        Finally
            MySettings.Default.Reset()
            MySettings.Default.Save()
        End Try
    End Sub

    <Fact>
    Public Sub DefaultCheckTypeChoosesTheVoiceChecksOfALoadWithoutTheChecksDialog()
        Dim parent = MyProject.Forms.MDIMain
        parent.Show()
        MySettings.Default.ApplicationChecks = "Voice (792x)"
        Try
            TestSet.AnswerFileDialog(TestSet.DataFile("classic-wlc.txt"), Sub() parent.OpenShRunToolStripMenuItem.PerformClick())
            Assert.True(parent.CheckVoiceCalranex)
            Assert.True(parent.CurrentConfigSet.gridVoiceMessages.RowCount > 0)
            parent.CurrentConfigSet.Close()
        Finally
            MySettings.Default.Reload()
            parent.CheckVoiceCalranex = False
        End Try
    End Sub

    <Fact>
    Public Sub FailedWarningsExportShowsErrorBox()
        TestSet.Load("classic-wlc.txt")

        parsefile.ExportWarnings(Path.Combine(Path.GetTempPath(), "no-such-folder", "WLC-1"), ",")

        Dim box = MyProject.Forms.ErrorBox
        Assert.True(box.Visible)
        Assert.Equal("Parsing Error", box.Text)
        Assert.Equal("Error on ExportWarnings", box.lblHeading.Text)
        Assert.Contains("Exception message:", box.lblMessage.Text)
        Assert.StartsWith("Line causing the problem: ", box.txtDetails.Text)
        box.Close()
    End Sub

    <Fact>
    Public Sub LoadShowsEachStepInProgress()
        Dim steps As New List(Of String)
        Dim window = MyProject.Forms.progress
        AddHandler window.lblStatus.TextChanged, Sub() If window.Visible Then steps.Add(window.status)

        TestSet.Load("classic-wlc.txt")

        Assert.Equal({"Parsing File #1", "Loading Controller 1"}, steps.Take(2))
        Assert.Contains("Checking Configuration", steps)
        Assert.True(window.IsDisposed)
    End Sub

End Class
