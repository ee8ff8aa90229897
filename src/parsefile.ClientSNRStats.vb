' Aggregates per-radio client, channel, SNR and RSSI data from the loaded configuration into
' totals kept on each controller, its AP groups and flex groups, and then into configuration-wide
' per-band totals. The first pass walks every AP slot that is up and serving clients. It adds to
' band counters, fills per-channel dictionaries, buckets SNR and RSSI readings into histograms and
' keeps a five-entry busiest-AP ranking per controller band. The second pass runs over the
' controllers and rolls their counters up into MDIMain.CurrentConfigSet.band and stats.
' SlotClientsForBand supplies the client count that the ranking compares against.
Option Strict Off
Option Explicit On

Imports Microsoft.VisualBasic.ControlChars
Partial Module parsefile

    ''' <summary>
    ''' Every counter here is increased with +=, so the method expects all totals, histograms and
    ''' the busiest-AP lists to be freshly initialised. Running it twice without a reset counts each
    ''' client twice. The busiest-AP lists must start filled with -1.
    ''' </summary>
    Public Sub CalculateClientSNRStats()
        ' ------------------------------------------------------------------------------------------
        ' This subroutine is used to calculate statistics related to Client SNR distribution 
        ' -------------------------------------------------------------------------------------------
        Dim cur_channel_stats As ChannelStats
        For Each at As ap In MDIMain.CurrentConfigSet.aps
            ' APs without a controller are skipped entirely, because the controllers collection is
            ' read from index 1 (see the second pass).
            If at.controllerID = 0 Then Continue For
            For s = 0 To 1
                ' A slot's Band picks the band(bnd) entry on the controller, AP group and flex
                ' group, and at the SNR step it picks the B array (0) or the A array (otherwise).
                Dim bnd As Integer = at.slot(s).Band
                Dim cur_controller As controller = MDIMain.CurrentConfigSet.controllers(at.controllerID)
                ' make sure the radio is on and servicing clients 
                If at.slot(s).ServicingClients And at.slot(s).RadioUp And at.slot(s).Channel <> 0 Then
                    ' Count the radio being used to service a client as an enabled radio
                    cur_controller.band(bnd).EnabledRadios += 1

                    ' These totals are rolled up per band into the configuration set in the second
                    ' pass.
                    cur_controller.band(bnd).TotalAssociatedClients += at.slot(s).AttachedClients
                    cur_controller.band(bnd).TotalCleanAirInterferes += at.slot(s).PersistentDevices.Count
                    ' Start collection detailed channel stats here
                    If Not cur_controller.band(bnd).ChannelStats.ContainsKey(at.slot(s).Channel) Then
                        ' then we need to create an element 
                        cur_channel_stats = New ChannelStats
                        ' A new entry is created the first time a channel is seen for this
                        ' controller band, so each channel appears once in the dictionary.
                        cur_channel_stats.Channel = at.slot(s).Channel
                        cur_controller.band(bnd).ChannelStats.Add(at.slot(s).Channel, cur_channel_stats)
                    Else
                        ' otherwise retrieve the key (it exists)
                        cur_channel_stats = cur_controller.band(bnd).ChannelStats(at.slot(s).Channel)
                    End If
                    ' Each of these assignments replaces the previous value, so a channel entry
                    ' holds the figures of the last slot processed on that channel rather than a
                    ' computed mean.
                    cur_channel_stats.AverageUtilization = at.slot(s).TotalUtilization
                    cur_channel_stats.AverageNeighCount = at.slot(s).NeighOnChannelCount
                    cur_channel_stats.AverageClientCount = at.slot(s).AttachedClients
                    ' Power is used directly as an index into TXPowerLevels, so only values from 1
                    ' up to Count are used. Zero or a negative power is ignored without a message.
                    If at.slot(s).TXPowerLevels.Count > 0 And at.slot(s).Power > 0 Then
                        ' A power above the number of levels is not indexed; instead message 20022
                        ' is attached to the AP, and AveragePower keeps whatever it held before.
                        If at.slot(s).Power <= at.slot(s).TXPowerLevels.Count Then
                            cur_channel_stats.AveragePower = at.slot(s).TXPowerLevels(at.slot(s).Power)
                        Else
                            ' for some reason the AP data is not found in the outdoor APs, probably APs have been swapped. Monitor the values 
                            at.messagesEnh.Add(New MessageItem(20022, String.Format("AP: Invalid RRM data found for AP. Section: {0} ", "Power level out of range")))
                        End If
                    End If
                    ' AP group figures are gathered only when ApGroupID falls within
                    ' 1..ApGroupsList.Count; other IDs leave the group untouched.
                    If at.ApGroupID > 0 And at.ApGroupID <= cur_controller.ApGroupsList.Count Then
                        cur_controller.ApGroupsList(at.ApGroupID).band(bnd).TotalAssociatedClients += at.slot(s).AttachedClients
                        cur_controller.ApGroupsList(at.ApGroupID).band(bnd).TotalCleanAirInterferes += at.slot(s).PersistentDevices.Count
                        ' Start collection detailed channel stats here
                        If Not cur_controller.ApGroupsList(at.ApGroupID).band(bnd).Channelstats.ContainsKey(at.slot(s).Channel) Then
                            ' then we need to create an element 
                            cur_channel_stats = New ChannelStats
                            cur_channel_stats.Channel = at.slot(s).Channel
                            cur_controller.ApGroupsList(at.ApGroupID).band(bnd).Channelstats.add(at.slot(s).Channel, cur_channel_stats)
                        Else
                            ' otherwise retrieve the key (it exists)
                            cur_channel_stats = cur_controller.ApGroupsList(at.ApGroupID).band(bnd).Channelstats(at.slot(s).Channel)
                        End If
                        cur_channel_stats.AverageUtilization = at.slot(s).TotalUtilization
                        cur_channel_stats.AverageNeighCount = at.slot(s).NeighOnChannelCount
                        cur_channel_stats.AverageClientCount = at.slot(s).AttachedClients
                        ' Unlike the controller branch, an out-of-range power here is skipped
                        ' silently, so message 20022 is raised once per slot, not once per
                        ' grouping.
                        If at.slot(s).TXPowerLevels.Count > 0 And at.slot(s).Power > 0 _
                            And at.slot(s).Power <= at.slot(s).TXPowerLevels.Count Then
                            cur_channel_stats.AveragePower = at.slot(s).TXPowerLevels(at.slot(s).Power)
                        End If
                    End If
                    ' Flex group figures repeat the AP group steps, but the guard here only
                    ' requires a positive FlexGroupID and a non-empty FlexGroups list.
                    If at.FlexGroupID > 0 And cur_controller.FlexGroups.Count > 0 Then
                        cur_controller.FlexGroups(at.FlexGroupID).band(bnd).TotalAssociatedClients += at.slot(s).AttachedClients
                        cur_controller.FlexGroups(at.FlexGroupID).band(bnd).TotalCleanAirInterferes += at.slot(s).PersistentDevices.Count
                        ' Start collection detailed channel stats here
                        If Not cur_controller.FlexGroups(at.FlexGroupID).band(bnd).Channelstats.ContainsKey(at.slot(s).Channel) Then
                            ' then we need to create an element 
                            cur_channel_stats = New ChannelStats
                            cur_channel_stats.Channel = at.slot(s).Channel
                            cur_controller.FlexGroups(at.FlexGroupID).band(bnd).Channelstats.add(at.slot(s).Channel, cur_channel_stats)
                        Else
                            ' otherwise retrieve the key (it exists)
                            cur_channel_stats = cur_controller.FlexGroups(at.FlexGroupID).band(bnd).Channelstats(at.slot(s).Channel)
                        End If
                        cur_channel_stats.AverageUtilization = at.slot(s).TotalUtilization
                        cur_channel_stats.AverageNeighCount = at.slot(s).NeighOnChannelCount
                        cur_channel_stats.AverageClientCount = at.slot(s).AttachedClients
                        If at.slot(s).TXPowerLevels.Count > 0 And at.slot(s).Power > 0 _
                            And at.slot(s).Power <= at.slot(s).TXPowerLevels.Count Then
                            cur_channel_stats.AveragePower = at.slot(s).TXPowerLevels(at.slot(s).Power)
                        End If
                    End If
                    ' Each SNRLevel entry adds its Client_Count to either the low or the high
                    ' total and then to the histogram bucket that toSNRLevel picks for its dB.
                    For Each client_snr_level As SNRLevel In at.slot(s).SNRLevels
                        ' A reading of 25 dB or less with at least one client counts as low SNR.
                        ' For example, dB 20 with 3 clients sets LowSNRClients and adds 3 to
                        ' LowSNRClientsCount and to the group low totals.
                        If client_snr_level.dB <= 25 And client_snr_level.Client_Count > 0 Then
                            at.slot(s).LowSNRClients = True
                            at.slot(s).LowSNRClientsCount += client_snr_level.Client_Count
                            If at.ApGroupID > 0 And at.ApGroupID <= cur_controller.ApGroupsList.Count Then
                                cur_controller.ApGroupsList(at.ApGroupID).band(bnd).ClientLowSNRTotal += client_snr_level.Client_Count
                            End If
                            If at.FlexGroupID > 0 Then
                                cur_controller.FlexGroups(at.FlexGroupID).band(bnd).ClientLowSNRTotal += client_snr_level.Client_Count
                            End If
                        Else
                            ' Everything else lands here, including low-dB entries with zero
                            ' clients, which add nothing. For example, dB 30 with 4 clients adds 4
                            ' to HighSNRClientsCount.
                            at.slot(s).HighSNRClientsCount += client_snr_level.Client_Count
                            If at.ApGroupID > 0 And at.ApGroupID <= cur_controller.ApGroupsList.Count Then
                                cur_controller.ApGroupsList(at.ApGroupID).band(bnd).ClientHighSNRTotal += client_snr_level.Client_Count
                            End If
                            If at.FlexGroupID > 0 Then
                                cur_controller.FlexGroups(at.FlexGroupID).band(bnd).ClientHighSNRTotal += client_snr_level.Client_Count
                            End If
                        End If
                        ' The histogram update runs for every entry whatever its low/high class,
                        ' so TotalSNRClients equals the sum of all its buckets.
                        If at.ApGroupID > 0 And at.ApGroupID <= cur_controller.ApGroupsList.Count Then
                            With DirectCast(cur_controller.ApGroupsList(at.ApGroupID), APGroup)
                                .band(bnd).ClientSNRLevels(ap_functions.toSNRLevel(client_snr_level.dB)).Client_Count += client_snr_level.Client_Count
                                .band(bnd).TotalSNRClients += client_snr_level.Client_Count
                            End With
                        End If
                        If at.FlexGroupID > 0 Then
                            cur_controller.FlexGroups(at.FlexGroupID).band(bnd).clientSNRlevels(ap_functions.toSNRLevel(client_snr_level.dB)).Client_Count += client_snr_level.Client_Count
                            cur_controller.FlexGroups(at.FlexGroupID).band(bnd).TotalSNRClients += client_snr_level.Client_Count
                        End If

                        ' Controller-level SNR histograms are split by band only; the second pass
                        ' reads them back by bucket range.
                        If bnd = 0 Then
                            cur_controller.ClientSNRB(ap_functions.toSNRLevel(client_snr_level.dB)) += client_snr_level.Client_Count
                        Else
                            cur_controller.ClientSNRA(ap_functions.toSNRLevel(client_snr_level.dB)) += client_snr_level.Client_Count
                        End If
                    Next
                    ' RSSI readings update only the AP group and flex group histograms; the
                    ' controller-level signal arrays used in the second pass are only read in this
                    ' method.
                    For Each client_rssi_level As RSSILevel In at.slot(s).RSSILevels
                        ' Entries with a dB of 0 are ignored.
                        If client_rssi_level.dB <> 0 Then
                            If at.ApGroupID > 0 And at.ApGroupID <= cur_controller.ApGroupsList.Count Then
                                With DirectCast(cur_controller.ApGroupsList(at.ApGroupID), APGroup)
                                    .band(bnd).ClientRSSILevels(ap_functions.toRSSILevel(client_rssi_level.dB)).Client_Count += client_rssi_level.Client_Count
                                    .band(bnd).TotalRSSIClients += client_rssi_level.Client_Count
                                End With
                            End If
                            If at.FlexGroupID > 0 Then
                                cur_controller.FlexGroups(at.FlexGroupID).band(bnd).clientrssilevels(ap_functions.toRSSILevel(client_rssi_level.dB)).Client_Count += client_rssi_level.Client_Count
                                cur_controller.FlexGroups(at.FlexGroupID).band(bnd).TotalRSSIClients += client_rssi_level.Client_Count
                            End If
                        End If
                    Next
                    ' BusiestAPClients holds up to five AP IDs ordered by attached clients,
                    ' highest first, with -1 marking an empty position. This loop finds the first
                    ' position the slot beats and inserts there.
                    For apCount = 0 To 4
                        ' The stored entry is an AP ID used to index aps. Its count is taken from
                        ' that AP's slot on the same band, so radios are compared only within one
                        ' band.
                        If cur_controller.band(bnd).BusiestAPClients(apCount) <> -1 Then
                            ' if the client count is bigger than slot 0 but less than slot 1 then we need to shift all of the records between
                            ' the lower band slot and the higher band slot then put in the new controller, ap count and ap id
                            Dim br As Integer = SlotClientsForBand(MDIMain.CurrentConfigSet.aps(MDIMain.CurrentConfigSet.controllers(at.controllerID).band(bnd).BusiestAPClients(apCount)), bnd)
                            ' The comparison is strict, so on a tie the AP that was ranked earlier
                            ' keeps its place and the new one is tried at the next position. If it
                            ' beats none of five entries, it is not ranked.
                            If at.slot(s).AttachedClients > br Then
                                ' Entries from apCount to 3 shift down one place and the entry at
                                ' 4 drops off. For example, [7,3,-1,-1,-1] with a new AP 9 that
                                ' beats AP 3 at position 1 becomes [7,3,3,-1,-1], then
                                ' [7,9,3,-1,-1].
                                For i = 4 To apCount + 1 Step -1
                                    cur_controller.band(bnd).BusiestAPClients(i) = cur_controller.band(bnd).BusiestAPClients(i - 1)
                                Next
                                cur_controller.band(bnd).BusiestAPClients(apCount) = at.ID
                                Exit For
                            End If
                        Else
                            ' The first empty position takes the AP, so the list fills in
                            ' processing order until five are ranked.
                            cur_controller.band(bnd).BusiestAPClients(apCount) = at.ID
                            Exit For
                        End If
                    Next
                End If
            Next
        Next
        Dim cont As Integer
        ' Second pass: controllers are read from index 1 to Count. Band 1 receives the A/5
        ' counters and band 0 receives the B/2 counters throughout.
        For cont = 1 To MDIMain.CurrentConfigSet.controllers.Count
            Dim bnd As Integer
            For bnd = 0 To 1
                MDIMain.CurrentConfigSet.band(bnd).TotalAssociatedClients += MDIMain.CurrentConfigSet.controllers(cont).band(bnd).TotalAssociatedClients
                MDIMain.CurrentConfigSet.band(bnd).TotalCleanAirInterferes += MDIMain.CurrentConfigSet.controllers(cont).band(bnd).TotalCleanAirInterferes

            Next
            ' SNR buckets 1 to 5 form the controller's low-SNR total and buckets 6 to 10 form its
            ' high-SNR total. These sums are also added to the configuration totals.
            For i = 1 To 5
                MDIMain.CurrentConfigSet.controllers(cont).ClientLowSNRControllerB += MDIMain.CurrentConfigSet.controllers(cont).ClientSNRB(i)
                MDIMain.CurrentConfigSet.controllers(cont).ClientLowSNRControllerA += MDIMain.CurrentConfigSet.controllers(cont).ClientSNRA(i)
            Next
            MDIMain.CurrentConfigSet.band(1).ClientLowSNRTotal += MDIMain.CurrentConfigSet.controllers(cont).ClientLowSNRControllerA
            MDIMain.CurrentConfigSet.band(0).ClientLowSNRTotal += MDIMain.CurrentConfigSet.controllers(cont).ClientLowSNRControllerB
            For i = 6 To 10
                MDIMain.CurrentConfigSet.controllers(cont).ClientHighSNRControllerB += MDIMain.CurrentConfigSet.controllers(cont).ClientSNRB(i)
                MDIMain.CurrentConfigSet.controllers(cont).ClientHighSNRControllerA += MDIMain.CurrentConfigSet.controllers(cont).ClientSNRA(i)
            Next
            MDIMain.CurrentConfigSet.band(0).ClientHighSNRTotal += MDIMain.CurrentConfigSet.controllers(cont).ClientHighSNRControllerB
            MDIMain.CurrentConfigSet.band(1).ClientHighSNRTotal += MDIMain.CurrentConfigSet.controllers(cont).ClientHighSNRControllerA

            ' Signal-strength buckets 1 to 3 count as low RSSI and buckets 4 to 7 count as high
            ' RSSI, split the same way per band.
            For i = 1 To 3
                MDIMain.CurrentConfigSet.controllers(cont).ClientLowRSSIControlerA += MDIMain.CurrentConfigSet.controllers(cont).ClientSignalStregthA(i)
                MDIMain.CurrentConfigSet.controllers(cont).ClientLowRSSIControlerB += MDIMain.CurrentConfigSet.controllers(cont).ClientSignalStregthB(i)
            Next
            MDIMain.CurrentConfigSet.band(1).ClientLowRSSITotal += MDIMain.CurrentConfigSet.controllers(cont).ClientLowRSSIControlerA
            MDIMain.CurrentConfigSet.band(0).ClientLowRSSITotal += MDIMain.CurrentConfigSet.controllers(cont).ClientLowRSSIControlerB

            For i = 4 To 7
                MDIMain.CurrentConfigSet.controllers(cont).ClientHighRSSIControlerB += MDIMain.CurrentConfigSet.controllers(cont).ClientSignalStregthB(i)
                MDIMain.CurrentConfigSet.controllers(cont).ClientHighRSSIControlerA += MDIMain.CurrentConfigSet.controllers(cont).ClientSignalStregthA(i)
            Next
            MDIMain.CurrentConfigSet.band(1).ClientHighRSSITotal += MDIMain.CurrentConfigSet.controllers(cont).ClientHighRSSIControlerA
            MDIMain.CurrentConfigSet.band(0).ClientHighRSSITotal += MDIMain.CurrentConfigSet.controllers(cont).ClientHighRSSIControlerB

            ' The full ten-bucket SNR histogram is copied into the configuration band totals, and
            ' TotalSNRClients gets every bucket's count.
            For i = 1 To 10
                MDIMain.CurrentConfigSet.band(0).ClientSNRTotal(i) += MDIMain.CurrentConfigSet.controllers(cont).ClientSNRB(i)
                MDIMain.CurrentConfigSet.band(1).ClientSNRTotal(i) += MDIMain.CurrentConfigSet.controllers(cont).ClientSNRA(i)

                MDIMain.CurrentConfigSet.band(1).TotalSNRClients += MDIMain.CurrentConfigSet.controllers(cont).ClientSNRA(i)
                MDIMain.CurrentConfigSet.band(0).TotalSNRClients += MDIMain.CurrentConfigSet.controllers(cont).ClientSNRB(i)
            Next
            ' The seven signal-strength buckets are added the same way, and TotalRSSIClients is
            ' their sum across controllers.
            For i = 1 To 7
                MDIMain.CurrentConfigSet.band(1).ClientSignalStregthTotal(i) += MDIMain.CurrentConfigSet.controllers(cont).ClientSignalStregthA(i)
                MDIMain.CurrentConfigSet.band(0).ClientSignalStregthTotal(i) += MDIMain.CurrentConfigSet.controllers(cont).ClientSignalStregthB(i)

                MDIMain.CurrentConfigSet.band(1).TotalRSSIClients += MDIMain.CurrentConfigSet.controllers(cont).ClientSignalStregthA(i)
                MDIMain.CurrentConfigSet.band(0).TotalRSSIClients += MDIMain.CurrentConfigSet.controllers(cont).ClientSignalStregthB(i)
            Next
            ' The AP count is the sum of the controller's per-mode counters, so an AP is counted
            ' only if its mode is one of these seven.
            MDIMain.CurrentConfigSet.stats.TotalAPs += MDIMain.CurrentConfigSet.controllers(cont).LocalCount + MDIMain.CurrentConfigSet.controllers(cont).Reapcount + MDIMain.CurrentConfigSet.controllers(cont).HReapcount + MDIMain.CurrentConfigSet.controllers(cont).MonitorCount + MDIMain.CurrentConfigSet.controllers(cont).RogueDetectCount + MDIMain.CurrentConfigSet.controllers(cont).SnifferCount + MDIMain.CurrentConfigSet.controllers(cont).BridgeCount

            ' Auto and manual RF channel and power counts are mapped to bands by their suffix: 5
            ' goes to band 1 and 2 goes to band 0.
            MDIMain.CurrentConfigSet.band(1).TotalAutoRFPowerCount += MDIMain.CurrentConfigSet.controllers(cont).AutoRFPowerCount5
            MDIMain.CurrentConfigSet.band(0).TotalAutoRFPowerCount += MDIMain.CurrentConfigSet.controllers(cont).AutoRFPowerCount2

            MDIMain.CurrentConfigSet.band(1).TotalAutoRFChannelCount += MDIMain.CurrentConfigSet.controllers(cont).AutoRFChannelCount5
            MDIMain.CurrentConfigSet.band(0).TotalAutoRFChannelCount += MDIMain.CurrentConfigSet.controllers(cont).AutoRFChannelCount2

            MDIMain.CurrentConfigSet.band(0).TotalManualChannelCount += MDIMain.CurrentConfigSet.controllers(cont).ManualChannelCount2
            MDIMain.CurrentConfigSet.band(1).TotalManualChannelCount += MDIMain.CurrentConfigSet.controllers(cont).ManualChannelCount5

            MDIMain.CurrentConfigSet.band(0).TotalManualPowerCount += MDIMain.CurrentConfigSet.controllers(cont).ManualPowerCount2
            MDIMain.CurrentConfigSet.band(1).TotalManualPowerCount += MDIMain.CurrentConfigSet.controllers(cont).ManualPowerCount5
        Next
    End Sub

    ''' <summary>
    ''' Returns AttachedClients of the first slot (0 before 1) whose Band equals bnd, or 0 when
    ''' neither slot is on that band. For example, an AP with slot 0 on band 1 and slot 1 on band 0
    ''' returns slot 1's count for bnd 0.
    ''' </summary>
    Friend Function SlotClientsForBand(ByVal a As ap, ByVal bnd As Integer) As Integer
        For sl = 0 To 1
            If a.slot(sl).Band = bnd Then Return a.slot(sl).AttachedClients
        Next
        Return 0
    End Function
End Module
