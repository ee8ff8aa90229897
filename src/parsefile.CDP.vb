Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports System
Imports System.Object
Imports System.Diagnostics
Partial Module parsefile

#Region "GetCDP"
    ''' <summary>
    ''' Returns 0 when the next section starts, 2 when another controller or command output
    ''' interrupts, and -1 on an exception or end of file.
    ''' </summary>
    Function GetCDP() As Object

        Try
            Do
                Select Case Left(text_line, 6)
                    Case "Countr", "WPS Co"
                        CurrentSection = text_line
                        Return 0
                    Case Else
                End Select

                Select Case Left(text_line, 16)
                    Case "System Inventory"
                        CurrentSection = "System Inventory"

                        ' Indexing by Count addresses the last controller added, the one being
                        ' parsed.
                        MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10001, "Error: Incomplete config or section delimiter not found in CDP Section"))
                        MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).Incomplete = True
                        ' A fresh controller is added so everything parsed after this point goes
                        ' to a new entry, not the incomplete one.
                        MDIMain.CurrentConfigSet.controllers.Add(New controller)
                        Return 2
                    Case Else
                End Select

                If text_line = "---------------Show Interface ---------------" Then
                    CurrentSection = ""

                    MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10010, "Warning: Sh tech detected in file while parsing sh run-config"))
                    Return 2
                Else
                End If


                Call Readline()
            Loop Until EndofFile

        Catch ex As Exception

            Dim CurrentMethodName As String = New StackTrace().GetFrame(0).GetMethod().Name
            ErrorBox.notify("Parsing Error", "Error on " & CurrentMethodName, "Please send config file to parser-support@mail.example." & vbCrLf & vbCrLf & "Exception message:" & vbCrLf & ex.Message, "Line causing the problem: " & vbCrLf & text_line & vbCrLf & "---" & vbCrLf & ex.ToString)

            ' With no controllers, indexing by Count would throw again inside the handler.
            If MDIMain.CurrentConfigSet.controllers.Count > 0 Then
                MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10011, "Exception catch parsing file " & CurrentMethodName))
            End If
            Return -1
        End Try

        ' Reached only when the loop ends on EndofFile without finding any section marker.
        MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10006, "Error: Section delimiter not found. Reached end of file in CDP Section"))
        ' End of file but not end of section
        Return -1
    End Function
#End Region
End Module
