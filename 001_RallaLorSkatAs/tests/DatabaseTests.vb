''' <summary>
''' Databases through DataAccess, each test on a new database made from the template.
''' </summary>
Public Class DatabaseTests
    Inherits SkatAsTest

    ''' <summary>
    ''' Path of the database the constructor makes for this test; the menu test opens it again
    ''' through the file dialog.
    ''' </summary>
    Private DBFile As String

    Public Sub New()
        ' NewDatabase runs inside MessageBoxes so that any error box DataAccess shows is answered
        ' instead of blocking the run; the empty list proves that none appeared.
        Assert.Empty(MessageBoxes(Sub() DBFile = NewDatabase()))
    End Sub

    ''' <summary>
    ''' Runs Action, answers the message boxes it shows (DataAccess reports errors in them) and
    ''' returns their captions.
    ''' </summary>
    Private Function MessageBoxes(ByVal Action As Action) As List(Of String)
        Return WithDialogs(Action, Press("OK"))
    End Function

    ''' <summary>
    ''' Series and TableNumber are Objects so that Nothing can be passed; the typed setter is then
    ''' skipped and the column stays NULL.
    ''' </summary>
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
    Public Sub OlderDatabaseIsUpgraded()
        ' Version 1: the template with DBSystem, and a tourney from before QuadTables
        Dim OldFile As String = Path.ChangeExtension(DBFile, ".mdb")
        Dim Shown As List(Of String) = MessageBoxes(
            Sub()
                Using Template As Stream = GetType(DataAccess).Assembly.GetManifestResourceStream("RallaLor.SkatAs.DBTemplate.mdb"), Old As Stream = File.Create(OldFile)
                    Template.CopyTo(Old)
                End Using
                Settings.Database = OldFile
                ' Setting the field points the setup calls below at the old file before the
                ' property is assigned at the end.
                DataAccess.mConString = DataAccess.ConStringTemplate.Replace("@@", OldFile)
                ' A DBSystem table holding version 1 makes the template copy look like a file of
                ' the first version.
                DataAccess.RunSQL("CREATE TABLE DBSystem (Version INTEGER)")
                Dim DBSystem As DataTable = DataAccess.GetDT("SELECT * FROM DBSystem")
                DBSystem.Rows.Add(1)
                DataAccess.UpdateDT("SELECT * FROM DBSystem", DBSystem)
                AddTourney("Altes Turnier", New Date(2008, 12, 24, 18, 30, 0))

                ' The asserts below expect this assignment to bring the file to version 2 and to
                ' give the tourney added above QuadTables -1.
                DataAccess.ConString = DataAccess.ConStringTemplate.Replace("@@", OldFile)
            End Sub)

        Assert.Empty(Shown)
        Assert.Equal(2, DataAccess.GetDBSystemDT("SELECT Version FROM DBSystem")(0).Version)
        Assert.Equal(-1, DataAccess.GetTourneyDT("SELECT * FROM Tourneys")(0).QuadTables)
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
                ' Only the one row of the other tourney counts, so rows of another tourney never
                ' add to a count.
                Assert.Equal(1, DataAccess.SeriesCount(Other))
                ' An unknown tourney gives 0 rather than an error.
                Assert.Equal(0, DataAccess.TableCount(Guid.NewGuid()))
            End Sub))
    End Sub

    ''' <summary>
    ''' "Datei > Neue Datenbank" makes the file named in its dialog from the template, and "Datei >
    ''' Datenbank öffnen" opens the file chosen in its dialog: each becomes the current database.
    ''' </summary>
    <Fact>
    Public Sub DatabaseMadeOrOpenedThroughTheMenuBecomesTheCurrentOne()
        Settings.ShowStartUp = False
        Dim Main As New frmMain
        Main.Show()
        ' A fresh name in the test folder, so the menu has to create a file that does not exist
        ' yet.
        Dim Made As String = Path.Combine(TestFolder, Guid.NewGuid.ToString("N") & ".sdb")
        Try
            ' Exactly one caption, the file dialog's, so the new database was made without any
            ' error box.
            Assert.Equal({"Neue Datenbank anlegen"}, WithDialogs(Sub() Main.mnuFileNew.PerformClick(), ChooseFile(Made)))
            Assert.Equal(Made, Settings.Database)
            ' The new file comes straight from the template and is already at version 2.
            Assert.Equal(2, DataAccess.GetDBSystemDT("SELECT Version FROM DBSystem")(0).Version)

            Assert.Equal({"Datenbank öffnen"}, WithDialogs(Sub() Main.mnuFileOpen.PerformClick(), ChooseFile(DBFile)))
            Assert.Equal(DBFile, Settings.Database)
            Assert.Contains(DBFile, DataAccess.ConString)
        Finally
            ' Closing in Finally keeps a failed assert from leaving the main window open for later
            ' tests.
            Main.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Answers a file dialog: types the file's name and presses Open or Save.
    ''' </summary>
    Private Shared Function ChooseFile(ByVal FileName As String) As Action(Of Form)
        Return Sub(Window As Form)
                   ' The name box is the ComboBox that can be typed into; the file-type box is a
                   ' DropDownList and is left as it is.
                   For Each Box As ComboBox In AllControls(Window).OfType(Of ComboBox)()
                       If Box.DropDownStyle <> ComboBoxStyle.DropDownList Then Box.Text = FileName
                   Next
                   ' The dialog's AcceptButton is its Open or Save button; CType throws if it is
                   ' not a Button.
                   CType(Window.AcceptButton, Button).PerformClick()
               End Sub
    End Function

End Class
