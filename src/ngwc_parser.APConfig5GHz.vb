' Parses the 5 GHz radio section of a controller configuration dump and records each AP's radio
' settings, plus two formatting helpers for addresses and durations. GetNGAPConfig5GHz pulls lines
' through Readline and text_line and matches each line's left-hand label. Per-AP values go into
' slot 1 of the AP found by name in MDIMain.CurrentConfigSet.aps. Controller-wide tallies go into
' the controller selected by CurrentNWController. Long2IP and SecondsToDateTimeSerial are
' standalone conversions.
Partial Module ngwc_parser

    ''' <summary>
    ''' Reads the 5 GHz section line by line until the next section header or end of file. Each
    ''' labelled line updates the AP named by the most recent "Calranex AP Name" line.
    ''' </summary>
    Public Sub GetNGAPConfig5GHz()
        ' Every tally below (power, channel, mode, auto/manual counts) accumulates on this
        ' controller entry.
        Dim CurrentConfig As ngwc_mem_struct.ngcontroller
        Dim CurrentAPSet As Integer
        Dim ThisAP As ap
        Dim p As Integer, p1 As Integer
        CurrentConfig = MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController)

        ' Fixed at 1 for this section, so every update targets slot(1) and the first index of
        ' PowerCount.
        Dim radiotype As Integer = 1
        Dim Is80211ac As Boolean = False

        Try
            Do
                Readline()
                ' A line containing "*** show " or a dashed "s" header ends the section. EndofFile
                ' ends the loop otherwise.
                If InStr(text_line, "*** show ") > 0 Or InStr(text_line, "------------------ s") > 0 Then
                    Exit Sub
                End If
                ' The label is the first 31 columns with spaces trimmed, and Select Case compares
                ' it exactly, so a label that spills past column 31 matches no case.
                Dim cWords As String = Trim(Left(text_line, 31))

                If cWords.Length > 0 Then
                    If InStr(text_line, "Calranex AP Name") > 0 Then
                        p = InStr(text_line, ": ")
                        ' The name is everything after ": ". A result of -1 logs message 10013 and
                        ' abandons the rest of the section, not just this line.
                        CurrentAPSet = FindApByName(Mid(text_line, p + 2), False)
                        If CurrentAPSet = -1 Then
                            CurrentConfig.messagesEnh.Add(New MessageItem(10013, "Line parsing error,  value not found (check config file). Text causing the problem: " + text_line))
                            Exit Sub
                        End If
                        ' A new AP must supply its own "Phy OFDM Parameters" line before a
                        ' "Configuration" line is treated as a channel setting.
                        Is80211ac = False
                    End If
                    ' Until the first AP Name line, CurrentAPSet keeps its default of 0, so
                    ' earlier labelled lines update aps(0).
                    ThisAP = MDIMain.CurrentConfigSet.aps(CurrentAPSet)
                    ThisAP.slot(radiotype).Band = 1

                    Select Case cWords
                        Case "Number of WLANs"
                            p = InStr(text_line, ":")
                            ThisAP.slot(radiotype).WLANCount = Val(Mid(text_line, p + 1))
                        Case "Current Tx Power Level"
                            p = InStr(text_line, ":")
                            ' Val reads the leading number, so an unparsable value gives 0, which
                            ' the 1 to 8 range check leaves out of PowerCount.
                            p1 = Val(Mid(text_line, p + 1))
                            ThisAP.slot(radiotype).Power = p1
                            ThisAP.slot(radiotype).AdjustedPower = p1
                            If p1 >= 1 And p1 <= 8 Then
                                ' RadioUp and mode must already be set by earlier lines. If "AP
                                ' Mode" comes after this line, the previous mode value is tested.
                                If ThisAP.slot(radiotype).RadioUp = True And ThisAP.mode <> "Sniffer" And ThisAP.mode <> "Monitor" Then
                                    CurrentConfig.PowerCount(radiotype, ThisAP.slot(radiotype).Power) += 1
                                End If
                            End If
                        Case "Current Channel"
                            p = InStr(text_line, ":")
                            p1 = Val(Mid(text_line, p + 1))
                            ThisAP.slot(radiotype).Channel = p1
                            If ThisAP.slot(radiotype).RadioUp = True Then
                                ' For example, channel 20 only logs message 20020, while channel
                                ' 36 increments ChannelA(36). A value of 0 or 1 is counted at that
                                ' index.
                                If p1 > 1 And p1 < 29 Then
                                    ThisAP.messagesEnh.Add(New MessageItem(20020, "AP: Channel number not found for 11a on Radio Parsing. Possible corrupted or incomplete config"))
                                Else
                                    CurrentConfig.ChannelA(ThisAP.slot(radiotype).Channel) += 1
                                End If
                            End If
                        Case "Channel Width"
                            p = InStr(text_line, ":")
                            If p > 0 Then
                                ' For example, a value of "80" is stored as "80MHz".
                                ThisAP.slot(radiotype).ChannelWidth = Trim(Mid(text_line, p + 1)) & "MHz"
                            End If
                        Case "AP Mode"
                            ' The mode is read from fixed columns 51 to 100, not from after the
                            ' colon.
                            ThisAP.mode = Trim(Mid(text_line, 51, 50))
                            ' The counted flag keeps each AP to one mode tally, even when AP Mode
                            ' appears again. An unmatched prefix adds to no tally but still sets
                            ' the flag. "H-" and "Fl" both count as HReap.
                            If Not ThisAP.counted Then
                                Select Case Left(ThisAP.mode, 2)
                                    Case "H-", "Fl"
                                        CurrentConfig.HReapcount += 1
                                    Case "Re"
                                        CurrentConfig.Reapcount += 1
                                    Case "Lo"
                                        CurrentConfig.LocalCount += 1
                                    Case "Mo"
                                        CurrentConfig.MonitorCount += 1
                                    Case "Br"
                                        CurrentConfig.BridgeCount += 1
                                    Case "Sn"
                                        CurrentConfig.SnifferCount += 1
                                    Case "Ro"
                                        CurrentConfig.RogueDetectCount += 1
                                End Select
                                ThisAP.counted = True
                            End If
                        Case "Tx Power Configuration"
                            ' Each occurrence of this line adds one to the auto or manual total,
                            ' so a repeated line for the same AP is counted twice.
                            If InStr(text_line, "Automatic") > 0 Then
                                ThisAP.slot(radiotype).AutoRFPower = True
                                CurrentConfig.AutoRFPowerCount5 += 1
                            Else
                                ThisAP.slot(radiotype).AutoRFPower = False
                                CurrentConfig.ManualPowerCount5 += 1
                            End If
                        Case "Administrative State"
                            ' Any value that does not contain "Enabled" is stored as "Disabled".
                            If InStr(text_line, "Enabled") > 0 Then
                                ThisAP.slot(radiotype).AdminState = "Enabled"
                            Else
                                ThisAP.slot(radiotype).AdminState = "Disabled"
                            End If
                        Case "Operation State"
                            p = InStr(text_line, ":")
                            If p > 0 Then
                                ThisAP.slot(radiotype).OpState = Trim(Mid(text_line, p + 1))
                            End If
                        Case "Phy OFDM Parameters"
                            ' Is80211ac is reset at each AP Name line, so each AP needs its own
                            ' heading before its "Configuration" line counts as a channel setting.
                            Is80211ac = True
                        Case "Configuration"
                            If Is80211ac Then
                                If InStr(text_line, "Automatic") > 0 Then
                                    ThisAP.slot(radiotype).AutoRFChannel = True
                                    CurrentConfig.AutoRFChannelCount5 += 1
                                Else
                                    ThisAP.slot(radiotype).AutoRFChannel = False
                                    CurrentConfig.ManualChannelCount5 += 1
                                End If
                            End If ' Is80211ac
                    End Select
                End If
            Loop Until EndofFile
        Catch ex As Exception
            ' Frame 0 names this method in both the error dialog and message 10011, and parsing of
            ' this section ends here.
            Dim trace As New StackTrace

            ErrorBox.notify("Parsing Error", "Error on " & trace.GetFrame(0).GetMethod.Name, "Please send config file to parser-support@mail.example." & vbNewLine & vbNewLine & _
             "Exception message:" & vbNewLine & ex.Message, "Line causing the problem: " & vbCrLf & text_line & vbCrLf & "---" & vbCrLf & ex.ToString)
            MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).messagesEnh.Add(New MessageItem(10011, "Exception catch parsing file " & trace.GetFrame(0).GetMethod.Name))
        End Try

    End Sub

    ' Convert Long to IP String
    Function Long2IP(ByVal IP As Long) As String
        ' Treats IP as a 32-bit value with the most significant byte first.
        Dim x As Long, Dig As Long
        Dim I As Integer
        x = IP
        For I = 1 To 4
            Dig = Int(x / (256 ^ (4 - I)))
            x = x - Dig * 256 ^ (4 - I)
            ' A first octet above 255 means the input was at least 2^32, which raises an error
            ' instead of returning.
            If Dig > 255 Then Err.Raise(-2147221503)
            If I = 1 Then
                Long2IP = Dig
            Else
                Long2IP = Long2IP & "." & Dig
            End If
        Next
    End Function
    ' Convert Seconds to DateTime serial.
    Public Function SecondsToDateTimeSerial(ByVal Sec As Long) As String
        Dim Days As Long, Hours As Long, Minutes As Long, Seconds As Long
        Dim tempTime As Long
        tempTime = Sec
        ' For example, 90061 seconds splits into 1 day, 1 hour, 1 minute and 1 second.
        Days = tempTime \ 86400
        tempTime = tempTime - Days * 86400
        Hours = tempTime \ 3600
        tempTime = tempTime - Hours * 3600
        Minutes = tempTime \ 60
        Seconds = tempTime - Minutes * 60
        ' The day prefix appears only from 86400 seconds up, and "0#" pads each part to two
        ' digits, so 90061 gives "1 day(s), 01:01:01". IIf evaluates both branches before choosing
        ' one.
        SecondsToDateTimeSerial = IIf(Sec >= 86400, Days & " day(s), ", "") & _
                                  IIf(Sec >= 0, Format(Hours, "0#") & ":", "") & _
                                  Format(Minutes, "0#") & ":" & Format(Seconds, "0#")
    End Function
End Module
