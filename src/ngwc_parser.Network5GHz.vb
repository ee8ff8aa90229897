' Reads the 5 GHz parts of a next-generation controller's show output line by line and stores what
' it finds on the AP and controller objects of MDIMain.CurrentConfigSet. Both routines pull lines
' through the shared Readline, which fills text_line and EndofFile, and each returns as soon as a
' line opening another show section appears. GetNGSlotSummary fills one radio slot of each matched
' AP from a table of rows. GetNG5Network matches the first 13 characters of each line against
' known setting labels, and uses columnindex to remember which list section is open for the
' unlabelled lines that follow. Running out of input adds message 10006 to the current controller
' (CurrentNWController), and any exception shows an error dialog and adds message 10011.
Imports System.IO


Partial Module ngwc_parser


#Region "NG WLC specific parser"




#Region "Parse Show commands for 1552AP"
    ''' <summary>
    ''' Fills the given slot index of each AP found in a table, reading whitespace-separated rows
    ''' that follow the table's dashed underline until the next section header.
    ''' </summary>
    Private Sub GetNGSlotSummary(ByVal slot As Integer)

        Dim tmp_array() As String
        Dim aplocation As Integer
        ' Starts at 0, so the header lines above the underline are skipped; it becomes 1 only once
        ' the underline has been seen.
        Dim i As Integer

        Try
            Do
                Readline()

                ' Both patterns mark the start of another section, so the method returns without
                ' the end-of-file message and leaves that line in text_line.
                If InStr(text_line, "*** show ") > 0 Or InStr(text_line, "------------------ s") > 0 Then Exit Sub

                ' Blank rows are skipped. A row with fewer than eight tokens makes an index below
                ' fail, which ends the whole table in the Catch.
                If i = 1 And text_line <> "" Then
                    'THIS IS WHERE VALUES ARE ACTUALLY READ IN
                    tmp_array = text_line.Split(" ".ToCharArray(), StringSplitOptions.RemoveEmptyEntries)

                    ' apbyname decides which AP the row belongs to; -1 means no AP matched, and
                    ' the row is then ignored.
                    aplocation = MDIMain.CurrentConfigSet.aps.FindIndex(AddressOf apbyname)
                    If aplocation > -1 Then
                        MDIMain.CurrentConfigSet.aps.Item(aplocation).slot(slot).AdminState = tmp_array(3)
                        MDIMain.CurrentConfigSet.aps.Item(aplocation).slot(slot).OpState = tmp_array(4)
                        ' Any "*" on the channel token is cut off before conversion, e.g. "36*"
                        ' gives 36.
                        MDIMain.CurrentConfigSet.aps.Item(aplocation).slot(slot).Channel = CInt(Val(tmp_array(5).Split("*".ToCharArray(), StringSplitOptions.RemoveEmptyEntries)(0)))
                        ' Val keeps the leading number and the unit is appended, e.g. "40" becomes
                        ' "40 MHz".
                        MDIMain.CurrentConfigSet.aps.Item(aplocation).slot(slot).ChannelWidth = Val(tmp_array(6)) & " MHz"
                        ' Power keeps only the text before "(", e.g. "3(" gives 3.
                        MDIMain.CurrentConfigSet.aps.Item(aplocation).slot(slot).Power = CInt(Val(tmp_array(7).Split("(".ToCharArray(), StringSplitOptions.RemoveEmptyEntries)(0)))
                    End If

                End If


                ' The test comes after the parse, so the underline itself is never read as a data
                ' row.
                If InStr(text_line, "----------------------------------------------------") > 0 Then i = 1
            Loop Until EndofFile

            ' Reached only when the input ends without a following section header.
            MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).messagesenh.Add(New MessageItem(10006, "Error: Section delimiter not found. Reached end of file in Show 24Network"))

        Catch ex As Exception
            ' Frame 0 of a new StackTrace is the current method, so its name can label the dialog
            ' and the message without being hard-coded.
            Dim st As New StackTrace()
            Dim sf As StackFrame = st.GetFrame(0)
            Dim currentMethodName = sf.GetMethod().Name

            ErrorBox.notify("Parsing Error", "Error on " & currentMethodName, "Please send config file to parser-support@mail.example." & vbCrLf & vbCrLf & _
                      "Exception message:" & vbCrLf & ex.Message, "Line causing the problem: " & vbCrLf & text_line & vbCrLf & "---" & vbCrLf & ex.ToString)
            MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).messagesenh.Add(New MessageItem(10011, "Exception catch parsing file " & currentMethodName))
        End Try


    End Sub

#End Region

#Region "Parse Show commands for 5520 device"
    ''' <summary>
    ''' Sets the 5 GHz network options of the current controller from "label ..... : value" lines,
    ''' and collects data rates and MCS rates from the list sections that follow their headers.
    ''' </summary>
    Private Sub GetNG5Network()
        Dim strTest As String
        Dim intTest As Integer
        Dim intTest2 As Integer
        Dim tmpstr As String
        ' Keeps its value across loop passes, so a header line sets which list the later
        ' unlabelled lines feed until another header changes it.
        Dim columnindex As Integer = 0

        Try
            Do
                Readline()
                If InStr(text_line, "*** show ") > 0 Or InStr(text_line, "------------------ s") > 0 Then Exit Sub
                ' Labels are told apart by their first 13 characters, leading spaces included, so
                ' the indented sub-options need the spaces in their Case strings.
                strTest = Left(text_line, 13)

                Select Case strTest

#Region "5G Network"
                    Case "802.11a Netwo"
                        ' InStr gives the position of the space before the colon, so intTest + 3
                        ' is the first character of the value: the space, ":", another space, then
                        ' the value. In "x : Enabled" the space is at 2 and the "E" at 5.
                        intTest = InStr(text_line, " :")
                        ' Only the first letter is kept, so "Enabled" and "Disabled" come down to
                        ' "E" and "D"; a line with no " :" falls to the error message below.
                        If intTest > 0 Then tmpstr = Mid(text_line, intTest + 3, 1) Else tmpstr = "NotFound"

                        Select Case tmpstr
                            Case "E"
                                MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).Network80211a = True
                            Case "D"
                                MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).Network80211a = False
                            Case Else
                                MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).messagesenh.Add(New MessageItem(10013, "Line parsing error,  value not found (check config file). Text causing the problem: " & text_line))
                        End Select
#End Region

#Region "11n Support"
                    ' "11nSupport : " is exactly 13 characters, so the label has to match up to
                    ' and including the colon and its trailing space.
                    Case "11nSupport : "
                        intTest = InStr(text_line, " :")
                        If intTest > 0 Then tmpstr = Mid(text_line, intTest + 3, 1) Else tmpstr = "NotFound"

                        Select Case tmpstr
                            Case "E"
                                MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).Networ511nSupport = True
                            Case "D"
                                MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).Networ511nSupport = False
                            Case Else
                                MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).messagesenh.Add(New MessageItem(10013, "Line parsing error,  value not found (check config file). Text causing the problem: " & text_line))
                        End Select
#End Region

#Region "Beacon Interval"
                    Case "Beacon Interv"
                        intTest = InStr(text_line, " :")

                        If intTest > 0 Then
                            ' Val reads the leading digits and stops at the first other character,
                            ' so "100 (milliseconds)" would give 100.
                            MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).Band5BeaconInterval = CInt(Val(Mid(text_line, intTest + 3)))
                        Else
                            MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).messagesenh.Add(New MessageItem(10013, "Line parsing error,  value not found (check config file). Text causing the problem: " & text_line))
                        End If
#End Region

#Region "DTPC Status"
                    Case "DTPC Status :"
                        intTest = InStr(text_line, " :")
                        If intTest > 0 Then tmpstr = Mid(text_line, intTest + 3, 1) Else tmpstr = "NotFound"

                        Select Case tmpstr
                            ' Also accepts "t" and "f", so a true/false value is read like
                            ' Enabled/Disabled.
                            Case "E", "t"
                                MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).Band5DTPC = True
                            Case "D", "f"
                                MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).Band5DTPC = False
                            Case Else
                                MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).messagesenh.Add(New MessageItem(10013, "Line parsing error,  value not found (check config file). Text causing the problem: " & text_line))
                        End Select
#End Region

#Region "TSM"
                    Case "Traffic Strea"
                        intTest = InStr(text_line, " :")
                        If intTest > 0 Then tmpstr = Mid(text_line, intTest + 3, 1) Else tmpstr = "NotFound"

                        Select Case tmpstr
                            Case "E"
                                MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).Band5TSM = True
                            Case "D"
                                MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).Band5TSM = False
                            Case Else
                                MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).messagesenh.Add(New MessageItem(10013, "Line parsing error,  value not found (check config file). Text causing the problem: " & text_line))
                        End Select
#End Region

#Region "Expedited BW"
                    Case "Expedited BW "
                        intTest = InStr(text_line, " :")
                        If intTest > 0 Then tmpstr = Mid(text_line, intTest + 3, 1) Else tmpstr = "NotFound"

                        Select Case tmpstr
                            Case "E"
                                MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).Band5ExpeditedBandwidth = True
                            Case "D"
                                MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).Band5ExpeditedBandwidth = False
                            Case Else
                                MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).messagesenh.Add(New MessageItem(10013, "Line parsing error,  value not found (check config file). Text causing the problem: " & text_line))
                        End Select
#End Region

#Region "802.11a EDCA profile"
                    Case "EDCA profile "
                        intTest = InStr(text_line, " :")
                        If intTest > 0 Then
                            ' Keeps the whole text after " : " as the profile name, not just its
                            ' first letter.
                            MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).Band5Edca = Mid(text_line, intTest + 3)
                        Else
                            MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).messagesenh.Add(New MessageItem(10013, "Line parsing error,  value not found (check config file). Text causing the problem: " & text_line))
                        End If
#End Region

#Region "CAC - Voice AC - Admission control (ACM)"
                    Case "  Voice AC - "
                        intTest = InStr(text_line, " :")
                        If intTest > 0 Then tmpstr = Mid(text_line, intTest + 3, 1) Else tmpstr = "NotFound"

                        Select Case tmpstr
                            Case "E"
                                MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).Voice5ACM = True
                            Case "D"
                                MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).Voice5ACM = False
                            Case Else
                                MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).messagesenh.Add(New MessageItem(10013, "Line parsing error,  value not found (check config file). Text causing the problem: " & text_line))
                        End Select
#End Region

#Region "CAC - SIP"
                    Case "  SIP based C"
                        ' Sets the flag only when "Enabled" appears; any other value leaves
                        ' Voice5SIP as it was.
                        If InStr(text_line, "Enabled") > 0 Then MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).Voice5SIP = True
#End Region

#Region "CAC Max Radio"
                    Case "  Voice Max R"
                        intTest = InStr(text_line, " :")

                        If intTest > 0 Then
                            ' Reads the leading number after " : " with Val, in the same way as
                            ' the beacon interval.
                            MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).Voice5MaxBandwidth = CInt(Val(Mid(text_line, intTest + 3)))
                        Else
                            MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).messagesenh.Add(New MessageItem(10013, "Line parsing error,  value not found (check config file). Text causing the problem: " & text_line))
                        End If
#End Region

#Region "CAC - Reserved roaming [%]"
                    Case "  Voice Reser"
                        intTest = InStr(text_line, " :")

                        If intTest > 0 Then
                            MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).Voice5ReservedBandwidth = CInt(Val(Mid(text_line, intTest + 3)))
                        Else
                            MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).messagesenh.Add(New MessageItem(10013, "Line parsing error,  value not found (check config file). Text causing the problem: " & text_line))
                        End If
#End Region

#Region "Load based CAC"
                    Case "  Voice Load-"
                        intTest = InStr(text_line, " :")
                        If intTest > 0 Then tmpstr = Mid(text_line, intTest + 3, 1) Else tmpstr = "NotFound"

                        Select Case tmpstr
                            Case "E"
                                MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).Voice5LoadBasedCAC = True
                            Case "D"
                                MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).Voice5LoadBasedCAC = False
                            Case Else
                                MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).messagesenh.Add(New MessageItem(10013, "Line parsing error,  value not found (check config file). Text causing the problem: " & text_line))
                        End Select
#End Region

#Region "802.11a Operational rates"
                    Case "802.11a Opera"
                        ' Rate lines such as "  802.11a 6M Rate ... : Mandatory" begin with
                        ' spaces, so they miss every label and go to Case Else, where this value
                        ' sends them to Band5DataRates.
                        columnindex = 1
#End Region

#Region "802.11n MCS Settings"
                    Case "802.11n MCS S"
                        columnindex = 2
#End Region

#Region "802.11n Aggregation A-MPDU Tx"
                    ' Setting 3 or 4 makes the lines that follow stop adding to the data rate and
                    ' MCS lists.
                    Case "  A-MPDU Tx:"
                        columnindex = 3
#End Region

#Region "802.11n Aggregation A-MSDU Tx"
                    Case "  A-MSDU Tx:"
                        columnindex = 4
#End Region

                    Case Else

                        ' Only lines that matched no label get here, and which list they feed
                        ' depends on the last section header seen.
                        Select Case columnindex
                            Case 1
                                'looking for 802.11a Operational rates section
                                intTest = InStr(text_line, "802.11a")
                                ' The first "M" marks the end of the rate number; it comes before
                                ' "Mandatory" later on the line.
                                intTest2 = InStr(text_line, "M")

                                If intTest > 0 And intTest2 > 0 Then
                                    Dim AonBrate As New rate
                                    'speed
                                    AonBrate.speed = Val(Trim(Mid(text_line, intTest + 8, intTest2 - intTest - 8)))

                                    'state
                                    intTest2 = InStr(text_line, ":")
                                    ' The rate's state is the trimmed text after the first colon;
                                    ' with no colon it stays unset.
                                    If intTest2 > 0 Then AonBrate.state = Trim(Mid(text_line, intTest2 + 1))

                                    ' The speed's text is used as the key, so each rate can be
                                    ' looked up by its speed.
                                    MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).Band5DataRates.Add(AonBrate, AonBrate.speed.ToString, Nothing, Nothing)
                                End If

                            Case 2
                                'looking for 802.11n MCS Settings section
                                intTest = InStr(text_line, "MCS")
                                intTest2 = InStr(text_line, " : ")

                                If intTest > 0 And intTest2 > 0 Then
                                    Dim newmcsrate As New MCSrate

                                    ' The length given overshoots the number, but Val ignores the
                                    ' spaces and stops at ":". In "  MCS 0 : Supported" "MCS" is
                                    ' at 3 and " : " at 8, so Mid(text_line, 6, 4) is " 0 :",
                                    ' which gives 0.
                                    newmcsrate.rate = CInt(Val(Mid(text_line, intTest + 3, intTest2 - 4)))
                                    ' The state starts three characters after the " : " match,
                                    ' e.g. "Supported" in the line above.
                                    newmcsrate.state = Trim(Mid(text_line, intTest2 + 3))

                                    ' MCS entries are added without a key, so they can only be
                                    ' reached in the order added.
                                    MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).Band5MCSRates.Add(newmcsrate, Nothing, Nothing, Nothing)
                                End If

                            Case 3

                            Case 4

                        End Select

                End Select

            Loop Until EndofFile

            ' Reached only when the input ends without another section header.
            MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).messagesenh.Add(New MessageItem(10006, "Error: Section delimiter not found. Reached end of file in Show 5G Network"))


        Catch ex As Exception
            ' Frame 0 names this method, so the dialog and message 10011 identify where parsing
            ' stopped.
            Dim st As New StackTrace()
            Dim sf As StackFrame = st.GetFrame(0)
            Dim currentMethodName = sf.GetMethod().Name

            ErrorBox.notify("Parsing Error", "Error on " & currentMethodName, "Please send config file to parser-support@mail.example." & vbCrLf & vbCrLf & _
                      "Exception message:" & vbCrLf & ex.Message, "Line causing the problem: " & vbCrLf & text_line & vbCrLf & "---" & vbCrLf & ex.ToString)
            MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).messagesenh.Add(New MessageItem(10011, "Exception catch parsing file " & currentMethodName))
        End Try
    End Sub


#End Region

#End Region


End Module
