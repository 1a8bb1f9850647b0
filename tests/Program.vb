Imports System.Data.SQLite

''' <summary>
''' Starts the main window as the program does, on a settings file and a database in a folder
''' of the test's own.
''' </summary>
Public MustInherit Class Program
    Protected Folder As String

    <SetUp>
    Public Sub NewFolder()
        Folder = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString())
        Directory.CreateDirectory(Folder)
    End Sub

    <TearDown>
    Public Sub CloseProgram()
        My.MyProject.Forms.RankingChecker = Nothing
        My.MyProject.Forms.AddSearch = Nothing
        Directory.Delete(Folder, True)
    End Sub

    Protected ReadOnly Property DataBase As String
        Get
            Return Path.Combine(Folder, "rankings.db")
        End Get
    End Property

    ''' <summary>Writes wrc.ini with these lines and the test's database, then opens the main window anew.</summary>
    Protected Function Start(ParamArray settings() As String) As RankingChecker
        My.MyProject.Forms.RankingChecker = Nothing
        Resources.GetObject.FileConfig = Path.Combine(Folder, "wrc.ini")
        File.WriteAllLines(Resources.GetObject.FileConfig, settings.Concat({"DATABASENAME=" & DataBase}))
        My.MyProject.Forms.RankingChecker.Show()
        Return My.MyProject.Forms.RankingChecker
    End Function

    ''' <summary>The rows of a query on the test's database, each as "column|column".</summary>
    Protected Function Query(sql As String) As List(Of String)
        Dim rows As New List(Of String)
        Using connection As New SQLiteConnection("Data Source=" & DataBase)
            connection.Open()
            Using reader = New SQLiteCommand(sql, connection).ExecuteReader()
                While reader.Read()
                    rows.Add(String.Join("|", Enumerable.Range(0, reader.FieldCount).Select(Function(i) reader(i).ToString())))
                End While
            End Using
        End Using
        Return rows
    End Function

    ''' <summary>Stores results (search ID, place) in this order, each a little later than the one before.</summary>
    Protected Sub StoreResults(ParamArray results() As (searchID As Integer, hit As Integer))
        For Each result In results
            EntryResults_Create(result.searchID, result.hit)
            Threading.Thread.Sleep(5)
        Next
    End Sub

    ''' <summary>The first two columns of a list's rows, each as "text|text".</summary>
    Protected Function Rows(list As ListView) As IEnumerable(Of String)
        Return list.Items.Cast(Of ListViewItem).Select(Function(row) row.Text & "|" & row.SubItems(1).Text)
    End Function

    ''' <summary>The subitems of ListView_Main's rows, each as "text|text".</summary>
    Protected Function MainRows() As List(Of String)
        Return My.MyProject.Forms.RankingChecker.ListView_Main.Items.Cast(Of ListViewItem).Select(
            Function(row) String.Join("|", row.SubItems.Cast(Of ListViewItem.ListViewSubItem).Select(Function(s) s.Text))).ToList()
    End Function

End Class
