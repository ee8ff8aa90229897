' Reads sections of a controller's text dump line by line through the shared parser, storing
' values on the controller at index controllers.Count in MDIMain.CurrentConfigSet and adding parse
' messages to its messagesEnh list. Each function loops until its end header, stores that header
' line in CurrentSection and returns 0. A line starting "System Inventory" instead marks the
' record Incomplete, adds a new controller and returns StateCodes.SectionStarted. The Show
' Interface separator clears CurrentSection and returns the same code. End of file or a caught
' exception logs a message and returns StateCodes.generalErr. GetSystemInventory reads before
' examining a line, while the other two examine the line the parser already holds before reading.
Partial Module parsefile

    ''' <summary>
    ''' Parse Out Show Inventory.
    ''' </summary>
    Public Function GetSystemInventory()
        ' startPos and lcv hold 1-based positions from InStr, where 0 means not found; lcv is
        ' reused first for the model's end and then for the "SN:" position.
        Dim startPos As Integer
        Dim lcv As Integer

        Try

            ' The first Readline happens before any check, so the line current on entry is never
            ' examined here. Each line read passes through the field extraction first and then
            ' through the System Inventory and Show Interface checks below.
            Do
                parser.Readline()
                If Left(parser.text_line, 18) = "Crypto Accelerator" Then
                    ' The VPN flag is set only when the two characters at column 51 are not "Ab".
                    ' A line shorter than 51 characters gives an empty Mid result, which also
                    ' differs and sets the flag.
                    If Mid(parser.text_line, 51, 2) <> "Ab" Then
                        MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).VPNCard = True
                    End If
                Else
                    startPos = InStr(parser.text_line, "PID:", CompareMethod.Binary)
                    If startPos > 0 Then
                        ' The model is taken to end four characters before "VID", leaving three
                        ' separator characters. Example: in "PID: ABC-123,  VID: V01", PID is at 1
                        ' and VID at 16, so lcv is 13, and Mid takes 13 - 1 - 5 = 7 characters
                        ' from column 6, giving "ABC-123". A missing VID gives 0 - 3 = -3, which
                        ' fails the lcv > 1 test and logs a parsing error.
                        lcv = InStr(parser.text_line, "VID", CompareMethod.Binary) - 3
                        If lcv > 1 Then
                            MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).Model = Mid(parser.text_line, startPos + 5, lcv - startPos - 5)
                            lcv = InStr(parser.text_line, "SN:", CompareMethod.Binary)
                            If lcv > 0 Then
                                ' The serial is a fixed 12 characters starting after "SN: ", and
                                ' Mid returns fewer if the line ends sooner.
                                MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).SerialNumber = Mid(parser.text_line, lcv + 4, 12)
                            Else
                                MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(MessageCodes.ParsingError, "Parsing error on inventory information"))
                            End If
                        Else
                            MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(MessageCodes.ParsingError, "Parsing error on inventory information"))
                        End If
                    Else
                        ' Only lines without "PID:" reach these cases. Each label is exactly 18
                        ' characters, so each case is a prefix match on the line.
                        Select Case Left(parser.text_line, 18)
                            Case "System Information"
                                ' A System Information header ends the inventory section: it
                                ' becomes the current section and 0 is returned.
                                CurrentSection = parser.text_line

                                GetSystemInventory = 0
                                Exit Function
                            Case "Maximum number of "
                                startPos = InStr(parser.text_line, ".. ", CompareMethod.Binary)
                                If startPos > 0 Then
                                    ' startPos + 2 lands on the space after the dots. Val skips
                                    ' blanks and stops at the first non-digit, so "supported..
                                    ' 500" yields 500. Only four digits fit in the five-character
                                    ' slice after that space.
                                    MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).maxAPs = CInt(Val(Mid(parser.text_line, startPos + 2, 5)))
                                Else
                                    MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(MessageCodes.IncompleteLineParsing, "Line parsing error, too short (check config file). Text causing the problem: " & parser.text_line))
                                End If
                            Case "Burned-in MAC Addr"
                                startPos = InStr(parser.text_line, ".. ", CompareMethod.Binary)
                                If startPos > 0 Then
                                    ' The address is taken as 18 characters after ".. ", or fewer
                                    ' if the line is shorter.
                                    MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).BIA = Mid(parser.text_line, startPos + 3, 18)
                                Else
                                    MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(MessageCodes.IncompleteLineParsing, "Line parsing error, too short (check config file). Text causing the problem: " & parser.text_line))
                                End If
                            Case "Power Supply 1...."
                                startPos = InStr(parser.text_line, ".. ", CompareMethod.Binary)
                                If startPos > 0 Then
                                    ' Power supply status keeps everything after ".. " up to the
                                    ' end of the line.
                                    MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).PwrSupply1 = Mid(parser.text_line, startPos + 3)
                                Else
                                    MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(MessageCodes.IncompleteLineParsing, "Line parsing error, too short (check config file). Text causing the problem: " & parser.text_line))
                                End If
                            Case "Power Supply 2...."
                                startPos = InStr(parser.text_line, ".. ", CompareMethod.Binary)
                                If startPos > 0 Then
                                    MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).PwrSupply2 = Mid(parser.text_line, startPos + 3)
                                Else
                                    MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(MessageCodes.IncompleteLineParsing, "Line parsing error, too short (check config file). Text causing the problem: " & parser.text_line))
                                End If
                        End Select
                    End If
                End If

                ' This check and the next one run on every line, including a line already used
                ' above. A new System Inventory header means another controller's dump began
                ' before this section ended. The current record is then marked Incomplete and a
                ' new controller is added, so writes after this return go to the entry at the new
                ' Count.
                If Left(parser.text_line, 16) = "System Inventory" Then
                    CurrentSection = "System Inventory"
                    MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(MessageCodes.ConfigurationError, "Error: Incomplete config or section delimiter not found in System Inventory Section"))
                    MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).Incomplete = True
                    MDIMain.CurrentConfigSet.controllers.Add(New controller)

                    GetSystemInventory = StateCodes.SectionStarted
                    Exit Function
                End If

                ' Only this exact separator line stops parsing with a warning and an empty
                ' CurrentSection, and it returns the same code as a new section.
                If parser.text_line = "---------------Show Interface ---------------" Then
                    CurrentSection = ""
                    MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(MessageCodes.ShTechDetected, "Warning: Sh tech detected in file while parsing sh run-config"))
                    GetSystemInventory = StateCodes.SectionStarted
                    Exit Function
                End If

            Loop Until parser.EndofFile

        Catch ex As Exception
            ' GetFrame(0) is the frame of this function, so pname is its own name, shown in the
            ' dialog and in the message.
            Dim st As New StackTrace()
            Dim sf As StackFrame = st.GetFrame(0)
            Dim pname As String = sf.GetMethod.Name

            ErrorBox.notify("Parsing Error", "Error on " & pname, _
                            "Please send config file to parser-feedback@support.example." & vbCrLf & vbCrLf & _
                            "Exception message:" & vbCrLf & ex.Message, _
                           "Line causing the problem: " & vbCrLf & parser.text_line & vbCrLf & "---" & vbCrLf & ex.ToString)

            ' The Count guard avoids indexing an empty controllers collection when the exception
            ' is recorded.
            If MDIMain.CurrentConfigSet.controllers.Count > 0 Then
                MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(MessageCodes.ExceptionErr, "Exception catch parsing file " & pname))
            End If
            GetSystemInventory = StateCodes.generalErr

            Exit Function
        End Try

        ' Reached only when the loop ends at end of file without any section marker.
        MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(MessageCodes.SectionEndNotFound, "Error: Section delimiter not found. Reached end of file in System Inventory"))
        GetSystemInventory = StateCodes.generalErr

        Exit Function
    End Function


    ''' <summary>
    ''' Skips lines until one starts with "CPU ACL Conf", stores that line in CurrentSection and
    ''' returns 0. Nothing from the ACL lines themselves is stored on the controller.
    ''' </summary>
    Public Function GetACLConfig()
        Dim buf As String
        Try

            Do
                ' Only the first 12 characters are compared, so any line starting with that text
                ' ends the section. Lines that start with twelve spaces never end it.
                buf = Left(parser.text_line, 12)
                If buf <> "            " Then
                    If buf = "CPU ACL Conf" Then
                        CurrentSection = parser.text_line
                        GetACLConfig = 0
                        Exit Function
                    End If
                End If

                If Left(parser.text_line, 16) = "System Inventory" Then
                    CurrentSection = "System Inventory"
                    MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(MessageCodes.ConfigurationError, "Error: Incomplete config or section delimiter not found in ACL Configuration Section"))
                    MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).Incomplete = True
                    MDIMain.CurrentConfigSet.controllers.Add(New controller)

                    GetACLConfig = StateCodes.SectionStarted
                    Exit Function
                End If

                If parser.text_line = "---------------Show Interface ---------------" Then
                    CurrentSection = ""
                    MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(MessageCodes.ShTechDetected, "Warning: Sh tech detected in file while parsing sh run-config"))
                    GetACLConfig = StateCodes.SectionStarted
                    Exit Function
                End If

                ' The read sits at the bottom of the loop, so the line current on entry is tested
                ' before anything is read.
                parser.Readline()
            Loop Until parser.EndofFile

        Catch ex As Exception
            Dim st As New StackTrace()
            Dim sf As StackFrame = st.GetFrame(0)
            Dim pname As String = sf.GetMethod.Name

            ErrorBox.notify("Parsing Error", "Error on " & pname, _
                            "Please send config file to parser-feedback@support.example." & vbCrLf & vbCrLf & _
                            "Exception message:" & vbCrLf & ex.Message, _
                            "Line causing the problem: " & vbCrLf & parser.text_line & vbCrLf & "---" & vbCrLf & ex.ToString)

            If MDIMain.CurrentConfigSet.controllers.Count > 0 Then
                MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(MessageCodes.ExceptionErr, "Exception catch parsing file " & pname))
            End If
            GetACLConfig = StateCodes.generalErr
            Exit Function
        End Try

        MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(MessageCodes.SectionEndNotFound, "Error: Section delimiter not found. Reached end of file in ACL Config"))
        GetACLConfig = StateCodes.generalErr
        Exit Function
    End Function

    ''' <summary>
    ''' Scans the Local EAP section and sets FeatureLocalEAP when a profile name line appears. It
    ''' sets the PEAP and LEAP flags from the enabled methods line, and it stops at one of the
    ''' headers listed below.
    ''' </summary>
    Public Function GetLocalEAP()
        Dim buf As String

        Try
            Do
                buf = Left(parser.text_line, 21)
                ' Both labels include their exact leading spaces, and that indentation is what
                ' separates these lines from other lines that use the same words.
                If buf = "    Name ............" Then
                    MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).FeatureLocalEAP = True
                ElseIf buf = "      Enabled methods" Then
                    ' Binary comparison is case-sensitive. A line naming both methods sets both
                    ' flags.
                    If InStr(parser.text_line, "peap", CompareMethod.Binary) > 0 Then
                        MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).FeatureLocalPeap = True
                    End If
                    If InStr(parser.text_line, "leap", CompareMethod.Binary) > 0 Then
                        MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).FeatureLocalLeap = True
                    End If
                Else
                    Select Case Left(parser.text_line, 21)
                        ' Left returns the whole line when it is shorter than 21 characters. The
                        ' two 21-character labels therefore match as prefixes, while "Route  Info"
                        ' and "HREAP Group Summary" match only a line of exactly that text.
                        Case "Spanning Tree Port Co", "Route  Info", "FlexConnect Group Sum", "HREAP Group Summary"

                            CurrentSection = parser.text_line
                            GetLocalEAP = 0
                            Exit Function
                    End Select
                End If


                ' As in the other sections, a new System Inventory header closes this record as
                ' Incomplete and starts a new controller.
                If Left(parser.text_line, 16) = "System Inventory" Then
                    CurrentSection = "System Inventory"
                    MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(MessageCodes.ConfigurationError, "Error: Incomplete config or section delimiter not found in Local EAP Section"))
                    MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).Incomplete = True
                    MDIMain.CurrentConfigSet.controllers.Add(New controller)

                    GetLocalEAP = StateCodes.SectionStarted
                    Exit Function
                End If

                If parser.text_line = "---------------Show Interface ---------------" Then
                    CurrentSection = ""
                    MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(MessageCodes.ShTechDetected, "Warning: Sh tech detected in file while parsing sh run-config"))
                    GetLocalEAP = StateCodes.SectionStarted
                    Exit Function
                End If

                parser.Readline()
            Loop Until parser.EndofFile

        Catch ex As Exception
            Dim st As New StackTrace()
            Dim sf As StackFrame = st.GetFrame(0)
            Dim pname As String = sf.GetMethod.Name

            ErrorBox.notify("Parsing Error", "Error on " & pname, _
                            "Please send config file to parser-feedback@support.example." & vbCrLf & vbCrLf & _
                            "Exception message:" & vbCrLf & ex.Message, _
                            "Line causing the problem: " & vbCrLf & parser.text_line & vbCrLf & "---" & vbCrLf & ex.ToString)

            If MDIMain.CurrentConfigSet.controllers.Count > 0 Then
                MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(MessageCodes.ExceptionErr, "Exception catch parsing file " & pname))
            End If
            GetLocalEAP = StateCodes.generalErr
            Exit Function
        End Try

        ' Reaching end of file without a following header is reported on the current controller as
        ' a missing delimiter.
        MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(MessageCodes.SectionEndNotFound, "Error: Section delimiter not found. Reached end of file in Local EAP"))

        GetLocalEAP = StateCodes.generalErr

        Exit Function
    End Function


End Module
