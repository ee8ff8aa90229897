' Writes the analysis results held in MDIMain.CurrentConfigSet out to files: an HTML report of the
' messages gathered per controller, per IOS-XE controller and per AP, a CSV list of APs, and an
' XML dump of each AP's configuration nested under its controller. The HTML path shares one
' module-level FileStream. ReportHtml opens it, PrintHeader, the Print* helpers and PrintTail
' append UTF-8 text to it through AddText, and ReportHtml closes it. The CSV and XML exports each
' open their own writer. ReportHtml and ExportAPsConfigXML report failures through ErrorBox.notify
' and also log a MessageItem with ID 10011 on the last controller.
Imports System.Diagnostics
Imports System.IO
Imports System.Text
Imports System.Runtime.InteropServices
Imports System.Windows.Forms
Imports System.Xml

Partial Module report1

    ''' <summary>
    ''' Every HTML helper writes here, but the stream is only assigned in ReportHtml, so the Print*
    ''' helpers depend on ReportHtml having opened it first.
    ''' </summary>
    Private OutPutReport As FileStream

    ''' <summary>
    ''' GetBytes never emits the byte order mark (the True flag only affects GetPreamble), so each
    ''' call appends just the encoded text with no separator or newline, and the whole report ends
    ''' up as one continuous line of markup.
    ''' </summary>
    Private Sub AddText(ByVal fs As FileStream, ByVal value As String)
        Dim info As Byte() = New UTF8Encoding(True).GetBytes(value)
        fs.Write(info, 0, info.Length)
    End Sub

    ''' <summary>
    ''' HtmlEncode makes names and message text appear literally instead of being read as markup;
    ''' for example "a&lt;b &amp; c" is written as "a&amp;lt;b &amp;amp; c". PrintTitle2 and
    ''' PrintLine1 escape the same way and differ only in the wrapping tag.
    ''' </summary>
    Public Sub PrintTitle1(ByVal what As String)
        AddText(OutPutReport, "<h1> <span class=""style5"">" & System.Net.WebUtility.HtmlEncode(what) & "</span></h1>")
    End Sub

    Public Sub PrintTitle2(ByVal what As String)
        AddText(OutPutReport, "<h2> <span class=""style5"">" & System.Net.WebUtility.HtmlEncode(what) & "</span></h2>")
    End Sub

    Public Sub PrintLine1(ByVal what As String)
        AddText(OutPutReport, "<p> <span class=""style5"">" & System.Net.WebUtility.HtmlEncode(what) & "</span> </p>")
    End Sub

    ''' <summary>
    ''' Writes a horizontal rule, placed before each non-empty section and once more before the
    ''' footer.
    ''' </summary>
    Public Sub PrintDivisor()
        AddText(OutPutReport, "<p><hr></p>")
    End Sub

    ''' <summary>
    ''' Builds "&lt;filename&gt;-Report.html" (for example "site1" gives "site1-Report.html") in a
    ''' fixed order: header, title, the three message sections, then the footer. A section is
    ''' written only when its collection has entries, and within a section a device gets a heading
    ''' only if it has at least one message.
    ''' </summary>
    Public Sub ReportHtml(ByVal filename As String)
        Try
            Dim index As Integer
            ' File.Create overwrites any existing report of the same name.
            OutPutReport = File.Create(filename & "-Report.html")

            PrintHeader(filename)
            AddText(OutPutReport, "<body>")

            'Controllers Messages
            PrintTitle1("WLC Config Analyzer - Report")

            ' The controllers loop runs from 1 To Count, so this collection is read with one-based
            ' indexes, while the aps loop below runs from 0 To Count - 1.
            If MDIMain.CurrentConfigSet.controllers.Count > 0 Then
                PrintDivisor()
                PrintTitle1("Controller Messages")
                For index = 1 To (MDIMain.CurrentConfigSet.controllers.Count)
                    If MDIMain.CurrentConfigSet.controllers(index).messagesEnh.messages.Count > 0 Then
                        PrintTitle2(MDIMain.CurrentConfigSet.controllers(index).Name)
                        For Each message As MessageItem In MDIMain.CurrentConfigSet.controllers(index).messagesEnh.messages
                            ' Each line is the message ID followed directly by parsefile.Delimiter
                            ' and then the message content, all escaped by PrintLine1.
                            PrintLine1(message.ID & parsefile.Delimiter & message.content)
                        Next
                    End If
                Next
            End If

            'NGWC Controller Messages
            If MDIMain.CurrentConfigSet.ngcontrollers.Count > 0 Then
                PrintDivisor()
                PrintTitle1("IOS-XE Controller Messages")
                ' For IOS-XE controllers, messagesenh is enumerated directly, whereas the other
                ' two sections go through messagesEnh.messages.
                For Each controller In MDIMain.CurrentConfigSet.ngcontrollers
                    If controller.messagesenh.Count > 0 Then
                        PrintTitle2(controller.Name)
                        For Each message As MessageItem In controller.messagesenh
                            PrintLine1(message.ID & parsefile.Delimiter & message.content)
                        Next
                    End If
                Next
            End If

            'Aps Messages
            If MDIMain.CurrentConfigSet.aps.Count > 0 Then
                PrintDivisor()
                PrintTitle1("AP Messages")
                For index = 0 To MDIMain.CurrentConfigSet.aps.Count - 1
                    If MDIMain.CurrentConfigSet.aps(index).messagesEnh.messages.Count > 0 Then
                        ' AP names pass through StripSpecialCharacters before being escaped, which
                        ' controller names do not.
                        PrintTitle2(StripSpecialCharacters(MDIMain.CurrentConfigSet.aps(index).name))
                        For Each message As MessageItem In MDIMain.CurrentConfigSet.aps(index).messagesEnh.messages
                            PrintLine1(message.ID & parsefile.Delimiter & message.content)
                        Next
                    End If
                Next
            End If


            ' Because the stream only appends, the footer and closing body tag must come after all
            ' sections.
            PrintDivisor()
            PrintTail()
            AddText(OutPutReport, "</body>")

            ' Closing first flushes everything to disk before Process.Start opens the file with
            ' the program associated with .html, which happens only when DisplaySiteSummary is
            ' set.
            OutPutReport.Close()
            If MDIMain.DisplaySiteSummary Then Process.Start(filename & "-Report.html")
        Catch ex As Exception
            ' Releases the file handle when the failure happened after the stream was opened;
            ' closing an already closed FileStream does not throw.
            If OutPutReport IsNot Nothing Then OutPutReport.Close()
            ' Frame 0 of a new StackTrace is the method that creates it, so currentMethodName here
            ' is "ReportHtml".
            Dim sT As StackTrace = New StackTrace()
            Dim sf As StackFrame = sT.GetFrame(0)
            Dim currentMethodName = sf.GetMethod().Name
            ErrorBox.notify("Processing Error", "Error on " & currentMethodName, "Please send config file to analyzer-dev@support.example." & vbCrLf & vbCrLf & "Exception message:" & vbCrLf & ex.Message, "")
            ' The message is attached to the controller at index Count, which is the last one in
            ' this one-based collection; the Count check stops the lookup from running when there
            ' are no controllers.
            If MDIMain.CurrentConfigSet.controllers.Count > 0 Then MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10011, "Exception catch parsing file " & currentMethodName))
        End Try
    End Sub

    ''' <summary>
    ''' Writes the opening html tag, an identifying text block, a style block whose classes include
    ''' style5 (the class every Print* helper uses), and a title built from the encoded filename.
    ''' </summary>
    Private Sub PrintHeader(ByVal filename As String)
        AddText(OutPutReport, "<html xmlns=""http://www.w3.org/1999/xhtml"" id=""sixapart-standard"">")
        AddText(OutPutReport, "<!WLC Config Analyzer - 2009. Version 4.4(15)")
        AddText(OutPutReport, "Developed by")
        AddText(OutPutReport, "Sam Doe")
        AddText(OutPutReport, "<head>")
        AddText(OutPutReport, "<style type=""text/css"">")
        AddText(OutPutReport, ".style1 {" & _
                "	font-size: 16pt;" & _
                "	font-family: Arial; " & _
                "}"
                )
        AddText(OutPutReport, ".style4 {" & _
                "	font-size: small;" & _
                "	font-family: Arial;" & _
                "	margin-left: 40px;" & _
                "}"
                )
        AddText(OutPutReport, ".style5 {" & _
                "	font-family: Arial;" & _
                "}"
                )
        AddText(OutPutReport, ".style7 {" & _
                "	font-family: Arial;" & _
                "	margin-left: 40px;" & _
                "}"
                )
        ' Both body rules apply together because they set different properties.
        AddText(OutPutReport, "body { font-size: 10pt;        font-family: 'Arial'; font-style: normal; font-weight: normal; color: #000000; text-decoration: none;}")
        AddText(OutPutReport, "body {  margin: 20px 5px 5px 20px;  background-color: #ffffff;}")
        AddText(OutPutReport, ".style9 {" & _
                "	font-weight: bold;" & _
                "	color: #0000ff;" & _
                "}"
                )
        AddText(OutPutReport, ".style10 {" & _
                "	color: #008000;" & _
                "	text-decoration: underline;" & _
                "}"
                )
        AddText(OutPutReport, "</style>")
        ' The title shows the base filename passed to ReportHtml, without the "-Report.html"
        ' suffix.
        AddText(OutPutReport, "<title>WLC Config Analyzer - Report " & System.Net.WebUtility.HtmlEncode(filename) & "</title>")
        AddText(OutPutReport, "</head>")
    End Sub

    ''' <summary>
    ''' Writes the footer. The timestamp comes from TimeOfDay and Today turned into text, so its
    ''' format follows the current culture.
    ''' </summary>
    Private Sub PrintTail()
        AddText(OutPutReport, "<div></div>")
        AddText(OutPutReport, "<P> Use at your own risk</p>")
        AddText(OutPutReport, "<P> Report Generated at:" & TimeOfDay & " " & Today & "</p>")
        AddText(OutPutReport, "<P>Questions?: <a href=""mailto:analyzer-list@support.example"">WLC Config Analyzer Mail List.</a> </p>")
    End Sub

    ''' <summary>
    ''' Writes "&lt;filename&gt;-APs.csv" with three header lines, then one row per AP in the order
    ''' of aps (indexes 0 to Count - 1). Each row has the name, Ethernet MAC, radio MAC, IP address
    ''' and controller, joined by Delimiter.
    ''' </summary>
    Public Sub ExportAPs(ByVal filename As String)
        Dim index
        Dim sw As StreamWriter
        sw = File.CreateText(filename & "-APs.csv")

        sw.WriteLine("List of APs")
        sw.WriteLine("Ap Name, Ethernet Mac, Radio Mac, IP Address, Controller Name")
        sw.WriteLine("---")
        For index = 0 To MDIMain.CurrentConfigSet.aps.Count - 1
            sw.WriteLine(MDIMain.CurrentConfigSet.aps(index).name & _
                Delimiter & MDIMain.CurrentConfigSet.aps(index).ethmac & _
                Delimiter & MDIMain.CurrentConfigSet.aps(index).radiomac & _
                Delimiter & MDIMain.CurrentConfigSet.aps(index).ipaddress & _
                Delimiter & MDIMain.CurrentConfigSet.aps(index).controller)
        Next
        ' Close flushes the buffered rows to the file.
        sw.Close()

    End Sub

    ''' <summary>
    ''' Writes "&lt;filename&gt;-APsConfig.xml" nested as Site, Controllers, controller (id, name),
    ''' APs, then ap. Each controller's APs collection holds integer indexes into
    ''' CurrentConfigSet.aps, so an AP appears under every controller that lists it.
    ''' </summary>
    Public Sub ExportAPsConfigXML(ByRef filename As String)
        Dim settings As New XmlWriterSettings()
        settings.Indent = True
        Dim l As Integer
        Dim ChannelA As String
        Dim ChannelB As String
        Dim PowerA As String
        Dim PowerB As String
        Dim RadioBtype As String
        Dim RadioAtype As String
        Dim tcpMss As String

        Dim instance As Integer
        Try
            ' Using disposes the writer even when an exception is thrown, which closes the file
            ' before the Catch block runs.
            Using writer As XmlWriter = XmlWriter.Create(filename & "-APsConfig.xml", settings)
                writer.WriteStartDocument()
                writer.WriteStartElement("Site")
                writer.WriteStartElement("Controllers")

                For instance = 1 To MDIMain.CurrentConfigSet.controllers.Count
                    writer.WriteStartElement("controller")
                    writer.WriteAttributeString("id", MDIMain.CurrentConfigSet.controllers(instance).index)
                    writer.WriteAttributeString("name", MDIMain.CurrentConfigSet.controllers(instance).Name)
                    writer.WriteStartElement("APs")
                    For Each l In MDIMain.CurrentConfigSet.controllers(instance).APs
                        ' slot(0) supplies the radiobg* attributes and slot(1) the radioa* ones.
                        ' If the radio is up, channel and power are copied from the slot, but a
                        ' channel whose Val is 0 (for example "" or "0") turns both into "Down". A
                        ' radio that is not up but has a type gives "Disabled". A radio with no
                        ' type gives "N/A", and its type becomes "No Information". For example,
                        ' RadioUp with Channel "11" writes "11".
                        RadioBtype = MDIMain.CurrentConfigSet.aps(l).slot(0).RadioType
                        If MDIMain.CurrentConfigSet.aps(l).slot(0).RadioUp Then
                            ChannelB = MDIMain.CurrentConfigSet.aps(l).slot(0).Channel
                            PowerB = MDIMain.CurrentConfigSet.aps(l).slot(0).Power
                            If Val(ChannelB) = 0 Then
                                ChannelB = "Down" : PowerB = "Down"
                            End If
                        Else
                            If MDIMain.CurrentConfigSet.aps(l).slot(0).RadioType <> "" Then
                                ChannelB = "Disabled"
                                PowerB = "Disabled"
                            Else
                                ChannelB = "N/A" : PowerB = "N/A"
                                RadioBtype = "No Information"
                            End If
                        End If
                        ' Same rules as above, applied to slot(1) for the radioa* attributes.
                        RadioAtype = MDIMain.CurrentConfigSet.aps(l).slot(1).RadioType
                        If MDIMain.CurrentConfigSet.aps(l).slot(1).RadioUp Then
                            ChannelA = MDIMain.CurrentConfigSet.aps(l).slot(1).Channel
                            PowerA = MDIMain.CurrentConfigSet.aps(l).slot(1).Power
                            If Val(ChannelA) = 0 Then
                                ChannelA = "Down" : PowerA = "Down"
                            End If
                        Else
                            If MDIMain.CurrentConfigSet.aps(l).slot(1).RadioType <> "" Then
                                ChannelA = "Disabled"
                                PowerA = "Disabled"
                            Else
                                ChannelA = "N/A" : PowerA = "N/A"
                                RadioAtype = "No Information"
                            End If
                        End If
                        ' The MSS size is reported only when TCP adjustment is on; otherwise the
                        ' attribute reads "Disabled".
                        If MDIMain.CurrentConfigSet.aps(l).TCPState Then
                            tcpMss = MDIMain.CurrentConfigSet.aps(l).MSSSize
                        Else
                            tcpMss = "Disabled"
                        End If
                        ' Unlike the local variables above, these three defaults are written back
                        ' into the shared AP object, so they stay in CurrentConfigSet after the
                        ' export finishes.
                        If MDIMain.CurrentConfigSet.aps(l).AntennaBandMode Is Nothing Then MDIMain.CurrentConfigSet.aps(l).AntennaBandMode = "Not applicable"
                        If MDIMain.CurrentConfigSet.aps(l).LAGSupport Is Nothing Then MDIMain.CurrentConfigSet.aps(l).LAGSupport = "Not applicable"
                        If MDIMain.CurrentConfigSet.aps(l).NativeVlanInhe Is Nothing Then MDIMain.CurrentConfigSet.aps(l).NativeVlanInhe = "Not applicable"
                        writer.WriteStartElement("ap")
                        ' l is converted to text, so id is the AP's index in CurrentConfigSet.aps
                        ' rather than a value stored on the AP.
                        writer.WriteAttributeString("id", l)
                        writer.WriteAttributeString("name", MDIMain.CurrentConfigSet.aps(l).name)
                        writer.WriteAttributeString("model", MDIMain.CurrentConfigSet.aps(l).model)
                        writer.WriteAttributeString("adminStatus", MDIMain.CurrentConfigSet.aps(l).AdminState)
                        writer.WriteAttributeString("radiomac", MDIMain.CurrentConfigSet.aps(l).radiomac)
                        writer.WriteAttributeString("ethmac", MDIMain.CurrentConfigSet.aps(l).ethmac)
                        writer.WriteAttributeString("serial", MDIMain.CurrentConfigSet.aps(l).serial)
                        writer.WriteAttributeString("aproxCertExpiration", MDIMain.CurrentConfigSet.aps(l).CertExpirationDate)
                        writer.WriteAttributeString("mode", MDIMain.CurrentConfigSet.aps(l).mode)
                        writer.WriteAttributeString("certType", MDIMain.CurrentConfigSet.aps(l).CertType)
                        writer.WriteAttributeString("apGroup", MDIMain.CurrentConfigSet.aps(l).groupname)
                        writer.WriteAttributeString("flexGroup", MDIMain.CurrentConfigSet.aps(l).FlexGroup)
                        writer.WriteAttributeString("powerState", MDIMain.CurrentConfigSet.aps(l).PowerState)
                        writer.WriteAttributeString("primaryWLC", MDIMain.CurrentConfigSet.aps(l).primarysw)
                        writer.WriteAttributeString("secondaryWLC", MDIMain.CurrentConfigSet.aps(l).secondarysw)
                        writer.WriteAttributeString("tertiaryWLC", MDIMain.CurrentConfigSet.aps(l).tertiarysw)
                        writer.WriteAttributeString("managementUser", MDIMain.CurrentConfigSet.aps(l).APUsername)
                        writer.WriteAttributeString("radioType", RadioBtype)
                        writer.WriteAttributeString("radiobgOpState", MDIMain.CurrentConfigSet.aps(l).slot(0).OpState)
                        writer.WriteAttributeString("radiobgChannel", ChannelB)
                        ' IIf maps the AutoRFChannel flag to "Auto" or "Manual". IIf evaluates
                        ' both branches, which is harmless here because both are constants.
                        writer.WriteAttributeString("radiobgChanelConf", IIf(MDIMain.CurrentConfigSet.aps(l).slot(0).AutoRFChannel, "Auto", "Manual"))

                        writer.WriteAttributeString("radiobgPower", PowerB)
                        writer.WriteAttributeString("radiobgPowerConf", IIf(MDIMain.CurrentConfigSet.aps(l).slot(0).AutoRFPower, "Auto", "Manual"))
                        writer.WriteAttributeString("radiobgGain", MDIMain.CurrentConfigSet.aps(l).slot(0).Gain)
                        ' An empty rxop or cca value is written as "NA" rather than as an empty
                        ' attribute; the radioa equivalents below follow the same rule.
                        writer.WriteAttributeString("bgrxsop", IIf(MDIMain.CurrentConfigSet.aps(l).slot(0).rxop <> "", MDIMain.CurrentConfigSet.aps(l).slot(0).rxop, "NA"))
                        writer.WriteAttributeString("bgcca", IIf(MDIMain.CurrentConfigSet.aps(l).slot(0).cca <> "", MDIMain.CurrentConfigSet.aps(l).slot(0).cca, "NA"))

                        writer.WriteAttributeString("bgWlanCount", MDIMain.CurrentConfigSet.aps(l).slot(0).WLANCount)

                        writer.WriteAttributeString("radioaType", RadioAtype)
                        writer.WriteAttributeString("radioaOpState", MDIMain.CurrentConfigSet.aps(l).slot(1).OpState)
                        writer.WriteAttributeString("radioaChannel", ChannelA)
                        writer.WriteAttributeString("radioaChanelConf", IIf(MDIMain.CurrentConfigSet.aps(l).slot(1).AutoRFChannel, "Auto", "Manual"))
                        writer.WriteAttributeString("radioaPower", PowerA)
                        writer.WriteAttributeString("radioaPowerConf", IIf(MDIMain.CurrentConfigSet.aps(l).slot(1).AutoRFPower, "Auto", "Manual"))
                        writer.WriteAttributeString("radioaWidth", MDIMain.CurrentConfigSet.aps(l).slot(1).ChannelWidth)
                        writer.WriteAttributeString("radioaExtChannel", MDIMain.CurrentConfigSet.aps(l).slot(1).ExtensionChannel)
                        writer.WriteAttributeString("radioaGain", MDIMain.CurrentConfigSet.aps(l).slot(1).Gain)
                        writer.WriteAttributeString("arxsop", IIf(MDIMain.CurrentConfigSet.aps(l).slot(1).rxop <> "", MDIMain.CurrentConfigSet.aps(l).slot(1).rxop, "NA"))
                        writer.WriteAttributeString("acca", IIf(MDIMain.CurrentConfigSet.aps(l).slot(1).cca <> "", MDIMain.CurrentConfigSet.aps(l).slot(1).cca, "NA"))
                        writer.WriteAttributeString("aWlanCount", MDIMain.CurrentConfigSet.aps(l).slot(1).WLANCount)

                        writer.WriteAttributeString("ip", MDIMain.CurrentConfigSet.aps(l).ipaddress)
                        writer.WriteAttributeString("mask", MDIMain.CurrentConfigSet.aps(l).mask)
                        writer.WriteAttributeString("gateway", MDIMain.CurrentConfigSet.aps(l).gateway)
                        writer.WriteAttributeString("ipType", MDIMain.CurrentConfigSet.aps(l).iptype)
                        writer.WriteAttributeString("natAddress", MDIMain.CurrentConfigSet.aps(l).NATAddress)
                        writer.WriteAttributeString("capwapmtu", MDIMain.CurrentConfigSet.aps(l).CAPWAPMTU)
                        writer.WriteAttributeString("upTime", MDIMain.CurrentConfigSet.aps(l).APUpTime)
                        writer.WriteAttributeString("lwappUpTime", MDIMain.CurrentConfigSet.aps(l).LWAPPUptime)
                        writer.WriteAttributeString("joinTime", MDIMain.CurrentConfigSet.aps(l).JoinTime)
                        writer.WriteAttributeString("tcpmss", tcpMss)
                        writer.WriteAttributeString("daisyChaining", MDIMain.CurrentConfigSet.aps(l).DaisyChaining)
                        writer.WriteAttributeString("strict-matchingBNG", MDIMain.CurrentConfigSet.aps(l).StrictMatchingBGN)
                        writer.WriteAttributeString("atfmode", MDIMain.CurrentConfigSet.aps(l).ATFMode)
                        writer.WriteAttributeString("rogueDetection", MDIMain.CurrentConfigSet.aps(l).RogueDetection)

                        writer.WriteAttributeString("vlanTrunking", MDIMain.CurrentConfigSet.aps(l).VlanTrunking)
                        writer.WriteAttributeString("antennaBAndMode", MDIMain.CurrentConfigSet.aps(l).AntennaBandMode)
                        writer.WriteAttributeString("lagConfigStatus", MDIMain.CurrentConfigSet.aps(l).LAGConfigStatus)
                        writer.WriteAttributeString("lagSupport", MDIMain.CurrentConfigSet.aps(l).LAGSupport)
                        writer.WriteAttributeString("nativeVlanInhe", MDIMain.CurrentConfigSet.aps(l).NativeVlanInhe)
                        ' Closes this ap element so the next AP becomes its sibling.
                        writer.WriteEndElement()

                    Next

                    ' The two closes end APs and then controller, matching the two elements opened
                    ' at the start of this controller's iteration.
                    writer.WriteEndElement()
                    writer.WriteEndElement()
                Next
                ' These close Controllers and then Site; disposing the writer at End Using
                ' finishes the document.
                writer.WriteEndElement()
                writer.WriteEndElement()

            End Using
        Catch ex As Exception
            Dim sT As StackTrace = New StackTrace()
            Dim sf As StackFrame = sT.GetFrame(0)
            Dim currentMethodName = sf.GetMethod().Name
            ' Unlike ReportHtml, the details argument also carries parser.text_line and the full
            ' ex.ToString(), including the stack trace.
            ErrorBox.notify("Export Error", "Error on " & currentMethodName, "Please send config file to analyzer-dev@support.example." & vbCrLf & vbCrLf & "Exception message:" & vbCrLf & ex.Message, "Line causing the problem: " & vbCrLf & parser.text_line & vbCrLf & "---" & vbCrLf & ex.ToString())
            If MDIMain.CurrentConfigSet.controllers.Count > 0 Then MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10011, "Exception catch parsing file " & currentMethodName))
        End Try
    End Sub

End Module
