''' <summary>
''' This part of the parsefile module contains the functions related to
''' - DHCP configuration in the GetDHCP function
''' - DHCP exclusion list in the GetExclusion function
''' </summary>
''' <remarks></remarks>
Partial Module parsefile

    ' current section of configuration being parsed

    ''' <summary>
    ''' DHCP server configuration
    ''' </summary>
    ''' <returns>
    ''' end of section
    ''' 0 when it terminates when encounters "Exclusion" section
    ''' -1 reach end of file
    ''' </returns>
    ''' <remarks></remarks>
    Public Function GetDHCP()
        Dim DHCPServer_i As DHCPServer
        Dim control_array() As String
        ' True only once a server header yielded an address. It gates the counter lines and
        ' the adding of DHCPServer_i.
        Dim reading_dhcp_server As Boolean = False
        Dim startingpos As Integer
        Dim keypos As Integer

        Try
            Do
                control_array = parser.text_line.Split(separatorsWithParenthesisColoms, StringSplitOptions.RemoveEmptyEntries)
                ' Split with RemoveEmptyEntries drops empty pieces, so indexes count only
                ' non-empty tokens and consecutive separators act as one.
                If control_array.Length > 3 Then
                    ' each of the following condition corresponds to a line with at least 4 words (split element)
                    Select Case control_array(1)
                        Case "Server"
                            ' "IP address for each server (1 ... 3):" identifies the beginning of DHCP server configuration
                            If control_array.Length = 8 Then
                                If reading_dhcp_server Then
                                    ' A server is stored when the next server header arrives.
                                    ' The one still being read is stored when the loop leaves
                                    ' at a section boundary or at end of file.
                                    Call MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).DHCPServers.add(DHCPServer_i)
                                End If
                                DHCPServer_i = New DHCPServer
                                ' InStr is 1-based, and adding 4 skips the four characters of
                                ' "... ". If "... " starts at position 40, the address is
                                ' taken from position 44 to the end of the line.
                                startingpos = InStr(parser.text_line, "... ") + 4
                                If startingpos > 4 Then
                                    DHCPServer_i.IPAddress = Mid(parser.text_line, startingpos)
                                    reading_dhcp_server = True
                                Else
                                    If MDIMain.CurrentConfigSet.controllers.Count > 0 Then
                                        MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10011, "Error parsing Controller DHCP IP address"))
                                    End If
                                End If
                            Else
                                If MDIMain.CurrentConfigSet.controllers.Count > 0 Then
                                    MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10011, "Error parsing Controller DHCP server IP"))
                                End If
                            End If
                        Case "Proxy"
                            'Proxy Mode..............................: enabled
                            Select Case control_array(3)
                                Case "disabled"
                                    MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).DHCPPRoxy = False
                                Case "enabled"
                                    MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).DHCPPRoxy = True
                                Case Else
                                    ' An unrecognised proxy state is stored as disabled and
                                    ' also logged.
                                    MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).DHCPPRoxy = False
                                    If MDIMain.CurrentConfigSet.controllers.Count > 0 Then
                                        MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10011, "Error parsing Controller DHCP proxy state"))
                                    End If
                            End Select
                        Case "List"
                            'list of dhcp servers:
                            If reading_dhcp_server Then
                                Call MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).DHCPServers.add(DHCPServer_i)
                            End If
                            CurrentSection = parser.text_line
                            ' CurrentSection keeps the whole raw line so parsing can continue
                            ' with the next section. The pending server is added first because
                            ' no later line is read here.
                            Return 0
                        Case Else
                            ' Counter lines are ignored until a server header has supplied an
                            ' address.
                            If reading_dhcp_server Then
                                ' RX/TX here and Rx/Tx below are separate cases only under
                                ' binary string comparison. The uppercase ones fill discovery
                                ' counters; the mixed-case ones take last-packet text.
                                Select Case control_array(1)
                                    Case "RX"
                                        '                         RX              : 1
                                        DHCPServer_i.discoveryrx = control_array(4)
                                    Case "TX"
                                        '                             TX              : 1
                                        DHCPServer_i.discoverytx = control_array(4)
                                    Case "ACK"
                                        ' The key at index 1 picks the case and its value is
                                        ' read from index 3. The keys after it on the line are
                                        ' found by name, each value two tokens after its key.
                                        DHCPServer_i.ackcount = control_array(3)
                                    Case "REQUEST"
                                        'REQUEST       : 1  DECLINE     : 0
                                        DHCPServer_i.Rqcount = control_array(3)
                                        keypos = Array.IndexOf(control_array, "DECLINE") + 2
                                        If keypos > 3 And keypos < control_array.Length Then DHCPServer_i.declinecount = control_array(keypos)
                                    Case "INFORM"
                                        'INFORM        : 0  RELEASE     : 0  NAK         : 0
                                        DHCPServer_i.informcount = control_array(3)
                                        keypos = Array.IndexOf(control_array, "RELEASE") + 2
                                        If keypos > 3 And keypos < control_array.Length Then DHCPServer_i.releasecount = control_array(keypos)
                                        keypos = Array.IndexOf(control_array, "NAK") + 2
                                        If keypos > 3 And keypos < control_array.Length Then DHCPServer_i.nakcount = control_array(keypos)
                                    Case "DECLINE"
                                        'REQUEST       : 1  DECLINE     : 0
                                        DHCPServer_i.declinecount = control_array(3)
                                    Case "RELEASE"
                                        'INFORM        : 0  RELEASE     : 0  NAK         : 0
                                        DHCPServer_i.releasecount = control_array(3)
                                    Case "REPLY"
                                        'OFFER         : 0  REPLY       : 0
                                        DHCPServer_i.replycount = control_array(3)
                                    Case "OFFER"
                                        'OFFER         : 0  REPLY       : 0
                                        DHCPServer_i.offercount = control_array(3)
                                        keypos = Array.IndexOf(control_array, "REPLY") + 2
                                        If keypos > 3 And keypos < control_array.Length Then DHCPServer_i.replycount = control_array(keypos)
                                    Case "NAK"
                                        'INFORM        : 0  RELEASE     : 0  NAK         : 0
                                        DHCPServer_i.nakcount = control_array(3)
                                    Case "Fails"
                                        '                          Fails           : 0
                                        DHCPServer_i.TXFails = control_array(2)
                                    Case "Rx"
                                        '                          Rx              : 0                              49 minutes ago
                                        startingpos = InStr(parser.text_line, "... ") + 4
                                        If startingpos > 1 Then
                                            DHCPServer_i.LastRX = Mid(parser.text_line, startingpos)
                                        Else
                                            If MDIMain.CurrentConfigSet.controllers.Count > 0 Then
                                                MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10011, "Error parsing Controller DHCP server stats"))
                                            End If
                                        End If
                                    Case "Tx"
                                        '                          Tx              : 1                              49 minutes ago
                                        startingpos = InStr(parser.text_line, "... ") + 4
                                        If startingpos > 1 Then
                                            DHCPServer_i.LastTX = Mid(parser.text_line, startingpos)
                                        Else
                                            If MDIMain.CurrentConfigSet.controllers.Count > 0 Then
                                                MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10011, "Error parsing Controller DHCP server stats"))
                                            End If
                                        End If
                                End Select
                            End If
                    End Select
                Else
                    ' Lines of one to three tokens are used only to detect the Exclusion
                    ' header; everything else in them is skipped.
                    If control_array.Length > 0 Then
                        If control_array(0) = ("Exclusion") Then
                            If reading_dhcp_server Then
                                Call MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).DHCPServers.add(DHCPServer_i)
                            End If
                            CurrentSection = parser.text_line
                            Return 0
                        End If
                    End If
                End If
                ' The next code section inspects control_section in a specific order to decide what to do with the line.
                '
                ' The code here can be read that each "exit from current section upon reaching a new section occurs in the order specified at this location
                ' and usually the first check.
                ' However the actions on what to do with the section depends on the order these action are executed here (may not be obvious).
                ' The actual detailed parsing of keywords in each section happens as next to these elements.

                ' Exit upon reaching new section "System Inventory" otherwise parsing breaks
                ' this must occur before the break when EOF detected.
                If Left(parser.text_line, 16) = "System Inventory" Then
                    CurrentSection = "System Inventory"
                    MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10001, "Error: Incomplete config or section delimiter not found in DHCP Section"))
                    If reading_dhcp_server Then
                        Call MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).DHCPServers.add(DHCPServer_i)
                    End If
                    MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).incomplete = True
                    ' A fresh controller is added so later sections fill it, while the current
                    ' one stays flagged incomplete. Return 2 is kept apart from 0, which
                    ' leaves the raw header line in CurrentSection instead of a fixed name.
                    MDIMain.CurrentConfigSet.controllers.Add(New controller)
                    Return 2
                End If
                If parser.text_line = "---------------Show Interface ---------------" Then
                    CurrentSection = ""                     ' reset current section
                    If reading_dhcp_server Then
                        Call MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).DHCPServers.add(DHCPServer_i)
                    End If
                    MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10010, "Warning: Sh tech detected in file while parsing sh run-config"))
                    ' Unlike System Inventory, no new controller is added here and
                    ' CurrentSection is left empty.
                    Return 2
                End If
                ' The next line is read at the end of each pass, so the first pass handles the
                ' line that was current on entry.
                Call parser.Readline()

            Loop Until parser.EndofFile
        Catch ex As Exception
            ' Frame 0 of a trace created here is this method itself, so the message carries
            ' its name.
            Dim name = (New System.Diagnostics.StackTrace).GetFrame(0).GetMethod().Name
            ErrorBox.notify("Parsing Error", "Error on " & name, "Please send config file to parser-support@vendor.example." & vbCrLf & vbCrLf & "Exception message:" & vbCrLf & ex.Message, "Line causing the problem: " & vbCrLf & parser.text_line & vbCrLf & "---" & vbCrLf & ex.ToString)
            If MDIMain.CurrentConfigSet.controllers.Count > 0 Then
                MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10011, "Exception catch parsing file " & name))
            End If
            ' An exception returns -1 just like end of file; only the message added before it
            ' tells the two apart.
            Return -1
        End Try
        ' Reached only when the file ends before any section boundary was seen.
        If reading_dhcp_server Then
            Call MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).DHCPServers.add(DHCPServer_i)
        End If
        MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10006, "Error: Section delimiter not found. Reached end of file in DHCP"))
        Return -1
    End Function
    ''' <summary>
    ''' DHCP exclusion list
    ''' </summary>
    ''' <returns>
    ''' end of section
    ''' 0 when it terminates when encounters "CDP Count"
    ''' -1 reach end of file
    ''' </returns>
    ''' <remarks></remarks>
    Public Function GetExclusion()
        Dim _line_header As String

        Try
            ' Each pass checks the current line for a boundary before reading the next one.
            ' Lines that match none are passed over without being stored.
            Do
                ' Only the first six characters are compared, so any line beginning "CDP Co"
                ' ends the list.
                _line_header = Left(parser.text_line, 6)
                Select Case _line_header
                    Case "CDP Co" 'this should not be reached but is a safety feature
                        CurrentSection = parser.text_line
                        Return 0
                End Select
                ' Same boundary handling as in GetDHCP: the current controller is flagged
                ' incomplete and a new one is added before returning 2.
                If Left(parser.text_line, 16) = "System Inventory" Then
                    CurrentSection = "System Inventory"
                    MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10001, "Error: Incomplete config or section delimiter not found in Exclusion Section"))
                    MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).incomplete = True
                    MDIMain.CurrentConfigSet.controllers.Add(New controller)
                    Return 2
                End If
                If parser.text_line = "---------------Show Interface ---------------" Then
                    CurrentSection = ""
                    MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10010, "Warning: Sh tech detected in file while parsing sh run-config"))
                    Return 2
                End If
                Call parser.Readline()

            Loop Until parser.EndofFile
        Catch ex As Exception
            Dim name = (New System.Diagnostics.StackTrace).GetFrame(0).GetMethod().Name
            ErrorBox.notify("Parsing Error", "Error on " & name, "Please send config file to parser-support@vendor.example." & vbCrLf & vbCrLf & "Exception message:" & vbCrLf & ex.Message, "Line causing the problem: " & vbCrLf & parser.text_line & vbCrLf & "---" & vbCrLf & ex.ToString)
            If MDIMain.CurrentConfigSet.controllers.Count > 0 Then
                MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10011, "Exception catch parsing file " & name))
            End If
            Return -1
        End Try
        MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10006, "Error: Section delimiter not found. Reached end of file in Exclusion List"))
        Return -1
    End Function

End Module
