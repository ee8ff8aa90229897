' Runs consistency checks over the configuration set held in MDIMain.CurrentConfigSet and records
' each finding as a MessageItem on the controller or AP it concerns. RemoveControllersWarnings
' empties each controller's message list, and the checks then append to those lists with Add. The
' address checks walk the controllers collection from index 1 and compare each controller only
' with later ones, so each pair is visited once and the warning lands on the earlier controller.
' The AP gain check walks the AP list from index 0 and reports its own exceptions through ErrorBox
' and a controller message.
Partial Module parsefile
    ''' <summary>
    ''' Runs from 1 to Count, so the controllers collection is 1-based; only controller messages are
    ''' cleared here, AP messages are left as they are.
    ''' </summary>
    Public Sub RemoveControllersWarnings()
        Dim p As Integer

        For p = 1 To MDIMain.CurrentConfigSet.controllers.Count
            MDIMain.CurrentConfigSet.controllers(p).messagesEnh.messages.Clear()
        Next
    End Sub

    'Compares ipaddresses in interfaces in diferent controllers and controllers
    Public Sub CheckControllersDuplicatedAddress()
        Dim i, k, cant As Integer
        Dim intf1, intf2 As intf

        ' With a single controller there is nothing to compare, but this early exit also skips the
        ' 127.x check below for that controller; with zero controllers the outer loop simply does
        ' not run.
        If MDIMain.CurrentConfigSet.controllers.Count = 1 Then
            Exit Sub
        End If

        cant = MDIMain.CurrentConfigSet.controllers.Count
        For i = 1 To cant
            For Each intf1 In MDIMain.CurrentConfigSet.controllers(i).interfaces
                ' Starting at i + 1 visits each controller pair once; if controllers A and B share
                ' an address, only A, the earlier one, gets message 30010.
                For k = i + 1 To MDIMain.CurrentConfigSet.controllers.Count
                    For Each intf2 In MDIMain.CurrentConfigSet.controllers(k).interfaces
                        If intf2.ipaddress <> "0.0.0.0" Then
                            If intf1.ipaddress = intf2.ipaddress And intf1.name <> "virtual" Then
                                MDIMain.CurrentConfigSet.controllers(i).messagesEnh.Add(New MessageItem(30010, "General: Duplicated IP address with controller:" & MDIMain.CurrentConfigSet.controllers(k).Name & ", Interface :" & intf1.name))
                            End If
                        End If
                    Next
                Next k
                If Left(intf1.ipaddress, 4) = "127." Then
                    MDIMain.CurrentConfigSet.controllers(i).messagesEnh.Add(New MessageItem(30045, "General: Do not configure IP address starting by 127.x, as it may affect webauth. Interface: " & intf1.name))
                End If
            Next
        Next i
    End Sub

    Public Sub CheckOverlappingAddress()
        Dim c, i, k As Integer

        For c = 1 To MDIMain.CurrentConfigSet.controllers.Count
            If MDIMain.CurrentConfigSet.controllers(c).interfaces.Count > 1 Then
                ' Only pairs with i < k are tested; with three interfaces the pairs are (1,2),
                ' (1,3) and (2,3).
                For i = 1 To MDIMain.CurrentConfigSet.controllers(c).interfaces.Count - 1
                    For k = i + 1 To MDIMain.CurrentConfigSet.controllers(c).interfaces.Count
                        ' Each pair is tested with the mask of interface i, and a result of 1
                        ' counts as overlap. Pairs where either interface is an AP manager are
                        ' skipped.
                        If Not MDIMain.CurrentConfigSet.controllers(c).interfaces(i).apmanager And Not MDIMain.CurrentConfigSet.controllers(c).interfaces(k).apmanager And IPFunctions.IsAddressOnSameSubnet(MDIMain.CurrentConfigSet.controllers(c).interfaces(i).ipaddress, MDIMain.CurrentConfigSet.controllers(c).interfaces(k).ipaddress, MDIMain.CurrentConfigSet.controllers(c).interfaces(i).mask) = 1 Then
                            MDIMain.CurrentConfigSet.controllers(c).messagesEnh.Add(New MessageItem(30047, "General: Interfaces with overlapping address: " & MDIMain.CurrentConfigSet.controllers(c).interfaces(i).name & " with " & MDIMain.CurrentConfigSet.controllers(c).interfaces(k).name & ". This must be fixed. Only supported on AP managers intf. case"))
                        End If
                    Next k
                Next i
            End If
        Next
    End Sub

    'Compares virtual gateway address in diferent controllers
    Public Sub CheckControllersVirtualAddress()
        Dim i, k, cant As Integer
        Dim intf1, intf2 As intf

        If MDIMain.CurrentConfigSet.controllers.Count = 1 Then
            Exit Sub
        End If

        cant = MDIMain.CurrentConfigSet.controllers.Count
        For i = 1 To cant
            For Each intf1 In MDIMain.CurrentConfigSet.controllers(i).interfaces
                If intf1.name = "virtual" Then
                    For k = i + 1 To MDIMain.CurrentConfigSet.controllers.Count
                        For Each intf2 In MDIMain.CurrentConfigSet.controllers(k).interfaces
                            If intf2.name = "virtual" Then
                                If intf1.ipaddress <> intf2.ipaddress Then
                                    MDIMain.CurrentConfigSet.controllers(i).messagesEnh.Add(New MessageItem(50001, "Mobility: Virtual gateway address is different with " & " Controller: " & MDIMain.CurrentConfigSet.controllers(k).Name & ", my Address :" & intf1.ipaddress & ", its Address :" & intf2.ipaddress))
                                End If
                            End If
                        Next
                    Next k
                End If
            Next
        Next i
    End Sub

    Public Sub CheckAPGain()
        Dim i As Integer
        Dim k As Integer

        Try

            ' The AP list is read from 0 to Count() - 1, unlike the 1-based controllers
            ' collection.
            For i = 0 To MDIMain.CurrentConfigSet.aps.Count() - 1
                If MDIMain.CurrentConfigSet.aps(i).controllerID = 0 Then Continue For
                For k = 0 To 1
                    ' Val gives 0 for an empty or non-numeric Gain as well as for "0", so those
                    ' are flagged too; a slot with an empty RadioType is not checked. Only slots 0
                    ' and 1 are examined.
                    If Val(MDIMain.CurrentConfigSet.aps.Item(i).slot(k).Gain) = 0 And MDIMain.CurrentConfigSet.aps.Item(i).slot(k).RadioType.Length > 0 Then
                        MDIMain.CurrentConfigSet.aps(i).messagesEnh.Add(New MessageItem(20010, String.Format("AP: Antenna gain set to zero in Radio Slot: {0}", k)))
                    End If
                Next
            Next
        Catch ex As Exception
            ' Frame 0 of a new StackTrace is the method creating it, so funcName holds this
            ' routine's own name.
            Dim funcName As String = New StackTrace().GetFrame(0).GetMethod().Name
            ErrorBox.notify("Processing Error", "Error on " & funcName, "Please send config file to support@mail.example." & vbCrLf & vbCrLf & "Exception message:" & vbCrLf & ex.Message, "Checking AP Gains")
            ' The exception note goes on the last controller, index Count in the 1-based
            ' collection, and is skipped when no controllers exist; AP messages added before the
            ' exception remain.
            If MDIMain.CurrentConfigSet.controllers.Count > 0 Then
                MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10011, "Exception catch parsing file " & funcName))
            End If
        End Try
    End Sub

End Module
