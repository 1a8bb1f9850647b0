''' <summary>
''' Collects a new search (phrase, website, search limit, engine, country) and passes it to
''' EntrySearches_Create. On success it appends a matching checked row to RankingChecker's main list
''' view and reports the result in RankingChecker's info label. The country list is filled at load
''' from the COUNTRYCODES config setting. Any exception while saving keeps the form open and shows a
''' uniqueness hint. Entering either text box selects its text and clears the other box's selection.
''' </summary>
Public Class AddSearch
    ''' <summary>
    ''' Its value when Save is clicked is written as the new row's second column.
    ''' </summary>
    Public currentID As Integer

    Private Sub Windows_Move(sender As Object, e As MouseEventArgs) Handles MyBase.MouseDown, Label_Title.MouseDown, Label_Phrase.MouseDown,
        Label_Website.MouseDown, Label_SearchLimit.MouseDown, Label_SorryHint.MouseDown, Label_Engine.MouseDown, Label_Country.MouseDown

        Call MoveEvent_Initialize(e, Me.Handle)

    End Sub

    Private Sub Button_Save_Click(sender As Object, e As EventArgs) Handles Button_Save.Click

        Try
            ' An empty phrase or website returns early with the form still open, and the message
            ' appears on the main form rather than here.
            If TextBox_Phrase.Text = "" Or TextBox_Website.Text = "" Then
                RankingChecker.Label_Info.Text = "Phrase or website may not be empty"
                Exit Sub
            End If

            ' The entry is created before the row is built, so if this call throws, the list view
            ' is not changed and the form stays open.
            Call EntrySearches_Create(TextBox_Phrase.Text, TextBox_Website.Text, NumericUpDown_SearchLimit.Value, ComboBox_Engine.Text, ComboBox_Country.Text)

            Dim ListView_Row As New ListViewItem(TextBox_Phrase.Text, 0)
            ListView_Row.Checked = True
            ListView_Row.SubItems.Add(currentID)
            ListView_Row.SubItems.Add(TextBox_Website.Text)
            ListView_Row.SubItems.Add(ComboBox_Engine.Text)
            ListView_Row.SubItems.Add(ComboBox_Country.Text)
            ListView_Row.SubItems.Add(NumericUpDown_SearchLimit.Value)
            ' Three "-" placeholders fill the trailing columns of the new row.
            ListView_Row.SubItems.Add("-")
            ListView_Row.SubItems.Add("-")
            ListView_Row.SubItems.Add("-")
            RankingChecker.ListView_Main.Items.Add(ListView_Row)
            RankingChecker.Label_Info.Text = "New search added"
            Label_SorryHint.Text = ""
            Close()

        Catch ex As Exception
            Label_SorryHint.Visible = True
            Label_SorryHint.Text = "{phrase,website,engine,TLD} not Unique"

        End Try

    End Sub

    Private Sub Button_Abort_Click(sender As Object, e As EventArgs) Handles Button_Abort.Click
        RankingChecker.Label_Info.Text = "New search aborted"
        Label_SorryHint.Text = ""
        Close()
    End Sub

    Private Sub Button_Close_Click(sender As Object, e As EventArgs) Handles Button_Close.Click
        Me.Close()
    End Sub

    Private Sub AddSearch_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ComboBox_Engine.SelectedIndex = ComboBox_Engine.FindStringExact("Google")
        ComboBox_Country.Items.Clear()
        ' Splits on commas and drops duplicates, so "de,at,de" yields de and at; an empty list
        ' leaves nothing selected.
        ComboBox_Country.Items.AddRange(Split(Resources.GetObject.GetConfigSetting("COUNTRYCODES"), ",").Distinct().ToArray())
        If ComboBox_Country.Items.Count > 0 Then
            ComboBox_Country.SelectedIndex = 0
        End If
    End Sub

    Sub Textbox_Select(textbox As TextBox)
        ' Selects all only when nothing is already selected, so an existing selection is kept.
        If (textbox.SelectionLength = 0) Then
            textbox.SelectAll()
        End If
    End Sub
    Sub Textbox_Deselect(textbox As TextBox)
        textbox.DeselectAll()
    End Sub

    Private Sub TextBox_Phrase_Enter(sender As Object, e As EventArgs) Handles TextBox_Phrase.Enter
        Textbox_Select(TextBox_Phrase)
        Textbox_Deselect(TextBox_Website)
    End Sub

    Private Sub TextBox_Website_Enter(sender As Object, e As EventArgs) Handles TextBox_Website.Enter
        Textbox_Select(TextBox_Website)
        Textbox_Deselect(TextBox_Phrase)
    End Sub

End Class
