''' <summary>
''' Holds shared settings tables and fills GeneralChecks with default check flags and a
''' space-separated Deferred string.
''' </summary>
Module settings
    Public Application As Hashtable
    Public VoiceChecks As Hashtable
    Public GeneralChecks As Hashtable
    Public Sub SaveSettings()

    End Sub
    ''' <summary>
    ''' GeneralChecks must already be created, and Hashtable.Add throws on an existing key, so
    ''' calling this twice fails.
    ''' </summary>
    Sub DefaultValues()
        GeneralChecks.Add("checkSTP", True)
        GeneralChecks.Add("CheckLB", True)
        GeneralChecks.Add("checkDB", True)
        GeneralChecks.Add("checkTemp", True)
        GeneralChecks.Add("checkVersion", True)
        GeneralChecks.Add("Deferred", "4.0.206.0 4.0.179.5 3.2.150.6 4.0.155.0 4.0.207.0 4.1.171.0 4.1.181.0 4.2.173.0")
    End Sub

End Module
