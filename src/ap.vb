' Defines the data model for wireless access points, their radios, FlexConnect groups and the ACL,
' VLAN and DHCP settings attached to them. Each ap object owns three radio structures in its slot
' array, and its constructor prepares every list and collection those radios use. FlexGroup
' collects APs and per-group settings into lists that exist from construction. ap_name,
' ap_radiomac and ap_ethmac pair one key string with an ap_index and sort by that key through
' IComparable. The radio structure derives RadioUp, ServicingClients, DFS, BandString and
' LowSNRClients from other fields inside property getters and setters. Every ShouldSerialize
' method here returns False, which keeps that member out of output from serializers that follow
' this naming pattern.
Imports VB = Microsoft.VisualBasic

''' <summary>
''' Record of one queue's name with its allocated, in-use, peak and breach counts; it has no
''' behaviour, so callers fill and read every field directly.
''' </summary>
Public Class IPCQueue
    Public name As String
    Public allocated As Integer
    Public inUse As Integer
    Public maxUsed As Integer
    Public Breached As Integer
End Class
''' <summary>
''' Sort key record: sorting these by name keeps each name paired with its ap_index, so the position
''' in the sorted list does not change the index it carries.
''' </summary>
Public Class ap_name
    Implements IComparable
    Public name As String
    Public ap_index As Integer
    ''' <summary>
    ''' CType throws InvalidCastException when obj is another type, and a Nothing argument makes
    ''' other.name throw NullReferenceException. String.Compare compares culture-aware text, not
    ''' numbers, so "AP-10" sorts before "AP-2" because '1' precedes '2'. A Nothing name sorts
    ''' before any string.
    ''' </summary>
    Public Function CompareTo(ByVal obj As Object) As Integer Implements System.IComparable.CompareTo
        Dim other As ap_name = CType(obj, ap_name)
        Return [String].Compare(name, other.name)
    End Function
End Class
Public Class FlexAP
    Public mac As String
    Public name As String
    Public state As String
    Public mode As String
    Public id As Integer
    ''' <summary>
    ''' Returning False keeps name out of serialized output from serializers that follow the
    ''' ShouldSerialize pattern. The field itself stays readable in code.
    ''' </summary>
    Public Function ShouldSerializename() As Boolean
        Return False
    End Function
End Class
Public Class FlexVlanACL
    Public vlanID As String
    Public type As String
    Public IngressACL As String
    Public EgressACL As String
End Class
Public Class FlexWLanVlan
    Public vlanID As String
    Public wlanID As Integer
    Public inheritance As String
End Class
Public Class FlexPolicyACL
    Public acl As String
End Class
Public Class FlexWebACL
    Public wlanID As Integer
    Public acl As String
    Public ssid As String
End Class
Public Class FlexLocalSplitACL
    Public wlanID As Integer
    Public ssid As String
    Public acl As String
    Public type As String
End Class
Public Class FlexWlanCentralDHCP
    Public wlanID As Integer
    Public CentralDHCP As String
    Public DNSOverride As String
    Public NatPat As String
    Public ssid As String
    Public type As String
End Class
''' <summary>
''' One FlexConnect group. Its lists are created with the object, so they start empty rather than
''' Nothing.
''' </summary>
Public Class FlexGroup
    Public ID As Integer
    Public name As String
    Public vlanMode As Boolean
    Public NativeVlan As Integer
    Public OverrideAPConfig As Boolean
    Public APs As New List(Of FlexAP)
    Public VlanACLs As New List(Of FlexVlanACL)
    Public PolicyACLs As New List(Of FlexPolicyACL)
    Public SplitACLs As New List(Of FlexLocalSplitACL)
    Public WebAuthACLs As New List(Of FlexWebACL)
    Public WlanVlans As New List(Of FlexWLanVlan)
    Public CentralDhcps As New List(Of FlexWlanCentralDHCP)
    Public Usernames As New List(Of String)
    Public EfficientUpgrade As Boolean
    Public APRadiusServer As Boolean
    Public EAPFastAuth As Boolean
    Public LEAPAuth As Boolean
    Public PEAPAuth As Boolean
    Public TLSAuth As Boolean
    Public TLSCertDownload As Boolean
    Public MulticastInfOverride As Boolean
    Public DHCPBroadcastOverride As Boolean
    ''' <summary>
    ''' Per-band statistics, sized and partly filled by the constructor below.
    ''' </summary>
    Public band() As GroupSlotStats
    ''' <summary>
    ''' The constructor does not create stats, so it stays Nothing until a caller assigns it;
    ''' reading its fields before that throws.
    ''' </summary>
    Public stats As stats
    Public JoinedAPs As Integer
    ''' <summary>
    ''' None of these four members is written by pattern-following serializers.
    ''' </summary>
    Public Function ShouldSerializename() As Boolean
        Return False
    End Function
    Public Function ShouldSerializeUserNames() As Boolean
        Return False
    End Function
    Public Function ShouldSerializeband() As Boolean
        Return False
    End Function
    Public Function ShouldSerializestats() As Boolean
        Return False
    End Function
    Public Sub New()
        name = ""
        ' ReDim band(2) gives three elements, indices 0 to 2. Only 0 and 1 get objects, so band(2)
        ' stays Nothing until something assigns it.
        ReDim band(2)
        band(0) = New GroupSlotStats
        band(1) = New GroupSlotStats
        JoinedAPs = 0
    End Sub
End Class
''' <summary>
''' Four independent flags; no code here sets or reads them.
''' </summary>
Public Class FlexConfig
    Public FlexVlanACLInUse As Boolean
    Public FlexWlanVlanUse As Boolean
    Public FlexWlanCentralDHCP As Boolean
    Public FlexWlanSplitACL As Boolean
End Class
Public Class APGroupGlobal
    Public stats As stats
    Public Name As String
    Public EfficientUpgrade As Boolean
    Public PrimaryRadius As String
    Public SecondaryRadius As String
    Public APRadiusServer As Boolean
    Public AuthEAPFast As Boolean
    Public AuthLEAP As Boolean
    Public AuthTLS As Boolean
    Public AuthTLSDownload As Boolean
    Public AuthPEAP As Boolean
    Public MuticastOverriden As Boolean
    Public GroupUsers As Integer
    ''' <summary>
    ''' Unlike FlexGroup, stats is created here, so its counters start at zero instead of Nothing.
    ''' ShouldSerializestats still keeps it out of serialized output.
    ''' </summary>
    Public Sub New()
        Me.stats = New stats
    End Sub
    Public Function ShouldSerializestats() As Boolean
        Return False
    End Function
    Public Function ShouldSerializeName() As Boolean
        Return False
    End Function
End Class
Public Class stats
    Public TotalAPs As Integer
    Public TotalClients As Integer
    Public RFIndexAverage2 As Double
    Public RFIndexAverage5 As Double
    Public RFIndexStandardDeviation2 As Double
    Public RFIndexStandardDeviation5 As Double
    ''' <summary>
    ''' A VB array bound of 5 gives six elements, indices 0 to 5, for each band.
    ''' </summary>
    Public RFIndexTop5Band2(5) As Integer
    Public RFIndexTop5Band5(5) As Integer
    Public MessagesBestPractices As Integer
    Public MessagesConfigError As Integer
    Public MessagesInformation As Integer
    Public MessagesParsingError As Integer
End Class
''' <summary>
''' Same ordering scheme as ap_name, keyed on the radio MAC text.
''' </summary>
Public Class ap_radiomac
    Implements IComparable
    Public radiomac As String
    Public ap_index As Integer
    Public Function CompareTo(ByVal obj As Object) As Integer Implements System.IComparable.CompareTo
        Dim other As ap_radiomac = CType(obj, ap_radiomac)
        ' Compares MACs as culture-aware strings, so the same invalid-cast and Nothing rules as
        ' ap_name apply.
        Return [String].Compare(radiomac, other.radiomac)
    End Function
End Class
''' <summary>
''' Same ordering scheme keyed on the Ethernet MAC text.
''' </summary>
Public Class ap_ethmac
    Implements IComparable
    Public ethmac As String
    Public ap_index As Integer
    Public Function CompareTo(ByVal obj As Object) As Integer Implements System.IComparable.CompareTo
        Dim other As ap_ethmac = CType(obj, ap_ethmac)
        Return [String].Compare(ethmac, other.ethmac)
    End Function
End Class
Public Class MessageItem
    Public ID As Integer
    Public content As String
    ''' <summary>
    ''' The kinds of message the next-generation parser reports, by their catalogue ID.
    ''' </summary>
    Public Enum MessageType
        ''' <summary>
        ''' Each member takes the value of the matching constant, so casting a message ID to
        ''' MessageType gives the member with the same number.
        ''' </summary>
        messageparsing = msg_line_ValuenotFoundID
        messagesectiondelimiter = msg_eofID
        messageexception = msg_exceptionID
    End Enum
    ''' <summary>
    ''' Neither argument is changed, so passing them ByRef leaves the caller's variables as they
    ''' were.
    ''' </summary>
    Public Sub New(ByRef newID As Integer, ByRef newText As String)
        ID = newID
        content = newText
    End Sub
End Class
Public Class ap
    Implements IComparable
    ''' <summary>
    ''' Counts the slots the radio reports. It starts at 0 and is separate from the slot array,
    ''' which always has three entries.
    ''' </summary>
    Public slots As Integer 'how many slots does this radio have
    Public model As String
    Public version As String
    Public name As String
    Public ethmac As String
    Public radiomac As String
    Public controller As String
    ''' <summary>
    ''' Bound 2 gives three radio structures, indices 0 to 2. The constructor fills them all,
    ''' whatever slots says.
    ''' </summary>
    Public slot(2) As radio
    Public ipaddress As String
    Public mask As String
    Public gateway As String
    Public iptype As String
    Public groupname As String
    Public primarysw As String
    Public secondarysw As String
    Public tertiarysw As String
    ''' <summary>
    ''' Declared without a type, so it is Object. PrimaryIP converts it to String on read. Being
    ''' Private, it is reachable only through that property.
    ''' </summary>
    Private wlcprimaryip
    Public secondaryip As String
    Public tertiaryip As String
    Public StaticRadiusPrimary As Boolean
    Public StaticRadiusSecondary As Boolean
    Public GroupRadiusPrimary As Boolean
    Public GroupRadiusSecondary As Boolean
    Public BGN As String
    Public ApGroupID As Integer = 0 'the controller specific group ID ie. every controller can have a Conference Group with a different ID
    Public controllerID As Integer = 0 'the controller specific AP ID ie. every controller can have a AP named AP1 but with a different ID
    Public NGcontrollerID As Integer = 0 'the Next Gen Analyzer controller ID ie. every controller can have a AP named AP1 but with a different ID
    Public serial As String
    Public CertType As String
    Public mode As String
    Public role As String
    Public AdminState As String
    ''' <summary>
    ''' Starts True for each new AP, unlike the other Boolean fields, which default to False.
    ''' </summary>
    Public Primed As Boolean = True
    Public CertExpirationDate As String
    Public NativeVlan As Integer
    Public counted As Boolean
    Public messagesEnh As New MessagesEnh
    Public APUpTime As String
    Public LWAPPUptime As String
    Public JoinTime As String
    Public SyslogServer As String
    Public APUsername As String
    Public TelnetState As String
    Public SSHState As String
    Public dot1xUser As String
    Public vertex As Integer 'the number of the vertex on the visgraph connected to this AP
    Public NATAddress As String
    Public CAPWAPMTU As Integer
    Public FlexVlan As Boolean
    Public FlexVlanACLs As New List(Of FlexVlanACL)
    Public FlexWebACLs As New List(Of FlexWebACL)
    Public FlexLocalSplitACLs As New List(Of FlexLocalSplitACL)
    Public FlexWlanCentralDHCPs As New List(Of FlexWlanCentralDHCP)
    Public FlexWLanVlan As New List(Of FlexWLanVlan)
    Public FlexWLanPolicyACL As New List(Of FlexPolicyACL)
    Public FlexParsingDone As Boolean = False
    Public FlexGroup As String
    Public FlexGroupID As Integer = 0
    Public TCPState As Boolean
    Public MSSSize As Integer
    Public PowerState As String
    Public ID As Integer
    Public DaisyChaining As Boolean
    Public StrictMatchingBGN As Boolean
    Public ATFMode As String
    Public RogueDetection As String
    Public VlanTrunking As Boolean
    Public AntennaBandMode As String
    Public LAGConfigStatus As Boolean
    Public LAGSupport As String
    Public NativeVlanInhe As String
    ''' <summary>
    ''' Orders APs by name with the same culture-aware comparison and the same invalid-cast and
    ''' Nothing rules as ap_name.
    ''' </summary>
    Public Function CompareTo(ByVal obj As Object) As Integer Implements System.IComparable.CompareTo
        Dim other As ap = CType(obj, ap)
        Return [String].Compare(name, other.name)
    End Function
    ''' <summary>
    ''' True only when mode exactly matches "FlexConnect" or "Flex+Bridge". Any other mode gives
    ''' False, including "Local", an empty string or Nothing.
    ''' </summary>
    Public Function isFlex() As Boolean
        If mode = "FlexConnect" Or mode = "Flex+Bridge" Then Return True
        Return False
    End Function
    ''' <summary>
    ''' Applies the same mode test as isFlex, so for any AP the two always return the same result.
    ''' </summary>
    Public Function HasRRMData() As Boolean
        If mode = "FlexConnect" Or mode = "Flex+Bridge" Then Return True
        Return False
    End Function
    ''' <summary>
    ''' Prepares all three slots whatever the real radio count, so later code can add to any slot's
    ''' lists and collections without Nothing checks.
    ''' </summary>
    Public Sub New()
        Dim rx As Integer
        slots = 0
        For rx = 0 To 2
            ' slot(rx) is an array element, so assigning its fields changes the stored structure
            ' directly, not a copy.
            slot(rx).nearMac = New List(Of String)
            slot(rx).nearPower = New List(Of Integer)
            slot(rx).nearChannel = New List(Of Integer)
            slot(rx).nearChannelExt = New List(Of Integer)
            slot(rx).nearChannelWidth = New List(Of Integer)
            slot(rx).nearSlot = New List(Of Integer)
            slot(rx).RadioType = ""
            slot(rx).TXPowerLevels = New Microsoft.VisualBasic.Collection
            slot(rx).ChannelInterference = New Microsoft.VisualBasic.Collection
            slot(rx).ChannelNoise = New Microsoft.VisualBasic.Collection
            slot(rx).SNRLevels = New Microsoft.VisualBasic.Collection
            slot(rx).TXNeigh = 0
            slot(rx).RSSILevels = New Microsoft.VisualBasic.Collection
            slot(rx).PersistentDevices = New Microsoft.VisualBasic.Collection
            slot(rx).RFInfo = False
            ' HighestRX starts at -128 and LowestRX at 128, each at the opposite end of what it
            ' records, rather than at 0.
            slot(rx).HighestRX = -128
            slot(rx).HighestRXonChannel = -128
            slot(rx).LowestRX = 128
            slot(rx).NeighOnChannelCount = 0
            slot(rx).RFIndexSameChannel = 0
            slot(rx).RFIndexSideChannel = 0
            slot(rx).RFIndexRadioUtilization = 0
            slot(rx).RFIndexNoiseSameChannel = 0
            slot(rx).RFIndexNoiseSideChannel = 0
            slot(rx).RFIndexInterferenceSameChannel = 0
            slot(rx).RFIndexInterferenceSideChannel = 0
            slot(rx).RFIndexLowRSSIClients = 0
            slot(rx).RFIndexChannelChangeCount = 0
            ' NeighborCoChannel starts at 100 while every other RFHealth score starts at 0.
            slot(rx).RFHealth.NeighborCoChannel = 100
            slot(rx).RFHealth.NeighborChannelUtilzation = 0
            slot(rx).RFHealth.NoiseSameChannel = 0
            slot(rx).RFHealth.NoiseSideChannel = 0
            slot(rx).RFHealth.InterferenceSameChannel = 0
            slot(rx).RFHealth.InterferenceSideChannel = 0
            slot(rx).RFHealth.LowSNRClients = 0
            slot(rx).RFHealth.Health = 0
            slot(rx).RFHealth.RadioUtilization = 0
            slot(rx).RFHealth.SideChannel = 0
            slot(rx).RFHealth.PDA = 0
            ' WLANList is not created here, so it stays Nothing for every slot until assigned.
            slot(rx).seeme = New List(Of SeemePointer)
        Next
    End Sub
    ''' <summary>
    ''' Wraps the untyped private field. The stored value is returned unchanged, converted to
    ''' String.
    ''' </summary>
    Public Property PrimaryIP() As String
        Get
            Return wlcprimaryip
        End Get
        Set(ByVal value As String)
            wlcprimaryip = value
        End Set
    End Property
    Public Function ShouldSerializename() As Boolean
        Return False
    End Function
    Public Function ShouldSerializegroupname() As Boolean
        Return False
    End Function
    Public Function ShouldSerializeHeardCount() As Boolean
        Return False
    End Function
    Public Function ShouldSerializeSeemeCount() As Boolean
        Return False
    End Function
    Public Function ShouldSerializeseeme() As Boolean
        Return False
    End Function
    Public Function ShouldSerializemessagesEnh() As Boolean
        Return False
    End Function
End Class
''' <summary>
''' Because radio is a structure, copying slot(rx) into a local gives a separate copy of its plain
''' fields. Its lists and collections are references, so the copy and the original share them.
''' </summary>
Public Structure radio
    Public RadioUp As Boolean
    Private _AdminState As String
    Public Property AdminState() As String
        Get
            Return _AdminState
        End Get
        Set(ByVal value As String)
            ' Sets RadioUp from AdminState alone, ignoring OpState. So RadioUp reflects whichever
            ' of AdminState or OpState was set last.
            _AdminState = value
            If AdminState = "Enabled" Then
                RadioUp = True
            Else
                RadioUp = False
            End If
        End Set
    End Property
    Private _OpState As String
    Public Property OpState() As String
        Get
            Return _OpState
        End Get
        Set(ByVal value As String)
            _OpState = value
            ' RadioUp is True only when OpState is "Up" and AdminState is already "Enabled". To
            ' get the combined result, set AdminState first and OpState second. If OpState "Down"
            ' is set and AdminState "Enabled" is then set again, RadioUp becomes True.
            If OpState = "Up" And AdminState = "Enabled" Then
                RadioUp = True
            Else
                RadioUp = False
            End If
        End Set
    End Property
    Private _RadioRole As String
    Public Property RadioRole() As String
        Get
            Return _RadioRole
        End Get
        Set(ByVal value As String)
            _RadioRole = value
            ' Exact text match: only the nine listed roles set ServicingClients True. Any other
            ' value, including Nothing or a different capitalisation, sets it False.
            Select Case value
                Case "Client Serving (Local)", "Client Serving (Remote)", "Bridge", "Flexconnect", "Flex+Bridge", "ACCESS", "UPLINK ACCESS", "DOWNLINK ACCESS", "UPDOWNLINK ACCESS"
                    ServicingClients = True
                Case Else
                    ServicingClients = False
            End Select
        End Set
    End Property
    Public PowerLevels As Integer
    Public AntennaType As String
    Public Diversity As String
    Public Gain As String
    Public RadioType As String
    Public ServicingClients As Boolean
    Public SeemeHot As Integer
    Public Channel As Integer
    Public Power As Integer
    Public AdjustedPower As Integer
    Public MeshRadioRole As String
    Public AssignamentMethod As String
    Public Band As Integer
    Public NoiseProfile As String
    Public InterferenceProfile As String
    Public LoadProfile As String
    Public CoverageProfile As String
    Public NoiseProfileP As String
    Public InterferenceProfileP As String
    Public LoadProfileP As String
    Public CoverageProfileP As String
    Public AutoRFChannel As Boolean
    Public AutoRFPower As Boolean
    Public TXNeigh As Integer            ' holds the number of TX neighbors
    Public TXPowerLevels As VB.Collection    'holds the minimum and maximum allowed on the channel
    Public TXUtilization As Integer      'system specific total TX utilization ie. 0-255
    Public RXUtilization As Integer
    Public TotalUtilization As Integer
    Public AttachedClients As Integer
    Public ChannelInterference As VB.Collection        'container for interference counts per channel
    Public ChannelNoise As VB.Collection
    Public Function PowerindBm() As Integer
        ' Power is a 1-based position in TXPowerLevels, which is a VB Collection. With 8 levels,
        ' Power 3 returns the third item, while 0 or 9 returns 0 instead of failing. TXPowerLevels
        ' must exist; the ap constructor creates it for every slot.
        If Power < 1 Or Power > TXPowerLevels.Count Then
            Return 0
        Else
            Return TXPowerLevels(Power)
        End If
    End Function
    ''' <summary>
    ''' Read-only in effect: the setter discards its value, and the result always comes from Band
    ''' and Channel.
    ''' </summary>
    Public Property DFS() As Boolean
        Get
            ' Band 0 returns False before the channel is checked, so 2.4 GHz channel numbers never
            ' fall into the DFS ranges.
            If Band = 0 Then Return False
            ' For other bands: channels 52 to 64 and 100 to 144 return True. For example, 56 and
            ' 144 give True, while 149 gives False. Any channel not listed, including 0, returns
            ' False.
            Select Case Channel
                Case 36 To 48
                    Return False
                Case 52 To 64
                    Return True
                Case 100 To 144
                    Return True
                Case Is >= 149
                    Return False
                Case Else
                    Return False
            End Select
        End Get
        Set(value As Boolean)

        End Set
    End Property
    ''' <summary>
    ''' Only a counter: nothing in this structure updates it.
    ''' </summary>
    Public FailedClients As Integer        'counter for the clients who's association failed
    Public SNRLevels As VB.Collection                'connected clients SNR collection
    Public RSSILevels As VB.Collection               'connected clients RSSI collection
    Public RFInfo As Boolean                'True if the top five RX & Passive data is available from the system
    Public ChannelWidth As String                    'the channel width in MHz of the radio
    Public ExtensionChannel As String       'the extension channel of the radio
    Public RFIndex As Integer                'the RF Index for the channel ie. average signal strength and packet retry
    Public ChangeCount As Integer            'a counter of the number of times a radio changes channels
    Public PersistentDevices As VB.Collection        'A collection of all unique MAC address with an increasing Channel Change Count
    Public HighestRX As Integer                    'the highest per channel U2N RX from OPCA RRM Statistics
    Public HighestRXonChannel As Integer    'the highest per channel U2N RX from the Neighbor Statistics by channel
    Public LowestRX As Integer              'the lowest U2P RX
    Public NeighOnChannelCount As Integer   'the number of Neighs on Channel
    Public RFIndexSameChannel As Integer    'a numeric scale for the Neighor count and total channel utilization per channel
    Public RFIndexSideChannel As Integer    'as above but for side channels
    Public RFIndexRadioUtilization As Integer
    Public RFIndexNoiseSameChannel As Integer
    Public RFIndexNoiseSideChannel As Integer
    Public RFIndexInterferenceSameChannel As Integer
    Public RFIndexInterferenceSideChannel As Integer
    Public RFIndexLowRSSIClients As Integer
    Public RFIndexChannelChangeCount As Integer
    Public RFHealth As RFHealth
    Public nearMac As List(Of String)
    Public nearPower As List(Of Integer)
    Public nearChannel As List(Of Integer)
    Public nearChannelExt As List(Of Integer)
    Public nearChannelWidth As List(Of Integer)
    Public nearSlot As List(Of Integer)
    Public rxop As String
    Public cca As String
    Public WLANCount As Integer
    Public HighSNRClientsCount As Integer
    Public LowSNRClientsCount As Integer
    ''' <summary>
    ''' Derived from LowSNRClientsCount: a count of 3 gives True, while 0 or any negative count
    ''' gives False. Assigning to it has no effect.
    ''' </summary>
    Public Property LowSNRClients() As Boolean
        Get
            If LowSNRClientsCount > 0 Then Return True
            Return False
        End Get
        Set(value As Boolean)

        End Set
    End Property
    ''' <summary>
    ''' Not created by the ap constructor, unlike the lists around it, so code must assign it before
    ''' adding to it.
    ''' </summary>
    Public WLANList As List(Of Integer)
    Public Property BandString() As String
        Get
            ' Only Band 0 gives "2.4 GHz". Every other value, such as 1, 2 or -1, gives "5 GHz".
            ' The setter ignores what it is given.
            If Band = 0 Then Return "2.4 GHz"
            Return "5 GHz"
        End Get
        Set(value As String)

        End Set
    End Property
    Public SeemeMax As Integer
    Public SeemeMin As Integer
    Public HeardMax As Integer
    Public HeardMin As Integer
    Public HeardCount As Integer
    ''' <summary>
    ''' Created empty for each slot by the ap constructor.
    ''' </summary>
    Public seeme As List(Of SeemePointer)
    Public containment As Integer
    Public CurrentChannelAverageEnergy As Integer
    Public PreviousChannelAverageEnergy As Integer
    Public ChannelChangeCount As Integer
    Public LastChannelChangeTime As String
    Public CurrentBand As String
    Public cof As String
    Public SuggestedMode As String
    ''' <summary>
    ''' From here to the end, each method returns False, so pattern-following serializers leave out
    ''' the matching member. The data stays in the structure for code that reads it directly.
    ''' </summary>
    Public Function ShouldSerializeChannelInterference() As Boolean
        Return False
    End Function
    Public Function ShouldSerializeChannelNoise() As Boolean
        Return False
    End Function
    Public Function ShouldSerializeFailedClients() As Boolean
        Return False
    End Function
    Public Function ShouldSerializeSNRLevels() As Boolean
        Return False
    End Function
    Public Function ShouldSerializeRSSILevels() As Boolean
        Return False
    End Function
    Public Function ShouldSerializeRFInfo() As Boolean
        Return False
    End Function
    Public Function ShouldSerializeExtensionChannel() As Boolean
        Return False
    End Function
    Public Function ShouldSerializeRFIndex() As Boolean
        Return False
    End Function
    Public Function ShouldSerializeHighestRX() As Boolean
        Return False
    End Function
    Public Function ShouldSerializeHighestRXonChannel() As Boolean
        Return False
    End Function
    Public Function ShouldSerializeLowestRX() As Boolean
        Return False
    End Function
    Public Function ShouldSerializeNeighOnChannelCount() As Boolean
        Return False
    End Function
    Public Function ShouldSerializeRFIndexSameChannel() As Boolean
        Return False
    End Function
    Public Function ShouldSerializeRFIndexSideChannel() As Boolean
        Return False
    End Function
    Public Function ShouldSerializeRFIndexRadioUtilization() As Boolean
        Return False
    End Function
    Public Function ShouldSerializeRFIndexNoiseSameChannel() As Boolean
        Return False
    End Function
    Public Function ShouldSerializeRFIndexNoiseSideChannel() As Boolean
        Return False
    End Function
    Public Function ShouldSerializeRFIndexInterferenceSameChannel() As Boolean
        Return False
    End Function
    Public Function ShouldSerializeRFIndexInterferenceSideChannel() As Boolean
        Return False
    End Function
    Public Function ShouldSerializeRFIndexLowRSSIClients() As Boolean
        Return False
    End Function
    Public Function ShouldSerializeRFIndexChannelChangeCount() As Boolean
        Return False
    End Function
    Public Function ShouldSerializeRFHealth() As Boolean
        Return False
    End Function
    Public Function ShouldSerializeLowSNRClients() As Boolean
        Return False
    End Function
    Public Function ShouldSerializeHighSNRClientsCount() As Boolean
        Return False
    End Function
    Public Function ShouldSerializeLowSNRClientsCount() As Boolean
        Return False
    End Function
    Public Function ShouldSerializeWLANList() As Boolean
        Return False
    End Function
    Public Function ShouldSerializeSeemeMax() As Boolean
        Return False
    End Function
    Public Function ShouldSerializeSeemeMin() As Boolean
        Return False
    End Function
    Public Function ShouldSerializeSeemeCound() As Boolean
        Return False
    End Function
    Public Function ShouldSerializeHeardMax() As Boolean
        Return False
    End Function
    Public Function ShouldSerializeHeardMin() As Boolean
        Return False
    End Function
    Public Function ShouldSerializeHeardCount() As Boolean
        Return False
    End Function
End Structure
