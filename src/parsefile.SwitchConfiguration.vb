' Parses the switch configuration section into the last controller in
' MDIMain.CurrentConfigSet.controllers, covering strong-password checks, lockout flags, transport
' mode and FIPS. It starts on the line already held in the shared text_line and advances with
' Readline until a closing line or EndofFile. Most settings are found by the first 18 characters
' of a line, with the value read just after the first ".. "; two are read from column 51. Problems
' become MessageItem entries on the controller, and the result reports how the section ended: 0
' normally, 2 when the next section starts early, -1 on exception or end of file.
Partial Module parsefile
    Public Function GetSwitchConfiguration()

        'configure the defaults for these settings
        MDIMain.CurrentConfigSet.controllers.Item(MDIMain.CurrentConfigSet.controllers.Count).StrongPasswordCheck = True
        ' Every write in this function goes to controllers.Item(Count), the most recently added
        ' controller, so adding a controller redirects all later writes. StrongPasswordMinLength
        ' keeps -1 unless a "Min. Password l" line overwrites it.
        MDIMain.CurrentConfigSet.controllers.Item(MDIMain.CurrentConfigSet.controllers.Count).StrongPasswordMinLength = -1

        ' subst holds the first 18 characters of the current line, and every Case label below is
        ' exactly that long, so a key longer than 18 characters is matched by its cut-off prefix,
        ' as with "   consecutive-che".
        Dim subst As String
        ' n is the position of the first ".. " in the line, or 0 when it is absent, and the value
        ' starts at n + 3. For "   case-check........ Enabled" the first ".. " begins at the last
        ' two dots, so n + 3 points at "E".
        Dim n As Integer
        ' mgmtlock and snmplock record which user block the parser is inside, so a "Password
        ' Lockou" line can be routed to the management or SNMP lock field; the header cases always
        ' set one True and the other False.
        Dim mgmtlock As Boolean
        Dim snmplock As Boolean

        Try
            ' Do ... Loop Until runs the body before testing EndofFile, so the line already loaded
            ' when the function is entered is parsed before the first Readline.
            Do
                subst = Left(text_line, 18)
                n = InStr(text_line, ".. ")
                Select Case subst
                    Case "   case-check....."

                        ' n > 1 requires the ".. " separator; InStr returns 0 when it is missing,
                        ' which falls to the Else branch and logs message 10011.
                        If n > 1 Then

                            ' Only the first character of the value is compared, so any value
                            ' starting with E sets True and any starting with D sets False;
                            ' anything else, including nothing after the separator, is reported as
                            ' 10011.
                            Select Case Mid(text_line, n + 3, 1)

                                Case "E"
                                    MDIMain.CurrentConfigSet.controllers.Item(MDIMain.CurrentConfigSet.controllers.Count).StrongPasswordCase = True
                                Case "D"
                                    MDIMain.CurrentConfigSet.controllers.Item(MDIMain.CurrentConfigSet.controllers.Count).StrongPasswordCase = False
                                Case Else
                                    If MDIMain.CurrentConfigSet.controllers.Count > 0 Then
                                        MDIMain.CurrentConfigSet.controllers.Item(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10011, "Error parsing Switch Configuration Section, possible error in file. Line: " & text_line))
                                    End If
                            End Select
                        Else
                            If MDIMain.CurrentConfigSet.controllers.Count > 0 Then
                                MDIMain.CurrentConfigSet.controllers.Item(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10011, "Error parsing Switch Configuration Section, possible error in file. Line: " & text_line))
                            End If
                        End If
                    ' The default, consecutive and username checks below follow the same E/D
                    ' pattern as case-check, each writing its own StrongPassword field.
                    Case "   default-check.."

                        If n > 1 Then

                            Select Case Mid(text_line, n + 3, 1)

                                Case "E"
                                    MDIMain.CurrentConfigSet.controllers.Item(MDIMain.CurrentConfigSet.controllers.Count).StrongPasswordDefault = True
                                Case "D"
                                    MDIMain.CurrentConfigSet.controllers.Item(MDIMain.CurrentConfigSet.controllers.Count).StrongPasswordDefault = False
                                Case Else
                                    If MDIMain.CurrentConfigSet.controllers.Count > 0 Then
                                        MDIMain.CurrentConfigSet.controllers.Item(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10011, "Error parsing Switch Configuration Section, possible error in file. Line: " & text_line))
                                    End If
                            End Select
                        Else
                            If MDIMain.CurrentConfigSet.controllers.Count > 0 Then
                                MDIMain.CurrentConfigSet.controllers.Item(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10011, "Error parsing Switch Configuration Section, possible error in file. Line: " & text_line))
                            End If
                        End If
                    Case "   consecutive-che"
                        If n > 1 Then

                            Select Case Mid(text_line, n + 3, 1)

                                Case "E"
                                    MDIMain.CurrentConfigSet.controllers.Item(MDIMain.CurrentConfigSet.controllers.Count).StrongPasswordConsecutive = True
                                Case "D"
                                    MDIMain.CurrentConfigSet.controllers.Item(MDIMain.CurrentConfigSet.controllers.Count).StrongPasswordConsecutive = False
                                Case Else
                                    If MDIMain.CurrentConfigSet.controllers.Count > 0 Then
                                        MDIMain.CurrentConfigSet.controllers.Item(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10011, "Error parsing Switch Configuration Section, possible error in file. Line: " & text_line))
                                    End If
                            End Select
                        Else
                            If MDIMain.CurrentConfigSet.controllers.Count > 0 Then
                                MDIMain.CurrentConfigSet.controllers.Item(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10011, "Error parsing Switch Configuration Section, possible error in file. Line: " & text_line))
                            End If
                        End If
                    Case "   username-check."
                        If n > 1 Then

                            Select Case Mid(text_line, n + 3, 1)

                                Case "E"
                                    MDIMain.CurrentConfigSet.controllers.Item(MDIMain.CurrentConfigSet.controllers.Count).StrongPasswordUsername = True
                                Case "D"
                                    MDIMain.CurrentConfigSet.controllers.Item(MDIMain.CurrentConfigSet.controllers.Count).StrongPasswordUsername = False
                                Case Else
                                    If MDIMain.CurrentConfigSet.controllers.Count > 0 Then
                                        MDIMain.CurrentConfigSet.controllers.Item(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10011, "Error parsing Switch Configuration Section, possible error in file. Line: " & text_line))
                                    End If
                            End Select
                        Else
                            If MDIMain.CurrentConfigSet.controllers.Count > 0 Then
                                MDIMain.CurrentConfigSet.controllers.Item(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10011, "Error parsing Switch Configuration Section, possible error in file. Line: " & text_line))
                            End If
                        End If
                    Case "   Min. Password l"
                        If n > 1 Then
                            ' Val reads the leading number of the value and stops at the first
                            ' non-numeric character, so "8 characters" gives 8, while a value with
                            ' no leading digits gives 0.
                            MDIMain.CurrentConfigSet.controllers.Item(MDIMain.CurrentConfigSet.controllers.Count).StrongPasswordMinLength = Val(Mid(text_line, n + 3))
                        Else
                            If MDIMain.CurrentConfigSet.controllers.Count > 0 Then
                                MDIMain.CurrentConfigSet.controllers.Item(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10011, "Error parsing Switch Configuration Section, possible error in file. Line: " & text_line))
                            End If
                        End If
                    ' The user block headers set which lockout field a following "Password
                    ' Lockout" line updates. A header matches whatever follows it on its line.
                    Case "Mgmt User" & Mid(subst, 10)
                        ' Entering a management user block clears the SNMP flag so the two never
                        ' both hold.
                        mgmtlock = True
                        snmplock = False
                    Case "SNMPv3 User" & Mid(subst, 12)
                        mgmtlock = False
                        snmplock = True
                    ' An E or D value goes to the management or SNMP lock according to the active
                    ' user block; with no block active even a valid value is reported as an error.
                    Case "   Password Lockou"
                        If n > 1 Then
                            Select Case Mid(text_line, n + 3, 1)
                                Case "E"
                                    If mgmtlock Then
                                        MDIMain.CurrentConfigSet.controllers.Item(MDIMain.CurrentConfigSet.controllers.Count).StrongPasswordManagementLock = True

                                    ElseIf snmplock Then
                                        MDIMain.CurrentConfigSet.controllers.Item(MDIMain.CurrentConfigSet.controllers.Count).StrongPasswordSNMPLock = True
                                    Else
                                        If MDIMain.CurrentConfigSet.controllers.Count > 0 Then
                                            MDIMain.CurrentConfigSet.controllers.Item(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10011, "Error parsing Switch Configuration Section, possible error in file. Line: " & text_line))
                                        End If
                                    End If
                                Case "D"
                                    If mgmtlock Then
                                        MDIMain.CurrentConfigSet.controllers.Item(MDIMain.CurrentConfigSet.controllers.Count).StrongPasswordManagementLock = False

                                    ElseIf snmplock Then
                                        MDIMain.CurrentConfigSet.controllers.Item(MDIMain.CurrentConfigSet.controllers.Count).StrongPasswordSNMPLock = False
                                    Else
                                        If MDIMain.CurrentConfigSet.controllers.Count > 0 Then
                                            MDIMain.CurrentConfigSet.controllers.Item(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10011, "Error parsing Switch Configuration Section, possible error in file. Line: " & text_line))
                                        End If
                                    End If
                                Case Else
                                    If MDIMain.CurrentConfigSet.controllers.Count > 0 Then
                                        MDIMain.CurrentConfigSet.controllers.Item(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10011, "Error parsing Switch Configuration Section, possible error in file. Line: " & text_line))
                                    End If
                            End Select
                        Else
                            If MDIMain.CurrentConfigSet.controllers.Count > 0 Then
                                MDIMain.CurrentConfigSet.controllers.Item(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10011, "Error parsing Switch Configuration Section, possible error in file. Line:" & text_line))
                            End If
                        End If
                    Case "Current LWAPP Tran"

                        ' Column 51 is taken as the start of the value and up to 50 characters are
                        ' stored as they stand. A line shorter than 51 characters yields an empty
                        ' string, which leaves room for the "Layer 3" default applied later.
                        MDIMain.CurrentConfigSet.controllers.Item(MDIMain.CurrentConfigSet.controllers.Count).LWAPPTransportMode = Mid(text_line, 51, 50)

                    Case "FIPS prerequisite "

                        ' Only the two characters at column 51 are compared; anything other than
                        ' "En", including a line too short to reach that column, sets Fips to
                        ' False.
                        If Mid(text_line, 51, 2) = "En" Then
                            MDIMain.CurrentConfigSet.controllers.Item(MDIMain.CurrentConfigSet.controllers.Count).Fips = True
                        Else
                            MDIMain.CurrentConfigSet.controllers.Item(MDIMain.CurrentConfigSet.controllers.Count).Fips = False
                        End If
                    Case "Network Informatio"
                        ' "Layer 3" is filled in only when no transport mode line stored a value
                        ' earlier in the section.
                        If MDIMain.CurrentConfigSet.controllers.Item(MDIMain.CurrentConfigSet.controllers.Count).LWAPPTransportMode = "" Then
                            MDIMain.CurrentConfigSet.controllers.Item(MDIMain.CurrentConfigSet.controllers.Count).LWAPPTransportMode = "Layer 3"
                        End If
                        ' CurrentSection is set to the full line, and the function returns without
                        ' calling Readline, so text_line still holds this line when control goes
                        ' back to the caller.
                        CurrentSection = text_line
                        Return 0 'Done with this section since this information was removed from show tech.

                    Case Else
                        ' Any line that matches no label above ends a user block, so a "Password
                        ' Lockou" line only reaches a lock field when every line between it and
                        ' its header matched one of the named cases.
                        snmplock = False
                        mgmtlock = False
                        ' Fallback for check lines whose first 18 characters match no label, such
                        ' as lines with different indentation. The names are tried in this order
                        ' and the first one found decides the field; a line naming none of them is
                        ' ignored without a message.
                        If InStr(text_line, "username-check") > 0 Then
                            ' Unlike the labelled cases, this needs the value to follow the dots
                            ' directly: "username-check....Enabled" contains "..E" and sets True,
                            ' while ".. Enabled" matches neither pattern and is reported. "..E" is
                            ' tested before "..D".
                            If InStr(text_line, "..E") > 0 Then
                                MDIMain.CurrentConfigSet.controllers.Item(MDIMain.CurrentConfigSet.controllers.Count).StrongPasswordUsername = True
                            ElseIf InStr(text_line, "..D") > 0 Then
                                MDIMain.CurrentConfigSet.controllers.Item(MDIMain.CurrentConfigSet.controllers.Count).StrongPasswordUsername = False
                            Else
                                If MDIMain.CurrentConfigSet.controllers.Count > 0 Then
                                    MDIMain.CurrentConfigSet.controllers.Item(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10011, "Error parsing Switch Configuration Section, possible error in file. Line:" & text_line))
                                End If
                            End If
                        ElseIf InStr(text_line, "default-check") > 0 Then
                            If InStr(text_line, "..E") > 0 Then
                                MDIMain.CurrentConfigSet.controllers.Item(MDIMain.CurrentConfigSet.controllers.Count).StrongPasswordDefault = True
                            ElseIf InStr(text_line, "..D") > 0 Then
                                MDIMain.CurrentConfigSet.controllers.Item(MDIMain.CurrentConfigSet.controllers.Count).StrongPasswordDefault = False
                            Else
                                If MDIMain.CurrentConfigSet.controllers.Count > 0 Then
                                    MDIMain.CurrentConfigSet.controllers.Item(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10011, "Error parsing Switch Configuration Section, possible error in file. Line:" & text_line))
                                End If
                            End If
                        ElseIf InStr(text_line, "case-check") > 0 Then
                            If InStr(text_line, "..E") > 0 Then
                                MDIMain.CurrentConfigSet.controllers.Item(MDIMain.CurrentConfigSet.controllers.Count).StrongPasswordCase = True
                            ElseIf InStr(text_line, "..D") > 0 Then
                                MDIMain.CurrentConfigSet.controllers.Item(MDIMain.CurrentConfigSet.controllers.Count).StrongPasswordCase = False
                            Else
                                If MDIMain.CurrentConfigSet.controllers.Count > 0 Then
                                    MDIMain.CurrentConfigSet.controllers.Item(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10011, "Error parsing Switch Configuration Section, possible error in file. Line:" & text_line))
                                End If
                            End If
                        ElseIf InStr(text_line, "consecutive-check") > 0 Then
                            If InStr(text_line, "..E") > 0 Then
                                MDIMain.CurrentConfigSet.controllers.Item(MDIMain.CurrentConfigSet.controllers.Count).StrongPasswordConsecutive = True
                            ElseIf InStr(text_line, "..D") > 0 Then
                                MDIMain.CurrentConfigSet.controllers.Item(MDIMain.CurrentConfigSet.controllers.Count).StrongPasswordConsecutive = False
                            Else
                                If MDIMain.CurrentConfigSet.controllers.Count > 0 Then
                                    MDIMain.CurrentConfigSet.controllers.Item(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10011, "Error parsing Switch Configuration Section, possible error in file. Line:" & text_line))
                                End If
                            End If
                        End If
                End Select

                ' Tested after the Select, so a "System Inventory" line has already passed through
                ' Case Else, clearing the user-block flags, before it is treated as the start of
                ' the next section.
                If Left(text_line, 16) = "System Inventory" Then
                    CurrentSection = "System Inventory"
                    ' Reaching the inventory section means no "Network Informatio" line closed
                    ' this section, so the current controller gets message 10001 and is marked
                    ' Incomplete.
                    MDIMain.CurrentConfigSet.controllers.Item(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10001, "Error: Incomplete config or section delimiter not found in Switch Section"))
                    MDIMain.CurrentConfigSet.controllers.Item(MDIMain.CurrentConfigSet.controllers.Count).Incomplete = True
                    ' A fresh controller is appended before returning, so later writes to
                    ' Item(Count) go to the new one rather than the incomplete one, and
                    ' CurrentSection already names the inventory section.
                    MDIMain.CurrentConfigSet.controllers.Add(New controller())
                    ' Return code 2 sets this early stop apart from the normal finish (0) and the
                    ' error exits (-1).
                    Return 2

                End If
                ' Readline replaces the shared text_line with the next line before EndofFile is
                ' tested.
                Readline()
            Loop Until EndofFile
        Catch ex As Exception
            ' Frame 0 of a new StackTrace is the current method, so the name shown in the dialog
            ' and the log is this function's own.
            Dim currentMethodName As String = (New System.Diagnostics.StackTrace).GetFrame(0).GetMethod.Name
            ' The dialog carries the exception message, the offending text_line and the full
            ' exception text, so the input line that failed can be identified.
            ErrorBox.notify("Parsing Error", "Error on " & currentMethodName, "Please send config file to analyzer-support@devteam.example." & vbCrLf & vbCrLf & "Exception message:" & vbCrLf & ex.Message, "Line causing the problem: " & vbCrLf & text_line & vbCrLf & "---" & vbCrLf & ex.ToString)
            ' The exception is also recorded as message 10011 on the current controller when one
            ' exists, and the function then returns -1.
            If MDIMain.CurrentConfigSet.controllers.Count > 0 Then MDIMain.CurrentConfigSet.controllers.Item(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10011, "Exception catch parsing file " & currentMethodName))
            Return -1
        End Try
        'if end of file encountered without returning then error for missing "!" between sections
        MDIMain.CurrentConfigSet.controllers.Item(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10006, "Error: Section delimiter not found. Reached end of file in Switch Configuration"))

        ' This is the same -1 as the exception path, so the return value alone does not tell end
        ' of file from an exception; the 10006 message on the controller is what separates them.
        Return -1
    End Function

End Module
