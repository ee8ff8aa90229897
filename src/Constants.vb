''' <summary>
''' Holds the application's shared constants: band selectors, health thresholds and labels,
''' validation limits and recommended settings, view titles and tooltip text, result codes, and two
''' enums. Every member is a Const or an enum member, so each value is fixed at compile time and
''' read through the class name. Several unrelated meanings share the value -1, among them
''' FrequencyAny, NOTFOUND, conError, Errors and defaultNotParsed, so a caller must know which
''' constant a result is being compared with.
''' </summary>
Public Class constants
    Public Const Frequency24GHz = 0
    Public Const Frequency5GHz = 1
    ''' <summary>
    ''' FrequencyAny is -1, outside the 0 and 1 band values, so it can never be taken for a specific
    ''' band.
    ''' </summary>
    Public Const FrequencyAny = -1
    Public Const MAXWLANs = 512
    ''' <summary>
    ''' LowHealth (40) stays below MediumHealth (65), so together they split the 0 to 100 health
    ''' scale in the tooltips into three ordered ranges, matching the three RFHealth labels below.
    ''' </summary>
    Public Const LowHealth = 40
    Public Const MediumHealth = 65
    ''' <summary>
    ''' RSSIBins and SNRBins equal CLIENTSIGNALSTRENGTHMAX (7) and CLIENTSNRMAX (10); changing one
    ''' of a pair without the other puts them out of step.
    ''' </summary>
    Public Const RSSIBins = 7
    Public Const SNRBins = 10

    Public Const RFHealthLow = "Low"
    Public Const RFHealthMedium = "Medium"
    Public Const RFHealthHigh = "High"
    Public Const Appversion = "4.4(15)"

    Public Const SHOWNEARBY = "Nearby"
    Public Const SHOWSEEME = "Seeme"

    Public Const TXNeigh = "TX Neighbors"
    Public Const RXNeigh = "RX Neighbors"

    Public Const strRFStats = "RF Stats"
    Public Const strRFHealth = "RF Health"
    Public Const strBand2 = "Band 2.4 GHz"
    Public Const strAPgroups = "AP Groups"
    Public Const strFlexGroups = "Flex Groups"
    Public Const strAPgroupsNeigh = "AP Groups Neighbours"
    Public Const strFlexGroupsNeigh = "Flex Groups Neighbours"
    Public Const StrBand5 = "Band 5 GHz"
    Public Const strSiteSummary = "Site Summary"
    Public Const strIndividualView = "Individual WLC View"
    Public Const strAllAps = "All APs"
    Public Const strFullNeighborList = "Full List"
    Public Const strRFView = "RF View"
    Public Const strAPNeiborList = "Neighbor List"
    Public Const strWLANperSlot0 = "Slot 0 WLANs"
    Public Const strWLANperSlot1 = "Slot 1 WLANs"
    Public Const strWLANperSlotSummary = "WLANs per Slot"
    Public Const strChannelView = "Channel View"
    Public Const strAPGroupsWlans = "AP Groups - WLANs"
    Public Const strAPGroupsAPs = "AP Groups - APs"

    ''' <summary>
    ''' Each heading embeds vbCrLf so it shows on two lines; the matching Tip constant below carries
    ''' the full description.
    ''' </summary>
    Public Const strRFHealthNeighChannelUt = "Neighbor " & vbCrLf & "Channel Capacity"
    Public Const strRFHealthNeighCoChannel = "Neighbor Overlap" & vbCrLf & "Avoidance"
    Public Const strRFHealthSideChannel = "Neighbor Impact" & vbCrLf & "Side Channel"
    Public Const strRFHealthRadioUt = "AP Channel " & vbCrLf & "Capacity"
    Public Const strRFHealthNoiseSame = "Noise " & vbCrLf & "Same Channel"
    Public Const strRFHealthNoiseSide = "Noise " & vbCrLf & "Side Channel"
    Public Const strRFHealthInterferenceSame = "Interference " & vbCrLf & "Same Channel"
    Public Const strRFHealthInterferenceSide = "Interference " & vbCrLf & "Side Channel"
    Public Const strRFHealthLowSNRClients = "Low SNR " & vbCrLf & "Clients"
    Public Const strRFHealthPDA = "Cleanair " & vbCrLf & " Devices"
    Public Const strRFHealthSummary = "Health " & vbCrLf & "Summary"
    Public Const strRFHealthLow = "APs Low " & vbCrLf & "Health"
    Public Const strRFHealthMedium = "APs Medium " & vbCrLf & "Health"
    Public Const strRFHealthHigh = "APs High " & vbCrLf & "Health"
    Public Const strRFHealthAverage = "Health " & vbCrLf & "Average"

    ''' <summary>
    ''' Every tip reads on a 0 to 100 scale where a higher number is better.
    ''' </summary>
    Public Const strRFHealthNeighChannelUtTip = "Channel capacity from other APs on same channel. 0 is no expected capacity, 100 is no utilization"
    Public Const strRFHealthNeighCoChannelTip = "CoChannel interference from other APs. 0 is full impact, 100 no impact -good channel spacing"
    Public Const strRFHealthSideChannelTip = "Other APs operating on side channel impact to this AP. 0 is full impact, 100 perfect health"
    Public Const strRFHealthRadioUtTip = "Estimated Available channel capacity for this AP. 0 is none available, 100 is no utilization"
    Public Const strRFHealthNoiseSameTip = "Noise affecting AP operating channel. 0 is full impact, 100 is perfect health"
    Public Const strRFHealthNoiseSideTip = "Noise affecting side channel to the operating frequency. 0 is full impact, 100 is perfect health"
    Public Const strRFHealthInterferenceSameTip = "Interference (wifi) affecting AP operating channel. 0 is full impact, 100 is perfect health"
    Public Const strRFHealthInterferenceSideTip = "Interference (wifi) affecting side channel to the operating frequency. 0 is full impact, 100 is perfect health"
    Public Const strRFHealthLowSNRClientsTip = "For APs with 5 clients or more, how good are the client SNR values. Low clients are 20SNR or lower. 0 is all bad clients, 100 is all clients have good SNR"
    Public Const strRFHealthPDATip = "Cleanair Persistent device impact on channel. Function of Duty Cycle vs RSSI. 0 is bad health/full impact, 100 is no impact, good health"

    Public Const strFRAInfo = "Flexible Radio Role Information"


    Public Const WorstCount = 5
    Public Const NOTFOUND = -1

    ''' <summary>
    ''' Entries are separated by spaces, commas and trailing periods with no single delimiter, so
    ''' this is free-form text rather than a list with one separator.
    ''' </summary>
    Public Const DeferredVersions = "3.2. 4.0. 4.1. 4.2. 6.0. 5.0. 5.1. 5.2. 7.1 7.2. 7.3. 7.5 7.0.98 7.0.116. 7.0.220. 7.0.230 7.0.235. 7.0.240. 7.4.100.0 7.4.110.0 7.6.100.0, 8.0.100.0, 8.2.121.0, 8.2.111.0, 8.2.110.0, 8.1.131.0, 8.1.111.0, 8.1.102.0, 8.0.100.0,  8.0.120.0, 8.0.110.0 7.6.130.0 7.6.120.0 7.6.110.0, 7.6.100.0, 7.5.102.0 "
    Public Const NGDeferredVersions = "03.03.00.E 03.03.01.E 03.03.02.E"


    Public Const conError = -1
    'Switch and radio policy
    Public Const RadioPolicy11aonly = "802.11a only"

    ''' <summary>
    ''' Channel limits are inclusive ranges, 1 to 14 for 802.11b and 1 to 29 for 802.11a, and
    ''' transmit power levels run from 1 to 8.
    ''' </summary>
    Public Const VALIDSERIALLENGTH = 11
    Public Const CHANNELNUMMIN11b = 1
    Public Const CHANNELNUMMIN11a = 1
    Public Const TXPOWERLEVELMIN = 1
    Public Const TXPOWERLEVELMAX = 8
    Public Const CHANNELNUMMAX11b = 14
    Public Const CHANNELNUMMAX11a = 29

    'Anchor time and WLAN security
    Public Const MINCHANNELANCHORTIME = 8
    Public Const VOCERAMAXPOWER = 14
    Public Const VOCERATPCTHRESHOLD = -65
    Public Const VOCERABEACON = 100
    Public Const VOCERADTIM = 1
    Public Const VOCERAMAXSSID = 5
    ''' <summary>
    ''' 28800 equals 8 times onehour (3600).
    ''' </summary>
    Public Const VOCERAMINTIMEOUT = 28800
    Public Const CLIENTSIGNALSTRENGTHMAX = 7
    Public Const CLIENTSNRMAX = 10

    Public Const ExpDelimiterCommas = "Commas ,"
    ''' <summary>
    ''' Inside a VB string a doubled quote is one quote character, so this value reads Commas and
    ''' Double Quotes ",".
    ''' </summary>
    Public Const ExpDelimiterCommasQuotes = "Commas and Double Quotes "","""
    Public Const ExpDelimiterPipe = "Pipe |"

    Public Const DTIM7920 = 2

    'constant used for the number of controllers that config to site summary worksheet supports
    Public Const MAXCONTROLLERS = 72
    Public Const summarygraphscaling = 75
    Public Const LOWSNR = 25
    Public Const MinRogueRSSI = -80

    'Functions calling back
    Public Const Success = 0
    ''' <summary>
    ''' Four distinct selectors, 0 to 3: count and percentage for SNR, then count and percentage for
    ''' RSSI.
    ''' </summary>
    Public Const SNRCOUNT = 0
    Public Const SNRPERCENTAGE = 1
    Public Const RSSICOUNT = 2
    Public Const RSSIPERCENTAGE = 3

    Public Const APGROUP = 0
    Public Const FLEXGROUP = 1
    ''' <summary>
    ''' Errors, OK and Incomplete are -1, 1 and 2; OK is 1 while Success is 0, so these two sets of
    ''' result codes cannot be used interchangeably.
    ''' </summary>
    Public Const Errors = -1
    Public Const OK = 1
    Public Const Incomplete = 2

    'List and radio buttons
    Public Const NO = 0
    Public Const YES = 1
    Public Const RRM_GROUP = -80
    Public Const TitleBar = "WLC Config Analyzer"

    'RF Enablement Profile Recommended Values

    Public Const defaultMinTX = -100
    ''' <summary>
    ''' The New pair (-10 to 30) is a much narrower range than defaultMinTX and defaultMaxTX (-100
    ''' to 100).
    ''' </summary>
    Public Const defaultMaxTX = 100
    Public Const defaultMinTXNew = -10
    Public Const defaultMaxTXNew = 30
    Public Const defaultNoiseInterval = 180
    Public Const defaultCoverageInterval = 90
    Public Const defaultlLoadInterval = 60
    Public Const defaultSignalInterval = 60


    ''' <summary>
    ''' Shares -1 with NOTFOUND and conError, so a check against it also matches those codes.
    ''' </summary>
    Public Const defaultNotParsed = -1

    Public Const onehour = 3600

    Public Const minLBWIndow = 5

    'Slot constans
    Public Const MAXSLOTS = 2
    ''' <summary>
    ''' Slot indices run from MINSLOTS to MAXSLOTS inclusive, giving three radios, the same 0 To 2
    ''' range that DiffTool.CompareAPs walks.
    ''' </summary>
    Public Const MINSLOTS = 0


    Public Const SCANDEFERTIME = 100

    Public Const EAPRequestRetriesMaximum = 3
    Public Const EAPRequestTimeoutMinimum = 400
    Public Const TacacsMinimumTimeout = 5
    Public Const APMINCertLifetime = 60
    Public Const ContMinCertLifetime = 60

    'CleanAir
    Public Const Temperature = 65

    Public Const HotAp = 3
    ''' <summary>
    ''' HotAPThresold, CoChannelThreshold and AdjacentChannelThreshold all sit at -60, and
    ''' UtilizationThreshold shares 29 with CleanAirDC.
    ''' </summary>
    Public Const HotAPThresold = -60
    Public Const CoChannelThreshold = -60
    Public Const UtilizationThreshold = 29
    Public Const AdjacentChannelThreshold = -60

    'wlc constants
    Public Const CleanAirDC = 29
    Public Const MaxRFBandw80211b = 75
    Public Const MaxRFBandw80211a = 75
    Public Const ReservedRoaming80211b = 6
    Public Const ReservedRoaming80211a = 6

    'WLAN Debug Constants
    Public Const SessionTimeout = 15

    'Voice and Video Profiles
    Public Const SNRRelativeVoice = 10
    Public Const CoverageThreshold = 16

    Public Const CoverageClients = 5
    Public Const PowerThreshold = -70

    Public Const SNRRelativeVocera = 10

    'signal strength makes sense it user puts in constant
    Public Const RSSIMIN = -100
    ''' <summary>
    ''' RSSIMIN and RSSIMAX bound an inclusive range from -100 to -52, where a more negative number
    ''' is a weaker signal.
    ''' </summary>
    Public Const RSSIMAX = -52
    ''' <summary>
    ''' Members with no explicit value are numbered from 0 in declaration order, so None is 0, and
    ''' inserting or reordering members shifts every later value.
    ''' </summary>
    Public Enum FlexParsing
        None
        WlanVLans
        VlanACL
        WebPolicyACL
        SplitACL
        CentralDHCP
        PolicyACL
        UserNames
    End Enum

    ''' <summary>
    ''' WLAN, GuestLAN and RLAN take the values 0, 1 and 2 by position.
    ''' </summary>
    Public Enum WlanTypes
        WLAN
        GuestLAN
        RLAN
    End Enum


End Class
