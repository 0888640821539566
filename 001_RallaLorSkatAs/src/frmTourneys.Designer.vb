<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTourneys
    Inherits System.Windows.Forms.Form

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        ' Mono disposes a closed MDI child twice; only the first call counts.
        If Not IsDisposed Then mInstances -= 1
        MyBase.Dispose(disposing)
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    Friend WithEvents CtlHeadline1 As RallaLor.SkatAs.ctlHeadline
    Friend WithEvents MainMenu1 As System.Windows.Forms.MainMenu

    'Hinweis:  Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmTourneys))
        Me.CtlHeadline1 = New RallaLor.SkatAs.ctlHeadline
        Me.MainMenu1 = New System.Windows.Forms.MainMenu
        Me.mnuTourney = New System.Windows.Forms.MenuItem
        Me.mnuTourneyNew = New System.Windows.Forms.MenuItem
        Me.mnuTourneyEdit = New System.Windows.Forms.MenuItem
        Me.mnuTourneyDelete = New System.Windows.Forms.MenuItem
        Me.MenuItem3 = New System.Windows.Forms.MenuItem
        Me.mnuTourneyOpen = New System.Windows.Forms.MenuItem
        Me.lsvTourney = New System.Windows.Forms.ListView
        Me.ColumnHeader1 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader6 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader7 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader8 = New System.Windows.Forms.ColumnHeader
        Me.cmTourneys = New System.Windows.Forms.ContextMenu
        Me.cmTourneyNew = New System.Windows.Forms.MenuItem
        Me.cmTourneyEdit = New System.Windows.Forms.MenuItem
        Me.cmTourneyDelete = New System.Windows.Forms.MenuItem
        Me.MenuItem1 = New System.Windows.Forms.MenuItem
        Me.cmTourneyOpen = New System.Windows.Forms.MenuItem
        Me.MenuItem2 = New System.Windows.Forms.MenuItem
        Me.cmSetDefault = New System.Windows.Forms.MenuItem
        Me.imgTourneys = New System.Windows.Forms.ImageList(Me.components)
        Me.btnDelete = New System.Windows.Forms.Button
        Me.btnNew = New System.Windows.Forms.Button
        Me.btnEdit = New System.Windows.Forms.Button
        Me.btnOpen = New System.Windows.Forms.Button
        Me.stb = New System.Windows.Forms.StatusBar
        Me.StatusBarPanel1 = New System.Windows.Forms.StatusBarPanel
        CType(Me.StatusBarPanel1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'CtlHeadline1
        '
        Me.CtlHeadline1.AccessibleRole = System.Windows.Forms.AccessibleRole.None
        Me.CtlHeadline1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CtlHeadline1.Caption = "Verfügbare Turniere"
        Me.CtlHeadline1.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CtlHeadline1.Location = New System.Drawing.Point(8, 8)
        Me.CtlHeadline1.Name = "CtlHeadline1"
        Me.CtlHeadline1.Size = New System.Drawing.Size(776, 18)
        Me.CtlHeadline1.TabIndex = 0
        '
        'MainMenu1
        '
        Me.MainMenu1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuTourney})
        '
        'mnuTourney
        '
        Me.mnuTourney.Index = 0
        Me.mnuTourney.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuTourneyNew, Me.mnuTourneyEdit, Me.mnuTourneyDelete, Me.MenuItem3, Me.mnuTourneyOpen})
        Me.mnuTourney.MergeOrder = 4
        Me.mnuTourney.Text = "&Turniere"
        '
        'mnuTourneyNew
        '
        Me.mnuTourneyNew.Index = 0
        Me.mnuTourneyNew.Text = "&Neues Turnier..."
        '
        'mnuTourneyEdit
        '
        Me.mnuTourneyEdit.Index = 1
        Me.mnuTourneyEdit.Text = "&Bearbeiten..."
        '
        'mnuTourneyDelete
        '
        Me.mnuTourneyDelete.Index = 2
        Me.mnuTourneyDelete.Text = "&Löschen"
        '
        'MenuItem3
        '
        Me.MenuItem3.Index = 3
        Me.MenuItem3.Text = "-"
        '
        'mnuTourneyOpen
        '
        Me.mnuTourneyOpen.Index = 4
        Me.mnuTourneyOpen.Text = "Turnier ö&ffnen"
        '
        'lsvTourney
        '
        Me.lsvTourney.AllowColumnReorder = True
        Me.lsvTourney.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lsvTourney.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader6, Me.ColumnHeader7, Me.ColumnHeader8})
        Me.lsvTourney.ContextMenu = Me.cmTourneys
        Me.lsvTourney.FullRowSelect = True
        Me.lsvTourney.HideSelection = False
        Me.lsvTourney.Location = New System.Drawing.Point(16, 32)
        Me.lsvTourney.Name = "lsvTourney"
        Me.lsvTourney.Size = New System.Drawing.Size(760, 464)
        Me.lsvTourney.SmallImageList = Me.imgTourneys
        Me.lsvTourney.TabIndex = 18
        Me.lsvTourney.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "Turniername"
        Me.ColumnHeader1.Width = 180
        '
        'ColumnHeader6
        '
        Me.ColumnHeader6.Text = "Bemerkung"
        Me.ColumnHeader6.Width = 315
        '
        'ColumnHeader7
        '
        Me.ColumnHeader7.Text = "Ort"
        Me.ColumnHeader7.Width = 165
        '
        'ColumnHeader8
        '
        Me.ColumnHeader8.Text = "Datum"
        Me.ColumnHeader8.Width = 80
        '
        'cmTourneys
        '
        Me.cmTourneys.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.cmTourneyNew, Me.cmTourneyEdit, Me.cmTourneyDelete, Me.MenuItem1, Me.cmTourneyOpen, Me.MenuItem2, Me.cmSetDefault})
        '
        'cmTourneyNew
        '
        Me.cmTourneyNew.Index = 0
        Me.cmTourneyNew.Text = "Neues Turnier..."
        '
        'cmTourneyEdit
        '
        Me.cmTourneyEdit.Index = 1
        Me.cmTourneyEdit.Text = "Turnier bearbeiten..."
        '
        'cmTourneyDelete
        '
        Me.cmTourneyDelete.Index = 2
        Me.cmTourneyDelete.Text = "Turnier löschen"
        '
        'MenuItem1
        '
        Me.MenuItem1.Index = 3
        Me.MenuItem1.Text = "-"
        '
        'cmTourneyOpen
        '
        Me.cmTourneyOpen.Index = 4
        Me.cmTourneyOpen.Text = "Turnier öffnen..."
        '
        'MenuItem2
        '
        Me.MenuItem2.Index = 5
        Me.MenuItem2.Text = "-"
        '
        'cmSetDefault
        '
        Me.cmSetDefault.Index = 6
        Me.cmSetDefault.Text = "Spaltenbreiten zurücksetzen"
        '
        'imgTourneys
        '
        Me.imgTourneys.ImageSize = New System.Drawing.Size(16, 16)
        Me.imgTourneys.ImageStream = CType(resources.GetObject("imgTourneys.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imgTourneys.TransparentColor = System.Drawing.Color.Transparent
        '
        'btnDelete
        '
        Me.btnDelete.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnDelete.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnDelete.Location = New System.Drawing.Point(540, 500)
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.TabIndex = 24
        Me.btnDelete.Text = "Löschen"
        '
        'btnNew
        '
        Me.btnNew.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnNew.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnNew.Location = New System.Drawing.Point(620, 500)
        Me.btnNew.Name = "btnNew"
        Me.btnNew.TabIndex = 23
        Me.btnNew.Text = "Neu"
        '
        'btnEdit
        '
        Me.btnEdit.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnEdit.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnEdit.Location = New System.Drawing.Point(700, 500)
        Me.btnEdit.Name = "btnEdit"
        Me.btnEdit.TabIndex = 22
        Me.btnEdit.Text = "Bearbeiten"
        '
        'btnOpen
        '
        Me.btnOpen.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOpen.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnOpen.Location = New System.Drawing.Point(420, 500)
        Me.btnOpen.Name = "btnOpen"
        Me.btnOpen.Size = New System.Drawing.Size(104, 23)
        Me.btnOpen.TabIndex = 25
        Me.btnOpen.Text = "Turnier öffnen"
        '
        'stb
        '
        Me.stb.Location = New System.Drawing.Point(0, 527)
        Me.stb.Name = "stb"
        Me.stb.Panels.AddRange(New System.Windows.Forms.StatusBarPanel() {Me.StatusBarPanel1})
        Me.stb.ShowPanels = True
        Me.stb.Size = New System.Drawing.Size(788, 22)
        Me.stb.SizingGrip = False
        Me.stb.TabIndex = 26
        Me.stb.Text = "StatusBar1"
        '
        'StatusBarPanel1
        '
        Me.StatusBarPanel1.AutoSize = System.Windows.Forms.StatusBarPanelAutoSize.Spring
        Me.StatusBarPanel1.Text = "StatusBarPanel1"
        Me.StatusBarPanel1.Width = 788
        '
        'frmTourneys
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 15)
        Me.ClientSize = New System.Drawing.Size(788, 549)
        Me.Controls.Add(Me.stb)
        Me.Controls.Add(Me.lsvTourney)
        Me.Controls.Add(Me.btnOpen)
        Me.Controls.Add(Me.btnDelete)
        Me.Controls.Add(Me.btnNew)
        Me.Controls.Add(Me.btnEdit)
        Me.Controls.Add(Me.CtlHeadline1)
        Me.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Menu = Me.MainMenu1
        Me.Name = "frmTourneys"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Turnierverwaltung"
        CType(Me.StatusBarPanel1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnDelete As System.Windows.Forms.Button
    Friend WithEvents btnNew As System.Windows.Forms.Button
    Friend WithEvents btnEdit As System.Windows.Forms.Button
    Friend WithEvents cmTourneys As System.Windows.Forms.ContextMenu
    Friend WithEvents imgTourneys As System.Windows.Forms.ImageList
    Friend WithEvents mnuTourney As System.Windows.Forms.MenuItem
    Friend WithEvents mnuTourneyNew As System.Windows.Forms.MenuItem
    Friend WithEvents mnuTourneyEdit As System.Windows.Forms.MenuItem
    Friend WithEvents mnuTourneyDelete As System.Windows.Forms.MenuItem
    Friend WithEvents cmTourneyNew As System.Windows.Forms.MenuItem
    Friend WithEvents cmTourneyEdit As System.Windows.Forms.MenuItem
    Friend WithEvents cmTourneyDelete As System.Windows.Forms.MenuItem
    Friend WithEvents lsvTourney As System.Windows.Forms.ListView
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents cmTourneyOpen As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem3 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuTourneyOpen As System.Windows.Forms.MenuItem
    Friend WithEvents btnOpen As System.Windows.Forms.Button
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader6 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader7 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader8 As System.Windows.Forms.ColumnHeader
    Friend WithEvents stb As System.Windows.Forms.StatusBar
    Friend WithEvents StatusBarPanel1 As System.Windows.Forms.StatusBarPanel
    Friend WithEvents MenuItem2 As System.Windows.Forms.MenuItem
    Friend WithEvents cmSetDefault As System.Windows.Forms.MenuItem
End Class
