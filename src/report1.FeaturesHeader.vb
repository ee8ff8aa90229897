' Builds the header row of the feature CSV report and provides two text helpers used when parsing.
' ExportFeaturesHeader writes a fixed list of column names to "<filename>-feature.csv", then seven
' level columns for each band and three WMM columns, and ends the row. On any exception it shows
' an ErrorBox and logs message 10011 on a controller of the current config set. DateFromString
' maps month abbreviations to numbers, and CleanCountryList trims a country field down to its
' codes.
Imports System.IO

Partial Module report1

    Public Sub ExportFeaturesHeader(ByVal filename As String)
        Try
            progress.status = "Creating feature report file"
            Dim Ia As Integer
            Dim feature_report_file As StreamWriter
            ' The suffix is appended to the given path as it is, so "site" becomes
            ' "site-feature.csv"; File.CreateText overwrites any existing file of that name.
            Dim sFileName As String = filename + "-feature.csv"
            feature_report_file = File.CreateText(sFileName)
            ' Data rows have to supply their values in this same column order. The nested
            ' concatenation produces a single string.
            feature_report_file.Write(("file_date,parse_date,wlc_date,model,serial,uptime," + ("version,PS1,PS2,redundancy,countries,band11a," + ("band11b,IPv4_Management,IPv6_Management,Active_Clients,WLANs,Licensed_APs,Joined_APs,AP_Models," + ("Multicast_FW,BCast_FW,Multicast_Mode,IGMP,MLD,Management_via_Wireless,mDNS_Snooping," + ("Webauth_Captive_Portal,Webauth_Proxy,Webauth_Secure_Redirect,FastSSID,IP_MAc_Binding,TCP_Adjust," + ("AP_Groups,Flex_Groups,RF_Groups_5dot0,RF_Groups_2dot4,Radios_on_DCA__5dot0,Radios_on_DCA_2dot4," + ("Local_Mode_APs,Flex_Mode_APs,Mesh_APs,Monitor_APS,CleanAir_5dot0,CleanAir_2dot4," + ("ED-RRM_5dot0,ED-RRM_2dot4,Voice_CAC_5dot0,Voice_CAC_2dot4,SIP_CAC_802dot11a,SIP_CAC_802dot11b," + ("TPC_Version_11a,TPC_Version_11b,DCA_Width,EDCA_Type_2dot4,EDCA_Type_5dot0,Secure_Web_High," + ("Secure_Web_RC4,SSL,Telnet,SSH,RXSOP,Local_EAP," + ("AP_Dot1x,AP_SSH,AP_Syslog,WLAN_Flex_LS,Wired_Guest,Lag," + ("Ports,Ports_in_Use,Rogue_Entries,Rogue_adhoc_entries,Rogue_client_entries,WLAN_Open," + (" WLAN_Webauth,WLAN_Web_Passthrough," + (" WLAN_WPA2,WLAN_WPA,Dynamic_WEP,Static_WEP,WLAN_CCKM," + ("WLAN_FT,WLAN_Local_Profiling,WLAN_Radius_Profiling,WLAN_AVC,WLAN_Sleeping_Client," + ("WLAN_WAPI,WLAN_Call_Snooping,WLAN_Dot1x_LWA,WLAN_PMF," + (" WLAN_PMF_FLEX_LS,Eduroam,WLAN_Fastlane,WLAN_Fabric,APs_on_DFS_chan," + (" APs_on_non_DFS_chan,DHCP_Proxy,FRA,WPA2-AES,WPA2-TKIP,WPA-AES," + ("WPA-TKIP,WLAN_AssistedRoam11k,WLAN_BSS11v,WLAN_EoGRE,WLAN_PMIPv"))))))))))))))))))))
            ' Level names come from fromRSSILevel(1) to fromRSSILevel(7). The 5GHz block is
            ' written before the 2.4GHz block, giving fourteen columns.
            For Ia = 1 To 7
                feature_report_file.Write(",5GHz_" & fromRSSILevel(Ia))
            Next
            For Ia = 1 To 7
                feature_report_file.Write(",2.4GHz_" & fromRSSILevel(Ia))
            Next

            feature_report_file.Write(",WMM_REQUIRED,WMM_ALLOWED,WMM_DISABLED")

            ' Ends the header row so that the first data row starts on a new line.
            feature_report_file.WriteLine()

            progress.status = "Closing feature report file"
            feature_report_file.Close()
        Catch ex As Exception
            Dim StackTrace As StackTrace = New StackTrace()
            ' Frame 0 of a new StackTrace is the current method, so the message names
            ' ExportFeaturesHeader.
            Dim sCurrentProc As String = StackTrace.GetFrame(0).GetMethod.Name
            ErrorBox.notify("Export Error",
                            "Error on " & sCurrentProc,
                            "Please send config file to support@devteam.example." & vbCrLf & vbCrLf & "Exception message:" & vbCrLf + ex.Message,
                            "Line causing the problem: " & vbCrLf & parser.text_line & vbCrLf & "---" & vbCrLf & ex.ToString)
            ' Logs on the controller at index Count of the current set's controllers collection.
            MDIMain.CurrentConfigSet.controllers.Item(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10011, "Exception catch parsing file " & sCurrentProc))
        End Try
    End Sub

    ''' <summary>
    ''' There is no declared return type, so an Integer is returned as Object. Matching is
    ''' case-sensitive: "Jan" gives 1, while "jan" or "January" gives 0.
    ''' </summary>
    Public Function DateFromString(ByVal Month As String)
        Select Case Month:
            Case "Jan": Return 1
            Case "Feb": Return 2
            Case "Mar": Return 3
            Case "Apr": Return 4
            Case "May": Return 5
            Case "Jun": Return 6
            Case "Jul": Return 7
            Case "Aug": Return 8
            Case "Sep": Return 9
            Case "Oct": Return 10
            Case "Nov": Return 11
            Case "Dec": Return 12
            Case Else
                Return 0
        End Select
    End Function

    Public Function CleanCountryList(ByVal countrylist As String) As String

        ' InStr returns 0 when "tries" is absent, and then only the first two characters are kept.
        If InStr(countrylist, "tries") = 0 Then
            Return Mid(countrylist, 1, 2)
        Else

            Dim j As Integer = 0
            Dim temp_line As String = ""
            Dim word As String()
            ' For example, "Countries: US,CA" splits into "Countries", " US" and "CA". The first
            ' word is skipped, so the result is " US CA " with a trailing space.
            word = countrylist.Split(New String() {":", ","}, StringSplitOptions.RemoveEmptyEntries)

            If word.Length > 1 Then
                For j = 1 To word.Length - 1
                    temp_line = temp_line & word(j) & " "
                Next
                Return temp_line
            Else
                Return ""
            End If
        End If

    End Function


End Module
