' Builds per-band groups of access points that hear each other strongly, and reads and checks the
' aggressive load-balancing settings of controllers. CalculateRFGroups works entirely on
' MDIMain.CurrentConfigSet. It first creates one group for each radio that is up, then merges
' groups that share a radio MAC within the same band. GetLB reads from the shared
' text_line/Readline reader and writes into the last controller in the collection, so it must run
' while that controller's section is being parsed. CheckLB runs afterwards over every parsed
' controller and adds a warning message to those that match.
Partial Module parsefile
    ''' <summary>
    ''' Failures are caught once for the whole routine, so an exception stops both building and
    ''' merging the groups, and any groups already added stay in place.
    ''' </summary>
    Public Sub CalculateRFGroups()
        Try
            ' The aps collection is walked 0-based here, while each RFGroups(band) collection is a
            ' 1-based VB Collection.
            Dim faps = MDIMain.CurrentConfigSet.aps.Count - 1
            For fordr = 0 To faps
                With MDIMain.CurrentConfigSet.aps(fordr)
                    ' Each AP is read as having exactly two slots, 0 and 1, and each slot is filed
                    ' under its own Band value.
                    For frba = 0 To 1
                        If .slot(frba).RadioUp Then
                            progress.status = "RF Groups: Creating Group#" & CStr(fordr)
                            Dim Grupo = New RFGroup
                            Grupo.AP = New Microsoft.VisualBasic.Collection
                            Grupo.DeleteMe = False
                            ' Band is used directly as the index into RFGroups, the same index
                            ' that the merge loop below walks from 0 to 1.
                            MDIMain.CurrentConfigSet.RFGroups(.slot(frba).Band).Add(Grupo)
                            Dim RFGR As New RFGRoupAP
                            RFGR.APIndex = fordr
                            RFGR.APMAc = .radiomac
                            ' Count is the 1-based index of the group just added, so the AP goes
                            ' into its own new group, keyed by radio MAC. Collection.Add throws if
                            ' a key repeats, which sends control to the Catch block.
                            MDIMain.CurrentConfigSet.RFGroups(.slot(frba).Band)(MDIMain.CurrentConfigSet.RFGroups(.slot(frba).Band).Count).ap.add(RFGR, .radiomac)
                            For forrl = 0 To .slot(frba).nearPower.Count - 1
                                ' Skips the radio's own MAC if it shows up in its own neighbor
                                ' list, which would otherwise collide with the key added above.
                                If .slot(frba).nearMac(forrl) <> .radiomac Then
                                    ' Only neighbors heard with power strictly above
                                    ' RFGroupThreshold join the seed group.
                                    If .slot(frba).nearPower(forrl) > RFGroupThreshold Then
                                        ' APIndex comes from looking up the AP by the neighbor's
                                        ' MAC, while the key and APMAc keep the neighbor MAC as
                                        ' reported.
                                        Dim rela = ap_functions.FindAPbyRadioMac(.slot(frba).nearMac(forrl))
                                        RFGR = New RFGRoupAP
                                        RFGR.APIndex = rela
                                        RFGR.APMAc = MDIMain.CurrentConfigSet.aps(fordr).slot(frba).nearMac(forrl)
                                        MDIMain.CurrentConfigSet.RFGroups(.slot(frba).Band)(MDIMain.CurrentConfigSet.RFGroups(.slot(frba).Band).Count).ap.add(RFGR, .slot(frba).nearMac(forrl))
                                    End If
                                End If
                            Next forrl
                        End If
                    Next frba
                End With
            Next fordr
            For forba = 0 To 1
                ' Merge pass: group fordr absorbs any other live group that shares at least one
                ' MAC with it. For example, {A,B} and {B,C} become {A,B,C}, and the second group
                ' is flagged.
                For fordr = 1 To MDIMain.CurrentConfigSet.RFGroups(forba).Count  'main AP loops F
                    progress.status = "RF Groups BG: Joins Group #" & CStr(fordr)
                    For fordr2 = 1 To MDIMain.CurrentConfigSet.RFGroups(forba).Count
                        ' Groups already flagged for deletion are neither absorbers nor absorbed,
                        ' so each group is merged into at most one other group.
                        If (fordr <> fordr2 And Not MDIMain.CurrentConfigSet.RFGroups(forba).Item(fordr).Deleteme And Not MDIMain.CurrentConfigSet.RFGroups(forba).Item(fordr2).Deleteme) Then
                            'secondary loop
                            For forrl = 1 To MDIMain.CurrentConfigSet.RFGroups(forba).Item(fordr2).AP.count
                                ' Contains checks the collection's keys, which are the radio MACs
                                ' used when the entries were added.
                                Dim rela = MDIMain.CurrentConfigSet.RFGroups(forba).Item(fordr).ap.contains(MDIMain.CurrentConfigSet.RFGroups(forba).Item(fordr2).ap(forrl).APmac)
                                If rela Then
                                    ' Copies every member of fordr2 that is missing from fordr, so
                                    ' keys stay unique and Add cannot throw here.
                                    For fordr3 = 1 To MDIMain.CurrentConfigSet.RFGroups(forba).Item(fordr2).AP.count
                                        'check if they are already in the group
                                        Dim rela2 = MDIMain.CurrentConfigSet.RFGroups(forba).Item(fordr).ap.contains(MDIMain.CurrentConfigSet.RFGroups(forba).Item(fordr2).AP(fordr3).APMac)
                                        If Not rela2 Then
                                            Dim RFGR As New RFGRoupAP
                                            RFGR.APIndex = MDIMain.CurrentConfigSet.RFGroups(forba).Item(fordr2).AP(fordr3).APIndex
                                            RFGR.APMAc = MDIMain.CurrentConfigSet.RFGroups(forba).Item(fordr2).AP(fordr3).APMac
                                            MDIMain.CurrentConfigSet.RFGroups(forba).Item(fordr).ap.add(RFGR, MDIMain.CurrentConfigSet.RFGroups(forba).Item(fordr2).AP(fordr3).APMac)
                                        End If
                                    Next fordr3
                                    ' The absorbed group is only flagged here and removed later,
                                    ' so the 1-based indexes of both loops stay valid during the
                                    ' pass.
                                    MDIMain.CurrentConfigSet.RFGroups(forba).Item(fordr2).Deleteme = True
                                    ' One shared MAC is enough, so the scan of fordr2 stops after
                                    ' the first match.
                                    Exit For
                                End If
                            Next forrl
                        End If
                    Next fordr2
                Next fordr
                ' The Do loop tests its condition only at the end, so without this check Item(1)
                ' would be read on an empty collection.
                If MDIMain.CurrentConfigSet.RFGroups(forba).Count > 0 Then
                    Dim fordr As Integer = 1
                    Do
                        If MDIMain.CurrentConfigSet.RFGroups(forba).Item(fordr).deleteme Then
                            MDIMain.CurrentConfigSet.RFGroups(forba).Remove(fordr)
                            'RF groups were eliminated, we need to move the for control variable back one because the for loop will add one at the beggining of the loop.
                            ' ejemplo: imagine we are processing fordr =5 , then the code will eliminate this group and imagine we are elliminating the group 8 overall
                            'This means the next group to process should be the old #9 but the new #8        , sow when the code continues the loop it adds 1 to #5 this will point to new group 6
                            'but it really should point to new group 8. Then the code moves #5 back to by 1 so the for loop now points to #8 (as it should)
                            fordr -= 1
                        End If
                        ' After a removal this increment cancels the decrement, so the same index
                        ' is checked again and now holds the next group.
                        fordr += 1
                    Loop While fordr <= MDIMain.CurrentConfigSet.RFGroups(forba).Count
                End If
            Next forba
        Catch ex As Exception
            Dim methodName As String
            Dim st As New StackTrace()
            ' A new StackTrace is taken inside this method, so frame 0 names this method.
            methodName = st.GetFrame(0).GetMethod().Name
            ErrorBox.notify("Processing Error", "Error on " & methodName, _
            "Please send config file to support@mail.example." & vbCrLf & vbCrLf & _
            "Exception message:" & vbCrLf & ex.Message, _
           "Calculating RF Groups")
            ' The message goes to the most recently added controller, and this check keeps the
            ' handler itself from failing when no controller exists.
            If MDIMain.CurrentConfigSet.controllers.Count > 0 Then
                MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10011, "Exception catch parsing file " & methodName))
            End If
        End Try

    End Sub
    ''' <summary>
    ''' Returns 0 when a DHCP header ends the section, and -1 on an exception or at end of file. The
    ''' declaration has no As clause, so the result is an Object.
    ''' </summary>
    Public Function GetLB()
        Dim left29
        Try
            While (1)
                ' Headers are matched by their first 29 characters, and Left returns the whole
                ' line when it is shorter than that.
                left29 = Left(text_line, 29)
                If left29 = "Aggressive Load Balancing...." Then
                    ' The setting is read from the fixed column 51, and only an "E" there sets
                    ' LoadBalancing. Otherwise the property is left unchanged.
                    If (Mid(text_line, 51, 1) = "E") Then
                        MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).LoadBalancing = True
                    End If
                ElseIf left29 = "Aggressive Load Balancing Win" Then
                    Dim tempLBwin As Integer
                    ' InStr is 1-based and finds the first ".. ", so pos+2 points at the space.
                    ' For "Window..... 5", Val(" 5") gives 5.
                    tempLBwin = InStr(text_line, ".. ")
                    If tempLBwin <> 0 Then
                        ' Val ignores the leading space and stops at the first character that is
                        ' not numeric, and CInt then rounds any fraction.
                        MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).LoadBalancingWindow = CInt(Val(Mid(text_line, tempLBwin + 2, 10)))
                    Else
                        MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10012, "Line parsing error, too short (check config file). Text causing the problem: " & text_line))
                    End If
                ElseIf (left29 = "Dhcp Scope Info" OrElse left29 = "DHCP Info") Then
                    ' Only a line that equals "Dhcp Scope Info" or "DHCP Info" once cut to 29
                    ' characters matches here. The header is kept in text_line and CurrentSection
                    ' instead of being read past.
                    CurrentSection = text_line
                    Return 0
                End If
                ' The next line is read only after the current one is handled, and the loop ends
                ' once the reader reports end of file.
                Readline()
                If EndofFile Then Exit While
            End While
        Catch ex As Exception
            Dim methodName As String
            Dim st As New StackTrace()
            methodName = st.GetFrame(0).GetMethod().Name
            ErrorBox.notify("Parsing Error", "Error on " & methodName, _
           "Please send config file to support@mail.example." & vbCrLf & vbCrLf & _
           "Exception message:" & vbCrLf & ex.Message, _
           "Line causing the problem: " & vbCrLf & text_line & vbCrLf & "---" & vbCrLf & ex.ToString)
            If MDIMain.CurrentConfigSet.controllers.Count > 0 Then
                MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10011, "Exception catch parsing file " & methodName))
            End If
            ' After an exception, control returns from here, so the end-of-file message below is
            ' not added.
            Return -1
        End Try
        'if ended in an error will never end up here
        MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10006, "Error: Section delimiter not found. Reached end of file in Load Balancing"))
        ' Reaching this point means the input ran out before a DHCP header was found.
        Return -1

    End Function
    Public Sub CheckLB()
        ' Controllers are walked 1-based, and every one is checked, not just the last one parsed.
        For fordr = 1 To MDIMain.CurrentConfigSet.controllers.Count
            ' The leading number of Version is used, e.g. "5.2" gives 5.2, which triggers the
            ' voice warning.
            If (MDIMain.CurrentConfigSet.controllers(fordr).LoadBalancing And Val(MDIMain.CurrentConfigSet.controllers(fordr).Version) < 6) Then
                MDIMain.CurrentConfigSet.controllers(fordr).messagesEnh.Add(New MessageItem(40007, "Voice: Aggressive load balancing is enabled. Check if providing Voice services or low density of APs to disable it"))
            End If
        Next
    End Sub
End Module
