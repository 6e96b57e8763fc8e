using System;
using System.Collections.Generic;
using System.Drawing;
using System.Reflection;
using System.Windows.Forms;
using Microsoft.SmallBasic.Library;
using P = _SmallBasicProgram;

/// <summary>
/// Runs _SmallBasicProgram's routines in the order that _Main joins them, and reads and sets its
/// variables, which are private fields.
/// </summary>
static class Game
{
    static Game()
    {
        // The first lines of _Main: its constants, then game_init.
        Set("space", 0);
        Set("cross", 1);
        Set("nought", 2);
        Set("draw", 3);
        Set("uppera", Text.GetCharacterCode("A"));
        Set("upperz", Text.GetCharacterCode("Z"));
        Set("letter0", Text.GetCharacterCode("0"));
        Set("letter9", Text.GetCharacterCode("9"));
        Set("replay", "4");
        Set("new", "NEW");
        Set("version", "v1.4");
        Set("level", 5);
        Set("bpreset", "True");
        P.game_init();
    }

    public static Primitive Get(string name)
    {
        return (Primitive)typeof(P).GetField(name, BindingFlags.NonPublic | BindingFlags.Static).GetValue(null);
    }

    public static void Set(string name, Primitive value)
    {
        typeof(P).GetField(name, BindingFlags.NonPublic | BindingFlags.Static).SetValue(null, value);
    }

    /// <summary>A new game as the main loop starts it, from the record "A1".</summary>
    public static void New()
    {
        P.game_new();
        Play("A1");
    }

    /// <summary>Puts text in the record box and replays it, as Replay and the preset do.</summary>
    public static void Play(string record)
    {
        Set("gamerecord_sbuf", record);
        Controls.SetTextBoxText(Get("console_ogamerecord"), record);
        P.board_new();
        P.gamerecord_read();
        P.gamerecord_replay();
    }

    public static void ComputerMoves()
    {
        Set("player_iscore", 0);
        Set("player_ilevel", Get("level"));
        Set("console_bshow", "False");
        Set("console_bshowresult", "False");
        P.player_minimax();
        Set("console_bshow", "True");
        Set("console_bshowresult", "True");
        P.board_move();
        P.gamerecord_move();
        P.gamerecord_write();
        P.game_judge();
    }

    /// <summary>The human's move, made with mouse presses at the given window points.</summary>
    public static void HumanMoves(params Point[] presses)
    {
        var queue = new Queue<Point>(presses);
        using (var mouse = new Timer { Interval = 300 })
        {
            mouse.Tick += (sender, e) =>
            {
                if (queue.Count > 0)
                {
                    Point at = queue.Dequeue();
                    typeof(Control).GetMethod("OnMouseDown", BindingFlags.NonPublic | BindingFlags.Instance)
                        .Invoke(Window, new object[] { new MouseEventArgs(MouseButtons.Left, 1, at.X, at.Y, 0) });
                }
            };
            mouse.Start();
            P.player_human();
        }
        P.board_move();
        P.gamerecord_move();
        P.gamerecord_write();
        P.game_judge();
    }

    public static Form Window
    {
        get
        {
            foreach (Form open in Application.OpenForms)
            {
                if (open.Text == "Tic-tac-toe v1.4") return open;
            }
            throw new InvalidOperationException("no game window");
        }
    }

    /// <summary>The board row by row: X, O or - for each cell.</summary>
    public static string Board()
    {
        var cells = "";
        for (int row = 1; row <= 3; row++)
        {
            for (int column = 1; column <= 3; column++)
            {
                string cell = Primitive.GetArrayValue(Primitive.GetArrayValue(Get("board_icell"), column), row).ToString();
                cells += cell == "1" ? "X" : cell == "2" ? "O" : "-";
            }
        }
        return cells;
    }

    public static string Record()
    {
        return Controls.GetTextBoxText(Get("console_ogamerecord")).ToString();
    }

    /// <summary>Window point at the centre of a cell, from its name such as "B2".</summary>
    public static Point At(string cell)
    {
        return new Point(65 + 90 * (cell[0] - 'A') + 45, 60 + 90 * (cell[1] - '1') + 45);
    }
}
