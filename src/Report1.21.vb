Imports OfficeOpenXml

Partial Module report1

    ''' <summary>
    ''' Writes the "RF Summary UA Controllers" sheet: the sections of RFSummarySheet, summed over
    ''' the next-generation controllers from their own counters. Column 1 holds section headings,
    ''' column 2 row labels and column 3 values.
    ''' </summary>
    Public Sub NGControllerRFSummarySheet(ByVal pck As ExcelPackage)
        Dim sum, enabled, first, total As Integer
        Dim row As Integer = 1
        Dim bandname() As String = {"2.4", "5.0"}

        Dim wkst As ExcelWorksheet = pck.Workbook.Worksheets.Add("RF Summary UA Controllers")
        wkst.Column(1).Width = 35
        wkst.Column(2).Width = 50
        wkst.Column(3).Width = 20

        ' Power and channel shares are taken of the band's enabled radios: auto plus manual,
        ' minus disabled. A section with no row gets "No Enabled Radios".
        For band = 0 To 1
            wkst.Cells(row, 1).Value = "Power Level Distribution " & bandname(band) & " Band:"
            row += 1
            first = row
            For b = 1 To 8
                sum = 0
                enabled = 0
                For Each ngc As ngwc_mem_struct.ngcontroller In MDIMain.CurrentConfigSet.ngcontrollers
                    sum = sum + ngc.PowerCount(band, b)
                    enabled = enabled + If(band = 0, ngc.AutoRFPowerCount2 + ngc.ManualPowerCount2 - ngc.RadioDisabledCount2, ngc.AutoRFPowerCount5 + ngc.ManualPowerCount5 - ngc.RadioDisabledCount5)
                Next
                NGRFSummaryRow(wkst, row, "Number of " & bandname(band) & " Band Enabled Radios with Power Level " & b & ":", sum, enabled)
            Next
            If row = first Then wkst.Cells(row, 2).Value = "No Enabled Radios" : row += 1
        Next
        For band = 0 To 1
            wkst.Cells(row, 1).Value = "Channel Distribution " & bandname(band) & " Band: "
            row += 1
            first = row
            ' 2.4 GHz channels are the indexes 1 to 14 themselves; the 5 GHz slots 1 to 29 are
            ' labelled by ChannelToIndex.
            For b = 1 To If(band = 0, 14, 29)
                sum = 0
                enabled = 0
                For Each ngc As ngwc_mem_struct.ngcontroller In MDIMain.CurrentConfigSet.ngcontrollers
                    sum = sum + If(band = 0, ngc.ChannelB(b), ngc.ChannelA(b))
                    enabled = enabled + If(band = 0, ngc.AutoRFChannelCount2 + ngc.ManualChannelCount2 - ngc.RadioDisabledCount2, ngc.AutoRFChannelCount5 + ngc.ManualChannelCount5 - ngc.RadioDisabledCount5)
                Next
                NGRFSummaryRow(wkst, row, "Number of Radios on channel " & If(band = 0, b, ChannelToIndex(b)) & ":", sum, enabled)
            Next
            If row = first Then wkst.Cells(row, 2).Value = "No Enabled Radios" : row += 1
        Next

        ' Client shares are taken of the band's clients in all buckets, 5.0 listed first as in the
        ' view. The A arrays hold 5 GHz and the B arrays 2.4 GHz; RSSI has the buckets 1 to 7 and
        ' SNR 1 to 10.
        For Each measure As String In {"RSSI", "SNR"}
            For band = 1 To 0 Step -1
                wkst.Cells(row, 1).Value = "Client " & measure & " Distribution " & bandname(band) & " Band: "
                row += 1
                Dim clients(10) As Integer
                total = 0
                For Each ngc As ngwc_mem_struct.ngcontroller In MDIMain.CurrentConfigSet.ngcontrollers
                    Dim counts() As Integer = If(measure = "RSSI", If(band = 0, ngc.ClientSignalStregthB, ngc.ClientSignalStregthA), If(band = 0, ngc.ClientSNRB, ngc.ClientSNRA))
                    For b = 1 To counts.Length - 1
                        clients(b) += counts(b)
                        total += counts(b)
                    Next
                Next
                For b = 1 To If(measure = "RSSI", 7, 10)
                    NGRFSummaryRow(wkst, row, "Number of Clients with " & measure & " " & If(measure = "RSSI", fromRSSILevel(b), fromSNRLevel(b)) & ": ", clients(b), total)
                Next
            Next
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
        Dim rolenames() As String = {"Local", "Reap", "Flex", "Sniffer", "Bridge", "Monitor", "Rogue Detection"}
        wkst.Cells(row, 1).Value = "AP Role Distribution: "
        row += 1
        For b = 0 To 6
            NGRFSummaryRow(wkst, row, "Number of APs in " & rolenames(b) & " Mode:", roles(b), roles(0) + roles(1) + roles(2) + roles(3) + roles(4) + roles(5) + roles(6))
        Next
        Dim disablednames() As String = {"Disabled APs:", "Disabled Radios 2.4 GHz:", "Disabled Radios 5.0 GHz:"}
        For b = 7 To 9
            If roles(b) > 0 Then
                wkst.Cells(row, 2).Value = "Number of " & disablednames(b - 7)
                wkst.Cells(row, 3).Value = roles(b)
                row += 1
            End If
        Next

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
        Dim rrmnames() As String = {"With AutoRF for Power 5GHz:", "with Manual Power Selection 5GHz:", "With AutoRF for Power 2.4GHz:", "with Manual Power Selection 2.4GHz:", "with AutoRF for Channel 5GHz:", "with Manual Channel Selection 5GHz:", "with AutoRF for Channel 2.4GHz:", "with Manual Channel Selection 2.4GHz:"}
        wkst.Cells(row, 1).Value = "RRM Configuration Mode: "
        row += 1
        For b = 0 To 7
            ' b Xor 1 is the other member of the pair: 0 and 1, 2 and 3, and so on.
            NGRFSummaryRow(wkst, row, "Number of Radios " & rrmnames(b), rrm(b), rrm(b) + rrm(b Xor 1))
        Next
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
