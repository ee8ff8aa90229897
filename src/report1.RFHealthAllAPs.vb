' Builds one worksheet in an EPPlus package that lists RF health figures for each access point
' whose radio in the chosen slot is up, one row per AP. A header row is written first, and then
' two passes append data rows. The first pass walks the config set's own AP groups; the second
' walks the AP groups held by each controller in ngcontrollers. Both passes read each AP's full
' record from MDIMain.CurrentConfigSet.aps by id, so that shared config set must be loaded before
' this runs. From column 4 onward, each data cell gets a solid fill chosen by
' RFHealthTotalGetColor or RFHealthGetColor and a thin light grey border.
Imports System.Reflection
Imports OfficeOpenXml
Imports OfficeOpenXml.Style
Imports OfficeOpenXml.Table
Partial Module report1
    ''' <summary>
    ''' Both parameters are untyped, so pack is used through late binding and must expose
    ''' Workbook.Worksheets.Add as an EPPlus ExcelPackage does. slotindex has two jobs: it picks the
    ''' sheet title and it indexes each AP's slot collection. It must therefore be a valid slot for
    ''' every AP visited. The sheet is only added to pack here, and saving the package is left to
    ''' the caller.
    ''' </summary>
    Public Sub RFHealthAllAPs(pack, slotindex)


        Dim RowIndex As Integer
        ' WorkSheet is the target of every cell write below; both branches of the slot test assign
        ' it, so it is never left unset.
        Dim WorkSheet As ExcelWorksheet

        ' Only 0 gives the 2.4GHz title; any other value gives the 5GHz title. EPPlus refuses a
        ' second worksheet with an existing name, so calling this twice with the same slot on one
        ' package fails here.
        If slotindex = 0 Then
            WorkSheet = pack.Workbook.Worksheets.Add("RFHealth All APs 2.4GHz")
        Else
            WorkSheet = pack.Workbook.Worksheets.Add("RFHealth All APs 5GHz")
        End If

        ' Row 1 holds the headings. RowIndex is raised just before each data row is written, so
        ' the first AP lands on row 2 and rows stay contiguous across both passes.
        RowIndex = 1


        ' All fourteen columns get the same width so the wrapped headings and values line up; a
        ' column added past 14 needs its own width and wrap setting.
        WorkSheet.Column(1).Width = 15
        WorkSheet.Column(2).Width = 15
        WorkSheet.Column(3).Width = 15
        WorkSheet.Column(4).Width = 15
        WorkSheet.Column(5).Width = 15
        WorkSheet.Column(6).Width = 15
        WorkSheet.Column(7).Width = 15
        WorkSheet.Column(8).Width = 15
        WorkSheet.Column(9).Width = 15
        WorkSheet.Column(10).Width = 15
        WorkSheet.Column(11).Width = 15
        WorkSheet.Column(12).Width = 15
        WorkSheet.Column(13).Width = 15
        WorkSheet.Column(14).Width = 15

        ' Wrapping lets the longer heading text break inside the 15-wide columns instead of
        ' spilling into the next cell.
        WorkSheet.Column(1).Style.WrapText = True
        WorkSheet.Column(2).Style.WrapText = True
        WorkSheet.Column(3).Style.WrapText = True
        WorkSheet.Column(4).Style.WrapText = True
        WorkSheet.Column(5).Style.WrapText = True
        WorkSheet.Column(6).Style.WrapText = True
        WorkSheet.Column(7).Style.WrapText = True
        WorkSheet.Column(8).Style.WrapText = True
        WorkSheet.Column(9).Style.WrapText = True
        WorkSheet.Column(10).Style.WrapText = True
        WorkSheet.Column(11).Style.WrapText = True
        WorkSheet.Column(12).Style.WrapText = True
        WorkSheet.Column(13).Style.WrapText = True
        WorkSheet.Column(14).Style.WrapText = True



        ' Columns 1 to 3 identify the AP and column 4 holds the overall health; the header row
        ' gets no fill or border.
        WorkSheet.Cells(RowIndex, 1).Value = "Controller"
        WorkSheet.Cells(RowIndex, 2).Value = "AP Group"
        WorkSheet.Cells(RowIndex, 3).Value = "AP Name"
        WorkSheet.Cells(RowIndex, 4).Value = "Health"
        WorkSheet.Cells(RowIndex, 5).Value = "Neighbor " & vbCrLf & "Channel Capacity"
        WorkSheet.Cells(RowIndex, 6).Value = "Neighbor Overlap" & vbCrLf & "Avoidance"
        WorkSheet.Cells(RowIndex, 7).Value = "Neighbor Impact" & vbCrLf & "Side Channel"
        WorkSheet.Cells(RowIndex, 8).Value = "AP Channel " & vbCrLf & "Capacity"
        WorkSheet.Cells(RowIndex, 9).Value = "Noise " & vbCrLf & "Same Channel"
        WorkSheet.Cells(RowIndex, 10).Value = "Noise " & vbCrLf & "Side Channel"
        WorkSheet.Cells(RowIndex, 11).Value = "Interference " & vbCrLf & "Same Channel"
        WorkSheet.Cells(RowIndex, 12).Value = "Interference " & vbCrLf & "Side Channel"
        WorkSheet.Cells(RowIndex, 13).Value = "Low SNR " & vbCrLf & "Clients"


        ' Column 14 receives its heading only here. These heading positions must match the column
        ' numbers used for the data in both loops below.
        WorkSheet.Cells(RowIndex, 5).Value = "Neighbor Channel Utilzation"
        WorkSheet.Cells(RowIndex, 6).Value = "Neighbor CoChannel"
        WorkSheet.Cells(RowIndex, 7).Value = "Neighbor Side Channel"
        WorkSheet.Cells(RowIndex, 8).Value = "Radio Utilization"
        WorkSheet.Cells(RowIndex, 9).Value = "Noise Same Channel"
        WorkSheet.Cells(RowIndex, 10).Value = "Noise Side Channel"
        WorkSheet.Cells(RowIndex, 11).Value = "Interference Same Channel"
        WorkSheet.Cells(RowIndex, 12).Value = "Interference Side Channel"
        WorkSheet.Cells(RowIndex, 13).Value = "Low SNR Clients"
        WorkSheet.Cells(RowIndex, 14).Value = "Clean Air Devices"

        ' First pass: groups stored directly on the config set. Each group member carries only an
        ' id, and the full AP record is fetched from the aps collection by that id for every cell.
        ' An AP listed in two groups gets two rows, each showing its own group name.
        For Each APGroup As APGroup In MDIMain.CurrentConfigSet.APGroups
            For Each CurrentAP As APGroupAP In APGroup.Aps
                ' APs whose radio in this slot is down are skipped and do not consume a row
                ' number, so the sheet has no blank lines for them. If no radio is up, the sheet
                ' holds only the header.
                If MDIMain.CurrentConfigSet.aps(CurrentAP.id).slot(slotindex).RadioUp Then
                    RowIndex = RowIndex + 1
                    ' Column 1 is the controller value stored on the AP record itself.
                    WorkSheet.Cells(RowIndex, 1).Value = MDIMain.CurrentConfigSet.aps(CurrentAP.id).controller
                    WorkSheet.Cells(RowIndex, 2).Value = APGroup.Name
                    WorkSheet.Cells(RowIndex, 3).Value = MDIMain.CurrentConfigSet.aps(CurrentAP.id).name

                    ' The health cell is coloured from its own value alone by
                    ' RFHealthTotalGetColor, unlike the metric columns that follow.
                    WorkSheet.Cells(RowIndex, 4).Value = MDIMain.CurrentConfigSet.aps(CurrentAP.id).slot(slotindex).RFHealth.Health
                    ' The solid pattern must be set before BackgroundColor.SetColor, since EPPlus
                    ' rejects a background colour on a cell whose fill pattern is still none. Keep
                    ' this order when adding columns.
                    WorkSheet.Cells(RowIndex, 4).Style.Fill.PatternType = Style.ExcelFillStyle.Solid
                    WorkSheet.Cells(RowIndex, 4).Style.Border.BorderAround(ExcelBorderStyle.Thin, Color.LightGray)
                    WorkSheet.Cells(RowIndex, 4).Style.Fill.BackgroundColor.SetColor(RFHealthTotalGetColor(MDIMain.CurrentConfigSet.aps(CurrentAP.id).slot(slotindex).RFHealth.Health))

                    ' Columns 5 to 14 all follow the same four steps: value, solid fill, light
                    ' grey border, then a colour from RFHealthGetColor. That colour is given both
                    ' the overall Health and the metric itself, so the same metric value can be
                    ' coloured differently on two APs whose health differs. Changing the
                    ' formatting means editing every block in both loops.
                    WorkSheet.Cells(RowIndex, 5).Value = MDIMain.CurrentConfigSet.aps(CurrentAP.id).slot(slotindex).RFHealth.NeighborChannelUtilzation
                    WorkSheet.Cells(RowIndex, 5).Style.Fill.PatternType = Style.ExcelFillStyle.Solid
                    WorkSheet.Cells(RowIndex, 5).Style.Border.BorderAround(ExcelBorderStyle.Thin, Color.LightGray)

                    WorkSheet.Cells(RowIndex, 5).Style.Fill.BackgroundColor.SetColor(RFHealthGetColor(MDIMain.CurrentConfigSet.aps(CurrentAP.id).slot(slotindex).RFHealth.Health, MDIMain.CurrentConfigSet.aps(CurrentAP.id).slot(slotindex).RFHealth.NeighborChannelUtilzation))

                    WorkSheet.Cells(RowIndex, 6).Value = MDIMain.CurrentConfigSet.aps(CurrentAP.id).slot(slotindex).RFHealth.NeighborCoChannel
                    WorkSheet.Cells(RowIndex, 6).Style.Fill.PatternType = Style.ExcelFillStyle.Solid
                    WorkSheet.Cells(RowIndex, 6).Style.Border.BorderAround(ExcelBorderStyle.Thin, Color.LightGray)
                    WorkSheet.Cells(RowIndex, 6).Style.Fill.BackgroundColor.SetColor(RFHealthGetColor(MDIMain.CurrentConfigSet.aps(CurrentAP.id).slot(slotindex).RFHealth.Health, MDIMain.CurrentConfigSet.aps(CurrentAP.id).slot(slotindex).RFHealth.NeighborCoChannel))


                    WorkSheet.Cells(RowIndex, 7).Value = MDIMain.CurrentConfigSet.aps(CurrentAP.id).slot(slotindex).RFHealth.SideChannel
                    WorkSheet.Cells(RowIndex, 7).Style.Fill.PatternType = Style.ExcelFillStyle.Solid
                    WorkSheet.Cells(RowIndex, 7).Style.Border.BorderAround(ExcelBorderStyle.Thin, Color.LightGray)
                    WorkSheet.Cells(RowIndex, 7).Style.Fill.BackgroundColor.SetColor(RFHealthGetColor(MDIMain.CurrentConfigSet.aps(CurrentAP.id).slot(slotindex).RFHealth.Health, MDIMain.CurrentConfigSet.aps(CurrentAP.id).slot(slotindex).RFHealth.SideChannel))

                    WorkSheet.Cells(RowIndex, 8).Value = MDIMain.CurrentConfigSet.aps(CurrentAP.id).slot(slotindex).RFHealth.RadioUtilization
                    WorkSheet.Cells(RowIndex, 8).Style.Fill.PatternType = Style.ExcelFillStyle.Solid
                    WorkSheet.Cells(RowIndex, 8).Style.Border.BorderAround(ExcelBorderStyle.Thin, Color.LightGray)
                    WorkSheet.Cells(RowIndex, 8).Style.Fill.BackgroundColor.SetColor(RFHealthGetColor(MDIMain.CurrentConfigSet.aps(CurrentAP.id).slot(slotindex).RFHealth.Health, MDIMain.CurrentConfigSet.aps(CurrentAP.id).slot(slotindex).RFHealth.RadioUtilization))


                    WorkSheet.Cells(RowIndex, 9).Value = MDIMain.CurrentConfigSet.aps(CurrentAP.id).slot(slotindex).RFHealth.NoiseSameChannel
                    WorkSheet.Cells(RowIndex, 9).Style.Fill.PatternType = Style.ExcelFillStyle.Solid
                    WorkSheet.Cells(RowIndex, 9).Style.Border.BorderAround(ExcelBorderStyle.Thin, Color.LightGray)
                    WorkSheet.Cells(RowIndex, 9).Style.Fill.BackgroundColor.SetColor(RFHealthGetColor(MDIMain.CurrentConfigSet.aps(CurrentAP.id).slot(slotindex).RFHealth.Health, MDIMain.CurrentConfigSet.aps(CurrentAP.id).slot(slotindex).RFHealth.NoiseSameChannel))

                    WorkSheet.Cells(RowIndex, 10).Value = MDIMain.CurrentConfigSet.aps(CurrentAP.id).slot(slotindex).RFHealth.NoiseSideChannel
                    WorkSheet.Cells(RowIndex, 10).Style.Fill.PatternType = Style.ExcelFillStyle.Solid
                    WorkSheet.Cells(RowIndex, 10).Style.Border.BorderAround(ExcelBorderStyle.Thin, Color.LightGray)
                    WorkSheet.Cells(RowIndex, 10).Style.Fill.BackgroundColor.SetColor(RFHealthGetColor(MDIMain.CurrentConfigSet.aps(CurrentAP.id).slot(slotindex).RFHealth.Health, MDIMain.CurrentConfigSet.aps(CurrentAP.id).slot(slotindex).RFHealth.NoiseSideChannel))

                    WorkSheet.Cells(RowIndex, 11).Value = MDIMain.CurrentConfigSet.aps(CurrentAP.id).slot(slotindex).RFHealth.InterferenceSameChannel
                    WorkSheet.Cells(RowIndex, 11).Style.Fill.PatternType = Style.ExcelFillStyle.Solid
                    WorkSheet.Cells(RowIndex, 11).Style.Border.BorderAround(ExcelBorderStyle.Thin, Color.LightGray)
                    WorkSheet.Cells(RowIndex, 11).Style.Fill.BackgroundColor.SetColor(RFHealthGetColor(MDIMain.CurrentConfigSet.aps(CurrentAP.id).slot(slotindex).RFHealth.Health, MDIMain.CurrentConfigSet.aps(CurrentAP.id).slot(slotindex).RFHealth.InterferenceSameChannel))

                    WorkSheet.Cells(RowIndex, 12).Value = MDIMain.CurrentConfigSet.aps(CurrentAP.id).slot(slotindex).RFHealth.InterferenceSideChannel
                    WorkSheet.Cells(RowIndex, 12).Style.Fill.PatternType = Style.ExcelFillStyle.Solid
                    WorkSheet.Cells(RowIndex, 12).Style.Border.BorderAround(ExcelBorderStyle.Thin, Color.LightGray)
                    WorkSheet.Cells(RowIndex, 12).Style.Fill.BackgroundColor.SetColor(RFHealthGetColor(MDIMain.CurrentConfigSet.aps(CurrentAP.id).slot(slotindex).RFHealth.Health, MDIMain.CurrentConfigSet.aps(CurrentAP.id).slot(slotindex).RFHealth.InterferenceSideChannel))

                    WorkSheet.Cells(RowIndex, 13).Value = MDIMain.CurrentConfigSet.aps(CurrentAP.id).slot(slotindex).RFHealth.LowSNRClients
                    WorkSheet.Cells(RowIndex, 13).Style.Fill.PatternType = Style.ExcelFillStyle.Solid
                    WorkSheet.Cells(RowIndex, 13).Style.Border.BorderAround(ExcelBorderStyle.Thin, Color.LightGray)
                    WorkSheet.Cells(RowIndex, 13).Style.Fill.BackgroundColor.SetColor(RFHealthGetColor(MDIMain.CurrentConfigSet.aps(CurrentAP.id).slot(slotindex).RFHealth.Health, MDIMain.CurrentConfigSet.aps(CurrentAP.id).slot(slotindex).RFHealth.LowSNRClients))

                    ' The PDA value goes under the Clean Air Devices heading written in row 1.
                    WorkSheet.Cells(RowIndex, 14).Value = MDIMain.CurrentConfigSet.aps(CurrentAP.id).slot(slotindex).RFHealth.PDA
                    WorkSheet.Cells(RowIndex, 14).Style.Fill.PatternType = Style.ExcelFillStyle.Solid
                    WorkSheet.Cells(RowIndex, 14).Style.Border.BorderAround(ExcelBorderStyle.Thin, Color.LightGray)
                    WorkSheet.Cells(RowIndex, 14).Style.Fill.BackgroundColor.SetColor(RFHealthGetColor(MDIMain.CurrentConfigSet.aps(CurrentAP.id).slot(slotindex).RFHealth.Health, MDIMain.CurrentConfigSet.aps(CurrentAP.id).slot(slotindex).RFHealth.PDA))
                End If
            Next

        Next

        ' Second pass: AP groups reached through each controller in ngcontrollers. RowIndex
        ' carries on from the first pass, so if the first pass wrote rows 2 to 4, the first row
        ' here is 5. An AP that also appears in a config-set group gets a second row.
        For Each Controller As ngwc_mem_struct.ngcontroller In MDIMain.CurrentConfigSet.ngcontrollers
            For Each APGroup As APGroup In Controller.ApGroupsList
                For Each CurrentAP As APGroupAP In APGroup.Aps
                    ' This is the same slot and RadioUp filter as the first pass, and the AP
                    ' record again comes from the shared aps collection rather than from the
                    ' controller.
                    If MDIMain.CurrentConfigSet.aps(CurrentAP.id).slot(slotindex).RadioUp Then
                        RowIndex = RowIndex + 1
                        ' Column 1 still comes from the AP record's controller field, not from the
                        ' Controller being walked by this loop.
                        WorkSheet.Cells(RowIndex, 1).Value = MDIMain.CurrentConfigSet.aps(CurrentAP.id).controller
                        WorkSheet.Cells(RowIndex, 2).Value = APGroup.Name
                        WorkSheet.Cells(RowIndex, 3).Value = MDIMain.CurrentConfigSet.aps(CurrentAP.id).name

                        ' From here the row is built exactly as in the first pass, column for
                        ' column. A change to one loop's columns or colouring has to be made in
                        ' the other as well to keep the two sets of rows consistent.
                        WorkSheet.Cells(RowIndex, 4).Value = MDIMain.CurrentConfigSet.aps(CurrentAP.id).slot(slotindex).RFHealth.Health
                        WorkSheet.Cells(RowIndex, 4).Style.Fill.PatternType = Style.ExcelFillStyle.Solid
                        WorkSheet.Cells(RowIndex, 4).Style.Border.BorderAround(ExcelBorderStyle.Thin, Color.LightGray)
                        WorkSheet.Cells(RowIndex, 4).Style.Fill.BackgroundColor.SetColor(RFHealthTotalGetColor(MDIMain.CurrentConfigSet.aps(CurrentAP.id).slot(slotindex).RFHealth.Health))

                        WorkSheet.Cells(RowIndex, 5).Value = MDIMain.CurrentConfigSet.aps(CurrentAP.id).slot(slotindex).RFHealth.NeighborChannelUtilzation
                        WorkSheet.Cells(RowIndex, 5).Style.Fill.PatternType = Style.ExcelFillStyle.Solid
                        WorkSheet.Cells(RowIndex, 5).Style.Border.BorderAround(ExcelBorderStyle.Thin, Color.LightGray)
                        WorkSheet.Cells(RowIndex, 5).Style.Fill.BackgroundColor.SetColor(RFHealthGetColor(MDIMain.CurrentConfigSet.aps(CurrentAP.id).slot(slotindex).RFHealth.Health, MDIMain.CurrentConfigSet.aps(CurrentAP.id).slot(slotindex).RFHealth.NeighborChannelUtilzation))

                        WorkSheet.Cells(RowIndex, 6).Value = MDIMain.CurrentConfigSet.aps(CurrentAP.id).slot(slotindex).RFHealth.NeighborCoChannel
                        WorkSheet.Cells(RowIndex, 6).Style.Fill.PatternType = Style.ExcelFillStyle.Solid
                        WorkSheet.Cells(RowIndex, 6).Style.Border.BorderAround(ExcelBorderStyle.Thin, Color.LightGray)
                        WorkSheet.Cells(RowIndex, 6).Style.Fill.BackgroundColor.SetColor(RFHealthGetColor(MDIMain.CurrentConfigSet.aps(CurrentAP.id).slot(slotindex).RFHealth.Health, MDIMain.CurrentConfigSet.aps(CurrentAP.id).slot(slotindex).RFHealth.NeighborCoChannel))


                        WorkSheet.Cells(RowIndex, 7).Value = MDIMain.CurrentConfigSet.aps(CurrentAP.id).slot(slotindex).RFHealth.SideChannel
                        WorkSheet.Cells(RowIndex, 7).Style.Fill.PatternType = Style.ExcelFillStyle.Solid
                        WorkSheet.Cells(RowIndex, 7).Style.Border.BorderAround(ExcelBorderStyle.Thin, Color.LightGray)
                        WorkSheet.Cells(RowIndex, 7).Style.Fill.BackgroundColor.SetColor(RFHealthGetColor(MDIMain.CurrentConfigSet.aps(CurrentAP.id).slot(slotindex).RFHealth.Health, MDIMain.CurrentConfigSet.aps(CurrentAP.id).slot(slotindex).RFHealth.SideChannel))

                        WorkSheet.Cells(RowIndex, 8).Value = MDIMain.CurrentConfigSet.aps(CurrentAP.id).slot(slotindex).RFHealth.RadioUtilization
                        WorkSheet.Cells(RowIndex, 8).Style.Fill.PatternType = Style.ExcelFillStyle.Solid
                        WorkSheet.Cells(RowIndex, 8).Style.Border.BorderAround(ExcelBorderStyle.Thin, Color.LightGray)
                        WorkSheet.Cells(RowIndex, 8).Style.Fill.BackgroundColor.SetColor(RFHealthGetColor(MDIMain.CurrentConfigSet.aps(CurrentAP.id).slot(slotindex).RFHealth.Health, MDIMain.CurrentConfigSet.aps(CurrentAP.id).slot(slotindex).RFHealth.RadioUtilization))


                        WorkSheet.Cells(RowIndex, 9).Value = MDIMain.CurrentConfigSet.aps(CurrentAP.id).slot(slotindex).RFHealth.NoiseSameChannel
                        WorkSheet.Cells(RowIndex, 9).Style.Fill.PatternType = Style.ExcelFillStyle.Solid
                        WorkSheet.Cells(RowIndex, 9).Style.Border.BorderAround(ExcelBorderStyle.Thin, Color.LightGray)
                        WorkSheet.Cells(RowIndex, 9).Style.Fill.BackgroundColor.SetColor(RFHealthGetColor(MDIMain.CurrentConfigSet.aps(CurrentAP.id).slot(slotindex).RFHealth.Health, MDIMain.CurrentConfigSet.aps(CurrentAP.id).slot(slotindex).RFHealth.NoiseSameChannel))

                        WorkSheet.Cells(RowIndex, 10).Value = MDIMain.CurrentConfigSet.aps(CurrentAP.id).slot(slotindex).RFHealth.NoiseSideChannel
                        WorkSheet.Cells(RowIndex, 10).Style.Fill.PatternType = Style.ExcelFillStyle.Solid
                        WorkSheet.Cells(RowIndex, 10).Style.Border.BorderAround(ExcelBorderStyle.Thin, Color.LightGray)
                        WorkSheet.Cells(RowIndex, 10).Style.Fill.BackgroundColor.SetColor(RFHealthGetColor(MDIMain.CurrentConfigSet.aps(CurrentAP.id).slot(slotindex).RFHealth.Health, MDIMain.CurrentConfigSet.aps(CurrentAP.id).slot(slotindex).RFHealth.NoiseSideChannel))

                        WorkSheet.Cells(RowIndex, 11).Value = MDIMain.CurrentConfigSet.aps(CurrentAP.id).slot(slotindex).RFHealth.InterferenceSameChannel
                        WorkSheet.Cells(RowIndex, 11).Style.Fill.PatternType = Style.ExcelFillStyle.Solid
                        WorkSheet.Cells(RowIndex, 11).Style.Border.BorderAround(ExcelBorderStyle.Thin, Color.LightGray)
                        WorkSheet.Cells(RowIndex, 11).Style.Fill.BackgroundColor.SetColor(RFHealthGetColor(MDIMain.CurrentConfigSet.aps(CurrentAP.id).slot(slotindex).RFHealth.Health, MDIMain.CurrentConfigSet.aps(CurrentAP.id).slot(slotindex).RFHealth.InterferenceSameChannel))

                        WorkSheet.Cells(RowIndex, 12).Value = MDIMain.CurrentConfigSet.aps(CurrentAP.id).slot(slotindex).RFHealth.InterferenceSideChannel
                        WorkSheet.Cells(RowIndex, 12).Style.Fill.PatternType = Style.ExcelFillStyle.Solid
                        WorkSheet.Cells(RowIndex, 12).Style.Border.BorderAround(ExcelBorderStyle.Thin, Color.LightGray)
                        WorkSheet.Cells(RowIndex, 12).Style.Fill.BackgroundColor.SetColor(RFHealthGetColor(MDIMain.CurrentConfigSet.aps(CurrentAP.id).slot(slotindex).RFHealth.Health, MDIMain.CurrentConfigSet.aps(CurrentAP.id).slot(slotindex).RFHealth.InterferenceSideChannel))

                        WorkSheet.Cells(RowIndex, 13).Value = MDIMain.CurrentConfigSet.aps(CurrentAP.id).slot(slotindex).RFHealth.LowSNRClients
                        WorkSheet.Cells(RowIndex, 13).Style.Fill.PatternType = Style.ExcelFillStyle.Solid
                        WorkSheet.Cells(RowIndex, 13).Style.Border.BorderAround(ExcelBorderStyle.Thin, Color.LightGray)
                        WorkSheet.Cells(RowIndex, 13).Style.Fill.BackgroundColor.SetColor(RFHealthGetColor(MDIMain.CurrentConfigSet.aps(CurrentAP.id).slot(slotindex).RFHealth.Health, MDIMain.CurrentConfigSet.aps(CurrentAP.id).slot(slotindex).RFHealth.LowSNRClients))

                        ' This is the last column. After it the loops move on without closing or
                        ' saving anything, leaving the worksheet in pack for the caller.
                        WorkSheet.Cells(RowIndex, 14).Value = MDIMain.CurrentConfigSet.aps(CurrentAP.id).slot(slotindex).RFHealth.PDA
                        WorkSheet.Cells(RowIndex, 14).Style.Fill.PatternType = Style.ExcelFillStyle.Solid
                        WorkSheet.Cells(RowIndex, 14).Style.Border.BorderAround(ExcelBorderStyle.Thin, Color.LightGray)
                        WorkSheet.Cells(RowIndex, 14).Style.Fill.BackgroundColor.SetColor(RFHealthGetColor(MDIMain.CurrentConfigSet.aps(CurrentAP.id).slot(slotindex).RFHealth.Health, MDIMain.CurrentConfigSet.aps(CurrentAP.id).slot(slotindex).RFHealth.PDA))
                    End If
                Next

            Next

        Next


    End Sub

End Module
