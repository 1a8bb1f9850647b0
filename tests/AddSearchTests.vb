Public Class AddSearchTests
    Inherits Program

    ''' <summary>
    ''' Clicks Add on the main window; once the dialog shows, fills it and clicks Save. If the dialog
    ''' stays open, returns the hint it shows (empty when hidden) and closes it with its close button.
    ''' </summary>
    Private Function Save(phrase As String, website As String, Optional engine As String = "Google", Optional country As String = "com") As String
        Dim stayedOpen As String = Nothing
        Dim timer As New Timer With {.Interval = 10}
        AddHandler timer.Tick,
            Sub()
                Dim dialog = My.MyProject.Forms.AddSearch
                If Not dialog.Visible Then Return
                timer.Stop()
                CollectionAssert.AreEqual({"com", "de"}, dialog.ComboBox_Country.Items)
                dialog.TextBox_Phrase.Text = phrase
                dialog.TextBox_Website.Text = website
                dialog.ComboBox_Engine.Text = engine
                dialog.ComboBox_Country.Text = country
                dialog.Button_Save.PerformClick()
                If dialog.Visible Then
                    stayedOpen = If(dialog.Label_SorryHint.Visible, dialog.Label_SorryHint.Text, "")
                    dialog.Button_Close.PerformClick()
                End If
            End Sub
        timer.Start()
        My.MyProject.Forms.RankingChecker.Button_Add.PerformClick()
        timer.Dispose()
        Return stayedOpen
    End Function

    <Test>
    Public Sub TwoSavedSearchesAreStoredAndListedWithTheirOwnIDs()
        Dim window = Start("COUNTRYCODES=com,de,com")
        Assert.IsNull(Save("fresh coffee", "beans.example"))
        Assert.IsNull(Save("green tea", "tea.example", "Bing", "de"))

        Dim rows = {"fresh coffee|1|beans.example|Google|com|50", "green tea|2|tea.example|Bing|de|50"}
        CollectionAssert.AreEqual(rows.Select(Function(row) row & "|-|-|-"), MainRows())
        Assert.IsTrue(window.ListView_Main.Items.Cast(Of ListViewItem).All(Function(row) row.Checked))
        Assert.AreEqual("New search added", window.Label_Info.Text)
        CollectionAssert.AreEqual(rows, Query("SELECT phrase, ID, website, engine, country, searchLimit FROM searches"))
    End Sub

    <Test>
    Public Sub AnEmptyWebsiteSavesNothing()
        Dim window = Start("COUNTRYCODES=com,de")
        Assert.AreEqual("", Save("fresh coffee", ""))

        Assert.AreEqual("Phrase or website may not be empty", window.Label_Info.Text)
        Assert.IsEmpty(MainRows())
        Assert.IsEmpty(Query("SELECT ID FROM searches"))
    End Sub

    <Test>
    Public Sub TheSameSearchAgainSavesNothingAndSaysSo()
        Dim window = Start("COUNTRYCODES=com,de")
        Save("fresh coffee", "beans.example")

        Assert.AreEqual("{phrase,website,engine,TLD} not Unique", Save("fresh coffee", "beans.example"))
        Assert.AreEqual(1, MainRows().Count)
        Assert.AreEqual(1, Query("SELECT ID FROM searches").Count)
    End Sub

End Class
