<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMembers
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer

    Friend WithEvents CtlHeadline1 As RallaLor.SkatAs.ctlHeadline
    Friend WithEvents CtlHeadline2 As RallaLor.SkatAs.ctlHeadline
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents lsvPlayers As System.Windows.Forms.ListView
    Friend WithEvents imgPlayers As System.Windows.Forms.ImageList
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents lsvMembers As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader4 As System.Windows.Forms.ColumnHeader
    Friend WithEvents btnAdd As System.Windows.Forms.Button
    Friend WithEvents txtPlayers As System.Windows.Forms.TextBox
    Friend WithEvents txtVierer As System.Windows.Forms.TextBox
    Friend WithEvents txtDreier As System.Windows.Forms.TextBox
    Friend WithEvents lblWrongPlayerCount As System.Windows.Forms.Label
    Friend WithEvents btnAbort As System.Windows.Forms.Button
    Friend WithEvents cmPlayers As System.Windows.Forms.ContextMenu
    Friend WithEvents cmMembers As System.Windows.Forms.ContextMenu
    Friend WithEvents cmMemberRemove As System.Windows.Forms.MenuItem
    Friend WithEvents cmPlayersAdd As System.Windows.Forms.MenuItem
    Friend WithEvents StatusBarPanel1 As System.Windows.Forms.StatusBarPanel
    Friend WithEvents stb As System.Windows.Forms.StatusBar
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem2 As System.Windows.Forms.MenuItem
    Friend WithEvents cmMembersSetDefault As System.Windows.Forms.MenuItem
    Friend WithEvents numAnzahlViererManuell As System.Windows.Forms.NumericUpDown
    Friend WithEvents chkManuellVierer As System.Windows.Forms.CheckBox
    Friend WithEvents cmPlayersSetDefault As System.Windows.Forms.MenuItem

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMembers))
        Me.lsvPlayers = New System.Windows.Forms.ListView
        Me.ColumnHeader1 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader2 = New System.Windows.Forms.ColumnHeader
        Me.cmPlayers = New System.Windows.Forms.ContextMenu
        Me.cmPlayersAdd = New System.Windows.Forms.MenuItem
        Me.MenuItem2 = New System.Windows.Forms.MenuItem
        Me.cmPlayersSetDefault = New System.Windows.Forms.MenuItem
        Me.imgPlayers = New System.Windows.Forms.ImageList(Me.components)
        Me.btnOK = New System.Windows.Forms.Button
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtPlayers = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.txtVierer = New System.Windows.Forms.TextBox
        Me.txtDreier = New System.Windows.Forms.TextBox
        Me.lsvMembers = New System.Windows.Forms.ListView
        Me.ColumnHeader3 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader4 = New System.Windows.Forms.ColumnHeader
        Me.cmMembers = New System.Windows.Forms.ContextMenu
        Me.cmMemberRemove = New System.Windows.Forms.MenuItem
        Me.MenuItem1 = New System.Windows.Forms.MenuItem
        Me.cmMembersSetDefault = New System.Windows.Forms.MenuItem
        Me.btnAdd = New System.Windows.Forms.Button
        Me.lblWrongPlayerCount = New System.Windows.Forms.Label
        Me.btnAbort = New System.Windows.Forms.Button
        Me.stb = New System.Windows.Forms.StatusBar
        Me.StatusBarPanel1 = New System.Windows.Forms.StatusBarPanel
        Me.numAnzahlViererManuell = New System.Windows.Forms.NumericUpDown
        Me.chkManuellVierer = New System.Windows.Forms.CheckBox
        Me.CtlHeadline2 = New RallaLor.SkatAs.ctlHeadline
        Me.CtlHeadline1 = New RallaLor.SkatAs.ctlHeadline
        CType(Me.StatusBarPanel1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numAnzahlViererManuell, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lsvPlayers
        '
        Me.lsvPlayers.AllowDrop = True
        Me.lsvPlayers.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2})
        Me.lsvPlayers.ContextMenu = Me.cmPlayers
        Me.lsvPlayers.FullRowSelect = True
        Me.lsvPlayers.Location = New System.Drawing.Point(16, 32)
        Me.lsvPlayers.Name = "lsvPlayers"
        Me.lsvPlayers.Size = New System.Drawing.Size(296, 304)
        Me.lsvPlayers.SmallImageList = Me.imgPlayers
        Me.lsvPlayers.TabIndex = 2
        Me.lsvPlayers.UseCompatibleStateImageBehavior = False
        Me.lsvPlayers.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "Name"
        Me.ColumnHeader1.Width = 150
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "Vorname"
        Me.ColumnHeader2.Width = 126
        '
        'cmPlayers
        '
        Me.cmPlayers.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.cmPlayersAdd, Me.MenuItem2, Me.cmPlayersSetDefault})
        '
        'cmPlayersAdd
        '
        Me.cmPlayersAdd.Index = 0
        Me.cmPlayersAdd.Text = "Spieler hinzufügen"
        '
        'MenuItem2
        '
        Me.MenuItem2.Index = 1
        Me.MenuItem2.Text = "-"
        '
        'cmPlayersSetDefault
        '
        Me.cmPlayersSetDefault.Index = 2
        Me.cmPlayersSetDefault.Text = "Spaltenbreiten zurücksetzen"
        '
        'imgPlayers
        '
        Me.imgPlayers.ImageStream = CType(resources.GetObject("imgPlayers.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imgPlayers.TransparentColor = System.Drawing.Color.Transparent
        Me.imgPlayers.Images.SetKeyName(0, "")
        '
        'btnOK
        '
        Me.btnOK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.btnOK.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnOK.Location = New System.Drawing.Point(480, 396)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 23)
        Me.btnOK.TabIndex = 4
        Me.btnOK.Text = "OK"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(432, 347)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(88, 16)
        Me.Label1.TabIndex = 5
        Me.Label1.Text = "Spieler gewählt"
        '
        'txtPlayers
        '
        Me.txtPlayers.Location = New System.Drawing.Point(398, 344)
        Me.txtPlayers.Name = "txtPlayers"
        Me.txtPlayers.ReadOnly = True
        Me.txtPlayers.Size = New System.Drawing.Size(32, 22)
        Me.txtPlayers.TabIndex = 6
        Me.txtPlayers.Text = "0"
        Me.txtPlayers.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(560, 347)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(80, 16)
        Me.Label2.TabIndex = 7
        Me.Label2.Text = "Vierer-Tische"
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(560, 371)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(80, 16)
        Me.Label3.TabIndex = 8
        Me.Label3.Text = "Dreier-Tische"
        '
        'txtVierer
        '
        Me.txtVierer.Location = New System.Drawing.Point(526, 344)
        Me.txtVierer.Name = "txtVierer"
        Me.txtVierer.ReadOnly = True
        Me.txtVierer.Size = New System.Drawing.Size(32, 22)
        Me.txtVierer.TabIndex = 9
        Me.txtVierer.Text = "0"
        Me.txtVierer.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtDreier
        '
        Me.txtDreier.Location = New System.Drawing.Point(526, 368)
        Me.txtDreier.Name = "txtDreier"
        Me.txtDreier.ReadOnly = True
        Me.txtDreier.Size = New System.Drawing.Size(32, 22)
        Me.txtDreier.TabIndex = 9
        Me.txtDreier.Text = "0"
        Me.txtDreier.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lsvMembers
        '
        Me.lsvMembers.AllowDrop = True
        Me.lsvMembers.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader3, Me.ColumnHeader4})
        Me.lsvMembers.ContextMenu = Me.cmMembers
        Me.lsvMembers.FullRowSelect = True
        Me.lsvMembers.Location = New System.Drawing.Point(336, 32)
        Me.lsvMembers.Name = "lsvMembers"
        Me.lsvMembers.Size = New System.Drawing.Size(296, 304)
        Me.lsvMembers.SmallImageList = Me.imgPlayers
        Me.lsvMembers.TabIndex = 2
        Me.lsvMembers.UseCompatibleStateImageBehavior = False
        Me.lsvMembers.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "Name"
        Me.ColumnHeader3.Width = 150
        '
        'ColumnHeader4
        '
        Me.ColumnHeader4.Text = "Vorname"
        Me.ColumnHeader4.Width = 126
        '
        'cmMembers
        '
        Me.cmMembers.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.cmMemberRemove, Me.MenuItem1, Me.cmMembersSetDefault})
        '
        'cmMemberRemove
        '
        Me.cmMemberRemove.Index = 0
        Me.cmMemberRemove.Text = "Spieler entfernen"
        '
        'MenuItem1
        '
        Me.MenuItem1.Index = 1
        Me.MenuItem1.Text = "-"
        '
        'cmMembersSetDefault
        '
        Me.cmMembersSetDefault.Index = 2
        Me.cmMembersSetDefault.Text = "Spaltenbreiten zurücksetzen"
        '
        'btnAdd
        '
        Me.btnAdd.Enabled = False
        Me.btnAdd.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnAdd.Location = New System.Drawing.Point(280, 344)
        Me.btnAdd.Name = "btnAdd"
        Me.btnAdd.Size = New System.Drawing.Size(88, 23)
        Me.btnAdd.TabIndex = 10
        Me.btnAdd.Text = "Hinzufügen"
        '
        'lblWrongPlayerCount
        '
        Me.lblWrongPlayerCount.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblWrongPlayerCount.ForeColor = System.Drawing.Color.Red
        Me.lblWrongPlayerCount.Location = New System.Drawing.Point(520, 344)
        Me.lblWrongPlayerCount.Name = "lblWrongPlayerCount"
        Me.lblWrongPlayerCount.Size = New System.Drawing.Size(120, 48)
        Me.lblWrongPlayerCount.TabIndex = 11
        Me.lblWrongPlayerCount.Text = "Achtung! Ungültige Anzahl von Spielern!"
        Me.lblWrongPlayerCount.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnAbort
        '
        Me.btnAbort.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnAbort.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnAbort.Location = New System.Drawing.Point(560, 396)
        Me.btnAbort.Name = "btnAbort"
        Me.btnAbort.Size = New System.Drawing.Size(75, 23)
        Me.btnAbort.TabIndex = 12
        Me.btnAbort.Text = "Abbrechen"
        '
        'stb
        '
        Me.stb.Location = New System.Drawing.Point(0, 425)
        Me.stb.Name = "stb"
        Me.stb.Panels.AddRange(New System.Windows.Forms.StatusBarPanel() {Me.StatusBarPanel1})
        Me.stb.ShowPanels = True
        Me.stb.Size = New System.Drawing.Size(644, 22)
        Me.stb.SizingGrip = False
        Me.stb.TabIndex = 13
        Me.stb.Text = "StatusBar1"
        '
        'StatusBarPanel1
        '
        Me.StatusBarPanel1.AutoSize = System.Windows.Forms.StatusBarPanelAutoSize.Spring
        Me.StatusBarPanel1.Name = "StatusBarPanel1"
        Me.StatusBarPanel1.Text = "keine Spieler ausgewählt"
        Me.StatusBarPanel1.Width = 644
        '
        'numAnzahlViererManuell
        '
        Me.numAnzahlViererManuell.Enabled = False
        Me.numAnzahlViererManuell.Location = New System.Drawing.Point(207, 395)
        Me.numAnzahlViererManuell.Name = "numAnzahlViererManuell"
        Me.numAnzahlViererManuell.Size = New System.Drawing.Size(46, 22)
        Me.numAnzahlViererManuell.TabIndex = 14
        '
        'chkManuellVierer
        '
        Me.chkManuellVierer.AutoSize = True
        Me.chkManuellVierer.Location = New System.Drawing.Point(16, 396)
        Me.chkManuellVierer.Name = "chkManuellVierer"
        Me.chkManuellVierer.Size = New System.Drawing.Size(185, 18)
        Me.chkManuellVierer.TabIndex = 15
        Me.chkManuellVierer.Text = "Anzahl Vierer-Tische manuell:"
        Me.chkManuellVierer.UseVisualStyleBackColor = True
        '
        'CtlHeadline2
        '
        Me.CtlHeadline2.AccessibleRole = System.Windows.Forms.AccessibleRole.None
        Me.CtlHeadline2.Caption = "Teilnehmende Spieler"
        Me.CtlHeadline2.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CtlHeadline2.Location = New System.Drawing.Point(328, 8)
        Me.CtlHeadline2.Name = "CtlHeadline2"
        Me.CtlHeadline2.Size = New System.Drawing.Size(312, 14)
        Me.CtlHeadline2.TabIndex = 1
        '
        'CtlHeadline1
        '
        Me.CtlHeadline1.AccessibleRole = System.Windows.Forms.AccessibleRole.None
        Me.CtlHeadline1.Caption = "Verfügbare Spieler"
        Me.CtlHeadline1.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CtlHeadline1.Location = New System.Drawing.Point(8, 8)
        Me.CtlHeadline1.Name = "CtlHeadline1"
        Me.CtlHeadline1.Size = New System.Drawing.Size(312, 14)
        Me.CtlHeadline1.TabIndex = 0
        '
        'frmMembers
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 15)
        Me.ClientSize = New System.Drawing.Size(644, 447)
        Me.Controls.Add(Me.chkManuellVierer)
        Me.Controls.Add(Me.numAnzahlViererManuell)
        Me.Controls.Add(Me.stb)
        Me.Controls.Add(Me.btnAbort)
        Me.Controls.Add(Me.lblWrongPlayerCount)
        Me.Controls.Add(Me.btnAdd)
        Me.Controls.Add(Me.txtVierer)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtPlayers)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.lsvPlayers)
        Me.Controls.Add(Me.CtlHeadline2)
        Me.Controls.Add(Me.CtlHeadline1)
        Me.Controls.Add(Me.txtDreier)
        Me.Controls.Add(Me.lsvMembers)
        Me.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmMembers"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Teilnehmer wählen"
        CType(Me.StatusBarPanel1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numAnzahlViererManuell, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
