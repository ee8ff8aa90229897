' Builds an Excel worksheet of per-AP RF health metrics for the access points in each flex group,
' for one radio slot. The single routine reads the shared configuration set held by MDIMain and
' walks every flex group and its AP list. For each AP it looks up the slot record by id and writes
' one row with colour-coded cells. Colours come from RFHealthTotalGetColor for the overall score
' and from RFHealthGetColor for each sub-metric, which also takes the AP's overall health. The
' caller supplies an open EPPlus package, and each slot's sheet can be added to that package only
' once.
Imports OfficeOpenXml

Partial Module report1


  ''' <summary>
  ''' pack and slotindex have no declared type, so the calls on them are late-bound. slotindex
  ''' selects both the sheet name and which slot of every AP is read.
  ''' </summary>
  Public Sub RFHealthFlexGroupDetails(ByVal pack, ByVal slotindex)
    '2.4GHz Flex Group AP Deatails
    '5GHz Flex Group AP Deatails
    Dim ws As ExcelWorksheet
    Dim row As Integer
    Dim i As Integer

    ' Only 0 gives the 2.4GHz sheet, and any other value gives the 5GHz sheet. EPPlus rejects a
    ' second worksheet with an existing name, so calling this twice for the same band on one
    ' package fails at Add.
    If slotindex = 0 Then
      ws = pack.Workbook.Worksheets.Add("RFHealth FlexG Details 2.4GHz")
    Else
      ws = pack.Workbook.Worksheets.Add("RFHealth FlexG Details 5GHz")
    End If

    ' Row 1 holds the headers, and every data row is reached by incrementing row before it is
    ' written.
    row = 1
    'Sets Width
    ws.column(1).Width = 15
    ' Every one of the 13 report columns gets the same width. Wrapped text then grows the row
    ' height instead of the column width.
    ws.column(2).Width = 15
    ws.column(3).Width = 15
    ws.column(4).Width = 15
    ws.column(5).Width = 15
    ws.column(6).Width = 15
    ws.column(7).Width = 15
    ws.column(8).Width = 15
    ws.column(9).Width = 15
    ws.column(10).Width = 15
    ws.column(11).Width = 15
    ws.column(12).Width = 15
    ws.column(13).Width = 15

    'WrapText
    ws.column(1).Style.WrapText = True
    ws.column(2).Style.WrapText = True
    ws.column(3).Style.WrapText = True
    ws.column(4).Style.WrapText = True
    ws.column(5).Style.WrapText = True
    ws.column(6).Style.WrapText = True
    ws.column(7).Style.WrapText = True
    ws.column(8).Style.WrapText = True
    ws.column(9).Style.WrapText = True
    ws.column(10).Style.WrapText = True
    ws.column(11).Style.WrapText = True
    ws.column(12).Style.WrapText = True
    ws.column(13).Style.WrapText = True


    ws.Cells(row, 1).Value = "Flex Group Name"
    ws.Cells(row, 2).Value = "AP Name"
    ws.Cells(row, 3).Value = "Health" 'RFHealth
    ' The vbCrLf splits each header over two lines, and this only shows as two lines because
    ' wrapping is on for the column.
    ws.Cells(row, 4).Value = "Neighbor " & vbCrLf & "Channel Capacity" 'RFHealth
    ws.Cells(row, 5).Value = "Neighbor Overlap" & vbCrLf & "Avoidance" 'RFHealth
    ws.Cells(row, 6).Value = "Neighbor Impact" & vbCrLf & "Side Channel" 'RFHealth
    ws.Cells(row, 7).Value = "AP Channel " & vbCrLf & "Capacity" 'RFHealth
    ws.Cells(row, 8).Value = "Noise " & vbCrLf & "Same Channel" 'RFHealth Noise
    ws.Cells(row, 9).Value = "Noise " & vbCrLf & "Side Channel" 'RFHealth Noise
    ws.Cells(row, 10).Value = "Interference " & vbCrLf & "Same Channel" 'RFHealth Interference
    ws.Cells(row, 11).Value = "Interference " & vbCrLf & "Side Channel" 'RFHealth Interference
    ws.Cells(row, 12).Value = "Low SNR " & vbCrLf & "Clients"
    ws.Cells(row, 13).Value = "Cleanair " & vbCrLf & " Devices"

    ' Groups whose JoinedAPs count is zero are skipped entirely, so even their unjoined APs get no
    ' "Not Joined" row.
    For i = 0 To MDIMain.CurrentConfigSet.Flexgroups.Count - 1
      If MDIMain.CurrentConfigSet.Flexgroups(i).JoinedAPs > 0 Then
        With MDIMain.CurrentConfigSet.Flexgroups(i)
          ' Rows follow the order of the group's AP list. A group with three APs, two joined (one
          ' with its radio down) and one not joined, fills three consecutive rows: two with AP
          ' names and one with a MAC address.
          For Each groupAP As FlexAP In .APs
            If groupAP.state = "Joined" Then
              ' The row is reserved before the radio check, so an AP whose radio is down still
              ' gets a row, holding only the "Not Enabled" label in column 1.
              row = row + 1
              ' groupAP.id is the key into the configuration's aps collection. Every cell below
              ' reads the same AP and slot through that key.
              If MDIMain.CurrentConfigSet.aps(groupAP.id).slot(slotindex).RadioUp Then
                ws.Cells(row, 1).Value = .name
                ws.Cells(row, 2).Value = MDIMain.CurrentConfigSet.aps(groupAP.id).name
                'AP RFHealth High Level
                ws.Cells(row, 3).Value = MDIMain.CurrentConfigSet.aps(groupAP.id).slot(slotindex).RFHealth.Health
                ' EPPlus needs the fill pattern set to Solid before a background colour can be
                ' assigned. The same three style steps repeat for columns 3 to 13.
                ws.Cells(row, 3).Style.Fill.PatternType = Style.ExcelFillStyle.Solid
                ws.Cells(row, 3).Style.Border.BorderAround(Style.ExcelBorderStyle.Thin, Color.LightGray)
                ' The overall health cell is coloured from the health value alone, through
                ' RFHealthTotalGetColor.
                ws.Cells(row, 3).Style.Fill.BackgroundColor.SetColor(RFHealthTotalGetColor(MDIMain.CurrentConfigSet.aps(groupAP.id).slot(slotindex).RFHealth.Health))
                'RFHealth
                ws.Cells(row, 4).Value = MDIMain.CurrentConfigSet.aps(groupAP.id).slot(slotindex).RFHealth.NeighborChannelUtilzation 'RFHealth
                ws.Cells(row, 4).Style.Fill.PatternType = Style.ExcelFillStyle.Solid
                ws.Cells(row, 4).Style.Border.BorderAround(Style.ExcelBorderStyle.Thin, Color.LightGray)
                ' Each sub-metric is coloured by RFHealthGetColor from two inputs, the overall
                ' health and the metric's own value, so the same number can get different colours
                ' on APs with different health.
                ws.Cells(row, 4).Style.Fill.BackgroundColor.SetColor(RFHealthGetColor(MDIMain.CurrentConfigSet.aps(groupAP.id).slot(slotindex).RFHealth.Health, MDIMain.CurrentConfigSet.aps(groupAP.id).slot(slotindex).RFHealth.NeighborChannelUtilzation))
                'RFHealth
                ws.Cells(row, 5).Value = MDIMain.CurrentConfigSet.aps(groupAP.id).slot(slotindex).RFHealth.NeighborCoChannel 'RFHealth
                ws.Cells(row, 5).Style.Fill.PatternType = Style.ExcelFillStyle.Solid
                ws.Cells(row, 5).Style.Border.BorderAround(Style.ExcelBorderStyle.Thin, Color.LightGray)
                ws.Cells(row, 5).Style.Fill.BackgroundColor.SetColor(RFHealthGetColor(MDIMain.CurrentConfigSet.aps(groupAP.id).slot(slotindex).RFHealth.Health, MDIMain.CurrentConfigSet.aps(groupAP.id).slot(slotindex).RFHealth.NeighborCoChannel))
                'RFHealth
                ws.Cells(row, 6).Value = MDIMain.CurrentConfigSet.aps(groupAP.id).slot(slotindex).RFHealth.SideChannel 'RFHealth
                ws.Cells(row, 6).Style.Fill.PatternType = Style.ExcelFillStyle.Solid
                ws.Cells(row, 6).Style.Border.BorderAround(Style.ExcelBorderStyle.Thin, Color.LightGray)
                ' SideChannel is the only metric passed through CInt before colouring. Its cell
                ' value is still written unconverted.
                ws.Cells(row, 6).Style.Fill.BackgroundColor.SetColor(RFHealthGetColor(MDIMain.CurrentConfigSet.aps(groupAP.id).slot(slotindex).RFHealth.Health, CInt(MDIMain.CurrentConfigSet.aps(groupAP.id).slot(slotindex).RFHealth.SideChannel)))
                'RFHealth
                ws.Cells(row, 7).Value = MDIMain.CurrentConfigSet.aps(groupAP.id).slot(slotindex).RFHealth.RadioUtilization 'RFHealth
                ws.Cells(row, 7).Style.Fill.PatternType = Style.ExcelFillStyle.Solid
                ws.Cells(row, 7).Style.Border.BorderAround(Style.ExcelBorderStyle.Thin, Color.LightGray)
                ws.Cells(row, 7).Style.Fill.BackgroundColor.SetColor(RFHealthGetColor(MDIMain.CurrentConfigSet.aps(groupAP.id).slot(slotindex).RFHealth.Health, MDIMain.CurrentConfigSet.aps(groupAP.id).slot(slotindex).RFHealth.RadioUtilization))
                'RFHEalth Noise
                ws.Cells(row, 8).Value = MDIMain.CurrentConfigSet.aps(groupAP.id).slot(slotindex).RFHealth.NoiseSameChannel 'RFHealth Noise
                ws.Cells(row, 8).Style.Fill.PatternType = Style.ExcelFillStyle.Solid
                ws.Cells(row, 8).Style.Border.BorderAround(Style.ExcelBorderStyle.Thin, Color.LightGray)
                ws.Cells(row, 8).Style.Fill.BackgroundColor.SetColor(RFHealthGetColor(MDIMain.CurrentConfigSet.aps(groupAP.id).slot(slotindex).RFHealth.Health, MDIMain.CurrentConfigSet.aps(groupAP.id).slot(slotindex).RFHealth.NoiseSameChannel))
                'RFHealth Noise
                ws.Cells(row, 9).Value = MDIMain.CurrentConfigSet.aps(groupAP.id).slot(slotindex).RFHealth.NoiseSideChannel 'RFHealth Noise
                ws.Cells(row, 9).Style.Fill.PatternType = Style.ExcelFillStyle.Solid
                ws.Cells(row, 9).Style.Border.BorderAround(Style.ExcelBorderStyle.Thin, Color.LightGray)
                ws.Cells(row, 9).Style.Fill.BackgroundColor.SetColor(RFHealthGetColor(MDIMain.CurrentConfigSet.aps(groupAP.id).slot(slotindex).RFHealth.Health, MDIMain.CurrentConfigSet.aps(groupAP.id).slot(slotindex).RFHealth.NoiseSideChannel))
                'RFHealth Interference
                ws.Cells(row, 10).Value = MDIMain.CurrentConfigSet.aps(groupAP.id).slot(slotindex).RFHealth.InterferenceSameChannel 'RFHealth Interference
                ws.Cells(row, 10).Style.Fill.PatternType = Style.ExcelFillStyle.Solid
                ws.Cells(row, 10).Style.Border.BorderAround(Style.ExcelBorderStyle.Thin, Color.LightGray)
                ws.Cells(row, 10).Style.Fill.BackgroundColor.SetColor(RFHealthGetColor(MDIMain.CurrentConfigSet.aps(groupAP.id).slot(slotindex).RFHealth.Health, MDIMain.CurrentConfigSet.aps(groupAP.id).slot(slotindex).RFHealth.InterferenceSameChannel))
                'RFHealth Interference
                ws.Cells(row, 11).Value = MDIMain.CurrentConfigSet.aps(groupAP.id).slot(slotindex).RFHealth.InterferenceSideChannel 'RFHealth Interference
                ws.Cells(row, 11).Style.Fill.PatternType = Style.ExcelFillStyle.Solid
                ws.Cells(row, 11).Style.Border.BorderAround(Style.ExcelBorderStyle.Thin, Color.LightGray)
                ws.Cells(row, 11).Style.Fill.BackgroundColor.SetColor(RFHealthGetColor(MDIMain.CurrentConfigSet.aps(groupAP.id).slot(slotindex).RFHealth.Health, MDIMain.CurrentConfigSet.aps(groupAP.id).slot(slotindex).RFHealth.InterferenceSideChannel))
                ' Low SNR clients and the PDA value (under the Cleanair Devices header) are
                ' coloured the same way as the RF health metrics, but have no section comment.
                ws.Cells(row, 12).Value = MDIMain.CurrentConfigSet.aps(groupAP.id).slot(slotindex).RFHealth.LowSNRClients
                ws.Cells(row, 12).Style.Fill.PatternType = Style.ExcelFillStyle.Solid
                ws.Cells(row, 12).Style.Border.BorderAround(Style.ExcelBorderStyle.Thin, Color.LightGray)
                ws.Cells(row, 12).Style.Fill.BackgroundColor.SetColor(RFHealthGetColor(MDIMain.CurrentConfigSet.aps(groupAP.id).slot(slotindex).RFHealth.Health, MDIMain.CurrentConfigSet.aps(groupAP.id).slot(slotindex).RFHealth.LowSNRClients))
                ws.Cells(row, 13).Value = MDIMain.CurrentConfigSet.aps(groupAP.id).slot(slotindex).RFHealth.PDA
                ws.Cells(row, 13).Style.Fill.PatternType = Style.ExcelFillStyle.Solid
                ws.Cells(row, 13).Style.Border.BorderAround(Style.ExcelBorderStyle.Thin, Color.LightGray)
                ws.Cells(row, 13).Style.Fill.BackgroundColor.SetColor(RFHealthGetColor(MDIMain.CurrentConfigSet.aps(groupAP.id).slot(slotindex).RFHealth.Health, MDIMain.CurrentConfigSet.aps(groupAP.id).slot(slotindex).RFHealth.PDA))
              Else
                ' Only column 1 is written here, so the other twelve columns stay empty and
                ' unstyled for this row.
                ws.Cells(row, 1).Value = "Not Enabled: " & MDIMain.CurrentConfigSet.aps(groupAP.id).name
              End If
            Else
              ' APs not in the "Joined" state are listed by MAC address rather than name, and the
              ' aps collection is never consulted for them.
              row = row + 1
              ws.Cells(row, 1).Value = "Not Joined: " & groupAP.mac
            End If
          Next
        End With
      End If
    Next
  End Sub

End Module
