Public Class HistoryTests
    Inherits Program

    ''' <summary>Two searches: the first with two results and two result websites, the second with one of each.</summary>
    Private Function StartWithHistory() As RankingChecker
        Start()
        EntrySearches_Create("fresh coffee", "beans.example", 50, "Google", "com")
        EntrySearches_Create("green tea", "tea.example", 50, "Bing", "de")
        StoreResults((1, 8), (2, 3), (1, 5))
        EntryResultWebsites_Create(New List(Of String) From {"1|1|cafe.example", "1|2|beans.example", "2|1|tea.example"})
        Return Start()
    End Function

    <Test>
    Public Sub SelectingASearchShowsItsPlacesNewestFirstAndItsResultWebsites()
        Dim window = StartWithHistory()
        window.ListView_Main.Items(0).Selected = True

        CollectionAssert.AreEqual({"5", "8"}, Rows(window.ListView_Hits).Select(Function(row) row.Split("|"c)(0)))
        CollectionAssert.AreEqual({"1|cafe.example", "2|beans.example"}, Rows(window.ListView_Checking))
    End Sub

    <Test>
    Public Sub DeletingASearchLeavesNoneOfItsRowsAndTheOthersUntouched()
        Dim window = StartWithHistory()
        window.ListView_Main.Items(0).Selected = True
        window.Button_Delete.PerformClick()

        CollectionAssert.AreEqual({"green tea|2|tea.example|Bing|de|50|3|3|-"}, MainRows())
        Assert.IsEmpty(window.ListView_Hits.Items)
        Assert.IsEmpty(window.ListView_Checking.Items)
        CollectionAssert.AreEqual({"2"}, Query("SELECT ID FROM searches"))
        CollectionAssert.AreEqual({"2|3"}, Query("SELECT searchID, hit FROM results"))
        CollectionAssert.AreEqual({"2|1|tea.example"}, Query("SELECT * FROM resultWebsites"))
    End Sub

    <Test>
    Public Sub DeletingWithNoSearchSelectedAsksForOneAndDeletesNothing()
        Dim window = StartWithHistory()
        window.Button_Delete.PerformClick()

        Assert.AreEqual("Select the search to delete", window.Label_Info.Text)
        Assert.AreEqual(2, MainRows().Count)
        Assert.AreEqual(2, Query("SELECT ID FROM searches").Count)
    End Sub

End Class
