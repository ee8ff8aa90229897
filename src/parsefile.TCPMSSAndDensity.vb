' Reads one section of a text configuration dump line by line through Readline, which advances
' text_line and sets EndofFile. GetAPTCPMSS turns three-column AP rows into each known AP's TCP
' state and MSS size. GetRFDensity first reads controller FRA settings, then per-AP slot rows, and
' sends each row to the AP that FindApByName matches. Both functions return 0 at a heading that
' opens another section and store it in CurrentSection for the caller. They return 2 at "System
' Inventory" after starting a new controller entry, and -1 on an exception or at end of file. The
' controller at index controllers.Count is treated as the current one throughout.
Partial Module parsefile

    Public Function GetAPTCPMSS()
        Try
            ' The first Readline moves past the line the caller was on, so the loop starts on the
            ' first line of the section body.
            Readline()
            Do
                ' Only these exact headings end the section normally, and the heading is kept so
                ' the caller can act on it without reading it again.
                If text_line = "AP Config" Or text_line = "AP Location" Or text_line = "802.11a Configuration" Then
                    CurrentSection = text_line
                    Return 0
                End If
                ' This skips column headers, dashed rules, pager "--More " prompts and empty
                ' lines, and tries to parse every other line as a data row.
                If Left(text_line, 7) <> "AP Name" And Left(text_line, 7) <> "-------" And Left(text_line, 7) <> "--More " And Left(text_line, 7) <> "" _
                    Then
                    Dim Parts() As String
                    Dim tempInt As Integer
                    Parts = text_line.Split(separators, StringSplitOptions.RemoveEmptyEntries)
                    ' A row such as "AP01 enabled 1363" gives three parts, and lines with any
                    ' other count are ignored without a message.
                    If Parts.Length = 3 Then
                        ' A result of -1 means no AP of that name was loaded earlier, so the row
                        ' is dropped.
                        tempInt = FindApByName(Parts(0), False)
                        If tempInt <> -1 Then
                            ' Any value other than the exact word "disabled" counts as enabled.
                            If Parts(1) = "disabled" Then
                                MDIMain.CurrentConfigSet.aps(tempInt).TCPState = False
                            Else
                                MDIMain.CurrentConfigSet.aps(tempInt).TCPState = True
                            End If
                            ' A "-" means no MSS value and is stored as 0, while any other
                            ' non-numeric text makes CInt throw and ends the whole section through
                            ' the Catch with -1.
                            If Parts(2) = "-" Then
                                MDIMain.CurrentConfigSet.aps(tempInt).MSSSize = 0
                            Else
                                MDIMain.CurrentConfigSet.aps(tempInt).MSSSize = CInt(Parts(2))
                            End If
                        End If
                    End If
                End If
                If Left(text_line, 16) = "System Inventory" Then
                    CurrentSection = "System Inventory"
                    ' "System Inventory" starts the next controller's dump, so this section never
                    ' found its end: the current controller gets an error and the incomplete flag
                    ' before a fresh controller is appended.
                    MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10001, "Error: Incomplete config or section delimiter not found in AP List"))
                    MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).Incomplete = True
                    MDIMain.CurrentConfigSet.controllers.Add(New controller)
                    Return 2
                End If
                ' Reading at the end of the loop means each line gets both checks above before the
                ' EndofFile test.
                Readline()
            Loop Until EndofFile = True
        Catch ex As Exception
            Dim st As New StackTrace()
            ' Frame 0 is this method's own frame, so its name ends up in the dialog and the
            ' message.
            Dim sf As StackFrame = st.GetFrame(0)
            Dim currentMethodName As String = sf.GetMethod.Name
            ErrorBox.notify("Parsing Error", "Error On " & currentMethodName, "Please send config file To reports@mail.example." & vbNewLine & vbNewLine & "Exception message" & vbNewLine _
             & ex.Message, "Line causing the problem " & vbNewLine & text_line & vbNewLine & "---" & vbNewLine & ex.ToString)
            ' The guard keeps the message from being added when no controller exists yet.
            If MDIMain.CurrentConfigSet.controllers.Count > 0 Then
                MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10011, "Exception catch parsing file " & currentMethodName))
            End If
            Return -1
        End Try
        ' This is reached only when end of file comes before any ending heading.
        MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10006, "Error: Section delimiter not found. Reached end of file in AP summary"))
        Return -1
    End Function
    Public Function GetRFDensity()
        ' FRASet switches modes: false reads controller FRA settings and ending headings, true
        ' reads AP slot rows after the line that starts with "AP".
        Dim FRASet As Boolean = False
        Dim currentOutput() As String
        Try
            Readline()
            Do
                ' For example, "FRA State Enabled" splits into "FRA", "State" and "Enabled", which
                ' the nested Select Case checks token by token.
                currentOutput = text_line.Split(separatorsWithParenthesis, StringSplitOptions.RemoveEmptyEntries)
                If currentOutput.Length > 0 Then
                    If FRASet = False Then
                        Select Case currentOutput(0)
                            Case "FRA"
                                Select Case currentOutput(1)
                                    Case "State"
                                        Select Case currentOutput(2)
                                            Case "Enabled"
                                                MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).FRAState = True
                                            Case "Disabled"
                                                MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).FRAState = False
                                            Case Else
                                                If MDIMain.CurrentConfigSet.controllers.Count > 0 Then
                                                    MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10011, "Error parsing FRA Information. Line " & text_line))
                                                End If
                                        End Select
                                    Case "Sensitivity"
                                        MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).FRASensitivity = currentOutput(3)
                                    Case "Interval"
                                        ' The length check leaves FRAInterval unchanged when the
                                        ' line holds no value.
                                        If currentOutput.Length > 3 Then
                                            MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).FRAInterval = currentOutput(3)
                                        End If
                                End Select
                            ' Lines starting with "FAR" are recognized and deliberately not
                            ' stored.
                            Case "FAR"
                            ' After this header, lines are no longer checked against the FRA
                            ' settings and ending headings until the steering heading below
                            ' appears.
                            Case "AP"
                                FRASet = True
                            ' "Mobility" and "Client State" lines start the next section, but only
                            ' while FRASet is false.
                            Case "Mobility"
                                CurrentSection = text_line
                                Return 0
                            Case "Client"
                                Select Case currentOutput(1)
                                    Case "State"
                                        CurrentSection = text_line
                                        Return 0
                                End Select
                        End Select
                    Else
                        ' This heading ends the AP table, so the later "Client State" line can be
                        ' recognized as the end of the section.
                        If text_line = "RF Client Steering Configurations" Then
                            FRASet = False
                        Else
                            ' Only six-token rows with a numeric third token are taken: token 0 is
                            ' the AP name, token 2 the slot, and tokens 3 to 5 the band, cof and
                            ' suggested mode, while token 1 is not used.
                            If currentOutput.Length = 6 Then
                                If IsNumeric(currentOutput(2)) Then
                                    Dim SlotNo As Integer
                                    Dim tempInt As Integer
                                    SlotNo = Val(currentOutput(2))
                                    tempInt = FindApByName(currentOutput(0), False)
                                    ' Only slots 0 and 1 are filled, and rows for any other slot
                                    ' number are ignored.
                                    If SlotNo = 0 Or SlotNo = 1 Then
                                        If tempInt <> -1 Then
                                            MDIMain.CurrentConfigSet.aps(tempInt).slot(SlotNo).CurrentBand = currentOutput(3)
                                            MDIMain.CurrentConfigSet.aps(tempInt).slot(SlotNo).cof = currentOutput(4)
                                            MDIMain.CurrentConfigSet.aps(tempInt).slot(SlotNo).SuggestedMode = currentOutput(5)
                                            ' FRAAPs turns true as soon as one AP row is applied
                                            ' and is never reset here.
                                            MDIMain.CurrentConfigSet.FRAAPs = True
                                        End If
                                    End If
                                End If
                            End If
                        End If
                    End If
                End If
                ' This check runs in both modes, so an interrupted dump is caught even in the
                ' middle of the AP table.
                If Left(text_line, 16) = "System Inventory" Then
                    CurrentSection = "System Inventory"
                    MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10001, "Error: Incomplete config or section delimiter not found in AP List"))
                    MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).Incomplete = True
                    MDIMain.CurrentConfigSet.controllers.Add(New controller)
                    Return 2
                End If
                Readline()
            Loop Until EndofFile = True
        Catch ex As Exception
            Dim st As New StackTrace()
            Dim sf As StackFrame = st.GetFrame(0)
            Dim currentMethodName As String = sf.GetMethod.Name
            ErrorBox.notify("Parsing Error", "Error On " & currentMethodName, "Please send config file To reports@mail.example." & vbNewLine & vbNewLine & "Exception message" & vbNewLine _
             & ex.Message, "Line causing the problem " & vbNewLine & text_line & vbNewLine & "---" & vbNewLine & ex.ToString)
            If MDIMain.CurrentConfigSet.controllers.Count > 0 Then
                MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10011, "Exception catch parsing file " & currentMethodName))
            End If
            Return -1
        End Try
        ' Here the file ended without a "Mobility" or "Client State" line, so an error is added to
        ' the current controller.
        MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10006, "Error: Section delimiter not found. Reached end of file in AP summary"))
        Return -1
    End Function

End Module
