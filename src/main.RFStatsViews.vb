' Builds information-grid views of RF statistics for one controller and one band: per channel, per
' flex group, per AP group and per AP radio. Each public Sub follows the same order. It resolves
' the controller from MDIMain.CurrentConfigSet by index, calls ClearInfoGrid, adds a fixed number
' of blank columns, sets the label and headers, adds the rows and then passes the grid to
' ShowInfoTab1. Group and channel views read totals already held in each band entry. Detail and
' neighbour views walk each member AP's slots 0 and 1 in the aps collection and keep only the slot
' whose Band equals the one requested. Option Strict Off lets Double averages go into Integer
' variables and slot values go into String variables through implicit conversion.
Option Strict Off
Option Explicit On
Imports System.Collections.Generic
Imports System.Text.RegularExpressions
Imports System.Windows
Imports Microsoft.Win32
Partial Public Class main
    Inherits System.Windows.Forms.Form

#Region "Information Module controls"
#End Region

#Region "SH RF Stats"
    ''' <summary>
    ''' Lists one row per ChannelStats entry for the given band, repeated for every flex group of
    ''' the controller that has at least one AP.
    ''' </summary>
    Public Sub ShowRFStatsChannelViewFlexGroup(ByVal wlcindex As Integer, ByVal flexgroupindex As Integer, ByVal band As Integer)
        Dim b As Integer
        Dim WLC As controller

        WLC = CType(MDIMain.CurrentConfigSet.controllers(wlcindex), controller)
        ClearInfoGrid()

        ' Headers below are set by index from 0, so the number of columns added here must match
        ' both the header count and the length of each row array (eight).
        For b = 1 To 8
            gridInfo.Columns.Add("colgridInfodata" & b, "")

        Next

        ' Only 0 selects the 2.4 GHz label; any other band value is labelled 5 GHz, while the same
        ' value is also used to index flx.band.
        If band = 0 Then
            Me.lblInfo.Text = "RF Stats Channel View Flex Groups - 2.4 GHz Band"
        Else
            Me.lblInfo.Text = "RF Stats Channel View Flex Groups - 5 GHz Band"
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
        For Each flx As FlexGroup In WLC.FlexGroups
            ' Groups with an empty APs collection are skipped, so they produce no rows even if
            ' their band entry holds channel statistics.
            If flx.APs.Count > 0 Then
                For Each chan As KeyValuePair(Of Integer, ChannelStats) In flx.band(band).ChannelStats
                    ' Values are placed in header order, from the group name through total
                    ' clients, and each channel becomes its own row under the group's name.
                    gridInfo.Rows.Add(New Object() {flx.name, chan.Value.Channel, chan.Value.TotalAPs, chan.Value.AveragePower, chan.Value.AverageClientCount, chan.Value.AverageUtilization, chan.Value.AverageNeighCount, chan.Value.TotalClients})
                Next
            End If

        Next
        ' The grid is handed to ShowInfoTab1 only after every row has been added.
        ShowInfoTab1(gridInfo)

    End Sub

    ''' <summary>
    ''' Shows the channel statistics of a single controller for one band, with the controller name
    ''' repeated on each row.
    ''' </summary>
    Public Sub ShowRFStatsChannelViewController(ByVal wlcindex As Integer, ByVal band As Integer)
        Dim b As Integer
        Dim wlc As controller

        wlc = CType(MDIMain.CurrentConfigSet.controllers(wlcindex), controller)
        ClearInfoGrid()

        For b = 1 To 8
            gridInfo.Columns.Add("colgridInfodata" & b, "")

        Next

        If band = 0 Then
            Me.lblInfo.Text = "RF Stats Channel View AP Controller - 2.4 GHz Band"
        Else
            Me.lblInfo.Text = "RF Stats Channel View AP Controller - 5 GHz Band"
        End If

        gridInfo.ColumnHeadersVisible = True
        gridInfo.Columns(0).HeaderText = "Controller"
        gridInfo.Columns(1).HeaderText = "Channel"
        gridInfo.Columns(2).HeaderText = "APs on Channel"
        gridInfo.Columns(3).HeaderText = "Average AP Power"
        gridInfo.Columns(4).HeaderText = "Average Client Count"
        gridInfo.Columns(5).HeaderText = "Average Channel Utilization"
        gridInfo.Columns(6).HeaderText = "Average Neighbour Count"
        gridInfo.Columns(7).HeaderText = "Total Clients in Channel"

        ' Rows are read through controllers.Item(wlcindex) with the same index used for the lookup
        ' above, giving one row per entry in that band's ChannelStats.
        For Each chan As KeyValuePair(Of Integer, ChannelStats) In controllers.Item(wlcindex).band(band).ChannelStats
            gridInfo.Rows.Add(New Object() {controllers.Item(wlcindex).Name, chan.Value.Channel, chan.Value.TotalAPs, chan.Value.AveragePower, chan.Value.AverageClientCount, chan.Value.AverageUtilization, chan.Value.AverageNeighCount, chan.Value.TotalClients})
        Next
        ShowInfoTab1(gridInfo)
    End Sub
    ''' <summary>
    ''' Summarises each flex group's band totals in one row. slotindex is used directly as the index
    ''' into flx.band and to choose the label.
    ''' </summary>
    Public Sub ShowRFStatsFlexGroups(ByVal wlcindex As Integer, ByVal slotindex As Integer)
        Dim b As Integer
        Dim WLC As controller

        WLC = CType(MDIMain.CurrentConfigSet.controllers(wlcindex), controller)
        ClearInfoGrid()

        ' Fourteen columns, matching the fourteen headers and the fourteen values in each row
        ' below.
        For b = 1 To 14
            gridInfo.Columns.Add("colgridInfodata" & b, "")

        Next

        If slotindex = 0 Then
            Me.lblInfo.Text = "RF Stats Flex Groups - 2.4 GHz Band"
        Else
            Me.lblInfo.Text = "RF Stats Flex Groups - 5 GHz Band"
        End If

        gridInfo.ColumnHeadersVisible = True
        gridInfo.Columns(0).HeaderText = "Group  Name"
        gridInfo.Columns(1).HeaderText = "Total Clients"
        gridInfo.Columns(2).HeaderText = "Clients High SNR"
        gridInfo.Columns(3).HeaderText = "Clients Low SNR"
        gridInfo.Columns(4).HeaderText = "Total APs"
        gridInfo.Columns(5).HeaderText = "Total Enabled Radios"
        gridInfo.Columns(6).HeaderText = "APs with High Cochannel Interf."
        gridInfo.Columns(7).HeaderText = "APs with High Noise"
        gridInfo.Columns(8).HeaderText = "APs with High Utilization"
        gridInfo.Columns(9).HeaderText = "APs with Auto Channel"
        gridInfo.Columns(10).HeaderText = "APs with Manual Channel"
        gridInfo.Columns(11).HeaderText = "APs with Auto Power"
        gridInfo.Columns(12).HeaderText = "APs with Manual Power"
        gridInfo.Columns(13).HeaderText = "Average Power Level"
        For Each flx As FlexGroup In WLC.FlexGroups

            ' Groups are filtered on JoinedAPs, but the Total APs column shows APs.Count, which is
            ' a separate figure.
            If flx.JoinedAPs > 0 Then
                ' The last value is AveragePower divided by EnabledRadios, formatted to two
                ' decimals with a leading digit; for example 45 over 4 radios gives "11.25". The
                ' If operator evaluates only the chosen branch, so a group with 0 enabled radios
                ' shows "NA" and no division is performed.
                gridInfo.Rows.Add(New Object() {flx.name, flx.band(slotindex).TotalSNRClients, flx.band(slotindex).ClientHighSNRTotal, flx.band(slotindex).ClientLowSNRTotal, flx.APs.Count, flx.band(slotindex).EnabledRadios, flx.band(slotindex).TotalAPHighCochannel, flx.band(slotindex).TotalAPHighNoise, flx.band(slotindex).TotalAPHighUtilization, flx.band(slotindex).TotalAutoRFChannelCount, flx.band(slotindex).TotalManualChannelCount, flx.band(slotindex).TotalAutoRFPowerCount, flx.band(slotindex).TotalManualPowerCount, If(flx.band(slotindex).EnabledRadios > 0, FormatNumber(flx.band(slotindex).AveragePower / flx.band(slotindex).EnabledRadios, 2, TriState.True), "NA")})
            End If

        Next
        ShowInfoTab1(gridInfo)

    End Sub

    ''' <summary>
    ''' Lists each radio of the chosen flex group that is on the requested band, giving one row per
    ''' matching slot with channel, power, neighbour and client figures.
    ''' </summary>
    Public Sub ShowRFStatsFlexGroupsDetail(ByVal wlcindex As Integer, ByVal flexgroupIndex As Integer, ByVal band As Integer)
        Dim b As Integer, slotindex As Integer, strChan As String, strPower As String
        Dim WLC As controller, FltGrp As FlexGroup

        WLC = CType(MDIMain.CurrentConfigSet.controllers(wlcindex), controller)
        FltGrp = CType(WLC.FlexGroups(flexgroupIndex), FlexGroup)
        ClearInfoGrid()

        ' Seventeen columns, matching the seventeen headers and the seventeen values in each added
        ' row.
        For b = 1 To 17
            gridInfo.Columns.Add("colgridInfodata" & b, "")

        Next

        ' The group name is appended directly after the colon, and the band suffix is appended
        ' next.
        Me.lblInfo.Text = "RF Stats. Flex Group Details:" & FltGrp.name

        If band = 0 Then
            Me.lblInfo.Text &= " - 2.4 GHz Band"
        Else
            Me.lblInfo.Text &= " - 5 GHz Band"
        End If


        gridInfo.ColumnHeadersVisible = True
        gridInfo.Columns(0).HeaderText = "AP  Name"
        gridInfo.Columns(1).HeaderText = "Radio Mac"
        gridInfo.Columns(2).HeaderText = "Slot"
        gridInfo.Columns(3).HeaderText = "Channel"
        gridInfo.Columns(4).HeaderText = "RF Health"
        gridInfo.Columns(5).HeaderText = "RF Index"
        gridInfo.Columns(6).HeaderText = "Power"
        gridInfo.Columns(7).HeaderText = "RX Neighbors"
        gridInfo.Columns(8).HeaderText = "TX Neighbors"
        gridInfo.Columns(9).HeaderText = "Highest Received Neigh."
        gridInfo.Columns(10).HeaderText = "Highest Neigh. On Channel"
        gridInfo.Columns(11).HeaderText = "Lowest Neighbor"
        gridInfo.Columns(12).HeaderText = "On Channel Neighbors"
        gridInfo.Columns(13).HeaderText = "Total RF Utilization"
        gridInfo.Columns(14).HeaderText = "Attached Clients"
        gridInfo.Columns(15).HeaderText = "Low SNR Clients"
        gridInfo.Columns(16).HeaderText = "High SNR Clients"


        For Each fltap As FlexAP In FltGrp.APs

            ' Only slots 0 and 1 are examined for each AP.
            For slotindex = 0 To 1

                ' Band is compared with the requested band, so an AP whose two slots are on
                ' different bands contributes at most the matching slot here.
                If aps.Item(fltap.id).slot(slotindex).Band = band Then

                    If aps.Item(fltap.id).slot(slotindex).RadioUp Then

                        ' Channel and Power are converted to text implicitly so that markers and
                        ' status words can replace or extend them below.
                        strChan = aps.Item(fltap.id).slot(slotindex).Channel
                        strPower = aps.Item(fltap.id).slot(slotindex).Power

                        ' Val returns 0 both for "0" and for text that does not begin with a
                        ' number, so either case shows "Down" in the channel and power columns
                        ' even though the radio is marked up.
                        If Val(strChan) = 0 Then
                            strChan = "Down"
                            strPower = "Down"

                        Else
                            ' A trailing "*" marks a value set automatically; for example channel
                            ' "36" with AutoRFChannel becomes "36*". Power is marked the same way
                            ' when AutoRFPower is set.
                            If aps.Item(fltap.id).slot(slotindex).AutoRFChannel Then
                                strChan &= "*"
                            End If

                            If aps.Item(fltap.id).slot(slotindex).AutoRFPower Then
                                strPower &= "*"
                            End If
                        End If

                    Else
                        ' When the radio is not up, a non-empty RadioType means a radio exists but
                        ' is off ("Disabled"), and an empty RadioType means there is no radio in
                        ' the slot.
                        If aps.Item(fltap.id).slot(slotindex).RadioType <> "" Then
                            strChan = "Disabled"
                            strPower = "Disabled"
                        Else
                            strChan = "No Radio"
                            strPower = "N/A"
                        End If
                    End If

                    ' Slots without a radio produce no row.
                    If Not (strChan = "No Radio") Then


                        ' A row is added only when SNRLevels holds exactly 10 entries; a slot with
                        ' any other count is left out of the view.
                        If aps.Item(fltap.id).slot(slotindex).SNRLevels.Count = 10 Then

                            ' nearMac.Count fills RX Neighbors and seeme.Count fills TX Neighbors.
                            ' HighestRX and HighestRXonChannel equal to -128, LowestRX equal to
                            ' 128 and NeighOnChannelCount equal to 0 are shown as "NA" instead of
                            ' the number. IIf evaluates both of its value arguments before
                            ' choosing one.
                            gridInfo.Rows.Add(New Object() {aps.Item(fltap.id).name, aps.Item(fltap.id).radiomac, slotindex, strChan, aps.Item(fltap.id).slot(slotindex).RFHealth.Health, aps.Item(fltap.id).slot(slotindex).RFIndex, strPower, aps.Item(fltap.id).slot(slotindex).nearMac.Count, aps.Item(fltap.id).slot(slotindex).seeme.Count, IIf(aps.Item(fltap.id).slot(slotindex).HighestRX = -128, "NA", CStr(aps.Item(fltap.id).slot(slotindex).HighestRX)), IIf(aps.Item(fltap.id).slot(slotindex).HighestRXonChannel = -128, "NA", CStr(aps.Item(fltap.id).slot(slotindex).HighestRXonChannel)), IIf(aps.Item(fltap.id).slot(slotindex).LowestRX = 128, "NA", CStr(aps.Item(fltap.id).slot(slotindex).LowestRX)), IIf(aps.Item(fltap.id).slot(slotindex).NeighOnChannelCount = 0, "NA", CStr(aps.Item(fltap.id).slot(slotindex).NeighOnChannelCount)), aps.Item(fltap.id).slot(slotindex).TotalUtilization, aps.Item(fltap.id).slot(slotindex).AttachedClients, aps.Item(fltap.id).slot(slotindex).LowSNRClientsCount, aps.Item(fltap.id).slot(slotindex).HighSNRClientsCount})


                        End If

                    End If


                End If

            Next

        Next
        ShowInfoTab1(gridInfo)

    End Sub

    ''' <summary>
    ''' Same per-radio listing as the flex-group detail view, but membership comes from the AP group
    ''' at apgroupIndex in ApGroupsList.
    ''' </summary>
    Public Sub ShowRFStatsAPGroupsDetail(ByVal wlcindex As Integer, ByVal apgroupIndex As Integer, ByVal band As Integer)
        Dim b As Integer, slotindex As Integer, strChan As String, strPower As String
        Dim WLC As controller, APGrp As APGroup

        WLC = CType(MDIMain.CurrentConfigSet.controllers(wlcindex), controller)
        APGrp = CType(WLC.ApGroupsList(apgroupIndex), APGroup)
        ClearInfoGrid()

        For b = 1 To 17
            gridInfo.Columns.Add("colgridInfodata" & b, "")

        Next

        Me.lblInfo.Text = "RF Stats. AP Group:" & APGrp.Name

        If band = 0 Then
            Me.lblInfo.Text &= " - 2.4 GHz Band"
        Else
            Me.lblInfo.Text &= " - 5 GHz Band"
        End If


        gridInfo.ColumnHeadersVisible = True
        gridInfo.Columns(0).HeaderText = "AP  Name"
        gridInfo.Columns(1).HeaderText = "Radio Mac"
        gridInfo.Columns(2).HeaderText = "Slot"
        gridInfo.Columns(3).HeaderText = "Channel"
        gridInfo.Columns(4).HeaderText = "RF Health"
        gridInfo.Columns(5).HeaderText = "RF Index"
        gridInfo.Columns(6).HeaderText = "Power"
        gridInfo.Columns(7).HeaderText = "RX Neighbors"
        gridInfo.Columns(8).HeaderText = "TX Neighbors"
        gridInfo.Columns(9).HeaderText = "Highest Received Neigh."
        gridInfo.Columns(10).HeaderText = "Highest Neigh. On Channel"
        gridInfo.Columns(11).HeaderText = "Lowest Neighbor"
        gridInfo.Columns(12).HeaderText = "On Channel Neighbors"
        gridInfo.Columns(13).HeaderText = "Total RF Utilization"
        gridInfo.Columns(14).HeaderText = "Attached Clients"
        ' vbCrLf puts a line break inside this header text, so it can show on two lines when the
        ' header wraps.
        gridInfo.Columns(15).HeaderText = "Low SNR " & vbCrLf & "Clients"
        gridInfo.Columns(16).HeaderText = "High SNR Clients"


        For Each fltap As APGroupAP In APGrp.Aps

            For slotindex = 0 To 1

                ' The band filter, the channel and power text rules and the row layout below are
                ' the same as in ShowRFStatsFlexGroupsDetail, so a change to one view usually has
                ' to be repeated in the other.
                If aps.Item(fltap.id).slot(slotindex).Band = band Then

                    If aps.Item(fltap.id).slot(slotindex).RadioUp Then

                        strChan = aps.Item(fltap.id).slot(slotindex).Channel
                        strPower = aps.Item(fltap.id).slot(slotindex).Power

                        If Val(strChan) = 0 Then
                            strChan = "Down"
                            strPower = "Down"

                        Else
                            If aps.Item(fltap.id).slot(slotindex).AutoRFChannel Then
                                strChan &= "*"
                            End If

                            If aps.Item(fltap.id).slot(slotindex).AutoRFPower Then
                                strPower &= "*"
                            End If
                        End If

                    Else
                        If aps.Item(fltap.id).slot(slotindex).RadioType <> "" Then
                            strChan = "Disabled"
                            strPower = "Disabled"
                        Else
                            strChan = "No Radio"
                            strPower = "N/A"
                        End If
                    End If

                    If Not (strChan = "No Radio") Then


                        ' As in the flex-group view, only slots with exactly 10 SNRLevels entries
                        ' produce a row.
                        If aps.Item(fltap.id).slot(slotindex).SNRLevels.Count = 10 Then

                            gridInfo.Rows.Add(New Object() {aps.Item(fltap.id).name, aps.Item(fltap.id).radiomac, slotindex, strChan, aps.Item(fltap.id).slot(slotindex).RFHealth.Health, aps.Item(fltap.id).slot(slotindex).RFIndex, strPower, aps.Item(fltap.id).slot(slotindex).nearMac.Count, aps.Item(fltap.id).slot(slotindex).seeme.Count, IIf(aps.Item(fltap.id).slot(slotindex).HighestRX = -128, "NA", CStr(aps.Item(fltap.id).slot(slotindex).HighestRX)), IIf(aps.Item(fltap.id).slot(slotindex).HighestRXonChannel = -128, "NA", CStr(aps.Item(fltap.id).slot(slotindex).HighestRXonChannel)), IIf(aps.Item(fltap.id).slot(slotindex).LowestRX = 128, "NA", CStr(aps.Item(fltap.id).slot(slotindex).LowestRX)), IIf(aps.Item(fltap.id).slot(slotindex).NeighOnChannelCount = 0, "NA", CStr(aps.Item(fltap.id).slot(slotindex).NeighOnChannelCount)), aps.Item(fltap.id).slot(slotindex).TotalUtilization, aps.Item(fltap.id).slot(slotindex).AttachedClients, aps.Item(fltap.id).slot(slotindex).LowSNRClientsCount, aps.Item(fltap.id).slot(slotindex).HighSNRClientsCount})


                        End If

                    End If


                End If

            Next

        Next
        ShowInfoTab1(gridInfo)

    End Sub
    ''' <summary>
    ''' Shows one row per AP group of the controller with per-AP averages of neighbour and client
    ''' counts for the requested band.
    ''' </summary>
    Public Sub ShowRFStatsAPGroupsNeigh(ByVal wlcindex As Integer, ByVal band As Integer)
        Dim art As Integer, slotindex As Integer, b As Integer, strChan As String, strPower As String
        Dim avgHigh As Integer, avgLow As Integer, avgNeighOnChannel As Integer
        Dim WLC As controller, apgrp As APGroup


        WLC = CType(MDIMain.CurrentConfigSet.controllers(wlcindex), controller)


        ClearInfoGrid()

        ' Six columns, matching the six headers and the six values in each row.
        For art = 1 To 6
            gridInfo.Columns.Add("colgridInfodata" & art, "")

        Next

        Me.lblInfo.Text = "AP Neighbours. Controller:" & WLC.Name

        If band = 0 Then
            Me.lblInfo.Text &= " - 2.4 GHz Band"
        Else
            Me.lblInfo.Text &= " - 5 GHz Band"
        End If


        gridInfo.ColumnHeadersVisible = True
        gridInfo.Columns(0).HeaderText = "Group Name"
        gridInfo.Columns(1).HeaderText = "Average RX Neigh Count"
        gridInfo.Columns(2).HeaderText = "Average TX Neigh Count"
        gridInfo.Columns(3).HeaderText = "Average Neigh On Channel"
        gridInfo.Columns(4).HeaderText = "Average Low SNR Clients"
        gridInfo.Columns(5).HeaderText = "Average High SNR Clients"

        For Each apgrp In WLC.ApGroupsList

            ' In VB, a variable declared with Dim inside a loop body and no initializer keeps its
            ' value from the previous iteration, so the explicit zeroing below restarts the sums
            ' for each group.
            Dim totHigh As Integer, totLow As Integer, totNeighonch As Integer
            Dim total_highsnr As Integer, total_lowsnr As Integer
            Dim avghighsnr As Integer, avglowsnr As Integer
            totHigh = 0
            totLow = 0
            totNeighonch = 0
            total_lowsnr = 0
            total_highsnr = 0

            For Each fltap As APGroupAP In apgrp.Aps

                For slotindex = 0 To 1
                    ' Slot data is read from MDIMain.CurrentConfigSet.aps by the member's id, and
                    ' only slots on the requested band are summed.
                    b = MDIMain.CurrentConfigSet.aps.Item(fltap.id).slot(slotindex).Band
                    If b = band Then
                        ' totHigh sums nearMac counts and becomes the RX column; totLow sums seeme
                        ' counts and becomes the TX column.
                        totHigh = totHigh + MDIMain.CurrentConfigSet.aps.Item(fltap.id).slot(slotindex).nearMac.Count
                        totLow = totLow + MDIMain.CurrentConfigSet.aps.Item(fltap.id).slot(slotindex).seeme.Count
                        totNeighonch = totNeighonch + MDIMain.CurrentConfigSet.aps.Item(fltap.id).slot(slotindex).NeighOnChannelCount
                        total_highsnr += MDIMain.CurrentConfigSet.aps.Item(fltap.id).slot(slotindex).HighSNRClientsCount
                        total_lowsnr += MDIMain.CurrentConfigSet.aps.Item(fltap.id).slot(slotindex).LowSNRClientsCount
                    End If
                Next

            Next
            ' Groups with no APs are skipped, which also avoids dividing by zero.
            If apgrp.Aps.Count > 0 Then

                ' The divisor is the number of APs in the group, not the number of matching
                ' radios, so an AP with no slot on this band still lowers the average. Integer
                ' division with / gives a Double, which is then rounded to the nearest integer,
                ' with halves going to the even value. For example, sums of 4 and 5 over 3 APs
                ' give 3, 7 over 2 gives 4, and 5 over 2 gives 2.
                avgHigh = totHigh / apgrp.Aps.Count
                avgLow = totLow / apgrp.Aps.Count
                avgNeighOnChannel = totNeighonch / apgrp.Aps.Count
                avglowsnr = total_lowsnr / apgrp.Aps.Count
                avghighsnr = total_highsnr / apgrp.Aps.Count

                ' Values follow header order: name, RX, TX, on-channel neighbours, low SNR
                ' clients, high SNR clients.
                gridInfo.Rows.Add(New Object() {apgrp.Name, avgHigh, avgLow, avgNeighOnChannel, avglowsnr, avghighsnr})

            End If

        Next

        ShowInfoTab1(gridInfo)

    End Sub
    ''' <summary>
    ''' Flex-group counterpart of ShowRFStatsAPGroupsNeigh, with one row of per-AP averages for each
    ''' flex group of the controller.
    ''' </summary>
    Public Sub ShowRFStatsFlexGroupsNeigh(ByVal wlcindex As Integer, ByVal band As Integer)
        Dim art As Integer, slotindex As Integer, b As Integer, strChan As String, strPower As String
        Dim avgHigh As Integer, avgLow As Integer, avgNeighOnChannel As Integer
        Dim WLC As controller, fltgrp As FlexGroup


        WLC = CType(MDIMain.CurrentConfigSet.controllers(wlcindex), controller)


        ClearInfoGrid()

        For art = 1 To 6
            gridInfo.Columns.Add("colgridInfodata" & art, "")

        Next

        Me.lblInfo.Text = "AP Neighbours. Controller:" & WLC.Name
        If band = 0 Then
            Me.lblInfo.Text &= " - 2.4 GHz Band"
        Else
            Me.lblInfo.Text &= " - 5 GHz Band"
        End If


        gridInfo.ColumnHeadersVisible = True
        gridInfo.Columns(0).HeaderText = "Group Name"
        gridInfo.Columns(1).HeaderText = "Average RX Neigh Count"
        gridInfo.Columns(2).HeaderText = "Average TX Neigh Count"
        ' The value under this header is computed the same way as the AP-group view's on-channel
        ' column, as the rounded per-AP mean of NeighOnChannelCount.
        gridInfo.Columns(3).HeaderText = "Average Max Neigh On Channel"
        gridInfo.Columns(4).HeaderText = "Average Low SNR Clients"
        gridInfo.Columns(5).HeaderText = "Average High SNR Clients"

        For Each fltgrp In WLC.FlexGroups

            ' These totals are zeroed explicitly for each group, because a Dim inside the loop
            ' keeps its value from the previous iteration.
            Dim totHigh As Integer, totLow As Integer, totNeighonch As Integer
            Dim totlowsnr As Integer, totHighsnr As Integer, avglowsnr As Integer, avghighsnr As Integer
            totHigh = 0
            totLow = 0
            totNeighonch = 0
            totHighsnr = 0
            totlowsnr = 0
            For Each fltap As FlexAP In fltgrp.APs

                For slotindex = 0 To 1
                    ' Only slots whose Band equals the requested band add to the totals; other
                    ' slots are ignored but their AP still counts in the divisor.
                    If MDIMain.CurrentConfigSet.aps.Item(fltap.id).slot(slotindex).Band = band Then
                        totHigh = totHigh + MDIMain.CurrentConfigSet.aps.Item(fltap.id).slot(slotindex).nearMac.Count
                        totLow = totLow + MDIMain.CurrentConfigSet.aps.Item(fltap.id).slot(slotindex).seeme.Count
                        totNeighonch = totNeighonch + MDIMain.CurrentConfigSet.aps.Item(fltap.id).slot(slotindex).NeighOnChannelCount
                        totHighsnr += MDIMain.CurrentConfigSet.aps.Item(fltap.id).slot(slotindex).HighSNRClientsCount
                        totlowsnr += MDIMain.CurrentConfigSet.aps.Item(fltap.id).slot(slotindex).LowSNRClientsCount
                    End If
                Next

            Next
            ' A flex group without APs gets no row, and the divisions below never see a zero
            ' count.
            If fltgrp.APs.Count > 0 Then

                ' Each average is the group total divided by fltgrp.APs.Count and rounded to an
                ' Integer, as in the AP-group view.
                avgHigh = totHigh / fltgrp.APs.Count
                avgLow = totLow / fltgrp.APs.Count
                avgNeighOnChannel = totNeighonch / fltgrp.APs.Count
                avglowsnr = totlowsnr / fltgrp.APs.Count
                avghighsnr = totHighsnr / fltgrp.APs.Count

                gridInfo.Rows.Add(New Object() {fltgrp.name, avgHigh, avgLow, avgNeighOnChannel, avglowsnr, avghighsnr})


            End If

        Next

        ' The finished grid is passed to ShowInfoTab1 after all groups have been processed.
        ShowInfoTab1(gridInfo)

    End Sub

#End Region
End Class
