' Builds an "AP Config" worksheet in the given EPPlus package, with one header row followed by one
' row per access point in MDIMain.CurrentConfigSet.aps. For each access point it first turns the
' state of radio slot 0 (the B/G columns) and slot 1 (the A columns) and the TCP setting into
' display strings, then writes 67 columns of values. Three AP properties that are Nothing are
' overwritten with "Not applicable" on the AP object itself, so running the report changes the
' shared config set. Every column number in the data rows must match the header written for that
' column.
Imports OfficeOpenXml

Partial Module report1
    ''' <summary>
    ''' pack has no declared type, so pack.Workbook.Worksheets.Add is resolved by late binding at
    ''' run time. The caller must pass an object with that member chain, such as an ExcelPackage. A
    ''' second call on the same package would try to add another sheet with the same name.
    ''' </summary>
    Public Sub APConfigSheet(ByVal pack)


        ' row is the 1-based sheet row to write next. The header goes in row 1 and access point i
        ' lands in row i + 2.
        Dim row As Integer
        Dim i As Integer
        ' The following strings hold the per-AP display values for channel, power and radio type
        ' of each band, plus the TCP MSS cell. They are reassigned on every pass through the loop.
        Dim radchanbg As String
        Dim radchana As String
        Dim radpowerbg As String
        Dim radpowera As String
        Dim radtypebg As String
        Dim radtypea As String
        Dim tcp As String

        'setup new worksheet
        Dim ws As ExcelWorksheet = pack.Workbook.Worksheets.Add("AP Config")

        row = 1

        ' Only these listed columns are widened to 20, and the rest keep the sheet's default
        ' width.
        ws.Column(2).Width = 20
        ws.Column(3).Width = 20
        ws.Column(4).Width = 20
        ws.Column(5).Width = 20
        ws.Column(6).Width = 20
        ws.Column(7).Width = 20
        ws.Column(8).Width = 20
        ws.Column(9).Width = 20
        ws.Column(12).Width = 20
        ws.Column(13).Width = 20
        ws.Column(14).Width = 20
        ws.Column(15).Width = 20
        ws.Column(16).Width = 20
        ws.Column(17).Width = 20
        ws.Column(18).Width = 20
        ws.Column(19).Width = 20
        ws.Column(29).Width = 20
        ws.Column(41).Width = 20
        ws.Column(42).Width = 20
        ws.Column(43).Width = 20
        ws.Column(44).Width = 20
        ws.Column(47).Width = 20
        ws.Column(48).Width = 20
        ws.Column(49).Width = 20
        ws.Column(56).Width = 20
        ws.Column(58).Width = 20
        ws.Column(59).Width = 20


        ' The two "Last Channel ... Change Time" columns (63 and 67) get a slightly wider 22.
        ws.Column(63).Width = 22
        ws.Column(67).Width = 22

        ' These header labels fix the column layout. Inserting or moving a column means
        ' renumbering both this block and the matching writes in the loop.
        ws.Cells(row, 1).Value = "ID"
        ws.Cells(row, 2).Value = "Name"
        ws.Cells(row, 3).Value = "Model"
        ws.Cells(row, 4).Value = "Admin Status"
        ws.Cells(row, 5).Value = "Radio Mac"
        ws.Cells(row, 6).Value = "Eth Mac"
        ws.Cells(row, 7).Value = "Serial"
        ws.Cells(row, 8).Value = "Aprox Cert Expiration"
        ws.Cells(row, 9).Value = "Controller"
        ws.Cells(row, 10).Value = "Mode"
        ws.Cells(row, 11).Value = "Cert Type"
        ws.Cells(row, 12).Value = "AP Group"
        ws.Cells(row, 13).Value = "Flex Group"
        ws.Cells(row, 14).Value = "Power State"
        ws.Cells(row, 15).Value = "Primary WLC"
        ws.Cells(row, 16).Value = "Secondary WLC"
        ws.Cells(row, 17).Value = "Tertiary WLC"
        ws.Cells(row, 18).Value = "Management User"
        ws.Cells(row, 19).Value = "Radio B/G Type"
        ws.Cells(row, 20).Value = "Radio Operational State"
        ws.Cells(row, 21).Value = "Radio B/G Channel"
        ws.Cells(row, 22).Value = "Radio B/G Channel Config"
        ws.Cells(row, 23).Value = "Radio B/G Power"
        ws.Cells(row, 24).Value = "Radio B/G Power Config"
        ws.Cells(row, 25).Value = "Radio B/G Gain"
        ws.Cells(row, 26).Value = "RX SOP"
        ws.Cells(row, 27).Value = "CCA"
        ws.Cells(row, 28).Value = "Wlan Count B/G"
        ws.Cells(row, 29).Value = "Radio A Type"
        ws.Cells(row, 30).Value = "Radio Operational State"
        ws.Cells(row, 31).Value = "Radio A Channel"
        ws.Cells(row, 32).Value = "Radio A Channel Config"
        ws.Cells(row, 33).Value = "Radio A Power"
        ws.Cells(row, 34).Value = "Radio A Power Config"
        ws.Cells(row, 35).Value = "Radio A Width"
        ws.Cells(row, 36).Value = "Radio A Extension Channel"
        ws.Cells(row, 37).Value = "Radio A Gain"
        ws.Cells(row, 38).Value = "RX SOP"
        ws.Cells(row, 39).Value = "CCA"
        ws.Cells(row, 40).Value = "Wlan Count A"
        ws.Cells(row, 41).Value = "IP Address"
        ws.Cells(row, 42).Value = "Mask"
        ws.Cells(row, 43).Value = "Gateway"
        ws.Cells(row, 44).Value = "IP type"
        ws.Cells(row, 45).Value = "NAT IP address"
        ws.Cells(row, 46).Value = "CAPWAP MTU"
        ws.Cells(row, 47).Value = "Up Time"
        ws.Cells(row, 48).Value = "LWAPP Uptime"
        ws.Cells(row, 49).Value = "Join Time"
        ws.Cells(row, 50).Value = "TCP-MSS"
        ws.Cells(row, 51).Value = "Daisy Chaining"
        ws.Cells(row, 52).Value = "Strict-Matching BGN"
        ws.Cells(row, 53).Value = "ATF Mode"
        ws.Cells(row, 54).Value = "Rogue Detection"
        ws.Cells(row, 55).Value = "Vlan Trunking"
        ws.Cells(row, 56).Value = "Antenna Band Mode"
        ws.Cells(row, 57).Value = "LAG Configuration Status"
        ws.Cells(row, 58).Value = "LAG Support"
        ws.Cells(row, 59).Value = "Native Vlan Inheritance"
        ws.Cells(row, 60).Value = "Current Channel B/G Average Energy"
        ws.Cells(row, 61).Value = "Previous Channel B/G Average Energy"
        ws.Cells(row, 62).Value = "Channel B/G Change Count"
        ws.Cells(row, 63).Value = "Last Channel B/G Change Time"
        ws.Cells(row, 64).Value = "Current Channel A Average Energy"
        ws.Cells(row, 65).Value = "Previous Channel A Average Energy"
        ws.Cells(row, 66).Value = "Channel A Change Count"
        ws.Cells(row, 67).Value = "Last Channel A Change Time"
        ' After the header, row is 2, where the first access point is written.
        row = row + 1


        ' An empty aps list makes the range 0 to -1, so the loop body never runs and the sheet has
        ' only the header. Each AP is assumed to have entries at slot(0) and slot(1).
        For i = 0 To MDIMain.CurrentConfigSet.aps.Count - 1

            ' The radio type is read before the state check so that the no-data branch below can
            ' replace it with "No Information".
            radtypebg = MDIMain.CurrentConfigSet.aps(i).slot(0).RadioType

            ' For a radio that is up, the reported channel and power are shown unless Val of the
            ' channel is 0. Val reads only leading digits, so "11" gives 11 and is kept, "6 (*)"
            ' gives 6 and is kept, while "" or "abc" give 0 and both cells become "Down".
            If MDIMain.CurrentConfigSet.aps(i).slot(0).RadioUp Then
                radchanbg = MDIMain.CurrentConfigSet.aps(i).slot(0).Channel
                radpowerbg = MDIMain.CurrentConfigSet.aps(i).slot(0).Power
                If Val(radchanbg) = 0 Then
                    radchanbg = "Down"
                    radpowerbg = "Down"
                End If
            Else
                ' A radio that is not up but has a type is reported as "Disabled". With no type at
                ' all, channel and power show "N/A" and the type column shows "No Information".
                If MDIMain.CurrentConfigSet.aps(i).slot(0).RadioType <> "" Then
                    radchanbg = "Disabled"
                    radpowerbg = "Disabled"
                Else
                    radchanbg = "N/A"
                    radpowerbg = "N/A"
                    radtypebg = "No Information"
                End If
            End If

            ' Slot 1 follows exactly the same rules as slot 0 above and fills the A-band
            ' variables.
            radtypea = MDIMain.CurrentConfigSet.aps(i).slot(1).RadioType
            If MDIMain.CurrentConfigSet.aps(i).slot(1).RadioUp Then
                radchana = MDIMain.CurrentConfigSet.aps(i).slot(1).Channel
                radpowera = MDIMain.CurrentConfigSet.aps(i).slot(1).Power
                If Val(radchana) = 0 Then
                    radchana = "Down"
                    radpowera = "Down"
                End If

            Else
                If MDIMain.CurrentConfigSet.aps(i).slot(1).RadioType <> "" Then
                    radchana = "Disabled"
                    radpowera = "Disabled"
                Else
                    radchana = "N/A"
                    radpowera = "N/A"
                    radtypea = "No Information"
                End If
            End If

            ' When TCPState is true, the cell shows the MSS size. Otherwise it shows "Disabled" no
            ' matter what MSSSize holds.
            If MDIMain.CurrentConfigSet.aps(i).TCPState Then    'TCP Stuff
                tcp = MDIMain.CurrentConfigSet.aps(i).MSSSize

            Else
                tcp = "Disabled"
            End If


            ' These assignments write into the AP object itself rather than a local copy. Any
            ' later reader of CurrentConfigSet will see "Not applicable" where the value used to
            ' be Nothing.
            If MDIMain.CurrentConfigSet.aps(i).AntennaBandMode Is Nothing Then
                MDIMain.CurrentConfigSet.aps(i).AntennaBandMode = "Not applicable"
            End If

            If MDIMain.CurrentConfigSet.aps(i).LAGSupport Is Nothing Then
                MDIMain.CurrentConfigSet.aps(i).LAGSupport = "Not applicable"
            End If

            If MDIMain.CurrentConfigSet.aps(i).NativeVlanInhe Is Nothing Then
                MDIMain.CurrentConfigSet.aps(i).NativeVlanInhe = "Not applicable"
            End If

            ''''Print out AP Info


            ws.Cells(row, 1).Value = i
            ' The ID written just above this line in column 1 is the zero-based list index i, not
            ' a property of the AP.
            ws.Cells(row, 2).Value = MDIMain.CurrentConfigSet.aps(i).name
            ws.Cells(row, 3).Value = MDIMain.CurrentConfigSet.aps(i).model
            ws.Cells(row, 4).Value = MDIMain.CurrentConfigSet.aps(i).AdminState
            ws.Cells(row, 5).Value = MDIMain.CurrentConfigSet.aps(i).radiomac
            ws.Cells(row, 6).Value = MDIMain.CurrentConfigSet.aps(i).ethmac
            ws.Cells(row, 7).Value = MDIMain.CurrentConfigSet.aps(i).serial
            ' A Nothing value is written as a single space rather than left unset. IIf evaluates
            ' both branches, which is harmless here because both are plain property reads.
            ws.Cells(row, 8).Value = IIf(MDIMain.CurrentConfigSet.aps(i).CertExpirationDate Is Nothing, " ", MDIMain.CurrentConfigSet.aps(i).CertExpirationDate)
            ws.Cells(row, 9).Value = MDIMain.CurrentConfigSet.aps(i).controller
            ws.Cells(row, 10).Value = MDIMain.CurrentConfigSet.aps(i).mode

            ws.Cells(row, 11).Value = MDIMain.CurrentConfigSet.aps(i).CertType
            ws.Cells(row, 12).Value = MDIMain.CurrentConfigSet.aps(i).groupname
            ws.Cells(row, 13).Value = IIf(MDIMain.CurrentConfigSet.aps(i).FlexGroup Is Nothing, " ", MDIMain.CurrentConfigSet.aps(i).FlexGroup)
            ws.Cells(row, 14).Value = IIf(MDIMain.CurrentConfigSet.aps(i).PowerState Is Nothing, " ", MDIMain.CurrentConfigSet.aps(i).PowerState)
            ws.Cells(row, 15).Value = IIf(MDIMain.CurrentConfigSet.aps(i).primarysw Is Nothing, " ", MDIMain.CurrentConfigSet.aps(i).primarysw)
            ws.Cells(row, 16).Value = IIf(MDIMain.CurrentConfigSet.aps(i).secondarysw Is Nothing, " ", MDIMain.CurrentConfigSet.aps(i).secondarysw)
            ws.Cells(row, 17).Value = IIf(MDIMain.CurrentConfigSet.aps(i).tertiarysw Is Nothing, " ", MDIMain.CurrentConfigSet.aps(i).tertiarysw)
            ws.Cells(row, 18).Value = MDIMain.CurrentConfigSet.aps(i).APUsername
            ws.Cells(row, 19).Value = radtypebg
            ws.Cells(row, 20).Value = MDIMain.CurrentConfigSet.aps(i).slot(0).OpState
            ws.Cells(row, 21).Value = radchanbg
            ' The boolean auto flags become the text "Auto" or "Manual" for the channel and power
            ' config columns.
            ws.Cells(row, 22).Value = IIf(MDIMain.CurrentConfigSet.aps(i).slot(0).AutoRFChannel, "Auto", "Manual")
            ws.Cells(row, 23).Value = radpowerbg
            ws.Cells(row, 24).Value = IIf(MDIMain.CurrentConfigSet.aps(i).slot(0).AutoRFPower, "Auto", "Manual")
            ws.Cells(row, 25).Value = IIf(MDIMain.CurrentConfigSet.aps(i).slot(0).Gain Is Nothing, " ", MDIMain.CurrentConfigSet.aps(i).slot(0).Gain)
            ' When rxop is a String, VB treats Nothing as equal to "", so both a missing and an
            ' empty value give "NA". The CCA column below uses the same rule.
            ws.Cells(row, 26).Value = IIf(MDIMain.CurrentConfigSet.aps(i).slot(0).rxop <> "", MDIMain.CurrentConfigSet.aps(i).slot(0).rxop, "NA")
            ws.Cells(row, 27).Value = IIf(MDIMain.CurrentConfigSet.aps(i).slot(0).cca <> "", MDIMain.CurrentConfigSet.aps(i).slot(0).cca, "NA")
            ws.Cells(row, 28).Value = MDIMain.CurrentConfigSet.aps(i).slot(0).WLANCount
            ws.Cells(row, 29).Value = radtypea
            ws.Cells(row, 30).Value = MDIMain.CurrentConfigSet.aps(i).slot(1).OpState
            ws.Cells(row, 31).Value = radchana
            ws.Cells(row, 32).Value = IIf(MDIMain.CurrentConfigSet.aps(i).slot(1).AutoRFChannel, "Auto", "Manual")
            ws.Cells(row, 33).Value = radpowera
            ws.Cells(row, 34).Value = IIf(MDIMain.CurrentConfigSet.aps(i).slot(1).AutoRFPower, "Auto", "Manual")
            ' Channel width and extension channel are written only for slot 1. That is why the
            ' A-band block has two more columns than the B/G block.
            ws.Cells(row, 35).Value = MDIMain.CurrentConfigSet.aps(i).slot(1).ChannelWidth
            ws.Cells(row, 36).Value = IIf(MDIMain.CurrentConfigSet.aps(i).slot(1).ExtensionChannel Is Nothing, " ", MDIMain.CurrentConfigSet.aps(i).slot(1).ExtensionChannel)
            ws.Cells(row, 37).Value = IIf(MDIMain.CurrentConfigSet.aps(i).slot(1).Gain Is Nothing, " ", MDIMain.CurrentConfigSet.aps(i).slot(1).Gain)
            ws.Cells(row, 38).Value = IIf(MDIMain.CurrentConfigSet.aps(i).slot(1).rxop <> "", MDIMain.CurrentConfigSet.aps(i).slot(1).rxop, "NA")
            ws.Cells(row, 39).Value = IIf(MDIMain.CurrentConfigSet.aps(i).slot(1).cca <> "", MDIMain.CurrentConfigSet.aps(i).slot(1).cca, "NA")
            ws.Cells(row, 40).Value = MDIMain.CurrentConfigSet.aps(i).slot(1).WLANCount
            ws.Cells(row, 41).Value = MDIMain.CurrentConfigSet.aps(i).ipaddress
            ws.Cells(row, 42).Value = MDIMain.CurrentConfigSet.aps(i).mask
            ws.Cells(row, 43).Value = MDIMain.CurrentConfigSet.aps(i).gateway
            ws.Cells(row, 44).Value = MDIMain.CurrentConfigSet.aps(i).iptype
            ws.Cells(row, 45).Value = IIf(MDIMain.CurrentConfigSet.aps(i).NATAddress Is Nothing, " ", MDIMain.CurrentConfigSet.aps(i).NATAddress)
            ws.Cells(row, 46).Value = MDIMain.CurrentConfigSet.aps(i).CAPWAPMTU
            ws.Cells(row, 47).Value = MDIMain.CurrentConfigSet.aps(i).APUpTime
            ws.Cells(row, 48).Value = MDIMain.CurrentConfigSet.aps(i).LWAPPUptime
            ws.Cells(row, 49).Value = MDIMain.CurrentConfigSet.aps(i).JoinTime
            ' tcp already holds either the MSS size or "Disabled" from the check above.
            ws.Cells(row, 50).Value = tcp
            ws.Cells(row, 51).Value = MDIMain.CurrentConfigSet.aps(i).DaisyChaining
            ws.Cells(row, 52).Value = MDIMain.CurrentConfigSet.aps(i).StrictMatchingBGN
            ws.Cells(row, 53).Value = MDIMain.CurrentConfigSet.aps(i).ATFMode
            ws.Cells(row, 54).Value = MDIMain.CurrentConfigSet.aps(i).RogueDetection
            ws.Cells(row, 55).Value = MDIMain.CurrentConfigSet.aps(i).VlanTrunking
            ' These three columns are never Nothing at this point, because of the fill-in done
            ' earlier in the loop.
            ws.Cells(row, 56).Value = MDIMain.CurrentConfigSet.aps(i).AntennaBandMode
            ws.Cells(row, 57).Value = MDIMain.CurrentConfigSet.aps(i).LAGConfigStatus
            ws.Cells(row, 58).Value = MDIMain.CurrentConfigSet.aps(i).LAGSupport
            ws.Cells(row, 59).Value = MDIMain.CurrentConfigSet.aps(i).NativeVlanInhe
            ' Columns 60 to 63 take the channel energy and change history from slot 0, and columns
            ' 64 to 67 take the same fields from slot 1. A missing change time is written as a
            ' space.
            ws.Cells(row, 60).Value = MDIMain.CurrentConfigSet.aps(i).slot(0).CurrentChannelAverageEnergy
            ws.Cells(row, 61).Value = MDIMain.CurrentConfigSet.aps(i).slot(0).PreviousChannelAverageEnergy
            ws.Cells(row, 62).Value = MDIMain.CurrentConfigSet.aps(i).slot(0).ChannelChangeCount
            ws.Cells(row, 63).Value = IIf(MDIMain.CurrentConfigSet.aps(i).slot(0).LastChannelChangeTime Is Nothing, " ", MDIMain.CurrentConfigSet.aps(i).slot(0).LastChannelChangeTime)
            ws.Cells(row, 64).Value = MDIMain.CurrentConfigSet.aps(i).slot(1).CurrentChannelAverageEnergy
            ws.Cells(row, 65).Value = MDIMain.CurrentConfigSet.aps(i).slot(1).PreviousChannelAverageEnergy
            ws.Cells(row, 66).Value = MDIMain.CurrentConfigSet.aps(i).slot(1).ChannelChangeCount
            ws.Cells(row, 67).Value = IIf(MDIMain.CurrentConfigSet.aps(i).slot(1).LastChannelChangeTime Is Nothing, " ", MDIMain.CurrentConfigSet.aps(i).slot(1).LastChannelChangeTime)

            ' Moving to the next row keeps each access point on its own line, directly after the
            ' previous one.
            row = row + 1

        Next i



    End Sub
End Module
