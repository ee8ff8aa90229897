''' <summary>
''' A dialog that collects which checks to apply and whether to generate and display a site summary,
''' and writes these choices into shared fields on MDIMain only when OK is pressed. Load seeds the
''' Voice checkbox and its radios from the saved setting, and the CheckedChanged handlers enable
''' each dependent control only while its parent checkbox is ticked. Cancel closes the dialog
''' without touching MDIMain.
''' </summary>
Public Class checkstoapply

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click

        ' Since the three voice types are radios, ticking Voice leaves at most one voice flag
        ' true, and unticking it clears all three whatever radio is selected.
        If chkVoice.Checked Then
            MDIMain.CheckVoiceCalranex = radChecksType.Checked
            MDIMain.CheckVoiceVocera = radChecksType2.Checked
            MDIMain.CheckVoiceSpectralink = radChecksType3.Checked

        Else
            MDIMain.CheckVoiceCalranex = False
            MDIMain.CheckVoiceVocera = False
            MDIMain.CheckVoiceSpectralink = False
        End If
        MDIMain.CheckEnterprise = chkEnterprise.Checked
        MDIMain.CheckBYOD = chkBYOD.Checked
        MDIMain.CheckSecurity = chkSecurity.Checked
        MDIMain.DoSiteSummary = chkGenerateReport.Checked
        ' This is copied even while chkDisplay is disabled, so DisplaySiteSummary can stay true
        ' when DoSiteSummary is false.
        MDIMain.DisplaySiteSummary = chkDisplay.Checked
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub checkstoapply_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' Voice and its radio start from the Default Check Type of the application settings;
        ' "Voice (792x)" is the Cisco radio, checked by the designer.
        chkVoice.Checked = My.Settings.ApplicationChecks <> "None"
        ' For example, a setting of "Vocera" ticks Voice and selects radio 2, while "None" unticks
        ' Voice.
        radChecksType2.Checked = My.Settings.ApplicationChecks = "Vocera"
        radChecksType3.Checked = My.Settings.ApplicationChecks = "Spectralink"
    End Sub

    Private Sub chkVoice_CheckedChanged(sender As Object, e As EventArgs) Handles chkVoice.CheckedChanged
        If chkVoice.Checked Then
            radChecksType.Enabled = True
            radChecksType2.Enabled = True
            radChecksType3.Enabled = True
        Else
            radChecksType.Enabled = False
            radChecksType2.Enabled = False
            radChecksType3.Enabled = False
        End If
        
    End Sub

    Private Sub chkGenerateReport_CheckedChanged(sender As Object, e As EventArgs) Handles chkGenerateReport.CheckedChanged
        If chkGenerateReport.Checked Then
            chkDisplay.Enabled = True
        Else
            chkDisplay.Enabled = False
        End If
    End Sub
End Class
