' Parses the nearby access point list for one AP radio slot from the shared parser, which is read
' line by line. Matching entries are appended to parallel lists on that slot. It stops at the
' first line that starts another subsection or section and returns that line, so the caller can go
' on parsing from it. End of file or an exception gives -1 instead, and a message is logged.
Partial Module parsefile

#Region "GetNearbyList"
    ''
    ' This function will create the needed header (if not present yet) 
    ' and parse all the entries associated with the nearby AP lists
    '
    Function GetNearbyList(ByVal index As Integer, ByVal slot As Integer)
        Dim tempStr As String
        Dim temps() As String

        Try
            ' Each pass reads one line. The loop ends only by returning a section boundary or by
            ' reaching end of file.
            Do
                parser.Readline()
                ' The trimmed copy is used only for the exact subsection titles; the prefix checks
                ' use the raw line.
                tempStr = TrimComplete(parser.text_line)

                ' look for sub-section separator or a new header
                If tempStr = "Radar Information" Or tempStr = "Channel Assignment Information" _
                   Or Microsoft.VisualBasic.Left(parser.text_line, 7) = "802.11A" _
                   Or Microsoft.VisualBasic.Left(parser.text_line, 7) = "802.11a" Then

                    ' Only slots 0 and 1 are flagged; any other slot value returns without
                    ' touching the AP's slot data.
                    If slot = 0 Or slot = 1 Then
                        MDIMain.CurrentConfigSet.aps(index).slot(slot).RFInfo = True
                    End If
                    ' The boundary line is handed back rather than dropped, because it has already
                    ' been consumed from the parser.
                    GetNearbyList = parser.text_line
                    Exit Function
                End If


                If Microsoft.VisualBasic.Left(parser.text_line, 16) = "System Inventory" Then

                    ' System Inventory starts a new controller block, so the section change is
                    ' recorded here before returning.
                    CurrentSection = "System Inventory"
                    ' We are in trouble here, this is the end of section delimiter 
                    ' we should have found before we set CurrentSection = "NearbyAPs", then go parse it.
                    MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add _
                    (New MessageItem(10001, "Error: Incomplete config or section delimiter not found in AP Nearby List"))

                    ' The error message above goes to the last existing controller, and the new
                    ' element is appended only afterwards, so that controller keeps the error.
                    MDIMain.CurrentConfigSet.controllers.Add(New controller()) ' add a new element and exit.
                    GetNearbyList = parser.text_line
                    Exit Function
                End If

                ' Parse the nearby lists
                If slot = 0 Or slot = 1 Then
                    ' Lines from other slot values are read and skipped, so the loop still
                    ' advances to the next boundary.
                    temps = parser.text_line.Split(separatorsWithParenthesis, System.StringSplitOptions.RemoveEmptyEntries)

                    ' At least nine tokens are required because the tokens up to index 8 are read
                    ' below; shorter lines, including wrapped continuation lines, are ignored.
                    If temps.Length > 8 Then
                        If temps(0) = "AP" Then
                            'AP 001d.a1fb.fd60 slot 1 is using channel 11 (1)  and is at a power 
                            'level of  5 (1).
                            'Slot Channel PowerLevel
                            MDIMain.CurrentConfigSet.aps(index).slot(slot).nearMac.Add(temps(1))

                            ' Every branch below appends exactly one value to each list, so
                            ' nearMac, nearSlot, nearPower, nearChannel, nearChannelExt and
                            ' nearChannelWidth stay aligned by entry index.
                            If IsNumeric(temps(3)) Then
                                MDIMain.CurrentConfigSet.aps(index).slot(slot).nearSlot.Add(CInt(Val(temps(3))))
                            Else
                                MDIMain.CurrentConfigSet.aps(index).messagesEnh.Add _
                                (New MessageItem(10008, "Error: Wrong format on Nearby AP entry " & MDIMain.CurrentConfigSet.aps(index).name & ", Slot " & slot & ", channel"))
                                ' A 0 placeholder is appended on bad input so the entry keeps its
                                ' position in every list.
                                MDIMain.CurrentConfigSet.aps(index).slot(slot).nearSlot.Add(0)
                            End If

                            If Not IsNumeric(temps(4)) Then
                                MDIMain.CurrentConfigSet.aps(index).messagesEnh.Add _
                                (New MessageItem(10008, "Error: Wrong format on Nearby AP entry " & MDIMain.CurrentConfigSet.aps(index).name & ", Slot " & slot & ", power"))
                                MDIMain.CurrentConfigSet.aps(index).slot(slot).nearPower.Add(0)
                            Else
                                MDIMain.CurrentConfigSet.aps(index).slot(slot).nearPower.Add(CInt(Val(temps(4))))
                            End If

                            If Not IsNumeric(temps(7)) Then
                                MDIMain.CurrentConfigSet.aps(index).messagesEnh.Add _
                                (New MessageItem(10008, "Error: Wrong format on Nearby AP entry " & MDIMain.CurrentConfigSet.aps(index).name & ", Slot " & slot & ", channel"))
                                MDIMain.CurrentConfigSet.aps(index).slot(slot).nearChannel.Add(0)
                                MDIMain.CurrentConfigSet.aps(index).slot(slot).nearChannelExt.Add(0)
                            Else
                                ' Val reads only the leading digits, so a token such as "11"
                                ' yields 11.
                                MDIMain.CurrentConfigSet.aps(index).slot(slot).nearChannel.Add(CInt(Val(temps(7))))
                                MDIMain.CurrentConfigSet.aps(index).slot(slot).nearChannelExt.Add(0) ' Until we get an 802.11ac controller put this as 0
                            End If

                            ' v7.47 additions to read channel widths
                            'If 80Mhz support is introduced (802.11ac), add support for these values
                            If InStr(temps(8), "MHz") = 0 Then
                                MDIMain.CurrentConfigSet.aps(index).slot(slot).nearChannelWidth.Add(0)
                            Else
                                MDIMain.CurrentConfigSet.aps(index).slot(slot).nearChannelWidth.Add(CInt(Val(temps(8))))
                            End If
                        End If
                    End If

                End If

            Loop Until parser.EndofFile


        Catch ex As Exception
            ' Frame 0 of a new stack trace is the current method, so the message names
            ' GetNearbyList.
            Dim method As String = New StackTrace().GetFrame(0).GetMethod().Name

            ErrorBox.notify("Parsing Error", _
          "Error on " & method, _
          "Please send config file to config-support@mail.example." & vbCrLf & vbCrLf & "Exception message:" & vbCrLf & ex.Message, _
          "Line causing the problem: " & vbCrLf & parser.text_line & vbCrLf & "---" & vbCrLf & ex.ToString)
            ' The guard keeps a failed parse that has no controllers from raising a second
            ' exception inside the handler.
            If MDIMain.CurrentConfigSet.controllers.Count > 0 Then
                MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add _
                (New MessageItem(10011, "Exception catch parsing file " & method))
            End If
            ' This path returns the number -1, while end of file returns the string "-1".
            Return (-1)
        End Try

        ' Reached only when the file ends before any boundary line, so the list was never closed.
        MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add _
                (New MessageItem(10006, "Error: Section delimiter not found. Reached end of file in Nearby AP list"))
        Return "-1"
    End Function
#End Region

End Module
