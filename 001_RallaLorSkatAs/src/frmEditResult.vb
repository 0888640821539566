' Edits the saved results of one table in one series of a tourney. ShowDialog loads that table's
' Results rows, fills one row of text boxes per seat (addressed by TablePosition 1 to 4), shows
' the form modally and, on OK, writes the values back through DataAccess. While the form is open,
' leaving any points, won or lost box recomputes every seat's total, and closing does the same.
' The total boxes, not the raw inputs, decide whether a seat is saved with values or with nulls.
Imports System.Drawing
Imports System.ComponentModel
Imports System.Windows.Forms
Public Class frmEditResult

    ''' <summary>
    ''' Filled by ShowDialog before the form is shown; the same row objects are edited and passed to
    ''' UpdateResultDT after OK.
    ''' </summary>
    Private ResultsDT As dsSkatAs.ResultsDataTable
    ''' <summary>
    ''' Maps a seat number to its name box; an index outside 1 to 4 matches no Case and returns
    ''' Nothing.
    ''' </summary>
    Private ReadOnly Property txtName(ByVal Index As Integer) As TextBox
        Get
            Select Case Index
                Case 1
                    Return txtName1
                Case 2
                    Return txtName2
                Case 3
                    Return txtName3
                Case 4
                    Return txtName4
            End Select

        End Get
    End Property
    ''' <summary>
    ''' Seat number to points box, same mapping as txtName.
    ''' </summary>
    Private ReadOnly Property txtPoints(ByVal Index As Integer) As TextBox
        Get
            Select Case Index
                Case 1
                    Return txtPoints1
                Case 2
                    Return txtPoints2
                Case 3
                    Return txtPoints3
                Case 4
                    Return txtPoints4
            End Select
        End Get
    End Property
    ''' <summary>
    ''' Seat number to games-won box, same mapping as txtName.
    ''' </summary>
    Private ReadOnly Property txtWon(ByVal Index As Integer) As TextBox
        Get
            Select Case Index
                Case 1
                    Return txtWon1
                Case 2
                    Return txtWon2
                Case 3
                    Return txtWon3
                Case 4
                    Return txtWon4
            End Select

        End Get
    End Property
    ''' <summary>
    ''' Seat number to games-lost box; CalculatePoints reads all four through this to total the
    ''' other players' losses.
    ''' </summary>
    Private ReadOnly Property txtLost(ByVal Index As Integer) As TextBox
        Get
            Select Case Index
                Case 1
                    Return txtLost1
                Case 2
                    Return txtLost2
                Case 3
                    Return txtLost3
                Case 4
                    Return txtLost4
            End Select

        End Get
    End Property

    ''' <summary>
    ''' Seat number to total box; ShowDialog reads these after the dialog closes to decide between
    ''' saving values and saving nulls.
    ''' </summary>
    Private ReadOnly Property txtTotal(ByVal Index As Integer) As TextBox
        Get
            Select Case Index
                Case 1
                    Return txtTotal1
                Case 2
                    Return txtTotal2
                Case 3
                    Return txtTotal3
                Case 4
                    Return txtTotal4
            End Select

        End Get
    End Property
    ''' <summary>
    ''' Overload used instead of the plain ShowDialog. It returns OK only after the rows were saved,
    ''' otherwise Cancel.
    ''' </summary>
    Public Overloads Function ShowDialog(ByVal Tourney_GUID As Guid, ByVal Series As Integer, ByVal TableNumber As Integer) As DialogResult
        Dim TempResultsRow As dsSkatAs.ResultsRow
        Dim ResultsWhere As New WhereBuilder
        Cursor.Current = Cursors.WaitCursor

        ' With TabEnter on, Enter moves to the next box (see ValidateInput), so it must not also
        ' press the accept button.
        If Settings.TabEnter Then
            Me.AcceptButton = Nothing
        End If

        ResultsWhere.Add("Tourney_GUID", Tourney_GUID.ToString, WhereBuilder.Fieldtype.GUID)
        ResultsWhere.Add("Series", Series.ToString, WhereBuilder.Fieldtype.Numeric)
        ResultsWhere.Add("TableNumber", TableNumber.ToString, WhereBuilder.Fieldtype.Numeric)

        ' Rows are addressed by TablePosition when boxes are filled, so the ordering only affects
        ' iteration order.
        ResultsDT = DataAccess.GetResultDT("SELECT * FROM Results WHERE " & ResultsWhere.Text & " ORDER BY TablePosition")

        ' Hidden by default so a three-player table shows three seats; it also selects the factor
        ' in CalculatePoints.
        pnlPlayer4.Visible = False


        Headline.Caption = "Ergebnisse von Tisch " & TableNumber.ToString
        For Each TempResultsRow In ResultsDT.Rows
            If TempResultsRow.TablePosition = 4 Then pnlPlayer4.Visible = True
            Dim TempPlayersRow As dsSkatAs.PlayersRow = DataAccess.PlayerLookUp(TempResultsRow.Player_GUID)

            txtName(TempResultsRow.TablePosition).Text = TempPlayersRow.LastName & ", " & TempPlayersRow.FirstName
            ' A null column leaves its box empty, so a seat without a result keeps an empty total
            ' and stays null if saved again.
            If Not TempResultsRow.IsPointsNull Then
                txtPoints(TempResultsRow.TablePosition).Text = TempResultsRow.Points.ToString
            End If
            If Not TempResultsRow.IsGamesWonNull Then
                txtWon(TempResultsRow.TablePosition).Text = TempResultsRow.GamesWon.ToString
            End If
            If Not TempResultsRow.IsGamesLostNull Then
                txtLost(TempResultsRow.TablePosition).Text = TempResultsRow.GamesLost.ToString
            End If
            If Not TempResultsRow.IsTotalPointsNull Then
                txtTotal(TempResultsRow.TablePosition).Text = TempResultsRow.TotalPoints.ToString
            End If
        Next
        Cursor.Current = Cursors.Default
        ' Blocks until the form closes; the Closing handler has recomputed all totals by the time
        ' control returns here.
        Me.ShowDialog()

        If Me.DialogResult = Windows.Forms.DialogResult.OK Then
            For Each TempResultsRow In ResultsDT.Rows
                ' A seat with an empty total is stored as all nulls. Otherwise empty or
                ' non-numeric inputs are stored as 0. For example, points 1000 with won and lost
                ' left empty saves points 1000, won 0, lost 0, total 1000.
                If txtTotal(TempResultsRow.TablePosition).Text.Length > 0 Then
                    If IsNumeric(txtPoints(TempResultsRow.TablePosition).Text) Then
                        TempResultsRow.Points = CInt(txtPoints(TempResultsRow.TablePosition).Text)
                    Else
                        TempResultsRow.Points = 0
                    End If

                    If IsNumeric(txtWon(TempResultsRow.TablePosition).Text) Then
                        TempResultsRow.GamesWon = CInt(txtWon(TempResultsRow.TablePosition).Text)
                    Else
                        TempResultsRow.GamesWon = 0
                    End If

                    If IsNumeric(txtLost(TempResultsRow.TablePosition).Text) Then
                        TempResultsRow.GamesLost = CInt(txtLost(TempResultsRow.TablePosition).Text)
                    Else
                        TempResultsRow.GamesLost = 0
                    End If

                    ' Total boxes are only filled from Integer values, so no IsNumeric check is
                    ' made here.
                    TempResultsRow.TotalPoints = CInt(txtTotal(TempResultsRow.TablePosition).Text)
                Else
                    TempResultsRow.SetPointsNull()
                    TempResultsRow.SetGamesWonNull()
                    TempResultsRow.SetGamesLostNull()
                    TempResultsRow.SetTotalPointsNull()
                End If
            Next
            ' Writes back every loaded row of the table, including seats just set to null.
            DataAccess.UpdateResultDT(ResultsDT)
            ShowDialog = Windows.Forms.DialogResult.OK
        Else
            ShowDialog = Windows.Forms.DialogResult.Cancel
        End If
    End Function

#Region "Berechnung"
    Private Sub ValidateInput(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPoints4.KeyPress, txtPoints3.KeyPress, txtPoints2.KeyPress, txtPoints1.KeyPress, txtWon4.KeyPress, txtWon3.KeyPress, txtWon2.KeyPress, txtWon1.KeyPress, txtLost4.KeyPress, txtLost3.KeyPress, txtLost2.KeyPress, txtLost1.KeyPress
        ' Handling the key stops the Enter character from going further once focus has moved on.
        If Settings.TabEnter AndAlso e.KeyChar = ControlChars.Cr Then
            Me.ProcessTabKey(True)
            e.Handled = True
        End If

        ' Only digits, control keys such as Backspace, and the minus sign get through.
        If Not (Char.IsNumber(e.KeyChar) Or Char.IsControl(e.KeyChar) Or e.KeyChar = "-") Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Computes one seat's total from its own inputs and the losses of the other seats.
    ''' </summary>
    Private Sub CalculatePoints(ByVal Spieler As Integer)
        Dim Total As Integer
        Dim Won As Integer
        Dim Lost As Integer
        Dim Player As Integer
        Dim Factor As Integer
        Dim Points As Integer

        ' All three inputs empty means no result, and the cleared total makes ShowDialog store
        ' nulls for this seat.
        If txtPoints(Spieler).Text = "" And txtWon(Spieler).Text = "" And txtLost(Spieler).Text = "" Then
            txtTotal(Spieler).Text = ""
            Exit Sub
        End If

        If IsNumeric(txtPoints(Spieler).Text) Then
            Points = CInt(txtPoints(Spieler).Text)
        Else
            Points = 0
        End If

        If IsNumeric(txtWon(Spieler).Text) Then
            Won = CInt(txtWon(Spieler).Text)
        Else
            Won = 0
        End If

        If IsNumeric(txtLost(Spieler).Text) Then
            Lost = CInt(txtLost(Spieler).Text)
        Else
            Lost = 0
        End If


        ' Sums lost games over all four seats, then subtracts this seat's own. With lost values 2,
        ' 1 and 0, seat 1 gets 3 - 2 = 1.
        For Player = 1 To 4
            If IsNumeric(txtLost(Player).Text) Then Total += CInt(txtLost(Player).Text)
        Next

        If IsNumeric(txtLost(Spieler).Text) Then Total -= CInt(txtLost(Spieler).Text)
        ' Negative entries could push the sum below zero; it is clamped so the factor term never
        ' lowers the score.
        If Total < 0 Then Total = 0

        ' The per-game value for others' losses is 30 at a four-player table and 40 at a
        ' three-player one.
        If pnlPlayer4.Visible Then
            Factor = 30
        Else
            Factor = 40
        End If

        ' The score is Points + max(Won - Lost, 0) * 50 + (games lost by the other players) *
        ' Factor. With three players, Points 1000, Won 5, Lost 2 and 3 games lost by the others,
        ' that is 1000 + 3 * 50 + 3 * 40 = 1270.
        Total = ((Points + (CInt(IIf(Won - Lost < 0, 0, Won - Lost)) * 50) + (Total * Factor)))

        txtTotal(Spieler).Text = Total.ToString
    End Sub

    ''' <summary>
    ''' Every seat is recomputed because one seat's lost count feeds into the totals of all the
    ''' others.
    ''' </summary>
    Private Sub CalculatePlayers(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPoints4.Leave, txtPoints3.Leave, txtPoints2.Leave, txtPoints1.Leave, txtWon4.Leave, txtWon3.Leave, txtWon2.Leave, txtWon1.Leave, txtLost4.Leave, txtLost3.Leave, txtLost2.Leave, txtLost1.Leave
        Dim Player As Integer


        For Player = 1 To 4
            CalculatePoints(Player)
        Next

    End Sub

    ''' <summary>
    ''' Recomputes totals just before closing so that ShowDialog saves them from the latest input.
    ''' </summary>
    Private Sub frmEditResult_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        Dim Player As Integer

        For Player = 1 To 4
            CalculatePoints(Player)
        Next
    End Sub

    ''' <summary>
    ''' Clears all editable boxes and then recomputes, which blanks every total, so an OK afterwards
    ''' stores nulls for all seats.
    ''' </summary>
    Private Sub btnClear_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnClear.Click
        Dim MyControl As Control
        Dim Spieler As Integer

        ' Only text boxes placed directly on the form are reached here; read-only ones, such as
        ' the names, keep their text.
        For Each MyControl In Me.Controls
            If MyControl.GetType Is GetType(TextBox) Then
                If Not CType(MyControl, TextBox).ReadOnly Then
                    CType(MyControl, TextBox).Text = ""
                End If
            End If
        Next

        ' Every control in pnlPlayer4 is cast to TextBox without a type check, so the panel must
        ' hold only text boxes.
        For Each MyControl In pnlPlayer4.Controls
            If Not CType(MyControl, TextBox).ReadOnly Then
                CType(MyControl, TextBox).Text = ""
            End If
        Next

        For Spieler = 1 To 4
            CalculatePoints(Spieler)
        Next
    End Sub

    ''' <summary>
    ''' Selecting the whole text on entry lets typed digits replace the old value instead of being
    ''' appended to it.
    ''' </summary>
    Private Sub SelectText(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPoints4.Enter, txtPoints3.Enter, txtPoints2.Enter, txtPoints1.Enter, txtWon4.Enter, txtWon3.Enter, txtWon2.Enter, txtWon1.Enter, txtLost4.Enter, txtLost3.Enter, txtLost2.Enter, txtLost1.Enter
        CType(sender, TextBox).SelectAll()
    End Sub

#End Region

End Class
