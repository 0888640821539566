Imports System.Threading

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Base of the program's tests. The settings file goes to a folder of its own before any test
''' reads Settings, and the tests run one after the other: Settings, DataAccess and Common are
''' shared by the whole program.
''' </summary>
Public MustInherit Class SkatAsTest

    Protected Shared ReadOnly TestFolder As String

    Shared Sub New()
        TestFolder = Path.Combine(Path.GetTempPath(), "SkatAsTests-" & Guid.NewGuid.ToString("N"))
        Directory.CreateDirectory(TestFolder)
        Environment.SetEnvironmentVariable("XDG_DATA_HOME", TestFolder)
    End Sub

    ''' <summary>
    ''' A new database from the program's template in a file of its own, made the current one the
    ''' way the program does it (DataAccess.NewDatabase).
    ''' </summary>
    Protected Function NewDatabase() As String
        Dim File As String = Path.Combine(TestFolder, Guid.NewGuid.ToString("N") & ".sdb")
        DataAccess.NewDatabase(File)
        Return File
    End Function

    Protected Shared Function AddPlayer(ByVal LastName As String, Optional ByVal FirstName As String = "", Optional ByVal Birthdate As Date = Nothing) As Guid
        Dim Players As New dsSkatAs.PlayersDataTable
        Dim Player As dsSkatAs.PlayersRow = Players.NewPlayersRow
        Player.Player_GUID = Guid.NewGuid
        Player.LastName = LastName
        Player.FirstName = FirstName
        If Birthdate <> Nothing Then Player.Birthdate = Birthdate
        Players.AddPlayersRow(Player)
        DataAccess.UpdatePlayerDT(Players)
        Return Player.Player_GUID
    End Function

    Protected Shared Function AddTourney(ByVal Name As String, Optional ByVal TourneyDate As Date = Nothing) As Guid
        Dim Tourneys As New dsSkatAs.TourneysDataTable
        Dim Tourney As dsSkatAs.TourneysRow = Tourneys.NewTourneysRow
        Tourney.Tourney_GUID = Guid.NewGuid
        Tourney.Name = Name
        Tourney.Remark = ""
        Tourney.Location = ""
        If TourneyDate <> Nothing Then Tourney.TourneyDate = TourneyDate
        Tourneys.AddTourneysRow(Tourney)
        DataAccess.UpdateTourneyDT(Tourneys)
        Return Tourney.Tourney_GUID
    End Function

    ''' <summary>
    ''' The texts of a list row: the item's and its sub-items'.
    ''' </summary>
    Protected Shared Function SubItemTexts(ByVal Item As ListViewItem) As String()
        Dim Result As New List(Of String)
        For Each SubItem As ListViewItem.ListViewSubItem In Item.SubItems
            Result.Add(SubItem.Text)
        Next
        Return Result.ToArray
    End Function

    ''' <summary>
    ''' Runs Action while Answer handles each modal window (a message box or a dialog) that opens
    ''' meanwhile; Answer gets the window and closes it. Returns the windows' titles in order.
    ''' </summary>
    Protected Function WithDialogs(ByVal Action As Action, ByVal Answer As Action(Of Form)) As List(Of String)
        Dim Seen As New List(Of Form)
        Dim Texts As New List(Of String)
        Dim Failure As Exception = Nothing
        Dim Timer As New Windows.Forms.Timer
        Timer.Interval = 50
        AddHandler Timer.Tick, Sub()
                                   For Each Window As Form In Application.OpenForms
                                       If Window.Modal AndAlso Window.Visible AndAlso Not Seen.Contains(Window) Then
                                           Seen.Add(Window)
                                           ' A dialog shown again (the same form) is answered again.
                                           AddHandler Window.VisibleChanged, Sub() If Not Window.Visible Then Seen.Remove(Window)
                                           Texts.Add(Window.Text)
                                           ' Answered after the tick: mono fires no tick while one runs, so a window
                                           ' that the answer opens would never be answered.
                                           Dim Current As Form = Window
                                           Window.BeginInvoke(Sub()
                                                                  Try
                                                                      Answer(Current)
                                                                  Catch ex As Exception
                                                                      ' The window is closed so that the test fails instead of hanging.
                                                                      If Failure Is Nothing Then Failure = ex
                                                                      Current.Close()
                                                                  End Try
                                                              End Sub)
                                           Exit For
                                       End If
                                   Next
                               End Sub
        Timer.Start()
        Try
            Action()
        Finally
            Timer.Stop()
            Timer.Dispose()
        End Try
        If Failure IsNot Nothing Then Throw New InvalidOperationException("A dialog could not be answered: " & Failure.Message, Failure)
        Return Texts
    End Function

    ''' <summary>
    ''' Answers a message box by pressing its button with that text (e.g. "Yes", "OK").
    ''' </summary>
    Protected Shared Function Press(ByVal ButtonText As String) As Action(Of Form)
        Return Sub(Window As Form)
                   For Each Control As Control In AllControls(Window)
                       If TypeOf Control Is Button AndAlso Control.Text.Replace("&", "") = ButtonText Then
                           DirectCast(Control, Button).PerformClick()
                           Return
                       End If
                   Next
                   Throw New InvalidOperationException("No button " & ButtonText & " in " & Window.Text)
               End Sub
    End Function

    Protected Shared Function AllControls(ByVal Parent As Control) As List(Of Control)
        Dim Result As New List(Of Control)
        For Each Child As Control In Parent.Controls
            Result.Add(Child)
            Result.AddRange(AllControls(Child))
        Next
        Return Result
    End Function

End Class
