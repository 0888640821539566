''' <summary>
''' A modal dialog that either edits an existing player row or creates a new one. EditPlayer and
''' NewPlayer fill the fields and show the form; only on OK does ReadFields copy the fields into the
''' row, and NewPlayer then adds that row to the table with a fresh GUID. Save returns OK and Close
''' returns Abort. Save can be clicked only while a last name is entered. With Settings.TabEnter,
''' Enter moves to the next field instead of confirming the dialog.
''' </summary>
Public Class frmEditPlayer

    Inherits System.Windows.Forms.Form

    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Only OK writes back; closing leaves the row untouched.
    ''' </summary>
    Sub EditPlayer(ByVal PlayerRow As dsSkatAs.PlayersRow)
        btnSave.Text = "OK"
        Me.Text = "Spieler bearbeiten"
        ' Without an accept button, Enter reaches Editfield_KeyPress, which turns it into a move
        ' to the next field.
        If Settings.TabEnter Then Me.AcceptButton = Nothing

        ' Setting the last name fires TextChanged, which enables Save when it isn't empty.
        txtLastName.Text = ""
        If Not PlayerRow.IsLastNameNull Then txtLastName.Text = PlayerRow.LastName
        txtFirstName.Text = ""
        If Not PlayerRow.IsFirstNameNull Then txtFirstName.Text = PlayerRow.FirstName
        ' Without a stored status, the first entry of the list is preselected.
        cmbStatus.SelectedIndex = 0
        If Not PlayerRow.IsStatusNull Then cmbStatus.SelectedItem = PlayerRow.Status
        ' Checking first makes the following False a real change of the value, so the picker ends
        ' unchecked.
        dtpBirthdate.Checked = True
        dtpBirthdate.Checked = False
        ' A stored birthdate checks the picker; otherwise it stays unchecked, which ReadFields
        ' writes back as NULL.
        If Not PlayerRow.IsBirthdateNull Then
            dtpBirthdate.Checked = True
            dtpBirthdate.Value = PlayerRow.Birthdate
        End If
        txtEMail.Text = ""
        If Not PlayerRow.IseMailNull Then txtEMail.Text = PlayerRow.eMail
        txtStreet.Text = ""
        If Not PlayerRow.IsStreetNull Then txtStreet.Text = PlayerRow.Street
        txtZip.Text = ""
        If Not PlayerRow.IsZipNull Then txtZip.Text = PlayerRow.Zip
        txtCity.Text = ""
        If Not PlayerRow.IsCityNull Then txtCity.Text = PlayerRow.City

        ' Any other result, such as Abort from Close or Cancel from the window's close box, leaves
        ' the row as it was.
        If ShowDialog() = DialogResult.OK Then
            ReadFields(PlayerRow)
        End If
    End Sub

    ''' <summary>
    ''' Adds a row with a fresh GUID on OK and returns the dialog's result, so the caller can ask
    ''' for the next player while it is OK.
    ''' </summary>
    Function NewPlayer(ByVal PlayerTable As dsSkatAs.PlayersDataTable) As DialogResult
        Dim PlayerRow As dsSkatAs.PlayersRow

        btnSave.Text = "Erstellen"
        Me.Text = "Neuer Spieler"
        If Settings.TabEnter Then Me.AcceptButton = Nothing

        txtLastName.Text = ""
        txtFirstName.Text = ""
        cmbStatus.SelectedIndex = 0
        dtpBirthdate.Checked = True
        dtpBirthdate.Checked = False
        txtEMail.Text = ""
        txtStreet.Text = ""
        txtZip.Text = ""
        txtCity.Text = ""
        txtLastName.Select()

        ' The function's result is the dialog result, returned for every outcome, not only OK.
        NewPlayer = ShowDialog()
        If NewPlayer = DialogResult.OK Then
            PlayerRow = PlayerTable.NewPlayersRow
            ' The GUID is set before ReadFields and before the row joins the table.
            PlayerRow.Player_GUID = Guid.NewGuid
            ReadFields(PlayerRow)
            PlayerTable.AddPlayersRow(PlayerRow)
        End If
    End Function

    ''' <summary>
    ''' Every text field is written as entered, so an empty box gives an empty string, not NULL.
    ''' Only the birthdate becomes NULL, when the picker is unchecked.
    ''' </summary>
    Private Sub ReadFields(ByVal PlayerRow As dsSkatAs.PlayersRow)
        PlayerRow.LastName = txtLastName.Text
        PlayerRow.FirstName = txtFirstName.Text
        PlayerRow.Status = cmbStatus.Text
        If dtpBirthdate.Checked Then
            ' The .Date part drops the time of day.
            PlayerRow.Birthdate = dtpBirthdate.Value.Date
        Else
            PlayerRow.SetBirthdateNull()
        End If
        PlayerRow.eMail = txtEMail.Text
        PlayerRow.Street = txtStreet.Text
        PlayerRow.Zip = txtZip.Text
        PlayerRow.City = txtCity.Text
    End Sub

    ''' <summary>
    ''' Save stays disabled while the last name is empty, so a saved player always has one.
    ''' </summary>
    Private Sub txtLastName_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLastName.TextChanged
        btnSave.Enabled = txtLastName.Text.Length > 0
    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        DialogResult = DialogResult.OK
        Close()
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        ' Abort, not OK, tells EditPlayer and NewPlayer's callers that nothing is to be saved.
        DialogResult = DialogResult.Abort
        Close()
    End Sub

    Private Sub SelectText(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLastName.Enter, txtFirstName.Enter, txtEMail.Enter, txtStreet.Enter, txtZip.Enter, txtCity.Enter
        DirectCast(sender, TextBox).SelectAll()
    End Sub

    Private Sub Editfield_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtLastName.KeyPress, txtFirstName.KeyPress, cmbStatus.KeyPress, txtEMail.KeyPress, txtStreet.KeyPress, txtZip.KeyPress, txtCity.KeyPress
        'Acts like [Tab] to get to next control
        If Settings.TabEnter AndAlso e.KeyChar = ControlChars.Cr Then
            ' Moves the focus forward as Tab would; Handled keeps the Enter character from
            ' reaching the field.
            ProcessTabKey(True)
            e.Handled = True
        End If
    End Sub

End Class
