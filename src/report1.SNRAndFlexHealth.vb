' Builds EPPlus worksheets that summarise per-group RF health for one radio band, chosen by
' slotindex: 0 gives the 2.4GHz sheet, any other value the 5GHz one, and the same value indexes
' each group's band data. Each sub adds a new sheet to the package it is given, sets wrapped
' 15-wide columns, then walks the current configuration set and writes one row per group that has
' APs. A row holds the low, medium and high AP counts, the overall average and a colour-coded
' summary cell, decided by the same three-way rule in both subs. Sheet names are fixed per band,
' so each sub should run once per band on a package, since EPPlus rejects a duplicate sheet name.
Imports OfficeOpenXml
Imports OfficeOpenXml.Style
Partial Module report1
    ''' <summary>
    ''' Writes one block per AP group: a "Group:" heading row, one label row per SNR level from 1 to
    ''' MDIMain.MaxSNR_to_show built with fromSNRLevel, then a data row with the group's counts and
    ''' summary for the band. c is the next free row and only moves forward.
    ''' </summary>
    Public Sub RFSTtatSNRClientDistributionAPGroupsSheet(ByVal pack, ByVal slotindex)
        Dim c, i, val1 As Integer
        Dim ws As ExcelWorksheet
        ' SNR Client  Distrib APGroups
        If slotindex = 0 Then
            ws = pack.Workbook.Worksheets.Add("SNR Client Distribution AP Groups 2.4GHz")
        Else
            ws = pack.Workbook.Worksheets.Add("SNR Client Distribution AP Groups 5GHz")
        End If
        c = 1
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

        ' Groups with an empty AP list get no block, so the blocks stay contiguous.
        For Each ag In MDIMain.CurrentConfigSet.APGroups
            If ag.Aps.Count > 0 Then
                ws.Cells(c, 1).Value = "Group:"
                ws.Cells(c, 2).Value = ag.Name
                c = c + 1
                i = c + 1
                ' Each pass fills columns 3 and 4 of one row and advances c, so with
                ' MaxSNR_to_show = 3 the heading on row 1 is followed by label rows 2 to 4, and
                ' the data row lands on row 5.
                For i = 1 To MDIMain.MaxSNR_to_show
                    ws.Cells(c, 3).Value = fromSNRLevel(i) & "-Count"
                    ws.Cells(c, 4).Value = fromSNRLevel(i) & " SNR %"
                    c = c + 1
                Next
                For i = MDIMain.MaxSNR_to_show + 1 To MDIMain.MaxSNR_to_show * 2
                    ws.Cells(c, 4).Value = fromSNRLevel(i - MDIMain.MaxSNR_to_show) & " SNR %"
                Next
                ws.Cells(c, 1).Value = ag.Name
                ws.Cells(c, 2).Value = ag.band(slotindex).APLowCount
                ws.Cells(c, 3).Value = ag.band(slotindex).APMediumCount
                ws.Cells(c, 4).Value = ag.band(slotindex).APHighCount
                ws.Cells(c, 5).Value = ag.band(slotindex).HealthOveralAverage
                ' val1 is the total of the three counts and is the denominator of the Low test.
                val1 = ag.band(slotindex).APLowCount + ag.band(slotindex).APMediumCount + ag.band(slotindex).APHighCount
                ' More than 30% of APs low gives Low; otherwise High if low plus medium is below
                ' high or nothing is counted; else Medium. For low 4, medium 1, high 5 the ratio
                ' is 0.4, giving Low; for low 2, medium 3, high 5 the ratio is 0.2 and 2 + 3 is
                ' not below 5, giving Medium.
                If (ag.band(slotindex).APLowCount / val1) > 0.3 Then ' 30 % 
                    ws.Cells(c, 6).Value = "Low"
                    ws.Cells(c, 6).Style.Fill.PatternType = ExcelFillStyle.Solid
                    ws.Cells(c, 6).Style.Border.BorderAround(ExcelBorderStyle.Thin, Color.LightGray)
                    ws.Cells(c, 6).Style.Fill.BackgroundColor.SetColor(Color.Red)
                ElseIf (ag.band(slotindex).APLowCount + ag.band(slotindex).APMediumCount < ag.band(slotindex).APHighCount) Or val1 = 0 Then
                    ws.Cells(c, 6).Value = "High"
                    ws.Cells(c, 6).Style.Fill.PatternType = ExcelFillStyle.Solid
                    ws.Cells(c, 6).Style.Border.BorderAround(ExcelBorderStyle.Thin, Color.LightGray)
                    ws.Cells(c, 6).Style.Fill.BackgroundColor.SetColor(Color.LightGreen)
                Else
                    ws.Cells(c, 6).Value = "Medium"
                    ws.Cells(c, 6).Style.Fill.PatternType = ExcelFillStyle.Solid
                    ws.Cells(c, 6).Style.Border.BorderAround(ExcelBorderStyle.Thin, Color.LightGray)
                    ws.Cells(c, 6).Style.Fill.BackgroundColor.SetColor(Color.Yellow)
                End If
                ' Moves past the data row so the next group's heading starts directly below it.
                c = c + 1
            End If
        Next
    End Sub
    ''' <summary>
    ''' Writes a header row, then one row per flex group with joined APs across all controllers,
    ''' with column 1 naming the owning controller.
    ''' </summary>
    Public Sub RFHealthFlexGroupsSheet(ByVal pack, ByVal slotindex)
        Dim c, val1 As Integer
        Dim ws As ExcelWorksheet
        Dim co As controller
        If slotindex = 0 Then
            ws = pack.Workbook.Worksheets.Add("RF Health Flex Groups 2.4GHz")
        Else
            ws = pack.Workbook.Worksheets.Add("RF Health Flex Groups 5GHz")
        End If
        c = 1
        ws.Column(1).Width = 15
        ws.Column(2).Width = 15
        ws.Column(3).Width = 15
        ws.Column(4).Width = 15
        ws.Column(5).Width = 15
        ws.Column(6).Width = 15
        ws.Column(7).Width = 15
        ws.Column(1).Style.WrapText = True
        ws.Column(2).Style.WrapText = True
        ws.Column(3).Style.WrapText = True
        ws.Column(4).Style.WrapText = True
        ws.Column(5).Style.WrapText = True
        ws.Column(6).Style.WrapText = True
        ws.Column(7).Style.WrapText = True
        ws.Cells(c, 1).Value = "Controller"
        ws.Cells(c, 2).Value = "Group  Name"
        ' The CR LF pair splits the header over two lines, which shows because the columns wrap
        ' text.
        ws.Cells(c, 3).Value = "APs Low " & ChrW(13) & ChrW(10) & "Health"
        ws.Cells(c, 4).Value = "APs Medium " & ChrW(13) & ChrW(10) & "Health"
        ws.Cells(c, 5).Value = "APs High " & ChrW(13) & ChrW(10) & "Health"
        ws.Cells(c, 6).Value = "Health " & ChrW(13) & ChrW(10) & "Average"
        ws.Cells(c, 7).Value = "Health " & ChrW(13) & ChrW(10) & "Summary"
        ' Controllers are fetched by position from 1 to Count.
        For co_idx = 1 To MDIMain.CurrentConfigSet.controllers.Count
            co = MDIMain.CurrentConfigSet.controllers(co_idx)
            For Each fg As FlexGroup In co.FlexGroups
                ' Flex groups with no joined APs are skipped; c is raised before writing, so data
                ' starts on row 2 under the header.
                If fg.JoinedAPs > 0 Then
                    c = c + 1
                    ws.Cells(c, 1).Value = co.Name
                    ws.Cells(c, 2).Value = fg.name
                    ws.Cells(c, 3).Value = fg.band(slotindex).APLowCount
                    ws.Cells(c, 4).Value = fg.band(slotindex).APMediumCount
                    ws.Cells(c, 5).Value = fg.band(slotindex).APHighCount
                    ws.Cells(c, 6).Value = fg.band(slotindex).HealthOveralAverage
                    val1 = fg.band(slotindex).APLowCount + fg.band(slotindex).APMediumCount + fg.band(slotindex).APHighCount

                    ' Same Low/High/Medium rule and colours as the AP group sheet, written to
                    ' column 7 here instead of 6.
                    If (fg.band(slotindex).APLowCount / val1) > 0.3 Then ' 30 % 
                        ws.Cells(c, 7).Value = "Low"
                        ws.Cells(c, 7).Style.Fill.PatternType = ExcelFillStyle.Solid
                        ws.Cells(c, 7).Style.Border.BorderAround(ExcelBorderStyle.Thin, Color.LightGray)
                        ws.Cells(c, 7).Style.Fill.BackgroundColor.SetColor(Color.Red)
                    ElseIf (fg.band(slotindex).APLowCount + fg.band(slotindex).APMediumCount < fg.band(slotindex).APHighCount) Or val1 = 0 Then
                        ws.Cells(c, 7).Value = "High"
                        ws.Cells(c, 7).Style.Fill.PatternType = ExcelFillStyle.Solid
                        ws.Cells(c, 7).Style.Border.BorderAround(ExcelBorderStyle.Thin, Color.LightGray)
                        ws.Cells(c, 7).Style.Fill.BackgroundColor.SetColor(Color.LightGreen)
                    Else
                        ws.Cells(c, 7).Value = "Medium"
                        ws.Cells(c, 7).Style.Fill.PatternType = ExcelFillStyle.Solid
                        ws.Cells(c, 7).Style.Border.BorderAround(ExcelBorderStyle.Thin, Color.LightGray)
                        ws.Cells(c, 7).Style.Fill.BackgroundColor.SetColor(Color.Yellow)
                    End If
                End If
            Next
        Next
    End Sub
End Module
