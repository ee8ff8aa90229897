' Reads the rogue-policy section of a controller configuration dump line by line and copies each
' recognised setting into the controller currently being filled in MDIMain.CurrentConfigSet. It
' depends on module-level state shared with the rest of parsefile: text_line holds the line being
' examined, parser.Readline advances it, EndofFile ends the loop, and CurrentSection tells the
' caller where parsing stopped. The caller must load the section's first line into text_line
' beforehand, because the loop inspects it before reading anything. It returns 0 at a following
' section heading or an inventory heading, 2 when a second dump starts, and -1 after an exception
' or when the file ends and the controller's Version contains "7.".
Imports config_analyzer.analysis_functions
Imports System.IO
Imports OfficeOpenXml

Partial Module parsefile

    ''' <summary>
    ''' Has no As clause, so the result is an Object holding 0, 2 or -1. Every write below goes to
    ''' the controller at position Count of the controllers collection, the one added most recently.
    ''' </summary>
    Public Function GetRogueConfig()
        Try
            Dim Token, s As String
            Dim CommaSpot, x As Integer
            ' Do...Loop Until tests EndofFile only after the body runs, so the line present on
            ' entry is always examined once, even if the file has already ended.
            Do
                ' The key is the line's first 32 characters, and each setting label below is
                ' padded or cut to exactly 32. A line shorter than 32 comes back whole, so the
                ' shorter headings in the last Case match only when the line is exactly that text.
                Token = Left(text_line, 32)
                ' ".. " marks where the dot padding meets the value. For "Rogue AP
                ' timeout................ 1200", the label fills columns 1-16 and the dots fill
                ' 17-32, so the first ".. " starts at 31 and CommaSpot is 31. A line with no ".. "
                ' gives 0, which every branch below reports as too short.
                CommaSpot = InStr(text_line, ".. ", CompareMethod.Binary)
                Select Case Token
                    Case "Rogue Detection Security Level.."
                        If CommaSpot > 0 Then
                            ' CommaSpot + 3 skips both dots and the space, so with CommaSpot 31
                            ' the text from column 34 onward is stored as it stands.
                            MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).RogueDetectionSecurityLevel = Mid$(text_line, CommaSpot + 3)
                        Else
                            ' A malformed line only adds a message to the current controller. The
                            ' loop then goes on to the next line, so one bad setting does not end
                            ' the section.
                            MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10012, "Line parsing error, too short (check config file). Text causing the problem: " & text_line))
                        End If


                    Case "Rogue on wire Auto-Contain......"
                        If CommaSpot > 0 Then
                            ' Only the first character of the value is checked. "D" (as in
                            ' "Disabled") gives False, and anything else gives True, including an
                            ' empty string when the line ends right after ".. ".
                            s = Mid$(text_line, CommaSpot + 3, 1)
                            If s = "D" Then
                                MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).RogueonWireContain = False
                            Else
                                MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).RogueonWireContain = True
                            End If
                        Else
                            MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10012, "Line parsing error, too short (check config file). Text causing the problem: " & text_line))
                        End If

                    ' The label is cut at 32 characters, which is why it ends mid-word. The same
                    ' holds for the other truncated labels below.
                    Case "Rogue using our SSID Auto-Contai"
                        If CommaSpot > 0 Then
                            s = Mid$(text_line, CommaSpot + 3, 1)
                            If s = "D" Then
                                MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).RogueoOwnSSIDContain = False
                            Else
                                MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).RogueoOwnSSIDContain = True
                            End If
                        Else
                            MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10012, "Line parsing error, too short (check config file). Text causing the problem: " & text_line))
                        End If
                    Case "Valid client on rogue AP Auto-Co"
                        If CommaSpot > 0 Then
                            s = Mid$(text_line, CommaSpot + 3, 1)
                            If s = "D" Then
                                MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).RogueClientContain = False
                            Else
                                MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).RogueClientContain = True
                            End If
                        Else
                            MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10012, "Line parsing error, too short (check config file). Text causing the problem: " & text_line))
                        End If
                    Case "Rogue AP timeout................"
                        If CommaSpot > 0 Then
                            ' CommaSpot + 2 keeps the space before the value, so with CommaSpot 31
                            ' the text is " 1200" and the stored value is 1200. Non-numeric text
                            ' makes CInt throw, which jumps to the Catch block and abandons the
                            ' whole section with -1.
                            MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).RogueTimeout = CInt(Mid$(text_line, CommaSpot + 2))
                        Else
                            MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10012, "Line parsing error, too short (check config file). Text causing the problem: " & text_line))
                        End If

                    Case "Rogue Detection Report Interval."
                        If CommaSpot > 0 Then
                            ' Here the value text is kept with its leading space so that
                            ' Integer.TryParse can read it.
                            s = Mid$(text_line, CommaSpot + 2)

                            ' Unlike CInt, Integer.TryParse never throws. On bad text it writes 0
                            ' into the target, and the default integer style accepts the leading
                            ' space.
                            Integer.TryParse(s, MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).RogueReportInterval)
                        Else
                            MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10012, "Line parsing error, too short (check config file). Text causing the problem: " & text_line))
                        End If
                    Case "Rogue Detection Min Rssi........"
                        If CommaSpot > 0 Then
                            s = Mid$(text_line, CommaSpot + 2)

                            ' Same as above. For a line ending in ".. -90", s is " -90" and
                            ' RogueMinRSSI becomes -90, because the default integer style also
                            ' accepts a leading minus sign.
                            Integer.TryParse(s, MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).RogueMinRSSI)
                        Else
                            MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10012, "Line parsing error, too short (check config file). Text causing the problem: " & text_line))
                        End If


                    Case "Rogue Detection Transient Interv"
                        If CommaSpot > 0 Then
                            ' Same CInt conversion as the timeout setting, so a non-numeric value
                            ' ends the section through the Catch block.
                            MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).RogueDetectionTrasientInterval = CInt(Mid$(text_line, CommaSpot + 2))
                        Else
                            MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10012, "Line parsing error, too short (check config file). Text causing the problem: " & text_line))
                        End If
                    Case "Rogue Detection Client Num Thers"
                        If CommaSpot > 0 Then
                            MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).RogueDetectionClientThreshold = CInt(Mid$(text_line, CommaSpot + 2))
                        Else
                            MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10012, "Line parsing error, too short (check config file). Text causing the problem: " & text_line))
                        End If


                    Case "Validate rogue AP against AAA..."
                        If CommaSpot > 0 Then
                            ' Same first-character test: only a value starting with "D" clears the
                            ' flag.
                            s = Mid$(text_line, CommaSpot + 3, 1)
                            If s = "D" Then
                                MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).RogueValidateAPAgainstAAA = False
                            Else
                                MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).RogueValidateAPAgainstAAA = True
                            End If
                        Else
                            MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10012, "Line parsing error, too short (check config file). Text causing the problem: " & text_line))
                        End If

                    Case "Rogue AP AAA validation interval"
                        ' x is the 1-based position of "secs" in the whole line, or 0 if it is
                        ' missing.
                        x = InStr(text_line, "secs", CompareMethod.Binary)
                        If CommaSpot > 0 Then
                            ' The length x - 1 reaches past the number, but Val reads only the
                            ' leading numeric part, so "3600 secs" gives 3600. If "secs" is
                            ' absent, x - 1 is -1, Mid$ throws for a negative length, and the
                            ' Catch block returns -1.
                            MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).RogueAPAAAValidationInterval = Val(Mid$(text_line, CommaSpot + 3, x - 1))
                        Else
                            MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10012, "Line parsing error, too short (check config file). Text causing the problem: " & text_line))
                        End If

                    Case "Total Rogues classified........."
                        If CommaSpot > 0 Then
                            ' A count read with CInt, so the same rule applies: a non-numeric
                            ' value ends the section through the Catch block.
                            MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).RogueEntries = CInt(Mid$(text_line, CommaSpot + 2))
                        Else
                            MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10012, "Line parsing error, too short (check config file). Text causing the problem: " & text_line))
                        End If


                    Case "Detect and report Ad-Hoc Network"
                        If CommaSpot > 0 Then
                            s = Mid$(text_line, CommaSpot + 3, 1)
                            If s = "D" Then
                                MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).RogueAdHocDetect = False
                            Else
                                MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).RogueAdHocDetect = True
                            End If
                        Else
                            MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10012, "Line parsing error, too short (check config file). Text causing the problem: " & text_line))
                        End If
                    Case "Auto-Contain Ad-Hoc Networks...."
                        If CommaSpot > 0 Then
                            s = Mid$(text_line, CommaSpot + 3, 1)
                            If s = "D" Then
                                MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).RogueAdHocContain = False
                            Else
                                MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).RogueAdHocContain = True
                            End If
                        Else
                            MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10012, "Line parsing error, too short (check config file). Text causing the problem: " & text_line))
                        End If
                    Case "Total Ad-Hoc entries ..........."
                        If CommaSpot > 0 Then
                            MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).RogueAdHocEntries = CInt(Mid$(text_line, CommaSpot + 2))
                        Else
                            MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10012, "Line parsing error, too short (check config file). Text causing the problem: " & text_line))
                        End If


                    Case "Validate rogue clients against A"
                        If CommaSpot > 0 Then
                            s = Mid$(text_line, CommaSpot + 3, 1)
                            If s = "D" Then
                                MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).RogueClientAAA = False
                            Else
                                MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).RogueClientAAA = True
                            End If
                        Else
                            MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10012, "Line parsing error, too short (check config file). Text causing the problem: " & text_line))
                        End If
                    Case "Validate rogue clients against M"
                        If CommaSpot > 0 Then
                            s = Mid$(text_line, CommaSpot + 3, 1)
                            If s = "D" Then
                                MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).RogueClientMSE = False
                            Else
                                MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).RogueClientMSE = True
                            End If
                        Else
                            MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10012, "Line parsing error, too short (check config file). Text causing the problem: " & text_line))
                        End If
                    Case "Total Rogue Clients present....."
                        If CommaSpot > 0 Then
                            MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).RogueClientEntries = CInt(Mid$(text_line, CommaSpot + 2))
                        Else
                            MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10012, "Line parsing error, too short (check config file). Text causing the problem: " & text_line))
                        End If

                    Case "Rogue Location Discovery Protoco"
                        If CommaSpot > 0 Then
                            ' RLDP is kept as raw text, including the leading space that CommaSpot
                            ' + 2 leaves in.
                            MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).RLDP = Mid$(text_line, CommaSpot + 2)
                        Else
                            MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10012, "Line parsing error, too short (check config file). Text causing the problem: " & text_line))
                        End If
                    Case "RLDP Schedule Config............"
                        If CommaSpot > 0 Then
                            s = Mid$(text_line, CommaSpot + 3, 1)
                            If s = "D" Then
                                MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).RLDPScheduleConfig = False
                            Else
                                MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).RLDPScheduleConfig = True
                            End If
                        Else
                            MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10012, "Line parsing error, too short (check config file). Text causing the problem: " & text_line))
                        End If
                    Case "RLDP Scheduling Operation......."
                        If CommaSpot > 0 Then
                            s = Mid$(text_line, CommaSpot + 3, 1)
                            If s = "D" Then
                                MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).RLDPSchedulingOp = False
                            Else
                                MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).RLDPSchedulingOp = True
                            End If
                        Else
                            MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10012, "Line parsing error, too short (check config file). Text causing the problem: " & text_line))
                        End If
                    Case "RLDP Retry......................"
                        If CommaSpot > 0 Then
                            MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).RLDPRetry = CInt(Mid$(text_line, CommaSpot + 2))
                        Else
                            MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10012, "Line parsing error, too short (check config file). Text causing the problem: " & text_line))
                        End If
                    ' These headings belong to the sections that follow. The function returns
                    ' without reading another line, so the heading stays in text_line, and
                    ' CurrentSection holds it for the caller.
                    Case "mDNS Service Summary", "Bonjour Service detailed", "Media-Stream Configuration"

                        CurrentSection = text_line
                        Return 0
                End Select

                ' Only the last 16 characters are compared, so any line ending in "System
                ' Inventory" matches, whatever comes before it.
                If Right(text_line, 16) = "System Inventory" Then
                    CurrentSection = "System Inventory"
                    ' The error and the Incomplete flag are recorded before the Add. After the
                    ' Add, position Count points at the new, empty controller.
                    MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10001, "Error: Incomplete config or section delimiter not found in Rogue Section"))
                    MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).Incomplete = True
                    ' A fresh controller is appended, so later writes by any parser go to it and
                    ' the truncated one stays as it was.
                    MDIMain.CurrentConfigSet.controllers.Add(New controller)
                    Return 0
                ElseIf text_line = "---------------Show Interface ---------------" Then
                    'we are hitting a show tech
                    'multiple configs in one file.

                    CurrentSection = ""
                    ' The warning goes to the current controller. CurrentSection was cleared just
                    ' before, and the return value 2 is the only signal that a new dump has begun.
                    MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10010, "Warning: Sh tech detected in file while parsing sh run-config"))
                    Return 2
                End If
                ' This advances text_line. It is skipped on every Return path above, so a
                ' terminating line is never consumed here.
                parser.Readline()

            Loop Until EndofFile
        Catch ex As Exception
            ' handle the exception
            Dim st As New StackTrace()
            ' This takes the name from frame 0 of a fresh stack trace, so both messages name the
            ' method instead of a hard-coded string.
            Dim CurrentMethodName As String = st.GetFrame(0).GetMethod().Name
            ' This shows a dialog with a title, the method name, the exception message, the line
            ' that failed and the full exception text.
            ErrorBox.notify("Parsing Error", "Error on " & CurrentMethodName, _
                            "Please send config file to parser-support@mail.example." & vbNewLine & vbNewLine & _
                            "Exception message:" & vbNewLine & ex.Message, _
                            "Line causing the problem: " & vbNewLine & _
                            text_line & vbNewLine & _
                            "---" & vbNewLine & _
                            ex.ToString)
            ' The guard stops the message write when no controller exists, since there would be no
            ' position Count to write to.
            If MDIMain.CurrentConfigSet.controllers.Count > 0 Then
                MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10011, "Exception catch parsing file " & CurrentMethodName))
            End If
            Return -1
        End Try


        If InStr(MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).Version, "7.") <> 0 Then
            MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10006, "Error: Section delimiter not found. Reached end of file in Rogue Section"))
            Return -1
        Else
            Return 0
        End If


    End Function
End Module
