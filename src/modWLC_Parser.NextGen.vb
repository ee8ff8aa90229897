' Reads the 2.4 GHz load-info section line by line and copies each row's radio MAC onto the
' already-parsed AP with the same name. Rows whose name matches no AP add an error message to the
' current controller. Parsing stops at the next section header, or logs an error if the file ends
' first.
Option Strict Off
Option Explicit On

Partial Module ngwc_parser
#Region "Next Gen Wireless Controllers"
#Region "Parsing Keys"

    ''' <summary>
    ''' Gets AP name and radio mac address
    ''' </summary>
    Private Sub GetAPdot11Load()
        Dim myap As ap
        Dim index As Integer
        Try
' The GoTo below returns here, so each pass reads and handles exactly one line.
starthere:

            ReadLine()
            ' A following section header ends this section normally, before the end-of-file error
            ' is logged.
            If InStr(text_line, "*** show ") > 0 Or InStr(text_line, "------------------ s") > 0 Then Exit Sub
            ' Column headings, dashed rules and blank lines carry no AP data.
            If InStr(text_line, "AP Name                           Radio MAC") = 0 And InStr(text_line, "----------") = 0 And text_line <> "" Then
                myap = New ap
                ' Fixed-width row: the name fills columns 1–32 and the radio MAC starts at column
                ' 35.
                myap.name = Trim$(Mid$(text_line, 1, 32))
                index = FindApByName(myap.name, False)
                If index <> -1 Then
                    MDIMain.CurrentConfigSet.aps(index).radiomac = Trim$(Mid$(text_line, 35, 14))
                Else
                    MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).messagesenh.Add(New MessageItem(10002, "Error: Wrong File format. Unexpected AP config format (no index) or ap name not found This will lead to invalid parsing of radio information"))
                End If

            End If

            If Not CBool(EndofFile) Then GoTo starthere
            MDIMain.CurrentConfigSet.ngcontrollers(CurrentNWController).messagesenh.Add(New MessageItem(10006, "Error: Section delimiter not found. Reached end of file in show ap dot11 24ghz load-info"))
        Catch ex As Exception
            Dim st As New StackTrace
            Dim sf As StackFrame = st.GetFrame(0)
            Dim currentMethodName As String = sf.GetMethod.Name
            ErrorBox.notify("Parsing Error", "Error on " & currentMethodName, "Please send config file to parser-help@support.example." & vbCrLf & vbCrLf & "Exception message:" & vbCrLf & ex.Message, "Line causing the problem: " & vbCrLf & text_line & vbCrLf & "---" & vbCrLf & ex.ToString)
            MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10011, "Exception catch parsing file " & currentMethodName))
            Exit Sub
        End Try

    End Sub


#End Region
#End Region
End Module
