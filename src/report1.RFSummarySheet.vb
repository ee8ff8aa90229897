' Builds an Excel worksheet that summarizes RF state across every controller in the current config
' set: power-level and channel distributions per band, client RSSI and SNR distributions, AP mode
' counts, disabled AP and radio counts, and auto versus manual RRM settings. Section headers go in
' column 1, item labels in column 2 and values in column 3, with a single row counter advanced
' after each write. Per-controller figures are summed over the 1-based controllers collection.
' Client and RRM figures are read from band(0) for the 2.4 sections and band(1) for the 5
' sections.
Imports OfficeOpenXml


Partial Module report1
    ''' <summary>
    ''' The pack parameter is untyped, so the Workbook.Worksheets.Add call is late-bound and is
    ''' resolved only at run time on whatever object the caller passes.
    ''' </summary>
    Public Sub RFSummarySheet(pack)
        ' sum and enabled start at zero and build up across the inner controller loop. Each bucket
        ' must reset them before the next bucket, or counts leak from one level or channel into
        ' the next.
        Dim sum As Integer
        Dim enabled As Integer
        ' row always points at the next empty row. Every write is followed by row += 1, so
        ' sections stack with no gaps and no overwrites.
        Dim row As Integer = 1

        'RF Summary ALL Controllers Report
        Dim wkst As ExcelWorksheet = pack.Workbook.Worksheets.Add("RF Summary All Controllers")

        wkst.Column(1).Width = 35
        wkst.Column(2).Width = 50
        wkst.Column(3).Width = 20
        wkst.Cells(row, 1).Value = "Power Level Distribution 2.4 Band:"
        row += 1

        ' Records whether any bucket in the current section produced a row, so the section can
        ' fall back to a single "No Enabled Radios" line.
        Dim printed As Boolean = False
        ' Power levels 1 to 8 are scanned. PowerCount takes the band as its first index (0 here, 1
        ' in the 5 band section) and the level as its second.
        For b = 1 To 8
            For i = 1 To MDIMain.CurrentConfigSet.controllers.Count
                sum = sum + MDIMain.CurrentConfigSet.controllers.Item(i).PowerCount(0, b)
                ' The denominator does not depend on b, but it is rebuilt for each level, so every
                ' level in this section divides by the same total. It is auto plus manual power
                ' radios, minus disabled and down radios. Example: 10 auto, 2 manual, 1 disabled
                ' and 1 down give 10 enabled; 4 radios at level 3 then show "4 (40.00%)".
                enabled = enabled + (MDIMain.CurrentConfigSet.controllers.Item(i).AutoRFPowerCount2 + MDIMain.CurrentConfigSet.controllers.Item(i).ManualPowerCount2 - MDIMain.CurrentConfigSet.controllers.Item(i).RadioDisabledCount2 - MDIMain.CurrentConfigSet.controllers.Item(i).RadioDownCount2)
            Next i
            ' Both tests must pass. A bucket with radios is still skipped when the enabled total
            ' is zero or negative, which keeps the division below from dividing by zero.
            If sum > 0 And enabled > 0 Then
                wkst.Cells(row, 2).Value = ("Number of 2.4 Band Enabled Radios with Power Level " & b & ":")
                ' The value is the raw count, a tab, and the percentage from floating-point
                ' division. Because "###.00" has no forced leading digit, a share below 1 prints
                ' without one: 1 of 300 gives 0.333, which shows as ".33%".
                wkst.Cells(row, 3).Value = (sum & vbTab & " (" & Format(sum * 100 / enabled, "###.00") & "%)")
                row += 1
                printed = True
            End If
            ' Resets the accumulators for the next power level.
            sum = 0

            enabled = 0
        Next
        ' No level had both radios and a positive enabled total, so one placeholder row stands in
        ' for the whole section.
        If Not printed Then


            wkst.Cells(row, 2).Value = "No Enabled Radios"
            row += 1
        End If
        ' Clears the flag so the 5 band section decides its fallback on its own.
        printed = False
        wkst.Cells(row, 1).Value = "Power Level Distribution 5 Band: "
        row += 1
        For b = 1 To 8
            For i = 1 To MDIMain.CurrentConfigSet.controllers.Count
                sum = sum + MDIMain.CurrentConfigSet.controllers.Item(i).PowerCount(1, b)
                ' Same denominator as the 2.4 section, but built from the band-5 counters.
                enabled = enabled + (MDIMain.CurrentConfigSet.controllers.Item(i).AutoRFPowerCount5 + MDIMain.CurrentConfigSet.controllers.Item(i).ManualPowerCount5 - MDIMain.CurrentConfigSet.controllers.Item(i).RadioDisabledCount5 - MDIMain.CurrentConfigSet.controllers.Item(i).RadioDownCount5)
            Next i
            If sum > 0 And enabled > 0 Then
                wkst.Cells(row, 2).Value = ("Number of 5.0 Band Enabled Radios with Power Level " & b & ":")
                wkst.Cells(row, 3).Value = (sum & vbTab & " (" & Format(sum * 100 / enabled, "###.00") & "%)")
                row += 1
                printed = True
            End If
            sum = 0
            enabled = 0
        Next
        If Not printed Then


            wkst.Cells(row, 2).Value = "No Enabled Radios"
            row += 1
        End If
        printed = False
        wkst.Cells(row, 1).Value = "Channel Distribution 2.4 Band: "
        row += 1

        ' The 2.4 channel scan covers 14 positions of ChannelB, and the label shows b directly.
        For b = 1 To 14
            For i = 1 To MDIMain.CurrentConfigSet.controllers.Count
                sum = sum + MDIMain.CurrentConfigSet.controllers.Item(i).ChannelB(b)
                ' Unlike the power sections, this denominator subtracts only disabled radios, not
                ' down radios, and it uses channel-assignment counts instead of power counts.
                ' Percentages here can therefore differ from the power section for the same
                ' radios.
                enabled = enabled + (MDIMain.CurrentConfigSet.controllers.Item(i).AutoRFChannelCount2 + MDIMain.CurrentConfigSet.controllers.Item(i).ManualChannelCount2 - MDIMain.CurrentConfigSet.controllers.Item(i).RadioDisabledCount2)
            Next i
            If sum > 0 And enabled > 0 Then
                wkst.Cells(row, 2).Value = ("Number of Radios on channel " & b & ":")
                wkst.Cells(row, 3).Value = (sum & vbTab & " (" & Format(sum * 100 / enabled, "###.00") & "%)")
                row += 1
                printed = True
            End If
            sum = 0
            enabled = 0
        Next
        If Not printed Then


            wkst.Cells(row, 2).Value = "No Enabled Radios"
            row += 1
        End If
        printed = False
        wkst.Cells(row, 1).Value = "Channel Distribution 5.0 Band: "
        row += 1
        ' ChannelA is scanned by position 1 to 29. The label passes b through ChannelToIndex
        ' rather than printing the position itself.
        For b = 1 To 29
            For i = 1 To MDIMain.CurrentConfigSet.controllers.Count
                sum = sum + MDIMain.CurrentConfigSet.controllers.Item(i).ChannelA(b)
                enabled = enabled + (MDIMain.CurrentConfigSet.controllers.Item(i).AutoRFChannelCount5 + MDIMain.CurrentConfigSet.controllers.Item(i).ManualChannelCount5 - MDIMain.CurrentConfigSet.controllers.Item(i).RadioDisabledCount5)
            Next i
            If sum > 0 And enabled > 0 Then
                wkst.Cells(row, 2).Value = ("Number of Radios on channel " & ChannelToIndex(b) & ": ")
                wkst.Cells(row, 3).Value = (sum & vbTab & " (" & Format(sum * 100 / enabled, "###.00") & "%)")
                row += 1
                printed = True
            End If
            sum = 0
            enabled = 0
        Next
        If Not printed Then


            wkst.Cells(row, 2).Value = "No Enabled Radios"
            row += 1
        End If
        ' The flag is cleared, but the client RSSI and SNR sections below never read it. When
        ' every bucket is zero, only the header row is written.
        printed = False
        wkst.Cells(row, 1).Value = "Client RSSI Distribution 5.0 Band: "
        row += 1
        ' Seven RSSI buckets, labelled through fromRSSILevel. Counts and the TotalRSSIClients
        ' denominator both come from the band-level aggregate, not from a per-controller sum.
        For b = 1 To 7

            ' Only nonzero buckets get a row. The denominator itself is not checked before
            ' dividing.
            If MDIMain.CurrentConfigSet.band(1).ClientSignalStregthTotal(b) > 0 Then
                wkst.Cells(row, 2).Value = ("Number of Clients with RSSI " & fromRSSILevel(b) & ": ")
                wkst.Cells(row, 3).Value = (MDIMain.CurrentConfigSet.band(1).ClientSignalStregthTotal(b) & vbTab & " (" & Format(MDIMain.CurrentConfigSet.band(1).ClientSignalStregthTotal(b) * 100 / MDIMain.CurrentConfigSet.band(1).TotalRSSIClients, "###.00") & "%)")
                row += 1

            End If
        Next
        wkst.Cells(row, 1).Value = ("Client RSSI Distribution 2.4 Band: ")
        row += 1
        ' Repeats the RSSI breakdown for band(0), under the 2.4 header.
        For b = 1 To 7
            If MDIMain.CurrentConfigSet.band(0).ClientSignalStregthTotal(b) > 0 Then
                wkst.Cells(row, 2).Value = ("Number of Clients with RSSI " & fromRSSILevel(b) & ": ")
                wkst.Cells(row, 3).Value = (MDIMain.CurrentConfigSet.band(0).ClientSignalStregthTotal(b) & vbTab & " (" & Format(MDIMain.CurrentConfigSet.band(0).ClientSignalStregthTotal(b) * 100 / MDIMain.CurrentConfigSet.band(0).TotalRSSIClients, "###.00") & "%)")
                row += 1
            End If
        Next
        wkst.Cells(row, 1).Value = ("Client SNR Distribution 5.0 Band: ")
        row += 1
        ' Ten SNR buckets, labelled through fromSNRLevel, with TotalSNRClients as the denominator.
        For b = 1 To 10
            If MDIMain.CurrentConfigSet.band(1).ClientSNRTotal(b) > 0 Then
                wkst.Cells(row, 2).Value = ("Number of Clients with SNR " & fromSNRLevel(b) & ": ")
                wkst.Cells(row, 3).Value = (MDIMain.CurrentConfigSet.band(1).ClientSNRTotal(b) & vbTab & " (" & Format(MDIMain.CurrentConfigSet.band(1).ClientSNRTotal(b) * 100 / MDIMain.CurrentConfigSet.band(1).TotalSNRClients, "###.00") & "%)")
                row += 1
            End If
        Next
        wkst.Cells(row, 1).Value = ("Client SNR Distribution 2.4 Band: ")
        row += 1
        ' Repeats the SNR breakdown for band(0), under the 2.4 header.
        For b = 1 To 10
            If MDIMain.CurrentConfigSet.band(0).ClientSNRTotal(b) > 0 Then
                wkst.Cells(row, 2).Value = ("Number of Clients with SNR " & fromSNRLevel(b) & ": ")
                wkst.Cells(row, 3).Value = (MDIMain.CurrentConfigSet.band(0).ClientSNRTotal(b) & vbTab & " (" & Format(MDIMain.CurrentConfigSet.band(0).ClientSNRTotal(b) * 100 / MDIMain.CurrentConfigSet.band(0).TotalSNRClients, "###.00") & "%)")
                row += 1
            End If
        Next
        wkst.Cells(row, 1).Value = "AP Role Distribution: "
        row += 1
        ' sum is still zero here because the last channel bucket reset it and the client sections
        ' never touch it. Each AP mode after this one resets sum explicitly before summing.
        For i = 1 To MDIMain.CurrentConfigSet.controllers.Count
            sum = sum + MDIMain.CurrentConfigSet.controllers.Item(i).LocalCount
        Next i
        If sum > 0 Then

            wkst.Cells(row, 2).Value = ("Number of APs in Local Mode:")
            ' Each mode's share is taken against stats.TotalAPs, so the mode percentages are
            ' relative to the overall AP total, not to the sum of the listed modes.
            wkst.Cells(row, 3).Value = (sum & vbTab & " (" & Format(sum * 100 / MDIMain.CurrentConfigSet.stats.TotalAPs, "###.00") & "%)")
            row += 1
        End If
        sum = 0
        ' Sums the Reapcount values across all controllers for the next mode row.
        For i = 1 To MDIMain.CurrentConfigSet.controllers.Count
            sum = sum + MDIMain.CurrentConfigSet.controllers.Item(i).Reapcount
        Next i
        If sum > 0 Then

            wkst.Cells(row, 2).Value = ("Number of APs in Reap Mode:")
            wkst.Cells(row, 3).Value = (sum & vbTab & " (" & Format(sum * 100 / MDIMain.CurrentConfigSet.stats.TotalAPs, "###.00") & "%)")
            row += 1
        End If
        sum = 0
        ' Sums the HReapcount values across all controllers. That total is reported on the row
        ' labelled Flex Mode.
        For i = 1 To MDIMain.CurrentConfigSet.controllers.Count
            sum = sum + MDIMain.CurrentConfigSet.controllers.Item(i).HReapcount
        Next i
        If sum > 0 Then

            wkst.Cells(row, 2).Value = ("Number of APs in Flex Mode:")
            wkst.Cells(row, 3).Value = (sum & vbTab & " (" & Format(sum * 100 / MDIMain.CurrentConfigSet.stats.TotalAPs, "###.00") & "%)")
            row += 1
        End If
        sum = 0
        For i = 1 To MDIMain.CurrentConfigSet.controllers.Count
            sum = sum + MDIMain.CurrentConfigSet.controllers.Item(i).SnifferCount
        Next i
        If sum > 0 Then

            wkst.Cells(row, 2).Value = ("Number of APs in Sniffer Mode:")
            wkst.Cells(row, 3).Value = (sum & vbTab & " (" & Format(sum * 100 / MDIMain.CurrentConfigSet.stats.TotalAPs, "###.00") & "%)")
            row += 1
        End If
        sum = 0
        For i = 1 To MDIMain.CurrentConfigSet.controllers.Count
            sum = sum + MDIMain.CurrentConfigSet.controllers.Item(i).BridgeCount
        Next i
        If sum > 0 Then

            wkst.Cells(row, 2).Value = ("Number of APs in Bridge Mode:")
            wkst.Cells(row, 3).Value = (sum & vbTab & " (" & Format(sum * 100 / MDIMain.CurrentConfigSet.stats.TotalAPs, "###.00") & "%)")
            row += 1
        End If
        sum = 0
        For i = 1 To MDIMain.CurrentConfigSet.controllers.Count
            sum = sum + MDIMain.CurrentConfigSet.controllers.Item(i).MonitorCount
        Next i
        If sum > 0 Then

            wkst.Cells(row, 2).Value = ("Number of APs in Monitor Mode:")
            wkst.Cells(row, 3).Value = (sum & vbTab & " (" & Format(sum * 100 / MDIMain.CurrentConfigSet.stats.TotalAPs, "###.00") & "%)")
            row += 1
        End If
        sum = 0
        For i = 1 To MDIMain.CurrentConfigSet.controllers.Count
            sum = sum + MDIMain.CurrentConfigSet.controllers.Item(i).RogueDetectCount
        Next i
        If sum > 0 Then

            wkst.Cells(row, 2).Value = ("Number of APs in Rogue Detection Mode:")
            wkst.Cells(row, 3).Value = (sum & vbTab & " (" & Format(sum * 100 / MDIMain.CurrentConfigSet.stats.TotalAPs, "###.00") & "%)")
            row += 1
        End If
        sum = 0
        For i = 1 To MDIMain.CurrentConfigSet.controllers.Count
            sum = sum + MDIMain.CurrentConfigSet.controllers.Item(i).APDisabledCount
        Next i
        If sum > 0 Then

            wkst.Cells(row, 2).Value = ("Number of Disabled APs:")
            ' Disabled APs and disabled radios are reported as bare counts with no percentage, so
            ' they need no denominator.
            wkst.Cells(row, 3).Value = (sum)
            row += 1
        End If
        sum = 0
        For i = 1 To MDIMain.CurrentConfigSet.controllers.Count
            ' The same RadioDisabledCount2 and RadioDisabledCount5 counters that were subtracted
            ' from the enabled totals are now summed and reported on their own.
            sum = sum + MDIMain.CurrentConfigSet.controllers.Item(i).RadioDisabledCount2
        Next i
        If sum > 0 Then

            wkst.Cells(row, 2).Value = ("Number of Disabled Radios 2.4 GHz:")
            wkst.Cells(row, 3).Value = (sum)
            row += 1
        End If
        sum = 0
        For i = 1 To MDIMain.CurrentConfigSet.controllers.Count
            sum = sum + MDIMain.CurrentConfigSet.controllers.Item(i).RadioDisabledCount5
        Next i
        If sum > 0 Then

            wkst.Cells(row, 2).Value = ("Number of Disabled Radios 5.0 GHz:")
            wkst.Cells(row, 3).Value = (sum)
            row += 1
        End If
        ' Each RRM share is taken against auto plus manual for the same band and setting. Because
        ' the guard requires the numerator to be positive, that denominator is positive as long as
        ' the other count is not negative. Example: 30 auto and 10 manual give 75.00% and 25.00%.
        wkst.Cells(row, 1).Value = "RRM Configuration Mode: "
        row += 1
        If MDIMain.CurrentConfigSet.band(1).TotalAutoRFPowerCount > 0 Then
            wkst.Cells(row, 2).Value = ("Number of Radios With AutoRF for Power 5GHz:")
            ' Extra parentheses group count*100 before the division, which yields the same value
            ' as the unparenthesized form used in the sections above.
            wkst.Cells(row, 3).Value = (MDIMain.CurrentConfigSet.band(1).TotalAutoRFPowerCount & vbTab & " (" & Format((MDIMain.CurrentConfigSet.band(1).TotalAutoRFPowerCount * 100) / (MDIMain.CurrentConfigSet.band(1).TotalAutoRFPowerCount + MDIMain.CurrentConfigSet.band(1).TotalManualPowerCount), "###.00") & "%)")
            row += 1
        End If
        ' Manual power for 5 GHz is reported with the same pairing, so the auto and manual shares
        ' for a band add up to 100 when both rows appear.
        If MDIMain.CurrentConfigSet.band(1).TotalManualPowerCount > 0 Then
            wkst.Cells(row, 2).Value = ("Number of Radios with Manual Power Selection 5GHz:")
            wkst.Cells(row, 3).Value = (MDIMain.CurrentConfigSet.band(1).TotalManualPowerCount & vbTab & " (" & Format((MDIMain.CurrentConfigSet.band(1).TotalManualPowerCount * 100) / (MDIMain.CurrentConfigSet.band(1).TotalAutoRFPowerCount + MDIMain.CurrentConfigSet.band(1).TotalManualPowerCount), "###.00") & "%)")
            row += 1
        End If
        ' The 2.4 GHz power rows repeat the 5 GHz logic on band(0).
        If MDIMain.CurrentConfigSet.band(0).TotalAutoRFPowerCount > 0 Then
            wkst.Cells(row, 2).Value = ("Number of Radios With AutoRF for Power 2.4GHz:")
            wkst.Cells(row, 3).Value = (MDIMain.CurrentConfigSet.band(0).TotalAutoRFPowerCount & vbTab & " (" & Format((MDIMain.CurrentConfigSet.band(0).TotalAutoRFPowerCount * 100) / (MDIMain.CurrentConfigSet.band(0).TotalAutoRFPowerCount + MDIMain.CurrentConfigSet.band(0).TotalManualPowerCount), "###.00") & "%)")
            row += 1
        End If
        If MDIMain.CurrentConfigSet.band(0).TotalManualPowerCount > 0 Then
            wkst.Cells(row, 2).Value = ("Number of Radios with Manual Power Selection 2.4GHz:")
            ' The addends in the denominator are written in the opposite order from the other
            ' rows, but the sum is the same.
            wkst.Cells(row, 3).Value = (MDIMain.CurrentConfigSet.band(0).TotalManualPowerCount & vbTab & " (" & Format((MDIMain.CurrentConfigSet.band(0).TotalManualPowerCount * 100) / (MDIMain.CurrentConfigSet.band(0).TotalManualPowerCount + MDIMain.CurrentConfigSet.band(0).TotalAutoRFPowerCount), "###.00") & "%)")
            row += 1
        End If
        ' The channel rows mirror the power rows but use the channel-assignment totals. A radio
        ' can be auto for power and manual for channel, so the two pairs need not match.
        If MDIMain.CurrentConfigSet.band(1).TotalAutoRFChannelCount > 0 Then
            wkst.Cells(row, 2).Value = ("Number of Radios with AutoRF for Channel 5GHz:")
            wkst.Cells(row, 3).Value = (MDIMain.CurrentConfigSet.band(1).TotalAutoRFChannelCount & vbTab & " (" & Format((MDIMain.CurrentConfigSet.band(1).TotalAutoRFChannelCount * 100) / (MDIMain.CurrentConfigSet.band(1).TotalAutoRFChannelCount + MDIMain.CurrentConfigSet.band(1).TotalManualChannelCount), "###.00") & "%)")
            row += 1
        End If
        If MDIMain.CurrentConfigSet.band(1).TotalManualChannelCount > 0 Then
            wkst.Cells(row, 2).Value = ("Number of Radios with Manual Channel Selection 5GHz:")
            wkst.Cells(row, 3).Value = (MDIMain.CurrentConfigSet.band(1).TotalManualChannelCount & vbTab & " (" & Format((MDIMain.CurrentConfigSet.band(1).TotalManualChannelCount * 100) / (MDIMain.CurrentConfigSet.band(1).TotalAutoRFChannelCount + MDIMain.CurrentConfigSet.band(1).TotalManualChannelCount), "###.00") & "%)")
            row += 1
        End If
        ' The 2.4 GHz channel rows are the last writes. row is left one past them, and no further
        ' state of the sheet is touched.
        If MDIMain.CurrentConfigSet.band(0).TotalAutoRFChannelCount > 0 Then
            wkst.Cells(row, 2).Value = ("Number of Radios with AutoRF for Channel 2.4GHz:")
            wkst.Cells(row, 3).Value = (MDIMain.CurrentConfigSet.band(0).TotalAutoRFChannelCount & vbTab & " (" & Format((MDIMain.CurrentConfigSet.band(0).TotalAutoRFChannelCount * 100) / (MDIMain.CurrentConfigSet.band(0).TotalAutoRFChannelCount + MDIMain.CurrentConfigSet.band(0).TotalManualChannelCount), "###.00") & "%)")
            row += 1
        End If
        If MDIMain.CurrentConfigSet.band(0).TotalManualChannelCount > 0 Then
            wkst.Cells(row, 2).Value = ("Number of Radios with Manual Channel Selection 2.4GHz:")
            wkst.Cells(row, 3).Value = (MDIMain.CurrentConfigSet.band(0).TotalManualChannelCount & vbTab & " (" & Format((MDIMain.CurrentConfigSet.band(0).TotalManualChannelCount * 100) / (MDIMain.CurrentConfigSet.band(0).TotalAutoRFChannelCount + MDIMain.CurrentConfigSet.band(0).TotalManualChannelCount), "###.00") & "%)")
            row += 1
        End If
    End Sub
End Module
