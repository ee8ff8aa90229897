' Parses two sections of a controller's text dump: the AP summary and the interface group listing.
' Each parser walks the shared current line text_line, advancing it with Readline until EndOfFile,
' and writes into the controller at index Count of MDIMain.CurrentConfigSet.controllers, which the
' code treats as the one being filled. A parser stops on the first heading of a following section,
' records it in CurrentSection and leaves text_line on it for the next parser. Return codes are 0
' for a normal end, 2 when a "System Inventory" heading shows another controller's dump has begun,
' and -1 for an exception or end of file.
Option Explicit On
Option Infer On

Imports System.IO


Partial Module parsefile

    Public Delimiter As String
    ''' <summary>
    ''' Holds the heading on which the last parser stopped, so the caller can pick the next
    ''' section's parser.
    ''' </summary>
    Dim CurrentSection As String
    Public RFGroupThreshold = -80
    ''' <summary>
    ''' Token sets for splitting lines: whitespace only, then whitespace with colon, with
    ''' parentheses and dot, or with all of these.
    ''' </summary>
    Public separators() As String = {" ", ControlChars.Tab}
    Public separatorsWithColoms() As String = {" ", ControlChars.Tab, ":"}
    Public separatorsWithParenthesis() As String = {" ", ControlChars.Tab, "(", ")", "."}
    Public separatorsWithParenthesisColoms() As String = {" ", ControlChars.Tab, "(", ")", ".", ":"}

#Region "Parsing"


    ''' <summary>
    ''' Every line that is neither a closing heading nor the "Number of APs..." line is handed to
    ''' addAP as one AP row; the AP count is read with Val from column 50 on, so a line whose text
    ''' there is "12" gives 12, and non-numeric text gives 0.
    ''' </summary>
    Public Function GetAPList() As Integer

        Try
            Do
                ' These four headings are the sections that may follow the AP list; matching is
                ' exact on the whole line, so a heading with trailing spaces is not recognised.
                If text_line = "AP Config" Or text_line = "AP Tcp-Mss-Adjust Info" Or text_line = "AP Location" Or text_line = "802.11a Configuration" Then
                    'We reached the end of the section
                    CurrentSection = text_line
                    Return 0
                ElseIf Left(text_line, 16) = "Number of APs..." Then
                    'Buiding the Collection for WLC
                    MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).APCount = CInt(Val(Mid(text_line, 50)))
                Else
                    'Adding new AP
                    addAP()
                End If

                'The section is completely parsed or a problem has been encoutered
                If Left(text_line, 16) = "System Inventory" Then
                    ' A "System Inventory" line inside the section means the current controller's
                    ' dump ended early: it is flagged incomplete, and a fresh controller is
                    ' appended so later parsers write to the new last entry.
                    CurrentSection = "System Inventory"
                    MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10001, "Error: Incomplete config or section delimiter not found in AP List"))

                    MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).Incomplete = True
                    MDIMain.CurrentConfigSet.controllers.Add(New controller())
                    ' Returns 2 without calling Readline, so the caller resumes on the "System
                    ' Inventory" line itself.
                    Return 2
                End If

                'moving to the next line
                Readline()
            Loop While Not EndOfFile
        Catch ex As Exception
            ' Frame 0 of a trace built here is this method, so the notice names the parser that
            ' failed.
            Dim st As New StackTrace
            Dim sf As StackFrame = st.GetFrame(0)
            Dim MethodName As String = sf.GetMethod.Name
            ErrorBox.notify("Parsing Error", "Error on " & MethodName, "Please send config file to parser-feedback@mail.example." & vbCrLf & vbCrLf & "Exception message:" & vbCrLf & ex.Message, "Line causing the problem: " & vbCrLf & text_line & vbCrLf & "---" & vbCrLf & ex.ToString)
            ' The message is only logged when a controller exists to hold it.
            If MDIMain.CurrentConfigSet.controllers.Count > 0 Then
                MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10011, "Exception catch parsing file " & MethodName))
            End If

            Return -1
        End Try

        ' Reached only when the lines run out before any closing heading; this still assumes a
        ' controller exists at index Count.
        MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10006, "Error: Section delimiter not found. Reached end of file in AP summary"))

        Return -1


    End Function


    ''' <summary>
    ''' Works as a small state machine: header lines set fields of the group being built, a table
    ''' header switches to reading interface rows, and a blank line switches back. A finished group
    ''' is added to the controller only when the next group starts or the section ends.
    ''' </summary>
    Public Function GetInterfaceGroups() As Integer
        Dim currentGroup As Interfacegroup
        Dim newInterface As interfaceingroup
        Dim j As Integer
        ' Stays True until the first group name line; while True there is no currentGroup, which
        ' is why every flush checks it.
        Dim readingHeader As Boolean = True
        ' True between the interface table header and the blank line after the table; in that
        ' state every other line is taken as a table row.
        Dim readingInterface As Boolean
        Try

            Do
                If text_line = "WLAN Configuration" Or text_line = "ACL Configuration" Then
                    ' The pending group is saved before leaving, since it is otherwise only saved
                    ' when the next group name appears.
                    If Not readingHeader Then
                        MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).InterfaceGroups.Add(currentGroup)
                    End If
                    CurrentSection = text_line
                    Return 0

                ElseIf Not readingInterface Then
                    ' Matching uses the first 17 characters; a shorter line yields its whole text
                    ' and matches no case.
                    Select Case Left(text_line, 17)
                        Case "Interface Group N"
                            If Not readingHeader Then
                                MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).InterfaceGroups.Add(currentGroup)
                                readingInterface = False
                            Else
                                readingHeader = False
                                readingInterface = False
                            End If
                            currentGroup = New Interfacegroup
                            currentGroup.interfaces = New List(Of interfaceingroup)

                            ' For "Interface Group Name........ grp1", j points at the last ".. "
                            ' and j + 3 is the first character of "grp1"; passing Len(text_line)
                            ' as the length just takes the rest of the line.
                            j = InStr(text_line, ".. ")
                            If j > 0 Then
                                currentGroup.name = Mid(text_line, j + 3, Len(text_line))
                            Else
                                If MDIMain.CurrentConfigSet.controllers.Count > 0 Then
                                    MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10011, "Error parsing Interface Groups  Line :" & text_line))
                                End If
                            End If
                        ' The remaining header lines use the same ".. " split and log a parse
                        ' message when the marker is missing.
                        Case "Quarantine ......"
                            j = InStr(text_line, ".. ")
                            If j > 0 Then
                                currentGroup.Quarantine = Mid(text_line, j + 3, Len(text_line))
                            Else
                                If MDIMain.CurrentConfigSet.controllers.Count > 0 Then
                                    MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10011, "Error parsing Interface Groups  Line :" & text_line))
                                End If
                            End If
                        Case "Number of Wlans u"
                            j = InStr(text_line, ".. ")
                            If j > 0 Then
                                currentGroup.WlanCount = CInt(Val(Mid(text_line, j + 3, Len(text_line))))
                            Else
                                If MDIMain.CurrentConfigSet.controllers.Count > 0 Then
                                    MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10011, "Error parsing Interface Groups  Line :" & text_line))
                                End If
                            End If
                        Case "Number of AP Grou"

                            j = InStr(text_line, ".. ")
                            If j > 0 Then
                                ' Only three characters are read here, so a count such as "12 "
                                ' gives 12 and more than three digits are cut off.
                                currentGroup.APgroupCount = CInt(Val(Mid(text_line, j + 3, 3)))
                            Else
                                If MDIMain.CurrentConfigSet.controllers.Count > 0 Then
                                    MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10011, "Error parsing Interface Groups  Line :" & text_line))
                                End If
                            End If
                        Case "mDNS Profile Name"
                            j = InStr(text_line, ".. ")
                            If j > 0 Then
                                currentGroup.mDNSProfile = Mid(text_line, j + 3, Len(text_line))
                            Else
                                If MDIMain.CurrentConfigSet.controllers.Count > 0 Then
                                    MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10011, "Error parsing Interface Groups  Line :" & text_line))
                                End If
                            End If
                        ' The description is optional, so no message is logged when it has no
                        ' value.
                        Case "Interface Group D"
                            j = InStr(text_line, ".. ")
                            If j > 0 Then
                                currentGroup.description = Mid(text_line, j + 3, Len(text_line))
                            End If
                        Case "Index  Vlan     I"
                            ' readingHeader is cleared here too, so a table seen before any group
                            ' name would still trigger flushes of a group that was never created.
                            readingInterface = True
                            readingHeader = False
                    End Select
                Else
                    Select Case Left(text_line, 5)
                        ' Dash separator lines under the table header are skipped.
                        Case "-----"
                        Case ""
                            'empty line at the end of the section
                            readingInterface = False
                        Case Else
                            'scanning each interfaces

                            newInterface = New interfaceingroup
                            ' Rows are read by fixed columns: characters 1 to 5 go to vlan, 8 to
                            ' 11 to id, and 17 to 48 (trimmed) to name; a row "   10  1
                            ' mgmt" gives vlan 10, id 1, name "mgmt".
                            newInterface.vlan = CInt(Val(Mid(text_line, 1, 5)))
                            newInterface.id = CInt(Val(Mid(text_line, 8, 4)))

                            newInterface.name = Trim(Mid(text_line, 17, 32))
                            currentGroup.interfaces.Add(newInterface)

                    End Select
                End If

                'The section is completely parsed or a problem has been encoutered
                If Left(text_line, 16) = "System Inventory" Then
                    ' The pending group is flushed before switching controllers so it lands in the
                    ' controller it was read from.
                    If Not readingHeader Then
                        MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).InterfaceGroups.Add(currentGroup)
                    End If
                    CurrentSection = "System Inventory"
                    MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10001, "Error: Incomplete config or section delimiter not found in AP List"))
                    MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).Incomplete = True
                    MDIMain.CurrentConfigSet.controllers.Add(New controller())
                    Return 2
                End If

                'moving to the next line
                Readline()
            Loop While Not EndOfFile

        Catch ex As Exception
            Dim st As New StackTrace
            Dim sf As StackFrame = st.GetFrame(0)
            Dim MethodName As String = sf.GetMethod.Name
            ErrorBox.notify("Parsing Error", "Error on " & MethodName, "Please send config file to parser-feedback@mail.example." & vbCrLf & vbCrLf & "Exception message:" & vbCrLf & ex.Message, "Line causing the problem: " & vbCrLf & text_line & vbCrLf & "---" & vbCrLf & ex.ToString)
            If MDIMain.CurrentConfigSet.controllers.Count > 0 Then
                MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10011, "Exception catch parsing file " & MethodName))
            End If

            Return -1
        End Try

        ' At end of file the last group is still saved before the message is logged.
        If Not readingHeader Then
            MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).InterfaceGroups.Add(currentGroup)
        End If
        MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10006, "Error: Section delimiter not found. Reached end of file in Interface Groups"))

        Return -1

    End Function


#End Region

End Module
