''' <summary>
''' Turns stored tourney data into printed PDF reports: each public method loads the tourney's
''' header fields and a result or player table into a DataCreator, then hands it to StartPrint with
''' a template chosen from Settings. The three PrintResult overloads narrow the same per-player
''' aggregation from the whole tourney to one series to one table. StartPrint loads the template and
''' data into a PdfCreator and prints either to Filename or by the default route. Filename and
''' ShowPDF must be set before a print method is called, because StartPrint reads them at that
''' point.
''' </summary>
Public Class Print
    Private mFilename As String = ""
    ''' <summary>
    ''' Read from Settings once, when the instance is created, so later changes to the setting do
    ''' not reach an existing Print object unless ShowPDF is set again.
    ''' </summary>
    Private mShowPDF As Boolean = Settings.ShowPDF
    Private mTemplate As String = ""
    Private mData As PrintFramework.DataCreator

    Public Property Filename() As String
        Get
            Return mFilename
        End Get
        Set(ByVal Value As String)
            mFilename = Value
        End Set
    End Property

    Public Property ShowPDF() As Boolean
        Get
            Return mShowPDF
        End Get
        Set(ByVal Value As Boolean)
            mShowPDF = Value
        End Set
    End Property

    Public Property Template() As String
        Get
            Return mTemplate
        End Get
        Set(ByVal Value As String)
            mTemplate = Value
        End Set
    End Property

    Public Property Data() As PrintFramework.DataCreator
        Get
            Return mData
        End Get
        Set(ByVal Value As PrintFramework.DataCreator)
            mData = Value
        End Set
    End Property

    Private Sub ThreadPrint()
    End Sub

    Private Sub StartPrint(ByVal Template As String, ByVal Data As PrintFramework.DataCreator)
        ' Storing the arguments in the properties leaves the last template and data readable on
        ' the object after the print.
        Me.Template = Template
        Me.Data = Data
        Dim oPDF As New PrintFramework.PdfCreator
        Cursor.Current = Cursors.WaitCursor
        Try
            oPDF.LoadTemplate(mTemplate)
            ' The relative name resolves against the process's current directory, and the data is
            ' written there before the PDF is generated.
            mData.Save("print-daten.xml")
            oPDF.LoadData(mData.ToXml)
            ' A non-empty Filename sends the output to that file; otherwise only the show flag is
            ' passed and PdfCreator decides the target.
            If mFilename <> "" And Not (mFilename Is Nothing) Then
                oPDF.Print(mFilename, mShowPDF)
            Else
                oPDF.Print(mShowPDF)
            End If
        Catch ex As Exception
            ' Every exception from loading or printing is caught here, so callers get no exception
            ' from this method and see only the message box.
            MessageBox.Show(ex.Message, "Fehler beim Drucken", MessageBoxButtons.OK, MessageBoxIcon.Error)
            ' The inner exception's stack trace goes into an InputBox text field so it can be
            ' copied out, but only when Common.Debug is on and an inner exception exists.
            If Not ex.InnerException Is Nothing And Common.Debug Then
                InputBox("Noch ein StackTrace: Bitte den Inhalt des Textfeldes per Copy and Paste an den Entwickler schicken", "Exception", ex.InnerException.Message & vbCrLf & ex.InnerException.StackTrace)
            End If
        End Try
        ' Placed after the Try block, so the wait cursor is reset both after success and after a
        ' caught error.
        Cursor.Current = Cursors.Default
    End Sub

    ''' <summary>
    ''' Whole-tourney standings: one row per player, summed over every series. A player with 120 and
    ''' 95 total points in two series gets one row with 215, and rows are ranked by that sum,
    ''' highest first.
    ''' </summary>
    Public Sub PrintResult(ByVal Tourney_GUID As System.Guid)
        Dim oWhere As New WhereBuilder
        oWhere.Add("Tourney_GUID", Tourney_GUID.ToString, WhereBuilder.Fieldtype.GUID)

        Dim sSQL As New System.Text.StringBuilder
        With sSQL
            .Append("SELECT ")
            ' Names come from correlated subqueries so the grouping can stay on Player_GUID alone;
            ' Min(Writer) reduces Writer to one value per player group.
            .Append("(SELECT LastName FROM Players WHERE Player_GUID=Results.Player_GUID) AS LastName, ")
            .Append("(SELECT FirstName FROM Players WHERE Player_GUID=Results.Player_GUID) AS FirstName, ")
            .Append("Sum(Results.GamesWon) AS [GamesWon], ")
            .Append("Sum(Results.GamesLost) AS [GamesLost], ")
            .Append("Sum(Results.Points) AS [Points], ")
            .Append("Sum(Results.TotalPoints) AS [TotalPoints], ")
            .Append("Min(Results.Writer) AS [Writer]")
            .Append(" FROM Results")
            .Append(" WHERE " & oWhere.Text)
            .Append(" GROUP BY Results.Player_GUID")
            .Append(" ORDER BY Sum(Results.TotalPoints) DESC")
        End With

        Dim oDataCreator As New PrintFramework.DataCreator

        Dim sSQLTourney As New System.Text.StringBuilder
        With sSQLTourney
            .Append("SELECT * FROM Tourneys WHERE " & oWhere.Text)
        End With

        Dim dtTourney As dsSkatAs.TourneysDataTable = DataAccess.GetTourneyDT(sSQLTourney.ToString)
        Dim oTourney As dsSkatAs.TourneysRow
        ' If the tourney query returns no rows, this index throws outside StartPrint's Try, so the
        ' exception reaches the caller.
        oTourney = dtTourney.Rows(0)
        ' Null columns are skipped rather than added as empty strings, so the data simply lacks
        ' those keys.
        If Not oTourney.IsNameNull Then
            oDataCreator.AddString("TourneyName", oTourney.Name)
        End If
        If Not oTourney.IsRemarkNull Then
            oDataCreator.AddString("TourneyRemark", oTourney.Remark)
        End If
        If Not oTourney.IsTourneyDateNull Then
            ' ToShortDateString uses the current culture, so the printed date format follows the
            ' machine's regional settings.
            oDataCreator.AddString("TourneyDate", oTourney.TourneyDate.ToShortDateString())
        End If
        If Not oTourney.IsLocationNull Then
            oDataCreator.AddString("TourneyLocation", oTourney.Location)
        End If

        ' Player rows are added under the name results, next to the tourney header strings.
        oDataCreator.AddDataTable(DataAccess.GetDT(sSQL.ToString), "results")

        StartPrint(Settings.TemplateTourney, oDataCreator)
    End Sub

    ''' <summary>
    ''' Standings for one series of the tourney, printed with the series template and the series
    ''' number as an extra field.
    ''' </summary>
    Public Sub PrintResult(ByVal Tourney_GUID As System.Guid, ByVal Series As String)
        Dim oWhere As New WhereBuilder
        oWhere.Add("Tourney_GUID", Tourney_GUID.ToString, WhereBuilder.Fieldtype.GUID)

        Dim sSQLTourney As New System.Text.StringBuilder
        With sSQLTourney
            ' The tourney query text is taken here, before the Series condition is added below, so
            ' it filters by the tourney GUID only.
            .Append("SELECT * FROM Tourneys WHERE " & oWhere.Text)
        End With

        ' Added after the tourney query was built, so it narrows only the Results query.
        oWhere.Add("Series", Series, WhereBuilder.Fieldtype.Numeric)

        Dim sSQL As New System.Text.StringBuilder
        With sSQL
            .Append("SELECT ")
            .Append("(SELECT LastName FROM Players WHERE Player_GUID=Results.Player_GUID) AS LastName, ")
            .Append("(SELECT FirstName FROM Players WHERE Player_GUID=Results.Player_GUID) AS FirstName, ")
            .Append("Sum(Results.TableNumber) AS [TableNumber], ")
            .Append("Sum(Results.TablePosition) AS [TablePosition], ")
            .Append("Sum(Results.GamesWon) AS [GamesWon], ")
            .Append("Sum(Results.GamesLost) AS [GamesLost], ")
            .Append("Sum(Results.Points) AS [Points], ")
            .Append("Sum(Results.TotalPoints) AS [TotalPoints], ")
            .Append("Min(Results.Writer) AS [Writer]")
            .Append(" FROM Results")
            .Append(" WHERE " & oWhere.Text)
            .Append(" GROUP BY Results.Player_GUID")
            .Append(" ORDER BY Sum(Results.TotalPoints) DESC")
        End With

        Dim oDataCreator As New PrintFramework.DataCreator

        Dim dtTourney As dsSkatAs.TourneysDataTable = DataAccess.GetTourneyDT(sSQLTourney.ToString)
        Dim oTourney As dsSkatAs.TourneysRow
        oTourney = dtTourney.Rows(0)

        If Not oTourney.IsNameNull Then
            oDataCreator.AddString("TourneyName", oTourney.Name)
        End If
        If Not oTourney.IsRemarkNull Then
            oDataCreator.AddString("TourneyRemark", oTourney.Remark)
        End If
        If Not oTourney.IsTourneyDateNull Then
            oDataCreator.AddString("TourneyDate", oTourney.TourneyDate.ToShortDateString())
        End If
        If Not oTourney.IsLocationNull Then
            oDataCreator.AddString("TourneyLocation", oTourney.Location)
        End If

        ' The series value is passed on exactly as the caller supplied it, in addition to being
        ' used as a numeric filter.
        oDataCreator.AddString("Series", Series)

        oDataCreator.AddDataTable(DataAccess.GetDT(sSQL.ToString), "results")

        StartPrint(Settings.TemplateSeries, oDataCreator)
    End Sub

    ''' <summary>
    ''' Standings for one table within one series, printed with the table template.
    ''' </summary>
    Public Sub PrintResult(ByVal Tourney_GUID As System.Guid, ByVal Series As String, ByVal TableNumber As String)
        Dim oWhere As New WhereBuilder
        oWhere.Add("Tourney_GUID", Tourney_GUID.ToString, WhereBuilder.Fieldtype.GUID)

        Dim sSQLTourney As New System.Text.StringBuilder
        With sSQLTourney
            .Append("SELECT * FROM Tourneys WHERE " & oWhere.Text)
        End With

        ' Series and TableNumber arrive as strings but are added as numeric conditions, and only
        ' the Results query built next includes them.
        oWhere.Add("Series", Series, WhereBuilder.Fieldtype.Numeric)
        oWhere.Add("TableNumber", TableNumber, WhereBuilder.Fieldtype.Numeric)

        Dim sSQL As New System.Text.StringBuilder
        With sSQL
            .Append("SELECT ")
            .Append("(SELECT LastName FROM Players WHERE Player_GUID=Results.Player_GUID) AS LastName, ")
            .Append("(SELECT FirstName FROM Players WHERE Player_GUID=Results.Player_GUID) AS FirstName, ")
            ' Unlike the series overload, TableNumber is not selected here, since every row
            ' already shares the one table being printed.
            .Append("Sum(Results.TablePosition) AS [TablePosition], ")
            .Append("Sum(Results.GamesWon) AS [GamesWon], ")
            .Append("Sum(Results.GamesLost) AS [GamesLost], ")
            .Append("Sum(Results.Points) AS [Points], ")
            .Append("Sum(Results.TotalPoints) AS [TotalPoints], ")
            .Append("Min(Results.Writer) AS [Writer]")
            .Append(" FROM Results")
            .Append(" WHERE " & oWhere.Text)
            .Append(" GROUP BY Results.Player_GUID")
            .Append(" ORDER BY Sum(Results.TotalPoints) DESC")
        End With

        Dim oDataCreator As New PrintFramework.DataCreator

        Dim dtTourney As dsSkatAs.TourneysDataTable = DataAccess.GetTourneyDT(sSQLTourney.ToString)
        Dim oTourney As dsSkatAs.TourneysRow
        oTourney = dtTourney.Rows(0)

        If Not oTourney.IsNameNull Then
            oDataCreator.AddString("TourneyName", oTourney.Name)
        End If
        If Not oTourney.IsRemarkNull Then
            oDataCreator.AddString("TourneyRemark", oTourney.Remark)
        End If
        If Not oTourney.IsTourneyDateNull Then
            oDataCreator.AddString("TourneyDate", oTourney.TourneyDate.ToShortDateString())
        End If
        If Not oTourney.IsLocationNull Then
            oDataCreator.AddString("TourneyLocation", oTourney.Location)
        End If

        oDataCreator.AddString("Series", Series)
        ' Both filter values are also added as header strings so the template can show which
        ' series and table were printed.
        oDataCreator.AddString("TableNumber", TableNumber)

        oDataCreator.AddDataTable(DataAccess.GetDT(sSQL.ToString), "results")

        StartPrint(Settings.TemplateTable, oDataCreator)
    End Sub

    ''' <summary>
    ''' Prints every player, unfiltered, sorted by last name and then first name, under the name
    ''' players with the players template.
    ''' </summary>
    Public Sub PrintPlayerList()
        Dim sSQL As String = "SELECT * FROM Players ORDER BY LastName, FirstName"
        Dim oDataCreator As New PrintFramework.DataCreator
        oDataCreator.AddDataTable(DataAccess.GetPlayerDT(sSQL), "players")

        StartPrint(Settings.TemplatePlayers, oDataCreator)
    End Sub
End Class
