Partial Public Class main

    ''' <summary>
    ''' Shows controllers.Item(index), a 1-based Collection position, in three columns: section
    ''' headings in column 0, labels in column 1 and values in column 2, the sections of the
    ''' controller sheet of the Excel report.
    ''' </summary>
    Public Sub ShowControllerInfo(ByVal index As Integer)
        Dim c As controller = controllers.Item(index)
        ' A heading is a one-cell row in bold.
        Dim heading = Sub(text As String)
                          gridInfo.Rows.Add(New Object() {text})
                          gridInfo.Rows.Item(gridInfo.Rows.Count - 1).DefaultCellStyle.Font = New Font("Arial", 8, FontStyle.Bold)
                      End Sub
        Wait()
        ClearInfoGrid()
        gridInfo.Columns.Add("colgridInfodata", "")
        gridInfo.Columns.Add("colgridInfodata2", "")
        gridInfo.Columns.Add("colgridInfodata3", "")
        lblInfo.Text = "Controller Information. Controller: " & c.Name

        If c.Incomplete Then gridInfo.Rows.Add(New Object() {"", "------ Incomplete Configuration ------"})
        gridInfo.Rows.Add(New Object() {"Controller: " & c.Name})
        gridInfo.Rows.Item(gridInfo.Rows.Count - 1).DefaultCellStyle.Font = New Font("Arial", 15, FontStyle.Regular)

        heading("Global Info")
        gridInfo.Rows.Add(New Object() {"", "Model: ", c.Model})
        gridInfo.Rows.Add(New Object() {"", "Serial Number: ", c.SerialNumber})
        gridInfo.Rows.Add(New Object() {"", "Version:", c.Version})
        If Not IsNothing(c.FUS) Then gridInfo.Rows.Add(New Object() {"", "FUS Version:", c.FUS})
        gridInfo.Rows.Add(New Object() {"", "Management IP: ", c.ManagementIP})
        gridInfo.Rows.Add(New Object() {"", "Uptime: ", c.UPtime})
        gridInfo.Rows.Add(New Object() {"", "Temperature:", c.Temperature})
        gridInfo.Rows.Add(New Object() {"", "Clients: ", c.ClientCount})
        gridInfo.Rows.Add(New Object() {"", "Time Sync: ", IIf(c.TimeSync, "Enabled", "Disabled")})
        gridInfo.Rows.Add(New Object() {"", "Multicast: ", IIf(c.MulticastStatus, "Enabled", "Disabled")})
        If c.MulticastMode = "Mcast" Or c.MulticastMode = "Multicast" Then
            gridInfo.Rows.Add(New Object() {"", "Multicast Mode: ", "Multicast forwarding"})
            gridInfo.Rows.Add(New Object() {"", "Multicast Address:", c.MulticastAddress})
        Else
            gridInfo.Rows.Add(New Object() {"", "Multicast Mode: ", "Unicast forwarding"})
        End If
        If c.IPBinding Then gridInfo.Rows.Add(New Object() {"", "IP Address check:", "Enabled"})
        gridInfo.Rows.Add(New Object() {"", "SSH: ", IIf(c.SSH, "Enabled", "Disabled")})
        gridInfo.Rows.Add(New Object() {"", "Telnet: ", IIf(c.Telnet, "Enabled", "Disabled")})
        gridInfo.Rows.Add(New Object() {"", "Fast SSID: ", IIf(c.FastSSID, "Enabled", "Disabled")})
        gridInfo.Rows.Add(New Object() {"", "Global DHCP Proxy: ", IIf(c.DHCPPRoxy, "Enabled", "Disabled")})
        gridInfo.Rows.Add(New Object() {"", "Management Over Wireless: ", IIf(c.ManagementOverWireless, "Enabled", "Disabled")})
        gridInfo.Rows.Add(New Object() {"", "User Idle Timeout: ", c.UserIdleTimeout})

        heading("APs")
        ' A count of zero adds no row, so the section can be just its heading.
        For Each item As Object() In New Object()() {New Object() {"Max APs supported:", c.maxAPs}, New Object() {"Number of APs:", c.APs.Count},
                                                    New Object() {"Number of APs in Local Mode:", c.LocalCount}, New Object() {"Number of APs in Flex Mode:", c.HReapcount},
                                                    New Object() {"Number of APs in Bridge Mode:", c.BridgeCount}, New Object() {"Number of APs in Monitor Mode:", c.MonitorCount},
                                                    New Object() {"Number of APs in Sniffer Mode:", c.SnifferCount}, New Object() {"Number of APs in Rogue Detection Mode:", c.RogueDetectCount},
                                                    New Object() {"Number of Disabled APs:", c.APDisabledCount},
                                                    New Object() {"Number of Disabled Radios 2.4 GHz:", c.RadioDisabledCount2}, New Object() {"Number of Disabled Radios 5.0 GHz:", c.RadioDisabledCount5},
                                                    New Object() {"Number of Down Radios 2.4 GHz:", c.RadioDownCount2}, New Object() {"Number of Down Radios 5.0 GHz:", c.RadioDownCount5}}
            If item(1) > 0 Then gridInfo.Rows.Add(New Object() {"", item(0), item(1)})
        Next

        heading("Groups")
        gridInfo.Rows.Add(New Object() {"", "Mobility Group: ", c.MobilityGroup})
        gridInfo.Rows.Add(New Object() {"", "RF Group: ", c.RFGroup})

        heading("Wireless")
        gridInfo.Rows.Add(New Object() {"", "802.11b status: ", IIf(c.Network80211b, "Enabled", "Disabled")})
        gridInfo.Rows.Add(New Object() {"", "802.11g status: ", IIf(c.Network80211g, "Enabled", "Disabled")})
        gridInfo.Rows.Add(New Object() {"", "802.11n 2.4 Band status: ", IIf(c.Network80211bN, "Enabled", "Disabled")})
        gridInfo.Rows.Add(New Object() {"", "802.11a status: ", IIf(c.Network80211a, "Enabled", "Disabled")})
        gridInfo.Rows.Add(New Object() {"", "802.11n 5.x Band status: ", IIf(c.Network80211aN, "Enabled", "Disabled")})
        gridInfo.Rows.Add(New Object() {"", "802.11ac status: ", IIf(c.Network80211ac, "Enabled", "Disabled")})

        ' These values start at -1 in the controller and keep it when the file does not hold
        ' them; -1 adds no row, any other value (0 included) does.
        heading("EAP Configuration")
        For Each item As Object() In New Object()() {New Object() {"EAP-Identity-Request Timeout (seconds): ", c.EAPIDRequestTimeout}, New Object() {"EAP-Identity-Request Max Retries: ", c.EAPIDRequestRetries},
                                                    New Object() {"EAP-Request Timeout (seconds): ", c.EAPRequestTimeout}, New Object() {"EAP-Request Max Retries: ", c.EAPRequestRetries},
                                                    New Object() {"EAPOL-Key Timeout (milliseconds): ", c.EAPoLTimeout}, New Object() {"EAPOL-Key Max Retries: ", c.EAPoLRetries}}
            If item(1) <> -1 Then gridInfo.Rows.Add(New Object() {"", item(0), item(1)})
        Next
        heading("RRM Configuration")
        For Each item As Object() In New Object()() {New Object() {"802.11a AP Coverage Interval: ", c.IntervalCoverage11a}, New Object() {"802.11a AP Load Interval: ", c.IntervalLoad11a},
                                                    New Object() {"802.11a AP Noise Interval: ", c.IntervalNoise11a}, New Object() {"802.11a AP Signal Strength  Interval: ", c.IntervalSignal11a},
                                                    New Object() {"802.11b AP Coverage Interval: ", c.IntervalCoverage11b}, New Object() {"802.11b AP Load Interval: ", c.IntervalLoad11b},
                                                    New Object() {"802.11b AP Noise Interval: ", c.IntervalNoise11b}, New Object() {"802.11b AP Signal Strength  Interval: ", c.IntervalSignal11b}}
            If item(1) <> -1 Then gridInfo.Rows.Add(New Object() {"", item(0), item(1)})
        Next

        ' No AutoResizeRows: under Mono it sizes the rows by the grid's own font, too low for the
        ' 15-point title, which is then not drawn.
        ShowInfoTab1(gridInfo)
        StopWait()
    End Sub

    ''' <summary>
    ''' Summarises the best-practice compliance of controllers(index): one row per category with
    ''' enabled checks (the optional ones also need their MDIMain check), its compliance coloured
    ''' as in the all-controllers summary, then the plain average of the rows shown. The caller
    ''' runs parsefile.refreshBestPractices first, which sets the compliance values.
    ''' </summary>
    Public Sub ShowBestPracticesController(ByVal index As Integer)
        Dim c As controller = controllers(index)
        Dim bp As BestPractices = c.BestPractices
        Dim lists As BestPracticesEnableLists = MDIMain.BestPracticesLists
        Dim count, total As Integer
        Wait()
        ClearInfoGrid()
        For i As Integer = 1 To 6
            gridInfo.Columns.Add("colgridInfodata" & i, " ")
        Next
        lblInfo.Text = "Best Practices. Controller: " & c.Name
        If c.Incomplete Then gridInfo.Rows.Add("------ Incomplete Configuration ------")
        gridInfo.Rows.Add("", "Category", "Compliance Level", "Total Checks", "Passed Checks", "Failed Checks")
        gridInfo.Rows(gridInfo.Rows.Count - 1).DefaultCellStyle.Font = New Font("Arial", 8, FontStyle.Bold)

        ' Each entry: label, whether the category is audited, the enabled checks of its list,
        ' its compliance and its failed checks. countBestPracticesEnabled stores the failed count
        ' of its category before the entry reads it, as the array is built left to right.
        For Each cat As Object() In New Object()() {
                New Object() {"AP", True, countBestPracticesEnabled("AP", c, lists.AP), bp.APCompliance, bp.totalAPEnabled},
                New Object() {"General", True, countBestPracticesEnabled("General", c, lists.General), bp.GeneralCompliance, bp.totalGeneralEnabled},
                New Object() {"Mobility", True, countBestPracticesEnabled("Mobility", c, lists.Mobility), bp.MobilityCompliance, bp.totalMobilityEnabled},
                New Object() {"RF", True, countBestPracticesEnabled("RF", c, lists.RF), bp.RFCompliance, bp.totalRFEnabled},
                New Object() {"Voice - Calranex", MDIMain.CheckVoiceCalranex, countBestPracticesEnabled("Voice", c, lists.Voice), bp.voiceCompliance, bp.totalVoiceEnabled},
                New Object() {"Spectralink", MDIMain.CheckVoiceSpectralink, countBestPracticesEnabled("Spectralink", c, lists.Spectralink), bp.SpectralinkCompliance, bp.totalSpectralinkEnabled},
                New Object() {"Vocera", MDIMain.CheckVoiceVocera, countBestPracticesEnabled("Vocera", c, lists.Vocera), bp.VoceraCompliance, bp.totalVoceraEnabled},
                New Object() {"Mesh", MDIMain.CheckMesh, countBestPracticesEnabled("Mesh", c, lists.Mesh), bp.MeshCompliance, bp.totalMeshEnabled},
                New Object() {"Flexconnect", MDIMain.CheckFlex, countBestPracticesEnabled("Flex", c, lists.Flex), bp.FlexCompliance, bp.totalFlexEnabled},
                New Object() {"BYOD", MDIMain.CheckBYOD, countBestPracticesEnabled("BYOD", c, lists.BYOD), bp.BYODCompliance, bp.totalBYODEnabled},
                New Object() {"Security", MDIMain.CheckSecurity, countBestPracticesEnabled("Security", c, lists.Security), bp.SecurityCompliance, bp.totalSecurityEnabled}}
            If cat(1) And cat(2) > 0 Then
                gridInfo.Rows.Add("", cat(0), String.Format("{0:##0}", cat(3)) & "%", cat(2), cat(2) - cat(4), cat(4))
                ' 80 and above is green, above 40 orange, 40 or below red.
                gridInfo.Rows(gridInfo.Rows.Count - 1).Cells(2).Style.BackColor = IIf(cat(3) >= 80, Color.Green, IIf(cat(3) > 40, Color.Orange, Color.Red))
                count = count + 1
                total = total + cat(3)
            End If
        Next
        If count > 0 Then
            gridInfo.Rows.Add("Total:", "", String.Format("{0:##0.##}", total / count) & "%")
            gridInfo.Rows(gridInfo.Rows.Count - 1).DefaultCellStyle.Font = New Font("Arial", 15, FontStyle.Regular)
        End If
        ShowInfoTab1(gridInfo)
        StopWait()
    End Sub

End Class
