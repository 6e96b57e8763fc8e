/*
 * Tests frmMain through Ui. Click raises each numbered cell's own Click handler and collects the
 * message-box texts, and Board reads which image each cell shows. Cells are numbered 1 to 9 row by
 * row, as the Lines table lists them. After a win or a cat's game the board is expected to be
 * clear with X to move, so one form runs many games in a row.
 */
using System.Linq;
using System.Windows.Forms;
using Tic_Tac_Toe;
using Xunit;
using static Ui;

public class FrmMainTests
{
    static frmMain Open()
    {
        var form = new frmMain();
        form.Show();
        return form;
    }

    const string XWon = "Congratulations: X's won!";
    const string OWon = "Congratulations: O's won!";
    const string Draw = "Cat's Game: No one won. Try Again.";

    [Fact]
    public void OpensOnAnEmptyBoard()
    {
        using (var form = Open())
        {
            Assert.Equal("Tic Tac Toe", form.Text);
            Assert.Equal("---------", Board(form));
            Assert.NotSame(((PictureBox)form.Controls["pictureBoxX"]).Image, ((PictureBox)form.Controls["pictureBoxO"]).Image);
        }
    }

    [Fact]
    public void MarksAlternateAndATakenCellKeepsTheTurn()
    {
        using (var form = Open())
        {
            // The second click on cell 2 must change nothing, so the click on 5 is still X's.
            Click(form, 1, 2, 2, 5);
            Assert.Equal("XO--X----", Board(form));
        }
    }

    [Fact]
    public void ALineWinsClearsTheBoardAndXStartsAgain()
    {
        using (var form = Open())
        {
            // X takes 1, 2 and 3 while O takes 4 and 5, so the top row wins on the fifth click.
            Assert.Equal(new[] { XWon }, Click(form, 1, 4, 2, 5, 3));
            Assert.Equal("---------", Board(form));
            Click(form, 9);
            Assert.Equal("--------X", Board(form));
        }
    }

    [Fact]
    public void AFullBoardWithNoLineIsACatsGame()
    {
        using (var form = Open())
        {
            Assert.Equal(new[] { Draw }, Click(form, 1, 2, 3, 5, 4, 6, 8, 7, 9));
            Assert.Equal("---------", Board(form));
        }
    }

    static readonly int[][] Lines =
    {
        new[] { 1, 2, 3 }, new[] { 4, 5, 6 }, new[] { 7, 8, 9 },
        new[] { 1, 4, 7 }, new[] { 2, 5, 8 }, new[] { 3, 6, 9 },
        new[] { 1, 5, 9 }, new[] { 3, 5, 7 },
    };

    /// <summary>
    /// Every line is won by X and by O with each of its cells as the last move, so each cell's
    /// handler must test every line through it for both marks.
    /// </summary>
    [Fact]
    public void EachCellTestsEveryLineThroughItForBothMarks()
    {
        using (var form = Open())
        {
            foreach (var line in Lines)
            {
                var others = Enumerable.Range(1, 9).Except(line).ToArray();
                var scattered = others.Where(c => !Lines.Any(l => l.All(new[] { others[0], others[1], c }.Contains))).Skip(2).First();
                foreach (var last in line)
                {
                    var first = line.Where(c => c != last).ToArray();
                    Assert.Equal(new[] { XWon }, Click(form, first[0], others[0], first[1], others[1], last));
                    // X plays others[0], others[1] and scattered, which form no line, so only O's
                    // line can win on the sixth click.
                    Assert.Equal(new[] { OWon }, Click(form, others[0], first[0], others[1], first[1], scattered, last));
                }
            }
        }
    }

    [Fact]
    public void ALineOnTheNinthMoveIsAWin()
    {
        using (var form = Open())
        {
            // X completes 1 2 3 on the ninth click with the board full, and only the win message
            // may appear.
            Assert.Equal(new[] { XWon }, Click(form, 1, 4, 2, 5, 6, 8, 7, 9, 3));
        }
    }
}
