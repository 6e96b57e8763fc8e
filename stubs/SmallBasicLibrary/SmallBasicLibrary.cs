// Stand-in for Microsoft.SmallBasic.Library, which no package registry serves here. It is written
// from the calls in src/_SmallBasicProgram.cs and holds only the members that program uses.
// GraphicsWindow and Controls are a real Windows Forms window; Sound makes no sound.
using System;
using System.Collections.Generic;
using System.Diagnostics;
using System.Drawing;
using System.Globalization;
using System.Threading;
using System.Windows.Forms;

namespace Microsoft.SmallBasic.Library
{
    public delegate void SmallBasicCallback();

    /// <summary>
    /// One value: text, a number or an array of values keyed by text. A variable never set is
    /// empty text.
    /// </summary>
    public struct Primitive
    {
        readonly string text;
        readonly decimal number;
        readonly bool isNumber;
        readonly Dictionary<string, Primitive> items;

        Primitive(string text, decimal number, bool isNumber, Dictionary<string, Primitive> items)
        {
            this.text = text;
            this.number = number;
            this.isNumber = isNumber;
            this.items = items;
        }

        public static implicit operator Primitive(string value)
        {
            decimal parsed;
            bool isNumber = decimal.TryParse(value, NumberStyles.Float, CultureInfo.InvariantCulture, out parsed);
            return new Primitive(value, parsed, isNumber, null);
        }

        public static implicit operator Primitive(decimal value)
        {
            return new Primitive(null, value, true, null);
        }

        public static implicit operator Primitive(int value)
        {
            return (decimal)value;
        }

        public static implicit operator Primitive(double value)
        {
            return (decimal)value;
        }

        internal decimal Number
        {
            get { return isNumber ? number : 0; }
        }

        public override string ToString()
        {
            if (isNumber && text == null)
            {
                return number.ToString("G29", CultureInfo.InvariantCulture);
            }
            if (items != null)
            {
                var parts = new List<string>();
                foreach (var item in items)
                {
                    parts.Add(item.Key + "=" + item.Value.ToString() + ";");
                }
                return string.Concat(parts);
            }
            return text ?? "";
        }

        public override bool Equals(object obj)
        {
            return obj is Primitive && ConvertToBoolean(this == (Primitive)obj);
        }

        public override int GetHashCode()
        {
            return ToString().ToUpperInvariant().GetHashCode();
        }

        static Primitive FromBoolean(bool value)
        {
            return value ? "True" : "False";
        }

        public static bool ConvertToBoolean(Primitive value)
        {
            return string.Equals(value.ToString(), "True", StringComparison.OrdinalIgnoreCase);
        }

        /// <summary>Adds two numbers; where either side is not a number, joins the two texts.</summary>
        public static Primitive operator +(Primitive a, Primitive b)
        {
            if (a.isNumber && b.isNumber)
            {
                return a.number + b.number;
            }
            return a.ToString() + b.ToString();
        }

        public static Primitive operator -(Primitive a, Primitive b)
        {
            return a.Number - b.Number;
        }

        public static Primitive operator -(Primitive a)
        {
            return -a.Number;
        }

        public static Primitive operator *(Primitive a, Primitive b)
        {
            return a.Number * b.Number;
        }

        public static Primitive operator /(Primitive a, Primitive b)
        {
            return a.Number / b.Number;
        }

        /// <summary>Numbers are compared by value, anything else as text ignoring case.</summary>
        public static Primitive operator ==(Primitive a, Primitive b)
        {
            if (a.isNumber && b.isNumber)
            {
                return FromBoolean(a.number == b.number);
            }
            return FromBoolean(string.Equals(a.ToString(), b.ToString(), StringComparison.OrdinalIgnoreCase));
        }

        public static Primitive operator !=(Primitive a, Primitive b)
        {
            return FromBoolean(!ConvertToBoolean(a == b));
        }

        public static Primitive operator <(Primitive a, Primitive b)
        {
            return FromBoolean(a.Number < b.Number);
        }

        public static Primitive operator <=(Primitive a, Primitive b)
        {
            return FromBoolean(a.Number <= b.Number);
        }

        public static Primitive operator >(Primitive a, Primitive b)
        {
            return FromBoolean(a.Number > b.Number);
        }

        public static Primitive operator >=(Primitive a, Primitive b)
        {
            return FromBoolean(a.Number >= b.Number);
        }

        public static Primitive op_And(Primitive a, Primitive b)
        {
            return FromBoolean(ConvertToBoolean(a) && ConvertToBoolean(b));
        }

        public static Primitive op_Or(Primitive a, Primitive b)
        {
            return FromBoolean(ConvertToBoolean(a) || ConvertToBoolean(b));
        }

        public static Primitive GetArrayValue(Primitive array, Primitive index)
        {
            Primitive value;
            if (array.items != null && array.items.TryGetValue(index.ToString(), out value))
            {
                return value;
            }
            return "";
        }

        /// <summary>Returns a copy of the array with the value stored at the index.</summary>
        public static Primitive SetArrayValue(Primitive value, Primitive array, Primitive index)
        {
            var items = array.items == null
                ? new Dictionary<string, Primitive>(StringComparer.OrdinalIgnoreCase)
                : new Dictionary<string, Primitive>(array.items, StringComparer.OrdinalIgnoreCase);
            items[index.ToString()] = value;
            return new Primitive(null, 0, false, items);
        }
    }

    /// <summary>Text positions count from 1.</summary>
    public static class Text
    {
        public static Primitive GetCharacterCode(Primitive character)
        {
            string text = character.ToString();
            return text.Length > 0 ? text[0] : 0;
        }

        public static Primitive GetLength(Primitive text)
        {
            return text.ToString().Length;
        }

        public static Primitive GetSubText(Primitive text, Primitive start, Primitive length)
        {
            string value = text.ToString();
            int from = (int)start.Number - 1;
            int count = (int)length.Number;
            if (from < 0 || from >= value.Length)
            {
                return "";
            }
            return value.Substring(from, System.Math.Min(count, value.Length - from));
        }

        /// <summary>Gives 0 when the sub-text is not found.</summary>
        public static Primitive GetIndexOf(Primitive text, Primitive subText)
        {
            string part = subText.ToString();
            return part.Length == 0 ? 0 : text.ToString().IndexOf(part, StringComparison.Ordinal) + 1;
        }
    }

    public static class Math
    {
        public static Primitive Remainder(Primitive dividend, Primitive divisor)
        {
            return dividend.Number % divisor.Number;
        }

        public static Primitive Floor(Primitive number)
        {
            return decimal.Floor(number.Number);
        }
    }

    /// <summary>Named stacks of values.</summary>
    public static class Stack
    {
        static readonly Dictionary<string, Stack<Primitive>> stacks = new Dictionary<string, Stack<Primitive>>();

        public static void PushValue(Primitive stackName, Primitive value)
        {
            Stack<Primitive> stack;
            if (!stacks.TryGetValue(stackName.ToString(), out stack))
            {
                stack = new Stack<Primitive>();
                stacks[stackName.ToString()] = stack;
            }
            stack.Push(value);
        }

        public static Primitive PopValue(Primitive stackName)
        {
            Stack<Primitive> stack;
            if (stacks.TryGetValue(stackName.ToString(), out stack) && stack.Count > 0)
            {
                return stack.Pop();
            }
            return "";
        }
    }

    /// <summary>
    /// The window that the program draws on. It opens when first used; closing it ends the program.
    /// </summary>
    public static class GraphicsWindow
    {
        static Form window;
        static Bitmap canvas;
        static Color penColor = Color.Black;
        static float penWidth = 2;
        static Color brushColor = Color.Black;
        static Primitive fontName = "Tahoma";
        static Primitive fontSize = 12;
        static Primitive mouseX = 0;
        static Primitive mouseY = 0;
        static SmallBasicCallback mouseDown;

        sealed class Canvas : Form
        {
            public Canvas()
            {
                DoubleBuffered = true;
                FormBorderStyle = FormBorderStyle.FixedSingle;
                MaximizeBox = false;
                ClientSize = new Size(640, 480);
                BackColor = Color.White;
            }

            protected override void OnPaint(PaintEventArgs e)
            {
                e.Graphics.DrawImageUnscaled(canvas, 0, 0);
            }

            protected override void OnMouseDown(MouseEventArgs e)
            {
                base.OnMouseDown(e);
                mouseX = e.X;
                mouseY = e.Y;
                if (mouseDown != null)
                {
                    mouseDown();
                }
            }

            protected override void OnFormClosed(FormClosedEventArgs e)
            {
                Environment.Exit(0);
            }
        }

        internal static Form Window
        {
            get
            {
                if (window == null)
                {
                    canvas = new Bitmap(640, 480);
                    window = new Canvas();
                    window.Show();
                }
                return window;
            }
        }

        internal static Font CurrentFont
        {
            get { return new Font(fontName.ToString(), (float)fontSize.Number, GraphicsUnit.Pixel); }
        }

        static Color ToColor(Primitive name)
        {
            return ColorTranslator.FromHtml(name.ToString());
        }

        static float ToFloat(Primitive value)
        {
            return (float)value.Number;
        }

        static void Draw(Action<Graphics> paint)
        {
            Form form = Window;
            using (Graphics graphics = Graphics.FromImage(canvas))
            {
                graphics.SmoothingMode = System.Drawing.Drawing2D.SmoothingMode.AntiAlias;
                paint(graphics);
            }
            form.Invalidate();
        }

        public static Primitive BackgroundColor
        {
            set
            {
                Color color = ToColor(value);
                Window.BackColor = color;
                Draw(graphics => graphics.Clear(color));
            }
        }

        public static Primitive Title
        {
            set { Window.Text = value.ToString(); }
        }

        public static Primitive PenColor
        {
            set { penColor = ToColor(value); }
        }

        public static Primitive PenWidth
        {
            set { penWidth = ToFloat(value); }
        }

        public static Primitive BrushColor
        {
            set { brushColor = ToColor(value); }
        }

        public static Primitive FontSize
        {
            get { return fontSize; }
            set { fontSize = value; }
        }

        public static Primitive FontName
        {
            get { return fontName; }
            set { fontName = value; }
        }

        public static Primitive MouseX
        {
            get { return mouseX; }
        }

        public static Primitive MouseY
        {
            get { return mouseY; }
        }

        /// <summary>Holds one handler: adding one replaces the one before.</summary>
        public static event SmallBasicCallback MouseDown
        {
            add { mouseDown = value; }
            remove { mouseDown = null; }
        }

        public static void DrawLine(Primitive x1, Primitive y1, Primitive x2, Primitive y2)
        {
            Draw(graphics =>
            {
                using (var pen = new Pen(penColor, penWidth))
                {
                    graphics.DrawLine(pen, ToFloat(x1), ToFloat(y1), ToFloat(x2), ToFloat(y2));
                }
            });
        }

        public static void DrawEllipse(Primitive x, Primitive y, Primitive width, Primitive height)
        {
            Draw(graphics =>
            {
                using (var pen = new Pen(penColor, penWidth))
                {
                    graphics.DrawEllipse(pen, ToFloat(x), ToFloat(y), ToFloat(width), ToFloat(height));
                }
            });
        }

        public static void DrawText(Primitive x, Primitive y, Primitive text)
        {
            Draw(graphics =>
            {
                using (var font = CurrentFont)
                using (var brush = new SolidBrush(brushColor))
                {
                    graphics.DrawString(text.ToString(), font, brush, ToFloat(x), ToFloat(y));
                }
            });
        }

        public static void FillRectangle(Primitive x, Primitive y, Primitive width, Primitive height)
        {
            Draw(graphics =>
            {
                using (var brush = new SolidBrush(brushColor))
                {
                    graphics.FillRectangle(brush, ToFloat(x), ToFloat(y), ToFloat(width), ToFloat(height));
                }
            });
        }
    }

    /// <summary>Text boxes and buttons on the graphics window, known by the names they are given.</summary>
    public static class Controls
    {
        static readonly Dictionary<string, Control> controls = new Dictionary<string, Control>();
        static Primitive lastClickedButton = "";
        static SmallBasicCallback buttonClicked;

        static Primitive Add(Control control, string kind, Primitive left, Primitive top)
        {
            string name = kind + (controls.Count + 1);
            control.Name = name;
            control.Font = GraphicsWindow.CurrentFont;
            control.Location = new Point((int)left.Number, (int)top.Number);
            controls[name] = control;
            GraphicsWindow.Window.Controls.Add(control);
            return name;
        }

        public static Primitive AddTextBox(Primitive left, Primitive top)
        {
            return Add(new TextBox { Width = 160 }, "TextBox", left, top);
        }

        public static Primitive AddButton(Primitive caption, Primitive left, Primitive top)
        {
            var button = new Button { Text = caption.ToString(), AutoSize = true, AutoSizeMode = AutoSizeMode.GrowAndShrink };
            Primitive name = Add(button, "Button", left, top);
            button.Click += delegate
            {
                lastClickedButton = name;
                if (buttonClicked != null)
                {
                    buttonClicked();
                }
            };
            return name;
        }

        public static void SetSize(Primitive controlName, Primitive width, Primitive height)
        {
            controls[controlName.ToString()].Size = new Size((int)width.Number, (int)height.Number);
        }

        public static void SetTextBoxText(Primitive textBoxName, Primitive text)
        {
            controls[textBoxName.ToString()].Text = text.ToString();
        }

        public static Primitive GetTextBoxText(Primitive textBoxName)
        {
            return controls[textBoxName.ToString()].Text;
        }

        public static void HideControl(Primitive controlName)
        {
            controls[controlName.ToString()].Visible = false;
        }

        public static void ShowControl(Primitive controlName)
        {
            controls[controlName.ToString()].Visible = true;
        }

        public static Primitive LastClickedButton
        {
            get { return lastClickedButton; }
        }

        /// <summary>Holds one handler: adding one replaces the one before.</summary>
        public static event SmallBasicCallback ButtonClicked
        {
            add { buttonClicked = value; }
            remove { buttonClicked = null; }
        }
    }

    public static class Program
    {
        /// <summary>Waits while the window's events go on arriving.</summary>
        public static void Delay(Primitive milliSeconds)
        {
            var clock = Stopwatch.StartNew();
            while (clock.ElapsedMilliseconds < milliSeconds.Number)
            {
                Application.DoEvents();
                Thread.Sleep(10);
            }
        }
    }

    /// <summary>Plain stand-in for the sound device: it plays nothing.</summary>
    public static class Sound
    {
        /// <summary>
        /// This stub returns at once, while Small Basic's PlayClickAndWait and PlayChimeAndWait
        /// each play their sound and block until it has finished.
        /// </summary>
        public static void PlayClickAndWait()
        {
        }

        public static void PlayChimeAndWait()
        {
        }
    }

    /// <summary>The text window is the console.</summary>
    public static class TextWindow
    {
        static bool visible;

        public static void Write(Primitive data)
        {
            visible = true;
            Console.Write(data.ToString());
        }

        public static void WriteLine(Primitive data)
        {
            visible = true;
            Console.WriteLine(data.ToString());
        }

        public static void PauseIfVisible()
        {
            if (visible)
            {
                Console.WriteLine("Press any key to continue...");
                Console.Read();
            }
        }
    }
}

namespace Microsoft.SmallBasic.Library.Internal
{
    public static class SmallBasicApplication
    {
        public static void BeginProgram()
        {
        }

        /// <summary>Keeps the graphics window open until it is closed.</summary>
        public static void EndProgram()
        {
            Application.Run(GraphicsWindow.Window);
        }
    }
}
