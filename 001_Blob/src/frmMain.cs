/*
 * Gets a gray image from a camera or a .bmp file, thresholds it at a fixed level into a binary
 * image and measures blobs in that binary image. Three image objects carry the data: the temp
 * image receives file loads, the gray image holds the current source, and the binary image is made
 * from the gray one and is what gets displayed, measured and shown in the region dialog. Load must
 * run first, since it fills the color list, resets the inspection rectangle and opens the camera
 * that Grab and FormClosed depend on. A successful measurement opens a modal result form with the
 * blob count.
 */
using FVDATASLib;
using FVXCOMBLOBLib;
using FVXCOMIMAGELib;
using System;
using System.Collections.Generic;
using System.Drawing;
using System.Windows.Forms;

namespace Blob
{
    public partial class frmMain : Form
    {
        /// <summary>
        /// Inspection rectangle shared by the region dialog and Execute. Load sets all four
        /// coordinates to -1, and they stay -1 until the user confirms a rectangle; until then
        /// those values go to SetInspectArea as they are.
        /// </summary>
        public FvRectangle m_ExeRegion = new FvRectangleClass();

        /// <summary>
        /// Becomes true only after OpenDevice succeeded; FormClosed reads it.
        /// </summary>
        bool m_blnVideoOpened;
        /// <summary>
        /// Working directory captured in Load, used as the starting folder of both file dialogs.
        /// </summary>
        string m_strDirectory;
        /// <summary>
        /// Stays empty when the configuration dialog is not confirmed, and that empty path is then
        /// given to the video control.
        /// </summary>
        string m_strVideoConfFilePath = "";

        public frmMain()
        {
            InitializeComponent();
        }

        /// <summary>
        /// The license dialog comes first, and anything but OK exits the application without
        /// touching the camera. After that the camera is optional: when the no-camera box is ticked
        /// or a camera step fails, the form stays usable with image files only and Grab stays
        /// disabled.
        /// </summary>
        private void frmMain_Load(object sender, EventArgs e)
        {
            int reportCode = 0;
            frmSelectvideoConfFile frmSelectVideoConfFile = new frmSelectvideoConfFile();
            frmLicense frmlic = new frmLicense();

            m_blnVideoOpened = false;
            // Grab is enabled only after a first grab below has succeeded.
            btnGrab.Enabled = false;

            // Item order matters, because Execute casts SelectedIndex straight to COLOR_TYPE:
            // BLACK is index 0 and WHITE index 1.
            cmbColor.Items.Insert(0, "BLACK");
            cmbColor.Items.Insert(1, "WHITE");
            cmbColor.SelectedIndex = 0;

            axFvxDisplayEx1.CreateDisplay();

            m_ExeRegion.xs = -1;
            m_ExeRegion.xe = -1;
            m_ExeRegion.ys = -1;
            m_ExeRegion.ye = -1;

            m_strDirectory = System.IO.Directory.GetCurrentDirectory();
            if (frmlic.ShowDialog() == DialogResult.OK)
            {
                if (frmSelectVideoConfFile.ShowDialog() == DialogResult.OK)
                {
                    //接続するカメラを指定し、そのカメラのconファイルを参照する

                    m_strVideoConfFilePath = frmSelectVideoConfFile.strVideoConfFilePath;
                }

                // The checkbox is read whether or not the dialog returned OK; after a cancelled
                // dialog the path is still empty.
                if (!frmSelectVideoConfFile.chkNotUseCamera.Checked)
                {
                    //カメラを使用する時のみの処理
                    axFvxVideo1.VideoConfFile = m_strVideoConfFilePath;
                    try
                    {
                        axFvxVideo1.OpenDevice();
                    }
                    catch (Exception )
                    {
                        //ビデオのオープンに失敗
                        axFvxVideo1.GetErrReport(ref reportCode);
                        MessageBox.Show("ビデオデバイスのオープンに失敗しました｡ ErrCode= " + reportCode + "\r\n画像ファイルのみの利用になります。");
                        return;
                    }
                    // The flag is set as soon as the device is open. FormClosed uses it to decide
                    // whether CloseDevice is needed.
                    m_blnVideoOpened = true;

                    System.Threading.Thread.Sleep(350);

                    // The gray image is sized by the video control before the synchronous grab,
                    // the same order btnGrab_Click uses.
                    axFvxVideo1.ChangeImageSize(axFvxImageGray.GetOcx());
                    try
                    {
                        axFvxVideo1.GrabSync(axFvxImageGray.GetOcx());
                    }
                    catch (Exception )
                    {
                        //取込みに失敗
                        axFvxVideo1.GetErrReport(ref reportCode);
                        MessageBox.Show("ビデオの取込に失敗しました｡ ErrCode= " + reportCode + "\r\n画像ファイルのみの利用になります。");
                        // After a grab failure Grab stays disabled; the device stays open until
                        // CloseDevice on exit.
                        return;
                    }
                    btnGrab.Enabled = true;

                    // The first frame is thresholded at 128, the starting text of txtBinLevel, so
                    // display and text box agree.
                    axFvxChangeImage1.FixedLevel(axFvxImageGray.GetOcx(), axFvxImageBin.GetOcx(), 128);
                    axFvxDisplayEx1.DrawImage(axFvxImageBin.GetOcx());
                }
            }
            
            else 
            {
                Application.Exit();
            }
        }


        /// <summary>
        /// CloseDevice runs only when Load set the flag, so a session that used files only never
        /// calls it.
        /// </summary>
        private void frmMain_FormClosed(object sender, FormClosedEventArgs e)
        {
            if (m_blnVideoOpened)
            {
                axFvxVideo1.CloseDevice();
            }
        }

        /// <summary>
        /// Re-grabs into the gray image, then re-thresholds it with the text box level and redraws;
        /// an overlay from an earlier measurement is not cleared here.
        /// </summary>
        private void btnGrab_Click(object sender, EventArgs e)
        {
            axFvxVideo1.ChangeImageSize(axFvxImageGray.GetOcx());
            int reportCode = 0;

            try
            {
                axFvxVideo1.GrabSync(axFvxImageGray.GetOcx());
            }
            catch (Exception )
            {
                //取込みに失敗
                axFvxVideo1.GetErrReport(ref reportCode);
                MessageBox.Show("ビデオの取込に失敗しました｡ ErrCode= " + reportCode);
                return;
            }

            int nBinLevel;
            // Parsing fails for an empty box or text outside int range; then 128 is used and
            // written back, which raises TextChanged and thresholds there as well. Because
            // TextChanged clamps every parsable value, the level used here ends up between 0 and
            // 255.
            if (!Int32.TryParse(txtBinLevel.Text, out nBinLevel))
            {
                nBinLevel = 128;
                txtBinLevel.Text = "128";
            }

            axFvxChangeImage1.FixedLevel(axFvxImageGray.GetOcx(), axFvxImageBin.GetOcx(), nBinLevel);
            axFvxDisplayEx1.DrawImage(axFvxImageBin.GetOcx());
        }

        /// <summary>
        /// Loads a .bmp into the temp image, checks type and size, then moves it into the gray and
        /// binary images according to its bit depth.
        /// </summary>
        private void btnLoadImage_Click(object sender, EventArgs e)
        {
            openFileDialog1.InitialDirectory = m_strDirectory;
            openFileDialog1.Filter = "bitmap file(*.bmp)|*.bmp";
            openFileDialog1.DefaultExt = "*.bmp";

            if (openFileDialog1.ShowDialog() != DialogResult.OK)
            {
                return;
            }
            // The level is read before the file loads, so writing "128" back here makes
            // TextChanged threshold the gray image still held from before.
            int nBinLevel;
            if (!Int32.TryParse(txtBinLevel.Text, out nBinLevel))
            {
                nBinLevel = 128;
                txtBinLevel.Text = "128";
            }

            if (openFileDialog1.FileName.Length > 0)
            {
                axFvxFileAccess1.FilePath = openFileDialog1.FileName;
                try
                {
                    axFvxFileAccess1.LoadBitmap(axFvxImageTemp.GetOcx());
                }
                catch (Exception )
                {
                    int RetCode = 0;
                    //ロードに失敗
                    axFvxFileAccess1.GetErrReport(ref RetCode);
                    MessageBox.Show("読込みに失敗しました｡ ErrCode= " + RetCode);
                    return;
                }

                // Example: a 640x480 8-bit gray bitmap fails the size test, gets the warning, and
                // once the properties below are forced it takes the 8-bit branch. A 512x480 gray
                // bitmap with 1 bit per pixel passes this test and reaches the 1-bit branch.
                if ((axFvxImageTemp.ImageType != FVXIMAGE_IMAGE_TYPE.FVXIMAGE_GRAY) ||
                    (axFvxImageTemp.ImageWidth != 512) || (axFvxImageTemp.ImageHeight != 480))
                {
                    MessageBox.Show("512*480 1/8bitグレイの画像ではありません｡", "error",
                        MessageBoxButtons.OK, MessageBoxIcon.Warning);

                    //取込み可能な画像に指定する
                    axFvxImageTemp.BitPerPixel = 8;
                    axFvxImageTemp.ImageType = FVXIMAGE_IMAGE_TYPE.FVXIMAGE_GRAY;
                    axFvxImageTemp.ImageWidth = 512;
                    axFvxImageTemp.ImageHeight = 480;
                }

                // A 1-bit bitmap is already binary, so it is copied directly to the binary image.
                // It also replaces the gray image, so a later threshold change or save does not use
                // an older grab.
                if ((axFvxImageTemp.BitPerPixel == 1))
                {
                    //２値
                    axFvxImageTemp.CopyTo(axFvxImageGray.GetOcx());
                    axFvxImageTemp.CopyTo(axFvxImageBin.GetOcx());
                    axFvxDisplayEx1.DrawImage(axFvxImageBin.GetOcx());
                    return;
                }
                else if ((axFvxImageTemp.BitPerPixel == 8))
                {
                    //８ビット
                    axFvxImageTemp.CopyTo(axFvxImageGray.GetOcx());
                    // The new gray image is thresholded with the level read before loading.
                    axFvxChangeImage1.FixedLevel(axFvxImageGray.GetOcx(), axFvxImageBin.GetOcx(), nBinLevel);
                    axFvxDisplayEx1.DrawImage(axFvxImageBin.GetOcx());
                    return;
                }
                else
                {
                    //ビット数が不正な画像
                    MessageBox.Show("8bit以外のbmpです", "error", MessageBoxButtons.OK, MessageBoxIcon.Error);
                }
            }
        }

        /// <summary>
        /// Clears only the measurement overlay and the timing text; the displayed binary image
        /// stays.
        /// </summary>
        private void btnClear_Click(object sender, EventArgs e)
        {
            txtExeTime.Text = "";
            axFvxDisplayEx1.ClearOverlay();

        }

        /// <summary>
        /// Opens the ROI dialog on the binary image, seeded with the current region, and keeps the
        /// returned rectangle only when both the dialog result and CheckRectangle equal 1;
        /// otherwise m_ExeRegion is left as it was.
        /// </summary>
        private void btnExeRegion_Click(object sender, EventArgs e)
        {
            int nReturnLabel = 0;
            double tmpPos;

            //実行エリア設定を表示
            axFvxROI1.SetRectangle(m_ExeRegion);
            axFvxROI1.UsePoint = false;
            axFvxROI1.MakeROIDialog(axFvxImageBin.GetOcx(), ref nReturnLabel);

            //実行領域を取得する
            if ((nReturnLabel == 1) && (axFvxROI1.CheckRectangle == 1))
            {
                axFvxROI1.GetRectangle(m_ExeRegion);

                //実行エリアの始点が左上になるよう補正する

                if (m_ExeRegion.xe < m_ExeRegion.xs)
                {
                    // Example: dragging from (300, 200) to (100, 50) returns xs 300 and xe 100,
                    // which this swap turns into xs 100 and xe 300; the y pair below becomes ys 50
                    // and ye 200.
                    tmpPos = m_ExeRegion.xs;
                    m_ExeRegion.xs = m_ExeRegion.xe;
                    m_ExeRegion.xe = tmpPos;
                }
                if (m_ExeRegion.ye < m_ExeRegion.ys)
                {
                    tmpPos = m_ExeRegion.ys;
                    m_ExeRegion.ys = m_ExeRegion.ye;
                    m_ExeRegion.ye = tmpPos;
                }
            }
        }

        /// <summary>
        /// Checks the parameters in a fixed order, stopping with a message at the first failure,
        /// copies them to the blob control, runs it on the binary image under the performance
        /// counter and opens the result form on success.
        /// </summary>
        private void btnExecute_Click(object sender, EventArgs e)
        {
            int nMinSize;
            int nMaxSize;
            int nAngle;
            int nBlobNo = 0;
            double dblExeCounter = 0;
            string strMessage;

            // The overlay is cleared before validation, so a rejected parameter also leaves the
            // display without old results.
            axFvxDisplayEx1.ClearOverlay();

            // Example: min "5" with max "245760" passes both checks; min "0" or an empty field
            // stops here; min 10 with max 10 stops at the next check, since equal values are
            // rejected.
            if (!Int32.TryParse(txtMinSize.Text, out nMinSize) || !Int32.TryParse(txtMaxSize.Text, out nMaxSize) || (nMinSize <= 0))
            {
                MessageBox.Show("最小/最大面積は 1 以上の数値を設定して下さい", "パラメータエラー", MessageBoxButtons.OK, MessageBoxIcon.Stop);
                 return;
            }

            if (nMinSize >= nMaxSize)
            {
                MessageBox.Show("最小面積値＜最大面積値となるよう設定して下さい", "パラメータエラー", MessageBoxButtons.OK, MessageBoxIcon.Stop);
                return;
            }
            axFvxBlob1.MinSize = nMinSize;
            axFvxBlob1.MaxSize = nMaxSize;

            // The KeyPress filter allows '-' at any position, so text such as "1-2" reaches here,
            // fails TryParse and gets the same message as an out-of-range value. Both ends, -180
            // and 180, are accepted.
            if ((!Int32.TryParse(txtAngle.Text, out nAngle) || (nAngle < -180) || (nAngle > 180)))
            {
                MessageBox.Show("回転角は -180～180 の範囲で設定して下さい", "パラメータエラー", MessageBoxButtons.OK, MessageBoxIcon.Stop);
                return;
            }
            axFvxBlob1.angle = nAngle;
            axFvxBlob1.Color = (COLOR_TYPE)cmbColor.SelectedIndex;

            RadioButton myRadioBtn;
            // groupBox3 also holds the order pictures, so only controls whose exact type is
            // RadioButton count; their Tag strings "0" to "7" become ARRANGE_TYPE values. Radio
            // buttons in one container exclude each other, so at most one sets Arrange, and
            // radioArrange0 starts checked.
            foreach (Control ctrl in groupBox3.Controls)
            {
                if (ctrl.GetType() == typeof(RadioButton))
                {
                    myRadioBtn = (RadioButton)ctrl;
                    if (myRadioBtn.Checked)
                    {
                        axFvxBlob1.Arrange = (ARRANGE_TYPE)Convert.ToInt32(myRadioBtn.Tag);
                    }
                }
            }

            if (chkWindTouch.Checked)
            {
                axFvxBlob1.WindowTouch = WINDOW_TOUCH_TYPE.WINDOW_TOUCH_USE;
            }
            else
            {
                axFvxBlob1.WindowTouch = WINDOW_TOUCH_TYPE.WINDOW_TOUCH_NOTUSE;
            }

            //実行範囲指定
            axFvxBlob1.SetInspectArea(m_ExeRegion);

            // The error report is read after a successful Execute as well, and only a code of 0
            // leads to the result display.
            int retCode = 0;
            try
            {
                // Only Execute is timed; the parameter setup above lies outside the counter.
                axFvxPerformanceCounter1.StartCount();
                axFvxBlob1.Execute(axFvxImageBin.GetOcx(), ref nBlobNo);
                axFvxPerformanceCounter1.StopCount(ref dblExeCounter);
                axFvxBlob1.GetErrReport(ref retCode);
            }
            catch (System.Runtime.InteropServices.COMException )
            {
                // The blob control's error code picks the message; codes not listed get the
                // generic text.
                axFvxBlob1.GetErrReport(ref retCode);
                switch (retCode)
                {
                    case 3001:
                        strMessage = "対象画像が指定されていません";
                        break;
                    case 3005:
                        strMessage = "パラメータが違います";
                        break;
                    case 3006:
                        strMessage = "引数の方が違います。";
                        break;
                    case 3007:
                        strMessage = "引数にNULLが指定されています";
                        break;
                    case 3010:
                        strMessage = "メモリの確保に失敗しました";
                        break;
                    case 3012:
                        strMessage = "ブローブが多すぎます";
                        break;
                    case 3013:
                        strMessage = "テーブルの作成に失敗しました";
                        break;
                    case 3014:
                        strMessage = "ブローブが１つもありません";
                        break;
                    default:
                        strMessage = "不明なエラー";
                        break;
                }

                MessageBox.Show(strMessage, "2値計測エラー", MessageBoxButtons.OK, MessageBoxIcon.Stop);
                return;
            }
            catch (Exception exc)
            {
                MessageBox.Show(exc.Message, "システムエラー", MessageBoxButtons.OK, MessageBoxIcon.Stop);
                return;
            }

            // "0.00ms" is a custom numeric format: the value is rounded to two decimals and the
            // letters are copied literally, so 12.345 shows as "12.35ms".
            if (retCode == 0)
            {
                //2値計測処理時間表示
                txtExeTime.Text = dblExeCounter.ToString("0.00ms");

                //結果画面表示
                frmBlobResult frmResult = new frmBlobResult();
                // The form gets one less than the count Execute returned, so 3 blobs give 2.
                frmResult.m_MaxBlobNo = nBlobNo - 1;
                frmResult.Owner = this;
                frmResult.ShowDialog();
                // A form shown with ShowDialog is not disposed when it closes, so it is disposed
                // here.
                frmResult.Dispose();
            }
        }

        /// <summary>
        /// Saves the gray image to the chosen .bmp; on failure the file control's error code is
        /// shown and nothing else changes.
        /// </summary>
        private void btnSaveImage_Click(object sender, EventArgs e)
        {
            saveFileDialog1.InitialDirectory = m_strDirectory;
            saveFileDialog1.Filter = "bitmap file(*.bmp)|*.bmp";
            saveFileDialog1.DefaultExt = "*.bmp";

            if (saveFileDialog1.ShowDialog() != DialogResult.OK)
            {
                return;
            }

            if (saveFileDialog1.FileName.Length > 0)
            {
                axFvxFileAccess1.FilePath = saveFileDialog1.FileName;
                try
                {
                    // Only the gray image is saved; after a 1-bit bitmap load it holds that bitmap.
                    axFvxFileAccess1.SaveBitmap(axFvxImageGray.GetOcx());
                }
                catch (Exception )
                {
                    int RetCode = 0;
                    //セービングに失敗
                    axFvxFileAccess1.GetErrReport(ref RetCode);
                    MessageBox.Show("保存に失敗しました。　ErrCode= " + RetCode);
                }
            }
        }

        /// <summary>
        /// Runs on every change of the threshold text, including writes made by this method and the
        /// click handlers. Example: pasting "300" clamps to 255, and writing "255" re-enters this
        /// handler, which thresholds at 255 before the outer call does the same.
        /// </summary>
        private void txtBinLevel_TextChanged(object sender, EventArgs e)
        {
            if (txtBinLevel.Text.Length != 0)
            {
                int bin_level;

                // The KeyPress filter lets only digits and backspace through, but pasted text
                // still reaches here. Text that is not a number within int range does nothing,
                // as an empty box does.
                if (!int.TryParse(txtBinLevel.Text, out bin_level))
                {
                    return;
                }

                //入力が0以下の場合は0にする
                if (bin_level < 0)
                {
                    // The KeyPress filter blocks '-', so a negative number can only arrive by
                    // pasting.
                    bin_level = 0;
                    txtBinLevel.Text = "0";
                }
                //入力が255以上の場合は255にする
                if (bin_level > 255)
                {
                    bin_level = 255;
                    txtBinLevel.Text = "255";
                }

                // Every edit re-thresholds the current gray image, including a loaded binary bitmap.
                axFvxChangeImage1.FixedLevel(axFvxImageGray.GetOcx(), axFvxImageBin.GetOcx(), bin_level);
                axFvxDisplayEx1.DrawImage(axFvxImageBin.GetOcx());
            }
        }

        private void txtBinLevel_KeyPress(object sender, KeyPressEventArgs e)
        {  //入力できる文字かどうかチェック
            if ((e.KeyChar >= '0' && e.KeyChar <= '9') || e.KeyChar == '\b'/*Backspace;バックスペース*/)
            {   //入力した文字は在りのままにしておく(表示する)
            }
            else
            {   //数字以外は表示しない
                // Setting Handled keeps the character out of the box; backspace passes, so
                // deleting still works.
                e.Handled = true;
            }

        }
        //下限面積
        private void txtMinSize_KeyPress(object sender, KeyPressEventArgs e)
        {
            //入力できる文字かどうかチェック
            if ((e.KeyChar >= '0' && e.KeyChar <= '9') || e.KeyChar == '\b'/*10キー;Backspace;バックスペース*/)
            {   //入力した文字は在りのままにしておく(表示する)
            }
            else
            {   //数字以外は表示しない
                // With no '-' allowed, a negative size can only be pasted, and btnExecute_Click
                // then rejects it through its minimum and ordering checks.
                e.Handled = true;
            }
        }

        //上限面積
        private void txtMaxSize_KeyPress(object sender, KeyPressEventArgs e)
        {
            //入力できる文字かどうかチェック
            if ((e.KeyChar >= '0' && e.KeyChar <= '9') || e.KeyChar == '\b'/*10キー;Backspace;バックスペース*/)
            {   //入力した文字は在りのままにしておく(表示する)
            }
            else
            {   //数字以外は表示しない
                // The same filter as the minimum size; a pasted value is checked only when Execute
                // runs.
                e.Handled = true;
            }
        }

        //回転角
        private void txtAngle_KeyPress(object sender, KeyPressEventArgs e)
        {
            //入力できる文字かどうかチェック
            if ((e.KeyChar >= '0' && e.KeyChar <= '9') || e.KeyChar == '-' || e.KeyChar == '\b'/*10キー;Backspace;バックスペース*/)
            {   //入力した文字は在りのままにしておく(表示する)
            }
            else
            {   //数字以外は表示しない
                // Unlike the other fields, '-' passes here so that negative angles can be typed.
                e.Handled = true;
            }
        }
    }
}
