' Provides lookup and conversion helpers over the access point data held in
' MDIMain.CurrentConfigSet. The Find functions turn a name, MAC address or AP group name into a
' position or id, reading the aps list or its name and MAC dictionaries, and return -1 when
' nothing matches. FindRXNeigh gives the position of one AP's radio MAC in another AP's per-slot
' neighbor list. Paired Select tables translate channels, RSSI and SNR values to 1-based level
' numbers and back, each returning -1 outside its table. Radio MACs ending in "f" are rewritten to
' end in "0" before comparison, both in FindAPbyRadioMac and in the slot 1 neighbor search.
Option Explicit On

Module ap_functions
    ''' <summary>
    ''' The three mode strings are compared exactly and case-sensitively; any other mode, including
    ''' an empty one, gives False.
    ''' </summary>
    Public Function isFlexAP(ByVal ap As ap) As Boolean
        'Verify if the ap is a flexconnect ap....
        If ap.mode = "FlexConnect" Or ap.mode = "Flex+Bridge" Or ap.mode = "FlexConnect in OfficeExtend mode" Then ' FlexConnect
            Return True
        End If
        Return False
    End Function
    Public Function IsSideChannel(ByVal channel1 As Integer, ByVal channel2 As Integer) As Boolean
        Dim ch1 As Integer
        Dim ch2 As Integer

        ' Equal channels count as not side channels, so the same channel never matches.
        If channel1 = channel2 Then Return False
        ch1 = CInt(Val(channel1))
        ch2 = CInt(Val(channel2))

        ' Both channels must be positive and at most 4 apart: 1 and 4 differ by 3 and give True,
        ' while 1 and 6 differ by 5 and give False.
        If ch1 > 0 And ch2 > 0 And Math.Abs(ch1 - ch2) < 5 Then
            Return True
        Else
            Return False
        End If
    End Function

    Public Function CompensatedPower(ByRef AP As ap, ByRef APNeigh As ap, ByVal neighbor As Integer, ByVal slot As Integer) As Integer
        ' Requires the neighbor's TX power level list to be non-empty and its current Power level
        ' to be nonzero and not beyond the list's count; otherwise 0 is returned, which cannot be
        ' told apart from a computed 0.
        If APNeigh.slot(slot).TXPowerLevels.Count > 0 And APNeigh.slot(slot).Power <= APNeigh.slot(slot).TXPowerLevels.Count And APNeigh.slot(slot).Power <> 0 Then
            ' Subtracts the gap between the neighbor's entry 1 and the entry at its current Power
            ' from the heard power: with nearPower -70, entry 1 of 20 and entry 3 of 14 at Power
            ' 3, the result is -70 - 6 = -76.
            Return AP.slot(slot).nearPower(neighbor) - (APNeigh.slot(slot).TXPowerLevels(1) - APNeigh.slot(slot).TXPowerLevels(APNeigh.slot(slot).Power))
        Else
            Return 0
        End If
    End Function
    Public Function FindStartofAddress(ByVal line As String) As Integer
        ' Finds the first two lowercase hex digits followed by a colon; a failed Match reports
        ' Index 0, so no match looks the same as an address at the very start of the line.
        Return System.Text.RegularExpressions.Regex.Match(line, "[0-9a-f][0-9a-f]:").Index

    End Function
    Public Function FindApByName(ByVal NameToSearch As String, ByVal legacycode As Boolean) As Integer
        ' Once any controller is loaded, only the aps_namelist dictionary is consulted and
        ' legacycode is ignored.
        If MDIMain.CurrentConfigSet.controllers.Count > 0 Then
            If MDIMain.CurrentConfigSet.aps_namelist.ContainsKey(NameToSearch) Then
                Return MDIMain.CurrentConfigSet.aps_namelist(NameToSearch)
            Else
                Return -1
            End If
        End If

        If legacycode = True Then
            Dim i As Integer = 0
            If MDIMain.CurrentConfigSet.aps.Count = 0 Then Return -1
            ' The scan stops at the first AP with an empty name, treating it as the end of the
            ' used entries; the Count check above keeps aps(0) from being read on an empty list.
            Do
                Select Case MDIMain.CurrentConfigSet.aps(i).name
                    Case NameToSearch
                        Return i
                    Case ""
                        Return -1
                    Case Else

                End Select
                i = i + 1
            Loop Until i = MDIMain.CurrentConfigSet.aps.Count
            Return -1
        Else
            Dim res As Integer
            Dim aplist As List(Of ap)
            aplist = MDIMain.CurrentConfigSet.aps
            ' FindIndex returns -1 when no AP has the name, so both branches share the same
            ' not-found value.
            res = aplist.FindIndex(Function(x As ap) x.name = NameToSearch)

            Return res
        End If


    End Function
    Public Function FindAPGroupbyNAme(ByVal name As String, ByVal wlc As Integer, ByVal legacywlclist As Boolean) As Integer ' search the apgroup and return the goupid
        Dim i As Integer
        i = 1
        ' The legacy branch returns the 1-based position of the first group with this name in
        ' ApGroupsList, not the group's id.
        If legacywlclist = True Then
            For Each item As APGroup In MDIMain.CurrentConfigSet.controllers(wlc).ApGroupsList
                If item.Name = name Then Return i
                i = i + 1
            Next
        Else
            ' The other branch looks the name up as a key in ApGroupsList and returns the stored
            ' APGroup's id.
            If MDIMain.CurrentConfigSet.controllers(wlc).ApGroupsList.contains(name) Then
                Return CType(MDIMain.CurrentConfigSet.controllers(wlc).ApGroupsList.Item(name), APGroup).id
            Else
                Return -1
            End If

        End If
        Return -1
    End Function
    Public Function FindAPbyRadioMac(ByVal mac As String) As Integer

        ' Only a lowercase trailing "f" is rewritten, so a MAC ending ":5f" is looked up as ending
        ' ":50"; this matches the rewrite done for slot 1 in FindRXNeigh.
        If Right(mac, 1) = "f" Then
            mac = Left(mac, Len(mac) - 1) & "0"
        End If
        If MDIMain.CurrentConfigSet.aps_radiomaclist.ContainsKey(mac) Then
            Return MDIMain.CurrentConfigSet.aps_radiomaclist(mac)
        Else
            Return -1
        End If
    End Function
    Public Function FindAPbyEthMac(ByVal mac As String) As Integer
        If MDIMain.CurrentConfigSet.aps_ethmaclist.ContainsKey(mac) Then
            Return MDIMain.CurrentConfigSet.aps_ethmaclist(mac)
        Else
            Return -1
        End If
    End Function

    ''' <summary>
    ''' Maps each listed channel to its 1-based position in the table, for example 52 to 9 and 165
    ''' to 29; any channel not listed gives -1.
    ''' </summary>
    Public Function ToChannelIndex(ByVal channel As Integer) As Integer
        Select Case channel
            Case 34
                Return 1
            Case 36
                Return 2
            Case 38
                Return 3
            Case 40
                Return 4
            Case 42
                Return 5
            Case 44
                Return 6
            Case 46
                Return 7
            Case 48
                Return 8
            Case 52
                Return 9
            Case 56
                Return 10
            Case 58
                Return 11
            Case 60
                Return 12
            Case 64
                Return 13
            Case 100
                Return 14
            Case 104
                Return 15
            Case 108
                Return 16
            Case 112
                Return 17
            Case 116
                Return 18
            Case 120
                Return 19
            Case 124
                Return 20
            Case 128
                Return 21
            Case 132
                Return 22
            Case 136
                Return 23
            Case 140
                Return 24
            Case 149
                Return 25
            Case 153
                Return 26
            Case 157
                Return 27
            Case 161
                Return 28
            Case 165
                Return 29
            Case Else
                Return -1
        End Select
    End Function
    ''' <summary>
    ''' Reverses ToChannelIndex: 9 gives 52, and anything outside 1 to 29 gives -1.
    ''' </summary>
    Public Function ChannelToIndex(ByVal index As Integer) As Integer
        Select Case index
            Case 1
                Return 34
            Case 2
                Return 36
            Case 3
                Return 38
            Case 4
                Return 40
            Case 5
                Return 42
            Case 6
                Return 44
            Case 7
                Return 46
            Case 8
                Return 48
            Case 9
                Return 52
            Case 10
                Return 56
            Case 11
                Return 58
            Case 12
                Return 60
            Case 13
                Return 64
            Case 14
                Return 100
            Case 15
                Return 104
            Case 16
                Return 108
            Case 17
                Return 112
            Case 18
                Return 116
            Case 19
                Return 120
            Case 20
                Return 124
            Case 21
                Return 128
            Case 22
                Return 132
            Case 23
                Return 136
            Case 24
                Return 140
            Case 25
                Return 149
            Case 26
                Return 153
            Case 27
                Return 157
            Case 28
                Return 161
            Case 29
                Return 165
            Case Else
                Return -1
        End Select
    End Function


    ''' <summary>
    ''' Only the exact values -100 to -52 in steps of 8 map to levels 1 to 7; a value in between,
    ''' such as -90, gives -1.
    ''' </summary>
    Public Function toRSSILevel(ByVal level As Integer) As Integer
        Select Case level
            Case -100
                Return 1
            Case -92
                Return 2
            Case -84
                Return 3
            Case -76
                Return 4
            Case -68
                Return 5
            Case -60
                Return 6
            Case -52
                Return 7
            Case Else
                Return -1
        End Select

    End Function
    ''' <summary>
    ''' Inverse of toRSSILevel; an unknown level gives -1, which is not one of the RSSI values in
    ''' the table.
    ''' </summary>
    Public Function fromRSSILevel(ByVal level As Integer) As Integer
        Select Case level
            Case 1
                Return -100
            Case 2
                Return -92
            Case 3
                Return -84
            Case 4
                Return -76
            Case 5
                Return -68
            Case 6
                Return -60
            Case 7
                Return -52
            Case Else
                Return -1
        End Select

    End Function

    ''' <summary>
    ''' Only multiples of 5 from 0 to 45 map to levels 1 to 10, so 20 gives 5 and 22 gives -1.
    ''' </summary>
    Public Function toSNRLevel(ByVal level As Integer) As Integer
        Select Case level
            Case 0
                Return 1
            Case 5
                Return 2
            Case 10
                Return 3
            Case 15
                Return 4
            Case 20
                Return 5
            Case 25
                Return 6
            Case 30
                Return 7
            Case 35
                Return 8
            Case 40
                Return 9
            Case 45
                Return 10
            Case Else
                Return -1
        End Select

    End Function
    ''' <summary>
    ''' Inverse of toSNRLevel; unknown levels give -1.
    ''' </summary>
    Public Function fromSNRLevel(ByVal level As Integer) As Integer
        Select Case level
            Case 1
                Return 0
            Case 2
                Return 5
            Case 3
                Return 10
            Case 4
                Return 15
            Case 5
                Return 20
            Case 6
                Return 25
            Case 7
                Return 30
            Case 8
                Return 35
            Case 9
                Return 40
            Case 10
                Return 45
            Case Else
                Return -1
        End Select


    End Function

    ''' <summary>
    ''' Returns the position of ap2's radio MAC in ap1's nearMac list for the given slot, or -1 if
    ''' it is absent, the list is empty or the slot is not 0 or 1; ap1 and ap2 must be valid
    ''' positions in aps.
    ''' </summary>
    Public Function FindRXNeigh(ByVal ap1 As Integer, ByVal ap2 As Integer, ByVal slot As Integer) As Integer
        'ap2 is a neighb of ap1 in "slot"
        Dim AP As ap
        Dim APNeigh As ap
        AP = MDIMain.CurrentConfigSet.aps(ap1)
        APNeigh = MDIMain.CurrentConfigSet.aps(ap2)
        Dim strtemp As String
        Select Case slot
            Case 0
                If AP.slot(0).nearMac.Count = 0 Then Return -1
                For i = 0 To AP.slot(0).nearMac.Count - 1
                    ' Slot 0 compares the stored MAC as-is, without the trailing "f" rewrite.
                    If AP.slot(0).nearMac(i) = APNeigh.radiomac Then Return i
                Next
                Return -1
            Case 1
                If AP.slot(1).nearMac.Count = 0 Then Return -1
                For i = 0 To AP.slot(1).nearMac.Count - 1
                    strtemp = AP.slot(1).nearMac(i)
                    ' Slot 1 entries ending in "f" are compared with that last character replaced
                    ' by "0", as FindAPbyRadioMac does.
                    If Right(strtemp, 1) = "f" Then
                        strtemp = Left(strtemp, Len(strtemp) - 1) & "0"
                    End If
                    If strtemp = APNeigh.radiomac Then Return i
                Next
                Return -1
            Case Else
                Return -1
        End Select

    End Function
    ''' <summary>
    ''' Reads characters 4-5 of an 11-character serial as a year index and characters 6-7 as a week
    ''' number, then names the month that week falls in.
    ''' </summary>
    Public Function CalculateCertExpire(ByVal Serial As String) As String
        'AIR-LAP1131G-A-K9      0801G18478
        Dim ExpireDate As String
        Dim YearIndex As Integer
        Dim WeekIndex As Integer
        If Len(Serial) <> 11 Then Return "Invalid SN"
        YearIndex = CInt(Val(Mid(Serial, 4, 2)))
        WeekIndex = CInt(Val(Mid(Serial, 6, 2)))
        ' Val yields 0 for non-numeric text, so a serial without digits in those places is
        ' rejected here, as is a literal 00.
        If WeekIndex = 0 Or YearIndex = 0 Then Return "Invalid SN"
        ' Weeks are grouped into months; for example, week 34 falls in 32 to 35 and gives August,
        ' and weeks above 53 are rejected.
        Select Case WeekIndex

            Case 1 To 5
                ExpireDate = "January"
            Case 6 To 9
                ExpireDate = "February"
            Case 10 To 14
                ExpireDate = "March"
            Case 15 To 18
                ExpireDate = "April"
            Case 19 To 22
                ExpireDate = "May"
            Case 23 To 27
                ExpireDate = "June"
            Case 28 To 31
                ExpireDate = "July"
            Case 32 To 35
                ExpireDate = "August"
            Case 36 To 40
                ExpireDate = "September"
            Case 41 To 44
                ExpireDate = "October"
            Case 45 To 48
                ExpireDate = "November"
            Case 49 To 53
                ExpireDate = "December"
            Case Else
                Return "Invalid SN"
        End Select
        ' The year is the year index plus 2006, placed before the month name.
        ExpireDate = CStr(YearIndex + 2006) & " " & ExpireDate
        Return ExpireDate
    End Function

End Module
