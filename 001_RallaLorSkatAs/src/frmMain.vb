''' <summary>
''' The MDI main window. Every screen of the program opens from its menus; the players, tourneys
''' and teams windows exist once at most.
''' </summary>
Public Class frmMain

    ''' <summary>
    ''' The licence is checked and the current database opened before the window shows, so the
    ''' title tells the licence state. A missing database brings DataAccess.ExistsDatabase's question.
    ''' </summary>
    Private Sub frmMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The licence check comes before SetTitle, which reads Common.OMED, Common.Version and
        ' Common.Owner.
        LicenseChecker.CheckLicense()
        SetTitle()
        ' The random seating (frmTourney.AssignPlayersRandom) draws Rnd().
        Randomize()

        ' Stored bounds are applied only when window sizes are to be saved and a value exists.
        ' Manual start position is needed, or Windows would pick the location itself.
        If Settings.SaveWindowSize AndAlso Not Settings.MainWindowBounds.IsEmpty Then
            Me.StartPosition = FormStartPosition.Manual
            Me.Bounds = Settings.MainWindowBounds
            ' Bounds are set before maximizing, so restoring the window returns to the stored
            ' size.
            If Settings.MainWindowMaximized Then Me.WindowState = FormWindowState.Maximized
        End If

        ' The "@@" in the template is replaced with the database path from the settings.
        DataAccess.ConString = DataAccess.ConStringTemplate.Replace("@@", Settings.Database)
    End Sub

    Private Sub frmMain_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        ' Shown runs once the main window is visible, so the start screen opens over it as its
        ' owner.
        If Settings.ShowStartUp Then
            Dim StartUp As New frmStartUp
            StartUp.ShowDialog(Me)
        End If
    End Sub

    Private Sub frmMain_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        ' When the window is maximized or minimized, Bounds isn't its normal size, so
        ' RestoreBounds is stored instead. Example: a maximized window stores True and its last
        ' normal rectangle.
        Settings.MainWindowMaximized = (Me.WindowState = FormWindowState.Maximized)
        If Me.WindowState = FormWindowState.Normal Then
            Settings.MainWindowBounds = Me.Bounds
        Else
            Settings.MainWindowBounds = Me.RestoreBounds
        End If
    End Sub

    Private Sub SetTitle()
        ' When Common.OMED is set, the title shows the demo text instead of the licence owner.
        If Common.OMED Then
            Me.Text = "Skat-As " & Common.Version & " - Demo-Version"
        Else
            Me.Text = "Skat-As " & Common.Version & " - lizenziert für " & Common.Owner
        End If
    End Sub

    ''' <summary>
    ''' The windows that show the data of the database before the change are closed.
    ''' </summary>
    Private Sub CloseChildren()
        ' Called before another database is created or opened, so no window keeps showing rows of
        ' the previous one.
        For Each Child As Form In Me.MdiChildren
            Child.Close()
        Next
    End Sub

#Region "Verwaltung"

    ''' <summary>
    ''' With no tourney list open, a new one is created and gets AddNew through Show. Otherwise the
    ''' open one is brought forward and, for AddNew, its NewTourney handler is called directly with
    ''' Me as sender.
    ''' </summary>
    Public Sub TourneyManager(ByVal AddNew As Boolean)
        If frmTourneys.Instances = 0 Then
            Dim Tourneys As New frmTourneys
            Tourneys.MdiParent = Me
            Tourneys.Show(AddNew)
        Else
            For Each Child As Form In Me.MdiChildren
                If TypeOf Child Is frmTourneys Then
                    Child.Activate()
                    If AddNew Then CType(Child, frmTourneys).NewTourney(Me, Nothing)
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' The same single-window pattern as TourneyManager, for the players list.
    ''' </summary>
    Public Sub PlayerManager(ByVal AddNew As Boolean)
        If frmPlayers.Instances = 0 Then
            Dim Players As New frmPlayers
            Players.MdiParent = Me
            Players.Show(AddNew)
        Else
            For Each Child As Form In Me.MdiChildren
                If TypeOf Child Is frmPlayers Then
                    Child.Activate()
                    If AddNew Then CType(Child, frmPlayers).NewPlayer(Me, Nothing)
                End If
            Next
        End If
    End Sub

    Private Sub mnuPlayers_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPlayers.Click
        PlayerManager(False)
    End Sub

    Private Sub mnuPlayerNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPlayerNew.Click
        PlayerManager(True)
    End Sub

    Private Sub mnuTourneys_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuTourneys.Click
        TourneyManager(False)
    End Sub

    Private Sub mnuTourneyNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuTourneyNew.Click
        TourneyManager(True)
    End Sub

    ''' <summary>
    ''' Unlike the players, tourneys and teams windows, a new overview window opens on every click.
    ''' </summary>
    Private Sub mnuOverview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuOverview.Click
        Dim Overview As New frmOverview
        Overview.MdiParent = Me
        Overview.Show()
    End Sub

    Private Sub mnuTeams_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuTeams.Click
        If frmTeams.Instances = 0 Then
            Dim Teams As New frmTeams
            Teams.MdiParent = Me
            Teams.Show()
        Else
            For Each Child As Form In Me.MdiChildren
                If TypeOf Child Is frmTeams Then Child.Activate()
            Next
        End If
    End Sub

#End Region

#Region "Datei"

    ''' <summary>
    ''' NewDatabase itself asks before it overwrites an existing file.
    ''' </summary>
    Public Sub mnuFileNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFileNew.Click
        Dim FDBNew As New SaveFileDialog

        With FDBNew
            .AddExtension = True
            ' Overwriting isn't asked here, because NewDatabase asks itself.
            .OverwritePrompt = False
            .DefaultExt = ".sdb"
            .Filter = "Skat-As-Datenbanken (*.sdb)|*.sdb"
            .Title = "Neue Datenbank anlegen"
            If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                ' Nothing is closed when the dialog is cancelled.
                CloseChildren()
                DataAccess.NewDatabase(.FileName)
            End If
        End With
    End Sub

    Public Sub mnuFileOpen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFileOpen.Click
        ' The open windows close only when OpenDatabase reports True.
        If DataAccess.OpenDatabase() Then
            CloseChildren()
        End If
    End Sub

    Private Sub mnuFileExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFileExit.Click
        Me.Close()
    End Sub

#End Region

#Region "Extras"

    Private Sub mnuBlankSheets_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuBlankSheets.Click
        Dim PrintLists As New frmPrintPlayerLists
        PrintLists.ShowDialog(True)
    End Sub

    Private Sub mnuOptions_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuOptions.Click
        Dim Options As New frmOptions
        Options.ShowDialog(Me)
    End Sub

    Private Sub mnuStartUp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuStartUp.Click
        Dim StartUp As New frmStartUp
        StartUp.ShowDialog(Me)
    End Sub

    Private Sub mnuRegister_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuRegister.Click
        Dim Register As New frmRegister
        Register.ShowDialog(Me)
        ' The title is set again, so a licence entered in the dialog shows at once.
        SetTitle()
    End Sub

#End Region

End Class
