' Reads the controller's show output line by line for three sections: 2.4 GHz channel assignment,
' 5 GHz channel assignment and per-AP auto-RF noise and interference. All three methods share the
' module-level text_line, Readline, EndofFile and CurrentNWController, and store results on
' MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController). Each method loops until it meets a
' line starting the next section ("*** show " or a "------------------ s" separator), then returns
' quietly. If the file ends first, message 10006 is logged instead. Any exception is shown in a
' dialog and logged as message 10011, so parsing of later sections can go on.
Partial Module ngwc_parser
    'Variables used:

    Private Sub GetNG24Channel()

        ' Every failure in this method goes to the Catch below, so a bad line never ends the whole
        ' parse.
        Try
            Dim ChannelSection As String 'name of the channel selection section
            Dim FoundColumn As Integer


            Do
                ' Readline refills text_line each pass, and the loop test reads EndofFile after
                ' the body, so the last line of the file is still examined.
                Readline()
                ' Or evaluates both InStr calls, and either match ends the section. Leaving
                ' through Exit Sub skips the end-of-file message after the loop.
                If InStr(text_line, "*** show ") > 0 Or InStr(text_line, "------------------ s") > 0 Then
                    'error, but not all output was covered
                    Exit Sub
                End If

                ' The label is matched on its first 22 characters with no Trim, so the two leading
                ' spaces in each Case are part of the key. A line indented differently falls
                ' through without any message. A line shorter than 22 characters is compared
                ' whole.
                ChannelSection = Left(text_line, 22)
                Select Case ChannelSection
                Case "  Channel Assignment M" 'Automatic
                    ' InStr gives a 1-based position, or 0 when "  :" is absent. That 0 is what
                    ' sends the line to the error branch.
                    FoundColumn = InStr(text_line, "  :")
                    If FoundColumn > 0 Then
                        ' FoundColumn + 4 skips the two spaces, the colon and one more character.
                        ' For "Mode  : AUTO", "  :" is at 5 and Mid from 9 yields "AUTO".
                        ' Everything to the end of the line is kept as text.
                        MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).ChannelSelectionMode80211b = Mid(text_line, FoundColumn + 4)
                    Else
                        ' Code 10013 records a label line without a value, and the raw line is
                        ' kept in the message. Parsing continues with the next line.
                        MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).messagesenh.Add(New MessageItem(10013, "Line parsing error,  value not found (check config file). Text causing the problem: " & text_line))
                    End If
                Case "  Channel Update Contr" 'Foreign AP Interference
                    FoundColumn = InStr(text_line, "  :")
                    If FoundColumn > 0 Then
                        MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).ChannelSelectionContributors80211b = Mid(text_line, FoundColumn + 4)
                    Else
                        MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).messagesenh.Add(New MessageItem(10013, "Line parsing error,  value not found (check config file). Text causing the problem: " & text_line))
                    End If
                Case "  DCA Sensitivity Leve" 'Medium
                    FoundColumn = InStr(text_line, "  :")
                    If FoundColumn > 0 Then
                        MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).DCALevel24 = Mid(text_line, FoundColumn + 4)
                    Else
                        MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).messagesenh.Add(New MessageItem(10013, "Line parsing error,  value not found (check config file). Text causing the problem: " & text_line))
                    End If
                Case "  802.11b Auto-RF Allo" 'channel list
                    FoundColumn = InStr(text_line, "  :")
                    If FoundColumn > 0 Then
                        MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).ChannelSet24 = Mid(text_line, FoundColumn + 4)
                    Else
                        MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).messagesenh.Add(New MessageItem(10013, "Line parsing error,  value not found (check config file). Text causing the problem: " & text_line))
                    End If

                    ' The flag is set whenever the allowed-channel label is seen, even if its
                    ' value could not be read.
                    MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).Section24Channel = True
                End Select

            Loop Until EndofFile
            ' This is reached only when the file ends before any next-section marker.
            MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).messagesenh.Add(New MessageItem(10006, "Error: Section delimiter not found. Reached end of file in Show 24 Channe;"))

        Catch ex As Exception
            ' Frame 0 of a stack trace built inside the Catch is this method itself, so its name
            ' labels the dialog and the log message without being hard-coded.
            Dim st As New StackTrace
            Dim sf As StackFrame = st.GetFrame(0)
            Dim currentMethodName As String = sf.GetMethod().Name
            ' The dialog shows the exception message, the line being parsed when it failed and the
            ' full exception text.
            ErrorBox.notify("Parsing Error", "Error on " & currentMethodName,
                "Please send config file to parser-team@tools.example." & vbCrLf & vbCrLf & "Exception message:" & vbCrLf & ex.Message,
                "Line causing the problem: " & vbCrLf & text_line & vbCrLf & "---" & vbCrLf & ex.ToString())
            ' Code 10011 keeps a record of the failed section in the controller's message list,
            ' next to the dialog.
            MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).messagesEnh.Add(New MessageItem(10011, "Exception catch parsing file " & currentMethodName))
        End Try
    End Sub

    Private Sub GetNGAPAutoRFf()
        'sh ap auto-rf
        Try
            Dim ChannelSection As String 'name of the channel selection section
            Dim FoundColumn As Integer
            ' These two flags form a mode: a "Noise Information" or "Interference Information"
            ' header picks where the following Channel lines go. "Rogue Histogram" and "Load
            ' Information" clear both, so channel lines under those headers are ignored.
            Dim FoundNoise, FoundInterference As Boolean
            Dim p As Integer
            Dim CurrentAP As AP

            Do
                Readline()
                If InStr(text_line, "*** show ") > 0 Or InStr(text_line, "------------------ s") > 0 Then
                    Exit Sub
                End If

                CurrentAP = New AP
                ' Unlike the channel sections, the label is trimmed, so indentation does not
                ' matter here. The Case keys are the trimmed text, cut at 22 characters where the
                ' label is longer.
                ChannelSection = Trim(Left(text_line, 22))
                Select Case ChannelSection
                    Case "Number of Slots"
                        FoundColumn = InStr(text_line, "  :")
                        If FoundColumn > 0 Then
                            CurrentAP.slots = Val(Mid(text_line, FoundColumn + 4))
                        Else
                            MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).messagesenh.Add(New MessageItem(10013, "Line parsing error,  value not found (check config file). Text causing the problem: " & text_line))
                        End If
                    Case "Radio Type"
                        FoundColumn = InStr(text_line, "  :")
                        If FoundColumn > 0 Then
                            CurrentAP.slot(1).RadioType = Mid(text_line, FoundColumn + 4)
                        Else
                            MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).messagesenh.Add(New MessageItem(10013, "Line parsing error,  value not found (check config file). Text causing the problem: " & text_line))
                        End If
                    ' The header only switches mode. Its value after the colon is not stored.
                    Case "Noise Information"
                        FoundColumn = InStr(text_line, "  :")
                        If FoundColumn > 0 Then
                            FoundNoise = True
                            FoundInterference = False
                        Else
                            MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).messagesenh.Add(New MessageItem(10013, "Line parsing error,  value not found (check config file). Text causing the problem: " & text_line))
                        End If
                    Case "Interference Informati"
                        FoundColumn = InStr(text_line, "  :")
                        If FoundColumn > 0 Then
                            FoundNoise = False
                            FoundInterference = True
                        Else
                            MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).messagesenh.Add(New MessageItem(10013, "Line parsing error,  value not found (check config file). Text causing the problem: " & text_line))
                        End If
                    Case "Rogue Histogram (20/40"
                        FoundColumn = InStr(text_line, "  :")
                        If FoundColumn > 0 Then
                            FoundNoise = False
                            FoundInterference = False
                        Else
                            MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).messagesenh.Add(New MessageItem(10013, "Line parsing error,  value not found (check config file). Text causing the problem: " & text_line))
                        End If
                    Case "Load Information"
                        FoundColumn = InStr(text_line, "  :")
                        If FoundColumn > 0 Then
                            FoundNoise = False
                            FoundInterference = False
                        Else
                            MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).messagesenh.Add(New MessageItem(10013, "Line parsing error,  value not found (check config file). Text causing the problem: " & text_line))
                        End If
                    Case Else
                        ' Only lines whose first 22 characters contain "Channel" are read, and
                        ' only while a noise or interference header is active. Other lines are
                        ' skipped silently.
                        If InStr(ChannelSection, "Channel") > 0 And (FoundNoise Or FoundInterference) Then
                            If FoundNoise Then
                                Dim tmpchannel As New ChannnelNoise()
                                Dim tmppos As Integer
                                ' The number lies between "Channel " and "  :". For "    Channel 6
                                ' :  -92 dBm", FoundColumn becomes 13 and tmppos 14, so the test
                                ' passes.
                                tmppos = InStr(text_line, "  :")
                                FoundColumn = InStr(text_line, "Channel ") + 8
                                If FoundColumn <> 0 And tmppos - FoundColumn > 0 Then
                                    ' Four characters are taken and Val stops at the first
                                    ' non-numeric one. In the example, "6  :" gives 6.
                                    tmpchannel.Channel_Num = Val(Mid(text_line, FoundColumn, 4))
                                Else
                                    MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).messagesenh.Add(New MessageItem(10016, "Line structure error while parsing Noise profile, no channel number"))
                                End If
                                ' The noise value runs from three characters after ":  " up to
                                ' "dBm". In the example, the colon is at 16, so reading starts at
                                ' 19. "dBm" is at 23, so Mid(19, 4) is "-92 " and Val gives -92.
                                FoundColumn = InStr(text_line, ":  ")
                                tmppos = InStr(text_line, "dBm")
                                If tmppos > 0 And FoundColumn > 0 Then
                                    FoundColumn = FoundColumn + 3
                                    If tmppos - FoundColumn > 0 Then
                                        ' If the gap is zero or negative, dBm keeps its default
                                        ' and no message is logged for that case.
                                        tmpchannel.dBm = Val(Mid(text_line, FoundColumn, tmppos - FoundColumn))
                                    End If
                                Else
                                    MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).messagesenh.Add(New MessageItem(10016, "Line structure error while parsing Noise profile, no noise value"))
                                End If
                                ' The entry is added even when the channel or noise value could
                                ' not be read, so the list can hold partly filled items.
                                CurrentAP.slot(p).ChannelNoise.Add(tmpchannel)
                                ' Only a reading above zero triggers warning 20019. A zero or
                                ' negative value passes without comment.
                                If tmpchannel.dBm > 0 Then
                                    MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).messagesenh.Add(New MessageItem(20019, "AP: RRM values out of range, potential damaged radio, please double check with direct testing before replacement"))
                                End If
                            ElseIf FoundInterference Then
                                Dim tmpchannel As New ChannnelInterference()
                                Dim tmppos As Integer
                                ' For interference, the channel number ends at "..". In "Channel
                                ' 11.. : -80 dBm @ 3% busy", FoundColumn is 9 and ".." is at 11,
                                ' so Mid(9, 2) gives 11.
                                tmppos = InStr(text_line, "..")
                                FoundColumn = InStr(text_line, "Channel ") + 8
                                If tmppos - FoundColumn > 0 And FoundColumn <> 0 Then
                                    tmpchannel.Channel_Num = Val(Mid(text_line, FoundColumn, tmppos - FoundColumn))
                                Else
                                    MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).messagesenh.Add(New MessageItem(10017, "Line structure error while parsing Interference profile, no channel number"))
                                End If
                                ' The percentage is read between "@" and "%". In the same example,
                                ' "@" at 24 gives a start of 25 and "%" is at 27. Mid(25, 2) is "
                                ' 3", which Val turns into 3.
                                FoundColumn = InStr(text_line, "@") + 1
                                tmppos = InStr(text_line, "%")
                                If tmppos - FoundColumn > 0 And FoundColumn <> 0 Then
                                    tmpchannel.percentage = Val(Mid(text_line, FoundColumn, tmppos - FoundColumn))
                                Else
                                    MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).messagesenh.Add(New MessageItem(10017, "Line structure error while parsing Interference profile, no interference percentage value"))
                                End If
                                ' As with noise, the item is added even after a structure error
                                ' logged as 10017.
                                CurrentAP.slot(p).ChannelInterference.Add(tmpchannel)
                            End If
                        End If
                End Select
            Loop Until EndofFile
            ' Reaching here means the auto-RF section ran to the end of the file without a closing
            ' marker.
            MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).messagesenh.Add(New MessageItem(10006, "Error: Section delimiter not found. Reached end of file in Show APAutoRF"))

        Catch ex As Exception
            ' Frame 0 again names this method for the dialog and message 10011.
            Dim st As New StackTrace
            Dim sf As StackFrame = st.GetFrame(0)
            Dim currentMethodName As String = sf.GetMethod().Name
            ErrorBox.notify("Parsing Error", "Error on " & currentMethodName,
                "Please send config file to parser-team@tools.example." & vbCrLf & vbCrLf & "Exception message:" & vbCrLf & ex.Message,
                "Line causing the problem: " & vbCrLf & text_line & vbCrLf & "---" & vbCrLf & ex.ToString())
            MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).messagesEnh.Add(New MessageItem(10011, "Exception catch parsing file " & currentMethodName))
        End Try
    End Sub

    Private Sub GetNG5Channel()
        Try
            Dim ChannelSection As String 'name of the channel selection section
            Dim FoundColumn As Integer


            Do
                Readline()
                If InStr(text_line, "*** show ") > 0 Or InStr(text_line, "------------------ s") > 0 Then
                    'error, but not all output was covered
                    Exit Sub
                End If

                ' The same untrimmed 22-character key as the 2.4 GHz section, so the leading two
                ' spaces must match exactly.
                ChannelSection = Left(text_line, 22)
                Select Case ChannelSection
                Case "  Channel Assignment M" 'Automatic
                    FoundColumn = InStr(text_line, "  :")
                    If FoundColumn > 0 Then
                        MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).ChannelSelectionMode80211a = Mid(text_line, FoundColumn + 4)
                    Else
                        MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).messagesenh.Add(New MessageItem(10013, "Line parsing error,  value not found (check config file). Text causing the problem: " & text_line))
                    End If
                Case "  Channel Update Inter" 'Interval
                    FoundColumn = InStr(text_line, "  :")
                    If FoundColumn > 0 Then
                        ' Val turns the text after the colon into a number. Leading digits are
                        ' kept and the rest is dropped, and text without digits gives 0.
                        MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).ChannelSelectionInterval80211a = Val(Mid(text_line, FoundColumn + 4))
                    Else
                        MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).messagesenh.Add(New MessageItem(10013, "Line parsing error,  value not found (check config file). Text causing the problem: " & text_line))
                    End If
                Case "  Channel Update Contr" 'Foreign AP Interference
                    FoundColumn = InStr(text_line, "  :")
                    If FoundColumn > 0 Then
                        MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).ChannelSelectionContributors80211a = Mid(text_line, FoundColumn + 4)
                    Else
                        MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).messagesenh.Add(New MessageItem(10013, "Line parsing error,  value not found (check config file). Text causing the problem: " & text_line))
                    End If
                Case "  DCA Sensitivity Leve" 'Medium
                    FoundColumn = InStr(text_line, "  :")
                    If FoundColumn > 0 Then
                        MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).DCALevel5 = Mid(text_line, FoundColumn + 4)
                    Else
                        MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).messagesenh.Add(New MessageItem(10013, "Line parsing error,  value not found (check config file). Text causing the problem: " & text_line))
                    End If
                Case "  Allowed Channel List" 'channel list
                    FoundColumn = InStr(text_line, "  :")
                    If FoundColumn > 0 Then
                        '5G list is updated only in the first occurancy... this includes also DFS channels, so we get frequently two different list, 
                        'the most important is given by the 1st
                        If MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).ChannelSet5 = "" Then
                            ' Only the value of the first allowed-channel line found is kept.
                            ' Later lines still set Section5Channel but leave the list unchanged.
                            MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).ChannelSet5 = Mid(text_line, FoundColumn + 4)
                        End If
                    Else
                        MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).messagesenh.Add(New MessageItem(10013, "Line parsing error,  value not found (check config file). Text causing the problem: " & text_line))
                    End If

                    ' Like the 2.4 GHz flag, this marks the section as seen even when the value
                    ' was missing.
                    MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).Section5Channel = True
                End Select

            Loop Until EndofFile
            ' Logged only when the file ends inside the 5 GHz section with no next-section marker.
            MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).messagesenh.Add(New MessageItem(10006, "Error: Section delimiter not found. Reached end of file in Show 5G Channel"))

        Catch ex As Exception
            ' The method name from frame 0 labels both the dialog and the 10011 log entry.
            Dim st As New StackTrace
            Dim sf As StackFrame = st.GetFrame(0)
            Dim currentMethodName As String = sf.GetMethod().Name
            ErrorBox.notify("Parsing Error", "Error on " & currentMethodName,
                "Please send config file to parser-team@tools.example." & vbCrLf & vbCrLf & "Exception message:" & vbCrLf & ex.Message,
                "Line causing the problem: " & vbCrLf & text_line & vbCrLf & "---" & vbCrLf & ex.ToString())
            MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).messagesEnh.Add(New MessageItem(10011, "Exception catch parsing file " & currentMethodName))
        End Try
    End Sub

End Module
