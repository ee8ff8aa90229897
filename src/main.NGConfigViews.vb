' Form methods that render one NG controller's data into the shared gridInfo grid: a best-practice
' compliance summary, per-category check details, and tables of interfaces, fans, VLANs, mobility
' peers and RADIUS servers, plus an RLAN table gathered from every entry in controllers. Each view
' follows the same order: it resets or resizes gridInfo's columns, sets lblInfo, fills rows, then
' hands the grid to ShowInfoTab1. Most views put their column titles in a bold first data row
' rather than in the grid's column headers. The two best-practice views read
' MDIMain.NGBestPracticesLists and the controller's BestPractices figures, which must already be
' filled in. They then colour any "%" value in column 2 by fixed thresholds.
Imports System.Math
Imports System.Text.RegularExpressions
Imports System.ComponentModel
Imports System.Threading
Imports System.Net
Imports Smrf.NodeXL.Visualization.Wpf
Imports Smrf.NodeXL.Layouts
Imports Smrf.NodeXL.Control
Imports Smrf.NodeXL.Core
Imports OfficeOpenXml
Imports Smrf.NodeXL.Control.Wpf
Imports Smrf.NodeXL.Visualization.Wpf.ColorConverters
Imports Smrf.NodeXL.Visualization.Wpf.MappingUserControls
Imports Config_Analyzer.ngwc_mem_struct
Imports System.Globalization.TextInfo
Imports System.Windows.Forms.DataVisualization.Charting

Partial Public Class main
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Builds one summary row per best-practice category for ngcontrollers(index), then a "Total:"
    ''' row with the plain average of the shown percentages.
    ''' </summary>
    Public Sub ShowNGBestPracticesController(ByVal index As Integer)
        Dim nc As ngcontroller = MDIMain.CurrentConfigSet.ngcontrollers(index)

        ' Six blank-titled columns match the six values in each row added below; the titles go in
        ' the bold first row instead.
        ClearInfoGrid()
        gridInfo.Columns.Add("colgridInfodata", " ")
        gridInfo.Columns.Add("colgridInfodata2", " ")
        gridInfo.Columns.Add("colgridInfodata3", " ")
        gridInfo.Columns.Add("colgridInfodata4", " ")
        gridInfo.Columns.Add("colgridInfodata5", " ")
        gridInfo.Columns.Add("colgridInfodata6", " ")
        lblInfo.Text = "Best Practices. Controller: " & ngcontrollers(index).Name


        gridInfo.Rows.Add("", "Category", "Compliance Level", "Total Checks", "Passed Checks", "Failed Checks")
        gridInfo.Rows(gridInfo.Rows.Count - 1).DefaultCellStyle.Font = New Font("Arial", 8, FontStyle.Bold)

        ' Total is reused for every category. A category gets a row only when its check list is
        ' non-empty, its MDIMain option flag is set (AP, General and Mobility have no flag), and
        ' countNGBestPracticesEnabled returns more than zero.
        Dim Total As Integer
        If MDIMain.NGBestPracticesLists.AP.Count > 0 Then
            Total = ngwc_parser.countNGBestPracticesEnabled("AP", ngcontrollers(index), MDIMain.NGBestPracticesLists.AP)
            If Total > 0 Then
                ' The Failed column takes totalAPEnabled and Passed takes the difference. With
                ' Total 10 and totalAPEnabled 3, the row reads 7 passed and 3 failed. The
                ' "{0:##0}" format rounds the percentage to a whole number.
                gridInfo.Rows.Add("", "AP", String.Format("{0:##0}", ngcontrollers(index).BestPractices.APCompliance) & "%", Total, Total - ngcontrollers(index).BestPractices.totalAPEnabled, ngcontrollers(index).BestPractices.totalAPEnabled)
            End If
        End If
        If MDIMain.NGBestPracticesLists.General.Count > 0 Then
            Total = ngwc_parser.countNGBestPracticesEnabled("General", ngcontrollers(index), MDIMain.NGBestPracticesLists.General)
            If Total > 0 Then
                gridInfo.Rows.Add("", "General", String.Format("{0:##0}", ngcontrollers(index).BestPractices.GeneralCompliance) & "%", Total, Total - ngcontrollers(index).BestPractices.totalGeneralEnabled, ngcontrollers(index).BestPractices.totalGeneralEnabled)
            End If
        End If
        If MDIMain.NGBestPracticesLists.Mobility.Count > 0 Then
            Total = ngwc_parser.countNGBestPracticesEnabled("Mobility", ngcontrollers(index), MDIMain.NGBestPracticesLists.Mobility)
            If Total > 0 Then
                gridInfo.Rows.Add("", "Mobility", String.Format("{0:##0}", ngcontrollers(index).BestPractices.MobilityCompliance) & "%", Total, Total - ngcontrollers(index).BestPractices.totalMobilityEnabled, ngcontrollers(index).BestPractices.totalMobilityEnabled)
            End If
        End If
        ' Each category below repeats the AP pattern with its own list, option flag and
        ' BestPractices fields. Because "And" does not short-circuit, the flag and the count are
        ' both evaluated.
        If MDIMain.NGBestPracticesLists.Voice.Count > 0 And MDIMain.CheckVoiceCalranex Then
            Total = ngwc_parser.countNGBestPracticesEnabled("Voice", ngcontrollers(index), MDIMain.NGBestPracticesLists.Voice)
            If Total > 0 Then
                gridInfo.Rows.Add("", "Voice- Calranex", String.Format("{0:##0}", ngcontrollers(index).BestPractices.voiceCompliance) & "%", Total, Total - ngcontrollers(index).BestPractices.totalVoiceEnabled, ngcontrollers(index).BestPractices.totalVoiceEnabled)
            End If
        End If
        If MDIMain.NGBestPracticesLists.Spectralink.Count > 0 And MDIMain.CheckVoiceSpectralink Then
            Total = ngwc_parser.countNGBestPracticesEnabled("Spectralink", ngcontrollers(index), MDIMain.NGBestPracticesLists.Spectralink)
            If Total > 0 Then
                gridInfo.Rows.Add("", "Spectralink", String.Format("{0:##0}", ngcontrollers(index).BestPractices.SpectralinkCompliance) & "%", Total, Total - ngcontrollers(index).BestPractices.totalSpectralinkEnabled, ngcontrollers(index).BestPractices.totalSpectralinkEnabled)
            End If
        End If
        If MDIMain.NGBestPracticesLists.Vocera.Count > 0 And MDIMain.CheckVoiceVocera Then
            Total = ngwc_parser.countNGBestPracticesEnabled("Vocera", ngcontrollers(index), MDIMain.NGBestPracticesLists.Vocera)
            If Total > 0 Then
                gridInfo.Rows.Add("", "Vocera", String.Format("{0:##0}", ngcontrollers(index).BestPractices.VoceraCompliance) & "%", Total, Total - ngcontrollers(index).BestPractices.totalVoceraEnabled, ngcontrollers(index).BestPractices.totalVoceraEnabled)
            End If
        End If
        If MDIMain.NGBestPracticesLists.MEsh.Count > 0 And MDIMain.CheckMesh Then
            Total = ngwc_parser.countNGBestPracticesEnabled("Mesh", ngcontrollers(index), MDIMain.NGBestPracticesLists.MEsh)
            If Total > 0 Then
                gridInfo.Rows.Add("", "Mesh", String.Format("{0:##0}", ngcontrollers(index).BestPractices.MeshCompliance) & "%", Total, Total - ngcontrollers(index).BestPractices.totalMeshEnabled, ngcontrollers(index).BestPractices.totalMeshEnabled)
            End If
        End If
        If MDIMain.NGBestPracticesLists.Flex.Count > 0 And MDIMain.CheckFlex Then
            Total = ngwc_parser.countNGBestPracticesEnabled("Flex", ngcontrollers(index), MDIMain.NGBestPracticesLists.Flex)
            If Total > 0 Then
                gridInfo.Rows.Add("", "Flexconnect", String.Format("{0:##0}", ngcontrollers(index).BestPractices.FlexCompliance) & "%", Total, Total - ngcontrollers(index).BestPractices.totalFlexEnabled, ngcontrollers(index).BestPractices.totalFlexEnabled)
            End If
        End If
        If MDIMain.NGBestPracticesLists.BYOD.Count > 0 And MDIMain.CheckBYOD Then
            Total = ngwc_parser.countNGBestPracticesEnabled("BYOD", ngcontrollers(index), MDIMain.NGBestPracticesLists.BYOD)
            If Total > 0 Then
                gridInfo.Rows.Add("", "BYOD", String.Format("{0:##0}", ngcontrollers(index).BestPractices.BYODCompliance) & "%", Total, Total - ngcontrollers(index).BestPractices.totalBYODEnabled, ngcontrollers(index).BestPractices.totalBYODEnabled)
            End If
        End If
        If MDIMain.NGBestPracticesLists.Security.Count > 0 And MDIMain.CheckSecurity Then
            Total = ngwc_parser.countNGBestPracticesEnabled("Security", ngcontrollers(index), MDIMain.NGBestPracticesLists.Security)
            If Total > 0 Then
                gridInfo.Rows.Add("", "Security", String.Format("{0:##0}", ngcontrollers(index).BestPractices.SecurityCompliance) & "%", Total, Total - ngcontrollers(index).BestPractices.totalSecurityEnabled, ngcontrollers(index).BestPractices.totalSecurityEnabled)
            End If
        End If
        ' Colours the compliance cells and sums them for the average. The header row is skipped
        ' because "Compliance Level" contains no "%".
        Dim TotalCategories As Integer = 0
        Dim TotalCompliance As Integer = 0
        Dim myrow As DataGridViewRow
        For Each myrow In gridInfo.Rows
            ' Val reads the leading number of a text like "85%" as 85.
            If myrow.Cells(2).Value IsNot Nothing And InStr(myrow.Cells(2).Value, "%") > 0 Then
                ' 80 and above is green. Above 40 and below 80 is orange. 40 and below is red.
                ' Because the values are rounded whole numbers, 40 is red and 41 is orange.
                If Val(myrow.Cells(2).Value) >= 80 Then
                    myrow.Cells(2).Style.BackColor = Color.Green
                ElseIf Val(myrow.Cells(2).Value) < 80 And Val(myrow.Cells(2).Value) > 40 Then
                    myrow.Cells(2).Style.BackColor = Color.Orange
                ElseIf Val(myrow.Cells(2).Value) <= 40 Then
                    myrow.Cells(2).Style.BackColor = Color.Red
                End If
                TotalCategories = TotalCategories + 1
                ' TotalCompliance is an Integer, so each Val result is converted to a whole number
                ' as it is added.
                TotalCompliance = TotalCompliance + Val(myrow.Cells(2).Value)
            End If
        Next
        ' The guard stops a division by zero when no category row was added. In that case no Total
        ' row appears.
        If TotalCategories > 0 Then
            ' The "/" operator gives a Double. For rows of 85, 60 and 30, the result is 175 / 3,
            ' shown as "58.33%". This row is added after the colouring loop, so it keeps the
            ' default colour.
            gridInfo.Rows.Add("Total:", "", String.Format("{0:##0.##}", TotalCompliance / TotalCategories) & "%")
            gridInfo.Rows(gridInfo.Rows.Count - 1).DefaultCellStyle.Font = New Font("Arial", 15, FontStyle.Regular)
        End If
        ShowInfoTab1(gridInfo)
    End Sub

    ''' <summary>
    ''' Shows the per-check details for one category. The category string must match a Case label
    ''' exactly, including the spaces in "Voice - Calranex".
    ''' </summary>
    Public Sub ShowNGBestPracticesAllControllerDetails(ByVal index As Integer, ByVal category As String)
        ' Only the rows are cleared. Existing columns stay, and the loop below only adds columns
        ' until there are at least four.
        Dim nc As ngcontroller = MDIMain.CurrentConfigSet.ngcontrollers(index)

        gridInfo.Rows.Clear()
        gridInfo.Tag = "ngc"
        Do Until gridInfo.ColumnCount >= 4
            gridInfo.Columns.Add("colgridInfodata", " ")
        Loop
        ' The incomplete-configuration marker goes above the header row, so it is the first line
        ' the user sees.
        If ngcontrollers(index).Incomplete Then gridInfo.Rows.Add("------ Incomplete Configuration ------")
        lblInfo.Text = "Best Practices Details - NGController: " & ngcontrollers(index).Name
        ' This sets the font for the whole first column, not just for the "Total:" or "Compliance
        ' Level: " label.
        gridInfo.Columns(0).DefaultCellStyle.Font = New Font("Arial", 15, FontStyle.Regular)

        gridInfo.Rows.Add("", "Compliant", "ID", "Description")
        gridInfo.Rows(gridInfo.Rows.Count - 1).DefaultCellStyle.Font = New Font("Arial", 8, FontStyle.Bold)
        ' VB cases do not fall through. Labels with empty bodies ("RF", the Spectralink and Vocera
        ' voice labels, "Mesh", "Flex", "BYOD") add nothing. Neither does a category that matches
        ' no label, so the grid keeps only the header and any incomplete marker.
        Select Case category
            Case "AP"
                ShowBPDetails(MDIMain.NGBestPracticesLists.AP, ngcontrollers(index).BestPractices.AP, index)
                ' AP alone uses the "{0:##0.##}" format, so its total can show up to two decimals.
                ' The other categories round to a whole number.
                gridInfo.Rows.Add("Total:", String.Format("{0:##0.##}", ngcontrollers(index).BestPractices.APCompliance) & "%")
                gridInfo.Rows(gridInfo.Rows.Count - 1).DefaultCellStyle.Font = New Font("Arial", 15, FontStyle.Regular)

            Case "General"
                ShowBPDetails(MDIMain.NGBestPracticesLists.General, ngcontrollers(index).BestPractices.General, index)
                gridInfo.Rows.Add("Compliance Level: ", String.Format("{0:##0}", ngcontrollers(index).BestPractices.GeneralCompliance) & "%")
                gridInfo.Rows(gridInfo.Rows.Count - 1).DefaultCellStyle.Font = New Font("Arial", 15, FontStyle.Regular)
            Case "Mobility"
                ShowBPDetails(MDIMain.NGBestPracticesLists.Mobility, ngcontrollers(index).BestPractices.Mobility, index)
                gridInfo.Rows.Add("Compliance Level: ", String.Format("{0:##0}", ngcontrollers(index).BestPractices.MobilityCompliance) & "%")
                gridInfo.Rows(gridInfo.Rows.Count - 1).DefaultCellStyle.Font = New Font("Arial", 15, FontStyle.Regular)
            Case "RF"
            Case "Voice - Calranex"
                ShowBPDetails(MDIMain.NGBestPracticesLists.Voice, ngcontrollers(index).BestPractices.Voice, index)
                gridInfo.Rows.Add("Compliance Level: ", String.Format("{0:##0}", ngcontrollers(index).BestPractices.voiceCompliance) & "%")
                gridInfo.Rows(gridInfo.Rows.Count - 1).DefaultCellStyle.Font = New Font("Arial", 15, FontStyle.Regular)
            Case "Voice - Spectralink"
            Case "Voice - Vocera"
            Case "Mesh"
            Case "Flex"
            Case "BYOD"
            Case "Security"
                ShowBPDetails(MDIMain.NGBestPracticesLists.Security, ngcontrollers(index).BestPractices.Security, index)
                gridInfo.Rows.Add("Compliance Level: ", String.Format("{0:##0}", ngcontrollers(index).BestPractices.SecurityCompliance) & "%")
                gridInfo.Rows(gridInfo.Rows.Count - 1).DefaultCellStyle.Font = New Font("Arial", 15, FontStyle.Regular)
        End Select
        ' Uses the same green, orange and red thresholds as the summary view, applied to any
        ' column-2 cell whose text contains "%".
        Dim myrow As DataGridViewRow
        For Each myrow In gridInfo.Rows
            If myrow.Cells(2).Value IsNot Nothing And InStr(myrow.Cells(2).Value, "%") > 0 Then
                If Val(myrow.Cells(2).Value) >= 80 Then
                    myrow.Cells(2).Style.BackColor = Color.Green
                ElseIf Val(myrow.Cells(2).Value) < 80 And Val(myrow.Cells(2).Value) > 40 Then
                    myrow.Cells(2).Style.BackColor = Color.Orange
                ElseIf Val(myrow.Cells(2).Value) <= 40 Then
                    myrow.Cells(2).Style.BackColor = Color.Red
                End If
            End If
        Next
        gridInfo.AutoResizeRows()
        ShowInfoTab1(gridInfo)
    End Sub


    ''' <summary>
    ''' Lists ngcontrollers(index).Interfaces one per row, with the controller name repeated in the
    ''' first column of every row.
    ''' </summary>
    Public Sub ShowNGInterfaces(ByVal index As Integer)
        ClearInfoGrid()
        For i = 1 To 13
            gridInfo.Columns.Add("colgridInfodata", "")
        Next
        lblInfo.Text = "Interfaces"

        ' The thirteen titles match the thirteen columns added above. OutDrops is shown under
        ' "Drop".
        gridInfo.Rows.Add("Controller", "Interface Name", "IP Address", "Network Mask", "Line Protocol", "State", "Type", "Description", "In Queue Size", "In Queue Max", "Out Queue Size", "Out Queue Max", "Drop")
        gridInfo.Rows(gridInfo.Rows.Count - 1).DefaultCellStyle.Font = New Font("Arial", 8, FontStyle.Bold)
        Dim intf As ngInterface
        For Each intf In ngcontrollers(index).Interfaces
            gridInfo.Rows.Add(ngcontrollers(index).Name, intf.name, intf.ip, intf.mask, intf.LineProtocol, intf.InterfaceState, intf.type, intf.description, intf.InQueueSize, intf.InQueueMax, intf.OutQueueSize, intf.OutQueueMax, intf.OutDrops)
        Next
        ShowInfoTab1(gridInfo)
    End Sub
    ''' <summary>
    ''' Lists the controller's Fans in four columns, with the controller name repeated on each row.
    ''' </summary>
    Public Sub ShowNGFans(ByVal index As Integer)
        ClearInfoGrid()
        For i = 1 To 4
            gridInfo.Columns.Add("colgridInfodata", "")
        Next
        lblInfo.Text = "Fans"

        gridInfo.Rows.Add("Controller", "Type", "Fan Number", "Status")
        gridInfo.Rows(gridInfo.Rows.Count - 1).DefaultCellStyle.Font = New Font("Arial", 8, FontStyle.Bold)
        Dim fan As ngFan
        For Each fan In ngcontrollers(index).Fans
            gridInfo.Rows.Add(ngcontrollers(index).Name, fan.type, fan.FanNum, fan.status)
        Next
        ShowInfoTab1(gridInfo)
    End Sub

    ''' <summary>
    ''' Lists the controller's vlans in five columns. The Ports cell shows vlan.ports as it is
    ''' stored.
    ''' </summary>
    Public Sub ShowNGVlans(ByVal index As Integer)
        ClearInfoGrid()
        For i = 1 To 5
            gridInfo.Columns.Add("colgridInfodata", "")
        Next
        lblInfo.Text = "VLANs"

        gridInfo.Rows.Add("Controller", "VLAN ID", "VLAN Name", "Status", "Ports")
        gridInfo.Rows(gridInfo.Rows.Count - 1).DefaultCellStyle.Font = New Font("Arial", 8, FontStyle.Bold)
        Dim vlan As ngVlan
        For Each vlan In ngcontrollers(index).vlans
            gridInfo.Rows.Add(ngcontrollers(index).Name, vlan.ID, vlan.name, vlan.status, vlan.ports)
        Next
        ShowInfoTab1(gridInfo)
    End Sub

    ''' <summary>
    ''' Lists the controller's MobilityPeers. The first column always holds the local controller's
    ''' name, not the peer's.
    ''' </summary>
    Public Sub ShowNGMobilityPeers(ByVal index As Integer)
        ClearInfoGrid()
        For i = 1 To 5
            gridInfo.Columns.Add("colgridInfodata", "")
        Next
        lblInfo.Text = "Mobility Peers"

        gridInfo.Rows.Add("Controller Name", "IP Address", "Status", "Group Name", "Multicast Address")
        gridInfo.Rows(gridInfo.Rows.Count - 1).DefaultCellStyle.Font = New Font("Arial", 8, FontStyle.Bold)
        Dim mob As mobilitymember
        For Each mob In ngcontrollers(index).MobilityPeers
            gridInfo.Rows.Add(ngcontrollers(index).Name, mob.ipaddress, mob.status, mob.groupname, mob.MulticastAddress)
        Next
        ShowInfoTab1(gridInfo)
    End Sub

    ''' <summary>
    ''' A negative index leaves gridInfo and lblInfo unchanged and does not call ShowInfoTab1.
    ''' </summary>
    Public Sub ShowNGRadiusConfig(ByVal index As Integer)
        If index >= 0 Then

            gridInfo.Rows.Clear()
            ' Removes trailing columns and then adds columns, so the grid ends with exactly five
            ' columns whatever the previous view left behind.
            Do Until gridInfo.ColumnCount <= 5
                gridInfo.Columns.RemoveAt(gridInfo.ColumnCount - 1)
            Loop
            Do Until gridInfo.ColumnCount >= 5
                gridInfo.Columns.Add("colgridInfodata", " ")
            Loop
            lblInfo.Text = "Radius Config"

            gridInfo.Rows.Add("Name", "IP Address", "Authentication Port", "Accounting Port", "Timeout")
            gridInfo.Rows(gridInfo.Rows.Count - 1).DefaultCellStyle.Font = New Font("Arial", 8, FontStyle.Bold)
            Dim rs As RadiusServerNGWC
            For Each rs In ngcontrollers(index).RadiusServers
                gridInfo.Rows.Add(rs.name, rs.IP, rs.authPort, rs.acctPort, rs.timeout)
            Next
            gridInfo.AutoResizeRows()
            ShowInfoTab1(gridInfo)
        End If
    End Sub

    ''' <summary>
    ''' Shows every type-2 WLAN from all entries in controllers, not only NG controllers, then moves
    ''' the current cell to the first row whose controller name equals name.
    ''' </summary>
    Private Sub ShowRlans(ByVal name)
        Wait()
        ClearInfoGrid()
        gridInfo.ColumnHeadersVisible = True
        ' Twenty-one columns, numbered 0 to 20, match the twenty-one values per row. Unlike the NG
        ' views, this one uses real column header texts and makes the headers visible.
        For i = 0 To 20
            gridInfo.Columns.Add("colgridInfodata" & i, "")
        Next
        lblInfo.Text = "RLANs"


        gridInfo.Columns(0).HeaderText = "Controller"
        gridInfo.Columns(1).HeaderText = "RLAN ID"
        gridInfo.Columns(2).HeaderText = "Profile"
        gridInfo.Columns(3).HeaderText = "Status"
        gridInfo.Columns(4).HeaderText = "Interface"
        gridInfo.Columns(5).HeaderText = "Mac Filtering"
        gridInfo.Columns(6).HeaderText = "DHCP Required"
        gridInfo.Columns(7).HeaderText = "Flex Local Switching"
        gridInfo.Columns(8).HeaderText = "Flex VLAN ID"
        gridInfo.Columns(9).HeaderText = "Exclusion"
        gridInfo.Columns(10).HeaderText = "Webauth"
        gridInfo.Columns(11).HeaderText = "Session Timeout"
        gridInfo.Columns(12).HeaderText = "User idle Timeout"
        gridInfo.Columns(13).HeaderText = "NAS ID"
        gridInfo.Columns(14).HeaderText = "Webauth DHCP Exclusion"
        gridInfo.Columns(15).HeaderText = "Remote ACL"
        gridInfo.Columns(16).HeaderText = "DHCP Server"
        gridInfo.Columns(17).HeaderText = "Radius Intf Override"
        gridInfo.Columns(18).HeaderText = "AVC"
        gridInfo.Columns(19).HeaderText = "AVC Profile"
        gridInfo.Columns(20).HeaderText = "Netflow"


        Dim ncontroller As controller
        ' Controllers with an empty Name are skipped.
        For Each ncontroller In controllers
            If ncontroller.Name <> "" Then
                Dim rl As wlan
                For Each rl In ncontroller.WLANs
                    ' Only WLAN entries with type 2 are listed here; all other entries are
                    ' ignored.
                    If rl.type = 2 Then

                        gridInfo.Rows.Add(ncontroller.Name, rl.id, rl.profile, rl.status, rl.InterfaceName, rl.MACFilter, rl.DHCPReq, rl.FlexLS, rl.FlexVlanIDRLAN, rl.ExclusionTimer, rl.WebAuth, rl.SessionTimeout, rl.UserIdleTimeout, rl.NasID, rl.WebauthDHCPExclusion, rl.RemoteLanACL, rl.DHCPServer, rl.RadiusIntfOverride, rl.AVC, rl.AVCProfile, rl.FlowName)
                    End If
                Next
            End If
        Next
        gridInfo.AutoResizeRows()
        ShowInfoTab1(gridInfo)
        ' The search runs after ShowInfoTab1 and compares the formatted text of column 0. Exit For
        ' keeps the first match. If no row matches, the current cell is not changed.
        For i = 0 To gridInfo.Rows.Count - 1
            If gridInfo.Item(0, i).FormattedValue = name Then
                gridInfo.CurrentCell = gridInfo.Item(0, i)
                Exit For
            End If
        Next
        ' Pairs with Wait() at the start of the method. An exception thrown in between would skip
        ' this call.
        StopWait()
    End Sub

End Class
