' Builds two read-only reports in the form's shared gridInfo grid and hands the grid to
' ShowInfoTab1 for display. Both methods call ClearInfoGrid, add three unheaded columns and then
' add rows. A row with one value is a section heading in the first column, and a row with three
' values holds a label in the second column and a value in the third.
' ShowBestPracticesAllControllers reads per-category percentages from bestpracticessummary and
' colours them by threshold, while ShowNGControllerRFSummary reads counters and settings from one
' entry of ngcontrollers. Each method rebuilds the grid, so the one that ran last decides what is
' shown.
Option Strict Off
Option Explicit On 

Partial Public Class main
    Inherits Form

    ''' <summary>
    ''' Adds one row for each category that has at least one entry in MDIMain.BestPracticesLists.
    ''' From Voice onward, a category is also shown only when its matching Check flag on MDIMain is
    ''' true. The method then colours each percentage and appends an average row.
    ''' </summary>
    Public Sub ShowBestPracticesAllControllers()
        ClearInfoGrid()
        gridInfo.Columns.Add("colgridInfodata", "")
        gridInfo.Columns.Add("colgridInfodata2", "")
        gridInfo.Columns.Add("colgridInfodata3", "")
        lblInfo.Text = "Best Practices Summary - All Controllers"
        ' The header's third cell has no "%", so the colouring and averaging loop below skips it.
        gridInfo.Rows.Add("", "Category", "Compliance Level")
        gridInfo.Rows(gridInfo.Rows.Count - 1).DefaultCellStyle.Font = New Font("Arial", 8, FontStyle.Bold)
        If My.Forms.MDIMain.BestPracticesLists.AP.Count > 0 Then
            ' The "{0:##0}" format rounds to a whole number, so 87.6 shows as "88". The appended
            ' "%" is also the marker the loop below uses to pick out compliance rows.
            gridInfo.Rows.Add("", "AP", String.Format("{0:##0}", bestpracticessummary.APCompliance) & "%")
        End If
        If My.Forms.MDIMain.BestPracticesLists.General.Count > 0 Then
            gridInfo.Rows.Add("", "General", String.Format("{0:##0}", bestpracticessummary.GeneralCompliance) & "%")
        End If
        If My.Forms.MDIMain.BestPracticesLists.Mobility.Count > 0 Then
            gridInfo.Rows.Add("", "Mobility", String.Format("{0:##0}", bestpracticessummary.MobilityCompliance) & "%")
        End If
        If My.Forms.MDIMain.BestPracticesLists.RF.Count > 0 Then
            gridInfo.Rows.Add("", "RF", String.Format("{0:##0}", bestpracticessummary.RFCompliance) & "%")
        End If
        ' VB's And does not short-circuit, so both the list count and the Check flag are read
        ' every time, but a row is only added when both are true.
        If My.Forms.MDIMain.BestPracticesLists.Voice.Count > 0 And My.Forms.MDIMain.CheckVoiceCalranex Then
            gridInfo.Rows.Add("", "Voice- Cisco", String.Format("{0:##0}", bestpracticessummary.voiceCompliance) & "%")
        End If
        If My.Forms.MDIMain.BestPracticesLists.Spectralink.Count > 0 And My.Forms.MDIMain.CheckVoiceSpectralink Then
            gridInfo.Rows.Add("", "Spectralink", String.Format("{0:##0}", bestpracticessummary.SpectralinkCompliance) & "%")
        End If
        If My.Forms.MDIMain.BestPracticesLists.Vocera.Count > 0 And My.Forms.MDIMain.CheckVoiceVocera Then
            gridInfo.Rows.Add("", "Vocera", String.Format("{0:##0}", bestpracticessummary.VoceraCompliance) & "%")
        End If
        If My.Forms.MDIMain.BestPracticesLists.MEsh.Count > 0 And My.Forms.MDIMain.CheckMesh Then
            gridInfo.Rows.Add("", "Mesh", String.Format("{0:##0}", bestpracticessummary.MeshCompliance) & "%")
        End If
        If My.Forms.MDIMain.BestPracticesLists.Flex.Count > 0 And My.Forms.MDIMain.CheckFlex Then
            gridInfo.Rows.Add("", "Flexconnect", String.Format("{0:##0}", bestpracticessummary.FlexCompliance) & "%")
        End If
        If My.Forms.MDIMain.BestPracticesLists.BYOD.Count > 0 And My.Forms.MDIMain.CheckBYOD Then
            gridInfo.Rows.Add("", "BYOD", String.Format("{0:##0}", bestpracticessummary.BYODCompliance) & "%")
        End If
        If My.Forms.MDIMain.BestPracticesLists.Security.Count > 0 And My.Forms.MDIMain.CheckSecurity Then
            gridInfo.Rows.Add("", "Security", String.Format("{0:##0}", bestpracticessummary.SecurityCompliance) & "%")
        End If
        ' count and total start at zero and grow only for rows whose third cell contains "%".
        Dim count, total As Integer
        For Each row As DataGridViewRow In gridInfo.Rows
            ' Only the category rows added above hold "%" in column 2. The total row is added
            ' after this loop, so it is never coloured or counted.
            If row.Cells(2).Value IsNot Nothing And InStr(CStr(row.Cells(2).Value), "%") > 0 Then
                ' Val reads the leading number and stops at "%", so "88%" gives 88. The bands are
                ' 80 and above green, above 40 and below 80 orange, and 40 or below red. For
                ' example, 80 is green, 41 is orange and 40 is red.
                If Val(row.Cells(2).Value) >= 80 Then
                    row.Cells(2).Style.BackColor = Color.Green
                ElseIf Val(row.Cells(2).Value) < 80 And Val(row.Cells(2).Value) > 40 Then
                    row.Cells(2).Style.BackColor = Color.Orange
                ElseIf Val(row.Cells(2).Value) <= 40 Then
                    row.Cells(2).Style.BackColor = Color.Red
                End If
                count = count + 1
                ' The sum uses the already rounded display values, not the raw compliance figures
                ' from bestpracticessummary.
                total = CInt(total + Val(row.Cells(2).Value))
            End If
        Next
        If count > 0 Then
            ' The / operator divides as floating point. With rows of 90, 70 and 35, the total is
            ' 195 and 195 / 3 gives "65%". With rows of 88 and 91, 179 / 2 gives "89.5%", and
            ' "##0.##" drops trailing zeros. The count > 0 guard keeps the division from running
            ' when no category row was added.
            gridInfo.Rows.Add("Total:", "", String.Format("{0:##0.##}", total / count) & "%")
            gridInfo.Rows(gridInfo.Rows.Count - 1).DefaultCellStyle.Font = New Font("Arial", 15, FontStyle.Regular)
        End If
        ' The grid is passed as a plain Control, and ShowInfoTab1 is what places it on screen.
        Dim ctrl As Control = gridInfo
        ShowInfoTab1(ctrl)
    End Sub

    ''' <summary>
    ''' Shows the RF report for ngcontrollers(index), so index must be a valid position in that
    ''' collection. Each distribution section uses the "first" flag: its heading row is added once,
    ''' just before the first non-zero entry, and a section with no non-zero entries adds no rows at
    ''' all.
    ''' </summary>
    Public Sub ShowNGControllerRFSummary(ByVal index As Integer)
        ClearInfoGrid()
        gridInfo.Columns.Add("colgridInfodata", "")
        gridInfo.Columns.Add("colgridInfodata2", "")
        gridInfo.Columns.Add("colgridInfodata3", "")
        lblInfo.Text = "RF Summary. Controller: " & ngcontrollers(index).Name
        ' The incomplete banner goes in before any data, so it is the top row of the report.
        If ngcontrollers(index).Incomplete Then
            gridInfo.Rows.Add("------ Incomplete Configuration ------")
        End If
        ' The APs of this controller only.
        gridInfo.Rows.Add("", "Total APs: ", ngcontrollers(index).APCount)
        gridInfo.Rows.Add("RF Summary")
        gridInfo.Rows(gridInfo.Rows.Count - 1).DefaultCellStyle.Font = New Font("Arial", 8, FontStyle.Bold)
        Dim i As Integer
        Dim first As Boolean = True
        ' PowerCount is indexed by band first (0 for 2.4, 1 for 5) and then by power levels 1
        ' through 8. Only levels with at least one radio get a row.
        For i = 1 To 8
            If ngcontrollers(index).PowerCount(0, i) > 0 Then
                If first Then
                    gridInfo.Rows.Add("Power Level Distribution 2.4 Band: ")
                    gridInfo.Rows(gridInfo.Rows.Count - 1).DefaultCellStyle.Font = New Font("Arial", 8, FontStyle.Bold)
                    first = False
                End If
                ' The percentage divides a level's count by the band's manual plus AutoRF power
                ' counts. For example, 6 radios at level 3, with 10 manual and 14 AutoRF, gives 6
                ' * 100 / 24 = 25, shown as "25.00%". The "###.00" format has no zero before the
                ' point, so 0.5 shows as ".50".
                gridInfo.Rows.Add("", "Number of 2.4 Band Enabled Radios with Power Level " & CStr(i) & ":", CStr(ngcontrollers(index).PowerCount(0, i)) & vbTab & " (" & Format(ngcontrollers(index).PowerCount(0, i) * 100 / (ngcontrollers(index).ManualPowerCount2 + ngcontrollers(index).AutoRFPowerCount2), "###.00") & "%)")
            End If
        Next
        first = True
        For i = 1 To 8
            If ngcontrollers(index).PowerCount(1, i) > 0 Then
                If first Then
                    gridInfo.Rows.Add("Power Level Distribution 5 Band: ")
                    gridInfo.Rows(gridInfo.Rows.Count - 1).DefaultCellStyle.Font = New Font("Arial", 8, FontStyle.Bold)
                    first = False
                End If
                ' Same calculation for the 5 band, with the denominator taken from
                ' ManualPowerCount5 and AutoRFPowerCount5.
                gridInfo.Rows.Add("", "Number of 5.0 Band Enabled Radios with Power Level " & CStr(i) & ":", CStr(ngcontrollers(index).PowerCount(1, i)) & vbTab & " (" & Format(ngcontrollers(index).PowerCount(1, i) * 100 / (ngcontrollers(index).ManualPowerCount5 + ngcontrollers(index).AutoRFPowerCount5), "###.00") & "%)")
            End If
        Next
        first = True
        ' ChannelB is indexed directly by the 2.4 channel number, 1 through 14.
        For i = 1 To 14
            If ngcontrollers(index).ChannelB(i) > 0 Then
                If first Then
                    gridInfo.Rows.Add("Channel Distribution 2.4 Band: ")
                    gridInfo.Rows(gridInfo.Rows.Count - 1).DefaultCellStyle.Font = New Font("Arial", 8, FontStyle.Bold)
                    first = False
                End If
                gridInfo.Rows.Add("", "Number of Radios on channel " & CStr(i) & ":", CStr(ngcontrollers(index).ChannelB(i)) & vbTab)
            End If
        Next
        first = True
        ' Every index from 1 to 165 is scanned, so ChannelA must be sizeable enough to index 165.
        ' Only channels with radios on them produce rows.
        For i = 1 To 165
            If ngcontrollers(index).ChannelA(i) > 0 Then
                If first Then
                    gridInfo.Rows.Add("Channel Distribution 5.0 Band: ")
                    gridInfo.Rows(gridInfo.Rows.Count - 1).DefaultCellStyle.Font = New Font("Arial", 8, FontStyle.Bold)
                    first = False
                End If
                ' ChannelA is indexed by the channel number itself, as GetNGAPConfig5GHz counts it.
                gridInfo.Rows.Add("", "Number of Radios on channel " & CStr(i) & ":", CStr(ngcontrollers(index).ChannelA(i)) & vbTab)
            End If
        Next
        first = True
        ' Client RSSI counts use bins 1 through 7, and ap_functions.fromRSSILevel turns a bin
        ' number into the value shown in the label. The client sections list the 5.0 band before
        ' 2.4, which is the reverse of the power and channel sections above.
        For i = 1 To 7
            If ngcontrollers(index).ClientSignalStregthA(i) > 0 Then
                If first Then
                    gridInfo.Rows.Add("Client RSSI Distribution 5.0 Band: ")
                    gridInfo.Rows(gridInfo.Rows.Count - 1).DefaultCellStyle.Font = New Font("Arial", 8, FontStyle.Bold)
                    first = False
                End If
                ' The 5.0 count is added as a number, while the 2.4 RSSI row below converts it to
                ' text with a trailing tab.
                gridInfo.Rows.Add("", "Number of Clients with  RSSI " & CStr(ap_functions.fromRSSILevel(i)) & ":", ngcontrollers(index).ClientSignalStregthA(i))
            End If
        Next
        first = True
        For i = 1 To 7
            If ngcontrollers(index).ClientSignalStregthB(i) > 0 Then
                If first Then
                    gridInfo.Rows.Add("Client RSSI Distribution 2.4 Band: ")
                    gridInfo.Rows(gridInfo.Rows.Count - 1).DefaultCellStyle.Font = New Font("Arial", 8, FontStyle.Bold)
                    first = False
                End If
                gridInfo.Rows.Add("", "Number of Clients with  RSSI " & CStr(ap_functions.fromRSSILevel(i)) & ":", CStr(ngcontrollers(index).ClientSignalStregthB(i)) & vbTab)
            End If
        Next
        first = True
        ' Client SNR counts use bins 1 through 10, labelled through ap_functions.fromSNRLevel.
        For i = 1 To 10
            If ngcontrollers(index).ClientSNRA(i) > 0 Then
                If first Then
                    gridInfo.Rows.Add("Client SNR Distribution 5.0 Band: ")
                    gridInfo.Rows(gridInfo.Rows.Count - 1).DefaultCellStyle.Font = New Font("Arial", 8, FontStyle.Bold)
                    first = False
                End If
                gridInfo.Rows.Add("", "Number of Clients with  SNR " & CStr(ap_functions.fromSNRLevel(i)) & ": ", ngcontrollers(index).ClientSNRA(i))
            End If
        Next
        first = True
        For i = 1 To 10
            If ngcontrollers(index).ClientSNRB(i) > 0 Then
                If first Then
                    gridInfo.Rows.Add("Client SNR Distribution 2.4 Band: ")
                    gridInfo.Rows(gridInfo.Rows.Count - 1).DefaultCellStyle.Font = New Font("Arial", 8, FontStyle.Bold)
                    first = False
                End If
                gridInfo.Rows.Add("", "Number of Clients with SNR " & CStr(ap_functions.fromSNRLevel(i)) & ": ", ngcontrollers(index).ClientSNRB(i))
            End If
        Next
        first = True
        ' The heading depends on the same ten counters that are tested one by one below. Any new
        ' mode counter has to be added both here and as its own row, or the heading and the rows
        ' can disagree.
        If ngcontrollers(index).LocalCount > 0 Or ngcontrollers(index).Reapcount > 0 Or ngcontrollers(index).HReapcount > 0 Or ngcontrollers(index).SnifferCount > 0 Or ngcontrollers(index).BridgeCount > 0 Or ngcontrollers(index).MonitorCount > 0 Or ngcontrollers(index).RogueDetectCount > 0 Or ngcontrollers(index).APDisabledCount > 0 Or ngcontrollers(index).RadioDisabledCount2 > 0 Or ngcontrollers(index).RadioDisabledCount5 > 0 Then
            gridInfo.Rows.Add("AP Role Distribution: ")
            gridInfo.Rows(gridInfo.Rows.Count - 1).DefaultCellStyle.Font = New Font("Arial", 8, FontStyle.Bold)
        End If
        If ngcontrollers(index).LocalCount > 0 Then
            gridInfo.Rows.Add("", "Number of APs in Local Mode:", ngcontrollers(index).LocalCount)
        End If
        If ngcontrollers(index).Reapcount > 0 Then
            gridInfo.Rows.Add("", "Number of APs in Reap Mode:", ngcontrollers(index).Reapcount)
        End If
        If ngcontrollers(index).HReapcount > 0 Then
            gridInfo.Rows.Add("", "Number of APs in Flex Mode:", ngcontrollers(index).HReapcount)
        End If
        If ngcontrollers(index).SnifferCount > 0 Then
            gridInfo.Rows.Add("", "Number of APs in Sniffer Mode:", ngcontrollers(index).SnifferCount)
        End If
        If ngcontrollers(index).BridgeCount > 0 Then
            gridInfo.Rows.Add("", "Number of APs in Bridge Mode:", ngcontrollers(index).BridgeCount)
        End If
        If ngcontrollers(index).MonitorCount > 0 Then
            gridInfo.Rows.Add("", "Number of APs in Monitor Mode:", ngcontrollers(index).MonitorCount)
        End If
        If ngcontrollers(index).RogueDetectCount > 0 Then
            gridInfo.Rows.Add("", "Number of APs in Rogue Detection Mode:", ngcontrollers(index).RogueDetectCount)
        End If
        If ngcontrollers(index).APDisabledCount > 0 Then
            gridInfo.Rows.Add("", "Number of Disabled APs:", ngcontrollers(index).APDisabledCount)
        End If
        If ngcontrollers(index).RadioDisabledCount2 > 0 Then
            gridInfo.Rows.Add("", "Number of Disabled Radios 2.4 GHz:", ngcontrollers(index).RadioDisabledCount2)
        End If
        If ngcontrollers(index).RadioDisabledCount5 > 0 Then
            gridInfo.Rows.Add("", "Number of Disabled Radios 5.0 GHz:", ngcontrollers(index).RadioDisabledCount5)
        End If
        ' The same pattern applies here: these eight counters must match the eight individual rows
        ' below.
        If ngcontrollers(index).AutoRFPowerCount5 > 0 Or ngcontrollers(index).AutoRFChannelCount5 > 0 Or ngcontrollers(index).AutoRFPowerCount2 > 0 Or ngcontrollers(index).AutoRFChannelCount2 > 0 Or ngcontrollers(index).ManualChannelCount5 > 0 Or ngcontrollers(index).ManualPowerCount5 > 0 Or ngcontrollers(index).ManualChannelCount2 > 0 Or ngcontrollers(index).ManualPowerCount2 > 0 Then
            gridInfo.Rows.Add("RRM Configuration Mode: ")
            gridInfo.Rows(gridInfo.Rows.Count - 1).DefaultCellStyle.Font = New Font("Arial", 8, FontStyle.Bold)
        End If
        If ngcontrollers(index).AutoRFPowerCount5 > 0 Then
            gridInfo.Rows.Add("", "Number of Radios With AutoRF for Power 5Ghz:", ngcontrollers(index).AutoRFPowerCount5)
        End If
        If ngcontrollers(index).AutoRFChannelCount5 > 0 Then
            gridInfo.Rows.Add("", "Number of Radios with AutoRF for Channel 5Ghz:", ngcontrollers(index).AutoRFChannelCount5)
        End If
        If ngcontrollers(index).AutoRFPowerCount2 > 0 Then
            gridInfo.Rows.Add("", "Number of Radios With AutoRF for Power: 2.4Ghz", ngcontrollers(index).AutoRFPowerCount2)
        End If
        If ngcontrollers(index).AutoRFChannelCount2 > 0 Then
            gridInfo.Rows.Add("", "Number of Radios with AutoRF for Channel 2.4GHz:", ngcontrollers(index).AutoRFChannelCount2)
        End If
        If ngcontrollers(index).ManualChannelCount5 > 0 Then
            gridInfo.Rows.Add("", "Number of Radios with Manual Channel Selection 5GHz:", ngcontrollers(index).ManualChannelCount5)
        End If
        If ngcontrollers(index).ManualPowerCount5 > 0 Then
            gridInfo.Rows.Add("", "Number of Radios with Manual Power Selection 5GHz:", ngcontrollers(index).ManualPowerCount5)
        End If
        If ngcontrollers(index).ManualChannelCount2 > 0 Then
            gridInfo.Rows.Add("", "Number of Radios with Manual Channel Selection 2.4GHz:", ngcontrollers(index).ManualChannelCount2)
        End If
        If ngcontrollers(index).ManualPowerCount2 > 0 Then
            gridInfo.Rows.Add("", "Number of Radios with Manual Power Selection 2.4GHz:", ngcontrollers(index).ManualPowerCount2)
        End If
        ' The RRM settings rows are always added, whatever their values, unlike the count sections
        ' above.
        gridInfo.Rows.Add("RRM Configuration: ")
        gridInfo.Rows(gridInfo.Rows.Count - 1).DefaultCellStyle.Font = New Font("Arial", 8, FontStyle.Bold)
        gridInfo.Rows.Add("", "TX Power Threshold 2.4 Band:", ngcontrollers(index).PowerThreshold80211b)
        gridInfo.Rows.Add("", "TX Power Threshold 5 Band:", ngcontrollers(index).PowerThreshold80211a)
        gridInfo.Rows.Add("", "TPC Mode 2.4 Band:", ngcontrollers(index).PowerAssignamentMode80211b)
        gridInfo.Rows.Add("", "TPC Mode 5 Band:", ngcontrollers(index).PowerAssignamentMode80211a)
        gridInfo.Rows.Add("", "TPC Interval 2.4 Band:", ngcontrollers(index).PowerAssignamentInterval80211b)
        gridInfo.Rows.Add("", "TPC Interval 5 Band:", ngcontrollers(index).PowerAssignamentInterval80211a)
        gridInfo.Rows.Add("", "Channel Selection Interval 2.4 Band:", ngcontrollers(index).ChannelSelectionInterval80211b)
        gridInfo.Rows.Add("", "Channel Selection Interval 5 Band:", ngcontrollers(index).ChannelSelectionInterval80211a)
        gridInfo.Rows.Add("", "Channel Selection Mode 2.4 Band:", ngcontrollers(index).ChannelSelectionMode80211b)
        gridInfo.Rows.Add("", "Channel Selection Mode 5.0 Band:", ngcontrollers(index).ChannelSelectionMode80211a)
        ' All four min and max power rows, including the 5.0 band ones, are shown only when the
        ' 2.4 band maximum is non-zero.
        If ngcontrollers(index).maxTXPower80211b <> 0 Then
            gridInfo.Rows.Add("", "Max TX power 2.4 Band:", ngcontrollers(index).maxTXPower80211b)
            gridInfo.Rows.Add("", "Min TX power 2.4 Band:", ngcontrollers(index).minTXPower80211b)
            gridInfo.Rows.Add("", "Max TX power 5.0 Band:", ngcontrollers(index).maxTXPower80211a)
            gridInfo.Rows.Add("", "Min TX power 5.0 Band:", ngcontrollers(index).minTXPower80211a)
        End If
        gridInfo.Rows.Add("Data Rates 2.4 Band:")
        gridInfo.Rows(gridInfo.Rows.Count - 1).DefaultCellStyle.Font = New Font("Arial", 8, FontStyle.Bold)
        ' Once Band24DataRates holds any entry, each of the twelve rate keys below is looked up by
        ' its string, such as "5.5". The collection is therefore expected to contain all of them.
        If ngcontrollers(index).Band24DataRates.Count > 0 Then
            gridInfo.Rows.Add("", "1 Mbps:", ngcontrollers(index).Band24DataRates("1").state)
            gridInfo.Rows.Add("", "2 Mbps:", ngcontrollers(index).Band24DataRates("2").state)
            gridInfo.Rows.Add("", "5.5 Mbps:", ngcontrollers(index).Band24DataRates("5.5").state)
            gridInfo.Rows.Add("", "6 Mbps:", ngcontrollers(index).Band24DataRates("6").state)
            gridInfo.Rows.Add("", "9 Mbps:", ngcontrollers(index).Band24DataRates("9").state)
            gridInfo.Rows.Add("", "11 Mbps:", ngcontrollers(index).Band24DataRates("11").state)
            gridInfo.Rows.Add("", "12 Mbps:", ngcontrollers(index).Band24DataRates("12").state)
            gridInfo.Rows.Add("", "18 Mbps:", ngcontrollers(index).Band24DataRates("18").state)
            gridInfo.Rows.Add("", "24 Mbps:", ngcontrollers(index).Band24DataRates("24").state)
            gridInfo.Rows.Add("", "36 Mbps:", ngcontrollers(index).Band24DataRates("36").state)
            gridInfo.Rows.Add("", "48 Mbps:", ngcontrollers(index).Band24DataRates("48").state)
            gridInfo.Rows.Add("", "54 Mbps:", ngcontrollers(index).Band24DataRates("54").state)
        End If
        ' MCS rates follow the order of Band24MCSRates, and their rows are added even when the
        ' legacy rate block above was skipped.
        For Each rate As MCSrate In ngcontrollers(index).Band24MCSRates
            gridInfo.Rows.Add("", "MCS " & CStr(rate.rate), rate.state)
        Next
        ' The leading vbCrLf starts this heading on a new line inside its cell, which sets it
        ' apart from the 2.4 rates.
        gridInfo.Rows.Add(vbCrLf & "Data Rates 5.0 Band:")
        gridInfo.Rows(gridInfo.Rows.Count - 1).DefaultCellStyle.Font = New Font("Arial", 8, FontStyle.Bold)
        ' The 5 band looks up only the eight keys from 6 to 54 Mbps, so it needs no 1, 2, 5.5 or
        ' 11 entries.
        If ngcontrollers(index).Band5DataRates.Count > 0 Then
            gridInfo.Rows.Add("", "6 Mbps:", ngcontrollers(index).Band5DataRates("6").state)
            gridInfo.Rows.Add("", "9 Mbps:", ngcontrollers(index).Band5DataRates("9").state)
            gridInfo.Rows.Add("", "12 Mbps:", ngcontrollers(index).Band5DataRates("12").state)
            gridInfo.Rows.Add("", "18 Mbps:", ngcontrollers(index).Band5DataRates("18").state)
            gridInfo.Rows.Add("", "24 Mbps:", ngcontrollers(index).Band5DataRates("24").state)
            gridInfo.Rows.Add("", "36 Mbps:", ngcontrollers(index).Band5DataRates("36").state)
            gridInfo.Rows.Add("", "48 Mbps:", ngcontrollers(index).Band5DataRates("48").state)
            gridInfo.Rows.Add("", "54 Mbps:", ngcontrollers(index).Band5DataRates("54").state)
        End If
        For Each rate5 As MCSrate In ngcontrollers(index).Band5MCSRates
            gridInfo.Rows.Add("", "MCS " & CStr(rate5.rate), rate5.state)
        Next
        Dim ctrl As Control = gridInfo
        ShowInfoTab1(ctrl)
        ' Clears any selection in txtInfo and moves its caret to the start, so the box scrolls to
        ' the top after the report is shown.
        txtInfo.SelectionLength = 0
        txtInfo.SelectionStart = 0
        txtInfo.ScrollToCaret()
    End Sub

End Class
