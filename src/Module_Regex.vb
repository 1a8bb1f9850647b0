' Ranks a target website in a search engine's result page by applying engine-specific regular
' expressions to the page's HTML. H3_Search must run first: it chooses both patterns and resets
' the list, and URL_Search reads them while advancing the shared rank counter for each organic
' result it accepts. Accepted results go into the checking list view and into entries shaped
' "id|rank|site". Scanning stops at the first result containing the target. The collected entries
' are then handed on, and the counter is reset to zero.
Imports System.Text.RegularExpressions

Module Module_Regex

    Private _websiteList As List(Of String)
    Private _counter As Integer = 0
    Private _limit As Integer = 0
    Private _resultPattern As String = ""
    Private _linkPattern As String = ""

    Public Sub H3_Search(ByVal searchHTML As String, ByVal website As String, ByVal engine As String)

        If engine = "Google" Then

            _resultPattern = "<h3.+?\<cite.+?>(.+?)\s"

            _linkPattern = "^(https?:\/\/)?(www\.)?([a-zA-Z0-9]+(-?[a-zA-Z0-9])*\.)+([\w]{2,})(\/\S*)?"

        ElseIf engine = "Bing" Then

            _resultPattern = "<h2>(.+?)</h2>"

            _linkPattern = "href(.+?)://(.+?)("".+?h=)"

            ' Without this step a result's heading would not match as a whole when it spans
            ' several lines.
            searchHTML = Regex.Replace(searchHTML, "[\r\n]", "") 'Entfernt alle Zeilenumbrüche im HTML Code damit man später den kompletten inhalt eines H2 Tags erhält

        End If

        Dim match = Regex.Match(searchHTML, _resultPattern)
        Dim websiteFound = False

        _websiteList = New List(Of String)

        ' Because the loop stops at the first hit, the list holds only the results up to and
        ' including it.
        Do While match.Success And websiteFound = False
            websiteFound = URL_Search(match.Groups(1).Value, website, engine)

            If websiteFound = True Then

                ' At this point _counter is the rank of the match, since URL_Search has just
                ' counted it.
                RankingChecker.Label_Info.Text = "Found website at " & _counter & ". place "

                RankingChecker.ListViewItemsHit_set(_counter)
                RankingChecker.ListViewItems_Update()
            End If
            match = match.NextMatch
        Loop

        EntryResultWebsites_Create(_websiteList)

        RankingChecker.ListViewItems_Update()

        _counter = 0

    End Sub

    Private Function URL_Search(ByVal resultHTML As String, ByVal website As String, ByVal engine As String) As Boolean

        Dim match = Regex.Match(resultHTML, _linkPattern)
        Dim resultWebsite As String

        If match.Success Then

            If engine = "Google" Then

                resultWebsite = match.Groups(3).Value + match.Groups(5).Value

            ElseIf engine = "Bing" Then

                resultWebsite = match.Groups(2).Value

            End If

            ' These skipped matches return before the counter rises, so they take no rank.
            If engine = "Bing" AndAlso resultWebsite.Contains("msn.com") Then

                Return False

            ElseIf engine = "Google" AndAlso match.Value.Contains("aclk?") Then

                Return False

            End If

            _counter += 1

            Dim item = New ListViewItem(_counter.ToString(), 1)

            If (InStr(resultWebsite, "://") > 0) Then

                resultWebsite = Mid(resultWebsite, InStr(resultWebsite, "://") + 3)

            End If

            resultWebsite = resultWebsite.Replace("%3F", "?").Replace("%3D", "=")

            _websiteList.Add(RankingChecker._id & "|" & _counter & "|" & resultWebsite)

            item.SubItems.Add(resultWebsite)

            RankingChecker.ListView_Checking.Items.Add(item)

            ' This is a substring test, so a shorter target can also match longer hosts.
            If resultWebsite.Contains(website) Then

                Return True

            End If

        End If

        Return False

    End Function

End Module
