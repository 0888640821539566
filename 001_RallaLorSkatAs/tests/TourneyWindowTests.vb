''' <summary>
''' The tourney window (job 8), its random seating and seating by points (job 10), a new series
''' (job 11) and the results of a table (job 12), driven through frmTourney's own controls.
''' </summary>
Public Class TourneyWindowTests
    Inherits SkatAsTest

#Region " Daten "

    ''' <summary>
    ''' Set by NewTourney and read by AddSeries and OpenTourney, so every test calls NewTourney
    ''' before either of them.
    ''' </summary>
    Private Tourney As dsSkatAs.TourneysRow
    ''' <summary>
    ''' Player GUIDs in creation order: index i is "Spieler" i + 1. AddSeries, the seating arrays
    ''' and the expected seatings all refer to players by this index, so it is cleared before each
    ''' new tourney's players are added.
    ''' </summary>
    Private Players As New List(Of Guid)

    ''' <summary>
    ''' A new database with one tourney and PlayerCount players ("Spieler 01", ...), none of them a
    ''' participant yet.
    ''' </summary>
    Private Sub NewTourney(ByVal PlayerCount As Integer, Optional ByVal QuadTables As Integer = -1)
        ' The tourney and its players are written only after NewDatabase, so each test's database
        ' holds just this one tourney. That is why Results can read the Results table without
        ' filtering by tourney.
        NewDatabase()
        Dim Tourneys As New dsSkatAs.TourneysDataTable
        Tourney = Tourneys.NewTourneysRow
        Tourney.Tourney_GUID = Guid.NewGuid
        Tourney.Name = "Testturnier"
        Tourney.Remark = ""
        Tourney.Location = ""
        ' Passed through unchanged. The default -1 is used by every test except
        ' RandomSeatingFillsTablesOfFourAndThree, which passes 1.
        Tourney.QuadTables = QuadTables
        Tourneys.AddTourneysRow(Tourney)
        DataAccess.UpdateTourneyDT(Tourneys)

        Dim PlayerDT As New dsSkatAs.PlayersDataTable
        Players.Clear()
        For i As Integer = 1 To PlayerCount
            Dim Player As dsSkatAs.PlayersRow = PlayerDT.NewPlayersRow
            Player.Player_GUID = Guid.NewGuid
            ' The two-digit number keeps the names in index order, and the list view expectations
            ' quote them as "Spieler 01, Hans" and so on.
            Player.LastName = "Spieler " & i.ToString("00")
            Player.FirstName = "Hans"
            PlayerDT.AddPlayersRow(Player)
            Players.Add(Player.Player_GUID)
        Next
        DataAccess.UpdatePlayerDT(PlayerDT)
    End Sub

    ''' <summary>
    ''' Adds a series of the first Count players. Tables(t) lists the players (their index) at table
    ''' t + 1 by position; Nothing leaves them unseated. Totals(i) is player i's total; players beyond
    ''' Totals have none.
    ''' </summary>
    Private Sub AddSeries(ByVal Series As Integer, ByVal Count As Integer, ByVal Tables As Integer()(), Optional ByVal Totals As Integer() = Nothing)
        Dim ResultDT As New dsSkatAs.ResultsDataTable
        ' Only players 0 to Count - 1 get a result row for this series. Players from Count onwards
        ' have no row, so they are not participants of this series.
        For i As Integer = 0 To Count - 1
            Dim Row As dsSkatAs.ResultsRow = ResultDT.NewResultsRow
            Row.Result_GUID = Guid.NewGuid
            Row.Tourney_GUID = Tourney.Tourney_GUID
            Row.Player_GUID = Players(i)
            Row.Series = Series
            If Tables IsNot Nothing Then
                ' The loop has no early exit, so a player listed at two tables ends up at the
                ' later one. A player listed at none keeps TableNumber, TablePosition and Writer
                ' unset.
                For t As Integer = 0 To Tables.Length - 1
                    ' IndexOf is 0-based and the stored position is 1-based. In SevenSeated,
                    ' player 5 is found at index 1 of table index 1, which gives TableNumber 2,
                    ' TablePosition 2 and no writer.
                    Dim Position As Integer = Array.IndexOf(Tables(t), i)
                    If Position >= 0 Then
                        Row.TableNumber = t + 1
                        Row.TablePosition = CByte(Position + 1)
                        Row.Writer = (Position = 0)
                    End If
                Next
            End If
            ' Totals are matched by player index, and only up to Totals.Length. In
            ' WindowShowsSeriesTablesPointsAndProgress, four totals with seven players give totals
            ' to table 1 alone, so table 2's points stay empty.
            If Totals IsNot Nothing AndAlso i < Totals.Length Then Row.TotalPoints = Totals(i)
            ResultDT.AddResultsRow(Row)
        Next
        DataAccess.UpdateResultDT(ResultDT)
    End Sub

    ''' <summary>
    ''' Three tables: four players, then two tables of three.
    ''' </summary>
    Private Shared ReadOnly TenSeated As Integer()() = {New Integer() {0, 1, 2, 3}, New Integer() {4, 5, 6}, New Integer() {7, 8, 9}}
    ''' <summary>
    ''' Players 0 to 3 sit at a table of four and players 4 to 6 at a table of three. This covers
    ''' all seven players of the seven-player tests.
    ''' </summary>
    Private Shared ReadOnly SevenSeated As Integer()() = {New Integer() {0, 1, 2, 3}, New Integer() {4, 5, 6}}

    Private Function Results(ByVal Series As Integer) As List(Of dsSkatAs.ResultsRow)
        Dim Rows As New List(Of dsSkatAs.ResultsRow)
        ' Reads every result of the database sorted by table and position, then keeps one series
        ' in code. A caller's index 0 is therefore the first seat in that order, as
        ' NewSeriesIsSeatedAutomatically relies on.
        For Each Row As dsSkatAs.ResultsRow In DataAccess.GetResultDT("SELECT * FROM Results ORDER BY TableNumber, TablePosition").Rows
            If Row.Series = Series Then Rows.Add(Row)
        Next
        Return Rows
    End Function

    ''' <summary>
    ''' The window as frmTourneys opens it.
    ''' </summary>
    Private Function OpenTourney() As frmTourney
        Dim Window As New frmTourney
        Window.Show(Tourney)
        Return Window
    End Function

    ''' <summary>
    ''' Walks only the window's top-level controls and takes panel index 1 of the first
    ''' ProgressStatusBar found. If no such bar exists it returns Nothing.
    ''' </summary>
    Private Shared Function Progress(ByVal Window As frmTourney) As ProgressPanel
        For Each Control As Control In Window.Controls
            If TypeOf Control Is ProgressStatusBar Then Return CType(CType(Control, ProgressStatusBar).Panels(1), ProgressPanel)
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' Every participant has exactly one seat: tables 1 to Fours of four, then Threes tables of
    ''' three, and the player at position 1 is the table's writer.
    ''' </summary>
    Private Shared Sub AssertSeating(ByVal Rows As List(Of dsSkatAs.ResultsRow), ByVal Fours As Integer, ByVal Threes As Integer)
        ' Builds one "table/position" string per seat. For example, Fours 1 and Threes 2 give 1/1
        ' to 1/4, 2/1 to 2/3 and 3/1 to 3/3, which is ten seats.
        Dim Expected As New List(Of String)
        For Table As Integer = 1 To Fours + Threes
            For Position As Integer = 1 To If(Table <= Fours, 4, 3)
                Expected.Add(Table & "/" & Position)
            Next
        Next
        Dim Seats As New List(Of String)
        For Each Row As dsSkatAs.ResultsRow In Rows
            Seats.Add(Row.TableNumber & "/" & Row.TablePosition)
            ' Each row is checked for the writer rule while its seat is collected.
            Assert.Equal(Row.TablePosition = 1, Row.Writer)
        Next
        ' Both lists are sorted before they are compared, so row order does not matter. A
        ' duplicated, missing or extra seat still makes the lists differ.
        Seats.Sort()
        Expected.Sort()
        Assert.Equal(Expected, Seats)
    End Sub

#End Region

#Region " Turnierfenster (Job 8) "

    <Fact>
    Public Sub WindowShowsSeriesTablesPointsAndProgress()
        NewTourney(7)
        ' Seven players are seated as SevenSeated, and only table 1 (players 0 to 3) gets totals.
        AddSeries(1, 7, SevenSeated, New Integer() {1330, 1110, 650, 380})
        Dim Window As frmTourney = OpenTourney()

        Assert.Equal(1, Window.cmbSeries.Items.Count)
        Assert.Equal("1", Window.cmbSeries.SelectedItem)
        Assert.Equal(2, Window.lsvSeries.Items.Count)
        Dim Table1 As ListViewItem = Window.lsvSeries.Items(0)
        ' The item's Tag holds the table number.
        Assert.Equal(1, Table1.Tag)
        ' Sub-items are an empty first column and the table number, then a name and a total for
        ' each seat.
        Assert.Equal(New String() {"", "1", "Spieler 01, Hans", "1330", "Spieler 02, Hans", "1110", "Spieler 03, Hans", "650", "Spieler 04, Hans", "380"}, SubItemTexts(Table1))
        ' A table with totals is expected to show image 0; table 2, without totals, is expected to
        ' show image 1.
        Assert.Equal(0, Table1.ImageIndex)
        Assert.Equal(New String() {"", "2", "Spieler 05, Hans", "", "Spieler 06, Hans", "", "Spieler 07, Hans", ""}, SubItemTexts(Window.lsvSeries.Items(1)))
        Assert.Equal(1, Window.lsvSeries.Items(1).ImageIndex)
        ' One of the two tables has results, which gives progress 1 of maximum 2.
        Assert.Equal(1, Progress(Window).Value)
        Assert.Equal(2, Progress(Window).Maximum)
        ' ein Ergebnis eingegeben: nur noch Ergebnisse und Drucken
        Assert.True(Window.btnEditResults.Enabled)
        Assert.False(Window.btnMembers.Enabled)
        Assert.False(Window.btnTablesAuto.Enabled)
        Assert.False(Window.btnNewSeries.Enabled)
        Window.Close()
    End Sub

    ''' <summary>
    ''' UpdateForm takes the first state that applies: complete, a result, seated, unseated but
    ''' seatable, new tourney.
    ''' </summary>
    <Theory>
    <InlineData("keine Teilnehmer", True, False, False, False)>
    <InlineData("ungültige Anzahl", True, False, False, False)>
    <InlineData("nicht gesetzt", True, True, False, False)>
    <InlineData("gesetzt", True, True, True, False)>
    <InlineData("zweite Serie nicht gesetzt", False, True, False, False)>
    <InlineData("komplett, erste Serie gewählt", False, False, True, False)>
    <InlineData("komplett, letzte Serie gewählt", False, False, True, True)>
    Public Sub ButtonsFollowTheSeriesState(ByVal State As String, ByVal Members As Boolean, ByVal Tables As Boolean, ByVal Edit As Boolean, ByVal NewSeries As Boolean)
        ' Totals cover all seven players, so in the states that use them both tables count as
        ' having results.
        Dim Totals As Integer() = {1, 2, 3, 4, 5, 6, 7}
        NewTourney(7)
        ' "keine Teilnehmer" falls through every case and adds no series at all.
        Select Case State
            Case "ungültige Anzahl"
                ' Five players cannot be split into tables of three and four, because 5 is neither
                ' 3, 4 nor a larger sum of them. Participants stay available, but seating does
                ' not.
                AddSeries(1, 5, Nothing)
            Case "nicht gesetzt"
                AddSeries(1, 7, Nothing)
            Case "gesetzt"
                AddSeries(1, 7, SevenSeated)
            Case "zweite Serie nicht gesetzt"
                AddSeries(1, 7, SevenSeated, Totals)
                AddSeries(2, 7, Nothing)
            Case "komplett, erste Serie gewählt", "komplett, letzte Serie gewählt"
                AddSeries(1, 7, SevenSeated, Totals)
                AddSeries(2, 7, SevenSeated, Totals)
        End Select
        Dim Window As frmTourney = OpenTourney()
        ' Every state except "komplett, erste Serie gewählt" selects the last series. That one
        ' case keeps the selection the window opened with, which its name takes to be the first
        ' series, so New Series stays off.
        If State <> "komplett, erste Serie gewählt" Then Window.cmbSeries.SelectedIndex = Window.cmbSeries.Items.Count - 1

        Assert.Equal(Members, Window.btnMembers.Enabled)
        Assert.Equal(Tables, Window.btnTablesAuto.Enabled)
        ' The manual seating button must follow the same rule as the automatic one, and printing
        ' must follow results editing.
        Assert.Equal(Tables, Window.btnTablesMan.Enabled)
        Assert.Equal(Edit, Window.btnEditResults.Enabled)
        Assert.Equal(Edit, Window.btnPrintPlaylists.Enabled)
        Assert.Equal(NewSeries, Window.btnNewSeries.Enabled)
        Window.Close()
    End Sub

#End Region

#Region " Tischzuordnung (Job 10) "

    ''' <summary>
    ''' The participants button, then "No" to the seating question: random seating. A count that
    ''' can't be seated is refused first.
    ''' </summary>
    <Fact>
    Public Sub ParticipantsAreSeatedRandomly()
        NewTourney(12)
        Dim Window As frmTourney = OpenTourney()
        ' Counts how often frmMembers opens, so that the one handler can pick five players on the
        ' first click and seven on the second.
        Dim Pass As Integer = 0
        ' First five players (too few), then the other seven with no table of four chosen by hand.
        Dim Choose As Action(Of Form) = Sub(Dialog As Form)
                                            If TypeOf Dialog Is frmMembers Then
                                                Pass += 1
                                                With CType(Dialog, frmMembers)
                                                    ' Selects list indices 0 to 4 on pass 1 and 0 to 6
                                                    ' on pass 2. The selection is then moved over with
                                                    ' btnAdd before OK.
                                                    For i As Integer = 0 To If(Pass = 1, 4, 6)
                                                        .lsvPlayers.Items(i).Selected = True
                                                    Next
                                                    .btnAdd.PerformClick()
                                                    If Pass = 2 Then
                                                        ' Sets zero tables of four by hand. The resulting
                                                        ' four tables of three show that the count chosen
                                                        ' here is the one used for seating.
                                                        .chkManuellVierer.Checked = True
                                                        .numAnzahlViererManuell.Value = 0
                                                    End If
                                                    .btnOK.PerformClick()
                                                End With
                                            ElseIf Dialog.Text = "Tischzuordnung" Then
                                                ' "No" to the seating question chooses random
                                                ' seating. Any other dialog, such as the refusal
                                                ' notice, is acknowledged with OK.
                                                Press("No")(Dialog)
                                            Else
                                                Press("OK")(Dialog)
                                            End If
                                        End Sub

        ' The first click ends with the "Teilnehmerauswahl" notice instead of the seating
        ' question. No table appears afterwards.
        Assert.Equal(New String() {"Teilnehmer wählen", "Teilnehmerauswahl"}, WithDialogs(AddressOf Window.btnMembers.PerformClick, Choose).ToArray)
        Assert.Empty(Window.lsvSeries.Items)
        ' The second click reaches the seating question. Together the two passes give 5 + 7 = 12
        ' participants, which makes 0 tables of four and 4 of three.
        Assert.Equal(New String() {"Teilnehmer wählen", "Tischzuordnung"}, WithDialogs(AddressOf Window.btnMembers.PerformClick, Choose).ToArray)

        ' The number of tables of four just chosen counts, not the one the window opened with.
        AssertSeating(Results(1), 0, 4)
        Assert.Equal(4, Window.lsvSeries.Items.Count)
        Assert.True(Window.btnEditResults.Enabled)
        Window.Close()
    End Sub

    ''' <summary>
    ''' The tourney's number of four-player tables (QuadTables) decides the tables.
    ''' </summary>
    <Fact>
    Public Sub RandomSeatingFillsTablesOfFourAndThree()
        ' With QuadTables 1, 13 players make one table of four plus three tables of three, since 4
        ' + 9 = 13.
        NewTourney(13, 1)
        AddSeries(1, 13, Nothing)
        Dim Window As frmTourney = OpenTourney()
        Assert.Equal("Zufällig zuordnen", Window.btnTablesAuto.Text)
        Window.btnTablesAuto.PerformClick()
        AssertSeating(Results(1), 1, 3)
        ' The series list shows one row per table.
        Assert.Equal(4, Window.lsvSeries.Items.Count)
        Window.Close()
    End Sub

    ''' <summary>
    ''' Series 2 seated by the totals of series 1: its writers head the tables, best first, and the
    ''' others fill the remaining seats, best first. With the option off the button seats randomly.
    ''' </summary>
    <Fact>
    Public Sub LaterSeriesIsSeatedByPoints()
        NewTourney(10)
        ' Series 1 totals by player index: the writers are player 0 with 500, player 4 with 1200
        ' and player 7 with 50.
        AddSeries(1, 10, TenSeated, New Integer() {500, 900, 100, 700, 1200, 300, 800, 50, 600, 400})
        AddSeries(2, 10, Nothing)
        Dim Window As frmTourney = OpenTourney()
        ' Index 1 is series 2, which has no seating yet.
        Window.cmbSeries.SelectedIndex = 1
        Try
            ' The setting is changed inside Try, and Finally restores its default so later tests
            ' see the normal value.
            Settings.TableAssignByPoints = False
            ' UpdateForm is called after each change of the setting, because the button text is
            ' only re-read there.
            Window.UpdateForm()
            Assert.Equal("Zufällig zuordnen", Window.btnTablesAuto.Text)
            Settings.TableAssignByPoints = True
            Window.UpdateForm()
            Assert.Equal("Automatisch zuordnen", Window.btnTablesAuto.Text)
            Window.btnTablesAuto.PerformClick()
        Finally
            Settings.TableAssignByPoints = CBool(Settings.GetDefault("TableAssignByPoints"))
        End Try

        ' The writers are ordered 4 (1200), 0 (500), 7 (50) and head tables 1 to 3. The rest, best
        ' first, are 1, 6, 3, 8, 9, 5, 2, and they fill table 1 seats 2 to 4, then table 2 seats 2
        ' and 3, then table 3 seats 2 and 3.
        Dim Expected As Integer()() = {New Integer() {4, 1, 6, 3}, New Integer() {0, 8, 9}, New Integer() {7, 5, 2}}
        For Each Row As dsSkatAs.ResultsRow In Results(2)
            ' Each saved row is looked up in Expected by its table and position, both converted to
            ' 0-based.
            Assert.Equal(Players(Expected(Row.TableNumber - 1)(Row.TablePosition - 1)), Row.Player_GUID)
        Next
        AssertSeating(Results(2), 1, 2)
        Window.Close()
    End Sub

#End Region

#Region " Neue Serie (Job 11) "

    ''' <summary>
    ''' "Yes" to the question seats the new series by points.
    ''' </summary>
    <Fact>
    Public Sub NewSeriesIsSeatedAutomatically()
        NewTourney(10)
        AddSeries(1, 10, TenSeated, New Integer() {500, 900, 100, 700, 1200, 300, 800, 50, 600, 400})
        Dim Window As frmTourney = OpenTourney()

        ' The only dialog is the seating question, and "Yes" answers it with seating by points.
        Assert.Equal(New String() {"Tischzuordnung"}, WithDialogs(AddressOf Window.btnNewSeries.PerformClick, Press("Yes")).ToArray)

        Assert.Equal(2, Window.cmbSeries.Items.Count)
        Assert.Equal("2", Window.cmbSeries.SelectedItem)
        ' Ten players give one table of four and two of three.
        AssertSeating(Results(2), 1, 2)
        ' The first seat of series 2 goes to player 4, the best writer of series 1 with 1200.
        Assert.Equal(Players(4), Results(2)(0).Player_GUID)
        Assert.Equal(3, Window.lsvSeries.Items.Count)
        Window.Close()
    End Sub

    ''' <summary>
    ''' In demo mode a third series is refused. "No" to the question opens the manual seating (here
    ''' cancelled), and the new series stays unseated.
    ''' </summary>
    <Fact>
    Public Sub DemoLimitOfTwoSeriesAndManualSeating()
        Dim Totals As Integer() = {1, 2, 3, 4, 5, 6, 7}
        NewTourney(7)
        AddSeries(1, 7, SevenSeated, Totals)
        AddSeries(2, 7, SevenSeated, Totals)
        Dim Window As frmTourney = OpenTourney()
        Window.cmbSeries.SelectedIndex = 1
        ' With two series already present, the click shows only the demo notice. The handler
        ' answers OK to that notice and Cancel to anything else.
        Assert.Equal(New String() {"Demo-Version"}, WithDialogs(AddressOf Window.btnNewSeries.PerformClick, Sub(Dialog As Form) Press(If(Dialog.Text = "Demo-Version", "OK", "Cancel"))(Dialog)).ToArray)
        Assert.Equal(2, Window.cmbSeries.Items.Count)
        ' No rows were written for a third series.
        Assert.Empty(Results(3))
        Window.Close()

        ' A fresh database with a single seated and scored series is used for the manual-seating
        ' half.
        NewTourney(7)
        AddSeries(1, 7, SevenSeated, Totals)
        Window = OpenTourney()
        Dim Manual As Action(Of Form) = Sub(Dialog As Form)
                                            If TypeOf Dialog Is frmTables Then
                                                ' The manual seating window is cancelled, while the
                                                ' seating question before it is answered "No".
                                                Press("Abbrechen")(Dialog)
                                            Else
                                                Press("No")(Dialog)
                                            End If
                                        End Sub
        Assert.Equal(New String() {"Tischzuordnung", "Spieler den Tischen zuordnen"}, WithDialogs(AddressOf Window.btnNewSeries.PerformClick, Manual).ToArray)
        ' The new series still gets a row for each of the seven participants, even though seating
        ' was cancelled.
        Assert.Equal(7, Results(2).Count)
        For Each Row As dsSkatAs.ResultsRow In Results(2)
            Assert.True(Row.IsTableNumberNull)
        Next
        ' An unseated series keeps manual seating enabled and results editing disabled.
        Assert.True(Window.btnTablesMan.Enabled)
        Assert.False(Window.btnEditResults.Enabled)
        Window.Close()
    End Sub

#End Region

#Region " Ergebnisse (Job 12) "

    ''' <summary>
    ''' Types Punkte, Gew. and Verl. of each player in turn into the results dialog, then presses
    ''' OK.
    ''' </summary>
    Private Shared Function Enter(ByVal ParamArray Values As String()) As Action(Of Form)
        Return Sub(Dialog As Form)
                   With CType(Dialog, frmEditResult)
                       ' Values fill these boxes in order: points, won and lost for player 1, then
                       ' player 2, and so on. Fewer than twelve values leave the later boxes as
                       ' they were, and more than twelve would run past this array.
                       Dim Boxes As TextBox() = {.txtPoints1, .txtWon1, .txtLost1, .txtPoints2, .txtWon2, .txtLost2, .txtPoints3, .txtWon3, .txtLost3, .txtPoints4, .txtWon4, .txtLost4}
                       For i As Integer = 0 To Values.Length - 1
                           Boxes(i).Text = Values(i)
                       Next
                       .btnOK.PerformClick()
                   End With
               End Sub
    End Function

    <Fact>
    Public Sub ResultsOfATableAreComputedAndSaved()
        NewTourney(4)
        AddSeries(1, 4, New Integer()() {New Integer() {0, 1, 2, 3}})
        Dim Window As frmTourney = OpenTourney()

        Assert.Equal(New String() {"Spielergebnisse eingeben"}, WithDialogs(AddressOf Window.btnEditResults.PerformClick, Enter("1000", "5", "2", "800", "3", "1", "500", "1", "3", "200", "0", "2")).ToArray)

        ' Punkte + (Gew. - Verl.) * 50 + von den anderen verlorene Spiele * 30 am Vierertisch
        Dim Saved As New List(Of String)
        For Each Row As dsSkatAs.ResultsRow In Results(1)
            Saved.Add(Row.Points & " " & Row.GamesWon & " " & Row.GamesLost & " " & Row.TotalPoints)
        Next
        ' Worked through: player 1 gets 1000 + 3 × 50 + (1 + 3 + 2) × 30 = 1330. Player 3 has lost
        ' more than won, so that term is 0, giving 500 + 0 + 5 × 30 = 650.
        Assert.Equal(New String() {"1000 5 2 1330", "800 3 1 1110", "500 1 3 650", "200 0 2 380"}, Saved.ToArray)
        Assert.Equal(New String() {"", "1", "Spieler 01, Hans", "1330", "Spieler 02, Hans", "1110", "Spieler 03, Hans", "650", "Spieler 04, Hans", "380"}, SubItemTexts(Window.lsvSeries.Items(0)))
        Assert.True(Window.btnNewSeries.Enabled)
        Window.Close()
    End Sub

    ''' <summary>
    ''' At a table of three a game lost by another counts 40; more games lost than won count 0; an
    ''' empty row stays without result. Cancel keeps the saved results; clearing removes them and
    ''' leaves the players' names.
    ''' </summary>
    <Fact>
    Public Sub ResultRulesCancelAndClear()
        NewTourney(7)
        ' Only table 1 (players 0 to 3) gets totals, so table 2 starts without results.
        AddSeries(1, 7, SevenSeated, New Integer() {1, 2, 3, 4})
        Dim Window As frmTourney = OpenTourney()
        ' Moving the selection from table 1 to table 2 makes the edit button open table 2.
        Window.lsvSeries.Items(0).Selected = False
        Window.lsvSeries.Items(1).Selected = True
        WithDialogs(AddressOf Window.btnEditResults.PerformClick, Enter("1000", "5", "2", "0", "1", "3"))
        Dim Totals As New List(Of String)
        For Each Row As dsSkatAs.ResultsRow In Results(1)
            If Row.TableNumber = 2 Then Totals.Add(If(Row.IsTotalPointsNull, "-", Row.TotalPoints.ToString))
        Next
        ' Player 4 gets 1000 + 3 × 50 + 3 × 40 = 1270. Player 5 has lost more than won, so 0 + 0 +
        ' 2 × 40 = 80. Player 6 was left empty and stays null.
        Assert.Equal(New String() {"1270", "80", "-"}, Totals.ToArray)

        Window.lsvSeries.Items(0).Selected = False
        Window.lsvSeries.Items(1).Selected = True
        WithDialogs(AddressOf Window.btnEditResults.PerformClick, Sub(Dialog As Form)
                                                                      CType(Dialog, frmEditResult).txtPoints1.Text = "5"
                                                                      Press("Abbrechen")(Dialog)
                                                                  End Sub)
        ' Sub-item 3 is the first seat's total. It is unchanged after editing a box and then
        ' pressing Abbrechen.
        Assert.Equal("1270", SubItemTexts(Window.lsvSeries.Items(1))(3))

        Dim Shown As String = Nothing
        Window.lsvSeries.Items(1).Selected = False
        Window.lsvSeries.Items(0).Selected = True
        WithDialogs(AddressOf Window.btnEditResults.PerformClick, Sub(Dialog As Form)
                                                                      With CType(Dialog, frmEditResult)
                                                                          .btnClear.PerformClick()
                                                                          ' Captured after Clear but before OK, to show what
                                                                          ' the dialog keeps: the names and TextBox21 remain,
                                                                          ' while both totals are empty.
                                                                          Shown = .txtName1.Text & "|" & .txtName4.Text & "|" & .TextBox21.Text & "|" & .txtTotal1.Text & .txtTotal4.Text
                                                                          .btnOK.PerformClick()
                                                                      End With
                                                                  End Sub)
        Assert.Equal("Spieler 01, Hans|Spieler 04, Hans|4|", Shown)
        For Each Row As dsSkatAs.ResultsRow In Results(1)
            ' After OK, every row of table 1 has lost its total.
            If Row.TableNumber = 1 Then Assert.True(Row.IsTotalPointsNull)
        Next
        Window.Close()
    End Sub

#End Region

End Class
