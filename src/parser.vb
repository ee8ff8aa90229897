' Keeps one shared text reader and the current line, so a single config file is read at a time,
' and resets the current config set before a parse. OpenFile sets textstream, which Readline, Peek
' and Close all use, so it has to succeed first. Readline fills text_line and raises EndofFile
' once the reader has no more data, so the last line is read in the same call that sets the flag.
' Failures in OpenFile and Close are shown in an error box and also logged as message 10011 on a
' controller.
Imports System.IO


Public Class parser
    Public Shared text_line As String
    Public Shared textstream As StreamReader
    ''' <summary>
    ''' Only OpenFile sets this back to False, so each new file has to go through OpenFile before
    ''' Readline is used.
    ''' </summary>
    Public Shared EndofFile = False

    Public Shared Sub Readline()
        ' textstream must already be open, so OpenFile has to have returned 0.
        text_line = string_lib.TrimRight(textstream.ReadLine())
        ' A line that starts with " --Mor" loses its first 36 characters, because Mid from
        ' position 37 keeps the rest. For example, a 40-character line keeps its last 4
        ' characters.
        If Mid(text_line, 1, 6) = " --Mor" Then text_line = Mid(text_line, 37)
        ' This check comes after the read, so the call that reads the final line also sets
        ' EndofFile. A loop that stops on EndofFile still gets to handle that line.
        If textstream.EndOfStream Then EndofFile = True
    End Sub
    Public Shared Function Peek()
        Dim line As Object
        ' StreamReader.Peek returns the next character code without consuming it, or -1 when
        ' nothing is left to read, so a caller can look ahead without changing text_line.
        line = textstream.Peek()
        Return line
    End Function

    Public Shared Sub Close()
        Try
            textstream.Close()
        Catch ex As Exception
            Dim trace As New StackTrace

            ' Frame 0 is the method that built the StackTrace, so funcname names this method in
            ' the report.
            Dim funcname As String = trace.GetFrame(0).GetMethod().Name
            ' The report includes text_line, which is the last line Readline read, as context for
            ' the failure.
            ErrorBox.notify("Parsing Error", "Error on" & " " & funcname, "Please send config file to support@mail.example." & vbNewLine & vbNewLine & "Exception message:" & vbNewLine & ex.Message, "Line causing the problem:" & " " & vbNewLine & Config_Analyzer.parser.text_line & vbNewLine & "---" & vbNewLine & ex.ToString)
            ' The message goes to the controllers item at index Count, so a controller has to
            ' exist in CurrentConfigSet when this runs.
            MDIMain.CurrentConfigSet.controllers.Item(MDIMain.CurrentConfigSet.controllers.Count).messagesenh.Add(New MessageItem(10011, "Exception catch parsing file " & funcname))
        End Try
    End Sub

    Public Shared Function OpenFile(ByVal filename As String)
        Dim local_open_file As Object
        Try
            ' Open file
            EndofFile = False
            ' The return value is 0 when the file opens and -1 when it does not. EndofFile is
            ' already cleared at this point, even if the file turns out to be missing.
            If Not System.IO.File.Exists(filename) Then
                MsgBox("""" & filename & """ not found.", , "WLC Config Analyzer")
                Return -1
            End If
            textstream = System.IO.File.OpenText(filename)

            local_open_file = 0
        Catch ex As Exception
            Dim trace As New StackTrace

            ' The reporting is the same as in Close: funcname names this method, and message 10011
            ' goes to the controllers item at index Count.
            Dim funcname As String = trace.GetFrame(0).GetMethod().Name
            ErrorBox.notify("Parsing Error", "Error on" & " " & funcname, "Please send config file to support@mail.example." & vbNewLine & vbNewLine & "Exception message:" & vbNewLine & ex.Message, "Line causing the problem:" & " " & vbNewLine & Config_Analyzer.parser.text_line & vbNewLine & "---" & vbNewLine & ex.ToString)
            MDIMain.CurrentConfigSet.controllers.Item(MDIMain.CurrentConfigSet.controllers.Count).messagesenh.Add(New MessageItem(10011, "Exception catch parsing file " & funcname))
            ' Unable to open file.
            Return -1
        End Try
        Return local_open_file
    End Function

    Public Shared Sub init()

        Dim local_init As Object = 0

        ' Clears every collection, flag and counter that a parse fills in the current config set,
        ' so a new parse starts from zero.
        MDIMain.CurrentConfigSet.ngcontrollers.Clear()
        ' A reload parses into the same window again.
        MDIMain.CurrentConfigSet.controllers.Clear()
        MDIMain.CurrentConfigSet.mngHashTable.Clear()
        MDIMain.CurrentConfigSet.APGroups.Clear()
        MDIMain.CurrentConfigSet.APGroupDic.Clear()
        MDIMain.CurrentConfigSet.Flexgroups.Clear()
        MDIMain.CurrentConfigSet.aps_namelist_sorted.Clear()
        MDIMain.CurrentConfigSet.ShowRedundancy = False
        MDIMain.CurrentConfigSet.aps.Clear()
        MDIMain.CurrentConfigSet.aps_ethmaclist.Clear()
        MDIMain.CurrentConfigSet.aps_radiomaclist.Clear()
        MDIMain.CurrentConfigSet.aps_namelist.Clear()
        ' Both band entries get new GroupSlotStats objects here, before the ReDims and zeroing
        ' below. Those later lines therefore act on the new objects.
        MDIMain.CurrentConfigSet.band(0) = New GroupSlotStats
        MDIMain.CurrentConfigSet.band(1) = New GroupSlotStats
        MDIMain.CurrentConfigSet.band(1).ClientLowSNRTotal = 0
        MDIMain.CurrentConfigSet.band(0).ClientHighSNRTotal = 0
        MDIMain.CurrentConfigSet.band(0).ClientLowRSSITotal = 0
        MDIMain.CurrentConfigSet.band(0).ClientHighRSSITotal = 0
        MDIMain.CurrentConfigSet.band(1).ClientLowSNRTotal = 0
        MDIMain.CurrentConfigSet.band(1).ClientHighSNRTotal = 0
        MDIMain.CurrentConfigSet.band(1).ClientLowRSSITotal = 0
        MDIMain.CurrentConfigSet.band(1).ClientHighRSSITotal = 0
        MDIMain.CurrentConfigSet.stats.MessagesBestPractices = 0
        MDIMain.CurrentConfigSet.stats.MessagesConfigError = 0
        MDIMain.CurrentConfigSet.stats.MessagesInformation = 0
        MDIMain.CurrentConfigSet.stats.MessagesParsingError = 0
        MDIMain.CurrentConfigSet.stats.TotalAPs = 0
        MDIMain.CurrentConfigSet.bestpracticessummary.compliance = 0
        ' ReDim with an upper bound of 10 gives 11 elements, indexes 0 to 10. The signal strength
        ' arrays below get 8 elements, indexes 0 to 7.
        ReDim MDIMain.CurrentConfigSet.band(1).ClientSNRTotal(10)
        ReDim MDIMain.CurrentConfigSet.band(0).ClientSNRTotal(10)
        ReDim MDIMain.CurrentConfigSet.band(1).ClientSignalStregthTotal(7)
        ReDim MDIMain.CurrentConfigSet.band(0).ClientSignalStregthTotal(7)
        MDIMain.CurrentConfigSet.Dot11nRadios = False
        MDIMain.CurrentConfigSet.Dot11acRadios = False
        MDIMain.CurrentConfigSet.ShowRedundancy = False
        MDIMain.CurrentConfigSet.RFGroups(0) = New Collection
        MDIMain.CurrentConfigSet.RFGroups(1) = New Collection

        ' A new parse always starts with an RF group threshold of -80.
        parsefile.RFGroupThreshold = -80

        MDIMain.CurrentConfigSet.band(0).ClientLowSNRTotal = 0
        MDIMain.CurrentConfigSet.band(0).ClientHighSNRTotal = 0
        MDIMain.CurrentConfigSet.band(0).ClientLowRSSITotal = 0
        MDIMain.CurrentConfigSet.band(0).ClientHighRSSITotal = 0

        MDIMain.CurrentConfigSet.band(1).ClientLowSNRTotal = 0
        MDIMain.CurrentConfigSet.band(1).ClientHighSNRTotal = 0
        MDIMain.CurrentConfigSet.band(1).ClientLowRSSITotal = 0
        MDIMain.CurrentConfigSet.band(1).ClientHighRSSITotal = 0

        MDIMain.CurrentConfigSet.band(1).TotalRSSIClients = 0
        MDIMain.CurrentConfigSet.band(0).TotalRSSIClients = 0

        MDIMain.CurrentConfigSet.band(1).TotalSNRClients = 0
        MDIMain.CurrentConfigSet.band(0).TotalSNRClients = 0

        MDIMain.CurrentConfigSet.band(0).TotalAutoRFPowerCount = 0
        MDIMain.CurrentConfigSet.band(1).TotalAutoRFPowerCount = 0

        MDIMain.CurrentConfigSet.band(0).TotalAutoRFChannelCount = 0
        MDIMain.CurrentConfigSet.band(1).TotalAutoRFChannelCount = 0

        MDIMain.CurrentConfigSet.band(1).TotalAutoRFChannelCount = 0

        MDIMain.CurrentConfigSet.band(0).TotalManualChannelCount = 0

        MDIMain.CurrentConfigSet.band(1).TotalManualPowerCount = 0
        MDIMain.CurrentConfigSet.band(0).TotalManualPowerCount = 0

        MDIMain.CurrentConfigSet.band(0).TotalAPHighNoise = 0
        MDIMain.CurrentConfigSet.band(1).TotalAPHighNoise = 0

        MDIMain.CurrentConfigSet.band(0).TotalAPHighCochannel = 0
        MDIMain.CurrentConfigSet.band(1).TotalAPHighCochannel = 0

        MDIMain.CurrentConfigSet.band(0).TotalAPHighUtilization = 0
        MDIMain.CurrentConfigSet.band(1).TotalAPHighUtilization = 0

        MDIMain.CurrentConfigSet.bestpracticessummary.APCompliance = 0
        MDIMain.CurrentConfigSet.bestpracticessummary.GeneralCompliance = 0
        MDIMain.CurrentConfigSet.bestpracticessummary.RFCompliance = 0
        MDIMain.CurrentConfigSet.bestpracticessummary.MobilityCompliance = 0
        MDIMain.CurrentConfigSet.bestpracticessummary.MeshCompliance = 0
        MDIMain.CurrentConfigSet.bestpracticessummary.voiceCompliance = 0
        MDIMain.CurrentConfigSet.bestpracticessummary.VoceraCompliance = 0
        MDIMain.CurrentConfigSet.bestpracticessummary.SpectralinkCompliance = 0
        MDIMain.CurrentConfigSet.bestpracticessummary.FlexCompliance = 0
        MDIMain.CurrentConfigSet.bestpracticessummary.BYODCompliance = 0
        MDIMain.CurrentConfigSet.bestpracticessummary.SecurityCompliance = 0


        ' Maps the export delimiter setting to parsefile.Delimiter. The double-quote choice gives
        ' the three characters quote, comma, quote, so fields come out as "a","b". Any other
        ' setting value leaves Delimiter as it was.
        Select Case My.Settings.ExpDelimiter
            Case "Commas ,"
                parsefile.Delimiter = ","
            Case "Commas and Double Quotes "","""
                parsefile.Delimiter = Chr(34) & "," & Chr(34)
            Case "Pipe |"
                parsefile.Delimiter = "|"
            Case Else
        End Select

    End Sub

End Class
