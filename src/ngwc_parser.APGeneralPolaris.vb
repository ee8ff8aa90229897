' Builds one access point record from a line-oriented XML dump of an AP's general configuration
' and, when the response's closing tag arrives, appends it to the current config set's AP list.
' Each line's first tag is matched first. An opening tag sets a state string, a closing tag resets
' that state to "next", and any line matching no tag is decoded according to the current state, so
' most values come from the lines between an element's tags. Uptimes, join time and MTU are
' decoded straight from their tag line, and the radio slot element hands the same AP object to
' GetNGAPSlotConfigPolaris. End of file or an exception logs a message against the current
' controller, and the AP is not added.
Imports System.Net.NetworkInformation
Imports System.Net
Partial Module ngwc_parser

    ''' <summary>
    ''' Reads through the module-level text_line, Readline and EndofFile, so it must be called with
    ''' the reader positioned inside the AP general section.
    ''' </summary>
    Public Sub GetNGAPConfigGeneralPolaris()
        Dim Start As Integer, last As Integer, tmpdbl As Long
        Dim radio As New AP
        ' tagvalue keeps its value across loop iterations; it is what links a value line to the
        ' element opened on an earlier line.
        Dim tagread As String, tagvalue As String
        Dim eth_mac As Integer
        Dim dateum As Date

        ' temppower holds the power mode until powerType is read, so powerMode must come first or
        ' the combined PowerState ends with an empty part.
        Dim tempstr, temppower As String

        Try

            ' The loop ends normally only through the response's closing tag; running out of lines
            ' falls through to the end-of-file message below.
            Do
                Readline()
                ' Extracts the first tag including its ">" but not its "<": for "<ApName>", Start
                ' is 2 and last is 9, so Mid returns the seven characters "ApName>".
                Start = InStr(text_line, "<") + 1
                last = InStr(text_line, ">") + 1

                tagread = Mid(text_line, Start, last - Start)
                ' Known tags are handled here and the line is finished; anything else is treated
                ' as a value line for the element opened earlier.
                Select Case tagread
                    Case = "ApName>"
                        tagvalue = "apname"
                    Case = "/ApName>"
                        tagvalue = "next"
                    Case = "MacAddr>"
                        tagvalue = "radmac"
                    Case = "/MacAddr>"
                        tagvalue = "next"
                    Case = "AdminState>"
                        tagvalue = "adminstate"
                    Case = "/AdminState>"
                        tagvalue = "next"
                    Case = "apModelFullStr>"
                        tagvalue = "model"
                    Case = "/apModelFullStr>"
                        tagvalue = "next"
                    Case = "radEnetMac>"
                        tagvalue = "mac"
                    Case = "/radEnetMac>"
                        tagvalue = "next"
                    Case = "apSerialNum>"
                        tagvalue = "serial"
                    Case = "/apSerialNum>"
                        tagvalue = "next"
                    Case = "ApMode>"
                        tagvalue = "mode"
                    Case = "/ApMode>"
                        tagvalue = "next"
                    Case = "certType>"
                        tagvalue = "certtype"
                    Case = "/certType>"
                        tagvalue = "next"
                    Case = "GroupName>"
                        tagvalue = "apgroup"
                    Case = "/GroupName>"
                        tagvalue = "next"
                    Case = "powerMode>"
                        tagvalue = "powermode"
                    Case = "/powerMode>"
                        tagvalue = "next"
                    Case = "powerType>"
                        tagvalue = "powertype"
                    Case = "/powerType>"
                        tagvalue = "next"
                    Case = "primaryMwarName>"
                        tagvalue = "primaryWLC"
                    ' The controller states open on the name element but close only on the IP
                    ' address element, so the name line and the address line are both decoded
                    ' under the same state.
                    Case = "/primaryMwarIpAddr>"
                        tagvalue = "next"
                    Case = "secondaryMwarName>"
                        tagvalue = "secondaryWLC"
                    Case = "/secondaryMwarIpAddr>"
                        tagvalue = "next"
                    Case = "tertiaryMwarName>"
                        tagvalue = "tertiaryWLC"
                    Case = "/tertiaryMwarIpAddr>"
                        tagvalue = "next"
                    Case = "username>"
                        tagvalue = "username"
                    Case = "/username>"
                        tagvalue = "next"
                    Case = "apUpTime>"
                        ' Single-line element: the value sits between "Time>" and the closing tag
                        ' on this line, and tagvalue is left unchanged.
                        Start = InStr(text_line, "Time>") + 5
                        last = InStr(text_line, "</apUp")
                        radio.APUpTime = SecondsToDateTimeSerial(Val(Mid(text_line, Start, last - Start)))
                    Case = "lwappUpTime>"
                        Start = InStr(text_line, "Time>") + 5
                        last = InStr(text_line, "</lwap")
                        radio.LWAPPUptime = SecondsToDateTimeSerial(Val(Mid(text_line, Start, last - Start)))
                    Case = "joinTime>"
                        Start = InStr(text_line, "Time>") + 5
                        last = InStr(text_line, "</join")
                        ' The value counts seconds from the Unix epoch; the resulting Date is
                        ' stored as text, so its format follows the current culture.
                        dateum = DateAdd(DateInterval.Second, Val(Mid(text_line, Start, last - Start)), New Date(1970, 1, 1))
                        radio.JoinTime = dateum.ToString
                    Case = "mtu>"
                        Start = InStr(text_line, "mtu>") + 4
                        last = InStr(text_line, "</mtu")
                        radio.CAPWAPMTU = Val(Mid(text_line, Start, last - Start))
                    Case = "lradIpAddr>"
                        tagvalue = "ip"
                    Case = "/lradIpAddr>"
                        tagvalue = "next"
                    Case = "lradNetMask>"
                        tagvalue = "mask"
                    Case = "/lradNetMask>"
                        tagvalue = "next"
                    Case = "lradGateway>"
                        tagvalue = "gateway"
                    Case = "/lradGateway>"
                        tagvalue = "next"
                    Case = "tcpAdjustMssState>"
                        tagvalue = "tcpmss"
                    Case = "/tcpAdjustMssState>"
                        tagvalue = "next"
                    Case = "rogueDetectionMode>"
                        tagvalue = "rogue"
                    Case = "/rogueDetectionMode>"
                        tagvalue = "next"
                    Case = "apAntennaBandMode>"
                        tagvalue = "antennabandmode"
                    Case = "/apAntennaBandMode>"
                        tagvalue = "next"
                    Case = "msg_wcm_RadSlotCB_op>"
                        ' Passes the AP being built so slot data lands on the same object; once
                        ' that call returns, reading resumes with the next line.
                        GetNGAPSlotConfigPolaris(radio)
                    Case = "/iossr-response>"
                        ' The only normal exit: the AP is committed only when this closing tag is
                        ' seen, so a dump that ends early never adds a partial AP.
                        MDIMain.CurrentConfigSet.aps.Add(radio)
                        Exit Sub
                    Case Else
                        ' Unknown tags, including value lines whose first "<" starts a value tag,
                        ' go on to the state-based decoding.
                        GoTo checkpoint2
                End Select

                GoTo readnextline
checkpoint2:

                ' Closing tags have already set "next" in the first Select, so the closing line
                ' itself is never decoded and "next" lines fall to Case Else.
                Select Case tagvalue
                    Case = "apname"
                        ' If " <v" is missing, InStr returns 0 and Start becomes 1, so the check
                        ' then tests the line's first two characters instead.
                        Start = InStr(text_line, " <v") + 1
                        tempstr = Mid(text_line, Start, 2)
                        If tempstr = "<v" Then
                            ' Skips a fixed nine characters from the "<v" tag's start, so the
                            ' value tag must have exactly that length for the name to start at the
                            ' right place.
                            Start = InStr(text_line, "<v") + 9
                            last = InStr(text_line, "</")
                            radio.name = Mid(text_line, Start, last - Start)
                            ' Links the AP to the last next-gen controller parsed; an empty
                            ' controller list makes the index -1, which throws and is caught
                            ' below.
                            radio.controller = MDIMain.CurrentConfigSet.ngcontrollers(MDIMain.CurrentConfigSet.ngcontrollers.Count - 1).Name
                            radio.controllerID = MDIMain.CurrentConfigSet.ngcontrollers.Count - 1
                        End If
                    Case = "mac"
                        If text_line.Length > 0 Then
                            'Track from character: " <m..."
                            Start = InStr(text_line, "<m") + 5
                            last = InStr(text_line, "</")
                            ' Each value line carries one MAC byte as a decimal number; it is
                            ' converted to hex and padded to two digits, so 10 becomes "0A".
                            eth_mac = Val(Mid(text_line, Start, last - Start))
                            radio.ethmac &= IIf(Hex(eth_mac).Length < 2, 0 & Hex(eth_mac), Hex(eth_mac))
                            ' Dots are added after the second and fourth bytes: lengths 4 and 9
                            ' become 5 and 10, so six bytes give the 14-character form
                            ' xxxx.xxxx.xxxx.
                            If radio.ethmac.Length = 4 Or radio.ethmac.Length = 9 Then radio.ethmac += "."
                        End If
                    Case = "adminstate"
                        If text_line.Length > 0 Then
                            ' Any non-empty line in the element overwrites the result, so the last
                            ' such line before the closing tag decides the state.
                            If InStr(text_line, "ENABLE") > 0 Then
                                radio.AdminState = "Enabled"
                            Else : radio.AdminState = "Disabled"
                            End If
                        End If
                    Case = "model"
                        Start = InStr(text_line, " <v") + 1
                        tempstr = Mid(text_line, Start, 2)
                        If tempstr = "<v" Then
                            Start = InStr(text_line, "<v") + 9
                            last = InStr(text_line, "</")
                            radio.model = Mid(text_line, Start, last - Start)
                        End If
                    Case = "radmac"
                        'Track from character: " <m..."
                        Start = InStr(text_line, "<m") + 5
                        last = InStr(text_line, "</")
                        eth_mac = Val(Mid(text_line, Start, last - Start))
                        ' Same byte-by-byte hex build and dotting as the Ethernet MAC, but without
                        ' the empty-line guard, so an empty line still runs through Val.
                        radio.radiomac &= IIf(Hex(eth_mac).Length < 2, 0 & Hex(eth_mac), Hex(eth_mac))
                        If radio.radiomac.Length = 4 Or radio.radiomac.Length = 9 Then radio.radiomac += "."
                    Case = "serial"
                        Start = InStr(text_line, " <v") + 1
                        tempstr = Mid(text_line, Start, 2)
                        If tempstr = "<v" Then
                            Start = InStr(text_line, "<v") + 9
                            last = InStr(text_line, "</")
                            radio.serial = Mid(text_line, Start, last - Start)
                            ' The expiration date is recomputed from its current value once a
                            ' serial is found; an AP without a serial line keeps the value
                            ' unchanged.
                            radio.CertExpirationDate = CalculateCertExpire(radio.CertExpirationDate)
                        End If
                    Case = "mode"
                        If text_line.Length > 0 Then
                            ' The prefix is 18 characters, so the mode starts right after it and
                            ' runs to "/>": for a line holding the prefix followed by LOCAL and
                            ' "/>", the mode is "LOCAL".
                            Start = InStr(text_line, "<ENM_SPAM_AP_MODE_") + 18
                            last = InStr(text_line, "/>")
                            radio.mode = Mid(text_line, Start, last - Start)
                        End If
                    Case = "certtype"
                        If text_line.Length > 0 Then
                            ' The 13-character prefix is skipped the same way to leave only the
                            ' certificate type name.
                            Start = InStr(text_line, "<ENM_AP_CERT_") + 13
                            last = InStr(text_line, "/>")
                            radio.CertType = Mid(text_line, Start, last - Start)
                        End If
                    Case = "apgroup"
                        Dim X As Integer
                        Start = InStr(text_line, " <v") + 1
                        tempstr = Mid(text_line, Start, 2)
                        If tempstr = "<v" Then
                            Start = InStr(text_line, "<v") + 9
                            last = InStr(text_line, "</")
                            radio.groupname = Mid(text_line, Start, last - Start)
                            ' A return of -1 means the group was not found; the AP is still built,
                            ' with message 10011 recorded on the AP instead of an exception.
                            X = FindAPGroupbyNAme(radio.groupname, MDIMain.CurrentConfigSet.controllers.Count, True)
                            If X <> -1 Then radio.ApGroupID = X Else radio.messagesEnh.Add(New MessageItem(10011, "Line structure error while parsing AP group name profile, group not found:" & radio.groupname))
                        End If
                    Case = "powermode"
                        If text_line.Length > 0 Then
                            ' The 11-character prefix is skipped; the mode is only held here and
                            ' is written out when the power source arrives.
                            Start = InStr(text_line, "<ENM_DOT11_") + 11
                            last = InStr(text_line, "/>")
                            temppower = Mid(text_line, Start, last - Start)
                        End If

                    Case = "powertype"
                        If text_line.Length > 0 Then
                            Start = InStr(text_line, "<ENM_PWR_SRC_") + 13
                            last = InStr(text_line, "/>")
                            ' PowerState is "source / mode", joining this line's value with the
                            ' mode kept from the powerMode element.
                            radio.PowerState = Mid(text_line, Start, last - Start) & " / " & temppower

                        End If
                    Case = "primaryWLC"
                        Start = InStr(text_line, " <v") + 1
                        tempstr = Mid(text_line, Start, 2)
                        If tempstr = "<v" Then
                            Start = InStr(text_line, "<v") + 9
                            last = InStr(text_line, "</")
                            radio.primarysw = Mid(text_line, Start, last - Start)
                        End If
                        ' The same line is checked again for an address value; a line can supply
                        ' the name, the address, or neither.
                        Start = InStr(text_line, " <a") + 1
                        tempstr = Mid(text_line, Start, 2)
                        If tempstr = "<a" Then
                            Start = InStr(text_line, "<a") + 6
                            last = InStr(text_line, "</")
                            ' The address arrives as a decimal number; it is read into a Long so
                            ' values above the Integer range still fit before Long2IP formats it.
                            tmpdbl = Val(Mid(text_line, Start, last - Start))
                            radio.PrimaryIP = Long2IP(tmpdbl)
                        End If
                    Case = "secondaryWLC"
                        Start = InStr(text_line, " <v") + 1
                        tempstr = Mid(text_line, Start, 2)
                        If tempstr = "<v" Then
                            Start = InStr(text_line, "<v") + 9
                            last = InStr(text_line, "</")
                            radio.secondarysw = Mid(text_line, Start, last - Start)
                        End If
                        Start = InStr(text_line, " <a") + 1
                        tempstr = Mid(text_line, Start, 2)
                        If tempstr = "<a" Then
                            Start = InStr(text_line, "<a") + 6
                            last = InStr(text_line, "</")
                            tmpdbl = Val(Mid(text_line, Start, last - Start))
                            radio.secondaryip = Long2IP(tmpdbl)
                        End If
                    Case = "tertiaryWLC"
                        Start = InStr(text_line, " <v") + 1
                        tempstr = Mid(text_line, Start, 2)
                        If tempstr = "<v" Then
                            Start = InStr(text_line, "<v") + 9
                            last = InStr(text_line, "</")
                            radio.tertiarysw = Mid(text_line, Start, last - Start)
                        End If
                        Start = InStr(text_line, " <a") + 1
                        tempstr = Mid(text_line, Start, 2)
                        If tempstr = "<a" Then
                            Start = InStr(text_line, "<a") + 6
                            last = InStr(text_line, "</")
                            tmpdbl = Val(Mid(text_line, Start, last - Start))
                            radio.tertiaryip = Long2IP(tmpdbl)
                        End If
                    Case = "username"
                        Start = InStr(text_line, " <v") + 1
                        tempstr = Mid(text_line, Start, 2)
                        If tempstr = "<v" Then
                            Start = InStr(text_line, "<v") + 9
                            last = InStr(text_line, "</")
                            radio.APUsername = Mid(text_line, Start, last - Start)
                        End If
                    Case = "ip"
                        Start = InStr(text_line, " <a") + 1
                        last = InStr(text_line, "/>")
                        tempstr = Mid(text_line, Start, 2)
                        If tempstr = "<a" Then

                            Start = InStr(text_line, "<a") + 6
                            last = InStr(text_line, "</")
                            tmpdbl = Val(Mid(text_line, Start, last - Start))
                            radio.ipaddress = Long2IP(tmpdbl)
                        End If
                    Case = "mask"
                        Start = InStr(text_line, " <a") + 1
                        tempstr = Mid(text_line, Start, 2)
                        If tempstr = "<a" Then
                            Start = InStr(text_line, "<a") + 6
                            last = InStr(text_line, "</")
                            tmpdbl = Val(Mid(text_line, Start, last - Start))
                            radio.mask = Long2IP(tmpdbl)
                        End If
                    Case = "gateway"
                        Start = InStr(text_line, " <a") + 1
                        tempstr = Mid(text_line, Start, 2)
                        If tempstr = "<a" Then
                            Start = InStr(text_line, "<a") + 6
                            last = InStr(text_line, "</")
                            tmpdbl = Val(Mid(text_line, Start, last - Start))
                            radio.gateway = Long2IP(tmpdbl)
                        End If
                    Case = "tcpmss"
                        If text_line.Length > 0 Then
                            ' The TCP MSS flag is True only when the line contains "TRUE"; any
                            ' other non-empty line sets False.
                            If InStr(text_line, "TRUE") > 0 Then
                                radio.TCPState = True
                            Else
                                radio.TCPState = False
                            End If

                        End If
                    Case = "rogue"
                        If text_line.Length > 0 Then
                            If InStr(text_line, "TRUE") > 0 Then
                                radio.RogueDetection = True
                            Else
                                radio.RogueDetection = False
                            End If
                        End If
                    Case = "antennabandmode"
                        If text_line.Length > 0 Then
                            ' The 19-character prefix is skipped, leaving the band mode name up to
                            ' "/>".
                            Start = InStr(text_line, "<ENM_ANT_BAND_MODE_") + 19
                            last = InStr(text_line, "/>")
                            radio.AntennaBandMode = Mid(text_line, Start, last - Start)
                        End If
                    Case Else

                End Select

readnextline:

            Loop Until EndofFile
            ' Reached only when the file ends before the response's closing tag; the AP under
            ' construction is dropped.
            MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).messagesenh.Add(New MessageItem(10006, "Error: Section delimiter not found. Reached end of file in AP config General"))
        Catch ex As Exception
            ' Frame 0 of a new stack trace is this method, so its name is reported without being
            ' written out by hand.
            Dim currentMethod As String = (New Diagnostics.StackTrace).GetFrame(0).GetMethod.Name
            ErrorBox.notify("Parsing Error", "Error on " & currentMethod, _
            "Please send config file to parser-support@mail.example.

Exception message:
" & ex.Message, "Line causing the problem: 
" & text_line & "
---
" & ex.ToString)
            ' Besides the dialog, the failure is recorded as message 10011 on the current
            ' controller, and the AP being built is not added.
            MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).messagesEnh.Add(New MessageItem(10011, "Exception catch parsing file " & currentMethod))
        End Try
    End Sub
End Module
