''' <summary>
''' Lets the user pick one of the listed export formats and writes that report to a file chosen in a
''' save dialog. On load, the names in ReportTypes fill the combo box. A name's position in the
''' array is therefore the index that RunReport's Select Case dispatches on, so the array and the
''' cases must stay in the same order. Each case hands the chosen path to report1 or parsefile, and
''' a finished message is shown once the call returns.
''' </summary>
Public Class ReportCenter

    ''' <summary>
    ''' The ampersand in each name marks a keyboard access character. Entry order is significant
    ''' because ReportCenter_Load adds the names in this order and RunReport maps the combo index
    ''' back to an exporter by position.
    ''' </summary>
    Public ReportTypes() As Object = New Object() {"&Site Summary (RTF)", "&Config Summary (XLS)", _
                                                   "&Generated Warnings (HTML)", "G&enerated Warnings (XML)", _
                                                   "Ge&nerated Warnings (CSV)", "AP &List (CSV)", _
                                                   "AP &Nearby Info (CSV)", "AP &Seeme Info (CSV)", "&RF Groups (CSV)", _
                                                   "C&ontroller Info (CSV)", "&RF Summary (CSV)", "S&upported Warnings List (XML)", _
                                                   "Su&pported Warnings List (CSV)", "AP Group List (CSV)", _
                                                   "AP Configuration List (XML)", "AP Configuration List (CSV)", "Flex Group Export (CSV)"}

    ''' <summary>
    ''' Passes the combo's position, so the third entry (index 2) runs the HTML warnings report.
    ''' </summary>
    Private Sub btnGenerateReport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGenerateReport.Click

        RunReport(cmbReportType.SelectedIndex)

    End Sub

    ''' <summary>
    ''' Public so other code can run a report by index without the button. Nothing happens if the
    ''' save dialog is cancelled, and an index outside 0 to 16 matches no case yet still ends with
    ''' the finished message.
    ''' </summary>
    Public Sub RunReport(index As Integer)

        If SaveFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Cursor.Current = Cursors.WaitCursor
            Dim strOutputFile As String = SaveFileDialog1.FileName
            Select Case index
                Case 0
                    MsgBox("Function not yet implemented", , "Not yet implemented")
                Case 1
                    report1.ExportConfigSummary(strOutputFile)
                Case 2
                    report1.ReportHtml(strOutputFile)
                Case 3
                    report1.ExportXMLMessagesV2(strOutputFile)
                Case 4
                    ' The warnings CSV and controller info come from parsefile and are written
                    ' with parsefile's own delimiter rather than through report1.
                    parsefile.ExportWarnings(strOutputFile, parsefile.Delimiter)
                Case 5
                    report1.ExportAPs(strOutputFile)
                Case 6
                    report1.ExportNearby(strOutputFile)
                Case 7
                    report1.ExportSeeme(strOutputFile)
                Case 8
                    ' The groups are calculated here when the RF Groups window has not done it.
                    If MDIMain.CurrentConfigSet.RFGroups(0).Count = 0 And MDIMain.CurrentConfigSet.RFGroups(1).Count = 0 Then
                        parsefile.CalculateRFGroups()
                    End If
                    report1.ExportRFGroups(strOutputFile)
                Case 9
                    parsefile.ExportControllerInfo(strOutputFile, parsefile.Delimiter)
                Case 10
                    report1.ExportRFSummary(strOutputFile)
                Case 11
                    report1.ExportXMLMessageDB(strOutputFile)
                Case 12
                    report1.ExportCSVMessageDB(strOutputFile)
                Case 13
                    report1.ExportAPGroupListCSV(strOutputFile)
                Case 14
                    report1.ExportAPsConfigXML(strOutputFile)
                Case 15
                    report1.ExportAPsConfigCSV(strOutputFile)
                Case 16
                    report1.ExportFlexGroups(strOutputFile)
            End Select
            Cursor.Current = Cursors.Default 'reset to default normal cursor
            MsgBox("Processing Finished", MsgBoxStyle.Information, "Info")
        End If

    End Sub

    Private Sub ReportCenter_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim strReportType As String
        For Each strReportType In ReportTypes
            cmbReportType.Items.Add(strReportType)
        Next
        ' Preselects index 2, the Generated Warnings (HTML) entry, which needs the array to hold
        ' at least three items.
        cmbReportType.SelectedIndex = 2
    End Sub
End Class
