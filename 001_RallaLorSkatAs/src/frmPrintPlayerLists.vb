' Prints Skat score sheets: one page per tournament table, or blank sheets in blank mode.
' ShowDialog with a tournament loads that series' Results and their Players into the dataset and
' presets the table range. Load lists the printers and wires the PrintDocument's events. Print and
' Preview validate the inputs, set the first page and start a job whose BeginPrint resets the page
' counter. Each PrintPage call advances the counter, draws the fixed form on a 36 by 56 cell grid
' from DrawTable, writes that table's player names and decides from the mode whether another page
' follows; pnlBlanko's visibility is the flag that PrintPage and both print buttons read as blank
' mode.
Imports System.Drawing.Printing

Public Class frmPrintPlayerLists
  Inherits System.Windows.Forms.Form

  ''' <summary>
  ''' Splits a rectangle into Rows by Columns equal cells and returns the area covered by a block of
  ''' cells, addressed 1-based by column (XCoord) and row (YCoord), with a size in cells. Cell sizes
  ''' are rounded down to whole units, so a strip at the right and bottom stays unused: a width of
  ''' 767 over 36 columns gives cells of 21, filling 756.
  ''' </summary>
  Private Class DrawTable
    ''' <summary>
    ''' A public field so the caller can move and shrink the grid after construction; both GetRect
    ''' functions read it on every call.
    ''' </summary>
    Public MarginBounds As Rectangle
    Public Columns As Integer
    Public Rows As Integer

    Private WidthStep As Integer
    Private HeightStep As Integer

    Sub New(ByVal MarginBounds As Rectangle, ByVal Rows As Integer, ByVal Columns As Integer)
      Me.Rows = Rows
      Me.Columns = Columns
      Me.MarginBounds = MarginBounds
    End Sub

    Public Function GetRect(ByVal XCoord As Integer, ByVal YCoord As Integer, ByVal Width As Integer, ByVal Height As Integer) As Rectangle
      ' Recomputed on each call, so changes made to MarginBounds after construction take effect.
      ' The division is floating point, and Floor drops the fraction before the Integer store.
      WidthStep = Math.Floor(MarginBounds.Width / Columns)
      HeightStep = Math.Floor(MarginBounds.Height / Rows)

      Dim Rect As Rectangle
      ' Example: with X 39 and a step of 21, GetRect(16, 3, 5, 3) starts at 39 + 15*21 = 354 and
      ' is 105 wide, while Y is MarginBounds.Y plus two row steps.
      Rect.X = MarginBounds.X + (XCoord - 1) * WidthStep
      Rect.Y = MarginBounds.Y + (YCoord - 1) * HeightStep
      Rect.Width = WidthStep * Width
      Rect.Height = HeightStep * Height
      Return (Rect)
    End Function

    Public Function GetRectF(ByVal XCoord As Integer, ByVal YCoord As Integer, ByVal Width As Integer, ByVal Height As Integer) As RectangleF
      ' Uses the same whole-unit steps as GetRect, so text areas line up exactly with the drawn
      ' borders.
      WidthStep = Math.Floor(MarginBounds.Width / Columns)
      HeightStep = Math.Floor(MarginBounds.Height / Rows)

      Dim Rect As RectangleF
      Rect.X = MarginBounds.X + (XCoord - 1) * WidthStep
      Rect.Y = MarginBounds.Y + (YCoord - 1) * HeightStep
      Rect.Width = WidthStep * Width
      Rect.Height = HeightStep * Height
      Return (Rect)
    End Function
  End Class


  ''' <summary>
  ''' The one document behind every job; Load and the buttons set its printer, page settings,
  ''' controller and event handlers.
  ''' </summary>
  Private m_pd As PrintDocument = New PrintDocument
  ''' <summary>
  ''' Number of the page being drawn; in table mode it is also the table whose players are printed.
  ''' </summary>
  Private m_intCurrentPage As Integer
  ' Where the page counter starts. Each print job of the document begins there again: the
  ' dialog's, the preview's and that of the preview window's own print button.
  Private m_intFirstPage As Integer

  ''' <summary>
  ''' Set by ShowDialog for a tournament; Tourney_GUID also bounds the range check and the page
  ''' count of the All mode.
  ''' </summary>
  Private Tourney_GUID As Guid
  Private Series As Integer
  Private Title As String
  Private Desc As String

  ''' <summary>
  ''' Fill for the shaded player cells and summary cells.
  ''' </summary>
  Private ShadedColor As System.Drawing.Color = Color.LightGray

  ''' <summary>
  ''' Holds the Results and Players tables that ShowDialog loads and that PrintPage reads through
  ''' the PlayersRel relation.
  ''' </summary>
  Private ds As dsSkatAs = New dsSkatAs

  ''' <summary>
  ''' Entry for printing a tournament series: loads the data, presets the range to all tables and
  ''' returns the modal result. The data must be in place before the form shows, because printing
  ''' reads only the dataset.
  ''' </summary>
  Public Overloads Function ShowDialog(ByVal Tourney_GUID As Guid, ByVal Series As Integer, ByVal Title As String, ByVal Desc As String) As System.Windows.Forms.DialogResult
    Cursor.Current = Cursors.WaitCursor

    Me.Tourney_GUID = Tourney_GUID
    Me.Series = Series
    Me.Title = Title
    Me.Desc = Desc

    Dim wb As WhereBuilder = New WhereBuilder
    wb.Add("Tourney_GUID", Tourney_GUID.ToString, WhereBuilder.Fieldtype.GUID)
    wb.Add("Series", Series.ToString, WhereBuilder.Fieldtype.Numeric)

    ' The tables are replaced before the relation is added, because the relation binds columns of
    ' the new tables. Both queries share one filter, so Players holds only people with results in
    ' this series.
    ds.Tables.Remove("Results")
    ds.Tables.Add(DataAccess.GetResultDT("SELECT * FROM Results WHERE " & wb.Text & " ORDER BY TableNumber, TablePosition"))

    ds.Tables.Remove("Players")
    ds.Tables.Add(DataAccess.GetPlayerDT("SELECT * FROM Players WHERE Player_GUID IN (SELECT Player_GUID FROM Results WHERE " & wb.Text & ")"))

    ' Links each result to its player by Player_GUID; PrintPage fetches first and last names
    ' through it.
    ds.Relations.Add("PlayersRel", ds.Tables("Players").Columns(0), ds.Tables("Results").Columns("Player_GUID"))

    Me.txtFrom.Text = "1"
    ' The range defaults to every table of the tournament, from 1 to its table count.
    Me.txtTo.Text = DataAccess.TableCount(Tourney_GUID).ToString

    Me.txtFreeText.Text = Settings.FreeText

    Cursor.Current = Cursors.Default
    Return ShowDialog()
  End Function


  ''' <summary>
  ''' Entry for blank sheets: it loads no data and only shows pnlBlanko, whose visibility switches
  ''' PrintPage, Print and Preview into blank mode.
  ''' </summary>
  Public Overloads Function ShowDialog(ByVal Blanko As Boolean) As System.Windows.Forms.DialogResult
    Cursor.Current = Cursors.WaitCursor
    Me.Title = Title
    Me.Desc = Desc
    Me.pnlBlanko.Visible = True

    Cursor.Current = Cursors.Default
    Return ShowDialog()
  End Function

  ''' <summary>
  ''' Fills the printer list, preselects the system default and prepares m_pd. With no printer
  ''' installed the form closes at once.
  ''' </summary>
  Private Sub frmPrintPlayerLists_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
    ' alle installierten Drucker suchen und anzeigen
    With Me.cboPrinters
      Dim PrinterName As String
      For Each PrinterName In PrinterSettings.InstalledPrinters
        .Items.Add(PrinterName)
      Next

      If .Items.Count > 0 Then
        .SelectedIndex = 0
      Else
        MessageBox.Show("No printers installed, quitting!", "Error", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Me.Close()
      End If
    End With

    ' Standarddrucker auswählen
    Dim prtsettings As New PrinterSettings
    ' A new PrinterSettings names the default printer. Selecting it fires SelectedIndexChanged,
    ' which hands the name to m_pd; if the name is not listed, the first entry stays selected.
    SelectPrinter(Me.cboPrinters, prtsettings.PrinterName)

    ' sonstige Einstellungen
    With Me.m_pd
      .DocumentName = "Skat-As: Spiellistendruck"
      ' Margins are in hundredths of an inch, so 39 is about 9.9 mm on each side.
      .DefaultPageSettings.Margins.Bottom = 39
      .DefaultPageSettings.Margins.Left = 39
      .DefaultPageSettings.Margins.Right = 39
      .DefaultPageSettings.Margins.Top = 39
    End With

    AddHandler m_pd.PrintPage, AddressOf m_pd_PrintPage
    ' Resets the counter when a job starts, so every run, including a repeated preview or the
    ' preview's print button, begins at the page set by the last click.
    AddHandler m_pd.BeginPrint, Sub() m_intCurrentPage = m_intFirstPage
  End Sub

  Private Sub cboPrinters_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboPrinters.SelectedIndexChanged
    ' -1 means no entry is selected; m_pd then keeps its printer.
    If Not Me.cboPrinters.SelectedIndex = -1 Then
      Me.m_pd.PrinterSettings.PrinterName = Me.cboPrinters.Text
    End If
  End Sub

  ''' <summary>
  ''' Draws one full sheet per call. The order matters: the counter advances first so the page
  ''' number is known, shaded fills are painted before their borders so the lines stay on top, and
  ''' HasMorePages is decided last from the mode.
  ''' </summary>
  Private Sub m_pd_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs)
    ' BeginPrint left the counter one below the wanted page, so after this step it is that page:
    ' From 3 gives 2, then 3, and table 3 is printed.
    m_intCurrentPage += 1

    ' On the printer mono's libgdiplus draws text in points and ignores the page unit, while lines
    ' follow it: in points scaled to 1/100 inch both land where the preview has them. The page's
    ' Graphics serves every page, so the scale is set, not multiplied. Windows' GDI+ needs none of it.
    If Not m_pd.PrintController.IsPreview AndAlso Type.GetType("Mono.Runtime") IsNot Nothing Then
      e.Graphics.PageUnit = GraphicsUnit.Point
      e.Graphics.Transform = New Drawing2D.Matrix(0.72, 0, 0, 0.72, 0, 0)
    End If

    Dim Brush As New System.Drawing.SolidBrush(System.Drawing.Color.Black)

    '**************************************************************
    'Header
    '**************************************************************
    Dim intY As Integer = e.MarginBounds.Y
    Dim f As New System.Drawing.Font("Arial", 14, FontStyle.Bold)
    ' Centers the title inside the margins; the Single result is rounded to Integer on assignment.
    Dim intX As Integer = e.MarginBounds.X + (e.MarginBounds.Width - e.Graphics.MeasureString(Me.Title, f).Width) / 2
    e.Graphics.DrawString(Me.Title, f, Brush, intX, intY)
    ' Each header line moves the drawing position down by its measured height, so the grid starts
    ' right under the description.
    intY += CInt(e.Graphics.MeasureString(Me.Title, f).Height)

    f = New System.Drawing.Font("Arial", 10)
    intX = e.MarginBounds.X + (e.MarginBounds.Width - e.Graphics.MeasureString(Me.Desc, f).Width) / 2
    e.Graphics.DrawString(Me.Desc, f, Brush, intX, intY)
    intY += CInt(e.Graphics.MeasureString(Me.Desc, f).Height)

    '**************************************************************
    Dim PrintPen As New Pen(Color.Black)
    ' A grid of 56 rows by 36 columns. Its top is moved to the end of the header and its height
    ' cut by the header's height, so all rows fit in the rest of the page.
    Dim dt As New DrawTable(e.MarginBounds, 56, 36)

    dt.MarginBounds.Y = intY
    dt.MarginBounds.Height -= (intY - e.MarginBounds.Y)

    ' The credit line sits in the grid's last row, 56.
    e.Graphics.DrawString("Erstellt mit Skat-As, © by RallaLor", f, Brush, dt.GetRectF(1, 56, 33, 1))

    '**************************************************************
    'Freitext + Serie + Tisch
    '**************************************************************
    e.Graphics.DrawRectangle(PrintPen, dt.GetRect(1, 1, 36, 2))
    ' The free-text box spans rows 1 and 2 across all 36 columns.
    e.Graphics.DrawString(Me.txtFreeText.Text, f, Brush, dt.GetRectF(1, 1, 36, 2))

    Dim Serie As String
    Dim TableNumber As String

    ' Blank sheets leave series and table number empty for handwriting; otherwise the page number
    ' is printed as the table number.
    If Me.pnlBlanko.Visible Then
      Serie = ""
      TableNumber = ""
    Else
      Serie = Me.Series.ToString
      TableNumber = m_intCurrentPage.ToString
    End If

    e.Graphics.DrawString("Serie: " & Serie, New System.Drawing.Font("Arial", 10, FontStyle.Bold), Brush, dt.GetRectF(26, 2, 36, 2))
    e.Graphics.DrawString("Tisch Nr: " & TableNumber, New System.Drawing.Font("Arial", 10, FontStyle.Bold), Brush, dt.GetRectF(31, 2, 36, 2))

    '**************************************************************
    'Linke Spalte Spielnr
    '**************************************************************
    e.Graphics.DrawRectangle(PrintPen, dt.GetRect(1, 3, 1, 8))
    ' The vertical caption fills column 1. Columns 2 and 3 hold eight boxes in rows 3 to 10;
    ' values go into rows 4 to 10, and row 3 stays empty.
    e.Graphics.DrawString("Lfd. Nr. der Spiele", f, Brush, dt.GetRectF(1, 3, 1, 8), New System.Drawing.StringFormat(StringFormatFlags.DirectionVertical))
    For i As Integer = 0 To 7
      e.Graphics.DrawRectangle(PrintPen, dt.GetRect(2, 3 + i, 2, 1))
    Next

    e.Graphics.DrawString("9", f, Brush, dt.GetRectF(2, 4, 2, 1))
    e.Graphics.DrawString("10", f, Brush, dt.GetRectF(2, 5, 2, 1))
    e.Graphics.DrawString("11", f, Brush, dt.GetRectF(2, 6, 2, 1))
    e.Graphics.DrawString("12", f, Brush, dt.GetRectF(2, 7, 2, 1))
    e.Graphics.DrawString("23", f, Brush, dt.GetRectF(2, 8, 2, 1))
    e.Graphics.DrawString("24", f, Brush, dt.GetRectF(2, 9, 2, 1))
    e.Graphics.DrawString("36", f, Brush, dt.GetRectF(2, 10, 2, 1))

    'Buben---------------------------------------------------------------
    e.Graphics.DrawRectangle(PrintPen, dt.GetRect(4, 3, 2, 5))
    ' Columns 4 and 5 carry the caption over rows 3 to 7, then one column each for mit and ohne in
    ' rows 8 to 10.
    e.Graphics.DrawString("Buben /" & vbCrLf & "Spitzen", f, Brush, dt.GetRectF(4, 3, 2, 5), New System.Drawing.StringFormat(StringFormatFlags.DirectionVertical))
    For i As Integer = 0 To 1
      e.Graphics.DrawRectangle(PrintPen, dt.GetRect(4 + i, 8, 1, 3))

    Next
    e.Graphics.DrawString("mit", f, Brush, dt.GetRectF(4, 8, 1, 3), New System.Drawing.StringFormat(StringFormatFlags.DirectionVertical))
    e.Graphics.DrawString("ohne", f, Brush, dt.GetRectF(5, 8, 1, 3), New System.Drawing.StringFormat(StringFormatFlags.DirectionVertical))

    'Gewinnstufen-------------------------------------------------------------
    e.Graphics.DrawRectangle(PrintPen, dt.GetRect(6, 3, 6, 1))
    ' Six single columns, 6 to 11, under a shared heading in row 3.
    e.Graphics.DrawString("Gewinnstufen", f, Brush, dt.GetRectF(6, 3, 6, 1))

    For i As Integer = 0 To 5
      e.Graphics.DrawRectangle(PrintPen, dt.GetRect(6 + i, 4, 1, 7))
    Next
    e.Graphics.DrawString("Handspiel", f, Brush, dt.GetRectF(6, 4, 1, 7), New System.Drawing.StringFormat(StringFormatFlags.DirectionVertical))
    e.Graphics.DrawString("Schneider", f, Brush, dt.GetRectF(7, 4, 1, 7), New System.Drawing.StringFormat(StringFormatFlags.DirectionVertical))
    e.Graphics.DrawString("Schneid. anges.", f, Brush, dt.GetRectF(8, 4, 1, 7), New System.Drawing.StringFormat(StringFormatFlags.DirectionVertical))
    e.Graphics.DrawString("Schwarz", f, Brush, dt.GetRectF(9, 4, 1, 7), New System.Drawing.StringFormat(StringFormatFlags.DirectionVertical))
    e.Graphics.DrawString("Schwarz anges.", f, Brush, dt.GetRectF(10, 4, 1, 7), New System.Drawing.StringFormat(StringFormatFlags.DirectionVertical))
    e.Graphics.DrawString("Offen", f, Brush, dt.GetRectF(11, 4, 1, 7), New System.Drawing.StringFormat(StringFormatFlags.DirectionVertical))

    'Spielwerte---------------------------------------------------------------
    e.Graphics.DrawRectangle(PrintPen, dt.GetRect(12, 3, 4, 5))
    ' Columns 12 to 15 hold a caption area in rows 3 to 7, then a plus half and a minus half, each
    ' two columns wide, in rows 8 to 10.
    e.Graphics.DrawString("Spiel-" & vbCrLf & "werte", f, Brush, dt.GetRectF(13, 5, 4, 5))

    For i As Integer = 0 To 1
      e.Graphics.DrawRectangle(PrintPen, dt.GetRect(12 + i * 2, 8, 2, 3))
    Next
    e.Graphics.DrawString("   +", f, Brush, dt.GetRectF(12, 9, 2, 3))
    e.Graphics.DrawString("    -", f, Brush, dt.GetRectF(14, 9, 2, 3))

    '**************************************************************
    'Rechte Spalte Spieler
    '**************************************************************

    For i As Integer = 0 To 3
      ' Four player blocks, five columns each, start at 16, 21, 26 and 31. Each has the name in
      ' rows 3 to 5, the start number in rows 6 and 7, the place (i+1) in three columns of rows 8
      ' to 10, and one column each for won and lost.
      e.Graphics.DrawRectangle(PrintPen, dt.GetRect(16 + i * 5, 3, 5, 3))
      e.Graphics.DrawString("Name", f, Brush, dt.GetRectF(16 + i * 5, 3, 5, 3))

      e.Graphics.DrawRectangle(PrintPen, dt.GetRect(16 + i * 5, 6, 5, 2))
      e.Graphics.DrawString("Start Nr.", f, Brush, dt.GetRectF(16 + i * 5, 6, 5, 2))

      e.Graphics.DrawRectangle(PrintPen, dt.GetRect(16 + i * 5, 8, 3, 3))
      e.Graphics.DrawString("Platz" & vbCrLf & (i + 1).ToString, f, Brush, dt.GetRectF(16 + i * 5, 8, 3, 3))

      e.Graphics.DrawRectangle(PrintPen, dt.GetRect(19 + i * 5, 8, 1, 3))
      e.Graphics.DrawString("gew.", f, Brush, dt.GetRectF(19 + i * 5, 8, 1, 3), New System.Drawing.StringFormat(StringFormatFlags.DirectionVertical))

      e.Graphics.DrawRectangle(PrintPen, dt.GetRect(20 + i * 5, 8, 1, 3))
      e.Graphics.DrawString("verl.", f, Brush, dt.GetRectF(20 + i * 5, 8, 1, 3), New System.Drawing.StringFormat(StringFormatFlags.DirectionVertical))
    Next

    '-------------------------------------------------------------
    e.Graphics.DrawRectangle(PrintPen, dt.GetRect(36, 3, 1, 8))
    ' Column 36 closes the header with its own caption over rows 3 to 10.
    e.Graphics.DrawString("Eingepasste Spiele", f, Brush, dt.GetRectF(36, 3, 1, 8), New System.Drawing.StringFormat(StringFormatFlags.DirectionVertical))

    '**************************************************************
    'Spielpunkte
    '**************************************************************
    For i As Integer = 0 To 31
      ' 32 game rows, 11 to 42, repeat the header's column layout, each numbered in column 1 in a
      ' smaller font.
      e.Graphics.DrawRectangle(PrintPen, dt.GetRect(1, 11 + i, 1, 1))
      Dim Font As New System.Drawing.Font("Arial", 9)
      e.Graphics.DrawString((i + 1).ToString, Font, Brush, dt.GetRectF(1, 11 + i, 1, 1), New System.Drawing.StringFormat(StringFormatFlags.DirectionRightToLeft))

      e.Graphics.DrawRectangle(PrintPen, dt.GetRect(2, 11 + i, 2, 1))

      For j As Integer = 0 To 7
        e.Graphics.DrawRectangle(PrintPen, dt.GetRect(4 + j, 11 + i, 1, 1))
      Next

      For j As Integer = 0 To 1
        e.Graphics.DrawRectangle(PrintPen, dt.GetRect(12 + j * 2, 11 + i, 2, 1))
      Next

      For j As Integer = 0 To 3
        ' The shaded player rotates with the row: game row i shades block i Mod 4. So row 1 shades
        ' the first player, row 2 the second, and row 5 the first again (i = 4, 4 Mod 4 = 0). The
        ' fill comes before the borders, which are the same in both branches.
        If i Mod 4 = j Then
          e.Graphics.FillRectangle(New System.Drawing.SolidBrush(ShadedColor), dt.GetRect(16 + j * 5, 11 + i, 5, 1))

          e.Graphics.DrawRectangle(PrintPen, dt.GetRect(16 + j * 5, 11 + i, 3, 1))
          e.Graphics.DrawRectangle(PrintPen, dt.GetRect(19 + j * 5, 11 + i, 1, 1))
          e.Graphics.DrawRectangle(PrintPen, dt.GetRect(20 + j * 5, 11 + i, 1, 1))
        Else
          e.Graphics.DrawRectangle(PrintPen, dt.GetRect(16 + j * 5, 11 + i, 3, 1))
          e.Graphics.DrawRectangle(PrintPen, dt.GetRect(19 + j * 5, 11 + i, 1, 1))
          e.Graphics.DrawRectangle(PrintPen, dt.GetRect(20 + j * 5, 11 + i, 1, 1))
        End If
      Next

      e.Graphics.DrawRectangle(PrintPen, dt.GetRect(36, 11 + i, 1, 1))
    Next

    For i As Integer = 0 To 4
      ' Five two-row summary bands at rows 43, 45, 47, 49 and 51, each with a label across columns
      ' 1 to 15 and a three-column box per player.
      e.Graphics.DrawRectangle(PrintPen, dt.GetRect(1, 43 + i * 2, 15, 2))

      For j As Integer = 0 To 3
        e.Graphics.DrawRectangle(PrintPen, dt.GetRect(16 + j * 5, 43 + i * 2, 3, 2))
      Next
    Next

    e.Graphics.DrawString("A) Spielpunkte (evtl. Übertrag)", f, Brush, dt.GetRectF(1, 43, 15, 2))
    e.Graphics.DrawString("(+Gewonnene Spiele - verlorene Spiele) *" & vbCrLf & "50", f, Brush, dt.GetRectF(1, 45, 15, 2))
    e.Graphics.DrawString("Ergeben:", f, Brush, dt.GetRectF(1, 47, 15, 2))
    e.Graphics.DrawString("Verlorene Spiele der Gegenspieler *" & vbCrLf & "40 am Dreiertisch; 30 am Vierertisch", f, Brush, dt.GetRectF(1, 49, 15, 2))
    e.Graphics.DrawString("B) Gesamtpunkte = Endergebnis", f, Brush, dt.GetRectF(1, 51, 15, 2))

    For i As Integer = 0 To 1
      For j As Integer = 0 To 3
        ' The first two bands, rows 43 to 46, get plain won and lost cells.
        e.Graphics.DrawRectangle(PrintPen, dt.GetRect(19 + j * 5, 43 + i * 2, 1, 2))
        e.Graphics.DrawRectangle(PrintPen, dt.GetRect(20 + j * 5, 43 + i * 2, 1, 2))
      Next
    Next

    For i As Integer = 0 To 2
      For j As Integer = 0 To 3
        ' In the last three bands the won and lost cells are shaded before their borders. Rows 49
        ' and 50 (i = 1) shade only the lost cell; rows 47, 48, 51 and 52 shade both.
        If i = 1 Then    '-> grauer Hintergrund verl.
          e.Graphics.FillRectangle(New System.Drawing.SolidBrush(ShadedColor), dt.GetRect(20 + j * 5, 47 + i * 2, 1, 2))
        Else '-> grauer Hintergrund gew. und verl.
          e.Graphics.FillRectangle(New System.Drawing.SolidBrush(ShadedColor), dt.GetRect(19 + j * 5, 47 + i * 2, 2, 2))
        End If

        e.Graphics.DrawRectangle(PrintPen, dt.GetRect(19 + j * 5, 47 + i * 2, 1, 2))
        e.Graphics.DrawRectangle(PrintPen, dt.GetRect(20 + j * 5, 47 + i * 2, 1, 2))
      Next
    Next

    For i As Integer = 0 To 4
      ' Column 36 stays unshaded only in the first band, rows 43 and 44.
      If i <> 0 Then  ' Rechtecke grau fuellen 
        e.Graphics.FillRectangle(New System.Drawing.SolidBrush(ShadedColor), dt.GetRect(36, 43 + i * 2, 1, 2))
      End If
      e.Graphics.DrawRectangle(PrintPen, dt.GetRect(36, 43 + i * 2, 1, 2))
    Next

    ' Rows 53 to 55 hold the amount and signature boxes on the left, then under the players three
    ' five-column boxes and one six-column box, 31 to 36.
    e.Graphics.DrawRectangle(PrintPen, dt.GetRect(1, 53, 9, 3))
    e.Graphics.DrawString("Eingenommener Betrag:" & vbCrLf & vbCrLf & "Euro:", f, Brush, dt.GetRectF(1, 53, 9, 3))

    e.Graphics.DrawRectangle(PrintPen, dt.GetRect(10, 53, 6, 3))
    e.Graphics.DrawString("Unterschriften:", f, Brush, dt.GetRectF(10, 54, 6, 2))

    For i As Integer = 0 To 2
      e.Graphics.DrawRectangle(PrintPen, dt.GetRect(16 + i * 5, 53, 5, 3))
    Next

    e.Graphics.DrawRectangle(PrintPen, dt.GetRect(31, 53, 6, 3))

    '********************************************************************************
    Dim r As dsSkatAs.ResultsRow
    Dim TableRows() As DataRow
    Dim row As Object

    ' Picks the results of the table whose number equals the current page. Each row found fills
    ' the next player block (n = 0 at column 16, n = 1 at 21, and so on) with last name, first
    ' name from the related Players row.
    TableRows = Me.ds.Tables("Results").Select("TableNumber=" & CStr(m_intCurrentPage))

    Dim n As Integer = 0
    For Each row In TableRows
      r = row
      Dim vName As String = CType(r.GetParentRow("PlayersRel"), dsSkatAs.PlayersRow).FirstName
      Dim nName As String = CType(r.GetParentRow("PlayersRel"), dsSkatAs.PlayersRow).LastName

      e.Graphics.DrawString(nName & ", " & vName, New System.Drawing.Font("Arial", 10, FontStyle.Bold), Brush, dt.GetRectF(16 + n * 5, 4, 5, 2))
      n += 1
    Next

    ' Blank mode prints the number of copies entered: with 3, pages 1 and 2 ask for more and page
    ' 3 ends the job. A range stops after the page equal to the To value, and All stops at the
    ' tournament's table count. The check runs after drawing, so each job prints at least one
    ' page.
    If Me.pnlBlanko.Visible Then
      If m_intCurrentPage <= CType(Me.txtCopies.Text, Integer) - 1 Then
        e.HasMorePages = True
      Else
        e.HasMorePages = False
      End If
    Else
      If Me.radTables.Checked Then
        If m_intCurrentPage <= CType(Me.txtTo.Text, Integer) - 1 Then
          e.HasMorePages = True
        Else
          e.HasMorePages = False
        End If
      Else
        If m_intCurrentPage < DataAccess.TableCount(Me.Tourney_GUID) Then
          e.HasMorePages = True
        Else
          e.HasMorePages = False
        End If
      End If
    End If
  End Sub

  Private Sub btnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrint.Click
    ' Invalid input stops here; txtValidating has already marked the field.
    If Me.txtValidating = False Then Exit Sub

    ' Sets the page before the first one wanted, since PrintPage increments before drawing; blank
    ' mode and All start at page 1.
    If Me.pnlBlanko.Visible Then
      m_intFirstPage = 0
    Else
      If Me.radTables.Checked Then
        m_intFirstPage = CType(Me.txtFrom.Text, Integer) - 1
      Else
        m_intFirstPage = 0
      End If
    End If

    m_pd.Print()
    ' The dialog closes after printing. Preview leaves it open, and each click sets the first
    ' page again.
    Me.Close()
  End Sub

  Private Sub btnPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPreview.Click
    ' Sets the first page the same way as btnPrint, then shows the preview.
    If Me.txtValidating = False Then Exit Sub

    If Me.pnlBlanko.Visible Then
      m_intFirstPage = 0
    Else
      If Me.radTables.Checked Then
        m_intFirstPage = CType(Me.txtFrom.Text, Integer) - 1
      Else
        m_intFirstPage = 0
      End If
    End If

    ' Druckvorschau-Dialog erzeugen
    ' Mono's preview leaves its own print controller on the document, so a later print would only
    ' preview again: the document gets its controller back afterwards.
    Dim Controller As PrintController = Me.m_pd.PrintController
    With New PrintPreviewDialog
      ' The preview dialog renders the job through m_pd's handlers when it is shown.
      .Document = Me.m_pd
      .Icon = Me.Icon
      .WindowState = FormWindowState.Maximized
      .ShowDialog(Me)
      .Dispose()
    End With
    Me.m_pd.PrintController = Controller
  End Sub

  Private Sub btnChoosePrinter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnChoosePrinter.Click
    ' Druckdialog erzeugen
    With New PrintDialog
      ' The dialog edits m_pd's own PrinterSettings. On OK the combo moves to the chosen printer,
      ' which hands the name to m_pd again through SelectedIndexChanged.
      .Document = Me.m_pd
      .PrinterSettings = Me.m_pd.PrinterSettings
      .AllowPrintToFile = False
      If .ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
        SelectPrinter(Me.cboPrinters, .PrinterSettings.PrinterName)
      End If
    End With

  End Sub

  ''' <summary>
  ''' Selects the first entry whose text equals the name; if none matches, the selection stays as it
  ''' was.
  ''' </summary>
  Private Sub SelectPrinter(ByRef cboComboBox As ComboBox, ByRef strPrinterName As String)
    ' Drucker aus der Listbox zum Bearbeiten auswählen
    Dim intIndex As Integer
    For intIndex = 0 To cboComboBox.Items.Count - 1
      If Convert.ToString(cboComboBox.Items.Item(intIndex)) = strPrinterName Then
        ' Index festlegen und aus der Schleife springen
        cboComboBox.SelectedIndex = intIndex
        Exit For
      End If
    Next
  End Sub

  Private Sub btnPageSetup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPageSetup.Click
    With New PageSetupDialog
      .PrinterSettings = Me.m_pd.PrinterSettings
      ' The dialog is given m_pd's own page settings object and changes it only on OK. Where it
      ' shows the margins in millimeters, it converts them to and from hundredths of an inch itself.
      .PageSettings = Me.m_pd.DefaultPageSettings
      .EnableMetric = True
      If .ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
        ' Keeps the combo in step with a printer changed in the dialog.
        SelectPrinter(Me.cboPrinters, .PrinterSettings.PrinterName)
      End If
    End With
  End Sub

  Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
    Me.Close()
  End Sub

  Private Sub PrintArea_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles radTables.CheckedChanged, radAll.CheckedChanged
    ' With All chosen, the range fields are locked; their values remain but printing does not use
    ' them.
    If Me.radAll.Checked Then
      Me.txtFrom.ReadOnly = True
      Me.txtTo.ReadOnly = True
    Else
      Me.txtFrom.ReadOnly = False
      Me.txtTo.ReadOnly = False
    End If
  End Sub

  ''' <summary>
  ''' Checks the inputs a print run needs and marks the faulty field with the error provider. The
  ''' range is checked only when radTables is chosen: From at least 1, To no more than the table
  ''' count, and From not above To. Any range error is shown at txtTo. The copies field is always
  ''' checked as a number.
  ''' </summary>
  Private Function txtValidating() As Boolean
    If Me.radTables.Checked Then
      If Not IsNumeric(Me.txtFrom.Text) Or Not IsNumeric(Me.txtTo.Text) Then
        Me.ep.SetError(Me.txtTo, "Geben Sie gültige Werte ein!")
        Return False
      End If

      If CInt(Me.txtFrom.Text) < 1 Or CInt(Me.txtTo.Text) > DataAccess.TableCount(Me.Tourney_GUID) Or CInt(Me.txtFrom.Text) > CInt(Me.txtTo.Text) Then
        Me.ep.SetError(Me.txtTo, "Geben Sie gültige Werte ein!")
        Return False
      End If
    End If

    If Not IsNumeric(Me.txtCopies.Text) Then
      Me.ep.SetError(Me.txtCopies, "Geben Sie gültige Werte ein!")
      Return False
    End If

    ' Clears earlier marks once every check passes.
    Me.ep.SetError(Me.txtTo, "")
    Me.ep.SetError(Me.txtCopies, "")
    Return True
  End Function
End Class
