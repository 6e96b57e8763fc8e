/*
 * Tests drive _SmallBasicProgram through the Game helpers and then check the board string, the
 * record text box and program fields read by reflection. Moves come in three ways: as records
 * replayed by Play, as simulated mouse presses, or as button clicks. Game's static constructor
 * runs the program's setup only once, so all tests share one window and one set of fields. Play
 * clears the board before each replay, which lets a test reuse that shared state.
 */
using System.Drawing;
using System.Linq;
using System.Windows.Forms;
using Microsoft.SmallBasic.Library;
using Xunit;
using static Game;
using P = _SmallBasicProgram;

public class SmallBasicProgramTests
{
    [Fact]
    public void WindowOpensAndEachGameStartsFromA1()
    {
        New();
        Assert.Equal(Color.LightGray.ToArgb(), Window.BackColor.ToArgb());
        // The boxes are listed in the order they were added to the window, so the record box is
        // third and holds the opening move.
        Assert.Equal(new[] { "MINIMAX", "HUMAN", "A1" }, Window.Controls.OfType<TextBox>().Select(box => box.Text));
        Assert.Equal("X--------", Board());
    }

    [Fact]
    public void AClickPlacesNoughtAndMinimaxAnswers()
    {
        New();
        // At("B2") gives (200, 195), the centre of the middle cell, so the nought is expected at
        // index 4 of the row-by-row string.
        HumanMoves(At("B2"));
        Assert.Equal("X---O----", Board());
        ComputerMoves();
        // The computer adds a second cross, and the record keeps the two earlier moves in order at
        // its start.
        Assert.Equal(2, Board().Count(c => c == 'X'));
        Assert.StartsWith("A1 B2 ", Record());
    }

    [Fact]
    public void ClicksOffTheBoardOrOnATakenCellWaitForAnother()
    {
        New();
        // At's grid has 90-pixel cells from (65, 60). (20, 20) lies above and left of it, and
        // (400, 200) lies right of column C. A1 already holds the cross, so only the press on C1
        // is taken.
        HumanMoves(new Point(20, 20), new Point(400, 200), At("A1"), At("C1"));
        Assert.Equal("X-O------", Board());
        Assert.Equal("A1 C1", Record());
    }

    [Fact]
    public void ALineEndsTheGameWithItsResult()
    {
        New();
        // The crosses on A1, B1 and C1 fill the top row on the fifth move, while the noughts hold
        // only A2 and B2.
        Play("A1 A2 B1 B2 C1");
        Assert.Equal("1", Get("game_iwinner").ToString());
        Assert.Equal("1", Get("game_iscore").ToString());
        using (var shot = new Bitmap(Window.ClientSize.Width, Window.ClientSize.Height))
        {
            Window.DrawToBitmap(shot, new Rectangle(Point.Empty, shot.Size));
            // (165, 105) is on the centre line of row 1, between the centres of A1 (110, 105) and
            // B1 (200, 105). A magenta pixel there is expected over the winning top row.
            Assert.Equal(Color.Magenta.ToArgb(), shot.GetPixel(165, 105).ToArgb());
        }
    }

    [Fact]
    public void ReplayPlaysTheEditedRecordAndNewIsReported()
    {
        New();
        // ButtonClicked holds one handler, so this replaces whatever the program registered
        // before.
        Controls.ButtonClicked += P.console_onbuttonclicked;
        Controls.ShowControl(Get("console_oreplay"));
        Controls.ShowControl(Get("console_onew"));
        var buttons = Window.Controls.OfType<Button>().ToArray();
        Controls.SetTextBoxText(Get("console_ogamerecord"), "C3 B2 A1");
        buttons[0].PerformClick();
        Assert.Equal("True", Get("console_breplay").ToString());
        // These are the same three steps Game.Play uses, run here without rewriting the record
        // text that was edited to "C3 B2 A1".
        P.board_new();
        P.gamerecord_read();
        P.gamerecord_replay();
        Assert.Equal("X---O---X", Board());
        buttons[1].PerformClick();
        Assert.Equal("True/False", Get("console_bnew") + "/" + Get("console_breplay"));
        // This replaces the handler so that later clicks in the shared window no longer change the
        // two flags.
        Controls.ButtonClicked += P.console_donothing;
    }

    static readonly string[][] Lines =
    {
        new[] { "A1", "B1", "C1" }, new[] { "A2", "B2", "C2" }, new[] { "A3", "B3", "C3" },
        new[] { "A1", "A2", "A3" }, new[] { "B1", "B2", "B3" }, new[] { "C1", "C2", "C3" },
        new[] { "A1", "B2", "C3" }, new[] { "C1", "B2", "A3" },
    };

    /// <summary>Each line is won by cross and by nought, whose other marks stay off every line.</summary>
    [Fact]
    public void JudgeFindsEveryRowColumnAndDiagonal()
    {
        var cells = Lines.Take(3).SelectMany(row => row).ToArray();
        foreach (var line in Lines)
        {
            var off = cells.Except(line).ToArray();
            // For the line A1 B1 C1, off is A2 B2 C2 A3 B3 C3. C2 would complete row 2 with A2 and
            // B2, so scattered is A3.
            var scattered = off.Skip(2).First(c => !Lines.Any(l => l.All(new[] { off[0], off[1], c }.Contains)));
            Play($"{line[0]} {off[0]} {line[1]} {off[1]} {line[2]}");
            Assert.Equal("1", Get("game_iwinner").ToString());
            // The cross marks off[0], off[1] and scattered form no line, so nought's line is the
            // only win on the sixth move.
            Play($"{off[0]} {line[0]} {off[1]} {line[1]} {scattered} {line[2]}");
            Assert.Equal("2", Get("game_iwinner").ToString());
        }
        // This fills the board with no line for either side, so the result is 3.
        Play("A1 B1 C1 B2 A2 C2 B3 A3 C3");
        Assert.Equal("3", Get("game_iwinner").ToString());
        // The cross completes A1 B1 C1 on the ninth move. A full board with a line still counts as
        // a win, not a draw.
        Play("A1 A2 B1 B2 C2 B3 A3 C3 C1");
        Assert.Equal("1", Get("game_iwinner").ToString());
    }

    [Fact]
    public void RecordReadsALetterThenADigitAndSkipsTheRest()
    {
        // In this text, A1 and C3 are the only capital letters followed right away by a digit. 1A
        // is reversed, b2 is lower case and the final B has no digit.
        Controls.SetTextBoxText(Get("console_ogamerecord"), "1A A1 b2,C3x B");
        P.gamerecord_read();
        Assert.Equal("2", Get("gamerecord_imove").ToString());
        P.gamerecord_write();
        Assert.Equal("A1 C3", Record());
    }

    [Fact]
    public void MinimaxBlocksTheHumansLine()
    {
        New();
        Play("A1 B2 C3 B1");
        ComputerMoves();
        // Noughts on B1 and B2 threaten column B, so at level 5 the cross must take B3.
        Assert.Equal("XO-" + "-O-" + "-XX", Board());
    }
}
