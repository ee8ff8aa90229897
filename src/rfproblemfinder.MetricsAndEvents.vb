' Holds the helpers and event handlers for the form that tunes thresholds and shows RF metrics per
' access point and per group. The helpers fold RFHealth records together: CopyMinMetric keeps
' per-field minimums, AverageMetric keeps running sums, SelectWorstMetric picks the lowest score
' of one record, and IsValidHealth range-checks a record. On load, the trackbars get their
' defaults before the labels are written, so the labels show those defaults. Button1 runs
' CalculateIndex on tabs 0 and 1 and CalculateHealth on the other tabs, then ShowValues. The two
' grids share the same hide-column, show-all and copy-to-clipboard behaviour.
Partial Public Class rfproblemfinder
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Lowers each of nine group fields to the AP's value when the AP's is smaller, leaving Health
    ''' and SideChannel untouched; the group's starting value acts as a ceiling, so it only ends up
    ''' as the true minimum if it starts at or above every AP's value.
    ''' </summary>
    Private Sub CopyMinMetric(ByRef APhealth As RFHealth, ByRef GroupRFHealth As RFHealth)
        If GroupRFHealth.NeighborCoChannel > APhealth.NeighborCoChannel Then GroupRFHealth.NeighborCoChannel = APhealth.NeighborCoChannel
        If GroupRFHealth.NeighborChannelUtilzation > APhealth.NeighborChannelUtilzation Then GroupRFHealth.NeighborChannelUtilzation = APhealth.NeighborChannelUtilzation
        If GroupRFHealth.NoiseSameChannel > APhealth.NoiseSameChannel Then GroupRFHealth.NoiseSameChannel = APhealth.NoiseSameChannel
        If GroupRFHealth.NoiseSideChannel > APhealth.NoiseSideChannel Then GroupRFHealth.NoiseSideChannel = APhealth.NoiseSideChannel
        If GroupRFHealth.InterferenceSameChannel > APhealth.InterferenceSameChannel Then GroupRFHealth.InterferenceSameChannel = APhealth.InterferenceSameChannel
        If GroupRFHealth.InterferenceSideChannel > APhealth.InterferenceSideChannel Then GroupRFHealth.InterferenceSideChannel = APhealth.InterferenceSideChannel
        If GroupRFHealth.LowSNRClients > APhealth.LowSNRClients Then GroupRFHealth.LowSNRClients = APhealth.LowSNRClients
        If GroupRFHealth.RadioUtilization > APhealth.RadioUtilization Then GroupRFHealth.RadioUtilization = APhealth.RadioUtilization
        If GroupRFHealth.PDA > APhealth.PDA Then GroupRFHealth.PDA = APhealth.PDA

    End Sub

    ''' <summary>
    ''' Adds all eleven fields, including Health and SideChannel, into the group; no division
    ''' happens here, so after n calls each group field holds a total (e.g. 70 + 90 = 160), not a
    ''' mean.
    ''' </summary>
    Private Sub AverageMetric(ByRef APhealth As RFHealth, ByRef GroupRFHealth As RFHealth)
        GroupRFHealth.NeighborCoChannel += APhealth.NeighborCoChannel
        GroupRFHealth.NeighborChannelUtilzation += APhealth.NeighborChannelUtilzation
        GroupRFHealth.NoiseSameChannel += APhealth.NoiseSameChannel
        GroupRFHealth.NoiseSideChannel += APhealth.NoiseSideChannel
        GroupRFHealth.InterferenceSameChannel += APhealth.InterferenceSameChannel
        GroupRFHealth.InterferenceSideChannel += APhealth.InterferenceSideChannel
        GroupRFHealth.LowSNRClients += APhealth.LowSNRClients
        GroupRFHealth.RadioUtilization += APhealth.RadioUtilization
        GroupRFHealth.PDA += APhealth.PDA
        GroupRFHealth.Health += APhealth.Health
        GroupRFHealth.SideChannel += APhealth.SideChannel

    End Sub

    ''' <summary>
    ''' Checks fields in a fixed order and returns at the first out-of-range one, so later fields
    ''' are not looked at; NeighborCoChannel, NeighborChannelUtilzation and Health are never
    ''' checked. The return type is undeclared, so the TriState comes back as Object.
    ''' </summary>
    Private Function IsValidHealth(ByRef RFHealth As RFHealth)
        ' NoiseSameChannel is the only field this function changes: it is clamped into 0..100
        ' (e.g. 130 becomes 100, -5 becomes 0), but the record is still reported invalid.
        If RFHealth.NoiseSameChannel > 100 Then
            RFHealth.NoiseSameChannel = 100
            Return TriState.False
        ElseIf RFHealth.NoiseSameChannel < 0 Then
            RFHealth.NoiseSameChannel = 0
            Return TriState.False
        ElseIf RFHealth.NoiseSideChannel > 100 Or RFHealth.NoiseSideChannel < 0 Then
            Return TriState.False
        ElseIf RFHealth.InterferenceSameChannel > 100 Or RFHealth.InterferenceSameChannel < 0 Then
            Return TriState.False
        ElseIf RFHealth.InterferenceSideChannel > 100 Or RFHealth.InterferenceSideChannel < 0 Then
            Return TriState.False
        ElseIf RFHealth.LowSNRClients > 100 Or RFHealth.LowSNRClients < 0 Then
            Return TriState.False
        ElseIf RFHealth.PDA > 100 Or RFHealth.PDA < 0 Then
            Return TriState.False
        ElseIf RFHealth.RadioUtilization > 100 Or RFHealth.RadioUtilization < 0 Then
            Return TriState.False
        ElseIf RFHealth.SideChannel > 100 Or RFHealth.SideChannel < 0 Then
            Return TriState.False
        Else
            Return TriState.True
        End If

    End Function

    ''' <summary>
    ''' Writes into health the lowest of eight fields: NeighborCoChannel through LowSNRClients, plus
    ''' RadioUtilization. PDA, SideChannel and Health are not compared. For example, fields of 90,
    ''' 80, 75, 60 and 85 give 60.
    ''' </summary>
    Private Sub SelectWorstMetric(ByRef health As Integer, ByRef RFHealth As RFHealth)
        health = RFHealth.NeighborCoChannel

        If health > RFHealth.NeighborChannelUtilzation Then health = RFHealth.NeighborChannelUtilzation
        If health > RFHealth.NoiseSameChannel Then health = RFHealth.NoiseSameChannel
        If health > RFHealth.NoiseSideChannel Then health = RFHealth.NoiseSideChannel
        If health > RFHealth.InterferenceSameChannel Then health = RFHealth.InterferenceSameChannel
        If health > RFHealth.InterferenceSideChannel Then health = RFHealth.InterferenceSideChannel
        If health > RFHealth.LowSNRClients Then health = RFHealth.LowSNRClients

        If health > RFHealth.RadioUtilization Then health = RFHealth.RadioUtilization
    End Sub

    ''' <summary>
    ''' Restoring Normal state before close keeps the size that the AP tab's axis rescaling depends
    ''' on.
    ''' </summary>
    Private Sub rfproblemfinder_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If (Me.WindowState = FormWindowState.Maximized) Then  'needed as AP tab will rescale the axis.
            Me.WindowState = FormWindowState.Normal
        End If
    End Sub

    Private Sub rfproblemfinder_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        ' Appends the current config set's name to the designer caption, so the window shows which
        ' configuration the results belong to.
        Me.Text = Me.Text + "For: " + MDIMain.CurrentConfigSet.Text
        ' Defaults must be set before updateScrooLabels, because the labels read the trackbar
        ' values.
        SetDefaultValues()
        updateScrooLabels()
        TabControl1.SelectedIndex = 0
        ' These end labels show each trackbar's Minimum and Maximum, not its current value, so
        ' they only need setting once.
        lblChannelUTLower.Text = trkWorstChannelUT.Minimum
        lblChannelUTUpper.Text = trkWorstChannelUT.Maximum
        lblOnChannelMaxLower.Text = trkAPonChannelMax.Minimum
        lblOnChannelMaxUpper.Text = trkAPonChannelMax.Maximum
        lblOnChannelMinLower.Text = trkAPonChannelMin.Minimum
        lblOnChannelMinUpper.Text = trkAPonChannelMin.Maximum
    End Sub

    Private Sub HideColumnToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles HideColumnToolStripMenuItem.Click
        ' CurrentCellAddress.X is -1 when the grid has no current cell; the check stops a Columns
        ' lookup at -1.
        If grdRFGBG.CurrentCellAddress.X > -1 Then grdRFGBG.Columns().Item(grdRFGBG.CurrentCellAddress.X).Visible = False
    End Sub

    Private Sub ShowDefaultViewToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles ShowDefaultViewToolStripMenuItem.Click
        Dim i As Integer
        ' Makes every column visible again, undoing any number of hide-column clicks.
        For i = 0 To grdRFGBG.Columns.Count - 1
            grdRFGBG.Columns().Item(i).Visible = True
        Next
    End Sub

    Private Sub ToolStripMenuItem9_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripMenuItem9.Click
        ' A selection is required to start the copy, but SelectAll then widens it, so the whole
        ' grid goes to the clipboard, not just the selected cells.
        If (Me.grdRFGBG.GetCellCount(DataGridViewElementStates.Selected) > 0) Then
            Try
                ' Add the selection to the clipboard.
                Me.grdRFGBG.SelectAll()
                ' Header text is always included, so the pasted table keeps column names even when
                ' only data cells were selected.
                Me.grdRFGBG.ClipboardCopyMode = DataGridViewClipboardCopyMode.EnableAlwaysIncludeHeaderText
                Clipboard.SetDataObject(Me.grdRFGBG.GetClipboardContent())
            Catch ex As System.Runtime.InteropServices.ExternalException
                ErrorBox.notify("Internal Error", "Error while copying information to clipboard", "Please send config file to support-team@mail.example, and description of steps to reproduce", "") 'copy error
            End Try
        End If

    End Sub

    Private Sub ToolStripMenuItem1_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripMenuItem1.Click
        ' Same hide-current-column behaviour as for grdRFGBG, applied to grdRFGA.
        If grdRFGA.CurrentCellAddress.X > -1 Then grdRFGA.Columns().Item(grdRFGA.CurrentCellAddress.X).Visible = False
    End Sub

    Private Sub ToolStripMenuItem2_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripMenuItem2.Click
        Dim i As Integer
        For i = 0 To grdRFGA.Columns.Count - 1
            grdRFGA.Columns().Item(i).Visible = True
        Next
    End Sub


    ''' <summary>
    ''' Same copy-whole-grid-with-headers behaviour as for grdRFGBG, applied to grdRFGA.
    ''' </summary>
    Private Sub ToolStripMenuItem3_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripMenuItem3.Click
        If (Me.grdRFGA.GetCellCount(DataGridViewElementStates.Selected) > 0) Then
            Try
                ' Add the selection to the clipboard.
                Me.grdRFGA.SelectAll()
                Me.grdRFGA.ClipboardCopyMode = DataGridViewClipboardCopyMode.EnableAlwaysIncludeHeaderText
                Clipboard.SetDataObject(Me.grdRFGA.GetClipboardContent())
            Catch ex As System.Runtime.InteropServices.ExternalException
                ErrorBox.notify("Internal Error", "Error while copying information to clipboard", "Please send config file to support-team@mail.example, and description of steps to reproduce", "") 'copy error
            End Try
        End If
    End Sub


    Private Sub TabControl1_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles TabControl1.SelectedIndexChanged
        ' Tabs 0 and 1 use the index thresholds and the other tabs use the health thresholds; this
        ' is the same split that Button1_Click_1 uses to choose a calculation.
        If TabControl1.SelectedIndex = 0 Or TabControl1.SelectedIndex = 1 Then
            gBoxRFIndex.Visible = True
            gBoxRFHealth.Visible = False
        Else
            ' The health group box is moved onto the index box's position, so the two share one
            ' screen slot and only one shows at a time.
            gBoxRFHealth.Left = gBoxRFIndex.Left
            gBoxRFHealth.Top = gBoxRFIndex.Top
            gBoxRFIndex.Visible = False
            gBoxRFHealth.Visible = True
        End If

    End Sub

    Private Sub Button1_Click_1(sender As System.Object, e As System.EventArgs) Handles Button1.Click
        If TabControl1.SelectedIndex = 0 Or TabControl1.SelectedIndex = 1 Then
            CalculateIndex()
        Else
            CalculateHealth()
        End If
        ' ShowValues runs after either calculation, so the tab's display reflects the result just
        ' computed.
        Call ShowValues()
    End Sub

    Private Sub trkAPonChannelMax_Scroll(sender As System.Object, e As System.EventArgs) Handles trkAPonChannelMax.Scroll
        updateScrooLabels()
    End Sub

    Private Sub trkAPonChannelMin_Scroll(sender As System.Object, e As System.EventArgs) Handles trkAPonChannelMin.Scroll
        updateScrooLabels()
    End Sub

    Private Sub trkWorstChannelUT_Scroll(sender As System.Object, e As System.EventArgs) Handles trkWorstChannelUT.Scroll
        updateScrooLabels()
    End Sub


    ''' <summary>
    ''' TrackBar.Value throws ArgumentOutOfRangeException if a value lies outside that bar's
    ''' Minimum..Maximum, so these defaults must stay inside the ranges set on each trackbar.
    ''' </summary>
    Private Sub SetDefaultValues()
        trkAPonChannelMax.Value = -44
        trkAPonChannelMin.Value = -80
        trkWorstChannelUT.Value = 60
        trkNoiseMax.Value = -50
        trkNoiseMin.Value = -95
        trkInterferenceMax.Value = -50
        trkInterferenceMin.Value = -100
        trkMinClientCount.Value = 5
        trkPDAMaxDC.Value = 40
    End Sub

    Private Sub cmdDefaults_Click(sender As System.Object, e As System.EventArgs) Handles cmdDefaults.Click
        ' Setting Value in code does not raise the Scroll event, so the labels have to be
        ' refreshed here explicitly.
        SetDefaultValues()
        updateScrooLabels()
    End Sub

    ''' <summary>
    ''' Rebuilds all nine threshold labels from the current trackbar values. Every Scroll handler
    ''' calls it, so the whole set is rewritten even when only one bar moved.
    ''' </summary>
    Sub updateScrooLabels()
        lblWorstCU.Text = "Above this channel utilization is full impact: " & trkWorstChannelUT.Value & "%"
        lblAPonChannelMaxThreshold.Text = "Above this neighbor is full impact: " & trkAPonChannelMax.Value
        lblAPonChannelMinThreshold.Text = "Bellow this, impact is ignored: " & trkAPonChannelMin.Value
        lblInterferenceMax.Text = "Above this Interference is full impact:" & trkInterferenceMax.Value
        lblInterferenceMin.Text = "Below this Interference is ignored:" & trkInterferenceMin.Value
        lblNoiseMax.Text = "Above this Noise is full impact:" & trkNoiseMax.Value
        lblNoiseMin.Text = "Below this Noise is ignored:" & trkNoiseMin.Value
        lblMinClientCount.Text = "Min Client to Evaluate:" & trkMinClientCount.Value
        lblPDAMaxDC.Text = "Above this Persistence Device is full impact:" & trkPDAMaxDC.Value
    End Sub

    ''' <summary>
    ''' The noise and interference bars share the same label refresh as the channel bars.
    ''' </summary>
    Private Sub trkNoiseMin_Scroll(sender As System.Object, e As System.EventArgs) Handles trkNoiseMin.Scroll
        updateScrooLabels()
    End Sub

    Private Sub trkInterferenceMax_Scroll(sender As System.Object, e As System.EventArgs) Handles trkInterferenceMax.Scroll
        updateScrooLabels()
    End Sub

    Private Sub trkInterferenceMin_Scroll(sender As System.Object, e As System.EventArgs) Handles trkInterferenceMin.Scroll
        updateScrooLabels()
    End Sub

    Private Sub trkNoiseMax_Scroll(sender As System.Object, e As System.EventArgs) Handles trkNoiseMax.Scroll
        updateScrooLabels()
    End Sub
End Class
