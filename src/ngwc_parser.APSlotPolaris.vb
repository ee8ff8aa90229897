' Reads the radio-slot section of a controller configuration file line by line and fills the slot
' entries of an access point record. It reads from the shared parser object, whose Readline
' advances text_line, and stops at the closing message tag or at end of file. Opening tags switch
' a text state, the matching closing tags reset it, and lines in between are read according to
' that state. Tags that carry their value on the same line are parsed at once. Auto power settings
' also raise per-slot counters on the last controller in the current config set.
Partial Module ngwc_parser


    ''' <summary>
    ''' Fills tempap.slot(0) or tempap.slot(1) in place. The caller must have positioned the parser
    ''' just before the section, because Readline runs before each line is examined, so the line
    ''' that is current on entry is never looked at.
    ''' </summary>
    Public Sub GetNGAPSlotConfigPolaris(ByRef tempap As ap)
        'Get AP radio interface configuration

        Dim state As String
        ' Index of the slot being filled. It starts at 0 and changes only when a slotId value
        ' names slot 0 or slot 1, so fields read before any slotId go to slot 0.
        Dim slot As Integer
        ' startpos, endpos and taglen are scratch positions reused by every branch; the 1-based
        ' InStr and Mid results are combined by adding or subtracting fixed offsets.
        Dim startpos As Integer
        Dim endpos As Integer
        Dim taglen As Integer
        Dim tag As String

        ' Any failed conversion or substring call jumps to the Catch, which ends parsing of this
        ' section. Fields already set on tempap keep their values.
        Try
            Do
                parser.Readline()

                ' The tag runs from just after the first "<" up to and including the first ">".
                ' For "<slotId>", "<" is at 1 and ">" is at 8, so startpos is 2, endpos is 9,
                ' taglen is 7 and the tag is "slotId>". A line with neither character yields an
                ' empty tag and falls to Case Else.
                startpos = InStr(parser.text_line, "<") + 1
                endpos = InStr(parser.text_line, ">") + 1
                taglen = endpos - startpos
                tag = Mid(parser.text_line, startpos, taglen)

                ' Opening tags set state, and closing tags set it to "next", which matches no
                ' inner case, so stray lines outside a block are ignored. Self-closing value lines
                ' such as "<X/>" never match a case here and reach the state handling.
                Select Case tag

                    Case "slotId>"
                        state = "slotid"

                    Case "/slotId>"
                        state = "next"

                    Case "OperationState>"
                        state = "opstate"

                    Case "/OperationState>"
                        state = "next"

                    Case "RadioType>"
                        state = "radiotype"

                    Case "/RadioType>"
                        state = "next"

                    Case "CurrentChannelNumber>"
                        ' The value sits on the same line. The first "mber>" closes the opening
                        ' tag, so +5 lands on the first digit, and "</Cu" marks its end. For
                        ' "<CurrentChannelNumber>36</CurrentChannelNumber>" the result is 36. CInt
                        ' throws on non-numeric text.
                        startpos = InStr(parser.text_line, "mber>") + 5
                        endpos = InStr(parser.text_line, "</Cu")
                        taglen = endpos - startpos
                        tempap.slot(slot).Channel = CInt(Mid(parser.text_line, startpos, taglen))

                    Case "AdminState>"
                        state = "adminstate"

                    Case "/AdminState>"
                        state = "next"

                    Case "CurrentAutomaticCfg>"
                        state = "autoconfig"

                    Case "/CurrentAutomaticCfg>"
                        state = "next"

                    Case "ChannelWidth>"
                        state = "channelwidth"

                    Case "/ChannelWidth>"
                        state = "next"

                    Case "NumSupportedPowerLevels>"
                        ' This uses the same inline pattern. "vels>" first occurs at the end of
                        ' the opening tag, and the value ends at "</Num".
                        startpos = InStr(parser.text_line, "vels>") + 5
                        endpos = InStr(parser.text_line, "</Num")
                        taglen = endpos - startpos
                        tempap.slot(slot).PowerLevels = CInt(Mid(parser.text_line, startpos, taglen))

                    Case "CurrentTxPowerLevel>"
                        ' "evel>" first matches the end of "<CurrentTxPowerLevel>", so the value
                        ' runs from there to the "</Cur" of the closing tag.
                        startpos = InStr(parser.text_line, "evel>") + 5
                        endpos = InStr(parser.text_line, "</Cur")
                        taglen = endpos - startpos
                        tempap.slot(slot).Power = CInt(Mid(parser.text_line, startpos, taglen))

                    Case "phyTxPower_AutomaticCfg>"
                        state = "autopower"

                    Case "/phyTxPower_AutomaticCfg>"
                        state = "next"

                    Case "dca_currentChannelEnergy>"
                        ' The current and last energy tags both end in "ergy>" and close with
                        ' "</dca". The first match is always the opening tag, so the same offsets
                        ' serve both cases.
                        startpos = InStr(parser.text_line, "ergy>") + 5
                        endpos = InStr(parser.text_line, "</dca")
                        taglen = endpos - startpos
                        tempap.slot(slot).CurrentChannelAverageEnergy = CInt(Mid(parser.text_line, startpos, taglen))

                    Case "dca_lastChannelEnergy>"
                        startpos = InStr(parser.text_line, "ergy>") + 5
                        endpos = InStr(parser.text_line, "</dca")
                        taglen = endpos - startpos
                        tempap.slot(slot).PreviousChannelAverageEnergy = CInt(Mid(parser.text_line, startpos, taglen))

                    Case "dca_chanChanges>"
                        ' "nges>" ends the opening tag "<dca_chanChanges>", and the count runs up
                        ' to "</dca".
                        startpos = InStr(parser.text_line, "nges>") + 5
                        endpos = InStr(parser.text_line, "</dca")
                        taglen = endpos - startpos
                        tempap.slot(slot).ChannelChangeCount = CInt(Mid(parser.text_line, startpos, taglen))

                    Case "dca_lastChanged>"
                        state = "lastchange"

                    Case "/dca_lastChanged>"
                        state = "next"

                    Case "TxPowerLevel1>"
                        startpos = InStr(parser.text_line, "vel1>") + 5
                        endpos = InStr(parser.text_line, "</TxP")
                        taglen = endpos - startpos
                        ' Each TxPowerLevel1 line appends one entry to the list. Val returns 0 for
                        ' text that is not numeric instead of throwing, unlike the CInt branches.
                        tempap.slot(slot).TXPowerLevels.Add(Val(Mid(parser.text_line, startpos, taglen)))

                    Case "DiversitySelection>"
                        state = "diversity"

                    Case "/DiversitySelection>"
                        state = "next"

                    Case "AntennaMode>"
                        state = "antennamode"

                    Case "/AntennaMode>"
                        state = "next"

                    Case "loadProfilePassed>"
                        state = "loadprofile"

                    Case "/loadProfilePassed>"
                        state = "next"

                    Case "coverageProfilePassed>"
                        state = "coverageprofile"

                    Case "/coverageProfilePassed>"
                        state = "next"

                    Case "interferenceProfilePassed>"
                        state = "interferenceprofile"

                    Case "/interferenceProfilePassed>"
                        state = "next"

                    Case "noiseProfilePassed>"
                        state = "noiseprofile"

                    Case "/noiseProfilePassed>"
                        state = "next"

                    Case "phyOFDM_ExtensionChannel>"
                        startpos = InStr(parser.text_line, "nnel>") + 5
                        endpos = InStr(parser.text_line, "</phy")
                        taglen = endpos - startpos
                        ' The extension channel is kept as raw text, so no numeric conversion can
                        ' fail here.
                        tempap.slot(slot).ExtensionChannel = Mid(parser.text_line, startpos, taglen)

                    Case "/msg_wcm_RadSlotCB_op>"
                        ' This closing tag is the normal way out of the method. Reaching end of
                        ' file first instead logs a missing-delimiter message after the loop.
                        Exit Sub

                    Case Else

                        ' Only lines that matched no tag above are read here, using whichever
                        ' block was last opened.
                        Select Case state

                            Case "slotid"
                                If parser.text_line.Length > 0 Then
                                    ' Only these two identifiers change slot. Any other value
                                    ' leaves the previous slot in place.
                                    If InStr(parser.text_line, "ENM_SLOT_0") > 0 Then
                                        slot = 0
                                    ElseIf InStr(parser.text_line, "ENM_SLOT_1") > 0 Then
                                        slot = 1
                                    End If
                                End If

                            Case "opstate"
                                If parser.text_line.Length > 0 Then
                                    ' This is a substring test on the whole line, so UP is checked
                                    ' first, DOWN second, and anything else is recorded as
                                    ' Unknown.
                                    If InStr(parser.text_line, "UP") > 0 Then
                                        tempap.slot(slot).OpState = "Up"
                                    ElseIf InStr(parser.text_line, "DOWN") > 0 Then
                                        tempap.slot(slot).OpState = "Down"
                                    Else
                                        tempap.slot(slot).OpState = "Unknown"
                                    End If
                                End If

                            Case "radiotype"
                                ' This expects a self-closing element and keeps the text between
                                ' "<" and "/>". For "  <ABC/>", startpos is 4 and endpos is 7, so
                                ' the length is 3 and the result is "ABC". A line without "/>"
                                ' gives a negative length, and Mid then throws.
                                startpos = InStr(parser.text_line, "<") + 1
                                endpos = InStr(parser.text_line, "/>")
                                tempap.slot(slot).RadioType = Mid(parser.text_line, startpos, endpos - startpos)

                            Case "adminstate"
                                If parser.text_line.Length > 0 Then
                                    ' Any non-empty line without the ENABLED identifier counts as
                                    ' Disabled.
                                    If InStr(parser.text_line, "ENM_ADMINSTATE_ENABLED") > 0 Then
                                        tempap.slot(slot).AdminState = "Enabled"
                                    Else
                                        tempap.slot(slot).AdminState = "Disabled"

                                    End If
                                End If

                            Case "autoconfig"
                                If parser.text_line.Length > 0 Then
                                    ' AutoRFChannel is True only when the line contains AUTOMATIC;
                                    ' any other non-empty line sets it False.
                                    If InStr(parser.text_line, "AUTOMATIC") > 0 Then
                                        tempap.slot(slot).AutoRFChannel = True
                                    Else
                                        tempap.slot(slot).AutoRFChannel = False
                                    End If
                                End If

                            Case "channelwidth"
                                If parser.text_line.Length > 0 Then
                                    ' The prefix is 20 characters long, so +20 lands just past it.
                                    ' For "<ENM_RRM_CHAN_WIDTH_40MHZ/>", startpos is 21 and
                                    ' "MHZ/>" is at 23, so the length is 2 and the result is "40
                                    ' MHz".
                                    startpos = InStr(parser.text_line, "<ENM_RRM_CHAN_WIDTH_") + 20
                                    endpos = InStr(parser.text_line, "MHZ/>")
                                    tempap.slot(slot).ChannelWidth = (Mid(parser.text_line, startpos, endpos - startpos) & " MHz")
                                End If

                            Case "autopower"
                                If parser.text_line.Length > 0 Then
                                    If InStr(parser.text_line, "AUTOMATIC") > 0 Then
                                        tempap.slot(slot).AutoRFPower = True
                                        ' The counters go on the last controller in ngcontrollers,
                                        ' not on the CurrentNWController index used for messages.
                                        ' Slot 0 raises AutoRFPowerCount2 and slot 1 raises
                                        ' AutoRFPowerCount5.
                                        If slot = 0 Then
                                            MDIMain.CurrentConfigSet.ngcontrollers(MDIMain.CurrentConfigSet.ngcontrollers.Count - 1).AutoRFPowerCount2 += 1
                                        ElseIf slot = 1 Then
                                            MDIMain.CurrentConfigSet.ngcontrollers(MDIMain.CurrentConfigSet.ngcontrollers.Count - 1).AutoRFPowerCount5 += 1
                                        End If
                                    Else
                                        tempap.slot(slot).AutoRFPower = False
                                    End If
                                End If

                            Case "lastchange"
                                ' InStr returns 0 when " <v" is missing, which makes startpos 1.
                                ' The check that follows then passes only when the line itself
                                ' starts with "<v".
                                startpos = InStr(parser.text_line, " <v") + 1
                                If Mid(parser.text_line, startpos, 2) = "<v" Then
                                    ' +9 skips a 9-character opening tag that starts with "<v".
                                    ' The time text runs up to the first "</" and is stored
                                    ' unchanged.
                                    startpos = InStr(parser.text_line, "<v") + 9
                                    endpos = InStr(parser.text_line, "</")
                                    tempap.slot(slot).LastChannelChangeTime = Mid(parser.text_line, startpos, endpos - startpos)
                                End If

                            Case "diversity"
                                If parser.text_line.Length > 0 Then
                                    ' Any non-empty line without DIVERSITY_EN is recorded as
                                    ' Disabled.
                                    If InStr(parser.text_line, "DIVERSITY_EN") > 0 Then
                                        tempap.slot(slot).Diversity = "Enabled"
                                    Else
                                        tempap.slot(slot).Diversity = "Disabled"
                                    End If
                                End If

                            Case "antennamode"
                                If parser.text_line.Length > 0 Then
                                    ' The prefix is 23 characters long. For
                                    ' "<ENM_SLOT_ANTENNA_MODE_XYZ/>", startpos is 24 and "/>" is
                                    ' at 27, which gives "XYZ".
                                    startpos = InStr(parser.text_line, "<ENM_SLOT_ANTENNA_MODE_") + 23
                                    endpos = InStr(parser.text_line, "/>")
                                    tempap.slot(slot).AntennaType = Mid(parser.text_line, startpos, endpos - startpos)
                                End If

                            Case "loadprofile"
                                If parser.text_line.Length > 0 Then
                                    ' All four profile states follow one rule: TDL_TRUE anywhere
                                    ' on the line gives PASSED, and any other non-empty line gives
                                    ' FAILED.
                                    If InStr(parser.text_line, "TDL_TRUE") > 0 Then
                                        tempap.slot(slot).LoadProfile = "PASSED"
                                    Else
                                        tempap.slot(slot).LoadProfile = "FAILED"
                                    End If
                                End If

                            Case "coverageprofile"
                                If parser.text_line.Length > 0 Then
                                    If InStr(parser.text_line, "TDL_TRUE") > 0 Then
                                        tempap.slot(slot).CoverageProfile = "PASSED"
                                    Else
                                        tempap.slot(slot).CoverageProfile = "FAILED"
                                    End If
                                End If

                            Case "interferenceprofile"
                                If parser.text_line.Length > 0 Then
                                    If InStr(parser.text_line, "TDL_TRUE") > 0 Then
                                        tempap.slot(slot).InterferenceProfile = "PASSED"
                                    Else
                                        tempap.slot(slot).InterferenceProfile = "FAILED"
                                    End If
                                End If

                            Case "noiseprofile"
                                If parser.text_line.Length > 0 Then
                                    If InStr(parser.text_line, "TDL_TRUE") > 0 Then
                                        tempap.slot(slot).NoiseProfile = "PASSED"
                                    Else
                                        tempap.slot(slot).NoiseProfile = "FAILED"
                                    End If
                                End If

                        End Select

                End Select

            Loop Until parser.EndofFile
            'Section delimiter not reached
            MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).messagesenh.Add(New MessageItem(10006, "Error: Section delimiter not found. Reached end of file in AP config General"))

        Catch ex As Exception
            Dim st As New Diagnostics.StackTrace()
            ' Frame 0 of a StackTrace created here is this method itself, so source holds this
            ' method's name for the error box and the logged message.
            Dim source As String = st.GetFrame(0).GetMethod.Name
            ' The dialog shows the line that was current when the exception was thrown, since
            ' parser.text_line still holds it.
            ErrorBox.notify("Parsing Error", "Error on " & source, "Please send config file to parser-feedback@support.example." & vbCrLf & vbCrLf & "Exception message:" & vbCrLf & ex.Message, "Line causing the problem: " & vbCrLf & parser.text_line & vbCrLf & "---" & vbCrLf & ex.ToString)
            'Exception
            MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).messagesEnh.Add(New MessageItem(10011, "Exception catch parsing file " & source))

        End Try

    End Sub

End Module
