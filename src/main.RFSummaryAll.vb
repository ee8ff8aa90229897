' Builds an RF summary across all controllers in the info grid, for the 2.4 band, the 5 band or
' both. ShowControllerRFAll clears the grid, adds three columns and then appends sections in a
' fixed order: associated clients and power levels, channels, client RSSI and SNR, AP roles,
' disabled APs and radios, and RRM configuration mode. Per-controller counts are summed over
' controllers(1) to controllers(Count), while the RSSI, SNR and RRM figures come from the form's
' own band(0) and band(1) totals. The filled grid is then passed to ShowInfoTab1.
Option Explicit On
Imports WeifenLuo
Imports System.Resources
Imports Microsoft
Imports Microsoft.VisualBasic
Imports Smrf.NodeXL.Visualization.Wpf
Imports Smrf.NodeXL.Layouts
Imports Smrf.NodeXL.Algorithms
Imports Smrf.SocialNetworkLib

Partial Public Class main
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' slot picks the bands: 0 gives 2.4 only, 1 gives 5 only and -1 gives both. Any other value
    ''' leaves graph0 and graph1 at their default False, so only the AP role, disabled AP and RRM
    ''' heading rows are added.
    ''' </summary>
    Public Sub ShowControllerRFAll(ByVal slot As Integer)
        ClearInfoGrid()

        Dim i As Integer
        ' total holds the numerator and total1 the denominator of each percentage row; both are
        ' set back to zero after every level or channel so the next one starts clean.
        Dim total As Integer
        Dim total1 As Integer
        ' isvalid1 records whether a section wrote at least one data row, which decides whether
        ' "No Enabled Radios" is added in its place.
        Dim isvalid1 As Boolean
        Dim graph0 As Boolean
        Dim graph1 As Boolean
        Dim nm As Integer

        Select Case slot
            Case 0
                graph0 = True
                graph1 = False
            Case 1
                graph0 = False
                graph1 = True
            Case -1

                graph0 = True
                graph1 = True
        End Select


        ' The first column holds section headings, the second the row label and the third the
        ' count with its percentage; none of the columns has a header text.
        gridInfo.Columns.Add("colgridInfodata", "")
        gridInfo.Columns.Add("colgridInfodata2", "")
        gridInfo.Columns.Add("colgridInfodata3", "")

        lblInfo.Text = "RF Summary for all controllers "

        If graph0 Then
            'clients Associated
            total = 0
            ' The controller index runs from 1 to Count, so the collection is read one-based.
            For i = 1 To controllers.Count
                total = total + controllers(i).band(0).TotalAssociatedClients
            Next
            gridInfo.Rows.Add("Clients Associated 2.4 Band: ", total)
            total = 0
            ' Rows.Count - 1 is the row just added, so each heading is made bold right after it is
            ' inserted.
            gridInfo.Rows(gridInfo.Rows.Count - 1).DefaultCellStyle.Font = New Drawing.Font("Arial", 8, FontStyle.Bold)
            'clients associated
            'Choose graph then table
            'Power Level distribution by AP count
            gridInfo.Rows.Add("Power Level Distribution 2.4 Band: ")
            gridInfo.Rows(gridInfo.Rows.Count - 1).DefaultCellStyle.Font = New Drawing.Font("Arial", 8, FontStyle.Bold)

            isvalid1 = False
            ' For each power level 1 to 8, total counts radios at that level over all controllers.
            ' total1 counts enabled radios as AutoRF plus manual minus disabled minus down, which
            ' gives the same value for every level. Example: two controllers with 10 AutoRF, 2
            ' manual, 1 disabled and 1 down each give total1 = 20, and 5 radios at level 3 give
            ' 25.00%.
            For nm = 1 To 8


                For i = 1 To controllers.Count
                    total = total + controllers(i).PowerCount(0, nm)
                    total1 = total1 + (controllers(i).AutoRFPowerCount2 + controllers(i).ManualPowerCount2 - controllers(i).RadioDisabledCount2 - controllers(i).RadioDownCount2)
                Next
                ' The row is written only when both sums are positive, so the division never sees
                ' a zero denominator.
                If total > 0 And total1 > 0 Then
                ' Format "###.00" gives 25 as "25.00" but 0.5 as ".50", because # does not force a
                ' leading zero.
                gridInfo.Rows.Add("", "Number of 2.4 Band Enabled Radios with Power Level " & nm & ":", total & vbTab & " (" & Format((total * 100) / total1, "###.00") & "%)")
                    isvalid1 = True
                End If
                total = 0
                total1 = 0
            Next
            ' With no positive level in the section, one placeholder row takes the place of the
            ' distribution.
            If Not isvalid1 Then
                gridInfo.Rows.Add("", "No Enabled Radios")
            End If
            ' Resetting here matters because the 5-band section below does not clear isvalid1
            ' before it starts.
            isvalid1 = False

        End If


        If graph1 Then
            'clients Associated
            total = 0
            For i = 1 To controllers.Count
                total = total + controllers(i).band(1).TotalAssociatedClients
            Next


            gridInfo.Rows.Add("Clients Associated 5  Band: ", total)
            total = 0
            gridInfo.Rows(gridInfo.Rows.Count - 1).DefaultCellStyle.Font = New Drawing.Font("Arial", 8, FontStyle.Bold)
            gridInfo.Rows.Add("Power Level Distribution 5 Band: ")
            gridInfo.Rows(gridInfo.Rows.Count - 1).DefaultCellStyle.Font = New Drawing.Font("Arial", 8, FontStyle.Bold)

            ' Same method as the 2.4 loop, using PowerCount(1, nm) and the 5-band counters.
            For nm = 1 To 8


                For i = 1 To controllers.Count


                    total = total + controllers(i).PowerCount(1, nm)
                    total1 = total1 + (controllers(i).AutoRFPowerCount5 + controllers(i).ManualPowerCount5 - controllers(i).RadioDisabledCount5 - controllers(i).RadioDownCount5)

                Next
                If total > 0 And total1 > 0 Then
                gridInfo.Rows.Add("", "Number of 5.0 Band Enabled Radios with Power Level " & nm & ":", total & vbTab & " (" & Format((total * 100) / total1, "###.00") & "%)")
                    isvalid1 = True
                End If
                total = 0
                total1 = 0
            Next
            If Not isvalid1 Then
                gridInfo.Rows.Add("", "No Enabled Radios")
            End If
            isvalid1 = False

        End If
        'channel distribution
        If graph0 Then

            gridInfo.Rows.Add("Channel Distribution 2.4 Band: ")
            gridInfo.Rows(gridInfo.Rows.Count - 1).DefaultCellStyle.Font = New Drawing.Font("Arial", 8, FontStyle.Bold)
            ' ChannelB is read at indexes 1 to 14, and the label prints nm itself as the channel.
            ' Unlike the power rows, the denominator subtracts disabled radios but not down ones.
            For nm = 1 To 14


                For i = 1 To controllers.Count
                    total = total + controllers(i).ChannelB(nm)
                    total1 = total1 + (controllers(i).AutoRFChannelCount2 + controllers(i).ManualChannelCount2 - controllers(i).RadioDisabledCount2)
                Next
                If total > 0 And total1 > 0 Then
                gridInfo.Rows.Add("", "Number of Radios on channel " & nm & ":", total & vbTab & " (" & Format((total * 100) / total1, "###.00") & "%)")
                    isvalid1 = True
                End If
                total = 0
                total1 = 0
            Next
            If Not isvalid1 Then
                gridInfo.Rows.Add("", "No Enabled Radios")
            End If
            isvalid1 = False

        End If
        If graph1 Then
            gridInfo.Rows.Add("Channel Distribution 5.0 Band: ")
            gridInfo.Rows(gridInfo.Rows.Count - 1).DefaultCellStyle.Font = New Drawing.Font("Arial", 8, FontStyle.Bold)
            ' ChannelA has 29 slots, and the label prints ChannelToIndex(nm) instead of the slot
            ' number nm.
            For nm = 1 To 29


                For i = 1 To controllers.Count
                    total = total + controllers(i).ChannelA(nm)
                    total1 = total1 + (controllers(i).AutoRFChannelCount5 + controllers(i).ManualChannelCount5 - controllers(i).RadioDisabledCount5)
                Next
                If total > 0 And total1 > 0 Then
                gridInfo.Rows.Add("", "Number of Radios on channel " & ChannelToIndex(nm) & ": ", total & vbTab & " (" & Format((total * 100) / total1, "###.00") & "%)")
                    isvalid1 = True
                End If
                total = 0
                total1 = 0
            Next
            If Not isvalid1 Then
                gridInfo.Rows.Add("", "No Enabled Radios")
            End If
            isvalid1 = False


        End If

        ' RSSI figures come from the form-level band totals, not from a sum over controllers, and
        ' are split into seven levels named by fromRSSILevel. In the client sections the 5 band
        ' comes before the 2.4 band, the reverse of the sections above.
        If graph1 Then
            'client RSSI
            gridInfo.Rows.Add("Client RSSI Distribution 5.0 Band: ")
            gridInfo.Rows(gridInfo.Rows.Count - 1).DefaultCellStyle.Font = New Drawing.Font("Arial", 8, FontStyle.Bold)

            For nm = 1 To 7
                ' Only levels with clients get a row; the percentage is measured against
                ' band(1).TotalRSSIClients.
                If band(1).ClientSignalStregthTotal(nm) > 0 Then
                    gridInfo.Rows.Add("", "Number of Clients with RSSI " & fromRSSILevel(nm) & ": ", band(1).ClientSignalStregthTotal(nm) & vbTab & " (" & Format((band(1).ClientSignalStregthTotal(nm) * 100) / band(1).TotalRSSIClients, "###.00") & "%)")

                End If
            Next
        End If
        If graph0 Then
            'client RSSI
            gridInfo.Rows.Add("Client RSSI Distribution 2.4 Band: ")
            gridInfo.Rows(gridInfo.Rows.Count - 1).DefaultCellStyle.Font = New Drawing.Font("Arial", 8, FontStyle.Bold)

            For nm = 1 To 7
                ' Same as the 5-band RSSI loop, but reading band(0).
                If band(0).ClientSignalStregthTotal(nm) > 0 Then
                    gridInfo.Rows.Add("", "Number of Clients with RSSI " & fromRSSILevel(nm) & ": ", band(0).ClientSignalStregthTotal(nm) & vbTab & " (" & Format((band(0).ClientSignalStregthTotal(nm) * 100) / band(0).TotalRSSIClients, "###.00") & "%)")

                End If
            Next
        End If

        If graph1 Then
            'client SNR
            gridInfo.Rows.Add("Client SNR Distribution 5.0 Band: ")
            gridInfo.Rows(gridInfo.Rows.Count - 1).DefaultCellStyle.Font = New Drawing.Font("Arial", 8, FontStyle.Bold)

            ' Ten SNR levels, named by fromSNRLevel, each shown as a share of TotalSNRClients for
            ' the same band.
            For nm = 1 To 10
                If band(1).ClientSNRTotal(nm) > 0 Then
                    gridInfo.Rows.Add("", "Number of Clients with SNR " & fromSNRLevel(nm) & ": ", band(1).ClientSNRTotal(nm) & vbTab & " (" & Format((band(1).ClientSNRTotal(nm) * 100) / band(1).TotalSNRClients, "###.00") & "%)")

                End If
            Next
        End If
        If graph0 Then
            'client SNR
            gridInfo.Rows.Add("Client SNR Distribution 2.4 Band: ")
            gridInfo.Rows(gridInfo.Rows.Count - 1).DefaultCellStyle.Font = New Drawing.Font("Arial", 8, FontStyle.Bold)

            For nm = 1 To 10
                ' Same as the 5-band SNR loop, but reading band(0).
                If band(0).ClientSNRTotal(nm) > 0 Then
                    gridInfo.Rows.Add("", "Number of Clients with SNR " & fromSNRLevel(nm) & ": ", band(0).ClientSNRTotal(nm) & vbTab & " (" & Format((band(0).ClientSNRTotal(nm) * 100) / band(0).TotalSNRClients, "###.00") & "%)")

                End If
            Next
        End If

        'AP Roles
        gridInfo.Rows.Add("AP Role Distribution: ")
        ' The AP role section is added whatever the slot, because roles are counted per AP, not
        ' per band.
        gridInfo.Rows(gridInfo.Rows.Count - 1).DefaultCellStyle.Font = New Drawing.Font("Arial", 8, FontStyle.Bold)
        ' Each role count is summed over all controllers and shown as a share of stats.TotalAPs;
        ' roles with no APs get no row. total is already zero here, because every earlier section
        ' ends by resetting it.
        For i = 1 To controllers.Count
            total = total + controllers(i).LocalCount
        Next
        If total > 0 Then gridInfo.Rows.Add("", "Number of APs in Local Mode:", total & vbTab & " (" & Format((total * 100) / stats.TotalAPs, "###.00") & "%)")
        total = 0
        For i = 1 To controllers.Count
            total = total + controllers(i).Reapcount
        Next
        If total > 0 Then gridInfo.Rows.Add("", "Number of APs in Reap Mode:", total & vbTab & " (" & Format((total * 100) / stats.TotalAPs, "###.00") & "%)")
        total = 0
        For i = 1 To controllers.Count
            total = total + controllers(i).HReapcount
        Next
        If total > 0 Then gridInfo.Rows.Add("", "Number of APs in Flex Mode:", total & vbTab & " (" & Format((total * 100) / stats.TotalAPs, "###.00") & "%)")
        total = 0
        For i = 1 To controllers.Count
            total = total + controllers(i).SnifferCount
        Next
        If total > 0 Then gridInfo.Rows.Add("", "Number of APs in Sniffer Mode:", total & vbTab & " (" & Format((total * 100) / stats.TotalAPs, "###.00") & "%)")
        total = 0
        For i = 1 To controllers.Count
            total = total + controllers(i).BridgeCount
        Next
        If total > 0 Then gridInfo.Rows.Add("", "Number of APs in Bridge Mode:", total & vbTab & " (" & Format((total * 100) / stats.TotalAPs, "###.00") & "%)")
        total = 0
        For i = 1 To controllers.Count
            total = total + controllers(i).MonitorCount
        Next
        If total > 0 Then gridInfo.Rows.Add("", "Number of APs in Monitor Mode:", total & vbTab & " (" & Format((total * 100) / stats.TotalAPs, "###.00") & "%)")
        total = 0
        For i = 1 To controllers.Count
            total = total + controllers(i).RogueDetectCount
        Next
        If total > 0 Then gridInfo.Rows.Add("", "Number of APs in Rogue Detection Mode:", total & vbTab & " (" & Format((total * 100) / stats.TotalAPs, "###.00") & "%)")

        'AP Disabled Radios

        total = 0
        ' Disabled APs are shown as a plain count with no percentage.
        For i = 1 To controllers.Count
            total = total + controllers(i).APDisabledCount
        Next
        If total > 0 Then gridInfo.Rows.Add("", "Number of Disabled APs:", total)

        total = 0
        ' Disabled radios are reported only for the bands chosen by slot, again as plain counts.
        If graph0 Then
            For i = 1 To controllers.Count
                total = total + controllers(i).RadioDisabledCount2
            Next
            If total > 0 Then gridInfo.Rows.Add("", "Number of Disabled Radios 2.4 GHz:", total)
        End If
        If graph1 Then
            total = 0
            For i = 1 To controllers.Count
                total = total + controllers(i).RadioDisabledCount5
            Next

            If total > 0 Then gridInfo.Rows.Add("", "Number of Disabled Radios 5.0 GHz:", total)
        End If
        ' The RRM heading is always added, so with an unrecognised slot it appears with no rows
        ' under it.
        gridInfo.Rows.Add("RRM Configuration Mode: ")
        gridInfo.Rows(gridInfo.Rows.Count - 1).DefaultCellStyle.Font = New Drawing.Font("Arial", 8, FontStyle.Bold)

        'Radio RRM settings
        If graph1 Then
            ' Each RRM share is measured against AutoRF plus manual of the same kind for that
            ' band. Example: 30 AutoRF and 10 manual power radios give 75.00% and 25.00%. Each row
            ' needs its own count to be above zero, which also keeps the denominator from being
            ' zero.
            If band(1).TotalAutoRFPowerCount > 0 Then
                gridInfo.Rows.Add("", "Number of Radios With AutoRF for Power 5GHz:", band(1).TotalAutoRFPowerCount & vbTab & " (" & Format((band(1).TotalAutoRFPowerCount * 100) / (band(1).TotalAutoRFPowerCount + band(1).TotalManualPowerCount), "###.00") & "%)")
            End If
            If band(1).TotalManualPowerCount > 0 Then
                gridInfo.Rows.Add("", "Number of Radios with Manual Power Selection 5GHz:", band(1).TotalManualPowerCount & vbTab & " (" & Format((band(1).TotalManualPowerCount * 100) / (band(1).TotalAutoRFPowerCount + band(1).TotalManualPowerCount), "###.00") & "%)")
            End If


            ' Channel assignment mode uses its own AutoRF plus manual channel total, kept apart
            ' from the power totals.
            If band(1).TotalAutoRFChannelCount > 0 Then
                gridInfo.Rows.Add("", "Number of Radios with AutoRF for Channel 5GHz:", band(1).TotalAutoRFChannelCount & vbTab & " (" & Format((band(1).TotalAutoRFChannelCount * 100) / (band(1).TotalManualChannelCount + band(1).TotalAutoRFChannelCount), "###.00") & "%)")
            End If
            If band(1).TotalManualChannelCount > 0 Then
                gridInfo.Rows.Add("", "Number of Radios with Manual Channel Selection 5GHz:", band(1).TotalManualChannelCount & vbTab & " (" & Format((band(1).TotalManualChannelCount * 100) / (band(1).TotalManualChannelCount + band(1).TotalAutoRFChannelCount), "###.00") & "%)")
            End If
        End If
        ' The 2.4 band block mirrors the 5 band block, using band(0).
        If graph0 Then
            If band(0).TotalAutoRFPowerCount > 0 Then
                gridInfo.Rows.Add("", "Number of Radios With AutoRF for Power 2.4GHz:", band(0).TotalAutoRFPowerCount & vbTab & " (" & Format((band(0).TotalAutoRFPowerCount * 100) / (band(0).TotalAutoRFPowerCount + band(0).TotalManualPowerCount), "###.00") & "%)")
            End If
            If band(0).TotalManualPowerCount > 0 Then
                gridInfo.Rows.Add("", "Number of Radios with Manual Power Selection 2.4GHz:", band(0).TotalManualPowerCount & vbTab & " (" & Format((band(0).TotalManualPowerCount * 100) / (band(0).TotalManualPowerCount + band(0).TotalAutoRFPowerCount), "###.00") & "%)")
            End If


            If band(0).TotalAutoRFChannelCount > 0 Then
                gridInfo.Rows.Add("", "Number of Radios with AutoRF for Channel 2.4GHz:", band(0).TotalAutoRFChannelCount & vbTab & " (" & Format((band(0).TotalAutoRFChannelCount * 100) / (band(0).TotalAutoRFChannelCount + band(0).TotalManualChannelCount), "###.00") & "%)")
            End If
            If band(0).TotalManualChannelCount > 0 Then
                gridInfo.Rows.Add("", "Number of Radios with Manual Channel Selection 2.4GHz:", band(0).TotalManualChannelCount & vbTab & " (" & Format((band(0).TotalManualChannelCount * 100) / (band(0).TotalAutoRFChannelCount + band(0).TotalManualChannelCount), "###.00") & "%)")
            End If
        End If
        ' Called only after every row has been added, so ShowInfoTab1 receives the finished grid.
        ShowInfoTab1(gridInfo)
    End Sub

End Class
