/*
 * Runs a two-player tic-tac-toe game on a 3×3 grid of picture boxes. Each cell's click handler
 * follows the same path: ignore the click if the cell is already marked, count the move, mark X or
 * O by whether the count is odd or even, and test only the lines that pass through that cell.
 * After a win or after the ninth move with no winner, it shows a message and calls the reset
 * handler to clear the board. The Moves and Winner fields and the TTT grid are state shared by all
 * the handlers. The Load handler must fill TTT before any win test can read it.
 */
using System;
using System.Drawing;
using System.Windows.Forms;

namespace Tic_Tac_Toe
{
    public partial class frmMain : Form
    {
        /// <summary>
        /// Number of marks placed in the current game, from 0 after a reset up to at most 9. Odd
        /// values mean X just moved and even values mean O just moved. It never passes 9, because
        /// the ninth move always ends in a win or a draw message followed by a reset.
        /// </summary>
        decimal Moves;

        /// <summary>
        /// Null while no one has won, otherwise "X" or "O". It is set by the win tests in the cell
        /// handlers and set back to null by the reset handler.
        /// </summary>
        string Winner = null;

        /// <summary>
        /// The nine cells indexed as [column, row], filled in the Load handler. For example, TTT[1,
        /// 0] is the top-middle cell and TTT[0, 1] is the left cell of the middle row. A cell
        /// counts as marked when its Image is the same object as pictureBoxX.Image or
        /// pictureBoxO.Image, so all win tests compare references, not pixels.
        /// </summary>
        PictureBox[,] TTT = new PictureBox[3, 3];
        
        public frmMain()
        {
            InitializeComponent();
        }


        /// <summary>
        /// Top-left cell, TTT[0, 0]. It tests the top row, the main diagonal and the left column,
        /// which are the only three lines through this corner.
        /// </summary>
        private void pictureBox1_Click(object sender, EventArgs e)
        {
            // A click on a cell that already holds X or O falls into the empty branch and does
            // nothing. Moves does not change and the turn stays with the same player.
            if (pictureBox1.Image == pictureBoxX.Image || pictureBox1.Image == pictureBoxO.Image)
            {

            }

            else
            {
                // The move is counted before the mark is chosen, so the first click of a game
                // makes Moves 1 and places X.
                Moves = Moves + 1;

                // Odd counts place X, so X always opens the game. For example, on the third click
                // Moves becomes 3 and this cell shows X. Only one of this test and the next can be
                // true, because Moves is between 1 and 9 here.
                if(Moves == 1 || Moves == 3 || Moves == 5 || Moves == 7 || Moves == 9)
                {
                    pictureBox1.Image = pictureBoxX.Image;
                }

                if(Moves == 2 || Moves == 4 || Moves == 6 || Moves == 8)
                {
                    pictureBox1.Image = pictureBoxO.Image;
                }

                // TTT[0, 0], TTT[1, 0] and TTT[2, 0] form the top row. The test reads the cell
                // marked just above, because TTT[0, 0] holds the same control as pictureBox1.
                if (TTT[0,0].Image == pictureBoxX.Image && TTT[1, 0].Image == pictureBoxX.Image && TTT[2, 0].Image == pictureBoxX.Image)
                {
                    Winner = "X";
                }

                if(TTT[0, 0].Image == pictureBoxX.Image && TTT[1, 1].Image == pictureBoxX.Image && TTT[2, 2].Image == pictureBoxX.Image)
                {
                    Winner = "X";
                }

                if(TTT[0, 0].Image == pictureBoxX.Image && TTT[0, 1].Image == pictureBoxX.Image && TTT[0, 2].Image == pictureBoxX.Image)
                {
                    Winner = "X";
                }

                // The O tests run after the X tests and would overwrite Winner. Only the player
                // who just moved can complete a line, though, because any earlier win already
                // reset the board.
                if (TTT[0, 0].Image == pictureBoxO.Image && TTT[1, 0].Image == pictureBoxO.Image && TTT[2, 0].Image == pictureBoxO.Image)
                {
                    Winner = "O";
                }

                if (TTT[0, 0].Image == pictureBoxO.Image && TTT[1, 1].Image == pictureBoxO.Image && TTT[2, 2].Image == pictureBoxO.Image)
                {
                    Winner = "O";
                }

                if (TTT[0, 0].Image == pictureBoxO.Image && TTT[0, 1].Image == pictureBoxO.Image && TTT[0, 2].Image == pictureBoxO.Image)
                {
                    Winner = "O";
                }

                // MessageBox.Show is modal, so the finished board stays visible until the user
                // closes the message, and only then is it cleared. The handler's own sender and
                // arguments are passed to the reset handler.
                if(Winner == "O" || Winner == "X")
                {
                    MessageBox.Show(Winner + "'s won!", "Congratulations", MessageBoxButtons.OK, MessageBoxIcon.Asterisk);
                    btnReset_Click(sender, e);
                }

                // This runs after any reset above. When the ninth move also wins, the reset has
                // already set Moves to 0 and Winner to null, so no draw message follows the win
                // message.
                if(Moves == 9 && Winner == null)
                {
                    MessageBox.Show("No one won. Try Again.", "Cat's Game", MessageBoxButtons.OK, MessageBoxIcon.Asterisk);
                    btnReset_Click(sender, e);
                }

            }
        }

        /// <summary>
        /// Top-middle cell, TTT[1, 0]. It tests the top row and the middle column. No diagonal
        /// passes through an edge cell.
        /// </summary>
        private void pictureBox2_Click(object sender, EventArgs e)
        {
            if (pictureBox2.Image == pictureBoxX.Image || pictureBox2.Image == pictureBoxO.Image)
            {

            }

            else
            {
                Moves = Moves + 1;

                if (Moves == 1 || Moves == 3 || Moves == 5 || Moves == 7 || Moves == 9)
                {
                    pictureBox2.Image = pictureBoxX.Image;
                }
            
                if (Moves == 2 || Moves == 4 || Moves == 6 || Moves == 8)
                {
                    pictureBox2.Image = pictureBoxO.Image;
                }

                // Top row: TTT[0, 0], TTT[1, 0] and TTT[2, 0].
                if (TTT[0, 0].Image == pictureBoxX.Image && TTT[1, 0].Image == pictureBoxX.Image && TTT[2, 0].Image == pictureBoxX.Image)
                {
                    Winner = "X";
                }

                // Middle column: TTT[1, 0], TTT[1, 1] and TTT[1, 2].
                if (TTT[1, 0].Image == pictureBoxX.Image && TTT[1, 1].Image == pictureBoxX.Image && TTT[1, 2].Image == pictureBoxX.Image)
                {
                    Winner = "X";
                }



                if (TTT[0, 0].Image == pictureBoxO.Image && TTT[1, 0].Image == pictureBoxO.Image && TTT[2, 0].Image == pictureBoxO.Image)
                {
                    Winner = "O";
                }

                if (TTT[1, 0].Image == pictureBoxO.Image && TTT[1, 1].Image == pictureBoxO.Image && TTT[1, 2].Image == pictureBoxO.Image)
                {
                    Winner = "O";
                }


                // Same end-of-game handling as the other cells: a win message and reset first,
                // then a draw check that can only pass if no reset happened.
                if (Winner == "O" || Winner == "X")
                {
                    MessageBox.Show(Winner + "'s won!", "Congratulations", MessageBoxButtons.OK, MessageBoxIcon.Asterisk);
                    btnReset_Click(sender, e);
                }

                if (Moves == 9 && Winner == null)
                {
                    MessageBox.Show("No one won. Try Again.", "Cat's Game", MessageBoxButtons.OK, MessageBoxIcon.Asterisk);
                    btnReset_Click(sender, e);
                }
            }
        }

        /// <summary>
        /// Top-right corner, TTT[2, 0]. It tests the top row, the right column and the
        /// anti-diagonal.
        /// </summary>
        private void pictureBox3_Click(object sender, EventArgs e)
        {
            if (pictureBox3.Image == pictureBoxX.Image || pictureBox3.Image == pictureBoxO.Image)
            {

            }

            else
            {
                Moves = Moves + 1;

                if (Moves == 1 || Moves == 3 || Moves == 5 || Moves == 7 || Moves == 9)
                {
                    pictureBox3.Image = pictureBoxX.Image;
                }

                if (Moves == 2 || Moves == 4 || Moves == 6 || Moves == 8)
                {
                    pictureBox3.Image = pictureBoxO.Image;
                }

                if (TTT[0, 0].Image == pictureBoxX.Image && TTT[1, 0].Image == pictureBoxX.Image && TTT[2, 0].Image == pictureBoxX.Image)
                {
                    Winner = "X";
                }

                // Right column: TTT[2, 0], TTT[2, 1] and TTT[2, 2].
                if (TTT[2, 0].Image == pictureBoxX.Image && TTT[2, 1].Image == pictureBoxX.Image && TTT[2, 2].Image == pictureBoxX.Image)
                {
                    Winner = "X";
                }

                // Anti-diagonal from bottom-left to top-right: TTT[0, 2], TTT[1, 1] and TTT[2, 0].
                if (TTT[0, 2].Image == pictureBoxX.Image && TTT[1, 1].Image == pictureBoxX.Image && TTT[2, 0].Image == pictureBoxX.Image)
                {
                    Winner = "X";
                }

                if (TTT[0, 0].Image == pictureBoxO.Image && TTT[1, 0].Image == pictureBoxO.Image && TTT[2, 0].Image == pictureBoxO.Image)
                {
                    Winner = "O";
                }

                if (TTT[2, 0].Image == pictureBoxO.Image && TTT[2, 1].Image == pictureBoxO.Image && TTT[2, 2].Image == pictureBoxO.Image)
                {
                    Winner = "O";
                }

                if (TTT[0, 2].Image == pictureBoxO.Image && TTT[1, 1].Image == pictureBoxO.Image && TTT[2, 0].Image == pictureBoxO.Image)
                {
                    Winner = "O";
                }

                if (Winner == "O" || Winner == "X")
                {
                    MessageBox.Show(Winner + "'s won!", "Congratulations", MessageBoxButtons.OK, MessageBoxIcon.Asterisk);
                    btnReset_Click(sender, e);
                }

                // Moves reaches 9 only when all nine cells are filled, because occupied cells
                // never increase the count.
                if (Moves == 9 && Winner == null)
                {
                    MessageBox.Show("No one won. Try Again.", "Cat's Game", MessageBoxButtons.OK, MessageBoxIcon.Asterisk);
                    btnReset_Click(sender, e);
                }

            }
        }

        /// <summary>
        /// Middle-left cell, TTT[0, 1]. It tests the left column and the middle row.
        /// </summary>
        private void pictureBox4_Click(object sender, EventArgs e)
        {
            if (pictureBox4.Image == pictureBoxX.Image || pictureBox4.Image == pictureBoxO.Image)
            {

            }

            else
            {
                Moves = Moves + 1;

                if (Moves == 1 || Moves == 3 || Moves == 5 || Moves == 7 || Moves == 9)
                {
                    pictureBox4.Image = pictureBoxX.Image;
                }

                if (Moves == 2 || Moves == 4 || Moves == 6 || Moves == 8)
                {
                    pictureBox4.Image = pictureBoxO.Image;
                }

                // Left column: TTT[0, 0], TTT[0, 1] and TTT[0, 2].
                if (TTT[0, 0].Image == pictureBoxX.Image && TTT[0, 1].Image == pictureBoxX.Image && TTT[0, 2].Image == pictureBoxX.Image)
                {
                    Winner = "X";
                }

                // Middle row: TTT[0, 1], TTT[1, 1] and TTT[2, 1].
                if (TTT[0, 1].Image == pictureBoxX.Image && TTT[1, 1].Image == pictureBoxX.Image && TTT[2, 1].Image == pictureBoxX.Image)
                {
                    Winner = "X";
                }



                if (TTT[0, 0].Image == pictureBoxO.Image && TTT[0, 1].Image == pictureBoxO.Image && TTT[0, 2].Image == pictureBoxO.Image)
                {
                    Winner = "O";
                }

                if (TTT[0, 1].Image == pictureBoxO.Image && TTT[1, 1].Image == pictureBoxO.Image && TTT[2, 1].Image == pictureBoxO.Image)
                {
                    Winner = "O";
                }


                if (Winner == "O" || Winner == "X")
                {
                    MessageBox.Show(Winner + "'s won!", "Congratulations", MessageBoxButtons.OK, MessageBoxIcon.Asterisk);
                    btnReset_Click(sender, e);
                }

                if (Moves == 9 && Winner == null)
                {
                    MessageBox.Show("No one won. Try Again.", "Cat's Game", MessageBoxButtons.OK, MessageBoxIcon.Asterisk);
                    btnReset_Click(sender, e);
                }
            }
        }

        /// <summary>
        /// Centre cell, TTT[1, 1]. Four lines pass through it: both diagonals, the middle column
        /// and the middle row, each tested for X and then for O.
        /// </summary>
        private void pictureBox5_Click(object sender, EventArgs e)
        {
            if (pictureBox5.Image == pictureBoxX.Image || pictureBox5.Image == pictureBoxO.Image)
            {

            }

            else
            {
                Moves = Moves + 1;

                if (Moves == 1 || Moves == 3 || Moves == 5 || Moves == 7 || Moves == 9)
                {
                    pictureBox5.Image = pictureBoxX.Image;
                }

                if (Moves == 2 || Moves == 4 || Moves == 6 || Moves == 8)
                {
                    pictureBox5.Image = pictureBoxO.Image;
                }

                
                
                // Main diagonal: TTT[0, 0], TTT[1, 1] and TTT[2, 2].
                if (TTT[0, 0].Image == pictureBoxX.Image && TTT[1, 1].Image == pictureBoxX.Image && TTT[2, 2].Image == pictureBoxX.Image)
                {
                    Winner = "X";
                }

                // Anti-diagonal: TTT[2, 0], TTT[1, 1] and TTT[0, 2]. These are the same three
                // cells as the corner handlers test, listed in reverse order.
                if (TTT[2, 0].Image == pictureBoxX.Image && TTT[1, 1].Image == pictureBoxX.Image && TTT[0, 2].Image == pictureBoxX.Image)
                {
                    Winner = "X";
                }

                // Middle column: TTT[1, 0], TTT[1, 1] and TTT[1, 2].
                if (TTT[1, 0].Image == pictureBoxX.Image && TTT[1, 1].Image == pictureBoxX.Image && TTT[1, 2].Image == pictureBoxX.Image)
                {
                    Winner = "X";
                }

                // Middle row: TTT[0, 1], TTT[1, 1] and TTT[2, 1].
                if (TTT[0, 1].Image == pictureBoxX.Image && TTT[1, 1].Image == pictureBoxX.Image && TTT[2, 1].Image == pictureBoxX.Image)
                {
                    Winner = "X";
                }


                if (TTT[0, 0].Image == pictureBoxO.Image && TTT[1, 1].Image == pictureBoxO.Image && TTT[2, 2].Image == pictureBoxO.Image)
                {
                    Winner = "O";
                }

                if (TTT[2, 0].Image == pictureBoxO.Image && TTT[1, 1].Image == pictureBoxO.Image && TTT[0, 2].Image == pictureBoxO.Image)
                {
                    Winner = "O";
                }

                if (TTT[1, 0].Image == pictureBoxO.Image && TTT[1, 1].Image == pictureBoxO.Image && TTT[1, 2].Image == pictureBoxO.Image)
                {
                    Winner = "O";
                }

                if (TTT[0, 1].Image == pictureBoxO.Image && TTT[1, 1].Image == pictureBoxO.Image && TTT[2, 1].Image == pictureBoxO.Image)
                {
                    Winner = "O";
                }


                // If both X tests and O tests could match at once, the last match would decide
                // Winner. The turn order described above keeps that from happening.
                if (Winner == "O" || Winner == "X")
                {
                    MessageBox.Show(Winner + "'s won!", "Congratulations", MessageBoxButtons.OK, MessageBoxIcon.Asterisk);
                    btnReset_Click(sender, e);
                }

                if (Moves == 9 && Winner == null)
                {
                    MessageBox.Show("No one won. Try Again.", "Cat's Game", MessageBoxButtons.OK, MessageBoxIcon.Asterisk);
                    btnReset_Click(sender, e);
                }
            }
        }

        /// <summary>
        /// Middle-right cell, TTT[2, 1]. It tests the middle row and the right column.
        /// </summary>
        private void pictureBox6_Click(object sender, EventArgs e)
        {
            if (pictureBox6.Image == pictureBoxX.Image || pictureBox6.Image == pictureBoxO.Image)
            {

            }

            else
            {
                Moves = Moves + 1;

                if (Moves == 1 || Moves == 3 || Moves == 5 || Moves == 7 || Moves == 9)
                {
                    pictureBox6.Image = pictureBoxX.Image;
                }

                if (Moves == 2 || Moves == 4 || Moves == 6 || Moves == 8)
                {
                    pictureBox6.Image = pictureBoxO.Image;
                }

                // Middle row through this cell: TTT[0, 1], TTT[1, 1] and TTT[2, 1].
                if (TTT[0, 1].Image == pictureBoxX.Image && TTT[1, 1].Image == pictureBoxX.Image && TTT[2, 1].Image == pictureBoxX.Image)
                {
                    Winner = "X";
                }

                // Right column: TTT[2, 0], TTT[2, 1] and TTT[2, 2].
                if (TTT[2, 0].Image == pictureBoxX.Image && TTT[2, 1].Image == pictureBoxX.Image && TTT[2, 2].Image == pictureBoxX.Image)
                {
                    Winner = "X";
                }



                if (TTT[0, 1].Image == pictureBoxO.Image && TTT[1, 1].Image == pictureBoxO.Image && TTT[2, 1].Image == pictureBoxO.Image)
                {
                    Winner = "O";
                }

                if (TTT[2, 0].Image == pictureBoxO.Image && TTT[2, 1].Image == pictureBoxO.Image && TTT[2, 2].Image == pictureBoxO.Image)
                {
                    Winner = "O";
                }


                if (Winner == "O" || Winner == "X")
                {
                    MessageBox.Show(Winner + "'s won!", "Congratulations", MessageBoxButtons.OK, MessageBoxIcon.Asterisk);
                    btnReset_Click(sender, e);
                }

                if (Moves == 9 && Winner == null)
                {
                    MessageBox.Show("No one won. Try Again.", "Cat's Game", MessageBoxButtons.OK, MessageBoxIcon.Asterisk);
                    btnReset_Click(sender, e);
                }
            }
        }

        /// <summary>
        /// Bottom-left corner, TTT[0, 2]. It tests the left column, the anti-diagonal and the
        /// bottom row.
        /// </summary>
        private void pictureBox7_Click(object sender, EventArgs e)
        {
            if (pictureBox7.Image == pictureBoxX.Image || pictureBox7.Image == pictureBoxO.Image)
            {

            }

            else
            {
                Moves = Moves + 1;

                if (Moves == 1 || Moves == 3 || Moves == 5 || Moves == 7 || Moves == 9)
                {
                    pictureBox7.Image = pictureBoxX.Image;
                }

                if (Moves == 2 || Moves == 4 || Moves == 6 || Moves == 8)
                {
                    pictureBox7.Image = pictureBoxO.Image;
                }

                // Left column: TTT[0, 0], TTT[0, 1] and TTT[0, 2].
                if (TTT[0, 0].Image == pictureBoxX.Image && TTT[0, 1].Image == pictureBoxX.Image && TTT[0, 2].Image == pictureBoxX.Image)
                {
                    Winner = "X";
                }

                // Anti-diagonal: TTT[0, 2], TTT[1, 1] and TTT[2, 0].
                if (TTT[0, 2].Image == pictureBoxX.Image && TTT[1, 1].Image == pictureBoxX.Image && TTT[2, 0].Image == pictureBoxX.Image)
                {
                    Winner = "X";
                }

                // Bottom row: TTT[0, 2], TTT[1, 2] and TTT[2, 2].
                if (TTT[0, 2].Image == pictureBoxX.Image && TTT[1, 2].Image == pictureBoxX.Image && TTT[2, 2].Image == pictureBoxX.Image)
                {
                    Winner = "X";
                }



                if (TTT[0, 0].Image == pictureBoxO.Image && TTT[0, 1].Image == pictureBoxO.Image && TTT[0, 2].Image == pictureBoxO.Image)
                {
                    Winner = "O";
                }

                if (TTT[0, 2].Image == pictureBoxO.Image && TTT[1, 1].Image == pictureBoxO.Image && TTT[2, 0].Image == pictureBoxO.Image)
                {
                    Winner = "O";
                }

                if (TTT[0, 2].Image == pictureBoxO.Image && TTT[1, 2].Image == pictureBoxO.Image && TTT[2, 2].Image == pictureBoxO.Image)
                {
                    Winner = "O";
                }


                if (Winner == "O" || Winner == "X")
                {
                    MessageBox.Show(Winner + "'s won!", "Congratulations", MessageBoxButtons.OK, MessageBoxIcon.Asterisk);
                    btnReset_Click(sender, e);
                }

                if (Moves == 9 && Winner == null)
                {
                    MessageBox.Show("No one won. Try Again.", "Cat's Game", MessageBoxButtons.OK, MessageBoxIcon.Asterisk);
                    btnReset_Click(sender, e);
                }
            }
        }

        /// <summary>
        /// Bottom-middle cell, TTT[1, 2]. It tests the middle column and the bottom row.
        /// </summary>
        private void pictureBox8_Click(object sender, EventArgs e)
        {
            if (pictureBox8.Image == pictureBoxX.Image || pictureBox8.Image == pictureBoxO.Image)
            {

            }

            else
            {
                Moves = Moves + 1;

                if (Moves == 1 || Moves == 3 || Moves == 5 || Moves == 7 || Moves == 9)
                {
                    pictureBox8.Image = pictureBoxX.Image;
                }

                if (Moves == 2 || Moves == 4 || Moves == 6 || Moves == 8)
                {
                    pictureBox8.Image = pictureBoxO.Image;
                }

                // Middle column: TTT[1, 0], TTT[1, 1] and TTT[1, 2].
                if (TTT[1, 0].Image == pictureBoxX.Image && TTT[1, 1].Image == pictureBoxX.Image && TTT[1, 2].Image == pictureBoxX.Image)
                {
                    Winner = "X";
                }

                // Bottom row: TTT[0, 2], TTT[1, 2] and TTT[2, 2].
                if (TTT[0, 2].Image == pictureBoxX.Image && TTT[1, 2].Image == pictureBoxX.Image && TTT[2, 2].Image == pictureBoxX.Image)
                {
                    Winner = "X";
                }



                if (TTT[1, 0].Image == pictureBoxO.Image && TTT[1, 1].Image == pictureBoxO.Image && TTT[1, 2].Image == pictureBoxO.Image)
                {
                    Winner = "O";
                }

                if (TTT[0, 2].Image == pictureBoxO.Image && TTT[1, 2].Image == pictureBoxO.Image && TTT[2, 2].Image == pictureBoxO.Image)
                {
                    Winner = "O";
                }


                if (Winner == "O" || Winner == "X")
                {
                    MessageBox.Show(Winner + "'s won!", "Congratulations", MessageBoxButtons.OK, MessageBoxIcon.Asterisk);
                    btnReset_Click(sender, e);
                }

                if (Moves == 9 && Winner == null)
                {
                    MessageBox.Show("No one won. Try Again.", "Cat's Game", MessageBoxButtons.OK, MessageBoxIcon.Asterisk);
                    btnReset_Click(sender, e);
                }
            }
        }

        /// <summary>
        /// Bottom-right corner, TTT[2, 2]. It tests the main diagonal, the right column and the
        /// bottom row.
        /// </summary>
        private void pictureBox9_Click(object sender, EventArgs e)
        {
            if (pictureBox9.Image == pictureBoxX.Image || pictureBox9.Image == pictureBoxO.Image)
            {

            }

            else
            {
                Moves = Moves + 1;

                if (Moves == 1 || Moves == 3 || Moves == 5 || Moves == 7 || Moves == 9)
                {
                    pictureBox9.Image = pictureBoxX.Image;
                }

                if (Moves == 2 || Moves == 4 || Moves == 6 || Moves == 8)
                {
                    pictureBox9.Image = pictureBoxO.Image;
                }

                // Main diagonal: TTT[0, 0], TTT[1, 1] and TTT[2, 2].
                if (TTT[0, 0].Image == pictureBoxX.Image && TTT[1, 1].Image == pictureBoxX.Image && TTT[2, 2].Image == pictureBoxX.Image)
                {
                    Winner = "X";
                }

                // Right column: TTT[2, 0], TTT[2, 1] and TTT[2, 2].
                if (TTT[2, 0].Image == pictureBoxX.Image && TTT[2, 1].Image == pictureBoxX.Image && TTT[2, 2].Image == pictureBoxX.Image)
                {
                    Winner = "X";
                }

                // Bottom row: TTT[0, 2], TTT[1, 2] and TTT[2, 2]. The O tests below check the same
                // three lines in a different order, which gives the same result.
                if (TTT[0, 2].Image == pictureBoxX.Image && TTT[1, 2].Image == pictureBoxX.Image && TTT[2, 2].Image == pictureBoxX.Image)
                {
                    Winner = "X";
                }



                if (TTT[0, 2].Image == pictureBoxO.Image && TTT[1, 2].Image == pictureBoxO.Image && TTT[2, 2].Image == pictureBoxO.Image)
                {
                    Winner = "O";
                }

                if (TTT[0, 0].Image == pictureBoxO.Image && TTT[1, 1].Image == pictureBoxO.Image && TTT[2, 2].Image == pictureBoxO.Image)
                {
                    Winner = "O";
                }

                if (TTT[2, 0].Image == pictureBoxO.Image && TTT[2, 1].Image == pictureBoxO.Image && TTT[2, 2].Image == pictureBoxO.Image)
                {
                    Winner = "O";
                }


                if (Winner == "O" || Winner == "X")
                {
                    MessageBox.Show(Winner + "'s won!", "Congratulations", MessageBoxButtons.OK, MessageBoxIcon.Asterisk);
                    btnReset_Click(sender, e);
                }

                if (Moves == 9 && Winner == null)
                {
                    MessageBox.Show("No one won. Try Again.", "Cat's Game", MessageBoxButtons.OK, MessageBoxIcon.Asterisk);
                    btnReset_Click(sender, e);
                }
            }
        }


        /// <summary>
        /// Builds the grid that every win test reads. Until this runs, each TTT entry is null and
        /// any win test would throw, so it must run before the first cell click. The form's Load
        /// event is wired to it in InitializeComponent.
        /// </summary>
        private void frmMain_Load(object sender, EventArgs e)
        {
            // The first index follows the column, with x positions 118, 193 and 268. The second
            // index follows the row, with y positions 104, 179 and 254. The pictureBox numbers
            // therefore run across each row from left to right.
            TTT[0, 0] = pictureBox1;
            TTT[1, 0] = pictureBox2;
            TTT[2, 0] = pictureBox3;

            // Middle row, which is row index 1.
            TTT[0, 1] = pictureBox4;
            TTT[1, 1] = pictureBox5;
            TTT[2, 1] = pictureBox6;

            // Bottom row, which is row index 2.
            TTT[0, 2] = pictureBox7;
            TTT[1, 2] = pictureBox8;
            TTT[2, 2] = pictureBox9;

        }


        /// <summary>
        /// Starts a new game: Moves returns to 0, so the next click places X, and Winner returns to
        /// null, so the win and draw checks start fresh. Every cell handler also calls it directly
        /// after a win or a draw message.
        /// </summary>
        private void btnReset_Click(object sender, EventArgs e)
        {
            // Setting Moves to 0 here also keeps the draw check from firing in a handler that has
            // just reset after a ninth-move win.
            Moves = 0;

            Winner = null;

            // Clearing Image makes every cell empty again, so the occupied-cell test at the start
            // of each handler lets clicks through.
            pictureBox1.Image = null;
            pictureBox2.Image = null;
            pictureBox3.Image = null;
            pictureBox4.Image = null;
            pictureBox5.Image = null;
            pictureBox6.Image = null;
            pictureBox7.Image = null;
            pictureBox8.Image = null;
            pictureBox9.Image = null;

            // The TTT entries refer to the same nine controls as the fields above, so these
            // assignments write the same null again. They also require TTT to be filled, which the
            // Load handler does.
            TTT[0, 0].Image = null;
            TTT[0, 1].Image = null;
            TTT[0, 2].Image = null;
            TTT[1, 0].Image = null;
            TTT[1, 1].Image = null;
            TTT[1, 2].Image = null;
            TTT[2, 0].Image = null;
            TTT[2, 1].Image = null;
            TTT[2, 2].Image = null;
        }
    }
}
