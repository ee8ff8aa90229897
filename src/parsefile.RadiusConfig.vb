' Parses the RADIUS section of a controller configuration text one line at a time, using the
' module-level text_line, Readline, EndofFile and CurrentSection, and writes the settings onto the
' controller at index Count of MDIMain.CurrentConfigSet.controllers. Option lines are recognised
' by their first 20 characters, and their value is read after the first ".. " marker. Server table
' rows are matched with a regular expression and added to the authentication or accounting list,
' depending on which header was seen last. The function returns 0 when the next section heading is
' found and left in CurrentSection, 2 on a System Inventory or Show Interface delimiter, and -1 on
' an exception or at end of file.
Imports System.Text.RegularExpressions

Partial Module parsefile


    ''' <summary>
    ''' Declared without a return type, so the 0, 2 and -1 codes come back as Object. The caller
    ''' must already have text_line on the first line to examine, because the Do loop handles the
    ''' current line before it calls Readline.
    ''' </summary>
    Public Function GetRadiusConfig()
        Try
            Dim foundpos As Integer
            Dim foundpos2 As Integer
            Dim radiusauth As Boolean
            Dim radiusacct As Boolean
            Dim radiusserver As RadiusServer
            Dim RadiusServerMatches As MatchCollection
            ' These two flags are mutually exclusive. Until a server-list header sets one of them,
            ' lines that fall to Case Else are ignored.
            radiusauth = False
            radiusacct = False

            ' Each Case below writes to the controller at index Count, so it relies on that
            ' controller having been added before this section starts.
            Do
                '*********************RADIUS options and parameters
                Select Case Left(text_line, 20)

                    ' The value counts as enabled when its first character is "E", so "Enabled"
                    ' gives True and "Disabled" or any other text gives False.
                    Case "Vendor Id Backward C"
                        ' The first ".. " is where the dot leader meets the value. In
                        ' "Keywrap....... Enabled", earlier dots are followed by dots, so InStr
                        ' stops at the last two dots, and the value starts three characters later.
                        foundpos = InStr(text_line, ".. ")
                        If foundpos > 0 Then
                            If Mid(text_line, foundpos + 3, 1) = "E" Then
                                MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).RadiusVendorIDCompatibility = True
                            Else : MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).RadiusVendorIDCompatibility = False
                            End If
                        Else : MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10012, "Line parsing error, too short (check config file). Text causing the problem: " & text_line))
                        End If

                    Case "Call Station Id Case"
                        foundpos = InStr(text_line, ".. ")
                        If foundpos > 0 Then
                            ' Mid with a length of 10 keeps at most ten characters of the value. A
                            ' shorter value is returned whole.
                            MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).RadiusCallStationIDCase = Mid(text_line, foundpos + 3, 10)

                        Else : MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10012, "Line parsing error, too short (check config file). Text causing the problem: " & text_line))
                        End If

                    ' Three different labels all feed the same RadiusCallStationIDType property,
                    ' so whichever of them appears last in the section wins.
                    Case "Call Station Id Type", "Acct Call Station Id", "Accounting Call Stat"
                        foundpos = InStr(text_line, ".. ")
                        If foundpos > 0 Then
                            ' No length is given here, so the whole rest of the line is stored.
                            MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).RadiusCallStationIDType = Mid(text_line, foundpos + 3)
                        Else : MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10012, "Line parsing error, too short (check config file). Text causing the problem: " & text_line))
                        End If

                    Case "Auth Call Station Id"
                        foundpos = InStr(text_line, ".. ")
                        If foundpos > 0 Then
                            MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).RadiusCallStationIDTypeAuth = Mid(text_line, foundpos + 3)
                        Else : MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10012, "Line parsing error, too short (check config file). Text causing the problem: " & text_line))
                        End If

                    Case "Extended Source Port"
                        foundpos = InStr(text_line, ".. ")
                        If foundpos > 0 Then
                            If Mid(text_line, foundpos + 3, 1) = "E" Then
                                MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).RadiusExtendedSourcePortsSupport = True
                            Else : MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).RadiusExtendedSourcePortsSupport = False
                            End If
                        Else : MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10012, "Line parsing error, too short (check config file). Text causing the problem: " & text_line))
                        End If

                    Case "Aggressive Failover."
                        foundpos = InStr(text_line, ".. ")
                        If foundpos > 0 Then
                            If Mid(text_line, foundpos + 3, 1) = "E" Then
                                MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).RadiusAggressiveFailover = True
                            Else : MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).RadiusAggressiveFailover = False
                            End If
                        Else : MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10012, "Line parsing error, too short (check config file). Text causing the problem: " & text_line))
                        End If

                    Case "Keywrap............."
                        foundpos = InStr(text_line, ".. ")
                        If foundpos > 0 Then
                            If Mid(text_line, foundpos + 3, 1) = "E" Then
                                MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).RadiusKeywrap = True
                            Else : MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).RadiusKeywrap = False
                            End If
                        Else : MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10012, "Line parsing error, too short (check config file). Text causing the problem: " & text_line))
                        End If


                    ' The four leading spaces match indented sub-option lines. They must stay in
                    ' the label because Left takes the raw line.
                    Case "    Test Mode......."
                        foundpos = InStr(text_line, ".. ")
                        If foundpos > 0 Then
                            MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).RadiusFallBackTestMode = Mid(text_line, foundpos + 3, 10)
                        Else : MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10012, "Line parsing error, too short (check config file). Text causing the problem: " & text_line))
                        End If

                    Case "    Probe User Name."
                        foundpos = InStr(text_line, ".. ")
                        If foundpos > 0 Then
                            ' The value is capped at 32 characters.
                            MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).RadiusFallbackUsername = Mid(text_line, foundpos + 3, 32)
                        Else : MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10012, "Line parsing error, too short (check config file). Text causing the problem: " & text_line))
                        End If

                    Case "    Interval (in sec"
                        foundpos = InStr(text_line, ".. ")
                        If foundpos > 0 Then
                            ' Val reads the leading digits of up to four characters and stops at
                            ' the first non-numeric one. For example, "30" gives 30, and text with
                            ' no leading digit gives 0.
                            MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).RadiusFallbackInterval = Val(Mid(text_line, foundpos + 3, 4))
                        Else : MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10012, "Line parsing error, too short (check config file). Text causing the problem: " & text_line))
                        End If

                        'old radius implementation

                    Case "MAC Delimiter for Au"
                        foundpos = InStr(text_line, ".. ")
                        If foundpos > 0 Then
                            MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).RadiusMacDelimiterAuth = Mid(text_line, foundpos + 3, 10)
                        Else : MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10012, "Line parsing error, too short (check config file). Text causing the problem: " & text_line))
                        End If

                    Case "MAC Delimiter for Ac"
                        foundpos = InStr(text_line, ".. ")
                        If foundpos > 0 Then
                            MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).RadiusMacDelimiterAccounting = Mid(text_line, foundpos + 3, 10)
                        Else : MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10012, "Line parsing error, too short (check config file). Text causing the problem: " & text_line))
                        End If

                    Case "RADIUS Authenticatio"
                        foundpos = InStr(text_line, ".. ")
                        foundpos2 = InStr(text_line, "Bytes")
                        If foundpos > 0 Then
                            ' Val stops at the first non-numeric character, so "1300 Bytes" gives
                            ' 1300. If "Bytes" is absent, foundpos2 is 0 and Mid receives a length
                            ' of -1, which throws and is handled by the Catch block.
                            MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).RadiusAuthenticationFramedMTU = Val(Mid(text_line, foundpos + 3, foundpos2 - 1))
                        Else : MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10012, "Line parsing error, too short (check config file). Text causing the problem: " & text_line))
                        End If

                    Case "Authentication Serve"
                        ' A header switches the following table rows into the authentication list
                        ' until the accounting header is seen.
                        radiusauth = True
                        radiusacct = False

                    Case "Accounting Servers"
                        radiusauth = False
                        radiusacct = True


                        'end of old radius parameter implementation 
                        '*********************RADIUS servers parameters
                        'other sections after RADIUS
                    Case "TACACS", "LDAP C", "Route "
                        ' These labels are compared with a 20-character prefix, so they match only
                        ' when the whole line is exactly that text. Longer headings starting with
                        ' these words are handled in Case Else.
                        CurrentSection = text_line
                        Return 0

                    Case Else
                        ' Setting CurrentSection to the heading line and returning 0 lets the
                        ' caller dispatch that line to the next section parser without reading
                        ' past it.
                        If Left(text_line, 6) = "TACACS" Or Left(text_line, 6) = "LDAP C" Or Left(text_line, 6) = "Route " Then
                            CurrentSection = text_line
                            Return 0
                        ElseIf radiusauth = True Or radiusacct = True Then

                            ' While a server table is open, these five-character prefixes also end
                            ' the section, catching headings such as "LDAP " followed by something
                            ' other than "C".
                            If Left(text_line, 5) = "TACAC" Or Left(text_line, 5) = "LDAP " Or Left(text_line, 5) = "Route" Then
                                CurrentSection = text_line
                                Return 0 'end of section
                            Else

                                'parses each radius entry on the radius server listing
                                RadiusServerMatches = RegEx.Matches(text_line, "(\d+)\s+(\*?)\s?(\w*)\s+(\d{1,3}\.\d{1,3}\.\d{1,3}\.\d{1,3})\s+(\d+)\s+(\w+)\s+(\d+)\s+(\d*)\s+(\w+\/?\w+)\s+(\w+)")
                                ' Only a line producing exactly one match is used, and other lines
                                ' are skipped silently. Groups are: 1 index, 2 optional star, 3
                                ' type word (may be empty), 4 dotted IPv4 address, 5 port, 6
                                ' state, 7 and 8 timeouts, 9 RFC 3576 value, 10 IPsec value. For
                                ' example, "1 * <address> 1812 Enabled 2 5 Enabled Disabled" gives
                                ' index 1, active, port 1812, State True, MgmtTout 2, Timeout 5,
                                ' RFC3576 True and IPsec False.
                                If RadiusServerMatches.Count = 1 Then
                                    radiusserver = New RadiusServer
                                    radiusserver.ServerIndex = RadiusServerMatches(0).Groups(1).Value
                                    radiusserver.Type = RadiusServerMatches(0).Groups(3).Value

                                    ' Active is assigned only when the star is present. Otherwise
                                    ' it keeps whatever value a new RadiusServer starts with.
                                    If RadiusServerMatches(0).Groups(2).Value = "*" Then radiusserver.Active = True

                                    radiusserver.ServerIP = RadiusServerMatches(0).Groups(4).Value
                                    radiusserver.Port = RadiusServerMatches(0).Groups(5).Value

                                    ' The comparison is exact and case-sensitive, so any text
                                    ' other than "Enabled" gives False.
                                    If RadiusServerMatches(0).Groups(6).Value = "Enabled" Then radiusserver.State = True Else radiusserver.State = False

                                    ' Group 8 may be empty because the pattern uses \d*, and Val
                                    ' of an empty string gives 0 for Timeout.
                                    radiusserver.MgmtTout = Val(RadiusServerMatches(0).Groups(7).Value)
                                    radiusserver.Timeout = Val(RadiusServerMatches(0).Groups(8).Value)

                                    ' Group 9 allows one slash between word characters, so a value
                                    ' like "Enabled/Disabled" can match, but only exactly
                                    ' "Enabled" sets True.
                                    If RadiusServerMatches(0).Groups(9).Value = "Enabled" Then
                                        radiusserver.RFC3576 = True
                                    Else : radiusserver.RFC3576 = False
                                    End If

                                    If RadiusServerMatches(0).Groups(10).Value = "Enabled" Then radiusserver.IPsec = True Else radiusserver.IPsec = False

                                    ' The mode flags set by the last header decide which list
                                    ' receives the row. When this block is reached, one of them is
                                    ' True.
                                    If radiusauth = True Then
                                        'adds new radius auth server object to parent controller
                                        MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).RadiusAuthServers.Add(radiusserver)
                                    Else
                                        'adds new radius accounting server object to parent controller 
                                        MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).RadiusAccServers.Add(radiusserver)
                                    End If
                                End If
                            End If
                        End If 'Has no processing
                End Select

                ' This check runs after the Select for every line, whatever Case handled it. It
                ' catches a config that moves on to inventory without the expected section
                ' heading.
                If Left(text_line, 16) = "System Inventory" Then
                    CurrentSection = "System Inventory"
                    MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10001, "Error: Incomplete config or section delimiter not found in Radius  Section"))
                    MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).Incomplete = True
                    ' The current controller is marked incomplete and a new controller is
                    ' appended, so the parse that follows fills a fresh entry instead of the
                    ' damaged one.
                    MDIMain.CurrentConfigSet.controllers.Add(New controller)
                    Return 2
                End If

                ' This needs an exact match of the whole line. CurrentSection is cleared rather
                ' than set, so the caller gets no section name to dispatch on.
                If text_line = "---------------Show Interface ---------------" Then
                    CurrentSection = ""
                    MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10010, "Warning: Sh tech detected in file while parsing sh run-config"))
                    Return 2
                End If

                ' The only place the loop advances. EndofFile is tested after this call, so the
                ' line read is processed on the next pass unless the file has ended.
                Readline()

            Loop Until EndofFile

        Catch ex As Exception
            ' Frame 0 is the frame in which the StackTrace was built, so this yields this
            ' function's own name for the report.
            Dim currentMethod As String = (New System.Diagnostics.StackTrace).GetFrame(0).GetMethod.Name
            ErrorBox.notify("Parsing Error", "Error on " & currentMethod, "Please send config file to feedback@devteam.example." & vbNewLine & vbNewLine & "Exception message:" & vbNewLine & ex.Message, "Line causing the problem: " & vbNewLine & text_line & vbNewLine & "---" & vbNewLine & ex.ToString())
            ' The Count check keeps the index lookup from running when no controller exists yet.
            If MDIMain.CurrentConfigSet.controllers.Count > 0 Then MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10011, "Exception catch parsing file " & currentMethod))
            Return -1

        End Try

        ' Reached only when the loop ends on EndofFile without having returned on a section
        ' heading or delimiter.
        MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10006, "Error: Section delimiter not found. Reached end of file in Radius Config"))
        Return -1

    End Function
End Module
