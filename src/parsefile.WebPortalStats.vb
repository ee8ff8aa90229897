' Reads the web portal server block of a text config dump line by line and fills one
' WebPortalServerStats object from labelled "name....... value" lines. The finished object is
' attached to the controller currently being parsed. Shared module state drives it: text_line
' holds the current line, Readline advances it and sets EndofFile, and CurrentSection tells the
' caller where parsing stopped. Parse problems are recorded as numbered MessageItem entries on
' that controller instead of being thrown. The return value tells the caller how the block ended:
' 0 after the closing field, 2 when a "System Inventory" header appears first, and -1 at end of
' file or on an exception.
Imports System.IO
Partial Module parsefile

#Region "WEB PORTAL INVENTORY"

    ''' <summary>
    ''' Expects text_line to already hold the first line of the block when called, because the loop
    ''' tests that line before it calls Readline. Returns 0, 2 or -1 as an Integer-valued result,
    ''' although no return type is declared.
    ''' </summary>
    Public Function GetWebPortalServerStats()
        Dim custom_tag As String
        Dim element_name As String
        Dim pos As Integer
        ' One object per call; fields not found in the block keep their default values.
        Dim web_server As New WebPortalServerStats

        Try
            Do
                ' Every label is padded with dots to at least 25 characters, so the first 25
                ' characters are enough to identify a field. "Server auth-trigger t" and "Server
                ' auth-trigger d" differ only at the 25th character. Lines that match no label,
                ' including blank or heading lines, fall through the Select and are skipped.
                custom_tag = Left(text_line, 25)
                Select Case custom_tag
                    Case "  WebPortal Server Index."
                        ' The value starts after the first ".. " (two dots then a space). For "
                        ' Server Port.......... 8080", the dots end just before the space, InStr
                        ' returns the position of the last two dots, and pos + 3 lands on the "8"
                        ' of "8080".
                        pos = InStr(text_line, ".. ")
                        If pos > 0 Then
                            ' Val reads the leading number and stops at the first non-numeric
                            ' character, so "3 (max)" gives 3. An empty or non-numeric value gives
                            ' 0 rather than raising an error.
                            web_server.index = Val(Mid(text_line, pos + 3))
                        Else
                            ' A labelled line without ".. " leaves the field unchanged. It only
                            ' adds message 10012, quoting the line, to the controller at position
                            ' Count, which is the one being filled.
                            MDIMain.CurrentConfigSet.controllers.Item(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10012, "Line parsing error, too short (check config file). Text causing the problem: " & text_line))
                        End If
                    Case "    Server Address......."
                        pos = InStr(text_line, ".. ")
                        If pos > 0 Then
                            ' Text fields such as the address keep everything after the separator,
                            ' including any trailing spaces.
                            web_server.address = Mid(text_line, pos + 3)
                        Else
                            MDIMain.CurrentConfigSet.controllers.Item(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10012, "Line parsing error, too short (check config file). Text causing the problem: " & text_line))
                        End If
                    Case "    Server Port.........."
                        pos = InStr(text_line, ".. ")
                        If pos > 0 Then
                            web_server.port = Val(Mid(text_line, pos + 3))
                        Else
                            MDIMain.CurrentConfigSet.controllers.Item(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10012, "Line parsing error, too short (check config file). Text causing the problem: " & text_line))
                        End If
                    Case "    Server Monitor......."
                        ' This field uses a three-dot separator and an offset of 4, so the
                        ' character taken is the first letter of the value.
                        pos = InStr(text_line, "... ")
                        ' A missing separator is logged, but parsing goes on. With pos at 0, the
                        ' Mid below reads column 4, which is a space in the label, so Case Else
                        ' also runs and sets monitor to False.
                        If pos = 0 Then
                            If (MDIMain.CurrentConfigSet.controllers.Count > 0) Then
                                MDIMain.CurrentConfigSet.controllers.Item(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10011, "Error parsing Controller Broadcast state"))
                            End If
                        End If
                        element_name = Mid(text_line, pos + 4, 1)
                        ' Only the first letter is checked: "D..." gives False and "E..." gives
                        ' True. Any other letter, or an empty value, also gives False and is
                        ' logged.
                        Select Case element_name
                            Case "D"
                                web_server.monitor = False
                            Case "E"
                                web_server.monitor = True
                            Case Else
                                web_server.monitor = False
                                If (MDIMain.CurrentConfigSet.controllers.Count > 0) Then
                                    MDIMain.CurrentConfigSet.controllers.Item(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10011, "Error parsing Controller Broadcast  state"))
                                End If
                        End Select
                    ' The two auth-trigger values are read as numbers with Val. The winterface and
                    ' Des key values below keep their raw text.
                    Case "    Server auth-trigger t"
                        pos = InStr(text_line, ".. ")
                        If pos > 0 Then
                            web_server.trafficThreshold = Val(Mid(text_line, pos + 3))
                        Else
                            MDIMain.CurrentConfigSet.controllers.Item(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10012, "Line parsing error, too short (check config file). Text causing the problem: " & text_line))
                        End If
                    Case "    Server auth-trigger d"
                        pos = InStr(text_line, ".. ")
                        If pos > 0 Then
                            web_server.detectionTime = Val(Mid(text_line, pos + 3))
                        Else
                            MDIMain.CurrentConfigSet.controllers.Item(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10012, "Line parsing error, too short (check config file). Text causing the problem: " & text_line))
                        End If
                    Case "    Server winterface...."
                        pos = InStr(text_line, ".. ")
                        If pos > 0 Then
                            web_server.winterface = Mid(text_line, pos + 3)
                        Else
                            MDIMain.CurrentConfigSet.controllers.Item(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10012, "Line parsing error, too short (check config file). Text causing the problem: " & text_line))
                        End If
                    ' The key is stored exactly as written in the file and is not decoded here.
                    Case "    Des key.............."
                        pos = InStr(text_line, ".. ")
                        If pos > 0 Then
                            web_server.DesKey = Mid(text_line, pos + 3)
                        Else
                            MDIMain.CurrentConfigSet.controllers.Item(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10012, "Line parsing error, too short (check config file). Text causing the problem: " & text_line))
                        End If
                    Case "    Challenge Req........"
                        pos = InStr(text_line, ".. ")
                        If pos > 0 Then
                            web_server.ChallengeReq = Val(Mid(text_line, pos + 3))
                        Else
                            MDIMain.CurrentConfigSet.controllers.Item(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10012, "Line parsing error, too short (check config file). Text causing the problem: " & text_line))
                        End If
                    Case "    Challenge Ack........"
                        pos = InStr(text_line, ".. ")
                        If pos > 0 Then
                            web_server.ChallengeAck = Val(Mid(text_line, pos + 3))
                        Else
                            MDIMain.CurrentConfigSet.controllers.Item(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10012, "Line parsing error, too short (check config file). Text causing the problem: " & text_line))
                        End If
                    Case "    Challenge Error......"
                        pos = InStr(text_line, ".. ")
                        If pos > 0 Then
                            web_server.ChallengeError = Val(Mid(text_line, pos + 3))
                        Else
                            MDIMain.CurrentConfigSet.controllers.Item(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10012, "Line parsing error, too short (check config file). Text causing the problem: " & text_line))
                        End If
                    Case "    Authentication Req..."
                        pos = InStr(text_line, ".. ")
                        If pos > 0 Then
                            web_server.AuthReq = Val(Mid(text_line, pos + 3))
                        Else
                            MDIMain.CurrentConfigSet.controllers.Item(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10012, "Line parsing error, too short (check config file). Text causing the problem: " & text_line))
                        End If
                    Case "    Authentication Ack..."
                        pos = InStr(text_line, ".. ")
                        If pos > 0 Then
                            web_server.AuthAck = Val(Mid(text_line, pos + 3))
                        Else
                            MDIMain.CurrentConfigSet.controllers.Item(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10012, "Line parsing error, too short (check config file). Text causing the problem: " & text_line))
                        End If
                    Case "    Authentication Err..."
                        pos = InStr(text_line, ".. ")
                        If pos > 0 Then
                            web_server.AuthError = Val(Mid(text_line, pos + 3))
                        Else
                            MDIMain.CurrentConfigSet.controllers.Item(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10012, "Line parsing error, too short (check config file). Text causing the problem: " & text_line))
                        End If
                    Case "    Logout Req..........."
                        pos = InStr(text_line, ".. ")
                        If pos > 0 Then
                            web_server.LogoutReq = Val(Mid(text_line, pos + 3))
                        Else
                            MDIMain.CurrentConfigSet.controllers.Item(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10012, "Line parsing error, too short (check config file). Text causing the problem: " & text_line))
                        End If
                    Case "    Logout Ack..........."
                        pos = InStr(text_line, ".. ")
                        If pos > 0 Then
                            web_server.LogoutAck = Val(Mid(text_line, pos + 3))
                        Else
                            MDIMain.CurrentConfigSet.controllers.Item(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10012, "Line parsing error, too short (check config file). Text causing the problem: " & text_line))
                        End If
                    Case "    Logout Err..........."
                        pos = InStr(text_line, ".. ")
                        If pos > 0 Then
                            web_server.LogoutError = Val(Mid(text_line, pos + 3))
                        Else
                            MDIMain.CurrentConfigSet.controllers.Item(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10012, "Line parsing error, too short (check config file). Text causing the problem: " & text_line))
                        End If
                    Case "    NTF-Logout..........."
                        pos = InStr(text_line, ".. ")
                        If pos > 0 Then
                            web_server.NTFLogout = Val(Mid(text_line, pos + 3))
                        Else
                            MDIMain.CurrentConfigSet.controllers.Item(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10012, "Line parsing error, too short (check config file). Text causing the problem: " & text_line))
                        End If
                    Case "    Unknown Req.........."
                        pos = InStr(text_line, ".. ")
                        If pos > 0 Then
                            web_server.UnknownReq = Val(Mid(text_line, pos + 3))
                        Else
                            MDIMain.CurrentConfigSet.controllers.Item(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10012, "Line parsing error, too short (check config file). Text causing the problem: " & text_line))
                        End If
                    Case "    Http Req............."
                        pos = InStr(text_line, ".. ")
                        If pos > 0 Then
                            web_server.HttpReq = Val(Mid(text_line, pos + 3))
                        Else
                            MDIMain.CurrentConfigSet.controllers.Item(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10012, "Line parsing error, too short (check config file). Text causing the problem: " & text_line))
                        End If
                    ' "Authenticated Client." is the last field of the block and ends the call.
                    ' Any labelled line that comes after it is not read into this object.
                    Case "    Authenticated Client."
                        pos = InStr(text_line, ".. ")
                        If pos > 0 Then
                            web_server.AuthClient = Val(Mid(text_line, pos + 3))
                            ' The object is added to the current controller only when this closing
                            ' line has a value. If the line has no ".. ", nothing is added, yet
                            ' the method still returns 0 below.
                            MDIMain.CurrentConfigSet.controllers.Item(MDIMain.CurrentConfigSet.controllers.Count).WebPortalServerStats.Add(web_server)
                        Else
                            MDIMain.CurrentConfigSet.controllers.Item(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10012, "Line parsing error, too short (check config file). Text causing the problem: " & text_line))
                        End If
                        ' CurrentSection is given the closing line itself. The caller decides from
                        ' this and from the return value what to parse next.
                        CurrentSection = text_line
                        ' No Readline before returning, so text_line still holds the closing line
                        ' for the caller.
                        Return 0
                End Select
                ' This is checked after the Select, on the same line. When the next inventory
                ' section starts before the closing field, the block is treated as cut short.
                If Left(text_line, 16) = "System Inventory" Then
                    CurrentSection = "System Inventory"
                    ' The partial block is not added to WebPortalServerStats. Instead the current
                    ' controller gets message 10001 and is flagged Incomplete.
                    MDIMain.CurrentConfigSet.controllers.Item(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10001, "Error: Incomplete config or section delimiter not found in Network Information Section"))
                    MDIMain.CurrentConfigSet.controllers.Item(MDIMain.CurrentConfigSet.controllers.Count).Incomplete = True
                    ' A fresh controller is appended, so later Item(Count) lookups, here and in
                    ' the caller, point at the new controller. The header line is left in
                    ' text_line.
                    MDIMain.CurrentConfigSet.controllers.Add(New controller)
                    ' 2 tells the caller that the "System Inventory" section has already begun at
                    ' the current line.
                    Return 2
                End If
                ' Advances text_line and updates EndofFile. The Loop Until test runs after this,
                ' so the line read last before end of file is still processed on the next pass
                ' only if EndofFile is not yet set.
                Readline()
            Loop Until EndofFile = True
        Catch ex As Exception
            ' GetFrame(0) is the frame of this method, so CurrentMethodName names
            ' GetWebPortalServerStats in both the dialog and the stored message.
            Dim st As New StackTrace()
            Dim sf As StackFrame = st.GetFrame(0)
            Dim CurrentMethodName As String = sf.GetMethod.Name
            ErrorBox.notify("Parsing Error", "Error on " & CurrentMethodName, "Please send config file to parser-support@maker.example." & vbCrLf & vbCrLf & "Exception message:" & vbCrLf & ex.Message, "Line causing the problem: " & vbCrLf & text_line & vbCrLf & "---" & vbCrLf & ex.ToString)
            ' The Count check keeps the handler from indexing an empty controller collection while
            ' it reports.
            If (MDIMain.CurrentConfigSet.controllers.Count > 0) Then
                MDIMain.CurrentConfigSet.controllers.Item(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10011, "Exception catch parsing file " & CurrentMethodName))
            End If
            ' An exception ends the block with -1, the same code used for end of file. The partly
            ' filled object is dropped.
            Return -1
        End Try

        ' Reached only when EndofFile became True before the closing field or a "System Inventory"
        ' header appeared. The block is reported as unterminated and its values are not stored.
        MDIMain.CurrentConfigSet.controllers.Item(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10006, "Error: Section delimiter not found. Reached end of file in Network Configuration"))
        Return -1
    End Function

#End Region

End Module
