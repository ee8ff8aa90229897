' Reads the AutoRF/RRM section of a controller configuration text line by line through the shared
' parser and stores each access point's per-radio noise, interference, load, coverage,
' client-signal histograms, nearby-AP scan results and channel change count. A state variable
' chooses which field patterns apply to each line. A state is entered when a sub-heading is seen
' and left at the next sub-heading or at a "#######" separator. An AP seen for the first time is
' created and registered in the name list, and client histogram counts are also added to totals on
' the current controller. Reading stops at the start of the next section, and any other ending or
' exception is logged as a message on the current controller.
Partial Module ngwc_parser


#Region "Config Parser ngwc"

    Private Sub GetNGAutoRF()
        Try

            ' Radio slot from the latest "Slot ID" line; every later per-slot write goes to this
            ' slot until the next "Slot ID" line, even after a new AP block starts.
            Dim slot As Integer
            Dim searchapos As Integer
            Dim k As Integer
            Dim findapname As String
            ' Parser state: 0 waits for "AP Name", 1 reads AP header fields, 2 noise, 3
            ' interference, 5 load and coverage, 6 client RSSI/SNR histograms, 7 nearby APs, 8
            ' radar/channel-change; no line sets 4.
            Dim rrmemetricstate As Integer = 0
            Dim monitorstate As String
            Dim scan_text As String
            Dim rspter As ChannnelNoise
            Dim spter As ChannnelInterference
            Dim rssil As RSSILevel
            Dim new_ap As ap
            Dim new_ap_name As ap_name
            ' Index into CurrentConfigSet.aps of the AP being filled; it keeps its value from one
            ' AP block to the next and is 0 until the first "AP Name" line.
            Dim ap_index As Integer
            Dim snr As SNRLevel
            Do
                parser.Readline()
                ' A line holding either marker is the start of the next section, so the sub
                ' returns at once without examining it further and without logging the end-of-file
                ' error.
                If InStr(parser.text_line, "*** show ", CompareMethod.Binary) > 0 Or InStr(parser.text_line, "------------------ s", CompareMethod.Binary) > 0 Then

                    Exit Sub
                End If

                ' The key is the first seven characters with spaces trimmed, so indentation
                ' matters: "  Channel" gives "Chann", "   RSSI" gives "RSSI" and "    SNR" gives
                ' "SNR". A shorter or longer indent gives a different key that matches no case.
                monitorstate = Trim(Left(parser.text_line, 7))
                ' A separator line always returns the machine to state 0 before the Select, so a
                ' new AP block starts cleanly whatever state the previous block ended in.
                If monitorstate = "#######" Then
                    rrmemetricstate = 0
                End If

                Select Case rrmemetricstate

                    Case 0
                        If monitorstate = "AP Name" Then
                            ' The value follows the "  :" marker. searchapos + 4 skips the two
                            ' spaces, the colon and one more space, so "AP Name ......  : AP01"
                            ' yields "AP01".
                            searchapos = InStr(parser.text_line, "  :", CompareMethod.Binary)
                            If searchapos > 0 Then
                                findapname = Mid(parser.text_line, searchapos + 4)
                                ap_index = FindApByName(findapname, False)
                                ' -1 means the name is not known yet, so a new AP is built,
                                ' appended to aps and indexed in aps_namelist under the same name.
                                If ap_index = -1 Then
                                    new_ap = New ap
                                    new_ap_name = New ap_name

                                    new_ap.name = findapname
                                    ' A new AP is attributed to the last controller in
                                    ' ngcontrollers, while parse messages in this sub go to
                                    ' ngcontrollers(CurrentNWController).
                                    new_ap.controller = MDIMain.CurrentConfigSet.ngcontrollers(MDIMain.CurrentConfigSet.ngcontrollers.Count - 1).Name

                                    MDIMain.CurrentConfigSet.aps.Add(new_ap)

                                    new_ap_name.name = findapname
                                    ' The new AP was just appended, so its index is Count - 1.
                                    ' That index is stored in the name list and then read back
                                    ' through FindApByName.
                                    new_ap_name.ap_index = MDIMain.CurrentConfigSet.aps.Count - 1
                                    MDIMain.CurrentConfigSet.aps_namelist.Add(findapname, new_ap_name.ap_index)
                                    ap_index = FindApByName(findapname, False)
                                    'Increase the AP counter for this controller
                                    MDIMain.CurrentConfigSet.ngcontrollers(MDIMain.CurrentConfigSet.ngcontrollers.Count - 1).APCount += 1
                                End If
                                ' Only a well-formed "AP Name" line moves to state 1. A line
                                ' without "  :" logs an error and stays in state 0, so the
                                ' following header lines are ignored until another "AP Name".
                                rrmemetricstate = 1

                            Else
                                MDIMain.CurrentConfigSet.ngcontrollers.Item(CurrentNWController).messagesenh.Add(New MessageItem(10013, "Line parsing error,  value not found (check config file). Text causing the problem: " & parser.text_line))

                                rrmemetricstate = 0
                            End If

                        End If

                    Case 1
                        Select Case monitorstate
                            Case "MAC Add"
                                searchapos = InStr(parser.text_line, "  :", CompareMethod.Binary)
                                If searchapos > 0 Then
                                    ' The Ethernet MAC is stored trimmed, unlike the profile
                                    ' strings below, which keep any trailing text as read.
                                    MDIMain.CurrentConfigSet.aps(ap_index).ethmac = Trim(Mid(parser.text_line, searchapos + 4))
                                Else
                                    MDIMain.CurrentConfigSet.ngcontrollers.Item(CurrentNWController).messagesenh.Add(New MessageItem(10013, "Line parsing error,  value not found (check config file). Text causing the problem: " & parser.text_line))

                                End If
                            Case "Slot ID"
                                searchapos = InStr(parser.text_line, "  :", CompareMethod.Binary)
                                If searchapos > 0 Then
                                    ' Val reads the leading number and returns 0 for non-numeric
                                    ' text, so a malformed Slot ID sends the writes that follow to
                                    ' slot 0.
                                    slot = Val(Mid(parser.text_line, searchapos + 4))
                                Else
                                    MDIMain.CurrentConfigSet.ngcontrollers.Item(CurrentNWController).messagesenh.Add(New MessageItem(10013, "Line parsing error,  value not found (check config file). Text causing the problem: " & parser.text_line))

                                End If
                            Case "Radio T"
                                searchapos = InStr(parser.text_line, "  :", CompareMethod.Binary)
                                If searchapos > 0 Then
                                    ' Radio type is written to the slot chosen by the most recent
                                    ' "Slot ID" line, so Slot ID must come before Radio T within
                                    ' the AP block.
                                    MDIMain.CurrentConfigSet.aps(ap_index).slot(slot).RadioType = Mid(parser.text_line, searchapos + 4)
                                Else
                                    MDIMain.CurrentConfigSet.ngcontrollers.Item(CurrentNWController).messagesenh.Add(New MessageItem(10013, "Line parsing error,  value not found (check config file). Text causing the problem: " & parser.text_line))


                                End If
                            ' From here to the end of this Select, sub-headings only switch state.
                            ' "Load In" and "Rogue H" both lead to state 5.
                            Case "Noise I"
                                rrmemetricstate = 2
                            Case "Interfe"
                                rrmemetricstate = 3
                            Case "Load In"
                                rrmemetricstate = 5
                            Case "Client"
                                rrmemetricstate = 6
                            Case "Nearby"
                                rrmemetricstate = 7
                            Case "#######"""
                                rrmemetricstate = 0
                            Case "Rogue H"
                                rrmemetricstate = 5
                        End Select

                    Case 2
                        Select Case monitorstate
                            Case "Noise"
                                searchapos = InStr(parser.text_line, "  :", CompareMethod.Binary)
                                If searchapos > 0 Then
                                    ' The noise profile string is taken as is from after "  : " to
                                    ' the end of the line.
                                    MDIMain.CurrentConfigSet.aps(ap_index).slot(slot).NoiseProfile = Mid(parser.text_line, searchapos + 4)
                                Else
                                    MDIMain.CurrentConfigSet.ngcontrollers.Item(CurrentNWController).messagesenh.Add(New MessageItem(10013, "Line parsing error,  value not found (check config file). Text causing the problem: " & parser.text_line))

                                End If
                            Case "Chann"
                                rspter = New ChannnelNoise
                                Dim num_end, db_end As Integer
                                num_end = InStr(parser.text_line, "  :", CompareMethod.Binary)
                                ' k points just past "Channel ", and Val reads at most five
                                ' characters from there, stopping at the first non-digit: "Channel
                                ' 36  :  -92 dBm" gives 36.
                                k = InStr(parser.text_line, "Channel ", CompareMethod.Binary) + 8
                                ' The channel is taken only when "Channel " lies before the "  :"
                                ' marker, that is, when num_end - k is positive.
                                If k <> 0 And num_end - k > 0 Then
                                    rspter.Channel_Num = Val(Mid(parser.text_line, k, 5))
                                Else

                                    MDIMain.CurrentConfigSet.aps(ap_index).messagesEnh.Add(New MessageItem(10016, "Line structure error while parsing Noise profile, no channel number"))
                                End If
                                db_end = InStr(parser.text_line, "dBm", CompareMethod.Binary)
                                If num_end > 0 And db_end > 0 Then
                                    ' Adding 3 skips the "  :" marker, so the noise value is the
                                    ' text between the marker and "dBm". For "  :  -92 dBm", Val
                                    ' of "  -92 " gives -92.
                                    num_end = num_end + 3
                                    If db_end - num_end > 0 Then
                                        rspter.dBm = Val(Mid(parser.text_line, num_end, db_end - num_end))

                                    End If
                                Else

                                    MDIMain.CurrentConfigSet.aps(ap_index).messagesEnh.Add(New MessageItem(10016, "Line structure error while parsing Noise profile, no noise value"))

                                End If

                                ' The entry is added even when one or both numbers failed to
                                ' parse; any unparsed field keeps the value it had when the
                                ' ChannnelNoise was created.
                                MDIMain.CurrentConfigSet.aps(ap_index).slot(slot).ChannelNoise.Add(rspter)
                                ' Noise readings are expected to be negative dBm, so any positive
                                ' value flags the AP for a possible radio fault.
                                If rspter.dBm > 0 Then
                                    MDIMain.CurrentConfigSet.aps(ap_index).messagesEnh.Add(New MessageItem(20019, "AP: RRM values out of range, potential damaged radio, please double check with direct testing before replacement"))
                                End If
                            Case "Interfe"
                                rrmemetricstate = 3
                            Case "Load In"
                                rrmemetricstate = 5
                            Case "Client"
                                rrmemetricstate = 6
                            Case "Nearby"
                                rrmemetricstate = 7
                            Case "#######"
                                rrmemetricstate = 0
                            Case "Rogue H"
                                rrmemetricstate = 5


                        End Select

                    Case 3
                        Select Case monitorstate
                            Case "Inter"
                                searchapos = InStr(parser.text_line, "  :", CompareMethod.Binary)
                                If searchapos > 0 Then
                                    MDIMain.CurrentConfigSet.aps(ap_index).slot(slot).InterferenceProfile = Mid(parser.text_line, searchapos + 4)
                                Else
                                    MDIMain.CurrentConfigSet.ngcontrollers.Item(CurrentNWController).messagesenh.Add(New MessageItem(10013, "Line parsing error,  value not found (check config file). Text causing the problem: " & parser.text_line))

                                End If
                            Case "Chann"
                                spter = New ChannnelInterference
                                Dim num_end, pr_begin As Integer
                                num_end = InStr(parser.text_line, "  :", CompareMethod.Binary)
                                k = InStr(parser.text_line, "Channel ", CompareMethod.Binary) + 8
                                ' Same channel-number extraction as the noise case: up to five
                                ' characters after "Channel ", taken only when they lie before the
                                ' "  :" marker.
                                If num_end - k > 0 And k <> 0 Then
                                    spter.Channel_Num = Val(Mid(parser.text_line, k, 5))
                                Else

                                    MDIMain.CurrentConfigSet.aps(ap_index).messagesEnh.Add(New MessageItem(10017, "Line structure error while parsing Interference profile, no channel number"))

                                End If

                                ' The percentage is the text between "@" and "%". k starts just
                                ' after the "@", so "@ 10 %" gives Val(" 10 ") = 10.
                                k = InStr(parser.text_line, "@", CompareMethod.Binary) + 1
                                pr_begin = InStr(parser.text_line, "%", CompareMethod.Binary)
                                If pr_begin - k > 0 And k <> 0 Then
                                    spter.percentage = Val(Mid(parser.text_line, k, pr_begin - k))
                                Else

                                    MDIMain.CurrentConfigSet.aps(ap_index).messagesEnh.Add(New MessageItem(10017, "Line structure error while parsing Interference profile, no interference percentage value"))


                                End If

                                ' Like noise entries, interference entries are appended whether or
                                ' not both fields parsed.
                                MDIMain.CurrentConfigSet.aps(ap_index).slot(slot).ChannelInterference.Add(spter)

                            Case "Load In"
                                rrmemetricstate = 5
                            Case "Client"
                                rrmemetricstate = 6
                            Case "Nearby"
                                rrmemetricstate = 7
                            Case "#######"
                                rrmemetricstate = 0
                            Case "Rogue H"
                                rrmemetricstate = 5


                        End Select
                    Case 5
                        Select Case monitorstate
                            ' The profile string keeps everything after "  : ", including any
                            ' trailing text.
                            Case "Load" ' Tx-Rx utilization for 802.11b/g and Load percentage for 802.11a
                                searchapos = InStr(parser.text_line, "  :", CompareMethod.Binary)
                                If searchapos > 0 Then
                                    MDIMain.CurrentConfigSet.aps(ap_index).slot(slot).LoadProfile = Mid(parser.text_line, searchapos + 4)
                                Else
                                    MDIMain.CurrentConfigSet.ngcontrollers.Item(CurrentNWController).messagesenh.Add(New MessageItem(10013, "Line parsing error,  value not found (check config file). Text causing the problem: " & parser.text_line))

                                End If

                            Case "Recei"
                                searchapos = InStr(parser.text_line, "  :", CompareMethod.Binary)
                                If searchapos > 0 Then
                                    ' Receive, transmit and total channel utilization and the
                                    ' client counts go through Val, so they store the leading
                                    ' number of the value and 0 when none is present.
                                    MDIMain.CurrentConfigSet.aps(ap_index).slot(slot).RXUtilization = Val(Mid(parser.text_line, searchapos + 4))

                                Else
                                    MDIMain.CurrentConfigSet.ngcontrollers.Item(CurrentNWController).messagesenh.Add(New MessageItem(10013, "Line parsing error,  value not found (check config file). Text causing the problem: " & parser.text_line))

                                End If

                            Case "Trans"
                                searchapos = InStr(parser.text_line, "  :", CompareMethod.Binary)
                                If searchapos > 0 Then
                                    MDIMain.CurrentConfigSet.aps(ap_index).slot(slot).TXUtilization = Val(Mid(parser.text_line, searchapos + 4))

                                Else
                                    MDIMain.CurrentConfigSet.ngcontrollers.Item(CurrentNWController).messagesenh.Add(New MessageItem(10013, "Line parsing error,  value not found (check config file). Text causing the problem: " & parser.text_line))

                                End If

                            Case "Chann"
                                searchapos = InStr(parser.text_line, "  :", CompareMethod.Binary)
                                If searchapos > 0 Then
                                    MDIMain.CurrentConfigSet.aps(ap_index).slot(slot).TotalUtilization = Val(Mid(parser.text_line, searchapos + 4))

                                Else
                                    MDIMain.CurrentConfigSet.ngcontrollers.Item(CurrentNWController).messagesenh.Add(New MessageItem(10013, "Line parsing error,  value not found (check config file). Text causing the problem: " & parser.text_line))

                                End If

                            Case "Attac"
                                searchapos = InStr(parser.text_line, "  :", CompareMethod.Binary)
                                If searchapos > 0 Then
                                    MDIMain.CurrentConfigSet.aps(ap_index).slot(slot).AttachedClients = Val(Mid(parser.text_line, searchapos + 4))

                                Else
                                    MDIMain.CurrentConfigSet.ngcontrollers.Item(CurrentNWController).messagesenh.Add(New MessageItem(10013, "Line parsing error,  value not found (check config file). Text causing the problem: " & parser.text_line))

                                End If
                            Case "Cover"
                                searchapos = InStr(parser.text_line, "  :", CompareMethod.Binary)
                                ' A "Cover..." line that contains "Information" is a sub-heading,
                                ' not a value, so it is skipped before looking for "  :".
                                If InStr(parser.text_line, "Information", CompareMethod.Binary) <> 0 Then

                                ElseIf searchapos > 0 Then
                                    MDIMain.CurrentConfigSet.aps(ap_index).slot(slot).CoverageProfile = Mid(parser.text_line, searchapos + 4)

                                Else
                                    MDIMain.CurrentConfigSet.ngcontrollers.Item(CurrentNWController).messagesenh.Add(New MessageItem(10013, "Line parsing error,  value not found (check config file). Text causing the problem: " & parser.text_line))

                                End If
                            Case "Faile"
                                searchapos = InStr(parser.text_line, "  :", CompareMethod.Binary)
                                If searchapos > 0 Then
                                    MDIMain.CurrentConfigSet.aps(ap_index).slot(slot).FailedClients = Val(Mid(parser.text_line, searchapos + 4))

                                Else
                                    MDIMain.CurrentConfigSet.ngcontrollers.Item(CurrentNWController).messagesenh.Add(New MessageItem(10013, "Line parsing error,  value not found (check config file). Text causing the problem: " & parser.text_line))

                                End If
                            Case "Client"
                                rrmemetricstate = 6
                            Case "Nearby"
                                rrmemetricstate = 7
                            Case "#######"
                                rrmemetricstate = 0
                            Case "Rogue H"
                                rrmemetricstate = 5

                        End Select


                    Case 6
                        Dim star, stoPo, apost As Integer
                        Select Case monitorstate
                            ' Line key "RSSI" needs exactly three leading spaces. The line must
                            ' have a "-", a ":" and "clients" for the count to be read.
                            Case "RSSI" ' Client count based on the RSSI level for AP
                                star = InStr(parser.text_line, "-", CompareMethod.Binary)
                                stoPo = InStr(parser.text_line, ":", CompareMethod.Binary)
                                apost = InStr(parser.text_line, "clients", CompareMethod.Binary)
                                rssil = New RSSILevel
                                If star > 0 And stoPo > 0 And apost > 0 Then
                                    ' The slice runs from just after the first ":" to the "c" of
                                    ' "clients". Val stops at the first non-digit, so ": 3
                                    ' clients" yields 3.
                                    rssil.Client_Count = Val(Mid(parser.text_line, stoPo + 1, apost - stoPo))
                                    ' A count above 200 is treated as bad data: the AP gets a
                                    ' warning and the count becomes 0 before it is added to any
                                    ' histogram.
                                    If rssil.Client_Count > 200 Then
                                        MDIMain.CurrentConfigSet.aps(ap_index).messagesEnh.Add(New MessageItem(20022, "AP: Invalid RRM data found for AP. Section: {0} SNR client histogram"))
                                        rssil.Client_Count = 0
                                    End If
                                Else
                                    MDIMain.CurrentConfigSet.aps(ap_index).messagesEnh.Add(New MessageItem(10018, "Line structure error while parsing Coverage profile, Invalid line"))
                                End If

                                If InStr(parser.text_line, "dB", CompareMethod.Binary) > 0 Then
                                    ' The level is five characters from the first "-" on the line,
                                    ' so "-60 dBm" gives -60. This relies on the signal value
                                    ' being the first hyphen in the line.
                                    rssil.dB = Val(Mid(parser.text_line, star, 5))

                                    ' Slot 0 counts go to the controller's B-band totals and any
                                    ' other slot to the A-band totals, at the index returned by
                                    ' toRSSILevel for this dB value.
                                    If slot = 0 Then
                                        MDIMain.CurrentConfigSet.ngcontrollers.Item(CurrentNWController).ClientSignalStregthB(toRSSILevel(rssil.dB)) += rssil.Client_Count
                                    Else
                                        MDIMain.CurrentConfigSet.ngcontrollers.Item(CurrentNWController).ClientSignalStregthA(toRSSILevel(rssil.dB)) += rssil.Client_Count

                                    End If

                                    MDIMain.CurrentConfigSet.aps(ap_index).slot(slot).RSSILevels.Add(rssil)


                                Else
                                    MDIMain.CurrentConfigSet.aps(ap_index).messagesEnh.Add(New MessageItem(10011, "Line structure error while parsing Coverage profile, no db "))

                                End If
                            Case "SNR" ' Same but for SNR


                                ' For SNR, star marks "dB" rather than a hyphen, because SNR
                                ' values carry no sign; the value is read from the five characters
                                ' just before it.
                                star = InStr(parser.text_line, "dB", CompareMethod.Binary)
                                stoPo = InStr(parser.text_line, ":", CompareMethod.Binary)
                                apost = InStr(parser.text_line, "clients", CompareMethod.Binary)
                                snr = New SNRLevel
                                If star > 0 And stoPo > 0 And apost > 0 Then
                                    ' Same slice as the RSSI count: the text between the first ":"
                                    ' and "clients", read by Val.
                                    snr.Client_Count = Val(Mid(parser.text_line, stoPo + 1, apost - stoPo))
                                    ' The five characters ending just before "dB" must hold the
                                    ' number with only spaces before it. For example "  40 " gives
                                    ' 40, while a letter in front of the digits makes Val return
                                    ' 0.
                                    snr.dB = Val(Mid(parser.text_line, star - 5, 5))

                                    ' As with RSSI, slot 0 feeds the controller's B totals and
                                    ' other slots the A totals, at the index given by toSNRLevel.
                                    If slot = 0 Then
                                        MDIMain.CurrentConfigSet.ngcontrollers.Item(CurrentNWController).ClientSNRB(toSNRLevel(snr.dB)) += snr.Client_Count
                                    Else
                                        MDIMain.CurrentConfigSet.ngcontrollers.Item(CurrentNWController).ClientSNRA(toSNRLevel(snr.dB)) += snr.Client_Count

                                    End If

                                    MDIMain.CurrentConfigSet.aps(ap_index).slot(slot).SNRLevels.Add(snr)
                                Else
                                    MDIMain.CurrentConfigSet.aps(ap_index).messagesEnh.Add(New MessageItem(10018, "Line structure error while parsing Coverage profile, Invalid line"))

                                End If

                            Case "Nearby"
                                rrmemetricstate = 7
                            Case "#######"
                                rrmemetricstate = 0
                            Case "Rogue H"
                                rrmemetricstate = 5

                        End Select

                    Case 7
                        ' Any line reached in this state marks the slot as having RF scan data,
                        ' including the heading line that opened the state.
                        MDIMain.CurrentConfigSet.aps(ap_index).slot(slot).RFInfo = True
                        ' "Radar Information" ends the nearby-AP list and starts state 8. Continue
                        ' Do keeps the heading from being parsed as an AP entry.
                        If InStr(parser.text_line, "Radar Information", CompareMethod.Binary) > 0 Then
                            rrmemetricstate = 8
                            Continue Do
                        End If
                        ' Here the separator is found anywhere in the line, not only in the first
                        ' seven characters, and the list ends either way.
                        If InStr(parser.text_line, "#######", CompareMethod.Binary) > 0 Then
                            rrmemetricstate = 0
                            Continue Do
                        End If
                        ' Load of nearby APs
                        Dim start_scan_entry() As String = parser.text_line.Split(separators, StringSplitOptions.RemoveEmptyEntries)
                        Dim l As Integer
                        l = start_scan_entry.Length
                        If l > 0 Then
                            ' Only tokens that begin with "AP" are nearby-AP entries. Any other
                            ' non-empty line in this state, such as a column header, logs a format
                            ' error.
                            If start_scan_entry(0) = "AP" Then
                                Dim ne As Integer = start_scan_entry.Length
                                If ne < 8 Then
                                    'Wrong format, log error
                                    MDIMain.CurrentConfigSet.aps(ap_index).messagesEnh.Add(New MessageItem(10008, "Error: Wrong format on Nearby AP entry " & MDIMain.CurrentConfigSet.aps(ap_index).name))
                                Else
                                    ' Lines with more than eleven tokens must show "MHz)" at index
                                    ' 10 or 11, and the channel is then token 9. Shorter lines of
                                    ' eight to eleven tokens take the channel from token 8.
                                    If ne > 11 Then
                                        If start_scan_entry(11) = "MHz)" Or start_scan_entry(10) = "MHz)" Then
                                            ' The four near* lists are always appended together,
                                            ' so index i in each refers to the same neighbour.
                                            ' nearChannelExt is always 0 here.
                                            MDIMain.CurrentConfigSet.aps(ap_index).slot(slot).nearMac.Add(LCase(start_scan_entry(1)))
                                            ' Token 1 is the neighbour's MAC, lowercased so that
                                            ' it matches however its case was printed, and token 5
                                            ' is its power read by Val.
                                            MDIMain.CurrentConfigSet.aps(ap_index).slot(slot).nearPower.Add(Val(start_scan_entry(5)))
                                            MDIMain.CurrentConfigSet.aps(ap_index).slot(slot).nearChannel.Add(Val(start_scan_entry(9)))
                                            MDIMain.CurrentConfigSet.aps(ap_index).slot(slot).nearChannelExt.Add(0)
                                        Else
                                            'Wrong format, log error
                                            MDIMain.CurrentConfigSet.aps(ap_index).messagesEnh.Add(New MessageItem(10008, "Error: Wrong format on Nearby AP entry " & MDIMain.CurrentConfigSet.aps(ap_index).name))
                                        End If
                                    Else
                                        MDIMain.CurrentConfigSet.aps(ap_index).slot(slot).nearMac.Add(LCase(start_scan_entry(1)))
                                        MDIMain.CurrentConfigSet.aps(ap_index).slot(slot).nearPower.Add(Val(start_scan_entry(5)))
                                        MDIMain.CurrentConfigSet.aps(ap_index).slot(slot).nearChannel.Add(Val(start_scan_entry(8)))
                                        MDIMain.CurrentConfigSet.aps(ap_index).slot(slot).nearChannelExt.Add(0)
                                    End If
                                End If
                            Else
                                'Wrong format, log error
                                MDIMain.CurrentConfigSet.aps(ap_index).messagesEnh.Add(New MessageItem(10008, "Error: Wrong format on Nearby AP entry " & MDIMain.CurrentConfigSet.aps(ap_index).name))

                            End If
                        End If


                    Case 8
                        ' The first fourteen characters are trimmed and compared, so the line must
                        ' begin with "Channel Chan". Other lines in this state are ignored.
                        scan_text = Trim(Left(parser.text_line, 14))
                        If scan_text = "Channel Chan" Then
                            searchapos = InStr(parser.text_line, ":", CompareMethod.Binary)
                            ' The count is read from after the first ":", over ten characters.
                            MDIMain.CurrentConfigSet.aps(ap_index).slot(slot).ChangeCount = Val(TrimComplete(Mid(parser.text_line, searchapos + 1, 10)))
                            rrmemetricstate = 0

                        End If
                End Select
            Loop Until parser.EndofFile

            ' Reached only when the file ends before a next-section marker, so the AutoRF section
            ' was never closed.
            MDIMain.CurrentConfigSet.ngcontrollers.Item(CurrentNWController).messagesenh.Add(New MessageItem(10006, "Error: Section delimiter not found. Reached end of file in AutoRF"))
        Catch ex As Exception
            ' Frame 0 of a fresh stack trace is this method, so the message names GetNGAutoRF
            ' without hard-coding it.
            Dim message As String = New System.Diagnostics.StackTrace().GetFrame(0).GetMethod().Name
            ' The dialog shows the exception and the line being parsed when it was thrown. After
            ' the Catch the sub returns, and the rest of the section is not parsed.
            ErrorBox.notify("Parsing Error", "Error on " & message, "Please send config file to config-feedback@mail.example." & vbCrLf + vbCrLf & "Exception message:" & vbCrLf & ex.Message, "Line causing the problem: " & vbCrLf & parser.text_line & vbCrLf + "---" & vbCrLf + ex.ToString)
            MDIMain.CurrentConfigSet.ngcontrollers.Item(CurrentNWController).messagesEnh.Add(New MessageItem(10011, "Exception catch parsing file " & message))
        End Try
    End Sub





#End Region

End Module
