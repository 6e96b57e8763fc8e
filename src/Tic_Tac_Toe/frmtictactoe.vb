' Runs a tic-tac-toe game on one form, either between two people or against the computer, and
' keeps an X score and an O score in two labels. The board exists only as control visibility: for
' cell N, a visible bbN means free, a visible xN means X and a visible oN means O, and each move
' hides bbN and shows one mark. A cell click places the mark of whichever of option1 (X) or
' option2 (O) is checked, then calls AIweak or AIImpossible for the computer's reply, then win()
' and draw(). The computer looks for a line it can complete, then one it must block, and otherwise
' hands off to aio or aix, which pick one of four fixed cell orders at random. reset() clears the
' board after a result but keeps the scores and the chosen side, while cmdnewgame_Click also
' zeroes the scores and reopens the side choice.
Namespace Tic_Tac_Toe
''' <summary>
''' The form holds no fields of its own. Mode, side and turn are read on each use from the Checked
''' state of twoplay, weak, option1 and option2, and the scores from the Text of lblxscore and
''' lbloscore, so changing any of those controls changes the game directly.
''' </summary>
Public Class frmtictactoe
    ''' <summary>
    ''' Asks for confirmation, then puts the form back in its starting state: empty board, both side
    ''' choices shown and unchecked, both scores at "0" and this button hidden. Unlike reset(),
    ''' which only clears the board after a result, this also discards the scores and requires a new
    ''' choice of side before any cell click can place a mark.
    ''' </summary>
    Private Sub cmdnewgame_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdnewgame.Click
        Dim stResponse As Integer
        ' MsgBox returns a MsgBoxResult, kept here in an Integer and compared with
        ' MsgBoxResult.Yes below. The YesNo style offers only the two answers.
        stResponse = MsgBox("Are you sure you want to start a new game? The present game will be lost and scores will be reset to 0!", MsgBoxStyle.YesNo, "New Game?")

        ' Any answer other than Yes, including closing the box, leaves
        ' the game and the scores as they are.
        If stResponse = MsgBoxResult.Yes Then
            ' Showing every bbN marks all nine cells free. draw() tests these same nine flags, so
            ' a game cannot count as drawn until they have been hidden again one by one.
            bb1.Visible = True
            bb2.Visible = True
            bb3.Visible = True
            bb4.Visible = True
            bb5.Visible = True
            bb6.Visible = True
            bb7.Visible = True
            bb8.Visible = True
            bb9.Visible = True

            ' Both marks of every cell are hidden so that no cell reads as X or O. The computer's
            ' line tests and win() look only at these flags, so a mark left showing here would
            ' count in the next game.
            o1.Visible = False
            o2.Visible = False
            o3.Visible = False
            o4.Visible = False
            o5.Visible = False
            o6.Visible = False
            o7.Visible = False
            o8.Visible = False
            o9.Visible = False
            x1.Visible = False
            x2.Visible = False
            x3.Visible = False
            x4.Visible = False
            x5.Visible = False
            x6.Visible = False
            x7.Visible = False
            x8.Visible = False
            x9.Visible = False


            ' Unchecking the side choices raises their CheckedChanged handlers, but those handlers
            ' act only when Checked becomes True, so nothing else changes here. With both
            ' unchecked, a cell click places no mark and shows the prompt to pick X or O.
            option1.Visible = True
            option1.Checked = False
            option2.Visible = True
            option2.Checked = False

            ' The scores go back to "0", which is text that win() can read with Integer.Parse when
            ' it next adds a point.
            lblxscore.Text = "0"
            lbloscore.Text = "0"

            ' The button stays hidden until option1 or option2 is checked, because their handlers
            ' are what show it again.
            cmdnewgame.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Places the checked side's mark in cell 1, lets the computer reply, then checks for a win and
    ''' a draw. bb2_Click to bb9_Click repeat this body for their own cells. The cell can only be
    ''' clicked while bb1 is visible, because hidden controls receive no clicks, so this path puts
    ''' marks only on free cells. Side and mode are not stored anywhere; they are read from the
    ''' controls on every click.
    ''' </summary>
    Private Sub bb1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bb1.Click
        ' In two-player mode with X to move, X is placed and the turn passes to O by checking
        ' option2.
        If option1.Checked = True And twoplay.Checked = True Then
            bb1.Visible = False
            x1.Visible = True
            o1.Visible = False

            ' If this changes option2, its handler option2_CheckedChanged_1 runs before the next
            ' line and hides both side choices, shows cmdnewgame and writes its own prompt. The
            ' next click takes the O branch only if option1 is no longer checked, so alternation
            ' depends on checking option2 clearing option1.
            option2.Checked = True
            ' This replaces the prompt that option2's handler wrote during the line above.
            display.Text = "O To Play!"
        ElseIf option1.Checked = True And twoplay.Checked = False Then
            ' Against the computer the human keeps X, so option1 stays checked and the reply comes
            ' from the AI call below.
            bb1.Visible = False
            x1.Visible = True
            o1.Visible = False
            display.Text = ""

        ElseIf option2.Checked = True And twoplay.Checked = True Then
            ' In two-player mode with O to move, this mirrors the X branch and hands the turn back
            ' by checking option1, whose handler also runs during that assignment.
            bb1.Visible = False
            o1.Visible = True
            x1.Visible = False

            option1.Checked = True
            display.Text = "X to Play!"
        ElseIf option2.Checked = True And twoplay.Checked = False Then
            ' The human is playing O against the computer, and the AI call below answers with X.
            bb1.Visible = False
            o1.Visible = True
            x1.Visible = False
            display.Text = ""

        Else
            ' Reached when neither side is checked. No cell changes, the AI methods called next
            ' make no move either, and in single-player mode they repeat this prompt.
            display.Text = "You must select 'X' or 'O' to play!"
        End If

        ' The AI call runs on every click, including in two-player mode, where both AI methods
        ' stop at their first test without moving. The reply is made even when the human's move
        ' has just completed a line; win() then credits the human through its option-checked
        ' branches before looking at the computer's lines.
        If weak.Checked = True Then
            AIweak()
        Else : AIImpossible()
        End If
        ' Runs after the computer's reply, so both checks see the human's move and the computer's
        ' together. win() comes before draw(), and each calls reset() when it ends the game.
        win()
        draw()
    End Sub

    ''' <summary>
    ''' After a Yes, both score labels go to zero; the board, the side choice and the turn are left
    ''' untouched.
    ''' </summary>
    Private Sub cmdresetscore_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdresetscore.Click
        Dim stResponse As Integer
        ' This is the same Yes/No confirmation as the new-game prompt, but only the score labels
        ' change afterwards.
        stResponse = MsgBox("Are you sure you want to reset scores to 0?", MsgBoxStyle.YesNo, "Reset Scores?")
        ' Answering No leaves the scores unchanged.
        If stResponse = MsgBoxResult.Yes Then
            lblxscore.Text = "0"
            lbloscore.Text = "0"
        End If
    End Sub

    ''' <summary>
    ''' Runs whenever option1 changes, including when a two-player click checks it and when
    ''' cmdnewgame_Click unchecks it, but only a change to checked does anything. Choosing X hides
    ''' both choices, so the side cannot be switched until cmdnewgame_Click shows them again.
    ''' </summary>
    Private Sub option1_CheckedChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles option1.CheckedChanged
        ' In single-player mode the human is X and clicks first, so no prompt is needed.
        If option1.Checked = True And twoplay.Checked = False Then
            option1.Visible = False
            option2.Visible = False

            cmdnewgame.Visible = True
            display.Text = ""
        End If

        ' In two-player mode a checked option1 means X moves next. When a cell handler checks
        ' option1, it overwrites this prompt right afterwards.
        If option1.Checked = True And twoplay.Checked = True Then
            option1.Visible = False
            option2.Visible = False

            cmdnewgame.Visible = True
            display.Text = "X to Play!"
        End If
    End Sub

    ''' <summary>
    ''' Mirrors option1's handler for O. In two-player mode a checked option2 means O moves next.
    ''' </summary>
    Private Sub option2_CheckedChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles option2.CheckedChanged
        ' In single-player mode the human is O but still moves first, because the computer only
        ' moves in reply to a cell click.
        If option2.Checked = True And twoplay.Checked = False Then
            option1.Visible = False
            option2.Visible = False

            cmdnewgame.Visible = True
            display.Text = ""

        End If

        If option2.Checked = True And twoplay.Checked = True Then
            option1.Visible = False
            option2.Visible = False

            cmdnewgame.Visible = True
            display.Text = "O to Play!"
        End If
    End Sub


    ''' <summary>
    ''' Same steps as bb1_Click for cell 2, which lies on row 1 and column 2 in the AI and win
    ''' tests.
    ''' </summary>
    Private Sub bb2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bb2.Click
        If option1.Checked = True And twoplay.Checked = True Then
            bb2.Visible = False
            x2.Visible = True
            o2.Visible = False

            option2.Checked = True
            display.Text = "O To Play!"
        ElseIf option1.Checked = True And twoplay.Checked = False Then
            bb2.Visible = False
            x2.Visible = True
            o2.Visible = False

            display.Text = ""
        ElseIf option2.Checked = True And twoplay.Checked = True Then
            bb2.Visible = False
            o2.Visible = True
            x2.Visible = False

            option1.Checked = True
            display.Text = "X to Play!"
        ElseIf option2.Checked = True And twoplay.Checked = False Then
            bb2.Visible = False
            o2.Visible = True
            x2.Visible = False

            display.Text = ""
        Else
            display.Text = "You must select 'X' or 'O' to play!"
        End If

        If weak.Checked = True Then
            AIweak()
        Else : AIImpossible()
        End If
        win()
        draw()
    End Sub

    ''' <summary>
    ''' Same steps as bb1_Click for cell 3, a corner on row 1, column 3 and the 3-5-7 diagonal.
    ''' </summary>
    Private Sub bb3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bb3.Click
        If option1.Checked = True And twoplay.Checked = True Then
            bb3.Visible = False
            x3.Visible = True
            o3.Visible = False

            option2.Checked = True
            display.Text = "O to Play!"
        ElseIf option1.Checked = True And twoplay.Checked = False Then
            bb3.Visible = False
            x3.Visible = True
            o3.Visible = False

            display.Text = ""
        ElseIf option2.Checked = True And twoplay.Checked = True Then
            bb3.Visible = False
            o3.Visible = True
            x3.Visible = False

            option1.Checked = True
            display.Text = "X to Play!"
        ElseIf option2.Checked = True And twoplay.Checked = False Then
            bb3.Visible = False
            o3.Visible = True
            x3.Visible = False

            display.Text = ""
        Else
            display.Text = "You must select 'X' or 'O' to play!"
        End If

        If weak.Checked = True Then
            AIweak()
        Else : AIImpossible()
        End If
        win()
        draw()
    End Sub

    ''' <summary>
    ''' Same steps as bb1_Click for cell 4, on row 2 and column 1.
    ''' </summary>
    Private Sub bb4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bb4.Click
        If option1.Checked = True And twoplay.Checked = True Then
            bb4.Visible = False
            x4.Visible = True
            o4.Visible = False

            option2.Checked = True
            display.Text = "O to Play!"
        ElseIf option1.Checked = True And twoplay.Checked = False Then
            bb4.Visible = False
            x4.Visible = True
            o4.Visible = False

            display.Text = ""
        ElseIf option2.Checked = True And twoplay.Checked = True Then
            bb4.Visible = False
            o4.Visible = True
            x4.Visible = False

            option1.Checked = True
            display.Text = "X to Play!"
        ElseIf option2.Checked = True And twoplay.Checked = False Then
            bb4.Visible = False
            o4.Visible = True
            x4.Visible = False

            display.Text = ""
        Else
            display.Text = "You must select 'X' or 'O' to play!"
        End If

        If weak.Checked = True Then
            AIweak()
        Else : AIImpossible()
        End If
        win()
        draw()
    End Sub

    ''' <summary>
    ''' Same steps as bb1_Click for cell 5, the centre, which belongs to row 2, column 2 and both
    ''' diagonals.
    ''' </summary>
    Private Sub bb5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bb5.Click
        If option1.Checked = True And twoplay.Checked = True Then
            bb5.Visible = False
            x5.Visible = True
            o5.Visible = False

            option2.Checked = True
            display.Text = "O To Play!"
        ElseIf option1.Checked = True And twoplay.Checked = False Then
            bb5.Visible = False
            x5.Visible = True
            o5.Visible = False

            display.Text = ""
        ElseIf option2.Checked = True And twoplay.Checked = True Then
            bb5.Visible = False
            o5.Visible = True
            x5.Visible = False

            option1.Checked = True
            display.Text = "X to Play!"
        ElseIf option2.Checked = True And twoplay.Checked = False Then
            bb5.Visible = False
            o5.Visible = True
            x5.Visible = False

            display.Text = ""
        Else
            display.Text = "You must select 'X' or 'O' to play!"
        End If

        If weak.Checked = True Then
            AIweak()
        Else : AIImpossible()
        End If
        win()
        draw()
    End Sub

    ''' <summary>
    ''' Same steps as bb1_Click for cell 6, on row 2 and column 3.
    ''' </summary>
    Private Sub bb6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bb6.Click
        If option1.Checked = True And twoplay.Checked = True Then
            bb6.Visible = False
            x6.Visible = True
            o6.Visible = False

            option2.Checked = True
            display.Text = "O To Play!"
        ElseIf option1.Checked = True And twoplay.Checked = False Then
            bb6.Visible = False
            x6.Visible = True
            o6.Visible = False

            display.Text = ""
        ElseIf option2.Checked = True And twoplay.Checked = True Then
            bb6.Visible = False
            o6.Visible = True
            x6.Visible = False

            option1.Checked = True
            display.Text = "X to Play!"
        ElseIf option2.Checked = True And twoplay.Checked = False Then
            bb6.Visible = False
            o6.Visible = True
            x6.Visible = False

            display.Text = ""
        Else
            display.Text = "You must select 'X' or 'O' to play!"
        End If

        If weak.Checked = True Then
            AIweak()
        Else : AIImpossible()
        End If
        win()
        draw()
    End Sub

    ''' <summary>
    ''' Same steps as bb1_Click for cell 7, a corner on row 3, column 1 and the 3-5-7 diagonal.
    ''' </summary>
    Private Sub bb7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bb7.Click
        If option1.Checked = True And twoplay.Checked = True Then
            bb7.Visible = False
            x7.Visible = True
            o7.Visible = False

            option2.Checked = True
            display.Text = "O To Play!"
        ElseIf option1.Checked = True And twoplay.Checked = False Then
            bb7.Visible = False
            x7.Visible = True
            o7.Visible = False

            display.Text = ""
        ElseIf option2.Checked = True And twoplay.Checked = True Then
            bb7.Visible = False
            o7.Visible = True
            x7.Visible = False

            option1.Checked = True
            display.Text = "X to Play!"
        ElseIf option2.Checked = True And twoplay.Checked = False Then
            bb7.Visible = False
            o7.Visible = True
            x7.Visible = False

            display.Text = ""
        Else
            display.Text = "You must select 'X' or 'O' to play!"
        End If

        If weak.Checked = True Then
            AIweak()
        Else : AIImpossible()
        End If
        win()
        draw()
    End Sub

    ''' <summary>
    ''' Same steps as bb1_Click for cell 8, on row 3 and column 2.
    ''' </summary>
    Private Sub bb8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bb8.Click
        If option1.Checked = True And twoplay.Checked = True Then
            bb8.Visible = False
            x8.Visible = True
            o8.Visible = False

            option2.Checked = True
            display.Text = "O To Play!"
        ElseIf option1.Checked = True And twoplay.Checked = False Then
            bb8.Visible = False
            x8.Visible = True
            o8.Visible = False

            display.Text = ""
        ElseIf option2.Checked = True And twoplay.Checked = True Then
            bb8.Visible = False
            o8.Visible = True
            x8.Visible = False

            option1.Checked = True
            display.Text = "X to Play!"
        ElseIf option2.Checked = True And twoplay.Checked = False Then
            bb8.Visible = False
            o8.Visible = True
            x8.Visible = False

            display.Text = ""
        Else
            display.Text = "You must select 'X' or 'O' to play!"
        End If

        If weak.Checked = True Then
            AIweak()
        Else : AIImpossible()
        End If
        win()
        draw()
    End Sub

    ''' <summary>
    ''' Same steps as bb1_Click for cell 9, a corner on row 3, column 3 and the 1-5-9 diagonal.
    ''' </summary>
    Private Sub bb9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bb9.Click
        If option1.Checked = True And twoplay.Checked = True Then
            bb9.Visible = False
            x9.Visible = True
            o9.Visible = False

            option2.Checked = True
            display.Text = "O To Play!"
        ElseIf option1.Checked = True And twoplay.Checked = False Then
            bb9.Visible = False
            x9.Visible = True
            o9.Visible = False

            display.Text = ""
        ElseIf option2.Checked = True And twoplay.Checked = True Then
            bb9.Visible = False
            o9.Visible = True
            x9.Visible = False

            option1.Checked = True
            display.Text = "X to Play!"
        ElseIf option2.Checked = True And twoplay.Checked = False Then
            bb9.Visible = False
            o9.Visible = True
            x9.Visible = False

            display.Text = ""
        Else
            display.Text = "You must select 'X' or 'O' to play!"
        End If

        If weak.Checked = True Then
            AIweak()
        Else : AIImpossible()
        End If
        win()
        draw()
    End Sub

    ''' <summary>
    ''' A click on the form background only changes the message and leaves the game state alone.
    ''' </summary>
    Private Sub frmtictactoe_click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Click
        display.Text = "Why are you clicking out here?"
    End Sub

    ''' <summary>
    ''' Makes the computer's move in single-player mode in two halves: the first places an O when
    ''' the human is X, and the second places an X when the human is O. The option tests let at most
    ''' one half move per call. Each half tries 24 completing patterns for its own mark (each of the
    ''' eight lines with its empty cell in each position), then the same 24 for the human's mark to
    ''' block, and otherwise calls aio or aix. Example: human X on 1 and 2, computer O on 5; no O
    ''' pair exists, so the block test x1, x2, bb3 puts O on 3.
    ''' </summary>
    Public Sub AIImpossible()
        ' In two-player mode the assignment leaves twoplay as it was, and the If chain ends
        ' without a move.
        If twoplay.Checked = True Then
            twoplay.Checked = True

            '---AI Move
        ElseIf option1.Checked = False And option2.Checked = False Then
            ' Neither side is chosen, so only the prompt is shown.
            display.Text = "You must select 'X' or 'O' to play!"
        ElseIf option2.Checked = True Then
            ' The human is O, so this half makes no move and the X half below replies.
            option2.Checked = True

            '---Check Row 1
        ElseIf o1.Visible = True And o2.Visible = True And bb3.Visible = True Then
            ' Own wins come first, in this line order: row 1, column 1, column 2, column 3, row 2,
            ' row 3, the 1-5-9 diagonal, then the 3-5-7 diagonal. Within each line the empty cell
            ' is tried at the third, second, then first position. The first match is taken, so
            ' when two lines could be completed, the earlier one in this order is played.
            o3.Visible = True
            x3.Visible = False
            bb3.Visible = False
            display.Text = ""

        ElseIf o1.Visible = True And bb2.Visible = True And o3.Visible = True Then
            o2.Visible = True
            x2.Visible = False
            bb2.Visible = False
            display.Text = ""

        ElseIf bb1.Visible = True And o2.Visible = True And o3.Visible = True Then
            o1.Visible = True
            x1.Visible = False
            bb1.Visible = False
            display.Text = ""

            '--- Check Column 1
        ElseIf o1.Visible = True And o4.Visible = True And bb7.Visible = True Then
            o7.Visible = True
            x7.Visible = False
            bb7.Visible = False
            display.Text = ""

        ElseIf o1.Visible = True And bb4.Visible = True And o7.Visible = True Then
            o4.Visible = True
            x4.Visible = False
            bb4.Visible = False
            display.Text = ""

        ElseIf bb1.Visible = True And o4.Visible = True And o7.Visible = True Then
            o1.Visible = True
            x1.Visible = False
            bb1.Visible = False
            display.Text = ""

            '--- Check Column 2
        ElseIf o2.Visible = True And o5.Visible = True And bb8.Visible = True Then
            o8.Visible = True
            x8.Visible = False
            bb8.Visible = False
            display.Text = ""

        ElseIf o2.Visible = True And bb5.Visible = True And o8.Visible = True Then
            o5.Visible = True
            x5.Visible = False
            bb5.Visible = False
            display.Text = ""

        ElseIf bb2.Visible = True And o5.Visible = True And o8.Visible = True Then
            o2.Visible = True
            x2.Visible = False
            bb2.Visible = False
            display.Text = ""

            '---Check Column 3
        ElseIf o3.Visible = True And o6.Visible = True And bb9.Visible = True Then
            o9.Visible = True
            x9.Visible = False
            bb9.Visible = False
            display.Text = ""

        ElseIf o3.Visible = True And bb6.Visible = True And o9.Visible = True Then
            o6.Visible = True
            x6.Visible = False
            bb6.Visible = False
            display.Text = ""

        ElseIf bb3.Visible = True And o6.Visible = True And o9.Visible = True Then
            o3.Visible = True
            x3.Visible = False
            bb3.Visible = False
            display.Text = ""

            '---Check Row 2
        ElseIf o4.Visible = True And o5.Visible = True And bb6.Visible = True Then
            o6.Visible = True
            x6.Visible = False
            bb6.Visible = False
            display.Text = ""

        ElseIf o4.Visible = True And bb5.Visible = True And o6.Visible = True Then
            o5.Visible = True
            x5.Visible = False
            bb5.Visible = False
            display.Text = ""

        ElseIf bb4.Visible = True And o5.Visible = True And o6.Visible = True Then
            o4.Visible = True
            x4.Visible = False
            bb4.Visible = False
            display.Text = ""

            '---Check Row 3
        ElseIf o7.Visible = True And o8.Visible = True And bb9.Visible = True Then
            o9.Visible = True
            x9.Visible = False
            bb9.Visible = False
            display.Text = ""

        ElseIf o7.Visible = True And bb8.Visible = True And o9.Visible = True Then
            o8.Visible = True
            x8.Visible = False
            bb8.Visible = False
            display.Text = ""

        ElseIf bb7.Visible = True And o8.Visible = True And o9.Visible = True Then
            o7.Visible = True
            x7.Visible = False
            bb7.Visible = False
            display.Text = ""

            '---Check Diagonals 1
        ElseIf o1.Visible = True And o5.Visible = True And bb9.Visible = True Then
            o9.Visible = True
            x9.Visible = False
            bb9.Visible = False
            display.Text = ""

        ElseIf o1.Visible = True And bb5.Visible = True And o9.Visible = True Then
            o5.Visible = True
            x5.Visible = False
            bb5.Visible = False
            display.Text = ""

        ElseIf bb1.Visible = True And o5.Visible = True And o9.Visible = True Then
            o1.Visible = True
            x1.Visible = False
            bb1.Visible = False
            display.Text = ""

            '---Check Diagonals 2
        ElseIf o3.Visible = True And o5.Visible = True And bb7.Visible = True Then
            o7.Visible = True
            x7.Visible = False
            bb7.Visible = False
            display.Text = ""

        ElseIf o3.Visible = True And bb5.Visible = True And o7.Visible = True Then
            o5.Visible = True
            x5.Visible = False
            bb5.Visible = False
            display.Text = ""

        ElseIf bb3.Visible = True And o5.Visible = True And o7.Visible = True Then
            o3.Visible = True
            x3.Visible = False
            bb3.Visible = False
            display.Text = ""

            '--- Defence Against X
            '--- Check X

            '--- Check Row 1
        ElseIf x1.Visible = True And x2.Visible = True And bb3.Visible = True Then
            ' Blocking starts only after all 24 O tests have failed, so completing a line is
            ' preferred to blocking one. Example: O on 4 and 5, X on 1 and 2, cells 3 and 6 free;
            ' row 2's test puts O on 6 and wins, and row 1 is never checked.
            o3.Visible = True
            x3.Visible = False
            bb3.Visible = False
            display.Text = ""

        ElseIf x1.Visible = True And bb2.Visible = True And x3.Visible = True Then
            o2.Visible = True
            x2.Visible = False
            bb2.Visible = False
            display.Text = ""

        ElseIf bb1.Visible = True And x2.Visible = True And x3.Visible = True Then
            o1.Visible = True
            x1.Visible = False
            bb1.Visible = False
            display.Text = ""

            '--- Check Column 1
        ElseIf x1.Visible = True And x4.Visible = True And bb7.Visible = True Then
            o7.Visible = True
            x7.Visible = False
            bb7.Visible = False
            display.Text = ""

        ElseIf x1.Visible = True And bb4.Visible = True And x7.Visible = True Then
            o4.Visible = True
            x4.Visible = False
            bb4.Visible = False
            display.Text = ""

        ElseIf bb1.Visible = True And x4.Visible = True And x7.Visible = True Then
            o1.Visible = True
            x1.Visible = False
            bb1.Visible = False
            display.Text = ""

            '--- Check Column 2
        ElseIf x2.Visible = True And x5.Visible = True And bb8.Visible = True Then
            o8.Visible = True
            x8.Visible = False
            bb8.Visible = False
            display.Text = ""

        ElseIf x2.Visible = True And bb5.Visible = True And x8.Visible = True Then
            ' The middle pattern of a line fills the cell between two marks. For example, X on 2
            ' and 8 with 5 free gets O on 5 here.
            o5.Visible = True
            x5.Visible = False
            bb5.Visible = False
            display.Text = ""

        ElseIf bb2.Visible = True And x5.Visible = True And x8.Visible = True Then
            o2.Visible = True
            x2.Visible = False
            bb2.Visible = False
            display.Text = ""

            '---Check Column 3
        ElseIf x3.Visible = True And x6.Visible = True And bb9.Visible = True Then
            o9.Visible = True
            x9.Visible = False
            bb9.Visible = False
            display.Text = ""

        ElseIf x3.Visible = True And bb6.Visible = True And x9.Visible = True Then
            o6.Visible = True
            x6.Visible = False
            bb6.Visible = False
            display.Text = ""

        ElseIf bb3.Visible = True And x6.Visible = True And x9.Visible = True Then
            o3.Visible = True
            x3.Visible = False
            bb3.Visible = False
            display.Text = ""

            '---Check Row 2
        ElseIf x4.Visible = True And x5.Visible = True And bb6.Visible = True Then
            o6.Visible = True
            x6.Visible = False
            bb6.Visible = False
            display.Text = ""

        ElseIf x4.Visible = True And bb5.Visible = True And x6.Visible = True Then
            o5.Visible = True
            x5.Visible = False
            bb5.Visible = False
            display.Text = ""

        ElseIf bb4.Visible = True And x5.Visible = True And x6.Visible = True Then
            o4.Visible = True
            x4.Visible = False
            bb4.Visible = False
            display.Text = ""

            '---Check Row 3
        ElseIf x7.Visible = True And x8.Visible = True And bb9.Visible = True Then
            o9.Visible = True
            x9.Visible = False
            bb9.Visible = False
            display.Text = ""

        ElseIf x7.Visible = True And bb8.Visible = True And x9.Visible = True Then
            o8.Visible = True
            x8.Visible = False
            bb8.Visible = False
            display.Text = ""

        ElseIf bb7.Visible = True And x8.Visible = True And x9.Visible = True Then
            o7.Visible = True
            x7.Visible = False
            bb7.Visible = False
            display.Text = ""

            '---Check Diagonals 1
        ElseIf x1.Visible = True And x5.Visible = True And bb9.Visible = True Then
            o9.Visible = True
            x9.Visible = False
            bb9.Visible = False
            display.Text = ""

        ElseIf x1.Visible = True And bb5.Visible = True And x9.Visible = True Then
            o5.Visible = True
            x5.Visible = False
            bb5.Visible = False
            display.Text = ""

        ElseIf bb1.Visible = True And x5.Visible = True And x9.Visible = True Then
            o1.Visible = True
            x1.Visible = False
            bb1.Visible = False
            display.Text = ""

            '---Check Diagonals 2
        ElseIf x3.Visible = True And x5.Visible = True And bb7.Visible = True Then
            o7.Visible = True
            x7.Visible = False
            bb7.Visible = False
            display.Text = ""

        ElseIf x3.Visible = True And bb5.Visible = True And x7.Visible = True Then
            o5.Visible = True
            x5.Visible = False
            bb5.Visible = False
            display.Text = ""

        ElseIf bb3.Visible = True And x5.Visible = True And x7.Visible = True Then
            o3.Visible = True
            x3.Visible = False
            bb3.Visible = False
            display.Text = ""
        Else
            ' With nothing to complete or block, aio places O using one of four fixed orders.
            ' Example: the human opens with X on 5, so nothing above matches; a draw of 30 in aio
            ' selects AIothero2, which takes cell 8.
            If twoplay.Checked = False Then
                aio()
            End If
        End If

        '---AI to play X

        If twoplay.Checked = True Then
            ' The X half mirrors the O half and acts only when option2 is the checked side. After
            ' the O half has moved with option1 checked, this half stops at the option1 test, so
            ' the computer moves once per click.
            twoplay.Checked = True
            '---AI Move
        ElseIf option1.Checked = False And option2.Checked = False Then
            display.Text = "You must select 'X' or 'O' to play!"
        ElseIf option1.Checked = True Then
            ' The human is X, so the O half above has already replied or found no free cell.
            option1.Checked = True

            '---Check Row 1
        ElseIf x1.Visible = True And x2.Visible = True And bb3.Visible = True Then
            ' Own X wins are tried first, in the same line and position order as the O half.
            x3.Visible = True
            o3.Visible = False
            bb3.Visible = False
            display.Text = ""

        ElseIf x1.Visible = True And bb2.Visible = True And x3.Visible = True Then
            x2.Visible = True
            o2.Visible = False
            bb2.Visible = False
            display.Text = ""

        ElseIf bb1.Visible = True And x2.Visible = True And x3.Visible = True Then
            x1.Visible = True
            o1.Visible = False
            bb1.Visible = False
            display.Text = ""

            '--- Check Column 1
        ElseIf x1.Visible = True And x4.Visible = True And bb7.Visible = True Then
            x7.Visible = True
            o7.Visible = False
            bb7.Visible = False
            display.Text = ""

        ElseIf x1.Visible = True And bb4.Visible = True And x7.Visible = True Then
            x4.Visible = True
            o4.Visible = False
            bb4.Visible = False
            display.Text = ""

        ElseIf bb1.Visible = True And x4.Visible = True And x7.Visible = True Then
            x1.Visible = True
            o1.Visible = False
            bb1.Visible = False
            display.Text = ""

            '--- Check Column 2
        ElseIf x2.Visible = True And x5.Visible = True And bb8.Visible = True Then
            x8.Visible = True
            o8.Visible = False
            bb8.Visible = False
            display.Text = ""

        ElseIf x2.Visible = True And bb5.Visible = True And x8.Visible = True Then
            x5.Visible = True
            o5.Visible = False
            bb5.Visible = False
            display.Text = ""

        ElseIf bb2.Visible = True And x5.Visible = True And x8.Visible = True Then
            x2.Visible = True
            o2.Visible = False
            bb2.Visible = False
            display.Text = ""

            '---Check Column 3
        ElseIf x3.Visible = True And x6.Visible = True And bb9.Visible = True Then
            x9.Visible = True
            o9.Visible = False
            bb9.Visible = False
            display.Text = ""

        ElseIf x3.Visible = True And bb6.Visible = True And x9.Visible = True Then
            x6.Visible = True
            o6.Visible = False
            bb6.Visible = False
            display.Text = ""

        ElseIf bb3.Visible = True And x6.Visible = True And x9.Visible = True Then
            x3.Visible = True
            o3.Visible = False
            bb3.Visible = False
            display.Text = ""

            '---Check Row 2
        ElseIf x4.Visible = True And x5.Visible = True And bb6.Visible = True Then
            x6.Visible = True
            o6.Visible = False
            bb6.Visible = False
            display.Text = ""

        ElseIf x4.Visible = True And bb5.Visible = True And x6.Visible = True Then
            x5.Visible = True
            o5.Visible = False
            bb5.Visible = False
            display.Text = ""

        ElseIf bb4.Visible = True And x5.Visible = True And x6.Visible = True Then
            x4.Visible = True
            o4.Visible = False
            bb4.Visible = False
            display.Text = ""

            '---Check Row 3
        ElseIf x7.Visible = True And x8.Visible = True And bb9.Visible = True Then
            x9.Visible = True
            o9.Visible = False
            bb9.Visible = False
            display.Text = ""

        ElseIf x7.Visible = True And bb8.Visible = True And x9.Visible = True Then
            x8.Visible = True
            o8.Visible = False
            bb8.Visible = False
            display.Text = ""

        ElseIf bb7.Visible = True And x8.Visible = True And x9.Visible = True Then
            x7.Visible = True
            o7.Visible = False
            bb7.Visible = False
            display.Text = ""

            '---Check Diagonals 1
        ElseIf x1.Visible = True And x5.Visible = True And bb9.Visible = True Then
            x9.Visible = True
            o9.Visible = False
            bb9.Visible = False
            display.Text = ""

        ElseIf x1.Visible = True And bb5.Visible = True And x9.Visible = True Then
            x5.Visible = True
            o5.Visible = False
            bb5.Visible = False
            display.Text = ""

        ElseIf bb1.Visible = True And x5.Visible = True And x9.Visible = True Then
            x1.Visible = True
            o1.Visible = False
            bb1.Visible = False
            display.Text = ""

            '---Check Diagonals 2
        ElseIf x3.Visible = True And x5.Visible = True And bb7.Visible = True Then
            x7.Visible = True
            o7.Visible = False
            bb7.Visible = False
            display.Text = ""

        ElseIf x3.Visible = True And bb5.Visible = True And x7.Visible = True Then
            x5.Visible = True
            o5.Visible = False
            bb5.Visible = False
            display.Text = ""

        ElseIf bb3.Visible = True And x5.Visible = True And x7.Visible = True Then
            x3.Visible = True
            o3.Visible = False
            bb3.Visible = False
            display.Text = ""

            '--- Defence Against O
            '--- Check O

            '--- Check Row 1
        ElseIf o1.Visible = True And o2.Visible = True And bb3.Visible = True Then
            ' Blocking O starts only after all 24 X completion tests have failed.
            x3.Visible = True
            o3.Visible = False
            bb3.Visible = False
            display.Text = ""

        ElseIf o1.Visible = True And bb2.Visible = True And o3.Visible = True Then
            x2.Visible = True
            o2.Visible = False
            bb2.Visible = False
            display.Text = ""

        ElseIf bb1.Visible = True And o2.Visible = True And o3.Visible = True Then
            x1.Visible = True
            o1.Visible = False
            bb1.Visible = False
            display.Text = ""

            '--- Check Column 1
        ElseIf o1.Visible = True And o4.Visible = True And bb7.Visible = True Then
            x7.Visible = True
            o7.Visible = False
            bb7.Visible = False
            display.Text = ""

        ElseIf o1.Visible = True And bb4.Visible = True And o7.Visible = True Then
            x4.Visible = True
            o4.Visible = False
            bb4.Visible = False
            display.Text = ""

        ElseIf bb1.Visible = True And o4.Visible = True And o7.Visible = True Then
            x1.Visible = True
            o1.Visible = False
            bb1.Visible = False
            display.Text = ""

            '--- Check Column 2
        ElseIf o2.Visible = True And o5.Visible = True And bb8.Visible = True Then
            x8.Visible = True
            o8.Visible = False
            bb8.Visible = False
            display.Text = ""

        ElseIf o2.Visible = True And bb5.Visible = True And o8.Visible = True Then
            x5.Visible = True
            o5.Visible = False
            bb5.Visible = False
            display.Text = ""

        ElseIf bb2.Visible = True And o5.Visible = True And o8.Visible = True Then
            x2.Visible = True
            o2.Visible = False
            bb2.Visible = False
            display.Text = ""

            '---Check Column 3
        ElseIf o3.Visible = True And o6.Visible = True And bb9.Visible = True Then
            x9.Visible = True
            o9.Visible = False
            bb9.Visible = False
            display.Text = ""

        ElseIf o3.Visible = True And bb6.Visible = True And o9.Visible = True Then
            x6.Visible = True
            o6.Visible = False
            bb6.Visible = False
            display.Text = ""

        ElseIf bb3.Visible = True And o6.Visible = True And o9.Visible = True Then
            x3.Visible = True
            o3.Visible = False
            bb3.Visible = False
            display.Text = ""

            '---Check Row 2
        ElseIf o4.Visible = True And o5.Visible = True And bb6.Visible = True Then
            x6.Visible = True
            o6.Visible = False
            bb6.Visible = False
            display.Text = ""

        ElseIf o4.Visible = True And bb5.Visible = True And o6.Visible = True Then
            x5.Visible = True
            o5.Visible = False
            bb5.Visible = False
            display.Text = ""

        ElseIf bb4.Visible = True And o5.Visible = True And o6.Visible = True Then
            x4.Visible = True
            o4.Visible = False
            bb4.Visible = False
            display.Text = ""

            '---Check Row 3
        ElseIf o7.Visible = True And o8.Visible = True And bb9.Visible = True Then
            x9.Visible = True
            o9.Visible = False
            bb9.Visible = False
            display.Text = ""

        ElseIf o7.Visible = True And bb8.Visible = True And o9.Visible = True Then
            x8.Visible = True
            o8.Visible = False
            bb8.Visible = False
            display.Text = ""

        ElseIf bb7.Visible = True And o8.Visible = True And o9.Visible = True Then
            x7.Visible = True
            o7.Visible = False
            bb7.Visible = False
            display.Text = ""

            '---Check Diagonals 1
        ElseIf o1.Visible = True And o5.Visible = True And bb9.Visible = True Then
            x9.Visible = True
            o9.Visible = False
            bb9.Visible = False
            display.Text = ""

        ElseIf o1.Visible = True And bb5.Visible = True And o9.Visible = True Then
            x5.Visible = True
            o5.Visible = False
            bb5.Visible = False
            display.Text = ""

        ElseIf bb1.Visible = True And o5.Visible = True And o9.Visible = True Then
            x1.Visible = True
            o1.Visible = False
            bb1.Visible = False
            display.Text = ""

            '---Check Diagonals 2
        ElseIf o3.Visible = True And o5.Visible = True And bb7.Visible = True Then
            x7.Visible = True
            o7.Visible = False
            bb7.Visible = False
            display.Text = ""

        ElseIf o3.Visible = True And bb5.Visible = True And o7.Visible = True Then
            x5.Visible = True
            o5.Visible = False
            bb5.Visible = False
            display.Text = ""

        ElseIf bb3.Visible = True And o5.Visible = True And o7.Visible = True Then
            x3.Visible = True
            o3.Visible = False
            bb3.Visible = False
            display.Text = ""
        Else
            If twoplay.Checked = False Then
                ' As a fallback, aix places X using one of four fixed orders.
                aix()
            End If
        End If
    End Sub


    ''' <summary>
    ''' Uses the same two-half layout as AIImpossible, with one random num from 1 to 100 deciding
    ''' how strong this reply is. With num of 30 or more, every num &lt; 30 branch is skipped and
    ''' the move is the one AIImpossible would make. With num below 30, the computer takes a free
    ''' cell from a fixed order after only a few completion tests, and before any blocking test is
    ''' reached.
    ''' </summary>
    Public Sub AIweak()

        Dim myrand As New Random
        Dim num As Integer

        ' Next(1, 101) returns an integer from 1 to 100, so num < 30 holds for 29 of the 100
        ' values. This one draw is used by every num < 30 test in both halves.
        num = myrand.Next(1, 101)

        If twoplay.Checked = True Then
            ' In two-player mode the computer makes no move.
            twoplay.Checked = True
            '---AI Move
        ElseIf option1.Checked = False And option2.Checked = False Then
            display.Text = "You must select 'X' or 'O' to play!"
        ElseIf option2.Checked = True Then
            ' The human is O, so the X half below replies.
            option2.Checked = True

            '---Check Row 1
        ElseIf o1.Visible = True And o2.Visible = True And bb3.Visible = True Then
            ' In this half, the completing tests for row 1, column 1 and column 2 alternate with
            ' the random branches, so only the tests placed before a matching random branch get a
            ' chance.
            o3.Visible = True
            x3.Visible = False
            bb3.Visible = False
            display.Text = ""

        ElseIf num < 30 And bb3.Visible = True Then
            ' With num below 30, this and the following num < 30 branches take the first free cell
            ' in the order 3, 9, 8, 6, 7, 5, 4, 1, 2. That order covers all nine cells, so any
            ' free cell ends the chain here or at one of them. Example: X on 4 and 5, O on 1,
            ' cells 3 and 6 free; num 12 puts O on 3 and leaves row 2 open, while num 60 skips
            ' these branches and the block test x4, x5, bb6 puts O on 6.
            o3.Visible = True
            x3.Visible = False
            bb3.Visible = False
            display.Text = ""

        ElseIf o1.Visible = True And bb2.Visible = True And o3.Visible = True Then
            o2.Visible = True
            x2.Visible = False
            bb2.Visible = False
            display.Text = ""

        ElseIf num < 30 And bb9.Visible = True Then
            o9.Visible = True
            x9.Visible = False
            bb9.Visible = False
            display.Text = ""

        ElseIf bb1.Visible = True And o2.Visible = True And o3.Visible = True Then
            o1.Visible = True
            x1.Visible = False
            bb1.Visible = False
            display.Text = ""

        ElseIf num < 30 And bb8.Visible = True Then
            o8.Visible = True
            x8.Visible = False
            bb8.Visible = False
            display.Text = ""

            '--- Check Column 1
        ElseIf o1.Visible = True And o4.Visible = True And bb7.Visible = True Then
            o7.Visible = True
            x7.Visible = False
            bb7.Visible = False
            display.Text = ""

        ElseIf num < 30 And bb6.Visible = True Then
            o6.Visible = True
            x6.Visible = False
            bb6.Visible = False
            display.Text = ""

        ElseIf o1.Visible = True And bb4.Visible = True And o7.Visible = True Then
            o4.Visible = True
            x4.Visible = False
            bb4.Visible = False
            display.Text = ""

        ElseIf num < 30 And bb7.Visible = True Then
            o7.Visible = True
            x7.Visible = False
            bb7.Visible = False
            display.Text = ""

        ElseIf bb1.Visible = True And o4.Visible = True And o7.Visible = True Then
            o1.Visible = True
            x1.Visible = False
            bb1.Visible = False
            display.Text = ""

        ElseIf num < 30 And bb5.Visible = True Then
            o5.Visible = True
            x5.Visible = False
            bb5.Visible = False
            display.Text = ""

            '--- Check Column 2
        ElseIf o2.Visible = True And o5.Visible = True And bb8.Visible = True Then
            o8.Visible = True
            x8.Visible = False
            bb8.Visible = False
            display.Text = ""

        ElseIf num < 30 And bb4.Visible = True Then
            o4.Visible = True
            x4.Visible = False
            bb4.Visible = False
            display.Text = ""

        ElseIf o2.Visible = True And bb5.Visible = True And o8.Visible = True Then
            o5.Visible = True
            x5.Visible = False
            bb5.Visible = False
            display.Text = ""

        ElseIf num < 30 And bb1.Visible = True Then
            o1.Visible = True
            x1.Visible = False
            bb1.Visible = False
            display.Text = ""

        ElseIf bb2.Visible = True And o5.Visible = True And o8.Visible = True Then
            o2.Visible = True
            x2.Visible = False
            bb2.Visible = False
            display.Text = ""

        ElseIf num < 30 And bb2.Visible = True Then
            o2.Visible = True
            x2.Visible = False
            bb2.Visible = False

            '---Check Column 3
        ElseIf o3.Visible = True And o6.Visible = True And bb9.Visible = True Then
            ' From here to the end of this half, a num below 30 can arrive only when no cell is
            ' free, because the nine random branches above cover every cell. These tests therefore
            ' matter only for num of 30 or more, where they follow AIImpossible's order.
            o9.Visible = True
            x9.Visible = False
            bb9.Visible = False
            display.Text = ""

        ElseIf o3.Visible = True And bb6.Visible = True And o9.Visible = True Then
            o6.Visible = True
            x6.Visible = False
            bb6.Visible = False
            display.Text = ""

        ElseIf bb3.Visible = True And o6.Visible = True And o9.Visible = True Then
            o3.Visible = True
            x3.Visible = False
            bb3.Visible = False
            display.Text = ""

            '---Check Row 2
        ElseIf o4.Visible = True And o5.Visible = True And bb6.Visible = True Then
            o6.Visible = True
            x6.Visible = False
            bb6.Visible = False
            display.Text = ""

        ElseIf o4.Visible = True And bb5.Visible = True And o6.Visible = True Then
            o5.Visible = True
            x5.Visible = False
            bb5.Visible = False
            display.Text = ""

        ElseIf bb4.Visible = True And o5.Visible = True And o6.Visible = True Then
            o4.Visible = True
            x4.Visible = False
            bb4.Visible = False
            display.Text = ""

            '---Check Row 3
        ElseIf o7.Visible = True And o8.Visible = True And bb9.Visible = True Then
            o9.Visible = True
            x9.Visible = False
            bb9.Visible = False
            display.Text = ""

        ElseIf o7.Visible = True And bb8.Visible = True And o9.Visible = True Then
            o8.Visible = True
            x8.Visible = False
            bb8.Visible = False
            display.Text = ""

        ElseIf bb7.Visible = True And o8.Visible = True And o9.Visible = True Then
            o7.Visible = True
            x7.Visible = False
            bb7.Visible = False
            display.Text = ""

            '---Check Diagonals 1
        ElseIf o1.Visible = True And o5.Visible = True And bb9.Visible = True Then
            o9.Visible = True
            x9.Visible = False
            bb9.Visible = False
            display.Text = ""

        ElseIf o1.Visible = True And bb5.Visible = True And o9.Visible = True Then
            o5.Visible = True
            x5.Visible = False
            bb5.Visible = False
            display.Text = ""

        ElseIf bb1.Visible = True And o5.Visible = True And o9.Visible = True Then
            o1.Visible = True
            x1.Visible = False
            bb1.Visible = False
            display.Text = ""

            '---Check Diagonals 2
        ElseIf o3.Visible = True And o5.Visible = True And bb7.Visible = True Then
            o7.Visible = True
            x7.Visible = False
            bb7.Visible = False
            display.Text = ""

        ElseIf o3.Visible = True And bb5.Visible = True And o7.Visible = True Then
            o5.Visible = True
            x5.Visible = False
            bb5.Visible = False
            display.Text = ""

        ElseIf bb3.Visible = True And o5.Visible = True And o7.Visible = True Then
            o3.Visible = True
            x3.Visible = False
            bb3.Visible = False
            display.Text = ""

            '--- Defence Against X
            '--- Check X

            '--- Check Row 1
        ElseIf x1.Visible = True And x2.Visible = True And bb3.Visible = True Then
            ' Blocking tests are reached only when num is 30 or more and no O line can be
            ' completed.
            o3.Visible = True
            x3.Visible = False
            bb3.Visible = False
            display.Text = ""

        ElseIf x1.Visible = True And bb2.Visible = True And x3.Visible = True Then
            o2.Visible = True
            x2.Visible = False
            bb2.Visible = False
            display.Text = ""

        ElseIf bb1.Visible = True And x2.Visible = True And x3.Visible = True Then
            o1.Visible = True
            x1.Visible = False
            bb1.Visible = False
            display.Text = ""

            '--- Check Column 1
        ElseIf x1.Visible = True And x4.Visible = True And bb7.Visible = True Then
            o7.Visible = True
            x7.Visible = False
            bb7.Visible = False
            display.Text = ""

        ElseIf x1.Visible = True And bb4.Visible = True And x7.Visible = True Then
            o4.Visible = True
            x4.Visible = False
            bb4.Visible = False
            display.Text = ""

        ElseIf bb1.Visible = True And x4.Visible = True And x7.Visible = True Then
            o1.Visible = True
            x1.Visible = False
            bb1.Visible = False
            display.Text = ""

            '--- Check Column 2
        ElseIf x2.Visible = True And x5.Visible = True And bb8.Visible = True Then
            o8.Visible = True
            x8.Visible = False
            bb8.Visible = False
            display.Text = ""

        ElseIf x2.Visible = True And bb5.Visible = True And x8.Visible = True Then
            o5.Visible = True
            x5.Visible = False
            bb5.Visible = False
            display.Text = ""

        ElseIf bb2.Visible = True And x5.Visible = True And x8.Visible = True Then
            o2.Visible = True
            x2.Visible = False
            bb2.Visible = False
            display.Text = ""

            '---Check Column 3
        ElseIf x3.Visible = True And x6.Visible = True And bb9.Visible = True Then
            o9.Visible = True
            x9.Visible = False
            bb9.Visible = False
            display.Text = ""

        ElseIf x3.Visible = True And bb6.Visible = True And x9.Visible = True Then
            o6.Visible = True
            x6.Visible = False
            bb6.Visible = False
            display.Text = ""

        ElseIf bb3.Visible = True And x6.Visible = True And x9.Visible = True Then
            o3.Visible = True
            x3.Visible = False
            bb3.Visible = False
            display.Text = ""

            '---Check Row 2
        ElseIf x4.Visible = True And x5.Visible = True And bb6.Visible = True Then
            o6.Visible = True
            x6.Visible = False
            bb6.Visible = False
            display.Text = ""

        ElseIf x4.Visible = True And bb5.Visible = True And x6.Visible = True Then
            o5.Visible = True
            x5.Visible = False
            bb5.Visible = False
            display.Text = ""

        ElseIf bb4.Visible = True And x5.Visible = True And x6.Visible = True Then
            o4.Visible = True
            x4.Visible = False
            bb4.Visible = False
            display.Text = ""

            '---Check Row 3
        ElseIf x7.Visible = True And x8.Visible = True And bb9.Visible = True Then
            o9.Visible = True
            x9.Visible = False
            bb9.Visible = False
            display.Text = ""

        ElseIf x7.Visible = True And bb8.Visible = True And x9.Visible = True Then
            o8.Visible = True
            x8.Visible = False
            bb8.Visible = False
            display.Text = ""

        ElseIf bb7.Visible = True And x8.Visible = True And x9.Visible = True Then
            o7.Visible = True
            x7.Visible = False
            bb7.Visible = False
            display.Text = ""

            '---Check Diagonals 1
        ElseIf x1.Visible = True And x5.Visible = True And bb9.Visible = True Then
            o9.Visible = True
            x9.Visible = False
            bb9.Visible = False
            display.Text = ""

        ElseIf x1.Visible = True And bb5.Visible = True And x9.Visible = True Then
            o5.Visible = True
            x5.Visible = False
            bb5.Visible = False
            display.Text = ""

        ElseIf bb1.Visible = True And x5.Visible = True And x9.Visible = True Then
            o1.Visible = True
            x1.Visible = False
            bb1.Visible = False
            display.Text = ""

            '---Check Diagonals 2
        ElseIf x3.Visible = True And x5.Visible = True And bb7.Visible = True Then
            o7.Visible = True
            x7.Visible = False
            bb7.Visible = False
            display.Text = ""

        ElseIf x3.Visible = True And bb5.Visible = True And x7.Visible = True Then
            o5.Visible = True
            x5.Visible = False
            bb5.Visible = False
            display.Text = ""

        ElseIf bb3.Visible = True And x5.Visible = True And x7.Visible = True Then
            o3.Visible = True
            x3.Visible = False
            bb3.Visible = False
            display.Text = ""
        Else
            If twoplay.Checked = False Then
                ' With no completion or block found, aio picks a free cell. When the board is
                ' full, it changes nothing.
                aio()
            End If
        End If

        '---AI to play X

        If twoplay.Checked = True Then
            ' The X half reuses the num drawn at the top, so one draw sets the strength of this
            ' reply whichever side the computer plays.
            twoplay.Checked = True
            '---AI Move
        ElseIf option1.Checked = False And option2.Checked = False Then
            display.Text = "You must select 'X' or 'O' to play!"
        ElseIf option1.Checked = True Then
            option1.Checked = True

            '---Check Row 1
        ElseIf x1.Visible = True And x2.Visible = True And bb3.Visible = True Then
            ' Own X completion tests alternate with the random branches here, as in the O half.
            x3.Visible = True
            o3.Visible = False
            bb3.Visible = False
            display.Text = ""

        ElseIf num < 30 And bb3.Visible = True Then
            ' In this half the random branches take the first free cell in the order 3, 9, 8, 6,
            ' 7, 5, 4, 1, 2. They are interleaved with the row 1, column 1 and column 2 X win checks
            ' in the same way as the O half.
            x3.Visible = True
            o3.Visible = False
            bb3.Visible = False

        ElseIf x1.Visible = True And bb2.Visible = True And x3.Visible = True Then
            x2.Visible = True
            o2.Visible = False
            bb2.Visible = False
            display.Text = ""

        ElseIf num < 30 And bb9.Visible = True Then
            x9.Visible = True
            o9.Visible = False
            bb9.Visible = False

        ElseIf bb1.Visible = True And x2.Visible = True And x3.Visible = True Then
            x1.Visible = True
            o1.Visible = False
            bb1.Visible = False
            display.Text = ""

        ElseIf num < 30 And bb8.Visible = True Then
            x8.Visible = True
            o8.Visible = False
            bb8.Visible = False

            '--- Check Column 1
        ElseIf x1.Visible = True And x4.Visible = True And bb7.Visible = True Then
            x7.Visible = True
            o7.Visible = False
            bb7.Visible = False
            display.Text = ""

        ElseIf num < 30 And bb6.Visible = True Then
            x6.Visible = True
            o6.Visible = False
            bb6.Visible = False

        ElseIf x1.Visible = True And bb4.Visible = True And x7.Visible = True Then
            x4.Visible = True
            o4.Visible = False
            bb4.Visible = False
            display.Text = ""

        ElseIf num < 30 And bb7.Visible = True Then
            x7.Visible = True
            o7.Visible = False
            bb7.Visible = False

        ElseIf bb1.Visible = True And x4.Visible = True And x7.Visible = True Then
            x1.Visible = True
            o1.Visible = False
            bb1.Visible = False
            display.Text = ""

        ElseIf num < 30 And bb5.Visible = True Then
            x5.Visible = True
            o5.Visible = False
            bb5.Visible = False

            '--- Check Column 2
        ElseIf x2.Visible = True And x5.Visible = True And bb8.Visible = True Then
            x8.Visible = True
            o8.Visible = False
            bb8.Visible = False
            display.Text = ""

        ElseIf num < 30 And bb4.Visible = True Then
            x4.Visible = True
            o4.Visible = False
            bb4.Visible = False

        ElseIf x2.Visible = True And bb5.Visible = True And x8.Visible = True Then
            x5.Visible = True
            o5.Visible = False
            bb5.Visible = False
            display.Text = ""

        ElseIf num < 30 And bb1.Visible = True Then
            x1.Visible = True
            o1.Visible = False
            bb1.Visible = False

        ElseIf bb2.Visible = True And x5.Visible = True And x8.Visible = True Then
            x2.Visible = True
            o2.Visible = False
            bb2.Visible = False
            display.Text = ""

        ElseIf num < 30 And bb2.Visible = True Then
            x2.Visible = True
            o2.Visible = False
            bb2.Visible = False

            '---Check Column 3
        ElseIf x3.Visible = True And x6.Visible = True And bb9.Visible = True Then
            ' As in the O half, a num below 30 reaches these tests only with the board full, so
            ' they act for num of 30 or more.
            x9.Visible = True
            o9.Visible = False
            bb9.Visible = False
            display.Text = ""

        ElseIf x3.Visible = True And bb6.Visible = True And x9.Visible = True Then
            x6.Visible = True
            o6.Visible = False
            bb6.Visible = False
            display.Text = ""

        ElseIf bb3.Visible = True And x6.Visible = True And x9.Visible = True Then
            x3.Visible = True
            o3.Visible = False
            bb3.Visible = False
            display.Text = ""

            '---Check Row 2
        ElseIf x4.Visible = True And x5.Visible = True And bb6.Visible = True Then
            x6.Visible = True
            o6.Visible = False
            bb6.Visible = False
            display.Text = ""

        ElseIf x4.Visible = True And bb5.Visible = True And x6.Visible = True Then
            x5.Visible = True
            o5.Visible = False
            bb5.Visible = False
            display.Text = ""

        ElseIf bb4.Visible = True And x5.Visible = True And x6.Visible = True Then
            x4.Visible = True
            o4.Visible = False
            bb4.Visible = False
            display.Text = ""

            '---Check Row 3
        ElseIf x7.Visible = True And x8.Visible = True And bb9.Visible = True Then
            x9.Visible = True
            o9.Visible = False
            bb9.Visible = False
            display.Text = ""

        ElseIf x7.Visible = True And bb8.Visible = True And x9.Visible = True Then
            x8.Visible = True
            o8.Visible = False
            bb8.Visible = False
            display.Text = ""

        ElseIf bb7.Visible = True And x8.Visible = True And x9.Visible = True Then
            x7.Visible = True
            o7.Visible = False
            bb7.Visible = False
            display.Text = ""

            '---Check Diagonals 1
        ElseIf x1.Visible = True And x5.Visible = True And bb9.Visible = True Then
            x9.Visible = True
            o9.Visible = False
            bb9.Visible = False
            display.Text = ""

        ElseIf x1.Visible = True And bb5.Visible = True And x9.Visible = True Then
            x5.Visible = True
            o5.Visible = False
            bb5.Visible = False
            display.Text = ""

        ElseIf bb1.Visible = True And x5.Visible = True And x9.Visible = True Then
            x1.Visible = True
            o1.Visible = False
            bb1.Visible = False
            display.Text = ""

            '---Check Diagonals 2
        ElseIf x3.Visible = True And x5.Visible = True And bb7.Visible = True Then
            x7.Visible = True
            o7.Visible = False
            bb7.Visible = False
            display.Text = ""

        ElseIf x3.Visible = True And bb5.Visible = True And x7.Visible = True Then
            x5.Visible = True
            o5.Visible = False
            bb5.Visible = False
            display.Text = ""

        ElseIf bb3.Visible = True And x5.Visible = True And x7.Visible = True Then
            x3.Visible = True
            o3.Visible = False
            bb3.Visible = False
            display.Text = ""

            '--- Defence Against O
            '--- Check O

            '--- Check Row 1
        ElseIf o1.Visible = True And o2.Visible = True And bb3.Visible = True Then
            ' Blocking O is reached only with num of 30 or more and no X line to complete.
            x3.Visible = True
            o3.Visible = False
            bb3.Visible = False
            display.Text = ""

        ElseIf o1.Visible = True And bb2.Visible = True And o3.Visible = True Then
            x2.Visible = True
            o2.Visible = False
            bb2.Visible = False
            display.Text = ""

        ElseIf bb1.Visible = True And o2.Visible = True And o3.Visible = True Then
            x1.Visible = True
            o1.Visible = False
            bb1.Visible = False
            display.Text = ""

            '--- Check Column 1
        ElseIf o1.Visible = True And o4.Visible = True And bb7.Visible = True Then
            x7.Visible = True
            o7.Visible = False
            bb7.Visible = False
            display.Text = ""

        ElseIf o1.Visible = True And bb4.Visible = True And o7.Visible = True Then
            x4.Visible = True
            o4.Visible = False
            bb4.Visible = False
            display.Text = ""

        ElseIf bb1.Visible = True And o4.Visible = True And o7.Visible = True Then
            x1.Visible = True
            o1.Visible = False
            bb1.Visible = False
            display.Text = ""

            '--- Check Column 2
        ElseIf o2.Visible = True And o5.Visible = True And bb8.Visible = True Then
            x8.Visible = True
            o8.Visible = False
            bb8.Visible = False
            display.Text = ""

        ElseIf o2.Visible = True And bb5.Visible = True And o8.Visible = True Then
            x5.Visible = True
            o5.Visible = False
            bb5.Visible = False
            display.Text = ""

        ElseIf bb2.Visible = True And o5.Visible = True And o8.Visible = True Then
            x2.Visible = True
            o2.Visible = False
            bb2.Visible = False
            display.Text = ""

            '---Check Column 3
        ElseIf o3.Visible = True And o6.Visible = True And bb9.Visible = True Then
            x9.Visible = True
            o9.Visible = False
            bb9.Visible = False
            display.Text = ""

        ElseIf o3.Visible = True And bb6.Visible = True And o9.Visible = True Then
            x6.Visible = True
            o6.Visible = False
            bb6.Visible = False
            display.Text = ""

        ElseIf bb3.Visible = True And o6.Visible = True And o9.Visible = True Then
            x3.Visible = True
            o3.Visible = False
            bb3.Visible = False
            display.Text = ""

            '---Check Row 2
        ElseIf o4.Visible = True And o5.Visible = True And bb6.Visible = True Then
            x6.Visible = True
            o6.Visible = False
            bb6.Visible = False
            display.Text = ""

        ElseIf o4.Visible = True And bb5.Visible = True And o6.Visible = True Then
            x5.Visible = True
            o5.Visible = False
            bb5.Visible = False
            display.Text = ""

        ElseIf bb4.Visible = True And o5.Visible = True And o6.Visible = True Then
            x4.Visible = True
            o4.Visible = False
            bb4.Visible = False
            display.Text = ""

            '---Check Row 3
        ElseIf o7.Visible = True And o8.Visible = True And bb9.Visible = True Then
            x9.Visible = True
            o9.Visible = False
            bb9.Visible = False
            display.Text = ""

        ElseIf o7.Visible = True And bb8.Visible = True And o9.Visible = True Then
            x8.Visible = True
            o8.Visible = False
            bb8.Visible = False
            display.Text = ""

        ElseIf bb7.Visible = True And o8.Visible = True And o9.Visible = True Then
            x7.Visible = True
            o7.Visible = False
            bb7.Visible = False
            display.Text = ""

            '---Check Diagonals 1
        ElseIf o1.Visible = True And o5.Visible = True And bb9.Visible = True Then
            x9.Visible = True
            o9.Visible = False
            bb9.Visible = False
            display.Text = ""

        ElseIf o1.Visible = True And bb5.Visible = True And o9.Visible = True Then
            x5.Visible = True
            o5.Visible = False
            bb5.Visible = False
            display.Text = ""

        ElseIf bb1.Visible = True And o5.Visible = True And o9.Visible = True Then
            x1.Visible = True
            o1.Visible = False
            bb1.Visible = False
            display.Text = ""

            '---Check Diagonals 2
        ElseIf o3.Visible = True And o5.Visible = True And bb7.Visible = True Then
            x7.Visible = True
            o7.Visible = False
            bb7.Visible = False
            display.Text = ""

        ElseIf o3.Visible = True And bb5.Visible = True And o7.Visible = True Then
            x5.Visible = True
            o5.Visible = False
            bb5.Visible = False
            display.Text = ""

        ElseIf bb3.Visible = True And o5.Visible = True And o7.Visible = True Then
            x3.Visible = True
            o3.Visible = False
            bb3.Visible = False
            display.Text = ""
        Else
            If twoplay.Checked = False Then
                ' The fallback when nothing above matched; aix picks a free cell for X.
                aix()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Places O in the first free cell in the order 5, 9, 1, 3, 7, 2, 4, 6, 8: the centre, then the
    ''' corners, then the edges. When every bb is hidden, no branch matches and the board is
    ''' unchanged.
    ''' </summary>
    Public Sub AIothero1()
        If bb5.Visible = True Then
            o5.Visible = True
            x5.Visible = False
            bb5.Visible = False
            display.Text = ""
        ElseIf bb9.Visible = True Then
            o9.Visible = True
            x9.Visible = False
            bb9.Visible = False
            display.Text = ""
        ElseIf bb1.Visible = True Then
            o1.Visible = True
            x1.Visible = False
            bb1.Visible = False
            display.Text = ""
        ElseIf bb3.Visible = True Then
            o3.Visible = True
            x3.Visible = False
            bb3.Visible = False
            display.Text = ""
        ElseIf bb7.Visible = True Then
            o7.Visible = True
            x7.Visible = False
            bb7.Visible = False
            display.Text = ""
        ElseIf bb2.Visible = True Then
            o2.Visible = True
            x2.Visible = False
            bb2.Visible = False
            display.Text = ""
        ElseIf bb4.Visible = True Then
            o4.Visible = True
            x4.Visible = False
            bb4.Visible = False
            display.Text = ""

        ElseIf bb6.Visible = True Then
            o6.Visible = True
            x6.Visible = False
            bb6.Visible = False
            display.Text = ""

        ElseIf bb8.Visible = True Then
            o8.Visible = True
            x8.Visible = False
            bb8.Visible = False
            display.Text = ""
        End If

    End Sub

    ''' <summary>
    ''' Places O in the first free cell in the order 8, 6, 4, 2, 3, 1, 7, 9, 5: the edges first,
    ''' then the corners, with the centre last. A full board leaves it unchanged.
    ''' </summary>
    Public Sub AIothero2()
        If bb8.Visible = True Then
            o8.Visible = True
            x8.Visible = False
            bb8.Visible = False
            display.Text = ""

        ElseIf bb6.Visible = True Then
            o6.Visible = True
            x6.Visible = False
            bb6.Visible = False
            display.Text = ""

        ElseIf bb4.Visible = True Then
            o4.Visible = True
            x4.Visible = False
            bb4.Visible = False
            display.Text = ""


        ElseIf bb2.Visible = True Then
            o2.Visible = True
            x2.Visible = False
            bb2.Visible = False
            display.Text = ""


        ElseIf bb3.Visible = True Then
            o3.Visible = True
            x3.Visible = False
            bb3.Visible = False
            display.Text = ""


        ElseIf bb1.Visible = True Then
            o1.Visible = True
            x1.Visible = False
            bb1.Visible = False
            display.Text = ""

        ElseIf bb7.Visible = True Then
            o7.Visible = True
            x7.Visible = False
            bb7.Visible = False
            display.Text = ""

        ElseIf bb9.Visible = True Then
            o9.Visible = True
            x9.Visible = False
            bb9.Visible = False
            display.Text = ""

        ElseIf bb5.Visible = True Then
            o5.Visible = True
            x5.Visible = False
            bb5.Visible = False
            display.Text = ""


        End If
    End Sub

    ''' <summary>
    ''' Places O in the first free cell in the order 1, 9, 7, 3, 5, 6, 8, 2, 4: the corners, then
    ''' the centre, then the edges. A full board leaves it unchanged.
    ''' </summary>
    Public Sub AIothero3()
        If bb1.Visible = True Then
            o1.Visible = True
            x1.Visible = False
            bb1.Visible = False
            display.Text = ""

        ElseIf bb9.Visible = True Then
            o9.Visible = True
            x9.Visible = False
            bb9.Visible = False
            display.Text = ""

        ElseIf bb7.Visible = True Then
            o7.Visible = True
            x7.Visible = False
            bb7.Visible = False
            display.Text = ""


        ElseIf bb3.Visible = True Then
            o3.Visible = True
            x3.Visible = False
            bb3.Visible = False
            display.Text = ""

        ElseIf bb5.Visible = True Then
            o5.Visible = True
            x5.Visible = False
            bb5.Visible = False
            display.Text = ""

        ElseIf bb6.Visible = True Then
            o6.Visible = True
            x6.Visible = False
            bb6.Visible = False
            display.Text = ""


        ElseIf bb8.Visible = True Then
            o8.Visible = True
            x8.Visible = False
            bb8.Visible = False
            display.Text = ""

        ElseIf bb2.Visible = True Then
            o2.Visible = True
            x2.Visible = False
            bb2.Visible = False
            display.Text = ""

        ElseIf bb4.Visible = True Then
            o4.Visible = True
            x4.Visible = False
            bb4.Visible = False
            display.Text = ""


        End If
    End Sub

    ''' <summary>
    ''' Places O in the first free cell in the order 3, 7, 1, 9, 5, 4, 2, 8, 6: the corners, then
    ''' the centre, then the edges. A full board leaves it unchanged.
    ''' </summary>
    Public Sub AIothero4()
        If bb3.Visible = True Then
            o3.Visible = True
            x3.Visible = False
            bb3.Visible = False
            display.Text = ""

        ElseIf bb7.Visible = True Then
            o7.Visible = True
            x7.Visible = False
            bb7.Visible = False
            display.Text = ""


        ElseIf bb1.Visible = True Then
            o1.Visible = True
            x1.Visible = False
            bb1.Visible = False
            display.Text = ""

        ElseIf bb9.Visible = True Then
            o9.Visible = True
            x9.Visible = False
            bb9.Visible = False
            display.Text = ""


        ElseIf bb5.Visible = True Then
            o5.Visible = True
            x5.Visible = False
            bb5.Visible = False
            display.Text = ""


        ElseIf bb4.Visible = True Then
            o4.Visible = True
            x4.Visible = False
            bb4.Visible = False
            display.Text = ""

        ElseIf bb2.Visible = True Then
            o2.Visible = True
            x2.Visible = False
            bb2.Visible = False
            display.Text = ""

        ElseIf bb8.Visible = True Then
            o8.Visible = True
            x8.Visible = False
            bb8.Visible = False
            display.Text = ""

        ElseIf bb6.Visible = True Then
            o6.Visible = True
            x6.Visible = False
            bb6.Visible = False
            display.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' Creates a new Random, draws num from 1 to 100, and passes the move to one of the four O
    ''' orders. The four ranges together cover 1 to 100, so exactly one of them is called.
    ''' </summary>
    Public Sub aio()
        Dim myrand As New Random
        Dim num As Integer

        num = myrand.Next(1, 101)

        ' Each range holds 25 values, so each order is chosen with the same odds.
        If num >= 1 And num <= 25 Then
            AIothero1()
        ElseIf num >= 26 And num <= 50 Then
            AIothero2()
        ElseIf num >= 51 And num <= 75 Then
            AIothero3()
        ElseIf num >= 76 And num <= 101 Then
            ' Next never returns 101, so this range holds 76 to 100, the same 25 values as the
            ' other ranges.
            AIothero4()
        End If
    End Sub


    ''' <summary>
    ''' Makes the same four-way random choice as aio, but calls the X orders.
    ''' </summary>
    Public Sub aix()
        Dim myrand As New Random
        Dim num As Integer

        num = myrand.Next(1, 101)

        If num >= 1 And num <= 25 Then
            AIotherx1()
        ElseIf num >= 26 And num <= 50 Then
            AIotherx2()
        ElseIf num >= 51 And num <= 75 Then
            AIotherx3()
        ElseIf num >= 76 And num <= 101 Then
            AIotherx4()
        End If
    End Sub

    ''' <summary>
    ''' The X counterpart of AIothero1, with the order 5, 9, 1, 3, 7, 2, 4, 6, 8. A full board
    ''' leaves it unchanged.
    ''' </summary>
    Public Sub AIotherx1()
        If bb5.Visible = True Then
            x5.Visible = True
            o5.Visible = False
            bb5.Visible = False
            display.Text = ""
        ElseIf bb9.Visible = True Then
            x9.Visible = True
            o9.Visible = False
            bb9.Visible = False
            display.Text = ""
        ElseIf bb1.Visible = True Then
            x1.Visible = True
            o1.Visible = False
            bb1.Visible = False
            display.Text = ""
        ElseIf bb3.Visible = True Then
            x3.Visible = True
            o3.Visible = False
            bb3.Visible = False
            display.Text = ""
        ElseIf bb7.Visible = True Then
            x7.Visible = True
            o7.Visible = False
            bb7.Visible = False
            display.Text = ""
        ElseIf bb2.Visible = True Then
            x2.Visible = True
            o2.Visible = False
            bb2.Visible = False
            display.Text = ""
        ElseIf bb4.Visible = True Then
            x4.Visible = True
            o4.Visible = False
            bb4.Visible = False
            display.Text = ""

        ElseIf bb6.Visible = True Then
            x6.Visible = True
            o6.Visible = False
            bb6.Visible = False
            display.Text = ""

        ElseIf bb8.Visible = True Then
            x8.Visible = True
            o8.Visible = False
            bb8.Visible = False
            display.Text = ""

        End If

    End Sub

    ''' <summary>
    ''' The X counterpart of AIothero2, with the order 8, 6, 4, 2, 3, 1, 7, 9, 5.
    ''' </summary>
    Public Sub AIotherx2()
        If bb8.Visible = True Then
            x8.Visible = True
            o8.Visible = False
            bb8.Visible = False
            display.Text = ""

        ElseIf bb6.Visible = True Then
            x6.Visible = True
            o6.Visible = False
            bb6.Visible = False
            display.Text = ""

        ElseIf bb4.Visible = True Then
            x4.Visible = True
            o4.Visible = False
            bb4.Visible = False
            display.Text = ""


        ElseIf bb2.Visible = True Then
            x2.Visible = True
            o2.Visible = False
            bb2.Visible = False
            display.Text = ""


        ElseIf bb3.Visible = True Then
            x3.Visible = True
            o3.Visible = False
            bb3.Visible = False
            display.Text = ""


        ElseIf bb1.Visible = True Then
            x1.Visible = True
            o1.Visible = False
            bb1.Visible = False
            display.Text = ""

        ElseIf bb7.Visible = True Then
            x7.Visible = True
            o7.Visible = False
            bb7.Visible = False
            display.Text = ""

        ElseIf bb9.Visible = True Then
            x9.Visible = True
            o9.Visible = False
            bb9.Visible = False
            display.Text = ""

        ElseIf bb5.Visible = True Then
            x5.Visible = True
            o5.Visible = False
            bb5.Visible = False
            display.Text = ""

        End If
    End Sub

    ''' <summary>
    ''' The X counterpart of AIothero3, with the order 1, 9, 7, 3, 5, 6, 8, 2, 4.
    ''' </summary>
    Public Sub AIotherx3()
        If bb1.Visible = True Then
            x1.Visible = True
            o1.Visible = False
            bb1.Visible = False
            display.Text = ""


        ElseIf bb9.Visible = True Then
            x9.Visible = True
            o9.Visible = False
            bb9.Visible = False
            display.Text = ""


        ElseIf bb7.Visible = True Then
            x7.Visible = True
            o7.Visible = False
            bb7.Visible = False
            display.Text = ""


        ElseIf bb3.Visible = True Then
            x3.Visible = True
            o3.Visible = False
            bb3.Visible = False
            display.Text = ""


        ElseIf bb5.Visible = True Then
            x5.Visible = True
            o5.Visible = False
            bb5.Visible = False
            display.Text = ""


        ElseIf bb6.Visible = True Then
            x6.Visible = True
            o6.Visible = False
            bb6.Visible = False
            display.Text = ""


        ElseIf bb8.Visible = True Then
            x8.Visible = True
            o8.Visible = False
            bb8.Visible = False
            display.Text = ""


        ElseIf bb2.Visible = True Then
            x2.Visible = True
            o2.Visible = False
            bb2.Visible = False
            display.Text = ""


        ElseIf bb4.Visible = True Then
            x4.Visible = True
            o4.Visible = False
            bb4.Visible = False
            display.Text = ""


        End If
    End Sub

    ''' <summary>
    ''' The X counterpart of AIothero4, with the order 3, 7, 1, 9, 5, 4, 2, 8, 6.
    ''' </summary>
    Public Sub AIotherx4()
        If bb3.Visible = True Then
            x3.Visible = True
            o3.Visible = False
            bb3.Visible = False
            display.Text = ""


        ElseIf bb7.Visible = True Then
            x7.Visible = True
            o7.Visible = False
            bb7.Visible = False
            display.Text = ""


        ElseIf bb1.Visible = True Then
            x1.Visible = True
            o1.Visible = False
            bb1.Visible = False
            display.Text = ""


        ElseIf bb9.Visible = True Then
            x9.Visible = True
            o9.Visible = False
            bb9.Visible = False
            display.Text = ""

        ElseIf bb5.Visible = True Then
            x5.Visible = True
            o5.Visible = False
            bb5.Visible = False
            display.Text = ""

        ElseIf bb4.Visible = True Then
            x4.Visible = True
            o4.Visible = False
            bb4.Visible = False
            display.Text = ""


        ElseIf bb2.Visible = True Then
            x2.Visible = True
            o2.Visible = False
            bb2.Visible = False
            display.Text = ""


        ElseIf bb8.Visible = True Then
            x8.Visible = True
            o8.Visible = False
            bb8.Visible = False
            display.Text = ""


        ElseIf bb6.Visible = True Then
            x6.Visible = True
            o6.Visible = False
            bb6.Visible = False
            display.Text = ""
        End If
    End Sub


    ''' <summary>
    ''' Clears the board after a win or a draw. It does not touch the scores, the display text or
    ''' either side choice, so the result message stays visible and the next game starts with the
    ''' same side still checked.
    ''' </summary>
    Public Sub reset()
        bb1.Visible = True
        bb2.Visible = True
        bb3.Visible = True
        bb4.Visible = True
        bb5.Visible = True
        bb6.Visible = True
        bb7.Visible = True
        bb8.Visible = True
        bb9.Visible = True

        o1.Visible = False
        o2.Visible = False
        o3.Visible = False
        o4.Visible = False
        o5.Visible = False
        o6.Visible = False
        o7.Visible = False
        o8.Visible = False
        o9.Visible = False
        x1.Visible = False
        x2.Visible = False
        x3.Visible = False
        x4.Visible = False
        x5.Visible = False
        x6.Visible = False
        x7.Visible = False
        x8.Visible = False
        x9.Visible = False

        ' Showing cmdnewgame lets the player start over with a fresh side choice and zeroed scores
        ' instead of playing on.
        cmdnewgame.Visible = True

    End Sub

    ''' <summary>
    ''' Declares a draw only when all nine bb controls are hidden. A full board that also holds a
    ''' line is handled first by win(), whose reset() shows every bb again, so this test then fails
    ''' and the win message is kept.
    ''' </summary>
    Public Sub draw()
        If bb1.Visible = False And bb2.Visible = False And bb3.Visible = False And bb4.Visible = False And bb5.Visible = False And bb6.Visible = False Then
            If bb7.Visible = False And bb8.Visible = False And bb9.Visible = False Then
                display.Text = "It's a Draw! No one Wins!"
                reset()
            End If
        End If

    End Sub

    ''' <summary>
    ''' Credits the first complete line it finds and resets the board. In VB, And binds tighter than
    ''' Or, so each condition is an Or of eight three-cell lines, and neither operator skips its
    ''' right side. In the first two branches every line also needs the matching option checked, so
    ''' the checked side is tested first. The last two branches test O and X lines with no option,
    ''' which catches the computer's lines and, in two-player mode, the player who just moved, since
    ''' the turn has already passed to the other option.
    ''' </summary>
    Public Sub win()
        'Code for Winning as 'O'
        If option2.Checked = True And o1.Visible = True And o2.Visible = True And o3.Visible = True And option2.Checked = True Or o4.Visible = True And o5.Visible = True And o6.Visible = True And option2.Checked = True Or o7.Visible = True And o8.Visible = True And o9.Visible = True And option2.Checked = True Or o1.Visible = True And o4.Visible = True And o7.Visible = True And option2.Checked = True Or o2.Visible = True And o5.Visible = True And o8.Visible = True And option2.Checked = True Or o3.Visible = True And o6.Visible = True And o9.Visible = True And option2.Checked = True Or o1.Visible = True And o5.Visible = True And o9.Visible = True And option2.Checked = True Or o3.Visible = True And o5.Visible = True And o7.Visible = True And option2.Checked = True Then
            ' Reached when an O line is complete and option2 is checked, for example when the
            ' human plays O against the computer.
            display.Text = "O Wins!"
            Dim myscoreo As Integer
            ' Integer.Parse needs the label to hold integer text, and it throws a FormatException
            ' otherwise; both handlers that reset the scores write "0". Example: "2" parses to 2,
            ' becomes 3, and is written back as "3" through the implicit conversion to String.
            myscoreo = Integer.Parse(lbloscore.Text)
            myscoreo += 1
            lbloscore.Text = myscoreo

            ' The message set above stays on screen, because reset() does not touch display.
            reset()

            'Code for Winning as 'X'
        ElseIf option1.Checked = True And x1.Visible = True And x2.Visible = True And x3.Visible = True And option1.Checked = True Or x4.Visible = True And x5.Visible = True And x6.Visible = True And option1.Checked = True Or x7.Visible = True And x8.Visible = True And x9.Visible = True And option1.Checked = True Or x1.Visible = True And x4.Visible = True And x7.Visible = True And option1.Checked = True Or x2.Visible = True And x5.Visible = True And x8.Visible = True And option1.Checked = True Or x3.Visible = True And x6.Visible = True And x9.Visible = True And option1.Checked = True Or x1.Visible = True And x5.Visible = True And x9.Visible = True And option1.Checked = True Or x3.Visible = True And x5.Visible = True And x7.Visible = True And option1.Checked = True Then
            ' Mirrors the O branch: an X line is complete and option1 is checked, as when the
            ' human plays X.
            display.Text = "X Wins!"
            Dim myscorex As Integer
            myscorex = Integer.Parse(lblxscore.Text)
            myscorex += 1
            ' The incremented count goes back into the label as its decimal text.
            lblxscore.Text = myscorex

            reset()


            'Code for Winning as 'O' if 'X' is not playing
        ElseIf o1.Visible = True And o2.Visible = True And o3.Visible = True Or o4.Visible = True And o5.Visible = True And o6.Visible = True Or o7.Visible = True And o8.Visible = True And o9.Visible = True Or o1.Visible = True And o4.Visible = True And o7.Visible = True Or o2.Visible = True And o5.Visible = True And o8.Visible = True Or o3.Visible = True And o6.Visible = True And o9.Visible = True Or o1.Visible = True And o5.Visible = True And o9.Visible = True Or o3.Visible = True And o5.Visible = True And o7.Visible = True Then
            ' An O line is complete and option2 is unchecked. Example: the human is X and the
            ' computer completes 3-5-7 with O; the first branch needs option2 and the second needs
            ' an X line, so the point goes to O here.
            display.Text = "O Wins!"
            Dim myscoreo As Integer
            myscoreo = Integer.Parse(lbloscore.Text)
            myscoreo += 1
            lbloscore.Text = myscoreo

            reset()

            'Code for Winning as 'X' if 'O' is not playing
        ElseIf x1.Visible = True And x2.Visible = True And x3.Visible = True Or x4.Visible = True And x5.Visible = True And x6.Visible = True Or x7.Visible = True And x8.Visible = True And x9.Visible = True Or x1.Visible = True And x4.Visible = True And x7.Visible = True Or x2.Visible = True And x5.Visible = True And x8.Visible = True Or x3.Visible = True And x6.Visible = True And x9.Visible = True Or x1.Visible = True And x5.Visible = True And x9.Visible = True Or x3.Visible = True And x5.Visible = True And x7.Visible = True Then
            ' An X line is complete and option1 is unchecked. This happens when the computer plays
            ' X, or in two-player mode right after X moves, because the cell handler has already
            ' checked option2.
            display.Text = "X Wins!"
            Dim myscorex As Integer
            myscorex = Integer.Parse(lblxscore.Text)
            myscorex += 1
            lblxscore.Text = myscorex

            reset()
        End If
    End Sub

    ''' <summary>
    ''' A click on PictureBox1 shows the same message as a click on the form background and changes
    ''' nothing else.
    ''' </summary>
    Private Sub PictureBox1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox1.Click
        display.Text = "Why are you clicking out here?"
    End Sub

End Class
End Namespace
