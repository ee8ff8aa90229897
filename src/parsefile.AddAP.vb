' Parses the current parser.text_line as an access point summary row and stores each AP it matches
' in the current configuration set. A primary pattern is tried first, and a looser one only when
' the first finds nothing; in both, groups 1, 2, 3 and 7 give name, model, MAC and address. Each
' new AP is tied to the controller at position controllers.Count, numbered by its place in aps,
' and indexed by MAC and by name. A name that FindApByName already knows is reported on that
' controller and not stored.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Partial Module parsefile


    Sub addAP()

        Dim match As System.Text.RegularExpressions.Match
        Dim matches As System.Text.RegularExpressions.MatchCollection
        Dim new_ap As ap

        Dim str_line As String
        Dim regExp As String

        ' Allows leading asterisks. Group 4 is the repeated MAC octet, and groups 5 and 6 are
        ' captured but not read, so the groups used stay numbered the same as in the fallback
        ' pattern.
        str_line = "\**(\S+)\s+\d+\s+(\S+)\s+((\w{2}:){5}\w{2})\s{2}(.+)\s+(\w{2})\s+(\S+)\s+\d+"
        Dim regExpr As New System.Text.RegularExpressions.Regex(str_line)

        matches = regExpr.Matches(parser.text_line)
        If matches.Count = 0 Then
            ' In this fallback, group 7 accepts only a dotted IPv4 form and may match nothing,
            ' which leaves ipaddress empty.
            regExp = "(\S+)\s+\d+\s+(\S+)\s+((\w{2}:){5}\w{2})\s+(.*)\s+([A-Z0-9]{2})\s+(\b(?:[0-9]{1,3}\.){3}[0-9]{1,3}\b)*"
            matches = System.Text.RegularExpressions.Regex.Matches(parser.text_line, regExp)
        Else
            If matches.Count = 0 Then
                regExp = "(\S+)\s+(\d)\s+(\S+)\s+((\w{2}:){5}\w{2})\s+(.{16})\s+(\w+)\s+(\S+)\s+"
                matches = System.Text.RegularExpressions.Regex.Matches(parser.text_line, regExp)
            End If
        End If

        For Each match In matches

            new_ap = New ap
            new_ap.name = match.Groups(1).Value
            new_ap.ethmac = match.Groups(3).Value
            new_ap.model = match.Groups(2).Value
            new_ap.ipaddress = match.Groups(7).Value
            new_ap.controller = MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).Name

            If ap_functions.FindApByName(new_ap.name, False) <> -1 Then
                'error duplicatedAP
                MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10019 & Delimiter, "General: Error while parsing, Duplicated AP name:" & new_ap.name))
            Else
                new_ap.controllerID = MDIMain.CurrentConfigSet.controllers.Count
                ' ID is taken before Add, so with three APs already stored the new one gets ID 3,
                ' the same value that aps.Count - 1 gives at the end.
                new_ap.ID = MDIMain.CurrentConfigSet.aps.Count
                MDIMain.CurrentConfigSet.aps.Add(new_ap)
                ' Add fails on a key already present. A repeated MAC is reported as such and the name
                ' is still indexed; a repeated name is reported as a duplicate name. Either way
                ' the entry stays in aps and in the controller's list.
                Try
                    If new_ap.ethmac <> "" Then
                        Try
                            MDIMain.CurrentConfigSet.aps_ethmaclist.Add(new_ap.ethmac, new_ap.ID)
                        Catch exMac As Exception
                            MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10019 & Delimiter, "General: Error while parsing, Duplicated AP MAC address:" & new_ap.ethmac))
                        End Try
                    End If
                    If new_ap.name <> "" Then
                        ' If this Add throws, the sorted list is skipped too.
                        MDIMain.CurrentConfigSet.aps_namelist.Add(new_ap.name, new_ap.ID)
                        MDIMain.CurrentConfigSet.aps_namelist_sorted.Add(new_ap.name, new_ap.ID)
                    End If
                Catch ex As Exception
                    MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10019 & Delimiter, "General: Error while parsing, Duplicated AP name:" & new_ap.name))
                End Try
                ' This runs whether or not indexing succeeded, so the controller's list can hold
                ' an AP that is missing from the MAC or name index.
                MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).APs.Add(MDIMain.CurrentConfigSet.aps.Count - 1)
            End If

        Next

    End Sub

End Module
