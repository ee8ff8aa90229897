''' <summary>
''' Holds best-practice bookkeeping for eleven parallel categories: AP, General, Voice, Mobility,
''' RF, Mesh, Spectralink, Vocera, Flex, BYOD and Security. For each category, BestPractices keeps a
''' list of integers, an enabled total and a compliance figure, plus one overall compliance that
''' starts at 0. BestPracticesEnableLists holds the same categories as lists of ID and enabled-flag
''' pairs. MessagesEnh collects MessageItem objects, but admits only those whose ID already appears
''' in Config_Analyzer.messages.messagesClassDB.
''' </summary>
Public Class BestPractices
    Public AP As New List(Of Integer)
    Public General As New List(Of Integer)
    Public Voice As New List(Of Integer)
    Public Mobility As New List(Of Integer)
    Public RF As New List(Of Integer)
    Public Mesh As New List(Of Integer)
    Public Spectralink As New List(Of Integer)
    Public Vocera As New List(Of Integer)
    Public Flex As New List(Of Integer)
    Public BYOD As New List(Of Integer)
    Public Security As New List(Of Integer)

    ''' <summary>
    ''' There is one counter for each category list above, in the same order. Nothing in this class
    ''' fills or checks them, so they stay 0 until other code sets them.
    ''' </summary>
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

    Public compliance As Integer = 0


End Class


Public Class MessagesEnh
    Public messages As New List(Of MessageItem)

    Sub Add(ByVal msgItem As MessageItem)
        ' FindIndex returns -1 when no catalogue entry has the same ID, so unknown items are
        ' dropped silently. A known ID is appended again on every call, because there is no
        ' duplicate check.
        Dim index = Config_Analyzer.messages.messagesClassDB.FindIndex(Function(x) x.ID = msgItem.ID)
        If index <> -1 Then
            Dim result = Config_Analyzer.messages.messagesClassDB(index)

            messages.Add(msgItem)
        End If
    End Sub

End Class

Public Class BestPracticesEnable
    Public bestPracticesID As Integer = 0
    Public bestPracticesEnabled As Boolean = False

    ''' <summary>
    ''' The parameterless form leaves the ID at 0 and the flag False.
    ''' </summary>
    Public Sub New()

    End Sub
    ''' <summary>
    ''' The ByRef argument is only read, so the caller's variable is unchanged. This form always
    ''' marks the entry enabled.
    ''' </summary>
    Public Sub New(ByRef id As Integer)
        bestPracticesID = id
        bestPracticesEnabled = True
    End Sub
End Class

''' <summary>
''' The activated best practices of the catalogue by category (messages.setBestPractices fills
''' them), each with its enabled flag.
''' </summary>
Public Class BestPracticesEnableLists
    Public AP As New List(Of BestPracticesEnable)
    Public General As New List(Of BestPracticesEnable)
    Public Voice As New List(Of BestPracticesEnable)
    Public Mobility As New List(Of BestPracticesEnable)
    Public RF As New List(Of BestPracticesEnable)
    Public Mesh As New List(Of BestPracticesEnable)
    Public Spectralink As New List(Of BestPracticesEnable)
    Public Vocera As New List(Of BestPracticesEnable)
    Public Flex As New List(Of BestPracticesEnable)
    Public BYOD As New List(Of BestPracticesEnable)
    Public Security As New List(Of BestPracticesEnable)
End Class
