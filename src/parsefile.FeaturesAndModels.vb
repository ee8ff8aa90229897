' Derives per-controller summaries from the parsed configuration in MDIMain.CurrentConfigSet.
' WLCFeatureCheck sets feature flags on each controller from its interfaces and WLANs.
' LoadAPModels counts access points by model into each controller's APModels dictionary. Flags are
' only ever set to True here, so repeated calls keep earlier results. Controllers are reached by
' 1-based index, so controllers and aps must be loaded first.
Partial Module parsefile
    Public Sub WLCFeatureCheck()
        Dim i As Integer
        For i = 1 To MDIMain.CurrentConfigSet.controllers.Count
            For Each intfItem As intf In MDIMain.CurrentConfigSet.controllers(i).interfaces
                ' This test reads only controller fields, so it is repeated for every interface
                ' and never runs for a controller with no interfaces.
                If MDIMain.CurrentConfigSet.controllers(i).ChannelSelectionInterval80211b <> 600 Or MDIMain.CurrentConfigSet.controllers(i).ChannelSelectionInterval80211a <> 600 Then
                    MDIMain.CurrentConfigSet.controllers(i).FeatureDCAUpdateInterval = True
                End If
                If intfItem.GuestInterface Then
                    MDIMain.CurrentConfigSet.controllers(i).FeatureWiredGuest = True
                End If
            Next
            For Each w As wlan In MDIMain.CurrentConfigSet.controllers(i).WLANs
                If w.IPv6 And w.WebAuth Then
                    MDIMain.CurrentConfigSet.controllers(i).FeatureIPv6 = True
                End If
                ' InStr returns 0 when "ap-cac-limit" is absent from Mode7920.
                If w.WMM = "Allowed" And InStr(w.Mode7920, "ap-cac-limit") <> 0 And (MDIMain.CurrentConfigSet.controllers(i).LoadBasedCACa Or MDIMain.CurrentConfigSet.controllers(i).LoadBasedCACb) Then
                    MDIMain.CurrentConfigSet.controllers(i).FeatureWMMMixed = True
                End If
                If w.Peer2PeerBlock Then
                    MDIMain.CurrentConfigSet.controllers(i).FeaturePeer2PeerBlock = True
                End If
                If w.DTIM80211b <> 1 Or w.DTIM80211a <> 1 Then
                    MDIMain.CurrentConfigSet.controllers(i).FeatureDTIMperWLAN = True
                End If
                If w.MFPInfra = "Enabled" Then MDIMain.CurrentConfigSet.controllers(i).FeatureMFP = True
                If w.CHD Then MDIMain.CurrentConfigSet.controllers(i).FeaturePerWLANCHD = True
                If w.FlexLearnIPAddress Then MDIMain.CurrentConfigSet.controllers(i).FeatureHREAPLearnIP = True
            Next
        Next
    End Sub

    Public Sub LoadAPModels()
        For Each apItem As ap In MDIMain.CurrentConfigSet.aps
            If apItem.model = "" Then apItem.model = "Unknown"
            ' The model is defaulted before this skip, so unassigned APs still get "Unknown".
            If apItem.controllerID = 0 Then Continue For
            With CType(MDIMain.CurrentConfigSet.controllers.Item(apItem.controllerID), controller)
                Try
                    If Not .APModels.ContainsKey(apItem.model) Then
                        .APModels.Add(apItem.model, 1)
                    Else
                        ' A model seen twice already is stored as 2, so this AP makes it 3.
                        Dim z As Integer = .APModels.Item(apItem.model) + 1
                        .APModels.Item(apItem.model) = z
                    End If
                Catch ex As Exception

                End Try
            End With
        Next
    End Sub
End Module
