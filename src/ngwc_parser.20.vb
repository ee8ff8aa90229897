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
    ''' reference. The mode is kept as text; the others go through Val, so "600 seconds" gives 600
    ''' and "-70 dBm" gives -70.
    ''' </summary>
    Private Sub GetNGtxpower(ByRef Mode As String, ByRef Interval As Integer, ByRef Threshold As Integer, ByRef MinPower As Integer, ByRef MaxPower As Integer)
        Try
            Dim Ind As Integer

            Do
                parser.Readline()

                If InStr(parser.text_line, "*** show ") > 0 Or InStr(parser.text_line, "------------------ s") > 0 Then
                    Exit Sub
                End If

                ' Matched on the first 30 characters, padding included: the mode and the leader
                ' line share their first 29.
                Select Case Left(parser.text_line, 30)
                    Case "  Transmit Power Assignment Mo"
                        Ind = InStr(parser.text_line, "  :")
                        If Ind > 0 Then
                            Mode = Mid(parser.text_line, Ind + 4)
                        Else
                            MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).messagesenh.Add(New MessageItem(10013, "Line parsing error,  value not found (check config file). Text causing the problem: " & parser.text_line))
                        End If
                    Case "  Transmit Power Update Interv"
                        Ind = InStr(parser.text_line, "  :")
                        If Ind > 0 Then
                            Interval = Val(Mid(parser.text_line, Ind + 4))
                        Else
                            MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).messagesenh.Add(New MessageItem(10013, "Line parsing error,  value not found (check config file). Text causing the problem: " & parser.text_line))
                        End If
                    Case "  Transmit Power Threshold    "
                        Ind = InStr(parser.text_line, "  :")
                        If Ind > 0 Then
                            Threshold = Val(Mid(parser.text_line, Ind + 4))
                        Else
                            MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).messagesenh.Add(New MessageItem(10013, "Line parsing error,  value not found (check config file). Text causing the problem: " & parser.text_line))
                        End If
                    Case "  Min Transmit Power          "
                        Ind = InStr(parser.text_line, "  :")
                        If Ind > 0 Then
                            MinPower = Val(Mid(parser.text_line, Ind + 4))
                        Else
                            MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).messagesenh.Add(New MessageItem(10013, "Line parsing error,  value not found (check config file). Text causing the problem: " & parser.text_line))
                        End If
                    Case "  Max Transmit Power          "
                        Ind = InStr(parser.text_line, "  :")
                        If Ind > 0 Then
                            MaxPower = Val(Mid(parser.text_line, Ind + 4))
                        Else
                            MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).messagesenh.Add(New MessageItem(10013, "Line parsing error,  value not found (check config file). Text causing the problem: " & parser.text_line))
                        End If
                End Select
            Loop Until parser.EndofFile
            MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).messagesenh.Add(New MessageItem(10006, "Error: Section delimiter not found. Reached end of file in Show txpower"))
        Catch ex As Exception
            Dim currentMethodName As String = New StackTrace().GetFrame(0).GetMethod.Name
            ErrorBox.notify("Parsing Error", "Error on " & currentMethodName, "Please send config file to parser-support@mailhost.example." & vbNewLine & vbNewLine & "Exception message:" & vbNewLine & ex.Message, "Line causing the problem: " & vbNewLine & parser.text_line & vbNewLine & "---" & vbNewLine & ex.ToString)
            ' Noted on the controller being read; the classic controllers list may be empty.
            MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).messagesenh.Add(New MessageItem(10011, "Exception catch parsing file " & currentMethodName))
        End Try
    End Sub

    ''' <summary>
    ''' The 5 GHz counterpart of GetNG24Coverage: the 802.11a coverage hole detection thresholds.
    ''' </summary>
    Private Sub GetNG5Coverage()
        Try
            Dim Ind As Integer

            Do
                parser.Readline()

                If InStr(parser.text_line, "*** show ") > 0 Or InStr(parser.text_line, "------------------ s") > 0 Then
                    Exit Sub
                End If

                Select Case Left(parser.text_line, 33)
                    Case "  802.11a Coverage Hole Detection"
                        Ind = InStr(parser.text_line, "  :")
                        If Ind > 0 Then
                            MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).CHDEnable5 = Mid(parser.text_line, Ind + 4)
                        Else
                            MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).messagesenh.Add(New MessageItem(10013, "Line parsing error,  value not found (check config file). Text causing the problem: " & parser.text_line))
                        End If
                    Case "  802.11a Coverage Voice Packet C"
                        Ind = InStr(parser.text_line, "  :")
                        If Ind > 0 Then
                            MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).CHDVoicePacketCount5 = Val(Mid(parser.text_line, Ind + 4))
                        Else
                            MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).messagesenh.Add(New MessageItem(10013, "Line parsing error,  value not found (check config file). Text causing the problem: " & parser.text_line))
                        End If
                    Case "  802.11a Coverage Voice Packet P"
                        Ind = InStr(parser.text_line, "  :")
                        If Ind > 0 Then
                            MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).CHDVoicePacketPercentage5 = Val(Mid(parser.text_line, Ind + 4))
                        Else
                            MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).messagesenh.Add(New MessageItem(10013, "Line parsing error,  value not found (check config file). Text causing the problem: " & parser.text_line))
                        End If
                    Case "  802.11a Coverage Voice RSSI Thr"
                        Ind = InStr(parser.text_line, "  :")
                        If Ind > 0 Then
                            MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).CHDVoicePacketRSSI5 = Val(Mid(parser.text_line, Ind + 4))
                        Else
                            MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).messagesenh.Add(New MessageItem(10013, "Line parsing error,  value not found (check config file). Text causing the problem: " & parser.text_line))
                        End If
                    Case "  802.11a Coverage Data Packet Co"
                        Ind = InStr(parser.text_line, "  :")
                        If Ind > 0 Then
                            MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).CHDDataPacketCount5 = Val(Mid(parser.text_line, Ind + 4))
                        Else
                            MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).messagesenh.Add(New MessageItem(10013, "Line parsing error,  value not found (check config file). Text causing the problem: " & parser.text_line))
                        End If
                    Case "  802.11a Coverage Data Packet Pe"
                        Ind = InStr(parser.text_line, "  :")
                        If Ind > 0 Then
                            MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).CHDDataPacketPercentage5 = Val(Mid(parser.text_line, Ind + 4))
                        Else
                            MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).messagesenh.Add(New MessageItem(10013, "Line parsing error,  value not found (check config file). Text causing the problem: " & parser.text_line))
                        End If
                    Case "  802.11a Coverage Data RSSI Thre"
                        Ind = InStr(parser.text_line, "  :")
                        If Ind > 0 Then
                            MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).CHDDataPacketRSSI5 = Val(Mid(parser.text_line, Ind + 4))
                        Else
                            MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).messagesenh.Add(New MessageItem(10013, "Line parsing error,  value not found (check config file). Text causing the problem: " & parser.text_line))
                        End If
                    Case "  802.11a Global client minimum e"
                        Ind = InStr(parser.text_line, "  :")
                        If Ind > 0 Then
                            MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).CHDClients5 = Val(Mid(parser.text_line, Ind + 4))
                        Else
                            MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).messagesenh.Add(New MessageItem(10013, "Line parsing error,  value not found (check config file). Text causing the problem: " & parser.text_line))
                        End If
                        MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).Section5Coverage = True
                End Select
            Loop Until parser.EndofFile
            MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).messagesenh.Add(New MessageItem(10006, "Error: Section delimiter not found. Reached end of file in Show 5 Coverage"))
        Catch ex As Exception
            Dim currentMethodName As String = New StackTrace().GetFrame(0).GetMethod.Name
            ErrorBox.notify("Parsing Error", "Error on " & currentMethodName, "Please send config file to parser-support@mailhost.example." & vbNewLine & vbNewLine & "Exception message:" & vbNewLine & ex.Message, "Line causing the problem: " & vbNewLine & parser.text_line & vbNewLine & "---" & vbNewLine & ex.ToString)
            ' Noted on the controller being read; the classic controllers list may be empty.
            MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).messagesenh.Add(New MessageItem(10011, "Exception catch parsing file " & currentMethodName))
        End Try
    End Sub

    ''' <summary>
    ''' The 5 GHz counterpart of GetNG24Group: mode, update interval, the leader and the member
    ''' lines after it, into RFGroup11a.
    ''' </summary>
    Private Sub GetNG5Group()
        Try
            Dim Ind As Integer
            Dim Ind2 As Integer

            Do
                parser.Readline()

                If InStr(parser.text_line, "*** show ") > 0 Or InStr(parser.text_line, "------------------ s") > 0 Then
                    Exit Sub
                End If

                Select Case Left(parser.text_line, 17)
                    Case "  802.11a Group M"
                        Ind = InStr(parser.text_line, "  :")
                        If Ind > 0 Then
                            MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).RFGroupMode5 = Mid(parser.text_line, Ind + 4)
                        Else
                            MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).messagesenh.Add(New MessageItem(10013, "Line parsing error,  value not found (check config file). Text causing the problem: " & parser.text_line))
                        End If
                    Case "  802.11a Group U"
                        Ind = InStr(parser.text_line, "  :")
                        If Ind > 0 Then
                            MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).RFGroupUpdateInterval5 = Val(Mid(parser.text_line, Ind + 4))
                        Else
                            MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).messagesenh.Add(New MessageItem(10013, "Line parsing error,  value not found (check config file). Text causing the problem: " & parser.text_line))
                        End If
                    Case "  802.11a Group L"
                        Ind = InStr(parser.text_line, "  :")
                        Ind2 = InStr(parser.text_line, "(")
                        If Ind > 0 And Ind2 > 0 Then
                            Dim new_group As New RFGroupMember
                            new_group.name = Mid(parser.text_line, Ind + 4, Ind2 - Ind - 4)
                            Ind = InStr(parser.text_line, ")")
                            new_group.ip = Mid(parser.text_line, Ind2 + 1, Ind - Ind2 - 1)
                            new_group.role = "Leader"
                            new_group.band = "11a"
                            MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).RFGroup11a.Add(new_group)
                            MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).Section5Group = True
                        Else
                            MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).messagesenh.Add(New MessageItem(10013, "Line parsing error,  value not found (check config file). Text causing the problem: " & parser.text_line))
                        End If
                    Case Else
                        ' Member lines have a "(" but no "  :".
                        Ind = InStr(parser.text_line, "  :")
                        Ind2 = InStr(parser.text_line, "(")
                        If Ind2 > 0 And Ind = 0 Then
                            Dim new_group As New RFGroupMember
                            new_group.name = Trim(Mid(parser.text_line, 1, Ind2 - Ind - 4))
                            Ind = InStr(parser.text_line, ")")
                            new_group.ip = Mid(parser.text_line, Ind2 + 1, Ind - Ind2 - 1)
                            new_group.role = "Member"
                            new_group.band = "11a"
                            MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).RFGroup11a.Add(new_group)
                        End If
                End Select
            Loop Until parser.EndofFile
            MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).messagesenh.Add(New MessageItem(10006, "Error: Section delimiter not found. Reached end of file in Show 5Group"))
        Catch ex As Exception
            Dim currentMethodName As String = New StackTrace().GetFrame(0).GetMethod.Name
            ErrorBox.notify("Parsing Error", "Error on " & currentMethodName, "Please send config file to parser-support@mailhost.example." & vbNewLine & vbNewLine & "Exception message:" & vbNewLine & ex.Message, "Line causing the problem: " & vbNewLine & parser.text_line & vbNewLine & "---" & vbNewLine & ex.ToString)
            ' Noted on the controller being read; the classic controllers list may be empty.
            MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).messagesenh.Add(New MessageItem(10011, "Exception catch parsing file " & currentMethodName))
        End Try
    End Sub

    ''' <summary>
    ''' The 5 GHz counterpart of GetNG24Monitor: monitor mode, channels, neighbor discovery and
    ''' the coverage, load, noise and signal intervals.
    ''' </summary>
    Private Sub GetNG5Monitor()
        Try
            Dim Ind As Integer

            Do
                parser.Readline()

                If InStr(parser.text_line, "*** show ") > 0 Or InStr(parser.text_line, "------------------ s") > 0 Then
                    Exit Sub
                End If

                ' The channel line has three leading spaces, the mode line two.
                Select Case Left(parser.text_line, 15)
                    Case "  802.11a Monit"
                        Ind = InStr(parser.text_line, "  :")
                        If Ind > 0 Then
                            MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).MonitorMode5 = Mid(parser.text_line, Ind + 4)
                        Else
                            MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).messagesenh.Add(New MessageItem(10013, "Line parsing error,  value not found (check config file). Text causing the problem: " & parser.text_line))
                        End If
                    Case "   802.11a Moni"
                        Ind = InStr(parser.text_line, "  :")
                        If Ind > 0 Then
                            MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).MonitorChannels5 = Mid(parser.text_line, Ind + 4)
                        Else
                            MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).messagesenh.Add(New MessageItem(10013, "Line parsing error,  value not found (check config file). Text causing the problem: " & parser.text_line))
                        End If
                    Case "  802.11a RRM N"
                        Ind = InStr(parser.text_line, "  :")
                        If Ind > 0 Then
                            MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).RRMDiscovery5 = Mid(parser.text_line, Ind + 4)
                        Else
                            MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).messagesenh.Add(New MessageItem(10013, "Line parsing error,  value not found (check config file). Text causing the problem: " & parser.text_line))
                        End If
                    Case "  802.11a AP Co"
                        Ind = InStr(parser.text_line, "  :")
                        If Ind > 0 Then
                            MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).IntervalCoverage11a = Val(Mid(parser.text_line, Ind + 4))
                        Else
                            MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).messagesenh.Add(New MessageItem(10013, "Line parsing error,  value not found (check config file). Text causing the problem: " & parser.text_line))
                        End If
                    Case "  802.11a AP Lo"
                        Ind = InStr(parser.text_line, "  :")
                        If Ind > 0 Then
                            MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).IntervalLoad11a = Val(Mid(parser.text_line, Ind + 4))
                        Else
                            MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).messagesenh.Add(New MessageItem(10013, "Line parsing error,  value not found (check config file). Text causing the problem: " & parser.text_line))
                        End If
                    Case "  802.11a AP No"
                        Ind = InStr(parser.text_line, "  :")
                        If Ind > 0 Then
                            MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).IntervalNoise11a = Val(Mid(parser.text_line, Ind + 4))
                        Else
                            MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).messagesenh.Add(New MessageItem(10013, "Line parsing error,  value not found (check config file). Text causing the problem: " & parser.text_line))
                        End If
                    Case "  802.11a AP Si"
                        Ind = InStr(parser.text_line, "  :")
                        If Ind > 0 Then
                            MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).IntervalSignal11a = Val(Mid(parser.text_line, Ind + 4))
                        Else
                            MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).messagesenh.Add(New MessageItem(10013, "Line parsing error,  value not found (check config file). Text causing the problem: " & parser.text_line))
                        End If
                End Select
            Loop Until parser.EndofFile
            MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).messagesenh.Add(New MessageItem(10006, "Error: Section delimiter not found. Reached end of file in Show 5 Monitor"))
        Catch ex As Exception
            Dim currentMethodName As String = New StackTrace().GetFrame(0).GetMethod.Name
            ErrorBox.notify("Parsing Error", "Error on " & currentMethodName, "Please send config file to parser-support@mailhost.example." & vbNewLine & vbNewLine & "Exception message:" & vbNewLine & ex.Message, "Line causing the problem: " & vbNewLine & parser.text_line & vbNewLine & "---" & vbNewLine & ex.ToString)
            ' Noted on the controller being read; the classic controllers list may be empty.
            MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).messagesenh.Add(New MessageItem(10011, "Exception catch parsing file " & currentMethodName))
        End Try
    End Sub

    ''' <summary>
    ''' Reads the global AP configuration: the login user name and the syslog host the
    ''' controller gives its APs, as "Global AP User Name: admin".
    ''' </summary>
    Private Sub GetNGAPGlobal()
        Dim cPos As Integer
        Try
            Do
                Readline()
                If InStr(text_line, "*** show ") > 0 Or InStr(text_line, "------------------ s") > 0 Then Exit Sub
                cPos = InStr(text_line, ":")
                Select Case Left(text_line, 11)
                    Case "Global AP U"
                        If cPos > 0 Then
                            MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).GlobalAPUsername = Trim(Mid(text_line, cPos + 2))
                        Else
                            MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).messagesenh.Add(New MessageItem(10013, "Line parsing error,  value not found (check config file). Text causing the problem: " & parser.text_line))
                        End If
                    Case "Global AP S"
                        If cPos > 0 Then
                            MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).GlobalAPSyslog = Trim(Mid(text_line, cPos + 2))
                        Else
                            MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).messagesenh.Add(New MessageItem(10013, "Line parsing error,  value not found (check config file). Text causing the problem: " & parser.text_line))
                        End If
                End Select
            Loop Until EndofFile = True
            MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).messagesenh.Add(New MessageItem(10006, "Error: Section delimiter not found. Reached end of file in AP config global"))
        Catch ex As Exception
            Dim currentMethodName As String = New StackTrace().GetFrame(0).GetMethod.Name
            ErrorBox.notify("Parsing Error", "Error on " & currentMethodName, "Please send config file to parser-support@mailhost.example." & vbNewLine & vbNewLine & "Exception message:" & vbNewLine & ex.Message, "Line causing the problem: " & vbNewLine & parser.text_line & vbNewLine & "---" & vbNewLine & ex.ToString)
            ' Noted on the controller being read; the classic controllers list may be empty.
            MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).messagesenh.Add(New MessageItem(10011, "Exception catch parsing file " & currentMethodName))
        End Try
    End Sub

    ''' <summary>
    ''' True for the AP named in the first field of the summary row being read (text_line), as
    ''' GetNGSlotSummary splits it.
    ''' </summary>
    Private Function apbyname(ByVal thisap As ap) As Boolean
        Return thisap.name = text_line.Split(" ".ToCharArray(), StringSplitOptions.RemoveEmptyEntries)(0)
    End Function

End Module
