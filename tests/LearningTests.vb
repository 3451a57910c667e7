Imports PelraVo

' The keyword lists are one pair per process: tests that load them share this collection.
<Collection("LearningLists")>
Public Class LearningTests

    Private Shared Function NewServiceFolder() As String
        Dim dir As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N")) & Path.DirectorySeparatorChar
        Directory.CreateDirectory(dir & "Training")
        File.WriteAllText(dir & "Training\good.keywordlist", "meeting" & vbTab & "3" & vbLf)
        File.WriteAllText(dir & "Training\bad.keywordlist", "meeting" & vbTab & "1" & vbLf & "viagra" & vbTab & "4" & vbLf)
        Return dir
    End Function

    Private Shared Function Find(list As Object(), word As String) As MSPAMKEYWORD
        For Each k As MSPAMKEYWORD In list
            If k.word = word Then Return k
        Next
        Return Nothing
    End Function

    ' training.aspx: a mail learned as spam is counted word by word, the probabilities of both
    ' lists follow, and SaveLearningLists writes the lists that the next load reads.
    <Fact>
    Public Sub LearnedMessageChangesCountsAndSurvivesSaveAndLoad()
        Dim dir As String = NewServiceFolder()
        Dim mgr As New CLearningFilterMgr()
        mgr.LoadLearningLists(dir)
        Assert.Equal(75.0, Find(mgr.GetLearningList("GOOD"), "meeting").probability)

        Assert.True(mgr.LearnAdd("Meeting at noon, meeting room 2", "BAD"))
        mgr.SaveLearningLists()

        Dim again As New CLearningFilterMgr()
        again.LoadLearningLists(dir)
        Dim bad As Object() = again.GetLearningList("BAD")
        Assert.Equal(3, Find(bad, "meeting").count)
        Assert.Equal(50.0, Find(bad, "meeting").probability)
        Assert.Equal(1, Find(bad, "noon").count)
        Assert.Null(Find(bad, "at").word)
        Assert.Equal(50.0, Find(again.GetLearningList("GOOD"), "meeting").probability)
        Directory.Delete(dir, True)
    End Sub

    ' vergleich.aspx: its own manager removes the shown words from one list; the removal is in
    ' the file without a save step, and the other list keeps the word.
    <Fact>
    Public Sub RemovedWordsStayRemoved()
        Dim dir As String = NewServiceFolder()
        Dim mgr As New CLearningFilterMgr()
        mgr.LoadLearningLists(dir)

        Assert.True(New CLearningFilterMgr().RemoveFromList("meeting ", "GOOD"))

        mgr.LoadLearningLists(dir)
        Assert.Empty(mgr.GetLearningList("GOOD"))
        Assert.Equal(100.0, Find(mgr.GetLearningList("BAD"), "meeting").probability)
        Directory.Delete(dir, True)
    End Sub

End Class
