Imports System.Net

Public Class CheckTests
    Inherits Program

    Private StandIn As Process

    <TearDown>
    Public Sub StopStandIn()
        StandIn?.Kill()
        StandIn = Nothing
    End Sub

    ''' <summary>A port of this machine where nothing listens.</summary>
    Private Function FreePort() As Integer
        Dim listener As New Sockets.TcpListener(IPAddress.Loopback, 0)
        listener.Start()
        FreePort = CType(listener.LocalEndpoint, IPEndPoint).Port
        listener.Stop()
    End Function

    ''' <summary>Starts the stand-in search engine on these pages; returns the PROXY setting that reaches it.</summary>
    Private Function StartStandIn(ParamArray pages() As String) As String
        Dim port = FreePort()
        Dim data = Path.Combine(Folder, "pages.txt")
        File.WriteAllLines(data, pages)
        Dim exe = Path.Combine(TestContext.CurrentContext.TestDirectory, "SearchEngine.exe")
        StandIn = Process.Start(New ProcessStartInfo("mono", $"""{exe}"" {port} ""{data}""") With {.UseShellExecute = False, .RedirectStandardOutput = True})
        StandIn.StandardOutput.ReadLine()
        Return "PROXY=127.0.0.1:" & port
    End Function

    ''' <summary>Stores two searches, starts the program anew on them and checks both rows.</summary>
    Private Function StartWithTwoCheckedSearches(ParamArray settings() As String) As RankingChecker
        Start(settings)
        EntrySearches_Create("fresh coffee", "beans.example", 50, "Google", "com")
        EntrySearches_Create("green tea leaves", "tea.example", 50, "Bing", "de")
        Dim window = Start(settings)
        For Each row As ListViewItem In window.ListView_Main.Items
            row.Checked = True
        Next
        Return window
    End Function

    <Test>
    Public Sub CheckStoresThePlacesFoundOnGoogleAndBingWithAPauseBetween()
        Dim proxy = StartStandIn("www.cafe.example/menu" & vbTab & "fresh coffee and cake",
                                 "www.beans.example/shop" & vbTab & "fresh coffee beans, roasted",
                                 "www.kettle.example" & vbTab & "green tea and coffee beans",
                                 "www.tea.example" & vbTab & "green tea leaves")
        Dim window = StartWithTwoCheckedSearches(proxy, "DELAYTIME=1", "VARIANCETIME=0")

        Dim watch = Stopwatch.StartNew()
        window.Button_Check.PerformClick()

        Assert.GreaterOrEqual(watch.ElapsedMilliseconds, 1000)
        CollectionAssert.AreEqual({"1|2", "2|1"}, Query("SELECT searchID, hit FROM results"))
        CollectionAssert.AreEqual({"fresh coffee|1|beans.example|Google|com|50|2|2|-",
                                   "green tea leaves|2|tea.example|Bing|de|50|1|1|-"}, MainRows())
        CollectionAssert.AreEqual({"1|1|cafe.example", "1|2|beans.example", "2|1|www.tea.example"},
                                  Query("SELECT searchID, hit, website FROM resultWebsites"))
    End Sub

    <Test>
    Public Sub AnEngineThatDoesNotAnswerEndsItsRowAndTheCheckGoesOn()
        Dim window = StartWithTwoCheckedSearches("PROXY=127.0.0.1:" & FreePort(), "DELAYTIME=0", "VARIANCETIME=0")
        Dim shown As New List(Of String)
        AddHandler window.Label_Info.TextChanged, Sub() shown.Add(window.Label_Info.Text)

        window.Button_Check.PerformClick()

        CollectionAssert.AreEqual({"Checking fresh coffee", "Checking green tea leaves"}, shown.Where(Function(text) text.StartsWith("Checking")))
        StringAssert.StartsWith("green tea leaves: ", window.Label_Info.Text)
        Assert.IsEmpty(Query("SELECT hit FROM results"))
    End Sub

    <Test>
    Public Sub ResultPagesSkipAdsEndAtTheHitAndCountFromOneForEachSearch()
        Dim window = Start()
        Dim google = Function(address As String) $"<h3 class=""r""><a href=""http://{address}"">Title</a></h3><cite class=""url"">{address}</cite> "
        Dim bing = Function(address As String) $"<h2><a href=""http://{address}"" h=""ID=SERP,1"">Title</a></h2>"

        H3_Search(String.Join(vbLf, {google("www.googleadservices.com/pagead/aclk?sa=L"), google("www.cafe.example"),
                                     google("www.beans.example/shop"), google("www.after.example")}), "beans.example", "Google")
        H3_Search(String.Join(vbLf, {bing("www.msn.com/ad"), bing("www.tea.example")}), "tea.example", "Bing")

        CollectionAssert.AreEqual({"1|cafe.example", "2|beans.example", "1|www.tea.example"}, Rows(window.ListView_Checking))
    End Sub

End Class
