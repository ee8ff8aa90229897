' Scores how troubled each access point radio is by combining neighbouring-AP signal, utilization,
' noise, interference, channel changes and weak clients into one RFIndex per radio slot. The
' weights and thresholds come from the form's controls, and all input and output lives in
' MDIMain.CurrentConfigSet. A first pass over both bands fills the nine component fields, sums
' them into RFIndex, and keeps a per-band ranking of the five highest-scoring AP indices in stats.
' A second pass then derives each band's mean and standard deviation from those totals. Any
' exception is reported and logged to the last controller's message list, so the summary stats may
' be left partly updated.
Option Strict Off
Option Explicit On
Partial Public Class rfproblemfinder
	Inherits System.Windows.Forms.Form
    ' ***************************************************************************************************
    '
    '  rfproblemfinder.frm  -  RF Problem finder form
    '
    ' ***************************************************************************************************

    Public Sub CalculateAPIndex()
        Dim i, j As Integer
        ' VB array bounds are inclusive, so these hold indices 0 to 2, but only 0 (2.4 GHz) and 1
        ' (5 GHz) are filled; bandcount counts every AP slot visited, not only the ones that were
        ' scored.
        Dim bandcount(2) As Integer
        Dim bandtotal(2) As Integer
        Try
            Dim b As Integer
            ' s carries the neighbour's utilization, which scales the same-channel term when
            ' correlation is on.
            Dim s, ri As Integer
            Dim sump As Double
            ' Outer loop over the two radio slots, handled as bands, so the whole AP list is
            ' walked once per band.
            For b = 0 To 1
                For i = 0 To MDIMain.CurrentConfigSet.aps.Count - 1
                    ' All components are zeroed first so repeated calls do not accumulate. Radios
                    ' that fail the eligibility test below keep zeros and end with RFIndex 0.
                    MDIMain.CurrentConfigSet.aps(i).slot(b).RFIndex = 0
                    MDIMain.CurrentConfigSet.aps(i).slot(b).RFIndexSameChannel = 0
                    MDIMain.CurrentConfigSet.aps(i).slot(b).RFIndexSideChannel = 0
                    MDIMain.CurrentConfigSet.aps(i).slot(b).RFIndexRadioUtilization = 0
                    MDIMain.CurrentConfigSet.aps(i).slot(b).RFIndexNoiseSameChannel = 0
                    MDIMain.CurrentConfigSet.aps(i).slot(b).RFIndexNoiseSideChannel = 0
                    MDIMain.CurrentConfigSet.aps(i).slot(b).RFIndexChannelChangeCount = 0
                    MDIMain.CurrentConfigSet.aps(i).slot(b).RFIndexInterferenceSameChannel = 0
                    MDIMain.CurrentConfigSet.aps(i).slot(b).RFIndexInterferenceSideChannel = 0
                    MDIMain.CurrentConfigSet.aps(i).slot(b).RFIndexLowRSSIClients = 0
                    ' Do not process disabled radios, monitor APs or AM's
                    If MDIMain.CurrentConfigSet.aps(i).slot(b).RadioUp And (MDIMain.CurrentConfigSet.aps(i).mode <> "Monitor") And (MDIMain.CurrentConfigSet.aps(i).slot(b).RadioType <> "") And MDIMain.CurrentConfigSet.aps(i).slot(b).RFInfo Then

                        ' With correlation on, a same-channel neighbour's cost is scaled by that
                        ' neighbour's own utilization; with it off, only its received power
                        ' counts.
                        If chkCorrelate.Checked Then

                            ' Evaluate nearby AP count and power
                            For j = 0 To MDIMain.CurrentConfigSet.aps(i).slot(b).nearPower.Count - 1

                                ' Evaluate the near side if its power is beyond our threshold
                                If (MDIMain.CurrentConfigSet.aps(i).slot(b).nearPower(j) >= numNearbyAPSame.Value) And (MDIMain.CurrentConfigSet.aps(i).slot(b).nearChannel(j) = MDIMain.CurrentConfigSet.aps(i).slot(b).Channel) Then
                                    ' Calculate based on our own Utilization on the same channel
                                    ' Then factor in the other APs utilization

                                    Dim neighbor_i As Integer

                                    ' Neighbours are matched by radio MAC against the configured
                                    ' APs; a result of -1 is treated as not found.
                                    neighbor_i = ap_functions.FindAPbyRadioMac(MDIMain.CurrentConfigSet.aps(i).slot(b).nearMac(j))

                                    If neighbor_i > -1 Then

                                        Dim nap As ap

                                        ' With chkMonitorMode checked, a neighbour in Monitor mode
                                        ' gets utilization 0. Its term then adds nothing in the
                                        ' plain path, and only the compensation part can add
                                        ' anything in the compensated path.
                                        If (MDIMain.CurrentConfigSet.aps(neighbor_i).mode = "Monitor") And (chkMonitorMode.Checked = True) Then
                                            s = 0
                                        Else
                                            s = MDIMain.CurrentConfigSet.aps(neighbor_i).slot(b).TotalUtilization
                                        End If

                                        ' Plain correlated cost is weight times
                                        ' (power+127)*s/(threshold+127). Example: power -60,
                                        ' threshold -80, s 30, weight 10 gives 67*30/47*10 =
                                        ' 427.66, and CInt rounds it to 428.
                                        If chkCompensate.Checked = False Then
                                            MDIMain.CurrentConfigSet.aps(i).slot(b).RFIndexSameChannel = MDIMain.CurrentConfigSet.aps(i).slot(b).RFIndexSameChannel + CInt(numWeightSame.Value * Math.Abs(((MDIMain.CurrentConfigSet.aps(i).slot(b).nearPower(j) + 127) * s) / (numNearbyAPSame.Value + 127)))
                                        Else
                                            ' Compensation reduces the cost by the neighbour's own
                                            ' transmit load, scaled by how far its power is set
                                            ' below the top level.
                                            nap = MDIMain.CurrentConfigSet.aps(neighbor_i)
                                            ' Power is used as a 1-based index into TXPowerLevels,
                                            ' so it must lie between 1 and the list count. Outside
                                            ' that range this neighbour adds nothing at all.
                                            If nap.slot(b).Power > 0 And nap.slot(b).Power <= nap.slot(b).TXPowerLevels.Count Then
                                                Dim nappwr, nappwrmax As Integer
                                                nappwr = nap.slot(b).TXPowerLevels(nap.slot(b).Power)
                                                ' Entry 1 is taken as the neighbour's maximum level,
                                                ' and the gap to the current level measures how far
                                                ' it was turned down.
                                                nappwrmax = nap.slot(b).TXPowerLevels(1)
                                                ' Example: power -60, s 30, threshold -80,
                                                ' TXUtilization 10, level gap 6 gives (2010 -
                                                ' 10*133)/47 = 14.47, or 14 at weight 1. Math.Abs
                                                ' turns a negative result into a positive cost.
                                                If (nappwrmax - nappwr) > 0 Then
                                                    MDIMain.CurrentConfigSet.aps(i).slot(b).RFIndexSameChannel = MDIMain.CurrentConfigSet.aps(i).slot(b).RFIndexSameChannel + CInt(numWeightSame.Value * Math.Abs(((MDIMain.CurrentConfigSet.aps(i).slot(b).nearPower(j) + 127) * s - (nap.slot(b).TXUtilization * (127 + nappwrmax - nappwr))) / (numNearbyAPSame.Value + 127)))
                                                Else
                                                    ' A neighbour already at its top level gets no
                                                    ' reduction and falls back to the plain correlated
                                                    ' formula.
                                                    MDIMain.CurrentConfigSet.aps(i).slot(b).RFIndexSameChannel = MDIMain.CurrentConfigSet.aps(i).slot(b).RFIndexSameChannel + CInt(numWeightSame.Value * Math.Abs(((MDIMain.CurrentConfigSet.aps(i).slot(b).nearPower(j) + 127) * s) / (numNearbyAPSame.Value + 127)))
                                                End If
                                            End If
                                        End If

                                    Else
                                        ' When the neighbour is not in the configuration its
                                        ' utilization is unknown, so only the power ratio is used,
                                        ' as in the uncorrelated path.
                                        MDIMain.CurrentConfigSet.aps(i).slot(b).RFIndexSameChannel = MDIMain.CurrentConfigSet.aps(i).slot(b).RFIndexSameChannel + CInt(numWeightSame.Value * Math.Abs((MDIMain.CurrentConfigSet.aps(i).slot(b).nearPower(j) + 127) / (numNearbyAPSame.Value + 127)))
                                    End If

                                End If

                            Next j

                        Else

                            ' Evaluate nearby AP count and power
                            For j = 0 To MDIMain.CurrentConfigSet.aps(i).slot(b).nearPower.Count - 1

                                ' Evaluate the near side if its power is beyond our threshold
                                If (MDIMain.CurrentConfigSet.aps(i).slot(b).nearPower(j) >= numNearbyAPSame.Value) And (MDIMain.CurrentConfigSet.aps(i).slot(b).nearChannel(j) = MDIMain.CurrentConfigSet.aps(i).slot(b).Channel) Then
                                    ' The 127 offset moves dBm so -127 maps to 0, which makes the
                                    ' ratio 1 at the threshold and larger for stronger signals.
                                    ' Example: -60 against -80 at weight 10 gives 67/47*10 =
                                    ' 14.26, rounded to 14.
                                    MDIMain.CurrentConfigSet.aps(i).slot(b).RFIndexSameChannel = MDIMain.CurrentConfigSet.aps(i).slot(b).RFIndexSameChannel + CInt(numWeightSame.Value * Math.Abs((MDIMain.CurrentConfigSet.aps(i).slot(b).nearPower(j) + 127) / (numNearbyAPSame.Value + 127)))
                                End If

                            Next j

                        End If

                        ' Evaluate the near side if its power is beyond our threshold
                        For j = 0 To MDIMain.CurrentConfigSet.aps(i).slot(b).nearPower.Count - 1
                            ' Side-channel neighbours use their own threshold and weight and apply
                            ' the same power ratio. Which channels count as side channels is
                            ' decided by ap_functions.IsSideChannel.
                            If (MDIMain.CurrentConfigSet.aps(i).slot(b).nearPower(j) >= numNearbySide.Value) And (ap_functions.IsSideChannel(MDIMain.CurrentConfigSet.aps(i).slot(b).nearChannel(j), MDIMain.CurrentConfigSet.aps(i).slot(b).Channel)) Then
                                ' This term does not depend on the correlation setting or on
                                ' neighbour utilization.
                                MDIMain.CurrentConfigSet.aps(i).slot(b).RFIndexSideChannel = MDIMain.CurrentConfigSet.aps(i).slot(b).RFIndexSideChannel + CInt(numWeightSide.Value * Math.Abs((MDIMain.CurrentConfigSet.aps(i).slot(b).nearPower(j) + 127) / (numNearbySide.Value + 127)))
                            End If
                        Next j

                        ' Evaluate utilization
                        If MDIMain.CurrentConfigSet.aps(i).slot(b).TXUtilization + MDIMain.CurrentConfigSet.aps(i).slot(b).RXUtilization > MDIMain.CurrentConfigSet.aps(i).slot(b).TotalUtilization Then
                            ' This branch runs when TX plus RX exceeds the reported total, and TX
                            ' and RX are then scored separately. The weight is rounded by CInt
                            ' before multiplying. Example: TX 40, RX 30, total 60, threshold 25,
                            ' weight 2 gives 80 + 60 = 140.
                            If MDIMain.CurrentConfigSet.aps(i).slot(b).TXUtilization > numUsage.Value Then MDIMain.CurrentConfigSet.aps(i).slot(b).RFIndexRadioUtilization = MDIMain.CurrentConfigSet.aps(i).slot(b).RFIndexRadioUtilization + (MDIMain.CurrentConfigSet.aps(i).slot(b).TXUtilization * CInt(numWeightUtil.Value))
                            ' RX is tested independently of TX, so either one, both or neither may
                            ' add.
                            If MDIMain.CurrentConfigSet.aps(i).slot(b).RXUtilization > numUsage.Value Then MDIMain.CurrentConfigSet.aps(i).slot(b).RFIndexRadioUtilization = MDIMain.CurrentConfigSet.aps(i).slot(b).RFIndexRadioUtilization + (MDIMain.CurrentConfigSet.aps(i).slot(b).RXUtilization * CInt(numWeightUtil.Value))
                        Else
                            ' Otherwise only the total is compared with the threshold and, if
                            ' above it, weighted as a whole.
                            If MDIMain.CurrentConfigSet.aps(i).slot(b).TotalUtilization > numUsage.Value Then
                                MDIMain.CurrentConfigSet.aps(i).slot(b).RFIndexRadioUtilization = MDIMain.CurrentConfigSet.aps(i).slot(b).RFIndexRadioUtilization + (MDIMain.CurrentConfigSet.aps(i).slot(b).TotalUtilization * CInt(numWeightUtil.Value))
                            End If
                        End If

                        ' Evaluate channel noise
                        For j = 1 To MDIMain.CurrentConfigSet.aps(i).slot(b).ChannelNoise.Count
                            ' ChannelNoise is read from 1 to Count, and only entries for the
                            ' radio's current channel feed the same-channel noise term.
                            If MDIMain.CurrentConfigSet.aps(i).slot(b).ChannelNoise(j).channel_num = MDIMain.CurrentConfigSet.aps(i).slot(b).Channel Then
                                ' The threshold test is inclusive, and the score uses the same
                                ' 127-offset ratio as the neighbour power terms.
                                If MDIMain.CurrentConfigSet.aps(i).slot(b).ChannelNoise(j).dbm >= numNoise.Value Then
                                    MDIMain.CurrentConfigSet.aps(i).slot(b).RFIndexNoiseSameChannel = MDIMain.CurrentConfigSet.aps(i).slot(b).RFIndexNoiseSameChannel + CInt(numWeightNoise.Value * Math.Abs((MDIMain.CurrentConfigSet.aps(i).slot(b).ChannelNoise(j).dbm + 127) / (numNoise.Value + 127)))
                                End If
                            End If

                            ' The same entry is also tested as a side channel, so each noise
                            ' reading is checked against both rules.
                            If ap_functions.IsSideChannel(MDIMain.CurrentConfigSet.aps(i).slot(b).ChannelNoise(j).channel_num, MDIMain.CurrentConfigSet.aps(i).slot(b).Channel) Then
                                If MDIMain.CurrentConfigSet.aps(i).slot(b).ChannelNoise(j).dbm >= numNoise.Value Then
                                    MDIMain.CurrentConfigSet.aps(i).slot(b).RFIndexNoiseSideChannel = MDIMain.CurrentConfigSet.aps(i).slot(b).RFIndexNoiseSideChannel + CInt(numWeightNoise.Value * Math.Abs((MDIMain.CurrentConfigSet.aps(i).slot(b).ChannelNoise(j).dbm + 127) / (numNoise.Value + 127)))
                                End If
                            End If
                        Next j

                        ' Evaluate channel changes
                        If MDIMain.CurrentConfigSet.aps(i).slot(b).ChangeCount > 2 Then
                            ' Up to two channel changes cost nothing; from three on, each change
                            ' counts 10. Example: 3 changes add 30, while 2 changes add 0.
                            MDIMain.CurrentConfigSet.aps(i).slot(b).RFIndexChannelChangeCount = MDIMain.CurrentConfigSet.aps(i).slot(b).RFIndexChannelChangeCount + (MDIMain.CurrentConfigSet.aps(i).slot(b).ChangeCount * 10)
                        End If

                        ' Evaluate channel interference
                        For j = 1 To MDIMain.CurrentConfigSet.aps(i).slot(b).ChannelInterference.Count
                            ' Interference entries are matched to the current channel like the
                            ' noise entries, but the test is a strict greater-than.
                            If MDIMain.CurrentConfigSet.aps(i).slot(b).ChannelInterference(j).channel_num = MDIMain.CurrentConfigSet.aps(i).slot(b).Channel Then
                                If MDIMain.CurrentConfigSet.aps(i).slot(b).ChannelInterference(j).percentage > numInterference.Value Then
                                    ' The score is weight times percentage over threshold.
                                    ' Example: 30% against 20 at weight 5 gives 7.5, which CInt
                                    ' rounds to the even value 8.
                                    MDIMain.CurrentConfigSet.aps(i).slot(b).RFIndexInterferenceSameChannel = MDIMain.CurrentConfigSet.aps(i).slot(b).RFIndexInterferenceSameChannel + CInt(numWeightInterference.Value * Math.Abs(MDIMain.CurrentConfigSet.aps(i).slot(b).ChannelInterference(j).percentage / numInterference.Value))
                                End If
                            End If

                            ' Side-channel interference uses the same threshold, weight and
                            ' formula but goes into its own component.
                            If ap_functions.IsSideChannel(MDIMain.CurrentConfigSet.aps(i).slot(b).ChannelInterference(j).channel_num, MDIMain.CurrentConfigSet.aps(i).slot(b).Channel) Then
                                If MDIMain.CurrentConfigSet.aps(i).slot(b).ChannelInterference(j).percentage > numInterference.Value Then
                                    MDIMain.CurrentConfigSet.aps(i).slot(b).RFIndexInterferenceSideChannel = MDIMain.CurrentConfigSet.aps(i).slot(b).RFIndexInterferenceSideChannel + CInt(numWeightInterference.Value * Math.Abs(MDIMain.CurrentConfigSet.aps(i).slot(b).ChannelInterference(j).percentage / numInterference.Value))
                                End If
                            End If
                        Next j

                        ' Evaluate clients below low rssi threshold
                        For j = 1 To MDIMain.CurrentConfigSet.aps(i).slot(b).SNRLevels.Count
                            ' The cut-off of 15 dB is fixed here and not taken from the form.
                            If MDIMain.CurrentConfigSet.aps(i).slot(b).SNRLevels(j).db < 15 Then
                                ' Each SNR bucket below the cut-off adds 10 per client it reports.
                                MDIMain.CurrentConfigSet.aps(i).slot(b).RFIndexLowRSSIClients = MDIMain.CurrentConfigSet.aps(i).slot(b).RFIndexLowRSSIClients + CInt(MDIMain.CurrentConfigSet.aps(i).slot(b).SNRLevels(j).Client_Count * 10)
                            End If
                        Next j
                    End If
                    ' RFIndex is the plain sum of the nine components, so the scale of each weight
                    ' directly sets its share of the total.
                    MDIMain.CurrentConfigSet.aps(i).slot(b).RFIndex = MDIMain.CurrentConfigSet.aps(i).slot(b).RFIndexSameChannel + MDIMain.CurrentConfigSet.aps(i).slot(b).RFIndexSideChannel + MDIMain.CurrentConfigSet.aps(i).slot(b).RFIndexRadioUtilization + MDIMain.CurrentConfigSet.aps(i).slot(b).RFIndexNoiseSameChannel + MDIMain.CurrentConfigSet.aps(i).slot(b).RFIndexNoiseSideChannel + MDIMain.CurrentConfigSet.aps(i).slot(b).RFIndexChannelChangeCount + MDIMain.CurrentConfigSet.aps(i).slot(b).RFIndexInterferenceSameChannel + MDIMain.CurrentConfigSet.aps(i).slot(b).RFIndexInterferenceSideChannel + MDIMain.CurrentConfigSet.aps(i).slot(b).RFIndexLowRSSIClients
                    ' These counters run for every AP in the band, so radios that were skipped
                    ' above enter the average as zeros.
                    bandcount(b) += 1
                    bandtotal(b) += MDIMain.CurrentConfigSet.aps(i).slot(b).RFIndex

                    ' Slot 0 is ranked in RFIndexTop5Band2 and slot 1 in RFIndexTop5Band5. Both
                    ' lists hold AP indices ordered by descending RFIndex.
                    If b = 0 Then ' 2.4 GHz band
                        ' Track top 5 for output summary
                        With MDIMain.CurrentConfigSet.stats
                            ' The new score is compared rank by rank and inserted at the first
                            ' entry it beats, with lower entries shifting down and the fifth
                            ' dropped. Example: scores [50,40,30,20,10] plus a new 35 become
                            ' [50,40,35,30,20]. Ties do not displace an entry.
                            If (MDIMain.CurrentConfigSet.aps(i).slot(b).RFIndex > MDIMain.CurrentConfigSet.aps(.RFIndexTop5Band2(0)).slot(0).RFIndex) Then
                                ' Entries are shifted from the bottom up so no index is
                                ' overwritten before it has been copied one place down.
                                MDIMain.CurrentConfigSet.stats.RFIndexTop5Band2(4) = MDIMain.CurrentConfigSet.stats.RFIndexTop5Band2(3)
                                MDIMain.CurrentConfigSet.stats.RFIndexTop5Band2(3) = MDIMain.CurrentConfigSet.stats.RFIndexTop5Band2(2)
                                MDIMain.CurrentConfigSet.stats.RFIndexTop5Band2(2) = MDIMain.CurrentConfigSet.stats.RFIndexTop5Band2(1)
                                MDIMain.CurrentConfigSet.stats.RFIndexTop5Band2(1) = MDIMain.CurrentConfigSet.stats.RFIndexTop5Band2(0)
                                ' The lists are not cleared here, so comparisons read the current
                                ' RFIndex of whatever APs they already reference.
                                MDIMain.CurrentConfigSet.stats.RFIndexTop5Band2(0) = i
                            ElseIf MDIMain.CurrentConfigSet.aps(i).slot(b).RFIndex > MDIMain.CurrentConfigSet.aps(MDIMain.CurrentConfigSet.stats.RFIndexTop5Band2(1)).slot(0).RFIndex Then
                                MDIMain.CurrentConfigSet.stats.RFIndexTop5Band2(4) = MDIMain.CurrentConfigSet.stats.RFIndexTop5Band2(3)
                                MDIMain.CurrentConfigSet.stats.RFIndexTop5Band2(3) = MDIMain.CurrentConfigSet.stats.RFIndexTop5Band2(2)
                                MDIMain.CurrentConfigSet.stats.RFIndexTop5Band2(2) = MDIMain.CurrentConfigSet.stats.RFIndexTop5Band2(1)
                                MDIMain.CurrentConfigSet.stats.RFIndexTop5Band2(1) = i
                            ElseIf MDIMain.CurrentConfigSet.aps(i).slot(b).RFIndex > MDIMain.CurrentConfigSet.aps(MDIMain.CurrentConfigSet.stats.RFIndexTop5Band2(2)).slot(0).RFIndex Then
                                MDIMain.CurrentConfigSet.stats.RFIndexTop5Band2(4) = MDIMain.CurrentConfigSet.stats.RFIndexTop5Band2(3)
                                MDIMain.CurrentConfigSet.stats.RFIndexTop5Band2(3) = MDIMain.CurrentConfigSet.stats.RFIndexTop5Band2(2)
                                MDIMain.CurrentConfigSet.stats.RFIndexTop5Band2(2) = i
                            ElseIf MDIMain.CurrentConfigSet.aps(i).slot(b).RFIndex > MDIMain.CurrentConfigSet.aps(MDIMain.CurrentConfigSet.stats.RFIndexTop5Band2(3)).slot(0).RFIndex Then
                                MDIMain.CurrentConfigSet.stats.RFIndexTop5Band2(4) = MDIMain.CurrentConfigSet.stats.RFIndexTop5Band2(3)
                                MDIMain.CurrentConfigSet.stats.RFIndexTop5Band2(3) = i
                            ElseIf MDIMain.CurrentConfigSet.aps(i).slot(b).RFIndex > MDIMain.CurrentConfigSet.aps(MDIMain.CurrentConfigSet.stats.RFIndexTop5Band2(4)).slot(0).RFIndex Then
                                ' An AP scoring at or below every ranked entry leaves the list
                                ' unchanged.
                                MDIMain.CurrentConfigSet.stats.RFIndexTop5Band2(4) = i
                            End If
                        End With
                    Else         ' 5 GHz band - b = 1
                        ' Track top 5 for output summary
                        If MDIMain.CurrentConfigSet.aps(i).slot(b).RFIndex > MDIMain.CurrentConfigSet.aps(MDIMain.CurrentConfigSet.stats.RFIndexTop5Band5(0)).slot(1).RFIndex Then
                            ' Same bottom-up shift as for the 2.4 GHz list, using slot 1 scores.
                            MDIMain.CurrentConfigSet.stats.RFIndexTop5Band5(4) = MDIMain.CurrentConfigSet.stats.RFIndexTop5Band5(3)
                            MDIMain.CurrentConfigSet.stats.RFIndexTop5Band5(3) = MDIMain.CurrentConfigSet.stats.RFIndexTop5Band5(2)
                            MDIMain.CurrentConfigSet.stats.RFIndexTop5Band5(2) = MDIMain.CurrentConfigSet.stats.RFIndexTop5Band5(1)
                            MDIMain.CurrentConfigSet.stats.RFIndexTop5Band5(1) = MDIMain.CurrentConfigSet.stats.RFIndexTop5Band5(0)
                            MDIMain.CurrentConfigSet.stats.RFIndexTop5Band5(0) = i
                        ElseIf MDIMain.CurrentConfigSet.aps(i).slot(b).RFIndex > MDIMain.CurrentConfigSet.aps(MDIMain.CurrentConfigSet.stats.RFIndexTop5Band5(1)).slot(1).RFIndex Then
                            MDIMain.CurrentConfigSet.stats.RFIndexTop5Band5(4) = MDIMain.CurrentConfigSet.stats.RFIndexTop5Band5(3)
                            MDIMain.CurrentConfigSet.stats.RFIndexTop5Band5(3) = MDIMain.CurrentConfigSet.stats.RFIndexTop5Band5(2)
                            MDIMain.CurrentConfigSet.stats.RFIndexTop5Band5(2) = MDIMain.CurrentConfigSet.stats.RFIndexTop5Band5(1)
                            MDIMain.CurrentConfigSet.stats.RFIndexTop5Band5(1) = i
                        ElseIf MDIMain.CurrentConfigSet.aps(i).slot(b).RFIndex > MDIMain.CurrentConfigSet.aps(MDIMain.CurrentConfigSet.stats.RFIndexTop5Band5(2)).slot(1).RFIndex Then
                            MDIMain.CurrentConfigSet.stats.RFIndexTop5Band5(4) = MDIMain.CurrentConfigSet.stats.RFIndexTop5Band5(3)
                            MDIMain.CurrentConfigSet.stats.RFIndexTop5Band5(3) = MDIMain.CurrentConfigSet.stats.RFIndexTop5Band5(2)
                            MDIMain.CurrentConfigSet.stats.RFIndexTop5Band5(2) = i
                        ElseIf MDIMain.CurrentConfigSet.aps(i).slot(b).RFIndex > MDIMain.CurrentConfigSet.aps(MDIMain.CurrentConfigSet.stats.RFIndexTop5Band5(3)).slot(1).RFIndex Then
                            MDIMain.CurrentConfigSet.stats.RFIndexTop5Band5(4) = MDIMain.CurrentConfigSet.stats.RFIndexTop5Band5(3)
                            MDIMain.CurrentConfigSet.stats.RFIndexTop5Band5(3) = i
                        ElseIf MDIMain.CurrentConfigSet.aps(i).slot(b).RFIndex > MDIMain.CurrentConfigSet.aps(MDIMain.CurrentConfigSet.stats.RFIndexTop5Band5(4)).slot(1).RFIndex Then
                            ' Strict greater-than keeps an earlier AP ahead of a later one with
                            ' the same score.
                            MDIMain.CurrentConfigSet.stats.RFIndexTop5Band5(4) = i
                        End If
                    End If       ' if b = 0 Then
                Next i

            Next b

            'calculate averages
            MDIMain.CurrentConfigSet.stats.RFIndexAverage2 = bandtotal(0) / bandcount(0)
            ' The / operator on Integers yields a Double in VB, so with no APs the result is NaN
            ' rather than an error.
            MDIMain.CurrentConfigSet.stats.RFIndexAverage5 = bandtotal(1) / bandcount(1)

            'calculate standard deviations
            Dim sumx2 As Double = 0
            ' These accumulators hold the sums of squared deviations from each band's mean.
            Dim sumx5 As Double = 0
            ' This second pass needs the averages computed above, so it cannot be merged into the
            ' first loop.
            For b = 0 To 1
                ' The inner loop visits every AP, and the checks below pick the band and re-apply
                ' the same eligibility test as the scoring pass.
                For i = 0 To MDIMain.CurrentConfigSet.aps.Count - 1
                    ' Only use main radio
                    If b = 0 And MDIMain.CurrentConfigSet.aps(i).slot(b).RadioUp And (MDIMain.CurrentConfigSet.aps(i).mode <> "Monitor") And (MDIMain.CurrentConfigSet.aps(i).slot(b).RadioType <> "") And MDIMain.CurrentConfigSet.aps(i).slot(b).RFInfo Then sumx2 = sumx2 + Math.Pow((MDIMain.CurrentConfigSet.aps(i).slot(0).RFIndex - MDIMain.CurrentConfigSet.stats.RFIndexAverage2), 2)
                    ' Only radios that pass the eligibility test add a squared deviation, while
                    ' the divisor below is bandcount, which counts every AP.
                    If b = 1 And MDIMain.CurrentConfigSet.aps(i).slot(b).RadioUp And (MDIMain.CurrentConfigSet.aps(i).mode <> "Monitor") And (MDIMain.CurrentConfigSet.aps(i).slot(b).RadioType <> "") And MDIMain.CurrentConfigSet.aps(i).slot(b).RFInfo Then sumx5 = sumx5 + Math.Pow((MDIMain.CurrentConfigSet.aps(i).slot(1).RFIndex - MDIMain.CurrentConfigSet.stats.RFIndexAverage5), 2)
                Next i
            Next b
            ' This is the population form: the square root of the mean squared deviation, with no
            ' n-1 correction.
            MDIMain.CurrentConfigSet.stats.RFIndexStandardDeviation2 = Math.Sqrt(sumx2 / bandcount(0))
            MDIMain.CurrentConfigSet.stats.RFIndexStandardDeviation5 = Math.Sqrt(sumx5 / bandcount(1))

        Catch ex As Exception
            ' Frame 0 of a fresh StackTrace is the method currently running, which gives its name
            ' for the messages below.
            Dim routinename As String = New Diagnostics.StackTrace().GetFrame(0).GetMethod().Name
            ' The exception message and stack trace are passed to ErrorBox.notify along with the
            ' routine name.
            ErrorBox.notify("Processing Error", "Error on " & routinename, "Please send config file to support@rftools.example." & vbCrLf & vbCrLf & "Exception message:" & vbCrLf & ex.Message, "Calculating RF Index" & vbCrLf & ex.StackTrace)
            ' The error is also recorded as message code 10011 on the controller at index Count of
            ' the controllers collection.
            MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10011, "Exception catch parsing file " & routinename))
        End Try
    End Sub

End Class
