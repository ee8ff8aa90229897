' Fills the shared info grid with an RF statistics summary for one controller, chosen by index
' into controllers, and then hands that grid to ShowInfoTab1 for display. The slot argument picks
' the band: 0 shows the 2.4 GHz sections, 1 shows the 5 GHz sections, and -1 shows both, while the
' RRM configuration sections appear only when a single band is chosen. Every figure is read from
' counters already held on the controller object and its band(0) and band(1) entries. The shared
' aps list supplies AP names and per-radio client counts. Section headers are plain rows that are
' made bold right after they are added.
Imports System.Net.Mail
Imports System.Threading
Imports System.Windows.Forms.DataVisualization.Charting

Partial Public Class main
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Rows follow a fixed three-column layout: a section header sits alone in the first column, or
    ''' the first cell is empty with a label in the second and a value in the third. Any slot value
    ''' other than 0, 1 or -1 skips both band sections and leaves the RRM headers with no rows under
    ''' them.
    ''' </summary>
    Sub ShowRFStatsController(ByVal index As Integer, ByVal slot As Integer)


        ' Starts from an empty grid so that sections from an earlier summary do not pile up; the
        ' three column adds below depend on this.
        ClearInfoGrid()

        ' The three columns have empty titles, because the layout comes from which cells each row
        ' fills rather than from column headings.
        gridInfo.Columns.Add("colgridInfodata", "")
        gridInfo.Columns.Add("colgridInfodata2", "")
        gridInfo.Columns.Add("colgridInfodata3", "")

        lblInfo.Text = "RF Stats Summary. Controller:" & controllers(index).Name
        ' The warning goes in as the very first row, ahead of all counters, so an incomplete
        ' controller is flagged before any figure appears.
        If controllers(index).Incomplete Then gridInfo.Rows.Add("------ Incomplete Configuration ------")

        gridInfo.Rows.Add("Clients Associated")
        ' Rows.Count - 1 addresses the row just added, so setting its style straight after
        ' Rows.Add makes only that header bold; every header below repeats this two-step pattern.
        gridInfo.Rows(gridInfo.Rows.Count - 1).DefaultCellStyle.Font = New Font("Arial", 8, FontStyle.Bold)

        ' A slot of -1 means both bands, so each band-specific block tests for its own slot value
        ' or -1. VB's Or evaluates both sides here, which is fine because they are plain
        ' comparisons.
        If slot = 0 Or slot = -1 Then
            gridInfo.Rows.Add("", "2.4 Band: ", controllers(index).band(0).TotalAssociatedClients)
        End If

        If slot = 1 Or slot = -1 Then
            gridInfo.Rows.Add("", "5 Band: ", controllers(index).band(1).TotalAssociatedClients)
        End If


        gridInfo.Rows.Add("APs: ")
        gridInfo.Rows(gridInfo.Rows.Count - 1).DefaultCellStyle.Font = New Font("Arial", 8, FontStyle.Bold)

        ' The total comes from this controller's own APs collection whatever the slot, so it is
        ' the same in every band view.
        gridInfo.Rows.Add("", "Total", controllers(index).APs.Count)

        If slot = 0 Or slot = -1 Then
            ' Enabled radio counts come from the per-band objects, while the power and channel
            ' tables further down use controller-level counters.
            gridInfo.Rows.Add("", "Enabled 2.4 Radios", controllers(index).band(0).EnabledRadios)
        End If

        If slot = 1 Or slot = -1 Then
            gridInfo.Rows.Add("", "Enabled 5 Radios", controllers(index).band(1).EnabledRadios)
        End If


        If slot = 0 Or slot = -1 Then

            gridInfo.Rows.Add("Busiest APs 2.4 GHz Band")
            gridInfo.Rows(gridInfo.Rows.Count - 1).DefaultCellStyle.Font = New Font("Arial", 8, FontStyle.Bold)

            ' BusiestAPClients holds up to five indices into aps, and -1 marks an unused position
            ' that is skipped, so fewer than five rows can appear.
            For p As Integer = 0 To 4
                If controllers(index).band(0).BusiestAPClients(p) > -1 Then
                    ' The client count is read from the 2.4 radio of that AP, not from
                    ' the AP as a whole.
                    gridInfo.Rows.Add("", "AP Name:" & aps(controllers(index).band(0).BusiestAPClients(p)).name, "Clients:" & SlotClientsForBand(aps(controllers(index).band(0).BusiestAPClients(p)), 0))
                End If
            Next

            gridInfo.Rows.Add("Power Level Distribution 2.4 Band: ")
            gridInfo.Rows(gridInfo.Rows.Count - 1).DefaultCellStyle.Font = New Font("Arial", 8, FontStyle.Bold)

            ' Power levels 1 to 8 are printed only when some radio uses them. The share divides by
            ' manual plus AutoRF power radios on this band: for example, 3 radios at a level out
            ' of 2 manual and 4 AutoRF radios gives 3*100/6 = 50, shown as 50.00. The ###.00
            ' format drops a leading zero, so 0.5 becomes .50.
            For a As Integer = 1 To 8 'aps power levels
                If controllers(index).PowerCount(0, a) > 0 Then
                    gridInfo.Rows.Add("", "Number of 2.4 Band Enabled Radios with Power Level " & a & ":", controllers(index).PowerCount(0, a) & vbTab & " (" & Format((controllers(index).PowerCount(0, a) * 100) / (Me.controllers(index).ManualPowerCount2 + Me.controllers(index).AutoRFPowerCount2), "###.00") & "%)")
                End If
            Next

            gridInfo.Rows.Add("Channel Distribution 2.4 Band: ")
            gridInfo.Rows(gridInfo.Rows.Count - 1).DefaultCellStyle.Font = New Font("Arial", 8, FontStyle.Bold)


            ' ChannelB is indexed directly by 2.4 GHz channel number 1 to 14, so the loop variable
            ' is printed as the channel. Shares use manual plus AutoRF channel counts as the
            ' denominator.
            For a As Integer = 1 To 14 'aps channel selection
                If controllers(index).ChannelB(a) > 0 Then
                    gridInfo.Rows.Add("", "Number of Radios on channel " & a & ":", controllers(index).ChannelB(a) & vbTab & " (" & Format((controllers(index).ChannelB(a) * 100) / (Me.controllers(index).ManualChannelCount2 + Me.controllers(index).AutoRFChannelCount2), "###.00") & "%)")
                End If
            Next

            gridInfo.Rows.Add("Client RSSI Distribution 2.4 Band: ")
            gridInfo.Rows(gridInfo.Rows.Count - 1).DefaultCellStyle.Font = New Font("Arial", 8, FontStyle.Bold)

            ' RSSI buckets 1 to 7 are labelled through fromRSSILevel, and each bucket count is
            ' divided by the sum of the low and high RSSI client totals for the B side.
            For a As Integer = 1 To 7
                If controllers(index).ClientSignalStregthB(a) > 0 Then
                    gridInfo.Rows.Add("", "Number of Clients with  RSSI " & ap_functions.fromRSSILevel(a) & ":", controllers(index).ClientSignalStregthB(a) & vbTab & " (" & Format((controllers(index).ClientSignalStregthB(a) * 100) / (Me.controllers(index).ClientLowRSSIControlerB + Me.controllers(index).ClientHighRSSIControlerB), "###.00") & "%)")
                End If
            Next

            gridInfo.Rows.Add("Client SNR Distribution 2.4 Band: ")
            gridInfo.Rows(gridInfo.Rows.Count - 1).DefaultCellStyle.Font = New Font("Arial", 8, FontStyle.Bold)

            ' SNR uses ten buckets labelled by fromSNRLevel, with the low plus high SNR client
            ' totals for the B side as the denominator.
            For b As Integer = 1 To 10 'clients distribution SNR levels
                If controllers(index).ClientSNRB(b) > 0 Then
                    gridInfo.Rows.Add("", "Number of Clients with SNR " & ap_functions.fromSNRLevel(b) & ": ", controllers(index).ClientSNRB(b) & vbTab & " (" & Format((controllers(index).ClientSNRB(b) * 100) / (Me.controllers(index).ClientLowSNRControllerB + Me.controllers(index).ClientHighSNRControllerB), "###.00") & "%)")
                End If
            Next

        End If

        If slot = 1 Or slot = -1 Then

            gridInfo.Rows.Add("Busiest APs 5 GHz Band")
            gridInfo.Rows(gridInfo.Rows.Count - 1).DefaultCellStyle.Font = New Font("Arial", 8, FontStyle.Bold)

            ' Uses the same five-position scheme as the 2.4 GHz list, but the indices come from
            ' band(1) and the client counts come from the radio in slot 1.
            For p As Integer = 0 To 4
                If controllers(index).band(1).BusiestAPClients(p) > -1 Then
                    ' AttachedClients is read from the 5 GHz radio, to match band(1).
                    gridInfo.Rows.Add("", "AP Name:" & aps(controllers(index).band(1).BusiestAPClients(p)).name, "Clients:" & SlotClientsForBand(aps(controllers(index).band(1).BusiestAPClients(p)), 1))
                End If
            Next

            'aps power levels
            gridInfo.Rows.Add("Power Level Distribution 5 Band: ")
            gridInfo.Rows(gridInfo.Rows.Count - 1).DefaultCellStyle.Font = New Font("Arial", 8, FontStyle.Bold)

            ' The denominator is manual plus AutoRF power radios for 5 GHz, mirroring the 2.4 GHz
            ' block.
            For a As Integer = 1 To 8 'aps power levels
                If (controllers(index).PowerCount(1, a)) > 0 Then
                    gridInfo.Rows.Add("", "Number of 5.0 Band Enabled Radios with Power Level " & a & ":", controllers(index).PowerCount(1, a) & vbTab & " (" & Format((controllers(index).PowerCount(1, a) * 100) / (Me.controllers(index).ManualPowerCount5 + Me.controllers(index).AutoRFPowerCount5), "###.00") & "%)")
                End If
            Next

            gridInfo.Rows.Add("Channel Distribution 5.0 Band: ")
            gridInfo.Rows(gridInfo.Rows.Count - 1).DefaultCellStyle.Font = New Font("Arial", 8, FontStyle.Bold)


            ' ChannelA is indexed by position 1 to 29 rather than by channel number, so each
            ' position is passed through ap_functions.ChannelToIndex to get the printed label. The
            ' raw position is still used to read the count and compute the share.
            For a As Integer = 1 To 29 'aps channel selection
                If controllers(index).ChannelA(a) > 0 Then
                    gridInfo.Rows.Add("", "Number of Radios on channel " & ap_functions.ChannelToIndex(a) & ":", controllers(index).ChannelA(a) & vbTab & " (" & Format((controllers(index).ChannelA(a) * 100) / (Me.controllers(index).ManualChannelCount5 + Me.controllers(index).AutoRFChannelCount5), "###.00") & "%)")
                End If
            Next

            gridInfo.Rows.Add("Client RSSI Distribution 5.0 Band: ")
            gridInfo.Rows(gridInfo.Rows.Count - 1).DefaultCellStyle.Font = New Font("Arial", 8, FontStyle.Bold)

            ' The 5 GHz RSSI and SNR shares use the A-side low plus high totals, so the two bands
            ' never share a denominator.
            For a As Integer = 1 To 7
                If controllers(index).ClientSignalStregthA(a) > 0 Then
                    gridInfo.Rows.Add("", "Number of Clients with  RSSI " & ap_functions.fromRSSILevel(a) & ":", controllers(index).ClientSignalStregthA(a) & vbTab & " (" & Format((controllers(index).ClientSignalStregthA(a) * 100) / (Me.controllers(index).ClientLowRSSIControlerA + Me.controllers(index).ClientHighRSSIControlerA), "###.00") & "%)")
                End If
            Next

            gridInfo.Rows.Add("Client SNR Distribution 5.0 Band: ")
            gridInfo.Rows(gridInfo.Rows.Count - 1).DefaultCellStyle.Font = New Font("Arial", 8, FontStyle.Bold)

            For b As Integer = 1 To 10 'clients distribution SNR levels
                If controllers(index).ClientSNRA(b) > 0 Then
                    gridInfo.Rows.Add("", "Number of Clients with  SNR " & ap_functions.fromSNRLevel(b) & ": ", controllers(index).ClientSNRA(b) & vbTab & " (" & Format((controllers(index).ClientSNRA(b) * 100) / (Me.controllers(index).ClientLowSNRControllerA + Me.controllers(index).ClientHighSNRControllerA), "###.00") & "%)")
                End If
            Next

        End If
        'role count
        If aps.Count > 0 Then
            ' This section depends on the shared aps list being non-empty rather than on this
            ' controller's APs, and each mode row below appears only when its count is above zero.
            gridInfo.Rows.Add("AP Role Distribution: ")
            gridInfo.Rows(gridInfo.Rows.Count - 1).DefaultCellStyle.Font = New Font("Arial", 8, FontStyle.Bold)

            If controllers(index).LocalCount > 0 Then
                gridInfo.Rows.Add("", "Number of APs in Local Mode:", controllers(index).LocalCount)
            End If

            If controllers(index).Reapcount > 0 Then
                gridInfo.Rows.Add("", "Number of APs in Reap Mode:", controllers(index).Reapcount)
            End If

            If controllers(index).HReapcount > 0 Then
                gridInfo.Rows.Add("", "Number of APs in Flex Mode:", controllers(index).HReapcount)
            End If


            If controllers(index).SnifferCount > 0 Then
                gridInfo.Rows.Add("", "Number of APs in Sniffer Mode:", controllers(index).SnifferCount)
            End If

            If controllers(index).BridgeCount > 0 Then
                gridInfo.Rows.Add("", "Number of APs in Bridge Mode:", controllers(index).BridgeCount)
            End If

            If controllers(index).MonitorCount > 0 Then
                gridInfo.Rows.Add("", "Number of APs in Monitor Mode:", controllers(index).MonitorCount)
            End If

            If controllers(index).RogueDetectCount > 0 Then
                gridInfo.Rows.Add("", "Number of APs in Rogue Detection Mode:", controllers(index).RogueDetectCount)
            End If

            ' The disabled AP and disabled radio counts sit in the role section, so they show for
            ' every slot value, including both per-band radio counts.
            If controllers(index).APDisabledCount > 0 Then
                gridInfo.Rows.Add("", "Number of Disabled APs:", controllers(index).APDisabledCount)
            End If
            If controllers(index).RadioDisabledCount2 > 0 Then
                gridInfo.Rows.Add("", "Number of Disabled Radios 2.4 GHz:", controllers(index).RadioDisabledCount2)
            End If

            If controllers(index).RadioDisabledCount5 > 0 Then
                gridInfo.Rows.Add("", "Number of Disabled Radios 5.0 GHz:", controllers(index).RadioDisabledCount5)
            End If


        End If

        ' The RRM headers are skipped when both bands are shown, which matches the Select Case
        ' blocks below, since they have no branch for -1.
        If slot <> -1 Then gridInfo.Rows.Add("RRM Configuration Mode: ")
        If slot <> -1 Then gridInfo.Rows(gridInfo.Rows.Count - 1).DefaultCellStyle.Font = New Font("Arial", 8, FontStyle.Bold)

        Select Case slot

            ' Case Is = 0 matches the same value as Case 0. Each of the four mode counts is listed
            ' only when it is non-zero.
            Case Is = 0

                'for reporting radios with autorf for power
                If controllers(index).AutoRFPowerCount2 > 0 Then
                    gridInfo.Rows.Add("", "Number of Radios With AutoRF for Power: 2.4Ghz", controllers(index).AutoRFPowerCount2)
                End If

                If controllers(index).AutoRFChannelCount2 > 0 Then
                    gridInfo.Rows.Add("", "Number of Radios with AutoRF for Channel 2.4GHz:", controllers(index).AutoRFChannelCount2)
                End If

                If controllers(index).ManualChannelCount2 > 0 Then
                    gridInfo.Rows.Add("", "Number of Radios with Manual Channel Selection 2.4GHz:", controllers(index).ManualChannelCount2)
                End If

                If controllers(index).ManualPowerCount2 > 0 Then
                    gridInfo.Rows.Add("", "Number of Radios with Manual Power Selection 2.4GHz:", controllers(index).ManualPowerCount2)
                End If

            ' The 5 GHz counterpart, reading the counters that end in 5.
            Case 1

                'for reporting radios with autorf for power
                If controllers(index).AutoRFPowerCount5 > 0 Then
                    gridInfo.Rows.Add("", "Number of Radios With AutoRF for Power 5Ghz:", controllers(index).AutoRFPowerCount5)
                End If

                If controllers(index).AutoRFChannelCount5 > 0 Then
                    gridInfo.Rows.Add("", "Number of Radios with AutoRF for Channel 5Ghz:", controllers(index).AutoRFChannelCount5)
                End If

                If controllers(index).ManualChannelCount5 > 0 Then
                    gridInfo.Rows.Add("", "Number of Radios with Manual Channel Selection 5GHz:", controllers(index).ManualChannelCount5)
                End If

                If controllers(index).ManualPowerCount5 > 0 Then
                    gridInfo.Rows.Add("", "Number of Radios with Manual Power Selection 5GHz:", controllers(index).ManualPowerCount5)
                End If


        End Select

        If slot <> -1 Then gridInfo.Rows.Add("RRM Configuration: ")
        If slot <> -1 Then gridInfo.Rows(gridInfo.Rows.Count - 1).DefaultCellStyle.Font = New Font("Arial", 8, FontStyle.Bold)

        Select Case slot

            Case Is = 0

                ' Threshold, TPC and channel-selection values are always printed for the chosen
                ' band, even when zero or empty, unlike the conditional rows that follow.
                gridInfo.Rows.Add("", "TX Power Threshold 2.4 Band:", controllers(index).PowerThreshold80211b)
                gridInfo.Rows.Add("", "TPC Mode 2.4 Band:", controllers(index).PowerAssignamentMode80211b)
                gridInfo.Rows.Add("", "TPC Interval 2.4 Band:", controllers(index).PowerAssignamentInterval80211b)

                gridInfo.Rows.Add("", "Channel Selection Interval 2.4 Band:", controllers(index).ChannelSelectionInterval80211b)
                gridInfo.Rows.Add("", "Channel Selection Mode 2.4 Band:", controllers(index).ChannelSelectionMode80211b)

                ' The coverage rows appear together only when the threshold is positive. Likewise,
                ' min TX power is printed only alongside a non-zero max.
                If controllers(index).CoverageThreshold80211b > 0 Then
                    gridInfo.Rows.Add("", "Coverage Threshold 2.4 Band:", controllers(index).CoverageThreshold80211b)
                    gridInfo.Rows.Add("", "Coverage Threshold min Client 2.4 Band:", controllers(index).CoverageClients80211b)
                End If

                If (controllers(index).maxTXPower80211b <> 0) Then
                    gridInfo.Rows.Add("", "Max TX power 2.4 Band:", controllers(index).maxTXPower80211b)
                    gridInfo.Rows.Add("", "Min TX power 2.4 Band:", controllers(index).minTXPower80211b)
                End If

                gridInfo.Rows.Add("Data Rates 2.4 Band:")
                gridInfo.Rows(gridInfo.Rows.Count - 1).DefaultCellStyle.Font = New Font("Arial", 8, FontStyle.Bold)

                ' The twelve 2.4 GHz legacy rates are always listed in fixed order. They are
                ' followed by one row per entry in MCSRates11b, which adds nothing when that list
                ' is empty.
                gridInfo.Rows.Add("", "1 Mbps:", controllers(index).BRate1mbps)
                gridInfo.Rows.Add("", "2 Mbps:", controllers(index).BRate2mbps)
                gridInfo.Rows.Add("", "5 Mbps:", controllers(index).BRate5mbps)
                gridInfo.Rows.Add("", "6 Mbps:", controllers(index).BRate6mbps)
                gridInfo.Rows.Add("", "9 Mbps:", controllers(index).BRate9mbps)
                gridInfo.Rows.Add("", "11 Mbps:", controllers(index).BRate11mbps)
                gridInfo.Rows.Add("", "12 Mbps:", controllers(index).BRate12mbps)
                gridInfo.Rows.Add("", "18 Mbps:", controllers(index).BRate18mbps)
                gridInfo.Rows.Add("", "24 Mbps:", controllers(index).BRate24mbps)
                gridInfo.Rows.Add("", "36 Mbps:", controllers(index).BRate36Mbps)
                gridInfo.Rows.Add("", "48 Mbps:", controllers(index).BRate48mbps)
                gridInfo.Rows.Add("", "54 Mbps:", controllers(index).BRate54Mbps)

                For Each item As MCSrate In controllers(index).MCSRates11b
                    gridInfo.Rows.Add("", "MCS " & item.rate, item.state)
                Next


            Case Is = 1

                gridInfo.Rows.Add("", "TX Power Threshold 5 Band:", controllers(index).PowerThreshold80211a)
                gridInfo.Rows.Add("", "TPC Mode 5 Band:", controllers(index).PowerAssignamentMode80211a)
                gridInfo.Rows.Add("", "TPC Interval 5 Band:", controllers(index).PowerAssignamentInterval80211a)

                gridInfo.Rows.Add("", "Channel Selection Interval 5 Band:", controllers(index).ChannelSelectionInterval80211a)
                gridInfo.Rows.Add("", "Channel Selection Mode 5.0 Band:", controllers(index).ChannelSelectionMode80211a)

                If controllers(index).CoverageThreshold80211a > 0 Then

                    gridInfo.Rows.Add("", "Coverage Threshold 5.0 Band:", controllers(index).CoverageThreshold80211a)
                    gridInfo.Rows.Add("", "Coverage Threshold min Client 5.0 Band:", controllers(index).CoverageClients80211a)
                End If

                If (controllers(index).maxTXPower80211a <> 0) Then
                    gridInfo.Rows.Add("", "Max TX power 5.0 Band:", controllers(index).maxTXPower80211a)
                    gridInfo.Rows.Add("", "Min TX power 5.0 Band:", controllers(index).minTXPower80211a)
                End If

                ' The vbNewLine at the front of this header puts a line break inside the cell
                ' text, unlike the 2.4 GHz rate header.
                gridInfo.Rows.Add(vbNewLine & "Data Rates 5.0 Band:")
                gridInfo.Rows(gridInfo.Rows.Count - 1).DefaultCellStyle.Font = New Font("Arial", 8, FontStyle.Bold)

                ' Only the eight rates from 6 to 54 Mbps are listed for 5 GHz, followed by the
                ' MCSRates11a entries.
                gridInfo.Rows.Add("", "6 Mbps:", controllers(index).ARate6mbps)
                gridInfo.Rows.Add("", "9 Mbps:", controllers(index).ARate9mbps)
                gridInfo.Rows.Add("", "12 Mbps:", controllers(index).ARate12mbps)
                gridInfo.Rows.Add("", "18 Mbps:", controllers(index).ARate18mbps)
                gridInfo.Rows.Add("", "24 Mbps:", controllers(index).ARate24mbps)
                gridInfo.Rows.Add("", "36 Mbps:", controllers(index).ARate36Mbps)
                gridInfo.Rows.Add("", "48 Mbps:", controllers(index).ARate48mbps)
                gridInfo.Rows.Add("", "54 Mbps:", controllers(index).ARate54Mbps)

                For Each item As MCSrate In controllers(index).MCSRates11a
                    gridInfo.Rows.Add("", "MCS " & item.rate, item.state)
                Next

        End Select

        ' Display happens once, after every row for the chosen slot is in place.
        ShowInfoTab1(gridInfo)


    End Sub

   
End Class
