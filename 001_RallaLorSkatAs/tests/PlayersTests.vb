''' <summary>
''' Players (frmPlayers with frmEditPlayer) and the player input grid (frmPlayersInput), each test
''' on a new database; the demo limits are in force.
''' </summary>
Public Class PlayersTests
    Inherits SkatAsTest

#Region " Spielerverwaltung "

    <Fact>
    Public Sub PlayersJob()
        NewDatabase()
        Settings.ShowStartUp = False
        Dim Main As New frmMain
        Try
            Main.Show()
            ' New player: the dialog opens again after each OK, until it is closed.
            Dim Names As New Queue(Of String)(New String() {"Becker", "Albers"})
            ' PlayerManager(True) opens the players window and, as the three titles show, the
            ' new-player dialog again after each save.
            Dim Titles As List(Of String) = WithDialogs(Sub() Main.PlayerManager(True), _
                Answer(Sub(Edit As frmEditPlayer)
                           If Names.Count = 0 Then
                               Edit.btnClose.PerformClick()
                           Else
                               Edit.txtLastName.Text = Names.Dequeue()
                               Edit.btnSave.PerformClick()
                           End If
                       End Sub))
            ' Two saves plus the final close give three titles, one per opening of the dialog.
            Assert.Equal("Neuer Spieler|Neuer Spieler|Neuer Spieler", String.Join("|", Titles))
            Dim Players As frmPlayers = Child(Of frmPlayers)(Main)
            ' The list is sorted by last name, so the player saved second comes first.
            Assert.Equal("Albers|Becker", ItemTexts(Players.lsvPlayers))
            ' The status panel counts all players and the selected ones; one is selected after the
            ' adds.
            Assert.Equal("2 Spieler - 1 ausgewählt", Players.stb.Panels(0).Text)

            ' SelectOnly clears every other selection, so Edit acts on this player alone.
            SelectOnly(Players.lsvPlayers, "Becker")
            WithDialogs(Sub() Players.btnEdit.PerformClick(), _
                Answer(Sub(Edit As frmEditPlayer)
                           Edit.txtFirstName.Text = "Hans"
                           Edit.btnSave.PerformClick()
                       End Sub))
            ' Items(1) is this player because the list is sorted; SubItems(1) holds the first
            ' name.
            Assert.Equal("Hans", Players.lsvPlayers.Items(1).SubItems(1).Text)
            ' Checks that the edit reached the database and not only the list.
            Assert.Equal("Hans", DataAccess.GetPlayerDT("SELECT * FROM Players WHERE LastName='Becker'")(0).FirstName)

            SelectOnly(Players.lsvPlayers, "Albers")
            ' The confirmation is the only window: this player has no results, so no database
            ' error follows.
            Assert.Equal("Löschen von Daten bestätigen", String.Join("|", WithDialogs(Sub() Players.btnDelete.PerformClick(), Confirm("Yes"))))
            Assert.Equal("Becker", ItemTexts(Players.lsvPlayers))
            Assert.Equal(1, DataAccess.GetPlayerDT("SELECT * FROM Players").Count)
            Assert.Equal("1 Spieler - 1 ausgewählt", Players.stb.Panels(0).Text)

            ' Once closed, the window opens again.
            Players.Close()
            ' After its window was closed, PlayerManager(False) makes a new one; Child finds it
            ' among the MDI children.
            Main.PlayerManager(False)
            Assert.NotNull(Child(Of frmPlayers)(Main))
        Finally
            ' Closing the main window in Finally also takes its child windows.
            Main.Close()
        End Try
    End Sub

    ''' <summary>
    ''' The 30th player may still be added; then "Neu" only shows the demo notice.
    ''' </summary>
    <Fact>
    Public Sub DemoKeepsAtMost30Players()
        NewDatabase()
        ' Adding 29 players directly makes the dialog's save the 30th, the last one the demo
        ' allows.
        For i As Integer = 1 To 29
            AddPlayer("Spieler" & i)
        Next
        Dim Players As New frmPlayers
        Try
            Players.Show()
            ' The first dialog saves, the reopened one is closed, so exactly two titles are
            ' expected.
            Dim Saved As Boolean = False
            Dim Titles As List(Of String) = WithDialogs(Sub() Players.btnNew.PerformClick(), _
                Answer(Sub(Edit As frmEditPlayer)
                           If Saved Then
                               Edit.btnClose.PerformClick()
                           Else
                               Saved = True
                               Edit.txtLastName.Text = "Dreißig"
                               Edit.btnSave.PerformClick()
                           End If
                       End Sub))
            Assert.Equal("Neuer Spieler|Neuer Spieler", String.Join("|", Titles))
            Assert.Equal(30, Players.lsvPlayers.Items.Count)

            ' At the limit, New shows the demo notice instead of the edit dialog; Answer closes it
            ' because it is not a frmEditPlayer.
            Titles = WithDialogs(Sub() Players.btnNew.PerformClick(), Answer(Sub(Edit As frmEditPlayer) Edit.btnClose.PerformClick()))
            Assert.Equal("Demo-Version", String.Join("|", Titles))
            ' The count stays at 30, so the notice added nothing.
            Assert.Equal(30, DataAccess.GetPlayerDT("SELECT * FROM Players").Count)
        Finally
            Players.Close()
        End Try
    End Sub

    ''' <summary>
    ''' "No" deletes nothing. A player still in a tourney is refused with the integrity message,
    ''' while the other selected player is deleted.
    ''' </summary>
    <Fact>
    Public Sub DeleteRefusesPlayerInTourney()
        NewDatabase()
        ' This player gets a result in a tourney below, so the database still refers to it when a
        ' delete is attempted.
        Dim InTourney As Guid = AddPlayer("Albers")
        AddPlayer("Becker")
        AddResult(AddTourney("Turnier"), InTourney)
        Dim Players As New frmPlayers
        Try
            Players.Show()
            SelectOnly(Players.lsvPlayers, "Becker")
            ' Answering No leaves both players listed.
            WithDialogs(Sub() Players.btnDelete.PerformClick(), Confirm("No"))
            Assert.Equal("Albers|Becker", ItemTexts(Players.lsvPlayers))

            ' Both players are selected, so one delete covers the player with a result and the one
            ' without.
            For Each Item As ListViewItem In Players.lsvPlayers.Items
                Item.Selected = True
            Next
            Dim Titles As List(Of String) = WithDialogs(Sub() Players.btnDelete.PerformClick(), Confirm("Yes"))
            ' One confirmation covers both; the "Datenbankfehler" box then comes for the player
            ' still in a tourney.
            Assert.Equal("Löschen von Daten bestätigen|Datenbankfehler", String.Join("|", Titles))
            Assert.Equal("Albers", ItemTexts(Players.lsvPlayers))
            ' The remaining row is the player with the result, so the refusal kept exactly that
            ' one.
            Assert.Equal(InTourney, DataAccess.GetPlayerDT("SELECT * FROM Players")(0).Player_GUID)
        Finally
            Players.Close()
        End Try
    End Sub

    ''' <summary>
    ''' A click on a column sorts by it ascending, a second click on the same column reverses.
    ''' </summary>
    <Fact>
    Public Sub ColumnClickSortsAndReverses()
        NewDatabase()
        ' The first names are chosen so that sorting by them (Anna, Bert, Hans) gives another
        ' order than sorting by last name.
        AddPlayer("Albers", "Hans")
        AddPlayer("Becker", "Anna")
        AddPlayer("Claasen", "Bert")
        Dim Players As New frmPlayers
        Try
            Players.Show()
            ClickColumn(Players.lsvPlayers, 1)
            Assert.Equal("Becker|Claasen|Albers", ItemTexts(Players.lsvPlayers))
            ' A second click on the same column reverses the order.
            ClickColumn(Players.lsvPlayers, 1)
            Assert.Equal("Albers|Claasen|Becker", ItemTexts(Players.lsvPlayers))
            ' Changing the column sorts ascending again, now by last name.
            ClickColumn(Players.lsvPlayers, 0)
            Assert.Equal("Albers|Becker|Claasen", ItemTexts(Players.lsvPlayers))
        Finally
            Players.Close()
        End Try
    End Sub

    ''' <summary>
    ''' The edit dialog shows the player; "Schließen" keeps him unchanged, an empty last name
    ''' can't be saved, and an unticked birthdate is stored as none.
    ''' </summary>
    <Fact>
    Public Sub EditPlayerSavesOnlyWithOkAndLastName()
        NewDatabase()
        AddPlayer("Albers", "Hans", New Date(1970, 2, 1))
        Dim Players As New frmPlayers
        Try
            Players.Show()
            Dim Shown As Boolean = False
            WithDialogs(Sub() Players.btnEdit.PerformClick(), _
                Answer(Sub(Edit As frmEditPlayer)
                    ' The dialog is gone after the call, so what it showed is checked inside:
                    ' first name, ticked birthdate and its value.
                    Shown = Edit.txtFirstName.Text = "Hans" AndAlso Edit.dtpBirthdate.Checked AndAlso Edit.dtpBirthdate.Value.Date = New Date(1970, 2, 1)
                    Edit.txtFirstName.Text = "Karl"
                    ' Closing after changing the text must leave the stored first name as it was.
                    Edit.btnClose.PerformClick()
                End Sub))
            Assert.True(Shown)
            Assert.Equal("Hans", DataAccess.GetPlayerDT("SELECT * FROM Players")(0).FirstName)

            Dim SaveWithoutName As Boolean = True
            WithDialogs(Sub() Players.btnEdit.PerformClick(), _
                Answer(Sub(Edit As frmEditPlayer)
                    Edit.txtLastName.Text = ""
                    ' Enabled is read while the last name is empty: the Save button must be off
                    ' then.
                    SaveWithoutName = Edit.btnSave.Enabled
                    Edit.txtLastName.Text = "Bauer"
                    ' Unticking the birthdate makes the save store NULL instead of a date.
                    Edit.dtpBirthdate.Checked = False
                    Edit.btnSave.PerformClick()
                End Sub))
            Assert.False(SaveWithoutName)
            Dim Row As dsSkatAs.PlayersRow = DataAccess.GetPlayerDT("SELECT * FROM Players")(0)
            Assert.Equal("Bauer", Row.LastName)
            Assert.True(Row.IsBirthdateNull)
        Finally
            Players.Close()
        End Try
    End Sub

#End Region

#Region " Spieler erfassen "

    ''' <summary>
    ''' A typed row and rows pasted from a spreadsheet (empty cells count as empty) are all saved
    ''' with OK, and the players window lists them.
    ''' </summary>
    <Fact>
    Public Sub PlayersInputJob()
        NewDatabase()
        ' The date is written in the current culture's short format, the way a spreadsheet would
        ' paste it.
        Dim Birthdate As String = New Date(1960, 2, 1).ToShortDateString
        ' Cells are split by tabs in the grid's column order: last name, first name, status,
        ' birthday, then further columns; the second line leaves status and birthday empty.
        Clipboard.SetText("Meier" & vbTab & "Karl" & vbTab & "Herr" & vbTab & Birthdate & vbCrLf & "Lange" & vbTab & "Eva" & vbTab & vbTab & vbTab & "eva@lange.de" & vbCrLf)
        Dim Players As New frmPlayers
        Try
            Players.Show()
            Dim Titles As List(Of String) = WithDialogs(Sub() Players.mnuPlayersInput.PerformClick(), _
                Answer(Sub(Input As frmPlayersInput)
                    ' The grid's DataTable is filled through its default view: AddNew and EndEdit
                    ' commit the row as typing in the grid would, running the same checks.
                    Dim Typed As DataRowView = InputRows(Input).DefaultView.AddNew()
                    Typed("Nachname") = "Neumann"
                    ' Typed in lower case; the stored value checked below is "Herr".
                    Typed("Status") = "herr"
                    Typed.EndEdit()
                    Input.btnPasteFromExcel.PerformClick()
                    Input.btnOK.PerformClick()
                End Sub))
            ' Only the input window appeared, so neither the typed nor the pasted rows raised an
            ' error box.
            Assert.Equal("Spieler erfassen", String.Join("|", Titles))
            ' All three rows were saved and show up sorted in the players window.
            Assert.Equal("Lange|Meier|Neumann", ItemTexts(Players.lsvPlayers))
            Dim Meier As dsSkatAs.PlayersRow = DataAccess.GetPlayerDT("SELECT * FROM Players WHERE LastName='Meier'")(0)
            Assert.Equal("Karl", Meier.FirstName)
            Assert.Equal(New Date(1960, 2, 1), Meier.Birthdate)
            Assert.Equal("Herr", DataAccess.GetPlayerDT("SELECT * FROM Players WHERE LastName='Neumann'")(0).Status)
            ' The empty birthday cell is stored as NULL.
            Assert.True(DataAccess.GetPlayerDT("SELECT * FROM Players WHERE LastName='Lange'")(0).IsBirthdateNull)
        Finally
            Players.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Wrong cells get their error, OK refuses while one is left, corrected cells lose it.
    ''' </summary>
    <Fact>
    Public Sub InputChecksMarkErrorsAndOkRefusesThem()
        NewDatabase()
        Dim Input As New frmPlayersInput
        Try
            Input.Show()
            Dim Row As DataRowView = InputRows(Input).DefaultView.AddNew()
            ' Each value breaks one rule: empty last name, 51 characters where 50 are allowed, a
            ' status other than Dame or Herr, a date in the future and an 11-character postcode
            ' where 10 are allowed.
            Row("Nachname") = ""
            Row("Vorname") = New String("x"c, 51)
            Row("Status") = "Frau"
            Row("Geburtstag") = Today.AddDays(1).ToShortDateString
            Row("PLZ") = "12345678901"
            ' EndEdit runs the checks, which set an error on each column that failed.
            Row.EndEdit()
            Assert.Equal("Der Nachname darf nicht leer sein.", Row.Row.GetColumnError("Nachname"))
            Assert.Equal("Der Vorname darf nicht länger als 50 Zeichen sein.", Row.Row.GetColumnError("Vorname"))
            Assert.Equal("Der Status darf nur ""Dame"" oder ""Herr"" enthalten oder leer bleiben.", Row.Row.GetColumnError("Status"))
            Assert.Equal("Sie haben kein gültiges Datum eingegeben oder das Datum liegt in der Zukunft.", Row.Row.GetColumnError("Geburtstag"))
            Assert.Equal("Die Postleitzahl darf nicht länger als 10 Zeichen sein.", Row.Row.GetColumnError("PLZ"))

            ' OK with errors left shows "Eingabefehler", which CloseWindow dismisses; nothing
            ' reaches the database.
            Assert.Equal("Eingabefehler", String.Join("|", WithDialogs(Sub() Input.btnOK.PerformClick(), AddressOf CloseWindow)))
            Assert.Equal(0, DataAccess.GetPlayerDT("SELECT * FROM Players").Count)

            ' BeginEdit reopens the row; the next EndEdit checks again and removes the errors of
            ' corrected cells.
            Row.BeginEdit()
            Row("Nachname") = "Neumann"
            Row("Vorname") = "Otto"
            ' Lower case is accepted and rewritten as "Dame".
            Row("Status") = "dame"
            ' A date given as year-month-day is accepted and rewritten in the culture's short
            ' format.
            Row("Geburtstag") = "1970-02-01"
            Row("PLZ") = "12345"
            Row.EndEdit()
            Assert.False(Row.Row.HasErrors)
            Assert.Equal("Dame", CStr(Row("Status")))
            Assert.Equal(New Date(1970, 2, 1).ToShortDateString, CStr(Row("Geburtstag")))

            ' Without errors OK shows no window and sets DialogResult OK; the birthdate is then
            ' stored.
            Input.btnOK.PerformClick()
            Assert.Equal(DialogResult.OK, Input.DialogResult)
            Assert.Equal(New Date(1970, 2, 1), DataAccess.GetPlayerDT("SELECT * FROM Players WHERE LastName='Neumann'")(0).Birthdate)
        Finally
            ' Dispose releases the form whether OK closed it or an assert failed earlier.
            Input.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' An empty clipboard pastes nothing. Pasting skips lines without a tab, marks a pasted row
    ''' without last name or with a birthday that is no date, and stops with a message at a line
    ''' with more cells than columns.
    ''' </summary>
    <Fact>
    Public Sub PasteSkipsLinesAndStopsAtTooManyColumns()
        ' No database is made: this test only fills the grid and never saves.
        Dim Input As New frmPlayersInput
        Try
            Input.Show()
            ' With an empty clipboard the paste runs outside WithDialogs, so it must add no row
            ' and open no window.
            Clipboard.Clear()
            Input.btnPasteFromExcel.PerformClick()
            Assert.Equal(0, InputRows(Input).Rows.Count)

            ' Line by line: the first becomes a clean row; the second has no tab and is skipped;
            ' the third gets the empty last name error; the fourth gets the birthday error; nine
            ' empty cells exceed the columns and stop the paste, so the last line is never added.
            Clipboard.SetText("Albers" & vbTab & "Hans" & vbLf & "ohne Tab" & vbLf & vbTab & "Eva" & vbLf & "Bauer" & vbTab & vbTab & vbTab & "kein Datum" & vbLf & _
                              String.Join(vbTab, New String(8) {}) & vbLf & "Zuletzt" & vbTab & "Otto")
            Assert.Equal("Einfügefehler", String.Join("|", WithDialogs(Sub() Input.btnPasteFromExcel.PerformClick(), AddressOf CloseWindow)))
            Dim Rows As DataTable = InputRows(Input)
            ' Three rows: from the first, third and fourth lines.
            Assert.Equal(3, Rows.Rows.Count)
            Assert.Equal("Albers", CStr(Rows.Rows(0)("Nachname")))
            ' GetColumnError gives an empty string when the column has no error.
            Assert.Equal("", Rows.Rows(0).GetColumnError(0))
            Assert.Equal("Der Nachname darf nicht leer sein.", Rows.Rows(1).GetColumnError(0))
            Assert.Equal("Sie haben kein gültiges Datum eingegeben oder das Datum liegt in der Zukunft.", Rows.Rows(2).GetColumnError(3))
        Finally
            Input.Dispose()
        End Try
    End Sub

#End Region

#Region " Hilfsmittel "

    ''' <summary>
    ''' The player's start in series 1 of the tourney.
    ''' </summary>
    Friend Shared Sub AddResult(ByVal Tourney_GUID As Guid, ByVal Player_GUID As Guid)
        ' Only the keys, series 1 and start number 1 are set; the other columns keep their
        ' defaults.
        Dim Results As New dsSkatAs.ResultsDataTable
        Dim Result As dsSkatAs.ResultsRow = Results.NewResultsRow
        Result.Result_GUID = Guid.NewGuid
        Result.Tourney_GUID = Tourney_GUID
        Result.Player_GUID = Player_GUID
        Result.Series = 1
        Result.StartNumber = 1
        Results.AddResultsRow(Result)
        ' Written at once, so the player is in a tourney before any window is opened.
        DataAccess.UpdateResultDT(Results)
    End Sub

    ''' <summary>
    ''' Fills a dialog of type T; any other window is closed, so that an unexpected message fails
    ''' the test through its title instead of blocking it.
    ''' </summary>
    Friend Shared Function Answer(Of T As Form)(ByVal Fill As Action(Of T)) As Action(Of Form)
        Return Sub(Window As Form)
                   If TypeOf Window Is T Then
                       Fill(DirectCast(Window, T))
                   Else
                       ' Any other window is closed so that WithDialogs carries on and records its
                       ' title.
                       Window.Close()
                   End If
               End Sub
    End Function

    ''' <summary>
    ''' Answers the question before deleting with that button and closes any other message.
    ''' </summary>
    Friend Shared Function Confirm(ByVal ButtonText As String) As Action(Of Form)
        Return Sub(Window As Form)
                   ' The question is recognised by its caption; Press then clicks the button with
                   ' the given text.
                   If Window.Text = "Löschen von Daten bestätigen" Then
                       Press(ButtonText)(Window)
                   Else
                       Window.Close()
                   End If
               End Sub
    End Function

    Friend Shared Sub CloseWindow(ByVal Window As Form)
        Window.Close()
    End Sub

    Friend Shared Function Child(Of T As Form)(ByVal Main As frmMain) As T
        ' Returns the first MDI child of type T, or Nothing when none is open.
        For Each Window As Form In Main.MdiChildren
            If TypeOf Window Is T Then Return DirectCast(Window, T)
        Next
        Return Nothing
    End Function

    Friend Shared Function ItemTexts(ByVal List As ListView) As String
        Dim Texts As New List(Of String)
        For Each Item As ListViewItem In List.Items
            Texts.Add(Item.Text)
        Next
        ' Joined with "|" so a whole list is compared in one assert.
        Return String.Join("|", Texts.ToArray)
    End Function

    Friend Shared Sub SelectOnly(ByVal List As ListView, ByVal Text As String)
        For Each Item As ListViewItem In List.Items
            ' Selected is set on each item, so earlier selections are cleared; items with equal
            ' text would all be selected.
            Item.Selected = (Item.Text = Text)
        Next
    End Sub

    ''' <summary>
    ''' What a click on a column header does: the list raises ColumnClick.
    ''' </summary>
    Friend Shared Sub ClickColumn(ByVal List As ListView, ByVal Column As Integer)
        ' OnColumnClick is protected, so it is called through reflection; it raises ColumnClick as
        ' a header click does, and the list's own handler does the sorting.
        GetType(ListView).GetMethod("OnColumnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance) _
            .Invoke(List, New Object() {New ColumnClickEventArgs(Column)})
    End Sub

    Private Shared Function InputRows(ByVal Input As frmPlayersInput) As DataTable
        ' The input grid is bound to a DataTable; DirectCast throws if its DataSource is anything
        ' else.
        Return DirectCast(Input.dgPlayers.DataSource, DataTable)
    End Function

#End Region

End Class
