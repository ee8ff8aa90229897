' Reads the 802.11a section of a controller configuration file one line at a time and copies its
' settings onto the controller at index controllers.Count in MDIMain.CurrentConfigSet. Get80211A
' works on the shared text_line and picks a handler by the line's first 18 characters. Lines that
' match no 18-character key, and that arrive while no table is open, are tried again on their
' first 30 and then 31 characters. Local flags follow blocks that span several lines: the DCA
' allowed-channel continuation, the MCS rate list, the A-MPDU and A-MSDU priority tables and the
' SIP voice CAC block. Badly formed values are added as MessageItem entries to the controller's
' messagesEnh list and reading goes on. The function returns 0 at the next section header, 2 if
' System Inventory comes first, and -1 on an exception or at end of file.
Partial Module parsefile
    ''' <summary>
    ''' The line held in text_line on entry is examined before any Readline call, so the caller must
    ''' leave the first line of the section current. Every value is written to the controller at
    ''' index controllers.Count. At least one controller must already exist: most writes are not
    ''' guarded by a Count check, and indexing an empty collection raises an exception that the
    ''' Catch block turns into a -1 result.
    ''' </summary>
    Public Function Get80211A() As Object
        ' True only between the "CAC SIP-Voice con" header and the "CAC SIP-Video Con" header.
        ' This lets the shared "SIP based CAC" label be read for the voice block and ignored in
        ' the video block.
        Dim wlanEntered As Boolean = False
        ' One-based position of the first ".. " in the line, or 0 when the line has none. A dotted
        ' label's value begins at found_dot + 3. For example, if the dots end at column 49 with a
        ' space at column 50, ".. " is found at 48 and the value starts at column 51.
        Dim found_dot As Integer
        ' Reused by several handlers for the position of "sec", "dBm" or " (". It only means
        ' something inside the handler that has just set it.
        Dim secondpos As Integer
        ' Position of ")" in RF group leader or member lines. It is only checked for being
        ' non-zero before the name and the second field are cut out.
        Dim thirdpos As Integer
        ' Position of "MCS" inside a line of the MCS settings table; the rate number is read 4
        ' characters after it.
        Dim mcspos As Integer
        ' Starts False on each call and turns True at the "802.11a 4.9 GHz" anchor. After that, no
        ' "Allowed Channe" line or blank-label continuation line may replace or extend
        ' DCA11aAllowedChannels.
        Dim break2 As Boolean
        ' True after an "Allowed Channe" line so that continuation lines with an 18-space prefix
        ' are appended. It is cleared by the "DCA Outdoor AP" line and by any line that reaches
        ' the general Case Else.
        Dim dca_entered As Boolean = False
        ' Marks the MCS settings table. While it is True, every line that falls to Case Else is
        ' checked for an MCS rate instead of the 30-character keys.
        Dim chanwidthnext As Boolean = False
        ' Marks the A-MPDU priority table, opened by "    A-MPDU Tx:". It is cleared by the
        ' Aggregation scheduler line and by Beacon Interval.
        Dim RRAggrEnabled As Boolean = False
        Dim tokens() As String
        ' Marks the A-MSDU priority table, opened by "    A-MSDU Tx:". It is only checked when
        ' neither the MCS flag nor the A-MPDU flag is set, and it is cleared only by Beacon
        ' Interval.
        Dim QoSAggrEnabled As Boolean = False
        Dim tokensQoS() As String
        ' A fresh Aggregation is built for each priority line, so every entry added to AMPDU11a or
        ' AMSDU11a is its own object.
        Dim aggr As Aggregation
        Dim aggrQoS As Aggregation
        ' Each leader or member line creates a new RFGroupMember before it is added to RFGroup11a,
        ' so later lines do not overwrite entries already in the list.
        Dim RFGroupMember0 As RFGroupMember
        Dim RFGroupMember1 As RFGroupMember
        Dim RFGroupMember2 As RFGroupMember
        Dim RFGroupMember3 As RFGroupMember
        Dim str As String
        ' Exit Function at a following section header returns this value, so reaching the next
        ' section normally yields 0.
        Get80211A = 0
        ' Any runtime error in the loop goes to the Catch block and ends the whole section with
        ' -1. This includes a CInt of non-numeric text and indexing an empty controllers
        ' collection.
        Try
            Do
                ' Left returns the whole string when the line is shorter than 18 characters. Keys
                ' shorter than 18, such as "802.11n Status:" or "    A-MPDU Tx:", therefore match
                ' only a line that is exactly that text.
                Dim loopstr1 As String = Left(text_line, 18)
                ' Worked out once per line, before the Select, so every handler can use the same
                ' value offset.
                found_dot = InStr(text_line, ".. ")
                Select Case loopstr1
                    ' The first two characters after the dots decide the state. For example,
                    ' "...... Enabled" gives "En" and sets True, "Di" sets False, and any other
                    ' pair is logged with code 10011 while the flag keeps its old value.
                    Case "802.11a Network..."
                        Dim tmpStr9 As String = Mid(text_line, found_dot + 3, 2)
                        Select Case tmpStr9
                            Case "En"
                                ' This write is not guarded by a Count check. With no controller
                                ' present, the index fails and the Catch block ends parsing.
                                MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).Network80211a = True
                            Case "Di"
                                MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).Network80211a = False
                            Case Else
                                ' The Count check here only protects adding the log message; the
                                ' flag itself is left untouched.
                                If MDIMain.CurrentConfigSet.controllers.Count > 0 Then
                                    MDIMain.CurrentConfigSet.controllers.Item(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10011, "Error parsing network state in 802.11a Section, possible error in file. Line: " & text_line))
                                End If
                        End Select
                    ' Same two-letter En/Di decoding as the network state, applied to the 11n
                    ' support flag.
                    Case "11nSupport........"
                        Dim tmpStr20 As String = Mid(text_line, found_dot + 3, 2)
                        Select Case tmpStr20
                            Case "En"
                                MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).Network80211aN = True
                            Case "Di"
                                MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).Network80211aN = False
                            Case Else
                                If MDIMain.CurrentConfigSet.controllers.Count > 0 Then
                                    MDIMain.CurrentConfigSet.controllers.Item(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10011, "Error parsing 11n network state in 802.11a Section, possible error in file. Line: " & text_line))
                                End If
                        End Select
                    ' The 11ac flag follows the same En/Di rule; an unknown pair only adds a
                    ' message.
                    Case "11acSupport......."       '11ac support
                        Dim tmpStr As String = Mid(text_line, found_dot + 3, 2)
                        Select Case tmpStr
                            Case "En"
                                MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).Network80211ac = True
                            Case "Di"
                                MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).Network80211ac = False
                            Case Else
                                If MDIMain.CurrentConfigSet.controllers.Count > 0 Then
                                    MDIMain.CurrentConfigSet.controllers.Item(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10011, "Error parsing 11ac network state in 802.11a Section, possible error in file. Line: " & text_line))
                                End If
                        End Select
                    ' Both header spellings feed the same field. Everything after the dots is
                    ' stored as text, so the channel width keeps whatever units or words follow.
                    Case "  DCA 802.11n/ac C", "  DCA 802.11n Chan"
                        If found_dot > 0 Then
                            ' Mid with no length returns the rest of the line, including any
                            ' trailing spaces the file carries.
                            MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).ChannelWidth11a = Mid(text_line, found_dot + 3)
                        Else
                            If MDIMain.CurrentConfigSet.controllers.Count > 0 Then
                                MDIMain.CurrentConfigSet.controllers.Item(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10011, "Error parsing 11ac network state in 802.11a Section, possible error in file. Line: " & text_line))
                            End If
                        End If
                    ' The mandatory/supported rate settings sit at a fixed column. Ten characters
                    ' starting at column 51 are stored as text without trimming or checking.
                    Case "    802.11a 6M Rat"
                        MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).ARate6mbps = Mid(text_line, 51, 10)
                    Case "    802.11a 9M Rat"
                        MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).ARate9mbps = Mid(text_line, 51, 10)
                    Case "    802.11a 12M Ra"
                        MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).ARate12mbps = Mid(text_line, 51, 10)
                    Case "    802.11a 18M Ra"
                        MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).ARate18mbps = Mid(text_line, 51, 10)
                    Case "    802.11a 24M Ra"
                        MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).ARate24mbps = Mid(text_line, 51, 10)
                    Case "    802.11a 36M Ra"
                        MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).ARate36Mbps = Mid(text_line, 51, 10)
                    Case "    802.11a 48M Ra"
                        MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).ARate48mbps = Mid(text_line, 51, 10)
                    Case "    802.11a 54M Ra"
                        MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).ARate54Mbps = Mid(text_line, 51, 10)
                    ' Val reads the leading number in the 10-character window at column 51 and
                    ' ignores the text after it. This line also closes any open A-MPDU or A-MSDU
                    ' table, so later "Priority" lines are not counted as aggregation entries.
                    Case "Beacon Interval..."
                        MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).BeaconInterval80211a = Val(Mid(text_line, 51, 10))
                        RRAggrEnabled = False
                        QoSAggrEnabled = False
                    ' DTIM period is read the same way as the beacon interval: a numeric prefix at
                    ' column 51, and 0 if no digits are there.
                    Case "DTIM Period......."
                        MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).DTMI80211a = Val(Mid(text_line, 51, 10))
                    ' Only "En" at column 51 counts as enabled. A blank or any other text gives
                    ' False, with no message.
                    Case "   Voice AC - Admi"
                        If Mid(text_line, 51, 2) = "En" Then
                            MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).VoiceACM80211a = True
                        Else
                            MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).VoiceACM80211a = False
                        End If
                    ' Opens the voice block that the following "SIP based CAC" line belongs to.
                    Case " CAC SIP-Voice con"
                        wlanEntered = True
                    ' Closes the voice block, so the video block's "SIP based CAC" line is
                    ' skipped.
                    Case " CAC SIP-Video Con"
                        wlanEntered = False
                    ' Read only inside the voice block, from column 51 and not from the dot
                    ' offset. An unknown pair is logged, and the flag is left unchanged.
                    Case "   SIP based CAC ."
                        If wlanEntered = True Then
                            Dim tmpStr14 As String = Mid(text_line, 51, 2)
                            Select Case tmpStr14
                                Case "En"
                                    MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).VoiceSIPCAC80211a = True
                                Case "Di"
                                    MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).VoiceSIPCAC80211a = False
                                Case Else
                                    If MDIMain.CurrentConfigSet.controllers.Count > 0 Then
                                        MDIMain.CurrentConfigSet.controllers.Item(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10011, "Error parsing network state in 802.11b Section, possible error in file. Line: " & text_line))
                                    End If
                            End Select
                        End If
                    ' Numeric prefix at column 51. Val gives 0 when the column holds no number,
                    ' and no error is logged.
                    Case "   Voice max RF ba"
                        MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).VoiceMaxBandwidth80211a = Val(Mid(text_line, 51, 10))
                    Case "   Voice reserved "
                        MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).VoiceReservedBandwidth80211a = Val(Mid(text_line, 51, 10))
                    ' Any value other than "En" counts as disabled, so this line never logs a
                    ' message.
                    Case "Expedited BW Reque"
                        Dim tmpStr11 As String = Mid(text_line, 51, 2)
                        Select Case tmpStr11
                            Case "En"
                                MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).ExpeditedBandwidth11a = True
                            Case Else
                                MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).ExpeditedBandwidth11a = False
                        End Select
                    ' Two label spellings share one field. The En test uses column 51 whatever the
                    ' label length.
                    Case "   Traffic Stream ", "Traffic Stream Met"
                        If Mid(text_line, 51, 2) = "En" Then
                            MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).TSM11a = True
                        Else
                            MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).TSM11a = False
                        End If
                    ' The two characters after the dots decide the voice MAC optimization flag. A
                    ' line without dots reads characters 3–4 of the line, which will normally fall
                    ' to the error branch.
                    Case "Voice MAC optimiza"
                        Dim tmpStr13 As String = Mid(text_line, found_dot + 3, 2)
                        Select Case tmpStr13
                            Case "En"
                                MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).VoiceOptimization11a = True
                            Case "Di"
                                MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).VoiceOptimization11a = False
                            Case Else
                                If MDIMain.CurrentConfigSet.controllers.Count > 0 Then
                                    MDIMain.CurrentConfigSet.controllers.Item(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10011, "Error parsing network state in 802.11a Section, possible error in file. Line: " & text_line))
                                End If
                        End Select
                    ' The load-based CAC state uses the same En/Di decoding from the dot offset.
                    Case "   Voice load-base"
                        Dim tmpStr4 As String = Mid(text_line, found_dot + 3, 2)
                        Select Case tmpStr4
                            Case "En"
                                MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).LoadBasedCACa = True
                            Case "Di"
                                MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).LoadBasedCACa = False
                            Case Else
                                If MDIMain.CurrentConfigSet.controllers.Count > 0 Then
                                    MDIMain.CurrentConfigSet.controllers.Item(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10011, "Error parsing network state in 802.11a Section, possible error in file. Line: " & text_line))
                                End If
                        End Select
                    ' The EDCA profile name is kept as the whole remainder after the dots.
                    Case "EDCA profile type."
                        MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).aEdca = Mid(text_line, found_dot + 3)
                    ' The first allowed-channel line sets the list and opens continuation mode.
                    ' Once break2 is set, a later line with this label is ignored.
                    Case "    Allowed Channe"
                        If break2 = False Then     'this starts the DCA channel allowed section
                            MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).DCA11aAllowedChannels = Mid(text_line, found_dot + 3)
                            dca_entered = True
                        End If
                    ' A line whose first 18 characters are spaces counts as a wrapped
                    ' allowed-channel line only while continuation mode is open. Its text from
                    ' column 51 on is joined directly to the list, with no separator added.
                    Case "                  "
                        If dca_entered = True And break2 = False Then
                            MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).DCA11aAllowedChannels = (MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).DCA11aAllowedChannels) & Mid(text_line, 51)
                        End If
                    ' Ends allowed-channel continuation, so later indented blank-label lines are
                    ' no longer appended.
                    Case "  DCA Outdoor AP o"
                        dca_entered = False
                    Case "  802.11a 4.9 GHz "                 ' this is last anchor under the 11a and 11b sections, set break so it doesn't keep resetting the allowed channels
                        ' break2 is never cleared inside this call, so the channel list captured
                        ' before this anchor is final.
                        break2 = True
                    ' Only a "D" at column 51 disables DTPC. A blank or any other character is
                    ' taken as enabled.
                    Case "DTPC  Status......"
                        If Mid(text_line, 51, 1) = "D" Then
                            MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).DTPC80211a = False
                        Else
                            MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).DTPC80211a = True
                        End If
                    ' One letter after the dots: "E" sets the DCA noise factor and "D" clears it.
                    ' Another letter, or a line without dots, adds message 10011 and leaves the
                    ' flag unchanged.
                    Case "    Noise........."
                        If found_dot > 0 Then
                            Dim tmpStr1 As String = Mid(text_line, found_dot + 3, 1)
                            Select Case tmpStr1
                                Case "E"
                                    MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).DCA11aCalcNoise = True
                                Case "D"
                                    MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).DCA11aCalcNoise = False
                                Case Else
                                    If MDIMain.CurrentConfigSet.controllers.Count > 0 Then
                                        MDIMain.CurrentConfigSet.controllers.Item(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10011, "Error parsing network state in 802.11a Section, possible error in file. Line: " & text_line))
                                    End If
                            End Select
                        Else
                            If MDIMain.CurrentConfigSet.controllers.Count > 0 Then
                                MDIMain.CurrentConfigSet.controllers.Item(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10011, "Error parsing network state in 802.11a Section, possible error in file. Line: " & text_line))
                            End If
                        End If
                    ' Same single-letter E/D rule for the interference factor of the DCA
                    ' calculation.
                    Case "    Interference.."
                        If found_dot > 0 Then
                            Dim tmpStr2 As String = Mid(text_line, found_dot + 3, 1)
                            Select Case tmpStr2
                                Case "E"
                                    MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).DCA11aCalcInterference = True
                                Case "D"
                                    MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).DCA11aCalcInterference = False
                                Case Else
                                    If MDIMain.CurrentConfigSet.controllers.Count > 0 Then
                                        MDIMain.CurrentConfigSet.controllers.Item(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10011, "Error parsing network state in 802.11a Section, possible error in file. Line: " & text_line))
                                    End If
                            End Select
                        Else
                            If MDIMain.CurrentConfigSet.controllers.Count > 0 Then
                                MDIMain.CurrentConfigSet.controllers.Item(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10011, "Error parsing network state in 802.11a Section, possible error in file. Line: " & text_line))
                            End If
                        End If
                    ' Same single-letter E/D rule for the load factor of the DCA calculation.
                    Case "    Load.........."
                        If found_dot > 0 Then
                            Dim tmpStr3 As String = Mid(text_line, found_dot + 3, 1)
                            Select Case tmpStr3
                                Case "E"
                                    MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).DCA11aCalcLoad = True
                                Case "D"
                                    MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).DCA11aCalcLoad = False
                                Case Else
                                    If MDIMain.CurrentConfigSet.controllers.Count > 0 Then
                                        MDIMain.CurrentConfigSet.controllers.Item(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10011, "Error parsing network state in 802.11a Section, possible error in file. Line: " & text_line))
                                    End If
                            End Select
                        Else
                            If MDIMain.CurrentConfigSet.controllers.Count > 0 Then
                                MDIMain.CurrentConfigSet.controllers.Item(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10011, "Error parsing network state in 802.11a Section, possible error in file. Line: " & text_line))
                            End If
                        End If
                    ' Same single-letter E/D rule for the device-aware factor of the DCA
                    ' calculation.
                    Case "    Device Aware.."
                        If found_dot > 0 Then
                            Dim tmpStr12 As String = Mid(text_line, found_dot + 3, 1)
                            Select Case tmpStr12
                                Case "E"
                                    MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).DCA11aCalcDeviceAware = True
                                Case "D"
                                    MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).DCA11aCalcDeviceAware = False
                                Case Else
                                    If MDIMain.CurrentConfigSet.controllers.Count > 0 Then
                                        MDIMain.CurrentConfigSet.controllers.Item(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10011, "Error parsing network state in 802.11a Section, possible error in file. Line: " & text_line))
                                    End If
                            End Select
                        Else
                            If MDIMain.CurrentConfigSet.controllers.Count > 0 Then
                                MDIMain.CurrentConfigSet.controllers.Item(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10011, "Error parsing network state in 802.11a Section, possible error in file. Line: " & text_line))
                            End If
                        End If
                    ' The TPC mode text is stored only when dots are present. A line without them
                    ' is skipped silently.
                    Case "  TPC Mode........"
                        If found_dot > 0 Then
                            MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).TPCMode11a = Mid(text_line, found_dot + 3)
                        End If
                    ' Both "sec" and dots must be present. Val reads the number right after the
                    ' dots and stops at the first non-digit, so the substring length only needs to
                    ' be long enough. For example, a value of "600 seconds" gives 600.
                    Case "  Last Run........"
                        secondpos = InStr(text_line, "sec")
                        If found_dot > 0 And secondpos > 0 Then
                            MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).LastTime11a = Val(Mid(text_line, found_dot + 3, Len(text_line) - secondpos))
                        Else
                            If MDIMain.CurrentConfigSet.controllers.Count > 0 Then
                                MDIMain.CurrentConfigSet.controllers.Item(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10011, "Error parsing RRM timers in 802.11b Section, possible error in file. Line: " & text_line))
                            End If
                        End If
                    ' Same "sec" rule as Last Run, stored in LastRunTime11a.
                    Case "  Last Run Time..."
                        secondpos = InStr(text_line, "sec")
                        If found_dot > 0 And secondpos > 0 Then
                            MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).LastRunTime11a = Val(Mid(text_line, found_dot + 3, Len(text_line) - secondpos))
                        Else
                            If MDIMain.CurrentConfigSet.controllers.Count > 0 Then
                                MDIMain.CurrentConfigSet.controllers.Item(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10011, "Error parsing RRM timers in 802.11b Section, possible error in file. Line: " & text_line))
                            End If
                        End If
                    ' The value is read as fixed letter positions: the second to fifth characters
                    ' after ".. " are compared with N, I, L and S. Each match sets its DCA factor
                    ' True and anything else sets it False. These are the same fields the Noise,
                    ' Interference, Load and Device Aware lines set, so whichever line comes later
                    ' in the file wins.
                    Case "  Channel Update C"
                        If found_dot > 0 Then
                            str = Mid(text_line, found_dot + 4, 1)
                            If (str = "N") Then
                                MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).DCA11aCalcNoise = True
                            Else
                                MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).DCA11aCalcNoise = False
                            End If
                            Dim tmpStr7 As String = Mid(text_line, found_dot + 5, 1)
                            If (tmpStr7 = "I") Then
                                MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).DCA11aCalcInterference = True
                            Else
                                MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).DCA11aCalcInterference = False
                            End If
                            Dim tmpStr6 As String = Mid(text_line, found_dot + 6, 1)
                            If (tmpStr6 = "L") Then
                                MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).DCA11aCalcLoad = True
                            Else
                                MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).DCA11aCalcLoad = False
                            End If
                            Dim tmpStr5 As String = Mid(text_line, found_dot + 7, 1)
                            If (tmpStr5 = "S") Then
                                MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).DCA11aCalcDeviceAware = True
                            Else
                                MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).DCA11aCalcDeviceAware = False
                            End If
                        Else
                            If MDIMain.CurrentConfigSet.controllers.Count > 0 Then
                                MDIMain.CurrentConfigSet.controllers.Item(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10011, "Error parsing network state in 802.11a Section, possible error in file. Line: " & text_line))
                            End If
                        End If
                    ' The monitor channel list is kept as the raw remainder of the line. A line
                    ' without dots is skipped and not logged.
                    Case "  802.11a Monitor "
                        If found_dot > 0 Then
                            MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).MonitorChannels11a = Mid(text_line, found_dot + 3)
                        End If
                    ' Opens the MCS table; the rows that follow are handled in Case Else.
                    Case "802.11n MCS Settin"
                        chanwidthnext = True
                    Case "802.11ac MCS Setti", "802.11n Status:"      ' figures out the end of the mcs section based on the new section starting, this variable needs to also be false wheneve a new header is hit, as the header may not have phy down
                        ' This line is reached only on an exact "802.11n Status:" line or a line
                        ' starting "802.11ac MCS Setti". Any other header leaves MCS mode on until
                        ' one of these appears.
                        chanwidthnext = False
                    ' Matches only the exact 14-character text, because Left cannot return more
                    ' than the line holds.
                    Case "    A-MPDU Tx:"
                        RRAggrEnabled = True
                    ' Also an exact match. A-MSDU rows are read only after A-MPDU mode has been
                    ' cleared, since that mode is checked first.
                    Case "    A-MSDU Tx:"
                        QoSAggrEnabled = True
                    ' The scheduler flag is True when "Enable" appears anywhere in the line. This
                    ' line also closes the A-MPDU table; the A-MSDU flag stays set.
                    Case "        Aggregatio"
                        If InStr(text_line, "Enable") <> 0 Then
                            MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).AggregationSchedulerA = True
                        Else
                            MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).AggregationSchedulerA = False
                        End If
                        RRAggrEnabled = False
                    ' A following section header ends this section. The full line goes into
                    ' CurrentSection, and the function exits without calling Readline, so the
                    ' header is still current for the caller. The return value is 0 from the start
                    ' of the function.
                    Case "802.11B Configurat", "802.11b Configurat", "Mobility Configura"
                        CurrentSection = text_line
                        Exit Function
                    ' All lines with no 18-character key arrive here, including MCS rows, priority
                    ' rows and the 30- and 31-character keys.
                    Case Else
                        ' Any unmatched line ends allowed-channel continuation, so only lines with
                        ' an exact 18-space prefix can extend the list.
                        dca_entered = False
                        ' Order of checks: MCS mode, then A-MPDU, then A-MSDU, then the long keys.
                        ' While a table mode is on, none of the 30-character keys is looked at.
                        If chanwidthnext = True Then
                            ' Lines inside the MCS block that lack "MCS" are passed over without a
                            ' message.
                            mcspos = InStr(text_line, "MCS")
                            If mcspos > 0 Then
                                Dim newrate As New MCSrate
                                ' Skips "MCS " and reads up to 3 characters. For example, "    MCS
                                ' 15...... Supported" has mcspos 5, and Mid from 9 gives "15.",
                                ' which Val turns into 15.
                                newrate.rate = Val(Mid(text_line, mcspos + 4, 3))
                                If found_dot > 0 Then
                                    ' The state is the 10 characters after the dots. Only rows
                                    ' with dots are added to MCSRates11a; rows without them are
                                    ' logged instead.
                                    newrate.state = Mid(text_line, found_dot + 3, 10)
                                    MDIMain.CurrentConfigSet.controllers.Item(MDIMain.CurrentConfigSet.controllers.Count).MCSRates11a.Add(newrate)
                                ElseIf MDIMain.CurrentConfigSet.controllers.Count > 0 Then
                                    MDIMain.CurrentConfigSet.controllers.Item(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10011, "Error parsing MCS rate in 802.11a Section, possible error in file. Line: " & text_line))
                                End If
                            End If
                        ElseIf RRAggrEnabled = True Then
                            ' The row is split on the module's separators with empty pieces
                            ' dropped. A row counts only when it yields exactly three tokens.
                            tokens = text_line.Split(separators, StringSplitOptions.RemoveEmptyEntries)
                            If tokens.Length = 3 Then
                                ' For example, tokens "Priority", "3", "Enabled" give Priority 3
                                ' and State True. Rows that do not start with "Priority" are
                                ' ignored silently.
                                If tokens(0) = "Priority" Then
                                    aggr = New Aggregation
                                    aggr.Priority = Val(tokens(1))
                                    Select Case tokens(2)
                                        Case "Disabled"
                                            aggr.State = False
                                        Case "Enabled"
                                            aggr.State = True
                                        Case Else
                                            ' An unknown state is logged, but the entry is still
                                            ' added below with State left at its default.
                                            MDIMain.CurrentConfigSet.controllers.Item(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10011, "Error parsing network state in 802.11a Section, possible error in file. Line: " & text_line))
                                    End Select
                                    ' Added once per row, after the state is decoded, whether or
                                    ' not decoding succeeded.
                                    MDIMain.CurrentConfigSet.controllers.Item(MDIMain.CurrentConfigSet.controllers.Count).AMPDU11a.add(aggr)
                                End If
                            End If
                        ElseIf QoSAggrEnabled = True Then
                            ' The A-MSDU rows are read with the same three-token rule as the
                            ' A-MPDU rows and go to AMSDU11a.
                            tokensQoS = text_line.Split(separators, StringSplitOptions.RemoveEmptyEntries)
                            If tokensQoS.Length = 3 Then
                                If tokensQoS(0) = "Priority" Then
                                    aggrQoS = New Aggregation
                                    aggrQoS.Priority = Val(tokensQoS(1))
                                    Select Case tokensQoS(2)
                                        Case "Disabled"
                                            aggrQoS.State = False
                                        Case "Enabled"
                                            aggrQoS.State = True
                                        Case Else
                                            MDIMain.CurrentConfigSet.controllers.Item(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10011, "Error parsing network state in 802.11a Section, possible error in file. Line: " & text_line))
                                    End Select
                                    ' As with A-MPDU, a row with an unknown state is still added
                                    ' after its message is logged.
                                    MDIMain.CurrentConfigSet.controllers.Item(MDIMain.CurrentConfigSet.controllers.Count).AMSDU11a.add(aggrQoS)
                                End If
                            End If
                        Else
                            ' The second-level keys are 30 characters long. They can tell apart
                            ' labels that share the same first 18 characters.
                            Select Case Left(text_line, 30)
                                Case "  802.11a Global coverage thre"
                                    ' Coverage threshold and client minimum are numeric prefixes
                                    ' at column 51.
                                    MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).CoverageThreshold80211a = Val(Mid(text_line, 51, 10))
                                Case "  802.11a Global client minimu"
                                    MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).CoverageClients80211a = Val(Mid(text_line, 51, 10))
                                Case "  Transmit Power Assignment Mo"
                                    ' Assignment modes are stored as the raw 10 characters at
                                    ' column 51. The intervals and the threshold are turned into
                                    ' numbers with Val.
                                    MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).PowerAssignamentMode80211a = Mid(text_line, 51, 10)
                                Case "  Transmit Power Update Interv"
                                    MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).PowerAssignamentInterval80211a = Val(Mid(text_line, 51, 10))
                                Case "  Channel Assignment Mode....."
                                    MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).ChannelSelectionMode80211a = Mid(text_line, 51, 10)
                                Case "  Channel Update Interval....."
                                    MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).ChannelSelectionInterval80211a = Val(Mid(text_line, 51, 10))
                                Case "  Transmit Power Threshold...."
                                    MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).PowerThreshold80211a = Val(Mid(text_line, 51, 10))
                                Case "  Min Transmit Power.........."
                                    ' Both "dBm" and dots must be present. Val reads a signed
                                    ' prefix, so a value such as "-10 dBm" gives -10.
                                    secondpos = InStr(text_line, "dBm")
                                    If found_dot > 0 And secondpos > 0 Then
                                        MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).minTXPower80211a = Val((Mid(text_line, found_dot + 3, 10)))
                                    Else
                                        If MDIMain.CurrentConfigSet.controllers.Count > 0 Then
                                            MDIMain.CurrentConfigSet.controllers.Item(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10011, "Error parsing network state in 802.11a Section, possible error in file. Line: " & text_line))
                                        End If
                                    End If
                                ' Same rule as the minimum: it needs "dBm" and dots, and takes a
                                ' signed numeric prefix.
                                Case "  Max Transmit Power.........."
                                    secondpos = InStr(text_line, "dBm")
                                    If found_dot > 0 And secondpos > 0 Then
                                        MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).maxTXPower80211a = Val((Mid(text_line, found_dot + 3, 10)))
                                    Else
                                        If MDIMain.CurrentConfigSet.controllers.Count > 0 Then
                                            MDIMain.CurrentConfigSet.controllers.Item(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10011, "Error parsing network state in 802.11a Section, possible error in file. Line: " & text_line))
                                        End If
                                    End If
                                ' All "sec" interval lines follow one pattern: they need "sec" and
                                ' dots, and Val reads the number after the dots. Failures are
                                ' logged as RRM timer errors.
                                Case "  802.11a AP Coverage Interval"
                                    secondpos = InStr(text_line, "sec")
                                    If found_dot > 0 And secondpos > 0 Then
                                        MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).IntervalCoverage11a = Val(Mid(text_line, found_dot + 3, Len(text_line) - secondpos))
                                    Else
                                        If MDIMain.CurrentConfigSet.controllers.Count > 0 Then
                                            MDIMain.CurrentConfigSet.controllers.Item(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10011, "Error parsing RRM timers in 802.11a Section, possible error in file. Line: " & text_line))
                                        End If
                                    End If
                                Case "  802.11a AP Signal Strength I"
                                    secondpos = InStr(text_line, "sec")
                                    If found_dot > 0 And secondpos > 0 Then
                                        MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).IntervalSignal11a = Val(Mid(text_line, found_dot + 3, Len(text_line) - secondpos))
                                    Else
                                        If MDIMain.CurrentConfigSet.controllers.Count > 0 Then
                                            MDIMain.CurrentConfigSet.controllers.Item(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10011, "Error parsing RRM timers in 802.11a Section, possible error in file. Line: " & text_line))
                                        End If
                                    End If
                                Case "  802.11a AP Noise Interval..."
                                    secondpos = InStr(text_line, "sec")
                                    If found_dot > 0 And secondpos > 0 Then
                                        MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).IntervalNoise11a = Val(Mid(text_line, found_dot + 3, Len(text_line) - secondpos))
                                    Else
                                        If MDIMain.CurrentConfigSet.controllers.Count > 0 Then
                                            MDIMain.CurrentConfigSet.controllers.Item(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10011, "Error parsing RRM timers in 802.11a Section, possible error in file. Line: " & text_line))
                                        End If
                                    End If
                                ' The neighbor timeout factor has no unit, so only dots are
                                ' needed. Val reads the remainder.
                                Case "  802.11a AP Neighbor Timeout "
                                    If found_dot > 0 Then
                                        MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).NeighborTimeoutFactor11a = Val(Mid(text_line, found_dot + 3))
                                    Else
                                        If MDIMain.CurrentConfigSet.controllers.Count > 0 Then
                                            MDIMain.CurrentConfigSet.controllers.Item(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10011, "Error parsing RRM timers in 802.11b Section, possible error in file. Line: " & text_line))
                                        End If
                                    End If
                                Case "  802.11a AP Neighbor Report I"
                                    secondpos = InStr(text_line, "sec")
                                    If found_dot > 0 And secondpos > 0 Then
                                        MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).NeighborReportInterval11a = Val(Mid(text_line, found_dot + 3, Len(text_line) - secondpos))
                                    Else
                                        If MDIMain.CurrentConfigSet.controllers.Count > 0 Then
                                            MDIMain.CurrentConfigSet.controllers.Item(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10011, "Error parsing RRM timers in 802.11b Section, possible error in file. Line: " & text_line))
                                        End If
                                    End If
                                Case "  802.11a AP Load Interval...."
                                    secondpos = InStr(text_line, "sec")
                                    If found_dot > 0 And secondpos > 0 Then
                                        MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).IntervalLoad11a = Val(Mid(text_line, found_dot + 3, Len(text_line) - secondpos))
                                    Else
                                        If MDIMain.CurrentConfigSet.controllers.Count > 0 Then
                                            MDIMain.CurrentConfigSet.controllers.Item(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10011, "Error parsing RRM timers in 802.11a Section, possible error in file. Line: " & text_line))
                                        End If
                                    End If
                                ' A leader line without " (" holds an address: 18 characters after
                                ' the dots go into mac. A line with " (" holds a name and a
                                ' bracketed second field.
                                Case "  802.11a Group Leader........"
                                    secondpos = InStr(text_line, " (")
                                    If secondpos = 0 Then
                                        If found_dot = 0 Then
                                            If MDIMain.CurrentConfigSet.controllers.Count > 0 Then
                                                MDIMain.CurrentConfigSet.controllers.Item(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10011, "Error parsing leader in 802.11a Section, possible error in file. Line: " & text_line))
                                            End If
                                        Else
                                            ' The entry is tagged Leader and 11a so that list
                                            ' consumers can separate roles and bands.
                                            RFGroupMember0 = New RFGroupMember
                                            RFGroupMember0.mac = Mid(text_line, found_dot + 3, 18)
                                            RFGroupMember0.role = "Leader"
                                            RFGroupMember0.band = "11a"
                                            MDIMain.CurrentConfigSet.controllers.Item(MDIMain.CurrentConfigSet.controllers.Count).RFGroup11a.Add(RFGroupMember0)
                                        End If
                                    Else
                                        thirdpos = InStr(text_line, ")")
                                        If found_dot > 0 And secondpos > 0 And thirdpos > 0 Then
                                            RFGroupMember1 = New RFGroupMember
                                            ' The name runs from the value start up to the
                                            ' character before " (". For example, found_dot 40 and
                                            ' " (" at 50 give Mid(line, 43, 7), which covers
                                            ' columns 43 to 49.
                                            RFGroupMember1.name = Mid(text_line, found_dot + 3, secondpos - found_dot - 3)
                                            ' Starts just after "(" and takes Len - secondpos - 2
                                            ' characters, which ends one short of the line's end.
                                            ' For a 60-character line with " (" at 50, this reads
                                            ' columns 52 to 59 and leaves out a closing ")" at
                                            ' column 60.
                                            RFGroupMember1.ip = Mid(text_line, secondpos + 2, Len(text_line) - secondpos - 2)
                                            RFGroupMember1.role = "Leader"
                                            RFGroupMember1.band = "11a"
                                            MDIMain.CurrentConfigSet.controllers.Item(MDIMain.CurrentConfigSet.controllers.Count).RFGroup11a.Add(RFGroupMember1)
                                        Else
                                            If MDIMain.CurrentConfigSet.controllers.Count > 0 Then
                                                MDIMain.CurrentConfigSet.controllers.Item(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10011, "Error parsing leader in 802.11b Section, possible error in file. Line: " & text_line))
                                            End If
                                        End If
                                    End If
                                ' Member lines are parsed exactly like leader lines but tagged
                                ' Member. Both kinds go into the same RFGroup11a list in file
                                ' order.
                                Case "    802.11a Group Member......"
                                    secondpos = InStr(text_line, " (")
                                    If secondpos = 0 Then
                                        If found_dot = 0 Then
                                            If MDIMain.CurrentConfigSet.controllers.Count > 0 Then
                                                MDIMain.CurrentConfigSet.controllers.Item(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10011, "Error parsing leader in 802.11a Section, possible error in file. Line: " & text_line))
                                            End If
                                        Else
                                            RFGroupMember2 = New RFGroupMember
                                            RFGroupMember2.mac = Mid(text_line, found_dot + 3, 18)
                                            RFGroupMember2.role = "Member"
                                            RFGroupMember2.band = "11a"
                                            MDIMain.CurrentConfigSet.controllers.Item(MDIMain.CurrentConfigSet.controllers.Count).RFGroup11a.Add(RFGroupMember2)
                                        End If
                                    Else
                                        thirdpos = InStr(text_line, ")")
                                        If found_dot > 0 And secondpos > 0 And thirdpos > 0 Then
                                            RFGroupMember3 = New RFGroupMember
                                            RFGroupMember3.name = Mid(text_line, found_dot + 3, secondpos - found_dot - 3)
                                            RFGroupMember3.ip = Mid(text_line, secondpos + 2, Len(text_line) - secondpos - 2)
                                            RFGroupMember3.role = "Member"
                                            RFGroupMember3.band = "11a"
                                            MDIMain.CurrentConfigSet.controllers.Item(MDIMain.CurrentConfigSet.controllers.Count).RFGroup11a.Add(RFGroupMember3)
                                        Else
                                            If MDIMain.CurrentConfigSet.controllers.Count > 0 Then
                                                MDIMain.CurrentConfigSet.controllers.Item(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10011, "Error parsing leader in 802.11a Section, possible error in file. Line: " & text_line))
                                            End If
                                        End If
                                    End If
                                ' Clean Air and the switches after it count any first letter other
                                ' than "D" as enabled. A line without dots is logged with code
                                ' 10012 and not guarded by a Count check.
                                Case "Clean Air Solution............"
                                    If found_dot > 0 Then
                                        Dim tmpStr10 As String = Mid(text_line, found_dot + 3, 1)
                                        If (tmpStr10 = "D") Then
                                            MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).CleanAir11a = False
                                        Else
                                            MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).CleanAir11a = True
                                        End If
                                    Else
                                        MDIMain.CurrentConfigSet.controllers.Item(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10012, "Line parsing error, too short (check config file). Text causing the problem: " & text_line))
                                    End If
                                Case "    Air Quality Reporting....."
                                    If found_dot > 0 Then
                                        Dim tmpStr As String = Mid(text_line, found_dot + 3, 1)
                                        If (tmpStr = "D") Then
                                            MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).AirQualityReporting11a = False
                                        Else
                                            MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).AirQualityReporting11a = True
                                        End If
                                    Else
                                        MDIMain.CurrentConfigSet.controllers.Item(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10012, "Line parsing error, too short (check config file). Text causing the problem: " & text_line))
                                    End If
                                Case "    Air Quality Reporting Peri"
                                    If found_dot > 0 Then
                                        ' CInt raises an exception on non-numeric or empty text.
                                        ' That moves control to the Catch block and ends the whole
                                        ' section with -1, not just this field.
                                        MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).AirQualityReportingPeriod11a = CInt(Mid(text_line, found_dot + 3))
                                    Else
                                        MDIMain.CurrentConfigSet.controllers.Item(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10012, "Line parsing error, too short (check config file). Text causing the problem: " & text_line))
                                    End If
                                Case "    Air Quality Alarms........"
                                    If found_dot > 0 Then
                                        Dim tmpStr As String = Mid(text_line, found_dot + 3, 1)
                                        If (tmpStr = "D") Then
                                            MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).AirQualityAlarms11a = False
                                        Else
                                            MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).AirQualityAlarms11a = True
                                        End If
                                    Else
                                        MDIMain.CurrentConfigSet.controllers.Item(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10012, "Line parsing error, too short (check config file). Text causing the problem: " & text_line))
                                    End If
                                Case "    Interference Device Report"
                                    If found_dot > 0 Then
                                        Dim tmpStr As String = Mid(text_line, found_dot + 3, 1)
                                        If (tmpStr = "D") Then
                                            MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).InterferenceDeviceReporting11a = False
                                        Else
                                            MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).InterferenceDeviceReporting11a = True
                                        End If
                                    Else
                                        MDIMain.CurrentConfigSet.controllers.Item(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10012, "Line parsing error, too short (check config file). Text causing the problem: " & text_line))
                                    End If
                                Case "    CleanAir ED-RRM State....."
                                    If found_dot > 0 Then
                                        Dim tmpStr As String = Mid(text_line, found_dot + 3, 1)
                                        If (tmpStr = "D") Then
                                            MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).CleanAirEDRRM11a = False
                                        Else
                                            MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).CleanAirEDRRM11a = True
                                        End If
                                    Else
                                        MDIMain.CurrentConfigSet.controllers.Item(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10012, "Line parsing error, too short (check config file). Text causing the problem: " & text_line))
                                    End If
                                Case "    CleanAir ED-RRM Sensitivit"
                                    If found_dot > 0 Then
                                        ' Sensitivity is kept as text, so any wording after the
                                        ' dots is stored unchanged.
                                        MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).CleanAirEDRRMSensitivity11a = Mid(text_line, found_dot + 3)
                                    Else
                                        MDIMain.CurrentConfigSet.controllers.Item(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10012, "Line parsing error, too short (check config file). Text causing the problem: " & text_line))
                                    End If
                                Case "    CleanAir ED-RRM Custom Thr"
                                    If found_dot > 0 Then
                                        ' The custom threshold uses CInt, so a non-numeric value
                                        ' aborts parsing as above.
                                        MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).CleanAirEDRRMThreshold11a = CInt(Mid(text_line, found_dot + 3))
                                    Else
                                        MDIMain.CurrentConfigSet.controllers.Item(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10012, "Line parsing error, too short (check config file). Text causing the problem: " & text_line))
                                    End If
                                Case "    CleanAir Rogue Contributio"
                                    If found_dot > 0 Then
                                        Dim tmpStr As String = Mid(text_line, found_dot + 3, 1)
                                        If (tmpStr = "D") Then
                                            MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).CleanAirRogueContribution11a = False
                                        Else
                                            MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).CleanAirRogueContribution11a = True
                                        End If
                                    Else
                                        MDIMain.CurrentConfigSet.controllers.Item(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10012, "Line parsing error, too short (check config file). Text causing the problem: " & text_line))
                                    End If
                                Case "    CleanAir Rogue Duty-Cycle "
                                    If found_dot > 0 Then
                                        ' The duty-cycle threshold also uses CInt, with the same
                                        ' abort on non-numeric text.
                                        MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).CleanAirRogueDutyCycleThreshold11a = CInt(Mid(text_line, found_dot + 3))
                                    Else
                                        MDIMain.CurrentConfigSet.controllers.Item(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10012, "Line parsing error, too short (check config file). Text causing the problem: " & text_line))
                                    End If
                                Case Else
                                    ' The two persistent-device labels share their first 30
                                    ' characters and differ at character 31 ("s" or a space), so
                                    ' only a 31-character comparison tells them apart.
                                    Select Case Left(text_line, 31)
                                        Case "    CleanAir Persistent Devices"
                                            If found_dot > 0 Then
                                                Dim tmpStr As String = Mid(text_line, found_dot + 3, 1)
                                                If (tmpStr = "D") Then
                                                    MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).CleanAirPDAState11a = False
                                                Else
                                                    MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).CleanAirPDAState11a = True
                                                End If
                                            Else
                                                MDIMain.CurrentConfigSet.controllers.Item(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10012, "Line parsing error, too short (check config file). Text causing the problem: " & text_line))
                                            End If
                                        ' The label ending in a space after "Device" feeds the
                                        ' propagation flag. The "Devices" label above feeds the
                                        ' PDA state flag.
                                        Case "    CleanAir Persistent Device "
                                            If found_dot > 0 Then
                                                Dim tmpStr As String = Mid(text_line, found_dot + 3, 1)
                                                If (tmpStr = "D") Then
                                                    MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).CleanAirPDAPropagation11a = False
                                                Else
                                                    MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).CleanAirPDAPropagation11a = True
                                                End If
                                            Else
                                                MDIMain.CurrentConfigSet.controllers.Item(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10012, "Line parsing error, too short (check config file). Text causing the problem: " & text_line))
                                            End If
                                    End Select
                            End Select
                        End If
                End Select
                ' Checked after the Select for every line, so a System Inventory line also passes
                ' through Case Else first. It means the 802.11a section ended without one of the
                ' expected following headers.
                If Left(text_line, 16) = "System Inventory" Then
                    CurrentSection = "System Inventory"
                    ' Message 10001 and the Incomplete flag are set on the current controller
                    ' before a new one is added, so they stay with the controller that was cut
                    ' short.
                    MDIMain.CurrentConfigSet.controllers.Item(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10001, "Error: Incomplete config or section delimiter not found in 802.11a Section"))
                    MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).Incomplete = True
                    ' Adding a controller raises Count, so later writes that index by Count go to
                    ' the new entry and not the incomplete one.
                    MDIMain.CurrentConfigSet.controllers.Add(New controller)
                    ' Returns 2, with CurrentSection already set to "System Inventory", for the
                    ' caller to handle.
                    Return 2
                Else
                    ' Readline is called only when neither exit path was taken, so each pass of
                    ' the loop works on a line not yet handled. The loop ends once EndofFile is
                    ' True.
                    Readline()
                End If
            Loop While EndofFile = False
        Catch ex As Exception
            ' A StackTrace built here has the current method as frame 0, so line holds this
            ' function's name for the report.
            Dim st As New StackTrace()
            Dim sf As StackFrame = st.GetFrame(0)
            Dim line As String = sf.GetMethod().Name
            ' The exception text, the full stack trace and the current text_line are shown to the
            ' user, so the failing input line can be found.
            ErrorBox.notify("Parsing Error", "Error on " & line, "Please send config file to parsing-help@tools.example." & vbCrLf & vbCrLf & "Exception message:" & vbCrLf & ex.Message, "Line causing the problem: " & vbCrLf & text_line & vbCrLf & "---" & vbCrLf & ex.ToString())
            ' This message is guarded, since the exception may have come from indexing an empty
            ' controllers collection.
            If MDIMain.CurrentConfigSet.controllers.Count > 0 Then
                MDIMain.CurrentConfigSet.controllers.Item(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10011, "Exception catch parsing file " & line))
            End If
            ' -1 tells the caller the section was not fully parsed because of an exception.
            Return -1
        End Try
        ' Reached only when the loop stops on EndofFile before any section header or System
        ' Inventory line appeared. Code 10006 is recorded on the current controller.
        MDIMain.CurrentConfigSet.controllers.Item(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10006, "Error: Section delimiter not found. Reached end of file in 802.11A Configuration"))
        ' End of file inside this section is reported as -1, the same value as an exception, with
        ' message 10006 marking the difference.
        Get80211A = -1
    End Function
End Module
