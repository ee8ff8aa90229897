' Parses the CPU and task section of a controller dump, skips the media section, and reads the
' IPv6 global setting. All three functions read lines through the module's shared text_line,
' Readline, EndofFile and CurrentSection, and write into the controller at index Count of
' MDIMain.CurrentConfigSet.controllers. Each one loops until it meets the header of the next
' section, stores that line in CurrentSection and returns 0 before calling Readline, so the caller
' can dispatch on the header. A "System Inventory" line marks the controller incomplete, appends a
' new controller and returns 0. The Show Interface banner returns 2, end of file returns 0, and an
' exception returns -1.
Partial Module parsefile

    Public Function GetCPUUsage()
        ' True between a "Tasks" line and a "Mem" line, where per-CPU usage rows are expected.
        Dim CalranexWLC As Boolean
        ' Set by an "Sl" line and never cleared within the call, so every later row not taken as a
        ' CPU row is tried as a task row.
        Dim TaskSection As Boolean
        Dim part As String

        Dim cntrlr As Integer

        ' initialize variable(s)
        CalranexWLC = False
        ' Captured once at entry, so CPU and task entries go to the controller that was last when
        ' parsing began.
        cntrlr = MDIMain.CurrentConfigSet.controllers.Count

        Try
            ' Do...Loop Until tests EndofFile after the body, so the line already in text_line is
            ' always examined once.
            Do
                ' "%" and "/" are separators, so a value such as "93.0%id" splits into "93.0" and
                ' "id" and the number can be read by position.
                Dim stringSeparators() As String = {" ", ",", "%", ":", "(", ")", "/"}
                Dim values() As String
                values = text_line.Split(stringSeparators, StringSplitOptions.RemoveEmptyEntries)
                If values.Length > 0 Then
                    part = values(0)

                    ' Section keywords are matched on the first token only, and keyword lines are
                    ' consumed without being parsed as data.
                    Select Case part
                        Case "Tasks"
                            CalranexWLC = True

                        Case "Mem"
                            CalranexWLC = False
                        Case "Sl"
                            TaskSection = True
                        ' "Arp" is the header that ends this section; it is left in text_line for
                        ' the caller.
                        Case "Arp"
                            CurrentSection = text_line
                            Return (0)
                        Case Else
                            If CalranexWLC Then 'line has CPU info
                                ' Requires at least nine tokens, so values(7) exists.
                                If values.Length > 8 Then
                                    If InStr(values(0), "Cpu") > 0 Then
                                        Dim cpu As New CPU
                                        cpu.name = values(0)
                                        ' Usage is 100 minus the eighth token. For example, a line
                                        ' "Cpu0 : 5.0%us, 2.0%sy, 0.0%ni, 93.0%id" yields tokens
                                        ' Cpu0,5.0,us,2.0,sy,0.0,ni,93.0,id, so usage is 100 -
                                        ' 93.0 = 7.
                                        cpu.usage = 100 - Val(values(7))
                                        MDIMain.CurrentConfigSet.controllers(cntrlr).CPUsUsage.add(cpu)
                                    End If
                                End If
                            ElseIf TaskSection Then
                                ' Re-splits only from character 25 on, because the first 24
                                ' characters hold the task name, which may contain spaces and
                                ' would shift the token positions.
                                values = Mid(text_line, 25).Split(stringSeparators, StringSplitOptions.RemoveEmptyEntries)

                                If values.Length >= 8 Then
                                    ' Rows whose first four numeric columns are not all numbers,
                                    ' such as the column header line, are skipped.
                                    If IsNumeric(values(0)) And IsNumeric(values(1)) And IsNumeric(values(2)) And IsNumeric(values(3)) Then
                                        Dim task As New Task
                                        ' Characters 6 through 24 are the fixed-width name column;
                                        ' trailing spaces are kept.
                                        task.name = Mid(text_line, 6, 19)
                                        task.HWM = values(6)
                                        task.CPUUse = values(3)
                                        MDIMain.CurrentConfigSet.controllers(cntrlr).tasks.add(task)
                                    End If
                                End If
                            End If
                    End Select

                End If
                ' A "System Inventory" line means the next controller's output has started. The
                ' current controller is flagged incomplete, and a fresh controller is appended so
                ' that later indexing by Count targets it.
                If Left(text_line, 16) = "System Inventory" Then
                    CurrentSection = "System Inventory"
                    MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10001, "Error: Incomplete config or section delimiter not found in mDNS Section"))
                    MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).Incomplete = True

                    MDIMain.CurrentConfigSet.controllers.Add(New controller)
                    Return (0)
                ElseIf text_line = "---------------Show Interface ---------------" Then
                    CurrentSection = ""
                    MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10010, "Warning: Sh tech detected in file while parsing sh run-config"))
                    Return (2)
                End If
                ' Reached only when no terminating header was found on this line.
                Readline()

            Loop Until EndofFile
            Return (0)
        Catch ex As Exception
            ' Frame 0 of a stack trace taken here is this function, so methodName names the
            ' section parser that failed.
            Dim methodName = (New System.Diagnostics.StackTrace).GetFrame(0).GetMethod.Name
            ErrorBox.notify("Parsing Error", "Error on " & methodName, "Please send config file to parser-support@example.com." & vbCrLf & vbCrLf & "Exception message:" & vbCrLf & ex.Message, "Line causing the problem: " & vbCrLf & text_line & vbCrLf & "---" & vbCrLf & ex.ToString())
            ' The guard avoids indexing an empty controller list when an exception occurs before
            ' any controller exists.
            If MDIMain.CurrentConfigSet.controllers.Count > 0 Then
                MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10011, "Exception catch parsing file " & methodName))
            End If
            Return (-1)
        End Try
    End Function
    ''' <summary>
    ''' Nothing is stored from this section. Lines are skipped until one whose second token is
    ''' "IPv6", which starts the section that GetIPV6 parses.
    ''' </summary>
    Public Function GetMedia()
        Dim cntrlr As Integer
        ' initialize variable(s)
        cntrlr = MDIMain.CurrentConfigSet.controllers.Count

        Try
            Do
                Dim stringSeparators() As String = {" ", ",", "%", ":", "(", ")", "/"}
                Dim values() As String
                values = text_line.Split(stringSeparators, StringSplitOptions.RemoveEmptyEntries)
                ' The check needs two tokens because the header is recognised by values(1), not
                ' values(0).
                If values.Length > 1 Then
                    Dim part = values(1)

                    Select Case part
                        Case "IPv6"
                            CurrentSection = text_line
                            Return (0)
                    End Select

                End If
                If Left(text_line, 16) = "System Inventory" Then
                    CurrentSection = "System Inventory"
                    MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10001, "Error: Incomplete config or section delimiter not found in mDNS Section"))
                    MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).Incomplete = True

                    MDIMain.CurrentConfigSet.controllers.Add(New controller)
                    Return (0)
                ElseIf text_line = "---------------Show Interface ---------------" Then
                    CurrentSection = ""
                    MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10010, "Warning: Sh tech detected in file while parsing sh run-config"))
                    Return (2)
                End If
                Readline()

            Loop Until EndofFile
            Return (0)
        Catch ex As Exception
            Dim methodName = (New System.Diagnostics.StackTrace).GetFrame(0).GetMethod.Name
            ErrorBox.notify("Parsing Error", "Error on " & methodName, "Please send config file To parser-support@example.com." & vbCrLf & vbCrLf & "Exception message:" & vbCrLf & ex.Message, "Line causing the problem: " & vbCrLf & text_line & vbCrLf & "---" & vbCrLf & ex.ToString())
            If MDIMain.CurrentConfigSet.controllers.Count > 0 Then
                MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10011, "Exception catch parsing file " & methodName))
            End If
            Return (-1)
        End Try
    End Function
    Public Function GetIPV6()
        Dim cntrlr As Integer
        ' initialize variable(s)
        cntrlr = MDIMain.CurrentConfigSet.controllers.Count

        Try
            Do
                ' Splitting on "." as well as space turns a dotted line such as "Global
                ' Config....... Enabled" into exactly three tokens.
                Dim stringSeparators() As String = {" ", "."}
                Dim values() As String
                values = text_line.Split(stringSeparators, StringSplitOptions.RemoveEmptyEntries)
                If values.Length > 0 Then
                    Dim part = values(0)

                    Select Case part
                        Case "Global"
                            If values(1) = "Config" Then
                                ' Only the three-token form is accepted. Other "Global Config"
                                ' lines are ignored rather than reported.
                                If values.Length = 3 Then
                                    Dim value As String = values(2)
                                    Select Case value
                                        Case "Disabled"
                                            MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).ipv6 = False
                                        Case "Enabled"
                                            MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).ipv6 = True
                                        ' Any third token other than Disabled or Enabled is logged
                                        ' as message 10013 with the line text, and the ipv6 value
                                        ' is left unchanged.
                                        Case Else
                                            MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10013, "Line parsing error,  value not found (check config file). Text causing the problem: " & text_line))
                                    End Select
                                End If
                            End If
                        ' "mDNS" is the header of the following section and ends IPv6 parsing.
                        Case "mDNS"
                            CurrentSection = text_line
                            Return (0)
                    End Select

                End If
                If Left(text_line, 16) = "System Inventory" Then
                    CurrentSection = "System Inventory"
                    MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10001, "Error: Incomplete config or section delimiter not found in mDNS Section"))
                    MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).Incomplete = True

                    MDIMain.CurrentConfigSet.controllers.Add(New controller)
                    Return (0)
                ElseIf text_line = "---------------Show Interface ---------------" Then
                    CurrentSection = ""
                    MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10010, "Warning: Sh tech detected in file while parsing sh run-config"))
                    Return (2)
                End If
                Readline()

            Loop Until EndofFile
            Return (0)
        Catch ex As Exception
            Dim methodName = (New System.Diagnostics.StackTrace).GetFrame(0).GetMethod.Name
            ErrorBox.notify("Parsing Error", "Error on " & methodName, "Please send config file To parser-support@example.com." & vbCrLf & vbCrLf & "Exception message:" & vbCrLf & ex.Message, "Line causing the problem: " & vbCrLf & text_line & vbCrLf & "---" & vbCrLf & ex.ToString())
            If MDIMain.CurrentConfigSet.controllers.Count > 0 Then
                MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10011, "Exception catch parsing file " & methodName))
            End If
            Return (-1)
        End Try
    End Function
End Module
