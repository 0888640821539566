''' <summary>
''' Dialog that either edits an existing tourney row in place or creates and adds a new one, with
''' both modes sharing the same controls. EditTourney and NewTourney set the caption and button
''' text, fill or reset the fields, then block on ShowDialog. Only an OK result, which only btnSave
''' sets, copies the field values into a TourneysRow. An unticked date picker maps to a null
''' TourneyDate. When Settings.TabEnter is on, Enter in a text box moves focus onward.
''' </summary>
Public Class frmEditTourney

    Inherits System.Windows.Forms.Form

    Public Sub New()
        InitializeComponent()
    End Sub

    Sub EditTourney(ByVal TourneyRow As dsSkatAs.TourneysRow)
        btnSave.Text = "OK"
        Me.Text = "Turnier bearbeiten"

        If Settings.TabEnter Then
            ' Without an accept button, Enter no longer triggers save, so Editfield_KeyPress can
            ' use it to move focus.
            Me.AcceptButton = Nothing
        End If

        txtName.Text = TourneyRow.Name
        txtLocation.Text = TourneyRow.Location
        If Not TourneyRow.IsTourneyDateNull Then
            dtpTourneyDate.Checked = True
            dtpTourneyDate.Value = TourneyRow.TourneyDate
        Else
            ' frmTourneys edits several tourneys with one form, so a date ticked before is cleared.
            dtpTourneyDate.Checked = False
        End If
        txtRemark.Text = TourneyRow.Remark

        ' Abort from btnClose, or closing the window, leaves the row untouched.
        If ShowDialog() = DialogResult.OK Then
            TourneyRow.Name = txtName.Text
            TourneyRow.Location = txtLocation.Text
            If dtpTourneyDate.Checked Then
                TourneyRow.TourneyDate = dtpTourneyDate.Value
            Else
                TourneyRow.SetTourneyDateNull()
            End If
            TourneyRow.Remark = txtRemark.Text
        End If
    End Sub

    Function NewTourney(ByVal TourneyTable As dsSkatAs.TourneysDataTable) As Guid

        btnSave.Text = "Erstellen"
        Me.Text = "Neues Turnier"

        ' Ticking and then unticking leaves the date off, so a new tourney gets no date unless the
        ' user ticks it.
        dtpTourneyDate.Checked = True
        dtpTourneyDate.Checked = False

        Dim TourneyRow As dsSkatAs.TourneysRow

        ' On any other result no row is created and the function ends without Return, so the
        ' caller gets Guid's default value.
        If ShowDialog() = DialogResult.OK Then

            TourneyRow = TourneyTable.NewTourneysRow
            TourneyRow.Tourney_GUID = Guid.NewGuid
            TourneyRow.Name = txtName.Text
            TourneyRow.Location = txtLocation.Text
            If dtpTourneyDate.Checked Then
                TourneyRow.TourneyDate = dtpTourneyDate.Value
            Else
                TourneyRow.SetTourneyDateNull()
            End If
            TourneyRow.Remark = txtRemark.Text
            TourneyTable.AddTourneysRow(TourneyRow)
            Return TourneyRow.Tourney_GUID
        End If

    End Function

    Private Sub txtName_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtName.TextChanged
        If txtName.Text.Length > 0 Then
            btnSave.Enabled = True
        Else
            btnSave.Enabled = False
        End If
    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        DialogResult = DialogResult.OK
        Close()
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        DialogResult = DialogResult.Abort
        Close()
    End Sub

    Private Sub SelectText(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtName.Enter, txtLocation.Enter, txtRemark.Enter
        ' Selecting all on entry lets typing replace the whole field.
        DirectCast(sender, TextBox).SelectAll()
    End Sub

    Private Sub Editfield_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtName.KeyPress, txtLocation.KeyPress, txtRemark.KeyPress
        'Acts like [Tab] to get to next control
        If Settings.TabEnter Then
            If e.KeyChar = ControlChars.Cr Then
                ProcessTabKey(True)
                ' Marking the key as handled keeps the carriage return out of the text box.
                e.Handled = True
            End If
        End If
    End Sub

End Class
