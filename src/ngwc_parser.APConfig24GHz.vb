' Reads two sections of a controller configuration text dump, line by line, through the shared
' parser object. It stores radio details on access points that already exist in
' MDIMain.CurrentConfigSet.aps and adds to counters on ngcontrollers(CurrentNWController).
' GetNGDot11Summary reads a table with one row per AP into the radio slot it is given.
' GetNGAPConfig24GHz reads per-AP label/value blocks into slot 0, and each AP Name line picks
' which AP the following lines update. Both return as soon as a line containing "*** show " or
' "------------------ s" is read, so that line stays in parser.text_line. Exceptions are shown
' through ErrorBox and logged as message 10011.
Imports Config_Analyzer.ngwc_mem_struct

Partial Module ngwc_parser

    ''' <summary>
    ''' slot is the index into each AP's slot array that every value from this table is written to.
    ''' </summary>
    Private Sub GetNGDot11Summary(ByVal slot As Integer)

        Dim sslot As Integer
        Dim temp, list() As String
        Dim newAP As ap
        Dim index As Integer
        Dim sub_end, Comma As Integer

        Try
            Do
                parser.Readline()
                ' The delimiter line of the next section is consumed here but is not parsed by
                ' this method.
                If InStr(parser.text_line, "*** show ") > 0 Or InStr(parser.text_line, "------------------ s") > 0 Then
                    Return
                End If

                ' Header rows, dash rules and blank lines are skipped; every other line is treated
                ' as an AP row.
                If InStr(parser.text_line, "AP Name") = 0 And InStr(parser.text_line, "----------") = 0 And parser.text_line <> "" Then
                    newAP = New ap()
                    list = parser.text_line.Split(separators, StringSplitOptions.RemoveEmptyEntries)
                    ' Rows that split into any token count other than eight are ignored without a
                    ' message. Column 2 is never read.
                    If list.Length = 8 Then
                        newAP.name = list(0)
                        sslot = ap_functions.FindApByName(newAP.name, False)

                        ' Rows whose AP name is not already known (FindApByName returns -1) are
                        ' dropped.
                        If sslot <> -1 Then
                            MDIMain.CurrentConfigSet.aps(sslot).radiomac = list(1)
                            MDIMain.CurrentConfigSet.aps(sslot).slot(slot).AdminState = list(3)
                            MDIMain.CurrentConfigSet.aps(sslot).slot(slot).OpState = list(4)
                            MDIMain.CurrentConfigSet.aps(sslot).slot(slot).ChannelWidth = Val(list(6))
                            ' Width comes from Val, so a column of "20" gives 20 and the channel
                            ' column is a plain number. Any other width expects a pair such as
                            ' "(1,5)".
                            If MDIMain.CurrentConfigSet.aps(sslot).slot(slot).ChannelWidth = 20 Then
                                MDIMain.CurrentConfigSet.aps(sslot).slot(slot).Channel = Val(list(5))
                            Else
                                Comma = InStr(list(5), ",")
                                sub_end = InStr(list(5), ")")
                                ' Tracing "(1,5)": Comma=3 and sub_end=5, so Mid from 2 for 2
                                ' characters gives "1,", and Val stops at the comma to give
                                ' channel 1. Mid from 4 for 1 character gives extension "5". If
                                ' either mark is missing, the channel is left unchanged.
                                If Comma > 0 And sub_end > 0 Then
                                    MDIMain.CurrentConfigSet.aps(sslot).slot(slot).Channel = Val(Mid(list(5), 2, Comma - 1))
                                    MDIMain.CurrentConfigSet.aps(sslot).slot(slot).ExtensionChannel = Mid(list(5), Comma + 1, sub_end - Comma - 1)
                                End If
                            End If
                            ' Val yields 0 for text that does not start with a number.
                            MDIMain.CurrentConfigSet.aps(sslot).slot(slot).Power = Val(list(7))
                        End If
                    End If
                End If
            Loop Until parser.EndofFile

            ' we reached the EOF and didn't catch the next delimiter
            MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).messagesEnh.Add(New MessageItem(10006, "Error: Section delimiter not found. Reached end of file in Show do11 summary"))
        Catch ex As Exception
            ' Frame 0 is this method, so its name appears in both the dialog and the logged
            ' message.
            Dim currentMethod As String = New StackTrace().GetFrame(0).GetMethod().Name
            ErrorBox.notify("Parsing Error",
                            "Error on " & currentMethod,
                            "Please send config file to support@configtool.example." &
                                 vbCrLf & vbCrLf & "Exception message:" & vbCrLf & ex.Message,
                            "Line causing the problem: " & vbCrLf & parser.text_line & vbCrLf & "---" & vbCrLf & ex.ToString)
            ' The message is logged after ErrorBox.notify is called, and the method then ends
            ' without reading further lines.
            MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).messagesEnh.Add(New MessageItem(10011, "Exception catch parsing file " & currentMethod))
        End Try
    End Sub


    ''' <summary>
    ''' Walks the per-AP blocks. Each line's label selects which field of the current AP, or which
    ''' controller counter, it updates.
    ''' </summary>
    Public Sub GetNGAPConfig24GHz()
        Dim currentAP As Integer
        Dim paramName As String
        Dim Colon, currentInt As Integer
        ' currentRadio is never changed, so every value and every PowerCount or ChannelB index
        ' uses radio slot 0.
        Dim currentRadio As Integer = 0
        Dim tempAP As ap
        Dim tempController As ngcontroller = MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController)
        ' run gates the "Configuration" case; see the comment on the "Phy OFDM Parameters" case.
        Dim run As Boolean = False

        Try
            Do
                parser.Readline()

                If InStr(parser.text_line, "*** show ") > 0 Or InStr(parser.text_line, "------------------ s") > 0 Then
                    Return
                End If

                ' The label is the first 31 characters, trimmed. The cases below must match that
                ' text exactly.
                paramName = Trim(Left(parser.text_line, 31))

                If paramName.Length > 0 Then

                    ' The AP name is everything after the first ": ". An unknown name logs 10013
                    ' and abandons the rest of the section rather than skipping that block.
                    If InStr(parser.text_line, "Calranex AP Name") > 0 Then
                        Colon = InStr(parser.text_line, ": ")
                        currentAP = ap_functions.FindApByName(Mid(parser.text_line, Colon + 2), False)
                        If currentAP = -1 Then
                            MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).messagesEnh.Add(New MessageItem(10013, "Line parsing error,  value not found (check config file). Text causing the problem: " & parser.text_line))
                            Return
                        End If
                        run = False
                    End If

                    Dim temp = MDIMain.CurrentConfigSet.aps
                    ' Every case below writes through tempAP, which is taken from aps(currentAP)
                    ' again on each non-blank line.
                    tempAP = MDIMain.CurrentConfigSet.aps(currentAP)

                    Select Case paramName

                        Case "Number of WLANs"
                            Colon = InStr(parser.text_line, ":")
                            tempAP.slot(currentRadio).WLANCount = Val(Mid(parser.text_line, Colon + 1))

                        Case "Current Tx Power Level"
                            Colon = InStr(parser.text_line, ":")
                            currentInt = Val(Mid(parser.text_line, Colon + 1))
                            tempAP.slot(currentRadio).Power = currentInt
                            tempAP.slot(currentRadio).AdjustedPower = currentInt
                            ' Only levels 1 to 8 are tallied in PowerCount, and only when slot 0
                            ' is up and the mode is neither Sniffer nor Monitor. The mode is
                            ' whatever was stored before this line, so it depends on the order of
                            ' lines in the block.
                            If (currentInt >= 1 And currentInt <= 8) Then
                                If tempAP.slot(0).RadioUp And tempAP.mode <> "Sniffer" And tempAP.mode <> "Monitor" Then
                                    tempController.PowerCount(currentRadio, tempAP.slot(currentRadio).Power) += 1
                                End If
                            End If

                        Case "Tx Power Configuration"
                            ' Any value that does not contain "Automatic" is counted as manual.
                            If InStr(parser.text_line, "Automatic") > 0 Then
                                tempAP.slot(currentRadio).AutoRFPower = True
                                tempController.AutoRFPowerCount2 += 1
                            Else
                                tempAP.slot(currentRadio).AutoRFPower = False
                                tempController.ManualPowerCount2 += 1
                            End If


                        Case "Current Channel"

                            Colon = InStr(parser.text_line, ":")
                            currentInt = Val(Mid(parser.text_line, Colon + 1))
                            tempAP.slot(currentRadio).Channel = currentInt
                            If tempAP.slot(currentRadio).RadioUp Then
                                ' Only radios that are up are checked. A channel outside 1 to 14
                                ' logs 20020 on the AP instead of being counted in ChannelB, which
                                ' is indexed by the channel number.
                                If currentInt < 1 Or currentInt > 14 Then
                                    tempAP.messagesEnh.Add(New MessageItem(20020, "AP: Channel number not found for 11b on Radio Parsing. Possible corrupted or incomplete config"))
                                Else
                                    tempController.ChannelB(tempAP.slot(currentRadio).Channel) += 1
                                End If
                            End If

                        Case "Channel Width"
                            Colon = InStr(parser.text_line, ":")
                            If Colon > 0 Then
                                ' The value is kept as text with a unit, so "20" is stored as "20
                                ' MHz". A line without a colon leaves the width unchanged.
                                tempAP.slot(currentRadio).ChannelWidth = Trim(Mid(parser.text_line, Colon + 1)) & " MHz"
                            End If

                        Case "AP Mode"
                            ' The mode is read by fixed position, up to 50 characters from column
                            ' 51, not from after the colon.
                            tempAP.mode = Trim(Mid(parser.text_line, 51, 50))
                            ' Temporary fix to a bug in the dot11 parsing
                            ' If we already counted it, skip
                            If Not tempAP.counted Then

                                ' The mode is matched on its first two characters. "H-" and "Fl"
                                ' both add to HReapcount. Any other prefix adds to no counter but
                                ' still marks the AP as counted.
                                Select Case Left(tempAP.mode, 2)
                                    Case "H-"
                                        tempController.HReapcount += 1
                                    Case "Fl"
                                        tempController.HReapcount += 1
                                    Case "Re"
                                        tempController.Reapcount += 1
                                    Case "Lo" ' Local mode
                                        tempController.LocalCount += 1
                                    Case "Mo" ' Monitor mode
                                        tempController.MonitorCount += 1
                                    Case "Br" ' Bridge mode
                                        tempController.BridgeCount += 1
                                    Case "Sn" ' Sniffer mode
                                        tempController.SnifferCount += 1
                                    Case "Ro" ' Rogue Detect mode
                                        tempController.RogueDetectCount += 1
                                End Select
                                tempAP.counted = True
                            End If

                        Case "Phy OFDM Parameters"
                            ' "Configuration" appears under several headings. It is read as the
                            ' channel assignment only once this heading has been seen. run is
                            ' reset at each AP Name line, so each AP needs its own heading.
                            run = True
                        ' Once run is set, a value without "Automatic" is counted as a manual
                        ' channel.
                        Case "Configuration"
                            If run Then
                                If InStr(parser.text_line, "Automatic") > 0 Then
                                    tempAP.slot(currentRadio).AutoRFChannel = True
                                    tempController.AutoRFChannelCount2 += 1
                                Else
                                    tempAP.slot(currentRadio).AutoRFChannel = False
                                    tempController.ManualChannelCount2 += 1
                                End If
                            End If
                        Case "Administrative State"
                            ' Any value that does not contain "Enabled" is stored as "Disabled".
                            If InStr(parser.text_line, "Enabled") > 0 Then
                                tempAP.slot(currentRadio).AdminState = "Enabled"
                            Else
                                tempAP.slot(currentRadio).AdminState = "Disabled"
                            End If
                        Case "Operation State"
                            Colon = InStr(parser.text_line, ":")
                            If Colon > 0 Then
                                ' The state is kept as the trimmed text after the first colon.
                                tempAP.slot(currentRadio).OpState = Trim(Mid(parser.text_line, Colon + 1))
                            End If

                    End Select


                End If
            Loop Until parser.EndofFile
        Catch ex As Exception
            Dim currentMethod As String = New StackTrace().GetFrame(0).GetMethod().Name
            ErrorBox.notify("Parsing Error",
                            "Error on " & currentMethod,
                            "Please send config file to support@configtool.example." &
                                 vbCrLf & vbCrLf & "Exception message:" & vbCrLf & ex.Message,
                            "Line causing the problem: " & vbCrLf & parser.text_line & vbCrLf & "---" & vbCrLf & ex.ToString)

            ' After the dialog, the exception is also logged on the controller, and the section is
            ' left partly parsed.
            MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).messagesEnh.Add(New MessageItem(10011, "Exception catch parsing file " & currentMethod))
        End Try
    End Sub

End Module
