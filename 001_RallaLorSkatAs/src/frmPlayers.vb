' Manages the player list of the current database: the list view lsvPlayers is filled from the
' PlayersDataTable held in dt, and the new, edit and delete handlers change rows of that same
' table through frmEditPlayer or row.Delete. Each of these handlers ends in UpdateListView, which
' first writes pending changes of dt back through DataAccess.UpdatePlayerDT and only then reloads
' dt. Edits must therefore be made on the current dt before the refresh replaces it. Selection
' changes toggle the edit and delete commands and the status text, column clicks re-sort and
' recolour the list, and column widths are restored on Load and saved on Closing.
Partial Public Class frmPlayers

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        mInstances += 1
    End Sub

    ''' <summary>
    ''' Counts constructor calls; nothing in this class decrements it, so it reflects forms created
    ''' rather than forms currently open.
    ''' </summary>
    Private Shared mInstances As Integer
    Public Shared ReadOnly Property Instances() As Integer
        Get
            Return mInstances
        End Get
    End Property

    ''' <summary>
    ''' Table behind the list, Nothing until the first UpdateListView, which is why that method
    ''' checks it before saving. Each refresh replaces it with a new table, so rows fetched from it
    ''' must not be kept across a refresh.
    ''' </summary>
    Private dt As dsSkatAs.PlayersDataTable

    ''' <summary>
    ''' Show runs first so Load has already filled dt before NewPlayer checks its row count and
    ''' passes it to the dialog.
    ''' </summary>
    Public Overloads Sub Show(ByVal AddNew As Boolean)
        Me.Show()
        If AddNew = True Then
            'Neuen Spieler anlegen
            NewPlayer(Me, Nothing)
        End If
    End Sub

    'Neuen Spieler anlegen
    Public Sub NewPlayer(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmNew.Click, mnuPlayerNew.Click, btnNew.Click
        ' When Common.OMED is True the table is capped: with 30 or more rows the message is shown
        ' and no dialog opens. Example: with 30 rows loaded, 30 >= 30 holds and the method exits.
        If Common.OMED And dt.Rows.Count >= 30 Then
            MessageBox.Show("In der Demo-Version können nur maximal 30 Spieler pro Datenbank verwaltet werden.", "Demo-Version", _
                MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        Dim dr As DialogResult
        Dim Players As frmEditPlayer = New frmEditPlayer

        ' Repeats the dialog for as long as it returns OK, so several players can be entered in a
        ' row. Each pass refreshes the list, which saves the new row and reloads dt before the
        ' next NewPlayer call receives it. Any other result ends the loop after a final refresh.
        Do
            'Neuen Spieler anlegen
            dr = Players.NewPlayer(dt)

            'Listview aktualisieren
            UpdateListView()

        Loop While dr = Windows.Forms.DialogResult.OK
    End Sub

    'Spieler bearbeiten
    Private Sub EditPlayer(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmEdit.Click, btnEdit.Click, mnuPlayerEdit.Click, lsvPlayers.DoubleClick
        Dim row As dsSkatAs.PlayersRow
        Dim Players As frmEditPlayer = New frmEditPlayer

        ' Each selected item carries its player GUID in Tag. The matching row is looked up in dt,
        ' and the rows are edited one after another with the same dialog instance.
        If Me.lsvPlayers.SelectedItems.Count > 0 Then
            'Über alle markierten Elemente iterieren
            For Each li As ListViewItem In lsvPlayers.SelectedItems
                row = dt.FindByPlayer_GUID(CType(li.Tag, Guid))

                Players.EditPlayer(row)
            Next
        End If
        ' Refreshes even when nothing was selected; this also saves whatever row changes the
        ' dialogs made.
        UpdateListView()
    End Sub

    'Spieler löschen
    Private Sub DeletePlayer(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmDelete.Click, btnDelete.Click, mnuPlayerDelete.Click
        Dim strMessage As String
        Dim row As dsSkatAs.PlayersRow

        If Me.lsvPlayers.SelectedItems.Count > 0 Then
            'Fragen
            strMessage = "Wollen Sie den markierten Spieler wirklich löschen?"
            ' Switches to the plural wording when more than one player is marked.
            If Me.lsvPlayers.SelectedItems.Count > 1 Then strMessage = "Wollen Sie die markierten Spieler wirklich löschen?"
            If MessageBox.Show(strMessage, "Löschen von Daten bestätigen", _
                MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1) = DialogResult.Yes Then

                ' Rows are only marked deleted here. The removal reaches the database when
                ' UpdateListView passes dt to DataAccess.UpdatePlayerDT.
                For Each li As ListViewItem In Me.lsvPlayers.SelectedItems
                    row = dt.FindByPlayer_GUID(CType(li.Tag, Guid))
                    row.Delete()
                Next
            End If
        End If
        UpdateListView()
    End Sub

    'Listview aktualisieren 
    Private Sub UpdateListView()
        Dim row As dsSkatAs.PlayersRow
        Dim li As ListViewItem
        Dim clr As ColorChanger

        ' Saves the old table before replacing it with a fresh query sorted by last and first
        ' name. Swapping these steps would discard unsaved edits and deletions. On the first call
        ' dt is Nothing, so only the load happens.
        Me.Cursor = Cursors.WaitCursor

        'Änderungen speichern
        If Not dt Is Nothing Then Call DataAccess.UpdatePlayerDT(dt)

        'Spielerdaten laden
        dt = DataAccess.GetPlayerDT("SELECT * FROM Players ORDER BY Lastname, Firstname")

        'Colorchanger aktualisieren
        clr = New ColorChanger

        'Listview füllen
        Me.lsvPlayers.BeginUpdate()
        Me.lsvPlayers.Items.Clear()
        ' Each row becomes one item built by Player.ToListViewItem, and every item gets image
        ' index 0.
        For Each row In dt.Rows
            With Me.lsvPlayers
                li = .Items.Add(New Player(row).ToListViewItem)
                li.ImageIndex = 0
            End With

        Next

        'Listview nach Status und Namen ordnen (Ist im Dataadapter erledigt!)
        clr.ColorizeList(lsvPlayers)

        'Ersten Spieler auswählen
        If lsvPlayers.Items.Count > 0 Then lsvPlayers.Items(0).Selected = True

        'Listview aktivieren
        lsvPlayers.Select()
        ' Ends the batch update begun before the clear, so the list repaints once with all items,
        ' colours and the selection.
        Me.lsvPlayers.EndUpdate()

        Me.Cursor = Cursors.Default
    End Sub

    'Fenster initialisieren
    Private Sub frmPlayers_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        'Gespeicherte Spaltenbreite laden 
        If Settings.SaveColumnWidth = True Then Call Settings.SetColumnWidths(lsvPlayers, Settings.CLNfrmPlayers)

        'Listview aktualisieren
        Call UpdateListView()

        'Werte anzeigen
        lsvPlayers_SelectedIndexChanged(Me, Nothing)
    End Sub

    'Spalten sortieren bei linkem Mausklick
    Private Sub lsvPlayers_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles lsvPlayers.ColumnClick
        Dim oCompare As ListviewColumnSorter
        Dim cc As ColorChanger

        'SortColumn erzeugen
        oCompare = New ListviewColumnSorter(e.Column, True)

        'ASC Inf festlegen
        If Not Me.lsvPlayers.ListViewItemSorter Is Nothing Then
            ' Clicking the column that is already sorted inverts its direction; any other column
            ' keeps the direction given to the new sorter. Example: a second click on the same
            ' column flips the order set by the first.
            If CType(Me.lsvPlayers.ListViewItemSorter, ListviewColumnSorter).SortColumn = oCompare.SortColumn Then
                'Sortierung umkehren
                oCompare.SortAsc = Not CType(Me.lsvPlayers.ListViewItemSorter, ListviewColumnSorter).SortAsc
            End If
        End If

        'Name in IComparer Type umwandeln für Verarbeitung of System.Windows.Forms.ListView
        Me.lsvPlayers.ListViewItemSorter = CType(oCompare, IComparer)

        'Schnittstelle aufrufen um die Listview zu sortieren 
        Me.lsvPlayers.Sort()

        'Listview färben
        cc = New ColorChanger
        ' Runs after Sort so the colouring is applied to the items in their new order.
        cc.ColorizeList(Me.lsvPlayers)
    End Sub

    ''' <summary>
    ''' Keeps the edit and delete commands in the buttons, context menu and main menu in step with
    ''' the selection. The first status panel shows total and selected counts, e.g. "12 Spieler - 3
    ''' ausgewählt".
    ''' </summary>
    Private Sub lsvPlayers_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lsvPlayers.SelectedIndexChanged
        'Aktivieren, wenn Elemente vorhanden sind
        If lsvPlayers.SelectedItems.Count > 0 Then
            Me.btnDelete.Enabled = True
            Me.btnEdit.Enabled = True
            Me.cmDelete.Enabled = True
            Me.cmEdit.Enabled = True
            Me.mnuPlayerDelete.Enabled = True
            Me.mnuPlayerEdit.Enabled = True

            Me.stb.Panels(0).Text = Me.lsvPlayers.Items.Count.ToString _
            & " Spieler - " & Me.lsvPlayers.SelectedItems.Count.ToString & " ausgewählt"

        Else
            Me.btnDelete.Enabled = False
            Me.btnEdit.Enabled = False
            Me.cmDelete.Enabled = False
            Me.cmEdit.Enabled = False
            Me.mnuPlayerDelete.Enabled = False
            Me.mnuPlayerEdit.Enabled = False

            Me.stb.Panels(0).Text = Me.lsvPlayers.Items.Count.ToString & " Spieler - keine ausgewählt"
        End If
    End Sub

    'Momentane Einstellungen speichern
    Private Sub frmPlayers_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        ' Stores the current widths so the next Load can restore them when
        ' Settings.SaveColumnWidth is True.
        Settings.CLNfrmPlayers = Settings.GetColumnWidths(lsvPlayers)
    End Sub

    Private Sub cmSetDefault_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmSetDefault.Click
        ' Resets the columns to the stored default widths; on Closing these are saved like any
        ' manual change.
        Call Settings.SetColumnWidths(lsvPlayers, Settings.GetDefault("CLNfrmPlayers"))
    End Sub

    'Spielerliste drucken
    Private Sub PrintPlayerlist_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPrintPlayerlist.Click, cmPrintPlayerlist.Click, btnPrintPlayerlist.Click
        Dim p As Print = New Print
        p.PrintPlayerList()
    End Sub

    Private Sub mnuPlayersInput_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPlayersInput.Click
        Dim pi As frmPlayersInput = New frmPlayersInput
        ' Reloads the list only when the input dialog returns OK. The dialog is disposed in either
        ' case, since ShowDialog leaves that to the caller.
        If pi.ShowDialog = DialogResult.OK Then
            Me.UpdateListView()
        End If
        pi.Dispose()
    End Sub
End Class
