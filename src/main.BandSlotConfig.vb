' These methods turn the controller and access point data held in the form's collections into the
' shared info views. Each grid view calls ClearInfoGrid first, adds its own columns to gridInfo,
' sets lblInfo to a title, appends rows read from ngcontrollers, aps or controllers, and hands
' gridInfo to ShowInfoTab1 as its final step. ShowAPRadioInfoSlot works differently: it builds a
' tab-aligned text report in txtInfo and hands that control to ShowInfoTab1. Because every grid
' view adds its columns afresh, the clear call comes first in each grid method, ahead of any
' column or row.
Imports System.Text.RegularExpressions
Partial Public Class main
  Inherits System.Windows.Forms.Form

#Region " Varaibles & Dynamic Controls "
#End Region

  ''' <summary>
  ''' Lists the radio resource settings of the ngcontrollers entry at index, one label and value per
  ''' row. Values go into the grid unformatted, so each cell shows the property's own value. An
  ''' index outside ngcontrollers throws before ShowInfoTab1 is reached.
  ''' </summary>
  Public Sub ShowNGRFConfig(ByVal index As Integer)
    ClearInfoGrid()
    ' These are three unnamed columns: a blank spacer, the label and the value. This view never
    ' sets ColumnHeadersVisible, unlike showBand5Config.
    gridInfo.Columns.Add("colgridInfodata", "")
    gridInfo.Columns.Add("colgridInfodata2", "")
    gridInfo.Columns.Add("colgridInfodata3", "")
    lblInfo.Text = "RRM Configuration"

    ' Properties ending in 80211b feed the 2.4 Band rows and those ending in 80211a feed the 5
    ' Band rows.
    gridInfo.Rows.Add("", "TX Power Threshold 2.4 Band", ngcontrollers(index).PowerThreshold80211b)
    gridInfo.Rows.Add("", "TPC Mode 2.4 Band", ngcontrollers(index).PowerAssignamentMode80211b)
    gridInfo.Rows.Add("", "TPC Interval 2.4 Band", ngcontrollers(index).PowerAssignamentInterval80211b)
    gridInfo.Rows.Add("", "TPC Min TX Power 2.4 Band", ngcontrollers(index).minTXPower80211b)
    gridInfo.Rows.Add("", "TPC Max TX Power 2.4 Band", ngcontrollers(index).maxTXPower80211b)
    gridInfo.Rows.Add("", "TX Power Threshold 5 Band", ngcontrollers(index).PowerThreshold80211a)
    gridInfo.Rows.Add("", "TPC Mode 5 Band", ngcontrollers(index).PowerAssignamentMode80211a)
    gridInfo.Rows.Add("", "TPC Interval 5 Band", ngcontrollers(index).PowerAssignamentInterval80211a)
    gridInfo.Rows.Add("", "TPC Min TX Power 5 Band", ngcontrollers(index).minTXPower80211a)
    gridInfo.Rows.Add("", "TPC Max TX Power 5 Band", ngcontrollers(index).maxTXPower80211a)
    gridInfo.Rows.Add("", "Channel Selection Interval 2.4 Band", ngcontrollers(index).ChannelSelectionInterval80211b)
    gridInfo.Rows.Add("", "Channel Selection Mode 2.4 Band", ngcontrollers(index).ChannelSelectionMode80211b)
    gridInfo.Rows.Add("", "Channel DCA Sensitivity 2.4 Band", ngcontrollers(index).DCALevel24)
    gridInfo.Rows.Add("", "Channel Set 2.4 Band", ngcontrollers(index).ChannelSet24)

    gridInfo.Rows.Add("", "Channel DCA Contribution 2.4 Band", ngcontrollers(index).ChannelSelectionContributors80211b)
    gridInfo.Rows.Add("", "Channel Selection Interval 5 Band", ngcontrollers(index).ChannelSelectionInterval80211a)
    gridInfo.Rows.Add("", "Channel Selection Mode 5.x Band", ngcontrollers(index).ChannelSelectionMode80211a)
    gridInfo.Rows.Add("", "Channel DCA Sensitivity 5.x Band", ngcontrollers(index).DCALevel5)
    gridInfo.Rows.Add("", "Channel Set 5.x Band", ngcontrollers(index).ChannelSet5)
    gridInfo.Rows.Add("", "Channel DCA Contribution 5.x Band", ngcontrollers(index).ChannelSelectionContributors80211a)

    ' The voice and data coverage labels are identical for both bands. Only the enable row heading
    ' each group says which band follows, so the two groups must stay in this order and next to
    ' their headings.
    gridInfo.Rows.Add("", "Coverage Threshold 2.4 Band", ngcontrollers(index).CHDEnable24)
    gridInfo.Rows.Add("", "Coverage Threshold Voice Packet Count", ngcontrollers(index).CHDVoicePacketCount24)
    gridInfo.Rows.Add("", "Coverage Threshold Voice Packet Percentage", ngcontrollers(index).CHDVoicePacketPercentage24)
    gridInfo.Rows.Add("", "Coverage Threshold Voice Packet RSSI", ngcontrollers(index).CHDVoicePacketRSSI24)
    gridInfo.Rows.Add("", "Coverage Threshold Data Packet Count", ngcontrollers(index).CHDDataPacketCount24)
    gridInfo.Rows.Add("", "Coverage Threshold Data Packet Percentage", ngcontrollers(index).CHDDataPacketPercentage24)
    gridInfo.Rows.Add("", "Coverage Threshold Data Packet RSSI", ngcontrollers(index).CHDDataPacketRSSI24)


    gridInfo.Rows.Add("", "Coverage Threshold 5.x Band", ngcontrollers(index).CHDEnable5)
    gridInfo.Rows.Add("", "Coverage Threshold Voice Packet Count", ngcontrollers(index).CHDVoicePacketCount5)
    gridInfo.Rows.Add("", "Coverage Threshold Voice Packet Percentage", ngcontrollers(index).CHDVoicePacketPercentage5)
    gridInfo.Rows.Add("", "Coverage Threshold Voice Packet RSSI", ngcontrollers(index).CHDVoicePacketRSSI5)
    gridInfo.Rows.Add("", "Coverage Threshold Data Packet Count", ngcontrollers(index).CHDDataPacketCount5)
    gridInfo.Rows.Add("", "Coverage Threshold Data Packet Percentage", ngcontrollers(index).CHDDataPacketPercentage5)
    gridInfo.Rows.Add("", "Coverage Threshold Data Packet RSSI", ngcontrollers(index).CHDDataPacketRSSI5)

    ' The interval rows take their 2.4 values from the 11b-suffixed properties and their 5.x
    ' values from the 11a-suffixed ones.
    gridInfo.Rows.Add("", "Monitor Mode 2.4 Band", ngcontrollers(index).MonitorMode24)
    gridInfo.Rows.Add("", "Monitor Mode Channels 2.4 Band", ngcontrollers(index).MonitorChannels24)
    gridInfo.Rows.Add("", "RRM Discovery Type 2.4 Band", ngcontrollers(index).RRMDiscovery24)
    gridInfo.Rows.Add("", "Coverage Interval  2.4 Band", ngcontrollers(index).IntervalCoverage11b)
    gridInfo.Rows.Add("", "Load Interval  2.4 Band", ngcontrollers(index).IntervalLoad11b)
    gridInfo.Rows.Add("", "Signal Interval  2.4 Band", ngcontrollers(index).IntervalSignal11b)
    gridInfo.Rows.Add("", "Noise Interval  2.4 Band", ngcontrollers(index).IntervalNoise11b)
    gridInfo.Rows.Add("", "Monitor Mode 5.x Band", ngcontrollers(index).MonitorMode5)
    gridInfo.Rows.Add("", "Monitor Mode Channels 5.x  Band", ngcontrollers(index).MonitorChannels5)
    gridInfo.Rows.Add("", "RRM Discovery Type 5.x  Band", ngcontrollers(index).RRMDiscovery5)
    gridInfo.Rows.Add("", "Coverage Interval  5.x  Band", ngcontrollers(index).IntervalCoverage11a)
    gridInfo.Rows.Add("", "Load Interval  5.x  Band", ngcontrollers(index).IntervalLoad11a)
    gridInfo.Rows.Add("", "Signal Interval  5.x  Band", ngcontrollers(index).IntervalSignal11a)
    gridInfo.Rows.Add("", "Noise Interval  5.x  Band", ngcontrollers(index).IntervalNoise11a)

    ShowInfoTab1(gridInfo)
  End Sub

  ''' <summary>
  ''' Shows the 2.4 band network settings of one ngcontrollers entry. Flag properties become
  ''' "Enabled" or "Disabled" text. The 11b network state, beacon interval, EDCA and bandwidth
  ''' figures are shown as stored. Each legacy rate and each MCS rate then gets its own row.
  ''' </summary>
  Public Sub showBand24Config(ByVal index As Integer)
    ClearInfoGrid()


    gridInfo.Columns.Add("colgridInfodata", "")
    gridInfo.Columns.Add("colgridInfodata2", "")
    gridInfo.Columns.Add("colgridInfodata3", "")


    lblInfo.Text = "2.4 Network Configuration"

    gridInfo.Rows.Add("", "11b network state", ngcontrollers(index).Network80211b)
    ' IIf returns Object, so CStr turns the chosen literal into the string placed in the cell.
    gridInfo.Rows.Add("", "11g Support", CStr(IIf(ngcontrollers(index).Network80211g, "Enabled", "Disabled")))
    gridInfo.Rows.Add("", "11n Supprt", CStr(IIf(ngcontrollers(index).Networ2411nSupport, "Enabled", "Disabled")))
    gridInfo.Rows.Add("", "Beacon Interval", ngcontrollers(index).Band24BeaconInterval)
    gridInfo.Rows.Add("", "DTPC", CStr(IIf(ngcontrollers(index).Band24DTPC, "Enabled", "Disabled")))
    gridInfo.Rows.Add("", "TSM", CStr(IIf(ngcontrollers(index).Band24TSM, "Enabled", "Disabled")))
    gridInfo.Rows.Add("", "Expedited Bandwidth", CStr(IIf(ngcontrollers(index).Band24ExpeditedBandwidth, "Enabled", "Disabled")))
    gridInfo.Rows.Add("", "EDCA", ngcontrollers(index).Band24Edca)
    gridInfo.Rows.Add("", "Voice Call Admission", CStr(IIf(ngcontrollers(index).Voice24ACM, "Enabled", "Disabled")))
    gridInfo.Rows.Add("", "Voice CAC Max RF BW", ngcontrollers(index).Voice24MaxBandwidth)
    gridInfo.Rows.Add("", "Voice Res. Roaming BW", ngcontrollers(index).Voice24ReservedBandwidth)
    gridInfo.Rows.Add("", "Voice Load CAC", CStr(IIf(ngcontrollers(index).Voice24LoadBasedCAC, "Enabled", "Disabled")))
    ' This heading row passes only two values, so its value cell stays empty. It marks the start
    ' of the rate rows that follow.
    gridInfo.Rows.Add("", "Data Rates")
    For Each r As rate In ngcontrollers(index).Band24DataRates
      ' The speed is joined to the unit with no space, so a speed of 11 shows as "11mbps".
      gridInfo.Rows.Add("", r.speed & "mbps", r.state)
    Next
    For Each r As MCSrate In ngcontrollers(index).Band24MCSRates
      gridInfo.Rows.Add("", r.rate, r.state)
    Next

    ShowInfoTab1(gridInfo)
  End Sub

  ''' <summary>
  ''' Builds one row for every WLAN in slots 0 and 1 of every AP in aps. Each WLAN id is resolved
  ''' through the wlans of the controller named by the AP's controllerID. The AP group name comes
  ''' from that same controller's ApGroupsList at the AP's ApGroupID.
  ''' </summary>
  Public Sub ShowSummarySlotWlans()
    ClearInfoGrid()
    Dim myWlan As wlan
    ' The loop runs from 0 to 6, which gives the seven columns that the header assignments below
    ' fill in.
    For i As Integer = 0 To 6
      gridInfo.Columns.Add("colgridInfodata" & i, "")
    Next

    gridInfo.Columns(0).HeaderText = "AP"
    gridInfo.Columns(1).HeaderText = "Slot"
    gridInfo.Columns(2).HeaderText = "AP Group"
    gridInfo.Columns(3).HeaderText = "WLAN ID"
    gridInfo.Columns(4).HeaderText = "WLAN Profile"
    gridInfo.Columns(5).HeaderText = "SSID"
    gridInfo.Columns(6).HeaderText = "Wlan Status"
    gridInfo.ColumnHeadersVisible = True

    lblInfo.Text = "WLANs per Slot summary"

    For Each a As ap In aps
      ' Only slot indexes 0 and 1 are read, so any further slot on an AP never appears in this
      ' summary.
      For index As Integer = 0 To 1
        ' A slot whose WLANList is Nothing is skipped, so it adds no rows.
        If a.slot(index).WLANList IsNot Nothing Then
          For Each id As Integer In a.slot(index).WLANList
            myWlan = controllers.Item(a.controllerID).wlans(id)
            ' The slot column shows the loop index itself, 0 or 1. Status is mapped to Enabled or
            ' Disabled text.
            gridInfo.Rows.Add(a.name, index, controllers.Item(a.controllerID).ApGroupsList(a.ApGroupID).name, myWlan.id, myWlan.profile, myWlan.ssid, IIf(myWlan.status, "Enabled", "Disabled"))
          Next
        End If
      Next
    Next

    ShowInfoTab1(gridInfo)

  End Sub

  ''' <summary>
  ''' Lists the WLANs assigned to one radio slot of the AP at index in aps. Each WLAN id is resolved
  ''' through the wlans of the AP's own controller.
  ''' </summary>
  Public Sub ShowSlotWlans(ByVal index As Integer, ByVal slot As Integer)
    ClearInfoGrid()
    Dim myWlan As wlan

    ' The loop runs from 0 to 3, which gives the four columns for ID, profile, SSID and status.
    For i As Integer = 0 To 3
      gridInfo.Columns.Add("colgridInfodata" & i, "")
    Next

    gridInfo.Columns(0).HeaderText = "WLAN ID"
    gridInfo.Columns(1).HeaderText = "WLAN Profile"
    gridInfo.Columns(2).HeaderText = "SSID"
    gridInfo.Columns(3).HeaderText = "WLAN Status"
    gridInfo.ColumnHeadersVisible = True

    lblInfo.Text = "AP: " & aps(index).name & " - WLANs per Radio Slot:" & slot

    For Each id As Integer In aps(index).slot(slot).WLANList
      myWlan = controllers.Item(aps(index).controllerID).wlans(id)

      ' Status goes into the cell exactly as stored, not mapped to Enabled or Disabled as in the
      ' summary view.
      gridInfo.Rows.Add(myWlan.id, myWlan.profile, myWlan.ssid, myWlan.status)
    Next

    ShowInfoTab1(gridInfo)
  End Sub

  ''' <summary>
  ''' Mirrors showBand24Config for the 5.x band. Two differences: the 11a network state is rendered
  ''' as Enabled or Disabled text, and column headers are made visible.
  ''' </summary>
  Public Sub showBand5Config(ByVal index As Integer)
    ClearInfoGrid()

    gridInfo.Columns.Add("colgridInfodata", "")
    gridInfo.Columns.Add("colgridInfodata2", "")
    gridInfo.Columns.Add("colgridInfodata3", "")
    gridInfo.ColumnHeadersVisible = True

    lblInfo.Text = "5.x Network Configuration"

    gridInfo.Rows.Add("", "11a network state", CStr(IIf(ngcontrollers(index).Network80211a, "Enabled", "Disabled")))
    gridInfo.Rows.Add("", "11n Supprt", CStr(IIf(ngcontrollers(index).Networ511nSupport, "Enabled", "Disabled")))
    gridInfo.Rows.Add("", "Beacon Interval", ngcontrollers(index).Band5BeaconInterval)
    gridInfo.Rows.Add("", "DTPC", CStr(IIf(ngcontrollers(index).Band5DTPC, "Enabled", "Disabled")))
    gridInfo.Rows.Add("", "TSM", CStr(IIf(ngcontrollers(index).Band5TSM, "Enabled", "Disabled")))
    gridInfo.Rows.Add("", "Expedited Bandwidth", CStr(IIf(ngcontrollers(index).Band5ExpeditedBandwidth, "Enabled", "Disabled")))
    gridInfo.Rows.Add("", "EDCA", ngcontrollers(index).Band5Edca)
    gridInfo.Rows.Add("", "Voice Call Admission", CStr(IIf(ngcontrollers(index).Voice5ACM, "Enabled", "Disabled")))
    gridInfo.Rows.Add("", "Voice CAC Max RF BW", ngcontrollers(index).Voice5MaxBandwidth)
    gridInfo.Rows.Add("", "Voice Res. Roaming BW", ngcontrollers(index).Voice5ReservedBandwidth)
    gridInfo.Rows.Add("", "Voice Load CAC", CStr(IIf(ngcontrollers(index).Voice5LoadBasedCAC, "Enabled", "Disabled")))

    gridInfo.Rows.Add("", "Data Rates")

    For Each r As rate In ngcontrollers(index).Band5DataRates
      gridInfo.Rows.Add("", r.speed & "mbps", r.state)
    Next
    For Each r As MCSrate In ngcontrollers(index).Band5MCSRates
      gridInfo.Rows.Add("", r.rate, r.state)
    Next

    ShowInfoTab1(gridInfo)
  End Sub

  ''' <summary>
  ''' Writes a plain-text report of one AP radio slot into txtInfo by repeated concatenation. Tabs
  ''' line the values up in columns. The report covers radio state, supported power levels, profile
  ''' results, per-channel interference and noise, and nearby APs.
  ''' </summary>
  Public Sub ShowAPRadioInfoSlot(ByVal index As Integer, ByVal slot As Integer)

    lblInfo.Text = "AP: " & aps(index).name & " Slot " & slot & " Details"

    ' This uses assignment rather than appending, so the report replaces whatever txtInfo held
    ' before.
    txtInfo.Text = aps(index).slot(slot).BandString & " Radio" & vbCrLf & vbCrLf
    txtInfo.Text = txtInfo.Text & "--------------------------------------------------" & vbCrLf
    txtInfo.Text = txtInfo.Text & "Radio Type: " & vbTab & vbTab & aps(index).slot(slot).RadioType & vbCrLf
    txtInfo.Text = txtInfo.Text & "Band: " & vbTab & vbTab & vbTab & aps(index).slot(slot).Band & vbCrLf
    txtInfo.Text = txtInfo.Text & "Current Channel: " & vbTab & vbTab & aps(index).slot(slot).Channel & vbCrLf
    txtInfo.Text = txtInfo.Text & "Current Admin Status: " & vbTab & aps(index).slot(slot).AdminState & vbCrLf
    txtInfo.Text = txtInfo.Text & "Current Operational Status: " & vbTab & aps(index).slot(slot).OpState & vbCrLf
    txtInfo.Text = txtInfo.Text & "Current TX Power level: " & vbTab & aps(index).slot(slot).Power & vbCrLf
    ' The channel width and extension channel lines are written only when their strings are
    ' non-empty.
    If (aps(index).slot(slot).ChannelWidth <> "") Then
      txtInfo.Text = txtInfo.Text & "Channel Width: " & vbTab & aps(index).slot(slot).ChannelWidth & vbCrLf
    End If
    If (aps(index).slot(slot).ExtensionChannel <> "") Then
      txtInfo.Text = txtInfo.Text & "Extension Channel: " & vbTab & aps(index).slot(slot).ExtensionChannel & vbCrLf
    End If

    ' TXPowerLevels is indexed from 1 to Count. The first level shares the label's line and the
    ' rest are indented below it. For example, a Count of 3 puts level 1 beside the label and
    ' levels 2 and 3 on their own lines.
    If aps(index).slot(slot).TXPowerLevels.Count > 0 Then
      txtInfo.Text = txtInfo.Text & "Supported Power Levels:" & vbTab & aps(index).slot(slot).TXPowerLevels(1) & " dBm" & vbCrLf
      For i As Integer = 2 To aps(index).slot(slot).TXPowerLevels.Count
        txtInfo.Text = txtInfo.Text & vbTab & vbTab & vbTab & aps(index).slot(slot).TXPowerLevels(i) & " dBm" & vbCrLf
      Next
    End If

    txtInfo.Text = txtInfo.Text & vbCrLf
    txtInfo.Text = txtInfo.Text & "802.11 Profiles" & vbCrLf
    txtInfo.Text = txtInfo.Text & "--------------------------------------------------" & vbCrLf

    txtInfo.Text = txtInfo.Text & "Noise: " & vbTab & vbTab & vbTab & aps(index).slot(slot).NoiseProfile & vbCrLf & "Interference: " & vbTab & vbTab & aps(index).slot(slot).InterferenceProfile & vbCrLf
    txtInfo.Text = txtInfo.Text & "Coverage: " & vbTab & vbTab & aps(index).slot(slot).CoverageProfile & vbCrLf & "Load:" & vbTab & vbTab & vbTab & aps(index).slot(slot).LoadProfile & vbCrLf

    txtInfo.Text = txtInfo.Text & vbCrLf
    txtInfo.Text = txtInfo.Text & "802.11 Profiles Details" & vbCrLf
    txtInfo.Text = txtInfo.Text & "--------------------------------------------------" & vbCrLf

    txtInfo.Text = txtInfo.Text & "Interference Values: " & vbCrLf
    ' ChannelInterference and ChannelNoise are also read from 1 to Count. When either is empty,
    ' only its heading and a blank line are written.
    For i As Integer = 1 To aps(index).slot(slot).ChannelInterference.Count
      txtInfo.Text += "Channel: " & vbTab & aps(index).slot(slot).ChannelInterference(i).channel_num & " " & vbTab & vbTab & aps(index).slot(slot).ChannelInterference(i).percentage & "%"
      txtInfo.Text += vbCrLf
    Next
    txtInfo.Text += vbCrLf

    txtInfo.Text = txtInfo.Text & "Noise Values: " & vbCrLf
    For i As Integer = 1 To aps(index).slot(slot).ChannelNoise.Count
      txtInfo.Text += "Channel: " & vbTab & aps(index).slot(slot).ChannelNoise(i).channel_num & " " & vbTab & vbTab & aps(index).slot(slot).ChannelNoise(i).dbm & " dBm"
      txtInfo.Text += vbCrLf
    Next
    txtInfo.Text += vbCrLf

    txtInfo.Text = txtInfo.Text & "Nearby Aps: " & vbCrLf
    ' The nearMac, nearChannel and nearPower lists are read from index 0 with the same i. Entry i
    ' of each list describes the same neighbouring AP, and the loop length comes from nearMac
    ' alone.
    For i As Integer = 0 To aps(index).slot(slot).nearMac.Count - 1
      txtInfo.Text += "Mac: " & vbTab & aps(index).slot(slot).nearMac(i) & _
          vbTab & "Channel:" & aps(index).slot(slot).nearChannel(i) & vbTab & vbTab & "Power:" & aps(index).slot(slot).nearPower(i)
      txtInfo.Text += vbCrLf
    Next

    ShowInfoTab1(txtInfo)
  End Sub


  ''' <summary>
  ''' Clears the grid and sets the title only. It then shows gridInfo with no columns or rows added
  ''' here, so the view holds whatever ClearInfoGrid leaves behind.
  ''' </summary>
  Public Sub ShowRFSTatsSummary(ByVal slot As Integer)
    ClearInfoGrid()
    lblInfo.Text = "RF Stats Summary"
    ShowInfoTab1(gridInfo)
  End Sub

#Region " Common Controls"
#End Region

End Class
