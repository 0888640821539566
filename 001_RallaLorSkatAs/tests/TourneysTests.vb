''' <summary>
''' Tourneys (frmTourneys with frmEditTourney), each test on a new database; the demo limits are
''' in force.
''' </summary>
Public Class TourneysTests
    Inherits SkatAsTest

    <Fact>
    Public Sub TourneysJob()
        NewDatabase()
        Settings.ShowStartUp = False
        Dim Main As New frmMain
        Try
            Main.Show()
            ' Calling TourneyManager with True is expected to open the new-tourney dialog right
            ' away; its only title is "Neues Turnier".
            Dim Titles As List(Of String) = WithDialogs(Sub() Main.TourneyManager(True), _
                PlayersTests.Answer(Sub(Edit As frmEditTourney)
                    Edit.txtName.Text = "Osterturnier"
                    Edit.txtRemark.Text = "Offen"
                    Edit.txtLocation.Text = "Berlin"
                    ' The date is only taken when its picker is checked. EditKeepsAMissingDate
                    ' covers the unchecked case.
                    Edit.dtpTourneyDate.Checked = True
                    Edit.dtpTourneyDate.Value = New Date(2008, 3, 23)
                    Edit.btnSave.PerformClick()
                End Sub))
            Assert.Equal("Neues Turnier", String.Join("|", Titles))
            Dim Tourneys As frmTourneys = PlayersTests.Child(Of frmTourneys)(Main)
            ' The columns are name, remark, location and the short date. Building the date through
            ' ToShortDateString makes the expectation follow the current culture.
            Assert.Equal("Osterturnier|Offen|Berlin|" & New Date(2008, 3, 23).ToShortDateString, String.Join("|", SubItemTexts(Tourneys.lsvTourney.Items(0))))
            Assert.Equal("1 Turnier - 1 ausgewählt", Tourneys.stb.Panels(0).Text)

            ' The list's single item is the selected one, as the status bar text above confirms,
            ' so the edit applies to it.
            WithDialogs(Sub() Tourneys.btnEdit.PerformClick(), _
                PlayersTests.Answer(Sub(Edit As frmEditTourney)
                    Edit.txtName.Text = "Pfingstturnier"
                    Edit.btnSave.PerformClick()
                End Sub))
            Assert.Equal("Pfingstturnier", PlayersTests.ItemTexts(Tourneys.lsvTourney))

            Tourneys.btnOpen.PerformClick()
            ' Opening a tourney is expected to add frmTourney to Main as a child window, titled
            ' with the tourney's name.
            Dim Opened As frmTourney = PlayersTests.Child(Of frmTourney)(Main)
            Assert.Equal("Turnier: Pfingstturnier", Opened.Text)
            Opened.Close()

            ' The item's Tag carries the tourney GUID, which is used here to attach a result row
            ' so the delete also covers results.
            Dim Tourney_GUID As Guid = DirectCast(Tourneys.lsvTourney.Items(0).Tag, Guid)
            PlayersTests.AddResult(Tourney_GUID, AddPlayer("Albers"))
            Assert.Equal("Löschen von Daten bestätigen", String.Join("|", WithDialogs(Sub() Tourneys.btnDelete.PerformClick(), PlayersTests.Confirm("Yes"))))
            Assert.Equal(0, Tourneys.lsvTourney.Items.Count)
            ' Deleting must clear both the tourney and its result rows from the database, not just
            ' the list.
            Assert.Equal(0, DataAccess.GetTourneyDT("SELECT * FROM Tourneys").Count)
            Assert.Equal(0, DataAccess.GetResultDT("SELECT * FROM Results").Count)

            ' Once closed, the window opens again.
            Tourneys.Close()
            ' After the first frmTourneys is closed, the manager must create a new child window
            ' instead of reusing the closed one.
            Main.TourneyManager(False)
            Assert.NotNull(PlayersTests.Child(Of frmTourneys)(Main))
        Finally
            Main.Close()
        End Try
    End Sub

    ''' <summary>
    ''' The second tourney may still be added; then "Neu" only shows the demo notice.
    ''' </summary>
    <Fact>
    Public Sub DemoKeepsAtMost2Tourneys()
        NewDatabase()
        ' One tourney already exists, so the next "Neu" adds the second one.
        AddTourney("Eins")
        Dim Tourneys As New frmTourneys
        Try
            Tourneys.Show()
            Dim Titles As List(Of String) = WithDialogs(Sub() Tourneys.btnNew.PerformClick(), _
                PlayersTests.Answer(Sub(Edit As frmEditTourney)
                    Edit.txtName.Text = "Zwei"
                    Edit.btnSave.PerformClick()
                End Sub))
            ' The third "Neu" only shows the demo notice, which CloseWindow dismisses. The
            ' database keeps two tourneys.
            Titles.AddRange(WithDialogs(Sub() Tourneys.btnNew.PerformClick(), AddressOf PlayersTests.CloseWindow))
            Assert.Equal("Neues Turnier|Demo-Version", String.Join("|", Titles))
            Assert.Equal(2, DataAccess.GetTourneyDT("SELECT * FROM Tourneys").Count)
        Finally
            Tourneys.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Save stays off without a name; closing the dialog adds no tourney.
    ''' </summary>
    <Fact>
    Public Sub NewTourneyNeedsNameAndCloseAddsNone()
        NewDatabase()
        Dim Tourneys As New frmTourneys
        Try
            Tourneys.Show()
            Dim SaveWithoutName As Boolean = True
            WithDialogs(Sub() Tourneys.btnNew.PerformClick(), _
                PlayersTests.Answer(Sub(Edit As frmEditTourney)
                    ' The name is typed and then cleared, so btnSave is read after the text has
                    ' changed back to empty.
                    Edit.txtName.Text = "Name"
                    Edit.txtName.Text = ""
                    SaveWithoutName = Edit.btnSave.Enabled
                    ' A valid name is entered again but the dialog is closed, so nothing may be
                    ' stored.
                    Edit.txtName.Text = "Name"
                    Edit.btnClose.PerformClick()
                End Sub))
            Assert.False(SaveWithoutName)
            Assert.Equal(0, Tourneys.lsvTourney.Items.Count)
            Assert.Equal(0, DataAccess.GetTourneyDT("SELECT * FROM Tourneys").Count)
        Finally
            Tourneys.Close()
        End Try
    End Sub

    ''' <summary>
    ''' OK on a tourney without a date, edited after a dated one, keeps it without a date.
    ''' </summary>
    <Fact>
    Public Sub EditKeepsAMissingDate()
        NewDatabase()
        AddTourney("Datiert", New Date(2008, 3, 1))
        AddTourney("Ohne")
        Dim Tourneys As New frmTourneys
        Try
            Tourneys.Show()
            ' Both tourneys are selected for one edit click, and the handler presses Save without
            ' changing anything.
            For Each Item As ListViewItem In Tourneys.lsvTourney.Items
                Item.Selected = True
            Next
            WithDialogs(Sub() Tourneys.btnEdit.PerformClick(), PlayersTests.Answer(Sub(Edit As frmEditTourney) Edit.btnSave.PerformClick()))
            Assert.True(DataAccess.GetTourneyDT("SELECT * FROM Tourneys WHERE Name='Ohne'")(0).IsTourneyDateNull)
        Finally
            Tourneys.Close()
        End Try
    End Sub

    ''' <summary>
    ''' "No" deletes nothing; "Yes" deletes the selected tourney and its results, not the others'.
    ''' </summary>
    <Fact>
    Public Sub DeleteRemovesOnlySelectedTourneyWithItsResults()
        NewDatabase()
        Dim Player As Guid = AddPlayer("Albers")
        Dim Kept As Guid = AddTourney("Bleibt")
        ' Both tourneys share one player and have one result each, so the check at the end can
        ' tell whose result survived.
        PlayersTests.AddResult(Kept, Player)
        PlayersTests.AddResult(AddTourney("Weg"), Player)
        Dim Tourneys As New frmTourneys
        Try
            Tourneys.Show()
            PlayersTests.SelectOnly(Tourneys.lsvTourney, "Weg")
            ' "No" must leave both tourneys and both results in place.
            WithDialogs(Sub() Tourneys.btnDelete.PerformClick(), PlayersTests.Confirm("No"))
            Assert.Equal(2, Tourneys.lsvTourney.Items.Count)
            Assert.Equal(2, DataAccess.GetResultDT("SELECT * FROM Results").Count)

            PlayersTests.SelectOnly(Tourneys.lsvTourney, "Weg")
            Assert.Equal("Löschen von Daten bestätigen", String.Join("|", WithDialogs(Sub() Tourneys.btnDelete.PerformClick(), PlayersTests.Confirm("Yes"))))
            Assert.Equal("Bleibt", PlayersTests.ItemTexts(Tourneys.lsvTourney))
            Dim Results As dsSkatAs.ResultsDataTable = DataAccess.GetResultDT("SELECT * FROM Results")
            Assert.Equal(1, Results.Count)
            ' The remaining result belongs to the kept tourney.
            Assert.Equal(Kept, Results(0).Tourney_GUID)
        Finally
            Tourneys.Close()
        End Try
    End Sub

    ''' <summary>
    ''' The list comes newest first; a click on a column sorts by it descending, a second click
    ''' reverses.
    ''' </summary>
    <Fact>
    Public Sub ColumnClickSortsAndReverses()
        NewDatabase()
        AddTourney("Anfang", New Date(2008, 3, 1))
        AddTourney("Mitte", New Date(2007, 3, 1))
        AddTourney("Ende", New Date(2009, 3, 1))
        Dim Tourneys As New frmTourneys
        Try
            Tourneys.Show()
            ' Newest first by date: Ende (2009), then Anfang (2008), then Mitte (2007).
            Assert.Equal("Ende|Anfang|Mitte", PlayersTests.ItemTexts(Tourneys.lsvTourney))
            PlayersTests.ClickColumn(Tourneys.lsvTourney, 0)
            ' The first click on column 0 sorts the names descending, M before E before A. The
            ' second click reverses this to ascending order.
            Assert.Equal("Mitte|Ende|Anfang", PlayersTests.ItemTexts(Tourneys.lsvTourney))
            PlayersTests.ClickColumn(Tourneys.lsvTourney, 0)
            Assert.Equal("Anfang|Ende|Mitte", PlayersTests.ItemTexts(Tourneys.lsvTourney))
        Finally
            Tourneys.Close()
        End Try
    End Sub

End Class
