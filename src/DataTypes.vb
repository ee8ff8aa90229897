''' <summary>
''' Data holders for configuration and statistics records: WLAN and remote-LAN settings, RF groups
''' and profiles, TACACS, RADIUS, DHCP, NTP and web-portal servers, AP groups, mDNS, hotspot and
''' management entries. Most classes are bare public fields, so strings and object fields are
''' Nothing and numbers 0 until other code sets them. The only behaviour is in three places:
''' ShouldSerialize methods that return False, constructors that prebuild nested objects, and
''' ChannelStats, whose properties turn each assignment into one more sample of a running average.
''' Statistics nest from group to band slot to channel: APGroup owns GroupSlotStats objects in band,
''' and each GroupSlotStats keeps a SortedDictionary of ChannelStats keyed by integer.
''' </summary>
Public Class wlan
    Public type As Integer
    Public profile As String
    Public ssid As String
    Public status As Boolean
    Public id As Integer
    Public Beacon As Boolean
    Public MACFilter As Boolean
    Public AAAOverride As Boolean
    Public ProfilingClient As Boolean
    Public ProfilingDHCP As Boolean
    Public ProfilingHTTP As Boolean
    Public snmpNAC As Boolean
    Public radiusNAC As Boolean
    Public MaxClientsWlan As Integer
    Public MaxClientsRadio As Integer
    Public ActiveClients As Integer
    Public ExclusionTimer As Integer
    Public SessionTimeout As Integer
    Public UserIdleTimeout As Integer
    Public UserIdleThreshold As Integer
    Public NasID As String
    Public CHD As Boolean
    Public WebauthDHCPExclusion As Boolean
    ''' <summary>
    ''' A ShouldSerialize method named after a member and returning False tells XmlSerializer to
    ''' leave that member out when writing XML. Here InterfaceName, and IngressInterface below, are
    ''' never written. Reading XML does not consult these methods.
    ''' </summary>
    Public Function ShouldSerializeInterfaceName() As Boolean
        Return False
    End Function
    Public Function ShouldSerializeIngressInterface() As Boolean
        Return False
    End Function
    Public InterfaceName As String
    Public IngressInterface As String
    Public MulticastInterface As String
    Public ACLIPv4 As String
    Public ACLIPv6 As String
    Public L2ACL As String
    Public URLACL As String
    Public mDNS As Boolean
    Public mDNSProfile As String
    Public DHCPServer As String
    Public StaticIPTunneling As Boolean
    Public PMIPv6MobilityType As String
    Public TunnelProfile As String
    Public QoS As String
    Public DHCPReq As Boolean
    Public SSIDAverageDataUp As Integer
    Public SSIDAverageDataDown As Integer
    Public SSIDAverageRTDataUp As Integer
    Public SSIDAverageRTDataDown As Integer
    Public SSIDBurstDataUp As Integer
    Public SSIDBurstDataDown As Integer
    Public SSIDBurstRTDataUp As Integer
    Public SSIDBurstRTDataDown As Integer
    Public ClientAverageDataUp As Integer
    Public ClientAverageDataDown As Integer
    Public ClientAverageRTDataUp As Integer
    Public ClientAverageRTDataDown As Integer
    Public ClientBurstDataUp As Integer
    Public ClientBurstDataDown As Integer
    Public ClientBurstRTDataUp As Integer
    Public ClientBurstRTDataDown As Integer
    Public scandefer As String
    Public scandefertime As Integer
    Public WMM As String
    Public MulticastStream As Boolean
    Public AironetExtensions As Boolean
    Public Mode7920 As String
    Public WiredProtocol As String
    Public TKIPHoldoff As Integer
    Public passiveclient As Boolean
    Public Peer2PeerBlock As Boolean
    Public RadioPolicy As String
    Public DTIM80211b As Integer
    Public DTIM80211a As Integer
    Public RadiusIntfOverride As Boolean
    Public WPA As Boolean
    Public WPA2 As Boolean
    Public cckm As Boolean
    Public psk As Boolean
    Public WebAuth As Boolean
    Public DynamicWep As Boolean
    Public StaticWep As Boolean
    Public Dot1x As Boolean
    Public WPATKIP As Boolean
    Public WPAAES As Boolean
    Public WPA2TKIP As Boolean
    Public WPA2AES As Boolean
    Public FTSupport As String
    Public FTOverDS As Boolean
    Public CCMP256 As Boolean
    Public GCMP128 As Boolean
    Public GCMP256 As Boolean
    Public OSENIE As Boolean
    Public OSEN1x As Boolean
    Public SUITEB1x As Boolean
    Public SUITEB192 As Boolean
    Public EapPassthrough As Boolean
    Public WebPasstrhough As Boolean
    Public AutoAnchor As Boolean
    Public FlexLS As Boolean
    Public FlexCentralDHCP As Boolean
    Public FlexCentralNAT As Boolean
    Public FlexDNSOverride As Boolean
    Public FlexCentralVlanCS As Boolean
    Public FlexCentralAssoc As Boolean
    Public FlexCentralAuth As Boolean
    Public FlexPPOEPass As Boolean
    Public FlexLSSourceGuard As Boolean
    Public FeatureFlexLS As Boolean
    Public PMF As Boolean
    Public FlexVlanIDRLAN As Integer
    Public MFPClient As String
    Public MFPInfra As String
    Public FlexLearnIPAddress As Boolean
    Public AVC As Boolean
    Public AVCProfile As String
    Public FlowName As String
    Public CallSnooping As Boolean
    Public AssistedRoaming As Boolean
    Public Neighlist11k As Boolean
    Public Neighlist11kDualband As Boolean
    Public DMS11v As Boolean
    ''' <summary>
    ''' These two fields have no As clause, so they are typed Object and accept any value. The typed
    ''' BSS...Service11v flags further down are separate fields.
    ''' </summary>
    Public BSSMaxIdle11v
    Public BSSTransition11v
    Public BandSelect As Boolean

    Public LoadBalancing As Boolean
    Public IPv6 As Boolean

    Public GTKRandomization As Boolean
    Public preauthACLv4 As String
    Public preauthACLv6 As String
    Public webauthCustom As Boolean
    Public webauthtype As String
    Public webauthLogingPage As String
    Public webauthLogoutPage As String
    Public webauthLoginFailurePage As String
    Public LocalEAP As String
    Public LocalProfilingClient As Boolean
    Public LocalProfilingDHCP As Boolean
    Public LocalProfilingHTTP As Boolean
    Public SleepingClient As Boolean
    Public SleepingTimer As String
    Public WiFiDirect As String

    Public ft1x As Boolean
    Public ftPSK As Boolean
    Public SKC As Boolean
    Public FT As String

    Public pmf1x As Boolean
    Public pmfpsk As Boolean
    Public InterimAccounting As Boolean

    Public MuMimo As Boolean
    Public LyncState As Boolean

    Public AudioQoSPolicy As String
    Public VideoQoSPolicy As String
    Public AppShareQoSPolicy As String
    Public FileTxQoSPolicy As String

    Public ATFPolicy As Integer

    ''' <summary>
    ''' This field has no initialiser, so it is Nothing until assigned. A VB Collection is 1-based,
    ''' so the first anchor would be item 1.
    ''' </summary>
    Public MobilityAnchorList As Collection

    Public BSSMaxIdleService11v As Boolean
    Public BSSTransitionService11v As Boolean
    Public BSSTransitionDisassocImminent11v As Boolean
    Public BSSTransitionDisassocTimer11v As Integer
    Public BSSTransitionOpRoamDisassocTimer11v As Integer

    Public FlexAVCProfile As String
    Public CCKMTolerance As Integer

    Public WAPI As Boolean

    Public RemoteLanACL As String

    Public SplitTunner As Boolean
    Public UniversalAPAdmin As Boolean
    Public BroadcastTagging As Boolean
    Public FastLane As Boolean
    Public Fabric As Boolean
End Class
Public Class rlan
    Public profile As String
    Public status As Boolean
    Public MACFilter As Boolean
    Public id As Integer
    Public AAAOverride As Boolean
    Public maxClients As Integer
    Public ExclusionTimer As Integer 
    ''' <summary>
    ''' SessionTimeout is held as a String here, whereas wlan stores it as an Integer, so code that
    ''' compares the two must convert.
    ''' </summary>
    Public SessionTimeout As String 
    Public UserIdleTimeout As Integer
    Public UserIdleThreshold As Integer 
    Public NasID As String
    Public WebauthDHCPExclusion As Boolean
    ''' <summary>
    ''' Same pattern as in wlan: InterfaceName is kept out of XML output.
    ''' </summary>
    Public Function ShouldSerializeInterfaceName() As Boolean
        Return False
    End Function
    Public InterfaceName As String 
    Public RemoteLanACL As String 
    Public DHCPReq As Boolean 
    Public DHCPServer As String
    Public WebAuth As Boolean 
    Public Dot1x As Boolean
    Public WebPrassthrough As Boolean
    Public RadiusIntfOverride As Boolean
    Public AVC As Boolean
    Public AVCProfile As String 
    Public FlowName As String 
    Public ActiveClients As Integer 

    Public webauthCustom As Boolean
    Public webauthtype As String
    Public webauthLogingPage As String
    Public webauthLogoutPage As String
    Public webauthLoginFailurePage As String

    'Security
    Public aclv4 As String
    Public aclv6 As String

End Class

Class RFGroup
    ''' <summary>
    ''' AP is not created here, so it stays Nothing until assigned. DeleteMe has no type and is
    ''' therefore Object.
    ''' </summary>
    Public AP As Collection
    Public DeleteMe
End Class

Class RFGRoupAP
    Public APIndex As Integer
    Public APMAc As String

End Class

Class TacacsServer
    Public ServerIndex As Integer
    Public ServerIP As String
    Public Port As Integer
    Public State As Boolean
    Public Timeout As Integer
    Public MgTimeout As Integer

End Class

Class RadiusServer
    Public ServerIndex As Integer
    Public ServerIP As String
    Public Type As String
    Public Port As Integer
    Public State As Boolean
    Public IPsec As Boolean
    Public Timeout As Integer
    Public RFC3576 As Boolean
    Public MgmtTout As Integer
    Public Active As Boolean

End Class

Class TPCData
    Public APIndex As Integer
    Public TXLevel As Integer
    Public Power As Integer
End Class

Public Class APGroup
    Public Name As String = ""
    Public Description As String = ""
    ''' <summary>
    ''' Wlans, Aps and LANPorts start as empty 1-based Collections, so items can be added without
    ''' first creating them.
    ''' </summary>
    Public Wlans As New Collection
    Public Aps As New Collection
    Public RFProf24 As String = "" 
    Public RFProf5 As String = ""  
    ''' <summary>
    ''' These three methods keep Name, stats and band out of XmlSerializer output, so a serialised
    ''' group carries its other settings but not these objects.
    ''' </summary>
    Public Function ShouldSerializeName() As Boolean
        Return False
    End Function
    Public Function ShouldSerializestats() As Boolean
        Return False
    End Function

    Public Function ShouldSerializeband() As Boolean
        Return False
    End Function

    Public stats As New stats
    ''' <summary>
    ''' band(2) declares three slots, indexes 0 to 2. The constructor below fills only 0 and 1, so
    ''' band(2) stays Nothing.
    ''' </summary>
    Public band(2) As GroupSlotStats


    Public CapwapMode As String
    Public DHCPv4QinQ As String
    Public ClientTrafficQinQ As String
    Public NASID As String
    Public APOperatingClass As String 
    Public Module3GLan As Integer 
    ''' <summary>
    ''' These three fields have no type, so they are Object.
    ''' </summary>
    Public Module3GStatus
    Public Module3GPoE
    Public Module3GRLAN

    Public LANPorts As New Collection
    Public FabricFlexACL As String
    Public id As Integer
    Public Sub New()
        Dim i As Integer
        For i = 0 To 1
            band(i) = New GroupSlotStats
        Next
    End Sub

End Class

Public Class ClientState
    Public statename As String
    Public count As Integer
End Class

Public Class ChannelStats
    Public Channel As Integer

    ''' <summary>
    ''' Despite their names, the underscore fields hold running sums, and the matching Total fields
    ''' below count how many values were added. The public properties divide one by the other when
    ''' read. _AverageClientCount is a Double; the rest are Integer.
    ''' </summary>
    Private _AveragePower As Integer
    Private _AverageClientCount As Double
    Private _AverageUtilization As Integer
    Private _AverageNeighCount As Integer
    
    Private TotalNoiseAP As Integer = 0
    Private TotalClientCountAPs As Integer = 0
    Private TotalUtilizationAP As Integer = 0
    Private TotalNeighCount As Integer = 0
    Private TotalAPPower As Integer = 0
    Public stats As New GroupSlotStats

    Function ShouldSerializeChannelStats() As Boolean
        Return False
    End Function

    ''' <summary>
    ''' Each assignment adds a sample instead of replacing the value. For example, assigning 10 and
    ''' then 15 leaves a sum of 25 and a count of 2. Reading then returns 25 / 2 = 12.5, converted
    ''' to Integer, which VB rounds half to even, giving 12. With no samples the getter returns 0
    ''' instead of dividing by zero. AverageClientCount, AverageUtilization and AverageNeighCount
    ''' below work the same way, each with its own sum and count.
    ''' </summary>
    Public Property AveragePower() As Integer
        Get
            If TotalAPPower > 0 Then
                Return _AveragePower / TotalAPPower
            Else
                Return 0
            End If
        End Get
        Set(value As Integer)
            _AveragePower += value
            TotalAPPower += 1
        End Set
    End Property

    ''' <summary>
    ''' The sum is a Double here, but the property still takes and returns Integer, so fractional
    ''' averages are rounded on read. Because reading returns the average, a compound assignment
    ''' such as += n records average + n as a new sample, not n.
    ''' </summary>
    Public Property AverageClientCount As Integer
        Get
            If TotalClientCountAPs > 0 Then
                Return _AverageClientCount / TotalClientCountAPs
            Else
                Return 0
            End If
        End Get
        Set(value As Integer)
            _AverageClientCount += value
            TotalClientCountAPs += 1
        End Set
    End Property

    Public Property AverageUtilization As Integer
        Get
            If TotalUtilizationAP > 0 Then
                Return _AverageUtilization / TotalUtilizationAP
            Else
                Return 0
            End If
        End Get
        Set(value As Integer)
            _AverageUtilization += value
            TotalUtilizationAP += 1
        End Set
    End Property

    Public Property AverageNeighCount As Integer
        Get
            If TotalNeighCount > 0 Then
                Return _AverageNeighCount / TotalNeighCount
            Else
                Return 0
            End If
        End Get
        Set(value As Integer)
            _AverageNeighCount += value
            TotalNeighCount += 1
        End Set
    End Property

    ''' <summary>
    ''' Returns the number of AverageUtilization samples, so it counts only entries for which a
    ''' utilisation was assigned. The setter discards its value.
    ''' </summary>
    Public Property TotalAPs As Integer ' total APs on that channel
        Get
            Return TotalUtilizationAP
        End Get
        Set(value As Integer)
        End Set
    End Property


    ''' <summary>
    ''' Returns the client-count sum, not the average, converted to Integer. The setter discards its
    ''' value, so this total grows only through AverageClientCount assignments.
    ''' </summary>
    Public Property TotalClients As Integer
        Get
            Return _AverageClientCount
        End Get
        Set(value As Integer)
        End Set
    End Property


End Class

Public Class DHCPServer
    Public IPAddress As String
    Public LastRX As String
    Public LastTX As String
    Public DiscoveryTX As Integer
    Public DiscoveryRX As Integer
    Public ACKCount As Integer
    Public RQCount As Integer
    Public InformCount As Integer
    Public DeclineCount As Integer
    Public ReleaseCount As Integer
    Public ReplyCount As Integer
    Public OfferCount As Integer
    Public NAKCount As Integer
    Public TXFails As Integer
End Class

Public Class GroupSlotStats

    Public APLowCount As Integer
    Public APMediumCount As Integer
    Public APHighCount As Integer
    Public RFHealthAvg As RFHealth
    Public HealthOveralAverage As Integer

    Public ClientLowSNRTotal As Integer
    Public ClientHighSNRTotal As Integer
    Public ClientLowRSSITotal As Integer
    Public ClientHighRSSITotal As Integer

    Public ClientSNRLevels As New Collection
    Public ClientRSSILevels As New Collection
    Public TotalRSSIClients As Integer
    Public TotalSNRClients As Integer

    ''' <summary>
    ''' Upper bounds of 10 and 7 give 11 and 8 elements. This lets the level numbers 1 to 10 and 1
    ''' to 7 used by the constructor index these arrays directly.
    ''' </summary>
    Public ClientSNRTotal(10) As Integer
    Public ClientSignalStregthTotal(7) As Integer


    Public TotalAutoRFPowerCount As Integer
    Public TotalAutoRFChannelCount As Integer
    Public TotalManualChannelCount As Integer
    Public TotalManualPowerCount As Integer

    Public AveragePower As Double
    Public EnabledRadios As Integer
    Public TotalAPHighNoise As Integer
    Public TotalAPHighCochannel As Integer
    Public TotalAPHighUtilization As Integer
    Public TotalAPLowSNRCient As Integer

    ''' <summary>
    ''' Up to five AP indexes, busiest first; -1 marks an unused entry.
    ''' </summary>
    Public BusiestAPClients() As Integer = {-1, -1, -1, -1, -1}
    ''' <summary>
    ''' BusiestAPNoise has no initialiser and stays Nothing until assigned. The constructor ReDims
    ''' LowestSNRClients to six elements, indexes 0 to 5, all starting at 0.
    ''' </summary>
    Public BusiestAPNoise() As Integer
    Public LowestSNRClients() As Integer
    Public TotalAssociatedClients As Integer
    Public TotalCleanAirInterferes As Integer
    ''' <summary>
    ''' SortedDictionary keeps entries ordered by their integer key, so enumeration visits
    ''' ChannelStats in ascending key order. Adding a key that already exists throws.
    ''' </summary>
    Public ChannelStats As New SortedDictionary(Of Integer, ChannelStats)
    Public APsDFSChannel As Integer
    Public APsNonDFSChannel As Integer

    Function ShouldSerializeGroupSlotStats() As Boolean
        Return False
    End Function

    Sub New()
        ReDim LowestSNRClients(5)

        Dim i As Integer
        ' Builds seven RSSILevel and ten SNRLevel entries, each with a zero client count and the
        ' dB value that fromRSSILevel or fromSNRLevel returns for level i. Because Collection is
        ' 1-based, item i holds level i; for example, ClientSNRLevels(3) is the entry built with
        ' fromSNRLevel(3).
        For i = 1 To 7

            Dim client1 As New RSSILevel
            client1.Client_Count = 0
            client1.dB = fromRSSILevel(i)
            ClientRSSILevels.Add(client1)
        Next
        For i = 1 To 10
            Dim client As New SNRLevel
            client.Client_Count = 0
            client.dB = fromSNRLevel(i)
            ClientSNRLevels.Add(client)

        Next



    End Sub

End Class

''' <summary>
''' As a structure, APGroupWlan is copied on assignment and when read back out of a Collection.
''' Changing a retrieved copy therefore does not change the stored entry; the changed copy has to be
''' stored again.
''' </summary>
Structure APGroupWlan
    Public ID As Integer
    Public InterfaceName As String


    
    Function ShouldSerializeInterfaceName() As Boolean
        Return False
    End Function
    Public Nac As Boolean
    Public Policy As String
    Public OpenDNS As String
End Structure


Class RFGroupMember
    Public role As String
    Public band As String
    Public name As String
    Function ShouldSerializename() As Boolean
        Return False
    End Function
    Public ip As String
    Public mac As String
End Class

''' <summary>
''' operationalrates24 and operationalrates5 are not created here, so they are Nothing until
''' assigned.
''' </summary>
Class RFProfile
    Public name As String
    Public description As String
    Public radiopolicy As String
    Public TPCv2 As Integer
    Public TPCv1 As Integer
    Public minTPCpower As Integer
    Public maxTPCpower As Integer
    Public operationalrates24 As Collection
    Public operationalrates5 As Collection
    Public DCABandwidth As Integer
    Public RxSopThreshold As String
    Public CCAThreshold As String

End Class

Class rate
    Public speed As Double
    Public state As String
End Class

Class MCSrate
    Public rate As Integer
    Public state As String
End Class

Public Class Interfacegroup
    Public name As String
    Public description As String
    Public Quarantine As String
    Public mDNSProfile As String
    Public WlanCount As Integer
    Public APgroupCount As Integer

    ''' <summary>
    ''' interfaces has no initialiser, so it is Nothing until a list is assigned.
    ''' </summary>
    Public interfaces As List(Of interfaceingroup)

End Class

Public Class BPCompliance

    Public Disable11bRates As Integer
    Public NumSSIDLower5 As Integer
    Public Dot1xEnabled As Integer
    Public AVCEnabled As Integer
    Public HAEnabled As Integer
    Public NTPSync As Integer
    Public APGroups As Integer
    Public RFProfiles As Integer
    Public LocalProfiling As Integer
    Public RRMTPC As Integer
    Public RRMDCA As Integer
    Public RRMCHD As Integer
    Public CleanAir As Integer
    Public EDRRM As Integer
    Public RogueDetection As Integer
    Public RogueThreshold As Integer
    Public SSHEnabled As Integer
    Public TelnetDisabled As Integer
    Public ClientExclusionEnabled As Integer
    Public FastSSIDEnabled As Integer
    Public BandSelect As Integer
    Public LoadBalancing As Integer
    Public ChannelWidth As Integer
    Public LegacyIDS As Integer
    Public QoSCustomizations As Integer

End Class


Public Class interfaceingroup
    Public id As Integer
    Public vlan As Integer
    Function ShouldSerializename() As Boolean
        Return False
    End Function
    Public name As String
End Class

Public Class mDNSService
    Public ServiceName As String
    Public LSS As String
    Public Origin As String
    Public nSP As Integer
    Public ServiceString As String
End Class

Public Class mDNSProfile
    Public Services As List(Of String)
    Function ShouldSerializeProfileName() As Boolean
        Return False
    End Function
    Public ProfileName As String
    Public ProfileID As Integer
    Public noServices As Integer
    Public InterfacesAttached As Integer
    Public Interfaces As List(Of String)
    Public InterfaceGroupAttached As Integer
    Public noWLANsAttached As Integer
    Public WLANsID As List(Of Integer)
    ''' <summary>
    ''' Creates the three lists, so a new profile starts with empty Services, Interfaces and WLANsID
    ''' instead of Nothing. The count fields stay 0, and nothing here keeps them in step with the
    ''' lists.
    ''' </summary>
    Sub New()
        Interfaces = New List(Of String)
        Services = New List(Of String)
        WLANsID = New List(Of Integer)
    End Sub
End Class

Public Class Hotspot
    ''' <summary>
    ''' A new Hotspot reads as disabled: the flag is False, the three states are "Disabled" and the
    ''' comeback value is 0.
    ''' </summary>
    Public hotspotEnabled As Boolean = False
    Public ANQP4WayState As String = "Disabled"
    Public GARP As String = "Disabled"
    Public GAS As String = "Disabled"
    Public ANQPComeback As Integer = 0

End Class

Public Class ManagementInfo
    Public ipaddress As String
    Public name As String
    ''' <summary>
    ''' This is the only constructor, so every instance receives both values at creation. The manage
    ''' argument is stored in name.
    ''' </summary>
    Public Sub New(ip As String, manage As String)
        ipaddress = ip
        name = manage
    End Sub
End Class

Public Class NTP
    Public Index As Integer ' This is the index of hte server
    Public KeyIndex As Integer 'This is the server's authentication key
    Public Server As String ' This is the hostname or IP of the NTP server
    Public MsgAuthStatus As String ' this is just messages NTP Configured on APs
    ' This represents the tirst column of the drop down on the Summary page of NTP
    Public Status As String   ' this represents the IOS style NTP status message

End Class

Public Class WebPortalServerStats
    Public index As Integer
    Public address As String
    Public port As Integer
    Public monitor As String
    Public trafficThreshold As Integer
    Public detectionTime As Integer
    Public winterface As String
    Public DesKey As String
    Public ChallengeReq As Integer
    Public ChallengeAck As Integer
    Public ChallengeError As Integer
    Public AuthReq As Integer
    Public AuthAck As Integer
    Public AuthError As Integer
    Public LogoutReq As Integer
    Public LogoutAck As Integer
    Public LogoutError As Integer
    Public NTFLogout As Integer
    Public UnknownReq As Integer
    Public HttpReq As Integer
    Public AuthClient As Integer
End Class

Public Class SystemTimeInformation
    Public Time As String
    Public TimezoneDelta As String
    Public TimezoneLocation As String

End Class

Public Class MobilityAnchor
    Public WLANid As Integer
    Public IPAddress As String
    Public Status As String
    Public Priority As String
End Class
