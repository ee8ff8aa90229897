' Scores the RF health of every access point radio in the loaded configuration and rolls each
' score into per-group, per-flex-group and per-controller tallies. For each radio it resets a set
' of sub-metrics to 100, lowers them using co-channel and side-channel neighbours, CleanAir noise,
' interference, client SNR and persistent-device readings, then lets SelectWorstMetric turn them
' into one Health value. All thresholds come from the form's track bars, and raw readings are
' clamped to each bar pair and rescaled to 0–100. The tallies read only Health, so it must be set
' before the totals are filled in, and the counters are only added to here, never cleared.
Partial Public Class rfproblemfinder
    Inherits System.Windows.Forms.Form

#Region "RF Health"
    ''' <summary>
    ''' Works radio by radio on MDIMain.CurrentConfigSet.aps in place. The outer loop is over the
    ''' radio slot, so every AP's slot 0 is scored before any slot 1. The neighbour data it reads
    ''' comes from the other APs' configuration, not from their RFHealth. That means the order of
    ''' APs does not change any score.
    ''' </summary>
    Public Sub CalculateAPHealth()
        Dim primarySlot, secondarySlot, primaryController, secondaryController, channelValueDiff, clientCount, clientCountBelowThreshold As Integer
        ' These scratch values are declared once for the whole method, so a value can carry over
        ' between neighbours and APs when a branch skips assigning it. clientCount and
        ' channelNumber are also reused as score holders in later sections.
        Dim apNearPower, apNearPowerOriginal, apNearUtilization, averagePowerLevel, maxTXPower, minTXPower, configuredTXPower, levelDiff, neighborUtilization As Integer
        Dim apNearChannel As Integer
        Dim currAp As ap
        Try
            ' Slot 0 is treated as the narrow-channel band below, with a side-channel reach of
            ' four channels. Slot 1 picks its reach from ChannelWidth.
            For slot = 0 To 1
                For Each currAp In MDIMain.CurrentConfigSet.aps
                    With currAp
                        ' Health starts at 0 and every sub-metric at 100, meaning no problem
                        ' found. Each section below can only lower a sub-metric from here. A radio
                        ' that fails the gate below keeps 100 for the first three sections and for
                        ' SNR.
                        .slot(slot).RFHealth.Health = 0
                        .slot(slot).RFHealth.NeighborCoChannel = 100
                        .slot(slot).RFHealth.NeighborChannelUtilzation = 100
                        .slot(slot).RFHealth.NoiseSameChannel = 100
                        .slot(slot).RFHealth.NoiseSideChannel = 100
                        .slot(slot).RFHealth.InterferenceSameChannel = 100
                        .slot(slot).RFHealth.InterferenceSideChannel = 100
                        .slot(slot).RFHealth.LowSNRClients = 100
                        .slot(slot).RFHealth.PDA = 100
                        .slot(slot).RFHealth.RadioUtilization = 100
                        .slot(slot).RFHealth.SideChannel = 100
                        ' Sections 1, 2, 3 and 7 need a radio that is up, serving clients and has
                        ' RF data. Sections 4 and 5 further down run for every radio regardless.
                        If .slot(slot).radioUp And .slot(slot).servicingClients And .slot(slot).RFInfo Then

                            'SECTION 1: Neighbor Co Channel, Neighbor Channel Utilization
                            For primarySlot = 0 To .slot(slot).nearPower.Count - 1
                                ' A neighbour whose MAC does not match any AP returns -1 and is
                                ' ignored. Its power and slot entries are skipped with it.
                                secondaryController = FindAPbyRadioMac(.slot(slot).nearMac(primarySlot))
                                If Not secondaryController = -1 Then
                                    secondarySlot = .slot(slot).nearSlot(primarySlot)
                                    apNearChannel = MDIMain.CurrentConfigSet.aps(secondaryController).slot(secondarySlot).Channel
                                    ' A neighbour on exactly the same channel counts toward
                                    ' co-channel and utilization. Any other neighbour in the same
                                    ' band counts as side channel.
                                    If .slot(slot).Channel = apNearChannel Then
                                        'get kick-off power level and utilzation
                                        apNearPowerOriginal = .slot(slot).nearPower(primarySlot)
                                        ' The heard power is clamped to the co-channel slider
                                        ' range before scaling, so readings outside the range
                                        ' score as the nearest end.
                                        If apNearPowerOriginal >= trkAPonChannelMax.Value Then
                                            apNearPower = trkAPonChannelMax.Value
                                        ElseIf apNearPowerOriginal <= trkAPonChannelMin.Value Then
                                            apNearPower = trkAPonChannelMin.Value
                                        Else
                                            apNearPower = .slot(slot).nearPower(primarySlot)
                                        End If
                                        ' Rescales the clamped power to a 0–100 share of the
                                        ' slider range. Example: with min -80, max -50 and power
                                        ' -60, the result is 20*100/30 = 66.7, stored as 67.
                                        averagePowerLevel = (apNearPower - trkAPonChannelMin.Value) * 100 / (Math.Abs(trkAPonChannelMax.Value - trkAPonChannelMin.Value))
                                        apNearUtilization = MDIMain.CurrentConfigSet.aps(secondaryController).slot(secondarySlot).TotalUtilization
                                        ' Neighbour utilization is capped at the worst-channel
                                        ' slider and then expressed as a percentage of it.
                                        apNearUtilization = IIf(apNearUtilization > trkWorstChannelUT.Value, trkWorstChannelUT.Value, apNearUtilization)
                                        apNearUtilization = apNearUtilization * 100 / trkWorstChannelUT.Value
                                        ' A loud, busy neighbour lowers the score most. Example:
                                        ' power 67% and utilization 100% give 100 - 0.67*100 = 33.
                                        neighborUtilization = 100 - (averagePowerLevel / 100) * apNearUtilization
                                        ' Only the worst neighbour counts for utilization, so the
                                        ' metric keeps the minimum over all co-channel neighbours.
                                        If .slot(slot).RFHealth.NeighborChannelUtilzation > neighborUtilization Then
                                            .slot(slot).RFHealth.NeighborChannelUtilzation = neighborUtilization
                                        End If
                                        'Power delta
                                        If MDIMain.CurrentConfigSet.aps(secondaryController).slot(secondarySlot).TXPowerLevels.Count > 0 And _
                                            MDIMain.CurrentConfigSet.aps(secondaryController).slot(secondarySlot).Power <= MDIMain.CurrentConfigSet.aps(secondaryController).slot(secondarySlot).TXPowerLevels.Count And _
                                            MDIMain.CurrentConfigSet.aps(secondaryController).slot(secondarySlot).Power > 0 Then
                                            ' TXPowerLevels is indexed from 1, matching the
                                            ' 1..Count check on Power above. Entry 1 is taken as
                                            ' maximum power and the last entry as minimum. Power
                                            ' selects the configured level.
                                            maxTXPower = MDIMain.CurrentConfigSet.aps(secondaryController).slot(secondarySlot).TXPowerLevels(1)
                                            minTXPower = MDIMain.CurrentConfigSet.aps(secondaryController).slot(secondarySlot).TXPowerLevels( _
                                                         MDIMain.CurrentConfigSet.aps(secondaryController).slot(secondarySlot).TXPowerLevels.Count)
                                            configuredTXPower = MDIMain.CurrentConfigSet.aps(secondaryController).slot(secondarySlot).TXPowerLevels(MDIMain.CurrentConfigSet.aps(secondaryController).slot(secondarySlot).Power)
                                            ' Reduces the heard power by how far the neighbour is
                                            ' turned down from its maximum. The result is clamped
                                            ' to the slider range again before rescaling.
                                            levelDiff = apNearPower - Math.Abs(maxTXPower - configuredTXPower)
                                            Select Case levelDiff
                                                Case Is >= trkAPonChannelMax.Value
                                                    levelDiff = trkAPonChannelMax.Value
                                                Case Is <= trkAPonChannelMin.Value
                                                    levelDiff = trkAPonChannelMin.Value
                                            End Select
                                            averagePowerLevel = (levelDiff - trkAPonChannelMin.Value) * 100 / (Math.Abs(trkAPonChannelMax.Value - trkAPonChannelMin.Value))
                                            ' Unlike utilization, every co-channel neighbour
                                            ' subtracts its own power share, so the penalties add
                                            ' up. The result is floored at 0. Example: two
                                            ' neighbours at 60% each take 100 to 0.
                                            If .slot(slot).RFHealth.NeighborCoChannel - averagePowerLevel > 0 Then
                                                .slot(slot).RFHealth.NeighborCoChannel -= averagePowerLevel
                                            Else
                                                .slot(slot).RFHealth.NeighborCoChannel = 0
                                            End If

                                        End If
                                    ' The band is compared using the neighbour's slot taken from
                                    ' nearSlot, the same index as secondarySlot.
                                    ElseIf .slot(slot).Band = MDIMain.CurrentConfigSet.aps(secondaryController).slot(currAp.slot(slot).nearSlot(primarySlot)).Band Then
                                        'Side channel
                                        channelValueDiff = Math.Abs(.slot(slot).Channel - MDIMain.CurrentConfigSet.aps(secondaryController).slot(secondarySlot).Channel)
                                        ' Only channels 1 to 4 apart count as side channel; a
                                        ' difference of 5 or more is ignored.
                                        If channelValueDiff < 5 And channelValueDiff > 0 Then
                                            If MDIMain.CurrentConfigSet.aps(secondaryController).slot(secondarySlot).TXPowerLevels.Count > 0 And _
                                                MDIMain.CurrentConfigSet.aps(secondaryController).slot(secondarySlot).Power <= MDIMain.CurrentConfigSet.aps(secondaryController).slot(secondarySlot).TXPowerLevels.Count And _
                                                MDIMain.CurrentConfigSet.aps(secondaryController).slot(secondarySlot).Power > 0 Then
                                                With MDIMain.CurrentConfigSet.aps(secondaryController)
                                                    maxTXPower = .slot(secondarySlot).TXPowerLevels(1)
                                                    minTXPower = .slot(secondarySlot).TXPowerLevels(.slot(secondarySlot).TXPowerLevels.Count)
                                                    configuredTXPower = .slot(secondarySlot).TXPowerLevels(.slot(secondarySlot).Power)
                                                    If maxTXPower > 0 Then
                                                        ' Expresses the neighbour's configured power above
                                                        ' its minimum as a percentage of its maximum level.
                                                        ' It is left unchanged when the power table check
                                                        ' fails or the maximum is not positive.
                                                        levelDiff = (configuredTXPower - minTXPower) * 100 / maxTXPower
                                                    End If
                                                End With
                                            End If

                                            ' Same clamp-and-rescale of heard power as the
                                            ' co-channel branch, written with Math.Min and
                                            ' Math.Max.
                                            apNearPower = Math.Max(trkAPonChannelMin.Value, Math.Min(trkAPonChannelMax.Value, CInt(.slot(slot).nearPower(primarySlot))))
                                            averagePowerLevel = (apNearPower - trkAPonChannelMin.Value) * 100 / (Math.Abs(trkAPonChannelMax.Value - trkAPonChannelMin.Value))
                                            If .slot(slot).Band = 0 Then
                                                ' Weight (5 - diff)*20/100 fades the penalty with
                                                ' distance: 0.8 at one channel apart, 0.2 at four.
                                                ' Example: power 50%, levelDiff 60 and diff 2 give
                                                ' 100 - 0.5*60*0.6 = 82.
                                                clientCount = 100 - (averagePowerLevel / 100 * levelDiff * ((5 - channelValueDiff) * 20 / 100))
                                                If .slot(slot).RFHealth.SideChannel > clientCount Then
                                                    .slot(slot).RFHealth.SideChannel = clientCount
                                                End If
                                            Else
                                                ' Other bands depend on the radio's own channel
                                                ' width. Widths other than 40 and 20 leave
                                                ' SideChannel untouched.
                                                Select Case Val(.slot(slot).ChannelWidth)
                                                    Case 40
                                                        ' InStr is non-zero when the extension channel text
                                                        ' appears inside the neighbour's channel text. Only
                                                        ' then is the 40 MHz penalty applied.
                                                        If InStr(MDIMain.CurrentConfigSet.aps(secondaryController).slot(secondarySlot).Channel, .slot(slot).ExtensionChannel) Then
                                                            ' Here the power share is divided by 100 before
                                                            ' subtracting, so this case removes at most one
                                                            ' point.
                                                            clientCount = 100 - (averagePowerLevel / 100)
                                                            If .slot(slot).RFHealth.SideChannel > clientCount Then
                                                                .slot(slot).RFHealth.SideChannel = clientCount
                                                            End If
                                                        End If
                                                    Case 20
                                                        ' For 20 MHz the full power share, less 0.36, is
                                                        ' subtracted without distance weighting.
                                                        clientCount = 100 - (averagePowerLevel - 0.36)
                                                        If .slot(slot).RFHealth.SideChannel > clientCount Then
                                                            .slot(slot).RFHealth.SideChannel = clientCount
                                                        End If
                                                End Select

                                            End If
                                        End If
                                    End If
                                End If
                            Next
                            ' Radio's own utilization is capped at the worst-channel slider, then
                            ' inverted into a score. Example: worst 60 and utilization 30 give 100
                            ' - 50 = 50.
                            .slot(slot).RFHealth.RadioUtilization = IIf(.slot(slot).TotalUtilization > trkWorstChannelUT.Value, trkWorstChannelUT.Value, .slot(slot).TotalUtilization)
                            .slot(slot).RFHealth.RadioUtilization = 100 - (.slot(slot).RFHealth.RadioUtilization * 100 / trkWorstChannelUT.Value)

                            'SECTION 2: Noise Same Channel, Noise Side Channel (cleanAir noise)
                            For Each aChannelNoise As ChannnelNoise In .slot(slot).ChannelNoise
                                channelValueDiff = Math.Abs(aChannelNoise.Channel_Num - .slot(slot).Channel)
                                ' Only negative dBm readings are used; zero or positive entries
                                ' leave every noise metric unchanged.
                                If aChannelNoise.dBm < 0.0 Then
                                    Dim noisePower = aChannelNoise.dBm
                                    Dim averageNoise As Integer
                                    If noisePower >= trkNoiseMax.Value Then
                                        averageNoise = trkNoiseMax.Value
                                    ElseIf noisePower <= trkNoiseMin.Value Then
                                        averageNoise = trkNoiseMin.Value
                                    Else
                                        averageNoise = aChannelNoise.dBm
                                    End If

                                    ' Slot 0 weights side-channel noise by distance. Slot 1
                                    ' instead uses a width-dependent reach with no weighting.
                                    If slot = 0 Then
                                        If channelValueDiff = 0 Then
                                            'Noise same channel
                                            If aChannelNoise.Channel_Num = .slot(slot).Channel Then
                                                ' Higher noise gives a lower score. Example: min
                                                ' -95, max -60 and noise -70 give 100 - 25*100/35 =
                                                ' 28.6, stored as 29. The assignment replaces rather
                                                ' than takes the minimum, so the last same-channel
                                                ' entry wins.
                                                averageNoise = 100 - ((averageNoise - trkNoiseMin.Value) * 100 / (Math.Abs(trkNoiseMax.Value - trkNoiseMin.Value)))
                                                .slot(slot).RFHealth.NoiseSameChannel = averageNoise
                                            End If
                                        ElseIf channelValueDiff < 5 Then   'Side channel
                                            ' Same scaling as same-channel noise, multiplied by
                                            ' the 0.8–0.2 distance weight before subtracting from
                                            ' 100. NoiseSideChannel keeps the lowest result.
                                            averageNoise = 100 - ((((averageNoise - trkNoiseMin.Value) * 100) / (Math.Abs(trkNoiseMax.Value - trkNoiseMin.Value))) * ((5 - channelValueDiff) * 20 / 100))
                                            If .slot(slot).RFHealth.NoiseSideChannel > averageNoise Then
                                                .slot(slot).RFHealth.NoiseSideChannel = averageNoise
                                            End If
                                        End If
                                    Else
                                        If channelValueDiff = 0 Then
                                            'Noise same channel
                                            If aChannelNoise.Channel_Num = .slot(slot).Channel Then
                                                averageNoise = 100 - ((averageNoise - trkNoiseMin.Value) * 100) / (Math.Abs(trkNoiseMax.Value - trkNoiseMin.Value))
                                                .slot(slot).RFHealth.NoiseSameChannel = averageNoise
                                            End If
                                        Else
                                            ' Reach by width: 80 MHz reaches up to 12 channels
                                            ' away and 40 MHz up to 4. For 20 MHz, neighbours up
                                            ' to 4 away are counted after a 36 dB reduction. Other
                                            ' widths score 100.
                                            Select Case Val(.slot(slot).ChannelWidth)
                                                Case 80
                                                    If channelValueDiff <= 12 Then
                                                        averageNoise = 100 - ((averageNoise - trkNoiseMin.Value) * 100 / Math.Abs(trkNoiseMax.Value - trkNoiseMin.Value))
                                                    Else
                                                        averageNoise = 100
                                                    End If
                                                Case 40
                                                    If channelValueDiff <= 4 Then
                                                        averageNoise = 100 - ((averageNoise - trkNoiseMin.Value) * 100 / Math.Abs(trkNoiseMax.Value - trkNoiseMin.Value))
                                                    Else
                                                        averageNoise = 100
                                                    End If
                                                Case 20
                                                    If channelValueDiff <= 4 Then
                                                        ' Starts again from the raw dBm, not the clamped
                                                        ' value. It lowers the reading by 36 and clamps
                                                        ' again before rescaling.
                                                        averageNoise = aChannelNoise.dBm - 36
                                                        Select Case averageNoise
                                                            Case Is >= trkNoiseMax.Value
                                                                averageNoise = trkNoiseMax.Value
                                                            Case Is <= trkNoiseMin.Value
                                                                averageNoise = trkNoiseMin.Value
                                                        End Select
                                                        averageNoise = 100 - ((averageNoise - trkNoiseMin.Value) * 100 / Math.Abs(trkNoiseMax.Value - trkNoiseMin.Value))
                                                    Else
                                                        averageNoise = 100
                                                    End If
                                                Case Else
                                                    averageNoise = 100
                                            End Select

                                        End If
                                        'Noise side channel
                                        If channelValueDiff <> 0 AndAlso .slot(slot).RFHealth.NoiseSideChannel > averageNoise Then
                                            ' The side-channel score for slot 1 keeps the minimum
                                            ' over all non-zero channel differences. Out-of-reach
                                            ' entries produce 100 and so never lower it.
                                            .slot(slot).RFHealth.NoiseSideChannel = averageNoise
                                        End If
                                    End If
                                End If
                            Next

                            'SECTION 3: Interference same channel, Interference side channel
                            Dim aChannelInterference As ChannnelInterference
                            For Each aChannelInterference In .slot(slot).ChannelInterference
                                channelValueDiff = Math.Abs(.slot(slot).Channel - aChannelInterference.Channel_Num)
                                Dim channelNumber, averageInterference, interferencePower, interferencePercentage As Integer
                                ' Interference power is clamped to the interference slider range.
                                ' It is rescaled to 0–100 further down.
                                Select Case aChannelInterference.power
                                    Case Is >= trkInterferenceMax.Value
                                        averageInterference = trkInterferenceMax.Value
                                    Case Is <= trkInterferenceMin.Value
                                        averageInterference = trkInterferenceMin.Value
                                    Case Else
                                        averageInterference = aChannelInterference.power
                                End Select

                                ' Duty percentage is capped at 30, so 30% or more counts as full
                                ' weight in the next scaling.
                                If aChannelInterference.percentage >= 30 Then
                                    interferencePercentage = 30
                                Else
                                    interferencePercentage = aChannelInterference.percentage
                                End If

                                interferencePower = (averageInterference - trkInterferenceMin.Value) * 100 / (Math.Abs(trkInterferenceMax.Value - trkInterferenceMin.Value))

                                ' Example: power -60 with range -100 to -50 gives 80. Percentage
                                ' 15 gives 50, so channelNumber becomes 80*0.5 = 40 and a
                                ' same-channel entry scores 60.
                                channelNumber = (interferencePercentage * 100) / 30

                                channelNumber = interferencePower * (channelNumber / 100)
                                ' Same-channel interference is assigned, not minimised, so the
                                ' last matching entry decides the score.
                                If channelValueDiff = 0 Then
                                    'Interference same channel
                                    .slot(slot).RFHealth.InterferenceSameChannel = 100 - channelNumber
                                ElseIf slot = 0 Then
                                    If channelValueDiff < 5 Then
                                        ' Slot 0 side channels up to 4 apart use the same 0.8–0.2
                                        ' distance weight as noise. The metric keeps the lowest
                                        ' score.
                                        channelNumber = 100 - channelNumber * ((5 - channelValueDiff) * 20 / 100)
                                        If .slot(slot).RFHealth.InterferenceSideChannel > channelNumber Then
                                            .slot(slot).RFHealth.InterferenceSideChannel = channelNumber
                                        End If
                                    End If
                                Else
                                    ' Slot 1 reach: 80 MHz counts up to 12 channels away and 40
                                    ' MHz up to 4. 20 MHz counts only a difference of exactly 4,
                                    ' using raw power less 36. Anything else scores 100.
                                    Select Case Val(.slot(slot).ChannelWidth)
                                        Case 80
                                            If channelValueDiff > 12 Then
                                                channelNumber = 100
                                            Else
                                                channelNumber = 100 - channelNumber
                                            End If
                                        Case 40
                                            If channelValueDiff > 4 Then
                                                channelNumber = 100
                                            Else
                                                channelNumber = 100 - channelNumber
                                            End If
                                        Case 20
                                            ' Recomputes both power and duty share from the raw
                                            ' reading for this case. It does not reuse
                                            ' channelNumber from above.
                                            If channelValueDiff = 4 Then
                                                interferencePower = aChannelInterference.power - 36
                                                Select Case interferencePower
                                                    Case Is >= trkInterferenceMax.Value
                                                        interferencePower = trkInterferenceMax.Value
                                                    Case Is <= trkInterferenceMin.Value
                                                        interferencePower = trkInterferenceMin.Value
                                                End Select
                                                interferencePower = (interferencePower - trkInterferenceMin.Value) * 100 / (Math.Abs(trkInterferenceMax.Value - trkInterferenceMin.Value))

                                                channelNumber = interferencePercentage * 100 / 30
                                                channelNumber = 100 - interferencePower * (channelNumber / 100)
                                            Else
                                                channelNumber = 100
                                            End If
                                        Case Else
                                            channelNumber = 100
                                    End Select
                                    'Interference side channel
                                    If .slot(slot).RFHealth.InterferenceSideChannel > channelNumber Then
                                        .slot(slot).RFHealth.InterferenceSideChannel = channelNumber
                                    End If
                                End If
                            Next

                            'SECTION 7: Low Number of SNR Clients
                            Dim lowSNRClients As Integer = 0
                            clientCount = 0
                            ' Totals all clients and counts those at 20 dB SNR or below. Each
                            ' SNRLevel entry contributes its Client_Count to one or both sums.
                            For Each aSNRLevel As SNRLevel In .slot(slot).SNRLevels

                                clientCount += aSNRLevel.Client_Count

                                If aSNRLevel.dB <= 20 Then
                                    lowSNRClients += aSNRLevel.Client_Count
                                End If
                            Next
                            ' Below the minimum client count the metric stays at 100, so a few
                            ' clients cannot drag it down. Example: 40 clients with 10 at low SNR
                            ' give 100 - 25 = 75.
                            If clientCount >= trkMinClientCount.Value Then
                                .slot(slot).RFHealth.LowSNRClients = 100 - (lowSNRClients * 100 / clientCount)
                            Else
                                .slot(slot).RFHealth.LowSNRClients = 100
                            End If
                        End If

                        'SECTION 4 & 5
                        For primaryController = 0 To 1
                            ' Persistent devices from both radios of the AP are compared against
                            ' this slot's channel. A device reported on either radio can therefore
                            ' lower either radio's PDA score.
                            For Each currDevice As CleanAirDevice In .slot(primaryController).PersistentDevices

                                clientCountBelowThreshold = 0
                                channelValueDiff = Math.Abs(.slot(slot).Channel - currDevice.Channel)
                                If currDevice.DC >= trkPDAMaxDC.Value Then
                                    clientCount = trkPDAMaxDC.Value
                                End If
                                clientCount = currDevice.DC * 100 / trkPDAMaxDC.Value
                                Dim rssi As Integer
                                Select Case currDevice.RSSI
                                    Case Is >= trkInterferenceMax.Value
                                        rssi = trkInterferenceMax.Value
                                    Case Is <= trkInterferenceMin.Value
                                        rssi = trkInterferenceMin.Value
                                    Case Else
                                        rssi = currDevice.RSSI
                                End Select
                                ' RSSI is clamped and rescaled with the interference sliders, not
                                ' a separate range.
                                rssi = (Math.Abs(rssi - trkInterferenceMin.Value) * 100) / (Math.Abs(trkInterferenceMax.Value - trkInterferenceMin.Value))

                                ' Duty cycle and signal share combine into the score. Example: DC
                                ' 50 and rssi share 80 give 100 - 0.5*80 = 60.
                                clientCountBelowThreshold = 100 - ((currDevice.DC / 100) * rssi)

                                'PDA same channel
                                If channelValueDiff = 0 Then
                                    If .slot(slot).RFHealth.PDA > clientCountBelowThreshold Then
                                        .slot(slot).RFHealth.PDA = clientCountBelowThreshold
                                    End If
                                ElseIf slot = 0 Then
                                    If channelValueDiff < 5 Then
                                        ' Slot 0 side channels up to 4 apart use the 0.8–0.2
                                        ' distance weight before the minimum is kept.
                                        clientCountBelowThreshold = 100 - (currDevice.DC / 100 * rssi * ((5 - channelValueDiff) * 20 / 100))
                                        If .slot(slot).RFHealth.PDA > clientCountBelowThreshold Then
                                            .slot(slot).RFHealth.PDA = clientCountBelowThreshold
                                        End If
                                    End If
                                Else
                                    ' Slot 1 reach by width: 80 MHz up to 12 channels apart and 40
                                    ' MHz up to 8, both unweighted. 20 MHz counts up to 4 after a
                                    ' 36 dB reduction. Other widths add nothing.
                                    Select Case Val(.slot(slot).ChannelWidth)
                                        Case 80
                                            If channelValueDiff <= 12 Then
                                                If .slot(slot).RFHealth.PDA > clientCountBelowThreshold Then
                                                    .slot(slot).RFHealth.PDA = clientCountBelowThreshold
                                                End If
                                            End If
                                        Case 40
                                            If channelValueDiff <= 8 Then
                                                If .slot(slot).RFHealth.PDA > clientCountBelowThreshold Then
                                                    .slot(slot).RFHealth.PDA = clientCountBelowThreshold
                                                End If
                                            End If
                                        Case 20
                                            If channelValueDiff < 5 Then
                                                ' Starts again from raw RSSI lowered by 36, clamped
                                                ' to the interference range and rescaled. The same
                                                ' duty-cycle formula then applies.
                                                rssi = currDevice.RSSI - 36
                                                rssi = Math.Max(trkInterferenceMin.Value, Math.Min(trkInterferenceMax.Value, rssi))
                                                rssi = (Math.Abs(rssi - trkInterferenceMin.Value) * 100) / (Math.Abs(trkInterferenceMax.Value - trkInterferenceMin.Value))
                                                clientCountBelowThreshold = 100 - ((currDevice.DC / 100) * rssi)
                                                If .slot(slot).RFHealth.PDA > clientCountBelowThreshold Then
                                                    .slot(slot).RFHealth.PDA = clientCountBelowThreshold
                                                End If
                                            End If
                                    End Select
                                End If
                            Next
                        Next
                        'Health
                        If Not IsValidHealth(.slot(slot).RFHealth) Then
                        End If
                        ' SelectWorstMetric receives both the Health field and the full record.
                        ' Everything below reads Health only after this call.
                        SelectWorstMetric(.slot(slot).RFHealth.Health, .slot(slot).RFHealth)

                        'Now fill in the totals
                        If .controllerID > 0 Then
                            ' ApGroupsList is indexed from 1 here, so the group id must lie
                            ' between 1 and the list count. Group tallies are only made for APs
                            ' with a positive controllerID.
                            If .ApGroupID > 0 And .ApGroupID <= MDIMain.CurrentConfigSet.controllers(.controllerID).ApGroupsList.Count Then
                                With CType(MDIMain.CurrentConfigSet.controllers(.controllerID).ApGroupsList(.ApGroupID), APGroup)
                                    ' Banding used by every tally below: under 40 is low, over 65
                                    ' is high, and 40 to 65 inclusive is medium.
                                    If currAp.slot(slot).RFHealth.Health < 40 Then
                                        .band(slot).APLowCount += 1
                                    ElseIf currAp.slot(slot).RFHealth.Health > 65 Then
                                        .band(slot).APHighCount += 1
                                    Else
                                        .band(slot).APMediumCount += 1
                                    End If
                                    ' HealthOveralAverage receives a plain sum of Health values.
                                    ' Together with the three counts it yields the mean.
                                    .band(slot).HealthOveralAverage += currAp.slot(slot).RFHealth.Health
                                End With
                            End If
                        ElseIf MDIMain.CurrentConfigSet.ngcontrollers.Count > 0 Then
                            ' Used only when the AP has no positive controllerID and
                            ' next-generation controllers exist. The AP's group is looked up in
                            ' its NG controller's group list.
                            If currAp.NGcontrollerID > -1 AndAlso Not currAp.ApGroupID = 0 And MDIMain.CurrentConfigSet.ngcontrollers(currAp.NGcontrollerID).ApGroupsList.Count > 0 Then
                                With CType(MDIMain.CurrentConfigSet.ngcontrollers(currAp.NGcontrollerID).ApGroupsList(currAp.ApGroupID), APGroup)
                                    If currAp.slot(slot).RFHealth.Health < 40 Then
                                        .band(slot).APLowCount += 1
                                    ElseIf currAp.slot(slot).RFHealth.Health > 65 Then
                                        .band(slot).APHighCount += 1
                                    Else
                                        .band(slot).APMediumCount += 1
                                    End If
                                    .band(slot).HealthOveralAverage += currAp.slot(slot).RFHealth.Health
                                End With

                            End If

                        End If

                        ' FlexGroupID is combined bitwise with the Boolean from isFlexAP, so the
                        ' test passes when the id is non-zero and isFlexAP is true. The flex group
                        ' is looked up on controllers(controllerID).
                        If currAp.FlexGroupID And isFlexAP(currAp) Then
                            With CType(MDIMain.CurrentConfigSet.controllers(currAp.controllerID).FlexGroups(currAp.FlexGroupID), FlexGroup)
                                If currAp.slot(slot).RFHealth.Health < 40 Then
                                    .band(slot).APLowCount += 1
                                ElseIf currAp.slot(slot).RFHealth.Health > 65 Then
                                    .band(slot).APHighCount += 1
                                Else
                                    .band(slot).APMediumCount += 1
                                End If
                                .band(slot).HealthOveralAverage += currAp.slot(slot).RFHealth.Health
                                .JoinedAPs += 1
                            End With
                        End If
                        ' Controller totals are independent of the group tallies above, so one
                        ' radio can be counted in its group and in its controller.
                        If currAp.controllerID <> 0 Then
                            With CType(MDIMain.CurrentConfigSet.controllers(currAp.controllerID), controller)
                                If currAp.slot(slot).RFHealth.Health < 40 Then
                                    .band(slot).APLowCount += 1
                                ElseIf currAp.slot(slot).RFHealth.Health > 65 Then
                                    .band(slot).APHighCount += 1
                                Else
                                    .band(slot).APMediumCount += 1
                                End If
                                .band(slot).HealthOveralAverage += currAp.slot(slot).RFHealth.Health
                            End With
                        End If
                        ' NG controller totals are added whenever NG controllers exist and the AP
                        ' names one. This happens even if it was also counted under a classic
                        ' controller.
                        If MDIMain.CurrentConfigSet.ngcontrollers.Count > 0 AndAlso currAp.NGcontrollerID > -1 Then
                            With MDIMain.CurrentConfigSet.ngcontrollers(currAp.NGcontrollerID)
                                If currAp.slot(slot).RFHealth.Health < 40 Then
                                    .band(slot).APLowCount += 1
                                ElseIf currAp.slot(slot).RFHealth.Health > 65 Then
                                    .band(slot).APHighCount += 1
                                Else
                                    .band(slot).APMediumCount += 1
                                End If
                                .band(slot).HealthOveralAverage += currAp.slot(slot).RFHealth.Health
                            End With

                        End If
                    End With
                Next
            Next
        Catch ex As Exception
            ' A new StackTrace taken here has this method as frame 0, so its name goes into the
            ' error text.
            Dim st As StackTrace = New StackTrace()
            Dim sf As StackFrame = st.GetFrame(0)
            Dim currentMethodName As String = sf.GetMethod().Name
            ' Any exception stops scoring for all remaining radios and APs. Health values and
            ' tallies already written stay as they are.
            ErrorBox.notify("Processing Error", "Error on " & currentMethodName, "Please send config file to support@rftools.example." & vbCrLf & vbCrLf & "Exception message:" & vbCrLf & ex.Message, "Calculating RF Index" & vbCrLf & ex.StackTrace)
            If MDIMain.CurrentConfigSet.controllers.Count > 0 Then
                ' The message is logged on the controller at index Count, the last one in the
                ' 1-based collection, and only when at least one controller exists.
                MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10011, "Exception catch parsing file " & currentMethodName))
            End If
        End Try

    End Sub
#End Region
End Class
