' Parses the AP group section of a controller configuration text into APGroup objects that belong
' to the last controller in the current config set. It loops over the shared text_line, and
' parser.Readline() advances it after each line. aplocValue drives a small state machine: a "Site
' Name" line starts a group, the "WLAN ID" header registers it, and later table headers switch
' parsing between WLAN rows, AP rows, LAN port rows and external module rows. Each row is attached
' to the group most recently added to the controller's ApGroupsList. The function returns 0 when
' the next section starts, 2 when the controller is marked incomplete, and -1 on an exception or
' end of file.
Partial Module parsefile

    Function GetAPLocation() As Integer
        Dim pos As Integer
        Dim narr() As String

        ' Parser state: 0 means a group has started but its WLAN table is not reached yet, 1 means
        ' WLAN rows, 2 means AP rows, 3 means LAN port rows and 4 means external module rows.
        Dim aplocValue As Integer = 0
        Dim ap As Integer
        ' Result code for the caller: 0 means the next section header was found, 2 means a new
        ' controller was opened after an incomplete one, and -1 means an exception or end of file.
        Dim retValue As Integer
        ' Stays Nothing until the first "Site Name" line, so field lines that appear before any
        ' group are ignored by the check further down.
        Dim tmpgroup As APGroup = Nothing

        Try

            Do
                ' The current line, read by the caller before entry, is handled first. A line that
                ' is exactly "AP Config", or that contains "number of rf prof" in any letter case,
                ' ends this section.
                If text_line = "AP Config" Or InStr(LCase(text_line), "number of rf prof") > 0 Then
                    ' When the state is still 1 at the section end, the WLAN table was reached but
                    ' no AP list header followed, so a warning is attached to the current
                    ' controller.
                    If aplocValue = 1 AndAlso MDIMain.CurrentConfigSet.controllers.Count > 0 Then
                        MDIMain.CurrentConfigSet.controllers.Item(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10011, ("Error parsing AP Groups, probable incomplete AP group list. Line " & text_line)))

                    End If
                    ' Stores the header line as the current section so the caller can go on to
                    ' parse that section, and returns without reading another line.
                    CurrentSection = text_line
                    retValue = 0
                    Return retValue
                ElseIf text_line = "" Then

                Else
                    ' Field labels are padded with dots to exactly 17 characters, so the first 17
                    ' characters identify the field.
                    Select Case Left$(text_line, 17)
                        Case "Site Name........"
                            ' Each site name starts a new group object. The previous group has
                            ' already been stored at its "WLAN ID" header, or was dropped if it
                            ' never reached one.
                            tmpgroup = New APGroup()


                            ' The value follows the first ".. " in the line. For example, in "Site
                            ' Name........ Floor1" the dots fill positions 10 to 17, so InStr
                            ' returns 16 and Mid from 19 gives "Floor1".
                            pos = InStr(text_line, ".. ")
                            If pos > 0 Then
                                tmpgroup.Name = Mid(text_line, pos + 3)
                            Else
                                If MDIMain.CurrentConfigSet.controllers.Count > 0 Then
                                    MDIMain.CurrentConfigSet.controllers.Item(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10011, ("Error parsing AP Groups, error in site/group name. Line " & text_line)))
                                End If

                            End If
                            ' Resets the state so that WLAN, AP or port rows are not attached
                            ' until this group's "WLAN ID" header registers it.
                            aplocValue = 0
                    End Select
                    If Not tmpgroup Is Nothing Then

                        Select Case Left$(text_line, 17)
                            ' The WLAN table header is where the group is finalised: its
                            ' collections are created and it is added to the controller's list, so
                            ' WLAN, AP and port rows can be appended to it.
                            Case "WLAN ID          "
                                tmpgroup.Wlans = New Collection
                                tmpgroup.Aps = New Collection
                                tmpgroup.stats = New stats
                                ' The id is the 1-based position the group will take in
                                ' ApGroupsList. With 3 groups already listed it becomes 4, which
                                ' matches ApGroupsList(Count) after the Add below.
                                tmpgroup.id = (MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).ApGroupsList.Count + 1)
                                ' ApGroupsList is keyed by group name, so a name already present
                                ' in this controller is treated as a duplicate.
                                If Not MDIMain.CurrentConfigSet.controllers.Item(MDIMain.CurrentConfigSet.controllers.Count).ApGroupsList.Contains(tmpgroup.Name) Then


                                    MDIMain.CurrentConfigSet.controllers.Item(MDIMain.CurrentConfigSet.controllers.Count).ApGroupsList.Add(tmpgroup, tmpgroup.Name)
                                    ' APGroupDic uses the lower-cased name as its key, so the
                                    ' config-wide list holds one entry per name across all
                                    ' controllers, whatever the letter case.
                                    Dim grname As String = tmpgroup.Name.ToLower
                                    If Not MDIMain.CurrentConfigSet.APGroupDic.ContainsKey(grname) Then
                                        Dim t As New APGroup
                                        t.Name = tmpgroup.Name
                                        MDIMain.CurrentConfigSet.APGroups.Add(t)
                                        ' The dictionary value is the 0-based index into APGroups.
                                        ' For the first group added, Count is 1 and the stored
                                        ' index is 0.
                                        MDIMain.CurrentConfigSet.APGroupDic.Add(grname, MDIMain.CurrentConfigSet.APGroups.Count - 1)
                                    End If

                                    ' Only a newly registered group switches to WLAN row parsing.
                                    ' A duplicate leaves the state at 0, so its following rows
                                    ' fall through without being stored.
                                    aplocValue = 1

                                Else
                                    If MDIMain.CurrentConfigSet.controllers.Count > 0 Then
                                        MDIMain.CurrentConfigSet.controllers.Item(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10011, ("Error parsing AP Groups, duplicated name, corrupted file. Line " & text_line)))
                                    End If
                                    ' A duplicate group keeps id 0, which is also what AP rows
                                    ' would copy into an AP's ApGroupID.
                                    tmpgroup.id = 0
                                End If
                            Case "Site Description."
                                pos = InStr(text_line, ".. ")
                                If pos > 0 Then
                                    ' A length of Len(text_line) is always enough to reach the end
                                    ' of the line, so this takes the whole rest of the line, the
                                    ' same as Mid without a length.
                                    tmpgroup.Description = Mid(text_line, pos + 3, Len(text_line))
                                Else
                                    If MDIMain.CurrentConfigSet.controllers.Count > 0 Then
                                        MDIMain.CurrentConfigSet.controllers.Item(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10011, ("Error parsing AP Groups, error in site/group name. Line " & text_line)))
                                    End If
                                End If
                            Case "2.4 GHz band....."
                                pos = InStr(text_line, ".. ")
                                If pos > 0 Then
                                    tmpgroup.RFProf24 = Mid(text_line, pos + 3, Len(text_line))
                                Else
                                    If MDIMain.CurrentConfigSet.controllers.Count > 0 Then
                                        MDIMain.CurrentConfigSet.controllers.Item(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10011, ("Error parsing AP Groups, " & text_line)))
                                    End If
                                End If
                            Case "5 GHz band......."
                                pos = InStr(text_line, ".. ")
                                If pos > 0 Then
                                    tmpgroup.RFProf5 = Mid(text_line, pos + 3, Len(text_line))
                                Else
                                    If MDIMain.CurrentConfigSet.controllers.Count > 0 Then
                                        MDIMain.CurrentConfigSet.controllers.Item(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10011, ("Error parsing AP Groups, " & text_line)))
                                    End If
                                End If

                            ' These labels are recognised and deliberately ignored. "RF Profile"
                            ' is shorter than 17 characters, so it matches only when the whole
                            ' line is exactly that text.
                            Case "RF Profile", "Venue Name.......", "Venue Group......", "Venue Group Code.", "Venue Type.......", "Venue Type Code..", "Language Code....", " current Module o"

                            ' The QinQ, CAPWAP, NAS-identifier, operating class and fabric ACL
                            ' fields all use the same ".. " value extraction as the site
                            ' description. When the separator is missing, each one only adds a
                            ' warning.
                            Case "Client Traffic Qi"

                                pos = InStr(text_line, ".. ")
                                If pos > 0 Then
                                    tmpgroup.ClientTrafficQinQ = Mid(text_line, pos + 3)
                                Else

                                    If MDIMain.CurrentConfigSet.controllers.Count > 0 Then
                                        MDIMain.CurrentConfigSet.controllers.Item(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10011, ("Error parsing AP Groups, " & text_line)))
                                    End If

                                End If
                            Case "DHCPv4 QinQ Enabl"

                                pos = InStr(text_line, ".. ")
                                If pos > 0 Then
                                    tmpgroup.DHCPv4QinQ = Mid(text_line, pos + 3)
                                Else

                                    If MDIMain.CurrentConfigSet.controllers.Count > 0 Then
                                        MDIMain.CurrentConfigSet.controllers.Item(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10011, ("Error parsing AP Groups, " & text_line)))
                                    End If

                                End If

                            Case "Capwap Prefer Mod"

                                pos = InStr(text_line, ".. ")
                                If pos > 0 Then
                                    tmpgroup.CapwapMode = Mid(text_line, pos + 3)
                                Else

                                    If MDIMain.CurrentConfigSet.controllers.Count > 0 Then
                                        MDIMain.CurrentConfigSet.controllers.Item(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10011, ("Error parsing AP Groups, " & text_line)))
                                    End If

                                End If

                            Case "NAS-identifier..."

                                pos = InStr(text_line, ".. ")
                                If pos > 0 Then
                                    tmpgroup.NASID = Mid(text_line, pos + 3)
                                Else


                                    If MDIMain.CurrentConfigSet.controllers.Count > 0 Then
                                        MDIMain.CurrentConfigSet.controllers.Item(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10011, ("Error parsing AP Groups, " & text_line)))
                                    End If


                                End If


                            Case "AP Operating Clas"
                                pos = InStr(text_line, ".. ")
                                If pos > 0 Then
                                    tmpgroup.APOperatingClass = Mid(text_line, pos + 3)
                                Else

                                    If MDIMain.CurrentConfigSet.controllers.Count > 0 Then
                                        MDIMain.CurrentConfigSet.controllers.Item(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10011, ("Error parsing AP Groups, " & text_line)))
                                    End If

                                End If

                            Case "Fabric Flex Acl T"
                                pos = InStr(text_line, ".. ")
                                If pos > 0 Then
                                    tmpgroup.FabricFlexACL = Mid(text_line, pos + 3)
                                Else

                                    If MDIMain.CurrentConfigSet.controllers.Count > 0 Then
                                        MDIMain.CurrentConfigSet.controllers.Item(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10011, ("Error parsing AP Groups, " & text_line)))
                                    End If

                                End If

                            ' Any line that is not a known field label is read as a table row, and
                            ' the current state decides which table it belongs to.
                            Case Else
                                'check if others are Wlan or Ap or Lan ports
                                Select Case aplocValue
                                    Case 1
                                        ' A WLAN row such as "1  management  Enabled  none" splits
                                        ' into ID, interface name, NAC state and policy, with an
                                        ' optional fifth column.
                                        narr = text_line.Split(separators, StringSplitOptions.RemoveEmptyEntries)
                                        If narr.Length > 1 Then
                                            ' A numeric first token and at least 4 tokens mean
                                            ' that the NAC state sits in its own column.
                                            If IsNumeric(narr(0)) And narr.Length >= 4 Then
                                                pos = CInt(narr(0))
                                                If pos > 0 Then
                                                    Dim tmpwlan As New APGroupWlan
                                                    tmpwlan.ID = pos
                                                    tmpwlan.InterfaceName = narr(1)
                                                    Select Case narr(2)
                                                        Case "Enabled"
                                                            tmpwlan.Nac = True
                                                        Case "Disabled"
                                                            tmpwlan.Nac = False
                                                        ' When the third column is neither keyword, the
                                                        ' interface column is searched for an embedded state
                                                        ' word instead. If neither word is found there, Nac
                                                        ' keeps its default value and a warning is added.
                                                        Case Else
                                                            If InStr(narr(1), "Disabled") > 0 Then
                                                                tmpwlan.Nac = False
                                                            ElseIf InStr(narr(1), "Enabled") > 0 Then
                                                                tmpwlan.Nac = True
                                                            Else
                                                                If MDIMain.CurrentConfigSet.controllers.Count > 0 Then
                                                                    MDIMain.CurrentConfigSet.controllers.Item(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10011, ("Error parsing AP Groups, wrong nac state. Line " & text_line)))
                                                                End If

                                                            End If
                                                    End Select

                                                    tmpwlan.Policy = narr(3)
                                                    ' The row is appended to the last group in
                                                    ' ApGroupsList, which is the group registered at the
                                                    ' most recent "WLAN ID" header.
                                                    MDIMain.CurrentConfigSet.controllers.Item(MDIMain.CurrentConfigSet.controllers.Count).ApGroupsList(MDIMain.CurrentConfigSet.controllers.Item(MDIMain.CurrentConfigSet.controllers.Count).ApGroupsList.Count).WLANs.add(tmpwlan)
                                                    ' The fifth column, when present, is assigned after
                                                    ' the WLAN has already been added to the collection.
                                                    If narr.Length = 5 Then tmpwlan.OpenDNS = narr(4)
                                                End If
                                            ElseIf IsNumeric(narr(0)) And narr.Length = 3 Then
                                                pos = CInt(narr(0))
                                                If pos > 0 Then
                                                    Dim tmpwlan As New APGroupWlan
                                                    tmpwlan.ID = pos
                                                    Dim pos2 As Integer

                                                    pos2 = InStr(narr(1), "Disabled")
                                                    If pos2 >= 1 Then
                                                        'wlan is in disabled state
                                                        tmpwlan.Nac = False
                                                        tmpwlan.InterfaceName = Left(narr(1), pos2 - 1)
                                                        tmpwlan.Policy = narr(2)
                                                        MDIMain.CurrentConfigSet.controllers.Item(MDIMain.CurrentConfigSet.controllers.Count).ApGroupsList(MDIMain.CurrentConfigSet.controllers.Item(MDIMain.CurrentConfigSet.controllers.Count).ApGroupsList.Count).WLANs.add(tmpwlan)
                                                    Else
                                                        pos2 = InStr(narr(1), "Enabled")
                                                        ' A 3-token row with neither state word inside the
                                                        ' middle token is dropped without a warning.
                                                        If pos2 > 0 Then
                                                            tmpwlan.Nac = True
                                                            tmpwlan.InterfaceName = Left(narr(1), pos2 - 1)
                                                            tmpwlan.Policy = narr(2)
                                                            MDIMain.CurrentConfigSet.controllers.Item(MDIMain.CurrentConfigSet.controllers.Count).ApGroupsList(MDIMain.CurrentConfigSet.controllers.Item(MDIMain.CurrentConfigSet.controllers.Count).ApGroupsList.Count).WLANs.add(tmpwlan)
                                                        End If

                                                    End If
                                                End If

                                            Else
                                                ' Non-row lines in the WLAN table can be headers
                                                ' that switch state: "AP Name" starts the AP list
                                                ' and " Lan Po" starts the LAN port table.
                                                Select Case Left$(text_line, 7)
                                                    Case "AP Name"
                                                        aplocValue = 2
                                                    Case " Lan Po"
                                                        aplocValue = 3
                                                    Case Else
                                                        ' Blank lines, dash separators, a model banner and
                                                        ' the pager prompt are expected filler. Any other
                                                        ' line is reported as an unknown structure.
                                                        If text_line <> "" And Left$(text_line, 7) <> "-------" And Left$(text_line, 7) <> "*AP3600" And InStr(text_line, "or (q)uit") = 0 Then
                                                            If MDIMain.CurrentConfigSet.controllers.Count > 0 Then
                                                                MDIMain.CurrentConfigSet.controllers.Item(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10011, ("Error parsing AP Groups, unknown Structure, Line " & text_line)))
                                                            End If
                                                        End If

                                                End Select
                                            End If
                                        End If

                                    Case 2
                                        ' Separator lines, empty lines, the port/country/priority
                                        ' column header and the pager prompt are skipped in the AP
                                        ' list.
                                        If Left$(text_line, 2) <> "--" And Len(text_line) > 0 And text_line <> "Port  Country  Priority" And InStr(text_line, "Press Enter to continue") = 0 Then
                                            ' The AP name ends at the first double space. A line
                                            ' without a double space is reported as an invalid
                                            ' format.
                                            pos = InStr(text_line, "  ")
                                            If pos > 0 Then
                                                ' FindApByName returns a non-negative index into the
                                                ' config's aps when the name is known. The negative
                                                ' result is handled in the Else branch.
                                                ap = FindApByName(Trim(Mid(text_line, 1, pos - 1)), False)
                                                If ap >= 0 Then
                                                    Dim tmpap As New APGroupAP
                                                    tmpap.id = CInt(ap)
                                                    ' Links the AP back to its group by group id, and
                                                    ' also records the AP's index in the group's AP
                                                    ' list.
                                                    MDIMain.CurrentConfigSet.aps(ap).ApGroupID = tmpgroup.id
                                                    MDIMain.CurrentConfigSet.controllers.Item(MDIMain.CurrentConfigSet.controllers.Count).ApGroupsList(MDIMain.CurrentConfigSet.controllers.Item(MDIMain.CurrentConfigSet.controllers.Count).ApGroupsList.Count).APs.add(tmpap)

                                                Else
                                                    ' For an AP that is not known, the line is split on
                                                    ' single spaces. It is accepted only when it has
                                                    ' more than 3 tokens, the second token is numeric
                                                    ' and the fourth token is a MAC address written as
                                                    ' six dash-separated hex pairs, such as
                                                    ' 00-1a-2b-3c-4d-5e.
                                                    Dim narr2 As String() = text_line.Split(" ".ToCharArray, StringSplitOptions.RemoveEmptyEntries)
                                                    If narr2.Length > 3 Then
                                                        Dim apslot As Integer = Val(narr2(1))
                                                        If IsNumeric(narr2(1)) And System.Text.RegularExpressions.Regex.IsMatch(narr2(3), "^([0-9a-fA-F]{2}[-]){5}([0-9a-fA-F]{2})$") Then

                                                            'must generate an ap , create a temporal one, not added to the general collection
                                                            addAP()

                                                        Else
                                                            MDIMain.CurrentConfigSet.controllers.Item(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10023, ("Parsing error catch while generating WLANs per AP slot.")))

                                                        End If
                                                    Else
                                                        MDIMain.CurrentConfigSet.controllers.Item(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10023, ("Parsing error catch while generating WLANs per AP slot.")))
                                                    End If
                                                End If


                                            Else
                                                If MDIMain.CurrentConfigSet.controllers.Count > 0 Then
                                                    MDIMain.CurrentConfigSet.controllers.Item(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10011, ("Error parsing AP Groups, invalid line format. Line :" & text_line)))
                                                End If
                                            End If

                                        End If
                                    Case 3
                                        ' A LAN port row has 4 columns (port, status, PoE, remote
                                        ' LAN) or 3 columns (port, status, remote LAN) when the
                                        ' PoE column is absent.
                                        Dim narr2 As String() = text_line.Split(separators, StringSplitOptions.RemoveEmptyEntries)
                                        If narr2.Length > 1 Then
                                            If IsNumeric(narr2(0)) And (narr2.Length = 4 Or narr2.Length = 3) Then
                                                pos = CInt(narr2(0))
                                                ' Port numbers of 0 or less are ignored, the same as
                                                ' WLAN IDs of 0 or less.
                                                If pos > 0 Then
                                                    Dim tmpport As New APGroupLANPort
                                                    tmpport.LAN = pos
                                                    tmpport.status = narr2(1)
                                                    If narr2.Length = 3 Then
                                                        tmpport.RLAN = narr2(2)
                                                    Else
                                                        tmpport.RLAN = narr2(3)
                                                        tmpport.POE = narr2(2)
                                                    End If

                                                    MDIMain.CurrentConfigSet.controllers.Item(MDIMain.CurrentConfigSet.controllers.Count).ApGroupsList(MDIMain.CurrentConfigSet.controllers.Item(MDIMain.CurrentConfigSet.controllers.Count).ApGroupsList.Count).LANPorts.add(tmpport)
                                                End If


                                            Else
                                                ' "AP Name" moves on to the AP list, and " Extern"
                                                ' moves on to the external module table.
                                                Select Case Left$(text_line, 7)
                                                    Case "AP Name"
                                                        aplocValue = 2
                                                    Case " Extern"
                                                        aplocValue = 4
                                                    Case Else
                                                        If text_line <> "" And Left$(text_line, 7) <> "-------" And Left$(text_line, 28) <> "*AP3600 With 802.11ac Module" And InStr(text_line, "More Or quit") > 0 Then
                                                            If MDIMain.CurrentConfigSet.controllers.Count > 0 Then
                                                                MDIMain.CurrentConfigSet.controllers.Item(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10011, ("Error parsing AP Groups, unknown Structure, Line " & text_line)))
                                                            End If
                                                        End If

                                                End Select

                                            End If

                                        End If
                                    ' External module rows use the same 3- or 4-column layout as
                                    ' LAN ports but are stored in the group's own fields, so each
                                    ' later row overwrites the values of an earlier one.
                                    Case 4
                                        Dim narr2 As String() = text_line.Split(separators, StringSplitOptions.RemoveEmptyEntries)
                                        If narr2.Length > 1 Then
                                            If IsNumeric(narr2(0)) And (narr2.Length = 4 Or narr2.Length = 3) Then
                                                pos = CInt(narr2(0))
                                                If pos > 0 Then

                                                    tmpgroup.Module3GLan = pos
                                                    tmpgroup.Module3GStatus = narr2(1)
                                                    If narr2.Length = 3 Then
                                                        tmpgroup.Module3GRLAN = narr2(2)
                                                    Else
                                                        tmpgroup.Module3GRLAN = narr2(3)
                                                        tmpgroup.Module3GPoE = narr2(2)
                                                    End If
                                                End If

                                            Else
                                                ' From the external module table, only the "AP Name"
                                                ' header changes state.
                                                Select Case Left$(text_line, 7)
                                                    Case "AP Name"
                                                        aplocValue = 2
                                                    Case Else
                                                        If text_line <> "" And Left$(text_line, 7) <> "-------" And Left$(text_line, 28) <> "*AP3600 with 802.11ac Module" And InStr(text_line, "More or quit") > 0 AndAlso MDIMain.CurrentConfigSet.controllers.Count > 0 Then
                                                            MDIMain.CurrentConfigSet.controllers.Item(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10011, ("Error parsing AP Groups, unknown structure, Line :" & text_line)))
                                                        End If
                                                End Select

                                            End If

                                        End If

                                End Select


                        End Select
                    End If


                End If

                ' This check runs after the line has been processed by the logic above. A "System
                ' Inventory" line means the end of the AP section was never found.
                Select Case Left$(text_line, 16)
                    Case "System Inventory"
                        CurrentSection = "System Inventory"
                        MDIMain.CurrentConfigSet.controllers.Item(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10001, ("Error: Incomplete config or section delimiter not found in AP List")))
                        ' The current controller is flagged as incomplete, and a new empty
                        ' controller is appended so that parsing from "System Inventory" onward
                        ' fills the new one.
                        MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).Incomplete = True
                        MDIMain.CurrentConfigSet.controllers.Add(New controller)
                        retValue = 2
                        Return retValue
                    Case Else
                End Select
                ' Advances the shared text_line. The loop ends once EndofFile is set.
                parser.Readline()
            Loop Until EndofFile
        Catch ex As Exception
            ' Frame 0 of a new stack trace is this method, so the name shown to the user and
            ' logged is the function that raised the exception.
            Dim function_name As String = New System.Diagnostics.StackTrace().GetFrame(0).GetMethod().Name
            ' Shows the exception together with the line being parsed when it was thrown, so the
            ' failing input can be identified.
            ErrorBox.notify("Parsing Error", "Error on " & function_name, "Please send config file to parser-support@tool.example." & vbCrLf & vbCrLf & "Exception message:" & vbCrLf & ex.Message, "Line causing the problem: " & vbCrLf & parser.text_line & vbCrLf & "---" & vbCrLf & ex.ToString)

            ' The exception is also recorded on the current controller when one exists, and -1
            ' tells the caller to stop.
            If MDIMain.CurrentConfigSet.controllers.Count > 0 Then
                MDIMain.CurrentConfigSet.controllers.Item(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10011, "Exception catch parsing file " & function_name))
            End If
            retValue = -1
            Return retValue
        End Try

        ' Reached only when the loop ends at end of file without finding a section header or
        ' "System Inventory".
        MDIMain.CurrentConfigSet.controllers.Item(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10006, "Error: Section delimiter not found. Reached end of file in AP Location"))
        retValue = -1
        Return retValue
    End Function
End Module
