''' <summary>
''' Databases through DataAccess, each test on a new database made from the template.
''' </summary>
Public Class DatabaseTests
    Inherits SkatAsTest

    Private DBFile As String

    Public Sub New()
        Assert.Empty(MessageBoxes(Sub() DBFile = NewDatabase()))
    End Sub

    ''' <summary>
    ''' Runs Action, answers the message boxes it shows (DataAccess reports errors in them) and
    ''' returns their captions.
    ''' </summary>
    Private Function MessageBoxes(ByVal Action As Action) As List(Of String)
        Return WithDialogs(Action, Press("OK"))
    End Function

    Private Shared Sub AddResult(ByVal Results As dsSkatAs.ResultsDataTable, ByVal Tourney_GUID As Guid, ByVal Player_GUID As Guid, ByVal Series As Object, ByVal TableNumber As Object)
        Dim Result As dsSkatAs.ResultsRow = Results.NewResultsRow()
        Result.Result_GUID = Guid.NewGuid()
        Result.Tourney_GUID = Tourney_GUID
        Result.Player_GUID = Player_GUID
        If Series IsNot Nothing Then Result.Series = CInt(Series)
        If TableNumber IsNot Nothing Then Result.TableNumber = CInt(TableNumber)
        Results.AddResultsRow(Result)
    End Sub

    <Fact>
    Public Sub NewDatabaseIsAtVersion2()
        Assert.Empty(MessageBoxes(
            Sub()
                Assert.True(File.Exists(DBFile))
                Assert.Equal(2, DataAccess.GetDBSystemDT("SELECT Version FROM DBSystem")(0).Version)
                Assert.True(DataAccess.GetDT("SELECT * FROM Tourneys").Columns.Contains("QuadTables"))
            End Sub))
    End Sub

    <Fact>
    Public Sub OlderDatabaseIsUpgraded()
        ' Version 1: the template with DBSystem, and a tourney from before QuadTables
        Dim OldFile As String = Path.ChangeExtension(DBFile, ".mdb")
        Dim Shown As List(Of String) = MessageBoxes(
            Sub()
                Using Template As Stream = GetType(DataAccess).Assembly.GetManifestResourceStream("RallaLor.SkatAs.DBTemplate.mdb"), Old As Stream = File.Create(OldFile)
                    Template.CopyTo(Old)
                End Using
                Settings.Database = OldFile
                DataAccess.mConString = DataAccess.ConStringTemplate.Replace("@@", OldFile)
                DataAccess.RunSQL("CREATE TABLE DBSystem (Version INTEGER)")
                Dim DBSystem As DataTable = DataAccess.GetDT("SELECT * FROM DBSystem")
                DBSystem.Rows.Add(1)
                DataAccess.UpdateDT("SELECT * FROM DBSystem", DBSystem)
                AddTourney("Altes Turnier", New Date(2008, 12, 24, 18, 30, 0))

                DataAccess.ConString = DataAccess.ConStringTemplate.Replace("@@", OldFile)
            End Sub)

        Assert.Empty(Shown)
        Assert.Equal(2, DataAccess.GetDBSystemDT("SELECT Version FROM DBSystem")(0).Version)
        Assert.Equal(-1, DataAccess.GetTourneyDT("SELECT * FROM Tourneys")(0).QuadTables)
    End Sub

    <Fact>
    Public Sub PlayersAndTourneysRoundTrip()
        Assert.Empty(MessageBoxes(
            Sub()
                Dim Player_GUID As Guid = AddPlayer("Alt", "Anna", New Date(1970, 5, 6))
                Dim Players As dsSkatAs.PlayersDataTable = DataAccess.GetPlayerDT("SELECT * FROM Players")
                Players(0).City = "Ulm"
                DataAccess.UpdatePlayerDT(Players)

                Dim Player As dsSkatAs.PlayersRow = DataAccess.PlayerLookUp(Player_GUID)
                Assert.Equal({"Anna", "Alt", "Ulm"}, {Player.FirstName, Player.LastName, Player.City})
                Assert.Equal(New Date(1970, 5, 6), Player.Birthdate)
                Assert.Null(DataAccess.PlayerLookUp(Guid.NewGuid()))

                Dim Tourney_GUID As Guid = AddTourney("Pokal", New Date(2008, 12, 24, 18, 30, 0))
                Dim Tourneys As dsSkatAs.TourneysDataTable = DataAccess.GetTourneyDT("SELECT * FROM Tourneys")
                Assert.Equal(-1, Tourneys(0).QuadTables)
                Tourneys(0).QuadTables = 3
                DataAccess.UpdateTourneyDT(Tourneys)

                Dim Tourney As dsSkatAs.TourneysRow = DataAccess.GetTourneyDT("SELECT * FROM Tourneys")(0)
                Assert.Equal(Tourney_GUID, Tourney.Tourney_GUID)
                Assert.Equal(New Date(2008, 12, 24, 18, 30, 0), Tourney.TourneyDate)
                Assert.Equal(3, Tourney.QuadTables)
            End Sub))
    End Sub

    <Fact>
    Public Sub PlayerInTourneyIsNotDeleted()
        Dim InTourney As Guid
        Dim Players As dsSkatAs.PlayersDataTable = Nothing
        Dim Shown As List(Of String) = MessageBoxes(
            Sub()
                InTourney = AddPlayer("Alt", "Anna", New Date(1970, 5, 6))
                AddPlayer("Alt", "Bernd")
                Dim Results As New dsSkatAs.ResultsDataTable
                AddResult(Results, AddTourney("Pokal", New Date(2008, 12, 24, 18, 30, 0)), InTourney, 1, 1)
                DataAccess.UpdateResultDT(Results)

                Players = DataAccess.GetPlayerDT("SELECT * FROM Players")
                For Each Player As DataRow In Players.Select()
                    Player.Delete()
                Next
                DataAccess.UpdatePlayerDT(Players)
            End Sub)

        ' the refused row keeps its error and the message tells of it once; the other is deleted
        Assert.Equal({"Datenbankfehler"}, Shown)
        Dim Refused As DataRow = Assert.Single(Players.GetErrors())
        Assert.Equal(InTourney, Refused("Player_GUID", DataRowVersion.Original))
        Assert.NotEmpty(Refused.RowError)
        Assert.Equal(InTourney, Assert.Single(DataAccess.GetPlayerDT("SELECT * FROM Players")).Player_GUID)
    End Sub

    <Fact>
    Public Sub SeriesAndTableCount()
        Assert.Empty(MessageBoxes(
            Sub()
                Dim Player_GUID As Guid = AddPlayer("Alt", "Anna", New Date(1970, 5, 6))
                Dim Tourney_GUID As Guid = AddTourney("Pokal", New Date(2008, 12, 24, 18, 30, 0))
                Dim Other As Guid = AddTourney("Andere", New Date(2008, 12, 24, 18, 30, 0))
                Dim Results As New dsSkatAs.ResultsDataTable
                AddResult(Results, Tourney_GUID, Player_GUID, 1, 1)
                AddResult(Results, Tourney_GUID, Player_GUID, 1, 2)
                AddResult(Results, Tourney_GUID, Player_GUID, 2, 2)
                AddResult(Results, Tourney_GUID, Player_GUID, Nothing, Nothing)
                AddResult(Results, Other, Player_GUID, 5, 5)
                DataAccess.UpdateResultDT(Results)

                ' series 1, 2 and NULL; tables 1 and 2
                Assert.Equal(3, DataAccess.SeriesCount(Tourney_GUID))
                Assert.Equal(2, DataAccess.TableCount(Tourney_GUID))
                Assert.Equal(1, DataAccess.SeriesCount(Other))
                Assert.Equal(0, DataAccess.TableCount(Guid.NewGuid()))
            End Sub))
    End Sub

End Class
