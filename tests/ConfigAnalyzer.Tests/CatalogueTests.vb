Imports Config_Analyzer.My

Public Class CatalogueTests

    <Fact>
    Public Sub CatalogueLoadsWithBestPracticeLists()
        messages.messagesClassDB.Clear()
        messages.loadMessagesClassDB()

        Assert.True(messages.messagesClassDB.Count > 0)
        ' Every activated best practice of a classic band lands in its list.
        Dim generalIDs = messages.messagesClassDB.Where(Function(m) m.Category = messages.MessageCategories.BestPractices AndAlso m.Activated AndAlso m.ID >= 30000 AndAlso m.ID <= 30999).Select(Function(m) m.ID).ToList()
        Assert.NotEmpty(generalIDs)
        Assert.Equal(generalIDs, MyProject.Forms.MDIMain.BestPracticesLists.General.Select(Function(b) b.bestPracticesID).ToList())
    End Sub

End Class
