<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmStartUp
    Inherits System.Windows.Forms.Form

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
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

    Friend WithEvents chkShowStartUp As System.Windows.Forms.CheckBox
    Friend WithEvents lblVersion As System.Windows.Forms.Label
    Friend WithEvents lblDescription As System.Windows.Forms.Label
    Friend WithEvents btnNewTourney As System.Windows.Forms.Button
    Friend WithEvents btnLastTourney As System.Windows.Forms.Button
    Friend WithEvents btnOpenTourney As System.Windows.Forms.Button
    Friend WithEvents btnNewDatabase As System.Windows.Forms.Button
    Friend WithEvents btnOpenDatabase As System.Windows.Forms.Button
    Friend WithEvents btnNewPlayer As System.Windows.Forms.Button
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmStartUp))
        Me.chkShowStartUp = New System.Windows.Forms.CheckBox
        Me.btnNewTourney = New System.Windows.Forms.Button
        Me.btnLastTourney = New System.Windows.Forms.Button
        Me.btnOpenTourney = New System.Windows.Forms.Button
        Me.btnNewDatabase = New System.Windows.Forms.Button
        Me.btnOpenDatabase = New System.Windows.Forms.Button
        Me.lblVersion = New System.Windows.Forms.Label
        Me.lblDescription = New System.Windows.Forms.Label
        Me.btnNewPlayer = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'chkShowStartUp
        '
        Me.chkShowStartUp.BackColor = System.Drawing.Color.White
        Me.chkShowStartUp.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkShowStartUp.Location = New System.Drawing.Point(8, 280)
        Me.chkShowStartUp.Name = "chkShowStartUp"
        Me.chkShowStartUp.Size = New System.Drawing.Size(216, 16)
        Me.chkShowStartUp.TabIndex = 0
        Me.chkShowStartUp.Text = "Dieses Fenster beim Start anzeigen"
        '
        'btnNewTourney
        '
        Me.btnNewTourney.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnNewTourney.Location = New System.Drawing.Point(152, 104)
        Me.btnNewTourney.Name = "btnNewTourney"
        Me.btnNewTourney.Size = New System.Drawing.Size(96, 48)
        Me.btnNewTourney.TabIndex = 1
        Me.btnNewTourney.Tag = "Legt ein neues Turnier in der aktuellen Datenbank an."
        Me.btnNewTourney.Text = "Neues Turnier anlegen"
        '
        'btnLastTourney
        '
        Me.btnLastTourney.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnLastTourney.Location = New System.Drawing.Point(24, 168)
        Me.btnLastTourney.Name = "btnLastTourney"
        Me.btnLastTourney.Size = New System.Drawing.Size(96, 48)
        Me.btnLastTourney.TabIndex = 2
        Me.btnLastTourney.Tag = "Öffnet das zuletzt genutzte Turnier:"
        Me.btnLastTourney.Text = "Letztes Turnier öffnen"
        '
        'btnOpenTourney
        '
        Me.btnOpenTourney.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnOpenTourney.Location = New System.Drawing.Point(152, 168)
        Me.btnOpenTourney.Name = "btnOpenTourney"
        Me.btnOpenTourney.Size = New System.Drawing.Size(96, 48)
        Me.btnOpenTourney.TabIndex = 3
        Me.btnOpenTourney.Tag = "Öffnet ein beliebiges Turnier aus der aktuellen Datenbank."
        Me.btnOpenTourney.Text = "Vorhandenes Turnier öffnen"
        '
        'btnNewDatabase
        '
        Me.btnNewDatabase.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnNewDatabase.Location = New System.Drawing.Point(280, 104)
        Me.btnNewDatabase.Name = "btnNewDatabase"
        Me.btnNewDatabase.Size = New System.Drawing.Size(96, 48)
        Me.btnNewDatabase.TabIndex = 4
        Me.btnNewDatabase.Tag = "Legt eine neue Datenbank an."
        Me.btnNewDatabase.Text = "Neue Datenbank"
        '
        'btnOpenDatabase
        '
        Me.btnOpenDatabase.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnOpenDatabase.Location = New System.Drawing.Point(280, 168)
        Me.btnOpenDatabase.Name = "btnOpenDatabase"
        Me.btnOpenDatabase.Size = New System.Drawing.Size(96, 48)
        Me.btnOpenDatabase.TabIndex = 5
        Me.btnOpenDatabase.Tag = "Öffnet eine vorhandene Datenbank."
        Me.btnOpenDatabase.Text = "Datenbank öffnen"
        '
        'lblVersion
        '
        Me.lblVersion.BackColor = System.Drawing.Color.White
        Me.lblVersion.Location = New System.Drawing.Point(256, 280)
        Me.lblVersion.Name = "lblVersion"
        Me.lblVersion.Size = New System.Drawing.Size(136, 16)
        Me.lblVersion.TabIndex = 6
        Me.lblVersion.Text = "Label1"
        Me.lblVersion.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblDescription
        '
        Me.lblDescription.BackColor = System.Drawing.Color.White
        Me.lblDescription.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblDescription.Location = New System.Drawing.Point(24, 232)
        Me.lblDescription.Name = "lblDescription"
        Me.lblDescription.Size = New System.Drawing.Size(352, 32)
        Me.lblDescription.TabIndex = 7
        Me.lblDescription.Text = "Willkommen bei Skat-As"
        '
        'btnNewPlayer
        '
        Me.btnNewPlayer.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnNewPlayer.Location = New System.Drawing.Point(24, 104)
        Me.btnNewPlayer.Name = "btnNewPlayer"
        Me.btnNewPlayer.Size = New System.Drawing.Size(96, 48)
        Me.btnNewPlayer.TabIndex = 8
        Me.btnNewPlayer.Tag = "Legt neue Spieler in der aktuellen Datenbank an."
        Me.btnNewPlayer.Text = "Neue Spieler anlegen"
        '
        'frmStartUp
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 15)
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.ClientSize = New System.Drawing.Size(402, 303)
        Me.Controls.Add(Me.btnNewPlayer)
        Me.Controls.Add(Me.lblDescription)
        Me.Controls.Add(Me.lblVersion)
        Me.Controls.Add(Me.btnOpenDatabase)
        Me.Controls.Add(Me.btnNewDatabase)
        Me.Controls.Add(Me.btnOpenTourney)
        Me.Controls.Add(Me.btnLastTourney)
        Me.Controls.Add(Me.btnNewTourney)
        Me.Controls.Add(Me.chkShowStartUp)
        Me.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmStartUp"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Willkommen bei Skat-As"
        Me.ResumeLayout(False)

    End Sub

End Class
