' Reads the advanced-configuration part of a controller text dump line by line and stores the
' values it recognises on the last controller in MDIMain.CurrentConfigSet.controllers. Both
' functions work on the shared text_line, move forward with Readline and stop when EndofFile is
' set. Each picks the line type from the first 22 characters of the line. A recognised section
' heading is left in CurrentSection without being consumed, so the caller can pass control to the
' next section. A "System Inventory" heading or a show-interface banner ends parsing of this
' controller early. The functions return 0 for a normal section end, 2 for an early stop and -1
' for end of file or an exception, and the error cases log a numbered MessageItem on the
' controller.
Partial Module parsefile

    ''' <summary>
    ''' Reads the EAP and EAPOL timeout and retry settings, starting with whatever line is already
    ''' in text_line, so the first line examined is the one the caller last read.
    ''' </summary>
    Function GetAdvancedConfig()
        'This procedure will get the advanced configuration in 8.2

        Try
            Dim temp As String
            While True
                ' Only the first 22 characters are compared, so each Case label is the truncated
                ' start of a setting name; "EAP-Request Max Retrie" matches the full setting line
                ' whatever dots and value follow it.
                temp = Left(text_line, 22)

                Select Case temp
                    Case "EAP-Identity-Request T"
                        Dim pos As Integer
                        ' InStr returns the first ".. ", which is the last two dots of the leader,
                        ' or 0 when there is none, and 0 is treated as a malformed line. For
                        ' "EAP-Request Timeout (s)...... 30", pos+2 lands on the space, Mid takes
                        ' " 30" (at most 5 characters), and Val skips the space and yields 30.
                        ' Values longer than four digits are cut by that 5-character window.
                        pos = InStr(text_line, ".. ")
                        If pos > 0 Then
                            ' Index Count addresses the last controller in the collection, the one
                            ' being filled for the configuration now being parsed; every write
                            ' below uses the same indexing.
                            MDIMain.CurrentConfigSet.controllers( _
                            MDIMain.CurrentConfigSet.controllers.Count).EAPIDRequestTimeout = Val(Mid(text_line, pos + 2, 5))
                        Else
                            ' Code 10012 marks a recognised setting line with no ".. " separator;
                            ' the loop carries on with the next line.
                            MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10012, "Line parsing error, too short (check config file). Text causing the problem: " & text_line))
                        End If
                    Case "EAP-Identity-Request M"
                        Dim pos As Integer
                        pos = InStr(text_line, ".. ")
                        If pos > 0 Then
                            MDIMain.CurrentConfigSet.controllers( _
                            MDIMain.CurrentConfigSet.controllers.Count).EAPIDRequestRetries = Val(Mid(text_line, pos + 2, 5))
                        Else
                            MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10012, "Line parsing error, too short (check config file). Text causing the problem: " & text_line))
                        End If
                    Case "EAP-Request Timeout (s"
                        Dim pos As Integer
                        pos = InStr(text_line, ".. ")
                        If pos > 0 Then
                            MDIMain.CurrentConfigSet.controllers( _
                            MDIMain.CurrentConfigSet.controllers.Count).EAPRequestTimeout = Val(Mid(text_line, pos + 2, 5))
                        Else
                            MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10012, "Line parsing error, too short (check config file). Text causing the problem: " & text_line))
                        End If
                    Case "EAP-Request Max Retrie"
                        Dim pos As Integer
                        pos = InStr(text_line, ".. ")
                        If pos > 0 Then
                            MDIMain.CurrentConfigSet.controllers( _
                            MDIMain.CurrentConfigSet.controllers.Count).EAPRequestRetries = Val(Mid(text_line, pos + 2, 5))
                        Else
                            MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10012, "Line parsing error, too short (check config file). Text causing the problem: " & text_line))
                        End If
                    Case "EAPOL-Key Timeout (mil"
                        Dim pos As Integer
                        pos = InStr(text_line, ".. ")
                        If pos > 0 Then
                            MDIMain.CurrentConfigSet.controllers( _
                            MDIMain.CurrentConfigSet.controllers.Count).EAPoLTimeout = Val(Mid(text_line, pos + 2, 5))
                        Else
                            MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10012, "Line parsing error, too short (check config file). Text causing the problem: " & text_line))
                        End If

                    Case "EAPOL-Key Max Retries."
                        Dim pos As Integer
                        pos = InStr(text_line, ".. ")
                        If pos > 0 Then
                            MDIMain.CurrentConfigSet.controllers( _
                            MDIMain.CurrentConfigSet.controllers.Count).EAPoLRetries = Val(Mid(text_line, pos + 2, 5))
                        Else
                            MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10012, "Line parsing error, too short (check config file). Text causing the problem: " & text_line))
                        End If
                    ' These headings mean the advanced section is over; the heading is stored in
                    ' CurrentSection and 0 is returned without calling Readline, so the caller
                    ' still sees this line.
                    Case "Interface Configuratio"
                        CurrentSection = text_line
                        Return 0
                    Case "Location Configuration"
                        CurrentSection = text_line
                        Return 0

                        ' New format in 8.5
                    Case "Advanced Hotspot Comma"
                        ' The hotspot heading is handed back through CurrentSection in the same
                        ' way, so its lines are not read as EAP settings here.
                        CurrentSection = text_line
                        Return 0
                    ' Unrecognised lines land here and are skipped unless they mark the start of
                    ' another output block.
                    Case Else
                        ' A "System Inventory" heading means the next dump has started without the
                        ' expected delimiter. The current controller is flagged Incomplete with
                        ' error 10001, and a new controller is appended so later writes at index
                        ' Count go to it. Return value 2 tells the caller to stop this section.
                        If Left(text_line, 16) = "System Inventory" Then
                            CurrentSection = "System Inventory"
                            MDIMain.CurrentConfigSet.controllers( _
                                           MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10001, "Error: Incomplete config or section delimiter not found in Advanced Section"))
                            MDIMain.CurrentConfigSet.controllers( _
                                           MDIMain.CurrentConfigSet.controllers.Count).Incomplete = True
                            MDIMain.CurrentConfigSet.controllers.Add(New controller)
                            Return 2
                        End If
                        ' This banner signals show tech output rather than a plain running config;
                        ' CurrentSection is cleared, warning 10010 is logged, and 2 is returned
                        ' without adding a controller.
                        If text_line = "---------------Show Interface ---------------" Then
                            CurrentSection = ""
                            MDIMain.CurrentConfigSet.controllers( _
                            MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10010, "Warning: Sh tech detected in file while parsing sh run-config"))
                            Return 2
                        End If
                End Select

                ' Readline is only reached for lines that did not end the section, so the section
                ' is consumed one line at a time; the EndofFile check then leads to the
                ' end-of-file error below.
                Readline()
                If EndofFile Then Exit While
            End While
        Catch ex As Exception
            ' Frame 0 of a new StackTrace is this function, so m holds its own name for the error
            ' box and the log entry.
            Dim e As New StackTrace
            Dim m As String = e.GetFrame(0).GetMethod.Name
            ErrorBox.notify("Parsing Error", "Error on " & m, "Please send config file to parser-support@mail.example." & vbNewLine & vbNewLine & "Exception message:" & vbNewLine & ex.Message, _
                            "Line causing the problem: " & vbNewLine & text_line & vbNewLine & "---" & vbNewLine & ex.ToString)
            ' The Count check avoids indexing an empty collection; the error box has already been
            ' shown either way.
            If MDIMain.CurrentConfigSet.controllers.Count > 0 Then
                MDIMain.CurrentConfigSet.controllers( _
                MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10011, "Exception catch parsing file " & m))
            End If
            Return -1
        End Try
        ' Reached only when the file ends before any delimiter; code 10006 is logged and -1 is
        ' returned, as on the exception path.
        MDIMain.CurrentConfigSet.controllers( _
                    MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10006, "Error: Section delimiter not found. Reached end of file in Advanced Config"))
        Return (-1)

    End Function
    ''' <summary>
    ''' Collects the hotspot settings into a new Hotspot object and attaches it to the current
    ''' controller, using the same 22-character matching, return codes and early-stop rules as
    ''' GetAdvancedConfig.
    ''' </summary>
    Function GetAdvancedHotspot()
        Dim t As Hotspot = New Hotspot
        Try
            While True
                Select Case Left(text_line, 22)
                    Case "ANQP 4-way state......"
                        Dim pos As Integer = InStr(text_line, ".. ")
                        If pos > 0 Then
                            ' The presence of an ANQP 4-way state line is what marks the hotspot
                            ' as enabled on t.
                            t.hotspotEnabled = True
                            ' Unlike the EAP values, these settings are kept as text: Mid from
                            ' pos+3 starts just past ".. " and takes the rest of the line.
                            t.ANQP4WayState = Mid(text_line, pos + 3)
                        Else
                            MDIMain.CurrentConfigSet.controllers( _
                                            MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10012, "Line parsing error, too short (check config file). Text causing the problem: " & text_line))
                        End If
                    Case "GARP Broadcast state: "
                        Dim pos As Integer = InStr(text_line, ".. ")
                        If pos > 0 Then
                            t.GARP = Mid(text_line, pos + 3)
                        Else
                            MDIMain.CurrentConfigSet.controllers( _
                                            MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10012, "Line parsing error, too short (check config file). Text causing the problem: " & text_line))
                        End If

                    Case "GAS request rate limit"
                        Dim pos As Integer = InStr(text_line, ".. ")
                        If pos > 0 Then
                            t.GAS = Mid(text_line, pos + 3)
                        Else
                            MDIMain.CurrentConfigSet.controllers( _
                                            MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10012, "Line parsing error, too short (check config file). Text causing the problem: " & text_line))
                        End If
                    Case "ANQP comeback delay in"
                        Dim pos As Integer = InStr(text_line, ".. ")
                        If pos > 0 Then
                            ' Val reads digits up to the first non-numeric character and CInt
                            ' rounds the Double, so a value such as "5 sec" gives 5.
                            t.ANQPComeback = CInt(Val(Mid(text_line, pos + 3)))
                            ' t is attached to the controller only here, so if the comeback-delay
                            ' line is missing, the settings gathered in t are not stored on the
                            ' controller.
                            MDIMain.CurrentConfigSet.controllers( _
                                           MDIMain.CurrentConfigSet.controllers.Count).hotspot = t
                        Else
                            MDIMain.CurrentConfigSet.controllers( _
                                            MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10012, "Line parsing error, too short (check config file). Text causing the problem: " & text_line))
                        End If

                    ' Unlike GetAdvancedConfig, only these two headings end the hotspot section
                    ' normally.
                    Case "Location Configuration", "Interface Configuratio"
                        CurrentSection = text_line
                        Return 0

                    Case Else
                        If Left(text_line, 16) = "System Inventory" Then
                            CurrentSection = "System Inventory"
                            MDIMain.CurrentConfigSet.controllers( _
                                           MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10001, "Error: Incomplete config or section delimiter not found in Advanced Section"))
                            MDIMain.CurrentConfigSet.controllers( _
                                           MDIMain.CurrentConfigSet.controllers.Count).Incomplete = True
                            MDIMain.CurrentConfigSet.controllers.Add(New controller)
                            Return 2
                        End If
                        If text_line = "---------------Show Interface ---------------" Then
                            CurrentSection = ""
                            MDIMain.CurrentConfigSet.controllers( _
                            MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10010, "Warning: Sh tech detected in file while parsing sh run-config"))
                            Return 2
                        End If
                End Select

                ' Same loop advance and end-of-file exit as in GetAdvancedConfig.
                Readline()
                If EndofFile Then Exit While
            End While
        Catch ex As Exception
            Dim e As New StackTrace
            Dim m As String = e.GetFrame(0).GetMethod.Name
            ErrorBox.notify("Parsing Error", "Error on " & m, "Please send config file to parser-support@mail.example." & vbNewLine & vbNewLine & "Exception message:" & vbNewLine & ex.Message, _
                            "Line causing the problem: " & vbNewLine & text_line & vbNewLine & "---" & vbNewLine & ex.ToString)
            If MDIMain.CurrentConfigSet.controllers.Count > 0 Then
                MDIMain.CurrentConfigSet.controllers( _
                MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10011, "Exception catch parsing file " & m))
            End If
            Return -1
        End Try
        ' The end-of-file entry reuses the "Advanced Config" text and code 10006, so the log does
        ' not show which of the two sections was open.
        MDIMain.CurrentConfigSet.controllers( _
                    MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10006, "Error: Section delimiter not found. Reached end of file in Advanced Config"))
        Return (-1)


    End Function
End Module
