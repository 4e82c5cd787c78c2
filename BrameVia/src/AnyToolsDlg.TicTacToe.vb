' Runs a two-player noughts-and-crosses game on nine buttons, with player one marking "O" and
' player two marking "X". Each of the nine click handlers passes its square's index to
' TTTButton_Click, which marks and locks that square, switches the turn and calls CheckForWinner.
' A win goes through EndTheGame and a full board is scored as a draw; both then call
' ResetTheBoard, which clears the squares and writes the counters to the score boxes. The counters
' intTurn, intGames, intP1Wins, intP2Wins, intDraws and intWinner are shared by all these methods,
' and ClearTicTacToe sets them back to their starting values.
Partial Friend Class AnyToolsDlg
    Inherits System.Windows.Forms.Form

    'Tic Tac Toe

    Private Structure Calculator
        Public Value1 As Double
        Public Value2 As Double
        Public LastOper As String
        Public Temp1 As Double
        Public Temp2 As Double
        Public Results As Double
        Public Status1 As Boolean
        Public Status2 As Boolean
        Public NewEntry As Boolean
    End Structure

    ''' <summary>
    ''' Starts a new session: player one (intTurn = 1) moves first and every total is zeroed. The
    ''' totals must be set before ResetTheBoard is called, because that call copies them into the
    ''' score boxes. With On Error Resume Next, a statement that fails is skipped and the rest still
    ''' run.
    ''' </summary>
    Private Sub ClearTicTacToe()
        On Error Resume Next
        intTurn = 1
        intGames = 0
        intP1Wins = 0
        intP2Wins = 0
        intDraws = 0

        ResetTheBoard()
    End Sub
    Private Sub btnTTT0_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTTT0.Click
        TTTButton_Click(0)
    End Sub
    Private Sub btnTTT1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTTT1.Click
        TTTButton_Click(1)
    End Sub
    Private Sub btnTTT2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTTT2.Click
        TTTButton_Click(2)
    End Sub
    Private Sub btnTTT3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTTT3.Click
        TTTButton_Click(3)
    End Sub
    Private Sub btnTTT4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTTT4.Click
        TTTButton_Click(4)
    End Sub
    Private Sub btnTTT5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTTT5.Click
        TTTButton_Click(5)
    End Sub
    Private Sub btnTTT6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTTT6.Click
        TTTButton_Click(6)
    End Sub
    Private Sub btnTTT7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTTT7.Click
        TTTButton_Click(7)
    End Sub
    Private Sub btnTTT8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTTT8.Click
        TTTButton_Click(8)
    End Sub
    ''' <summary>
    ''' The squares are numbered row by row, so 0-2 is the top row, 3-5 the middle row and 6-8 the
    ''' bottom row. CheckForWinner relies on this numbering.
    ''' </summary>
    Private Sub TTTButton_Click(ByVal intButtonIndex As Int32)
        Dim strNextMove As String = "O"
        Dim strTemp() As String

        Try
            ' The mark comes from whose turn it is: intTurn 1 gives "O" and any other value gives
            ' "X".
            If intTurn = 1 Then
                strNextMove = "O"
            Else
                strNextMove = "X"
            End If

            Select Case intButtonIndex
                Case 0
                    btnTTT0.Text = strNextMove
                    ' A disabled square can't be clicked again, so each square's Text is set at
                    ' most once per game. The winner and draw counts depend on this.
                    btnTTT0.Enabled = False
                Case 1
                    btnTTT1.Text = strNextMove
                    btnTTT1.Enabled = False
                Case 2
                    btnTTT2.Text = strNextMove
                    btnTTT2.Enabled = False
                Case 3
                    btnTTT3.Text = strNextMove
                    btnTTT3.Enabled = False
                Case 4
                    btnTTT4.Text = strNextMove
                    btnTTT4.Enabled = False
                Case 5
                    btnTTT5.Text = strNextMove
                    btnTTT5.Enabled = False
                Case 6
                    btnTTT6.Text = strNextMove
                    btnTTT6.Enabled = False
                Case 7
                    btnTTT7.Text = strNextMove
                    btnTTT7.Enabled = False
                Case 8
                    btnTTT8.Text = strNextMove
                    btnTTT8.Enabled = False
            End Select

            ' The turn is switched before the winner check. After a winning move it therefore
            ' already points to the other player. For example, when O wins, intTurn is 2, which
            ' agrees with EndTheGame's "Player Two Goes Next".
            If intTurn = 1 Then
                intTurn = 2
                lblTurn.Text = "Player Two - Your Turn Now... Player One - You're up next!"
            Else
                intTurn = 1
                lblTurn.Text = "Player One - Your Turn Now... Player Two - You're up next!"
            End If

            ' Runs after every move, so a finished game is settled before the next click.
            CheckForWinner()
        Catch ex As Exception
            Any.ShowErrorMessage(ex.Message)
        Finally
            strTemp = Nothing
        End Try
    End Sub
    ''' <summary>
    ''' Tests the eight lines: three rows, three columns (0-3-6, 1-4-7, 2-5-8) and two diagonals
    ''' (0-4-8, 2-4-6). "O" is checked first, then "X". Within each If/ElseIf chain only the first
    ''' completed line counts, and intWinner records 1 or 2.
    ''' </summary>
    Private Sub CheckForWinner()
        On Error Resume Next
        Dim bolFoundWinner As Boolean

        'Check for O's:
        If btnTTT0.Text = "O" And btnTTT1.Text = "O" And btnTTT2.Text = "O" Then
            intWinner = 1
            bolFoundWinner = True
        ElseIf btnTTT3.Text = "O" And btnTTT4.Text = "O" And btnTTT5.Text = "O" Then
            intWinner = 1
            bolFoundWinner = True
        ElseIf btnTTT6.Text = "O" And btnTTT7.Text = "O" And btnTTT8.Text = "O" Then
            intWinner = 1
            bolFoundWinner = True
        ElseIf btnTTT0.Text = "O" And btnTTT3.Text = "O" And btnTTT6.Text = "O" Then
            intWinner = 1
            bolFoundWinner = True
        ElseIf btnTTT1.Text = "O" And btnTTT4.Text = "O" And btnTTT7.Text = "O" Then
            intWinner = 1
            bolFoundWinner = True
        ElseIf btnTTT2.Text = "O" And btnTTT5.Text = "O" And btnTTT8.Text = "O" Then
            intWinner = 1
            bolFoundWinner = True
        ElseIf btnTTT0.Text = "O" And btnTTT4.Text = "O" And btnTTT8.Text = "O" Then
            intWinner = 1
            bolFoundWinner = True
        ElseIf btnTTT2.Text = "O" And btnTTT4.Text = "O" And btnTTT6.Text = "O" Then
            intWinner = 1
            bolFoundWinner = True
        End If

        'Check for X's:
        If btnTTT0.Text = "X" And btnTTT1.Text = "X" And btnTTT2.Text = "X" Then
            intWinner = 2
            bolFoundWinner = True
        ElseIf btnTTT3.Text = "X" And btnTTT4.Text = "X" And btnTTT5.Text = "X" Then
            intWinner = 2
            bolFoundWinner = True
        ElseIf btnTTT6.Text = "X" And btnTTT7.Text = "X" And btnTTT8.Text = "X" Then
            intWinner = 2
            bolFoundWinner = True
        ElseIf btnTTT0.Text = "X" And btnTTT3.Text = "X" And btnTTT6.Text = "X" Then
            intWinner = 2
            bolFoundWinner = True
        ElseIf btnTTT1.Text = "X" And btnTTT4.Text = "X" And btnTTT7.Text = "X" Then
            intWinner = 2
            bolFoundWinner = True
        ElseIf btnTTT2.Text = "X" And btnTTT5.Text = "X" And btnTTT8.Text = "X" Then
            intWinner = 2
            bolFoundWinner = True
        ElseIf btnTTT0.Text = "X" And btnTTT4.Text = "X" And btnTTT8.Text = "X" Then
            intWinner = 2
            bolFoundWinner = True
        ElseIf btnTTT2.Text = "X" And btnTTT4.Text = "X" And btnTTT6.Text = "X" Then
            intWinner = 2
            bolFoundWinner = True
        End If

        ' EndTheGame clears the board before the draw count below runs. A win on the ninth square
        ' therefore finds zero marks and is not also scored as a draw.
        If bolFoundWinner = True Then
            EndTheGame()
        End If

        'see if it's a draw:
        Dim i As Int32
        Dim intOCount As Int32
        Dim intXCount As Int32

        intOCount = 0

        If btnTTT0.Text = "O" Then intOCount = intOCount + 1
        If btnTTT1.Text = "O" Then intOCount = intOCount + 1
        If btnTTT2.Text = "O" Then intOCount = intOCount + 1
        If btnTTT3.Text = "O" Then intOCount = intOCount + 1
        If btnTTT4.Text = "O" Then intOCount = intOCount + 1
        If btnTTT5.Text = "O" Then intOCount = intOCount + 1
        If btnTTT6.Text = "O" Then intOCount = intOCount + 1
        If btnTTT7.Text = "O" Then intOCount = intOCount + 1
        If btnTTT8.Text = "O" Then intOCount = intOCount + 1

        intXCount = 0

        If btnTTT0.Text = "X" Then intXCount = intXCount + 1
        If btnTTT1.Text = "X" Then intXCount = intXCount + 1
        If btnTTT2.Text = "X" Then intXCount = intXCount + 1
        If btnTTT3.Text = "X" Then intXCount = intXCount + 1
        If btnTTT4.Text = "X" Then intXCount = intXCount + 1
        If btnTTT5.Text = "X" Then intXCount = intXCount + 1
        If btnTTT6.Text = "X" Then intXCount = intXCount + 1
        If btnTTT7.Text = "X" Then intXCount = intXCount + 1
        If btnTTT8.Text = "X" Then intXCount = intXCount + 1

        ' The board is full when the O and X counts add up to 9, for example 5 O's and 4 X's after
        ' nine moves with no line made. A win earlier in this method would already have reset the
        ' board, so reaching 9 here means no winner.
        i = intOCount + intXCount
        If i = 9 Then
            Any.ShowInfoMessage("Draw!")
            ' A draw adds to both the game count and the draw count. It does not change either
            ' player's win count.
            intGames = intGames + 1
            intDraws = intDraws + 1
            ResetTheBoard()
            intWinner = 0
        End If


    End Sub
    ''' <summary>
    ''' Scores the win recorded in intWinner. A value of 1 credits player one; any other value
    ''' credits player two.
    ''' </summary>
    Private Sub EndTheGame()
        On Error Resume Next
        Dim strMsg As String

        If intWinner = 1 Then
            strMsg = "Player One Wins!" & vbCrLf & "Player Two Goes Next..."
            intP1Wins = intP1Wins + 1
        Else
            strMsg = "Player Two Wins!" & vbCrLf & "Player One Goes Next..."
            intP2Wins = intP2Wins + 1
        End If

        strMsg = strMsg & vbCrLf & vbCrLf

        ' Only wins are compared; draws are left out. For example, with 2 wins to 1 the message
        ' reads "Player one is in the lead with 2!", and at 1 win each it reads "The scores are
        ' tied at 1!".
        If intP1Wins > intP2Wins Then
            strMsg = strMsg & "Player one is in the lead with " & intP1Wins & "!"
        ElseIf intP2Wins > intP1Wins Then
            strMsg = strMsg & "Player two is in the lead with " & intP2Wins & "!"
        Else
            strMsg = strMsg & "The scores are tied at " & intP1Wins & "!"
        End If

        Any.ShowInfoMessage(strMsg)

        ' The game count is increased before ResetTheBoard so the score box shows the new total.
        ' intWinner is set back to 0 only after the message has used it.
        intGames = intGames + 1
        ResetTheBoard()
        intWinner = 0
    End Sub
    ''' <summary>
    ''' Clears and re-enables all nine squares, then writes the four counters into their text boxes.
    ''' Callers must update the counters before calling it, or the boxes show old values. intTurn is
    ''' left unchanged, so the next game starts with whoever follows the last move.
    ''' </summary>
    Private Sub ResetTheBoard()
        On Error Resume Next
        btnTTT0.Text = ""
        btnTTT1.Text = ""
        btnTTT2.Text = ""
        btnTTT3.Text = ""
        btnTTT4.Text = ""
        btnTTT5.Text = ""
        btnTTT6.Text = ""
        btnTTT7.Text = ""
        btnTTT8.Text = ""

        btnTTT0.Enabled = True
        btnTTT1.Enabled = True
        btnTTT2.Enabled = True
        btnTTT3.Enabled = True
        btnTTT4.Enabled = True
        btnTTT5.Enabled = True
        btnTTT6.Enabled = True
        btnTTT7.Enabled = True
        btnTTT8.Enabled = True

        txtGames.Text = CStr(intGames)
        txtScore1.Text = CStr(intP1Wins)
        txtScore2.Text = CStr(intP2Wins)
        txtDraws.Text = CStr(intDraws)
    End Sub

End Class
