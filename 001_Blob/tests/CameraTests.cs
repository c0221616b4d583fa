/*
 * Tests camera mode, where the chosen config file names a bitmap that the video control reads as
 * its frame. The first frame and each grab are binarized at the box's level. A config naming a
 * missing bitmap fails with 4002, and closing the window closes the device. A drag in the region
 * dialog sets m_ExeRegion.
 */
using System.Drawing;
using System.IO;
using System.Linq;
using System.Runtime.InteropServices;
using System.Windows.Forms;
using FVDATASLib;
using Xunit;

namespace Blob.Tests
{
    public class CameraTests
    {
        private static readonly Color White = Color.FromArgb(255, 255, 255), Black = Color.FromArgb(0, 0, 0);

        // A stand-in camera whose config file names a frame with a square of the given level.
        private static string Camera(int level)
        {
            // Rewriting frame.bmp changes what the next grab reads; the 50x50 square at (100, 100)
            // lies on a background of 50, below 128.
            Ui.Bmp("frame.bmp", 8, 512, 480, 50, 100, 100, 50, 50, level);
            string con = Path.Combine(Ui.Dir, "camera.con");
            File.WriteAllText(con, "frame.bmp\n");
            return con;
        }

        [Fact]
        public void StartingWithTheCameraShowsTheFirstFrameBinarizedAt128()
        {
            // 140 is above the starting level of 128, so the square shows white and the background
            // black.
            frmMain form = Ui.Start(Ui.Press(DialogResult.OK), Ui.Conf(Camera(140)));
            Assert.Empty(Ui.Messages);
            Assert.True(Ui.Get<Button>(form, "btnGrab").Enabled);
            Assert.Equal(White, Ui.Pixel(form, 120, 120));
            Assert.Equal(Black, Ui.Pixel(form, 10, 10));
            form.Close();
        }

        [Fact]
        public void AConfigFileNamingAMissingBitmapGivesTheOpenFailureMessage()
        {
            string con = Path.Combine(Ui.Dir, "missing.con");
            File.WriteAllText(con, "no-such-frame.bmp\n");
            frmMain form = Ui.Start(Ui.Press(DialogResult.OK), Ui.Conf(con));
            // The bitmap the file names is missing, so opening the device fails and Grab stays
            // disabled.
            Assert.StartsWith("ビデオデバイスのオープンに失敗しました｡ ErrCode= 4002", Ui.Messages.Single());
            Assert.False(Ui.Get<Button>(form, "btnGrab").Enabled);
            form.Close();
        }

        [Fact]
        public void GrabTakesANewFrameAndFallsBackTo128ForABoxThatIsNotANumber()
        {
            frmMain form = Ui.Start(Ui.Press(DialogResult.OK), Ui.Conf(Camera(140)));
            // The new frame has a square of 100, which is white at level 90. The next frame's 120
            // is black once the empty box falls back to 128.
            Camera(100);
            Ui.Get<TextBox>(form, "txtBinLevel").Text = "90";
            Ui.Click(form, "btnGrab");
            Assert.Equal(White, Ui.Pixel(form, 120, 120));
            Camera(120);
            Ui.Get<TextBox>(form, "txtBinLevel").Text = "";
            Ui.Click(form, "btnGrab");
            Assert.Equal("128", Ui.Get<TextBox>(form, "txtBinLevel").Text);
            Assert.Equal(Black, Ui.Pixel(form, 120, 120));
            form.Close();
        }

        [Fact]
        public void ClosingTheMainWindowClosesTheDevice()
        {
            frmMain form = Ui.Start(Ui.Press(DialogResult.OK), Ui.Conf(Camera(140)));
            AxFVXCOMVIDEOLib.AxFvxVideo video = Ui.Get<AxFVXCOMVIDEOLib.AxFvxVideo>(form, "axFvxVideo1");
            form.Close();
            int code = 0;
            // A grab after Close throws and reports the not-open code.
            Assert.Throws<COMException>(() => video.GrabSync(new AxFVXCOMIMAGELib.AxFvxImage().GetOcx()));
            video.GetErrReport(ref code);
            Assert.Equal(AxFVXCOMVIDEOLib.AxFvxVideo.ErrNotOpen, code);
        }

        [Fact]
        public void TheRegionIsKeptWithItsCornersInOrderAfterOkAndUnchangedAfterCancel()
        {
            frmMain form = Ui.StartWithoutCamera();
            Ui.Answer(Ui.File(Ui.Bmp("gray.bmp", 8, 512, 480, 50)));
            Ui.Click(form, "btnLoadImage");
            // The drag runs from the lower-right corner to the upper-left, and the region is
            // stored with xs < xe and ys < ye.
            Ui.Answer(Ui.Drag(300, 200, 100, 50, DialogResult.OK));
            Ui.Click(form, "btnExeRegion");
            FvRectangle r = form.m_ExeRegion;
            Assert.Equal(new[] { 100.0, 50, 300, 200 }, new[] { r.xs, r.ys, r.xe, r.ye });
            // Cancel leaves the region's values as they were.
            Ui.Answer(Ui.Drag(10, 10, 20, 20, DialogResult.Cancel));
            Ui.Click(form, "btnExeRegion");
            Assert.Equal(new[] { 100.0, 50, 300, 200 }, new[] { r.xs, r.ys, r.xe, r.ye });
            Assert.Empty(Ui.Messages);
            form.Close();
        }
    }
}
