' Builds a site summary in the shared info grid and then hands the grid to ShowInfoTab1 for
' display. A bold "Total Messages" header is followed by one row per nonzero message category,
' then a bold "Devices" header with controller, AP, client and CleanAir totals.
Partial Public Class main
    Inherits System.Windows.Forms.Form

    ' Global variables

#Region " Summary Tab "

    Public Sub ShowControllerSiteSummary()

        ClearInfoGrid()

        ' Header text goes in the first column, labels in the second and values in the third.
        gridInfo.Columns.Add("colgridInfodata", "")
        gridInfo.Columns.Add("colgridInfodata2", "")
        gridInfo.Columns.Add("colgridInfodata3", "")

        lblInfo.Text = "Site Summary"

        gridInfo.Rows.Add("Total Messages")
        ' Rows.Count - 1 addresses the row just added, so only this header row turns bold.
        gridInfo.Rows(gridInfo.Rows.Count - 1).DefaultCellStyle.Font = New System.Drawing.Font("Arial", 8, FontStyle.Bold)
        ' A category with a count of zero gets no row at all rather than showing 0.
        If stats.MessagesBestPractices > 0 Then
            gridInfo.Rows.Add("", "Best Practices: ", stats.MessagesBestPractices)
        End If
        If stats.MessagesInformation > 0 Then
            gridInfo.Rows.Add("", "Informational: ", stats.MessagesInformation)
        End If
        If stats.MessagesConfigError > 0 Then
            gridInfo.Rows.Add("", "Config Errors: ", stats.MessagesConfigError)
        End If
        If stats.MessagesParsingError > 0 Then
            gridInfo.Rows.Add("", "Parsing Errors: ", stats.MessagesParsingError)
        End If

        gridInfo.Rows.Add("Devices: ")
        gridInfo.Rows(gridInfo.Rows.Count - 1).DefaultCellStyle.Font = New System.Drawing.Font("Arial", 8, FontStyle.Bold)
        gridInfo.Rows.Add("", "Parsed Controllers: ", controllers.Count)
        gridInfo.Rows.Add("", "Total APs: ", aps.Count)
        ' Only band(0) and band(1) are summed; for example, 40 clients on one and 25 on the other
        ' shows 65.
        gridInfo.Rows.Add("", "Total Clients: ", band(0).TotalAssociatedClients + band(1).TotalAssociatedClients)
        gridInfo.Rows.Add("", "Total CleanAir Persistent Devices: ", band(0).TotalCleanAirInterferes + band(1).TotalCleanAirInterferes)

        ShowInfoTab1(gridInfo)

    End Sub

#End Region

End Class
