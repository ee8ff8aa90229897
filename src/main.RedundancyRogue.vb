' Fills the form's shared info grid with tables built from the controllers collection: redundancy
' state, interface groups, WLANs with custom web authentication, and rogue policy settings. Each
' Show routine runs the same sequence: Wait, ClearInfoGrid, add positional columns and name their
' headers, add rows read from controllers, AutoResizeRows, ShowInfoTab1, select the first row
' whose controller name equals name, then StopWait. Where an index argument exists, a positive
' value shows one controller and -2 shows all of them. The controllers collection is read from
' index 1 to Count, so it is treated as one-based. ShowRFGroups and HideInfo reuse ShowInfoTab1
' without building rows.
Imports System
Imports System.Text.RegularExpressions
Imports System.Net.Mail
Imports Microsoft.VisualBasic
Imports System.ComponentModel
Imports System.Threading

Partial Public Class main
    Inherits System.Windows.Forms.Form

#Region "Show Redundant Info"
    ''' <summary>
    ''' Both parameters are Object, so index &gt; 0 and index = -2 are late-bound comparisons. A
    ''' positive index such as 3 yields a single row from controllers.Item(3), while -2 yields one
    ''' row per controller. Any other value, such as 0 or -1, leaves the grid with its nine headers
    ''' and no rows.
    ''' </summary>
    Private Sub ShowRedundancyInfo(ByVal name As Object, ByVal index As Object)
        Wait()
        ClearInfoGrid()
        gridInfo.ColumnHeadersVisible = True
        ' The columns are created with blank headers and then named by position 0 to 8 below, so
        ' the loop count must match the highest header index plus one.
        For intCol = 1 To 9
            gridInfo.Columns.Add("colgridInfodata" & intCol, "")
        Next
        lblInfo.Text = "Redundancy Info"
        gridInfo.Columns.Item(0).HeaderText = "Controller"
        gridInfo.Columns.Item(1).HeaderText = "Mode"
        gridInfo.Columns.Item(2).HeaderText = "Redundancy State"
        gridInfo.Columns.Item(3).HeaderText = "Peer State"
        gridInfo.Columns.Item(4).HeaderText = "Local State"
        gridInfo.Columns.Item(5).HeaderText = "Management IP"
        gridInfo.Columns.Item(6).HeaderText = "Peer Management IP"
        gridInfo.Columns.Item(7).HeaderText = "Port IP"
        gridInfo.Columns.Item(8).HeaderText = "Peer Port IP"

        If index > 0 Then
            gridInfo.Rows.Add(New Object() {controllers.Item(index).Name, _
                                            controllers.Item(index).RedundancyMode, _
                                            controllers.Item(index).RedundancyState, _
                                            controllers.Item(index).RedudancyPeerState, _
                                            controllers.Item(index).RedudancyLocalState, _
                                            controllers.Item(index).RedudancyManagementIP, _
                                            controllers.Item(index).RedudancyPeerManagementIP, _
                                            controllers.Item(index).RedudancyPortIP, _
                                            controllers.Item(index).RedudancyPeerPortIP})
        ElseIf index = -2 Then
            ' Unlike the rogue policy view, this loop adds every controller, including ones whose
            ' Name is empty.
            For i = 1 To controllers.Count
                gridInfo.Rows.Add(New Object() {controllers.Item(i).Name, _
                                            controllers.Item(i).RedundancyMode, _
                                            controllers.Item(i).RedundancyState, _
                                            controllers.Item(i).RedudancyPeerState, _
                                            controllers.Item(i).RedudancyLocalState, _
                                            controllers.Item(i).RedudancyManagementIP, _
                                            controllers.Item(i).RedudancyPeerManagementIP, _
                                            controllers.Item(i).RedudancyPortIP, _
                                            controllers.Item(i).RedudancyPeerPortIP})
            Next
        End If
        gridInfo.AutoResizeRows()
        ShowInfoTab1(gridInfo)
        ' Column 0 holds the controller name, so this finds the first row for the requested
        ' controller by comparing its displayed text with name. Setting CurrentCell moves the
        ' grid's selection there. If no row matches, the current cell is left as it is.
        For row = 0 To gridInfo.Rows.Count - 1
            If gridInfo.Item(0, row).FormattedValue = name Then
                gridInfo.CurrentCell = gridInfo.Item(0, row)
                Exit For
            End If
        Next
        StopWait()
    End Sub
#End Region

#Region "Show Interface Groups"
    ''' <summary>
    ''' Has no index parameter and always lists the groups of every controller, one row per
    ''' interface group. Because a controller can own several groups, name selects only its first
    ''' row.
    ''' </summary>
    Private Sub ShowInterfaceGroup(ByVal name As Object)
        Wait()
        ClearInfoGrid()
        gridInfo.ColumnHeadersVisible = True
        For intCol = 1 To 8
            gridInfo.Columns.Add("colgridInfodata" & intCol, "")
        Next
        lblInfo.Text = "Interface Groups"
        gridInfo.Columns.Item(0).HeaderText = "Controller"
        gridInfo.Columns.Item(1).HeaderText = "Interface Group Name"
        gridInfo.Columns.Item(2).HeaderText = "Description"
        gridInfo.Columns.Item(3).HeaderText = "Quarantine"
        gridInfo.Columns.Item(4).HeaderText = "WLAN Count"
        gridInfo.Columns.Item(5).HeaderText = "AP Group Count"
        gridInfo.Columns.Item(6).HeaderText = "mDNS Status"
        gridInfo.Columns.Item(7).HeaderText = "Interfaces"



        Dim thisIntGroup As Interfacegroup
        Dim intclist As String

        For intIndex = 1 To controllers.Count
            ' Controllers without interface groups add no rows at all, so they cannot be selected
            ' by name here.
            If controllers.Item(intIndex).InterfaceGroups.Count > 0 Then
                For Each thisIntGroup In controllers.Item(intIndex).InterfaceGroups
                    ' The interface list is rebuilt for each group, and every name is followed by
                    ' a line break. For example, interfaces a and b give "a", newline, "b",
                    ' newline, which puts a multi-line value in the Interfaces cell.
                    intclist = ""
                    For Each thisint In thisIntGroup.interfaces
                        intclist = intclist & thisint.name & vbCrLf
                    Next

                    gridInfo.Rows.Add(New Object() {controllers.Item(intIndex).Name, _
                                            thisIntGroup.name, _
                                            thisIntGroup.description, _
                                            thisIntGroup.Quarantine, _
                                            thisIntGroup.WlanCount, _
                                            thisIntGroup.APgroupCount, _
                                            thisIntGroup.mDNSProfile, _
                                            intclist})
                Next
            End If
        Next
        ' Rows are resized after all rows are added so that multi-line cells such as the interface
        ' list are measured with their final content.
        gridInfo.AutoResizeRows()
        ShowInfoTab1(gridInfo)
        For row = 0 To gridInfo.Rows.Count - 1
            If gridInfo.Item(0, row).FormattedValue = name Then
                gridInfo.CurrentCell = gridInfo.Item(0, row)
                Exit For
            End If
        Next
        StopWait()
    End Sub
#End Region

#Region "Show Webauth Profiles"
    ''' <summary>
    ''' Lists only WLANs whose webauthCustom flag is set, one row per such WLAN, across all
    ''' controllers. A controller with no custom webauth WLAN contributes no row, so name may find
    ''' no match.
    ''' </summary>
    Private Sub ShowWebauthProfiles(ByVal name As Object)
        Wait()
        ClearInfoGrid()
        gridInfo.ColumnHeadersVisible = True
        For intCol = 1 To 7
            gridInfo.Columns.Add("colgridInfodata" & intCol, "")
        Next
        lblInfo.Text = "Webauth Profiles"
        gridInfo.Columns.Item(0).HeaderText = "Controller"
        gridInfo.Columns.Item(1).HeaderText = "WLAN ID"
        gridInfo.Columns.Item(2).HeaderText = "WLAN Profile"
        gridInfo.Columns.Item(3).HeaderText = "Webauth Type"
        gridInfo.Columns.Item(4).HeaderText = "Login Page"
        gridInfo.Columns.Item(5).HeaderText = "Login Failure"
        gridInfo.Columns.Item(6).HeaderText = "Logout"

        Dim thiswlan As wlan

        For intIndex = 1 To controllers.Count
            ' Controllers whose Name is empty are skipped, so their WLANs never appear.
            If controllers.Item(intIndex).Name <> "" Then
                For Each thiswlan In controllers.Item(intIndex).WLANs
                    If thiswlan.webauthCustom Then
                        gridInfo.Rows.Add(New Object() {controllers.Item(intIndex).Name, _
                                                        thiswlan.id, _
                                                        thiswlan.profile, _
                                                        thiswlan.webauthtype, _
                                                        thiswlan.webauthLogingPage, _
                                                        thiswlan.webauthLoginFailurePage, _
                                                        thiswlan.webauthLogoutPage})
                    End If
                Next
            End If
        Next
        gridInfo.AutoResizeRows()
        ShowInfoTab1(gridInfo)
        For row = 0 To gridInfo.Rows.Count - 1
            If gridInfo.Item(0, row).FormattedValue = name Then
                gridInfo.CurrentCell = gridInfo.Item(0, row)
                Exit For
            End If
        Next
        StopWait()
    End Sub
#End Region

#Region "Enabled/disabled"
    ''' <summary>
    ''' Maps a Boolean to display text: True gives "Enabled" and False gives "Disabled".
    ''' </summary>
    Public Function ToEnableDisable(ByVal item As Boolean) As String
        If item Then
            ToEnableDisable = "Enabled"
        Else
            ToEnableDisable = "Disabled"
        End If
    End Function
#End Region

#Region "Show Rogue Policies"
    ''' <summary>
    ''' Builds a 19-column table of rogue counts and detection and containment settings. A positive
    ''' index shows that one controller and -2 shows all; any other value leaves only headers. In
    ''' both cases a controller with an empty Name adds no row.
    ''' </summary>
    Private Sub ShowRoguePOlicies(ByVal name As Object, ByVal index As Object)
        Wait()
        ClearInfoGrid()
        gridInfo.ColumnHeadersVisible = True
        For intCol = 1 To 19
            gridInfo.Columns.Add("colgridInfodata" & intCol, "")
        Next
        lblInfo.Text = "Rogue Policies"
        gridInfo.Columns.Item(0).HeaderText = "Controller"
        gridInfo.Columns.Item(1).HeaderText = "Total Rogues"
        gridInfo.Columns.Item(2).HeaderText = "Total Adhoc Rogues"
        gridInfo.Columns.Item(3).HeaderText = "Total Rogue Clients"
        gridInfo.Columns.Item(4).HeaderText = "Detection Security Level"
        gridInfo.Columns.Item(5).HeaderText = "Wire Autocontain"
        gridInfo.Columns.Item(6).HeaderText = "Contain own SSID"
        gridInfo.Columns.Item(7).HeaderText = "Valid Client Contain"
        gridInfo.Columns.Item(8).HeaderText = "Rogue timeout"
        gridInfo.Columns.Item(9).HeaderText = "Report Interval"
        gridInfo.Columns.Item(10).HeaderText = "Min RSSI"
        gridInfo.Columns.Item(11).HeaderText = "Detection Client Threshold"
        gridInfo.Columns.Item(12).HeaderText = "Detection Trasient Interval"
        gridInfo.Columns.Item(13).HeaderText = "Validate Rogue AP Against AAA"
        gridInfo.Columns.Item(14).HeaderText = "Rogue AP AAA validation interval"
        gridInfo.Columns.Item(15).HeaderText = "Adhoc Detection"
        gridInfo.Columns.Item(16).HeaderText = "Adhoc Contain"
        gridInfo.Columns.Item(17).HeaderText = "Validate Client Against AAA"
        gridInfo.Columns.Item(18).HeaderText = "Validate Client Against MSE"


        If index > 0 Then
            If controllers.Item(index).Name <> "" Then
                ' The security level cell shows "NA" when the stored level is an empty string, and
                ' the stored text otherwise. IIf evaluates both branches before choosing, which
                ' only costs a second property read here.
                gridInfo.Rows.Add(New Object() {controllers.Item(index).Name, _
                                            controllers.Item(index).RogueEntries, _
                                            controllers.Item(index).RogueAdHocEntries, _
                                            controllers.Item(index).RogueClientEntries, _
                                             IIf(controllers.Item(index).RogueDetectionSecurityLevel = "", "NA", controllers.Item(index).RogueDetectionSecurityLevel), _
                                             controllers.Item(index).RogueonWireContain, _
                                             controllers.Item(index).RogueoOwnSSIDContain, _
                                             controllers.Item(index).RogueClientContain, _
                                             controllers.Item(index).RogueTimeout, _
                                             controllers.Item(index).RogueReportInterval, _
                                             controllers.Item(index).RogueMinRSSI, _
                                             controllers.Item(index).RogueDetectionClientThreshold, _
                                             controllers.Item(index).RogueDetectionTrasientInterval, _
                                             controllers.Item(index).RogueValidateAPAgainstAAA, _
                                             controllers.Item(index).RogueAPAAAValidationInterval, _
                                             controllers.Item(index).RogueAdHocDetect, _
                                             controllers.Item(index).RogueAdHocContain, _
                                             controllers.Item(index).RogueClientAAA, _
                                             controllers.Item(index).RogueClientMSE})
            End If
        ElseIf index = -2 Then
            ' Iterates the collection directly rather than by position, so this pass sees the same
            ' controllers as the one-based index loops elsewhere, without using an index.
            For Each x As controller In controllers
                If x.Name <> "" Then
                    gridInfo.Rows.Add(New Object() {x.Name, _
                                           x.RogueEntries, _
                                            x.RogueAdHocEntries, _
                                            x.RogueClientEntries, _
                                            IIf(x.RogueDetectionSecurityLevel = "", "NA", x.RogueDetectionSecurityLevel), _
                                            x.RogueonWireContain, _
                                            x.RogueoOwnSSIDContain, _
                                            x.RogueClientContain, _
                                            x.RogueTimeout, _
                                            x.RogueReportInterval, _
                                            x.RogueMinRSSI, _
                                            x.RogueDetectionClientThreshold, _
                                            x.RogueDetectionTrasientInterval, _
                                            x.RogueValidateAPAgainstAAA, _
                                            x.RogueAPAAAValidationInterval, _
                                            x.RogueAdHocDetect, _
                                            x.RogueAdHocContain, _
                                            x.RogueClientAAA, _
                                            x.RogueClientMSE})
                End If
            Next
        End If
        gridInfo.AutoResizeRows()
        ShowInfoTab1(gridInfo)
        For row = 0 To gridInfo.Rows.Count - 1
            If gridInfo.Item(0, row).FormattedValue = name Then
                gridInfo.CurrentCell = gridInfo.Item(0, row)
                Exit For
            End If
        Next
        StopWait()
    End Sub
#End Region


#Region "Show RFGroups"
    ''' <summary>
    ''' Does not clear or rebuild anything, so gridRFGroup must already hold its rows when this
    ''' runs. It only moves the selection to the first row whose first column matches name, then
    ''' shows that grid. StopWait runs before ShowInfoTab1 here, while the other Show routines call
    ''' it last.
    ''' </summary>
    Private Sub ShowRFGroups(ByVal name As Object)
        Wait()

        For row = 0 To gridRFGroup.Rows.Count - 1
            If gridRFGroup.Item(0, row).FormattedValue = name Then
                gridRFGroup.CurrentCell = gridRFGroup.Item(0, row)
                Exit For
            End If
        Next
        StopWait()
        ShowInfoTab1(gridRFGroup)
    End Sub
#End Region

#Region "hide"
    ''' <summary>
    ''' Empties the shared grid and its label and still shows that grid, leaving a blank info tab.
    ''' It does not call Wait or StopWait.
    ''' </summary>
    Private Sub HideInfo()
        ClearInfoGrid()
        lblInfo.Text = ""
        ShowInfoTab1(gridInfo)
    End Sub

#End Region

End Class
