' Builds a read-only RF health report for one wireless controller in the shared gridInfo grid,
' then passes the finished grid to ShowInfoTab1. All data comes from the controllers collection
' entry picked by the caller. The grid has three columns: section headings go in the first column
' and are made bold, and detail rows leave it blank and put a label in the second column and a
' value in the third. Most distribution sections list only non-zero buckets and add a percentage
' worked out against a separate total. The grid is cleared and its columns rebuilt first, and the
' grid is displayed only after the last row is added. Option Strict Off lets numeric fields be
' joined to strings and passed to Format without explicit conversions.
Option Strict Off
Imports System.Runtime.InteropServices
Imports System.Net.Mail
Imports System.Threading
Imports System.Media
Partial Public Class main
    Inherits System.Windows.Forms.Form
#Region "Functions"

#Region "RF Health Summary"
    ''' <summary>
    ''' Reads controllers.Item(index) throughout without checking the index, so an index outside the
    ''' collection fails on the first access at the lblInfo line, after the grid has already been
    ''' cleared and given its columns.
    ''' </summary>
    Public Sub ShowControllerRFSummary(ByVal index As Integer)
        ' One loop counter reused by every distribution loop, and it is also the bucket index
        ' passed to the level and channel helpers.
        Dim V As Integer
        ' Runs before the columns are added, so every row array below is laid out against the
        ' three columns created next and not against whatever an earlier report left behind.
        ClearInfoGrid()
        ' Headers are empty because the section heading rows carry the labels; column one holds
        ' headings, column two detail labels and column three values.
        gridInfo.Columns.Add("colgridInfodata", "")
        gridInfo.Columns.Add("colgridInfodata2", "")
        gridInfo.Columns.Add("colgridInfodata3", "")
        lblInfo.Text = "RF Health Summary. Controller:" & controllers.Item(index).Name
        ' The warning row is added before anything else, so when the controller is flagged
        ' Incomplete it is the first line of the report.
        If controllers.Item(index).Incomplete Then gridInfo.Rows.Add({"------ Incomplete Configuration ------"})
        gridInfo.Rows.Add({"Clients Associated"})
        ' Rows.Count - 1 is the row just added, so this bolding has to come straight after the Add
        ' it belongs to; the same pattern is used for every heading below.
        gridInfo.Rows(gridInfo.Rows.Count - 1).DefaultCellStyle.Font = New Font("Arial", 8, FontStyle.Bold)
        ' band(0) feeds the 2.4 GHz rows and band(1) the 5 GHz rows, here and in the health
        ' sections.
        gridInfo.Rows.Add({"", "2.4 Band: ", controllers.Item(index).band(0).TotalAssociatedClients})
        gridInfo.Rows.Add({"", "5 Band: ", controllers.Item(index).band(1).TotalAssociatedClients})
        gridInfo.Rows.Add({"Total APs: ", "", controllers.Item(index).APs.Count})
        gridInfo.Rows(gridInfo.Rows.Count - 1).DefaultCellStyle.Font = New Font("Arial", 8, FontStyle.Bold)
        gridInfo.Rows(gridInfo.Rows.Count - 1).DefaultCellStyle.Font = New Font("Arial", 8, FontStyle.Bold)
        gridInfo.Rows.Add({"RF Health 2.4 Band: "})
        gridInfo.Rows(gridInfo.Rows.Count - 1).DefaultCellStyle.Font = New Font("Arial", 8, FontStyle.Bold)
        gridInfo.Rows.Add({"", "Low Health Count", controllers.Item(index).band(0).APLowCount})
        gridInfo.Rows.Add({"", "Medium Health Count", controllers.Item(index).band(0).APMediumCount})
        gridInfo.Rows.Add({"", "High Health Count", controllers.Item(index).band(0).APHighCount})
        ' The band's average is shown as stored, with no formatting, unlike the percentages below.
        gridInfo.Rows.Add({"", "Average Health Count", controllers.Item(index).band(0).HealthOveralAverage})
        gridInfo.Rows.Add({"RF Health 5.0 Band: "})
        gridInfo.Rows(gridInfo.Rows.Count - 1).DefaultCellStyle.Font = New Font("Arial", 8, FontStyle.Bold)
        gridInfo.Rows.Add({"", "Low Health Count", controllers.Item(index).band(1).APLowCount})
        gridInfo.Rows.Add({"", "Medium Health Count", controllers.Item(index).band(1).APMediumCount})
        gridInfo.Rows.Add({"", "High Health Count", controllers.Item(index).band(1).APHighCount})
        gridInfo.Rows.Add({"", "Average Health Count", controllers.Item(index).band(1).HealthOveralAverage})
        gridInfo.Rows.Add({"Power Level Distribution 2.4 Band: "})
        gridInfo.Rows(gridInfo.Rows.Count - 1).DefaultCellStyle.Font = New Font("Arial", 8, FontStyle.Bold)
        ' Power levels 1 to 8 of band 0 are checked, and a level appears only when its count is
        ' above zero. Its share is count * 100 divided by manual plus AutoRF 2.4 GHz power radios.
        ' For example, 6 radios at level 3 with 2 manual and 18 AutoRF gives 600 / 20 = 30, shown
        ' as "6" tab "(30.00%)". With "###.00" a share under 1 loses its leading zero, so 0.5
        ' shows as ".50".
        For V = 1 To 8
            If controllers.Item(index).PowerCount(0, V) > 0 Then gridInfo.Rows.Add({"", "Number of 2.4 Band Enabled Radios with Power Level " & V & ":", controllers.Item(index).PowerCount(0, V) & vbTab & " (" & Format(((controllers.Item(index).PowerCount(0, V) * 100) / (controllers.Item(index).ManualPowerCount2 + controllers.Item(index).AutoRFPowerCount2)), "###.00") & "%)"})
        Next
        gridInfo.Rows.Add({"Power Level Distribution 5 Band: "})
        gridInfo.Rows(gridInfo.Rows.Count - 1).DefaultCellStyle.Font = New Font("Arial", 8, FontStyle.Bold)
        For V = 1 To 8
            ' Same scheme for band index 1, with the 5 GHz manual and AutoRF power totals as the
            ' divisor.
            If controllers.Item(index).PowerCount(1, V) > 0 Then gridInfo.Rows.Add({"", "Number of 5.0 Band Enabled Radios with Power Level " & V & ":", controllers.Item(index).PowerCount(1, V) & vbTab & " (" & Format(((controllers.Item(index).PowerCount(1, V) * 100) / (controllers.Item(index).ManualPowerCount5 + controllers.Item(index).AutoRFPowerCount5)), "###.00") & "%)"})

        Next
        gridInfo.Rows.Add({"Channel Distribution 2.4 Band: "})
        gridInfo.Rows(gridInfo.Rows.Count - 1).DefaultCellStyle.Font = New Font("Arial", 8, FontStyle.Bold)
        ' For 2.4 GHz the array index is the channel number itself, so slots 1 to 14 are labelled
        ' directly. The divisor is the manual plus AutoRF 2.4 GHz channel total.
        For V = 1 To 14
            If controllers.Item(index).ChannelB(V) > 0 Then gridInfo.Rows.Add({"", "Number of Radios on channel " & V & ":", controllers.Item(index).ChannelB(V) & vbTab & " (" & Format(((controllers.Item(index).ChannelB(V) * 100) / (controllers.Item(index).ManualChannelCount2 + controllers.Item(index).AutoRFChannelCount2)), "###.00") & "%)"})
        Next
        gridInfo.Rows.Add({"Channel Distribution 5.0 Band: "})
        gridInfo.Rows(gridInfo.Rows.Count - 1).DefaultCellStyle.Font = New Font("Arial", 8, FontStyle.Bold)
        ' For 5 GHz the 29 slots are bucket positions, not channel numbers, so the label takes its
        ' channel from ChannelToIndex(V). Shares use the manual plus AutoRF 5 GHz channel total.
        For V = 1 To 29
            If controllers.Item(index).ChannelA(V) > 0 Then gridInfo.Rows.Add({"", "Number of Radios on channel " & ChannelToIndex(V) & ":", controllers.Item(index).ChannelA(V) & vbTab & " (" & Format(((controllers.Item(index).ChannelA(V) * 100) / (controllers.Item(index).ManualChannelCount5 + controllers.Item(index).AutoRFChannelCount5)), "###.00") & "%)"})
        Next
        gridInfo.Rows.Add({"Client RSSI Distribution 5.0 Band: "})
        gridInfo.Rows(gridInfo.Rows.Count - 1).DefaultCellStyle.Font = New Font("Arial", 8, FontStyle.Bold)
        ' Seven RSSI buckets, each labelled by fromRSSILevel. The divisor is the controller's low
        ' plus high RSSI client counts for this band, not the sum of the listed buckets. The RSSI
        ' and SNR sections list 5 GHz before 2.4 GHz, unlike the sections above.
        For V = 1 To 7
            If controllers.Item(index).ClientSignalStregthA(V) > 0 Then gridInfo.Rows.Add({"", "Number of Clients with  RSSI " & fromRSSILevel(V) & ":", controllers.Item(index).ClientSignalStregthA(V) & vbTab & " (" & Format(((controllers.Item(index).ClientSignalStregthA(V) * 100) / (controllers.Item(index).ClientLowRSSIControlerA + controllers.Item(index).ClientHighRSSIControlerA)), "###.00") & "%)"})

        Next
        gridInfo.Rows.Add({"Client RSSI Distribution 2.4 Band: "})
        gridInfo.Rows(gridInfo.Rows.Count - 1).DefaultCellStyle.Font = New Font("Arial", 8, FontStyle.Bold)
        For V = 1 To 7
            ' Same as the 5 GHz RSSI loop but reads the B arrays and the B low and high client
            ' totals.
            If controllers.Item(index).ClientSignalStregthB(V) > 0 Then gridInfo.Rows.Add({"", "Number of Clients with  RSSI " & fromRSSILevel(V) & ":", controllers.Item(index).ClientSignalStregthB(V) & vbTab & " (" & Format(((controllers.Item(index).ClientSignalStregthB(V) * 100) / (controllers.Item(index).ClientLowRSSIControlerB + controllers.Item(index).ClientHighRSSIControlerB)), "###.00") & "%)"})
        Next
        gridInfo.Rows.Add({"Client SNR Distribution 5.0 Band: "})
        gridInfo.Rows(gridInfo.Rows.Count - 1).DefaultCellStyle.Font = New Font("Arial", 8, FontStyle.Bold)
        ' Ten SNR buckets labelled by fromSNRLevel, with shares taken from the controller's low
        ' plus high SNR client totals for the band.
        For V = 1 To 10
            If controllers.Item(index).ClientSNRA(V) > 0 Then gridInfo.Rows.Add({"", "Number of Clients with  SNR " & fromSNRLevel(V) & ": ", controllers.Item(index).ClientSNRA(V) & vbTab & " (" & Format(((controllers.Item(index).ClientSNRA(V) * 100) / (controllers.Item(index).ClientLowSNRControllerA + controllers.Item(index).ClientHighSNRControllerA)), "###.00") & "%)"})

        Next
        gridInfo.Rows.Add({"Client SNR Distribution 2.4 Band: "})
        gridInfo.Rows(gridInfo.Rows.Count - 1).DefaultCellStyle.Font = New Font("Arial", 8, FontStyle.Bold)
        For V = 1 To 10
            ' The 2.4 GHz version of the SNR loop, using the B arrays and the B low and high SNR
            ' totals.
            If controllers.Item(index).ClientSNRB(V) > 0 Then gridInfo.Rows.Add({"", "Number of Clients with SNR " & fromSNRLevel(V) & ": ", controllers.Item(index).ClientSNRB(V) & vbTab & " (" & Format(((controllers.Item(index).ClientSNRB(V) * 100) / (controllers.Item(index).ClientLowSNRControllerB + controllers.Item(index).ClientHighSNRControllerB)), "###.00") & "%)"})
        Next
        gridInfo.Rows.Add({"AP Role Distribution: "})
        gridInfo.Rows(gridInfo.Rows.Count - 1).DefaultCellStyle.Font = New Font("Arial", 8, FontStyle.Bold)
        ' Each role row appears only when its count is above zero. The heading is always added, so
        ' with no counts the section is an empty heading.
        If controllers.Item(index).LocalCount > 0 Then gridInfo.Rows.Add({"", "Number of APs in Local Mode:", controllers.Item(index).LocalCount})
        If controllers.Item(index).Reapcount > 0 Then gridInfo.Rows.Add({"", "Number of APs in Reap Mode:", controllers.Item(index).Reapcount})
        If controllers.Item(index).HReapcount > 0 Then gridInfo.Rows.Add({"", "Number of APs in Flex Mode:", controllers.Item(index).HReapcount})
        If controllers.Item(index).SnifferCount > 0 Then gridInfo.Rows.Add({"", "Number of APs in Sniffer Mode:", controllers.Item(index).SnifferCount})
        If controllers.Item(index).BridgeCount > 0 Then gridInfo.Rows.Add({"", "Number of APs in Bridge Mode:", controllers.Item(index).BridgeCount})
        If controllers.Item(index).MonitorCount > 0 Then gridInfo.Rows.Add({"", "Number of APs in Monitor Mode:", controllers.Item(index).MonitorCount})
        If controllers.Item(index).RogueDetectCount > 0 Then gridInfo.Rows.Add({"", "Number of APs in Rogue Detection Mode:", controllers.Item(index).RogueDetectCount})
        If controllers.Item(index).APDisabledCount > 0 Then gridInfo.Rows.Add({"", "Number of Disabled APs:", controllers.Item(index).APDisabledCount})
        If controllers.Item(index).RadioDisabledCount2 > 0 Then gridInfo.Rows.Add({"", "Number of Disabled Radios 2.4 GHz:", controllers.Item(index).RadioDisabledCount2})
        If controllers.Item(index).RadioDisabledCount5 > 0 Then gridInfo.Rows.Add({"", "Number of Disabled Radios 5.0 GHz:", controllers.Item(index).RadioDisabledCount5})

        gridInfo.Rows.Add({"RRM Configuration Mode: "})
        gridInfo.Rows(gridInfo.Rows.Count - 1).DefaultCellStyle.Font = New Font("Arial", 8, FontStyle.Bold)
        ' These rows give the totals used as divisors in the power and channel sections, and each
        ' one is listed only when it is above zero.
        If controllers.Item(index).AutoRFPowerCount5 > 0 Then gridInfo.Rows.Add({"", "Number of Radios With AutoRF for Power 5Ghz:", controllers.Item(index).AutoRFPowerCount5})
        If controllers.Item(index).AutoRFChannelCount5 > 0 Then gridInfo.Rows.Add({"", "Number of Radios with AutoRF for Channel 5Ghz:", controllers.Item(index).AutoRFChannelCount5})
        If controllers.Item(index).AutoRFPowerCount2 > 0 Then gridInfo.Rows.Add({"", "Number of Radios With AutoRF for Power: 2.4Ghz", controllers.Item(index).AutoRFPowerCount2})
        If controllers.Item(index).AutoRFChannelCount2 > 0 Then gridInfo.Rows.Add({"", "Number of Radios with AutoRF for Channel 2.4GHz:", controllers.Item(index).AutoRFChannelCount2})
        If controllers.Item(index).ManualChannelCount5 > 0 Then gridInfo.Rows.Add({"", "Number of Radios with Manual Channel Selection 5GHz:", controllers.Item(index).ManualChannelCount5})
        If controllers.Item(index).ManualPowerCount5 > 0 Then gridInfo.Rows.Add({"", "Number of Radios with Manual Power Selection 5GHz:", controllers.Item(index).ManualPowerCount5})
        If controllers.Item(index).ManualChannelCount2 > 0 Then gridInfo.Rows.Add({"", "Number of Radios with Manual Channel Selection 2.4GHz:", controllers.Item(index).ManualChannelCount2})
        If controllers.Item(index).ManualPowerCount2 > 0 Then gridInfo.Rows.Add({"", "Number of Radios with Manual Power Selection 2.4GHz:", controllers.Item(index).ManualPowerCount2})
        gridInfo.Rows.Add({"RRM Configuration: "})
        gridInfo.Rows(gridInfo.Rows.Count - 1).DefaultCellStyle.Font = New Font("Arial", 8, FontStyle.Bold)
        ' The RRM settings are shown unconditionally and exactly as stored on the controller, even
        ' when empty or zero.
        gridInfo.Rows.Add({"", "TX Power Threshold 2.4 Band:", controllers.Item(index).PowerThreshold80211b})
        gridInfo.Rows.Add({"", "TX Power Threshold 5 Band:", controllers.Item(index).PowerThreshold80211a})
        gridInfo.Rows.Add({"", "TPC Mode 2.4 Band:", controllers.Item(index).PowerAssignamentMode80211b})
        gridInfo.Rows.Add({"", "TPC Mode 5 Band:", controllers.Item(index).PowerAssignamentMode80211a})
        gridInfo.Rows.Add({"", "TPC Interval 2.4 Band:", controllers.Item(index).PowerAssignamentInterval80211b})
        gridInfo.Rows.Add({"", "TPC Interval 5 Band:", controllers.Item(index).PowerAssignamentInterval80211a})
        gridInfo.Rows.Add({"", "Channel Selection Interval 2.4 Band:", controllers.Item(index).ChannelSelectionInterval80211b})
        gridInfo.Rows.Add({"", "Channel Selection Interval 5 Band:", controllers.Item(index).ChannelSelectionInterval80211a})
        gridInfo.Rows.Add({"", "Channel Selection Mode 2.4 Band:", controllers.Item(index).ChannelSelectionMode80211b})
        gridInfo.Rows.Add({"", "Channel Selection Mode 5.0 Band:", controllers.Item(index).ChannelSelectionMode80211a})
        ' All four coverage rows, 5 GHz included, depend only on the 2.4 GHz threshold being above
        ' zero, so a 5 GHz value is hidden whenever the 2.4 GHz threshold is zero.
        If controllers.Item(index).CoverageThreshold80211b > 0 Then
            gridInfo.Rows.Add({"", "Coverage Threshold 2.4 Band:", controllers.Item(index).CoverageThreshold80211b})
            gridInfo.Rows.Add({"", "Coverage Threshold 5.0 Band:", controllers.Item(index).CoverageThreshold80211a})
            gridInfo.Rows.Add({"", "Coverage Threshold min Client 2.4 Band:", controllers.Item(index).CoverageClients80211b})
            gridInfo.Rows.Add({"", "Coverage Threshold min Client 5.0 Band:", controllers.Item(index).CoverageClients80211a})
        End If
        ' The max and min TX power rows for both bands appear together, keyed only on the 2.4 GHz
        ' maximum being non-zero, so a negative maximum still shows them.
        If controllers.Item(index).maxTXPower80211b <> 0 Then
            gridInfo.Rows.Add({"", "Max TX power 2.4 Band:", controllers.Item(index).maxTXPower80211b})
            gridInfo.Rows.Add({"", "Min TX power 2.4 Band:", controllers.Item(index).minTXPower80211b})
            gridInfo.Rows.Add({"", "Max TX power 5.0 Band:", controllers.Item(index).maxTXPower80211a})
            gridInfo.Rows.Add({"", "Min TX power 5.0 Band:", controllers.Item(index).minTXPower80211a})
        End If
        gridInfo.Rows.Add({"Data Rates 2.4 Band:"})
        gridInfo.Rows(gridInfo.Rows.Count - 1).DefaultCellStyle.Font = New Font("Arial", 8, FontStyle.Bold)
        ' Every legacy 2.4 GHz rate row is always added, with the stored state as the value,
        ' whether or not the rate is in use.
        gridInfo.Rows.Add({"", "1 Mbps:", controllers.Item(index).BRate1mbps})
        gridInfo.Rows.Add({"", "2 Mbps:", controllers.Item(index).BRate2mbps})
        gridInfo.Rows.Add({"", "5 Mbps:", controllers.Item(index).BRate5mbps})
        gridInfo.Rows.Add({"", "6 Mbps:", controllers.Item(index).BRate6mbps})
        gridInfo.Rows.Add({"", "9 Mbps:", controllers.Item(index).BRate9mbps})
        gridInfo.Rows.Add({"", "11 Mbps:", controllers.Item(index).BRate11mbps})
        gridInfo.Rows.Add({"", "12 Mbps:", controllers.Item(index).BRate12mbps})
        gridInfo.Rows.Add({"", "18 Mbps:", controllers.Item(index).BRate18mbps})
        gridInfo.Rows.Add({"", "24 Mbps:", controllers.Item(index).BRate24mbps})
        gridInfo.Rows.Add({"", "36 Mbps:", controllers.Item(index).BRate36Mbps})
        gridInfo.Rows.Add({"", "48 Mbps:", controllers.Item(index).BRate48mbps})
        gridInfo.Rows.Add({"", "54 Mbps:", controllers.Item(index).BRate54Mbps})
        ' MCS rows follow the collection's own order, one per entry, labelled "MCS " plus the
        ' entry's rate with its state beside it. An empty collection adds nothing.
        For Each Item As MCSrate In controllers.Item(index).MCSRates11b
            gridInfo.Rows.Add({"", "MCS " & Item.rate, Item.state})
        Next
        ' The vbNewLine puts a line break before the heading text inside this cell to set the 5
        ' GHz rates apart from the 2.4 GHz list above.
        gridInfo.Rows.Add({vbNewLine & "Data Rates 5.0 Band:"})
        gridInfo.Rows(gridInfo.Rows.Count - 1).DefaultCellStyle.Font = New Font("Arial", 8, FontStyle.Bold)
        ' The 5 GHz list starts at 6 Mbps, so it has no 1, 2, 5 or 11 Mbps rows like the 2.4 GHz
        ' list.
        gridInfo.Rows.Add({"", "6 Mbps:", controllers.Item(index).ARate6mbps})
        gridInfo.Rows.Add({"", "9 Mbps:", controllers.Item(index).ARate9mbps})
        gridInfo.Rows.Add({"", "12 Mbps:", controllers.Item(index).ARate12mbps})
        gridInfo.Rows.Add({"", "18 Mbps:", controllers.Item(index).ARate18mbps})
        gridInfo.Rows.Add({"", "24 Mbps:", controllers.Item(index).ARate24mbps})
        gridInfo.Rows.Add({"", "36 Mbps:", controllers.Item(index).ARate36Mbps})
        gridInfo.Rows.Add({"", "48 Mbps:", controllers.Item(index).ARate48mbps})
        gridInfo.Rows.Add({"", "54 Mbps:", controllers.Item(index).ARate54Mbps})
        ' Same per-entry layout as the 2.4 GHz MCS list, read from MCSRates11a.
        For Each Item As MCSrate In controllers.Item(index).MCSRates11a
            gridInfo.Rows.Add({"", "MCS " & Item.rate, Item.state})
        Next
        ' Called only after every row is in place, so the tab shows the complete report.
        ShowInfoTab1(gridInfo)
    End Sub
#End Region

#End Region
End Class
