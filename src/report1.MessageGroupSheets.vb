' Builds report worksheets in an EPPlus package from the data held in MDIMain.CurrentConfigSet.
' Each public sub adds exactly one sheet to the package it is given and fills it in place; nothing
' is returned and no state is kept between calls. Three subs dump message grids as plain rows, and
' three summarise AP groups or flex groups for the band picked by slotindex. Because the sheet
' names are fixed, calling the same sub twice with the same band on one package would ask EPPlus
' for a duplicate sheet name, which it rejects.
Imports OfficeOpenXml
Imports OfficeOpenXml.Drawing.Chart
Imports OfficeOpenXml.Style
Imports System.Drawing.Color
Partial Module report1

    ''' <summary>
    ''' Copies every entry of GlobalGridInfo to the "Global Msgs" sheet, one entry per row starting
    ''' at row 1 with no header row; pack is late-bound and must expose Workbook.Worksheets.
    ''' </summary>
    Public Sub GlobalMsgSheet(pack)

        Dim ws As ExcelWorksheet = pack.Workbook.Worksheets.Add("Global Msgs")
        Dim row As Integer = 1

        ws.Column(1).Width = 20
        ws.Column(2).Width = 20
        ws.Column(3).Width = 20

        ' An empty GlobalGridInfo gives a loop from 0 to -1 that never runs, leaving a sheet with
        ' only its column widths set.
        For i = 0 To MDIMain.CurrentConfigSet.GlobalGridInfo.Count - 1
            ' Every apostrophe in each text field becomes a backtick before it is stored; type,
            ' device, category and warning must all be non-null because Replace is called on each
            ' of them.
            ws.Cells(row, 1).Value = MDIMain.CurrentConfigSet.GlobalGridInfo.Item(i).type.Replace("'", "`")
            ws.Cells(row, 2).Value = MDIMain.CurrentConfigSet.GlobalGridInfo.Item(i).device.Replace("'", "`")
            ws.Cells(row, 3).Value = MDIMain.CurrentConfigSet.GlobalGridInfo.Item(i).category.Replace("'", "`")
            ws.Cells(row, 4).Value = MDIMain.CurrentConfigSet.GlobalGridInfo.Item(i).warning.Replace("'", "`")
            row += 1
        Next
    End Sub

    ''' <summary>
    ''' Writes APGridInfo to the "AP Msgs" sheet with the same four-column, header-free layout and
    ''' apostrophe replacement as GlobalMsgSheet.
    ''' </summary>
    Public Sub APMsgSheet(pack)

        Dim ws As ExcelWorksheet = pack.Workbook.Worksheets.Add("AP Msgs")
        Dim row As Integer = 1

        ws.Column(1).Width = 20
        ws.Column(2).Width = 20
        ws.Column(3).Width = 20

        For i = 0 To MDIMain.CurrentConfigSet.APGridInfo.Count - 1
            ws.Cells(row, 1).Value = MDIMain.CurrentConfigSet.APGridInfo.Item(i).type.Replace("'", "`")
            ws.Cells(row, 2).Value = MDIMain.CurrentConfigSet.APGridInfo.Item(i).device.Replace("'", "`")
            ws.Cells(row, 3).Value = MDIMain.CurrentConfigSet.APGridInfo.Item(i).category.Replace("'", "`")
            ws.Cells(row, 4).Value = MDIMain.CurrentConfigSet.APGridInfo.Item(i).warning.Replace("'", "`")
            row += 1
        Next
    End Sub

    ''' <summary>
    ''' Writes VoiceGridInfo to the "Voice Msgs" sheet with the same layout and rules as the other
    ''' message sheets.
    ''' </summary>
    Public Sub VoiceMsgSheet(pack)

        Dim ws As ExcelWorksheet = pack.Workbook.Worksheets.Add("Voice Msgs")
        Dim row As Integer = 1

        ws.Column(1).Width = 20
        ws.Column(2).Width = 20
        ws.Column(3).Width = 20
        For i = 0 To MDIMain.CurrentConfigSet.VoiceGridInfo.Count - 1
            ws.Cells(row, 1).Value = MDIMain.CurrentConfigSet.VoiceGridInfo.Item(i).type.Replace("'", "`")
            ws.Cells(row, 2).Value = MDIMain.CurrentConfigSet.VoiceGridInfo.Item(i).device.Replace("'", "`")
            ws.Cells(row, 3).Value = MDIMain.CurrentConfigSet.VoiceGridInfo.Item(i).category.Replace("'", "`")
            ws.Cells(row, 4).Value = MDIMain.CurrentConfigSet.VoiceGridInfo.Item(i).warning.Replace("'", "`")
            row += 1
        Next
    End Sub

    ''' <summary>
    ''' Writes one row of per-band RF counters for each non-empty AP group of each controller, under
    ''' a header in row 1.
    ''' </summary>
    Public Sub RFStatsAPGroupSheet(pack, slotindex)
        Dim ws As ExcelWorksheet
        ' A slotindex of 0 names the sheet for 2.4GHz, and any other value names it for 5GHz; the
        ' same slotindex also selects band(slotindex) below, so the sheet name and the data only
        ' match when the two agree.
        If slotindex = 0 Then
            ws = pack.Workbook.Worksheets.Add("RF Stats AP Groups 2.4Ghz")
        Else
            ws = pack.Workbook.Worksheets.Add("RF Stats AP Groups 5Ghz")
        End If
        Dim row As Integer = 1

        ws.Column(1).Width = 15
        ws.Column(2).Width = 15
        ws.Column(3).Width = 15
        ws.Column(4).Width = 15
        ws.Column(5).Width = 15
        ws.Column(6).Width = 15
        ws.Column(7).Width = 15
        ws.Column(8).Width = 15
        ws.Column(9).Width = 15
        ws.Column(10).Width = 15
        ws.Column(11).Width = 15
        ws.Column(12).Width = 15
        ws.Column(13).Width = 15

        ws.Column(1).Style.WrapText = True
        ws.Column(2).Style.WrapText = True
        ws.Column(3).Style.WrapText = True
        ws.Column(4).Style.WrapText = True
        ws.Column(5).Style.WrapText = True
        ws.Column(6).Style.WrapText = True
        ws.Column(7).Style.WrapText = True
        ws.Column(8).Style.WrapText = True
        ws.Column(9).Style.WrapText = True
        ws.Column(10).Style.WrapText = True
        ws.Column(11).Style.WrapText = True
        ws.Column(12).Style.WrapText = True
        ws.Column(13).Style.WrapText = True


        ' The header fills row 1, so row is increased before each data row is written and data
        ' starts at row 2.
        ws.Cells(row, 1).Value = "Controller"
        ws.Cells(row, 2).Value = "Group Name"
        ws.Cells(row, 3).Value = "Total Clients"
        ws.Cells(row, 4).Value = "Clients High SNR"
        ws.Cells(row, 5).Value = "Clients Low SNR"
        ws.Cells(row, 6).Value = "Total APs"
        ws.Cells(row, 7).Value = "APs with High Cochannel Interf."
        ws.Cells(row, 8).Value = "APs with High Noise"
        ws.Cells(row, 9).Value = "APs with High Utilization"
        ws.Cells(row, 10).Value = "APs with Auto Channel"
        ws.Cells(row, 11).Value = "APs with Manual Channel"
        ws.Cells(row, 12).Value = "APs with Auto Power"
        ws.Cells(row, 13).Value = "APs with Manual Power"

        ' Controllers are read from index 1 up to Count inclusive, so this collection is accessed
        ' as one-based.
        For i = 1 To MDIMain.CurrentConfigSet.controllers.Count
            For Each apGrp As APGroup In MDIMain.CurrentConfigSet.controllers(i).ApGroupsList
                ' Groups with no APs get no row, so a controller with only empty groups adds
                ' nothing to the sheet.
                If apGrp.Aps.Count > 0 Then
                    row += 1
                    ws.Cells(row, 1).Value = MDIMain.CurrentConfigSet.controllers(i).Name
                    ws.Cells(row, 2).Value = apGrp.Name
                    ' Columns 3 to 5 and 7 to 13 all come from the band record picked by
                    ' slotindex, while column 6 is the group's AP count and does not depend on the
                    ' band.
                    ws.Cells(row, 3).Value = apGrp.band(slotindex).TotalSNRClients
                    ws.Cells(row, 4).Value = apGrp.band(slotindex).ClientHighSNRTotal
                    ws.Cells(row, 5).Value = apGrp.band(slotindex).ClientLowSNRTotal
                    ws.Cells(row, 6).Value = apGrp.Aps.Count
                    ws.Cells(row, 7).Value = apGrp.band(slotindex).TotalAPHighCochannel
                    ws.Cells(row, 8).Value = apGrp.band(slotindex).TotalAPHighNoise
                    ws.Cells(row, 9).Value = apGrp.band(slotindex).TotalAPHighUtilization
                    ws.Cells(row, 10).Value = apGrp.band(slotindex).TotalAutoRFChannelCount
                    ws.Cells(row, 11).Value = apGrp.band(slotindex).TotalManualChannelCount
                    ws.Cells(row, 12).Value = apGrp.band(slotindex).TotalAutoRFPowerCount
                    ws.Cells(row, 13).Value = apGrp.band(slotindex).TotalManualPowerCount
                End If
            Next
        Next
    End Sub

    ''' <summary>
    ''' Builds the flex-group version of the RF stats sheet, with the same thirteen columns and band
    ''' choice as RFStatsAPGroupSheet.
    ''' </summary>
    Public Sub RFStatsFlexGroupSheet(pack, slotindex)
        Dim ws As ExcelWorksheet
        If slotindex = 0 Then
            ws = pack.Workbook.Worksheets.Add("RF Stats Flex Groups 2.4Ghz")
        Else
            ws = pack.Workbook.Worksheets.Add("RF Stats Flex Groups 5Ghz")
        End If
        Dim row As Integer = 1

        ws.Column(1).Width = 15
        ws.Column(2).Width = 15
        ws.Column(3).Width = 15
        ws.Column(4).Width = 15
        ws.Column(5).Width = 15
        ws.Column(6).Width = 15
        ws.Column(7).Width = 15
        ws.Column(8).Width = 15
        ws.Column(9).Width = 15
        ws.Column(10).Width = 15
        ws.Column(11).Width = 15
        ws.Column(12).Width = 15
        ws.Column(13).Width = 15

        ws.Column(1).Style.WrapText = True
        ws.Column(2).Style.WrapText = True
        ws.Column(3).Style.WrapText = True
        ws.Column(4).Style.WrapText = True
        ws.Column(5).Style.WrapText = True
        ws.Column(6).Style.WrapText = True
        ws.Column(7).Style.WrapText = True
        ws.Column(8).Style.WrapText = True
        ws.Column(9).Style.WrapText = True
        ws.Column(10).Style.WrapText = True
        ws.Column(11).Style.WrapText = True
        ws.Column(12).Style.WrapText = True
        ws.Column(13).Style.WrapText = True
        ws.Cells(row, 1).Value = "Controller"
        ws.Cells(row, 2).Value = "Group  Name"
        ws.Cells(row, 3).Value = "Total Clients"
        ws.Cells(row, 4).Value = "Clients High SNR"
        ws.Cells(row, 5).Value = "Clients Low SNR"
        ws.Cells(row, 6).Value = "Total APs"
        ws.Cells(row, 7).Value = "APs with High Cochannel Interf."
        ws.Cells(row, 8).Value = "APs with High Noise"
        ws.Cells(row, 9).Value = "APs with High Utilization"
        ws.Cells(row, 10).Value = "APs with Auto Channel"
        ws.Cells(row, 11).Value = "APs with Manual Channel"
        ws.Cells(row, 12).Value = "APs with Auto Power"
        ws.Cells(row, 13).Value = "APs with Manual Power"

        For i = 1 To MDIMain.CurrentConfigSet.controllers.Count
            For Each flexGrp As FlexGroup In MDIMain.CurrentConfigSet.controllers(i).FlexGroups
                ' Rows are kept when JoinedAPs is above zero, while the Total APs column shows
                ' APs.Count, so the filter and the printed count come from different members.
                If flexGrp.JoinedAPs > 0 Then
                    row += 1
                    ws.Cells(row, 1).Value = MDIMain.CurrentConfigSet.controllers(i).Name
                    ws.Cells(row, 2).Value = flexGrp.name
                    ws.Cells(row, 3).Value = flexGrp.band(slotindex).TotalSNRClients
                    ws.Cells(row, 4).Value = flexGrp.band(slotindex).ClientHighSNRTotal
                    ws.Cells(row, 5).Value = flexGrp.band(slotindex).ClientLowSNRTotal
                    ws.Cells(row, 6).Value = flexGrp.APs.Count
                    ws.Cells(row, 7).Value = flexGrp.band(slotindex).TotalAPHighCochannel
                    ws.Cells(row, 8).Value = flexGrp.band(slotindex).TotalAPHighNoise
                    ws.Cells(row, 9).Value = flexGrp.band(slotindex).TotalAPHighUtilization
                    ws.Cells(row, 10).Value = flexGrp.band(slotindex).TotalAutoRFChannelCount
                    ws.Cells(row, 11).Value = flexGrp.band(slotindex).TotalManualChannelCount
                    ws.Cells(row, 12).Value = flexGrp.band(slotindex).TotalAutoRFPowerCount
                    ws.Cells(row, 13).Value = flexGrp.band(slotindex).TotalManualPowerCount
                End If
            Next
        Next
    End Sub

    ''' <summary>
    ''' Writes a health breakdown per AP group for one band, ending each row with a coloured Low,
    ''' Medium or High summary cell.
    ''' </summary>
    Public Sub RFHealthAPGroupsSheet(pack, slotindex)
        Dim ws As ExcelWorksheet
        If slotindex = 0 Then
            ws = pack.Workbook.Worksheets.Add("RF Health AP Groups 2.4GHz")
        Else
            ws = pack.Workbook.Worksheets.Add("RF Health AP Groups 5GHz")
        End If
        Dim row As Integer = 1


        ws.Column(1).Width = 15
        ws.Column(2).Width = 15
        ws.Column(3).Width = 15
        ws.Column(4).Width = 15
        ws.Column(5).Width = 15
        ws.Column(6).Width = 15

        ws.Column(1).Style.WrapText = True
        ws.Column(2).Style.WrapText = True
        ws.Column(3).Style.WrapText = True
        ws.Column(4).Style.WrapText = True
        ws.Column(5).Style.WrapText = True
        ws.Column(6).Style.WrapText = True

        ws.Cells(row, 1).Value = "Group  Name"
        ws.Cells(row, 2).Value = "APs Low " + vbNewLine + "Health"
        ws.Cells(row, 3).Value = "APs Medium " + vbNewLine + "Health"
        ws.Cells(row, 4).Value = "APs High " + vbNewLine + "Health"
        ws.Cells(row, 5).Value = "Health " + vbNewLine + "Average"
        ws.Cells(row, 6).Value = "Health " + vbNewLine + "Summary"
        Dim amount As Integer

        ' Unlike the RF stats sheets, this loop reads the configuration-wide APGroups list rather
        ' than each controller's list, so there is no controller column.
        For Each apGrp As APGroup In MDIMain.CurrentConfigSet.APGroups
            If apGrp.Aps.Count > 0 Then
                row += 1
                ws.Cells(row, 1).Value = apGrp.Name
                ws.Cells(row, 2).Value = apGrp.band(slotindex).APLowCount
                ws.Cells(row, 3).Value = apGrp.band(slotindex).APMediumCount
                ws.Cells(row, 4).Value = apGrp.band(slotindex).APHighCount
                ws.Cells(row, 5).Value = apGrp.band(slotindex).HealthOveralAverage
                ' The total of the three health buckets is the denominator for the low-health
                ' share tested next.
                amount = apGrp.band(slotindex).APLowCount + apGrp.band(slotindex).APMediumCount + apGrp.band(slotindex).APHighCount
                ' Low is chosen when more than 30% of the band's APs are low health, for example 4
                ' low, 3 medium and 3 high gives 4/10 = 0.4; exactly 3 of 10 gives 0.3, which does
                ' not count as Low.
                If ((apGrp.band(slotindex).APLowCount / amount) > 0.3) Then
                    ws.Cells(row, 6).Value = "Low"
                    ws.Cells(row, 6).Style.Fill.PatternType = ExcelFillStyle.Solid
                    ' LightGray can be named without a qualifier because System.Drawing.Color is
                    ' imported at the top of the file.
                    ws.Cells(row, 6).Style.Border.BorderAround(ExcelBorderStyle.Thin, LightGray)
                    ws.Cells(row, 6).Style.Fill.BackgroundColor.SetColor(Color.Red)
                ElseIf ((apGrp.band(slotindex).APLowCount + apGrp.band(slotindex).APMediumCount) < apGrp.band(slotindex).APHighCount) Or amount = 0 Then
                    ws.Cells(row, 6).Value = "High"
                    ws.Cells(row, 6).Style.Fill.PatternType = ExcelFillStyle.Solid
                    ws.Cells(row, 6).Style.Border.BorderAround(ExcelBorderStyle.Thin, LightGray)
                    ws.Cells(row, 6).Style.Fill.BackgroundColor.SetColor(Color.LightGreen)
                Else
                    ws.Cells(row, 6).Value = "Medium"
                    ws.Cells(row, 6).Style.Fill.PatternType = ExcelFillStyle.Solid
                    ws.Cells(row, 6).Style.Border.BorderAround(ExcelBorderStyle.Thin, LightGray)
                    ws.Cells(row, 6).Style.Fill.BackgroundColor.SetColor(Color.Yellow)
                End If
            End If
        Next
    End Sub

End Module
