Public Class RankingChecker
    ' The ID of the search being checked; Module_Regex writes it into every result website.
    Public _id As Integer

    Private Sub RankingChecker_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' ReadConfigFile only sets keys that exist, so the defaults come first.
        Resources.GetObject.CreateDefaultResources()
        Resources.GetObject.ReadConfigFile()

        With Resources.GetObject
            If .GetConfigSetting("SIZEPOS") = "True" AndAlso
                {"XPOS", "YPOS", "XSIZE", "YSIZE"}.All(Function(key) IsNumeric(.GetConfigSetting(key))) Then
                StartPosition = FormStartPosition.Manual
                Location = New Point(.GetConfigSetting("XPOS"), .GetConfigSetting("YPOS"))
                Size = New Size(.GetConfigSetting("XSIZE"), .GetConfigSetting("YSIZE"))
            End If
        End With

        Dim databaseName As String = Resources.GetObject.GetConfigSetting("DATABASENAME")
        DBName_set(databaseName)

        ' The tables are created once, for a new database file.
        If Not IO.File.Exists(databaseName) Then
            DataBase_Create()
            TableSearches_Create()
            TableResults_Create()
            TableResultWebsites_Create()
            TableResults_Index()
        End If

        ListviewSearches_Load()
        ListViewItems_Update()

    End Sub

    ''' <summary>
    ''' Stores the place found for the search being checked.
    ''' </summary>
    Public Sub ListViewItemsHit_set(place As Integer)
        EntryResults_Create(_id, place)
    End Sub

    ''' <summary>
    ''' Fills the Best, Latest and Change columns anew.
    ''' </summary>
    Public Sub ListViewItems_Update()
        ListviewBestHits_Load()
        ListviewLatestHits_Load()
        ' Reads the latest hits that ListviewLatestHits_Load has just written.
        ListviewDifference_Load()
    End Sub

    ''' <summary>
    ''' The form has no border, so mouse-down on its background and labels is passed to
    ''' MoveEvent_Initialize with this window's handle.
    ''' </summary>
    Private Sub Windows_Move(sender As Object, e As MouseEventArgs) Handles MyBase.MouseDown, Label_Info.MouseDown

        Call MoveEvent_Initialize(e, Me.Handle)

    End Sub

    Private Sub Button_Add_Click(sender As Object, e As EventArgs) Handles Button_Add.Click
        ' The default instance, because EntrySearches_Create hands the new ID to it.
        AddSearch.ShowDialog()
    End Sub

    ''' <summary>
    ''' Checks every checked search in turn: downloads its engine's result page and hands it to
    ''' H3_Search, which lists the places and stores the place found.
    ''' </summary>
    Private Sub Button_Check_Click(sender As Object, e As EventArgs) Handles Button_Check.Click

        Randomize()
        Dim proxy As String = Resources.GetObject.GetConfigSetting("PROXY")
        Dim first = True

        For Each row As ListViewItem In ListView_Main.CheckedItems.Cast(Of ListViewItem).ToList()

            ' Between two searches: DELAYTIME seconds plus a random share of VARIANCETIME seconds.
            If Not first Then
                Dim pauseEnd = Now.AddSeconds(Val(Resources.GetObject.GetConfigSetting("DELAYTIME")) +
                                              Rnd() * Val(Resources.GetObject.GetConfigSetting("VARIANCETIME")))
                Do While Now < pauseEnd
                    Application.DoEvents()
                    Threading.Thread.Sleep(10)
                Loop
            End If
            first = False

            _id = row.SubItems(1).Text
            ListView_Checking.Items.Clear()
            ' Only the latest check's result websites are kept.
            EntryResultWebsites_Delete(_id)
            Label_Info.Text = "Checking " & row.Text
            Label_Info.Refresh()

            Dim engine = row.SubItems(3).Text
            Dim phrase = Net.WebUtility.UrlEncode(row.Text)
            Dim url = If(engine = "Bing",
                         "http://www.bing.com/search?q=" & phrase & "&count=" & row.SubItems(5).Text & "&cc=" & row.SubItems(4).Text,
                         "http://www.google." & row.SubItems(4).Text & "/search?q=" & phrase & "&num=" & row.SubItems(5).Text)
            Dim page As String

            Try
                Using client As New Net.WebClient
                    If proxy <> "" Then client.Proxy = New Net.WebProxy(proxy)
                    page = client.DownloadString(url)
                End Using
            Catch ex As Net.WebException
                ' This row ends here; the check goes on with the next one.
                Label_Info.Text = row.Text & ": " & ex.Message
                Continue For
            End Try

            H3_Search(page, row.SubItems(2).Text, engine)

        Next

    End Sub

    ''' <summary>
    ''' Shows the selected search's places over time and the result websites of its latest check.
    ''' </summary>
    Private Sub ListView_Main_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ListView_Main.SelectedIndexChanged
        If ListView_Main.SelectedItems.Count = 0 Then Exit Sub
        Dim searchID = ListView_Main.SelectedItems(0).SubItems(1).Text
        ListHits_Load(searchID)
        ListChecking_Load(searchID)
    End Sub

    Private Sub Button_Delete_Click(sender As Object, e As EventArgs) Handles Button_Delete.Click

        If ListView_Main.SelectedItems.Count = 0 Then
            Label_Info.Text = "Select the search to delete"
            Exit Sub
        End If

        Dim row = ListView_Main.SelectedItems(0)
        Dim searchID = row.SubItems(1).Text
        ' Foreign keys are off, so each table needs its own delete.
        EntrySearches_Delete(searchID)
        EntryResults_Delete(searchID)
        EntryResultWebsites_Delete(searchID)
        row.Remove()
        ListView_Hits.Items.Clear()
        ListView_Checking.Items.Clear()
        Label_Info.Text = "Search deleted: " & row.Text

    End Sub

    Private Sub Button_Close_Click(sender As Object, e As EventArgs) Handles Button_Close.Click
        Me.Close()
    End Sub

End Class
