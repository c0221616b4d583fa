/*
 * Tests blob measurement through frmMain the way a user drives it. Load writes a black 512x480
 * gray bitmap with white rectangles and loads it, and Execute fills the parameter boxes and
 * presses the execute button. The result dialog or the blob control is then read. Results gathers
 * one field from every result, and Tree is the shared picture whose blobs nest three deep.
 */
using System;
using System.Drawing;
using System.Linq;
using System.Runtime.InteropServices;
using System.Windows.Forms;
using AxFVXCOMBLOBLib;
using FVDATASLib;
using Xunit;

namespace Blob.Tests
{
    public class BlobTests
    {
        // A ring (10x10, hole 6x6) with a 2x2 dot in its hole, a 6x6 square with two holes that
        // touch only diagonally, and two white pixels that touch only diagonally, on black.
        private static readonly int[] Tree = { 20, 20, 10, 10, 255, 22, 22, 6, 6, 0, 24, 24, 2, 2, 255,
            60, 20, 6, 6, 255, 62, 22, 1, 1, 0, 63, 23, 1, 1, 0, 40, 40, 1, 1, 255, 41, 41, 1, 1, 255 };

        /// <summary>
        /// The image reaches the form through the file dialog, which is answered from the queue.
        /// </summary>
        private static frmMain Load(params int[] rects)
        {
            frmMain form = Ui.StartWithoutCamera();
            Ui.Answer(Ui.File(Ui.Bmp("blobs.bmp", 8, 512, 480, 0, rects)));
            Ui.Click(form, "btnLoadImage");
            return form;
        }

        // Sets the parameters as a user would and presses 実行; the result dialog, if one opens, is
        // handed to the check and then closed.
        private static AxFvxBlob Execute(frmMain form, string min = "1", string max = "245760", string angle = "0",
            int color = 1, int arrange = 0, bool touch = false, Action<Form> check = null)
        {
            // The default maximum, 245760, is 512 × 480, so by default only the minimum of 1
            // limits blob size.
            Ui.Get<TextBox>(form, "txtMinSize").Text = min;
            Ui.Get<TextBox>(form, "txtMaxSize").Text = max;
            Ui.Get<TextBox>(form, "txtAngle").Text = angle;
            Ui.Get<ComboBox>(form, "cmbColor").SelectedIndex = color;
            Ui.Get<RadioButton>(form, "radioArrange" + arrange).Checked = true;
            Ui.Get<CheckBox>(form, "chkWindTouch").Checked = touch;
            // check may close the dialog itself through its exit button, so Close runs only on a
            // form that is still open.
            Ui.Answer(f =>
            {
                if (check != null) check(f);
                if (!f.IsDisposed) f.Close();
            });
            Ui.Click(form, "btnExecute");
            // If validation stops the run, no dialog opens, and the unused answer must not reach
            // the next dialog.
            Ui.Forget();
            return form.axFvxBlob1;
        }

        private static int[] Results(AxFvxBlob blob, Func<FvBlobResult, int> value)
        {
            FvBlobResultGroup group = new FvBlobResultGroup();
            blob.GetResult(0, group);
            int count = 0;
            for (; ; count++)
            {
                // The group is probed index by index until Item4 throws
                // ArgumentOutOfRangeException, which gives the count.
                try { ((IFvBlobResultGroup4)group).Item4(count); }
                catch (ArgumentOutOfRangeException) { break; }
            }
            return Enumerable.Range(0, count).Select(i => value(((IFvBlobResultGroup4)group).Item4(i))).ToArray();
        }

        [Fact]
        public void ExecuteChecksItsParametersAndMeasuresIntoTheResultDialog()
        {
            frmMain form = Ui.StartWithoutCamera();
            Execute(form);
            Assert.Equal("対象画像が指定されていません", Ui.Messages.Last());
            form.Close();
            form = Load(Tree);
            // Each of these fails one check: a zero minimum, a minimum equal to the maximum, and
            // an angle past 180.
            Execute(form, min: "0");
            Execute(form, min: "10", max: "10");
            Execute(form, angle: "181");
            Assert.Equal(new[] { "最小/最大面積は 1 以上の数値を設定して下さい", "最小面積値＜最大面積値となるよう設定して下さい",
                "回転角は -180～180 の範囲で設定して下さい" }, Ui.Messages);
            string shown = null;
            // -180 lies inside the inclusive angle range, so this run opens the result dialog.
            Execute(form, angle: "-180", check: f => shown = Ui.Get<TextBox>(f, "txtResult").Text);
            Assert.Equal("全ブローブ数： 4", shown);
            Assert.Matches(@"^\d+\.\d\dms$", Ui.Get<TextBox>(form, "txtExeTime").Text);
            // The passing run adds no message.
            Assert.Equal(3, Ui.Messages.Count);
            form.Close();
        }

        [Fact]
        public void TheResultDialogStepsThroughTheBlobsAndClearEmptiesTheDisplay()
        {
            frmMain form = Load(Tree);
            Color blue = Color.FromArgb(0, 0, 255), white = Color.FromArgb(255, 255, 255);
            Execute(form, check: f =>
            {
                TextBox no = Ui.Get<TextBox>(f, "txtBlobNo"), text = Ui.Get<TextBox>(f, "txtResult");
                Assert.Equal(blue, Ui.Pixel(form, 20, 25));
                // Next from ALL shows result 0, the ring: 100 pixels less its 36-pixel hole is 64,
                // and its perimeter is 4 × 9 = 36.
                Ui.Click(f, "btnNext");
                Assert.Equal("0", no.Text);
                Assert.Contains("穴を含まない面積 : 64\r\n穴数 : 1\r\n周囲長 : 36", text.Text);
                Assert.Equal(blue, Ui.Pixel(form, 5, 24));
                Ui.Click(f, "btnNext");
                Assert.Equal("1", no.Text);
                Assert.Contains("穴を含まない面積 : 34\r\n穴数 : 2", text.Text);
                Ui.Click(f, "btnBack");
                Ui.Click(f, "btnBack");
                Assert.Equal("ALL", no.Text);
                // Back stops at ALL.
                Ui.Click(f, "btnBack");
                Assert.Equal("ALL", no.Text);
                Ui.Click(f, "btnExitform");
                Assert.True(f.IsDisposed || !f.Visible);
            });
            Ui.Click(form, "btnClear");
            Assert.Equal("", Ui.Get<TextBox>(form, "txtExeTime").Text);
            Assert.Equal(white, Ui.Pixel(form, 20, 25));
            Assert.Empty(Ui.Messages);
            form.Close();
        }

        [Fact]
        public void TheMeasuredColourIsEightConnectedTheOtherFourAndTheyFormATree()
        {
            frmMain form = Load(Tree);
            AxFvxBlob blob = Execute(form);
            // White is 8-connected, so the diagonal pixels make one blob of 2. The square's
            // diagonal holes are 4-connected and count as two.
            Assert.Equal(new[] { 64, 34, 4, 2 }, Results(blob, r => r.area));
            Assert.Equal(new[] { 100, 36, 4, 2 }, Results(blob, r => r.total_area));
            Assert.Equal(new[] { 1, 2, 0, 0 }, Results(blob, r => r.hole_num));
            Assert.Equal(new[] { 1, 2, 6, 7 }, Results(blob, r => r.blob_no));
            // The parent and child calls place 3, the ring's hole, between the ring 1 and the dot
            // 6; the background 0 has no parent.
            Assert.Equal(new[] { 0, 1, 3, -1 }, new[] { blob.GetParentFromBlobNo(1), blob.GetParentFromBlobNo(3), blob.GetParentFromBlobNo(6), blob.GetParentFromBlobNo(0) });
            Assert.Equal(new[] { 3, 6, -1 }, new[] { blob.GetChildFromBlobNo(1), blob.GetChildFromBlobNo(3), blob.GetChildFromBlobNo(6) });
            Assert.Equal(new[] { 2, 7, -1 }, new[] { blob.GetSiblingFromBlobNo(1), blob.GetSiblingFromBlobNo(2), blob.GetSiblingFromBlobNo(7) });
            // Measuring black flips the connectivity: the ring's hole gives 36 - 4 = 32, and the
            // square's two holes join into one blob of 2.
            blob = Execute(form, color: 0, min: "2");
            Assert.Equal(new[] { 32, 2 }, Results(blob, r => r.area));
            form.Close();
        }

        [Fact]
        public void TheAreaLimitsAreInclusiveAndTheInspectAreaAndWindowTouchSelectBlobs()
        {
            frmMain form = Load(Tree.Concat(new[] { 0, 100, 5, 5, 255 }).ToArray());
            // Both limits are inclusive: 34 and 4 stay, while 64 and 2 drop.
            Assert.Equal(new[] { 34, 4 }, Results(Execute(form, min: "4", max: "34"), r => r.area));
            Assert.Equal(new[] { 64, 34, 4, 2 }, Results(Execute(form), r => r.area));
            // Window touch adds the 5x5 square at the left edge, area 25.
            Assert.Equal(new[] { 64, 34, 4, 2, 25 }, Results(Execute(form, touch: true), r => r.area));
            form.m_ExeRegion.xs = 15;
            form.m_ExeRegion.ys = 15;
            form.m_ExeRegion.xe = 35;
            form.m_ExeRegion.ye = 35;
            Assert.Equal(new[] { 64, 4 }, Results(Execute(form), r => r.area));
            // With xe = 27 the ring, which reaches x = 29, drops out; the dot at 24..25 stays.
            form.m_ExeRegion.xe = 27;
            Assert.Equal(new[] { 4 }, Results(Execute(form), r => r.area));
            form.Close();
        }

        [Fact]
        public void TheEightLabelingOrdersScanRowsOrColumnsFromEachCorner()
        {
            frmMain form = Load(10, 10, 2, 2, 255, 30, 10, 2, 2, 255, 10, 30, 2, 2, 255, 30, 30, 2, 2, 255);
            // Row and column scans from the same corner, such as 1234 and 1324, differ by swapping
            // indexes 1 and 2.
            string[] expected = { "1234", "2143", "3412", "4321", "1324", "3142", "2413", "4231" };
            for (int arrange = 0; arrange < 8; arrange++)
            {
                AxFvxBlob blob = Execute(form, arrange: arrange);
                Assert.Equal(expected[arrange], string.Concat(Enumerable.Range(0, 4).Select(i => blob.GetBlobNo(i))));
            }
            form.Close();
        }

        [Fact]
        public void ARectangleAndARingAreMeasured()
        {
            frmMain form = Load(Tree.Concat(new[] { 100, 100, 10, 5, 255 }).ToArray());
            FvBlobResult rect = new FvBlobResult(), ring = new FvBlobResult();
            AxFvxBlob blob = Execute(form, min: "50", max: "64");
            blob.GetResult(0, ring);
            blob.GetResult(1, rect);
            // Centres are pixel means (x 20..29 gives 24.5), and the rectangle's perimeter is 2 ×
            // (9 + 4) = 26.
            Assert.Equal(new[] { 64.0, 100, 1, 24.5, 24.5, 36, 0 }, new[] { ring.area, ring.total_area, ring.hole_num, ring.center_x, ring.center_y, ring.perim, ring.hole_dist_max });
            Assert.Equal(new[] { 50.0, 50, 0, 104.5, 102, 26, 0 }, new[] { rect.area, rect.total_area, rect.hole_num, rect.center_x, rect.center_y, rect.perim, rect.ellipse_angle });
            // The ellipse axes are 4 standard deviations: 10 columns give a variance of (100 -
            // 1)/12, and 5 rows give (25 - 1)/12 = 2.
            Assert.Equal(4 * Math.Sqrt(99 / 12.0), rect.ellipse_long, 6);
            Assert.Equal(4 * Math.Sqrt(2), rect.ellipse_short, 6);
            Assert.Equal(new[] { 100.0, 100, 109, 100, 100, 104, 109, 104 }, Corners(rect));
            Execute(form, min: "50", max: "64", angle: "90").GetResult(1, rect);
            // At 90° each corner role moves one corner clockwise, so the old right corner is now
            // the top.
            Assert.Equal(new[] { 109.0, 100, 109, 104, 100, 100, 100, 104 }, Corners(rect));
            form.Close();
        }

        [Fact]
        public void ABadIndexOrBlobNumberGivesCode3005AndASuccessGives0()
        {
            frmMain form = Load(Tree);
            AxFvxBlob blob = Execute(form);
            int code = -1;
            // Four results exist, so index 4 is past the end and sets code 3005.
            Assert.Throws<COMException>(() => blob.GetResult(4, new FvBlobResult()));
            blob.GetErrReport(ref code);
            Assert.Equal(3005, code);
            Assert.Throws<COMException>(() => blob.GetParentFromBlobNo(8));
            // A successful call resets the code to 0.
            Assert.Equal(4, blob.GetResultArea(2));
            blob.GetErrReport(ref code);
            Assert.Equal(0, code);
            form.Close();
        }

        private static double[] Corners(FvBlobResult r)
        {
            return new[] { r.bounding_top_x, r.bounding_top_y, r.bounding_right_x, r.bounding_right_y, r.bounding_left_x,
                r.bounding_left_y, r.bounding_bottom_x, r.bounding_bottom_y }.Select(v => Math.Round(v, 6)).ToArray();
        }
    }
}
