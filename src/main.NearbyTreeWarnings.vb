' Fills the form's nearby-AP tree, warning grids and AP detail views from the parsed controllers,
' ngcontrollers and aps collections. LoadValues is the entry point: it builds the nearby tree,
' then the controller tree, then the warning lists, and then picks the first view by controller
' count. The nearby tree is built shallow. Its band nodes carry negative Tag markers that
' tvNearby_BeforeExpand replaces with neighbor children on first expansion, using the AP index
' stored in the parent node's Tag. LoadWarnings routes each message into one of four lists by its
' numeric ID and shows them through virtual-mode grids, while the Show methods swap which grid or
' text box is visible on the first tab page.
Imports System.IO
Imports System.ComponentModel
Imports System.Windows.Forms.DataVisualization.Charting
Imports Microsoft.VisualBasic.FileIO
Imports System.Runtime.InteropServices

Partial Public Class main
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Path of the loaded configuration; LoadValues passes it to the RF summary export when that
    ''' setting is on.
    ''' </summary>
    Public filename As String
    ' The files of this config set, parsed again on reload
    Public LoadedFiles As New List(Of String)

    ''' <summary>
    ''' These three tab pages are added to tbControllers by LoadWarnings only when their grid ends
    ''' up with at least one row.
    ''' </summary>
    Friend WithEvents tbAPMessages As System.Windows.Forms.TabPage
    Friend WithEvents tbVoiceMessages As System.Windows.Forms.TabPage
    Friend WithEvents tbParsingErrors As System.Windows.Forms.TabPage
    ''' <summary>
    ''' The two channel labels are shown or hidden by ShowApNearby according to each radio's up
    ''' state and band.
    ''' </summary>
    Friend WithEvents lbl11aChannel As System.Windows.Forms.Label
    Friend WithEvents lbl111bChannel As System.Windows.Forms.Label
    ''' <summary>
    ''' Shows the row count of gridNeighbors, written at the end of ShowApNearby.
    ''' </summary>
    Friend WithEvents lblDisplayedN As System.Windows.Forms.Label

#Region "Common Functions"

    ''' <summary>
    ''' Rebuilds gridRFGroup with one row per RF group member, per controller: all 11b members
    ''' first, then all 11a members, each row led by the controller name.
    ''' </summary>
    Public Sub loadNGGrids()
        Dim i As Integer
        gridRFGroup.Rows.Clear()
        For i = 0 To ngcontrollers.Count - 1
            For Each member As RFGroupMember In ngcontrollers(i).RFGroup11b
                gridRFGroup.Rows.Add(ngcontrollers(i).Name, member.band, member.name, member.ip, member.role)
            Next
            For Each member As RFGroupMember In ngcontrollers(i).RFGroup11a
                gridRFGroup.Rows.Add(ngcontrollers(i).Name, member.band, member.name, member.ip, member.role)
            Next
        Next
    End Sub

    ''' <summary>
    ''' Fills a band node's children lazily. A Tag of -1 marks an RX band node whose neighbors come
    ''' from the AP's nearMac list, and -2 marks a TX band node whose entries come from the AP's
    ''' seeme list. After filling, the Tag is overwritten with the AP index, so later expansions of
    ''' the same node skip both branches and keep the children already built.
    ''' </summary>
    Private Sub tvNearby_BeforeExpand(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewCancelEventArgs) Handles tvNearby.BeforeExpand
        Dim apindex, ln, index As Integer
        Dim slot11 As Integer
        Dim node1, node11 As TreeNode
        node11 = New TreeNode
        node1 = New TreeNode
        Try
            ' Selecting the node being expanded keeps the tree's selection in step with the node
            ' whose children are shown.
            tvNearby.SelectedNode = e.Node 'change node selected
            ' The slot comes from the node text: text containing "11b/g" reads slot 0 and "11a"
            ' reads slot 1. Any other node, such as an AP node or a root, leaves the handler here
            ' without changes.
            If InStr(e.Node.Text, "11b/g", Microsoft.VisualBasic.CompareMethod.Binary) > 0 Then
                slot11 = 0
            ElseIf InStr(e.Node.Text, "11a", Microsoft.VisualBasic.CompareMethod.Binary) > 0 Then
                slot11 = 1
            Else
                Exit Sub
            End If

            If e.Node.Tag = -1 Then       'Check if node is expanded or collapsed
                ' The parent AP node's Tag holds the AP's index in aps, as set by LoadNearbyTree.
                apindex = e.Node.Parent.Tag            'Get the index of the parent AP
                e.Node.Nodes.Clear()
                ' Replacing the -1 marker here is what stops the list from being rebuilt on every
                ' expansion.
                e.Node.Tag = apindex
                If apindex > -1 Then
                    ' The Count check guards the Do...Loop While below, which runs its body once
                    ' before testing.
                    If aps(apindex).slot(slot11).nearMac.Count > 0 Then
                        ln = 0
                        Do
                            ' Looks the neighbor's radio MAC up in aps. The result is -1 when the
                            ' neighbor is not one of the parsed APs, and in that case the raw MAC
                            ' is shown instead of a name or Ethernet MAC.
                            index = FindAPbyRadioMac(aps(apindex).slot(slot11).nearMac(ln))
                            ' The label depends on the APIdentity setting. An empty setting is
                            ' treated as "AP Name", and any other value adds no node and reuses
                            ' the previous node11.
                            Select Case My.Settings.APIdentity
                                Case "AP Name", ""
                                    If index = -1 Then
                                        node11 = e.Node.Nodes.Add("neigh", aps(apindex).slot(slot11).nearMac(ln))
                                    Else
                                        node11 = e.Node.Nodes.Add("neigh", aps(index).name)
                                    End If
                                Case "Radio MAC"
                                    node11 = e.Node.Nodes.Add("neigh", aps(apindex).slot(slot11).nearMac(ln))
                                Case "Ethernet MAC"
                                    If index = -1 Then
                                        node11 = e.Node.Nodes.Add("neigh", aps(apindex).slot(slot11).nearMac(ln))
                                    Else
                                        node11 = e.Node.Nodes.Add("neigh", aps(index).ethmac)
                                    End If
                            End Select
                            ' Each child's Tag is its position in nearMac, not an index into aps.
                            node11.Tag = ln
                            node11.ToolTipText = "Double Click to jump to Heard By"
                            ln += 1
                        Loop While ln < aps(apindex).slot(slot11).nearMac.Count
                    End If
                End If
            ElseIf e.Node.Tag = -2 Then    'seeme
                apindex = e.Node.Parent.Tag
                e.Node.Nodes.Clear()
                e.Node.Tag = apindex
                If apindex > -1 Then
                    ' Unlike nearMac, each seeme entry already holds the index of the seeing AP in
                    ' aps, so no MAC lookup is needed.
                    For ln = 0 To aps(apindex).slot(slot11).seeme.Count - 1
                        index = aps(apindex).slot(slot11).seeme(ln).APIndex
                        Select Case My.Settings.APIdentity
                            Case "AP Name", ""
                                node11 = e.Node.Nodes.Add("neigh", aps(index).name)
                            Case "Radio MAC"
                                node11 = e.Node.Nodes.Add("neigh", aps(index).radiomac)
                            Case "Ethernet MAC"
                                node11 = e.Node.Nodes.Add("neigh", aps(index).ethmac)

                        End Select
                        ' Each child's Tag is its position in the seeme list.
                        node11.Tag = ln
                        node11.ToolTipText = "Double Click to jump to Nearby"
                    Next
                End If
            End If

        Catch ex As Exception
            Dim path As New StackTrace()
            Dim thismethod As String
            ' Frame 0 of a StackTrace created here is the running method, so its name identifies
            ' the handler in the report.
            thismethod = path.GetFrame(0).GetMethod.Name
            ErrorBox.notify("Processing Error", "Error on " + thismethod, "Please send config file to config-feedback@support.example." + vbNewLine + vbNewLine + "Exception message:" + vbNewLine + ex.Message, "Loading Tree" + vbNewLine + ex.StackTrace)

            ' Also records the failure as message 10011, which LoadWarnings routes to the parsing
            ' errors grid. It is logged against the controller at index Count of the current
            ' config set, the last one under the 1-based indexing LoadWarnings uses.
            MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10011, "Exception catch parsing file " + thismethod))
        End Try
    End Sub

#Region "Loaders"
    ''' <summary>
    ''' Rebuilds tvNearby with two roots. "RX Neighbors" lists APs that hear others, with band
    ''' children tagged -1. "TX Neighbors" lists APs heard by others, with band children tagged -2.
    ''' Each AP node's Tag is its index in aps, and tvNearby_BeforeExpand reads it through the band
    ''' node's Parent.
    ''' </summary>
    Public Sub LoadNearbyTree()
        Try
            Dim i As Integer
            Dim nodeap, node1, node11, nodeAPs11, nodeAPs1 As TreeNode
            nodeap = New TreeNode
            node1 = New TreeNode
            node11 = New TreeNode
            nodeAPs11 = New TreeNode
            nodeAPs1 = New TreeNode
            ' BeginUpdate suppresses redraws while the whole tree is cleared and rebuilt. The
            ' matching EndUpdate comes after the sort.
            tvNearby.BeginUpdate()
            tvNearby.Nodes.Clear()

            nodeap = tvNearby.Nodes.Add("", "RX Neighbors")
            nodeAPs11 = tvNearby.Nodes.Add("", "TX Neighbors")
            Dim slot As Integer
            Dim added0, added1 As Boolean
            added0 = False
            added1 = False
            For i = 0 To aps.Count - 1
                ' The band flags are reset for every AP, so each AP's RX node gets at most one 2.4
                ' GHz child and one 5 GHz child.
                added1 = False
                added0 = False
                If (aps(i).slot(0).nearMac.Count > 0 Or aps(i).slot(1).nearMac.Count > 0) Then    'has nearby APs on any slot
                    node1 = nodeap.Nodes.Add("ap", aps(i).name)
                    node1.Tag = i
                    node1.ToolTipText = "Double Click to expand/close"
                    For slot = 0 To 1
                        If aps(i).slot(slot).nearMac.Count > 0 Then
                            ' RX band children follow each slot's Band value, not the slot number.
                            ' For example, if both slots report Band 0, only one "Band 2.4 GHz"
                            ' child is added, and the second slot hits Continue For. A Band other
                            ' than 0 or 1 adds no child.
                            Select Case aps(i).slot(slot).Band
                                Case 0
                                    ' Continue For here moves on to the next slot of the enclosing
                                    ' For, not the Select.
                                    If added0 Then Continue For
                                    Dim node24 As TreeNode = node1.Nodes.Add("slot0", "Band 2.4 GHz")
                                    added0 = True
                                    node24.Tag = -1
                                Case 1
                                    If Not added1 Then
                                        Dim node5 As TreeNode = node1.Nodes.Add("slot1", "Band 5 GHz")
                                        added1 = True
                                        node5.Tag = -1
                                    End If
                                Case Else
                                    Continue For
                            End Select
                        End If
                    Next
                End If
                ' Cleared so that the TX block creates its own AP node rather than reusing the RX
                ' one.
                node1 = Nothing
                If (aps(i).slot(0).seeme.Count > 0 Or aps(i).slot(1).seeme.Count > 0) Then    'is seen by other APs on any slot
                    node1 = nodeAPs11.Nodes.Add("ap", aps(i).name)
                    node1.ToolTipText = "Double Click to jump to Nearby Data"

                    ' TX band children follow the slot number: slot 0 is always labeled 2.4 GHz
                    ' and slot 1 is always labeled 5 GHz, whatever the slot's Band.
                    If aps(i).slot(0).seeme.Count > 0 Then
                        node11 = node1.Nodes.Add("slot0", "Band 2.4 GHz")
                        node11.Tag = -2
                    End If
                    If aps(i).slot(1).seeme.Count > 0 Then
                        node11 = node1.Nodes.Add("slot1", "Band 5 GHz")
                        node11.Tag = -2
                    End If
                    node1.Tag = i
                End If
            Next
            ' Sorting reorders nodes by text only. The AP indexes live in Tags, so they stay valid
            ' after the sort.
            tvNearby.Sort()

            tvNearby.EndUpdate()
        Catch ex As Exception
            Dim path As New StackTrace()
            Dim thismethod As String
            thismethod = path.GetFrame(0).GetMethod.Name
            ErrorBox.notify("Processing Error", "Error on " + thismethod, "Please send config file to config-feedback@support.example." + vbNewLine + vbNewLine + "Exception message:" + vbNewLine + ex.Message, "Loading Tree" + vbNewLine + ex.StackTrace)

            MDIMain.CurrentConfigSet.controllers(MDIMain.CurrentConfigSet.controllers.Count).messagesEnh.Add(New MessageItem(10011, "Exception catch parsing file " + thismethod))
        End Try
    End Sub

    ''' <summary>
    ''' Collects every message from controllers, ngcontrollers and aps into four row lists by ID
    ''' range, then sizes the virtual-mode grids from those lists. Each message's category and
    ''' severity come from its messagesClassDB entry, found by matching key to message ID.
    ''' </summary>
    Public Sub LoadWarnings()
        Dim controller As Integer
        Dim messageclass As MessageClass
        Try
            ' The grids and the four GridInfo lists behind them are rebuilt from all the
            ' controllers and APs of the set, on a first load, a reload or an added controller.
            APGridInfo.Clear()
            GlobalGridInfo.Clear()
            ParsingGridInfo.Clear()
            VoiceGridInfo.Clear()
            gridGlobalWarnings.Rows.Clear()
            gridAPMessages.Rows.Clear()
            gridVoiceMessages.Rows.Clear()
            gridParsingErrors.Rows.Clear()
            ' Unlike ngcontrollers and aps, the controllers collection is walked from 1 to Count,
            ' so it is indexed from 1.
            For controller = 1 To controllers.Count
                If controllers(controller).messagesEnh.messages.Count > 0 Then    'In case there are no warnings or errors.
                    For Each mess1 As MessageItem In controllers(controller).messagesEnh.messages
                        Dim last As Integer
                        last = messagesClassDB.FindIndex(Function(obj As MessageClass)
                                                             Return obj.key = mess1.ID
                                                         End Function)

                        messageclass = messagesClassDB(last)
                        ' Routing by ID: 10000–10999 goes to parsing errors, 40000–40999 and
                        ' 80000–90999 go to voice, and everything else goes to global warnings.
                        ' For example, ID 40012 lands in the voice grid and 20005 lands in the
                        ' global warnings grid.
                        Select Case mess1.ID
                            Case 10000 To 10999
                                ' Each row's message text is the ID, the parse delimiter and the
                                ' content joined together, for example "10011" + delimiter + text.
                                ParsingGridInfo.Add(New MessageGridInfo("Controller", controllers(controller).Name, CategoryToString(messageclass.Category), mess1.ID & parsefile.Delimiter & mess1.content, messageclass.level))
                            Case 40000 To 40999, 80000 To 90999
                                VoiceGridInfo.Add(New MessageGridInfo("Controller", controllers(controller).name, CategoryToString(messageclass.Category), mess1.ID & parsefile.Delimiter & mess1.content, messageclass.level))
                            Case Else
                                GlobalGridInfo.Add(New MessageGridInfo("Controller", controllers(controller).Name, CategoryToString(messageclass.Category), mess1.ID & parsefile.Delimiter & mess1.content, messageclass.level))
                                ' Only global-warning messages of these controllers feed the High,
                                ' Medium and Low counters. They are incremented here and not reset
                                ' by this method.
                                Select Case messageclass.level
                                    Case eMsgNPA.red
                                        controllers(controller).MessagesHighCount += 1
                                    Case eMsgNPA.yellow
                                        controllers(controller).MessagesMediumCount += 1
                                    Case eMsgNPA.gray
                                        controllers(controller).MessagesLowCount += 1
                                End Select
                        End Select
                    Next
                End If
            Next
            ' ngcontrollers messages use the same routing, but no severity counters are kept for
            ' them.
            For controller = 0 To ngcontrollers.Count - 1
                If ngcontrollers(controller).messagesenh.Count > 0 Then    'In case there are no warnings or errors.
                    For Each mess1 As MessageItem In ngcontrollers(controller).messagesenh
                        Dim last As Integer
                        last = messagesClassDB.FindIndex(Function(obj As MessageClass)
                                                             Return obj.key = mess1.ID
                                                         End Function)

                        messageclass = messagesClassDB(last)
                        Select Case mess1.ID
                            Case 10000 To 10999
                                ParsingGridInfo.Add(New MessageGridInfo("Controller", ngcontrollers(controller).Name, CategoryToString(messageclass.Category), mess1.ID & parsefile.Delimiter & mess1.content, messageclass.level))
                            Case 40000 To 40999, 80000 To 90999
                                VoiceGridInfo.Add(New MessageGridInfo("Controller", ngcontrollers(controller).Name, CategoryToString(messageclass.Category), mess1.ID & parsefile.Delimiter & mess1.content, messageclass.level))
                            Case Else
                                GlobalGridInfo.Add(New MessageGridInfo("Controller", ngcontrollers(controller).Name, CategoryToString(messageclass.Category), mess1.ID & parsefile.Delimiter & mess1.content, messageclass.level))

                        End Select
                    Next
                End If
            Next
            ' AP messages split into two groups only: parsing-range IDs go to the parsing grid,
            ' and every other ID goes to the AP messages grid. Voice ranges are not separated for
            ' APs.
            For controller = 0 To aps.Count - 1
                If aps(controller).messagesEnh.messages.Count > 0 Then
                    For Each mess1 As MessageItem In aps(controller).messagesEnh.messages
                        Dim last As Integer
                        last = messagesClassDB.FindIndex(Function(obj As MessageClass)
                                                             Return obj.key = mess1.ID
                                                         End Function)
                        messageclass = messagesClassDB(last)
                        Select Case mess1.ID
                            Case 10000 To 10999
                                ParsingGridInfo.Add(New MessageGridInfo("AP", aps(controller).name, CategoryToString(messageclass.Category), mess1.ID & parsefile.Delimiter & mess1.content, messageclass.level))
                            Case Else
                                APGridInfo.Add(New MessageGridInfo("AP", aps(controller).name, CategoryToString(messageclass.Category), mess1.ID & parsefile.Delimiter & mess1.content, messageclass.level))
                        End Select
                    Next
                End If
            Next


            ' In virtual mode each grid holds only a row count and requests cell values on demand,
            ' so these counts must match the GridInfo lists, which the grids read from.
            gridAPMessages.RowCount = APGridInfo.Count
            gridAPMessages.VirtualMode = True
            gridGlobalWarnings.RowCount = GlobalGridInfo.Count
            gridGlobalWarnings.VirtualMode = True
            gridParsingErrors.RowCount = ParsingGridInfo.Count
            gridParsingErrors.VirtualMode = True
            gridVoiceMessages.RowCount = VoiceGridInfo.Count
            gridVoiceMessages.VirtualMode = True

            ' A tab is added only when its grid has rows, so sets without voice or parsing
            ' messages show no empty tabs.
            If gridVoiceMessages.RowCount > 0 Then
                tbControllers.TabPages.Add(tbVoiceMessages)
            End If
            If gridGlobalWarnings.RowCount > 0 Then
                tbControllers.TabPages.Add(tbWarnings)
            End If
            If gridAPMessages.RowCount > 0 Then
                tbControllers.TabPages.Add(tbAPMessages)
            End If
            If gridParsingErrors.RowCount > 0 Then
                tbControllers.TabPages.Add(tbParsingErrors)
            End If


            gridGlobalWarnings.AutoResizeColumns()
            gridAPMessages.AutoResizeColumns()
            gridVoiceMessages.AutoResizeColumns()
            gridParsingErrors.AutoResizeColumns()
        Catch ex As Exception
            Dim path As New StackTrace()
            Dim thismethod As String
            thismethod = path.GetFrame(0).GetMethod.Name
            ErrorBox.notify("GUI error", "Error on " + thismethod, "Please send config file to config-feedback@support.example." + vbNewLine + vbNewLine + "Exception message:" + vbNewLine + ex.Message, vbNewLine + ex.ToString)
        End Try
    End Sub

#End Region

    ''' <summary>
    ''' Rebuilds all views after a load. The warnings run after both trees because building the
    ''' nearby tree can itself log message 10011 on failure. It then resets the info texts, returns
    ''' to the first tab and chooses the opening view.
    ''' </summary>
    Public Sub LoadValues()
        LoadNearbyTree()
        LoadControllerTree()
        LoadWarnings()

        txtInfo.Text = "Select Item"
        txtNearby.Text = "Select Item"
        lblInformation.Text = "Information: "
        tbControllers.SelectedTab = TabPage1

        ' With more than one controller, the combined RF view opens, called with -1. With exactly
        ' one, that controller's info opens at index 1, matching the 1-based controllers
        ' collection. With none, the plain info text box is shown.
        Select Case controllers.Count
            Case Is > 1
                ShowControllerRFAll(-1)
            Case 1
                ShowControllerInfo(1)
            Case Else
                ShowInfoTab1(txtInfo)
        End Select
        gridNeighbors.Rows.Clear()
        tvController.ContextMenuStrip.Enabled = True
        tvNearby.ContextMenuStrip.Enabled = True

        ' The export runs only after all views are loaded, using the path held in filename.
        If My.Settings.exportRFSummary Then
            report1.ExportRFSummary(filename)
        End If

    End Sub

    ''' <summary>
    ''' Makes the given control the only grid or text box visible on the first tab page. It first
    ''' hides every DataGridView and TextBox there, then shows the requested one, so callers never
    ''' have to hide the previous view themselves.
    ''' </summary>
    Private Sub ShowInfoTab1(ByRef control As Control)
        For Each c As Control In tbControllers.TabPages(0).Controls
            If TypeOf c Is DataGridView Or TypeOf c Is TextBox Then    'Hides grids and text boxes
                c.Hide()
            End If
        Next

        chk24Band.Visible = False	'Hides the selectors for the RF profile grid
        chk50Band.Visible = False
        cmbAPType.Visible = False

        control.Show()			'if something needs to be shown it is here.
        ' The description label font is reset to size 14 on every switch, keeping its family.
        lblInfo.Font = New Drawing.Font(lblInfo.Font.FontFamily, 14)
        lblInfo.Visible = True    'Show the Description
        If TypeOf control Is DataGridView Then CType(control, DataGridView).AutoResizeColumns()
    End Sub

    ''' <summary>
    ''' Shows gridAps with the row whose second column matches the AP's name made current. The
    ''' parameter is untyped, so ap.name is resolved late. The scan stops at the first match and
    ''' covers rows 0 to aps.Count - 1.
    ''' </summary>
    Private Sub ShowApInfo(ByVal ap)
        lblInfo.Text = "AP Configuration"
        Dim j As Integer
        For j = 0 To aps.Count - 1
            If gridAps.Item(1, j).FormattedValue = ap.name Then
                gridAps.CurrentCell = gridAps(1, j)
                Exit For
            End If
        Next
        ShowInfoTab1(gridAps)
    End Sub

    ''' <summary>
    ''' Same as ShowApInfo but for gridAPRF, matching on the first column. The band checkboxes are
    ''' turned back on after ShowInfoTab1 hides them.
    ''' </summary>
    Private Sub ShowAPRFSummary(ByVal ap As ap)
        lblInfo.Text = "AP RF Summary"
        Dim j As Integer
        If gridAPRF.RowCount > 0 Then
            For j = 0 To gridAPRF.RowCount - 1
                If gridAPRF.Item(0, j).FormattedValue = ap.name Then
                    gridAPRF.CurrentCell = gridAPRF(0, j)
                    Exit For
                End If
            Next
        End If
        ShowInfoTab1(gridAPRF)
        chk24Band.Visible = True   'Sets the RF profile checkboxes to be visible
        chk50Band.Visible = True
    End Sub

    ''' <summary>
    ''' Builds the AP detail text into the ByRef where argument. A what of "Nearby" adds per-slot
    ''' nearMac counts, and any other value adds only the seeme total. The method also updates the
    ''' channel labels and the neighbor count label as side effects.
    ''' </summary>
    Public Sub ShowApNearby(ByRef where As String, ByVal ap As ap, ByVal what As String)
        Try
            If what = "Nearby" Then         'Check Nearby or heard by
                lblInformation.Text = "Information: Neighbors received by selected AP"
            Else
                lblInformation.Text = "Information: Neighbors that  receive selected AP"
            End If

            where = "AP: " + vbTab + vbTab + ap.name + vbNewLine & " Mode: " + vbTab + vbTab + ap.mode & vbNewLine & "Controller: " + vbTab + ap.controller & vbNewLine &
                "Ethernet MAC: " + vbTab + ap.ethmac + vbNewLine & "Radio MAC: " + vbTab + ap.radiomac & vbNewLine

            where = where & "RF Index 2.4 GHz: " & ap.slot(0).RFIndex & vbTab & "RF Index 5.0 GHz: " & ap.slot(1).RFIndex

            Dim slot As Integer
            If what = "Nearby" Then
                ' The total is the sum of both slots' nearMac counts before any filtering. For
                ' example, 4 on slot 0 plus 7 on slot 1 gives "Total Nearby Aps (unfiltered): 11".
                where = where & vbNewLine & vbNewLine & "Total Nearby Aps (unfiltered): " & ap.slot(0).nearMac.Count + ap.slot(1).nearMac.Count
                For slot = 0 To 1     'count each slot
                    If ap.slot(slot).nearMac.Count > 0 Then
                        where = where & vbNewLine & vbNewLine & "Nearby Aps (Slot " & slot & ", Band " & ap.slot(slot).BandString & "): " & ap.slot(slot).nearMac.Count
                    End If
                Next
            Else
                where = where & vbNewLine & vbNewLine & "Total APs that see me (unfiltered): " & ap.slot(0).seeme.Count + ap.slot(1).seeme.Count
            End If

            ' The 802.11b/g header is written once, before the loop. The 802.11a header is
            ' inserted only after the slot 0 block, so it is written only when slot 0 has
            ' PowerLevels set.
            where = where & vbNewLine & "802.11b/g Information" & vbNewLine
            For slot = 0 To 1
                ' Slots with PowerLevels not set add no text and leave the channel labels
                ' unchanged.
                If ap.slot(slot).PowerLevels Then
                    where = where & "----------------------------------------------" + vbNewLine
                    where = where & "Channel: " + vbTab + vbTab + CStr(ap.slot(slot).Channel) + vbTab & vbTab & vbTab & " Power: " + vbTab + vbTab + CStr(ap.slot(slot).Power) & vbNewLine
                    where = where & "Radio: " + vbTab + vbTab + ap.slot(slot).RadioType + vbTab + "Status:" + vbTab + vbTab + ap.slot(slot).AdminState + vbNewLine
                    where = where & "Noise: " + vbTab + vbTab + ap.slot(slot).NoiseProfile + vbTab + vbTab + vbTab + "Interference: " + vbTab + ap.slot(slot).InterferenceProfile & vbNewLine
                    where = where & "Coverage: " + vbTab + ap.slot(slot).CoverageProfile + vbTab + vbTab + vbTab + "Load:" + vbTab + vbTab + ap.slot(slot).LoadProfile & vbNewLine
                    If slot = 0 Then where = where & vbNewLine & "802.11a Information" & vbNewLine
                    ' When the radio is up, the label is chosen by Band. When it is down, it is
                    ' chosen by slot number, so a slot whose Band differs from its index hides the
                    ' other label.
                    If ap.slot(slot).RadioUp Then
                        If ap.slot(slot).Band = 0 Then
                            lbl111bChannel.Text = "2.4 Channel: " & ap.slot(slot).Channel
                            lbl111bChannel.Visible = True
                        Else
                            lbl11aChannel.Text = "5.0 Channel: " & ap.slot(slot).Channel
                            lbl11aChannel.Visible = True
                        End If
                    Else
                        If slot = 0 Then
                            lbl111bChannel.Visible = False
                        Else
                            lbl11aChannel.Visible = False
                        End If
                    End If
                End If
            Next
            lblDisplayedN.Text = gridNeighbors.Rows.Count
            ' StopWait runs only on the success path. An ExternalException skips it and reports
            ' instead, and any other exception type is not caught here.
            StopWait()
        Catch ee As ExternalException
            ErrorBox.notify("Internal Error", "Error while showing grid", "Please send config file to config-feedback@support.example, and description of steps to reproduce", "")
        End Try
    End Sub


#End Region


End Class
