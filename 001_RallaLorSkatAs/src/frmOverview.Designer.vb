<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmOverview
    Inherits System.Windows.Forms.Form

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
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
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmOverview))
        Me.pnlLeft = New System.Windows.Forms.Panel
        Me.pnlSeries = New System.Windows.Forms.Panel
        Me.trvShow = New System.Windows.Forms.TreeView
        Me.cmTrv = New System.Windows.Forms.ContextMenu
        Me.cmTrvPrint = New System.Windows.Forms.MenuItem
        Me.imgList = New System.Windows.Forms.ImageList(Me.components)
        Me.Label2 = New System.Windows.Forms.Label
        Me.SplitterH = New System.Windows.Forms.Splitter
        Me.pnlTourneys = New System.Windows.Forms.Panel
        Me.lsvTourney = New System.Windows.Forms.ListView
        Me.ColumnHeader1 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader2 = New System.Windows.Forms.ColumnHeader
        Me.cmTourney = New System.Windows.Forms.ContextMenu
        Me.cmTourneySetDefault = New System.Windows.Forms.MenuItem
        Me.Label1 = New System.Windows.Forms.Label
        Me.SplitterV = New System.Windows.Forms.Splitter
        Me.pnlResults = New System.Windows.Forms.Panel
        Me.txtTable = New System.Windows.Forms.TextBox
        Me.txtSeries = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.btnPrint = New System.Windows.Forms.Button
        Me.lsvResults = New System.Windows.Forms.ListView
        Me.ColumnHeader3 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader13 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader4 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader5 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader6 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader7 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader8 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader9 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader10 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader11 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader12 = New System.Windows.Forms.ColumnHeader
        Me.cmResults = New System.Windows.Forms.ContextMenu
        Me.cmResultsSetDefault = New System.Windows.Forms.MenuItem
        Me.Label3 = New System.Windows.Forms.Label
        Me.MainMenu1 = New System.Windows.Forms.MainMenu
        Me.mnuOverview = New System.Windows.Forms.MenuItem
        Me.mnuOverviewOrderWindows = New System.Windows.Forms.MenuItem
        Me.pnlLeft.SuspendLayout()
        Me.pnlSeries.SuspendLayout()
        Me.pnlTourneys.SuspendLayout()
        Me.pnlResults.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlLeft
        '
        Me.pnlLeft.Controls.Add(Me.pnlSeries)
        Me.pnlLeft.Controls.Add(Me.SplitterH)
        Me.pnlLeft.Controls.Add(Me.pnlTourneys)
        Me.pnlLeft.Dock = System.Windows.Forms.DockStyle.Left
        Me.pnlLeft.Location = New System.Drawing.Point(0, 0)
        Me.pnlLeft.Name = "pnlLeft"
        Me.pnlLeft.Size = New System.Drawing.Size(208, 549)
        Me.pnlLeft.TabIndex = 0
        '
        'pnlSeries
        '
        Me.pnlSeries.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnlSeries.Controls.Add(Me.trvShow)
        Me.pnlSeries.Controls.Add(Me.Label2)
        Me.pnlSeries.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlSeries.Location = New System.Drawing.Point(0, 236)
        Me.pnlSeries.Name = "pnlSeries"
        Me.pnlSeries.Size = New System.Drawing.Size(208, 313)
        Me.pnlSeries.TabIndex = 2
        '
        'trvShow
        '
        Me.trvShow.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.trvShow.ContextMenu = Me.cmTrv
        Me.trvShow.HideSelection = False
        Me.trvShow.ImageList = Me.imgList
        Me.trvShow.Location = New System.Drawing.Point(8, 24)
        Me.trvShow.Name = "trvShow"
        Me.trvShow.Nodes.AddRange(New System.Windows.Forms.TreeNode() {New System.Windows.Forms.TreeNode("Gesamt", New System.Windows.Forms.TreeNode() {New System.Windows.Forms.TreeNode("Serie 1", New System.Windows.Forms.TreeNode() {New System.Windows.Forms.TreeNode("Tisch 1"), New System.Windows.Forms.TreeNode("Tisch 2")}), New System.Windows.Forms.TreeNode("Serie 2", New System.Windows.Forms.TreeNode() {New System.Windows.Forms.TreeNode("Tisch 1"), New System.Windows.Forms.TreeNode("Tisch 2")}), New System.Windows.Forms.TreeNode("Serie 3"), New System.Windows.Forms.TreeNode("Spieler", New System.Windows.Forms.TreeNode() {New System.Windows.Forms.TreeNode("Name1"), New System.Windows.Forms.TreeNode("Name2")})})})
        Me.trvShow.ShowRootLines = False
        Me.trvShow.Size = New System.Drawing.Size(192, 276)
        Me.trvShow.TabIndex = 1
        '
        'cmTrv
        '
        Me.cmTrv.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.cmTrvPrint})
        '
        'cmTrvPrint
        '
        Me.cmTrvPrint.Index = 0
        Me.cmTrvPrint.Text = "Drucken"
        '
        'imgList
        '
        Me.imgList.ImageSize = New System.Drawing.Size(16, 16)
        Me.imgList.ImageStream = CType(resources.GetObject("imgList.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imgList.TransparentColor = System.Drawing.Color.Transparent
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(8, 8)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(100, 16)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "Anzeigen:"
        '
        'SplitterH
        '
        Me.SplitterH.Dock = System.Windows.Forms.DockStyle.Top
        Me.SplitterH.Location = New System.Drawing.Point(0, 232)
        Me.SplitterH.MinExtra = 100
        Me.SplitterH.MinSize = 100
        Me.SplitterH.Name = "SplitterH"
        Me.SplitterH.Size = New System.Drawing.Size(208, 4)
        Me.SplitterH.TabIndex = 1
        Me.SplitterH.TabStop = False
        '
        'pnlTourneys
        '
        Me.pnlTourneys.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnlTourneys.Controls.Add(Me.lsvTourney)
        Me.pnlTourneys.Controls.Add(Me.Label1)
        Me.pnlTourneys.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlTourneys.Location = New System.Drawing.Point(0, 0)
        Me.pnlTourneys.Name = "pnlTourneys"
        Me.pnlTourneys.Size = New System.Drawing.Size(208, 232)
        Me.pnlTourneys.TabIndex = 0
        '
        'lsvTourney
        '
        Me.lsvTourney.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lsvTourney.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2})
        Me.lsvTourney.ContextMenu = Me.cmTourney
        Me.lsvTourney.FullRowSelect = True
        Me.lsvTourney.HideSelection = False
        Me.lsvTourney.Location = New System.Drawing.Point(8, 26)
        Me.lsvTourney.MultiSelect = False
        Me.lsvTourney.Name = "lsvTourney"
        Me.lsvTourney.Size = New System.Drawing.Size(192, 196)
        Me.lsvTourney.SmallImageList = Me.imgList
        Me.lsvTourney.TabIndex = 1
        Me.lsvTourney.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "Name"
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "Datum"
        Me.ColumnHeader2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'cmTourney
        '
        Me.cmTourney.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.cmTourneySetDefault})
        '
        'cmTourneySetDefault
        '
        Me.cmTourneySetDefault.Index = 0
        Me.cmTourneySetDefault.Text = "Spaltenbreiten zurücksetzen"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(8, 8)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(100, 16)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Turniere:"
        '
        'SplitterV
        '
        Me.SplitterV.Location = New System.Drawing.Point(208, 0)
        Me.SplitterV.MinExtra = 150
        Me.SplitterV.MinSize = 150
        Me.SplitterV.Name = "SplitterV"
        Me.SplitterV.Size = New System.Drawing.Size(4, 549)
        Me.SplitterV.TabIndex = 1
        Me.SplitterV.TabStop = False
        '
        'pnlResults
        '
        Me.pnlResults.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnlResults.Controls.Add(Me.txtTable)
        Me.pnlResults.Controls.Add(Me.txtSeries)
        Me.pnlResults.Controls.Add(Me.Label5)
        Me.pnlResults.Controls.Add(Me.Label4)
        Me.pnlResults.Controls.Add(Me.btnPrint)
        Me.pnlResults.Controls.Add(Me.lsvResults)
        Me.pnlResults.Controls.Add(Me.Label3)
        Me.pnlResults.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlResults.Location = New System.Drawing.Point(212, 0)
        Me.pnlResults.Name = "pnlResults"
        Me.pnlResults.Size = New System.Drawing.Size(576, 549)
        Me.pnlResults.TabIndex = 2
        '
        'txtTable
        '
        Me.txtTable.Location = New System.Drawing.Point(136, 5)
        Me.txtTable.Name = "txtTable"
        Me.txtTable.ReadOnly = True
        Me.txtTable.Size = New System.Drawing.Size(32, 22)
        Me.txtTable.TabIndex = 6
        Me.txtTable.Text = ""
        Me.txtTable.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtSeries
        '
        Me.txtSeries.Location = New System.Drawing.Point(48, 5)
        Me.txtSeries.Name = "txtSeries"
        Me.txtSeries.ReadOnly = True
        Me.txtSeries.Size = New System.Drawing.Size(32, 22)
        Me.txtSeries.TabIndex = 5
        Me.txtSeries.Text = ""
        Me.txtSeries.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(96, 8)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(40, 16)
        Me.Label5.TabIndex = 4
        Me.Label5.Text = "Tisch:"
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(8, 8)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(40, 16)
        Me.Label4.TabIndex = 3
        Me.Label4.Text = "Serie:"
        '
        'btnPrint
        '
        Me.btnPrint.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnPrint.Enabled = False
        Me.btnPrint.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnPrint.Location = New System.Drawing.Point(488, 518)
        Me.btnPrint.Name = "btnPrint"
        Me.btnPrint.TabIndex = 2
        Me.btnPrint.Text = "Drucken"
        '
        'lsvResults
        '
        Me.lsvResults.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lsvResults.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader3, Me.ColumnHeader13, Me.ColumnHeader4, Me.ColumnHeader5, Me.ColumnHeader6, Me.ColumnHeader7, Me.ColumnHeader8, Me.ColumnHeader9, Me.ColumnHeader10, Me.ColumnHeader11, Me.ColumnHeader12})
        Me.lsvResults.ContextMenu = Me.cmResults
        Me.lsvResults.HideSelection = False
        Me.lsvResults.LargeImageList = Me.imgList
        Me.lsvResults.Location = New System.Drawing.Point(8, 48)
        Me.lsvResults.Name = "lsvResults"
        Me.lsvResults.Size = New System.Drawing.Size(558, 464)
        Me.lsvResults.TabIndex = 1
        Me.lsvResults.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "dummy"
        Me.ColumnHeader3.Width = 0
        '
        'ColumnHeader13
        '
        Me.ColumnHeader13.Text = "Platz"
        Me.ColumnHeader13.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'ColumnHeader4
        '
        Me.ColumnHeader4.Text = "Name"
        '
        'ColumnHeader5
        '
        Me.ColumnHeader5.Text = "Vorname"
        '
        'ColumnHeader6
        '
        Me.ColumnHeader6.Text = "Tisch"
        Me.ColumnHeader6.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'ColumnHeader7
        '
        Me.ColumnHeader7.Text = "Pos."
        Me.ColumnHeader7.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'ColumnHeader8
        '
        Me.ColumnHeader8.Text = "Gew."
        Me.ColumnHeader8.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'ColumnHeader9
        '
        Me.ColumnHeader9.Text = "Verl."
        Me.ColumnHeader9.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'ColumnHeader10
        '
        Me.ColumnHeader10.Text = "Punkte"
        Me.ColumnHeader10.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'ColumnHeader11
        '
        Me.ColumnHeader11.Text = "Ergebnis"
        Me.ColumnHeader11.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'ColumnHeader12
        '
        Me.ColumnHeader12.Text = "Schreiber"
        '
        'cmResults
        '
        Me.cmResults.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.cmResultsSetDefault})
        '
        'cmResultsSetDefault
        '
        Me.cmResultsSetDefault.Index = 0
        Me.cmResultsSetDefault.Text = "Spaltenbreiten zurücksetzen"
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(8, 32)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(100, 16)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "Ergebnisse:"
        '
        'MainMenu1
        '
        Me.MainMenu1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuOverview})
        '
        'mnuOverview
        '
        Me.mnuOverview.Index = 0
        Me.mnuOverview.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuOverviewOrderWindows})
        Me.mnuOverview.MergeOrder = 4
        Me.mnuOverview.Text = "Übersicht"
        '
        'mnuOverviewOrderWindows
        '
        Me.mnuOverviewOrderWindows.Index = 0
        Me.mnuOverviewOrderWindows.Text = "Fenster anordnen"
        '
        'frmOverview
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 15)
        Me.ClientSize = New System.Drawing.Size(788, 549)
        Me.Controls.Add(Me.pnlResults)
        Me.Controls.Add(Me.SplitterV)
        Me.Controls.Add(Me.pnlLeft)
        Me.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Menu = Me.MainMenu1
        Me.Name = "frmOverview"
        Me.ShowInTaskbar = False
        Me.Text = "Übersicht"
        Me.pnlLeft.ResumeLayout(False)
        Me.pnlSeries.ResumeLayout(False)
        Me.pnlTourneys.ResumeLayout(False)
        Me.pnlResults.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnlLeft As System.Windows.Forms.Panel
    Friend WithEvents SplitterV As System.Windows.Forms.Splitter
    Friend WithEvents pnlResults As System.Windows.Forms.Panel
    Friend WithEvents pnlTourneys As System.Windows.Forms.Panel
    Friend WithEvents SplitterH As System.Windows.Forms.Splitter
    Friend WithEvents pnlSeries As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents MainMenu1 As System.Windows.Forms.MainMenu
    Friend WithEvents mnuOverview As System.Windows.Forms.MenuItem
    Friend WithEvents mnuOverviewOrderWindows As System.Windows.Forms.MenuItem
    Friend WithEvents imgList As System.Windows.Forms.ImageList
    Friend WithEvents trvShow As System.Windows.Forms.TreeView
    Friend WithEvents lsvTourney As System.Windows.Forms.ListView
    Friend WithEvents lsvResults As System.Windows.Forms.ListView
    Friend WithEvents cmTrv As System.Windows.Forms.ContextMenu
    Friend WithEvents btnPrint As System.Windows.Forms.Button
    Friend WithEvents cmTrvPrint As System.Windows.Forms.MenuItem
    Friend WithEvents cmTourney As System.Windows.Forms.ContextMenu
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
    Friend WithEvents ColumnHeader11 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader12 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader13 As System.Windows.Forms.ColumnHeader
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtSeries As System.Windows.Forms.TextBox
    Friend WithEvents txtTable As System.Windows.Forms.TextBox
    Friend WithEvents cmTourneySetDefault As System.Windows.Forms.MenuItem
    Friend WithEvents cmResults As System.Windows.Forms.ContextMenu
    Friend WithEvents cmResultsSetDefault As System.Windows.Forms.MenuItem
End Class
