' Reads the 802.11b radio section of a controller's text config, one line at a time, into the last
' controller in MDIMain.CurrentConfigSet.controllers. Each line is first matched on its first 18
' characters. A line that does not match is tried as an MCS rate, then as an A-MPDU or A-MSDU
' Priority row while one of those blocks is open, and then on a 30- or 31-character prefix. Values
' are cut either at fixed column 51 or just after the first ".. " in the line. Flags kept across
' lines (the two aggregation flags, coveragePass and foundGroup) let multi-line settings be read
' in order. The function shares text_line, Readline, EndofFile and CurrentSection with the rest of
' the module, logs bad lines to the controller's messagesEnh and keeps going.
Partial Module parsefile

    ''' <summary>
    ''' Returns 0 when a following section header is met, 2 when "System Inventory" shows up first,
    ''' and -1 after an exception or at end of file. Most settings are written straight to
    ''' controllers(controllers.Count) with no check, so the caller must already have added the
    ''' controller being filled. Only the message adds test Count &gt; 0 first.
    ''' </summary>
    Public Function Get80211B()

        ' Position of a unit text ("sec" or "dBm") or of " (" in the line. It confirms the value
        ' has the expected shape and, for timers and group entries, sets the length of the slice
        ' that is read.
        Dim testPos As Integer
        ' Position of the first ")" in a group leader or member line. It is only checked to be
        ' non-zero before name and ip are cut.
        Dim tempPos As Integer
        ' Set True by the SIP voice CAC header and False by the SIP video one, so the shared "SIP
        ' based CAC" line is stored only while under the voice header. It starts False, so a SIP
        ' CAC line seen before either header is ignored.
        Dim coveragePass As Boolean
        ' True while the Auto-RF allowed-channel list is being read, so that following lines
        ' starting with 18 spaces are appended to it. Cleared by the DCA outdoor AP line and by
        ' every line that falls to the outer Case Else.
        Dim foundGroup As Boolean
        ' Holds the first 30 characters of the line for the second lookup table, used only when
        ' the 18-character key matched nothing.
        Dim temp1 As String
        ' A new MCSrate is created for each MCS line, so each entry added to MCSRates11b is a
        ' separate object.
        Dim tempMCSRate As MCSrate
        ' Tokens of a Priority row in the A-MPDU or A-MSDU block, split on the module's separators
        ' with empty entries dropped.
        Dim splitStringAggreration() As String
        Dim tempAggregation As Aggregation
        ' Leader and member entries both use RFGroupMember and go into the same RFGroup11b list;
        ' only their role field tells them apart.
        Dim tempLeader As RFGroupMember
        Dim tempMember As RFGroupMember
        'This function parses 802.11b config section

        Dim TempRRM As String
        ' 1-based position of the first ".. " in the line, or 0 if there is none. The value of a
        ' dotted label starts three characters on, at SPos + 3. For a label whose dots end at
        ' column 50 (SPos 48), that is column 51, the same column the fixed Mid(text_line, 51,
        ' ...) reads use.
        Dim SPos As Integer
        ' Any runtime error inside the loop, such as CInt on text that is not a number, jumps to
        ' the Catch and ends this section with -1.
        Try
            ' The first pass works on the line already in text_line when the function is called.
            ' Readline at the bottom of the loop fetches each later line.
            Do
                ' Left returns the whole line when it is shorter than 18 characters. A short key
                ' such as the 14-character A-MPDU header therefore matches only a line that is
                ' exactly that text.
                TempRRM = Left(text_line, 18)
                SPos = InStr(text_line, ".. ")

                'Perform a case-sensitive comparison
                Dim s_11Disabled As Boolean
                ' Both flags are declared inside the loop with no initializer, so Visual Basic
                ' keeps their values from one pass to the next. s_11Enabled marks an open A-MPDU
                ' block and s_11Disabled an open A-MSDU block.
                Dim s_11Enabled As Boolean
                ' Most Case strings are the full 18 characters, made of the label and its dot
                ' padding. A line whose first 18 characters match none of them drops to Case Else
                ' and the longer-prefix tables.
                Select Case TempRRM
                    Case "802.11b Network..."
                        ' Column 51 holds the value. Only "En" there gives True, so "Disabled",
                        ' any other text, or a line too short to reach column 51 all store False.
                        If Mid(text_line, 51, 2) = "En" Then
                            MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).Network80211b = True
                        Else : MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).Network80211b = False
                        End If
                    ' Same column-51 "En" test as the 802.11b network line, stored in the 11g
                    ' support flag.
                    Case "11gSupport........"
                        If Mid(text_line, 51, 2) = "En" Then
                            MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).Network80211g = True
                        Else : MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).Network80211g = False
                        End If
                    Case "11nSupport........"
                        Dim State11n As String
                        ' The state is read just after ".. " rather than at a fixed column. With
                        ' no ".. ", SPos is 0 and this reads characters 3 and 4, "nS", which lands
                        ' in the error case below.
                        State11n = Mid(text_line, SPos + 3, 2)
                        ' Unlike the column-51 flags, only "En" and "Di" are accepted here. Any
                        ' other text leaves Network80211bN as it was and logs message 10011 with
                        ' the line.
                        Select Case State11n
                            Case "En"
                                MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).Network80211bN = True
                            Case "Di"
                                MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).Network80211bN = False
                            Case Else
                                If MDIMain.CurrentConfigSet.controllers.Count > 0 Then MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10011, "Error parsing 11n network state in 802.11b Section, possible error in file. Line: " & text_line))
                        End Select

                    ' Two key spellings, the b/g label and the b-only label, map to each of the 1,
                    ' 2, 5.5 and 11 Mbps rates. Each rate value is kept as up to ten characters of
                    ' text from column 51, not parsed.
                    Case "    802.11b/g 1M R", "    802.11b 1M Rat"
                        MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).BRate1mbps = Mid(text_line, 51, 10)
                    Case "    802.11b/g 2M R", "    802.11b 2M Rat"
                        MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).BRate2mbps = Mid(text_line, 51, 10)
                    Case "    802.11b/g 5.5M", "    802.11b 5.5M R"
                        MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).BRate5mbps = Mid(text_line, 51, 10)
                    ' Rates of 6 Mbps and up have only the 802.11g label spelling. They are stored
                    ' as text the same way.
                    Case "    802.11g 6M Rat"
                        MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).BRate6mbps = Mid(text_line, 51, 10)
                    Case "    802.11g 9M Rat"
                        MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).BRate9mbps = Mid(text_line, 51, 10)
                    Case "    802.11b/g 11M ", "    802.11b 11M Ra"
                        MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).BRate11mbps = Mid(text_line, 51, 10)
                    Case "    802.11g 12M Ra"
                        MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).BRate12mbps = Mid(text_line, 51, 10)
                    Case "    802.11g 18M Ra"
                        MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).BRate18mbps = Mid(text_line, 51, 10)
                    Case "    802.11g 24M Ra"
                        MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).BRate24mbps = Mid(text_line, 51, 10)
                    Case "    802.11g 36M Ra"
                        MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).BRate36Mbps = Mid(text_line, 51, 10)
                    Case "    802.11g 48M Ra"
                        MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).BRate48mbps = Mid(text_line, 51, 10)
                    Case "    802.11g 54M Ra"
                        MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).BRate54Mbps = Mid(text_line, 51, 10)

                    ' Val skips blanks and stops at the first other character that cannot be part
                    ' of a number, so "100 ..." yields 100 and an empty field yields 0.
                    Case "Beacon Interval..."
                        MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).BeaconInterval80211b = Val(Mid(text_line, 51, 10))
                        ' Clearing both aggregation flags here is what ends an A-MSDU block,
                        ' because the Aggregation line clears only s_11Enabled. Without this,
                        ' later unmatched lines would keep being tried as Priority rows instead of
                        ' reaching the 30-character table.
                        s_11Enabled = False
                        s_11Disabled = False

                    Case "DTIM Period......."
                        ' Stored as a number through Val, so non-numeric text becomes 0 instead of
                        ' raising an error.
                        MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).DTMI80211b = Val(Mid(text_line, 51, 10))

                    Case "DTPC  Status......"
                        ' The default runs the other way here: only a "D" at column 51 gives
                        ' False. Any other text, or a line too short to reach column 51, stores
                        ' True.
                        If Mid(text_line, 51, 1) = "D" Then
                            MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).DTPC80211b = False
                        Else : MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).DTPC80211b = True
                        End If
                    Case "Short Preamble man"
                        ' Short preamble uses the column-51 "En" test; anything else stores False.
                        If Mid(text_line, 51, 2) = "En" Then
                            MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).ShortPreamble = True
                        Else : MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).ShortPreamble = False
                        End If
                    Case "   Voice AC - Admi"
                        ' Voice admission control uses the same column-51 "En" test.
                        If Mid(text_line, 51, 2) = "En" Then
                            MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).VoiceACM80211b = True
                        Else : MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).VoiceACM80211b = False
                        End If
                    Case " CAC SIP-Voice con"
                        coveragePass = True
                    Case " CAC SIP-Video Con"
                        ' Leaving the voice subsection. SIP CAC lines under the video header are
                        ' still matched but not stored.
                        coveragePass = False
                    Case "   SIP based CAC ."
                        ' Only the voice-side value is kept. It accepts "En" or "Di"; other text
                        ' is logged as 10011 and VoiceSIPCAC80211b is left unchanged.
                        If coveragePass = True Then
                            Select Case Mid(text_line, 51, 2)
                                Case "En"
                                    MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).VoiceSIPCAC80211b = True
                                Case "Di"
                                    MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).VoiceSIPCAC80211b = False
                                Case Else
                                    If MDIMain.CurrentConfigSet.controllers.Count > 0 Then MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10011, "Error parsing network state in 802.11b Section, possible error in file. Line: " & text_line))
                            End Select
                        End If
                    ' The indented and unindented spellings both set the traffic stream metrics
                    ' flag through the column-51 "En" test.
                    Case "   Traffic Stream ", "Traffic Stream Met"
                        If Mid(text_line, 51, 2) = "En" Then
                            MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).TSM11b = True
                        Else : MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).TSM11b = False
                        End If
                    Case "Expedited BW Reque"
                        ' Expedited bandwidth uses the column-51 "En" test as well.
                        If Mid(text_line, 51, 2) = "En" Then
                            MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).ExpeditedBandwidth11b = True
                        Else : MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).ExpeditedBandwidth11b = False
                        End If
                    Case "   Voice max RF ba"
                        ' Bandwidth figures go through Val, so any unit text after the number is
                        ' dropped and an empty field gives 0.
                        MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).VoiceMaxBandwidth80211b = Val(Mid(text_line, 51, 10))
                    Case "   Voice reserved "
                        MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).VoiceReservedBandwidth80211b = Val(Mid(text_line, 51, 10))
                    Case "Voice MAC optimiza"
                        Dim State11b As String
                        ' Read after ".. " and checked for exactly "En" or "Di". Other text leaves
                        ' VoiceOptimization11b unchanged and logs 10011.
                        State11b = Mid(text_line, SPos + 3, 2)
                        Select Case State11b
                            Case "En"
                                MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).VoiceOptimization11b = True
                            Case "Di"
                                MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).VoiceOptimization11b = False
                            Case Else
                                If MDIMain.CurrentConfigSet.controllers.Count > 0 Then MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10011, "Error parsing network state in 802.11b Section, possible error in file. Line: " & text_line))
                        End Select

                    Case "   Voice load-base"
                        ' State11b is declared again in each Case. Each Case body is its own block
                        ' scope in Visual Basic, so these declarations do not clash. The En/Di
                        ' rule here is stored in LoadBasedCACb.
                        Dim State11b As String
                        State11b = Mid(text_line, SPos + 3, 2)
                        Select Case State11b
                            Case "En"
                                MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).LoadBasedCACb = True
                            Case "Di"
                                MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).LoadBasedCACb = False
                            Case Else
                                If MDIMain.CurrentConfigSet.controllers.Count > 0 Then MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10011, "Error parsing network state in 802.11b Section, possible error in file. Line: " & text_line))
                        End Select

                    Case "EDCA profile type."
                        ' Everything after ".. " up to the end of the line is kept as text, with
                        ' no length limit.
                        MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).bEdca = Mid(text_line, SPos + 3)
                    Case "  802.11b Auto-RF "
                        ' The first part of the allowed-channel list is the rest of this line
                        ' after ".. ". foundGroup then lets continuation lines add to it.
                        MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).DCA11bAllowedChannels = Mid(text_line, SPos + 3)
                        foundGroup = True
                    Case "                  "
                        ' A continuation line has 18 leading spaces. Its text from column 51
                        ' onward is appended directly, with nothing inserted between parts. When
                        ' foundGroup is False, a line with this blank key is ignored.
                        If foundGroup = True Then MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).DCA11bAllowedChannels = MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).DCA11bAllowedChannels & Mid(text_line, 51)
                    Case "  DCA Outdoor AP o"
                        ' Marks the end of the channel list, so later blank-keyed lines are no
                        ' longer appended.
                        foundGroup = False
                    Case "    Noise........."
                        ' The DCA factor lines need ".. ". Only the first character after it is
                        ' checked: "E" gives True and "D" gives False. A missing marker or any
                        ' other letter logs 10011 and leaves the flag as it was.
                        If SPos > 0 Then
                            Dim State11b As String
                            State11b = Mid(text_line, SPos + 3, 1)
                            Select Case State11b
                                Case "E"
                                    MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).DCA11bCalcNoise = True
                                Case "D"
                                    MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).DCA11bCalcNoise = False
                                Case Else
                                    If MDIMain.CurrentConfigSet.controllers.Count > 0 Then MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10011, "Error parsing network state in 802.11b Section, possible error in file. Line: " & text_line))
                            End Select
                        Else
                            If MDIMain.CurrentConfigSet.controllers.Count > 0 Then MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10011, "Error parsing network state in 802.11b Section, possible error in file. Line: " & text_line))
                        End If

                    Case "    Interference.."
                        ' Same one-letter E/D rule as the Noise line, stored in the interference
                        ' factor.
                        If SPos > 0 Then
                            Dim State11b As String
                            State11b = Mid(text_line, SPos + 3, 1)
                            Select Case State11b
                                Case "E"
                                    MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).DCA11bCalcInterference = True
                                Case "D"
                                    MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).DCA11bCalcInterference = False
                                Case Else
                                    If MDIMain.CurrentConfigSet.controllers.Count > 0 Then MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10011, "Error parsing network state in 802.11b Section, possible error in file. Line: " & text_line))
                            End Select
                        Else
                            If MDIMain.CurrentConfigSet.controllers.Count > 0 Then MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10011, "Error parsing network state in 802.11b Section, possible error in file. Line: " & text_line))
                        End If
                    Case "    Load.........."
                        ' Same one-letter E/D rule, stored in the load factor.
                        If SPos > 0 Then
                            Dim State11b As String
                            State11b = Mid(text_line, SPos + 3, 1)
                            Select Case State11b
                                Case "E"
                                    MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).DCA11bCalcLoad = True
                                Case "D"
                                    MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).DCA11bCalcLoad = False
                                Case Else
                                    If MDIMain.CurrentConfigSet.controllers.Count > 0 Then MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10011, "Error parsing network state in 802.11b Section, possible error in file. Line: " & text_line))
                            End Select
                        Else
                            If MDIMain.CurrentConfigSet.controllers.Count > 0 Then MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10011, "Error parsing network state in 802.11b Section, possible error in file. Line: " & text_line))
                        End If
                    Case "    Device Aware.."
                        ' Same one-letter E/D rule, stored in the device-aware factor.
                        If SPos > 0 Then
                            Dim State11b As String
                            State11b = Mid(text_line, SPos + 3, 1)
                            Select Case State11b
                                Case "E"
                                    MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).DCA11bCalcDeviceAware = True
                                Case "D"
                                    MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).DCA11bCalcDeviceAware = False
                                Case Else
                                    If MDIMain.CurrentConfigSet.controllers.Count > 0 Then MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10011, "Error parsing network state in 802.11b Section, possible error in file. Line: " & text_line))
                            End Select
                        Else
                            If MDIMain.CurrentConfigSet.controllers.Count > 0 Then MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10011, "Error parsing network state in 802.11b Section, possible error in file. Line: " & text_line))
                        End If
                    Case "  Last Run........"
                        ' The timer is stored only when both ".. " and "sec" are present. The
                        ' slice starts at the value and is Len(text_line) - testPos long, and Val
                        ' drops what follows the number. Example: SPos 48 and "600 seconds" from
                        ' column 51, 61 characters in all, with "sec" at 55, give Mid(text_line,
                        ' 51, 6) = "600 se", so Val returns 600.
                        testPos = InStr(text_line, "sec")
                        If (SPos > 0 And testPos > 0) Then
                            MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).LastTime11b = Val(Mid(text_line, SPos + 3, Len(text_line) - testPos))
                        Else
                            If MDIMain.CurrentConfigSet.controllers.Count > 0 Then MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10011, "Error parsing RRM timers in 802.11b Section, possible error in file. Line: " & text_line))
                        End If
                    Case "  TPC Mode........"
                        If SPos > 0 Then
                            ' TPC mode is kept as text after ".. ". Without the marker nothing is
                            ' stored and no message is logged.
                            MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).TPCMode11b = Mid(text_line, SPos + 3)
                        End If
                    Case "  Last Run Time..."
                        ' Same "sec" test and slice length as the Last Run line, stored as
                        ' LastRunTime11b.
                        testPos = InStr(text_line, "sec")
                        If (SPos > 0 And testPos > 0) Then
                            MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).LastRunTime11b = Val(Mid(text_line, SPos + 3, Len(text_line) - testPos))
                        Else
                            If MDIMain.CurrentConfigSet.controllers.Count > 0 Then MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10011, "Error parsing RRM timers in 802.11b Section, possible error in file. Line: " & text_line))
                        End If
                    ' Only lines whose first 18 characters are exactly this reach here. The
                    ' "Channel Update Interval" line differs at its 18th character, so it goes on
                    ' to the 30-character table.
                    Case "  Channel Update C"
                        If SPos > 0 Then
                            Dim State11b As String
                            ' Four letters after ".. " are read one at a time, starting at SPos +
                            ' 4; the character at SPos + 3 is not read. Each position sets its
                            ' factor when it holds the expected letter (N, I, L, S) and clears it
                            ' on anything else.
                            State11b = Mid(text_line, SPos + 4, 1)
                            ' These lines write the same four DCA11bCalc fields as the separate
                            ' Noise, Interference, Load and Device Aware lines. Whichever of those
                            ' lines comes later in the file decides the final values.
                            If State11b = "N" Then MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).DCA11bCalcNoise = True Else MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).DCA11bCalcNoise = False
                            State11b = Mid(text_line, SPos + 5, 1)
                            If State11b = "I" Then MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).DCA11bCalcInterference = True Else MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).DCA11bCalcInterference = False
                            State11b = Mid(text_line, SPos + 6, 1)
                            If State11b = "L" Then MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).DCA11bCalcLoad = True Else MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).DCA11bCalcLoad = False
                            State11b = Mid(text_line, SPos + 7, 1)
                            If State11b = "S" Then MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).DCA11bCalcDeviceAware = True Else MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).DCA11bCalcDeviceAware = False
                        Else
                            If MDIMain.CurrentConfigSet.controllers.Count > 0 Then MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10011, "Error parsing network state in 802.11b Section, possible error in file. Line: " & text_line))
                        End If
                    Case "  802.11b Monitor "
                        If SPos > 0 Then
                            ' The monitor channel list is kept as text after ".. ". It is skipped
                            ' without a message when the marker is missing.
                            MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).MonitorChannels11b = Mid(text_line, SPos + 3)
                        End If
                    Case "Mobility Configura", "RF Density Optimiz", "Client State Summa"
                        ' Any of these headers means the 802.11b section is over. The whole header
                        ' line goes into CurrentSection, and the function returns before Readline,
                        ' so text_line still holds that header for whatever handles it next.
                        CurrentSection = text_line
                        Return 0
                    Case "    A-MPDU Tx:"
                        ' Opens the A-MPDU block. Later unmatched lines are tried as Priority rows
                        ' for AMPDU11b until the Aggregation line or the Beacon Interval line
                        ' clears the flag.
                        s_11Enabled = True
                    Case "    A-MSDU Tx:"
                        ' Opens the A-MSDU block, whose Priority rows go to AMSDU11b. Only the
                        ' Beacon Interval line clears this flag.
                        s_11Disabled = True
                    Case "        Aggregatio"
                        ' Any "Enable" in the line gives True, which also matches "Enabled". The
                        ' line then closes the A-MPDU block.
                        If InStr(text_line, "Enable") <> 0 Then
                            MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).AggregationSchedulerB = True
                        Else : MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).AggregationSchedulerB = False
                        End If
                        s_11Enabled = False
                    Case Else
                        Dim nextPos As Integer
                        ' Every line that reaches this branch ends the Auto-RF channel list,
                        ' because a continuation line must match the 18-space key above instead.
                        foundGroup = False
                        nextPos = InStr(text_line, "MCS")
                        ' A line counts as an MCS entry when it contains "MCS" and no "802", so a
                        ' line that mentions 802 is never added as a rate. This test runs before
                        ' the aggregation branches, so an MCS line inside an open block still goes
                        ' to MCSRates11b.
                        If nextPos > 0 And InStr(text_line, "802") = 0 Then
                            tempMCSRate = New MCSrate
                            ' The rate number starts four characters after the "M" of "MCS", past
                            ' one separating character. For "MCS 15 ....", Mid gives "15 " and Val
                            ' gives 15.
                            tempMCSRate.rate = Val(Mid(text_line, nextPos + 4, 3))
                            If SPos > 0 Then
                                ' The state is up to ten characters after ".. ", kept as text.
                                ' With no marker the entry is not added and 10011 is logged.
                                tempMCSRate.state = Mid(text_line, SPos + 3, 10)
                                MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).MCSRates11b.Add(tempMCSRate)
                            Else
                                If MDIMain.CurrentConfigSet.controllers.Count > 0 Then MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10011, "Error parsing MCS rate in 802.11b Section, possible error in file. Line: " & text_line))
                            End If
                        ElseIf s_11Enabled Then
                            ' This branch is checked before s_11Disabled, so if both flags are on,
                            ' rows go to the A-MPDU list. A row is used only when splitting gives
                            ' exactly three tokens; for example "Priority", "3", "Enabled" makes
                            ' an entry with Priority 3 and State True.
                            splitStringAggreration = text_line.Split(separators, StringSplitOptions.RemoveEmptyEntries)
                            If splitStringAggreration.Length = 3 Then
                                'lets make sure the first word is the expected word
                                If splitStringAggreration(0) = "Priority" Then
                                    tempAggregation = New Aggregation
                                    tempAggregation.Priority = Val(splitStringAggreration(1))
                                    ' A state other than "Disabled" or "Enabled" logs 10011, but
                                    ' the entry is still added, with State as the new Aggregation
                                    ' left it.
                                    Select Case splitStringAggreration(2)
                                        Case "Disabled"
                                            tempAggregation.State = False
                                        Case "Enabled"
                                            tempAggregation.State = True
                                        Case Else
                                            MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10011, "Error parsing network state in 802.11a Section, possible error in file. Line: " & text_line))
                                    End Select
                                    MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).AMPDU11b.add(tempAggregation)
                                End If
                            End If
                        ElseIf s_11Disabled Then
                            ' Same three-token Priority row rule as the A-MPDU branch, stored in
                            ' AMSDU11b.
                            splitStringAggreration = text_line.Split(separators, StringSplitOptions.RemoveEmptyEntries)
                            If splitStringAggreration.Length = 3 Then
                                'lets make sure the first word is the expected word
                                If splitStringAggreration(0) = "Priority" Then
                                    tempAggregation = New Aggregation
                                    tempAggregation.Priority = Val(splitStringAggreration(1))
                                    Select Case splitStringAggreration(2)
                                        Case "Disabled"
                                            tempAggregation.State = False
                                        Case "Enabled"
                                            tempAggregation.State = True
                                        Case Else
                                            MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10011, "Error parsing network state in 802.11a Section, possible error in file. Line: " & text_line))
                                    End Select
                                    MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).AMSDU11b.add(tempAggregation)
                                End If
                            End If
                        Else
                            ' Remaining lines are matched on 30 characters. This separates labels
                            ' that 18 characters cannot tell apart; for example "    Air Quality
                            ' Reporting....." and "    Air Quality Reporting Peri" share their
                            ' first 25 characters.
                            temp1 = Left(text_line, 30)

                            'Perform a case-sensitive comparison
                            Select Case temp1
                                Case "  802.11b Global coverage thre"
                                    ' The global coverage threshold and client minimum are read as
                                    ' numbers from column 51.
                                    MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).CoverageThreshold80211b = Val(Mid(text_line, 51, 10))
                                Case "  802.11b Global client minimu"
                                    MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).CoverageClients80211b = Val(Mid(text_line, 51, 10))
                                Case "  Transmit Power Assignment Mo"
                                    ' Assignment modes are kept as text, up to ten characters from
                                    ' column 51. The intervals and threshold below are converted
                                    ' with Val.
                                    MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).PowerAssignamentMode80211b = Mid(text_line, 51, 10)
                                Case "  Transmit Power Update Interv"
                                    MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).PowerAssignamentInterval80211b = Val(Mid(text_line, 51, 10))
                                Case "  Channel Assignment Mode....."
                                    MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).ChannelSelectionMode80211b = Mid(text_line, 51, 10)
                                Case "  Channel Update Interval....."
                                    MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).ChannelSelectionInterval80211b = Val(Mid(text_line, 51, 10))
                                Case "  Transmit Power Threshold...."
                                    MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).PowerThreshold80211b = Val(Mid(text_line, 51, 10))
                                Case "  Min Transmit Power.........."
                                    ' Power limits need both ".. " and "dBm" in the line. Val then
                                    ' reads the number from up to ten characters after the marker,
                                    ' so the unit is dropped and a leading minus sign is kept.
                                    testPos = InStr(text_line, "dBm")
                                    If (SPos > 0 And testPos > 0) Then
                                        MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).minTXPower80211b = Val(Mid(text_line, SPos + 3, 10))
                                    Else
                                        If MDIMain.CurrentConfigSet.controllers.Count > 0 Then MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10011, "Error parsing network state in 802.11b Section, possible error in file. Line: " & text_line))
                                    End If
                                Case "  Max Transmit Power.........."
                                    ' Same "dBm" check and numeric read as the minimum power,
                                    ' stored as the maximum.
                                    testPos = InStr(text_line, "dBm")
                                    If (SPos > 0 And testPos > 0) Then
                                        MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).maxTXPower80211b = Val(Mid(text_line, SPos + 3, 10))
                                    Else
                                        If MDIMain.CurrentConfigSet.controllers.Count > 0 Then MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10011, "Error parsing network state in 802.11b Section, possible error in file. Line: " & text_line))
                                    End If
                                Case "  802.11b AP Coverage Interval"
                                    ' The AP interval timers use the same "sec" test and slice
                                    ' length as the Last Run timer. A missing marker or unit logs
                                    ' 10011.
                                    testPos = InStr(text_line, "sec")

                                    If (SPos > 0 And testPos > 0) Then
                                        MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).IntervalCoverage11b = Val(Mid(text_line, SPos + 3, Len(text_line) - testPos))
                                    Else
                                        If MDIMain.CurrentConfigSet.controllers.Count > 0 Then MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10011, "Error parsing RRM timers in 802.11b Section, possible error in file. Line: " & text_line))
                                    End If

                                Case "  802.11b AP Signal Strength I"
                                    testPos = InStr(text_line, "sec")

                                    If (SPos > 0 And testPos > 0) Then
                                        MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).IntervalSignal11b = Val(Mid(text_line, SPos + 3, Len(text_line) - testPos))
                                    Else
                                        If MDIMain.CurrentConfigSet.controllers.Count > 0 Then MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10011, "Error parsing RRM timers in 802.11b Section, possible error in file. Line: " & text_line))
                                    End If

                                Case "  802.11b AP Noise Interval..."
                                    testPos = InStr(text_line, "sec")

                                    If (SPos > 0 And testPos > 0) Then
                                        MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).IntervalNoise11b = Val(Mid(text_line, SPos + 3, Len(text_line) - testPos))
                                    Else
                                        If MDIMain.CurrentConfigSet.controllers.Count > 0 Then MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10011, "Error parsing RRM timers in 802.11b Section, possible error in file. Line: " & text_line))
                                    End If

                                Case "  802.11b AP Neighbor Timeout "

                                    If SPos > 0 Then
                                        ' The neighbor timeout factor has no unit check. Val reads
                                        ' the leading number from the rest of the line after "..
                                        ' ".
                                        MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).NeighborTimeoutFactor11b = Val(Mid(text_line, SPos + 3))
                                    Else
                                        If MDIMain.CurrentConfigSet.controllers.Count > 0 Then MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10011, "Error parsing RRM timers in 802.11b Section, possible error in file. Line: " & text_line))
                                    End If
                                Case "  802.11b AP Neighbor Report I"
                                    testPos = InStr(text_line, "sec")

                                    If (SPos > 0 And testPos > 0) Then
                                        MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).NeighborReportInterval11b = Val(Mid(text_line, SPos + 3, Len(text_line) - testPos))
                                    Else
                                        If MDIMain.CurrentConfigSet.controllers.Count > 0 Then MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10011, "Error parsing RRM timers in 802.11b Section, possible error in file. Line: " & text_line))
                                    End If

                                Case "  802.11b AP Load Interval...."
                                    testPos = InStr(text_line, "sec")

                                    If (SPos > 0 And testPos > 0) Then
                                        MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).IntervalLoad11b = Val(Mid(text_line, SPos + 3, Len(text_line) - testPos))
                                    Else
                                        If MDIMain.CurrentConfigSet.controllers.Count > 0 Then MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10011, "Error parsing RRM timers in 802.11b Section, possible error in file. Line: " & text_line))
                                    End If

                                Case "  802.11b Group Leader........"
                                    ' A " (" in the line marks the name-and-address form. Without
                                    ' it, the value after ".. " is taken as a MAC address.
                                    testPos = InStr(text_line, " (")

                                    If testPos = 0 Then
                                        If SPos > 0 Then
                                            tempLeader = New RFGroupMember
                                            ' In the MAC form only mac, role and band are set.
                                            ' Name and ip stay as the new object has them.
                                            tempLeader.mac = Mid(text_line, SPos + 3, 18)
                                            tempLeader.role = "Leader"
                                            tempLeader.band = "11b"
                                            MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).RFGroup11b.Add(tempLeader)
                                        Else
                                            If MDIMain.CurrentConfigSet.controllers.Count > 0 Then MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10011, "Error parsing leader in 802.11b Section, possible error in file. Line: " & text_line))
                                        End If

                                    Else
                                        ' The ")" only has to exist. The name and ip positions
                                        ' come from SPos and " (" alone.
                                        tempPos = InStr(text_line, ")")

                                        If (SPos > 0 And testPos > 0 And tempPos > 0) Then
                                            tempLeader = New RFGroupMember
                                            ' Example: SPos 48 and " (" at 60 give Mid(text_line,
                                            ' 51, 9), columns 51–59, so the name stops before the
                                            ' space before "(". For a 75-character line the ip
                                            ' starts at 62, after "(", and runs 13 characters to
                                            ' column 74. This leaves out the last character, which
                                            ' is the ")" when it ends the line.
                                            tempLeader.name = Mid(text_line, SPos + 3, testPos - SPos - 3)
                                            tempLeader.ip = Mid(text_line, testPos + 2, Len(text_line) - testPos - 2)
                                            tempLeader.role = "Leader"
                                            tempLeader.band = "11b"
                                            MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).RFGroup11b.Add(tempLeader)
                                        Else
                                            If MDIMain.CurrentConfigSet.controllers.Count > 0 Then MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10011, "Error parsing leader in 802.11b Section, possible error in file. Line: " & text_line))
                                        End If
                                    End If

                                Case "    802.11b Group Member......"
                                    ' Members use the same two forms and the same slicing as the
                                    ' leader, with role "Member" instead.
                                    testPos = InStr(text_line, " (")

                                    If testPos = 0 Then
                                        If SPos > 0 Then
                                            tempMember = New RFGroupMember
                                            tempMember.mac = Mid(text_line, SPos + 3, 18)
                                            tempMember.role = "Member"
                                            tempMember.band = "11b"
                                            MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).RFGroup11b.Add(tempMember)

                                        Else
                                            If MDIMain.CurrentConfigSet.controllers.Count > 0 Then MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10011, "Error parsing leader in 802.11b Section, possible error in file. Line: " & text_line))
                                        End If

                                    Else
                                        tempPos = InStr(text_line, ")")

                                        If (SPos > 0 And testPos > 0 And tempPos > 0) Then
                                            tempMember = New RFGroupMember
                                            ' The name runs from just after ".. " up to the space
                                            ' before "(". The ip is cut by the same arithmetic as
                                            ' the leader's.
                                            tempMember.name = Mid(text_line, SPos + 3, testPos - SPos - 3)
                                            tempMember.ip = Mid(text_line, testPos + 2, Len(text_line) - testPos - 2)
                                            tempMember.role = "Member"
                                            tempMember.band = "11b"

                                            MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).RFGroup11b.Add(tempMember)
                                        Else
                                            If MDIMain.CurrentConfigSet.controllers.Count > 0 Then MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10011, "Error parsing leader in 802.11b Section, possible error in file. Line: " & text_line))
                                        End If
                                    End If

                                Case "Clean Air Solution............"
                                    ' CleanAir on/off settings: only a "D" after ".. " gives
                                    ' False, and any other character gives True. A missing marker
                                    ' logs 10012 with the line.
                                    If SPos > 0 Then
                                        If Mid(text_line, SPos + 3, 1) = "D" Then
                                            MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).CleanAir11b = False
                                        Else
                                            MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).CleanAir11b = True
                                        End If
                                    Else
                                        MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10012, "Line parsing error, too short (check config file). Text causing the problem: " & text_line))
                                    End If
                                Case "    Air Quality Reporting....."
                                    If SPos > 0 Then
                                        If Mid(text_line, SPos + 3, 1) = "D" Then
                                            MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).AirQualityReporting11b = False
                                        Else
                                            MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).AirQualityReporting11b = True
                                        End If
                                    Else
                                        MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10012, "Line parsing error, too short (check config file). Text causing the problem: " & text_line))
                                    End If

                                Case "    Air Quality Reporting Peri"
                                    If SPos > 0 Then
                                        ' CInt, unlike Val, throws when the text after ".. " is
                                        ' not a number. That ends the whole section through the
                                        ' Catch, returning -1.
                                        MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).AirQualityReportingPeriod11b = CInt(Mid(text_line, SPos + 3))
                                    Else
                                        MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10012, "Line parsing error, too short (check config file). Text causing the problem: " & text_line))
                                    End If

                                Case "    Air Quality Alarms........"
                                    If SPos > 0 Then
                                        If Mid(text_line, SPos + 3, 1) = "D" Then
                                            MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).AirQualityAlarms11b = False
                                        Else
                                            MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).AirQualityAlarms11b = True
                                        End If
                                    Else
                                        MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10012, "Line parsing error, too short (check config file). Text causing the problem: " & text_line))
                                    End If
                                Case "    Interference Device Report"
                                    If SPos > 0 Then
                                        If Mid(text_line, SPos + 3, 1) = "D" Then
                                            MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).InterferenceDeviceReporting11b = False
                                        Else
                                            MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).InterferenceDeviceReporting11b = True
                                        End If
                                    Else
                                        MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10012, "Line parsing error, too short (check config file). Text causing the problem: " & text_line))
                                    End If
                                Case "    CleanAir ED-RRM State....."
                                    If SPos > 0 Then
                                        If Mid(text_line, SPos + 3, 1) = "D" Then
                                            MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).CleanAirEDRRM11b = False
                                        Else
                                            MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).CleanAirEDRRM11b = True
                                        End If
                                    Else
                                        MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10012, "Line parsing error, too short (check config file). Text causing the problem: " & text_line))
                                    End If

                                Case "    CleanAir ED-RRM Sensitivit"
                                    If SPos > 0 Then
                                        ' Sensitivity is kept as text: the rest of the line after
                                        ' the marker.
                                        MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).CleanAirEDRRMSensitivity11b = Mid(text_line, SPos + 3)
                                    Else
                                        MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10012, "Line parsing error, too short (check config file). Text causing the problem: " & text_line))
                                    End If

                                Case "    CleanAir ED-RRM Custom Thr"
                                    If SPos > 0 Then
                                        ' Custom threshold goes through CInt, so non-numeric text
                                        ' ends the section through the Catch.
                                        MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).CleanAirEDRRMThreshold11b = CInt(Mid(text_line, SPos + 3))
                                    Else
                                        MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10012, "Line parsing error, too short (check config file). Text causing the problem: " & text_line))
                                    End If
                                Case "    CleanAir Rogue Contributio"
                                    If SPos > 0 Then
                                        If Mid(text_line, SPos + 3, 1) = "D" Then
                                            MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).CleanAirRogueContribution11b = False
                                        Else
                                            MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).CleanAirRogueContribution11b = True
                                        End If
                                    Else
                                        MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10012, "Line parsing error, too short (check config file). Text causing the problem: " & text_line))
                                    End If

                                Case "    CleanAir Rogue Duty-Cycle "
                                    If SPos > 0 Then
                                        ' The duty-cycle threshold also uses CInt, with the same
                                        ' effect on non-numeric text.
                                        MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).CleanAirRogueDutyCycleThreshold11b = CInt(Mid(text_line, SPos + 3))
                                    Else
                                        MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10012, "Line parsing error, too short (check config file). Text causing the problem: " & text_line))
                                    End If

                                Case Else
                                    ' The two Persistent Device labels share their first 30
                                    ' characters, "    CleanAir Persistent Device". The 31st
                                    ' character, "s" or a space, picks the state setting or the
                                    ' propagation setting.
                                    Select Case Left(text_line, 31)
                                        Case "    CleanAir Persistent Devices"
                                            If SPos > 0 Then
                                                If Mid(text_line, SPos + 3, 1) = "D" Then
                                                    MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).CleanAirPDAState11b = False
                                                Else
                                                    MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).CleanAirPDAState11b = True
                                                End If
                                            Else
                                                MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10012, "Line parsing error, too short (check config file). Text causing the problem: " & text_line))
                                            End If

                                        Case "    CleanAir Persistent Device "
                                            If SPos > 0 Then
                                                If Mid(text_line, SPos + 3, 1) = "D" Then
                                                    MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).CleanAirPDAPropagation11b = False
                                                Else
                                                    MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).CleanAirPDAPropagation11b = True
                                                End If
                                            Else
                                                MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10012, "Line parsing error, too short (check config file). Text causing the problem: " & text_line))
                                            End If
                                    End Select

                            End Select
                        End If
                End Select

                'This code checks for the start of the next section of .txt file

                If Left(text_line, 16) = "System Inventory" Then
                    ' Reaching the inventory header means no normal end-of-section line was seen.
                    ' The header has already been tried against the tables above. The current
                    ' controller is flagged Incomplete and logged, and a new controller is
                    ' appended so later parsing writes into it; 2 tells the caller this happened.
                    CurrentSection = "System Inventory"
                    MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10001, "Error: Incomplete config or section delimiter not found in 802.11b Section"))
                    MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).Incomplete = True
                    MDIMain.CurrentConfigSet.controllers.Add(New controller)
                    Return 2
                End If
                ' Advances text_line to the next line. The loop then exits as soon as EndofFile is
                ' True, without matching again.
                Readline()
            Loop Until EndofFile

        Catch ex As Exception
            'Catch exception
            Dim st As New StackTrace()
            ' Frame 0 of a new StackTrace is the method running this Catch, so its name goes into
            ' the error box and the log entry.
            Dim sf As StackFrame = st.GetFrame(0)
            Dim currentMethodName As String = sf.GetMethod.Name
            ' Shows the user the exception message, the line being parsed and the full exception
            ' text.
            ErrorBox.notify("Parsing Error", "Error on " & currentMethodName,
                            "Please send config file to support@configtool.example." & vbCrLf & vbCrLf & "Exception message:" & vbCrLf & ex.Message,
                            "Line causing the problem: " & vbCrLf & text_line & vbCrLf & "---" & vbCrLf & ex.ToString)
            ' The log entry is skipped when the controller list is empty.
            If MDIMain.CurrentConfigSet.controllers.Count > 0 Then MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10011, "Exception catch parsing file " & currentMethodName))
            ' Returns -1, the same value as the end-of-file exit below.
            Return -1
        End Try

        ' Reached only when the loop ends on EndofFile before any section header was seen. The
        ' error is logged as 10006 on the current controller.
        MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10006, "Error: Section delimiter not found. Reached end of file in 802.11b Configuration"))
        Return -1
    End Function
End Module
