' Derives summary values over the configuration set held in MDIMain.CurrentConfigSet: AP flex
' group IDs, message counts per category rolled up from APs to controllers to the whole set, and
' per-slot signal ranges between neighbouring APs. The public routines return nothing and write
' into those shared objects. The message counters are only incremented, so they add onto whatever
' the stats already hold. isAffectedCSCvd06463 separately checks a dotted version string.
Partial Module parsefile

    ''' <summary>
    ''' Returns True only for a four-part version whose second part is 0 to 3 and whose third part
    ''' is within that branch's limit. Val turns a non-numeric part into 0.
    ''' </summary>
    Private Function isAffectedCSCvd06463(ByRef version As String) As Boolean
        'different version format results different function calls (ex:  7.6.133.11, 8.0.121.0, 8.1.120.12, 8.2.120.12, etc)
        Dim digits As String() = version.Split(New [String]() {"."}, StringSplitOptions.RemoveEmptyEntries)

        If digits.Length = 4 Then
            If Val(digits(0)) = 8 And Val(digits(1)) > 3 Then
                'consider it's not affected!?
                Return False
            ElseIf Val(digits(1)) = 0 Then
                'ex: 8.0.121.0
                If (Val(digits(2)) > 140) Then

                    'consider it's not affected!?
                    Return False
                End If
                Return True
            ElseIf Val(digits(1)) = 1 Then
                'ex:  8.1.120.12
                Return True
            ElseIf Val(digits(1)) = 2 Then
                'ex:  8.2.120.12
                If Val(digits(2)) >= 160 Then
                    Return False
                End If
                Return True
            ElseIf Val(digits(1)) = 3 Then
                'ex:  8.3.120.12
                If Val(digits(2)) >= 120 Then
                    Return False
                End If
                Return True
            Else
                Return False
            End If
        Else
            Return False
        End If

    End Function
    ''' <summary>
    ''' Takes each AP's ID from the FlexGroup of the same name under that AP's controller. An AP
    ''' with no flex group name, or with a name its controller lacks, keeps its previous
    ''' FlexGroupID.
    ''' </summary>
    Public Sub CalculateFlexGroupIDs()
        For Each ap As ap In MDIMain.CurrentConfigSet.aps
            If ap.FlexGroup <> "" Then
                If MDIMain.CurrentConfigSet.controllers(ap.controllerID).FlexGroups.Contains(ap.FlexGroup) Then
                    Dim fg As FlexGroup = MDIMain.CurrentConfigSet.controllers(ap.controllerID).FlexGroups.Item(ap.FlexGroup)

                    If fg Is Nothing = False Then
                        ap.FlexGroupID = fg.ID
                    End If

                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Categories other than 0 to 3 are ignored. The AP loop must run first so that AP messages are
    ''' already in a controller's stats when that controller is added to the set totals.
    ''' </summary>
    Public Sub CalculateMessageTypes()
        For Each ap As ap In MDIMain.CurrentConfigSet.aps
            For Each m In ap.messagesEnh.messages
                ' Each message's category and Activated flag come from its matching entry in
                ' messagesClassDB.
                Dim index = messagesClassDB.FindIndex(Function(r) r.id = m.id)
                Dim mc As MessageClass = messagesClassDB.Item(index)

                If mc.Activated = True Then
                    Select Case mc.Category
                        Case 0 'configuration error
                            ' Messages on an AP whose controllerID is 0 are counted nowhere, not
                            ' even in the set totals.
                            If ap.controllerID <> 0 Then
                                MDIMain.CurrentConfigSet.controllers(ap.controllerID).stats.MessagesConfigError += 1
                            End If
                        Case 1 'best practices
                            If ap.controllerID <> 0 Then
                                MDIMain.CurrentConfigSet.controllers(ap.controllerID).stats.MessagesBestPractices += 1
                            End If
                        Case 2 'information
                            If ap.controllerID <> 0 Then
                                MDIMain.CurrentConfigSet.controllers(ap.controllerID).stats.MessagesInformation += 1
                            End If
                        Case 3 'parsing error
                            If ap.controllerID <> 0 Then
                                MDIMain.CurrentConfigSet.controllers(ap.controllerID).stats.MessagesParsingError += 1
                            End If
                    End Select

                End If
            Next
        Next

        For Each c As controller In MDIMain.CurrentConfigSet.controllers

            For Each m In c.messagesEnh.messages
                Dim index = messagesClassDB.FindIndex(Function(r) r.id = m.id)
                Dim mc As MessageClass = messagesClassDB.Item(index)

                If mc.Activated = True Then
                    Select Case mc.Category
                        Case 0 'configuration error
                            c.stats.MessagesConfigError += 1
                        Case 1 'best practices
                            c.stats.MessagesBestPractices += 1

                        Case 2 'information
                            c.stats.MessagesInformation += 1
                        Case 3 'parsing error
                            c.stats.MessagesParsingError += 1

                    End Select

                End If
            Next
            ' These sums include the AP counts added above, so an AP message is counted once in
            ' its controller and once in the set.
            MDIMain.CurrentConfigSet.stats.MessagesConfigError += c.stats.MessagesConfigError
            MDIMain.CurrentConfigSet.stats.MessagesBestPractices += c.stats.MessagesBestPractices
            MDIMain.CurrentConfigSet.stats.MessagesInformation += c.stats.MessagesInformation
            MDIMain.CurrentConfigSet.stats.MessagesParsingError += c.stats.MessagesParsingError

        Next
    End Sub

    Public Sub CalculateAPNearbyCount()
        Dim i, j, k, rssi, ap_index4 As Integer

        With MDIMain.CurrentConfigSet.aps

            For i = 0 To .Count - 1
                For j = 0 To 1 'slot index
                    .Item(i).slot(j).HeardCount = 0
                    If .Item(i).slot(j).nearMac.Count > 0 Then
                        ' With starting values of 0 and -1000, powers of -40 and -70 give HeardMax
                        ' -40 and HeardMin -70. A slot with no neighbours keeps its old HeardMin
                        ' and HeardMax.
                        .Item(i).slot(j).HeardMin = 0
                        .Item(i).slot(j).HeardMax = -1000

                        For k = 0 To .Item(i).slot(j).nearMac.Count - 1
                            rssi = .Item(i).slot(j).nearPower(k)
                            If rssi > .Item(i).slot(j).HeardMax Then
                                .Item(i).slot(j).HeardMax = rssi
                            End If
                            If rssi < .Item(i).slot(j).HeardMin Then
                                .Item(i).slot(j).HeardMin = rssi
                            End If
                        Next
                        .Item(i).slot(j).HeardCount = .Item(i).slot(j).nearMac.Count
                    End If

                    ' These are reset even for a slot with no seeme entries, which is left at 0
                    ' and -1000.
                    .Item(i).slot(j).SeemeMin = 0
                    .Item(i).slot(j).SeemeMax = -1000

                    For k = 0 To .Item(i).slot(j).seeme.Count - 1
                        ap_index4 = .Item(i).slot(j).seeme.Item(k).APIndex
                        ' APIndex picks another AP, RXSlot picks that AP's slot and Position picks
                        ' the entry in its nearPower list, so this is the power at which that AP
                        ' hears this slot.
                        rssi = .Item(ap_index4).slot(.Item(i).slot(j).seeme.Item(k).RXSlot).nearPower(.Item(i).slot(j).seeme.Item(k).Position)

                        If rssi > .Item(i).slot(j).SeemeMax Then
                            .Item(i).slot(j).SeemeMax = rssi
                        End If
                        If rssi < .Item(i).slot(j).SeemeMin Then
                            .Item(i).slot(j).SeemeMin = rssi
                        End If
                    Next
                Next
            Next

        End With
    End Sub

End Module
