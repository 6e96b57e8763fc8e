using System;
using System.Collections.Generic;
using System.Reflection;
using System.Windows.Forms;

/// <summary>
/// Drives frmMain as a person would: a click raises the cell's own Click event, and each message
/// box is read and closed by the test once it opens.
/// </summary>
static class Ui
{
    static readonly MethodInfo onClick = typeof(Control).GetMethod("OnClick", BindingFlags.NonPublic | BindingFlags.Instance);

    /// <summary>Clicks the cells in turn; returns "title: text" of each message box shown.</summary>
    public static List<string> Click(Form form, params int[] cells)
    {
        var messages = new List<string>();
        using (var poll = new Timer { Interval = 50 })
        {
            poll.Tick += (sender, e) =>
            {
                foreach (Form open in Application.OpenForms)
                {
                    FieldInfo text = open.GetType().GetField("msgbox_text", BindingFlags.NonPublic | BindingFlags.Instance);
                    if (text != null && open.Visible)
                    {
                        messages.Add(open.Text + ": " + text.GetValue(open));
                        ((Button)open.AcceptButton).PerformClick();
                        return;
                    }
                }
            };
            poll.Start();
            foreach (int cell in cells)
            {
                onClick.Invoke(form.Controls["pictureBox" + cell], new object[] { EventArgs.Empty });
            }
        }
        return messages;
    }

    /// <summary>The board row by row: X, O or - for each cell.</summary>
    public static string Board(Form form)
    {
        var x = ((PictureBox)form.Controls["pictureBoxX"]).Image;
        var o = ((PictureBox)form.Controls["pictureBoxO"]).Image;
        var cells = "";
        for (int cell = 1; cell <= 9; cell++)
        {
            var image = ((PictureBox)form.Controls["pictureBox" + cell]).Image;
            cells += image == null ? "-" : image == x ? "X" : image == o ? "O" : "?";
        }
        return cells;
    }
}
