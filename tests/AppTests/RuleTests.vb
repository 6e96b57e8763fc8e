''' <summary>The rules that the jobs rest on: win(), draw(), reset() and the computer's order of moves.</summary>
Public Class RuleTests
    <Fact>
    Public Sub WinCreditsTheSideThatHoldsTheLine()
        Using f = Open("option2")
            ' O on 3, 5 and 7 is the rising diagonal, so win() must credit O; the X column 2-5-8
            ' placed next is then credited to X.
            Place(f, "o", 3, 5, 7)
            f.win()
            Assert.Equal("O Wins!", f.Controls("display").Text)
            Place(f, "x", 2, 5, 8)
            f.win()
            Assert.Equal("X Wins!", f.Controls("display").Text)
            Assert.Equal("1/1", f.Controls("lblxscore").Text & "/" & f.Controls("lbloscore").Text)
            ' These marks form no line of their own, so this call must leave both scores at one.
            Place(f, "x", 1, 2)
            Place(f, "o", 4)
            f.win()
            Assert.Equal("1/1", f.Controls("lblxscore").Text & "/" & f.Controls("lbloscore").Text)
        End Using
    End Sub

    <Fact>
    Public Sub DrawWaitsForTheLastCell()
        Using f = Open("option1")
            Place(f, "x", 1, 3, 4, 8)
            Place(f, "o", 2, 5, 6, 7)
            ' Cell 9 is still blank, so draw() must neither announce a draw nor clear the board.
            f.draw()
            Assert.Equal("", f.Controls("display").Text)
            Assert.Equal("9", Shown(f, "bb"))
        End Using
    End Sub

    <Fact>
    Public Sub ALineOnTheLastCellIsAWinNotADraw()
        Using f = Open()
            ClickOn(f, "twoplay")
            ClickOn(f, "option1")
            ' In two-player mode the clicks alternate starting with X, so X takes 7, 6, 1, 3 and 2
            ' while O takes 4, 5, 8 and 9; the ninth click both fills the board and completes X's
            ' row 1-2-3, and it must be scored as a win.
            For Each cell In {7, 4, 6, 5, 1, 8, 3, 9, 2}
                ClickOn(f, "bb" & cell)
            Next
            Assert.Equal("X Wins!", f.Controls("display").Text)
            Assert.Equal("1/0", f.Controls("lblxscore").Text & "/" & f.Controls("lbloscore").Text)
        End Using
    End Sub

    <Fact>
    Public Sub ResetClearsTheBoardAndKeepsScoresAndSide()
        Using f = Open("option1")
            Place(f, "x", 1, 5)
            Place(f, "o", 9)
            f.Controls("lblxscore").Text = "4"
            f.reset()
            Assert.Equal("123456789", Shown(f, "bb"))
            Assert.Equal("", Shown(f, "x") & Shown(f, "o"))
            Assert.Equal("4", f.Controls("lblxscore").Text)
            Assert.True(CType(f.Controls("option1"), RadioButton).Checked)
        End Using
    End Sub

    <Fact>
    Public Sub ComputerCompletesItsOwnLineBeforeBlocking()
        Using f = Open("option1")
            ' O holds 1 and 2 and can finish the row with 3 while X threatens 6 along 4-5-6, so
            ' the computer, playing O, must take 3.
            Place(f, "x", 4, 5)
            Place(f, "o", 1, 2)
            f.AIImpossible()
            Assert.Equal("123", Shown(f, "o"))
        End Using
        Using f = Open("option2")
            ' The sides are swapped here: the computer plays X and must complete 7-8-9 instead of
            ' blocking 6.
            Place(f, "o", 4, 5)
            Place(f, "x", 7, 9)
            f.AIImpossible()
            Assert.Equal("789", Shown(f, "x"))
        End Using
    End Sub

    <Fact>
    Public Sub ComputerBlocksWhenItCannotWin()
        Using f = Open("option1")
            ' X threatens 5 along the diagonal 3-5-7 and O has no two in a line, so the computer
            ' must block on 5.
            Place(f, "x", 3, 7)
            Place(f, "o", 1)
            f.AIImpossible()
            Assert.Equal("15", Shown(f, "o"))
        End Using
    End Sub
End Class
