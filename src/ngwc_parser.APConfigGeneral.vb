' Parses the general AP configuration section of a controller config dump line by line, copying
' label and value pairs into the AP records in MDIMain.CurrentConfigSet.aps. Each line is pulled
' through Readline into the shared text_line. An AP name line chooses which AP record receives the
' values that follow, and every other line is matched by its first 31 characters against fixed,
' space-padded labels. Parsing stops at the next section header, at an AP name that cannot be
' found, or at end of file, and problems are reported as MessageItem entries on the current
' controller's messagesenh list. An XML header line hands the work to GetNGAPConfigGeneralPolaris.
Imports System.IO

Partial Module ngwc_parser
    ''' <summary>
    ''' Runs until a section delimiter, an unknown AP name or end of file, and records every parse
    ''' problem on ngcontrollers(CurrentNWController) rather than throwing, so the caller can go on
    ''' with the rest of the file.
    ''' </summary>
    Public Sub GetNGAPConfigGeneral()
        ' Index into MDIMain.CurrentConfigSet.aps returned by FindApByName; every value line
        ' writes to this record until the next AP name line changes it.
        Dim apCurrent As Integer
        Dim tempstring1 As String
        ' 1-based position returned by InStr for the separator being searched, where 0 means the
        ' separator is absent and the line is reported as a parse error.
        Dim StartOfVariable As Integer

        ' Any exception raised while parsing is handled by the Catch block below, which reports it
        ' and ends this call.
        Try

            ' Post-tested loop: at least one line is read, and parser.EndofFile is checked only
            ' after that line has been handled.
            Do
                ' text_line is read right after this call, so Readline must leave the next input
                ' line there.
                Readline()

                ' A line containing "*** show " or a dashed "------------------ s" marker means
                ' another section has started, and Return leaves before the end-of-file message
                ' below, so this is the normal way out.
                If InStr(text_line, "*** show ") > 0 Or InStr(text_line, "------------------ s") > 0 Then
                    Return 'Go out of whole procedure when the end of show config table found
                End If

                ' Labels in this section are padded to a fixed 31-character column, so the first
                ' 31 characters identify the field. If the line is shorter than that, Left returns
                ' the whole line, which is why an exact short line such as the XML header can
                ' still match.
                tempstring1 = Left(text_line, 31)

                ' This check runs before the Select so that a name line switches the target AP for
                ' all the field lines after it. The label text is matched anywhere in the line,
                ' not by column.
                If InStr(text_line, "Calranex AP Name") > 0 Then
                    ' Here the separator is ": ", and +2 skips the colon and the space. For
                    ' example, with ": " at position 30 the name starts at position 32.
                    StartOfVariable = InStr(text_line, ": ")
                    apCurrent = FindApByName(Mid(text_line, StartOfVariable + 2), False)
                    ' FindApByName signals an unknown AP with -1. Such an index cannot address
                    ' aps, so the remainder of this section is abandoned after the error is
                    ' logged.
                    If apCurrent = -1 Then
                        MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).messagesenh.Add(New MessageItem(10013, "Line parsing error,  value not found (check config file). Text causing the problem: " & text_line))
                        Exit Sub
                    End If
                End If

                ' Exact string comparison: a label must match including its trailing spaces, and
                ' any line that matches no case falls to Case Else and is ignored.
                Select Case tempstring1


                    Case "<?xml version=""1.0""?>"
                        ' An XML header in this section is parsed by the Polaris routine. When it
                        ' returns, this loop continues with the next Readline.
                        GetNGAPConfigGeneralPolaris()

                    Case "IP Address Configuration       "
                        ' The value follows "  :" (two spaces and a colon) plus one more space,
                        ' hence +4. If "  :" starts at position 40, positions 40 to 43 are skipped
                        ' and the value is taken from position 44 to the end of the line,
                        ' untrimmed.
                        StartOfVariable = InStr(text_line, "  :")
                        If StartOfVariable > 0 Then
                            MDIMain.CurrentConfigSet.aps(apCurrent).iptype = Mid(text_line, StartOfVariable + 4)
                        Else 'error
                            ' On a missing separator the field keeps its previous value and
                            ' parsing goes on with the next line, so one bad line does not stop
                            ' the section.
                            MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).messagesenh.Add(New MessageItem(10013, "Line parsing error,  value not found (check config file). Text causing the problem: " & text_line))
                        End If

                    Case "IP Address                     "
                        StartOfVariable = InStr(text_line, "  :")
                        If StartOfVariable > 0 Then
                            MDIMain.CurrentConfigSet.aps(apCurrent).ipaddress = Mid(text_line, StartOfVariable + 4)
                        Else 'error
                            MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).messagesenh.Add(New MessageItem(10013, "Line parsing error,  value not found (check config file). Text causing the problem: " & text_line))
                        End If

                    Case "IP Netmask                     "
                        StartOfVariable = InStr(text_line, "  :")
                        If StartOfVariable > 0 Then
                            MDIMain.CurrentConfigSet.aps(apCurrent).mask = Mid(text_line, StartOfVariable + 4)
                        Else 'error
                            MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).messagesenh.Add(New MessageItem(10013, "Line parsing error,  value not found (check config file). Text causing the problem: " & text_line))
                        End If

                    Case "Gateway IP Address             "
                        StartOfVariable = InStr(text_line, "  :")
                        If StartOfVariable > 0 Then
                            MDIMain.CurrentConfigSet.aps(apCurrent).gateway = Mid(text_line, StartOfVariable + 4)
                        Else 'error
                            MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).messagesenh.Add(New MessageItem(10013, "Line parsing error,  value not found (check config file). Text causing the problem: " & text_line))
                        End If

                    ' Like the other fields, the value is stored as the raw text after the
                    ' separator, with no numeric conversion in this method.
                    Case "CAPWAP Path MTU                "
                        StartOfVariable = InStr(text_line, "  :")
                        If StartOfVariable > 0 Then
                            MDIMain.CurrentConfigSet.aps(apCurrent).CAPWAPMTU = Mid(text_line, StartOfVariable + 4)
                        Else 'error
                            MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).messagesenh.Add(New MessageItem(10013, "Line parsing error,  value not found (check config file). Text causing the problem: " & text_line))
                        End If

                    Case "Telnet State                   "
                        StartOfVariable = InStr(text_line, "  :")
                        If StartOfVariable > 0 Then
                            MDIMain.CurrentConfigSet.aps(apCurrent).TelnetState = Mid(text_line, StartOfVariable + 4)
                        Else 'error
                            MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).messagesenh.Add(New MessageItem(10013, "Line parsing error,  value not found (check config file). Text causing the problem: " & text_line))
                        End If

                    Case "SSH State                      "
                        StartOfVariable = InStr(text_line, "  :")
                        If StartOfVariable > 0 Then
                            MDIMain.CurrentConfigSet.aps(apCurrent).SSHState = Mid(text_line, StartOfVariable + 4)
                        Else 'error
                            MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).messagesenh.Add(New MessageItem(10013, "Line parsing error,  value not found (check config file). Text causing the problem: " & text_line))
                        End If


                    Case "Calranex AP Group Name            "
                        StartOfVariable = InStr(text_line, "  :")
                        If StartOfVariable > 0 Then
                            MDIMain.CurrentConfigSet.aps(apCurrent).groupname = Mid(text_line, StartOfVariable + 4)
                        Else 'error
                            MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).messagesenh.Add(New MessageItem(10013, "Line parsing error,  value not found (check config file). Text causing the problem: " & text_line))
                        End If


                    Case "Primary Calranex Controller Name  "
                        StartOfVariable = InStr(text_line, "  :")
                        If StartOfVariable > 0 Then
                            MDIMain.CurrentConfigSet.aps(apCurrent).primarysw = Mid(text_line, StartOfVariable + 4)
                        Else 'error
                            MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).messagesenh.Add(New MessageItem(10013, "Line parsing error,  value not found (check config file). Text causing the problem: " & text_line))
                        End If

                    Case "Primary Calranex Controller IP Add"
                        StartOfVariable = InStr(text_line, "  :")
                        If StartOfVariable > 0 Then
                            MDIMain.CurrentConfigSet.aps(apCurrent).PrimaryIP = Mid(text_line, StartOfVariable + 4)
                        Else 'error
                            MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).messagesenh.Add(New MessageItem(10013, "Line parsing error,  value not found (check config file). Text causing the problem: " & text_line))
                        End If

                    Case "Secondary Calranex Controller Name"
                        StartOfVariable = InStr(text_line, "  :")
                        If StartOfVariable > 0 Then
                            MDIMain.CurrentConfigSet.aps(apCurrent).secondarysw = Mid(text_line, StartOfVariable + 4)
                        Else 'error
                            MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).messagesenh.Add(New MessageItem(10013, "Line parsing error,  value not found (check config file). Text causing the problem: " & text_line))
                        End If

                    Case "Secondary Calranex Controller IP A"
                        StartOfVariable = InStr(text_line, "  :")
                        If StartOfVariable > 0 Then
                            MDIMain.CurrentConfigSet.aps(apCurrent).secondaryip = Mid(text_line, StartOfVariable + 4)
                        Else 'error
                            MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).messagesenh.Add(New MessageItem(10013, "Line parsing error,  value not found (check config file). Text causing the problem: " & text_line))
                        End If

                    Case "Tertiary Calranex Controller Name "
                        StartOfVariable = InStr(text_line, "  :")
                        If StartOfVariable > 0 Then
                            MDIMain.CurrentConfigSet.aps(apCurrent).tertiarysw = Mid(text_line, StartOfVariable + 4)
                        Else 'error
                            MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).messagesenh.Add(New MessageItem(10013, "Line parsing error,  value not found (check config file). Text causing the problem: " & text_line))
                        End If

                    Case "Tertiary Calranex Controller IP Ad"
                        StartOfVariable = InStr(text_line, "  :")
                        If StartOfVariable > 0 Then
                            MDIMain.CurrentConfigSet.aps(apCurrent).tertiaryip = Mid(text_line, StartOfVariable + 4)
                        Else 'error
                            MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).messagesenh.Add(New MessageItem(10013, "Line parsing error,  value not found (check config file). Text causing the problem: " & text_line))
                        End If

                    ' The state text is stored exactly as it appears in the dump, so any later
                    ' comparison against it depends on the controller's wording and case.
                    Case "Administrative State           "
                        StartOfVariable = InStr(text_line, "  :")
                        If StartOfVariable > 0 Then
                            MDIMain.CurrentConfigSet.aps(apCurrent).AdminState = Mid(text_line, StartOfVariable + 4)
                        Else 'error
                            MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).messagesenh.Add(New MessageItem(10013, "Line parsing error,  value not found (check config file). Text causing the problem: " & text_line))
                        End If

                    Case "AP Mode                        "
                        StartOfVariable = InStr(text_line, "  :")
                        If StartOfVariable > 0 Then
                            MDIMain.CurrentConfigSet.aps(apCurrent).mode = Mid(text_line, StartOfVariable + 4)
                        Else 'error
                            MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).messagesenh.Add(New MessageItem(10013, "Line parsing error,  value not found (check config file). Text causing the problem: " & text_line))
                        End If

                    Case "Software Version               "
                        StartOfVariable = InStr(text_line, "  :")
                        If StartOfVariable > 0 Then
                            MDIMain.CurrentConfigSet.aps(apCurrent).version = Mid(text_line, StartOfVariable + 4)
                        Else 'error
                            MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).messagesenh.Add(New MessageItem(10013, "Line parsing error,  value not found (check config file). Text causing the problem: " & text_line))
                        End If

                    Case "Number of Slots                "
                        StartOfVariable = InStr(text_line, "  :")
                        If StartOfVariable > 0 Then
                            MDIMain.CurrentConfigSet.aps(apCurrent).slots = Mid(text_line, StartOfVariable + 4)
                        Else 'error
                            MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).messagesenh.Add(New MessageItem(10013, "Line parsing error,  value not found (check config file). Text causing the problem: " & text_line))
                        End If

                    ' The value is located but not stored, and only a missing separator produces a
                    ' message.
                    Case "AP Model                       "
                        'no place for AP model yet
                        StartOfVariable = InStr(text_line, "  :")
                        If StartOfVariable > 0 Then
                        Else 'error
                            MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).messagesenh.Add(New MessageItem(10013, "Line parsing error,  value not found (check config file). Text causing the problem: " & text_line))
                        End If

                    Case "AP Serial Number               "
                        StartOfVariable = InStr(text_line, "  :")
                        If StartOfVariable > 0 Then
                            MDIMain.CurrentConfigSet.aps(apCurrent).serial = Mid(text_line, StartOfVariable + 4)
                        Else 'error
                            MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).messagesenh.Add(New MessageItem(10013, "Line parsing error,  value not found (check config file). Text causing the problem: " & text_line))
                        End If

                    Case "AP Certificate Type            "
                        StartOfVariable = InStr(text_line, "  :")
                        If StartOfVariable > 0 Then
                            MDIMain.CurrentConfigSet.aps(apCurrent).CertType = Mid(text_line, StartOfVariable + 4)
                        Else 'error
                            MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).messagesenh.Add(New MessageItem(10013, "Line parsing error,  value not found (check config file). Text causing the problem: " & text_line))
                        End If

                    Case "AP User Name                   "
                        ' Unlike the other fields, this one is split at the first single colon and
                        ' trimmed, so the value is found whatever spacing surrounds the colon. For
                        ' "AP User Name  : admin " this gives "admin".
                        StartOfVariable = InStr(text_line, ":")
                        If StartOfVariable > 0 Then
                            ' Trim removes both the leading space after the colon and any trailing
                            ' spaces, which the +4 rule used elsewhere would keep.
                            MDIMain.CurrentConfigSet.aps(apCurrent).APUsername = Trim(Mid(text_line, StartOfVariable + 1))
                        Else 'error
                            MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).messagesenh.Add(New MessageItem(10013, "Line parsing error,  value not found (check config file). Text causing the problem: " & text_line))
                        End If

                    Case "Calranex AP System Logging Host   "
                        StartOfVariable = InStr(text_line, "  :")
                        If StartOfVariable > 0 Then
                            MDIMain.CurrentConfigSet.aps(apCurrent).SyslogServer = Mid(text_line, StartOfVariable + 4)
                        Else 'error
                            MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).messagesenh.Add(New MessageItem(10013, "Line parsing error,  value not found (check config file). Text causing the problem: " & text_line))
                        End If

                    Case "AP 802.1X User Name            "
                        StartOfVariable = InStr(text_line, "  :")
                        If StartOfVariable > 0 Then
                            MDIMain.CurrentConfigSet.aps(apCurrent).dot1xUser = Mid(text_line, StartOfVariable + 4)
                        Else 'error
                            MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).messagesenh.Add(New MessageItem(10013, "Line parsing error,  value not found (check config file). Text causing the problem: " & text_line))
                        End If

                    Case "AP Up Time                     "
                        StartOfVariable = InStr(text_line, "  :")
                        If StartOfVariable > 0 Then
                            MDIMain.CurrentConfigSet.aps(apCurrent).APUpTime = Mid(text_line, StartOfVariable + 4)
                        Else 'error
                            MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).messagesenh.Add(New MessageItem(10013, "Line parsing error,  value not found (check config file). Text causing the problem: " & text_line))
                        End If

                    Case "AP CAPWAP Up Time              "
                        StartOfVariable = InStr(text_line, "  :")
                        If StartOfVariable > 0 Then
                            MDIMain.CurrentConfigSet.aps(apCurrent).LWAPPUptime = Mid(text_line, StartOfVariable + 4)
                        Else 'error
                            MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).messagesenh.Add(New MessageItem(10013, "Line parsing error,  value not found (check config file). Text causing the problem: " & text_line))
                        End If

                    ' Last recognised label. Anything after it in the section is skipped until a
                    ' delimiter or end of file.
                    Case "Join Taken Time                "
                        StartOfVariable = InStr(text_line, "  :")
                        If StartOfVariable > 0 Then
                            MDIMain.CurrentConfigSet.aps(apCurrent).JoinTime = Mid(text_line, StartOfVariable + 4)
                        Else 'error
                            MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).messagesenh.Add(New MessageItem(10013, "Line parsing error,  value not found (check config file). Text causing the problem: " & text_line))
                        End If

                    ' Headings, blank lines and unsupported fields all end up here, which lets the
                    ' section hold lines this parser does not know about.
                    Case Else 'Do nothing
                End Select
            Loop Until parser.EndofFile
            'error
            MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).messagesenh.Add(New MessageItem(10006, "Error: Section delimiter not found. Reached end of file in AP config General"))
        Catch ex As Exception
            ' A new StackTrace taken inside this method has this method as frame 0, so
            ' currentMethodName becomes the name of this procedure for the messages below.
            Dim st As New StackTrace()
            Dim sf As StackFrame = st.GetFrame(0)
            Dim currentMethodName As String = sf.GetMethod.Name

            ' Shows the user the exception message, the line being parsed at the time and the full
            ' exception text, so the failing input line can be identified.
            ErrorBox.notify("Parsing Error", "Error on " & currentMethodName, "Please send config file to parser-support@mail.example." & vbCrLf & vbCrLf & "Exception message:" & vbCrLf & ex.Message, "Line causing the problem: " & vbCrLf & text_line & vbCrLf & "---" & vbCrLf & ex.ToString)
            ' Also records an entry with code 10011 on the current controller, so the failure
            ' appears in the parse messages alongside the line-level errors that were already
            ' logged.
            MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).messagesEnh.Add(New MessageItem(10011, "Exception catch parsing file " & currentMethodName))
        End Try
    End Sub

End Module
