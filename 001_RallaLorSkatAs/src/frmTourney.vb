' Manages one tourney in a window: a series chooser lists series 1 to N, and picking a series
' loads its results into a list with one entry per table. FillTables recomputes the status flags
' from the loaded rows, and UpdateForm turns those flags into enabled buttons, menu items and a
' status text. Every action that changes data therefore ends by calling FillTables again. Series 1
' holds the player roster that each new series copies. Seats are assigned at random, by the
' previous series' points, or through a manual dialog. The form must be opened through Show,
' because Show sets the tourney id and the status bar before the first load.
Option Explicit On 

Imports System.Data.SqlClient

Public Class frmTourney

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

#Region "Members"

    ''' <summary>
    ''' Id of the shown tourney, set in Show and used in every query and dialog call; it is empty
    ''' until Show runs.
    ''' </summary>
    Private Tourney_GUID As System.Guid
    ''' <summary>
    ''' Set by FillTables when series 1 is shown; NewSeries is set instead for any later series, so
    ''' exactly one of the two is True after a load.
    ''' </summary>
    Private NewTourney As Boolean = False
    Private NewSeries As Boolean = False
    ''' <summary>
    ''' True when GetVierer accepts the number of loaded rows together with ViererManuell, that is,
    ''' when it does not return -1.
    ''' </summary>
    Private ValidMemberCount As Boolean = False
    ''' <summary>
    ''' False when any loaded row has no table position or the series has no rows at all, meaning
    ''' seating is not finished; EditResults does nothing while it is False.
    ''' </summary>
    Private TablesOK As Boolean = True
    Private AtLeastOneResult As Boolean = False
    ''' <summary>
    ''' Starts True but is recomputed on each FillTables; it stays True only if every row is seated
    ''' and has total points.
    ''' </summary>
    Private SeriesComplete As Boolean = True
    ''' <summary>
    ''' Number of result rows in the shown series, i.e. players taking part, used in status texts
    ''' and the seating check in Members.
    ''' </summary>
    Private PlayersCount As Integer
    ''' <summary>
    ''' Number of tables of four taken from the tourney row, passed with the player count to
    ''' GetVierer and GetDreier.
    ''' </summary>
    Private ViererManuell As Integer
    ''' <summary>
    ''' Status bar created in Show: panel 0 holds the hint text, panel 1 the progress of the shown
    ''' series.
    ''' </summary>
    Private psb As ProgressStatusBar

#End Region
#Region "Visuelle Verbesserung"

    ''' <summary>
    ''' Shows the actions that fit the current flags. The first group sets the auto-assign wording
    ''' and stores in btnTablesAuto.Tag whether btnAuto_Click seats by points (True) or at random
    ''' (False). Series 1 has no previous points, so it is always random there.
    ''' </summary>
    Public Sub UpdateForm()
        If cmbSeries.SelectedIndex = 0 Or Settings.TableAssignByPoints = False Then
            btnTablesAuto.Text = "Zufällig zuordnen"
            mnuTablesAuto.Text = "Zufällig"
            cmTablesAuto.Text = "Zufällig"
            btnTablesAuto.Tag = False
        Else
            btnTablesAuto.Text = "Automatisch zuordnen"
            mnuTablesAuto.Text = "Automatisch"
            cmTablesAuto.Text = "Automatisch"
            btnTablesAuto.Tag = True
        End If
        ' Select Case True runs only the first case whose flag expression is True, so the order
        ' sets the priority: complete series, then any result, then seated new series, seated
        ' first series, unseated new series, valid member count, new tourney. If no case matches,
        ' the controls keep their previous state.
        Select Case True
            'Serie ist komplett
            Case SeriesComplete
                btnMembers.Enabled = False
                mnuMembers.Enabled = False
                btnTablesMan.Enabled = False
                btnTablesAuto.Enabled = False
                cmTables.Enabled = False
                mnuTables.Enabled = False
                btnPrintPlaylists.Enabled = True
                mnuPrintPlaylists.Enabled = True
                cmPrintPlaylists.Enabled = True
                btnEditResults.Enabled = True
                mnuEditResults.Enabled = True
                cmEditResults.Enabled = True
                ' A new series may only follow the last series, so a complete earlier series
                ' leaves New Series disabled until the user switches to the last entry.
                If cmbSeries.SelectedIndex = cmbSeries.Items.Count - 1 Then
                    btnNewSeries.Enabled = True
                    mnuNewSeries.Enabled = True
                    cmNewSeries.Enabled = True
                Else
                    btnNewSeries.Enabled = False
                    mnuNewSeries.Enabled = False
                    cmNewSeries.Enabled = False
                End If
                psb.Panels(0).Text = "Die Serie ist komplett. Klicken Sie auf ""Neue Serie"" oder wechseln Sie zur letzten Serie."
            Case AtLeastOneResult
                btnMembers.Enabled = False
                mnuMembers.Enabled = False
                btnNewSeries.Enabled = False
                mnuNewSeries.Enabled = False
                cmNewSeries.Enabled = False
                btnTablesMan.Enabled = False
                btnTablesAuto.Enabled = False
                cmTables.Enabled = False
                mnuTables.Enabled = False
                btnPrintPlaylists.Enabled = True
                mnuPrintPlaylists.Enabled = True
                cmPrintPlaylists.Enabled = True
                btnEditResults.Enabled = True
                mnuEditResults.Enabled = True
                cmEditResults.Enabled = True
                psb.Panels(0).Text = "Es wurde bereits ein Ergebnis eingegeben. Der Statusbalken zeigt den Fortschritt der Serie."
            ' Seating is done but no result is entered yet. Players stay locked in a later series,
            ' because their roster comes from series 1.
            Case TablesOK And NewSeries
                btnMembers.Enabled = False
                mnuMembers.Enabled = False
                btnNewSeries.Enabled = False
                mnuNewSeries.Enabled = False
                cmNewSeries.Enabled = False
                btnTablesMan.Enabled = True
                btnTablesAuto.Enabled = True
                cmTables.Enabled = True
                mnuTables.Enabled = True
                btnPrintPlaylists.Enabled = True
                mnuPrintPlaylists.Enabled = True
                cmPrintPlaylists.Enabled = True
                btnEditResults.Enabled = True
                mnuEditResults.Enabled = True
                cmEditResults.Enabled = True
                psb.Panels(0).Text = "Sie können nun die Ergebnisse eingeben. Doppelklicken Sie dazu auf den Tisch."
            Case TablesOK And NewTourney
                btnMembers.Enabled = True
                mnuMembers.Enabled = True
                btnNewSeries.Enabled = False
                mnuNewSeries.Enabled = False
                cmNewSeries.Enabled = False
                btnTablesMan.Enabled = True
                btnTablesAuto.Enabled = True
                cmTables.Enabled = True
                mnuTables.Enabled = True
                btnPrintPlaylists.Enabled = True
                mnuPrintPlaylists.Enabled = True
                cmPrintPlaylists.Enabled = True
                btnEditResults.Enabled = True
                mnuEditResults.Enabled = True
                cmEditResults.Enabled = True
                psb.Panels(0).Text = "Sie können nun die Ergebnisse eingeben. Doppelklicken Sie dazu auf den Tisch."
            ' Only reached when TablesOK is False, so this series still has unseated players.
            Case NewSeries
                btnMembers.Enabled = False
                mnuMembers.Enabled = False
                btnNewSeries.Enabled = False
                mnuNewSeries.Enabled = False
                cmNewSeries.Enabled = False
                btnTablesMan.Enabled = True
                btnTablesAuto.Enabled = True
                cmTables.Enabled = True
                mnuTables.Enabled = True
                btnPrintPlaylists.Enabled = False
                mnuPrintPlaylists.Enabled = False
                cmPrintPlaylists.Enabled = False
                btnEditResults.Enabled = False
                mnuEditResults.Enabled = False
                cmEditResults.Enabled = False
                psb.Panels(0).Text = "Ordnen Sie die Spieler den Tischen zu. Entweder manuell oder automatisch."
            ' Reached for series 1 when seating is incomplete but the player count is usable for
            ' tables.
            Case ValidMemberCount
                btnMembers.Enabled = True
                mnuMembers.Enabled = True
                btnNewSeries.Enabled = False
                mnuNewSeries.Enabled = False
                cmNewSeries.Enabled = False
                btnTablesMan.Enabled = True
                btnTablesAuto.Enabled = True
                cmTables.Enabled = True
                mnuTables.Enabled = True
                btnPrintPlaylists.Enabled = False
                mnuPrintPlaylists.Enabled = False
                cmPrintPlaylists.Enabled = False
                btnEditResults.Enabled = False
                mnuEditResults.Enabled = False
                cmEditResults.Enabled = False
                psb.Panels(0).Text = PlayersCount & " Teilnehmer gewählt. Ordnen Sie diese nun den Tischen zu."
            Case NewTourney
                btnMembers.Enabled = True
                mnuMembers.Enabled = True
                btnNewSeries.Enabled = False
                mnuNewSeries.Enabled = False
                cmNewSeries.Enabled = False
                btnTablesMan.Enabled = False
                btnTablesAuto.Enabled = False
                cmTables.Enabled = False
                mnuTables.Enabled = False
                btnPrintPlaylists.Enabled = False
                mnuPrintPlaylists.Enabled = False
                cmPrintPlaylists.Enabled = False
                btnEditResults.Enabled = False
                mnuEditResults.Enabled = False
                cmEditResults.Enabled = False
                psb.Panels(0).Text = "Sie haben ein neues Turnier angelegt. Wählen Sie die Teilnehmer. " & PlayersCount & " bereits gewählt."
        End Select
    End Sub

#End Region
#Region "Anzeigen"

    ''' <summary>
    ''' Replaces the base Show so the form is filled before it appears. The order matters:
    ''' FillSeries raises SelectedIndexChanged, and that runs FillTables, which reads Tourney_GUID
    ''' and psb, so both must be set first.
    ''' </summary>
    Public Shadows Sub Show(ByVal TourneyRow As dsSkatAs.TourneysRow)
        Me.Text = "Turnier: " & TourneyRow.Name
        ViererManuell = TourneyRow.QuadTables
        txtName.Text = TourneyRow.Name
        txtRemark.Text = TourneyRow.Remark
        txtLocation.Text = TourneyRow.Location
        If TourneyRow.IsTourneyDateNull Then
            txtDate.Text = ""
        Else
            txtDate.Text = TourneyRow.TourneyDate.ToShortDateString
        End If
        Tourney_GUID = TourneyRow.Tourney_GUID
        ' Stores the id in the settings as the last tourney opened.
        Settings.LastTourneyGUID = Tourney_GUID.ToString
        psb = New ProgressStatusBar
        psb.Show()
        psb.Panels.Add("")
        psb.Panels(0).AutoSize = StatusBarPanelAutoSize.Spring
        psb.Panels.Add(New ProgressPanel)
        With CType(psb.Panels(1), ProgressPanel)
            .Minimum = 0
            .Maximum = 100
            .ForeColor = Color.Blue
            ' The progress panel takes a third of the client width, e.g. 300 pixels for a
            ' 900-pixel-wide client area.
            .Width = Me.ClientSize.Width * 1 / 3
            .PanelText = "Serienfortschritt"
            .Value = 0
        End With
        Me.Controls.Add(psb)
        FillSeries()
        MyBase.Show()

    End Sub

#End Region
#Region "Füllen der DataGrids"

    ''' <summary>
    ''' Fills the chooser with "1" to "N", where N comes from DataAccess.SeriesCount. When the count
    ''' is 0 or 1 the loop does not run and only "1" is listed.
    ''' </summary>
    Private Sub FillSeries()
        cmbSeries.BeginUpdate()
        cmbSeries.Items.Clear()
        cmbSeries.Items.Add("1")
        For a As Integer = 1 To DataAccess.SeriesCount(Tourney_GUID) - 1
            cmbSeries.Items.Add((a + 1).ToString)
        Next
        cmbSeries.EndUpdate()
        ' Selecting the first entry after Clear raises SelectedIndexChanged, which loads series 1
        ' through FillTables.
        cmbSeries.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' Loads the selected series, builds one list item per table and recomputes all status flags
    ''' and the progress panel before calling UpdateForm. The flags depend on every row, so they are
    ''' reset before the loop and set only as rows are read.
    ''' </summary>
    Private Sub FillTables()
        Me.Cursor = Cursors.WaitCursor
        Dim ResultsDT As dsSkatAs.ResultsDataTable
        Dim TmpDS As New dsSkatAs
        Dim ResultRow As dsSkatAs.ResultsRow
        Dim item As ListViewItem, subitem As ListViewItem.ListViewSubItem
        Dim cc As ColorChanger
        Dim wb As New WhereBuilder
        wb.Add("Tourney_GUID", Tourney_GUID.ToString, WhereBuilder.Fieldtype.GUID)
        wb.Add("Series", cmbSeries.SelectedItem.ToString, WhereBuilder.Fieldtype.Numeric)
        ' The typed dataset's own Results and Players tables are replaced with tables holding just
        ' this series. The relation added below can then link each result row to its player for
        ' the name lookup.
        TmpDS.Tables.Remove("Results")
        ' Rows are sorted by table number and position, so each position-1 row starts a new list
        ' item and the following rows of that table append to it.
        TmpDS.Tables.Add(DataAccess.GetResultDT("SELECT * FROM Results WHERE " & wb.Text & " ORDER BY TableNumber, TablePosition"))
        TmpDS.Tables.Remove("Players")
        TmpDS.Tables.Add(DataAccess.GetPlayerDT("SELECT * FROM Players WHERE Player_GUID IN (SELECT Player_GUID FROM Results WHERE " & wb.Text & ")"))
        ' Links the first column of Players to Results.Player_GUID, so GetParentRow can return the
        ' player of each result row.
        TmpDS.Relations.Add("PlayersRel", _
        TmpDS.Tables("Players").Columns(0), TmpDS.Tables("Results").Columns("Player_GUID"))

        ResultsDT = TmpDS.Tables("Results")
        ' GetVierer returning -1 marks a player count that cannot be split into tables.
        If GetVierer(ResultsDT.Rows.Count, ViererManuell) <> -1 Then
            ValidMemberCount = True
        Else
            ValidMemberCount = False
        End If
        PlayersCount = ResultsDT.Rows.Count
        ' The series is compared by its text, so only the entry "1" counts as the first series of
        ' a tourney.
        If cmbSeries.SelectedItem.ToString = "1" Then
            NewTourney = True
            NewSeries = False
        Else
            NewSeries = True
            NewTourney = False
        End If
        TablesOK = True
        SeriesComplete = True
        AtLeastOneResult = False
        lsvSeries.BeginUpdate()
        lsvSeries.Items.Clear()
        ' Each item's columns are: an empty first cell carrying the image, the table number, then
        ' a name and a points cell for each seated player in position order.
        For Each ResultRow In ResultsDT.Rows
            If ResultRow.IsTablePositionNull = False Then
                ' Position 1 opens a new table item whose Tag holds the table number. EditResults
                ' and the table print read that Tag.
                If ResultRow.TablePosition = 1 Then
                    item = lsvSeries.Items.Add("")
                    item.Tag = ResultRow.TableNumber
                    item.SubItems.Add(ResultRow.TableNumber.ToString)
                    item.ImageIndex = 0
                    item.UseItemStyleForSubItems = False
                    subitem = item.SubItems.Add(CType(ResultRow.GetParentRow("PlayersRel"), dsSkatAs.PlayersRow).LastName & ", " & CType(ResultRow.GetParentRow("PlayersRel"), dsSkatAs.PlayersRow).FirstName)
                    ' One ColorChanger per table supplies the cell colours. Names use Color and
                    ' points use ColorWithoutChange, so all cells of a table share its shading.
                    cc = New ColorChanger
                    subitem.BackColor = cc.Color
                    subitem = Nothing
                    If ResultRow.IsTotalPointsNull Then
                        subitem = item.SubItems.Add("")
                        subitem.BackColor = cc.ColorWithoutChange
                        subitem = Nothing
                        ' Image 1 marks a table with at least one missing total. Image 0 is kept
                        ' only if every player of the table has points, and the progress count
                        ' uses exactly that.
                        item.ImageIndex = 1
                        SeriesComplete = False
                    Else
                        subitem = item.SubItems.Add(ResultRow.TotalPoints.ToString)
                        subitem.BackColor = cc.ColorWithoutChange
                        subitem = Nothing
                        AtLeastOneResult = True
                    End If
                Else
                    subitem = item.SubItems.Add(CType(ResultRow.GetParentRow("PlayersRel"), dsSkatAs.PlayersRow).LastName & ", " & CType(ResultRow.GetParentRow("PlayersRel"), dsSkatAs.PlayersRow).FirstName)
                    subitem.BackColor = cc.Color
                    subitem = Nothing
                    If ResultRow.IsTotalPointsNull Then
                        subitem = item.SubItems.Add("")
                        subitem.BackColor = cc.ColorWithoutChange
                        subitem = Nothing
                        item.ImageIndex = 1
                        SeriesComplete = False
                    Else
                        subitem = item.SubItems.Add(ResultRow.TotalPoints.ToString)
                        subitem.BackColor = cc.ColorWithoutChange
                        subitem = Nothing
                        AtLeastOneResult = True
                    End If
                End If
            Else
                TablesOK = False
                SeriesComplete = False
            End If
        Next
        ' An empty series has nothing to play, so it counts as neither seated nor complete.
        If ResultsDT.Rows.Count = 0 Then
            TablesOK = False
            SeriesComplete = False
        End If
        ' Progress is counted in finished tables, e.g. 5 tables of which 3 have all totals gives 3
        ' of 5.
        CType(psb.Panels(1), ProgressPanel).Maximum = lsvSeries.Items.Count
        CType(psb.Panels(1), ProgressPanel).Value = 0
        For Each item In lsvSeries.Items
            If item.ImageIndex = 0 Then
                CType(psb.Panels(1), ProgressPanel).Value += 1
            End If
        Next
        UpdateForm()
        If lsvSeries.Items.Count > 0 Then
            lsvSeries.Items(0).Selected = True
        End If
        lsvSeries.Select()
        lsvSeries.EndUpdate()
        Me.Cursor = Cursors.Default
    End Sub

#End Region
    ''' <summary>
    ''' Creates series SeriesNr by copying every player of series 1 into new result rows with fresh
    ''' ids. Table, position and points are not set here, so the new series starts unseated. The
    ''' rows are saved, then the number is added to the chooser and selected, which reloads the list
    ''' through SelectedIndexChanged.
    ''' </summary>
    Private Sub MakeNewSeries(ByVal SeriesNr As Integer)
        Me.Cursor = Cursors.WaitCursor
        Dim wb As New WhereBuilder
        wb.Add("Series", "1", WhereBuilder.Fieldtype.Numeric)
        wb.Add("Tourney_GUID", Tourney_GUID.ToString, WhereBuilder.Fieldtype.GUID)
        '1. Serie öffnen
        Dim FirstSeriesResultDT As dsSkatAs.ResultsDataTable = DataAccess.GetResultDT("SELECT * FROM Results WHERE " & wb.Text & " ORDER BY TableNumber, TablePosition")
        Dim ResultRow As dsSkatAs.ResultsRow
        Dim AllPlayersDT As New dsSkatAs.ResultsDataTable
        Dim NewResultRow As dsSkatAs.ResultsRow

        For Each ResultRow In FirstSeriesResultDT.Rows
            'Alle Spieler eintragen
            NewResultRow = AllPlayersDT.NewResultsRow
            NewResultRow.Result_GUID = System.Guid.NewGuid
            NewResultRow.Tourney_GUID = ResultRow.Tourney_GUID
            NewResultRow.Player_GUID = ResultRow.Player_GUID
            NewResultRow.Series = SeriesNr
            AllPlayersDT.AddResultsRow(NewResultRow)
        Next
        DataAccess.UpdateResultDT(AllPlayersDT)
        ' Items.Add returns the index of the new entry, so this selects the series just created.
        cmbSeries.SelectedIndex = cmbSeries.Items.Add(SeriesNr.ToString)
        Me.Cursor = Cursors.Default
    End Sub

#Region "Setzen der Spieler"

    ''' <summary>
    ''' Seats the selected series from the previous series' totals, so it needs a previous entry in
    ''' the chooser. Players at position 1 last time stay at position 1. The best-scoring of them
    ''' gets table 1, the next table 2, and so on. All other players are dealt in descending point
    ''' order to positions 2 to 4, then 2 to 3, across the tables.
    ''' </summary>
    Private Sub AssignPlayersAuto()
        Me.Cursor = Cursors.WaitCursor
        Dim wb As New WhereBuilder
        wb.Add("Tourney_GUID", Tourney_GUID.ToString, WhereBuilder.Fieldtype.GUID)
        wb.Add("Series", cmbSeries.Items(cmbSeries.SelectedIndex - 1).ToString, WhereBuilder.Fieldtype.Numeric)
        wb.Add("TablePosition", "1", WhereBuilder.Fieldtype.Numeric)
        'Alle Spieler in der Reihenfolge ihrer Tischpunkte auslesen
        Dim TablesDT As dsSkatAs.ResultsDataTable = DataAccess.GetResultDT("SELECT * FROM Results WHERE " & wb.Text & " ORDER BY TotalPoints DESC")
        wb.Clear()
        wb.Add("Tourney_GUID", Tourney_GUID.ToString, WhereBuilder.Fieldtype.GUID)
        wb.Add("Series", cmbSeries.Items(cmbSeries.SelectedIndex - 1).ToString, WhereBuilder.Fieldtype.Numeric)
        'Alle Spieler in der Reihenfolge ihrer Tischpunkte auslesen
        Dim PlayersDT As dsSkatAs.ResultsDataTable = DataAccess.GetResultDT("SELECT * FROM Results WHERE TablePosition<>1 AND " & wb.Text & " ORDER BY TotalPoints DESC")
        wb.Clear()
        wb.Add("Tourney_GUID", Tourney_GUID.ToString, WhereBuilder.Fieldtype.GUID)
        wb.Add("Series", cmbSeries.Items(cmbSeries.SelectedIndex).ToString, WhereBuilder.Fieldtype.Numeric)
        'Nur in ResultsDT werden die Spieler neu verteilt !
        Dim ResultsDT As dsSkatAs.ResultsDataTable = DataAccess.GetResultDT("SELECT * FROM Results WHERE " & wb.Text)
        Dim TablePlayerRow As dsSkatAs.ResultsRow
        Dim PlayerRow As dsSkatAs.ResultsRow
        Dim ResultRow() As DataRow
        Dim CountTablePlayers As Integer
        Dim CountPlayers As Integer
        Dim CountTables As Integer
        Dim TablePosition As Byte

        ' CountPlayers indexes TablesDT and CountTablePlayers indexes PlayersDT. Neither is reset,
        ' so the tables of three continue where the tables of four stopped. If GetVierer gives 2
        ' and GetDreier 1 for 11 players, tables 1–2 seat 4 each and table 3 seats 3, using 3 rows
        ' of TablesDT and 8 of PlayersDT.
        For CountTables = 1 To GetVierer(ResultsDT.Rows.Count, ViererManuell)
            'Spieler 1
            TablePlayerRow = CType(TablesDT.Rows(CountPlayers), dsSkatAs.ResultsRow)
            CountPlayers += 1
            ' The previous-series row only identifies the player; the seat is written to that
            ' player's row in the current series, found by Player_GUID.
            ResultRow = ResultsDT.Select("Player_GUID='" & TablePlayerRow.Player_GUID.ToString & "'")
            PlayerRow = CType(ResultRow(0), dsSkatAs.ResultsRow)
            PlayerRow.TableNumber = CountTables
            PlayerRow.TablePosition = 1
            ' Writer is set only for position 1 and cleared for all other seats.
            PlayerRow.Writer = True
            'Spieler 2-4
            For TablePosition = 2 To 4
                TablePlayerRow = CType(PlayersDT.Rows(CountTablePlayers), dsSkatAs.ResultsRow)
                CountTablePlayers += 1
                ResultRow = ResultsDT.Select("Player_GUID='" & TablePlayerRow.Player_GUID.ToString & "'")
                PlayerRow = CType(ResultRow(0), dsSkatAs.ResultsRow)
                PlayerRow.TableNumber = CountTables
                PlayerRow.TablePosition = TablePosition
                PlayerRow.Writer = False
            Next
        Next

        ' Tables of three are numbered after the tables of four, starting at GetVierer + 1.
        For CountTables = GetVierer(ResultsDT.Rows.Count, ViererManuell) + 1 To GetVierer(ResultsDT.Rows.Count, ViererManuell) + GetDreier(ResultsDT.Rows.Count, ViererManuell)
            'Spieler 1
            TablePlayerRow = CType(TablesDT.Rows(CountPlayers), dsSkatAs.ResultsRow)
            CountPlayers += 1
            ResultRow = ResultsDT.Select("Player_GUID='" & TablePlayerRow.Player_GUID.ToString & "'")
            PlayerRow = CType(ResultRow(0), dsSkatAs.ResultsRow)
            PlayerRow.TableNumber = CountTables
            PlayerRow.TablePosition = 1
            PlayerRow.Writer = True
            'Spieler 2-3
            For TablePosition = 2 To 3
                TablePlayerRow = CType(PlayersDT.Rows(CountTablePlayers), dsSkatAs.ResultsRow)
                CountTablePlayers += 1
                ResultRow = ResultsDT.Select("Player_GUID='" & TablePlayerRow.Player_GUID.ToString & "'")
                PlayerRow = CType(ResultRow(0), dsSkatAs.ResultsRow)
                PlayerRow.TableNumber = CountTables
                PlayerRow.TablePosition = TablePosition
                PlayerRow.Writer = False
            Next
        Next

        ' Only rows of the current series were changed, so only they are saved; the previous
        ' series stays as it was.
        DataAccess.UpdateResultDT(ResultsDT)
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Seats the selected series at random. Each row gets a Rnd value in an added column, and a
    ''' DataView sorted by it gives a shuffled order. The view is then dealt out like
    ''' AssignPlayersAuto: tables of four first, then tables of three, with position 1 as writer.
    ''' </summary>
    Private Sub AssignPlayersRandom()
        Me.Cursor = Cursors.WaitCursor
        Dim wb As New WhereBuilder
        wb.Add("Tourney_GUID", Tourney_GUID.ToString, WhereBuilder.Fieldtype.GUID)
        wb.Add("Series", cmbSeries.Items(cmbSeries.SelectedIndex).ToString, WhereBuilder.Fieldtype.Numeric)
        Dim SeriesDT As dsSkatAs.ResultsDataTable = DataAccess.GetResultDT("SELECT * FROM Results WHERE " & wb.Text)
        Dim ResultRow As dsSkatAs.ResultsRow
        SeriesDT.Columns.Add("Zufall")
        For Each ResultRow In SeriesDT.Rows
            ResultRow("Zufall") = Rnd()
        Next
        Dim DV As New DataView(SeriesDT)
        DV.Sort = "Zufall"
        ' One counter walks the shuffled view across both loops, so every row is visited once in
        ' view order. Only table fields are changed, never Zufall, so the view's order stays fixed
        ' while rows are written.
        Dim CountPlayers As Integer
        For CountTables As Integer = 1 To GetVierer(SeriesDT.Rows.Count, ViererManuell)
            'Spieler 1
            ResultRow = CType(DV.Item(CountPlayers).Row, dsSkatAs.ResultsRow)
            CountPlayers += 1
            ResultRow.TableNumber = CountTables
            ResultRow.TablePosition = 1
            ResultRow.Writer = True
            'Spieler 2-4
            For TablePosition As Byte = 2 To 4
                ResultRow = CType(DV.Item(CountPlayers).Row, dsSkatAs.ResultsRow)
                CountPlayers += 1
                ResultRow.TableNumber = CountTables
                ResultRow.TablePosition = TablePosition
                ResultRow.Writer = False
            Next
        Next
        'Dreier
        For CountTables As Integer = GetVierer(SeriesDT.Rows.Count, ViererManuell) + 1 To GetVierer(SeriesDT.Rows.Count, ViererManuell) + GetDreier(SeriesDT.Rows.Count, ViererManuell)
            'Spieler 1
            ResultRow = CType(DV.Item(CountPlayers).Row, dsSkatAs.ResultsRow)
            CountPlayers += 1
            ResultRow.TableNumber = CountTables
            ResultRow.TablePosition = 1
            ResultRow.Writer = True
            'Spieler 2-3
            For TablePosition As Byte = 2 To 3
                ResultRow = CType(DV.Item(CountPlayers).Row, dsSkatAs.ResultsRow)
                CountPlayers += 1
                ResultRow.TableNumber = CountTables
                ResultRow.TablePosition = TablePosition
                ResultRow.Writer = False
            Next
        Next

        'Änderungen speichern
        DataAccess.UpdateResultDT(SeriesDT)
        Me.Cursor = Cursors.Default
    End Sub

#End Region

#Region "Ereignisse"

    ''' <summary>
    ''' Every change of series, including those set in code, reloads the list and the flags.
    ''' </summary>
    Private Sub cmbSeries_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbSeries.SelectedIndexChanged
        FillTables()
    End Sub

    ''' <summary>
    ''' Opens the result dialog once for each selected table, passing the tourney, the series number
    ''' and the table number from the item's Tag. The list is reloaded once afterwards, and only if
    ''' at least one dialog returned OK.
    ''' </summary>
    Private Sub EditResults(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmEditResults.Click, lsvSeries.DoubleClick, btnEditResults.Click, mnuEditResults.Click
        If TablesOK = True Then
            If lsvSeries.SelectedItems.Count > 0 Then
                Dim ItemChanged As Boolean = False
                Dim Item As ListViewItem
                For Each Item In lsvSeries.SelectedItems
                    Dim EditDialog As New frmEditResult
                    Dim rev As DialogResult = EditDialog.ShowDialog(Tourney_GUID, CType(cmbSeries.SelectedItem.ToString, Integer), CType(Item.Tag, Integer))
                    EditDialog.Dispose()
                    If rev = Windows.Forms.DialogResult.OK Then ItemChanged = True
                Next
                If ItemChanged = True Then
                    FillTables()
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' After a confirmed member change the list is reloaded first. That updates PlayersCount, which
    ''' the seating check then uses together with the new ViererManuell. Yes opens manual seating,
    ''' No seats at random, and Cancel leaves the players unseated.
    ''' </summary>
    Private Sub Members(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMembers.Click, mnuMembers.Click
        Dim dlg As New frmMembers
        If dlg.ShowDialog(Tourney_GUID) = DialogResult.OK Then
            ' The dialog may have changed the tourney's number of tables of four.
            ViererManuell = dlg.ViererManuell
            FillTables()
            If GetVierer(PlayersCount, ViererManuell) <> -1 Then

                Select Case MessageBox.Show("Wollen Sie manuell die Spieler den Tischen zuordnen?" & ControlChars.NewLine & ControlChars.NewLine & "Wählen Sie Ja, um die Spieler manuell zuzuordnen," & ControlChars.NewLine & "wählen Sie Nein, um die Spieler zufällig zuzuordnen," & ControlChars.NewLine & ControlChars.NewLine & "wählen Sie Abbrechen, um keine Zuordnung vorzunehmen.", "Tischzuordnung", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
                    Case DialogResult.Yes
                        Tables(Me, Nothing)
                    Case DialogResult.No
                        AssignPlayersRandom()
                        FillTables()
                End Select
            Else
                MessageBox.Show("Sie haben eine ungültige Anzahl von Teilnehmern gewählt.", "Teilnehmerauswahl", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Manual seating for the selected series; the list is reloaded only when the dialog returns
    ''' OK.
    ''' </summary>
    Private Sub Tables(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTablesMan.Click, cmTablesMan.Click, mnuTablesMan.Click
        Dim dlg As New frmTables
        If dlg.ShowDialog(Tourney_GUID, cmbSeries.SelectedItem.ToString) = DialogResult.OK Then
            FillTables()
        End If
    End Sub

    ''' <summary>
    ''' The new number is the last chooser entry plus one, whichever series is selected. When OMED
    ''' is True and two or more series exist, only a message is shown. After MakeNewSeries the new
    ''' series is selected, so AssignPlayersAuto reads the series just before it. Yes always seats
    ''' by points here, regardless of the TableAssignByPoints setting.
    ''' </summary>
    Private Sub btnNewSeries_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNewSeries.Click, cmNewSeries.Click, mnuNewSeries.Click
        If OMED = True And CType(cmbSeries.Items.Item(cmbSeries.Items.Count - 1), Integer) >= 2 Then
            MessageBox.Show("In der Demo-Version können nur maximal 2 Serien pro Turnier gespielt werden.", "Demo-Version", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else
            MakeNewSeries(CType(cmbSeries.Items.Item(cmbSeries.Items.Count - 1), Integer) + 1)
            Select Case MessageBox.Show("Sollen die Spieler automatisch neu zugeordnet werden?" & ControlChars.NewLine & ControlChars.NewLine & "Wählen Sie Ja, um die Spieler automatisch zuzuordnen," & ControlChars.NewLine & "wählen Sie Nein, um die Spieler manuell zuzuordnen," & ControlChars.NewLine & ControlChars.NewLine & "wählen Sie Abbrechen, um keine Zuordnung vorzunehmen.", "Tischzuordnung", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
                Case DialogResult.Yes
                    AssignPlayersAuto()
                    FillTables()
                Case DialogResult.No
                    Tables(Me, Nothing)
            End Select
        End If
    End Sub

    ''' <summary>
    ''' The Tag set in UpdateForm decides between seating by points and at random; the list is
    ''' reloaded in either case.
    ''' </summary>
    Private Sub btnAuto_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTablesAuto.Click, cmTablesAuto.Click, mnuTablesAuto.Click
        If CType(btnTablesAuto.Tag, Boolean) = True Then
            AssignPlayersAuto()
        Else
            AssignPlayersRandom()
        End If
        FillTables()
    End Sub

    ''' <summary>
    ''' The series number is parsed from the chooser text; name and remark are passed as shown in
    ''' the text boxes.
    ''' </summary>
    Private Sub btnPlaylists_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrintPlaylists.Click, cmPrintPlaylists.Click, mnuPrintPlaylists.Click
        Dim frm As New frmPrintPlayerLists
        frm.ShowDialog(Tourney_GUID, CType(cmbSeries.SelectedItem.ToString, Integer), txtName.Text, txtRemark.Text)
    End Sub
#End Region

    ''' <summary>
    ''' Saved column widths are applied only when the SaveColumnWidth setting is on.
    ''' </summary>
    Private Sub frmTourney_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If Settings.SaveColumnWidth Then
            Settings.SetColumnWidths(lsvSeries, Settings.CLNfrmTourney)
        End If
    End Sub

    ''' <summary>
    ''' The widths are stored on every close, whether or not the setting is on; Load decides whether
    ''' to apply them.
    ''' </summary>
    Private Sub frmTourney_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        Settings.CLNfrmTourney = Settings.GetColumnWidths(lsvSeries)
    End Sub

    ''' <summary>
    ''' The dialog returns the print scope. Table scope prints once for each selected table, using
    ''' its Tag as table number, and shows a message when none is selected.
    ''' </summary>
    Private Sub btnPrintResults_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPrintResults.Click, mnuPrintResults.Click

        Dim frm As New frmPrintResults
        Dim pr As New Print
        Select Case frm.ShowDialog()
            Case frmPrintResults.PrintType.Abort
                Exit Sub
            Case frmPrintResults.PrintType.Tourney
                pr.PrintResult(Tourney_GUID)
            Case frmPrintResults.PrintType.Series
                pr.PrintResult(Tourney_GUID, CType(cmbSeries.SelectedItem.ToString, Integer))
            Case frmPrintResults.PrintType.Table
                If lsvSeries.SelectedItems.Count > 0 Then
                    For Each item As ListViewItem In lsvSeries.SelectedItems
                        pr.PrintResult(Tourney_GUID, CType(cmbSeries.SelectedItem.ToString, Integer), CType(item.Tag, Integer))
                    Next
                Else
                    MessageBox.Show("Es sind keine Tische ausgewählt.", "Keine Daten zu Drucken", MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Restores the default widths kept under the key "CLNfrmTourney" without touching the saved
    ''' ones.
    ''' </summary>
    Private Sub cmSetDefault_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmSetDefault.Click
        Settings.SetColumnWidths(lsvSeries, Settings.GetDefault("CLNfrmTourney"))
    End Sub

End Class
