''' <summary>
''' Start-up dialog that offers shortcuts into the main form. On load it shows the version and the
''' start-up setting, and looks up the last tourney by its stored GUID to enable or disable that
''' shortcut. Hovering a button shows its Tag as the description. Each click handler closes the
''' dialog, activates the main form and hands off to one of its actions, so it must be opened
''' through the ShowDialog overload that stores the main form.
''' </summary>
Public Class frmStartUp
    Private fMain As frmMain
    Private LastTourneyRow As dsSkatAs.TourneysRow
    ''' <summary>
    ''' Stores the main form before showing the dialog modally, because every click handler calls
    ''' into fMain.
    ''' </summary>
    Public Overloads Function ShowDialog(ByVal fMain As frmMain) As DialogResult
        Me.fMain = fMain

        Return Me.ShowDialog()
    End Function

    Private Sub frmStartUp_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim DT As dsSkatAs.TourneysDataTable
        Dim wb As WhereBuilder

        Me.lblVersion.Text = "Version " & Common.Version
        Me.chkShowStartUp.Checked = Settings.ShowStartUp


        ' An empty GUID means no tourney has been remembered, so the shortcut starts disabled.
        If Settings.LastTourneyGUID = "" Then
            Me.btnLastTourney.Enabled = False
        Else
            wb = New WhereBuilder
            wb.Add("Tourney_GUID", Settings.LastTourneyGUID, WhereBuilder.Fieldtype.GUID)
            DT = DataAccess.GetTourneyDT("SELECT * FROM Tourneys WHERE " + wb.Text)
            Try

                ' If no row matches the stored GUID, Rows(0) throws and the Catch disables the
                ' button instead of failing the load.
                Me.LastTourneyRow = DT.Rows(0)
                ' The Tag text doubles as the hover description, so the tourney name (and date, if
                ' set) is appended to it.
                Me.btnLastTourney.Tag = Me.btnLastTourney.Tag.ToString & vbNewLine & Me.LastTourneyRow.Name.ToString
                If Not Me.LastTourneyRow.IsTourneyDateNull Then Me.btnLastTourney.Tag = Me.btnLastTourney.Tag.ToString & " vom " & Me.LastTourneyRow.TourneyDate.ToShortDateString
            Catch
                Me.btnLastTourney.Enabled = False
            End Try
        End If
    End Sub

    Private Sub chkShowStartUp_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkShowStartUp.CheckedChanged
        ' Saved on every toggle, not when the dialog closes.
        Settings.ShowStartUp = Me.chkShowStartUp.Checked
    End Sub


    Private Sub btnMouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNewTourney.MouseHover, btnOpenTourney.MouseHover, btnLastTourney.MouseHover, btnNewDatabase.MouseHover, btnOpenDatabase.MouseHover, btnNewPlayer.MouseHover
        Me.lblDescription.Text = DirectCast(sender, Button).Tag.ToString
    End Sub

    Private Sub btnOpenTourney_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOpenTourney.Click
        ' The rest of the handler still runs after Close.
        Me.Close()
        Me.Visible = False
        Me.fMain.Activate()
        Me.fMain.TourneyManager(False)
    End Sub

    Private Sub btnLastTourney_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLastTourney.Click
        Me.Close()
        Me.Visible = False
        Me.fMain.Activate()
        Dim frmTourney As New frmTourney
        frmTourney.MdiParent = Me.fMain
        frmTourney.WindowState = FormWindowState.Maximized
        ' Only reachable when loading LastTourneyRow succeeded, since otherwise the button is
        ' disabled.
        frmTourney.Show(Me.LastTourneyRow)
    End Sub

    Private Sub btnNewTourney_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNewTourney.Click
        Me.Close()
        Me.Visible = False
        Me.fMain.Activate()
        ' Same hand-off as the open-tourney button, but passes True instead of False.
        Me.fMain.TourneyManager(True)
    End Sub

    Private Sub btnOpenDatabase_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOpenDatabase.Click
        Me.Close()
        Me.Visible = False
        Me.fMain.Activate()
        ' Calls the main form's menu handler directly, with this dialog as sender and no event
        ' args.
        Me.fMain.mnuFileOpen_Click(Me, Nothing)
    End Sub

    Private Sub btnNewDatabase_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNewDatabase.Click
        Me.Close()
        Me.Visible = False
        Me.fMain.Activate()
        Me.fMain.mnuFileNew_Click(Me, Nothing)
    End Sub

    Private Sub btnNewPlayer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNewPlayer.Click
        Me.Close()
        Me.Visible = False
        Me.fMain.Activate()
        Me.fMain.PlayerManager(True)
    End Sub
End Class
