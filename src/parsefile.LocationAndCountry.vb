#Region "Imports "
Imports System.IO
Imports System.Xml.Serialization
Imports System.Drawing.Printing
Imports System.Drawing.Drawing2D
Imports System.Net.Mail
Imports System.Resources
Imports System.Reflection
Imports System.Drawing.Imaging

#End Region

Partial Module parsefile


#Region "Determine Location Config"

    ''' <summary>
    ''' Skips ahead to the end of the location configuration section
    ''' </summary>
    ''' <returns>Returns 0 if successful</returns>
    Function GetLocationConfig()
        Dim line As String
        Try
            ' Scans from the line already held in text_line, so a caller that has just matched the
            ' section header gets that line checked first. Returns 0 at the next section's header,
            ' 2 when another section or a tech-support dump appears first, and -1 on an exception
            ' or at end of file.
            Do
                line = Left(text_line, 21)
                Select Case line

                    ' Only the first 21 characters are compared, so any line starting "Interface
                    ' Configurati" ends this section and becomes CurrentSection for the caller.
                    Case "Interface Configurati"
                        CurrentSection = text_line
                        Return 0
                End Select

                ' Reaching the inventory block here means this controller's configuration ended
                ' before its delimiter, so the current entry is flagged incomplete.
                If Left(text_line, 16) = "System Inventory" Then
                    CurrentSection = "System Inventory"
                    MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10001, "Error: Incomplete config or section delimiter not found in Country Section"))
                    MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).Incomplete = True
                    ' A new controller is appended after the flag is set, so the entry at position
                    ' Count afterwards is the fresh one, not the incomplete one.
                    MDIMain.CurrentConfigSet.controllers.Add(New controller)
                    Return 2
                End If

                If text_line = "---------------Show Interface ---------------" Then
                    CurrentSection = ""
                    MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10010, "Warning: Sh tech detected in file while parsing sh run-config"))
                    Return 2
                End If

                ' Reading happens at the bottom of the loop; the body runs once even if EndofFile
                ' is already set.
                Readline()
            Loop Until EndofFile
        Catch ex As Exception
            ' Frame 0 of a trace built here is this function itself, so methodName names the
            ' parser that failed.
            Dim st As New StackTrace()
            Dim sf As StackFrame = st.GetFrame(0)
            Dim methodName As String = sf.GetMethod().Name
            ErrorBox.notify("Parsing Error", "Error on " + methodName, "Please send config file to feedback@devteam.example." + vbNewLine + vbNewLine + "Exception message:" + vbNewLine + ex.Message, "Line causing the problem: " + vbNewLine + text_line + vbNewLine + "---" + vbNewLine + ex.ToString)
            ' The Count check keeps the message from being added when no controller entry exists
            ' yet.
            If MDIMain.CurrentConfigSet.controllers.Count > 0 Then
                MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10011, "Exception catch parsing file " + methodName))
            End If
            Return -1
        End Try
        ' Reached only when the loop ends at end of file without finding the next section's
        ' header.
        MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10006, "Error: Section delimiter not found. Reached end of file in Location Config"))
        Return -1
    End Function

    ''' <summary>
    ''' Finds all of the countries the controller and APs are certifed for
    ''' </summary>
    ''' <returns>Returns 0 if Successful</returns>
    Function GetCountry()
        ' Same scan and return codes as GetLocationConfig, except that it also records the
        ' configured country value and stops at the WPS summary header.
        Dim line As String
        Dim pstart As Integer
        Try
            Do
                line = Left(text_line, 21)
                Select Case line
                    Case "Configured Country..."
                        ' The value starts three characters past the first ".. " match. For
                        ' "Configured Country.... US", the match begins at 21, so pstart is 24 and
                        ' Mid returns "US". If there is no match, InStr gives 0 and Mid starts at
                        ' character 3.
                        pstart = InStr(text_line, ".. ") + 3
                        ' Each matching line overwrites CountryList, so only the last one seen in
                        ' the section is kept.
                        MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).CountryList = Mid(text_line, pstart)

                    Case "WPS Configuration Sum"
                        CurrentSection = text_line
                        Return 0
                End Select

                ' Same recovery as in GetLocationConfig: flag the current entry incomplete, then
                ' start a fresh controller.
                If Left(text_line, 16) = "System Inventory" Then
                    CurrentSection = "System Inventory"
                    MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10001, "Error: Incomplete config or section delimiter not found in Country Section"))
                    MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).Incomplete = True
                    MDIMain.CurrentConfigSet.controllers.Add(New controller)
                    Return 2
                End If

                If text_line = "---------------Show Interface ---------------" Then
                    CurrentSection = ""
                    MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10010, "Warning: Sh tech detected in file while parsing sh run-config"))
                    Return 2
                End If

                Readline()
            Loop Until EndofFile
        Catch ex As Exception
            Dim st As New StackTrace()
            Dim sf As StackFrame = st.GetFrame(0)
            Dim methodName As String = sf.GetMethod().Name
            ErrorBox.notify("Parsing Error", "Error on " + methodName, "Please send config file to feedback@devteam.example." + vbNewLine + vbNewLine + "Exception message:" + vbNewLine + ex.Message, "Line causing the problem: " + vbNewLine + text_line + vbNewLine + "---" + vbNewLine + ex.ToString)
            If MDIMain.CurrentConfigSet.controllers.Count > 0 Then
                MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10011, "Exception catch parsing file " + methodName))
            End If
            Return -1
        End Try
        ' Reached only when EndofFile stops the loop before the WPS header appears.
        MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10006, "Error: Section delimiter not found. Reached end of file in Country section"))
        Return -1
    End Function

#End Region

End Module
