' Parses the port summary of a config file into port records on the last controller, and writes
' every collected warning to a CSV file. GetPortInformation works on shared parser state: it reads
' text_line, advances with Readline until EndofFile, and sets CurrentSection for the caller when
' the section ends. Controllers are addressed from 1 to Count, with Count being the newest, while
' access points are addressed from 0 to Count - 1.
Partial Module parsefile

    Public Function GetPortInformation()
        Dim portSearch As String
        Dim tempPort As New port

        Try
            Do
                ' Appending "." lets Val read the first three characters as a port number, so "12
                ' " becomes "12 ." and gives 12, while header or text rows give 0 and add no port.
                portSearch = Left(text_line, 3) & "."
                If Val(portSearch) > 0 Then
                    tempPort.number = Val(portSearch)
                    ' Fields come from fixed 1-based columns, so any change to the report's column
                    ' layout means updating these offsets; SFPType takes everything from column 69
                    ' onward.
                    tempPort.LinkStatus = TrimComplete(Mid(text_line, 47, 6))
                    tempPort.STPStatus = Mid(text_line, 12, 4)
                    tempPort.AdminMode = TrimComplete(Mid(text_line, 17, 7))
                    tempPort.PhysicalMode = Mid(text_line, 25, 10)
                    tempPort.PhysicalStatus = TrimComplete(Mid(text_line, 36, 10))
                    tempPort.SFPType = Mid(text_line, 69)
                    MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).ports.Add(tempPort)
                ElseIf portSearch = "AP ." Then
                    CurrentSection = text_line
                    Return 0
                End If
                'Checking if this is the last section of the docuement:'
                If Left(text_line, 16) = "System Inventory" Then
                    'Display message if it is the case'
                    CurrentSection = "System Inventory"
                    ' Reaching System Inventory means the AP delimiter was never seen, so the
                    ' current controller is marked incomplete and a fresh controller is appended
                    ' to receive later parsing.
                    MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10001, "Error: Incomplete config or section delimiter not found in Port Summary Section"))
                    MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).Incomplete = True
                    'we will create a new controller:'
                    'and will exit the loop, parse won't find the AP part, but we already have got it'
                    MDIMain.CurrentConfigSet.controllers.Add(New controller)
                    ' The caller gets 2 here, unlike the 0 for a normal AP boundary.
                    Return 2
                End If
                ' Readline replaces text_line, so the next pass tests the new row.
                Readline()
            Loop Until EndofFile
        Catch ex As Exception
            Dim trace As New StackTrace()
            ' Frame 0 is this method, so the report names the failing parser.
            Dim methodName As String = trace.GetFrame(0).GetMethod().Name
            ErrorBox.notify("Parsing Error", "Error on " & methodName, "Please send config file to analyzer-dev@mail.example." + vbCrLf + vbCrLf + "Exception message:" + vbCrLf + ex.Message, "Line causing the problem: " + vbCrLf + text_line + vbCrLf + "---" + vbCrLf + ex.ToString())
            ' Without a controller, indexing controllers(Count) would throw again inside the
            ' handler.
            If MDIMain.CurrentConfigSet.controllers.Count > 0 Then
                MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10011, "Exception catch parsing file " & methodName))
            End If
            Return -1
        End Try
        ' Reached only when the file ends inside the port section; -1 reports failure, as the
        ' exception path does.
        MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10006, "Error: Section delimiter not found. Reached end of file in Port Summary"))
        Return -1
    End Function

    Public Sub ExportWarnings(filename As String, delimiter As String)
        Try
            Dim j As Integer

            ' The given name gets "-Warnings.csv" appended, and CreateText replaces an existing
            ' file of that name.
            Dim outputFile As IO.StreamWriter = IO.File.CreateText(filename & "-Warnings.csv")

            outputFile.WriteLine("List of Warnings per object")
            outputFile.WriteLine("Object " & delimiter & " Identifier " & delimiter & " Warning Text")
            outputFile.WriteLine("---")

            For j = 1 To MDIMain.CurrentConfigSet.controllers.Count
                For Each Warning As MessageItem In MDIMain.CurrentConfigSet.controllers(j).messagesEnh.messages
                    ' Each row holds the owner's name, message ID and text, joined by the caller's
                    ' delimiter; controller rows are written before access point rows.
                    outputFile.WriteLine(MDIMain.CurrentConfigSet.controllers(j).Name & delimiter & Warning.ID & delimiter & Warning.content)
                Next
            Next

            For j = 0 To MDIMain.CurrentConfigSet.aps.Count - 1
                For Each Warning As MessageItem In MDIMain.CurrentConfigSet.aps(j).messagesEnh.messages
                    outputFile.WriteLine(MDIMain.CurrentConfigSet.aps(j).name & delimiter & Warning.ID & delimiter & Warning.content)
                Next
            Next

            outputFile.Close()
        Catch ex As Exception
            Dim trace As New StackTrace()
            Dim methodName As String = trace.GetFrame(0).GetMethod().Name

            ErrorBox.notify("Parsing Error", "Error on " & methodName, "Please send config file to analyzer-dev@mail.example." + vbCrLf + vbCrLf + "Exception message:" + vbCrLf + ex.Message, "Line causing the problem: " + vbCrLf + text_line + vbCrLf + "---" + vbCrLf + ex.ToString())
            ' The failure is logged on the newest controller only when one exists.
            If MDIMain.CurrentConfigSet.controllers.Count > 0 Then
                MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10011, "Exception catch parsing file " & methodName))
            End If

        End Try
    End Sub

End Module
