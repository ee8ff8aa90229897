''' <summary>
''' Fills the grid with one row per stored message when the form loads, showing its ID, a severity
''' label and its text, and tints each row by that message's level.
''' </summary>
Public Class messagelist
    ''' <summary>
    ''' Parsing-error codes by their catalogue ID.
    ''' </summary>
    Public Enum MessageCode
        ParseException = msg_exceptionID
        ParseLineShort = msg_line_shortID
        ParseMDNSIncompleteDelimiter = msg_incomplete_configID
        ShTechInConfig = msg_sh_techID
    End Enum
    Private Sub messagelist_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        grdMessages.Rows.Clear()

        'Use variables to contain results of evaluations
        Dim st As String = ""

        For Each mess As messages.MessageClass In messages.messagesClassDB
            ' The level value is both the key for the severity label and the ARGB colour for the
            ' row's background.
            Select Case mess.level
                ' An unmatched level keeps the previous row's label, or an empty label for the
                ' first message.
                Case -5192482
                    st = "Informational"
                Case -65536
                    st = "Error"
                Case -32
                    st = "Warning"
            End Select
            grdMessages.Rows.Add(mess.ID, st, mess.text)
            ' The row just added is always the last one, so Count - 1 gives its index.
            grdMessages.Rows.Item(grdMessages.Rows.Count - 1).DefaultCellStyle.BackColor = System.Drawing.Color.FromArgb(mess.level)
        Next
        grdMessages.AutoResizeColumns()
    End Sub
End Class
