' Reads the mobility part of a controller's configuration text, one line at a time, and stores the
' values on the current controller entry in MDIMain.CurrentConfigSet. GetMobilityNGWC picks out
' single-value lines by their fixed-width label. When it reaches the peer table heading, it hands
' off to parsePeerController, which reads the table rows into MobilityPeers. Both methods share
' the module's text_line, which Readline fills. After parsePeerController returns, text_line still
' holds the line that stopped it. The caller checks that line for a section delimiter. Parse
' problems are recorded as MessageItem entries on the controller.
Partial Module ngwc_parser

    Sub GetMobilityNGWC()
        Try
            Dim keyword As String
            Dim colon As Integer
            Dim i As Integer
            Do
                Readline()
                ' A line holding a "*** show " header or the dashed "------------------ s" marker
                ' starts the next section, so the method returns without consuming anything more.
                If InStr(text_line, "*** show ") > 0 Or InStr(text_line, "------------------ s") > 0 Then
                    Exit Sub
                End If

                ' Labels are matched on their first 18 characters after trimming. A short label
                ' such as "DTLS Mode" matches only when spaces pad it out to column 18.
                keyword = Trim(Left(text_line, 18))
                Select Case keyword
                    Case "Mobility Group Nam" '18 in length, keycode loses the "e"
                        'MobilityGroupName
                        colon = InStr(text_line, ":")
                        If colon > 0 Then
                            ' Mid from colon + 2 skips the colon and the one character after it.
                            ' For example, "Mobility Group Name : grpA" gives "grpA".
                            MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).MobilityGroup = Trim(Mid(text_line, colon + 2))
                        Else
                            With MDIMain.CurrentConfigSet
                                i = 10013
                                .ngcontrollers(CurrentNWController).messagesEnh.Add(New MessageItem(i, "Line parsing error,  value not found (check config file). Text causing the problem: " & text_line))
                            End With
                        End If
                    Case "Mobility Oracle IP"
                        colon = InStr(text_line, ":")
                        If colon > 0 Then
                            MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).MobilityOracleIP = Trim(Mid(text_line, colon + 2))
                        Else
                            With MDIMain.CurrentConfigSet
                                i = 10013
                                .ngcontrollers(CurrentNWController).messagesEnh.Add(New MessageItem(i, "Line parsing error,  value not found (check config file). Text causing the problem: " & text_line))
                            End With
                        End If
                    Case "Mobility Domain Me"
                        colon = InStr(text_line, ":")
                        If colon > 0 Then
                            ' Val reads the leading number, so ": 3" stores 3. Text that does not
                            ' start with a number stores 0.
                            MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).MobilityMembers = Val(Mid(text_line, colon + 2))
                        Else
                            With MDIMain.CurrentConfigSet
                                i = 10013
                                .ngcontrollers(CurrentNWController).messagesEnh.Add(New MessageItem(i, "Line parsing error,  value not found (check config file). Text causing the problem: " & text_line))
                            End With
                        End If
                    Case "DTLS Mode"
                        colon = InStr(text_line, ":")
                        If colon > 0 Then
                            MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).MobilityDTLSMode = Trim(Mid(text_line, colon + 2))
                        Else
                            With MDIMain.CurrentConfigSet
                                i = 10013
                                .ngcontrollers(CurrentNWController).messagesEnh.Add(New MessageItem(i, "Line parsing error,  value not found (check config file). Text causing the problem: " & text_line))
                            End With
                        End If
                    Case "Controllers config"
                        ' The peer reader returns on a "Switch" line or on a section delimiter.
                        ' Only the delimiter ends this method; after a "Switch" line the outer
                        ' loop keeps reading.
                        parsePeerController()
                        If InStr(text_line, "*** show ") > 0 Or InStr(text_line, "------------------ s") > 0 Then
                            Exit Sub
                        End If

                End Select
            Loop Until EndofFile
            ' Reached only when the file ends before any delimiter line is seen.
            With MDIMain.CurrentConfigSet
                i = 10006
                .ngcontrollers(CurrentNWController).messagesEnh.Add(New MessageItem(i, "Error: Section delimiter not found. Reached end of file in NG Mobility"))
            End With
        Catch ex As Exception
            ' Frame 0 of a new StackTrace is the current method, so its name goes into both the
            ' error box and the recorded message.
            Dim MethodName As String = (New StackTrace()).GetFrame(0).GetMethod.Name
            ErrorBox.notify("Parsing Error", "Error on " & MethodName, "Please send config file to support@mail.example." & vbCrLf & vbCrLf & _
                            "Exception message:" & vbCrLf & ex.Message, "Line causing the problem: " & vbCrLf & text_line & vbCrLf & "---" & vbCrLf & ex.ToString)

            MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).messagesEnh.Add(New MessageItem(10011, "Exception catch parsing file " & MethodName))
        End Try
    End Sub
    Sub parsePeerController()
        Dim TempMobilityMember As mobilitymember
        TempMobilityMember = New mobilitymember
        Dim st() As String
        Dim i As Integer
        Try
            Do
                Readline()
                ' A line containing "Switch", or a section delimiter, ends the table. The stopping
                ' line stays in text_line for the caller to inspect.
                If InStr(text_line, "Switch") > 0 Or InStr(text_line, "*** show ") > 0 Or InStr(text_line, "------------------ s") > 0 Then
                    Exit Do
                End If
                ' Skips blank lines, the "IP" column heading, dashed rules, and the Sub-Domain and
                ' HostName lines, so that only data rows are split.
                If text_line.Length > 0 And Mid(text_line, 1, 2) <> "IP" And Mid(text_line, 1, 2) <> "--" And InStr(text_line, "Sub-Domain") = 0 And InStr(text_line, "HostName") = 0 Then
                    ' Tokens come from splitting on the module's separators with empty entries
                    ' dropped. The second token is not stored. A row with fewer than five tokens
                    ' raises an index exception, which ends this method through the Catch block.
                    st = text_line.Split(separators, StringSplitOptions.RemoveEmptyEntries)
                    TempMobilityMember.ipaddress = st(0)
                    TempMobilityMember.groupname = st(2)
                    TempMobilityMember.MulticastAddress = st(3)
                    TempMobilityMember.status = st(4)
                    If st.Length > 4 Then
                        ' Status words after the fifth token are appended with no space between
                        ' them. For example, tokens "Link" and "Down" become "LinkDown".
                        For i = 5 To st.Length - 1
                            TempMobilityMember.status &= st(i)
                        Next
                    End If
                    ' The member object is created once before the loop, and this line adds it to
                    ' MobilityPeers after its fields are overwritten for the current row.
                    MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).MobilityPeers.Add(TempMobilityMember)

                End If
            Loop Until EndofFile
        Catch ex As Exception
            Dim MethodName As String = (New StackTrace()).GetFrame(0).GetMethod.Name
            ErrorBox.notify("Parsing Error", "Error on " & MethodName, "Please send config file to support@mail.example." & vbCrLf & vbCrLf & _
                            "Exception message:" & vbCrLf & ex.Message, "Line causing the problem: " & vbCrLf & text_line & vbCrLf & "---" & vbCrLf & ex.ToString)

            ' Records the failure on the controller as well as showing the error box.
            MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).messagesEnh.Add(New MessageItem(10011, "Exception catch parsing file " & MethodName))
        End Try
    End Sub

End Module
