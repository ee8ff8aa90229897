Imports System.Xml.Linq
Imports OfficeOpenXml
Imports Config_Analyzer.My

''' <summary>
''' Report Center's exports (the methods RunReport's cases call, with the path its save dialog
''' would give) and the automatic exports after a load, on the classic sample.
''' </summary>
Public Class ReportTests
    Implements IDisposable

    Private ReadOnly dir As String = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), "reports-" & Guid.NewGuid().ToString("N"))).FullName
    Private ReadOnly out As String = Path.Combine(dir, "site")
    Private ReadOnly configSet As main

    Public Sub New()
        MyProject.Forms.MDIMain.Show()
        configSet = TestSet.Load("classic-wlc.txt")
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        configSet.Close()
        Directory.Delete(dir, True)
    End Sub

    Private Function Lines(ByVal suffix As String) As String()
        Return File.ReadAllLines(out & suffix)
    End Function

    <Fact>
    Public Sub ConfigSummaryWritesWorkbookWithIndexSheet()
        report1.ExportConfigSummary(out)

        Using pack As New ExcelPackage(New FileInfo(out & "-ConfigSummary.xlsx"))
            Dim sheets = pack.Workbook.Worksheets
            Assert.Equal("Contents", sheets(1).Name)
            Assert.Equal("HYPERLINK(""#'WLC-1'!A1"",""WLC-1"")", sheets(1).Cells(6, 2).Formula)
            Assert.Equal("WLC-1", sheets("WLC-1").Cells(6, 3).Value)
            Assert.Equal("8.5.140.0", sheets("WLC-1").Cells(8, 3).Value)
            Assert.Equal("AP-03", sheets("AP Config").Cells(4, 2).Value)
            Assert.Equal("Store-1", sheets("AP Config").Cells(4, 13).Value)
            Assert.Equal("lab-mobility", sheets("Mobility").Cells(2, 5).Value)
            Assert.Contains("20029,AP: TCP-MSS feature should be enabled", sheets("AP Msgs").Cells("D:D").Select(Function(c) c.Text))
        End Using
    End Sub

    <Fact>
    Public Sub GeneratedWarningsHtmlListsControllerAndApMessages()
        report1.ReportHtml(out)

        Dim html = File.ReadAllText(out & "-Report.html")
        Assert.Contains("<h2> <span class=""style5"">WLC-1</span></h2>", html)
        Assert.Contains("<p> <span class=""style5"">30076,General: Controller without time source,  please configure a valid NTP server</span> </p>", html)
        Assert.Contains("<h2> <span class=""style5"">AP-04</span></h2>", html)
        Assert.Contains("<p> <span class=""style5"">20029,AP: TCP-MSS feature should be enabled</span> </p>", html)
    End Sub

    <Fact>
    Public Sub GeneratedWarningsXmlHoldsMessagesStatsAndGroups()
        report1.ExportXMLMessagesV2(out)

        Dim wlc = XDocument.Load(out & "-warningsv2.xml").Root.Element("controllers").Element("controller")
        Assert.Equal("FCH0000A0B1", wlc.@serial)
        Assert.Equal(CType(configSet.controllers(1), controller).messagesEnh.messages.Count, wlc.Element("messages").Elements("message").Count)
        Dim ap3 = wlc.Element("aps").Elements("ap").Single(Function(a) a.@name = "AP-03")
        Assert.Contains("20029", ap3.Element("messages").Elements("message").Select(Function(m) m.@ref))
        Assert.Equal("149", ap3.Element("rfstats").Element("band5").@channel)
        Assert.Equal({"0", "1"}, wlc.Element("apgroups").Element("apgroup").Element("aps").Elements("ap").Select(Function(a) a.@id))
        Assert.Equal("Store-1", wlc.Element("flexgroups").Element("flexgroup").@name)
    End Sub

    <Fact>
    Public Sub GroupListsWriteTheSetsGroups()
        report1.ExportAPGroupListCSV(out)
        report1.ExportFlexGroups(out)

        Assert.Equal({"WLC-1,Floor-1,1,corp,corp,corp-data,,", "WLC-1,Floor-1,2,guest,guest,guest,,"}, Lines("-APGRoups.csv").Skip(2))
        Assert.Equal({"AP-03,100,1,20,Group-specific,Store-1,Enabled", "AP-03,100,2,30,Group-specific,Store-1,Enabled",
                      "AP-04,100,1,20,Group-specific,Store-1,Enabled", "AP-04,100,2,30,Group-specific,Store-1,Enabled"}, Lines("-Flex.csv").Skip(2))
        ' A group's WLAN ID that its controller lacks leaves the profile and SSID empty.
        Dim other As main = TestSet.Load(TestSet.Changed("classic-wlc.txt", " 2               guest              Disabled                           None", " 7               guest              Disabled                           None"))
        report1.ExportAPGroupListCSV(out)
        Assert.Equal("WLC-1,Floor-1,7,,,guest,,", Lines("-APGRoups.csv")(3))
        other.Close()
    End Sub

    <Fact>
    Public Sub SeemeByEthernetMacNamesTheHearingApByItsMac()
        MySettings.Default.APIdentity = "Ethernet MAC"
        Try
            report1.ExportSeeme(out)
        Finally
            MySettings.Default.Reload()
        End Try

        Assert.Contains("AP-01,00:00:5e:00:53:02,-50,-56,0,1", Lines("-Seeme.csv"))
    End Sub

    <Fact>
    Public Sub RFGroupsReportCalculatesTheGroupsOfTheSet()
        ' Report Center, opened from the toolbar: its save dialog is answered with the path, then
        ' its closing message.
        MyProject.Forms.MDIMain.toolReportCenter.PerformClick()
        Dim center As ReportCenter = MyProject.Forms.ReportCenter
        center.cmbReportType.SelectedIndex = 8
        TestSet.AnswerFileDialog(out, Sub() center.btnGenerateReport.PerformClick())
        center.Close()

        Dim rows = Lines("-RFGRoups.csv")
        Assert.Equal("RF Groups per Band, at -80 dBm", rows(0))
        Assert.Equal(11, rows.Length)
        Assert.Equal("1, 2.4,AP-01,00:00:5e:00:53:81", rows(3))
        Assert.Equal("1,5.0,AP-04,00:00:5e:00:53:84", rows(10))
    End Sub

    <Fact>
    Public Sub SupportedWarningsListTheCatalogue()
        report1.ExportXMLMessageDB(out & ".xml")
        report1.ExportCSVMessageDB(out & ".csv")

        Dim xml = XDocument.Load(out & ".xml").Root.Elements("message").ToList()
        Assert.Equal(messages.messagesClassDB.Count, xml.Count)
        Assert.Equal("Parsing Error", xml.Single(Function(m) m.Element("id").Value = "10011").Element("category").Value)
        Assert.Equal(messages.messagesClassDB.Count + 1, Lines(".csv").Length)
        Assert.Contains("10011,""Exception catch parsing file "",Parsing Error,Error", Lines(".csv"))
    End Sub

    <Fact>
    Public Sub APConfigurationXmlAndCsvDescribeEachAp()
        report1.ExportAPsConfigXML(out)
        report1.ExportAPsConfigCSV(out)

        Dim aps = XDocument.Load(out & "-APsConfig.xml").Root.Element("Controllers").Element("controller").Element("APs").Elements("ap").ToList()
        Assert.Equal({"AP-01", "AP-02", "AP-03", "AP-04"}, aps.Select(Function(a) a.@name))
        Assert.Equal("FlexConnect", aps(2).@mode)
        Assert.Equal("149", aps(2).@radioaChannel)
        Dim fields = Lines("-APsConfig.csv")(5).Split(","c)
        Assert.Equal({"2", "AP-03", "AIR-AP2802I-B-K9", "Enabled"}, fields.Take(4))
        Assert.Equal("Store-1", fields(12))
        Assert.Equal("149", fields(30))
    End Sub

    <Fact>
    Public Sub LoadWritesTheExportsTheSettingsAsk()
        ' Loaded from a copy in the temporary folder: the exports go beside the loaded file.
        Dim loaded = Path.Combine(dir, "classic-wlc.txt")
        File.Copy(TestSet.DataFile("classic-wlc.txt"), loaded)
        Dim s = MySettings.Default
        s.ExportWarnings = True
        s.exportAPList = True
        s.ExportNearby = True
        s.ExportSeeme = True
        s.ExportControllerInfo = True
        s.exportRFSummary = True
        MyProject.Forms.MDIMain.DoSiteSummary = True
        MyProject.Forms.MDIMain.DisplaySiteSummary = False
        Try
            TestSet.Load(loaded).Close()
        Finally
            s.Reload()
            MyProject.Forms.MDIMain.DoSiteSummary = False
        End Try

        Assert.Contains("WLC-1,30076,General: Controller without time source,  please configure a valid NTP server", File.ReadAllLines(loaded & "-Warnings.csv"))
        Assert.Contains("AP-02,20029,AP: TCP-MSS feature should be enabled", File.ReadAllLines(loaded & "-Warnings.csv"))
        Assert.Equal("AP-01,00:00:5e:00:53:01,00:00:5e:00:53:81,192.0.2.21,WLC-1", File.ReadAllLines(loaded & "-APs.csv")(3))
        ' AP-02 hears AP-04 on channel 1 at -66 dBm; AP-04 sends at level 2, 3 dB under level 1.
        Assert.Contains("AP-02,AP-04,-66,-69,0,1", File.ReadAllLines(loaded & "-Nearby.csv"))
        ' The same reading from AP-04's side, on the band of the seeme entry.
        Dim seeme = File.ReadAllLines(loaded & "-Seeme.csv")
        Assert.Contains("AP-04,AP-02,-66,-69,0,1", seeme)
        Assert.Contains("AP-04,AP-03,-55,-55,1,157", seeme)
        Assert.Equal(19, seeme.Length)
        Assert.Equal({"Name,Model,Serial Number,Version,Management IP,Up Time,Max APs,APs,Clients,WLANs,Mobility Group,RF Group",
                      "WLC-1,AIR-CT5520-K9,FCH0000A0B1,8.5.140.0,192.0.2.10,12 days 3 hrs 4 mins 5 secs,1500,4,12,2,lab-mobility,lab-rf"}, File.ReadAllLines(loaded & "-Controllers.csv").Skip(1).Where(Function(l) l <> "---"))
        Assert.Contains("AP-03,00:00:5e:00:53:03,00:00:5e:00:53:83,1,2,2,12,PASSED,PASSED", File.ReadAllLines(loaded & "-RFSummmary.csv"))
        Assert.Contains("<h2> <span class=""style5"">AP-04</span></h2>", File.ReadAllText(loaded & "-Report.html"))
    End Sub

End Class
