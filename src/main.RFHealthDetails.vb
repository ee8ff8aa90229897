' Builds tabular RF views for the main form: per-group neighbour and client-SNR averages, per-AP
' RF health detail for AP groups and flex groups, and rogue-detection settings. Every method
' shares the same flow and state: it clears the form's gridInfo (fully, or just its rows for the
' rogue view), adds generically named columns, sets lblInfo, reads access points, radios and
' groups from MDIMain.CurrentConfigSet, adds one row at a time, and finally passes gridInfo to
' ShowInfoTab1. The health views call AddColumnsWithTooltips after setting the fixed headers. They
' call RFHealthPutColor right after each data row is added, before the next one.
#Region "Imports"
Imports Config_Analyzer.ConfigSet
Imports Config_Analyzer.ngwc_def_wlan
Imports Config_Analyzer.ngwc_mem_struct
Imports Config_Analyzer.Helper_Functions
Imports Config_Analyzer.ConfigAudit
Imports Config_Analyzer.baselines
Imports System.Collections.ObjectModel
Imports System.Net.WebRequestMethods
Imports Config_Analyzer.IO_Operations
Imports System.ComponentModel.ByteConverter
Imports System.Threading
Imports Config_Analyzer.Logger
Imports System.Xml.Serialization
#End Region

Partial Public Class main
    Inherits System.Windows.Forms.Form

    '******************Controller Global Variables
    '******************AP Global Variables
    '******************APGroup Global Variables
    '***************** flex group global variables

    Public Sub ShowRFStatsNeigh(ByVal wlcindex As Integer, ByVal band As Integer)
        Dim slotNum As Integer
        Dim seemerx As Integer 'This variable is how many Neighbors this AP seen record are reading (Rx Neighbors)
        Dim seemetx As Integer 'This variable is how many Neighbors this AP has been seen (Tx Neighbors)
        Dim avgRxNeigh As Integer
        Dim avgTxNeigh As Integer
        Dim maxNeighOnChannel As Integer
        Dim avgmaxNeighOnChannel As Integer
        ' lowAvgRxNeigh and maxAvgRxNeigh hold the per-AP averages of low-SNR and high-SNR client
        ' counts, which fill columns 4 and 5.
        Dim lowAvgRxNeigh As Integer
        Dim maxAvgRxNeigh As Integer
        Dim HighClientsNum As Integer
        Dim LowClientsNum As Integer
        ' wlcindex must be a valid position in the config set's controllers collection; the item
        ' is cast to controller.
        Dim wlc As controller = CType(MDIMain.CurrentConfigSet.controllers(wlcindex), controller)
        ClearInfoGrid()
        ' Six generic columns, named colgridInfodata1 to colgridInfodata6, get blank headers that
        ' are filled in below.
        For i As Integer = 1 To 6
            gridInfo.Columns.Add("colgridInfodata" + CStr(i), "")
        Next
        lblInfo.Text = "AP Neighbours. Controller:" & wlc.Name
        ' Only band 0 is labelled 2.4 GHz; any other value is labelled 5 GHz.
        If band = 0 Then
            lblInfo.Text &= " - 2.4 GHz Band"
        Else
            lblInfo.Text &= " - 5 GHz Band"
        End If

        gridInfo.ColumnHeadersVisible = True
        gridInfo.Columns(0).HeaderText = "Group Name"
        gridInfo.Columns(1).HeaderText = "Average RX Neigh Count"
        gridInfo.Columns(2).HeaderText = "Average TX Neigh Count"
        gridInfo.Columns(3).HeaderText = "Average Max Neigh On Channel"
        gridInfo.Columns(4).HeaderText = "Average Low SNR Clients"
        gridInfo.Columns(5).HeaderText = "Average High SNR Clients"
        ' The five totals are reset for every AP group, so each row reflects only that group's
        ' APs.
        For Each olditem As APGroup In wlc.ApGroupsList
            seemerx = 0
            seemetx = 0
            maxNeighOnChannel = 0
            HighClientsNum = 0
            LowClientsNum = 0
            For Each myap As APGroupAP In olditem.Aps
                slotNum = 0
                ' Only slots 0 and 1 are read. Each slot whose Band equals band adds to the
                ' totals, so an AP with both radios on the band counts twice. An AP with neither
                ' radio on it adds nothing.
                Do Until slotNum > 1
                    If MDIMain.CurrentConfigSet.aps(myap.id).slot(slotNum).Band = band Then

                        seemerx += MDIMain.CurrentConfigSet.aps(myap.id).slot(slotNum).nearMac.Count
                        seemetx += MDIMain.CurrentConfigSet.aps(myap.id).slot(slotNum).seeme.Count
                        maxNeighOnChannel += MDIMain.CurrentConfigSet.aps(myap.id).slot(slotNum).NeighOnChannelCount
                        HighClientsNum += MDIMain.CurrentConfigSet.aps(myap.id).slot(slotNum).HighSNRClientsCount
                        LowClientsNum += MDIMain.CurrentConfigSet.aps(myap.id).slot(slotNum).LowSNRClientsCount
                    End If
                    slotNum += 1
                Loop
            Next
            ' Groups with no APs get no row. The guard also avoids a 0/0 division, which would
            ' give NaN, and CInt would throw on that.
            If olditem.Aps.Count > 0 Then
                ' The divisor is the group's AP count, including APs with no radio on this band.
                ' CInt rounds half to even: 5 neighbours over 2 APs gives 2.5 and shows 2, while 7
                ' over 2 gives 3.5 and shows 4.
                avgRxNeigh = CInt(seemerx / olditem.Aps.Count)
                avgTxNeigh = CInt(seemetx / olditem.Aps.Count)
                avgmaxNeighOnChannel = CInt(maxNeighOnChannel / olditem.Aps.Count)
                lowAvgRxNeigh = CInt(LowClientsNum / olditem.Aps.Count)
                maxAvgRxNeigh = CInt(HighClientsNum / olditem.Aps.Count)

                gridInfo.Rows.Add(olditem.Name, avgRxNeigh, avgTxNeigh, avgmaxNeighOnChannel, lowAvgRxNeigh, maxAvgRxNeigh)
            End If

        Next

        'Display flex groups neighbor stats
        For Each olditem As FlexGroup In wlc.FlexGroups
            ' Flex groups use the same per-group reset, slot rule, divisor and rounding as the AP
            ' groups above.
            seemerx = 0
            seemetx = 0
            maxNeighOnChannel = 0
            HighClientsNum = 0
            LowClientsNum = 0
            For Each myap As FlexAP In olditem.APs
                slotNum = 0
                Do Until slotNum > 1
                    If MDIMain.CurrentConfigSet.aps(myap.id).slot(slotNum).Band = band Then
                        seemerx += MDIMain.CurrentConfigSet.aps(myap.id).slot(slotNum).nearMac.Count
                        seemetx += MDIMain.CurrentConfigSet.aps(myap.id).slot(slotNum).seeme.Count
                        maxNeighOnChannel += MDIMain.CurrentConfigSet.aps(myap.id).slot(slotNum).NeighOnChannelCount
                        HighClientsNum += MDIMain.CurrentConfigSet.aps(myap.id).slot(slotNum).HighSNRClientsCount
                        LowClientsNum += MDIMain.CurrentConfigSet.aps(myap.id).slot(slotNum).LowSNRClientsCount
                    End If
                    slotNum += 1
                Loop
            Next
            ' An empty flex group is skipped for the same reason as an empty AP group.
            If olditem.APs.Count > 0 Then
                avgRxNeigh = CInt(seemerx / olditem.APs.Count)
                avgTxNeigh = CInt(seemetx / olditem.APs.Count)
                avgmaxNeighOnChannel = CInt(maxNeighOnChannel / olditem.APs.Count)
                lowAvgRxNeigh = CInt(LowClientsNum / olditem.APs.Count)
                maxAvgRxNeigh = CInt(HighClientsNum / olditem.APs.Count)

                ' Flex-group rows follow the AP-group rows with nothing between them, so only the
                ' name in column 0 tells the two kinds apart.
                gridInfo.Rows.Add(olditem.name, avgRxNeigh, avgTxNeigh, avgmaxNeighOnChannel, lowAvgRxNeigh, maxAvgRxNeigh)
            End If
        Next

        ShowInfoTab1(gridInfo)
    End Sub

    ''' <summary>
    ''' flexgroupIndex selects a flex group within the controller at wlcindex, not within the config
    ''' set's own Flexgroups list.
    ''' </summary>
    Public Sub ShowRFHealthFlexGroupsDetail(ByVal wlcindex As Integer, ByVal flexgroupIndex As Integer, ByVal slotindex As Integer)
        Dim flexgrp As FlexGroup = CType(CType(MDIMain.CurrentConfigSet.controllers(wlcindex), controller).FlexGroups(flexgroupIndex), FlexGroup)
        ClearInfoGrid()
        ' Twelve columns: AP name, Health, and the ten metric values added per row below.
        For i As Integer = 1 To 12
            gridInfo.Columns.Add("colgridInfodata" + CStr(i), "")
        Next
        lblInfo.Text = "RF Health. Flex Group Details:" & flexgrp.name
        ' Here slotindex holds a band value: it is compared with each slot's Band below rather
        ' than used as a slot position.
        If slotindex = 0 Then
            lblInfo.Text &= " - 2.4 GHz Band"
        Else
            lblInfo.Text &= " - 5 GHz Band"
        End If

        gridInfo.ColumnHeadersVisible = True
        gridInfo.Columns(0).HeaderText = "AP Name"
        gridInfo.Columns(1).HeaderText = "Health"
        ' Called with 2, the first column that has no header set above.
        AddColumnsWithTooltips(2)

        For Each ap As FlexAP In flexgrp.APs
            Dim i As Integer = 0
            ' Do...Loop Until tests at the bottom, so the body runs for slot 0 and then slot 1.
            Do
                If MDIMain.CurrentConfigSet.aps(ap.id).slot(i).Band = slotindex Then
                    ' The state must equal the exact string "Joined"; any other value gives the
                    ' not-joined row.
                    If ap.state = "Joined" Then
                        If MDIMain.CurrentConfigSet.aps(ap.id).slot(i).RadioUp = True Then
                            gridInfo.Rows.Add(MDIMain.CurrentConfigSet.aps(ap.id).name,
                            MDIMain.CurrentConfigSet.aps(ap.id).slot(i).RFHealth.Health,
                            MDIMain.CurrentConfigSet.aps(ap.id).slot(i).RFHealth.NeighborChannelUtilzation,
                            MDIMain.CurrentConfigSet.aps(ap.id).slot(i).RFHealth.NeighborCoChannel,
                            MDIMain.CurrentConfigSet.aps(ap.id).slot(i).RFHealth.SideChannel,
                            MDIMain.CurrentConfigSet.aps(ap.id).slot(i).RFHealth.RadioUtilization,
                            MDIMain.CurrentConfigSet.aps(ap.id).slot(i).RFHealth.NoiseSameChannel,
                            MDIMain.CurrentConfigSet.aps(ap.id).slot(i).RFHealth.NoiseSideChannel,
                            MDIMain.CurrentConfigSet.aps(ap.id).slot(i).RFHealth.InterferenceSameChannel,
                            MDIMain.CurrentConfigSet.aps(ap.id).slot(i).RFHealth.InterferenceSideChannel,
                            MDIMain.CurrentConfigSet.aps(ap.id).slot(i).RFHealth.LowSNRClients,
                            MDIMain.CurrentConfigSet.aps(ap.id).slot(i).RFHealth.PDA)
                            ' The numbers match this grid: metrics in columns 2 to 11, Health in
                            ' column 1.
                            RFHealthPutColor(MDIMain.CurrentConfigSet.aps(ap.id).slot(i).RFHealth.Health, 2, 11, 1)
                        Else
                            gridInfo.Rows.Add("No Radio Info: " & MDIMain.CurrentConfigSet.aps(ap.id).name)
                        End If
                    Else
                        ' An unjoined AP is shown by MAC, one such row for each of its slots on
                        ' the requested band.
                        gridInfo.Rows.Add("AP Not Joined: " & ap.mac)
                    End If
                End If
                i += 1
            Loop Until i > 1
        Next

        ShowInfoTab1(gridInfo)
    End Sub

    ''' <summary>
    ''' Site-summary variant. The AP group comes from the config set's own list when that list is
    ''' filled, otherwise from a next-generation controller.
    ''' </summary>
    Public Sub ShowRFHealthSiteSummaryAPgroupsDetail(ByVal APgroupIndex As Integer,
                                      ByVal slotindex As Integer, ByVal controllerId As Integer)
        Dim apgroup As APGroup

        ' The two sources index differently. With APgroupIndex 3, the set-level list gives item 2
        ' (1-based), while the controller list gives item 3 (0-based), on controller item
        ' controllerId - 1.
        If MDIMain.CurrentConfigSet.APGroups.Count > 0 Then ' this config is generated with Version 3
            apgroup = MDIMain.CurrentConfigSet.APGroups.Item(APgroupIndex - 1)
        Else
            apgroup = CType(MDIMain.CurrentConfigSet.ngcontrollers.Item(controllerId - 1).ApGroupsList.Item(APgroupIndex), APGroup)
        End If

        ClearInfoGrid()
        ' Thirteen columns: the extra leading Controller column shifts every later column one
        ' place right.
        For i As Integer = 1 To 13
            gridInfo.Columns.Add("colgridInfodata" + CStr(i), "")
        Next
        lblInfo.Text = "RF Health. AP Group:" & apgroup.Name
        If slotindex = 0 Then
            lblInfo.Text &= " - 2.4 GHz Band"
        Else
            lblInfo.Text &= " - 5 GHz Band"
        End If

        gridInfo.ColumnHeadersVisible = True
        gridInfo.Columns(0).HeaderText = "Controller" : gridInfo.Columns(1).HeaderText = "AP Name" : gridInfo.Columns(2).HeaderText = "Health"
        ' Called with 3, the first column after Controller, AP Name and Health.
        AddColumnsWithTooltips(3)
        For Each myap In apgroup.Aps
            Dim ap As APGroupAP = CType(myap, APGroupAP)

            ' slotindex is used directly as a slot position, with no band check. A slot whose
            ' radio is down produces no row at all, not a placeholder.
            If MDIMain.CurrentConfigSet.aps(ap.id).slot(slotindex).RadioUp Then
                gridInfo.Rows.Add(MDIMain.CurrentConfigSet.aps(ap.id).controller, MDIMain.CurrentConfigSet.aps(ap.id).name, MDIMain.CurrentConfigSet.aps(ap.id).slot(slotindex).RFHealth.Health, MDIMain.CurrentConfigSet.aps(ap.id).slot(slotindex).RFHealth.NeighborChannelUtilzation,
                MDIMain.CurrentConfigSet.aps(ap.id).slot(slotindex).RFHealth.NeighborCoChannel, MDIMain.CurrentConfigSet.aps(ap.id).slot(slotindex).RFHealth.SideChannel, MDIMain.CurrentConfigSet.aps(ap.id).slot(slotindex).RFHealth.RadioUtilization,
                MDIMain.CurrentConfigSet.aps(ap.id).slot(slotindex).RFHealth.NoiseSameChannel, MDIMain.CurrentConfigSet.aps(ap.id).slot(slotindex).RFHealth.NoiseSideChannel, MDIMain.CurrentConfigSet.aps(ap.id).slot(slotindex).RFHealth.InterferenceSameChannel,
                MDIMain.CurrentConfigSet.aps(ap.id).slot(slotindex).RFHealth.InterferenceSideChannel, MDIMain.CurrentConfigSet.aps(ap.id).slot(slotindex).RFHealth.LowSNRClients, MDIMain.CurrentConfigSet.aps(ap.id).slot(slotindex).RFHealth.PDA)
                ' The same ten metric columns as the other views, shifted one place: metrics in 3
                ' to 12, Health in 2.
                RFHealthPutColor(MDIMain.CurrentConfigSet.aps(ap.id).slot(slotindex).RFHealth.Health, 3, 12, 2)
            End If
        Next

        ShowInfoTab1(gridInfo)
    End Sub

    ''' <summary>
    ''' flexgroupIndex indexes the config set's own Flexgroups list, not a controller's.
    ''' </summary>
    Public Sub ShowRFHealthSiteSummaryFlexgroupsDetail(ByVal flexgroupIndex As Integer, ByVal slotindex As Integer)
        Dim flexgrp As FlexGroup = MDIMain.CurrentConfigSet.Flexgroups(flexgroupIndex)
        ClearInfoGrid()
        For i As Integer = 1 To 12
            gridInfo.Columns.Add("colgridInfodata" + CStr(i), "")
        Next
        lblInfo.Text = "RF Health. Flex Group Details:" & flexgrp.name
        If slotindex = 0 Then
            lblInfo.Text &= " - 2.4 GHz Band"
        Else
            lblInfo.Text &= " - 5 GHz Band"
        End If

        gridInfo.ColumnHeadersVisible = True
        gridInfo.Columns(0).HeaderText = "AP Name"
        gridInfo.Columns(1).HeaderText = "Health"
        AddColumnsWithTooltips(2)

        For Each ap As FlexAP In flexgrp.APs
            ' Every AP here produces exactly one row: data, "Not Enabled" or "Not Joined".
            If ap.state = "Joined" Then
                ' As in the AP-group site summary, slotindex is a slot position, not a band value.
                If MDIMain.CurrentConfigSet.aps(ap.id).slot(slotindex).RadioUp = True Then
                    gridInfo.Rows.Add(MDIMain.CurrentConfigSet.aps(ap.id).name,
                    MDIMain.CurrentConfigSet.aps(ap.id).slot(slotindex).RFHealth.Health,
                    MDIMain.CurrentConfigSet.aps(ap.id).slot(slotindex).RFHealth.NeighborChannelUtilzation,
                    MDIMain.CurrentConfigSet.aps(ap.id).slot(slotindex).RFHealth.NeighborCoChannel,
                    MDIMain.CurrentConfigSet.aps(ap.id).slot(slotindex).RFHealth.SideChannel,
                    MDIMain.CurrentConfigSet.aps(ap.id).slot(slotindex).RFHealth.RadioUtilization,
                    MDIMain.CurrentConfigSet.aps(ap.id).slot(slotindex).RFHealth.NoiseSameChannel,
                    MDIMain.CurrentConfigSet.aps(ap.id).slot(slotindex).RFHealth.NoiseSideChannel,
                    MDIMain.CurrentConfigSet.aps(ap.id).slot(slotindex).RFHealth.InterferenceSameChannel,
                    MDIMain.CurrentConfigSet.aps(ap.id).slot(slotindex).RFHealth.InterferenceSideChannel,
                    MDIMain.CurrentConfigSet.aps(ap.id).slot(slotindex).RFHealth.LowSNRClients,
                    MDIMain.CurrentConfigSet.aps(ap.id).slot(slotindex).RFHealth.PDA)

                    ' Column range 2 to 11 and Health column 1 match this twelve-column layout.
                    RFHealthPutColor(MDIMain.CurrentConfigSet.aps(ap.id).slot(slotindex).RFHealth.Health, 2, 11, 1)
                Else
                    ' A joined AP whose radio in this slot is down is still listed, by name.
                    gridInfo.Rows.Add("Not Enabled: " & MDIMain.CurrentConfigSet.aps(ap.id).name)
                End If
            Else
                ' An AP that is not joined is listed by MAC, because its name is not read for this
                ' row.
                gridInfo.Rows.Add("Not Joined: " & ap.mac)
            End If
        Next
        ShowInfoTab1(gridInfo)
    End Sub

    ''' <summary>
    ''' Controller-scoped AP-group view. APgroupIndex is used as-is on the controller's
    ''' ApGroupsList.
    ''' </summary>
    Public Sub ShowRFHealthAPgroupsDetail(ByVal wlcindex As Integer, ByVal APgroupIndex As Integer,
                                      ByVal slotindex As Integer)
        Dim apgroup As APGroup = CType(CType(MDIMain.CurrentConfigSet.controllers(wlcindex), controller).ApGroupsList(APgroupIndex), APGroup)
        ClearInfoGrid()
        For i As Integer = 1 To 12
            gridInfo.Columns.Add("colgridInfodata" + CStr(i), "")
        Next
        lblInfo.Text = "RF Health. AP Group:" & apgroup.Name
        If slotindex = 0 Then
            lblInfo.Text &= " - 2.4 GHz Band"
        Else
            lblInfo.Text &= " - 5 GHz Band"
        End If

        gridInfo.ColumnHeadersVisible = True
        gridInfo.Columns(0).HeaderText = "AP Name"
        gridInfo.Columns(1).HeaderText = "Health"
        AddColumnsWithTooltips(2)
        For Each myap In apgroup.Aps
            Dim ap As APGroupAP = CType(myap, APGroupAP)
            ' Both slots 0 and 1 are checked, as in the controller flex-group view, with slotindex
            ' compared against Band.
            Dim i As Integer = 0
            Do
                ' And evaluates both conditions. A row is added only when the radio is up and on
                ' the requested band, and nothing is added otherwise, so an AP may show zero, one
                ' or two rows.
                If MDIMain.CurrentConfigSet.aps(ap.id).slot(i).RadioUp And
                MDIMain.CurrentConfigSet.aps(ap.id).slot(i).Band = slotindex Then

                    gridInfo.Rows.Add(MDIMain.CurrentConfigSet.aps(ap.id).name, MDIMain.CurrentConfigSet.aps(ap.id).slot(i).RFHealth.Health, MDIMain.CurrentConfigSet.aps(ap.id).slot(i).RFHealth.NeighborChannelUtilzation,
                    MDIMain.CurrentConfigSet.aps(ap.id).slot(i).RFHealth.NeighborCoChannel, MDIMain.CurrentConfigSet.aps(ap.id).slot(i).RFHealth.SideChannel, MDIMain.CurrentConfigSet.aps(ap.id).slot(i).RFHealth.RadioUtilization,
                    MDIMain.CurrentConfigSet.aps(ap.id).slot(i).RFHealth.NoiseSameChannel, MDIMain.CurrentConfigSet.aps(ap.id).slot(i).RFHealth.NoiseSideChannel, MDIMain.CurrentConfigSet.aps(ap.id).slot(i).RFHealth.InterferenceSameChannel,
                    MDIMain.CurrentConfigSet.aps(ap.id).slot(i).RFHealth.InterferenceSideChannel, MDIMain.CurrentConfigSet.aps(ap.id).slot(i).RFHealth.LowSNRClients, MDIMain.CurrentConfigSet.aps(ap.id).slot(i).RFHealth.PDA)

                    ' Same colouring arguments as the other twelve-column views.
                    RFHealthPutColor(MDIMain.CurrentConfigSet.aps(ap.id).slot(i).RFHealth.Health, 2, 11, 1)
                End If
                i += 1
            Loop Until i > 1
        Next
        ShowInfoTab1(gridInfo)
    End Sub

    ''' <summary>
    ''' index selects an entry in ngcontrollers, a different list from the controllers collection
    ''' used by the views above.
    ''' </summary>
    Public Sub showNGRogue(ByVal index As Integer)
        Dim wlc As ngcontroller = MDIMain.CurrentConfigSet.ngcontrollers(index)

        ' Only rows are cleared. Columns left by the previous view are kept, along with their
        ' header texts.
        gridInfo.Rows.Clear()
        ' Columns are added only until there are ten, so a grid that already has ten or more keeps
        ' its count.
        While gridInfo.ColumnCount < 10
            gridInfo.Columns.Add("colgridInfodata", " ")
        End While
        lblInfo.Text = "Rogue Detection Configuration"

        ' The labels are written as an ordinary first row, not as column headers, so they stay
        ' above the single data row.
        gridInfo.Rows.Add("Controller", "Rogue Timeout", "RogueMinRSSI", "Rogue AdHoc Detect", "Rogue AdHoc Contain", "Rogue on Wire Contain",
                          "Rogue Own SSID Contain", "Rogue Client Contrain", "Rogue Report Interval", "Rogue AP Count")
        ' The row just added is the last one, so this bolds only the label row.
        gridInfo.Rows(gridInfo.Rows.Count - 1).DefaultCellStyle.Font = New Font("Arial", 8, FontStyle.Bold)
        ' The values are in the same order as the labels in the row above. The last column shows
        ' wlc.RogueEntries under "Rogue AP Count".
        gridInfo.Rows.Add(wlc.Name, wlc.RogueTimeout, wlc.RogueMinRSSI, wlc.RogueAdHocDetect, wlc.RogueAdHocContain, wlc.RogueonWireContain,
                          wlc.RogueoOwnSSIDContain, wlc.RogueClientContain, wlc.RogueReportInterval, wlc.RogueEntries)

        ShowInfoTab1((gridInfo))
    End Sub

End Class
