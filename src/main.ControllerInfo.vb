Partial Public Class main

    ''' <summary>
    ''' Shows controllers.Item(index), a 1-based Collection position, in three columns: section
    ''' headings in column 0, labels in column 1 and values in column 2, the sections of the
    ''' controller sheet of the Excel report.
    ''' </summary>
    Public Sub ShowControllerInfo(ByVal index As Integer)
        Dim c As controller = controllers.Item(index)
        Wait()
        ClearInfoGrid()
        gridInfo.Columns.Add("colgridInfodata", "")
        gridInfo.Columns.Add("colgridInfodata2", "")
        gridInfo.Columns.Add("colgridInfodata3", "")
        lblInfo.Text = "Controller Information. Controller: " & c.Name

        If c.Incomplete Then gridInfo.Rows.Add(New Object() {"", "------ Incomplete Configuration ------"})
        gridInfo.Rows.Add(New Object() {"Controller: " & c.Name})
        gridInfo.Rows.Item(gridInfo.Rows.Count - 1).DefaultCellStyle.Font = New Font("Arial", 15, FontStyle.Regular)

        ' A heading is a one-cell row in bold.
        gridInfo.Rows.Add(New Object() {"Global Info"})
        gridInfo.Rows.Item(gridInfo.Rows.Count - 1).DefaultCellStyle.Font = New Font("Arial", 8, FontStyle.Bold)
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

        gridInfo.Rows.Add(New Object() {"APs"})
        gridInfo.Rows.Item(gridInfo.Rows.Count - 1).DefaultCellStyle.Font = New Font("Arial", 8, FontStyle.Bold)
        ' A count of zero adds no row, so the section can be just its heading.
        If c.maxAPs > 0 Then gridInfo.Rows.Add(New Object() {"", "Max APs supported:", c.maxAPs})
        If c.APs.Count > 0 Then gridInfo.Rows.Add(New Object() {"", "Number of APs:", c.APs.Count})
        If c.LocalCount > 0 Then gridInfo.Rows.Add(New Object() {"", "Number of APs in Local Mode:", c.LocalCount})
        If c.HReapcount > 0 Then gridInfo.Rows.Add(New Object() {"", "Number of APs in Flex Mode:", c.HReapcount})
        If c.BridgeCount > 0 Then gridInfo.Rows.Add(New Object() {"", "Number of APs in Bridge Mode:", c.BridgeCount})
        If c.MonitorCount > 0 Then gridInfo.Rows.Add(New Object() {"", "Number of APs in Monitor Mode:", c.MonitorCount})
        If c.SnifferCount > 0 Then gridInfo.Rows.Add(New Object() {"", "Number of APs in Sniffer Mode:", c.SnifferCount})
        If c.RogueDetectCount > 0 Then gridInfo.Rows.Add(New Object() {"", "Number of APs in Rogue Detection Mode:", c.RogueDetectCount})
        If c.APDisabledCount > 0 Then gridInfo.Rows.Add(New Object() {"", "Number of Disabled APs:", c.APDisabledCount})
        If c.RadioDisabledCount2 > 0 Then gridInfo.Rows.Add(New Object() {"", "Number of Disabled Radios 2.4 GHz:", c.RadioDisabledCount2})
        If c.RadioDisabledCount5 > 0 Then gridInfo.Rows.Add(New Object() {"", "Number of Disabled Radios 5.0 GHz:", c.RadioDisabledCount5})
        If c.RadioDownCount2 > 0 Then gridInfo.Rows.Add(New Object() {"", "Number of Down Radios 2.4 GHz:", c.RadioDownCount2})
        If c.RadioDownCount5 > 0 Then gridInfo.Rows.Add(New Object() {"", "Number of Down Radios 5.0 GHz:", c.RadioDownCount5})

        gridInfo.Rows.Add(New Object() {"Groups"})
        gridInfo.Rows.Item(gridInfo.Rows.Count - 1).DefaultCellStyle.Font = New Font("Arial", 8, FontStyle.Bold)
        gridInfo.Rows.Add(New Object() {"", "Mobility Group: ", c.MobilityGroup})
        gridInfo.Rows.Add(New Object() {"", "RF Group: ", c.RFGroup})

        gridInfo.Rows.Add(New Object() {"Wireless"})
        gridInfo.Rows.Item(gridInfo.Rows.Count - 1).DefaultCellStyle.Font = New Font("Arial", 8, FontStyle.Bold)
        gridInfo.Rows.Add(New Object() {"", "802.11b status: ", IIf(c.Network80211b, "Enabled", "Disabled")})
        gridInfo.Rows.Add(New Object() {"", "802.11g status: ", IIf(c.Network80211g, "Enabled", "Disabled")})
        gridInfo.Rows.Add(New Object() {"", "802.11n 2.4 Band status: ", IIf(c.Network80211bN, "Enabled", "Disabled")})
        gridInfo.Rows.Add(New Object() {"", "802.11a status: ", IIf(c.Network80211a, "Enabled", "Disabled")})
        gridInfo.Rows.Add(New Object() {"", "802.11n 5.x Band status: ", IIf(c.Network80211aN, "Enabled", "Disabled")})
        gridInfo.Rows.Add(New Object() {"", "802.11ac status: ", IIf(c.Network80211ac, "Enabled", "Disabled")})

        ' These values start at -1 in the controller and keep it when the file does not hold
        ' them; -1 adds no row, any other value (0 included) does.
        gridInfo.Rows.Add(New Object() {"EAP Configuration"})
        gridInfo.Rows.Item(gridInfo.Rows.Count - 1).DefaultCellStyle.Font = New Font("Arial", 8, FontStyle.Bold)
        If c.EAPIDRequestTimeout <> -1 Then gridInfo.Rows.Add(New Object() {"", "EAP-Identity-Request Timeout (seconds): ", c.EAPIDRequestTimeout})
        If c.EAPIDRequestRetries <> -1 Then gridInfo.Rows.Add(New Object() {"", "EAP-Identity-Request Max Retries: ", c.EAPIDRequestRetries})
        If c.EAPRequestTimeout <> -1 Then gridInfo.Rows.Add(New Object() {"", "EAP-Request Timeout (seconds): ", c.EAPRequestTimeout})
        If c.EAPRequestRetries <> -1 Then gridInfo.Rows.Add(New Object() {"", "EAP-Request Max Retries: ", c.EAPRequestRetries})
        If c.EAPoLTimeout <> -1 Then gridInfo.Rows.Add(New Object() {"", "EAPOL-Key Timeout (milliseconds): ", c.EAPoLTimeout})
        If c.EAPoLRetries <> -1 Then gridInfo.Rows.Add(New Object() {"", "EAPOL-Key Max Retries: ", c.EAPoLRetries})
        gridInfo.Rows.Add(New Object() {"RRM Configuration"})
        gridInfo.Rows.Item(gridInfo.Rows.Count - 1).DefaultCellStyle.Font = New Font("Arial", 8, FontStyle.Bold)
        If c.IntervalCoverage11a <> -1 Then gridInfo.Rows.Add(New Object() {"", "802.11a AP Coverage Interval: ", c.IntervalCoverage11a})
        If c.IntervalLoad11a <> -1 Then gridInfo.Rows.Add(New Object() {"", "802.11a AP Load Interval: ", c.IntervalLoad11a})
        If c.IntervalNoise11a <> -1 Then gridInfo.Rows.Add(New Object() {"", "802.11a AP Noise Interval: ", c.IntervalNoise11a})
        If c.IntervalSignal11a <> -1 Then gridInfo.Rows.Add(New Object() {"", "802.11a AP Signal Strength  Interval: ", c.IntervalSignal11a})
        If c.IntervalCoverage11b <> -1 Then gridInfo.Rows.Add(New Object() {"", "802.11b AP Coverage Interval: ", c.IntervalCoverage11b})
        If c.IntervalLoad11b <> -1 Then gridInfo.Rows.Add(New Object() {"", "802.11b AP Load Interval: ", c.IntervalLoad11b})
        If c.IntervalNoise11b <> -1 Then gridInfo.Rows.Add(New Object() {"", "802.11b AP Noise Interval: ", c.IntervalNoise11b})
        If c.IntervalSignal11b <> -1 Then gridInfo.Rows.Add(New Object() {"", "802.11b AP Signal Strength  Interval: ", c.IntervalSignal11b})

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
        Dim checks As Integer
        Dim count, total As Integer
        Wait()
        ClearInfoGrid()
        For i As Integer = 1 To 6
            gridInfo.Columns.Add("colgridInfodata" & i, " ")
        Next
        lblInfo.Text = "Best Practices. Controller: " & c.Name
        If c.Incomplete Then gridInfo.Rows.Add("------ Incomplete Configuration ------")
        ' This header row has no "%" in column 2, so the colouring loop below skips it.
        gridInfo.Rows.Add("", "Category", "Compliance Level", "Total Checks", "Passed Checks", "Failed Checks")
        gridInfo.Rows(gridInfo.Rows.Count - 1).DefaultCellStyle.Font = New Font("Arial", 8, FontStyle.Bold)

        ' countBestPracticesEnabled runs for every category, audited or not, and stores the failed
        ' count of its category before the row reads it.
        checks = countBestPracticesEnabled("AP", c, lists.AP)
        If checks > 0 Then
            gridInfo.Rows.Add("", "AP", String.Format("{0:##0}", bp.APCompliance) & "%", checks, checks - bp.totalAPEnabled, bp.totalAPEnabled)
        End If
        checks = countBestPracticesEnabled("General", c, lists.General)
        If checks > 0 Then
            gridInfo.Rows.Add("", "General", String.Format("{0:##0}", bp.GeneralCompliance) & "%", checks, checks - bp.totalGeneralEnabled, bp.totalGeneralEnabled)
        End If
        checks = countBestPracticesEnabled("Mobility", c, lists.Mobility)
        If checks > 0 Then
            gridInfo.Rows.Add("", "Mobility", String.Format("{0:##0}", bp.MobilityCompliance) & "%", checks, checks - bp.totalMobilityEnabled, bp.totalMobilityEnabled)
        End If
        checks = countBestPracticesEnabled("RF", c, lists.RF)
        If checks > 0 Then
            gridInfo.Rows.Add("", "RF", String.Format("{0:##0}", bp.RFCompliance) & "%", checks, checks - bp.totalRFEnabled, bp.totalRFEnabled)
        End If
        ' The categories below also need their MDIMain check flag to be set.
        checks = countBestPracticesEnabled("Voice", c, lists.Voice)
        If MDIMain.CheckVoiceCalranex And checks > 0 Then
            gridInfo.Rows.Add("", "Voice - Calranex", String.Format("{0:##0}", bp.voiceCompliance) & "%", checks, checks - bp.totalVoiceEnabled, bp.totalVoiceEnabled)
        End If
        checks = countBestPracticesEnabled("Spectralink", c, lists.Spectralink)
        If MDIMain.CheckVoiceSpectralink And checks > 0 Then
            gridInfo.Rows.Add("", "Spectralink", String.Format("{0:##0}", bp.SpectralinkCompliance) & "%", checks, checks - bp.totalSpectralinkEnabled, bp.totalSpectralinkEnabled)
        End If
        checks = countBestPracticesEnabled("Vocera", c, lists.Vocera)
        If MDIMain.CheckVoiceVocera And checks > 0 Then
            gridInfo.Rows.Add("", "Vocera", String.Format("{0:##0}", bp.VoceraCompliance) & "%", checks, checks - bp.totalVoceraEnabled, bp.totalVoceraEnabled)
        End If
        checks = countBestPracticesEnabled("Mesh", c, lists.Mesh)
        If MDIMain.CheckMesh And checks > 0 Then
            gridInfo.Rows.Add("", "Mesh", String.Format("{0:##0}", bp.MeshCompliance) & "%", checks, checks - bp.totalMeshEnabled, bp.totalMeshEnabled)
        End If
        checks = countBestPracticesEnabled("Flex", c, lists.Flex)
        If MDIMain.CheckFlex And checks > 0 Then
            gridInfo.Rows.Add("", "Flexconnect", String.Format("{0:##0}", bp.FlexCompliance) & "%", checks, checks - bp.totalFlexEnabled, bp.totalFlexEnabled)
        End If
        checks = countBestPracticesEnabled("BYOD", c, lists.BYOD)
        If MDIMain.CheckBYOD And checks > 0 Then
            gridInfo.Rows.Add("", "BYOD", String.Format("{0:##0}", bp.BYODCompliance) & "%", checks, checks - bp.totalBYODEnabled, bp.totalBYODEnabled)
        End If
        checks = countBestPracticesEnabled("Security", c, lists.Security)
        If MDIMain.CheckSecurity And checks > 0 Then
            gridInfo.Rows.Add("", "Security", String.Format("{0:##0}", bp.SecurityCompliance) & "%", checks, checks - bp.totalSecurityEnabled, bp.totalSecurityEnabled)
        End If

        ' The category rows are those with "%" in column 2. The overall figure is the plain
        ' average of their percentages.
        Dim myrow As DataGridViewRow
        For Each myrow In gridInfo.Rows
            If myrow.Cells(2).Value IsNot Nothing And InStr(myrow.Cells(2).Value, "%") > 0 Then
                ' 80 and above is green, above 40 orange, 40 or below red.
                If Val(myrow.Cells(2).Value) >= 80 Then
                    myrow.Cells(2).Style.BackColor = Color.Green
                ElseIf Val(myrow.Cells(2).Value) > 40 Then
                    myrow.Cells(2).Style.BackColor = Color.Orange
                Else
                    myrow.Cells(2).Style.BackColor = Color.Red
                End If
                count = count + 1
                total = total + Val(myrow.Cells(2).Value)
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
