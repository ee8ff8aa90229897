' Reads one text dump of a wireless controller's configuration line by line and loads it into
' MDIMain.CurrentConfigSet, adding a controller object for each "System Inventory" heading it
' meets. The routine is a state machine driven by the shared CurrentSection string. After each
' Readline call, a heading check may start a new controller or hand off to ngwc_parser, and then a
' Select Case on CurrentSection calls the reader for that section. Section readers return a code:
' -1 stops the whole parse and makes ParseConfig return -1, while other codes move on to the next
' line. Shared module state (text_line, EndofFile, CurrentSection, progress.status) links this
' routine to the readers, so OpenFile has to succeed before the loop and Close runs after it.
Partial Module parsefile
    ''' <summary>
    ''' filename is passed untyped and is used in three places: by OpenFile, in the not-found
    ''' message, and as each new controller's filename field.
    ''' </summary>
    Function ParseConfig(ByVal filename)
        ' Only ever holds 0 or -1. It stays 0 for a missing file or a full pass, and is set to -1
        ' when any section reader returns -1, so the caller cannot tell a missing file from
        ' success by the return value alone.
        Dim Count As Object = 0
        ' A nonzero result from OpenFile is treated as failure. The name is printed in double
        ' quotes and the function returns before CurrentSection or any controller is touched.
        If OpenFile(filename) <> 0 Then
            Console.WriteLine("""" & filename & """ not found.")
            Return Count
        End If

        ' An empty CurrentSection means no controller has been started from this file yet. The
        ' heading checks below rely on that to skip the incomplete warning and the repeated status
        ' update for the first controller.
        CurrentSection = ""

        ' VB's + binds tighter than &, so the count is incremented before joining: with 3
        ' controllers already loaded from earlier files, the status reads "Loading Controller 4".
        progress.status = "Loading Controller " & MDIMain.CurrentConfigSet.controllers.Count + 1

        ' EndofFile is tested before each Readline, and everything in the pass then works on the
        ' shared text_line, so each pass starts from one Readline call.
        Do Until EndofFile
            Readline()
            ' Left returns the whole string when it is shorter than 16 characters, so short lines
            ' simply fail the match, while any line beginning with these words starts a new
            ' controller.
            If Left(text_line, 16) = "System Inventory" Then
                ' Only "New" or an empty section counts as a clean boundary. Any other value means
                ' the previous controller's sections were still being read when this heading
                ' appeared, so warning 10005 is added and that controller is flagged Incomplete;
                ' this must happen before the Add below, or it would land on the new, empty
                ' controller.
                If CurrentSection <> "New" And CurrentSection <> "" Then
                    ' controllers(controllers.Count) is used throughout as the most recently added
                    ' controller.
                    MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10005, "Warning: Incomplete config in middle of file, new controller found in file while processing another"))
                    'did not complete previous controller
                    MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).Incomplete = True
                End If

                ' Skipped for the first controller, whose status was set before the loop. For
                ' later ones the count is read before the Add, so it names the controller about to
                ' be created.
                If CurrentSection <> "" Then progress.status = "Loading Controller " & MDIMain.CurrentConfigSet.controllers.Count + 1
                MDIMain.CurrentConfigSet.controllers.Add(New controller)
                ' The new controller is now the last item, so indexing by Count stamps it with the
                ' source file name.
                MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).filename = filename
                ' The Select below runs in this same pass, so GetSystemInventory is called
                ' straight away while text_line still holds the heading line.
                CurrentSection = "System Inventory"
            ElseIf Left(text_line, 23) = "------------------ show" Or Left(text_line, 23) = "*** show wireless inter" Or Left(text_line, 23) = "Current configuration :" Then
                If CurrentSection <> "New" And CurrentSection <> "" Then
                    MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10005, "Warning: Incomplete config in middle of file, new controller found in file while processing another"))
                    'did not complete previous controller
                    MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).Incomplete = True
                End If

                ' Hands the work to ngwc_parser. When it returns, the Select below still runs on
                ' whatever CurrentSection then holds.
                ngwc_parser.ngwc_parsefile()
            End If

            ' Readers share one return convention here: -1 sets Count to -1 and leaves the loop,
            ' and any other code ends the pass. Nothing follows End Select inside the loop, so a
            ' Continue Do and simply falling out of a case both lead to the next Readline. Cases
            ' that test text_line and then fall out therefore reach the same next line as those
            ' that continue.
            Select Case CurrentSection
                Case "System Inventory"
                    Dim foundsystem = GetSystemInventory()
                    ' In a single-line If, both statements after Then belong to the condition, so
                    ' Count = -1 and Exit Do run together and only on -1.
                    If foundsystem = -1 Then Count = -1 : Exit Do
                    Select Case foundsystem
                        Case 0, 2
                        Case Else
                            Continue Do
                    End Select
                Case "System Information"
                    Dim foundstuff = GetSystemInformation()
                    If foundstuff = -1 Then Count = -1 : Exit Do
                    Select Case foundstuff
                        Case 0, 2 : Continue Do
                        Case Else
                            Continue Do
                    End Select
                Case "Switch Configuration"
                    ' Here -1 is handled as its own Case rather than by a guard before the Select;
                    ' the outcome is the same as in the other sections.
                    Dim foundstuff = GetSwitchConfiguration()
                    Select Case foundstuff
                        Case -1
                            Count = -1
                            Exit Do
                        Case 0 : Continue Do
                        Case Else
                            Continue Do
                    End Select
                Case "Network Information"
                    Dim foundstuff = GetNetworkInformation()
                    If foundstuff = -1 Then Count = -1 : Exit Do
                    Select Case foundstuff
                        Case 0, 2 : Continue Do
                        Case Else
                            Continue Do
                    End Select
                Case "Port Summary"
                    Dim foundstuff = GetPortInformation()
                    If foundstuff = -1 Then Count = -1 : Exit Do
                    Select Case foundstuff
                        Case 0, 2 : Continue Do
                        Case Else
                            Continue Do
                    End Select
                Case "AP Summary"
                    Dim foundstuff As Integer
                    ' Codes 1 and 2 are listed separately but lead to the same next pass as every
                    ' other non-negative value.
                    foundstuff = GetAPList()
                    Select Case foundstuff
                        Case -1
                            Count = -1
                            Exit Do
                        Case 0
                            ' On 0, the current text_line is compared with the headings of the
                            ' sections that may follow the AP list.
                            Select Case text_line
                                Case "AP Location", "AP Config", "AP Tcp-Mss-Adjust Info" : Continue Do
                            End Select
                        Case 1 : Continue Do
                        Case 2 : Continue Do
                        Case Else
                            Continue Do
                    End Select
                Case "AP Tcp-Mss-Adjust Info"
                    Dim foundstuff = GetAPTCPMSS()
                    If foundstuff = -1 Then Count = -1 : Exit Do
                    Select Case foundstuff
                        Case 0
                            Select Case text_line
                                Case "AP Location", "AP Config" : Continue Do
                            End Select
                        Case 2 : Continue Do
                        Case Else
                            Continue Do
                    End Select
                Case "AP Location"
                    Dim foundstuff As Integer
                    foundstuff = GetAPLocation()
                    Select Case foundstuff
                        Case -1
                            Count = -1
                            Exit Do
                        Case 0
                            ' One of only three places where this routine itself sets
                            ' CurrentSection. After the AP location block returns 0, a line
                            ' containing "Number of RF Profiles." routes to "RF Profiles" and
                            ' anything else to "AP Config"; every other change of section has to
                            ' happen outside this routine.
                            If InStr(text_line, "Number of RF Profiles.") > 0 Then CurrentSection = "RF Profiles" Else CurrentSection = "AP Config"
                        Case 1 : Continue Do
                        Case 2 : Continue Do
                        Case Else
                            Continue Do
                    End Select
                Case "RF Profiles"
                    Dim foundstuff As Integer
                    foundstuff = GetRFProfiles()
                    Select Case foundstuff
                        Case -1
                            Count = -1
                            Exit Do
                        Case 0
                        Case 1 : Continue Do
                        Case 2 : Continue Do
                        Case Else
                            Continue Do
                    End Select

                Case "AP Config"
                    Dim foundstuff As Integer
                    foundstuff = GetAPConfig()
                    Select Case foundstuff
                        Case -1
                            Count = -1
                            Exit Do
                        Case 0
                            ' Warning 30035 goes to the latest controller only when GetAPConfig
                            ' returns 0, text_line is the 802.11a heading in either
                            ' capitalisation, and the config set already holds at least one AP.
                            ' The AP count is that of the whole CurrentConfigSet, not of this
                            ' controller alone.
                            If (text_line = "802.11a Configuration" Or text_line = "802.11A Configuration") AndAlso MDIMain.CurrentConfigSet.aps.Count > 0 Then
                                MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(30035, "General: WLC configuration taken with no-ap option, this limits all RF analysis and information that can be displayed. It is recommended not to use this option with WLCCA"))
                            End If
                        Case 1 : Continue Do
                        Case 2 : Continue Do
                        Case Else
                            Continue Do
                    End Select
                Case "AP Airewave Director Configuration"
                    Dim foundstuff As Integer
                    ' Called without parentheses, which VB allows for a parameterless function;
                    ' the result is still assigned and checked.
                    foundstuff = GetAPAutoRF
                    Select Case foundstuff
                        Case -1
                            Count = -1
                            Exit Do
                        Case 0
                            Continue Do
                        Case 1 : Continue Do
                        Case 2 : Continue Do
                        Case Else
                            Continue Do
                    End Select
                ' Both capitalisations of the band headings are accepted. Every other Case label
                ' must match CurrentSection exactly, including leading spaces and the double space
                ' in "Route  Info".
                Case "802.11A Configuration", "802.11a Configuration"
                    Dim foundstuff = Get80211A()
                    If foundstuff = -1 Then Count = -1 : Exit Do
                    Select Case foundstuff
                        Case 0, 2 : Continue Do
                        Case Else
                            Continue Do
                    End Select
                Case "802.11B Configuration", "802.11b Configuration"
                    Dim foundstuff = Get80211B()
                    If foundstuff = -1 Then Count = -1 : Exit Do
                    Select Case foundstuff
                        Case 0
                            If text_line = "RF Density Optimization Configurations" Then Continue Do
                            Continue Do
                        Case 2 : Continue Do
                        Case Else
                            Continue Do
                    End Select
                Case "RF Density Optimization Configurations"
                    Dim foundstuff = GetRFDensity()
                    If foundstuff = -1 Then Count = -1 : Exit Do
                    Select Case foundstuff
                        Case 0, 2 : Continue Do
                        Case Else
                            Continue Do
                    End Select
                Case "Mobility Configuration"
                    Dim foundstuff = GetMobility()
                    If foundstuff = -1 Then Count = -1 : Exit Do
                    Select Case foundstuff
                        Case 0
                            Select Case text_line
                                Case "Advanced Configuration" : Continue Do
                            End Select
                        Case 2 : Continue Do
                        Case Else
                            Continue Do
                    End Select
                Case "Advanced Configuration"
                    Dim foundstuff = GetAdvancedConfig()
                    If foundstuff = -1 Then Count = -1 : Exit Do
                    Select Case foundstuff
                        Case 0
                            Select Case text_line
                                Case "Location Configuration", "Interface Configuration" : Continue Do
                            End Select
                        Case 2 : Continue Do
                        Case Else
                            Continue Do
                    End Select
                Case "Advanced Hotspot Commands"
                    Dim foundstuff = GetAdvancedHotspot()
                    If foundstuff = -1 Then Count = -1 : Exit Do
                    Select Case foundstuff
                        Case 0
                            If text_line = "Location Configuration" Then Continue Do
                            If text_line = "Interface Configuration" Then Continue Do Else Continue Do
                        Case 2 : Continue Do
                        Case Else : Continue Do
                    End Select
                Case "Location Configuration"
                    Dim foundstuff = GetLocationConfig()
                    If foundstuff = -1 Then Count = -1 : Exit Do
                    Select Case foundstuff
                        Case 0, 2 : Continue Do
                        Case Else
                    End Select
                Case "Interface Configuration"
                    Dim foundstuff As Integer
                    foundstuff = GetInterfaces()
                    Select Case foundstuff
                        Case -1
                            Count = -1
                            Exit Do
                        Case 0
                            If text_line <> "Interface Group Configuration" Then Continue Do
                        Case 1
                            Continue Do
                        Case 2 : Continue Do
                        Case Else
                            Continue Do
                    End Select

                Case "Interface Group Configuration"
                    Dim foundstuff As Integer
                    foundstuff = GetInterfaceGroups()
                    Select Case foundstuff
                        Case -1
                            Count = -1
                            Exit Do
                        Case 0, 1, 2 : Continue Do
                        Case Else
                            Continue Do
                    End Select

                Case "WLAN Configuration"
                    Dim foundstuff = GetWlans()
                    If foundstuff = -1 Then Count = -1 : Exit Do
                    Select Case foundstuff
                        Case 0
                            If text_line <> "CPU ACL Configuration" Then Continue Do
                        Case 2 : Continue Do
                        Case Else
                            Continue Do
                    End Select

                Case "ACL Configuration"
                    Dim foundstuff = GetACLConfig()
                    If foundstuff = -1 Then Count = -1 : Exit Do
                    Select Case foundstuff
                        Case 0, 2 : Continue Do
                        Case Else
                    End Select

                Case "CPU ACL Configuration"
                    Dim foundstuff = GetCPUACLConfig()
                    If foundstuff = -1 Then Count = -1 : Exit Do
                    Select Case foundstuff
                        Case 0, 2 : Continue Do
                        Case Else
                    End Select
                Case "RADIUS Configuration"
                    Dim foundstuff = GetRadiusConfig()
                    If foundstuff = -1 Then Count = -1 : Exit Do
                    Select Case foundstuff
                        Case 0
                            Select Case text_line
                                ' "Route  Info" is written with two spaces here, in the Local EAP
                                ' check and in its own Case below, and these strings must stay
                                ' identical for the hand-off to match.
                                Case "LDAP Configuration", "TACACS Configuration", "Route  Info" : Continue Do
                            End Select
                        Case 2 : Continue Do
                        Case Else
                    End Select
                Case "TACACS Configuration"
                    Dim foundstuff = GetTacacsConfig()
                    If foundstuff = -1 Then Count = -1 : Exit Do
                    Select Case foundstuff
                        Case 0, 2 : Continue Do
                        Case Else
                            Continue Do
                    End Select
                Case "LDAP Configuration"
                    Dim foundstuff = GetLDAP()
                    If foundstuff = -1 Then Count = -1 : Exit Do
                    Select Case foundstuff
                        Case 0, 2 : Continue Do
                        Case Else
                    End Select
                Case "Local EAP Configuration"
                    Dim foundstuff = GetLocalEAP()
                    If foundstuff = -1 Then Count = -1 : Exit Do
                    Select Case foundstuff
                        Case 0
                            If text_line = "Route  Info" Then Continue Do
                        Case 2 : Continue Do
                        Case Else
                    End Select
                Case "FlexConnect Group Summary", "HREAP Group Summary"
                    Dim foundstuff = GetHreap()
                    If foundstuff = -1 Then Count = -1 : Exit Do
                    Select Case foundstuff
                        Case 0, 2 : Continue Do
                        Case Else
                    End Select
                Case "Route  Info"
                    Dim foundstuff = GetRoutes()
                    If foundstuff = -1 Then Count = -1 : Exit Do
                    Select Case foundstuff
                        Case 0, 2 : Continue Do
                        Case Else
                    End Select
                Case "Qos Queue Length Info"
                    Dim foundstuff = GetQosLength()
                    If foundstuff = -1 Then Count = -1 : Exit Do
                    Select Case foundstuff
                        Case 0, 2 : Continue Do
                        Case Else
                    End Select
                Case "Mac Filter Info"
                    Dim foundstuff = GetMacFilter()
                    If foundstuff = -1 Then Count = -1 : Exit Do
                    Select Case foundstuff
                        Case 0
                            If text_line = "Load Balancing Info" Then Continue Do
                        Case 2 : Continue Do
                        Case Else
                    End Select
                Case "Authorization List"
                    Dim foundstuff = GetLocalAutho()
                    If foundstuff = -1 Then Count = -1 : Exit Do
                    Select Case foundstuff
                        Case 0, 2 : Continue Do
                        Case Else
                    End Select
                Case "Load Balancing Info"
                    ' Only the -1 result of GetLB matters; any other value ends the pass.
                    If GetLB() = -1 Then Count = -1 : Exit Do
                Case "Dhcp Scope Info", "DHCP Info"
                    Dim foundstuff = GetDHCP()
                    If foundstuff = -1 Then Count = -1 : Exit Do
                    Select Case foundstuff
                        Case 0, 2 : Continue Do
                        Case Else
                    End Select
                ' The second label is a heading with error text joined to it on the same line.
                ' Either string, or any other section name containing "Exclusion List" (see Case
                ' Else), leads to GetExclusion.
                Case "Exclusion List", "Exclusion List ConfigurationUnable to retrieve exclusion-list entry"
                    Dim foundstuff = GetExclusion()
                    If foundstuff = -1 Then Count = -1 : Exit Do
                    Select Case foundstuff
                        Case 0, 2 : Continue Do
                        Case Else
                    End Select
                Case "CDP Configuration"
                    Dim foundstuff = GetCDP()
                    If foundstuff = -1 Then Count = -1 : Exit Do
                    Select Case foundstuff
                        Case 0 : If text_line <> "WPS Configuration Summary" Then Continue Do Else Continue Do
                        Case 2 : Continue Do
                        Case Else
                    End Select
                Case "Country Channels Configuration"
                    Dim foundstuff = GetCountry()
                    If foundstuff = -1 Then Count = -1 : Exit Do
                    Select Case foundstuff
                        Case 0
                            Select Case text_line
                                Case "WPS Configuration Summary", "Spanning Tree Switch Configuration"
                                    Continue Do
                                Case Else
                                    Continue Do
                            End Select
                        Case 2 : Continue Do
                        Case Else
                    End Select
                Case "WPS Configuration Summary"
                    ' The WPS, spanning tree and custom web readers are checked only for -1. The
                    ' text_line test that follows ends the pass whatever it matches.
                    If GetWPS() = -1 Then Count = -1 : Exit Do
                    Select Case text_line
                        Case "Spanning Tree Switch Configuration", "Custom Web Configuration"
                        Case Else : Continue Do
                    End Select
                Case "Spanning Tree Switch Configuration"
                    If CheckSTP() = -1 Then Count = -1 : Exit Do
                    Select Case text_line
                        Case "Custom Web Configuration" : Continue Do
                        Case Else : Continue Do
                    End Select
                Case "Custom Web Configuration"
                    If GetCustomWeb() = -1 Then Count = -1 : Exit Do
                    Select Case text_line
                        Case "Core dump Configuration", "Rogue AP Configuration" : Continue Do
                        Case Else
                    End Select
                Case "Core dump Configuration"
                    ' In the single-line If...Else form, Count = -1 and Exit Do both belong to the
                    ' Else branch, so these one-line cases abort only when the reader returns -1.
                    If GetCoreDump() <> -1 Then Continue Do Else Count = -1 : Exit Do
                Case "Rogue AP Configuration"
                    If GetRogueConfig() <> -1 Then Continue Do Else Count = -1 : Exit Do
                Case "Media-Stream Configuration"
                    If GetMedia() <> -1 Then Continue Do Else Count = -1 : Exit Do
                Case "WLC IPv6 Summary"
                    If GetIPV6() <> -1 Then Continue Do Else Count = -1 : Exit Do
                Case " Certificate Summary."
                    If GetCertificateSummary() <> -1 Then Continue Do Else Count = -1 : Exit Do
                Case "Bonjour Service detailed", "mDNS Service Summary"
                    If GetmDNS() <> -1 Then Continue Do Else Count = -1 : Exit Do
                ' Both spellings, with and without a leading space, map to GetMemory. The other
                ' space-prefixed labels accept only the spelling shown.
                Case "Memory Summary", " Memory Summary"
                    If GetMemory() <> -1 Then Continue Do Else Count = -1 : Exit Do
                Case " Mesh Configuration"
                    If GetMesh() <> -1 Then Continue Do Else Count = -1 : Exit Do
                Case "Client State Summary"
                    If GetClientStates() <> -1 Then Continue Do Else Count = -1 : Exit Do
                Case " Displays the cpu usage"
                    If GetCPUUsage() <> -1 Then Continue Do Else Count = -1 : Exit Do
                Case " Arp Stats."
                    If GetArpStats() <> -1 Then Continue Do Else Count = -1 : Exit Do
                Case " Queue Info Detail."
                    If GetQueueInfo() <> -1 Then Continue Do Else Count = -1 : Exit Do
                Case " System Timer Summary."
                    If GetTimers() <> -1 Then Continue Do Else Count = -1 : Exit Do
                Case Else
                    ' InStr returns a 1-based position or 0, and any nonzero result counts as
                    ' True, so any unlisted section whose name contains "Exclusion List" goes to
                    ' GetExclusion. Its return value is not checked, so -1 here does not stop the
                    ' parse, and sections matching nothing are passed over until the next line.
                    If InStr(CurrentSection, "Exclusion List") Then
                        GetExclusion()
                    End If

            End Select
        Loop
        ' Reached both at end of file and after a -1 abort, so the file is closed on both paths;
        ' the missing-file return above never reaches it.
        Close()
        ' The status is set twice in a row with nothing in between, so the value left for the
        ' caller is "Parsing Done".
        progress.status = "Sorting AP Names"

        progress.status = "Parsing Done"
        ' Returns 0 after a complete pass and -1 when a section reader aborted. Controllers
        ' already added, including any flagged Incomplete, stay in CurrentConfigSet either way.
        Return Count
    End Function

End Module
