' Parses the RF Profiles section of a controller's text configuration one line at a time, building
' RFProfile objects and storing them on the last controller in MDIMain.CurrentConfigSet. A "RF
' Profile name" line starts a new profile and stores the previous one. The key lines after it fill
' in that profile's fields and rate collections. The function reads through the shared parser
' object and reports where it stopped through CurrentSection and its return code: 0 at the next
' section header, 2 when a System Inventory line starts a new controller, and -1 on an exception
' or at end of file.
Imports System.IO
Imports System.Math
Imports Microsoft.Office.Interop
Imports System.Data.OleDb
Imports System.ComponentModel
Imports System.Web.HttpUtility
Imports System.Security
Imports System.Security.Cryptography


Partial Module parsefile

    ''' <summary>
    ''' Returns 0, 2 or -1 as described above; the caller can tell a normal section end from a new
    ''' controller or a failure only by this value.
    ''' </summary>
    Function GetRFProfiles() As Integer
        ' Starts as Nothing and holds the profile being filled until the next name line or section
        ' header stores it.
        dim currentRFProfile as RFProfile
        ' Lets the first name line skip the store step, because no earlier profile exists yet.
        dim rfProfileFirstTime as boolean = True
        ' Holds the 1-based position of the ".. " separator from InStr, or 0 when the separator is
        ' absent.
        dim i as integer
        ' Reused for each rate line, but a new rate is created each time so every collection entry
        ' is a distinct object.
        dim currentRate as rate

            Try
                ' Moves past the line that is current on entry, so the loop starts on the
                ' following line.
                parser.Readline()

                ' The body runs at least once; EndofFile is tested only after each Readline at the
                ' bottom.
                Do

                    'if start of new rf profile
                    If parser.text_line = "AP Config" Or parser.text_line = "802.11a Configuration" Then
                        'add last profile
                        If currentRFProfile IsNot Nothing Then
                            ' The Collection is 1-based, so index controllers.Count addresses the
                            ' most recently added controller.
                            MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).RFProfiles.Add(currentRFProfile)
                        End If

                        ' The header line is not read past, so it is still parser.text_line when
                        ' this function returns.
                        CurrentSection = parser.text_line

                        ' 0 signals that the section ended cleanly at a recognised following
                        ' header.
                        Return 0
                    End If

                    ' Every key label is padded with dots to exactly 27 characters, so a match
                    ' depends on the exact padding. Lines that match no case fall through to the
                    ' System Inventory check below.
                    Select Case Left(parser.text_line, 27)
                        Case "RF Profile name............"
                            ' A later name line means the previous profile is complete, so it is
                            ' stored before being replaced.
                            If rfProfileFirstTime = False Then
                                'add last profile
                                MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).RFProfiles.Add(currentRFProfile)

                            Else
                                rfProfileFirstTime = False
                            End If
                            ' Both rate collections are created here so the rate cases below can
                            ' Add to them without a null check.
                            currentRFProfile = New RFProfile()
                            currentRFProfile.operationalrates5 = New Collection
                            currentRFProfile.operationalrates24 = New Collection

                            ' InStr finds the first ".. ", which is the last two padding dots plus
                            ' the space. For a 27-character label followed by a space, i is 26 and
                            ' the value starts at i + 3 = 29.
                            i = InStr(parser.text_line, ".. ")
                            If i > 0 Then
                                ' Passing Len of the whole line as the length takes everything to
                                ' the end of the line, because Mid clamps an over-long length.
                                currentRFProfile.Name = Mid(parser.text_line, i + 3, Len(parser.text_line))
                            Else
                                ' A name line without a separator is logged as code 10011, but
                                ' only when a controller exists to hold the message.
                                If MDIMain.CurrentConfigSet.controllers.Count > 0 Then
                                   MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10011, "Error parsing RF Profiles. Line " & parser.text_line))
                                End If
                            End If
                        Case "Description................"
                            i = InStr(parser.text_line, ".. ")
                            ' A value seen before any name line leaves currentRFProfile as
                            ' Nothing; it is then logged rather than throwing.
                            If i > 0 And currentRFProfile IsNot Nothing Then
                                currentRFProfile.Description = Mid(parser.text_line, i + 3, Len(parser.text_line))
                            Else
                                If MDIMain.CurrentConfigSet.controllers.Count > 0 Then
                                    MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10011, "Error parsing RF Profiles. Line " & parser.text_line))
                                End If
                            End If
                        Case "Radio policy..............."
                            i = InStr(parser.text_line, ".. ")
                            If i > 0 And currentRFProfile IsNot Nothing Then
                                currentRFProfile.radioPolicy = Mid(parser.text_line, i + 3, Len(parser.text_line))
                            Else
                                If MDIMain.CurrentConfigSet.controllers.Count > 0 Then
                                    MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10011, "Error parsing RF Profiles. Line " & parser.text_line))
                                End If
                            End If
                        Case "Transmit Power Threshold v1"
                            i = InStr(parser.text_line, ".. ")
                            If i > 0 And currentRFProfile IsNot Nothing Then
                                ' Only 3 characters after the separator are read, and Val keeps
                                ' the leading numeric part. For example "-70" gives -70, and text
                                ' with no digits gives 0.
                                currentRFProfile.TPCv1 = Val(Mid(parser.text_line, i + 3, 3))
                            Else
                                If MDIMain.CurrentConfigSet.controllers.Count > 0 Then
                                    MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10011, "Error parsing RF Profiles. Line " & parser.text_line))
                                End If
                            End If
                        Case "Transmit Power Threshold v2"
                            i = InStr(parser.text_line, ".. ")
                            If i > 0 And currentRFProfile IsNot Nothing Then
                                currentRFProfile.TPCv2 = Val(Mid(parser.text_line, i + 3, 3))
                            Else
                                If MDIMain.CurrentConfigSet.controllers.Count > 0 Then
                                    MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10011, "Error parsing RF Profiles. Line " & parser.text_line))
                                End If
                            End If
                        Case "Min Transmit Power........."
                            i = InStr(parser.text_line, ".. ")
                            If i > 0 And currentRFProfile IsNot Nothing Then
                                currentRFProfile.minTPCpower = Val(Mid(parser.text_line, i + 3, 3))
                            Else
                                If MDIMain.CurrentConfigSet.controllers.Count > 0 Then
                                    MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10011, "Error parsing RF Profiles. Line " & parser.text_line))
                                End If
                            End If
                        Case "Max Transmit Power........."
                            i = InStr(parser.text_line, ".. ")
                            If i > 0 And currentRFProfile IsNot Nothing Then
                                currentRFProfile.maxTPCpower = Val(Mid(parser.text_line, i + 3, 3))
                            Else
                                If MDIMain.CurrentConfigSet.controllers.Count > 0 Then
                                    MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10011, "Error parsing RF Profiles. Line " & parser.text_line))
                                End If
                            End If
                        ' 802.11a rate lines are collected in operationalrates5, one rate entry
                        ' per line, in the order they appear.
                        Case "    802.11a 6M Rate........", "    802.11a 9M Rate........", "    802.11a 12M Rate.......", "    802.11a 18M Rate.......", "    802.11a 24M Rate.......", "    802.11a 36M Rate.......", "    802.11a 48M Rate.......", "    802.11a 54M Rate......."
                            i = InStr(parser.text_line, ".. ")
                            If i > 0 And currentRFProfile IsNot Nothing Then
                                currentRate = New rate
                                ' In "    802.11a 6M Rate" the rate starts at character 13, after
                                ' 4 spaces, "802.11a" and a space. Val("6M") gives 6 and Val("54")
                                ' gives 54.
                                currentRate.speed = Val(Mid(parser.text_line, 13, 2))
                                ' The state is the first 10 characters after the separator, kept
                                ' as text.
                                currentRate.state = Mid(parser.text_line, i + 3, 10)
                                currentRFProfile.operationalrates5.Add(currentRate)
                            Else
                                If MDIMain.CurrentConfigSet.controllers.Count > 0 Then
                                    MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10011, "Error parsing RF Profiles. Line " & parser.text_line))
                                End If
                            End If
                        ' 802.11g rates go into operationalrates24, the same collection as the
                        ' 802.11b/g rates below.
                        Case "    802.11g 6M Rate........", "    802.11g 9M Rate........", "    802.11g 12M Rate.......", "    802.11g 18M Rate.......", "    802.11g 24M Rate.......", "    802.11g 36M Rate.......", "    802.11g 48M Rate.......", "    802.11g 54M Rate......."
                            i = InStr(parser.text_line, ".. ")
                            If i > 0 And currentRFProfile IsNot Nothing Then
                                currentRate = New rate
                                currentRate.speed = Val(Mid(parser.text_line, 13, 2))
                                currentRate.state = Mid(parser.text_line, i + 3, 10)
                                currentRFProfile.operationalrates24.Add(currentRate)
                            Else
                                If MDIMain.CurrentConfigSet.controllers.Count > 0 Then
                                    MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10011, "Error parsing RF Profiles. Line " & parser.text_line))
                                End If
                            End If
                        Case "    802.11b/g 1M Rate......", "    802.11b/g 2M Rate......", "    802.11b/g 5.5M Rate....", "    802.11b/g 11M Rate....."
                            i = InStr(parser.text_line, ".. ")
                            If i > 0 And currentRFProfile IsNot Nothing Then
                                currentRate = New rate
                                ' The longer "802.11b/g" label moves the rate to character 15, and
                                ' 3 characters are read. "1M " gives 1, "5.5" gives 5.5 and "11M"
                                ' gives 11.
                                currentRate.speed = Val(Mid(parser.text_line, 15, 3))
                                currentRate.state = Mid(parser.text_line, i + 3, 10)
                                currentRFProfile.operationalrates24.Add(currentRate)
                            Else
                                If MDIMain.CurrentConfigSet.controllers.Count > 0 Then
                                    MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10011, "Error parsing RF Profiles. Line " & parser.text_line))
                                End If
                            End If
                        Case "Rx Sop Threshold..........."
                            i = InStr(parser.text_line, ".. ")
                            If i > 0 And currentRFProfile IsNot Nothing Then
                                ' Without a length, Mid takes the rest of the line; this value is
                                ' kept as a string, unlike the power fields.
                                currentRFProfile.RxSopThreshold = Mid(parser.text_line, i + 3)
                            Else
                                If MDIMain.CurrentConfigSet.controllers.Count > 0 Then
                                    MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10011, "Error parsing RF Profiles. Line " & parser.text_line))
                                End If
                            End If
                        Case "Cca Threshold.............."
                            i = InStr(parser.text_line, ".. ")
                            If i > 0 And currentRFProfile IsNot Nothing Then
                                currentRFProfile.CCAThreshold = Mid(parser.text_line, i + 3)
                            Else
                                If MDIMain.CurrentConfigSet.controllers.Count > 0 Then
                                    MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10011, "Error parsing RF Profiles. Line " & parser.text_line))
                                End If
                            End If
                        Case "DCA Bandwidth.............."
                            i = InStr(parser.text_line, ".. ")
                            If i > 0 And currentRFProfile IsNot Nothing Then
                                ' Val reads the whole remainder, stopping at the first character
                                ' that cannot continue a number.
                                currentRFProfile.DCABandwidth = Val(Mid(parser.text_line, i + 3))
                            Else
                                If MDIMain.CurrentConfigSet.controllers.Count > 0 Then
                                    MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10011, "Error parsing RF Profiles. Line " & parser.text_line))
                                End If
                            End If

                    End Select

                    ' This check runs on every line, whether or not a case matched. It catches the
                    ' start of another controller's output before this section's end header is
                    ' seen.
                    If Left(parser.text_line, 16) = "System Inventory" Then
                        CurrentSection = "System Inventory"
                        ' The current controller is marked Incomplete, and a new controller is
                        ' added so later parsing writes to it.
                        MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10001, "Error: Incomplete config or section delimiter not found in AP List"))
                        MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).Incomplete = True
                        MDIMain.CurrentConfigSet.controllers.Add(New controller())

                        ' 2 tells the caller that a new controller began and CurrentSection is
                        ' already "System Inventory".
                        Return 2
                    End If
                    ' Advances to the next line; when that reaches end of file, the loop condition
                    ' ends the loop.
                    parser.Readline()

                Loop Until parser.EndofFile

            Catch ex As Exception
                ' Frame 0 of a StackTrace built here is this function, so the reported name is
                ' GetRFProfiles.
                Dim st As New StackTrace()
                Dim st1 As StackFrame = st.GetFrame(0)
                Dim thisMethodName As String = st1.GetMethod.Name
                ' Shows the exception message, the line being parsed and the full exception text
                ' together, so the failing input can be identified.
                ErrorBox.notify("Parsing Error", "Error On " & thisMethodName, "Please send config file To support@mail.example." & vbNewLine & _
                    vbNewLine & _
                   "Exception message" & vbNewLine & ex.Message, _
                   "Line causing the problem " & vbNewLine & parser.text_line & vbNewLine & _
                   "---" & vbNewLine & ex.ToString())

                ' The guard avoids a second failure when no controller exists to receive the
                ' message.
                If MDIMain.CurrentConfigSet.controllers.Count > 0 Then
                    MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10011, "Exception catch parsing file " & thisMethodName))
                End If

                ' An exception returns -1, the same code as end of file, so the two cases share
                ' one value.
                Return -1
            End Try

            'end of file

            MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10006, "Error: Section delimiter not found. Reached end of file in RF Profiles"))
            ' Reaching here means the loop hit end of file without seeing a section header, so -1
            ' is returned after logging code 10006.
            Return -1

    End Function

End Module
