Public Class ClassicParserTests
    Implements IDisposable

    Private configSet As main

    Public Sub New()
        ' The program shows its MDI parent before any config set.
        Config_Analyzer.My.MyProject.Forms.MDIMain.Show()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        configSet.Close()
    End Sub

    Private Sub ShowNode(ByVal text As String)
        configSet.tvController.SelectedNode = configSet.tvController.Nodes.Find("", True).First(Function(n) n.Text = text)
    End Sub

    Private Function LoadController(ByVal file As String) As controller
        configSet = TestSet.Load(file)
        Return CType(configSet.controllers(1), controller)
    End Function

    <Fact>
    Public Sub LoadFillsWlansFlexGroupAndPassesLdap()
        Dim c = LoadController("classic-wlc.txt")

        Assert.Equal({"corp", "guest"}, c.WLANs.Select(Function(w) w.ssid))
        Assert.True(c.WLANs(0).WPA2 And c.WLANs(0).WPA2AES And c.WLANs(0).Dot1x)
        Assert.Equal(1, c.WLANsDictionary(2))
        ' The FlexConnect section follows LDAP, so the group shows the LDAP section was passed.
        Dim g As FlexGroup = c.FlexGroups("Store-1")
        Assert.Equal({"AP-03", "AP-04"}, g.APs.Select(Function(a) a.name))
        Assert.Equal(configSet.aps.FindIndex(Function(a) a.name = "AP-03"), g.APs(0).id)
        Assert.Equal(100, g.NativeVlan)
        Assert.Equal({1, 2}, g.WlanVlans.Select(Function(v) v.wlanID))
        Assert.Same(g, configSet.Flexgroups.Single())
        Assert.Equal(g.ID, configSet.aps.Find(Function(a) a.name = "AP-04").FlexGroupID)
        Assert.Empty(configSet.ParsingGridInfo)
        ' The controller's WLANs and Flex Groups nodes show them in the info grid.
        ShowNode("WLANs")
        Assert.Equal({"corp", "guest"}, configSet.gridInfo.Rows.Cast(Of DataGridViewRow).Select(Function(r) r.Cells(3).Value))
        ShowNode("Flex Groups")
        Assert.Equal({"Store-1", 2}, {configSet.gridInfo(1, 0).Value, configSet.gridInfo(2, 0).Value})
    End Sub

    ''' <summary>
    ''' Each user header of the switch configuration routes the lockout line that follows it.
    ''' </summary>
    <Fact>
    Public Sub UserHeadersRouteTheirPasswordLockoutLines()
        Dim fips As String = "FIPS prerequisite features....................... Disabled"
        Dim c = LoadController(TestSet.Changed("classic-wlc.txt", fips, fips & vbLf & "Mgmt User" & vbLf & "   Password Lockout.................. Enabled" & vbLf & "SNMPv3 User" & vbLf & "   Password Lockout.................. Enabled"))

        Assert.Equal({True, True}, {c.StrongPasswordManagementLock, c.StrongPasswordSNMPLock})
        Assert.DoesNotContain(c.messagesEnh.messages, Function(m) m.ID = 10011)
    End Sub

    ''' <summary>
    ''' A DHCP stats line that holds several counters sets each of them, and the DHCP Servers node
    ''' shows them.
    ''' </summary>
    <Fact>
    Public Sub DhcpStatsLinesSetEveryCounterOnTheLine()
        configSet = TestSet.Load(TestSet.Changed("classic-wlc.txt", "DHCP Info", "DHCP Info" & vbLf & "Dhcp Server IP Address.................. 10.0.0.5" & vbLf &
            "  DHCP REQUEST Rcvd: 4  DECLINE Rcvd: 2" & vbLf & "  DHCP INFORM Rcvd: 1  RELEASE Rcvd: 3  NAK Rcvd: 5" & vbLf & "  DHCP OFFER Rcvd: 6  REPLY Rcvd: 7"))

        ShowNode("DHCP Servers")
        Assert.Equal({"10.0.0.5", "4", "1", "2", "3", "7", "6", "5"}, Enumerable.Range(4, 7).Prepend(1).Select(Function(i) configSet.gridInfo(i, 0).Value.ToString()))
    End Sub

    <Fact>
    Public Sub WlanCheckFiresOnWpaWithWpa2()
        Dim c = LoadController("classic-wlc.txt")

        Dim wpa = c.messagesEnh.messages.Where(Function(m) m.ID = messages.msg_general_wpawpa2ID).ToList()
        Assert.Single(wpa)
        Assert.EndsWith("WLAN: guest", wpa(0).content)
    End Sub

    <Fact>
    Public Sub RrmCheckNamesATimerOffItsDefault()
        ' The sample with the 802.11a signal strength interval at 120 seconds; 802.11b keeps 60.
        Dim c = LoadController(TestSet.Changed("classic-wlc.txt", "  802.11a AP Signal Strength Interval............ 60 seconds", "  802.11a AP Signal Strength Interval............ 120 seconds"))

        Dim timers = c.messagesEnh.messages.Where(Function(m) m.ID = messages.msg_general_RRMTIMERID).ToList()
        Assert.Single(timers)
        Assert.EndsWith(" Interval: 120", timers(0).content)
    End Sub

    ''' <summary>
    ''' Issue 6: a too-short line, a line without value and a section cut off by the next
    ''' controller reach the parsing-errors grid with the catalogue's text.
    ''' </summary>
    <Fact>
    Public Sub ParsingErrorsReachTheirGridWithCatalogueText()
        LoadController("classic-parse-errors.txt")

        For Each id In {messages.msg_line_shortID, messages.msg_line_ValuenotFoundID, messages.msg_incomplete_configID}
            Dim text As String = messages.messagesClassDB.Find(Function(m) m.ID = id).text
            Assert.Single(configSet.ParsingGridInfo, Function(r) r.device = "WLC-A" And r.warning.StartsWith(id & parsefile.Delimiter & text))
        Next
        Assert.Equal(2, configSet.controllers.Count)
    End Sub

    ''' <summary>
    ''' Issue 6: the best-practice detail view names each practice by its catalogue entry.
    ''' </summary>
    <Fact>
    Public Sub BestPracticeDetailsShowCatalogueEntry()
        LoadController("classic-wlc.txt")

        configSet.ShowBestPracticesAllControllerDetails(1, "General")

        Dim row = configSet.gridInfo.Rows.Cast(Of DataGridViewRow).Single(Function(r) r.Cells(2).Value IsNot Nothing AndAlso r.Cells(2).Value.ToString() = CStr(messages.msg_general_wpawpa2ID))
        Assert.Equal(messages.msg_general_wpawpa2, row.Cells(3).Value)
        Assert.Equal("No", row.Cells(1).Value)
    End Sub

End Class
