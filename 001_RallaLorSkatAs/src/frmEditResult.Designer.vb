Imports System.Drawing
Imports System.ComponentModel
Imports System.Windows.Forms
Partial Class frmEditResult
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Friend WithEvents btnAbort As System.Windows.Forms.Button
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents TextBox6 As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents TextBox9 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox13 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox21 As System.Windows.Forms.TextBox
    Friend WithEvents txtName1 As System.Windows.Forms.TextBox
    Friend WithEvents txtPoints1 As System.Windows.Forms.TextBox
    Friend WithEvents txtWon1 As System.Windows.Forms.TextBox
    Friend WithEvents txtLost1 As System.Windows.Forms.TextBox
    Friend WithEvents txtTotal1 As System.Windows.Forms.TextBox
    Friend WithEvents pnlPlayer4 As System.Windows.Forms.Panel
    Friend WithEvents txtPoints4 As System.Windows.Forms.TextBox
    Friend WithEvents txtName4 As System.Windows.Forms.TextBox
    Friend WithEvents txtLost4 As System.Windows.Forms.TextBox
    Friend WithEvents txtWon4 As System.Windows.Forms.TextBox
    Friend WithEvents txtTotal4 As System.Windows.Forms.TextBox
    Friend WithEvents txtName2 As System.Windows.Forms.TextBox
    Friend WithEvents txtPoints2 As System.Windows.Forms.TextBox
    Friend WithEvents txtWon2 As System.Windows.Forms.TextBox
    Friend WithEvents txtTotal2 As System.Windows.Forms.TextBox
    Friend WithEvents txtLost2 As System.Windows.Forms.TextBox
    Friend WithEvents txtLost3 As System.Windows.Forms.TextBox
    Friend WithEvents txtName3 As System.Windows.Forms.TextBox
    Friend WithEvents txtWon3 As System.Windows.Forms.TextBox
    Friend WithEvents txtPoints3 As System.Windows.Forms.TextBox
    Friend WithEvents txtTotal3 As System.Windows.Forms.TextBox
    Friend WithEvents Headline As RallaLor.SkatAs.ctlHeadline
    Friend WithEvents btnClear As System.Windows.Forms.Button
    Friend WithEvents ttip As System.Windows.Forms.ToolTip
    <DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmEditResult))
        Me.btnAbort = New System.Windows.Forms.Button()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtName1 = New System.Windows.Forms.TextBox()
        Me.txtPoints1 = New System.Windows.Forms.TextBox()
        Me.txtWon1 = New System.Windows.Forms.TextBox()
        Me.txtLost1 = New System.Windows.Forms.TextBox()
        Me.txtTotal1 = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.TextBox6 = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.pnlPlayer4 = New System.Windows.Forms.Panel()
        Me.txtPoints4 = New System.Windows.Forms.TextBox()
        Me.txtName4 = New System.Windows.Forms.TextBox()
        Me.TextBox21 = New System.Windows.Forms.TextBox()
        Me.txtLost4 = New System.Windows.Forms.TextBox()
        Me.txtWon4 = New System.Windows.Forms.TextBox()
        Me.txtTotal4 = New System.Windows.Forms.TextBox()
        Me.txtName2 = New System.Windows.Forms.TextBox()
        Me.txtPoints2 = New System.Windows.Forms.TextBox()
        Me.TextBox9 = New System.Windows.Forms.TextBox()
        Me.txtWon2 = New System.Windows.Forms.TextBox()
        Me.txtTotal2 = New System.Windows.Forms.TextBox()
        Me.txtLost2 = New System.Windows.Forms.TextBox()
        Me.TextBox13 = New System.Windows.Forms.TextBox()
        Me.txtLost3 = New System.Windows.Forms.TextBox()
        Me.txtName3 = New System.Windows.Forms.TextBox()
        Me.txtWon3 = New System.Windows.Forms.TextBox()
        Me.txtPoints3 = New System.Windows.Forms.TextBox()
        Me.txtTotal3 = New System.Windows.Forms.TextBox()
        Me.btnClear = New System.Windows.Forms.Button()
        Me.ttip = New System.Windows.Forms.ToolTip(Me.components)
        Me.Headline = New RallaLor.SkatAs.ctlHeadline()
        Me.pnlPlayer4.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnAbort
        '
        Me.btnAbort.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnAbort.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnAbort.Location = New System.Drawing.Point(352, 184)
        Me.btnAbort.Name = "btnAbort"
        Me.btnAbort.Size = New System.Drawing.Size(75, 23)
        Me.btnAbort.TabIndex = 27
        Me.btnAbort.Text = "Abbrechen"
        '
        'btnOK
        '
        Me.btnOK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.btnOK.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnOK.Location = New System.Drawing.Point(272, 184)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 23)
        Me.btnOK.TabIndex = 26
        Me.btnOK.Text = "OK"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(64, 32)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(104, 16)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Name:"
        '
        'txtName1
        '
        Me.txtName1.Location = New System.Drawing.Point(64, 48)
        Me.txtName1.Name = "txtName1"
        Me.txtName1.ReadOnly = True
        Me.txtName1.Size = New System.Drawing.Size(144, 22)
        Me.txtName1.TabIndex = 8
        Me.txtName1.TabStop = False
        '
        'txtPoints1
        '
        Me.txtPoints1.Location = New System.Drawing.Point(216, 48)
        Me.txtPoints1.Name = "txtPoints1"
        Me.txtPoints1.Size = New System.Drawing.Size(48, 22)
        Me.txtPoints1.TabIndex = 9
        Me.txtPoints1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtWon1
        '
        Me.txtWon1.Location = New System.Drawing.Point(272, 48)
        Me.txtWon1.Name = "txtWon1"
        Me.txtWon1.Size = New System.Drawing.Size(40, 22)
        Me.txtWon1.TabIndex = 10
        Me.txtWon1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtLost1
        '
        Me.txtLost1.Location = New System.Drawing.Point(320, 48)
        Me.txtLost1.Name = "txtLost1"
        Me.txtLost1.Size = New System.Drawing.Size(40, 22)
        Me.txtLost1.TabIndex = 11
        Me.txtLost1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtTotal1
        '
        Me.txtTotal1.Location = New System.Drawing.Point(368, 48)
        Me.txtTotal1.Name = "txtTotal1"
        Me.txtTotal1.ReadOnly = True
        Me.txtTotal1.Size = New System.Drawing.Size(56, 22)
        Me.txtTotal1.TabIndex = 12
        Me.txtTotal1.TabStop = False
        Me.txtTotal1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(216, 32)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(48, 16)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Punkte:"
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(272, 32)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(40, 16)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "Gew.:"
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(320, 32)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(40, 16)
        Me.Label4.TabIndex = 5
        Me.Label4.Text = "Verl.:"
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(16, 32)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(48, 16)
        Me.Label5.TabIndex = 1
        Me.Label5.Text = "Spieler:"
        '
        'TextBox6
        '
        Me.TextBox6.Location = New System.Drawing.Point(16, 48)
        Me.TextBox6.Name = "TextBox6"
        Me.TextBox6.ReadOnly = True
        Me.TextBox6.Size = New System.Drawing.Size(40, 22)
        Me.TextBox6.TabIndex = 7
        Me.TextBox6.TabStop = False
        Me.TextBox6.Text = "1"
        Me.TextBox6.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(368, 32)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(56, 16)
        Me.Label6.TabIndex = 6
        Me.Label6.Text = "Ergebnis:"
        '
        'pnlPlayer4
        '
        Me.pnlPlayer4.Controls.Add(Me.txtPoints4)
        Me.pnlPlayer4.Controls.Add(Me.txtName4)
        Me.pnlPlayer4.Controls.Add(Me.TextBox21)
        Me.pnlPlayer4.Controls.Add(Me.txtLost4)
        Me.pnlPlayer4.Controls.Add(Me.txtWon4)
        Me.pnlPlayer4.Controls.Add(Me.txtTotal4)
        Me.pnlPlayer4.Location = New System.Drawing.Point(8, 136)
        Me.pnlPlayer4.Name = "pnlPlayer4"
        Me.pnlPlayer4.Size = New System.Drawing.Size(424, 40)
        Me.pnlPlayer4.TabIndex = 25
        '
        'txtPoints4
        '
        Me.txtPoints4.Location = New System.Drawing.Point(208, 8)
        Me.txtPoints4.Name = "txtPoints4"
        Me.txtPoints4.Size = New System.Drawing.Size(48, 22)
        Me.txtPoints4.TabIndex = 2
        Me.txtPoints4.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtName4
        '
        Me.txtName4.Location = New System.Drawing.Point(56, 8)
        Me.txtName4.Name = "txtName4"
        Me.txtName4.ReadOnly = True
        Me.txtName4.Size = New System.Drawing.Size(144, 22)
        Me.txtName4.TabIndex = 1
        Me.txtName4.TabStop = False
        '
        'TextBox21
        '
        Me.TextBox21.Location = New System.Drawing.Point(8, 8)
        Me.TextBox21.Name = "TextBox21"
        Me.TextBox21.ReadOnly = True
        Me.TextBox21.Size = New System.Drawing.Size(40, 22)
        Me.TextBox21.TabIndex = 0
        Me.TextBox21.TabStop = False
        Me.TextBox21.Text = "4"
        Me.TextBox21.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtLost4
        '
        Me.txtLost4.Location = New System.Drawing.Point(312, 8)
        Me.txtLost4.Name = "txtLost4"
        Me.txtLost4.Size = New System.Drawing.Size(40, 22)
        Me.txtLost4.TabIndex = 4
        Me.txtLost4.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtWon4
        '
        Me.txtWon4.Location = New System.Drawing.Point(264, 8)
        Me.txtWon4.Name = "txtWon4"
        Me.txtWon4.Size = New System.Drawing.Size(40, 22)
        Me.txtWon4.TabIndex = 3
        Me.txtWon4.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtTotal4
        '
        Me.txtTotal4.Location = New System.Drawing.Point(360, 8)
        Me.txtTotal4.Name = "txtTotal4"
        Me.txtTotal4.ReadOnly = True
        Me.txtTotal4.Size = New System.Drawing.Size(56, 22)
        Me.txtTotal4.TabIndex = 5
        Me.txtTotal4.TabStop = False
        Me.txtTotal4.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtName2
        '
        Me.txtName2.Location = New System.Drawing.Point(64, 80)
        Me.txtName2.Name = "txtName2"
        Me.txtName2.ReadOnly = True
        Me.txtName2.Size = New System.Drawing.Size(144, 22)
        Me.txtName2.TabIndex = 14
        Me.txtName2.TabStop = False
        '
        'txtPoints2
        '
        Me.txtPoints2.Location = New System.Drawing.Point(216, 80)
        Me.txtPoints2.Name = "txtPoints2"
        Me.txtPoints2.Size = New System.Drawing.Size(48, 22)
        Me.txtPoints2.TabIndex = 15
        Me.txtPoints2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TextBox9
        '
        Me.TextBox9.Location = New System.Drawing.Point(16, 80)
        Me.TextBox9.Name = "TextBox9"
        Me.TextBox9.ReadOnly = True
        Me.TextBox9.Size = New System.Drawing.Size(40, 22)
        Me.TextBox9.TabIndex = 13
        Me.TextBox9.TabStop = False
        Me.TextBox9.Text = "2"
        Me.TextBox9.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtWon2
        '
        Me.txtWon2.Location = New System.Drawing.Point(272, 80)
        Me.txtWon2.Name = "txtWon2"
        Me.txtWon2.Size = New System.Drawing.Size(40, 22)
        Me.txtWon2.TabIndex = 16
        Me.txtWon2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtTotal2
        '
        Me.txtTotal2.Location = New System.Drawing.Point(368, 80)
        Me.txtTotal2.Name = "txtTotal2"
        Me.txtTotal2.ReadOnly = True
        Me.txtTotal2.Size = New System.Drawing.Size(56, 22)
        Me.txtTotal2.TabIndex = 18
        Me.txtTotal2.TabStop = False
        Me.txtTotal2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtLost2
        '
        Me.txtLost2.Location = New System.Drawing.Point(320, 80)
        Me.txtLost2.Name = "txtLost2"
        Me.txtLost2.Size = New System.Drawing.Size(40, 22)
        Me.txtLost2.TabIndex = 17
        Me.txtLost2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TextBox13
        '
        Me.TextBox13.Location = New System.Drawing.Point(16, 112)
        Me.TextBox13.Name = "TextBox13"
        Me.TextBox13.ReadOnly = True
        Me.TextBox13.Size = New System.Drawing.Size(40, 22)
        Me.TextBox13.TabIndex = 19
        Me.TextBox13.TabStop = False
        Me.TextBox13.Text = "3"
        Me.TextBox13.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtLost3
        '
        Me.txtLost3.Location = New System.Drawing.Point(320, 112)
        Me.txtLost3.Name = "txtLost3"
        Me.txtLost3.Size = New System.Drawing.Size(40, 22)
        Me.txtLost3.TabIndex = 23
        Me.txtLost3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtName3
        '
        Me.txtName3.Location = New System.Drawing.Point(64, 112)
        Me.txtName3.Name = "txtName3"
        Me.txtName3.ReadOnly = True
        Me.txtName3.Size = New System.Drawing.Size(144, 22)
        Me.txtName3.TabIndex = 20
        Me.txtName3.TabStop = False
        '
        'txtWon3
        '
        Me.txtWon3.Location = New System.Drawing.Point(272, 112)
        Me.txtWon3.Name = "txtWon3"
        Me.txtWon3.Size = New System.Drawing.Size(40, 22)
        Me.txtWon3.TabIndex = 22
        Me.txtWon3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtPoints3
        '
        Me.txtPoints3.Location = New System.Drawing.Point(216, 112)
        Me.txtPoints3.Name = "txtPoints3"
        Me.txtPoints3.Size = New System.Drawing.Size(48, 22)
        Me.txtPoints3.TabIndex = 21
        Me.txtPoints3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtTotal3
        '
        Me.txtTotal3.Location = New System.Drawing.Point(368, 112)
        Me.txtTotal3.Name = "txtTotal3"
        Me.txtTotal3.ReadOnly = True
        Me.txtTotal3.Size = New System.Drawing.Size(56, 22)
        Me.txtTotal3.TabIndex = 24
        Me.txtTotal3.TabStop = False
        Me.txtTotal3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'btnClear
        '
        Me.btnClear.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnClear.Location = New System.Drawing.Point(16, 184)
        Me.btnClear.Name = "btnClear"
        Me.btnClear.Size = New System.Drawing.Size(120, 23)
        Me.btnClear.TabIndex = 28
        Me.btnClear.Text = "Ergebnisse löschen"
        Me.ttip.SetToolTip(Me.btnClear, "Löscht die Ergebnisse dieses Tisches")
        '
        'Headline
        '
        Me.Headline.AccessibleRole = System.Windows.Forms.AccessibleRole.None
        Me.Headline.Caption = "Ergebnisse von Tisch 1"
        Me.Headline.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Headline.Location = New System.Drawing.Point(8, 8)
        Me.Headline.Name = "Headline"
        Me.Headline.Size = New System.Drawing.Size(424, 14)
        Me.Headline.TabIndex = 0
        Me.Headline.TabStop = False
        '
        'frmEditResult
        '
        Me.AcceptButton = Me.btnOK
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 15)
        Me.ClientSize = New System.Drawing.Size(434, 215)
        Me.Controls.Add(Me.btnClear)
        Me.Controls.Add(Me.pnlPlayer4)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.TextBox6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtTotal1)
        Me.Controls.Add(Me.txtLost1)
        Me.Controls.Add(Me.txtWon1)
        Me.Controls.Add(Me.txtPoints1)
        Me.Controls.Add(Me.txtName1)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Headline)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.btnAbort)
        Me.Controls.Add(Me.txtName2)
        Me.Controls.Add(Me.txtPoints2)
        Me.Controls.Add(Me.TextBox9)
        Me.Controls.Add(Me.txtWon2)
        Me.Controls.Add(Me.txtTotal2)
        Me.Controls.Add(Me.txtLost2)
        Me.Controls.Add(Me.TextBox13)
        Me.Controls.Add(Me.txtLost3)
        Me.Controls.Add(Me.txtName3)
        Me.Controls.Add(Me.txtWon3)
        Me.Controls.Add(Me.txtPoints3)
        Me.Controls.Add(Me.txtTotal3)
        Me.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmEditResult"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Spielergebnisse eingeben"
        Me.pnlPlayer4.ResumeLayout(False)
        Me.pnlPlayer4.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

#End Region

End Class
