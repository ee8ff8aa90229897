' Reads the System Information part of a text config dump one line at a time, matching the first
' 15 characters of each line against known labels and storing the value into the controller at
' index Count of MDIMain.CurrentConfigSet.controllers. It works through shared module state:
' text_line holds the current line, Readline replaces it with the next one, Peek checks the first
' character of the next line, EndofFile ends the scan, and CurrentSection records where a section
' boundary was found. Lines that cannot be split are logged as MessageItem entries on that
' controller and the scan goes on. The function returns 0 at a switch configuration header, 2 at a
' system inventory header or the show interface banner, and -1 after an exception or at end of
' file.
Partial Module parsefile


    ''' <summary>
    ''' The caller must have loaded text_line first, because the Do body examines the current line
    ''' before it calls Readline, so the line current at entry is parsed too.
    ''' </summary>
    Public Function GetSystemInformation()
        ' SystemInfo gathers the time fields across several lines and is only attached to the
        ' controller when the timezone location line arrives. position is scratch space that each
        ' Case overwrites.
        Dim SystemInfo As New SystemTimeInformation
        Dim position As Integer

        Try
            Do
                'Look for version, up-time, and other system information
                Select Case Left$(text_line, 15)
                    Case "Product Version"
                        ' Version is taken by fixed column: the 10 characters starting at column
                        ' 51, whatever the dotted leader looks like.
                        MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).Version = Mid$(text_line, 51, 10) 'Version      

                    Case "Internal Temper"
                        MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).Temperature = Val(Mid$(text_line, 51, 3))

                    Case "System Name...."
                        ' A run of dots followed by a space first matches "..... " at its last
                        ' five dots, so start + 6 is the first character of the value. With dots
                        ' in columns 12-45 and a space at 46, start is 41 and the value begins at
                        ' 47.
                        Dim start As Integer = InStr(text_line, "..... ")
                        If start > 1 Then
                            MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).Name = Mid$(text_line, start + 6)
                        End If

                    Case "Number of Activ"
                        ' The length Len - 50 takes everything from column 51 to the end. A line
                        ' shorter than 50 characters makes this length negative, which Mid$
                        ' rejects with an exception that the Catch below handles.
                        MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).ClientCount = Val(Mid$(text_line, 51, Len(text_line) - 50))

                    Case "Emergency Image", "Field Recovery "
                        MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).EmergencyImgVersion = Mid$(text_line, 51, 10)

                    Case "System Up Time."
                        Dim start As Integer = InStr(text_line, "..... ")

                        If start < 1 Then
                            ' 46 is the character code of a dot. The first 36 characters of the
                            ' current line are kept as the label and joined to the continuation
                            ' line, so the delimiter search can run on a single string.
                            If Peek() = 46 Then 'If next line begins with a dot then read it. There is no way to know how long UPTIME string is
                                Dim templine As String = text_line
                                Readline()
                                text_line = Mid$(templine, 1, 36) & text_line 'appends the second line
                                start = InStr(text_line, "..... ")
                                ' If the joined line still has no "..... ", InStr returns 0 and
                                ' start becomes 6, so the uptime is read from column 6.
                                start = start + 6
                                ' position is the count of characters from the value start to the
                                ' end of the line. For a 60-character joined line with the
                                ' delimiter at 30, start is 36 and position is 60 - 36 + 1 = 25.
                                position = Len(text_line) - start + 1
                            Else
                                MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10012, "Line parsing error, too short (check config file). Text causing the problem: " & text_line))
                                ' start stays 0 on this path, so the test further down skips the
                                ' UPtime assignment and only the message is recorded.
                                position = 1
                            End If

                        Else
                            start = start + 6

                            position = Len(text_line) - start + 1

                        End If

                        ' This branch is taken when the delimiter sits at the very end of the
                        ' line, because start then points one past the end and position works out
                        ' to 0.
                        If position < 1 Then
                            position = 35 'If cannot know then standard guess of uptime length
                        End If

                        If start > 0 Then
                            MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).UPtime = Mid$(text_line, start, position)
                        End If

                    Case "IP Address....."

                        ' The first ".. " is the last two dots of the leader plus the space, so
                        ' position + 3 lands on the value. The same pattern recurs in the Cases
                        ' below.
                        position = InStr(text_line, ".. ")
                        If position > 0 Then
                            MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).ManagementIP = Mid$(text_line, position + 3)
                        Else
                            MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10012, "Line parsing error, too short (check config file). Text causing the problem: " & text_line))
                        End If

                    Case "IPv6 Address..."

                        position = InStr(text_line, ".. ")
                        If position > 0 Then
                            MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).ManagementIPv6 = Mid$(text_line, position + 3)
                        Else
                            MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10012, "Line parsing error, too short (check config file). Text causing the problem: " & text_line))
                        End If

                    Case "RAID Volume Sta"
                        ' RAID is set as soon as the label is seen, even when the value cannot be
                        ' split. In that case "---" is stored instead of logging a message.
                        MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).RAID = True
                        position = InStr(text_line, ".. ")
                        If position > 0 Then
                            MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).oldRAIDStatus = Mid$(text_line, position + 3)
                        Else
                            MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).oldRAIDStatus = "---"
                        End If

                    Case "Drive 0........"

                        position = InStr(text_line, ".. ")
                        If position > 0 Then
                            MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).RAIDStatusDrive0 = Mid$(text_line, position + 3)
                        Else
                            MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10012, "Line parsing error, too short (check config file). Text causing the problem: " & text_line))
                        End If


                    Case "Drive 1........"

                        position = InStr(text_line, ".. ")
                        If position > 0 Then
                            MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).RAIDStatusDrive1 = Mid$(text_line, position + 3)
                        Else
                            MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10012, "Line parsing error, too short (check config file). Text causing the problem: " & text_line))
                        End If

                    Case "Redundancy Mode"

                        position = InStr(text_line, ".. ")
                        If position > 0 Then
                            MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).RedundancyMode = Mid$(text_line, position + 3)
                            ' The value is split on spaces with empty entries dropped, and at most
                            ' its first two words are kept, joined by one space. For example
                            ' "Active   Standby  extra" becomes "Active Standby". The raw
                            ' assignment above stays only if the value has no words.
                            Dim numremov() As String = Mid$(text_line, position + 3).Split(" ".ToCharArray(), StringSplitOptions.RemoveEmptyEntries)
                            If numremov.Length = 1 Then
                                MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).RedundancyMode = numremov(0)
                            ElseIf numremov.Length > 1 Then
                                MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).RedundancyMode = numremov(0) & " " & numremov(1)
                            End If
                        Else
                            MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10012, "Line parsing error, too short (check config file). Text causing the problem: " & text_line))
                        End If

                    Case "Local State...."

                        position = InStr(text_line, ".. ")
                        If position > 0 Then
                            ' ShowRedundancy is a flag on the whole config set rather than on one
                            ' controller, so a single controller with a local state line turns it
                            ' on.
                            MDIMain.CurrentConfigSet.ShowRedundancy = True
                            MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).RedudancyLocalState = Mid$(text_line, position + 3)
                        Else
                            MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10012, "Line parsing error, too short (check config file). Text causing the problem: " & text_line))
                        End If

                    Case "Peer State....."

                        position = InStr(text_line, ".. ")
                        If position > 0 Then
                            MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).RedudancyPeerState = Mid$(text_line, position + 3)
                        Else
                            MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10012, "Line parsing error, too short (check config file). Text causing the problem: " & text_line))
                        End If

                    Case "Redunadancy Sta"

                        position = InStr(text_line, ".. ")
                        If position > 0 Then
                            ' Only the 12 characters that follow the delimiter are kept, so any
                            ' longer text on this line is cut off.
                            MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).RedundancyState = Mid$(text_line, position + 3, 12)
                        Else
                            MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10012, "Line parsing error, too short (check config file). Text causing the problem: " & text_line))
                        End If

                    Case "Redundancy Mana"

                        position = InStr(text_line, ".. ")
                        If position > 0 Then
                            MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).RedudancyManagementIP = Mid$(text_line, position + 3)
                        Else
                            MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10012, "Line parsing error, too short (check config file). Text causing the problem: " & text_line))
                        End If

                    Case "Peer Redundancy"
                        ' InStr returns a position, and any non-zero position counts as True. So
                        ' lines whose text contains Port fill the peer port IP, and the rest fill
                        ' the peer management IP.
                        If InStr(text_line, "Port") Then
                            position = InStr(text_line, ".. ")
                            If position > 0 Then
                                MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).RedudancyPeerPortIP = Mid$(text_line, position + 3)
                            Else
                                MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10012, "Line parsing error, too short (check config file). Text causing the problem: " & text_line))
                            End If
                        Else
                            position = InStr(text_line, ".. ")
                            If position > 0 Then
                                MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).RedudancyPeerManagementIP = Mid$(text_line, position + 3)
                            Else
                                MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10012, "Line parsing error, too short (check config file). Text causing the problem: " & text_line))
                            End If
                        End If

                    Case "Redundancy Port"

                        position = InStr(text_line, ".. ")
                        If position > 0 Then
                            MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).RedudancyPortIP = Mid$(text_line, position + 3)
                        Else
                            MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10012, "Line parsing error, too short (check config file). Text causing the problem: " & text_line))
                        End If

                    Case "Firmware Versio" 'fus version

                        position = InStr(text_line, ".. ")
                        If position > 0 Then
                            MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).FUS = Mid$(text_line, position + 3)
                        Else
                            MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10012, "Line parsing error, too short (check config file). Text causing the problem: " & text_line))
                        End If

                    Case "    NTP Polling"

                        position = InStr(text_line, ".. ")
                        If position > 0 Then
                            ' Val reads only the leading number, so a value such as "64 seconds"
                            ' gives 64 and text with no leading digits gives 0.
                            MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).NTPPollingInterval = CInt(Val(Mid$(text_line, position + 3)))
                        Else
                            MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10012, "Line parsing error, too short (check config file). Text causing the problem: " & text_line))
                        End If

                    Case "AP Supplement B" 'Grabs first line, other lines are read by the function VersionCheck

                        ' Only the first bundle line is captured, from column 24. The empty check
                        ' stops a later line with the same label from overwriting it.
                        If MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).APbundle = "" Then
                            MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).APbundle = Mid$(text_line, 24)
                        End If

                    Case "     Index     "

                        ' This inner loop consumes the NTP server table row by row with its own
                        ' Readline calls, so the outer loop does not see these rows.
                        Do

                            ' A new NTP object is created on each pass, so every row added to the
                            ' list is a separate instance.
                            Dim NTPValue As New NTP

                            Readline()

                            ' Blank lines, the dashed separator under the header, paging prompts
                            ' containing "continue or" and the following Redundancy Info heading
                            ' are not treated as rows.
                            If Left$(text_line, 15) <> "Redundancy Info" And Left$(text_line, 15) <> "    -------  --" And text_line <> "" And InStr(text_line, "continue or") = 0 Then
                                Dim numremov() As String = text_line.Split(" ".ToCharArray(), StringSplitOptions.RemoveEmptyEntries)

                                ' Rows need at least five space-separated tokens: index, key
                                ' index, server, and then either two auth words (5 tokens) or two
                                ' status words plus two auth words (7 tokens).
                                If numremov.Length > 4 Then

                                    NTPValue.Index = CInt(Val(numremov(0)))
                                    NTPValue.KeyIndex = CInt(Val(numremov(1)))
                                    NTPValue.Server = numremov(2)
                                    Dim neg As String = numremov(3)
                                    If numremov.Length = 5 Then
                                        NTPValue.MsgAuthStatus = numremov(3) & " " & numremov(4)
                                        NTPValue.Status = "NA"
                                    ElseIf numremov.Length = 7 Then
                                        NTPValue.Status = numremov(3) & " " & numremov(4)
                                        NTPValue.MsgAuthStatus = numremov(5) & " " & numremov(6)
                                    Else
                                        MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10012, "Line parsing error, too short (check config file). Text causing the problem: " & text_line))
                                    End If

                                    ' The row is added whenever it had more than four tokens,
                                    ' including after the message for an unexpected count, in
                                    ' which case only Index, KeyIndex and Server are set.
                                    MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).NTP.Add(NTPValue)
                                End If
                            End If

                            ' The loop ends on the line that contains Redundancy. That line then
                            ' skips the outer Select, because the outer loop next runs only the
                            ' section checks and its own Readline.
                            If InStr(text_line, "Redundancy") > 0 Or EndofFile Then Exit Do

                        Loop

                    Case "Time..........."

                        position = InStr(text_line, ".. ")
                        If position > 0 Then
                            ' Time is held in SystemInfo, not on the controller, until the
                            ' timezone location line arrives.
                            SystemInfo.Time = Mid$(text_line, position + 3)
                        Else
                            MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10012, "Line parsing error, too short (check config file). Text causing the problem: " & text_line))
                        End If

                    Case "Timezone delta."

                        position = InStr(text_line, ".. ")
                        If position > 0 Then
                            SystemInfo.TimezoneDelta = Mid$(text_line, position + 3)
                        Else
                            MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10012, "Line parsing error, too short (check config file). Text causing the problem: " & text_line))
                        End If

                    Case "Timezone locati"

                        position = InStr(text_line, ".. ")
                        ' No delimiter check is made here. Without ".. ", position is 0 and the
                        ' value is taken from column 3.
                        SystemInfo.TimezoneLocation = Mid$(text_line, position + 3)
                        ' This attaches the gathered time, delta and location to the controller in
                        ' one step, so time lines that never reach a location line are not stored.
                        MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).TimeInfo = SystemInfo

                    Case "Switch Configur"

                        'Start a new switch
                        MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).index = MDIMain.CurrentConfigSet.controllers.Count
                        ' The function returns here without calling Readline, so text_line still
                        ' holds the switch configuration header for the caller. The 0 return marks
                        ' this as the normal end of the section.
                        CurrentSection = text_line
                        GetSystemInformation = 0
                        Exit Function

                    Case Else

                End Select

                'Check for section transitions
                If Left$(text_line, 16) = "System Inventory" Then
                    ' Reaching the inventory header without first seeing a switch configuration
                    ' line means this section had no closing delimiter. So the current controller
                    ' is flagged Incomplete, and a new controller is added so that later parsing
                    ' writes to a new entry at index Count.
                    CurrentSection = "System Inventory"

                    MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10001, "Error: Incomplete config or section delimiter not found in System Information Section"))
                    MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).Incomplete = True

                    MDIMain.CurrentConfigSet.controllers.Add(New controller)

                    GetSystemInformation = 2
                    Exit Function

                ElseIf text_line = "---------------Show Interface ---------------" Then
                    'End of all commands. Begin show information
                    CurrentSection = ""
                    ' Having more than one controller at this banner means earlier sections
                    ' already created extra entries, which triggers the warning code 10010.
                    If MDIMain.CurrentConfigSet.controllers.Count > 1 Then
                        MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10010, "Warning: Sh tech detected in file while parsing sh run-config"))
                    End If
                    GetSystemInformation = 2
                    Exit Function
                End If

                ' Advancing here, after both the Select and the section checks, means every line
                ' the Select handled without returning is left behind before the next test of
                ' EndofFile.
                Readline()

            Loop Until EndofFile


        Catch ex As Exception

            Dim st As New StackTrace()

            ' Frame 0 of a StackTrace built here is this method, so MethodName names the function
            ' that failed for both the dialog and the message.
            Dim sf As StackFrame = st.GetFrame(0)

            Dim MethodName As String = sf.GetMethod().Name

            ' The dialog shows the exception message and the current text_line, so the user can
            ' see which input line caused the failure.
            ErrorBox.notify("Parsing Error", "Error on " & MethodName, "Please send config file to parser-support@tools.example." & vbCrLf & vbCrLf & "Exception message:" & vbCrLf & ex.Message, "Line causing the problem: " & vbCrLf & text_line & vbCrLf & "---" & vbCrLf & ex.ToString)

            ' The Count check keeps the logging from indexing into an empty collection while
            ' handling an error.
            If MDIMain.CurrentConfigSet.controllers.Count > 0 Then
                MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10011, "Exception catch parsing file " & MethodName))
            End If
            Return -1

        End Try

        ' Control reaches this point only when EndofFile ends the loop before any section boundary
        ' returned, so the section was cut short by the end of input.
        MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10006, "Error: Section delimiter not found. Reached end of file in System Information"))
        Return -1

    End Function

End Module
