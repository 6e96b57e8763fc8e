''' <summary>The jobs of the Visual Basic Tic Tac Toe, through frmtictactoe as the program opens it.</summary>
Public Class GameTests
    <Fact>
    Public Sub WindowOpensOnAnEmptyBoard()
        ' Open shows a new frmtictactoe without choosing a side, so every test here starts from
        ' the window as the program first displays it.
        Using f = Open()
            ' Shown lists the cell numbers whose control with that prefix is visible, so nine
            ' digits mean every blank is showing and no cell is taken.
            Assert.Equal("123456789", Shown(f, "bb"))
            Assert.Equal("", Shown(f, "x") & Shown(f, "o"))
            Assert.Equal("Score for X:0Score for O:0", f.Controls("lblx").Text & f.Controls("lblxscore").Text & f.Controls("lblo").Text & f.Controls("lbloscore").Text)
            For Each name In {"option1", "option2", "cmdresetscore", "twoplay", "weak"}
                Assert.True(f.Controls(name).Visible, name)
            Next
            Assert.Equal("Play as X|Play as O|Reset Score|Two Living Players|Weaken AI", String.Join("|", {"option1", "option2", "cmdresetscore", "twoplay", "weak"}.Select(Function(n) f.Controls(n).Text)))
            Assert.NotNull(CType(f.Controls("x1"), PictureBox).Image)
            Assert.NotNull(f.Icon)
        End Using
    End Sub

    <Fact>
    Public Sub ClickBeforeChoosingASidePlacesNothing()
        Using f = Open()
            ' No side has been chosen yet, so the click must leave all nine cells unmarked and
            ' only set the display text.
            ClickOn(f, "bb1")
            Assert.Equal("You must select 'X' or 'O' to play!", f.Controls("display").Text)
            Assert.Equal("", Shown(f, "x") & Shown(f, "o"))
        End Using
    End Sub

    <Fact>
    Public Sub ChoosingASideHidesTheRadiosAndShowsNewGame()
        Using f = Open()
            ClickOn(f, "option2")
            Assert.False(f.Controls("option1").Visible Or f.Controls("option2").Visible)
            Assert.True(f.Controls("cmdnewgame").Visible)
        End Using
    End Sub

    <Fact>
    Public Sub TheComputerAnswersEachMove()
        Using f = Open()
            ClickOn(f, "option1")
            ClickOn(f, "bb5")
            Assert.Equal("5", Shown(f, "x"))
            ' The computer's reply cell is not fixed here; the test only checks that exactly one O
            ' appears.
            Assert.Equal(1, Shown(f, "o").Length)
        End Using
        Using f = Open()
            ClickOn(f, "option2")
            ClickOn(f, "bb5")
            ' Choosing O makes the player's click place an O, and the computer then answers with
            ' one X.
            Assert.Equal("5", Shown(f, "o"))
            Assert.Equal(1, Shown(f, "x").Length)
        End Using
    End Sub

    <Fact>
    Public Sub ALineIsAnnouncedScoredAndCleared()
        Using f = Open()
            ClickOn(f, "option1")
            ' Place sets marks directly without clicks, so no computer reply happens, and X then
            ' completes the top row 1-2-3 by clicking bb3.
            Place(f, "x", 1, 2)
            Place(f, "o", 4, 9)
            ClickOn(f, "bb3")
            Assert.Equal("X Wins!", f.Controls("display").Text)
            Assert.Equal("1", f.Controls("lblxscore").Text)
            ' Once the win is scored the board is cleared, so all nine blanks are visible again.
            Assert.Equal("123456789", Shown(f, "bb"))
        End Using
    End Sub

    <Fact>
    Public Sub AFullBoardIsADraw()
        Using f = Open()
            ClickOn(f, "option1")
            ' With X on 1, 3, 4 and 8 and O on 2, 5, 6 and 7, X taking 9 fills the board without
            ' completing any row, column or diagonal.
            Place(f, "x", 1, 3, 4, 8)
            Place(f, "o", 2, 5, 6, 7)
            ClickOn(f, "bb9")
            Assert.Equal("It's a Draw! No one Wins!", f.Controls("display").Text)
            Assert.Equal("00", f.Controls("lblxscore").Text & f.Controls("lbloscore").Text)
            Assert.Equal("123456789", Shown(f, "bb"))
        End Using
    End Sub

    <Fact>
    Public Sub WeakenedComputerSometimesSkipsItsBlock()
        Dim blocked = 0, skipped = 0
        Using f = Open()
            ClickOn(f, "option1")
            ClickOn(f, "weak")
            ' Each round resets the board and builds the same position, X on 4 and then a click on
            ' 5, which threatens 4-5-6, so a reply on 6 counts as a block and a reply on 3 as a
            ' skip.
            For i = 1 To 300
                f.reset()
                Place(f, "x", 4)
                ClickOn(f, "bb5")
                If Shown(f, "o") = "6" Then blocked += 1
                If Shown(f, "o") = "3" Then skipped += 1
            Next
        End Using
        ' Every round must end in one of those two replies, and each reply must happen at least
        ' once in 300 rounds.
        Assert.Equal(300, blocked + skipped)
        Assert.InRange(skipped, 1, 299)
    End Sub

    <Fact>
    Public Sub TwoPlayersTakeTurns()
        Using f = Open()
            ClickOn(f, "twoplay")
            ClickOn(f, "option1")
            ClickOn(f, "bb1")
            Assert.Equal("O To Play!", f.Controls("display").Text)
            ClickOn(f, "bb2")
            Assert.Equal("X to Play!", f.Controls("display").Text)
            Assert.Equal("1/2", Shown(f, "x") & "/" & Shown(f, "o"))
        End Using
    End Sub

    <Fact>
    Public Sub NewGameAsksAndYesClearsEverything()
        Using f = Open()
            ClickOn(f, "option1")
            ClickOn(f, "bb5")
            ' The score is set by hand so the test can see whether New Game keeps or clears it.
            f.Controls("lblxscore").Text = "2"
            ' The message box is modal, so ClickOn does not return until the box is closed; Answer
            ' starts its polling timer beforehand so that it can press No while the box is open.
            Answer("New Game?", "No")
            ClickOn(f, "cmdnewgame")
            Assert.Equal("5", Shown(f, "x"))
            Assert.Equal("2", f.Controls("lblxscore").Text)
            Answer("New Game?", "Yes")
            ClickOn(f, "cmdnewgame")
            Assert.Equal("123456789", Shown(f, "bb"))
            Assert.Equal("00", f.Controls("lblxscore").Text & f.Controls("lbloscore").Text)
            Assert.True(f.Controls("option1").Visible And f.Controls("option2").Visible)
            ' Yes also clears the chosen side, so neither radio button is checked.
            Assert.False(CType(f.Controls("option1"), RadioButton).Checked)
        End Using
    End Sub

    <Fact>
    Public Sub ResetScoreAsksAndKeepsTheBoard()
        Using f = Open()
            ClickOn(f, "option1")
            ClickOn(f, "bb5")
            f.Controls("lbloscore").Text = "3"
            Answer("Reset Scores?", "Yes")
            ClickOn(f, "cmdresetscore")
            Assert.Equal("0", f.Controls("lbloscore").Text)
            Assert.Equal("5", Shown(f, "x"))
        End Using
    End Sub

    <Fact>
    Public Sub AClickOffTheBoardIsQuestioned()
        Using f = Open()
            ClickOn(f, "PictureBox1")
            Assert.Equal("Why are you clicking out here?", f.Controls("display").Text)
        End Using
    End Sub

    <Fact>
    Public Sub Form2ExampleHidesTheOverlayAfterThreeSeconds()
        ' Form2Example.Main blocks in Application.Run until the overlay hides itself, so the
        ' elapsed time measures how long the overlay stays visible, and the range allows slack
        ' around three seconds.
        Dim clock = Stopwatch.StartNew()
        Form2Example.Main()
        Assert.InRange(clock.Elapsed.TotalSeconds, 2.5, 10)
    End Sub
End Class
