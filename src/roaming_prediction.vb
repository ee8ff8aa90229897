' Predicts whether a client walking along a user-built path of APs would roam cleanly between each
' consecutive pair, using neighbor power data from the current configuration. The Shown handler
' fills lstAP with AP names, and double-clicking one appends an AP row (Tag holds its index in
' aps) plus an arrow row to gridRoaming, so AP rows and arrow rows alternate. CalculateRoaming
' walks each AP row against the AP row two below it and writes the verdict, time and powers into
' the arrow row between them. Double-clicking an AP row removes it together with its arrow row,
' and Button1 clears the path and restores default parameters.
Imports System.Runtime.InteropServices

Public Class roaming_prediction
    ''' <summary>
    ''' Counts every grid row, arrow rows included, so a path of n APs reports 2n.
    ''' </summary>
    Public ReadOnly Property RoamingRowsCount() As Integer
        Get
            Return gridRoaming.Rows.Count
        End Get
    End Property
    Private Sub lstAP_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstAP.DoubleClick
        Try
            If IsNothing(lstAP.SelectedIndex) = False Then
                Dim LoadApIndex As Integer
                ' The selected name is mapped back to an index in aps; that index, not the name,
                ' is what the grid row Tag stores and what CalculateRoaming reads.
                LoadApIndex = FindApByName(lstAP.SelectedItem, False)
                If LoadApIndex = -1 Then
                    ' We should never reach -1
                    ErrorBox.notify("Internal Error", "AP name not found in list double click", "Failed to find Ap by name in roaming prediction", "")
                    Exit Sub
                End If

                ' Only AP rows carry a Tag; arrow rows are skipped by the IsNothing test.
                For row = 0 To (gridRoaming.Rows.Count - 1)
                    If IsNothing(gridRoaming.Rows.Item(row).Tag) = False Then
                        If gridRoaming.Rows(row).Tag = LoadApIndex Then
                            ErrorBox.notify("Error", "Duplicated AP name", "Failed to add AP as it is already in the list", "")
                            ' AP names should be unique, otherwise double click to remove will fail
                            Exit Sub
                        End If
                    End If
                Next
                ' Add row to the path
                gridRoaming.Rows.Add(New Object() {MDIMain.CurrentConfigSet.aps(LoadApIndex).name, "", "", ""})
                ' The Tag must be set on the row just added, because CalculateRoaming and the
                ' double-click removal both identify AP rows by a non-empty Tag.
                gridRoaming.Rows(gridRoaming.Rows.Count - 1).Tag = LoadApIndex
                ' Adding row of arrows
                gridRoaming.Rows.Add(New Object() {"↓", "", "", ""})
                Exit Sub
            End If


        Catch ex As ExternalException
            ErrorBox.notify("Internal Error", "Error while  loading roaming prediction", "Please send config file to support@analyzer.example, and description of steps to reproduce", "")
        End Try
    End Sub

    Private Sub roaming_prediction_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The band index doubles as the slot index into each AP, so 0 selects slot 0 and 1 selects
        ' slot 1.
        cmdBand.SelectedIndex = 0 ' Default to 2.4
    End Sub

    Private Sub roaming_prediction_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        Try
            ' Names are added in aps order; lookups still go through FindApByName rather than list
            ' position.
            For al As Integer = 0 To MDIMain.CurrentConfigSet.aps.Count - 1
                lstAP.Items.Add(MDIMain.CurrentConfigSet.aps(al).name)

            Next
        Catch ex As ExternalException
            ErrorBox.notify("Internal Error", "Error while  loading roaming prediction", "Please send config file to support@analyzer.example, and description of steps to reproduce", "")
        End Try
    End Sub

    Public Sub CalculateRoaming()
        Try
            Dim al, Rx, Tx As Integer
            Dim Time, RXPower, TxPower, aNTxPower, aNRxPower, aNDistance, aNSlope, apTXPower As Double
            Dim bRoaming As String
            Dim result, line As Integer
            Dim Band As Integer = cmdBand.SelectedIndex
            Dim TxToRxDbm As Integer
            ' Four rows means two AP rows with their arrow rows, the minimum for one hop.
            If gridRoaming.Rows.Count < 4 Then
                MsgBox("Not enough APs to do calculation", MsgBoxStyle.OkOnly, "WLC Config Analyzer")
                Exit Sub
            End If


            ' Stopping at Count - 3 keeps line + 2 inside the grid; for an AP row at line, the
            ' destination AP is at line + 2 and the result goes into the arrow row at line + 1.
            ' The last AP has no successor and is not evaluated.
            For line = 0 To (gridRoaming.Rows.Count - 3)
                If IsNothing(gridRoaming.Rows(line).Tag) = False Then
                    Tx = gridRoaming.Rows(line).Tag
                    Rx = gridRoaming.Rows(line + 2).Tag
                    ' Values are reset each pass so a "Not a Neighbor" row shows zeros instead of
                    ' numbers left over from the previous hop.
                    aNDistance = 0
                    Time = 0
                    TxPower = 0
                    aNRxPower = 0
                    RXPower = 0
                    aNSlope = 0
                    aNRxPower = 0
                    ' A result of -1 means Tx was not found in Rx's neighbor data for this band;
                    ' otherwise it indexes Rx's nearPower list.
                    al = FindRXNeigh(Rx, Tx, Band)
                    If al = -1 Then
                        result = 3
                        bRoaming = "Not a Neighbor"
                    Else
                        Select Case Band
                            Case 0
                                TxToRxDbm = MDIMain.CurrentConfigSet.aps(Rx).slot(0).nearPower(al)
                                apTXPower = 46
                            Case 1
                                TxToRxDbm = MDIMain.CurrentConfigSet.aps(Rx).slot(1).nearPower(al)
                                apTXPower = 52.6
                        End Select
                        aNDistance = Math.Abs(CInt(MDIMain.CurrentConfigSet.aps(Tx).slot(Band).TXPowerLevels(1)) - TxToRxDbm)
                        aNTxPower = CDbl(MDIMain.CurrentConfigSet.aps(Rx).slot(Band).TXPowerLevels(MDIMain.CurrentConfigSet.aps(Rx).slot(Band).Power)) - apTXPower
                        aNRxPower = CDbl(MDIMain.CurrentConfigSet.aps(Tx).slot(Band).TXPowerLevels(MDIMain.CurrentConfigSet.aps(Tx).slot(Band).Power)) - apTXPower
                        ' Since aNRxPower already subtracts apTXPower from the same power level,
                        ' the slope reduces to (apTXPower - aNDistance) / 100. Example: band 0,
                        ' aNDistance 66 gives (46 - 66) / 100 = -0.2.
                        aNSlope = ((CDbl(MDIMain.CurrentConfigSet.aps(Tx).slot(Band).TXPowerLevels(MDIMain.CurrentConfigSet.aps(Tx).slot(Band).Power)) - aNDistance) - aNRxPower) / 100
                        ' Powers are interpolated linearly along a 0 to 100 path, with the
                        ' intersection measured from the source AP. Example: Tx level 20 gives
                        ' aNRxPower -26, so with intersection 20 TxPower = -26 + (-0.2 × 20) =
                        ' -30; Rx level 17 gives aNTxPower -29, so RXPower = -29 + (-0.2 × 80) =
                        ' -45.
                        TxPower = aNRxPower + (aNSlope * CDbl(numIntersection.Value))
                        RXPower = aNTxPower + (aNSlope * CDbl(100 - numIntersection.Value))
                        result = 1
                        bRoaming = "OK"
                        If MDIMain.CurrentConfigSet.aps(Rx).slot(Band).Channel = MDIMain.CurrentConfigSet.aps(Tx).slot(Band).Channel Then
                            If (Math.Abs(RXPower - TxPower)) < 19 Then
                                result = 2
                                bRoaming = "Same Channel, and power diff < 19"
                            End If
                        Else
                            ' With the numbers above the channels differ, TxPower -30 is above
                            ' -70, and RXPower - TxPower = -15 is under the default 10, so the hop
                            ' is marked yellow.
                            If TxPower > -70 Then
                                If RXPower - TxPower < CDbl(numDiffHigh.Value) Then
                                    result = 2
                                    bRoaming = "From AP > -70, Destination AP not " & numDiffHigh.Value & " dBm better at intersection point"
                                End If
                            Else
                                If RXPower - TxPower < CDbl(numDiffLow.Value) Then
                                    result = 2
                                    bRoaming = "From AP < -70, Destination AP not " & numDiffLow.Value & " dBm better"
                                End If
                            End If
                        End If
                        ' This check runs last, so a weak source signal overrides any earlier OK
                        ' or warning verdict.
                        If TxPower < -67 Then
                            result = 3
                            bRoaming = "Not valid second candidate, signal lower than -67 dBm"
                        End If
                        ' Time is the dB drop from the source AP's start power to the
                        ' intersection, divided by attenuation and then by walking speed. Example:
                        ' |-26 - (-30)| / 3 / 1.4 ≈ 0.95.
                        Time = Math.Abs(aNRxPower - TxPower) / CDbl(numAttenuation.Value)
                        Time /= CDbl(numWalkingSpeed.Value)
                    End If
                    gridRoaming.Rows(line + 1).Cells(1).Value = bRoaming
                    gridRoaming.Rows(line + 1).Cells(2).Value = Time
                    gridRoaming.Rows(line + 1).Cells(3).Value = TxPower
                    gridRoaming.Rows(line + 1).Cells(4).Value = RXPower
                    gridRoaming.AutoResizeRow(line + 1)
                    ' Colours follow result: 1 green, 2 yellow, 3 red.
                    Select Case result
                        Case 1
                            gridRoaming.Rows(line + 1).DefaultCellStyle.BackColor = Color.LightGreen 'OK
                        Case 2
                            gridRoaming.Rows(line + 1).DefaultCellStyle.BackColor = Color.LightYellow 'Same channel
                        Case 3
                            gridRoaming.Rows(line + 1).DefaultCellStyle.BackColor = Color.Red 'Failed
                    End Select
                End If
            Next
        Catch ex As ExternalException
            ErrorBox.notify("Internal Error", "Error while  loading roaming prediction", "Please send config file to support@analyzer.example, and description of steps to reproduce", "")
        End Try
    End Sub

    Private Sub btnCalculate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCalculate.Click
        CalculateRoaming()
    End Sub

    Private Sub gridRoaming_CellDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles gridRoaming.CellDoubleClick
        Try
            ' Clicks on the header row report RowIndex -1 and are ignored.
            If IsNothing(e.RowIndex) = False And e.RowIndex > -1 Then
                ' Only AP rows carry a Tag, so double-clicking an arrow row does nothing.
                If IsNothing(gridRoaming.Rows(e.RowIndex).Tag) = False Then
                    ' Remove row and the row of arrows
                    gridRoaming.Rows.Remove(gridRoaming.Rows(e.RowIndex))
                    ' After the first removal the AP's arrow row has shifted up to the same index,
                    ' so removing at e.RowIndex again deletes it and keeps the AP/arrow
                    ' alternation intact.
                    gridRoaming.Rows.Remove(gridRoaming.Rows(e.RowIndex))

                End If
            End If
        Catch ex As ExternalException
            ErrorBox.notify("Internal Error", "Error while  loading roaming prediction", "Please send config file to support@analyzer.example, and description of steps to reproduce", "")
        End Try
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Clears the whole path and restores the same parameter defaults used on load.
        gridRoaming.Rows.Clear()
        cmdBand.SelectedIndex = 0
        numWalkingSpeed.Value = 1.4D
        numAttenuation.Value = 3
        numDiffHigh.Value = 10
        numDiffLow.Value = 5
        numIntersection.Value = 20
    End Sub
End Class
