''' <summary>
''' Shows one access point's details as plain text in a form. ShowAP finds the AP by name through
''' FindApByName, and if the name is missing it reports this in a message box and stops. Otherwise
''' it fills txtInfo with the AP's identity fields and then, for slots 0 and 1 that have a radio
''' type, the radio settings, utilization, interference, noise and any persistent devices, before
''' showing the form. The close button closes the form; the load and text-changed handlers do
''' nothing.
''' </summary>
Public Class apinfo

    Private Sub apinfo_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
    End Sub
    Public Sub ShowAP(ByVal apname As String)
        Dim apnum As Integer
        ' Passes False for legacycode, so with no controllers loaded the lookup uses FindIndex
        ' over aps rather than the scan that stops at an empty name.
        apnum = FindApByName(apname, False)
        If apnum = -1 Then
            MsgBox(" AP name not found", MsgBoxStyle.Exclamation, "WLC Config Analyzer")
            Exit Sub
        End If
        Dim currentap As ap
        currentap = MDIMain.CurrentConfigSet.aps(apnum)

        ' The first assignment replaces any text from an earlier call, so calling ShowAP again
        ' shows only the new AP.
        txtInfo.Text = "AP Name: " & vbTab & vbTab & currentap.name & vbCrLf
        txtInfo.Text = txtInfo.Text & "Ethernet Mac: " & vbTab & currentap.ethmac & vbCrLf
        txtInfo.Text = txtInfo.Text & "Radio Mac: " & vbTab & currentap.radiomac & vbCrLf
        txtInfo.Text = txtInfo.Text & "Model: " & vbTab & vbTab & currentap.model & vbCrLf
        txtInfo.Text = txtInfo.Text & "Serial: " & vbTab & vbTab & currentap.serial & vbCrLf
        txtInfo.Text = txtInfo.Text & "Admin State: " & vbTab & currentap.AdminState & vbCrLf
        txtInfo.Text = txtInfo.Text & "IP Address: " & vbTab & currentap.ipaddress & vbCrLf
        txtInfo.Text = txtInfo.Text & vbCrLf

        ' Only slots 0 and 1 are shown; a slot with an empty RadioType is skipped entirely.
        For j = 0 To 1 'slot
            If currentap.slot(j).RadioType <> "" Then
                txtInfo.Text = txtInfo.Text & "Slot: " & CStr(j)
                txtInfo.Text = txtInfo.Text & "  Radio type:" & vbTab & currentap.slot(j).RadioType & vbCrLf
                txtInfo.Text = txtInfo.Text & "  Admin State:" & vbTab & currentap.slot(j).AdminState & vbCrLf
                txtInfo.Text = txtInfo.Text & "  Op State:" & vbTab & vbTab & currentap.slot(j).OpState & vbCrLf
                txtInfo.Text = txtInfo.Text & "  Antenna Type:" & vbTab & currentap.slot(j).AntennaType & vbCrLf
                txtInfo.Text = txtInfo.Text & "  Antenna Gain:" & vbTab & currentap.slot(j).Gain & vbCrLf
                txtInfo.Text = txtInfo.Text & "  Diversity:" & vbTab & currentap.slot(j).Diversity & vbCrLf
                txtInfo.Text = txtInfo.Text & "  Power:" & vbTab & CStr(currentap.slot(j).Power) & vbCrLf
                txtInfo.Text = txtInfo.Text & "  Channel:" & vbTab & CStr(currentap.slot(j).Channel) & vbCrLf
                txtInfo.Text = txtInfo.Text & "  Power Levels:" & vbTab
                ' Each power level is followed by ", ", so the line ends with a trailing
                ' separator; an empty list leaves only the label.
                For Each item In currentap.slot(j).TXPowerLevels
                    txtInfo.Text = txtInfo.Text & item & ", "
                Next
                txtInfo.Text = txtInfo.Text & vbCrLf
                txtInfo.Text = txtInfo.Text & "  Attached Clients:" & vbTab & CStr(currentap.slot(j).AttachedClients) & vbCrLf
                txtInfo.Text = txtInfo.Text & "  TX utilization:" & vbTab & CStr(currentap.slot(j).TXUtilization) & vbCrLf
                txtInfo.Text = txtInfo.Text & "  RX utilization:" & vbTab & CStr(currentap.slot(j).RXUtilization) & vbCrLf
                txtInfo.Text = txtInfo.Text & "  Total utilization:" & vbTab & CStr(currentap.slot(j).TotalUtilization) & vbCrLf
                txtInfo.Text = txtInfo.Text & "  Channel Interference:" & vbTab
                Dim p As ChannnelInterference
                ' Each entry is assigned to a ChannnelInterference variable so its channel number
                ' and percentage can be read.
                For Each q In currentap.slot(j).ChannelInterference
                    p = q
                    txtInfo.Text = txtInfo.Text & CStr(p.Channel_Num) & " " & CStr(p.percentage) & "%, "
                Next
                txtInfo.Text = txtInfo.Text & vbCrLf
                txtInfo.Text = txtInfo.Text & "  Channel Noise:" & vbTab
                Dim p1 As ChannnelNoise
                For Each q In currentap.slot(j).ChannelNoise
                    p1 = q
                    txtInfo.Text = txtInfo.Text & CStr(p1.Channel_Num) & " " & CStr(p1.dBm) & " dBm, "
                Next
                ' The noise line gets no line break of its own; the break comes from this
                ' persistent devices block or from the pair of line breaks after it.
                If currentap.slot(j).PersistentDevices.Count > 0 Then
                    txtInfo.Text = txtInfo.Text & vbCrLf
                    txtInfo.Text = txtInfo.Text & "  Persistent Devices:" & vbTab
                    Dim q2 As CleanAirDevice
                    For Each q1 As CleanAirDevice In currentap.slot(j).PersistentDevices
                        q2 = q1
                        txtInfo.Text = txtInfo.Text & q2.ClassType & " " & CStr(q2.Channel) & " Ch, "
                    Next
                End If
                ' Ends the slot's block with a blank line to separate it from the next slot.
                txtInfo.Text = txtInfo.Text & vbCrLf & vbCrLf
            End If
        Next
        ' The form is shown only after all the text is built, and not at all when the name was not
        ' found.
        Me.Show()

    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub txtInfo_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtInfo.TextChanged

    End Sub
End Class
