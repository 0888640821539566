Imports System.Text.RegularExpressions
Imports iTextSharp.text.pdf

''' <summary>
''' Printing: the player list (job 6) and the results (job 14) as PDF from the templates through
''' Print, and the score sheets of frmPrintPlayerLists (job 13) on the CUPS PDF printer, whose
''' PDFs land in ~/PDF.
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
    Public Sub PlayerListHoldsEveryPlayer()
        ' more than one page
        Dim Players As New dsSkatAs.PlayersDataTable
        For i As Integer = 1 To 60
            Players.AddPlayersRow(Guid.NewGuid, "Vorname" & i, "Nachname" & i.ToString("00"), "", New Date(1960, 1, 1), "", "", "", "")
        Next
        DataAccess.UpdatePlayerDT(Players)

        Dim Lines As List(Of String) = PrintToFile(Sub(P As Print) P.PrintPlayerList())
        Assert.Equal("Spielerliste", Lines(0))
        ' sorted by last name, then first name; the row's number first
        Dim Expected As New List(Of String)
        For i As Integer = 1 To 60
            Expected.Add(i & " Nachname" & i.ToString("00") & " Vorname" & i)
        Next
        For Each Name As String In New String() {"Anton", "Berta", "Cäsar", "Dora", "Ernst", "Frieda", "Gustav"}
            Expected.Add(Expected.Count + 1 & " Spieler " & Name & " A")
        Next
        Assert.Equal(Expected, Lines.FindAll(Function(Line) Regex.IsMatch(Line, "^\d+ ")))
    End Sub

    <Fact>
    Public Sub ResultsOfTourneySeriesAndTableAreInOrderOfPoints()
        Dim Tourney As List(Of String) = PrintToFile(Sub(P As Print) P.PrintResult(Tourney_GUID))
        Assert.Equal("Turnierergebnis Herbstpokal", Tourney(0))
        Assert.Equal(New Date(2008, 10, 4).ToShortDateString & " Gasthof Krone", Tourney(1))
        Assert.Equal("Vereinsmeisterschaft", Tourney(2))
        Assert.Equal("Platz Name Vorname Gew. Verl. Punkte Ergebnis", Tourney(3))
        Assert.Equal({"1 Spieler Ernst 10 2 1500 1900", "2 Spieler Anton 10 2 1200 1600", "3 Spieler Gustav 10 2 1100 1500",
                      "4 Spieler Berta 10 2 1000 1400", "5 Spieler Dora 10 2 800 1200", "6 Spieler Frieda 10 2 200 600",
                      "7 Spieler Cäsar 10 2 -50 350"}, Tourney.GetRange(4, 7))

        Dim Series As List(Of String) = PrintToFile(Sub(P As Print) P.PrintResult(Tourney_GUID, "1"))
        Assert.Equal({"Ergebnis Serie 1", "Herbstpokal"}, Series.GetRange(0, 2))
        Assert.Equal({"1 Spieler Ernst 2 5 1 1300 1500", "2 Spieler Berta 1 5 1 1000 1200", "3 Spieler Dora 1 5 1 700 900",
                      "4 Spieler Gustav 2 5 1 600 800", "5 Spieler Anton 1 5 1 400 600", "6 Spieler Cäsar 1 5 1 100 300",
                      "7 Spieler Frieda 2 5 1 -100 100"}, Series.GetRange(5, 7))

        Dim Table As List(Of String) = PrintToFile(Sub(P As Print) P.PrintResult(Tourney_GUID, "2", "1"))
        Assert.Equal({"Ergebnis Serie 2, Tisch 1", "Herbstpokal"}, Table.GetRange(0, 2))
        Assert.Equal({"1 Spieler Anton 1 5 1 800 1000", "2 Spieler Gustav 7 5 1 500 700", "3 Spieler Ernst 5 5 1 200 400",
                      "4 Spieler Cäsar 3 5 1 -150 50"}, Table.GetRange(5, 4))
        Assert.Equal(9, Table.Count)
    End Sub

    ''' <summary>
    ''' The overview prints the node chosen in its tree, with ShowPDF off on the printer.
    ''' </summary>
    <Fact>
    Public Sub OverviewPrintsTheChosenNode()
        Dim Overview As New frmOverview
        Dim Titles As List(Of String) = Nothing
        Dim Printed As List(Of PdfReader)
        Settings.ShowPDF = False
        Overview.Show()
        Try
            Overview.lsvTourney.Items(0).Selected = True
            OverviewTests.RaiseClick(Overview.lsvTourney)
            ' Gesamtübersicht / Serie 1 / Tisch 2
            Overview.trvShow.SelectedNode = Overview.trvShow.Nodes(0).Nodes(1).Nodes(1)
            Printed = Printer(Sub() Titles = WithDialogs(Sub() Overview.btnPrint.PerformClick(), Press("OK")))
        Finally
            Overview.Close()
            Settings.ShowPDF = True
        End Try
        Assert.Empty(Titles)
        Assert.Equal("Ergebnis Serie 1, Tisch 2", FirstText(Assert.Single(Printed)))
    End Sub

    <Fact>
    Public Sub ScoreSheetsForAllTablesReachThePrinter()
        Dim Form As New frmPrintPlayerLists
        Dim Seen As New List(Of String)
        Dim Titles As List(Of String) = Nothing
        ' The preview is closed once it has drawn its pages, as a user would close it.
        Dim Previewed As Boolean = False
        AddHandler CType(GetType(frmPrintPlayerLists).GetField("m_pd", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(Form), Drawing.Printing.PrintDocument).EndPrint, Sub() Previewed = True
        Dim Printed As List(Of PdfReader) = Printer(Sub() Titles = WithDialogs(Sub() Form.ShowDialog(Tourney_GUID, 1, "Herbstpokal", "Serie 1"),
                                                                                 Sub(Window As Form)
                                                                                     If Window IsNot Form Then
                                                                                         Dim Deadline As Date = Now.AddSeconds(10)
                                                                                         Do Until Previewed OrElse Now > Deadline
                                                                                             Application.DoEvents()
                                                                                         Loop
                                                                                         Seen.Add(Window.GetType.Name & " " & Previewed)
                                                                                         Window.Close()
                                                                                         Return
                                                                                     End If
                                                                                     Seen.Add(Form.cboPrinters.Text)
                                                                                     Seen.Add(Form.radAll.Checked.ToString)
                                                                                     Form.btnPreview.PerformClick()
                                                                                     Form.btnPrint.PerformClick()
                                                                                 End Sub))
        ' the preview opens over the dialog
        Assert.Equal({"Spiellisten drucken", ""}, Titles)
        Assert.Equal({"PDF", "True", "PrintPreviewDialog True"}, Seen)
        ' one sheet per table
        Assert.Equal(2, Assert.Single(Printed).NumberOfPages)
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
        Dim Printed As List(Of PdfReader) = Printer(Sub() Titles = WithDialogs(Sub() Form.ShowDialog(Tourney_GUID, 1, "Herbstpokal", "Serie 1"),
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
        Assert.Equal(1, Assert.Single(Printed).NumberOfPages)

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
        Assert.Equal(3, Assert.Single(Printed).NumberOfPages)
    End Sub

#Region " Hilfsmittel "

    ''' <summary>
    ''' Runs Action on a new Print that writes to a file without showing it, and returns the text
    ''' lines of the PDF (the words of a table row joined by blanks). Print reports an error in a
    ''' message box, so none may open.
    ''' </summary>
    Private Function PrintToFile(ByVal Action As Action(Of Print)) As List(Of String)
        Dim File As String = Path.Combine(TestFolder, Guid.NewGuid.ToString("N") & ".pdf")
        Dim P As New Print
        P.Filename = File
        P.ShowPDF = False
        Assert.Empty(WithDialogs(Sub() Action(P), Press("OK")))

        ' iText writes each text as (string)Tj: a paragraph's line after a move down (Td), a table
        ' cell at its own place (Tm), the cells of one row at the same height.
        Dim Lines As New List(Of String)
        Dim Reader As New PdfReader(File)
        For Page As Integer = 1 To Reader.NumberOfPages
            Dim Content As String = Text.Encoding.GetEncoding("iso-8859-1").GetString(Reader.GetPageContent(Page))
            Dim NewLine As Boolean = True
            Dim RowY As String = Nothing
            For Each m As Match In Regex.Matches(Content, "[-\d.]+ ([-\d.]+) (T[dm])|\(((?:\\.|[^\\)])*)\)Tj")
                If m.Groups(3).Success Then
                    Dim Word As String = Regex.Replace(m.Groups(3).Value, "\\(.)", "$1")
                    If NewLine Then Lines.Add(Word) Else Lines(Lines.Count - 1) &= " " & Word
                    NewLine = False
                ElseIf m.Groups(2).Value = "Tm" Then
                    If m.Groups(1).Value <> RowY Then NewLine = True
                    RowY = m.Groups(1).Value
                ElseIf m.Groups(1).Value <> "0" Then
                    NewLine = True
                End If
            Next
        Next
        Reader.Close()
        Return Lines
    End Function

    ''' <summary>
    ''' Runs Action and returns the PDFs that the CUPS PDF printer wrote meanwhile, once its queue
    ''' is empty.
    ''' </summary>
    Private Shared Function Printer(ByVal Action As Action) As List(Of PdfReader)
        Dim Folder As String = Path.Combine(Environment.GetEnvironmentVariable("HOME"), "PDF")
        Directory.CreateDirectory(Folder)
        Dim Before As New List(Of String)(Directory.GetFiles(Folder))
        Action()
        Dim Deadline As Date = Now.AddSeconds(60)
        Do
            Threading.Thread.Sleep(500)
            Dim Lpstat As Process = Process.Start(New ProcessStartInfo("lpstat", "-o") With {.UseShellExecute = False, .RedirectStandardOutput = True})
            Dim Queue As String = Lpstat.StandardOutput.ReadToEnd()
            Lpstat.WaitForExit()
            ' The job may reach the queue a little after Action returns.
            If Queue.Trim = "" AndAlso Directory.GetFiles(Folder).Length > Before.Count Then Exit Do
        Loop While Now < Deadline
        Dim Printed As New List(Of PdfReader)
        For Each File As String In Directory.GetFiles(Folder)
            If Not Before.Contains(File) Then Printed.Add(New PdfReader(File))
        Next
        Return Printed
    End Function

    Private Shared Function FirstText(ByVal Printed As PdfReader) As String
        Return Regex.Match(Text.Encoding.GetEncoding("iso-8859-1").GetString(Printed.GetPageContent(1)), "\(((?:\\.|[^\\)])*)\)").Groups(1).Value
    End Function

#End Region

End Class
