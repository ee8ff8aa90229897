' Reads two sections of a configuration dump, each advancing the shared parser line by line from
' the line already loaded until it meets a line that ends its section. The ending line is left in
' parser.text_line, and often copied into CurrentSection, so the caller can continue from it.
' Return values are 0 at a normal boundary, 2 at a "Show Interface" banner (and, in the core dump
' reader, at a System Inventory heading), and -1 after an exception. Messages and flags go to the
' controller at index controllers.Count in MDIMain.CurrentConfigSet. When a new System Inventory
' heading appears, a fresh controller is appended, so later writes reach that one.
Partial Module parsefile

#Region "Core Dump section"
    Public Function GetCoreDump()
        Try
            ' The test comes after the body, so the caller's current line is checked before any
            ' read, and the matching line is never consumed.
            Do
                Select Case Left(parser.text_line, 6)
                    Case "Rogue "
                        CurrentSection = parser.text_line
                        Return 0
                End Select
                Select Case Left(parser.text_line, 16)
                    Case "System Inventory"
                        CurrentSection = "System Inventory"
                        ' A System Inventory heading here means the next controller's output began
                        ' before this section closed, so the current controller is flagged
                        ' Incomplete and a new controller is appended, which index Count then
                        ' selects.
                        MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10001, "Error: Incomplete config or section delimiter not found in Coredump Section"))
                        MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).Incomplete = True
                        MDIMain.CurrentConfigSet.controllers.Add(New controller)
                        Return 2
                End Select
                Select Case parser.text_line
                    Case "---------------Show Interface ---------------"
                        CurrentSection = ""
                        MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10010, "Warning: Sh tech detected in file while parsing sh run-config"))
                        Return 2
                End Select
                parser.Readline()
            Loop Until parser.EndofFile
        Catch exp As Exception
            ' Frame 0 of a trace built inside this method is the method itself, so MethodName
            ' names it in the dialog and in the message.
            Dim st As New StackTrace
            Dim sf As StackFrame = st.GetFrame(0)
            Dim MethodName = sf.GetMethod.Name
            ErrorBox.notify("Parsing Error", "Error on " & MethodName, "Please send config file to parser-support@mail.example." & vbCrLf & vbCrLf _
                            & "Exception message:" & vbCrLf & exp.Message,
                             "Line causing the problem: " & vbCrLf & parser.text_line & vbCrLf & "---" & vbCrLf & exp.ToString)
            ' The guard avoids indexing into an empty controller collection.
            If MDIMain.CurrentConfigSet.controllers.Count > 0 Then
                MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10011, "Exception catch parsing file " & MethodName))
            End If
            Return -1
        End Try
        ' This is reached only when the file ends with no delimiter, which is reported and returns
        ' -1.
        MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10006, "Error: Section delimiter not found. Reached end of file in Coredump Section"))
        Return -1
    End Function
#End Region

#Region "Certificate Summary section"
    Public Function GetCertificateSummary()
        Try
            Do
                ' InStr counts from 1 and gives 0 when the marker is absent. For "Lifetime Check
                ' for MIC .. Enable" it gives 24, and Mid from 27 yields "Enable". Any other tail,
                ' such as "Disable", leaves the flag unchanged, because the flags are only ever
                ' set to True here.
                Dim position As Integer = InStr(parser.text_line, ".. ")
                Select Case Left(parser.text_line, 22)
                    Case "Lifetime Check for MIC"
                        If position > 0 AndAlso Mid(parser.text_line, position + 3) = "Enable" Then
                            MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).CheckExpirationMIC = True
                        End If
                    Case "Lifetime Check for SSC"
                        If position > 0 AndAlso Mid(parser.text_line, position + 3) = "Enable" Then
                            MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).CheckExpirationSSC = True
                        End If
                    ' Left with 22 characters returns the whole line when the line is shorter, so
                    ' only a line that is exactly " Memory Summary", leading space included,
                    ' matches.
                    Case " Memory Summary"
                        CurrentSection = parser.text_line
                        Return 0
                End Select
                Select Case Left(parser.text_line, 16)
                    Case "System Inventory"
                        CurrentSection = "System Inventory"
                        MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10001, "Error: Incomplete config or section delimiter not found in Certificate Summary  Section"))
                        MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).Incomplete = True
                        MDIMain.CurrentConfigSet.controllers.Add(New controller)
                        ' This reader returns 0 after appending the new controller.
                        Return 0
                End Select
                Select Case parser.text_line
                    Case "---------------Show Interface ---------------"
                        CurrentSection = ""
                        MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10010, "Warning: Sh tech detected in file while parsing sh run-config"))
                        Return 2
                End Select
                parser.Readline()
            Loop Until parser.EndofFile
            ' When the file ends inside this section, the method returns 0 without adding a
            ' message.
            Return 0
        Catch exp As Exception
            Dim st As New StackTrace
            Dim sf As StackFrame = st.GetFrame(0)
            Dim MethodName = sf.GetMethod.Name
            ErrorBox.notify("Parsing Error", "Error on " & MethodName, "Please send config file to parser-support@mail.example." & vbCrLf & vbCrLf _
                            & "Exception message:" & vbCrLf & exp.Message,
                             "Line causing the problem: " & vbCrLf & parser.text_line & vbCrLf & "---" & vbCrLf & exp.ToString)
            If MDIMain.CurrentConfigSet.controllers.Count > 0 Then
                MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10011, "Exception catch parsing file " & MethodName))
            End If
            Return -1
        End Try
    End Function
#End Region

End Module
