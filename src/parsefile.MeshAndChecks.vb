' Runs per-AP and per-controller checks over the shared MDIMain.CurrentConfigSet and records
' findings as MessageItem entries with numeric codes on each AP's or controller's messagesEnh
' list. Checks is the entry point: it ensures the message database is loaded, then calls the
' individual checks and calculations in a fixed sequence. CalculateAPGroupAPMembers runs first in
' that sequence, so global AP groups hold their members before later steps run. Each check catches
' its own exceptions, shows an error box, and adds code 10011 to the controller at index Count, so
' one failing check does not stop the others.
Partial Module parsefile 'partial file for AP Mesh checks

    ''' <summary>
    ''' Adds a critical message for each coverage, interference, load or noise profile reported as
    ''' "FAILED" on radio slots 0 and 1 of every AP attached to a controller. Noise failures also
    ''' increment the high-noise AP counters kept per band.
    ''' </summary>
    Public Sub CheckAPProfiles()

        Dim x As Integer

        Dim cwc As controller
        Dim cap As ap

        Try

            For Each cap In MDIMain.CurrentConfigSet.aps
                ' A controllerID of 0 is treated as "no controller", so such APs are skipped and
                ' the controller lookup below is never done with index 0.
                If cap.controllerID = 0 Then Continue For

                ' cwc is fetched once per AP so the noise counter update can reach that
                ' controller's AP group list.
                cwc = MDIMain.CurrentConfigSet.controllers(cap.controllerID)
                ' Each AP is checked on exactly two slots, 0 and 1. Each slot's own Band, not the
                ' slot number, picks the 2.4GHz or 5GHz code and text.
                For x = 0 To 1
                    ' Band 0 gives the even code and 2.4GHz text; any other band gives the odd
                    ' code and 5GHz text. For example, a slot with Band 1 and a failed coverage
                    ' profile adds code 60004.
                    If cap.slot(x).CoverageProfile = "FAILED" Then
                        '60003 = CRITICAL
                        '60004 = CRITICAL + RADIO5GHZ
                        cap.messagesEnh.Add(New MessageItem(CInt(IIf(cap.slot(x).Band = 0, 60003, 60004)), _
                                           CStr(IIf(cap.slot(x).Band = 0, "RF: Coverage Profile Failed in radio 2.4Ghz, per controller profile settings", _
                                                             "RF: Coverage Profile Failed in radio 5Ghz, per controller profile settings"))))
                    End If

                    If cap.slot(x).InterferenceProfile = "FAILED" Then
                        '60005 = CRITICAL
                        '60006 = CRITICAL + RADIO5GHZ
                        cap.messagesEnh.Add(New MessageItem(CInt(IIf(cap.slot(x).Band = 0, 60005, 60006)), _
                                           CStr(IIf(cap.slot(x).Band = 0, "RF: Interference Profile Failed in radio 2.4GHz, per controller profile settings", _
                                                    "RF: Interference Profile Failed in radio 5GHz, per controller profile settings"))))
                    End If

                    If cap.slot(x).LoadProfile = "FAILED" Then
                        '60007 = CRITICAL
                        '60008 = CRITICAL + RADIO5GHZ
                        cap.messagesEnh.Add(New MessageItem(CInt(IIf(cap.slot(x).Band = 0, 60007, 60008)), _
                                           CStr(IIf(cap.slot(x).Band = 0, "RF: Load Profile Failed in radio 2.4GHz, per controller profile settings", _
                                                    "RF: Load Profile Failed in radio 5GHz, per controller profile settings"))))
                    End If

                    If cap.slot(x).NoiseProfile = "FAILED" Then
                        '60009 = CRITICAL
                        '60010 = CRITICAL + RADIO5GHZ
                        cap.messagesEnh.Add(New MessageItem(CInt(IIf(cap.slot(x).Band = 0, 60009, 60010)), _
                                           CStr(IIf(cap.slot(x).Band = 0, "RF: Noise Profile Failed in radio 2.4GHz, per controller profile settings", _
                                                                     "RF: Noise Profile Failed in radio 5GHz, per controller profile settings"))))

                        ' The controller must have AP groups and the AP a positive group ID before
                        ' its group is indexed. The group's band entry is then chosen with the
                        ' same slot Band value.
                        If MDIMain.CurrentConfigSet.controllers(cap.controllerID).ApGroupsList.Count > 0 And cap.ApGroupID > 0 Then
                            cwc.ApGroupsList(cap.ApGroupID).band(cap.slot(x).Band).TotalAPHighNoise += 1
                        End If
                        ' The config-wide per-band counter is incremented for every noise failure,
                        ' whether or not the AP group counter above was updated.
                        MDIMain.CurrentConfigSet.band(cap.slot(x).Band).TotalAPHighNoise += 1
                    End If

                Next x

            Next

        Catch ex As Exception
            ' Frame 0 of a new StackTrace is the current method, so its name identifies which
            ' check failed in both the error box and the 10011 message.
            Dim st As New StackTrace()
            Dim sf As StackFrame = st.GetFrame(0)
            Dim currentMethodName = sf.GetMethod().Name
            ' An exception leaves the loop early, so APs after the failing one are not checked in
            ' this run.
            ErrorBox.notify("Processing Error", "Error on " & currentMethodName, "Please send config file to analyzer-support@team.example." & vbNewLine & vbNewLine & "Exception message:" & vbNewLine & ex.Message, "Checking AP Profiles")

            '10011 TEXT_INTERNAL_ANALYZER_ERROR
            If MDIMain.CurrentConfigSet.controllers.Count > 0 Then MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10011, "Exception catch parsing file " & currentMethodName))

        End Try

    End Sub

    ''' <summary>
    ''' Warns (40035) on every configured radio slot whose Diversity value is anything other than
    ''' "DIVERSITY_ENABLED". Checks only calls it when the Calranex voice option is selected.
    ''' </summary>
    Public Sub CheckVoiceAPsDiversity()

        Dim x As Integer
        Dim APs As Integer

        Try
            ' APs are reached by position, from 0 to Count - 1, rather than through For Each.
            For APs = 0 To MDIMain.CurrentConfigSet.aps.Count - 1
                If MDIMain.CurrentConfigSet.aps(APs).controllerID = 0 Then Continue For
                For x = 0 To 1
                    ' A slot counts as present only when RadioType is non-empty, so empty slots
                    ' produce no warning. The slot number is appended to the text to tell the two
                    ' radios apart.
                    If MDIMain.CurrentConfigSet.aps(APs).slot(x).RadioType.Length > 0 AndAlso MDIMain.CurrentConfigSet.aps(APs).slot(x).Diversity <> "DIVERSITY_ENABLED" Then
                        '40035 = WARNING
                        MDIMain.CurrentConfigSet.aps(APs).messagesEnh.Add(New MessageItem(40035, "Voice: AP does not have antenna diversity  enabled. It is recommended to use diversity in all voice deployments, as much as possible in the given RF enviroment. This may not be possible depending on AP model" & "Radio Slot:" & x))
                    End If
                Next x
            Next APs

        Catch ex As Exception
            Dim st As New StackTrace()
            Dim sf As StackFrame = st.GetFrame(0)
            Dim currentMethodName = sf.GetMethod().Name
            ErrorBox.notify("Processing Error", "Error on " & currentMethodName, "Please send config file to analyzer-support@team.example." & vbNewLine & vbNewLine & "Exception message:" & vbNewLine & ex.Message, "Checking AP Voice")

            '10011 TEXT_INTERNAL_ANALYZER_ERROR
            If MDIMain.CurrentConfigSet.controllers.Count > 0 Then MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10011, "Exception catch parsing file " & currentMethodName))

        End Try
    End Sub

    ''' <summary>
    ''' Adds mesh warnings per controller: code 70001 when AP Zero Config is off, 70002 when old
    ''' bridging APs may authenticate, and 70003 when the bridge shared secret still equals the
    ''' literal the message calls the default.
    ''' </summary>
    Public Sub CheckMesh()

        Dim x As Integer

        Try
            ' Controllers are indexed from 1 to Count, the same range the catch blocks assume when
            ' they use index Count for the last controller.
            For x = 1 To MDIMain.CurrentConfigSet.controllers.Count

                If Not MDIMain.CurrentConfigSet.controllers(x).APZeroConfig Then
                    '70001 = TEXT_APZEROCONFIG_DISABLED
                    MDIMain.CurrentConfigSet.controllers(x).messagesEnh.Add(New MessageItem(70001, "Mesh: 'AP Zero Config' is disabled in network configuration, this can cause problems on mesh environments. Recommended setting is enabled"))
                End If

                If MDIMain.CurrentConfigSet.controllers(x).AllowOld Then
                    '70002 = TEXT_ALLOWOLD_ENABLED
                    MDIMain.CurrentConfigSet.controllers(x).messagesEnh.Add(New MessageItem(70002, "Mesh: 'Allow Old Bridging Aps To Authenticate' is enabled in network configuration, this can cause longer AP join times, on mesh environments. Recommended setting is disabled"))
                End If

                If MDIMain.CurrentConfigSet.controllers(x).BridgeSharedSecret = "youshouldsetme" Then
                    '70003 = TEXT_BRIDGE_SHARED_SECRET
                    MDIMain.CurrentConfigSet.controllers(x).messagesEnh.Add(New MessageItem(70003, "Mesh: Bridge Shared Secret is set to the default value, it is recommended to set  a user defined secret on mesh environments"))
                End If

            Next x

        Catch ex As Exception
            Dim st As New StackTrace()
            Dim sf As StackFrame = st.GetFrame(0)
            Dim currentMethodName = sf.GetMethod().Name
            ErrorBox.notify("Processing Error", "Error on " & currentMethodName, "Please send config file to analyzer-support@team.example." & vbNewLine & vbNewLine & "Exception message:" & vbNewLine & ex.Message, "Checking Mesh")

            '10011 TEXT_INTERNAL_ANALYZER_ERROR
            If MDIMain.CurrentConfigSet.controllers.Count > 0 Then MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10011, "Exception catch parsing file " & currentMethodName))

        End Try

    End Sub

    ''' <summary>
    ''' Fills each config-wide APGroup with the APs of every controller-level AP group that has the
    ''' same Name. A group name shared by several controllers therefore collects APs from all of
    ''' them.
    ''' </summary>
    Public Sub CalculateAPGroupAPMembers()
        Dim ap As APGroup
        Dim cap As APGroupAP
        Dim cwc As controller
        Dim capg As APGroup

        Try
            ' Members are appended without clearing, so calling this again on the same config adds
            ' each AP a second time.
            For Each capg In MDIMain.CurrentConfigSet.APGroups
                For Each cwc In MDIMain.CurrentConfigSet.controllers
                    For Each ap In cwc.ApGroupsList
                        ' Names are matched with plain string equality, so matching is exact.
                        If capg.Name = ap.Name Then
                            For Each cap In ap.Aps
                                capg.Aps.Add(cap)
                            Next
                        End If
                    Next
                Next
            Next

        Catch ex As Exception
            Dim st As New StackTrace()
            Dim sf As StackFrame = st.GetFrame(0)
            Dim currentMethodName = sf.GetMethod().Name
            ErrorBox.notify("Processing Error", "Error on " & currentMethodName, "Please send config file to analyzer-support@team.example." & vbNewLine & vbNewLine & "Exception message:" & vbNewLine & ex.Message, "Checking Mesh")

            '10011 TEXT_INTERNAL_ANALYZER_ERROR
            If MDIMain.CurrentConfigSet.controllers.Count > 0 Then MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10011, "Exception catch parsing file " & currentMethodName))

        End Try
    End Sub

    ''' <summary>
    ''' Runs all configuration checks for the current config set in the order below and updates the
    ''' progress text first.
    ''' </summary>
    Public Sub Checks()

        progress.status = "Checking Configuration"

        '----------- load message database -----------------------------------------
        If messagesClassDB.Count < 1 Then
            ' Loading is tried only when the message database is empty. If it is still empty
            ' afterwards, the application closes with exit code 0, because messages could not be
            ' resolved without it.
            messages.loadMessagesClassDB()
            If messagesClassDB.Count < 1 Then
                MsgBox("Error  loading message database. Please report with the steps on how to reproduce the problem", MsgBoxStyle.Information, "WLC Config Analyzer")
                System.Environment.Exit(0)
            End If
        End If

        ' This runs before the controller checks and runs again afterwards, so flex group IDs
        ' exist for the checks and are refreshed after them.
        CalculateFlexGroupIDs()
        'perform checks for legacy and controllers
        If MDIMain.CurrentConfigSet.controllers.Count > 0 Then
            ' This fills the global AP group membership before any check that may rely on it.
            CalculateAPGroupAPMembers()
            CheckInterfaces()
            CheckGeneralWarnings()
            CheckAPGeneral()
            LoadAPModels()

            CheckRF()
            CheckMesh()
            CheckWLAN()
            CheckAPGain()
            CheckAPProfiles()
            CheckControllersDuplicatedAddress()
            CheckControllersVirtualAddress()
            CheckOverlappingAddress()
            checkAPManagerIntf()
            CheckMobilityGroup()
            CheckRFGroup()
            CheckAPManagerVLAN()
            CheckRRMConfig()
            ' The voice options are exclusive: only the first flag set, in the order Calranex,
            ' Vocera, Spectralink, selects a set of voice checks.
            If MDIMain.CheckVoiceCalranex Then
                CheckVoiceConfig()
                CheckVoiceWLANConfig()
                checkVoiceAutoRF()
                CheckLB()
                CheckVoiceAPsDiversity()
            ElseIf MDIMain.CheckVoiceVocera Then
                CheckVoceraConfig()
            ElseIf MDIMain.CheckVoiceSpectralink Then
                CheckSpectralinkConfig()
                CheckSpectralinkWLANConfig()
            End If
            CheckBestPractices()
            CalculateFlexGroupIDs()
            CalculateClientSNRStats()
            CalculateAPNearbyCount()
            ' Message types are counted last, after every check above has added its messages.
            CalculateMessageTypes()

        End If

        ' NG controllers are checked separately, even when no other controllers are present.
        If MDIMain.CurrentConfigSet.ngcontrollers.Count > 0 Then
            ngwc_parser.NGChecks()
        End If

    End Sub

End Module
