' Appends one CSV row for each qualifying controller in the current configuration set to a feature
' report file, giving a flat table of controller-level settings and counts. Controllers without a
' serial number or country list are skipped and get no row. Each row is built by many sequential
' Write calls in a fixed order: identity and dates, Enabled/Disabled flags, counts, per-WLAN
' Yes/No checks, signal-strength values and WMM summaries, then ended with WriteLine. Adding or
' dropping a column in one place shifts every later column, so anything reading the file must
' change with it. Any exception closes the writer and is reported through an error dialog and a
' message added to a controller.
Partial Module report1

    ''' <summary>
    ''' The filename is a base name: the report goes to that name plus "-feature.csv", so "site"
    ''' becomes "site-feature.csv". The file is opened for append and no header row is written, so
    ''' repeated calls keep adding rows to the same file.
    ''' </summary>
    Sub ExportFeaturesController(ByVal filename As String)
        ' Starts as Nothing so the Catch block can tell whether the file was opened before the
        ' failure, and close it only in that case.
        Dim logfile As System.IO.StreamWriter = Nothing
        Try
            ' Counts ports whose link is up for the current controller. It is declared outside the
            ' controller loop, so it is cleared after each row is written.
            Dim wliscount As Integer

            ' Status text goes through the shared progress object before the file is opened and
            ' again before it is closed.
            progress.status = "Appending feature report file"

            ' AppendText creates the file if it does not exist and otherwise writes at its end, as
            ' UTF-8 text.
            logfile = System.IO.File.AppendText(filename & "-feature.csv")

            ' Rows follow the order of the controllers collection in the current configuration
            ' set.
            For Each cntrl As controller In MDIMain.CurrentConfigSet.controllers
                ' Only controllers with both a serial number and a country list produce a row. Len
                ' returns 0 for Nothing, and VB string comparison treats Nothing as equal to "",
                ' so a missing value is skipped the same way as an empty one. And does not
                ' short-circuit, so both sides are always evaluated.
                If Len(cntrl.SerialNumber) > 0 And cntrl.CountryList <> "" Then
                    ' The first two columns are the file date stored on the controller and today's
                    ' date.
                    logfile.Write(cntrl.FileDate & ",")
                    ' In a custom format string "/" stands for the current culture's date
                    ' separator, so the separator in this column follows the system's culture
                    ' settings.
                    logfile.Write(DateTime.Now.ToString("yyyy/MM/dd") & ",")

                    ' When there is no time information an empty column is still written, so later
                    ' columns stay aligned.
                    If Not IsNothing(cntrl.TimeInfo) Then
                        Dim t As String ' temp string

                        t = cntrl.TimeInfo.Time  ' File time string

                        ' convert string to date time changing day/month
                        ' Mon Apr 9  08:43:55   :  PDT Wed Apr 18 2012
                        ' t(4)          t(1)  t(2)             t(4)  t(0) t(1) t(2)

                        Dim tok() As String
                        ' RemoveEmptyEntries drops the empty tokens that runs of spaces would
                        ' create, such as the double space in the sample above, so token positions
                        ' depend only on the words present.
                        tok = t.Split(New [String]() {" "}, StringSplitOptions.RemoveEmptyEntries) 'split line in token

                        ' Only a string that splits into exactly five tokens becomes a date
                        ' column: token 4, then DateFromString of token 1, then token 2, joined by
                        ' slashes. Any other token count yields an empty column rather than an
                        ' error.
                        If (tok.Length = 5) Then
                            logfile.Write(tok(4) & "/" & DateFromString(tok(1)) & "/" & tok(2) & ",")
                        Else
                            logfile.Write(",")
                        End If

                    Else
                        logfile.Write(",")
                    End If
                    ' Model, serial number, uptime and version are written as stored, without
                    ' quoting, so a comma inside any of them would add a column.
                    logfile.Write(cntrl.Model & ",")
                    logfile.Write(cntrl.SerialNumber & ",")

                    logfile.Write(cntrl.UPtime & ",")
                    logfile.Write(cntrl.Version & ",")
                    ' Power supply descriptions are wrapped in double quotes so a comma inside the
                    ' value stays within one CSV field.
                    logfile.Write("""" & cntrl.PwrSupply1 & """,")
                    logfile.Write("""" & cntrl.PwrSupply2 & """,")
                    logfile.Write(cntrl.RedundancyMode & ",")
                    ' The country list passes through CleanCountryList before being written.
                    logfile.Write(CleanCountryList(cntrl.CountryList) & ",")
                    ' Boolean settings become Enabled or Disabled text through IIf. Both results
                    ' are constants, so evaluating both branches has no side effect.
                    logfile.Write(IIf(cntrl.Network80211a, "Enabled", "Disabled") & ",")
                    logfile.Write(IIf(cntrl.Network80211b, "Enabled", "Disabled") & ",")
                    ' Management over IPv4 counts as enabled whenever an address string is
                    ' present. Nothing compares equal to "" and so reads as Disabled.
                    logfile.Write(IIf(cntrl.ManagementIP <> "", "Enabled", "Disabled") & ",")
                    ' For IPv6, both an empty value and "::", the unspecified address, are
                    ' reported as Disabled.
                    logfile.Write(IIf(cntrl.ManagementIPv6 <> "::" And cntrl.ManagementIPv6 <> "", "Enabled", "Disabled") & ",")
                    ' Client count, WLAN count, the maximum AP figure and the current AP count
                    ' follow as plain numbers.
                    logfile.Write(cntrl.ClientCount & ",")
                    logfile.Write(cntrl.WLANs.Count & ",")
                    logfile.Write(cntrl.maxAPs & ",")
                    logfile.Write(cntrl.APs.Count & ",")

                    ' AP models and their counts share a single column. Each pair is written as
                    ' key, space, count and a trailing backslash, so two entries give "ModelA
                    ' 3\ModelB 5\". With no entries the column is empty.
                    For Each item As KeyValuePair(Of String, Integer) In cntrl.APModels
                        logfile.Write(item.Key & " " & item.Value & "\")
                    Next
                    logfile.Write(",")

                    ' Multicast and broadcast state are Booleans rendered as text, while the
                    ' multicast mode that follows is copied as its stored value.
                    logfile.Write(IIf(cntrl.MulticastStatus, "Enabled", "Disabled") & ",")
                    logfile.Write(IIf(cntrl.BroadcastStatus, "Enabled", "Disabled") & ",")
                    logfile.Write(cntrl.MulticastMode & ",")
                    logfile.Write(IIf(cntrl.IGMPSnooping, "Enabled", "Disabled") & ",")
                    logfile.Write(IIf(cntrl.MLDSnooping, "Enabled", "Disabled") & ",")
                    logfile.Write(IIf(cntrl.ManagementOverWireless, "Enabled", "Disabled") & ",")
                    logfile.Write(IIf(cntrl.mDNSSnooping, "Enabled", "Disabled") & ",")
                    logfile.Write(IIf(cntrl.WebAuthCaptiveBypass, "Enabled", "Disabled") & ",")
                    logfile.Write(IIf(cntrl.WebAuthProxyRedirect, "Enabled", "Disabled") & ",")
                    logfile.Write(IIf(cntrl.WebAuthSecureRedirect, "Enabled", "Disabled") & ",")
                    logfile.Write(IIf(cntrl.FastSSID, "Enabled", "Disabled") & ",")
                    logfile.Write(IIf(cntrl.IPBinding, "Enabled", "Disabled") & ",")
                    logfile.Write(IIf(cntrl.FeatureTCPMSS, "Enabled", "Disabled") & ",")
                    ' Group collection sizes and AP mode counts are written as numbers. The two RF
                    ' group counts come from the 11a and 11b lists respectively.
                    logfile.Write(cntrl.ApGroupsList.Count & ",")
                    logfile.Write(cntrl.FlexGroups.Count & ",")
                    logfile.Write(cntrl.RFGroup11a.Count & ",")
                    logfile.Write(cntrl.RFGroup11b.Count & ",")
                    logfile.Write(cntrl.AutoRFChannelCount5 & ",")
                    logfile.Write(cntrl.AutoRFChannelCount2 & ",")
                    logfile.Write(cntrl.LocalCount & ",")
                    logfile.Write(cntrl.HReapcount & ",")
                    logfile.Write(cntrl.BridgeCount & ",")
                    logfile.Write(cntrl.MonitorCount & ",")
                    ' CleanAir, ED-RRM and voice admission settings come in pairs, the 11a flag
                    ' first and then the 11b flag.
                    logfile.Write(IIf(cntrl.CleanAir11a, "Enabled", "Disabled") & ",")
                    logfile.Write(IIf(cntrl.CleanAir11b, "Enabled", "Disabled") & ",")
                    logfile.Write(IIf(cntrl.CleanAirEDRRM11a, "Enabled", "Disabled") & ",")
                    logfile.Write(IIf(cntrl.CleanAirEDRRM11b, "Enabled", "Disabled") & ",")
                    logfile.Write(IIf(cntrl.VoiceACM80211a, "Enabled", "Disabled") & ",")
                    logfile.Write(IIf(cntrl.VoiceACM80211b, "Enabled", "Disabled") & ",")
                    logfile.Write(IIf(cntrl.VoiceSIPCAC80211a, "Enabled", "Disabled") & ",")
                    logfile.Write(IIf(cntrl.VoiceSIPCAC80211b, "Enabled", "Disabled") & ",")
                    ' TPC mode, channel width and EDCA settings are copied as their stored text.
                    logfile.Write(cntrl.TPCMode11a & ",")
                    logfile.Write(cntrl.TPCMode11b & ",")
                    logfile.Write(cntrl.ChannelWidth11a & ",")
                    logfile.Write(cntrl.aEdca & ",")
                    logfile.Write(cntrl.bEdca & ",")
                    ' Secure web, Telnet, SSH and the Feature flags that follow are Boolean
                    ' switches written as Enabled or Disabled.
                    logfile.Write(IIf(cntrl.SecureWebHigh, "Enabled", "Disabled") & ",")
                    logfile.Write(IIf(cntrl.SecureWebRC4, "Enabled", "Disabled") & ",")
                    logfile.Write(IIf(cntrl.SecureWebSSL2, "Enabled", "Disabled") & ",")
                    logfile.Write(IIf(cntrl.Telnet, "Enabled", "Disabled") & ",")
                    logfile.Write(IIf(cntrl.SSH, "Enabled", "Disabled") & ",")
                    logfile.Write(IIf(cntrl.FeatureRXSOP, "Enabled", "Disabled") & ",")
                    logfile.Write(IIf(cntrl.FeatureLocalEAP, "Enabled", "Disabled") & ",")
                    logfile.Write(IIf(cntrl.FeatureAPDot1x, "Enabled", "Disabled") & ",")
                    logfile.Write(IIf(cntrl.FeatureAPSSH, "Enabled", "Disabled") & ",")
                    logfile.Write(IIf(cntrl.FeatureAPSyslog, "Enabled", "Disabled") & ",")
                    logfile.Write(IIf(cntrl.FeatureFlexLS, "Enabled", "Disabled") & ",")
                    logfile.Write(IIf(cntrl.FeatureWiredGuest, "Enabled", "Disabled") & ",")

                    ' LAG column. The primary port of the management interface is checked only
                    ' when an index is set and the interface list is not empty; otherwise NA is
                    ' written. The lookup is nested inside this test, so it runs only after both
                    ' conditions hold. These three values have a space before the comma, and that
                    ' space becomes part of the field text.
                    If ((cntrl.ManagementInterfaceIndex >= 0) And (cntrl.interfaces.Count > 0)) Then
                        ' InStr returns the 1-based position of a match or 0, so any port name
                        ' that contains "LAG" anywhere counts as Enabled, not only a name equal to
                        ' it.
                        If (InStr(cntrl.interfaces.Item(cntrl.ManagementInterfaceIndex).PrimaryPort, "LAG") > 0) Then
                            logfile.Write("Enabled ,")
                        Else
                            logfile.Write("Disabled ,")
                        End If
                    Else
                        logfile.Write("NA ,")
                    End If

                    ' The total port count is followed by how many of those ports report a link
                    ' status of exactly "Up".
                    logfile.Write(cntrl.ports.Count & ",")

                    For Each prt As port In cntrl.ports
                        If prt.LinkStatus = "Up" Then
                            wliscount += 1

                        End If
                    Next prt

                    logfile.Write(wliscount & ",")
                    ' Reset so the next controller's row counts from zero. Without it, counts
                    ' would add up across rows.
                    wliscount = 0

                    ' Rogue access point, ad hoc and rogue client entry counts are written as
                    ' stored.
                    logfile.Write(cntrl.RogueEntries & ",")
                    logfile.Write(cntrl.RogueAdHocEntries & ",")
                    logfile.Write(cntrl.RogueClientEntries & ",")

                    ' This flag is reused by the per-WLAN checks below. Each check scans the
                    ' WLANs, writes Yes and stops at the first enabled WLAN that matches, and
                    ' writes No if none match, so each check adds exactly one column. WLANs whose
                    ' status is False never count, and a controller with no WLANs gets No for all
                    ' of these checks.
                    Dim found As Boolean

                    ' Security Features per WLAN 
                    found = False
                    For Each wlan As wlan In cntrl.WLANs
                        ' Open-network check: Yes when some enabled WLAN has none of web auth, web
                        ' passthrough, WPA, WPA2, WAPI, static WEP or dynamic WEP set.
                        If (wlan.WebAuth = False And wlan.WebPasstrhough = False And
                            wlan.WPA = False And wlan.WPA2 = False And wlan.WAPI = False And
                            wlan.StaticWep = False And wlan.DynamicWep = False And wlan.status) Then
                            logfile.Write("Yes,")
                            found = True
                            Exit For
                        End If
                    Next wlan
                    If Not found Then
                        logfile.Write("No,")
                    End If

                    found = False
                    For Each wlan As wlan In cntrl.WLANs
                        ' Single-flag checks like this one test one WLAN property together with
                        ' status.
                        If wlan.WebAuth And wlan.status Then
                            logfile.Write("Yes,")
                            found = True
                            Exit For
                        End If
                    Next wlan
                    If Not found Then
                        logfile.Write("No,")
                    End If

                    found = False
                    For Each wlan As wlan In cntrl.WLANs
                        If wlan.WebPasstrhough And wlan.status Then
                            logfile.Write("Yes,")
                            found = True
                            Exit For
                        End If
                    Next wlan
                    If Not found Then
                        logfile.Write("No,")
                    End If

                    found = False
                    For Each wlan As wlan In cntrl.WLANs
                        If wlan.WPA2 And wlan.status Then
                            logfile.Write("Yes,")
                            found = True
                            Exit For
                        End If
                    Next wlan
                    If Not found Then
                        logfile.Write("No,")
                    End If

                    found = False
                    For Each wlan As wlan In cntrl.WLANs
                        If wlan.WPA And wlan.status Then
                            logfile.Write("Yes,")
                            found = True
                            Exit For
                        End If
                    Next wlan
                    If Not found Then
                        logfile.Write("No,")
                    End If

                    found = False
                    For Each wlan As wlan In cntrl.WLANs
                        If wlan.DynamicWep And wlan.status Then
                            logfile.Write("Yes,")
                            found = True
                            Exit For
                        End If
                    Next wlan
                    If Not found Then
                        logfile.Write("No,")
                    End If

                    found = False
                    For Each wlan As wlan In cntrl.WLANs
                        If wlan.StaticWep And wlan.status Then
                            logfile.Write("Yes,")
                            found = True
                            Exit For
                        End If
                    Next wlan
                    If Not found Then
                        logfile.Write("No,")
                    End If

                    found = False
                    For Each wlan As wlan In cntrl.WLANs
                        If wlan.cckm And wlan.status Then
                            logfile.Write("Yes,")
                            found = True
                            Exit For
                        End If
                    Next wlan
                    If Not found Then
                        logfile.Write("No,")
                    End If

                    found = False
                    For Each wlan As wlan In cntrl.WLANs
                        ' Fast transition counts when the FT text is either "Enabled" or
                        ' "Adaptive". Any other text, including empty, is treated as off.
                        If wlan.status And (wlan.FT = "Enabled" Or wlan.FT = "Adaptive") Then
                            logfile.Write("Yes,")
                            found = True
                            Exit For
                        End If
                    Next wlan
                    If Not found Then
                        logfile.Write("No,")
                    End If

                    found = False
                    For Each wlan As wlan In cntrl.WLANs
                        If wlan.LocalProfilingClient And wlan.status Then
                            logfile.Write("Yes,")
                            found = True
                            Exit For
                        End If
                    Next wlan
                    If Not found Then
                        logfile.Write("No,")
                    End If

                    found = False
                    For Each wlan As wlan In cntrl.WLANs
                        If wlan.ProfilingClient And wlan.status Then
                            logfile.Write("Yes,")
                            found = True
                            Exit For
                        End If
                    Next wlan
                    If Not found Then
                        logfile.Write("No,")
                    End If

                    found = False
                    For Each wlan As wlan In cntrl.WLANs
                        If wlan.AVC And wlan.status Then
                            logfile.Write("Yes,")
                            found = True
                            Exit For
                        End If
                    Next wlan
                    If Not found Then
                        logfile.Write("No,")
                    End If

                    found = False
                    For Each wlan As wlan In cntrl.WLANs
                        If wlan.SleepingClient And wlan.status Then
                            logfile.Write("Yes,")
                            found = True
                            Exit For
                        End If
                    Next wlan
                    If Not found Then
                        logfile.Write("No,")
                    End If

                    found = False
                    For Each wlan As wlan In cntrl.WLANs
                        If wlan.WAPI And wlan.status Then
                            logfile.Write("Yes,")
                            found = True
                            Exit For
                        End If
                    Next wlan
                    If Not found Then
                        logfile.Write("No,")
                    End If

                    found = False
                    For Each wlan As wlan In cntrl.WLANs
                        If wlan.CallSnooping And wlan.status Then
                            logfile.Write("Yes,")
                            found = True
                            Exit For
                        End If
                    Next wlan
                    If Not found Then
                        logfile.Write("No,")
                    End If

                    ' Security Feature Summary
                    found = False
                    For Each wlan As wlan In cntrl.WLANs
                        ' This summary check needs all three on the same enabled WLAN: web auth or
                        ' passthrough, WPA or WPA2, and Dot1x. Matches spread over different WLANs
                        ' do not count.
                        If ((wlan.WebAuth Or wlan.WebPasstrhough) And (wlan.WPA Or wlan.WPA2) And wlan.Dot1x And wlan.status) Then
                            logfile.Write("Yes,")
                            found = True
                            Exit For
                        End If
                    Next wlan
                    If Not found Then
                        logfile.Write("No,")
                    End If

                    found = False
                    For Each wlan As wlan In cntrl.WLANs
                        If wlan.PMF And wlan.status Then
                            logfile.Write("Yes,")
                            found = True
                            Exit For
                        End If
                    Next wlan
                    If Not found Then
                        logfile.Write("No,")
                    End If

                    found = False
                    For Each wlan As wlan In cntrl.WLANs
                        ' Yes only when PMF and FlexLS are both set on one enabled WLAN.
                        If wlan.PMF And wlan.FlexLS And wlan.status Then
                            logfile.Write("Yes,")
                            found = True
                            Exit For
                        End If
                    Next wlan
                    If Not found Then
                        logfile.Write("No,")
                    End If

                    found = False
                    For Each wlan As wlan In cntrl.WLANs
                        ' The SSID must match this text exactly, so any other spelling does not
                        ' count.
                        If wlan.ssid = "eduroam" And wlan.status Then
                            logfile.Write("Yes,")
                            found = True
                            Exit For
                        End If
                    Next wlan
                    If Not found Then
                        logfile.Write("No,")
                    End If

                    found = False
                    For Each wlan As wlan In cntrl.WLANs
                        If wlan.FastLane And wlan.status Then
                            logfile.Write("Yes,")
                            found = True
                            Exit For
                        End If
                    Next wlan
                    If Not found Then
                        logfile.Write("No,")
                    End If

                    found = False
                    For Each wlan As wlan In cntrl.WLANs
                        If wlan.Fabric And wlan.status Then
                            logfile.Write("Yes,")
                            found = True
                            Exit For
                        End If
                    Next wlan
                    If Not found Then
                        logfile.Write("No,")
                    End If

                    'number of aps on dfs channels
                    logfile.Write(cntrl.band(1).APsDFSChannel & ",")
                    'number of aps on non dfs channels
                    logfile.Write(cntrl.band(1).APsNonDFSChannel & ",")

                    ' DHCP proxy and FRA state follow the band 1 DFS and non-DFS AP counts written
                    ' just above.
                    logfile.Write(IIf(cntrl.DHCPPRoxy, "Enabled", "Disabled") & ",")
                    logfile.Write(IIf(cntrl.FRAState, "Enabled", "Disabled") & ",")

                    found = False
                    For Each wlan As wlan In cntrl.WLANs
                        ' The next four checks test the WPA2 and WPA cipher flags separately, so a
                        ' WLAN with both AES and TKIP set can produce Yes in more than one column.
                        If wlan.WPA2AES And wlan.status Then
                            logfile.Write("Yes,")
                            found = True
                            Exit For
                        End If
                    Next wlan
                    If Not found Then
                        logfile.Write("No,")
                    End If

                    found = False
                    For Each wlan As wlan In cntrl.WLANs
                        If wlan.WPA2TKIP And wlan.status Then
                            logfile.Write("Yes,")
                            found = True
                            Exit For
                        End If
                    Next wlan
                    If Not found Then
                        logfile.Write("No,")
                    End If

                    found = False
                    For Each wlan As wlan In cntrl.WLANs
                        If wlan.WPAAES And wlan.status Then
                            logfile.Write("Yes,")
                            found = True
                            Exit For
                        End If
                    Next wlan
                    If Not found Then
                        logfile.Write("No,")
                    End If

                    found = False
                    For Each wlan As wlan In cntrl.WLANs
                        If wlan.WPATKIP And wlan.status Then
                            logfile.Write("Yes,")
                            found = True
                            Exit For
                        End If
                    Next wlan
                    If Not found Then
                        logfile.Write("No,")
                    End If

                    found = False
                    For Each wlan As wlan In cntrl.WLANs
                        If wlan.Neighlist11k And wlan.status Then
                            logfile.Write("Yes,")
                            found = True
                            Exit For
                        End If
                    Next wlan
                    If Not found Then
                        logfile.Write("No,")
                    End If

                    found = False
                    For Each wlan As wlan In cntrl.WLANs
                        If wlan.BSSTransition11v And wlan.status Then
                            logfile.Write("Yes,")
                            found = True
                            Exit For
                        End If
                    Next wlan
                    If Not found Then
                        logfile.Write("No,")
                    End If

                    found = False
                    For Each wlan As wlan In cntrl.WLANs
                        ' A tunnel profile counts only when it is neither empty nor the literal
                        ' "Unconfigured".
                        If wlan.TunnelProfile <> "" And wlan.TunnelProfile <> "Unconfigured" And wlan.status Then
                            logfile.Write("Yes,")
                            found = True
                            Exit For
                        End If
                    Next wlan
                    If Not found Then
                        logfile.Write("No,")
                    End If

                    found = False
                    For Each wlan As wlan In cntrl.WLANs
                        ' The mobility type must equal "pmipv6" exactly.
                        If wlan.PMIPv6MobilityType = "pmipv6" And wlan.status Then
                            logfile.Write("Yes,")
                            found = True
                            Exit For
                        End If
                    Next wlan
                    If Not found Then
                        logfile.Write("No,")
                    End If

                    'Output the Client Signal Strength TX Power Level
                    For i = 1 To 7
                        ' Seven signal strength values per band, at indices 1 through 7, give
                        ' fourteen columns. Index 0 is not written, so each array needs at least
                        ' eight entries.
                        logfile.Write(cntrl.ClientSignalStregthA(i) & ",")
                    Next
                    For i = 1 To 7
                        logfile.Write(cntrl.ClientSignalStregthB(i) & ",")
                    Next

                    ' Determine Required WMM
                    Dim wmmrequired As Boolean = False
                    ' The three WMM flags are independent. Each becomes True when any enabled WLAN
                    ' has that WMM setting, and other values leave all three unchanged. For
                    ' example, enabled WLANs set to Allowed and Required, plus a disabled WLAN set
                    ' to Disabled, give Required Yes, Allowed Yes and Disabled No, because the
                    ' disabled WLAN is skipped.
                    Dim wmmallowed As Boolean = False
                    Dim wmmdisabled As Boolean = False

                    For Each wlan As wlan In cntrl.WLANs
                        If wlan.status Then
                            Dim t As String
                            t = wlan.WMM
                            Select Case t
                                Case Is = "Allowed"
                                    wmmallowed = True
                                Case Is = "Disabled"
                                    wmmdisabled = True
                                Case Is = "Required"
                                    wmmrequired = True
                            End Select
                        End If
                        ' Once all three flags are True, no later WLAN can change the result, so
                        ' the scan stops early.
                        If wmmallowed And wmmrequired And wmmdisabled Then
                            Exit For
                        End If
                    Next wlan

                    ' The columns are written in the order Required, Allowed, Disabled, which
                    ' differs from the order the flags are declared.
                    logfile.Write(IIf(wmmrequired, "Yes,", "No,"))
                    logfile.Write(IIf(wmmallowed, "Yes,", "No,"))
                    logfile.Write(IIf(wmmdisabled, "Yes,", "No,"))

                    ' Ends the row. Every column above ended with its own comma, so each row
                    ' carries a trailing comma before the line break.
                    logfile.WriteLine()
                End If
            Next cntrl

            progress.status = "Closing feature report file"
            ' Close flushes the writer's buffered text to the file.
            logfile.Close()
        Catch ex As Exception
            ' Closing here also flushes whatever was written before the exception.
            If logfile IsNot Nothing Then logfile.Close()
            ' Frame 0 of a stack trace built here is this method, so its name appears in the error
            ' title and message.
            Dim st As New StackTrace()
            Dim sf As StackFrame = st.GetFrame(0)
            Dim methodName As String = sf.GetMethod().Name
            ' The dialog shows the exception message, the parser's current text line, and the full
            ' exception text with its stack trace.
            ErrorBox.notify("Export Error", "Error on " & methodName, "Please send config file to support@mail.example." & vbNewLine & vbNewLine & "Exception message:" & vbNewLine & ex.Message, "Line causing the problem: " & vbNewLine & parser.text_line & vbNewLine & "---" & vbNewLine & ex.ToString())
            ' The exception is also recorded as message 10011 on the controller returned by
            ' controllers.Item when given the collection's Count.
            MDIMain.CurrentConfigSet.controllers.Item(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10011, "Exception catch parsing file " & methodName))
        End Try
    End Sub


End Module
