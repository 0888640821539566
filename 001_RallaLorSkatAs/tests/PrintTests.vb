Imports System.Text.RegularExpressions

''' <summary>
''' Printing on the CUPS PDF printer, whose PDFs land in ~/PDF and are read back with pdftotext:
''' the player list from frmPlayers (job 6), the results from frmTourney (job 14) and from the
''' overview, and the score sheets of frmPrintPlayerLists (job 13).
''' </summary>
Public Class PrintTests
    Inherits SkatAsTest

    Private ReadOnly Tourney_GUID As Guid = Guid.NewGuid

    ''' <summary>
    ''' A tourney of seven players over two series at tables 1 (four) and 2 (three). Totals:
    ''' Ernst 1900, Anton 1600, Gustav 1500, Berta 1400, Dora 1200, Frieda 600, Cäsar 350.
    ''' </summary>
    Public Sub New()
        ' The templates shipped with the program (copied beside the tests); under the test host
        ' Application.StartupPath, which the defaults use, is the host's folder.
        Dim Templates As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Templates")
        Settings.TemplatePlayers = Path.Combine(Templates, "Players.xml")
        Settings.TemplateTourney = Path.Combine(Templates, "Tourney.xml")
        Settings.TemplateSeries = Path.Combine(Templates, "Series.xml")
        Settings.TemplateTable = Path.Combine(Templates, "Table.xml")

        NewDatabase()
        Dim Tourneys As New dsSkatAs.TourneysDataTable
        Tourneys.AddTourneysRow(Tourney_GUID, "Herbstpokal", "Vereinsmeisterschaft", New Date(2008, 10, 4), "Gasthof Krone", -1)
        DataAccess.UpdateTourneyDT(Tourneys)

        Dim Names() As String = {"Anton", "Berta", "Cäsar", "Dora", "Ernst", "Frieda", "Gustav"}
        ' per player: table and points in series 1, table and points in series 2
        Dim Seats(,) As Integer = {{1, 600, 1, 1000}, {1, 1200, 2, 200}, {1, 300, 1, 50}, {1, 900, 2, 300}, {2, 1500, 1, 400}, {2, 100, 2, 500}, {2, 800, 1, 700}}
        Dim Players As New dsSkatAs.PlayersDataTable
        Dim Results As New dsSkatAs.ResultsDataTable
        For i As Integer = 0 To Names.Length - 1
            Dim Player As dsSkatAs.PlayersRow = Players.AddPlayersRow(Guid.NewGuid, Names(i), "Spieler", "A", New Date(1960, 1, 1), "", "", "", "")
            For Series As Integer = 1 To 2
                Results.AddResultsRow(Guid.NewGuid, Tourney_GUID, Player.Player_GUID, Series, i + 1, Seats(i, Series * 2 - 2), CByte(i + 1), 5, 1, Seats(i, Series * 2 - 1) - 200, Seats(i, Series * 2 - 1), False)
            Next
        Next
        DataAccess.UpdatePlayerDT(Players)
        DataAccess.UpdateResultDT(Results)
    End Sub

    <Fact>
    Public Sub PlayerListFromThePlayersWindowHoldsEveryPlayer()
        ' more than one page
        Dim Players As New dsSkatAs.PlayersDataTable
        For i As Integer = 1 To 60
            Players.AddPlayersRow(Guid.NewGuid, "Vorname" & i, "Nachname" & i.ToString("00"), "", New Date(1960, 1, 1), "", "", "", "")
        Next
        DataAccess.UpdatePlayerDT(Players)

        Dim Window As New frmPlayers
        Dim Titles As List(Of String) = Nothing
        Dim Printed As List(Of String)
        Window.Show()
        Try
            Printed = Printer(Sub() Titles = WithDialogs(Sub() Window.btnPrintPlayerlist.PerformClick(), Press("OK")))
        Finally
            Window.Close()
        End Try
        Assert.Empty(Titles)
        Assert.Equal(2, Printed.Count)
        ' the header row on each page
        Assert.StartsWith("Spielerliste" & vbLf & "Nr. Name Vorname Status Strasse PLZ Ort" & vbLf, Printed(0))
        Assert.StartsWith("Nr. Name Vorname Status Strasse PLZ Ort" & vbLf, Printed(1))
        ' sorted by last name, then first name; the row's number first
        Dim Expected As New List(Of String)
        For i As Integer = 1 To 60
            Expected.Add(i & " Nachname" & i.ToString("00") & " Vorname" & i)
        Next
        For Each Name As String In New String() {"Anton", "Berta", "Cäsar", "Dora", "Ernst", "Frieda", "Gustav"}
            Expected.Add(Expected.Count + 1 & " Spieler " & Name & " A")
        Next
        Assert.Equal(Expected, Array.FindAll(String.Join(vbLf, Printed).Split(vbLf), Function(Line) Regex.IsMatch(Line, "^\d+ ")))
    End Sub

    ''' <summary>
    ''' frmTourney's print button asks in frmPrintResults for the tourney, the chosen series or its
    ''' selected tables, each printed in order of points.
    ''' </summary>
    <Fact>
    Public Sub ResultsFromTheTourneyWindowAreInOrderOfPoints()
        Dim Window As New frmTourney
        Dim Titles As New List(Of String)
        Dim Printed As New List(Of String)
        Window.Show(DataAccess.GetTourneyDT("SELECT * FROM Tourneys")(0))
        Try
            For Each Choice As String In New String() {"Tourney", "Series", "Table"}
                ' series 2, whose first table is selected on showing it
                If Choice = "Table" Then Window.cmbSeries.SelectedIndex = 1
                Printed.AddRange(Printer(Sub() Titles.AddRange(WithDialogs(Sub() Window.btnPrintResults.PerformClick(),
                                                                           Sub(Dialog As Form)
                                                                               CType(Dialog.Controls(Choice), RadioButton).Checked = True
                                                                               Press("OK")(Dialog)
                                                                           End Sub))))
            Next
        Finally
            Window.Close()
        End Try
        Assert.Equal({"Ergebnisse drucken", "Ergebnisse drucken", "Ergebnisse drucken"}, Titles)
        Dim Held As String = New Date(2008, 10, 4).ToShortDateString & " Gasthof Krone"
        Assert.Equal({"Turnierergebnis Herbstpokal", Held, "Vereinsmeisterschaft", "Platz Name Vorname Gew. Verl. Punkte Ergebnis",
                      "1 Spieler Ernst 10 2 1500 1900", "2 Spieler Anton 10 2 1200 1600", "3 Spieler Gustav 10 2 1100 1500",
                      "4 Spieler Berta 10 2 1000 1400", "5 Spieler Dora 10 2 800 1200", "6 Spieler Frieda 10 2 200 600",
                      "7 Spieler Cäsar 10 2 -50 350"}, Printed(0).Split(vbLf))
        Assert.Equal({"Ergebnis Serie 1", "Herbstpokal", Held, "Vereinsmeisterschaft", "Platz Name Vorname Tisch Gew. Verl. Punkte Ergebnis",
                      "1 Spieler Ernst 2 5 1 1300 1500", "2 Spieler Berta 1 5 1 1000 1200", "3 Spieler Dora 1 5 1 700 900",
                      "4 Spieler Gustav 2 5 1 600 800", "5 Spieler Anton 1 5 1 400 600", "6 Spieler Cäsar 1 5 1 100 300",
                      "7 Spieler Frieda 2 5 1 -100 100"}, Printed(1).Split(vbLf))
        Assert.Equal({"Ergebnis Serie 2, Tisch 1", "Herbstpokal", Held, "Vereinsmeisterschaft", "Platz Name Vorname Pos. Gew. Verl. Punkte Ergebnis",
                      "1 Spieler Anton 1 5 1 800 1000", "2 Spieler Gustav 7 5 1 500 700", "3 Spieler Ernst 5 5 1 200 400",
                      "4 Spieler Cäsar 3 5 1 -150 50"}, Printed(2).Split(vbLf))
        Assert.Equal(3, Printed.Count)
    End Sub

    ''' <summary>
    ''' The overview prints the node chosen in its tree.
    ''' </summary>
    <Fact>
    Public Sub OverviewPrintsTheChosenNode()
        Dim Overview As New frmOverview
        Dim Titles As List(Of String) = Nothing
        Dim Printed As List(Of String)
        Overview.Show()
        Try
            Overview.lsvTourney.Items(0).Selected = True
            OverviewTests.RaiseClick(Overview.lsvTourney)
            ' Gesamtübersicht / Serie 1 / Tisch 2
            Overview.trvShow.SelectedNode = Overview.trvShow.Nodes(0).Nodes(1).Nodes(1)
            Printed = Printer(Sub() Titles = WithDialogs(Sub() Overview.btnPrint.PerformClick(), Press("OK")))
        Finally
            Overview.Close()
        End Try
        Assert.Empty(Titles)
        Assert.StartsWith("Ergebnis Serie 1, Tisch 2" & vbLf, Assert.Single(Printed))
    End Sub

    ''' <summary>
    ''' Page setup, cancelled and then confirmed, keeps the margins. After the preview the sheets
    ''' print from the dialog and from what the preview window's own print button does (mono's
    ''' prints nothing): the document's Print.
    ''' </summary>
    <Fact>
    Public Sub ScoreSheetsForAllTablesReachThePrinter()
        Dim Form As New frmPrintPlayerLists
        Dim Document As Drawing.Printing.PrintDocument = CType(GetType(frmPrintPlayerLists).GetField("m_pd", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(Form), Drawing.Printing.PrintDocument)
        Dim Seen As New List(Of String)
        Dim Titles As List(Of String) = Nothing
        Dim Setups As Integer = 0
        ' The preview is closed once it has drawn its pages, as a user would close it.
        Dim Previewed As Boolean = False
        AddHandler Document.EndPrint, Sub() Previewed = True
        Dim Printed As List(Of String) = Printer(Sub() Titles = WithDialogs(Sub() Form.ShowDialog(Tourney_GUID, 1, "Herbstpokal", "Serie 1"),
                                                                              Sub(Window As Form)
                                                                                  If TypeOf Window Is PrintPreviewDialog Then
                                                                                      Dim Deadline As Date = Now.AddSeconds(10)
                                                                                      Do Until Previewed OrElse Now > Deadline
                                                                                          Application.DoEvents()
                                                                                      Loop
                                                                                      Seen.Add(Window.GetType.Name & " " & Previewed)
                                                                                      Window.Close()
                                                                                      Return
                                                                                  ElseIf Window IsNot Form Then
                                                                                      Setups += 1
                                                                                      Press(If(Setups = 1, "Cancel", "OK"))(Window)
                                                                                      Return
                                                                                  End If
                                                                                  Seen.Add(Form.cboPrinters.Text)
                                                                                  Seen.Add(Form.radAll.Checked.ToString)
                                                                                  For Each Setup As Integer In {1, 2}
                                                                                      Form.btnPageSetup.PerformClick()
                                                                                      Seen.Add(Document.DefaultPageSettings.Margins.ToString)
                                                                                  Next
                                                                                  Form.btnPreview.PerformClick()
                                                                                  Document.Print()
                                                                                  Form.btnPrint.PerformClick()
                                                                              End Sub))
        ' page setup and the preview open over the dialog
        Assert.Equal({"Spiellisten drucken", "Page Setup", "Page Setup", ""}, Titles)
        Dim Margins As String = "[Margins Left=39 Right=39 Top=39 Bottom=39]"
        Assert.Equal({"PDF", "True", Margins, Margins, "PrintPreviewDialog True"}, Seen)
        ' from each print one sheet per table, with its number and the players seated there
        Assert.Equal(4, Printed.Count)
        For i As Integer = 0 To 2 Step 2
            Assert.Contains("Serie: 1 Tisch Nr: 1", Printed(i))
            Assert.Contains("Spieler, Anton Spieler, Berta Spieler, Cäsar Spieler, Dora", Printed(i))
            Assert.Contains("Serie: 1 Tisch Nr: 2", Printed(i + 1))
            Assert.Contains("Spieler, Ernst Spieler, Frieda Spieler, Gustav", Printed(i + 1))
        Next
    End Sub

    ''' <summary>
    ''' A range must lie within 1 to the number of tables, From not after To; what is refused keeps
    ''' the dialog open with its error on txtTo. Blank sheets print as many pages as copies asked.
    ''' </summary>
    <Fact>
    Public Sub ScoreSheetsForARangeAndBlankSheetsWithTheirChecks()
        Dim Form As New frmPrintPlayerLists
        Dim Seen As New List(Of String)
        Dim Titles As List(Of String) = Nothing
        Dim Printed As List(Of String) = Printer(Sub() Titles = WithDialogs(Sub() Form.ShowDialog(Tourney_GUID, 1, "Herbstpokal", "Serie 1"),
                                                                              Sub(Window As Form)
                                                                                  If Window IsNot Form Then Window.Close() : Return
                                                                                  Form.radTables.Checked = True
                                                                                  For Each Range As String In New String() {"0-1", "1-3", "2-1", "a-2", "2-2"}
                                                                                      Form.txtFrom.Text = Range.Split("-"c)(0)
                                                                                      Form.txtTo.Text = Range.Split("-"c)(1)
                                                                                      Form.btnPrint.PerformClick()
                                                                                      Seen.Add(Range & " " & Form.Visible & " " & Form.ep.GetError(Form.txtTo))
                                                                                  Next
                                                                              End Sub))
        Assert.Equal({"Spiellisten drucken"}, Titles)
        Assert.Equal({"0-1 True Geben Sie gültige Werte ein!", "1-3 True Geben Sie gültige Werte ein!", "2-1 True Geben Sie gültige Werte ein!",
                      "a-2 True Geben Sie gültige Werte ein!", "2-2 False "}, Seen)
        Assert.Contains("Serie: 1 Tisch Nr: 2", Assert.Single(Printed))
        Assert.Contains("Spieler, Ernst Spieler, Frieda Spieler, Gustav", Printed(0))

        Form = New frmPrintPlayerLists
        Seen.Clear()
        Printed = Printer(Sub() Titles = WithDialogs(Sub() Form.ShowDialog(True),
                                                        Sub(Window As Form)
                                                            If Window IsNot Form Then Window.Close() : Return
                                                            For Each Copies As String In New String() {"drei", "3"}
                                                                Form.txtCopies.Text = Copies
                                                                Form.btnPrint.PerformClick()
                                                                Seen.Add(Copies & " " & Form.Visible & " " & Form.ep.GetError(Form.txtCopies))
                                                            Next
                                                        End Sub))
        Assert.Equal({"Spiellisten drucken"}, Titles)
        Assert.Equal({"drei True Geben Sie gültige Werte ein!", "3 False "}, Seen)
        Assert.Equal(3, Printed.Count)
        Assert.All(Printed, Sub(Page) Assert.Contains("Serie: Tisch Nr:" & vbLf, Page))
    End Sub

    ''' <summary>
    ''' The print data takes a copy of a table: the caller's keeps its name and can join a DataSet.
    ''' </summary>
    <Fact>
    Public Sub PrintDataLeavesTheCallersTableAsItWas()
        Dim Players As dsSkatAs.PlayersDataTable = DataAccess.GetPlayerDT("SELECT * FROM Players")
        Dim Data As New PrintFramework.DataCreator
        Data.AddDataTable(Players, "players")
        Assert.Equal("Players", Players.TableName)
        Call New DataSet().Tables.Add(Players)
        Assert.Contains("<players><tablemeta><columns>9</columns><rows>7</rows><filled>true</filled></tablemeta><tabledata>", Data.ToXml.OuterXml)
    End Sub

#Region " Hilfsmittel "

    ''' <summary>
    ''' Runs Action with "PDF anzeigen" off, so that Print sends its PDF to the printer, and returns
    ''' the pages that the CUPS PDF printer wrote meanwhile, once its queue is empty: the text of
    ''' each (pdftotext -layout), its lines trimmed, blank lines dropped and blanks collapsed.
    ''' </summary>
    Private Shared Function Printer(ByVal Action As Action) As List(Of String)
        Dim Folder As String = Path.Combine(Environment.GetEnvironmentVariable("HOME"), "PDF")
        Directory.CreateDirectory(Folder)
        Dim Before As New List(Of String)(Directory.GetFiles(Folder))
        Settings.ShowPDF = False
        Try
            Action()
        Finally
            Settings.ShowPDF = True
        End Try
        Dim Deadline As Date = Now.AddSeconds(60)
        Do
            Threading.Thread.Sleep(500)
            ' The job may reach the queue a little after Action returns.
            If Run("lpstat", "-o").Trim = "" AndAlso Directory.GetFiles(Folder).Length > Before.Count Then Exit Do
        Loop While Now < Deadline
        Dim Pages As New List(Of String)
        For Each File As String In Directory.GetFiles(Folder)
            If Before.Contains(File) Then Continue For
            ' pdftotext ends each page with a form feed
            For Each Page As String In Run("pdftotext", "-layout """ & File & """ -").Split(ControlChars.FormFeed)
                If Page.Trim <> "" Then Pages.Add(Regex.Replace(Regex.Replace(Page, " +", " "), "\s*\n\s*", vbLf).Trim)
            Next
        Next
        Return Pages
    End Function

    Private Shared Function Run(ByVal Command As String, ByVal Arguments As String) As String
        Dim Started As Process = Process.Start(New ProcessStartInfo(Command, Arguments) With {.UseShellExecute = False, .RedirectStandardOutput = True, .StandardOutputEncoding = Text.Encoding.UTF8})
        Dim Output As String = Started.StandardOutput.ReadToEnd()
        Started.WaitForExit()
        Return Output
    End Function

#End Region

End Class
