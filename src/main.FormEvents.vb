' Holds the form-level event handlers of the main data-set window: closing, a Ctrl+C row copy,
' double-click jumps in the controller and nearby trees, and the loading of configuration files.
' FileProcess drives a load. It picks files, or reuses LoadedFiles on reload, resets the window
' through ClearInfo, reinitialises the parser and parses each file. After the last file, if it
' parsed, it runs PostProcessingSucessfull and re-enables the MDI parent's menu items. LoadValues
' then runs after the loop. ClearInfo is shared by load, new loads and closing. The handlers share
' state through MDIMain.CurrentConfigSet, LoadedFiles, filename, WorkingDirectory, controllers and
' aps.
Imports System.IO
Partial Public Class main
    Inherits System.Windows.Forms.Form

    '****************************************************    
    '****************************************************    
    '****************************************************    
    '****************************************************    
    Private Sub main_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Clearing the shared config set here lets other windows see that no data set is open once
        ' this window is gone. Another set that Mono has already brought to the front stays current.
        If MDIMain.CurrentConfigSet Is Me Then MDIMain.CurrentConfigSet = Nothing
        ' The window is disposed once it has closed, so this instance is not shown again for a
        ' later load.
        Me.Dispose()
    End Sub
    '****************************************************    
    Private Sub main_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If Me.WindowState = FormWindowState.Maximized Then
            Me.WindowState = FormWindowState.Normal
        End If
        ' Passing True is what lets ClearInfo return before disabling the MDI items when another
        ' set is still open; the grids, trees and dependent forms are cleared either way.
        Call ClearInfo(True)
    End Sub
    '****************************************************    
    Private Sub main_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

        ' s starts as Nothing, which & treats as an empty string, so the first cell needs no
        ' special case.
        Dim s As String
        If IsNothing(sender.GetType) = True Then
            Exit Sub
        End If
        ' Ctrl+C copies every cell of the current grid row as one tab-separated line. For a row
        ' holding "AP1", 6 and an empty cell, the text is "AP1", tab, "6", tab, tab, with a tab
        ' after the last cell too.
        If (e.KeyCode = System.Windows.Forms.Keys.C) And e.Control Then
            ' Commits a cell still being edited, so the copied text holds the edited value rather
            ' than the old one.
            DataGridView1.EndEdit()
            If DataGridView1.Focused = True Then
                ' Suppressing the key press stops the grid's own copy from replacing the row text
                ' put on the clipboard below.
                e.SuppressKeyPress = True
                Dim i As Integer
                For i = 0 To DataGridView1.ColumnCount() - 1
                    ' Convert.ToString turns a Nothing or DBNull cell value into an empty string,
                    ' so empty cells still keep their column position.
                    s = s & Convert.ToString(DataGridView1.CurrentRow.Cells(i).Value) & vbTab
                Next
                My.Computer.Clipboard.SetText(s)
            End If

        End If
    End Sub
    '****************************************************    
    Private Sub main_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Both tree context menus start disabled on a fresh window.
        tvController.ContextMenuStrip.Enabled = False
        tvNearby.ContextMenuStrip.Enabled = False
        ClearInfo()
        ' Selecting the first filter entry keeps the combo from starting blank.
        cmdFilter.SelectedIndex = 0


    End Sub
    '****************************************************    
    Private Sub tvController_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tvController.DoubleClick
        ' A double-click with no node selected does nothing.
        If tvController.SelectedNode Is Nothing Then
            Exit Sub
        End If
        Dim i, n, m, t As Integer
        Dim level As Integer
        Dim newnode As TreeNode
        ' Level is the depth below a root node, so roots are 0. Levels 2 and 4 match a case but
        ' have no action, and level 0 falls through without a match.
        level = tvController.SelectedNode.Level
        Select Case level
            Case 2
                'if an autirefrence is chosen
            Case 4
                'if a WLAN is chosen
            Case 1
                'if a warning is chosen
                For i = 0 To gridGlobalWarnings.RowCount - 1
                    ' A level 1 node is matched against the formatted value of column 1 in each
                    ' warnings row; only the first matching row is selected.
                    If IsNothing(tvController.SelectedNode.Text) = False Then
                        If CStr(tvController.SelectedNode.Text) = gridGlobalWarnings.Item(1, i).FormattedValue Then
                            ' The tab first: Mono moves the current cell to the first one when the
                            ' grid is shown for the first time.
                            tbControllers.SelectedTab = tbWarnings
                            ' Setting the current cell also scrolls its row into view in the
                            ' warnings grid.
                            gridGlobalWarnings.CurrentCell = gridGlobalWarnings.Item(1, i)
                            Exit Sub
                        End If
                    End If
                Next
            Case 3
                ' Parent.Parent.Parent of a level 3 node is its root. A node under "RF Stats" is
                ' looked up under "RF Health" and the other way round; the first one with matching
                ' text is selected.
                If tvController.SelectedNode.Parent.Parent.Parent.Text = "RF Stats" Then
                    'search for controller by index
                    n = tvController.SelectedNode.Parent.Parent.Index
                    'search for wlan by index
                    t = tvController.SelectedNode.Parent.Index
                    ' The lookup depends on both roots listing controllers and their children in
                    ' the same order, so the same indices reach the same controller and branch. If
                    ' no node text matches, the selection stays where it was.
                    For Each newnode In tvController.Nodes(RootIndex("RF Health")).Nodes(n).Nodes(t).Nodes
                        If newnode.Text = tvController.SelectedNode.Text Then
                            tvController.SelectedNode = newnode
                            Exit Sub
                        End If
                    Next
                    '********************
                ElseIf tvController.SelectedNode.Parent.Parent.Parent.Text = "RF Health" Then
                    'search for controller by index
                    n = tvController.SelectedNode.Parent.Parent.Index
                    'search for wlan by index
                    t = tvController.SelectedNode.Parent.Index
                    For Each newnode In tvController.Nodes(RootIndex("RF Stats")).Nodes(n).Nodes(t).Nodes
                        If newnode.Text = tvController.SelectedNode.Text Then
                            tvController.SelectedNode = newnode
                            Exit Sub
                        End If
                    Next
                End If
            ' A level 5 node reaches its root through five Parent steps. i is the controller index
            ' at level 1, m the index at level 3 and n the index at level 4. For example, RF Stats
            ' > controller 2 > x > node 7 > node 1 > item is looked up under RF
            ' Health.Nodes(2).Nodes(1).Nodes(7).Nodes(1).
            Case 5
                If tvController.SelectedNode.Parent.Parent.Parent.Parent.Parent.Text = "RF Stats" Then
                    'search for controller by index
                    i = tvController.SelectedNode.Parent.Parent.Parent.Parent.Index
                    'search for radio number by index
                    n = tvController.SelectedNode.Parent.Index
                    'serach for ap index
                    m = tvController.SelectedNode.Parent.Parent.Index
                    ' Level 2 is fixed here: child 1 under the RF Health controller, while the
                    ' reverse lookup below uses child 0 under RF Stats.
                    For Each newnode In tvController.Nodes(RootIndex("RF Health")).Nodes(i).Nodes(1).Nodes(m).Nodes(n).Nodes
                        If newnode.Text = tvController.SelectedNode.Text Then
                            tvController.SelectedNode = newnode
                            Exit Sub
                        End If
                    Next
                ElseIf tvController.SelectedNode.Parent.Parent.Parent.Parent.Parent.Text = "RF Health" Then
                    'search for controller by index
                    i = tvController.SelectedNode.Parent.Parent.Parent.Parent.Index
                    'search for radio number by index 
                    n = tvController.SelectedNode.Parent.Index
                    'serach for ap index
                    m = tvController.SelectedNode.Parent.Parent.Index
                    For Each newnode In tvController.Nodes(RootIndex("RF Stats")).Nodes(i).Nodes(0).Nodes(m).Nodes(n).Nodes
                        If newnode.Text = tvController.SelectedNode.Text Then
                            tvController.SelectedNode = newnode
                            Exit Sub
                        End If
                    Next
                End If
        End Select


    End Sub
    '****************************************************    
    Private Sub ExitToolStripMenuItem_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Close raises FormClosing and then FormClosed, so the window is cleared before it is
        ' disposed.
        Me.Close()
    End Sub
    '****************************************************    
    Sub ClearInfo(Optional ByVal Closing As Boolean = False)
        ' Resets the window to the empty state: grids and trees are emptied, the four result tabs
        ' are hidden, dependent forms are closed, and the MDI menu items stay disabled until a
        ' load reaches its last file without a parse error. A set that closes while another set
        ' stays open leaves the MDI menu items as they are.
        With Me
            'main
            txtInfo.Text = "No Data Loaded"
            txtNearby.Text = "No Data Loaded"
            gridGlobalWarnings.Rows.Clear()
            gridParsingErrors.Rows.Clear()
            gridVoiceMessages.Rows.Clear()
            gridAPMessages.Rows.Clear()
            ' Removing a page from TabPages hides it without disposing it, so the same page object
            ' can be added back later.
            .tbControllers.TabPages.Remove(tbAPMessages)
            .tbControllers.TabPages.Remove(tbParsingErrors)
            .tbControllers.TabPages.Remove(tbVoiceMessages)
            .tbControllers.TabPages.Remove(tbWarnings)
            gridAPRF.Rows.Clear()
            gridNeighbors.Rows.Clear()
            tvNearby.Nodes.Clear()
            tvController.Nodes.Clear()
            'forms
            Me.WindowState = FormWindowState.Normal
            ' Analysis windows built from the previous data are closed, so none keeps showing
            ' results of the set being cleared.
            rfgroupsform.Close()
            profiles.Close()
            tpcpredictor.Close()
            rfproblemfinder.Close()
            roaming_prediction.Close()
            'main form
            If Closing AndAlso MDIMain.MdiChildren.Any(Function(f) TypeOf f Is main AndAlso f IsNot Me) Then Exit Sub
            MDIMain.AddControllerToLoadedFileToolStripMenuItem.Enabled = False
            MDIMain.RFAnalysisToolStripMenuItem.Enabled = False
            MDIMain.ReportCenterToolStripMenuItem.Enabled = False
            MDIMain.FindToolStripMenuItem.Enabled = False
            MDIMain.ReloadCurreToolStripMenuItem.Enabled = False
            MDIMain.toolProfiles.Enabled = False
            MDIMain.toolRFGroups.Enabled = False
            MDIMain.toolGraph.Enabled = False
            MDIMain.toolAddConfig.Enabled = False
            MDIMain.toolCharts.Enabled = False
            MDIMain.toolReportCenter.Enabled = False
            MDIMain.SearchBox.Enabled = False
        End With
    End Sub
    '****************************************************    
    Public Sub FileProcess(ByVal FirstFile As Boolean, ByVal Reload As Boolean)
        ' The message database is loaded once, on the first load that finds it empty. If it is
        ' still empty afterwards, the process ends at once.
        If messagesClassDB.Count = 0 Then
            messages.loadMessagesClassDB()
        End If
        If messagesClassDB.Count = 0 Then
            MsgBox("Error  creating message database. Contact development for steps to reproduce", vbInformation, "WLC Config Analyzer")
            Environment.Exit(0)
        End If
        ' The window becomes an MDI child and is shown before the file dialog, so a cancelled
        ' dialog still leaves the window open.
        Me.MdiParent = MDIMain
        Me.Show()
        Dim StartTime As Date
        Dim EndTime As Date
        Dim OpenFileDialog As New OpenFileDialog
        OpenFileDialog.Multiselect = True
        ' The previous load's folder wins; the saved setting is only the starting folder when no
        ' working directory has been set yet.
        If WorkingDirectory = "" Then
            OpenFileDialog.InitialDirectory = My.Settings.SelectedPath
        Else
            OpenFileDialog.InitialDirectory = WorkingDirectory
        End If
        ' On reload no dialog is shown, the filename field keeps its previous value and every
        ' file of the set is parsed again.
        Dim FileNames() As String = LoadedFiles.ToArray
        If Reload = False Then
            If OpenFileDialog.ShowDialog() = Windows.Forms.DialogResult.OK Then
                ' FileName is the first selected file. The field is tested at the loop guard and
                ' ends up naming the last parsed file.
                filename = OpenFileDialog.FileName
                WorkingDirectory = Path.GetDirectoryName(filename)
                ' FirstFile starts a new set; otherwise the selection is appended. For example, a
                ' set holding a.txt plus a new selection of b.txt and c.txt gives FileNames a, b,
                ' c, and all three are parsed again.
                If FirstFile Then LoadedFiles.Clear()
                LoadedFiles.AddRange(OpenFileDialog.FileNames)
                FileNames = LoadedFiles.ToArray
            Else
                ' Cancelling only restores the cursor, so the data already shown stays as it was.
                Call StopWait()
                Exit Sub
            End If
        End If
        ' The limit is checked before ClearInfo, so a refused load leaves the current data on
        ' screen. For example, 70 loaded files plus 3 added gives 73 and the message.
        If FileNames.Length > 72 Then
            MsgBox("Only a maximum of 72 controllers are supported", vbExclamation, "WLC Config Analyzer")
            Exit Sub
        End If
        ' Wait, clear and refresh come before parsing so the empty window is painted before the
        ' long work starts.
        Call Wait()
        Call ClearInfo()
        Me.Refresh()
        progress.Show()
        Dim fixedFiles As Integer
        ' Every load reinitialises the parser: a controller added to a set is parsed together with
        ' the set's earlier files from a fresh start, as a reload parses them.
        Call parser.init()
        fixedFiles = 0
        ' filename is empty when no file has been chosen yet, for example on a reload before any
        ' load; then nothing is parsed and the window stays cleared.
        If filename <> "" Then
            ' The loop reuses the filename field as its variable. After the loop it names the last
            ' file, which the title and the exports use.
            For Each filename In FileNames
                StartTime = TimeOfDay
                fixedFiles = fixedFiles + 1
                progress.status = "Parsing File #" & fixedFiles
                ' A result of -1 shows a message for that file, and the loop goes on with the next
                ' file rather than stopping.
                If parsefile.ParseConfig(filename) = -1 Then
                    MsgBox("There were errors parsing the configuration file, please check in the warnings tab", vbExclamation, "WLC Config Analyzer")
                    MDIMain.Text = "WLC Config Analyzer"
                ElseIf FileNames.Length = fixedFiles Then
                    PostProcessingSucessfull()
                    EndTime = TimeOfDay
                    ' StartTime is reset for every file, so this span covers only the last file's
                    ' parse plus post-processing, in whole seconds.
                    Dim res As Long = DateDiff(DateInterval.Second, StartTime, EndTime)
                    MDIMain.AddControllerToLoadedFileToolStripMenuItem.Enabled = True
                    MDIMain.RFAnalysisToolStripMenuItem.Enabled = True
                    MDIMain.ReportCenterToolStripMenuItem.Enabled = True
                    MDIMain.ReloadCurreToolStripMenuItem.Enabled = True
                    MDIMain.FindToolStripMenuItem.Enabled = True
                    MDIMain.toolProfiles.Enabled = True
                    MDIMain.toolRFGroups.Enabled = True
                    MDIMain.toolGraph.Enabled = True
                    MDIMain.toolAddConfig.Enabled = True
                    MDIMain.toolCharts.Enabled = True
                    MDIMain.toolReportCenter.Enabled = True
                    MDIMain.SearchBox.Enabled = True
                    ' Only the text after the last backslash is shown. For example,
                    ' "C:\cfg\wlc1.txt" gives "wlc1.txt". With no backslash, InStrRev returns 0
                    ' and the whole name is used.
                    MDIMain.Text = "WLC Config Analyzer" & " - " & Mid(filename, InStrRev(filename, "\") + 1, Len(filename))
                End If
            Next
            progress.status = "Loading Values"
            ' Values are loaded whether or not parsing reported errors.
            LoadValues()
            StopWait()
            progress.Close()
            ' The message appears only when neither controller list has an entry.
            If controllers.Count = 0 And ngcontrollers.Count = 0 Then
                MsgBox("Controller information not found in selected file. Please load the output of sh run-config, taken with paging disable for best results", vbInformation, "WLC Config Analyzer")
            End If
            ' Each controller flagged Incomplete gets its own message box.
            For Each controller As ngwc_mem_struct.ngcontroller In ngcontrollers
                If controller.Incomplete = True Then
                    MsgBox("Controller " & controller.Name & " information is incomplete. Sh tech and sh tech wireless are required.", vbInformation, "WLC Config Analyzer")
                End If
            Next
            ' The window title keeps the full path of the last parsed file, unlike the MDI title.
            Me.Text = "Config Set# " & MDIMain.ConfigSetCount & " File: " & filename
        End If
    End Sub
    ''****************************************************    
    Public Sub GenerateGeneralAPGroupList()
        ' Merges the AP groups of every controller into one list keyed by name. The first group
        ' with a name is added as it is, and its list index is stored in APGroupDic. Later groups
        ' with the same name are folded into that entry. Their id overwrites the stored one, new
        ' WLANs are added by ID, and APs are appended. Band counts are summed, and the slot health
        ' of their APs is added to the totals. The second loop turns each positive total into an
        ' average per AP.
        Dim i, A, b As Integer
        For Each controller As controller In MDIMain.CurrentConfigSet.controllers
            If controller.apgroups = True Then
                For Each item As ApGroup In controller.ApGroupsList
                    If MDIMain.CurrentConfigSet.APGroupDic.ContainsKey(item.Name) = False Then
                        MDIMain.CurrentConfigSet.APGroups.Add(item)
                        MDIMain.CurrentConfigSet.APGroupDic.Add(item.Name, MDIMain.CurrentConfigSet.APGroups.Count - 1)
                    Else
                        i = MDIMain.CurrentConfigSet.APGroupDic(item.Name)
                        APGroups(i).id = item.id
                        Dim Wlan As APGroupWlan
                        For Each Wlan In item.Wlans
                            If APGroups(i).Wlans.Contains(Wlan.ID) = False Then
                                ' The WLAN collection is keyed by WLAN ID, so Contains skips a
                                ' WLAN the merged group already holds.
                                APGroups(i).Wlans.Add(Wlan, Wlan.ID, Nothing, Nothing)
                            End If
                        Next
                        A = 0
                        b = 0
                        Dim APgroupap As APGroupAP
                        For Each APgroupap In item.Aps
                            ' APs are added without a key, so they are appended with no duplicate
                            ' check.
                            MDIMain.CurrentConfigSet.APGroups(i).aps.Add(APgroupap, Nothing, Nothing, Nothing)
                            ' Only APs with more than one slot add to the health sums; an AP is
                            ' looked up in aps by its id.
                            If MDIMain.CurrentConfigSet.aps(APgroupap.id).slot.Length > 1 Then
                                A = A + MDIMain.CurrentConfigSet.aps(APgroupap.id).slot(0).RFHealth.Health
                                b = b + MDIMain.CurrentConfigSet.aps(APgroupap.id).slot(1).RFHealth.Health
                            End If
                        Next
                        APGroups(i).band(0).APHighCount += item.band(0).APHighCount
                        APGroups(i).band(0).APLowCount += item.band(0).APLowCount
                        APGroups(i).band(0).APMediumCount += item.band(0).APMediumCount
                        ' The sums of health values are added to the average fields here; they
                        ' become averages only in the loop below.
                        APGroups(i).band(0).HealthOveralAverage += A
                        '**************************
                        APGroups(i).band(1).APHighCount += item.band(1).APHighCount
                        APGroups(i).band(1).APLowCount += item.band(1).APLowCount
                        APGroups(i).band(1).APMediumCount += item.band(1).APMediumCount
                        APGroups(i).band(1).HealthOveralAverage += b
                        '*************************
                    End If
                Next
            End If
        Next
        For Each item As APGroup In MDIMain.CurrentConfigSet.APGroups
            ' Names are unique through APGroupDic, so FindIndex returns the item's own position.
            i = MDIMain.CurrentConfigSet.APGroups.FindIndex(Function(x) x.Name = item.Name)
            If item.band(0).HealthOveralAverage > 0 Then
                ' The summed health is divided by the band's total AP count. For example, a stored
                ' total of 240 with high, low and medium counts 1, 1 and 2 becomes 240 / 4 = 60.
                ' Totals of zero or less are left as they are.
                MDIMain.CurrentConfigSet.APGroups(i).band(0).HealthOveralAverage = item.band(0).HealthOveralAverage / (item.band(0).APHighCount + item.band(0).APLowCount + item.band(0).APMediumCount)
            End If
            If item.band(1).HealthOveralAverage > 0 Then
                MDIMain.CurrentConfigSet.APGroups(i).band(1).HealthOveralAverage = item.band(1).HealthOveralAverage / (item.band(1).APHighCount + item.band(1).APLowCount + item.band(1).APMediumCount)
            End If
        Next

    End Sub
    '****************************************************    
    Sub PostProcessingSucessfull()
        ' The steps run in a fixed order. See-me APs and WLANs per slot come first, then the
        ' checks, then index and health, then the group merge, which reads each AP's
        ' RFHealth.Health, and finally the exports for the last parsed file.
        progress.status = "Generating See Me info"
        parsefile.CalculateSeemeAPs()
        progress.status = "Generating WLANs per AP slot"
        parsefile.APWLANsperSlot()
        parsefile.Checks()
        progress.status = "Calculating AP Index"
        rfproblemfinder.CalculateIndex()
        progress.status = "Calculating AP Health"
        rfproblemfinder.CalculateHealth()
        '****************************************************************
        If controllers.Count > 1 Then
            GenerateGeneralAPGroupList()
        End If
        progress.status = "Generating Reports"
        parsefile.Exports(filename)
    End Sub
    '****************************************************    
    Private Sub OpenShRunToolStripMenuItem_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' When audit types are asked for, a new set is loaded only if that dialog ends with OK.
        If My.Settings.AskForAuditTypes Then
            checkstoapply.ShowDialog()
            If checkstoapply.DialogResult = DialogResult.OK Then
                ' True and False start a new set through the file dialog, replacing LoadedFiles.
                FileProcess(True, False)
            End If
        Else
            FileProcess(True, False)
        End If
    End Sub
    '****************************************************    
    Private Sub AboutToolStripMenuItem_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs)
        AboutBox1.ShowDialog()
    End Sub
    '****************************************************    
    Private Sub SettingsToolStripMenuItem_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs)

        ' The wait cursor covers the settings dialog while it opens and is restored after it
        ' closes.
        Me.Cursor = Cursors.WaitCursor
        generalsettings.ShowDialog()
        Me.Cursor = Cursors.Default
    End Sub
    '****************************************************    
    Private Sub ExpandAllToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExpandAllToolStripMenuItem.Click
        tvNearby.ExpandAll()
    End Sub
    '****************************************************    
    Private Sub CloseAllToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CloseAllToolStripMenuItem.Click
        tvNearby.CollapseAll()
    End Sub
    '****************************************************    
    Private Sub ShowAssociatedControllerToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ShowAssociatedControllerToolStripMenuItem.Click
        If IsNothing(tvNearby.SelectedNode) = True Then
            Exit Sub
        End If
        Dim a As Integer
        ' The two group heading nodes have no AP to show, so they only beep.
        If tvNearby.SelectedNode.Text = "RX Neighbors" Or tvNearby.SelectedNode.Text = "TX Neighbors" Then
            Beep()
            Exit Sub
        End If

        ' A node with children carries its AP index in Tag and is shown directly.
        If tvNearby.SelectedNode.Nodes.Count > 0 Then
            Call SelectControllerForAP(tvNearby.SelectedNode.Tag)
        Else
            ' The first character of FullPath tells which root the leaf belongs to; only the "N"
            ' root resolves an AP, and "A" leaves fall through.
            Select Case Mid(tvNearby.SelectedNode.FullPath, 1, 1)
                Case Is = "N"
                    If tvNearby.SelectedNode.Parent.Text = "Band 2.4 GHz" Then
                        ' The parent's Tag is an AP index and the leaf's Tag indexes that AP's
                        ' nearMac list. "Band 2.4 GHz" reads slot 0 and any other parent reads
                        ' slot 1.
                        a = FindAPbyRadioMac(aps(tvNearby.SelectedNode.Parent.Tag).slot(0).nearMac(tvNearby.SelectedNode.Tag))
                    Else
                        a = FindAPbyRadioMac(aps(tvNearby.SelectedNode.Parent.Tag).slot(1).nearMac(tvNearby.SelectedNode.Tag))
                    End If
                    If a = -1 Then
                        MsgBox("No information on this AP mac address, probably not in config file", vbInformation, "WLC Config Analyzer")
                        Exit Sub
                    End If
                    Call SelectControllerForAP(a)
                Case Is = "A"
            End Select
        End If
        ' The controller tab is selected even when the "A" case did nothing.
        tbControllers.SelectedTab = TabPage1
    End Sub
    '****************************************************    
    Private Sub ExpanAllControllersMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExpanAllControllersMenu.Click
        tvController.ExpandAll()
    End Sub
    '****************************************************    
    Private Sub CloseAllControllersMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CloseAllControllersMenu.Click
        tvController.CollapseAll()
    End Sub
    '****************************************************    
    Private Sub tvNearby_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tvNearby.DoubleClick
        ' With nothing selected the info text and neighbour grid go back to their prompt state.
        If IsNothing(tvNearby.SelectedNode) = True Then
            txtNearby.Text = "Select Item"
            lblInformation.Text = "Information:"
            Me.gridNeighbors.Rows.Clear()
            Exit Sub
        End If
        Dim newnode As TreeNode
        Dim apmac, radiomac, i As Integer
        ' A node in the "N" tree jumps to the AP's node under root 1, and a node in the "A" tree
        ' jumps to root 0. The first top-level child whose text equals the AP name is selected and
        ' scrolled into view.
        Select Case Mid(tvNearby.SelectedNode.FullPath, 1, 1)
            Case Is = "N"
                If tvNearby.SelectedNode.Nodes.Count = 0 Then
                    ' apmac holds the leaf Tag, an index into the nearMac list, and radiomac holds
                    ' the parent Tag, an AP index. For example, parent Tag 5 and leaf Tag 2 under
                    ' "Radio 802.11a" resolve aps(5).slot(1).nearMac(2).
                    apmac = tvNearby.SelectedNode.Tag
                    radiomac = tvNearby.SelectedNode.Parent.Tag
                    If tvNearby.SelectedNode.Parent.Text = "Radio 802.11a" Then
                        i = FindAPbyRadioMac(aps(radiomac).slot(1).nearMac(apmac))
                    Else
                        i = FindAPbyRadioMac(aps(radiomac).slot(0).nearMac(apmac))
                    End If
                    ' A neighbour MAC that matches no loaded AP only beeps.
                    If i = -1 Then
                        Beep()
                        Exit Sub
                    End If
                Else
                    ' A node with children carries the AP index itself.
                    i = tvNearby.SelectedNode.Tag
                End If
                For Each newnode In tvNearby.Nodes(1).Nodes
                    If newnode.Text = aps(i).name Then
                        tvNearby.SelectedNode = newnode
                        newnode.EnsureVisible()
                        Exit Sub
                    End If
                Next
            Case Is = "A"
                ' In the "A" tree, Tag is taken as the AP index whether or not the node has
                ' children.
                i = tvNearby.SelectedNode.Tag
                For Each newnode In tvNearby.Nodes(0).Nodes
                    If newnode.Text = aps(i).name Then
                        tvNearby.SelectedNode = newnode
                        newnode.EnsureVisible()
                        Exit Sub
                    End If
                Next
        End Select
    End Sub
    '****************************************************
    Private Sub tvNearby_NodeMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles tvNearby.NodeMouseClick
        If e.Button = Windows.Forms.MouseButtons.Right Then
            'Set the selected node on right clicks. This is to provide contetextual menus depending on item selected. 
            tvNearby.SelectedNode = e.Node
        End If
    End Sub
    '****************************************************
    Private Sub tvController_NodeMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles tvController.NodeMouseClick
        If e.Button = Windows.Forms.MouseButtons.Right Then
            'Set the selected node on right clicks. This is to provide contetextual menus depending on item selected. 
            tvController.SelectedNode = e.Node
        End If
    End Sub
    '****************************************************
    Private Sub tvController_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles tvController.MouseDown
        ' Mono opens the context menu before NodeMouseClick: the node is selected here, before
        ' mnuControllerTree_Opening enables the items for it.
        If e.Button = Windows.Forms.MouseButtons.Right AndAlso tvController.GetNodeAt(e.X, e.Y) IsNot Nothing Then
            tvController.SelectedNode = tvController.GetNodeAt(e.X, e.Y)
        End If
    End Sub

End Class
