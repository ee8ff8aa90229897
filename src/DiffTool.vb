' Compares two configuration sets, each open as a main child of MDIMain. Load lists the sets that
' have controllers, Shown closes the form when fewer than two are listed, and Run Check maps both
' selections back to forms by window title. It then clears the shared Differences list and runs
' the AP comparison, the controller comparison or both. Each comparison matches items by name and
' passes every value pair to AddDifference, which adds only the pairs that differ.
Imports System.Windows.Forms

Public Class DiffTool

    ''' <summary>
    ''' Set by btnRunCheck_Click before any comparison runs; CompareAPs and CompareControllers read
    ''' both fields, so they need these set first.
    ''' </summary>
    Private Initial As main
    Private Final As main


    ''' <summary>
    ''' A set with no controllers is never listed, so it can't be picked for comparison.
    ''' </summary>
    Private Sub DiffTool_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        cmbInitial.Items.Clear()
        cmbFinal.Items.Clear()
        Dim i As Integer
        Dim a As main
        For i = 0 To MDIMain.MdiChildren.Length - 1
            If TypeOf MDIMain.MdiChildren(i) Is main Then
                a = CType(MDIMain.MdiChildren(i), main)
                If a.controllers.Count > 0 Then
                    cmbInitial.Items.Add(a.Text)
                    cmbFinal.Items.Add(a.Text)
                End If
            End If
        Next


    End Sub

    Private Sub DiffTool_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ' Checked after Load has filled the list; with fewer than two entries no pair can be
        ' chosen, so the form closes.
        If cmbInitial.Items.Count < 2 Then
            ErrorBox.notify("Error", "Not Enough Config Sets", "You should have at least 2 Configuration Sets loaded to use this feature", "")
            Me.Close()
        End If
    End Sub

    Private Sub btnRunCheck_Click(sender As Object, e As EventArgs) Handles btnRunCheck.Click
        If chkAPs.Checked = False And chkControllers.Checked = False Then
            ErrorBox.notify("Error", "Select Checks", "You should select at least one type of check", "")
            Exit Sub
        End If

        ' With nothing selected in either box, both values are Nothing and compare equal, so this
        ' also stops a run that has no selection.
        If cmbFinal.SelectedItem = cmbInitial.SelectedItem Then
            ErrorBox.notify("Error", "Different Config Sets", "You should different config sets to compare", "")
            Exit Sub
        End If
        Initial = Nothing
        Final = Nothing
        Dim i As Integer
        ' Matching is by window title, so if two children share a title the later one in
        ' MdiChildren wins.
        For i = 0 To MDIMain.MdiChildren.Length - 1
            If TypeOf MDIMain.MdiChildren(i) Is main Then
                If MDIMain.MdiChildren(i).Text = cmbInitial.SelectedItem Then
                    Initial = CType(MDIMain.MdiChildren(i), main)
                End If
                If MDIMain.MdiChildren(i).Text = cmbFinal.SelectedItem Then
                    Final = CType(MDIMain.MdiChildren(i), main)
                End If
            End If

        Next
        If IsNothing(Final) Or IsNothing(Initial) Then
            ErrorBox.notify("Error", "Config Set Processing Error", "Error found identifiying the config set, Please send config file to dev-team@mail.example with details for reproduction.", "")
            Exit Sub
        End If

        ' Cleared before either comparison so lines from an earlier run don't stay in the list.
        Differences.lview.Items.Clear()
        If chkAPs.Checked Then
            CompareAPs()
        End If
        If chkControllers.Checked Then
            CompareControllers()
        End If
        Differences.MdiParent = MDIMain
        Differences.Show()
        Differences.BringToFront()


    End Sub

    ''' <summary>
    ''' Lists the APs, matched by name, found in one set only or whose model, mode, controller or a
    ''' radio's channel or power differ.
    ''' </summary>
    Public Sub CompareAPs()
        ' TryGetValue fills index with the position of the matching AP in Final.aps.
        Dim index As Integer
        For Each a As ap In Initial.aps
            If Final.aps_namelist.TryGetValue(a.name, index) Then
                Dim b As ap = Final.aps(index)
                AddDifference("AP", a.name, "Model", a.model, b.model)
                AddDifference("AP", a.name, "Mode", a.mode, b.mode)
                AddDifference("AP", a.name, "Controller", a.controller, b.controller)
                ' Slots 0 through 2 match MINSLOTS to MAXSLOTS, three radios per AP.
                For s As Integer = 0 To 2
                    AddDifference("AP", a.name, "Slot " & s & " Channel", a.slot(s).Channel, b.slot(s).Channel)
                    AddDifference("AP", a.name, "Slot " & s & " Power", a.slot(s).Power, b.slot(s).Power)
                Next
            Else
                AddDifference("AP", a.name, "Present", "Yes", "No")
            End If
        Next
        ' This second pass reports only APs that exist in Final alone; APs in both sets were
        ' already handled above.
        For Each b As ap In Final.aps
            If Not Initial.aps_namelist.ContainsKey(b.name) Then AddDifference("AP", b.name, "Present", "No", "Yes")
        Next
    End Sub

    ''' <summary>
    ''' Lists the controllers, matched by name, found in one set only or whose software version or
    ''' counts of WLANs, interfaces or APs differ.
    ''' </summary>
    Public Sub CompareControllers()
        For Each c As controller In Initial.controllers
            Dim d As controller = FindController(Final, c.Name)
            If d Is Nothing Then
                AddDifference("Controller", c.Name, "Present", "Yes", "No")
            Else
                AddDifference("Controller", c.Name, "Software Version", c.Version, d.Version)
                ' Counts are turned into text for the String parameters, so 12 against 14 is
                ' listed as "12" and "14".
                AddDifference("Controller", c.Name, "WLANs", c.WLANs.Count, d.WLANs.Count)
                AddDifference("Controller", c.Name, "Interfaces", c.interfaces.Count, d.interfaces.Count)
                AddDifference("Controller", c.Name, "APs", c.APCount, d.APCount)
            End If
        Next
        For Each d As controller In Final.controllers
            If FindController(Initial, d.Name) Is Nothing Then AddDifference("Controller", d.Name, "Present", "No", "Yes")
        Next
    End Sub

    ''' <summary>
    ''' Linear search that returns the first controller with that name, or Nothing when none
    ''' matches.
    ''' </summary>
    Private Function FindController(ByVal configSet As main, ByVal name As String) As controller
        For Each c As controller In configSet.controllers
            If c.Name = name Then Return c
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' Adds a line to the Differences list when the two values differ; Nothing equals "".
    ''' </summary>
    Private Sub AddDifference(ByVal type As String, ByVal name As String, ByVal item As String, ByVal initialValue As String, ByVal finalValue As String)
        If initialValue <> finalValue Then
            ' Each new line starts out checked.
            Differences.lview.Items.Add(New ListViewItem(New String() {type, name, item, initialValue, finalValue})).Checked = True
        End If
    End Sub


End Class
