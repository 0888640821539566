Partial Class frmTourney
    Inherits System.Windows.Forms.Form

#Region " W32 Designer "

    Friend WithEvents CtlHeadline1 As RallaLor.SkatAs.ctlHeadline
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtName As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtDate As System.Windows.Forms.TextBox
    Friend WithEvents txtLocation As System.Windows.Forms.TextBox
    Friend WithEvents txtRemark As System.Windows.Forms.TextBox
    Friend WithEvents btnMembers As System.Windows.Forms.Button
    Friend WithEvents CtlHeadline2 As RallaLor.SkatAs.ctlHeadline
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents cmbSeries As System.Windows.Forms.ComboBox
    Friend WithEvents btnNewSeries As System.Windows.Forms.Button
    Friend WithEvents lsvSeries As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader4 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader5 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader6 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader7 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader8 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader9 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader10 As System.Windows.Forms.ColumnHeader
    Friend WithEvents imgSeries As System.Windows.Forms.ImageList
    Friend WithEvents cmResults As System.Windows.Forms.ContextMenu
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem6 As System.Windows.Forms.MenuItem
    Friend WithEvents MainMenu1 As System.Windows.Forms.MainMenu
    Friend WithEvents btnPrintResults As System.Windows.Forms.Button
    Friend WithEvents MenuItem2 As System.Windows.Forms.MenuItem
    Friend WithEvents cmSetDefault As System.Windows.Forms.MenuItem

    'Das Formular überschreibt den Löschvorgang der Basisklasse um Komponenten zu bereinigen.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form - Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    Friend WithEvents mnuTourney As System.Windows.Forms.MenuItem
    Friend WithEvents mnuMembers As System.Windows.Forms.MenuItem
    Friend WithEvents mnuNewSeries As System.Windows.Forms.MenuItem
    Friend WithEvents mnuPrintResults As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem11 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem12 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuTables As System.Windows.Forms.MenuItem
    Friend WithEvents cmNewSeries As System.Windows.Forms.MenuItem
    Friend WithEvents btnTablesMan As System.Windows.Forms.Button
    Friend WithEvents cmTables As System.Windows.Forms.MenuItem
    Friend WithEvents cmTablesAuto As System.Windows.Forms.MenuItem
    Friend WithEvents cmTablesMan As System.Windows.Forms.MenuItem
    Friend WithEvents btnTablesAuto As System.Windows.Forms.Button
    Friend WithEvents mnuTablesAuto As System.Windows.Forms.MenuItem
    Friend WithEvents mnuTablesMan As System.Windows.Forms.MenuItem
    Friend WithEvents btnPrintPlaylists As System.Windows.Forms.Button
    Friend WithEvents cmPrintPlaylists As System.Windows.Forms.MenuItem
    Friend WithEvents mnuPrintPlaylists As System.Windows.Forms.MenuItem
    Friend WithEvents cmEditResults As System.Windows.Forms.MenuItem
    Friend WithEvents btnEditResults As System.Windows.Forms.Button
    Friend WithEvents mnuEditResults As System.Windows.Forms.MenuItem
    Friend WithEvents btnAddMembers As System.Windows.Forms.Button
    Friend WithEvents ttip As System.Windows.Forms.ToolTip
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim ListViewItem1 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New System.Windows.Forms.ListViewItem.ListViewSubItem() {New System.Windows.Forms.ListViewItem.ListViewSubItem(Nothing, ""), New System.Windows.Forms.ListViewItem.ListViewSubItem(Nothing, "1", System.Drawing.SystemColors.WindowText, System.Drawing.Color.White, New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))), New System.Windows.Forms.ListViewItem.ListViewSubItem(Nothing, "Anton", System.Drawing.SystemColors.WindowText, System.Drawing.Color.PaleGreen, New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))), New System.Windows.Forms.ListViewItem.ListViewSubItem(Nothing, "545", System.Drawing.SystemColors.WindowText, System.Drawing.Color.PaleGreen, New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))), New System.Windows.Forms.ListViewItem.ListViewSubItem(Nothing, "Berta", System.Drawing.SystemColors.WindowText, System.Drawing.Color.LemonChiffon, New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))), New System.Windows.Forms.ListViewItem.ListViewSubItem(Nothing, "5454", System.Drawing.SystemColors.WindowText, System.Drawing.Color.LemonChiffon, New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))), New System.Windows.Forms.ListViewItem.ListViewSubItem(Nothing, "Clara", System.Drawing.SystemColors.WindowText, System.Drawing.Color.PaleGreen, New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))), New System.Windows.Forms.ListViewItem.ListViewSubItem(Nothing, "545", System.Drawing.SystemColors.WindowText, System.Drawing.Color.PaleGreen, New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))), New System.Windows.Forms.ListViewItem.ListViewSubItem(Nothing, "Doris", System.Drawing.SystemColors.WindowText, System.Drawing.Color.LemonChiffon, New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))), New System.Windows.Forms.ListViewItem.ListViewSubItem(Nothing, "2565", System.Drawing.SystemColors.WindowText, System.Drawing.Color.LemonChiffon, New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte)))}, 0)
        Dim ListViewItem2 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem(New System.Windows.Forms.ListViewItem.ListViewSubItem() {New System.Windows.Forms.ListViewItem.ListViewSubItem(Nothing, ""), New System.Windows.Forms.ListViewItem.ListViewSubItem(Nothing, "2"), New System.Windows.Forms.ListViewItem.ListViewSubItem(Nothing, "Emil", System.Drawing.SystemColors.WindowText, System.Drawing.Color.PaleGreen, New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))), New System.Windows.Forms.ListViewItem.ListViewSubItem(Nothing, "342", System.Drawing.SystemColors.WindowText, System.Drawing.Color.PaleGreen, New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))), New System.Windows.Forms.ListViewItem.ListViewSubItem(Nothing, "Franz", System.Drawing.SystemColors.WindowText, System.Drawing.Color.LemonChiffon, New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))), New System.Windows.Forms.ListViewItem.ListViewSubItem(Nothing, "646", System.Drawing.SystemColors.WindowText, System.Drawing.Color.LemonChiffon, New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))), New System.Windows.Forms.ListViewItem.ListViewSubItem(Nothing, "Gustav", System.Drawing.SystemColors.WindowText, System.Drawing.Color.PaleGreen, New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))), New System.Windows.Forms.ListViewItem.ListViewSubItem(Nothing, "545", System.Drawing.SystemColors.WindowText, System.Drawing.Color.PaleGreen, New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte)))}, 1)
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmTourney))
        Me.CtlHeadline1 = New RallaLor.SkatAs.ctlHeadline
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtName = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.txtDate = New System.Windows.Forms.TextBox
        Me.txtLocation = New System.Windows.Forms.TextBox
        Me.txtRemark = New System.Windows.Forms.TextBox
        Me.btnMembers = New System.Windows.Forms.Button
        Me.CtlHeadline2 = New RallaLor.SkatAs.ctlHeadline
        Me.Label5 = New System.Windows.Forms.Label
        Me.cmbSeries = New System.Windows.Forms.ComboBox
        Me.btnNewSeries = New System.Windows.Forms.Button
        Me.btnTablesMan = New System.Windows.Forms.Button
        Me.btnPrintPlaylists = New System.Windows.Forms.Button
        Me.lsvSeries = New System.Windows.Forms.ListView
        Me.ColumnHeader10 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader1 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader2 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader3 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader4 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader5 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader6 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader7 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader8 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader9 = New System.Windows.Forms.ColumnHeader
        Me.cmResults = New System.Windows.Forms.ContextMenu
        Me.cmEditResults = New System.Windows.Forms.MenuItem
        Me.MenuItem1 = New System.Windows.Forms.MenuItem
        Me.cmTables = New System.Windows.Forms.MenuItem
        Me.cmTablesAuto = New System.Windows.Forms.MenuItem
        Me.cmTablesMan = New System.Windows.Forms.MenuItem
        Me.cmPrintPlaylists = New System.Windows.Forms.MenuItem
        Me.MenuItem6 = New System.Windows.Forms.MenuItem
        Me.cmNewSeries = New System.Windows.Forms.MenuItem
        Me.MenuItem2 = New System.Windows.Forms.MenuItem
        Me.cmSetDefault = New System.Windows.Forms.MenuItem
        Me.imgSeries = New System.Windows.Forms.ImageList(Me.components)
        Me.btnEditResults = New System.Windows.Forms.Button
        Me.btnTablesAuto = New System.Windows.Forms.Button
        Me.MainMenu1 = New System.Windows.Forms.MainMenu(Me.components)
        Me.mnuTourney = New System.Windows.Forms.MenuItem
        Me.mnuMembers = New System.Windows.Forms.MenuItem
        Me.mnuTables = New System.Windows.Forms.MenuItem
        Me.mnuTablesAuto = New System.Windows.Forms.MenuItem
        Me.mnuTablesMan = New System.Windows.Forms.MenuItem
        Me.MenuItem11 = New System.Windows.Forms.MenuItem
        Me.mnuEditResults = New System.Windows.Forms.MenuItem
        Me.mnuNewSeries = New System.Windows.Forms.MenuItem
        Me.MenuItem12 = New System.Windows.Forms.MenuItem
        Me.mnuPrintPlaylists = New System.Windows.Forms.MenuItem
        Me.mnuPrintResults = New System.Windows.Forms.MenuItem
        Me.btnPrintResults = New System.Windows.Forms.Button
        Me.btnAddMembers = New System.Windows.Forms.Button
        Me.ttip = New System.Windows.Forms.ToolTip(Me.components)
        Me.SuspendLayout()
        '
        'CtlHeadline1
        '
        Me.CtlHeadline1.AccessibleRole = System.Windows.Forms.AccessibleRole.None
        Me.CtlHeadline1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CtlHeadline1.Caption = "Turnierdaten"
        Me.CtlHeadline1.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CtlHeadline1.Location = New System.Drawing.Point(8, 8)
        Me.CtlHeadline1.Name = "CtlHeadline1"
        Me.CtlHeadline1.Size = New System.Drawing.Size(776, 14)
        Me.CtlHeadline1.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(16, 24)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(40, 16)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Name:"
        '
        'txtName
        '
        Me.txtName.Location = New System.Drawing.Point(16, 40)
        Me.txtName.Name = "txtName"
        Me.txtName.ReadOnly = True
        Me.txtName.Size = New System.Drawing.Size(168, 22)
        Me.txtName.TabIndex = 2
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(200, 24)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(72, 16)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Bemerkung:"
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(528, 24)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(32, 16)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "Ort:"
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(704, 24)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(48, 16)
        Me.Label4.TabIndex = 5
        Me.Label4.Text = "Datum:"
        '
        'txtDate
        '
        Me.txtDate.Location = New System.Drawing.Point(704, 40)
        Me.txtDate.Name = "txtDate"
        Me.txtDate.ReadOnly = True
        Me.txtDate.Size = New System.Drawing.Size(72, 22)
        Me.txtDate.TabIndex = 6
        '
        'txtLocation
        '
        Me.txtLocation.Location = New System.Drawing.Point(528, 40)
        Me.txtLocation.Name = "txtLocation"
        Me.txtLocation.ReadOnly = True
        Me.txtLocation.Size = New System.Drawing.Size(160, 22)
        Me.txtLocation.TabIndex = 7
        '
        'txtRemark
        '
        Me.txtRemark.Location = New System.Drawing.Point(200, 40)
        Me.txtRemark.Name = "txtRemark"
        Me.txtRemark.ReadOnly = True
        Me.txtRemark.Size = New System.Drawing.Size(312, 22)
        Me.txtRemark.TabIndex = 8
        '
        'btnMembers
        '
        Me.btnMembers.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnMembers.Location = New System.Drawing.Point(16, 72)
        Me.btnMembers.Name = "btnMembers"
        Me.btnMembers.Size = New System.Drawing.Size(88, 23)
        Me.btnMembers.TabIndex = 9
        Me.btnMembers.Text = "Teilnehmer"
        '
        'CtlHeadline2
        '
        Me.CtlHeadline2.AccessibleRole = System.Windows.Forms.AccessibleRole.None
        Me.CtlHeadline2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CtlHeadline2.Caption = "Spieldaten"
        Me.CtlHeadline2.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CtlHeadline2.Location = New System.Drawing.Point(8, 112)
        Me.CtlHeadline2.Name = "CtlHeadline2"
        Me.CtlHeadline2.Size = New System.Drawing.Size(776, 14)
        Me.CtlHeadline2.TabIndex = 10
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(16, 128)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(40, 16)
        Me.Label5.TabIndex = 11
        Me.Label5.Text = "Serie:"
        '
        'cmbSeries
        '
        Me.cmbSeries.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSeries.Items.AddRange(New Object() {"1", "2"})
        Me.cmbSeries.Location = New System.Drawing.Point(16, 144)
        Me.cmbSeries.Name = "cmbSeries"
        Me.cmbSeries.Size = New System.Drawing.Size(56, 22)
        Me.cmbSeries.TabIndex = 12
        '
        'btnNewSeries
        '
        Me.btnNewSeries.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnNewSeries.Location = New System.Drawing.Point(88, 144)
        Me.btnNewSeries.Name = "btnNewSeries"
        Me.btnNewSeries.Size = New System.Drawing.Size(80, 23)
        Me.btnNewSeries.TabIndex = 13
        Me.btnNewSeries.Text = "Neue Serie"
        '
        'btnTablesMan
        '
        Me.btnTablesMan.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnTablesMan.Location = New System.Drawing.Point(184, 144)
        Me.btnTablesMan.Name = "btnTablesMan"
        Me.btnTablesMan.Size = New System.Drawing.Size(112, 23)
        Me.btnTablesMan.TabIndex = 14
        Me.btnTablesMan.Text = "Tischzuordnung"
        '
        'btnPrintPlaylists
        '
        Me.btnPrintPlaylists.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnPrintPlaylists.Location = New System.Drawing.Point(464, 144)
        Me.btnPrintPlaylists.Name = "btnPrintPlaylists"
        Me.btnPrintPlaylists.Size = New System.Drawing.Size(128, 23)
        Me.btnPrintPlaylists.TabIndex = 15
        Me.btnPrintPlaylists.Text = "Spiellisten drucken"
        '
        'lsvSeries
        '
        Me.lsvSeries.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lsvSeries.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader10, Me.ColumnHeader1, Me.ColumnHeader2, Me.ColumnHeader3, Me.ColumnHeader4, Me.ColumnHeader5, Me.ColumnHeader6, Me.ColumnHeader7, Me.ColumnHeader8, Me.ColumnHeader9})
        Me.lsvSeries.ContextMenu = Me.cmResults
        Me.lsvSeries.FullRowSelect = True
        Me.lsvSeries.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.lsvSeries.HideSelection = False
        ListViewItem1.StateImageIndex = 0
        ListViewItem1.UseItemStyleForSubItems = False
        ListViewItem2.StateImageIndex = 0
        ListViewItem2.UseItemStyleForSubItems = False
        Me.lsvSeries.Items.AddRange(New System.Windows.Forms.ListViewItem() {ListViewItem1, ListViewItem2})
        Me.lsvSeries.Location = New System.Drawing.Point(16, 176)
        Me.lsvSeries.Name = "lsvSeries"
        Me.lsvSeries.Size = New System.Drawing.Size(760, 336)
        Me.lsvSeries.SmallImageList = Me.imgSeries
        Me.lsvSeries.TabIndex = 16
        Me.lsvSeries.UseCompatibleStateImageBehavior = False
        Me.lsvSeries.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader10
        '
        Me.ColumnHeader10.Text = ""
        Me.ColumnHeader10.Width = 20
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "Tisch"
        Me.ColumnHeader1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColumnHeader1.Width = 40
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "Schreiber"
        Me.ColumnHeader2.Width = 117
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "Punkte"
        Me.ColumnHeader3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColumnHeader3.Width = 53
        '
        'ColumnHeader4
        '
        Me.ColumnHeader4.Text = "Spieler 2"
        Me.ColumnHeader4.Width = 117
        '
        'ColumnHeader5
        '
        Me.ColumnHeader5.Text = "Punkte"
        Me.ColumnHeader5.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColumnHeader5.Width = 53
        '
        'ColumnHeader6
        '
        Me.ColumnHeader6.Text = "Spieler 3"
        Me.ColumnHeader6.Width = 117
        '
        'ColumnHeader7
        '
        Me.ColumnHeader7.Text = "Punkte"
        Me.ColumnHeader7.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColumnHeader7.Width = 53
        '
        'ColumnHeader8
        '
        Me.ColumnHeader8.Text = "Spieler 4"
        Me.ColumnHeader8.Width = 117
        '
        'ColumnHeader9
        '
        Me.ColumnHeader9.Text = "Punkte"
        Me.ColumnHeader9.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColumnHeader9.Width = 53
        '
        'cmResults
        '
        Me.cmResults.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.cmEditResults, Me.MenuItem1, Me.cmTables, Me.cmPrintPlaylists, Me.MenuItem6, Me.cmNewSeries, Me.MenuItem2, Me.cmSetDefault})
        '
        'cmEditResults
        '
        Me.cmEditResults.Index = 0
        Me.cmEditResults.Text = "Ergebnisse eingeben..."
        '
        'MenuItem1
        '
        Me.MenuItem1.Index = 1
        Me.MenuItem1.Text = "-"
        '
        'cmTables
        '
        Me.cmTables.Index = 2
        Me.cmTables.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.cmTablesAuto, Me.cmTablesMan})
        Me.cmTables.Text = "Tische zuordnen"
        '
        'cmTablesAuto
        '
        Me.cmTablesAuto.Index = 0
        Me.cmTablesAuto.Text = "Automatisch"
        '
        'cmTablesMan
        '
        Me.cmTablesMan.Index = 1
        Me.cmTablesMan.Text = "Manuell..."
        '
        'cmPrintPlaylists
        '
        Me.cmPrintPlaylists.Index = 3
        Me.cmPrintPlaylists.Text = "Spiellisten drucken..."
        '
        'MenuItem6
        '
        Me.MenuItem6.Index = 4
        Me.MenuItem6.Text = "-"
        '
        'cmNewSeries
        '
        Me.cmNewSeries.Index = 5
        Me.cmNewSeries.Text = "Neue Serie"
        '
        'MenuItem2
        '
        Me.MenuItem2.Index = 6
        Me.MenuItem2.Text = "-"
        '
        'cmSetDefault
        '
        Me.cmSetDefault.Index = 7
        Me.cmSetDefault.Text = "Spaltenbreiten zurücksetzen"
        '
        'imgSeries
        '
        Me.imgSeries.ImageStream = CType(resources.GetObject("imgSeries.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imgSeries.TransparentColor = System.Drawing.Color.Transparent
        Me.imgSeries.Images.SetKeyName(0, "")
        Me.imgSeries.Images.SetKeyName(1, "")
        '
        'btnEditResults
        '
        Me.btnEditResults.Anchor = (System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right)
        Me.btnEditResults.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnEditResults.Location = New System.Drawing.Point(648, 520)
        Me.btnEditResults.Name = "btnEditResults"
        Me.btnEditResults.Size = New System.Drawing.Size(128, 23)
        Me.btnEditResults.TabIndex = 17
        Me.btnEditResults.Text = "Ergebnis eingeben"
        '
        'btnTablesAuto
        '
        Me.btnTablesAuto.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnTablesAuto.Location = New System.Drawing.Point(304, 144)
        Me.btnTablesAuto.Name = "btnTablesAuto"
        Me.btnTablesAuto.Size = New System.Drawing.Size(144, 23)
        Me.btnTablesAuto.TabIndex = 18
        Me.btnTablesAuto.Text = "Automatisch zuordnen"
        '
        'MainMenu1
        '
        Me.MainMenu1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuTourney})
        '
        'mnuTourney
        '
        Me.mnuTourney.Index = 0
        Me.mnuTourney.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuMembers, Me.mnuTables, Me.MenuItem11, Me.mnuEditResults, Me.mnuNewSeries, Me.MenuItem12, Me.mnuPrintPlaylists, Me.mnuPrintResults})
        Me.mnuTourney.MergeOrder = 4
        Me.mnuTourney.Text = "Turnier"
        '
        'mnuMembers
        '
        Me.mnuMembers.Index = 0
        Me.mnuMembers.Text = "Teilnehmer wählen..."
        '
        'mnuTables
        '
        Me.mnuTables.Index = 1
        Me.mnuTables.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuTablesAuto, Me.mnuTablesMan})
        Me.mnuTables.Text = "Tische zuordnen"
        '
        'mnuTablesAuto
        '
        Me.mnuTablesAuto.Index = 0
        Me.mnuTablesAuto.Text = "Automatisch"
        '
        'mnuTablesMan
        '
        Me.mnuTablesMan.Index = 1
        Me.mnuTablesMan.Text = "Manuell..."
        '
        'MenuItem11
        '
        Me.MenuItem11.Index = 2
        Me.MenuItem11.Text = "-"
        '
        'mnuEditResults
        '
        Me.mnuEditResults.Index = 3
        Me.mnuEditResults.Text = "Ergebnisse eingeben..."
        '
        'mnuNewSeries
        '
        Me.mnuNewSeries.Index = 4
        Me.mnuNewSeries.Text = "Neue Serie"
        '
        'MenuItem12
        '
        Me.MenuItem12.Index = 5
        Me.MenuItem12.Text = "-"
        '
        'mnuPrintPlaylists
        '
        Me.mnuPrintPlaylists.Index = 6
        Me.mnuPrintPlaylists.Text = "Spiellisten drucken..."
        '
        'mnuPrintResults
        '
        Me.mnuPrintResults.Index = 7
        Me.mnuPrintResults.Text = "Ergebnisse drucken..."
        '
        'btnPrintResults
        '
        Me.btnPrintResults.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnPrintResults.Location = New System.Drawing.Point(600, 144)
        Me.btnPrintResults.Name = "btnPrintResults"
        Me.btnPrintResults.Size = New System.Drawing.Size(128, 23)
        Me.btnPrintResults.TabIndex = 19
        Me.btnPrintResults.Text = "Ergebnisse drucken"
        '
        'btnAddMembers
        '
        Me.btnAddMembers.Enabled = False
        Me.btnAddMembers.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnAddMembers.Location = New System.Drawing.Point(112, 72)
        Me.btnAddMembers.Name = "btnAddMembers"
        Me.btnAddMembers.Size = New System.Drawing.Size(128, 23)
        Me.btnAddMembers.TabIndex = 20
        Me.btnAddMembers.Text = "Spieler nachmelden"
        Me.btnAddMembers.Visible = False
        '
        'frmTourney
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 15)
        Me.ClientSize = New System.Drawing.Size(788, 569)
        Me.Controls.Add(Me.btnAddMembers)
        Me.Controls.Add(Me.btnPrintResults)
        Me.Controls.Add(Me.btnTablesAuto)
        Me.Controls.Add(Me.btnEditResults)
        Me.Controls.Add(Me.lsvSeries)
        Me.Controls.Add(Me.btnPrintPlaylists)
        Me.Controls.Add(Me.btnTablesMan)
        Me.Controls.Add(Me.btnNewSeries)
        Me.Controls.Add(Me.cmbSeries)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.CtlHeadline2)
        Me.Controls.Add(Me.btnMembers)
        Me.Controls.Add(Me.txtRemark)
        Me.Controls.Add(Me.txtLocation)
        Me.Controls.Add(Me.txtDate)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtName)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.CtlHeadline1)
        Me.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Menu = Me.MainMenu1
        Me.Name = "frmTourney"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Turnier"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

#End Region

End Class
