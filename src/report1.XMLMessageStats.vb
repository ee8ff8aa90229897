' Builds one indented XML report from the configuration set loaded in MDIMain.CurrentConfigSet and
' writes it to disk. ExportXMLMessagesV2 walks the controllers and, for each named one, writes its
' messages, its APs with per-radio statistics and health, its WLANs, its AP groups and its flex
' groups. It then writes best-practice scores for the site and for each controller, and finally a
' site-wide RF health summary split by band. Message category and level come from looking each
' message ID up in messagesClassDB, while AP details come from indexing the config set's aps
' collection. Every element is opened and closed by hand on a single XmlWriter, so each
' WriteStartElement must be matched by a WriteEndElement in the same branch, and any exception
' ends the export in the Catch handler.
Imports System.Xml

Partial Module report1


    ''' <summary>
    ''' The output path is the given filename with "-warningsv2.xml" appended, so "site1" produces
    ''' "site1-warningsv2.xml". The parameter is declared without a type, so it is Object and is
    ''' joined to the suffix by the &amp; operator.
    ''' </summary>
    Public Sub ExportXMLMessagesV2(ByVal filename)
        ' export Messages and statistics information in XML format.
        Dim settings As New XmlWriterSettings()
        ' Indent changes only the layout: each child element goes on its own indented line, and
        ' element content is unchanged.
        settings.Indent = True

        ' The Try covers opening the file as well as writing it. A bad path, a locked file or a
        ' failed lookup therefore all end in the same Catch handler, after the Using block has
        ' disposed the writer and released the file.
        Try
            ' Both message loops reuse this variable. For each message it holds the catalog entry
            ' from messagesClassDB whose category and level are written, and it is reassigned
            ' before every use, so no value carries over from one message to the next.
            Dim message As MessageClass

            ' XmlWriter.Create with a path creates the file and replaces any existing file of that
            ' name. The Using block disposes the writer on both normal exit and exception, which
            ' closes the file.
            Using writer As XmlWriter = XmlWriter.Create(filename & "-warningsv2.xml", settings)

                writer.WriteStartDocument()
                ' Everything written below nests under this single Site root in a fixed order:
                ' controllers, then bestpractices, then rfhealth.
                writer.WriteStartElement("Site") 'element "Site"

                writer.WriteStartElement("controllers") 'element "controllers"

                ' This is the first pass over the controllers. The best-practices section makes a
                ' second pass over the same collection with the same empty-name filter, so both
                ' lists hold the same controllers in the same order.
                For Each selectedwlc As controller In MDIMain.CurrentConfigSet.controllers


                    ' A controller with an empty name produces no element at all, so its messages,
                    ' APs, WLANs and groups are all left out of the file.
                    If selectedwlc.Name <> "" Then

                        writer.WriteStartElement("controller")
                        writer.WriteAttributeString("name", selectedwlc.Name)
                        writer.WriteAttributeString("serial", selectedwlc.SerialNumber)
                        'Messages Controller

                        writer.WriteStartElement("messages")
                        ' Each MessageItem supplies only an ID and content text. Its category and
                        ' level come from the matching catalog entry, so within one export the
                        ' same ID gets the same category and level wherever it appears.
                        For Each Msg As MessageItem In selectedwlc.messagesEnh.messages


                            writer.WriteStartElement("message")
                            writer.WriteAttributeString("ref", Msg.ID)

                            ' FindIndex returns the first catalog entry whose ID matches, so
                            ' duplicate IDs in messagesClassDB resolve to the earliest one. An ID
                            ' with no entry gives -1, the indexer then throws, and the export ends
                            ' in the Catch handler. Every message ID attached to a controller
                            ' therefore has to exist in the catalog.
                            Dim index As Integer = messagesClassDB.FindIndex(Function(varmsg As messages.MessageClass) varmsg.ID = Msg.ID)
                            message = messagesClassDB(index)

                            ' The catalog's Category and level values go through CategoryToString
                            ' and LeveltoString, and the strings those functions return become the
                            ' category and level attributes.
                            writer.WriteAttributeString("category", CategoryToString(message.Category))
                            writer.WriteAttributeString("level", LeveltoString(message.level))
                            'Content
                            writer.WriteStartElement("content")
                            ' The content goes in as element text rather than as an attribute.
                            ' WriteString escapes characters such as < and &, so they appear as
                            ' literal text and do not change the element structure.
                            writer.WriteString(Msg.content)
                            writer.WriteEndElement()

                            ' Closes the message element; the WriteEndElement just before it
                            ' closes content.
                            writer.WriteEndElement()
                        Next
                        ' Closes the controller's messages element before the aps list starts.
                        writer.WriteEndElement()


                        'APs List
                        writer.WriteStartElement("aps")

                        ' The controller's APs collection holds integers that index into
                        ' MDIMain.CurrentConfigSet.aps. The AP record is therefore fetched from
                        ' the shared config set and is not stored on the controller.
                        For Each wlcAP As Integer In selectedwlc.APs
                            ' An integer outside the range of aps makes this indexer throw, which
                            ' ends the export in the Catch handler.
                            Dim ap As ap = MDIMain.CurrentConfigSet.aps(wlcAP)
                            ' An AP with an empty name is skipped together with its messages,
                            ' statistics and health, even though the controller's integer list
                            ' still refers to it.
                            If ap.name <> "" Then
                                writer.WriteStartElement("ap")
                                writer.WriteAttributeString("name", ap.name)
                                ' Non-string values such as the ID are converted to text
                                ' implicitly when passed to WriteAttributeString, which takes
                                ' string arguments.
                                writer.WriteAttributeString("id", ap.ID)
                                writer.WriteAttributeString("ip", ap.ipaddress)
                                writer.WriteAttributeString("ethernet-mac", ap.ethmac)
                                writer.WriteAttributeString("radio-mac", ap.radiomac)
                                writer.WriteAttributeString("serial", ap.serial)
                                writer.WriteAttributeString("apgroupid", ap.ApGroupID)
                                writer.WriteAttributeString("flexgroupid", ap.FlexGroupID)
                                'Messages
                                writer.WriteStartElement("messages")

                                ' This uses the same lookup scheme as the controller messages: the
                                ' AP's MessageItem gives the ID and content, and the catalog gives
                                ' the category and level. The same rule applies, so each ID must
                                ' exist in messagesClassDB.
                                For Each Msg As MessageItem In ap.messagesEnh.messages
                                    writer.WriteStartElement("message")
                                    writer.WriteAttributeString("ref", Msg.ID)

                                    Dim index As Integer = messagesClassDB.FindIndex(Function(var As messages.MessageClass) var.ID = Msg.ID)

                                    message = messagesClassDB(index)

                                    writer.WriteAttributeString("category", CategoryToString(message.Category))
                                    writer.WriteAttributeString("level", LeveltoString(message.level))

                                    'Content
                                    writer.WriteStartElement("content")
                                    writer.WriteString(Msg.content)
                                    writer.WriteEndElement()
                                    writer.WriteEndElement()
                                Next

                                writer.WriteEndElement()


                                'RFStats
                                writer.WriteStartElement("rfstats")

                                ' slot(0) is reported as band24 and slot(1) as band5. A radio
                                ' whose RadioUp is False gets no element, so an AP with both
                                ' radios down writes an empty rfstats element.
                                If ap.slot(0).RadioUp = True Then
                                    'RF Statistics
                                    writer.WriteStartElement("band24")
                                    writer.WriteAttributeString("channel", ap.slot(0).Channel)
                                    writer.WriteAttributeString("power", ap.slot(0).Power)

                                    ' rxneighbors and txneighbors are the sizes of the slot's
                                    ' nearMac and seeme collections, counted at export time.
                                    writer.WriteAttributeString("rxneighbors", ap.slot(0).nearMac.Count)
                                    writer.WriteAttributeString("txneighbors", ap.slot(0).seeme.Count)

                                    ' A HighestRX of -128 is written as "NA", and any other value
                                    ' is written as its number, so -67 gives "-67". IIf evaluates
                                    ' both branches before choosing, so CStr runs even when "NA"
                                    ' is chosen.
                                    writer.WriteAttributeString("highestreceivedneigh", IIf(ap.slot(0).HighestRX = -128, "NA", CStr(ap.slot(0).HighestRX)))
                                    writer.WriteAttributeString("highestneighonchannel", IIf(ap.slot(0).HighestRXonChannel = -128, "NA", CStr(ap.slot(0).HighestRXonChannel)))
                                    ' The lowest-neighbour check uses the opposite sentinel, +128:
                                    ' a LowestRX of 128 is written as "NA", while -80 is written
                                    ' as "-80".
                                    writer.WriteAttributeString("lowestneighbor", IIf(ap.slot(0).LowestRX = 128, "NA", CStr(ap.slot(0).LowestRX)))
                                    ' A zero count of on-channel neighbours is written as "NA"
                                    ' instead of "0", so this attribute never carries a literal 0.
                                    writer.WriteAttributeString("onchannelneighbors", IIf(ap.slot(0).NeighOnChannelCount = 0, "NA", CStr(ap.slot(0).NeighOnChannelCount)))
                                    ' Utilization and the client counts have no sentinel check and
                                    ' are written as stored, including zero.
                                    writer.WriteAttributeString("totalrfutilization", ap.slot(0).TotalUtilization)
                                    writer.WriteAttributeString("attachedclients", ap.slot(0).AttachedClients)
                                    writer.WriteAttributeString("lowsnrclients", ap.slot(0).LowSNRClientsCount)
                                    writer.WriteAttributeString("highsnrclients", ap.slot(0).HighSNRClientsCount)
                                    writer.WriteEndElement()


                                End If

                                ' This writes the same attribute set as band24 but reads slot(1).
                                ' Both blocks have to be changed together to keep the two band
                                ' elements alike.
                                If ap.slot(1).RadioUp = True Then
                                    writer.WriteStartElement("band5")
                                    writer.WriteAttributeString("channel", ap.slot(1).Channel)
                                    writer.WriteAttributeString("power", ap.slot(1).Power)
                                    writer.WriteAttributeString("rxneighbors", ap.slot(1).nearMac.Count)
                                    writer.WriteAttributeString("txneighbors", ap.slot(1).seeme.Count)
                                    writer.WriteAttributeString("highestreceivedneigh", IIf(ap.slot(1).HighestRX = -128, "NA", CStr(ap.slot(1).HighestRX)))
                                    writer.WriteAttributeString("highestneighonchannel", IIf(ap.slot(1).HighestRXonChannel = -128, "NA", CStr(ap.slot(1).HighestRXonChannel)))
                                    writer.WriteAttributeString("lowestneighbor", IIf(ap.slot(1).LowestRX = 128, "NA", CStr(ap.slot(1).LowestRX)))
                                    writer.WriteAttributeString("onchannelneighbors", IIf(ap.slot(1).NeighOnChannelCount = 0, "NA", CStr(ap.slot(1).NeighOnChannelCount)))
                                    writer.WriteAttributeString("totalrfutilization", ap.slot(1).TotalUtilization)
                                    writer.WriteAttributeString("attachedclients", ap.slot(1).AttachedClients)
                                    writer.WriteAttributeString("lowsnrclients", ap.slot(1).LowSNRClientsCount)
                                    writer.WriteAttributeString("highsnrclients", ap.slot(1).HighSNRClientsCount)
                                    writer.WriteEndElement()

                                End If

                                ' Closes rfstats, whether or not any band element was written
                                ' inside it.
                                writer.WriteEndElement()

                                'RF Health
                                writer.WriteStartElement("rfhealth")
                                ' Unlike rfstats, RF health is written for both slots whatever
                                ' RadioUp says. A down radio still gets a band element carrying
                                ' its stored health values.
                                writer.WriteStartElement("band24")

                                writer.WriteAttributeString("health", ap.slot(0).RFHealth.Health)
                                writer.WriteAttributeString("neighborchannelutilzation", ap.slot(0).RFHealth.NeighborChannelUtilzation)
                                writer.WriteAttributeString("neighborcochannel", ap.slot(0).RFHealth.NeighborCoChannel)
                                ' The attribute names here do not always match the property names.
                                ' neighborsidechannel is read from RFHealth.SideChannel, and
                                ' cleanairdevices below is read from RFHealth.PDA.
                                writer.WriteAttributeString("neighborsidechannel", ap.slot(0).RFHealth.SideChannel)
                                writer.WriteAttributeString("radioutilization", ap.slot(0).RFHealth.RadioUtilization)
                                writer.WriteAttributeString("noisesamechannel", ap.slot(0).RFHealth.NoiseSameChannel)
                                writer.WriteAttributeString("noisesidechannel", ap.slot(0).RFHealth.NoiseSideChannel)
                                writer.WriteAttributeString("interferencesamechannel", ap.slot(0).RFHealth.InterferenceSameChannel)
                                writer.WriteAttributeString("interferencesidechannel", ap.slot(0).RFHealth.InterferenceSideChannel)
                                writer.WriteAttributeString("lowsnrclients", ap.slot(0).RFHealth.LowSNRClients)
                                writer.WriteAttributeString("cleanairdevices", ap.slot(0).RFHealth.PDA)
                                writer.WriteEndElement()
                                ' The band5 health element reads the same RFHealth fields from
                                ' slot(1), in the same order as band24.
                                writer.WriteStartElement("band5")

                                writer.WriteAttributeString("health", ap.slot(1).RFHealth.Health)
                                writer.WriteAttributeString("neighborchannelutilzation", ap.slot(1).RFHealth.NeighborChannelUtilzation)
                                writer.WriteAttributeString("neighborcochannel", ap.slot(1).RFHealth.NeighborCoChannel)
                                writer.WriteAttributeString("neighborsidechannel", ap.slot(1).RFHealth.SideChannel)
                                writer.WriteAttributeString("radioutilization", ap.slot(1).RFHealth.RadioUtilization)
                                writer.WriteAttributeString("noisesamechannel", ap.slot(1).RFHealth.NoiseSameChannel)
                                writer.WriteAttributeString("noisesidechannel", ap.slot(1).RFHealth.NoiseSideChannel)
                                writer.WriteAttributeString("interferencesamechannel", ap.slot(1).RFHealth.InterferenceSameChannel)
                                writer.WriteAttributeString("interferencesidechannel", ap.slot(1).RFHealth.InterferenceSideChannel)
                                writer.WriteAttributeString("lowsnrclients", ap.slot(1).RFHealth.LowSNRClients)
                                writer.WriteAttributeString("cleanairdevices", ap.slot(1).RFHealth.PDA)


                                writer.WriteEndElement()

                                ' Closes rfhealth; the next WriteEndElement closes the ap element,
                                ' so all of one AP's content sits in a single ap element.
                                writer.WriteEndElement()
                                writer.WriteEndElement()

                            End If

                        Next
                        ' Closes the controller's aps list, which is written even when it holds no
                        ' ap elements.
                        writer.WriteEndElement()


                        'List of WLANs
                        writer.WriteStartElement("wlans")

                        ' Every WLAN of the controller is written without a filter. The profile is
                        ' exported as the name attribute, and the ssid is written separately.
                        For Each wlan As wlan In selectedwlc.WLANs

                            writer.WriteStartElement("wlan")
                            writer.WriteAttributeString("id", wlan.id)
                            writer.WriteAttributeString("name", wlan.profile)
                            writer.WriteAttributeString("interfacename", wlan.InterfaceName)
                            writer.WriteAttributeString("ssid", wlan.ssid)
                            writer.WriteEndElement()

                        Next
                        ' Closes wlans. Unlike apgroups and flexgroups, this element appears even
                        ' when the controller has no WLANs.
                        writer.WriteEndElement()

                        ' The apgroups element is written only when the controller's ApGroupsList
                        ' is non-empty, so an empty list leaves no element instead of an empty
                        ' one.
                        If selectedwlc.ApGroupsList.Count > 0 Then

                            writer.WriteStartElement("apgroups")
                            For Each APGroupWlc As APGroup In selectedwlc.ApGroupsList
                                ' Groups with empty names are dropped. A named group with no WLANs
                                ' or APs still gets an apgroup element with only its id, name and
                                ' description.
                                If APGroupWlc.Name <> "" Then
                                    writer.WriteStartElement("apgroup")
                                    writer.WriteAttributeString("id", APGroupWlc.id)
                                    writer.WriteAttributeString("name", APGroupWlc.Name)
                                    writer.WriteAttributeString("description", APGroupWlc.Description)
                                    'wlan enabled

                                    If APGroupWlc.Wlans.Count > 0 Then
                                        writer.WriteStartElement("wlans")

                                        ' Each group WLAN is matched to the controller's WLAN list
                                        ' by ID to get its interface name, because the group
                                        ' record is read here only for its ID.
                                        For Each wlangroup As APGroupWlan In APGroupWlc.Wlans
                                            writer.WriteStartElement("wlan")

                                            ' This is a linear search that stops at the first WLAN
                                            ' with the same id. If no WLAN matches, the wlan
                                            ' element is still written, but with no attributes.
                                            For Each wlan As wlan In selectedwlc.WLANs
                                                If wlangroup.ID = wlan.id Then
                                                    writer.WriteAttributeString("id", wlan.id)
                                                    writer.WriteAttributeString("interfacename", wlan.InterfaceName)
                                                    Exit For
                                                End If
                                            Next

                                            writer.WriteEndElement()
                                        Next
                                        writer.WriteEndElement()
                                    End If

                                    'List of APs
                                    If APGroupWlc.Aps.Count > 0 Then
                                        writer.WriteStartElement("aps")
                                        ' APs follow the same pattern: each group AP is matched by
                                        ' ID against the APs in the config set, and an ID with no
                                        ' match yields an ap element without attributes.
                                        For Each APgroupap As APGroupAP In APGroupWlc.Aps
                                            writer.WriteStartElement("ap")

                                            For Each ap As ap In MDIMain.CurrentConfigSet.aps
                                                If ap.ID = APgroupap.id Then
                                                    ' Only the id is written here. The name, addresses
                                                    ' and statistics for that AP appear under the
                                                    ' controller's aps list.
                                                    writer.WriteAttributeString("id", ap.ID)
                                                    Exit For
                                                End If
                                            Next
                                            writer.WriteEndElement()
                                        Next
                                        writer.WriteEndElement()


                                        ' The group's RF statistics and health sit inside the
                                        ' Aps.Count check, so a group without APs gets neither
                                        ' element.
                                        writer.WriteStartElement("rfstats")

                                        'Global Statistics per APgroup and Band

                                        'Statistics Band 2.4GHz
                                        writer.WriteStartElement("band24")

                                        ' band(0) is written under band24 and band(1) under band5,
                                        ' the same pairing used for slot(0) and slot(1) of each
                                        ' AP.
                                        writer.WriteAttributeString("totalclients", APGroupWlc.band(0).TotalSNRClients)
                                        writer.WriteAttributeString("clientshighsnr", APGroupWlc.band(0).ClientHighSNRTotal)
                                        writer.WriteAttributeString("clientslowsnr", APGroupWlc.band(0).ClientLowSNRTotal)

                                        ' totalaps is the group's AP count rather than a per-band
                                        ' figure, so band24 and band5 carry the same value.
                                        writer.WriteAttributeString("totalaps", APGroupWlc.Aps.Count)
                                        writer.WriteAttributeString("apshighcochannelinterface", APGroupWlc.band(0).TotalAPHighCochannel)
                                        writer.WriteAttributeString("apshighnoise", APGroupWlc.band(0).TotalAPHighNoise)
                                        writer.WriteAttributeString("apshighutilization", APGroupWlc.band(0).TotalAPHighUtilization)
                                        writer.WriteAttributeString("apsautochannel", APGroupWlc.band(0).TotalAutoRFChannelCount)
                                        writer.WriteAttributeString("apsmanualchannel", APGroupWlc.band(0).TotalManualChannelCount)
                                        writer.WriteAttributeString("apsautopower", APGroupWlc.band(0).TotalAutoRFPowerCount)
                                        writer.WriteAttributeString("apsmanualpower", APGroupWlc.band(0).TotalManualPowerCount)
                                        writer.WriteEndElement()

                                        'Statistics Band 5GHz
                                        writer.WriteStartElement("band5")

                                        writer.WriteAttributeString("totalclients", APGroupWlc.band(1).TotalSNRClients)
                                        writer.WriteAttributeString("clientshighsnr", APGroupWlc.band(1).ClientHighSNRTotal)
                                        writer.WriteAttributeString("clientslowsnr", APGroupWlc.band(1).ClientLowSNRTotal)

                                        writer.WriteAttributeString("totalaps", APGroupWlc.Aps.Count)

                                        writer.WriteAttributeString("apshighcochannelinterface", APGroupWlc.band(1).TotalAPHighCochannel)
                                        writer.WriteAttributeString("apshighnoise", APGroupWlc.band(1).TotalAPHighNoise)
                                        writer.WriteAttributeString("apshighutilization", APGroupWlc.band(1).TotalAPHighUtilization)
                                        writer.WriteAttributeString("apsautochannel", APGroupWlc.band(1).TotalAutoRFChannelCount)
                                        writer.WriteAttributeString("apsmanualchannel", APGroupWlc.band(1).TotalManualChannelCount)
                                        writer.WriteAttributeString("apsautopower", APGroupWlc.band(1).TotalAutoRFPowerCount)
                                        writer.WriteAttributeString("apsmanualpower", APGroupWlc.band(1).TotalManualPowerCount)
                                        writer.WriteEndElement()
                                        writer.WriteEndElement()

                                        writer.WriteStartElement("rfhealth")
                                        writer.WriteStartElement("band24")
                                        writer.WriteAttributeString("apslowhealth", APGroupWlc.band(0).APLowCount)
                                        writer.WriteAttributeString("apsmediumhealth", APGroupWlc.band(0).APMediumCount)
                                        writer.WriteAttributeString("apshighhealth", APGroupWlc.band(0).APHighCount)
                                        ' The health average is written as stored on the band,
                                        ' with no rounding or formatting applied here.
                                        writer.WriteAttributeString("healthaverage", APGroupWlc.band(0).HealthOveralAverage)
                                        writer.WriteEndElement()

                                        writer.WriteStartElement("band5")
                                        writer.WriteAttributeString("apslowhealth", APGroupWlc.band(1).APLowCount)
                                        writer.WriteAttributeString("apsmediumhealth", APGroupWlc.band(1).APMediumCount)
                                        writer.WriteAttributeString("apshighhealth", APGroupWlc.band(1).APHighCount)
                                        writer.WriteAttributeString("healthaverage", APGroupWlc.band(1).HealthOveralAverage)
                                        writer.WriteEndElement()


                                        'RFHealth
                                        writer.WriteEndElement()



                                    End If


                                    ' Closes the apgroup element, including for named groups that
                                    ' wrote nothing but id, name and description.
                                    writer.WriteEndElement()
                                End If

                            Next

                            ' Closes apgroups once every group in ApGroupsList has been visited.
                            writer.WriteEndElement()


                        End If

                        'controller Flexgroups
                        If selectedwlc.FlexGroups.Count > 0 Then
                            ' Flex groups are written without a name filter, unlike controllers,
                            ' APs and AP groups.
                            writer.WriteStartElement("flexgroups")


                            For Each FlexGroupWlc As FlexGroup In selectedwlc.FlexGroups


                                writer.WriteStartElement("flexgroup")

                                writer.WriteAttributeString("id", FlexGroupWlc.ID)
                                writer.WriteAttributeString("name", FlexGroupWlc.name)

                                'List of VLANs
                                If FlexGroupWlc.WlanVlans.Count > 0 Then
                                    ' The wlanvlans element appears only when the group has pairs.
                                    ' Each pair is written as a WLAN ID and a VLAN ID, as stored.
                                    writer.WriteStartElement("wlanvlans")

                                    For Each wlanvlan As FlexWLanVlan In FlexGroupWlc.WlanVlans
                                        writer.WriteStartElement("wlanvlan")
                                        writer.WriteAttributeString("wlanid", wlanvlan.wlanID)
                                        writer.WriteAttributeString("vlanid", wlanvlan.vlanID)

                                        writer.WriteEndElement()
                                    Next

                                    writer.WriteEndElement()

                                End If

                                'List of APs
                                If FlexGroupWlc.APs.Count > 0 Then
                                    writer.WriteStartElement("aps")
                                    For Each FlexAP As FlexAP In FlexGroupWlc.APs

                                        'maybe I do not need to check this.
                                        If FlexAP.state = "Joined" Then

                                            writer.WriteStartElement("ap")
                                            writer.WriteAttributeString("id", FlexAP.id)

                                            writer.WriteEndElement()
                                        End If


                                    Next
                                    ' The flex group's rfstats and rfhealth are inside the
                                    ' APs.Count check, so a flex group without APs gets only its
                                    ' id, name and any wlanvlans.
                                    writer.WriteEndElement()

                                    'rf statistics
                                    writer.WriteStartElement("rfstats")

                                    'Global Statistics per Flexgroup and Band

                                    'Statistics Band 2.4GHz
                                    writer.WriteStartElement("band24")

                                    writer.WriteAttributeString("totalclients", FlexGroupWlc.band(0).TotalSNRClients)
                                    writer.WriteAttributeString("clientshighsnr", FlexGroupWlc.band(0).ClientHighSNRTotal)
                                    writer.WriteAttributeString("clientslowsnr", FlexGroupWlc.band(0).ClientLowSNRTotal)

                                    ' totalaps counts every AP in the group, joined or not, so it
                                    ' can exceed the number of ap elements written above. For
                                    ' example, five APs with four joined give totalaps 5 and four
                                    ' ap elements.
                                    writer.WriteAttributeString("totalaps", FlexGroupWlc.APs.Count)
                                    writer.WriteAttributeString("apshighcochannelinterface", FlexGroupWlc.band(0).TotalAPHighCochannel)
                                    writer.WriteAttributeString("apshighnoise", FlexGroupWlc.band(0).TotalAPHighNoise)
                                    writer.WriteAttributeString("apshighutilization", FlexGroupWlc.band(0).TotalAPHighUtilization)
                                    writer.WriteAttributeString("apsautochannel", FlexGroupWlc.band(0).TotalAutoRFChannelCount)
                                    writer.WriteAttributeString("apsmanualchannel", FlexGroupWlc.band(0).TotalManualChannelCount)
                                    writer.WriteAttributeString("apsautopower", FlexGroupWlc.band(0).TotalAutoRFPowerCount)
                                    writer.WriteAttributeString("apsmanualpower", FlexGroupWlc.band(0).TotalManualPowerCount)
                                    writer.WriteEndElement()

                                    'Statistics Band 5GHz
                                    writer.WriteStartElement("band5")

                                    writer.WriteAttributeString("totalclients", FlexGroupWlc.band(1).TotalSNRClients)
                                    writer.WriteAttributeString("clientshighsnr", FlexGroupWlc.band(1).ClientHighSNRTotal)
                                    writer.WriteAttributeString("clientslowsnr", FlexGroupWlc.band(1).ClientLowSNRTotal)

                                    writer.WriteAttributeString("totalaps", FlexGroupWlc.APs.Count)
                                    writer.WriteAttributeString("apshighcochannelinterface", FlexGroupWlc.band(1).TotalAPHighCochannel)
                                    writer.WriteAttributeString("apshighnoise", FlexGroupWlc.band(1).TotalAPHighNoise)
                                    writer.WriteAttributeString("apshighutilization", FlexGroupWlc.band(1).TotalAPHighUtilization)
                                    writer.WriteAttributeString("apsautochannel", FlexGroupWlc.band(1).TotalAutoRFChannelCount)
                                    writer.WriteAttributeString("apsmanualchannel", FlexGroupWlc.band(1).TotalManualChannelCount)
                                    writer.WriteAttributeString("apsautopower", FlexGroupWlc.band(1).TotalAutoRFPowerCount)
                                    writer.WriteAttributeString("apsmanualpower", FlexGroupWlc.band(1).TotalManualPowerCount)

                                    writer.WriteEndElement()

                                    ' Closes the flex group's rfstats before its rfhealth begins.
                                    writer.WriteEndElement()

                                    writer.WriteStartElement("rfhealth")

                                    writer.WriteStartElement("band24")
                                    writer.WriteAttributeString("apslowhealth", FlexGroupWlc.band(0).APLowCount)
                                    writer.WriteAttributeString("apsmediumhealth", FlexGroupWlc.band(0).APMediumCount)
                                    writer.WriteAttributeString("apshighhealth", FlexGroupWlc.band(0).APHighCount)
                                    writer.WriteAttributeString("healthaverage", FlexGroupWlc.band(0).HealthOveralAverage)
                                    writer.WriteEndElement()
                                    writer.WriteStartElement("band5")
                                    writer.WriteAttributeString("apslowhealth", FlexGroupWlc.band(1).APLowCount)
                                    writer.WriteAttributeString("apsmediumhealth", FlexGroupWlc.band(1).APMediumCount)
                                    writer.WriteAttributeString("apshighhealth", FlexGroupWlc.band(1).APHighCount)
                                    writer.WriteAttributeString("healthaverage", FlexGroupWlc.band(1).HealthOveralAverage)

                                    writer.WriteEndElement()
                                    ' Closes the flex group's rfhealth, which sits inside the
                                    ' APs.Count check.
                                    writer.WriteEndElement()
                                End If


                                ' Closes the flexgroup, which is written even when it has neither
                                ' VLAN pairs nor APs.
                                writer.WriteEndElement()
                            Next

                            writer.WriteEndElement()
                        End If

                        ' Closes the controller element opened for this named controller.
                        writer.WriteEndElement()
                    End If
                Next

                ' Closes controllers, which ends the first pass.
                writer.WriteEndElement()


                'Best Practices
                writer.WriteStartElement("bestpractices")
                ' Site-wide scores come from the config set's bestpracticessummary, while the
                ' per-controller sections below read each controller's own BestPractices.
                writer.WriteAttributeString("overall_score", MDIMain.CurrentConfigSet.bestpracticessummary.compliance)

                ' The general, ap, rf and mobility sections are written unconditionally, and the
                ' remaining areas depend on MDIMain check flags.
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


                ' Each optional area is written only when its MDIMain flag is True. The same flags
                ' gate the matching per-controller sections below, so the site list and each
                ' controller's list name the same areas.
                If MDIMain.CheckBYOD = True Then
                    writer.WriteStartElement("section")
                    writer.WriteAttributeString("area", "byod")
                    writer.WriteAttributeString("score", MDIMain.CurrentConfigSet.bestpracticessummary.BYODCompliance)
                    writer.WriteEndElement()
                End If

                If MDIMain.CheckFlex = True Then
                    writer.WriteStartElement("section")
                    writer.WriteAttributeString("area", "flex")
                    writer.WriteAttributeString("score", MDIMain.CurrentConfigSet.bestpracticessummary.FlexCompliance)
                    writer.WriteEndElement()
                End If

                If MDIMain.CheckMesh = True Then
                    writer.WriteStartElement("section")
                    writer.WriteAttributeString("area", "mesh")
                    writer.WriteAttributeString("score", MDIMain.CurrentConfigSet.bestpracticessummary.MeshCompliance)
                    writer.WriteEndElement()
                End If

                If MDIMain.CheckSecurity = True Then
                    writer.WriteStartElement("section")
                    writer.WriteAttributeString("area", "security")
                    writer.WriteAttributeString("score", MDIMain.CurrentConfigSet.bestpracticessummary.SecurityCompliance)
                    writer.WriteEndElement()
                End If

                ' The CheckVoiceCalranex flag controls the section exported with area "voice",
                ' whose score is read from voiceCompliance.
                If MDIMain.CheckVoiceCalranex = True Then
                    writer.WriteStartElement("section")
                    writer.WriteAttributeString("area", "voice")
                    writer.WriteAttributeString("score", MDIMain.CurrentConfigSet.bestpracticessummary.voiceCompliance)
                    writer.WriteEndElement()
                End If

                If MDIMain.CheckVoiceSpectralink = True Then
                    writer.WriteStartElement("section")
                    writer.WriteAttributeString("area", "spectralink")
                    writer.WriteAttributeString("score", MDIMain.CurrentConfigSet.bestpracticessummary.SpectralinkCompliance)
                    writer.WriteEndElement()
                End If


                If MDIMain.CheckVoiceVocera = True Then
                    writer.WriteStartElement("section")
                    writer.WriteAttributeString("area", "vocera")
                    writer.WriteAttributeString("score", MDIMain.CurrentConfigSet.bestpracticessummary.VoceraCompliance)
                    writer.WriteEndElement()
                End If


                ' This second pass over the controllers nests, under each controller element, its
                ' own area sections with the message references that apply to it.
                For Each wlc As controller In MDIMain.CurrentConfigSet.controllers


                    If wlc.Name <> "" Then

                        writer.WriteStartElement("controller")
                        writer.WriteAttributeString("name", wlc.Name)
                        writer.WriteAttributeString("serial", wlc.SerialNumber)
                        ' The controller's overall score is its own BestPractices.compliance,
                        ' separate from the site-wide summary written above.
                        writer.WriteAttributeString("score", wlc.BestPractices.compliance)

                        writer.WriteStartElement("section")
                        writer.WriteAttributeString("area", "general")
                        writer.WriteAttributeString("score", wlc.BestPractices.GeneralCompliance)

                        ' Each area's list holds integers, which are written as ref attributes on
                        ' bare message elements. Unlike the messages under controllers, these
                        ' carry no category, level or content.
                        For Each stri As Integer In wlc.BestPractices.General

                            writer.WriteStartElement("message")
                            writer.WriteAttributeString("ref", stri)
                            writer.WriteEndElement()

                        Next
                        ' Closes the general section after all of its message references.
                        writer.WriteEndElement()

                        writer.WriteStartElement("section")
                        writer.WriteAttributeString("area", "ap")
                        writer.WriteAttributeString("score", wlc.BestPractices.APCompliance)

                        For Each stri As Integer In wlc.BestPractices.AP

                            writer.WriteStartElement("message")
                            writer.WriteAttributeString("ref", stri)
                            writer.WriteEndElement()

                        Next
                        writer.WriteEndElement()

                        writer.WriteStartElement("section")
                        writer.WriteAttributeString("area", "rf")
                        writer.WriteAttributeString("score", wlc.BestPractices.RFCompliance)

                        For Each stri As Integer In wlc.BestPractices.RF

                            writer.WriteStartElement("message")
                            writer.WriteAttributeString("ref", stri)
                            writer.WriteEndElement()

                        Next
                        writer.WriteEndElement()

                        writer.WriteStartElement("section")
                        writer.WriteAttributeString("area", "mobility")
                        writer.WriteAttributeString("score", wlc.BestPractices.MobilityCompliance)


                        For Each stri As Integer In wlc.BestPractices.Mobility

                            writer.WriteStartElement("message")
                            writer.WriteAttributeString("ref", stri)
                            writer.WriteEndElement()

                        Next

                        writer.WriteEndElement()

                        ' The optional per-controller areas test the same MDIMain flags as the
                        ' site summary. Each writes its score first and then its message
                        ' references.
                        If MDIMain.CheckBYOD = True Then
                            writer.WriteStartElement("section")
                            writer.WriteAttributeString("area", "byod")
                            writer.WriteAttributeString("score", wlc.BestPractices.BYODCompliance)



                            For Each stri As Integer In wlc.BestPractices.BYOD

                                writer.WriteStartElement("message")
                                writer.WriteAttributeString("ref", stri)
                                writer.WriteEndElement()

                            Next
                            writer.WriteEndElement()
                        End If

                        If MDIMain.CheckFlex = True Then
                            writer.WriteStartElement("section")
                            writer.WriteAttributeString("area", "flex")
                            writer.WriteAttributeString("score", wlc.BestPractices.FlexCompliance)


                            For Each stri As Integer In wlc.BestPractices.Flex

                                writer.WriteStartElement("message")
                                writer.WriteAttributeString("ref", stri)
                                writer.WriteEndElement()

                            Next
                            writer.WriteEndElement()
                        End If

                        If MDIMain.CheckMesh = True Then
                            writer.WriteStartElement("section")
                            writer.WriteAttributeString("area", "mesh")
                            writer.WriteAttributeString("score", wlc.BestPractices.MeshCompliance)


                            For Each stri As Integer In wlc.BestPractices.Mesh

                                writer.WriteStartElement("message")
                                writer.WriteAttributeString("ref", stri)
                                writer.WriteEndElement()

                            Next
                            writer.WriteEndElement()
                        End If


                        If MDIMain.CheckSecurity = True Then
                            writer.WriteStartElement("section")
                            writer.WriteAttributeString("area", "security")
                            writer.WriteAttributeString("score", wlc.BestPractices.SecurityCompliance)


                            For Each stri As Integer In wlc.BestPractices.Security

                                writer.WriteStartElement("message")
                                writer.WriteAttributeString("ref", stri)
                                writer.WriteEndElement()

                            Next
                            writer.WriteEndElement()
                        End If


                        If MDIMain.CheckVoiceCalranex = True Then
                            writer.WriteStartElement("section")
                            writer.WriteAttributeString("area", "voice")
                            writer.WriteAttributeString("score", wlc.BestPractices.voiceCompliance)


                            ' The voice area reads the Voice list and is gated by
                            ' CheckVoiceCalranex, matching the site-level voice section.
                            For Each stri As Integer In wlc.BestPractices.Voice

                                writer.WriteStartElement("message")
                                writer.WriteAttributeString("ref", stri)
                                writer.WriteEndElement()

                            Next
                            writer.WriteEndElement()
                        End If


                        If MDIMain.CheckVoiceSpectralink = True Then
                            writer.WriteStartElement("section")
                            writer.WriteAttributeString("area", "spectralink")
                            writer.WriteAttributeString("score", wlc.BestPractices.SpectralinkCompliance)
                            For Each stri As Integer In wlc.BestPractices.Spectralink

                                writer.WriteStartElement("message")
                                writer.WriteAttributeString("ref", stri)
                                writer.WriteEndElement()

                            Next
                            writer.WriteEndElement()
                        End If

                        If MDIMain.CheckVoiceVocera = True Then
                            writer.WriteStartElement("section")
                            writer.WriteAttributeString("area", "vocera")
                            writer.WriteAttributeString("score", wlc.BestPractices.VoceraCompliance)
                            For Each stri As Integer In wlc.BestPractices.Vocera

                                writer.WriteStartElement("message")
                                writer.WriteAttributeString("ref", stri)
                                writer.WriteEndElement()

                            Next
                            writer.WriteEndElement()
                        End If


                        ' Closes this controller's best-practice element once its areas are
                        ' written.
                        writer.WriteEndElement()
                    End If

                Next


                ' Closes bestpractices, which holds the site scores and every named controller.
                writer.WriteEndElement()


                'rf health
                writer.WriteStartElement("rfhealth")


                'Band 2.4
                writer.WriteStartElement("band24")

                ' The site-wide health section is split into band24 and band5. Each band lists
                ' groups from the config set's global APGroups and Flexgroups collections, not
                ' from the per-controller lists.
                If MDIMain.CurrentConfigSet.APGroups.Count > 0 Then
                    writer.WriteStartElement("apgroups")

                    For Each APGroupGlobal As APGroup In MDIMain.CurrentConfigSet.APGroups

                        ' Under band24, AP groups with no APs are skipped. The band5 pass below
                        ' has no such check, so an empty group appears only under band5.
                        If APGroupGlobal.Aps.Count > 0 Then
                            writer.WriteStartElement("apgroup")
                            writer.WriteAttributeString("id", APGroupGlobal.id)
                            writer.WriteAttributeString("name", APGroupGlobal.Name)
                            writer.WriteAttributeString("apslowhealth", APGroupGlobal.band(0).APLowCount)
                            writer.WriteAttributeString("apsmediumhealth", APGroupGlobal.band(0).APMediumCount)
                            writer.WriteAttributeString("apshighhealth", APGroupGlobal.band(0).APHighCount)
                            writer.WriteAttributeString("healthaverage", APGroupGlobal.band(0).HealthOveralAverage)

                            ' The sum of the three health buckets, used as the denominator of the
                            ' summary rule.
                            Dim total As Integer = APGroupGlobal.band(0).APLowCount + APGroupGlobal.band(0).APMediumCount + APGroupGlobal.band(0).APHighCount

                            ' The summary is Low when more than 30% of APs are low. Otherwise it
                            ' is High when low plus medium is below high or the total is zero, and
                            ' Medium in every other case. For example, 4, 3, 3 gives 0.4, so Low;
                            ' 2, 2, 6 gives 0.2 with 4 < 6, so High; 3, 4, 3 gives exactly 0.3,
                            ' which is not greater, and 7 < 3 fails, so Medium. "/" on integers
                            ' yields a Double, so a zero total gives NaN, the first test fails,
                            ' and total = 0 yields High.
                            If (APGroupGlobal.band(0).APLowCount / total > 0.3) Then
                                writer.WriteAttributeString("healthsummary", "Low")
                            ElseIf (APGroupGlobal.band(0).APLowCount + APGroupGlobal.band(0).APMediumCount < APGroupGlobal.band(0).APHighCount) Or total = 0 Then
                                writer.WriteAttributeString("healthsummary", "High")
                            Else
                                writer.WriteAttributeString("healthsummary", "Medium")
                            End If


                            ' The ap list names only members with an active radio on this band, so
                            ' it can be shorter than the group's Aps collection.
                            writer.WriteStartElement("aps")
                            For Each APgroupap As APGroupAP In APGroupGlobal.Aps
                                ' The group AP's id is used directly as an index into the config
                                ' set's aps, and only APs whose slot(0) is up are listed.
                                If MDIMain.CurrentConfigSet.aps(APgroupap.id).slot(0).RadioUp = True Then
                                    writer.WriteStartElement("ap")
                                    writer.WriteAttributeString("id", APgroupap.id)
                                    writer.WriteEndElement()
                                End If
                            Next
                            writer.WriteEndElement()

                            writer.WriteEndElement()


                        End If

                    Next

                    writer.WriteEndElement()


                End If

                If MDIMain.CurrentConfigSet.Flexgroups.Count > 0 Then
                    writer.WriteStartElement("flexgroups")

                    For Each FlexGroupGlobal As FlexGroup In MDIMain.CurrentConfigSet.Flexgroups
                        ' Every global flex group is written under band24, with no filter on AP
                        ' count.
                        writer.WriteStartElement("flexgroup")
                        writer.WriteAttributeString("id", FlexGroupGlobal.ID)
                        writer.WriteAttributeString("name", FlexGroupGlobal.name)
                        writer.WriteAttributeString("apslowhealth", FlexGroupGlobal.band(0).APLowCount)
                        writer.WriteAttributeString("apsmediumhealth", FlexGroupGlobal.band(0).APMediumCount)
                        writer.WriteAttributeString("apshighhealth", FlexGroupGlobal.band(0).APHighCount)
                        writer.WriteAttributeString("healthaverage", FlexGroupGlobal.band(0).HealthOveralAverage)


                        Dim total As Integer = FlexGroupGlobal.band(0).APLowCount + FlexGroupGlobal.band(0).APMediumCount + FlexGroupGlobal.band(0).APHighCount

                        ' The same Low, High and Medium rule as for AP groups, applied to the flex
                        ' group's band(0) counts; a group with all counts zero gets High.
                        If (FlexGroupGlobal.band(0).APLowCount / total > 0.3) Then
                            writer.WriteAttributeString("healthsummary", "Low")
                        ElseIf (FlexGroupGlobal.band(0).APLowCount + FlexGroupGlobal.band(0).APMediumCount < FlexGroupGlobal.band(0).APHighCount) Or total = 0 Then
                            writer.WriteAttributeString("healthsummary", "High")
                        Else
                            writer.WriteAttributeString("healthsummary", "Medium")
                        End If


                        writer.WriteStartElement("aps")
                        ' Under band24, flex APs are filtered only by the Joined state with no
                        ' radio check. The band5 list below also requires slot(1) to be up.
                        For Each FlexAP As FlexAP In FlexGroupGlobal.APs
                            If FlexAP.state = "Joined" Then
                                writer.WriteStartElement("ap")
                                writer.WriteAttributeString("id", FlexAP.id)
                                writer.WriteEndElement()
                            End If
                        Next
                        writer.WriteEndElement()


                        writer.WriteEndElement()
                    Next


                    writer.WriteEndElement()
                End If

                writer.WriteEndElement()


                'Band 5
                writer.WriteStartElement("band5")

                If MDIMain.CurrentConfigSet.APGroups.Count > 0 Then
                    writer.WriteStartElement("apgroups")

                    ' Under band5, every global AP group is written, including groups without APs.
                    ' For such a group all three counts are normally zero, so it is summarised as
                    ' High.
                    For Each APGroupGlobal As APGroup In MDIMain.CurrentConfigSet.APGroups

                        writer.WriteStartElement("apgroup")
                        writer.WriteAttributeString("id", APGroupGlobal.id)
                        writer.WriteAttributeString("name", APGroupGlobal.Name)
                        writer.WriteAttributeString("apslowhealth", APGroupGlobal.band(1).APLowCount)
                        writer.WriteAttributeString("apsmediumhealth", APGroupGlobal.band(1).APMediumCount)
                        writer.WriteAttributeString("apshighhealth", APGroupGlobal.band(1).APHighCount)
                        writer.WriteAttributeString("healthaverage", APGroupGlobal.band(1).HealthOveralAverage)

                        Dim total As Integer = APGroupGlobal.band(1).APLowCount + APGroupGlobal.band(1).APMediumCount + APGroupGlobal.band(1).APHighCount

                        ' The same summary rule as for band24, applied to band(1) counts.
                        If ((APGroupGlobal.band(1).APLowCount) / total > 0.3) Then
                            writer.WriteAttributeString("healthsummary", "Low")
                        ElseIf (APGroupGlobal.band(1).APLowCount + APGroupGlobal.band(1).APMediumCount < APGroupGlobal.band(1).APHighCount) Or total = 0 Then
                            writer.WriteAttributeString("healthsummary", "High")
                        Else
                            writer.WriteAttributeString("healthsummary", "Medium")
                        End If

                        writer.WriteStartElement("aps")
                        For Each APgroupap As APGroupAP In APGroupGlobal.Aps
                            ' Only APs whose slot(1) is up are listed, with the group AP id again
                            ' used as an index into aps.
                            If MDIMain.CurrentConfigSet.aps(APgroupap.id).slot(1).RadioUp = True Then
                                writer.WriteStartElement("ap")
                                writer.WriteAttributeString("id", APgroupap.id)
                                writer.WriteEndElement()
                            End If


                        Next
                        writer.WriteEndElement()

                        writer.WriteEndElement()

                    Next

                    writer.WriteEndElement()


                End If

                If MDIMain.CurrentConfigSet.Flexgroups.Count > 0 Then
                    writer.WriteStartElement("flexgroups")

                    ' Every global flex group is written under band5 as well, using its band(1)
                    ' health counts.
                    For Each FlexGroupGlobal As FlexGroup In MDIMain.CurrentConfigSet.Flexgroups
                        writer.WriteStartElement("flexgroup")
                        writer.WriteAttributeString("id", FlexGroupGlobal.ID)
                        writer.WriteAttributeString("name", FlexGroupGlobal.name)
                        writer.WriteAttributeString("apslowhealth", FlexGroupGlobal.band(1).APLowCount)
                        writer.WriteAttributeString("apsmediumhealth", FlexGroupGlobal.band(1).APMediumCount)
                        writer.WriteAttributeString("apshighhealth", FlexGroupGlobal.band(1).APHighCount)
                        writer.WriteAttributeString("healthaverage", FlexGroupGlobal.band(1).HealthOveralAverage)

                        Dim total As Integer = FlexGroupGlobal.band(1).APLowCount + FlexGroupGlobal.band(1).APMediumCount + FlexGroupGlobal.band(1).APHighCount

                        If ((FlexGroupGlobal.band(1).APLowCount) / total > 0.3) Then
                            writer.WriteAttributeString("healthsummary", "Low")
                        ElseIf (FlexGroupGlobal.band(1).APLowCount + FlexGroupGlobal.band(1).APMediumCount < FlexGroupGlobal.band(1).APHighCount) Or total = 0 Then
                            writer.WriteAttributeString("healthsummary", "High")
                        Else
                            writer.WriteAttributeString("healthsummary", "Medium")
                        End If

                        writer.WriteStartElement("aps")
                        For Each FlexAP As FlexAP In FlexGroupGlobal.APs
                            If FlexAP.state = "Joined" Then
                                ' FlexAP.id is used as an index into aps. An AP is listed only
                                ' when it is both joined and has slot(1) up.
                                If MDIMain.CurrentConfigSet.aps(FlexAP.id).slot(1).RadioUp = True Then
                                    writer.WriteStartElement("ap")
                                    writer.WriteAttributeString("id", FlexAP.id)
                                    writer.WriteEndElement()
                                End If

                            End If


                        Next
                        writer.WriteEndElement()

                        writer.WriteEndElement()
                    Next


                    writer.WriteEndElement()
                    writer.WriteEndElement()
                End If

                writer.WriteEndElement()


                ' WriteEndDocument closes any elements still open, so whatever remains open at
                ' this point is closed before the file is finished.
                writer.WriteEndDocument()

            End Using
        Catch ex As Exception

            ' Frame 0 of a freshly created StackTrace is the current method, so funcion holds this
            ' Sub's name for the error text.
            Dim CurrentStackTrace = New StackTrace()
            Dim funcion As String = CurrentStackTrace.GetFrame(0).GetMethod.Name
            ' The dialog receives a title, a summary naming the method, a text with the exception
            ' message, and a detail part with text_line and the full exception text, including its
            ' stack trace.
            ErrorBox.notify("Export Error", "Error on " & funcion, "Please send config file to support@analysis.example." & vbNewLine & vbNewLine & "Exception message:" & vbNewLine & ex.Message, "Line causing the problem: " & vbNewLine & text_line & vbNewLine & "---" & vbNewLine & ex.ToString)

            ' The failure is also recorded as message 10011, with the method name in its text, in
            ' the messagesEnh of the controllers entry at index controllers.Count.
            With MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh
                .Add(New MessageItem(10011, "Exception catch parsing file " & funcion))
            End With


        End Try

    End Sub


End Module
