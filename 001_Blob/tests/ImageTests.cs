/*
 * Tests startup and image handling. StartTests cover the licence and config-file dialogs that
 * frmMain's Load shows; the two that end the message loop run in their own application domain and
 * return their outcome through SetData. ImageTests load bitmaps written by Ui.Bmp through the file
 * dialog, then read the display's pixels to check binarization, the threshold box and saving.
 */
using System;
using System.Drawing;
using System.IO;
using System.Linq;
using System.Windows.Forms;
using Xunit;

namespace Blob.Tests
{
    public class StartTests
    {
        [Fact]
        public void DecliningTheLicenceEndsTheProgram()
        {
            Assert.Equal("closed, 0 messages", Ui.Isolated(Decline));
        }

        private static void Decline()
        {
            frmMain form = Ui.Start(Ui.Press(DialogResult.Cancel));
            // DoEvents processes pending messages, so the window's state after the decline is
            // settled before Visible is read.
            Application.DoEvents();
            AppDomain.CurrentDomain.SetData("result", (form.Visible ? "open, " : "closed, ") + Ui.Messages.Count + " messages");
        }

        [Fact]
        public void NotUsingTheCameraShowsTheMainWindowInFileOnlyMode()
        {
            frmMain form = Ui.StartWithoutCamera();
            Assert.True(form.Visible);
            Assert.Empty(Ui.Messages);
            Assert.False(Ui.Get<Button>(form, "btnGrab").Enabled);
            Assert.Equal(new Size(18, 16), Ui.Get<PictureBox>(form, "pictureBox8").Image.Size);
            form.Close();
        }

        [Fact]
        public void CancellingTheConfigFileDialogGivesTheOpenFailureMessage()
        {
            frmMain form = Ui.Start(Ui.Press(DialogResult.OK), Ui.Press(DialogResult.Cancel));
            // Without a config file the device does not open, and the message reports this with
            // code 4001.
            Assert.StartsWith("ビデオデバイスのオープンに失敗しました｡ ErrCode= 4001", Ui.Messages.Single());
            Assert.False(Ui.Get<Button>(form, "btnGrab").Enabled);
            form.Close();
        }

        [Fact]
        public void ClosingTheMainWindowEndsTheProgram()
        {
            Assert.Equal("ended", Ui.Isolated(RunAndClose));
        }

        private static void RunAndClose()
        {
            {
                // Only Start creates Ui's dialog-answering timer, so a window is started and
                // closed first. The answers for Main's own frmMain are queued afterwards, because
                // Start clears the queue.
                Ui.StartWithoutCamera().Close();
                Ui.Answer(Ui.Press(DialogResult.OK), Ui.NoCamera);
                // The user closes the window once it has stood idle for a while after its start.
                int idle = 0;
                Timer closer = new Timer { Interval = 50 };
                closer.Tick += (s, e) =>
                {
                    frmMain main = Application.OpenForms.OfType<frmMain>().FirstOrDefault(f => f.Visible);
                    // idle counts consecutive 50 ms ticks with no queued answer, a visible frmMain
                    // and no modal dialog; any other tick resets it.
                    idle = Ui.Pending == 0 && main != null && !Application.OpenForms.Cast<Form>().Any(f => f.Modal && f.Visible) ? idle + 1 : 0;
                    // After five such ticks the window is closed, which ends Main's message loop
                    // so Invoke returns.
                    if (idle == 5) main.Close();
                };
                closer.Start();
                // Main is private to Program, hence the non-public static lookup.
                typeof(frmMain).Assembly.GetType("Blob.Program").GetMethod("Main", System.Reflection.BindingFlags.NonPublic | System.Reflection.BindingFlags.Static).Invoke(null, null);
                closer.Dispose();
                AppDomain.CurrentDomain.SetData("result", "ended");
            }
        }
    }

    public class ImageTests
    {
        private static readonly Color White = Color.FromArgb(255, 255, 255), Black = Color.FromArgb(0, 0, 0);

        private static frmMain Load(string path)
        {
            frmMain form = Ui.StartWithoutCamera();
            Ui.Answer(Ui.File(path));
            Ui.Click(form, "btnLoadImage");
            return form;
        }

        [Fact]
        public void AGrayImageIsShownBinarizedAtTheThreshold()
        {
            // The square of 200 shows white and the background of 50 black.
            frmMain form = Load(Ui.Bmp("gray.bmp", 8, 512, 480, 50, 100, 100, 50, 50, 200));
            Assert.Empty(Ui.Messages);
            Assert.Equal(White, Ui.Pixel(form, 120, 120));
            Assert.Equal(Black, Ui.Pixel(form, 10, 10));
            form.Close();
        }

        [Fact]
        public void ABinaryImageIsShownAsItIs()
        {
            // A 1-bit image needs no threshold: its white square at (10, 10) stays white.
            frmMain form = Load(Ui.Bmp("binary.bmp", 1, 512, 480, 0, 10, 10, 20, 20, 255));
            Assert.Empty(Ui.Messages);
            Assert.Equal(White, Ui.Pixel(form, 15, 15));
            Assert.Equal(Black, Ui.Pixel(form, 35, 15));
            form.Close();
        }

        [Fact]
        public void AnImageOfAnotherSizeIsWarnedAboutThenUsedAs512x480()
        {
            frmMain form = Load(Ui.Bmp("small.bmp", 8, 100, 80, 200));
            Assert.Equal("512*480 1/8bitグレイの画像ではありません｡", Ui.Messages.Single());
            // The 100x80 image fills the top-left corner; (100, 80) and beyond shows black, and x
            // = 512 is past the 512-pixel image.
            Assert.Equal(White, Ui.Pixel(form, 99, 79));
            Assert.Equal(Black, Ui.Pixel(form, 100, 80));
            Assert.Equal(Black, Ui.Pixel(form, 511, 479));
            Assert.NotEqual(Black, Ui.Pixel(form, 512, 479));
            form.Close();
        }

        [Fact]
        public void AnUnreadableFileGivesTheErrorWithItsCode()
        {
            string path = Path.Combine(Ui.Dir, "broken.bmp");
            File.WriteAllText(path, "not a bitmap");
            frmMain form = Load(path);
            Assert.Equal("読込みに失敗しました｡ ErrCode= 2001", Ui.Messages.Single());
            form.Close();
        }

        [Fact]
        public void TypingAThresholdRebinarizesWithDigitsOnlyClampedTo255()
        {
            frmMain form = Load(Ui.Bmp("gray.bmp", 8, 512, 480, 50, 100, 100, 50, 50, 200));
            TextBox level = Ui.Get<TextBox>(form, "txtBinLevel");
            level.Text = "";
            // The x is refused, leaving 210, which is above the square's 200, so the square turns
            // black.
            foreach (char c in "2x10") Ui.Key(level, c);
            Assert.Equal("210", level.Text);
            Assert.Equal(Black, Ui.Pixel(form, 120, 120));
            // Backspace leaves 21 and the square is white again. The next two keys give 210 and
            // then 2100, which is clamped to 255.
            Ui.Key(level, '\b');
            Assert.Equal(White, Ui.Pixel(form, 120, 120));
            Ui.Key(level, '0');
            Ui.Key(level, '0');
            Assert.Equal("255", level.Text);
            Assert.Equal(Black, Ui.Pixel(form, 120, 120));
            // Text that is not a number leaves the square black, as at 255.
            level.Text = "abc";
            Assert.Equal(Black, Ui.Pixel(form, 120, 120));
            form.Close();
        }

        [Fact]
        public void SavingWritesTheGrayImageAsABitmapThatLoadsBack()
        {
            frmMain form = Load(Ui.Bmp("gray.bmp", 8, 512, 480, 50, 100, 100, 50, 50, 200));
            string saved = Path.Combine(Ui.Dir, "saved.bmp");
            File.Delete(saved);
            Ui.Answer(Ui.File(saved));
            Ui.Click(form, "btnSaveImage");
            // Byte 28 of a BMP header holds the bits per pixel, so 8 means a gray image was
            // written.
            Assert.Equal(8, File.ReadAllBytes(saved)[28]);
            Ui.Get<TextBox>(form, "txtBinLevel").Text = "40";
            Ui.Answer(Ui.File(saved));
            Ui.Click(form, "btnLoadImage");
            Assert.Empty(Ui.Messages);
            // At level 40 the saved background of 50 is white, and at 100 it is black beside the
            // white square, so the gray levels were kept.
            Assert.Equal(White, Ui.Pixel(form, 10, 10));
            Ui.Get<TextBox>(form, "txtBinLevel").Text = "100";
            Assert.Equal(Black, Ui.Pixel(form, 10, 10));
            Assert.Equal(White, Ui.Pixel(form, 120, 120));
            File.Delete(saved);
            // Cancel in the save dialog writes no file.
            Ui.Answer(f => f.Controls.OfType<Button>().First(b => b.Text == "Cancel").PerformClick());
            Ui.Click(form, "btnSaveImage");
            Assert.False(File.Exists(saved));
            form.Close();
        }
    }
}
