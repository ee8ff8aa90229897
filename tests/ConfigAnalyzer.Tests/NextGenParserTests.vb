Imports OfficeOpenXml

''' <summary>
''' A next-generation controller's show-tech: its sections in the UA Controllers branch and in the
''' Config Summary workbook.
''' </summary>
Public Class NextGenParserTests

    Public Sub New()
        ' Shown, as at the program's start: the tree then raises AfterSelect.
        Config_Analyzer.My.MyProject.Forms.MDIMain.Show()
    End Sub

    <Fact>
    Public Sub ShowTechLoadsIntoUAControllersBranch()
        Dim configSet As main = TestSet.Load("ng-wlc.txt")
        Dim wlc As ngwc_mem_struct.ngcontroller = configSet.ngcontrollers.Single()

        Assert.False(wlc.Incomplete)
        Assert.Equal("17.9.4", wlc.Version)
        Assert.Empty(wlc.messagesenh.Where(Function(m) m.ID >= 10000 And m.ID <= 10999))
        ' Both bands' txpower, 5 GHz coverage, group and monitor, the AP global config.
        Assert.Equal({-70, -10, 30, -65, 5, 25}, {wlc.PowerThreshold80211b, wlc.minTXPower80211b, wlc.maxTXPower80211b, wlc.PowerThreshold80211a, wlc.minTXPower80211a, wlc.maxTXPower80211a})
        Assert.Equal({"AUTO", "ON DEMAND", "Enabled", "All channels", "apadmin", "203.0.113.5"}, {wlc.PowerAssignamentMode80211b, wlc.PowerAssignamentMode80211a, wlc.CHDEnable5, wlc.MonitorChannels5, wlc.GlobalAPUsername, wlc.GlobalAPSyslog})
        Assert.Equal({90, -75, 4, 240}, {wlc.CHDVoicePacketCount5, wlc.CHDDataPacketRSSI5, wlc.CHDClients5, wlc.IntervalCoverage11a})
        ' Each band's leader and members stay in that band's list.
        Assert.Equal({"11b", "11b", "11b"}, wlc.RFGroup11b.Cast(Of RFGroupMember).Select(Function(m) m.band))
        Assert.Equal({"Leader", "Member", "Member"}, wlc.RFGroup11a.Cast(Of RFGroupMember).Select(Function(m) m.role))
        ' The slot summaries reach the AP named on each row; "6*" is channel 6.
        Dim ap2 As ap = configSet.aps.Single(Function(a) a.name = "UA-02")
        Assert.Equal({6, 2, 44, 2}, {ap2.slot(0).Channel, ap2.slot(0).Power, ap2.slot(1).Channel, ap2.slot(1).Power})

        Dim node As TreeNode = configSet.tvController.Nodes.Cast(Of TreeNode).Single(Function(n) n.Text = "UA Controllers").Nodes(0)
        Assert.Equal("WLC-9800", node.Text)
        For Each section As String In {"RRM Configuration", "2.4 Configuration", "5.x Configuration", "RF Summary", "RF Group"}
            Assert.Contains(section, node.Nodes.Cast(Of TreeNode).Select(Function(n) n.Text))
        Next
        configSet.tvController.SelectedNode = node.Nodes.Cast(Of TreeNode).Single(Function(n) n.Text = "RRM Configuration")
        Assert.Equal("-65", GridValue(configSet, "TX Power Threshold 5 Band"))
        Assert.Equal("Transparent", GridValue(configSet, "RRM Discovery Type 5.x  Band"))
        configSet.tvController.SelectedNode = node.Nodes.Cast(Of TreeNode).Single(Function(n) n.Text = "RF Summary")
        Assert.Equal("25", GridValue(configSet, "Max TX power 5.0 Band:"))
        Assert.Equal("Mandatory", GridValue(configSet, "11 Mbps:"))
        Assert.Equal("1" & vbTab, GridValue(configSet, "Number of Radios on channel 44:"))
        configSet.Close()
    End Sub

    <Fact>
    Public Sub ConfigSummaryHasUAControllersRFSummarySheet()
        Dim configSet As main = TestSet.Load("ng-wlc.txt")
        Dim outBase As String = Path.Combine(Path.GetTempPath(), "ng-wlc-" & Guid.NewGuid().ToString("N"))
        report1.ExportConfigSummary(outBase)

        Using pck As New ExcelPackage(New FileInfo(outBase & "-ConfigSummary.xlsx"))
            Dim sheet As ExcelWorksheet = pck.Workbook.Worksheets("RF Summary UA Controllers")
            Dim rows = Enumerable.Range(1, sheet.Dimension.End.Row).Select(Function(r) sheet.Cells(r, 1).Text & "|" & sheet.Cells(r, 2).Text & "|" & sheet.Cells(r, 3).Text).ToList()
            ' 5 GHz clients from the auto-rf section: 2 of 5 at -60 dBm, 3 at -52 dBm.
            Dim at As Integer = rows.IndexOf("Client RSSI Distribution 5.0 Band: ||")
            Assert.Equal({"|Number of Clients with RSSI -60: |2" & vbTab & " (40.00%)", "|Number of Clients with RSSI -52: |3" & vbTab & " (60.00%)"}, rows.Skip(at + 1).Take(2))
            ' The radios counted by their channel numbers, 36 and 44.
            at = rows.IndexOf("Channel Distribution 5.0 Band: ||")
            Assert.Equal({"|Number of Radios on channel 36:|1" & vbTab & " (50.00%)", "|Number of Radios on channel 44:|1" & vbTab & " (50.00%)"}, rows.Skip(at + 1).Take(2))
            ' Model, radio MAC and Ethernet MAC of the first AP.
            Dim apConfig As ExcelWorksheet = pck.Workbook.Worksheets("AP Config")
            Assert.Equal({"UA-01", "C9120AXI-B", "0000.5e00.53a0", "00:00:5e:00:53:a0"}, {apConfig.Cells(2, 2).Text, apConfig.Cells(2, 3).Text, apConfig.Cells(2, 5).Text, apConfig.Cells(2, 6).Text})
            ' With no AP groups, the links after the 5 GHz APs summary leave it in place.
            Dim contents As ExcelWorksheet = pck.Workbook.Worksheets("Contents")
            Assert.Contains(Enumerable.Range(1, contents.Dimension.End.Row), Function(r) contents.Cells(r, 1).Formula.Contains("APs RF Summary-5GHz"))
        End Using
        File.Delete(outBase & "-ConfigSummary.xlsx")
        ' With no classic controller, a failed HTML export still ends in the error box.
        report1.ReportHtml(Path.Combine(Path.GetTempPath(), "no-such-folder", "WLC-9800"))
        Assert.True(Config_Analyzer.My.MyProject.Forms.ErrorBox.Visible)
        Config_Analyzer.My.MyProject.Forms.ErrorBox.Close()
        configSet.Close()
    End Sub

    ''' <summary>
    ''' The multicast section as a 3504 writes it ("Label: value") and as the padded "Label : value"
    ''' of the other sections: both give the mode and the status.
    ''' </summary>
    <Fact>
    Public Sub MulticastSectionSetsModeAndStatus()
        For Each lines As String In {"AP Capwap Multicast Mode: Multicast" & vbLf & "AP Capwap Multicast MLD Mode: Unicast" & vbLf & "Multicast Mode: Enabled",
                                     "Multicast                     : Enabled" & vbLf & "AP Capwap Multicast           : Multicast"}
            Dim header As String = "------------------ show wireless detail ------------------"
            Dim configSet As main = TestSet.Load(TestSet.Changed("ng-wlc.txt", header, "------------------ show wireless multicast ------------------" & vbLf & lines & vbLf & header))
            Dim wlc As ngwc_mem_struct.ngcontroller = configSet.ngcontrollers.Single()
            Assert.Equal({"Multicast", "True"}, {wlc.MulticastMode, wlc.MulticastStatus.ToString()})
            configSet.Close()
        Next
    End Sub

    ''' <summary>
    ''' Lines of the running config, the auto-rf and the WLAN sections each fill their own field:
    ''' the 2.4 GHz CleanAir flag, the radius timeout, a radio's channel change count, and a
    ''' profile's DHCP exclusion and 802.1x list beside its CHD flag and accounting list.
    ''' </summary>
    <Fact>
    Public Sub ShowTechLinesFillTheirOwnFields()
        Dim header As String = "------------------ show wireless detail ------------------"
        ' VLAN 1's ports wrap onto a row with no ID.
        Dim vlans As String = "------------------ show vlan ------------------" & vbLf & "VLAN Name".PadRight(38) & "Status    Ports" & vbLf &
            "1    " & "default".PadRight(33) & "active    Gi1/0/1, Gi1/0/2" & vbLf & New String(" "c, 48) & "Gi1/0/3" & vbLf & "20   " & "voice".PadRight(33) & "active    Gi1/0/4" & vbLf & vbLf & "VLAN Type  SAID" & vbLf
        Dim wlan As String = vlans & "------------------ show wlan all ------------------" & vbLf & "WLAN Profile Name     : corp" & vbLf & New String("="c, 40) & vbLf &
            Field("CHD per WLAN", "Disabled") & Field("Webauth DHCP exclusion", "Enabled") & Field("Accounting list name", "acct") & Field("802.1x authentication list name", "dot1x") & header
        Dim configSet As main = TestSet.Load(TestSet.Changed("ng-wlc.txt", "ip ssh version 2", "ap dot11 24ghz cleanair" & vbLf & "radius-server timeout 5",
                                                             "  Channel Change Count                    : 0", "  Channel Change Count                    : 3", header, wlan))
        Dim wlc As ngwc_mem_struct.ngcontroller = configSet.ngcontrollers.Single()

        Assert.Equal({True, False}, {wlc.CleanAir11b, wlc.CleanAir11a})
        Assert.Equal(5, wlc.RadiusTimeout)
        Assert.Equal({"1 Gi1/0/1, Gi1/0/2, Gi1/0/3", "20 Gi1/0/4"}, wlc.vlans.Cast(Of ngwc_mem_struct.ngVlan).Select(Function(v) v.ID & " " & v.ports))
        Assert.Equal(3, configSet.aps.Single(Function(a) a.name = "UA-01").slot(0).ChangeCount)
        Dim profile As ngwc_mem_struct.ngWlan = wlc.WLANs(1)
        Assert.Equal({"False", "True", "acct", "dot1x"}, {profile.CHD.ToString(), profile.WebauthDHCPExclusion.ToString(), profile.AccountingList, profile.Dot1xList})
        configSet.Close()
    End Sub

    Private Function Field(ByVal label As String, ByVal value As String) As String
        Return label.PadRight(40) & ": " & value & vbLf
    End Function

    Private Function GridValue(ByVal configSet As main, ByVal label As String) As String
        Return configSet.gridInfo.Rows.Cast(Of DataGridViewRow).First(Function(r) CStr(r.Cells(1).Value) = label).Cells(2).Value.ToString()
    End Function

    ''' <summary>
    ''' A set that holds a classic controller too: the next-generation client counts still go to
    ''' the next-generation controller.
    ''' </summary>
    <Fact>
    Public Sub ShowTechBesideAClassicControllerKeepsItsClientCounts()
        Dim configSet As main = TestSet.Load("classic-wlc.txt", "ng-wlc.txt")
        Dim wlc = configSet.ngcontrollers(0)
        Assert.Equal(1, configSet.controllers.Count)
        ' The 2.4 GHz RSSI lines of the sample: 1 + 2 + 1 clients.
        Assert.Equal(4, wlc.ClientSignalStregthB.Sum())
        Assert.DoesNotContain(wlc.messagesenh, Function(m) m.ID = msg_exceptionID)
        configSet.Close()
    End Sub

    ''' <summary>
    ''' In a set with a classic controller: the next-generation Security figure is taken of its own
    ''' rules, its APs get no classic antenna gain warning, and its RF summary counts its own APs.
    ''' </summary>
    <Fact>
    Public Sub ShowTechBesideAClassicControllerIsScoredOnItsOwn()
        Dim parent As MDIMain = Config_Analyzer.My.MyProject.Forms.MDIMain
        parent.CheckSecurity = True
        Try
            Dim configSet As main = TestSet.Load("classic-wlc.txt", "ng-wlc.txt")
            ' Recalculated as a toggled rule recalculates it.
            ngwc_parser.refreshNGBestPractices()
            Dim node As TreeNode = configSet.tvController.Nodes.Cast(Of TreeNode).Single(Function(n) n.Text = "UA Controllers").Nodes(0)
            configSet.tvController.SelectedNode = node.Nodes.Cast(Of TreeNode).Single(Function(n) n.Text = "Best Practices")
            Dim security = configSet.gridInfo.Rows.Cast(Of DataGridViewRow).Single(Function(r) CStr(r.Cells(1).Value) = "Security")
            Assert.True(security.Cells(5).Value > 0)
            Assert.Equal(String.Format("{0:##0}", 100 - security.Cells(5).Value * 100 / security.Cells(3).Value) & "%", security.Cells(2).Value)
            Assert.DoesNotContain(configSet.aps.Where(Function(a) a.controllerID = 0).SelectMany(Function(a) a.messagesEnh.messages), Function(m) m.ID = 20010)
            configSet.tvController.SelectedNode = node.Nodes.Cast(Of TreeNode).Single(Function(n) n.Text = "RF Summary")
            Assert.Equal("2", GridValue(configSet, "Total APs: "))
            configSet.Close()
        Finally
            parent.CheckSecurity = False
        End Try
    End Sub

End Class
