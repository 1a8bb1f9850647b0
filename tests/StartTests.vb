Public Class StartTests
    Inherits Program

    <Test>
    Public Sub NewDatabaseGetsItsTablesAndStoredSearchesAreListedWithTheirFigures()
        Start()
        CollectionAssert.AreEqual({"resultWebsites", "results", "searches"},
                                  Query("SELECT name FROM sqlite_master WHERE type = 'table' AND name <> 'sqlite_sequence' ORDER BY name"))

        EntrySearches_Create("fresh coffee", "beans.example", 50, "Google", "com")
        EntrySearches_Create("green tea", "tea.example", 20, "Bing", "de")
        StoreResults((1, 8), (2, 3), (1, 5), (2, 7), (1, 6))

        Dim window = Start("SIZEPOS=True", "XPOS=40", "YPOS=30", "XSIZE=700", "YSIZE=500")
        CollectionAssert.AreEqual({"fresh coffee|1|beans.example|Google|com|50|5|6|-1",
                                  "green tea|2|tea.example|Bing|de|20|3|7|-4"}, MainRows())
        Assert.AreEqual(New Drawing.Rectangle(40, 30, 700, 500), window.Bounds)
    End Sub

    <Test>
    Public Sub DraggingTheBackgroundMovesTheWindow()
        Dim window = Start("SIZEPOS=True", "XPOS=100", "YPOS=100", "XSIZE=700", "YSIZE=500")
        Application.DoEvents()

        Dim drag = Process.Start("xdotool", "mousemove 110 110 mousedown 1 sleep 0.3 mousemove 150 140 sleep 0.3 mouseup 1")
        Do Until drag.HasExited
            Application.DoEvents()
        Loop
        Application.DoEvents()

        Assert.AreEqual(New Drawing.Point(140, 130), window.Location)
    End Sub

    <Test>
    Public Sub ReadConfigFileSetsABareKeyEmptyAndSkipsUnknownKeys()
        Dim settings As New Resources With {.FileConfig = Path.Combine(Folder, "wrc.ini")}
        File.WriteAllLines(settings.FileConfig, {"DELAYTIME", "UNKNOWN=5", "VARIANCETIME=3"})
        settings.CreateDefaultResources()
        settings.ReadConfigFile()

        Assert.AreEqual("", settings.GetConfigSetting("DELAYTIME"))
        Assert.AreEqual("3", settings.GetConfigSetting("VARIANCETIME"))
        Assert.IsFalse(settings.Dictionary.ContainsKey("UNKNOWN"))
    End Sub

End Class
