Imports Config_Analyzer.My

Public Class SettingsTests

    <Fact>
    Public Sub GeneralSettingsSaveKeepsStringDefaultsForTheNextStart()
        Dim dialog = MyProject.Forms.generalsettings
        dialog.Show()
        dialog.chkSTP.Checked = False
        dialog.btOK.PerformClick()
        Try
            ' Reload reads user.config again, as the next start does.
            MySettings.Default.Reload()
            Assert.False(MySettings.Default.checkSTP)
            Assert.Equal("AP Name", MySettings.Default.APIdentity)
            Assert.Equal("Commas ,", MySettings.Default.ExpDelimiter)
        Finally
            MySettings.Default.Reset()
            MySettings.Default.Save()
        End Try
    End Sub

End Class
