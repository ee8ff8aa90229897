' Reads the 2.4 GHz network section of a controller configuration text, one line at a time, and
' copies each recognised setting onto the current entry of MDIMain.CurrentConfigSet.ngcontrollers.
' Each line is classified by its first 13 characters. Headers for data rates and MCS rates switch
' a local mode, so the untitled lines after them are parsed as rate entries. A value that cannot
' be read becomes a parsing message on the controller and does not stop the parse. The loop ends
' at the next section header, or at end of file with a delimiter message, and any exception is
' reported and logged on the same controller.
Imports System.IO
Partial Module ngwc_parser
    ''' <summary>
    ''' Expects CurrentNWController to index an existing controller and the reader to be positioned
    ''' inside this section. Every result is written straight into that controller entry, and
    ''' nothing is returned.
    ''' </summary>
    Private Sub GetNG24Network()
        Dim SectionKeyword As String
        ' Rate-list mode. It is 0 until a rate header is seen, then 1 after the 802.11b/g rate
        ' header, 2 after the MCS header, and 3 or 4 after the A-MPDU or A-MSDU headers. It keeps
        ' its value across lines until another header changes it, so untitled lines seen before
        ' any header are ignored.
        Dim br As Integer = 0
        Dim POSStart, POSEnd As Integer

        Try


            ' The test sits after the body, so at least one line is always read, and the line read
            ' when EndofFile becomes true is still handled.
            Do
                Readline()
                ' Either marker means the next section has started. Both checks run, because Or
                ' does not short-circuit, and the sub returns before the end-of-file message at
                ' the bottom.
                If InStr(text_line, "*** show ") > 0 Or InStr(text_line, "------------------ s") > 0 Then Exit Sub
                ' Keywords are matched on exactly 13 characters, so leading spaces and punctuation
                ' count. A line shorter than 13 characters is used whole and matches no keyword.
                SectionKeyword = Left(text_line, 13)

                Select Case SectionKeyword
                    Case "802.11b Netwo"

                        ' POSStart points at the space before the colon, so POSStart + 3 skips " :
                        ' " and lands on the first letter of the value. For example, "... :
                        ' Enabled" gives "E" and "... : Disabled" gives "D".
                        POSStart = InStr(text_line, " :")
                        If POSStart > 0 Then
                            Select Case Mid(text_line, POSStart + 3, 1)
                                Case "E"
                                    MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).Network80211b = True
                                Case "D"
                                    MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).Network80211b = False
                                Case Else
                                    ' This branch is taken when a separator was found but the
                                    ' value starts with neither E nor D.
                                    MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).messagesenh.Add(New MessageItem(MessageItem.MessageType.messageparsing, "Line parsing error,  value not found (check config file). Text causing the problem: " & text_line))
                            End Select
                        Else
                            ' This branch is taken when the line has no " :" at all, so no value
                            ' position can be computed.
                            MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).messagesenh.Add(New MessageItem(MessageItem.MessageType.messageparsing, "Line parsing error,  value not found (check config file). Text causing the problem: " & text_line))
                        End If


                    ' The keyword includes the trailing ": ", so it only matches when the label is
                    ' followed by exactly one space and a colon within the first 13 characters.
                    Case "11gSupport : "

                        POSStart = InStr(text_line, " :")
                        If POSStart > 0 Then
                            Select Case Mid(text_line, POSStart + 3, 1)
                                Case "E"
                                    MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).Network80211g = True
                                Case "D"
                                    MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).Network80211g = False
                                Case Else
                                    MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).messagesenh.Add(New MessageItem(MessageItem.MessageType.messageparsing, "Line parsing error,  value not found (check config file). Text causing the problem: " & text_line))
                            End Select
                        Else
                            MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).messagesenh.Add(New MessageItem(MessageItem.MessageType.messageparsing, "Line parsing error,  value not found (check config file). Text causing the problem: " & text_line))
                        End If

                    Case "11nSupport : "

                        POSStart = InStr(text_line, " :")
                        If POSStart > 0 Then
                            Select Case Mid(text_line, POSStart + 3, 1)
                                Case "E"
                                    MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).Networ2411nSupport = True
                                Case "D"
                                    MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).Networ2411nSupport = False
                                Case Else
                                    MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).messagesenh.Add(New MessageItem(MessageItem.MessageType.messageparsing, "Line parsing error,  value not found (check config file). Text causing the problem: " & text_line))
                            End Select
                        Else
                            MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).messagesenh.Add(New MessageItem(MessageItem.MessageType.messageparsing, "Line parsing error,  value not found (check config file). Text causing the problem: " & text_line))
                        End If

                    Case "Beacon Interv"
                        POSStart = InStr(text_line, " :")
                        If POSStart > 0 Then
                            ' Val reads the leading number and stops at the first non-numeric
                            ' character. For example, "... : 100" gives 100, while a value with no
                            ' leading digits gives 0 and raises no message.
                            MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).Band24BeaconInterval = CInt(Val(Mid(text_line, POSStart + 3)))
                        Else
                            MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).messagesenh.Add(New MessageItem(MessageItem.MessageType.messageparsing, "Line parsing error,  value not found (check config file). Text causing the problem: " & text_line))
                        End If

                    Case "DTPC Status :"
                        POSStart = InStr(text_line, " :")
                        If POSStart > 0 Then
                            Select Case Mid(text_line, POSStart + 3, 1)
                                ' Besides Enabled and Disabled, values beginning with t, T, f or F
                                ' are also accepted, so a true or false spelling maps to the same
                                ' flag.
                                Case "E", "t", "T"
                                    MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).Band24DTPC = True
                                Case "D", "f", "F"
                                    MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).Band24DTPC = False
                                Case Else
                                    MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).messagesenh.Add(New MessageItem(MessageItem.MessageType.messageparsing, "Line parsing error,  value not found (check config file). Text causing the problem: " & text_line))
                            End Select
                        Else
                            MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).messagesenh.Add(New MessageItem(MessageItem.MessageType.messageparsing, "Line parsing error,  value not found (check config file). Text causing the problem: " & text_line))
                        End If

                    Case "Short Preambl"

                        POSStart = InStr(text_line, " :")
                        If POSStart > 0 Then
                            ' The whole remainder after " : " is stored as text, with no
                            ' validation and no trimming.
                            MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).Band24ShortPreamble = Mid(text_line, POSStart + 3)
                        Else
                            MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).messagesenh.Add(New MessageItem(MessageItem.MessageType.messageparsing, "Line parsing error,  value not found (check config file). Text causing the problem: " & text_line))
                        End If

                    Case "Traffic Strea"

                        POSStart = InStr(text_line, " :")
                        If POSStart > 0 Then
                            Select Case Mid(text_line, POSStart + 3, 1)
                                Case "E"
                                    MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).Band24TSM = True
                                Case "D"
                                    MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).Band24TSM = False
                                Case Else
                                    MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).messagesenh.Add(New MessageItem(MessageItem.MessageType.messageparsing, "Line parsing error,  value not found (check config file). Text causing the problem: " & text_line))
                            End Select
                        Else
                            MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).messagesenh.Add(New MessageItem(MessageItem.MessageType.messageparsing, "Line parsing error,  value not found (check config file). Text causing the problem: " & text_line))
                        End If

                    Case "Expedited BW "

                        POSStart = InStr(text_line, " :")
                        If POSStart > 0 Then
                            Select Case Mid(text_line, POSStart + 3, 1)
                                Case "E"
                                    MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).Band24ExpeditedBandwidth = True
                                Case "D"
                                    MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).Band24ExpeditedBandwidth = False
                                Case Else
                                    MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).messagesenh.Add(New MessageItem(MessageItem.MessageType.messageparsing, "Line parsing error,  value not found (check config file). Text causing the problem: " & text_line))
                            End Select
                        Else
                            MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).messagesenh.Add(New MessageItem(MessageItem.MessageType.messageparsing, "Line parsing error,  value not found (check config file). Text causing the problem: " & text_line))
                        End If

                    Case "EDCA profile "

                        POSStart = InStr(text_line, " :")
                        If POSStart > 0 Then
                            ' The profile name is stored as the raw text after " : ".
                            MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).Band24Edca = Mid(text_line, POSStart + 3)
                        Else
                            MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).messagesenh.Add(New MessageItem(MessageItem.MessageType.messageparsing, "Line parsing error,  value not found (check config file). Text causing the problem: " & text_line))
                        End If


                    ' The two leading spaces are part of the 13-character key, so these Voice
                    ' lines only match at this indentation.
                    Case "  Voice AC - "

                        POSStart = InStr(text_line, " :")
                        If POSStart > 0 Then
                            Select Case Mid(text_line, POSStart + 3, 1)
                                Case "E"
                                    MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).Voice24ACM = True
                                Case "D"
                                    MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).Voice24ACM = False
                                Case Else
                                    MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).messagesenh.Add(New MessageItem(MessageItem.MessageType.messageparsing, "Line parsing error,  value not found (check config file). Text causing the problem: " & text_line))
                            End Select
                        Else
                            MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).messagesenh.Add(New MessageItem(MessageItem.MessageType.messageparsing, "Line parsing error,  value not found (check config file). Text causing the problem: " & text_line))
                        End If

                    Case "  Voice Max R"

                        POSStart = InStr(text_line, " :")
                        If POSStart > 0 Then
                            ' The text after " : " is reduced to its leading integer, so any unit
                            ' text after the number is ignored.
                            MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).Voice24MaxBandwidth = CInt(Val(Mid(text_line, POSStart + 3)))
                        Else
                            MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).messagesenh.Add(New MessageItem(MessageItem.MessageType.messageparsing, "Line parsing error,  value not found (check config file). Text causing the problem: " & text_line))
                        End If

                    Case "  Voice Reser"

                        POSStart = InStr(text_line, " :")
                        If POSStart > 0 Then
                            MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).Voice24ReservedBandwidth = CInt(Val(Mid(text_line, POSStart + 3)))
                        Else
                            MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).messagesenh.Add(New MessageItem(MessageItem.MessageType.messageparsing, "Line parsing error,  value not found (check config file). Text causing the problem: " & text_line))
                        End If

                    Case "  Voice Load-"

                        POSStart = InStr(text_line, " :")
                        If POSStart > 0 Then
                            Select Case Mid(text_line, POSStart + 3, 1)
                                Case "E"
                                    MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).Voice24LoadBasedCAC = True
                                Case "D"
                                    MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).Voice24LoadBasedCAC = False
                                Case Else
                                    MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).messagesenh.Add(New MessageItem(MessageItem.MessageType.messageparsing, "Line parsing error,  value not found (check config file). Text causing the problem: " & text_line))
                            End Select
                        Else
                            MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).messagesenh.Add(New MessageItem(MessageItem.MessageType.messageparsing, "Line parsing error,  value not found (check config file). Text causing the problem: " & text_line))
                        End If


                    ' Both indentations of the 802.11b/g rate header switch to mode 1, so the
                    ' data-rate lines that follow are parsed below.
                    Case "  802.11b/g O", "   802.11b/g "
                        br = 1
                    ' Either spelling of the MCS header switches to mode 2.
                    Case "802.11n MCS S", "802.11n MCS "
                        br = 2
                    Case "  A-MPDU Tx:"
                        br = 3
                    Case "  A-MSDU Tx:"
                        br = 4
                    Case "  SIP based C"
                        ' This only ever sets the flag to True. A line without "Enabled" leaves
                        ' whatever value the controller already had.
                        If InStr(text_line, "Enabled") > 0 Then MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).Voice24SIP = True
                    ' Lines that match no keyword are read as entries of the most recent rate
                    ' list, chosen by br.
                    Case Else
                        Select Case br
                            Case 1  'data rates 802.11b/g
                                POSStart = InStr(text_line, "802.11")
                                POSEnd = InStr(text_line, "M :")
                                ' Both markers must be present, otherwise the line is skipped
                                ' silently with no message.
                                If POSStart > 0 And POSEnd > 0 Then
                                    Dim r As New rate
                                    ' The speed is the text between 8 characters past "802.11" and
                                    ' "M :". For "  802.11b 11M : Mandatory", POSStart is 3 and
                                    ' POSEnd is 13, so Mid takes 2 characters from position 11,
                                    ' which gives "11", and the speed is 11.
                                    r.speed = Val(Trim(Mid(text_line, POSStart + 8, POSEnd - POSStart - 8)))
                                    ' The state is everything after "M : ", trimmed. In the
                                    ' example above that is "Mandatory".
                                    r.state = Trim(Mid(text_line, POSEnd + 4))
                                    ' The entry is keyed by the speed's text, for example "11", or
                                    ' "5.5" for a fractional rate. Two lines with the same speed
                                    ' therefore share one key.
                                    MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).Band24DataRates.Add(r, r.speed.ToString)
                                End If

                            Case 2  '802.11n MCS rates
                                POSStart = InStr(text_line, "MCS")
                                POSEnd = InStr(text_line, " : ")
                                If POSStart > 0 And POSEnd > 0 Then
                                    Dim r As New MCSrate
                                    ' Val reads from just after "MCS" and stops at the first
                                    ' non-digit. For "  MCS 7 : Supported", POSStart is 3 and
                                    ' POSEnd is 8, so Mid returns " 7 :", which Val turns into 7.
                                    r.rate = CInt(Val(Mid(text_line, POSStart + 3, POSEnd - 4)))
                                    ' The state is the trimmed text after " : ". In the example
                                    ' above that is "Supported".
                                    r.state = Trim(Mid(text_line, POSEnd + 3))
                                    ' MCS entries are added without a key, so they stay in file
                                    ' order and repeated rates are kept.
                                    MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).Band24MCSRates.Add(r)
                                End If

                            Case 3  'AMPDU
                            Case 4  'AMSDU
                        End Select
                End Select
            Loop Until parser.EndofFile
            ' This is reached only when the file ends inside the section. Finding a header leaves
            ' through Exit Sub and never gets here.
            MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).messagesenh.Add(New MessageItem(MessageItem.MessageType.messagesectiondelimiter, "Error: Section delimiter not found. Reached end of file in Show 24Network"))
        Catch ex As Exception
            ' Frame 0 of a new StackTrace is the running method, so this yields this sub's name
            ' for the report.
            Dim strMethodName As String = New StackTrace().GetFrame(0).GetMethod.Name
            ' The dialog shows the exception message and the full ex.ToString trace, together with
            ' the line that was being parsed when the failure happened.
            ErrorBox.notify("Parsing Error", "Error on " & strMethodName, "Please send config file to parser-feedback@vendor.example." & vbNewLine & vbNewLine & "Exception message:" & vbNewLine & ex.Message, "Line causing the problem: " & vbNewLine & text_line & vbNewLine & "---" & vbNewLine & ex.ToString)
            ' The exception note goes to the ngcontrollers entry used above.
            MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).messagesenh.Add(New MessageItem(MessageItem.MessageType.messageexception, "Exception catch parsing file " & strMethodName))
        End Try
    End Sub
End Module
