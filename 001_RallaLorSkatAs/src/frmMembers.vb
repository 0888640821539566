''' <summary>
''' Lets the user choose which players take part in one tournament and how many four-player tables
''' are used. ShowDialog must run first: it stores the tournament GUID, loads the tournament row and
''' fills both lists, which are the free players and the members. Adding or removing, by button,
''' context menu, double-click or drag and drop, runs through MovePlayer. MovePlayer edits the
''' in-memory ResultsDT and moves the list items. OK writes ResultsDT and the tournament's
''' QuadTables value through DataAccess, while Abort only closes.
''' </summary>
Public Class frmMembers

    ' Declarations
    Private Tourney_GUID As Guid
    ''' <summary>
    ''' Working copy of this tournament's Results rows, loaded by FillMembers, changed by MovePlayer
    ''' and saved in btnOK_Click.
    ''' </summary>
    Private ResultsDT As dsSkatAs.ResultsDataTable
    ''' <summary>
    ''' Holds the single tournament row loaded in ShowDialog, whose QuadTables field stores the
    ''' manual table count.
    ''' </summary>
    Private TourneyDT As dsSkatAs.TourneysDataTable

    Private DClick As Boolean ' keep track of a doubleclick, if true drag and drop won't work

    ' Anzahl Vierer-Tische manuell (-1 = automatisch)
    Friend Property ViererManuell() As Integer
        Get
            ' Returns the spinner value while the box is checked, else -1, which stands for
            ' automatic; for example, checked with 3 gives 3.
            If chkManuellVierer.Checked = True Then
                Return CInt(numAnzahlViererManuell.Value)
            Else
                Return -1
            End If

        End Get
        Set(ByVal value As Integer)
            ' A value of 0 or more turns manual mode on; -1 or less unchecks the box and resets
            ' the spinner to 0. Both controls raise change handlers that recompute the tables from
            ' the current member count.
            If value > -1 Then
                chkManuellVierer.Checked = True
                numAnzahlViererManuell.Value = value
            Else
                chkManuellVierer.Checked = False
                numAnzahlViererManuell.Value = 0
            End If

        End Set
    End Property


    ' Display the list of free players
    Private Sub FillPlayers()
        ' Lists players with no Results row in this tournament; each item's Tag holds the
        ' Player_GUID, unlike the members list, where it holds a Result_GUID.
        Me.Cursor = Cursors.WaitCursor

        Dim thePlayer As dsSkatAs.PlayersRow
        Dim ThePlayerDT As dsSkatAs.PlayersDataTable
        Dim NewItem As ListViewItem

        ' WHERE-Bedingung aufbauen
        Dim WhereSQL As New WhereBuilder
        WhereSQL.Add("Results.Tourney_GUID", Tourney_GUID.ToString, WhereBuilder.Fieldtype.GUID)

        ' The NOT IN subquery leaves out players who already have a result in this tournament.
        ThePlayerDT = DataAccess.GetPlayerDT("SELECT Players.Player_GUID, Players.FirstName, Players.LastName " & _
            "FROM Players WHERE Players.Player_GUID NOT IN (SELECT Results.Player_GUID FROM Results WHERE " & WhereSQL.Text & ")")

        lsvPlayers.BeginUpdate()

        ' Datensätze durchlaufen und anzeigen
        For Each thePlayer In ThePlayerDT.Rows
            NewItem = lsvPlayers.Items.Add(thePlayer.LastName)
            NewItem.Tag = thePlayer.Player_GUID
            NewItem.SubItems.Add(thePlayer.FirstName)
            NewItem.ImageIndex = 0
        Next

        ' The list is sorted ascending by column 0, the last name.
        Dim lsSort As New ListviewColumnSorter(0, True)

        lsvPlayers.ListViewItemSorter = lsSort
        lsvPlayers.Sort()

        lsvPlayers.EndUpdate()

        Me.Cursor = Cursors.Default

    End Sub

    ' Display the list of assigned players
    Private Sub FillMembers()
        ' Reloads ResultsDT for this tournament and lists each row by the player's name, with the
        ' Result_GUID in the Tag so MovePlayer can find the row again.
        Me.Cursor = Cursors.WaitCursor
        Dim theResult As dsSkatAs.ResultsRow
        Dim NewItem As ListViewItem

        ' WHERE-Bedingung aufbauen
        Dim WhereSQL As New WhereBuilder
        WhereSQL.Add("Results.Tourney_GUID", Tourney_GUID.ToString, WhereBuilder.Fieldtype.GUID)

        ' Daten abrufen
        Dim SQLText As String = "SELECT * FROM Results " & _
                                "WHERE " & WhereSQL.Text
        ResultsDT = DataAccess.GetResultDT(SQLText)

        lsvMembers.BeginUpdate()

        ' Daten auflisten
        For Each theResult In ResultsDT.Rows
            ' The name comes from a separate lookup per result row, since the Results query
            ' returns no player columns.
            Dim MyRow As dsSkatAs.PlayersRow = DataAccess.PlayerLookUp(theResult.Player_GUID)
            NewItem = lsvMembers.Items.Add(MyRow.LastName)
            NewItem.Tag = theResult.Result_GUID
            NewItem.SubItems.Add(MyRow.FirstName)
            NewItem.ImageIndex = 0
        Next

        Dim lsSort As New ListviewColumnSorter(0, True)

        lsvMembers.ListViewItemSorter = lsSort
        lsvMembers.Sort()

        lsvMembers.EndUpdate()

        ' Tischanzahl berechnen
        CalculateTables(ResultsDT.Rows.Count)
        Me.Cursor = Cursors.Default
    End Sub

    ' Berechnet die Anzahl der Vierer und Dreier und stellt diese in den Formular dar
    Private Sub CalculateTables(ByVal AnzahlSpieler As Integer)
        ' If GetVierer returns -1, the count is flagged as invalid and the table-count fields are
        ' hidden; their text is still updated below.
        txtPlayers.Text = AnzahlSpieler.ToString


        If GetVierer(AnzahlSpieler, ViererManuell) = -1 Then
            lblWrongPlayerCount.Visible = True
            txtDreier.Visible = False
            txtVierer.Visible = False
            Label2.Visible = False
            Label3.Visible = False
        Else
            lblWrongPlayerCount.Visible = False
            txtDreier.Visible = True
            txtVierer.Visible = True
            Label2.Visible = True
            Label3.Visible = True
        End If

        txtVierer.Text = GetVierer(AnzahlSpieler, ViererManuell).ToString
        txtDreier.Text = GetDreier(AnzahlSpieler, ViererManuell).ToString

    End Sub

    ''' <summary>
    ''' Overloads the base ShowDialog so the tournament is set before anything loads. It expects the
    ''' Tourneys query to return at least one row, because Rows(0) is read directly.
    ''' </summary>
    Public Overloads Function ShowDialog(ByVal Tourney_GUID As Guid) As DialogResult
        Cursor.Current = Cursors.WaitCursor

        ' Tourney Guid mitgeben
        Me.Tourney_GUID = Tourney_GUID

        ' Turnierdatensatz abrufen
        Dim WhereSQL As New WhereBuilder
        WhereSQL.Add("Tourney_GUID", Tourney_GUID.ToString, WhereBuilder.Fieldtype.GUID)
        TourneyDT = DataAccess.GetTourneyDT("SELECT * FROM Tourneys WHERE " & WhereSQL.Text)

        ' Anzahl Vierer-Tische manuell
        ViererManuell = CType(TourneyDT.Rows(0), dsSkatAs.TourneysRow).QuadTables

        ' FillMembers runs last because it also loads ResultsDT and recomputes the table counts.
        FillPlayers()
        FillMembers()

        Cursor.Current = Cursors.Default
        ' Shows the form modally through the base overload; the result is whatever DialogResult
        ' the form holds after closing.
        Me.ShowDialog()
        Return Me.DialogResult

    End Function


    Private Sub btnOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Dim MyRowR As dsSkatAs.ResultsRow

        ' Table number and position are cleared on each kept row after any change to membership.
        ' Deleted rows are skipped, because ADO.NET throws when fields of a deleted row are
        ' written.
        For Each MyRowR In ResultsDT.Rows
            If MyRowR.RowState <> DataRowState.Deleted Then
                MyRowR.SetTableNumberNull()
                MyRowR.SetTablePositionNull()
            End If
        Next

        ' Speichern
        DataAccess.UpdateResultDT(ResultsDT)

        ' Anzahl Vierer-Tische manuell
        If chkManuellVierer.Checked Then
            ' Stores the manual count, or -1 for automatic, matching the ViererManuell convention.
            CType(TourneyDT.Rows(0), dsSkatAs.TourneysRow).QuadTables = CInt(numAnzahlViererManuell.Value)
        Else
            CType(TourneyDT.Rows(0), dsSkatAs.TourneysRow).QuadTables = -1
        End If

        DataAccess.UpdateTourneyDT(TourneyDT)


        Me.Close()
    End Sub

    ''' <summary>
    ''' Closes without writing anything through DataAccess, so changes made in ResultsDT are not
    ''' saved.
    ''' </summary>
    Private Sub btnAbort_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAbort.Click
        Me.Close()

    End Sub

    ''' <summary>
    ''' Sets btnAdd's direction from whichever list was entered or reselected last. Tag True means
    ''' add and False means remove, and MovePlayer reads that Tag for every trigger, including
    ''' drops.
    ''' </summary>
    Private Sub ControlAddButton(ByVal sender As Object, ByVal e As System.EventArgs) Handles lsvPlayers.Enter, lsvMembers.Enter, lsvPlayers.SelectedIndexChanged, lsvMembers.SelectedIndexChanged

        Select Case True
            Case sender Is lsvPlayers
                ' Spieler hinzufügen
                btnAdd.Text = "Hinzufügen"
                btnAdd.Tag = True
                If lsvPlayers.SelectedItems.Count > 0 Then
                    btnAdd.Enabled = True
                Else
                    btnAdd.Enabled = False
                End If

                stb.Panels(0).Text = lsvPlayers.SelectedItems.Count & " verfügbare(r) Spieler ausgewählt"
            Case sender Is lsvMembers
                btnAdd.Text = "Entfernen"
                btnAdd.Tag = False
                If lsvMembers.SelectedItems.Count > 0 Then
                    btnAdd.Enabled = True
                Else
                    btnAdd.Enabled = False
                End If
                stb.Panels(0).Text = lsvMembers.SelectedItems.Count & " teilnehmende(r) Spieler ausgewählt"
        End Select

    End Sub

    ' Spieler hinzufügen oder entfernen
    Private Sub MovePlayer(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAdd.Click, cmPlayersAdd.Click, lsvMembers.DoubleClick, lsvPlayers.DoubleClick, cmMemberRemove.Click
        ' Die Richtung ergibt sich aus btnAdd.Tag (True = hinzufügen, False = entfernen)

        lsvPlayers.BeginUpdate()
        lsvMembers.BeginUpdate()

        ' Hinzufügen
        If CBool(btnAdd.Tag) Then
            For Each MyItem As ListViewItem In lsvPlayers.SelectedItems
                ' Datensatz erstellen
                Dim MyRow As dsSkatAs.ResultsRow
                ' Each added player gets a new Results row with a fresh Result_GUID and Series 1.
                ' The item's Tag then changes from the Player_GUID to that Result_GUID, so it can
                ' be removed again later.
                MyRow = ResultsDT.NewResultsRow
                MyRow.Result_GUID = Guid.NewGuid
                ' The Tag is turned back into a Guid through its string form.
                MyRow.Player_GUID = New Guid(MyItem.Tag.ToString)
                MyRow.Tourney_GUID = Tourney_GUID
                MyRow.Series = 1
                ResultsDT.AddResultsRow(MyRow)

                MyItem.Tag = MyRow.Result_GUID

                ' Übertragen
                lsvPlayers.Items.Remove(MyItem)
                lsvMembers.Items.Add(MyItem)
            Next

            lsvMembers.Focus()
        Else
            ' Entfernen
            For Each MyItem As ListViewItem In lsvMembers.SelectedItems
                ' The row is found by primary key from the item's Result_GUID. Player_GUID is read
                ' before Delete because a deleted row's fields can no longer be read.
                Dim MyRow As dsSkatAs.ResultsRow = ResultsDT.FindByResult_GUID(CType(MyItem.Tag, Guid))
                MyItem.Tag = MyRow.Player_GUID

                lsvMembers.Items.Remove(MyItem)
                lsvPlayers.Items.Add(MyItem)

                ' Delete only marks rows already stored; a row added in this session is dropped
                ' from the table entirely.
                MyRow.Delete()

            Next

            lsvPlayers.Focus()
        End If

        ' Anzahl Spieler überprüfen
        CalculateTables(lsvMembers.Items.Count)

        ' Neuerung: Einfärben der Liste
        Dim ColCh As New ColorChanger
        ' List colors are reapplied after each move, since items changed position.
        ColCh.ColorizeList(lsvMembers)
        ColCh.ColorizeList(lsvPlayers)

        lsvPlayers.EndUpdate()
        lsvMembers.EndUpdate()


    End Sub

    ' sort listview when clicked on columnheader
    ' modified to support two listviews
    Private Sub lsvPlayers_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles lsvMembers.ColumnClick, lsvPlayers.ColumnClick

        ' Determine what kind of sort to do and call the sort method.
        Dim ListSorter As New ListviewColumnSorter(e.Column, True)
        ' Clicking the column already sorted reverses the direction; another column starts
        ' ascending. For example, two clicks on column 1 give ascending, then descending.
        If (DirectCast(sender, ListView).ListViewItemSorter IsNot Nothing) AndAlso DirectCast(DirectCast(sender, ListView).ListViewItemSorter, ListviewColumnSorter).SortColumn = ListSorter.SortColumn Then
            ListSorter.SortAsc = Not DirectCast(DirectCast(sender, ListView).ListViewItemSorter, ListviewColumnSorter).SortAsc

        End If
        DirectCast(sender, ListView).ListViewItemSorter = ListSorter
        DirectCast(sender, ListView).Sort()


        ' Neuerung: Einfärben der Liste
        Dim Col As New ColorChanger
        Col.ColorizeList(DirectCast(sender, ListView))
    End Sub

    Private Sub frmMembers_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load


        ' Saved widths are only restored when the setting is on, but Closing always stores them.
        If Settings.SaveColumnWidth Then
            Settings.SetColumnWidths(lsvMembers, Settings.CLNfrmMembersMembers)
            Settings.SetColumnWidths(lsvPlayers, Settings.CLNfrmMembersFree)
        End If

        ' Einfärbung korrigieren
        Dim Col As New ColorChanger
        Col.ColorizeList(lsvPlayers)
        Col.ColorizeList(lsvMembers)

    End Sub

    ' Drag and Drop implementieren
    Private Sub lsvPlayers_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lsvPlayers.MouseMove

        ' A drag starts only while a button is held and the last MouseDown was not a double-click,
        ' so double-clicks still reach MovePlayer.
        If e.Button = Windows.Forms.MouseButtons.None Or DClick = True Then Exit Sub

        Dim TheListView As ListView = DirectCast(sender, ListView)

        If TheListView.SelectedItems.Count < 1 Then Exit Sub

        ' Create a new DataObject.
        Dim DragData As New DataObject
        Dim PlayerList As New ArrayList
        Dim PlayerItem As ListViewItem

        ' Tag (IDs) auslesen
        For Each PlayerItem In TheListView.SelectedItems
            PlayerList.Add(PlayerItem.Tag)
        Next

        ' The format name marks the source list. DragOver only checks that name, and the drop
        ' itself moves the current selection.
        DragData.SetData("FPlayer_GUIDs", PlayerList)

        ' Set the drag operation and start dragging.
        Dim DragEffect As DragDropEffects = DragDropEffects.Move

        ' The returned effect is assigned but not read afterwards.
        DragEffect = TheListView.DoDragDrop(DragData, DragEffect)
    End Sub

    Private Sub lsvPlayers_DragOver(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles lsvPlayers.DragOver
        ' Only items dragged from the members list, with the format "MPlayer_GUIDs", may be
        ' dropped here.
        If e.Data.GetDataPresent("MPlayer_GUIDs") Then
            ' verschieben, falls aus der Teilnehmerliste
            e.Effect = DragDropEffects.Move
        Else
            ' Verbieten
            e.Effect = DragDropEffects.None
        End If
    End Sub

    Private Sub lsvPlayers_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles lsvPlayers.DragDrop

        ' MovePlayer gets no arguments from the drop; its direction comes from btnAdd.Tag, which
        ' the source list set when it was selected.
        AfterDrag(Sub() MovePlayer(Me, Nothing))

    End Sub


    ' Drag and Drop implementieren
    Private Sub lsvMembers_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lsvMembers.MouseMove

        If e.Button = Windows.Forms.MouseButtons.None Or DClick = True Then Exit Sub
        Dim TheListView As ListView = DirectCast(sender, ListView)

        If TheListView.SelectedItems.Count < 1 Then Exit Sub

        ' Create a new DataObject.
        Dim DragData As New DataObject
        Dim PlayerList As New ArrayList
        Dim PlayerItem As ListViewItem

        ' Tag (IDs) auslesen
        For Each PlayerItem In TheListView.SelectedItems
            PlayerList.Add(PlayerItem.Tag)
        Next

        ' Here the Tags are Result_GUIDs, unlike the Player_GUIDs dragged from the free list.
        DragData.SetData("MPlayer_GUIDs", PlayerList)

        ' Set the drag operation and start dragging.
        Dim DragEffect As DragDropEffects = DragDropEffects.Move


        DragEffect = TheListView.DoDragDrop(DragData, DragEffect)


    End Sub

    Private Sub lsvMembers_DragOver(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles lsvMembers.DragOver
        ' Accepts only drags from the free-player list, with the format "FPlayer_GUIDs".
        If e.Data.GetDataPresent("FPlayer_GUIDs") Then
            ' verschieben, falls aus der Spielerliste
            e.Effect = DragDropEffects.Move
        Else
            ' Verbieten
            e.Effect = DragDropEffects.None
        End If
    End Sub

    Private Sub lsvMembers_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles lsvMembers.DragDrop
        AfterDrag(Sub() MovePlayer(Me, Nothing))
    End Sub

    Private Sub frmMembers_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing

        ' Spaltenbreiten abspeichern
        Settings.CLNfrmMembersMembers = Settings.GetColumnWidths(lsvMembers)
        Settings.CLNfrmMembersFree = Settings.GetColumnWidths(lsvPlayers)


    End Sub

    Private Sub cmPlayersSetDefault_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmPlayersSetDefault.Click
        ' Resets the free-list column widths to the default stored under this key.
        Settings.SetColumnWidths(lsvPlayers, CStr(Settings.GetDefault("CLNfrmMembersFree")))

    End Sub

    Private Sub cmMembersSetDefault_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmMembersSetDefault.Click
        Settings.SetColumnWidths(lsvMembers, CStr(Settings.GetDefault("CLNfrmMembersMembers")))

    End Sub

    Private Sub lsvPlayers_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lsvPlayers.MouseDown
        ' Clicks = 2 marks a double-click so the following MouseMove does not start a drag.
        If e.Clicks = 2 Then
            DClick = True
        Else : DClick = False
        End If
    End Sub

    Private Sub lsvMembers_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lsvMembers.MouseDown
        If e.Clicks = 2 Then
            DClick = True
        Else : DClick = False
        End If
    End Sub

    Private Sub chkManuellVierer_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkManuellVierer.CheckedChanged
        ' The spinner can be edited only in manual mode, and each change recomputes the table
        ' display.
        numAnzahlViererManuell.Enabled = chkManuellVierer.Checked
        CalculateTables(lsvMembers.Items.Count)
    End Sub

    Private Sub numAnzahlViererManuell_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles numAnzahlViererManuell.ValueChanged
        CalculateTables(lsvMembers.Items.Count)
    End Sub
End Class
