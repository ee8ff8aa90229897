' Writes a per-controller configuration summary into an Excel workbook. For each controller in
' MDIMain.CurrentConfigSet it adds a worksheet named after the controller and fills it from the
' top down: section headings go in column 1, labels in column 2 and values in column 3. Control
' runs through two loops, first over the controllers collection and then over the ngcontrollers
' collection, so all sheets of the first kind come before the second kind in the workbook's tab
' order. One row cursor is reset to 1 for each sheet and advanced after every written row, so
' optional rows can be skipped without leaving blank gaps. The second loop reads a different
' controller type and writes a smaller set of sections from it.
Partial Module report1

    ''' <summary>
    ''' pack is typed as Object, so the call to Workbook.Worksheets.Add is resolved by late binding
    ''' at run time, and the result is cast to an EPPlus ExcelWorksheet. The method only adds sheets
    ''' and sets cell values; it neither creates nor saves the package. Sheet names come straight
    ''' from each controller's Name. Excel requires worksheet names to be unique in a workbook, so
    ''' two controllers with the same name, in either collection, would make the later Add fail.
    ''' </summary>
    Public Sub ControllersSheets(ByVal pack As Object)
        ' i indexes both loops, but with different bases: the first loop runs from 1 to Count, the
        ' second from 0 to Count - 1, matching how each collection is indexed here.
        Dim i As Integer
        ' j is the current worksheet row. Every block writes at row j and then increments it, so
        ' the row a section lands on depends on how many optional rows above it were written.
        Dim j As Integer
        Dim controller1 As controller
        Dim ngwccontroller As ngwc_mem_struct.ngcontroller

        'Add the controllers
        For i = 1 To MDIMain.CurrentConfigSet.controllers.Count

            ' Each controller gets its own sheet, so the row cursor starts again at the top row.
            j = 1
            controller1 = CType(MDIMain.CurrentConfigSet.controllers.Item(i), controller)
            ' The new sheet is appended after any sheets already in the package, so controllers
            ' appear as tabs in collection order.
            Dim ws1 As OfficeOpenXml.ExcelWorksheet = CType(pack.Workbook.Worksheets.Add(controller1.Name), OfficeOpenXml.ExcelWorksheet)

            ' The three columns get a fixed width of 30 rather than auto-fitting, so long values
            ' in column 3 rely on the shrink-to-fit style set just below.
            ws1.Column(1).Width = 30
            ws1.Column(2).Width = 30
            ws1.Column(3).Width = 30
            ' Shrink-to-fit and left alignment apply to the whole value column on these sheets
            ' only; the sheets built in the second loop keep default styling.
            ws1.Column(3).Style.ShrinkToFit = True
            ws1.Column(3).Style.HorizontalAlignment = OfficeOpenXml.Style.ExcelHorizontalAlignment.Left

            ' The "Total Messages" heading is written even when none of the four count rows below
            ' qualify, which leaves a heading with nothing under it.
            ws1.Cells(j, 1).Value = "Total Messages"

            j = j + 1

            'Poner errores de mensajes
            If MDIMain.CurrentConfigSet.stats.MessagesBestPractices > 0 Then
                ws1.Cells(j, 2).Value = "Best Practices:"
                ws1.Cells(j, 3).Value = controller1.stats.MessagesBestPractices
                j = j + 1
            End If
            If MDIMain.CurrentConfigSet.stats.MessagesInformation > 0 Then
                ws1.Cells(j, 2).Value = "Informational:"
                ws1.Cells(j, 3).Value = controller1.stats.MessagesInformation
                j = j + 1
            End If
            If MDIMain.CurrentConfigSet.stats.MessagesConfigError > 0 Then
                ws1.Cells(j, 2).Value = "Config Errors:"
                ws1.Cells(j, 3).Value = controller1.stats.MessagesConfigError
                j = j + 1
            End If
            If MDIMain.CurrentConfigSet.stats.MessagesParsingError > 0 Then
                ws1.Cells(j, 2).Value = "Parsing Errors:"
                ws1.Cells(j, 3).Value = controller1.stats.MessagesParsingError
                j = j + 1
            End If


            'Poner configuraciones globales
            ws1.Cells(j, 1).Value = "Global Info"
            j = j + 1
            ' "Global Info" sits on its own row, and the label and value rows that follow start
            ' one row below it.
            ws1.Cells(j, 2).Value = "Controller: "
            ws1.Cells(j, 3).Value = controller1.Name
            j = j + 1
            ws1.Cells(j, 2).Value = "Temperature:"
            ' Temperature, Version, Model and Uptime are written as stored, with no formatting or
            ' unit added.
            ws1.Cells(j, 3).Value = controller1.Temperature
            j = j + 1
            ws1.Cells(j, 2).Value = "Version:"
            ws1.Cells(j, 3).Value = controller1.Version
            j = j + 1
            ' The FUS row is written only when the value is not Nothing. An empty string still
            ' produces a row, with an empty value.
            If Not IsNothing(controller1.FUS) Then
                ws1.Cells(j, 2).Value = "FUS Version:"
                ws1.Cells(j, 3).Value = controller1.FUS
                j = j + 1
            End If
            ws1.Cells(j, 2).Value = "Model: "
            ws1.Cells(j, 3).Value = controller1.Model
            j = j + 1
            ws1.Cells(j, 2).Value = "Uptime: "
            ws1.Cells(j, 3).Value = controller1.UPtime
            j = j + 1
            ws1.Cells(j, 2).Value = "Time Sync: "
            ' IIf evaluates both branches and returns Object. Since both branches are constant
            ' strings here, this only turns the Boolean into "Enabled" or "Disabled".
            ws1.Cells(j, 3).Value = IIf(controller1.TimeSync = True, "Enabled", "Disabled")
            j = j + 1
            ' This row has a label in column 2 and no value in column 3. It appears only when the
            ' flag is set; nothing is written when it is off.
            If controller1.AAAOverride Then
                ws1.Cells(j, 2).Value = "At least one WLAN has AAA Overrided enabled"
                j = j + 1
            End If
            ws1.Cells(j, 2).Value = "Multicast: "
            ws1.Cells(j, 3).Value = IIf(controller1.MulticastStatus = True, "Enabled", "Disabled")
            j = j + 1
            ' Only the exact strings "Mcast" or "Multicast" count as multicast forwarding, and
            ' only that branch adds an address row. Any other value, including Nothing or a
            ' different casing, is reported as "Unicast forwarding".
            If (controller1.MulticastMode = "Mcast") Or (controller1.MulticastMode = "Multicast") Then
                ws1.Cells(j, 2).Value = "Multicast Mode: "
                ws1.Cells(j, 3).Value = "Multicast forwarding"
                j = j + 1
                ws1.Cells(j, 2).Value = "Multicast Address:"
                ws1.Cells(j, 3).Value = controller1.MulticastAddress
                j = j + 1
            Else
                ws1.Cells(j, 2).Value = "Multicast Mode: "
                ws1.Cells(j, 3).Value = "Unicast forwarding"
                j = j + 1
            End If
            ' In Visual Basic, comparing a string with "" using = treats Nothing as equal to the
            ' empty string. So this row is skipped both when the mode is empty and when it is
            ' Nothing.
            If Not controller1.LWAPPTransportMode = "" Then
                ws1.Cells(j, 2).Value = "LWAPP Transport Mode: "
                ws1.Cells(j, 3).Value = controller1.LWAPPTransportMode
                j = j + 1
            End If
            ' The two certificate lifetime values are written as stored, not mapped to
            ' Enabled/Disabled like the flags around them.
            ws1.Cells(j, 2).Value = "Check MIC lifetime disabled: "
            ws1.Cells(j, 3).Value = controller1.CheckExpirationMIC
            j = j + 1
            ws1.Cells(j, 2).Value = "Check SSC lifetime disabled: "
            ws1.Cells(j, 3).Value = controller1.CheckExpirationSSC
            j = j + 1
            ' IP binding produces a row only when it is on; when it is off, no "Disabled" row is
            ' written.
            If controller1.IPBinding Then
                ws1.Cells(j, 2).Value = "IP Address check:"
                ws1.Cells(j, 3).Value = "Enabled"
                j = j + 1
            End If
            ' SSH, Telnet, Fast SSID, DHCP proxy and management over wireless are always written,
            ' each as a two-state Enabled/Disabled value.
            ws1.Cells(j, 2).Value = "SSH: "
            ws1.Cells(j, 3).Value = IIf(controller1.SSH = True, "Enabled", "Disabled")
            j = j + 1
            ws1.Cells(j, 2).Value = "Telnet: "
            ws1.Cells(j, 3).Value = IIf(controller1.Telnet = True, "Enabled", "Disabled")
            j = j + 1
            ws1.Cells(j, 2).Value = "Fast SSID: "
            ws1.Cells(j, 3).Value = IIf(controller1.FastSSID = True, "Enabled", "Disabled")
            j = j + 1
            ws1.Cells(j, 2).Value = "Global DHCP Proxy: "
            ws1.Cells(j, 3).Value = IIf(controller1.DHCPPRoxy = True, "Enabled", "Disabled")
            j = j + 1
            ws1.Cells(j, 2).Value = "Management Over Wireless: "
            ws1.Cells(j, 3).Value = IIf(controller1.ManagementOverWireless = True, "Enabled", "Disabled")
            j = j + 1
            ws1.Cells(j, 2).Value = "User Idle Timeout: "
            ws1.Cells(j, 3).Value = controller1.UserIdleTimeout
            j = j + 1
            ' The CPU ACL row is skipped only for Nothing; an empty string would still be written.
            If Not IsNothing(controller1.CPUACL) Then
                ws1.Cells(j, 2).Value = "CPU ACL: "
                ws1.Cells(j, 3).Value = controller1.CPUACL
                j = j + 1
            End If

            'Poner APs error

            ws1.Cells(j, 1).Value = "APs"
            j = j + 1
            ' Each AP count row is written only when its value is greater than zero. A controller
            ' with no APs in any mode therefore shows the "APs" heading with no rows under it.
            If controller1.maxAPs > 0 Then
                ws1.Cells(j, 2).Value = "Max APs supported:"
                ws1.Cells(j, 3).Value = controller1.maxAPs
                j = j + 1
            End If
            If controller1.LocalCount > 0 Then
                ws1.Cells(j, 2).Value = "Number of APs in Local Mode:"
                ws1.Cells(j, 3).Value = controller1.LocalCount
                j = j + 1
            End If
            If controller1.Reapcount > 0 Then
                ws1.Cells(j, 2).Value = "Number of APs in Reap Mode:"
                ws1.Cells(j, 3).Value = controller1.Reapcount
                j = j + 1
            End If
            If controller1.HReapcount > 0 Then
                ws1.Cells(j, 2).Value = "Number of APs in Flex Mode:"
                ws1.Cells(j, 3).Value = controller1.HReapcount
                j = j + 1
            End If
            If controller1.SnifferCount > 0 Then
                ws1.Cells(j, 2).Value = "Number of APs in Sniffer Mode:"
                ws1.Cells(j, 3).Value = controller1.SnifferCount
                j = j + 1
            End If
            If controller1.BridgeCount > 0 Then
                ws1.Cells(j, 2).Value = "Number of APs in Bridge Mode:"
                ws1.Cells(j, 3).Value = controller1.BridgeCount
                j = j + 1
            End If
            If controller1.MonitorCount > 0 Then
                ws1.Cells(j, 2).Value = "Number of APs in Monitor Mode:"
                ws1.Cells(j, 3).Value = controller1.MonitorCount
                j = j + 1
            End If
            If controller1.RogueDetectCount > 0 Then
                ws1.Cells(j, 2).Value = "Number of APs in Rogue Detection Mode:"
                ws1.Cells(j, 3).Value = controller1.RogueDetectCount
                j = j + 1
            End If
            If controller1.APDisabledCount > 0 Then
                ws1.Cells(j, 2).Value = "Number of Disabled APs:"
                ws1.Cells(j, 3).Value = controller1.APDisabledCount
                j = j + 1
            End If

            ' Radio counts are split by band (2.4 GHz and 5.0 GHz) and, like the AP counts, are
            ' omitted when zero.
            If controller1.RadioDisabledCount2 > 0 Then
                ws1.Cells(j, 2).Value = "Number of Disabled Radios 2.4 GHz:"
                ws1.Cells(j, 3).Value = controller1.RadioDisabledCount2
                j = j + 1
            End If

            If controller1.RadioDisabledCount5 > 0 Then
                ws1.Cells(j, 2).Value = "Number of Disabled Radios 5.0 GHz:"
                ws1.Cells(j, 3).Value = controller1.RadioDisabledCount5
                j = j + 1
            End If
            If controller1.RadioDownCount2 > 0 Then
                ws1.Cells(j, 2).Value = "Number of Down Radios 2.4 GHz:"
                ws1.Cells(j, 3).Value = controller1.RadioDownCount2
                j = j + 1
            End If

            If controller1.RadioDownCount5 > 0 Then
                ws1.Cells(j, 2).Value = "Number of Down Radios 5.0 GHz:"
                ws1.Cells(j, 3).Value = controller1.RadioDownCount5
                j = j + 1
            End If

            ' The mobility and RF group rows are always written, whatever their values, including
            ' empty ones.
            ws1.Cells(j, 1).Value = "Groups"
            j = j + 1
            ws1.Cells(j, 2).Value = "Mobility Group: "
            ws1.Cells(j, 3).Value = controller1.MobilityGroup
            j = j + 1
            ws1.Cells(j, 2).Value = "RF Group: "
            ws1.Cells(j, 3).Value = controller1.RFGroup
            j = j + 1

            ws1.Cells(j, 1).Value = "Wireless"
            j = j + 1
            ' Six band/standard flags are written in a fixed order, each shown as Enabled or
            ' Disabled.
            ws1.Cells(j, 2).Value = "802.11b status: "
            ws1.Cells(j, 3).Value = IIf(controller1.Network80211b = True, "Enabled", "Disabled")
            j = j + 1
            ws1.Cells(j, 2).Value = "802.11g status: "
            ws1.Cells(j, 3).Value = IIf(controller1.Network80211g = True, "Enabled", "Disabled")
            j = j + 1
            ws1.Cells(j, 2).Value = "802.11n 2.4 Band status: "
            ws1.Cells(j, 3).Value = IIf(controller1.Network80211bN = True, "Enabled", "Disabled")
            j = j + 1
            ws1.Cells(j, 2).Value = "802.11a status: "
            ws1.Cells(j, 3).Value = IIf(controller1.Network80211a = True, "Enabled", "Disabled")
            j = j + 1
            ws1.Cells(j, 2).Value = "802.11n 5.x Band status: "
            ws1.Cells(j, 3).Value = IIf(controller1.Network80211aN = True, "Enabled", "Disabled")
            j = j + 1
            ws1.Cells(j, 2).Value = "802.11ac status: "
            ws1.Cells(j, 3).Value = IIf(controller1.Network80211ac = True, "Enabled", "Disabled")
            j = j + 1

            ws1.Cells(j, 1).Value = "EAP Configuration"
            j = j + 1
            ' -1 marks an EAP timer or retry value as not present, so that row is omitted. Any
            ' other value, including 0, is written as is.
            If Not controller1.EAPIDRequestTimeout = -1 Then
                ws1.Cells(j, 2).Value = "EAP-Identity-Request Timeout (seconds): "
                ws1.Cells(j, 3).Value = controller1.EAPIDRequestTimeout
                j = j + 1
            End If
            If Not controller1.EAPIDRequestRetries = -1 Then
                ws1.Cells(j, 2).Value = "EAP-Identity-Request Max Retries: "
                ws1.Cells(j, 3).Value = controller1.EAPIDRequestRetries
                j = j + 1
            End If
            If Not controller1.EAPRequestTimeout = -1 Then
                ws1.Cells(j, 2).Value = "EAP-Request Timeout (seconds): "
                ws1.Cells(j, 3).Value = controller1.EAPRequestTimeout
                j = j + 1
            End If
            If Not controller1.EAPRequestRetries = -1 Then
                ws1.Cells(j, 2).Value = "EAP-Request Max Retries: "
                ws1.Cells(j, 3).Value = controller1.EAPRequestRetries
                j = j + 1
            End If
            If Not controller1.EAPoLTimeout = -1 Then
                ws1.Cells(j, 2).Value = "EAPOL-Key Timeout (milliseconds): "
                ws1.Cells(j, 3).Value = controller1.EAPoLTimeout
                j = j + 1
            End If
            If Not controller1.EAPoLRetries = -1 Then
                ws1.Cells(j, 2).Value = "EAPOL-Key Max Retries: "
                ws1.Cells(j, 3).Value = controller1.EAPoLRetries
                j = j + 1
            End If


            'Radius
            ws1.Cells(j, 1).Value = "Radius Configuration"
            j = j + 1
            ' The Radius section always writes its rows, except the auth call station type. Values
            ' go into the cell as stored.
            ws1.Cells(j, 2).Value = "Vendor Id Backward Compatibility: "
            ws1.Cells(j, 3).Value = controller1.RadiusVendorIDCompatibility
            j = j + 1
            ws1.Cells(j, 2).Value = "Call Station Id Case: "
            ws1.Cells(j, 3).Value = controller1.RadiusCallStationIDCase
            j = j + 1
            ws1.Cells(j, 2).Value = "Acc Call Station Id Type: "
            ' Apostrophes in the accounting call station type are replaced with backticks before
            ' writing, e.g. "ap'mac" becomes "ap`mac". Replace is called directly on the value, so
            ' this line expects it to hold a string.
            ws1.Cells(j, 3).Value = controller1.RadiusCallStationIDType.Replace("'", "`")
            j = j + 1
            ' The auth call station type goes through the same apostrophe replacement, but only
            ' after the = "" test. That test also catches Nothing, so Replace is never reached
            ' with Nothing here.
            If Not controller1.RadiusCallStationIDTypeAuth = "" Then
                ws1.Cells(j, 2).Value = "Auth Call Station Id Type: "
                ws1.Cells(j, 3).Value = controller1.RadiusCallStationIDTypeAuth.Replace("'", "`")
                j = j + 1
            End If
            ws1.Cells(j, 2).Value = "Aggressive Failover: "
            ws1.Cells(j, 3).Value = controller1.RadiusAggressiveFailover
            j = j + 1
            ws1.Cells(j, 2).Value = "Keywrap: "
            ws1.Cells(j, 3).Value = controller1.RadiusKeywrap
            j = j + 1
            ws1.Cells(j, 2).Value = "Fallback Test Mode: "
            ws1.Cells(j, 3).Value = controller1.RadiusFallBackTestMode
            j = j + 1
            ws1.Cells(j, 2).Value = "Fallback Probe User Name: "
            ws1.Cells(j, 3).Value = controller1.RadiusFallbackUsername
            j = j + 1
            ws1.Cells(j, 2).Value = "Fallback Interval: "
            ws1.Cells(j, 3).Value = controller1.RadiusFallbackInterval
            j = j + 1
            ws1.Cells(j, 2).Value = "MAC Delimiter for Authentication: "
            ws1.Cells(j, 3).Value = controller1.RadiusMacDelimiterAuth
            j = j + 1
            ws1.Cells(j, 2).Value = "MAC Delimiter for Accounting: "
            ws1.Cells(j, 3).Value = controller1.RadiusMacDelimiterAccounting
            j = j + 1

            'WPS
            ws1.Cells(j, 1).Value = "WPS Configuration"
            j = j + 1
            ' Both auto-immune values are written raw under the WPS heading.
            ws1.Cells(j, 2).Value = "Auto-Inmune: "
            ws1.Cells(j, 3).Value = controller1.AutoInmune
            j = j + 1
            ws1.Cells(j, 2).Value = "Auto-Inmune aWIPS: "
            ws1.Cells(j, 3).Value = controller1.AutoInmuneWIPS
            j = j + 1
            'Client exclusion policies  
            ws1.Cells(j, 2).Value = "Client Exclusion Association Errors: "
            ' The client exclusion rows share the WPS heading; no separate section heading is
            ' written for them.
            ws1.Cells(j, 3).Value = controller1.ExclusionAssociation
            j = j + 1

            ws1.Cells(j, 2).Value = "Client Exclusion 802.11 Auth Errors: "
            ws1.Cells(j, 3).Value = controller1.ExclusionAuthentication
            j = j + 1
            ws1.Cells(j, 2).Value = "Client Exclusion 802.1x Auth Errors: "
            ws1.Cells(j, 3).Value = controller1.Exclusion8021x
            j = j + 1
            ws1.Cells(j, 2).Value = "Client Exclusion IP Theft: "
            ws1.Cells(j, 3).Value = controller1.ExclusionIPTheft
            j = j + 1
            ws1.Cells(j, 2).Value = "Client Exclusion Webauth: "
            ws1.Cells(j, 3).Value = controller1.ExclusionWebauth
            j = j + 1
            ws1.Cells(j, 2).Value = "Max AAA 802.1x retries: "
            ws1.Cells(j, 3).Value = controller1.ExclusionAAATries
            j = j + 1

            ' Legacy IDS is the last row under the WPS heading and is written unconditionally.
            ws1.Cells(j, 2).Value = "Legacy IDS:  "
            ws1.Cells(j, 3).Value = controller1.LegacyIDS
            j = j + 1

            'RRM
            ws1.Cells(j, 1).Value = "RRM Configuration"
            ' The RRM section always gets its heading, even when every row below it is filtered
            ' out.
            j = j + 1

            ' Comparing with Nothing compares with the type's default value. The channel width row
            ' is written only when the width itself holds a value.
            If (controller1.ChannelWidth11a <> Nothing) Then
                ws1.Cells(j, 2).Value = "802.11a DCA Channel width: "
                ' The width is joined to a unit suffix, so a stored 40 is shown as the text "40
                ' MHz" rather than as a number.
                ws1.Cells(j, 3).Value = controller1.ChannelWidth11a & " MHz"
                j = j + 1
            End If
            ' The four 802.11a interval rows use the same -1 rule as the EAP rows: -1 omits the
            ' row, and any other value is written.
            If Not controller1.IntervalCoverage11a = -1 Then
                ws1.Cells(j, 2).Value = "802.11a AP Coverage Interval: "
                ws1.Cells(j, 3).Value = controller1.IntervalCoverage11a
                j = j + 1
            End If
            If Not controller1.IntervalLoad11a = -1 Then
                ws1.Cells(j, 2).Value = "802.11a AP Load Interval: "
                ws1.Cells(j, 3).Value = controller1.IntervalLoad11a
                j = j + 1
            End If
            If Not controller1.IntervalNoise11a = -1 Then
                ws1.Cells(j, 2).Value = "802.11a AP Noise Interval: "
                ws1.Cells(j, 3).Value = controller1.IntervalNoise11a
                j = j + 1
            End If
            If Not controller1.IntervalSignal11a = -1 Then
                ws1.Cells(j, 2).Value = "802.11a AP Signal Strength  Interval: "
                ws1.Cells(j, 3).Value = controller1.IntervalSignal11a
                j = j + 1
            End If

            ' For 802.11a, the allowed-channel row is skipped entirely when the list is Nothing. A
            ' space is inserted after each comma, so "36,40,44" is written as "36, 40, 44".
            If (Not IsNothing(controller1.DCA11aAllowedChannels)) Then
                ws1.Cells(j, 2).Value = "802.11a DCA Allowed Channels: "
                ws1.Cells(j, 3).Value = controller1.DCA11aAllowedChannels.Replace(",", ", ")
                j = j + 1
            End If

            'Calc
            ws1.Cells(j, 2).Value = "802.11a DCA Calculation Contributors: "
            ' The contributors label takes a row of its own, and the contributor names go in
            ' column 3 on the rows below it, one per row.
            j = j + 1
            ' With Boolean operands, Not and And act as logical operators, so "None" is written
            ' only when all four flags are False.
            If Not controller1.DCA11aCalcLoad And Not controller1.DCA11aCalcNoise And Not controller1.DCA11aCalcInterference And Not controller1.DCA11aCalcDeviceAware Then
                ws1.Cells(j, 3).Value = "None"
                j = j + 1
            Else
                ' Contributors are listed in the order Load, Device Aware, Interference, Noise.
                ' For example, with Load and Noise set and the label on row 40, "Load" goes on row
                ' 41, "Noise" on row 42, and j ends at 43.
                If controller1.DCA11aCalcLoad Then
                    ws1.Cells(j, 3).Value = "Load"
                    j = j + 1
                End If
                If controller1.DCA11aCalcDeviceAware Then
                    ws1.Cells(j, 3).Value = "Device Aware"
                    j = j + 1
                End If
                If controller1.DCA11aCalcInterference Then
                    ws1.Cells(j, 3).Value = "Interference"
                    j = j + 1
                End If
                If controller1.DCA11aCalcNoise Then
                    ws1.Cells(j, 3).Value = "Noise"
                    j = j + 1
                End If
            End If
            '802.11bg
            If Not controller1.IntervalCoverage11b = -1 Then
                ws1.Cells(j, 2).Value = "802.11b AP Coverage Interval: "
                ws1.Cells(j, 3).Value = controller1.IntervalCoverage11b
                j = j + 1
            End If
            If Not controller1.IntervalLoad11b = -1 Then
                ws1.Cells(j, 2).Value = "802.11b AP Load Interval: "
                ws1.Cells(j, 3).Value = controller1.IntervalLoad11b
                j = j + 1
            End If
            If Not controller1.IntervalNoise11b = -1 Then
                ws1.Cells(j, 2).Value = "802.11b AP Noise Interval: "
                ws1.Cells(j, 3).Value = controller1.IntervalNoise11b
                j = j + 1
            End If
            If Not controller1.IntervalSignal11b = -1 Then
                ws1.Cells(j, 2).Value = "802.11b AP Signal Strength  Interval: "
                ws1.Cells(j, 3).Value = controller1.IntervalSignal11b
                j = j + 1
            End If

            ws1.Cells(j, 2).Value = "802.11b DCA Allowed Channels: "
            ' Unlike the 802.11a row, the 802.11b allowed-channel row is always written. When the
            ' list is Nothing, a single space is put in the value cell; otherwise the commas get
            ' the same spacing treatment.
            ws1.Cells(j, 3).Value = If(Not controller1.DCA11bAllowedChannels Is Nothing, controller1.DCA11bAllowedChannels.Replace(",", ", "), " ")
            j = j + 1
            'Calc
            ws1.Cells(j, 2).Value = "802.11b DCA Calculation Contributors: "
            j = j + 1
            ' The 802.11b contributors follow the same layout and order as the 802.11a block
            ' above: "None" when all four flags are off, otherwise one row per flag that is set.
            If Not controller1.DCA11bCalcLoad And Not controller1.DCA11bCalcNoise And Not controller1.DCA11bCalcInterference And Not controller1.DCA11bCalcDeviceAware Then
                ws1.Cells(j, 3).Value = "None"
                j = j + 1
            Else
                If controller1.DCA11bCalcLoad Then
                    ws1.Cells(j, 3).Value = "Load"
                    j = j + 1
                End If
                If controller1.DCA11bCalcDeviceAware Then
                    ws1.Cells(j, 3).Value = "Device Aware"
                    j = j + 1
                End If
                If controller1.DCA11bCalcInterference Then
                    ws1.Cells(j, 3).Value = "Interference"
                    j = j + 1
                End If
                If controller1.DCA11bCalcNoise Then
                    ws1.Cells(j, 3).Value = "Noise"
                    j = j + 1
                End If
            End If


            'Webauth
            ws1.Cells(j, 1).Value = "Webauth Configuration"
            j = j + 1
            ' The auth type, custom URL and external URL rows are skipped only for Nothing. The
            ' logout popup row between them is always written.
            If controller1.WebauthRadius IsNot Nothing Then
                ws1.Cells(j, 2).Value = "Webauth Auth Type: "
                ws1.Cells(j, 3).Value = controller1.WebauthRadius
                j = j + 1
            End If
            If controller1.WebauthCustomURL IsNot Nothing Then
                ws1.Cells(j, 2).Value = "Webauth Custom URL: "
                ws1.Cells(j, 3).Value = controller1.WebauthCustomURL
                j = j + 1
            End If
            ws1.Cells(j, 2).Value = "Webauth Logout Popup: "
            ' If() with three operands short-circuits and is typed, unlike IIf. Because False is
            ' tested first, any non-False value shows as "Enabled".
            ws1.Cells(j, 3).Value = If(controller1.webauthlogoutPopUp = False, "Disabled", "Enabled")
            j = j + 1
            If controller1.webauthExternalURL IsNot Nothing Then
                ws1.Cells(j, 2).Value = "Webauth Exernal URL: "
                ws1.Cells(j, 3).Value = controller1.webauthExternalURL
                j = j + 1
            End If

            'Spectrum
            ws1.Cells(j, 1).Value = "Clean Air Configuration 2.4 GHz"
            j = j + 1
            ws1.Cells(j, 2).Value = "Clean Air Detection: "
            ' The 2.4 GHz Clean Air block always writes all of its rows. The on/off settings are
            ' mapped to Enabled/Disabled, while the period, sensitivity and threshold values are
            ' written raw.
            ws1.Cells(j, 3).Value = If(controller1.CleanAir11b = False, "Disabled", "Enabled")
            j = j + 1
            ws1.Cells(j, 2).Value = "Air Quality Reporting: "
            ws1.Cells(j, 3).Value = If(controller1.AirQualityReporting11b = False, "Disabled", "Enabled")
            j = j + 1
            ws1.Cells(j, 2).Value = "Air Quality Reporting Period: "
            ws1.Cells(j, 3).Value = controller1.AirQualityReportingPeriod11b
            j = j + 1
            ws1.Cells(j, 2).Value = "Air Quality Alarms: "
            ws1.Cells(j, 3).Value = If(controller1.AirQualityAlarms11b = False, "Disabled", "Enabled")
            j = j + 1
            ws1.Cells(j, 2).Value = "Interference Device Reporting: "
            ws1.Cells(j, 3).Value = If(controller1.InterferenceDeviceReporting11b = False, "Disabled", "Enabled")
            j = j + 1
            ws1.Cells(j, 2).Value = "ED-RRM: "
            ws1.Cells(j, 3).Value = If(controller1.CleanAirEDRRM11b = False, "Disabled", "Enabled")
            j = j + 1
            ws1.Cells(j, 2).Value = "ED-RRM sensitivity: "
            ' ED-RRM sensitivity and threshold are written as stored, whether or not ED-RRM itself
            ' is enabled.
            ws1.Cells(j, 3).Value = controller1.CleanAirEDRRMSensitivity11b
            j = j + 1
            ws1.Cells(j, 2).Value = "ED-RRM custom Threshold: "
            ws1.Cells(j, 3).Value = controller1.CleanAirEDRRMThreshold11b
            j = j + 1
            ws1.Cells(j, 2).Value = "Persistent Device State: "
            ws1.Cells(j, 3).Value = If(controller1.CleanAirPDAState11b = False, "Disabled", "Enabled")
            j = j + 1
            ws1.Cells(j, 2).Value = "Persistent Device Propagation: "
            ws1.Cells(j, 3).Value = If(controller1.CleanAirPDAPropagation11b = False, "Disabled", "Enabled")
            j = j + 1

            ' The 5 GHz block mirrors the 2.4 GHz one row for row, reading the 11a fields instead
            ' of the 11b ones.
            ws1.Cells(j, 1).Value = "Clean Air Configuration 5GHz"
            j = j + 1
            ws1.Cells(j, 2).Value = "Clean Air Detection: "
            ws1.Cells(j, 3).Value = If(controller1.CleanAir11a = False, "Disabled", "Enabled")
            j = j + 1
            ws1.Cells(j, 2).Value = "Air Quality Reporting: "
            ws1.Cells(j, 3).Value = If(controller1.AirQualityReporting11a = False, "Disabled", "Enabled")
            j = j + 1
            ws1.Cells(j, 2).Value = "Air Quality Reporting Period: "
            ws1.Cells(j, 3).Value = controller1.AirQualityReportingPeriod11a
            j = j + 1
            ws1.Cells(j, 2).Value = "Air Quality Alarms: "
            ws1.Cells(j, 3).Value = If(controller1.AirQualityAlarms11a = False, "Disabled", "Enabled")
            j = j + 1
            ws1.Cells(j, 2).Value = "Interference Device Reporting: "
            ws1.Cells(j, 3).Value = If(controller1.InterferenceDeviceReporting11a = False, "Disabled", "Enabled")
            j = j + 1
            ws1.Cells(j, 2).Value = "ED-RRM: "
            ws1.Cells(j, 3).Value = If(controller1.CleanAirEDRRM11a = False, "Disabled", "Enabled")
            j = j + 1
            ws1.Cells(j, 2).Value = "ED-RRM sensitivity: "
            ws1.Cells(j, 3).Value = controller1.CleanAirEDRRMSensitivity11a
            j = j + 1
            ws1.Cells(j, 2).Value = "ED-RRM custom Threshold: "
            ws1.Cells(j, 3).Value = controller1.CleanAirEDRRMThreshold11a
            j = j + 1
            ws1.Cells(j, 2).Value = "Persistent Device State: "
            ws1.Cells(j, 3).Value = If(controller1.CleanAirPDAState11a = False, "Disabled", "Enabled")
            j = j + 1
            ws1.Cells(j, 2).Value = "Persistent Device Propagation: "
            ws1.Cells(j, 3).Value = If(controller1.CleanAirPDAPropagation11a = False, "Disabled", "Enabled")
            j = j + 1


            ' The password policy rows are always written. Each check is shown as Enabled or
            ' Disabled, and the minimum length is shown as the stored number.
            ws1.Cells(j, 1).Value = "Password Policies"
            j = j + 1
            ws1.Cells(j, 2).Value = "Username Check: "
            ws1.Cells(j, 3).Value = If(controller1.StrongPasswordUsername = False, "Disabled", "Enabled")
            j = j + 1
            ws1.Cells(j, 2).Value = "Case Check: "
            ws1.Cells(j, 3).Value = If(controller1.StrongPasswordCase = False, "Disabled", "Enabled")
            j = j + 1
            ws1.Cells(j, 2).Value = "Consecutive Check: "
            ws1.Cells(j, 3).Value = If(controller1.StrongPasswordConsecutive = False, "Disabled", "Enabled")
            j = j + 1
            ws1.Cells(j, 2).Value = "Default Check: "
            ws1.Cells(j, 3).Value = If(controller1.StrongPasswordDefault = False, "Disabled", "Enabled")
            j = j + 1
            ws1.Cells(j, 2).Value = "Management User Lock: "
            ws1.Cells(j, 3).Value = If(controller1.StrongPasswordManagementLock = False, "Disabled", "Enabled")
            j = j + 1
            ws1.Cells(j, 2).Value = "Min Password Length: "
            ws1.Cells(j, 3).Value = controller1.StrongPasswordMinLength
            j = j + 1
            ws1.Cells(j, 2).Value = "SNMP User Lock: "
            ws1.Cells(j, 3).Value = If(controller1.StrongPasswordSNMPLock = False, "Disabled", "Enabled")
            j = j + 1

            ' The RAID section, heading included, is written only for controllers whose RAID flag
            ' is True.
            If controller1.RAID = True Then
                ws1.Cells(j, 1).Value = "RAID Volume Status"
                j = j + 1

                ' "---" in the old status field selects the per-drive layout with two rows, one
                ' for each drive's own status. Any other value is shown as a single overall status
                ' row.
                If controller1.oldRAIDStatus = "---" Then
                    ws1.Cells(j, 2).Value = "Drive 0: "
                    ws1.Cells(j, 3).Value = controller1.RAIDStatusDrive0
                    j = j + 1
                    ws1.Cells(j, 2).Value = "Drive 1: "
                    ws1.Cells(j, 3).Value = controller1.RAIDStatusDrive1
                    j = j + 1
                Else
                    ' This branch does not advance j afterwards. It is the final row written on
                    ' the sheet, so no later row uses the cursor.
                    ws1.Cells(j, 2).Value = "RAID Volume Status: "
                    ws1.Cells(j, 3).Value = controller1.oldRAIDStatus
                End If
            End If

        Next

        'NGWC
        For i = 0 To (MDIMain.CurrentConfigSet.ngcontrollers.Count - 1)
            ' Each second-kind controller also starts a fresh sheet at row 1. These sheets have no
            ' message summary, so "Global Info" is the first row.
            j = 1
            ' This collection is read from index 0 to Count - 1, unlike the 1-based loop above. An
            ' empty collection makes the range 0 to -1, so the loop body never runs.
            ngwccontroller = CType(MDIMain.CurrentConfigSet.ngcontrollers.Item(i), ngwc_mem_struct.ngcontroller)
            Dim ws1 As OfficeOpenXml.ExcelWorksheet = CType(pack.Workbook.Worksheets.Add(ngwccontroller.Name), OfficeOpenXml.ExcelWorksheet)

            ' Only the column widths are set here; these sheets don't get the shrink-to-fit and
            ' left-alignment styling used on the other sheets.
            ws1.Column(1).Width = 30
            ws1.Column(2).Width = 30
            ws1.Column(3).Width = 30
            'Poner configuraciones globales
            ws1.Cells(j, 1).Value = "Global Info"
            j = j + 1
            ' Global Info for these controllers leaves out FUS, time sync, AAA override, transport
            ' mode, certificate checks, SSH/Telnet, DHCP proxy, management over wireless, idle
            ' timeout and CPU ACL.
            ws1.Cells(j, 2).Value = "Controller: "
            ws1.Cells(j, 3).Value = ngwccontroller.Name
            j = j + 1
            ws1.Cells(j, 2).Value = "Temperature:"
            ws1.Cells(j, 3).Value = ngwccontroller.Temperature
            j = j + 1
            ws1.Cells(j, 2).Value = "Version:"
            ws1.Cells(j, 3).Value = ngwccontroller.Version
            j = j + 1
            ws1.Cells(j, 2).Value = "Model: "
            ws1.Cells(j, 3).Value = ngwccontroller.Model
            j = j + 1
            ws1.Cells(j, 2).Value = "Uptime: "
            ws1.Cells(j, 3).Value = ngwccontroller.UPtime
            j = j + 1
            ws1.Cells(j, 2).Value = "Multicast: "
            ws1.Cells(j, 3).Value = IIf(ngwccontroller.MulticastStatus = True, "Enabled", "Disabled")
            j = j + 1
            ' The multicast mode test matches the first loop: only "Mcast" or "Multicast" gives
            ' the forwarding-plus-address pair of rows.
            If (ngwccontroller.MulticastMode = "Mcast") Or (ngwccontroller.MulticastMode = "Multicast") Then
                ws1.Cells(j, 2).Value = "Multicast Mode: "
                ws1.Cells(j, 3).Value = "Multicast forwarding"
                j = j + 1
                ws1.Cells(j, 2).Value = "Multicast Address:"
                ws1.Cells(j, 3).Value = ngwccontroller.MulticastAddress
                j = j + 1
            Else
                ws1.Cells(j, 2).Value = "Multicast Mode: "
                ws1.Cells(j, 3).Value = "Unicast forwarding"
                j = j + 1
            End If
            ' As on the other sheets, IP binding shows a row only when enabled.
            If ngwccontroller.IPBinding Then
                ws1.Cells(j, 2).Value = "IP Address check:"
                ws1.Cells(j, 3).Value = "Enabled"
                j = j + 1
            End If
            ws1.Cells(j, 2).Value = "Fast SSID: "
            ws1.Cells(j, 3).Value = IIf(ngwccontroller.FastSSID = True, "Enabled", "Disabled")
            j = j + 1
            'Poner APs error

            ws1.Cells(j, 1).Value = "APs"
            j = j + 1
            ' AP counts here follow the same greater-than-zero rule, but stop at the
            ' disabled-radio counts; no down-radio rows are written for these controllers.
            If ngwccontroller.maxAPs > 0 Then
                ws1.Cells(j, 2).Value = "Max APs supported:"
                ws1.Cells(j, 3).Value = ngwccontroller.maxAPs
                j = j + 1
            End If
            If ngwccontroller.LocalCount > 0 Then
                ws1.Cells(j, 2).Value = "Number of APs in Local Mode:"
                ws1.Cells(j, 3).Value = ngwccontroller.LocalCount
                j = j + 1
            End If
            If ngwccontroller.Reapcount > 0 Then
                ws1.Cells(j, 2).Value = "Number of APs in Reap Mode:"
                ws1.Cells(j, 3).Value = ngwccontroller.Reapcount
                j = j + 1
            End If
            If ngwccontroller.HReapcount > 0 Then
                ws1.Cells(j, 2).Value = "Number of APs in Flex Mode:"
                ws1.Cells(j, 3).Value = ngwccontroller.HReapcount
                j = j + 1
            End If
            If ngwccontroller.SnifferCount > 0 Then
                ws1.Cells(j, 2).Value = "Number of APs in Sniffer Mode:"
                ws1.Cells(j, 3).Value = ngwccontroller.SnifferCount
                j = j + 1
            End If
            If ngwccontroller.BridgeCount > 0 Then
                ws1.Cells(j, 2).Value = "Number of APs in Bridge Mode:"
                ws1.Cells(j, 3).Value = ngwccontroller.BridgeCount
                j = j + 1
            End If
            If ngwccontroller.MonitorCount > 0 Then
                ws1.Cells(j, 2).Value = "Number of APs in Monitor Mode:"
                ws1.Cells(j, 3).Value = ngwccontroller.MonitorCount
                j = j + 1
            End If
            If ngwccontroller.RogueDetectCount > 0 Then
                ws1.Cells(j, 2).Value = "Number of APs in Rogue Detection Mode:"
                ws1.Cells(j, 3).Value = ngwccontroller.RogueDetectCount
                j = j + 1
            End If
            If ngwccontroller.APDisabledCount > 0 Then
                ws1.Cells(j, 2).Value = "Number of Disabled APs:"
                ws1.Cells(j, 3).Value = ngwccontroller.APDisabledCount
                j = j + 1
            End If

            If ngwccontroller.RadioDisabledCount2 > 0 Then
                ws1.Cells(j, 2).Value = "Number of Disabled Radios 2.4 GHz:"
                ws1.Cells(j, 3).Value = ngwccontroller.RadioDisabledCount2
                j = j + 1
            End If

            If ngwccontroller.RadioDisabledCount5 > 0 Then
                ws1.Cells(j, 2).Value = "Number of Disabled Radios 5.0 GHz:"
                ws1.Cells(j, 3).Value = ngwccontroller.RadioDisabledCount5
                j = j + 1
            End If
            ' Groups are always written, each as the stored value.
            ws1.Cells(j, 1).Value = "Groups"
            j = j + 1
            ws1.Cells(j, 2).Value = "Mobility Group: "
            ws1.Cells(j, 3).Value = ngwccontroller.MobilityGroup
            j = j + 1
            ws1.Cells(j, 2).Value = "RF Group: "
            ws1.Cells(j, 3).Value = ngwccontroller.RFGroup
            j = j + 1

            ws1.Cells(j, 1).Value = "Wireless"
            j = j + 1
            ' Only the 802.11b, 802.11g and 802.11a flags are reported here; there are no 802.11n
            ' or 802.11ac rows.
            ws1.Cells(j, 2).Value = "802.11b status: "
            ws1.Cells(j, 3).Value = IIf(ngwccontroller.Network80211b = True, "Enabled", "Disabled")
            j = j + 1
            ws1.Cells(j, 2).Value = "802.11g status: "
            ws1.Cells(j, 3).Value = IIf(ngwccontroller.Network80211g = True, "Enabled", "Disabled")
            j = j + 1
            ws1.Cells(j, 2).Value = "802.11a status: "
            ws1.Cells(j, 3).Value = IIf(ngwccontroller.Network80211a = True, "Enabled", "Disabled")
            j = j + 1

            ws1.Cells(j, 1).Value = "EAP Configuration"
            j = j + 1
            ' The EAP block is the same as the one in the first loop, including -1 as the
            ' not-present marker.
            If Not ngwccontroller.EAPIDRequestTimeout = -1 Then
                ws1.Cells(j, 2).Value = "EAP-Identity-Request Timeout (seconds): "
                ws1.Cells(j, 3).Value = ngwccontroller.EAPIDRequestTimeout
                j = j + 1
            End If
            If Not ngwccontroller.EAPIDRequestRetries = -1 Then
                ws1.Cells(j, 2).Value = "EAP-Identity-Request Max Retries: "
                ws1.Cells(j, 3).Value = ngwccontroller.EAPIDRequestRetries
                j = j + 1
            End If
            If Not ngwccontroller.EAPRequestTimeout = -1 Then
                ws1.Cells(j, 2).Value = "EAP-Request Timeout (seconds): "
                ws1.Cells(j, 3).Value = ngwccontroller.EAPRequestTimeout
                j = j + 1
            End If
            If Not ngwccontroller.EAPRequestRetries = -1 Then
                ws1.Cells(j, 2).Value = "EAP-Request Max Retries: "
                ws1.Cells(j, 3).Value = ngwccontroller.EAPRequestRetries
                j = j + 1
            End If
            If Not ngwccontroller.EAPoLTimeout = -1 Then
                ws1.Cells(j, 2).Value = "EAPOL-Key Timeout (milliseconds): "
                ws1.Cells(j, 3).Value = ngwccontroller.EAPoLTimeout
                j = j + 1
            End If
            If Not ngwccontroller.EAPoLRetries = -1 Then
                ws1.Cells(j, 2).Value = "EAPOL-Key Max Retries: "
                ws1.Cells(j, 3).Value = ngwccontroller.EAPoLRetries
                j = j + 1
            End If


            ' The RRM section here holds only the eight interval rows, each omitted when -1. There
            ' is no channel width, allowed-channel or contributor output for these controllers.
            ws1.Cells(j, 1).Value = "RRM Configuration"
            j = j + 1

            If Not ngwccontroller.IntervalCoverage11a = -1 Then
                ws1.Cells(j, 2).Value = "802.11a AP Coverage Interval: "
                ws1.Cells(j, 3).Value = ngwccontroller.IntervalCoverage11a
                j = j + 1
            End If
            If Not ngwccontroller.IntervalLoad11a = -1 Then
                ws1.Cells(j, 2).Value = "802.11a AP Load Interval: "
                ws1.Cells(j, 3).Value = ngwccontroller.IntervalLoad11a
                j = j + 1
            End If
            If Not ngwccontroller.IntervalNoise11a = -1 Then
                ws1.Cells(j, 2).Value = "802.11a AP Noise Interval: "
                ws1.Cells(j, 3).Value = ngwccontroller.IntervalNoise11a
                j = j + 1
            End If
            If Not ngwccontroller.IntervalSignal11a = -1 Then
                ws1.Cells(j, 2).Value = "802.11a AP Signal Strength  Interval: "
                ws1.Cells(j, 3).Value = ngwccontroller.IntervalSignal11a
                j = j + 1
            End If

            '802.11bg
            If Not ngwccontroller.IntervalCoverage11b = -1 Then
                ws1.Cells(j, 2).Value = "802.11b AP Coverage Interval: "
                ws1.Cells(j, 3).Value = ngwccontroller.IntervalCoverage11b
                j = j + 1
            End If
            If Not ngwccontroller.IntervalLoad11b = -1 Then
                ws1.Cells(j, 2).Value = "802.11b AP Load Interval: "
                ws1.Cells(j, 3).Value = ngwccontroller.IntervalLoad11b
                j = j + 1
            End If
            If Not ngwccontroller.IntervalNoise11b = -1 Then
                ws1.Cells(j, 2).Value = "802.11b AP Noise Interval: "
                ws1.Cells(j, 3).Value = ngwccontroller.IntervalNoise11b
                j = j + 1
            End If
            If Not ngwccontroller.IntervalSignal11b = -1 Then
                ws1.Cells(j, 2).Value = "802.11b AP Signal Strength  Interval: "
                ws1.Cells(j, 3).Value = ngwccontroller.IntervalSignal11b
                j = j + 1
            End If
            'Spectrum
            ws1.Cells(j, 1).Value = "Clean Air Configuration 2.4 GHz"
            j = j + 1
            ' Each band's Clean Air heading is followed by a single detection row; the reporting,
            ' ED-RRM and persistent-device rows from the first loop are not written here.
            ws1.Cells(j, 2).Value = "Clean Air Detection: "
            ws1.Cells(j, 3).Value = If(ngwccontroller.CleanAir11b = False, "Disabled", "Enabled")
            j = j + 1

            ws1.Cells(j, 1).Value = "Clean Air Configuration 5GHz"
            j = j + 1
            ws1.Cells(j, 2).Value = "Clean Air Detection: "
            ws1.Cells(j, 3).Value = If(ngwccontroller.CleanAir11a = False, "Disabled", "Enabled")
            j = j + 1

        Next


    End Sub

End Module
