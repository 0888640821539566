Imports System.Reflection
Imports Microsoft.VisualBasic.ApplicationServices
Imports RallaLor.Framework.License

''' <summary>
''' Start of the program (job 1), the start dialog (job 2), registering (job 17) and the teams
''' window (job 19), all through the main window.
''' </summary>
Public Class StartTests
    Inherits SkatAsTest

    ''' <summary>
    ''' StartMainWindow shows a new frmMain inside WithDialogs, so each modal window that opens
    ''' during Show and the following DoEvents goes to Answer. The titles of those windows come back
    ''' through Titles, and the main window is the result, which the caller must close.
    ''' </summary>
    Private Function StartMainWindow(ByVal Answer As Action(Of Form), ByRef Titles As List(Of String)) As frmMain
        Dim Main As New frmMain
        Titles = WithDialogs(Sub()
                                 Main.Show()
                                 ' DoEvents lets queued messages run before WithDialogs stops its
                                 ' timer, including the answers it posts with BeginInvoke. Without
                                 ' it, a window that opens just after Show could stay unanswered.
                                 Application.DoEvents()
                             End Sub, Answer)
        Return Main
    End Function

    <Fact>
    Public Sub MainWindowOpensTheCurrentDatabaseInDemoMode()
        Dim Database As String = NewDatabase()
        ' With ShowStartUp off, the start dialog is not shown, and the test expects no modal
        ' window at all (Titles stays empty). Press("OK") would only act if one opened.
        Settings.ShowStartUp = False
        Dim Titles As List(Of String) = Nothing
        Dim Main As frmMain = StartMainWindow(Press("OK"), Titles)

        Assert.Empty(Titles)
        Assert.True(Main.IsMdiContainer)
        Assert.True(Common.OMED)
        Assert.Equal("Skat-As " & Common.Version & " - Demo-Version", Main.Text)
        ' The connection string must contain the path made by NewDatabase, which shows that the
        ' main window opened that database and not another.
        Assert.Contains(Database, DataAccess.ConString)
        Assert.Equal(Common.DBVersion, DataAccess.GetDBSystemDT("SELECT Version FROM DBSystem")(0).Version)
        Main.Close()
    End Sub

    <Fact>
    Public Sub MissingDatabaseBringsTheQuestionAndYesMakesTheStandardDatabase()
        ' The standard database next to the program is deleted first, so the Yes answer has to
        ' create it anew. It is deleted again in Finally so that later tests don't find it.
        Dim Standard As String = Path.Combine(Application.StartupPath, "SkatAs.sdb")
        File.Delete(Standard)
        ' Settings.Database points at a file in TestFolder that is never created, so the single
        ' expected question is "Fehlende Datenbank".
        Settings.Database = Path.Combine(TestFolder, "fehlt.sdb")
        Settings.ShowStartUp = False
        Dim Titles As List(Of String) = Nothing
        Dim Main As frmMain = StartMainWindow(Press("Yes"), Titles)
        Try
            Assert.Equal(New String() {"Fehlende Datenbank"}, Titles.ToArray)
            Assert.True(File.Exists(Standard))
            ' Backslashes in the stored path are turned into slashes, so a path stored with
            ' backslashes still matches the Path.Combine result.
            Assert.Equal(Standard, Settings.Database.Replace("\", "/"))
            Assert.Equal(Common.DBVersion, DataAccess.GetDBSystemDT("SELECT Version FROM DBSystem")(0).Version)
        Finally
            Main.Close()
            File.Delete(Standard)
        End Try
    End Sub

    ''' <summary>
    ''' Each button of the start dialog closes it and opens its screen in the main window.
    ''' </summary>
    <Theory>
    <InlineData("btnNewPlayer", GetType(frmPlayers), "Neuer Spieler")>
    <InlineData("btnOpenTourney", GetType(frmTourneys), Nothing)>
    <InlineData("btnNewTourney", GetType(frmTourneys), "Neues Turnier")>
    <InlineData("btnLastTourney", GetType(frmTourney), Nothing)>
    <InlineData("btnNewDatabase", Nothing, "Neue Datenbank anlegen")>
    <InlineData("btnOpenDatabase", Nothing, "Datenbank öffnen")>
    Public Sub StartDialogButtonsOpenTheirScreens(ByVal ButtonName As String, ByVal Screen As Type, ByVal Dialog As String)
        ' Each data row gives three things: a start-dialog button, the MDI child type expected
        ' afterwards (Nothing when none is checked) and the title of the second modal window
        ' (Nothing when it is not checked).
        NewDatabase()
        Dim Tourneys As dsSkatAs.TourneysDataTable = DataAccess.GetTourneyDT("SELECT * FROM Tourneys")
        Dim Last As dsSkatAs.TourneysRow = Tourneys.AddTourneysRow(Guid.NewGuid, "Stadtmeisterschaft", "", Date.Today, "Bonn", -1)
        DataAccess.UpdateTourneyDT(Tourneys)
        ' The stored GUID of the added tourney gives btnLastTourney a tourney to open.
        Settings.LastTourneyGUID = Last.Tourney_GUID.ToString
        ' ShowStartUp True makes the start dialog the first modal window during start, so
        ' Titles(0) is its title.
        Settings.ShowStartUp = True

        Dim Titles As List(Of String) = Nothing
        ' The answer clicks the named button in frmStartUp and closes every other modal window,
        ' such as the dialog the button opens, so the test cannot hang. Find(ButtonName, True)
        ' also searches nested controls, and (0) throws if the name is missing; WithDialogs then
        ' closes the window and reports the failure.
        Dim Main As frmMain = StartMainWindow(Sub(Window As Form)
                                                  If TypeOf Window Is frmStartUp Then
                                                      Dim Button As Button = CType(Window.Controls.Find(ButtonName, True)(0), Button)
                                                      Button.PerformClick()
                                                  Else
                                                      Window.Close()
                                                  End If
                                              End Sub, Titles)
        ' Processes the messages still queued after WithDialogs returned, before MdiChildren is
        ' read.
        Application.DoEvents()

        Assert.Equal("Willkommen bei Skat-As", Titles(0))
        ' Titles(1) is the window the button opened, for example "Neuer Spieler" for btnNewPlayer.
        If Dialog IsNot Nothing Then Assert.Equal(Dialog, Titles(1))
        If Screen IsNot Nothing Then Assert.Contains(Main.MdiChildren, Function(Child) Child.GetType Is Screen)
        ' The MDI children are closed one by one before the main window.
        For Each Child As Form In Main.MdiChildren
            Child.Close()
        Next
        Main.Close()
    End Sub

    <Fact>
    Public Sub StartDialogHoverTextAndShowAtStart()
        NewDatabase()
        ' With no last tourney stored, btnLastTourney is expected to be disabled.
        Settings.LastTourneyGUID = ""
        Settings.ShowStartUp = True
        Dim StartUp As New frmStartUp
        StartUp.Show()

        Assert.False(StartUp.btnLastTourney.Enabled)
        ' OnMouseHover is protected on Control, so reflection raises the hover on btnOpenDatabase
        ' without a real mouse. The start dialog then shows that button's text in lblDescription.
        GetType(Control).GetMethod("OnMouseHover", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(StartUp.btnOpenDatabase, New Object() {EventArgs.Empty})
        Assert.Equal("Öffnet eine vorhandene Datenbank.", StartUp.lblDescription.Text)
        ' Unchecking chkShowStartUp is expected to write straight through to Settings.ShowStartUp,
        ' as the next assertion checks.
        StartUp.chkShowStartUp.Checked = False
        Assert.False(Settings.ShowStartUp)
        StartUp.Close()
    End Sub

    ''' <summary>
    ''' A licence signed with another key than the program's is refused and the demo stays.
    ''' </summary>
    <Fact>
    Public Sub RegisterRefusesALicenceOfAnotherKey()
        NewDatabase()
        Settings.ShowStartUp = False
        Dim Titles As List(Of String) = Nothing
        Dim Main As frmMain = StartMainWindow(Press("OK"), Titles)
        ' The issuer creates a fresh key pair, so the licence below is signed with a key that is
        ' not the program's.
        Dim Issuer As New LicenseManager
        Issuer.CreateNewKeyPair()
        Dim License As New SkatAsLicense
        License.OwnerName = "Skatclub Musterstadt"
        Dim Signed As LicenseFile = Issuer.GetLicenseFile(License)

        ' mnuRegister opens frmRegister, where the answer pastes the licence data and signature
        ' and presses OK. Any other modal window, such as the refusal message, is answered with
        ' OK, which gives the two titles asserted next.
        Titles = WithDialogs(Sub() Main.mnuRegister.PerformClick(), Sub(Window As Form)
                                                                        If TypeOf Window Is frmRegister Then
                                                                            Dim Register As frmRegister = CType(Window, frmRegister)
                                                                            Register.txtLicenseData.Text = Signed.LicenseData
                                                                            Register.txtSignatureData.Text = Signed.Signature
                                                                            Register.btnOK.PerformClick()
                                                                        Else
                                                                            Press("OK")(Window)
                                                                        End If
                                                                    End Sub)

        Assert.Equal(2, Titles.Count)
        Assert.True(Common.OMED)
        Assert.EndsWith("Demo-Version", Main.Text)
        ' The licence file is looked for under TestFolder, which the shared constructor set as
        ' XDG_DATA_HOME. Its absence shows the refused licence was not written there.
        Assert.False(File.Exists(Path.Combine(TestFolder, "RallaLor", "Skat-As", "skat-as.lic.xml")))
        Main.Close()
    End Sub

    <Fact>
    Public Sub TeamsWindowOpensOnceFromTheMenu()
        NewDatabase()
        Settings.ShowStartUp = False
        Dim Titles As List(Of String) = Nothing
        Dim Main As frmMain = StartMainWindow(Press("OK"), Titles)

        ' Two clicks, and still only one frmTeams: the second click must not open another window,
        ' and frmTeams.Instances stays at 1.
        Main.mnuTeams.PerformClick()
        Main.mnuTeams.PerformClick()

        Assert.Equal(1, Main.MdiChildren.Count(Function(Child) TypeOf Child Is frmTeams))
        Assert.Equal(1, frmTeams.Instances)
        ' The frmTeams window is the only MDI child here, so MdiChildren(0) is that window.
        Main.MdiChildren(0).Close()
        Main.Close()
    End Sub

    ''' <summary>
    ''' While an MDI child with a menu of its own is open, the main window shows the merged menu,
    ''' whose copies of the "new" items (under mono) open the editors.
    ''' </summary>
    <Fact>
    Public Sub NewPlayerAndNewTourneyOpenTheirEditorsFromTheMergedMenu()
        NewDatabase()
        Settings.ShowStartUp = False
        Dim Titles As List(Of String) = Nothing
        Dim Main As frmMain = StartMainWindow(Press("OK"), Titles)
        ' mnuTourneys opens an MDI child whose menu is merged with the main window's. DoEvents
        ' lets it show before its MergedMenu is read.
        Main.mnuTourneys.PerformClick()
        Application.DoEvents()

        Titles = WithDialogs(Sub()
                                 ' The loop walks the merged menu's items and their children,
                                 ' clicking those whose text equals that of mnuPlayerNew or
                                 ' mnuTourneyNew. The answer closes each editor that opens, and
                                 ' Titles keeps the order in which they were clicked.
                                 For Each Item As MenuItem In Main.MdiChildren(0).MergedMenu.MenuItems
                                     For Each Child As MenuItem In Item.MenuItems
                                         If Child.Text = Main.mnuPlayerNew.Text OrElse Child.Text = Main.mnuTourneyNew.Text Then Child.PerformClick()
                                     Next
                                 Next
                             End Sub, Sub(Window As Form) Window.Close())

        Assert.Equal({"Neuer Spieler", "Neues Turnier"}, Titles)
        For Each Child As Form In Main.MdiChildren
            Child.Close()
        Next
        Main.Close()
    End Sub

    <Fact>
    Public Sub UnhandledErrorShowsItsMessageInFrmException()
        ' The MyApplication instance is never run; it only serves as the target of
        ' OnUnhandledException.
        Dim App As New Global.RallaLor.SkatAs.My.MyApplication
        Dim Message As String = Nothing
        ' The first argument True makes ExitApplication start as True, so the final assertion
        ' shows that the handler turned it to False.
        Dim Args As New UnhandledExceptionEventArgs(True, New InvalidOperationException("Testfehler"))
        Dim Titles As List(Of String) = WithDialogs(Sub()
                                                        ' OnUnhandledException is protected on
                                                        ' WindowsFormsApplicationBase, so reflection invokes
                                                        ' it on App with Args, and the program's handler
                                                        ' opens frmException as a modal window.
                                                        Dim Raise As MethodInfo = GetType(WindowsFormsApplicationBase).GetMethod("OnUnhandledException", BindingFlags.NonPublic Or BindingFlags.Instance)
                                                        Raise.Invoke(App, New Object() {Args})
                                                    End Sub, Sub(Window As Form)
                                                                 ' The message shown in TextBox1 is read before
                                                                 ' Button1 closes the dialog.
                                                                 Message = CType(Window, frmException).TextBox1.Text
                                                                 CType(Window, frmException).Button1.PerformClick()
                                                             End Sub)

        Assert.Equal(New String() {"Anwendungsfehler"}, Titles.ToArray)
        Assert.Equal("Testfehler", Message)
        ' the program goes on with its main window
        Assert.False(Args.ExitApplication)
    End Sub

End Class
