' Turns the analysis messages raised against next-generation controllers and their access points
' into best-practice scores. CheckNGBestPractices sorts each activated category-1 finding by its
' numeric ID range into the owning controller's per-category lists. It then scores every named
' controller against the reference lists in MDIMain.NGBestPracticesLists and averages those scores
' into the config set's summary. countNGBestPracticesEnabled reads the same per-controller finding
' lists, so its counts reflect whatever CheckNGBestPractices has put there by the time it runs.
' findNGVlanByID is a separate lookup of a VLAN by ID within one controller.
Option Strict Off
Option Explicit On

Imports System.Environment
Imports System.Text.RegularExpressions
Imports WLCCONF = Config_Analyzer.ngwc_mem_struct
Imports NgwcValidWarnErr = Config_Analyzer.ngwc_mem_struct.ngValidErrorWarn
Imports APConsEnum = Config_Analyzer.messages.ApConsEnum
Imports NgwcConsEnum = Config_Analyzer.messages.ngwcConsEnum
Imports System.Net.Sockets
Imports FirmwareEnum = Config_Analyzer.messages.messagesEnh.firmwareMessagesENH
Imports FirmwareEnh = Config_Analyzer.messages.messagesEnh
Imports FlexEnum = Config_Analyzer.messages.messagesEnh.flexConnectMessagesENH
Imports MobilityEnum = Config_Analyzer.messages.messagesEnh.mobilityMessagesENH
Imports WLCEnum = Config_Analyzer.messages.wlcMessagesENH
Partial Module ngwc_parser

#Region "Check BP of the configuration set"
    ''' <summary>
    ''' Collects each controller's category-1 findings into per-category ID lists, then turns them
    ''' into per-controller compliance percentages and a summary averaged over the named controllers. The
    ''' summary fields are only added to here, so they must be zero before this runs or earlier
    ''' totals carry over.
    ''' </summary>
    Public Sub CheckNGBestPractices()
        ' A controller-level finding can land in any of five categories, and the ID ranges below
        ' decide which list it goes to.
        For Each wlc In MDIMain.CurrentConfigSet.ngcontrollers
            For Each msg In wlc.messagesenh
                ' The message's definition is found by matching ID in messagesClassDB, and its
                ' Category and Activated flags decide whether the message counts. Every message ID
                ' must be present there, because the returned index is used without a check.
                Dim index As Integer = messages.messagesClassDB.FindIndex(New Predicate(Of messages.MessageClass)(Function(match) String.Equals(match.ID, msg.ID)))
                ' Only activated category 1 messages count as best-practice findings. All other
                ' messages are ignored.
                If messages.messagesClassDB(index).Category = 1 And messages.messagesClassDB(index).Activated = True Then
                    ' Each block of 10000 IDs is one category. For example, ID 231004 falls in
                    ' 230000 to 239999 and goes to General. Security uses the narrower 320000 to
                    ' 320999 band, and IDs outside all five ranges are dropped.
                    If (msg.ID >= 220000) And (msg.ID <= 229999) Then
                        ' The Contains check keeps each ID once per list. A finding raised several
                        ' times, or a second run of this method, therefore does not inflate the
                        ' counts used for compliance.
                        If Not wlc.BestPractices.AP.Contains(msg.ID) Then
                            wlc.BestPractices.AP.Add(msg.ID)
                        End If
                    ElseIf (msg.ID >= 230000) And (msg.ID <= 239999) Then
                        If Not wlc.BestPractices.General.Contains(msg.ID) Then
                            wlc.BestPractices.General.Add(msg.ID)
                        End If
                    ElseIf (msg.ID >= 240000) And (msg.ID <= 249999) Then
                        'voice, it is opt in-opt out, and global
                        If Not wlc.BestPractices.Voice.Contains(msg.ID) Then
                            wlc.BestPractices.Voice.Add(msg.ID)
                        End If
                    ElseIf (msg.ID >= 250000) And (msg.ID <= 259999) Then
                        If Not wlc.BestPractices.Mobility.Contains(msg.ID) Then
                            wlc.BestPractices.Mobility.Add(msg.ID)
                        End If
                    ElseIf (msg.ID >= 320000) And (msg.ID <= 320999) Then
                        If Not wlc.BestPractices.Security.Contains(msg.ID) Then
                            wlc.BestPractices.Security.Add(msg.ID)
                        End If
                    End If
                End If
            Next
        Next
        ' AP findings are charged to the controller whose list position equals the AP's
        ' controllerID, so that value must be a valid index into ngcontrollers.
        For Each ap In MDIMain.CurrentConfigSet.aps
            For Each msg In ap.messagesEnh.messages
                Dim index As Integer = messages.messagesClassDB.FindIndex(New Predicate(Of messages.MessageClass)(Function(match) String.Equals(match.ID, msg.ID)))
                If messages.messagesClassDB(index).Category = 1 And messages.messagesClassDB(index).Activated = True Then
                    ' Only the AP, Mobility and Security ranges are taken from AP messages. An AP
                    ' message in the General or Voice range is ignored here.
                    If (msg.ID >= 220000) And (msg.ID <= 229999) Then
                        If Not MDIMain.CurrentConfigSet.ngcontrollers(ap.controllerID).BestPractices.AP.Contains(msg.ID) Then
                            MDIMain.CurrentConfigSet.ngcontrollers(ap.controllerID).BestPractices.AP.Add(msg.ID)
                        End If
                    ElseIf (msg.ID >= 250000) And (msg.ID <= 259999) Then
                        If Not MDIMain.CurrentConfigSet.ngcontrollers(ap.controllerID).BestPractices.Mobility.Contains(msg.ID) Then
                            MDIMain.CurrentConfigSet.ngcontrollers(ap.controllerID).BestPractices.Mobility.Add(msg.ID)
                        End If
                    ElseIf (msg.ID >= 320000) And (msg.ID <= 320999) Then
                        If Not MDIMain.CurrentConfigSet.ngcontrollers(ap.controllerID).BestPractices.Security.Contains(msg.ID) Then
                            MDIMain.CurrentConfigSet.ngcontrollers(ap.controllerID).BestPractices.Security.Add(msg.ID)
                        End If
                    End If

                End If

            Next
        Next
        'calculate compliance per wlc ng
        Dim namedControllers As Integer = 0
        For Each ngcontroller In MDIMain.CurrentConfigSet.ngcontrollers
            ' A controller with an empty Name gets no compliance values and adds nothing to the
            ' summary or to the divisor.
            If ngcontroller.Name <> "" Then
                namedControllers += 1
                ' Compliance is the share of the reference list that is not flagged. With 12
                ' reference AP practices and 3 AP findings, 100 - 300 / 12 = 75. When a reference
                ' list is empty, the category's compliance keeps whatever value it already held,
                ' which avoids dividing by zero.
                If MDIMain.NGBestPracticesLists.AP.Count > 0 Then
                    ngcontroller.BestPractices.APCompliance = 100 - (ngcontroller.BestPractices.AP.Count * 100) / MDIMain.NGBestPracticesLists.AP.Count
                End If
                If MDIMain.NGBestPracticesLists.General.Count > 0 Then
                    ngcontroller.BestPractices.GeneralCompliance = 100 - (ngcontroller.BestPractices.General.Count * 100) / MDIMain.NGBestPracticesLists.General.Count
                End If
                ' The Mesh, RF, Spectralink, Vocera, BYOD and Flex finding lists are not filled by
                ' this method. Their counts are whatever those lists held before it ran.
                If MDIMain.NGBestPracticesLists.MEsh.Count > 0 Then
                    ngcontroller.BestPractices.MeshCompliance = 100 - (ngcontroller.BestPractices.MEsh.Count * 100) / MDIMain.NGBestPracticesLists.MEsh.Count
                End If
                If MDIMain.NGBestPracticesLists.RF.Count > 0 Then
                    ngcontroller.BestPractices.RFCompliance = 100 - (ngcontroller.BestPractices.RF.Count * 100) / MDIMain.NGBestPracticesLists.RF.Count
                End If
                If MDIMain.NGBestPracticesLists.Mobility.Count > 0 Then
                    ngcontroller.BestPractices.MobilityCompliance = 100 - (ngcontroller.BestPractices.Mobility.Count * 100) / MDIMain.NGBestPracticesLists.Mobility.Count
                End If
                If MDIMain.NGBestPracticesLists.Voice.Count > 0 Then
                    ngcontroller.BestPractices.voiceCompliance = 100 - (ngcontroller.BestPractices.Voice.Count * 100) / MDIMain.NGBestPracticesLists.Voice.Count
                End If
                If MDIMain.NGBestPracticesLists.Spectralink.Count > 0 Then
                    ngcontroller.BestPractices.SpectralinkCompliance = 100 - (ngcontroller.BestPractices.Spectralink.Count * 100) / MDIMain.NGBestPracticesLists.Spectralink.Count
                End If
                If MDIMain.NGBestPracticesLists.Vocera.Count > 0 Then
                    ngcontroller.BestPractices.VoceraCompliance = 100 - (ngcontroller.BestPractices.Vocera.Count * 100) / MDIMain.NGBestPracticesLists.Vocera.Count
                End If
                If MDIMain.NGBestPracticesLists.BYOD.Count > 0 Then
                    ngcontroller.BestPractices.BYODCompliance = 100 - (ngcontroller.BestPractices.BYOD.Count * 100) / MDIMain.NGBestPracticesLists.BYOD.Count
                End If
                If MDIMain.NGBestPracticesLists.Flex.Count > 0 Then
                    ngcontroller.BestPractices.FlexCompliance = 100 - (ngcontroller.BestPractices.Flex.Count * 100) / MDIMain.NGBestPracticesLists.Flex.Count
                End If
                If MDIMain.NGBestPracticesLists.Security.Count > 0 Then
                    ngcontroller.BestPractices.SecurityCompliance = 100 - (ngcontroller.BestPractices.Security.Count * 100) / MDIMain.NGBestPracticesLists.Security.Count
                End If

                ' Every category's value is added for each named controller. This includes
                ' categories whose reference list was empty and whose value was therefore not
                ' recomputed above.
                MDIMain.CurrentConfigSet.ngBPSummary.APCompliance += ngcontroller.BestPractices.APCompliance
                MDIMain.CurrentConfigSet.ngBPSummary.GeneralCompliance += ngcontroller.BestPractices.GeneralCompliance
                MDIMain.CurrentConfigSet.ngBPSummary.RFCompliance += ngcontroller.BestPractices.RFCompliance
                MDIMain.CurrentConfigSet.ngBPSummary.MobilityCompliance += ngcontroller.BestPractices.MobilityCompliance
                MDIMain.CurrentConfigSet.ngBPSummary.MeshCompliance += ngcontroller.BestPractices.MeshCompliance
                MDIMain.CurrentConfigSet.ngBPSummary.voiceCompliance += ngcontroller.BestPractices.voiceCompliance
                MDIMain.CurrentConfigSet.ngBPSummary.VoceraCompliance += ngcontroller.BestPractices.VoceraCompliance
                MDIMain.CurrentConfigSet.ngBPSummary.SpectralinkCompliance += ngcontroller.BestPractices.SpectralinkCompliance
                MDIMain.CurrentConfigSet.ngBPSummary.FlexCompliance += ngcontroller.BestPractices.FlexCompliance
                MDIMain.CurrentConfigSet.ngBPSummary.BYODCompliance += ngcontroller.BestPractices.BYODCompliance
                MDIMain.CurrentConfigSet.ngBPSummary.SecurityCompliance += ngcontroller.BestPractices.SecurityCompliance
            End If

        Next
        ' The divisor is the number of controllers summed above, so any skipped for an empty
        ' Name do not lower the averages. If none were summed, the full controller count is used.
        If namedControllers = 0 Then namedControllers = MDIMain.CurrentConfigSet.ngcontrollers.Count
        ' Each summed value becomes an average. For example, two named controllers at 75 and 100
        ' give 175 / 2 = 87.5.
        MDIMain.CurrentConfigSet.ngBPSummary.APCompliance = MDIMain.CurrentConfigSet.ngBPSummary.APCompliance / namedControllers
        MDIMain.CurrentConfigSet.ngBPSummary.GeneralCompliance = MDIMain.CurrentConfigSet.ngBPSummary.GeneralCompliance / namedControllers
        MDIMain.CurrentConfigSet.ngBPSummary.RFCompliance = MDIMain.CurrentConfigSet.ngBPSummary.RFCompliance / namedControllers
        MDIMain.CurrentConfigSet.ngBPSummary.MobilityCompliance = MDIMain.CurrentConfigSet.ngBPSummary.MobilityCompliance / namedControllers
        MDIMain.CurrentConfigSet.ngBPSummary.MeshCompliance = MDIMain.CurrentConfigSet.ngBPSummary.MeshCompliance / namedControllers
        MDIMain.CurrentConfigSet.ngBPSummary.voiceCompliance = MDIMain.CurrentConfigSet.ngBPSummary.voiceCompliance / namedControllers
        MDIMain.CurrentConfigSet.ngBPSummary.VoceraCompliance = MDIMain.CurrentConfigSet.ngBPSummary.VoceraCompliance / namedControllers
        MDIMain.CurrentConfigSet.ngBPSummary.SpectralinkCompliance = MDIMain.CurrentConfigSet.ngBPSummary.SpectralinkCompliance / namedControllers
        MDIMain.CurrentConfigSet.ngBPSummary.FlexCompliance = MDIMain.CurrentConfigSet.ngBPSummary.FlexCompliance / namedControllers
        MDIMain.CurrentConfigSet.ngBPSummary.BYODCompliance = MDIMain.CurrentConfigSet.ngBPSummary.BYODCompliance / namedControllers
        MDIMain.CurrentConfigSet.ngBPSummary.SecurityCompliance = MDIMain.CurrentConfigSet.ngBPSummary.SecurityCompliance / namedControllers
        ' compliance is not added to in this method. Unlike the fields above, it is divided by the
        ' full controller count, unnamed controllers included.
        MDIMain.CurrentConfigSet.ngBPSummary.compliance = MDIMain.CurrentConfigSet.ngBPSummary.compliance / MDIMain.CurrentConfigSet.ngcontrollers.Count
    End Sub
#End Region

    ''' <summary>
    ''' Scans the VLAN list of the controller at list position controller, in order, and returns the
    ''' first VLAN whose ID equals vlanID.
    ''' </summary>
    Public Function findNGVlanByID(vlanID As Integer, controller As Integer) As WLCCONF.ngVlan
        Dim currentWLCng As WLCCONF.ngcontroller = MDIMain.CurrentConfigSet.ngcontrollers.Item(controller)

        For Each vlan As WLCCONF.ngVlan In currentWLCng.vlans
            If vlan.ID = vlanID Then
                Return vlan
            End If
        Next
        ' Nothing means no VLAN in that controller has the ID, so callers must check the result
        ' before using it.
        Return Nothing
    End Function

#Region "best practices, summary and details"
    ''' <summary>
    ''' For the category named by bestPracticesType, stores on the controller how many enabled
    ''' entries of bespracticelist are also among its findings for that category. It returns how
    ''' many entries of the list are enabled at all. With no declared return type, the result is an
    ''' Object holding an Integer. For example, 5 entries with 4 enabled, 2 of which appear in the
    ''' controller's AP findings, set totalAPEnabled to 2 and return 4.
    ''' </summary>
    Public Function countNGBestPracticesEnabled(bestPracticesType As String, ByRef ngcontroller As WLCCONF.ngcontroller, ByRef bespracticelist As List(Of BestPracticesEnable))
        Dim totalCount As Integer = 0
        Select Case bestPracticesType
            Case "AP"
                ' The stored total is reset first, so repeated calls recount from zero instead of
                ' adding to an earlier result.
                ngcontroller.BestPractices.totalAPEnabled = 0
                For Each singleBP In bespracticelist
                    ' An entry counts only when it is both enabled and found in the controller's
                    ' AP finding list. A finding whose entry is disabled is ignored, and an entry
                    ' repeated in bespracticelist counts once per occurrence.
                    If ngcontroller.BestPractices.AP.Contains(singleBP.bestPracticesID) And singleBP.bestPracticesEnabled = True Then
                        ngcontroller.BestPractices.totalAPEnabled += 1
                    End If
                    ' The returned total does not depend on the controller: it counts every
                    ' enabled entry in the list, flagged or not.
                    If singleBP.bestPracticesEnabled = True Then
                        totalCount += 1
                    End If

                Next
            ' The remaining cases repeat the AP pattern. Each resets and fills its own total from
            ' the matching finding list and builds the same controller-independent return count.
            Case "General"
                ngcontroller.BestPractices.totalGeneralEnabled = 0
                For Each singleBP In bespracticelist
                    If ngcontroller.BestPractices.General.Contains(singleBP.bestPracticesID) And singleBP.bestPracticesEnabled = True Then
                        ngcontroller.BestPractices.totalGeneralEnabled += 1
                    End If
                    If singleBP.bestPracticesEnabled = True Then
                        totalCount += 1
                    End If

                Next
            Case "Voice"
                ngcontroller.BestPractices.totalVoiceEnabled = 0
                For Each singleBP In bespracticelist
                    If ngcontroller.BestPractices.Voice.Contains(singleBP.bestPracticesID) And singleBP.bestPracticesEnabled = True Then
                        ngcontroller.BestPractices.totalVoiceEnabled += 1
                    End If
                    If singleBP.bestPracticesEnabled = True Then
                        totalCount += 1
                    End If

                Next
            Case "Mobility"
                ngcontroller.BestPractices.totalMobilityEnabled = 0
                For Each singleBP In bespracticelist
                    If ngcontroller.BestPractices.Mobility.Contains(singleBP.bestPracticesID) And singleBP.bestPracticesEnabled = True Then
                        ngcontroller.BestPractices.totalMobilityEnabled += 1
                    End If
                    If singleBP.bestPracticesEnabled = True Then
                        totalCount += 1
                    End If

                Next
            Case "RF"
                ngcontroller.BestPractices.totalRFEnabled = 0
                For Each singleBP In bespracticelist
                    If ngcontroller.BestPractices.RF.Contains(singleBP.bestPracticesID) And singleBP.bestPracticesEnabled = True Then
                        ngcontroller.BestPractices.totalRFEnabled += 1
                    End If
                    If singleBP.bestPracticesEnabled = True Then
                        totalCount += 1
                    End If

                Next
            Case "Mesh"
                ngcontroller.BestPractices.totalMeshEnabled = 0
                For Each singleBP In bespracticelist
                    If ngcontroller.BestPractices.MEsh.Contains(singleBP.bestPracticesID) And singleBP.bestPracticesEnabled = True Then
                        ngcontroller.BestPractices.totalMeshEnabled += 1
                    End If
                    If singleBP.bestPracticesEnabled = True Then
                        totalCount += 1
                    End If

                Next
            Case "Spectralink"
                ngcontroller.BestPractices.totalSpectralinkEnabled = 0
                For Each singleBP In bespracticelist
                    If ngcontroller.BestPractices.Spectralink.Contains(singleBP.bestPracticesID) And singleBP.bestPracticesEnabled = True Then
                        ngcontroller.BestPractices.totalSpectralinkEnabled += 1
                    End If
                    If singleBP.bestPracticesEnabled = True Then
                        totalCount += 1
                    End If

                Next
            Case "Vocera"
                ngcontroller.BestPractices.totalVoceraEnabled = 0
                For Each singleBP In bespracticelist
                    If ngcontroller.BestPractices.Vocera.Contains(singleBP.bestPracticesID) And singleBP.bestPracticesEnabled = True Then
                        ngcontroller.BestPractices.totalVoceraEnabled += 1
                    End If
                    If singleBP.bestPracticesEnabled = True Then
                        totalCount += 1
                    End If

                Next
            Case "Flex"
                ngcontroller.BestPractices.totalFlexEnabled = 0
                For Each singleBP In bespracticelist
                    If ngcontroller.BestPractices.Flex.Contains(singleBP.bestPracticesID) And singleBP.bestPracticesEnabled = True Then
                        ngcontroller.BestPractices.totalFlexEnabled += 1
                    End If
                    If singleBP.bestPracticesEnabled = True Then
                        totalCount += 1
                    End If

                Next
            Case "BYOD"
                ngcontroller.BestPractices.totalBYODEnabled = 0
                For Each singleBP In bespracticelist
                    If ngcontroller.BestPractices.BYOD.Contains(singleBP.bestPracticesID) And singleBP.bestPracticesEnabled = True Then
                        ngcontroller.BestPractices.totalBYODEnabled += 1
                    End If
                    If singleBP.bestPracticesEnabled = True Then
                        totalCount += 1
                    End If

                Next
            Case "Security"
                ngcontroller.BestPractices.totalSecurityEnabled = 0
                For Each singleBP In bespracticelist
                    If ngcontroller.BestPractices.Security.Contains(singleBP.bestPracticesID) And singleBP.bestPracticesEnabled = True Then
                        ngcontroller.BestPractices.totalSecurityEnabled += 1
                    End If
                    If singleBP.bestPracticesEnabled = True Then
                        totalCount += 1
                    End If

                Next

        End Select
        ' An unrecognised bestPracticesType matches no case, so nothing on the controller changes
        ' and 0 is returned.
        Return totalCount
    End Function
#End Region

End Module
