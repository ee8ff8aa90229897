' Reads configuration lines one at a time through the shared parser and recognises settings by the
' first 19 characters of each trimmed line. It stores enabled/disabled flags and one retry count
' on the controller at index controllers.Count of MDIMain.CurrentConfigSet. Each value sits after
' the first ".. " in its line, and a missing or unexpected value does not stop the scan but adds a
' MessageItem to that controller's messagesEnh. The loop ends when a header of a later section
' appears, returning 0 or 2 and leaving that header in parser.text_line for the caller, or at end
' of file, returning -1. CurrentSection, shared with the rest of the parsefile module, is set on
' exit, and any exception is reported through ErrorBox and also returns -1.
Imports System.IO
Imports System.Security.Permissions
Partial Module parsefile

    ''' <summary>
    ''' Returns an integer status through an Object: 0 when an expected following header ends the
    ''' section, 2 when a different header cuts it short, and -1 on end of file or exception. The
    ''' caller must already have positioned parser on the section's first line, because the first
    ''' line examined is the current parser.text_line, not a freshly read one.
    ''' </summary>
    Function GetWPS() As Object
        Try
            ' Each pass examines the current line first and reads the next one only at the bottom,
            ' so every Return inside the loop leaves the line that triggered it unconsumed.
            Do
                ' Trim removes leading and trailing spaces before the 19 characters are taken, so
                ' indented lines still match. A line shorter than 19 characters after trimming
                ' gives a shorter string that equals no Case, and any line matching no key is
                ' skipped without a message.
                Select Case Microsoft.VisualBasic.Left(Trim(parser.text_line), 19)
                    Case "Auto-Immune........"
                        ' InStr is 1-based and returns the first ".. ", which for a dotted label
                        ' is the last two dots before the value. In "Auto-Immune.........
                        ' Enabled", kp_start points at the second-to-last dot, and kp_start + 3
                        ' steps over both dots and the space onto "E". InStr returns 0 when the
                        ' separator is absent.
                        Dim kp_start As Integer = InStr(parser.text_line, ".. ")
                        Dim kp_char As String

                        ' Without the separator there is no known value position, so the line is
                        ' reported as too short instead of being read at a guessed offset.
                        If kp_start > 0 Then
                            ' Only the single first character of the value decides the setting, so
                            ' "Enabled" and "Disabled" are told apart by "E" and "D", and the rest
                            ' of the word is never checked.
                            kp_char = Mid(parser.text_line, kp_start + 3, 1)
                            Select Case kp_char
                                Case "E"
                                    ' Every write in this function targets the element indexed by
                                    ' controllers.Count. The Catch block below treats a Count of 0
                                    ' as having no controller to index.
                                    MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).AutoInmune = True
                                Case "D"
                                    MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).AutoInmune = False
                                ' Any other first character leaves the flag unchanged and records
                                ' a keyword-not-found message with the whole line. This includes
                                ' the empty string Mid returns when the line ends right after "..
                                ' ".
                                Case Else
                                    MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(MessageCode.LineParseKeyword_NotFound, "Line parsing error,  value not found (check config file). Text causing the problem: " & parser.text_line))
                            End Select
                        Else
                            MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(MessageCode.LineParseIsTooShort, "Line parsing error, too short (check config file). Text causing the problem: " & parser.text_line))
                        End If
                    ' This key and the one above share their first eleven characters, so each Case
                    ' literal must stay exactly 19 characters. A literal of any other length can
                    ' only equal a line that is itself that short after trimming.
                    Case "Auto-Immune by aWIP"
                        Dim kp_start As Integer = InStr(parser.text_line, ".. ")
                        Dim kp_char As String

                        If kp_start > 0 Then
                            kp_char = Mid(parser.text_line, kp_start + 3, 1)
                            Select Case kp_char
                                Case "E"
                                    MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).AutoInmuneWIPS = True
                                Case "D"
                                    MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).AutoInmuneWIPS = False
                                Case Else
                                    MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(MessageCode.LineParseKeyword_NotFound, "Line parsing error,  value not found (check config file). Text causing the problem: " & parser.text_line))
                            End Select
                        Else
                            MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(MessageCode.LineParseIsTooShort, "Line parsing error, too short (check config file). Text causing the problem: " & parser.text_line))
                        End If
                    ' This key and the next differ only in their last character, which is why all
                    ' 19 characters take part in the match. Each case below repeats the
                    ' separator-and-first-character scheme with a different target property.
                    Case "Excessive 802.11-as"
                        Dim kp_start As Integer = InStr(parser.text_line, ".. ")
                        Dim kp_char As String

                        If kp_start > 0 Then
                            kp_char = Mid(parser.text_line, kp_start + 3, 1)
                            Select Case kp_char
                                Case "E"
                                    MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).ExclusionAssociation = True
                                Case "D"
                                    MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).ExclusionAssociation = False
                                Case Else
                                    MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(MessageCode.LineParseKeyword_NotFound, "Line parsing error,  value not found (check config file). Text causing the problem: " & parser.text_line))
                            End Select
                        Else
                            MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(MessageCode.LineParseIsTooShort, "Line parsing error, too short (check config file). Text causing the problem: " & parser.text_line))
                        End If
                    Case "Excessive 802.11-au"
                        Dim kp_start As Integer = InStr(parser.text_line, ".. ")
                        Dim kp_char As String

                        If kp_start > 0 Then
                            kp_char = Mid(parser.text_line, kp_start + 3, 1)
                            Select Case kp_char
                                Case "E"
                                    MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).ExclusionAuthentication = True
                                Case "D"
                                    MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).ExclusionAuthentication = False
                                Case Else
                                    MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(MessageCode.LineParseKeyword_NotFound, "Line parsing error,  value not found (check config file). Text causing the problem: " & parser.text_line))
                            End Select
                        Else
                            MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(MessageCode.LineParseIsTooShort, "Line parsing error, too short (check config file). Text causing the problem: " & parser.text_line))
                        End If
                    Case "Excessive 802.1x-au"
                        Dim kp_start As Integer = InStr(parser.text_line, ".. ")
                        Dim kp_char As String

                        If kp_start > 0 Then
                            kp_char = Mid(parser.text_line, kp_start + 3, 1)
                            Select Case kp_char
                                Case "E"
                                    MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).Exclusion8021x = True
                                Case "D"
                                    MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).Exclusion8021x = False
                                Case Else
                                    MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(MessageCode.LineParseKeyword_NotFound, "Line parsing error,  value not found (check config file). Text causing the problem: " & parser.text_line))
                            End Select
                        Else
                            MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(MessageCode.LineParseIsTooShort, "Line parsing error, too short (check config file). Text causing the problem: " & parser.text_line))
                        End If
                    Case "IP-theft..........."
                        Dim kp_start As Integer = InStr(parser.text_line, ".. ")
                        Dim kp_char As String

                        If kp_start > 0 Then
                            kp_char = Mid(parser.text_line, kp_start + 3, 1)
                            Select Case kp_char
                                Case "E"
                                    MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).ExclusionIPTheft = True
                                Case "D"
                                    MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).ExclusionIPTheft = False
                                Case Else
                                    MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(MessageCode.LineParseKeyword_NotFound, "Line parsing error,  value not found (check config file). Text causing the problem: " & parser.text_line))
                            End Select
                        Else
                            MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(MessageCode.LineParseIsTooShort, "Line parsing error, too short (check config file). Text causing the problem: " & parser.text_line))
                        End If
                    Case "Excessive Web authe"
                        Dim kp_start As Integer = InStr(parser.text_line, ".. ")
                        Dim kp_char As String

                        If kp_start > 0 Then
                            kp_char = Mid(parser.text_line, kp_start + 3, 1)
                            Select Case kp_char
                                Case "E"
                                    MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).ExclusionWebauth = True
                                Case "D"
                                    MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).ExclusionWebauth = False
                                Case Else
                                    MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(MessageCode.LineParseKeyword_NotFound, "Line parsing error,  value not found (check config file). Text causing the problem: " & parser.text_line))
                            End Select
                        Else
                            MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(MessageCode.LineParseIsTooShort, "Line parsing error, too short (check config file). Text causing the problem: " & parser.text_line))
                        End If
                    ' The trailing space in this key is part of the 19-character slice and must be
                    ' kept for the line to match.
                    Case "Maximum 802.1x-AAA "
                        Dim kp_start As Integer = InStr(parser.text_line, ".. ")
                        If kp_start > 0 Then
                            ' Val takes everything after ".. " and reads a leading number,
                            ' stopping at the first character that cannot belong to it, so "3" or
                            ' "3 tries" gives 3. Text with no leading number gives 0 without any
                            ' message, unlike the flag cases.
                            MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).ExclusionAAATries = Val(Mid(parser.text_line, kp_start + 3))
                        Else
                            MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(MessageCode.LineParseIsTooShort, "Line parsing error, too short (check config file). Text causing the problem: " & parser.text_line))
                        End If
                    Case "Signature Processin"
                        Dim kp_start As Integer = InStr(parser.text_line, ".. ")
                        Dim kp_char As String

                        If kp_start > 0 Then
                            kp_char = Mid(parser.text_line, kp_start + 3, 1)
                            Select Case kp_char
                                Case "E"
                                    MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).LegacyIDS = True
                                Case "D"
                                    MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).LegacyIDS = False
                                Case Else
                                    MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(MessageCode.LineParseKeyword_NotFound, "Line parsing error,  value not found (check config file). Text causing the problem: " & parser.text_line))
                            End Select
                        Else
                            MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(MessageCode.LineParseIsTooShort, "Line parsing error, too short (check config file). Text causing the problem: " & parser.text_line))
                        End If
                    Case "Global Infrastructu"
                        Dim kp_start As Integer = InStr(parser.text_line, ".. ")
                        Dim kp_char As String

                        If kp_start > 0 Then
                            kp_char = Mid(parser.text_line, kp_start + 3, 1)
                            Select Case kp_char
                                Case "E"
                                    MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).GlobalInfMFP = True
                                Case "D"
                                    MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).GlobalInfMFP = False
                                Case Else
                                    MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(MessageCode.LineParseKeyword_NotFound, "Line parsing error,  value not found (check config file). Text causing the problem: " & parser.text_line))
                            End Select
                        Else
                            MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(MessageCode.LineParseIsTooShort, "Line parsing error, too short (check config file). Text causing the problem: " & parser.text_line))

                        End If
                    ' This setting is read as "T" or "F" instead of "E" or "D". Any other first
                    ' character is reported the same way as in the other cases.
                    Case "Controller Time Sou"
                        Dim kp_start As Integer = InStr(parser.text_line, ".. ")
                        Dim kp_char As String

                        If kp_start > 0 Then
                            kp_char = Mid(parser.text_line, kp_start + 3, 1)
                            Select Case kp_char
                                Case "T"
                                    MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).TimeSync = True
                                Case "F"
                                    MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).TimeSync = False
                                Case Else
                                    MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(MessageCode.LineParseKeyword_NotFound, "Line parsing error,  value not found (check config file). Text causing the problem: " & parser.text_line))
                            End Select
                        Else
                            MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(MessageCode.LineParseIsTooShort, "Line parsing error, too short (check config file). Text causing the problem: " & parser.text_line))
                        End If
                    ' Either of these headers starts a section that follows this one, so reaching
                    ' it ends this section with the normal status.
                    Case "Custom Web Configur", "Spanning Tree Port "
                        ' CurrentSection receives the full untrimmed line, not the 19-character
                        ' key, so the caller also sees any text after the matched prefix.
                        CurrentSection = parser.text_line
                        ' Returning before parser.Readline keeps this header as the current line
                        ' for whichever code parses the next section.
                        Return 0
                End Select
                ' Unlike the Select above, this test uses the untrimmed line, so a "System
                ' Inventory" header with leading spaces is not recognised here.
                If Microsoft.VisualBasic.Left(parser.text_line, 16) = "System Inventory" Then
                    CurrentSection = "System Inventory"
                    ' Reaching this header means the section ended without its expected delimiter.
                    ' The current controller gets a warning and is flagged Incomplete before
                    ' parsing moves on.
                    MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(MessageCode.Warning_Section_Delimiter_NotFound, "Error: Incomplete config or section delimiter not found in WPS Section"))
                    MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).Incomplete = True
                    ' Appending raises controllers.Count, so every later write through
                    ' controllers(controllers.Count) goes to this new entry rather than to the
                    ' flagged one.
                    MDIMain.CurrentConfigSet.controllers.Add(New controller)
                    ' Status 2 reports that a header other than the expected ones ended the
                    ' section. That header line is left unconsumed.
                    Return 2
                End If

                ' This comparison is an exact full-line match, so the delimiter is recognised only
                ' with no extra spaces or characters around it.
                If parser.text_line = "---------------Show Interface ---------------" Then
                    ' CurrentSection is emptied rather than given a section name. Unlike the
                    ' System Inventory case, no controller is added and Incomplete is not set.
                    CurrentSection = ""
                    MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(MessageCode.Warning_shtech_in_file, "Warning: Sh tech detected in file while parsing sh run-config"))
                    Return 2
                End If
                ' This read advances to the next line, and the Loop Until test runs right after
                ' it, so the loop stops as soon as parser reports end of file.
                parser.Readline()
            Loop Until parser.EndofFile
        Catch ex As Exception
            Dim codename As String
            ' A StackTrace built here has the running method at frame 0, so codename is this
            ' function's own name. It is used in both the dialog and the controller message.
            codename = New System.Diagnostics.StackTrace().GetFrame(0).GetMethod().Name
            ' The dialog shows the exception message, the line being parsed when the failure
            ' happened, and the full exception text.
            ErrorBox.notify("Parsing Error", "Error on " & codename, "Please send config file to parser-support@mail.example." & vbCrLf & vbCrLf & _
                            "Exception message:" & vbCrLf & ex.Message, _
                            "Line causing the problem: " & vbCrLf & parser.text_line & vbCrLf & "---" & vbCrLf & ex.ToString)
            ' The message can be recorded only when the collection holds a controller. With an
            ' empty collection, the dialog is the only report of the failure.
            If MDIMain.CurrentConfigSet.controllers.Count > 0 Then
                MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(MessageCode.Caught_Exception, "Exception catch parsing file " & codename))
            End If
            ' This is the same -1 returned when the end of the file is reached, so the caller
            ' cannot tell the two outcomes apart by return value alone.
            Return -1
        End Try

        ' Execution reaches this point only when parser.EndofFile became true before any
        ' recognised header returned, meaning the section never found its closing delimiter.
        MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(MessageCode.Error_Section_Delimiter_NotFound, "Error: Section delimiter not found. Reached end of file in WPS Section"))
        ' Returning -1 with the message above tells the caller that the file ended while this
        ' section was still open.
        Return -1

    End Function

End Module
