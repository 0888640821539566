Partial Public Class frmPlayersInput
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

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

    Friend WithEvents dgPlayers As System.Windows.Forms.DataGrid
    Friend WithEvents btnAbort As System.Windows.Forms.Button
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnPasteFromExcel As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich. Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmPlayersInput))
        Me.dgPlayers = New System.Windows.Forms.DataGrid
        Me.btnAbort = New System.Windows.Forms.Button
        Me.btnOK = New System.Windows.Forms.Button
        Me.btnPasteFromExcel = New System.Windows.Forms.Button
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        CType(Me.dgPlayers, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'dgPlayers
        '
        Me.dgPlayers.Anchor = (((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right)
        Me.dgPlayers.CaptionVisible = False
        Me.dgPlayers.DataMember = ""
        Me.dgPlayers.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.dgPlayers.Location = New System.Drawing.Point(0, 0)
        Me.dgPlayers.Name = "dgPlayers"
        Me.dgPlayers.Size = New System.Drawing.Size(692, 440)
        Me.dgPlayers.TabIndex = 0
        '
        'btnAbort
        '
        Me.btnAbort.Anchor = (System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right)
        Me.btnAbort.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnAbort.Location = New System.Drawing.Point(611, 445)
        Me.btnAbort.Name = "btnAbort"
        Me.btnAbort.TabIndex = 1
        Me.btnAbort.Text = "Abrechen"
        '
        'btnOK
        '
        Me.btnOK.Anchor = (System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right)
        Me.btnOK.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnOK.Location = New System.Drawing.Point(531, 445)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.TabIndex = 2
        Me.btnOK.Text = "Ok"
        '
        'btnPasteFromExcel
        '
        Me.btnPasteFromExcel.Anchor = (System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left)
        Me.btnPasteFromExcel.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnPasteFromExcel.Location = New System.Drawing.Point(8, 445)
        Me.btnPasteFromExcel.Name = "btnPasteFromExcel"
        Me.btnPasteFromExcel.Size = New System.Drawing.Size(160, 23)
        Me.btnPasteFromExcel.TabIndex = 3
        Me.btnPasteFromExcel.Text = "Daten aus Excel einfügen"
        Me.ToolTip1.SetToolTip(Me.btnPasteFromExcel, "Markieren Sie in Excel die gewünschten Zellen und wählen Sie Bearbeiten/Kopieren " & _
                "um Sie hier einfügen zu können.")
        '
        'ToolTip1
        '
        Me.ToolTip1.AutomaticDelay = 100
        Me.ToolTip1.AutoPopDelay = 10000
        Me.ToolTip1.InitialDelay = 100
        Me.ToolTip1.ReshowDelay = 20
        '
        'frmPlayersInput
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 15)
        Me.ClientSize = New System.Drawing.Size(692, 473)
        Me.Controls.Add(Me.btnPasteFromExcel)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.btnAbort)
        Me.Controls.Add(Me.dgPlayers)
        Me.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MinimizeBox = False
        Me.Name = "frmPlayersInput"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Spieler erfassen"
        CType(Me.dgPlayers, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

#End Region

End Class
