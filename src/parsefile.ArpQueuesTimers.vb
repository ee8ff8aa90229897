' Reads four consecutive sections of a controller's text dump into the last controller of
' MDIMain.CurrentConfigSet: ARP counts, an IPC queue table, timer counts, and a section whose
' lines are only skipped. Each function starts with text_line already holding the current line and
' loops through Readline until EndofFile or the heading of the next section. That heading stays in
' text_line and is copied into CurrentSection without a further read, so the caller can route it.
' The section ends are chained: "Queue", then " System Timer Summary.", then "PMK", then
' "Displays". Every function returns 0 on a section end or end of file, 2 on the interface banner,
' and -1 after an exception.
Partial Module parsefile

    Public Function GetArpStats() As Object
        ' The position is taken once at entry, so every value is written to the controller that
        ' was last in the collection when the section began.
        Dim index = MDIMain.CurrentConfigSet.controllers.Count
        Try
            Do
                ' Periods count as separators, so dotted leaders vanish: "Max number of
                ' entries.... 512" gives Max, number, of, entries, 512, which puts the value at
                ' tokens(4).
                Dim tokens = text_line.Split(New String() {" ", vbTab, "."}, System.StringSplitOptions.RemoveEmptyEntries)
                If tokens.Length >= 4 Then
                    Select Case tokens(0)
                        Case "Max"
                            Select Case tokens(1)
                                Case "number"
                                    ' Val returns 0 for a non-numeric token. A decimal such as
                                    ' "1.5" has already been split at the period, so only its
                                    ' whole part is stored.
                                    MDIMain.CurrentConfigSet.controllers(index).ARPMaxEntriesSwitchdriver = Val(tokens(4))
                                Case "kernel"
                                    MDIMain.CurrentConfigSet.controllers(index).ARPMaxEntriesKernel = Val(tokens(5))
                            End Select
                        Case "ARP"
                            Select Case tokens(1)
                                Case "switchdriver"
                                    MDIMain.CurrentConfigSet.controllers(index).ARPSwitchdriver = Val(tokens(3))
                                Case "kernel"
                                    MDIMain.CurrentConfigSet.controllers(index).ARPKernel = Val(tokens(3))
                            End Select
                        Case "Queue"
                            ' The heading line is not consumed: it is returned in CurrentSection
                            ' and text_line so that the queue parser sees it first.
                            CurrentSection = text_line
                            Return 0
                    End Select
                ElseIf tokens.Length = 3 AndAlso tokens(0) = "Queue" Then
                    CurrentSection = text_line
                    Return 0
                End If
                ' Another controller's data has begun before this section ended. The current
                ' controller is flagged incomplete, a fresh controller is appended, and parsing
                ' hands over to the inventory section.
                If Left(text_line, 16) = "System Inventory" Then
                    CurrentSection = "System Inventory"
                    MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10001, "Error: Incomplete config or section delimiter not found in mDNS Section"))
                    MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).Incomplete = True
                    MDIMain.CurrentConfigSet.controllers.Add(New Config_Analyzer.controller)
                    Return 0
                End If
                ' This banner marks show-tech output inside a run-config parse. CurrentSection is
                ' cleared and the distinct code 2 lets the caller tell this case apart.
                If text_line = "---------------Show Interface ---------------" Then
                    CurrentSection = ""
                    MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10010, "Warning: Sh tech detected in file while parsing sh run-config"))
                    Return 2
                End If
                ' The next line is read only at the bottom of the loop, which is why the early
                ' returns above leave the matched line unread.
                Readline()
            Loop Until EndofFile
            Return 0
        Catch ex As Exception
            Dim StackTrace = New System.Diagnostics.StackTrace
            ' Frame 0 of a trace built inside the catch block is this function, so its name is
            ' what appears in the error report.
            Dim CurrentMethod As String = StackTrace.GetFrame(0).GetMethod.Name
            ErrorBox.notify("Parsing Error", "Error On " & CurrentMethod, _
                            "Please send config file To config-support@mail.example." & vbCrLf & vbCrLf & "Exception message:" & vbCrLf & ex.Message, _
                            "Line causing the problem: " & vbCrLf & text_line & vbCrLf & "---" & vbCrLf & ex.ToString)
            ' This guards against an empty collection before the last controller is indexed for
            ' the 10011 message.
            If MDIMain.CurrentConfigSet.controllers.Count > 0 Then
                MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10011, "Exception catch parsing file " & CurrentMethod))
            End If
            Return -1
        End Try
    End Function

    Public Function GetQueueInfo() As Object

        ' The queue rows are appended to the controller that was last at entry, even if the loop
        ' later adds another.
        Dim ControllerIndex = MDIMain.CurrentConfigSet.controllers.Count

        Try
            Do
                ' The table is fixed-width: numeric columns begin at character 36. A line shorter
                ' than that gives an empty string and no tokens, so it falls to the Else branch.
                Dim tokens = Mid(text_line, 36).Split(separators, System.StringSplitOptions.RemoveEmptyEntries)

                Dim queue As IPCQueue

                If tokens.Length >= 6 Then

                    ' Only tokens 0, 2, 3 and 4 are tested, which rejects header and ruler lines.
                    ' Token 1 is neither checked nor stored, and a sixth token must be present
                    ' even though it is never read.
                    If IsNumeric(tokens(0)) And IsNumeric(tokens(2)) And IsNumeric(tokens(3)) And IsNumeric(tokens(4)) Then

                        queue = New IPCQueue
                        ' The name comes from the 30 characters in positions 6 to 35, trimmed, so
                        ' names with spaces survive where token splitting would break them.
                        queue.name = Trim(Mid(text_line, 6, 30))

                        queue.allocated = Val(tokens(0))
                        queue.inUse = Val(tokens(2))
                        queue.maxUsed = Val(tokens(3))
                        queue.Breached = Val(tokens(4))

                        MDIMain.CurrentConfigSet.controllers(ControllerIndex).IPCQueues.add(queue)

                    End If

                Else

                    ' The match must be exact, including the leading space and trailing period. It
                    ' is tested only when the line yields fewer than six tokens.
                    If text_line = " System Timer Summary." Then
                        CurrentSection = text_line
                        Return 0
                    End If

                End If

                If Left(text_line, 16) = "System Inventory" Then
                    CurrentSection = "System Inventory"
                    MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10001, "Error: Incomplete config or section delimiter not found in mDNS Section"))
                    MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).Incomplete = True
                    MDIMain.CurrentConfigSet.controllers.Add(New Config_Analyzer.controller)
                    Return 0
                End If
                If text_line = "---------------Show Interface ---------------" Then
                    CurrentSection = ""
                    MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10010, "Warning: Sh tech detected in file while parsing sh run-config"))
                    Return 2
                End If
                ' Rows are read one at a time until the timer heading, an inventory line, the
                ' banner or end of file.
                Readline()
            Loop Until EndofFile
            Return 0
        Catch ex As Exception
            Dim StackTrace = New System.Diagnostics.StackTrace
            Dim CurrentMethod As String = StackTrace.GetFrame(0).GetMethod.Name
            ErrorBox.notify("Parsing Error", "Error On " & CurrentMethod, _
                            "Please send config file To config-support@mail.example." & vbCrLf & vbCrLf & "Exception message:" & vbCrLf & ex.Message, _
                            "Line causing the problem: " & vbCrLf & text_line & vbCrLf & "---" & vbCrLf & ex.ToString)
            If MDIMain.CurrentConfigSet.controllers.Count > 0 Then
                MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10011, "Exception catch parsing file " & CurrentMethod))
            End If
            Return -1
        End Try

    End Function

    Public Function GetTimers() As Object
        Dim index = MDIMain.CurrentConfigSet.controllers.Count
        Try
            Do
                ' This uses the same space, tab and period split as the ARP parser, so "Peak
                ' Count.... 30" gives Peak, Count, 30 and stores 30 from tokens(2).
                Dim tokens = text_line.Split(New String() {" ", vbTab, "."}, System.StringSplitOptions.RemoveEmptyEntries)
                If tokens.Length >= 2 Then
                    Select Case tokens(0)
                        Case "Total"
                            MDIMain.CurrentConfigSet.controllers(index).TimersTotal = Val(tokens(2))
                        Case "Allocated"
                            ' "Allocated" keeps its value in the second token, unlike the other
                            ' labels, which read the third.
                            MDIMain.CurrentConfigSet.controllers(index).TimersAllocated = Val(tokens(1))
                        Case "Peak"
                            MDIMain.CurrentConfigSet.controllers(index).TimersPeak = Val(tokens(2))
                        Case "Alloc"
                            ' Only the two-word label "Alloc Failures" is taken. Other lines that
                            ' start with "Alloc" are ignored.
                            If tokens(1) = "Failures" Then
                                MDIMain.CurrentConfigSet.controllers(index).TimersAllocFailures = Val(tokens(2))
                            End If
                        Case "PMK"
                            ' A line starting with "PMK" ends the timer section and is passed back
                            ' unread as the new CurrentSection.
                            CurrentSection = text_line
                            Return 0
                    End Select
                End If
                If Left(text_line, 16) = "System Inventory" Then
                    CurrentSection = "System Inventory"
                    MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10001, "Error: Incomplete config or section delimiter not found in mDNS Section"))
                    MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).Incomplete = True
                    MDIMain.CurrentConfigSet.controllers.Add(New Config_Analyzer.controller)
                    Return 0
                End If
                If text_line = "---------------Show Interface ---------------" Then
                    CurrentSection = ""
                    MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10010, "Warning: Sh tech detected in file while parsing sh run-config"))
                    Return 2
                End If
                Readline()
            Loop Until EndofFile
            Return 0
        Catch ex As Exception
            Dim StackTrace = New System.Diagnostics.StackTrace
            Dim CurrentMethod As String = StackTrace.GetFrame(0).GetMethod.Name
            ErrorBox.notify("Parsing Error", "Error On " & CurrentMethod, _
                            "Please send config file To config-support@mail.example." & vbCrLf & vbCrLf & "Exception message:" & vbCrLf & ex.Message, _
                            "Line causing the problem: " & vbCrLf & text_line & vbCrLf & "---" & vbCrLf & ex.ToString)
            If MDIMain.CurrentConfigSet.controllers.Count > 0 Then
                MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10011, "Exception catch parsing file " & CurrentMethod))
            End If
            Return -1
        End Try
    End Function

    Public Function GetMesh() As Object
        ' Nothing is written to the controller here. The value is taken only to mirror the other
        ' parsers.
        Dim index = MDIMain.CurrentConfigSet.controllers.Count
        Try
            Do
                ' Lines are split only to inspect their first token. No data is extracted from
                ' this section.
                Dim Tokens() As String = text_line.Split(separators, System.StringSplitOptions.RemoveEmptyEntries)
                If Tokens.Length > 0 Then
                    Select Case Tokens(0)
                        Case "Displays"
                            ' A first token of "Displays" starts the following section, so the
                            ' line is handed back as CurrentSection without reading further.
                            CurrentSection = text_line
                            Return 0
                    End Select
                End If
                If Left(text_line, 16) = "System Inventory" Then
                    CurrentSection = "System Inventory"
                    MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10001, "Error: Incomplete config or section delimiter not found in mDNS Section"))
                    MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).Incomplete = True
                    MDIMain.CurrentConfigSet.controllers.Add(New Config_Analyzer.controller)
                    Return 0
                End If
                If text_line = "---------------Show Interface ---------------" Then
                    CurrentSection = ""
                    MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10010, "Warning: Sh tech detected in file while parsing sh run-config"))
                    Return 2
                End If
                ' Every other line is skipped until a section end, the inventory line, the banner
                ' or end of file.
                Readline()
            Loop Until EndofFile
            Return 0
        Catch ex As Exception
            Dim StackTrace = New System.Diagnostics.StackTrace
            Dim CurrentMethod As String = StackTrace.GetFrame(0).GetMethod.Name
            ErrorBox.notify("Parsing Error", "Error on " & CurrentMethod, _
                            "Please send config file to config-support@mail.example." & vbCrLf & vbCrLf & "Exception message:" & vbCrLf & ex.Message, _
                            "Line causing the problem: " & vbCrLf & text_line & vbCrLf & "---" & vbCrLf & ex.ToString)
            If MDIMain.CurrentConfigSet.controllers.Count > 0 Then
                MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10011, "Exception catch parsing file " & CurrentMethod))
            End If
            ' As in the other parsers, -1 tells the caller that parsing stopped on an exception
            ' after the user was notified.
            Return -1
        End Try
    End Function
End Module
