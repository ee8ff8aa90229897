' Two section parsers walk the configuration text one line at a time through the module's shared
' text_line, Readline and EndofFile, storing results on the controller at index controllers.Count
' of MDIMain.CurrentConfigSet. GetCPUACLConfig keeps the CPU ACL name, while GetTacacsConfig
' builds TacacsServer entries and files them as authentication, authorization or accounting
' servers. Both start on the line the caller left in text_line. When the next section header
' appears, they set CurrentSection and return 0. They return 2 on a System Inventory or show
' interface marker, and -1 at end of file or on an exception.
Imports System.Runtime.CompilerServices

Partial Module parsefile

    ''' <summary>
    ''' Each line is tested against the ACL name, the closing header and the end markers before the
    ''' next line is read, so the line held on entry is examined too.
    ''' </summary>
    Function GetCPUACLConfig() ' Extract and parse CPU ACL
        Dim section1 As String
        Try
            Do

                section1 = Left(text_line, 12)
                ' InStr is 1-based and gives 0 when ".. " is absent; for "CPU Acl Name........
                ' none" it finds the last two dots before the space, so Mid from loc1 + 3 yields
                ' "none".
                Dim loc1 = InStr(text_line, ".. ", CompareMethod.Binary)

                Select Case section1
                    Case "CPU Acl Name"

                        If loc1 > 0 Then
                            MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).CPUACL = Mid(text_line, loc1 + 3)
                        Else
                            ' Without the dotted separator no value can be cut out, so the line is
                            ' logged with code 10012 and scanning goes on.
                            MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10012, "Line parsing error, too short (check config file). Text causing the problem: " & text_line))
                        End If

                    Case "RADIUS Confi"
                        ' The loop stops without reading further, so the header line stays in
                        ' text_line and CurrentSection for the caller to dispatch on.
                        CurrentSection = text_line
                        '*** End of RADIUS Secion
                        GetCPUACLConfig = 0
                        Exit Function

                End Select

                ' A System Inventory line means another controller's output began before this
                ' section closed, so the current controller is flagged Incomplete and a new one is
                ' appended for later parsing to fill.
                If Left(text_line, 16) = "System Inventory" Then

                    CurrentSection = "System Inventory"
                    MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10001, "Error: Incomplete config or section delimiter not found in CPU ACL Section"))
                    MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).Incomplete = True
                    MDIMain.CurrentConfigSet.controllers.Add(New controller)
                    Return 2

                ElseIf text_line = "---------------Show Interface ---------------" Then
                    ' The show interface banner comes from show tech output; CurrentSection is
                    ' cleared and no controller is added.
                    CurrentSection = ""
                    MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10010, "Warning: Sh tech detected in file while parsing sh run-config"))
                    Return 2
                End If

                ' EndofFile is checked only after Readline, so the body always runs at least once
                ' on the entry line.
                Readline()
            Loop Until EndofFile

            ' Leaving the loop means the data ran out before any closing header was seen.
            MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10006, "Error: Section delimiter not found. Reached end of file in CPU ACL"))

            Return -1
        Catch ex As Exception
            ' Frame 0 of a new stack trace is this method, which supplies the name used in the
            ' report.
            Dim me1 As String = (New System.Diagnostics.StackTrace).GetFrame(0).GetMethod.Name
            ErrorBox.notify("Parsing Error", "Error on " & me1, "Please send config file to parser-support@example.com." _
                    & vbCrLf & vbCrLf & "Exception message:" & vbCrLf & ex.Message, "Line causing the problem: " & vbCrLf _
                    & text_line & vbCrLf & "---" & vbCrLf & ex.ToString)
            ' The guard avoids indexing into an empty controllers collection.
            If MDIMain.CurrentConfigSet.controllers.Count > 0 Then
                MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10011, "Exception catch parsing file " & me1))
            End If
            Return -1
        End Try
    End Function
    Function GetTacacsConfig() As Object ' Extract and parse Tacacs servers
        Dim section As String
        Try
            ' At most one flag is True at a time, and all start False, so server rows before any
            ' Authen, Author or Accoun header are skipped.
            Dim tacacsauthdef As Boolean = False
            Dim tacacsauthordef As Boolean = False
            Dim tacacsacctdef As Boolean = False
            Do
                ' Six characters are enough to separate the subsection headers from the closing
                ' LDAP C and Route headers; Authen and Author differ from their fifth letter on.
                section = Left(text_line, 6)
                Select Case section
                    Case "Authen"
                        tacacsauthdef = True
                        tacacsauthordef = False
                        tacacsacctdef = False
                    Case "Author"
                        tacacsauthdef = False
                        tacacsauthordef = True
                        tacacsacctdef = False
                    Case "Accoun"
                        tacacsauthdef = False
                        tacacsauthordef = False
                        tacacsacctdef = True
                    Case "LDAP C", "Route "
                        CurrentSection = text_line
                        '*** End of Section
                        GetTacacsConfig = 0
                        Exit Function

                    Case Else
                        If tacacsauthdef Or tacacsauthordef Or tacacsacctdef Then
                            ' Inside a subsection, any line starting with LDAP ends the section,
                            ' not only one starting with LDAP C.
                            If Left(text_line, 5) = "LDAP " Then
                                CurrentSection = text_line
                                GetTacacsConfig = 0
                                Exit Function

                            Else

                                ' Val reads the leading number of the first three characters and
                                ' stops at text, so a row opening with an index such as 1 passes,
                                ' while a text heading gives 0 and is ignored.
                                If CInt(Val(Mid(text_line, 1, 3) & ".")) > 0 Then ' Load Tacacs Server
                                    Dim thisserver As TacacsServer
                                    Dim splitarray() As String
                                    splitarray = text_line.Split(separators, StringSplitOptions.RemoveEmptyEntries)
                                    ' A row splits into index, IP, port, state, timeout and an
                                    ' optional sixth value kept as MgTimeout; with five tokens
                                    ' MgTimeout is left as the new TacacsServer holds it.
                                    If splitarray.Length <= 6 And splitarray.Length > 4 Then
                                        thisserver = New TacacsServer
                                        thisserver.ServerIndex = splitarray(0)
                                        thisserver.ServerIP = splitarray(1)
                                        thisserver.Port = Val(splitarray(2))
                                        thisserver.Timeout = Val(splitarray(4))
                                        If splitarray.Length > 5 Then
                                            thisserver.MgTimeout = Val(splitarray(5))
                                        End If
                                        ' Only a state token starting with uppercase E, as in
                                        ' Enabled, marks the server active.
                                        If Mid(splitarray(3), 1, 1) = "E" Then
                                            thisserver.State = True
                                        Else
                                            thisserver.State = False
                                        End If
                                        ' The outer flag test means the final Else is reached only
                                        ' for accounting rows.
                                        If tacacsauthdef Then
                                            MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).TacacsAuthServers.Add(thisserver)
                                        ElseIf tacacsauthordef Then
                                            MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).TacacsAuthoServers.Add(thisserver)
                                        Else
                                            MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).TacacsAccServers.Add(thisserver)
                                        End If
                                    Else
                                        ' Rows with four or fewer, or more than six, tokens are
                                        ' logged under code 10012 and skipped.
                                        MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10012, "Line parsing error, too short (check config file). Text causing the problem: " & text_line))
                                    End If
                                End If
                            End If
                        End If
                End Select

                ' The end markers are handled as in the CPU ACL parser, with the same return code
                ' 2 and the same controller handling.
                If Left(text_line, 16) = "System Inventory" Then
                    CurrentSection = "System Inventory"
                    MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10001, "Error: Incomplete config or section delimiter not found in Tacacs Section"))
                    MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).Incomplete = True
                    MDIMain.CurrentConfigSet.controllers.Add(New controller)
                    Return 2
                ElseIf text_line = "---------------Show Interface ---------------" Then
                    CurrentSection = ""
                    MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10010, "Warning: Sh tech detected in file while parsing sh run-config"))
                    Return 2
                End If
                Readline()
            Loop Until EndofFile
        Catch ex As Exception
            Dim me1 As String = (New System.Diagnostics.StackTrace).GetFrame(0).GetMethod.Name
            ErrorBox.notify("Parsing Error", "Error on " & me1, "Please send config file to parser-support@example.com." _
                    & vbCrLf & vbCrLf & "Exception message:" & vbCrLf & ex.Message, "Line causing the problem: " & vbCrLf _
                    & text_line & vbCrLf & "---" & vbCrLf & ex.ToString)

            If MDIMain.CurrentConfigSet.controllers.Count > 0 Then
                MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10011, "Exception catch parsing file " & me1))
            End If
            ' An exception returns -1, the same code as end of file, so the result alone does not
            ' tell the two apart.
            Return -1
        End Try
        ' return error (-1)
        MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10006, "Error: Section delimiter not found. Reached end of file in Tacacs"))

        ' This is reached only when the loop ends at end of file, since every other exit returns
        ' from inside the loop or the Catch.
        Return -1
    End Function

End Module
