' Scans forward through the parsed config text, one section per function, until the header of the
' following section appears, then stores that header in CurrentSection and returns 0. The four
' functions share the parser's current line, CurrentSection and the controller at index
' controllers.Count. Each one tests parser.text_line before any read. A "System Inventory" line
' means another controller's output has begun, so the current controller is flagged Incomplete, a
' fresh controller is appended and 2 is returned; a Show Interface banner also returns 2 but adds
' no controller. Exceptions and end of file both return -1 after logging a message on the current
' controller, and only GetLocalAutho takes values from the lines it passes over.
Partial Module parsefile
    ''' <summary>
    ''' Returns 0 at a line starting "Qos Qu", 2 on another controller or a Show Interface banner,
    ''' and -1 on an exception or end of file; lines in between are skipped without being stored.
    ''' </summary>
    Public Function GetRoutes()
        Try
            Do
                ' The line already loaded when the function is called is checked first, so if it
                ' is the next header the section ends without reading anything.
                If Left(parser.text_line, 6) = "Qos Qu" Then
                    CurrentSection = parser.text_line
                    Return 0
                ElseIf Left(parser.text_line, 16) = "System Inventory" Then
                    CurrentSection = "System Inventory"
                    ' Messages and the Incomplete flag go to the entry indexed by
                    ' controllers.Count, the controller being filled when the inventory line
                    ' appeared, so they must be written before the new controller is added below.
                    MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10001, "Error: Incomplete config or section delimiter not found in Routes Section"))
                    MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).Incomplete = True
                    'We create another controller object since we found a new controller in the config file we were working on
                    MDIMain.CurrentConfigSet.controllers.Add(New controller)
                    ' CurrentSection is left as "System Inventory", and later writes through
                    ' controllers.Count now reach the new, empty controller.
                    Return 2
                ElseIf parser.text_line = "---------------Show Interface ---------------" Then
                    ' Clearing CurrentSection leaves no known next section; unlike the inventory
                    ' case, the same controller stays current and is not flagged Incomplete.
                    CurrentSection = ""
                    MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10010, "Warning: Sh tech detected in file while parsing sh run-config"))
                    Return 2
                End If
                ' Advance only after every check has failed; the loop stops once the parser
                ' reports end of file.
                parser.Readline()
            Loop Until parser.EndofFile
        Catch ex As Exception
            ' Frame 0 of a new stack trace is the running function, so the reported name follows
            ' whichever function this handler sits in.
            Dim currentMethod As String = New System.Diagnostics.StackTrace().GetFrame(0).GetMethod().Name  'current method
            ErrorBox.notify("Parsing Error", "Error on " + currentMethod, "Please send config file to parser-support@tools.example." + vbCrLf + vbCrLf + "Exception message:" + vbCrLf + ex.Message, "Line causing the problem: " + vbCrLf + parser.text_line + vbCrLf + "---" + vbCrLf + ex.ToString)
            ' The count guard keeps the message write from indexing an empty controller list.
            If MDIMain.CurrentConfigSet.controllers.Count > 0 Then
                MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10011, "Exception catch parsing file " + currentMethod))
            End If
            Return -1
        End Try
        ' Reached only when the loop stops at end of file without meeting any delimiter or marker.
        MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10006, "Error: Section delimiter not found. Reached end of file in Routes Config"))
        Return -1
    End Function
    ''' <summary>
    ''' Same scan as GetRoutes, but the section ends at a line starting "Mac Fi"; the return codes
    ''' mean the same.
    ''' </summary>
    Public Function GetQosLength()
        Try
            Do
                If Left(parser.text_line, 6) = "Mac Fi" Then
                    CurrentSection = parser.text_line
                    Return 0
                ElseIf Left(parser.text_line, 16) = "System Inventory" Then
                    CurrentSection = "System Inventory"
                    ' The text differs from the Routes version only in the section name, so the
                    ' message log shows which scan met the inventory line.
                    MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10001, "Error: Incomplete config or section delimiter not found in QoS Section"))
                    MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).Incomplete = True
                    'We create another controller object since we found a new controller in the config file we were working on
                    MDIMain.CurrentConfigSet.controllers.Add(New controller)
                    Return 2
                ElseIf parser.text_line = "---------------Show Interface ---------------" Then
                    CurrentSection = ""
                    MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10010, "Warning: Sh tech detected in file while parsing sh run-config"))
                    Return 2
                End If
                parser.Readline()
            Loop Until parser.EndofFile
        Catch ex As Exception
            Dim currentMethod As String = New System.Diagnostics.StackTrace().GetFrame(0).GetMethod().Name  'current method
            ErrorBox.notify("Parsing Error", "Error on " + currentMethod, "Please send config file to parser-support@tools.example." + vbCrLf + vbCrLf + "Exception message:" + vbCrLf + ex.Message, "Line causing the problem: " + vbCrLf + parser.text_line + vbCrLf + "---" + vbCrLf + ex.ToString)
            If MDIMain.CurrentConfigSet.controllers.Count > 0 Then
                MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10011, "Exception catch parsing file " + currentMethod))
            End If
            Return -1
        End Try
        ' Reached only after end of file with no "Mac Fi" header, inventory line or banner seen.
        MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10006, "Error: Section delimiter not found. Reached end of file in QoS Length"))
        Return -1
    End Function
    ''' <summary>
    ''' Ends on either of two following headers, a line starting "Author" or one starting "Load B",
    ''' so the section may be followed by either one.
    ''' </summary>
    Public Function GetMacFilter()
        Try
            Do
                ' A line shorter than six characters yields the whole line from Left and matches
                ' neither value, so it is skipped like any other body line.
                Select Case Left(parser.text_line, 6)
                    Case "Author", "Load B"
                        CurrentSection = parser.text_line
                        Return 0
                End Select
                If Left(parser.text_line, 16) = "System Inventory" Then
                    CurrentSection = "System Inventory"
                    MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10001, "Error: Incomplete config or section delimiter not found in Mac Filter Section"))
                    MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).Incomplete = True
                    'We create another controller object since we found a new controller in the config file we were working on
                    MDIMain.CurrentConfigSet.controllers.Add(New controller)
                    Return 2
                ElseIf parser.text_line = "---------------Show Interface ---------------" Then
                    CurrentSection = ""
                    MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10010, "Warning: Sh tech detected in file while parsing sh run-config"))
                    Return 2
                End If
                parser.Readline()
            Loop Until parser.EndofFile
        Catch ex As Exception
            Dim currentMethod As String = New System.Diagnostics.StackTrace().GetFrame(0).GetMethod().Name  'current method
            ErrorBox.notify("Parsing Error", "Error on " + currentMethod, "Please send config file to parser-support@tools.example." + vbCrLf + vbCrLf + "Exception message:" + vbCrLf + ex.Message, "Line causing the problem: " + vbCrLf + parser.text_line + vbCrLf + "---" + vbCrLf + ex.ToString)
            If MDIMain.CurrentConfigSet.controllers.Count > 0 Then
                MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10011, "Exception catch parsing file " + currentMethod))
            End If
            Return -1
        End Try
        ' Reached only after end of file with neither following header found.
        MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10006, "Error: Section delimiter not found. Reached end of file in Mac Filter Config"))
        Return -1
    End Function
    ''' <summary>
    ''' Unlike the other scans this one stores data: each recognised label line sets one Boolean on
    ''' the current controller, and the scan ends at the "Load Balancing Info" line.
    ''' </summary>
    Public Function GetLocalAutho()
        Try
            Do
                ' Only the first 28 characters are compared, which lets two label wordings map to
                ' the same flag, as in the first and third cases.
                Select Case Left(parser.text_line, 28)  'Following two lines common for upto the 7520
                    Case "Authorize MIC APs against AA", _
                         "Authorize APs against AAA .."
                        ' The value column starts at character 51; text beginning "di" there gives
                        ' False and anything else gives True. For a line shorter than 51
                        ' characters Mid returns an empty string, so such a line sets the flag to
                        ' True.
                        If Mid(parser.text_line, 51, 2) = "di" Then
                            MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).AuthorizeAP = False
                        Else
                            MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).AuthorizeAP = True
                        End If
                    Case "Allow APs with LSC - Locally"
                        ' Same column-51 rule as above, applied to AllowAPLSC.
                        If Mid(parser.text_line, 51, 2) = "di" Then
                            MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).AllowAPLSC = False
                        Else
                            MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).AllowAPLSC = True
                        End If
                    Case "Authorize LSC APs against Au",
                         "Allow APs with Self-Signed C"
                        ' Both labels set AuthorizeLSC, so if both appear the one read later
                        ' decides the value.
                        If Mid(parser.text_line, 51, 2) = "di" Then
                            MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).AuthorizeLSC = False
                        Else
                            MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).AuthorizeLSC = True
                        End If
                    ' Left returns the whole line when it is shorter than 28 characters, so this
                    ' case matches only a line that is exactly "Load Balancing Info" with nothing
                    ' after it.
                    Case "Load Balancing Info"
                        CurrentSection = parser.text_line
                        Return 0
                End Select
                ' Label lines that set a flag also reach these checks, which cannot match them,
                ' before the next line is read.
                If Left(parser.text_line, 16) = "System Inventory" Then
                    CurrentSection = "System Inventory"
                    MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10001, "Error: Incomplete config or section delimiter not found in Local Auth Section"))
                    MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).Incomplete = True
                    'We create another controller object since we found a new controller in the config file we were working on
                    MDIMain.CurrentConfigSet.controllers.Add(New controller)
                    Return 2
                ElseIf parser.text_line = "---------------Show Interface ---------------" Then
                    CurrentSection = ""
                    MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10010, "Warning: Sh tech detected in file while parsing sh run-config"))
                    Return 2
                End If
                parser.Readline()
            Loop Until parser.EndofFile
        Catch ex As Exception
            ' As in the other handlers, the name taken from frame 0 appears in both the dialog and
            ' the controller message.
            Dim currentMethod As String = New System.Diagnostics.StackTrace().GetFrame(0).GetMethod().Name  'current method
            ErrorBox.notify("Parsing Error", "Error on " + currentMethod, "Please send config file to parser-support@tools.example." + vbCrLf + vbCrLf + "Exception message:" + vbCrLf + ex.Message, "Line causing the problem: " + vbCrLf + parser.text_line + vbCrLf + "---" + vbCrLf + ex.ToString)
            If MDIMain.CurrentConfigSet.controllers.Count > 0 Then
                MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10011, "Exception catch parsing file " + currentMethod))
            End If
            Return -1
        End Try
        ' Flags set before end of file are kept on the controller even though -1 is returned.
        MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10006, "Error: Section delimiter not found. Reached end of file in Local Authorization Config"))
        Return -1
    End Function
End Module
