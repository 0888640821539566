''' <summary>
''' Lists tourneys newest first, and when one is clicked builds a tree holding an overall node, a
''' participants branch and one node per series and table, each tagged with a Node that carries its
''' kind and the keys needed later. Clicking a tree node builds a Results query shaped by that
''' node's kind and fills lsvResults in the query's order, numbering the rows as ranks. UpdateShow
''' stores the chosen tourney in Tourney_GUID, and every later result query reads that field, so the
''' tree must be built before results are shown. Columns 4 and 5 of lsvResults (table and position)
''' are hidden by setting their width to 0 for some node kinds. Their last visible widths are kept
''' in Column4 and Column5 and restored before widths are saved on closing. Printing dispatches on
''' the node kind and is disabled for player nodes and untagged nodes.
''' </summary>
Public Class frmOverview
    Inherits System.Windows.Forms.Form

    Private Tourney_GUID As System.Guid

    ''' <summary>
    ''' Last nonzero widths of results columns 4 and 5, taken before a node kind hides them and used
    ''' to show them again; they stay 0 until such a width has been seen.
    ''' </summary>
    Private Column4, Column5 As Int32


    ''' <summary>
    ''' Tag object for tree nodes: the node kind plus the keys used by the result queries and by
    ''' printing; Series and Table hold the 1-based loop counters as strings.
    ''' </summary>
    Private Class Node

        Enum NodeType
            Total
            Series
            Table
            Player
        End Enum

        Private mType As NodeType
        Private mGuid As System.Guid
        Private mSeries, mTable As String

        ''' <summary>
        ''' Fields not passed stay at their defaults (Guid.Empty, Nothing), so only the keys a node
        ''' kind needs are set.
        ''' </summary>
        Sub New(ByVal Type As NodeType)
            mType = Type
        End Sub
        ''' <summary>
        ''' For Player nodes GUID holds the player's id, not the tourney's; the tourney then comes
        ''' from Tourney_GUID on the form.
        ''' </summary>
        Sub New(ByVal Type As NodeType, ByVal GUID As Guid)
            mType = Type
            mGuid = GUID
        End Sub
        Sub New(ByVal Type As NodeType, ByVal GUID As Guid, ByVal Series As String)
            mType = Type
            mGuid = GUID
            mSeries = Series
        End Sub
        Sub New(ByVal Type As NodeType, ByVal GUID As Guid, ByVal Series As String, ByVal Table As String)
            mType = Type
            mGuid = GUID
            mSeries = Series
            mTable = Table
        End Sub


        Property Type() As NodeType
            Get
                Return mType
            End Get
            Set(ByVal Value As NodeType)
                mType = Value
            End Set
        End Property

        Property GUID() As System.Guid
            Get
                Return mGuid
            End Get
            Set(ByVal Value As System.Guid)
                mGuid = Value
            End Set
        End Property

        Property Series() As String
            Get
                Return mSeries
            End Get
            Set(ByVal Value As String)
                mSeries = Value
            End Set
        End Property

        Property Table() As String
            Get
                Return mTable
            End Get
            Set(ByVal Value As String)
                mTable = Value
            End Set
        End Property

    End Class

#Region " Functions & Subs "
    Private Sub SplitterH_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles SplitterH.DoubleClick
        ' "/" yields a Double that is converted back to Integer; e.g. pnlLeft height 600 gives 600
        ' / 2 - 2 = 298.
        pnlTourneys.Height = (pnlLeft.Height / 2) - 2
    End Sub

    Private Sub SplitterV_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles SplitterV.DoubleClick
        ' Sets the left panel to 30 percent of the client width minus 2; e.g. width 1000 gives
        ' 1000 / 10 * 3 - 2 = 298.
        pnlLeft.Width = (Me.ClientSize.Width / 10 * 3) - 2
    End Sub

    Private Sub mnuOverviewOrderWindows_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuOverviewOrderWindows.Click
        ' The splitter handlers ignore sender and e, so passing Nothing for the event args is
        ' enough to reuse them.
        SplitterH_DoubleClick(Me, Nothing)
        SplitterV_DoubleClick(Me, Nothing)
    End Sub

#End Region

    Private Sub frmOverview_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The tourney list is filled first; the tree stays empty until a tourney is clicked, and
        ' the stored column widths are applied last, only when saving widths is switched on.
        UpdateTourneys()
        trvShow.Nodes.Clear()
        SplitterH_DoubleClick(Me, Nothing)
        SplitterV_DoubleClick(Me, Nothing)
        If Settings.SaveColumnWidth Then
            Settings.SetColumnWidths(lsvTourney, Settings.CLNfrmOverviewTourneys)
            Settings.SetColumnWidths(lsvResults, Settings.CLNfrmOverviewResults)
        End If
    End Sub

#Region " Auswertungen anzeigen "
    ''' <summary>
    ''' Each row's Tag keeps the tourney GUID, which lsvTourney_Click passes on to UpdateShow.
    ''' </summary>
    Public Sub UpdateTourneys()
        Me.Cursor = Cursors.WaitCursor
        'Load the Tourneys
        Dim dtTourney As dsSkatAs.TourneysDataTable = DataAccess.GetTourneyDT("SELECT * FROM Tourneys ORDER BY TourneyDate DESC")

        ' Fill the ListView with the Tourney-Names
        Dim itm As ListViewItem
        For Each dr As dsSkatAs.TourneysRow In dtTourney.Rows
            itm = lsvTourney.Items.Add(dr.Name)
            itm.Tag = dr.Tourney_GUID
            ' A null date still gets an empty subitem, so every row has the same number of
            ' columns.
            If Not dr.IsTourneyDateNull Then
                itm.SubItems.Add(dr.TourneyDate.ToShortDateString)
            Else
                itm.SubItems.Add("")
            End If
            itm.ImageIndex = 0
            itm = Nothing
        Next
        'Änder die Farbe "Jeder 2.Zeile"
        Dim C As New ColorChanger
        ' Alternating colours follow row order, so they are applied only after all rows are added.
        C.ColorizeList(lsvTourney)
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub UpdateShow(ByVal T_GUID As System.Guid)
        Me.Cursor = Cursors.WaitCursor
        ' Kept in the field because trvShow_Click builds its queries from it, not from the node's
        ' Tag.
        Tourney_GUID = T_GUID
        Dim dr As DataRow : Dim dt As New DataTable
        ' BeginUpdate/EndUpdate suppress repainting while the whole tree is rebuilt.
        trvShow.BeginUpdate()
        trvShow.Nodes.Clear()

        ' Root
        Dim RootNode As TreeNode = trvShow.Nodes.Add("Gesamtübersicht")
        RootNode.ImageIndex = 0
        RootNode.SelectedImageIndex = 0
        RootNode.Tag = New Node(Node.NodeType.Total, Tourney_GUID)

        'Load the Series
        Dim mWhere As New WhereBuilder
        Dim sb As New System.Text.StringBuilder("")
        Dim sb_Where As New System.Text.StringBuilder("")
        mWhere.Add("Tourney_GUID", Tourney_GUID.ToString, WhereBuilder.Fieldtype.GUID)

        ' Inner query: ids of players with at least one result in this tourney that has a table
        ' number; GROUP BY yields each id once.
        sb_Where.Append("SELECT Player_GUID FROM Results WHERE")
        sb_Where.Append(" TableNumber Is Not Null AND " & mWhere.Text)
        sb_Where.Append(" GROUP BY Player_GUID")

        sb.Append("SELECT Players.Player_GUID, Players.FirstName, Players.LastName")
        sb.Append(" FROM Players")
        sb.Append(" WHERE Player_GUID IN (" & sb_Where.ToString & ")")
        sb.Append(" ORDER BY LastName, FirstName")

        dt = DataAccess.GetDT(sb.ToString)

        ' The label shows the count, e.g. 12 rows give "Teilnehmer (12)"; this node gets no Tag,
        ' so clicking it shows nothing and printing stays disabled.
        Dim RootNode_PCount As TreeNode = RootNode.Nodes.Add("Teilnehmer (" & dt.Rows.Count.ToString & ")")
        RootNode_PCount.ImageIndex = 3
        RootNode_PCount.SelectedImageIndex = 3
        'With TreeNode "Players"
        For Each dr In dt.Rows
            Dim PlayerNode As TreeNode = RootNode_PCount.Nodes.Add(dr.Item("LastName").ToString & ", " & dr.Item("FirstName").ToString)
            ' Player rows are listed by last name, then first name, as the query orders them.
            PlayerNode.Tag = New Node(Node.NodeType.Player, dr.Item("Player_GUID"))
            PlayerNode.ImageIndex = 3
            PlayerNode.SelectedImageIndex = 3
            PlayerNode = Nothing
        Next

        Dim SeriesCount As Integer, TableCount As Integer

        'With TreeNode "Tourney"
        For SeriesCount = 1 To DataAccess.SeriesCount(Tourney_GUID)
            'Insert a Series Subnode into TreeNote "Tourney"
            Dim SeriesNode As TreeNode = RootNode.Nodes.Add("Serie " & SeriesCount.ToString)
            ' The series number is kept as text, e.g. "2", and later added to the WHERE clause as
            ' a numeric field. If SeriesCount returns 0, no series nodes are added.
            SeriesNode.Tag = New Node(Node.NodeType.Series, Tourney_GUID, SeriesCount.ToString)
            SeriesNode.ImageIndex = 1
            SeriesNode.SelectedImageIndex = 1
            'Enter a TreeNode "Table" to TreeNode "Series"
            'Anzahl Tische bezogen auf gesamtes Tournier, um Anlegen von
            'Ergebnissen für nicht vorhandene Spieler/Tische zu ermöglichen
            For TableCount = 1 To DataAccess.TableCount(Tourney_GUID)
                ' Every series gets the same table nodes; e.g. 3 series and 8 tables give 24 table
                ' nodes.
                Dim TableNode As TreeNode = SeriesNode.Nodes.Add("Tisch " & TableCount.ToString)
                TableNode.Tag = New Node(Node.NodeType.Table, Tourney_GUID, SeriesCount.ToString, TableCount.ToString)
                TableNode.ImageIndex = 2
                TableNode.SelectedImageIndex = 2
                TableNode = Nothing
            Next
        Next

        RootNode.Expand()
        trvShow.EndUpdate()
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub lsvTourney_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lsvTourney.Click
            ' The clicked item's Tag is the tourney GUID set in UpdateTourneys; the tree is
            ' rebuilt for it.
            UpdateShow(CType(lsvTourney.SelectedItems(0).Tag, System.Guid))
    End Sub

    Private Sub cmTrvPrint_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmTrvPrint.Click, btnPrint.Click
            ' Player nodes match no Case, so nothing is printed for them; cmTrv_Popup normally
            ' disables both print controls in that case.
            Dim n As Node = trvShow.SelectedNode.Tag
            Dim P As New Print
            Select Case n.Type
                Case Node.NodeType.Total
                    P.PrintResult(n.GUID)
                Case Node.NodeType.Series
                    P.PrintResult(n.GUID, n.Series)
                Case Node.NodeType.Table
                    P.PrintResult(n.GUID, n.Series, n.Table)
            End Select
    End Sub

    Private Sub trvShow_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles trvShow.AfterSelect
        ' Reuses the popup handler so btnPrint's enabled state follows the selection, not only the
        ' context menu.
        cmTrv_Popup(Me, Nothing)
    End Sub

    Private Sub cmTrv_Popup(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmTrv.Popup
        ' Printing is enabled only for a selected node whose Tag is a non-player Node; untagged
        ' nodes, such as the participants header, fall through to the Else branch.
        If trvShow.SelectedNode Is Nothing Then
            cmTrvPrint.Enabled = False
            btnPrint.Enabled = False
        ElseIf Not trvShow.SelectedNode.Tag Is Nothing AndAlso _
            CType(trvShow.SelectedNode.Tag, Node).Type <> Node.NodeType.Player Then
            cmTrvPrint.Enabled = True
            btnPrint.Enabled = True
        Else
            cmTrvPrint.Enabled = False
            btnPrint.Enabled = False
        End If
    End Sub


    Private Sub trvShow_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles trvShow.MouseDown
        ' Selects the node under the pointer on any mouse button, so a right-click context menu
        ' and its print entry act on the node that was clicked.
        If Not trvShow.GetNodeAt(e.X, e.Y) Is Nothing Then
            trvShow.SelectedNode = trvShow.GetNodeAt(e.X, e.Y)
        End If
    End Sub

    Private Sub cmTourneySetDefault_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmTourneySetDefault.Click
        ' Resets only the tourney list's columns to the stored defaults; the results list has its
        ' own reset.
        RallaLor.SkatAs.Settings.SetColumnWidths(lsvTourney, RallaLor.SkatAs.Settings.GetDefault("CLNfrmOverviewTourneys"))
    End Sub

    Private Sub frmOverview_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        Settings.CLNfrmOverviewTourneys = Settings.GetColumnWidths(lsvTourney)
        ' A column hidden at width 0 gets its remembered width back, so the settings do not keep
        ' it hidden on the next load.
        If lsvResults.Columns(4).Width = 0 Then
            lsvResults.Columns(4).Width = Column4
        End If
        If lsvResults.Columns(5).Width = 0 Then
            lsvResults.Columns(5).Width = Column5
        End If

        Settings.CLNfrmOverviewResults = Settings.GetColumnWidths(lsvResults)
    End Sub
    ''' <summary>
    ''' One handler serves both lists; a new sorter object is made on each click.
    ''' </summary>
    Private Sub lsv_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles lsvTourney.ColumnClick, lsvResults.ColumnClick
        Dim lsv As ListView = sender
        Dim Sorter As New ListviewColumnSorter(e.Column, True)
        ' Platz, Tisch, Pos., Gew., Verl., Punkte and Ergebnis hold numbers.
        Sorter.SortNumeric = lsv Is lsvResults AndAlso Array.IndexOf(New Integer() {1, 4, 5, 6, 7, 8, 9}, e.Column) >= 0
        ' Clicking the column that is already sorted flips the direction; any other column starts
        ' with the direction given to the constructor.
        If Not lsv.ListViewItemSorter Is Nothing AndAlso CType(lsv.ListViewItemSorter, ListviewColumnSorter).SortColumn = Sorter.SortColumn Then
            Sorter.SortAsc = Not CType(lsv.ListViewItemSorter, ListviewColumnSorter).SortAsc
        End If
        lsv.ListViewItemSorter = Sorter
        lsv.Sort()

        Dim c As New ColorChanger
        ' Sorting changes row order, so the alternating colours are applied again.
        c.ColorizeList(lsv)
    End Sub
    Private Sub trvShow_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles trvShow.Click
        Dim dr As DataRow, dt As DataTable
        Dim i As Integer
        If Not trvShow.SelectedNode Is Nothing Then
            ' Untagged nodes (the participants header) leave the current results untouched.
            If trvShow.SelectedNode.Tag Is Nothing Then
                Exit Sub
            End If
            Me.Cursor = Cursors.WaitCursor
            lsvResults.BeginUpdate()
            ' Removing the sorter first keeps the new rows in the query's order, which the rank
            ' numbers in column 1 follow.
            lsvResults.ListViewItemSorter = Nothing
            lsvResults.Items.Clear()
            Dim sb As New System.Text.StringBuilder
            Dim sb_Where As New System.Text.StringBuilder

            Dim mWhere As New WhereBuilder
            dt = New DataTable
            Dim mNode As Node = CType(trvShow.SelectedNode.Tag, Node)

            ' Taken before any branch below sets a width to 0; the nonzero check stops a hidden
            ' column from overwriting the remembered width.
            If lsvResults.Columns(4).Width <> 0 Then Column4 = lsvResults.Columns(4).Width
            If lsvResults.Columns(5).Width <> 0 Then Column5 = lsvResults.Columns(5).Width


            ' Every query is limited to the tourney last loaded into the tree.
            mWhere.Add("Tourney_GUID", Tourney_GUID.ToString, WhereBuilder.Fieldtype.GUID)
            If mNode.Type = Node.NodeType.Total Then
                ' One summed row per player, ranked by total points. Table and position have no
                ' single value here, so both columns are hidden and their cells are left blank.
                sb.Append("SELECT Results.Player_GUID, (SELECT LastName FROM Players WHERE Player_GUID=Results.Player_GUID) AS LastName, (SELECT FirstName FROM Players WHERE Player_GUID=Results.Player_GUID) AS FirstName, Sum(Results.GamesWon) AS [SumGamesWon], Sum(Results.GamesLost) AS [SumGamesLost], Sum(Results.Points) AS [SumPoints], Sum(Results.TotalPoints) AS [SumTotalPoints], Min(Results.Writer) AS [SumWriter]")
                sb.Append(" FROM Results")
                sb.Append(" WHERE " & mWhere.Text)
                sb.Append(" GROUP BY Results.Player_GUID")
                sb.Append(" ORDER BY Sum(Results.TotalPoints) DESC")
                txtSeries.Text = ""
                txtTable.Text = ""
                lsvResults.Columns(4).Width = 0
                lsvResults.Columns(5).Width = 0
            End If

            ' Each result row of the chosen player in this tourney, with its table and position,
            ' best total first.
            If mNode.Type = Node.NodeType.Player Then
                ' WhereClause from all that's needed
                mWhere.Add("Player_GUID", mNode.GUID.ToString, WhereBuilder.Fieldtype.GUID)

                'Statement for FieldList
                sb.Append("SELECT Results.Player_GUID, (SELECT LastName FROM Players WHERE Player_GUID=Results.Player_GUID) AS LastName, (SELECT FirstName FROM Players WHERE Player_GUID=Results.Player_GUID) AS FirstName, Results.TableNumber, Results.TablePosition, Results.GamesWon AS [SumGamesWon], Results.GamesLost AS [SumGamesLost], Results.Points AS [SumPoints], Results.TotalPoints AS [SumTotalPoints], Results.Writer AS [SumWriter]")
                sb.Append(" FROM Results")
                sb.Append(" WHERE " & mWhere.Text)
                sb.Append(" ORDER BY Results.TotalPoints DESC")
                txtSeries.Text = ""
                txtTable.Text = ""
                lsvResults.Columns(4).Width = Column4
                lsvResults.Columns(5).Width = Column5
            End If

            ' All rows of one series, with table and position shown; the series number also goes
            ' into txtSeries.
            If mNode.Type = Node.NodeType.Series Then
                ' WhereClause from all that's needed
                mWhere.Add("Series", mNode.Series.ToString, WhereBuilder.Fieldtype.Numeric)

                'Statement for FieldList
                sb.Append("SELECT Results.Player_GUID, (SELECT LastName FROM Players WHERE Player_GUID=Results.Player_GUID) AS LastName, (SELECT FirstName FROM Players WHERE Player_GUID=Results.Player_GUID) AS FirstName, Results.TableNumber, Results.TablePosition, Results.GamesWon AS [SumGamesWon], Results.GamesLost AS [SumGamesLost], Results.Points AS [SumPoints], Results.TotalPoints AS [SumTotalPoints], Results.Writer AS [SumWriter]")
                sb.Append(" FROM Results")
                sb.Append(" WHERE " & mWhere.Text)
                sb.Append(" ORDER BY Results.TotalPoints DESC")
                txtSeries.Text = mNode.Series
                txtTable.Text = ""
                lsvResults.Columns(4).Width = Column4
                lsvResults.Columns(5).Width = Column5
            End If

            ' A single table within a series; the table number is already in txtTable, so only the
            ' table column is hidden.
            If mNode.Type = Node.NodeType.Table Then
                ' WhereClause from all that's needed
                mWhere.Add("Series", mNode.Series.ToString, WhereBuilder.Fieldtype.Numeric)
                mWhere.Add("TableNumber", mNode.Table.ToString, WhereBuilder.Fieldtype.Numeric)

                'Statement for FieldList
                sb.Append("SELECT Results.Player_GUID, (SELECT LastName FROM Players WHERE Player_GUID=Results.Player_GUID) AS LastName, (SELECT FirstName FROM Players WHERE Player_GUID=Results.Player_GUID) AS FirstName, Results.TablePosition, Results.GamesWon AS [SumGamesWon], Results.GamesLost AS [SumGamesLost], Results.Points AS [SumPoints], Results.TotalPoints AS [SumTotalPoints], Results.Writer AS [SumWriter]")
                sb.Append(" FROM Results")
                sb.Append(" WHERE " & mWhere.Text)
                sb.Append(" ORDER BY Results.TotalPoints DESC")
                txtSeries.Text = mNode.Series
                txtTable.Text = mNode.Table
                lsvResults.Columns(4).Width = 0
                lsvResults.Columns(5).Width = Column5
            End If

            dt = DataAccess.GetDT(sb.ToString)
            i = 0
            ' The queries return a fixed set of field aliases, so the loop below reads the same
            ' columns whatever the node kind.
            For Each dr In dt.Rows
                i += 1
                ' SubItems at ListView
                Dim itm As ListViewItem = lsvResults.Items.Add("")
                ' Rank is the 1-based row index in query order; e.g. the third row gets "3".
                itm.SubItems.Add(i.ToString)
                itm.SubItems.Add(dr.Item("LastName").ToString)
                itm.SubItems.Add(dr.Item("FirstName").ToString)
                ' Blank placeholders keep the subitems aligned, so games won always lands in
                ' column 6, whichever branch ran.
                If mNode.Type = Node.NodeType.Total Then
                    itm.SubItems.Add("")
                    itm.SubItems.Add("")
                End If
                If mNode.Type = Node.NodeType.Series Or mNode.Type = Node.NodeType.Player Then
                    itm.SubItems.Add(dr.Item("TableNumber").ToString)
                    itm.SubItems.Add(dr.Item("TablePosition").ToString)
                End If
                If mNode.Type = Node.NodeType.Table Then
                    itm.SubItems.Add("")
                    itm.SubItems.Add(dr.Item("TablePosition").ToString)
                End If
                itm.SubItems.Add(dr.Item("SumGamesWon").ToString)
                itm.SubItems.Add(dr.Item("SumGamesLost").ToString)
                itm.SubItems.Add(dr.Item("SumPoints").ToString)
                itm.SubItems.Add(dr.Item("SumTotalPoints").ToString)
                ' The writer value is used as a Boolean and shown as "Ja" or "Nein".
                If dr.Item("SumWriter") Then
                    itm.SubItems.Add("Ja")
                Else
                    itm.SubItems.Add("Nein")
                End If
                itm = Nothing
            Next
            'Änder die Farbe "Jeder 2.Zeile"
            Dim C As New ColorChanger
            C.ColorizeList(lsvResults)
            lsvResults.EndUpdate()
            Me.Cursor = Cursors.Default
        End If
    End Sub

    Private Sub cmResultsSetDefault_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmResultsSetDefault.Click
        ' Resets the results list's column widths to the stored defaults.
        RallaLor.SkatAs.Settings.SetColumnWidths(lsvResults, RallaLor.SkatAs.Settings.GetDefault("CLNfrmOverviewResults"))
    End Sub
#End Region
End Class
