''' <summary>
''' The options (frmOptions, job 16) and the settings file behind them (Settings, XMLConfigEditor),
''' and the column widths the lists keep there.
''' </summary>
Public Class OptionsTests
    Inherits SkatAsTest

    Private OldColor1, OldColor2 As Color
    Private OldFlags As Boolean()
    Private OldTexts As String()
    Private OldDebug As Boolean

    ''' <summary>
    ''' Every test leaves the options as it found them: the settings are shared by all tests.
    ''' </summary>
    Public Sub New()
        OldColor1 = Settings.ListItemColor1
        OldColor2 = Settings.ListItemColor2
        OldFlags = New Boolean() {Settings.SaveColumnWidth, Settings.SaveWindowSize, Settings.TabEnter, Settings.ShowPDF, Settings.TableAssignByPoints}
        OldTexts = New String() {Settings.FreeText, Settings.TemplatePlayers, Settings.TemplateTourney, Settings.TemplateSeries, Settings.TemplateTable}
        OldDebug = Common.Debug
    End Sub

    Private Sub Restore()
        Settings.ListItemColor1 = OldColor1
        Settings.ListItemColor2 = OldColor2
        Settings.SaveColumnWidth = OldFlags(0)
        Settings.SaveWindowSize = OldFlags(1)
        Settings.TabEnter = OldFlags(2)
        Settings.ShowPDF = OldFlags(3)
        Settings.TableAssignByPoints = OldFlags(4)
        Settings.FreeText = OldTexts(0)
        Settings.TemplatePlayers = OldTexts(1)
        Settings.TemplateTourney = OldTexts(2)
        Settings.TemplateSeries = OldTexts(3)
        Settings.TemplateTable = OldTexts(4)
        Settings.SaveSettings()
        Common.Debug = OldDebug
    End Sub

    ''' <summary>
    ''' OK writes every option to the settings file, so the next start (a fresh load of the file)
    ''' has them; the dialog opened again shows them.
    ''' </summary>
    <Fact>
    Public Sub OkStoresEveryOption()
        Try
            Dim Options As New frmOptions
            Options.Show()
            Options.color1.BackColor = Color.FromArgb(1, 2, 3)
            Options.color2.BackColor = Color.FromArgb(4, 5, 6)
            For Each Box As CheckBox In New CheckBox() {Options.chkSaveColumnWidth, Options.chkSaveWindowSize, Options.chkTabEnter, Options.chkShowPDF, Options.chkTableAssignByPoints, Options.chkDebug}
                Box.Checked = Not Box.Checked
            Next
            Options.txtFreeText.Text = "Gut Blatt!"
            Options.txtTemplatePlayers.Text = "p.xml"
            Options.txtTemplateTourney.Text = "t.xml"
            Options.txtTemplateSeries.Text = "s.xml"
            Options.txtTemplateTable.Text = "x.xml"
            Options.btnOK.PerformClick()
            Assert.False(Options.Visible)

            Dim Stored As New XMLConfigEditor()
            Assert.Equal(Color.FromArgb(1, 2, 3).ToArgb, ColorTranslator.FromHtml(Stored.GetValue("ListItemColor1")).ToArgb)
            Assert.Equal(Color.FromArgb(4, 5, 6).ToArgb, ColorTranslator.FromHtml(Stored.GetValue("ListItemColor2")).ToArgb)
            Dim Names As String() = {"SaveColumnWidth", "SaveWindowSize", "TabEnter", "ShowPDF", "TableAssignByPoints"}
            For i As Integer = 0 To Names.Length - 1
                Assert.Equal(Not OldFlags(i), CBool(Stored.GetValue(Names(i))))
            Next
            Assert.Equal(New String() {"Gut Blatt!", "p.xml", "t.xml", "s.xml", "x.xml"}, New String() {Stored.GetValue("FreeText"), Stored.GetValue("TemplatePlayers"), Stored.GetValue("TemplateTourney"), Stored.GetValue("TemplateSeries"), Stored.GetValue("TemplateTable")})
            Assert.Equal(Not OldDebug, Common.Debug)

            Options = New frmOptions
            Options.Show()
            Assert.Equal(Color.FromArgb(4, 5, 6).ToArgb, Options.color2.BackColor.ToArgb)
            Assert.Equal(Not OldFlags(2), Options.chkTabEnter.Checked)
            Assert.Equal("t.xml", Options.txtTemplateTourney.Text)
            Options.Close()
        Finally
            Restore()
        End Try
    End Sub

    ''' <summary>
    ''' Abbrechen drops every change; a colour box opens the colour dialog (whose Cancel keeps the
    ''' colour), and Standard puts back the default colours.
    ''' </summary>
    <Fact>
    Public Sub AbortKeepsOptionsAndStandardResetsColours()
        Try
            Dim Options As New frmOptions
            Options.Show()
            Options.color1.BackColor = Color.Red
            Options.color2.BackColor = Color.Blue
            Assert.Equal(1, WithDialogs(Sub() OverviewTests.RaiseClick(Options.color1), Press("Cancel")).Count)
            Assert.Equal(Color.Red.ToArgb, Options.color1.BackColor.ToArgb)
            Options.btnColorStandard.PerformClick()
            Assert.Equal(New Color() {ColorChanger.FirstColorDefault, ColorChanger.SecondColorDefault}, New Color() {Options.color1.BackColor, Options.color2.BackColor})

            Options.color1.BackColor = Color.Red
            Options.chkTabEnter.Checked = Not OldFlags(2)
            Options.chkDebug.Checked = Not OldDebug
            Options.txtFreeText.Text = "verworfen"
            Options.btnAbort.PerformClick()
            Assert.False(Options.Visible)
            Assert.Equal(OldColor1, Settings.ListItemColor1)
            Assert.Equal(OldFlags(2), Settings.TabEnter)
            Assert.Equal(OldDebug, Common.Debug)
            Assert.Equal(OldTexts(0), Settings.FreeText)
        Finally
            Restore()
        End Try
    End Sub

    ''' <summary>
    ''' Column widths saved when a list closes come back when it opens again, unless the option
    ''' is off; the list's context menu puts back the default widths.
    ''' </summary>
    <Fact>
    Public Sub ColumnWidthsComeBackAndDefaultResetsThem()
        NewDatabase()
        Try
            Dim Overview As New frmOverview
            Overview.Show()
            Overview.lsvTourney.Columns(0).Width = 111
            Overview.lsvTourney.Columns(1).Width = 77
            Overview.Close()

            Overview = New frmOverview
            Overview.Show()
            Assert.Equal("111;77", Settings.GetColumnWidths(Overview.lsvTourney))
            Overview.cmTourneySetDefault.PerformClick()
            Assert.Equal("60;60", Settings.GetColumnWidths(Overview.lsvTourney))
            Overview.lsvResults.Columns(2).Width = 90
            Overview.Close()

            Settings.SaveColumnWidth = False
            Overview = New frmOverview
            Overview.Show()
            Assert.Equal(60, Overview.lsvResults.Columns(2).Width)
            Overview.Close()
        Finally
            Restore()
        End Try
    End Sub

End Class
