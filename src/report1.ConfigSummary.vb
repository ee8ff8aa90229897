' Builds an Excel workbook that summarizes the current configuration set, using the EPPlus
' (OfficeOpenXml) package API. ExportConfigSummary creates the "-ConfigSummary.xlsx" file, calls
' IndexSheet to add a "Contents" sheet, and then calls the sheet builders one after another. Each
' builder call is guarded by the same collection counts (controllers, ngcontrollers, aps,
' APGroups, Flexgroups and the message grids) that IndexSheet uses to decide which links to write.
' The contents links point to sheets by name, so a link only resolves if a sheet with exactly that
' name is added to the package. The two color helpers at the end map health scores to red, yellow
' or green using bands split at 40 and 65.
Imports OfficeOpenXml
Imports OfficeOpenXml.Style
Imports System.IO
Imports Drawing = System.Drawing

Partial Module report1
    ''' <summary>
    ''' Adds the "Contents" sheet first, so it becomes the first tab of the workbook. It fills
    ''' column 1 with section links and column 2 with one link per controller, moving down one row
    ''' per entry with the local row counter.
    ''' </summary>
    Public Sub IndexSheet(ByVal pack As ExcelPackage, ByVal file As FileInfo)
        Dim row As Integer
        Dim index As ExcelWorksheet
        index = pack.Workbook.Worksheets.Add("Contents")
        index.Column(1).Width = 50
        index.Column(2).Width = 50
        index.Cells(1, 1).Value = "Table of contents"
        index.Cells(1, 1).Style.Font.Size = 15
        ' DateString is the Visual Basic current-date string, so the stamp shows the day the
        ' export was run. The version text is a fixed literal.
        index.Cells(2, 1).Value = "Generated: " & DateString & ". WLCCA Ver: 4.4(15)"
        index.Cells(2, 1).Style.Font.Size = 6
        ' The "#'Sheet'!A1" target makes HYPERLINK jump inside this workbook. The single quotes
        ' let sheet names that contain spaces resolve. EPPlus formulas are assigned without a
        ' leading "=".
        index.Cells(4, 1).Formula = "HYPERLINK(""#'RF Summary All Controllers'!A1"",""RF Summary"")"
        index.Cells(4, 1).Style.Font.Color.SetColor(Drawing.Color.Blue)
        index.Cells(4, 1).Style.Font.UnderLine = True
        index.Cells(5, 1).Value = "Controllers:"
        ' row starts on the "Controllers:" label row, and each later entry increments before
        ' writing, so the first controller link lands on row 6.
        row = 5

        If MDIMain.CurrentConfigSet.controllers.Count > 0 Then
            Dim co As Integer = MDIMain.CurrentConfigSet.controllers.Count
            ' controllers is read with indices 1 through Count, while ngcontrollers below uses 0
            ' through Count-1. For three controllers the links land on rows 6, 7 and 8.
            For I = 1 To co
                row += 1
                ' The controller name is used both as the target sheet name and as the link text,
                ' so the link only works if that controller's sheet is named exactly the same.
                index.Cells(row, 2).Formula = "HYPERLINK(""#'" & MDIMain.CurrentConfigSet.controllers(I).Name & "'!A1""," & """" & MDIMain.CurrentConfigSet.controllers(I).Name & """" & ")"
                index.Cells(row, 2).Style.Font.Color.SetColor(Drawing.Color.Blue)
                index.Cells(row, 2).Style.Font.UnderLine = True
            Next
        End If
        If MDIMain.CurrentConfigSet.ngcontrollers.Count > 0 Then
            Dim co As Integer = MDIMain.CurrentConfigSet.ngcontrollers.Count
            For I = 0 To co - 1
                row += 1
                index.Cells(row, 2).Formula = "HYPERLINK(""#'" & MDIMain.CurrentConfigSet.ngcontrollers(I).Name & "'!A1""," & """" & MDIMain.CurrentConfigSet.ngcontrollers(I).Name & """" & ")"
                index.Cells(row, 2).Style.Font.Color.SetColor(Drawing.Color.Blue)
                index.Cells(row, 2).Style.Font.UnderLine = True
            Next
        End If

        ' The RF Profiles and Mobility links are always written, because ExportConfigSummary
        ' always calls RFProfileSheet and MobilitySheet. For example, with 2 controllers and 1
        ' ngcontroller the links fill rows 6 to 8, RF Profiles goes on row 9 and Mobility on row
        ' 10.
        row += 1
        index.Cells(row, 1).Formula = "HYPERLINK(""#'RF Profiles'!A1"",""RF Profiles"")"
        index.Cells(row, 1).Style.Font.Color.SetColor(Drawing.Color.Blue)
        index.Cells(row, 1).Style.Font.UnderLine = True


        row += 1
        index.Cells(row, 1).Formula = "HYPERLINK(""#'Mobility'!A1"",""Mobility"")"
        index.Cells(row, 1).Style.Font.Color.SetColor(Drawing.Color.Blue)
        index.Cells(row, 1).Style.Font.UnderLine = True

        ' Every AP-based link is written only when aps is non-empty, the same condition that
        ' ExportConfigSummary uses before it builds any AP sheet.
        If MDIMain.CurrentConfigSet.aps.Count > 0 Then
            row += 1
            index.Cells(row, 1).Formula = "HYPERLINK(""#'AP Config'!A1"",""APs Configuration"")"
            index.Cells(row, 1).Style.Font.Color.SetColor(Drawing.Color.Blue)
            index.Cells(row, 1).Style.Font.UnderLine = True


            row += 1
            index.Cells(row, 1).Formula = "HYPERLINK(""#'APs RF Summary-2.4GHz'!A1"",""APs RF Summary-2.4GHz"")"
            index.Cells(row, 1).Style.Font.Color.SetColor(Drawing.Color.Blue)
            index.Cells(row, 1).Style.Font.UnderLine = True

            row += 1
            index.Cells(row, 1).Formula = "HYPERLINK(""#'APs RF Summary-5GHz'!A1"",""APs RF Summary-5GHz"")"
            index.Cells(row, 1).Style.Font.Color.SetColor(Drawing.Color.Blue)
            index.Cells(row, 1).Style.Font.UnderLine = True

            ' Groups
            If MDIMain.CurrentConfigSet.APGroups.Count > 0 Then
                ' The eight AP-group links (stats, health, SNR and RSSI, each in 2.4GHz and 5GHz)
                ' appear only when APGroups is non-empty.
                row += 1
                index.Cells(row, 1).Formula = "HYPERLINK(""#'RF Stats AP Groups 2.4GHz'!A1"",""RF Stats AP Groups 2.4GHz"")"
                index.Cells(row, 1).Style.Font.Color.SetColor(Drawing.Color.Blue)
                index.Cells(row, 1).Style.Font.UnderLine = True

                row += 1
                index.Cells(row, 1).Formula = "HYPERLINK(""#'RF Stats AP Groups 5GHz'!A1"",""RF Stats AP Groups 5GHz"")"
                index.Cells(row, 1).Style.Font.Color.SetColor(Drawing.Color.Blue)
                index.Cells(row, 1).Style.Font.UnderLine = True


                row += 1
                index.Cells(row, 1).Formula = "HYPERLINK(""#'RF Health AP Groups 2.4GHz'!A1"",""RF Health AP Groups 2.4GHz"")"
                index.Cells(row, 1).Style.Font.Color.SetColor(Drawing.Color.Blue)
                index.Cells(row, 1).Style.Font.UnderLine = True

                row += 1
                index.Cells(row, 1).Formula = "HYPERLINK(""#'RF Health AP Groups 5GHz'!A1"",""RF Health AP Groups 5GHz"")"
                index.Cells(row, 1).Style.Font.Color.SetColor(Drawing.Color.Blue)
                index.Cells(row, 1).Style.Font.UnderLine = True

                row += 1
                index.Cells(row, 1).Formula = "HYPERLINK(""#'SNR Client Distribution AP Groups 2.4GHz'!A1"",""SNR Client Distribution AP Groups 2.4GHz"")"
                index.Cells(row, 1).Style.Font.Color.SetColor(Drawing.Color.Blue)
                index.Cells(row, 1).Style.Font.UnderLine = True

                row += 1
                index.Cells(row, 1).Formula = "HYPERLINK(""#'SNR Client Distribution AP Groups 5GHz'!A1"",""SNR Client Distribution AP Groups 5GHz"")"
                index.Cells(row, 1).Style.Font.Color.SetColor(Drawing.Color.Blue)
                index.Cells(row, 1).Style.Font.UnderLine = True

                row += 1
                index.Cells(row, 1).Formula = "HYPERLINK(""#'RSSI Client Distribution AP Groups 2.4GHz'!A1"",""RSSI Client Distribution AP Groups 2.4GHz"")"
                index.Cells(row, 1).Style.Font.Color.SetColor(Drawing.Color.Blue)
                index.Cells(row, 1).Style.Font.UnderLine = True

                row += 1
                index.Cells(row, 1).Formula = "HYPERLINK(""#'RSSI Client Distribution AP Groups 5GHz'!A1"",""RSSI Client Distribution AP Groups 5GHz"")"
                index.Cells(row, 1).Style.Font.Color.SetColor(Drawing.Color.Blue)
                index.Cells(row, 1).Style.Font.UnderLine = True
            End If
            ' This leaves row on the next free line, with or without AP groups, so the flex block
            ' writes its first link before incrementing.
            row += 1
            ' Flex Groups
            If MDIMain.CurrentConfigSet.Flexgroups.Count > 0 Then
                ' Unlike the other blocks, this one writes its first link on the current row
                ' without incrementing first, because row was already advanced just above.
                index.Cells(row, 1).Formula = "HYPERLINK(""#'RF Stats Flex Groups 2.4GHz'!A1"",""RF Stats Flex Groups 2.4GHz"")"
                index.Cells(row, 1).Style.Font.Color.SetColor(Drawing.Color.Blue)
                index.Cells(row, 1).Style.Font.UnderLine = True

                row += 1
                index.Cells(row, 1).Formula = "HYPERLINK(""#'RF Stats Flex Groups 5GHz'!A1"",""RF Stats Flex Groups 5GHz"")"
                index.Cells(row, 1).Style.Font.Color.SetColor(Drawing.Color.Blue)
                index.Cells(row, 1).Style.Font.UnderLine = True

                row += 1
                index.Cells(row, 1).Formula = "HYPERLINK(""#'RF Health Flex Groups 2.4GHz'!A1"",""RF Health Flex Groups 2.4GHz"")"
                index.Cells(row, 1).Style.Font.Color.SetColor(Drawing.Color.Blue)
                index.Cells(row, 1).Style.Font.UnderLine = True

                row += 1
                index.Cells(row, 1).Formula = "HYPERLINK(""#'RF Health Flex Groups 5GHz'!A1"",""RF Health Flex Groups 5GHz"")"
                index.Cells(row, 1).Style.Font.Color.SetColor(Drawing.Color.Blue)
                index.Cells(row, 1).Style.Font.UnderLine = True

                row += 1
                index.Cells(row, 1).Formula = "HYPERLINK(""#'RFHealth FlexG Details 2.4GHz'!A1"",""RF Health Flex Groups Details 2.4GHz"")"
                index.Cells(row, 1).Style.Font.Color.SetColor(Drawing.Color.Blue)
                index.Cells(row, 1).Style.Font.UnderLine = True

                row += 1
                index.Cells(row, 1).Formula = "HYPERLINK(""#'RFHealth FlexG Details 5GHz'!A1"",""RF Health Flex Groups Details 5GHz"")"
                index.Cells(row, 1).Style.Font.Color.SetColor(Drawing.Color.Blue)
                index.Cells(row, 1).Style.Font.UnderLine = True


                ' This extra increment leaves row on a free line, so the All APs 2.4GHz link below
                ' is written without its own increment, whether or not the flex block ran.
                row += 1
            End If
            ' All APs Health
            index.Cells(row, 1).Formula = "HYPERLINK(""#'RFHealth All APs 2.4GHz'!A1"",""RF Health All APs 2.4GHz"")"
            index.Cells(row, 1).Style.Font.Color.SetColor(Drawing.Color.Blue)
            index.Cells(row, 1).Style.Font.UnderLine = True

            ' After this link, row sits on the last written line, which is what the message blocks
            ' below expect.
            row += 1
            index.Cells(row, 1).Formula = "HYPERLINK(""#'RFHealth All APs 5GHz'!A1"",""RF Health All APs 5GHz"")"
            index.Cells(row, 1).Style.Font.Color.SetColor(Drawing.Color.Blue)
            index.Cells(row, 1).Style.Font.UnderLine = True

        End If


        ' Each message link increments before it writes, because row always points at the last
        ' line written. When aps is empty, that line is the Mobility link.
        If MDIMain.CurrentConfigSet.GlobalGridInfo.Count > 0 Then
            row += 1
            index.Cells(row, 1).Formula = "HYPERLINK(""#'Global Msgs'!A1"",""Global Messages"")"
            index.Cells(row, 1).Style.Font.Color.SetColor(Drawing.Color.Blue)
            index.Cells(row, 1).Style.Font.UnderLine = True
        End If

        If MDIMain.CurrentConfigSet.APGridInfo.Count > 0 Then
            row += 1
            index.Cells(row, 1).Formula = "HYPERLINK(""#'AP Msgs'!A1"",""APs Messages"")"
            index.Cells(row, 1).Style.Font.Color.SetColor(Drawing.Color.Blue)
            index.Cells(row, 1).Style.Font.UnderLine = True
        End If

        If MDIMain.CurrentConfigSet.VoiceGridInfo.Count > 0 Then
            row += 1
            index.Cells(row, 1).Formula = "HYPERLINK(""#'Voice Msgs'!A1"",""Voice Messages"")"
            index.Cells(row, 1).Style.Font.Color.SetColor(Drawing.Color.Blue)
            index.Cells(row, 1).Style.Font.UnderLine = True
        End If

        row += 1
    End Sub
    ''' <summary>
    ''' The output path is the given base name with "-ConfigSummary.xlsx" appended, for example
    ''' "site" becomes "site-ConfigSummary.xlsx".
    ''' </summary>
    Public Sub ExportConfigSummary(ByVal filename)
        ' An EPPlus package opened on an existing file loads that workbook. Deleting the file
        ' first makes the export start from an empty workbook, so adding "Contents" and the other
        ' sheets cannot collide with sheets left from an earlier run.
        If File.Exists(filename & "-ConfigSummary.xlsx") Then
            IO.File.Delete(filename & "-ConfigSummary.xlsx")

        End If
        Dim outFile As New IO.FileInfo(filename & "-ConfigSummary.xlsx")

        ' The progress form stays open for the whole generation. Its status text is set before
        ' each builder call, so it shows the step that is currently running.
        progress.Show()
        ' Nothing reaches disk until pck.Save() at the end of this block. The Using then disposes
        ' the package.
        Using pck As New ExcelPackage(outFile)
            ' generate the index sheet for table of contents
            IndexSheet(pck, outFile)
            ' generate the RF summary
            progress.status = "Generating RF Summary"
            ' Both RF summary builders can run when both controller kinds are present, each gated
            ' by its own count.
            If MDIMain.CurrentConfigSet.controllers.Count > 0 Then RFSummarySheet(pck)
            ' generate the RF summary
            If MDIMain.CurrentConfigSet.ngcontrollers.Count > 0 Then NGControllerRFSummarySheet(pck)

            ' generate the controller sheets
            progress.status = "Generating Controllers"
            ' The controller, RF profile and mobility sheets are built unconditionally, matching
            ' the links that IndexSheet always writes.
            ControllersSheets(pck)
            ' generate the RF profiles sheet
            progress.status = "Generating RF Prifiles"
            RFProfileSheet(pck)
            ' generate the mibilities
            progress.status = "Generating Mobility"
            MobilitySheet(pck)
            ' generate the APs sheets
            If MDIMain.CurrentConfigSet.aps.Count > 0 Then
                progress.status = "Generating APs Configuration"
                APConfigSheet(pck)
                progress.status = "Generating APs RF Summary"
                ' The 0 and 1 arguments pair with the 2.4GHz and 5GHz status texts and index
                ' links, and the same convention holds for the builder calls below.
                APRFSummarySheet(pck, 0)
                APRFSummarySheet(pck, 1)
                ' Sheets are added in call order, so the tabs run: stats for AP groups, stats for
                ' flex groups, health for AP groups, then health for flex groups. This differs
                ' from the grouping on the contents sheet, which is harmless because the links go
                ' by name.
                If MDIMain.CurrentConfigSet.APGroups.Count > 0 Then
                    progress.status = "Generating RF Stats AP Groups 2."
                    RFStatsAPGroupSheet(pck, 0)
                    progress.status = "Generating RF Stats AP Groups 5GHz"
                    RFStatsAPGroupSheet(pck, 1)
                End If
                ' generate the flex stats.
                If MDIMain.CurrentConfigSet.Flexgroups.Count > 0 Then
                    progress.status = "Generating RF Stats Flex Groups 2.4GHz"
                    RFStatsFlexGroupSheet(pck, 0)
                    progress.status = "Generating RF Stats Flex Groups 5GHz"
                    RFStatsFlexGroupSheet(pck, 1)
                End If
                ' generate the ap groups.
                If MDIMain.CurrentConfigSet.APGroups.Count > 0 Then
                    progress.status = "Generating RF Health AP Groups 2.4GHz"
                    RFHealthAPGroupsSheet(pck, 0)
                    progress.status = "Generating RF Health AP Groups 5GHz"
                    RFHealthAPGroupsSheet(pck, 1)
                End If
                ' generate The flex Groups
                If MDIMain.CurrentConfigSet.Flexgroups.Count > 0 Then
                    progress.status = "Generating RF Health Flex Groups 2.4GHz"
                    RFHealthFlexGroupsSheet(pck, 0)
                    progress.status = "Generating RF Health Flex Groups 5GHz"
                    RFHealthFlexGroupsSheet(pck, 1)
                    progress.status = "Generating RF Health Flex Groups Details 2.4GHz"
                    RFHealthFlexGroupDetails(pck, 0)
                    progress.status = "Generating RF Health Flex Groups Details 5GHz"
                    RFHealthFlexGroupDetails(pck, 1)

                End If
                progress.status = "Generating RF Health All APs 2.4GHz"
                RFHealthAllAPs(pck, 0)
                progress.status = "Generating RF Health All APs 5GHz"
                RFHealthAllAPs(pck, 1)
            End If
            ' In a single-line If, every statement after Then on that line is conditional, so both
            ' the status update and the sheet call run only when the grid has entries.
            If MDIMain.CurrentConfigSet.GlobalGridInfo.Count <> 0 Then progress.status = "Generating Global Messages" : GlobalMsgSheet(pck)
            If MDIMain.CurrentConfigSet.APGridInfo.Count <> 0 Then progress.status = "Generating APs Messages" : APMsgSheet(pck)
            If MDIMain.CurrentConfigSet.VoiceGridInfo.Count > 0 Then progress.status = "Generating Voice Messages " : VoiceMsgSheet(pck)
            pck.Save()
        End Using
        progress.Close()
    End Sub
#Region "RF Health"

    ''' <summary>
    ''' Colors an overall health score: below 40 is red, above 65 is light green, and 40 through 65
    ''' inclusive is yellow. For example, 40 gives yellow and 66 gives light green. With no As
    ''' clause, the color is returned as Object.
    ''' </summary>
    Public Function RFHealthTotalGetColor(ByVal Health As Integer)
        Select Case Health
            Case Is < 40
                Return Drawing.Color.Red
            Case Is > 65
                Return Drawing.Color.LightGreen
            Case Else
                Return Drawing.Color.Yellow
        End Select
    End Function
    ''' <summary>
    ''' Highlights a column value only when it falls in the same band as the overall Health, and
    ''' otherwise returns white. For example, Health 30 with HealthCol 35 gives red, Health 30 with
    ''' HealthCol 50 gives white, Health 50 with HealthCol 50 gives yellow, and any Health above 65
    ''' gives white.
    ''' </summary>
    Public Function RFHealthGetColor(ByVal Health As Integer, ByVal HealthCol As Integer)
        Select Case Health
            Case Is < 40
                If HealthCol < 40 Then Return Drawing.Color.Red
            Case Is > 65
                Return Drawing.Color.White
            Case Else
                ' Both yellow bounds are strict, so a HealthCol of exactly 41 or 65 falls through
                ' to white even when Health is in the middle band.
                If HealthCol > 41 And HealthCol < 65 Then Return Drawing.Color.Yellow
        End Select
        ' This default covers every band mismatch that did not return inside the Select.
        Return Drawing.Color.White
    End Function

#End Region

#Region "Mobility"
#End Region
End Module
