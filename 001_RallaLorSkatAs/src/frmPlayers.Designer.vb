Partial Public Class frmPlayers
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        ' Mono disposes a closed MDI child twice; only the first call counts.
        If Not IsDisposed Then mInstances -= 1
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents CtlHeadline1 As RallaLor.SkatAs.ctlHeadline
    Friend WithEvents btnEdit As System.Windows.Forms.Button
    Friend WithEvents btnNew As System.Windows.Forms.Button
    Friend WithEvents btnDelete As System.Windows.Forms.Button
    Friend WithEvents cmPlayers As System.Windows.Forms.ContextMenu
    Friend WithEvents MainMenu1 As System.Windows.Forms.MainMenu
    Friend WithEvents mnuPlayer As System.Windows.Forms.MenuItem
    Friend WithEvents mnuPlayerNew As System.Windows.Forms.MenuItem
    Friend WithEvents mnuPlayerEdit As System.Windows.Forms.MenuItem
    Friend WithEvents mnuPlayerDelete As System.Windows.Forms.MenuItem
    Friend WithEvents imgPlayers As System.Windows.Forms.ImageList
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader4 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader5 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader6 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader7 As System.Windows.Forms.ColumnHeader
    Friend WithEvents lsvPlayers As System.Windows.Forms.ListView
    Friend WithEvents cmNew As System.Windows.Forms.MenuItem
    Friend WithEvents cmEdit As System.Windows.Forms.MenuItem
    Friend WithEvents cmDelete As System.Windows.Forms.MenuItem
    Friend WithEvents ColumnHeader8 As System.Windows.Forms.ColumnHeader
    Friend WithEvents stb As System.Windows.Forms.StatusBar
    Friend WithEvents StatusBarPanel1 As System.Windows.Forms.StatusBarPanel
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents cmSetDefault As System.Windows.Forms.MenuItem
    Friend WithEvents btnPrintPlayerlist As System.Windows.Forms.Button
    Friend WithEvents MenuItem2 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuPrintPlayerlist As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem3 As System.Windows.Forms.MenuItem
    Friend WithEvents cmPrintPlayerlist As System.Windows.Forms.MenuItem
    Friend WithEvents mnuPlayersInput As System.Windows.Forms.MenuItem

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmPlayers))
        Me.lsvPlayers = New System.Windows.Forms.ListView
        Me.ColumnHeader1 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader2 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader3 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader4 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader5 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader6 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader7 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader8 = New System.Windows.Forms.ColumnHeader
        Me.cmPlayers = New System.Windows.Forms.ContextMenu
        Me.cmNew = New System.Windows.Forms.MenuItem
        Me.cmEdit = New System.Windows.Forms.MenuItem
        Me.cmDelete = New System.Windows.Forms.MenuItem
        Me.MenuItem1 = New System.Windows.Forms.MenuItem
        Me.cmPrintPlayerlist = New System.Windows.Forms.MenuItem
        Me.MenuItem3 = New System.Windows.Forms.MenuItem
        Me.cmSetDefault = New System.Windows.Forms.MenuItem
        Me.imgPlayers = New System.Windows.Forms.ImageList(Me.components)
        Me.CtlHeadline1 = New RallaLor.SkatAs.ctlHeadline
        Me.btnEdit = New System.Windows.Forms.Button
        Me.btnNew = New System.Windows.Forms.Button
        Me.btnDelete = New System.Windows.Forms.Button
        Me.MainMenu1 = New System.Windows.Forms.MainMenu
        Me.mnuPlayer = New System.Windows.Forms.MenuItem
        Me.mnuPlayerNew = New System.Windows.Forms.MenuItem
        Me.mnuPlayerEdit = New System.Windows.Forms.MenuItem
        Me.mnuPlayerDelete = New System.Windows.Forms.MenuItem
        Me.MenuItem2 = New System.Windows.Forms.MenuItem
        Me.mnuPrintPlayerlist = New System.Windows.Forms.MenuItem
        Me.mnuPlayersInput = New System.Windows.Forms.MenuItem
        Me.stb = New System.Windows.Forms.StatusBar
        Me.StatusBarPanel1 = New System.Windows.Forms.StatusBarPanel
        Me.btnPrintPlayerlist = New System.Windows.Forms.Button
        CType(Me.StatusBarPanel1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lsvPlayers
        '
        Me.lsvPlayers.AllowColumnReorder = True
        Me.lsvPlayers.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lsvPlayers.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2, Me.ColumnHeader3, Me.ColumnHeader4, Me.ColumnHeader5, Me.ColumnHeader6, Me.ColumnHeader7, Me.ColumnHeader8})
        Me.lsvPlayers.ContextMenu = Me.cmPlayers
        Me.lsvPlayers.FullRowSelect = True
        Me.lsvPlayers.HideSelection = False
        Me.lsvPlayers.Location = New System.Drawing.Point(16, 32)
        Me.lsvPlayers.Name = "lsvPlayers"
        Me.lsvPlayers.Size = New System.Drawing.Size(760, 464)
        Me.lsvPlayers.SmallImageList = Me.imgPlayers
        Me.lsvPlayers.TabIndex = 1
        Me.lsvPlayers.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "Name"
        Me.ColumnHeader1.Width = 120
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "Vorname"
        Me.ColumnHeader2.Width = 120
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "Status"
        Me.ColumnHeader3.Width = 55
        '
        'ColumnHeader4
        '
        Me.ColumnHeader4.Text = "Geburtstag"
        Me.ColumnHeader4.Width = 78
        '
        'ColumnHeader5
        '
        Me.ColumnHeader5.Text = "eMail"
        Me.ColumnHeader5.Width = 120
        '
        'ColumnHeader6
        '
        Me.ColumnHeader6.Text = "Strasse"
        Me.ColumnHeader6.Width = 120
        '
        'ColumnHeader7
        '
        Me.ColumnHeader7.Text = "PLZ"
        Me.ColumnHeader7.Width = 47
        '
        'ColumnHeader8
        '
        Me.ColumnHeader8.Text = "Ort"
        Me.ColumnHeader8.Width = 80
        '
        'cmPlayers
        '
        Me.cmPlayers.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.cmNew, Me.cmEdit, Me.cmDelete, Me.MenuItem1, Me.cmPrintPlayerlist, Me.MenuItem3, Me.cmSetDefault})
        '
        'cmNew
        '
        Me.cmNew.Index = 0
        Me.cmNew.Text = "Neuer Spieler..."
        '
        'cmEdit
        '
        Me.cmEdit.Index = 1
        Me.cmEdit.Text = "Spieler bearbeiten..."
        '
        'cmDelete
        '
        Me.cmDelete.Index = 2
        Me.cmDelete.Text = "Spieler löschen"
        '
        'MenuItem1
        '
        Me.MenuItem1.Index = 3
        Me.MenuItem1.Text = "-"
        '
        'cmPrintPlayerlist
        '
        Me.cmPrintPlayerlist.Index = 4
        Me.cmPrintPlayerlist.Text = "Spielerliste drucken"
        '
        'MenuItem3
        '
        Me.MenuItem3.Index = 5
        Me.MenuItem3.Text = "-"
        '
        'cmSetDefault
        '
        Me.cmSetDefault.Index = 6
        Me.cmSetDefault.Text = "Spaltenbreiten zurücksetzen"
        '
        'imgPlayers
        '
        Me.imgPlayers.ImageSize = New System.Drawing.Size(16, 16)
        Me.imgPlayers.ImageStream = CType(resources.GetObject("imgPlayers.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imgPlayers.TransparentColor = System.Drawing.Color.Transparent
        '
        'CtlHeadline1
        '
        Me.CtlHeadline1.AccessibleRole = System.Windows.Forms.AccessibleRole.None
        Me.CtlHeadline1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CtlHeadline1.Caption = "Verfügbare Spieler"
        Me.CtlHeadline1.CausesValidation = False
        Me.CtlHeadline1.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CtlHeadline1.Location = New System.Drawing.Point(8, 8)
        Me.CtlHeadline1.Name = "CtlHeadline1"
        Me.CtlHeadline1.Size = New System.Drawing.Size(776, 18)
        Me.CtlHeadline1.TabIndex = 0
        Me.CtlHeadline1.TabStop = False
        '
        'btnEdit
        '
        Me.btnEdit.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnEdit.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnEdit.Location = New System.Drawing.Point(700, 500)
        Me.btnEdit.Name = "btnEdit"
        Me.btnEdit.TabIndex = 5
        Me.btnEdit.Text = "Bearbeiten"
        '
        'btnNew
        '
        Me.btnNew.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnNew.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnNew.Location = New System.Drawing.Point(620, 500)
        Me.btnNew.Name = "btnNew"
        Me.btnNew.TabIndex = 4
        Me.btnNew.Text = "Neu"
        '
        'btnDelete
        '
        Me.btnDelete.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnDelete.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnDelete.Location = New System.Drawing.Point(540, 500)
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.TabIndex = 3
        Me.btnDelete.Text = "Löschen"
        '
        'MainMenu1
        '
        Me.MainMenu1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuPlayer})
        '
        'mnuPlayer
        '
        Me.mnuPlayer.Index = 0
        Me.mnuPlayer.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuPlayerNew, Me.mnuPlayerEdit, Me.mnuPlayerDelete, Me.MenuItem2, Me.mnuPrintPlayerlist, Me.mnuPlayersInput})
        Me.mnuPlayer.MergeOrder = 4
        Me.mnuPlayer.Text = "&Spieler"
        '
        'mnuPlayerNew
        '
        Me.mnuPlayerNew.Index = 0
        Me.mnuPlayerNew.Text = "&Neuer Spieler..."
        '
        'mnuPlayerEdit
        '
        Me.mnuPlayerEdit.Index = 1
        Me.mnuPlayerEdit.Text = "&Bearbeiten..."
        '
        'mnuPlayerDelete
        '
        Me.mnuPlayerDelete.Index = 2
        Me.mnuPlayerDelete.Text = "&Löschen"
        '
        'MenuItem2
        '
        Me.MenuItem2.Index = 3
        Me.MenuItem2.Text = "-"
        '
        'mnuPrintPlayerlist
        '
        Me.mnuPrintPlayerlist.Index = 4
        Me.mnuPrintPlayerlist.Text = "&Spielerliste drucken"
        '
        'mnuPlayersInput
        '
        Me.mnuPlayersInput.Index = 5
        Me.mnuPlayersInput.Text = "Spieler &erfassen..."
        '
        'stb
        '
        Me.stb.Location = New System.Drawing.Point(0, 527)
        Me.stb.Name = "stb"
        Me.stb.Panels.AddRange(New System.Windows.Forms.StatusBarPanel() {Me.StatusBarPanel1})
        Me.stb.ShowPanels = True
        Me.stb.Size = New System.Drawing.Size(788, 22)
        Me.stb.SizingGrip = False
        Me.stb.TabIndex = 6
        Me.stb.Text = "StatusBar1"
        '
        'StatusBarPanel1
        '
        Me.StatusBarPanel1.AutoSize = System.Windows.Forms.StatusBarPanelAutoSize.Spring
        Me.StatusBarPanel1.Text = "StatusBarPanel1"
        Me.StatusBarPanel1.Width = 788
        '
        'btnPrintPlayerlist
        '
        Me.btnPrintPlayerlist.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnPrintPlayerlist.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnPrintPlayerlist.Location = New System.Drawing.Point(400, 500)
        Me.btnPrintPlayerlist.Name = "btnPrintPlayerlist"
        Me.btnPrintPlayerlist.Size = New System.Drawing.Size(128, 23)
        Me.btnPrintPlayerlist.TabIndex = 2
        Me.btnPrintPlayerlist.Text = "Spielerliste drucken"
        '
        'frmPlayers
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 15)
        Me.ClientSize = New System.Drawing.Size(788, 549)
        Me.Controls.Add(Me.btnPrintPlayerlist)
        Me.Controls.Add(Me.stb)
        Me.Controls.Add(Me.btnDelete)
        Me.Controls.Add(Me.btnNew)
        Me.Controls.Add(Me.btnEdit)
        Me.Controls.Add(Me.CtlHeadline1)
        Me.Controls.Add(Me.lsvPlayers)
        Me.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Menu = Me.MainMenu1
        Me.Name = "frmPlayers"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Spielerverwaltung"
        CType(Me.StatusBarPanel1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
