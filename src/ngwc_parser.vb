' Reads a text dump of controller command outputs one line at a time through the shared parser
' reader (Readline, text_line, EndofFile) and fills the controller entry at index
' CurrentNWController in MDIMain.CurrentConfigSet.ngcontrollers. Each routine loops until it sees
' a section delimiter ("*** show " or "------------------ s") or, for nested blocks, a "!" or
' blank line, and it picks what to do from a fixed-width prefix of the line. GetShowRun hands
' sub-blocks to the RADIUS, TACACS and parameter-map routines, which keep reading from the same
' reader. CurrentNWController must be set before any routine runs. Problems are recorded as
' MessageItem codes: 10013 for a missing value, 10006 for reaching end of file, and 10011 for a
' caught exception.
Imports System.IO
Imports System.Text.RegularExpressions



Partial Module ngwc_parser

    ''' <summary>
    ''' Index into MDIMain.CurrentConfigSet.ngcontrollers that every routine here reads and writes,
    ''' so all values parsed in one pass go to the same controller.
    ''' </summary>
    Private CurrentNWController As Integer
    Private CurrentSection As String
    Public separators() As String = {" ", vbTab}
#Region "AireOS"
    ''' <summary>
    ''' Consumes the version section line by line until the next section delimiter, copying uptime,
    ''' version, reload reason, base MAC, serial number and model into the current controller.
    ''' </summary>
    Private Sub GetShowVersion()
        Try
            Dim vco As Integer
            Dim command As String
            Do
                ' Readline advances the shared reader, so the section header line that caused this
                ' call is never examined here.
                parser.Readline()
                'exit condition
                If InStr(parser.text_line, "*** show ", CompareMethod.Binary) > 0 Or InStr(parser.text_line, "------------------ s", CompareMethod.Binary) > 0 Then Exit Sub

                ' "uptime is " is 10 characters, so vco + 9 is its trailing space and the stored
                ' value keeps one leading space, e.g. "x uptime is 3 days" gives vco = 3 and
                ' UPtime = " 3 days".
                vco = InStr(parser.text_line, "uptime is ", CompareMethod.Binary)
                If vco > 0 Then MDIMain.CurrentConfigSet.ngcontrollers.Item(CurrentNWController).UPtime = Mid(parser.text_line, vco + 9)

                ' The first 16 characters must match a Case label exactly and case-sensitively,
                ' which is why "Model Number    " carries four padding spaces.
                command = Left(parser.text_line, 16)
                Select Case command
                    Case "Calranex IOS Sof"
                        ' vco + 8 skips "Version" plus the following space, so "... Version X"
                        ' stores "X".
                        vco = InStr(parser.text_line, "Version", CompareMethod.Binary)
                        If vco > 0 Then
                            MDIMain.CurrentConfigSet.ngcontrollers.Item(CurrentNWController).Version = Mid(parser.text_line, vco + 8)
                        Else
                            MDIMain.CurrentConfigSet.ngcontrollers.Item(CurrentNWController).messagesenh.Add(New MessageItem(10013, "Line parsing error,  value not found (check config file). Text causing the problem: " & parser.text_line))
                        End If
                    Case "Last reload reas"
                        ' "son:" is 4 characters and vco + 5 also skips the space after the colon.
                        vco = InStr(parser.text_line, "son:", CompareMethod.Binary)
                        If vco > 0 Then
                            MDIMain.CurrentConfigSet.ngcontrollers.Item(CurrentNWController).ReloadReason = Mid(parser.text_line, vco + 5)
                        Else
                            MDIMain.CurrentConfigSet.ngcontrollers.Item(CurrentNWController).messagesenh.Add(New MessageItem(10013, "Line parsing error,  value not found (check config file). Text causing the problem: " & parser.text_line))
                        End If
                    Case "Base Ethernet MA"
                        ' The label and value are split at "  : ", and vco + 4 lands on the first
                        ' character after that separator; only BIA is trimmed, while Serial and
                        ' Model keep any trailing text as is.
                        vco = InStr(parser.text_line, "  : ", CompareMethod.Binary)
                        If vco > 0 Then
                            MDIMain.CurrentConfigSet.ngcontrollers.Item(CurrentNWController).BIA = Trim(Mid(parser.text_line, vco + 4))
                        Else
                            MDIMain.CurrentConfigSet.ngcontrollers.Item(CurrentNWController).messagesenh.Add(New MessageItem(10013, "Line parsing error,  value not found (check config file). Text causing the problem: " & parser.text_line))
                        End If
                    Case "System Serial Nu"
                        vco = InStr(parser.text_line, "  : ", CompareMethod.Binary)
                        If vco > 0 Then
                            MDIMain.CurrentConfigSet.ngcontrollers.Item(CurrentNWController).SerialNumber = Mid(parser.text_line, vco + 4)
                        Else
                            MDIMain.CurrentConfigSet.ngcontrollers.Item(CurrentNWController).messagesenh.Add(New MessageItem(10013, "Line parsing error,  value not found (check config file). Text causing the problem: " & parser.text_line))
                        End If
                    Case "Model Number    "
                        vco = InStr(parser.text_line, "  : ", CompareMethod.Binary)
                        If vco > 0 Then
                            MDIMain.CurrentConfigSet.ngcontrollers.Item(CurrentNWController).Model = Mid(parser.text_line, vco + 4)
                        Else
                            MDIMain.CurrentConfigSet.ngcontrollers.Item(CurrentNWController).messagesenh.Add(New MessageItem(10013, "Line parsing error,  value not found (check config file). Text causing the problem: " & parser.text_line))
                        End If
                        ' SectionVersion is set whenever the Model Number line is seen, even if
                        ' its value was missing and a 10013 message was logged.
                        MDIMain.CurrentConfigSet.ngcontrollers.Item(CurrentNWController).SectionVersion = True
                End Select
            Loop Until parser.EndofFile

            ' Reached only when the file ends before any delimiter line.
            MDIMain.CurrentConfigSet.ngcontrollers.Item(CurrentNWController).messagesenh.Add(New MessageItem(10006, "Error: Section delimiter not found. Reached end of file in Show Clock"))
        Catch ex As Exception
            Dim st As New StackTrace
            ' Frame 0 of a new StackTrace is the current method, so MI names the routine that
            ' failed.
            Dim MI As String = st.GetFrame(0).GetMethod.Name
            ErrorBox.notify("Parsing Error", "Error on " & MI, "Please send config file to dev-team@vendor.example." & vbCrLf & vbCrLf & "Exception message:" & vbCrLf & ex.Message, "Line causing the problem: " & vbCrLf & parser.text_line & vbCrLf & "---" & vbCrLf & ex.ToString)

            MDIMain.CurrentConfigSet.ngcontrollers.Item(CurrentNWController).messagesEnh.Add(New MessageItem(10011, "Exception catch parsing file " & MI))
        End Try
    End Sub

    ''' <summary>
    ''' Walks the running-config section, setting flags and values on the current controller and
    ''' calling sub-parsers for multi-line blocks, until the next section delimiter.
    ''' </summary>
    Private Sub GetShowRun()
        Dim vco As Integer
        Dim vci As Integer
        Dim command As String
        Dim CurrentNG As ngwc_mem_struct.ngcontroller
        Dim NewRadiusServer As ngwc_mem_struct.RadiusServerNGWC
        CurrentNG = MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController)

        Dim NewRADServer As Boolean = True
        Try
            Do
                parser.Readline()

                'exit condition
                If InStr(parser.text_line, "*** show ", CompareMethod.Binary) > 0 Or InStr(parser.text_line, "------------------ s", CompareMethod.Binary) > 0 Then
                    If Not NewRADServer Then
                        CurrentNG.RadiusServers.Add(NewRadiusServer, , , )
                    End If
                    Exit Sub
                End If

                ' A 9-character prefix tells "radius se" (a "radius server" block) apart from
                ' "radius-se" (single-line "radius-server" global settings).
                command = Left(parser.text_line, 9)
                Select Case command
                    Case "hostname "
                        vco = InStr(parser.text_line, "name ", CompareMethod.Binary)
                        If vco > 0 Then
                            CurrentNG.Name = Mid(parser.text_line, vco + 5)
                            CurrentNG.SectionRun = True
                        Else
                            CurrentNG.messagesEnh.Add(New MessageItem(10013, "Line parsing error,  value not found (check config file). Text causing the problem: " & parser.text_line))
                        End If

                        'Radius Servers
                    Case "radius se"
                        ' parseNGRadiusServer reads lines up to its block end; when control
                        ' returns, the next Readline here moves past the line that ended that
                        ' block, so that line is not rechecked by this loop.
                        parseNGRadiusServer()

                        'Radius servers for network controllers
                    Case "radius-se"

                        'Radius Load balance
                        vco = InStr(parser.text_line, "load-balance", CompareMethod.Binary)
                        If vco > 0 Then
                            CurrentNG.RadiusLoadBalancing = True
                        End If
                        vco = InStr(parser.text_line, "timeout", CompareMethod.Binary)
                        If vco > 0 Then
                            ' "timeout" is 7 characters, so the Mid starts at the space after it
                            ' and Val skips that space, e.g. "radius-server timeout 5" gives 5.
                            CurrentNG.RadiusTimeout = Val(Mid(parser.text_line, vco + 7))
                        End If

                    Case "aaa group"
                        ' Only AAA groups whose line mentions "radius" are parsed; other aaa group
                        ' lines are ignored.
                        vco = InStr(parser.text_line, "radius", CompareMethod.Binary)
                        If vco > 0 Then
                            parseNGRadiusGroup()
                        End If

                    Case "wireless "
                        ' " request retries" is 16 characters with its leading space, so vco + 16
                        ' is the space after the keyword; "request timeout" is 15, so vci + 16
                        ' lands on the first digit, e.g. "... request timeout 30" gives 30.
                        vco = InStr(parser.text_line, " request retries", CompareMethod.Binary)
                        vci = InStr(parser.text_line, "request timeout", CompareMethod.Binary)
                        If vco > 0 Then
                            CurrentNG.EAPRequestRetries = Val(Mid(parser.text_line, vco + 16))
                        End If
                        If vci > 0 Then
                            CurrentNG.EAPRequestTimeout = Val(Mid(parser.text_line, vci + 16))
                        End If
                        vco = InStr(parser.text_line, "max-user-login", CompareMethod.Binary)
                        If vco > 0 Then
                            ' vco + 14 lands on the space right after "max-user-login", which Val
                            ' skips.
                            CurrentNG.maxLogin = Val(Mid(parser.text_line, vco + 14))
                        End If
                        vco = InStr(parser.text_line, "strong-password", CompareMethod.Binary)
                        If vco > 0 Then
                            CurrentNG.strongPassword = True
                        End If
                    Case "ap dot11 "
                        'Clean AIR
                        vco = InStr(parser.text_line, "24ghz cleanair", CompareMethod.Binary)
                        If vco > 0 Then
                            CurrentNG.CleanAir11b = True
                        End If
                        vco = InStr(parser.text_line, "5ghz cleanair", CompareMethod.Binary)
                        If vco > 0 Then
                            CurrentNG.CleanAir11a = True
                        End If
                    Case "ip dhcp s"
                        ' An exact match, so "ip dhcp snooping vlan 10-20" leaves DHCPSnooping
                        ' alone, but the vlan check below stores "10-20" because vco + 5 skips
                        ' "vlan ".
                        If Trim(parser.text_line) = "ip dhcp snooping" Then
                            CurrentNG.DHCPSnooping = True
                        End If

                        vco = InStr(parser.text_line, "vlan", CompareMethod.Binary)
                        If vco > 0 Then
                            CurrentNG.DHCPSnoopingVlans = Trim(Mid(parser.text_line, vco + 5))
                        End If

                        vco = InStr(parser.text_line, "bootp-broadcast", CompareMethod.Binary)
                        If vco > 0 Then
                            CurrentNG.bootpBroadcast = True
                        End If


                    Case "tacacs se"
                        parseNGTacacsServer()

                    Case "parameter"
                        'Web auth

                        If Trim(Mid(parser.text_line, 1, 18)) = "parameter-map type" Then
                            GetNGParameterMap()
                        End If

                    ' Configure the device for SSHv2
                    ' no ip ssh version 1 ( implicitly does SSH V2
                    ' ip ssh version 2 (explicitly does SSH V2)
                    Case "ip ssh ve"
                        ' "ip ssh version " is 15 characters, so Mid from 15 starts at the space
                        ' before the number and Trim leaves "2"; "no ip ssh version 1" never
                        ' reaches here because its prefix is "no ip ssh".
                        If Trim(Mid(parser.text_line, 15)) = "2" Then
                            CurrentNG.sshSupport = True
                        End If

                    Case "snmp-serv"
                        ' Any snmp-server line containing "v3" anywhere sets snmpSupport.
                        vco = InStr(parser.text_line, "v3", CompareMethod.Binary)
                        If vco > 0 Then
                            CurrentNG.snmpSupport = True
                        End If

                End Select
            Loop Until parser.EndofFile

            CurrentNG.messagesEnh.Add(New MessageItem(10006, "Error: Section delimiter not found. Reached end of file in Show Clock"))
        Catch ex As Exception
            Dim st As New StackTrace
            Dim MI As String = st.GetFrame(0).GetMethod.Name
            ErrorBox.notify("Parsing Error", "Error on " & MI, "Please send config file to dev-team@vendor.example." & vbCrLf & vbCrLf & "Exception message:" & vbCrLf & ex.Message, "Line causing the problem: " & vbCrLf & parser.text_line & vbCrLf & "---" & vbCrLf & ex.ToString)

            MDIMain.CurrentConfigSet.ngcontrollers.Item(CurrentNWController).messagesEnh.Add(New MessageItem(10011, "Exception catch parsing file " & MI))
        End Try
    End Sub
    ''' <summary>
    ''' Called with text_line on a "parameter-map type" header; it builds one map from that header
    ''' and its indented lines, then adds it to paramaterMaps.
    ''' </summary>
    Public Sub GetNGParameterMap()

        Dim vco As Integer
        Dim command As String
        Dim CurrentNg As ngwc_mem_struct.ngcontroller
        Dim wct As New ngwc_mem_struct.NGParamaterMap
        CurrentNg = MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController)

        vco = InStr(parser.text_line, "webauth", CompareMethod.Binary)
        If vco > 0 Then
            ' vco + 8 skips "webauth" and one space, so "parameter-map type webauth global" gives
            ' the name "global"; without "webauth" the name stays unset.
            wct.name = Trim(Mid(parser.text_line, vco + 8))
        End If
        Try
            Do
                ' The map is added only when a delimiter, a line containing "!" or an empty line
                ' ends the block; if the file ends first, only the 10006 message is added.
                parser.Readline()
                'exit condition
                If InStr(parser.text_line, "*** show ", CompareMethod.Binary) > 0 Or
                    InStr(parser.text_line, "------------------ s", CompareMethod.Binary) > 0 Or
                    InStr(parser.text_line, "!", CompareMethod.Binary) > 0 Or
                    parser.text_line = "" Then CurrentNg.paramaterMaps.Add(wct) : Exit Sub

                ' Trimming first lets indented sub-commands match a 7-character prefix.
                command = Left(Trim(parser.text_line), 7)
                Select Case command
                    Case "virtual"
                        wct.virtualIPv4 = True

                    Case "timeout"
                        vco = InStr(parser.text_line, "sec", CompareMethod.Binary)
                        If vco > 0 Then
                            ' vco + 4 skips "sec " so "timeout init-state sec 120" gives 120.
                            wct.timeout = Val(Mid(parser.text_line, vco + 4))
                        End If

                    Case "max-htt"
                        ' "max-http-conns" is 14 characters, so Mid from 15 starts at the space
                        ' before the count, e.g. "max-http-conns 100" gives 100.
                        wct.maxHttpConns = Val(Mid(Trim(parser.text_line), 15))
                End Select
            Loop Until parser.EndofFile

            CurrentNg.messagesEnh.Add(New MessageItem(10006, "Error: Section delimiter not found. Reached end of file in Show Clock"))
        Catch ex As Exception
            Dim st As New StackTrace
            Dim MI As String = st.GetFrame(0).GetMethod.Name
            ErrorBox.notify("Parsing Error", "Error on " & MI, "Please send config file to dev-team@vendor.example." & vbCrLf & vbCrLf & "Exception message:" & vbCrLf & ex.Message, "Line causing the problem: " & vbCrLf & parser.text_line & vbCrLf & "---" & vbCrLf & ex.ToString)

            MDIMain.CurrentConfigSet.ngcontrollers.Item(CurrentNWController).messagesEnh.Add(New MessageItem(10011, "Exception catch parsing file " & MI))
        End Try
    End Sub

    ''' <summary>
    ''' Called with text_line on an "aaa group server radius" line; the group name is everything
    ''' after "radius", trimmed.
    ''' </summary>
    Public Sub parseNGRadiusGroup()
        Dim ndx As Integer
        Dim tmpRadiusServerGroup As New ngwc_mem_struct.RadiusGroupNGWC
        Dim CurrentNG As ngwc_mem_struct.ngcontroller
        CurrentNG = MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController)
        ndx = InStr(parser.text_line, "radius", CompareMethod.Binary)
        tmpRadiusServerGroup.name = Trim(Mid(parser.text_line, ndx + 6))

        Try
            ' The loop has no end-of-file test and ends only on a line exactly equal to "!" or "",
            ' compared without trimming, so an indented "!" does not end it.
            Do
                parser.Readline()
                If parser.text_line = "!" Or parser.text_line = "" Then
                    CurrentNG.radiusServerGroups.Add(tmpRadiusServerGroup)
                    Exit Sub
                End If
                ' Any line in the block that contains "load-balance" marks the whole group as
                ' load-balanced.
                ndx = InStr(parser.text_line, "load-balance", CompareMethod.Binary)
                If ndx > 0 Then
                    tmpRadiusServerGroup.loadbalance = True
                End If
            Loop
        Catch ex As Exception
            Dim st As New StackTrace
            Dim MI As String = st.GetFrame(0).GetMethod.Name
            ErrorBox.notify("Parsing Error", "Error on " & MI, "Please send config file to dev-team@vendor.example." & vbCrLf & vbCrLf & "Exception message:" & vbCrLf & ex.Message, "Line causing the problem: " & vbCrLf & parser.text_line & vbCrLf & "---" & vbCrLf & ex.ToString)

            MDIMain.CurrentConfigSet.ngcontrollers.Item(CurrentNWController).messagesEnh.Add(New MessageItem(10011, "Exception catch parsing file " & MI))
        End Try

    End Sub
    ''' <summary>
    ''' Called with text_line on "radius server NAME"; "radius server " is 14 characters, so Mid
    ''' from 15 is the name. It has no handler of its own, so an exception here reaches the one in
    ''' GetShowRun.
    ''' </summary>
    Private Sub parseNGRadiusServer()

        Dim tmpLine As String
        Dim x As Integer
        Dim y As Integer
        Dim CurrentNG As ngwc_mem_struct.ngcontroller
        Dim tmpRadiusCtrlr As ngwc_mem_struct.RadiusServerNGWC
        CurrentNG = MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController)
        tmpRadiusCtrlr = New ngwc_mem_struct.RadiusServerNGWC
        tmpRadiusCtrlr.name = Trim(Mid(parser.text_line, 15))

        Do
            parser.Readline()
            ' Trimming the first 9 characters turns " address ..." into "address" and " timeout
            ' 10" into "timeout".
            tmpLine = Trim(Left(parser.text_line, 9))
            If tmpLine = "!" Or tmpLine = "" Or InStr(parser.text_line, "*** show ", CompareMethod.Binary) > 0 Or InStr(parser.text_line, "------------------ s", CompareMethod.Binary) > 0 Then
                ' The server is added whenever the block ends on "!", blank, or a delimiter; if
                ' the loop instead stops at end of file, nothing is added.
                CurrentNG.RadiusServers.Add(tmpRadiusCtrlr)
                Exit Sub
            End If
            Select Case tmpLine
                Case "address"
                    x = InStr(parser.text_line, "auth-port", CompareMethod.Binary)
                    y = InStr(parser.text_line, "acct-port", CompareMethod.Binary)
                    If x > 0 And y > 0 Then
                        ' The IP field starts at position 15, right after " address ipv4 ", and
                        ' runs up to "auth-port". For an 8-character IP, x = 24 and y = 39, so the
                        ' auth port is Mid(34, 5) = "1812 " and Val gives 1812; the acct port
                        ' starts at y + 10 = 49, e.g. 1813.
                        tmpRadiusCtrlr.IP = Trim(Mid(parser.text_line, 15, x - 15))
                        tmpRadiusCtrlr.authPort = Val(Mid(parser.text_line, x + 10, y - x - 10))
                        tmpRadiusCtrlr.acctPort = Val(Mid(parser.text_line, y + 10))
                    Else
                        CurrentNG.messagesEnh.Add(New MessageItem(10013, "Line parsing error,  value not found (check config file). Text causing the problem: " & parser.text_line))
                    End If
                Case "timeout"
                    ' " timeout " is 9 characters, so Mid from 10 starts at the number.
                    tmpRadiusCtrlr.timeout = Val(Mid(parser.text_line, 10))
            End Select
        Loop Until parser.EndofFile
    End Sub


#End Region

End Module
