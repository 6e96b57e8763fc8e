/*
 * Runs a game of tic-tac-toe on the Small Basic runtime, in which a depth-limited minimax player
 * takes cross (X, which moves first) and a human takes nought (O) by clicking cells. All state
 * lives in static Primitive fields shared by every method: ix, iy and iturn act as arguments and
 * results between routines, and routines that reuse them as loop variables save and restore them
 * on the named stacks "nextmove" and "judge". _Main loops over games: game_new, an optional preset
 * replay, alternating turns until game_judge sets game_iwinner, then polling for the replay or
 * new-game buttons. Moves are kept in the gamerecord arrays, shown in a text box as
 * space-separated cells like "A1 B2", and can be parsed back from that box and replayed.
 */
using System.Collections.Generic;
using SB = global::Microsoft.SmallBasic.Library;
using Microsoft.SmallBasic.Library;

internal sealed class _SmallBasicProgram
{

	/// <summary>
	/// Cell and result codes: space marks an empty cell or no winner yet, cross and nought are also
	/// the player numbers 1 and 2, and draw is a finished game with no line.
	/// </summary>
	private static Primitive space;
	private static Primitive cross;
	private static Primitive nought;
	private static Primitive draw;
	/// <summary>
	/// Character-code bounds that parse_upper and parse_digit use to accept A–Z and 0–9.
	/// </summary>
	private static Primitive uppera;
	private static Primitive upperz;
	private static Primitive letter0;
	private static Primitive letter9;
	private static Primitive replay;
	private static Primitive save;
	private static Primitive @new;
	private static Primitive version;
	/// <summary>
	/// Number of plies the minimax search looks ahead; player_ilevel counts down from it during
	/// recursion.
	/// </summary>
	private static Primitive level;
	/// <summary>
	/// Set to "True" in _Main and not changed afterwards, so each game opens by replaying cross on
	/// A1 from the record text box.
	/// </summary>
	private static Primitive bpreset;
	private static Primitive gamerecord_sbuf;
	private static Primitive console_ogamerecord;
	private static Primitive game_iwinner;
	private static Primitive iturn;
	private static Primitive board_imove;
	private static Primitive lamp_ion;
	private static Primitive player_iscore;
	private static Primitive player_ilevel;
	private static Primitive console_bshow;
	private static Primitive console_bshowresult;
	private static Primitive console_oreplay;
	private static Primitive console_onew;
	private static Primitive console_bnew;
	private static Primitive board_isx;
	private static Primitive console_bbuttonclicked;
	private static Primitive console_breplay;
	private static Primitive lamp_icount;
	/// <summary>
	/// Shared cell coordinates: ix is the column (A, B, C) and iy the row (1, 2, 3), used as
	/// board_icell[ix][iy].
	/// </summary>
	private static Primitive ix;
	private static Primitive iy;
	private static Primitive imaxscore;
	private static Primitive bmax;
	private static Primitive board_iro;
	private static Primitive game_bispossiblemove;
	private static Primitive ixc;
	private static Primitive ixy;
	private static Primitive iscore;
	private static Primitive iyc;
	private static Primitive player_imx;
	private static Primitive player_boutofboard;
	private static Primitive player_bnotclicked;
	private static Primitive board_ix0;
	private static Primitive player_imy;
	private static Primitive board_idx;
	private static Primitive board_iy0;
	private static Primitive board_idy;
	private static Primitive ipossible;
	private static Primitive inp;
	/// <summary>
	/// Two-level array indexed [column][row] holding space, cross or nought.
	/// </summary>
	private static Primitive board_icell;
	private static Primitive ipx;
	private static Primitive ipy;
	private static Primitive console_bsound;
	private static Primitive i;
	private static Primitive board_ix1;
	private static Primitive board_iy1;
	private static Primitive game_iscore;
	private static Primitive lamp_ix;
	private static Primitive lamp_iy;
	private static Primitive console_ocross;
	private static Primitive console_onought;
	private static Primitive board_isy;
	private static Primitive sfontname;
	private static Primitive ifontsize;
	private static Primitive lamp_iindex;
	private static Primitive board_cx;
	private static Primitive board_cy;
	private static Primitive gamerecord_ix;
	private static Primitive gamerecord_imove;
	private static Primitive gamerecord_iy;
	private static Primitive imove;
	private static Primitive gamerecord_iturn;
	private static Primitive parse_sbuf;
	private static Primitive parse_ibufptr;
	private static Primitive parse_ibuflen;
	private static Primitive parse_berror;
	private static Primitive parse_c;
	private static Primitive icode;

	internal static void _Main()
	{
		// The first loop never exits, so each New button press starts another game here.
		SB.Internal.SmallBasicApplication.BeginProgram();
		space = 0;
		cross = 1;
		nought = 2;
		draw = 3;
		uppera = Text.GetCharacterCode("A");
		upperz = Text.GetCharacterCode("Z");
		letter0 = Text.GetCharacterCode("0");
		letter9 = Text.GetCharacterCode("9");
		replay = "4";
		save = "=";
		@new = "NEW";
		version = "v1.4";
		level = 5;
		bpreset = "True";
		game_init();
		for (;;) {
			if (!(Primitive.ConvertToBoolean("True"))) {
				break;
			}

			// With the preset, the cross on A1 leaves board_imove at 1, so the first pass of the
			// turn loop goes to the human.
			game_new();
			if (Primitive.ConvertToBoolean(bpreset)) {
				gamerecord_sbuf = "A1";
				Controls.SetTextBoxText(console_ogamerecord, gamerecord_sbuf);
				gamerecord_read();
				gamerecord_replay();
			}
			for (;;) {
				if (!(Primitive.ConvertToBoolean(game_iwinner == space))) {
					break;
				}

				// An even move count means cross is to move: board_imove 0 gives iturn 1 and
				// board_imove 1 gives iturn 2.
				iturn = Math.Remainder(board_imove, 2) + 1;
				if (Primitive.ConvertToBoolean(iturn == nought)) {
					lamp_ion = iturn;
					lamp_draw();
				} else {
					// Turns off drawing, sound and result display while minimax plays moves in and
					// out, then turns them back on before the chosen move is really played at ix,
					// iy.
					player_iscore = 0;
					player_ilevel = level;
					console_bshow = "False";
					console_bshowresult = "False";
					player_minimax();
					console_bshow = "True";
					console_bshowresult = "True";
					board_move();
					// After board_move, iturn holds the side that just moved, so 3 - iturn lights
					// the other player's lamp.
					lamp_ion = 3 - iturn;
					lamp_draw();
					gamerecord_move();
					gamerecord_write();
					game_judge();
					// Without this break, a computer win would still let the human click a cell on
					// a finished board.
					if (Primitive.ConvertToBoolean(game_iwinner != space)) {
						break;
					}
				}
				// Reached both on the human's turn and straight after a computer move that did not
				// end the game, so each pass of the loop can hold one move of each side.
				player_human();
				board_move();
				lamp_ion = 3 - iturn;
				lamp_draw();
				gamerecord_move();
				gamerecord_write();
				game_judge();
			}
			// The game is over; both buttons are shown and clicks are polled every 100 ms until
			// New sets console_bnew.
			Controls.ShowControl(console_oreplay);
			Controls.ShowControl(console_onew);
			console_bnew = "False";
			Controls.ButtonClicked += console_onbuttonclicked;
			for (;;) {
				if (!(Primitive.ConvertToBoolean(console_bnew == "False"))) {
					break;
				}

				for (;;) {
					if (!(Primitive.ConvertToBoolean(console_bbuttonclicked == "False"))) {
						break;
					}

					Program.Delay(100);
				}
				console_bbuttonclicked = "False";
				// Replay clears the board and re-reads the text box, so any edit the user made to
				// the record is what gets replayed.
				if (Primitive.ConvertToBoolean(console_breplay)) {
					board_new();
					gamerecord_read();
					gamerecord_replay();
				}
			}
			Controls.ButtonClicked += console_donothing;

		}
		TextWindow.PauseIfVisible();
		SB.Internal.SmallBasicApplication.EndProgram();

	}

	/// <summary>
	/// Scores the position for the side to move by trying each empty cell, judging the result and
	/// recursing while player_ilevel is above 1. Cross keeps the highest score, starting from -2,
	/// below every possible score. Nought keeps the lowest, starting from 2. The resulting score is
	/// left in iscore for the caller. At the top level (player_ilevel equal to level), the cell of
	/// the best cross score is kept in ixc, iyc and copied into ix, iy for the caller's board_move.
	/// For example, with crosses on A1 and B1 and C1 empty, trying C1 makes game_judge report
	/// cross, so iscore becomes 1, imaxscore becomes 1 and ixc, iyc become 3, 1.
	/// </summary>
	internal static void player_minimax()
	{
		// The recursive call below overwrites these shared values, so they are saved here and
		// popped at the end so that the caller's ix and iy loops can carry on.
		Stack.PushValue("nextmove", ix);
		Stack.PushValue("nextmove", iy);
		Stack.PushValue("nextmove", iturn);
		Stack.PushValue("nextmove", imaxscore);
		Stack.PushValue("nextmove", bmax);
		iturn = Math.Remainder(board_imove, 2) + 1;
		if (Primitive.ConvertToBoolean(iturn == cross)) {
			imaxscore = - 2;
		} else if (Primitive.ConvertToBoolean(iturn == nought)) {
			imaxscore = 2;
		}
		bmax = "True";
		iy = 1;
		for (;;) {
			if (!(Primitive.ConvertToBoolean(iy <= board_iro))) {
				break;
			}

			ix = 1;
			for (;;) {
				if (!(Primitive.ConvertToBoolean(ix <= board_iro))) {
					break;
				}

				game_ispossiblemove();
				if (Primitive.ConvertToBoolean(game_bispossiblemove)) {
					if (Primitive.ConvertToBoolean(bmax == "False")) {
						ixc = ix;
						ixy = iy;
					}
					// The trial move goes into both the board and the record, because board_unmove
					// finds the cell to clear from the last record entry.
					board_move();
					gamerecord_move();
					game_judge();
					if (Primitive.ConvertToBoolean(game_iwinner == cross)) {
						iscore = 1;
					} else if (Primitive.ConvertToBoolean(game_iwinner == nought)) {
						iscore = - 1;
					} else if (Primitive.ConvertToBoolean(game_iwinner == draw)) {
						iscore = 0;
					} else if (Primitive.ConvertToBoolean(player_ilevel > 1)) {
						player_ilevel -= 1;
						// The nested call leaves its best score in iscore and restores ix, iy and
						// iturn before returning.
						player_minimax();
						player_ilevel += 1;
					} else {
						// At the depth limit, a position that is still open is scored as neutral.
						iscore = 0;
					}
					// At this point iturn is the side that just moved, set by board_move and
					// restored by game_judge and the recursion. The >= lets a later cell with an
					// equal score replace an earlier one.
					if (Primitive.ConvertToBoolean(Primitive.op_And(iturn == cross, iscore >= imaxscore))) {
						imaxscore = iscore;
						if (Primitive.ConvertToBoolean(player_ilevel == level)) {
							bmax = "True";
							ixc = ix;
							iyc = iy;
						}
					} else if (Primitive.ConvertToBoolean(Primitive.op_And(iturn == nought, iscore <= imaxscore))) {
						imaxscore = iscore;
					}
					// board_unmove must come before gamerecord_unmove, since it reads the
					// coordinates at the current record index.
					board_unmove();
					gamerecord_unmove();
				}
				ix += 1;
			}
			iy += 1;
		}
		bmax = Stack.PopValue("nextmove");
		// Copied before imaxscore is popped, so the caller receives this level's score and not its
		// own saved bound.
		iscore = imaxscore;
		imaxscore = Stack.PopValue("nextmove");
		iturn = Stack.PopValue("nextmove");
		iy = Stack.PopValue("nextmove");
		ix = Stack.PopValue("nextmove");
		if (Primitive.ConvertToBoolean(player_ilevel == level)) {
			ix = ixc;
			iy = iyc;
		}
	}

	/// <summary>
	/// Waits for a click on an empty cell. The MouseDown handler stores the pointer position and
	/// clears player_bnotclicked, and this loop polls that flag every 200 ms. Clicks outside the
	/// grid are ignored without a sound, while clicks on an occupied cell play a chime and wait
	/// again. It ends with ix, iy set to the chosen empty cell.
	/// </summary>
	internal static void player_human()
	{
		GraphicsWindow.MouseDown += player_onmousedown;
		for (;;) {
			if (!(Primitive.ConvertToBoolean("True"))) {
				break;
			}

			player_boutofboard = "True";
			for (;;) {
				if (!(Primitive.ConvertToBoolean(player_boutofboard))) {
					break;
				}

				player_bnotclicked = "True";
				for (;;) {
					if (!(Primitive.ConvertToBoolean(player_bnotclicked))) {
						break;
					}

					Program.Delay(200);
				}
				player_getposition();
			}
			game_ispossiblemove();
			if (Primitive.ConvertToBoolean(game_bispossiblemove)) {
				break;
			}

			Sound.PlayChimeAndWait();

		}
		GraphicsWindow.MouseDown += player_donothing;
		iturn = Math.Remainder(board_imove - 1, 2) + 1;
	}

	internal static void player_onmousedown()
	{
		player_imx = GraphicsWindow.MouseX;
		player_imy = GraphicsWindow.MouseY;
		player_bnotclicked = "False";
	}

	internal static void player_donothing()
	{
	}

	/// <summary>
	/// Maps pixels to a cell through the grid origin and cell size. With board_ix0 65 and board_idx
	/// 90, mouse x 200 gives floor(135 / 90) + 1 = 2 (column B), and x 50 gives floor(-15 / 90) + 1
	/// = 0, which is outside the board.
	/// </summary>
	internal static void player_getposition()
	{
		ix = Math.Floor((player_imx - board_ix0) / board_idx) + 1;
		iy = Math.Floor((player_imy - board_iy0) / board_idy) + 1;
		if (Primitive.ConvertToBoolean(Primitive.op_Or(Primitive.op_Or(Primitive.op_Or(ix < 1, ix > board_iro), iy < 1), iy > board_iro))) {
			player_boutofboard = "True";
		} else {
			player_boutofboard = "False";
		}
	}

	/// <summary>
	/// Collects the empty cells into ipx, ipy at indexes 1..ipossible, walking the nine cells as
	/// inp 0..8 with column inp mod 3 + 1 and row floor(inp / 3) + 1. For example, inp 5 is column
	/// 3, row 2. The mapping assumes three columns.
	/// </summary>
	internal static void game_getpossiblemoves()
	{
		ipossible = 0;
		inp = 0;
		for (;;) {
			if (!(Primitive.ConvertToBoolean(inp <= 8))) {
				break;
			}

			if (Primitive.ConvertToBoolean(Primitive.GetArrayValue(Primitive.GetArrayValue(board_icell, Math.Remainder(inp, 3) + 1), Math.Floor(inp / 3) + 1) == space)) {
				ipossible += 1;
				ipx = Primitive.SetArrayValue(Math.Remainder(inp, 3) + 1, ipx, ipossible);
				ipy = Primitive.SetArrayValue(Math.Floor(inp / 3) + 1, ipy, ipossible);
			}
			inp += 1;
		}
	}

	internal static void game_init()
	{
		GraphicsWindow.BackgroundColor = "LightGray";
		GraphicsWindow.Title = "Tic-tac-toe " + version;
		console_bshowresult = "True";
		console_bsound = "True";
		board_init();
		console_init();
	}

	internal static void game_new()
	{
		board_new();
		console_new();
		gamerecord_new();
		Controls.HideControl(console_oreplay);
		Controls.HideControl(console_onew);
		game_iwinner = space;
	}

	/// <summary>
	/// Reads ix, iy and sets game_bispossiblemove to "True" when that cell is empty.
	/// </summary>
	internal static void game_ispossiblemove()
	{
		if (Primitive.ConvertToBoolean(Primitive.GetArrayValue(Primitive.GetArrayValue(board_icell, ix), iy) == space)) {
			game_bispossiblemove = "True";
		} else {
			game_bispossiblemove = "False";
		}
	}

	/// <summary>
	/// Looks for a full line of one player's marks in the main diagonal, the anti-diagonal, every
	/// row and every column, in that order. Each check uses the first cell's owner and scans on
	/// until a cell differs, so the counter passes board_iro only when the whole line matches. When
	/// console_bshowresult is on, it draws the line and shows the result. It reuses ix, iy and
	/// iturn as scratch, which is why they are saved on the "judge" stack and restored.
	/// </summary>
	internal static void game_judge()
	{
		Stack.PushValue("judge", ix);
		Stack.PushValue("judge", iy);
		Stack.PushValue("judge", iturn);
		if (Primitive.ConvertToBoolean(console_bshowresult)) {
			GraphicsWindow.PenColor = "Magenta";
			GraphicsWindow.PenWidth = 5;
		}
		game_iwinner = space;
		iturn = Primitive.GetArrayValue(Primitive.GetArrayValue(board_icell, 1), 1);
		if (Primitive.ConvertToBoolean(iturn == space)) {
		} else {
			i = 2;
			for (;;) {
				if (!(Primitive.ConvertToBoolean(i <= board_iro))) {
					break;
				}

				if (Primitive.ConvertToBoolean(Primitive.GetArrayValue(Primitive.GetArrayValue(board_icell, i), i) != iturn)) {
					break;
				}
				i += 1;
			}
			if (Primitive.ConvertToBoolean(i > board_iro)) {
				if (Primitive.ConvertToBoolean(console_bshowresult)) {
					GraphicsWindow.DrawLine(board_ix0, board_iy0, board_ix1, board_iy1);
				}
				game_iwinner = iturn;
			}
		}
		iturn = Primitive.GetArrayValue(Primitive.GetArrayValue(board_icell, board_iro), 1);
		if (Primitive.ConvertToBoolean(iturn == space)) {
		} else {
			i = 2;
			for (;;) {
				if (!(Primitive.ConvertToBoolean(i <= board_iro))) {
					break;
				}

				// Anti-diagonal cells run from column board_iro down while the row goes up: for a
				// 3x3 board these are (3,1), (2,2) and (1,3).
				if (Primitive.ConvertToBoolean(Primitive.GetArrayValue(Primitive.GetArrayValue(board_icell, board_iro + 1 - i), i) != iturn)) {
					break;
				}
				i += 1;
			}
			if (Primitive.ConvertToBoolean(i > board_iro)) {
				if (Primitive.ConvertToBoolean(console_bshowresult)) {
					GraphicsWindow.DrawLine(board_ix1, board_iy0, board_ix0, board_iy1);
				}
				game_iwinner = iturn;
			}
		}
		iy = 1;
		for (;;) {
			if (!(Primitive.ConvertToBoolean(iy <= board_iro))) {
				break;
			}

			iturn = Primitive.GetArrayValue(Primitive.GetArrayValue(board_icell, 1), iy);
			if (Primitive.ConvertToBoolean(iturn == space)) {
			} else {
				ix = 2;
				for (;;) {
					if (!(Primitive.ConvertToBoolean(ix <= board_iro))) {
						break;
					}

					if (Primitive.ConvertToBoolean(Primitive.GetArrayValue(Primitive.GetArrayValue(board_icell, ix), iy) != iturn)) {
						break;
					}
					ix += 1;
				}
				if (Primitive.ConvertToBoolean(ix > board_iro)) {
					if (Primitive.ConvertToBoolean(console_bshowresult)) {
						// The line goes through the middle of the row: for iy 2 its y is 60 + 1.5
						// * 90 = 195.
						GraphicsWindow.DrawLine(board_ix0, board_iy0 + (iy - 1.0 / 2) * board_idy, board_ix1, board_iy0 + (iy - 1.0 / 2) * board_idy);
					}
					game_iwinner = iturn;
				}
			}
			iy += 1;
		}
		ix = 1;
		for (;;) {
			if (!(Primitive.ConvertToBoolean(ix <= board_iro))) {
				break;
			}

			iturn = Primitive.GetArrayValue(Primitive.GetArrayValue(board_icell, ix), 1);
			if (Primitive.ConvertToBoolean(iturn == space)) {
			} else {
				iy = 2;
				for (;;) {
					if (!(Primitive.ConvertToBoolean(iy <= board_iro))) {
						break;
					}

					if (Primitive.ConvertToBoolean(Primitive.GetArrayValue(Primitive.GetArrayValue(board_icell, ix), iy) != iturn)) {
						break;
					}
					iy += 1;
				}
				if (Primitive.ConvertToBoolean(iy > board_iro)) {
					if (Primitive.ConvertToBoolean(console_bshowresult)) {
						GraphicsWindow.DrawLine(board_ix0 + (ix - 1.0 / 2) * board_idx, board_iy0, board_ix0 + (ix - 1.0 / 2) * board_idx, board_iy1);
					}
					game_iwinner = iturn;
				}
			}
			ix += 1;
		}
		// A draw is declared only once all nine cells are filled and no line was found.
		if (Primitive.ConvertToBoolean(Primitive.op_And(board_imove == 9, game_iwinner == space))) {
			game_iwinner = draw;
		}
		if (Primitive.ConvertToBoolean(game_iwinner == cross)) {
			game_iscore = 1;
		} else if (Primitive.ConvertToBoolean(game_iwinner == nought)) {
			game_iscore = - 1;
		} else {
			game_iscore = 0;
		}
		if (Primitive.ConvertToBoolean(Primitive.op_And(console_bshowresult, game_iwinner != space))) {
			console_showwinner();
		}
		iturn = Stack.PopValue("judge");
		iy = Stack.PopValue("judge");
		ix = Stack.PopValue("judge");
	}

	internal static void console_donothing()
	{
	}

	/// <summary>
	/// Sets one flag for each of the two buttons and raises console_bbuttonclicked only for them,
	/// so clicks on other buttons leave the polling loop in _Main waiting.
	/// </summary>
	internal static void console_onbuttonclicked()
	{
		if (Primitive.ConvertToBoolean(Controls.LastClickedButton == console_oreplay)) {
			console_breplay = "True";
		} else {
			console_breplay = "False";
		}
		if (Primitive.ConvertToBoolean(Controls.LastClickedButton == console_onew)) {
			console_bnew = "True";
		} else {
			console_bnew = "False";
		}
		if (Primitive.ConvertToBoolean(Primitive.op_Or(console_breplay, console_bnew))) {
			console_bbuttonclicked = "True";
		} else {
			console_bbuttonclicked = "False";
		}
	}

	/// <summary>
	/// Lays out the side panel to the right of the grid: a label and a text box for each player,
	/// one status lamp for each player, the game record box and the two buttons. The lamp arrays
	/// are indexed by player code (cross 1, nought 2), so lamp_ion can be set directly from iturn.
	/// The font name and size are changed only while each button is created and then put back.
	/// </summary>
	internal static void console_init()
	{
		GraphicsWindow.BrushColor = "Black";
		GraphicsWindow.FontSize = 20;
		GraphicsWindow.DrawText(board_ix1 + board_isx * 2, board_iy0, "X (CROSS)");
		GraphicsWindow.DrawText(board_ix1 + board_isx * 2, board_iy0 + board_iro * board_idy / 3, "O (NOUGHT)");
		lamp_icount = 2;
		lamp_ix = Primitive.SetArrayValue(board_ix1 + board_idx * 2, lamp_ix, cross);
		lamp_iy = Primitive.SetArrayValue(board_iy0, lamp_iy, cross);
		lamp_ix = Primitive.SetArrayValue(board_ix1 + board_idx * 2, lamp_ix, nought);
		lamp_iy = Primitive.SetArrayValue(board_iy0 + board_iro * board_idy / 3, lamp_iy, nought);
		console_ocross = Controls.AddTextBox(board_ix1 + board_isx * 2 + 70, board_iy0 + 30);
		Controls.SetTextBoxText(console_ocross, "MINIMAX");
		console_onought = Controls.AddTextBox(board_ix1 + board_isx * 2 + 70, board_iy0 + board_iro * board_idy / 3 + 30);
		Controls.SetTextBoxText(console_onought, "HUMAN");
		GraphicsWindow.DrawText(board_ix0 - board_isx * 2.5, board_iy1 + board_isy * 3, "GAME RECORD");
		console_ogamerecord = Controls.AddTextBox(board_ix0 - board_isx * 2 + 150, board_iy1 + board_isy * 3);
		Controls.SetSize(console_ogamerecord, 12 * 27, 30);
		sfontname = GraphicsWindow.FontName;
		GraphicsWindow.FontName = "Webdings";
		console_oreplay = Controls.AddButton(replay, board_ix0 + 12 * 37, board_iy1 + board_isy * 3);
		GraphicsWindow.FontName = sfontname;
		ifontsize = GraphicsWindow.FontSize;
		GraphicsWindow.FontSize = 17;
		console_onew = Controls.AddButton(@new, board_ix0 + 12 * 40, board_iy1 + board_isy * 3);
		GraphicsWindow.FontSize = ifontsize;
		gamerecord_sbuf = "";
		console_new();
	}

	/// <summary>
	/// Lights the cross lamp, clears the button flags and refreshes the record box from the current
	/// gamerecord entries.
	/// </summary>
	internal static void console_new()
	{
		lamp_ion = cross;
		lamp_draw();
		console_breplay = "False";
		console_bnew = "False";
		Controls.SetTextBoxText(console_ogamerecord, gamerecord_sbuf);
		gamerecord_write();
	}

	internal static void console_showwinner()
	{
		ix = board_ix1 + board_isx * 2;
		iy = board_iy0 + 30;
		GraphicsWindow.BrushColor = "Black";
		if (Primitive.ConvertToBoolean(game_iwinner == cross)) {
			GraphicsWindow.DrawText(ix, iy, "WIN");
		} else if (Primitive.ConvertToBoolean(game_iwinner == nought)) {
			GraphicsWindow.DrawText(ix, iy, "LOSE");
		} else if (Primitive.ConvertToBoolean(game_iwinner == draw)) {
			GraphicsWindow.DrawText(ix, iy, "DRAW");
		}
		iy += board_iro * board_idy / 3;
		if (Primitive.ConvertToBoolean(game_iwinner == nought)) {
			GraphicsWindow.DrawText(ix, iy, "WIN");
		} else if (Primitive.ConvertToBoolean(game_iwinner == cross)) {
			GraphicsWindow.DrawText(ix, iy, "LOSE");
		} else if (Primitive.ConvertToBoolean(game_iwinner == draw)) {
			GraphicsWindow.DrawText(ix, iy, "DRAW");
		}
	}

	/// <summary>
	/// Covers the result text drawn by console_showwinner with 80x30 boxes in the window's
	/// background color.
	/// </summary>
	internal static void console_hidewinner()
	{
		ix = board_ix1 + board_isx * 2;
		iy = board_iy0 + 30;
		GraphicsWindow.BrushColor = "LightGray";
		GraphicsWindow.FillRectangle(ix, iy, 80, 30);
		iy += board_iro * board_idy / 3;
		GraphicsWindow.FillRectangle(ix, iy, 80, 30);
	}

	/// <summary>
	/// Each lamp is drawn as a white shape offset down and right under a dim gray one offset up and
	/// left, then filled lime for the player in lamp_ion and black for the others.
	/// </summary>
	internal static void lamp_draw()
	{
		lamp_iindex = 1;
		for (;;) {
			if (!(Primitive.ConvertToBoolean(lamp_iindex <= lamp_icount))) {
				break;
			}

			GraphicsWindow.BrushColor = "White";
			GraphicsWindow.FillRectangle(Primitive.GetArrayValue(lamp_ix, lamp_iindex) + 1, Primitive.GetArrayValue(lamp_iy, lamp_iindex) + 1, 21, 7);
			GraphicsWindow.BrushColor = "DimGray";
			GraphicsWindow.FillRectangle(Primitive.GetArrayValue(lamp_ix, lamp_iindex) - 2, Primitive.GetArrayValue(lamp_iy, lamp_iindex) - 2, 21, 7);
			if (Primitive.ConvertToBoolean(lamp_iindex == lamp_ion)) {
				GraphicsWindow.BrushColor = "Lime";
			} else {
				GraphicsWindow.BrushColor = "Black";
			}
			GraphicsWindow.FillRectangle(Primitive.GetArrayValue(lamp_ix, lamp_iindex), Primitive.GetArrayValue(lamp_iy, lamp_iindex), 20, 6);
			lamp_iindex += 1;
		}
	}

	/// <summary>
	/// Fixes the grid at 3x3 cells of 90 pixels with its top-left corner at (65, 60), so board_ix1
	/// and board_iy1 are both derived as 335 and 330. The 20-pixel board_isx and board_isy set the
	/// green margin and the inset of drawn marks.
	/// </summary>
	internal static void board_init()
	{
		board_iro = 3;
		board_idx = 90;
		board_idy = 90;
		board_isx = 20;
		board_isy = 20;
		board_ix0 = 65;
		board_iy0 = 60;
		board_ix1 = board_ix0 + board_idx * board_iro;
		board_iy1 = board_iy0 + board_idy * board_iro;
		board_cx = Primitive.SetArrayValue("A", board_cx, 1);
		board_cx = Primitive.SetArrayValue("B", board_cx, 2);
		board_cx = Primitive.SetArrayValue("C", board_cx, 3);
		board_cy = Primitive.SetArrayValue("1", board_cy, 1);
		board_cy = Primitive.SetArrayValue("2", board_cy, 2);
		board_cy = Primitive.SetArrayValue("3", board_cy, 3);
		console_bshow = "True";
		board_new();
	}

	internal static void board_new()
	{
		board_imove = 0;
		iy = 1;
		for (;;) {
			if (!(Primitive.ConvertToBoolean(iy <= board_iro))) {
				break;
			}

			ix = 1;
			for (;;) {
				if (!(Primitive.ConvertToBoolean(ix <= board_iro))) {
					break;
				}

				// Writes space into column ix, row iy of the nested array and stores the updated
				// column back into board_icell.
				board_icell = Primitive.SetArrayValue(Primitive.SetArrayValue(space, Primitive.GetArrayValue(board_icell, ix), iy), board_icell, ix);
				ix += 1;
			}
			iy += 1;
		}
		board_draw();
		if (Primitive.ConvertToBoolean(console_bshowresult)) {
			console_hidewinner();
		}
	}

	internal static void board_draw()
	{
		GraphicsWindow.BrushColor = "DarkGreen";
		// Green backdrop extending one margin beyond the grid on every side.
		GraphicsWindow.FillRectangle(board_ix0 - board_isx, board_iy0 - board_isy, board_iro * board_idx + 2 * board_isx, board_iro * board_idy + 2 * board_isy);
		GraphicsWindow.PenColor = "Khaki";
		GraphicsWindow.PenWidth = 5;
		i = 1;
		for (;;) {
			if (!(Primitive.ConvertToBoolean(i <= board_iro - 1))) {
				break;
			}

			ix = board_ix0 + board_idx * i;
			iy = board_iy0 + board_idy * i;
			GraphicsWindow.DrawLine(board_ix0, iy, board_ix1, iy);
			GraphicsWindow.DrawLine(ix, board_iy0, ix, board_iy1);
			i += 1;
		}
		GraphicsWindow.BrushColor = "Black";
		GraphicsWindow.FontSize = 20;
		i = 1;
		for (;;) {
			if (!(Primitive.ConvertToBoolean(i <= board_iro))) {
				break;
			}

			ix = board_ix0 + board_idx * (i - 1) + board_idx / 2;
			GraphicsWindow.DrawText(ix, board_iy0 - 2.5 * board_isy, Primitive.GetArrayValue(board_cx, i));
			iy = board_iy0 + board_idy * (i - 1) + board_idy / 2;
			GraphicsWindow.DrawText(board_ix0 - 2.5 * board_isx, iy, Primitive.GetArrayValue(board_cy, i));
			i += 1;
		}
	}

	/// <summary>
	/// Places the next mark at ix, iy if the cell is empty. The mover comes from the new move
	/// count: odd is cross and even is nought, so count 2 gives (1 mod 2) + 1 = 2. Drawing of the
	/// mark, its move number and the click sound happen only when console_bshow is on. An occupied
	/// cell writes an error with the coordinates to the text window and leaves the board unchanged.
	/// </summary>
	internal static void board_move()
	{
		game_ispossiblemove();
		if (Primitive.ConvertToBoolean(game_bispossiblemove)) {
			board_imove += 1;
			iturn = Math.Remainder(board_imove - 1, 2) + 1;
			board_icell = Primitive.SetArrayValue(Primitive.SetArrayValue(iturn, Primitive.GetArrayValue(board_icell, ix), iy), board_icell, ix);
			if (Primitive.ConvertToBoolean(console_bshow)) {
				GraphicsWindow.PenColor = "White";
				GraphicsWindow.PenWidth = 10;
				if (Primitive.ConvertToBoolean(iturn == cross)) {
					GraphicsWindow.DrawLine(board_ix0 + (ix - 1) * board_idx + board_isx, board_iy0 + (iy - 1) * board_idy + board_isy, board_ix0 + ix * board_idx - board_isx, board_iy0 + iy * board_idy - board_isy);
					GraphicsWindow.DrawLine(board_ix0 + ix * board_idx - board_isx, board_iy0 + (iy - 1) * board_idy + board_isy, board_ix0 + (ix - 1) * board_idx + board_isx, board_iy0 + iy * board_idy - board_isy);
				} else if (Primitive.ConvertToBoolean(iturn == nought)) {
					GraphicsWindow.DrawEllipse(board_ix0 + (ix - 1) * board_idx + board_isx, board_iy0 + (iy - 1) * board_idy + board_isy, board_idx - 2 * board_isx, board_idy - 2 * board_isy);
				}
				GraphicsWindow.BrushColor = "Khaki";
				GraphicsWindow.DrawText(board_ix0 + (ix - 1) * board_idx + board_isx / 3, board_iy0 + (iy - 1) * board_idy + board_isy / 3, board_imove);
				if (Primitive.ConvertToBoolean(console_bsound)) {
					Sound.PlayClickAndWait();
				}
			}
		} else {
			TextWindow.Write("ERROR: Board_Move(");
			debug_dumpxy();
		}
	}

	/// <summary>
	/// Clears the cell of the most recent record entry and steps board_imove back by one. It relies
	/// on gamerecord_imove not yet having been decremented. Erasing fills the cell 3 pixels inside
	/// the grid lines so that they are not painted over.
	/// </summary>
	internal static void board_unmove()
	{
		ix = Primitive.GetArrayValue(gamerecord_ix, gamerecord_imove);
		iy = Primitive.GetArrayValue(gamerecord_iy, gamerecord_imove);
		if (Primitive.ConvertToBoolean(Primitive.GetArrayValue(Primitive.GetArrayValue(board_icell, ix), iy) != space)) {
			board_icell = Primitive.SetArrayValue(Primitive.SetArrayValue(space, Primitive.GetArrayValue(board_icell, ix), iy), board_icell, ix);
			if (Primitive.ConvertToBoolean(console_bshow)) {
				GraphicsWindow.BrushColor = "DarkGreen";
				GraphicsWindow.FillRectangle(board_ix0 + (ix - 1) * board_idx + 3, board_iy0 + (iy - 1) * board_idy + 3, board_idx - 6, board_idy - 6);
			}
			board_imove -= 1;
			iturn = Math.Remainder(board_imove - 1, 2) + 1;
		}
	}

	internal static void gamerecord_new()
	{
		gamerecord_imove = 0;
		Controls.SetTextBoxText(console_ogamerecord, "");
	}

	/// <summary>
	/// Re-plays moves 1..gamerecord_imove on the current board. Each move lights the mover's lamp,
	/// places the mark and judges the position, so a finished line is drawn again. A repeated cell
	/// in the record goes to board_move's error path.
	/// </summary>
	internal static void gamerecord_replay()
	{
		imove = 1;
		for (;;) {
			if (!(Primitive.ConvertToBoolean(imove <= gamerecord_imove))) {
				break;
			}

			ix = Primitive.GetArrayValue(gamerecord_ix, imove);
			iy = Primitive.GetArrayValue(gamerecord_iy, imove);
			iturn = Primitive.GetArrayValue(gamerecord_iturn, imove);
			lamp_ion = iturn;
			lamp_draw();
			board_move();
			game_judge();
			imove += 1;
		}
	}

	/// <summary>
	/// Rebuilds the record from the text box. Each successful parse_move consumes a letter and a
	/// digit. When parsing fails, the pointer skips one character, so spaces are passed over, and
	/// after a valid letter with no digit the following character is skipped as well. For "A1 B2"
	/// the pointer goes 1→3, skips the space at 3, and reads B2 at 4→6.
	/// </summary>
	internal static void gamerecord_read()
	{
		gamerecord_imove = 0;
		parse_sbuf = Controls.GetTextBoxText(console_ogamerecord);
		parse_ibufptr = 1;
		parse_ibuflen = Text.GetLength(parse_sbuf);
		for (;;) {
			if (!(Primitive.ConvertToBoolean(parse_ibufptr <= parse_ibuflen))) {
				break;
			}

			parse_move();
			if (Primitive.ConvertToBoolean(parse_berror)) {
				parse_ibufptr += 1;
			}
		}
	}

	/// <summary>
	/// Encodes each column as a letter and each row as a digit, joined by single spaces, so moves
	/// (1,1) then (2,2) become "A1 B2".
	/// </summary>
	internal static void gamerecord_write()
	{
		gamerecord_sbuf = "";
		imove = 1;
		for (;;) {
			if (!(Primitive.ConvertToBoolean(imove <= gamerecord_imove))) {
				break;
			}

			gamerecord_sbuf += Text.GetSubText("ABCD", Primitive.GetArrayValue(gamerecord_ix, imove), 1);
			gamerecord_sbuf += Text.GetSubText("1234", Primitive.GetArrayValue(gamerecord_iy, imove), 1);
			if (Primitive.ConvertToBoolean(imove < gamerecord_imove)) {
				gamerecord_sbuf += " ";
			}
			imove += 1;
		}
		Controls.SetTextBoxText(console_ogamerecord, gamerecord_sbuf);
	}

	/// <summary>
	/// The stored turn comes from the parity of the record index, not from the board, so any parsed
	/// record alternates cross and nought starting with cross.
	/// </summary>
	internal static void gamerecord_move()
	{
		gamerecord_imove += 1;
		iturn = Math.Remainder(gamerecord_imove - 1, 2) + 1;
		gamerecord_iturn = Primitive.SetArrayValue(iturn, gamerecord_iturn, gamerecord_imove);
		gamerecord_ix = Primitive.SetArrayValue(ix, gamerecord_ix, gamerecord_imove);
		gamerecord_iy = Primitive.SetArrayValue(iy, gamerecord_iy, gamerecord_imove);
	}

	/// <summary>
	/// The guard keeps the index from going below zero.
	/// </summary>
	internal static void gamerecord_unmove()
	{
		if (Primitive.ConvertToBoolean(gamerecord_imove > 0)) {
			gamerecord_imove -= 1;
			iturn = Math.Remainder(gamerecord_imove - 1, 2) + 1;
		}
	}

	/// <summary>
	/// Only uppercase letters and ASCII digits pass; lowercase letters are rejected, and a letter
	/// or digit beyond the board's three columns or rows passes the parse but is dropped by the
	/// range check.
	/// </summary>
	internal static void parse_move()
	{
		parse_upper();
		if (Primitive.ConvertToBoolean(parse_berror == "False")) {
			ix = Text.GetIndexOf("ABCD", parse_c);
			parse_digit();
			if (Primitive.ConvertToBoolean(parse_berror == "False")) {
				iy = Text.GetIndexOf("1234", parse_c);
				// gamerecord_move stores the parsed move under the next record index, if it lies on
				// the board.
				if (Primitive.ConvertToBoolean(Primitive.op_And(Primitive.op_And(ix >= 1, ix <= board_iro), Primitive.op_And(iy >= 1, iy <= board_iro)))) {
					gamerecord_move();
				}
			}
		}
	}

	/// <summary>
	/// Advances parse_ibufptr only on success, so the caller decides how far to skip after a
	/// failure.
	/// </summary>
	internal static void parse_upper()
	{
		parse_c = Text.GetSubText(parse_sbuf, parse_ibufptr, 1);
		icode = Text.GetCharacterCode(parse_c);
		if (Primitive.ConvertToBoolean(Primitive.op_And(icode >= uppera, icode <= upperz))) {
			parse_berror = "False";
			parse_ibufptr += 1;
		} else {
			parse_berror = "True";
		}
	}

	internal static void parse_digit()
	{
		parse_c = Text.GetSubText(parse_sbuf, parse_ibufptr, 1);
		icode = Text.GetCharacterCode(parse_c);
		if (Primitive.ConvertToBoolean(Primitive.op_And(icode >= letter0, icode <= letter9))) {
			parse_berror = "False";
			parse_ibufptr += 1;
		} else {
			parse_berror = "True";
		}
	}

	/// <summary>
	/// Finishes the line started by board_move's error message.
	/// </summary>
	internal static void debug_dumpxy()
	{
		TextWindow.WriteLine("iX = " + ix + ", iY= " + iy);
	}
}
