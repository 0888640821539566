Partial Class frmOptions
    Inherits System.Windows.Forms.Form

#Region " Vom Windows Form Designer generierter Code "

    'Die Form überschreibt den Löschvorgang der Basisklasse, um Komponenten zu bereinigen.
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
    Friend WithEvents btnAbort As System.Windows.Forms.Button
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents ColorDia As System.Windows.Forms.ColorDialog
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents btnColorStandard As System.Windows.Forms.Button
    Friend WithEvents chkSaveWindowSize As System.Windows.Forms.CheckBox
    Friend WithEvents CtlHeadline2 As RallaLor.SkatAs.ctlHeadline
    Friend WithEvents chkSaveColumnWidth As System.Windows.Forms.CheckBox
    Friend WithEvents color1 As System.Windows.Forms.PictureBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents CtlHeadline1 As RallaLor.SkatAs.ctlHeadline
    Friend WithEvents color2 As System.Windows.Forms.PictureBox
    Friend WithEvents txtFreeText As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents CtlHeadline3 As RallaLor.SkatAs.ctlHeadline
    Friend WithEvents CtlHeadline4 As RallaLor.SkatAs.ctlHeadline
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtTemplateTable As System.Windows.Forms.TextBox
    Friend WithEvents txtTemplateSeries As System.Windows.Forms.TextBox
    Friend WithEvents txtTemplatePlayers As System.Windows.Forms.TextBox
    Friend WithEvents btnBrowsePlayers As System.Windows.Forms.Button
    Friend WithEvents btnBrowseSeries As System.Windows.Forms.Button
    Friend WithEvents btnBrowseTable As System.Windows.Forms.Button
    Friend WithEvents txtTemplateTourney As System.Windows.Forms.TextBox
    Friend WithEvents btnBrowseTourney As System.Windows.Forms.Button
    Friend WithEvents chkShowPDF As System.Windows.Forms.CheckBox
    Friend WithEvents CtlHeadline5 As RallaLor.SkatAs.ctlHeadline
    Friend WithEvents chkDebug As System.Windows.Forms.CheckBox
    Friend WithEvents CtlHeadline6 As RallaLor.SkatAs.ctlHeadline
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents chkTableAssignByPoints As System.Windows.Forms.CheckBox
    Friend WithEvents CtlHeadline7 As RallaLor.SkatAs.ctlHeadline
    Friend WithEvents chkTabEnter As System.Windows.Forms.CheckBox
    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.btnAbort = New System.Windows.Forms.Button
        Me.btnOK = New System.Windows.Forms.Button
        Me.ColorDia = New System.Windows.Forms.ColorDialog
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.chkDebug = New System.Windows.Forms.CheckBox
        Me.btnColorStandard = New System.Windows.Forms.Button
        Me.chkSaveWindowSize = New System.Windows.Forms.CheckBox
        Me.CtlHeadline2 = New RallaLor.SkatAs.ctlHeadline
        Me.chkSaveColumnWidth = New System.Windows.Forms.CheckBox
        Me.color1 = New System.Windows.Forms.PictureBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.CtlHeadline1 = New RallaLor.SkatAs.ctlHeadline
        Me.color2 = New System.Windows.Forms.PictureBox
        Me.CtlHeadline5 = New RallaLor.SkatAs.ctlHeadline
        Me.CtlHeadline6 = New RallaLor.SkatAs.ctlHeadline
        Me.chkTabEnter = New System.Windows.Forms.CheckBox
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.btnBrowsePlayers = New System.Windows.Forms.Button
        Me.txtTemplateTable = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.txtTemplateSeries = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.txtTemplateTourney = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.txtTemplatePlayers = New System.Windows.Forms.TextBox
        Me.chkShowPDF = New System.Windows.Forms.CheckBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.txtFreeText = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.CtlHeadline3 = New RallaLor.SkatAs.ctlHeadline
        Me.CtlHeadline4 = New RallaLor.SkatAs.ctlHeadline
        Me.btnBrowseTourney = New System.Windows.Forms.Button
        Me.btnBrowseSeries = New System.Windows.Forms.Button
        Me.btnBrowseTable = New System.Windows.Forms.Button
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.TabPage3 = New System.Windows.Forms.TabPage
        Me.CtlHeadline7 = New RallaLor.SkatAs.ctlHeadline
        Me.chkTableAssignByPoints = New System.Windows.Forms.CheckBox
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        CType(Me.color1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.color2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage2.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnAbort
        '
        Me.btnAbort.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAbort.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnAbort.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnAbort.Location = New System.Drawing.Point(533, 370)
        Me.btnAbort.Name = "btnAbort"
        Me.btnAbort.Size = New System.Drawing.Size(75, 23)
        Me.btnAbort.TabIndex = 0
        Me.btnAbort.Text = "Abbrechen"
        '
        'btnOK
        '
        Me.btnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOK.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnOK.Location = New System.Drawing.Point(448, 370)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 23)
        Me.btnOK.TabIndex = 1
        Me.btnOK.Text = "OK"
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Location = New System.Drawing.Point(8, 8)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(600, 352)
        Me.TabControl1.TabIndex = 2
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.chkDebug)
        Me.TabPage1.Controls.Add(Me.btnColorStandard)
        Me.TabPage1.Controls.Add(Me.chkSaveWindowSize)
        Me.TabPage1.Controls.Add(Me.CtlHeadline2)
        Me.TabPage1.Controls.Add(Me.chkSaveColumnWidth)
        Me.TabPage1.Controls.Add(Me.color1)
        Me.TabPage1.Controls.Add(Me.Label3)
        Me.TabPage1.Controls.Add(Me.Label2)
        Me.TabPage1.Controls.Add(Me.CtlHeadline1)
        Me.TabPage1.Controls.Add(Me.color2)
        Me.TabPage1.Controls.Add(Me.CtlHeadline5)
        Me.TabPage1.Controls.Add(Me.CtlHeadline6)
        Me.TabPage1.Controls.Add(Me.chkTabEnter)
        Me.TabPage1.Location = New System.Drawing.Point(4, 23)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Size = New System.Drawing.Size(592, 325)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Allgemein"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'chkDebug
        '
        Me.chkDebug.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkDebug.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkDebug.Location = New System.Drawing.Point(16, 288)
        Me.chkDebug.Name = "chkDebug"
        Me.chkDebug.Size = New System.Drawing.Size(176, 16)
        Me.chkDebug.TabIndex = 23
        Me.chkDebug.Text = "Debug-Modus"
        Me.ToolTip1.SetToolTip(Me.chkDebug, "Erweiterte Fehlerausgabe.")
        '
        'btnColorStandard
        '
        Me.btnColorStandard.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnColorStandard.Location = New System.Drawing.Point(224, 121)
        Me.btnColorStandard.Name = "btnColorStandard"
        Me.btnColorStandard.Size = New System.Drawing.Size(75, 23)
        Me.btnColorStandard.TabIndex = 22
        Me.btnColorStandard.Text = "Standard"
        '
        'chkSaveWindowSize
        '
        Me.chkSaveWindowSize.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkSaveWindowSize.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkSaveWindowSize.Location = New System.Drawing.Point(16, 28)
        Me.chkSaveWindowSize.Name = "chkSaveWindowSize"
        Me.chkSaveWindowSize.Size = New System.Drawing.Size(176, 24)
        Me.chkSaveWindowSize.TabIndex = 21
        Me.chkSaveWindowSize.Text = "Fenstergröße speichern:"
        Me.ToolTip1.SetToolTip(Me.chkSaveWindowSize, "Die Größe des Anwendungsfensters wird gespeichert und wiederhergestellt.")
        '
        'CtlHeadline2
        '
        Me.CtlHeadline2.AccessibleRole = System.Windows.Forms.AccessibleRole.None
        Me.CtlHeadline2.Caption = "Programmeinstellungen"
        Me.CtlHeadline2.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CtlHeadline2.Location = New System.Drawing.Point(8, 8)
        Me.CtlHeadline2.Name = "CtlHeadline2"
        Me.CtlHeadline2.Size = New System.Drawing.Size(568, 14)
        Me.CtlHeadline2.TabIndex = 20
        '
        'chkSaveColumnWidth
        '
        Me.chkSaveColumnWidth.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkSaveColumnWidth.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkSaveColumnWidth.Location = New System.Drawing.Point(16, 89)
        Me.chkSaveColumnWidth.Name = "chkSaveColumnWidth"
        Me.chkSaveColumnWidth.Size = New System.Drawing.Size(176, 16)
        Me.chkSaveColumnWidth.TabIndex = 19
        Me.chkSaveColumnWidth.Text = "Spaltenbreiten speichern:"
        Me.ToolTip1.SetToolTip(Me.chkSaveColumnWidth, "Spaltenbreiten in den Listen werden gespeichert und wiederhergestellt.")
        '
        'color1
        '
        Me.color1.BackColor = System.Drawing.Color.Brown
        Me.color1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.color1.Location = New System.Drawing.Point(176, 113)
        Me.color1.Name = "color1"
        Me.color1.Size = New System.Drawing.Size(40, 16)
        Me.color1.TabIndex = 17
        Me.color1.TabStop = False
        Me.ToolTip1.SetToolTip(Me.color1, "Farbe 1 bei alternierenden Zeilenfarben.")
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(16, 137)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(96, 16)
        Me.Label3.TabIndex = 16
        Me.Label3.Text = "Elementfarbe 2:"
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(16, 113)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(100, 16)
        Me.Label2.TabIndex = 15
        Me.Label2.Text = "Elementfarbe 1:"
        '
        'CtlHeadline1
        '
        Me.CtlHeadline1.AccessibleRole = System.Windows.Forms.AccessibleRole.None
        Me.CtlHeadline1.Caption = "Listen"
        Me.CtlHeadline1.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CtlHeadline1.Location = New System.Drawing.Point(8, 65)
        Me.CtlHeadline1.Name = "CtlHeadline1"
        Me.CtlHeadline1.Size = New System.Drawing.Size(568, 14)
        Me.CtlHeadline1.TabIndex = 14
        '
        'color2
        '
        Me.color2.BackColor = System.Drawing.Color.Brown
        Me.color2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.color2.Location = New System.Drawing.Point(176, 137)
        Me.color2.Name = "color2"
        Me.color2.Size = New System.Drawing.Size(40, 16)
        Me.color2.TabIndex = 18
        Me.color2.TabStop = False
        Me.ToolTip1.SetToolTip(Me.color2, "Farbe 2 bei alternierenden Zeilenfarben.")
        '
        'CtlHeadline5
        '
        Me.CtlHeadline5.AccessibleRole = System.Windows.Forms.AccessibleRole.None
        Me.CtlHeadline5.Caption = "Fehlerbehebung"
        Me.CtlHeadline5.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CtlHeadline5.Location = New System.Drawing.Point(8, 264)
        Me.CtlHeadline5.Name = "CtlHeadline5"
        Me.CtlHeadline5.Size = New System.Drawing.Size(568, 14)
        Me.CtlHeadline5.TabIndex = 14
        '
        'CtlHeadline6
        '
        Me.CtlHeadline6.AccessibleRole = System.Windows.Forms.AccessibleRole.None
        Me.CtlHeadline6.Caption = "Eingabe"
        Me.CtlHeadline6.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CtlHeadline6.Location = New System.Drawing.Point(8, 171)
        Me.CtlHeadline6.Name = "CtlHeadline6"
        Me.CtlHeadline6.Size = New System.Drawing.Size(568, 14)
        Me.CtlHeadline6.TabIndex = 14
        '
        'chkTabEnter
        '
        Me.chkTabEnter.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkTabEnter.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkTabEnter.Location = New System.Drawing.Point(16, 192)
        Me.chkTabEnter.Name = "chkTabEnter"
        Me.chkTabEnter.Size = New System.Drawing.Size(176, 24)
        Me.chkTabEnter.TabIndex = 21
        Me.chkTabEnter.Text = "Tab durch Enter"
        Me.ToolTip1.SetToolTip(Me.chkTabEnter, "Beim drücken von Enter in Eingabefeldern, wird in das nächste Feld gesprungen.")
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.btnBrowsePlayers)
        Me.TabPage2.Controls.Add(Me.txtTemplateTable)
        Me.TabPage2.Controls.Add(Me.Label7)
        Me.TabPage2.Controls.Add(Me.txtTemplateSeries)
        Me.TabPage2.Controls.Add(Me.Label6)
        Me.TabPage2.Controls.Add(Me.txtTemplateTourney)
        Me.TabPage2.Controls.Add(Me.Label5)
        Me.TabPage2.Controls.Add(Me.txtTemplatePlayers)
        Me.TabPage2.Controls.Add(Me.chkShowPDF)
        Me.TabPage2.Controls.Add(Me.Label4)
        Me.TabPage2.Controls.Add(Me.txtFreeText)
        Me.TabPage2.Controls.Add(Me.Label1)
        Me.TabPage2.Controls.Add(Me.CtlHeadline3)
        Me.TabPage2.Controls.Add(Me.CtlHeadline4)
        Me.TabPage2.Controls.Add(Me.btnBrowseTourney)
        Me.TabPage2.Controls.Add(Me.btnBrowseSeries)
        Me.TabPage2.Controls.Add(Me.btnBrowseTable)
        Me.TabPage2.Location = New System.Drawing.Point(4, 23)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Size = New System.Drawing.Size(592, 325)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Druckeinstellungen"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'btnBrowsePlayers
        '
        Me.btnBrowsePlayers.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnBrowsePlayers.Location = New System.Drawing.Point(544, 64)
        Me.btnBrowsePlayers.Name = "btnBrowsePlayers"
        Me.btnBrowsePlayers.Size = New System.Drawing.Size(24, 23)
        Me.btnBrowsePlayers.TabIndex = 38
        Me.btnBrowsePlayers.Text = "..."
        '
        'txtTemplateTable
        '
        Me.txtTemplateTable.Location = New System.Drawing.Point(160, 160)
        Me.txtTemplateTable.Name = "txtTemplateTable"
        Me.txtTemplateTable.Size = New System.Drawing.Size(376, 22)
        Me.txtTemplateTable.TabIndex = 37
        Me.txtTemplateTable.Text = "TextBox4"
        Me.ToolTip1.SetToolTip(Me.txtTemplateTable, "XML-Template der Tischauswertung.")
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(24, 163)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(100, 16)
        Me.Label7.TabIndex = 36
        Me.Label7.Text = "Template Tisch:"
        '
        'txtTemplateSeries
        '
        Me.txtTemplateSeries.Location = New System.Drawing.Point(160, 128)
        Me.txtTemplateSeries.Name = "txtTemplateSeries"
        Me.txtTemplateSeries.Size = New System.Drawing.Size(376, 22)
        Me.txtTemplateSeries.TabIndex = 35
        Me.txtTemplateSeries.Text = "TextBox3"
        Me.ToolTip1.SetToolTip(Me.txtTemplateSeries, "XML-Template der Serienauswertung.")
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(24, 131)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(100, 16)
        Me.Label6.TabIndex = 34
        Me.Label6.Text = "Template Serie:"
        '
        'txtTemplateTourney
        '
        Me.txtTemplateTourney.Location = New System.Drawing.Point(160, 96)
        Me.txtTemplateTourney.Name = "txtTemplateTourney"
        Me.txtTemplateTourney.Size = New System.Drawing.Size(376, 22)
        Me.txtTemplateTourney.TabIndex = 33
        Me.txtTemplateTourney.Text = "TextBox2"
        Me.ToolTip1.SetToolTip(Me.txtTemplateTourney, "XML-Template der Turnierauswertung (Gesamtergebnis).")
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(24, 99)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(112, 16)
        Me.Label5.TabIndex = 32
        Me.Label5.Text = "Template Turnier:"
        '
        'txtTemplatePlayers
        '
        Me.txtTemplatePlayers.Location = New System.Drawing.Point(160, 64)
        Me.txtTemplatePlayers.Name = "txtTemplatePlayers"
        Me.txtTemplatePlayers.Size = New System.Drawing.Size(376, 22)
        Me.txtTemplatePlayers.TabIndex = 31
        Me.txtTemplatePlayers.Text = "TextBox1"
        Me.ToolTip1.SetToolTip(Me.txtTemplatePlayers, "XML-Template der Spielerliste.")
        '
        'chkShowPDF
        '
        Me.chkShowPDF.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkShowPDF.Location = New System.Drawing.Point(24, 32)
        Me.chkShowPDF.Name = "chkShowPDF"
        Me.chkShowPDF.Size = New System.Drawing.Size(288, 24)
        Me.chkShowPDF.TabIndex = 30
        Me.chkShowPDF.Text = "PDF-Dateien nach dem Erzeugen direkt öffnen"
        Me.ToolTip1.SetToolTip(Me.chkShowPDF, "Nach dem Erzeugen der PDF-Dateien, werden diese direkt geöffnet. Sollten PDF-Date" & _
                "ien nicht korrekt mit dem Acrobat Reader verknüpft sein, erscheint eine Fehlerme" & _
                "ldung.")
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(24, 67)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(128, 16)
        Me.Label4.TabIndex = 29
        Me.Label4.Text = "Template Spielerliste:"
        '
        'txtFreeText
        '
        Me.txtFreeText.Location = New System.Drawing.Point(176, 232)
        Me.txtFreeText.Name = "txtFreeText"
        Me.txtFreeText.Size = New System.Drawing.Size(392, 22)
        Me.txtFreeText.TabIndex = 28
        Me.ToolTip1.SetToolTip(Me.txtFreeText, "Text, der oben auf den Spiellisten erscheint.")
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(24, 235)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(152, 16)
        Me.Label1.TabIndex = 27
        Me.Label1.Text = "Freier Text auf Spiellisten:"
        '
        'CtlHeadline3
        '
        Me.CtlHeadline3.AccessibleRole = System.Windows.Forms.AccessibleRole.None
        Me.CtlHeadline3.Caption = "Druckeinstellungen"
        Me.CtlHeadline3.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CtlHeadline3.Location = New System.Drawing.Point(8, 8)
        Me.CtlHeadline3.Name = "CtlHeadline3"
        Me.CtlHeadline3.Size = New System.Drawing.Size(568, 14)
        Me.CtlHeadline3.TabIndex = 26
        '
        'CtlHeadline4
        '
        Me.CtlHeadline4.AccessibleRole = System.Windows.Forms.AccessibleRole.None
        Me.CtlHeadline4.Caption = "Spiellistendruck"
        Me.CtlHeadline4.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CtlHeadline4.Location = New System.Drawing.Point(8, 208)
        Me.CtlHeadline4.Name = "CtlHeadline4"
        Me.CtlHeadline4.Size = New System.Drawing.Size(568, 14)
        Me.CtlHeadline4.TabIndex = 26
        '
        'btnBrowseTourney
        '
        Me.btnBrowseTourney.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnBrowseTourney.Location = New System.Drawing.Point(544, 96)
        Me.btnBrowseTourney.Name = "btnBrowseTourney"
        Me.btnBrowseTourney.Size = New System.Drawing.Size(24, 23)
        Me.btnBrowseTourney.TabIndex = 38
        Me.btnBrowseTourney.Text = "..."
        '
        'btnBrowseSeries
        '
        Me.btnBrowseSeries.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnBrowseSeries.Location = New System.Drawing.Point(544, 128)
        Me.btnBrowseSeries.Name = "btnBrowseSeries"
        Me.btnBrowseSeries.Size = New System.Drawing.Size(24, 23)
        Me.btnBrowseSeries.TabIndex = 38
        Me.btnBrowseSeries.Text = "..."
        '
        'btnBrowseTable
        '
        Me.btnBrowseTable.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnBrowseTable.Location = New System.Drawing.Point(544, 160)
        Me.btnBrowseTable.Name = "btnBrowseTable"
        Me.btnBrowseTable.Size = New System.Drawing.Size(24, 23)
        Me.btnBrowseTable.TabIndex = 38
        Me.btnBrowseTable.Text = "..."
        '
        'ToolTip1
        '
        Me.ToolTip1.AutoPopDelay = 5000
        Me.ToolTip1.InitialDelay = 250
        Me.ToolTip1.ReshowDelay = 100
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.chkTableAssignByPoints)
        Me.TabPage3.Controls.Add(Me.CtlHeadline7)
        Me.TabPage3.Location = New System.Drawing.Point(4, 23)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Size = New System.Drawing.Size(592, 325)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "Spieloptionen"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'CtlHeadline7
        '
        Me.CtlHeadline7.AccessibleRole = System.Windows.Forms.AccessibleRole.None
        Me.CtlHeadline7.Caption = "Tischzuordnung"
        Me.CtlHeadline7.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CtlHeadline7.Location = New System.Drawing.Point(10, 9)
        Me.CtlHeadline7.Name = "CtlHeadline7"
        Me.CtlHeadline7.Size = New System.Drawing.Size(566, 14)
        Me.CtlHeadline7.TabIndex = 0
        '
        'chkTableAssignByPoints
        '
        Me.chkTableAssignByPoints.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkTableAssignByPoints.Location = New System.Drawing.Point(19, 29)
        Me.chkTableAssignByPoints.Name = "chkTableAssignByPoints"
        Me.chkTableAssignByPoints.Size = New System.Drawing.Size(329, 20)
        Me.chkTableAssignByPoints.TabIndex = 1
        Me.chkTableAssignByPoints.Text = "Zuordnung in Folgeserien automatisch nach Punkten"
        Me.chkTableAssignByPoints.UseVisualStyleBackColor = True
        '
        'frmOptions
        '
        Me.AcceptButton = Me.btnOK
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 15)
        Me.CancelButton = Me.btnAbort
        Me.ClientSize = New System.Drawing.Size(616, 399)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.btnAbort)
        Me.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmOptions"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Optionen"
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        CType(Me.color1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.color2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.TabPage3.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

#End Region

End Class
