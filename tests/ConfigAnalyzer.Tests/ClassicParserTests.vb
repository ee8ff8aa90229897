Public Class ClassicParserTests

    Private Shared Function Wlc(ByVal configSet As main) As controller
        Return CType(configSet.controllers(1), controller)
    End Function

    <Fact>
    Public Sub LoadFillsWlansFlexGroupAndPassesLdap()
        Dim configSet = TestSet.Load("classic-wlc.txt")
        Dim c = Wlc(configSet)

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
        ' The controller's branch lists the WLANs and the FlexConnect groups.
        Dim nodes = configSet.tvController.Nodes.Find("", True).Select(Function(n) n.Text).ToList()
        Assert.Contains("Flex Groups", nodes)
        Assert.Contains("WLANs", nodes)
    End Sub

    <Fact>
    Public Sub WlanCheckFiresOnWpaWithWpa2()
        Dim c = Wlc(TestSet.Load("classic-wlc.txt"))

        Dim wpa = c.messagesEnh.messages.Where(Function(m) m.ID = messages.msg_general_wpawpa2ID).ToList()
        Assert.Single(wpa)
        Assert.EndsWith("WLAN: guest", wpa(0).content)
    End Sub

    <Fact>
    Public Sub RrmCheckStaysQuietOnDefaultTimersAndOneController()
        Dim c = Wlc(TestSet.Load("classic-wlc.txt"))

        Assert.DoesNotContain(c.messagesEnh.messages, Function(m) m.ID >= messages.msg_general_PowerThreshodlD And m.ID <= messages.msg_general_RRMMatchid)
    End Sub

    <Fact>
    Public Sub ControllerInfoExportWritesOneRowPerController()
        TestSet.Load("classic-wlc.txt")
        Dim file As String = Path.Combine(Path.GetTempPath(), "classic-export")

        parsefile.ExportControllerInfo(file, ",")

        Dim lines = IO.File.ReadAllLines(file & "-Controllers.csv")
        Assert.Equal("Name,Model,Serial Number,Version,Management IP,Up Time,Max APs,APs,Clients,WLANs,Mobility Group,RF Group", lines(1))
        Assert.Equal("WLC-1,AIR-CT5520-K9,FCH0000A0B1,8.5.140.0,192.0.2.10,12 days 3 hrs 4 mins 5 secs,1500,4,12,2,lab-mobility,lab-rf", lines(3))
        Assert.Equal(4, lines.Length)
    End Sub

    ''' <summary>
    ''' Issue 6: a too-short line, a line without value and a section cut off by the next
    ''' controller reach the parsing-errors grid with the catalogue's text.
    ''' </summary>
    <Fact>
    Public Sub ParsingErrorsReachTheirGridWithCatalogueText()
        Dim configSet = TestSet.Load("classic-parse-errors.txt")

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
        Dim configSet = TestSet.Load("classic-wlc.txt")

        configSet.ShowBestPracticesAllControllerDetails(1, "General")

        Dim row = configSet.gridInfo.Rows.Cast(Of DataGridViewRow).Single(Function(r) r.Cells(2).Value IsNot Nothing AndAlso r.Cells(2).Value.ToString() = CStr(messages.msg_general_wpawpa2ID))
        Assert.Equal(messages.msg_general_wpawpa2, row.Cells(3).Value)
        Assert.Equal("No", row.Cells(1).Value)
    End Sub

End Class
