Option Strict On
Option Explicit On


Namespace My
    
    <Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.VisualStudio.Editors.SettingsDesigner.SettingsSingleFileGenerator", "16.10.0.0"),  _
     Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Partial Friend NotInheritable Class MySettings
        Inherits Global.System.Configuration.ApplicationSettingsBase
        
        Private Shared defaultInstance As MySettings = CType(Global.System.Configuration.ApplicationSettingsBase.Synchronized(New MySettings()),MySettings)
        
#Region "My.Settings Auto-Save Functionality"
#If _MyType = "WindowsForms" Then
    Private Shared addedHandler As Boolean

    Private Shared addedHandlerLockObject As New Object

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
    Private Shared Sub AutoSaveSettings(sender As Global.System.Object, e As Global.System.EventArgs)
        If My.Application.SaveMySettingsOnExit Then
            My.Settings.Save()
        End If
    End Sub
#End If
#End Region
        
        Public Shared ReadOnly Property [Default]() As MySettings
            Get
                
#If _MyType = "WindowsForms" Then
               If Not addedHandler Then
                    SyncLock addedHandlerLockObject
                        If Not addedHandler Then
                            AddHandler My.Application.Shutdown, AddressOf AutoSaveSettings
                            addedHandler = True
                        End If
                    End SyncLock
                End If
#End If
                Return defaultInstance
            End Get
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("-60")>  _
        Public Property AdjacentChannelThreshold() As Integer
            Get
                Return CType(Me("AdjacentChannelThreshold"),Integer)
            End Get
            Set
                Me("AdjacentChannelThreshold") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("AP Name")>  _
        Public Property APIdentity() As String
            Get
                Return CType(Me("APIdentity"),String)
            End Get
            Set
                Me("APIdentity") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("None")>  _
        Public Property ApplicationChecks() As String
            Get
                Return CType(Me("ApplicationChecks"),String)
            End Get
            Set
                Me("ApplicationChecks") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("29")>  _
        Public Property APUtilization() As Integer
            Get
                Return CType(Me("APUtilization"),Integer)
            End Get
            Set
                Me("APUtilization") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property AskForAuditTypes() As Boolean
            Get
                Return CType(Me("AskForAuditTypes"),Boolean)
            End Get
            Set
                Me("AskForAuditTypes") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property check7920APCAC() As Boolean
            Get
                Return CType(Me("check7920APCAC"),Boolean)
            End Get
            Set
                Me("check7920APCAC") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property check7920ClientCAC() As Boolean
            Get
                Return CType(Me("check7920ClientCAC"),Boolean)
            End Get
            Set
                Me("check7920ClientCAC") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property check80211aACM() As Boolean
            Get
                Return CType(Me("check80211aACM"),Boolean)
            End Get
            Set
                Me("check80211aACM") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property check80211aBeacon() As Boolean
            Get
                Return CType(Me("check80211aBeacon"),Boolean)
            End Get
            Set
                Me("check80211aBeacon") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property check80211aDTMI() As Boolean
            Get
                Return CType(Me("check80211aDTMI"),Boolean)
            End Get
            Set
                Me("check80211aDTMI") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property check80211aLowDataRates() As Boolean
            Get
                Return CType(Me("check80211aLowDataRates"),Boolean)
            End Get
            Set
                Me("check80211aLowDataRates") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property check80211b5DataRate() As Boolean
            Get
                Return CType(Me("check80211b5DataRate"),Boolean)
            End Get
            Set
                Me("check80211b5DataRate") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property check80211bACM() As Boolean
            Get
                Return CType(Me("check80211bACM"),Boolean)
            End Get
            Set
                Me("check80211bACM") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property check80211bDTMI() As Boolean
            Get
                Return CType(Me("check80211bDTMI"),Boolean)
            End Get
            Set
                Me("check80211bDTMI") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property check80211bLoadACM() As Boolean
            Get
                Return CType(Me("check80211bLoadACM"),Boolean)
            End Get
            Set
                Me("check80211bLoadACM") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property check80211bLowDataRates() As Boolean
            Get
                Return CType(Me("check80211bLowDataRates"),Boolean)
            End Get
            Set
                Me("check80211bLowDataRates") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property check80211bShortPreamble() As Boolean
            Get
                Return CType(Me("check80211bShortPreamble"),Boolean)
            End Get
            Set
                Me("check80211bShortPreamble") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property check80211GRatesMandatory() As Boolean
            Get
                Return CType(Me("check80211GRatesMandatory"),Boolean)
            End Get
            Set
                Me("check80211GRatesMandatory") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property checkAAAOverride() As Boolean
            Get
                Return CType(Me("checkAAAOverride"),Boolean)
            End Get
            Set
                Me("checkAAAOverride") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property checkAdjacentChannel() As Boolean
            Get
                Return CType(Me("checkAdjacentChannel"),Boolean)
            End Get
            Set
                Me("checkAdjacentChannel") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property checkAPCertyType() As Boolean
            Get
                Return CType(Me("checkAPCertyType"),Boolean)
            End Get
            Set
                Me("checkAPCertyType") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property checkAPController() As Boolean
            Get
                Return CType(Me("checkAPController"),Boolean)
            End Get
            Set
                Me("checkAPController") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property CheckAPGroup() As Boolean
            Get
                Return CType(Me("CheckAPGroup"),Boolean)
            End Get
            Set
                Me("CheckAPGroup") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property checkAPM() As Boolean
            Get
                Return CType(Me("checkAPM"),Boolean)
            End Get
            Set
                Me("checkAPM") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property checkAPManagerGateway() As Boolean
            Get
                Return CType(Me("checkAPManagerGateway"),Boolean)
            End Get
            Set
                Me("checkAPManagerGateway") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property checkAPManBackup() As Boolean
            Get
                Return CType(Me("checkAPManBackup"),Boolean)
            End Get
            Set
                Me("checkAPManBackup") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property checkAPPrimaryEmpty() As Boolean
            Get
                Return CType(Me("checkAPPrimaryEmpty"),Boolean)
            End Get
            Set
                Me("checkAPPrimaryEmpty") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property checkAPSlots() As Boolean
            Get
                Return CType(Me("checkAPSlots"),Boolean)
            End Get
            Set
                Me("checkAPSlots") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property checkAPSSH() As Boolean
            Get
                Return CType(Me("checkAPSSH"),Boolean)
            End Get
            Set
                Me("checkAPSSH") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property checkAPSyslog() As Boolean
            Get
                Return CType(Me("checkAPSyslog"),Boolean)
            End Get
            Set
                Me("checkAPSyslog") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property checkAPTXLevels() As Boolean
            Get
                Return CType(Me("checkAPTXLevels"),Boolean)
            End Get
            Set
                Me("checkAPTXLevels") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property checkAPUsername() As Boolean
            Get
                Return CType(Me("checkAPUsername"),Boolean)
            End Get
            Set
                Me("checkAPUsername") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property checkAPUtilization() As Boolean
            Get
                Return CType(Me("checkAPUtilization"),Boolean)
            End Get
            Set
                Me("checkAPUtilization") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property checkARPUnicast() As Boolean
            Get
                Return CType(Me("checkARPUnicast"),Boolean)
            End Get
            Set
                Me("checkARPUnicast") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property checkChannelAssignament() As Boolean
            Get
                Return CType(Me("checkChannelAssignament"),Boolean)
            End Get
            Set
                Me("checkChannelAssignament") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property checkCoChannel() As Boolean
            Get
                Return CType(Me("checkCoChannel"),Boolean)
            End Get
            Set
                Me("checkCoChannel") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property checkCountryCodes() As Boolean
            Get
                Return CType(Me("checkCountryCodes"),Boolean)
            End Get
            Set
                Me("checkCountryCodes") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property CheckCoverageClient() As Boolean
            Get
                Return CType(Me("CheckCoverageClient"),Boolean)
            End Get
            Set
                Me("CheckCoverageClient") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property checkCoverageThreshold() As Boolean
            Get
                Return CType(Me("checkCoverageThreshold"),Boolean)
            End Get
            Set
                Me("checkCoverageThreshold") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property checkDB() As Boolean
            Get
                Return CType(Me("checkDB"),Boolean)
            End Get
            Set
                Me("checkDB") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property checkDHCPReq() As Boolean
            Get
                Return CType(Me("checkDHCPReq"),Boolean)
            End Get
            Set
                Me("checkDHCPReq") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property checkDuplicatedAddress() As Boolean
            Get
                Return CType(Me("checkDuplicatedAddress"),Boolean)
            End Get
            Set
                Me("checkDuplicatedAddress") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property checkEmptyAddress() As Boolean
            Get
                Return CType(Me("checkEmptyAddress"),Boolean)
            End Get
            Set
                Me("checkEmptyAddress") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property checkFindSSIDVoice() As Boolean
            Get
                Return CType(Me("checkFindSSIDVoice"),Boolean)
            End Get
            Set
                Me("checkFindSSIDVoice") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property checkGain() As Boolean
            Get
                Return CType(Me("checkGain"),Boolean)
            End Get
            Set
                Me("checkGain") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property checkHReap() As Boolean
            Get
                Return CType(Me("checkHReap"),Boolean)
            End Get
            Set
                Me("checkHReap") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property checkLB() As Boolean
            Get
                Return CType(Me("checkLB"),Boolean)
            End Get
            Set
                Me("checkLB") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property checkLowSNRClients() As Boolean
            Get
                Return CType(Me("checkLowSNRClients"),Boolean)
            End Get
            Set
                Me("checkLowSNRClients") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("10")>  _
        Public Property checkLowSNRValue() As Integer
            Get
                Return CType(Me("checkLowSNRValue"),Integer)
            End Get
            Set
                Me("checkLowSNRValue") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property checkMFPClient() As Boolean
            Get
                Return CType(Me("checkMFPClient"),Boolean)
            End Get
            Set
                Me("checkMFPClient") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property checkMobility() As Boolean
            Get
                Return CType(Me("checkMobility"),Boolean)
            End Get
            Set
                Me("checkMobility") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property checkMobilityAllSymmetric() As Boolean
            Get
                Return CType(Me("checkMobilityAllSymmetric"),Boolean)
            End Get
            Set
                Me("checkMobilityAllSymmetric") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property checkMobilityL3Symmetric() As Boolean
            Get
                Return CType(Me("checkMobilityL3Symmetric"),Boolean)
            End Get
            Set
                Me("checkMobilityL3Symmetric") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property checkMobilityMultAddress() As Boolean
            Get
                Return CType(Me("checkMobilityMultAddress"),Boolean)
            End Get
            Set
                Me("checkMobilityMultAddress") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property checkMobilityMulticast() As Boolean
            Get
                Return CType(Me("checkMobilityMulticast"),Boolean)
            End Get
            Set
                Me("checkMobilityMulticast") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property checkMobilityPrivateMultAddress() As Boolean
            Get
                Return CType(Me("checkMobilityPrivateMultAddress"),Boolean)
            End Get
            Set
                Me("checkMobilityPrivateMultAddress") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property CheckMulticast() As Boolean
            Get
                Return CType(Me("CheckMulticast"),Boolean)
            End Get
            Set
                Me("CheckMulticast") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property CheckPowerAssignament() As Boolean
            Get
                Return CType(Me("CheckPowerAssignament"),Boolean)
            End Get
            Set
                Me("CheckPowerAssignament") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property checkPowerThreshold() As Boolean
            Get
                Return CType(Me("checkPowerThreshold"),Boolean)
            End Get
            Set
                Me("checkPowerThreshold") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property checkRFGroup() As Boolean
            Get
                Return CType(Me("checkRFGroup"),Boolean)
            End Get
            Set
                Me("checkRFGroup") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property checkRRMConfig() As Boolean
            Get
                Return CType(Me("checkRRMConfig"),Boolean)
            End Get
            Set
                Me("checkRRMConfig") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property checkSessionTimeout() As Boolean
            Get
                Return CType(Me("checkSessionTimeout"),Boolean)
            End Get
            Set
                Me("checkSessionTimeout") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property checkSpectralink80211b11mpbs() As Boolean
            Get
                Return CType(Me("checkSpectralink80211b11mpbs"),Boolean)
            End Get
            Set
                Me("checkSpectralink80211b11mpbs") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property checkSpectralink80211bDTMI() As Boolean
            Get
                Return CType(Me("checkSpectralink80211bDTMI"),Boolean)
            End Get
            Set
                Me("checkSpectralink80211bDTMI") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property checkSpectralinkALBDisabled() As Boolean
            Get
                Return CType(Me("checkSpectralinkALBDisabled"),Boolean)
            End Get
            Set
                Me("checkSpectralinkALBDisabled") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property checkSpectralinkARPUnicast() As Boolean
            Get
                Return CType(Me("checkSpectralinkARPUnicast"),Boolean)
            End Get
            Set
                Me("checkSpectralinkARPUnicast") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property checkSpectralinkBroadcastSSID() As Boolean
            Get
                Return CType(Me("checkSpectralinkBroadcastSSID"),Boolean)
            End Get
            Set
                Me("checkSpectralinkBroadcastSSID") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property checkSpectralinkClientCACEnabled() As Boolean
            Get
                Return CType(Me("checkSpectralinkClientCACEnabled"),Boolean)
            End Get
            Set
                Me("checkSpectralinkClientCACEnabled") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property checkSpectralinkDTPCDisabled() As Boolean
            Get
                Return CType(Me("checkSpectralinkDTPCDisabled"),Boolean)
            End Get
            Set
                Me("checkSpectralinkDTPCDisabled") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property checkSpectralinkEDCA() As Boolean
            Get
                Return CType(Me("checkSpectralinkEDCA"),Boolean)
            End Get
            Set
                Me("checkSpectralinkEDCA") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property checkSpectralinkMulticastAddress() As Boolean
            Get
                Return CType(Me("checkSpectralinkMulticastAddress"),Boolean)
            End Get
            Set
                Me("checkSpectralinkMulticastAddress") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property checkSpectralinkMulticastMode() As Boolean
            Get
                Return CType(Me("checkSpectralinkMulticastMode"),Boolean)
            End Get
            Set
                Me("checkSpectralinkMulticastMode") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property checkSpectralinkPlatinumWLAN() As Boolean
            Get
                Return CType(Me("checkSpectralinkPlatinumWLAN"),Boolean)
            End Get
            Set
                Me("checkSpectralinkPlatinumWLAN") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property checkSpectralinkShortPreamble() As Boolean
            Get
                Return CType(Me("checkSpectralinkShortPreamble"),Boolean)
            End Get
            Set
                Me("checkSpectralinkShortPreamble") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property checkSpectralinkWMMDisabled() As Boolean
            Get
                Return CType(Me("checkSpectralinkWMMDisabled"),Boolean)
            End Get
            Set
                Me("checkSpectralinkWMMDisabled") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property checkSTP() As Boolean
            Get
                Return CType(Me("checkSTP"),Boolean)
            End Get
            Set
                Me("checkSTP") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property checkTemp() As Boolean
            Get
                Return CType(Me("checkTemp"),Boolean)
            End Get
            Set
                Me("checkTemp") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property checkVersion() As Boolean
            Get
                Return CType(Me("checkVersion"),Boolean)
            End Get
            Set
                Me("checkVersion") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property checkVirtualAddress() As Boolean
            Get
                Return CType(Me("checkVirtualAddress"),Boolean)
            End Get
            Set
                Me("checkVirtualAddress") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property checkVocera11bTPCThreshold() As Boolean
            Get
                Return CType(Me("checkVocera11bTPCThreshold"),Boolean)
            End Get
            Set
                Me("checkVocera11bTPCThreshold") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property checkVocera11mbps() As Boolean
            Get
                Return CType(Me("checkVocera11mbps"),Boolean)
            End Get
            Set
                Me("checkVocera11mbps") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property checkVocera80211bDTPC() As Boolean
            Get
                Return CType(Me("checkVocera80211bDTPC"),Boolean)
            End Get
            Set
                Me("checkVocera80211bDTPC") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property checkVocera80211gdisabled() As Boolean
            Get
                Return CType(Me("checkVocera80211gdisabled"),Boolean)
            End Get
            Set
                Me("checkVocera80211gdisabled") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property checkVoceraAPGroups() As Boolean
            Get
                Return CType(Me("checkVoceraAPGroups"),Boolean)
            End Get
            Set
                Me("checkVoceraAPGroups") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property checkVoceraAPTXPowerlimit() As Boolean
            Get
                Return CType(Me("checkVoceraAPTXPowerlimit"),Boolean)
            End Get
            Set
                Me("checkVoceraAPTXPowerlimit") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property checkVoceraARPUnicast() As Boolean
            Get
                Return CType(Me("checkVoceraARPUnicast"),Boolean)
            End Get
            Set
                Me("checkVoceraARPUnicast") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property checkVoceraDTMI() As Boolean
            Get
                Return CType(Me("checkVoceraDTMI"),Boolean)
            End Get
            Set
                Me("checkVoceraDTMI") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property checkVoceraLB() As Boolean
            Get
                Return CType(Me("checkVoceraLB"),Boolean)
            End Get
            Set
                Me("checkVoceraLB") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property checkVoceraMinClientSNR() As Boolean
            Get
                Return CType(Me("checkVoceraMinClientSNR"),Boolean)
            End Get
            Set
                Me("checkVoceraMinClientSNR") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property checkVoceraShortPreamble() As Boolean
            Get
                Return CType(Me("checkVoceraShortPreamble"),Boolean)
            End Get
            Set
                Me("checkVoceraShortPreamble") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property checkVoice11a() As Boolean
            Get
                Return CType(Me("checkVoice11a"),Boolean)
            End Get
            Set
                Me("checkVoice11a") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property checkVoiceAironet() As Boolean
            Get
                Return CType(Me("checkVoiceAironet"),Boolean)
            End Get
            Set
                Me("checkVoiceAironet") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property checkVoiceDCAPeriod() As Boolean
            Get
                Return CType(Me("checkVoiceDCAPeriod"),Boolean)
            End Get
            Set
                Me("checkVoiceDCAPeriod") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property checkVoiceDiversity() As Boolean
            Get
                Return CType(Me("checkVoiceDiversity"),Boolean)
            End Get
            Set
                Me("checkVoiceDiversity") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property checkVoiceExclusionTimer() As Boolean
            Get
                Return CType(Me("checkVoiceExclusionTimer"),Boolean)
            End Get
            Set
                Me("checkVoiceExclusionTimer") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property checkVoiceDTPC11b() As Boolean
            Get
                Return CType(Me("checkVoiceDTPC11b"),Boolean)
            End Get
            Set
                Me("checkVoiceDTPC11b") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property checkVoiceHighRates11b() As Boolean
            Get
                Return CType(Me("checkVoiceHighRates11b"),Boolean)
            End Get
            Set
                Me("checkVoiceHighRates11b") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property checkVoiceHoldoff() As Boolean
            Get
                Return CType(Me("checkVoiceHoldoff"),Boolean)
            End Get
            Set
                Me("checkVoiceHoldoff") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property checkVoiceL2Policies() As Boolean
            Get
                Return CType(Me("checkVoiceL2Policies"),Boolean)
            End Get
            Set
                Me("checkVoiceL2Policies") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property checkVoiceMAC() As Boolean
            Get
                Return CType(Me("checkVoiceMAC"),Boolean)
            End Get
            Set
                Me("checkVoiceMAC") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property checkVoiceP2P() As Boolean
            Get
                Return CType(Me("checkVoiceP2P"),Boolean)
            End Get
            Set
                Me("checkVoiceP2P") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property checkVoiceTSM11a() As Boolean
            Get
                Return CType(Me("checkVoiceTSM11a"),Boolean)
            End Get
            Set
                Me("checkVoiceTSM11a") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property checkVoiceTSM11b() As Boolean
            Get
                Return CType(Me("checkVoiceTSM11b"),Boolean)
            End Get
            Set
                Me("checkVoiceTSM11b") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property checkWiredProtocols() As Boolean
            Get
                Return CType(Me("checkWiredProtocols"),Boolean)
            End Get
            Set
                Me("checkWiredProtocols") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property checkWLANAironet() As Boolean
            Get
                Return CType(Me("checkWLANAironet"),Boolean)
            End Get
            Set
                Me("checkWLANAironet") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property checkWLANConfig() As Boolean
            Get
                Return CType(Me("checkWLANConfig"),Boolean)
            End Get
            Set
                Me("checkWLANConfig") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property checkWLANExclusions() As Boolean
            Get
                Return CType(Me("checkWLANExclusions"),Boolean)
            End Get
            Set
                Me("checkWLANExclusions") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property checkWMM() As Boolean
            Get
                Return CType(Me("checkWMM"),Boolean)
            End Get
            Set
                Me("checkWMM") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property checkWPAandWPA2() As Boolean
            Get
                Return CType(Me("checkWPAandWPA2"),Boolean)
            End Get
            Set
                Me("checkWPAandWPA2") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property chekAPHot() As Boolean
            Get
                Return CType(Me("chekAPHot"),Boolean)
            End Get
            Set
                Me("chekAPHot") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property chekVoceraMulticastEnabled() As Boolean
            Get
                Return CType(Me("chekVoceraMulticastEnabled"),Boolean)
            End Get
            Set
                Me("chekVoceraMulticastEnabled") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property chkAPTelnet() As Boolean
            Get
                Return CType(Me("chkAPTelnet"),Boolean)
            End Get
            Set
                Me("chkAPTelnet") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("29")>  _
        Public Property CleanAirDCReport() As Integer
            Get
                Return CType(Me("CleanAirDCReport"),Integer)
            End Get
            Set
                Me("CleanAirDCReport") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("-60")>  _
        Public Property CoChannelThreshold() As Integer
            Get
                Return CType(Me("CoChannelThreshold"),Integer)
            End Get
            Set
                Me("CoChannelThreshold") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("5")>  _
        Public Property CoverageClients() As Integer
            Get
                Return CType(Me("CoverageClients"),Integer)
            End Get
            Set
                Me("CoverageClients") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("16")>  _
        Public Property CoverageThreshold() As Integer
            Get
                Return CType(Me("CoverageThreshold"),Integer)
            End Get
            Set
                Me("CoverageThreshold") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property DisplaySummary() As Boolean
            Get
                Return CType(Me("DisplaySummary"),Boolean)
            End Get
            Set
                Me("DisplaySummary") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Commas ,")>  _
        Public Property ExpDelimiter() As String
            Get
                Return CType(Me("ExpDelimiter"),String)
            End Get
            Set
                Me("ExpDelimiter") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property exportAPList() As Boolean
            Get
                Return CType(Me("exportAPList"),Boolean)
            End Get
            Set
                Me("exportAPList") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property ExportControllerInfo() As Boolean
            Get
                Return CType(Me("ExportControllerInfo"),Boolean)
            End Get
            Set
                Me("ExportControllerInfo") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property ExportNearby() As Boolean
            Get
                Return CType(Me("ExportNearby"),Boolean)
            End Get
            Set
                Me("ExportNearby") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property ExportRFGroups() As Boolean
            Get
                Return CType(Me("ExportRFGroups"),Boolean)
            End Get
            Set
                Me("ExportRFGroups") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property exportRFSummary() As Boolean
            Get
                Return CType(Me("exportRFSummary"),Boolean)
            End Get
            Set
                Me("exportRFSummary") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property ExportSeeme() As Boolean
            Get
                Return CType(Me("ExportSeeme"),Boolean)
            End Get
            Set
                Me("ExportSeeme") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property ExportWarnings() As Boolean
            Get
                Return CType(Me("ExportWarnings"),Boolean)
            End Get
            Set
                Me("ExportWarnings") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("3")>  _
        Public Property HotApDetecting() As Integer
            Get
                Return CType(Me("HotApDetecting"),Integer)
            End Get
            Set
                Me("HotApDetecting") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("-60")>  _
        Public Property HotAPThresold() As Integer
            Get
                Return CType(Me("HotAPThresold"),Integer)
            End Get
            Set
                Me("HotAPThresold") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("75")>  _
        Public Property MaxRFBandw80211a() As Integer
            Get
                Return CType(Me("MaxRFBandw80211a"),Integer)
            End Get
            Set
                Me("MaxRFBandw80211a") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("75")>  _
        Public Property MaxRFBandw80211b() As Integer
            Get
                Return CType(Me("MaxRFBandw80211b"),Integer)
            End Get
            Set
                Me("MaxRFBandw80211b") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("15")>  _
        Public Property minSessionTimeout() As Integer
            Get
                Return CType(Me("minSessionTimeout"),Integer)
            End Get
            Set
                Me("minSessionTimeout") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("-70")>  _
        Public Property PowerThreshold() As Integer
            Get
                Return CType(Me("PowerThreshold"),Integer)
            End Get
            Set
                Me("PowerThreshold") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("6")>  _
        Public Property ReservedRoaming80211a() As Integer
            Get
                Return CType(Me("ReservedRoaming80211a"),Integer)
            End Get
            Set
                Me("ReservedRoaming80211a") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("6")>  _
        Public Property ReservedRoaming80211b() As Integer
            Get
                Return CType(Me("ReservedRoaming80211b"),Integer)
            End Get
            Set
                Me("ReservedRoaming80211b") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property SelectedPath() As String
            Get
                Return CType(Me("SelectedPath"),String)
            End Get
            Set
                Me("SelectedPath") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("65")>  _
        Public Property temp() As Integer
            Get
                Return CType(Me("temp"),Integer)
            End Get
            Set
                Me("temp") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property ToolTips() As Boolean
            Get
                Return CType(Me("ToolTips"),Boolean)
            End Get
            Set
                Me("ToolTips") = value
            End Set
        End Property

    End Class
End Namespace

Namespace My
    
    <Global.Microsoft.VisualBasic.HideModuleNameAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute()>  _
    Friend Module MySettingsProperty
        
        <Global.System.ComponentModel.Design.HelpKeywordAttribute("My.Settings")>  _
        Friend ReadOnly Property Settings() As Global.Config_Analyzer.My.MySettings
            Get
                Return Global.Config_Analyzer.My.MySettings.Default
            End Get
        End Property
    End Module
End Namespace
