<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMain
    Inherits System.Windows.Forms.Form

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.MainMenu1 = New System.Windows.Forms.MainMenu(Me.components)
        Me.mnuFile = New System.Windows.Forms.MenuItem
        Me.mnuFileNew = New System.Windows.Forms.MenuItem
        Me.mnuFileOpen = New System.Windows.Forms.MenuItem
        Me.MenuItem1 = New System.Windows.Forms.MenuItem
        Me.mnuFileExit = New System.Windows.Forms.MenuItem
        Me.mnuManage = New System.Windows.Forms.MenuItem
        Me.mnuPlayers = New System.Windows.Forms.MenuItem
        Me.mnuPlayerNew = New System.Windows.Forms.MenuItem
        Me.MenuItem2 = New System.Windows.Forms.MenuItem
        Me.mnuTourneys = New System.Windows.Forms.MenuItem
        Me.mnuTourneyNew = New System.Windows.Forms.MenuItem
        Me.mnuOverview = New System.Windows.Forms.MenuItem
        Me.MenuItem3 = New System.Windows.Forms.MenuItem
        Me.mnuTeams = New System.Windows.Forms.MenuItem
        Me.mnuExtras = New System.Windows.Forms.MenuItem
        Me.mnuBlankSheets = New System.Windows.Forms.MenuItem
        Me.MenuItem4 = New System.Windows.Forms.MenuItem
        Me.mnuOptions = New System.Windows.Forms.MenuItem
        Me.mnuStartUp = New System.Windows.Forms.MenuItem
        Me.mnuWindow = New System.Windows.Forms.MenuItem
        Me.mnuHelp = New System.Windows.Forms.MenuItem
        Me.mnuRegister = New System.Windows.Forms.MenuItem
        Me.SuspendLayout()
        '
        'MainMenu1
        '
        Me.MainMenu1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuFile, Me.mnuManage, Me.mnuExtras, Me.mnuWindow, Me.mnuHelp})
        '
        'mnuFile
        '
        Me.mnuFile.Index = 0
        Me.mnuFile.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuFileNew, Me.mnuFileOpen, Me.MenuItem1, Me.mnuFileExit})
        Me.mnuFile.MergeOrder = 0
        Me.mnuFile.Text = "&Datei"
        '
        'mnuFileNew
        '
        Me.mnuFileNew.Index = 0
        Me.mnuFileNew.Text = "&Neue Datenbank..."
        '
        'mnuFileOpen
        '
        Me.mnuFileOpen.Index = 1
        Me.mnuFileOpen.Text = "Datenbank ö&ffnen..."
        '
        'MenuItem1
        '
        Me.MenuItem1.Index = 2
        Me.MenuItem1.Text = "-"
        '
        'mnuFileExit
        '
        Me.mnuFileExit.Index = 3
        Me.mnuFileExit.Text = "&Beenden"
        '
        'mnuManage
        '
        Me.mnuManage.Index = 1
        Me.mnuManage.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuPlayers, Me.mnuPlayerNew, Me.MenuItem2, Me.mnuTourneys, Me.mnuTourneyNew, Me.mnuOverview, Me.MenuItem3, Me.mnuTeams})
        Me.mnuManage.MergeOrder = 1
        Me.mnuManage.Text = "&Verwaltung"
        '
        'mnuPlayers
        '
        Me.mnuPlayers.Index = 0
        Me.mnuPlayers.Text = "&Spieler..."
        '
        'mnuPlayerNew
        '
        Me.mnuPlayerNew.Index = 1
        Me.mnuPlayerNew.Text = "&Neuer Spieler..."
        '
        'MenuItem2
        '
        Me.MenuItem2.Index = 2
        Me.MenuItem2.Text = "-"
        '
        'mnuTourneys
        '
        Me.mnuTourneys.Index = 3
        Me.mnuTourneys.Text = "&Turniere..."
        '
        'mnuTourneyNew
        '
        Me.mnuTourneyNew.Index = 4
        Me.mnuTourneyNew.Text = "Neues T&urnier..."
        '
        'mnuOverview
        '
        Me.mnuOverview.Index = 5
        Me.mnuOverview.Text = "Turnier&übersicht..."
        '
        'MenuItem3
        '
        Me.MenuItem3.Index = 6
        Me.MenuItem3.Text = "-"
        '
        'mnuTeams
        '
        Me.mnuTeams.Index = 7
        Me.mnuTeams.Text = "T&eams..."
        '
        'mnuExtras
        '
        Me.mnuExtras.Index = 2
        Me.mnuExtras.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuBlankSheets, Me.MenuItem4, Me.mnuOptions, Me.mnuStartUp})
        Me.mnuExtras.MergeOrder = 5
        Me.mnuExtras.Text = "&Extras"
        '
        'mnuBlankSheets
        '
        Me.mnuBlankSheets.Index = 0
        Me.mnuBlankSheets.Text = "&Blanko-Spielerlisten drucken..."
        '
        'MenuItem4
        '
        Me.MenuItem4.Index = 1
        Me.MenuItem4.Text = "-"
        '
        'mnuOptions
        '
        Me.mnuOptions.Index = 2
        Me.mnuOptions.Text = "&Optionen..."
        '
        'mnuStartUp
        '
        Me.mnuStartUp.Index = 3
        Me.mnuStartUp.Text = "&Startdialog..."
        '
        'mnuWindow
        '
        Me.mnuWindow.Index = 3
        Me.mnuWindow.MergeOrder = 6
        Me.mnuWindow.MdiList = True
        Me.mnuWindow.Text = "&Fenster"
        '
        'mnuHelp
        '
        Me.mnuHelp.Index = 4
        Me.mnuHelp.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuRegister})
        Me.mnuHelp.MergeOrder = 7
        Me.mnuHelp.Text = "&Hilfe"
        '
        'mnuRegister
        '
        Me.mnuRegister.Index = 0
        Me.mnuRegister.Text = "&Vollversion freischalten..."
        '
        'frmMain
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 15)
        Me.ClientSize = New System.Drawing.Size(1000, 700)
        Me.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.IsMdiContainer = True
        Me.Menu = Me.MainMenu1
        Me.Name = "frmMain"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Skat-As"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents MainMenu1 As System.Windows.Forms.MainMenu
    Friend WithEvents mnuFile As System.Windows.Forms.MenuItem
    Friend WithEvents mnuFileNew As System.Windows.Forms.MenuItem
    Friend WithEvents mnuFileOpen As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuFileExit As System.Windows.Forms.MenuItem
    Friend WithEvents mnuManage As System.Windows.Forms.MenuItem
    Friend WithEvents mnuPlayers As System.Windows.Forms.MenuItem
    Friend WithEvents mnuPlayerNew As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem2 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuTourneys As System.Windows.Forms.MenuItem
    Friend WithEvents mnuTourneyNew As System.Windows.Forms.MenuItem
    Friend WithEvents mnuOverview As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem3 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuTeams As System.Windows.Forms.MenuItem
    Friend WithEvents mnuExtras As System.Windows.Forms.MenuItem
    Friend WithEvents mnuBlankSheets As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem4 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuOptions As System.Windows.Forms.MenuItem
    Friend WithEvents mnuStartUp As System.Windows.Forms.MenuItem
    Friend WithEvents mnuWindow As System.Windows.Forms.MenuItem
    Friend WithEvents mnuHelp As System.Windows.Forms.MenuItem
    Friend WithEvents mnuRegister As System.Windows.Forms.MenuItem
End Class
