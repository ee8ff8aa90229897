''' <summary>
''' Builds, checks, stores and loads a catalogue of analyzer messages, held in the shared
''' messagesClassDB list. Each entry has an ID, a text, a level, a category and an activated flag.
''' serializeXMLMessagesDB appends entries built from the constants at the end of the module.
''' validateDB then checks the total, each entry's values, the ID ranges that checkMsgId accepts and
''' a count for each 1000-wide ID band. setBestPractices copies activated category-1 entries into
''' per-area lists on MDIMain, sorted by ID band. loadMessagesClassDB reads messagesDB.xml from the
''' working directory; when that fails, serializeMessagesDB rebuilds, writes and validates the
''' catalogue, and ends the process if it is inconsistent.
''' </summary>
Public Module messages
    ' class used for the grid
    Public Class MessageGridInfo
        ''' <summary>
        ''' The four strings and the color are plain public fields, filled together by the
        ''' constructor below. There is no parameterless constructor, so every instance needs all
        ''' five values when it is created.
        ''' </summary>
        Public type As String
        Public device As String
        Public category As String
        Public warning As String
        ''' <summary>
        ''' An Integer like MessageClass.level, so it can hold the same kind of value as the Levels
        ''' enum. Nothing in this module ties the two together.
        ''' </summary>
        Public color As Integer
        ''' <summary>
        ''' Copies the five arguments into the fields in order, with no checks. An empty string or
        ''' Nothing is kept exactly as it was passed.
        ''' </summary>
        Public Sub New(ByVal newType As String, ByVal newDevice As String, ByVal newCategory As String, ByVal newWarning As String, ByVal newColor As Integer)
            type = newType
            device = newDevice
            category = newCategory
            warning = newWarning
            color = newColor
        End Sub
    End Class

    '*****************************************************************
    'Message classes. The definition of the message classes is evolving into 
    'a general separated message class. There have been only some partial efforts on this regard
    '*****************************************************************

#Region "Message Classes"

    ' Message levels. Each value is the ARGB color used to show messages of that level
    Public Enum Levels
        ' For error conditions
        ErrorL = -65536
        ' For normal but significant conditions that may require special handling
        Warning = -32
        ' Information on events or on the status of events
        Informational = -5192482
        ' For the initialization only
        messageInit = -1
    End Enum

    ''' <summary>
    ''' These numbers are what MessageClass.Category holds and what is written to the XML.
    ''' CategoryToString and validateDB depend on them being 0-3, with -1 only as the unset marker.
    ''' </summary>
    Public Enum MessageCategories
        ''' <summary>
        ''' Declaration order has no effect anywhere. CategoryToString, setBestPractices and
        ''' validateDB all compare against the stored numbers, so renumbering a member changes how
        ''' existing XML entries are read and sorted.
        ''' </summary>
        ConfigError = 0
        BestPractices = 1
        Information = 2
        ParsingError = 3
        ''' <summary>
        ''' Being negative, this marker cannot collide with the real categories 0-3. A default left
        ''' in place is therefore easy to tell apart from a real value in the stored XML.
        ''' </summary>
        messageInit = -1
    End Enum

    ''' <summary>
    ''' XmlSerializer writes the public fields and needs the public parameterless constructor to
    ''' read the list back.
    ''' </summary>
    <Serializable()> _
    Public Class MessageClass

        ' Message text
        Public text As String
        ' Message level
        Public level As Integer
        'Unique message identifier
        Public ID As Integer
        'Message category (Config error, BP alert. Etc)
        Public Category As Integer
        'If the message must be evaluated and reported or not
        Public Activated As Boolean

        ' Other names of the unique identifier
        Public ReadOnly Property key As Integer
            Get
                ' key and MessageNumber read ID directly and store nothing of their own. A change
                ' to ID through setValues is seen by all three at once. Because both properties
                ' are get-only, XmlSerializer leaves them out of messagesDB.xml; only the public
                ' fields are written and read back.
                Return ID
            End Get
        End Property
        ''' <summary>
        ''' A second alias with the same value as key. Code that reads MessageNumber, key or ID gets
        ''' the same number for any entry.
        ''' </summary>
        Public ReadOnly Property MessageNumber As Integer
            Get
                Return ID
            End Get
        End Property
        ' The catalogue applies every message to any controller software
        Public ReadOnly Property applicableTo As enumerations.WLC_SW_TYPE
            Get
                ' The result is a constant and the property has no setter, so it is never written
                ' to messagesDB.xml. It cannot differ from one entry to another, even after a
                ' load.
                Return enumerations.WLC_SW_TYPE.UNKNOWN
            End Get
        End Property

        ''' <summary>
        ''' Takes level and category as plain integers, so any integer is accepted here. Only
        ''' validateDB limits them to the enum values.
        ''' </summary>
        Public Sub New(ByVal newlevel As Integer, ByVal newid As Integer, ByVal newText As String, ByVal newCategory As Integer, ByVal newActivated As Boolean)
            ' Arguments are stored as given. For example, the catalogue call for msg_ap_SyslogID
            ' passes Levels.Warning, 20017, its text, BestPractices (1) and True. validateDB later
            ' accepts that entry because each value is in its allowed set and 20017 is inside an
            ' accepted AP range.
            level = newlevel
            ID = newid
            text = newText
            Category = newCategory
            Activated = newActivated
        End Sub

        ' For creating new messages
        Public Sub New()
            ' These unset markers (level -1, ID 0, text "Null", category -1) are all rejected by
            ' validateDB. An entry left with them makes the whole catalogue invalid.
            level = Levels.messageInit
            ' ID 0 also lies outside every checkMsgId range, so it would fail that check as well.
            ' In practice the explicit ID = 0 test in validateDB stops the loop first.
            ID = 0
            ' validateDB compares the text with this exact literal. When XmlSerializer reads an
            ' entry whose text element is absent, the field keeps this value and the loaded
            ' catalogue fails validation.
            text = "Null"
            Category = MessageCategories.messageInit
            ' New entries start activated. An entry read from XML without an Activated element
            ' keeps True, and setBestPractices still places it on a list if its category is 1.
            Activated = True
        End Sub

        ''' <summary>
        ''' Overwrites every field at once. None of the values is checked until validateDB runs.
        ''' </summary>
        Public Sub setValues(ByVal newlevel As Integer, ByVal newid As Integer, ByVal newText As String, ByVal newCategory As Integer, ByVal newActivated As Boolean)
            ' Unlike the constructors, this can change the ID of an entry already in the list. The
            ' entry may then count toward a different band in validateDB and go to a different
            ' list in setBestPractices on their next run.
            level = newlevel
            ID = newid
            text = newText
            Category = newCategory
            Activated = newActivated
        End Sub

    End Class


#End Region
    ''' <summary>
    ''' Determines message Type Based on message ID range
    ''' </summary>
    ''' <param name="messageID"></param>
    ''' <returns>string of message type that is contained on the specified range</returns>
    ''' <remarks></remarks>
    ''' 

    Public Function GetMEssageType(messageID As Integer)
        ' Each band spans 1000 IDs, from 10000 to 120999. Any other ID, including the 2x0000 and
        ' 320000 bands, matches no case, and the function returns Nothing.
        Select Case Val(messageID)
            ' Val converts the integer through its text form to a Double, so the ranges are
            ' compared as Doubles. Whole IDs match exactly; for example, msg_eofID (10006) returns
            ' the parsing label, the same band that validateDB counts as parsing.
            Case 10000 To 10999 : Return "Parsing Error"
            ' The label comes only from the ID. msg_FlexDiffFlexVLANID has a text beginning with
            ' "AP:", but its value 100004 makes this function return the FlexConnect label, not
            ' this one.
            Case 20000 To 20999 : Return "Access Points"
            ' msg_line_NoAPID (30035) gets this label even though its category is Information,
            ' because category plays no part here.
            Case 30000 To 30999 : Return "General"
            Case 40000 To 40999 : Return "Voice - Calranex"
            Case 50000 To 50999 : Return "Mobility"
            ' Every RF entry in the catalogue, 60001 to 60015, maps here. That includes the single
            ' entry stored under 60013.
            Case 60000 To 60999 : Return "Radio Frequency"
            Case 70000 To 70999 : Return "Mesh"
            Case 80000 To 80999 : Return "Voice - Spectralink"
            Case 90000 To 90999 : Return "Voice - Vocera"
            ' Covers 100001-100005, the five IDs of the flex band in the catalogue.
            Case 100000 To 100999 : Return "FlexConnect"
            Case 110000 To 110999 : Return "BYOD"
            ' msg_ap_UsernameID (120008) gets this label. msg_NG_ap_UsernameID (320008) is that
            ' value plus 200000, matches no case and returns Nothing.
            Case 120000 To 120999 : Return "Security"
        End Select
    End Function

    ''' <summary>
    ''' The numbers here must stay equal to the MessageCategories values. Any other value, including
    ''' -1, returns Nothing.
    ''' </summary>
    Public Function CategoryToString(id As Integer) As String
        ' The Integer from an entry's Category field is compared directly. For example, a loaded
        ' entry with Category 1 returns "Best Practices". The cases are listed out of numeric
        ' order, which makes no difference to Select Case.
        Select Case id
            Case 1 : Return "Best Practices"
            Case 2 : Return "Informational"
            Case 3 : Return "Parsing Error"
            Case 0 : Return "Config Error"
        End Select
    End Function

    ''' <summary>
    ''' Only the three real levels have names. messageInit and any other integer return Nothing.
    ''' </summary>
    Public Function LeveltoString(id As Integer) As String
        ' Enum members work as constants here, so the Integer held in an entry's level field
        ' matches them directly. An entry built with Levels.Warning returns "Warning".
        Select Case id
            Case Messages.Levels.ErrorL : Return "Error"
            Case Messages.Levels.Warning : Return "Warning"
            Case Messages.Levels.Informational : Return "Informational"
        End Select
    End Function

    ''' <summary>
    ''' Rebuilds the per-area best-practice lists from messagesClassDB. It is called after every
    ''' catalogue build and after every successful load.
    ''' </summary>
    Public Sub setBestPractices()
        ' Everything, including the Clear calls, runs inside the Try, so a failure on any list or
        ' during sorting takes the same message-and-exit path.
        Try
            ' Clearing first makes repeated calls produce the same lists instead of appending
            ' duplicates.
            MDIMain.BestPracticesLists.AP.Clear()
            MDIMain.BestPracticesLists.General.Clear()
            MDIMain.BestPracticesLists.Voice.Clear()
            MDIMain.BestPracticesLists.Mobility.Clear()
            MDIMain.BestPracticesLists.RF.Clear()
            MDIMain.BestPracticesLists.MEsh.Clear()
            MDIMain.BestPracticesLists.Spectralink.Clear()
            MDIMain.BestPracticesLists.Vocera.Clear()
            MDIMain.BestPracticesLists.Flex.Clear()
            MDIMain.BestPracticesLists.BYOD.Clear()
            MDIMain.BestPracticesLists.Security.Clear()

            ' The second set of lists has only five areas, so activated best practices in other
            ' 2x0000 bands are not placed anywhere.
            MDIMain.NGBestPracticesLists.AP.Clear()
            MDIMain.NGBestPracticesLists.General.Clear()
            MDIMain.NGBestPracticesLists.Voice.Clear()
            MDIMain.NGBestPracticesLists.Mobility.Clear()
            MDIMain.NGBestPracticesLists.Security.Clear()

            ' Reads messagesClassDB as it stands at the time of the call. The lists therefore
            ' reflect the last build or load, including any Activated flags read back from
            ' messagesDB.xml.
            For Each tempMSG In messagesClassDB
                ' only activated best practices messages on the BP lists
                If tempMSG.Category = MessageCategories.BestPractices And tempMSG.Activated = True Then
                    Dim i As Integer
                    Dim tempBP As BestPracticesEnable
                    ' Val goes from the integer through its text to a Double, and the result is
                    ' stored back into an Integer. For whole IDs such as 30040 the value is
                    ' unchanged.
                    i = Val(tempMSG.ID)
                    ' One BestPracticesEnable is created per matching message, built from its ID,
                    ' before the band is checked. An ID that matches no case below gets an object
                    ' that is then discarded.
                    tempBP = New BestPracticesEnable(tempMSG.ID)
                    ' Sorting is by ID band only. An ID outside every case below, including the
                    ' 10000 parsing band, is skipped silently.
                    Select Case i
                        'Sorted by base of device type
                        Case 20000 To 20999 : MDIMain.BestPracticesLists.AP.Add(tempBP)
                        ' Trace: msg_general_LBWindowID (30040) lands here. msg_general_RRM3600id
                        ' (30038) lands here too, even though its level is ErrorL, because level
                        ' plays no part in the sorting.
                        Case 30000 To 30999 : MDIMain.BestPracticesLists.General.Add(tempBP)
                        ' Many 40000-band entries are category 1, for example the coverage,
                        ' power-threshold and DCA-period entries. All of them are added here in
                        ' catalogue order.
                        Case 40000 To 40999 : MDIMain.BestPracticesLists.Voice.Add(tempBP)
                        ' In the catalogue as built, msg_mobility_multicastID (50018) is the only
                        ' mobility entry with category 1, so a rebuild puts exactly one item here.
                        Case 50000 To 50999 : MDIMain.BestPracticesLists.Mobility.Add(tempBP)
                        ' After a rebuild this list gets two items: the hot-AP entries 60001 and
                        ' 60002 are the only RF entries with category 1.
                        Case 60000 To 60999 : MDIMain.BestPracticesLists.RF.Add(tempBP)
                        ' Seven of the eight mesh entries are category 1. 70008 is ConfigError and
                        ' is not added.
                        Case 70000 To 70999 : MDIMain.BestPracticesLists.MEsh.Add(tempBP)
                        ' Every 80000-band entry in the rebuilt catalogue is ConfigError, so this
                        ' list stays empty unless a loaded XML file carries category 1 for one of
                        ' them.
                        Case 80000 To 80999 : MDIMain.BestPracticesLists.Spectralink.Add(tempBP)
                        ' Only 90018 and 90030 are category 1 in the rebuilt catalogue, so this
                        ' list gets two items.
                        Case 90000 To 90999 : MDIMain.BestPracticesLists.Vocera.Add(tempBP)
                        ' 100001, 100002 and 100003 are the category-1 flex entries; 100004
                        ' (Information) and 100005 (ConfigError) are not added.
                        Case 100000 To 100999 : MDIMain.BestPracticesLists.Flex.Add(tempBP)
                        ' All thirteen 110000-band entries are Information, so a rebuild leaves
                        ' this list empty.
                        Case 110000 To 110999 : MDIMain.BestPracticesLists.BYOD.Add(tempBP)
                        ' Sixteen of the twenty security entries are category 1. 120004 and 120007
                        ' (ConfigError) and 120017 and 120018 (Information) are left out.
                        Case 120000 To 120999 : MDIMain.BestPracticesLists.Security.Add(tempBP)
                            'Starting 9800 BPs 
                        Case 220000 To 220999 : MDIMain.NGBestPracticesLists.AP.Add(tempBP)
                        ' Nineteen of the 230000-band entries are category 1, from the 11b-rates
                        ' entry through the client-exclusion entry, and all of them land here.
                        Case 230000 To 230999 : MDIMain.NGBestPracticesLists.General.Add(tempBP)
                        ' The three 240000-band entries are ConfigError or Information, so a
                        ' rebuild adds nothing here.
                        Case 240000 To 240999 : MDIMain.NGBestPracticesLists.Voice.Add(tempBP)
                        ' msg_NG_mobility_multicastID (250018) is ConfigError, so this list also
                        ' stays empty after a rebuild.
                        Case 250000 To 250999 : MDIMain.NGBestPracticesLists.Mobility.Add(tempBP)
                        ' The security band for this set is 320000 (120000 + 200000), not 260000.
                        Case 320000 To 320999 : MDIMain.NGBestPracticesLists.Security.Add(tempBP)
                    End Select
                End If
            Next
        Catch ex As Exception
            ' MsgBox blocks until the user dismisses it, and only then does the exit run. Nothing
            ' after the Try is reached.
            MsgBox("Error  creating message database. Contact development for steps to reproduce", MsgBoxStyle.Information, "WLC Config Analyzer")
            ' Any exception while building the lists ends the process with exit code 0.
            Environment.Exit(0)
        End Try
    End Sub

    ''' <summary>
    ''' Appends every catalogue entry to messagesClassDB without clearing it first. The caller must
    ''' clear the list, because a second call would double the count and validateDB would then
    ''' report an error. A new message needs its own Add here, a raise of its area constant and of
    ''' existingMessages, and an ID inside one of the ranges that checkMsgId accepts.
    ''' </summary>
    Public Sub serializeXMLMessagesDB()
        'STARTING OF DB SERIALIZATION, TO BE LATER TRANSFERRED TO A EXTERNAL XML FILE
        'PARSING ERRORS
        messagesClassDB.Add(New MessageClass(Levels.ErrorL, msg_incomplete_configID, msg_incomplete_config, MessageCategories.ParsingError, True))
        messagesClassDB.Add(New MessageClass(Levels.ErrorL, msg_ap_not_foundID, msg_ap_not_found, MessageCategories.ParsingError, True))
        messagesClassDB.Add(New MessageClass(Levels.ErrorL, msg_unknown_ap_nameID, msg_unknown_ap_name, MessageCategories.ParsingError, True))
        ' A Warning among the mostly ErrorL parsing entries. No parsing entry is category 1, and
        ' the 10000 band has no case in setBestPractices, so none of them reaches a best-practice
        ' list.
        messagesClassDB.Add(New MessageClass(Levels.Warning, msg_wrong_ap_slotID, msg_wrong_ap_slot, MessageCategories.ParsingError, True))
        messagesClassDB.Add(New MessageClass(Levels.ErrorL, msg_unexpected_new_configID, msg_unexpected_new_config, MessageCategories.ParsingError, True))
        messagesClassDB.Add(New MessageClass(Levels.ErrorL, msg_eofID, msg_eof, MessageCategories.ParsingError, True))
        messagesClassDB.Add(New MessageClass(Levels.Warning, msg_IP_ParsingErrorID, msg_IP_ParsingError, MessageCategories.ParsingError, True))
        messagesClassDB.Add(New MessageClass(Levels.ErrorL, msg_wrong_ap_neighborentryID, msg_wrong_ap_neighborentry, MessageCategories.ParsingError, True))
        messagesClassDB.Add(New MessageClass(Levels.ErrorL, msg_wrong_wlan_intfID, msg_wrong_wlan_intf, MessageCategories.ParsingError, True))
        ' Stored as ErrorL and ParsingError. Level and category are set here, not by the constant,
        ' so this call is the place to change how the entry is classified.
        messagesClassDB.Add(New MessageClass(Levels.ErrorL, msg_sh_techID, msg_sh_tech, MessageCategories.ParsingError, True))
        messagesClassDB.Add(New MessageClass(Levels.ErrorL, msg_exceptionID, msg_exception, MessageCategories.ParsingError, True))
        messagesClassDB.Add(New MessageClass(Levels.Warning, msg_line_shortID, msg_line_short, MessageCategories.ParsingError, True))
        messagesClassDB.Add(New MessageClass(Levels.Warning, msg_line_ValuenotFoundID, msg_line_ValuenotFound, MessageCategories.ParsingError, True))
        messagesClassDB.Add(New MessageClass(Levels.Warning, msg_line_APRadiusID, msg_line_APRadius, MessageCategories.ParsingError, True))
        messagesClassDB.Add(New MessageClass(Levels.Warning, msg_line_InventoryID, msg_line_Inventory, MessageCategories.ParsingError, True))
        messagesClassDB.Add(New MessageClass(Levels.Warning, msg_line_ParsingNoiseID, msg_line_ParsingNoise, MessageCategories.ParsingError, True))
        messagesClassDB.Add(New MessageClass(Levels.Warning, msg_line_ParsingInterferenceID, msg_line_ParsingInterference, MessageCategories.ParsingError, True))
        messagesClassDB.Add(New MessageClass(Levels.Warning, msg_line_ParsingCoverageID, msg_line_ParsingCoverage, MessageCategories.ParsingError, True))
        ' The ID constant carries a general prefix, but its value 10019 puts the entry in the
        ' parsing band for counting, labelling and range checks.
        messagesClassDB.Add(New MessageClass(Levels.Warning, msg_general_duped_apID, msg_general_duped_ap, MessageCategories.ParsingError, True))
        ' The text constant has an AP-style name, but the value 10020 keeps the entry in the
        ' parsing band.
        messagesClassDB.Add(New MessageClass(Levels.ErrorL, msg_ap_NORFInfoID, msg_ap_NORFInfo, MessageCategories.ParsingError, True))
        messagesClassDB.Add(New MessageClass(Levels.ErrorL, msg_line_ParsingAPFlexInfoID, msg_line_ParsingAPFlexInfo, MessageCategories.ParsingError, True))
        messagesClassDB.Add(New MessageClass(Levels.ErrorL, msg_hashExeptionID, msg_hashExeption, MessageCategories.ParsingError, True))
        messagesClassDB.Add(New MessageClass(Levels.ErrorL, msg_WLANsPerAPSlotID, msg_WLANsPerAPSlot, MessageCategories.ParsingError, True))
        ' 10024 is the last parsing ID and the upper end of the first checkMsgId range. A new
        ' parsing entry at 10025 is rejected until that range and parsingErrorMsgs are both
        ' raised.
        messagesClassDB.Add(New MessageClass(Levels.ErrorL, msg_RFHealthCalcID, msg_RFHealthCalc, MessageCategories.ParsingError, True))

        'ACCESS POINTS
        messagesClassDB.Add(New MessageClass(Levels.Warning, msg_ap_invalid_certID, msg_ap_invalid_cert, MessageCategories.Information, True))
        messagesClassDB.Add(New MessageClass(Levels.Warning, msg_ap_no_radioID, msg_ap_no_radio, MessageCategories.Information, True))
        messagesClassDB.Add(New MessageClass(Levels.ErrorL, msg_ap_more_2_radiosID, msg_ap_more_2_radios, MessageCategories.Information, True))
        messagesClassDB.Add(New MessageClass(Levels.ErrorL, msg_ap_unknown_radio_typeID, msg_ap_unknown_radio_type, MessageCategories.Information, True))
        ' Several entries in this block are ErrorL but category Information. Category, not level,
        ' decides whether setBestPractices picks an entry up.
        messagesClassDB.Add(New MessageClass(Levels.ErrorL, msg_ap_zero_txID, msg_ap_zero_tx, MessageCategories.Information, True))
        messagesClassDB.Add(New MessageClass(Levels.ErrorL, msg_ap_unknown_radioID, msg_ap_unknown_radio, MessageCategories.Information, True))
        ' The three controller-reference entries, 20007 to 20009, are ConfigError warnings. They
        ' count toward accesPointsMsgs like every other 20000-band ID.
        messagesClassDB.Add(New MessageClass(Levels.Warning, msg_ap_unknown_primaryID, msg_ap_unknown_primary, MessageCategories.ConfigError, True))
        messagesClassDB.Add(New MessageClass(Levels.Warning, msg_ap_unknown_secondaryID, msg_ap_unknown_secondary, MessageCategories.ConfigError, True))
        messagesClassDB.Add(New MessageClass(Levels.Warning, msg_ap_unknown_tertiaryID, msg_ap_unknown_tertiary, MessageCategories.ConfigError, True))
        messagesClassDB.Add(New MessageClass(Levels.Informational, msg_ap_gain_11ID, msg_ap_gain_11, MessageCategories.ConfigError, True))
        messagesClassDB.Add(New MessageClass(Levels.Informational, msg_ap_gain_11aID, msg_ap_gain_11a, MessageCategories.ConfigError, True))
        messagesClassDB.Add(New MessageClass(Levels.Warning, msg_ap_empty_primaryID, msg_ap_empty_primary, MessageCategories.ConfigError, True))
        ' 20013 is followed by 20015 in the next-but-one entry. 20014 has no constant, but it lies
        ' inside the first AP range, so an entry given 20014 would pass checkMsgId.
        messagesClassDB.Add(New MessageClass(Levels.Warning, msg_ap_switch_name_dupedID, msg_ap_switch_name_duped, MessageCategories.ConfigError, True))
        messagesClassDB.Add(New MessageClass(Levels.Informational, msg_ap_SSHEnabledID, msg_ap_SSHEnabled, MessageCategories.Information, True))
        messagesClassDB.Add(New MessageClass(Levels.Warning, msg_ap_TelnetEnabledID, msg_ap_TelnetEnabled, MessageCategories.Information, True))
        ' One of two AP-band entries with category 1, the other being msg_general_APWLANCountID,
        ' so a rebuild puts exactly these two on the AP list.
        messagesClassDB.Add(New MessageClass(Levels.Warning, msg_ap_SyslogID, msg_ap_Syslog, MessageCategories.BestPractices, True))
        messagesClassDB.Add(New MessageClass(Levels.Warning, msg_ap_BadHardwareID, msg_ap_BadHardware, MessageCategories.Information, True))
        ' This entry is in the AP band with ParsingError category, so validateDB counts it as one
        ' of the 33 AP entries.
        messagesClassDB.Add(New MessageClass(Levels.Warning, msg_ap_ChannelID, msg_ap_Channel, MessageCategories.ParsingError, True))
        messagesClassDB.Add(New MessageClass(Levels.ErrorL, msg_ap_wrongDGID, msg_ap_wrongDG, MessageCategories.Information, True))
        ' Counted in the AP band because 20022 falls in 20000-20999. The msg_line_ prefix of the
        ' constant's name plays no part in any check.
        messagesClassDB.Add(New MessageClass(Levels.ErrorL, msg_line_InvalidRRMDataID, msg_line_InvalidRRMData, MessageCategories.ConfigError, True))
        ' msg_general_APWLANCountID holds 20023. Despite its general prefix, the entry is counted,
        ' labelled and sorted with the AP band, so it goes on the AP best-practice list.
        messagesClassDB.Add(New MessageClass(Levels.Warning, msg_general_APWLANCountID, msg_general_APWLANCount, MessageCategories.BestPractices, True))
        ' A second ParsingError entry in the AP band after msg_ap_ChannelID. Both count toward
        ' accesPointsMsgs, not parsingErrorMsgs.
        messagesClassDB.Add(New MessageClass(Levels.ErrorL, msg_ap_NoConfigID, msg_ap_NoConfig, MessageCategories.ParsingError, True))
        messagesClassDB.Add(New MessageClass(Levels.ErrorL, msg_APCertExpirationID, msg_APCertExpiration, MessageCategories.ConfigError, True))
        messagesClassDB.Add(New MessageClass(Levels.Warning, msg_APRadio11nacNotUsedID, msg_APRadio11nacNotUsed, MessageCategories.ConfigError, True))
        messagesClassDB.Add(New MessageClass(Levels.Warning, msg_APChannelBondingNo11nacID, msg_APChannelBondingNo11nac, MessageCategories.ConfigError, True))
        messagesClassDB.Add(New MessageClass(Levels.Warning, msg_APChannelNotInDCAListID, msg_APChannelNotInDCAList, MessageCategories.ConfigError, True))
        messagesClassDB.Add(New MessageClass(Levels.Informational, msg_APTCPMSSFeatureID, msg_APTCPMSSFeature, MessageCategories.Information, True))
        messagesClassDB.Add(New MessageClass(Levels.Informational, msg_APTCPMSSSuggestedValueID, msg_APTCPMSSSuggestedValue, MessageCategories.Information, True))
        messagesClassDB.Add(New MessageClass(Levels.Informational, msg_APFlexNativeErrorID, msg_APFlexNativeError, MessageCategories.Information, True))
        messagesClassDB.Add(New MessageClass(Levels.Informational, msg_APContainmentID, msg_APContainment, MessageCategories.Information, True))
        messagesClassDB.Add(New MessageClass(Levels.ErrorL, msg_APNeighborsFlexNativeErrorID, msg_APNeighborsFlexNativeError, MessageCategories.ConfigError, True))
        messagesClassDB.Add(New MessageClass(Levels.ErrorL, msg_APInvalidSwIPID, msg_APInvalidSwIP, MessageCategories.ConfigError, True))
        ' 20035 is the upper end of the second AP range in checkMsgId. An entry at 20036 needs
        ' that range end and accesPointsMsgs both raised.
        messagesClassDB.Add(New MessageClass(Levels.ErrorL, msg_APUnprimedID, msg_APUnprimed, MessageCategories.ConfigError, True))

        'GENERAL
        messagesClassDB.Add(New MessageClass(Levels.Informational, msg_general_deferredID, msg_general_deferred, MessageCategories.BestPractices, True))
        messagesClassDB.Add(New MessageClass(Levels.Informational, msg_general_apgroupID, msg_general_apgroup, MessageCategories.Information, True))
        messagesClassDB.Add(New MessageClass(Levels.Informational, msg_general_aaaoverrideID, msg_general_aaaoverride, MessageCategories.Information, True))
        messagesClassDB.Add(New MessageClass(Levels.Warning, msg_general_layer2ID, msg_general_layer2, MessageCategories.BestPractices, True))
        ' ConfigError entries such as this one are counted and range-checked like the others, but
        ' setBestPractices ignores them.
        messagesClassDB.Add(New MessageClass(Levels.Warning, msg_general_zero_addressID, msg_general_zero_address, MessageCategories.ConfigError, True))
        messagesClassDB.Add(New MessageClass(Levels.ErrorL, msg_general_apm_backup_portID, msg_general_apm_backup_port, MessageCategories.ConfigError, True))
        messagesClassDB.Add(New MessageClass(Levels.ErrorL, msg_general_no_portID, msg_general_no_port, MessageCategories.ConfigError, True))
        messagesClassDB.Add(New MessageClass(Levels.ErrorL, msg_general_temperatureID, msg_general_temperature, MessageCategories.Information, True))
        ' ErrorL with category 1, so it is both an error-level message and a General best
        ' practice. The two fields are independent.
        messagesClassDB.Add(New MessageClass(Levels.ErrorL, msg_general_stpID, msg_general_stp, MessageCategories.BestPractices, True))
        messagesClassDB.Add(New MessageClass(Levels.ErrorL, msg_general_duplicated_ipID, msg_general_duplicated_ip, MessageCategories.ConfigError, True))
        messagesClassDB.Add(New MessageClass(Levels.Warning, msg_general_rf_groupID, msg_general_rf_group, MessageCategories.ConfigError, True))
        messagesClassDB.Add(New MessageClass(Levels.ErrorL, msg_general_apm_countID, msg_general_apm_count, MessageCategories.ConfigError, True))
        messagesClassDB.Add(New MessageClass(Levels.Informational, msg_general_wpawpa2ID, msg_general_wpawpa2, MessageCategories.BestPractices, True))
        messagesClassDB.Add(New MessageClass(Levels.Warning, msg_general_mdnsID, msg_general_mdns, MessageCategories.ConfigError, True))
        ' The text is msg_general_multicast_range and msg_general_multicast_range2 joined by a
        ' space, so there is a gap where the address goes in messages shown elsewhere.
        messagesClassDB.Add(New MessageClass(Levels.Warning, msg_general_multicast_rangeID, "General: Current address is  , it is recommended for best practices to use a multicast address on the rage of 239.0.0.0-239.255.255.255, not including for 239.0.0. and 239.128.0.x.", MessageCategories.ConfigError, True))
        ' Built the same way as the range entry above: msg_general_multicast_flood, a space, then
        ' msg_general_multicast_flood2, which leaves "( )" where the address goes.
        messagesClassDB.Add(New MessageClass(Levels.Warning, msg_general_multicast_floodID, "General: Current selected multicast address ( ), can generate a flood, as it overlaps with local mac address. It is strongly recommended to use one on the rage of 239.0.0.0-239.255.255.255, not including for 239.0.0.x and 239.128.0.x", MessageCategories.ConfigError, True))
        messagesClassDB.Add(New MessageClass(Levels.ErrorL, msg_general_APManagerVlanID, msg_general_APManagerVlan, MessageCategories.ConfigError, True))
        messagesClassDB.Add(New MessageClass(Levels.Warning, msg_general_wlandiffID, msg_general_wlandiff, MessageCategories.ConfigError, True))
        messagesClassDB.Add(New MessageClass(Levels.Informational, msg_general_profile_diffID, msg_general_profile_diff, MessageCategories.ConfigError, True))
        ' The ID constant used here, msg_general_PowerThreshodlD, holds 30021. Only that value
        ' matters to counting and range checks.
        messagesClassDB.Add(New MessageClass(Levels.Warning, msg_general_PowerThreshodlD, msg_general_PowerThreshod, MessageCategories.ConfigError, True))
        messagesClassDB.Add(New MessageClass(Levels.Warning, msg_general_CoverageThresholdID, msg_general_CoverageThreshold, MessageCategories.ConfigError, True))
        messagesClassDB.Add(New MessageClass(Levels.Warning, msg_general_CoverageClientsID, msg_general_CoverageClients, MessageCategories.ConfigError, True))
        messagesClassDB.Add(New MessageClass(Levels.Warning, msg_general_ChannelModeID, msg_general_ChannelMode, MessageCategories.ConfigError, True))
        messagesClassDB.Add(New MessageClass(Levels.Warning, msg_general_EDCAID, msg_general_EDCA, MessageCategories.ConfigError, True))
        messagesClassDB.Add(New MessageClass(Levels.Warning, msg_general_NetworkStateMatchID, msg_general_NetworkStateMatch, MessageCategories.ConfigError, True))
        ' A category-1 warning at 30027, so it joins the General list.
        messagesClassDB.Add(New MessageClass(Levels.Warning, msg_general_ap_countID, msg_general_ap_count, MessageCategories.BestPractices, True))
        messagesClassDB.Add(New MessageClass(Levels.Informational, msg_general_MinPowerLimitID, msg_general_MinPowerLimit, MessageCategories.ConfigError, True))
        messagesClassDB.Add(New MessageClass(Levels.Informational, msg_general_MaxPowerLimitID, msg_general_MaxPowerLimit, MessageCategories.ConfigError, True))
        messagesClassDB.Add(New MessageClass(Levels.Informational, msg_general_MinPowerLimitInUseID, msg_general_MinPowerLimitInUse, MessageCategories.Information, True))
        messagesClassDB.Add(New MessageClass(Levels.Informational, msg_general_MaxPowerLimitInUseID, msg_general_MaxPowerLimitInUse, MessageCategories.Information, True))
        messagesClassDB.Add(New MessageClass(Levels.Informational, msg_multicast_address_missingID, msg_multicast_address_missing, MessageCategories.ConfigError, True))
        messagesClassDB.Add(New MessageClass(Levels.Informational, msg_multicast_address_differentID, msg_multicast_address_different, MessageCategories.ConfigError, True))
        ' msg_line_NoAPID holds 30035, so the entry is counted as general even though its name
        ' carries the line prefix and its category is Information.
        messagesClassDB.Add(New MessageClass(Levels.ErrorL, msg_line_NoAPID, msg_line_NoAP, MessageCategories.Information, True))
        messagesClassDB.Add(New MessageClass(Levels.ErrorL, msg_general_NAT_FASTSSIDID, msg_general_NAT_FASTSSID, MessageCategories.ConfigError, True))
        messagesClassDB.Add(New MessageClass(Levels.Informational, msg_general_RRMTIMERID, msg_general_RRMTIMER, MessageCategories.ConfigError, True))
        ' msg_general_RRM3600id is declared with the same lower-case "id" ending, so the names
        ' match. VB would also accept them in any letter case.
        messagesClassDB.Add(New MessageClass(Levels.ErrorL, msg_general_RRM3600id, msg_general_RRM3600, MessageCategories.BestPractices, True))
        messagesClassDB.Add(New MessageClass(Levels.Warning, msg_general_RRMMatchid, msg_general_RRMMatch, MessageCategories.ConfigError, True))
        messagesClassDB.Add(New MessageClass(Levels.ErrorL, msg_general_OverlapAddressID, msg_general_OverlapAddress, MessageCategories.ConfigError, True))
        messagesClassDB.Add(New MessageClass(Levels.ErrorL, msg_general_MCSDisabledID, msg_general_MCSDisabled, MessageCategories.ConfigError, True))
        messagesClassDB.Add(New MessageClass(Levels.Warning, msg_general_WrongMulticastID, msg_general_WrongMulticast, MessageCategories.ConfigError, True))
        ' The LB window pair differs only in category. 30040 (category 1) reaches the General
        ' list; 30041 (ConfigError) does not.
        messagesClassDB.Add(New MessageClass(Levels.Warning, msg_general_LBWindowID, msg_general_LBWindow, MessageCategories.BestPractices, True))
        messagesClassDB.Add(New MessageClass(Levels.ErrorL, msg_general_LBWindowZeroID, msg_general_LBWindowZero, MessageCategories.ConfigError, True))
        messagesClassDB.Add(New MessageClass(Levels.ErrorL, msg_general_LBMissmatchID, msg_general_LBMissmatch, MessageCategories.ConfigError, True))
        messagesClassDB.Add(New MessageClass(Levels.ErrorL, msg_general_RadiusMissmatchID, msg_general_RadiusMissmatch, MessageCategories.ConfigError, True))
        messagesClassDB.Add(New MessageClass(Levels.ErrorL, msg_general_RFProfileMissmatchID, msg_general_RFProfileMissmatch, MessageCategories.ConfigError, True))
        messagesClassDB.Add(New MessageClass(Levels.ErrorL, msg_general_loopbackAddressID, msg_general_loopbackAddress, MessageCategories.ConfigError, True))
        messagesClassDB.Add(New MessageClass(Levels.ErrorL, msg_general_GTKID, msg_general_GTK, MessageCategories.ConfigError, True))
        ' Added as CCA (30051) and then rxop (30050), the reverse of their ID order. Counting and
        ' sorting go by ID value, so the order in the list does not matter to any check here.
        messagesClassDB.Add(New MessageClass(Levels.Informational, msg_general_CCAID, msg_general_CCA, MessageCategories.Information, True))
        messagesClassDB.Add(New MessageClass(Levels.Informational, msg_general_rxopID, msg_general_rxop, MessageCategories.Information, True))
        ' The ID constant is named msg_gemeral_preauthACLv4ID and the text constant
        ' msg_general_preauthACLv4. The two are paired only by this call, so a rename of either
        ' must be matched here.
        messagesClassDB.Add(New MessageClass(Levels.Warning, msg_gemeral_preauthACLv4ID, msg_general_preauthACLv4, MessageCategories.ConfigError, True))
        messagesClassDB.Add(New MessageClass(Levels.Warning, msg_general_preauthACLv6ID, msg_general_preauthACLv6, MessageCategories.ConfigError, True))
        ' Added as 11n (30055) before 11ac (30054), again out of ID order without effect on the
        ' checks.
        messagesClassDB.Add(New MessageClass(Levels.Informational, msg_general_11nbutnowmmID, msg_general_11nbutnowmm, MessageCategories.ConfigError, True))
        messagesClassDB.Add(New MessageClass(Levels.Informational, msg_general_11acbutnowmmID, msg_general_11acbutnowmm, MessageCategories.ConfigError, True))
        messagesClassDB.Add(New MessageClass(Levels.Warning, msg_general_HAandnovlanDID, msg_general_HAandnovlanD, MessageCategories.ConfigError, True))
        messagesClassDB.Add(New MessageClass(Levels.Informational, msg_general_11bRatesID, msg_general_11bRates, MessageCategories.BestPractices, True))
        messagesClassDB.Add(New MessageClass(Levels.Informational, msg_general_MulticastModeID, msg_general_MulticastMode, MessageCategories.BestPractices, True))
        messagesClassDB.Add(New MessageClass(Levels.Informational, msg_general_MobilityCountID, msg_general_MobilityCount, MessageCategories.BestPractices, True))
        messagesClassDB.Add(New MessageClass(Levels.Informational, msg_general_RadiusTimeoutID, msg_general_RadiusTimeout, MessageCategories.BestPractices, True))
        messagesClassDB.Add(New MessageClass(Levels.Informational, msg_general_LowEAPIDRequestID, msg_general_LowEAPIDRequest, MessageCategories.BestPractices, True))
        messagesClassDB.Add(New MessageClass(Levels.Informational, msg_general_InternalDHCPID, msg_general_InternalDHCP, MessageCategories.BestPractices, True))
        messagesClassDB.Add(New MessageClass(Levels.Informational, msg_general_LocalEAPID, msg_general_LocalEAP, MessageCategories.BestPractices, True))
        messagesClassDB.Add(New MessageClass(Levels.Informational, msg_general_EAPReqTimerID, msg_general_EAPReqTimer, MessageCategories.BestPractices, True))
        messagesClassDB.Add(New MessageClass(Levels.Informational, msg_general_EAPReqRetriesID, msg_general_EAPReqRetries, MessageCategories.BestPractices, True))
        messagesClassDB.Add(New MessageClass(Levels.Informational, msg_general_TacacsTimeoutID, msg_general_TacacsTimeout, MessageCategories.BestPractices, True))
        messagesClassDB.Add(New MessageClass(Levels.Informational, msg_general_MinRSSIID, msg_general_MinRSSI, MessageCategories.BestPractices, True))
        messagesClassDB.Add(New MessageClass(Levels.ErrorL, msg_general_RoguemissmatchID, msg_general_Roguemissmatch, MessageCategories.ConfigError, True))
        messagesClassDB.Add(New MessageClass(Levels.Informational, msg_general_RogueContainID, msg_general_RogueContain, MessageCategories.BestPractices, True))
        messagesClassDB.Add(New MessageClass(Levels.Informational, msg_general_AVCID, msg_general_AVC, MessageCategories.BestPractices, True))
        messagesClassDB.Add(New MessageClass(Levels.Informational, msg_general_FastSSIDID, msg_general_FastSSID, MessageCategories.BestPractices, True))
        ' This literal has the same text as msg_general_CleanAirEnabled.
        messagesClassDB.Add(New MessageClass(Levels.Informational, msg_general_CleanAirEnabledID, "General: CleanAir detection is highly recommended if your current  AP HW types support the feature.", MessageCategories.BestPractices, True))
        messagesClassDB.Add(New MessageClass(Levels.ErrorL, msg_general_CleanAirMissmatchID, msg_general_CleanAirMissmatch, MessageCategories.ConfigError, True))
        messagesClassDB.Add(New MessageClass(Levels.Warning, msg_general_TKIPStandaloneID, msg_general_TKIPStandalone, MessageCategories.BestPractices, True))
        messagesClassDB.Add(New MessageClass(Levels.Warning, msg_general_WPAAESDID, msg_general_WPAAESD, MessageCategories.BestPractices, True))
        messagesClassDB.Add(New MessageClass(Levels.Warning, msg_general_TimeSyncID, msg_general_TimeSync, MessageCategories.BestPractices, True))
        messagesClassDB.Add(New MessageClass(Levels.Warning, msg_general_TelnetID, msg_general_Telnet, MessageCategories.BestPractices, True))
        messagesClassDB.Add(New MessageClass(Levels.Warning, msg_general_FastMissmatchID, msg_general_FastMissmatch, MessageCategories.ConfigError, True))
        messagesClassDB.Add(New MessageClass(Levels.Warning, msg_general_DHCPProxyID, msg_general_DHCPProxy, MessageCategories.ConfigError, True))
        messagesClassDB.Add(New MessageClass(Levels.Warning, msg_general_ManagementOverwirelessID, msg_general_ManagementOverwireless, MessageCategories.ConfigError, True))
        messagesClassDB.Add(New MessageClass(Levels.Warning, msg_general_LBEnterpriseID, msg_general_LBEnterprise, MessageCategories.ConfigError, True))
        messagesClassDB.Add(New MessageClass(Levels.Warning, msg_general_LocalProfilingID, msg_general_LocalProfiling, MessageCategories.Information, True))
        messagesClassDB.Add(New MessageClass(Levels.Warning, msg_general_HARecommendID, msg_general_HARecommend, MessageCategories.ConfigError, True))
        ' msg_general_maxApsID (30028) is ErrorL with category 1, so a rebuild puts it on the
        ' General list despite its error level.
        messagesClassDB.Add(New MessageClass(Levels.ErrorL, msg_general_maxApsID, msg_general_maxAps, MessageCategories.BestPractices, True))
        messagesClassDB.Add(New MessageClass(Levels.Informational, msg_general_VirtualGAddressID, msg_general_VirtualGAddress, MessageCategories.BestPractices, True))
        messagesClassDB.Add(New MessageClass(Levels.Informational, msg_general_AironetExID, msg_general_AironetEx, MessageCategories.BestPractices, True))
        messagesClassDB.Add(New MessageClass(Levels.Warning, msg_general_SleepIdletimerID, msg_general_SleepIdletimer, MessageCategories.BestPractices, True))
        messagesClassDB.Add(New MessageClass(Levels.Warning, msg_general_IntGroupMulticastID, msg_general_IntGroupMulticast, MessageCategories.BestPractices, True))
        messagesClassDB.Add(New MessageClass(Levels.Warning, msg_general_APLicenseUseID, msg_general_APLicenseUse, MessageCategories.BestPractices, True))
        messagesClassDB.Add(New MessageClass(Levels.Warning, msg_general_APLicenseUseJoinPriorityID, msg_general_APLicenseUseJoinPriority, MessageCategories.BestPractices, True))
        ' Adds msg_general_BandSelectID (30091), the first general ID after the gap at 30090.
        messagesClassDB.Add(New MessageClass(Levels.Warning, msg_general_BandSelectID, msg_general_BandSelect, MessageCategories.ConfigError, True))
        messagesClassDB.Add(New MessageClass(Levels.Informational, msg_general_DCAWidthID, msg_general_DCAWidth, MessageCategories.BestPractices, True))
        messagesClassDB.Add(New MessageClass(Levels.Informational, msg_general_APGroupsID, msg_general_APGroups, MessageCategories.BestPractices, True))
        messagesClassDB.Add(New MessageClass(Levels.Informational, msg_general_RFProfilesID, msg_general_RFProfiles, MessageCategories.BestPractices, True))
        messagesClassDB.Add(New MessageClass(Levels.Informational, msg_general_DCAAutoID, msg_general_DCAAuto, MessageCategories.BestPractices, True))
        ' A ConfigError entry between best-practice entries. Only the entries in this block with
        ' category 1 end up on the General list.
        messagesClassDB.Add(New MessageClass(Levels.Warning, msg_general_TPCMissmatchID, msg_general_TPCMissmatch, MessageCategories.ConfigError, True))
        messagesClassDB.Add(New MessageClass(Levels.Warning, msg_general_TPCAutoID, msg_general_TPCAuto, MessageCategories.BestPractices, True))
        messagesClassDB.Add(New MessageClass(Levels.Warning, msg_general_EDRRMID, msg_general_EDRRM, MessageCategories.BestPractices, True))
        messagesClassDB.Add(New MessageClass(Levels.Warning, msg_general_DCALoadAPID, msg_general_DCALoadAP, MessageCategories.BestPractices, True))
        messagesClassDB.Add(New MessageClass(Levels.Warning, msg_general_DCAConfigMismatchID, msg_general_DCAConfigMismatch, MessageCategories.ConfigError, True))
        messagesClassDB.Add(New MessageClass(Levels.Warning, msg_general_UNIIIID, msg_general_UNIII, MessageCategories.BestPractices, True))
        messagesClassDB.Add(New MessageClass(Levels.Warning, msg_general_UseridleTimeoutMissmatchID, msg_general_UseridleTimeoutMissmatch, MessageCategories.ConfigError, True))
        messagesClassDB.Add(New MessageClass(Levels.Warning, msg_general_untaggedManagementID, msg_general_untaggedManagement, MessageCategories.BestPractices, True))
        messagesClassDB.Add(New MessageClass(Levels.Warning, msg_general_ChannelBondingNo11nacID, msg_general_ChannelBondingNo11nac, MessageCategories.ConfigError, True))
        messagesClassDB.Add(New MessageClass(Levels.Warning, msg_general_MPDUAggregationDisableID, msg_general_MPDUAggregationDisable, MessageCategories.ConfigError, True))
        messagesClassDB.Add(New MessageClass(Levels.Warning, msg_general_UpgradeProductVersionID, msg_general_UpgradeProductVersion, MessageCategories.ConfigError, True))
        messagesClassDB.Add(New MessageClass(Levels.Warning, msg_general_DHCPIPDesconfiguredID, msg_general_DHCPIPDesconfigured, MessageCategories.ConfigError, True))
        messagesClassDB.Add(New MessageClass(Levels.Informational, msg_general_245GHzNetworkDisabledID, msg_general_245GHzNetworkDisabled, MessageCategories.Information, True))
        messagesClassDB.Add(New MessageClass(Levels.Informational, msg_general_globalmDNSDisabledID, msg_general_globalmDNSDisabled, MessageCategories.Information, True))
        ' Stored as ErrorL ConfigError at 30110. Level and category come only from these
        ' arguments.
        messagesClassDB.Add(New MessageClass(Levels.ErrorL, msg_general_IPSWIPsEnabledID, msg_general_IPSWIPsEnabled, MessageCategories.ConfigError, True))
        messagesClassDB.Add(New MessageClass(Levels.Informational, msg_general_DHCPProxyBehaviourID, msg_general_DHCPProxyBehaviour, MessageCategories.Information, True))
        messagesClassDB.Add(New MessageClass(Levels.Warning, msg_general_IPv6UnicastID, msg_general_IPv6Unicast, MessageCategories.Information, True))
        messagesClassDB.Add(New MessageClass(Levels.Warning, msg_general_CSCun79908ID, msg_general_CSCun79908, MessageCategories.Information, True))
        messagesClassDB.Add(New MessageClass(Levels.ErrorL, msg_general_MngmSubnetControlID, msg_general_MngmSubnetControl, MessageCategories.ConfigError, True))
        messagesClassDB.Add(New MessageClass(Levels.Informational, msg_general_RAIDStatusID, msg_general_RAIDStatus, MessageCategories.Information, True))
        messagesClassDB.Add(New MessageClass(Levels.Informational, msg_general_MobilityMulticastID, msg_general_MobilityMulticast, MessageCategories.Information, True))
        messagesClassDB.Add(New MessageClass(Levels.Informational, msg_general_WLCCertExpirationID, msg_general_WLCCertExpiration, MessageCategories.Information, True))
        messagesClassDB.Add(New MessageClass(Levels.Informational, msg_general_WLCSNErrorID, msg_general_WLCSNError, MessageCategories.Information, True))
        messagesClassDB.Add(New MessageClass(Levels.Informational, msg_general_NTPServersID, msg_general_NTPServers, MessageCategories.BestPractices, True))
        messagesClassDB.Add(New MessageClass(Levels.Warning, msg_general_EmerImgVNotFoundID, msg_general_EmerImgVNotFound, MessageCategories.Information, True))
        messagesClassDB.Add(New MessageClass(Levels.ErrorL, msg_general_EmerImgVOldID, msg_general_EmerImgVOld, MessageCategories.Information, True))
        messagesClassDB.Add(New MessageClass(Levels.ErrorL, msg_general_RLDPID, msg_general_RLDP, MessageCategories.Information, True))
        messagesClassDB.Add(New MessageClass(Levels.Warning, msg_general_MulticastUnicastID, msg_general_MulticastUnicast, MessageCategories.ConfigError, True))
        messagesClassDB.Add(New MessageClass(Levels.ErrorL, msg_general_LowMemoryID, msg_general_LowMemory, MessageCategories.Information, True))
        ' 30125 is the last general ID and the upper end of the general range in checkMsgId. It
        ' completes the 123 general entries that generalMsgs expects.
        messagesClassDB.Add(New MessageClass(Levels.ErrorL, msg_general_LinkLocalBridgingID, msg_general_LinkLocalBridging, MessageCategories.Information, True))

        'VOICE
        messagesClassDB.Add(New MessageClass(Levels.Informational, msg_voice_power_autorf_aID, msg_voice_power_autorf_a, MessageCategories.BestPractices, True))
        messagesClassDB.Add(New MessageClass(Levels.Informational, msg_voice_power_autorf_bID, msg_voice_power_autorf_b, MessageCategories.BestPractices, True))
        messagesClassDB.Add(New MessageClass(Levels.Informational, msg_voice_channel_autorf_aID, msg_voice_channel_autorf_a, MessageCategories.BestPractices, True))
        messagesClassDB.Add(New MessageClass(Levels.Informational, msg_voice_channel_autorf_bID, msg_voice_channel_autorf_b, MessageCategories.BestPractices, True))
        ' The two coverage-threshold entries are category-1 warnings, so both join the voice
        ' best-practice list.
        messagesClassDB.Add(New MessageClass(Levels.Warning, msg_voice_coverage_threshold_aID, msg_voice_coverage_threshold_a, MessageCategories.BestPractices, True))
        messagesClassDB.Add(New MessageClass(Levels.Warning, msg_voice_coverage_threshold_bID, msg_voice_coverage_threshold_b, MessageCategories.BestPractices, True))
        messagesClassDB.Add(New MessageClass(Levels.ErrorL, msg_voice_loadbalancingID, msg_voice_loadbalancing, MessageCategories.ConfigError, True))
        messagesClassDB.Add(New MessageClass(Levels.ErrorL, msg_voice_arpunicastID, msg_voice_arpunicast, MessageCategories.ConfigError, True))
        messagesClassDB.Add(New MessageClass(Levels.Warning, msg_voice_dtmiID, msg_voice_dtmi, MessageCategories.ConfigError, True))
        messagesClassDB.Add(New MessageClass(Levels.Warning, msg_voice_beaconintervalID, msg_voice_beaconinterval, MessageCategories.ConfigError, True))
        messagesClassDB.Add(New MessageClass(Levels.Warning, msg_voice_shortpreambleID, msg_voice_shortpreamble, MessageCategories.ConfigError, True))
        ' An ErrorL best practice at 40012. setBestPractices places it by band, so it joins the
        ' other 40000 best practices.
        messagesClassDB.Add(New MessageClass(Levels.ErrorL, msg_voice_lowdatarate_bID, msg_voice_lowdatarate_b, MessageCategories.BestPractices, True))
        messagesClassDB.Add(New MessageClass(Levels.Warning, msg_voice_5datarateID, msg_voice_5datarate, MessageCategories.ConfigError, True))
        messagesClassDB.Add(New MessageClass(Levels.Warning, msg_voice_11gspeedsID, msg_voice_11gspeeds, MessageCategories.ConfigError, True))
        messagesClassDB.Add(New MessageClass(Levels.Warning, msg_voice_acm_bID, msg_voice_acm_b, MessageCategories.ConfigError, True))
        messagesClassDB.Add(New MessageClass(Levels.Warning, msg_voice_acm_aID, msg_voice_acm_a, MessageCategories.ConfigError, True))
        ' Each SSID text here is the _1 and _2 halves joined with a space, leaving a gap where the
        ' SSID name goes.
        messagesClassDB.Add(New MessageClass(Levels.Warning, msg_voice_wmm_1ID, "Voice: SSID   has WMM disabled. It should be optional or enabled for voice if using 7921", MessageCategories.ConfigError, True))
        messagesClassDB.Add(New MessageClass(Levels.ErrorL, msg_voice_dhcp_1ID, "Voice: SSID   has DHCP Required enabled. It must be disabled for voice", MessageCategories.ConfigError, True))
        messagesClassDB.Add(New MessageClass(Levels.Warning, msg_voice_apcac_1ID, "Voice: SSID   does not have AP CAC limit enabled", MessageCategories.ConfigError, True))
        messagesClassDB.Add(New MessageClass(Levels.Warning, msg_voice_clientcac_1ID, "Voice: SSID   has Client CAC limit enabled, must be disabled", MessageCategories.ConfigError, True))
        messagesClassDB.Add(New MessageClass(Levels.ErrorL, msg_voice_clientmfp_1ID, "Voice: SSID   has Client MFP as enabled, must be either optional or disabled", MessageCategories.ConfigError, True))
        messagesClassDB.Add(New MessageClass(Levels.ErrorL, msg_voice_platinum_1ID, "Voice: SSID    Platinum QoS settings are not set to 802.1p 5 or 6, check in Controller QoS Profiles", MessageCategories.ConfigError, True))
        ' 40023 directly follows the six SSID entries 40017 to 40022, whose texts are literals
        ' joined from two halves.
        messagesClassDB.Add(New MessageClass(Levels.ErrorL, msg_voice_noplatinumID, msg_voice_noplatinum, MessageCategories.ConfigError, True))
        messagesClassDB.Add(New MessageClass(Levels.Warning, msg_voice_coverage_min_aID, msg_voice_coverage_min_a, MessageCategories.BestPractices, True))
        messagesClassDB.Add(New MessageClass(Levels.Warning, msg_voice_coverage_min_bID, msg_voice_coverage_min_b, MessageCategories.BestPractices, True))
        messagesClassDB.Add(New MessageClass(Levels.Warning, msg_voice_powerthreshold_aID, msg_voice_powerthreshold_a, MessageCategories.BestPractices, True))
        messagesClassDB.Add(New MessageClass(Levels.Warning, msg_voice_powerthreshold_bID, msg_voice_powerthreshold_b, MessageCategories.BestPractices, True))
        messagesClassDB.Add(New MessageClass(Levels.Warning, msg_voice_11a_lowratesID, msg_voice_11a_lowrates, MessageCategories.BestPractices, True))
        ' A category-1 entry at 40029. The session-timeout text comes from the constant unchanged.
        messagesClassDB.Add(New MessageClass(Levels.Warning, msg_voice_sessiontimeoutID, msg_voice_sessiontimeout, MessageCategories.BestPractices, True))
        messagesClassDB.Add(New MessageClass(Levels.ErrorL, msg_voice_no_cckmID, msg_voice_no_cckm, MessageCategories.ConfigError, True))
        messagesClassDB.Add(New MessageClass(Levels.ErrorL, msg_voice_globalP2PID, msg_voice_globalP2P, MessageCategories.ConfigError, True))
        messagesClassDB.Add(New MessageClass(Levels.Warning, msg_voice_wlanP2PID, msg_voice_wlanP2P, MessageCategories.ConfigError, True))
        messagesClassDB.Add(New MessageClass(Levels.Warning, msg_voice_holddownID, msg_voice_holddown, MessageCategories.ConfigError, True))
        messagesClassDB.Add(New MessageClass(Levels.Warning, msg_voice_exclusionID, msg_voice_exclusion, MessageCategories.ConfigError, True))
        messagesClassDB.Add(New MessageClass(Levels.Warning, msg_voice_diversityID, msg_voice_diversity, MessageCategories.BestPractices, True))
        messagesClassDB.Add(New MessageClass(Levels.Warning, msg_voice_MaxRFID, msg_voice_MaxRF, MessageCategories.ConfigError, True))
        messagesClassDB.Add(New MessageClass(Levels.Warning, msg_voice_MaxRoamingID, msg_voice_MaxRoaming, MessageCategories.ConfigError, True))
        messagesClassDB.Add(New MessageClass(Levels.Informational, msg_voice_TSMID, msg_voice_TSM, MessageCategories.BestPractices, True))
        messagesClassDB.Add(New MessageClass(Levels.Warning, msg_voice_aironetID, msg_voice_aironet, MessageCategories.ConfigError, True))
        messagesClassDB.Add(New MessageClass(Levels.Informational, msg_voice_moreplatinumID, msg_voice_moreplatinum, MessageCategories.ConfigError, True))
        ' msg_voice_highratesid is written in lower case here, while the constant is declared as
        ' msg_voice_highratesID. VB names are not case-sensitive, so both refer to 40041.
        messagesClassDB.Add(New MessageClass(Levels.Informational, msg_voice_highratesid, msg_voice_highrates, MessageCategories.Information, True))
        messagesClassDB.Add(New MessageClass(Levels.Warning, msg_voice_macfilteringID, msg_voice_macfiltering, MessageCategories.ConfigError, True))
        messagesClassDB.Add(New MessageClass(Levels.Informational, msg_voice_DCAPeriodID, msg_voice_DCAPeriod, MessageCategories.BestPractices, True))
        messagesClassDB.Add(New MessageClass(Levels.Warning, msg_voice_12mbpsID, msg_voice_12mbps, MessageCategories.ConfigError, True))
        messagesClassDB.Add(New MessageClass(Levels.ErrorL, msg_voice_LBWLANID, msg_voice_LBWLAN, MessageCategories.ConfigError, True))
        messagesClassDB.Add(New MessageClass(Levels.Informational, msg_voice_LBWLANNoGlobalID, msg_voice_LBWLANNoGlobal, MessageCategories.ConfigError, True))
        messagesClassDB.Add(New MessageClass(Levels.ErrorL, msg_voice_LLMID, msg_voice_LLM, MessageCategories.ConfigError, True))
        messagesClassDB.Add(New MessageClass(Levels.Informational, msg_voice_LOWSNRID, msg_voice_LOWSNR, MessageCategories.BestPractices, True))
        messagesClassDB.Add(New MessageClass(Levels.Informational, msg_voice_11aID, msg_voice_11a, MessageCategories.BestPractices, True))
        messagesClassDB.Add(New MessageClass(Levels.Informational, msg_voice_DTPCID, msg_voice_DTPC, MessageCategories.BestPractices, True))
        ' The two scan-defer entries, 40051 and 40052, are Informational ConfigError, so neither
        ' is a best practice.
        messagesClassDB.Add(New MessageClass(Levels.Informational, msg_voice_SscanDeferTimeID, msg_voice_SscanDeferTime, MessageCategories.ConfigError, True))
        messagesClassDB.Add(New MessageClass(Levels.Informational, msg_voice_SscanDeferPrioritiesID, msg_voice_SscanDeferPriorities, MessageCategories.ConfigError, True))
        messagesClassDB.Add(New MessageClass(Levels.Warning, msg_voice_CCKMTolleranceID, msg_voice_CCKMTollerance, MessageCategories.ConfigError, True))
        messagesClassDB.Add(New MessageClass(Levels.ErrorL, msg_voice_RXSOPID, msg_voice_RXSOP, MessageCategories.ConfigError, True))
        messagesClassDB.Add(New MessageClass(Levels.ErrorL, msg_voice_AMPDUID, msg_voice_AMPDU, MessageCategories.ConfigError, True))
        ' 40056 is the upper end of the voice range and the 56th voice entry, matching
        ' voiceCalranexMsgs.
        messagesClassDB.Add(New MessageClass(Levels.ErrorL, msg_voice_AMSDUID, msg_voice_AMSDU, MessageCategories.ConfigError, True))

        ' MOBILITY
        messagesClassDB.Add(New MessageClass(Levels.ErrorL, msg_mobility_virtualaddressID, msg_mobility_virtualaddress, MessageCategories.ConfigError, True))
        messagesClassDB.Add(New MessageClass(Levels.ErrorL, msg_mobility_group_nameID, msg_mobility_group_name, MessageCategories.ConfigError, True))
        ' The stored text is only the short prefix in msg_mobility_peerdown; nothing else is
        ' joined to it in the catalogue.
        messagesClassDB.Add(New MessageClass(Levels.ErrorL, msg_mobility_peerdownID, msg_mobility_peerdown, MessageCategories.Information, True))
        messagesClassDB.Add(New MessageClass(Levels.ErrorL, msg_mobility_duplicatednameID, msg_mobility_duplicatedname, MessageCategories.ConfigError, True))
        messagesClassDB.Add(New MessageClass(Levels.Warning, msg_mobility_wrongmacID, msg_mobility_wrongmac, MessageCategories.ConfigError, True))
        ' Informational ConfigError. Only the mobility entry at 50018 has category 1.
        messagesClassDB.Add(New MessageClass(Levels.Informational, msg_mobility_no_local_refID, msg_mobility_no_local_ref, MessageCategories.ConfigError, True))
        messagesClassDB.Add(New MessageClass(Levels.Informational, msg_mobility_wrong_local_refID, msg_mobility_wrong_local_ref, MessageCategories.ConfigError, True))
        messagesClassDB.Add(New MessageClass(Levels.ErrorL, msg_mobility_peer_groupID, msg_mobility_peer_group, MessageCategories.ConfigError, True))
        messagesClassDB.Add(New MessageClass(Levels.ErrorL, msg_mobility_not_peerID, msg_mobility_not_peer, MessageCategories.ConfigError, True))
        ' This is a ParsingError entry in the mobility band, so it counts toward the 20 mobility
        ' entries.
        messagesClassDB.Add(New MessageClass(Levels.ErrorL, msg_mobility_nomanagementID, msg_mobility_nomanagement, MessageCategories.ParsingError, True))
        messagesClassDB.Add(New MessageClass(Levels.ErrorL, msg_mobility_symmetric_not_equalID, msg_mobility_symmetric_not_equal, MessageCategories.ConfigError, True))
        messagesClassDB.Add(New MessageClass(Levels.ErrorL, msg_mobility_address_missingID, msg_mobility_address_missing, MessageCategories.ConfigError, True))
        messagesClassDB.Add(New MessageClass(Levels.ErrorL, msg_mobility_address_differentID, msg_mobility_address_different, MessageCategories.ConfigError, True))
        messagesClassDB.Add(New MessageClass(Levels.Warning, msg_mobility_mdnsID, msg_mobility_mdns, MessageCategories.ConfigError, True))
        ' The text joins msg_mobility_multicast_range and msg_mobility_multicast_range2 with a
        ' space at the address position.
        messagesClassDB.Add(New MessageClass(Levels.Informational, msg_mobility_multicast_rangeID, "Mobility: Current address is  , it is recommended for best practices to use a multicast address on the rage of 239.0.0.0-239.255.255.255, not including for 239.0.0. and 239.128.0.x.", MessageCategories.ConfigError, True))
        ' Unlike the general and 230000 flood entries, this one stores only the first half,
        ' msg_mobility_multicast_flood. msg_Mobility_multicast_flood2 is not joined in.
        messagesClassDB.Add(New MessageClass(Levels.Warning, msg_mobility_multicast_floodID, msg_mobility_multicast_flood, MessageCategories.ConfigError, True))
        messagesClassDB.Add(New MessageClass(Levels.Informational, msg_mobility_symmetric_neededID, msg_mobility_symmetric_needed, MessageCategories.ConfigError, True))
        ' msg_mobility_multicastID (50018) is the only category-1 mobility entry, so it alone
        ' reaches the mobility list.
        messagesClassDB.Add(New MessageClass(Levels.Informational, msg_mobility_multicastID, msg_mobility_multicast, MessageCategories.BestPractices, True))
        messagesClassDB.Add(New MessageClass(Levels.Warning, msg_mobility_countryID, msg_mobility_country, MessageCategories.ConfigError, True))
        ' 50020 is the last mobility ID and the upper end of the mobility range, completing the 20
        ' entries that mobilityMsgs expects.
        messagesClassDB.Add(New MessageClass(Levels.Warning, msg_mobility_confignotpresentID, msg_mobility_confignotpresent, MessageCategories.Information, True))

        'RF
        messagesClassDB.Add(New MessageClass(Levels.Informational, msg_rf_hotAP_bID, msg_rf_hotAP_b, MessageCategories.BestPractices, True))
        messagesClassDB.Add(New MessageClass(Levels.Informational, msg_rf_hotAP_aID, msg_rf_hotAP_a, MessageCategories.BestPractices, True))
        ' The profile entries 60003 to 60010 alternate between the 2.4 GHz and 5 GHz texts, each
        ' under its own ID.
        messagesClassDB.Add(New MessageClass(Levels.Informational, msg_rf_coverage_bID, msg_rf_coverage_b, MessageCategories.Information, True))
        messagesClassDB.Add(New MessageClass(Levels.Informational, msg_rf_coverage_aID, msg_rf_coverage_a, MessageCategories.Information, True))
        messagesClassDB.Add(New MessageClass(Levels.Informational, msg_rf_interference_bID, msg_rf_interference_b, MessageCategories.Information, True))
        messagesClassDB.Add(New MessageClass(Levels.Informational, msg_rf_interference_aID, msg_rf_interference_a, MessageCategories.Information, True))
        messagesClassDB.Add(New MessageClass(Levels.Informational, msg_rf_load_bID, msg_rf_load_b, MessageCategories.Information, True))
        messagesClassDB.Add(New MessageClass(Levels.Informational, msg_rf_load_aID, msg_rf_load_a, MessageCategories.Information, True))
        messagesClassDB.Add(New MessageClass(Levels.Informational, msg_rf_noise_bID, msg_rf_noise_b, MessageCategories.Information, True))
        messagesClassDB.Add(New MessageClass(Levels.Informational, msg_rf_noise_aID, msg_rf_noise_a, MessageCategories.Information, True))
        messagesClassDB.Add(New MessageClass(Levels.Informational, msg_rf_cochannel_bID, msg_rf_cochannel_b, MessageCategories.Information, True))
        messagesClassDB.Add(New MessageClass(Levels.Informational, msg_rf_cochannel_aID, msg_rf_cochannel_a, MessageCategories.Information, True))
        ' 60013 is the value of msg_rf_adjacentchannel_bID. This is the only catalogue entry
        ' carrying that ID.
        messagesClassDB.Add(New MessageClass(Levels.Warning, 60013, msg_rf_adjacentchannel_b, MessageCategories.Information, True))
        ' Only the 2.4 GHz wording is stored (msg_rf_utilization_a1 and msg_rf_utilization_b
        ' joined by a space). The 5 GHz text is not in the catalogue.
        messagesClassDB.Add(New MessageClass(Levels.Warning, msg_rf_utilization_ID, "RF: AP has  channel utilization for 2.4 GHz radio  higher than a threshold of ", MessageCategories.Information, True))
        ' 60015 is the last RF ID added. With 60013 used once, the RF band holds the 15 entries
        ' that radioFrequencyMsgs expects.
        messagesClassDB.Add(New MessageClass(Levels.ErrorL, msg_rf_PersistentDeviceID, msg_rf_PersistentDevice, MessageCategories.Information, True))

        'MESH
        messagesClassDB.Add(New MessageClass(Levels.Warning, msg_mesh_zeroconfID, msg_mesh_zeroconf, MessageCategories.BestPractices, True))
        messagesClassDB.Add(New MessageClass(Levels.Warning, msg_mesh_allowoldID, msg_mesh_allowold, MessageCategories.BestPractices, True))
        messagesClassDB.Add(New MessageClass(Levels.Informational, msg_mesh_def_secretID, msg_mesh_def_secret, MessageCategories.BestPractices, True))
        messagesClassDB.Add(New MessageClass(Levels.Warning, msg_mesh_RapCountID, msg_mesh_RapCount, MessageCategories.BestPractices, True))
        messagesClassDB.Add(New MessageClass(Levels.Warning, msg_mesh_RapWidthID, msg_mesh_RapWidth, MessageCategories.BestPractices, True))
        messagesClassDB.Add(New MessageClass(Levels.Warning, msg_mesh_AuthID, msg_mesh_Auth, MessageCategories.BestPractices, True))
        ' An ErrorL best practice. It still goes to the mesh list, because level plays no part in
        ' the sorting.
        messagesClassDB.Add(New MessageClass(Levels.ErrorL, msg_mesh_UNIID, msg_mesh_UNI, MessageCategories.BestPractices, True))
        ' 70008 ends the mesh range in checkMsgId and is the only mesh entry that setBestPractices
        ' skips.
        messagesClassDB.Add(New MessageClass(Levels.ErrorL, msg_mesh_ConfigMismatchID, msg_mesh_ConfigMismatch, MessageCategories.ConfigError, True))

        'SPECTRALINK
        messagesClassDB.Add(New MessageClass(Levels.ErrorL, msg_spectralink_loadbalancingID, msg_spectralink_loadbalancing, MessageCategories.ConfigError, True))
        messagesClassDB.Add(New MessageClass(Levels.ErrorL, msg_spectralink_arpunicastID, msg_spectralink_arpunicast, MessageCategories.ConfigError, True))
        messagesClassDB.Add(New MessageClass(Levels.Warning, msg_spectralink_dtmiID, msg_spectralink_dtmi, MessageCategories.ConfigError, True))
        messagesClassDB.Add(New MessageClass(Levels.Warning, msg_spectralink_shortpreambleID, msg_spectralink_shortpreamble, MessageCategories.ConfigError, True))
        messagesClassDB.Add(New MessageClass(Levels.Warning, msg_spectralink_lowdatarateID, msg_spectralink_lowdatarate, MessageCategories.ConfigError, True))
        messagesClassDB.Add(New MessageClass(Levels.Warning, msg_spectralink_11gspeedsID, msg_spectralink_11gspeeds, MessageCategories.ConfigError, True))
        messagesClassDB.Add(New MessageClass(Levels.Informational, msg_spectralink_dtpcID, msg_spectralink_dtpc, MessageCategories.ConfigError, True))
        ' The text constant for 80008 has no area prefix, unlike its neighbours. The band and the
        ' label from GetMEssageType still come from the ID.
        messagesClassDB.Add(New MessageClass(Levels.Warning, msg_spectralink_multicast_statusID, msg_spectralink_multicast_status, MessageCategories.ConfigError, True))
        messagesClassDB.Add(New MessageClass(Levels.Warning, msg_spectralink_multicast_modeID, msg_spectralink_multicast_mode, MessageCategories.ConfigError, True))
        messagesClassDB.Add(New MessageClass(Levels.ErrorL, msg_spectralink_multicast_adressID, msg_spectralink_multicast_adress, MessageCategories.ConfigError, True))
        ' These texts join the _1 and _2 constants with a space where the SSID name goes.
        messagesClassDB.Add(New MessageClass(Levels.ErrorL, msg_spectralink_clientcac_1ID, "Spectralink: SSID    has Client CAC limit disabled, must be enabled", MessageCategories.ConfigError, True))
        messagesClassDB.Add(New MessageClass(Levels.ErrorL, msg_spectralink_wmm_1ID, "Spectralink: SSID    has WMM enabled. It should be disabled or optional for Spectralink services", MessageCategories.ConfigError, True))
        messagesClassDB.Add(New MessageClass(Levels.Warning, msg_spectralink_broadcast_1ID, "Spectralink: SSID    has broadcast SSID disabled. It should be enabled for Spectralink services", MessageCategories.ConfigError, True))
        ' 80014 follows the three joined SSID literals 80011 to 80013.
        messagesClassDB.Add(New MessageClass(Levels.ErrorL, msg_spectralink_noplatinumID, msg_spectralink_noplatinum, MessageCategories.ConfigError, True))
        messagesClassDB.Add(New MessageClass(Levels.Warning, msg_spectralink_edcaID, msg_spectralink_edca, MessageCategories.ConfigError, True))
        ' 80016 closes the band and is the 16th entry that voiceSpectralinkMsgs expects.
        messagesClassDB.Add(New MessageClass(Levels.Warning, msg_spectralink_noedcaID, msg_spectralink_noedca, MessageCategories.ConfigError, True))

        'VOCERA
        messagesClassDB.Add(New MessageClass(Levels.ErrorL, msg_vocera_loadbalancingID, msg_vocera_loadbalancing, MessageCategories.ConfigError, True))
        messagesClassDB.Add(New MessageClass(Levels.ErrorL, msg_vocera_arpunicastID, msg_vocera_arpunicast, MessageCategories.ConfigError, True))
        messagesClassDB.Add(New MessageClass(Levels.ErrorL, msg_vocera_dtmiID, msg_vocera_dtmi, MessageCategories.ConfigError, True))
        messagesClassDB.Add(New MessageClass(Levels.Warning, msg_vocera_shortpreambleID, msg_vocera_shortpreamble, MessageCategories.ConfigError, True))
        messagesClassDB.Add(New MessageClass(Levels.Warning, msg_vocera_11gspeedsID, msg_vocera_11gspeeds, MessageCategories.ConfigError, True))
        messagesClassDB.Add(New MessageClass(Levels.Warning, msg_vocera_dtpcID, msg_vocera_dtpc, MessageCategories.ConfigError, True))
        messagesClassDB.Add(New MessageClass(Levels.ErrorL, msg_vocera_multicast_statusID, msg_vocera_multicast_status, MessageCategories.ConfigError, True))
        ' Informational ConfigError. Level and category are independent, and only category decides
        ' best-practice placement.
        messagesClassDB.Add(New MessageClass(Levels.Informational, msg_vocera_apgroupsID, msg_vocera_apgroups, MessageCategories.ConfigError, True))
        messagesClassDB.Add(New MessageClass(Levels.ErrorL, msg_vocera_HighTXpowerID, msg_vocera_HighTXpower, MessageCategories.ConfigError, True))
        messagesClassDB.Add(New MessageClass(Levels.Warning, msg_vocera_BroadcastID, msg_vocera_Broadcast, MessageCategories.ConfigError, True))
        messagesClassDB.Add(New MessageClass(Levels.ErrorL, msg_vocera_NoPlatinumID, msg_vocera_NoPlatinum, MessageCategories.ConfigError, True))
        ' Stores only msg_vocera_TPC. msg_vocera_TPC2 and msg_vocera_TPC3 are not joined in, so
        ' the catalogue text ends where the recommended value would follow.
        messagesClassDB.Add(New MessageClass(Levels.Informational, msg_vocera_TPCID, msg_vocera_TPC, MessageCategories.ConfigError, True))
        messagesClassDB.Add(New MessageClass(Levels.ErrorL, msg_vocera_BeaconID, msg_vocera_Beacon, MessageCategories.ConfigError, True))
        messagesClassDB.Add(New MessageClass(Levels.ErrorL, msg_vocera_P2PID, msg_vocera_P2P, MessageCategories.ConfigError, True))
        messagesClassDB.Add(New MessageClass(Levels.ErrorL, msg_vocera_DCAID, msg_vocera_DCA, MessageCategories.ConfigError, True))
        ' One of the two category-1 entries in the 90000 band, the other being 90030. Only these
        ' two reach the matching list.
        messagesClassDB.Add(New MessageClass(Levels.ErrorL, msg_vocera_VersionID, msg_vocera_Version, MessageCategories.BestPractices, True))
        messagesClassDB.Add(New MessageClass(Levels.ErrorL, msg_vocera_DynamicTPCID, msg_vocera_DynamicTPC, MessageCategories.ConfigError, True))
        messagesClassDB.Add(New MessageClass(Levels.Warning, msg_vocera_LBWLANNoGlobalID, msg_vocera_LBWLANNoGlobal, MessageCategories.ConfigError, True))
        messagesClassDB.Add(New MessageClass(Levels.ErrorL, msg_vocera_LBWLANID, msg_vocera_LBWLAN, MessageCategories.ConfigError, True))
        messagesClassDB.Add(New MessageClass(Levels.ErrorL, msg_vocera_MulticastModeID, msg_vocera_MulticastMode, MessageCategories.ConfigError, True))
        messagesClassDB.Add(New MessageClass(Levels.Warning, msg_vocera_MadatoryRatesID, msg_vocera_MadatoryRates, MessageCategories.ConfigError, True))
        ' Stores only msg_vocera_WMM, the shared prefix. msg_vocera_WMM2 is not joined in, so
        ' 90024 carries the same text as 90025 on the next line.
        messagesClassDB.Add(New MessageClass(Levels.ErrorL, msg_vocera_WMMID, msg_vocera_WMM, MessageCategories.ConfigError, True))
        ' Stores only msg_vocera_DHCPReq, so the catalogue text is the same prefix as 90024;
        ' msg_vocera_DHCPReq2 is not used.
        messagesClassDB.Add(New MessageClass(Levels.ErrorL, msg_vocera_DHCPReqID, msg_vocera_DHCPReq, MessageCategories.ConfigError, True))
        messagesClassDB.Add(New MessageClass(Levels.ErrorL, msg_vocera_LOWSNRID, msg_vocera_LOWSNR, MessageCategories.ConfigError, True))
        messagesClassDB.Add(New MessageClass(Levels.ErrorL, msg_vocera_LLMID, msg_vocera_LLM, MessageCategories.ConfigError, True))
        messagesClassDB.Add(New MessageClass(Levels.Warning, msg_vocera_SSIDID, msg_vocera_SSID, MessageCategories.ConfigError, True))
        messagesClassDB.Add(New MessageClass(Levels.Warning, msg_vocera_ClientExclusionID, msg_vocera_ClientExclusion, MessageCategories.ConfigError, True))
        messagesClassDB.Add(New MessageClass(Levels.Informational, msg_vocera_AWID, msg_vocera_AW, MessageCategories.BestPractices, True))
        messagesClassDB.Add(New MessageClass(Levels.ErrorL, msg_vocera_SessionTimeoutID, msg_vocera_SessionTimeout, MessageCategories.ConfigError, True))
        messagesClassDB.Add(New MessageClass(Levels.ErrorL, msg_vocera_EAPoLID, msg_vocera_EAPoL, MessageCategories.ConfigError, True))
        ' 90033 is the upper end of the last 90000 range in checkMsgId and the 31st entry in the
        ' band.
        messagesClassDB.Add(New MessageClass(Levels.Warning, msg_vocera_RatesID, msg_vocera_Rates, MessageCategories.ConfigError, True))

        'FLEXCONNECT
        messagesClassDB.Add(New MessageClass(Levels.Informational, msg_FlexGroupUseID, msg_FlexGroupUse, MessageCategories.BestPractices, True))
        messagesClassDB.Add(New MessageClass(Levels.Informational, msg_FlexGroupUpgradeID, msg_FlexGroupUpgrade, MessageCategories.BestPractices, True))
        messagesClassDB.Add(New MessageClass(Levels.Warning, msg_FlexGroupNoVlanAPID, msg_FlexGroupNoVlanAP, MessageCategories.BestPractices, True))
        ' The text begins with "AP:", but 100004 keeps the entry in the flex band for counting,
        ' sorting and labelling.
        messagesClassDB.Add(New MessageClass(Levels.Informational, msg_FlexDiffFlexVLANID, msg_FlexDiffFlexVLAN, MessageCategories.Information, True))
        messagesClassDB.Add(New MessageClass(Levels.ErrorL, msg_FlexFlexGroupLocalModeID, msg_FlexFlexGroupLocalMode, MessageCategories.ConfigError, True))

        'BYOD
        messagesClassDB.Add(New MessageClass(Levels.Warning, msg_BYOD_RadiusNACID, msg_BYOD_RadiusNAC, MessageCategories.Information, True))
        messagesClassDB.Add(New MessageClass(Levels.Warning, msg_BYOD_MACFilterID, msg_BYOD_MACFilter, MessageCategories.Information, True))
        messagesClassDB.Add(New MessageClass(Levels.Warning, msg_BYOD_AAAOverrideID, msg_BYOD_AAAOverride, MessageCategories.Information, True))
        messagesClassDB.Add(New MessageClass(Levels.Warning, msg_BYOD_11rConfiguredID, msg_BYOD_11rConfigured, MessageCategories.Information, True))
        messagesClassDB.Add(New MessageClass(Levels.Warning, msg_BYOD_SessionTimeoutID, msg_BYOD_SessionTimeout, MessageCategories.Information, True))
        messagesClassDB.Add(New MessageClass(Levels.Warning, msg_BYOD_InterimAccountingID, msg_BYOD_InterimAccounting, MessageCategories.Information, True))
        messagesClassDB.Add(New MessageClass(Levels.Warning, msg_BYOD_UserIdleTimeoutID, msg_BYOD_UserIdleTimeout, MessageCategories.Information, True))
        messagesClassDB.Add(New MessageClass(Levels.Warning, msg_BYOD_ClientExclusionID, msg_BYOD_ClientExclusion, MessageCategories.Information, True))
        messagesClassDB.Add(New MessageClass(Levels.Warning, msg_BYOD_AggressiveFailoverID, msg_BYOD_AggressiveFailover, MessageCategories.Information, True))
        messagesClassDB.Add(New MessageClass(Levels.Warning, msg_BYOD_EAPOLRetriesID, msg_BYOD_EAPOLRetries, MessageCategories.Information, True))
        messagesClassDB.Add(New MessageClass(Levels.Warning, msg_BYOD_EAPOLTimeoutID, msg_BYOD_EAPOLTimeout, MessageCategories.Information, True))
        messagesClassDB.Add(New MessageClass(Levels.Warning, msg_BYOD_EAPRequestRetriesID, msg_BYOD_EAPRequestRetries, MessageCategories.Information, True))
        ' 110013 is the upper end of the band's range in checkMsgId.
        messagesClassDB.Add(New MessageClass(Levels.Warning, msg_BYOD_RF3576ID, msg_BYOD_RF3576, MessageCategories.Information, True))

        'SECURITY
        messagesClassDB.Add(New MessageClass(Levels.Warning, msg_Security_ManagementWirelessID, msg_Security_ManagementWireless, MessageCategories.BestPractices, True))
        messagesClassDB.Add(New MessageClass(Levels.Warning, msg_Security_SecureWebID, msg_Security_SecureWeb, MessageCategories.BestPractices, True))
        messagesClassDB.Add(New MessageClass(Levels.ErrorL, msg_Security_DCAMonitorID, msg_Security_DCAMonitor, MessageCategories.BestPractices, True))
        messagesClassDB.Add(New MessageClass(Levels.Warning, msg_security_dot1xID, msg_security_dot1x, MessageCategories.ConfigError, True))
        messagesClassDB.Add(New MessageClass(Levels.Warning, msg_security_rogueID, msg_security_rogue, MessageCategories.BestPractices, True))
        messagesClassDB.Add(New MessageClass(Levels.Warning, msg_security_SSHID, msg_security_SSH, MessageCategories.BestPractices, True))
        messagesClassDB.Add(New MessageClass(Levels.Warning, msg_security_ExclusionID, msg_security_Exclusion, MessageCategories.ConfigError, True))
        ' msg_ap_UsernameID holds 120008, so this entry sits in the security band despite its AP
        ' prefix. msg_NG_ap_UsernameID is this value plus 200000.
        messagesClassDB.Add(New MessageClass(Levels.Warning, msg_ap_UsernameID, msg_ap_Username, MessageCategories.BestPractices, True))
        messagesClassDB.Add(New MessageClass(Levels.Warning, msg_security_CPUACLID, msg_security_CPUACL, MessageCategories.BestPractices, True))
        messagesClassDB.Add(New MessageClass(Levels.Informational, msg_security_MGMTVlanUserID, msg_security_MGMTVlanUser, MessageCategories.BestPractices, True))
        messagesClassDB.Add(New MessageClass(Levels.Informational, msg_security_APDot1xID, msg_security_APDot1x, MessageCategories.BestPractices, True))
        messagesClassDB.Add(New MessageClass(Levels.Informational, msg_security_WiFiDirectID, msg_security_WiFiDirect, MessageCategories.BestPractices, True))
        messagesClassDB.Add(New MessageClass(Levels.Warning, msg_security_PassLengthID, msg_security_PassLength, MessageCategories.BestPractices, True))
        messagesClassDB.Add(New MessageClass(Levels.Warning, msg_security_PassPolicyID, msg_security_PassPolicy, MessageCategories.BestPractices, True))
        messagesClassDB.Add(New MessageClass(Levels.Warning, msg_security_webmodeID, msg_security_webmode, MessageCategories.BestPractices, True))
        messagesClassDB.Add(New MessageClass(Levels.Warning, msg_Security_SecureWebHighID, msg_Security_SecureWebHigh, MessageCategories.BestPractices, True))
        ' WEP and LEAP (120017, 120018) are Information, so they stay off the security list.
        messagesClassDB.Add(New MessageClass(Levels.Warning, msg_Security_WEPID, msg_Security_WEP, MessageCategories.Information, True))
        messagesClassDB.Add(New MessageClass(Levels.Warning, msg_Security_LEAPID, msg_Security_LEAP, MessageCategories.Information, True))
        ' RC4 (120020) is added before SSL (120019). Order does not affect any check, because
        ' checks go by value.
        messagesClassDB.Add(New MessageClass(Levels.Warning, msg_Security_RC4ID, msg_Security_RC4, MessageCategories.BestPractices, True))
        messagesClassDB.Add(New MessageClass(Levels.Warning, msg_Security_SSLID, msg_Security_SSL, MessageCategories.BestPractices, True))

        'IOS 16.10xxx
        messagesClassDB.Add(New MessageClass(Levels.Warning, msg_NG_general_APWLANCountID, msg_NG_general_APWLANCount, MessageCategories.Information, True))
        messagesClassDB.Add(New MessageClass(Levels.Warning, msg_NG_general_deferredID, msg_NG_general_deferred, MessageCategories.Information, True))
        messagesClassDB.Add(New MessageClass(Levels.Warning, msg_NG_general_mdnsID, msg_NG_general_mdns, MessageCategories.ConfigError, True))
        ' Like the classic version, this joins the two halves with a space. Here the second half
        ' begins with ". " rather than ", ".
        messagesClassDB.Add(New MessageClass(Levels.Warning, msg_NG_general_multicast_rangeID, "General: Current address is  . It is recommended for best practices to use a multicast address on the rage of 239.0.0.0-239.255.255.255, not including for 239.0.0. and 239.128.0.x.", MessageCategories.ConfigError, True))
        ' Joins msg_NG_general_multicast_flood, a space and msg_NG_general_multicast_flood2, the
        ' same pattern as the classic flood entry.
        messagesClassDB.Add(New MessageClass(Levels.Warning, msg_NG_general_multicast_floodID, "General: Current selected multicast address ( ), can generate a flood, as it overlaps with local mac address. It is strongly recommended to use one on the rage of 239.0.0.0-239.255.255.255, not including for 239.0.0.x and 239.128.0.x", MessageCategories.ConfigError, True))
        messagesClassDB.Add(New MessageClass(Levels.Informational, msg_NG_general_11bRatesID, msg_NG_general_11bRates, MessageCategories.BestPractices, True))
        messagesClassDB.Add(New MessageClass(Levels.Informational, msg_NG_general_MulticastModeID, msg_NG_general_MulticastMode, MessageCategories.BestPractices, True))
        messagesClassDB.Add(New MessageClass(Levels.Informational, msg_NG_general_RadiusTimeoutID, msg_NG_general_RadiusTimeout, MessageCategories.BestPractices, True))
        messagesClassDB.Add(New MessageClass(Levels.Informational, msg_NG_general_EAPReqTimerID, msg_NG_general_EAPReqTimer, MessageCategories.BestPractices, True))
        messagesClassDB.Add(New MessageClass(Levels.Informational, msg_NG_general_EAPReqRetriesID, msg_NG_general_EAPReqRetries, MessageCategories.BestPractices, True))
        messagesClassDB.Add(New MessageClass(Levels.Informational, msg_NG_general_MinRSSIID, msg_NG_general_MinRSSI, MessageCategories.BestPractices, True))
        messagesClassDB.Add(New MessageClass(Levels.Informational, msg_NG_general_RogueContainID, msg_NG_general_RogueContain, MessageCategories.BestPractices, True))
        messagesClassDB.Add(New MessageClass(Levels.Informational, msg_NG_general_AVCID, msg_NG_general_AVC, MessageCategories.BestPractices, True))
        messagesClassDB.Add(New MessageClass(Levels.Informational, msg_NG_general_FastSSIDID, msg_NG_general_FastSSID, MessageCategories.BestPractices, True))
        ' A literal with the same text as msg_NG_general_CleanAirEnabled, so an edit to that
        ' constant does not reach the catalogue.
        messagesClassDB.Add(New MessageClass(Levels.Informational, msg_NG_general_CleanAirEnabledID, "General: CleanAir detection is highly recommended if your current  AP HW types support the feature.", MessageCategories.BestPractices, True))
        messagesClassDB.Add(New MessageClass(Levels.Informational, msg_NG_general_BandSelectID, msg_NG_general_BandSelect, MessageCategories.BestPractices, True))
        messagesClassDB.Add(New MessageClass(Levels.Informational, msg_NG_general_LoadBalancingID, msg_NG_general_LoadBalancing, MessageCategories.BestPractices, True))
        messagesClassDB.Add(New MessageClass(Levels.Informational, msg_NG_general_DHCPSnoopingID, msg_NG_general_DHCPSnooping, MessageCategories.BestPractices, True))
        messagesClassDB.Add(New MessageClass(Levels.Informational, msg_NG_general_RadiusLoadBalanceID, msg_NG_general_RadiusLoadBalance, MessageCategories.BestPractices, True))
        ' The two web-authentication entries, 230085 and 230086, are ConfigError, so they are left
        ' off the 230000 best-practice list.
        messagesClassDB.Add(New MessageClass(Levels.Warning, msg_NG_general_WebauthID, msg_NG_general_Webauth, MessageCategories.ConfigError, True))
        messagesClassDB.Add(New MessageClass(Levels.Warning, msg_NG_general_WebauthParameterMapID, msg_NG_general_WebauthParameterMap, MessageCategories.ConfigError, True))
        messagesClassDB.Add(New MessageClass(Levels.Informational, msg_NG_general_ConcurrentLoginID, msg_NG_general_ConcurrentLogin, MessageCategories.BestPractices, True))
        messagesClassDB.Add(New MessageClass(Levels.Informational, msg_NG_general_StrongPasswordID, msg_NG_general_StrongPassword, MessageCategories.BestPractices, True))
        messagesClassDB.Add(New MessageClass(Levels.Informational, msg_NG_general_SNMPv3ID, msg_NG_general_SNMPv3, MessageCategories.BestPractices, True))
        messagesClassDB.Add(New MessageClass(Levels.Informational, msg_NG_general_RogueTransientTimeID, msg_NG_general_RogueTransientTime, MessageCategories.BestPractices, True))
        messagesClassDB.Add(New MessageClass(Levels.Informational, msg_NG_general_ClientExclusionID, msg_NG_general_ClientExclusion, MessageCategories.BestPractices, True))
        messagesClassDB.Add(New MessageClass(Levels.Warning, msg_NG_general_DHCPBootPBroadcastID, msg_NG_general_DHCPBootPBroadcast, MessageCategories.ConfigError, True))
        ' 240015 is msg_voice_acm_bID plus 200000. It has its own single-value case in checkMsgId.
        messagesClassDB.Add(New MessageClass(Levels.Warning, msg_NG_Voice_Voice24ACMID, msg_NG_Voice_Voice24ACM, MessageCategories.ConfigError, True))
        messagesClassDB.Add(New MessageClass(Levels.Warning, msg_NG_voice_noplatinumID, msg_NG_voice_noplatinum, MessageCategories.ConfigError, True))
        messagesClassDB.Add(New MessageClass(Levels.Warning, msg_NG_voice_SIPSnooping_ID, msg_NG_voice_SIPSnooping, MessageCategories.Information, True))
        messagesClassDB.Add(New MessageClass(Levels.Warning, msg_NG_mobility_multicastID, msg_NG_mobility_multicast, MessageCategories.ConfigError, True))
        ' Category 1 with ID 320006, so setBestPractices puts it on the security list of the
        ' second set.
        messagesClassDB.Add(New MessageClass(Levels.Informational, msg_NG_general_SSHv2ID, msg_NG_general_SSHv2, MessageCategories.BestPractices, True))
        messagesClassDB.Add(New MessageClass(Levels.Informational, msg_NG_ap_UsernameID, msg_NG_ap_Username, MessageCategories.BestPractices, True))

        ' Runs only after every Add, so the lists see the full catalogue. On success,
        ' loadMessagesClassDB runs setBestPractices again, which rebuilds the same lists.
        setBestPractices()
    End Sub

    ''' <summary>
    ''' Called from validateDB once per entry, after the text, category and level checks. The first
    ''' True ends the loop and marks the whole catalogue inconsistent. For example,
    ''' checkMsgId(10025) falls outside every case and returns True.
    ''' </summary>
    Public Function checkMsgId(ByVal id As Integer) As Boolean
        'NEW MESSAGES SKIPPED ID RANGES
        Select Case id
            ' Returns False when the ID lies in a band that holds assigned IDs, and True
            ' otherwise. validateDB treats True as an inconsistent catalogue. Each range is
            ' inclusive and uses the values of the constants, so a new last ID in an area (for
            ' example 30126 after msg_general_LinkLocalBridgingID = 30125) returns True until the
            ' range end is moved.
            Case msg_app_version_id To msg_RFHealthCalcID
                ' 10000 to 10024 inclusive. 10000 itself passes, even though no catalogue entry
                ' uses it.
                Return False
            ' 20001 to 20017. 20014 has no constant but lies inside this range, so an entry using
            ' it would pass.
            Case msg_ap_invalid_certID To msg_ap_SyslogID
                ' Skipped ID
                Return False
            ' The AP band is split the same way. The first range ends at 20017 and this one starts
            ' at 20019, so only 20018 is rejected inside 20001-20035.
            Case msg_ap_BadHardwareID To msg_APUnprimedID
                ' Skipped ID
                Return False
            ' 30001 to 30125. 30017 lies inside this range and has no constant, so an entry using
            ' it would pass here and then raise the general count.
            Case msg_general_deferredID To msg_general_LinkLocalBridgingID
                Return False
            Case msg_general_APManagerVlanID To msg_general_APLicenseUseJoinPriorityID
                Return False
            Case msg_general_BandSelectID To msg_general_MulticastUnicastID
                Return False
            Case msg_voice_power_autorf_aID To msg_voice_AMSDUID
                Return False
            Case msg_mobility_virtualaddressID To msg_mobility_confignotpresentID
                Return False
            Case msg_rf_hotAP_bID To msg_rf_PossibleOffID
                Return False
            Case msg_mesh_zeroconfID To msg_mesh_ConfigMismatchID
                Return False
            Case msg_spectralink_loadbalancingID To msg_spectralink_noedcaID
                Return False
            ' The vocera band is split around the gaps. 90005 falls between 90004 and 90006, and
            ' 90014 falls between 90013 and 90015, so an entry using either value is rejected.
            Case msg_vocera_loadbalancingID To msg_vocera_shortpreambleID
                Return False
            ' 90006 to 90013, the middle part of the vocera band.
            Case msg_vocera_11gspeedsID To msg_vocera_TPCID
                Return False
            ' 90015 to 90033, up to the last vocera ID.
            Case msg_vocera_BeaconID To msg_vocera_RatesID
                Return False
            Case msg_FlexGroupUseID To msg_FlexFlexGroupLocalModeID
                Return False
            Case msg_BYOD_RadiusNACID To msg_BYOD_RF3576ID
                Return False
            ' msg_Security_RC4ID (120020) is the highest security ID, so this range covers the
            ' whole band.
            Case msg_Security_ManagementWirelessID To msg_Security_RC4ID
                Return False
            ' The 2x0000 and 320000 IDs are sparse, so each one or each short run is listed on its
            ' own. A new ID in these bands is rejected until it gets a case here.
            Case msg_NG_general_APWLANCountID '220023
                Return False
            Case msg_NG_general_deferredID '230001
                Return False
            Case msg_NG_general_mdnsID To msg_NG_general_multicast_floodID '230014 To 230016
                Return False
            Case msg_NG_general_11bRatesID To msg_NG_general_MulticastModeID '230057 To 230058
                Return False
            Case msg_NG_general_RadiusTimeoutID '230060
                Return False
            Case msg_NG_general_EAPReqTimerID '230064
                Return False
            ' Select Case stops at the first match, so 230064 returns from the case above and only
            ' 230065 reaches this one.
            Case msg_NG_general_EAPReqTimerID To msg_NG_general_EAPReqRetriesID '230064 and 230065
                Return False
            Case msg_NG_general_MinRSSIID '230067
                Return False
            ' 230069 to 230072 are four consecutive IDs, so a single range covers them.
            Case msg_NG_general_RogueContainID To msg_NG_general_CleanAirEnabledID '230069 To 230072
                Return False
            ' 230081 to 230088. 230089 lies between this range and the next one, so an entry using
            ' it is rejected.
            Case msg_NG_general_BandSelectID To msg_NG_general_StrongPasswordID '230081 To 230088
                Return False
            ' 230090 to 230093, the last run of the 230000 band.
            Case msg_NG_general_SNMPv3ID To msg_NG_general_DHCPBootPBroadcastID '230090 To 230093
                Return False
            Case msg_NG_Voice_Voice24ACMID '240015
                Return False
            Case msg_NG_voice_noplatinumID '240023
                Return False
            Case msg_NG_voice_SIPSnooping_ID '240053
                Return False
            Case msg_NG_mobility_multicastID '250018
                Return False
            ' The two 320000 IDs are listed in reverse numeric order; either value returns False.
            Case msg_NG_ap_UsernameID '320008
                Return False
            Case msg_NG_general_SSHv2ID '320006
                Return False
            ' This covers any ID outside every listed range, including 0 and the gaps between
            ' ranges.
            Case Else
                Return True
        End Select
    End Function

    ' Returns True when the message database is not consistent
    Public Function validateDB() As Boolean
        ' One counter per ID band, 17 in all, each compared with the matching area constant at the
        ' end.
        Dim parsing, AP, General, Voice, mobility, RF, mesh, spectralink, vocera, flex, byod, sec As Integer
        Dim NG_AP, NG_General, NG_Voice, NG_mobility, NG_security As Integer
        ' Set when any check fails and never reset. Every later block runs only while it is still
        ' False.
        Dim messagesDBError As Boolean = False
        ' Explicit zeroing. VB already starts a local Integer at 0, so these lines only make the
        ' starting state visible.
        parsing = 0
        AP = 0
        General = 0
        Voice = 0
        mobility = 0
        RF = 0
        mesh = 0
        spectralink = 0
        vocera = 0
        flex = 0
        byod = 0
        sec = 0
        NG_AP = 0
        NG_General = 0
        NG_Voice = 0
        NG_mobility = 0
        NG_security = 0

        ' The total must equal the sum of the per-area constants in the Constants region: 24 + 33
        ' + 123 + 56 + 20 + 15 + 8 + 16 + 31 + 5 + 13 + 20 = 364 classic, plus 1 + 26 + 3 + 1 + 2
        ' = 33 for the 2x0000/320000 bands, giving 397. Adding or removing one catalogue entry
        ' means changing this value and the matching area constant together.
        Dim existingMessages As Integer = 397

        'validate number of messages
        If messagesClassDB.Count <> existingMessages Then
            ' A total mismatch skips both the entry loop and the area comparison. The result is
            ' True with no record of which entries are at fault.
            messagesDBError = True
        End If

        ' The per-message checks and the band counts only run when the total is right. Any error
        ' found in this loop stops it at the first bad entry, and the area comparison below is
        ' then skipped.
        If messagesDBError = False Then
            ' Check if any of the messages has ID = 0, or level=-1, or text is null, empty or "Null"
            For Each tempMSG In messagesClassDB
                ' In VB a string compared with = Nothing is also true when the string is "", so
                ' empty text is rejected here as well.
                If tempMSG.ID = 0 Or tempMSG.text = "Null" Or tempMSG.text = Nothing Then
                    ' For example, an entry whose text element was empty in messagesDB.xml, or
                    ' held "Null", stops the loop here before its ID is range-checked.
                    messagesDBError = True
                    Exit For
                End If
                ' This is to detect if the added categories were not added properly
                If tempMSG.Category <> MessageCategories.BestPractices And tempMSG.Category <> MessageCategories.ConfigError And tempMSG.Category <> MessageCategories.Information And tempMSG.Category <> MessageCategories.ParsingError Then
                    ' Only 0 to 3 pass. A value such as 4 from an edited XML file fails here, as
                    ' does -1.
                    messagesDBError = True
                    Exit For
                End If
                ' This is to detect if the added levels were not added properly
                If tempMSG.level <> Levels.ErrorL And tempMSG.level <> Levels.Informational And tempMSG.level <> Levels.Warning Then
                    ' Only the three real level values pass. -1 and any other Integer, for example
                    ' 0, fail.
                    messagesDBError = True
                    Exit For
                End If
                ' Check if it remained on the initialization value
                If tempMSG.Category = MessageCategories.messageInit Or tempMSG.level = Levels.messageInit Then
                    messagesDBError = True
                    Exit For
                End If
                ' Checks if the message ID is assigned correctly
                If checkMsgId(tempMSG.ID) Then
                    ' For example, msg_NG_general_APWLANCountID (220023) returns False and the
                    ' loop goes on. An ID such as 220024 returns True and ends it.
                    messagesDBError = True
                    Exit For
                End If
                Dim i As Integer
                ' ID is already an Integer, so the band Select below compares it with no
                ' conversion, unlike the Val calls elsewhere in the module.
                i = tempMSG.ID
                ' Entries are counted by ID band, not by Category. A ParsingError entry with an ID
                ' in the 20000 or 50000 band counts toward the AP or mobility total.
                Select Case i
                    'PARSING ERRORS
                    Case msg_app_version_id To 10999 : parsing = parsing + 1
                    'ACCESS POINTS
                    Case 20000 To 20999 : AP = AP + 1
                    'GENERAL
                    Case 30000 To 30999 : General = General + 1
                    'voice (calranex)
                    Case 40000 To 40999 : Voice = Voice + 1
                    'MOBILITY
                    Case 50000 To 50999 : mobility = mobility + 1
                    'RF
                    Case 60000 To 60999 : RF = RF + 1
                    'MESH
                    Case 70000 To 70999 : mesh = mesh + 1
                    'SPECTRALINK
                    Case 80000 To 80999 : spectralink = spectralink + 1
                    'VOCERA
                    Case 90000 To 90999 : vocera = vocera + 1
                    'FLEX
                    Case 100000 To 100999 : flex = flex + 1
                    'BYOD
                    Case 110000 To 110999 : byod = byod + 1
                    'Security
                    Case 120000 To 120999 : sec = sec + 1
                    ' The 2x0000 bands are the classic bands plus 200000 (20000 becomes 220000,
                    ' 30000 becomes 230000), and 320000 is the security band 120000 plus 200000.
                    Case 220000 To 220999 : NG_AP = NG_AP + 1
                        'GENERAL
                    Case 230000 To 230999 : NG_General = NG_General + 1
                        'Voice
                    Case 240000 To 240999 : NG_Voice = NG_Voice + 1
                        ' Mobility
                    Case 250000 To 250999 : NG_mobility = NG_mobility + 1
                        'Security
                    Case 320000 To 320999 : NG_security = NG_security + 1

                End Select
            Next
        End If

        'Verify with the existing number of messages
        If messagesDBError = False Then
            ' Every area has to match exactly. One extra or one missing entry in any band fails
            ' the whole catalogue, even when the total still comes to 397.
            If parsing <> parsingErrorMsgs Or
                AP <> accesPointsMsgs Or
                General <> generalMsgs Or
                Voice <> voiceCalranexMsgs Or
                mobility <> mobilityMsgs Or
                RF <> radioFrequencyMsgs Or
                mesh <> meshMsgs Or
                spectralink <> voiceSpectralinkMsgs Or
                vocera <> voiceVoceraMsgs Or
                flex <> flexConnectMsgs Or
                byod <> BYODMsgs Or
                sec <> securityMsgs Or
                NG_AP <> ngwcAPMesgs Or
                NG_General <> ngwcGeneralMsgs Or
                NG_Voice <> ngwcVoiceMsgs Or
                NG_mobility <> ngwcMobilityMsgs Or
                NG_security <> ngwcMsgs Then
                ' Example: if msg_general_BandSelectID were given 20014, the total would stay 397
                ' and checkMsgId(20014) would return False. AP would then be 34 and General 122,
                ' so this comparison fails.
                messagesDBError = True
            End If
        End If

        ' True means inconsistent, and False means the catalogue passed every check.
        Return messagesDBError
    End Function

    ''' <summary>
    ''' Rebuilds the catalogue from the constants, writes it to messagesDB.xml and validates it.
    ''' loadMessagesClassDB calls it when reading the file fails. On success, messagesClassDB holds
    ''' the rebuilt list and the best-practice lists are filled.
    ''' </summary>
    Public Sub serializeMessagesDB()

        ' The False argument truncates the file. Because the writer is opened before the catalogue
        ' is built, the file is emptied even if building fails. The path is relative, so the file
        ' is written in the current working directory.
        Dim writerDB As New System.IO.StreamWriter("messagesDB.xml", False)
        ' The type comes from the list object itself, List(Of MessageClass). XmlSerializer writes
        ' each element's public fields and skips the get-only properties.
        Dim serializerDB As New System.Xml.Serialization.XmlSerializer(messagesClassDB.GetType)
        Dim messagesDBError As Boolean = False

        ' serializeXMLMessagesDB only appends, so the list is emptied first. Otherwise a rebuild
        ' after a partial load would leave duplicates behind, and the count check would fail.
        messagesClassDB.Clear()

        ' Fills the list and, as its last step, rebuilds the best-practice lists, so they are
        ' ready even before validation runs.
        serializeXMLMessagesDB()

        ' The XML is written before validation, so a catalogue that fails validateDB is still on
        ' disk when the process exits below.
        serializerDB.Serialize(writerDB, messagesClassDB)
        ' Closing flushes the buffered text. Until then the truncated file on disk may still be
        ' empty.
        writerDB.Close()

        ' need to run in the data base different test
        'like message ID=0
        messagesDBError = validateDB()

        ' On success nothing is returned or set here; messagesLoaded is left to
        ' loadMessagesClassDB.
        If messagesDBError Then
            MsgBox("Error  creating message database. Contact development for steps to reproduce", MsgBoxStyle.Information, "WLC Config Analyzer")
            ' The process ends with exit code 0 even though the catalogue is invalid.
            Environment.Exit(0)
        End If

    End Sub

#Region "Messages DB"
    ''' <summary>
    ''' The shared catalogue list. loadMessagesClassDB replaces this reference with the deserialized
    ''' list, while the rebuild methods clear and refill it in place.
    ''' </summary>
    Public messagesClassDB As New List(Of MessageClass)

    ''' <summary>
    ''' Writes the list as it is held in memory, without rebuilding it from the constants. The
    ''' in-memory list is then validated the same way as after a rebuild.
    ''' </summary>
    Public Sub saveMessagesDB()
        Dim messagesDBError As Boolean = False
        ' Same file name and truncation as serializeMessagesDB. Entries are written as they stand
        ' in memory, including any Activated or category values changed since the last build or
        ' load.
        Dim writerDB As New System.IO.StreamWriter("messagesDB.xml", False)
        Dim serializerDB As New System.Xml.Serialization.XmlSerializer(messagesClassDB.GetType)

        ' setBestPractices is not called here, so the best-practice lists keep their current
        ' contents after a save.
        serializerDB.Serialize(writerDB, messagesClassDB)
        writerDB.Close()

        ' need to run in the data base different test
        'like message ID=0
        messagesDBError = validateDB()

        ' A failed check ends the process with the file already rewritten, so the next
        ' loadMessagesClassDB reads the same list and returns -1.
        If messagesDBError Then
            MsgBox("Error  creating message database. Contact development for steps to reproduce", MsgBoxStyle.Information, "WLC Config Analyzer")
            ' Failure ends the process with exit code 0, after the file has already been written.
            Environment.Exit(0)
        End If

    End Sub

    ''' <summary>
    ''' Returns 1 when the catalogue is loaded and valid, and -1 when the loaded catalogue fails
    ''' validateDB. The return type is not declared, so callers receive an Object.
    ''' </summary>
    Public Function loadMessagesClassDB()
        Dim messagesDBError As Boolean = False
        ' Starts as Nothing so that the Catch and the code after the Try can tell whether the
        ' reader was ever opened.
        Dim readerDB As System.IO.StreamReader = Nothing
        ' Built before the Try. The type is read from the current list object, which exists from
        ' the field's initializer.
        Dim serializerDB As New System.Xml.Serialization.XmlSerializer(messagesClassDB.GetType)

        'STARTING DB LOADING
        Try
            ' The first step that can fail. A missing messagesDB.xml throws here, before the list
            ' is cleared, and the Catch rebuilds the catalogue from the constants.
            readerDB = New System.IO.StreamReader("messagesDB.xml")
            ' clear just to know that we are using only the XML Stored data
            messagesClassDB.Clear()
            ' Deserialize creates a new list and this line replaces the module field with it. Any
            ' reference taken to the old list earlier now points to a cleared list.
            messagesClassDB = CType(serializerDB.Deserialize(readerDB), List(Of MessageClass))

        Catch ex As Exception
            ' StreamReader may be partially initialized so we need to make sure it is closed.
            If Not IsNothing(readerDB) Then readerDB.Close()
            ' A missing or unreadable file, or XML that does not deserialize, falls back to
            ' rebuilding the catalogue from the constants. That rebuild also rewrites the XML file
            ' and exits the process if the result is invalid.
            serializeMessagesDB()
        End Try

        ' StreamReader may be partially initialized so we need to make sure it is closed.
        If Not IsNothing(readerDB) Then readerDB.Close()

        ' need to run in the data base different test
        'like message ID=0
        messagesDBError = validateDB()

        ' This branch is only reached when the file was read but its content fails validation,
        ' because the fallback path exits on failure itself. The best-practice lists are left as
        ' they were.
        If messagesDBError Then
            ' The caller decides how to handle the bad file. Unlike the rebuild path, nothing here
            ' shows a message or exits the process.
            Return -1
        Else
            ' On the fallback path serializeXMLMessagesDB has already filled the lists. Running
            ' this again is harmless because setBestPractices clears every list first.
            setBestPractices()
            ' The flag is set only when the catalogue passed validation.
            messagesLoaded = True
            ' Trace: a valid file of 397 entries skips the Catch. validateDB returns False, the
            ' lists are rebuilt using the loaded Activated flags, and 1 is returned.
            Return 1
        End If
    End Function

    ''' <summary>
    ''' Set only by loadMessagesClassDB on success, and nothing in this module sets it back to
    ''' False.
    ''' </summary>
    Public messagesLoaded As Boolean = False

#End Region

#Region "Constants"


    ''' <summary>
    ''' Each constant must equal the number of entries that serializeXMLMessagesDB adds whose ID
    ''' falls in that area's band. validateDB compares them one by one, and their sum must equal
    ''' existingMessages (397).
    ''' </summary>
    Public Const parsingErrorMsgs As Integer = 24

    ''' <summary>
    ''' Counts every 20000-band entry, including the two ParsingError entries at 20020 and 20024 and
    ''' those whose constants carry general or line prefixes.
    ''' </summary>
    Public Const accesPointsMsgs As Integer = 33

    ''' <summary>
    ''' Equals the number of general ID constants: 30001 to 30125 without 30017 and 30090.
    ''' </summary>
    Public Const generalMsgs As Integer = 123

    ''' <summary>
    ''' 40001 to 40056 with no gaps gives 56.
    ''' </summary>
    Public Const voiceCalranexMsgs As Integer = 56


    ''' <summary>
    ''' 50001 to 50020 gives 20, including the ParsingError entry at 50010.
    ''' </summary>
    Public Const mobilityMsgs As Integer = 20

    ''' <summary>
    ''' 60001 to 60015 gives 15. 60013 is stored once, and 60016 and 60017 are not added.
    ''' </summary>
    Public Const radioFrequencyMsgs As Integer = 15

    ''' <summary>
    ''' 70001 to 70008 gives 8.
    ''' </summary>
    Public Const meshMsgs As Integer = 8

    ''' <summary>
    ''' 80001 to 80016 gives 16.
    ''' </summary>
    Public Const voiceSpectralinkMsgs As Integer = 16

    ''' <summary>
    ''' 90001 to 90033 without 90005 and 90014 gives 31.
    ''' </summary>
    Public Const voiceVoceraMsgs As Integer = 31

    ''' <summary>
    ''' 100001 to 100005 gives 5.
    ''' </summary>
    Public Const flexConnectMsgs As Integer = 5


    ''' <summary>
    ''' 110001 to 110013 gives 13.
    ''' </summary>
    Public Const BYODMsgs As Integer = 13
    ''' <summary>
    ''' 120001 to 120020 gives 20.
    ''' </summary>
    Public Const securityMsgs As Integer = 20

    ''' <summary>
    ''' The 220000 band holds a single entry, 220023.
    ''' </summary>
    Public Const ngwcAPMesgs As Integer = 1
    ''' <summary>
    ''' The 26 entries from 230001 to 230093, counted by validateDB as NG_General.
    ''' </summary>
    Public Const ngwcGeneralMsgs As Integer = 26
    ''' <summary>
    ''' 240015, 240023 and 240053.
    ''' </summary>
    Public Const ngwcVoiceMsgs As Integer = 3
    ''' <summary>
    ''' 250018 only.
    ''' </summary>
    Public Const ngwcMobilityMsgs As Integer = 1
    ''' <summary>
    ''' Its name does not mention security, but validateDB compares it with the 320000-band counter
    ''' NG_security.
    ''' </summary>
    Public Const ngwcMsgs As Integer = 2

#End Region


#Region "New Messages"
    '***********************************************************************************
    'NEW MESSAGES DEFINITION
    'THIS MESSAGES IS BEING TRANSITION TO SERIALIZATION
    '***********************************************************************************

    '************Messages****************
    ' Errors and installation messages from 10000 to 10999
    'PARSING ERRORS
    Public Const msg_app_version As String = "WLCCA version 4.4(15)"
    ''' <summary>
    ''' 10000 is the lower bound of the parsing band in checkMsgId and validateDB. No catalogue
    ''' entry uses it.
    ''' </summary>
    Public Const msg_app_version_id = 10000
    ''' <summary>
    ''' Added at 10001 as an ErrorL ParsingError entry, the first entry in the catalogue.
    ''' </summary>
    Public Const msg_incomplete_config As String = "Error: Incomplete config or section delimiter not found in "
    Public Const msg_incomplete_configID = 10001
    Public Const msg_ap_not_found As String = "Error: Wrong File format. Unexpected AP config format (no index) or ap name not found"
    Public Const msg_ap_not_foundID = 10002
    Public Const msg_unknown_ap_name As String = " Error:Wrong File format. Unexpected AP name in AutoRF"
    Public Const msg_unknown_ap_nameID = 10003
    Public Const msg_wrong_ap_slot As String = "Error: Please check, wrong slot number in AP Nearby info ->"
    Public Const msg_wrong_ap_slotID = 10004
    ''' <summary>
    ''' Added as ErrorL at 10005. The level comes from the catalogue call, not from the text.
    ''' </summary>
    Public Const msg_unexpected_new_config As String = "Warning: Incomplete config in middle of file, new controller found in file while processing another"
    Public Const msg_unexpected_new_configID = 10005
    Public Const msg_eof As String = "Error: Section delimiter not found. Reached end of file in "
    Public Const msg_eofID = 10006
    Public Const msg_IP_ParsingError As String = "Error: IP address format error while parsing it"
    Public Const msg_IP_ParsingErrorID = 10007
    Public Const msg_wrong_ap_neighborentry As String = "Error: Wrong format on Nearby AP entry "
    Public Const msg_wrong_ap_neighborentryID = 10008
    Public Const msg_wrong_wlan_intf As String = "Error: Interface Name for WLAN not found, potential configuration file error, "
    Public Const msg_wrong_wlan_intfID = 10009
    ''' <summary>
    ''' Stored at 10010 as an ErrorL ParsingError entry.
    ''' </summary>
    Public Const msg_sh_tech As String = "Warning: Sh tech detected in file while parsing sh run-config"
    Public Const msg_sh_techID = 10010
    Public Const msg_exception As String = "Exception catch parsing file "
    Public Const msg_exceptionID = 10011
    ''' <summary>
    ''' The text for 10012, stored as a Warning. The catalogue keeps it exactly as declared.
    ''' </summary>
    Public Const msg_line_short As String = "Line parsing error, too short (check config file). Text causing the problem: "
    Public Const msg_line_shortID = 10012
    Public Const msg_line_ValuenotFound As String = "Line parsing error,  value not found (check config file). Text causing the problem: "
    Public Const msg_line_ValuenotFoundID = 10013
    Public Const msg_line_APRadius As String = "Parsing error on AP during Hreap Static Radius"
    Public Const msg_line_APRadiusID = 10014
    Public Const msg_line_Inventory As String = "Parsing error on inventory information"
    Public Const msg_line_InventoryID = 10015
    Public Const msg_line_ParsingNoise As String = "Line structure error while parsing Noise profile, "
    Public Const msg_line_ParsingNoiseID = 10016
    Public Const msg_line_ParsingInterference As String = "Line structure error while parsing Interference profile, "
    Public Const msg_line_ParsingInterferenceID = 10017
    Public Const msg_line_ParsingCoverage As String = "Line structure error while parsing Coverage profile, "
    Public Const msg_line_ParsingCoverageID = 10018
    Public Const msg_general_duped_ap As String = "General: Error while parsing, Duplicated AP name:"
    Public Const msg_general_duped_apID = 10019
    Public Const msg_ap_NORFInfo As String = "General: No RF information was found for this AP on "
    Public Const msg_ap_NORFInfoID = 10020
    Public Const msg_line_ParsingAPFlexInfo As String = "AP configuration structure error while parsing per AP flex info, Line:"
    Public Const msg_line_ParsingAPFlexInfoID = 10021
    ''' <summary>
    ''' The ID is declared before its text here. Declaration order has no effect; only the value
    ''' 10022 is used.
    ''' </summary>
    Public Const msg_hashExeptionID = 10022
    Public Const msg_hashExeption As String = "General: controllers management IP address repeated. This error can generate future errors while cheking the configuration."

    ''' <summary>
    ''' 10023, the second-to-last parsing ID.
    ''' </summary>
    Public Const msg_WLANsPerAPSlotID = 10023
    Public Const msg_WLANsPerAPSlot As String = "Parsing error catch while generating WLANs per AP slot."

    Public Const msg_RFHealthCalcID = 10024
    ''' <summary>
    ''' 10024 marks the top of the parsing range in checkMsgId through msg_RFHealthCalcID.
    ''' </summary>
    Public Const msg_RFHealthCalc As String = "Calculation error while processing RF Health, please notify devteam@mail.example, including sh run-file for analysis"

    '************Messages****************

    'ACCESS POINTS
    Public Const msg_ap_invalid_cert As String = "AP: Invalid certificate type, possible config error, or file format"
    ''' <summary>
    ''' The first AP ID, also the lower end of the first AP range in checkMsgId.
    ''' </summary>
    Public Const msg_ap_invalid_certID = 20001
    Public Const msg_ap_no_radio As String = "AP: Access point without radio, possible domain error"
    Public Const msg_ap_no_radioID = 20002
    Public Const msg_ap_more_2_radios As String = "AP: Access point with more than 2 radios, unsupported hardware by application, or error in config file"
    Public Const msg_ap_more_2_radiosID = 20003
    ''' <summary>
    ''' The {0} and {1} placeholders stay in the stored text. The catalogue keeps them unformatted.
    ''' </summary>
    Public Const msg_ap_unknown_radio_type As String = "AP: Unknown radio type, slot:{0} "
    ''' <summary>
    ''' Stored as ErrorL Information, with the placeholder left in the text.
    ''' </summary>
    Public Const msg_ap_unknown_radio_typeID = 20004
    Public Const msg_ap_zero_tx As String = "AP: Access point without valid TX levels, on slot {0}"
    Public Const msg_ap_zero_txID = 20005
    Public Const msg_ap_unknown_radio As String = "AP: Unknown radio type in nearby info"
    Public Const msg_ap_unknown_radioID = 20006
    'domain errors
    Public Const msg_ap_unknown_primary As String = "AP: Possibly incorrect primary switch configuration, not found in controller list, or controller config not loaded."
    Public Const msg_ap_unknown_primaryID = 20007
    Public Const msg_ap_unknown_secondary As String = "AP: Possibly incorrect secondary switch configuration, not found in controller list, or controller config not loaded."
    ''' <summary>
    ''' The secondary and tertiary entries follow at 20008 and 20009, each a ConfigError warning.
    ''' </summary>
    Public Const msg_ap_unknown_secondaryID = 20008
    Public Const msg_ap_unknown_tertiary As String = "AP: Possibly incorrect tertiary switch configuration, not found in controller list, or controller config not loaded."
    Public Const msg_ap_unknown_tertiaryID = 20009
    Public Const msg_ap_gain_11 As String = "AP: Antenna gain set to zero in Radio Slot: {0}"
    Public Const msg_ap_gain_11ID = 20010
    Public Const msg_ap_gain_11a As String = "AP: Antenna gain set to zero in 802.11a radio"
    Public Const msg_ap_gain_11aID = 20011
    Public Const msg_ap_empty_primary As String = "AP: Empty primary controller. It is recommended, to have a primary controller name configured, for better/more predictive AP join process. This is not mandatory"
    Public Const msg_ap_empty_primaryID = 20012
    Public Const msg_ap_switch_name_duped As String = "AP: {0} and {1} switch names are the same, not recommended"
    ''' <summary>
    ''' The highest ID before the unassigned 20014.
    ''' </summary>
    Public Const msg_ap_switch_name_dupedID = 20013
    Public Const msg_ap_SSHEnabled As String = "AP: SSH is enabled on this access point. Depending on security policies this may or not be correct"
    Public Const msg_ap_SSHEnabledID = 20015
    Public Const msg_ap_TelnetEnabled As String = "AP: Telnet is enabled on this access point. Depending on security policies this may or not be correct"
    Public Const msg_ap_TelnetEnabledID = 20016
    Public Const msg_ap_Syslog As String = "AP: Syslog messages are sent to broadcast address, if there are errors reported by many APs, and there are too many APs per vlan, this can cause broadcast storms. For best practices, it is better to configure to individual server"
    ''' <summary>
    ''' 20017 ends the first AP range in checkMsgId.
    ''' </summary>
    Public Const msg_ap_SyslogID = 20017
    Public Const msg_ap_BadHardware As String = "AP: RRM values out of range, potential damaged radio, please double check with direct testing before replacement"
    ''' <summary>
    ''' 20019 starts the second AP range in checkMsgId.
    ''' </summary>
    Public Const msg_ap_BadHardwareID = 20019
    Public Const msg_ap_ChannelID = 20020
    Public Const msg_ap_Channel As String = "AP: Channel number not found for 11a on Radio Parsing. Possible corrupted or incomplete config"
    ''' <summary>
    ''' Has no ID constant and no catalogue entry; only msg_ap_Channel is stored, under 20020.
    ''' </summary>
    Public Const msg_ap_Channelb As String = "AP: Channel number not found for 11b on Radio Parsing. Possible corrupted or incomplete config"
    Public Const msg_ap_wrongDG As String = "AP: Default gateway not on same subnet as IP address of AP, this may be result of IP redirect or proxy ARP, this can cause severe problems, check your IP/DHCP config"
    ''' <summary>
    ''' 20021, stored as an ErrorL Information entry.
    ''' </summary>
    Public Const msg_ap_wrongDGID = 20021

    Public Const msg_line_InvalidRRMData As String = "AP: Invalid RRM data found for AP. Section: {0} "
    Public Const msg_line_InvalidRRMDataID = 20022

    Public Const msg_general_APWLANCount As String = "AP: More than 4 SSID per radio. High SSID counts may contribute to higher channel utilization. It is advisable to keep the SSID count per radio to the minimum  needed."
    ''' <summary>
    ''' 20023 lies in the AP band, so this general-prefixed constant is sorted and counted with the
    ''' AP entries.
    ''' </summary>
    Public Const msg_general_APWLANCountID = 20023

    Public Const msg_ap_NoConfig As String = "AP: Missing configuration, information not present in file. Possible corrupted file"
    Public Const msg_ap_NoConfigID = 20024

    Public Const msg_APCertExpiration As String = "AP: Certificate with less than {0} calculated days left and Ignore MIC certs expiration is not enabled. Please validate cert date on directly on AP for confirmation, and enable the expiration date ignore feature on WLC"
    Public Const msg_APCertExpirationID = 20025

    Public Const msg_APRadio11nacNotUsed As String = "AP: Radio 11n or 11ac, operating in legacy mode due to security settings (no wlan with WPA2/AES or Open)"
    Public Const msg_APRadio11nacNotUsedID = 20026

    Public Const msg_APChannelBondingNo11nac As String = "AP:  Manual channel assignment in use with channel bonding and 11ac and/or 11n are disabled. Invalid configuration"
    ''' <summary>
    ''' 20027 is a ConfigError warning, like the DCA-list entry at 20028.
    ''' </summary>
    Public Const msg_APChannelBondingNo11nacID = 20027
    Public Const msg_APChannelNotInDCAList As String = "AP: The assigned channel is not in the DCA list. AP slot:{0} "
    Public Const msg_APChannelNotInDCAListID = 20028

    Public Const msg_APTCPMSSFeature As String = "AP: TCP-MSS feature should be enabled"
    Public Const msg_APTCPMSSFeatureID = 20029
    Public Const msg_APTCPMSSSuggestedValue As String = "AP: It is recommended to set the MSS size at 1300"
    ''' <summary>
    ''' The two MSS entries, 20029 and 20030, are Informational Information entries.
    ''' </summary>
    Public Const msg_APTCPMSSSuggestedValueID = 20030

    Public Const msg_APFlexNativeErrorID = 20031
    Public Const msg_APFlexNativeError As String = "AP: Native vlan ID should be set"

    Public Const msg_APContainmentID = 20032
    Public Const msg_APContainment As String = "AP: Containment count over 0, this can produce performances issues."

    Public Const msg_APNeighborsFlexNativeErrorID = 20033
    Public Const msg_APNeighborsFlexNativeError As String = "AP: Native VLAN id should be same accross the APs in Flex  group."

    Public Const msg_APInvalidSwIPID = 20034
    Public Const msg_APInvalidSwIP As String = "AP: Invalid IP address on the {0} Controller, it does not match current connected WLC"
    Public Const msg_APUnprimedID = 20035
    ''' <summary>
    ''' 20035 is the last AP ID and the end of the second AP range.
    ''' </summary>
    Public Const msg_APUnprimed As String = "AP: UX Device has not been primed, this will affect funcionality"

    'GENERAL
    Public Const msg_general_deferred As String = "General: Controller with non recommended code version: "
    ''' <summary>
    ''' The first general ID, the lower end of the general range in checkMsgId.
    ''' </summary>
    Public Const msg_general_deferredID = 30001
    Public Const msg_general_apgroup As String = "General: Controller with APs with AP-Group in use"
    Public Const msg_general_apgroupID = 30002
    Public Const msg_general_aaaoverride As String = "General: Controller with at least one WLAN with AAA Override in use"
    Public Const msg_general_aaaoverrideID = 30003
    Public Const msg_general_layer2 As String = "General: Controller is currently on Layer 2 mode, this may lead to scalability problems or broadcast control issues"
    Public Const msg_general_layer2ID = 30004
    Public Const msg_general_zero_address As String = "General: Interface has 0.0.0.0, incorrect configuration: "
    Public Const msg_general_zero_addressID = 30005
    Public Const msg_general_apm_backup_port As String = "General: AP manager interface with backup port, incorrect configuration: "
    Public Const msg_general_apm_backup_portID = 30006
    Public Const msg_general_no_port As String = "General: Interface does not have port assigned, incomplete CLI configuration: "
    Public Const msg_general_no_portID = 30007
    Public Const msg_general_temperature As String = "General: Controller with high temperature: "
    Public Const msg_general_temperatureID = 30008
    Public Const msg_general_stp As String = "General: Spanning Tree Algorithm is enabled in controller, this must be disable, as this may cause stability issues"
    ''' <summary>
    ''' Stored as ErrorL with category 1, which puts it on the General list.
    ''' </summary>
    Public Const msg_general_stpID = 30009
    Public Const msg_general_duplicated_ip As String = "General: Duplicated IP address with controller:"
    Public Const msg_general_duplicated_ipID = 30010
    Public Const msg_general_rf_group As String = "General: RF Group Name is different with  Controller: "
    Public Const msg_general_rf_groupID = 30011
    Public Const msg_general_apm_count As String = "General: AP manager interfaces count less than number of active ports, and no LAG, not supported configuration"
    Public Const msg_general_apm_countID = 30012
    Public Const msg_general_wpawpa2 As String = "General: Low warning, WLAN with both WPA and WPA2 enabled, this may cause problems with old client drivers and some PDAs"
    Public Const msg_general_wpawpa2ID = 30013
    Public Const msg_general_mdns As String = "General: Multicast address is same as mDNS (224.0.0.251), this may cause problems with Apple Bonjour, iTunes"
    ''' <summary>
    ''' Stored as a ConfigError warning at 30014.
    ''' </summary>
    Public Const msg_general_mdnsID = 30014
    Public Const msg_general_multicast_range As String = "General: Current address is "
    ''' <summary>
    ''' The catalogue entry for 30015 joins this with msg_general_multicast_range2 in a literal;
    ''' changing either constant does not change the stored text.
    ''' </summary>
    Public Const msg_general_multicast_rangeID = 30015
    ''' <summary>
    ''' The second half of the text, placed after the address. It carries no ID of its own and is
    ''' not added to the catalogue separately.
    ''' </summary>
    Public Const msg_general_multicast_range2 As String = ", it is recommended for best practices to use a multicast address on the rage of 239.0.0.0-239.255.255.255, not including for 239.0.0. and 239.128.0.x."
    Public Const msg_general_multicast_flood As String = "General: Current selected multicast address ("
    ''' <summary>
    ''' 30016. The next general ID is 30018, so 30017 has no constant.
    ''' </summary>
    Public Const msg_general_multicast_floodID = 30016
    ''' <summary>
    ''' Second half of the flood text. The 30016 entry joins it after msg_general_multicast_flood
    ''' with a space between.
    ''' </summary>
    Public Const msg_general_multicast_flood2 As String = "), can generate a flood, as it overlaps with local mac address. It is strongly recommended to use one on the rage of 239.0.0.0-239.255.255.255, not including for 239.0.0.x and 239.128.0.x"

    Public Const msg_general_APManagerVlan As String = "General: AP manager interface on same subnetwork as Manager Interface, but VLAN is different, this may generate LWAPP protocol errors"
    Public Const msg_general_APManagerVlanID = 30018
    Public Const msg_general_wlandiff As String = "General: WLAN settings are different with Controller: "
    Public Const msg_general_wlandiffID = 30019
    Public Const msg_general_profile_diff As String = "General: WLAN Profile name matched across controller but SSID name is different, so settings were not compared"
    Public Const msg_general_profile_diffID = 30020
    Public Const msg_general_PowerThreshod As String = "General: TX Power threshold not matching: "
    ''' <summary>
    ''' The constant name ends in lD; its value 30021 is what every check uses.
    ''' </summary>
    Public Const msg_general_PowerThreshodlD = 30021
    Public Const msg_general_CoverageThreshold As String = "General: Coverage Threshold not matching: "
    Public Const msg_general_CoverageThresholdID = 30022
    Public Const msg_general_CoverageClients As String = "General: Coverage Clients Global not matching: "
    Public Const msg_general_CoverageClientsID = 30023
    Public Const msg_general_ChannelMode As String = "General: Channel assignment mode not matching: "
    Public Const msg_general_ChannelModeID = 30024
    Public Const msg_general_EDCA As String = "General: EDCA value not matching: "
    Public Const msg_general_EDCAID = 30025
    Public Const msg_general_NetworkStateMatch As String = "General: Network state not matching: "
    Public Const msg_general_NetworkStateMatchID = 30026

    Public Const msg_general_ap_count As String = "General: Single AP manager interface found, and AP count is approaching the 48 max supported capacity per interface, it is recommended to configure a secondary AP-Manager or move into LAG config"
    ''' <summary>
    ''' A category-1 warning that goes on the General list.
    ''' </summary>
    Public Const msg_general_ap_countID = 30027
    Public Const msg_general_maxAps As String = "General: Max AP count reached on controller"
    ''' <summary>
    ''' ErrorL with category 1, added later in the catalogue than its ID order suggests.
    ''' </summary>
    Public Const msg_general_maxApsID = 30028

    ''' <summary>
    ''' 30029 holds the max entry and 30030 the min entry, while the catalogue adds the min entry
    ''' first.
    ''' </summary>
    Public Const msg_general_MaxPowerLimitID = 30029
    Public Const msg_general_MaxPowerLimit As String = "General: RRM Max power limit not matching: "
    Public Const msg_general_MinPowerLimitID = 30030
    Public Const msg_general_MinPowerLimit As String = "General: RRM Min power limit not matching: "
    Public Const msg_general_MinPowerLimitInUseID = 30031
    Public Const msg_general_MinPowerLimitInUse As String = "General: RRM Min power limit  in use,"
    Public Const msg_general_MaxPowerLimitInUseID = 30032
    Public Const msg_general_MaxPowerLimitInUse As String = "General: RRM Max power limit  in use,"

    Public Const msg_multicast_address_missingID = 30033
    Public Const msg_multicast_address_missing As String = "General: Multicast forwarding address not found for controller "
    Public Const msg_multicast_address_differentID = 30034
    Public Const msg_multicast_address_different As String = "General: Multicast forwarding address is same across controllers, to optimize AP CPU load, it is recommended to be different across controllers on same mobility group, "

    ''' <summary>
    ''' 30035 puts this line-prefixed constant in the general band.
    ''' </summary>
    Public Const msg_line_NoAPID = 30035
    Public Const msg_line_NoAP As String = "General: WLC configuration taken with no-ap option, this limits all RF analysis and information that can be displayed. It is recommended not to use this option with WLCCA"
    Public Const msg_general_NAT_FASTSSIDID = 30036
    Public Const msg_general_NAT_FASTSSID As String = "General: NAC and Fast SSID must not be used at same time. WLAN: "
    Public Const msg_general_RRMTIMERID = 30037
    Public Const msg_general_RRMTIMER As String = "General: Non default RRM timer in use. This is not recommended unless directed by Calranex support."
    ''' <summary>
    ''' Declared with the lower-case "id" ending, matching its use in the catalogue.
    ''' </summary>
    Public Const msg_general_RRM3600id = 30038
    Public Const msg_general_RRM3600 As String = "General: RRM timer at 1h. This can cause problems on calculations. Must be avoided. "
    Public Const msg_general_RRMMatchid = 30039
    Public Const msg_general_RRMMatch As String = "General: RRM timer not matching: "
    ''' <summary>
    ''' 30040 is category 1 and reaches the General list, unlike 30041 just below.
    ''' </summary>
    Public Const msg_general_LBWindowID = 30040
    Public Const msg_general_LBWindow As String = "General: Load Balancing window value too aggressive. Minimum recommended value is 5 or higher"
    Public Const msg_general_LBWindowZeroID = 30041
    Public Const msg_general_LBWindowZero As String = "General: Load Balancing window is zero, it is strongly suggested to use higher value"
    Public Const msg_general_LBMissmatchID = 30042
    Public Const msg_general_LBMissmatch As String = "General: Load Balancing window not matching: "
    Public Const msg_general_RadiusMissmatchID = 30043
    Public Const msg_general_RadiusMissmatch As String = "General: Radius config not matching: "
    Public Const msg_general_RFProfileMissmatchID = 30044
    Public Const msg_general_RFProfileMissmatch As String = "General: RF Profile not matching: "
    Public Const msg_general_loopbackAddressID = 30045
    Public Const msg_general_loopbackAddress As String = "General: Do not configure IP address starting by 127.x, as it may affect webauth. Interface: "
    Public Const msg_general_GTKID = 30046
    Public Const msg_general_GTK As String = "General: GTK Randomization is enabled, this is intended only for Hotspot 2.0 deployments, and will  break normal clients (no multicast/broadcast received anymore), normally not recommended. WLAN: "
    Public Const msg_general_OverlapAddressID = 30047
    Public Const msg_general_OverlapAddress As String = "General: Interfaces with overlapping address: "
    Public Const msg_general_MCSDisabledID = 30048
    Public Const msg_general_MCSDisabled As String = "General: MCS rate disabled, all rates from 0 to 15 must be set minimum, as supported, otherwise it may generate interoperability issues with some clients"
    Public Const msg_general_WrongMulticastID = 30049
    Public Const msg_general_WrongMulticast As String = "General: Multicast or Broadcast forwarding enabled, with null multicast address destination. You should configure a multicast address"
    ''' <summary>
    ''' 30050 is added after 30051 in the catalogue.
    ''' </summary>
    Public Const msg_general_rxopID = 30050
    Public Const msg_general_rxop As String = "General: RX OP is in use for radio slot: {0} Threshold {1}"
    Public Const msg_general_CCAID = 30051
    Public Const msg_general_CCA As String = "General: CCA is in use for radio slot: {0} Threshold {1}"

    ''' <summary>
    ''' The gemeral spelling is the name that the catalogue uses for 30052.
    ''' </summary>
    Public Const msg_gemeral_preauthACLv4ID = 30052
    Public Const msg_general_preauthACLv4 As String = "General: Webauth  is in use, but no pre-auth ACL IPV4 is set, this is required for external webauth, it may not apply depending on your configuration"
    Public Const msg_general_preauthACLv6ID = 30053
    Public Const msg_general_preauthACLv6 As String = "General: Webauth  is in use, but no pre-auth ACL IPv6 is set, this is required for external webauth, it may not apply depending on your configuration"
    ''' <summary>
    ''' 30054 is added after 30055 in the catalogue.
    ''' </summary>
    Public Const msg_general_11acbutnowmmID = 30054
    Public Const msg_general_11acbutnowmm As String = "General: 802.11ac radios are present, but WMM is disabled on the WLAN"
    Public Const msg_general_11nbutnowmmID = 30055
    Public Const msg_general_11nbutnowmm As String = "General: 802.11n radios are present, but WMM is disabled on the WLAN"
    Public Const msg_general_HAandnovlanDID = 30056
    Public Const msg_general_HAandnovlanD As String = "General: HA is active, but no vlan set on Manager interface"
    ''' <summary>
    ''' Category 1 at 30057, so it reaches the General list. The 230057 entry uses the same number
    ''' plus 200000.
    ''' </summary>
    Public Const msg_general_11bRatesID = 30057
    Public Const msg_general_11bRates As String = "General: Disabling low data rates/11b can help to optimize the channel utilization on the 2.4 band. Depending on RF coverage, or if using legacy clients, this may cause problems. Please validate before enforcing the changes, as this may have important RF dependencies."
    Public Const msg_general_MulticastModeID = 30058
    Public Const msg_general_MulticastMode As String = "General: Multicast unicast mode is suboptimal transport for networks with IPv6, mDNS, etc. Multicast mode is recommended. To use it, you also need multicast routing between WLC and Aps"
    Public Const msg_general_MobilityCountID = 30059
    Public Const msg_general_MobilityCount As String = "General: This controller has a large mobility group count. For optimization purposes, please ensure that controllers with the same mobility group name are only configured when there is a shared RF space where roaming can happen"
    Public Const msg_general_RadiusTimeoutID = 30060
    Public Const msg_general_RadiusTimeout As String = "General: Using a low radius timeout is beneficial on high usage networks, but it may have negative effect on slow networks (WAN),  slow clients or BYOD/NAC scenarios. Please validate before enforcing the changes for applicability on your network"
    Public Const msg_general_LowEAPIDRequestID = 30061
    Public Const msg_general_LowEAPIDRequest As String = "General: EAP identity may need to be larger if using EAP-TLS, OTP based authentication. Please validate on your specific client types before enforcing the changes"
    Public Const msg_general_InternalDHCPID = 30062
    Public Const msg_general_InternalDHCP As String = "General: Interface pointing to WLC as Internal DHCP server. This feature is not intended for large scale deployments. Please check depending on your network size, it may  be recommended to use external DHCP Server"
    Public Const msg_general_LocalEAPID = 30063
    Public Const msg_general_LocalEAP As String = "General: Local EAP in use. This feature is not intended for very large scale deployments. Please check depending on your network size, it may  be recommended to use external Radius Server. WLAN:"
    Public Const msg_general_EAPReqTimerID = 30064
    Public Const msg_general_EAPReqTimer As String = "General: EAPoL request timeout larger than 400ms. EAP key requests may benefit for faster recovery, and better behavior on bad RF, by using higher counts, lower retry timeout. Please validate on your specific client types before enforcing the changes"
    Public Const msg_general_EAPReqRetriesID = 30065
    Public Const msg_general_EAPReqRetries As String = "General: EAP request retries lower than 3. EAP requests may benefit for faster recovery, and better behavior on bad RF, by using higher counts, lower retry timeout. Please validate on your specific client types before enforcing the changes"
    Public Const msg_general_TacacsTimeoutID = 30066
    Public Const msg_general_TacacsTimeout As String = "General: Tacacs management timeout lower than 5 seconds. Using longer TACACS timeout is recommended for OTP systems"
    Public Const msg_general_MinRSSIID = 30067
    Public Const msg_general_MinRSSI As String = "General: Minimum Rogue RSSI detection threshold should be set to -80 or higher, unless mandated by your security policies"
    Public Const msg_general_RoguemissmatchID = 30068
    Public Const msg_general_Roguemissmatch As String = "General: Rogue Policy not matching: "
    Public Const msg_general_RogueContainID = 30069
    Public Const msg_general_RogueContain As String = "General: At least one Autocontain policy is enabled. Rogue contention has severe impact on client serving time, it should be avoided unless mandated by your security policies"
    Public Const msg_general_AVCID = 30070
    Public Const msg_general_AVC As String = "General: AVC is recommended. Ensure you are using 8.0 or higher, and current load on WLC does not exceed 50%. WLAN: "
    Public Const msg_general_FastSSIDID = 30071
    Public Const msg_general_FastSSID As String = "General: Fast SSID enabled is recommended for networks that may have Apple IOS client devices"

    Public Const msg_general_CleanAirEnabledID = 30072
    ''' <summary>
    ''' The catalogue entry for 30072 uses a literal with this same text, not this constant.
    ''' </summary>
    Public Const msg_general_CleanAirEnabled As String = "General: CleanAir detection is highly recommended if your current  AP HW types support the feature."
    Public Const msg_general_CleanAirMissmatchID = 30073
    Public Const msg_general_CleanAirMissmatch As String = "General: CleanAir Configuration not matching:"
    Public Const msg_general_TKIPStandaloneID = 30074
    Public Const msg_general_TKIPStandalone As String = "General: WLAN with standalone TKIP policy. This will be deprecated soon due to certification requirements, or migrated to WPA2 AES+TKIP. It is advisable to modify the configuration. WLAN:"
    Public Const msg_general_WPAAESDID = 30075
    Public Const msg_general_WPAAESD As String = "General: WLAN with WPA AES policy. This will be deprecated soon due to certification requirements, or migrated to WPA2 AES. It is advisable to modify the configuration. WLAN:"
    Public Const msg_general_TimeSyncID = 30076
    Public Const msg_general_TimeSync As String = "General: Controller without time source,  please configure a valid NTP server"
    Public Const msg_general_TelnetID = 30077
    Public Const msg_general_Telnet As String = "General: Controller with telnet enabled,  this is not advisable for security issues"
    Public Const msg_general_FastMissmatchID = 30078
    Public Const msg_general_FastMissmatch As String = "General: Controller with mismatched Fast SSID setting: "
    Public Const msg_general_DHCPProxyID = 30079
    Public Const msg_general_DHCPProxy As String = "General: Controller with mismatched DHCP Proxy setting: "
    Public Const msg_general_ManagementOverwirelessID = 30080
    Public Const msg_general_ManagementOverwireless As String = "General: Controller with mismatched Management Over Wireless setting: "
    ''' <summary>
    ''' 30081, stored as a ConfigError warning though its text starts with a different area prefix.
    ''' </summary>
    Public Const msg_general_LBEnterpriseID = 30081
    Public Const msg_general_LBEnterprise As String = "Enterprise: Aggresive Load Balancing is a recommended best practice for enterprise environments with proper AP density, for local mode APs. Do not use for WLANs with interactive applications (voice/video)"
    Public Const msg_general_LocalProfilingID = 30082
    Public Const msg_general_LocalProfiling As String = "General: Local Profiling is a recommended best practice for better client visibility"
    Public Const msg_general_HARecommendID = 30083
    Public Const msg_general_HARecommend As String = "General: High Availability is a recommended redundancy solution for supported platforms"
    Public Const msg_general_VirtualGAddressID = 30084
    Public Const msg_general_VirtualGAddress As String = "General: Virtual Gateway IP is not on 192.0.2.0/24 , 198.51.100.0/24 , 203.0.113.0/24 networks, change to recommended to avoid overlapping with Internet Allocated addresses. RFC5737"
    Public Const msg_general_AironetExID = 30085
    Public Const msg_general_AironetEx As String = "General: If not using Calranex WGB or Voice devices, it is recommended to disable Aironet Extensions for simplicity on the I.E. beacon set. Wlan: "
    Public Const msg_general_SleepIdletimerID = 30086
    Public Const msg_general_SleepIdletimer As String = "General: If using sleeping client feature, idle timer must be lower than the session timeout"
    Public Const msg_general_IntGroupMulticastID = 30087
    Public Const msg_general_IntGroupMulticast As String = "General: If using Interface Groups, enable the Multicast Vlan if using any multicast applications. Wlan:"
    Public Const msg_general_APLicenseUseID = 30088
    Public Const msg_general_APLicenseUse As String = "General: Controller with 90% or more of capacity in use"
    ''' <summary>
    ''' 30089. The next general ID is 30091.
    ''' </summary>
    Public Const msg_general_APLicenseUseJoinPriorityID = 30089
    Public Const msg_general_APLicenseUseJoinPriority As String = "General: Controller with 90% or more of capacity in use and join priority enabled, monitor usage as AP disconnections may happen as configured"
    ''' <summary>
    ''' 30090 is not assigned. It still lies inside checkMsgId's general range (30001-30125), so an
    ''' entry with it would pass the ID check but change the general count.
    ''' </summary>
    Public Const msg_general_BandSelectID = 30091
    Public Const msg_general_BandSelect As String = "General: Band Select  is not in use on any WLAN. it is a recommended feature when there is a good AP density in Enterprise deployments. Do not use for WLANs with  interactive applications (voice/video)"
    Public Const msg_general_DCAWidthID = 30092
    Public Const msg_general_DCAWidth As String = "General: For enterprise environments, it is recommended to use DCA with 40 MHz channel width or Best setting, except for High Density deployment scenarios"
    Public Const msg_general_APGroupsID = 30093
    Public Const msg_general_APGroups As String = "General: AP groups are not in use. For enterprise environments,  it is best practices to enable this feature for more granular AP  settings"
    Public Const msg_general_RFProfilesID = 30094
    Public Const msg_general_RFProfiles As String = "General: RF profiles are not in use. For enterprise environments, it is best practices to enable this feature for more granular RF control"
    Public Const msg_general_DCAAutoID = 30095
    Public Const msg_general_DCAAuto As String = "General: DCA is not set to Auto. For general deployments it is recommended to use RRM. Band: "
    Public Const msg_general_TPCMissmatchID = 30096
    Public Const msg_general_TPCMissmatch As String = "General: TPC configuration is not matching across WLCs. Band {0}, with controller {1}"
    Public Const msg_general_TPCAutoID = 30097
    Public Const msg_general_TPCAuto As String = "General: TPC is not set to Auto. For general deployments it is recommended to use RRM. Band: "
    Public Const msg_general_EDRRMID = 30098
    Public Const msg_general_EDRRM As String = "General: ED-RRM is not in use. It is recommended to enable for enterprise environments. Band: "
    Public Const msg_general_DCALoadAPID = 30099
    Public Const msg_general_DCALoadAP As String = "General: AP Load is not a recommended metric for Enterprise DCA. Disable to avoid possible channel flapping. Band:"
    Public Const msg_general_DCAConfigMismatchID = 30100
    Public Const msg_general_DCAConfigMismatch As String = "General: Controller with mismatching DCA setting: "
    Public Const msg_general_UNIIIID = 30101
    ''' <summary>
    ''' 30101 is a category-1 warning that reaches the General list.
    ''' </summary>
    Public Const msg_general_UNIII As String = "General: Detected channels on band 100-140 as not in use for DCA. If country regulations allows it, it is advisable to enable to improve channel distribution on 802.11a band"

    Public Const msg_general_UseridleTimeoutMissmatchID = 30102
    Public Const msg_general_UseridleTimeoutMissmatch As String = "General: Controller with mismatched User Idle timeout setting: "

    Public Const msg_general_untaggedManagementID = 30103
    Public Const msg_general_untaggedManagement As String = "General: Untagged Management interface, this may affect feature behavior for IPv6, WGB vlan support. it is recommended to configure vlan on management interface"

    Public Const msg_general_ChannelBondingNo11nacID = 30104
    Public Const msg_general_ChannelBondingNo11nac As String = "General: DCA with channel bonding in use and 11ac and/or 11n are disabled. Invalid configuration."

    Public Const msg_general_MPDUAggregationDisableID = 30105
    Public Const msg_general_MPDUAggregationDisable As String = "General: Aggregation scheduler disabled."

    Public Const msg_general_UpgradeProductVersionID = 30106
    Public Const msg_general_UpgradeProductVersion As String = "General: Upgrade your product version. Recommended 7.4.120, 7.6.130 or higher."

    Public Const msg_general_DHCPIPDesconfiguredID = 30107
    Public Const msg_general_DHCPIPDesconfigured As String = "General: DHCP enabled on the interface, but DHCP IP is not configured."

    Public Const msg_general_245GHzNetworkDisabledID = 30108
    Public Const msg_general_245GHzNetworkDisabled As String = "General: 2.4 and 5 GHz Networks are disabled."

    Public Const msg_general_globalmDNSDisabledID = 30109
    Public Const msg_general_globalmDNSDisabled As String = "General: mDNS profile is configured in WLAN, but global mDNS snoopig is disabled. WLAN:"

    Public Const msg_general_IPSWIPsEnabledID = 30110
    ''' <summary>
    ''' Stored at 30110 as ErrorL ConfigError.
    ''' </summary>
    Public Const msg_general_IPSWIPsEnabled As String = "General: IDS legacy and WIPs submode are enabled at the same time."

    Public Const msg_general_DHCPProxyBehaviourID = 30111
    Public Const msg_general_DHCPProxyBehaviour As String = "General: It is recommended to have the DHCP proxy enabled."

    Public Const msg_general_IPv6UnicastID = 30112
    Public Const msg_general_IPv6Unicast As String = "General: The IPv6 Multicast/Broadcast mode is on Unicast."

    Public Const msg_general_CSCun79908ID = 30113
    Public Const msg_general_CSCun79908 As String = "General: 11v is enabled, it is recommended to have the MFP infrastructure disabled."

    Public Const msg_general_MngmSubnetControlID = 30114
    Public Const msg_general_MngmSubnetControl As String = "General: Controller {0} has dynamic interface on same subnet as management of controller {1}, this may lead to mobility protocol errors"

    Public Const msg_general_RAIDStatusID = 30115
    Public Const msg_general_RAIDStatus As String = "General: Drive{0} status is {1}."
    ''' <summary>
    ''' Has no ID and no catalogue entry; msg_general_RAIDStatus is stored under 30115 instead.
    ''' </summary>
    Public Const msg_general_OldRAIDStatus As String = "General: RAID status is not OK."

    Public Const msg_general_MobilityMulticastID = 30116
    Public Const msg_general_MobilityMulticast As String = "General: Mobility Multicast enabled but the mobility peer {0} is not in the controller management subnet."

    Public Const msg_general_WLCCertExpirationID = 30117
    Public Const msg_general_WLCCertExpiration As String = "General: Certificate with less than {0} calculated days left and Ignore MIC certs expiration is not enabled. Please validate cert date on directly on Controller for confirmation, and enable the expiration date ignore feature on WLC"

    Public Const msg_general_WLCSNErrorID = 30118
    Public Const msg_general_WLCSNError As String = "General: Diferent Serial Number format. Certification Expiration Date can not be calculated."

    Public Const msg_general_NTPServersID = 30119
    Public Const msg_general_NTPServers As String = "General: NTP Polling Interval is configured, but no NTP Server is configured."

    Public Const msg_general_EmerImgVNotFoundID = 30120
    Public Const msg_general_EmerImgVNotFound As String = "General: Emergency Image Version not found. It is recommended to have it configured."

    Public Const msg_general_EmerImgVOldID = 30121
    Public Const msg_general_EmerImgVOld As String = "General: It is recommended to update the Emergency Image Version to 8.1.102.0."

    Public Const msg_general_RLDPID = 30122
    Public Const msg_general_RLDP As String = "General: RLDP is enabled for all AP types. This may have severe impact on voice applications, and lower performance for general data. It is advisable to use the option of monitor mode Aps if this is a security requirement, or disable it"

    Public Const msg_general_MulticastUnicastID = 30123
    Public Const msg_general_MulticastUnicast As String = "General: Multicast Unicast forwarding mode is enabled, and either multicast or broadcast is in use with more than 50 APs. Depending on network traffic characteristics, this could have large performance impact.  It is advisable to use multicast-multicast mode to prevent issues, which may have multicast routing dependencies on your infrastructure "

    Public Const msg_general_LowMemoryID = 30124
    Public Const msg_general_LowMemory As String = "General: Controller with low memory: {0} MB, less than {1} % available"
    Public Const msg_general_LinkLocalBridgingID = 30125
    ''' <summary>
    ''' 30125 is the last general ID and the end of the general range.
    ''' </summary>
    Public Const msg_general_LinkLocalBridging As String = "General: Link Local bridging is enabled, and the controller is not running code with the fix CSCvf15991, this may cause traffic forwarding issues"

    'VOICE
    Public Const msg_voice_power_autorf_a As String = "Voice: 802.11a network has AutoRF in automatic for Power Assignment, not recommended unless using 4.1.185.0 or above, depends on coverage issues"
    ''' <summary>
    ''' The first voice ID and the lower end of the voice range.
    ''' </summary>
    Public Const msg_voice_power_autorf_aID = 40001
    Public Const msg_voice_power_autorf_b As String = "Voice: 802.11b network has AutoRF in automatic for Power Assignment, not recommended unless using 4.1.185.0 or above, depends on coverage issues"
    Public Const msg_voice_power_autorf_bID = 40002
    Public Const msg_voice_channel_autorf_a As String = "Voice: 802.11a network has AutoRF in automatic for Channel Assignment, not recommended, unless using 4.1.185.0"
    Public Const msg_voice_channel_autorf_aID = 40003
    Public Const msg_voice_channel_autorf_b As String = "Voice: 802.11b network has AutoRF in automatic for Channel Assignment, not recommended, unless using 4.1.185.0"
    Public Const msg_voice_channel_autorf_bID = 40004
    Public Const msg_voice_coverage_threshold_a As String = "Voice: 802.11a Coverage Threshold "
    Public Const msg_voice_coverage_threshold_aID = 40005
    Public Const msg_voice_coverage_threshold_b As String = "Voice: 802.11b Coverage Threshold "
    Public Const msg_voice_coverage_threshold_bID = 40006
    Public Const msg_voice_loadbalancing As String = "Voice: Aggressive load balancing is enabled. Check if providing Voice services or low density of APs to disable it"
    Public Const msg_voice_loadbalancingID = 40007
    Public Const msg_voice_arpunicast As String = "Voice: ARP unicast is enabled, it must be in disable state, check in network config"
    Public Const msg_voice_arpunicastID = 40008
    Public Const msg_voice_dtmi As String = "Voice: DTIM value should be 2, currently it is "
    ''' <summary>
    ''' A ConfigError warning at 40009.
    ''' </summary>
    Public Const msg_voice_dtmiID = 40009
    Public Const msg_voice_beaconinterval As String = "Voice: Beacon Interval should be 100, currently it is "
    Public Const msg_voice_beaconintervalID = 40010
    Public Const msg_voice_shortpreamble As String = "Voice: Short Preamble should be enabled if using B2000 badges. Check in 802.11b Configuration. Leave unchanged for newer Vocera models"
    Public Const msg_voice_shortpreambleID = 40011
    Public Const msg_voice_lowdatarate_b As String = "Voice: Low data rates (1 and 2 mbps) must be disabled for voice, check in 802.11b Network Configuration"
    Public Const msg_voice_lowdatarate_bID = 40012
    Public Const msg_voice_5datarate As String = "Voice: 5.5 mbps should be disabled for voice, check in 802.11b Network Configuration. This depends on phone density versus desired cell size"
    Public Const msg_voice_5datarateID = 40013
    Public Const msg_voice_11gspeeds As String = "Voice: 11g speed set as mandatory, this will generate association problems with 7920, check in 802.11b Network Configuration. If using only 7921, this is recommended"
    Public Const msg_voice_11gspeedsID = 40014
    Public Const msg_voice_acm_b As String = "Voice: ACM is not enabled, check in 802.11b Voice Configuration"
    ''' <summary>
    ''' 40015. The 240015 entry uses this number plus 200000.
    ''' </summary>
    Public Const msg_voice_acm_bID = 40015
    Public Const msg_voice_acm_a As String = "Voice: ACM is not enabled, check in 802.11a Voice Configuration"
    Public Const msg_voice_acm_aID = 40016
    ''' <summary>
    ''' The SSID texts are split in two around the SSID name. Only the first half carries the ID.
    ''' </summary>
    Public Const msg_voice_wmm_1 As String = "Voice: SSID "
    Public Const msg_voice_wmm_1ID = 40017
    ''' <summary>
    ''' Joined after msg_voice_wmm_1 and a space in the literal stored for 40017.
    ''' </summary>
    Public Const msg_voice_wmm_2 As String = " has WMM disabled. It should be optional or enabled for voice if using 7921"
    Public Const msg_voice_dhcp_1 As String = "Voice: SSID "
    Public Const msg_voice_dhcp_1ID = 40018
    ''' <summary>
    ''' Joined after its first half in the literal stored for 40018.
    ''' </summary>
    Public Const msg_voice_dhcp_2 As String = " has DHCP Required enabled. It must be disabled for voice"
    Public Const msg_voice_apcac_1 As String = "Voice: SSID "
    Public Const msg_voice_apcac_1ID = 40019
    ''' <summary>
    ''' Joined after its first half in the literal stored for 40019.
    ''' </summary>
    Public Const msg_voice_apcac_2 As String = " does not have AP CAC limit enabled"
    Public Const msg_voice_clientcac_1 As String = "Voice: SSID "
    Public Const msg_voice_clientcac_1ID = 40020
    ''' <summary>
    ''' Joined after its first half in the literal stored for 40020.
    ''' </summary>
    Public Const msg_voice_clientcac_2 As String = " has Client CAC limit enabled, must be disabled"
    Public Const msg_voice_clientmfp_1 As String = "Voice: SSID "
    Public Const msg_voice_clientmfp_1ID = 40021
    ''' <summary>
    ''' Joined after its first half in the literal stored for 40021.
    ''' </summary>
    Public Const msg_voice_clientmfp_2 As String = " has Client MFP as enabled, must be either optional or disabled"
    Public Const msg_voice_platinum_1 As String = "Voice: SSID "
    Public Const msg_voice_platinum_1ID = 40022
    ''' <summary>
    ''' Joined after its first half in the literal stored for 40022, where the gap is wider because
    ''' this half also starts with a space.
    ''' </summary>
    Public Const msg_voice_platinum_2 As String = " Platinum QoS settings are not set to 802.1p 5 or 6, check in Controller QoS Profiles"
    Public Const msg_voice_noplatinum As String = "Voice: No platinum level SSID found, voice checks could not complete, ensure you have the voice SSID configured with Platinum QoS, then get a new show run-config and run it again"
    ''' <summary>
    ''' 40023. The 240023 entry uses this number plus 200000.
    ''' </summary>
    Public Const msg_voice_noplatinumID = 40023
    Public Const msg_voice_coverage_min_a As String = "Voice: 802.11a Coverage Min Clients "
    Public Const msg_voice_coverage_min_aID = 40024
    Public Const msg_voice_coverage_min_b As String = "Voice: 802.11b Coverage Min Clients "
    Public Const msg_voice_coverage_min_bID = 40025
    Public Const msg_voice_powerthreshold_a As String = "Voice: 802.11a TX Power Threshold "
    Public Const msg_voice_powerthreshold_aID = 40026
    Public Const msg_voice_powerthreshold_b As String = "Voice: 802.11b TX Power Threshold "
    Public Const msg_voice_powerthreshold_bID = 40027
    Public Const msg_voice_11a_lowrates As String = "Voice: Low data rates (6 and 9 mbps) should be disabled for voice, check in 802.11a Network Configuration (7921 recommendations)"
    Public Const msg_voice_11a_lowratesID = 40028
    Public Const msg_voice_sessiontimeout As String = "Voice: Session timeout should be either disabled (zero) or high, to avoid voice disruptions during authentication"
    Public Const msg_voice_sessiontimeoutID = 40029
    Public Const msg_voice_no_cckm As String = "Voice: WLAN with EAP, without CCKM, roaming would be disrupted"
    Public Const msg_voice_no_cckmID = 40030
    Public Const msg_voice_globalP2P As String = "Voice: Global Peer to Peer blocking is enabled, this is not recommended for Voice services"
    Public Const msg_voice_globalP2PID = 40031
    Public Const msg_voice_wlanP2P As String = "Voice: WLAN Peer to Peer blocking is enabled, this is not recommended if using Voice services on this WLAN:"
    Public Const msg_voice_wlanP2PID = 40032
    Public Const msg_voice_holddown As String = "Voice: WLAN has TKIP as L2 policy, and Hold Down timer is not disabled, this is not recommended, as it may cause voice problems in case of MIC errors introduced by other devices, "
    Public Const msg_voice_holddownID = 40033
    Public Const msg_voice_exclusion As String = "Voice: WLAN has exclusion timer enabled, it is recommended to disable in  voice WLANs to allow faster recovery: "
    Public Const msg_voice_exclusionID = 40034
    Public Const msg_voice_diversity As String = "Voice: AP does not have antenna diversity  enabled. It is recommended to use diversity in all voice deployments, as much as possible in the given RF enviroment. This may not be possible depending on AP model"
    ''' <summary>
    ''' A category-1 warning at 40035, so it reaches the voice list.
    ''' </summary>
    Public Const msg_voice_diversityID = 40035
    Public Const msg_voice_MaxRF As String = "Voice: Max RF bandwidth is not matching the recommended: "
    Public Const msg_voice_MaxRFID = 40036
    Public Const msg_voice_MaxRoaming As String = "Voice: Max reserved roaming bandwidth is not matching the recommended: "
    Public Const msg_voice_MaxRoamingID = 40037
    Public Const msg_voice_TSM As String = "Voice: Traffic Stream Metrics collection is disabled. It is recommended, although not mandatory, to enable it"
    Public Const msg_voice_TSMID = 40038
    Public Const msg_voice_aironet As String = "Voice: Aironet Extensions are disabled, it is recommended to enable them, WLAN: "
    Public Const msg_voice_aironetID = 40039
    Public Const msg_voice_moreplatinum As String = "Voice: More than one WLAN with Platinum level found. Check if this is intentional (for example servicing 7920/7921). Not recommended otherwise"
    Public Const msg_voice_moreplatinumID = 40040
    Public Const msg_voice_highrates As String = "Voice: Depending on your RF coverage, and desired call density, it may be recommended to disable high data rates for voice services (36, 48, 54 mbps)"
    ''' <summary>
    ''' Referenced in the catalogue as msg_voice_highratesid; VB resolves that to this name.
    ''' </summary>
    Public Const msg_voice_highratesID = 40041
    Public Const msg_voice_macfiltering As String = "Voice: Mac filtering in voice WLANs is not recommended due to potential delays on association process/roaming"
    Public Const msg_voice_macfilteringID = 40042
    Public Const msg_voice_DCAPeriodID = 40043
    ''' <summary>
    ''' Category 1 at 40043, with the placeholder left in the stored text.
    ''' </summary>
    Public Const msg_voice_DCAPeriod As String = "Voice: DCA interval is recommended to be {0} hours or higher, to prevent channel changes during working time."
    Public Const msg_voice_12mbpsID = 40044
    Public Const msg_voice_12mbps As String = "Voice: 12 mbps rate should be enabled or mandatory, as it is the default PHY rate for 7921. This can be an issue on 7921 firmware 1.2.1 or later"
    Public Const msg_voice_LBWLANID = 40045
    Public Const msg_voice_LBWLAN As String = "Voice: Load balancing is enabled on the wlan, and globally, this can generate problems on voice services: "
    Public Const msg_voice_LBWLANNoGlobalID = 40046
    Public Const msg_voice_LBWLANNoGlobal As String = "Voice: Load balancing is enabled on the wlan, but globally is disabled. The feature is not active, but for precaution is recommended also to disable on WLAN configuration: "
    Public Const msg_voice_LLMID = 40047
    Public Const msg_voice_LLM As String = "Voice: Low Latency Mac or Voice optimizations, are not supported currently with 802.11n Aps models. This must be disabled"
    Public Const msg_voice_LOWSNRID = 40048
    Public Const msg_voice_LOWSNR As String = "Voice: Percentage of clients with low SNR detected, it may be indication of poor RF coverage or bad roaming in clients"
    Public Const msg_voice_11aID = 40049
    Public Const msg_voice_11a As String = "Voice: If your RF coverage is adequate, it is  advisable to use 11a band for voice deployments, as it offers more channels and less interference than 11b band. A proper site survey should be done first to ensure coverage for 11a band. WLAN: "
    Public Const msg_voice_DTPCID = 40050
    Public Const msg_voice_DTPC As String = "Voice: DTPC should be enabled to help adjust  TX power in client to match AP and prevent half-way voice issues. Found in "
    Public Const msg_voice_SscanDeferTimeID = 40051
    Public Const msg_voice_SscanDeferTime As String = "Voice: Scan defer time should be enabled, ideally with 100ms as defer time. Wlan: "
    Public Const msg_voice_SscanDeferPrioritiesID = 40052
    Public Const msg_voice_SscanDeferPriorities As String = "Voice: Scan defer priorities should contain 5,6. Wlan: "
    ''' <summary>
    ''' 40053. The 240053 entry uses this number plus 200000.
    ''' </summary>
    Public Const msg_voice_CCKMTolleranceID = 40053
    Public Const msg_voice_CCKMTollerance As String = "Voice: CCKM tolerance should be set to 5000 to reduce possible CCKM errors on roaming"
    Public Const msg_voice_RXSOPID = 40054
    Public Const msg_voice_RXSOP As String = "Voice: RX-SOP is in use. This can have sever impact on voice during roaming, not recommended, except for data-only networks"
    Public Const msg_voice_AMPDUID = 40055
    Public Const msg_voice_AMPDU As String = "Voice: A-MPDU aggregation is enabled for either voice or video priorities"
    Public Const msg_voice_AMSDUID = 40056
    ''' <summary>
    ''' 40056, the last voice ID and the end of the voice range.
    ''' </summary>
    Public Const msg_voice_AMSDU As String = "Voice: A-MSDU aggregation  is in use for at least one  priority, and not using fixed WLC code"


    ' MOBILITY
    Public Const msg_mobility_virtualaddress As String = "Mobility: Virtual gateway address is different with  Controller: "
    ''' <summary>
    ''' The first mobility ID and the lower end of its range.
    ''' </summary>
    Public Const msg_mobility_virtualaddressID = 50001
    Public Const msg_mobility_group_name As String = "Mobility: Group Name is different with  Controller: "
    Public Const msg_mobility_group_nameID = 50002
    Public Const msg_mobility_peerdown As String = "Mobility: Peer "
    Public Const msg_mobility_peerdownID = 50003
    Public Const msg_mobility_duplicatedname As String = "Mobility: System name is duplicated with another controller, or the same controller appears twice in the config file"
    Public Const msg_mobility_duplicatednameID = 50004
    Public Const msg_mobility_wrongmac As String = "Mobility: Controller is configured with wrong mac address in controller: "
    Public Const msg_mobility_wrongmacID = 50005
    Public Const msg_mobility_no_local_ref As String = "Mobility: Controller is not referencing itself as <local>"
    Public Const msg_mobility_no_local_refID = 50006
    Public Const msg_mobility_wrong_local_ref As String = "Mobility: Controller is referenced as <local> in controller "
    Public Const msg_mobility_wrong_local_refID = 50007
    Public Const msg_mobility_peer_group As String = "Mobility: Controller has different group name as configured in controller "
    Public Const msg_mobility_peer_groupID = 50008
    Public Const msg_mobility_not_peer As String = "Mobility: Controller is not a configured peer of "
    Public Const msg_mobility_not_peerID = 50009
    Public Const msg_mobility_nomanagement As String = "Mobility: No management interface found!. Probably an incorrect config file"
    ''' <summary>
    ''' 50010 is stored as an ErrorL ParsingError entry but counted in the mobility band.
    ''' </summary>
    Public Const msg_mobility_nomanagementID = 50010
    Public Const msg_mobility_symmetric_not_equal As String = "Mobility: Controllers have different Symmetric Mobility Setting: "
    Public Const msg_mobility_symmetric_not_equalID = 50011
    Public Const msg_mobility_address_missing As String = "Mobility: This controller does not have Multicast Address assigned, but others peers have. Validate that this is intentional, that this is not a mix of different controllers versions, or error in parsing config file"
    Public Const msg_mobility_address_missingID = 50012
    Public Const msg_mobility_address_different As String = "Mobility: Controllers have different Mobility Multicast Address. Validate configuration"
    Public Const msg_mobility_address_differentID = 50013
    Public Const msg_mobility_mdns As String = "Mobility: Multicast address is same as mDNS (224.0.0.251), this may cause problems with Apple Bonjour, iTunes"
    Public Const msg_mobility_mdnsID = 50014
    Public Const msg_mobility_multicast_range As String = "Mobility: Current address is "
    ''' <summary>
    ''' The 50015 entry joins this with msg_mobility_multicast_range2 in a literal.
    ''' </summary>
    Public Const msg_mobility_multicast_rangeID = 50015
    ''' <summary>
    ''' Joined into the 50015 literal after a space.
    ''' </summary>
    Public Const msg_mobility_multicast_range2 As String = ", it is recommended for best practices to use a multicast address on the rage of 239.0.0.0-239.255.255.255, not including for 239.0.0. and 239.128.0.x."
    Public Const msg_mobility_multicast_flood As String = "Mobility: Current selected multicast address ("
    ''' <summary>
    ''' The 50016 entry stores only this first half.
    ''' </summary>
    Public Const msg_mobility_multicast_floodID = 50016
    ''' <summary>
    ''' Not joined into the 50016 entry, which keeps only msg_mobility_multicast_flood.
    ''' </summary>
    Public Const msg_Mobility_multicast_flood2 As String = "), can generate a flood, as it overlaps with local mac address. It is strongly recommended to use one on the rage of 239.0.0.0-239.255.255.255, not including for 239.0.0.x and 239.128.0.x"
    Public Const msg_mobility_symmetric_needed As String = "Mobility: One of the following situations has been found: AAA Override, AP groups, of different  subnetwork across same WLAN between WLCs evaluated. As you may have L3 mobility, for best practices, it is recommended to enable Symmetric mobility if using Voice services, or network core has RPF checks (Antispoofing, FW for example)"
    Public Const msg_mobility_symmetric_neededID = 50017
    Public Const msg_mobility_multicast As String = "Mobility: On 5.0 and above, it is recommended to enable multicast mobility, to optimize Mobility Group traffic"
    ''' <summary>
    ''' 50018, the only category-1 mobility ID. The 250018 entry uses this number plus 200000.
    ''' </summary>
    Public Const msg_mobility_multicastID = 50018
    Public Const msg_mobility_country As String = "Mobility: For RF adjacent controllers, it is necessary that the country selection list match, to permit proper RF grouping. Also for APs redundancy, country mismatch can cause radio disable due to channel errors, Controllers:    "
    Public Const msg_mobility_countryID = 50019
    ''' <summary>
    ''' 50020 ends the mobility range in checkMsgId.
    ''' </summary>
    Public Const msg_mobility_confignotpresentID = 50020
    Public Const msg_mobility_confignotpresent As String = "Mobility: The number of peers is less than the total number of loaded controllers in the config file. It is strongly suggested to load all controllers in the mobility group to enable all possible checks"


    'RF
    Public Const msg_rf_hotAP_b As String = "RF: Hot AP. It is  detected in 802.11b/g radio by "
    ''' <summary>
    ''' The first RF ID and one of the two category-1 RF entries.
    ''' </summary>
    Public Const msg_rf_hotAP_bID = 60001
    Public Const msg_rf_hotAP_a As String = "RF: Hot AP. It is  detected in 802.11a radio by "
    Public Const msg_rf_hotAP_aID = 60002
    Public Const msg_rf_coverage_b As String = "RF: Coverage Profile Failed in radio 2.4Ghz, per controller profile settings"
    Public Const msg_rf_coverage_bID = 60003
    Public Const msg_rf_coverage_a As String = "RF: Coverage Profile Failed in radio 5Ghz, per controller profile settings"
    Public Const msg_rf_coverage_aID = 60004
    Public Const msg_rf_interference_b As String = "RF: Interference Profile Failed in radio 2.4GHz, per controller profile settings"
    Public Const msg_rf_interference_bID = 60005
    Public Const msg_rf_interference_a As String = "RF: Interference Profile Failed in radio 5GHz, per controller profile settings"
    Public Const msg_rf_interference_aID = 60006
    Public Const msg_rf_load_b As String = "RF: Load Profile Failed in radio 2.4GHz, per controller profile settings"
    Public Const msg_rf_load_bID = 60007
    Public Const msg_rf_load_a As String = "RF: Load Profile Failed in radio 5GHz, per controller profile settings"
    Public Const msg_rf_load_aID = 60008
    Public Const msg_rf_noise_b As String = "RF: Noise Profile Failed in radio 2.4GHz, per controller profile settings"
    Public Const msg_rf_noise_bID = 60009
    Public Const msg_rf_noise_a As String = "RF: Noise Profile Failed in radio 5GHz, per controller profile settings"
    Public Const msg_rf_noise_aID = 60010
    Public Const msg_rf_cochannel_b As String = "RF: AP has a neighbor  on same channel for 2.4 Ghz radio, with power "
    Public Const msg_rf_cochannel_bID = 60011
    Public Const msg_rf_cochannel_a As String = "RF: AP has a neighbor  on same channel for 5 Ghz radio, with power "
    Public Const msg_rf_cochannel_aID = 60012
    Public Const msg_rf_adjacentchannel_b As String = "RF: AP on channel {0}, has a neighbor on a side channel for slot {1}  radio, with power "
    ''' <summary>
    ''' The catalogue stores msg_rf_adjacentchannel_b under the literal 60013 rather than this
    ''' constant, so the value is the same either way.
    ''' </summary>
    Public Const msg_rf_adjacentchannel_bID = 60013
    ''' <summary>
    ''' Has no ID of its own, and neither this nor msg_rf_adjacentchannel_a2 is stored in the
    ''' catalogue.
    ''' </summary>
    Public Const msg_rf_adjacentchannel_a As String = "RF: AP on channel "
    ''' <summary>
    ''' Second part of the adjacent-channel text. It is not joined into any catalogue entry.
    ''' </summary>
    Public Const msg_rf_adjacentchannel_a2 As String = " has a neighbor on a side channel for slot 1 radio, channel: "
    ''' <summary>
    ''' This shares 60013 with msg_rf_adjacentchannel_bID.
    ''' </summary>
    Public Const msg_rf_adjacentchannel_aID = 60013 'skipped
    Public Const msg_rf_utilization_a1 As String = "RF: AP has  channel utilization for 2.4 GHz radio "
    ''' <summary>
    ''' Not stored; the 60014 entry keeps the 2.4 GHz text only.
    ''' </summary>
    Public Const msg_rf_utilization_a2 As String = "RF: AP has channel utilization for 5 GHz radio "
    ''' <summary>
    ''' Joined after msg_rf_utilization_a1 and a space in the 60014 literal.
    ''' </summary>
    Public Const msg_rf_utilization_b As String = "higher than a threshold of "
    ''' <summary>
    ''' 60014 carries the joined 2.4 GHz utilization text.
    ''' </summary>
    Public Const msg_rf_utilization_ID = 60014
    Public Const msg_rf_PersistentDevice As String = "RF: AP detected a persistent device with duty cycle higher of {0}, type {1} on band {2}"
    ''' <summary>
    ''' 60015, the last RF ID in the catalogue.
    ''' </summary>
    Public Const msg_rf_PersistentDeviceID = 60015
    Public Const msg_rf_BadCoverage As String = "RF: Most APs (>70%) are on power level 1. This may indicate a poor coverage deployment if APs are on same physical RF area"
    ''' <summary>
    ''' 60016 and 60017 are not added to the catalogue. The RF range in checkMsgId still ends at
    ''' msg_rf_PossibleOffID (60017), so both would pass the ID check.
    ''' </summary>
    Public Const msg_rf_BadCoverageID = 60016
    Public Const msg_rf_PossibleOff As String = "RF: AP detected with 3 or more good neighbors (more than -55), and in lowest power. Evaluate if AP should be turned off or put in monitor mode"
    ''' <summary>
    ''' 60017 is the end of the RF range in checkMsgId.
    ''' </summary>
    Public Const msg_rf_PossibleOffID = 60017

    'MESH
    Public Const msg_mesh_zeroconf As String = "Mesh: 'AP Zero Config' is disabled in network configuration, this can cause problems on mesh environments. Recommended setting is enabled"
    ''' <summary>
    ''' The first mesh ID and the lower end of its range.
    ''' </summary>
    Public Const msg_mesh_zeroconfID = 70001
    Public Const msg_mesh_allowold As String = "Mesh: 'Allow Old Bridging Aps To Authenticate' is enabled in network configuration, this can cause longer AP join times, on mesh environments. Recommended setting is disabled"
    Public Const msg_mesh_allowoldID = 70002
    Public Const msg_mesh_def_secret As String = "Mesh: Bridge Shared Secret is set to the default value, it is recommended to set  a user defined secret on mesh environments"
    Public Const msg_mesh_def_secretID = 70003
    Public Const msg_mesh_RapCount As String = "Mesh: It is recommended to have more than one RAP per BGN for redundancy on sectors with multiple MAPs"
    Public Const msg_mesh_RapCountID = 70004
    Public Const msg_mesh_RapWidth As String = "Mesh: if AP density/channel allocation allows it, it is recommended to use 40 or 80 channel width for backhaul"
    Public Const msg_mesh_RapWidthID = 70005
    Public Const msg_mesh_Auth As String = "Mesh:  it is recommended to use EAP as authentication method for mesh networks"
    Public Const msg_mesh_AuthID = 70006
    Public Const msg_mesh_UNI As String = "Mesh:  Use of UNI-II channels is necessary for some outdoor domains (p. e. ETSI)"
    Public Const msg_mesh_UNIID = 70007
    Public Const msg_mesh_ConfigMismatch As String = "Mesh: configuration is not matching across WLCs. "
    ''' <summary>
    ''' 70008 ends the mesh range and is the only mesh ConfigError entry.
    ''' </summary>
    Public Const msg_mesh_ConfigMismatchID = 70008

    'SPECTRALINK
    Public Const msg_spectralink_loadbalancing As String = "Spectralink: Aggressive load balancing is enabled. Disable if providing Spectralink services"
    ''' <summary>
    ''' The first 80000-band ID and the lower end of its range.
    ''' </summary>
    Public Const msg_spectralink_loadbalancingID = 80001
    Public Const msg_spectralink_arpunicast As String = "Spectralink: ARP unicast is enabled, it must be in disable state, check in network config"
    Public Const msg_spectralink_arpunicastID = 80002
    Public Const msg_spectralink_dtmi As String = "Spectralink: DTIM value should be 2, currently it is "
    Public Const msg_spectralink_dtmiID = 80003
    Public Const msg_spectralink_shortpreamble As String = "Spectralink: Short Preamble should be disabled, check in 802.11b Configuration"
    Public Const msg_spectralink_shortpreambleID = 80004
    Public Const msg_spectralink_lowdatarate As String = "Spectralink: 802.11b datarates lower than 11 mbps  should be disabled. Check in 802.11b Network Configuration"
    Public Const msg_spectralink_lowdatarateID = 80005
    Public Const msg_spectralink_11gspeeds As String = "Spectralink: Depending on phone model, 802.11g datarates should be disabled. Check in spectralink documentation"
    Public Const msg_spectralink_11gspeedsID = 80006
    Public Const msg_spectralink_dtpc As String = "Spectralink: DTPC is not used. Check that phones have matching power to AP config"
    Public Const msg_spectralink_dtpcID = 80007
    Public Const msg_spectralink_multicast_status As String = "Multicast forwarding should be enabled"
    ''' <summary>
    ''' 80008; its text lacks the area prefix that its neighbours have.
    ''' </summary>
    Public Const msg_spectralink_multicast_statusID = 80008
    Public Const msg_spectralink_multicast_mode As String = "Spectralink: Multicast mode should be Multicast"
    Public Const msg_spectralink_multicast_modeID = 80009
    Public Const msg_spectralink_multicast_adress As String = "Spectralink: Multicast address must not be 224.0.1.116"
    Public Const msg_spectralink_multicast_adressID = 80010
    Public Const msg_spectralink_clientcac_1 As String = "Spectralink: SSID "
    ''' <summary>
    ''' The 80011 entry joins this with msg_spectralink_clientcac_2 in a literal.
    ''' </summary>
    Public Const msg_spectralink_clientcac_1ID = 80011
    ''' <summary>
    ''' Joined after its first half in the 80011 literal.
    ''' </summary>
    Public Const msg_spectralink_clientcac_2 As String = " has Client CAC limit disabled, must be enabled"
    Public Const msg_spectralink_wmm_1 As String = "Spectralink: SSID "
    Public Const msg_spectralink_wmm_1ID = 80012
    ''' <summary>
    ''' Joined after its first half in the 80012 literal.
    ''' </summary>
    Public Const msg_spectralink_wmm_2 As String = " has WMM enabled. It should be disabled or optional for Spectralink services"
    Public Const msg_spectralink_broadcast_1 As String = "Spectralink: SSID "
    Public Const msg_spectralink_broadcast_1ID = 80013
    ''' <summary>
    ''' Joined after its first half in the 80013 literal.
    ''' </summary>
    Public Const msg_spectralink_broadcast_2 As String = " has broadcast SSID disabled. It should be enabled for Spectralink services"
    Public Const msg_spectralink_noplatinum As String = "Spectralink: No platinum level SSID found, possible incorrect configuration, or controller not intended for Spectralink support"
    Public Const msg_spectralink_noplatinumID = 80014
    Public Const msg_spectralink_edca As String = "Spectralink: EDCA parameters is not set to spectralink, check 802.11b advanced configuration"
    Public Const msg_spectralink_edcaID = 80015
    Public Const msg_spectralink_noedca As String = "Spectralink: EDCA information, not checked (not visible if not using 4.2 and above), please validate that EDCA is set to spectralink in 802.11b advanced configuration"
    ''' <summary>
    ''' 80016 ends the band's range in checkMsgId.
    ''' </summary>
    Public Const msg_spectralink_noedcaID = 80016
    'VOCERA 
    Public Const msg_vocera_loadbalancing As String = "Vocera: Aggressive load balancing is enabled. Disable if providing Vocera services"
    ''' <summary>
    ''' The first vocera ID and the lower end of its first range.
    ''' </summary>
    Public Const msg_vocera_loadbalancingID = 90001
    Public Const msg_vocera_arpunicast As String = "Vocera: ARP unicast is enabled, it must be in disable state, check in network config"
    Public Const msg_vocera_arpunicastID = 90002
    Public Const msg_vocera_dtmi As String = "Vocera: DTIM value should be 1, currently it is "
    Public Const msg_vocera_dtmiID = 90003
    Public Const msg_vocera_shortpreamble As String = "Vocera: Short Preamble should be disabled, check in 802.11b Configuration"
    ''' <summary>
    ''' 90004 ends the first vocera range in checkMsgId.
    ''' </summary>
    Public Const msg_vocera_shortpreambleID = 90004
    Public Const msg_vocera_11gspeeds As String = "Vocera: 802.11g datarates should be disabled if B1000 badges are in use. Check in 802.11b Network Configuration"
    ''' <summary>
    ''' 90005 is not assigned, and checkMsgId rejects it.
    ''' </summary>
    Public Const msg_vocera_11gspeedsID = 90006
    Public Const msg_vocera_dtpc As String = "Vocera: DTPC should be disabled. Check in 802.11b Network Configuration"
    Public Const msg_vocera_dtpcID = 90007
    Public Const msg_vocera_multicast_status As String = "Vocera: Multicast forwarding must be enabled"
    Public Const msg_vocera_multicast_statusID = 90008
    Public Const msg_vocera_apgroups As String = "Vocera: At least one access point with AP-Groups enabled, if using version before 4.2 this is not recommended"
    Public Const msg_vocera_apgroupsID = 90009
    Public Const msg_vocera_HighTXpower As String = "Vocera: AP has TX power level higher than 14 dBm, not recommended. Current power level: "
    Public Const msg_vocera_HighTXpowerID = 90010
    Public Const msg_vocera_Broadcast As String = "Vocera: WLAN should be marked as Broadcast SSID. Detected platinum SSID: "
    Public Const msg_vocera_BroadcastID = 90011
    Public Const msg_vocera_NoPlatinum As String = "Vocera: No Platinum level WLAN found"
    Public Const msg_vocera_NoPlatinumID = 90012
    Public Const msg_vocera_TPC As String = "Vocera: Recommended TPC threshold is "
    ''' <summary>
    ''' 90013 ends the second vocera range in checkMsgId.
    ''' </summary>
    Public Const msg_vocera_TPCID = 90013
    ''' <summary>
    ''' Not joined into the 90013 entry, which stores only msg_vocera_TPC.
    ''' </summary>
    Public Const msg_vocera_TPC2 As String = ", currently it is "
    ''' <summary>
    ''' Not joined into the 90013 entry either.
    ''' </summary>
    Public Const msg_vocera_TPC3 As String = ". This setting depends on site RF characteristics, adjust only if needed to insure device coverage"
    Public Const msg_vocera_Beacon As String = "Vocera: Beacon interval is different from 100. Please use recommended setting"
    ''' <summary>
    ''' 90015 starts the third vocera range in checkMsgId.
    ''' </summary>
    Public Const msg_vocera_BeaconID = 90015
    Public Const msg_vocera_P2P As String = "Vocera: Peer to Peer blocking is enabled. It must be disabled  globally (4.0) and in  Vocera service WLANs (4.2+)"
    Public Const msg_vocera_P2PID = 90016
    Public Const msg_vocera_DCA As String = "Vocera: Channel selection is marked as Auto, with a timer lower than 12h. Depending on site RF characteristics, it could be advisable to use 12h channel change period"
    Public Const msg_vocera_DCAID = 90017
    Public Const msg_vocera_Version As String = "Vocera: Recommended version must be 4.1.185 or higher, recommended Assurewave certified"
    ''' <summary>
    ''' A category-1 ErrorL entry at 90018, so it reaches the vocera list.
    ''' </summary>
    Public Const msg_vocera_VersionID = 90018
    Public Const msg_vocera_DynamicTPC As String = "Vocera: Transmit Power Control is set as Auto, but the max power level is not restricted to  14 dBm."
    Public Const msg_vocera_DynamicTPCID = 90019
    Public Const msg_vocera_LBWLANNoGlobal As String = "Vocera: Load balancing is enabled on the wlan, but globally is disabled. The feature is not active, but for precaution is recommended also to disable on WLAN configuration: "
    Public Const msg_vocera_LBWLANNoGlobalID = 90020
    Public Const msg_vocera_LBWLAN As String = "Vocera: Load balancing is enabled on the wlan and globally, this can generate problems on voice services: "
    Public Const msg_vocera_LBWLANID = 90021
    Public Const msg_vocera_MulticastMode As String = "Vocera: Multicast forwarding mode should be in use. If APs and WLC management are on different vlans, please make sure multicast routing is properly set on the network infrastructure"
    Public Const msg_vocera_MulticastModeID = 90022
    Public Const msg_vocera_MadatoryRates As String = "Vocera: Only a single basic rate must be enabled"
    Public Const msg_vocera_MadatoryRatesID = 90023
    Public Const msg_vocera_WMM As String = "Vocera: SSID "
    ''' <summary>
    ''' Not joined into the 90024 entry, which stores only the prefix in msg_vocera_WMM.
    ''' </summary>
    Public Const msg_vocera_WMM2 As String = " has WMM enabled. It should be disabled or optional"
    Public Const msg_vocera_WMMID = 90024
    Public Const msg_vocera_DHCPReq As String = "Vocera: SSID "
    ''' <summary>
    ''' Not joined into the 90025 entry, which stores only the prefix in msg_vocera_DHCPReq.
    ''' </summary>
    Public Const msg_vocera_DHCPReq2 As String = " has DHCP required enabled. It must be disabled "
    Public Const msg_vocera_DHCPReqID = 90025
    Public Const msg_vocera_LOWSNR As String = "Vocera: Percentage of clients with low SNR detected, it may be indication of poor RF coverage or bad roaming in clients"
    Public Const msg_vocera_LOWSNRID = 90026
    Public Const msg_vocera_LLM As String = "Vocera: Low Latency Mac or Voice optimizations, are not supported currently with 802.11n Aps models. This must be disabled"
    Public Const msg_vocera_LLMID = 90027
    Public Const msg_vocera_SSID As String = "Vocera: More than 5 WLANs are enabled, depending on AP Group settings, this may generate a high RF utilization"
    Public Const msg_vocera_SSIDID = 90028
    Public Const msg_vocera_ClientExclusion As String = "Vocera: Client exclusion is enabled, this may generate issues on voice wlans if device is excluded. Correct setting may depend on your security policies."
    Public Const msg_vocera_ClientExclusionID = 90029
    Public Const msg_vocera_AW As String = "Vocera: it is recommended to use a AssureWave  tested version"
    ''' <summary>
    ''' Category 1 at 90030, the second vocera entry that reaches the vocera list.
    ''' </summary>
    Public Const msg_vocera_AWID = 90030
    Public Const msg_vocera_SessionTimeout As String = "Vocera:  Session timeout should be 8h or higher to minimize voice disruptions"
    Public Const msg_vocera_SessionTimeoutID = 90031
    Public Const msg_vocera_EAPoL As String = "Vocera:  EAP key retry timer should be minimum 1 second"
    Public Const msg_vocera_EAPoLID = 90032
    Public Const msg_vocera_Rates As String = "Vocera:  Low speed 11b rates (1,2,5.5 mbps)  must be enabled if B1000 badges are in use.  If only  newer badges are in use, this can be ignored"
    ''' <summary>
    ''' 90033 ends the last vocera range.
    ''' </summary>
    Public Const msg_vocera_RatesID = 90033

    '     3. FLEXCONNECT GROUP 100000 - 100999
    'NOTE: Skipped ID's are for those that was messages evaluated on a different category but needed on this one
    'Or merged with other messages
    Public Const msg_FlexGroupUse As String = "Flex: Flex Aps detected, but no flex groups in use"
    ''' <summary>
    ''' The first flex ID and the lower end of its range.
    ''' </summary>
    Public Const msg_FlexGroupUseID = 100001
    Public Const msg_FlexGroupUpgrade As String = "Flex: Efficient AP upgrade is not enabled for Flex group:"
    Public Const msg_FlexGroupUpgradeID = 100002
    Public Const msg_FlexGroupNoVlanAP As String = "Flex: Flex AP without flex group detected"
    Public Const msg_FlexGroupNoVlanAPID = 100003
    Public Const msg_FlexDiffFlexVLAN As String = "AP: It is recommended that the FlexGroup and the AP have the same VLAN configuration."
    ''' <summary>
    ''' The text starts with "AP:", but 100004 puts the entry in the flex band.
    ''' </summary>
    Public Const msg_FlexDiffFlexVLANID = 100004
    Public Const msg_FlexFlexGroupLocalMode As String = "AP: Flexgroup has AP included, but AP is not in Flex or Flex-Mesh mode"
    ''' <summary>
    ''' 100005 ends the flex range and is a ConfigError entry.
    ''' </summary>
    Public Const msg_FlexFlexGroupLocalModeID = 100005

    '     4. BYOD GROUP 110001 - 110999
    'NOTE: Skipped ID's are for those that was messages evaluated on a different category but needed on this one
    'Or merged with other messages
    Public Const msg_BYOD_RadiusNAC As String = "BYOD: Radius NAC should be enabled to allow Radius Change of Authorization between ISE and WLC. WLAN: "
    ''' <summary>
    ''' The first BYOD ID and the lower end of its range.
    ''' </summary>
    Public Const msg_BYOD_RadiusNACID = 110001
    Public Const msg_BYOD_MACFilter As String = "BYOD: MAC filter is recommended to enable. WLAN: "
    Public Const msg_BYOD_MACFilterID = 110002
    Public Const msg_BYOD_AAAOverride As String = "BYOD: AAA override is recommended to enable. WLAN: "
    Public Const msg_BYOD_AAAOverrideID = 110003
    Public Const msg_BYOD_11rConfigured As String = "BYOD: 802.11r is needed for client fast transition. WLAN: "
    Public Const msg_BYOD_11rConfiguredID = 110004
    Public Const msg_BYOD_SessionTimeout As String = "BYOD: Longer session timeout is better for AAA load up to a value of 86400 seconds for 802.1x SSIDs or 65535 seconds for open/CWA SSIDs, shorter is better from security point of view.  Do not leave the session timeout unset as ISE will remove ''inactive sessions'' after 5 days leading to a possible session miss-match between ISE and the WLC for long lasting connections. WLAN: "
    Public Const msg_BYOD_SessionTimeoutID = 110005
    Public Const msg_BYOD_InterimAccounting As String = "BYOD: Interim Accounting should be disabled to prevent unneeded accounting load on ISE Exception is for ISPs, which provide tracking on byte based services. WLAN: "
    Public Const msg_BYOD_InterimAccountingID = 110006
    Public Const msg_BYOD_UserIdleTimeout As String = "BYOD: User Idle Timeout should not be over 300sec. WLAN: "
    Public Const msg_BYOD_UserIdleTimeoutID = 110007
    Public Const msg_BYOD_ClientExclusion As String = "BYOD: Recommended Client Exclusion value with ISE is 180 sec, to prevent misconfigured clients cause intensive radius traffic for ISE. WLAN: "
    Public Const msg_BYOD_ClientExclusionID = 110008
    Public Const msg_BYOD_AggressiveFailover As String = "BYOD: Aggressive failover should be disabled to prevent WLC from pre-maturely mark ISE dead. However is based on customer needs and maybe still needs to be enabled"
    Public Const msg_BYOD_AggressiveFailoverID = 110009
    Public Const msg_BYOD_EAPOLRetries As String = "BYOD: It is recommended to have less than 10 EAPOL Identity Request Retries."
    Public Const msg_BYOD_EAPOLRetriesID = 110010
    Public Const msg_BYOD_EAPOLTimeout As String = "BYOD: It is recommended to have EAPOL Request Timeout less than 3 seconds."
    Public Const msg_BYOD_EAPOLTimeoutID = 110011
    Public Const msg_BYOD_EAPRequestRetries As String = "BYOD: It is recommended to have less than 10 EAP Identity Request Retries."
    Public Const msg_BYOD_EAPRequestRetriesID = 110012
    Public Const msg_BYOD_RF3576 As String = "BYOD: RFC3576 is not enabled on the radius server, please enable it for BYOD deployments. Server IP:"
    ''' <summary>
    ''' 110013 ends the BYOD range.
    ''' </summary>
    Public Const msg_BYOD_RF3576ID = 110013

    '     6. Security (New) GROUP 120001 - 120999
    'NOTE: Skipped ID's are for those that was messages evaluated on a different category but needed on this one
    'Or merged with other messages
    Public Const msg_Security_ManagementWireless As String = "Security: It is recommended to disable Management over wireless for security reasons"
    ''' <summary>
    ''' The first security ID and the lower end of its range.
    ''' </summary>
    Public Const msg_Security_ManagementWirelessID = 120001
    Public Const msg_Security_SecureWeb As String = "Security: HTTPS for management is disabled, it is recommended to always encrypt management connections"
    Public Const msg_Security_SecureWebID = 120002
    Public Const msg_Security_DCAMonitor As String = "Security: It is recommended to monitor all channels for rogue detection. Band:"
    Public Const msg_Security_DCAMonitorID = 120003
    Public Const msg_security_dot1x As String = "Security: No 802.1x WLAN was detected, it is recommended to use proper authentication for security reasons. This may not be applicable on some deployment models"
    Public Const msg_security_dot1xID = 120004
    Public Const msg_security_rogue As String = "Security: No Rogue entries found. If Rogue detection is not enabled, it is recommended for security, check current status"
    Public Const msg_security_rogueID = 120005
    Public Const msg_security_SSH As String = "Security: SSH is disabled, telnet is enabled. it is recommended to use SSH for security reasons"
    ''' <summary>
    ''' 120006. The 320006 entry uses this number plus 200000.
    ''' </summary>
    Public Const msg_security_SSHID = 120006
    Public Const msg_security_Exclusion As String = "Security: Client exclusion not detected on any WLAN. It should be enabled as a general security precaution. "
    Public Const msg_security_ExclusionID = 120007
    Public Const msg_ap_Username As String = "Security:  AP Local credentials to access  point CLI are not configured. For best security practices, it is desirable to configure to Username/passwords to all APs"
    ''' <summary>
    ''' 120008, despite its AP prefix. The 320008 entry uses this number plus 200000.
    ''' </summary>
    Public Const msg_ap_UsernameID = 120008
    Public Const msg_security_CPUACL As String = "Security: it is recommended to set a CPU ACL, to control the management access to the controller"
    Public Const msg_security_CPUACLID = 120009
    Public Const msg_security_MGMTVlanUser As String = "Security: WLAN may be using management vlan. It is recommended to split user traffic from management. WLAN:"
    Public Const msg_security_MGMTVlanUserID = 120010
    Public Const msg_security_APDot1x As String = "Security: if high security is needed, AP should use dot1x authentication towards switch port"
    Public Const msg_security_APDot1xID = 120011
    Public Const msg_security_WiFiDirect As String = "Security: it is recommended to set policy to reject WiFi Direct clients for security purposes. Be aware this will impact association on some smartphone models. WLAN:"
    Public Const msg_security_WiFiDirectID = 120012
    Public Const msg_security_PassLength As String = "Security: Minimum management password length should be 8 or higher"
    Public Const msg_security_PassLengthID = 120013
    Public Const msg_security_PassPolicy As String = "Security: Management Password policy not set: "
    Public Const msg_security_PassPolicyID = 120014
    Public Const msg_security_webmode As String = "Security: HTTP access to management is enabled, it is recommended to only allow https for security reasons"
    Public Const msg_security_webmodeID = 120015
    Public Const msg_Security_SecureWebHigh As String = "Security: High encryption for management is not enabled"
    Public Const msg_Security_SecureWebHighID = 120016
    Public Const msg_Security_WEP As String = "Security: For security reasons, WEP is no longer recommended. WLAN {0} is using WEP."
    Public Const msg_Security_WEPID = 120017
    Public Const msg_Security_LEAP As String = "Security: It is not recommended to have the EAP local policy with LEAP."
    Public Const msg_Security_LEAPID = 120018
    Public Const msg_Security_SSL As String = "Security: SSL is enabled for GUI management access, for security reasons it is recommended not to use it"
    Public Const msg_Security_SSLID = 120019
    Public Const msg_Security_RC4 As String = "Security: RC4 is enabled for GUI management access, for security reasons it is recommended not to use it"
    ''' <summary>
    ''' 120020, the highest security ID and the end of its range, though it is declared after
    ''' 120019.
    ''' </summary>
    Public Const msg_Security_RC4ID = 120020


#Region "IOS 16.10xxx"
    ''' <summary>
    ''' VB string literals have no escape sequences, so the backslash and the n stay in the text as
    ''' two characters.
    ''' </summary>
    Public Const msg_NG_general_APWLANCount As String = "AP: More than 4 SSID per radio. High SSID counts may contribute to higher channel utilization.\n It is advisable to keep the SSID count per radio to the minimum  needed."
    ''' <summary>
    ''' This is 20023 + 200000, the same offset used for every ID in this region except security,
    ''' which uses 120000 + 200000.
    ''' </summary>
    Public Const msg_NG_general_APWLANCountID = 220023

    Public Const msg_NG_general_deferred As String = "General: Controller with non recommended code version. Please go to https://software.example/download for latest version."
    ''' <summary>
    ''' 30001 plus 200000, an Information warning rather than the category-1 entry at 30001.
    ''' </summary>
    Public Const msg_NG_general_deferredID = 230001
    Public Const msg_NG_general_mdns As String = "General: Multicast address is same as mDNS (224.0.0.251), this may cause problems with Apple Bonjour, iTunes."
    ''' <summary>
    ''' 230014 starts the 230014 to 230016 range in checkMsgId.
    ''' </summary>
    Public Const msg_NG_general_mdnsID = 230014
    Public Const msg_NG_general_multicast_range As String = "General: Current address is "
    ''' <summary>
    ''' The 230015 entry joins this with msg_NG_general_multicast_range2 in a literal.
    ''' </summary>
    Public Const msg_NG_general_multicast_rangeID = 230015
    Public Const msg_NG_general_multicast_range2 As String = ". It is recommended for best practices to use a multicast address on the rage of 239.0.0.0-239.255.255.255, not including for 239.0.0. and 239.128.0.x."
    Public Const msg_NG_general_multicast_flood As String = "General: Current selected multicast address ("
    Public Const msg_NG_general_multicast_floodID = 230016
    ''' <summary>
    ''' Joined after msg_NG_general_multicast_flood and a space in the 230016 literal.
    ''' </summary>
    Public Const msg_NG_general_multicast_flood2 As String = "), can generate a flood, as it overlaps with local mac address. It is strongly recommended to use one on the rage of 239.0.0.0-239.255.255.255, not including for 239.0.0.x and 239.128.0.x"
    Public Const msg_NG_general_11bRates As String = "General: Disabling low data rates/11b can help to optimize the channel utilization on the 2.4 band. Depending on RF coverage, or if using legacy clients, this may cause problems. Please validate before enforcing the changes, as this may have important RF dependencies. Refer to 'Radio Resources Management Configuration' for configuration in the deployment guide."
    ''' <summary>
    ''' 230057 starts the 230057 to 230058 range in checkMsgId.
    ''' </summary>
    Public Const msg_NG_general_11bRatesID = 230057
    Public Const msg_NG_general_MulticastMode As String = "General: Multicast unicast mode is suboptimal transport for networks with IPv6, mDNS, etc. Multicast mode is recommended. To use it, you also need multicast routing between WLC and APs. Please refer to 'Multicast Forwarding Mode' in the deployment guide."
    Public Const msg_NG_general_MulticastModeID = 230058
    Public Const msg_NG_general_RadiusTimeout As String = "General: Radius Timeout is recommended to be configured to be 1."
    ''' <summary>
    ''' 230060 has its own single-value case in checkMsgId.
    ''' </summary>
    Public Const msg_NG_general_RadiusTimeoutID = 230060
    Public Const msg_NG_general_EAPReqTimer As String = "General: EAP request timeout larger than 400ms. EAP requests may benefit for faster recovery, and better behavior on bad RF, by using higher counts, lower retry timeout. Please validate on your specific client types before enforcing the changes."
    Public Const msg_NG_general_EAPReqTimerID = 230064
    Public Const msg_NG_general_EAPReqRetries As String = "General: EAP request retries lower than 3. EAP requests may benefit for faster recovery, and better behavior on bad RF, by using higher counts, lower retry timeout. Please validate on your specific client types before enforcing the changes."
    ''' <summary>
    ''' 230065 is matched by the range case that follows the single 230064 case.
    ''' </summary>
    Public Const msg_NG_general_EAPReqRetriesID = 230065
    Public Const msg_NG_general_MinRSSI As String = "General: Minimum rogue RSSI detection threshold should be set to -70 or higher, unless mandated by your security policies."
    ''' <summary>
    ''' 230067 has its own single-value case in checkMsgId.
    ''' </summary>
    Public Const msg_NG_general_MinRSSIID = 230067
    Public Const msg_NG_general_RogueContain As String = "General: At least one Autocontain policy is enabled. Rogue contention has severe impact on client serving time, it should be avoided unless mandated by your security policies."
    Public Const msg_NG_general_RogueContainID = 230069
    Public Const msg_NG_general_AVC As String = "General: AVC visibility is recommended. Please refer to this link for configuration: https://docs.example/avc-deployment-guide.html"
    Public Const msg_NG_general_AVCID = 230070
    Public Const msg_NG_general_FastSSID As String = "General: Fast SSID enabled is recommended for networks that may have Apple IOS client devices."
    Public Const msg_NG_general_FastSSIDID = 230071
    Public Const msg_NG_general_CleanAirEnabled As String = "General: CleanAir detection is highly recommended if your current  AP HW types support the feature."
    ''' <summary>
    ''' 230072 ends the 230069 to 230072 range; the catalogue stores a literal with this same text.
    ''' </summary>
    Public Const msg_NG_general_CleanAirEnabledID = 230072
    Public Const msg_NG_general_BandSelect As String = "General: Band Select is recommended on WLAN for better client experience."
    ''' <summary>
    ''' 230081 starts the 230081 to 230088 range in checkMsgId.
    ''' </summary>
    Public Const msg_NG_general_BandSelectID = 230081
    Public Const msg_NG_general_LoadBalancing As String = "General: Load Balance is recommended on WLAN for better client experience."
    Public Const msg_NG_general_LoadBalancingID = 230082
    Public Const msg_NG_general_DHCPSnooping As String = "General: DHCP Snooping is recommended both globally and on each vlan. Please make sure the dhcp trust is enabled on upstream port of the controller as well."
    Public Const msg_NG_general_DHCPSnoopingID = 230083
    Public Const msg_NG_general_RadiusLoadBalance As String = "General: Radius load balancing is recommended for better performance."
    Public Const msg_NG_general_RadiusLoadBalanceID = 230084
    Public Const msg_NG_general_Webauth As String = "General: If Web authentication is configured, a corresponding parameter map is recommended to be configured."
    Public Const msg_NG_general_WebauthID = 230085
    Public Const msg_NG_general_WebauthParameterMap As String = "General: Web authentication parameter is not configured correctly."
    Public Const msg_NG_general_WebauthParameterMapID = 230086
    Public Const msg_NG_general_ConcurrentLogin As String = "General: Max Concurrent Logins for a user name is recommended to be configured. The recommended value is 5."
    Public Const msg_NG_general_ConcurrentLoginID = 230087
    Public Const msg_NG_general_StrongPassword As String = "General: Strong password policy is recommended."
    ''' <summary>
    ''' 230088 ends that range; 230089 has no constant.
    ''' </summary>
    Public Const msg_NG_general_StrongPasswordID = 230088
    Public Const msg_NG_general_SNMPv3 As String = "General: SNMPv3 is recommended to be configured."
    ''' <summary>
    ''' 230090 starts the last 230000 range in checkMsgId.
    ''' </summary>
    Public Const msg_NG_general_SNMPv3ID = 230090
    Public Const msg_NG_general_RogueTransientTime As String = "General: Rogue min transient time is recommended to be configured 1200."
    Public Const msg_NG_general_RogueTransientTimeID = 230091
    Public Const msg_NG_general_ClientExclusion As String = "General: It is recommended that all the client exclusion policies are enabled."
    Public Const msg_NG_general_ClientExclusionID = 230092
    Public Const msg_NG_general_DHCPBootPBroadcast As String = "General: It is recommended that bootP broadcast dhcp snooping is enabled."
    ''' <summary>
    ''' 230093 ends the last 230000 range and is a ConfigError warning.
    ''' </summary>
    Public Const msg_NG_general_DHCPBootPBroadcastID = 230093

    Public Const msg_NG_Voice_Voice24ACM As String = "Voice: ACM and SIP is recommended to be configured."
    ''' <summary>
    ''' 240015 has its own case in checkMsgId.
    ''' </summary>
    Public Const msg_NG_Voice_Voice24ACMID = 240015
    Public Const msg_NG_voice_noplatinum As String = "Voice: No platinum level SSID is found. Voice checks could not complete. Ensure you have the voice SSID configured with Platinum QoS."
    Public Const msg_NG_voice_noplatinumID = 240023
    Public Const msg_NG_voice_SIPSnooping As String = "Voice: SIP snooping is recommended if SIP calling is required."
    ''' <summary>
    ''' The constant name ends in _ID; the catalogue uses the same name for 240053.
    ''' </summary>
    Public Const msg_NG_voice_SIPSnooping_ID = 240053

    Public Const msg_NG_mobility_multicast As String = "Mobility: it is recommended to enable multicast mobility to optimize Mobility Group traffic."
    ''' <summary>
    ''' 250018, the single entry counted by ngwcMobilityMsgs.
    ''' </summary>
    Public Const msg_NG_mobility_multicastID = 250018
    Public Const msg_NG_ap_Username As String = "AP: Local credentials to access  point CLI are not configured. For best security practices, it is desirable to configure to Username/passwords to all APs."
    ''' <summary>
    ''' This is 120008 + 200000, so it falls in the 320000 band, not the 220000 AP band.
    ''' </summary>
    Public Const msg_NG_ap_UsernameID = 320008

    Public Const msg_NG_general_SSHv2 As String = "General: SSH support is recommended to be configured."
    ''' <summary>
    ''' This is 120006 + 200000. Together with 320008 it makes the two entries counted by ngwcMsgs.
    ''' </summary>
    Public Const msg_NG_general_SSHv2ID = 320006

#End Region
#End Region

End Module
