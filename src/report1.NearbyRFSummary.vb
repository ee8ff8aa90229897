' Writes two CSV reports about the access points in MDIMain.CurrentConfigSet, each beginning with
' a title line, a header row and a "---" line, with fields joined by Delimiter. ExportNearby
' writes one row for each neighbour heard on slot 0 and then slot 1 of every AP, and pairs each
' neighbour with a known AP through FindAPbyRadioMac so that CompensatedPower can be added.
' ExportRFSummary writes one row per AP per slot with neighbour counts, the count of APs that see
' it, utilization and the profile values. Each routine opens its own file, writes it in a single
' pass and closes it, so neither depends on the other having run.
Imports System.IO

Partial Module report1

    ''' <summary>
    ''' The output name is built by appending "-Nearby.csv" to filename, so the caller passes a path
    ''' prefix without an extension; an existing file with that name is overwritten by
    ''' File.CreateText.
    ''' </summary>
    Public Sub ExportNearby(ByVal filename)

        ' These three counters are declared without a type and serve as the AP index, the
        ' neighbour index and the matched AP index (-1 when there is no match).
        Dim tempint1, tempint2, tempint3
        Dim s1 As System.IO.StreamWriter
        Dim strtemp As String
        Dim strtemp1 As String
        Dim intreal As Integer
        s1 = File.CreateText(filename & "-Nearby.csv")
        s1.WriteLine("List of Nearby Aps")

        ' My.Settings.APIdentity decides which identity (name, Ethernet MAC or radio MAC) fills
        ' the first two columns; if it holds none of the three listed strings, no header and no
        ' data rows are written, only the title and the "---" line.
        strtemp = My.Settings.APIdentity

        Select Case strtemp
            Case "AP Name"
                s1.WriteLine("Detecting Ap Mac" & Delimiter & " Neigh AP Name" & Delimiter & " Heard Power" & Delimiter & " Compensated Heard Power" & Delimiter & " Slot" & Delimiter & " Channel")
            Case "Ethernet MAC"
                s1.WriteLine("Detecting Ap Mac" & Delimiter & " Neigh Ethernet Mac" & Delimiter & " Heard Power" & Delimiter & " Compensated Heard Power" & Delimiter & " Slot" & Delimiter & " Channel")
            Case "Radio MAC"
                s1.WriteLine("Detecting Ap Mac" & Delimiter & " Neigh Radio Mac" & Delimiter & " Heard Power" & Delimiter & " Compensated Heard Power" & Delimiter & " Slot" & Delimiter & " Channel")
        End Select
        s1.WriteLine("---")


        ' The first pass covers slot 0 of every AP and the second pass below covers slot 1, so all
        ' slot 0 rows come before any slot 1 row in the file.
        For tempint1 = 0 To MDIMain.CurrentConfigSet.aps.Count - 1
            tempint2 = 0
            ' A Do...Loop Until always runs its body once, so the Count > 0 test keeps an AP with
            ' no neighbours from indexing nearMac(0); for Count = 0, tempint2 becomes 1, the
            ' condition 1 >= 0 holds and the loop ends.
            Do
                If MDIMain.CurrentConfigSet.aps(tempint1).slot(0).nearMac.Count > 0 Then


                    ' The neighbour's MAC is searched among the configured APs; tempint3 = -1
                    ' means the neighbour is not in the current config set, so there is no AP to
                    ' compare against.
                    tempint3 = FindAPbyRadioMac(MDIMain.CurrentConfigSet.aps(tempint1).slot(0).nearMac(tempint2))
                    strtemp = My.Settings.APIdentity
                    Select Case strtemp
                        Case "AP Name"
                            If (tempint3 <> -1) Then
                                ' CompensatedPower gets the hearing AP, the matched neighbour AP,
                                ' the neighbour's index within the list and the slot number, and
                                ' its result fills the compensated column.
                                intreal = CompensatedPower(MDIMain.CurrentConfigSet.aps(tempint1), MDIMain.CurrentConfigSet.aps(tempint3), tempint2, 0)
                                s1.WriteLine(MDIMain.CurrentConfigSet.aps(tempint1).name & Delimiter & MDIMain.CurrentConfigSet.aps(tempint3).name & Delimiter & MDIMain.CurrentConfigSet.aps(tempint1).slot(0).nearPower(tempint2) & Delimiter & intreal & Delimiter & "0" & Delimiter & MDIMain.CurrentConfigSet.aps(tempint1).slot(0).nearChannel(tempint2))
                            Else
                                ' For an unmatched neighbour, its raw MAC replaces the missing
                                ' name and the compensated column is written as "0".
                                s1.WriteLine(MDIMain.CurrentConfigSet.aps(tempint1).name & Delimiter & MDIMain.CurrentConfigSet.aps(tempint1).slot(0).nearMac(tempint2) & Delimiter & MDIMain.CurrentConfigSet.aps(tempint1).slot(0).nearPower(tempint2) & Delimiter & "0" & Delimiter & "0" & Delimiter & MDIMain.CurrentConfigSet.aps(tempint1).slot(0).nearChannel(tempint2))
                            End If
                        Case "Ethernet MAC"
                            If (tempint3 <> -1) Then
                                intreal = CompensatedPower(MDIMain.CurrentConfigSet.aps(tempint1), MDIMain.CurrentConfigSet.aps(tempint3), tempint2, 0)
                                s1.WriteLine(MDIMain.CurrentConfigSet.aps(tempint1).ethmac & Delimiter & MDIMain.CurrentConfigSet.aps(tempint3).ethmac & Delimiter & MDIMain.CurrentConfigSet.aps(tempint1).slot(0).nearPower(tempint2) & Delimiter & intreal & Delimiter & "0" & Delimiter & MDIMain.CurrentConfigSet.aps(tempint1).slot(0).nearChannel(tempint2))
                            Else
                                s1.WriteLine(MDIMain.CurrentConfigSet.aps(tempint1).ethmac & Delimiter & MDIMain.CurrentConfigSet.aps(tempint1).slot(0).nearMac(tempint2) & Delimiter & MDIMain.CurrentConfigSet.aps(tempint1).slot(0).nearPower(tempint2) & Delimiter & "0" & Delimiter & "0" & Delimiter & MDIMain.CurrentConfigSet.aps(tempint1).slot(0).nearChannel(tempint2))
                            End If
                        ' In radio MAC mode the neighbour column always holds the nearMac entry
                        ' itself, whether or not a match was found; only the compensated value
                        ' depends on the lookup, and it is 0 when there is no match.
                        Case "Radio MAC"
                            If (tempint3 <> -1) Then
                                intreal = CompensatedPower(MDIMain.CurrentConfigSet.aps(tempint1), MDIMain.CurrentConfigSet.aps(tempint3), tempint2, 0)
                            Else
                                intreal = 0
                            End If
                            ' Column order matches the header: own identity, neighbour, heard
                            ' power, compensated power, slot, channel; nearPower and nearChannel
                            ' are read at the same index as nearMac, so the three lists are
                            ' expected to run in parallel.
                            s1.WriteLine(MDIMain.CurrentConfigSet.aps(tempint1).radiomac & Delimiter & MDIMain.CurrentConfigSet.aps(tempint1).slot(0).nearMac(tempint2) & Delimiter & MDIMain.CurrentConfigSet.aps(tempint1).slot(0).nearPower(tempint2) & Delimiter & intreal & Delimiter & "0" & Delimiter & MDIMain.CurrentConfigSet.aps(tempint1).slot(0).nearChannel(tempint2))
                    End Select
                End If
                tempint2 = tempint2 + 1
            Loop Until tempint2 >= MDIMain.CurrentConfigSet.aps(tempint1).slot(0).nearMac.Count
        Next
        ' This pass repeats the slot 0 logic for slot 1, and the slot column is written as "1".
        For tempint1 = 0 To MDIMain.CurrentConfigSet.aps.Count - 1
            tempint2 = 0
            Do
                If MDIMain.CurrentConfigSet.aps(tempint1).slot(1).nearMac.Count > 0 Then
                    tempint3 = FindAPbyRadioMac(MDIMain.CurrentConfigSet.aps(tempint1).slot(1).nearMac(tempint2))
                    strtemp = My.Settings.APIdentity
                    Select Case strtemp
                        Case "AP Name"
                            If (tempint3 <> -1) Then
                                intreal = CompensatedPower(MDIMain.CurrentConfigSet.aps(tempint1), MDIMain.CurrentConfigSet.aps(tempint3), tempint2, 1)
                                s1.WriteLine(MDIMain.CurrentConfigSet.aps(tempint1).name & Delimiter & MDIMain.CurrentConfigSet.aps(tempint3).name & Delimiter & MDIMain.CurrentConfigSet.aps(tempint1).slot(1).nearPower(tempint2) & Delimiter & intreal & Delimiter & "1" & Delimiter & MDIMain.CurrentConfigSet.aps(tempint1).slot(1).nearChannel(tempint2))
                            Else
                                s1.WriteLine(MDIMain.CurrentConfigSet.aps(tempint1).name & Delimiter & MDIMain.CurrentConfigSet.aps(tempint1).slot(1).nearMac(tempint2) & Delimiter & MDIMain.CurrentConfigSet.aps(tempint1).slot(1).nearPower(tempint2) & Delimiter & "0" & Delimiter & "1" & Delimiter & MDIMain.CurrentConfigSet.aps(tempint1).slot(1).nearChannel(tempint2))
                            End If
                        Case "Ethernet MAC"
                            If (tempint3 <> -1) Then
                                intreal = CompensatedPower(MDIMain.CurrentConfigSet.aps(tempint1), MDIMain.CurrentConfigSet.aps(tempint3), tempint2, 1)
                                s1.WriteLine(MDIMain.CurrentConfigSet.aps(tempint1).ethmac & Delimiter & MDIMain.CurrentConfigSet.aps(tempint3).ethmac & Delimiter & MDIMain.CurrentConfigSet.aps(tempint1).slot(1).nearPower(tempint2) & Delimiter & intreal & Delimiter & "1" & Delimiter & MDIMain.CurrentConfigSet.aps(tempint1).slot(1).nearChannel(tempint2))
                            Else
                                s1.WriteLine(MDIMain.CurrentConfigSet.aps(tempint1).ethmac & Delimiter & MDIMain.CurrentConfigSet.aps(tempint1).slot(1).nearMac(tempint2) & Delimiter & MDIMain.CurrentConfigSet.aps(tempint1).slot(1).nearPower(tempint2) & Delimiter & "0" & Delimiter & "1" & Delimiter & MDIMain.CurrentConfigSet.aps(tempint1).slot(1).nearChannel(tempint2))
                            End If
                        Case "Radio MAC"
                            If (tempint3 <> -1) Then
                                intreal = CompensatedPower(MDIMain.CurrentConfigSet.aps(tempint1), MDIMain.CurrentConfigSet.aps(tempint3), tempint2, 1)
                            Else
                                intreal = 0
                            End If
                            s1.WriteLine(MDIMain.CurrentConfigSet.aps(tempint1).radiomac & Delimiter & MDIMain.CurrentConfigSet.aps(tempint1).slot(1).nearMac(tempint2) & Delimiter & MDIMain.CurrentConfigSet.aps(tempint1).slot(1).nearPower(tempint2) & Delimiter & intreal & Delimiter & "1" & Delimiter & MDIMain.CurrentConfigSet.aps(tempint1).slot(1).nearChannel(tempint2))
                    End Select
                End If
                tempint2 = tempint2 + 1
            Loop Until tempint2 >= MDIMain.CurrentConfigSet.aps(tempint1).slot(1).nearMac.Count
        Next

        ' Closing the writer flushes the buffered rows to disk.
        s1.Close()
    End Sub
    ''' <summary>
    ''' The output path is filename with "-RFSummmary.csv" appended, spelled exactly as in the code,
    ''' so callers or readers of the file must use that name.
    ''' </summary>
    Public Sub ExportRFSummary(ByVal filename)
        Dim tempint1, tempint2
        Dim s1 As System.IO.StreamWriter

        s1 = File.CreateText(filename & "-RFSummmary.csv")
        s1.WriteLine("RF Summary")
        ' The last header cell holds both profile titles with no delimiter between them, while
        ' each data row ends with two separate fields, NoiseProfile and InterferenceProfile, so
        ' data rows have one more field than the header.
        s1.WriteLine("Ap Name" & Delimiter & "Ap Eth Mac" & Delimiter & "Ap Radio Mac" & Delimiter & "Slot" & Delimiter & "Nearby Aps" & Delimiter & "AP that See me" & Delimiter & "Ch Util" & Delimiter & " Noise Profile Inteference Profile")


        s1.WriteLine("---")
        ' The outer loop runs over the slot, so every AP's slot 0 row is written before any slot 1
        ' row; with 3 APs the file holds 6 data rows, ordered AP0..AP2 for slot 0 and then
        ' AP0..AP2 for slot 1.
        For tempint2 = 0 To 1
            For tempint1 = 0 To MDIMain.CurrentConfigSet.aps.Count - 1
                ' Nearby APs is the size of nearMac and "AP that See me" is the size of seeme for
                ' that slot; identity columns are written in full whatever My.Settings.APIdentity
                ' holds.
                s1.WriteLine(MDIMain.CurrentConfigSet.aps(tempint1).name & Delimiter & MDIMain.CurrentConfigSet.aps(tempint1).ethmac & Delimiter & MDIMain.CurrentConfigSet.aps(tempint1).radiomac & Delimiter & tempint2 & Delimiter & MDIMain.CurrentConfigSet.aps(tempint1).slot(tempint2).nearMac.Count & Delimiter & MDIMain.CurrentConfigSet.aps(tempint1).slot(tempint2).seeme.Count & Delimiter & MDIMain.CurrentConfigSet.aps(tempint1).slot(tempint2).TotalUtilization & Delimiter & MDIMain.CurrentConfigSet.aps(tempint1).slot(tempint2).NoiseProfile & Delimiter & MDIMain.CurrentConfigSet.aps(tempint1).slot(tempint2).InterferenceProfile)
            Next
        Next

        s1.Close()

    End Sub
End Module
