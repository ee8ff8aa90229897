' Parses the mDNS section of a controller dump and fills the current controller's mDNS service and
' profile lists, reading lines through the shared text_line, Readline and EndofFile state. Each
' line is classified by its first 22 characters. Dotted labels fill fields of the one service or
' profile being built, and list labels pull in further lines to collect services, interfaces and
' WLAN IDs. A table header turns on column parsing of service rows. The function returns 0 at a
' following section or end of file, 2 on a show-interface banner, and -1 after an exception.
Option Strict Off
Option Explicit On


Partial Module parsefile


    Public Function GetmDNS()

        ' mDNS SERVICES

        Dim xService As mDNSService = New mDNSService
        Dim xProfile As New mDNSProfile
        ' iSVC is 1 only between the "Service-Name" table header and a summary or detail header;
        ' only then are unlabelled lines parsed as service rows.
        Dim iSVC, iCount As Integer


        'Initialize Structures
        iSVC = 0

        ' iCount is read once on entry, so the lists created below and the profiles added later
        ' belong to the controller addressed by that count; replacing the lists drops any mDNS
        ' data it already held.
        iCount = MDIMain.CurrentConfigSet.controllers.Count

        MDIMain.CurrentConfigSet.controllers(iCount).mDNSServices = New List(Of mDNSService)
        MDIMain.CurrentConfigSet.controllers(iCount).mDNSProfiles = New List(Of mDNSProfile)
        MDIMain.CurrentConfigSet.controllers(iCount).mDNS = True

        Try

            ' The current text_line is handled before Readline at the bottom of the loop, so the
            ' line held on entry is parsed first.
            Do

                Dim tag As String
                Dim iPosition As Integer
                Dim iSVC1 As Integer = 0

                'detect title
                tag = Left(text_line, 22)
                ' The value starts 3 characters after the first ".. "; for "Profile Id............
                ' 5" iPosition is 21 and Mid from 24 gives "5".
                iPosition = InStr(text_line, ".. ")

                Select Case tag
                    Case "Service Name.........."
                        xService.ServiceName = Mid(text_line, iPosition + 3)
                        MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).mDNSServices.Add(xService)
                        xService = New mDNSService
                    Case "Number of Services...."
                        iSVC1 = Mid(text_line, iPosition + 3)
                    Case "Service-Name          " ' this is an IOS Service Def
                        iSVC = 1
                    Case "Profile Name.........."
                        xProfile.ProfileName = Mid(text_line, iPosition + 3)
                    Case "Profile Id............"
                        xProfile.ProfileID = Val(Mid(text_line, iPosition + 3))
                    Case "No of Services........"
                        xProfile.noServices = Val(Mid(text_line, iPosition + 3))
                    Case "Services.............."
                        ' The first service is on the label line; the loop then counts non-blank
                        ' lines until k reaches noServices, reusing the label line's iPosition, so
                        ' continuation values must sit in the same column. With noServices 3, two
                        ' more non-blank lines are read.
                        xProfile.Services.Add(Mid(text_line, iPosition + 3))
                        Dim k As Integer = 1
                        Do While k < xProfile.noServices And Not EndofFile  ' count of lines to parse until next section
                            Readline()
                            If text_line <> "" Then
                                xProfile.Services.Add(Mid(text_line, iPosition + 3))
                                k += 1
                            End If
                        Loop
                    Case "No. Interfaces Attache"
                        xProfile.InterfacesAttached = Mid(text_line, iPosition + 3)
                    Case "Interfaces............"
                        xProfile.Interfaces.Add(Mid(text_line, iPosition + 3))
                        Dim k As Integer = 1
                        ' An interface group count line can end the list early; it is consumed
                        ' here, so its value is stored directly.
                        Do While k < xProfile.InterfacesAttached And Not EndofFile
                            Readline()
                            If InStr(text_line, "No. Interface Groups ") > 0 Then
                                ' That line has its own label, so the value position is searched
                                ' again rather than reused.
                                xProfile.InterfaceGroupAttached = Mid(text_line, InStr(text_line, ".. ") + 3)
                                Exit Do
                            End If
                            If text_line <> "" Then
                                xProfile.Interfaces.Add(Mid(text_line, iPosition + 3))
                                k += 1
                            End If
                        Loop
                    Case "No. Interface Groups A"
                        xProfile.InterfaceGroupAttached = Mid(text_line, iPosition + 3)
                    Case "No. Wlans Attached...."
                        xProfile.noWLANsAttached = Mid(text_line, iPosition + 3)
                    Case "Wlan Ids.............."
                        xProfile.WLANsID.Add(Mid(text_line, iPosition + 3))
                        ' Unlike the other lists, this loop reads ahead, so each pass looks at a
                        ' fresh line; blank lines and pager prompts are skipped without counting
                        ' toward noWLANsAttached.
                        Readline()
                        Dim k As Integer = 1
                        Do While k < xProfile.noWLANsAttached And Not EndofFile
                            ' The local policies line stays in text_line, and the outer loop's
                            ' Readline then moves past it.
                            If InStr(text_line, "No. Local Policies ") > 0 Then Exit Do
                            If text_line = "" Or InStr(text_line, "More or (q)") > 0 Or InStr(text_line, "--More-- or (q)") > 0 Then
                                Readline()
                            Else
                                iPosition = InStr(text_line, ".. ")
                                If iPosition = 0 Then
                                    ' Lines without a dotted label are taken as bare IDs; Val
                                    ' gives 0 for non-numeric text, so such lines are dropped.
                                    If Val(text_line) <> 0 Then
                                        xProfile.WLANsID.Add(Val(text_line))
                                    End If
                                Else
                                    xProfile.WLANsID.Add(Mid(text_line, iPosition + 3))
                                End If
                                Readline()
                                k += 1
                            End If
                        Loop
                        ' The WLAN ID list is the last field taken for a profile, so the profile
                        ' is stored here.
                        MDIMain.CurrentConfigSet.controllers(iCount).mDNSProfiles.Add(xProfile)
                        xProfile = New mDNSProfile
                    Case "mDNS service-group Sum", "mDNS  profile detailed", "mDNS Service-group Sum"
                        iSVC = 0
                    ' The certificate summary begins the next section; its line is kept in
                    ' CurrentSection for the caller.
                    Case " Certificate Summary."
                        CurrentSection = text_line
                        Return 0
                    Case Else
                        ' read only names until end of service section or end of file
                        If iSVC = 1 Then
                            If text_line <> "" And InStr(text_line, "* ->") = 0 And InStr(text_line, "----") = 0 And InStr(text_line, "Press Enter") = 0 Then
                                ' looks like a configuration , try to find Service attributes
                                Dim a() As String
                                Dim strprev As String

                                ' Rows need more than four tokens: the last four are fixed columns
                                ' and all earlier tokens form the name. For tokens "Name A B yes
                                ' cfg 2 svc", LSS is "yes", Origin "cfg", nSP 2, ServiceString
                                ' "svc" and ServiceName "Name A B".
                                a = text_line.Split(separators, StringSplitOptions.RemoveEmptyEntries)
                                ' Check length of the entry
                                If a.Length > 4 Then

                                    xService.LSS = a(a.Length - 4)
                                    xService.Origin = a(a.Length - 3)
                                    xService.nSP = Val(a(a.Length - 2))
                                    xService.ServiceString = a(a.Length - 1)
                                    xService.ServiceName = a(0)
                                    For j As Integer = 1 To a.Length - 5
                                        xService.ServiceName += " "
                                        xService.ServiceName += a(j)
                                    Next
                                    ' A row whose name holds "rofile, End" takes the one-token
                                    ' line seen just before it as its name.
                                    If InStr(xService.ServiceName, "rofile, End") > 0 Then ' filter profile end service ServiceName
                                        xService.ServiceName = strprev
                                    End If
                                    MDIMain.CurrentConfigSet.controllers(iCount).mDNSServices.Add(xService)
                                    xService = New mDNSService
                                Else
                                    If a.Length = 1 Then    ' maybe this is the start of a multi-line name
                                        strprev = a(0)
                                    End If

                                End If
                            End If
                        End If
                End Select

                ' The inventory heading means the mDNS section ended without its delimiter; the
                ' controller is marked incomplete and a new one is appended for the data that
                ' follows.
                If Left(text_line, 16) = "System Inventory" Then
                    CurrentSection = "System Inventory"
                    MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10001, "Error: Incomplete config or section delimiter not found in mDNS Section"))
                    MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).Incomplete = True
                    MDIMain.CurrentConfigSet.controllers.Add(New controller)
                    Return 0 ' section end found
                End If

                ' This banner belongs to a different kind of dump, so parsing stops with code 2.
                If text_line = "---------------Show Interface ---------------" Then
                    CurrentSection = ""
                    MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10010, "Warning: Sh tech detected in file while parsing sh run-config"))
                    Return 2  ' Wrong file
                End If
                Readline()

            Loop Until EndofFile

            ' End of file was reached inside the section.
            Return (0)

        Catch ex As Exception

            ' If something happens in this module then we throw a warning and continue with the other modules

            Dim FunctionName As String = New StackTrace().GetFrame(0).GetMethod().Name
            ' The failing method's name and the current line are reported, so parsing can go on
            ' with other sections.
            ErrorBox.notify("Parsing Error", "Error on " + FunctionName, "Please send config file to parser-support@mail.example." + vbCrLf + vbCrLf + "Exception message:" + vbCrLf + ex.Message, "Line causing the problem: " + vbCrLf + text_line + vbCrLf + "---" + vbCrLf + ex.ToString)
            ' The message is only attached when a controller exists to hold it.
            If MDIMain.CurrentConfigSet.controllers.Count > 0 Then
                MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10011, "Exception catch parsing file " + FunctionName))
            End If
            Return (-1)
        End Try

    End Function

End Module
