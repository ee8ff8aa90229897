' Exports the global message database to a file, either as delimited text or as indented XML. Each
' message becomes one record holding its ID, its text, and its category and level turned into
' strings by the messages module. A separate helper appends one type element, with a list of
' message ID references, to an XmlWriter the caller already has open. Both exports catch any
' exception, show it through ErrorBox.notify and may log message 10011 on a controller, so no
' exception reaches the caller.
Imports System.Xml
Imports System.IO

Partial Module report1

    '*******************************************************************
    Public Sub AddBP(ByVal writer As XmlWriter, ByVal typename As String, ByVal score As Integer, ByVal BPlist As List(Of Integer))

        ' Writes a type element with name and score attributes and a references child holding one
        ' message element per ID. For example, typename "x", score 3 and list 5, 7 give two
        ' message children with id 5 and id 7, and an empty list leaves references empty.
        writer.WriteStartElement("type")
        writer.WriteAttributeString("name", typename)
        writer.WriteAttributeString("score", score)
        writer.WriteStartElement("references")
        For Each BP As Integer In BPlist
            writer.WriteStartElement("message")
            writer.WriteAttributeString("id", BP)
            writer.WriteEndElement()
        Next
        ' These two closes end references and then type, which leaves the writer back at the
        ' caller's nesting level.
        writer.WriteEndElement()
        writer.WriteEndElement()



    End Sub

    Public Sub ExportCSVMessageDB(ByVal filename)
        Try
            ' File.CreateText creates the file or overwrites an existing one.
            Using sw As StreamWriter = File.CreateText(filename)
            ' The header line is fixed text, while the data rows below join their fields with
            ' parsefile.Delimiter.
            sw.WriteLine("message ID, text, category, level")

            For Each message1 As messages.MessageClass In messages.messagesClassDB
                ' Only the text field is wrapped in quotes, with inner quotes doubled, so a delimiter
                ' or line break inside the text stays in one field.
                sw.WriteLine(message1.ID & parsefile.Delimiter & """" & Replace(message1.text, """", """""") & """" & parsefile.Delimiter & messages.CategoryToString(message1.Category) & parsefile.Delimiter & messages.LeveltoString(message1.level))
            Next
            sw.Close()
            End Using
        Catch ex As Exception
            ' Frame 0 of a trace built here is this method, so methodname names the export that
            ' failed.
            Dim st As New StackTrace
            Dim sf As StackFrame = st.GetFrame(0)
            Dim methodname As String = sf.GetMethod.Name
            ErrorBox.notify("Export Error", "Error on " & methodname, "Please send config file to config-support@vendor.example." & vbCrLf & vbCrLf & "Exception message:" & vbCrLf & ex.Message, "Line causing the problem: " & vbCrLf & parser.text_line & vbCrLf & "---" & vbCrLf & ex.ToString)
            ' Besides the dialog, the failure is also logged as message 10011 on the controller at
            ' index Count, if any.
            If MDIMain.CurrentConfigSet.controllers.Count > 0 Then MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10011, "Exception catch parsing file " & methodname))
        End Try
    End Sub

    Public Sub ExportXMLMessageDB(ByVal filename As Object)
        Dim settings As New XmlWriterSettings()
        settings.Indent = True
        Try
            Using writer As XmlWriter = XmlWriter.Create(filename, settings)

                writer.WriteStartDocument()
                writer.WriteStartElement("messages")

                For Each message1 As messages.MessageClass In messages.messagesClassDB
                    writer.WriteStartElement("message")
                    writer.WriteElementString("id", message1.ID)
                    writer.WriteElementString("text", message1.text)
                    writer.WriteElementString("category", messages.CategoryToString(message1.Category))
                    writer.WriteElementString("level", messages.LeveltoString(message1.level))
                    writer.WriteEndElement()
                Next

                ' Closes the root element before ending the document, and disposing the writer at
                ' End Using flushes the output to the target.
                writer.WriteEndElement()
                writer.WriteEndDocument()
            End Using
        Catch ex As Exception
            Dim st As New StackTrace
            Dim sf As StackFrame = st.GetFrame(0)
            Dim methodname As String = sf.GetMethod.Name
            ErrorBox.notify("Export Error", "Error on " & methodname, "Please send config file to config-support@vendor.example." & vbCrLf & vbCrLf & "Exception message:" & vbCrLf & ex.Message, "Line causing the problem: " & vbCrLf & parser.text_line & vbCrLf & "---" & vbCrLf & ex.ToString)
            ' This is the same controller log as in the CSV export.
            If MDIMain.CurrentConfigSet.controllers.Count > 0 Then MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10011, "Exception catch parsing file " & methodname))
        End Try
    End Sub

End Module
