' Collects new players in a grid bound to an in-memory table of eight text columns, with rows
' typed in or pasted from tab-separated clipboard text. Each proposed cell value is checked and
' may be normalized, and the result is stored as that cell's error text. Each row change re-checks
' the last name. OK refuses to close while any cell has an error, then copies every row into a
' typed players table with a fresh GUID and passes it to DataAccess.UpdatePlayerDT; Abort closes
' with Cancel and saves nothing.
Partial Public Class frmPlayersInput

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' WithEvents lets the ColumnChanging and RowChanging handlers below run on every edit of the
    ''' table the grid shows.
    ''' </summary>
    Private WithEvents ds As New DataTable

    Private Sub frmPlayerInput_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Column order matters: paste maps clipboard cells by position, and AddPlayers and
        ' ds_RowChanging read values by index, with 0 as the last name and 3 as the birthday.
        ds.Columns.Add("Nachname", GetType(String))
        ds.Columns.Add("Vorname", GetType(String))
        ds.Columns.Add("Status", GetType(String))
        ds.Columns.Add("Geburtstag", GetType(String))
        ds.Columns.Add("eMail", GetType(String))
        ds.Columns.Add("Straße", GetType(String))
        ds.Columns.Add("PLZ", GetType(String))
        ds.Columns.Add("Ort", GetType(String))

        ds.TableName = "Players"

        dgPlayers.DataSource = ds

    End Sub

    ''' <summary>
    ''' Runs before a cell value is stored and may replace it. sError starts empty and
    ''' SetColumnError is reached on every path, so a valid value clears an earlier error. DBNull is
    ''' checked as an empty string.
    ''' </summary>
    Private Sub ds_ColumnChanging(ByVal sender As Object, ByVal e As System.Data.DataColumnChangeEventArgs) Handles ds.ColumnChanging
        Dim sValue As String = ""
        Dim sError As String = ""
        Dim dtBirthdate As Date

        If Not IsDBNull(e.ProposedValue) Then sValue = CType(e.ProposedValue, String)

        Select Case e.Column.ColumnName
            Case "Nachname"
                If sValue.Length = 0 Then sError = "Der Nachname darf nicht leer sein."
                If sValue.Length > 50 Then sError = "Der Nachname darf nicht länger als 50 Zeichen sein."
            Case "Vorname"
                If sValue.Length > 50 Then sError = "Der Vorname darf nicht länger als 50 Zeichen sein."
            Case "Status"
                ' Case-insensitive, so "HERR" is stored as "Herr". Empty is allowed, and any other
                ' text is kept but flagged.
                If sValue.ToLower = "dame" Then
                    e.ProposedValue = "Dame"
                ElseIf sValue.ToLower = "herr" Then
                    e.ProposedValue = "Herr"
                ElseIf sValue <> "" Then
                    sError = "Der Status darf nur ""Dame"" oder ""Herr"" enthalten oder leer bleiben."
                End If
            Case "Geburtstag"
                ' A parse failure or a date after now goes to the catch. An empty value also fails
                ' Date.Parse and is flagged.
                Try
                    dtBirthdate = Date.Parse(sValue)
                    If dtBirthdate > Now Then Throw New Exception
                    ' Stores the date as a short date string in the current culture. AddPlayers
                    ' later turns it back into a Date with CDate.
                    e.ProposedValue = dtBirthdate.ToShortDateString
                Catch ex As Exception
                    sError = "Sie haben kein gültiges Datum eingegeben oder das Datum liegt in der Zukunft."
                End Try
            Case "eMail"
                If sValue.Length > 100 Then sError = "Die eMail darf nicht länger als 100 Zeichen sein."
            Case "Straße"
                If sValue.Length > 100 Then sError = "Die Straße darf nicht länger als 100 Zeichen sein."
            Case "PLZ"
                If sValue.Length > 10 Then sError = "Die Postleitzahl darf nicht länger als 10 Zeichen sein."
            Case "Ort"
                If sValue.Length > 100 Then sError = "Der Ort darf nicht länger als 100 Zeichen sein."
        End Select

        e.Row.SetColumnError(e.Column, sError)
    End Sub

    Private Sub btnAbort_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAbort.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub btnPasteFromExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPasteFromExcel.Click
        Dim item As System.Windows.Forms.IDataObject
        item = Clipboard.GetDataObject()

        ' Mono gives Nothing for an empty clipboard.
        If Not item Is Nothing AndAlso item.GetDataPresent(DataFormats.Text) Then
            Dim clipData As String
            Dim arLines() As String
            Dim arCells() As String
            Dim line As String

            clipData = CType(item.GetData(DataFormats.Text), String)
            ' Splitting on LF and removing CR handles both LF and CRLF line ends. A trailing empty
            ' line yields one cell and is skipped by the length check.
            arLines = clipData.Split(vbLf)
            For Each line In arLines
                line = line.Replace(vbCr, "")
                arCells = line.Split(vbTab)

                If arCells.Length > 1 Then
                    Try
                        ' More cells than columns throws ArgumentException, which stops the paste.
                        ' Lines already added stay in the table.
                        Dim row As DataRow = ds.Rows.Add(arCells)
                        ' Rows.Add skips the column checks, so each filled cell is set once more;
                        ' an empty cell stays empty.
                        For i As Integer = 0 To arCells.Length - 1
                            If arCells(i) <> "" Then row(i) = arCells(i)
                        Next
                    Catch ex As ArgumentException
                        MessageBox.Show("Die eingefügten Daten haben zuviele Spalten.", "Einfügefehler", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        Exit For
                    End Try
                End If
            Next
        End If
        dgPlayers.Focus()
    End Sub

    ''' <summary>
    ''' Maps each row to a typed row by position. Missing text fields become empty strings, and an
    ''' empty birthday becomes null. The last name is read without a DBNull check because
    ''' btnOK_Click only calls this when no cell has an error.
    ''' </summary>
    Private Sub AddPlayers()
        Dim row As dsSkatAs.PlayersRow
        Dim dt As New dsSkatAs.PlayersDataTable
        Dim drv As DataRow

        For Each drv In ds.Rows
            row = dt.NewPlayersRow

            row.Player_GUID = System.Guid.NewGuid
            row.LastName = CStr(drv.Item(0))

            If IsDBNull(drv.Item(1)) Then
                row.FirstName = ""
            Else
                row.FirstName = CStr(drv.Item(1))
            End If

            If IsDBNull(drv.Item(2)) Then
                row.Status = ""
            Else
                row.Status = CStr(drv.Item(2))
            End If

            If IsDBNull(drv.Item(3)) OrElse drv.Item(3) = "" Then
                row.SetBirthdateNull()
            Else
                row.Birthdate = CDate(drv.Item(3))
            End If

            If IsDBNull(drv.Item(4)) Then
                row.eMail = ""
            Else
                row.eMail = CStr(drv.Item(4))
            End If

            If IsDBNull(drv.Item(5)) Then
                row.Street = ""
            Else
                row.Street = CStr(drv.Item(5))
            End If

            If IsDBNull(drv.Item(6)) Then
                row.Zip = ""
            Else
                row.Zip = CStr(drv.Item(6))
            End If

            If IsDBNull(drv.Item(7)) Then
                row.City = ""
            Else
                row.City = CStr(drv.Item(7))
            End If

            dt.AddPlayersRow(row)
        Next

        DataAccess.UpdatePlayerDT(dt)
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        ' HasErrors is true when any row has error text, whether it came from the column check or
        ' the row check.
        If ds.HasErrors Then
            MessageBox.Show("Ihre Eingabe enthält Fehler. Bitte korrigieren Sie diese.", "Eingabefehler", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return
        End If

        ' Rows are saved before the dialog closes with OK.
        AddPlayers()
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    ''' <summary>
    ''' Fires when a row is added or changed, including Rows.Add during paste. This catches an empty
    ''' last name even where no column check ran, such as a pasted line whose first cell is empty.
    ''' Column 0's error is rewritten each time.
    ''' </summary>
    Private Sub ds_RowChanging(ByVal sender As Object, ByVal e As System.Data.DataRowChangeEventArgs) Handles ds.RowChanging
        If IsDBNull(e.Row(0)) OrElse e.Row(0) = "" Then
            e.Row.SetColumnError(0, "Der Nachname darf nicht leer sein.")
        ElseIf e.Row(0).Length > 50 Then
            e.Row.SetColumnError(0, "Der Nachname darf nicht länger als 50 Zeichen sein.")
        Else
            e.Row.SetColumnError(0, "")
        End If
    End Sub

End Class
