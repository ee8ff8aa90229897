' Reads the interface section of a controller configuration text line by line and later checks the
' interfaces it stored. GetInterfaces starts at the parser's current line and matches the first 24
' characters against dot-leader labels. It collects values from fixed columns and appends a
' finished intf to the controller at position Count in MDIMain.CurrentConfigSet whenever a new
' interface name or a section delimiter appears. An interface named management is also registered
' in mngHashTable. CheckInterfaces only inspects interfaces already stored by parsing, adding
' MessageItem warnings for address, port and virtual gateway problems, while IsChannelBondinginUse
' is an independent string-to-flag helper.
Option Strict Off
Option Explicit On

Imports System
Imports System.Windows
Imports System.Windows.Forms
Imports System.Text.RegularExpressions
Imports System.IO
Imports Microsoft.VisualBasic

Partial Module parsefile


    '************************************************************
    '*                                                          *
    '*  Subroutine CheckInterfaces                              *
    '*  this checks for applicable messages in interfaces sections
    '*  that are time consuming or can not be done on the display
    '*  of the interface section but can done once all data is entered.
    '*                                                          *
    '************************************************************

    Public Sub CheckInterfaces()

        ' Controllers with an empty Name are skipped entirely, so none of their interfaces produce
        ' messages.
        For Each LController As controller In MDIMain.CurrentConfigSet.controllers
            If LController.Name <> "" Then
                '''''' do messages now
                For Each LInterface As intf In LController.interfaces

                    If LInterface.ipaddress = "0.0.0.0" AndAlso (LInterface.name <> "redundancy-port" And LInterface.name <> "redundancy-management" And LInterface.GuestInterface = False) Then
                        LController.messagesEnh.Add(New MessageItem(30005, "General: Interface has 0.0.0.0, incorrect configuration: " & LInterface.name))
                    End If
                    ' If the interface has ap manager as true is should not have a backup port configured. 
                    If LInterface.apmanager = True And LInterface.SecondaryPort <> "Unconfigured" And LInterface.SecondaryPort <> "" Then
                        ' Raised only when the backup port holds a real value, meaning it is
                        ' neither the literal "Unconfigured" nor empty.
                        LController.messagesEnh.Add(New MessageItem(30006, "General: AP manager interface with backup port, incorrect configuration: " & LInterface.name))
                    End If

                    ' The Mid at column 51 with length 12 captures exactly the 12 characters of
                    ' "Unconfigured". An empty primary port does not trigger this message.
                    If LInterface.PrimaryPort = "Unconfigured" Then
                        LController.messagesEnh.Add(New MessageItem(30007,
                                    "General: Interface does not have port assigned, incomplete CLI configuration: " & LInterface.name))
                    End If
                    '' Virtual Gateway IP Address should not be a public address, 198.51.100.0/24  203.0.113.0/24
                    '  devices are only allowed to be bound to unique non-overlapping addresses within the claimed prefixes. It is conventional to numerically allocate addresses sequentially from the beginning or end of the prefix. 
                    If LInterface.name = "virtual" Then
                        If InStr(LInterface.ipaddress, "192.0.2.") = 0 And InStr(LInterface.ipaddress, "203.0.113.") = 0 And InStr(LInterface.ipaddress, "198.51.100.") = 0 Then

                            LController.messagesEnh.Add(New MessageItem(30084,
                                                "General: Virtual Gateway IP is not on 192.0.2.0/24 , 198.51.100.0/24 , 203.0.113.0/24 networks, change to recommended to avoid overlapping with Internet Allocated addresses. RFC5737"))
                        End If

                    End If
                Next LInterface

            End If
        Next LController

    End Sub
#Region "   Shared functions"
    ' Function to detect if the channel bonding is used.
    ' This is a function to identify if channel bonding is
    ' configured.
    Public Function IsChannelBondinginUse(ByVal bonding As String) As Boolean

        ' Matching is exact and case-sensitive, so "20 MHz", "40MHz" or an empty string all return
        ' False.
        Select Case bonding
            Case "40 MHz"
                Return True
            Case "80 MHz"
                Return True
            Case "160 MHz"
                Return True
            Case "BEST"
                Return True
            Case Else
                Return False
        End Select

    End Function
#End Region



    ''' <summary>
    ''' Returns 0 when a section delimiter is found, 2 when "System Inventory" appears first, and -1
    ''' on an exception or end of file.
    ''' </summary>
    Public Function GetInterfaces() As Integer


        'set up array for interfaces
        Dim returncode As Integer
        ' The fields of one interface arrive on separate lines, so they are held here until the
        ' next Interface Name or delimiter line turns them into an intf.
        Dim temporary_interface_name, temporary_mac_address, temporary_vlan_number, _
            temporary_mask, temporary_physical_port_primary, temporary_gateway, temporary_ip_address, temporary_physical_port_secondary, _
            temporaryPrimaryDhcpServer, temporarySecondaryDhcpServer, temporarydhcpproxymode As String
        Dim apmanager As Boolean = False
        Dim dhcpsearch As Integer, CurrentChar As String = ""
        Dim IsGuestInterface As Boolean = False
        Dim newmanagementinfo As ManagementInfo
        Dim newintf As intf
        '' INTERFACES SECTION ' Interfaces Section
        ' Read first line of interface info
        temporary_interface_name = ""
        temporary_mac_address = ""
        temporary_vlan_number = ""
        temporary_mask = ""
        temporary_physical_port_primary = ""
        temporary_gateway = ""
        temporary_ip_address = ""
        temporary_physical_port_secondary = ""
        temporaryPrimaryDhcpServer = ""
        temporarySecondaryDhcpServer = ""
        temporarydhcpproxymode = ""


        '''' remove messages on dynamic interfaces configurations as default have them
        Try
            ' Do ... Loop While tests the condition only after the body, so the line already in
            ' parser.text_line is processed before any read. The caller must therefore leave the
            ' section's first line there.
            Do
                ' Each field label, including its dot leader, is 24 characters wide. A shorter
                ' line such as "WLAN Configuration" yields the whole line and so matches only if
                ' nothing follows it.
                CurrentChar = Left(parser.text_line, 24)
                ' Any line beginning with these 18 characters is collapsed to one key, so the
                ' delimiter case matches whatever text follows.
                If Left(CurrentChar, 18) = "Advanced Configura" Then CurrentChar = "Advanced Configura"
                Select Case CurrentChar

                    Case "Interface Name.........."
                        ' A non-empty pending name means the previous interface is complete, so it
                        ' is stored before the new name overwrites the buffers.
                        If temporary_interface_name <> "" Then ''lets do this at once so the array is only populated with one controller

                            newintf = New intf
                            newintf.ipaddress = temporary_ip_address
                            newintf.apmanager = apmanager
                            newintf.SecondaryPort = temporary_physical_port_secondary
                            newintf.PrimaryDhcp = temporaryPrimaryDhcpServer
                            newintf.SecondaryDhcp = temporarySecondaryDhcpServer
                            newintf.name = temporary_interface_name
                            newintf.mask = temporary_mask
                            newintf.PrimaryPort = temporary_physical_port_primary
                            newintf.vlan = temporary_vlan_number
                            newintf.gateway = temporary_gateway
                            newintf.macaddress = temporary_mac_address
                            newintf.GuestInterface = IsGuestInterface
                            newintf.dhcpproxymode = temporarydhcpproxymode

                            ' Built for every flushed interface but used only when the name is
                            ' management.
                            newmanagementinfo = New ManagementInfo(temporary_ip_address, MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).Name)

                            MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).interfaces.Add(newintf)
                            If newintf.name = "management" Then
                                ' Records the 1-based position of the interface just appended,
                                ' because Count equals the new item's index at this point.
                                MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).ManagementInterfaceIndex = MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).interfaces.Count
                                Try
                                    ' Any exception from the add is caught locally, so a failed
                                    ' registration records message 10022 and parsing continues.
                                    MDIMain.CurrentConfigSet.mngHashTable.Add(MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).Name, newmanagementinfo)

                                Catch ex As Exception
                                    MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10022, 10022))
                                End Try

                            End If
                            temporary_interface_name = ""
                            temporary_mac_address = ""
                            temporary_vlan_number = ""
                            temporary_mask = ""
                            temporary_physical_port_primary = ""
                            temporary_gateway = ""
                            temporary_ip_address = ""
                            temporary_physical_port_secondary = ""
                            temporaryPrimaryDhcpServer = ""
                            temporarySecondaryDhcpServer = ""
                            ' The Boolean flags must be reset as well, or a Y from one interface
                            ' would carry over to the next interface that lacks the line.
                            apmanager = False
                            IsGuestInterface = False
                            temporarydhcpproxymode = ""
                        End If
                        ' Only the name is trimmed. The other values are kept as raw fixed-width
                        ' slices.
                        temporary_interface_name = string_lib.TrimComplete(Mid(parser.text_line, 51, 30)) ' interface name begins on Mid 51
                    Case "IP Address.............."
                        temporary_ip_address = Mid(parser.text_line, 51, 15) ' IP Address begins on Mid 51, there is no Mid 66 for ip address
                    Case "IP Netmask.............."
                        temporary_mask = Mid(parser.text_line, 51, 15) ' IP Address mask begins on Mid 51
                    Case "IP Gateway.............."
                        temporary_gateway = Mid(parser.text_line, 51, 15) ' ip address begins on mid 51
                    Case "Backup Physical Port...."
                        temporary_physical_port_secondary = Mid(parser.text_line, 51, 12) ' port begins on mid 51
                    Case "Active Physical Port...."
                        temporary_physical_port_primary = Mid(parser.text_line, 51, 12) ' port begins on mid 51
                    Case "VLAN...................."
                        temporary_vlan_number = Mid(parser.text_line, 51, 10) ' vlan begins on mid 51
                    Case "Primary DHCP Server....."
                        temporaryPrimaryDhcpServer = Mid(parser.text_line, 51, 15) ' ip address begins on mid 51
                    Case "Secondary DHCP Server..."
                        temporarySecondaryDhcpServer = Mid(parser.text_line, 51, 15) ' ip address begins on mid 51

                    Case "MAC Address............."
                        ' 17 characters cover a colon-separated MAC such as aa:bb:cc:dd:ee:ff.
                        temporary_mac_address = Mid(parser.text_line, 51, 17) ' mac address begins on mid 51
                    Case "AP Manager.............."
                        ' Only the single character at column 51 is checked, so "Yes" sets True
                        ' and "No" or a blank sets False.
                        If Mid(parser.text_line, 51, 1) = "Y" Then
                            apmanager = True
                        Else
                            apmanager = False
                        End If
                    Case "Guest Interface........."
                        If Mid(parser.text_line, 51, 1) = "Y" Then
                            IsGuestInterface = True
                        Else
                            IsGuestInterface = False
                        End If
                    Case "DHCP Proxy Mode........."
                        ' The value follows the first ".. ", which marks the end of the dot
                        ' leader. For example, "DHCP Proxy Mode.......... Global" yields "Global".
                        ' If no ".. " is found, the buffer keeps its previous value.
                        dhcpsearch = InStr(parser.text_line, ".. ")
                        If dhcpsearch > 0 Then
                            temporarydhcpproxymode = Trim(Mid(parser.text_line, dhcpsearch + 3))
                        End If

                    ' Reaching any of these delimiters ends the section, so the last pending
                    ' interface is flushed here. This happens even if its name is empty.
                    Case "WLAN Configuration", "Advanced Configura", "Interface Group Configur"


                        ' This flush does not set ManagementInterfaceIndex or add an mngHashTable
                        ' entry, unlike the flush above.
                        newintf = New intf
                        newintf.ipaddress = temporary_ip_address
                        newintf.apmanager = apmanager
                        newintf.SecondaryPort = temporary_physical_port_secondary
                        newintf.PrimaryDhcp = temporaryPrimaryDhcpServer
                        newintf.SecondaryDhcp = temporarySecondaryDhcpServer
                        newintf.name = temporary_interface_name
                        newintf.mask = temporary_mask
                        newintf.PrimaryPort = temporary_physical_port_primary
                        newintf.vlan = temporary_vlan_number
                        newintf.gateway = temporary_gateway
                        newintf.macaddress = temporary_mac_address
                        newintf.GuestInterface = IsGuestInterface
                        newintf.dhcpproxymode = temporarydhcpproxymode

                        MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).interfaces.Add(newintf)

                        ' The delimiter line is returned unconsumed as CurrentSection, because
                        ' parser.Readline is skipped on this path.
                        CurrentSection = parser.text_line
                        Return (0)
                End Select
                ' Checked after the Select, so it applies only to lines that matched no label.
                If Left(parser.text_line, 16) = "System Inventory" Then
                    ' exit interface section as TF monitor begins.
                    CurrentSection = "System Inventory"
                    ' add message and wrap this up as error
                    MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10001, "Error: Incomplete config or section delimiter not found in Interface section"))
                    ' The current controller is marked Incomplete and a fresh controller is
                    ' appended. Later parsing therefore writes to the new entry at position Count.
                    MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).Incomplete = True
                    MDIMain.CurrentConfigSet.controllers.Add(New controller())
                    ' next controller
                    Return (2)
                End If
                ' Reached only for lines that did not end the section.
                parser.Readline() ' read next line

            Loop While Not parser.EndofFile  'get next interface name then leave when done

        Catch ex5 As Exception
            ' Frame 0 of a new StackTrace is the method that created it, so methodName names this
            ' function for the error dialog and message.
            Dim st As New StackTrace()
            Dim sf As StackFrame = st.GetFrame(0)
            Dim methodName As String = sf.GetMethod().Name
            ErrorBox.notify("Parsing Error", "Error on " & methodName, "Please send config file to analyzer-support@example.com." & vbCrLf & vbCrLf & "Exception message:" & vbCrLf & ex5.Message, _
             "Line causing the problem: " & vbCrLf & parser.text_line & vbCrLf & "---" & vbCrLf & ex5.ToString)


            ' Guards the Count-based index, which would not refer to any controller if the
            ' collection is empty.
            If MDIMain.CurrentConfigSet.controllers.Count > 0 Then
                MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10011, "Exception catch parsing file " & methodName))
            End If
            Return (-1)

        End Try
        ' Reached only when the loop stops at end of file without seeing a delimiter or "System
        ' Inventory". Any buffered interface is not stored.
        MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10006, "Error: Section delimiter not found. Reached end of file in Interface Config"))
        Return (-1)
    End Function

End Module
