' Parses the memory section and the client-state table of a controller text dump and stores the
' results on the newest controller in MDIMain.CurrentConfigSet. Both functions work through the
' shared text_line, Readline and EndofFile state, starting on the line already in text_line.
' GetMemory matches each line's first 19 characters against fixed labels and pulls memory and mbuf
' figures out with InStr and Val. GetClientStates splits lines into tokens and collects name and
' count pairs that follow a dashed header rule. When either meets the next section heading it
' returns without reading further, so that heading stays in text_line and CurrentSection. They
' return 0 when the section or file ends, 2 on a Show Interface banner, and -1 after reporting an
' exception.
Partial Module parsefile

    Public Function GetMemory()
        Dim currentlinetype As String
        Dim pos1 As Integer
        Dim pos2 As Integer
        ' Captured once on entry, so every figure in this section lands on the controller that was
        ' last in the list when parsing began; Count serves as the index of that newest entry.
        Dim currentcontrollerindex As Integer = MDIMain.CurrentConfigSet.controllers.Count
        Try
            Do

                ' Labels are compared on their first 19 characters only, which is why some cases
                ' below are cut mid-word, such as "Total Memory in Cac"; a shorter line matches
                ' nothing and falls to Case Else.
                currentlinetype = Left(text_line, 19)
                Select Case currentlinetype
                    Case "Total System Memory"
                        ' The megabyte figure sits between "KB) " and "MB". Mid starts just past
                        ' "KB) " and takes more characters than needed, but Val stops at the first
                        ' character that cannot be part of a number, so "(2097152 KB) 2048 MB"
                        ' yields 2048.
                        pos1 = InStr(text_line, "KB) ")
                        pos2 = InStr(text_line, "MB")
                        ' Both markers must be present; otherwise the stored value is left
                        ' unchanged and a ParseLineShort message is attached to the controller
                        ' instead.
                        If pos1 > 0 And pos2 > 0 Then
                            MDIMain.CurrentConfigSet.controllers(currentcontrollerindex).MemoryTotal = Val(Mid(text_line, pos1 + 4, pos2 - pos1 + 3))
                        Else
                            MDIMain.CurrentConfigSet.controllers(currentcontrollerindex).messagesEnh.Add(New MessageItem(MessageList.MessageCode.ParseLineShort, "Line parsing error, too short (check config file). Text causing the problem: " & text_line))
                        End If
                    Case "Total System Free M"
                        pos1 = InStr(text_line, "KB) ")
                        pos2 = InStr(text_line, "MB")
                        If pos1 > 0 And pos2 > 0 Then
                            MDIMain.CurrentConfigSet.controllers(currentcontrollerindex).MemoryFree = Val(Mid(text_line, pos1 + 4, pos2 - pos1 + 3))
                            ' The percentage uses a second pair of markers and an exact length: in
                            ' "512 MB (25%)" the start is just past "MB (" and pos2 - pos1 - 4
                            ' covers only "25". It is tried only after the free megabytes were
                            ' read.
                            pos1 = InStr(text_line, "MB (")
                            pos2 = InStr(text_line, "%)")
                            If pos1 > 0 And pos2 > 0 Then
                                MDIMain.CurrentConfigSet.controllers(currentcontrollerindex).MemoryFreePercent = Val(Mid(text_line, pos1 + 4, pos2 - pos1 - 4))
                            Else
                                MDIMain.CurrentConfigSet.controllers(currentcontrollerindex).messagesEnh.Add(New MessageItem(MessageList.MessageCode.ParseLineShort, "Line parsing error, too short (check config file). Text causing the problem: " & text_line))
                            End If
                        Else
                            MDIMain.CurrentConfigSet.controllers(currentcontrollerindex).messagesEnh.Add(New MessageItem(MessageList.MessageCode.ParseLineShort, "Line parsing error, too short (check config file). Text causing the problem: " & text_line))
                        End If
                    Case "Total Memory in Cac"
                        pos1 = InStr(text_line, "KB) ")
                        pos2 = InStr(text_line, "MB")
                        If pos1 > 0 And pos2 > 0 Then
                            MDIMain.CurrentConfigSet.controllers(currentcontrollerindex).MemoryCache = Val(Mid(text_line, pos1 + 4, pos2 - pos1 + 3))
                        Else
                            MDIMain.CurrentConfigSet.controllers(currentcontrollerindex).messagesEnh.Add(New MessageItem(MessageList.MessageCode.ParseLineShort, "Line parsing error, too short (check config file). Text causing the problem: " & text_line))
                        End If
                    Case "Number of Mbufs In "
                        ' Mbuf lines end in a dotted leader followed by the count; the first ".. "
                        ' marks where the leader ends, and Mid without a length hands the rest of
                        ' the line to Val.
                        pos1 = InStr(text_line, ".. ")
                        If pos1 > 0 Then
                            MDIMain.CurrentConfigSet.controllers(currentcontrollerindex).MBUFInUse = Val(Mid(text_line, pos1 + 3))
                        Else
                            MDIMain.CurrentConfigSet.controllers(currentcontrollerindex).messagesEnh.Add(New MessageItem(MessageList.MessageCode.ParseLineShort, "Line parsing error, too short (check config file). Text causing the problem: " & text_line))
                        End If
                    Case "Maximum number of M"
                        pos1 = InStr(text_line, ".. ")
                        If pos1 > 0 Then
                            MDIMain.CurrentConfigSet.controllers(currentcontrollerindex).MBUFMax = Val(Mid(text_line, pos1 + 3))
                        Else
                            MDIMain.CurrentConfigSet.controllers(currentcontrollerindex).messagesEnh.Add(New MessageItem(MessageList.MessageCode.ParseLineShort, "Line parsing error, too short (check config file). Text causing the problem: " & text_line))
                        End If
                    Case "Number of Mbufs Fre"
                        pos1 = InStr(text_line, ".. ")
                        If pos1 > 0 Then
                            MDIMain.CurrentConfigSet.controllers(currentcontrollerindex).MBUFFree = Val(Mid(text_line, pos1 + 3))
                        Else
                            MDIMain.CurrentConfigSet.controllers(currentcontrollerindex).messagesEnh.Add(New MessageItem(MessageList.MessageCode.ParseLineShort, "Line parsing error, too short (check config file). Text causing the problem: " & text_line))
                        End If
                    ' The label begins with a space. Returning here without Readline keeps the
                    ' Mesh Configuration heading in text_line and records it in CurrentSection, so
                    ' the next section can start on that line.
                    Case " Mesh Configuration"
                        CurrentSection = text_line
                        Return 0
                    Case Else
                End Select

                ' Reaching the inventory heading means the dump moved on without the expected
                ' delimiter: the current controller is flagged Incomplete and a fresh controller
                ' is appended, so later sections fill the new one.
                If Left(text_line, 16) = "System Inventory" Then
                    CurrentSection = "System Inventory"
                    MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(MessageList.MessageCode.ParseMDNSIncompleteDelimiter, "Error: Incomplete config or section delimiter not found in mDNS Section"))
                    MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).Incomplete = True
                    MDIMain.CurrentConfigSet.controllers.Add(New controller)
                    Return 0
                End If

                ' Return code 2 reports a show-tech banner met while parsing; CurrentSection is
                ' cleared rather than set to a heading.
                If text_line = "---------------Show Interface ---------------" Then
                    CurrentSection = ""
                    MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(MessageList.MessageCode.ShTechInConfig, "Warning: Sh tech detected in file while parsing sh run-config"))
                    Return 2
                End If

                'Read a line and continue according to the tokens found
                Readline()
            Loop Until EndofFile
            ' Reached only when the file runs out before any section heading or banner.
            Return 0

        Catch ex As Exception
            ' A StackTrace built here has the current function as frame 0, so theMethod holds this
            ' function's own name for the report and message.
            Dim theStackTrace As New StackTrace
            Dim theMethod As String = theStackTrace.GetFrame(0).GetMethod.Name

            ErrorBox.notify("Parsing Error", "Error on " & theMethod, _
                            "Please send config file to support@configtool.example." & vbCrLf & vbCrLf & _
                            "Exception message:" & vbCrLf & _
                            ex.Message, _
                            "Line causing the problem: " & vbCrLf & _
                            text_line & vbCrLf & _
                            "---" & vbCrLf & _
                            ex.ToString)
            ' Indexing by Count needs at least one controller to attach the message to.
            If MDIMain.CurrentConfigSet.controllers.Count > 0 Then
                MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(MessageList.MessageCode.ParseException, "Exception catch parsing file " & theMethod))
            End If
            ' -1 reports that this section stopped on an exception; values already stored stay on
            ' the controller.
            Return -1
        End Try

    End Function


    ''' <summary>
    ''' Rows before the first dashed rule are table headers and are ignored; rows after it with a
    ''' numeric second token become clientstate entries.
    ''' </summary>
    Public Function GetClientStates()
        Dim parsedstring() As String
        ' Used as a flag: False until the dashed rule under the table header has been seen, and
        ' later dashed lines leave it True.
        Dim counter As Boolean = False
        Dim currentcontrollerindex As Integer = MDIMain.CurrentConfigSet.controllers.Count

        Try
            Do


                ' Empty entries are removed, so consecutive separators do not produce empty
                ' tokens, and a line made only of separators yields no tokens and is skipped.
                parsedstring = text_line.Split(separators, StringSplitOptions.RemoveEmptyEntries)
                If parsedstring.Length > 0 Then
                    Select Case parsedstring(0)
                        Case "-----"
                            If counter = False Then
                                counter = True
                            End If
                        ' A first token of "Mobility" ends the table; the heading stays in
                        ' text_line and CurrentSection for the next section.
                        Case "Mobility"
                            CurrentSection = text_line
                            Return 0
                        Case Else
                            If counter = True Then

                                ' Only the first two tokens are read, so a state name must be a
                                ' single token: a row like "Idle 7" adds a state named Idle with
                                ' count 7.
                                If parsedstring.Length > 1 Then
                                    If IsNumeric(parsedstring(1)) Then 'basic check
                                        Dim bufferstate As New clientstate
                                        ' A numeric token outside Integer range makes CInt throw,
                                        ' which sends control to the Catch and returns -1.
                                        bufferstate.count = CInt(parsedstring(1))
                                        bufferstate.statename = parsedstring(0)
                                        MDIMain.CurrentConfigSet.controllers(currentcontrollerindex).ClientStates.add(bufferstate)

                                    End If

                                End If
                            End If
                    End Select
                End If

                ' Same handoff as in GetMemory: flag the controller Incomplete, append a new
                ' controller and return 0 with the inventory heading current.
                If Left(text_line, 16) = "System Inventory" Then
                    CurrentSection = "System Inventory"
                    MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(MessageList.MessageCode.ParseMDNSIncompleteDelimiter, "Error: Incomplete config or section delimiter not found in mDNS Section"))
                    MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).Incomplete = True
                    MDIMain.CurrentConfigSet.controllers.Add(New controller)
                    Return 0
                End If

                ' Show Interface banner: return 2 with CurrentSection cleared, as in GetMemory.
                If text_line = "---------------Show Interface ---------------" Then
                    CurrentSection = ""
                    MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(MessageList.MessageCode.ShTechInConfig, "Warning: Sh tech detected in file while parsing sh run-config"))
                    Return 2
                End If

                'Read a line and continue according to the tokens found
                Readline()
            Loop Until EndofFile
            Return 0

        Catch ex As Exception
            ' Frame 0 is this function, so the report names GetClientStates.
            Dim theStackTrace As New StackTrace
            Dim theMethod As String = theStackTrace.GetFrame(0).GetMethod.Name

            ErrorBox.notify("Parsing Error", "Error on " & theMethod, _
                            "Please send config file to support@configtool.example." & vbCrLf & vbCrLf & _
                            "Exception message:" & vbCrLf & _
                            ex.Message, _
                            "Line causing the problem: " & vbCrLf & _
                            text_line & vbCrLf & _
                            "---" & vbCrLf & _
                            ex.ToString)
            ' Same guard as in GetMemory: a message is only attached when a controller exists.
            If MDIMain.CurrentConfigSet.controllers.Count > 0 Then
                MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(MessageList.MessageCode.ParseException, "Exception catch parsing file " & theMethod))
            End If
            Return -1
        End Try
    End Function

End Module
