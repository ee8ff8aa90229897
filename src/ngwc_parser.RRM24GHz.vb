' Reads the 802.11b radio-resource sections of a controller configuration text into the controller
' record that CurrentNWController selects in MDIMain.CurrentConfigSet. Each of the three
' procedures takes lines one at a time from the shared parser object. It matches a fixed-width
' prefix of each line against known labels and copies the text after the "  :" separator into a
' field of that record, either as raw text or through Val. A procedure stops when it reads a line
' that opens another section ("*** show " or a "------------------ s" banner), leaving that line
' in parser.text_line; reaching end of file instead logs message 10006. A known label without a
' separator logs message 10013 and parsing goes on, while any exception is shown through
' ErrorBox.notify and logged as message 10011.
Partial Module ngwc_parser



#Region "Parser for NG Structures (2504, vwlc)"

    

    ''' <summary>
    ''' Fills the coverage hole detection fields. Labels are matched on their first 33 characters,
    ''' which is just enough to tell apart pairs such as the "Voice Packet C" and "Voice Packet P"
    ''' labels.
    ''' </summary>
    Private Sub GetNG24Coverage()
        Try
            Do
                ' Readline advances parser.text_line. The delimiter check below runs before any
                ' matching, so a delimiter line is never read as a field and is still in
                ' parser.text_line for whatever reads next.
                parser.Readline()

                ' Leaving through Exit Sub skips the end-of-file message below, so message 10006
                ' is logged only when the loop runs out of input.
                If InStr(parser.text_line, "*** show ") > 0 Or InStr(parser.text_line, "------------------ s") > 0 Then
                    Exit Sub
                End If


                Dim ind As Integer

                ' Left returns the whole line when it is shorter than 33 characters, so short or
                ' blank lines fall through to Case Else and are ignored.
                Select Case Left(parser.text_line, 33)
                    Case "  802.11b Coverage Hole Detection"
                        ' InStr is 1-based and returns 0 when nothing is found. The value starts 4
                        ' characters after the match, skipping two spaces, the colon and one
                        ' space: with "  :" found at 40, Mid(text, 44) returns everything from
                        ' position 44 to the end.
                        ind = InStr(parser.text_line, "  :")
                        If ind > 0 Then
                            ' Stored as raw text, so anything after the value on the line is kept
                            ' as well.
                            MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).CHDEnable24 = Mid(parser.text_line, ind + 4)
                        Else

                            ' A missing separator is logged rather than thrown, so one malformed
                            ' line does not stop the rest of the section.
                            MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).messagesEnh.Add(New MessageItem(10013, "Line parsing error,  value not found (check config file). Text causing the problem: " & parser.text_line))
                        End If

                    Case "  802.11b Coverage Voice Packet C"
                        ind = InStr(parser.text_line, "  :")
                        If ind > 0 Then
                            ' Val reads the leading number and stops at the first non-numeric
                            ' character, so "100 packets" stores 100; text with no leading number
                            ' stores 0.
                            MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).CHDVoicePacketCount24 = Val(Mid(parser.text_line, ind + 4))
                        Else

                            MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).messagesEnh.Add(New MessageItem(10013, "Line parsing error,  value not found (check config file). Text causing the problem: " & parser.text_line))
                        End If

                    Case "  802.11b Coverage Voice Packet P"
                        ind = InStr(parser.text_line, "  :")
                        If ind > 0 Then
                            MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).CHDVoicePacketPercentage24 = Val(Mid(parser.text_line, ind + 4))
                        Else
                            MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).messagesEnh.Add(New MessageItem(10013, "Line parsing error,  value not found (check config file). Text causing the problem: " & parser.text_line))
                        End If

                    Case "  802.11b Coverage Voice RSSI Thr"
                        ind = InStr(parser.text_line, "  :")
                        If ind > 0 Then
                            ' Val keeps a leading minus sign, so a value text of "-80 dBm" yields
                            ' -80.
                            MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).CHDVoicePacketRSSI24 = Val(Mid(parser.text_line, ind + 4))
                        Else
                            MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).messagesEnh.Add(New MessageItem(10013, "Line parsing error,  value not found (check config file). Text causing the problem: " & parser.text_line))
                        End If

                    Case "  802.11b Coverage Data Packet Co"
                        ind = InStr(parser.text_line, "  :")
                        If ind > 0 Then
                            MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).CHDDataPacketCount24 = Val(Mid(parser.text_line, ind + 4))
                        Else

                            MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).messagesEnh.Add(New MessageItem(10013, "Line parsing error,  value not found (check config file). Text causing the problem: " & parser.text_line))
                        End If

                    Case "  802.11b Coverage Data Packet Pe"

                        ind = InStr(parser.text_line, "  :")
                        If ind > 0 Then

                            MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).CHDDataPacketPercentage24 = Val(Mid(parser.text_line, ind + 4))
                        Else
                            MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).messagesEnh.Add(New MessageItem(10013, "Line parsing error,  value not found (check config file). Text causing the problem: " & parser.text_line))
                        End If

                    Case "  802.11b Coverage Data RSSI Thre"

                        ind = InStr(parser.text_line, "  :")
                        If ind > 0 Then

                            MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).CHDDataPacketRSSI24 = Val(Mid(parser.text_line, ind + 4))
                        Else
                            MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).messagesEnh.Add(New MessageItem(10013, "Line parsing error,  value not found (check config file). Text causing the problem: " & parser.text_line))
                        End If

                    Case "  802.11b Global client minimum e"

                        ind = InStr(parser.text_line, "  :")
                        If ind > 0 Then

                            ' Same Val conversion as the other numeric coverage fields.
                            MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).CHDClients24 = Val(Mid(parser.text_line, ind + 4))

                        Else

                            MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).messagesEnh.Add(New MessageItem(10013, "Line parsing error,  value not found (check config file). Text causing the problem: " & parser.text_line))
                        End If
                        ' This flag is set whenever this label is seen, even if its value failed
                        ' to parse. It is the only place in this procedure that marks the section
                        ' as present.
                        MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).Section24Coverage = True

                    Case Else


                End Select
            Loop Until parser.EndofFile
            ' Reached only after Loop Until saw EndofFile. The last line read was still handled by
            ' the Select above before the loop ended.
            MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).messagesEnh.Add(New MessageItem(10006, "Error: Section delimiter not found. Reached end of file in Show 24 Coverage"))
        Catch ex As Exception
            ' Frame 0 of a StackTrace built inside the Catch is this procedure itself, so
            ' currentMethodName names the section that failed.
            Dim st As New StackTrace
            Dim sf As StackFrame = st.GetFrame(0)
            Dim currentMethodName As String = sf.GetMethod.Name

            ' The dialog shows the current parser.text_line, which is the line being handled when
            ' the exception was raised.
            ErrorBox.notify("Parsing Error", "Error on " & currentMethodName, "Please send config file to parser-support@mailhost.example." & vbNewLine & vbNewLine & "Exception message:" & vbNewLine & ex.Message, "Line causing the problem: " & vbNewLine & parser.text_line & vbNewLine & "---" & vbNewLine & ex.ToString)

            ' Also logged in the controller's message list. The rest of the section is abandoned,
            ' and the parser stays on the line where it stopped.
            MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).messagesEnh.Add(New MessageItem(10011, "Exception catch parsing file " & currentMethodName))
        End Try
    End Sub


    ''' <summary>
    ''' Builds the 802.11b RF group from the group mode and update interval values, a Leader line
    ''' and any member lines that follow, matching labels on 17 characters. Leader and members are
    ''' appended to RFGroup11b in the order they are read.
    ''' </summary>
    Private Sub GetNG24Group()
        Try
            Dim Ind As Integer
            Dim Ind2 As Integer

            Do
                parser.Readline()

                If InStr(parser.text_line, "*** show ") > 0 Or InStr(parser.text_line, "------------------ s") > 0 Then
                    Exit Sub
                End If
                Select Case Left(parser.text_line, 17)
                    Case "  802.11b Group M"
                        Ind = InStr(parser.text_line, "  :")
                        If Ind > 0 Then

                            ' The group mode is kept as the raw text after the separator.
                            MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).RFGroupMode24 = Mid(parser.text_line, Ind + 4)

                        Else
                            MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).messagesEnh.Add(New MessageItem(10013, "Line parsing error,  value not found (check config file). Text causing the problem: " & parser.text_line))

                        End If

                    Case "  802.11b Group U"

                        Ind = InStr(parser.text_line, "  :")
                        If Ind > 0 Then

                            MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).RFGroupUpdateInterval24 = Val(Mid(parser.text_line, Ind + 4))
                        Else

                            MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).messagesEnh.Add(New MessageItem(10013, "Line parsing error,  value not found (check config file). Text causing the problem: " & parser.text_line))

                        End If

                    Case "  802.11b Group L"

                        Ind = InStr(parser.text_line, "  :")
                        Ind2 = InStr(parser.text_line, "(")
                        ' Both the separator and "(" must be found; otherwise the line is logged
                        ' as 10013 and no leader is added.
                        If Ind > 0 And Ind2 > 0 Then

                            Dim new_group As New RFGroupMember
                            new_group.name = Mid(parser.text_line, Ind + 4, Ind2 - Ind - 4)
                            ' Ind is reused for the ")" position. If ")" is absent it becomes 0,
                            ' the length below goes negative and Mid raises an exception, which
                            ' the Catch reports.
                            Ind = InStr(parser.text_line, ")")

                            new_group.ip = Mid(parser.text_line, Ind2 + 1, Ind - Ind2 - 1)
                            new_group.role = "Leader"
                            new_group.band = "11b"

                            MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).RFGroup11b.Add(new_group)

                            ' Section24Group is set only once a leader has been stored, not by the
                            ' mode or interval lines.
                            MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).Section24Group = True

                        Else

                            MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).messagesEnh.Add(New MessageItem(10013, "Line parsing error,  value not found (check config file). Text causing the problem: " & parser.text_line))

                        End If

                    ' Any other line that has "(" but no "  :" is taken as a group member, so the
                    ' unlabeled lines after the leader become members. Lines with neither are
                    ' ignored.
                    Case Else

                        Ind = InStr(parser.text_line, "  :")
                        Ind2 = InStr(parser.text_line, "(")
                        If Ind2 > 0 And Ind = 0 Then
                            Dim new_group As New RFGroupMember
                            ' Ind is 0 here, so the length is Ind2 - 4 counted from the start of
                            ' the line, and Trim removes the indentation.
                            new_group.name = Trim(Mid(parser.text_line, 1, Ind2 - Ind - 4))
                            Ind = InStr(parser.text_line, ")")

                            ' The same ")" rule as for the leader line applies: a missing ")"
                            ' makes the length negative and ends the section through the Catch.
                            new_group.ip = Mid(parser.text_line, Ind2 + 1, Ind - Ind2 - 1)
                            new_group.role = "Member"
                            new_group.band = "11b"

                            MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).RFGroup11b.Add(new_group)
                        End If
                End Select
            Loop Until parser.EndofFile
            MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).messagesEnh.Add(New MessageItem(10006, "Error: Section delimiter not found. Reached end of file in Show 24Group"))
        Catch ex As Exception
            Dim st As New StackTrace
            Dim sf As StackFrame = st.GetFrame(0)
            Dim currentMethodName As String = sf.GetMethod.Name

            ErrorBox.notify("Parsing Error", "Error on " & currentMethodName, "Please send config file to parser-support@mailhost.example." & vbNewLine & vbNewLine & "Exception message:" & vbNewLine & ex.Message, "Line causing the problem: " & vbNewLine & parser.text_line & vbNewLine & "---" & vbNewLine & ex.ToString)

            MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).messagesEnh.Add(New MessageItem(10011, "Exception catch parsing file " & currentMethodName))
        End Try
    End Sub

    ''' <summary>
    ''' Reads the 802.11b monitoring settings, matching labels on 15 characters. The mode, channel
    ''' and RRM N values are stored as raw strings, and the four AP interval values are converted
    ''' through Val.
    ''' </summary>
    Private Sub GetNG24Monitor()
        Try
            Dim Ind As Integer

            Do
                parser.Readline()

                If InStr(parser.text_line, "*** show ") > 0 Or InStr(parser.text_line, "------------------ s") > 0 Then
                    Exit Sub
                End If

                Select Case Left(parser.text_line, 15)
                    Case "  802.11b Monit"
                        Ind = InStr(parser.text_line, "  :")
                        If Ind > 0 Then

                            ' The monitor mode keeps the whole text after the separator.
                            MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).MonitorMode24 = Mid(parser.text_line, Ind + 4)

                        Else

                            MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).messagesEnh.Add(New MessageItem(10013, "Line parsing error,  value not found (check config file). Text causing the problem: " & parser.text_line))
                        End If

                    ' Three leading spaces make this a different 15-character prefix from the
                    ' two-space Monit label above, so the more deeply indented line is matched
                    ' here instead.
                    Case "   802.11b Moni"

                        Ind = InStr(parser.text_line, "  :")
                        If Ind > 0 Then
                            ' The channel list stays as text after the separator, with no
                            ' splitting into separate channels.
                            MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).MonitorChannels24 = Mid(parser.text_line, Ind + 4)

                        Else

                            MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).messagesEnh.Add(New MessageItem(10013, "Line parsing error,  value not found (check config file). Text causing the problem: " & parser.text_line))
                        End If

                    Case "  802.11b RRM N"

                        Ind = InStr(parser.text_line, "  :")
                        If Ind > 0 Then
                            MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).RRMDiscovery24 = Mid(parser.text_line, Ind + 4)

                        Else
                            MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).messagesEnh.Add(New MessageItem(10013, "Line parsing error,  value not found (check config file). Text causing the problem: " & parser.text_line))

                        End If

                    Case "  802.11b AP Co"

                        Ind = InStr(parser.text_line, "  :")
                        If Ind > 0 Then

                            ' As with the other AP intervals, Val keeps only the leading number,
                            ' so "180 seconds" stores 180.
                            MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).IntervalCoverage11b = Val(Mid(parser.text_line, Ind + 4))
                        Else

                            MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).messagesEnh.Add(New MessageItem(10013, "Line parsing error,  value not found (check config file). Text causing the problem: " & parser.text_line))

                        End If
                    Case "  802.11b AP Lo"

                        Ind = InStr(parser.text_line, "  :")
                        If Ind > 0 Then

                            MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).IntervalLoad11b = Val(Mid(parser.text_line, Ind + 4))
                        Else

                            MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).messagesEnh.Add(New MessageItem(10013, "Line parsing error,  value not found (check config file). Text causing the problem: " & parser.text_line))

                        End If
                    Case "  802.11b AP No"

                        Ind = InStr(parser.text_line, "  :")
                        If Ind > 0 Then
                            MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).IntervalNoise11b = Val(Mid(parser.text_line, Ind + 4))
                        Else

                            MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).messagesEnh.Add(New MessageItem(10013, "Line parsing error,  value not found (check config file). Text causing the problem: " & parser.text_line))

                        End If

                    Case "  802.11b AP Si"

                        Ind = InStr(parser.text_line, "  :")
                        If Ind > 0 Then
                            MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).IntervalSignal11b = Val(Mid(parser.text_line, Ind + 4))
                        Else
                            MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).messagesEnh.Add(New MessageItem(10013, "Line parsing error,  value not found (check config file). Text causing the problem: " & parser.text_line))

                        End If

                    ' Unmatched lines, blank ones included, are skipped without a message.
                    Case Else

                End Select

            Loop Until parser.EndofFile
            ' Logged only when the input ends before a delimiter line is read.
            MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).messagesEnh.Add(New MessageItem(10006, "Error: Section delimiter not found. Reached end of file in Show 24$ Monitor"))
        Catch ex As Exception
            Dim st As New StackTrace
            Dim sf As StackFrame = st.GetFrame(0)
            Dim currentMethodName As String = sf.GetMethod.Name

            ErrorBox.notify("Parsing Error", "Error on " & currentMethodName, "Please send config file to parser-support@mailhost.example." & vbNewLine & vbNewLine & "Exception message:" & vbNewLine & ex.Message, "Line causing the problem: " & vbNewLine & parser.text_line & vbNewLine & "---" & vbNewLine & ex.ToString)

            MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).messagesEnh.Add(New MessageItem(10011, "Exception catch parsing file " & currentMethodName))
        End Try
    End Sub

#End Region
End Module
