''' <summary>
''' Every window of the program can be created, shown and closed. The designers read the windows'
''' resources (icon, background image, image lists); a missing one stops the window from opening.
''' </summary>
Public Class FormsTests
    Inherits SkatAsTest

    Private ReadOnly Tourney_GUID As Guid = Guid.NewGuid

    ''' <summary>
    ''' DataAccess reports a failure in a message box, so none may open.
    ''' </summary>
    Public Sub New()
        Assert.Empty(CloseWhatOpens(AddressOf NewTourney))
    End Sub

    <Theory>
    <InlineData(GetType(frmMain))>
    <InlineData(GetType(frmStartUp))>
    <InlineData(GetType(frmPlayers))>
    <InlineData(GetType(frmEditPlayer))>
    <InlineData(GetType(frmPlayersInput))>
    <InlineData(GetType(frmTourneys))>
    <InlineData(GetType(frmEditTourney))>
    <InlineData(GetType(frmTourney))>
    <InlineData(GetType(frmMembers))>
    <InlineData(GetType(frmEditResult))>
    <InlineData(GetType(frmPrintPlayerLists))>
    <InlineData(GetType(frmPrintResults))>
    <InlineData(GetType(frmOverview))>
    <InlineData(GetType(frmOptions))>
    <InlineData(GetType(frmRegister))>
    <InlineData(GetType(frmLicenseEditor))>
    <InlineData(GetType(frmTeams))>
    <InlineData(GetType(frmException))>
    Public Sub FormShowsAndCloses(ByVal FormType As Type)
        Dim Form As Form = CType(Activator.CreateInstance(FormType), Form)
        Assert.Contains(Form, CloseWhatOpens(Sub() Form.Show()))
        Assert.False(Form.Visible)
        Form.Dispose()
    End Sub

    ''' <summary>
    ''' frmTables opens only with the tables of a series; table 1 (four players) shows image 8 of
    ''' imgTables, the last one.
    ''' </summary>
    <Fact>
    Public Sub TablesShowAndClose()
        Dim Form As New frmTables
        Dim Result As DialogResult
        Assert.Contains(Form, CloseWhatOpens(Sub() Result = Form.ShowDialog(Tourney_GUID, "1")))
        Assert.Equal(DialogResult.Cancel, Result)
        Form.Dispose()
    End Sub

#Region " Hilfsmittel "

    ''' <summary>
    ''' Runs Show while a timer closes each window that opens (dialogs and message boxes too), after
    ''' checking that each list item's image is in its image list. Returns the windows seen on
    ''' screen; an error in a window's handlers is thrown here.
    ''' </summary>
    Private Shared Function CloseWhatOpens(ByVal Show As Action) As List(Of Form)
        Dim Before As New ArrayList(Application.OpenForms)
        Dim Seen As New List(Of Form)
        Dim Errors As New List(Of Exception)
        Dim OnError As Threading.ThreadExceptionEventHandler = Sub(sender, e) Errors.Add(e.Exception)
        Dim Closer As New Timer With {.Interval = 100}
        AddHandler Closer.Tick, Sub()
                                    For Each Open As Form In New ArrayList(Application.OpenForms)
                                        If Open.Visible AndAlso Not Before.Contains(Open) Then
                                            If Not Seen.Contains(Open) Then Seen.Add(Open)
                                            AssertImagesExist(Open)
                                            Open.Close()
                                        End If
                                    Next
                                End Sub
        AddHandler Application.ThreadException, OnError
        Closer.Start()
        Try
            Show()
            ' A window opened by Show stays open until the timer has closed it.
            Dim Deadline As Date = Now.AddSeconds(20)
            Do While Now < Deadline AndAlso Errors.Count = 0
                Dim AnyOpen As Boolean = False
                For Each Open As Form In New ArrayList(Application.OpenForms)
                    If Open.Visible AndAlso Not Before.Contains(Open) Then AnyOpen = True
                Next
                If Not AnyOpen Then Exit Do
                Application.DoEvents()
                Threading.Thread.Sleep(10)
            Loop
        Finally
            Closer.Dispose()
            RemoveHandler Application.ThreadException, OnError
        End Try
        If Errors.Count > 0 Then Runtime.ExceptionServices.ExceptionDispatchInfo.Capture(Errors(0)).Throw()
        Return Seen
    End Function

    Private Shared Sub AssertImagesExist(ByVal Parent As Control)
        For Each Child As Control In Parent.Controls
            If TypeOf Child Is ListView Then
                Dim List As ListView = CType(Child, ListView)
                Dim Images As ImageList = If(List.View = View.LargeIcon, List.LargeImageList, List.SmallImageList)
                For Each Item As ListViewItem In List.Items
                    If Item.ImageIndex >= 0 Then Assert.InRange(Item.ImageIndex, 0, Images.Images.Count - 1)
                Next
            End If
            AssertImagesExist(Child)
        Next
    End Sub

    ''' <summary>
    ''' A new database with one tourney of seven players, four of them at table 1 of series 1: the
    ''' lists show items, and frmTables a full table of four and an empty table of three.
    ''' </summary>
    Private Sub NewTourney()
        NewDatabase()

        Dim Tourneys As New dsSkatAs.TourneysDataTable
        Dim Tourney As dsSkatAs.TourneysRow = Tourneys.NewTourneysRow
        Tourney.Tourney_GUID = Tourney_GUID
        Tourney.Name = "Testturnier"
        Tourney.Location = ""
        Tourney.Remark = ""
        Tourney.QuadTables = -1
        Tourneys.AddTourneysRow(Tourney)
        DataAccess.UpdateTourneyDT(Tourneys)

        Dim Players As New dsSkatAs.PlayersDataTable
        Dim Results As New dsSkatAs.ResultsDataTable
        For i As Integer = 1 To 7
            Dim Player As dsSkatAs.PlayersRow = Players.NewPlayersRow
            Player.Player_GUID = Guid.NewGuid
            Player.LastName = "Spieler " & i
            Player.FirstName = ""
            Players.AddPlayersRow(Player)

            Dim Result As dsSkatAs.ResultsRow = Results.NewResultsRow
            Result.Result_GUID = Guid.NewGuid
            Result.Tourney_GUID = Tourney_GUID
            Result.Player_GUID = Player.Player_GUID
            Result.Series = 1
            If i <= 4 Then
                Result.TableNumber = 1
                Result.TablePosition = CByte(i)
            End If
            Results.AddResultsRow(Result)
        Next
        DataAccess.UpdatePlayerDT(Players)
        DataAccess.UpdateResultDT(Results)
    End Sub

#End Region

End Class
