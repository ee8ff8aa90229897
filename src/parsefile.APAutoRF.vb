' Reads the AP RF statistics section of a controller dump, one line at a time, into the per-slot
' radio data of APs already loaded into MDIMain.CurrentConfigSet. Each line is dispatched on a
' fixed-width prefix: an "AP Name" line selects the AP through FindApByName, and a "Slot ID" or
' "Radio Type" line selects the slot. The flags IsNoise, IsInterference and IsClean carry state
' from one line to the next, so that later channel rows or device table rows land in the right
' list. The parsefile module's shared text_line, Readline, EndofFile and CurrentSection drive the
' loop, and the Integer result tells the caller how the section ended.
Imports System.IO
Imports System.Reflection
Partial Module parsefile

    ''' <summary>
    ''' Returns 0 when the next section header was found, and CurrentSection then holds that header.
    ''' Returns 2 when "System Inventory" was reached without a delimiter; a fresh controller has
    ''' then been appended. Returns -1 on end of file or on any exception. Parsing starts from the
    ''' line already in text_line, so the caller must have read the first line of the section.
    ''' </summary>
    Public Function GetAPAutoRF() As Integer

        Dim i As Integer
        ' Index of the current AP in CurrentConfigSet.aps, or -1 while no known AP is selected;
        ' every per-slot store below is skipped while it is -1.
        Dim index As Integer = 0
        ' Radio slot of the current AP, or -1 until a "Slot ID" or "Radio Type" line sets it.
        Dim slot_index As Integer
        Dim text_sub As String
        Dim wcnavalue As ChannnelNoise
        Dim tempinterference As ChannnelInterference
        Dim tempValue As String
        Dim nearby_index As Integer
        Dim snr As SNRLevel
        Dim rssi As RSSILevel

        ' Character positions from InStr (1-based, 0 when not found), used as start and end
        ' markers for the Mid extractions.
        Dim ptr As Integer
        Dim ptr2 As Integer

        ' Section-state flags. IsNoise and IsInterference mark that following "Channel" rows
        ' belong to the noise or interference profile, and IsClean marks rows of the persistent
        ' device table.
        Dim IsNoise As Boolean = False
        Dim IsInterference As Boolean = False
        Dim IsClean As Boolean = False

        Try

            ' Each pass handles the current text_line and then either leaves through exit_sub or
            ' calls Readline at the bottom, until EndofFile.
            Do
                ' Only 12 characters are compared, so the Case labels below are truncated header
                ' texts and a longer line still matches its prefix.
                text_sub = Left(text_line, 12)
                Select Case text_sub
                    ' Starts a new AP block, so no AP or slot is selected until the next "AP Name"
                    ' and "Slot ID" lines.
                    Case "Number Of Sl"
                        'start of config section
                        index = -1
                        slot_index = -1
                    Case "  Slot ID..."   '"  Slot ID.... 1"
                        ' The value starts at column 51. Val stops at the first non-numeric
                        ' character, so a value text of "1" gives slot 1.
                        slot_index = CInt(Val(Mid(text_line, 51)))
                    Case "AP Name....."   '"AP Name..... ap3602-g-us-host.domain.com ."
                        ' Takes everything after the first ". " plus one more character. For "AP
                        ' Name..... ap1" InStr returns 12 and Len is 16, so Right keeps the last 3
                        ' characters, "ap1".
                        Dim AP_name = Right(text_line, Len(text_line) - InStr(text_line, ". ") - 1)
                        ' A carriage return anywhere in the name removes the last character,
                        ' assuming the CR is the final one.
                        If InStr(CStr(AP_name), Chr(13)) > 0 Then AP_name = Left(CStr(AP_name), Len(AP_name) - 1)
                        ' An unknown name leaves index at -1, which silences all per-AP parsing
                        ' until the next AP block. The profile flags are reset so that state never
                        ' carries over from the previous AP.
                        index = FindApByName(CStr(AP_name), False)
                        If index = -1 Then
                            MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10003,
                                                                                                                        " Error:Wrong File format. Unexpected AP name in AutoRF " & AP_name))
                        End If
                        IsNoise = False
                        IsInterference = False
                        IsClean = False
                    Case "  Radio Type"
                        ' Used only when no "Slot ID" line set the slot. 2.4 GHz radio types map
                        ' to slot 0, 5 GHz types to slot 1, and any other type to slot 2 plus a
                        ' warning on the current controller.
                        If slot_index = -1 Then
                            Select Case TrimComplete(Mid(text_line, 51))
                                Case "RADIO_TYPE_80211b/g", "RADIO_TYPE_80211abgn", "RADIO_TYPE_80211n-2.4", "RADIO_TYPE_80211g"
                                    slot_index = 0
                                Case "RADIO_TYPE_80211n-5", "RADIO_TYPE_80211ac-5", "RADIO_TYPE_80211a"
                                    slot_index = 1
                                Case Else
                                    slot_index = 2
                                    MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(20006,
                                                                                                                        String.Format("AP: Unknown radio type in nearby info: {0}", TrimComplete(Mid(text_line, 51)))))
                            End Select
                        End If
                    Case "  Nearby APs"
                        If index <> -1 Then
                            ' GetNearbyList consumes the nearby AP lines itself and returns the
                            ' line it stopped on, or "-1" at end of file.
                            tempValue = CStr(GetNearbyList(index, slot_index))
                            ' Stopping on the next section header ends this section normally with
                            ' result 0. This applies to a "System Inventory" stop too, which here
                            ' skips the incomplete-controller handling done at the bottom of the
                            ' loop.
                            If tempValue = "802.11a Configuration" Or tempValue = "802.11A Configuration" Or Left(tempValue, 16) = "System Inventory" Then
                                'we set the new end of configuration indicator to be current line
                                CurrentSection = text_line
                                i = 0
                                GoTo exit_sub
                            ElseIf tempValue = "-1" Then
                                'if last line is -1 then we reach unexpected end of file
                                i = -1
                                GoTo exit_sub
                            End If
                        Else
                            MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10002,
                                                                                                                        "Error: Wrong File format. Unexpected AP config format (no index) or ap name not found"))
                        End If
                    ' A fallback end marker for when the nearby list did not already end the
                    ' section; the header line is handed on through CurrentSection.
                    Case "802.11A Conf", "802.11a Conf", "DHCP Info"
                        'end of config section, this is only here if we do not find end of config  in nearby APs 
                        CurrentSection = text_line
                        i = 0
                        GoTo exit_sub
                    Case Else
                        'point we start analyzing the content
                        If (Not index = -1) And (Not slot_index = -1) Then
                            Select Case Left(text_line, 18)
                                ' Profile header lines store their status text from column 51 and
                                ' switch the flags that decide how later "Channel" rows are read.
                                ' A Noise header turns on noise mode and an Interference header
                                ' turns on interference mode. A Load or Rogue header turns both
                                ' modes off.
                                Case "    Noise Profile."
                                    If Not index = -1 Then
                                        MDIMain.CurrentConfigSet.aps(index).slot(slot_index).NoiseProfile = TrimComplete(Mid(text_line, 51))
                                        IsNoise = True
                                        IsInterference = False
                                    End If
                                Case "    Rogue", "    Rogue Histogra"
                                    If Not index = -1 Then
                                        IsNoise = False
                                        IsInterference = False
                                    End If
                                Case "    Interference P"
                                    If Not index = -1 Then
                                        MDIMain.CurrentConfigSet.aps(index).slot(slot_index).InterferenceProfile = TrimComplete(Mid(text_line, 51))
                                        IsNoise = False
                                        IsInterference = True
                                    End If
                                Case "    Load Profile.."
                                    If Not index = -1 Then
                                        MDIMain.CurrentConfigSet.aps(index).slot(slot_index).LoadProfile = TrimComplete(Mid(text_line, 51))
                                        IsNoise = False
                                        IsInterference = False
                                    End If
                                Case "    Coverage Profi"
                                    If Not index = -1 Then
                                        MDIMain.CurrentConfigSet.aps(index).slot(slot_index).CoverageProfile = TrimComplete(Mid(text_line, 51))
                                    End If
                                Case "    Receive Utiliz" '"    Receive Utilization..................... 1 %"
                                    If Not index = -1 Then
                                        ' Reads 4 characters from column 51, so "1 %" gives 1. A
                                        ' value outside 0..100 is logged as invalid RRM data and
                                        ' stored as 0; i is only scratch here and is set again
                                        ' before every exit.
                                        i = CInt(Val(TrimComplete(Mid(text_line, 51, 4))))
                                        If i > 100 Or i < 0 Then
                                            MDIMain.CurrentConfigSet.aps(index).messagesEnh.Add(New MessageItem(20022,
                                                                                                String.Format("AP: Invalid RRM data found for AP. Section: {0} ", "Receive utilization: " & i)))
                                            MDIMain.CurrentConfigSet.aps(index).slot(slot_index).RXUtilization = 0
                                        Else
                                            MDIMain.CurrentConfigSet.aps(index).slot(slot_index).RXUtilization = i
                                        End If
                                    End If
                                Case "    Transmit Utili" '"    Transmit Utilization..................... 1 %"
                                    If Not index = -1 Then
                                        i = CInt(Val(TrimComplete(Mid(text_line, 51, 4))))
                                        If i > 100 Or i < 0 Then
                                            MDIMain.CurrentConfigSet.aps(index).messagesEnh.Add(New MessageItem(20022,
                                                                                                String.Format("AP: Invalid RRM data found for AP. Section: {0} ", "Transmit utilization: " & i)))
                                            MDIMain.CurrentConfigSet.aps(index).slot(slot_index).TXUtilization = 0
                                        Else
                                            MDIMain.CurrentConfigSet.aps(index).slot(slot_index).TXUtilization = i
                                        End If
                                    End If
                                Case "    Channel Utiliz" 'Channel Utilization..................... 1 %"
                                    If Not index = -1 Then
                                        i = CInt(Val(TrimComplete(Mid(text_line, 51, 4))))
                                        If i > 100 Or i < 0 Then
                                            MDIMain.CurrentConfigSet.aps(index).messagesEnh.Add(New MessageItem(20022,
                                                                                                String.Format("AP: Invalid RRM data found for AP. Section: {0} ", "Channel utilization: " & i)))
                                            MDIMain.CurrentConfigSet.aps(index).slot(slot_index).TotalUtilization = 0
                                        Else
                                            MDIMain.CurrentConfigSet.aps(index).slot(slot_index).TotalUtilization = i
                                        End If
                                    End If
                                Case "    Attached Clien"
                                    If Not index = -1 Then
                                        i = CInt(Val(TrimComplete(Mid(text_line, 51))))
                                        ' The client count is accepted only within 0..200.
                                        ' Anything else is logged and stored as 0.
                                        If i > 200 Or i < 0 Then
                                            MDIMain.CurrentConfigSet.aps(index).messagesEnh.Add(New MessageItem(20022,
                                                                                                String.Format("AP: Invalid RRM data found for AP. Section: {0} ", "Attached Clients: " & i)))
                                            MDIMain.CurrentConfigSet.aps(index).slot(slot_index).AttachedClients = 0
                                        Else
                                            MDIMain.CurrentConfigSet.aps(index).slot(slot_index).AttachedClients = i
                                        End If
                                    End If
                                ' These sub-headers end the noise and interference channel lists,
                                ' so later rows containing "Channel" are not taken as profile
                                ' entries.
                                Case "  Radar Informatio", "  Channel Assignme"
                                    'reset Noise and Interference profile flags
                                    IsNoise = False
                                    IsInterference = False
                                Case "    Current Channe"
                                    If index = -1 Then Exit Select
                                    'Current Channel Average Energy...... -75 dBm/20MHzLast Schedule...... Air Quality
                                    ptr = InStr(text_line, ".. ")
                                    ptr2 = InStr(text_line, "dBm")
                                    If (ptr2 > 0 And ptr > 0) Then
                                        ptr = ptr + 3
                                        If ptr2 - ptr > 0 Then
                                            MDIMain.CurrentConfigSet.aps(index).slot(slot_index).CurrentChannelAverageEnergy = CInt(Val(Mid(text_line, ptr, ptr2 - ptr)))
                                        End If
                                    ElseIf InStr(text_line, "unknown") = 0 Then
                                        MDIMain.CurrentConfigSet.aps(index).slot(slot_index).CurrentChannelAverageEnergy = 0
                                    End If
                                Case "    Previous Chann"
                                    If index = -1 Then Exit Select
                                    'Previous Channel Average Energy.... -75 dBm/20MHz
                                    ptr = InStr(text_line, ".. ")
                                    ptr2 = InStr(text_line, "dBm")
                                    If (ptr2 > 0 And ptr > 0) Then
                                        ptr = ptr + 3
                                        If ptr2 - ptr > 0 Then
                                            MDIMain.CurrentConfigSet.aps(index).slot(slot_index).PreviousChannelAverageEnergy = CInt(Val(Mid(text_line, ptr, ptr2 - ptr)))
                                        End If
                                    ElseIf InStr(text_line, "unknown") = 0 Then
                                        MDIMain.CurrentConfigSet.aps(index).slot(slot_index).PreviousChannelAverageEnergy = 0
                                    End If
                                Case "    Channel Change"
                                    If index = -1 Then Exit Select
                                    ' Channel Change Count............... 0
                                    ptr = InStr(text_line, ".. ")
                                    If ptr > 0 Then
                                        ptr = ptr + 3
                                        MDIMain.CurrentConfigSet.aps(index).slot(slot_index).ChannelChangeCount = CInt(Val(Mid(text_line, ptr)))
                                    End If
                                Case "    Last Channel C"
                                    If index = -1 Then Exit Select
                                    'Last Channel Change Time........... Wed Nov 21 02:07:51 2012
                                    ptr = InStr(text_line, ".. ")
                                    If ptr > 0 Then
                                        ptr = ptr + 3
                                        MDIMain.CurrentConfigSet.aps(index).slot(slot_index).LastChannelChangeTime = Mid(text_line, ptr)
                                    End If
                                ' Turns on table mode: from here on, every non-header line is read
                                ' as a fixed-column device row until a third-party or "AP does not
                                ' have" line ends it.
                                Case "  Persistent Inter"
                                    'persistant device probably will never appear before any noise or interference information
                                    IsClean = True
                                Case "  All third party ", "AP does not have t"
                                    IsClean = False
                                Case Else
                                    ' A Rogue Histogram line can also appear in an unexpected
                                    ' place, so it ends noise and interference mode wherever it is
                                    ' found.
                                    If InStr(text_line, "Rogue Histogram") > 0 Then
                                        'might be outoforder the only section loaded before rogue would be noise and interference profile
                                        IsNoise = False
                                        IsInterference = False
                                    End If
                            End Select
                            If Not index = -1 Then
                                ' CInt of a Boolean True is -1 (all bits set), so the bitwise And
                                ' keeps the InStr position only when a flag is on. The test is
                                ' therefore nonzero only for lines that contain "Channel" while
                                ' noise or interference mode is active.
                                If (InStr(text_line, "Channel") And CInt(IsNoise Or IsInterference)) <> 0 Then
                                    If IsNoise Then
                                        wcnavalue = New ChannnelNoise
                                        ' The channel number runs from 8 characters after "Channel
                                        ' " up to the first "..". For "    Channel 36........" ptr
                                        ' is 5+8=13 and ".." is at 15, so Mid(13, 2) gives "36".
                                        ptr2 = InStr(text_line, "..")
                                        ptr = InStr(text_line, "Channel ") + 8
                                        If ptr <> 0 And ptr2 - ptr > 0 Then
                                            wcnavalue.Channel_Num = CInt(Val(Mid(text_line, ptr, ptr2 - ptr)))
                                        Else
                                            MDIMain.CurrentConfigSet.aps(index).messagesEnh.Add(New MessageItem(10016, "Line structure error while parsing Noise profile, no channel number"))
                                        End If
                                        ptr = InStr(text_line, ".. ")
                                        ptr2 = InStr(text_line, "dBm")
                                        ' The noise value is read between ".. " and "dBm", as for
                                        ' the average energy. "N/A" rows are accepted without a
                                        ' value, and any other row without markers is logged.
                                        If (ptr2 > 0 And ptr > 0) Then
                                            ptr = ptr + 3
                                            If ptr2 - ptr > 0 Then
                                                wcnavalue.dBm = CDbl(Val(Mid(text_line, ptr, ptr2 - ptr)))
                                            End If
                                        ElseIf InStr(text_line, "N/A") = 0 Then
                                            MDIMain.CurrentConfigSet.aps(index).messagesEnh.Add(New MessageItem(10016, "Line structure error while parsing Noise profile, no noise value"))
                                        End If
                                        ' The entry is added even when a field could not be read,
                                        ' so missing fields keep their defaults.
                                        MDIMain.CurrentConfigSet.aps(index).slot(slot_index).ChannelNoise.Add(wcnavalue)
                                        ' A positive noise reading is flagged on the AP as a
                                        ' possible radio fault.
                                        If wcnavalue.dBm > 0 Then
                                            MDIMain.CurrentConfigSet.aps(index).messagesEnh.Add(New MessageItem(20019, "AP: RRM values out of range, potential damaged radio, please double check with direct testing before replacement"))
                                        End If
                                    ElseIf IsInterference Then
                                        tempinterference = New ChannnelInterference
                                        ptr2 = InStr(text_line, "..")
                                        ptr = InStr(text_line, "Channel ") + 8
                                        If (ptr2 - ptr > 0 And ptr <> 0) Then
                                            tempinterference.Channel_Num = CInt(Val(Mid(text_line, ptr, ptr2 - ptr)))
                                        Else
                                            MDIMain.CurrentConfigSet.aps(index).messagesEnh.Add(New MessageItem(10017,
                                                                                                "Line structure error while parsing Interference profile, no channel number"))
                                        End If
                                        ' The percentage is taken between "@" and "%", and the
                                        ' power runs from the first "-" to "dBm". For a line
                                        ' ending "-80 dBm @ 5%" these give 5 and -80. Pagination
                                        ' prompts ("More or (q)", "current module or") and "N/A"
                                        ' rows are not logged as errors.
                                        ptr = InStr(text_line, "@") + 1
                                        ptr2 = InStr(text_line, "%")
                                        If (ptr2 - ptr > 0 And ptr <> 0) Then
                                            tempinterference.percentage = CInt(Val(Mid(text_line, ptr, ptr2 - ptr)))
                                        ElseIf (InStr(text_line, "N/A") = 0 And InStr(text_line, "More or (q)") = 0) And InStr(text_line, "current module or") = 0 Then
                                            MDIMain.CurrentConfigSet.aps(index).messagesEnh.Add(New MessageItem(10017,
                                                                                                "Line structure error while parsing Interference profile, no interference percentage value"))
                                        End If
                                        ptr = InStr(text_line, "-")
                                        ptr2 = InStr(text_line, "dBm")
                                        If (ptr2 - ptr > 0 And ptr <> 0) Then
                                            tempinterference.power = CInt(Val(Mid(text_line, ptr, ptr2 - ptr)))
                                        ElseIf InStr(text_line, "N/A") = 0 And InStr(text_line, "More or (q)") = 0 And InStr(text_line, "current module or") = 0 Then
                                            MDIMain.CurrentConfigSet.aps(index).messagesEnh.Add(New MessageItem(10017, "Line structure error while parsing Interference profile, no interference percentage value"))

                                        End If
                                        MDIMain.CurrentConfigSet.aps(index).slot(slot_index).ChannelInterference.Add(tempinterference)
                                    End If
                                    'interference line structure changes depnding on measuremnt mode, need additional line scanning to make sure the section is done
                                End If
                                ' SNR and RSSI histogram rows are checked on every line of an AP
                                ' slot, whatever the profile flags are.
                                If (Left(text_line, 7) = "    SNR") Then
                                    snr = New SNRLevel
                                    nearby_index = InStr(text_line, "clients")
                                    If nearby_index > 0 Then
                                        ' Val reads the leading number from column 51 onward, so a
                                        ' "12 clients" field gives 12. Counts above 200 are logged
                                        ' and reset to 0.
                                        snr.Client_Count = CInt(Val(Mid(text_line, 51, nearby_index) + "."))
                                        If snr.Client_Count > 200 Then
                                            snr.Client_Count = 0
                                            MDIMain.CurrentConfigSet.aps(index).messagesEnh.Add(New MessageItem(20022,
                                                                                                String.Format("AP: Invalid RRM data found for AP. Section: {0} ", "SNR Histogram")))
                                        End If
                                    Else
                                        MDIMain.CurrentConfigSet.aps(index).messagesEnh.Add(New MessageItem(10018, "Line structure error while parsing Coverage profile, no client count"))
                                    End If
                                    nearby_index = InStr(text_line, "dB")
                                    If nearby_index = 0 Then nearby_index = InStr(text_line, "db")
                                    If nearby_index > 0 Then
                                        ' The dB level is read from the 6 characters starting at
                                        ' column 8, right after the "    SNR" prefix, and only
                                        ' when "dB" or "db" occurs somewhere in the line.
                                        snr.dB = CInt(Val(Mid(text_line, 8, 6) + "."))
                                    Else
                                        MDIMain.CurrentConfigSet.aps(index).messagesEnh.Add(New MessageItem(10018, "Line structure error while parsing Coverage profile, no db "))
                                    End If
                                    ' A failing Add is ignored, so one rejected SNR entry does not
                                    ' abort the rest of the section through the outer Catch.
                                    Try
                                        MDIMain.CurrentConfigSet.aps(index).slot(slot_index).SNRLevels.Add(snr)
                                    Catch ex As Exception
                                        'Probably duplicate db level
                                    End Try
                                End If
                                If (Left(text_line, 7) = "    RSS") Then
                                    rssi = New RSSILevel
                                    nearby_index = InStr(text_line, "clients")
                                    If nearby_index > 0 Then
                                        rssi.Client_Count = CInt(Val(Mid(text_line, 51, nearby_index) + "."))
                                        If rssi.Client_Count > 200 Then
                                            MDIMain.CurrentConfigSet.aps(index).messagesEnh.Add(New MessageItem(20022,
                                                                                                String.Format("AP: Invalid RRM data found for AP. Section: {0} ", "SNR client histogram")))
                                            rssi.Client_Count = 0
                                        End If
                                    Else
                                        MDIMain.CurrentConfigSet.aps(index).messagesEnh.Add(New MessageItem(10018, "Line structure error while parsing Coverage profile, no client count"))
                                    End If
                                    nearby_index = InStr(text_line, "dB")
                                    If nearby_index = 0 Then nearby_index = InStr(text_line, "db")
                                    If nearby_index > 0 Then
                                        ' The RSSI label is one character longer than the SNR one,
                                        ' so the level starts at column 9.
                                        rssi.dB = CInt(Val(Mid(text_line, 9, 6) + "."))
                                        ' Only levels from -100 to -52 dBm are kept. Anything else
                                        ' is logged and neither stored nor counted.
                                        If rssi.dB >= -100 And rssi.dB <= -52 Then
                                            MDIMain.CurrentConfigSet.aps(index).slot(slot_index).RSSILevels.Add(CType(rssi, RSSILevel))
                                            If slot_index = 0 Then
                                                ' The client count is also summed into the
                                                ' controller-wide histogram bucket chosen by
                                                ' toRSSILevel: the B array for slot 0 and the A
                                                ' array for every other slot.
                                                MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).ClientSignalStregthB(toRSSILevel(rssi.dB)) += rssi.Client_Count
                                            Else
                                                MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).ClientSignalStregthA(toRSSILevel(rssi.dB)) += rssi.Client_Count
                                            End If
                                        Else
                                            MDIMain.CurrentConfigSet.aps(index).messagesEnh.Add(New MessageItem(10011, "Line structure error while parsing Coverage profile, no db "))
                                        End If
                                    Else
                                        MDIMain.CurrentConfigSet.aps(index).messagesEnh.Add(New MessageItem(10011, "Line structure error while parsing Coverage profile, no db "))
                                    End If
                                End If
                                If IsClean = True Then
                                    text_sub = Left(text_line, 11)
                                    ' Blank lines, dash separators, column headers, the table
                                    ' title and pagination prompts are skipped; only data rows
                                    ' reach the column parsing below.
                                    If (text_sub <> "" And text_sub <> "  ---------" And
                                            text_sub <> "-----------" And text_sub <> "  Classtype" And
                                            text_sub <> "  Persisten" And
                                            text_sub <> "  Class Typ" And text_sub <> "--More or (") Then
                                        Dim TempCleanAirDevice As CleanAirDevice
                                        TempCleanAirDevice = New CleanAirDevice
                                        ' Fixed columns: class type 1-29, channel 30-36, duty
                                        ' cycle 39-44, RSSI 47-56 and last update 59-84. Val turns
                                        ' missing numeric columns into 0.
                                        TempCleanAirDevice.ClassType = TrimComplete(Mid(text_line, 1, 29))
                                        TempCleanAirDevice.Channel = CInt(Val(Mid(text_line, 30, 7)))
                                        TempCleanAirDevice.DC = CInt(Val(Mid(text_line, 39, 6)))
                                        TempCleanAirDevice.RSSI = CInt(Val(Mid(text_line, 47, 10)))
                                        TempCleanAirDevice.LastUpdate = TrimComplete(Mid(text_line, 59, 26))
                                        'looks like this persistant device info does not show device type for all 2602AP or not completed line, using previous line type
                                        'lower perfromance but normally because of missing interference information
                                        If TempCleanAirDevice.ClassType = "" And MDIMain.CurrentConfigSet.aps(index).slot(slot_index).PersistentDevices.Count > 0 Then
                                            TempCleanAirDevice.ClassType = CStr(MDIMain.CurrentConfigSet.aps(index).slot(slot_index).PersistentDevices(MDIMain.CurrentConfigSet.aps(index).slot(slot_index).PersistentDevices.Count).ClassType)
                                            TempCleanAirDevice.LastUpdate = CStr(MDIMain.CurrentConfigSet.aps(index).slot(slot_index).PersistentDevices(MDIMain.CurrentConfigSet.aps(index).slot(slot_index).PersistentDevices.Count).lastupdate)
                                        End If
                                        MDIMain.CurrentConfigSet.aps(index).slot(slot_index).PersistentDevices.Add(TempCleanAirDevice)
                                        ' Marks the current controller as having persistent
                                        ' interference devices.
                                        MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).CleairDevice = True
                                    End If
                                End If
                            End If
                        End If
                End Select
                ' Reaching "System Inventory" here means no section delimiter was seen. Parsed
                ' data is kept, the controller is marked Incomplete, and a new controller is
                ' appended, so later sections write to a fresh entry. Result 2 tells the caller
                ' about this.
                If Left(text_line, 16) = "System Inventory" Then
                    'oops reached end of our section by System inventory without finding end of AutoRF, saving what can be saved
                    CurrentSection = "System Inventory"
                    MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10001, "Error: Incomplete config or section delimiter not found in AP AutoRF"))
                    MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).Incomplete = True
                    MDIMain.CurrentConfigSet.controllers.Add(New controller)
                    i = 2
                    GoTo exit_sub
                Else
                    ' Readline advances text_line and sets EndofFile. It is skipped on the exit
                    ' above, so the "System Inventory" line stays in text_line for the caller.
                    Readline()
                End If
            Loop Until EndofFile
        Catch ex As Exception
            ' The name of the running method is taken from the stack trace, so the notification
            ' and the log message both say where parsing failed, alongside the offending line.
            Dim methodName As String = (New Diagnostics.StackTrace()).GetFrame(0).GetMethod().Name
            ErrorBox.notify("Parsing Error", _
                        "Error on " & methodName, _
                        "Please send config file to parser-feedback@team.example." & vbCrLf & vbCrLf & "Exception message:" & vbCrLf & ex.Message _
                        , "Line causing the problem: " & vbCrLf & text_line & vbCrLf & "---" & vbCrLf & ex.ToString)
            ' The message is logged only if a controller exists, because the controllers
            ' collection is indexed by Count.
            If MDIMain.CurrentConfigSet.controllers.Count > 0 Then MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10011, "Exception catch parsing file " & methodName))
            i = -1
            GoTo exit_sub

        End Try


        ' Reached only when EndofFile ended the loop before any section delimiter was found.
        MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10006, "Error: Section delimiter not found. Reached end of file in AP AutoRF"))
        i = -1

exit_sub:
        ' Every path, including the exception path, sets i just before jumping here, so any
        ' leftover scratch value from the utilization parsing never becomes the result.
        GetAPAutoRF = i
    End Function


End Module
