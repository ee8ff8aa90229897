' Parses the custom web authentication section of a controller configuration text and stores the
' values on the controller currently being filled in MDIMain.CurrentConfigSet. The single function
' reads lines through the shared parser object, starting with whatever line is already loaded. It
' stops when it sees the header of a following section, a system inventory line, a show interface
' marker, or the end of the file. Controller-wide settings are taken until a configuration header
' line appears; after that, each WLAN ID line picks a WLAN, and the page settings that follow are
' stored on that WLAN. Before leaving, it sets the shared CurrentSection so the caller knows which
' section the current line belongs to.
Partial Module parsefile


    ''' <summary>
    ''' Returns 0 when handing off to another section or at the end of the file, 2 when a show
    ''' interface marker turns up, and -1 after an exception. StartofSection and webauthWLANIndex
    ''' carry the phase and the selected WLAN from one line to the next.
    ''' </summary>
    Function GetCustomWeb()

        ' False while reading controller-wide lines. It is set by "Configurati" and never cleared,
        ' so every later line is matched against the per-WLAN cases instead.
        Dim StartofSection As Boolean = False
        Dim FoundWLAN As Boolean = False
        Dim WLANIndex As Integer
        ' Zero-based position, in the controller's WLANs, of the WLAN chosen by the last WLAN ID
        ' line; -1 means none is chosen, so page lines are ignored.
        Dim webauthWLANIndex As Integer = -1
        Dim temp As String
        Dim WLANID As Integer
        Dim index As Integer
        Try


            Do
                If StartofSection = False Then


                    'test and see if its the section header
                    temp = Left(parser.text_line, 11)
                    ' Keys are the first 11 characters of the untrimmed line, so a header indented
                    ' by even one space falls through without effect.
                    Select Case temp
                        Case "Radius Auth"
                            ' The value starts three characters after the first ".. " found. For
                            ' example, in "Radius Authentication Method..... PAP" the first ".. "
                            ' begins at the fourth dot of the run, so index + 3 lands on "P" and
                            ' the stored value is "PAP".
                            index = InStr(parser.text_line, ".. ")
                            If index > 0 Then
                                ' Writes go to the controller at position Count, which this code
                                ' treats as the one being parsed; every access in the function
                                ' uses the same lookup.
                                MDIMain.CurrentConfigSet.controllers.Item(MDIMain.CurrentConfigSet.controllers.Count).WebauthRadius = Mid(parser.text_line, index + 3)
                            Else
                                MDIMain.CurrentConfigSet.controllers.Item(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10012, "Line parsing error, too short (check config file). Text causing the problem: " & parser.text_line))
                            End If

                        Case "Custom Redi"
                            index = InStr(parser.text_line, ".. ")
                            If index > 0 Then
                                MDIMain.CurrentConfigSet.controllers.Item(MDIMain.CurrentConfigSet.controllers.Count).WebauthCustomURL = Mid(parser.text_line, index + 3)
                            Else
                                MDIMain.CurrentConfigSet.controllers.Item(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10012, "Line parsing error, too short (check config file). Text causing the problem: " & parser.text_line))
                            End If

                        Case "Web Authent"
                            index = InStr(parser.text_line, ".. ")
                            If index > 0 Then
                                MDIMain.CurrentConfigSet.controllers.Item(MDIMain.CurrentConfigSet.controllers.Count).webauthAuthType = Mid(parser.text_line, index + 3)
                            Else
                                MDIMain.CurrentConfigSet.controllers.Item(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10012, "Line parsing error, too short (check config file). Text causing the problem: " & parser.text_line))
                            End If

                        Case "External We"
                            index = InStr(parser.text_line, ".. ")
                            If index > 0 Then
                                MDIMain.CurrentConfigSet.controllers.Item(MDIMain.CurrentConfigSet.controllers.Count).webauthExternalURL = Mid(parser.text_line, index + 3)
                            Else
                                ' check for "server list" that the addreses are on line following....
                                If InStr(parser.text_line, "Server list") > 0 Then
                                    'skip as normal line for external server.

                                Else
                                    ' The "Server list" form of this line has no ".. " because its
                                    ' addresses follow on later lines, so only other lines without
                                    ' the separator are reported.
                                    MDIMain.CurrentConfigSet.controllers.Item(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10012, "Line parsing error, too short (check config file). Text causing the problem: " & parser.text_line))

                                End If
                            End If

                        Case "Logout-popu"
                            index = InStr(parser.text_line, ".. ")
                            If index > 0 Then
                                ' Only the first character of the value is checked. A value
                                ' starting with "D", such as "Disabled", clears the popup flag;
                                ' any other value, including an empty one, sets it.
                                If Mid(parser.text_line, index + 3, 1) = "D" Then
                                    MDIMain.CurrentConfigSet.controllers.Item(MDIMain.CurrentConfigSet.controllers.Count).webauthlogoutPopUp = False
                                Else
                                    MDIMain.CurrentConfigSet.controllers.Item(MDIMain.CurrentConfigSet.controllers.Count).webauthlogoutPopUp = True
                                End If
                            Else
                                MDIMain.CurrentConfigSet.controllers.Item(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10012, "Line parsing error, too short (check config file). Text causing the problem: " & parser.text_line))

                            End If

                        Case "Configurati"
                            ' The configuration header line stores nothing itself; it only
                            ' switches the loop to the per-WLAN phase.
                            StartofSection = True

                        Case "Core dump C", "Rogue AP Co"
                            ' A following section's header ends this one. The line is kept in
                            ' CurrentSection and the function returns before reading further, so
                            ' the caller can dispatch that same line.
                            CurrentSection = parser.text_line
                            Return 0
                    End Select
                Else

                    ' The same exits are tested after the switch, but on the trimmed line, so
                    ' indented headers are also recognised here.
                    Select Case Left(Trim(parser.text_line), 11)
                        Case "Core dump C", "Rogue AP Co"
                            CurrentSection = parser.text_line
                            Return 0
                    End Select


                    If InStr(parser.text_line, "WLAN ID:") > 0 Then
                        index = InStr(parser.text_line, ":")

                        ' Val reads the number after the first colon and gives 0 for text that
                        ' doesn't start with digits. For example, "WLAN ID: 3" leaves " 3", so
                        ' WLANID becomes 3.
                        WLANID = Val(Mid(parser.text_line, index + 1))
                        ' The previous selection is cleared first, so when this ID is 0 or
                        ' unknown, the page lines that follow are dropped rather than written to
                        ' the earlier WLAN.
                        FoundWLAN = False
                        webauthWLANIndex = -1
                        If WLANID = 0 Then
                            ' An ID of 0, whether written as 0 or produced by unparseable text, is
                            ' reported with the same too-short message as a missing separator.
                            MDIMain.CurrentConfigSet.controllers.Item(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10012, "Line parsing error, too short (check config file). Text causing the problem: " & parser.text_line))

                        Else
                            ' Linear search by id. Exit For leaves WLANIndex on the first match,
                            ' so WLANIndex and webauthWLANIndex are equal when the flag is set
                            ' below. If ids repeat, only the first matching WLAN is chosen.
                            For WLANIndex = 0 To MDIMain.CurrentConfigSet.controllers.Item(MDIMain.CurrentConfigSet.controllers.Count).WLANs.Count - 1
                                If MDIMain.CurrentConfigSet.controllers.Item(MDIMain.CurrentConfigSet.controllers.Count).WLANs(WLANIndex).id = WLANID Then
                                    FoundWLAN = True
                                    webauthWLANIndex = WLANIndex
                                    Exit For
                                End If
                            Next

                            ' An unknown ID is reported with code 10013 and leaves
                            ' webauthWLANIndex at -1.
                            If Not FoundWLAN Then

                                ' Why are these not always detected???!!!
                                MDIMain.CurrentConfigSet.controllers.Item(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10013, "Line parsing error,  value not found (check config file). Text causing the problem: " & parser.text_line & ". WLAN ID not found, corrupted config file"))

                            Else
                                ' Make this wlan Web auth enalbed.
                                CType(MDIMain.CurrentConfigSet.controllers.Item(MDIMain.CurrentConfigSet.controllers.Count).WLANs(WLANIndex), wlan).webauthCustom = True
                                ' The WLAN is marked as custom web auth for every matched ID line,
                                ' even when no page lines follow it.
                                MDIMain.CurrentConfigSet.controllers.Item(MDIMain.CurrentConfigSet.controllers.Count).WLANs(webauthWLANIndex).webauthCustom = True
                            End If
                        End If

                    End If

                    ' Page settings go to the WLAN that the last WLAN ID line selected, if it matched.
                    If webauthWLANIndex >= 0 Then
                        ' The WLAN ID line itself also passes through here but matches none of
                        ' these keys, so nothing is written for it.
                        Select Case Left(Trim(parser.text_line), 11)
                            Case "WebAuth Typ"
                                index = InStr(parser.text_line, ".. ")
                                If index > 0 Then
                                    ' These per-WLAN values are cut at index + 3, the same as
                                    ' the controller-wide values above.
                                    MDIMain.CurrentConfigSet.controllers.Item(MDIMain.CurrentConfigSet.controllers.Count).WLANs(webauthWLANIndex).webauthtype = Mid(parser.text_line, index + 3)
                                Else
                                    MDIMain.CurrentConfigSet.controllers.Item(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10012, "Line parsing error, too short (check config file). Text causing the problem: " & parser.text_line))

                                End If

                            ' Because the key includes the dot, only lines where a dot directly
                            ' follows "Login Page" match.
                            Case "Login Page."
                                index = InStr(parser.text_line, ".. ")
                                If index > 0 Then
                                    MDIMain.CurrentConfigSet.controllers.Item(MDIMain.CurrentConfigSet.controllers.Count).WLANs(webauthWLANIndex).webauthLogingPage = Mid(parser.text_line, index + 3)
                                Else
                                    MDIMain.CurrentConfigSet.controllers.Item(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10012, "Line parsing error, too short (check config file). Text causing the problem: " & parser.text_line))

                                End If

                            Case "Loginfailur"
                                index = InStr(parser.text_line, ".. ")
                                If index > 0 Then
                                    MDIMain.CurrentConfigSet.controllers.Item(MDIMain.CurrentConfigSet.controllers.Count).WLANs(webauthWLANIndex).webauthLoginFailurePage = Mid(parser.text_line, index + 3)
                                Else
                                    MDIMain.CurrentConfigSet.controllers.Item(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10012, "Line parsing error, too short (check config file). Text causing the problem: " & parser.text_line))

                                End If

                            Case "Logout Page"
                                index = InStr(parser.text_line, ".. ")
                                If index > 0 Then
                                    MDIMain.CurrentConfigSet.controllers.Item(MDIMain.CurrentConfigSet.controllers.Count).WLANs(webauthWLANIndex).webauthLogoutPage = Mid(parser.text_line, index + 3)
                                Else
                                    MDIMain.CurrentConfigSet.controllers.Item(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10012, "Line parsing error, too short (check config file). Text causing the problem: " & parser.text_line))

                                End If
                        End Select
                    End If

                End If


                ' This check runs in both phases, on the untrimmed line. Reaching inventory output
                ' means this section never ended properly, so the controller is flagged incomplete
                ' and a new controller is added so that later parsing writes to a fresh one.
                If Left(parser.text_line, 16) = "System Inventory" Then


                    ' ERROR or problem, this is unexpected.
                    CurrentSection = "System Inventory"
                    ' error, tell user....
                    MDIMain.CurrentConfigSet.controllers.Item(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10001, "Error: Incomplete config or section delimiter not found in CustomWeb Section"))
                    ' Mark config as  Incomplete
                    MDIMain.CurrentConfigSet.controllers.Item(MDIMain.CurrentConfigSet.controllers.Count).Incomplete = True


                    ' Prepare for the next Controller.....

                    MDIMain.CurrentConfigSet.controllers.Add(New controller)
                    ' CurrentSection is overwritten with the full line, replacing the fixed text
                    ' set above. The function returns before reading on, so the caller sees the
                    ' same line.
                    CurrentSection = parser.text_line
                    Return 0

                End If

                ' Only an exact match of the whole line counts. CurrentSection is emptied, and the
                ' distinct return value 2 lets the caller react to show-tech output.
                If parser.text_line = "---------------Show Interface ---------------" Then
                    CurrentSection = ""
                    MDIMain.CurrentConfigSet.controllers.Item(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10010, "Warning: Sh tech detected in file while parsing sh run-config"))
                    Return 2
                End If
                ' The parser advances only after all checks on the current line, so the line
                ' present on entry is the first one examined.
                parser.Readline()
            Loop Until parser.EndofFile

            ' Reached when the file ends without any section-ending line.
            Return 0

        Catch ex As Exception
            ' Frame 0 of a fresh stack trace is this function, so the name reported is its own.
            Dim currentMethodName As String = New StackTrace().GetFrame(0).GetMethod.Name
            ErrorBox.notify("Parsing Error", "Error on " & currentMethodName, "Please send config file to parser-support@mail.example." & vbCrLf & vbCrLf & "Exception message:" & vbCrLf & ex.Message, "Line causing the problem: " & vbCrLf & parser.text_line & vbCrLf & "---" & vbCrLf & ex.ToString)
            ' The guard keeps the message write from failing when no controller exists yet.
            If MDIMain.CurrentConfigSet.controllers.Count > 0 Then

                MDIMain.CurrentConfigSet.controllers.Item(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10011, "Exception catch parsing file " & currentMethodName))
            End If
            ' -1 tells the caller that parsing stopped on an exception; CurrentSection is left as
            ' it was.
            Return -1
        End Try

    End Function

End Module
