' Collects activated best-practice messages raised by access points and controllers into
' per-controller category lists, then turns those lists into percentage compliance scores for each
' controller and an averaged summary for the whole config set. CheckBestPractices is the entry
' point: it files each qualifying message ID into a category by its numeric range, switches on the
' Flex and Mesh checks when any controller reports those AP counts, and finally calls
' refreshBestPractices. Both routines share state held on MDIMain: the current config set, the
' reference BestPracticesLists and the Check* flags. Each controller's scores are computed before
' the summary averages them, so the per-controller loop has to run first.
Imports System.IO, System.Runtime.InteropServices, System.Globalization
Imports System.Net.Mail
Imports System.Drawing.Drawing2D
Imports System.Math

Partial Module parsefile
    ''' <summary>
    ''' Scores every controller category by category, builds each controller's overall score from
    ''' the scored categories, and then averages the named controllers into bestpracticessummary,
    ''' which ends with its own overall score.
    ''' </summary>
    Public Sub refreshBestPractices()
        ' Reused by every category block; each block assigns it from countBestPracticesEnabled
        ' before reading it, so no value carries over between categories.
        Dim chosenTotal As Integer
        ' Each controller is scored on its own, and all results are written back onto that
        ' controller's BestPractices object.
        For Each thiscontroller As controller In MDIMain.CurrentConfigSet.controllers
            ' A category is rescored only when its reference list has entries; when the list is
            ' empty, the controller's existing APCompliance is left as it was.
            If MDIMain.BestPracticesLists.AP.Count > 0 Then
                ' chosenTotal is the denominator of the score; CInt turns the returned value into
                ' an Integer before it is used.
                chosenTotal = CInt(countBestPracticesEnabled("AP", thiscontroller, MDIMain.BestPracticesLists.AP))
                ' Zero chosen together with zero enabled counts as full compliance, which skips
                ' the 0/0 division. VB's And evaluates both sides here, which is harmless because
                ' neither side has side effects.
                If chosenTotal = 0 And thiscontroller.BestPractices.totalAPEnabled = 0 Then
                    thiscontroller.BestPractices.APCompliance = 100
                Else
                    ' The score is the percentage not yet enabled. For example, 3 enabled out of
                    ' 12 gives 100 - 300 / 12 = 75, and 1 out of 3 gives 100 - 33.33 = 66.67,
                    ' which CInt rounds to 67 (exact halves round to the even neighbour).
                    thiscontroller.BestPractices.APCompliance = CInt(100 - (thiscontroller.BestPractices.totalAPEnabled * 100 / chosenTotal))
                End If
            End If
            ' Count is used directly as the condition: any nonzero value converts to True, so this
            ' behaves like the > 0 test on the AP block.
            If MDIMain.BestPracticesLists.General.Count Then
                chosenTotal = CInt(countBestPracticesEnabled("General", thiscontroller, MDIMain.BestPracticesLists.General))
                If chosenTotal = 0 And thiscontroller.BestPractices.totalGeneralEnabled = 0 Then
                    thiscontroller.BestPractices.GeneralCompliance = 100
                Else
                    thiscontroller.BestPractices.GeneralCompliance = CInt(100 - (thiscontroller.BestPractices.totalGeneralEnabled * 100 / chosenTotal))
                End If
            End If
            ' The list property is spelled MEsh, but the category string passed is "Mesh" and the
            ' result lands in MeshCompliance.
            If MDIMain.BestPracticesLists.MEsh.Count Then
                chosenTotal = CInt(countBestPracticesEnabled("Mesh", thiscontroller, MDIMain.BestPracticesLists.MEsh))
                If chosenTotal = 0 And thiscontroller.BestPractices.totalMeshEnabled = 0 Then
                    thiscontroller.BestPractices.MeshCompliance = 100
                Else
                    thiscontroller.BestPractices.MeshCompliance = CInt(100 - (thiscontroller.BestPractices.totalMeshEnabled * 100 / chosenTotal))
                End If
            End If
            If MDIMain.BestPracticesLists.RF.Count Then
                chosenTotal = CInt(countBestPracticesEnabled("RF", thiscontroller, MDIMain.BestPracticesLists.RF))
                If chosenTotal = 0 And thiscontroller.BestPractices.totalRFEnabled = 0 Then
                    thiscontroller.BestPractices.RFCompliance = 100
                Else
                    thiscontroller.BestPractices.RFCompliance = CInt(100 - (thiscontroller.BestPractices.totalRFEnabled * 100 / chosenTotal))
                End If
            End If
            If MDIMain.BestPracticesLists.Mobility.Count Then
                chosenTotal = CInt(countBestPracticesEnabled("Mobility", thiscontroller, MDIMain.BestPracticesLists.Mobility))
                If chosenTotal = 0 And thiscontroller.BestPractices.totalMobilityEnabled = 0 Then
                    thiscontroller.BestPractices.MobilityCompliance = 100
                Else
                    thiscontroller.BestPractices.MobilityCompliance = CInt(100 - (thiscontroller.BestPractices.totalMobilityEnabled * 100 / chosenTotal))
                End If
            End If
            ' voice esta
            If MDIMain.BestPracticesLists.Voice.Count Then
                ' The Voice list is scored into voiceCompliance, and the overall score includes it
                ' only under the CheckVoiceCalranex flag.
                chosenTotal = CInt(countBestPracticesEnabled("Voice", thiscontroller, MDIMain.BestPracticesLists.Voice))
                If chosenTotal = 0 And thiscontroller.BestPractices.totalVoiceEnabled = 0 Then
                    thiscontroller.BestPractices.voiceCompliance = 100
                Else
                    thiscontroller.BestPractices.voiceCompliance = CInt(100 - (thiscontroller.BestPractices.totalVoiceEnabled * 100 / chosenTotal))
                End If
            End If
            ' Spectralink has its own list and score, and the overall score includes it only under
            ' CheckVoiceSpectralink.
            If MDIMain.BestPracticesLists.Spectralink.Count Then
                chosenTotal = CInt(countBestPracticesEnabled("Spectralink", thiscontroller, MDIMain.BestPracticesLists.Spectralink))
                If chosenTotal = 0 And thiscontroller.BestPractices.totalSpectralinkEnabled = 0 Then
                    thiscontroller.BestPractices.SpectralinkCompliance = 100
                Else
                    thiscontroller.BestPractices.SpectralinkCompliance = CInt(100 - (thiscontroller.BestPractices.totalSpectralinkEnabled * 100 / chosenTotal))
                End If
            End If
            ' Vocera is scored the same way and enters the overall score only under
            ' CheckVoiceVocera.
            If MDIMain.BestPracticesLists.Vocera.Count Then
                chosenTotal = CInt(countBestPracticesEnabled("Vocera", thiscontroller, MDIMain.BestPracticesLists.Vocera))
                If chosenTotal = 0 And thiscontroller.BestPractices.totalVoceraEnabled = 0 Then
                    thiscontroller.BestPractices.VoceraCompliance = 100
                Else
                    thiscontroller.BestPractices.VoceraCompliance = CInt(100 - (thiscontroller.BestPractices.totalVoceraEnabled * 100 / chosenTotal))
                End If
            End If
            ' end voice
            If MDIMain.BestPracticesLists.BYOD.Count Then
                chosenTotal = CInt(countBestPracticesEnabled("BYOD", thiscontroller, MDIMain.BestPracticesLists.BYOD))
                If chosenTotal = 0 And thiscontroller.BestPractices.totalBYODEnabled = 0 Then
                    thiscontroller.BestPractices.BYODCompliance = 100
                Else
                    thiscontroller.BestPractices.BYODCompliance = CInt(100 - (thiscontroller.BestPractices.totalBYODEnabled * 100 / chosenTotal))
                End If
            End If
            ' The Flex score is computed even for controllers with no HReap APs; whether it counts
            ' is decided in the overall average below.
            If MDIMain.BestPracticesLists.Flex.Count Then
                chosenTotal = CInt(countBestPracticesEnabled("Flex", thiscontroller, MDIMain.BestPracticesLists.Flex))
                If chosenTotal = 0 And thiscontroller.BestPractices.totalFlexEnabled = 0 Then
                    thiscontroller.BestPractices.FlexCompliance = 100
                Else
                    thiscontroller.BestPractices.FlexCompliance = CInt(100 - (thiscontroller.BestPractices.totalFlexEnabled * 100 / chosenTotal))
                End If
            End If
            If MDIMain.BestPracticesLists.Security.Count Then
                chosenTotal = CInt(countBestPracticesEnabled("Security", thiscontroller, MDIMain.BestPracticesLists.Security))
                If chosenTotal = 0 And thiscontroller.BestPractices.totalSecurityEnabled = 0 Then
                    thiscontroller.BestPractices.SecurityCompliance = 100
                Else
                    thiscontroller.BestPractices.SecurityCompliance = CInt(100 - (thiscontroller.BestPractices.totalSecurityEnabled * 100 / chosenTotal))
                End If
            End If
            ' best counts how many category scores go into the average; it starts at 4 for RF,
            ' General, AP and Mobility, which are always included.
            Dim best As Integer = 0
            thiscontroller.BestPractices.compliance = thiscontroller.BestPractices.RFCompliance + thiscontroller.BestPractices.GeneralCompliance + thiscontroller.BestPractices.APCompliance + thiscontroller.BestPractices.MobilityCompliance
            best = 4
            ' Flex joins the average only when the global flag is on and this controller has HReap
            ' APs. A controller without them is not judged on Flex, even after another controller
            ' has turned the flag on.
            If MDIMain.CheckFlex And thiscontroller.HReapcount <> 0 Then
                thiscontroller.BestPractices.compliance = thiscontroller.BestPractices.compliance + thiscontroller.BestPractices.FlexCompliance
                best = best + 1
            End If
            ' Mesh follows the same rule, using BridgeCount as the per-controller condition.
            If MDIMain.CheckMesh And thiscontroller.BridgeCount <> 0 Then
                thiscontroller.BestPractices.compliance = thiscontroller.BestPractices.compliance + thiscontroller.BestPractices.MeshCompliance
                best = best + 1
            End If
            ' The remaining optional categories depend only on the global flags, so every
            ' controller is judged on them alike.
            If MDIMain.CheckSecurity Then
                thiscontroller.BestPractices.compliance = thiscontroller.BestPractices.compliance + thiscontroller.BestPractices.SecurityCompliance
                best = best + 1
            End If
            If MDIMain.CheckBYOD Then
                thiscontroller.BestPractices.compliance = thiscontroller.BestPractices.compliance + thiscontroller.BestPractices.BYODCompliance
                best = best + 1
            End If
            If MDIMain.CheckVoiceCalranex Then
                thiscontroller.BestPractices.compliance = thiscontroller.BestPractices.compliance + thiscontroller.BestPractices.voiceCompliance
                best = best + 1
            End If
            If MDIMain.CheckVoiceSpectralink Then
                thiscontroller.BestPractices.compliance = thiscontroller.BestPractices.compliance + thiscontroller.BestPractices.SpectralinkCompliance
                best = best + 1
            End If
            If MDIMain.CheckVoiceVocera Then
                thiscontroller.BestPractices.compliance = thiscontroller.BestPractices.compliance + thiscontroller.BestPractices.VoceraCompliance
                best = best + 1
            End If
            ' best is at least 4, so this division can never be by zero. For example, RF 80 +
            ' General 90 + AP 75 + Mobility 100 = 345; adding Security 70 gives 415 / 5 = 83.
            thiscontroller.BestPractices.compliance = CInt(thiscontroller.BestPractices.compliance / best)
        Next
        ' update Summary page
        MDIMain.CurrentConfigSet.bestpracticessummary.APCompliance = 0
        MDIMain.CurrentConfigSet.bestpracticessummary.GeneralCompliance = 0
        MDIMain.CurrentConfigSet.bestpracticessummary.RFCompliance = 0
        MDIMain.CurrentConfigSet.bestpracticessummary.MobilityCompliance = 0
        MDIMain.CurrentConfigSet.bestpracticessummary.MeshCompliance = 0
        MDIMain.CurrentConfigSet.bestpracticessummary.voiceCompliance = 0
        MDIMain.CurrentConfigSet.bestpracticessummary.VoceraCompliance = 0
        MDIMain.CurrentConfigSet.bestpracticessummary.SpectralinkCompliance = 0
        MDIMain.CurrentConfigSet.bestpracticessummary.FlexCompliance = 0
        MDIMain.CurrentConfigSet.bestpracticessummary.BYODCompliance = 0
        MDIMain.CurrentConfigSet.bestpracticessummary.SecurityCompliance = 0
        MDIMain.CurrentConfigSet.bestpracticessummary.compliance = 0
        ' All summary fields were zeroed first. With no controllers, or none named, every category
        ' therefore stays 0, and the overall score below works out to 0 / best2 = 0.
        If MDIMain.CurrentConfigSet.controllers.Count > 0 Then
            ' Only controllers with a non-empty Name are counted and summed. Unnamed controllers
            ' still received their own scores in the loop above but never reach the summary.
            Dim namedCount As Integer = 0
            For Each thiscontroller As controller In MDIMain.CurrentConfigSet.controllers
                If thiscontroller.Name <> "" Then
                    namedCount = namedCount + 1
                    ' The summary fields themselves act as the running sums, which is why they had
                    ' to start from zero before this loop.
                    MDIMain.CurrentConfigSet.bestpracticessummary.APCompliance = MDIMain.CurrentConfigSet.bestpracticessummary.APCompliance + thiscontroller.BestPractices.APCompliance
                    MDIMain.CurrentConfigSet.bestpracticessummary.GeneralCompliance = MDIMain.CurrentConfigSet.bestpracticessummary.GeneralCompliance + thiscontroller.BestPractices.GeneralCompliance
                    MDIMain.CurrentConfigSet.bestpracticessummary.RFCompliance = MDIMain.CurrentConfigSet.bestpracticessummary.RFCompliance + thiscontroller.BestPractices.RFCompliance
                    MDIMain.CurrentConfigSet.bestpracticessummary.MobilityCompliance = MDIMain.CurrentConfigSet.bestpracticessummary.MobilityCompliance + thiscontroller.BestPractices.MobilityCompliance
                    MDIMain.CurrentConfigSet.bestpracticessummary.MeshCompliance = MDIMain.CurrentConfigSet.bestpracticessummary.MeshCompliance + thiscontroller.BestPractices.MeshCompliance
                    MDIMain.CurrentConfigSet.bestpracticessummary.voiceCompliance = MDIMain.CurrentConfigSet.bestpracticessummary.voiceCompliance + thiscontroller.BestPractices.voiceCompliance
                    MDIMain.CurrentConfigSet.bestpracticessummary.VoceraCompliance = MDIMain.CurrentConfigSet.bestpracticessummary.VoceraCompliance + thiscontroller.BestPractices.VoceraCompliance
                    MDIMain.CurrentConfigSet.bestpracticessummary.SpectralinkCompliance = MDIMain.CurrentConfigSet.bestpracticessummary.SpectralinkCompliance + thiscontroller.BestPractices.SpectralinkCompliance
                    MDIMain.CurrentConfigSet.bestpracticessummary.FlexCompliance = MDIMain.CurrentConfigSet.bestpracticessummary.FlexCompliance + thiscontroller.BestPractices.FlexCompliance
                    MDIMain.CurrentConfigSet.bestpracticessummary.BYODCompliance = MDIMain.CurrentConfigSet.bestpracticessummary.BYODCompliance + thiscontroller.BestPractices.BYODCompliance
                    MDIMain.CurrentConfigSet.bestpracticessummary.SecurityCompliance = MDIMain.CurrentConfigSet.bestpracticessummary.SecurityCompliance + thiscontroller.BestPractices.SecurityCompliance
                End If
            Next
            ' Each category average divides by the number of named controllers, and the
            ' namedCount > 0 test keeps this from dividing by zero. Example: AP scores 75, 90 and 100 give 265 / 3 =
            ' 88.33, stored as 88.
            If namedCount > 0 Then
            MDIMain.CurrentConfigSet.bestpracticessummary.APCompliance = CInt(MDIMain.CurrentConfigSet.bestpracticessummary.APCompliance / namedCount)
            MDIMain.CurrentConfigSet.bestpracticessummary.GeneralCompliance = CInt(MDIMain.CurrentConfigSet.bestpracticessummary.GeneralCompliance / namedCount)
            MDIMain.CurrentConfigSet.bestpracticessummary.RFCompliance = CInt(MDIMain.CurrentConfigSet.bestpracticessummary.RFCompliance / namedCount)
            MDIMain.CurrentConfigSet.bestpracticessummary.MobilityCompliance = CInt(MDIMain.CurrentConfigSet.bestpracticessummary.MobilityCompliance / namedCount)
            MDIMain.CurrentConfigSet.bestpracticessummary.MeshCompliance = CInt(MDIMain.CurrentConfigSet.bestpracticessummary.MeshCompliance / namedCount)
            MDIMain.CurrentConfigSet.bestpracticessummary.voiceCompliance = CInt(MDIMain.CurrentConfigSet.bestpracticessummary.voiceCompliance / namedCount)
            MDIMain.CurrentConfigSet.bestpracticessummary.VoceraCompliance = CInt(MDIMain.CurrentConfigSet.bestpracticessummary.VoceraCompliance / namedCount)
            MDIMain.CurrentConfigSet.bestpracticessummary.SpectralinkCompliance = CInt(MDIMain.CurrentConfigSet.bestpracticessummary.SpectralinkCompliance / namedCount)
            MDIMain.CurrentConfigSet.bestpracticessummary.FlexCompliance = CInt(MDIMain.CurrentConfigSet.bestpracticessummary.FlexCompliance / namedCount)
            MDIMain.CurrentConfigSet.bestpracticessummary.BYODCompliance = CInt(MDIMain.CurrentConfigSet.bestpracticessummary.BYODCompliance / namedCount)
            MDIMain.CurrentConfigSet.bestpracticessummary.SecurityCompliance = CInt(MDIMain.CurrentConfigSet.bestpracticessummary.SecurityCompliance / namedCount)
            End If
        End If

        Dim best2 As Integer = 0
        ' The summary's overall score mirrors the per-controller one, but it tests only the flags
        ' for Flex and Mesh, with no HReapcount or BridgeCount check, because it averages across
        ' controllers.
        MDIMain.CurrentConfigSet.bestpracticessummary.compliance = MDIMain.CurrentConfigSet.bestpracticessummary.RFCompliance + MDIMain.CurrentConfigSet.bestpracticessummary.GeneralCompliance + MDIMain.CurrentConfigSet.bestpracticessummary.APCompliance + MDIMain.CurrentConfigSet.bestpracticessummary.MobilityCompliance
        ' best2 starts at 4 for the four categories that are always included, so the final
        ' division is never by zero.
        best2 = 4
        If MDIMain.CheckFlex Then
            MDIMain.CurrentConfigSet.bestpracticessummary.compliance = MDIMain.CurrentConfigSet.bestpracticessummary.compliance + MDIMain.CurrentConfigSet.bestpracticessummary.FlexCompliance
            best2 = best2 + 1
        End If
        If MDIMain.CheckMesh Then
            MDIMain.CurrentConfigSet.bestpracticessummary.compliance = MDIMain.CurrentConfigSet.bestpracticessummary.compliance + MDIMain.CurrentConfigSet.bestpracticessummary.MeshCompliance
            best2 = best2 + 1
        End If
        If MDIMain.CheckSecurity Then
            MDIMain.CurrentConfigSet.bestpracticessummary.compliance = MDIMain.CurrentConfigSet.bestpracticessummary.compliance + MDIMain.CurrentConfigSet.bestpracticessummary.SecurityCompliance
            best2 = best2 + 1
        End If
        If MDIMain.CheckBYOD Then
            MDIMain.CurrentConfigSet.bestpracticessummary.compliance = MDIMain.CurrentConfigSet.bestpracticessummary.compliance + MDIMain.CurrentConfigSet.bestpracticessummary.BYODCompliance
            best2 = best2 + 1
        End If
        If MDIMain.CheckVoiceCalranex Then
            MDIMain.CurrentConfigSet.bestpracticessummary.compliance = MDIMain.CurrentConfigSet.bestpracticessummary.compliance + MDIMain.CurrentConfigSet.bestpracticessummary.voiceCompliance
            best2 = best2 + 1
        End If
        If MDIMain.CheckVoiceSpectralink Then
            MDIMain.CurrentConfigSet.bestpracticessummary.compliance = MDIMain.CurrentConfigSet.bestpracticessummary.compliance + MDIMain.CurrentConfigSet.bestpracticessummary.SpectralinkCompliance
            best2 = best2 + 1
        End If
        If MDIMain.CheckVoiceVocera Then
            MDIMain.CurrentConfigSet.bestpracticessummary.compliance = MDIMain.CurrentConfigSet.bestpracticessummary.compliance + MDIMain.CurrentConfigSet.bestpracticessummary.VoceraCompliance
            best2 = best2 + 1
        End If
        ' The overall summary score is the rounded mean of the included category averages; for
        ' example, 340 over 4 categories gives 85.
        MDIMain.CurrentConfigSet.bestpracticessummary.compliance = CInt(MDIMain.CurrentConfigSet.bestpracticessummary.compliance / best2)
    End Sub
    ''' <summary>
    ''' Fills each controller's category lists with the IDs of activated best-practice messages. It
    ''' first handles messages raised by that controller's APs, then the controller's own messages,
    ''' and finally recomputes every score.
    ''' </summary>
    Public Sub CheckBestPractices()
        ' need to see if messages are enabled here, and add to that controller's list of enabled best practices
        Dim thecontroller As controller
        ' APMessageNum and theclass are overwritten for each AP message, so they hold only the
        ' current message's catalogue entry.
        Dim APMessageNum As Integer
        Dim theclass As messages.MessageClass
        ' each message from the AP place in this listing
        For Each C In MDIMain.CurrentConfigSet.aps  ' Each ap will have a different controller object number.
            ' APs with controllerID 0 are skipped and add nothing to any controller. Every other
            ' AP uses its controllerID as an index into the controllers collection.
            If C.controllerID = 0 Then Continue For
            For Each message In C.messagesEnh.messages
                ' FindIndex returns the position of the first catalogue entry whose MessageNumber
                ' equals this message's ID, and that position is then used to read the entry.
                APMessageNum = messages.messagesClassDB.FindIndex(Function(x) x.MessageNumber = message.ID)
                theclass = messages.messagesClassDB(APMessageNum)
                ' Each AP's messages are filed under the controller it points to, so one
                ' controller's lists combine the messages of all its APs.
                thecontroller = MDIMain.CurrentConfigSet.controllers(C.controllerID)
                ' Only messages whose catalogue entry is category 1 and activated count toward
                ' best practices; all others are ignored.
                If theclass.Category = 1 And theclass.Activated = True Then
                    ' now we do a switch on the ranges
                    Select Case CDbl(Val(message.ID))
                        ' Val reads the leading number of the ID, and each category owns a block
                        ' of 1000 IDs, both ends inclusive. For example, 60012 files under RF,
                        ' while 25000 or anything below 20000 or above 120999 matches no case and
                        ' is dropped.
                        Case 20000 To 20999
                            ' The Contains check keeps each ID once per controller, so the same
                            ' message raised by ten APs on one controller is listed only once.
                            If Not thecontroller.BestPractices.AP.Contains(message.ID) Then
                                thecontroller.BestPractices.AP.Add(message.ID)
                            End If
                        Case 30000 To 30999
                            If Not thecontroller.BestPractices.General.Contains(message.ID) Then
                                thecontroller.BestPractices.General.Add(message.ID)
                            End If
                        Case 40000 To 40999
                            If Not thecontroller.BestPractices.Voice.Contains(message.ID) Then
                                thecontroller.BestPractices.Voice.Add(message.ID)
                            End If
                        Case 50000 To 50999
                            If Not thecontroller.BestPractices.Mobility.Contains(message.ID) Then
                                thecontroller.BestPractices.Mobility.Add(message.ID)
                            End If
                        Case 60000 To 60999
                            If Not thecontroller.BestPractices.RF.Contains(message.ID) Then
                                thecontroller.BestPractices.RF.Add(message.ID)
                            End If
                        Case 70000 To 70999
                            If Not thecontroller.BestPractices.Mesh.Contains(message.ID) Then
                                thecontroller.BestPractices.Mesh.Add(message.ID)
                            End If
                        Case 80000 To 80999
                            If Not thecontroller.BestPractices.Spectralink.Contains(message.ID) Then
                                thecontroller.BestPractices.Spectralink.Add(message.ID)
                            End If
                        Case 90000 To 90999
                            If Not thecontroller.BestPractices.Vocera.Contains(message.ID) Then
                                thecontroller.BestPractices.Vocera.Add(message.ID)
                            End If
                        Case 100000 To 100999
                            If Not thecontroller.BestPractices.Flex.Contains(message.ID) Then
                                thecontroller.BestPractices.Flex.Add(message.ID)
                            End If
                        Case 110000 To 110999
                            If Not thecontroller.BestPractices.BYOD.Contains(message.ID) Then
                                thecontroller.BestPractices.BYOD.Add(message.ID)
                            End If
                        Case 120000 To 120999
                            If Not thecontroller.BestPractices.Security.Contains(message.ID) Then
                                thecontroller.BestPractices.Security.Add(message.ID)
                            End If
                    End Select
                End If
            Next
        Next
        ' Controller-level pass. The Flex and Mesh flags set here must be in place before the
        ' final refreshBestPractices call, because that routine reads them when deciding which
        ' categories enter the averages.
        For Each thiscontroller As controller In MDIMain.CurrentConfigSet.controllers   ' best paract for controllers
            ' CheckFlex is only ever set to True here and never back to False, so once any
            ' controller has HReap APs the flag stays on.
            If thiscontroller.HReapcount > 0 Then
                MDIMain.CheckFlex = True
            End If
            ' CheckMesh behaves the same way, triggered by any controller with a nonzero
            ' BridgeCount.
            If thiscontroller.BridgeCount > 0 Then
                MDIMain.CheckMesh = True
            End If
            ' The controller's own messages go into the same lists the AP pass filled, so an ID
            ' raised by both an AP and its controller still appears once.
            For Each message In thiscontroller.messagesEnh.messages
                Dim messageNum As Integer = messages.messagesClassDB.FindIndex(Function(x) x.MessageNumber = message.ID)
                Dim thisclass As messages.MessageClass = messages.messagesClassDB(messageNum)
                ' The catalogue filter matches the AP pass: only category 1 entries that are
                ' activated are filed.
                If thisclass.Category = 1 And thisclass.Activated = True Then
                    ' now we do a switch on the ranges
                    Select Case CDbl(Val(message.ID))
                        ' These ID ranges repeat the AP pass exactly, so any change to a range or
                        ' category must be made in both Select blocks to keep the two passes
                        ' consistent.
                        Case 20000 To 20999
                            If Not thiscontroller.BestPractices.AP.Contains(message.ID) Then
                                thiscontroller.BestPractices.AP.Add(message.ID)
                            End If
                        Case 30000 To 30999
                            If Not thiscontroller.BestPractices.General.Contains(message.ID) Then
                                thiscontroller.BestPractices.General.Add(message.ID)
                            End If
                        Case 40000 To 40999
                            If Not thiscontroller.BestPractices.Voice.Contains(message.ID) Then
                                thiscontroller.BestPractices.Voice.Add(message.ID)
                            End If
                        Case 50000 To 50999
                            If Not thiscontroller.BestPractices.Mobility.Contains(message.ID) Then
                                thiscontroller.BestPractices.Mobility.Add(message.ID)
                            End If
                        Case 60000 To 60999
                            If Not thiscontroller.BestPractices.RF.Contains(message.ID) Then
                                thiscontroller.BestPractices.RF.Add(message.ID)
                            End If
                        Case 70000 To 70999
                            If Not thiscontroller.BestPractices.Mesh.Contains(message.ID) Then
                                thiscontroller.BestPractices.Mesh.Add(message.ID)
                            End If
                        Case 80000 To 80999
                            If Not thiscontroller.BestPractices.Spectralink.Contains(message.ID) Then
                                thiscontroller.BestPractices.Spectralink.Add(message.ID)
                            End If
                        Case 90000 To 90999
                            If Not thiscontroller.BestPractices.Vocera.Contains(message.ID) Then
                                thiscontroller.BestPractices.Vocera.Add(message.ID)
                            End If
                        Case 100000 To 100999
                            If Not thiscontroller.BestPractices.Flex.Contains(message.ID) Then
                                thiscontroller.BestPractices.Flex.Add(message.ID)
                            End If
                        Case 110000 To 110999
                            If Not thiscontroller.BestPractices.BYOD.Contains(message.ID) Then
                                thiscontroller.BestPractices.BYOD.Add(message.ID)
                            End If
                        Case 120000 To 120999
                            If Not thiscontroller.BestPractices.Security.Contains(message.ID) Then
                                thiscontroller.BestPractices.Security.Add(message.ID)
                            End If
                    End Select
                End If
            Next

        Next
        ' now adjust compliance.  do best for each controller, and then the total for the summary page
        refreshBestPractices()
    End Sub

End Module
