Imports Config_Analyzer.My

Public Class MDIMainTests

    <Fact>
    Public Sub StartShowsMenusWithLoadItemsDisabled()
        ' A fresh main window, as the program starts it; the shared one may hold loaded sets.
        Dim parent As New MDIMain
        parent.Show()
        Assert.True(parent.IsMdiContainer)
        Assert.True(messages.messagesClassDB.Count > 0)
        Assert.True(parent.OpenShRunToolStripMenuItem.Enabled)
        Assert.False(parent.ReportCenterToolStripMenuItem.Enabled)
        Assert.False(parent.toolCharts.Enabled)
        Assert.False(parent.SearchBox.Enabled)
        parent.Close()
    End Sub

    <Fact>
    Public Sub SupportedMessagesListsTheCatalogue()
        Dim parent As MDIMain = MyProject.Forms.MDIMain
        parent.Show()
        parent.SupportedMessagesToolStripMenuItem.PerformClick()
        Assert.True(MyProject.Forms.messagelist.Visible)
        Assert.Equal(messages.messagesClassDB.Count, MyProject.Forms.messagelist.grdMessages.Rows.Count)
        MyProject.Forms.messagelist.Close()
    End Sub

    <Fact>
    Public Sub AboutShowsTheProduct()
        Dim parent As MDIMain = MyProject.Forms.MDIMain
        parent.Show()
        Dim about As Form = CloseModal(Sub() parent.AboutToolStripMenuItem.PerformClick())
        Assert.IsType(Of AboutBox1)(about)
        Assert.Equal("Config Analyzer", CType(about, AboutBox1).LabelProductName.Text)
    End Sub

End Class
