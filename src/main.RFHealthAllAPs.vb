' Builds the RF report views on the shared info grid. Each Show method clears the grid, adds blank
' columns, sets the label and headers, then adds one row per AP, group or channel read from the
' loaded configuration, and finally passes the grid to ShowInfoTab1. The colouring helpers always
' work on the last grid row, so they must be called right after the Rows.Add they style. Header
' and column counts in each view must match the number of values passed to Rows.Add.
Option Explicit On
Imports System.Drawing
Imports System.Text.RegularExpressions
Imports Microsoft.VisualBasic

Partial Public Class main
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Lists both radio slots of every AP on one controller, keeping only slots whose Band equals
    ''' band, with one row per matching slot that has a radio.
    ''' </summary>
    Public Sub ShowRFStatsAllAPs(wlcindex As Integer, band As Integer)
        Dim TempWLC As controller
        TempWLC = MDIMain.CurrentConfigSet.controllers(wlcindex)

        ClearInfoGrid()

        Dim i As Integer

        'need to add buffer cols
        For i = 1 To 19
            gridInfo.Columns.Add("colgridInfodata" & i, "")
        Next i

        If band = 0 Then
            lblInfo.Text = "RF Stats APs. Controller:" & controllers(wlcindex).Name & " - 2.4 GHz Band"
        Else
            lblInfo.Text = "RF Stats APs. Controller:" & controllers(wlcindex).Name & " - 5 GHz Band"
        End If

        gridInfo.ColumnHeadersVisible = True
        gridInfo.Columns(0).HeaderText = "AP  Name"
        gridInfo.Columns(1).HeaderText = "Radio MAC"
        gridInfo.Columns(2).HeaderText = "Slot"
        gridInfo.Columns(3).HeaderText = "Channel"
        gridInfo.Columns(4).HeaderText = "RF Health"
        gridInfo.Columns(5).HeaderText = "RF Index"
        gridInfo.Columns(6).HeaderText = "TX Power"
        gridInfo.Columns(7).HeaderText = "RX Neighbors"
        gridInfo.Columns(8).HeaderText = "TX Neighbors"
        gridInfo.Columns(9).HeaderText = "Highest RX Neighbor"
        gridInfo.Columns(10).HeaderText = "Highest RX Ne. On Channel"
        gridInfo.Columns(11).HeaderText = "Lowest RX Neighbor"
        gridInfo.Columns(12).HeaderText = "On Channel Neighbor Count"
        gridInfo.Columns(13).HeaderText = "CH Util%"
        gridInfo.Columns(14).HeaderText = "Channel Change Count"
        gridInfo.Columns(15).HeaderText = "Client Count"
        gridInfo.Columns(16).HeaderText = "Low SNR Clients"
        gridInfo.Columns(17).HeaderText = "High SNR Clients"
        gridInfo.Columns(18).HeaderText = "AP Model"

        ' i is reused from the column loop as the AP index taken from the controller's AP list; j
        ' picks slot 0 or 1.
        For Each i In controllers(wlcindex).APs
            For j As Integer = 0 To 1
                Dim TempChannel As String
                Dim TempPower As String
                If aps(i).slot(j).Band = band Then
                    ' Channel and power are turned into display text. A radio that is up but
                    ' reports channel 0 (or non-numeric text, since Val gives 0) shows "Down". A
                    ' trailing "*" marks an auto-assigned channel or power. A radio that is not up
                    ' shows "No Radio" when it has no radio type and "Disabled" otherwise.
                    If aps(i).slot(j).RadioUp Then
                        TempChannel = aps(i).slot(j).Channel
                        TempPower = aps(i).slot(j).Power
                        If Val(TempChannel) = 0 Then
                            TempChannel = "Down"
                            TempPower = "Down"
                        Else
                            If aps(i).slot(j).AutoRFChannel = True Then
                                TempChannel = TempChannel & "*"
                            End If
                            If aps(i).slot(j).AutoRFPower = True Then
                                TempPower = TempPower & "*"
                            End If
                        End If
                    Else
                        If aps(i).slot(j).RadioType = "" Then
                            TempChannel = "No Radio"
                            TempPower = "N/A"
                        Else
                            TempChannel = "Disabled"
                            TempPower = "Disabled"
                        End If
                    End If


                    ' "No Radio" slots are left out of the grid entirely, while "Down" and
                    ' "Disabled" slots still get a row.
                    If TempChannel <> "No Radio" Then

                        ' Fewer than 10 SNR level entries means the slot gets a short row of four
                        ' cells with the remaining columns left empty.
                        If aps(i).slot(j).SNRLevels.Count >= 10 Then
                            ' Boundary values are shown as "NA": HighestRX or HighestRXonChannel
                            ' equal to -128, LowestRX equal to 128, and an on-channel neighbour
                            ' count of 0. The value order here must follow header columns 0 to 18.
                            gridInfo.Rows.Add(aps(i).name, aps(i).radiomac, j, TempChannel, aps(i).slot(j).RFHealth.Health, aps(i).slot(j).rfindex, TempPower, aps(i).slot(j).nearMac.Count, aps(i).slot(j).seeme.Count,
                                              IIf(aps(i).slot(j).HighestRX = -128, "NA", CStr(aps(i).slot(j).HighestRX)), IIf(aps(i).slot(j).HighestRXonChannel = -128, "NA", CStr(aps(i).slot(j).HighestRXonChannel)), IIf(aps(i).slot(j).LowestRX = 128, "NA", CStr(aps(i).slot(j).LowestRX)),
                                              IIf(aps(i).slot(j).NeighOnChannelCount = 0, "NA", CStr(aps(i).slot(j).NeighOnChannelCount)), aps(i).slot(j).TotalUtilization, aps(i).slot(j).ChannelChangeCount,
                                              aps(i).slot(j).AttachedClients, aps(i).slot(j).LowSNRClientsCount, aps(i).slot(j).HighSNRClientsCount, aps(i).model)
                        Else
                            gridInfo.Rows.Add(aps(i).name, aps(i).radiomac, j, "Missing RF info")   'Possible scenario where RF stats were set to false in the running config, newly added APs, APs with firmware bugs.
                        End If

                    End If

                End If
            Next j
        Next

        ShowInfoTab1(gridInfo)

    End Sub

    ''' <summary>
    ''' Fills headers and tooltips for ten consecutive columns starting at startCol, so the caller
    ''' must already have created columns startCol to startCol+9. The order must match the order
    ''' RFHealth fields are passed to Rows.Add: NeighborChannelUtilzation, NeighborCoChannel,
    ''' SideChannel, RadioUtilization, NoiseSameChannel, NoiseSideChannel, InterferenceSameChannel,
    ''' InterferenceSideChannel, LowSNRClients, PDA.
    ''' </summary>
    Public Sub AddColumnsWithTooltips(startCol As Integer)
        gridInfo.Columns(startCol).HeaderText = "Neighbor " & vbCrLf & "Channel Capacity"
        gridInfo.Columns(startCol + 1).HeaderText = "Neighbor Overlap" & vbCrLf & "Avoidance"
        gridInfo.Columns(startCol + 2).HeaderText = "Neighbor Impact" & vbCrLf & "Side Channel"
        gridInfo.Columns(startCol + 3).HeaderText = "AP Channel " & vbCrLf & "Capacity"
        gridInfo.Columns(startCol + 4).HeaderText = "Noise " & vbCrLf & "Same Channel"
        gridInfo.Columns(startCol + 5).HeaderText = "Noise " & vbCrLf & "Side Channel"
        gridInfo.Columns(startCol + 6).HeaderText = "Interference " & vbCrLf & "Same Channel"
        gridInfo.Columns(startCol + 7).HeaderText = "Interference " & vbCrLf & "Side Channel"
        gridInfo.Columns(startCol + 8).HeaderText = "Low SNR " & vbCrLf & "Clients"
        gridInfo.Columns(startCol + 9).HeaderText = "Cleanair " & vbCrLf & " Devices"

        gridInfo.Columns(startCol).ToolTipText = "Channel capacity from other APs on same channel. 0 is no expected capacity, 100 is no utilization"
        gridInfo.Columns(startCol + 1).ToolTipText = "CoChannel interference from other APs. 0 is full impact, 100 no impact -good channel spacing"
        gridInfo.Columns(startCol + 2).ToolTipText = "Other APs operating on side channel impact to this AP. 0 is full impact, 100 perfect health"
        gridInfo.Columns(startCol + 3).ToolTipText = "Estimated Available channel capacity for this AP. 0 is none available, 100 is no utilization"
        gridInfo.Columns(startCol + 4).ToolTipText = "Noise affecting AP operating channel. 0 is full impact, 100 is perfect health"
        gridInfo.Columns(startCol + 5).ToolTipText = "Noise affecting side channel to the operating frequency. 0 is full impact, 100 is perfect health"
        gridInfo.Columns(startCol + 6).ToolTipText = "Interference (wifi) affecting AP operating channel. 0 is full impact, 100 is perfect health"
        gridInfo.Columns(startCol + 7).ToolTipText = "Interference (wifi) affecting side channel to the operating frequency. 0 is full impact, 100 is perfect health"
        gridInfo.Columns(startCol + 8).ToolTipText = "For APs with 5 clients or more, how good are the client SNR values. Low clients are 20SNR or lower. 0 is all bad clients, 100 is all clients have good SNR"
        gridInfo.Columns(startCol + 9).ToolTipText = "Cleanair Persistent device impact on channel. Function of Duty Cycle vs RSSI. 0 is bad health/full impact, 100 is no impact, good health"

    End Sub

    ''' <summary>
    ''' Shows one RF health row for each AP across the whole configuration. It reads the AP groups
    ''' of the config set first and then the AP groups of each entry in ngcontrollers, so the two
    ''' sources appear in that order.
    ''' </summary>
    Public Sub ShowRFHealthSiteSummaryAllAps(bandindex As Integer)

        ClearInfoGrid()

        'need to add buffer cols
        For i As Integer = 1 To 14
            gridInfo.Columns.Add("colgridInfodata" & i, "")
        Next i

        ' Layout is suspended while rows are added and colours applied, and resumed before the
        ' grid is shown.
        gridInfo.SuspendLayout()

        If bandindex = 0 Then
            lblInfo.Text = "RF Health All APs - 2.4 GHz Band"
        Else
            lblInfo.Text = "RF Health All APs - 5 GHz Band"
        End If

        gridInfo.ColumnHeadersVisible = True
        gridInfo.Columns(0).HeaderText = "Controller"
        gridInfo.Columns(1).HeaderText = "AP Group"
        gridInfo.Columns(2).HeaderText = "AP Name"
        gridInfo.Columns(3).HeaderText = "Health"
        AddColumnsWithTooltips(4)

        For Each l As APGroup In MDIMain.CurrentConfigSet.APGroups
            For Each i As APGroupAP In l.Aps
                ' bandindex is used directly as the slot index, and APs whose radio in that slot
                ' is not up are skipped. The same AP appears once for each group entry that lists
                ' its id.
                If MDIMain.CurrentConfigSet.aps(i.id).slot(bandindex).RadioUp Then
                    gridInfo.Rows.Add(MDIMain.CurrentConfigSet.aps(i.id).controller, l.Name, MDIMain.CurrentConfigSet.aps(i.id).name, MDIMain.CurrentConfigSet.aps(i.id).slot(bandindex).RFHealth.Health, MDIMain.CurrentConfigSet.aps(i.id).slot(bandindex).RFHealth.NeighborChannelUtilzation, MDIMain.CurrentConfigSet.aps(i.id).slot(bandindex).RFHealth.NeighborCoChannel, MDIMain.CurrentConfigSet.aps(i.id).slot(bandindex).RFHealth.SideChannel, MDIMain.CurrentConfigSet.aps(i.id).slot(bandindex).RFHealth.RadioUtilization, MDIMain.CurrentConfigSet.aps(i.id).slot(bandindex).RFHealth.NoiseSameChannel, MDIMain.CurrentConfigSet.aps(i.id).slot(bandindex).RFHealth.NoiseSideChannel, MDIMain.CurrentConfigSet.aps(i.id).slot(bandindex).RFHealth.InterferenceSameChannel, MDIMain.CurrentConfigSet.aps(i.id).slot(bandindex).RFHealth.InterferenceSideChannel, MDIMain.CurrentConfigSet.aps(i.id).slot(bandindex).RFHealth.LowSNRClients, MDIMain.CurrentConfigSet.aps(i.id).slot(bandindex).RFHealth.PDA)
                    ' Colours the Health cell (column 3) and the factor cells in columns 4 to 13
                    ' of the row just added.
                    RFHealthPutColor(MDIMain.CurrentConfigSet.aps(i.id).slot(bandindex).RFHealth.Health, 4, 13, 3)
                End If
            Next i
        Next

        For Each ngwlc As ngwc_mem_struct.ngcontroller In MDIMain.CurrentConfigSet.ngcontrollers
            For Each APGroup As APGroup In ngwlc.ApGroupsList
                For Each i As APGroupAP In APGroup.Aps
                    If MDIMain.CurrentConfigSet.aps(i.id).slot(bandindex).RadioUp Then
                        gridInfo.Rows.Add(MDIMain.CurrentConfigSet.aps(i.id).controller, APGroup.Name, MDIMain.CurrentConfigSet.aps(i.id).name, MDIMain.CurrentConfigSet.aps(i.id).slot(bandindex).RFHealth.Health, MDIMain.CurrentConfigSet.aps(i.id).slot(bandindex).RFHealth.NeighborChannelUtilzation, MDIMain.CurrentConfigSet.aps(i.id).slot(bandindex).RFHealth.NeighborCoChannel, MDIMain.CurrentConfigSet.aps(i.id).slot(bandindex).RFHealth.SideChannel, MDIMain.CurrentConfigSet.aps(i.id).slot(bandindex).RFHealth.RadioUtilization, MDIMain.CurrentConfigSet.aps(i.id).slot(bandindex).RFHealth.NoiseSameChannel, MDIMain.CurrentConfigSet.aps(i.id).slot(bandindex).RFHealth.NoiseSideChannel, MDIMain.CurrentConfigSet.aps(i.id).slot(bandindex).RFHealth.InterferenceSameChannel, MDIMain.CurrentConfigSet.aps(i.id).slot(bandindex).RFHealth.InterferenceSideChannel, MDIMain.CurrentConfigSet.aps(i.id).slot(bandindex).RFHealth.LowSNRClients, MDIMain.CurrentConfigSet.aps(i.id).slot(bandindex).RFHealth.PDA)
                        RFHealthPutColor(MDIMain.CurrentConfigSet.aps(i.id).slot(bandindex).RFHealth.Health, 4, 13, 3)
                    End If
                Next i
            Next
        Next

        gridInfo.ResumeLayout()
        ShowInfoTab1(gridInfo)

    End Sub

    ''' <summary>
    ''' Sets the text and colour of column healthrow in the last row from the count of low, medium
    ''' and high APs. Low wins when low APs are more than 30% of the total. High applies when low
    ''' plus medium is below high. Otherwise the result is Medium. Examples: 4/3/3 gives 0.4, so
    ''' Low. 1/2/7 gives 3 &lt; 7, so High. 2/4/4 gives 0.2 and 6 is not below 4, so Medium.
    ''' </summary>
    Public Sub RFHealthPutColorSummary(APlowcount As Integer, APMediumCount As Integer, APHighCount As Integer, healthrow As Integer)
        Dim TotalAPs As Integer
        'Put color here.

        TotalAPs = APlowcount + APMediumCount + APHighCount
        ' With all counts zero, / yields NaN (0/0 as Double), the comparison is False, and the
        ' TotalAPs = 0 test then selects High.
        If APlowcount / TotalAPs > 0.3 Then
            gridInfo.Rows(gridInfo.Rows.Count - 1).Cells(healthrow).Style.BackColor = Color.Red
            gridInfo.Rows(gridInfo.Rows.Count - 1).Cells(healthrow).Value = "Low"
        ElseIf APlowcount + APMediumCount < APHighCount Or TotalAPs = 0 Then   ' Last case scenario with no APs or Group with all neighbor APs summed up. Group has no APs itself.
            gridInfo.Rows(gridInfo.Rows.Count - 1).Cells(healthrow).Style.BackColor = Color.LightGreen
            gridInfo.Rows(gridInfo.Rows.Count - 1).Cells(healthrow).Value = "High"
        Else
            gridInfo.Rows(gridInfo.Rows.Count - 1).Cells(healthrow).Style.BackColor = Color.Yellow
            gridInfo.Rows(gridInfo.Rows.Count - 1).Cells(healthrow).Value = "Medium"
        End If

    End Sub

    ''' <summary>
    ''' Despite their names, StartRow, FinishRow and HealthRow are column indexes into the last grid
    ''' row. The Health cell is red below 40, light green above 65 and yellow from 40 to 65. Factor
    ''' cells are only marked red or yellow, never green.
    ''' </summary>
    Public Sub RFHealthPutColor(Health As Integer, StartRow As Integer, FinishRow As Integer, HealthRow As Integer)
        Dim j As Integer

        Select Case Health
            ' For a red health, every factor cell whose value is below 40 is also marked red,
            ' pointing to what pulled the score down.
            Case Is < 40
                gridInfo.Rows(gridInfo.RowCount - 1).Cells(HealthRow).Style.BackColor = Color.Red
                For j = StartRow To FinishRow
                    If gridInfo.Rows(gridInfo.RowCount - 1).Cells(j).Value < 40 Then
                        gridInfo.Rows(gridInfo.RowCount - 1).Cells(j).Style.BackColor = Color.Red
                    End If
                Next j
            Case Is > 65
                gridInfo.Rows(gridInfo.RowCount - 1).Cells(HealthRow).Style.BackColor = Color.LightGreen
            Case Else
                gridInfo.Rows(gridInfo.RowCount - 1).Cells(HealthRow).Style.BackColor = Color.Yellow
                ' For a yellow health, only factor cells strictly between 40 and 66 are marked
                ' yellow. A factor of 40 or below gets no colour in this loop.
                For j = StartRow To FinishRow
                    If gridInfo.Rows(gridInfo.RowCount - 1).Cells(j).Value > 40 And gridInfo.Rows(gridInfo.RowCount - 1).Cells(j).Value < 66 Then
                        gridInfo.Rows(gridInfo.RowCount - 1).Cells(j).Style.BackColor = Color.Yellow
                    End If
                Next j
        End Select

        ' A factor cell equal to the overall Health, unless that value is 100, is coloured again:
        ' red below 40, yellow from 41 to 66. With Health 50 and factors 30, 50 and 100, only the
        ' 50 cell turns yellow and the 30 cell stays uncoloured. A value of exactly 40 matches
        ' neither case.
        For j = StartRow To FinishRow
            If gridInfo.Rows(gridInfo.RowCount - 1).Cells(j).Value = Health And gridInfo.Rows(gridInfo.RowCount - 1).Cells(j).Value <> 100 Then
                Select Case gridInfo.Rows(gridInfo.RowCount - 1).Cells(j).Value
                    Case Is < 40
                        gridInfo.Rows(gridInfo.RowCount - 1).Cells(j).Style.BackColor = Color.Red
                    Case 41 To 66
                        gridInfo.Rows(gridInfo.RowCount - 1).Cells(j).Style.BackColor = Color.Yellow
                End Select
            End If
        Next j
    End Sub

    ''' <summary>
    ''' Shows every AP of one controller in slotindex with health plus the ten factors, without
    ''' checking whether the radio is up.
    ''' </summary>
    Public Sub ShowRFHealthAllAps(wlcindex As Integer, slotindex As Integer)

        Dim TempWLC As controller = MDIMain.CurrentConfigSet.controllers(wlcindex)
        Dim i As Integer

        ClearInfoGrid()

        'need to add buffer cols
        For i = 1 To 12
            gridInfo.Columns.Add("colgridInfodata" & i, "")
        Next i

        gridInfo.SuspendLayout()

        If slotindex = 0 Then
            lblInfo.Text = "RF Health All APs - 2.4 GHz Band"
        Else
            lblInfo.Text = "RF Health All APs - 5 GHz Band"
        End If

        gridInfo.ColumnHeadersVisible = True
        gridInfo.Columns(0).HeaderText = "AP Name"
        gridInfo.Columns(1).HeaderText = "Health"
        AddColumnsWithTooltips(2)

        For Each i In TempWLC.APs
            gridInfo.Rows.Add(aps(i).name, aps(i).slot(slotindex).RFHealth.Health, aps(i).slot(slotindex).RFHealth.NeighborChannelUtilzation, aps(i).slot(slotindex).RFHealth.NeighborCoChannel, aps(i).slot(slotindex).RFHealth.SideChannel, aps(i).slot(slotindex).RFHealth.RadioUtilization, aps(i).slot(slotindex).RFHealth.NoiseSameChannel, aps(i).slot(slotindex).RFHealth.NoiseSideChannel, aps(i).slot(slotindex).RFHealth.InterferenceSameChannel, aps(i).slot(slotindex).RFHealth.InterferenceSideChannel, aps(i).slot(slotindex).RFHealth.LowSNRClients, aps(i).slot(slotindex).RFHealth.PDA)
            ' Health is in column 1 and factors in 2 to 11, matching the order of the row just
            ' added.
            RFHealthPutColor(aps(i).slot(slotindex).RFHealth.Health, 2, 11, 1)
        Next

        gridInfo.ResumeLayout()
        ShowInfoTab1(gridInfo)

    End Sub

    ''' <summary>
    ''' Summarises each flex group of a controller in one band, showing the low, medium and high AP
    ''' counts and the average health.
    ''' </summary>
    Public Sub ShowRFHealthFlexGroups(wlcindex As Integer, slotindex As Integer)

        Dim TempWLC As controller = MDIMain.CurrentConfigSet.controllers(wlcindex)
        Dim i As Integer

        ClearInfoGrid()

        'need to add buffer cols
        For i = 1 To 6
            gridInfo.Columns.Add("colgridInfodata" & i, "")
        Next i

        If slotindex = 0 Then
            lblInfo.Text = "RF Health Flex Groups - 2.4 GHz Band"
        Else
            lblInfo.Text = "RF Health Flex Groups - 5 GHz Band"
        End If

        gridInfo.ColumnHeadersVisible = True
        gridInfo.Columns(0).HeaderText = "Group  Name"
        gridInfo.Columns(1).HeaderText = "Health " & vbCrLf & "Summary"
        gridInfo.Columns(2).HeaderText = "APs Low " & vbCrLf & "Health"
        gridInfo.Columns(3).HeaderText = "APs Medium " & vbCrLf & "Health"
        gridInfo.Columns(4).HeaderText = "APs High " & vbCrLf & "Health"
        gridInfo.Columns(5).HeaderText = "Health " & vbCrLf & "Average"

        ' Groups with no joined APs are skipped. Column 1 is added empty and then filled with Low,
        ' Medium or High text and colour by RFHealthPutColorSummary.
        For Each flex As FlexGroup In TempWLC.FlexGroups
            If flex.JoinedAPs > 0 Then
                gridInfo.Rows.Add(flex.name, "", flex.band(slotindex).APLowCount, flex.band(slotindex).APMediumCount, flex.band(slotindex).APHighCount, flex.band(slotindex).HealthOveralAverage)
                RFHealthPutColorSummary(flex.band(slotindex).APLowCount, flex.band(slotindex).APMediumCount, flex.band(slotindex).APHighCount, 1)
            End If
        Next

        ShowInfoTab1(gridInfo)

    End Sub


    ''' <summary>
    ''' Lists channel statistics per AP group of one controller: one row for each channel entry in
    ''' the group's band statistics.
    ''' </summary>
    Public Sub ShowRFStatsChannelViewAPGroup(wlcindex As Integer, apgroupindex As Integer, band As Integer)


        Dim TempWLC As controller = MDIMain.CurrentConfigSet.controllers(wlcindex)
        Dim i As Integer

        ClearInfoGrid()

        'need to add buffer cols
        For i = 1 To 8
            gridInfo.Columns.Add("colgridInfodata" & i, "")
        Next i

        If band = 0 Then
            lblInfo.Text = "RF Stats Channel View AP Groups - 2.4 GHz Band"
        Else
            lblInfo.Text = "RF Stats Channel View AP Groups - 5 GHz Band"
        End If


        gridInfo.ColumnHeadersVisible = True
        gridInfo.Columns(0).HeaderText = "Group  Name"
        gridInfo.Columns(1).HeaderText = "Channel"
        gridInfo.Columns(2).HeaderText = "APs on Channel"
        gridInfo.Columns(3).HeaderText = "Average AP Power"
        gridInfo.Columns(4).HeaderText = "Average Client Count"
        gridInfo.Columns(5).HeaderText = "Average Channel Utilization"
        gridInfo.Columns(6).HeaderText = "Average Neighbour Count"
        gridInfo.Columns(7).HeaderText = "Total Clients in Channel"


        For Each x As APGroup In TempWLC.ApGroupsList
            ' Groups without APs are skipped. ChannelStats is enumerated as key/value pairs, and
            ' each row is built from the pair's Value.
            If x.Aps.Count > 0 Then
                For Each m In x.band(band).ChannelStats
                    gridInfo.Rows.Add(x.Name, m.Value.Channel, m.Value.TotalAPs, m.Value.AveragePower, m.Value.AverageClientCount, m.Value.AverageUtilization, m.Value.AverageNeighCount, m.Value.TotalClients)
                Next

            End If
        Next

        ShowInfoTab1(gridInfo)

    End Sub

End Class
