' Fills the shared gridInfo grid on the main form with either one controller's best-practice
' compliance for a chosen category or per-slot RF density data for every AP.
' ShowBestPracticesAllControllerDetails clears the grid, builds four columns and a bold header
' row, then calls ShowBPDetails to add one row per best practice and appends a compliance-level
' row. It finishes by coloring that percentage cell and passing the grid to ShowInfoTab1.
' ShowFRAInfo builds its own five-column layout and adds one row per AP radio slot that has a
' band.
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.Drawing.Drawing2D
Imports System.Security.Cryptography
Imports System.ComponentModel


Partial Public Class main
    Inherits System.Windows.Forms.Form




    ''' <summary>
    ''' Expects gridInfo to already have at least four columns and rows are appended after whatever
    ''' is there, so the caller must set up columns and the header first; bestpractice holds the IDs
    ''' that failed the check.
    ''' </summary>
    Public Sub ShowBPDetails(ByRef bespracticelist As List(Of BestPracticesEnable), ByRef bestpractice As List(Of Integer), ByVal index As Integer)
        For Each bpe As BestPracticesEnable In bespracticelist
            'Try to find the actual name for that BP 
            Dim spotFindMessage As Integer = messages.messagesClassDB.FindIndex(Function(i) i.applicableTo = enumerations.WLC_SW_TYPE.UNKNOWN And i.id = bpe.bestPracticesID)
            Dim messageFound As messages.MessageClass = messages.messagesClassDB(spotFindMessage)

            ' Cell 1 is left blank here and filled just below through the last row, which is
            ' always the row just added.
            gridInfo.Rows.Add("", "", bpe.bestPracticesID, messageFound.text)
            ' An ID found in the failed list reads "No" on red; any other ID reads "Yes" on green.
            If bestpractice.Contains(bpe.bestPracticesID) Then
                'Not compliant
                gridInfo.Rows(gridInfo.Rows.Count - 1).Cells(1).Value = "No"
                gridInfo.Rows(gridInfo.Rows.Count - 1).Cells(1).Style.BackColor = Color.Red
            Else
                'Is Compliant 
                gridInfo.Rows(gridInfo.Rows.Count - 1).Cells(1).Value = "Yes"
                gridInfo.Rows(gridInfo.Rows.Count - 1).Cells(1).Style.BackColor = Color.Green
            End If
            ' Runs after the compliance coloring so that a disabled practice turns the whole row,
            ' including the red or green cell, gray while keeping its Yes/No text.
            If bpe.bestPracticesEnabled = False Then
                'Disabled, we'll show something different in this case. 
                gridInfo.Rows(gridInfo.Rows.Count - 1).DefaultCellStyle.BackColor = Color.DimGray
                gridInfo.Rows(gridInfo.Rows.Count - 1).Cells(1).Style.BackColor = Color.DimGray
            End If

        Next
    End Sub
    ''' <summary>
    ''' Shows the five columns AP Name, Slot, Current Band, COF % and Suggested Mode, filled from
    ''' the aps collection.
    ''' </summary>
    Public Sub ShowFRAInfo()
        ClearInfoGrid()
        gridInfo.Tag = "con"
        For f As Integer = 0 To 4
            gridInfo.Columns.Add("colgridInfodata" & CStr(f), "")
        Next
        gridInfo.Columns(0).HeaderText = "AP Name"
        gridInfo.Columns(1).HeaderText = "Slot"
        gridInfo.Columns(2).HeaderText = "Current Band"
        gridInfo.Columns(3).HeaderText = "COF %"
        gridInfo.Columns(4).HeaderText = "Suggested Mode"
        gridInfo.ColumnHeadersVisible = True
        lblInfo.Text = "AP RF Density status "
        For Each ap As ap In aps
            ' Only slots 0 and 1 are read; a slot whose CurrentBand is an empty string adds no
            ' row, so an AP with only slot 0 in use gives one row with Slot 0.
            For axx As Integer = 0 To 1
                If ap.slot(axx).CurrentBand <> "" Then
                    gridInfo.Rows.Add(ap.name, axx, ap.slot(axx).CurrentBand, ap.slot(axx).cof, ap.slot(axx).SuggestedMode)
                End If
            Next

        Next

    End Sub

    ''' <summary>
    ''' An index of 0 does nothing at all, leaving the grid as it was; any other index is read from
    ''' controllers for both the data and the label.
    ''' </summary>
    Public Sub ShowBestPracticesAllControllerDetails(ByVal index As Integer, ByVal category As String)
     
        If index <> 0 Then
            ClearInfoGrid()
            gridInfo.Tag = "con"
            gridInfo.Columns.Add("colgridInfodata", "")
            gridInfo.Columns.Add("colgridInfodata2", "")
            gridInfo.Columns.Add("colgridInfodata3", "")
            gridInfo.Columns.Add("colgridInfodata4", "")
            ' The incomplete banner goes in before the header row so it shows at the top of the
            ' grid.
            If controllers(index).Incomplete = True Then
                gridInfo.Rows.Add("------ Incomplete Configuration ------")
            End If

            lblInfo.Text = "Best Practices Details - Controller: " & controllers(index).Name
            ' The header is a normal data row in bold, since the grid's own column headers are
            ' added with empty text.
            gridInfo.Rows.Add("", "Compliant", "ID", "Description")
            gridInfo.Rows(gridInfo.Rows.Count - 1).DefaultCellStyle.Font = New System.Drawing.Font("Arial", 8, FontStyle.Bold)
            ' A category not listed here adds neither practice rows nor a compliance row, so only
            ' the header (and any banner) remains.
            Select Case category
                Case "AP"
                    ShowBPDetails(MDIMain.BestPracticesLists.AP, controllers(index).BestPractices.AP, index)
                    ' The "##0" format rounds to a whole number with at least one digit, so 87.6
                    ' shows as "88%" and 0 shows as "0%".
                    gridInfo.Rows.Add("Compliance Level: ", String.Format("{0:##0}", controllers(index).BestPractices.APCompliance) & "%")
                    gridInfo.Rows(gridInfo.Rows.Count - 1).DefaultCellStyle.Font = New System.Drawing.Font("Arial", 15, FontStyle.Regular)
                Case "General"
                    ShowBPDetails(MDIMain.BestPracticesLists.General, controllers(index).BestPractices.General, index)
                    gridInfo.Rows.Add("Compliance Level: ", String.Format("{0:##0}", controllers(index).BestPractices.GeneralCompliance) & "%")
                    gridInfo.Rows(gridInfo.Rows.Count - 1).DefaultCellStyle.Font = New System.Drawing.Font("Arial", 15, FontStyle.Regular)
                Case "Mobility"
                    ShowBPDetails(MDIMain.BestPracticesLists.Mobility, controllers(index).BestPractices.Mobility, index)
                    gridInfo.Rows.Add("Compliance Level: ", String.Format("{0:##0}", controllers(index).BestPractices.MobilityCompliance) & "%")
                    gridInfo.Rows(gridInfo.Rows.Count - 1).DefaultCellStyle.Font = New System.Drawing.Font("Arial", 15, FontStyle.Regular)
                Case "RF"
                    ShowBPDetails(MDIMain.BestPracticesLists.RF, controllers(index).BestPractices.RF, index)
                    gridInfo.Rows.Add("Compliance Level: ", String.Format("{0:##0}", controllers(index).BestPractices.RFCompliance) & "%")
                    gridInfo.Rows(gridInfo.Rows.Count - 1).DefaultCellStyle.Font = New System.Drawing.Font("Arial", 15, FontStyle.Regular)

                Case "Voice - Calranex"
                    ShowBPDetails(MDIMain.BestPracticesLists.Voice, controllers(index).BestPractices.Voice, index)
                    gridInfo.Rows.Add("Compliance Level: ", String.Format("{0:##0}", controllers(index).BestPractices.voiceCompliance) & "%")
                    gridInfo.Rows(gridInfo.Rows.Count - 1).DefaultCellStyle.Font = New System.Drawing.Font("Arial", 15, FontStyle.Regular)
                Case "Voice - Spectralink"
                    ShowBPDetails(MDIMain.BestPracticesLists.Spectralink, controllers(index).BestPractices.Spectralink, index)
                    gridInfo.Rows.Add("Compliance Level: ", String.Format("{0:##0}", controllers(index).BestPractices.SpectralinkCompliance) & "%")
                    gridInfo.Rows(gridInfo.Rows.Count - 1).DefaultCellStyle.Font = New System.Drawing.Font("Arial", 15, FontStyle.Regular)
                Case "Voice - Vocera"
                    ShowBPDetails(MDIMain.BestPracticesLists.Vocera, controllers(index).BestPractices.Vocera, index)
                    gridInfo.Rows.Add("Compliance Level: ", String.Format("{0:##0}", controllers(index).BestPractices.VoceraCompliance) & "%")
                    gridInfo.Rows(gridInfo.Rows.Count - 1).DefaultCellStyle.Font = New System.Drawing.Font("Arial", 15, FontStyle.Regular)


                Case "Mesh"
                    ShowBPDetails(MDIMain.BestPracticesLists.MEsh, controllers(index).BestPractices.Mesh, index)
                    gridInfo.Rows.Add("Compliance Level: ", String.Format("{0:##0}", controllers(index).BestPractices.MeshCompliance) & "%")
                    gridInfo.Rows(gridInfo.Rows.Count - 1).DefaultCellStyle.Font = New System.Drawing.Font("Arial", 15, FontStyle.Regular)


                Case "Flex"
                    ShowBPDetails(MDIMain.BestPracticesLists.Flex, controllers(index).BestPractices.Flex, index)
                    gridInfo.Rows.Add("Compliance Level: ", String.Format("{0:##0}", controllers(index).BestPractices.FlexCompliance) & "%")
                    gridInfo.Rows(gridInfo.Rows.Count - 1).DefaultCellStyle.Font = New System.Drawing.Font("Arial", 15, FontStyle.Regular)

                Case "BYOD"
                    ShowBPDetails(MDIMain.BestPracticesLists.BYOD, controllers(index).BestPractices.BYOD, index)
                    gridInfo.Rows.Add("Compliance Level: ", String.Format("{0:##0}", controllers(index).BestPractices.BYODCompliance) & "%")
                    gridInfo.Rows(gridInfo.Rows.Count - 1).DefaultCellStyle.Font = New System.Drawing.Font("Arial", 15, FontStyle.Regular)

                Case "Security"
                    ShowBPDetails(MDIMain.BestPracticesLists.Security, controllers(index).BestPractices.Security, index)
                    gridInfo.Rows.Add("Compliance Level: ", String.Format("{0:##0}", controllers(index).BestPractices.SecurityCompliance) & "%")
                    gridInfo.Rows(gridInfo.Rows.Count - 1).DefaultCellStyle.Font = New System.Drawing.Font("Arial", 15, FontStyle.Regular)

            End Select

            ' Only the compliance-level row puts a "%" in cell 1, because practice rows hold "Yes"
            ' or "No" and the header holds "Compliant"; the Nothing check covers rows such as the
            ' banner, whose cell 1 was never given a value.
            For Each row As DataGridViewRow In gridInfo.Rows
                If IsNothing(row.Cells(1).Value) = False And InStr(row.Cells(1).Value, "%") > 0 Then
                    ' Val reads the leading number, so "88%" gives 88 and turns green; values are
                    ' whole numbers after formatting, so 41 to 79 turn orange and 40 or less, such
                    ' as "40%", turn red.
                    If Val(row.Cells(1).Value) >= 80 Then
                        'Compliance Level in green 
                        row.Cells(1).Style.BackColor = Color.Green
                    ElseIf Val(row.Cells(1).Value) < 80 And Val(row.Cells(1).Value) > 40 Then
                        'between 41 and 79 % - show in orange
                        row.Cells(1).Style.BackColor = Color.Orange
                    ElseIf Val(row.Cells(1).Value) <= 40 Then
                        'non-compliant
                        row.Cells(1).Style.BackColor = Color.Red
                    End If
                End If
            Next
            ' Called last, after all rows and colors are in place, with the filled grid.
            ShowInfoTab1(gridInfo)

        End If

    End Sub

End Class
