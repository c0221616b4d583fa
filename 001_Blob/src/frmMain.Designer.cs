namespace Blob
{
    partial class frmMain
    {
        /// <summary>
        /// 必要なデザイナー変数です。
        /// </summary>
        private System.ComponentModel.IContainer components = null;

        /// <summary>
        /// 使用中のリソースをすべてクリーンアップします。
        /// </summary>
        /// <param name="disposing">マネージ リソースが破棄される場合 true、破棄されない場合は false です。</param>
        protected override void Dispose(bool disposing)
        {
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        #region Windows フォーム デザイナーで生成されたコード

        /// <summary>
        /// デザイナー サポートに必要なメソッドです。このメソッドの内容を
        /// コード エディターで変更しないでください。
        /// </summary>
        private void InitializeComponent()
        {
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(frmMain));
            this.btnGrab = new System.Windows.Forms.Button();
            this.btnLoadImage = new System.Windows.Forms.Button();
            this.groupBox1 = new System.Windows.Forms.GroupBox();
            this.txtBinLevel = new System.Windows.Forms.TextBox();
            this.label1 = new System.Windows.Forms.Label();
            this.groupBox2 = new System.Windows.Forms.GroupBox();
            this.chkWindTouch = new System.Windows.Forms.CheckBox();
            this.cmbColor = new System.Windows.Forms.ComboBox();
            this.label5 = new System.Windows.Forms.Label();
            this.groupBox3 = new System.Windows.Forms.GroupBox();
            this.pictureBox8 = new System.Windows.Forms.PictureBox();
            this.pictureBox7 = new System.Windows.Forms.PictureBox();
            this.pictureBox6 = new System.Windows.Forms.PictureBox();
            this.pictureBox5 = new System.Windows.Forms.PictureBox();
            this.pictureBox4 = new System.Windows.Forms.PictureBox();
            this.pictureBox3 = new System.Windows.Forms.PictureBox();
            this.pictureBox2 = new System.Windows.Forms.PictureBox();
            this.pictureBox1 = new System.Windows.Forms.PictureBox();
            this.radioArrange5 = new System.Windows.Forms.RadioButton();
            this.radioArrange4 = new System.Windows.Forms.RadioButton();
            this.radioArrange7 = new System.Windows.Forms.RadioButton();
            this.radioArrange6 = new System.Windows.Forms.RadioButton();
            this.radioArrange3 = new System.Windows.Forms.RadioButton();
            this.radioArrange2 = new System.Windows.Forms.RadioButton();
            this.radioArrange1 = new System.Windows.Forms.RadioButton();
            this.radioArrange0 = new System.Windows.Forms.RadioButton();
            this.txtAngle = new System.Windows.Forms.TextBox();
            this.label4 = new System.Windows.Forms.Label();
            this.txtMaxSize = new System.Windows.Forms.TextBox();
            this.label3 = new System.Windows.Forms.Label();
            this.txtMinSize = new System.Windows.Forms.TextBox();
            this.label2 = new System.Windows.Forms.Label();
            this.btnExecute = new System.Windows.Forms.Button();
            this.btnExeRegion = new System.Windows.Forms.Button();
            this.btnSaveImage = new System.Windows.Forms.Button();
            this.btnClear = new System.Windows.Forms.Button();
            this.txtExeTime = new System.Windows.Forms.TextBox();
            this.label6 = new System.Windows.Forms.Label();
            this.openFileDialog1 = new System.Windows.Forms.OpenFileDialog();
            this.saveFileDialog1 = new System.Windows.Forms.SaveFileDialog();
            this.axFvxROI1 = new AxFVXCOMROILib.AxFvxROI();
            this.axFvxBlob1 = new AxFVXCOMBLOBLib.AxFvxBlob();
            this.axFvxChangeImage1 = new AxFVXCOMCHANGEIMAGELib.AxFvxChangeImage();
            this.axFvxPerformanceCounter1 = new AxFVXCOMPERFORMANCECOUNTERLib.AxFvxPerformanceCounter();
            this.axFvxFileAccess1 = new AxFVXCOMFILEACCESSLib.AxFvxFileAccess();
            this.axFvxVideo1 = new AxFVXCOMVIDEOLib.AxFvxVideo();
            this.axFvxImageTemp = new AxFVXCOMIMAGELib.AxFvxImage();
            this.axFvxImageBin = new AxFVXCOMIMAGELib.AxFvxImage();
            this.axFvxImageGray = new AxFVXCOMIMAGELib.AxFvxImage();
            this.axFvxDisplayEx1 = new AxFVXCOMDISPLAYEXLib.AxFvxDisplayEx();
            this.groupBox1.SuspendLayout();
            this.groupBox2.SuspendLayout();
            this.groupBox3.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.pictureBox8)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.pictureBox7)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.pictureBox6)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.pictureBox5)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.pictureBox4)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.pictureBox3)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.pictureBox2)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.pictureBox1)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.axFvxROI1)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.axFvxBlob1)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.axFvxChangeImage1)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.axFvxPerformanceCounter1)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.axFvxFileAccess1)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.axFvxVideo1)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.axFvxImageTemp)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.axFvxImageBin)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.axFvxImageGray)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.axFvxDisplayEx1)).BeginInit();
            this.SuspendLayout();
            // 
            // btnGrab
            // 
            this.btnGrab.Location = new System.Drawing.Point(6, 14);
            this.btnGrab.Name = "btnGrab";
            this.btnGrab.Size = new System.Drawing.Size(111, 39);
            this.btnGrab.TabIndex = 10;
            this.btnGrab.Text = "Grab";
            this.btnGrab.UseVisualStyleBackColor = true;
            this.btnGrab.Click += new System.EventHandler(this.btnGrab_Click);
            // 
            // btnLoadImage
            // 
            this.btnLoadImage.Location = new System.Drawing.Point(123, 14);
            this.btnLoadImage.Name = "btnLoadImage";
            this.btnLoadImage.Size = new System.Drawing.Size(108, 39);
            this.btnLoadImage.TabIndex = 11;
            this.btnLoadImage.Text = "画像ファイル読込";
            this.btnLoadImage.UseVisualStyleBackColor = true;
            this.btnLoadImage.Click += new System.EventHandler(this.btnLoadImage_Click);
            // 
            // groupBox1
            // 
            this.groupBox1.Controls.Add(this.txtBinLevel);
            this.groupBox1.Controls.Add(this.label1);
            this.groupBox1.Location = new System.Drawing.Point(6, 70);
            this.groupBox1.Name = "groupBox1";
            this.groupBox1.Size = new System.Drawing.Size(225, 48);
            this.groupBox1.TabIndex = 12;
            this.groupBox1.TabStop = false;
            this.groupBox1.Text = "2値化";
            // 
            // txtBinLevel
            // 
            this.txtBinLevel.AcceptsReturn = true;
            this.txtBinLevel.Location = new System.Drawing.Point(125, 19);
            this.txtBinLevel.Name = "txtBinLevel";
            this.txtBinLevel.Size = new System.Drawing.Size(56, 19);
            this.txtBinLevel.TabIndex = 1;
            this.txtBinLevel.Text = "128";
            this.txtBinLevel.TextAlign = System.Windows.Forms.HorizontalAlignment.Right;
            this.txtBinLevel.KeyPress += new System.Windows.Forms.KeyPressEventHandler(this.txtBinLevel_KeyPress);
            this.txtBinLevel.TextChanged += new System.EventHandler(this.txtBinLevel_TextChanged);
            // 
            // label1
            // 
            this.label1.AutoSize = true;
            this.label1.Location = new System.Drawing.Point(16, 22);
            this.label1.Name = "label1";
            this.label1.Size = new System.Drawing.Size(103, 12);
            this.label1.TabIndex = 0;
            this.label1.Text = "2値化閾値(0～255)";
            // 
            // groupBox2
            // 
            this.groupBox2.Controls.Add(this.chkWindTouch);
            this.groupBox2.Controls.Add(this.cmbColor);
            this.groupBox2.Controls.Add(this.label5);
            this.groupBox2.Controls.Add(this.groupBox3);
            this.groupBox2.Controls.Add(this.txtAngle);
            this.groupBox2.Controls.Add(this.label4);
            this.groupBox2.Controls.Add(this.txtMaxSize);
            this.groupBox2.Controls.Add(this.label3);
            this.groupBox2.Controls.Add(this.txtMinSize);
            this.groupBox2.Controls.Add(this.label2);
            this.groupBox2.Location = new System.Drawing.Point(6, 130);
            this.groupBox2.Name = "groupBox2";
            this.groupBox2.Size = new System.Drawing.Size(225, 286);
            this.groupBox2.TabIndex = 13;
            this.groupBox2.TabStop = false;
            this.groupBox2.Text = "2値特徴量計測";
            // 
            // chkWindTouch
            // 
            this.chkWindTouch.AutoSize = true;
            this.chkWindTouch.Location = new System.Drawing.Point(9, 257);
            this.chkWindTouch.Name = "chkWindTouch";
            this.chkWindTouch.Size = new System.Drawing.Size(96, 16);
            this.chkWindTouch.TabIndex = 9;
            this.chkWindTouch.Text = "範囲接触許可";
            this.chkWindTouch.UseVisualStyleBackColor = true;
            // 
            // cmbColor
            // 
            this.cmbColor.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.cmbColor.FormattingEnabled = true;
            this.cmbColor.Location = new System.Drawing.Point(101, 114);
            this.cmbColor.Name = "cmbColor";
            this.cmbColor.Size = new System.Drawing.Size(93, 20);
            this.cmbColor.TabIndex = 8;
            // 
            // label5
            // 
            this.label5.AutoSize = true;
            this.label5.Location = new System.Drawing.Point(22, 117);
            this.label5.Name = "label5";
            this.label5.Size = new System.Drawing.Size(41, 12);
            this.label5.TabIndex = 7;
            this.label5.Text = "対象色";
            // 
            // groupBox3
            // 
            this.groupBox3.Controls.Add(this.pictureBox8);
            this.groupBox3.Controls.Add(this.pictureBox7);
            this.groupBox3.Controls.Add(this.pictureBox6);
            this.groupBox3.Controls.Add(this.pictureBox5);
            this.groupBox3.Controls.Add(this.pictureBox4);
            this.groupBox3.Controls.Add(this.pictureBox3);
            this.groupBox3.Controls.Add(this.pictureBox2);
            this.groupBox3.Controls.Add(this.pictureBox1);
            this.groupBox3.Controls.Add(this.radioArrange5);
            this.groupBox3.Controls.Add(this.radioArrange4);
            this.groupBox3.Controls.Add(this.radioArrange7);
            this.groupBox3.Controls.Add(this.radioArrange6);
            this.groupBox3.Controls.Add(this.radioArrange3);
            this.groupBox3.Controls.Add(this.radioArrange2);
            this.groupBox3.Controls.Add(this.radioArrange1);
            this.groupBox3.Controls.Add(this.radioArrange0);
            this.groupBox3.Location = new System.Drawing.Point(6, 140);
            this.groupBox3.Name = "groupBox3";
            this.groupBox3.Size = new System.Drawing.Size(213, 102);
            this.groupBox3.TabIndex = 6;
            this.groupBox3.TabStop = false;
            this.groupBox3.Text = "ラベリング順";
            // 
            // pictureBox8
            // 
            this.pictureBox8.Image = global::Blob.Properties.Resources.order7;
            this.pictureBox8.Location = new System.Drawing.Point(172, 69);
            this.pictureBox8.Name = "pictureBox8";
            this.pictureBox8.Size = new System.Drawing.Size(18, 16);
            this.pictureBox8.TabIndex = 15;
            this.pictureBox8.TabStop = false;
            // 
            // pictureBox7
            // 
            this.pictureBox7.Image = global::Blob.Properties.Resources.order6;
            this.pictureBox7.Location = new System.Drawing.Point(127, 69);
            this.pictureBox7.Name = "pictureBox7";
            this.pictureBox7.Size = new System.Drawing.Size(18, 16);
            this.pictureBox7.TabIndex = 14;
            this.pictureBox7.TabStop = false;
            // 
            // pictureBox6
            // 
            this.pictureBox6.Image = global::Blob.Properties.Resources.order5;
            this.pictureBox6.Location = new System.Drawing.Point(80, 69);
            this.pictureBox6.Name = "pictureBox6";
            this.pictureBox6.Size = new System.Drawing.Size(18, 16);
            this.pictureBox6.TabIndex = 13;
            this.pictureBox6.TabStop = false;
            // 
            // pictureBox5
            // 
            this.pictureBox5.Image = global::Blob.Properties.Resources.order4;
            this.pictureBox5.Location = new System.Drawing.Point(33, 69);
            this.pictureBox5.Name = "pictureBox5";
            this.pictureBox5.Size = new System.Drawing.Size(18, 16);
            this.pictureBox5.TabIndex = 12;
            this.pictureBox5.TabStop = false;
            // 
            // pictureBox4
            // 
            this.pictureBox4.Image = global::Blob.Properties.Resources.order3;
            this.pictureBox4.Location = new System.Drawing.Point(171, 27);
            this.pictureBox4.Name = "pictureBox4";
            this.pictureBox4.Size = new System.Drawing.Size(18, 16);
            this.pictureBox4.TabIndex = 11;
            this.pictureBox4.TabStop = false;
            // 
            // pictureBox3
            // 
            this.pictureBox3.Image = global::Blob.Properties.Resources.order2;
            this.pictureBox3.Location = new System.Drawing.Point(126, 27);
            this.pictureBox3.Name = "pictureBox3";
            this.pictureBox3.Size = new System.Drawing.Size(18, 16);
            this.pictureBox3.TabIndex = 10;
            this.pictureBox3.TabStop = false;
            // 
            // pictureBox2
            // 
            this.pictureBox2.Image = global::Blob.Properties.Resources.order1;
            this.pictureBox2.Location = new System.Drawing.Point(79, 27);
            this.pictureBox2.Name = "pictureBox2";
            this.pictureBox2.Size = new System.Drawing.Size(18, 16);
            this.pictureBox2.TabIndex = 9;
            this.pictureBox2.TabStop = false;
            // 
            // pictureBox1
            // 
            this.pictureBox1.Image = global::Blob.Properties.Resources.order0;
            this.pictureBox1.Location = new System.Drawing.Point(32, 27);
            this.pictureBox1.Name = "pictureBox1";
            this.pictureBox1.Size = new System.Drawing.Size(18, 16);
            this.pictureBox1.TabIndex = 8;
            this.pictureBox1.TabStop = false;
            // 
            // radioArrange5
            // 
            this.radioArrange5.AutoSize = true;
            this.radioArrange5.Location = new System.Drawing.Point(64, 72);
            this.radioArrange5.Name = "radioArrange5";
            this.radioArrange5.Size = new System.Drawing.Size(14, 13);
            this.radioArrange5.TabIndex = 5;
            this.radioArrange5.TabStop = true;
            this.radioArrange5.Tag = "5";
            this.radioArrange5.UseVisualStyleBackColor = true;
            // 
            // radioArrange4
            // 
            this.radioArrange4.AutoSize = true;
            this.radioArrange4.Location = new System.Drawing.Point(18, 72);
            this.radioArrange4.Name = "radioArrange4";
            this.radioArrange4.Size = new System.Drawing.Size(14, 13);
            this.radioArrange4.TabIndex = 4;
            this.radioArrange4.TabStop = true;
            this.radioArrange4.Tag = "4";
            this.radioArrange4.UseVisualStyleBackColor = true;
            // 
            // radioArrange7
            // 
            this.radioArrange7.AutoSize = true;
            this.radioArrange7.Location = new System.Drawing.Point(155, 72);
            this.radioArrange7.Name = "radioArrange7";
            this.radioArrange7.Size = new System.Drawing.Size(14, 13);
            this.radioArrange7.TabIndex = 7;
            this.radioArrange7.TabStop = true;
            this.radioArrange7.Tag = "7";
            this.radioArrange7.UseVisualStyleBackColor = true;
            // 
            // radioArrange6
            // 
            this.radioArrange6.AutoSize = true;
            this.radioArrange6.Location = new System.Drawing.Point(110, 72);
            this.radioArrange6.Name = "radioArrange6";
            this.radioArrange6.Size = new System.Drawing.Size(14, 13);
            this.radioArrange6.TabIndex = 6;
            this.radioArrange6.TabStop = true;
            this.radioArrange6.Tag = "6";
            this.radioArrange6.UseVisualStyleBackColor = true;
            // 
            // radioArrange3
            // 
            this.radioArrange3.AutoSize = true;
            this.radioArrange3.Location = new System.Drawing.Point(155, 30);
            this.radioArrange3.Name = "radioArrange3";
            this.radioArrange3.Size = new System.Drawing.Size(14, 13);
            this.radioArrange3.TabIndex = 3;
            this.radioArrange3.TabStop = true;
            this.radioArrange3.Tag = "3";
            this.radioArrange3.UseVisualStyleBackColor = true;
            // 
            // radioArrange2
            // 
            this.radioArrange2.AutoSize = true;
            this.radioArrange2.Location = new System.Drawing.Point(109, 30);
            this.radioArrange2.Name = "radioArrange2";
            this.radioArrange2.Size = new System.Drawing.Size(14, 13);
            this.radioArrange2.TabIndex = 2;
            this.radioArrange2.TabStop = true;
            this.radioArrange2.Tag = "2";
            this.radioArrange2.UseVisualStyleBackColor = true;
            // 
            // radioArrange1
            // 
            this.radioArrange1.AutoSize = true;
            this.radioArrange1.Location = new System.Drawing.Point(63, 30);
            this.radioArrange1.Name = "radioArrange1";
            this.radioArrange1.Size = new System.Drawing.Size(14, 13);
            this.radioArrange1.TabIndex = 1;
            this.radioArrange1.TabStop = true;
            this.radioArrange1.Tag = "1";
            this.radioArrange1.UseVisualStyleBackColor = true;
            // 
            // radioArrange0
            // 
            this.radioArrange0.AutoSize = true;
            this.radioArrange0.Checked = true;
            this.radioArrange0.Location = new System.Drawing.Point(17, 30);
            this.radioArrange0.Name = "radioArrange0";
            this.radioArrange0.Size = new System.Drawing.Size(14, 13);
            this.radioArrange0.TabIndex = 0;
            this.radioArrange0.TabStop = true;
            this.radioArrange0.Tag = "0";
            this.radioArrange0.UseVisualStyleBackColor = true;
            // 
            // txtAngle
            // 
            this.txtAngle.Location = new System.Drawing.Point(139, 86);
            this.txtAngle.Name = "txtAngle";
            this.txtAngle.Size = new System.Drawing.Size(53, 19);
            this.txtAngle.TabIndex = 5;
            this.txtAngle.Text = "0";
            this.txtAngle.TextAlign = System.Windows.Forms.HorizontalAlignment.Right;
            this.txtAngle.KeyPress += new System.Windows.Forms.KeyPressEventHandler(this.txtAngle_KeyPress);
            // 
            // label4
            // 
            this.label4.AutoSize = true;
            this.label4.Location = new System.Drawing.Point(22, 91);
            this.label4.Name = "label4";
            this.label4.Size = new System.Drawing.Size(103, 12);
            this.label4.TabIndex = 4;
            this.label4.Text = "回転角(-180～180)";
            // 
            // txtMaxSize
            // 
            this.txtMaxSize.Location = new System.Drawing.Point(102, 57);
            this.txtMaxSize.Name = "txtMaxSize";
            this.txtMaxSize.Size = new System.Drawing.Size(91, 19);
            this.txtMaxSize.TabIndex = 3;
            this.txtMaxSize.Text = "245760";
            this.txtMaxSize.TextAlign = System.Windows.Forms.HorizontalAlignment.Right;
            this.txtMaxSize.KeyPress += new System.Windows.Forms.KeyPressEventHandler(this.txtMaxSize_KeyPress);
            // 
            // label3
            // 
            this.label3.AutoSize = true;
            this.label3.Location = new System.Drawing.Point(22, 60);
            this.label3.Name = "label3";
            this.label3.Size = new System.Drawing.Size(65, 12);
            this.label3.TabIndex = 2;
            this.label3.Text = "面積上限値";
            // 
            // txtMinSize
            // 
            this.txtMinSize.AcceptsReturn = true;
            this.txtMinSize.Location = new System.Drawing.Point(102, 25);
            this.txtMinSize.Name = "txtMinSize";
            this.txtMinSize.Size = new System.Drawing.Size(92, 19);
            this.txtMinSize.TabIndex = 1;
            this.txtMinSize.Text = "5";
            this.txtMinSize.TextAlign = System.Windows.Forms.HorizontalAlignment.Right;
            this.txtMinSize.KeyPress += new System.Windows.Forms.KeyPressEventHandler(this.txtMinSize_KeyPress);
            // 
            // label2
            // 
            this.label2.AutoSize = true;
            this.label2.Location = new System.Drawing.Point(7, 32);
            this.label2.Name = "label2";
            this.label2.Size = new System.Drawing.Size(91, 12);
            this.label2.TabIndex = 0;
            this.label2.Text = "面積下限値(1～)";
            // 
            // btnExecute
            // 
            this.btnExecute.Location = new System.Drawing.Point(9, 422);
            this.btnExecute.Name = "btnExecute";
            this.btnExecute.Size = new System.Drawing.Size(222, 39);
            this.btnExecute.TabIndex = 14;
            this.btnExecute.Text = "実行";
            this.btnExecute.UseVisualStyleBackColor = true;
            this.btnExecute.Click += new System.EventHandler(this.btnExecute_Click);
            // 
            // btnExeRegion
            // 
            this.btnExeRegion.Location = new System.Drawing.Point(123, 467);
            this.btnExeRegion.Name = "btnExeRegion";
            this.btnExeRegion.Size = new System.Drawing.Size(108, 37);
            this.btnExeRegion.TabIndex = 15;
            this.btnExeRegion.Text = "処理範囲設定";
            this.btnExeRegion.UseVisualStyleBackColor = true;
            this.btnExeRegion.Click += new System.EventHandler(this.btnExeRegion_Click);
            // 
            // btnSaveImage
            // 
            this.btnSaveImage.Location = new System.Drawing.Point(9, 467);
            this.btnSaveImage.Name = "btnSaveImage";
            this.btnSaveImage.Size = new System.Drawing.Size(108, 37);
            this.btnSaveImage.TabIndex = 16;
            this.btnSaveImage.Text = "画像ファイル保存";
            this.btnSaveImage.UseVisualStyleBackColor = true;
            this.btnSaveImage.Click += new System.EventHandler(this.btnSaveImage_Click);
            // 
            // btnClear
            // 
            this.btnClear.Location = new System.Drawing.Point(123, 510);
            this.btnClear.Name = "btnClear";
            this.btnClear.Size = new System.Drawing.Size(108, 37);
            this.btnClear.TabIndex = 17;
            this.btnClear.Text = "表示クリア";
            this.btnClear.UseVisualStyleBackColor = true;
            this.btnClear.Click += new System.EventHandler(this.btnClear_Click);
            // 
            // txtExeTime
            // 
            this.txtExeTime.BackColor = System.Drawing.SystemColors.Window;
            this.txtExeTime.Location = new System.Drawing.Point(121, 565);
            this.txtExeTime.Name = "txtExeTime";
            this.txtExeTime.ReadOnly = true;
            this.txtExeTime.Size = new System.Drawing.Size(110, 19);
            this.txtExeTime.TabIndex = 18;
            this.txtExeTime.TextAlign = System.Windows.Forms.HorizontalAlignment.Right;
            // 
            // label6
            // 
            this.label6.AutoSize = true;
            this.label6.Location = new System.Drawing.Point(22, 568);
            this.label6.Name = "label6";
            this.label6.Size = new System.Drawing.Size(95, 12);
            this.label6.TabIndex = 19;
            this.label6.Text = "2値計測処理時間";
            // 
            // axFvxROI1
            // 
            this.axFvxROI1.Enabled = true;
            this.axFvxROI1.Location = new System.Drawing.Point(759, 568);
            this.axFvxROI1.Name = "axFvxROI1";
            this.axFvxROI1.OcxState = ((System.Windows.Forms.AxHost.State)(resources.GetObject("axFvxROI1.OcxState")));
            this.axFvxROI1.Size = new System.Drawing.Size(32, 32);
            this.axFvxROI1.TabIndex = 9;
            // 
            // axFvxBlob1
            // 
            this.axFvxBlob1.Enabled = true;
            this.axFvxBlob1.Location = new System.Drawing.Point(721, 568);
            this.axFvxBlob1.Name = "axFvxBlob1";
            this.axFvxBlob1.OcxState = ((System.Windows.Forms.AxHost.State)(resources.GetObject("axFvxBlob1.OcxState")));
            this.axFvxBlob1.Size = new System.Drawing.Size(32, 32);
            this.axFvxBlob1.TabIndex = 8;
            // 
            // axFvxChangeImage1
            // 
            this.axFvxChangeImage1.Enabled = true;
            this.axFvxChangeImage1.Location = new System.Drawing.Point(683, 568);
            this.axFvxChangeImage1.Name = "axFvxChangeImage1";
            this.axFvxChangeImage1.OcxState = ((System.Windows.Forms.AxHost.State)(resources.GetObject("axFvxChangeImage1.OcxState")));
            this.axFvxChangeImage1.Size = new System.Drawing.Size(32, 32);
            this.axFvxChangeImage1.TabIndex = 7;
            // 
            // axFvxPerformanceCounter1
            // 
            this.axFvxPerformanceCounter1.Enabled = true;
            this.axFvxPerformanceCounter1.Location = new System.Drawing.Point(645, 568);
            this.axFvxPerformanceCounter1.Name = "axFvxPerformanceCounter1";
            this.axFvxPerformanceCounter1.OcxState = ((System.Windows.Forms.AxHost.State)(resources.GetObject("axFvxPerformanceCounter1.OcxState")));
            this.axFvxPerformanceCounter1.Size = new System.Drawing.Size(32, 32);
            this.axFvxPerformanceCounter1.TabIndex = 6;
            // 
            // axFvxFileAccess1
            // 
            this.axFvxFileAccess1.Enabled = true;
            this.axFvxFileAccess1.Location = new System.Drawing.Point(607, 568);
            this.axFvxFileAccess1.Name = "axFvxFileAccess1";
            this.axFvxFileAccess1.OcxState = ((System.Windows.Forms.AxHost.State)(resources.GetObject("axFvxFileAccess1.OcxState")));
            this.axFvxFileAccess1.Size = new System.Drawing.Size(32, 32);
            this.axFvxFileAccess1.TabIndex = 5;
            // 
            // axFvxVideo1
            // 
            this.axFvxVideo1.Enabled = true;
            this.axFvxVideo1.Location = new System.Drawing.Point(569, 568);
            this.axFvxVideo1.Name = "axFvxVideo1";
            this.axFvxVideo1.OcxState = ((System.Windows.Forms.AxHost.State)(resources.GetObject("axFvxVideo1.OcxState")));
            this.axFvxVideo1.Size = new System.Drawing.Size(32, 32);
            this.axFvxVideo1.TabIndex = 4;
            // 
            // axFvxImageTemp
            // 
            this.axFvxImageTemp.Enabled = true;
            this.axFvxImageTemp.Location = new System.Drawing.Point(531, 568);
            this.axFvxImageTemp.Name = "axFvxImageTemp";
            this.axFvxImageTemp.OcxState = ((System.Windows.Forms.AxHost.State)(resources.GetObject("axFvxImageTemp.OcxState")));
            this.axFvxImageTemp.Size = new System.Drawing.Size(32, 32);
            this.axFvxImageTemp.TabIndex = 3;
            // 
            // axFvxImageBin
            // 
            this.axFvxImageBin.Enabled = true;
            this.axFvxImageBin.Location = new System.Drawing.Point(493, 568);
            this.axFvxImageBin.Name = "axFvxImageBin";
            this.axFvxImageBin.OcxState = ((System.Windows.Forms.AxHost.State)(resources.GetObject("axFvxImageBin.OcxState")));
            this.axFvxImageBin.Size = new System.Drawing.Size(32, 32);
            this.axFvxImageBin.TabIndex = 2;
            // 
            // axFvxImageGray
            // 
            this.axFvxImageGray.Enabled = true;
            this.axFvxImageGray.Location = new System.Drawing.Point(455, 568);
            this.axFvxImageGray.Name = "axFvxImageGray";
            this.axFvxImageGray.OcxState = ((System.Windows.Forms.AxHost.State)(resources.GetObject("axFvxImageGray.OcxState")));
            this.axFvxImageGray.Size = new System.Drawing.Size(32, 32);
            this.axFvxImageGray.TabIndex = 1;
            // 
            // axFvxDisplayEx1
            // 
            this.axFvxDisplayEx1.Anchor = ((System.Windows.Forms.AnchorStyles)((((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom) 
            | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
            this.axFvxDisplayEx1.Enabled = true;
            this.axFvxDisplayEx1.Location = new System.Drawing.Point(239, 14);
            this.axFvxDisplayEx1.Name = "axFvxDisplayEx1";
            this.axFvxDisplayEx1.OcxState = ((System.Windows.Forms.AxHost.State)(resources.GetObject("axFvxDisplayEx1.OcxState")));
            this.axFvxDisplayEx1.Size = new System.Drawing.Size(552, 545);
            this.axFvxDisplayEx1.TabIndex = 0;
            // 
            // frmMain
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 12F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.ClientSize = new System.Drawing.Size(803, 607);
            this.Controls.Add(this.label6);
            this.Controls.Add(this.txtExeTime);
            this.Controls.Add(this.btnClear);
            this.Controls.Add(this.btnSaveImage);
            this.Controls.Add(this.btnExeRegion);
            this.Controls.Add(this.btnExecute);
            this.Controls.Add(this.groupBox2);
            this.Controls.Add(this.groupBox1);
            this.Controls.Add(this.btnLoadImage);
            this.Controls.Add(this.btnGrab);
            this.Controls.Add(this.axFvxROI1);
            this.Controls.Add(this.axFvxBlob1);
            this.Controls.Add(this.axFvxChangeImage1);
            this.Controls.Add(this.axFvxPerformanceCounter1);
            this.Controls.Add(this.axFvxFileAccess1);
            this.Controls.Add(this.axFvxVideo1);
            this.Controls.Add(this.axFvxImageTemp);
            this.Controls.Add(this.axFvxImageBin);
            this.Controls.Add(this.axFvxImageGray);
            this.Controls.Add(this.axFvxDisplayEx1);
            this.Name = "frmMain";
            this.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen;
            this.Text = "FVXSample - 2値計測";
            this.FormClosed += new System.Windows.Forms.FormClosedEventHandler(this.frmMain_FormClosed);
            this.Load += new System.EventHandler(this.frmMain_Load);
            this.groupBox1.ResumeLayout(false);
            this.groupBox1.PerformLayout();
            this.groupBox2.ResumeLayout(false);
            this.groupBox2.PerformLayout();
            this.groupBox3.ResumeLayout(false);
            this.groupBox3.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.pictureBox8)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.pictureBox7)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.pictureBox6)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.pictureBox5)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.pictureBox4)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.pictureBox3)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.pictureBox2)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.pictureBox1)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.axFvxROI1)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.axFvxBlob1)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.axFvxChangeImage1)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.axFvxPerformanceCounter1)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.axFvxFileAccess1)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.axFvxVideo1)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.axFvxImageTemp)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.axFvxImageBin)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.axFvxImageGray)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.axFvxDisplayEx1)).EndInit();
            this.ResumeLayout(false);
            this.PerformLayout();

        }
        #endregion


        private AxFVXCOMIMAGELib.AxFvxImage axFvxImageGray;
        private AxFVXCOMIMAGELib.AxFvxImage axFvxImageBin;
        private AxFVXCOMIMAGELib.AxFvxImage axFvxImageTemp;
        private AxFVXCOMVIDEOLib.AxFvxVideo axFvxVideo1;
        private AxFVXCOMFILEACCESSLib.AxFvxFileAccess axFvxFileAccess1;
        private AxFVXCOMPERFORMANCECOUNTERLib.AxFvxPerformanceCounter axFvxPerformanceCounter1;
        private AxFVXCOMCHANGEIMAGELib.AxFvxChangeImage axFvxChangeImage1;
        private AxFVXCOMROILib.AxFvxROI axFvxROI1;
        private System.Windows.Forms.Button btnGrab;
        private System.Windows.Forms.Button btnLoadImage;
        private System.Windows.Forms.GroupBox groupBox1;
        private System.Windows.Forms.TextBox txtBinLevel;
        private System.Windows.Forms.Label label1;
        private System.Windows.Forms.GroupBox groupBox2;
        private System.Windows.Forms.Label label2;
        private System.Windows.Forms.TextBox txtMinSize;
        private System.Windows.Forms.TextBox txtMaxSize;
        private System.Windows.Forms.Label label3;
        private System.Windows.Forms.ComboBox cmbColor;
        private System.Windows.Forms.Label label5;
        private System.Windows.Forms.GroupBox groupBox3;
        private System.Windows.Forms.TextBox txtAngle;
        private System.Windows.Forms.Label label4;
        private System.Windows.Forms.RadioButton radioArrange5;
        private System.Windows.Forms.RadioButton radioArrange4;
        private System.Windows.Forms.RadioButton radioArrange7;
        private System.Windows.Forms.RadioButton radioArrange6;
        private System.Windows.Forms.RadioButton radioArrange3;
        private System.Windows.Forms.RadioButton radioArrange2;
        private System.Windows.Forms.RadioButton radioArrange1;
        private System.Windows.Forms.RadioButton radioArrange0;
        private System.Windows.Forms.PictureBox pictureBox1;
        private System.Windows.Forms.PictureBox pictureBox2;
        private System.Windows.Forms.PictureBox pictureBox3;
        private System.Windows.Forms.PictureBox pictureBox4;
        private System.Windows.Forms.PictureBox pictureBox5;
        private System.Windows.Forms.PictureBox pictureBox6;
        private System.Windows.Forms.PictureBox pictureBox7;
        private System.Windows.Forms.PictureBox pictureBox8;
        private System.Windows.Forms.CheckBox chkWindTouch;
        private System.Windows.Forms.Button btnExecute;
        public AxFVXCOMBLOBLib.AxFvxBlob axFvxBlob1;
        private System.Windows.Forms.Button btnExeRegion;
        private System.Windows.Forms.Button btnSaveImage;
        private System.Windows.Forms.Button btnClear;
        private System.Windows.Forms.TextBox txtExeTime;
        private System.Windows.Forms.Label label6;
        private System.Windows.Forms.OpenFileDialog openFileDialog1;
        private System.Windows.Forms.SaveFileDialog saveFileDialog1;
        public AxFVXCOMDISPLAYEXLib.AxFvxDisplayEx axFvxDisplayEx1;
    }
}
