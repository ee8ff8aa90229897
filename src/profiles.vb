''' <summary>
''' Shows each access point's radio profile states for two radio slots and works out predicted
''' PASSED/FAILED results from thresholds entered on the form. ShowValues rebuilds both grids from
''' MDIMain.CurrentConfigSet, adding one row per AP in list order: slot 0 goes to gridProfiles24 and
''' slot 1 goes to gridProfiles5. CalculatePredicted runs when btnRecalculate is clicked. It finds
''' each AP's cells by that same index, so ShowValues must have filled the grids first. It also
''' writes each result back into the shared slot objects, so other code reading the config set sees
''' the latest predictions.
''' </summary>
Public Class profiles
    ''' <summary>
    ''' Grid layout from the Rows.Add calls: column 0 name, 1 noise, 3 interference, 5 load and 7
    ''' coverage, each followed by its predicted column, so these indexes must move if that order
    ''' changes.
    ''' </summary>
    Const LOADP_COLUMN As Integer = 6
    Const NOISEP_COLUMN As Integer = 2
    Const INTERFERENCEP_COLUMN As Integer = 4
    Const COVERAGEP_COLUMN As Integer = 8

    ''' <summary>
    ''' Every branch below adds exactly one row per AP to each grid, which keeps row index equal to
    ''' AP index for the Rows(sIdx) styling here and in CalculatePredicted.
    ''' </summary>
    Public Sub ShowValues()

        'Clear the existing grids.
        gridProfiles24.Rows.Clear()
        ' Clearing first makes the row numbering start at 0 to match the AP index.
        gridProfiles5.Rows.Clear()

        'loop output AP and their neighbors
        Dim sIdx As Integer

        For sIdx = 0 To MDIMain.CurrentConfigSet.aps.Count - 1
            ' A disabled AP fills both grids here and skips the per-slot checks entirely.
            If MDIMain.CurrentConfigSet.aps(sIdx).AdminState = "Disabled" Then
                gridProfiles24.Rows.Add(MDIMain.CurrentConfigSet.aps(sIdx).name, "AP Disabled", "NA", "AP Disabled", "NA", "AP Disabled", "NA", "AP Disabled", "NA")
                gridProfiles24.Rows(sIdx).DefaultCellStyle.ForeColor = Color.Gray

                gridProfiles5.Rows.Add(MDIMain.CurrentConfigSet.aps(sIdx).name, "AP Disabled", "NA", "AP Disabled", "NA", "AP Disabled", "NA", "AP Disabled", "NA")
                gridProfiles5.Rows(sIdx).DefaultCellStyle.ForeColor = Color.Gray

            Else
                ' A radio that is down wins over a missing AdminState, so such a slot shows "Slot
                ' Disabled" rather than "No Radio".
                If MDIMain.CurrentConfigSet.aps(sIdx).slot(0).RadioUp = False Then
                    gridProfiles24.Rows.Add(MDIMain.CurrentConfigSet.aps(sIdx).name, "Slot Disabled", "NA", "Slot Disabled", "NA", "Slot Disabled", "NA", "Slot Disabled", "NA")
                    gridProfiles24.Rows(sIdx).DefaultCellStyle.ForeColor = Color.Gray
                Else
                    ' A slot whose AdminState was never set is treated as having no radio.
                    If IsNothing(MDIMain.CurrentConfigSet.aps(sIdx).slot(0).AdminState) = True Then
                        gridProfiles24.Rows.Add(MDIMain.CurrentConfigSet.aps(sIdx).name, "No Radio", "NA", "No Radio", "NA", "No Radio", "NA", "No Radio", "NA")
                        gridProfiles24.Rows(sIdx).DefaultCellStyle.ForeColor = Color.Gray
                    Else
                        ' Only this live-radio row keeps the default text color, and its "NA"
                        ' cells are placeholders that CalculatePredicted overwrites.
                        gridProfiles24.Rows.Add(MDIMain.CurrentConfigSet.aps(sIdx).name, MDIMain.CurrentConfigSet.aps(sIdx).slot(0).NoiseProfile, "NA", MDIMain.CurrentConfigSet.aps(sIdx).slot(0).InterferenceProfile, "NA", MDIMain.CurrentConfigSet.aps(sIdx).slot(0).LoadProfile, "NA", MDIMain.CurrentConfigSet.aps(sIdx).slot(0).CoverageProfile, "NA")
                    End If

                End If
                'gridProfiles5

                If MDIMain.CurrentConfigSet.aps(sIdx).slot(1).RadioUp = False Then
                    gridProfiles5.Rows.Add(MDIMain.CurrentConfigSet.aps(sIdx).name, "Slot Disabled", "NA", "Slot Disabled", "NA", "Slot Disabled", "NA", "Slot Disabled", "NA")
                    gridProfiles5.Rows(sIdx).DefaultCellStyle.ForeColor = Color.Gray
                Else
                    If IsNothing(MDIMain.CurrentConfigSet.aps(sIdx).slot(1).AdminState) = True Then
                        gridProfiles5.Rows.Add(MDIMain.CurrentConfigSet.aps(sIdx).name, "No Radio", "NA", "No Radio", "NA", "No Radio", "NA", "No Radio", "NA")
                        gridProfiles5.Rows(sIdx).DefaultCellStyle.ForeColor = Color.Gray
                    Else
                        gridProfiles5.Rows.Add(MDIMain.CurrentConfigSet.aps(sIdx).name, MDIMain.CurrentConfigSet.aps(sIdx).slot(1).NoiseProfile, "NA", MDIMain.CurrentConfigSet.aps(sIdx).slot(1).InterferenceProfile, "NA", MDIMain.CurrentConfigSet.aps(sIdx).slot(1).LoadProfile, "NA", MDIMain.CurrentConfigSet.aps(sIdx).slot(1).CoverageProfile, "NA")
                    End If
                End If
            End If
        Next

    End Sub
    ''' <summary>
    ''' Slot 0 writes into gridProfiles24 and any other slot number writes into gridProfiles5. Rows
    ''' for disabled APs or down radios are skipped, so they keep the text ShowValues gave them.
    ''' </summary>
    Public Sub CalculatePredicted(ByVal slot As Integer)
        'Service function to fill predicted calculations of the radio profiles

        Dim sIdx, z As Integer
        ' Shared by all four checks. A check that makes no decision leaves the color from the
        ' previous one in place.
        Dim zColor As Color
        ' Running total of clients in SNR buckets at or below the coverage threshold.
        Dim cov_counter As Object = 0

        ' Restored at the end of the method.
        Cursor.Current = Cursors.WaitCursor

        For sIdx = 0 To MDIMain.CurrentConfigSet.aps.Count - 1
            ' Or evaluates both sides, so slot(slot) is read even for disabled APs.
            If MDIMain.CurrentConfigSet.aps(sIdx).AdminState = "Disabled" Or MDIMain.CurrentConfigSet.aps(sIdx).slot(slot).RadioUp = False Then
                    'Continue to next AP
            Else
                'Calculate Load
                'Load = Utilization-TX + Utilization-RX
                If ((MDIMain.CurrentConfigSet.aps(sIdx).slot(slot).TXUtilization + MDIMain.CurrentConfigSet.aps(sIdx).slot(slot).RXUtilization) > numLoad.Value) Or _
                    (MDIMain.CurrentConfigSet.aps(sIdx).slot(slot).AttachedClients > numClientThreshold.Value) Then
                    ' Either condition fails the load check, and both use strict greater-than. For
                    ' example, TX 40 plus RX 35 gives 75, which fails against a limit of 70 and
                    ' passes against 75.
                    MDIMain.CurrentConfigSet.aps(sIdx).slot(slot).LoadProfileP = "FAILED"
                    zColor = Color.Red
                Else
                    MDIMain.CurrentConfigSet.aps(sIdx).slot(slot).LoadProfileP = "PASSED"
                    zColor = Color.Black
                End If
                'Put results into grid
                If slot = 0 Then
                    gridProfiles24.Rows(sIdx).Cells(LOADP_COLUMN).Value = MDIMain.CurrentConfigSet.aps(sIdx).slot(slot).LoadProfileP
                    gridProfiles24.Rows(sIdx).Cells(LOADP_COLUMN).Style.ForeColor = zColor
                Else
                    gridProfiles5.Rows(sIdx).Cells(LOADP_COLUMN).Value = MDIMain.CurrentConfigSet.aps(sIdx).slot(slot).LoadProfileP
                    gridProfiles5.Rows(sIdx).Cells(LOADP_COLUMN).Style.ForeColor = zColor
                End If
                'Noise Profile
                'if not in monitor mode
                If MDIMain.CurrentConfigSet.aps(sIdx).mode <> "Monitor" Then
                    'loop passing noise values
                    For z = 1 To MDIMain.CurrentConfigSet.aps(sIdx).slot(slot).ChannelNoise.Count
                        'if the channel the AP is operating in, compare the noise.
                        If MDIMain.CurrentConfigSet.aps(sIdx).slot(slot).Channel = MDIMain.CurrentConfigSet.aps(sIdx).slot(slot).ChannelNoise(z).channel_num Then
                            ' Only the first noise entry for the operating channel decides. For
                            ' example, -80 dBm against a threshold of -85 fails because -80 >=
                            ' -85. If the AP is in Monitor mode or no entry matches, NoiseProfileP
                            ' keeps whatever it already held and the color stays from the load
                            ' check.
                            If MDIMain.CurrentConfigSet.aps(sIdx).slot(slot).ChannelNoise(z).dbm >= numNoise.Value Then
                                MDIMain.CurrentConfigSet.aps(sIdx).slot(slot).NoiseProfileP = "FAILED"
                                zColor = Color.Red
                            Else
                                MDIMain.CurrentConfigSet.aps(sIdx).slot(slot).NoiseProfileP = "PASSED"
                                zColor = Color.Black
                            End If
                            ' Stops at the first match, so later entries for the same channel are
                            ' ignored.
                            Exit For
                        End If
                    Next
                End If
                'Put results into grid
                If slot = 0 Then
                    gridProfiles24.Rows(sIdx).Cells(NOISEP_COLUMN).Value = MDIMain.CurrentConfigSet.aps(sIdx).slot(slot).NoiseProfileP
                    gridProfiles24.Rows(sIdx).Cells(NOISEP_COLUMN).Style.ForeColor = zColor
                Else
                    gridProfiles5.Rows(sIdx).Cells(NOISEP_COLUMN).Value = MDIMain.CurrentConfigSet.aps(sIdx).slot(slot).NoiseProfileP
                    gridProfiles5.Rows(sIdx).Cells(NOISEP_COLUMN).Style.ForeColor = zColor
                End If

                'Interference Profile
                'if not in monitor mode
                If MDIMain.CurrentConfigSet.aps(sIdx).mode <> "Monitor" Then
                    'loop passing interference values
                    For z = 1 To MDIMain.CurrentConfigSet.aps(sIdx).slot(slot).ChannelInterference.Count
                        'if the channel the AP is operating in, compare the interference value.
                        If MDIMain.CurrentConfigSet.aps(sIdx).slot(slot).Channel = MDIMain.CurrentConfigSet.aps(sIdx).slot(slot).ChannelInterference(z).channel_num Then
                            ' Same rule as noise: a percentage at or above the threshold fails,
                            ' and no match leaves the previous value.
                            If MDIMain.CurrentConfigSet.aps(sIdx).slot(slot).ChannelInterference(z).percentage >= numInterference.Value Then
                                MDIMain.CurrentConfigSet.aps(sIdx).slot(slot).InterferenceProfileP = "FAILED"
                                zColor = Color.Red
                            Else
                                MDIMain.CurrentConfigSet.aps(sIdx).slot(slot).InterferenceProfileP = "PASSED"
                                zColor = Color.Black
                            End If
                            Exit For
                        End If
                    Next
                End If
                'Put results into grid
                If slot = 0 Then
                    gridProfiles24.Rows(sIdx).Cells(INTERFERENCEP_COLUMN).Value = MDIMain.CurrentConfigSet.aps(sIdx).slot(slot).InterferenceProfileP
                    gridProfiles24.Rows(sIdx).Cells(INTERFERENCEP_COLUMN).Style.ForeColor = zColor
                Else
                    gridProfiles5.Rows(sIdx).Cells(INTERFERENCEP_COLUMN).Value = MDIMain.CurrentConfigSet.aps(sIdx).slot(slot).InterferenceProfileP
                    gridProfiles5.Rows(sIdx).Cells(INTERFERENCEP_COLUMN).Style.ForeColor = zColor
                End If
                'Coverage
                zColor = Color.Black
                'if less than the minimum client threshold, coverage profile passses
                If MDIMain.CurrentConfigSet.aps(sIdx).slot(slot).AttachedClients >= numCoverageClient.Value Then
                    ' Reset for each AP, because the total is only meaningful per slot.
                    cov_counter = 0
                    'calculate SNR thresholds according to the controller tree
                    For z = 1 To MDIMain.CurrentConfigSet.aps(sIdx).slot(slot).SNRLevels.Count
                        'add up all the clients below the coverage SNR
                        If MDIMain.CurrentConfigSet.aps(sIdx).slot(slot).SNRLevels(z).dB <= numCoverage.Value Then
                            ' Counts clients from every bucket at or below the threshold, not only
                            ' the lowest one.
                            cov_counter += MDIMain.CurrentConfigSet.aps(sIdx).slot(slot).SNRLevels(z).Client_count
                        End If
                    Next
                    ' Only looks at the percentage once enough clients are below the threshold,
                    ' which keeps a single poor client on a small AP from failing it.
                    If cov_counter >= numCoverageClient.Value Then
                        'Check if there is a coverage failure by calculating the percentage above the SNR is below of all attached clients
                        If CLng((cov_counter * 100) / MDIMain.CurrentConfigSet.aps(sIdx).slot(slot).AttachedClients) >= numCoverageExceptionLevel.Value Then
                            'Client count below SNR threshold > than the exception level
                            MDIMain.CurrentConfigSet.aps(sIdx).slot(slot).CoverageProfileP = "FAILED"
                            ' Example: 20 attached clients with 5 below the SNR threshold gives
                            ' 5*100/20 = 25, which fails at an exception level of 25. CLng rounds
                            ' to the nearest whole number, so 1 of 3 becomes 33.
                            zColor = Color.Red
                        Else
                            'Pass
                            MDIMain.CurrentConfigSet.aps(sIdx).slot(slot).CoverageProfileP = "PASSED"
                        End If
                    Else
                        'cov_counter is the number of client below the SNR threshold, if not >= than the minimum client threshold, the coverage profile always passes
                        MDIMain.CurrentConfigSet.aps(sIdx).slot(slot).CoverageProfileP = "PASSED"
                    End If
                Else
                    ' With fewer attached clients than the minimum, coverage passes without
                    ' looking at SNR.
                    MDIMain.CurrentConfigSet.aps(sIdx).slot(slot).CoverageProfileP = "PASSED"
                End If
                'Put results into grid
                If slot = 0 Then
                    gridProfiles24.Rows(sIdx).Cells(COVERAGEP_COLUMN).Value = MDIMain.CurrentConfigSet.aps(sIdx).slot(slot).CoverageProfileP
                    gridProfiles24.Rows(sIdx).Cells(COVERAGEP_COLUMN).Style.ForeColor = zColor
                Else
                    gridProfiles5.Rows(sIdx).Cells(COVERAGEP_COLUMN).Value = MDIMain.CurrentConfigSet.aps(sIdx).slot(slot).CoverageProfileP
                    gridProfiles5.Rows(sIdx).Cells(COVERAGEP_COLUMN).Style.ForeColor = zColor
                End If
            End If
        Next
        ' Not reached if any step above throws, in which case the wait cursor stays.
        Cursor.Current = Cursors.Default
    End Sub

    Private Sub profiles_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        'Make sure the form return to Normal state when close so it will load next time in the same state
        If Me.WindowState = FormWindowState.Maximized Then
            ' Only a maximized window is changed, and a minimized one is left as it is.
            Me.WindowState = FormWindowState.Normal
        End If

    End Sub

    Private Sub profiles_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Explains to the user why predicted coverage can differ from the controller: the source
        ' config holds only aggregated client SNR data.
        lblNote.Text = "Note:" & vbNewLine & "Coverage Profile will not match exactly controller, sh run only have client aggregated data for SNR/RSSI"
    End Sub

    Private Sub profiles_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.SizeChanged
        ' Setting Width or Height here raises SizeChanged again, but the second pass finds the
        ' minimum already met and stops.
        If Me.Width < 997 Then
            Me.Width = 997
        End If
        If Me.Height < 480 Then
            Me.Height = 480
        End If

    End Sub

    Private Sub btnRecalculate_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRecalculate.Click
        ' The selected tab's Tag supplies the slot number, so only that tab's grid is
        ' recalculated. Val returns 0 for a Tag that does not start with a number, which selects
        ' slot 0.
        CalculatePredicted(Val(TabControl1.SelectedTab.Tag))
    End Sub

End Class
