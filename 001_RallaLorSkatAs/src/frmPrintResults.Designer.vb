Partial Class frmPrintResults
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnAbort As System.Windows.Forms.Button
    Friend WithEvents Tourney As System.Windows.Forms.RadioButton
    Friend WithEvents Series As System.Windows.Forms.RadioButton
    Friend WithEvents Table As System.Windows.Forms.RadioButton

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.btnOK = New System.Windows.Forms.Button
        Me.btnAbort = New System.Windows.Forms.Button
        Me.Tourney = New System.Windows.Forms.RadioButton
        Me.Series = New System.Windows.Forms.RadioButton
        Me.Table = New System.Windows.Forms.RadioButton
        Me.SuspendLayout()
        '
        'btnOK
        '
        Me.btnOK.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnOK.Location = New System.Drawing.Point(32, 72)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.TabIndex = 3
        Me.btnOK.Text = "OK"
        '
        'btnAbort
        '
        Me.btnAbort.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnAbort.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnAbort.Location = New System.Drawing.Point(112, 72)
        Me.btnAbort.Name = "btnAbort"
        Me.btnAbort.TabIndex = 4
        Me.btnAbort.Text = "Abbrechen"
        '
        'Tourney
        '
        Me.Tourney.Checked = True
        Me.Tourney.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Tourney.Location = New System.Drawing.Point(8, 8)
        Me.Tourney.Name = "Tourney"
        Me.Tourney.Size = New System.Drawing.Size(112, 16)
        Me.Tourney.TabIndex = 0
        Me.Tourney.TabStop = True
        Me.Tourney.Text = "Gesamtergebnis"
        '
        'Series
        '
        Me.Series.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Series.Location = New System.Drawing.Point(8, 25)
        Me.Series.Name = "Series"
        Me.Series.Size = New System.Drawing.Size(104, 14)
        Me.Series.TabIndex = 1
        Me.Series.Text = "Aktuelle Serie"
        '
        'Table
        '
        Me.Table.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Table.Location = New System.Drawing.Point(8, 40)
        Me.Table.Name = "Table"
        Me.Table.Size = New System.Drawing.Size(104, 17)
        Me.Table.TabIndex = 2
        Me.Table.Text = "Aktueller Tisch"
        '
        'frmPrintResults
        '
        Me.AcceptButton = Me.btnOK
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 15)
        Me.CancelButton = Me.btnAbort
        Me.ClientSize = New System.Drawing.Size(194, 103)
        Me.Controls.Add(Me.Table)
        Me.Controls.Add(Me.Series)
        Me.Controls.Add(Me.Tourney)
        Me.Controls.Add(Me.btnAbort)
        Me.Controls.Add(Me.btnOK)
        Me.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmPrintResults"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Ergebnisse drucken"
        Me.ResumeLayout(False)

    End Sub

End Class
