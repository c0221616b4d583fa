using System;
using System.Collections.Generic;
using System.Drawing;
using System.IO;
using System.Linq;
using System.Reflection;
using System.Windows.Forms;
using Xunit;

[assembly: CollectionBehavior(DisableTestParallelization = true)]

namespace Blob.Tests
{
    // Drives the program as a user would: answers its modal dialogs from a queue, records and closes
    // its message boxes, clicks its buttons and reads what its display shows.
    public static class Ui
    {
        public static readonly List<string> Messages = new List<string>();
        private static readonly Queue<Action<Form>> Answers = new Queue<Action<Form>>();
        private static readonly Dictionary<Form, int> Shown = new Dictionary<Form, int>();
        private static Timer timer;

        public static readonly string Dir = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), "blob-tests-" + System.Diagnostics.Process.GetCurrentProcess().Id)).FullName;

        // Shows frmMain; its Load meets the licence and config-file dialogs with these answers.
        public static frmMain Start(params Action<Form>[] answers)
        {
            if (timer != null) timer.Dispose();
            Messages.Clear();
            Answers.Clear();
            timer = new Timer { Interval = 20 };
            timer.Tick += Tick;
            timer.Start();
            Answer(answers);
            frmMain form = new frmMain();
            form.Show();
            return form;
        }

        public static frmMain StartWithoutCamera()
        {
            return Start(Press(DialogResult.OK), NoCamera);
        }

        public static int Pending
        {
            get { return Answers.Count; }
        }

        // Drops the answers that no dialog took.
        public static void Forget()
        {
            Answers.Clear();
        }

        public static void Answer(params Action<Form>[] answers)
        {
            foreach (Action<Form> a in answers) Answers.Enqueue(a);
        }

        public static void Click(object form, string button)
        {
            Get<Button>(form, button).PerformClick();
        }

        public static T Get<T>(object o, string field)
        {
            return (T)o.GetType().GetField(field, BindingFlags.Public | BindingFlags.NonPublic | BindingFlags.Instance).GetValue(o);
        }

        // Runs a static test step in an application domain of its own, for a step that ends the
        // program's message loop; gives what the step stored with AppDomain.SetData("result").
        public static object Isolated(CrossAppDomainDelegate step)
        {
            AppDomain domain = AppDomain.CreateDomain("isolated", null, AppDomain.CurrentDomain.SetupInformation);
            try
            {
                domain.DoCallBack(step);
                return domain.GetData("result");
            }
            finally
            {
                AppDomain.Unload(domain);
            }
        }

        public static Action<Form> Press(DialogResult result)
        {
            return f => f.Controls.OfType<Button>().First(b => b.DialogResult == result).PerformClick();
        }

        public static void NoCamera(Form f)
        {
            f.Controls.OfType<CheckBox>().Single().Checked = true;
            Press(DialogResult.OK)(f);
        }

        public static Action<Form> Conf(string path)
        {
            return f =>
            {
                f.Controls.OfType<TextBox>().Single().Text = path;
                Press(DialogResult.OK)(f);
            };
        }

        // Types the path into the file dialog's name box and presses Open or Save.
        public static Action<Form> File(string path)
        {
            return f =>
            {
                f.Controls.OfType<ComboBox>().First(c => c.GetType() == typeof(ComboBox) && c.DropDownStyle != ComboBoxStyle.DropDownList).Text = path;
                f.Controls.OfType<Button>().First(b => b.Text == "Open" || b.Text == "Save").PerformClick();
            };
        }

        // Drags over the region dialog's image from one corner to the other, then presses a button.
        public static Action<Form> Drag(int x0, int y0, int x1, int y1, DialogResult result)
        {
            return f =>
            {
                Control view = f.Controls.Cast<Control>().First(c => !(c is Button));
                Mouse(view, "OnMouseDown", x0, y0);
                Mouse(view, "OnMouseMove", (x0 + x1) / 2, (y0 + y1) / 2);
                Mouse(view, "OnMouseUp", x1, y1);
                Press(result)(f);
            };
        }

        // Types a key into the box: the box's KeyPress handlers may refuse it.
        public static void Key(TextBox box, char c)
        {
            KeyPressEventArgs e = new KeyPressEventArgs(c);
            typeof(Control).GetMethod("OnKeyPress", BindingFlags.NonPublic | BindingFlags.Instance).Invoke(box, new object[] { e });
            if (!e.Handled) box.Text = c == '\b' ? box.Text.Substring(0, box.Text.Length - 1) : box.Text + c;
        }

        public static Color Pixel(frmMain form, int x, int y)
        {
            Control display = form.axFvxDisplayEx1;
            using (Bitmap bmp = new Bitmap(display.Width, display.Height))
            {
                display.DrawToBitmap(bmp, new Rectangle(0, 0, display.Width, display.Height));
                return bmp.GetPixel(x, y);
            }
        }

        // Writes a gray BMP (8 or 1 bits a pixel) of the background level with rectangles
        // (x, y, width, height, level) painted on it.
        public static string Bmp(string name, int bpp, int width, int height, int background, params int[] rects)
        {
            byte[] pixels = Enumerable.Repeat((byte)background, width * height).ToArray();
            for (int r = 0; r < rects.Length; r += 5)
                for (int y = rects[r + 1]; y < rects[r + 1] + rects[r + 3]; y++)
                    for (int x = rects[r]; x < rects[r] + rects[r + 2]; x++)
                        pixels[y * width + x] = (byte)rects[r + 4];
            int colors = 1 << bpp, stride = (width * bpp + 31) / 32 * 4, offset = 54 + 4 * colors;
            byte[] f = new byte[offset + stride * height];
            f[0] = (byte)'B';
            f[1] = (byte)'M';
            BitConverter.GetBytes(offset).CopyTo(f, 10);
            BitConverter.GetBytes(40).CopyTo(f, 14);
            BitConverter.GetBytes(width).CopyTo(f, 18);
            BitConverter.GetBytes(height).CopyTo(f, 22);
            f[26] = 1;
            f[28] = (byte)bpp;
            for (int i = 0; i < colors; i++) f[54 + 4 * i] = f[55 + 4 * i] = f[56 + 4 * i] = (byte)(i * 255 / (colors - 1));
            for (int y = 0; y < height; y++)
                for (int x = 0; x < width; x++)
                {
                    int row = offset + (height - 1 - y) * stride;
                    if (bpp == 8) f[row + x] = pixels[y * width + x];
                    else if (pixels[y * width + x] != 0) f[row + x / 8] |= (byte)(0x80 >> (x % 8));
                }
            string path = Path.Combine(Dir, name);
            System.IO.File.WriteAllBytes(path, f);
            return path;
        }

        private static void Mouse(Control c, string method, int x, int y)
        {
            c.GetType().GetMethod(method, BindingFlags.NonPublic | BindingFlags.Instance)
                .Invoke(c, new object[] { new MouseEventArgs(MouseButtons.Left, 1, x, y, 0) });
        }

        private static void Tick(object sender, EventArgs e)
        {
            // A dialog is answered once each time it is shown (the file dialogs are shown again later),
            // after it has stood for a few ticks: the file dialogs hang when answered at once.
            List<Form> open = Application.OpenForms.Cast<Form>().Where(f => f.Modal && f.Visible).ToList();
            foreach (Form f in Shown.Keys.Except(open).ToList()) Shown.Remove(f);
            foreach (Form f in open)
            {
                int ticks;
                Shown.TryGetValue(f, out ticks);
                Shown[f] = ++ticks;
                if (ticks != 3) continue;
                FieldInfo text = f.GetType().GetField("msgbox_text", BindingFlags.NonPublic | BindingFlags.Instance);
                if (text != null)
                {
                    Messages.Add((string)text.GetValue(f));
                    f.Close();
                }
                else if (Answers.Count > 0) Answers.Dequeue()(f);
                else
                {
                    Messages.Add("unexpected dialog: " + f.Text);
                    f.Close();
                }
            }
        }
    }
}
