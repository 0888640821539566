Option Explicit On 
Option Strict On

Partial Public Class frmTeams
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If

        'Instanzenanzahl vermindern
        ' Mono disposes a closed MDI child twice; only the first call counts.
        If Not IsDisposed Then mInstances -= 1

        MyBase.Dispose(disposing)
    End Sub

    ' Muss beim Windows Form-Designer vorhanden sein.
    Private components As System.ComponentModel.IContainer

    ' HINWEIS: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    ' Das Bearbeiten ist mit dem Windows Form-Designer möglich. Das
    ' Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmTeams))
        Me.MainMenu1 = New System.Windows.Forms.MainMenu
        Me.MenuItem1 = New System.Windows.Forms.MenuItem
        Me.mnuTeamNew = New System.Windows.Forms.MenuItem
        Me.mnuTeamEdit = New System.Windows.Forms.MenuItem
        Me.mnuTeamDelete = New System.Windows.Forms.MenuItem
        Me.cmTeams = New System.Windows.Forms.ContextMenu
        Me.cmNew = New System.Windows.Forms.MenuItem
        Me.cmEdit = New System.Windows.Forms.MenuItem
        Me.cmDelete = New System.Windows.Forms.MenuItem
        Me.imgTeams = New System.Windows.Forms.ImageList(Me.components)
        Me.CtlHeadline1 = New RallaLor.SkatAs.ctlHeadline
        Me.lsvTeams = New System.Windows.Forms.ListView
        Me.btnEdit = New System.Windows.Forms.Button
        Me.btnDelete = New System.Windows.Forms.Button
        Me.btnNew = New System.Windows.Forms.Button
        Me.pnlTeams = New System.Windows.Forms.Panel
        Me.Splitter1 = New System.Windows.Forms.Splitter
        Me.pnlFreePlayers = New System.Windows.Forms.Panel
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.CtlHeadline3 = New RallaLor.SkatAs.ctlHeadline
        Me.ListView1 = New System.Windows.Forms.ListView
        Me.Splitter2 = New System.Windows.Forms.Splitter
        Me.pnlPlayers = New System.Windows.Forms.Panel
        Me.lsvPlayers = New System.Windows.Forms.ListView
        Me.CtlHeadline2 = New RallaLor.SkatAs.ctlHeadline
        Me.pnlTeams.SuspendLayout()
        Me.pnlFreePlayers.SuspendLayout()
        Me.pnlPlayers.SuspendLayout()
        Me.SuspendLayout()
        '
        'MainMenu1
        '
        Me.MainMenu1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.MenuItem1})
        '
        'MenuItem1
        '
        Me.MenuItem1.Index = 0
        Me.MenuItem1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuTeamNew, Me.mnuTeamEdit, Me.mnuTeamDelete})
        Me.MenuItem1.MergeOrder = 4
        Me.MenuItem1.Text = "Mannschaften"
        '
        'mnuTeamNew
        '
        Me.mnuTeamNew.Index = 0
        Me.mnuTeamNew.Text = "Neue Mannschaft..."
        '
        'mnuTeamEdit
        '
        Me.mnuTeamEdit.Index = 1
        Me.mnuTeamEdit.Text = "Mannschaft bearbeiten..."
        '
        'mnuTeamDelete
        '
        Me.mnuTeamDelete.Index = 2
        Me.mnuTeamDelete.Text = "Mannschaft löschen"
        '
        'cmTeams
        '
        Me.cmTeams.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.cmNew, Me.cmEdit, Me.cmDelete})
        '
        'cmNew
        '
        Me.cmNew.Index = 0
        Me.cmNew.Text = "Neue Mannschaft..."
        '
        'cmEdit
        '
        Me.cmEdit.Index = 1
        Me.cmEdit.Text = "Mannschaft bearbeiten..."
        '
        'cmDelete
        '
        Me.cmDelete.Index = 2
        Me.cmDelete.Text = "Mannschaft löschen"
        '
        'imgTeams
        '
        Me.imgTeams.ColorDepth = System.Windows.Forms.ColorDepth.Depth8Bit
        Me.imgTeams.ImageSize = New System.Drawing.Size(16, 16)
        Me.imgTeams.ImageStream = CType(resources.GetObject("imgTeams.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imgTeams.TransparentColor = System.Drawing.Color.Transparent
        '
        'CtlHeadline1
        '
        Me.CtlHeadline1.AccessibleRole = System.Windows.Forms.AccessibleRole.None
        Me.CtlHeadline1.Caption = "Verfügbare Mannschaften"
        Me.CtlHeadline1.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CtlHeadline1.Location = New System.Drawing.Point(8, 8)
        Me.CtlHeadline1.Name = "CtlHeadline1"
        Me.CtlHeadline1.Size = New System.Drawing.Size(776, 15)
        Me.CtlHeadline1.TabIndex = 19
        '
        'lsvTeams
        '
        Me.lsvTeams.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.lsvTeams.ContextMenu = Me.cmTeams
        Me.lsvTeams.Location = New System.Drawing.Point(16, 32)
        Me.lsvTeams.Name = "lsvTeams"
        Me.lsvTeams.Size = New System.Drawing.Size(756, 184)
        Me.lsvTeams.TabIndex = 20
        Me.lsvTeams.View = System.Windows.Forms.View.Details
        '
        'btnEdit
        '
        Me.btnEdit.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnEdit.Location = New System.Drawing.Point(704, 224)
        Me.btnEdit.Name = "btnEdit"
        Me.btnEdit.TabIndex = 22
        Me.btnEdit.Text = "Bearbeiten"
        '
        'btnDelete
        '
        Me.btnDelete.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnDelete.Location = New System.Drawing.Point(544, 224)
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.TabIndex = 24
        Me.btnDelete.Text = "Löschen"
        '
        'btnNew
        '
        Me.btnNew.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnNew.Location = New System.Drawing.Point(624, 224)
        Me.btnNew.Name = "btnNew"
        Me.btnNew.TabIndex = 23
        Me.btnNew.Text = "Neu"
        '
        'pnlTeams
        '
        Me.pnlTeams.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnlTeams.Controls.AddRange(New System.Windows.Forms.Control() {Me.lsvTeams, Me.CtlHeadline1, Me.btnNew, Me.btnDelete, Me.btnEdit})
        Me.pnlTeams.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlTeams.Name = "pnlTeams"
        Me.pnlTeams.Size = New System.Drawing.Size(788, 256)
        Me.pnlTeams.TabIndex = 25
        '
        'Splitter1
        '
        Me.Splitter1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Splitter1.Location = New System.Drawing.Point(0, 256)
        Me.Splitter1.Name = "Splitter1"
        Me.Splitter1.Size = New System.Drawing.Size(788, 4)
        Me.Splitter1.TabIndex = 26
        Me.Splitter1.TabStop = False
        '
        'pnlFreePlayers
        '
        Me.pnlFreePlayers.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnlFreePlayers.Controls.AddRange(New System.Windows.Forms.Control() {Me.Panel1, Me.CtlHeadline3, Me.ListView1})
        Me.pnlFreePlayers.Dock = System.Windows.Forms.DockStyle.Left
        Me.pnlFreePlayers.Location = New System.Drawing.Point(0, 260)
        Me.pnlFreePlayers.Name = "pnlFreePlayers"
        Me.pnlFreePlayers.Size = New System.Drawing.Size(336, 289)
        Me.pnlFreePlayers.TabIndex = 27
        '
        'Panel1
        '
        Me.Panel1.Location = New System.Drawing.Point(648, 128)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.TabIndex = 29
        '
        'CtlHeadline3
        '
        Me.CtlHeadline3.AccessibleRole = System.Windows.Forms.AccessibleRole.None
        Me.CtlHeadline3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CtlHeadline3.Caption = "Verfügbare Spieler"
        Me.CtlHeadline3.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CtlHeadline3.Location = New System.Drawing.Point(8, 8)
        Me.CtlHeadline3.Name = "CtlHeadline3"
        Me.CtlHeadline3.Size = New System.Drawing.Size(320, 15)
        Me.CtlHeadline3.TabIndex = 27
        '
        'ListView1
        '
        Me.ListView1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.ListView1.Location = New System.Drawing.Point(16, 32)
        Me.ListView1.Name = "ListView1"
        Me.ListView1.Size = New System.Drawing.Size(304, 248)
        Me.ListView1.TabIndex = 26
        Me.ListView1.View = System.Windows.Forms.View.Details
        '
        'Splitter2
        '
        Me.Splitter2.Location = New System.Drawing.Point(336, 260)
        Me.Splitter2.Name = "Splitter2"
        Me.Splitter2.Size = New System.Drawing.Size(4, 289)
        Me.Splitter2.TabIndex = 28
        Me.Splitter2.TabStop = False
        '
        'pnlPlayers
        '
        Me.pnlPlayers.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnlPlayers.Controls.AddRange(New System.Windows.Forms.Control() {Me.lsvPlayers, Me.CtlHeadline2})
        Me.pnlPlayers.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlPlayers.Location = New System.Drawing.Point(340, 260)
        Me.pnlPlayers.Name = "pnlPlayers"
        Me.pnlPlayers.Size = New System.Drawing.Size(448, 289)
        Me.pnlPlayers.TabIndex = 29
        '
        'lsvPlayers
        '
        Me.lsvPlayers.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.lsvPlayers.Location = New System.Drawing.Point(16, 32)
        Me.lsvPlayers.Name = "lsvPlayers"
        Me.lsvPlayers.Size = New System.Drawing.Size(415, 248)
        Me.lsvPlayers.TabIndex = 28
        Me.lsvPlayers.View = System.Windows.Forms.View.Details
        '
        'CtlHeadline2
        '
        Me.CtlHeadline2.AccessibleRole = System.Windows.Forms.AccessibleRole.None
        Me.CtlHeadline2.Caption = "Dazugehörige Spieler"
        Me.CtlHeadline2.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CtlHeadline2.Location = New System.Drawing.Point(8, 8)
        Me.CtlHeadline2.Name = "CtlHeadline2"
        Me.CtlHeadline2.Size = New System.Drawing.Size(432, 15)
        Me.CtlHeadline2.TabIndex = 27
        '
        'frmTeams
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 15)
        Me.ClientSize = New System.Drawing.Size(788, 549)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.pnlPlayers, Me.Splitter2, Me.pnlFreePlayers, Me.Splitter1, Me.pnlTeams})
        Me.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Menu = Me.MainMenu1
        Me.Name = "frmTeams"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Mannschaftsverwaltung"
        Me.pnlTeams.ResumeLayout(False)
        Me.pnlFreePlayers.ResumeLayout(False)
        Me.pnlPlayers.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

#End Region

    Friend WithEvents MainMenu1 As System.Windows.Forms.MainMenu
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents cmTeams As System.Windows.Forms.ContextMenu
    Friend WithEvents imgTeams As System.Windows.Forms.ImageList
    Friend WithEvents CtlHeadline1 As RallaLor.SkatAs.ctlHeadline
    Friend WithEvents lsvTeams As System.Windows.Forms.ListView
    Friend WithEvents pnlTeams As System.Windows.Forms.Panel
    Friend WithEvents Splitter1 As System.Windows.Forms.Splitter
    Friend WithEvents pnlFreePlayers As System.Windows.Forms.Panel
    Friend WithEvents mnuTeamNew As System.Windows.Forms.MenuItem
    Friend WithEvents mnuTeamEdit As System.Windows.Forms.MenuItem
    Friend WithEvents mnuTeamDelete As System.Windows.Forms.MenuItem
    Friend WithEvents CtlHeadline3 As RallaLor.SkatAs.ctlHeadline
    Friend WithEvents ListView1 As System.Windows.Forms.ListView
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Splitter2 As System.Windows.Forms.Splitter
    Friend WithEvents pnlPlayers As System.Windows.Forms.Panel
    Friend WithEvents lsvPlayers As System.Windows.Forms.ListView
    Friend WithEvents CtlHeadline2 As RallaLor.SkatAs.ctlHeadline
    Friend WithEvents btnEdit As System.Windows.Forms.Button
    Friend WithEvents btnDelete As System.Windows.Forms.Button
    Friend WithEvents btnNew As System.Windows.Forms.Button
    Friend WithEvents cmNew As System.Windows.Forms.MenuItem
    Friend WithEvents cmEdit As System.Windows.Forms.MenuItem
    Friend WithEvents cmDelete As System.Windows.Forms.MenuItem
End Class
