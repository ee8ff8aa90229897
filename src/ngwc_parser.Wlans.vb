' Parses the WLAN section of a controller configuration dump into ngWlan records and appends each
' one to the WLANs list of the controller chosen by CurrentNWController. Lines come in one at a
' time through Readline and the shared text_line. A two-state machine first waits for a "WLAN
' Profile Name" line followed by a row of equals signs, then matches fixed-width labels to fields
' until the "AVC Visibility" line closes the record. The section ends at a line containing "***
' show " or "------------------ s"; a record still being filled at that point is stored. Bad
' values add message items to the controller's message list and parsing goes on, while an
' exception is reported through ErrorBox and ends the section.
Option Explicit On
Imports System.IO

Partial Module ngwc_parser

    ''' <summary>
    ''' Reads lines until a section delimiter or the end of the file. For each profile it builds one
    ''' ngWlan and adds it to the current controller either when the "AVC Visibility" line is seen
    ''' or when the delimiter arrives while a record is open. The method returns nothing; all
    ''' results go into MDIMain.CurrentConfigSet, and text_line is left holding the last line read,
    ''' which is the delimiter on a normal exit.
    ''' </summary>
    Public Sub GetNGWlans()
        ' This is the record being filled. A new instance is created at each "WLAN Profile Name"
        ' line, so values from one profile do not carry into the next. Fields with no matching
        ' line in the dump keep the values they got from the constructor.
        Dim NGwc_wlan As ngwc_mem_struct.ngWlan
        Dim textline As String
        Dim pos As Integer
        ' Decides where TKIP and AES cipher lines are stored. Enabling WPA (SSN IE) sets it to
        ' True and enabling WPA2 (RSN IE) sets it to False, so each cipher line is credited to
        ' whichever of the two was most recently turned on.
        Dim WPA As Boolean
        WPA = False
        ' Tells which QoS block the indented "Policy Name" and "Policy State" lines belong to: 0
        ' means no block header has been seen yet, 1 means the input block and 2 means the output
        ' block.
        Dim pqs As Integer  'puntero de QoS service-policy
        pqs = 0
        ' Parser state. 0 means looking for a profile name and the separator row under it. 1 means
        ' reading the labelled fields of the open record. Only the separator row moves it to 1,
        ' and only the "AVC Visibility" line moves it back to 0.
        Dim flowchart As Integer  'paso del flowchart 
        flowchart = 0
        ' Any exception inside the loop, including a failed implicit conversion when a text value
        ' is assigned to a field, jumps to the Catch block. This ends the section without adding
        ' the open record.
        Try
            Do
                ' Each pass starts by calling Readline, and every check below reads text_line as
                ' it stands after that call.
                Readline()

                '---------------end check-------------
                If InStr(text_line, "*** show ") > 0 Or InStr(text_line, "------------------ s") > 0 Then
                    ' Delimiter lines are tested before the state dispatch, so they are never read
                    ' as field labels. When the state is 1, a record has been started and not yet
                    ' stored, because reaching "AVC Visibility" would have stored it and reset the
                    ' state. Adding it here keeps a profile whose dump stops early. When the state
                    ' is 0, the last record has already been added, or no record was started.
                    If flowchart > 0 Then
                        MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).WLANs.Add(NGwc_wlan)
                    End If
                    ' Leaves the method with the delimiter still in text_line. The end-of-file
                    ' message below is written only when the loop runs out without meeting a
                    ' delimiter.
                    Exit Sub
                End If
                ' The state decides which label table applies. In state 0 only the profile header
                ' and the separator row matter, and every other line is ignored.
                Select Case flowchart
                    Case 0
                        ' The first 17 characters are exactly the length of "WLAN Profile Name"
                        ' and of the 17 equals signs in the separator, so both can be matched
                        ' after Trim. Trim also lets a line shorter than 17 characters match when
                        ' it carries trailing spaces.
                        textline = Trim(Left(text_line, 17))
                        Select Case textline
                            ' Starts a new profile. A profile header on its own does not add
                            ' anything. The record reaches the list only after the separator row
                            ' has moved the state to 1 and then "AVC Visibility" or a section
                            ' delimiter follows.
                            Case "WLAN Profile Name"
                                If flowchart > 0 Then MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).WLANs.Add(NGwc_wlan)
                                ' A fresh record for every profile, so a value that is missing
                                ' from this profile cannot be inherited from the previous one.
                                NGwc_wlan = New ngwc_mem_struct.ngWlan
                                ' The WPA routing flag and the QoS block pointer are per-profile
                                ' state, so they are cleared together with the record.
                                WPA = False
                                pqs = 0
                                ' InStr is 1-based and returns 0 when there is no colon, which is
                                ' the condition checked below.
                                pos = InStr(text_line, ":")
                                If pos > 0 Then
                                    ' The value starts two characters after the colon, which skips
                                    ' the colon and the single space after it, and Trim removes
                                    ' any further padding. For "WLAN Profile Name  : guest", the
                                    ' colon is at position 20, so Mid starts at 22 and returns
                                    ' "guest". A line that ends with the colon gives an empty
                                    ' value, because Mid returns an empty string when the start is
                                    ' past the end.
                                    NGwc_wlan.profile = Trim(Mid(text_line, pos + 2))
                                Else
                                    ' Code 10013 is the per-line parse message used throughout
                                    ' this method. It records the whole offending line and lets
                                    ' parsing go on with the next line.
                                    MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).messagesenh.Add(New MessageItem(10013, "Line parsing error,  value not found (check config file). Text causing the problem: " & text_line))
                                End If
                            ' A row of at least 17 equals signs under the profile header switches
                            ' to field parsing. It only matters after a profile header has created
                            ' the record that the field lines will fill.
                            Case "================="
                                flowchart = 1
                        End Select
                    Case 1
                        ' In state 1, labels are matched on exactly 35 characters without
                        ' trimming, so the leading indentation and the trailing padding are part
                        ' of each key. For example, "Identifier" is 10 characters followed by 25
                        ' spaces. Longer labels appear in the cases cut to their first 35
                        ' characters, and a line shorter than 35 characters is compared in full.
                        textline = Left(text_line, 35)

                        ' Only the first colon splits label from value, so a value that itself
                        ' contains colons, such as a time or an IPv6 address, is kept whole after
                        ' the split point.
                        pos = InStr(text_line, ":")

                        Select Case textline
                            ' Worked case: for "Identifier                         : 3", the first
                            ' 35 characters equal this key, the colon is at position 36, and Mid
                            ' from 38 gives "3".
                            Case "Identifier                         "
                                If pos > 0 Then
                                    NGwc_wlan.id = Trim(Mid(text_line, pos + 2))
                                Else
                                    MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).messagesenh.Add(New MessageItem(10013, "Line parsing error,  value not found (check config file). Text causing the problem: " & text_line))
                                End If
                            ' The SSID is stored as text after trimming. Spaces at the start or
                            ' end of the SSID itself are therefore lost, while spaces inside it
                            ' are kept.
                            Case "Network Name (SSID)                "
                                If pos > 0 Then
                                    NGwc_wlan.ssid = Trim(Mid(text_line, pos + 2))
                                Else
                                    MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).messagesenh.Add(New MessageItem(10013, "Line parsing error,  value not found (check config file). Text causing the problem: " & text_line))
                                End If
                            ' Pattern for on/off settings: after the colon, exactly "Disabled"
                            ' gives False and exactly "Enabled" gives True. Any other value logs
                            ' 10013 and leaves the field unchanged. A line with no colon also logs
                            ' 10013.
                            Case "Status                             "
                                If pos > 0 Then
                                    ' textline is reused here to hold the trimmed value. This is
                                    ' safe because the outer Select Case has already evaluated the
                                    ' label.
                                    textline = Trim(Mid(text_line, pos + 2))
                                    Select Case textline
                                        Case "Disabled"
                                            NGwc_wlan.status = False
                                        Case "Enabled"
                                            NGwc_wlan.status = True
                                        Case Else
                                            MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).messagesenh.Add(New MessageItem(10013, "Line parsing error,  value not found (check config file). Text causing the problem: " & text_line))
                                    End Select
                                Else
                                    MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).messagesenh.Add(New MessageItem(10013, "Line parsing error,  value not found (check config file). Text causing the problem: " & text_line))
                                End If

                            ' Same on/off pattern, stored in Beacon.
                            Case "Broadcast SSID                     "
                                If pos > 0 Then
                                    textline = Trim(Mid(text_line, pos + 2))
                                    Select Case textline
                                        Case "Disabled"
                                            NGwc_wlan.Beacon = False
                                        Case "Enabled"
                                            NGwc_wlan.Beacon = True
                                        Case Else
                                            MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).messagesenh.Add(New MessageItem(10013, "Line parsing error,  value not found (check config file). Text causing the problem: " & text_line))
                                    End Select
                                Else
                                    MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).messagesenh.Add(New MessageItem(10013, "Line parsing error,  value not found (check config file). Text causing the problem: " & text_line))
                                End If

                            ' The count is assigned as trimmed text. If the field is numeric, the
                            ' conversion happens on assignment, and a value that does not convert
                            ' raises an exception that ends the section through the Catch block.
                            Case "Max Associated Clients per WLAN    "
                                If pos > 0 Then
                                    NGwc_wlan.MaxClientsWlan = Trim(Mid(text_line, pos + 2))
                                Else
                                    MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).messagesenh.Add(New MessageItem(10013, "Line parsing error,  value not found (check config file). Text causing the problem: " & text_line))
                                End If
                            ' This key is the 35-character prefix of the longer per-AP-per-WLAN
                            ' label; the rest of the label and its colon lie beyond the compared
                            ' width. It differs from the next case only in its last characters
                            ' ("per W" against "Radio").
                            Case "Max Associated Clients per AP per W"
                                If pos > 0 Then
                                    NGwc_wlan.MaxClientsAP = Trim(Mid(text_line, pos + 2))
                                Else
                                    MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).messagesenh.Add(New MessageItem(10013, "Line parsing error,  value not found (check config file). Text causing the problem: " & text_line))
                                End If
                            ' Also a 35-character prefix. "Max Associated Clients per AP Radio"
                            ' happens to fill the full width exactly.
                            Case "Max Associated Clients per AP Radio"
                                If pos > 0 Then
                                    NGwc_wlan.MaxClientsAPRadio = Trim(Mid(text_line, pos + 2))
                                Else
                                    MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).messagesenh.Add(New MessageItem(10013, "Line parsing error,  value not found (check config file). Text causing the problem: " & text_line))
                                End If
                            ' On/off pattern for AAA override.
                            Case "AAA Policy Override                "
                                If pos > 0 Then
                                    textline = Trim(Mid(text_line, pos + 2))
                                    Select Case textline
                                        Case "Disabled"
                                            NGwc_wlan.AAAOverride = False
                                        Case "Enabled"
                                            NGwc_wlan.AAAOverride = True
                                        Case Else
                                            MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).messagesenh.Add(New MessageItem(10013, "Line parsing error,  value not found (check config file). Text causing the problem: " & text_line))
                                    End Select
                                Else
                                    MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).messagesenh.Add(New MessageItem(10013, "Line parsing error,  value not found (check config file). Text causing the problem: " & text_line))
                                End If

                            ' The two leading spaces are part of the key, so only the indented
                            ' NAC-State line under its parent setting matches. A NAC-State line at
                            ' another indentation falls through with no effect.
                            Case "  NAC-State                        "
                                If pos > 0 Then
                                    textline = Trim(Mid(text_line, pos + 2))
                                    Select Case textline
                                        Case "Disabled"
                                            NGwc_wlan.radiusNAC = False
                                        Case "Enabled"
                                            NGwc_wlan.radiusNAC = True
                                        Case Else
                                            MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).messagesenh.Add(New MessageItem(10013, "Line parsing error,  value not found (check config file). Text causing the problem: " & text_line))
                                    End Select
                                Else
                                    MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).messagesenh.Add(New MessageItem(10013, "Line parsing error,  value not found (check config file). Text causing the problem: " & text_line))
                                End If

                            ' The active client count is copied from the dump as it stands. It is
                            ' a reading taken when the dump was made, not a configured limit.
                            Case "Number of Active Clients           "
                                If pos > 0 Then
                                    NGwc_wlan.ActiveClients = Trim(Mid(text_line, pos + 2))
                                Else
                                    MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).messagesenh.Add(New MessageItem(10013, "Line parsing error,  value not found (check config file). Text causing the problem: " & text_line))
                                End If

                            ' The exclusion timeout and the session timeout below are copied as
                            ' trimmed text, including any units the dump prints after the number.
                            Case "Exclusionlist Timeout              "
                                If pos > 0 Then
                                    NGwc_wlan.ExclusionTimer = Trim(Mid(text_line, pos + 2))
                                Else
                                    MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).messagesenh.Add(New MessageItem(10013, "Line parsing error,  value not found (check config file). Text causing the problem: " & text_line))
                                End If

                            Case "Session Timeout                    "
                                If pos > 0 Then
                                    NGwc_wlan.SessionTimeout = Trim(Mid(text_line, pos + 2))
                                Else
                                    MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).messagesenh.Add(New MessageItem(10013, "Line parsing error,  value not found (check config file). Text causing the problem: " & text_line))
                                End If

                            ' On/off pattern, except that a line with no colon adds no message
                            ' here and the field keeps its previous value. The same holds for
                            ' several other cases below that have no Else branch.
                            Case "CHD per WLAN                       "
                                If pos > 0 Then
                                    textline = Trim(Mid(text_line, pos + 2))
                                    Select Case textline
                                        Case "Disabled"
                                            NGwc_wlan.CHD = False
                                        Case "Enabled"
                                            NGwc_wlan.CHD = True
                                        Case Else
                                            MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).messagesenh.Add(New MessageItem(10013, "Line parsing error,  value not found (check config file). Text causing the problem: " & text_line))
                                    End Select
                                End If

                            ' On/off pattern for the webauth DHCP exclusion flag; a missing colon
                            ' passes silently, as in the case above.
                            Case "Webauth DHCP exclusion             "
                                If pos > 0 Then
                                    textline = Trim(Mid(text_line, pos + 2))
                                    Select Case textline
                                        Case "Disabled"
                                            NGwc_wlan.WebauthDHCPExclusion = False
                                        Case "Enabled"
                                            NGwc_wlan.WebauthDHCPExclusion = True
                                        Case Else
                                            MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).messagesenh.Add(New MessageItem(10013, "Line parsing error,  value not found (check config file). Text causing the problem: " & text_line))
                                    End Select
                                End If

                            ' The padding to 35 characters is what separates this key from
                            ' "Interface Status", because that line's first 35 characters contain
                            ' "Status" where this key has spaces.
                            Case "Interface                          "
                                If pos > 0 Then
                                    NGwc_wlan.InterfaceName = Trim(Mid(text_line, pos + 2))
                                Else
                                    MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).messagesenh.Add(New MessageItem(10013, "Line parsing error,  value not found (check config file). Text causing the problem: " & text_line))
                                End If

                            ' The interface status is stored as text, not converted to a Boolean.
                            Case "Interface Status                   "
                                If pos > 0 Then
                                    NGwc_wlan.InterfaceStatus = Trim(Mid(text_line, pos + 2))
                                Else
                                    MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).messagesenh.Add(New MessageItem(10013, "Line parsing error,  value not found (check config file). Text causing the problem: " & text_line))
                                End If

                            ' The multicast interface name is stored as trimmed text.
                            Case "Multicast Interface                "
                                If pos > 0 Then
                                    NGwc_wlan.MulticastInterface = Trim(Mid(text_line, pos + 2))
                                Else
                                    MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).messagesenh.Add(New MessageItem(10013, "Line parsing error,  value not found (check config file). Text causing the problem: " & text_line))
                                End If

                            ' The IPv4 and IPv6 ACL names are stored as plain text. An empty value
                            ' after the colon stores an empty string and adds no message.
                            Case "WLAN IPv4 ACL                      "
                                If pos > 0 Then
                                    NGwc_wlan.ACLIPv4 = Trim(Mid(text_line, pos + 2))
                                Else
                                    MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).messagesenh.Add(New MessageItem(10013, "Line parsing error,  value not found (check config file). Text causing the problem: " & text_line))
                                End If

                            Case "WLAN IPv6 ACL                      "
                                If pos > 0 Then
                                    NGwc_wlan.ACLIPv6 = Trim(Mid(text_line, pos + 2))
                                Else
                                    MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).messagesenh.Add(New MessageItem(10013, "Line parsing error,  value not found (check config file). Text causing the problem: " & text_line))
                                End If
                            ' The DHCP server value is stored as printed, with no address
                            ' validation.
                            Case "DHCP Server                        "
                                If pos > 0 Then
                                    NGwc_wlan.DHCPServer = Trim(Mid(text_line, pos + 2))
                                Else
                                    MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).messagesenh.Add(New MessageItem(10013, "Line parsing error,  value not found (check config file). Text causing the problem: " & text_line))
                                End If

                            ' On/off pattern, and a line with no colon is passed over without a
                            ' message.
                            Case "DHCP Address Assignment Required   "
                                If pos > 0 Then
                                    textline = Trim(Mid(text_line, pos + 2))
                                    Select Case textline
                                        Case "Disabled"
                                            NGwc_wlan.DHCPReq = False
                                        Case "Enabled"
                                            NGwc_wlan.DHCPReq = True

                                        Case Else
                                            MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).messagesenh.Add(New MessageItem(10013, "Line parsing error,  value not found (check config file). Text causing the problem: " & text_line))

                                    End Select
                                End If

                            ' The DHCP Option 82 keys differ only after column 14, and each is
                            ' padded to 35 characters, so "DHCP Option 82" alone never matches the
                            ' Format, Ascii or Rid lines.
                            Case "DHCP Option 82                     "
                                If pos > 0 Then
                                    textline = Trim(Mid(text_line, pos + 2))
                                    Select Case textline
                                        Case "Disabled"
                                            NGwc_wlan.DHCPOption82 = False
                                        Case "Enabled"
                                            NGwc_wlan.DHCPOption82 = True

                                        Case Else
                                            MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).messagesenh.Add(New MessageItem(10013, "Line parsing error,  value not found (check config file). Text causing the problem: " & text_line))

                                    End Select
                                End If

                            ' The Format value is free text, while the Ascii and Rid modes below
                            ' follow the on/off pattern.
                            Case "DHCP Option 82 Format              "
                                If pos > 0 Then
                                    NGwc_wlan.DHCPOption82Format = Trim(Mid(text_line, pos + 2))
                                Else
                                    MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).messagesenh.Add(New MessageItem(10013, "Line parsing error,  value not found (check config file). Text causing the problem: " & text_line))
                                End If
                            Case "DHCP Option 82 Ascii Mode          "
                                If pos > 0 Then
                                    textline = Trim(Mid(text_line, pos + 2))
                                    Select Case textline
                                        Case "Disabled"
                                            NGwc_wlan.DHCPOption82Ascii = False
                                        Case "Enabled"
                                            NGwc_wlan.DHCPOption82Ascii = True

                                        Case Else
                                            MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).messagesenh.Add(New MessageItem(10013, "Line parsing error,  value not found (check config file). Text causing the problem: " & text_line))

                                    End Select
                                End If

                            Case "DHCP Option 82 Rid Mode            "
                                If pos > 0 Then
                                    textline = Trim(Mid(text_line, pos + 2))
                                    Select Case textline
                                        Case "Disabled"
                                            NGwc_wlan.DHCPOption82Rid = False
                                        Case "Enabled"
                                            NGwc_wlan.DHCPOption82Rid = True

                                        Case Else
                                            MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).messagesenh.Add(New MessageItem(10013, "Line parsing error,  value not found (check config file). Text causing the problem: " & text_line))

                                    End Select
                                End If

                            ' This key is shorter than 35 characters, so it matches only a line
                            ' whose full text is exactly this header, because Left returns the
                            ' whole line when it is shorter than 35. It sets the pointer that
                            ' sends the following Policy Name and Policy State lines into the
                            ' input fields.
                            Case "QoS Service Policy - Input"
                                pqs = 1
                            ' Sends the following Policy Name and Policy State lines into the
                            ' output fields. The pointer stays at 2 until the next profile header
                            ' resets it.
                            Case "QoS Service Policy - Output"
                                pqs = 2
                            ' The same indented label appears under both QoS headers, so the value
                            ' is routed by pqs. For example, after the output header, "  Policy
                            ' Name : p1" stores "p1" in QoSServiceOutputName.
                            Case "  Policy Name                      "
                                If pos = 0 Then
                                    MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).messagesenh.Add(New MessageItem(10013, "Line parsing error,  value not found (check config file). Text causing the problem: " & text_line))
                                Else
                                    ' When pqs is still 0, no QoS header has been seen in this
                                    ' profile, so there is no field to hold the value and it is
                                    ' reported instead.
                                    Select Case pqs
                                        Case 0
                                            MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).messagesenh.Add(New MessageItem(10013, "Line parsing error,  value not found (check config file). Text causing the problem: " & text_line))
                                        Case 1
                                            NGwc_wlan.QoSServiceInputName = Trim(Mid(text_line, pos + 2))
                                        Case 2
                                            NGwc_wlan.QoSServiceOutputName = Trim(Mid(text_line, pos + 2))
                                    End Select
                                End If
                            ' Routed by pqs in the same way as Policy Name, into the input or
                            ' output state field.
                            Case "  Policy State                     "
                                If pos = 0 Then
                                    MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).messagesenh.Add(New MessageItem(10013, "Line parsing error,  value not found (check config file). Text causing the problem: " & text_line))
                                Else
                                    Select Case pqs
                                        Case 0
                                            MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).messagesenh.Add(New MessageItem(10013, "Line parsing error,  value not found (check config file). Text causing the problem: " & text_line))
                                        Case 1
                                            NGwc_wlan.QoSServiceInputState = Trim(Mid(text_line, pos + 2))
                                        Case 2
                                            NGwc_wlan.QoSServiceOutputState = Trim(Mid(text_line, pos + 2))
                                    End Select
                                End If
                            ' The client-level input and output policy names have their own labels
                            ' and do not depend on pqs. The field name QoSServiceClientIputName is
                            ' used as it is declared.
                            Case "  Input  Policy Name               "
                                If pos > 0 Then
                                    NGwc_wlan.QoSServiceClientIputName = Trim(Mid(text_line, pos + 2))
                                Else
                                    MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).messagesenh.Add(New MessageItem(10013, "Line parsing error,  value not found (check config file). Text causing the problem: " & text_line))
                                End If

                            Case "  Output Policy Name               "
                                If pos > 0 Then
                                    NGwc_wlan.QoSServiceClientOutputName = Trim(Mid(text_line, pos + 2))
                                Else
                                    MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).messagesenh.Add(New MessageItem(10013, "Line parsing error,  value not found (check config file). Text causing the problem: " & text_line))
                                End If

                            ' WMM is stored as its text value, not through the on/off pattern, so
                            ' values other than Enabled or Disabled are kept as they are.
                            Case "WMM                                "
                                If pos > 0 Then
                                    NGwc_wlan.WMM = Trim(Mid(text_line, pos + 2))
                                Else
                                    MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).messagesenh.Add(New MessageItem(10013, "Line parsing error,  value not found (check config file). Text causing the problem: " & text_line))
                                End If
                            ' On/off pattern for WifiDirect; a line with no colon passes silently.
                            Case "WifiDirect                         "
                                If pos > 0 Then
                                    textline = Trim(Mid(text_line, pos + 2))
                                    Select Case textline
                                        Case "Disabled"
                                            NGwc_wlan.WiFiDirect = False
                                        Case "Enabled"
                                            NGwc_wlan.WiFiDirect = True

                                        Case Else
                                            MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).messagesenh.Add(New MessageItem(10013, "Line parsing error,  value not found (check config file). Text causing the problem: " & text_line))
                                    End Select
                                End If
                            ' Several priority lines can appear in one profile, and they are
                            ' joined into one comma-separated string. Worked case: values "4" then
                            ' "5" give "4" after the first line and "4,5" after the second. The
                            ' list restarts only because each profile gets a new record.
                            Case "  Priority (default)               "
                                If pos > 0 Then
                                    If NGwc_wlan.scandefer = "" Then
                                        NGwc_wlan.scandefer = Trim(Mid(text_line, pos + 2))
                                    Else
                                        NGwc_wlan.scandefer = NGwc_wlan.scandefer & "," & Trim(Mid(text_line, pos + 2))
                                    End If
                                Else
                                    MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).messagesenh.Add(New MessageItem(10013, "Line parsing error,  value not found (check config file). Text causing the problem: " & text_line))
                                End If
                            ' The defer time is stored as printed, in the milliseconds stated by
                            ' the label.
                            Case "Scan Defer Time (msecs)            "
                                If pos > 0 Then
                                    NGwc_wlan.scandefertime = Trim(Mid(text_line, pos + 2))
                                Else
                                    MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).messagesenh.Add(New MessageItem(10013, "Line parsing error,  value not found (check config file). Text causing the problem: " & text_line))
                                End If
                            ' On/off pattern for multicast-direct streaming.
                            Case "Media Stream Multicast-direct      "
                                If pos > 0 Then
                                    textline = Trim(Mid(text_line, pos + 2))
                                    Select Case textline
                                        Case "Disabled"
                                            NGwc_wlan.MulticastStream = False
                                        Case "Enabled"
                                            NGwc_wlan.MulticastStream = True

                                        Case Else
                                            MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).messagesenh.Add(New MessageItem(10013, "Line parsing error,  value not found (check config file). Text causing the problem: " & text_line))

                                    End Select
                                End If
                            ' On/off pattern, stored in AironetExtensions.
                            Case "CCX - AironetIe Support            "
                                If pos > 0 Then
                                    textline = Trim(Mid(text_line, pos + 2))
                                    Select Case textline
                                        Case "Disabled"
                                            NGwc_wlan.AironetExtensions = False
                                        Case "Enabled"
                                            NGwc_wlan.AironetExtensions = True

                                        Case Else
                                            MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).messagesenh.Add(New MessageItem(10013, "Line parsing error,  value not found (check config file). Text causing the problem: " & text_line))

                                    End Select
                                End If
                            ' The phone mode is kept as free text.
                            Case "Dot11-Phone Mode (7920)            "
                                If pos > 0 Then
                                    NGwc_wlan.Mode7920 = Trim(Mid(text_line, pos + 2))
                                Else
                                    MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).messagesenh.Add(New MessageItem(10013, "Line parsing error,  value not found (check config file). Text causing the problem: " & text_line))
                                End If
                            ' The wired protocol is stored as free text.
                            Case "Wired Protocol                     "
                                If pos > 0 Then
                                    NGwc_wlan.WiredProtocol = Trim(Mid(text_line, pos + 2))
                                Else
                                    MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).messagesenh.Add(New MessageItem(10013, "Line parsing error,  value not found (check config file). Text causing the problem: " & text_line))
                                End If
                            ' A line with no colon leaves Peer2PeerBlock unchanged and adds no
                            ' message.
                            Case "Peer-to-Peer Blocking Action       "
                                If pos > 0 Then
                                    NGwc_wlan.Peer2PeerBlock = Trim(Mid(text_line, pos + 2))
                                End If
                            ' The radio policy is stored as free text.
                            Case "Radio Policy                       "
                                If pos > 0 Then
                                    NGwc_wlan.RadioPolicy = Trim(Mid(text_line, pos + 2))
                                Else
                                    MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).messagesenh.Add(New MessageItem(10013, "Line parsing error,  value not found (check config file). Text causing the problem: " & text_line))
                                End If
                            ' The DTIM periods for the two radio bands use separate keys that
                            ' differ only in the band letter, and each is stored as printed.
                            Case "DTIM period for 802.11a radio      "
                                If pos > 0 Then
                                    NGwc_wlan.DTIM80211a = Trim(Mid(text_line, pos + 2))
                                Else
                                    MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).messagesenh.Add(New MessageItem(10013, "Line parsing error,  value not found (check config file). Text causing the problem: " & text_line))
                                End If
                            Case "DTIM period for 802.11b radio      "
                                If pos > 0 Then
                                    NGwc_wlan.DTIM80211b = Trim(Mid(text_line, pos + 2))
                                Else
                                    MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).messagesenh.Add(New MessageItem(10013, "Line parsing error,  value not found (check config file). Text causing the problem: " & text_line))
                                End If
                            ' The local EAP value, and the list names below, are copied as text. A
                            ' profile that does not print one of these lines keeps the field's
                            ' constructor value.
                            Case "Local EAP Authentication           "
                                If pos > 0 Then
                                    NGwc_wlan.LocalEAP = Trim(Mid(text_line, pos + 2))
                                Else
                                    MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).messagesenh.Add(New MessageItem(10013, "Line parsing error,  value not found (check config file). Text causing the problem: " & text_line))
                                End If
                            ' This key uses all 35 characters, so its trailing single space is
                            ' significant.
                            Case "Mac Filter Authorization list name "
                                If pos > 0 Then
                                    NGwc_wlan.MACFilter = Trim(Mid(text_line, pos + 2))
                                Else
                                    MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).messagesenh.Add(New MessageItem(10013, "Line parsing error,  value not found (check config file). Text causing the problem: " & text_line))
                                End If
                            Case "Accounting list name               "
                                If pos > 0 Then
                                    NGwc_wlan.AccountingList = Trim(Mid(text_line, pos + 2))
                                Else
                                    MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).messagesenh.Add(New MessageItem(10013, "Line parsing error,  value not found (check config file). Text causing the problem: " & text_line))
                                End If
                            ' The 802.1x authentication list name is stored as free text.
                            Case "802.1x authentication list name    "
                                If pos > 0 Then
                                    NGwc_wlan.Dot1xList = Trim(Mid(text_line, pos + 2))
                                Else
                                    MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).messagesenh.Add(New MessageItem(10013, "Line parsing error,  value not found (check config file). Text causing the problem: " & text_line))
                                End If
                            ' The four-space indent marks settings nested under the security
                            ' block. Matching depends on that exact indentation.
                            Case "    802.11 Authentication          "
                                If pos > 0 Then
                                    NGwc_wlan.dot11Auth = Trim(Mid(text_line, pos + 2))
                                Else
                                    MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).messagesenh.Add(New MessageItem(10013, "Line parsing error,  value not found (check config file). Text causing the problem: " & text_line))
                                End If
                            ' On/off pattern for static WEP keys.
                            Case "    Static WEP Keys                "
                                If pos > 0 Then
                                    textline = Trim(Mid(text_line, pos + 2))
                                    Select Case textline
                                        Case "Disabled"
                                            NGwc_wlan.StaticWep = False
                                        Case "Enabled"
                                            NGwc_wlan.StaticWep = True

                                        Case Else
                                            MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).messagesenh.Add(New MessageItem(10013, "Line parsing error,  value not found (check config file). Text causing the problem: " & text_line))

                                    End Select
                                End If
                            ' The four-space "802.1X" is stored in DynamicWep. The twelve-space
                            ' "802.1x" further down is a different key that sets WPADot1x, so the
                            ' indentation decides which field a line updates.
                            Case "    802.1X                         "
                                If pos > 0 Then
                                    textline = Trim(Mid(text_line, pos + 2))
                                    Select Case textline
                                        Case "Disabled"
                                            NGwc_wlan.DynamicWep = False
                                        Case "Enabled"
                                            NGwc_wlan.DynamicWep = True

                                        Case Else
                                            MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).messagesenh.Add(New MessageItem(10013, "Line parsing error,  value not found (check config file). Text causing the problem: " & text_line))

                                    End Select
                                End If
                            ' Besides storing the WPA setting, enabling it points the cipher lines
                            ' that follow at the WPA fields.
                            Case "        WPA (SSN IE)               "
                                If pos > 0 Then
                                    textline = Trim(Mid(text_line, pos + 2))
                                    Select Case textline
                                        Case "Disabled"
                                            NGwc_wlan.WPA = False
                                        Case "Enabled"
                                            NGwc_wlan.WPA = True
                                            ' Only the Enabled branch changes the routing flag.
                                            ' "Disabled" leaves it as it was, so cipher lines keep
                                            ' going to whichever version was last enabled.
                                            WPA = True
                                        Case Else
                                            MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).messagesenh.Add(New MessageItem(10013, "Line parsing error,  value not found (check config file). Text causing the problem: " & text_line))

                                    End Select
                                End If
                            ' On/off pattern for WPA2, with a routing side effect.
                            Case "        WPA2 (RSN IE)              "
                                If pos > 0 Then
                                    textline = Trim(Mid(text_line, pos + 2))
                                    Select Case textline
                                        Case "Disabled"
                                            NGwc_wlan.WPA2 = False
                                        Case "Enabled"
                                            NGwc_wlan.WPA2 = True
                                            ' Enabling WPA2 switches routing back to the WPA2
                                            ' cipher fields. For example, "WPA (SSN IE): Enabled"
                                            ' followed by "WPA2 (RSN IE): Enabled" sends the next
                                            ' "AES Cipher: Enabled" to WPA2AES, not to WPAAES.
                                            WPA = False
                                        Case Else
                                            MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).messagesenh.Add(New MessageItem(10013, "Line parsing error,  value not found (check config file). Text causing the problem: " & text_line))

                                    End Select
                                End If
                            ' The cipher line carries no version of its own; the WPA flag chooses
                            ' the target. Worked case: after WPA is enabled, "TKIP Cipher:
                            ' Enabled" sets WPATKIP. If WPA was never enabled in this profile, the
                            ' flag is False and the same line sets WPA2TKIP.
                            Case "            TKIP Cipher            "
                                If pos > 0 Then
                                    textline = Trim(Mid(text_line, pos + 2))
                                    Select Case textline
                                        Case "Disabled"
                                            ' For the Disabled value the flag decides the target
                                            ' field in the same way as for Enabled.
                                            If WPA Then
                                                NGwc_wlan.WPATKIP = False
                                            Else
                                                NGwc_wlan.WPA2TKIP = False
                                            End If
                                        Case "Enabled"
                                            If WPA Then
                                                NGwc_wlan.WPATKIP = True
                                            Else
                                                NGwc_wlan.WPA2TKIP = True
                                            End If
                                        Case Else
                                            MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).messagesenh.Add(New MessageItem(10013, "Line parsing error,  value not found (check config file). Text causing the problem: " & text_line))

                                    End Select
                                End If
                            ' AES lines are routed by the WPA flag in the same way as TKIP lines.
                            Case "            AES Cipher             "
                                If pos > 0 Then
                                    textline = Trim(Mid(text_line, pos + 2))
                                    Select Case textline
                                        Case "Disabled"
                                            If WPA Then
                                                NGwc_wlan.WPAAES = False
                                            Else
                                                NGwc_wlan.WPA2AES = False
                                            End If
                                        Case "Enabled"
                                            If WPA Then
                                                NGwc_wlan.WPAAES = True
                                            Else
                                                NGwc_wlan.WPA2AES = True
                                            End If
                                        Case Else
                                            MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).messagesenh.Add(New MessageItem(10013, "Line parsing error,  value not found (check config file). Text causing the problem: " & text_line))

                                    End Select
                                End If

                            ' Unlike the cipher lines, this twelve-space key is not routed by the
                            ' WPA flag. If it appears under both WPA and WPA2, the later line
                            ' overwrites WPADot1x.
                            Case "            802.1x                 "
                                If pos > 0 Then
                                    textline = Trim(Mid(text_line, pos + 2))
                                    Select Case textline
                                        Case "Disabled"
                                            NGwc_wlan.WPADot1x = False
                                        Case "Enabled"
                                            NGwc_wlan.WPADot1x = True

                                        Case Else
                                            MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).messagesenh.Add(New MessageItem(10013, "Line parsing error,  value not found (check config file). Text causing the problem: " & text_line))

                                    End Select
                                End If
                            ' PSK is a single field for the whole profile; a second PSK line
                            ' overwrites the first.
                            Case "            PSK                    "
                                If pos > 0 Then
                                    textline = Trim(Mid(text_line, pos + 2))
                                    Select Case textline
                                        Case "Disabled"
                                            NGwc_wlan.PSK = False
                                        Case "Enabled"
                                            NGwc_wlan.PSK = True
                                        Case Else
                                            MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).messagesenh.Add(New MessageItem(10013, "Line parsing error,  value not found (check config file). Text causing the problem: " & text_line))

                                    End Select
                                End If
                            ' CCKM is a single field and is not split by WPA version.
                            Case "            CCKM                   "
                                If pos > 0 Then
                                    textline = Trim(Mid(text_line, pos + 2))
                                    Select Case textline
                                        Case "Disabled"
                                            NGwc_wlan.CCKM = False
                                        Case "Enabled"
                                            NGwc_wlan.CCKM = True
                                        Case Else
                                            MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).messagesenh.Add(New MessageItem(10013, "Line parsing error,  value not found (check config file). Text causing the problem: " & text_line))

                                    End Select
                                End If
                            ' Fast transition over 802.1x, a single profile-wide field.
                            Case "            FT dot1x               "
                                If pos > 0 Then
                                    textline = Trim(Mid(text_line, pos + 2))
                                    Select Case textline
                                        Case "Disabled"
                                            NGwc_wlan.FTDot1x = False
                                        Case "Enabled"
                                            NGwc_wlan.FTDot1x = True

                                        Case Else
                                            MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).messagesenh.Add(New MessageItem(10013, "Line parsing error,  value not found (check config file). Text causing the problem: " & text_line))

                                    End Select
                                End If
                            ' Fast transition with PSK follows the same on/off pattern.
                            Case "            FT PSK                 "
                                If pos > 0 Then
                                    textline = Trim(Mid(text_line, pos + 2))
                                    Select Case textline
                                        Case "Disabled"
                                            NGwc_wlan.FTPSK = False
                                        Case "Enabled"
                                            NGwc_wlan.FTPSK = True
                                        Case Else
                                            MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).messagesenh.Add(New MessageItem(10013, "Line parsing error,  value not found (check config file). Text causing the problem: " & text_line))

                                    End Select
                                End If
                            ' The PMF key-management lines, 802.1x here and PSK below, are
                            ' twelve-space keys and are separate from the four-space "PMF Support"
                            ' line.
                            Case "            PMF dot1x              "
                                If pos > 0 Then
                                    textline = Trim(Mid(text_line, pos + 2))
                                    Select Case textline
                                        Case "Disabled"
                                            NGwc_wlan.PMFDot1x = False
                                        Case "Enabled"
                                            NGwc_wlan.PMFDot1x = True
                                        Case Else
                                            MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).messagesenh.Add(New MessageItem(10013, "Line parsing error,  value not found (check config file). Text causing the problem: " & text_line))

                                    End Select
                                End If
                            ' On/off pattern for PMF with PSK.
                            Case "            PMF PSK                "
                                If pos > 0 Then
                                    textline = Trim(Mid(text_line, pos + 2))
                                    Select Case textline
                                        Case "Disabled"
                                            NGwc_wlan.PMFPSK = False
                                        Case "Enabled"
                                            NGwc_wlan.PMFPSK = True
                                        Case Else
                                            MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).messagesenh.Add(New MessageItem(10013, "Line parsing error,  value not found (check config file). Text causing the problem: " & text_line))

                                    End Select
                                End If
                            ' The four-space FT Support line is a separate field from the
                            ' twelve-space FT key-management lines above.
                            Case "    FT Support                     "
                                If pos > 0 Then
                                    textline = Trim(Mid(text_line, pos + 2))
                                    Select Case textline
                                        Case "Disabled"
                                            NGwc_wlan.FTSupport = False
                                        Case "Enabled"
                                            NGwc_wlan.FTSupport = True
                                        Case Else
                                            MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).messagesenh.Add(New MessageItem(10013, "Line parsing error,  value not found (check config file). Text causing the problem: " & text_line))

                                    End Select
                                End If
                            ' The four-space PMF Support line is stored in PMF, apart from the PMF
                            ' key-management flags.
                            Case "    PMF Support                    "
                                If pos > 0 Then
                                    textline = Trim(Mid(text_line, pos + 2))
                                    Select Case textline
                                        Case "Disabled"
                                            NGwc_wlan.PMF = False
                                        Case "Enabled"
                                            NGwc_wlan.PMF = True
                                        Case Else
                                            MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).messagesenh.Add(New MessageItem(10013, "Line parsing error,  value not found (check config file). Text causing the problem: " & text_line))

                                    End Select
                                End If
                            ' On/off pattern for web based authentication.
                            Case "    Web Based Authentication       "
                                If pos > 0 Then
                                    textline = Trim(Mid(text_line, pos + 2))
                                    Select Case textline
                                        Case "Disabled"
                                            NGwc_wlan.WebAuth = False
                                        Case "Enabled"
                                            NGwc_wlan.WebAuth = True
                                        Case Else
                                            MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).messagesenh.Add(New MessageItem(10013, "Line parsing error,  value not found (check config file). Text causing the problem: " & text_line))

                                    End Select
                                End If
                            ' The conditional and splash-page redirect flags are stored separately
                            ' from WebAuth. Each is read only from its own line.
                            Case "    Conditional Web Redirect       "
                                If pos > 0 Then
                                    textline = Trim(Mid(text_line, pos + 2))
                                    Select Case textline
                                        Case "Disabled"
                                            NGwc_wlan.WebauthConditional = False
                                        Case "Enabled"
                                            NGwc_wlan.WebauthConditional = True
                                        Case Else
                                            MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).messagesenh.Add(New MessageItem(10013, "Line parsing error,  value not found (check config file). Text causing the problem: " & text_line))

                                    End Select
                                End If
                            ' On/off pattern for the splash-page redirect.
                            Case "    Splash-Page Web Redirect       "
                                If pos > 0 Then
                                    textline = Trim(Mid(text_line, pos + 2))
                                    Select Case textline
                                        Case "Disabled"
                                            NGwc_wlan.WebauthSplash = False
                                        Case "Enabled"
                                            NGwc_wlan.WebauthSplash = True
                                        Case Else
                                            MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).messagesenh.Add(New MessageItem(10013, "Line parsing error,  value not found (check config file). Text causing the problem: " & text_line))

                                    End Select
                                End If

                            ' On/off pattern for the auto anchor setting.
                            Case "    Auto Anchor                    "
                                If pos > 0 Then
                                    textline = Trim(Mid(text_line, pos + 2))
                                    Select Case textline
                                        Case "Disabled"
                                            NGwc_wlan.AutoAnchor = False
                                        Case "Enabled"
                                            NGwc_wlan.AutoAnchor = True
                                        Case Else
                                            MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).messagesenh.Add(New MessageItem(10013, "Line parsing error,  value not found (check config file). Text causing the problem: " & text_line))

                                    End Select
                                End If
                            ' On/off pattern for sticky anchoring.
                            Case "    Sticky Anchoring               "
                                If pos > 0 Then
                                    textline = Trim(Mid(text_line, pos + 2))
                                    Select Case textline
                                        Case "Disabled"
                                            NGwc_wlan.StickyAnchoring = False
                                        Case "Enabled"
                                            NGwc_wlan.StickyAnchoring = True
                                        Case Else
                                            MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).messagesenh.Add(New MessageItem(10013, "Line parsing error,  value not found (check config file). Text causing the problem: " & text_line))

                                    End Select
                                End If
                            ' The infrastructure and client MFP values are kept as text, not
                            ' through the on/off pattern, so any wording the dump uses is
                            ' preserved.
                            Case "    Infrastructure MFP protection  "
                                If pos > 0 Then
                                    NGwc_wlan.MFPInfra = Trim(Mid(text_line, pos + 2))
                                Else
                                    MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).messagesenh.Add(New MessageItem(10013, "Line parsing error,  value not found (check config file). Text causing the problem: " & text_line))
                                End If
                            ' The client MFP value is stored as free text.
                            Case "    Client MFP                     "
                                If pos > 0 Then
                                    NGwc_wlan.MFPClient = Trim(Mid(text_line, pos + 2))
                                Else
                                    MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).messagesenh.Add(New MessageItem(10013, "Line parsing error,  value not found (check config file). Text causing the problem: " & text_line))
                                End If
                            ' On/off pattern for webauth on MAC-filter failure.
                            Case "    Webauth On-mac-filter Failure  "
                                If pos > 0 Then
                                    textline = Trim(Mid(text_line, pos + 2))
                                    Select Case textline
                                        Case "Disabled"
                                            NGwc_wlan.WebauthOnMacfilter = False
                                        Case "Enabled"
                                            NGwc_wlan.WebauthOnMacfilter = True
                                        Case Else
                                            MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).messagesenh.Add(New MessageItem(10013, "Line parsing error,  value not found (check config file). Text causing the problem: " & text_line))

                                    End Select
                                End If
                            ' The key is cut at 35 characters, ending in "Nam", so the longer
                            ' webauth authentication list label still matches through its prefix.
                            Case "    Webauth Authentication List Nam"
                                If pos > 0 Then
                                    NGwc_wlan.WebauthAuthList = Trim(Mid(text_line, pos + 2))
                                Else
                                    MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).messagesenh.Add(New MessageItem(10013, "Line parsing error,  value not found (check config file). Text causing the problem: " & text_line))
                                End If

                            ' The parameter map name is stored as free text.
                            Case "    Webauth Parameter Map          "

                                If pos > 0 Then
                                    NGwc_wlan.WebauthParameterMap = Trim(Mid(text_line, pos + 2))
                                Else
                                    MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).messagesenh.Add(New MessageItem(10013, "Line parsing error,  value not found (check config file). Text causing the problem: " & text_line))
                                End If
                            ' Another 35-character prefix of a longer label. The hold-down value
                            ' is stored as printed.
                            Case "    Tkip MIC Countermeasure Hold-do"
                                If pos > 0 Then
                                    NGwc_wlan.TKIPHoldoff = Trim(Mid(text_line, pos + 2))
                                Else
                                    MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).messagesenh.Add(New MessageItem(10013, "Line parsing error,  value not found (check config file). Text causing the problem: " & text_line))
                                End If
                            ' Call snooping, passive client, WGB, band select, load balancing and
                            ' IP source guard all follow the on/off pattern with a 10013 message
                            ' on any other value.
                            Case "Call Snooping                      "
                                If pos > 0 Then
                                    textline = Trim(Mid(text_line, pos + 2))
                                    Select Case textline
                                        Case "Disabled"
                                            NGwc_wlan.CallSnooping = False
                                        Case "Enabled"
                                            NGwc_wlan.CallSnooping = True
                                        Case Else
                                            MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).messagesenh.Add(New MessageItem(10013, "Line parsing error,  value not found (check config file). Text causing the problem: " & text_line))

                                    End Select
                                End If
                            ' On/off pattern for passive client support.
                            Case "Passive Client                     "
                                If pos > 0 Then
                                    textline = Trim(Mid(text_line, pos + 2))
                                    Select Case textline
                                        Case "Disabled"
                                            NGwc_wlan.Passiveclient = False
                                        Case "Enabled"
                                            NGwc_wlan.Passiveclient = True
                                        Case Else
                                            MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).messagesenh.Add(New MessageItem(10013, "Line parsing error,  value not found (check config file). Text causing the problem: " & text_line))

                                    End Select
                                End If
                            Case "Non Cisco WGB                      "
                                If pos > 0 Then
                                    textline = Trim(Mid(text_line, pos + 2))
                                    Select Case textline
                                        Case "Disabled"
                                            NGwc_wlan.NonCiscoWGB = False
                                        Case "Enabled"
                                            NGwc_wlan.NonCiscoWGB = True
                                        Case Else
                                            MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).messagesenh.Add(New MessageItem(10013, "Line parsing error,  value not found (check config file). Text causing the problem: " & text_line))

                                    End Select
                                End If
                            ' On/off pattern for band select.
                            Case "Band Select                        "
                                If pos > 0 Then
                                    textline = Trim(Mid(text_line, pos + 2))
                                    Select Case textline
                                        Case "Disabled"
                                            NGwc_wlan.BandSelect = False
                                        Case "Enabled"
                                            NGwc_wlan.BandSelect = True
                                        Case Else
                                            MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).messagesenh.Add(New MessageItem(10013, "Line parsing error,  value not found (check config file). Text causing the problem: " & text_line))

                                    End Select
                                End If
                            ' On/off pattern for load balancing.
                            Case "Load Balancing                     "
                                If pos > 0 Then
                                    textline = Trim(Mid(text_line, pos + 2))
                                    Select Case textline
                                        Case "Disabled"
                                            NGwc_wlan.LoadBalancing = False
                                        Case "Enabled"
                                            NGwc_wlan.LoadBalancing = True
                                        Case Else
                                            MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).messagesenh.Add(New MessageItem(10013, "Line parsing error,  value not found (check config file). Text causing the problem: " & text_line))

                                    End Select
                                End If
                            ' On/off pattern for IP source guard.
                            Case "IP Source Guard                    "
                                If pos > 0 Then
                                    textline = Trim(Mid(text_line, pos + 2))
                                    Select Case textline
                                        Case "Disabled"
                                            NGwc_wlan.IPSourceGuard = False
                                        Case "Enabled"
                                            NGwc_wlan.IPSourceGuard = True
                                        Case Else
                                            MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).messagesenh.Add(New MessageItem(10013, "Line parsing error,  value not found (check config file). Text causing the problem: " & text_line))

                                    End Select
                                End If
                            ' The three four-space assisted-roaming lines, neighbor list,
                            ' prediction list and dual band, each set their own field under the
                            ' AssistedRoaming names.
                            Case "    Neighbor List                  "
                                If pos > 0 Then
                                    textline = Trim(Mid(text_line, pos + 2))
                                    Select Case textline
                                        Case "Disabled"
                                            NGwc_wlan.AssistedRoamingNeighborList = False
                                        Case "Enabled"
                                            NGwc_wlan.AssistedRoamingNeighborList = True
                                        Case Else
                                            MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).messagesenh.Add(New MessageItem(10013, "Line parsing error,  value not found (check config file). Text causing the problem: " & text_line))

                                    End Select
                                End If
                            ' On/off pattern for the assisted-roaming prediction list.
                            Case "    Prediction List                "
                                If pos > 0 Then
                                    textline = Trim(Mid(text_line, pos + 2))
                                    Select Case textline
                                        Case "Disabled"
                                            NGwc_wlan.AssistedRoamingPredictionList = False
                                        Case "Enabled"
                                            NGwc_wlan.AssistedRoamingPredictionList = True
                                        Case Else
                                            MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).messagesenh.Add(New MessageItem(10013, "Line parsing error,  value not found (check config file). Text causing the problem: " & text_line))

                                    End Select
                                End If
                            ' On/off pattern for assisted-roaming dual band support.
                            Case "    Dual Band Support              "
                                If pos > 0 Then
                                    textline = Trim(Mid(text_line, pos + 2))
                                    Select Case textline
                                        Case "Disabled"
                                            NGwc_wlan.AssistedRoamingDualBandSupport = False
                                        Case "Enabled"
                                            NGwc_wlan.AssistedRoamingDualBandSupport = True
                                        Case Else
                                            MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).messagesenh.Add(New MessageItem(10013, "Line parsing error,  value not found (check config file). Text causing the problem: " & text_line))

                                    End Select
                                End If
                            ' This is the last label read for a profile. After the value is
                            ' stored, the record is closed and added, so lines printed after it in
                            ' the same profile are ignored until the next profile header.
                            Case "AVC Visibility                     "
                                If pos > 0 Then
                                    NGwc_wlan.AVC = Trim(Mid(text_line, pos + 2))
                                Else
                                    MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).messagesenh.Add(New MessageItem(10013, "Line parsing error,  value not found (check config file). Text causing the problem: " & text_line))
                                End If

                                ' Back to state 0, so later lines are ignored until the next "WLAN
                                ' Profile Name". It also stops the delimiter check from adding the
                                ' same record a second time.
                                flowchart = 0
                                ' Storing the record happens only here and in the delimiter check.
                                ' A profile whose dump has no AVC line is stored only if a
                                ' delimiter arrives while the state is still 1.
                                MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).WLANs.Add(NGwc_wlan)

                        End Select
                End Select

            Loop Until parser.EndofFile
            ' Reached only when the file ends before any delimiter line. A record still open in
            ' state 1 is not added on this path.
            MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).messagesenh.Add(New MessageItem(10006, "Error: Section delimiter not found. Reached end of file in WLANs"))

        Catch ex As Exception
            ' A new StackTrace built here has this method as frame 0, so the name shown is that of
            ' the method running the Catch.
            Dim currentMethodName As String = New System.Diagnostics.StackTrace().GetFrame(0).GetMethod().Name
            ' The dialog shows the exception message together with the line that was being parsed
            ' and the full exception text, so the failing input can be matched to the error.
            ErrorBox.notify("Parsing Error", "Error on " & currentMethodName, "Please send config file to parser-support@tools.example." & vbCrLf & vbCrLf & "Exception message:" & vbCrLf & ex.Message, "Line causing the problem: " & vbCrLf & text_line & vbCrLf & "---" & vbCrLf & ex.ToString)
            MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).messagesEnh.Add(New MessageItem(10011, "Exception catch parsing file " & currentMethodName))

        End Try
    End Sub
End Module
