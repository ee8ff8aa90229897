' Reads the mobility part of a controller configuration dump line by line and stores its settings
' and peer table on the controller at position Count in the current set. GetMobility works on the
' module's shared current line, moving forward with Readline until it meets a header that starts
' another section. It records that header in CurrentSection and returns a code telling the caller
' how the section ended. Peer rows are only taken between the peer-table header and the next
' sub-header, and their column order depends on whether the New Mobility marker appeared earlier.
' CheckRFGroup compares the RF group names of the controllers in the set when it is called.
Option Strict Off
Option Explicit On

Imports System.text.RegularExpressions

Partial Module parsefile
#Region "Config parse region"

    ''' <summary>
    ''' Returns 0 when an Interface or Advanced Configuration header ends the section, and 2 when a
    ''' System Inventory header appears instead. Returns -1 on end of file or on an exception; in
    ''' every case the current line is left on the line that stopped parsing.
    ''' </summary>
    Public Function GetMobility() As Object
        Dim tempstring As String
        Dim checklength As Integer
        Dim controllerdetail As mobilitymember
        Dim tempcollection() As String
        Dim j As Integer
        ' Once set, every following line is skipped until a section-ending header appears.
        Dim new_mobility As Boolean = False
        ' True only while inside the peer table, so peer rows are not confused with other indented
        ' lines.
        Dim peers As Boolean = False


        controllerdetail = New mobilitymember

        Try
            While True
                ' Labels are matched on their first 18 characters, so a label that differs only
                ' after that still reaches the same case.
                tempstring = Strings.Left(text_line, 18)
                If new_mobility = False Then
                    Select Case tempstring
                        Case "New Mobility (Conv"
                            ' Set before the peer rows are read, because the peer row layout
                            ' checked below depends on this value.
                            MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).MobilityProtocol = "New Mobility"

                        Case "Default Mobility D"
                            ' Values sit in a fixed-width column starting at character 51, after
                            ' the dotted label; up to 50 characters are taken and trimmed.
                            MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).MobilityGroup = TrimComplete(Microsoft.VisualBasic.Mid(text_line, 51, 50))

                        Case "Multicast Mode ..."
                            MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).MobilityMulticastMode = TrimComplete(Microsoft.VisualBasic.Mid(text_line, 51, 50))

                        Case "Mobility Group mem"
                            ' Val reads only the leading number, so a value with no leading digits
                            ' is stored as 0.
                            MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).MobilityMembers = Val(Microsoft.VisualBasic.Mid(text_line, 51, 50))

                        Case "Mobility Security "
                            ' Only the first character of the value is tested: a value starting
                            ' with "D" gives False, and any other value, including blank, gives
                            ' True.
                            If Microsoft.VisualBasic.Mid(text_line, 51, 1) = "D" Then
                                MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).MobilitySecurityMode = False
                            Else
                                MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).MobilitySecurityMode = True
                            End If

                        Case "Mobility Foreign M"
                            ' The foreign map comes after the peer table, so peer collection stops
                            ' here for the rest of the section.
                            new_mobility = True
                            peers = False

                        ' The peer table's column header row is matched here and ignored, so it is
                        ' never parsed as a peer.
                        Case " MAC Address      "

                        Case "Controllers config"
                            ' Rows after this header are treated as peers until another sub-header
                            ' clears the flag.
                            peers = True

                        Case "Mobility Hash Conf", "Switch Peer Group "

                            peers = False

                        Case "Advanced Configura", "Interface Configur"
                            ' Storing the header line lets the caller continue with the next
                            ' section without rereading it.
                            CurrentSection = text_line
                            Return 0

                        Case Else
                            ' Peer rows are recognised by a leading space; any line containing
                            ' "MAC Address" is excluded in case it did not match the exact
                            ' 18-character label above.
                            If peers = True AndAlso (Microsoft.VisualBasic.Mid(text_line, 1, 1) = " " And InStr(text_line, "MAC Address") = 0) Then
                                tempcollection = text_line.Split(separators, StringSplitOptions.RemoveEmptyEntries)

                                ' In the legacy layout the MAC address comes first. Rows with five
                                ' or more tokens include a multicast address, and any tokens after
                                ' the fifth are appended to the status, each followed by a space.
                                If MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).MobilityProtocol <> "New Mobility" Then
                                    If tempcollection.Length > 4 Then
                                        controllerdetail.macaddress = tempcollection(0)
                                        controllerdetail.ipaddress = tempcollection(1)
                                        controllerdetail.groupname = tempcollection(2)
                                        controllerdetail.MulticastAddress = tempcollection(3)
                                        controllerdetail.status = tempcollection(4)

                                        If tempcollection.Length > 4 Then
                                            For j = 5 To tempcollection.Length - 1 Step 1
                                                controllerdetail.status &= tempcollection(j) & " "
                                            Next
                                        End If
                                        MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).MobilityPeers.Add(controllerdetail)
                                    ElseIf tempcollection.Length = 4 Then
                                        controllerdetail.macaddress = tempcollection(0)
                                        controllerdetail.ipaddress = tempcollection(1)
                                        controllerdetail.groupname = tempcollection(2)
                                        controllerdetail.status = tempcollection(3)
                                        MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).MobilityPeers.Add(controllerdetail)
                                    End If
                                Else
                                    'New Mobility
                                    If tempcollection.Length > 5 Then
                                        ' In the New Mobility layout the order is IP, public IP,
                                        ' group, multicast, MAC, then status, so at least six
                                        ' tokens are needed.
                                        controllerdetail.ipaddress = tempcollection(0)
                                        controllerdetail.publicIPAddress = tempcollection(1)
                                        controllerdetail.groupname = tempcollection(2)
                                        controllerdetail.MulticastAddress = tempcollection(3)
                                        controllerdetail.macaddress = tempcollection(4)
                                        controllerdetail.status = tempcollection(5)

                                        If tempcollection.Length > 5 Then
                                            For j = 6 To tempcollection.Length - 1 Step 1
                                                controllerdetail.status &= tempcollection(j) & " "
                                            Next
                                        End If
                                        MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).MobilityPeers.Add(controllerdetail)
                                    Else
                                        ' A New Mobility peer row with five or fewer tokens is not
                                        ' stored; it is reported as message 10011 with the whole
                                        ' line.
                                        If MDIMain.CurrentConfigSet.controllers.Count > 0 Then
                                            MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10011, "Error parsing Mobility Configuration Section, possible error in file. Line:" & text_line))
                                        End If
                                    End If

                                End If
                            End If
                    End Select
                Else
                    'new mobility is true
                    Select Case tempstring
                        ' After the foreign map only these two headers are recognised; every other
                        ' line is passed over.
                        Case "Interface Configur", "Advanced Configura"
                            CurrentSection = text_line
                            Return 0
                    End Select
                End If

                ' Reaching System Inventory means a new controller's dump began before this
                ' section closed. The current controller is flagged incomplete, and an empty
                ' controller is added to receive the coming data.
                If Strings.Left(text_line, 16) = "System Inventory" Then
                    CurrentSection = "System Inventory"
                    MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10001, "Error: Incomplete config or section delimiter not found in Mobility Section"))
                    MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).Incomplete = True
                    MDIMain.CurrentConfigSet.controllers.Add(New controller)
                    Return 2
                End If
                ' The next line is read only after the current one was handled, so a returned
                ' header line is still current for the caller.
                Readline()
                If EndofFile Then
                    Exit While
                End If
            End While
        Catch ex As Exception
            Dim st As StackTrace
            Dim sf As StackFrame
            Dim CurrentMethod As System.Reflection.MethodBase

            st = New StackTrace()
            ' Frame 0 of a trace built here is this method, so the name shown to the user is
            ' GetMobility.
            sf = st.GetFrame(0)
            CurrentMethod = sf.GetMethod
            ErrorBox.notify("Parsing Error", "Error on " & CurrentMethod.Name, "Please send config file to support@tool.example." & vbCrLf & vbCrLf & _
                            "Exception message:" & vbCrLf & ex.Message, "Line causing the problem: " & vbCrLf & text_line & vbCrLf & "---" & vbCrLf & ex.ToString)
            If MDIMain.CurrentConfigSet.controllers.Count > 0 Then
                MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10011, "Exception catch parsing file " & CurrentMethod.Name))
            End If
            ' The failing line stays in the shared current line, so the caller can see where
            ' parsing stopped.
            GetMobility = -1
            Exit Function
        End Try

        ' Only reached when Readline hits end of file before any closing header.
        MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10006, "Error: Section delimiter not found. Reached end of file in Mobility Configuration"))
        GetMobility = -1
    End Function

    ''' <summary>
    ''' Adds a message to a controller for each later controller in the set whose RF group name
    ''' differs from its own.
    ''' </summary>
    Public Sub CheckRFGroup()
        Dim i As Integer
        Dim s As Integer
        Try
            ' With a single controller there is nothing to compare; with none, the loops below do
            ' not run.
            If MDIMain.CurrentConfigSet.controllers.Count = 1 Then
                Exit Sub
            End If

            For i = 1 To MDIMain.CurrentConfigSet.controllers.Count Step 1
                ' Starting s at i + 1 visits each pair once, so only the lower-positioned
                ' controller of a pair gets the message. For example, with three controllers where
                ' only the third differs, the first and second each get one message and the third
                ' gets none.
                For s = i + 1 To MDIMain.CurrentConfigSet.controllers.Count Step 1
                    If (i <> s) Then
                        If (MDIMain.CurrentConfigSet.controllers(i).RFGroup <> MDIMain.CurrentConfigSet.controllers(s).RFGroup) Then
                            MDIMain.CurrentConfigSet.controllers(i).messagesEnh.Add(New MessageItem(30011, "General: RF Group Name is different with  Controller: " & MDIMain.CurrentConfigSet.controllers(s).Name & ", my RF Group :" & MDIMain.CurrentConfigSet.controllers(i).RFGroup & ", its group :" & MDIMain.CurrentConfigSet.controllers(s).RFGroup))
                        End If
                    End If
                Next s
            Next i
        Catch ex As Exception
            Dim st As StackTrace
            Dim sf As StackFrame
            Dim CurrentMethod As System.Reflection.MethodBase

            st = New StackTrace()
            sf = st.GetFrame(0)
            CurrentMethod = sf.GetMethod
            ' Unlike the parser's handler, the detail shown names the RF group check rather than a
            ' config line.
            ErrorBox.notify("Processing Error", "Error on " & CurrentMethod.Name, "Please send config file to support@tool.example." & vbCrLf & vbCrLf & _
                            "Exception message:" & vbCrLf & ex.Message, "Checking RF Group")
            If MDIMain.CurrentConfigSet.controllers.Count > 0 Then
                MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10011, "Exception catch parsing file " & CurrentMethod.Name))
            End If
        End Try
    End Sub
#End Region

End Module
