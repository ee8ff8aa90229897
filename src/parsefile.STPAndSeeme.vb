' Scans the controller configuration text for the spanning tree setting. It also builds, for each
' access point radio, the list of APs that hear it, plus received-signal statistics. CheckSTP
' advances the shared parser and adds warnings to the last controller in the list. ClearSharedData
' empties the seeme lists, message lists and both RF groups; CalculateSeemeAPs only appends to
' those lists, so a repeated run without clearing would duplicate entries. CalculateSeemeAPs reads
' each radio's nearMac, nearSlot, nearPower and nearChannel lists as parallel lists sharing index
' j.
Partial Module parsefile

    Public Function CheckSTP()
        Try
            Do
                ' Only the first 23 characters are compared, so the second case matches the
                ' truncated prefix "Custom Web Configuratio".
                Select Case Left(parser.text_line, 23)
                    Case "Spanning Tree Algorithm"
                        ' An "E" in column 51 is treated as enabled and raises message 30009.
                        If Mid(parser.text_line, 51, 1) = "E" Then
                            MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(30009, "General: Spanning Tree Algorithm is enabled in controller, this must be disable, as this may cause stability issues"))
                        End If

                    Case "Custom Web Configuratio"
                        CurrentSection = parser.text_line
                        ' CurrentSection records this line and the parser stays on it, so the
                        ' caller can resume at this section.
                        Return 0 ' end of data from controller

                End Select

                parser.Readline()
            Loop While Not parser.EndofFile
            ' Reaching end of file also returns 0; only an exception gives -1.
            Return 0
        Catch ex As Exception
            Dim s As String
            ' Frame 0 is the current method, so s names CheckSTP.
            s = New StackTrace().GetFrame(0).GetMethod.Name
            ErrorBox.notify("Processing Error", "Error on " & s, "Please send config file to analyzer-dev@support.example." & vbCrLf & vbCrLf & "Exception message:" & vbCrLf & ex.Message, "Checking STP")
            ' Controllers are indexed by Count, which fails when the list is empty.
            If MDIMain.CurrentConfigSet.controllers.Count > 0 Then
                MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10011, "Exception catch parsing file " & s))
            End If
        End Try
        Return -1
    End Function

    Public Sub ClearSharedData()
        For i As Integer = 0 To MDIMain.CurrentConfigSet.aps.Count - 1
            MDIMain.CurrentConfigSet.aps(i).slot(0).seeme.Clear()
            MDIMain.CurrentConfigSet.aps(i).slot(1).seeme.Clear()
            MDIMain.CurrentConfigSet.aps(i).slot(2).seeme.Clear()
            MDIMain.CurrentConfigSet.aps(i).messagesEnh.messages.Clear()
        Next
        ' Controllers run from 1 to Count, while aps start at 0.
        For i As Integer = 1 To MDIMain.CurrentConfigSet.controllers.Count
            MDIMain.CurrentConfigSet.controllers(i).messagesEnh.messages.Clear()
        Next
        For i As Integer = 0 To 1
            MDIMain.CurrentConfigSet.RFGroups(i).Clear()
        Next

    End Sub

    Public Sub CalculateSeemeAPs()
        Dim seemeap As SeemePointer
        Dim j As Integer
        Dim i As Integer = -1
        progress.status = "Generating RX Neighbors Info"
        For Each currentAp As ap In MDIMain.CurrentConfigSet.aps
            For n As Integer = 0 To 2
                For j = 0 To currentAp.slot(n).nearMac.Count - 1
                    ' A MAC that matches no known AP radio gives -1, and that neighbor is skipped.
                    i = FindAPbyRadioMac(currentAp.slot(n).nearMac(j))
                    If i <> -1 Then
                        seemeap = New SeemePointer
                        seemeap.APIndex = currentAp.ID
                        seemeap.Position = j
                        seemeap.RXSlot = n
                        seemeap.band = currentAp.slot(n).Band
                        ' The pointer goes on the neighbor radio named by nearSlot(j). Each radio
                        ' therefore lists the APs that hear it, and Position points back into the
                        ' hearer's near lists.
                        MDIMain.CurrentConfigSet.aps(i).slot(currentAp.slot(n).nearSlot(j)).seeme.Add(seemeap)
                        'if the neighbors received signal by the ap (ap is around -60), then add seme hot
                        If (currentAp.slot(n).nearPower(j) >= -60) And (currentAp.slot(n).nearPower(j) <> 0) Then
                            MDIMain.CurrentConfigSet.aps(i).slot(currentAp.slot(n).nearSlot(j)).SeemeHot += 1
                        End If
                    End If
                Next

                If currentAp.slot(n).nearPower.Count > 0 Then
                    For j = 0 To currentAp.slot(n).nearPower.Count - 1
                        ' Zero readings are left out of every statistic below.
                        If currentAp.slot(n).nearPower(j) <> 0 Then
                            If currentAp.slot(n).nearPower(j) > currentAp.slot(n).HighestRX Then
                                currentAp.slot(n).HighestRX = currentAp.slot(n).nearPower(j)
                            ElseIf currentAp.slot(n).nearPower(j) < currentAp.slot(n).LowestRX Then
                                currentAp.slot(n).LowestRX = currentAp.slot(n).nearPower(j)
                            End If
                            ' Counts neighbors heard on this radio's own channel and tracks the
                            ' strongest of them.
                            If currentAp.slot(n).nearChannel(j) = currentAp.slot(n).Channel Then
                                If currentAp.slot(n).nearPower(j) > currentAp.slot(n).HighestRXonChannel Then
                                    currentAp.slot(n).HighestRXonChannel = currentAp.slot(n).nearPower(j)
                                End If
                                currentAp.slot(n).NeighOnChannelCount += 1
                            End If
                        End If

                    Next
                End If

            Next
        Next

    End Sub

End Module
