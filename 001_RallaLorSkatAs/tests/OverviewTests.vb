Imports System.Reflection

''' <summary>
''' The overview (frmOverview, job 15): tourney list, tree and the results of each node, driven
''' through the window's own controls.
''' </summary>
Public Class OverviewTests
    Inherits SkatAsTest

#Region " Daten "

    Private Shared ReadOnly Names As String() = {"Albers", "Becker", "Claasen", "Dietrich", "Engel", "Fuchs"}

    ''' <summary>
    ''' Seats(s)(p) = table, position and total of player p in series s + 1; position 1 writes.
    ''' Totals: Albers 150, Becker 150, Dietrich 145, Claasen 100, Engel 90, Fuchs 40.
    ''' </summary>
    Private Shared ReadOnly Seats As Integer()()() = { _
        New Integer()() {New Integer() {1, 1, 100}, New Integer() {1, 2, 80}, New Integer() {1, 3, 60}, New Integer() {2, 1, 90}, New Integer() {2, 2, 70}, New Integer() {2, 3, 30}}, _
        New Integer()() {New Integer() {1, 1, 50}, New Integer() {1, 3, 70}, New Integer() {2, 2, 40}, New Integer() {1, 2, 55}, New Integer() {2, 1, 20}, New Integer() {2, 3, 10}}}

    ''' <summary>
    ''' A new database with one tourney of six players in two series at two tables of three. In
    ''' series 2 only the writers have Writer set, as frmTourney's seating by points leaves it.
    ''' </summary>
    Private Sub NewTourney()
        NewDatabase()
        Dim Tourneys As New dsSkatAs.TourneysDataTable
        Dim Tourney_GUID As Guid = Tourneys.AddTourneysRow(Guid.NewGuid, "Herbstturnier", "", New Date(2024, 10, 12), "Kiel", -1).Tourney_GUID
        DataAccess.UpdateTourneyDT(Tourneys)

        Dim Players As New dsSkatAs.PlayersDataTable
        Dim Results As New dsSkatAs.ResultsDataTable
        For p As Integer = 0 To Names.Length - 1
            Dim Player_GUID As Guid = Players.AddPlayersRow(Guid.NewGuid, "Hans", Names(p), "", Date.Today, "", "", "", "").Player_GUID
            For s As Integer = 0 To Seats.Length - 1
                Dim Seat As Integer() = Seats(s)(p)
                Dim Row As dsSkatAs.ResultsRow = Results.AddResultsRow(Guid.NewGuid, Tourney_GUID, Player_GUID, s + 1, p + 1, Seat(0), CByte(Seat(1)), 1, 0, Seat(2) - 50, Seat(2), Seat(1) = 1)
                If s = 1 AndAlso Seat(1) <> 1 Then Row.SetWriterNull()
            Next
        Next
        DataAccess.UpdatePlayerDT(Players)
        DataAccess.UpdateResultDT(Results)
    End Sub

#End Region

    ''' <summary>
    ''' Choosing the tourney builds the tree. The total lists every player's sums, places follow
    ''' the totals and equal totals get places of their own, one after the other. Printing is
    ''' offered for the total but not for a player.
    ''' </summary>
    <Fact>
    Public Sub TreeAndTotalOfATourney()
        NewTourney()
        Dim Overview As New frmOverview
        Overview.Show()
        Try
            Assert.Equal(New String() {"Herbstturnier", New Date(2024, 10, 12).ToShortDateString}, SubItemTexts(Overview.lsvTourney.Items(0)))
            Overview.lsvTourney.Items(0).Selected = True
            RaiseClick(Overview.lsvTourney)

            Dim Root As TreeNode = Overview.trvShow.Nodes(0)
            Assert.Equal("Gesamtübersicht", Root.Text)
            Assert.Equal(New String() {"Teilnehmer (6)", "Serie 1", "Serie 2"}, NodeTexts(Root))
            Assert.Equal("Albers, Hans|Becker, Hans|Claasen, Hans|Dietrich, Hans|Engel, Hans|Fuchs, Hans", String.Join("|", NodeTexts(Root.Nodes(0))))
            Assert.Equal(New String() {"Tisch 1", "Tisch 2"}, NodeTexts(Root.Nodes(2)))

            ' Platz, Name, Gew., Ergebnis, Schreiber
            Dim Rows As List(Of String()) = Choose(Overview, Root)
            Assert.True(Overview.btnPrint.Enabled)
            Assert.Equal(6, Rows.Count)
            Assert.Equal(New String() {"1", "2", "150", "150"}, New String() {Rows(0)(1), Rows(1)(1), Rows(0)(9), Rows(1)(9)})
            Assert.Contains("Albers", Rows(0)(2) & Rows(1)(2))
            Assert.Contains("Becker", Rows(0)(2) & Rows(1)(2))
            Assert.Equal(New String() {"3", "Dietrich", "2", "145"}, Pick(Rows(2), 1, 2, 6, 9))
            Assert.Equal(New String() {"6", "Fuchs", "2", "40", "Nein"}, Pick(Rows(5), 1, 2, 6, 9, 10))
            ' Ergebnis sorts as numbers: 40 and 90 before 100.
            PlayersTests.ClickColumn(Overview.lsvResults, 9)
            Assert.Equal(New String() {"40", "90", "100"}, New String() {Overview.lsvResults.Items(0).SubItems(9).Text, Overview.lsvResults.Items(1).SubItems(9).Text, Overview.lsvResults.Items(2).SubItems(9).Text})

            Choose(Overview, Root.Nodes(0).Nodes(0))
            Assert.False(Overview.btnPrint.Enabled)
        Finally
            Overview.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Each node shows its own rows: a series and a player with table and position, a table with
    ''' the position only, the total with neither. Columns hidden by the last view come back when
    ''' the window opens again.
    ''' </summary>
    <Fact>
    Public Sub EachNodeShowsItsRowsAndColumns()
        NewTourney()
        Dim Overview As New frmOverview
        Overview.Show()
        Overview.lsvTourney.Items(0).Selected = True
        RaiseClick(Overview.lsvTourney)
        Dim Root As TreeNode = Overview.trvShow.Nodes(0)
        Dim Tisch As ColumnHeader = Overview.lsvResults.Columns(4), Pos As ColumnHeader = Overview.lsvResults.Columns(5)

        ' Platz, Name, Tisch, Pos., Ergebnis, Schreiber
        Dim Rows As List(Of String()) = Choose(Overview, Root.Nodes(2))
        Assert.Equal(New String() {"2", ""}, New String() {Overview.txtSeries.Text, Overview.txtTable.Text})
        Assert.True(Tisch.Width > 0 AndAlso Pos.Width > 0)
        Assert.Equal(6, Rows.Count)
        Assert.Equal(New String() {"1", "Becker", "1", "3", "70", "Nein"}, Pick(Rows(0), 1, 2, 4, 5, 9, 10))
        Assert.Equal(New String() {"3", "Albers", "1", "1", "50", "Ja"}, Pick(Rows(2), 1, 2, 4, 5, 9, 10))

        Rows = Choose(Overview, Root.Nodes(1).Nodes(1))
        Assert.Equal(New String() {"1", "2"}, New String() {Overview.txtSeries.Text, Overview.txtTable.Text})
        Assert.True(Tisch.Width = 0 AndAlso Pos.Width > 0)
        Assert.Equal(3, Rows.Count)
        Assert.Equal(New String() {"Dietrich", "1", "Engel", "2", "Fuchs", "3"}, New String() {Rows(0)(2), Rows(0)(5), Rows(1)(2), Rows(1)(5), Rows(2)(2), Rows(2)(5)})

        Rows = Choose(Overview, Root.Nodes(0).Nodes(1))
        Assert.Equal(New String() {"", ""}, New String() {Overview.txtSeries.Text, Overview.txtTable.Text})
        Assert.True(Tisch.Width > 0 AndAlso Pos.Width > 0)
        Assert.Equal(New String() {"1", "80", "2", "70"}, New String() {Rows(0)(1), Rows(0)(9), Rows(1)(1), Rows(1)(9)})

        Choose(Overview, Root)
        Assert.True(Tisch.Width = 0 AndAlso Pos.Width = 0)
        Overview.Close()

        Overview = New frmOverview
        Overview.Show()
        Assert.True(Overview.lsvResults.Columns(4).Width > 0 AndAlso Overview.lsvResults.Columns(5).Width > 0)
        Overview.Close()
    End Sub

#Region " Hilfsmittel "

    ''' <summary>
    ''' Raises a control's Click as a mouse click does.
    ''' </summary>
    Friend Shared Sub RaiseClick(ByVal Control As Control)
        GetType(Control).GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Control, New Object() {EventArgs.Empty})
    End Sub

    ''' <summary>
    ''' Selects the node and clicks the tree; returns the texts of the result rows.
    ''' </summary>
    Private Shared Function Choose(ByVal Overview As frmOverview, ByVal Node As TreeNode) As List(Of String())
        Overview.trvShow.SelectedNode = Node
        RaiseClick(Overview.trvShow)
        Dim Rows As New List(Of String())
        For Each Item As ListViewItem In Overview.lsvResults.Items
            Rows.Add(SubItemTexts(Item))
        Next
        Return Rows
    End Function

    Private Shared Function NodeTexts(ByVal Node As TreeNode) As String()
        Dim Result As New List(Of String)
        For Each Child As TreeNode In Node.Nodes
            Result.Add(Child.Text)
        Next
        Return Result.ToArray
    End Function

    Private Shared Function Pick(ByVal Row As String(), ByVal ParamArray Columns As Integer()) As String()
        Dim Result As New List(Of String)
        For Each Column As Integer In Columns
            Result.Add(Row(Column))
        Next
        Return Result.ToArray
    End Function

#End Region

End Class
