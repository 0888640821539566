''' <summary>
''' The program's stored options. They are read from the settings file (XMLConfigEditor) on first
''' use; a value never stored gives its default (GetDefault). SaveSettings writes them all.
''' </summary>
Public Class Settings
    ''' <summary>
    ''' Created on first use by Config and shared by every property. Setters change only this
    ''' in-memory document, and SaveSettings writes it to disk.
    ''' </summary>
    Private Shared mConfig As XMLConfigEditor

    ''' <summary>
    ''' The first access builds the editor with its default constructor, which loads the settings
    ''' file if it exists.
    ''' </summary>
    Private Shared ReadOnly Property Config() As XMLConfigEditor
        Get
            If mConfig Is Nothing Then mConfig = New XMLConfigEditor()
            Return mConfig
        End Get
    End Property

    ''' <summary>
    ''' Returns the stored text, or the default from GetDefault when the name was never stored.
    ''' Defaults go through CStr, so Boolean defaults become "True"/"False", which the Boolean
    ''' getters turn back with CBool.
    ''' </summary>
    Private Shared Function GetValue(ByVal Name As String) As String
        Dim Value As String = Config.GetValue(Name)
        If Value Is Nothing Then
            Dim DefaultValue As Object = GetDefault(Name)
            ' A Color default can't go through CStr. It is turned into the text
            ' ColorTranslator.ToHtml gives, the same form the color setters store and the getters
            ' parse with FromHtml.
            If TypeOf DefaultValue Is Color Then Return ColorTranslator.ToHtml(CType(DefaultValue, Color))
            Return CStr(DefaultValue)
        End If
        Return Value
    End Function

    ''' <summary>
    ''' Config creates the editor if needed, so this writes a file even when no setting was read or
    ''' changed in this run.
    ''' </summary>
    Public Shared Sub SaveSettings()
        Config.Save()
    End Sub

    ''' <summary>
    ''' The default of the setting of that name; the CLN... column widths are those the forms'
    ''' designers give the columns.
    ''' </summary>
    Public Shared Function GetDefault(ByVal Name As String) As Object
        ' A name not listed here returns Nothing.
        Select Case Name
            Case "Database"
                Return Application.StartupPath & "\SkatAs.sdb"
            ' An empty MainWindowBounds makes its getter return Rectangle.Empty, because splitting
            ' "" gives a single element.
            Case "LastTourneyGUID", "FreeText", "MainWindowBounds"
                Return ""
            ' These are Boolean values, so GetValue stores them as the text "True", which CBool
            ' reads back as True.
            Case "ShowStartUp", "SaveColumnWidth", "SaveWindowSize", "ShowPDF", "TableAssignByPoints"
                Return True
            Case "TabEnter", "MainWindowMaximized"
                Return False
            ' These return Color values, which GetValue converts to text.
            Case "ListItemColor1"
                Return ColorChanger.FirstColorDefault
            Case "ListItemColor2"
                Return ColorChanger.SecondColorDefault
            Case "TemplatePlayers"
                Return Application.StartupPath & "\Templates\Players.xml"
            Case "TemplateTourney"
                Return Application.StartupPath & "\Templates\Tourney.xml"
            Case "TemplateSeries"
                Return Application.StartupPath & "\Templates\Series.xml"
            Case "TemplateTable"
                Return Application.StartupPath & "\Templates\Table.xml"
            ' The CLN... values are semicolon lists with one pixel width per column, in column
            ' order, in the form SetColumnWidths reads.
            Case "CLNfrmTourneys"
                Return "180;315;165;80"
            Case "CLNfrmPlayers"
                Return "120;120;55;78;120;120;47;80"
            Case "CLNfrmTourney"
                Return "20;40;117;53;117;53;117;53;117;53"
            Case "CLNfrmTables"
                Return "123;93"
            Case "CLNfrmMembersMembers", "CLNfrmMembersFree"
                Return "150;126"
            Case "CLNfrmOverviewTourneys"
                Return "60;60"
            Case "CLNfrmOverviewResults"
                ' The first width of 0 gives the first results column no visible width.
                Return "0;60;60;60;60;60;60;60;60;60;60"
        End Select
        Return Nothing
    End Function

    ''' <summary>
    ''' Widths is the form GetColumnWidths writes, e.g. "120;80;60"; columns beyond it keep theirs.
    ''' </summary>
    Public Shared Sub SetColumnWidths(ByVal ListView As ListView, ByVal Widths As String)
        ' Only as many columns as both the list and the ListView have are set. Example: "120;80"
        ' on a three-column list runs i from 0 to Min(2,3)-1 = 1, so column 2 keeps its width. A
        ' part that isn't a whole number makes CInt throw.
        Dim Values() As String = Widths.Split(";"c)
        For i As Integer = 0 To Math.Min(Values.Length, ListView.Columns.Count) - 1
            ListView.Columns(i).Width = CInt(Values(i))
        Next
    End Sub

    ''' <summary>
    ''' The inverse of SetColumnWidths: columns 120, 80 and 60 pixels wide give "120;80;60", and a
    ''' ListView without columns gives "".
    ''' </summary>
    Public Shared Function GetColumnWidths(ByVal ListView As ListView) As String
        Dim Values As New List(Of String)
        For Each Column As ColumnHeader In ListView.Columns
            Values.Add(Column.Width.ToString)
        Next
        Return String.Join(";", Values.ToArray)
    End Function

    ''' <summary>
    ''' The path of the database file; frmMain puts it into DataAccess.ConString when it loads.
    ''' </summary>
    Public Shared Property Database() As String
        Get
            Return GetValue("Database")
        End Get
        Set(ByVal value As String)
            Config.SetValue("Database", value)
        End Set
    End Property

    Public Shared Property LastTourneyGUID() As String
        Get
            Return GetValue("LastTourneyGUID")
        End Get
        Set(ByVal value As String)
            Config.SetValue("LastTourneyGUID", value)
        End Set
    End Property

    ''' <summary>
    ''' Boolean settings are stored as value.ToString ("True" or "False") and read back with CBool.
    ''' </summary>
    Public Shared Property ShowStartUp() As Boolean
        Get
            Return CBool(GetValue("ShowStartUp"))
        End Get
        Set(ByVal value As Boolean)
            Config.SetValue("ShowStartUp", value.ToString)
        End Set
    End Property

    ''' <summary>
    ''' Stored as the text ColorTranslator.ToHtml gives, and read back with FromHtml.
    ''' </summary>
    Public Shared Property ListItemColor1() As Color
        Get
            Return ColorTranslator.FromHtml(GetValue("ListItemColor1"))
        End Get
        Set(ByVal value As Color)
            Config.SetValue("ListItemColor1", ColorTranslator.ToHtml(value))
        End Set
    End Property

    Public Shared Property ListItemColor2() As Color
        Get
            Return ColorTranslator.FromHtml(GetValue("ListItemColor2"))
        End Get
        Set(ByVal value As Color)
            Config.SetValue("ListItemColor2", ColorTranslator.ToHtml(value))
        End Set
    End Property

    Public Shared Property SaveColumnWidth() As Boolean
        Get
            Return CBool(GetValue("SaveColumnWidth"))
        End Get
        Set(ByVal value As Boolean)
            Config.SetValue("SaveColumnWidth", value.ToString)
        End Set
    End Property

    Public Shared Property SaveWindowSize() As Boolean
        Get
            Return CBool(GetValue("SaveWindowSize"))
        End Get
        Set(ByVal value As Boolean)
            Config.SetValue("SaveWindowSize", value.ToString)
        End Set
    End Property

    ''' <summary>
    ''' String settings are stored and returned exactly as given.
    ''' </summary>
    Public Shared Property FreeText() As String
        Get
            Return GetValue("FreeText")
        End Get
        Set(ByVal value As String)
            Config.SetValue("FreeText", value)
        End Set
    End Property

    Public Shared Property TabEnter() As Boolean
        Get
            Return CBool(GetValue("TabEnter"))
        End Get
        Set(ByVal value As Boolean)
            Config.SetValue("TabEnter", value.ToString)
        End Set
    End Property

    ''' <summary>
    ''' The template paths default to files in the Templates folder beside the program, as
    ''' GetDefault gives them.
    ''' </summary>
    Public Shared Property TemplatePlayers() As String
        Get
            Return GetValue("TemplatePlayers")
        End Get
        Set(ByVal value As String)
            Config.SetValue("TemplatePlayers", value)
        End Set
    End Property

    Public Shared Property TemplateTourney() As String
        Get
            Return GetValue("TemplateTourney")
        End Get
        Set(ByVal value As String)
            Config.SetValue("TemplateTourney", value)
        End Set
    End Property

    Public Shared Property TemplateSeries() As String
        Get
            Return GetValue("TemplateSeries")
        End Get
        Set(ByVal value As String)
            Config.SetValue("TemplateSeries", value)
        End Set
    End Property

    Public Shared Property TemplateTable() As String
        Get
            Return GetValue("TemplateTable")
        End Get
        Set(ByVal value As String)
            Config.SetValue("TemplateTable", value)
        End Set
    End Property

    Public Shared Property ShowPDF() As Boolean
        Get
            Return CBool(GetValue("ShowPDF"))
        End Get
        Set(ByVal value As Boolean)
            Config.SetValue("ShowPDF", value.ToString)
        End Set
    End Property

    Public Shared Property TableAssignByPoints() As Boolean
        Get
            Return CBool(GetValue("TableAssignByPoints"))
        End Get
        Set(ByVal value As Boolean)
            Config.SetValue("TableAssignByPoints", value.ToString)
        End Set
    End Property

    ''' <summary>
    ''' The CLN... properties hold widths in the GetColumnWidths form, to be given back to
    ''' SetColumnWidths.
    ''' </summary>
    Public Shared Property CLNfrmTourneys() As String
        Get
            Return GetValue("CLNfrmTourneys")
        End Get
        Set(ByVal value As String)
            Config.SetValue("CLNfrmTourneys", value)
        End Set
    End Property

    Public Shared Property CLNfrmPlayers() As String
        Get
            Return GetValue("CLNfrmPlayers")
        End Get
        Set(ByVal value As String)
            Config.SetValue("CLNfrmPlayers", value)
        End Set
    End Property

    Public Shared Property CLNfrmTourney() As String
        Get
            Return GetValue("CLNfrmTourney")
        End Get
        Set(ByVal value As String)
            Config.SetValue("CLNfrmTourney", value)
        End Set
    End Property

    Public Shared Property CLNfrmTables() As String
        Get
            Return GetValue("CLNfrmTables")
        End Get
        Set(ByVal value As String)
            Config.SetValue("CLNfrmTables", value)
        End Set
    End Property

    Public Shared Property CLNfrmMembersMembers() As String
        Get
            Return GetValue("CLNfrmMembersMembers")
        End Get
        Set(ByVal value As String)
            Config.SetValue("CLNfrmMembersMembers", value)
        End Set
    End Property

    Public Shared Property CLNfrmMembersFree() As String
        Get
            Return GetValue("CLNfrmMembersFree")
        End Get
        Set(ByVal value As String)
            Config.SetValue("CLNfrmMembersFree", value)
        End Set
    End Property

    Public Shared Property CLNfrmOverviewTourneys() As String
        Get
            Return GetValue("CLNfrmOverviewTourneys")
        End Get
        Set(ByVal value As String)
            Config.SetValue("CLNfrmOverviewTourneys", value)
        End Set
    End Property

    Public Shared Property CLNfrmOverviewResults() As String
        Get
            Return GetValue("CLNfrmOverviewResults")
        End Get
        Set(ByVal value As String)
            Config.SetValue("CLNfrmOverviewResults", value)
        End Set
    End Property

    ''' <summary>
    ''' The main window's last place and size as "left;top;width;height"; empty until it first closes.
    ''' </summary>
    Public Shared Property MainWindowBounds() As Rectangle
        Get
            ' Example: "10;20;800;600" gives Rectangle(10, 20, 800, 600). With fewer than four
            ' parts the result is Rectangle.Empty, which frmMain_Load takes as "no bounds stored".
            ' A non-numeric part makes CInt throw.
            Dim Values() As String = GetValue("MainWindowBounds").Split(";"c)
            If Values.Length < 4 Then Return Rectangle.Empty
            Return New Rectangle(CInt(Values(0)), CInt(Values(1)), CInt(Values(2)), CInt(Values(3)))
        End Get
        Set(ByVal value As Rectangle)
            ' Written in the same left;top;width;height order the getter reads.
            Config.SetValue("MainWindowBounds", value.Left & ";" & value.Top & ";" & value.Width & ";" & value.Height)
        End Set
    End Property

    ''' <summary>
    ''' Kept apart from MainWindowBounds, so the bounds can hold the normal size while this records
    ''' the maximized state.
    ''' </summary>
    Public Shared Property MainWindowMaximized() As Boolean
        Get
            Return CBool(GetValue("MainWindowMaximized"))
        End Get
        Set(ByVal value As Boolean)
            Config.SetValue("MainWindowMaximized", value.ToString)
        End Set
    End Property

End Class
