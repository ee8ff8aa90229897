' Writes the current configuration's warnings and best-practice scores to an indented XML file.
' All data comes from MDIMain.CurrentConfigSet. A first pass over named controllers writes each
' controller's messages and those of its named APs. Each message gets a category and level looked
' up by ID in messages.messagesClassDB. A second pass writes a site-wide best-practice summary and
' then per-controller sections of message references, where optional areas appear only when the
' matching MDIMain flag is set. Any exception is shown through ErrorBox.notify and recorded as a
' message item instead of being rethrown.
Imports System.Xml

Partial Module report1

    ''' <summary>
    ''' filename is a base path, not the full file name: the "-warnings.xml" suffix is appended
    ''' below, so "site1" produces "site1-warnings.xml" in the same folder.
    ''' </summary>
    Sub ExportXMLMessages(ByVal filename As Object)
        ' Indent only affects layout; element order and content are fixed by the sequence of Write
        ' calls below.
        Dim setting = New XmlWriterSettings()
        setting.Indent = True

        ' Holds the database entry for the message being written, and is reassigned for every
        ' message in both the controller loop and the AP loop.
        Dim aux As messages.MessageClass


        Try

            ' The Using block disposes the writer even when an exception jumps to the Catch, so a
            ' failed export can leave a partially written file on disk.
            Using writer As XmlWriter = XmlWriter.Create(filename & "-warnings.xml", setting)

                writer.WriteStartDocument()
                ' Site is the root element, and its children are written in a fixed order: first
                ' controllers, then bestpractices. Site itself is never closed explicitly;
                ' WriteEndDocument closes it.
                writer.WriteStartElement("Site")

                writer.WriteStartElement("controllers")

                ' This is the first of two passes over the same controller list. This one writes
                ' messages, and the pass at the bestpractices element writes scores.
                For Each controller As controller In MDIMain.CurrentConfigSet.controllers
                    ' Controllers with an empty Name are skipped entirely, together with all their
                    ' APs and messages. The same filter is applied in the best-practice pass, so
                    ' both sections list the same controllers.
                    If controller.Name <> "" Then
                        writer.WriteStartElement("controller")
                        writer.WriteAttributeString("name", controller.Name)
                        writer.WriteAttributeString("serial", controller.SerialNumber)

                        writer.WriteStartElement("messages")

                        'Inc 300860 - messages are allowed to have the same header and content,
                        'so, more meaningful to call on the unique message (ie. msg number)

                        For Each msg As MessageItem In controller.messagesEnh.messages
                            ' Each message element carries a ref (the message ID), a category and
                            ' a level from the database, plus the per-instance text as a content
                            ' child. Messages can share header and content, so the ID is what
                            ' tells them apart.
                            writer.WriteStartElement("message")
                            writer.WriteAttributeString("ref", msg.ID)
                            ' FindIndex returns the first database entry whose ID equals this
                            ' message's ID. If no entry matches, it returns -1, and the indexing
                            ' on the next line throws, which lands in the Catch below.
                            Dim msgDB As Integer = (messages.messagesClassDB.FindIndex(Function(current_msg) current_msg.ID = msg.ID))
                            aux = messages.messagesClassDB(msgDB)
                            ' Category and level are stored as codes in the database entry;
                            ' CategoryToString and LeveltoString turn them into the text written
                            ' to the attributes.
                            writer.WriteAttributeString("category", messages.CategoryToString(aux.Category))
                            writer.WriteAttributeString("level", messages.LeveltoString(aux.level))

                            ' The content is written as element text rather than an attribute, and
                            ' XmlWriter escapes characters such as < and & in it.
                            writer.WriteStartElement("content")
                            writer.WriteString(msg.content)
                            writer.WriteEndElement()

                            writer.WriteEndElement()
                        Next
                        ' Closes the controller's messages element. The aps element is then opened
                        ' as its sibling, not its child.
                        writer.WriteEndElement()

                        writer.WriteStartElement("aps")

                        ' controller.APs holds IDs only. Each ID is resolved through the shared
                        ' aps collection of the config set, so an AP is described by that
                        ' collection and not by a copy held in the controller.
                        For Each APID As Integer In controller.APs
                            Dim ap = MDIMain.CurrentConfigSet.aps.Item(APID)
                            ' APs with an empty name are skipped, which matches the filter applied
                            ' to controllers.
                            If ap.name <> "" Then
                                writer.WriteStartElement("ap")
                                writer.WriteAttributeString("name", ap.name)
                                writer.WriteAttributeString("ethernet-mac", ap.ethmac)
                                writer.WriteAttributeString("serial", ap.serial)
                                ' Each AP gets its own messages element with the same message
                                ' layout as the controller, looked up in the database the same
                                ' way.
                                writer.WriteStartElement("messages")

                                'Inc 300860 - messages are allowed to have the same header and content,
                                'so, more meaningful to call on the unique message (ie. msg number)

                                For Each msg As MessageItem In ap.messagesEnh.messages

                                    writer.WriteStartElement("message")
                                    writer.WriteAttributeString("ref", msg.ID)
                                    ' Same ID lookup as for controller messages; a missing ID
                                    ' throws here as well and ends the export in the Catch.
                                    Dim msgDB As Integer = (messages.messagesClassDB.FindIndex(Function(current_msg) current_msg.ID = msg.ID))
                                    aux = messages.messagesClassDB(msgDB)
                                    writer.WriteAttributeString("category", messages.CategoryToString(aux.Category))
                                    writer.WriteAttributeString("level", messages.LeveltoString(aux.level))
                                    writer.WriteStartElement("content")

                                    writer.WriteString(msg.content)
                                    writer.WriteEndElement()
                                    writer.WriteEndElement()
                                Next
                                ' Closes the AP's messages element; the next WriteEndElement
                                ' closes the ap element itself.
                                writer.WriteEndElement()

                                writer.WriteEndElement()
                            End If
                        Next
                        ' Closes aps; the following WriteEndElement closes this controller.
                        writer.WriteEndElement()

                        writer.WriteEndElement()
                    End If

                Next
                ' Closes controllers, so bestpractices becomes the second child of Site.
                writer.WriteEndElement()


                ' The summary scores come from bestpracticessummary, a single aggregate on the
                ' config set. They are distinct from the per-controller BestPractices values
                ' written further down.
                writer.WriteStartElement("bestpractices")
                writer.WriteAttributeString("overall_score", MDIMain.CurrentConfigSet.bestpracticessummary.compliance)

                ' Each section element here has only area and score attributes. Message references
                ' appear only in the per-controller sections below.
                writer.WriteStartElement("section")
                writer.WriteAttributeString("area", "general")
                writer.WriteAttributeString("score", MDIMain.CurrentConfigSet.bestpracticessummary.GeneralCompliance)

                writer.WriteEndElement()

                writer.WriteStartElement("section")
                writer.WriteAttributeString("area", "ap")
                writer.WriteAttributeString("score", MDIMain.CurrentConfigSet.bestpracticessummary.APCompliance)
                writer.WriteEndElement()

                writer.WriteStartElement("section")
                writer.WriteAttributeString("area", "rf")
                writer.WriteAttributeString("score", MDIMain.CurrentConfigSet.bestpracticessummary.RFCompliance)
                writer.WriteEndElement()

                writer.WriteStartElement("section")
                writer.WriteAttributeString("area", "mobility")
                writer.WriteAttributeString("score", MDIMain.CurrentConfigSet.bestpracticessummary.MobilityCompliance)
                writer.WriteEndElement()

                ' The general, ap, rf and mobility sections are always written. Byod, flex, mesh,
                ' security, voice, spectralink and vocera are written only when the matching
                ' MDIMain flag is True, and the same flags gate the per-controller sections, so
                ' both levels list the same areas.
                If MDIMain.CheckBYOD Then
                    writer.WriteStartElement("section")
                    writer.WriteAttributeString("area", "byod")
                    writer.WriteAttributeString("score", MDIMain.CurrentConfigSet.bestpracticessummary.BYODCompliance)
                    writer.WriteEndElement()
                End If

                If MDIMain.CheckFlex Then
                    writer.WriteStartElement("section")
                    writer.WriteAttributeString("area", "flex")
                    writer.WriteAttributeString("score", MDIMain.CurrentConfigSet.bestpracticessummary.FlexCompliance)
                    writer.WriteEndElement()
                End If

                If MDIMain.CheckMesh Then
                    writer.WriteStartElement("section")
                    writer.WriteAttributeString("area", "mesh")
                    writer.WriteAttributeString("score", MDIMain.CurrentConfigSet.bestpracticessummary.MeshCompliance)
                    writer.WriteEndElement()
                End If

                If MDIMain.CheckSecurity Then
                    writer.WriteStartElement("section")
                    writer.WriteAttributeString("area", "security")
                    writer.WriteAttributeString("score", MDIMain.CurrentConfigSet.bestpracticessummary.SecurityCompliance)
                    writer.WriteEndElement()
                End If

                ' The CheckVoiceCalranex flag produces the area name "voice" and takes its score
                ' from voiceCompliance, so the attribute name differs from the flag name.
                If MDIMain.CheckVoiceCalranex Then
                    writer.WriteStartElement("section")
                    writer.WriteAttributeString("area", "voice")
                    writer.WriteAttributeString("score", MDIMain.CurrentConfigSet.bestpracticessummary.voiceCompliance)
                    writer.WriteEndElement()
                End If

                If MDIMain.CheckVoiceSpectralink Then
                    writer.WriteStartElement("section")
                    writer.WriteAttributeString("area", "spectralink")
                    writer.WriteAttributeString("score", MDIMain.CurrentConfigSet.bestpracticessummary.SpectralinkCompliance)
                    writer.WriteEndElement()
                End If

                If MDIMain.CheckVoiceVocera Then
                    writer.WriteStartElement("section")
                    writer.WriteAttributeString("area", "vocera")
                    writer.WriteAttributeString("score", MDIMain.CurrentConfigSet.bestpracticessummary.VoceraCompliance)
                    writer.WriteEndElement()
                End If

                ' Second pass over controllers, with the same empty-name filter. These controller
                ' elements go inside bestpractices, not inside controllers.
                For Each controller As controller In MDIMain.CurrentConfigSet.controllers
                    If controller.Name <> "" Then
                        writer.WriteStartElement("controller")
                        writer.WriteAttributeString("name", controller.Name)
                        writer.WriteAttributeString("serial", controller.SerialNumber)
                        ' The controller-level overall score comes from its own
                        ' BestPractices.compliance, alongside the site-wide overall_score written
                        ' on bestpractices.
                        writer.WriteAttributeString("score", controller.BestPractices.compliance)

                        writer.WriteStartElement("section")
                        writer.WriteAttributeString("area", "general")
                        writer.WriteAttributeString("score", controller.BestPractices.GeneralCompliance)
                        ' Each item in the General list is written as an empty message element
                        ' whose ref attribute is the item itself. Content, category and level are
                        ' not repeated here; a reader can match ref against the messages written
                        ' in the first pass.
                        For Each msgitem In controller.BestPractices.General
                            writer.WriteStartElement("message")
                            writer.WriteAttributeString("ref", msgitem)

                            writer.WriteEndElement()
                        Next
                        writer.WriteEndElement()

                        writer.WriteStartElement("section")
                        writer.WriteAttributeString("area", "ap")
                        writer.WriteAttributeString("score", controller.BestPractices.APCompliance)
                        For Each msgitem In controller.BestPractices.AP
                            writer.WriteStartElement("message")
                            writer.WriteAttributeString("ref", msgitem)

                            writer.WriteEndElement()
                        Next
                        writer.WriteEndElement()

                        writer.WriteStartElement("section")
                        writer.WriteAttributeString("area", "rf")
                        writer.WriteAttributeString("score", controller.BestPractices.RFCompliance)
                        For Each msgitem In controller.BestPractices.RF
                            writer.WriteStartElement("message")
                            writer.WriteAttributeString("ref", msgitem)

                            writer.WriteEndElement()
                        Next
                        writer.WriteEndElement()

                        writer.WriteStartElement("section")
                        writer.WriteAttributeString("area", "mobility")
                        writer.WriteAttributeString("score", controller.BestPractices.MobilityCompliance)
                        For Each msgitem In controller.BestPractices.Mobility
                            writer.WriteStartElement("message")
                            writer.WriteAttributeString("ref", msgitem)

                            writer.WriteEndElement()
                        Next
                        writer.WriteEndElement()

                        If MDIMain.CheckBYOD Then
                            writer.WriteStartElement("section")
                            writer.WriteAttributeString("area", "byod")
                            writer.WriteAttributeString("score", controller.BestPractices.BYODCompliance)
                            For Each msgitem In controller.BestPractices.BYOD
                                writer.WriteStartElement("message")
                                writer.WriteAttributeString("ref", msgitem)

                                writer.WriteEndElement()
                            Next
                            writer.WriteEndElement()
                        End If

                        If MDIMain.CheckFlex Then
                            writer.WriteStartElement("section")
                            writer.WriteAttributeString("area", "flex")
                            writer.WriteAttributeString("score", controller.BestPractices.FlexCompliance)
                            For Each msgitem In controller.BestPractices.Flex
                                writer.WriteStartElement("message")
                                writer.WriteAttributeString("ref", msgitem)

                                writer.WriteEndElement()
                            Next
                            writer.WriteEndElement()
                        End If

                        If MDIMain.CheckMesh Then
                            writer.WriteStartElement("section")
                            writer.WriteAttributeString("area", "mesh")
                            writer.WriteAttributeString("score", controller.BestPractices.MeshCompliance)
                            For Each msgitem In controller.BestPractices.Mesh
                                writer.WriteStartElement("message")
                                writer.WriteAttributeString("ref", msgitem)

                                writer.WriteEndElement()
                            Next
                            writer.WriteEndElement()
                        End If

                        If MDIMain.CheckSecurity Then
                            writer.WriteStartElement("section")
                            writer.WriteAttributeString("area", "security")
                            writer.WriteAttributeString("score", controller.BestPractices.SecurityCompliance)
                            For Each msgitem In controller.BestPractices.Security
                                writer.WriteStartElement("message")
                                writer.WriteAttributeString("ref", msgitem)
                                writer.WriteEndElement()
                            Next
                            writer.WriteEndElement()
                        End If

                        If MDIMain.CheckVoiceCalranex Then
                            writer.WriteStartElement("section")
                            writer.WriteAttributeString("area", "voice")
                            writer.WriteAttributeString("score", controller.BestPractices.voiceCompliance)
                            For Each msgitem In controller.BestPractices.Voice
                                writer.WriteStartElement("message")
                                writer.WriteAttributeString("ref", msgitem)

                                writer.WriteEndElement()
                            Next
                            writer.WriteEndElement()
                        End If

                        If MDIMain.CheckVoiceSpectralink Then
                            writer.WriteStartElement("section")
                            writer.WriteAttributeString("area", "spectralink")
                            writer.WriteAttributeString("score", controller.BestPractices.SpectralinkCompliance)
                            For Each msgitem In controller.BestPractices.Spectralink
                                writer.WriteStartElement("message")
                                writer.WriteAttributeString("ref", msgitem)

                                writer.WriteEndElement()
                            Next
                            writer.WriteEndElement()
                        End If

                        If MDIMain.CheckVoiceVocera Then
                            writer.WriteStartElement("section")
                            writer.WriteAttributeString("area", "vocera")
                            writer.WriteAttributeString("score", controller.BestPractices.VoceraCompliance)
                            For Each msgitem In controller.BestPractices.Vocera
                                writer.WriteStartElement("message")
                                writer.WriteAttributeString("ref", msgitem)

                                writer.WriteEndElement()
                            Next
                            writer.WriteEndElement()
                        End If

                        ' Closes the controller element in bestpractices after all of its enabled
                        ' sections.
                        writer.WriteEndElement()
                    End If
                Next
                ' Closes bestpractices; Site is still open at this point.
                writer.WriteEndElement()

                ' WriteEndDocument closes every element that is still open, which here is the Site
                ' root.
                writer.WriteEndDocument()
                ' Close flushes the output and releases the file; the disposal at End Using then
                ' has nothing left to do.
                writer.Close()

            End Using

        Catch ex As Exception
            ' Frame 0 of a StackTrace built here is this method, so currentMethodName is the name
            ' of this procedure and is used in the error text.
            Dim st As New StackTrace()
            Dim sf As StackFrame = st.GetFrame(0)
            Dim currentMethodName As String = sf.GetMethod().Name
            ' The four arguments give ErrorBox a title, a heading, the user-facing text with the
            ' exception message, and a details block. The details include parser.text_line, which
            ' is whatever text line the parser last held and is not produced by this export, plus
            ' the full exception text.
            ErrorBox.notify("Export Error", "Error on " & currentMethodName, "Please send config file to support@tools.example." & vbCrLf & vbCrLf & "Exception message:" & vbCrLf & ex.Message, "Line causing the problem: " & vbCrLf & parser.text_line & vbCrLf & "---" & vbCrLf & ex.ToString)

            ' Besides the dialog, the failure is recorded as an ExceptionCatchParsingFile message
            ' item in the messagesEnh of a controller entry, so it appears among the
            ' configuration's other messages.
            MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(ErrorMessageID.ExceptionCatchParsingFile, "Exception catch parsing file " & currentMethodName))
        End Try
    End Sub

End Module
