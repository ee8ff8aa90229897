' Scans every access point in MDIMain.CurrentConfigSet and checks each of its two radio slots for
' RF problems. For each slot it looks for strong neighbors on the same or a side channel, high
' channel utilization and persistent interfering devices, and appends coded messages (60011,
' 60013, 60014, 60015) to the AP's messagesEnh. Along the way it updates per-band counters on the
' AP's AP group and flex group, and for co-channel and utilization hits also on the configuration
' set's band. Every counter is incremented rather than set, so running it twice on the same set
' doubles the counts and duplicates the messages.
Imports System
Imports Smrf.AppLib
Imports Smrf.SoftwareLib
Partial Module parsefile
    Public Sub CheckRF()
        ' Index into the slot's parallel nearChannel, nearPower and nearMac lists. It is reset to
        ' 0 for each slot before the neighbor walk.
        Dim t2 As Integer

        ' A neighbor reading at or above -60 counts as strong: -55 passes and -65 does not. The
        ' co-channel test uses NearAPPowerThreshold5 and the side-channel test uses
        ' NearAPPowerThreshold24 for radios of either band; both are -60.
        Dim NearAPPowerThreshold24 As Double = -60
        Dim NearAPPowerThreshold5 As Double = -60
        ' The comparison is strictly greater-than, so 29 itself is not flagged and 29.5 is. The
        ' same value is quoted in message 60014.
        Dim UtilizationThreshold As Double = 29

        Dim z As Integer
        Dim FoundNeighbor As Integer
        Dim z2 As Object

        For t = 0 To MDIMain.CurrentConfigSet.aps.Count - 1
            Dim ap1 As ap = MDIMain.CurrentConfigSet.aps(t)
            ' A controllerID of 0 means the AP has no controller. Such APs are skipped, since
            ' controllers is indexed by this ID and the group counters live under the controller.
            If ap1.controllerID = 0 Then Continue For
            Dim c As controller = MDIMain.CurrentConfigSet.controllers(ap1.controllerID)
            ' Slots 0 and 1. A slot whose Band is 0 is reported as 2.4 GHz, and any other Band
            ' value as 5 GHz.
            For z = 0 To 1
                'channel count
                t2 = 0
                ' The Count > 0 guard makes the post-test Do loop safe, because its body reads
                ' index 0 before the count is checked. Radios that are down, or on channel 0, are
                ' skipped.
                If MDIMain.CurrentConfigSet.aps(t).slot(z).nearChannel.Count > 0 And MDIMain.CurrentConfigSet.aps(t).slot(z).RadioUp = True And MDIMain.CurrentConfigSet.aps(t).slot(z).Channel > 0 Then
                    Do
                        ' Each strong co-channel neighbor is counted once, so an AP hearing three
                        ' of them adds 3 to each TotalAPHighCochannel it reaches.
                        If MDIMain.CurrentConfigSet.aps(t).slot(z).Channel = MDIMain.CurrentConfigSet.aps(t).slot(z).nearChannel(t2) And MDIMain.CurrentConfigSet.aps(t).slot(z).nearPower(t2) >= NearAPPowerThreshold5 Then
                            ' Group IDs are 1-based: 0 means no group and IDs above Count are
                            ' ignored, so only a valid group's counter changes. The flex group
                            ' check uses the same rule, while the configuration-wide band counter
                            ' is bumped in all cases.
                            If ap1.ApGroupID > 0 And ap1.ApGroupID <= c.ApGroupsList.Count Then
                                MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.aps(t).controllerID).ApGroupsList(MDIMain.CurrentConfigSet.aps(t).ApGroupID).band(MDIMain.CurrentConfigSet.aps(t).slot(z).Band).TotalAPHighCochannel += 1
                            End If
                            If ap1.FlexGroupID > 0 And ap1.FlexGroupID <= c.FlexGroups.Count Then
                                MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.aps(t).controllerID).FlexGroups(MDIMain.CurrentConfigSet.aps(t).FlexGroupID).band(MDIMain.CurrentConfigSet.aps(t).slot(z).Band).TotalAPHighCochannel += 1
                            End If
                            MDIMain.CurrentConfigSet.band(MDIMain.CurrentConfigSet.aps(t).slot(z).Band).TotalAPHighCochannel += 1

                            ' Resolves the neighbor's radio MAC to an index in aps. A result of -1
                            ' means it is not a known AP, so that message leaves out compensated
                            ' power, which needs both APs.
                            FoundNeighbor = FindAPbyRadioMac(MDIMain.CurrentConfigSet.aps(t).slot(z).nearMac(t2))
                            If FoundNeighbor <> -1 Then
                                MDIMain.CurrentConfigSet.aps(t).messagesEnh.Add(New MessageItem(60011, "RF: AP has a neighbor  on same channel for " & If(ap1.slot(z).Band = 0, "2.4", "5") & " Ghz radio, with power " & MDIMain.CurrentConfigSet.aps(t).slot(z).nearPower(t2) & " , compensated power:" & CompensatedPower(MDIMain.CurrentConfigSet.aps(t), MDIMain.CurrentConfigSet.aps(FoundNeighbor), t2, z) & ", Mac: " & MDIMain.CurrentConfigSet.aps(t).slot(z).nearMac(t2) & ". Effect depends on RF conditions"))
                            Else
                                MDIMain.CurrentConfigSet.aps(t).messagesEnh.Add(New MessageItem(60011, "RF: AP has a neighbor  on same channel for " & If(ap1.slot(z).Band = 0, "2.4", "5") & " Ghz radio, with power " & MDIMain.CurrentConfigSet.aps(t).slot(z).nearPower(t2) & ", Mac: " & MDIMain.CurrentConfigSet.aps(t).slot(z).nearMac(t2) & ". Effect depends on RF conditions"))
                            End If

                        End If

                        ' This test runs independently of the co-channel test, so one neighbor can
                        ' raise both 60011 and 60013. Side-channel hits add only messages, not
                        ' counters.
                        If IsSideChannel(MDIMain.CurrentConfigSet.aps(t).slot(z).Channel, MDIMain.CurrentConfigSet.aps(t).slot(z).nearChannel(t2)) And MDIMain.CurrentConfigSet.aps(t).slot(z).nearPower(t2) >= NearAPPowerThreshold24 Then
                            MDIMain.CurrentConfigSet.aps(t).messagesEnh.Add(New MessageItem(60013, String.Format("RF: AP on channel {0}, has a neighbor on a side channel for slot {1}  radio, with power ", MDIMain.CurrentConfigSet.aps(t).slot(z).Channel, z) & MDIMain.CurrentConfigSet.aps(t).slot(z).nearPower(t2) & ", Mac: " & MDIMain.CurrentConfigSet.aps(t).slot(z).nearMac(t2) & ". Effect depends on RF conditions"))
                        End If
                        t2 += 1
                    Loop While t2 < MDIMain.CurrentConfigSet.aps(t).slot(z).nearChannel.Count
                End If

                'utilization
                If MDIMain.CurrentConfigSet.aps(t).slot(z).TXUtilization + MDIMain.CurrentConfigSet.aps(t).slot(z).RXUtilization > UtilizationThreshold Or MDIMain.CurrentConfigSet.aps(t).slot(z).TotalUtilization > UtilizationThreshold Then
                    ' Flags if either TX+RX or TotalUtilization exceeds 29. For example, TX 15 and
                    ' RX 16 sum to 31 and flag even when TotalUtilization is 20. Unlike the
                    ' neighbor check, this check does not require RadioUp.
                    If ap1.ApGroupID > 0 And ap1.ApGroupID <= c.ApGroupsList.Count Then
                        MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.aps(t).controllerID).ApGroupsList(MDIMain.CurrentConfigSet.aps(t).ApGroupID).band(MDIMain.CurrentConfigSet.aps(t).slot(z).Band).TotalAPHighUtilization += 1
                    End If
                    If ap1.FlexGroupID > 0 And ap1.FlexGroupID <= c.FlexGroups.Count Then
                        MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.aps(t).controllerID).FlexGroups(MDIMain.CurrentConfigSet.aps(t).FlexGroupID).band(MDIMain.CurrentConfigSet.aps(t).slot(z).Band).TotalAPHighUtilization += 1
                    End If
                    MDIMain.CurrentConfigSet.band(MDIMain.CurrentConfigSet.aps(t).slot(z).Band).TotalAPHighUtilization += 1
                    MDIMain.CurrentConfigSet.aps(t).messagesEnh.Add(New MessageItem(60014, "RF: AP has  channel utilization for " & If(ap1.slot(z).Band = 0, "2.4", "5") & " GHz radio higher than a threshold of " & UtilizationThreshold & "%. Effect depends on RF conditions"))

                End If

                'persistent devices
                If MDIMain.CurrentConfigSet.aps(t).slot(z).PersistentDevices.Count > 0 Then
                    ' The index runs from 1 to Count, so PersistentDevices is read as a 1-based
                    ' collection. z2 is declared Object but holds Integer values here.
                    For z2 = 1 To MDIMain.CurrentConfigSet.aps(t).slot(z).PersistentDevices.Count
                        ' Uses a hard-coded 29, separate from UtilizationThreshold. A duty cycle
                        ' of 29 is not reported, while 30 is.
                        If MDIMain.CurrentConfigSet.aps(t).slot(z).PersistentDevices(z2).dc > 29 Then
                            MDIMain.CurrentConfigSet.aps(t).messagesEnh.Add(New MessageItem(60015, String.Format("RF: AP detected a persistent device with duty cycle higher of {0}, type {1} on band {2}", MDIMain.CurrentConfigSet.aps(t).slot(z).PersistentDevices(z2).dc, MDIMain.CurrentConfigSet.aps(t).slot(z).PersistentDevices(z2).classtype, If(ap1.slot(z).Band = 0, "2.4", "5"))))
                        End If
                    Next
                End If

                ' Only up radios feed the power and auto/manual statistics, and only into
                ' group-level counters, not the configuration-wide band.
                If MDIMain.CurrentConfigSet.aps(t).slot(z).RadioUp = True Then
                    If ap1.FlexGroupID > 0 And ap1.FlexGroupID <= c.FlexGroups.Count Then
                        ' Adds Power, so averagepower holds a running sum over the radios counted
                        ' in enabledradios. For example, powers 3 and 5 leave 8 with a count of 2,
                        ' giving a mean of 4.
                        c.FlexGroups(ap1.FlexGroupID).band(ap1.slot(z).Band).averagepower += ap1.slot(z).Power
                        c.FlexGroups(ap1.FlexGroupID).band(ap1.slot(z).Band).enabledradios += 1
                    End If
                    If ap1.ApGroupID > 0 And ap1.ApGroupID <= c.ApGroupsList.Count Then
                        c.ApGroupsList(ap1.ApGroupID).band(ap1.slot(z).Band).averagepower += ap1.slot(z).Power
                        c.ApGroupsList(ap1.ApGroupID).band(ap1.slot(z).Band).enabledradios += 1
                    End If
                    ' For each valid group, every up radio lands in exactly one of the auto or
                    ' manual channel counters, and below that in exactly one of the auto or manual
                    ' power counters.
                    If ap1.slot(z).autorfchannel = True Then
                        If ap1.ApGroupID > 0 And ap1.ApGroupID <= c.ApGroupsList.Count Then
                            c.ApGroupsList(ap1.ApGroupID).band(ap1.slot(z).Band).TotalAutoRFChannelCount += 1
                        End If
                        If ap1.FlexGroupID > 0 And ap1.FlexGroupID <= c.FlexGroups.Count Then
                            c.FlexGroups(ap1.FlexGroupID).band(ap1.slot(z).Band).TotalAutoRFChannelCount += 1
                        End If
                    Else
                        If ap1.ApGroupID > 0 And ap1.ApGroupID <= c.ApGroupsList.Count Then
                            c.ApGroupsList(ap1.ApGroupID).band(ap1.slot(z).Band).TotalManualChannelCount += 1
                        End If
                        If ap1.FlexGroupID > 0 And ap1.FlexGroupID <= c.FlexGroups.Count Then
                            c.FlexGroups(ap1.FlexGroupID).band(ap1.slot(z).Band).TotalManualChannelCount += 1
                        End If
                    End If

                    If ap1.slot(z).autorfPower = True Then
                        If ap1.ApGroupID > 0 And ap1.ApGroupID <= c.ApGroupsList.Count Then
                            c.ApGroupsList(ap1.ApGroupID).band(ap1.slot(z).Band).TotalAutoRFPowerCount += 1
                        End If
                        If ap1.FlexGroupID > 0 And ap1.FlexGroupID <= c.FlexGroups.Count Then
                            c.FlexGroups(ap1.FlexGroupID).band(ap1.slot(z).Band).TotalAutoRFPowerCount += 1
                        End If
                    Else
                        If ap1.ApGroupID > 0 And ap1.ApGroupID <= c.ApGroupsList.Count Then
                            c.ApGroupsList(ap1.ApGroupID).band(ap1.slot(z).Band).TotalManualPowerCount += 1
                        End If
                        If ap1.FlexGroupID > 0 And ap1.FlexGroupID <= c.FlexGroups.Count Then
                            c.FlexGroups(ap1.FlexGroupID).band(ap1.slot(z).Band).TotalManualPowerCount += 1
                        End If
                    End If

                End If

            Next
        Next
    End Sub
End Module
