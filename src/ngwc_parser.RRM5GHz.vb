Partial Module ngwc_parser

    Private Sub GetNG24txpower()
        With MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController)
            GetNGtxpower(.PowerAssignamentMode80211b, .PowerAssignamentInterval80211b, .PowerThreshold80211b, .minTXPower80211b, .maxTXPower80211b)
        End With
    End Sub

    Private Sub GetNG5txpower()
        With MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController)
            GetNGtxpower(.PowerAssignamentMode80211a, .PowerAssignamentInterval80211a, .PowerThreshold80211a, .minTXPower80211a, .maxTXPower80211a)
        End With
    End Sub

    ''' <summary>
    ''' Reads one band's transmit power control section into the controller fields passed by
    ''' reference: the mode as text, the others as numbers, so "600 seconds" gives 600 and "-70 dBm"
    ''' gives -70.
    ''' </summary>
    Private Sub GetNGtxpower(ByRef Mode As String, ByRef Interval As Integer, ByRef Threshold As Integer, ByRef MinPower As Integer, ByRef MaxPower As Integer)
        Try
            Do
                parser.Readline()
                If InStr(parser.text_line, "*** show ") > 0 Or InStr(parser.text_line, "------------------ s") > 0 Then Exit Sub

                ' Matched on the first 30 characters, padding included: the mode line and the
                ' leader line share their first 29.
                Select Case Left(parser.text_line, 30)
                    Case "  Transmit Power Assignment Mo"
                        NGLineValue(Mode)
                    Case "  Transmit Power Update Interv"
                        NGLineValue(Interval)
                    Case "  Transmit Power Threshold    "
                        NGLineValue(Threshold)
                    Case "  Min Transmit Power          "
                        NGLineValue(MinPower)
                    Case "  Max Transmit Power          "
                        NGLineValue(MaxPower)
                End Select
            Loop Until parser.EndofFile
            MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).messagesenh.Add(New MessageItem(10006, "Error: Section delimiter not found. Reached end of file in Show txpower"))
        Catch ex As Exception
            NGReaderFailed(ex)
        End Try
    End Sub

    ''' <summary>
    ''' The 5 GHz counterpart of GetNG24Coverage: the 802.11a coverage hole detection thresholds.
    ''' </summary>
    Private Sub GetNG5Coverage()
        Try
            With MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController)
                Do
                    parser.Readline()
                    If InStr(parser.text_line, "*** show ") > 0 Or InStr(parser.text_line, "------------------ s") > 0 Then Exit Sub

                    Select Case Left(parser.text_line, 33)
                        Case "  802.11a Coverage Hole Detection"
                            NGLineValue(.CHDEnable5)
                        Case "  802.11a Coverage Voice Packet C"
                            NGLineValue(.CHDVoicePacketCount5)
                        Case "  802.11a Coverage Voice Packet P"
                            NGLineValue(.CHDVoicePacketPercentage5)
                        Case "  802.11a Coverage Voice RSSI Thr"
                            NGLineValue(.CHDVoicePacketRSSI5)
                        Case "  802.11a Coverage Data Packet Co"
                            NGLineValue(.CHDDataPacketCount5)
                        Case "  802.11a Coverage Data Packet Pe"
                            NGLineValue(.CHDDataPacketPercentage5)
                        Case "  802.11a Coverage Data RSSI Thre"
                            NGLineValue(.CHDDataPacketRSSI5)
                        Case "  802.11a Global client minimum e"
                            NGLineValue(.CHDClients5)
                            ' Set whenever this line is seen, even when its value is missing.
                            .Section5Coverage = True
                    End Select
                Loop Until parser.EndofFile
                .messagesenh.Add(New MessageItem(10006, "Error: Section delimiter not found. Reached end of file in Show 5 Coverage"))
            End With
        Catch ex As Exception
            NGReaderFailed(ex)
        End Try
    End Sub

    ''' <summary>
    ''' The 5 GHz counterpart of GetNG24Group: mode and update interval, then the leader and the
    ''' member lines listed after it, into RFGroup11a.
    ''' </summary>
    Private Sub GetNG5Group()
        Try
            Dim Ind As Integer
            Dim Ind2 As Integer

            With MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController)
                Do
                    parser.Readline()
                    If InStr(parser.text_line, "*** show ") > 0 Or InStr(parser.text_line, "------------------ s") > 0 Then Exit Sub

                    Ind = InStr(parser.text_line, "  :")
                    Ind2 = InStr(parser.text_line, "(")
                    Select Case Left(parser.text_line, 17)
                        Case "  802.11a Group M"
                            NGLineValue(.RFGroupMode5)
                        Case "  802.11a Group U"
                            NGLineValue(.RFGroupUpdateInterval5)
                        Case "  802.11a Group L"
                            If Ind > 0 And Ind2 > 0 Then
                                ' The name runs from the value up to the character before "(",
                                ' the address between the parentheses.
                                Dim new_group As New RFGroupMember
                                new_group.name = Mid(parser.text_line, Ind + 4, Ind2 - Ind - 4)
                                new_group.ip = Mid(parser.text_line, Ind2 + 1, InStr(parser.text_line, ")") - Ind2 - 1)
                                new_group.role = "Leader"
                                new_group.band = "11a"
                                .RFGroup11a.Add(new_group)
                                .Section5Group = True
                            Else
                                .messagesenh.Add(New MessageItem(10013, "Line parsing error,  value not found (check config file). Text causing the problem: " & parser.text_line))
                            End If
                        Case Else
                            ' Member lines have a "(" but no "  :"; as in GetNG24Group the name
                            ' is what stands up to three characters before the "(".
                            If Ind2 > 0 And Ind = 0 Then
                                Dim new_group As New RFGroupMember
                                new_group.name = Trim(Mid(parser.text_line, 1, Ind2 - 4))
                                new_group.ip = Mid(parser.text_line, Ind2 + 1, InStr(parser.text_line, ")") - Ind2 - 1)
                                new_group.role = "Member"
                                new_group.band = "11a"
                                .RFGroup11a.Add(new_group)
                            End If
                    End Select
                Loop Until parser.EndofFile
                .messagesenh.Add(New MessageItem(10006, "Error: Section delimiter not found. Reached end of file in Show 5Group"))
            End With
        Catch ex As Exception
            NGReaderFailed(ex)
        End Try
    End Sub

    ''' <summary>
    ''' The 5 GHz counterpart of GetNG24Monitor: monitor mode, channels, neighbor discovery and the
    ''' coverage, load, noise and signal intervals.
    ''' </summary>
    Private Sub GetNG5Monitor()
        Try
            With MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController)
                Do
                    parser.Readline()
                    If InStr(parser.text_line, "*** show ") > 0 Or InStr(parser.text_line, "------------------ s") > 0 Then Exit Sub

                    ' The channels line has three leading spaces, the mode line two.
                    Select Case Left(parser.text_line, 15)
                        Case "  802.11a Monit"
                            NGLineValue(.MonitorMode5)
                        Case "   802.11a Moni"
                            NGLineValue(.MonitorChannels5)
                        Case "  802.11a RRM N"
                            NGLineValue(.RRMDiscovery5)
                        Case "  802.11a AP Co"
                            NGLineValue(.IntervalCoverage11a)
                        Case "  802.11a AP Lo"
                            NGLineValue(.IntervalLoad11a)
                        Case "  802.11a AP No"
                            NGLineValue(.IntervalNoise11a)
                        Case "  802.11a AP Si"
                            NGLineValue(.IntervalSignal11a)
                    End Select
                Loop Until parser.EndofFile
                .messagesenh.Add(New MessageItem(10006, "Error: Section delimiter not found. Reached end of file in Show 5 Monitor"))
            End With
        Catch ex As Exception
            NGReaderFailed(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Reads the global AP configuration: the login user name and the syslog host that the
    ''' controller gives its APs, as "Global AP User Name: admin".
    ''' </summary>
    Private Sub GetNGAPGlobal()
        Dim cPos As Integer
        Try
            With MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController)
                Do
                    Readline()
                    If InStr(text_line, "*** show ") > 0 Or InStr(text_line, "------------------ s") > 0 Then Exit Sub

                    ' The value starts two characters after the colon, as in GetNGAPSummary.
                    cPos = InStr(text_line, ":")
                    Select Case Left(text_line, 11)
                        Case "Global AP U"
                            If cPos > 0 Then
                                .GlobalAPUsername = Trim(Mid(text_line, cPos + 2))
                            Else
                                .messagesenh.Add(New MessageItem(10013, "Line parsing error,  value not found (check config file). Text causing the problem: " & text_line))
                            End If
                        Case "Global AP S"
                            If cPos > 0 Then
                                .GlobalAPSyslog = Trim(Mid(text_line, cPos + 2))
                            Else
                                .messagesenh.Add(New MessageItem(10013, "Line parsing error,  value not found (check config file). Text causing the problem: " & text_line))
                            End If
                    End Select
                Loop Until EndofFile = True
                .messagesenh.Add(New MessageItem(10006, "Error: Section delimiter not found. Reached end of file in AP config global"))
            End With
        Catch ex As Exception
            NGReaderFailed(ex)
        End Try
    End Sub

    ''' <summary>
    ''' True for the AP named in the first field of the summary row being read, the field
    ''' GetNGSlotSummary takes the row's values after.
    ''' </summary>
    Private Function apbyname(ByVal thisap As ap) As Boolean
        Return thisap.name = text_line.Split(" ".ToCharArray(), StringSplitOptions.RemoveEmptyEntries)(0)
    End Function

    ''' <summary>
    ''' Sets target to the text after "  :" on the current line. A line without "  :" is noted
    ''' as message 10013 on the controller being read and leaves target as it was.
    ''' </summary>
    Private Sub NGLineValue(ByRef target As String)
        Dim Ind As Integer = InStr(parser.text_line, "  :")
        If Ind > 0 Then
            target = Mid(parser.text_line, Ind + 4)
        Else
            MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).messagesenh.Add(New MessageItem(10013, "Line parsing error,  value not found (check config file). Text causing the problem: " & parser.text_line))
        End If
    End Sub

    ''' <summary>
    ''' The number at the start of the value: Val reads "180 seconds" as 180 and "-80 dBm" as -80.
    ''' </summary>
    Private Sub NGLineValue(ByRef target As Integer)
        Dim value As String = Nothing
        NGLineValue(value)
        If value IsNot Nothing Then target = Val(value)
    End Sub

    ''' <summary>
    ''' Shows the failure of the section reader that calls it (frame 1) and notes it on the
    ''' controller being read: the classic controllers list may be empty.
    ''' </summary>
    Private Sub NGReaderFailed(ByVal ex As Exception)
        Dim currentMethodName As String = New StackTrace().GetFrame(1).GetMethod.Name
        ErrorBox.notify("Parsing Error", "Error on " & currentMethodName, "Please send config file to parser-support@mailhost.example." & vbNewLine & vbNewLine & "Exception message:" & vbNewLine & ex.Message, "Line causing the problem: " & vbNewLine & parser.text_line & vbNewLine & "---" & vbNewLine & ex.ToString)
        MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).messagesenh.Add(New MessageItem(10011, "Exception catch parsing file " & currentMethodName))
    End Sub

End Module
