<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTables
    Inherits System.Windows.Forms.Form

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmTables))
        Me.CtlHeadline1 = New RallaLor.SkatAs.ctlHeadline
        Me.CtlHeadline2 = New RallaLor.SkatAs.ctlHeadline
        Me.lsvTables = New System.Windows.Forms.ListView
        Me.imgTables = New System.Windows.Forms.ImageList(Me.components)
        Me.Headline = New RallaLor.SkatAs.ctlHeadline
        Me.imgPlayers = New System.Windows.Forms.ImageList(Me.components)
        Me.lsvFreePlayers = New System.Windows.Forms.ListView
        Me.ColumnHeader1 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader2 = New System.Windows.Forms.ColumnHeader
        Me.cmFreePlayers = New System.Windows.Forms.ContextMenu
        Me.cmSetDefault = New System.Windows.Forms.MenuItem
        Me.btnAbort = New System.Windows.Forms.Button
        Me.btnApply = New System.Windows.Forms.Button
        Me.lsvPlayers = New System.Windows.Forms.ListView
        Me.ColumnHeader3 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader4 = New System.Windows.Forms.ColumnHeader
        Me.btnUp = New System.Windows.Forms.Button
        Me.btnDown = New System.Windows.Forms.Button
        Me.Label1 = New System.Windows.Forms.Label
        Me.btnRemoveTables = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'CtlHeadline1
        '
        Me.CtlHeadline1.AccessibleRole = System.Windows.Forms.AccessibleRole.None
        Me.CtlHeadline1.Caption = "Verfügbare Tische"
        Me.CtlHeadline1.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CtlHeadline1.Location = New System.Drawing.Point(8, 8)
        Me.CtlHeadline1.Name = "CtlHeadline1"
        Me.CtlHeadline1.Size = New System.Drawing.Size(256, 15)
        Me.CtlHeadline1.TabIndex = 0
        '
        'CtlHeadline2
        '
        Me.CtlHeadline2.AccessibleRole = System.Windows.Forms.AccessibleRole.None
        Me.CtlHeadline2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CtlHeadline2.Caption = "Verfügbare Spieler"
        Me.CtlHeadline2.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CtlHeadline2.Location = New System.Drawing.Point(282, 8)
        Me.CtlHeadline2.Name = "CtlHeadline2"
        Me.CtlHeadline2.Size = New System.Drawing.Size(256, 15)
        Me.CtlHeadline2.TabIndex = 1
        '
        'lsvTables
        '
        Me.lsvTables.AllowDrop = True
        Me.lsvTables.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lsvTables.HideSelection = False
        Me.lsvTables.LargeImageList = Me.imgTables
        Me.lsvTables.Location = New System.Drawing.Point(16, 32)
        Me.lsvTables.MultiSelect = False
        Me.lsvTables.Name = "lsvTables"
        Me.lsvTables.Size = New System.Drawing.Size(242, 328)
        Me.lsvTables.TabIndex = 3
        '
        'imgTables
        '
        Me.imgTables.ColorDepth = System.Windows.Forms.ColorDepth.Depth8Bit
        Me.imgTables.ImageSize = New System.Drawing.Size(32, 32)
        Me.imgTables.ImageStream = CType(resources.GetObject("imgTables.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imgTables.TransparentColor = System.Drawing.Color.Transparent
        '
        'Headline
        '
        Me.Headline.AccessibleRole = System.Windows.Forms.AccessibleRole.None
        Me.Headline.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Headline.Caption = "Spieler an Tisch"
        Me.Headline.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Headline.Location = New System.Drawing.Point(8, 368)
        Me.Headline.Name = "Headline"
        Me.Headline.Size = New System.Drawing.Size(258, 15)
        Me.Headline.TabIndex = 2
        '
        'imgPlayers
        '
        Me.imgPlayers.ColorDepth = System.Windows.Forms.ColorDepth.Depth8Bit
        Me.imgPlayers.ImageSize = New System.Drawing.Size(16, 16)
        Me.imgPlayers.ImageStream = CType(resources.GetObject("imgPlayers.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imgPlayers.TransparentColor = System.Drawing.Color.Transparent
        '
        'lsvFreePlayers
        '
        Me.lsvFreePlayers.AllowDrop = True
        Me.lsvFreePlayers.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lsvFreePlayers.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2})
        Me.lsvFreePlayers.ContextMenu = Me.cmFreePlayers
        Me.lsvFreePlayers.FullRowSelect = True
        Me.lsvFreePlayers.Location = New System.Drawing.Point(290, 32)
        Me.lsvFreePlayers.MultiSelect = False
        Me.lsvFreePlayers.Name = "lsvFreePlayers"
        Me.lsvFreePlayers.Size = New System.Drawing.Size(240, 376)
        Me.lsvFreePlayers.SmallImageList = Me.imgPlayers
        Me.lsvFreePlayers.TabIndex = 5
        Me.lsvFreePlayers.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "Name"
        Me.ColumnHeader1.Width = 123
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "Vorname"
        Me.ColumnHeader2.Width = 93
        '
        'cmFreePlayers
        '
        Me.cmFreePlayers.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.cmSetDefault})
        '
        'cmSetDefault
        '
        Me.cmSetDefault.Index = 0
        Me.cmSetDefault.Text = "Spaltenbreiten zurücksetzen"
        '
        'btnAbort
        '
        Me.btnAbort.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAbort.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnAbort.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnAbort.Location = New System.Drawing.Point(440, 446)
        Me.btnAbort.Name = "btnAbort"
        Me.btnAbort.Size = New System.Drawing.Size(96, 23)
        Me.btnAbort.TabIndex = 11
        Me.btnAbort.Text = "Abbrechen"
        '
        'btnApply
        '
        Me.btnApply.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnApply.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.btnApply.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnApply.Location = New System.Drawing.Point(336, 446)
        Me.btnApply.Name = "btnApply"
        Me.btnApply.Size = New System.Drawing.Size(96, 23)
        Me.btnApply.TabIndex = 10
        Me.btnApply.Text = "Übernehmen"
        '
        'lsvPlayers
        '
        Me.lsvPlayers.AllowDrop = True
        Me.lsvPlayers.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lsvPlayers.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader3, Me.ColumnHeader4})
        Me.lsvPlayers.FullRowSelect = True
        Me.lsvPlayers.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.None
        Me.lsvPlayers.HideSelection = False
        Me.lsvPlayers.Location = New System.Drawing.Point(16, 392)
        Me.lsvPlayers.MultiSelect = False
        Me.lsvPlayers.Name = "lsvPlayers"
        Me.lsvPlayers.Size = New System.Drawing.Size(216, 80)
        Me.lsvPlayers.SmallImageList = Me.imgPlayers
        Me.lsvPlayers.TabIndex = 4
        Me.lsvPlayers.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "Name"
        Me.ColumnHeader3.Width = 120
        '
        'ColumnHeader4
        '
        Me.ColumnHeader4.Text = "Vorname"
        Me.ColumnHeader4.Width = 92
        '
        'btnUp
        '
        Me.btnUp.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnUp.Font = New System.Drawing.Font("Wingdings", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.btnUp.Location = New System.Drawing.Point(240, 397)
        Me.btnUp.Name = "btnUp"
        Me.btnUp.Size = New System.Drawing.Size(24, 23)
        Me.btnUp.TabIndex = 6
        Me.btnUp.Text = "é"
        Me.btnUp.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnDown
        '
        Me.btnDown.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnDown.Font = New System.Drawing.Font("Wingdings", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.btnDown.Location = New System.Drawing.Point(240, 445)
        Me.btnDown.Name = "btnDown"
        Me.btnDown.Size = New System.Drawing.Size(24, 23)
        Me.btnDown.TabIndex = 8
        Me.btnDown.Text = "ê"
        Me.btnDown.TextAlign = System.Drawing.ContentAlignment.TopLeft
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(240, 425)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(32, 16)
        Me.Label1.TabIndex = 7
        Me.Label1.Text = "Pos."
        '
        'btnRemoveTables
        '
        Me.btnRemoveTables.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnRemoveTables.Location = New System.Drawing.Point(336, 418)
        Me.btnRemoveTables.Name = "btnRemoveTables"
        Me.btnRemoveTables.Size = New System.Drawing.Size(200, 23)
        Me.btnRemoveTables.TabIndex = 9
        Me.btnRemoveTables.Text = "Zuordnungen entfernen"
        '
        'frmTables
        '
        Me.AcceptButton = Me.btnApply
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 15)
        Me.CancelButton = Me.btnAbort
        Me.ClientSize = New System.Drawing.Size(544, 475)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.btnRemoveTables, Me.Label1, Me.btnDown, Me.btnUp, Me.btnApply, Me.btnAbort, Me.lsvFreePlayers, Me.Headline, Me.lsvTables, Me.CtlHeadline1, Me.CtlHeadline2, Me.lsvPlayers})
        Me.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmTables"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Spieler den Tischen zuordnen"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents CtlHeadline1 As Global.RallaLor.SkatAs.ctlHeadline
    Friend WithEvents CtlHeadline2 As Global.RallaLor.SkatAs.ctlHeadline
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents lsvTables As System.Windows.Forms.ListView
    Friend WithEvents lsvFreePlayers As System.Windows.Forms.ListView
    Friend WithEvents imgPlayers As System.Windows.Forms.ImageList
    Friend WithEvents imgTables As System.Windows.Forms.ImageList
    Friend WithEvents Headline As Global.RallaLor.SkatAs.ctlHeadline
    Friend WithEvents btnAbort As System.Windows.Forms.Button
    Friend WithEvents btnApply As System.Windows.Forms.Button
    Friend WithEvents lsvPlayers As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader4 As System.Windows.Forms.ColumnHeader
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnUp As System.Windows.Forms.Button
    Friend WithEvents btnDown As System.Windows.Forms.Button
    Friend WithEvents btnRemoveTables As System.Windows.Forms.Button
    Friend WithEvents cmFreePlayers As System.Windows.Forms.ContextMenu
    Friend WithEvents cmSetDefault As System.Windows.Forms.MenuItem
End Class
