''' <summary>
''' Estimates automatic transmit power for access point radios. Neighbour signal readings are
''' reduced to one figure per radio and compared with a threshold to choose a target dBm. That
''' target is then bounded around the radio's current level and mapped back onto its table of
''' supported levels. CalculateTPC11b appends one TPCData entry per grouped AP to the caller's
''' collection, and LradSetPower walks such a collection and writes the chosen level into both the
''' entry and the AP's AdjustedPower, which the next calculation reads as the current level.
''' Negative constants stand for status codes in place of a level, and LevelToPower turns them into
''' text.
''' </summary>
Module rrm
    ' number of history in RadioUP objects
    Public Const hist As Integer = 3
    ' Not Enough Neigh for calculate power level
    Public Const NOENOUGHNEIGH As Integer = -1
    ' No data on AP, power not assigned or not data collected
    Public Const NODATAP As Integer = -2
    ' No data info on RF group
    Public Const RFERROR As Integer = -3
    ' not supported power level
    Public Const NONSUPPORTEDLEVEL As Integer = -4
    ' manual TX power
    Public Const STATICPOWER As Integer = -5

    ' power level convert into dbm
    Function LevelToPower(index As Integer, level As Integer, radio As Integer) As String
        ' Levels below 1 are status codes, not table positions, while 1 to Count index
        ' TXPowerLevels from 1, so level 3 on a four-entry table returns the third entry as text.
        ' Zero and any unknown negative fall to Case Else. After a caught error the function
        ' returns Nothing.
        Try
            If level < 1 Then
                Select Case level
                    Case NOENOUGHNEIGH
                        Return "No Enough Neigh"
                    Case NODATAP
                        Return "No AP data"
                    Case RFERROR
                        Return "RF info error"
                    Case NONSUPPORTEDLEVEL
                        Return "Non supported power level"
                    Case STATICPOWER
                        Return "Manual TX Power"
                    Case Else
                        Return "Level not valid"
                End Select
            Else
                ' A level above Count would index past the table, so it is reported as text
                ' instead of being looked up.
                If level > MDIMain.CurrentConfigSet.aps.Item(index).slot(radio).TXPowerLevels.Count Then
                    Return "Level not valid"
                Else
                    Return CStr(MDIMain.CurrentConfigSet.aps.Item(index).slot(radio).TXPowerLevels(level))
                End If
            End If
        Catch ex As Exception
            ' GetFrame(0) is the frame of the method that built the StackTrace, so the message
            ' names the function that failed.
            Dim st As New StackTrace
            Dim sf As StackFrame = st.GetFrame(0)
            Dim currentMethodName As String = sf.GetMethod().Name
            ErrorBox.notify("RF Calculation Error", "Error on " & currentMethodName, "Please send config file to rf-support@mail.example." _
                            & vbNewLine & vbNewLine & "Exception message:" & vbNewLine & ex.Message, "")
        End Try
    End Function

    ' spam isPowerLevelAllowed to mimic foreign AP for RRM calculation
    Function spamIsPowerLevelAllowed(slot As Integer, index As Integer, level As Integer)

        ' Every level is reported as allowed, whatever the arguments; the result has no declared
        ' type and comes back as Object.
        Return True

    End Function
    ' convert from dBm to power level 
    Function rrmDbmToPowerLevel(slot As Integer, index As Integer, dbm As Integer) As Integer
        ' Picks the supported level nearest to dbm by tracking the smallest table value above dbm
        ' and the largest at or below it, with ties in value going to the later index. With levels
        ' 20, 17, 14, 11 and dbm 16 the candidates are 17 (level 2) and 14 (level 3); 17-16=1 is
        ' less than 16-14=2, so 2 is returned, while dbm 15 gives 2 against 1 and returns 3. Equal
        ' gaps favour the level at or below dbm.
        Try
            Dim i, nextlevel, prevlevel As Integer
            Dim actuallevel, actuallevelpower As Integer
            nextlevel = 0
            ' The starting bounds of -100 and 5000 mean only table values inside that range can
            ' become candidates.
            prevlevel = -100
            actuallevel = 0
            actuallevelpower = 5000
            For i = 1 To MDIMain.CurrentConfigSet.aps.Item(index).slot(slot).TXPowerLevels.Count
                Dim vv As Integer = CInt(MDIMain.CurrentConfigSet.aps.Item(index).slot(slot).TXPowerLevels(i))
                If (vv > dbm) Then
                    If (vv <= actuallevelpower) Then
                        actuallevel = i
                        actuallevelpower = vv
                    End If
                Else
                    If (vv >= prevlevel) Then
                        nextlevel = i
                        prevlevel = vv
                    End If
                End If
            Next
            ' two possible levek
            If (actuallevel <> 0 And nextlevel <> 0) Then
                If (((actuallevelpower - dbm) < (dbm - prevlevel))) Then
                    Return actuallevel
                Else
                    Return nextlevel
                End If
            ElseIf actuallevel <> 0 Then
                ' Only values above dbm were found, so the closest one above is used.
                Return actuallevel
            Else
                ' Either only values at or below dbm were found, or the table is empty and 0 is
                ' returned; 0 is also the result after a caught error.
                Return nextlevel
            End If
        Catch ex As Exception
            Dim st As New StackTrace
            Dim sf As StackFrame = st.GetFrame(0)
            Dim currentMethodName As String = sf.GetMethod().Name
            ErrorBox.notify("RF Calculation Error", "Error on " & currentMethodName, "Please send config file to rf-support@mail.example." _
                            & vbNewLine & vbNewLine & "Exception message:" & vbNewLine & ex.Message, "")
        End Try
    End Function

    ''' <summary>
    ''' Entries are read through late binding, so each item must expose APindex, TXlevel and power;
    ''' TXlevel and TXLevel differ only in case, which Visual Basic treats as the same member.
    ''' </summary>
    Sub LradSetPower(ByRef APdest As Collection, slot As Integer)
        Try
            Dim x, apindex, power, ptlevel As Integer
            ' APdest is a Visual Basic Collection and is indexed from 1.
            For x = 1 To APdest.Count
                apindex = APdest.Item(x).APindex
                If MDIMain.CurrentConfigSet.aps(apindex).slot(slot).AutoRFPower Then
                    ' Entries already holding a negative status code, or a power below -6, are
                    ' left as they are; -6 is also the lowest power CalculateTPC11b requests.
                    If APdest.Item(x).TXlevel >= 0 And APdest.Item(x).power >= -6 Then
                        ' The current adjusted level must be a valid 1-based table position and
                        ' Power must be positive, or the entry is marked RFERROR.
                        If (MDIMain.CurrentConfigSet.aps(apindex).slot(slot).Power > 0) And (MDIMain.CurrentConfigSet.aps(apindex).slot(slot).AdjustedPower >= 1) And (MDIMain.CurrentConfigSet.aps(apindex).slot(slot).AdjustedPower <= MDIMain.CurrentConfigSet.aps(apindex).slot(slot).TXPowerLevels.Count) Then
                            ' second value is min RSSI desired by user initial 17
                            ptlevel = CInt(MDIMain.CurrentConfigSet.aps(apindex).slot(slot).TXPowerLevels(MDIMain.CurrentConfigSet.aps(apindex).slot(slot).AdjustedPower))

                            ' rebalance enforce
                            If ptlevel + 3 < APdest.Item(x).power Then
                                ' The requested dBm is bounded around the current level's dBm.
                                ' With ptlevel 14, a request of 20 becomes 17, a request of 5
                                ' (below 8) becomes 11, and anything from 8 to 17 becomes exactly
                                ' 14, so one pass moves by at most 3 dBm.
                                APdest.Item(x).power = ptlevel + 3
                            ElseIf ptlevel - 6 > APdest.Item(x).power Then
                                ' minimum rssi to be seen 11
                                ' 3 dbm assumption between controller lower tx and tpc level 9
                                APdest.Item(x).power = ptlevel - 3
                                ptlevel = ptlevel - 3
                            Else
                                ' between 9 and 5 set to 9
                                APdest.Item(x).power = ptlevel
                            End If
                            ' check for level allowed in corrected RF group
                            Dim rr As Object
                            ' The bounded dBm is snapped to the nearest supported level of this
                            ' radio.
                            power = rrmDbmToPowerLevel(slot, apindex, APdest.Item(x).power)
                            rr = spamIsPowerLevelAllowed(slot, apindex, power)
                            If Not rr Then
                                While power <= MDIMain.CurrentConfigSet.aps.Item(apindex).slot(slot).TXPowerLevels.Count
                                    power = power + 1
                                    If spamIsPowerLevelAllowed(slot, apindex, power) Then Exit While
                                    If power = MDIMain.CurrentConfigSet.aps.Item(apindex).slot(slot).TXPowerLevels.Count + 1 Then APdest.Item(x).TXlevel = NONSUPPORTEDLEVEL
                                End While
                            End If
                            APdest.Item(x).TXLevel = power
                            ' Storing AdjustedPower makes this level the starting point that
                            ' CalculateTPC11b and this method read on their next pass.
                            MDIMain.CurrentConfigSet.aps.Item(apindex).slot(slot).AdjustedPower = power
                        Else
                            APdest.Item(x).TXlevel = RFERROR
                        End If
                    End If
                Else
                    ' Radios without automatic power keep their setting and are only marked.
                    APdest.Item(x).TXlevel = STATICPOWER
                End If
            Next x
        Catch ex As Exception
            Dim st As New StackTrace
            Dim sf As StackFrame = st.GetFrame(0)
            Dim currentMethodName As String = sf.GetMethod().Name
            ErrorBox.notify("RF Calculation Error", "Error on " & currentMethodName, "Please send config file to rf-support@mail.example." _
                            & vbNewLine & vbNewLine & "Exception message:" & vbNewLine & ex.Message, "")
        End Try
    End Sub

    ''' <summary>
    ''' For each AP, on slots 0 and 1, this collects the nearPower value that each neighbour listed
    ''' in seeme holds at this AP's Position, then stores the third-highest as TXNeigh. There is no
    ''' Try here, so errors reach the caller's handler.
    ''' </summary>
    Sub rrmTXNeigh()
        Dim ap, x, x1, pp, seemap As Integer
        For ap = 0 To MDIMain.CurrentConfigSet.aps.Count - 1
            pp = 0
            x1 = 0
            ' An array declared with bound Count has Count+1 slots, and the extra slot stays
            ' Nothing. The default comparer sorts Nothing before any value, so after Reverse it
            ' sits at the end and index 2 is still the third-highest reading.
            Dim txpl(MDIMain.CurrentConfigSet.aps.Item(ap).slot(1).seeme.Count) As Object
            Dim txpla(MDIMain.CurrentConfigSet.aps.Item(ap).slot(0).seeme.Count) As Object
            For x = 0 To MDIMain.CurrentConfigSet.aps.Item(ap).slot(0).seeme.Count - 1
                seemap = MDIMain.CurrentConfigSet.aps.Item(ap).slot(0).seeme.Item(x).APIndex
                txpla(pp) = MDIMain.CurrentConfigSet.aps.Item(seemap).slot(0).nearPower(MDIMain.CurrentConfigSet.aps.Item(ap).slot(0).seeme.Item(x).Position)
                pp = pp + 1
            Next x
            For x = 0 To MDIMain.CurrentConfigSet.aps.Item(ap).slot(1).seeme.Count - 1
                seemap = MDIMain.CurrentConfigSet.aps.Item(ap).slot(1).seeme.Item(x).APIndex
                txpl(x1) = MDIMain.CurrentConfigSet.aps.Item(seemap).slot(1).nearPower(MDIMain.CurrentConfigSet.aps.Item(ap).slot(1).seeme.Item(x).Position)
                x1 = x1 + 1
            Next x
            ' At least four readings are required: for 20, 18, 15, 12 the descending order gives
            ' TXNeigh 15. With three or fewer, 0 is stored and later read as not enough
            ' neighbours.
            If pp > 3 Then
                System.Array.Sort(txpla)
                System.Array.Reverse(txpla)
                MDIMain.CurrentConfigSet.aps(ap).slot(0).TXNeigh = CInt(txpla(2))
            Else
                ' if 0 not enough neigh
                MDIMain.CurrentConfigSet.aps.Item(ap).slot(0).TXNeigh = 0
            End If
            If x1 > 3 Then
                System.Array.Sort(txpl)
                System.Array.Reverse(txpl)
                MDIMain.CurrentConfigSet.aps(ap).slot(1).TXNeigh = CInt(txpl(2))
            Else
                MDIMain.CurrentConfigSet.aps.Item(ap).slot(1).TXNeigh = 0
            End If
        Next ap
    End Sub

    ' impement TPC 12.5 girone
    Sub CalculateTPC11b(Neighs As Integer, TXThreshold As Integer, ByRef APdest As Collection)
        Try
            Dim ap1, ap1sub, power, neighpower, y As Integer
            ' RF groups are generated, with a progress window, only when both group lists are
            ' empty; existing groups are reused as they stand.
            If (MDIMain.CurrentConfigSet.RFGroups(0).Count = 0) And (MDIMain.CurrentConfigSet.RFGroups(1).Count = 0) Then
                Cursor.Current = Cursors.WaitCursor
                progress.Show()
                progress.status = "Generating RF Groups"
                Call CalculateRFGroups()
                Cursor.Current = Cursors.Default
                progress.Close()
            End If
            ' TXNeigh is recomputed on every call, so levels are judged against the current
            ' nearPower data.
            rrmTXNeigh()
            ' Only members of RFGroups(0) are evaluated, all on slot 0, and members with apindex
            ' below 0 produce no entry.
            For ap1 = 1 To MDIMain.CurrentConfigSet.RFGroups(0).Count
                For ap1sub = 1 To (MDIMain.CurrentConfigSet.RFGroups(0).Item(ap1).ap.Count)
                    If MDIMain.CurrentConfigSet.RFGroups(0).Item(ap1).ap(ap1sub).apindex > -1 Then
                        If MDIMain.CurrentConfigSet.aps(MDIMain.CurrentConfigSet.RFGroups(0).Item(ap1).ap(ap1sub).apindex).slot(0).AutoRFPower Then
                            If MDIMain.CurrentConfigSet.aps(MDIMain.CurrentConfigSet.RFGroups(0).Item(ap1).ap(ap1sub).apindex).slot(0).TXNeigh <> 0 Then
                                y = MDIMain.CurrentConfigSet.aps(MDIMain.CurrentConfigSet.RFGroups(0).Item(ap1).ap(ap1sub).apindex).slot(0).AdjustedPower
                                power = CInt(MDIMain.CurrentConfigSet.aps(MDIMain.CurrentConfigSet.RFGroups(0).Item(ap1).ap(ap1sub).apindex).slot(0).TXPowerLevels(y))
                                ' The target moves by the gap between the threshold and the
                                ' third-strongest neighbour. With power 14, TXThreshold -70 and
                                ' TXNeigh -65, neighpower is 14-5=9, which is below 14, so 9 is
                                ' requested; with TXNeigh -75 it is 19, and the request becomes
                                ' 14+3+1=18.
                                neighpower = power + (TXThreshold - MDIMain.CurrentConfigSet.aps(MDIMain.CurrentConfigSet.RFGroups(0).Item(ap1).ap(ap1sub).apindex).slot(0).TXNeigh)
                                If neighpower < -6 Then neighpower = -6
                                ' power is lower than neigh power, power is ok
                                ' devo metterci tutto il gruppo
                                Dim tt As New TPCData
                                tt.APIndex = MDIMain.CurrentConfigSet.RFGroups(0).Item(ap1).ap(ap1sub).apindex
                                ' When no reduction is due, power+4 is requested; LradSetPower
                                ' caps any request above ptlevel+3, so from the same AdjustedPower
                                ' this becomes a 3 dBm increase.
                                If neighpower < power Then
                                    tt.Power = neighpower
                                Else
                                    ' up level +3 from neigh power and current power
                                    tt.Power = power + 3 + 1
                                End If
                                APdest.Add(tt)
                            Else
                                Dim tt As New TPCData
                                tt.APIndex = MDIMain.CurrentConfigSet.RFGroups(0).Item(ap1).ap(ap1sub).apindex
                                ' A radio with TXNeigh 0 gets a status entry instead of a power,
                                ' which LradSetPower skips because the level is negative.
                                tt.TXLevel = NOENOUGHNEIGH
                                APdest.Add(tt)
                            End If
                        Else
                            Dim tt As New TPCData
                            tt.APIndex = MDIMain.CurrentConfigSet.RFGroups(0).Item(ap1).ap(ap1sub).apindex
                            tt.TXLevel = STATICPOWER
                            APdest.Add(tt)
                        End If
                    End If
                Next ap1sub
            Next ap1
        Catch ex As Exception
            Dim st As New StackTrace
            Dim sf As StackFrame = st.GetFrame(0)
            Dim currentMethodName As String = sf.GetMethod().Name
            ErrorBox.notify("RF Calculation Error", "Error on " & currentMethodName, "Please send config file to rf-support@mail.example." _
                            & vbNewLine & vbNewLine & "Exception message:" & vbNewLine & ex.Message, "")
        End Try
    End Sub

End Module
