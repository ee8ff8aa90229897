' Holds one controller's configuration and status values as public fields, plus a small MeshSector
' record; neither class does any parsing or checking of its own. The controller constructor sets
' up the starting state: counters become 0, many strings become empty, a group of retry, timeout
' and interval fields become -1, the fixed-size Integer arrays are allocated, and the collections
' and BestPractices category lists are created. Other code then writes the fields directly. Two
' serialization paths apply: NonSerialized drops a few arrays and the APs list from runtime
' formatters, while the ShouldSerialize functions return False so that XmlSerializer skips the
' members they name.
Imports System.Collections.Generic

''' <summary>
''' Serializable lets runtime formatters write every field not marked NonSerialized. For a whole
''' object graph to be written, the contained types such as wlan, ClientState, CPU and stats must
''' also be serializable.
''' </summary>
<Serializable()> _
Public Class controller
    Public FileDate As String
    Public APssorted As Boolean
    Public apgroups As Boolean
    Public Temperature As Integer
    ''' <summary>
    ''' Both names in this declaration are Strings. The constructor sets only Version to empty, so
    ''' FUS starts as Nothing.
    ''' </summary>
    Public Version, FUS As String
    ''' <summary>
    ''' These lists are created at declaration, so they exist as soon as an instance is built and
    ''' callers can Add to them without a Nothing check.
    ''' </summary>
    Public ClientStates As New List(Of ClientState)
    Public CPUsUsage As New List(Of CPU)
    Public Tasks As New List(Of Task)
    Public Name As String
    Public VPNCard As Boolean
    ''' <summary>
    ''' Microsoft.VisualBasic.Collection is 1-based, so the first item added is Item(1). The List
    ''' fields in this class are 0-based.
    ''' </summary>
    Public interfaces As New Collection
    ''' <summary>
    ''' As New on a shared declaration gives MobilityPeers and ports separate Collection instances,
    ''' not one shared object.
    ''' </summary>
    Public MobilityPeers, ports As New Collection
    Public LoadBalancing As Boolean
    Public ARPUnicast As Boolean
    Public AAAOverride As Boolean
    Public LWAPPTransportMode As String
    Public MulticastStatus, BroadcastStatus As Boolean
    Public MulticastMode, MulticastAddress As String
    Public ManagementInterfaceIndex As Integer
    Public FastSSID As Boolean
    Public APCount As Integer
    Public UserIdleTimeout As Integer
    Public SecureWeb, SecureWebHigh, SecureWebRC4, SecureWebSSL2, WebMode As Boolean
    Public FileName As String
    Public LinkLocal As Boolean
    Public ManagementIPv6 As String
    Public WebAuthCaptiveBypass, WebAuthProxyRedirect, WebAuthSecureRedirect As Boolean
    Public IPv6MulticastMode, IPv6MulticastAddress As String
    Public IPv6 As Boolean
    Public Peer2PeerBlock As Boolean
    Public MobilityMulticastMode, MobilityMulticastAddress, MobilitySymmetricMode, MobilityProtocol As String
    Public DHCPServers As New List(Of DHCPServer)
    Public GlobalAPUsername As String
    Public BridgeSharedSecret As String
    Public AllowOld, APZeroConfig As Boolean
    Public BridgeSecurityMode As String
    Public MeshBackhaulRRM, MeshBHRRM, MeshAggressiveDCA, MeshAutoRF As Boolean
    Public Incomplete As Boolean
    ''' <summary>
    ''' Created at declaration, but ShouldSerializemessagesEnh keeps it out of XML output.
    ''' </summary>
    Public messagesEnh As New MessagesEnh
    Public MobilityGroup As String
    Public RFGroup As String
    Public MobilityMembers As Integer
    Public MobilitySecurityMode As Boolean
    Public LocalCount As Integer
    Public Reapcount As Integer
    Public HReapcount As Integer
    Public MonitorCount As Integer
    Public RogueDetectCount As Integer
    Public SnifferCount As Integer
    Public BridgeCount As Integer
    Public TotalAPs As Integer

    Public APDisabledCount As Integer
    Public AutoRFChannelCount2 As Integer
    Public AutoRFPowerCount2 As Integer
    Public AutoRFChannelCount5 As Integer
    Public AutoRFPowerCount5 As Integer
    Public ManualPowerCount2 As Integer
    Public ManualChannelCount2 As Integer
    Public ManualPowerCount5 As Integer
    Public ManualChannelCount5 As Integer
    Public RadioDisabledCount2 As Integer
    Public RadioDisabledCount5 As Integer
    Public RadioDownCount2 As Integer
    Public RadioDownCount5 As Integer
    Public WLANs As New List(Of wlan)
    ''' <summary>
    ''' Both dictionaries start empty. Dictionary.Add throws on a duplicate key, while assigning
    ''' through the indexer overwrites the existing value.
    ''' </summary>
    Public WLANsDictionary As New Dictionary(Of Integer, Integer)
    Public WLANsProfileNames As New Dictionary(Of String, Integer)
    Public RLANs, GuestLANs As Boolean
    Public Network80211b, Network80211g, Network80211bN As Boolean
    Public BRate1mbps, BRate2mbps, BRate5mbps, BRate6mbps, BRate9mbps, BRate11mbps, BRate12mbps, BRate18mbps As String
    Public BRate24mbps, BRate36Mbps, BRate48mbps, BRate54Mbps As String
    Public BeaconInterval80211b, DTMI80211b As Integer
    Public DTPC80211b, DTPC80211a As Boolean
    Public VoiceACM80211b As Boolean
    Public VoiceMaxBandwidth80211b, VoiceReservedBandwidth80211b As Integer
    Public ShortPreamble, bEdca As String
    Public TSM11b, VoiceSIPCAC80211b As Boolean
    Public ChannelSelectionMode80211b As String
    Public ChannelSelectionInterval80211b As Integer
    Public PowerAssignamentMode80211b As String
    Public PowerAssignamentInterval80211b As Integer
    Public CoverageThreshold80211b As Integer
    Public CoverageClients80211b As Integer
    Public PowerThreshold80211b As Integer
    Public DCA11bCalcNoise, DCA11bCalcInterference, DCA11bCalcDeviceAware, DCA11bCalcLoad As Boolean
    Public DCA11bAllowedChannels As String
    Public MonitorChannels11b As String
    Public Network80211a, Network80211ac, Network80211aN As Boolean
    Public ARate6mbps, ARate9mbps, ARate12mbps As String
    Public ARate18mbps, ARate24mbps, ARate36Mbps, ARate48mbps, ARate54Mbps As String
    Public BeaconInterval80211a, DTMI80211a As Integer
    Public VoiceACM80211a As Boolean
    Public VoiceMaxBandwidth80211a, VoiceReservedBandwidth80211a As Integer
    Public aEdca As String
    Public TSM11a, VoiceSIPCAC80211a As Boolean
    Public ChannelSelectionMode80211a As String
    Public ChannelSelectionInterval80211a As Integer
    Public PowerAssignamentMode80211a As String
    Public PowerAssignamentInterval80211a As Integer
    Public CoverageThreshold80211a As Integer
    Public CoverageClients80211a As Integer
    Public PowerThreshold80211a As Integer
    Public ChannelWidth11a As String
    Public DCA11aCalcNoise, DCA11aCalcInterference, DCA11aCalcDeviceAware, DCA11aCalcLoad As Boolean
    Public DCA11aAllowedChannels As String
    Public MonitorChannels11a As String
    Public SerialNumber As String
    Public ClientCount As Integer
    Public UPtime As String
    Public EarliestAPJoinTime As String
    Public Model As String
    Public Feature1250 As Boolean
    Public FeatureAPBackup As Boolean
    Public FeatureAPSyslog As Boolean
    Public FeatureHreapRadius As Boolean
    Public FeatureLocalPeap As Boolean
    Public FeatureLocalLeap As Boolean
    Public FeatureIPv6 As Boolean
    Public FeatureWMMMixed As Boolean
    Public VoiceOptimization11b, VoiceOptimization11a As Boolean
    Public LoadBasedCACa, LoadBasedCACb As Boolean
    Public IGMPSnooping As Boolean
    Public MLDSnooping As Boolean
    Public FeaturePeer2PeerBlock As Boolean
    Public FeatureAPTelnet As Boolean
    Public FeatureAPSSH As Boolean
    Public FeatureDTIMperWLAN As Boolean
    Public Feature40MHzAutoRF As Boolean
    Public APJoinPriority As Boolean
    Public FeatureAPDot1x As Boolean
    Public Fips As Boolean
    Public FeatureMultipleCountry As Boolean
    Public FeatureWiredGuest As Boolean
    Public FeatureMFP As Boolean
    Public ExpeditedBandwidth11a As Boolean
    Public ExpeditedBandwidth11b As Boolean
    Public FeatureDCAUpdateInterval As Boolean
    Public FeatureLocalEAP As Boolean
    Public Feature1140AP, Feature11n As Boolean
    Public FeatureTCPMSS As Boolean
    Public FeatureRXSOP As Boolean
    Public FeatureLB As Boolean
    Public FeatureFlexLS As Boolean
    Public FeaturePerWLANCHD As Boolean
    Public AuthorizeAP, AuthorizeLSC As Boolean
    Public AllowAPLSC As Boolean
    Public FeatureHREAP100Users As Boolean
    Public FeatureHREAPLearnIP As Boolean
    ''' <summary>
    ''' These are declared without New, but the constructor creates all five, so they are empty
    ''' rather than Nothing after construction. The same holds for ApGroupsList, RFGroup11a,
    ''' RFGroup11b, RFProfiles, MCSRates11a and MCSRates11b.
    ''' </summary>
    Public RadiusAuthServers As Microsoft.VisualBasic.Collection
    Public RadiusAccServers As Microsoft.VisualBasic.Collection
    Public TacacsAuthServers As Microsoft.VisualBasic.Collection
    Public TacacsAuthoServers As Microsoft.VisualBasic.Collection
    Public TacacsAccServers As Microsoft.VisualBasic.Collection
    Public CountryList As String
    ''' <summary>
    ''' NonSerialized removes these arrays from runtime serialization. A copy restored by such a
    ''' formatter has them as Nothing, because those formatters do not call the constructor that
    ''' sizes them.
    ''' </summary>
    <NonSerialized()> Public PowerCount(,) As Integer
    ''' <summary>
    ''' Every name in this declaration is a one-dimensional Integer array. Their bounds are set only
    ''' by the ReDim statements in the constructor.
    ''' </summary>
    <NonSerialized()> Public ChannelB(), ChannelA(), ClientSignalStregthA(), ClientSignalStregthB(), ClientSNRA(), ClientSNRB() As Integer
    Public maxAPs As Integer
    Public IPBinding As Boolean
    Public ApGroupsList As Microsoft.VisualBasic.Collection
    Public maxTXPower80211b As Integer
    Public minTXPower80211b As Integer
    Public maxTXPower80211a As Integer
    Public minTXPower80211a As Integer
    Public CleairDevice As Boolean
    Public EAPIDRequestRetries As Integer
    Public EAPIDRequestTimeout As Integer
    Public EAPRequestRetries As Integer
    Public EAPRequestTimeout As Integer
    Public EAPoLRetries As Integer
    Public EAPoLTimeout As Integer
    Public IntervalCoverage11b As Integer
    Public IntervalLoad11b As Integer
    Public IntervalNoise11b As Integer
    Public IntervalSignal11b As Integer
    Public IntervalCoverage11a As Integer
    Public IntervalLoad11a As Integer
    Public IntervalNoise11a As Integer
    Public IntervalSignal11a As Integer
    Public NeighborTimeoutFactor11b As Integer
    Public NeighborTimeoutFactor11a As Integer
    Public NeighborReportInterval11b As Integer
    Public NeighborReportInterval11a As Integer
    Public LoadBalancingWindow As Integer
    Public RFGroup11a As Microsoft.VisualBasic.Collection
    Public RFGroup11b As Microsoft.VisualBasic.Collection
    Public BIA As String
    Public ManagementIP As String
    Public RadiusVendorIDCompatibility As Boolean
    Public RadiusCallStationIDCase As String
    Public RadiusCallStationIDType As String
    Public RadiusCallStationIDTypeAuth As String
    Public RadiusAggressiveFailover As Boolean
    Public RadiusKeywrap As Boolean
    Public RadiusFallBackTestMode As String
    Public RadiusFallbackUsername As String
    Public RadiusFallbackInterval As Integer
    Public RadiusMacDelimiterAccounting As String
    Public RadiusMacDelimiterAuth As String
    Public RadiusExtendedSourcePortsSupport As Boolean
    Public RadiusAuthenticationFramedMTU As Integer

    Public RFProfiles As Microsoft.VisualBasic.Collection

    Public ClientHighSNRControllerB As Integer
    Public ClientLowSNRControllerB As Integer
    Public ClientLowRSSIControlerB As Integer
    Public ClientHighRSSIControlerB As Integer

    Public ClientHighSNRControllerA As Integer
    Public ClientLowSNRControllerA As Integer
    Public ClientLowRSSIControlerA As Integer
    Public ClientHighRSSIControlerA As Integer

    Public MCSRates11a As Microsoft.VisualBasic.Collection
    Public MCSRates11b As Microsoft.VisualBasic.Collection
    Public WebauthRadius As String

    Public WebauthCustomURL As String
    Public webauthAuthType As String
    Public webauthExternalURL As String
    Public webauthlogoutPopUp As Boolean
    Public InterfaceGroups As New List(Of Interfacegroup)
    Public RedundancyMode As String
    Public RedundancyState As String
    Public RedudancyPeerState As String
    Public RedudancyLocalState As String
    Public RedudancyManagementIP As String
    Public RedudancyPeerManagementIP As String
    Public RedudancyPortIP As String
    Public RedudancyPeerPortIP As String
    Public RedundancyGWDetection As Boolean
    Public AutoInmune As Boolean
    Public AutoInmuneWIPS As Boolean
    Public ExclusionAssociation As Boolean
    Public ExclusionAuthentication As Boolean
    Public Exclusion8021x As Boolean
    Public ExclusionIPTheft As Boolean
    Public ExclusionWebauth As Boolean
    Public ExclusionAAATries As Integer
    Public LegacyIDS As Boolean
    Public TimeSync As Boolean
    Public GlobalInfMFP As Boolean
    Public MessagesHighCount As Integer
    Public MessagesLowCount As Integer
    Public MessagesMediumCount As Integer

    Public RogueDetectionSecurityLevel As String
    Public RogueonWireContain As Boolean
    Public RogueoOwnSSIDContain As Boolean
    Public RogueClientContain As Boolean
    Public RogueTimeout As Integer
    Public RogueReportInterval As Integer
    Public RogueMinRSSI As Integer
    Public RogueEntries As Integer
    Public RogueDetectionClientThreshold As Integer
    Public RogueDetectionTrasientInterval As Integer
    Public RogueAdHocDetect As Boolean
    Public RogueAdHocContain As Boolean
    Public RogueAdHocEntries As Integer
    Public RogueClientAAA As Boolean
    Public RogueClientMSE As Boolean
    Public RogueClientEntries As Integer
    Public RLDP As String
    Public RLDPScheduleConfig As Boolean
    Public RLDPSchedulingOp As Boolean
    Public RLDPRetry As Integer
    Public RogueValidateAPAgainstAAA As Boolean
    Public RogueAPAAAValidationInterval As Integer

    Public CleanAir11b As Boolean
    Public AirQualityReporting11b As Boolean
    Public AirQualityReportingPeriod11b As Integer
    Public AirQualityAlarms11b As Boolean
    Public InterferenceDeviceReporting11b As Boolean
    Public CleanAirEDRRM11b As Boolean
    Public CleanAirEDRRMSensitivity11b As String
    Public CleanAirEDRRMThreshold11b As Integer
    Public CleanAirPDAState11b As Boolean
    Public CleanAirPDAPropagation11b As Boolean
    Public CleanAirRogueContribution11b As Boolean
    Public CleanAirRogueDutyCycleThreshold11b As Integer
    Public CleanAir11a As Boolean
    Public AirQualityReporting11a As Boolean
    Public AirQualityReportingPeriod11a As Integer
    Public AirQualityAlarms11a As Boolean
    Public InterferenceDeviceReporting11a As Boolean
    Public CleanAirEDRRM11a As Boolean
    Public CleanAirEDRRMSensitivity11a As String
    Public CleanAirEDRRMThreshold11a As Integer
    Public CleanAirPDAState11a As Boolean
    Public CleanAirPDAPropagation11a As Boolean
    Public CleanAirRogueContribution11a As Boolean
    Public CleanAirRogueDutyCycleThreshold11a As Integer

    ''' <summary>
    ''' The constructor creates both objects, but their ShouldSerialize functions keep them out of
    ''' XML output.
    ''' </summary>
    Public stats As stats
    Public BestPractices As BestPractices
    Public SSH As Boolean
    Public Telnet As Boolean
    Public ManagementOverWireless As Boolean
    Public DHCPPRoxy As Boolean
    Public CPUACL As String
    Public StrongPasswordCheck As Boolean
    Public StrongPasswordUsername As Boolean
    Public StrongPasswordCase As Boolean
    Public StrongPasswordDefault As Boolean
    Public StrongPasswordConsecutive As Boolean
    Public StrongPasswordMinLength As Integer
    Public StrongPasswordManagementLock As Boolean
    Public StrongPasswordSNMPLock As Boolean
    Public MeshSectors As New Microsoft.VisualBasic.Collection
    Public FlexGroups As New Microsoft.VisualBasic.Collection

    ''' <summary>
    ''' APs is excluded from both paths: NonSerialized covers runtime formatters and
    ''' ShouldSerializeAPs covers XmlSerializer. Its New initializer runs as part of construction,
    ''' so a copy restored by a runtime formatter gets no list.
    ''' </summary>
    <NonSerialized()> Public APs As New List(Of Integer)
    Public CheckExpirationSSC As Boolean
    Public CheckExpirationMIC As Boolean

    Public band As GroupSlotStats()
    Public AggregationSchedulerA As Boolean
    Public AggregationSchedulerB As Boolean
    ''' <summary>
    ''' mDNSProfiles, mDNSServices and WebPortalServerStats have no New here and are not created by
    ''' the constructor, so they are Nothing until assigned.
    ''' </summary>
    Public mDNSProfiles As List(Of mDNSProfile)
    Public mDNSServices As List(Of mDNSService)
    Public mDNS As Boolean
    Public mDNSSnooping As Boolean
    Public index As Integer
    Public RAID As Boolean
    Public RAIDStatusDrive0 As String
    Public RAIDStatusDrive1 As String
    Public oldRAIDStatus As String
    Public hotspot As Hotspot
    Public PwrSupply1 As String
    Public PwrSupply2 As String
    Public NTPPollingInterval As Int32
    Public NTP As New List(Of NTP)
    Public SSHCipherOption As Boolean
    Public WebPortalServerStats As Microsoft.VisualBasic.Collection
    Public NetworkProfile As Boolean
    Public TimeInfo As SystemTimeInformation
    Public LastTime11a As Integer
    Public LastTime11b As Integer
    Public LastRunTime11a As Integer
    Public LastRunTime11b As Integer
    Public EmergencyImgVersion As String
    ''' <summary>
    ''' Starts empty. Add with a model string already present throws, so repeated keys need the
    ''' indexer or a ContainsKey check.
    ''' </summary>
    Public APModels As New Dictionary(Of String, Integer)
    Public TPCMode11a As String
    Public TPCMode11b As String
    Public CapwapMode As String
    Public APList As New Microsoft.VisualBasic.Collection

    Public FRAState As Boolean
    Public FRASensitivity As String
    Public FRAInterval As String

    Public MBUFMax As Integer
    Public MBUFFree As Integer
    Public MBUFInUse As Integer

    Public MemoryTotal As Integer
    Public MemoryFree As Integer
    Public MemoryFreePercent As Integer
    Public MemoryCache As Integer
    Public IPCQueues As New List(Of IPCQueue)
    Public ARPMaxEntriesSwitchdriver As Integer
    Public ARPSwitchdriver As Integer
    Public ARPKernel As Integer
    Public ARPMaxEntriesKernel As Integer
    Public TimersTotal As Integer
    Public TimersAllocated As Integer
    Public TimersPeak As Integer
    Public TimersAllocFailures As Integer
    Public PMKCacheEntries As Integer
    Public PMKTotal As Integer
    Public APbundle As String

    ''' <summary>
    ''' Each of the four names gets its own empty list.
    ''' </summary>
    Public AMPDU11a As New List(Of Aggregation)
    Public AMPDU11b As New List(Of Aggregation)
    Public AMSDU11a As New List(Of Aggregation)
    Public AMSDU11b As New List(Of Aggregation)

    ''' <summary>
    ''' Each ShouldSerialize function follows the naming pattern XmlSerializer checks before writing
    ''' a member. Returning False keeps APssorted, apgroups, Name, VPNCard, messagesEnh, PowerCount,
    ''' ChannelB, ChannelA, stats, BestPractices, APs and band out of XML. The suffix must match the
    ''' member name, so renaming a field without renaming its function puts that field back into the
    ''' XML. NonSerialized has no effect on XmlSerializer, so these functions alone keep PowerCount,
    ''' ChannelA, ChannelB and APs out of XML. The ClientSignalStregth and ClientSNR arrays have no
    ''' function here and are written.
    ''' </summary>
    Public Function ShouldSerializeAPssorted() As Boolean
        Return False
    End Function
    Public Function ShouldSerializeapgroups() As Boolean
        Return False
    End Function
    Public Function ShouldSerializeName() As Boolean
        Return False
    End Function
    Public Function ShouldSerializeVPNCard() As Boolean
        Return False
    End Function
    Public Function ShouldSerializemessagesEnh() As Boolean
        Return False
    End Function
    Public Function ShouldSerializePowerCount() As Boolean
        Return False
    End Function
    Public Function ShouldSerializeChannelB() As Boolean
        Return False
    End Function
    Public Function ShouldSerializeChannelA() As Boolean
        Return False
    End Function
    Public Function ShouldSerializestats() As Boolean
        Return False
    End Function
    Public Function ShouldSerializeBestPractices() As Boolean
        Return False
    End Function
    Public Function ShouldSerializeAPs() As Boolean
        Return False
    End Function
    Public Function ShouldSerializeband() As Boolean
        Return False
    End Function

    ''' <summary>
    ''' Public and parameterless, which XmlSerializer needs in order to create an instance while
    ''' reading. Fields this constructor does not name keep Visual Basic defaults of 0, False or
    ''' Nothing. Strings such as FUS, FileName, ManagementIPv6 and LWAPPTransportMode therefore
    ''' start as Nothing rather than empty, and need a Nothing check before string methods are
    ''' called on them.
    ''' </summary>
    Public Sub New()
        HReapcount = 0
        Reapcount = 0
        MonitorCount = 0
        SnifferCount = 0
        LocalCount = 0
        RogueDetectCount = 0
        BridgeCount = 0
        ManualPowerCount2 = 0
        ManualChannelCount2 = 0
        AutoRFChannelCount2 = 0
        AutoRFPowerCount2 = 0

        ManualPowerCount5 = 0
        ManualChannelCount5 = 0
        AutoRFChannelCount5 = 0
        AutoRFPowerCount5 = 0

        APDisabledCount = 0
        RadioDisabledCount2 = 0
        RadioDisabledCount5 = 0
        FastSSID = False
        ' Strings set to empty here can be compared or measured straight after construction
        ' without a Nothing check.
        Name = ""
        AllowOld = False
        ARPUnicast = False
        apgroups = False
        Temperature = 0
        RFGroup = ""
        MobilityGroup = ""
        BridgeSharedSecret = ""
        aEdca = ""
        bEdca = ""
        SerialNumber = ""
        Model = ""
        Version = ""
        ClientCount = 0
        Feature1250 = False
        UPtime = ""
        EarliestAPJoinTime = ""
        FeatureHreapRadius = False
        FeatureAPBackup = False
        Feature1250 = False
        FeatureAPSyslog = False
        FeatureLocalPeap = False
        FeatureLocalEAP = False
        FeatureIPv6 = False
        FeatureWMMMixed = False
        VoiceOptimization11b = False
        VoiceOptimization11a = False
        LoadBasedCACa = False
        LoadBasedCACb = False
        IGMPSnooping = False
        FeaturePeer2PeerBlock = False
        FeatureAPTelnet = False
        FeatureAPSSH = False
        FeatureDTIMperWLAN = False
        Feature40MHzAutoRF = False
        APJoinPriority = False
        FeatureAPDot1x = False
        Fips = False
        FeatureMultipleCountry = False
        FeatureWiredGuest = False
        FeatureMFP = False
        ExpeditedBandwidth11a = False
        ExpeditedBandwidth11b = False
        FeatureDCAUpdateInterval = False
        Feature1140AP = False
        FeatureLocalEAP = False
        FeaturePerWLANCHD = False
        FeatureHREAP100Users = False
        FeatureRXSOP = False

        RadiusAuthServers = New Microsoft.VisualBasic.Collection
        RadiusAccServers = New Microsoft.VisualBasic.Collection
        TacacsAuthServers = New Microsoft.VisualBasic.Collection
        TacacsAuthoServers = New Microsoft.VisualBasic.Collection
        TacacsAccServers = New Microsoft.VisualBasic.Collection

        CountryList = ""

        CoverageClients80211b = 0
        CoverageClients80211a = 0
        ChannelSelectionMode80211a = ""
        ChannelSelectionMode80211b = ""
        CoverageThreshold80211a = 0
        CoverageThreshold80211b = 0
        ' The only string in the constructor given a non-empty starting value.
        MobilityProtocol = "Flat"

        ' ReDim takes upper bounds, not counts. PowerCount becomes 3 by 9 (27 cells), ChannelA has
        ' 30 elements (0 to 29) and ChannelB has 15 (0 to 14), all starting at zero.
        ReDim PowerCount(2, 8), ChannelA(29), ChannelB(14)
        ' Each signal-strength array gets 8 slots (0 to 7), and on the next line each SNR array
        ' gets 11 slots (0 to 10). An index past these bounds throws IndexOutOfRangeException.
        ReDim ClientSignalStregthA(7), ClientSignalStregthB(7)
        ReDim ClientSNRA(10), ClientSNRB(10)
        maxAPs = 0
        IPBinding = False

        ApGroupsList = New Microsoft.VisualBasic.Collection

        '*********************************************************************
        'MaxTxPower from all wlan for 11b
        maxTXPower80211b = 0
        minTXPower80211b = 0
        '*********************************************************************
        maxTXPower80211a = 0
        minTXPower80211a = 0
        ' Incomplete starts False. Only code that changes it can mark the record as incomplete.
        Incomplete = False
        AAAOverride = False
        LoadBalancing = False
        CleairDevice = False
        ' These retry and timeout fields start at -1 instead of 0, so a value still at -1 can be
        ' told apart from a zero that was really assigned. Averaging or comparing them without
        ' excluding -1 would count the default as data.
        EAPIDRequestRetries = -1
        EAPIDRequestTimeout = -1

        EAPRequestRetries = -1
        EAPRequestTimeout = -1

        EAPoLRetries = -1
        EAPoLTimeout = -1

        ' The same -1 starting value applies to all eight interval fields and to
        ' LoadBalancingWindow below.
        IntervalCoverage11b = -1
        IntervalLoad11b = -1
        IntervalNoise11b = -1
        IntervalSignal11b = -1
        IntervalCoverage11a = -1
        IntervalLoad11a = -1
        IntervalNoise11a = -1
        IntervalSignal11a = -1

        LoadBalancingWindow = -1

        FeatureLB = False
        FeatureFlexLS = False
        APssorted = False
        RFGroup11b = New Microsoft.VisualBasic.Collection
        RFGroup11a = New Microsoft.VisualBasic.Collection
        BIA = ""
        ManagementIP = ""
        RadiusAggressiveFailover = False
        RadiusCallStationIDCase = ""
        RadiusCallStationIDType = ""
        ' Unlike the -1 fields above, RadiusFallbackInterval starts at 0, so an unset value looks
        ' the same as an assigned zero.
        RadiusFallbackInterval = 0
        RadiusFallBackTestMode = ""
        RadiusFallbackUsername = ""
        RadiusKeywrap = False
        RadiusMacDelimiterAccounting = ""
        RadiusMacDelimiterAuth = ""
        RadiusVendorIDCompatibility = False
        RFProfiles = New Microsoft.VisualBasic.Collection

        MCSRates11a = New Microsoft.VisualBasic.Collection
        MCSRates11b = New Microsoft.VisualBasic.Collection
        BroadcastStatus = False

        'Redundancy
        RedundancyMode = ""
        RedundancyState = ""
        RedudancyPeerState = ""
        RedudancyLocalState = ""
        RedudancyManagementIP = ""
        RedudancyPeerManagementIP = ""
        RedudancyPortIP = ""
        RedudancyPeerPortIP = ""
        RedundancyGWDetection = False
        ' The three message counts start at zero, so totals built by adding to them begin from an
        ' empty count.
        MessagesHighCount = 0
        MessagesLowCount = 0
        MessagesMediumCount = 0
        RogueonWireContain = False
        RogueoOwnSSIDContain = False
        RogueClientContain = False
        RogueTimeout = 0
        RogueReportInterval = 0
        RogueMinRSSI = 0
        RogueEntries = 0
        RogueDetectionClientThreshold = 0
        RogueDetectionTrasientInterval = 0
        RogueAdHocDetect = False
        RogueAdHocContain = False
        RogueAdHocEntries = 0
        RogueClientAAA = False
        RogueClientEntries = 0
        RogueDetectionSecurityLevel = ""
        RogueClientMSE = False
        CleanAir11b = False
        AirQualityReporting11b = False
        AirQualityReportingPeriod11b = 0
        AirQualityAlarms11b = False
        InterferenceDeviceReporting11b = False
        CleanAirEDRRM11b = False
        CleanAirEDRRMSensitivity11b = ""
        CleanAirEDRRMThreshold11b = 0
        CleanAirPDAState11b = False
        CleanAirPDAPropagation11b = False

        CleanAir11a = False
        AirQualityReporting11a = False
        AirQualityReportingPeriod11a = 0
        AirQualityAlarms11a = False
        InterferenceDeviceReporting11a = False
        CleanAirEDRRM11a = False
        CleanAirEDRRMSensitivity11a = ""
        CleanAirEDRRMThreshold11a = 0
        CleanAirPDAState11a = False
        CleanAirPDAPropagation11a = False

        ' Both objects must exist before the BestPractices assignments further down, which write
        ' into fields of this instance.
        stats = New stats
        BestPractices = New BestPractices
        SSH = False
        Telnet = False

        ManagementOverWireless = False
        DHCPPRoxy = False
        AutoInmuneWIPS = False
        ExclusionAssociation = False
        ExclusionAuthentication = False
        Exclusion8021x = False
        ExclusionIPTheft = False
        ExclusionWebauth = False
        ExclusionAAATries = 0
        LegacyIDS = False
        TimeSync = False
        UserIdleTimeout = 0
        CheckExpirationMIC = False
        CheckExpirationSSC = False

        ' Each category list is cleared to Nothing and then replaced below by a new empty List(Of
        ' Integer), and every compliance score starts at 0. As a result, every category can be
        ' appended to as soon as the constructor returns.
        BestPractices.compliance = 0
        BestPractices.AP = Nothing
        BestPractices.General = Nothing
        BestPractices.Voice = Nothing
        BestPractices.Mobility = Nothing
        BestPractices.RF = Nothing
        BestPractices.Mesh = Nothing
        BestPractices.Spectralink = Nothing
        BestPractices.Vocera = Nothing
        BestPractices.Flex = Nothing
        BestPractices.BYOD = Nothing
        BestPractices.Security = Nothing

        BestPractices.AP = New List(Of Integer)
        BestPractices.General = New List(Of Integer)
        BestPractices.Voice = New List(Of Integer)
        BestPractices.Mobility = New List(Of Integer)
        BestPractices.RF = New List(Of Integer)
        BestPractices.Mesh = New List(Of Integer)
        BestPractices.Spectralink = New List(Of Integer)
        BestPractices.Vocera = New List(Of Integer)
        BestPractices.Flex = New List(Of Integer)
        BestPractices.BYOD = New List(Of Integer)
        BestPractices.Security = New List(Of Integer)

        BestPractices.APCompliance = 0
        BestPractices.GeneralCompliance = 0
        BestPractices.voiceCompliance = 0
        BestPractices.MobilityCompliance = 0
        BestPractices.RFCompliance = 0
        BestPractices.MeshCompliance = 0

        BestPractices.SpectralinkCompliance = 0
        BestPractices.VoceraCompliance = 0
        BestPractices.FlexCompliance = 0
        BestPractices.BYODCompliance = 0
        BestPractices.SecurityCompliance = 0

        ' ReDim band(2) makes three slots, 0 to 2, but only slots 0 and 1 get a GroupSlotStats.
        ' Code that walks all of band must allow for Nothing in slot 2.
        ReDim band(2)
        band(0) = New GroupSlotStats
        band(1) = New GroupSlotStats

    End Sub
End Class

''' <summary>
''' A plain record of one string and two integer counts with no behavior. A new instance has bgn as
''' Nothing and both counts at 0, because no constructor sets them.
''' </summary>
Public Class MeshSector
    Public bgn As String
    Public RapCount As Integer
    Public MapCount As Integer
End Class
