' Reads sections of a wireless controller's text dump and stores what it finds in
' MDIMain.CurrentConfigSet: AP models and MACs, AP groups with their WLANs and APs, the Fast SSID
' flag, rogue and client-exclusion settings, and multicast settings. Each routine calls Readline
' to load the shared text_line until EndofFile, and it returns as soon as a line contains "***
' show " or "------------------ s", which opens the next section. Most values go to the
' ngcontrollers entry at CurrentNWController, but GetNGWireless and GetNGMulticast write to the
' last entry in ngcontrollers. Lines that cannot be parsed add MessageItem entries to messagesenh;
' an exception shows ErrorBox.notify, adds code 10011 and ends the routine.
Option Explicit On
Option Infer Off

Partial Module ngwc_parser

    ''' <summary>
    ''' Fills model and radiomac on AP records that already exist in aps, matched by AP name. It can
    ''' only run usefully after those records are loaded, because a name that FindApByName does not
    ''' find logs a 10013 message instead.
    ''' </summary>
    Private Sub GetNGAPSummary()

        Dim s As String
        Dim cPos As Integer
        Dim myarray() As String
        Dim apid As Integer
        Try
            Do
                Readline()
                ' The delimiter is checked before any parsing, so the next section's header line
                ' is never read as AP data.
                If InStr(text_line, "*** show ") > 0 Or InStr(text_line, "------------------ s") > 0 Then Exit Sub
                '  show ap sum
                '  AP Name   AP Model   Bcast MAC                AP sysMAC Version
                'ap5e5ZDR-A03-3602i  AIR-CAP3602I-A-K9   a0f9.4889.01b0  d870.9784.bbc0 16.9.3.8
                s = Left(text_line, 11)
                ' "Global AP Username" cut to 11 characters is "Global AP U", so this prefix picks
                ' out the username line among the AP rows.
                If s = "Global AP U" Then
                    cPos = InStr(text_line, ":")
                    If cPos > 0 Then
                        ' Mid from cPos + 2 skips the colon and one space, so "Global AP Username:
                        ' x" (colon at 19) yields the text from position 21 on, trimmed.
                        MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).GlobalAPUsername = Trim(Mid(text_line, cPos + 2))
                    Else
                        MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).messagesenh.Add(New MessageItem(10013, "Line parsing error,  value not found (check config file). Text causing the problem: " & text_line))
                    End If
                Else
                    myarray = text_line.Split(separators, StringSplitOptions.RemoveEmptyEntries)
                    ' Only lines that split into exactly five fields are treated as AP rows; lines
                    ' with any other count are skipped with no message.
                    If myarray.Length = 5 Then
                        apid = FindApByName(myarray(0), False)
                        If apid <> -1 Then
                            ' In the sample row the fields are name, model, broadcast MAC, sysMAC
                            ' and version, so index 3 is the sysMAC column, which is stored as
                            ' radiomac.
                            MDIMain.CurrentConfigSet.aps(apid).radiomac = myarray(3)
                            MDIMain.CurrentConfigSet.aps(apid).model = myarray(1)
                        Else
                            MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).messagesenh.Add(New MessageItem(10013, "Line parsing error,  value not found (check config file). Text causing the problem: " & text_line))
                        End If
                    End If
                End If
            Loop Until EndofFile = True
            ' This is reached only when the file ends before any section delimiter appears.
            MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).messagesenh.Add(New MessageItem(10006, "Error: Section delimiter not found. Reached end of file in AP summary"))

        Catch ex As Exception
            Dim ExceptionSourceMethod As String
            ' Frame 0 of a StackTrace created here is this method, so the message names the
            ' routine that failed.
            ExceptionSourceMethod = New StackTrace().GetFrame(0).GetMethod().Name

            ErrorBox.notify("Parsing Error", "Error on " & ExceptionSourceMethod, "Please send config file to parser-support@mail.example." & vbCrLf & vbCrLf & "Exception message:" & vbCrLf & ex.Message, "Line causing the problem: " & vbCrLf & text_line & vbCrLf & "---" & vbCrLf & ex.ToString)

            ' This exception note goes to the current ngcontrollers entry, like the section's other
            ' messages.
            MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).messagesEnh.Add(New MessageItem(10011, "Exception catch parsing file " & ExceptionSourceMethod))
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' Builds APGroup objects with a small state machine: state 0 is the group header, 1 is the
    ''' WLAN table and 2 is the AP table. A group is added to ApGroupsList only when state is 2 at
    ''' the next "Site Name" or at the section delimiter, so a group whose "AP Name" header never
    ''' appeared is not added.
    ''' </summary>
    Public Sub GetAPGroups()

        Dim thisApGroup As APGroup
        Dim s As String
        Dim name As String
        Dim cPos As Integer
        Dim myarray() As String
        Dim apid As Integer

        Dim state As Integer = 0

        ' Group ids count up from 1 in the order the "Site Name" lines appear, and each AP record
        ' is linked to its group through this id.
        Dim apGroupId As Integer = 1

        Dim thisWlan As APGroupWlan
        Dim thisAp As APGroupAP
        Try
            Do
                Readline()
                If InStr(text_line, "*** show ") > 0 Or InStr(text_line, "------------------ s") > 0 Then
                    ' The last group is still open at the delimiter, so it has to be added here or
                    ' it would be lost.
                    If state = 2 Then
                        MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).ApGroupsList.Add(thisApGroup)
                    End If
                    Exit Sub
                End If

                'Site Name                            default-group
                'Site Desc
                '-------------------------------------------------
                'WLAN ID  WLAN Name                            Interface Name
                '-------------------------------------------------

                'AP Name	              AP Model		Ethernet MAC		Radio MAC		Country	Mesh Role
                'APe020.b901.2bd0	AP2802E-B-K9	e020.b901.2bd0	f866.f256.3040	US - United States	MAP

                s = Trim(Left(text_line, 9))

                ' The key is the first 9 characters with spaces trimmed, so "WLAN ID  WLAN Name"
                ' gives "WLAN ID", and "Site Name" and "Site Desc" fill the full 9 characters.
                Select Case s

                    Case "Site Name"
                        ' A new "Site Name" line closes the group before it, which is stored only
                        ' if its AP table was reached.
                        If state = 2 Then
                            MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).ApGroupsList.Add(thisApGroup)
                        End If
                        thisApGroup = New APGroup
                        thisApGroup.Wlans = New Collection
                        thisApGroup.Aps = New Collection
                        thisApGroup.id = apGroupId
                        apGroupId += 1
                        cPos = InStr(text_line, ":")
                        If cPos > 0 Then
                            ' As with the username, cPos + 2 skips the colon and one space, and
                            ' the rest of the line, trimmed, is the group name.
                            thisApGroup.Name = Trim(Mid(text_line, cPos + 2))
                        Else
                            MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).messagesenh.Add(New MessageItem(10013, "Line parsing error,  value not found (check config file). Text causing the problem: " & text_line))
                        End If
                        ' Resetting the state means the lines before the new group's table headers
                        ' are not taken as WLAN or AP rows.
                        state = 0

                    Case "Site Desc"
                        cPos = InStr(text_line, ":")
                        If cPos > 0 Then
                            thisApGroup.Description = Trim(Mid(text_line, cPos + 2))
                        Else
                            MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).messagesenh.Add(New MessageItem(10013, "Line parsing error,  value not found (check config file). Text causing the problem: " & text_line))
                        End If

                    Case "WLAN ID"
                        state = 1

                    Case "AP Name"
                        state = 2

                    Case Else
                        If state = 1 Then
                            ' Blank lines and dashed rule lines inside a table are skipped in both
                            ' the WLAN and AP states.
                            If text_line <> "" And InStr(text_line, "---") = 0 Then
                                thisWlan = New APGroupWlan
                                ' The row is read by fixed columns: characters 1 to 7 hold the
                                ' WLAN id, so "17     " gives 17, and the interface name runs from
                                ' column 44 to the end. A non-numeric id makes CInt throw, which
                                ' ends the whole section in the Catch.
                                thisWlan.ID = CInt(Trim(Mid(text_line, 1, 7)))
                                thisWlan.InterfaceName = Trim(Mid(text_line, 44))
                                thisApGroup.Wlans.Add(thisWlan)
                            End If
                        ElseIf state = 2 Then
                            ' APs
                            If text_line <> "" And InStr(text_line, "---") = 0 Then
                                ' get ap info
                                myarray = text_line.Split(separators, StringSplitOptions.RemoveEmptyEntries)
                                ' Only the first field, the AP name, is used. The three-field
                                ' minimum keeps short stray lines from being looked up.
                                If myarray.Length >= 3 Then
                                    apid = FindApByName(myarray(0), False)
                                    If apid >= 0 Then
                                        thisAp = New APGroupAP
                                        thisAp.id = apid
                                        thisApGroup.Aps.Add(thisAp)
                                        ' The AP record gets the group's id as well, so the link
                                        ' exists in both directions.
                                        MDIMain.CurrentConfigSet.aps(apid).ApGroupID = thisApGroup.id
                                    Else
                                        MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).messagesenh.Add(New MessageItem(10013, "Line parsing error,  value not found (check config file). Text causing the problem: " & text_line))
                                    End If
                                End If
                            End If
                        End If

                End Select

            Loop Until EndofFile = True
            MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).messagesenh.Add(New MessageItem(10006, "Error: Section delimiter not found. Reached end of file in AP groups"))

        Catch ex As Exception
            Dim ExceptionSourceMethod As String
            ExceptionSourceMethod = New StackTrace().GetFrame(0).GetMethod().Name

            ErrorBox.notify("Parsing Error", "Error on " & ExceptionSourceMethod, "Please send config file to parser-support@mail.example." & vbCrLf & vbCrLf & "Exception message:" & vbCrLf & ex.Message, "Line causing the problem: " & vbCrLf & text_line & vbCrLf & "---" & vbCrLf & ex.ToString)

            MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).messagesEnh.Add(New MessageItem(10011, "Exception catch parsing file " & ExceptionSourceMethod))
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' Reads only the "Fast SSID" line of the wireless section and ignores every other line. The
    ''' flag is set on the last ngcontrollers entry, and reaching the end of the file adds no
    ''' message.
    ''' </summary>
    Sub GetNGWireless()

        ''3506 #show wireless 
        ''gtp tunnel idle timeout is 120
        ''gtp error indication counter is 10
        ''Fast SSID change is Enabled
        ''Mesh Multicast Mode Disabled

        Dim cPos As Integer

        Try
            Do
                Readline()
                If InStr(text_line, "*** show ") > 0 Or InStr(text_line, "------------------ s") > 0 Then Exit Sub

                Select Case Left(text_line, 9)

                    Case "Fast SSID"
                        cPos = InStr(text_line, ":")
                        ' With no colon, cPos is set to the last space minus 1, so cPos + 2 lands
                        ' on the last word: in "Fast SSID change is Enabled" the last space is at
                        ' 20, cPos becomes 19, and Mid from 21 gives "Enabled".
                        If cPos = 0 Then cPos = InStrRev(RTrim(text_line), " ") - 1
                        If cPos > 0 Then
                            ' Any value other than exactly "Enabled" stores False. A line with no
                            ' colon is read from its last word.
                            If Trim(Mid(text_line, cPos + 2)).Equals("Enabled") Then
                                MDIMain.CurrentConfigSet.ngcontrollers(MDIMain.CurrentConfigSet.ngcontrollers.Count - 1).FastSSID = True
                            Else
                                MDIMain.CurrentConfigSet.ngcontrollers(MDIMain.CurrentConfigSet.ngcontrollers.Count - 1).FastSSID = False
                            End If
                        End If

                End Select

            Loop Until EndofFile = True

        Catch ex As Exception
            Dim ExceptionSourceMethod As String
            ExceptionSourceMethod = New StackTrace().GetFrame(0).GetMethod().Name

            ErrorBox.notify("Parsing Error", "Error on " & ExceptionSourceMethod, "Please send config file to parser-support@mail.example." & vbCrLf & vbCrLf & "Exception message:" & vbCrLf & ex.Message, "Line causing the problem: " & vbCrLf & text_line & vbCrLf & "---" & vbCrLf & ex.ToString)

            ' The exception note goes to the CurrentNWController entry, while this routine's value
            ' was written to the last entry.
            MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).messagesEnh.Add(New MessageItem(10011, "Exception catch parsing file " & ExceptionSourceMethod))
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' Reads the rogue detection and client exclusion settings. Each line is keyed by its first 21
    ''' characters, trimmed, and values go to the controller fetched once before the loop.
    ''' </summary>
    Public Sub GetNGWPSConfig()

        Dim cPos As Integer

        Dim Controller As ngwc_mem_struct.ngcontroller

        Controller = MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController)

        Try
            Do
                Readline()
                If InStr(text_line, "*** show ") > 0 Or InStr(text_line, "------------------ s") > 0 Then Exit Sub
                Select Case Trim(Left(text_line, 21))

                    Case "Rogue AP Timeout"
                        cPos = InStr(text_line, ":")
                        ' Val reads the leading number after the colon and stops at the first
                        ' non-numeric character, so ": 1200 seconds" gives 1200 and a value with
                        ' no digits gives 0. With no colon, cPos is 0 and Val reads the label
                        ' itself, which also gives 0.
                        Controller.RogueTimeout = CInt(Val(Mid(text_line, cPos + 1)))

                    Case "Rogue AP minimum RSSI"
                        cPos = InStr(text_line, ":")
                        Controller.RogueMinRSSI = CInt(Val(Mid(text_line, cPos + 1)))

                    Case "Detect and report Ad-"
                        cPos = InStr(text_line, ":")
                        ' The value must be exactly "Enabled" once trimmed. These flags are only
                        ' ever set to True here, so a "Disabled" line leaves whatever value the
                        ' controller already had.
                        If Trim(Mid(text_line, cPos + 1)) = "Enabled" Then
                            Controller.RogueAdHocDetect = True
                        End If

                    Case "Auto-Contain Ad-Hoc"
                        cPos = InStr(text_line, ":")
                        If Trim(Mid(text_line, cPos + 1)) = "Enabled" Then
                            Controller.RogueAdHocContain = True
                        End If

                    Case "Rogue on wire Auto-Co"
                        cPos = InStr(text_line, ":")
                        If Trim(Mid(text_line, cPos + 1)) = "Enabled" Then
                            Controller.RogueonWireContain = True
                        End If

                    Case "Rogue using our SSID"
                        cPos = InStr(text_line, ":")
                        If Trim(Mid(text_line, cPos + 1)) = "Enabled" Then
                            Controller.RogueoOwnSSIDContain = True
                        End If

                    Case "Valid client on rogue"
                        cPos = InStr(text_line, ":")
                        If Trim(Mid(text_line, cPos + 1)) = "Enabled" Then
                            Controller.RogueClientContain = True
                        End If

                    Case "Rogue Detection Repor"
                        cPos = InStr(text_line, ":")
                        Controller.RogueReportInterval = CInt(Val(Mid(text_line, cPos + 1)))

                    Case "Rogue AP minimum tran"
                        cPos = InStr(text_line, ":")
                        Controller.RogueDetectionTrasientInterval = CInt(Val(Mid(text_line, cPos + 1)))

                    Case "Number of rogue APs d"
                        cPos = InStr(text_line, ":")
                        Controller.RogueEntries = CInt(Val(Mid(text_line, cPos + 1)))

                    Case "Excessive 802.11-as"
                        ' Unlike the rogue flags above, the exclusion flags only search for
                        ' "Enabled" anywhere in the line, with no colon lookup.
                        If InStr(text_line, "Enabled") > 0 Then
                            Controller.dot11AssocExclusion = True
                        End If

                    Case "Excessive 802.11-au"
                        If InStr(text_line, "Enabled") > 0 Then
                            Controller.dot11AuthExclusion = True
                        End If

                    Case "Excessive 802.1x-au"
                        If InStr(text_line, "Enabled") > 0 Then
                            Controller.dot1xAuthExclusion = True
                        End If

                    Case "IP-theft"
                        If InStr(text_line, "Enabled") > 0 Then
                            Controller.ipTheftExclusion = True
                        End If

                    Case "Excessive Web authe"
                        If InStr(text_line, "Enabled") > 0 Then
                            Controller.webauthExclusion = True
                        End If

                End Select

            Loop Until EndofFile = True

        Catch ex As Exception
            Dim ExceptionSourceMethod As String
            ExceptionSourceMethod = New StackTrace().GetFrame(0).GetMethod().Name

            ErrorBox.notify("Parsing Error", "Error on " & ExceptionSourceMethod, "Please send config file to parser-support@mail.example." & vbCrLf & vbCrLf & "Exception message:" & vbCrLf & ex.Message, "Line causing the problem: " & vbCrLf & text_line & vbCrLf & "---" & vbCrLf & ex.ToString)

            MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).messagesEnh.Add(New MessageItem(10011, "Exception catch parsing file " & ExceptionSourceMethod))
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' Reads the AP CAPWAP multicast mode, the group address and the global multicast status,
    ''' handling both line layouts shown above.
    ''' </summary>
    Sub GetNGMulticast()

        'fabric    -  9800-40
        'AP Capwap Multicast Mode:  Unicast Mode
        'AP Capwap Multicast Group:
        'AP IGMP/MLD Snooping:      Disabled
        'AP Last found igmp version v3

        'show wireless
        '==
        'edge      -  3504
        'AP Capwap Multicast Mode: Unicast
        'AP Capwap Multicast MLD Mode: Unicast
        'Multicast Mode: Enabled

        Dim cPos As Integer
        Dim index As Object

        ' The controller count is taken once, before the loop, so index - 1 points to the entry
        ' that was last when parsing started.
        index = MDIMain.CurrentConfigSet.ngcontrollers.Count
        Try
            Do
                Readline()
                If InStr(text_line, "*** show ") > 0 Or InStr(text_line, "------------------ s") > 0 Then Exit Sub

                Select Case Trim(Left(text_line, 21))

                    ' "AP Capwap Multicast Mode:" cut to 21 characters is "AP Capwap Multicast M".
                    ' "AP Capwap Multicast MLD Mode" gives the same prefix, so the 24-character
                    ' test below keeps the MLD line from overwriting MulticastMode.
                    Case "AP Capwap Multicast", "AP Capwap Multicast M"
                        cPos = InStr(text_line, ":")
                        ' From "AP Capwap Multicast Mode:  Unicast Mode" the colon is at 25, Mid
                        ' from 27 returns " Unicast Mode", and Trim leaves "Unicast Mode".
                        If Left(text_line, 24) <> "AP Capwap Multicast MLD " Then MDIMain.CurrentConfigSet.ngcontrollers(index - 1).MulticastMode = Trim(Mid(text_line, cPos + 2))

                    Case "AP Capwap Multicast G"
                        cPos = InStr(text_line, ":")
                        MDIMain.CurrentConfigSet.ngcontrollers(index - 1).MulticastAddress = Trim(Mid(text_line, cPos + 2))

                    ' "Multicast Mode: Enabled" cut to 21 characters is "Multicast Mode: Enabl",
                    ' which is why both full-length prefixes are listed here.
                    Case "Multicast", "Multicast Mode: Enabl", "Multicast Mode: Disab"
                        cPos = InStr(text_line, ":")
                        ' Any value other than exactly "Enabled" after the colon stores False, so
                        ' MulticastStatus is always set whenever one of these lines is seen.
                        If Trim(Mid(text_line, cPos + 2)) = "Enabled" Then MDIMain.CurrentConfigSet.ngcontrollers(index - 1).MulticastStatus = True Else MDIMain.CurrentConfigSet.ngcontrollers(index - 1).MulticastStatus = False

                End Select

            Loop Until EndofFile = True

        Catch ex As Exception
            Dim ExceptionSourceMethod As String
            ExceptionSourceMethod = New StackTrace().GetFrame(0).GetMethod().Name

            ErrorBox.notify("Parsing Error", "Error on " & ExceptionSourceMethod, "Please send config file to parser-support@mail.example." & vbCrLf & vbCrLf & "Exception message:" & vbCrLf & ex.Message, "Line causing the problem: " & vbCrLf & text_line & vbCrLf & "---" & vbCrLf & ex.ToString)

            ' As in GetNGWireless, the exception note goes to the CurrentNWController entry, while
            ' this routine's values were written to the entry at index - 1.
            MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).messagesEnh.Add(New MessageItem(10011, "Exception catch parsing file " & ExceptionSourceMethod))
            Exit Sub
        End Try
    End Sub
End Module
