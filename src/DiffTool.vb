Imports System.Windows.Forms

''' <summary>
''' Lets the user choose two open config set windows and compare their APs, their controllers or
''' both.
''' </summary>
Public Class DiffTool

    Private Initial As main
    Private Final As main


    Private Sub DiffTool_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        cmbInitial.Items.Clear()
        cmbFinal.Items.Clear()
        Dim i As Integer
        Dim a As main
        For i = 0 To MDIMain.MdiChildren.Length - 1
            If TypeOf MDIMain.MdiChildren(i) Is main Then
                a = CType(MDIMain.MdiChildren(i), main)
                ' Windows with no controllers are left out, so they can never be picked.
                If a.controllers.Count > 0 Then
                    cmbInitial.Items.Add(a.Text)
                    cmbFinal.Items.Add(a.Text)
                End If
            End If
        Next


    End Sub

    ''' <summary>
    ''' Runs after Load has filled the lists. With fewer than two eligible sets, the form closes
    ''' right after showing.
    ''' </summary>
    Private Sub DiffTool_Shown(sender As Object, e As EventArgs) Handles Me.Shown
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

        ' The two selections must differ, and sets are identified by window title only.
        If cmbFinal.SelectedItem = cmbInitial.SelectedItem Then
            ErrorBox.notify("Error", "Different Config Sets", "You should different config sets to compare", "")
            Exit Sub
        End If
        Dim i As Integer
        For i = 0 To MDIMain.MdiChildren.Length - 1
            If TypeOf MDIMain.MdiChildren(i) Is main Then
                ' When titles repeat, the last matching window wins.
                If MDIMain.MdiChildren(i).Text = cmbInitial.SelectedItem Then
                    Initial = CType(MDIMain.MdiChildren(i), main)
                End If
                If MDIMain.MdiChildren(i).Text = cmbFinal.SelectedItem Then
                    Final = CType(MDIMain.MdiChildren(i), main)
                End If
            End If

        Next
        ' Stops if either title matched no open window, for example one closed since the lists
        ' were filled.
        If IsNothing(Final) Or IsNothing(Initial) Then
            ErrorBox.notify("Error", "Config Set Processing Error", "Error found identifiying the config set, Please send config file to dev-team@mail.example with details for reproduction.", "")
            Exit Sub
        End If

        ' Both checks may run, with APs first.
        If chkAPs.Checked Then
            CompareAPs()
        End If
        If chkControllers.Checked Then
            CompareControllers()
        End If


    End Sub

    Public Sub CompareAPs()

    End Sub

    Public Sub CompareControllers()

    End Sub


End Class
