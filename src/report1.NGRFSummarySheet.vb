Imports OfficeOpenXml

Partial Module report1

    ''' <summary>
    ''' Writes the "RF Summary UA Controllers" sheet: the sections of RFSummarySheet, summed over
    ''' the next-generation controllers from their own counters. Column 1 holds section headings,
    ''' column 2 row labels and column 3 values.
    ''' </summary>
    Public Sub NGControllerRFSummarySheet(ByVal pck As ExcelPackage)
        Dim sum As Integer
        Dim enabled As Integer
        Dim first As Integer
        Dim total As Integer
        Dim row As Integer = 1

        Dim wkst As ExcelWorksheet = pck.Workbook.Worksheets.Add("RF Summary UA Controllers")
        wkst.Column(1).Width = 35
        wkst.Column(2).Width = 50
        wkst.Column(3).Width = 20

        ' Power and channel shares are taken of the band's enabled radios: auto plus manual,
        ' minus disabled. A section with no row gets "No Enabled Radios".
        wkst.Cells(row, 1).Value = "Power Level Distribution 2.4 Band:"
        row += 1
        first = row
        For b = 1 To 8
            sum = 0
            enabled = 0
            For Each ngc As ngwc_mem_struct.ngcontroller In MDIMain.CurrentConfigSet.ngcontrollers
                sum = sum + ngc.PowerCount(0, b)
                enabled = enabled + (ngc.AutoRFPowerCount2 + ngc.ManualPowerCount2 - ngc.RadioDisabledCount2)
            Next
            NGRFSummaryRow(wkst, row, "Number of 2.4 Band Enabled Radios with Power Level " & b & ":", sum, enabled)
        Next
        If row = first Then
            wkst.Cells(row, 2).Value = "No Enabled Radios"
            row += 1
        End If

        wkst.Cells(row, 1).Value = "Power Level Distribution 5.0 Band:"
        row += 1
        first = row
        For b = 1 To 8
            sum = 0
            enabled = 0
            For Each ngc As ngwc_mem_struct.ngcontroller In MDIMain.CurrentConfigSet.ngcontrollers
                sum = sum + ngc.PowerCount(1, b)
                enabled = enabled + (ngc.AutoRFPowerCount5 + ngc.ManualPowerCount5 - ngc.RadioDisabledCount5)
            Next
            NGRFSummaryRow(wkst, row, "Number of 5.0 Band Enabled Radios with Power Level " & b & ":", sum, enabled)
        Next
        If row = first Then
            wkst.Cells(row, 2).Value = "No Enabled Radios"
            row += 1
        End If

        ' 2.4 GHz channels are the indexes 1 to 14 themselves.
        wkst.Cells(row, 1).Value = "Channel Distribution 2.4 Band: "
        row += 1
        first = row
        For b = 1 To 14
            sum = 0
            enabled = 0
            For Each ngc As ngwc_mem_struct.ngcontroller In MDIMain.CurrentConfigSet.ngcontrollers
                sum = sum + ngc.ChannelB(b)
                enabled = enabled + (ngc.AutoRFChannelCount2 + ngc.ManualChannelCount2 - ngc.RadioDisabledCount2)
            Next
            NGRFSummaryRow(wkst, row, "Number of Radios on channel " & b & ":", sum, enabled)
        Next
        If row = first Then
            wkst.Cells(row, 2).Value = "No Enabled Radios"
            row += 1
        End If

        ' The 5 GHz counts are indexed by the channel number itself, as GetNGAPConfig5GHz counts them.
        wkst.Cells(row, 1).Value = "Channel Distribution 5.0 Band: "
        row += 1
        first = row
        For b = 1 To 165
            sum = 0
            enabled = 0
            For Each ngc As ngwc_mem_struct.ngcontroller In MDIMain.CurrentConfigSet.ngcontrollers
                sum = sum + ngc.ChannelA(b)
                enabled = enabled + (ngc.AutoRFChannelCount5 + ngc.ManualChannelCount5 - ngc.RadioDisabledCount5)
            Next
            NGRFSummaryRow(wkst, row, "Number of Radios on channel " & b & ":", sum, enabled)
        Next
        If row = first Then
            wkst.Cells(row, 2).Value = "No Enabled Radios"
            row += 1
        End If

        ' Client shares are taken of the band's clients in all buckets, 5.0 listed first as in the
        ' view. The A arrays hold 5 GHz and the B arrays 2.4 GHz; RSSI has the buckets 1 to 7 and
        ' SNR 1 to 10.
        wkst.Cells(row, 1).Value = "Client RSSI Distribution 5.0 Band: "
        row += 1
        total = 0
        For Each ngc As ngwc_mem_struct.ngcontroller In MDIMain.CurrentConfigSet.ngcontrollers
            For b = 1 To 7
                total = total + ngc.ClientSignalStregthA(b)
            Next
        Next
        For b = 1 To 7
            sum = 0
            For Each ngc As ngwc_mem_struct.ngcontroller In MDIMain.CurrentConfigSet.ngcontrollers
                sum = sum + ngc.ClientSignalStregthA(b)
            Next
            NGRFSummaryRow(wkst, row, "Number of Clients with RSSI " & fromRSSILevel(b) & ": ", sum, total)
        Next

        wkst.Cells(row, 1).Value = "Client RSSI Distribution 2.4 Band: "
        row += 1
        total = 0
        For Each ngc As ngwc_mem_struct.ngcontroller In MDIMain.CurrentConfigSet.ngcontrollers
            For b = 1 To 7
                total = total + ngc.ClientSignalStregthB(b)
            Next
        Next
        For b = 1 To 7
            sum = 0
            For Each ngc As ngwc_mem_struct.ngcontroller In MDIMain.CurrentConfigSet.ngcontrollers
                sum = sum + ngc.ClientSignalStregthB(b)
            Next
            NGRFSummaryRow(wkst, row, "Number of Clients with RSSI " & fromRSSILevel(b) & ": ", sum, total)
        Next

        wkst.Cells(row, 1).Value = "Client SNR Distribution 5.0 Band: "
        row += 1
        total = 0
        For Each ngc As ngwc_mem_struct.ngcontroller In MDIMain.CurrentConfigSet.ngcontrollers
            For b = 1 To 10
                total = total + ngc.ClientSNRA(b)
            Next
        Next
        For b = 1 To 10
            sum = 0
            For Each ngc As ngwc_mem_struct.ngcontroller In MDIMain.CurrentConfigSet.ngcontrollers
                sum = sum + ngc.ClientSNRA(b)
            Next
            NGRFSummaryRow(wkst, row, "Number of Clients with SNR " & fromSNRLevel(b) & ": ", sum, total)
        Next

        wkst.Cells(row, 1).Value = "Client SNR Distribution 2.4 Band: "
        row += 1
        total = 0
        For Each ngc As ngwc_mem_struct.ngcontroller In MDIMain.CurrentConfigSet.ngcontrollers
            For b = 1 To 10
                total = total + ngc.ClientSNRB(b)
            Next
        Next
        For b = 1 To 10
            sum = 0
            For Each ngc As ngwc_mem_struct.ngcontroller In MDIMain.CurrentConfigSet.ngcontrollers
                sum = sum + ngc.ClientSNRB(b)
            Next
            NGRFSummaryRow(wkst, row, "Number of Clients with SNR " & fromSNRLevel(b) & ": ", sum, total)
        Next

        ' Role shares are taken of all APs in a role, as stats.TotalAPs is for the classic sheet;
        ' the disabled counts are plain numbers.
        Dim roles(9) As Integer
        For Each ngc As ngwc_mem_struct.ngcontroller In MDIMain.CurrentConfigSet.ngcontrollers
            roles(0) += ngc.LocalCount
            roles(1) += ngc.Reapcount
            roles(2) += ngc.HReapcount
            roles(3) += ngc.SnifferCount
            roles(4) += ngc.BridgeCount
            roles(5) += ngc.MonitorCount
            roles(6) += ngc.RogueDetectCount
            roles(7) += ngc.APDisabledCount
            roles(8) += ngc.RadioDisabledCount2
            roles(9) += ngc.RadioDisabledCount5
        Next
        total = roles(0) + roles(1) + roles(2) + roles(3) + roles(4) + roles(5) + roles(6)
        wkst.Cells(row, 1).Value = "AP Role Distribution: "
        row += 1
        NGRFSummaryRow(wkst, row, "Number of APs in Local Mode:", roles(0), total)
        NGRFSummaryRow(wkst, row, "Number of APs in Reap Mode:", roles(1), total)
        NGRFSummaryRow(wkst, row, "Number of APs in Flex Mode:", roles(2), total)
        NGRFSummaryRow(wkst, row, "Number of APs in Sniffer Mode:", roles(3), total)
        NGRFSummaryRow(wkst, row, "Number of APs in Bridge Mode:", roles(4), total)
        NGRFSummaryRow(wkst, row, "Number of APs in Monitor Mode:", roles(5), total)
        NGRFSummaryRow(wkst, row, "Number of APs in Rogue Detection Mode:", roles(6), total)
        If roles(7) > 0 Then
            wkst.Cells(row, 2).Value = "Number of Disabled APs:"
            wkst.Cells(row, 3).Value = roles(7)
            row += 1
        End If
        If roles(8) > 0 Then
            wkst.Cells(row, 2).Value = "Number of Disabled Radios 2.4 GHz:"
            wkst.Cells(row, 3).Value = roles(8)
            row += 1
        End If
        If roles(9) > 0 Then
            wkst.Cells(row, 2).Value = "Number of Disabled Radios 5.0 GHz:"
            wkst.Cells(row, 3).Value = roles(9)
            row += 1
        End If

        ' Each auto and manual pair is a share of auto plus manual for the same band and setting.
        Dim rrm(7) As Integer
        For Each ngc As ngwc_mem_struct.ngcontroller In MDIMain.CurrentConfigSet.ngcontrollers
            rrm(0) += ngc.AutoRFPowerCount5
            rrm(1) += ngc.ManualPowerCount5
            rrm(2) += ngc.AutoRFPowerCount2
            rrm(3) += ngc.ManualPowerCount2
            rrm(4) += ngc.AutoRFChannelCount5
            rrm(5) += ngc.ManualChannelCount5
            rrm(6) += ngc.AutoRFChannelCount2
            rrm(7) += ngc.ManualChannelCount2
        Next
        wkst.Cells(row, 1).Value = "RRM Configuration Mode: "
        row += 1
        NGRFSummaryRow(wkst, row, "Number of Radios With AutoRF for Power 5GHz:", rrm(0), rrm(0) + rrm(1))
        NGRFSummaryRow(wkst, row, "Number of Radios with Manual Power Selection 5GHz:", rrm(1), rrm(1) + rrm(0))
        NGRFSummaryRow(wkst, row, "Number of Radios With AutoRF for Power 2.4GHz:", rrm(2), rrm(2) + rrm(3))
        NGRFSummaryRow(wkst, row, "Number of Radios with Manual Power Selection 2.4GHz:", rrm(3), rrm(3) + rrm(2))
        NGRFSummaryRow(wkst, row, "Number of Radios with AutoRF for Channel 5GHz:", rrm(4), rrm(4) + rrm(5))
        NGRFSummaryRow(wkst, row, "Number of Radios with Manual Channel Selection 5GHz:", rrm(5), rrm(5) + rrm(4))
        NGRFSummaryRow(wkst, row, "Number of Radios with AutoRF for Channel 2.4GHz:", rrm(6), rrm(6) + rrm(7))
        NGRFSummaryRow(wkst, row, "Number of Radios with Manual Channel Selection 2.4GHz:", rrm(7), rrm(7) + rrm(6))
    End Sub

    ''' <summary>
    ''' Writes one label and "count (share%)" row and moves row on, only when count and total are
    ''' both above zero. "###.00" drops a zero integer part, so 0.5 prints as ".50%".
    ''' </summary>
    Private Sub NGRFSummaryRow(ByVal wkst As ExcelWorksheet, ByRef row As Integer, ByVal label As String, ByVal count As Integer, ByVal total As Integer)
        If count > 0 And total > 0 Then
            wkst.Cells(row, 2).Value = label
            wkst.Cells(row, 3).Value = (count & vbTab & " (" & Format(count * 100 / total, "###.00") & "%)")
            row += 1
        End If
    End Sub

End Module
