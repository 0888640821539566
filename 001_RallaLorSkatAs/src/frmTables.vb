''' <summary>
''' Lets the user seat the players of one tournament series at 4- and 3-seat tables, and writes the
''' seating back on Apply. ShowDialog loads the series' result rows and their players into ds, reads
''' the tourney's QuadTables value, and builds the free-player list and the table list before
''' showing the form modally. Each edit changes TableNumber, TablePosition and Writer on rows of
''' ResultsDT, and updates the AssignPlayerTable count held in each table item's Tag; the item's
''' image index shows how full the table is. lsvPlayers.Tag holds the table item being shown, and
''' the drag, drop, double-click and up/down handlers all act on that table. The handlers that
''' change seats set Writer on the row at position 1 only.
''' </summary>
Public Class frmTables
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Holds the Results and Players tables for the series being edited. ShowDialog replaces both
    ''' and links them with the PlayersRel relation, which FillFreePlayers uses to get names.
    ''' </summary>
    Dim ds As New dsSkatAs
    ''' <summary>
    ''' Typed view of ds's Results table. Every seating change is made here, and it reaches the
    ''' database only through btnApply_Click.
    ''' </summary>
    Dim ResultsDT As dsSkatAs.ResultsDataTable
    ''' <summary>
    ''' QuadTables value of the tourney, passed with the result count to Common.GetVierer and
    ''' Common.GetDreier to get how many 4- and 3-seat tables exist. It is -1 until ShowDialog reads
    ''' it.
    ''' </summary>
    Dim ViererManuell As Integer = -1
    ''' <summary>
    ''' True while the latest mouse-down in either player list was the second press of a
    ''' double-click. The MouseMove handlers then start no drag, and the DoubleClick handlers act
    ''' instead.
    ''' </summary>
    Dim DClick As Boolean

#Region "Methodes"

    ''' <summary>
    ''' Loads the data, builds both lists and shows the form modally, returning the form's
    ''' DialogResult once it closes. The same WhereBuilder text filters Results and the Players
    ''' subquery, so only players with a result row in this series appear.
    ''' </summary>
    Public Overloads Function ShowDialog(ByVal Tourney_GUID As System.Guid, ByVal Series As String) As DialogResult

        Cursor.Current = Cursors.WaitCursor

        Dim b As WhereBuilder

        'Results holen
        b = New WhereBuilder
        b.Add("Tourney_GUID", Tourney_GUID.ToString, WhereBuilder.Fieldtype.GUID)
        b.Add("Series", Series, WhereBuilder.Fieldtype.Numeric)
        ' The dataset's own Results table is dropped and the loaded one is put in its place.
        ' ResultsDT is then read again by name so that it points at the loaded table.
        ds.Tables.Remove("Results")
        ds.Tables.Add(DataAccess.GetResultDT("SELECT * FROM Results WHERE " & b.Text & " ORDER BY TableNumber, TablePosition"))
        ResultsDT = ds.Tables("Results")

        'Players holen
        ds.Tables.Remove("Players")
        ds.Tables.Add(DataAccess.GetPlayerDT("SELECT * FROM Players WHERE Player_GUID IN (SELECT Player_GUID FROM Results WHERE " & b.Text & ")"))

        ' Pairs column 0 of Players with Results.Player_GUID; GetParentRow("PlayersRel") in
        ' FillFreePlayers needs this relation.
        ds.Relations.Add("PlayersRel", ds.Tables("Players").Columns(0), ds.Tables("Results").Columns("Player_GUID"))

        'Wertungseingabe aus der Tabelle holen
        b = New WhereBuilder
        b.Add("Tourney_GUID", Tourney_GUID.ToString, WhereBuilder.Fieldtype.GUID)
        Dim TourneyDT As dsSkatAs.TourneysDataTable = DataAccess.GetTourneyDT("SELECT * FROM Tourneys WHERE " & b.Text)
        ' Only the first matching tourney row is read.
        ViererManuell = CType(TourneyDT.Rows(0), dsSkatAs.TourneysRow).QuadTables

        ' Both lists must exist before the form loads, because frmTables_Load selects
        ' lsvTables.Items(0) and calls FillPlayers(1).
        FillFreePlayers()
        FillTables()

        Cursor.Current = Cursors.Default

        Me.ShowDialog()

        Return Me.DialogResult

    End Function

    ''' <summary>
    ''' Rebuilds the free-player list from each result row with no TableNumber. It shows the last
    ''' name, with the first name as a subitem, and stores Result_GUID in Tag so the drag and
    ''' double-click handlers can find the row again.
    ''' </summary>
    Private Sub FillFreePlayers()
        Me.Cursor = Cursors.WaitCursor
        Dim ResultRow As dsSkatAs.ResultsRow
        Dim FreePlayerItem As ListViewItem
        lsvFreePlayers.BeginUpdate()
        lsvFreePlayers.Items.Clear()
        For Each ResultRow In ResultsDT.Rows
            If ResultRow.IsTableNumberNull Then
                FreePlayerItem = lsvFreePlayers.Items.Add(CType(ResultRow.GetParentRow("PlayersRel"), dsSkatAs.PlayersRow).LastName)
                FreePlayerItem.Tag = ResultRow.Result_GUID
                FreePlayerItem.ImageIndex = 0
                FreePlayerItem.SubItems.Add(CType(ResultRow.GetParentRow("PlayersRel"), dsSkatAs.PlayersRow).FirstName)
            End If
        Next
        ' Installs an ascending sorter on column 0. lsvFreePlayers_ColumnClick later reads this
        ' sorter to decide whether to flip the order.
        Dim Sorter As New ListviewColumnSorter(0, True)
        lsvFreePlayers.ListViewItemSorter = Sorter
        lsvFreePlayers.Sort()
        lsvFreePlayers.EndUpdate()
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Rebuilds the table list. 4-seat tables are numbered from 1, and 3-seat tables continue the
    ''' numbering after them. Each item's Tag is an AssignPlayerTable with its seat count and
    ''' number, and its PlayerCount is counted by scanning every row of ResultsDT for that table.
    ''' </summary>
    Private Sub FillTables()
        Me.Cursor = Cursors.WaitCursor
        Dim ResultRow As dsSkatAs.ResultsRow
        Dim TableItem As ListViewItem
        Dim TableNumber As Integer
        lsvTables.BeginUpdate()
        lsvTables.Items.Clear()
        For TableNumber = 1 To Common.GetVierer(ResultsDT.Rows.Count, ViererManuell)
            TableItem = lsvTables.Items.Add("Tisch " & TableNumber)
            TableItem.Tag = New AssignPlayerTable(4, TableNumber)
            For Each ResultRow In ResultsDT.Rows
                If Not ResultRow.IsTableNumberNull Then
                    If ResultRow.TableNumber = TableNumber Then
                        CType(TableItem.Tag, AssignPlayerTable).PlayerCount += 1
                    End If
                End If
            Next
            ' 4-seat tables use image indices 4 to 8 (4 plus the players seated), so an empty one
            ' shows image 4 and a full one image 8.
            TableItem.ImageIndex = 4 + CType(TableItem.Tag, AssignPlayerTable).PlayerCount
        Next
        ' After a VB For loop, TableNumber is one past its end value, and this upper bound is
        ' computed once from that start. Example: 4 four-seat tables leave TableNumber = 5, and
        ' with 2 three-seat tables this loop runs 5 To 2 + 5 - 1 = 6. With no four-seat tables,
        ' the first loop leaves TableNumber at 1.
        For TableNumber = TableNumber To Common.GetDreier(ResultsDT.Rows.Count, ViererManuell) + TableNumber - 1
            TableItem = lsvTables.Items.Add("Tisch " & TableNumber)
            TableItem.Tag = New AssignPlayerTable(3, TableNumber)
            For Each ResultRow In ResultsDT.Rows
                If Not ResultRow.IsTableNumberNull Then
                    If ResultRow.TableNumber = TableNumber Then
                        CType(TableItem.Tag, AssignPlayerTable).PlayerCount += 1
                    End If
                End If
            Next
            ' 3-seat tables use image indices 0 to 3.
            TableItem.ImageIndex = 0 + CType(TableItem.Tag, AssignPlayerTable).PlayerCount
        Next
        lsvTables.EndUpdate()
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Shows table TischNr, the TischNr-th item of lsvTables, whether it is selected or not.
    ''' lsvPlayers.Tag is how every later handler finds the shown table.
    ''' </summary>
    Private Sub FillPlayers(ByVal TischNr As Integer)
        Me.Cursor = Cursors.WaitCursor
        Dim ResultRow As dsSkatAs.ResultsRow
        Dim PlayerItem As ListViewItem
        ' Five slots indexed by TablePosition - 1, so players are listed in seat order whatever
        ' the row order is. Positions with no player leave empty slots, which are skipped below.
        Dim Players(4) As dsSkatAs.ResultsRow
        Dim PlayerRow As dsSkatAs.PlayersRow
        ' Item TischNr - 1 is used because FillTables numbers its items 1, 2, 3 and so on in list
        ' order.
        Headline.Caption = "Spieler an Tisch " & CType(lsvTables.Items(TischNr - 1).Tag, AssignPlayerTable).TableNumber.ToString
        lsvPlayers.Tag = lsvTables.Items(TischNr - 1)
        lsvPlayers.BeginUpdate()
        lsvPlayers.Items.Clear()
        For Each ResultRow In ResultsDT.Rows
            If Not ResultRow.IsTableNumberNull Then
                If ResultRow.TableNumber = TischNr Then
                    Players(ResultRow.TablePosition - 1) = ResultRow
                End If
            End If
        Next
        For Each ResultRow In Players
            If ResultRow IsNot Nothing Then
                ' Names come from DataAccess.PlayerLookUp by Player_GUID rather than through
                ' PlayersRel.
                PlayerRow = DataAccess.PlayerLookUp(ResultRow.Player_GUID)
                PlayerItem = lsvPlayers.Items.Add(PlayerRow.LastName & ", " & PlayerRow.FirstName)
                PlayerItem.ImageIndex = 0
                PlayerItem.Tag = ResultRow.Result_GUID
            End If
        Next
        lsvPlayers.EndUpdate()
        ' Refreshes btnUp and btnDown for the rebuilt list; with nothing selected, both end up
        ' disabled.
        lsvPlayers_Click(Me, Nothing)
        Me.Cursor = Cursors.Default
    End Sub

#End Region

#Region "Form Events"

#Region "Buttons"

    ''' <summary>
    ''' Closes without writing, so the edits stay only in ResultsDT.
    ''' </summary>
    Private Sub btnAbort_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAbort.Click
        Me.Close()
    End Sub

    Private Sub btnApply_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnApply.Click
        ' Writes the changed result rows back before closing.
        DataAccess.UpdateResultDT(ResultsDT)
        Me.Close()
    End Sub

#End Region

#Region "Listviews"

    ''' <summary>
    ''' Shows the seats of the clicked table. A click on empty space leaves the shown table
    ''' unchanged.
    ''' </summary>
    Private Sub lsvTables_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lsvTables.Click
        If lsvTables.SelectedItems.Count > 0 Then
            FillPlayers(CType(lsvTables.SelectedItems(0).Tag, AssignPlayerTable).TableNumber)
        End If
    End Sub

#Region "DragDrop"


    ''' <summary>
    ''' Gets list coordinates from the screen point by subtracting the form position, the list
    ''' position and the form's full border and caption size, then adding 3 pixels. It allows Move
    ''' only for a player payload dropped onto a table with a free seat: a 4-seat table holding 3
    ''' accepts, and a full 3-seat table refuses.
    ''' </summary>
    Private Sub lsvTables_DragOver(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles lsvTables.DragOver
        Dim X As Integer = e.X - Location.X - lsvTables.Location.X - (Size.Width - ClientSize.Width) + 3
        Dim Y As Integer = e.Y - Location.Y - lsvTables.Location.Y - (Size.Height - ClientSize.Height) + 3
        Dim ItemHit As ListViewItem = lsvTables.GetItemAt(X, Y)
        If ItemHit Is Nothing Then
            e.Effect = DragDropEffects.None
        Else
            If (e.Data.GetDataPresent("MResult_GUID") Or e.Data.GetDataPresent("FResult_GUID")) _
            And CType(ItemHit.Tag, AssignPlayerTable).MaxPlayers > CType(ItemHit.Tag, AssignPlayerTable).PlayerCount Then
                e.Effect = DragDropEffects.Move
            Else
                e.Effect = DragDropEffects.None
            End If
        End If
    End Sub


    Private Sub lsvTables_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles lsvTables.DragDrop
        ' The work is handed to AfterDrag, with the event arguments captured in the closure.
        AfterDrag(Sub() DoTablesDragDrop(sender, e))
    End Sub

    ''' <summary>
    ''' Seats the dragged player at the table under the drop point. A seated player (MResult_GUID,
    ''' from lsvPlayers) is first taken off the shown table, and the seats left there are
    ''' renumbered; a free player (FResult_GUID) is only looked up. The player then takes the next
    ''' seat, PlayerCount + 1.
    ''' </summary>
    Private Sub DoTablesDragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs)

        ' Uses the same coordinate mapping as lsvTables_DragOver, so the drop finds the item that
        ' DragOver accepted.
        Dim X As Integer = e.X - Location.X - lsvTables.Location.X - (Size.Width - ClientSize.Width) + 3
        Dim Y As Integer = e.Y - Location.Y - lsvTables.Location.Y - (Size.Height - ClientSize.Height) + 3
        Dim ItemHit As ListViewItem = lsvTables.GetItemAt(X, Y)
        Dim ResultRow As dsSkatAs.ResultsRow
        Select Case True

            Case e.Data.GetDataPresent("MResult_GUID")

                ' The source is the shown table, because MResult_GUID drags start only in
                ' lsvPlayers, which lists that table.
                Dim ListItem As ListViewItem = CType(lsvPlayers.Tag, ListViewItem)
                Dim Table As AssignPlayerTable = CType(ListItem.Tag, AssignPlayerTable)
                Table.PlayerCount -= 1
                If Table.MaxPlayers = 4 Then
                    ListItem.ImageIndex = 4 + Table.PlayerCount
                Else
                    ListItem.ImageIndex = 0 + Table.PlayerCount
                End If

                'Gezogenen Spieler vom bisherigen Tisch lösen
                ResultsDT.FindByResult_GUID(New System.Guid(e.Data.GetData("MResult_GUID").ToString)).SetTableNumberNull()

                'Position neu zuordnen
                Dim Position As Integer = 1
                ' Closes the gap: the remaining seats get positions from 1 in seat order, and
                ' position 1 becomes the Writer.
                For Each ResultRow In ResultsDT.Select("", "TablePosition")
                    If Not ResultRow.IsTableNumberNull Then
                        If ResultRow.TableNumber = Table.TableNumber Then
                            ResultRow.TablePosition = Position
                            If ResultRow.TablePosition = 1 Then
                                ResultRow.Writer = True
                            Else
                                ResultRow.Writer = False
                            End If

                            Position += 1
                        End If
                    End If
                Next

                ' Looked up again because ResultRow served as the loop variable above.
                ResultRow = ResultsDT.FindByResult_GUID(New System.Guid(e.Data.GetData("MResult_GUID").ToString))
                'Case -> Free Players
            Case e.Data.GetDataPresent("FResult_GUID")
                ResultRow = ResultsDT.FindByResult_GUID(New System.Guid(e.Data.GetData("FResult_GUID").ToString))
        End Select

        ' Example of a drop onto the same table: a 4-seat table 2 has seats 1 to 3, and the seat-1
        ' player is dropped back onto table 2. The count goes from 3 to 2, the others are
        ' renumbered 1 and 2 with the new seat 1 as Writer, then the player takes seat 3 and the
        ' count returns to 3.
        Dim ThisTable As AssignPlayerTable = CType(ItemHit.Tag, AssignPlayerTable)
        ResultRow.TableNumber = ThisTable.TableNumber
        ResultRow.TablePosition = ThisTable.PlayerCount + 1
        If ResultRow.TablePosition = 1 Then
            ResultRow.Writer = True
        Else
            ResultRow.Writer = False
        End If

        ThisTable.PlayerCount += 1
        If ThisTable.MaxPlayers = 4 Then
            ItemHit.ImageIndex = 4 + ThisTable.PlayerCount
        Else
            ItemHit.ImageIndex = 0 + ThisTable.PlayerCount
        End If
        ' Selecting the target and calling FillPlayers makes it the shown table, so lsvPlayers.Tag
        ' now points at it.
        ItemHit.Selected = True
        FillPlayers(ThisTable.TableNumber)
    End Sub

#End Region


#End Region

#Region "Freie Spieler"

#Region "DragDrop"
    ''' <summary>
    ''' Removes the selected free-player item once that player has been seated, then recolours the
    ''' list; it relies on the selection still being that player. It is called after a drag from
    ''' lsvFreePlayers ends with Move, and from lsvFreePlayers_DoubleClick.
    ''' </summary>
    Private Sub DoFreePlayersMouseMove()

        lsvFreePlayers.Items.Remove(lsvFreePlayers.SelectedItems(0))
        Dim c As New ColorChanger
        c.ColorizeList(lsvFreePlayers)

    End Sub

    ''' <summary>
    ''' Starts a drag only while a mouse button is down and the press was not the second press of a
    ''' double-click.
    ''' </summary>
    Private Sub lsvFreePlayers_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lsvFreePlayers.MouseMove

        If e.Button = Windows.Forms.MouseButtons.None Or DClick Then Exit Sub

        Dim lsv As ListView = CType(sender, ListView)

        If lsv.SelectedItems.Count < 1 Then Exit Sub

        Dim DragDropObject As New DataObject
        ' Tag holds the Result_GUID. The format name FResult_GUID tells drop targets that the
        ' player is free.
        DragDropObject.SetData("FResult_GUID", lsv.SelectedItems(0).Tag)
        Dim Effect As DragDropEffects = DragDropEffects.Move
        ' DoDragDrop returns when the drop ends. Move means a target accepted and has already
        ' seated the player, so the item is then removed here.
        Effect = lsv.DoDragDrop(DragDropObject, Effect)

        If Effect = DragDropEffects.Move Then AfterDrag(AddressOf DoFreePlayersMouseMove)

    End Sub

    ''' <summary>
    ''' Accepts only seated players from lsvPlayers, so free players cannot be dropped onto their
    ''' own list.
    ''' </summary>
    Private Sub lsvFreePlayers_DragOver(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles lsvFreePlayers.DragOver

        If e.Data.GetDataPresent("MResult_GUID") Then
            e.Effect = DragDropEffects.Move
        Else
            e.Effect = DragDropEffects.None
        End If

    End Sub

    ''' <summary>
    ''' Unseats a player of the shown table: it clears table and seat, lowers that table's count and
    ''' icon, and renumbers the seats left from 1, with position 1 as Writer. It then appends the
    ''' player to the free list and redraws the table's seats. lsvPlayers_DoubleClick uses it too.
    ''' </summary>
    Private Sub DoFreePlayersDragDrop(ByVal MResult_GUID As System.Guid)
        Dim ResultRow As dsSkatAs.ResultsRow = ResultsDT.FindByResult_GUID(MResult_GUID)

        'Daten aus der Datentabelle herausnehmen
        ResultRow.SetTableNumberNull()
        ' Unlike DoTablesDragDrop, this also clears TablePosition, since the player gets no new
        ' seat.
        ResultRow.SetTablePositionNull()

        'Liste abändern
        Dim PositionItem As ListViewItem = CType(lsvPlayers.Tag, ListViewItem)
        Dim Table As AssignPlayerTable = CType(PositionItem.Tag, AssignPlayerTable)

        Table.PlayerCount -= 1
        If Table.MaxPlayers = 4 Then
            PositionItem.ImageIndex = 4 + Table.PlayerCount
        Else
            PositionItem.ImageIndex = 0 + Table.PlayerCount
        End If

        'Position neu zuordnen
        Dim Position As Integer = 1
        Dim Row As dsSkatAs.ResultsRow
        ' Rows are taken in TablePosition order so the seats left keep their order. Example: with
        ' seats 1, 2, 3 and 4 and seat 2 removed, the former seats 1, 3 and 4 become 1, 2 and 3.
        For Each Row In ResultsDT.Select("", "TablePosition")
            If Not Row.IsTableNumberNull Then
                If Row.TableNumber = Table.TableNumber Then
                    Row.TablePosition = Position
                    If Row.TablePosition = 1 Then
                        Row.Writer = True
                    Else
                        Row.Writer = False
                    End If

                    Position += 1
                End If
            End If
        Next


        'In List View
        Dim PlayerRow As dsSkatAs.PlayersRow = DataAccess.PlayerLookUp(ResultRow.Player_GUID)
        ' Appended at the end; the list is not sorted again here.
        Dim PlayerItem As ListViewItem = lsvFreePlayers.Items.Add(PlayerRow.LastName)
        PlayerItem.SubItems.Add(PlayerRow.FirstName)
        PlayerItem.Tag = ResultRow.Result_GUID
        PlayerItem.ImageIndex = 0
        Dim Color As New ColorChanger
        Color.ColorizeList(lsvFreePlayers)
        'Spieler an Tabelle anzeigen
        FillPlayers(Table.TableNumber)
    End Sub

    Private Sub lsvFreePlayers_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles lsvFreePlayers.DragDrop
        ' The Guid is parsed here, so the deferred call captures only that value.
        Dim MResult_GUID As New System.Guid(e.Data.GetData("MResult_GUID").ToString)
        AfterDrag(Sub() DoFreePlayersDragDrop(MResult_GUID))
    End Sub

#End Region

#End Region

#Region "Spieler an Tisch"

#Region "Drag Drop"

    ''' <summary>
    ''' Uses the same drag-start guard as the free list. The payload is named MResult_GUID so that
    ''' targets know the player is seated.
    ''' </summary>
    Private Sub lsvPlayers_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lsvPlayers.MouseMove

        If e.Button = Windows.Forms.MouseButtons.None Or DClick Then Exit Sub

        Dim lsv As ListView = CType(sender, ListView)

        If lsv.SelectedItems.Count < 1 Then Exit Sub

        Dim DragDropObject As New DataObject
        DragDropObject.SetData("MResult_GUID", lsv.SelectedItems(0).Tag)
        Dim Effect As DragDropEffects = DragDropEffects.Move
        Effect = lsv.DoDragDrop(DragDropObject, Effect)

        ' Nothing is done here, because the accepting target's handler has already moved the row
        ' and redrawn lsvPlayers.
        If Effect = DragDropEffects.Move Then
            'logic written in DragDrop eventhandler
        End If

    End Sub

    ''' <summary>
    ''' Reads lsvPlayers.Tag, which frmTables_Load sets through FillPlayers(1). Accepts free players
    ''' only while the shown table has a free seat.
    ''' </summary>
    Private Sub lsvPlayers_DragOver(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles lsvPlayers.DragOver
        Dim ListItem As ListViewItem = CType(lsvPlayers.Tag, ListViewItem)
        Dim Table As AssignPlayerTable = CType(ListItem.Tag, AssignPlayerTable)
        If e.Data.GetDataPresent("FResult_GUID") And Table.MaxPlayers > Table.PlayerCount Then
            e.Effect = DragDropEffects.Move
        Else
            e.Effect = DragDropEffects.None
        End If


    End Sub

    ''' <summary>
    ''' Seats a free player at the next seat of the shown table, with position 1 becoming Writer,
    ''' and raises the table's count and icon. The free-list item is not removed here; callers
    ''' remove it through DoFreePlayersMouseMove.
    ''' </summary>
    Private Sub DoPlayersDragDrop(ByVal FResult_GUID As System.Guid)
        Dim ResultRow As dsSkatAs.ResultsRow = ResultsDT.FindByResult_GUID(FResult_GUID)

        Dim ListItem As ListViewItem = CType(lsvPlayers.Tag, ListViewItem)
        Dim Table As AssignPlayerTable = CType(ListItem.Tag, AssignPlayerTable)

        ResultRow.TableNumber = Table.TableNumber
        ResultRow.TablePosition = Table.PlayerCount + 1

        If ResultRow.TablePosition = 1 Then
            ResultRow.Writer = True
        Else
            ResultRow.Writer = False
        End If

        Table.PlayerCount += 1

        If Table.MaxPlayers = 4 Then
            CType(lsvPlayers.Tag, ListViewItem).ImageIndex = 4 + Table.PlayerCount
        Else
            CType(lsvPlayers.Tag, ListViewItem).ImageIndex = 0 + Table.PlayerCount
        End If

        FillPlayers(Table.TableNumber)
    End Sub

    Private Sub lsvPlayers_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles lsvPlayers.DragDrop
        ' Runs directly rather than through AfterDrag. lsvFreePlayers_MouseMove removes the free
        ' item once DoDragDrop returns Move.
        DoPlayersDragDrop(New System.Guid(e.Data.GetData("FResult_GUID").ToString))
    End Sub

#End Region


    ''' <summary>
    ''' Enables Up unless the selection is the first listed seat, and Down unless it is the last;
    ''' with a single player, both are disabled. FillPlayers also calls this with no event
    ''' arguments.
    ''' </summary>
    Private Sub lsvPlayers_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lsvPlayers.Click, lsvPlayers.SelectedIndexChanged
        If lsvPlayers.SelectedItems.Count > 0 Then
            If lsvPlayers.SelectedItems(0) IsNot lsvPlayers.Items(0) Then
                btnUp.Enabled = True
            Else
                btnUp.Enabled = False
            End If
            If lsvPlayers.SelectedItems(0) IsNot lsvPlayers.Items(lsvPlayers.Items.Count - 1) Then
                btnDown.Enabled = True
            Else
                btnDown.Enabled = False
            End If
        Else
            btnUp.Enabled = False
            btnDown.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Swaps seats with the player listed just above, who holds the next lower position because
    ''' FillPlayers lists by seat. Example: selecting seat 2 gives that player position 1 and
    ''' Writer, and the former seat 1 becomes position 2 without Writer.
    ''' </summary>
    Private Sub btnUp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUp.Click
        If lsvPlayers.SelectedItems.Count > 0 Then
            Dim Result As dsSkatAs.ResultsRow = ResultsDT.FindByResult_GUID(New System.Guid(lsvPlayers.SelectedItems(0).Tag.ToString))
            Dim NeighbourResult As dsSkatAs.ResultsRow = ResultsDT.FindByResult_GUID(New System.Guid(lsvPlayers.Items(lsvPlayers.SelectedItems(0).Index - 1).Tag.ToString))
            Dim TempPos As Integer = Result.TablePosition
            Result.TablePosition = NeighbourResult.TablePosition
            If Result.TablePosition = 1 Then
                Result.Writer = True
            Else
                Result.Writer = False
            End If
            NeighbourResult.TablePosition = TempPos
            If NeighbourResult.TablePosition = 1 Then
                NeighbourResult.Writer = True
            Else
                NeighbourResult.Writer = False
            End If

            ' The same ListViewItem is moved up one place, so the list keeps matching the seat
            ' order without a rebuild.
            Dim ndx As Integer = lsvPlayers.SelectedItems(0).Index
            Dim ThisItem As ListViewItem = lsvPlayers.Items(ndx)
            lsvPlayers.Items.Remove(ThisItem)
            lsvPlayers.Items.Insert(ndx - 1, ThisItem)

        End If


    End Sub

    ''' <summary>
    ''' Mirror of btnUp_Click, using the player listed just below.
    ''' </summary>
    Private Sub btnDown_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDown.Click
        If lsvPlayers.SelectedItems.Count > 0 Then
            Dim Result As dsSkatAs.ResultsRow = ResultsDT.FindByResult_GUID(New System.Guid(lsvPlayers.SelectedItems(0).Tag.ToString))
            Dim NeighbourResult As dsSkatAs.ResultsRow = ResultsDT.FindByResult_GUID(New System.Guid(lsvPlayers.Items(lsvPlayers.SelectedItems(0).Index + 1).Tag.ToString))
            Dim TempPos As Integer = Result.TablePosition
            Result.TablePosition = NeighbourResult.TablePosition
            If Result.TablePosition = 1 Then
                Result.Writer = True
            Else
                Result.Writer = False
            End If
            NeighbourResult.TablePosition = TempPos
            If NeighbourResult.TablePosition = 1 Then
                NeighbourResult.Writer = True
            Else
                NeighbourResult.Writer = False
            End If

            Dim ndx As Integer = lsvPlayers.SelectedItems(0).Index
            Dim ThisItem As ListViewItem = lsvPlayers.Items(ndx)
            lsvPlayers.Items.Remove(ThisItem)
            lsvPlayers.Items.Insert(ndx + 1, ThisItem)

        End If
    End Sub


    ''' <summary>
    ''' Unseats every player in the series and clears Writer too, then rebuilds both lists from
    ''' ResultsDT so every table count returns to zero.
    ''' </summary>
    Private Sub btnRemoveTables_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRemoveTables.Click
        Dim Row As dsSkatAs.ResultsRow
        For Each Row In ResultsDT.Rows
            Row.SetTableNumberNull()
            Row.SetTablePositionNull()
            Row.Writer = False
        Next
        FillFreePlayers()
        FillTables()
        ' The rebuilt list has new table items; the first is shown, as on load, so lsvPlayers.Tag
        ' names one of them.
        lsvTables.Items(0).Selected = True
        FillPlayers(1)

    End Sub



#End Region

    ''' <summary>
    ''' Clicking the column that is already sorted flips its direction; any other column starts
    ''' ascending. The cast expects the current sorter to be a ListviewColumnSorter, which is what
    ''' FillFreePlayers installs.
    ''' </summary>
    Private Sub lsvFreePlayers_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles lsvFreePlayers.ColumnClick

        Dim Sorter As New ListviewColumnSorter(e.Column, True)

        If Not CType(sender, ListView).ListViewItemSorter Is Nothing Then
            If CType(CType(sender, ListView).ListViewItemSorter, ListviewColumnSorter).SortColumn = Sorter.SortColumn Then
                Sorter.SortAsc = Not CType(CType(sender, ListView).ListViewItemSorter, ListviewColumnSorter).SortAsc
            End If
        End If

        CType(sender, ListView).ListViewItemSorter = Sorter
        CType(sender, ListView).Sort()
        Dim c As New ColorChanger
        c.ColorizeList(CType(sender, ListView))

    End Sub

#Region "ColumnWidth"

    ''' <summary>
    ''' Applies saved widths only when SaveColumnWidth is on. It then shows the first table, so
    ''' lsvPlayers.Tag is set before any drag or double-click handler reads it; this needs at least
    ''' one table item.
    ''' </summary>
    Private Sub frmTables_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If Settings.SaveColumnWidth Then
            Settings.SetColumnWidths(lsvFreePlayers, Settings.CLNfrmTables)
        End If
        Dim Col As New ColorChanger
        Col.ColorizeList(lsvFreePlayers)
        lsvTables.Items(0).Selected = True
        FillPlayers(1)
    End Sub

    ''' <summary>
    ''' Widths are stored on every close, whatever SaveColumnWidth says; that setting only decides
    ''' whether they are applied on load.
    ''' </summary>
    Private Sub frmTables_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        Settings.CLNfrmTables = Settings.GetColumnWidths(lsvFreePlayers)
    End Sub

    ''' <summary>
    ''' Applies the default widths string stored under the key CLNfrmTables.
    ''' </summary>
    Private Sub cmSetDefault_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmSetDefault.Click
        Settings.SetColumnWidths(lsvFreePlayers, CStr(Settings.GetDefault("CLNfrmTables")))
    End Sub


#End Region

    ''' <summary>
    ''' e.Clicks is 2 on the second press of a double-click. DClick then blocks the drag in
    ''' MouseMove so that DoubleClick can run.
    ''' </summary>
    Private Sub lsvPlayers_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lsvPlayers.MouseDown
        If e.Clicks = 2 Then DClick = True Else DClick = False
    End Sub

    Private Sub lsvFreePlayers_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lsvFreePlayers.MouseDown
        If e.Clicks = 2 Then DClick = True Else DClick = False
    End Sub

    ''' <summary>
    ''' A double-click on a seated player sends that player back to the free list, by the same path
    ''' as a drop onto lsvFreePlayers.
    ''' </summary>
    Private Sub lsvPlayers_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lsvPlayers.DoubleClick

        If lsvPlayers.SelectedItems.Count < 1 Then Exit Sub

        DoFreePlayersDragDrop(CType(lsvPlayers.SelectedItems(0).Tag, System.Guid))

    End Sub


    ''' <summary>
    ''' Seats the selected free player at the shown table if a seat is free, and removes the player
    ''' from the free list. If that fills the table and it is not the last item, the selection moves
    ''' to the next table and that table is shown, so repeated double-clicks fill the tables in
    ''' order.
    ''' </summary>
    Private Sub lsvFreePlayers_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lsvFreePlayers.DoubleClick
        Dim Table As AssignPlayerTable = CType(CType(lsvPlayers.Tag, ListViewItem).Tag, AssignPlayerTable)
        If lsvFreePlayers.SelectedItems.Count > 0 And Table.MaxPlayers > Table.PlayerCount Then
            DoPlayersDragDrop(CType(lsvFreePlayers.SelectedItems(0).Tag, System.Guid))
            DoFreePlayersMouseMove()
            If Table.PlayerCount = Table.MaxPlayers Then
                If CType(lsvPlayers.Tag, ListViewItem).Index < lsvTables.Items.Count - 1 Then
                    ' The item's Index is used both to deselect it and to select the next item.
                    ' lsvTables_Click then calls FillPlayers, which moves lsvPlayers.Tag on to the
                    ' new table.
                    Dim ZuordnungsTisch As Integer = CType(lsvPlayers.Tag, ListViewItem).Index
                    lsvTables.Items.Item(ZuordnungsTisch).Selected = False
                    lsvTables.Items.Item(ZuordnungsTisch + 1).Selected = True
                    lsvTables_Click(Me, Nothing)
                End If
            End If
        End If
    End Sub

#End Region

End Class
