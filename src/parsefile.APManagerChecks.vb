Partial Module parsefile
    Public Sub CheckAPManagerVLAN()
        Try
            Dim R As Integer
            Dim c As Integer
            Dim I As intf
            Dim A As intf
            Dim pos As Integer
            Dim lpos As Integer
            Dim cl As String
            ' Controllers are indexed from 1 to Count, and the index R is also used to attach each
            ' message to the controller being checked.
            For R = 1 To MDIMain.CurrentConfigSet.controllers.Count
                ' The check runs only on controllers that have interfaces and use Layer 3
                ' transport; VB's And evaluates both conditions.
                If MDIMain.CurrentConfigSet.controllers(R).interfaces.Count > 0 And MDIMain.CurrentConfigSet.controllers(R).LWAPPTransportMode = "Layer 3" Then
                    For Each A In MDIMain.CurrentConfigSet.controllers(R).interfaces
                        If A.apmanager = True Then
                            'check if ap manager is in same subnet than manager, this will lead to lwapp distrurbe
                            I = MDIMain.CurrentConfigSet.controllers(R).interfaces(MDIMain.CurrentConfigSet.controllers(R).ManagementInterfaceIndex)
                            ' The management interface is found through ManagementInterfaceIndex,
                            ' and the AP manager's own mask is used for the comparison; a result
                            ' of -1 is treated as an address parse failure, and 1 as the same
                            ' subnet.
                            pos = IPFunctions.IsAddressOnSameSubnet(A.ipaddress, I.ipaddress, A.mask)
                            If pos <> -1 Then
                                ' A warning is raised only when both addresses share a subnet but
                                ' the VLAN strings differ; any other non-error result adds
                                ' nothing.
                                If pos = 1 Then If Not A.vlan = I.vlan Then MDIMain.CurrentConfigSet.controllers(R).messagesEnh.Add(New MessageItem(30018, "General: AP manager interface on same subnetwork as Manager Interface, but VLAN is different, this may generate LWAPP protocol errors"))
                            Else
                                MDIMain.CurrentConfigSet.controllers(R).messagesEnh.Add(New MessageItem(10007, "Error: IP address format error while parsing it"))
                            End If
                        End If
                    Next
                End If
            Next
        Catch ex As Exception
            ' Frame 0 of a stack trace built here is this method, so the message names the
            ' procedure that failed.
            Dim strProcedureName As String = New System.Diagnostics.StackTrace().GetFrame(0).GetMethod().Name
            ErrorBox.notify("Processing Error", "Error on " & strProcedureName, "Please send config file to config-support@mail.example." & vbCrLf & vbCrLf & "Exception message:" & vbCrLf & ex.Message, "Checking AP Manager Vlan")
            ' The exception message goes to the last controller in the set, whichever one was
            ' being checked; the Count check avoids indexing an empty collection.
            If MDIMain.CurrentConfigSet.controllers.Count > 0 Then
                MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10011, "Exception catch parsing file " & strProcedureName))
            End If
        End Try
    End Sub

    Public Sub checkAPManagerIntf()
        Try
            Dim R As Integer
            Dim c As intf
            Dim I As intf
            Dim pru As port
            Dim activeports As Integer
            Dim apmanager As Integer
            For R = 1 To MDIMain.CurrentConfigSet.controllers.Count
                ' InStr returns 0 when "5508" is absent, so controllers whose model contains it
                ' are skipped.
                If MDIMain.CurrentConfigSet.controllers(R).interfaces.Count > 0 And MDIMain.CurrentConfigSet.controllers(R).LWAPPTransportMode = "Layer 3" And InStr(MDIMain.CurrentConfigSet.controllers(R).Model, "5508") < 1 Then
                    ' The first interface's primary port decides whether LAG is in use, and the
                    ' same interface is checked as management further down.
                    I = MDIMain.CurrentConfigSet.controllers(R).interfaces(1)
                    If InStr(I.PrimaryPort, "LAG ") = 0 Then
                        'check if apmanager ports is less than active ports, no LAG
                        For Each c In MDIMain.CurrentConfigSet.controllers(R).interfaces
                            If c.apmanager Then
                                ' The counters are declared outside the controller loop, which is
                                ' why they are reset after each controller's checks.
                                apmanager = apmanager + 1
                            End If
                        Next
                        For Each pru In MDIMain.CurrentConfigSet.controllers(R).ports
                            ' Trim makes padded status values such as "Up " still count as active.
                            If Trim(pru.LinkStatus) = "Up" Then
                                activeports = activeports + 1
                            End If
                        Next
                        ' For example, 2 ports Up with 1 AP manager gives 1 < 2, so the
                        ' unsupported-configuration warning is added.
                        If apmanager < activeports Then MDIMain.CurrentConfigSet.controllers(R).messagesEnh.Add(New MessageItem(30012, "General: AP manager interfaces count less than number of active ports, and no LAG, not supported configuration"))
                        ' The threshold of 44 warns before the stated limit of 48. For example, 45
                        ' APs on one AP manager triggers the warning.
                        If apmanager = 1 And MDIMain.CurrentConfigSet.controllers(R).APCount > 44 Then MDIMain.CurrentConfigSet.controllers(R).messagesEnh.Add(New MessageItem(30027, "General: Single AP manager interface found, and AP count is approaching the 48 max supported capacity per interface, it is recommended to configure a secondary AP-Manager or move into LAG config"))
                        ' These resets are only needed in the non-LAG branch, because that is the
                        ' only place the counters grow.
                        activeports = 0
                        apmanager = 0
                    End If
                    If I.name = "management" And Not I.vlan = "" Then
                        ' Val returns 0 both for "0" and for text that does not start with a
                        ' number, so either one counts as an untagged management interface.
                        If Val(I.vlan) = 0 Then
                            ' With HA active, the untagged management interface gets its own
                            ' message instead of the general IPv6/WGB advice.
                            If MDIMain.CurrentConfigSet.controllers(R).RedundancyState = "ACTIVE" Then
                                MDIMain.CurrentConfigSet.controllers(R).messagesEnh.Add(New MessageItem(30056, "General: HA is active, but no vlan set on Manager interface"))
                            Else
                                MDIMain.CurrentConfigSet.controllers(R).messagesEnh.Add(New MessageItem(30103, "General: Untagged Management interface, this may affect feature behavior for IPv6, WGB vlan support. it is recommended to configure vlan on management interface"))
                            End If
                        End If
                    End If
                End If
            Next
        Catch ex As Exception
            Dim strProcedureName As String = New System.Diagnostics.StackTrace().GetFrame(0).GetMethod().Name
            ErrorBox.notify("Processing Error", "Error on " & strProcedureName, "Please send config file to config-support@mail.example." & vbCrLf & vbCrLf & "Exception message:" & vbCrLf & ex.Message, "Checking AP Manager Interfaces")
            If MDIMain.CurrentConfigSet.controllers.Count > 0 Then
                MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10011, "Exception catch parsing file " & strProcedureName))
            End If
        End Try
    End Sub

End Module
