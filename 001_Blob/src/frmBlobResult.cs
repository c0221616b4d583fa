/*
 * Shows blob-analysis results from the owning frmMain's blob tool, both as text and as overlays on
 * the owner's display. On load it shows all blobs, each labelled with its index. Next and Back
 * step m_BlobNo through single blobs, and -1 stands for the all-blobs view. For one blob, DrawOne
 * lists its measurements and draws its equivalent ellipse, both axis lines and the blob itself.
 * Every draw first clears the owner's overlay.
 */
using System;
using System.Drawing;
using System.ComponentModel;
using System.Windows.Forms;

namespace Blob
{
	public class frmBlobResult : System.Windows.Forms.Form
	{
		/// <summary>
		/// Highest valid blob index, not a count. For example, 4 means five blobs, 0 to 4, and -1
		/// means there are none.
		/// </summary>
		public int m_MaxBlobNo;
		/// <summary>
		/// Index of the blob on show; -1 is the all-blobs view the form opens in.
		/// </summary>
		public int m_BlobNo = -1;
		/// <summary>
		/// Taken from Owner on load; all drawing uses its controls, so the form must be shown with
		/// a frmMain owner or the cast fails.
		/// </summary>
		public frmMain m_owner;
		/// <summary>
		/// Turns the ellipse angle from degrees into the radians Math.Sin and Math.Cos expect.
		/// </summary>
		private const double PI = 3.14159265358979;

		private System.ComponentModel.IContainer components;
		private System.Windows.Forms.TextBox txtBlobNo;
		private System.Windows.Forms.Label label1;
		private System.Windows.Forms.TextBox txtResult;
		private System.Windows.Forms.Button btnExitform;
		private System.Windows.Forms.Button btnBack;
		private System.Windows.Forms.Button btnNext;
		
		public frmBlobResult()
		{
			InitializeComponent();
		}

		// フォームのロード
		private void frmBlobResult_Load(object sender, System.EventArgs e)
		{
			// A null Owner leaves m_owner null, and DrawAll then throws on its first use.
			m_owner = (frmMain)(this.Owner);
			DrawAll();
		}
		
		// 全成分表示
		private void DrawAll()
		{
		    FVDATASLib.FvBlobResultGroup FvResultGroup = new FVDATASLib.FvBlobResultGroup();
		    FVDATASLib.FvPoint AtPoint = new FVDATASLib.FvPoint();

			// テキスト初期化
			txtBlobNo.Text = "ALL";
			// The count is the highest index plus one, so m_MaxBlobNo 4 prints 5.
			txtResult.Text = String.Format("全ブローブ数： {0:0}", m_MaxBlobNo+1);

			// 画面初期化
			m_owner.axFvxDisplayEx1.ClearOverlay(-1);
			// 画面の再描画
			m_owner.axFvxDisplayEx1.ClearOverlay(-1);

			// 領域の表示
			m_owner.axFvxDisplayEx1.PenColor = Color.GreenYellow;
			// The execution region is drawn before the blobs, so the blobs appear over it.
			m_owner.axFvxDisplayEx1.DrawData(0, m_owner.m_ExeRegion);

			// 設定
			m_owner.axFvxDisplayEx1.PenColor = Color.Blue;
            // Blue is for blob shapes and red is for the index labels drawn below.
            m_owner.axFvxDisplayEx1.FontColor = Color.Red;

			// ブローブの描画
			m_owner.axFvxBlob1.GetResult(0, FvResultGroup);

			// The whole group is drawn in one call; only the labels need the per-blob loop.
			m_owner.axFvxDisplayEx1.DrawData(0, FvResultGroup);

			// The bound is inclusive, so index m_MaxBlobNo gets a label, and -1 draws none. Each
			// label sits at its blob's centroid, read through the IFvBlobResultGroup4 interface.
			for(int i=0; i<=m_MaxBlobNo; i++) 
			{
                AtPoint.x = ((FVDATASLib.IFvBlobResultGroup4)FvResultGroup).Item4(i).center_x;
                AtPoint.y = ((FVDATASLib.IFvBlobResultGroup4)FvResultGroup).Item4(i).center_y;
                m_owner.axFvxDisplayEx1.DrawText(0, AtPoint, i.ToString());
			}
		}

		// 終了ボタン
		private void btnExitform_Click(object sender, System.EventArgs e)
		{
			this.Close();
		}

		// NEXTボタン
		private void btnNext_Click(object sender, System.EventArgs e)
		{
            // ブローブ数がない場合全成分表示
			if(m_MaxBlobNo == -1) 
			{
				// With no blobs, Next just redraws the all-blobs view and never moves the index.
				DrawAll();
				return;
			}

			m_BlobNo = m_BlobNo + 1;
			
			// Clamped at the last index, so pressing Next again redraws the same blob.
			if(m_BlobNo > m_MaxBlobNo)
			{
				m_BlobNo = m_MaxBlobNo;
			}
			DrawOne(m_BlobNo);
		}
		
		// 指定成分表示
		private void DrawOne(int Num)
		{
		    FVDATASLib.FvBlobResult BlobResult = new FVDATASLib.FvBlobResult();
		    FVDATASLib.FvLine       MyLine;
		    FVDATASLib.FvEllipse    MyEllipse;

			// テキスト表示
			txtBlobNo.Text = Num.ToString();

			// 値の取得
			m_owner.axFvxDisplayEx1.ClearOverlay(-1);
            // The result is fetched fresh from the blob tool on every call, nothing is cached.
            m_owner.axFvxBlob1.GetResult(Num, BlobResult);

			// 各値表示
            txtResult.Text = String.Format("穴を含まない面積 : {0:0}\r\n" +
				                           "穴数 : {1:0}\r\n" +
				                           "周囲長 : {2:0}\r\n" +
				                           "等価楕円主軸長 : {3:0.00}\r\n" +
				                           "等価楕円副軸長 : {4:0.00}\r\n" +
				                           "等価楕円傾斜角 : {5:0.00}\r\n" +
				                           "重心座標 : ( {6:0.00} , {7:0.00} )\r\n" +
				                           "X最小値 : {8:0}\r\n" +
				                           "X最大値 : {9:0}\r\n" +
				                           "Y最小値 : {10:0}\r\n" +
				                           "Y最大値 : {11:0}\r\n" +
				                           "穴を含めた面積 : {12:0}\r\n" +
				                           "外接長方形　左上 : ( {13:0.00} , {14:0.00} )\r\n" +
				                           "外接長方形　右上 : ( {15:0.00} , {16:0.00} )\r\n" +
				                           "外接長方形　左下 : ( {17:0.00} , {18:0.00} )\r\n" +
				                           "外接長方形　右下 : ( {19:0.00} , {20:0.00} )\r\n",
				                            BlobResult.area,
				                            BlobResult.hole_num,
				                            BlobResult.perim,
				                            BlobResult.ellipse_long,
				                            BlobResult.ellipse_short,
				                            BlobResult.ellipse_angle,
				                            BlobResult.center_x,
				                            BlobResult.center_y,
				                            BlobResult.x_min,
				                            BlobResult.x_max,
				                            BlobResult.y_min,
				                            BlobResult.y_max,
				                            BlobResult.total_area,
				                            BlobResult.bounding_top_x,
				                            BlobResult.bounding_top_y,
				                            BlobResult.bounding_right_x,
				                            BlobResult.bounding_right_y,
				                            BlobResult.bounding_left_x,
				                            BlobResult.bounding_left_y,
				                            BlobResult.bounding_bottom_x,
				                            BlobResult.bounding_bottom_y);

			// 楕円の表示
			MyEllipse = new FVDATASLib.FvEllipse();

			// The angle is passed in degrees as stored; the long axis goes to axis_x.
			MyEllipse.angle  = BlobResult.ellipse_angle;
			MyEllipse.axis_x = BlobResult.ellipse_long;
			MyEllipse.axis_y = BlobResult.ellipse_short;
			MyEllipse.x      = BlobResult.center_x;
			MyEllipse.y      = BlobResult.center_y;
			m_owner.axFvxDisplayEx1.DrawData(0, MyEllipse);		

			// 楕円主軸長、傾斜角の中心線
			MyLine = new FVDATASLib.FvLine();

			// Builds a*x + b*y + c = 0 through the centroid in the ellipse direction. At angle 0
			// this gives a=0, b=1, c=-center_y, the horizontal line y = center_y.
			double Angle = BlobResult.ellipse_angle * PI / 180.0;
			MyLine.a = -Math.Sin(Angle);
			MyLine.b =  Math.Cos(Angle);
			MyLine.c =  BlobResult.center_x * Math.Sin(Angle) - BlobResult.center_y * Math.Cos(Angle);
			m_owner.axFvxDisplayEx1.DrawData(0, MyLine);		

			// 楕円副軸長の中心線
			Angle = (BlobResult.ellipse_angle + 90) * PI / 180.0;
			// The same line object is reused, turned 90 degrees. At angle 0 this gives a=-1, b=0,
			// c=center_x, the vertical line x = center_x.
			MyLine.a = -Math.Sin(Angle);
			MyLine.b =  Math.Cos(Angle);
			MyLine.c =  BlobResult.center_x * Math.Sin(Angle) - BlobResult.center_y * Math.Cos(Angle);
			m_owner.axFvxDisplayEx1.DrawData(0, MyLine);		

			// ブローブの表示
			m_owner.axFvxDisplayEx1.DrawData(0, BlobResult);
		}

		// BACKボタン
		private void btnBack_Click(object sender, System.EventArgs e)
		{
			m_BlobNo = m_BlobNo - 1;

			// Back stops at -1, so stepping back from blob 0 returns to the all-blobs view.
			if(m_BlobNo < -1)
			{
				m_BlobNo = -1;
			}
            if (m_BlobNo == -1)
            {
                DrawAll();
                return;
            }
            
			DrawOne(m_BlobNo);
		}
		
        protected override void Dispose( bool disposing )
		{
			if( disposing )
			{
				if( components != null )
					components.Dispose();
			}
			base.Dispose( disposing );
		}

		/// <summary>
		/// Wires the three buttons and the Load event that draws the first view; the form opens at
		/// a fixed screen point.
		/// </summary>
		private void InitializeComponent()
		{
			this.txtBlobNo = new System.Windows.Forms.TextBox();
			this.label1 = new System.Windows.Forms.Label();
			this.txtResult = new System.Windows.Forms.TextBox();
			this.btnExitform = new System.Windows.Forms.Button();
			this.btnBack = new System.Windows.Forms.Button();
			this.btnNext = new System.Windows.Forms.Button();
			this.SuspendLayout();
			// 
			// txtBlobNo
			// 
			this.txtBlobNo.BackColor = System.Drawing.Color.WhiteSmoke;
			this.txtBlobNo.Location = new System.Drawing.Point(121, 10);
			this.txtBlobNo.Name = "txtBlobNo";
			this.txtBlobNo.ReadOnly = true;
			this.txtBlobNo.Size = new System.Drawing.Size(72, 19);
			this.txtBlobNo.TabIndex = 0;
			this.txtBlobNo.TextAlign = System.Windows.Forms.HorizontalAlignment.Right;
			// 
			// label1
			// 
			this.label1.AutoSize = true;
			this.label1.Location = new System.Drawing.Point(56, 13);
			this.label1.Name = "label1";
			this.label1.Size = new System.Drawing.Size(59, 12);
			this.label1.TabIndex = 1;
			this.label1.Text = "BLOB番号";
			// 
			// txtResult
			// 
			this.txtResult.BackColor = System.Drawing.Color.WhiteSmoke;
			this.txtResult.Location = new System.Drawing.Point(13, 40);
			this.txtResult.Multiline = true;
			this.txtResult.Name = "txtResult";
			this.txtResult.ReadOnly = true;
			this.txtResult.Size = new System.Drawing.Size(275, 343);
			this.txtResult.TabIndex = 2;
			// 
			// btnExitform
			// 
			this.btnExitform.Location = new System.Drawing.Point(13, 390);
			this.btnExitform.Name = "btnExitform";
			this.btnExitform.Size = new System.Drawing.Size(91, 32);
			this.btnExitform.TabIndex = 3;
			this.btnExitform.Text = "終了";
			this.btnExitform.UseVisualStyleBackColor = true;
			this.btnExitform.Click += new System.EventHandler(this.btnExitform_Click);
			// 
			// btnBack
			// 
			this.btnBack.Location = new System.Drawing.Point(152, 390);
			this.btnBack.Name = "btnBack";
			this.btnBack.Size = new System.Drawing.Size(65, 32);
			this.btnBack.TabIndex = 4;
			this.btnBack.Text = "← back";
			this.btnBack.UseVisualStyleBackColor = true;
			this.btnBack.Click += new System.EventHandler(this.btnBack_Click);
			// 
			// btnNext
			// 
			this.btnNext.Location = new System.Drawing.Point(223, 390);
			this.btnNext.Name = "btnNext";
			this.btnNext.Size = new System.Drawing.Size(65, 32);
			this.btnNext.TabIndex = 5;
			this.btnNext.Text = "next →";
			this.btnNext.UseVisualStyleBackColor = true;
			this.btnNext.Click += new System.EventHandler(this.btnNext_Click);
			// 
			// frmBlobResult
			// 
			this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 12F);
			this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
			this.ClientSize = new System.Drawing.Size(300, 429);
			this.Controls.Add(this.btnNext);
			this.Controls.Add(this.btnBack);
			this.Controls.Add(this.btnExitform);
			this.Controls.Add(this.txtResult);
			this.Controls.Add(this.label1);
			this.Controls.Add(this.txtBlobNo);
			this.Location = new System.Drawing.Point(150, 150);
			this.Name = "frmBlobResult";
			this.StartPosition = System.Windows.Forms.FormStartPosition.Manual;
			this.Text = "結果";
			this.Load += new System.EventHandler(this.frmBlobResult_Load);
			this.ResumeLayout(false);
			this.PerformLayout();

		}
	}
}
