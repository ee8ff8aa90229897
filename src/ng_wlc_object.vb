' Defines plain in-memory containers for wireless controller data. ngcontroller is the aggregate:
' it holds controller-wide settings, counters and histogram arrays, and it owns typed lists of
' RadiusGroupNGWC and NGParamaterMap, one NGBestPractices instance, and several untyped Collection
' objects. The smaller classes and the structures hold no behaviour. The only executable code is
' the ngcontroller constructor, which fills three band slots. All fields are public and mutable,
' so any holder of a reference reads and writes them directly. Unset fields keep the language
' defaults (Nothing, 0, False) unless an initializer gives another value.
Imports System.CodeDom.Compiler


''' <summary>
''' Because this is a Module, the classes nested in it can be named without the ngwc_mem_struct
''' prefix anywhere its namespace is imported.
''' </summary>
Public Module ngwc_mem_struct


    ''' <summary>
    ''' No field here has an initializer, so a fresh ngWlan has Nothing in every String, 0 in every
    ''' Integer and False in every Boolean until something assigns them.
    ''' </summary>
    Public Class ngWlan

        Public profile As String
        Public ssid As String
        Public status As Boolean
        Public id As Integer
        Public Beacon As Boolean
        Public MACFilter As String
        Public AAAOverride As Boolean
        Public radiusNAC As Boolean
        Public MaxClientsWlan As Integer
        Public MaxClientsAP As Integer
        Public MaxClientsAPRadio As Integer
        Public ActiveClients As Integer
        Public ExclusionTimer As Integer
        Public SessionTimeout As String
        Public CHD As Boolean
        Public WebauthDHCPExclusion As Boolean
        Public InterfaceName As String
        Public InterfaceStatus As String
        Public MulticastInterface As String
        Public ACLIPv4 As String
        Public ACLIPv6 As String
        Public NasID As String
        Public DHCPServer As String
        Public DHCPReq As Boolean
        Public DHCPOption82 As Boolean
        Public DHCPOption82Format As String
        Public DHCPOption82Ascii As Boolean
        Public DHCPOption82Rid As Boolean
        Public QoSServiceInputName As String
        Public QoSServiceInputState As String
        Public QoSServiceOutputName As String
        Public QoSServiceOutputState As String
        Public QoSServiceClientIputName As String
        Public QoSServiceClientOutputName As String

        Public WMM As String
        Public WiFiDirect As Boolean
        Public scandefer As String
        Public scandefertime As Integer
        Public MulticastStream As Boolean
        Public AironetExtensions As Boolean
        Public Mode7920 As String
        Public WiredProtocol As String
        Public Peer2PeerBlock As String
        Public RadioPolicy As String
        Public DTIM80211b As Integer
        Public DTIM80211a As Integer
        Public LocalEAP As String
        Public AccountingList As String
        Public Dot1xList As String
        Public dot11Auth As String
        Public DynamicWep As Boolean
        Public StaticWep As Boolean
        Public WPA As Boolean
        Public WPA2 As Boolean
        Public FTSupport As Boolean
        Public PSK As Boolean
        Public CCKM As Boolean
        Public WPADot1x As Boolean
        Public FTDot1x As Boolean
        Public FTPSK As Boolean
        Public PMFDot1x As Boolean
        Public PMFPSK As Boolean
        Public PMF As Boolean
        Public IPsecurity As Boolean
        Public WebAuth As Boolean
        Public WPATKIP As Boolean
        Public WPAAES As Boolean
        Public WPA2TKIP As Boolean
        Public WPA2AES As Boolean
        Public preauthACLv4 As String
        Public preauthACLv6 As String
        Public WebauthConditional As Boolean
        Public WebauthSplash As Boolean
        Public AutoAnchor As Boolean
        Public StickyAnchoring As Boolean
        Public MFPClient As String
        Public MFPInfra As String
        Public WebauthOnMacfilter As Boolean
        Public WebauthAuthList As String
        Public WebauthParameterMap As String
        Public TKIPHoldoff As Integer
        Public CallSnooping As Boolean
        Public Passiveclient As Boolean
        Public NonCiscoWGB As Boolean
        Public BandSelect As Boolean
        Public LoadBalancing As Boolean
        Public IPSourceGuard As Boolean
        Public AssistedRoamingNeighborList As Boolean
        Public AssistedRoamingDualBandSupport As Boolean
        Public AssistedRoamingPredictionList As Boolean
        Public AVC As String


    End Class

    ''' <summary>
    ''' All members are public fields with no validation. Counters, arrays and collections change
    ''' only through direct assignment by whatever code holds the instance.
    ''' </summary>
    Public Class ngcontroller

        ''' <summary>
        ''' Field initializers, including the allocation of the band array, run before this body, so
        ''' the indexes already exist here. Each slot receives its own GroupSlotStats object rather
        ''' than one shared instance.
        ''' </summary>
        Sub New()
            band(0) = New GroupSlotStats
            band(1) = New GroupSlotStats
            band(2) = New GroupSlotStats
        End Sub


        Public clock As String = ""
        Public ReloadReason As String = ""
        Public SectionClock As Boolean = False
        Public SectionVersion As Boolean = False
        Public SectionRun As Boolean = False
        Public SectionInterfaces As Boolean = False

        ''' <summary>
        ''' Microsoft.VisualBasic.Collection is 1-based and stores items as Object, so readers index
        ''' from 1 and cast each item. Value-type items come back as boxed copies.
        ''' </summary>
        Public Interfaces As New Collection
        ''' <summary>
        ''' An upper bound of 3 in VB allocates four slots, 0 through 3. The constructor fills only
        ''' 0 to 2, so band(3) stays Nothing, and a loop over the whole array must check for it.
        ''' </summary>
        Public band(3) As GroupSlotStats
        Public Fans As New Collection
        Public Temperature As String = ""
        Public UPtime As String = ""
        Public vlans As New Collection
        Public RFGroupMode24 As String = ""
        Public RFGroupUpdateInterval24 As Integer = 0
        Public RFGroupMode5 As String = ""
        Public RFGroupUpdateInterval5 As Integer = 0
        Public ChannelSet24 As String = ""
        Public ChannelSet5 As String = ""
        Public MonitorMode24 As String = ""
        Public MonitorMode5 As String = ""
        Public MonitorChannels24 As String = ""
        ''' <summary>
        ''' From here several String fields have no initializer and start as Nothing instead of the
        ''' empty string used above. String methods called on them need a Nothing check until they
        ''' are assigned.
        ''' </summary>
        Public MonitorChannels5 As String
        Public RRMDiscovery24 As String
        Public RRMDiscovery5 As String

        ''' <summary>
        ''' These Section flags have no initializer, unlike the ones above that are set to False
        ''' explicitly. Boolean defaults to False, so both groups start in the same state.
        ''' </summary>
        Public SectionEnv As Boolean
        Public Section24Channel As Boolean
        Public Section5Channel As Boolean
        Public Section24Coverage As Boolean
        Public Section24Group As Boolean
        Public Section5Group As Boolean
        Public Section5Coverage As Boolean
        Public messagesenh As New List(Of MessageItem)
        Public paramaterMaps As New List(Of NGParamaterMap)
        Public RogueDetectionSecurityLevel As String = ""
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
        Public DHCPSnooping As Boolean
        Public DHCPSnoopingVlans As String = ""
        Public bootpBroadcast As Boolean
        ''' <summary>
        ''' The list starts empty. Each RadiusGroupNGWC added to it still needs its own servers list
        ''' created, because that field is not initialized.
        ''' </summary>
        Public radiusServerGroups As New List(Of RadiusGroupNGWC)
        Public RadiusLoadBalancing As Boolean

        Public BIA As String = ""
        Public SerialNumber As String = ""
        Public Model As String = ""
        Public Version As String = ""
        Public Name As String = ""

        Public GlobalAPUsername As String
        Public GlobalAPSyslog As String

        Public ChannelSelectionMode80211b As String = ""
        Public ChannelSelectionInterval80211b As Integer
        Public ChannelSelectionContributors80211b As String


        Public PowerAssignamentMode80211b As String
        Public PowerAssignamentInterval80211b As Integer
        Public PowerAssignamentMode80211a As String
        Public PowerAssignamentInterval80211a As Integer
        Public PowerThreshold80211a As Integer
        Public PowerThreshold80211b As Integer
        Public DCALevel24 As String
        Public DCALevel5 As String

        Public CHDEnable24 As String
        Public CHDVoicePacketCount24 As Integer
        Public CHDVoicePacketPercentage24 As Integer
        Public CHDVoicePacketRSSI24 As Integer
        Public CHDDataPacketCount24 As Integer
        Public CHDDataPacketPercentage24 As Integer
        Public CHDDataPacketRSSI24 As Integer

        Public CHDEnable5 As String
        Public CHDVoicePacketCount5 As Integer
        Public CHDVoicePacketPercentage5 As Integer
        Public CHDVoicePacketRSSI5 As Integer
        Public CHDDataPacketCount5 As Integer
        Public CHDDataPacketPercentage5 As Integer
        Public CHDDataPacketRSSI5 As Integer

        Public ChannelSelectionMode80211a As String = ""
        Public ChannelSelectionInterval80211a As Integer
        Public ChannelSelectionContributors80211a As String

        ''' <summary>
        ''' These start at -1 rather than 0, so a stored 0 can still be told apart from a field
        ''' never assigned. The EAP fields and LoadBalancingWindow further down follow the same -1
        ''' convention.
        ''' </summary>
        Public IntervalCoverage11b As Integer = -1
        Public IntervalLoad11b As Integer = -1
        Public IntervalNoise11b As Integer = -1
        Public IntervalSignal11b As Integer = -1
        Public IntervalCoverage11a As Integer = -1
        Public IntervalLoad11a As Integer = -1
        Public IntervalNoise11a As Integer = -1
        Public IntervalSignal11a As Integer = -1

        Public maxTXPower80211b As Integer
        Public minTXPower80211b As Integer
        Public maxTXPower80211a As Integer
        Public minTXPower80211a As Integer

        Public Network80211b As Boolean
        Public Network80211g As Boolean
        Public Network80211a As Boolean
        Public Networ2411nSupport As Boolean
        Public Networ511nSupport As Boolean

        ''' <summary>
        ''' Rates for each band are kept in separate untyped Collections, so item types are not
        ''' checked when items are added.
        ''' </summary>
        Public Band24DataRates As New Collection
        Public Band24BeaconInterval As Integer
        Public Band24DTIM As Integer
        Public Band24DTPC As Boolean
        Public Band5DTPC As Boolean
        Public Voice24ACM As Boolean
        Public Voice24MaxBandwidth As Integer
        Public Voice24ReservedBandwidth As Integer
        Public Band24ShortPreamble As String
        Public Band24Edca As String = ""
        Public Band24TSM As Boolean
        Public Voice24SIP As Boolean

        Public Band5DataRates As New Collection
        Public Band5BeaconInterval As Integer
        Public Band5DTIM As Integer
        Public Voice5ACM As Boolean
        Public Voice5MaxBandwidth As Integer
        Public Voice5ReservedBandwidth As Integer
        Public Band5Edca As String = ""
        Public Band5TSM As Boolean
        Public Voice5SIP As Boolean
        Public Band5ExpeditedBandwidth As Boolean
        Public Band24ExpeditedBandwidth As Boolean
        Public Voice5LoadBasedCAC As Boolean = False
        Public Voice24LoadBasedCAC As Boolean = False
        Public Band5MCSRates As New Collection
        Public Band24MCSRates As New Collection

        Public ManagementIP As String = ""
        Public APssorted As Boolean
        Public apgroups As Boolean
        ''' <summary>
        ''' Unlike the neighbouring collections this one is declared without New. It is Nothing
        ''' until assigned, so calling Add or Count on it first throws NullReferenceException.
        ''' </summary>
        Public MobilityControllers As Collection
        Public MobilityRole As String
        Public MobilityDTLSMode As String
        Public MobilityGroupName As String
        Public MobilityOracleIP As String
        Public MobilityPeers As New Collection
        Public MobilityMulticastIP As String
        Public LoadBalancing As Boolean
        Public MulticastStatus As Boolean
        Public BroadcastStatus As Boolean
        Public MulticastMode As String
        Public MulticastAddress As String
        Public FastSSID As Boolean
        Public APCount As Integer
        Public MobilityMulticastMode As String
        Public MobilityMulticastAddress As String
        Public ActiveClients As Integer
        Public Incomplete As Boolean
        Public MobilityGroup As String = ""
        Public RFGroup As String = ""
        Public MobilityMembers As Integer
        Public MobilitySecurityMode As Boolean

        ''' <summary>
        ''' These tallies all start at 0 explicitly. TotalAPs below has no initializer, but Integer
        ''' defaults to 0, so it starts at 0 too.
        ''' </summary>
        Public LocalCount As Integer = 0
        Public Reapcount As Integer = 0
        Public HReapcount As Integer = 0
        Public MonitorCount As Integer = 0
        Public RogueDetectCount As Integer = 0
        Public SnifferCount As Integer = 0
        Public BridgeCount As Integer = 0
        Public TotalAPs As Integer
        Public APDisabledCount As Integer = 0
        Public AutoRFChannelCount2 As Integer = 0
        Public AutoRFPowerCount2 As Integer = 0
        Public AutoRFChannelCount5 As Integer = 0
        Public AutoRFPowerCount5 As Integer = 0
        Public ManualPowerCount2 As Integer = 0
        Public ManualChannelCount2 As Integer = 0
        Public ManualPowerCount5 As Integer = 0
        Public ManualChannelCount5 As Integer = 0
        Public RadioDisabledCount2 As Integer = 0
        Public RadioDisabledCount5 As Integer = 0

        Public WLANs As New Collection
        Public ClientCount As Integer = 0
        Public VoiceOptimization11b As Boolean = False
        Public VoiceOptimization11a As Boolean = False
        Public IGMPSnooping As Boolean = False
        Public APJoinPriority As Boolean = False
        Public AuthorizeAP As Boolean
        Public AuthorizeLSC As Boolean
        Public AllowAPLSC As Boolean

        Public RadiusServers As New Collection
        Public TacacsAuthServers As New Collection
        Public TacacsAuthoServers As New Collection
        Public TacacsAccServers As New Collection
        Public TacacsServers As New Collection
        Public CountryList As String = ""

        Public CHDClients24 As Integer = 0
        Public CHDClients5 As Integer = 0
        ''' <summary>
        ''' The upper bounds give a 3 by 9 grid, indexes 0..2 by 0..8, with every cell starting at
        ''' 0. A first index of 3 or a second index of 9 throws IndexOutOfRangeException.
        ''' </summary>
        Public PowerCount(2, 8) As Integer

        ''' <summary>
        ''' Holds 166 slots indexed 0 to 165, so an integer in that range indexes the array directly
        ''' with no offset. ChannelB below likewise has 15 slots, 0 to 14, and a value of 15 falls
        ''' outside it.
        ''' </summary>
        Public ChannelA(165) As Integer
        Public ChannelB(14) As Integer


        ''' <summary>
        ''' Each band gets eight slots here (0 to 7) and eleven in the SNR arrays below (0 to 10).
        ''' The A and B arrays are separate but sized alike, so the same index is valid for both.
        ''' </summary>
        Public ClientSignalStregthA(7) As Integer
        Public ClientSignalStregthB(7) As Integer
        Public ClientSNRA(10) As Integer
        Public ClientSNRB(10) As Integer
        Public maxAPs As Integer = 0
        Public IPBinding As Boolean = False
        Public ApGroupsList As New Collection

        Public CleairDevice As Boolean = False
        Public CleanAir11a As Boolean = False
        Public CleanAir11b As Boolean = False

        Public EAPIDRequestRetries As Integer = -1
        Public EAPIDRequestTimeout As Integer = -1
        Public EAPRequestRetries As Integer = -1
        Public EAPRequestTimeout As Integer = -1
        Public EAPoLRetries As Integer = -1
        Public EAPoLTimeout As Integer = -1
        Public LoadBalancingWindow As Integer = -1
        Public RFGroup11a As New Collection
        Public RFGroup11b As New Collection
        Public RadiusVendorIDCompatibility As Boolean
        Public RadiusCallStationIDCase As String = ""
        Public RadiusCallStationIDType As String = ""
        Public RadiusAggressiveFailover As Boolean
        Public RadiusKeywrap As Boolean
        Public RadiusFallBackTestMode As String = ""
        Public RadiusFallbackUsername As String = ""
        Public RadiusFallbackInterval As Integer
        Public RadiusMacDelimiterAccounting As String = ""
        Public RadiusMacDelimiterAuth As String = ""
        Public RadiusTimeout As Integer

        Public ClientHighSNRControllerB As Integer
        Public ClientLowSNRControllerB As Integer
        Public ClientLowRSSIControlerB As Integer
        Public ClientHighRSSIControlerB As Integer
        Public ClientHighSNRControllerA As Integer
        Public ClientLowSNRControllerA As Integer
        Public ClientLowRSSIControlerA As Integer
        Public ClientHighRSSIControlerA As Integer

        ''' <summary>
        ''' Created per controller, so each ngcontroller accumulates its own best-practice lists and
        ''' counters.
        ''' </summary>
        Public BestPractices As New NGBestPractices
        Public maxLogin As Integer
        Public dot11AssocExclusion As Boolean
        Public dot11AuthExclusion As Boolean
        Public dot1xAuthExclusion As Boolean
        Public ipTheftExclusion As Boolean
        Public webauthExclusion As Boolean
        Public strongPassword As Boolean
        Public sshSupport As Boolean
        Public snmpSupport As Boolean
    End Class

    ''' <summary>
    ''' A named group of RADIUS servers with its own loadbalance flag, held in
    ''' ngcontroller.radiusServerGroups.
    ''' </summary>
    Public Class RadiusGroupNGWC
        ''' <summary>
        ''' Declared without New, so this stays Nothing until a List is assigned. Adding a server to
        ''' a new group therefore requires creating the list first.
        ''' </summary>
        Public servers As List(Of RadiusServerNGWC)
        Public loadbalance As Boolean
        Public name As String
    End Class


    Public Class ngInterface

        Public type As String
        Public name As String
        Public mac As String
        Public ip As String
        Public mask As String
        Public description As String
        Public InQueueSize As Integer
        Public InQueueMax As Integer
        Public OutDrops As Integer
        Public OutQueueSize As Integer
        Public OutQueueMax As Integer
        Public InterfaceState As String
        Public LineProtocol As String

    End Class


    Public Class ngFan

        Public SwitchNum As Integer
        Public FanNum As Integer
        Public status As String
        Public type As String

    End Class

    Public Class ngVlan
        Public ID As Integer
        Public name As String
        Public ports As String
        Public status As String
        Public isClientVlan As Boolean
    End Class

    ''' <summary>
    ''' This has the same fields as TacacsServerNGWC, but the two are distinct types, so an instance
    ''' of one cannot be stored where the other is declared.
    ''' </summary>
    Public Class RadiusServerNGWC
        Public name As String
        Public authPort As Integer
        Public acctPort As Integer
        Public IP As String
        Public timeout As Integer

    End Class


    Public Class TacacsServerNGWC
        Public name As String
        Public authPort As Integer
        Public acctPort As Integer
        Public IP As String
        Public timeout As Integer

    End Class


    ''' <summary>
    ''' Every field has an explicit default, so a new map has an empty name, virtualIPv4 False and
    ''' zero for both numeric limits.
    ''' </summary>
    Public Class NGParamaterMap
        Public name As String = ""
        Public virtualIPv4 As Boolean = False
        Public timeout As Integer = 0
        Public maxHttpConns As Integer = 0
    End Class

    ''' <summary>
    ''' There are eleven category lists, and each starts empty. They pair by name with eleven
    ''' total...Enabled counters and eleven ...Compliance values. Nothing in the class ties a list's
    ''' Count to its counter, so code that changes one must update the others itself.
    ''' </summary>
    Public Class NGBestPractices
        Public AP As New List(Of Integer)
        Public General As New List(Of Integer)
        Public Voice As New List(Of Integer)
        Public Mobility As New List(Of Integer)
        Public RF As New List(Of Integer)
        Public MEsh As New List(Of Integer)
        Public Spectralink As New List(Of Integer)
        Public Vocera As New List(Of Integer)
        Public Flex As New List(Of Integer)
        Public BYOD As New List(Of Integer)
        Public Security As New List(Of Integer)

        Public totalAPEnabled As Integer
        Public totalGeneralEnabled As Integer
        Public totalVoiceEnabled As Integer
        Public totalMobilityEnabled As Integer
        Public totalRFEnabled As Integer
        Public totalMeshEnabled As Integer
        Public totalSpectralinkEnabled As Integer
        Public totalVoceraEnabled As Integer
        Public totalFlexEnabled As Integer
        Public totalBYODEnabled As Integer
        Public totalSecurityEnabled As Integer


        Public APCompliance As Integer
        Public GeneralCompliance As Integer
        Public voiceCompliance As Integer
        Public MobilityCompliance As Integer
        Public RFCompliance As Integer
        Public MeshCompliance As Integer
        Public SpectralinkCompliance As Integer
        Public VoceraCompliance As Integer
        Public FlexCompliance As Integer
        Public BYODCompliance As Integer
        Public SecurityCompliance As Integer

        ''' <summary>
        ''' These per-check values are Integers defaulting to 0, not Booleans, so any integer can be
        ''' stored in them.
        ''' </summary>
        Public Disable11bRates As Integer = 0
        Public Dot1xEnabled As Integer = 0
        Public AVCEnabled As Integer = 0
        Public HAEnabled As Integer = 0
        Public NTPSync As Integer = 0
        Public APGroups As Integer = 0
        Public RFProfiles As Integer = 0
        Public LocalProfiling As Integer = 0
        Public RRMTPC As Integer = 0
        Public RRMDCA As Integer = 0
        Public RRMCHD As Integer = 0
        Public CleanAir As Integer = 0
        Public EDRRM As Integer = 0
        Public RogueDetection As Integer = 0
        Public RogueThreshold As Integer = 0
        Public SSHEnabled As Integer = 0
        Public TelnetDisabled As Integer = 0
        Public ClientExclusionEnabled As Integer = 0
        Public FastSSIDEnabled As Integer = 0
        Public BandSelect As Integer = 0
        Public LoadBalancing As Integer = 0
        Public ChannelWidth As Integer = 0
        Public LegacyIDS As Integer = 0
        Public QoSCustomizations As Integer = 0


        ''' <summary>
        ''' Declared as Integer rather than as the compliance enum below, so no enum range is
        ''' enforced. Its default of 0 equals the underlying value of compliance.NotApplicable.
        ''' </summary>
        Public compliance As Integer = 0
    End Class


End Module


''' <summary>
''' Declared outside the module with no access modifier, this and the other unmarked types below are
''' Friend and visible only inside this assembly. As a value type, assigning a port copies every
''' field.
''' </summary>
Structure port
    Public number As Integer
    Public STPStatus As String
    Public AdminMode As String
    Public PhysicalMode As String
    Public PhysicalStatus As String
    Public LinkStatus As String
    Public SFPType As String

End Structure

''' <summary>
''' Storing one of these in a Collection boxes it, and reading it back yields a copy. Changing a
''' field on the retrieved value does not update the stored item unless the item is put back.
''' </summary>
Structure intf
    Public ipaddress As String
    Public mask As String
    Public apmanager As Boolean
    Public vlan As String
    Public PrimaryPort As String
    Public SecondaryPort As String
    Public macaddress As String
    Public PrimaryDhcp As String
    Public SecondaryDhcp As String
    Public name As String
    Public gateway As String
    Public dhcpproxymode As String
    Public GuestInterface As Boolean
End Structure


''' <summary>
''' Every field is a String, so a default mobilitymember holds Nothing in all six. Addresses and
''' status are kept as text, so no format is checked.
''' </summary>
Structure mobilitymember
    Public ipaddress As String
    Public groupname As String
    Public publicIPAddress As String
    Public macaddress As String
    Public status As String
    Public MulticastAddress As String
End Structure


''' <summary>
''' Members take 0 to 5 in declaration order. StaticSize is 0 and so is the value of an unassigned
''' APtype, and reordering the members changes every stored integer.
''' </summary>
Enum APtype
    StaticSize
    Noise
    Interference
    ChannelUtilization
    ClientCount
    Power

End Enum

''' <summary>
''' dBm is a Double so fractional readings survive, whereas ChannnelInterference below keeps
''' percentage and power as Integers.
''' </summary>
Structure ChannnelNoise

    Public Channel_Num As Integer
    Public dBm As Double

End Structure

Structure ChannnelInterference
    Public Channel_Num As Integer
    Public percentage As Integer
    Public power As Integer
End Structure

''' <summary>
''' LastUpdate is kept as raw text, so comparing two updates orders them by string, not by time.
''' </summary>
Structure CleanAirDevice
    Public ClassType As String
    Public Channel As Integer
    Public DC As Integer
    Public RSSI As Integer
    Public LastUpdate As String
End Structure

Structure APGroupAP
    Public id As Integer
End Structure

Structure APGroupLANPort
    Public LAN As Integer
    Public status As String
    Public POE As String
    Public RLAN As String
End Structure

''' <summary>
''' This is the only structure here marked Public, so it alone is reachable from outside the
''' assembly.
''' </summary>
Public Structure TXPowerLevel
    Public Power As Integer
End Structure

''' <summary>
''' NotApplicable is 0, so an unassigned compliance variable reads as NotApplicable. Inserting a
''' member before it would shift the meaning of every stored value.
''' </summary>
Enum compliance
    NotApplicable
    Yes
    No
    Partially
End Enum

''' <summary>
''' With no access modifier this module is Friend, so these constants are usable by bare name only
''' inside the assembly.
''' </summary>
Module ngwc_constants

    ''' <summary>
    ''' NGNewSection is a prefix of this marker. A line such as "------------------ show version"
    ''' passes a StartsWith test for both, so a check that must tell them apart has to try this
    ''' constant first.
    ''' </summary>
    Public Const NGStartofConFig As String = "------------------ show"
    Public Const NGStartofConFig2 As String = "Current configuration :"
    Public Const NGNewSection As String = "------------------ s"
    ''' <summary>
    ''' The trailing space means a StartsWith test against this marker rejects a line that ends
    ''' right after "show".
    ''' </summary>
    Public Const NGNewSectionWireless As String = "*** show "

End Module
