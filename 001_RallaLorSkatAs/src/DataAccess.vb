' Manages the Jet database file the program works on, and reads and writes its tables through OLE
' DB. Every access goes through ConString. Its getter first checks that the file named in
' Settings.Database exists; if not, it lets the user create the template database or pick another
' file. Its setter stores the new connection string and brings the schema up to Common.DBVersion
' through CheckDatabase and UpdateDatabase. NewDatabase and OpenDatabase record the chosen path in
' Settings before they set ConString. The table helpers open a connection per call and show errors
' in a message box instead of throwing, so a failed read returns an empty table.
Imports System
Imports System.IO
Imports System.Data
Imports OleDb
Imports System.Reflection

Public Class DataAccess
    ''' <summary>
    ''' NewDatabase and OpenDatabase replace the "@@" placeholder with a file path to build the
    ''' connection string for the chosen database.
    ''' </summary>
    Public Shared ConStringTemplate As String = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=@@;Persist Security Info=False"
    ''' <summary>
    ''' Initial connection string pointing at SkatAs.sdb in the program folder; it stays in use
    ''' until the ConString setter replaces it.
    ''' </summary>
    Public Shared mConString As String = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & Application.StartupPath & "\SkatAs.sdb;Persist Security Info=False"

#Region "DatabaseManagement"

    ''' <summary>
    ''' The getter calls ExistsDatabase on every read, so any query may open a dialog when the file
    ''' in Settings.Database is missing. The setter runs CheckDatabase, which reads the getter
    ''' again, so Settings.Database must already name the new file before the setter is used.
    ''' </summary>
    Public Shared Property ConString() As String
        Get
            ExistsDatabase()
            Return mConString
        End Get
        Set(ByVal Value As String)
            mConString = Value

            CheckDatabase()
        End Set
    End Property

    ''' <summary>
    ''' The steps run in ascending order and each one raises Version, so a database at version 0
    ''' passes through every step in one call. Each step also stores its new number in DBSystem
    ''' itself; step 2 stops before that when its column can't be added.
    ''' </summary>
    Private Shared Sub UpdateDatabase(ByVal Version As Integer)
        If Version < 1 Then
            Dim SQL As String

            'Initialize DB
            SQL = "CREATE TABLE DBSystem (Version INTEGER)"
            ' The results of these two statements are not checked, so Version moves to 1 even if
            ' creating the table failed.
            RunSQL(SQL)
            SQL = "INSERT INTO DBSystem (Version) VALUES (1)"
            RunSQL(SQL)
            Version = 1
        End If

        'Updates here

        If Version < 2 Then
            Dim SQL As String
            'Add variant quadrupels
            SQL = "ALTER TABLE Tourneys ADD QuadTables INTEGER DEFAULT -1"
            ' Without the column the version stays, so the next check tries again.
            If Not RunSQL(SQL) Then Exit Sub

            ' Sets -1 on any existing tourney rows whose QuadTables is still null after the column
            ' was added, so every row holds the same default.
            SQL = "UPDATE Tourneys SET QuadTables = -1 WHERE QuadTables IS NULL"
            RunSQL(SQL)

            SQL = "UPDATE DBSystem SET Version = 2"
            RunSQL(SQL)

            Version = 2
        End If
    End Sub

    Public Shared Sub CheckDatabase()
        Dim DBSystemTable As dsSkatAs.DBSystemDataTable

        ' GetDBSystemDT discards errors, so a database without a DBSystem table yields an empty
        ' table here and falls into the Else branch.
        DBSystemTable = GetDBSystemDT("SELECT Version FROM DBSystem")

        If DBSystemTable.Rows.Count > 0 Then
            'DB Version available
            Dim Row As dsSkatAs.DBSystemRow = CType(DBSystemTable.Rows(0), dsSkatAs.DBSystemRow)
            ' Example: with a stored version of 1 and Common.DBVersion 2, this calls
            ' UpdateDatabase(1), which skips table creation and only adds QuadTables. An equal or
            ' higher stored version does nothing.
            If Row.Version < Common.DBVersion Then
                'Update
                UpdateDatabase(Row.Version)
            End If
        Else
            ' With no version row at all, DBSystem is created and every step runs from the start.
            UpdateDatabase(0)
        End If
    End Sub

    ''' <summary>
    ''' Writes the template database embedded in the assembly to Path, unless the file exists and
    ''' the user keeps it. Either way Path becomes the current database and its schema is checked
    ''' through the ConString setter.
    ''' </summary>
    Public Shared Sub NewDatabase(ByVal Path As String)
        Dim ass As Assembly = System.Reflection.Assembly.GetExecutingAssembly()
        Dim fsOutput As FileStream

        Dim s As Stream = ass.GetManifestResourceStream _
                 ("RallaLor.SkatAs.DBTemplate.mdb")

        'Check if Database exists
        If System.IO.File.Exists(Path) Then
            ' Answering No reuses the file at Path as it is. Yes falls through and overwrites it,
            ' because FileMode.Create truncates an existing file.
            If MessageBox.Show("Die Standarddatenbank besteht bereits, soll diese überschrieben werden?" & vbNewLine & "Wählen Sie Nein, um die vorhandene Datenbank zu nutzen.", "Standarddatenbank erzeugen", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
                'Use old, existing template
                s.Close()
                'Lösche Warnung
                Settings.LastTourneyGUID = CStr(Settings.GetDefault("LastTourneyGUID"))
                Settings.Database = Path

                ConString = ConStringTemplate.Replace("@@", Path)

                Exit Sub
            End If
        End If

        fsOutput = New FileStream(Path, FileMode.Create)
        Dim w As New BinaryWriter(fsOutput)
        ' The Finally closes the writer, the file and the resource stream even if the copy fails;
        ' the exception then propagates before any setting below is changed.
        Try
            ' Copies byte by byte; the Position check stops before ReadByte could return -1 at the
            ' end of the stream.
            While s.Position < s.Length
                w.Write(CByte(s.ReadByte()))
            End While
        Finally
            w.Close()
            fsOutput.Close()
            s.Close()
        End Try

        'Lösche Warnung
        Settings.LastTourneyGUID = CStr(Settings.GetDefault("LastTourneyGUID"))
        Settings.Database = Path

        ConString = ConStringTemplate.Replace("@@", Path)
    End Sub

    ''' <summary>
    ''' Returns True once the user picks an existing .sdb or .mdb file, which then becomes the
    ''' current database. On cancel it returns False and nothing changes.
    ''' </summary>
    Public Shared Function OpenDatabase() As Boolean
        Dim FDBOpen As New OpenFileDialog

        With FDBOpen
            .AddExtension = True
            .CheckFileExists = True
            .DefaultExt = ".sdb"
            .Filter = "Skat-As-Datenbanken (*.sdb)|*.sdb|Microsoft Access-Datenbanken (*.mdb)|*.mdb"
            .Title = "Datenbank öffnen"
            If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                'Lösche Warnung
                Settings.LastTourneyGUID = CStr(Settings.GetDefault("LastTourneyGUID"))
                Settings.Database = .FileName

                ConString = ConStringTemplate.Replace("@@", .FileName)
                Return True
            End If
        End With
        Return False
    End Function

    ''' <summary>
    ''' Called from the ConString getter, and it offers only the Yes and No buttons. If the user
    ''' cancels the browse dialog opened by No, Settings.Database still names the missing file, and
    ''' the next read of ConString asks again.
    ''' </summary>
    Public Shared Sub ExistsDatabase()
        If System.IO.File.Exists(Settings.Database) = False Then
            Select Case MessageBox.Show("Die aktuelle Datenbank konnte nicht gefunden werden." & vbNewLine & "Wollen Sie eine Standarddatenbank anlegen?" & vbNewLine & vbNewLine & "Wählen Sie Nein, um nach einer Datenbank zu suchen.", "Fehlende Datenbank", _
             MessageBoxButtons.YesNo, MessageBoxIcon.Warning)
                Case Windows.Forms.DialogResult.Yes
                    'Erzeuge Datenbank mit Standardpfad
                    NewDatabase(Application.StartupPath & "\" & "SkatAs.sdb")


                Case Windows.Forms.DialogResult.No
                    OpenDatabase()
            End Select
        End If


    End Sub

    ''' <summary>
    ''' The table helpers and RunSQL show this instead of rethrowing, so callers continue with an
    ''' empty result or a False return.
    ''' </summary>
    Public Shared Sub DBConnectErrorMsg(ByVal Msg As String)
        MessageBox.Show("Beim Zugriff auf die Datenbank ist ein Fehler aufgetreten." & vbNewLine & _
                        "Überprüfen Sie, ob die Datenbank verfügbar ist." & vbNewLine & _
                        "Fehler: " & Msg, _
                        "Datenbankfehler", MessageBoxButtons.OK, MessageBoxIcon.Error)
    End Sub

    ''' <summary>
    ''' Shown after an update in which rows were rejected and marked with errors.
    ''' </summary>
    Private Shared Sub DBIntegrityErrorMsg()
        MessageBox.Show("Bei der Datenbankoperation ist ein Fehler aufgetreten." & vbNewLine & _
                        "Vermutlicherweise verstieß die Operation gegen Integritätsregeln der Datenbank." & vbNewLine & _
                        "Dieser Fehler tritt z.B. auf, wenn Sie versuchen einen Spieler zu löschen, " & _
                        "der noch in Turnieren vorhanden ist.", _
                        "Datenbankfehler", MessageBoxButtons.OK, MessageBoxIcon.Warning)
    End Sub

    ''' <summary>
    ''' Opens a fresh connection for each statement and closes it afterwards. Errors are shown to
    ''' the user and not rethrown, so a failed statement does not stop the ones that follow; the
    ''' result is False then.
    ''' </summary>
    Public Shared Function RunSQL(ByVal SQL As String) As Boolean
        Dim success As Boolean = True

        ' Reading ConString here may first run the missing-file dialog.
        Dim Cmd As New OleDbCommand(SQL, New OleDbConnection(ConString))

        Try
            Cmd.Connection.Open()
            Cmd.ExecuteNonQuery()

        Catch ex As Exception
            DBConnectErrorMsg(ex.Message)
            success = False
        End Try
        ' Reached both after success and after a caught exception, so the connection is closed in
        ' both cases.
        Cmd.Connection.Close()
        Return success
    End Function

#End Region

#Region "Database Access"

#Region "Highlevel DB Access"

#Region "DBSystem"
    ''' <summary>
    ''' Unlike the other readers, it discards errors without a message, so CheckDatabase can use an
    ''' empty result to detect a database that has no DBSystem table yet.
    ''' </summary>
    Public Shared Function GetDBSystemDT(ByVal SelectCommand As String) As dsSkatAs.DBSystemDataTable
        Dim Dapter As New OleDbDataAdapter(SelectCommand, ConString)
        Dim DBSystemTable As New dsSkatAs.DBSystemDataTable

        Try
            Dapter.Fill(DBSystemTable)

        Catch ex As Exception

        End Try

        Return DBSystemTable
    End Function
#End Region

#Region "Players"
    ''' <summary>
    ''' SelectCommand runs as given. On error the message is shown and an empty Players table is
    ''' returned, so callers see zero rows rather than an exception.
    ''' </summary>
    Public Shared Function GetPlayerDT(ByVal SelectCommand As String) As dsSkatAs.PlayersDataTable
        Dim Dapter As New OleDbDataAdapter(SelectCommand, ConString)
        Dim PlayerTable As New dsSkatAs.PlayersDataTable

        Try
            Dapter.Fill(PlayerTable)

        Catch ex As Exception
            DBConnectErrorMsg(ex.Message)

        End Try

        Return PlayerTable
    End Function

    ''' <summary>
    ''' The command builder derives the insert, update and delete commands from the Players schema.
    ''' ContinueUpdateOnError lets the update carry on past a rejected row and marks that row with
    ''' an error; HasErrors then triggers the integrity warning. The result is True in every case,
    ''' so only the table's row errors show which changes failed.
    ''' </summary>
    Public Shared Function UpdatePlayerDT(ByVal PlayerTable As dsSkatAs.PlayersDataTable) As Boolean
        Dim Dapter As New OleDbDataAdapter("SELECT * FROM Players", ConString)
        Dim CommandBuilder As New OleDbCommandBuilder(Dapter)
        Dapter.ContinueUpdateOnError = True

        Dapter.Update(PlayerTable)

        If PlayerTable.HasErrors Then
            DBIntegrityErrorMsg()
        End If

        Return True
    End Function

    ''' <summary>
    ''' Returns the player row whose Player_GUID matches. When no row matched or the query failed,
    ''' Rows(0) throws and the Catch returns Nothing; Player's row constructor accepts that Nothing
    ''' and keeps its defaults.
    ''' </summary>
    Public Shared Function PlayerLookUp(ByVal Player_GUID As Guid) As dsSkatAs.PlayersRow
        Dim LookupWhere As New WhereBuilder
        Dim Dapter As OleDb.OleDbDataAdapter
        Dim PlayersTable As dsSkatAs.PlayersDataTable

        LookupWhere.Add("Player_GUID", Player_GUID.ToString, WhereBuilder.Fieldtype.GUID)
        Dapter = New OleDb.OleDbDataAdapter("SELECT * FROM Players WHERE " & LookupWhere.Text, ConString)
        PlayersTable = New dsSkatAs.PlayersDataTable

        Try
            Dapter.Fill(PlayersTable)

        Catch ex As Exception
            'Fehlerbehandlung
            DBConnectErrorMsg(ex.Message)

        End Try


        Try
            Return CType(PlayersTable.Rows(0), dsSkatAs.PlayersRow)

        Catch
            Return Nothing

        End Try

    End Function

#End Region

#Region "Tourneys"
    ''' <summary>
    ''' Same pattern as GetPlayerDT, for the Tourneys table.
    ''' </summary>
    Public Shared Function GetTourneyDT(ByVal SelectCommand As String) As dsSkatAs.TourneysDataTable
        Dim Dapter As New OleDbDataAdapter(SelectCommand, ConString)
        Dim TourneyTable As New dsSkatAs.TourneysDataTable

        Try
            Dapter.Fill(TourneyTable)
        Catch ex As Exception
            DBConnectErrorMsg(ex.Message)
            'Fehlerbehandlung
        End Try

        Return TourneyTable
    End Function

    ''' <summary>
    ''' Same rules as UpdatePlayerDT, for the Tourneys table, including the True result in every
    ''' case.
    ''' </summary>
    Public Shared Function UpdateTourneyDT(ByVal TourneyTable As dsSkatAs.TourneysDataTable) As Boolean
        Dim Dapter As New OleDbDataAdapter("SELECT * FROM Tourneys", ConString)
        Dim CommandBuilder As New OleDbCommandBuilder(Dapter)

        Dapter.ContinueUpdateOnError = True
        Dapter.Update(TourneyTable)

        If TourneyTable.HasErrors Then
            DBIntegrityErrorMsg()
        End If

        Return True
    End Function

#End Region

#Region "Results"
    ''' <summary>
    ''' Same pattern as GetPlayerDT, for the Results table.
    ''' </summary>
    Public Shared Function GetResultDT(ByVal SelectCommand As String) As dsSkatAs.ResultsDataTable
        Dim Dapter As New OleDbDataAdapter(SelectCommand, ConString)
        Dim ResultsTable As New dsSkatAs.ResultsDataTable

        Try
            Dapter.Fill(ResultsTable)

        Catch ex As Exception
            DBConnectErrorMsg(ex.Message)
            'Fehlerbehandlung

        End Try

        Return ResultsTable
    End Function

    ''' <summary>
    ''' Same rules as UpdatePlayerDT, for the Results table.
    ''' </summary>
    Public Shared Function UpdateResultDT(ByVal ResultsTable As dsSkatAs.ResultsDataTable) As Boolean
        Dim Dapter As New OleDbDataAdapter("SELECT * FROM Results", ConString)
        Dim CommandBuilder As New OleDbCommandBuilder(Dapter)

        Dapter.ContinueUpdateOnError = True
        Dapter.Update(ResultsTable)

        If ResultsTable.HasErrors Then
            DBIntegrityErrorMsg()
        End If

        Return True
    End Function

    ''' <summary>
    ''' Grouping by tourney and series yields one row per series, and HAVING keeps only this
    ''' tourney's groups, so the row count is the number of distinct Series values. Example: results
    ''' with series 1, 1, 2 and 3 give three groups, so 3. On a query error the count is 0.
    ''' </summary>
    Public Shared Function SeriesCount(ByVal Tourney_GUID As Guid) As Integer
        Dim WhereBuilder As New WhereBuilder
        Dim Dapter As OleDbDataAdapter
        Dim HitTable As DataTable

        WhereBuilder.Add("Tourney_GUID", Tourney_GUID.ToString, WhereBuilder.Fieldtype.GUID)

        Dapter = New OleDbDataAdapter("SELECT Results.Tourney_GUID FROM Results GROUP BY Results.Tourney_GUID, Results.Series HAVING " & WhereBuilder.Text, ConString)

        HitTable = New DataTable

        Try
            Dapter.Fill(HitTable)
        Catch ex As Exception
            DBConnectErrorMsg(ex.Message)
        End Try

        Return HitTable.Rows.Count

    End Function

    ''' <summary>
    ''' Counts distinct non-null TableNumber values for the tourney in the same way. Results at
    ''' tables 1, 2 and 2, plus one with no table number, give 2.
    ''' </summary>
    Public Shared Function TableCount(ByVal Tourney_GUID As Guid) As Integer
        Dim WhereBuilder As New WhereBuilder
        Dim Dapter As OleDbDataAdapter
        Dim HitTable As DataTable

        WhereBuilder.Add("Tourney_GUID", Tourney_GUID.ToString, WhereBuilder.Fieldtype.GUID)

        Dapter = New OleDbDataAdapter("SELECT Results.TableNumber FROM Results GROUP BY Results.Tourney_GUID, Results.TableNumber HAVING (Results.TableNumber Is Not Null) AND (" & WhereBuilder.Text & ")", ConString)

        HitTable = New DataTable

        Try
            Dapter.Fill(HitTable)
        Catch ex As Exception
            DBConnectErrorMsg(ex.Message)
        End Try

        Return HitTable.Rows.Count

    End Function
#End Region

    ''' <summary>
    ''' Fills an untyped table with whatever columns SelectCommand returns; on error the table comes
    ''' back empty.
    ''' </summary>
    Public Shared Function GetDT(ByVal SelectCommand As String) As DataTable
        Dim Dapter As New OleDbDataAdapter(SelectCommand, ConString)
        Dim GenericTable As New DataTable

        Try
            Dapter.Fill(GenericTable)

        Catch ex As Exception
            'Fehlerbehandlung
            DBConnectErrorMsg(ex.Message)

        End Try

        Return GenericTable

    End Function

    ''' <summary>
    ''' The select must name one table and include its key so the command builder can generate
    ''' update and delete commands. Failed rows are handled as in UpdatePlayerDT, and the result is
    ''' True in every case.
    ''' </summary>
    Public Shared Function UpdateDT(ByVal SelectCommand As String, ByVal DataTable As DataTable) As Boolean
        Dim Dapter As New OleDbDataAdapter(SelectCommand, ConString)
        Dim CommandBuilder As New OleDbCommandBuilder(Dapter)

        Dapter.ContinueUpdateOnError = True
        Dapter.Update(DataTable)

        If DataTable.HasErrors Then
            DBIntegrityErrorMsg()
        End If

        Return True

    End Function

#End Region

#End Region

End Class
