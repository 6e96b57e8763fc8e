/*
 * Starts the two-player game by running a frmMain window as the application's message loop.
 */
using System.Windows.Forms;

namespace Tic_Tac_Toe
{
    static class Program
    {
        static void Main()
        {
            Application.Run(new frmMain());
        }
    }
}
