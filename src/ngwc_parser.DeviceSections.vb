' Parses several sections of a device's text dump into the current controller's record,
' MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController). Each routine pulls lines through
' Readline into the shared text_line and stops at EndofFile. The show-section readers also stop at
' the next section header ("*** show " or a "------------------ s" line), and that header is still
' in text_line when they return. Values are cut out with InStr and Mid, either at fixed columns or
' at offsets from keywords. Reaching end of file without a header logs message 10006, and an
' exception shows an ErrorBox and logs message 10011.
Option Explicit On

Partial Module ngwc_parser
#Region "Properties"
#End Region

#Region "Private Sub Routines"
    ''' <summary>
    ''' Builds one TACACS server from the "tacacs server" line already in text_line; the name is
    ''' everything from column 15, just past the 14-character "tacacs server " prefix. It reads
    ''' lines until the block ends, then appends the server to the controller's TacacsServers.
    ''' Consecutive servers are handled by recursion, one stack level per server. It has no Try
    ''' block, so any exception reaches the caller.
    ''' </summary>
    Private Sub parseNGTacacsServer()

        Dim TacacsServerNGWC As ngwc_mem_struct.TacacsServerNGWC
        Dim AI1, AI2 As Integer
        Dim section As String

        With MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController)

            TacacsServerNGWC = New ngwc_mem_struct.TacacsServerNGWC

            TacacsServerNGWC.name = Trim(Mid(text_line, 15))

            Do
                Readline()

                ' Only the first nine characters are compared, after trimming, so indented
                ' sub-commands such as " address" or " timeout" still match and a "tacacs server
                ' ..." line reduces to "tacacs se".
                section = Trim(Microsoft.VisualBasic.Left(text_line, 9))

                ' The server is stored when a terminator line or the next server's line is seen;
                ' that next server is then parsed in turn. If the file ends first, it is dropped.
                If section = "!" Or section = "tacacs se" Then
                    .TacacsServers.Add(TacacsServerNGWC)
                    If section = "tacacs se" Then parseNGTacacsServer()
                    Return
                End If

                Select Case section
                    Case "address"
                        ' Both keywords are required: the IP runs from column 15 up to
                        ' "auth-port", and each port sits after its 10-character "keyword "
                        ' lead-in. If either keyword is missing, the line is ignored and the
                        ' fields keep their defaults.
                        AI1 = InStr(text_line, "auth-port")
                        AI2 = InStr(text_line, "acct-port")

                        If AI1 > 0 And AI2 > 0 Then
                            TacacsServerNGWC.IP = Trim(Mid(text_line, 15, AI1 - 15))
                            ' Val reads leading digits and stops at the first other character, so
                            ' spaces before "acct-port" do no harm; e.g. with auth-port at 30 and
                            ' acct-port at 45, this reads 5 characters from column 40.
                            TacacsServerNGWC.authPort = Val(Mid(text_line, AI1 + 10, AI2 - AI1 - 10))
                            TacacsServerNGWC.acctPort = Val(Mid(text_line, AI2 + 10))
                        End If
                    Case "timeout"
                        ' The number is read from column 10, past the indented "timeout " prefix;
                        ' Val gives 0 when no digits are there.
                        TacacsServerNGWC.timeout = Val(Mid(text_line, 10))
                End Select
            Loop While Not EndofFile
        End With

    End Sub
    ''' <summary>
    ''' Reads the vlan table into the controller's vlans list by fixed columns: ID in 1-4, name in
    ''' 6-37, status in 39-47 and ports from 49 on. Only rows after a "VLAN Name" header and before
    ''' the next "VLAN Type" header are taken, so the later tables are skipped. A further "VLAN
    ''' Name" line would turn parsing back on.
    ''' </summary>
    Private Sub GetShowVlan()

        Dim bStartParse As Boolean = False
        Dim vlan As ngwc_mem_struct.ngVlan

        Try
            Do
                Readline()

                If InStr(text_line, "*** show ") > 0 Or InStr(text_line, "------------------ s") > 0 Then
                    Return
                End If

                ' With only Case Else, the body runs for every line.
                Select Case Microsoft.VisualBasic.Left(text_line, 9)
                    Case Else
                        If bStartParse = False Then
                            If InStr(text_line, "VLAN Name") > 0 Then
                                bStartParse = True
                            End If
                        Else
                            If InStr(text_line, "VLAN Type") > 0 Then
                                bStartParse = False
                            Else
                                If InStr(text_line, "---") = 0 And text_line <> "" Then
                                    'the line wasn't the line of --, nor the first line
                                    If Trim(Left(text_line, 4)) = "" And vlan IsNot Nothing Then
                                        ' A row with no ID holds the wrapped ports of the VLAN above it.
                                        vlan.ports &= ", " & Trim(Mid(text_line, 49))
                                        ' The VLAN above was already added to the list, and the
                                        ' IsNot Nothing test shows it is a reference type, so
                                        ' appending here updates the stored entry; Continue Do
                                        ' goes straight to the loop test without creating a new
                                        ' row.
                                        Continue Do
                                    End If
                                    vlan = New ngwc_mem_struct.ngVlan
                                    ' Val gives 0 for a non-numeric ID, and Mid past the end of a
                                    ' short line returns an empty string, so short rows still
                                    ' produce an entry.
                                    vlan.ID = Val(Mid(text_line, 1, 4))
                                    vlan.name = Trim(Mid(text_line, 6, 32))
                                    vlan.ports = Trim(Mid(text_line, 49))
                                    vlan.status = Trim(Mid(text_line, 39, 9))
                                    MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).vlans.Add(vlan)
                                End If
                            End If
                        End If
                End Select
            Loop While Not EndofFile

            ' Reached only when the file ends before another section header; the VLANs read so far
            ' are kept.
            MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).messagesenh.Add(New MessageItem(10006, "Error: Section delimiter not found. Reached end of file in Show vlan"))
        Catch ex As Exception
            Dim crashedSubName As String
            Dim st As New StackTrace
            Dim sf As StackFrame
            ' Frame 0 of a stack trace taken here is this method itself, so crashedSubName holds
            ' this routine's own name.
            sf = st.GetFrame(0)
            crashedSubName = sf.GetMethod().Name()
            ErrorBox.notify("Parsing Error",
                "Error on " + crashedSubName,
                "Please send config file to support@tooling.example." & vbCrLf & vbCrLf &
                  "Exception message:" & vbCrLf &
                  ex.Message,
                "Line causing the problem: " & vbCrLf &
                  text_line & vbCrLf & "---" & vbCrLf &
                  ex.ToString)
            ' After the dialog, the 10011 message is logged and the routine returns normally,
            ' keeping the entries it had already added.
            MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).messagesEnh.Add(New MessageItem(10011, "Exception catch parsing file " & crashedSubName))
        End Try
    End Sub
    ''' <summary>
    ''' Fills the controller's Fans list and Temperature from environment output by searching for
    ''' keywords, not columns. Lines holding both "Switch" and "FAN" become switch fans, and lines
    ''' holding "PS-" and "FAN" become power-supply fans. A "SYSTEM TEMPERATURE" line sets the
    ''' temperature, and every other line is ignored.
    ''' </summary>
    Private Sub GetShowEnv()

        Dim fan As ngwc_mem_struct.ngFan
        Dim temp As Integer
        Dim temp2 As Integer

        Try
            Do
                Readline()

                If InStr(text_line, "*** show ") > 0 Or InStr(text_line, "------------------ s") > 0 Then
                    Return
                End If

                temp = InStr(text_line, "Switch")
                temp2 = InStr(text_line, "FAN")

                If temp > 0 And temp2 > 0 Then
                    fan = New ngwc_mem_struct.ngFan
                    ' The switch and fan numbers are the two characters after "Switch " and "FAN "
                    ' (7 and 4 past where each keyword starts), so a one-digit number keeps
                    ' whatever character follows it.
                    fan.SwitchNum = Mid(text_line, temp + 7, 2)
                    fan.FanNum = Mid(text_line, temp2 + 4, 2)
                    fan.SwitchNum = Mid(text_line, temp + 7, 2)
                    ' The status is everything after the first " is "; without one, the fan is not
                    ' stored and a 10013 message is logged instead.
                    temp = InStr(text_line, " is ")
                    If temp > 0 Then
                        fan.status = Mid(text_line, temp + 4)
                        fan.type = "Switch fan"
                        MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).Fans.Add(fan)
                    Else
                        MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).messagesenh.Add(New MessageItem(10013, "Line parsing error,  value not found (check config file). Text causing the problem: " & text_line))
                    End If
                Else
                    temp = InStr(text_line, "PS-")
                    ' temp2 still holds the position of "FAN" found above, so a "PS-" line with no
                    ' "FAN" is ignored.
                    If temp > 0 And temp2 > 0 Then
                        fan = New ngwc_mem_struct.ngFan
                        ' Only one character after "PS-" is taken as the fan number, and the
                        ' status starts 7 characters past the "P".
                        fan.FanNum = Mid(text_line, temp + 3, 1)
                        fan.status = Mid(text_line, temp + 7)
                        fan.type = "PS fan"
                        MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).Fans.Add(fan)
                    Else
                        temp = InStr(text_line, "SYSTEM TEMPERATURE")
                        If temp > 0 Then
                            'expect temperature to be the only value here (no info in the show tech)
                            MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).Temperature = Mid(text_line, temp + 22)
                            ' "SYSTEM TEMPERATURE" is 18 characters, so the value starts 4 past
                            ' the label. SectionEnv is set only here, so a section with fans but
                            ' no temperature line leaves it unset.
                            MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).SectionEnv = True
                        End If
                    End If
                End If
            Loop While Not EndofFile
            MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).messagesenh.Add(New MessageItem(10006, "Error: Section delimiter not found. Reached end of file in Show Env"))
        Catch ex As Exception
            Dim crashedSubName As String
            Dim st As New StackTrace
            Dim sf As StackFrame
            sf = st.GetFrame(0)
            crashedSubName = sf.GetMethod().Name()
            ' Same handling as in the vlan reader: the dialog, then a 10011 message holding this
            ' routine's name.
            ErrorBox.notify("Parsing Error",
                "Error on " + crashedSubName,
                "Please send config file to support@tooling.example." & vbCrLf & vbCrLf &
                  "Exception message:" & vbCrLf &
                  ex.Message,
                "Line causing the problem: " & vbCrLf &
                  text_line & vbCrLf & "---" & vbCrLf &
                  ex.ToString)
            MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).messagesEnh.Add(New MessageItem(10011, "Exception catch parsing file " & crashedSubName))
        End Try
    End Sub

    ''' <summary>
    ''' Collects interface blocks into the Interfaces list. Each line containing "line protocol is"
    ''' starts a new interface, and the detail lines after it fill in that pending object. The
    ''' object is added only when the next header, the section end or the end of file arrives.
    ''' bStartup marks that an interface is pending, so the first header does not add an empty
    ''' entry.
    ''' </summary>
    Private Sub GetShowInterfaces()

        Dim intface As ngwc_mem_struct.ngInterface
        Dim temp As Integer
        Dim section As String
        Dim temp2 As Integer
        Dim bStartup As Boolean

        Try
            bStartup = False
            Do
                Readline()

                If InStr(text_line, "*** show ") > 0 Or InStr(text_line, "------------------ s") > 0 Then
                    If bStartup = True Then
                        MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).Interfaces.Add(intface)
                    End If
                    ' Count also includes interfaces already in the list before this section;
                    ' SectionVersion is set on this path only and not when the file runs out.
                    If MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).Interfaces.Count > 0 Then
                        'Interfaces is what the software wants to see.
                        MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).SectionVersion = True
                    End If
                    Return
                End If

                temp2 = InStr(text_line, "line protocol is")
                If temp2 > 0 Then
                    If bStartup = True Then
                        ' The previous interface must be stored before intface is replaced, or its
                        ' details would be lost.
                        MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).Interfaces.Add(intface)
                    Else
                        bStartup = True
                    End If
                    intface = New ngwc_mem_struct.ngInterface
                    temp = InStr(text_line, " is ")
                    'Status text is already "normalized", no need to reduce complexity.
                    If temp > 0 Then
                        ' The state runs from the character after the first " is " up to two
                        ' characters before "line protocol is", which drops the ", " separator.
                        ' For "Gi1/0/1 is up, line protocol is up", temp is 8 and temp2 is 16, so
                        ' Mid takes 2 characters starting at column 12.
                        intface.InterfaceState = Mid(text_line, temp + 4, temp2 - temp - 6)
                        ' LineProtocol is the text after the 17-character "line protocol is ", and
                        ' the name is everything before the first " is ".
                        intface.LineProtocol = Mid(text_line, temp2 + 17)
                        intface.name = Mid(text_line, 1, temp - 1)
                    Else
                        'something went wrong
                        'nada needed, we have the checks afterwards for important variables
                        MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).messagesenh.Add(New MessageItem(10013, "Line parsing error,  value not found (check config file). Text causing the problem: " & text_line))
                    End If
                End If

                ' A header line begins with the interface name, so it matches none of these
                ' two-space indented prefixes and passes through unchanged.
                section = Microsoft.VisualBasic.Left(text_line, 14)
                Select Case section
                    Case "  Hardware is "
                        temp2 = InStr(text_line, " is ")
                        ' The type runs from after " is " to ", ad", and the MAC is the 14
                        ' characters starting 13 columns past that comma. With no ", ad", the type
                        ' runs to the end of the line and mac stays unset.
                        temp = InStr(text_line, ", ad")
                        If temp2 > 0 Then
                            If temp > 0 Then
                                intface.type = Mid(text_line, temp2 + 4, temp - temp2 - 4)
                                intface.mac = Mid(text_line, temp + 13, 14)
                            Else
                                intface.type = Mid(text_line, temp2 + 4)
                            End If
                        Else
                            'something went wrong
                            'nada needed, we have the checks afterwards for important variables
                            MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).messagesenh.Add(New MessageItem(10013, "Line parsing error,  value not found (check config file). Text causing the problem: " & text_line))
                        End If
                    Case "  Internet add"
                        temp2 = InStr(text_line, " is ")
                        temp = InStr(text_line, "/")
                        If temp > 0 And temp2 > 0 Then
                            intface.ip = Mid(text_line, temp2 + 4, temp - temp2 - 4)
                            intface.mask = BitsToMask(Mid(text_line, temp + 1))
                        Else
                            If InStr(text_line, "DHCP") > 0 Then
                                'IP is dynamically assigned, we will not be able to get it from "show run"
                                intface.ip = "DHCP"
                            Else
                                'something went wrong
                                'nada needed, we have the checks afterwards for important variables
                                MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).messagesenh.Add(New MessageItem(10013, "Line parsing error,  value not found (check config file). Text causing the problem: " & text_line))
                            End If
                        End If
                    Case "  Description:"
                        temp2 = InStr(text_line, ": ")
                        If temp2 > 0 Then
                            ' The description is everything after the first ": ", so colons inside
                            ' it are kept.
                            intface.description = Mid(text_line, temp2 + 2)
                        Else
                            'something went wrong
                            'nada needed, we have the checks afterwards for important variables
                            MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).messagesenh.Add(New MessageItem(10013, "Line parsing error,  value not found (check config file). Text causing the problem: " & text_line))
                        End If
                    Case "  Input queue:"
                        ' The size lies between "ue: " and the first "/", the max between the
                        ' first and second "/", and OutDrops is the text after the first "drops:".
                        ' Without a second "/", Mid gets a negative length and throws, and the
                        ' Catch handles it.
                        temp2 = InStr(text_line, "ue: ")
                        temp = InStr(text_line, "/")
                        If temp2 > 0 And temp > 0 Then
                            intface.InQueueSize = Mid(text_line, temp2 + 4, temp - temp2 - 4)
                            temp2 = InStr(temp + 1, text_line, "/")
                            intface.InQueueMax = Mid(text_line, temp + 1, temp2 - temp - 1)
                            temp2 = InStr(text_line, "drops:")
                            intface.OutDrops = Mid(text_line, temp2 + 6)
                        Else
                            'something went wrong
                            'nada needed, we have the checks afterwards for important variables
                            MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).messagesenh.Add(New MessageItem(10013, "Line parsing error,  value not found (check config file). Text causing the problem: " & text_line))
                        End If
                    Case "  Output queue"
                        temp2 = InStr(text_line, "ue: ")
                        temp = InStr(text_line, "/")
                        If temp2 > 0 And temp > 0 Then
                            intface.OutQueueSize = Mid(text_line, temp2 + 4, temp - temp2 - 4)
                            ' The max runs from the first "/" to the next "("; if no "(" follows,
                            ' the negative length makes Mid throw into the Catch.
                            temp2 = InStr(temp + 1, text_line, "(")
                            intface.OutQueueMax = Mid(text_line, temp + 1, temp2 - temp - 1)
                        Else
                            'something went wrong
                            'nada needed, we have the checks afterwards for important variables
                            MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).messagesenh.Add(New MessageItem(10013, "Line parsing error,  value not found (check config file). Text causing the problem: " & text_line))
                        End If
                End Select

            Loop While Not EndofFile
            'the pending last interface is stored here when no section header followed
            If bStartup = True Then
                MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).Interfaces.Add(intface)
            End If

            ' This is logged even though the pending interface was just stored.
            MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).messagesenh.Add(New MessageItem(10006, "Error: Section delimiter not found. Reached end of file in Show Interfaces"))

        Catch ex As Exception
            Dim crashedSubName As String
            Dim st As New StackTrace
            Dim sf As StackFrame
            sf = st.GetFrame(0)
            crashedSubName = sf.GetMethod().Name()
            ' Same handling as in the other readers: the dialog, then a 10011 message holding this
            ' routine's name.
            ErrorBox.notify("Parsing Error",
                "Error on " + crashedSubName,
                "Please send config file to support@tooling.example." & vbCrLf & vbCrLf &
                  "Exception message:" & vbCrLf &
                  ex.Message,
                "Line causing the problem: " & vbCrLf &
                  text_line & vbCrLf & "---" & vbCrLf &
                  ex.ToString)
            MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).messagesEnh.Add(New MessageItem(10011, "Exception catch parsing file " & crashedSubName))
        End Try
    End Sub

    ''' <summary>
    ''' Every non-empty line overwrites clock, so the last one before the next header wins. If the
    ''' section has only blank lines, clock and SectionClock stay unset.
    ''' </summary>
    Private Sub GetShowClock()

        Try
            Do
                Readline()

                If InStr(text_line, "*** show ") > 0 Or InStr(text_line, "------------------ s") > 0 Then
                    Return
                End If
                If text_line <> "" Then
                    MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).clock = Trim(text_line)
                    MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).SectionClock = True
                End If

            Loop While Not EndofFile

            MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).messagesenh.Add(New MessageItem(10006, "Error: Section delimiter not found. Reached end of file in Show Clock"))
        Catch ex As Exception
            Dim crashedSubName As String
            Dim st As New StackTrace
            Dim sf As StackFrame
            sf = st.GetFrame(0)
            crashedSubName = sf.GetMethod().Name()
            ' Same handling as in the other readers: the dialog, then a 10011 message holding this
            ' routine's name.
            ErrorBox.notify("Parsing Error",
                "Error on " + crashedSubName,
                "Please send config file to support@tooling.example." & vbCrLf & vbCrLf &
                  "Exception message:" & vbCrLf &
                  ex.Message,
                "Line causing the problem: " & vbCrLf &
                  text_line & vbCrLf & "---" & vbCrLf &
                  ex.ToString)
            MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).messagesEnh.Add(New MessageItem(10011, "Exception catch parsing file " & crashedSubName))
        End Try
    End Sub


#End Region

End Module
