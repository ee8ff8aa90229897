' Works out, for each access point, which of its controller's WLANs each of its two radio slots
' carries, and provides a helper that folds one best practice result into a running global score.
' APWLANsperSlot starts each AP's slot 0 and slot 1 lists empty. It then follows the AP's
' controller and AP group to the group's WLANs, and picks slots by each WLAN's radio policy and
' each slot's band. What each list stores is the WLAN's position in the controller's WLANs
' collection, found with IndexOf. A failure on one group WLAN is reported and logged on a
' controller, and the loop moves on to the next WLAN.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Partial Module parsefile

    ' This subroutine is for usage in GlobalScoringPractices subroutine.
    ' It sums the values that will be used for calculation the global 
    ' score for the best practice.
    Public Sub SumBestPractice(ByRef practice As Integer, ByRef globalpractice As Integer, ByRef applicablecount As Integer, ByRef compliancecount As Integer)

        ' practice 1 means compliant and 2 means not compliant; any other value leaves all three
        ' counters unchanged. globalpractice works as a small state: 0 means nothing seen yet, 1
        ' means all compliant, 2 means all not compliant, and 3 means mixed.
        Select Case practice

            ' Practice is in compliance
            Case 1

                ' Both counts rise together, so compliancecount can never exceed applicablecount.
                compliancecount = compliancecount + 1
                applicablecount = applicablecount + 1
                ' Example: compliant and then not compliant moves globalpractice 0 to 1 to 3.
                ' State 3 matches no case in either branch, so once mixed it stays mixed.
                Select Case globalpractice

                    Case 2

                        globalpractice = 3

                    Case 0, 1

                        globalpractice = 1
                End Select

                ' Practice is not in compliance
            Case 2

                ' Only applicablecount rises here. Two non-compliant results in a row keep
                ' globalpractice at 2.
                applicablecount = applicablecount + 1
                Select Case globalpractice

                    Case 0, 2

                        globalpractice = 2

                    Case 1

                        globalpractice = 3
                End Select
        End Select
    End Sub

    ' This subroutine is for usage in ParseFile function.
    Public Sub APWLANsperSlot()

        ' When there are no controllers, the loop is skipped and each AP's slot lists keep
        ' whatever they held before.
        If Not MDIMain.CurrentConfigSet.controllers.Count = 0 Then
            For Each ap As ap In MDIMain.CurrentConfigSet.aps
                ' The lists are replaced before any check, so an AP with no controller, no group
                ' or an out-of-range group ends with empty lists rather than earlier contents.
                ap.slot(0).WLANList = New List(Of Integer)
                ap.slot(1).WLANList = New List(Of Integer)

                ' And binds tighter than AndAlso, so the controller lookup happens only when
                ' controllerID is nonzero.
                If ap.controllerID <> 0 AndAlso MDIMain.CurrentConfigSet.controllers(ap.controllerID).ApGroupsList.Count > 0 And ap.ApGroupID > 0 Then
                    With CType(MDIMain.CurrentConfigSet.controllers(ap.controllerID), controller)
                        ' ApGroupID must lie between 1 and the group count before it is used to
                        ' index ApGroupsList.
                        If ap.ApGroupID <= .ApGroupsList.Count Then
                            Dim wkApGroup As APGroup = .ApGroupsList(ap.ApGroupID)
                            If Not IsNothing(wkApGroup.Wlans) Then
                                For Each groupWlan As APGroupWlan In wkApGroup.Wlans
                                    Try
                                        ' WLANsDictionary maps a WLAN ID to its position in WLANs;
                                        ' an ID of zero or below, or one missing from the
                                        ' dictionary, is skipped.
                                        If groupWlan.ID > 0 And .WLANsDictionary.ContainsKey(groupWlan.ID) = True Then
                                            Dim wkwlan As wlan = .WLANs(.WLANsDictionary.Item(groupWlan.ID))
                                            Select Case wkwlan.RadioPolicy
                                                ' These first three policies add the WLAN to both
                                                ' slots whatever their bands.
                                                Case "All"
                                                    ap.slot(0).WLANList.Add(MDIMain.CurrentConfigSet.controllers(ap.controllerID).WLANs.IndexOf(wkwlan))
                                                    ap.slot(1).WLANList.Add(MDIMain.CurrentConfigSet.controllers(ap.controllerID).WLANs.IndexOf(wkwlan))
                                                Case "802.11a and 802.11b only"
                                                    ap.slot(0).WLANList.Add(MDIMain.CurrentConfigSet.controllers(ap.controllerID).WLANs.IndexOf(wkwlan))
                                                    ap.slot(1).WLANList.Add(MDIMain.CurrentConfigSet.controllers(ap.controllerID).WLANs.IndexOf(wkwlan))
                                                Case "802.11a and 802.11g only"
                                                    ap.slot(0).WLANList.Add(MDIMain.CurrentConfigSet.controllers(ap.controllerID).WLANs.IndexOf(wkwlan))
                                                    ap.slot(1).WLANList.Add(MDIMain.CurrentConfigSet.controllers(ap.controllerID).WLANs.IndexOf(wkwlan))
                                                ' The b and g policies reach only slots whose Band
                                                ' is 2.4 GHz. For example, with slot 0 at 2.4 GHz
                                                ' and slot 1 at 5 GHz, only slot 0 gets the WLAN.
                                                Case "802.11b only", "802.11g only"
                                                    If ap.slot(0).Band = NodeBand._2_4Ghz Then
                                                        ap.slot(0).WLANList.Add(MDIMain.CurrentConfigSet.controllers(ap.controllerID).WLANs.IndexOf(wkwlan))
                                                    End If
                                                    If ap.slot(1).Band = NodeBand._2_4Ghz Then
                                                        ap.slot(1).WLANList.Add(MDIMain.CurrentConfigSet.controllers(ap.controllerID).WLANs.IndexOf(wkwlan))
                                                    End If
                                                Case "802.11b and 802.11g only"
                                                    If ap.slot(0).Band = NodeBand._2_4Ghz Then
                                                        ap.slot(0).WLANList.Add(MDIMain.CurrentConfigSet.controllers(ap.controllerID).WLANs.IndexOf(wkwlan))
                                                    End If
                                                    If ap.slot(1).Band = NodeBand._2_4Ghz Then
                                                        ap.slot(1).WLANList.Add(MDIMain.CurrentConfigSet.controllers(ap.controllerID).WLANs.IndexOf(wkwlan))
                                                    End If
                                                ' An "a only" WLAN reaches only 5 GHz slots. A
                                                ' policy string matching no case adds the WLAN to
                                                ' neither slot.
                                                Case "802.11a only"
                                                    If ap.slot(0).Band = NodeBand._5Ghz Then
                                                        ap.slot(0).WLANList.Add(MDIMain.CurrentConfigSet.controllers(ap.controllerID).WLANs.IndexOf(wkwlan))
                                                    End If
                                                    If ap.slot(1).Band = NodeBand._5Ghz Then
                                                        ap.slot(1).WLANList.Add(MDIMain.CurrentConfigSet.controllers(ap.controllerID).WLANs.IndexOf(wkwlan))
                                                    End If
                                            End Select
                                        End If
                                    Catch ex As Exception
                                        ' The error box names this method and shows the current
                                        ' text_line with the full exception text. Because the Try
                                        ' sits inside the loop, processing resumes with the next
                                        ' group WLAN.
                                        Dim thisMethod As String = New StackTrace().GetFrame(0).GetMethod().Name
                                        ErrorBox.notify("Parsing Error", "Error on " & thisMethod, "Please send config file to parser-support@vendor.example." & vbNewLine & vbNewLine & _
                                                        "Exception message:" & vbNewLine & ex.Message, "Line causing the problem: " & vbNewLine & text_line & vbNewLine & "---" & vbNewLine & ex.ToString)
                                        ' The exception is also recorded as message 10011 on the
                                        ' controller at index Count, and only when at least one
                                        ' controller exists.
                                        If MDIMain.CurrentConfigSet.controllers.Count > 0 Then
                                            MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10011, "Exception catch parsing file " & thisMethod))
                                        End If
                                    End Try
                                Next
                            End If
                        End If
                    End With
                End If
            Next
        End If
    End Sub
End Module
