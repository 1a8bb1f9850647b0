' Keeps a SQLite database of search definitions (searches), recorded rank hits (results) and
' per-search result websites (resultWebsites), and fills the list views on the RankingChecker form
' from it. DBName_set must run first, because every other method builds its connection from the
' string it stores. Each method opens its own connection, runs its statement or query, and closes
' it. ListviewSearches_Load builds the main list rows, and ListviewBestHits_Load,
' ListviewLatestHits_Load and ListviewDifference_Load then fill columns 6, 7 and 8 by matching the
' search ID text in column 1. The difference loader reads column 7, so it must run after the
' latest-hits loader.
Imports System.Data.SQLite

Module Module_SQlite
    'DATABASE
    Private _connectionString As String
    Public Sub DBName_set(name As String)
        ' Foreign keys are off in the connection string, so the REFERENCES clauses on results and
        ' resultWebsites are not enforced and deleting a search does not remove its child rows.
        _connectionString = "Data Source=" & name & ";foreign keys=false;"
    End Sub
    ''' <summary>
    ''' Opening a connection to a missing file makes SQLite create an empty database file, which is
    ''' all this method does before closing.
    ''' </summary>
    Public Sub DataBase_Create()
        Dim _sqCon As SQLiteConnection = New SQLiteConnection With {.ConnectionString = _connectionString}
        _sqCon.Open()
        _sqCon.Close()
    End Sub
    Public Sub DataBase_Delete()
        Dim _sqCon As SQLiteConnection = New SQLiteConnection With {.ConnectionString = _connectionString}
        _sqCon.Open()
        _sqCon.Dispose()
        _sqCon.Close()
    End Sub


    'SELECT
    Public Sub ListviewSearches_Load()
        Dim _sqCon As New SQLiteConnection
        _sqCon.ConnectionString = _connectionString
        _sqCon.Open()

        Dim _sqCom = _sqCon.CreateCommand()
        _sqCom.CommandText = <![CDATA[
                SELECT ID, phrase, website, engine, country, searchLimit
                FROM searches
            ]]>.Value

        Dim _sqReader As SQLiteDataReader = _sqCom.ExecuteReader()
        ' The list is cleared before reading, so a reload replaces rows instead of appending
        ' duplicates.
        RankingChecker.ListView_Main.Items.Clear()

        While _sqReader.Read()
            Dim searchID As String = _sqReader.Item(0)
            Dim _phrase As String = _sqReader.Item(1)
            Dim _website As String = _sqReader.Item(2)
            Dim _engine As String = _sqReader.Item(3)
            Dim _country As String = _sqReader.Item(4)
            Dim _searchLimit As String = _sqReader.Item(5)

            Dim _addResult As ListViewItem
            ' SubItems(0) is the item text (the phrase), so the ID lands at SubItems(1), followed
            ' by website, engine, country and limit. The three "-" placeholders at 6, 7 and 8 are
            ' overwritten later by the best, latest and difference loaders.
            _addResult = New ListViewItem(_phrase, 0)
            _addResult.SubItems.Add(searchID)
            _addResult.SubItems.Add(_website)
            _addResult.SubItems.Add(_engine)
            _addResult.SubItems.Add(_country)
            _addResult.SubItems.Add(_searchLimit)
            _addResult.SubItems.Add("-")
            _addResult.SubItems.Add("-")
            _addResult.SubItems.Add("-")
            RankingChecker.ListView_Main.Items.Add(_addResult)
        End While
        _sqReader.Close()

        _sqCom.Dispose()
        _sqCon.Close()
    End Sub

    Public Sub ListviewBestHits_Load()
        Dim _sqCon As New SQLiteConnection
        _sqCon.ConnectionString = _connectionString
        _sqCon.Open()

        Dim _sqCom = _sqCon.CreateCommand()
        ' MIN(hit) picks the lowest rank number ever recorded per search, for example hits 12, 5
        ' and 9 give 5.
        _sqCom.CommandText = <![CDATA[
                SELECT searchID, MIN(hit)
                FROM results
                GROUP BY searchID
            ]]>.Value
        Dim _sqReader As SQLiteDataReader = _sqCom.ExecuteReader()

        While _sqReader.Read()
            Dim searchID As String = _sqReader.Item(0)
            Dim bestHit As String = _sqReader.Item(1)
            ' Each result row scans every list item, and rows whose search ID matches no item are
            ' ignored.
            For Each item As ListViewItem In RankingChecker.ListView_Main.Items
                If item.SubItems(1).Text = searchID Then
                    item.SubItems(6).Text = bestHit
                End If
            Next
        End While
        _sqReader.Close()

        _sqCom.Dispose()
        _sqCon.Close()
    End Sub

    Public Sub ListviewLatestHits_Load()
        Dim _sqCon As New SQLiteConnection
        _sqCon.ConnectionString = _connectionString
        _sqCon.Open()

        Dim _sqCom = _sqCon.CreateCommand()
        ' With a single MAX() aggregate, SQLite takes the bare hit column from the row holding the
        ' newest time. For example, hit 7 at 10:00 and hit 4 at 11:00 give 4. The WHERE compares a
        ' column with itself, so it only drops rows whose searchID is NULL.
        _sqCom.CommandText = <![CDATA[
                SELECT searchID, hit, MAX(time)
                FROM results
                WHERE searchID = results.searchID
                GROUP BY searchID
            ]]>.Value
        Dim _sqReader As SQLiteDataReader = _sqCom.ExecuteReader()

        While _sqReader.Read()
            Dim searchID As String = _sqReader.Item(0)
            Dim latestHit As String = _sqReader.Item(1)
            For Each item As ListViewItem In RankingChecker.ListView_Main.Items
                If item.SubItems(1).Text = searchID Then
                    item.SubItems(7).Text = latestHit
                End If
            Next
        End While
        _sqReader.Close()

        _sqCom.Dispose()
        _sqCon.Close()
    End Sub

    Public Sub ListviewDifference_Load()
        Dim _sqCon As New SQLiteConnection
        _sqCon.ConnectionString = _connectionString
        _sqCon.Open()

        Dim _sqCom = _sqCon.CreateCommand()
        ' The subquery removes each search's newest row, so MAX(time) with the bare hit column
        ' yields the second-newest, or previous, hit. A search with only one result returns no row
        ' here and its column 8 keeps "-".
        _sqCom.CommandText = <![CDATA[
                SELECT searchID, hit, MAX(time)
                FROM results
                WHERE time < (SELECT MAX(time)
                    FROM results AS r2
                    WHERE r2.searchID = results.searchID)
                GROUP BY searchID
            ]]>.Value
        Dim _sqReader As SQLiteDataReader = _sqCom.ExecuteReader()

        While _sqReader.Read()
            Dim searchID = _sqReader.Item(0)
            Dim previousHit = _sqReader.Item(1)
            For Each item As ListViewItem In RankingChecker.ListView_Main.Items
                Try
                    ' Items whose latest hit is still "-" are skipped, so this loader depends on
                    ' ListviewLatestHits_Load having run.
                    If item.SubItems(7).Text <> "-" Then
                        ' Late binding converts both strings to numbers, so previous minus latest
                        ' gives the rank change. For example, previous 9 and latest 5 give 4,
                        ' shown as "+4", while 5 to 9 gives -4 and an unchanged rank gives 0
                        ' without a sign.
                        Dim differenceHits As String = previousHit - item.SubItems(7).Text
                        If differenceHits > 0 Then
                            differenceHits = "+" & differenceHits
                        End If
                        ' The difference is computed for every item before the ID check, so a
                        ' non-numeric value in any item's column 7 raises here even when that item
                        ' is not the current search.
                        If item.SubItems(1).Text = searchID Then
                            item.SubItems(8).Text = differenceHits
                        End If
                    End If
                Catch ex As Exception
                    If item.SubItems(1).Text = searchID Then
                        item.SubItems(8).Text = "FAILURE"
                    End If
                    Console.WriteLine("Hits error")
                End Try
            Next
        End While
        _sqReader.Close()

        _sqCom.Dispose()
        _sqCon.Close()
    End Sub

    Public Sub ListHits_Load(tosearchID)
        Dim _sqCon As New SQLiteConnection
        _sqCon.ConnectionString = _connectionString
        _sqCon.Open()

        Dim _sqCom = _sqCon.CreateCommand()
        ' Newest hits come first, because the time text format sorts in chronological order.
        _sqCom.CommandText = "SELECT hit, time FROM results WHERE searchID = @searchID ORDER BY time DESC"
        _sqCom.Parameters.AddWithValue("@searchID", tosearchID)

        Dim _sqReader As SQLiteDataReader = _sqCom.ExecuteReader()
        ' The hits list is cleared first, so it only ever shows the selected search.
        RankingChecker.ListView_Hits.Items.Clear()
        While _sqReader.Read()
            Dim hit As String = _sqReader.Item(0)
            Dim time As String = _sqReader.Item(1)

            Dim _addResult As ListViewItem
            _addResult = New ListViewItem(hit, 1)
            _addResult.SubItems.Add(time)

            RankingChecker.ListView_Hits.Items.Add(_addResult)
        End While
        _sqReader.Close()

        _sqCom.Dispose()
        _sqCon.Close()
    End Sub

    Public Sub ListChecking_Load(tosearchID)
        Dim _sqCon As New SQLiteConnection
        _sqCon.ConnectionString = _connectionString
        _sqCon.Open()

        Dim _sqCom = _sqCon.CreateCommand()
        ' There is no ORDER BY, so the rows appear in whatever order SQLite returns them.
        _sqCom.CommandText = "SELECT hit, website from resultWebsites WHERE searchID = @searchID "
        _sqCom.Parameters.AddWithValue("@searchID", tosearchID)

        Dim _sqReader As SQLiteDataReader = _sqCom.ExecuteReader()
        RankingChecker.ListView_Checking.Items.Clear()
        While _sqReader.Read()
            Dim hit As String = _sqReader.Item(0)
            Dim website As String = _sqReader.Item(1)

            Dim _addResult As ListViewItem
            _addResult = New ListViewItem(hit, 1)
            _addResult.SubItems.Add(website)

            RankingChecker.ListView_Checking.Items.Add(_addResult)
        End While
        _sqReader.Close()

        _sqCom.Dispose()
        _sqCon.Close()
    End Sub

    'TABLE
    Public Sub TableSearches_Create()
        Dim _sqCon As SQLiteConnection = New SQLiteConnection With {.ConnectionString = _connectionString}
        _sqCon.Open()
        Dim _sqCom = _sqCon.CreateCommand
        ' Without IF NOT EXISTS this throws when the table already exists. The UNIQUE constraint
        ' rejects a second row with the same phrase, website, engine and country, while
        ' searchLimit is not part of that key.
        _sqCom.CommandText = "CREATE TABLE searches (ID INTEGER PRIMARY KEY AUTOINCREMENT, phrase TEXT, website TEXT, searchLimit INTEGER, engine TEXT, country TEXT, UNIQUE (phrase,website,engine,country));"
        _sqCom.ExecuteNonQuery()
        _sqCom.Dispose()
        _sqCon.Close()
    End Sub
    Public Sub TableResults_Create()
        Dim _sqCon As SQLiteConnection = New SQLiteConnection With {.ConnectionString = _connectionString}
        _sqCon.Open()
        Dim _sqCom = _sqCon.CreateCommand
        ' SQLite fills time at insert with 'now' (UTC) to millisecond precision. Its fixed-width
        ' text sorts chronologically, which MAX(time) and ORDER BY time rely on.
        _sqCom.CommandText = "CREATE TABLE results (ID INTEGER PRIMARY KEY AUTOINCREMENT, searchID INTEGER, hit INTEGER, time DATETIME DEFAULT(STRFTIME('%Y-%m-%d %H:%M:%f', 'NOW')), FOREIGN KEY (searchID) REFERENCES searches (ID));"
        _sqCom.ExecuteNonQuery()
        _sqCom.Dispose()
        _sqCon.Close()
    End Sub
    Public Sub TableResultWebsites_Create()
        Dim _sqCon As SQLiteConnection = New SQLiteConnection With {.ConnectionString = _connectionString}
        _sqCon.Open()
        Dim _sqCom = _sqCon.CreateCommand
        ' Unlike the other two tables, this one uses IF NOT EXISTS, so calling it again does
        ' nothing.
        _sqCom.CommandText = "CREATE TABLE IF NOT EXISTS resultWebsites (searchID INTEGER, hit INTEGER, website TEXT, FOREIGN KEY (searchID) REFERENCES searches (ID));"
        _sqCom.ExecuteNonQuery()
        _sqCom.Dispose()
        _sqCon.Close()
    End Sub

    'INDEX
    Public Sub TableResults_Index()
        Dim _sqCon As SQLiteConnection = New SQLiteConnection With {.ConnectionString = _connectionString}
        _sqCon.Open()
        Dim _sqCom = _sqCon.CreateCommand
        ' A plain, non-UNIQUE index, so a search may still have many results. It speeds the
        ' per-search lookups and deletes on results.
        _sqCom.CommandText = "CREATE INDEX uniqueSID on results(searchID);"
        _sqCom.ExecuteNonQuery()
        _sqCom.Dispose()
        _sqCon.Close()
    End Sub

    'INSERT
    Public Sub EntrySearches_Create(phrase As String, website As String, searchLimit As Integer, engine As String, country As String)
        Dim _sqCon As New SQLiteConnection
        _sqCon.ConnectionString = _connectionString
        _sqCon.Open()

        Dim _sqCom = _sqCon.CreateCommand()
        _sqCom.CommandText = "INSERT INTO searches (phrase, website, engine, country, searchLimit) VALUES (@phrase, @website, @engine, @country, @searchLimit)"
        _sqCom.Parameters.AddWithValue("@phrase", phrase)
        _sqCom.Parameters.AddWithValue("@website", website)
        _sqCom.Parameters.AddWithValue("@engine", engine)
        _sqCom.Parameters.AddWithValue("@country", country)
        _sqCom.Parameters.AddWithValue("@searchLimit", searchLimit)
        ' On failure, such as a UNIQUE violation, the command and connection are closed and the
        ' original exception is rethrown, so no ID is read.
        Try
            _sqCom.ExecuteNonQuery()
        Catch
            _sqCom.Dispose()
            _sqCon.Close()
            Throw
        End Try
        _sqCom.Parameters.Clear()

        ' last_insert_rowid() is scoped to the connection, so it has to run on the same still-open
        ' connection as the INSERT. The result goes to AddSearch.currentID.
        _sqCom.CommandText = "SELECT last_insert_rowid()"

        Dim _sqReader As SQLiteDataReader = _sqCom.ExecuteReader()
        While _sqReader.Read()
            AddSearch.currentID = _sqReader.Item(0)
        End While
        _sqReader.Close()

        _sqCom.Dispose()
        _sqCon.Close()
    End Sub

    Public Sub EntryResults_Create(searchID As Integer, hit As Integer)
        Dim _sqCon As SQLiteConnection = New SQLiteConnection With {.ConnectionString = _connectionString}
        _sqCon.Open()
        Dim _sqCom = _sqCon.CreateCommand
        ' The time column is left out so it takes its default. Both values are Integers, so only
        ' numbers are formatted into the SQL text.
        _sqCom.CommandText = String.Format("INSERT INTO results (searchID, hit) VALUES ({0}, {1})", searchID, hit)
        _sqCom.ExecuteNonQuery()
        _sqCom.Dispose()
        _sqCon.Close()
    End Sub

    Public Sub EntryResultWebsites_Create(_websiteList As List(Of String))
        Dim _sqCon As New SQLiteConnection
        _sqCon.ConnectionString = _connectionString
        _sqCon.Open()

        Dim _sqCom = _sqCon.CreateCommand()
        _sqCom.CommandText = "PRAGMA journal_mode=WAL;PRAGMA synchronous=OFF;PRAGMA count_changes=OFF;PRAGMA temp_store=OFF"
        _sqCom.ExecuteNonQuery()
        For Each resultWebsites In _websiteList
            ' Each entry must look like "3|1|site" (searchID, hit, website). An entry with fewer
            ' than three parts throws partway through the list, leaving earlier entries inserted.
            ' Text after a third "|" is dropped.
            Dim resultWebsiteArray = resultWebsites.Split("|")
            _sqCom.CommandText = "INSERT INTO resultWebsites (searchID, hit, website) VALUES (@searchID, @hit, @website)"
            _sqCom.Parameters.Clear()
            ' The values are bound as text, and the INTEGER affinity of searchID and hit turns
            ' numeric strings into integers on storage.
            _sqCom.Parameters.AddWithValue("@searchID", resultWebsiteArray(0))
            _sqCom.Parameters.AddWithValue("@hit", resultWebsiteArray(1))
            _sqCom.Parameters.AddWithValue("@website", resultWebsiteArray(2))
            _sqCom.ExecuteNonQuery()
        Next

        _sqCom.Dispose()
        _sqCon.Close()
    End Sub

    'DELETE
    Public Sub EntryResults_Delete(searchID As Integer)
        Dim _sqCon As SQLiteConnection = New SQLiteConnection With {.ConnectionString = _connectionString}
        _sqCon.Open()
        Dim _sqCom = _sqCon.CreateCommand
        _sqCom.CommandText = String.Format("DELETE FROM results WHERE searchID = {0}", searchID)
        _sqCom.ExecuteNonQuery()
        _sqCom.Dispose()
        _sqCon.Close()
    End Sub

    ''' <summary>
    ''' Because foreign keys are off, this removes only the search row, and its results and
    ''' resultWebsites rows stay until EntryResults_Delete and EntryResultWebsites_Delete are
    ''' called.
    ''' </summary>
    Public Sub EntrySearches_Delete(searchID As Integer)
        Dim _sqCon As SQLiteConnection = New SQLiteConnection With {.ConnectionString = _connectionString}
        _sqCon.Open()
        Dim _sqCom = _sqCon.CreateCommand
        _sqCom.CommandText = String.Format("DELETE FROM searches WHERE ID = {0}", searchID)
        _sqCom.ExecuteNonQuery()
        _sqCom.Dispose()
        _sqCon.Close()
    End Sub

    Public Sub EntryResultWebsites_Delete(searchID As Integer)
        Dim _sqCon As SQLiteConnection = New SQLiteConnection With {.ConnectionString = _connectionString}
        _sqCon.Open()
        Dim _sqCom = _sqCon.CreateCommand
        _sqCom.CommandText = String.Format("DELETE FROM resultWebsites WHERE searchID = {0}", searchID)
        _sqCom.ExecuteNonQuery()
        _sqCom.Dispose()
        _sqCon.Close()
    End Sub

End Module
