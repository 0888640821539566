' Shows the tournaments from the Tourneys table in a list view and lets the user create, edit,
' delete and open them. Every change funnels into UpdateListView, which first writes pending work
' back through DataAccess and then reloads and redraws the whole list. Deletion works in two
' phases: rows are marked deleted in dt and their GUIDs are queued in DelRows until the next
' refresh saves them. Selection changes drive which buttons and menu items are enabled and what
' the status bar says, and column widths are restored on Load and stored on Closing.
Imports RallaLor.Framework.Db
Imports iTextSharp.text
Imports iTextSharp.text.pdf

Public Class frmTourneys
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Counts constructed forms; the shown code only increments it, in New.
    ''' </summary>
    Private Shared mInstances As Integer
    Sub New()
        MyBase.New()

        'Dieser Aufruf ist für den Windows Form-Designer erforderlich.
        InitializeComponent()
        mInstances += 1

    End Sub
    Public Shared ReadOnly Property Instances() As Integer
        Get
            Return mInstances
        End Get
    End Property
    ''' <summary>
    ''' Stays Nothing until the first UpdateListView, then is replaced by a freshly loaded table on
    ''' every refresh.
    ''' </summary>
    Private dt As dsSkatAs.TourneysDataTable
    Private DelRows As New ArrayList

    Public Overloads Sub Show(ByVal AddNew As Boolean)
        ' Show must come first: it raises Load, which fills dt, and NewTourney reads
        ' dt.Rows.Count.
        Me.Show()
        If AddNew Then
            NewTourney(Me, Nothing)
        End If
    End Sub

    Public Sub NewTourney(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuTourneyNew.Click, btnNew.Click, cmTourneyNew.Click
        ' Because dt was just reloaded, Rows.Count here is the number of saved tournaments, so in
        ' demo mode a third tournament is refused.
        If Common.OMED And dt.Rows.Count >= 2 Then
            MessageBox.Show("In der Demo-Version können nur maximal 2 Turniere pro Datenbank verwaltet werden.", "Demo-Version", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else
            Dim et As New frmEditTourney
            Dim SelectNewRow As Guid = et.NewTourney(dt)
            ' A Guid compared with Nothing is compared with Guid.Empty, so only a non-empty
            ' returned key triggers the refresh that selects the new row.
            If Not SelectNewRow.Equals(Nothing) Then
                UpdateListView(SelectNewRow)
            End If
        End If
    End Sub

    Private Sub EditTourney(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnEdit.Click, mnuTourneyEdit.Click, cmTourneyEdit.Click
        Dim tr As dsSkatAs.TourneysRow
        Dim fs As New frmEditTourney
        Dim lvi As ListViewItem
        If lsvTourney.SelectedItems.Count > 0 Then
            For Each lvi In lsvTourney.SelectedItems
                ' Each list item carries its tournament key in Tag, so the row is found by key
                ' rather than by list position. One dialog instance is reused for every selected
                ' item in turn.
                tr = dt.FindByTourney_GUID(CType(lvi.Tag, Guid))
                fs.EditTourney(tr)
            Next lvi
        End If
        ' Runs even with nothing selected, which saves any pending row changes and reloads the
        ' table.
        UpdateListView(Nothing)
    End Sub

    Private Sub DeleteTourney(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDelete.Click, mnuTourneyDelete.Click, cmTourneyDelete.Click
        Dim msg As String
        Dim tr As dsSkatAs.TourneysRow
        Dim lvi As ListViewItem
        If lsvTourney.SelectedItems.Count > 0 Then
            msg = "Wollen Sie das markierte Turnier wirklich löschen?"
            If lsvTourney.SelectedItems.Count > 1 Then
                msg = "Wollen Sie die markierten Turniere wirklich löschen?"
            End If
            If MessageBox.Show(msg, "Löschen von Daten bestätigen", MessageBoxButtons.YesNo, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1) = DialogResult.Yes Then
                For Each lvi In lsvTourney.SelectedItems
                    tr = dt.FindByTourney_GUID(CType(lvi.Tag, Guid))
                    ' Delete only marks the row; it is removed from the database when
                    ' UpdateListView passes dt to UpdateTourneyDT.
                    tr.Delete()
                    ' The key is queued so UpdateListView can remove this tournament's Results
                    ' rows on the next refresh.
                    DelRows.Add(CType(lvi.Tag, Guid))
                Next lvi
            End If
        End If
        UpdateListView(Nothing)
    End Sub

    Private Sub ShowTourney(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOpen.Click, mnuTourneyOpen.Click, lsvTourney.DoubleClick, cmTourneyOpen.Click
        Dim tr As dsSkatAs.TourneysRow
        Dim lvi As ListViewItem
        Dim fs As frmTourney
        If lsvTourney.SelectedItems.Count > 0 Then
            For Each lvi In lsvTourney.SelectedItems
                ' Opens a separate maximised MDI child for each selected tournament, under the
                ' same parent as this list.
                fs = New frmTourney
                fs.MdiParent = Me.MdiParent
                fs.WindowState = FormWindowState.Maximized
                tr = dt.FindByTourney_GUID(CType(lvi.Tag, Guid))
                fs.Show(tr)
            Next lvi
        End If
    End Sub

    Private Sub UpdateListView(ByVal SelectItemByGUID As Guid)
        Me.Cursor = Cursors.WaitCursor
        Dim cc As ColorChanger
        Dim tr As dsSkatAs.TourneysRow
        Dim lvi As ListViewItem
        Dim delr As Object
        If Not dt Is Nothing Then
            ' The Results rows for each queued tournament are deleted by SQL before the Tourneys
            ' changes are saved. The queue is then cleared so the next refresh does not repeat
            ' them.
            For Each delr In DelRows
                DataAccess.RunSQL("DELETE FROM Results WHERE Tourney_GUID='" & CType(delr, Guid).ToString & "'")
            Next delr
            DelRows.Clear()
            DataAccess.UpdateTourneyDT(dt)
        End If

        ' Newest tournaments come first, and tournaments with the same date are ordered by name.
        dt = DataAccess.GetTourneyDT("SELECT * FROM Tourneys ORDER BY TourneyDate DESC, Name ASC")
        cc = New ColorChanger
        lsvTourney.BeginUpdate()
        lsvTourney.Items.Clear()
        For Each tr In dt.Rows
            lvi = lsvTourney.Items.Add(New Tourney(tr).ToListViewItem)
            lvi.ImageIndex = 0
            ' Passing Nothing arrives as Guid.Empty, so no row is matched here, and the block
            ' below selects the first item instead.
            If Not SelectItemByGUID.Equals(Nothing) Then
                If DirectCast(lvi.Tag, Guid).Equals(SelectItemByGUID) Then
                    lvi.Selected = True
                End If
            End If
        Next tr
        ' Colouring runs after all items exist. Column sorting recolours the list again because
        ' the rows change order.
        cc.ColorizeList(lsvTourney)
        'Sicherstellen dass die Auswahl erscheint beim Neuanlegen
        'Falls kein zu wählendes Objekt übergeben wurde --> erster Eintrag
        If lsvTourney.Items.Count > 0 And SelectItemByGUID.Equals(Guid.Empty) Then
            ' After an edit or delete, the selection therefore moves to the top row, which is the
            ' newest tournament.
            lsvTourney.Items(0).Selected = True
        End If
        lsvTourney.EndUpdate()
        ' Gives the list focus so the selection highlight is visible.
        lsvTourney.Select()
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub frmTourneys_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        UpdateListView(Nothing)
        ' Called directly so the buttons, menus and status text match the initial selection, since
        ' the selection set during loading happens before this form is shown.
        Me.lsvTourney_SelectedIndexChanged(Me, Nothing)

        'GUI-Einstellungen anwenden
        Settings.SetColumnWidths(Me.lsvTourney, Settings.CLNfrmTourneys)
    End Sub


    Private Sub lsvTourney_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles lsvTourney.ColumnClick
        Dim cc As ColorChanger
        Dim cs As New ListviewColumnSorter(e.Column)   ' e.Column enthält den Index der geklickten Spalte
        ' Clicking the column that is already sorted flips its direction. Clicking another column
        ' keeps the new sorter's own starting direction.
        If Not (lsvTourney.ListViewItemSorter Is Nothing) AndAlso CType(lsvTourney.ListViewItemSorter, ListviewColumnSorter).SortColumn = cs.SortColumn Then
            cs.SortAsc = Not CType(lsvTourney.ListViewItemSorter, ListviewColumnSorter).SortAsc
        End If
        ' ColumnWhatever als ListViewItemSorter zuweisen
        ' Das Assoziativmodell von Windows hat zwar vorgesehen, für jeden
        ' Eintrag einen eigenen Sorter zu erstellen, doch dann geht kein
        ' Sortierwechsel.
        lsvTourney.ListViewItemSorter = cs
        lsvTourney.Sort()
        cc = New ColorChanger
        cc.ColorizeList(lsvTourney)
    End Sub

    Private Sub lsvTourney_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lsvTourney.SelectedIndexChanged
        If lsvTourney.SelectedItems.Count > 0 Then
            Me.btnDelete.Enabled = True
            Me.btnEdit.Enabled = True
            Me.btnOpen.Enabled = True
            Me.cmTourneyDelete.Enabled = True
            Me.cmTourneyEdit.Enabled = True
            Me.cmTourneyOpen.Enabled = True
            Me.mnuTourneyDelete.Enabled = True
            Me.mnuTourneyEdit.Enabled = True
            Me.mnuTourneyOpen.Enabled = True
            ' For example, 3 items with 1 selected gives "3 Turniere - 1 ausgewählt". With a
            ' single item, no "e" is appended.
            Me.stb.Panels(0).Text = Me.lsvTourney.Items.Count.ToString() & " Turnier"
            If lsvTourney.Items.Count > 1 Then Me.stb.Panels(0).Text &= "e"
            Me.stb.Panels(0).Text &= " - " & Me.lsvTourney.SelectedItems.Count.ToString() & " ausgewählt"
        Else
            Me.btnDelete.Enabled = False
            Me.btnEdit.Enabled = False
            Me.btnOpen.Enabled = False
            Me.cmTourneyDelete.Enabled = False
            Me.cmTourneyEdit.Enabled = False
            Me.cmTourneyOpen.Enabled = False
            Me.mnuTourneyDelete.Enabled = False
            Me.mnuTourneyEdit.Enabled = False
            Me.mnuTourneyOpen.Enabled = False
            Me.stb.Panels(0).Text = Me.lsvTourney.Items.Count.ToString() & " Turnier"
            If lsvTourney.Items.Count > 1 Then Me.stb.Panels(0).Text &= "e"
            Me.stb.Panels(0).Text &= " - keins ausgewählt"
        End If
    End Sub

    Private Sub cmSetDefault_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmSetDefault.Click
        ' Restores the widths stored as the default for this setting, without saving them yet.
        Settings.SetColumnWidths(Me.lsvTourney, CStr(Settings.GetDefault("CLNfrmTourneys")))
    End Sub

    Private Sub frmTourneys_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        ' Saves the current widths, which Load applies again the next time the form opens.
        Settings.CLNfrmTourneys = Settings.GetColumnWidths(Me.lsvTourney)
    End Sub
End Class
