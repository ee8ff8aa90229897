' Builds one EPPlus worksheet per radio band that lists each access point's radio settings and RF
' statistics from MDIMain.CurrentConfigSet. A header row is written first. The code then walks
' every AP, turns the chosen slot's channel and power into display text, and writes one row per AP
' that has that radio. Column positions are fixed numbers shared between the header and the two
' data branches, so all three places must change together.
Partial Module report1
    ''' <summary>
    ''' pack must expose Workbook.Worksheets as an EPPlus package does. slot is used both to index
    ''' each AP's slot collection and to choose the sheet name.
    ''' </summary>
    Public Sub APRFSummarySheet(pack, slot)
        'Summary of AP Radio
        Dim row As Integer
        Dim chan As String
        Dim power As String

        Dim sheetName As String
        ' Only slot 0 gets the 2.4GHz name; every other value, not just 1, gets the 5GHz name.
        If slot = 0 Then
            sheetName = "APs RF Summary-2.4GHz"
        Else
            sheetName = "APs RF Summary-5GHz"
        End If


        ' The sheet is added straight into the package's workbook, so nothing is returned to the
        ' caller.
        Dim oSheet As OfficeOpenXml.ExcelWorksheet = pack.Workbook.Worksheets.Add(sheetName)

        ' Row 1 holds the headers, and AP rows start at row 2.
        row = 1
        ' The widened columns are Name, Radio Mac, Controller, Noise Prof and Interference Prof,
        ' the columns most likely to hold long text.
        oSheet.Column(1).Width = 20
        oSheet.Column(3).Width = 20
        oSheet.Column(4).Width = 20
        oSheet.Column(22).Width = 20
        oSheet.Column(23).Width = 20

        ' Each header's column number here must match the column the data branches below write for
        ' that field.
        oSheet.Cells(row, 1).Value = "Name"
        oSheet.Cells(row, 2).Value = "Mode"
        oSheet.Cells(row, 3).Value = "Radio Mac"
        oSheet.Cells(row, 4).Value = "Controller"
        oSheet.Cells(row, 5).Value = "Slot"
        oSheet.Cells(row, 6).Value = "Channel"
        oSheet.Cells(row, 7).Value = "RF Health"
        oSheet.Cells(row, 8).Value = "RF Index"
        oSheet.Cells(row, 9).Value = "RX-SOP"
        oSheet.Cells(row, 10).Value = "CCA"
        oSheet.Cells(row, 11).Value = "TX Power"
        oSheet.Cells(row, 12).Value = "RX Neighbors"
        oSheet.Cells(row, 13).Value = "TX Neighbors"
        oSheet.Cells(row, 14).Value = "Highest RX Neighbor"
        oSheet.Cells(row, 15).Value = "Highest RX Neigh. On Channel"
        oSheet.Cells(row, 16).Value = "Lowest RX Neighbor"
        oSheet.Cells(row, 17).Value = "On Channel Neighbor Count"
        oSheet.Cells(row, 18).Value = "CH Util %"
        oSheet.Cells(row, 19).Value = "CH TX Util %"
        oSheet.Cells(row, 20).Value = "CH RX Util %"
        oSheet.Cells(row, 21).Value = "Client Count"
        oSheet.Cells(row, 22).Value = "Noise Prof"
        oSheet.Cells(row, 23).Value = "Interference Prof"
        ' Columns 24 to 33 run from SNR 45 down to SNR 0 in steps of 5, and they are filled only
        ' for radios with exactly ten SNR levels.
        oSheet.Cells(row, 24).Value = "Clients SNR 45"
        oSheet.Cells(row, 25).Value = "SNR 40"
        oSheet.Cells(row, 26).Value = "SNR 35"
        oSheet.Cells(row, 27).Value = "SNR 30"
        oSheet.Cells(row, 28).Value = "SNR 25"
        oSheet.Cells(row, 29).Value = "SNR 20"
        oSheet.Cells(row, 30).Value = "SNR 15"
        oSheet.Cells(row, 31).Value = "SNR 10"
        oSheet.Cells(row, 32).Value = "SNR 5"
        oSheet.Cells(row, 33).Value = "SNR 0"
        row += 1
        ' The loop reads shared state on MDIMain rather than parameters, so the sheet reflects
        ' whatever config set is current when it is called.
        For x As Integer = 0 To (MDIMain.CurrentConfigSet.aps.Count - 1)
            ' An up radio shows its channel and power, with a trailing asterisk for each one set
            ' automatically. For example, channel 36 with AutoRFChannel and power 3 without
            ' AutoRFPower gives "36*" and "3".
            If MDIMain.CurrentConfigSet.aps(x).slot(slot).RadioUp = True Then
                chan = CStr(MDIMain.CurrentConfigSet.aps(x).slot(slot).Channel)
                power = CStr(MDIMain.CurrentConfigSet.aps(x).slot(slot).Power)
                ' Val also returns 0 for text that does not start with a number, so such a channel
                ' is likewise shown as "Down", and power is overwritten to match.
                If Val(chan) = 0 Then
                    chan = "Down"
                    power = "Down"
                Else
                    If MDIMain.CurrentConfigSet.aps(x).slot(slot).AutoRFChannel = True Then
                        chan = chan & "*"
                    End If
                    If MDIMain.CurrentConfigSet.aps(x).slot(slot).AutoRFPower = True Then
                        power = power & "*"
                    End If
                End If
            Else
                ' A radio that is not up but has a RadioType is treated as present but switched
                ' off. An empty RadioType means the AP has no radio in this slot.
                If MDIMain.CurrentConfigSet.aps(x).slot(slot).RadioType <> "" Then
                    chan = "Disabled"
                    power = "Disabled"
                Else
                    chan = "No Radio"
                    power = "N/A"
                End If
            End If
            ' APs marked "No Radio" produce no row at all, whereas "Down" and "Disabled" radios
            ' are still listed.
            If chan <> "No Radio" Then
                ' Both branches write the same columns 1 to 23. Only this branch adds the SNR
                ' columns, so a radio with any other number of levels gets blank SNR cells.
                If MDIMain.CurrentConfigSet.aps(x).slot(slot).SNRLevels.Count = 10 Then
                    oSheet.Cells(row, 1).Value = MDIMain.CurrentConfigSet.aps(x).name
                    oSheet.Cells(row, 2).Value = MDIMain.CurrentConfigSet.aps(x).mode
                    oSheet.Cells(row, 3).Value = MDIMain.CurrentConfigSet.aps(x).radiomac
                    oSheet.Cells(row, 4).Value = MDIMain.CurrentConfigSet.aps(x).controller
                    ' This is the slot number passed in, not a value read from the AP.
                    oSheet.Cells(row, 5).Value = slot
                    oSheet.Cells(row, 6).Value = chan
                    oSheet.Cells(row, 7).Value = MDIMain.CurrentConfigSet.aps(x).slot(slot).RFHealth.Health
                    oSheet.Cells(row, 8).Value = MDIMain.CurrentConfigSet.aps(x).slot(slot).RFIndex
                    ' An empty rxop or cca string is shown as "NA". IIf evaluates both arguments
                    ' before choosing, unlike If.
                    oSheet.Cells(row, 9).Value = IIf(MDIMain.CurrentConfigSet.aps(x).slot(slot).rxop <> "", MDIMain.CurrentConfigSet.aps(x).slot(slot).rxop, "NA")
                    oSheet.Cells(row, 10).Value = IIf(MDIMain.CurrentConfigSet.aps(x).slot(slot).cca <> "", MDIMain.CurrentConfigSet.aps(x).slot(slot).cca, "NA")
                    oSheet.Cells(row, 11).Value = power
                    oSheet.Cells(row, 12).Value = MDIMain.CurrentConfigSet.aps(x).slot(slot).nearMac.Count
                    oSheet.Cells(row, 13).Value = MDIMain.CurrentConfigSet.aps(x).slot(slot).seeme.Count
                    ' A value equal to -128 shows as "NA". Any other value is converted with CStr,
                    ' so the cell holds text rather than a number. For example, -67 becomes the
                    ' string "-67".
                    oSheet.Cells(row, 14).Value = IIf(MDIMain.CurrentConfigSet.aps(x).slot(slot).HighestRX = -128, "NA", CStr(MDIMain.CurrentConfigSet.aps(x).slot(slot).HighestRX))
                    oSheet.Cells(row, 15).Value = IIf(MDIMain.CurrentConfigSet.aps(x).slot(slot).HighestRXonChannel = -128, "NA", CStr(MDIMain.CurrentConfigSet.aps(x).slot(slot).HighestRXonChannel))
                    ' LowestRX uses the opposite value, 128, as its "NA" case.
                    oSheet.Cells(row, 16).Value = IIf(MDIMain.CurrentConfigSet.aps(x).slot(slot).LowestRX = 128, "NA", CStr(MDIMain.CurrentConfigSet.aps(x).slot(slot).LowestRX))
                    ' A zero on-channel count is shown as "NA", so this column never shows 0.
                    oSheet.Cells(row, 17).Value = IIf(MDIMain.CurrentConfigSet.aps(x).slot(slot).NeighOnChannelCount = 0, "NA", CStr(MDIMain.CurrentConfigSet.aps(x).slot(slot).NeighOnChannelCount))
                    oSheet.Cells(row, 18).Value = MDIMain.CurrentConfigSet.aps(x).slot(slot).TotalUtilization
                    oSheet.Cells(row, 19).Value = MDIMain.CurrentConfigSet.aps(x).slot(slot).TXUtilization
                    oSheet.Cells(row, 20).Value = MDIMain.CurrentConfigSet.aps(x).slot(slot).RXUtilization
                    oSheet.Cells(row, 21).Value = MDIMain.CurrentConfigSet.aps(x).slot(slot).AttachedClients
                    oSheet.Cells(row, 22).Value = MDIMain.CurrentConfigSet.aps(x).slot(slot).NoiseProfile
                    oSheet.Cells(row, 23).Value = MDIMain.CurrentConfigSet.aps(x).slot(slot).InterferenceProfile
                    ' The collection is read in reverse: Item(10) fills the SNR 45 column and
                    ' Item(1) the SNR 0 column, so levels must be stored in ascending SNR order.
                    oSheet.Cells(row, 24).Value = MDIMain.CurrentConfigSet.aps(x).slot(slot).SNRLevels.Item(10).Client_Count
                    oSheet.Cells(row, 25).Value = MDIMain.CurrentConfigSet.aps(x).slot(slot).SNRLevels.Item(9).Client_Count
                    oSheet.Cells(row, 26).Value = MDIMain.CurrentConfigSet.aps(x).slot(slot).SNRLevels.Item(8).Client_Count
                    oSheet.Cells(row, 27).Value = MDIMain.CurrentConfigSet.aps(x).slot(slot).SNRLevels.Item(7).Client_Count
                    oSheet.Cells(row, 28).Value = MDIMain.CurrentConfigSet.aps(x).slot(slot).SNRLevels.Item(6).Client_Count
                    oSheet.Cells(row, 29).Value = MDIMain.CurrentConfigSet.aps(x).slot(slot).SNRLevels.Item(5).Client_Count
                    oSheet.Cells(row, 30).Value = MDIMain.CurrentConfigSet.aps(x).slot(slot).SNRLevels.Item(4).Client_Count
                    oSheet.Cells(row, 31).Value = MDIMain.CurrentConfigSet.aps(x).slot(slot).SNRLevels.Item(3).Client_Count
                    oSheet.Cells(row, 32).Value = MDIMain.CurrentConfigSet.aps(x).slot(slot).SNRLevels.Item(2).Client_Count
                    oSheet.Cells(row, 33).Value = MDIMain.CurrentConfigSet.aps(x).slot(slot).SNRLevels.Item(1).Client_Count
                Else
                    ' This duplicates the first branch's columns 1 to 23, and any change to one
                    ' branch has to be copied to the other.
                    oSheet.Cells(row, 1).Value = MDIMain.CurrentConfigSet.aps(x).name
                    oSheet.Cells(row, 2).Value = MDIMain.CurrentConfigSet.aps(x).mode
                    oSheet.Cells(row, 3).Value = MDIMain.CurrentConfigSet.aps(x).radiomac
                    oSheet.Cells(row, 4).Value = MDIMain.CurrentConfigSet.aps(x).controller
                    oSheet.Cells(row, 5).Value = slot
                    oSheet.Cells(row, 6).Value = chan
                    oSheet.Cells(row, 7).Value = MDIMain.CurrentConfigSet.aps(x).slot(slot).RFHealth.Health
                    oSheet.Cells(row, 8).Value = MDIMain.CurrentConfigSet.aps(x).slot(slot).RFIndex
                    oSheet.Cells(row, 9).Value = IIf(MDIMain.CurrentConfigSet.aps(x).slot(slot).rxop <> "", MDIMain.CurrentConfigSet.aps(x).slot(slot).rxop, "NA")
                    oSheet.Cells(row, 10).Value = IIf(MDIMain.CurrentConfigSet.aps(x).slot(slot).cca <> "", MDIMain.CurrentConfigSet.aps(x).slot(slot).cca, "NA")
                    oSheet.Cells(row, 11).Value = power
                    oSheet.Cells(row, 12).Value = MDIMain.CurrentConfigSet.aps(x).slot(slot).nearMac.Count
                    oSheet.Cells(row, 13).Value = MDIMain.CurrentConfigSet.aps(x).slot(slot).seeme.Count
                    oSheet.Cells(row, 14).Value = IIf(MDIMain.CurrentConfigSet.aps(x).slot(slot).HighestRX = -128, "NA", CStr(MDIMain.CurrentConfigSet.aps(x).slot(slot).HighestRX))
                    oSheet.Cells(row, 15).Value = IIf(MDIMain.CurrentConfigSet.aps(x).slot(slot).HighestRXonChannel = -128, "NA", CStr(MDIMain.CurrentConfigSet.aps(x).slot(slot).HighestRXonChannel))
                    oSheet.Cells(row, 16).Value = IIf(MDIMain.CurrentConfigSet.aps(x).slot(slot).LowestRX = 128, "NA", CStr(MDIMain.CurrentConfigSet.aps(x).slot(slot).LowestRX))
                    oSheet.Cells(row, 17).Value = IIf(MDIMain.CurrentConfigSet.aps(x).slot(slot).NeighOnChannelCount = 0, "NA", CStr(MDIMain.CurrentConfigSet.aps(x).slot(slot).NeighOnChannelCount))
                    oSheet.Cells(row, 18).Value = MDIMain.CurrentConfigSet.aps(x).slot(slot).TotalUtilization
                    oSheet.Cells(row, 19).Value = MDIMain.CurrentConfigSet.aps(x).slot(slot).TXUtilization
                    oSheet.Cells(row, 20).Value = MDIMain.CurrentConfigSet.aps(x).slot(slot).RXUtilization
                    oSheet.Cells(row, 21).Value = MDIMain.CurrentConfigSet.aps(x).slot(slot).AttachedClients
                    oSheet.Cells(row, 22).Value = MDIMain.CurrentConfigSet.aps(x).slot(slot).NoiseProfile
                    oSheet.Cells(row, 23).Value = MDIMain.CurrentConfigSet.aps(x).slot(slot).InterferenceProfile
                End If
            End If
            ' This advances only for APs that were written, so "No Radio" APs leave no empty row.
            If chan <> "No Radio" Then row += 1
        Next
    End Sub
End Module
