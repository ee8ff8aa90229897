' Reads the remote LAN section of a controller configuration text one line at a time. It fills a
' wlan record from fixed-width "label.... value" lines and appends each finished record, tagged as
' type 2, to the current controller. It shares state with the rest of the parsefile module and the
' main form: text_line holds the line being examined, parser advances it, CurrentSection receives
' the header that ended this section, and MDIMain.CurrentConfigSet.controllers supplies the
' controller that takes both records and diagnostic messages. A record is completed when the next
' identifier or a section header arrives, and that header line is left in text_line rather than
' consumed.
Option Strict Off
Option Explicit On

Partial Module parsefile

    ''' <summary>
    ''' Returns 0 when a following section header ends the remote LAN block, 2 when a "System
    ''' Inventory" line appears first, and -1 on an exception or when the file runs out. It expects
    ''' text_line to already hold the first line of the section on entry, because the loop examines
    ''' it before the first Readline call.
    ''' </summary>
    Function GetRlans()
        Dim Status As Object = 0
        Dim textline As String
        ' Accumulates the fields of the remote LAN being read. A nonzero id is the only test for
        ' whether a record is pending, so fields read before any identifier line stay on this
        ' instance and are kept if an id arrives later.
        Dim addwlan As New wlan
        ' x is the value length measured from column 51, and y is the column where the value
        ' begins after the dot leader.
        Dim x As Integer
        Dim y As Integer
        ' z holds the position of the unit word on the idle timeout and threshold lines, which
        ' bounds those values.
        Dim z As Integer

        Try
            Do
                ' The first 24 characters serve as the Select Case key, so labels are matched
                ' together with their padding dots. Longer labels are cut off, which is why some
                ' Case strings end mid-word.
                textline = Left(text_line, 24)
                ' Value length assuming the value starts in column 51: a 55-character line gives x
                ' = 5, which covers columns 51 to 55. A result of zero or less means nothing lies
                ' past column 50.
                x = Len(text_line) - 50
                ' InStr returns the 1-based start of the first "..... " run, or 0 when there is
                ' none, and adding 6 steps over the five dots and the space. For a label padded
                ' with dots through column 49 with a space in column 50, the match starts at 45
                ' and y becomes 51.
                y = InStr(text_line, "..... ")

                If y > 0 Then
                    y = y + 6
                End If

                ' A line whose key matches no Case falls through untouched and is passed over by
                ' the Readline below.
                Select Case textline
                ' A WLAN header ends the remote LAN block. Any pending record is flushed first,
                ' then the header is stored in CurrentSection and the function returns 0 without
                ' reading on.
                Case "WLAN Identifier........."
                    If addwlan.id <> 0 Then
                        addwlan.type = 2
                        ' The controller collection is indexed by its Count to reach the
                        ' controller currently being filled. RLANs is raised so that controller is
                        ' flagged as holding remote LANs.
                        MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).WLANs.Add(addwlan)
                        MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).RLANs = True
                        addwlan = New wlan
                    End If

                    CurrentSection = text_line

                    GetRlans = 0
                    Exit Function
                ' A new identifier closes the previous remote LAN, so consecutive blocks each
                ' become their own record before the new id is read.
                Case "Remote LAN Identifier..."
                    If addwlan.id <> 0 Then
                        addwlan.type = 2
                        MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).wlans.Add(addwlan)
                        MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).RLANs = True
                        addwlan = New wlan
                    End If
                    ' The two fallbacks below recur in most cases. A short line logs
                    ' Parser_Line_Short and reads a single character, and a line without a dot
                    ' leader logs Parser_Line_No_Value and assumes column 51. Both only log, and
                    ' parsing continues.
                    If x < 1 Then
                        MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(MsgEnum.Parser_Line_Short, "Line parsing error, too short (check config file). Text causing the problem: " & text_line))
                        x = 1
                    End If
                    If y < 1 Then
                        MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(MsgEnum.Parser_Line_No_Value, "Line parsing error,  value not found (check config file). Text causing the problem: " & text_line))
                        y = 51
                    End If
                    ' Mid copies x characters starting at column y, and Option Strict Off lets the
                    ' text convert into id implicitly. The length still comes from column 51, so a
                    ' y other than 51 shifts the window.
                    addwlan.id = Mid(text_line, y, x)

                Case "Profile Name............"
                    If x < 1 Then
                        MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(MsgEnum.Parser_Line_Short, "Line parsing error, too short (check config file). Text causing the problem: " & text_line))
                        x = 1
                    End If
                    If y < 1 Then
                        MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(MsgEnum.Parser_Line_No_Value, "Line parsing error,  value not found (check config file). Text causing the problem: " & text_line))
                        y = 51
                    End If
                    addwlan.profile = Mid(text_line, y, x)

                Case "Status.................."
                    If x < 1 Then
                        MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(MsgEnum.Parser_Line_Short, "Line parsing error, too short (check config file). Text causing the problem: " & text_line))
                        x = 1
                    End If
                    If y < 1 Then
                        MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(MsgEnum.Parser_Line_No_Value, "Line parsing error,  value not found (check config file). Text causing the problem: " & text_line))
                        y = 51
                    End If
                    ' Only the first character of the value is tested: a value starting with "E"
                    ' sets status to True, and anything else, including a blank, sets False.
                    If Mid(text_line, y, 1) = "E" Then
                        addwlan.status = True
                    Else
                        addwlan.status = False
                    End If

                Case "MAC Filtering..........."
                    If x < 1 Then
                        MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(MsgEnum.Parser_Line_Short, "Line parsing error, too short (check config file). Text causing the problem: " & text_line))
                        x = 1
                    End If
                    If y < 1 Then
                        MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(MsgEnum.Parser_Line_No_Value, "Line parsing error,  value not found (check config file). Text causing the problem: " & text_line))
                        y = 51
                    End If
                    If Mid(text_line, y, 1) = "E" Then
                        addwlan.MACFilter = True
                    Else
                        addwlan.MACFilter = False
                    End If


                ' This key keeps a trailing space because the label fills 23 characters, so column
                ' 24 must also be a space for the line to match.
                Case "DHCP Address Assignment "
                    If x < 1 Then
                        MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(MsgEnum.Parser_Line_Short, "Line parsing error, too short (check config file). Text causing the problem: " & text_line))
                        x = 1
                    End If
                    If y < 1 Then
                        MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(MsgEnum.Parser_Line_No_Value, "Line parsing error,  value not found (check config file). Text causing the problem: " & text_line))
                        y = 51

                    End If
                    If Mid(text_line, y, 1) = "E" Then
                        addwlan.DHCPReq = True
                    Else
                        addwlan.DHCPReq = False
                    End If

                Case "AAA Policy Override....."
                    If x < 1 Then
                        MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(MsgEnum.Parser_Line_Short, "Line parsing error, too short (check config file). Text causing the problem: " & text_line))
                        x = 1
                    End If
                    If y < 1 Then
                        MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(MsgEnum.Parser_Line_No_Value, "Line parsing error,  value not found (check config file). Text causing the problem: " & text_line))
                        y = 51

                    End If
                    If Mid(text_line, y, 1) = "E" Then
                        addwlan.AAAOverride = True
                        ' An enabled override on any remote LAN also marks the whole controller.
                        ' This branch never clears the controller flag, so one enabled record
                        ' keeps it True.
                        MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).AAAOverride = True
                    Else
                        addwlan.AAAOverride = False
                    End If

                Case "Session Timeout........."
                    If x < 1 Then
                        MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(MsgEnum.Parser_Line_Short, "Line parsing error, too short (check config file). Text causing the problem: " & text_line))
                        x = 1
                    End If
                    If y < 1 Then
                        MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(MsgEnum.Parser_Line_No_Value, "Line parsing error,  value not found (check config file). Text causing the problem: " & text_line))
                        y = 51

                    End If
                    ' Reads from the fixed column 51 instead of y, and Val converts the leading
                    ' digits, giving 0 when the text there is not numeric. The y fallback above
                    ' therefore has no effect on this value.
                    addwlan.SessionTimeout = Val(Mid(text_line, 51, x))

                Case "Exclusionlist Timeout..."
                    If x < 1 Then
                        MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(MsgEnum.Parser_Line_Short, "Line parsing error, too short (check config file). Text causing the problem: " & text_line))
                        x = 1
                    End If
                    If y < 1 Then
                        MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(MsgEnum.Parser_Line_No_Value, "Line parsing error,  value not found (check config file). Text causing the problem: " & text_line))
                        y = 51

                    End If
                    ' Uses the same fixed-column Val conversion as the session timeout, so
                    ' non-numeric text yields 0.
                    addwlan.ExclusionTimer = Val(Mid(text_line, 51, x))

                Case "Interface..............."
                    If x < 1 Then
                        MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(MsgEnum.Parser_Line_Short, "Line parsing error, too short (check config file). Text causing the problem: " & text_line))
                        x = 1
                    End If
                    If y < 1 Then
                        MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(MsgEnum.Parser_Line_No_Value, "Line parsing error,  value not found (check config file). Text causing the problem: " & text_line))
                        y = 51
                    End If
                    addwlan.InterfaceName = Mid(text_line, y, x)

                ' Indented sub-line of the security block, with the key cut at 24 characters. Only
                ' the y check is made because a single character is read, so the length of the
                ' line does not matter.
                Case "   Web Based Authenticat"
                    If y < 1 Then
                        MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(MsgEnum.Parser_Line_No_Value, "Line parsing error,  value not found (check config file). Text causing the problem: " & text_line))
                        y = 51

                    End If
                    If Mid(text_line, y, 1) = "E" Then
                        addwlan.WebAuth = True
                        z = 1
                    Else
                        addwlan.WebAuth = False
                    End If

                ' ACL names are taken from y to the end of the line with no length limit, so any
                ' trailing spaces in the line stay in the value.
                Case "        IPv4 ACL........"
                    If y < 1 Then
                        MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(MsgEnum.Parser_Line_No_Value, "Line parsing error,  value not found (check config file). Text causing the problem: " & text_line))
                        y = 51
                    End If
                    addwlan.ACLIPv4 = Mid(text_line, y)

                Case "        IPv6 ACL........"
                    If y < 1 Then
                        MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(MsgEnum.Parser_Line_No_Value, "Line parsing error,  value not found (check config file). Text causing the problem: " & text_line))
                        y = 51
                    End If
                    addwlan.ACLIPv6 = Mid(text_line, y)

                ' This key has only 17 characters, and Left returns the whole line when it is
                ' shorter than 24. It therefore matches only a line reading exactly "ACL
                ' Configuration" with nothing after it, and it then ends the block the same way as
                ' the WLAN header.
                Case "ACL Configuration"

                    If addwlan.id <> 0 Then
                        addwlan.type = 2
                        MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).wlans.Add(addwlan)
                        MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).RLANs = True
                        addwlan = New wlan
                    End If
                    CurrentSection = text_line

                    GetRlans = 0
                    Exit Function

                ' A guest LAN header also ends the remote LAN block, flushing the pending record
                ' and returning 0 with the header still in text_line.
                Case "Guest LAN Identifier...."

                    If addwlan.id <> 0 Then
                        addwlan.type = 2
                        MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).wlans.Add(addwlan)
                        MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).RLANs = True
                        addwlan = New wlan
                    End If
                    CurrentSection = text_line

                    GetRlans = 0
                    Exit Function

                Case "DHCP Server............."
                    If x < 1 Then
                        MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesenh.Add(New MessageItem(MsgEnum.Parser_Line_Short, "Line parsing error, too short (check config file). Text causing the problem: " & text_line))
                        x = 1
                    End If
                    If y < 1 Then
                        MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(MsgEnum.Parser_Line_No_Value, "Line parsing error,  value not found (check config file). Text causing the problem: " & text_line))
                        y = 51

                    End If
                    ' The DHCP server value runs from y to the end of the line, so whatever
                    ' follows the address is kept as well.
                    addwlan.DHCPServer = Mid(text_line, y)

                ' Both checks are made here even though only one character is read. A short line
                ' therefore logs a message while still being parsed by its first value character.
                Case "   Web-Passthrough......"
                    If x < 1 Then
                        MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(MsgEnum.Parser_Line_Short, "Line parsing error, too short (check config file). Text causing the problem: " & text_line))
                        x = 1
                    End If
                    If y < 1 Then
                        MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(MsgEnum.Parser_Line_No_Value, "Line parsing error,  value not found (check config file). Text causing the problem: " & text_line))
                        y = 51
                    End If
                    If Mid(text_line, y, 1) = "E" Then
                        addwlan.WebPasstrhough = True
                        z = 1
                    Else
                        addwlan.WebPasstrhough = False
                    End If

                ' No length check is made for this indented line. The first value character alone
                ' decides RadiusIntfOverride.
                Case "   Dynamic Interface...."
                    If y < 1 Then
                        MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(MsgEnum.Parser_Line_No_Value, "Line parsing error,  value not found (check config file). Text causing the problem: " & text_line))
                        y = 51

                    End If
                    If Mid(text_line, y, 1) = "E" Then
                        addwlan.RadiusIntfOverride = True
                        z = 1
                    Else
                        addwlan.RadiusIntfOverride = False
                    End If

                Case "AVC Visibilty..........."
                    If x < 1 Then
                        MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(MsgEnum.Parser_Line_Short, "Line parsing error, too short (check config file). Text causing the problem: " & text_line))
                        x = 1
                    End If
                    If y < 1 Then
                        MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(MsgEnum.Parser_Line_No_Value, "Line parsing error,  value not found (check config file). Text causing the problem: " & text_line))
                        y = 51

                    End If
                    If Mid(text_line, y, 1) = "E" Then
                        addwlan.AVC = True
                        z = 1
                    Else
                        addwlan.AVC = False
                    End If

                ' Profile, flow monitor and remote LAN ACL names below all read from y to the end
                ' of the line, so a name containing spaces is kept whole.
                Case "AVC Profile Name........"
                    If x < 1 Then
                        MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(MsgEnum.Parser_Line_Short, "Line parsing error, too short (check config file). Text causing the problem: " & text_line))
                        x = 1
                    End If
                    If y < 1 Then
                        MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(MsgEnum.Parser_Line_No_Value, "Line parsing error,  value not found (check config file). Text causing the problem: " & text_line))
                        y = 51

                    End If
                    addwlan.AVCProfile = Mid(text_line, y)

                Case "Flow Monitor Name......."
                    If x < 1 Then
                        MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(MsgEnum.Parser_Line_Short, "Line parsing error, too short (check config file). Text causing the problem: " & text_line))
                        x = 1
                    End If
                    If y < 1 Then
                        MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(MsgEnum.Parser_Line_No_Value, "Line parsing error,  value not found (check config file). Text causing the problem: " & text_line))
                        y = 51
                    End If
                    addwlan.FlowName = Mid(text_line, y)

                Case "Remote LAN ACL.........."
                    If x < 1 Then
                        MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(MsgEnum.Parser_Line_Short, "Line parsing error, too short (check config file). Text causing the problem: " & text_line))
                        x = 1
                    End If
                    If y < 1 Then
                        MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(MsgEnum.Parser_Line_No_Value, "Line parsing error,  value not found (check config file). Text causing the problem: " & text_line))
                        y = 51

                    End If
                    addwlan.RemoteLanACL = Mid(text_line, y)

                ' The label is cut at 24 characters, so any line starting with this text matches
                ' whatever the rest of the label says.
                Case "Maximum number of Associ"
                    If x < 1 Then
                        MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(MsgEnum.Parser_Line_Short, "Line parsing error, too short (check config file). Text causing the problem: " & text_line))
                        x = 1
                    End If
                    If y < 1 Then
                        MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(MsgEnum.Parser_Line_No_Value, "Line parsing error,  value not found (check config file). Text causing the problem: " & text_line))
                        y = 51

                    End If
                    ' Takes everything from y to the end of the line as the value, including any
                    ' text after the number.
                    addwlan.MaxClientsWlan = Mid(text_line, y)

                Case "Number of Active Clients"
                    If x < 1 Then
                        MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(MsgEnum.Parser_Line_Short, "Line parsing error, too short (check config file). Text causing the problem: " & text_line))
                        x = 1
                    End If
                    If y < 1 Then
                        MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(MsgEnum.Parser_Line_No_Value, "Line parsing error,  value not found (check config file). Text causing the problem: " & text_line))
                        y = 51

                    End If
                    ' Takes the active client count from y to the end of the line, the same way as
                    ' the maximum above.
                    addwlan.ActiveClients = Mid(text_line, y)

                Case "User Idle Timeout......."
                    If x < 1 Then
                        MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(MsgEnum.Parser_Line_Short, "Line parsing error, too short (check config file). Text causing the problem: " & text_line))
                        x = 1
                    End If
                    If y < 1 Then
                        MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(MsgEnum.Parser_Line_No_Value, "Line parsing error,  value not found (check config file). Text causing the problem: " & text_line))
                        y = 51
                    End If
                    ' The value runs from y up to the unit word. For "... 300 seconds" with y = 51
                    ' and "secon" at 55, Mid(text_line, 51, 4) yields "300 " with its trailing
                    ' space. If the unit word lies before y, z - y is negative, Mid raises
                    ' ArgumentException, and the Catch turns that into -1.
                    z = InStr(text_line, "secon")
                    ' When the unit word is missing, the error is logged and UserIdleTimeout keeps
                    ' whatever value it already had.
                    If z < 1 Then
                        MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(MsgEnum.Parser_Line_No_Value, "Line parsing error,  value not found (check config file). Text causing the problem: " & text_line))
                        y = 51
                    Else
                        addwlan.UserIdleTimeout = Mid(text_line, y, z - y)
                    End If

                Case "User Idle Threshold....."
                    If x < 1 Then
                        MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(MsgEnum.Parser_Line_Short, "Line parsing error, too short (check config file). Text causing the problem: " & text_line))
                        x = 1
                    End If
                    If y < 1 Then
                        MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(MsgEnum.Parser_Line_No_Value, "Line parsing error,  value not found (check config file). Text causing the problem: " & text_line))
                        y = 51

                    End If

                    ' Uses the same bounded read as the idle timeout, but ends before "Bytes":
                    ' "... 0 Bytes" with y = 51 and z = 53 gives "0 ".
                    z = InStr(text_line, "Bytes")
                    If z < 1 Then
                        MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(MsgEnum.Parser_Line_No_Value, "Line parsing error,  value not found (check config file). Text causing the problem: " & text_line))
                        y = 51
                    Else
                        addwlan.UserIdleThreshold = Mid(text_line, y, z - y)
                    End If

            End Select


            ' Checked for every line that did not already return. An inventory line means the
            ' remote LAN section had no closing header, so the current controller is marked
            ' Incomplete and a new controller is added to receive the data that follows. The
            ' function then returns 2 without reading past this line.
            If Left(text_line, 16) = "System Inventory" Then
                CurrentSection = ("System Inventory")
                MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(MsgEnum.Parser_Section_No_Delimeter, "Error: Incomplete config or section delimiter not found in rlan Section"))
                MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).Incomplete = True
                MDIMain.CurrentConfigSet.controllers.Add(New controller)
                GetRlans = 2
                Exit Function
            Else
                ' This is the only place the loop advances, so every Exit Function above leaves
                ' its triggering line in text_line.
                parser.Readline()
            End If
        Loop Until parser.EndofFile

    Catch ex As Exception
        ' Frame 0 of a new StackTrace is the current method, so mName holds this function's name
        ' for the messages.
        Dim mName = New System.Diagnostics.StackTrace().GetFrame(0).GetMethod().Name
        ' Shows the method name, the exception message, the offending line and the full exception
        ' text together.
        ErrorBox.notify("Parsing Error", "Error on " & mName, "Please send config file to parser-support@team.example." & vbNewLine & vbNewLine & "Exception message:" & vbNewLine & ex.Message, "Line causing the problem: " & vbNewLine & text_line & vbNewLine & "---" & vbNewLine & ex.ToString)

        ' Guards the index, because reading controllers(Count) on an empty collection would fail
        ' inside the handler itself.
        If MDIMain.CurrentConfigSet.controllers.Count > 0 Then
            MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(MsgEnum.Parser_Exception, "Exception catch parsing file " & mName))
        End If
        ' An exception ends the section parse with -1, the same code as running out of file.
        GetRlans = -1
        Exit Function
    End Try

    ' Reached only when the loop stops at end of file without meeting any section header or
    ' inventory line. The message goes to the current controller, and the function returns -1.
    MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(MsgEnum.Parser_No_Delimeter_End_Of_File, "Error: Section delimiter not found. Reached end of file in rlan Config"))
    GetRlans = -1
End Function

End Module
