<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPrintPlayerLists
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

    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cboPrinters As System.Windows.Forms.ComboBox
    Friend WithEvents btnPrint As System.Windows.Forms.Button
    Friend WithEvents btnPreview As System.Windows.Forms.Button
    Friend WithEvents btnChoosePrinter As System.Windows.Forms.Button
    Friend WithEvents btnPageSetup As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtFreeText As System.Windows.Forms.TextBox
    Friend WithEvents CtlHeadline1 As ctlHeadline
    Friend WithEvents CtlHeadline2 As ctlHeadline
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents CtlHeadline3 As ctlHeadline
    Friend WithEvents radAll As System.Windows.Forms.RadioButton
    Friend WithEvents radTables As System.Windows.Forms.RadioButton
    Friend WithEvents txtFrom As System.Windows.Forms.TextBox
    Friend WithEvents txtTo As System.Windows.Forms.TextBox
    Friend WithEvents pnlBlanko As System.Windows.Forms.Panel
    Friend WithEvents txtCopies As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents ep As System.Windows.Forms.ErrorProvider

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
    Me.components = New System.ComponentModel.Container()
    Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPrintPlayerLists))
    Me.cboPrinters = New System.Windows.Forms.ComboBox()
    Me.Label1 = New System.Windows.Forms.Label()
    Me.btnPrint = New System.Windows.Forms.Button()
    Me.btnPreview = New System.Windows.Forms.Button()
    Me.btnChoosePrinter = New System.Windows.Forms.Button()
    Me.btnPageSetup = New System.Windows.Forms.Button()
    Me.btnCancel = New System.Windows.Forms.Button()
    Me.Label2 = New System.Windows.Forms.Label()
    Me.txtFreeText = New System.Windows.Forms.TextBox()
    Me.radAll = New System.Windows.Forms.RadioButton()
    Me.radTables = New System.Windows.Forms.RadioButton()
    Me.Label3 = New System.Windows.Forms.Label()
    Me.txtFrom = New System.Windows.Forms.TextBox()
    Me.Label4 = New System.Windows.Forms.Label()
    Me.txtTo = New System.Windows.Forms.TextBox()
    Me.ep = New System.Windows.Forms.ErrorProvider(Me.components)
    Me.pnlBlanko = New System.Windows.Forms.Panel()
    Me.Label5 = New System.Windows.Forms.Label()
    Me.txtCopies = New System.Windows.Forms.TextBox()
    Me.CtlHeadline3 = New RallaLor.SkatAs.ctlHeadline()
    Me.CtlHeadline2 = New RallaLor.SkatAs.ctlHeadline()
    Me.CtlHeadline1 = New RallaLor.SkatAs.ctlHeadline()
    CType(Me.ep, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.pnlBlanko.SuspendLayout()
    Me.SuspendLayout()
    '
    'cboPrinters
    '
    Me.cboPrinters.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
    Me.cboPrinters.Location = New System.Drawing.Point(16, 216)
    Me.cboPrinters.Name = "cboPrinters"
    Me.cboPrinters.Size = New System.Drawing.Size(176, 22)
    Me.cboPrinters.TabIndex = 1
    '
    'Label1
    '
    Me.Label1.FlatStyle = System.Windows.Forms.FlatStyle.System
    Me.Label1.Location = New System.Drawing.Point(16, 200)
    Me.Label1.Name = "Label1"
    Me.Label1.Size = New System.Drawing.Size(136, 16)
    Me.Label1.TabIndex = 0
    Me.Label1.Text = "Drucker:"
    '
    'btnPrint
    '
    Me.btnPrint.FlatStyle = System.Windows.Forms.FlatStyle.System
    Me.btnPrint.Location = New System.Drawing.Point(256, 256)
    Me.btnPrint.Name = "btnPrint"
    Me.btnPrint.Size = New System.Drawing.Size(80, 24)
    Me.btnPrint.TabIndex = 5
    Me.btnPrint.Text = "Drucken"
    '
    'btnPreview
    '
    Me.btnPreview.FlatStyle = System.Windows.Forms.FlatStyle.System
    Me.btnPreview.Location = New System.Drawing.Point(136, 256)
    Me.btnPreview.Name = "btnPreview"
    Me.btnPreview.Size = New System.Drawing.Size(112, 24)
    Me.btnPreview.TabIndex = 4
    Me.btnPreview.Text = "Druckvorschau..."
    '
    'btnChoosePrinter
    '
    Me.btnChoosePrinter.FlatStyle = System.Windows.Forms.FlatStyle.System
    Me.btnChoosePrinter.Location = New System.Drawing.Point(200, 216)
    Me.btnChoosePrinter.Name = "btnChoosePrinter"
    Me.btnChoosePrinter.Size = New System.Drawing.Size(96, 24)
    Me.btnChoosePrinter.TabIndex = 2
    Me.btnChoosePrinter.Text = "Einrichten..."
    '
    'btnPageSetup
    '
    Me.btnPageSetup.FlatStyle = System.Windows.Forms.FlatStyle.System
    Me.btnPageSetup.Location = New System.Drawing.Point(304, 216)
    Me.btnPageSetup.Name = "btnPageSetup"
    Me.btnPageSetup.Size = New System.Drawing.Size(112, 24)
    Me.btnPageSetup.TabIndex = 3
    Me.btnPageSetup.Text = "Seite einrichten..."
    '
    'btnCancel
    '
    Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
    Me.btnCancel.FlatStyle = System.Windows.Forms.FlatStyle.System
    Me.btnCancel.Location = New System.Drawing.Point(344, 256)
    Me.btnCancel.Name = "btnCancel"
    Me.btnCancel.Size = New System.Drawing.Size(75, 23)
    Me.btnCancel.TabIndex = 6
    Me.btnCancel.Text = "Abbrechen"
    '
    'Label2
    '
    Me.Label2.Location = New System.Drawing.Point(16, 32)
    Me.Label2.Name = "Label2"
    Me.Label2.Size = New System.Drawing.Size(100, 16)
    Me.Label2.TabIndex = 7
    Me.Label2.Text = "Freier Text oben:"
    '
    'txtFreeText
    '
    Me.txtFreeText.Location = New System.Drawing.Point(16, 48)
    Me.txtFreeText.Name = "txtFreeText"
    Me.txtFreeText.Size = New System.Drawing.Size(352, 22)
    Me.txtFreeText.TabIndex = 8
    '
    'radAll
    '
    Me.radAll.Checked = True
    Me.radAll.FlatStyle = System.Windows.Forms.FlatStyle.System
    Me.radAll.Location = New System.Drawing.Point(16, 112)
    Me.radAll.Name = "radAll"
    Me.radAll.Size = New System.Drawing.Size(48, 24)
    Me.radAll.TabIndex = 11
    Me.radAll.TabStop = True
    Me.radAll.Text = "Alles"
    '
    'radTables
    '
    Me.radTables.FlatStyle = System.Windows.Forms.FlatStyle.System
    Me.radTables.Location = New System.Drawing.Point(16, 136)
    Me.radTables.Name = "radTables"
    Me.radTables.Size = New System.Drawing.Size(64, 24)
    Me.radTables.TabIndex = 12
    Me.radTables.Text = "Tische"
    '
    'Label3
    '
    Me.Label3.Location = New System.Drawing.Point(88, 140)
    Me.Label3.Name = "Label3"
    Me.Label3.Size = New System.Drawing.Size(32, 16)
    Me.Label3.TabIndex = 13
    Me.Label3.Text = "von:"
    '
    'txtFrom
    '
    Me.txtFrom.Location = New System.Drawing.Point(120, 137)
    Me.txtFrom.Name = "txtFrom"
    Me.txtFrom.ReadOnly = True
    Me.txtFrom.Size = New System.Drawing.Size(32, 22)
    Me.txtFrom.TabIndex = 14
    '
    'Label4
    '
    Me.Label4.Location = New System.Drawing.Point(160, 140)
    Me.Label4.Name = "Label4"
    Me.Label4.Size = New System.Drawing.Size(24, 16)
    Me.Label4.TabIndex = 15
    Me.Label4.Text = "bis:"
    '
    'txtTo
    '
    Me.txtTo.Location = New System.Drawing.Point(184, 137)
    Me.txtTo.Name = "txtTo"
    Me.txtTo.ReadOnly = True
    Me.txtTo.Size = New System.Drawing.Size(32, 22)
    Me.txtTo.TabIndex = 16
    '
    'ep
    '
    Me.ep.ContainerControl = Me
    '
    'pnlBlanko
    '
    Me.pnlBlanko.Controls.Add(Me.txtCopies)
    Me.pnlBlanko.Controls.Add(Me.Label5)
    Me.pnlBlanko.Location = New System.Drawing.Point(16, 108)
    Me.pnlBlanko.Name = "pnlBlanko"
    Me.pnlBlanko.Size = New System.Drawing.Size(215, 58)
    Me.pnlBlanko.TabIndex = 18
    Me.pnlBlanko.Visible = False
    '
    'Label5
    '
    Me.Label5.AutoSize = True
    Me.Label5.Location = New System.Drawing.Point(3, 4)
    Me.Label5.Name = "Label5"
    Me.Label5.Size = New System.Drawing.Size(48, 14)
    Me.Label5.TabIndex = 0
    Me.Label5.Text = "Kopien:"
    '
    'txtCopies
    '
    Me.txtCopies.Location = New System.Drawing.Point(57, 0)
    Me.txtCopies.Name = "txtCopies"
    Me.txtCopies.Size = New System.Drawing.Size(43, 22)
    Me.txtCopies.TabIndex = 1
    Me.txtCopies.Text = "1"
    '
    'CtlHeadline3
    '
    Me.CtlHeadline3.AccessibleRole = System.Windows.Forms.AccessibleRole.None
    Me.CtlHeadline3.Caption = "Drucker"
    Me.CtlHeadline3.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.CtlHeadline3.Location = New System.Drawing.Point(8, 176)
    Me.CtlHeadline3.Name = "CtlHeadline3"
    Me.CtlHeadline3.Size = New System.Drawing.Size(408, 14)
    Me.CtlHeadline3.TabIndex = 17
    '
    'CtlHeadline2
    '
    Me.CtlHeadline2.AccessibleRole = System.Windows.Forms.AccessibleRole.None
    Me.CtlHeadline2.Caption = "Druckbereich"
    Me.CtlHeadline2.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.CtlHeadline2.Location = New System.Drawing.Point(8, 88)
    Me.CtlHeadline2.Name = "CtlHeadline2"
    Me.CtlHeadline2.Size = New System.Drawing.Size(408, 14)
    Me.CtlHeadline2.TabIndex = 10
    '
    'CtlHeadline1
    '
    Me.CtlHeadline1.AccessibleRole = System.Windows.Forms.AccessibleRole.None
    Me.CtlHeadline1.Caption = "Layout"
    Me.CtlHeadline1.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.CtlHeadline1.Location = New System.Drawing.Point(8, 8)
    Me.CtlHeadline1.Name = "CtlHeadline1"
    Me.CtlHeadline1.Size = New System.Drawing.Size(408, 14)
    Me.CtlHeadline1.TabIndex = 9
    '
    'frmPrintPlayerLists
    '
    Me.AutoScaleBaseSize = New System.Drawing.Size(6, 15)
    Me.ClientSize = New System.Drawing.Size(426, 287)
    Me.Controls.Add(Me.pnlBlanko)
    Me.Controls.Add(Me.CtlHeadline3)
    Me.Controls.Add(Me.txtTo)
    Me.Controls.Add(Me.Label4)
    Me.Controls.Add(Me.txtFrom)
    Me.Controls.Add(Me.Label3)
    Me.Controls.Add(Me.radTables)
    Me.Controls.Add(Me.radAll)
    Me.Controls.Add(Me.CtlHeadline2)
    Me.Controls.Add(Me.CtlHeadline1)
    Me.Controls.Add(Me.txtFreeText)
    Me.Controls.Add(Me.Label2)
    Me.Controls.Add(Me.btnCancel)
    Me.Controls.Add(Me.btnPageSetup)
    Me.Controls.Add(Me.btnChoosePrinter)
    Me.Controls.Add(Me.btnPreview)
    Me.Controls.Add(Me.btnPrint)
    Me.Controls.Add(Me.Label1)
    Me.Controls.Add(Me.cboPrinters)
    Me.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
    Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
    Me.MaximizeBox = False
    Me.MinimizeBox = False
    Me.Name = "frmPrintPlayerLists"
    Me.ShowInTaskbar = False
    Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
    Me.Text = "Spiellisten drucken"
    CType(Me.ep, System.ComponentModel.ISupportInitialize).EndInit()
    Me.pnlBlanko.ResumeLayout(False)
    Me.pnlBlanko.PerformLayout()
    Me.ResumeLayout(False)
    Me.PerformLayout()

  End Sub

End Class
