<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMain
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog
        Me.btnClear = New System.Windows.Forms.Button
        Me.btnExeRegion = New System.Windows.Forms.Button
        Me.btnExecute = New System.Windows.Forms.Button
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.chkWndTouch = New System.Windows.Forms.CheckBox
        Me.gbxArrange = New System.Windows.Forms.GroupBox
        Me.PictureBox8 = New System.Windows.Forms.PictureBox
        Me.PictureBox7 = New System.Windows.Forms.PictureBox
        Me.PictureBox6 = New System.Windows.Forms.PictureBox
        Me.PictureBox5 = New System.Windows.Forms.PictureBox
        Me.PictureBox4 = New System.Windows.Forms.PictureBox
        Me.PictureBox3 = New System.Windows.Forms.PictureBox
        Me.PictureBox2 = New System.Windows.Forms.PictureBox
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.rbtArrange7 = New System.Windows.Forms.RadioButton
        Me.rbtArrange3 = New System.Windows.Forms.RadioButton
        Me.rbtArrange6 = New System.Windows.Forms.RadioButton
        Me.rbtArrange2 = New System.Windows.Forms.RadioButton
        Me.rbtArrange5 = New System.Windows.Forms.RadioButton
        Me.rbtArrange4 = New System.Windows.Forms.RadioButton
        Me.rbtArrange1 = New System.Windows.Forms.RadioButton
        Me.rbtArrange0 = New System.Windows.Forms.RadioButton
        Me.cmbColor = New System.Windows.Forms.ComboBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.txtAngle = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.txtMaxSize = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.txtMinSize = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.trbBinarize = New System.Windows.Forms.TrackBar
        Me.txtBinLevel = New System.Windows.Forms.TextBox
        Me.btnLoadImage = New System.Windows.Forms.Button
        Me.btnGrab = New System.Windows.Forms.Button
        Me.btnSaveImage = New System.Windows.Forms.Button
        Me.Label6 = New System.Windows.Forms.Label
        Me.txtExeTime = New System.Windows.Forms.TextBox
        Me.AxFvxROI1 = New AxFVXCOMROILib.AxFvxROI
        Me.AxFvxVideo1 = New AxFVXCOMVIDEOLib.AxFvxVideo
        Me.AxFvxPerformanceCounter1 = New AxFVXCOMPERFORMANCECOUNTERLib.AxFvxPerformanceCounter
        Me.AxFvxBlob1 = New AxFVXCOMBLOBLib.AxFvxBlob
        Me.AxFvxChangeImage1 = New AxFVXCOMCHANGEIMAGELib.AxFvxChangeImage
        Me.AxFvxImageGray = New AxFVXCOMIMAGELib.AxFvxImage
        Me.AxFvxImageTemp = New AxFVXCOMIMAGELib.AxFvxImage
        Me.AxFvxImageBin = New AxFVXCOMIMAGELib.AxFvxImage
        Me.AxFvxFileAccess1 = New AxFVXCOMFILEACCESSLib.AxFvxFileAccess
        Me.AxFvxDisplayEx1 = New AxFVXCOMDISPLAYEXLib.AxFvxDisplayEx
        Me.GroupBox2.SuspendLayout()
        Me.gbxArrange.SuspendLayout()
        CType(Me.PictureBox8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        CType(Me.trbBinarize, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AxFvxROI1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AxFvxVideo1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AxFvxPerformanceCounter1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AxFvxBlob1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AxFvxChangeImage1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AxFvxImageGray, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AxFvxImageTemp, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AxFvxImageBin, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AxFvxFileAccess1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AxFvxDisplayEx1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btnClear
        '
        Me.btnClear.Location = New System.Drawing.Point(13, 409)
        Me.btnClear.Name = "btnClear"
        Me.btnClear.Size = New System.Drawing.Size(101, 36)
        Me.btnClear.TabIndex = 10
        Me.btnClear.Text = "クリア"
        Me.btnClear.UseVisualStyleBackColor = True
        '
        'btnExeRegion
        '
        Me.btnExeRegion.Location = New System.Drawing.Point(120, 409)
        Me.btnExeRegion.Name = "btnExeRegion"
        Me.btnExeRegion.Size = New System.Drawing.Size(101, 36)
        Me.btnExeRegion.TabIndex = 11
        Me.btnExeRegion.Text = "処理範囲設定"
        Me.btnExeRegion.UseVisualStyleBackColor = True
        '
        'btnExecute
        '
        Me.btnExecute.Location = New System.Drawing.Point(12, 368)
        Me.btnExecute.Name = "btnExecute"
        Me.btnExecute.Size = New System.Drawing.Size(210, 35)
        Me.btnExecute.TabIndex = 17
        Me.btnExecute.Text = "実行"
        Me.btnExecute.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.chkWndTouch)
        Me.GroupBox2.Controls.Add(Me.gbxArrange)
        Me.GroupBox2.Controls.Add(Me.cmbColor)
        Me.GroupBox2.Controls.Add(Me.Label5)
        Me.GroupBox2.Controls.Add(Me.txtAngle)
        Me.GroupBox2.Controls.Add(Me.Label4)
        Me.GroupBox2.Controls.Add(Me.txtMaxSize)
        Me.GroupBox2.Controls.Add(Me.Label3)
        Me.GroupBox2.Controls.Add(Me.txtMinSize)
        Me.GroupBox2.Controls.Add(Me.Label2)
        Me.GroupBox2.Location = New System.Drawing.Point(12, 113)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(210, 249)
        Me.GroupBox2.TabIndex = 16
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "2値特徴量計測"
        '
        'chkWndTouch
        '
        Me.chkWndTouch.AutoSize = True
        Me.chkWndTouch.Location = New System.Drawing.Point(10, 226)
        Me.chkWndTouch.Name = "chkWndTouch"
        Me.chkWndTouch.Size = New System.Drawing.Size(96, 16)
        Me.chkWndTouch.TabIndex = 9
        Me.chkWndTouch.Text = "範囲接触許可"
        Me.chkWndTouch.UseVisualStyleBackColor = True
        '
        'gbxArrange
        '
        Me.gbxArrange.Controls.Add(Me.PictureBox8)
        Me.gbxArrange.Controls.Add(Me.PictureBox7)
        Me.gbxArrange.Controls.Add(Me.PictureBox6)
        Me.gbxArrange.Controls.Add(Me.PictureBox5)
        Me.gbxArrange.Controls.Add(Me.PictureBox4)
        Me.gbxArrange.Controls.Add(Me.PictureBox3)
        Me.gbxArrange.Controls.Add(Me.PictureBox2)
        Me.gbxArrange.Controls.Add(Me.PictureBox1)
        Me.gbxArrange.Controls.Add(Me.rbtArrange7)
        Me.gbxArrange.Controls.Add(Me.rbtArrange3)
        Me.gbxArrange.Controls.Add(Me.rbtArrange6)
        Me.gbxArrange.Controls.Add(Me.rbtArrange2)
        Me.gbxArrange.Controls.Add(Me.rbtArrange5)
        Me.gbxArrange.Controls.Add(Me.rbtArrange4)
        Me.gbxArrange.Controls.Add(Me.rbtArrange1)
        Me.gbxArrange.Controls.Add(Me.rbtArrange0)
        Me.gbxArrange.Location = New System.Drawing.Point(4, 128)
        Me.gbxArrange.Name = "gbxArrange"
        Me.gbxArrange.Size = New System.Drawing.Size(200, 83)
        Me.gbxArrange.TabIndex = 8
        Me.gbxArrange.TabStop = False
        Me.gbxArrange.Text = "ラベリング"
        '
        'PictureBox8
        '
        Me.PictureBox8.Image = CType(resources.GetObject("PictureBox8.Image"), System.Drawing.Image)
        Me.PictureBox8.Location = New System.Drawing.Point(171, 53)
        Me.PictureBox8.Name = "PictureBox8"
        Me.PictureBox8.Size = New System.Drawing.Size(23, 22)
        Me.PictureBox8.TabIndex = 21
        Me.PictureBox8.TabStop = False
        '
        'PictureBox7
        '
        Me.PictureBox7.Image = CType(resources.GetObject("PictureBox7.Image"), System.Drawing.Image)
        Me.PictureBox7.Location = New System.Drawing.Point(120, 53)
        Me.PictureBox7.Name = "PictureBox7"
        Me.PictureBox7.Size = New System.Drawing.Size(23, 22)
        Me.PictureBox7.TabIndex = 26
        Me.PictureBox7.TabStop = False
        '
        'PictureBox6
        '
        Me.PictureBox6.Image = CType(resources.GetObject("PictureBox6.Image"), System.Drawing.Image)
        Me.PictureBox6.Location = New System.Drawing.Point(74, 53)
        Me.PictureBox6.Name = "PictureBox6"
        Me.PictureBox6.Size = New System.Drawing.Size(23, 22)
        Me.PictureBox6.TabIndex = 25
        Me.PictureBox6.TabStop = False
        '
        'PictureBox5
        '
        Me.PictureBox5.Image = CType(resources.GetObject("PictureBox5.Image"), System.Drawing.Image)
        Me.PictureBox5.Location = New System.Drawing.Point(25, 53)
        Me.PictureBox5.Name = "PictureBox5"
        Me.PictureBox5.Size = New System.Drawing.Size(23, 22)
        Me.PictureBox5.TabIndex = 24
        Me.PictureBox5.TabStop = False
        '
        'PictureBox4
        '
        Me.PictureBox4.Image = CType(resources.GetObject("PictureBox4.Image"), System.Drawing.Image)
        Me.PictureBox4.Location = New System.Drawing.Point(171, 18)
        Me.PictureBox4.Name = "PictureBox4"
        Me.PictureBox4.Size = New System.Drawing.Size(23, 22)
        Me.PictureBox4.TabIndex = 23
        Me.PictureBox4.TabStop = False
        '
        'PictureBox3
        '
        Me.PictureBox3.Image = CType(resources.GetObject("PictureBox3.Image"), System.Drawing.Image)
        Me.PictureBox3.Location = New System.Drawing.Point(120, 18)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(23, 22)
        Me.PictureBox3.TabIndex = 22
        Me.PictureBox3.TabStop = False
        '
        'PictureBox2
        '
        Me.PictureBox2.Image = CType(resources.GetObject("PictureBox2.Image"), System.Drawing.Image)
        Me.PictureBox2.Location = New System.Drawing.Point(74, 18)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(23, 22)
        Me.PictureBox2.TabIndex = 21
        Me.PictureBox2.TabStop = False
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(25, 18)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(23, 22)
        Me.PictureBox1.TabIndex = 20
        Me.PictureBox1.TabStop = False
        '
        'rbtArrange7
        '
        Me.rbtArrange7.AutoSize = True
        Me.rbtArrange7.Location = New System.Drawing.Point(152, 53)
        Me.rbtArrange7.Name = "rbtArrange7"
        Me.rbtArrange7.Size = New System.Drawing.Size(14, 13)
        Me.rbtArrange7.TabIndex = 19
        Me.rbtArrange7.TabStop = True
        Me.rbtArrange7.UseVisualStyleBackColor = True
        '
        'rbtArrange3
        '
        Me.rbtArrange3.AutoSize = True
        Me.rbtArrange3.Location = New System.Drawing.Point(152, 18)
        Me.rbtArrange3.Name = "rbtArrange3"
        Me.rbtArrange3.Size = New System.Drawing.Size(14, 13)
        Me.rbtArrange3.TabIndex = 3
        Me.rbtArrange3.TabStop = True
        Me.rbtArrange3.UseVisualStyleBackColor = True
        '
        'rbtArrange6
        '
        Me.rbtArrange6.AutoSize = True
        Me.rbtArrange6.Location = New System.Drawing.Point(104, 53)
        Me.rbtArrange6.Name = "rbtArrange6"
        Me.rbtArrange6.Size = New System.Drawing.Size(14, 13)
        Me.rbtArrange6.TabIndex = 18
        Me.rbtArrange6.TabStop = True
        Me.rbtArrange6.UseVisualStyleBackColor = True
        '
        'rbtArrange2
        '
        Me.rbtArrange2.AutoSize = True
        Me.rbtArrange2.Location = New System.Drawing.Point(104, 18)
        Me.rbtArrange2.Name = "rbtArrange2"
        Me.rbtArrange2.Size = New System.Drawing.Size(14, 13)
        Me.rbtArrange2.TabIndex = 2
        Me.rbtArrange2.TabStop = True
        Me.rbtArrange2.UseVisualStyleBackColor = True
        '
        'rbtArrange5
        '
        Me.rbtArrange5.AutoSize = True
        Me.rbtArrange5.Location = New System.Drawing.Point(54, 53)
        Me.rbtArrange5.Name = "rbtArrange5"
        Me.rbtArrange5.Size = New System.Drawing.Size(14, 13)
        Me.rbtArrange5.TabIndex = 17
        Me.rbtArrange5.TabStop = True
        Me.rbtArrange5.UseVisualStyleBackColor = True
        '
        'rbtArrange4
        '
        Me.rbtArrange4.AutoSize = True
        Me.rbtArrange4.Location = New System.Drawing.Point(9, 53)
        Me.rbtArrange4.Name = "rbtArrange4"
        Me.rbtArrange4.Size = New System.Drawing.Size(14, 13)
        Me.rbtArrange4.TabIndex = 16
        Me.rbtArrange4.TabStop = True
        Me.rbtArrange4.UseVisualStyleBackColor = True
        '
        'rbtArrange1
        '
        Me.rbtArrange1.AutoSize = True
        Me.rbtArrange1.Location = New System.Drawing.Point(54, 18)
        Me.rbtArrange1.Name = "rbtArrange1"
        Me.rbtArrange1.Size = New System.Drawing.Size(14, 13)
        Me.rbtArrange1.TabIndex = 1
        Me.rbtArrange1.TabStop = True
        Me.rbtArrange1.UseVisualStyleBackColor = True
        '
        'rbtArrange0
        '
        Me.rbtArrange0.AutoSize = True
        Me.rbtArrange0.Location = New System.Drawing.Point(9, 18)
        Me.rbtArrange0.Name = "rbtArrange0"
        Me.rbtArrange0.Size = New System.Drawing.Size(14, 13)
        Me.rbtArrange0.TabIndex = 0
        Me.rbtArrange0.TabStop = True
        Me.rbtArrange0.UseVisualStyleBackColor = True
        '
        'cmbColor
        '
        Me.cmbColor.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbColor.FormattingEnabled = True
        Me.cmbColor.Location = New System.Drawing.Point(95, 102)
        Me.cmbColor.Name = "cmbColor"
        Me.cmbColor.Size = New System.Drawing.Size(99, 20)
        Me.cmbColor.TabIndex = 7
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(40, 105)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(41, 12)
        Me.Label5.TabIndex = 6
        Me.Label5.Text = "対象色"
        '
        'txtAngle
        '
        Me.txtAngle.Location = New System.Drawing.Point(141, 73)
        Me.txtAngle.Name = "txtAngle"
        Me.txtAngle.Size = New System.Drawing.Size(53, 19)
        Me.txtAngle.TabIndex = 5
        Me.txtAngle.Text = "0"
        Me.txtAngle.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(27, 76)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(103, 12)
        Me.Label4.TabIndex = 4
        Me.Label4.Text = "回転角(-180～180)"
        '
        'txtMaxSize
        '
        Me.txtMaxSize.Location = New System.Drawing.Point(124, 48)
        Me.txtMaxSize.Name = "txtMaxSize"
        Me.txtMaxSize.Size = New System.Drawing.Size(70, 19)
        Me.txtMaxSize.TabIndex = 3
        Me.txtMaxSize.Text = "245760"
        Me.txtMaxSize.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(37, 51)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(65, 12)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "面積上限値"
        '
        'txtMinSize
        '
        Me.txtMinSize.Location = New System.Drawing.Point(124, 23)
        Me.txtMinSize.Name = "txtMinSize"
        Me.txtMinSize.Size = New System.Drawing.Size(70, 19)
        Me.txtMinSize.TabIndex = 1
        Me.txtMinSize.Text = "5"
        Me.txtMinSize.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(37, 26)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(65, 12)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "面積下限値"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.trbBinarize)
        Me.GroupBox1.Controls.Add(Me.txtBinLevel)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 57)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(210, 50)
        Me.GroupBox1.TabIndex = 15
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "2値化"
        '
        'trbBinarize
        '
        Me.trbBinarize.AutoSize = False
        Me.trbBinarize.Location = New System.Drawing.Point(7, 12)
        Me.trbBinarize.Maximum = 255
        Me.trbBinarize.Name = "trbBinarize"
        Me.trbBinarize.Size = New System.Drawing.Size(163, 29)
        Me.trbBinarize.TabIndex = 2
        Me.trbBinarize.TickFrequency = 10
        Me.trbBinarize.Value = 128
        '
        'txtBinLevel
        '
        Me.txtBinLevel.Location = New System.Drawing.Point(175, 22)
        Me.txtBinLevel.Name = "txtBinLevel"
        Me.txtBinLevel.Size = New System.Drawing.Size(28, 19)
        Me.txtBinLevel.TabIndex = 1
        Me.txtBinLevel.Text = "128"
        Me.txtBinLevel.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'btnLoadImage
        '
        Me.btnLoadImage.Location = New System.Drawing.Point(120, 12)
        Me.btnLoadImage.Name = "btnLoadImage"
        Me.btnLoadImage.Size = New System.Drawing.Size(102, 39)
        Me.btnLoadImage.TabIndex = 14
        Me.btnLoadImage.Text = "画像ファイル読込"
        Me.btnLoadImage.UseVisualStyleBackColor = True
        '
        'btnGrab
        '
        Me.btnGrab.Location = New System.Drawing.Point(12, 12)
        Me.btnGrab.Name = "btnGrab"
        Me.btnGrab.Size = New System.Drawing.Size(102, 39)
        Me.btnGrab.TabIndex = 13
        Me.btnGrab.Text = "取込"
        Me.btnGrab.UseVisualStyleBackColor = True
        '
        'btnSaveImage
        '
        Me.btnSaveImage.Location = New System.Drawing.Point(120, 451)
        Me.btnSaveImage.Name = "btnSaveImage"
        Me.btnSaveImage.Size = New System.Drawing.Size(101, 36)
        Me.btnSaveImage.TabIndex = 18
        Me.btnSaveImage.Text = "画像ファイル保存"
        Me.btnSaveImage.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(19, 498)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(95, 12)
        Me.Label6.TabIndex = 19
        Me.Label6.Text = "2値計測処理時間"
        '
        'txtExeTime
        '
        Me.txtExeTime.BackColor = System.Drawing.SystemColors.HighlightText
        Me.txtExeTime.Location = New System.Drawing.Point(120, 495)
        Me.txtExeTime.Name = "txtExeTime"
        Me.txtExeTime.ReadOnly = True
        Me.txtExeTime.Size = New System.Drawing.Size(100, 19)
        Me.txtExeTime.TabIndex = 20
        Me.txtExeTime.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'AxFvxROI1
        '
        Me.AxFvxROI1.Enabled = True
        Me.AxFvxROI1.Location = New System.Drawing.Point(550, 478)
        Me.AxFvxROI1.Name = "AxFvxROI1"
        Me.AxFvxROI1.OcxState = CType(resources.GetObject("AxFvxROI1.OcxState"), System.Windows.Forms.AxHost.State)
        Me.AxFvxROI1.Size = New System.Drawing.Size(32, 32)
        Me.AxFvxROI1.TabIndex = 9
        '
        'AxFvxVideo1
        '
        Me.AxFvxVideo1.Enabled = True
        Me.AxFvxVideo1.Location = New System.Drawing.Point(512, 478)
        Me.AxFvxVideo1.Name = "AxFvxVideo1"
        Me.AxFvxVideo1.OcxState = CType(resources.GetObject("AxFvxVideo1.OcxState"), System.Windows.Forms.AxHost.State)
        Me.AxFvxVideo1.Size = New System.Drawing.Size(32, 32)
        Me.AxFvxVideo1.TabIndex = 8
        '
        'AxFvxPerformanceCounter1
        '
        Me.AxFvxPerformanceCounter1.Enabled = True
        Me.AxFvxPerformanceCounter1.Location = New System.Drawing.Point(474, 477)
        Me.AxFvxPerformanceCounter1.Name = "AxFvxPerformanceCounter1"
        Me.AxFvxPerformanceCounter1.OcxState = CType(resources.GetObject("AxFvxPerformanceCounter1.OcxState"), System.Windows.Forms.AxHost.State)
        Me.AxFvxPerformanceCounter1.Size = New System.Drawing.Size(32, 32)
        Me.AxFvxPerformanceCounter1.TabIndex = 7
        '
        'AxFvxBlob1
        '
        Me.AxFvxBlob1.Enabled = True
        Me.AxFvxBlob1.Location = New System.Drawing.Point(436, 477)
        Me.AxFvxBlob1.Name = "AxFvxBlob1"
        Me.AxFvxBlob1.OcxState = CType(resources.GetObject("AxFvxBlob1.OcxState"), System.Windows.Forms.AxHost.State)
        Me.AxFvxBlob1.Size = New System.Drawing.Size(32, 32)
        Me.AxFvxBlob1.TabIndex = 6
        '
        'AxFvxChangeImage1
        '
        Me.AxFvxChangeImage1.Enabled = True
        Me.AxFvxChangeImage1.Location = New System.Drawing.Point(398, 477)
        Me.AxFvxChangeImage1.Name = "AxFvxChangeImage1"
        Me.AxFvxChangeImage1.OcxState = CType(resources.GetObject("AxFvxChangeImage1.OcxState"), System.Windows.Forms.AxHost.State)
        Me.AxFvxChangeImage1.Size = New System.Drawing.Size(32, 32)
        Me.AxFvxChangeImage1.TabIndex = 5
        '
        'AxFvxImageGray
        '
        Me.AxFvxImageGray.Enabled = True
        Me.AxFvxImageGray.Location = New System.Drawing.Point(284, 475)
        Me.AxFvxImageGray.Name = "AxFvxImageGray"
        Me.AxFvxImageGray.OcxState = CType(resources.GetObject("AxFvxImageGray.OcxState"), System.Windows.Forms.AxHost.State)
        Me.AxFvxImageGray.Size = New System.Drawing.Size(32, 32)
        Me.AxFvxImageGray.TabIndex = 4
        '
        'AxFvxImageTemp
        '
        Me.AxFvxImageTemp.Enabled = True
        Me.AxFvxImageTemp.Location = New System.Drawing.Point(360, 477)
        Me.AxFvxImageTemp.Name = "AxFvxImageTemp"
        Me.AxFvxImageTemp.OcxState = CType(resources.GetObject("AxFvxImageTemp.OcxState"), System.Windows.Forms.AxHost.State)
        Me.AxFvxImageTemp.Size = New System.Drawing.Size(32, 32)
        Me.AxFvxImageTemp.TabIndex = 3
        '
        'AxFvxImageBin
        '
        Me.AxFvxImageBin.Enabled = True
        Me.AxFvxImageBin.Location = New System.Drawing.Point(322, 477)
        Me.AxFvxImageBin.Name = "AxFvxImageBin"
        Me.AxFvxImageBin.OcxState = CType(resources.GetObject("AxFvxImageBin.OcxState"), System.Windows.Forms.AxHost.State)
        Me.AxFvxImageBin.Size = New System.Drawing.Size(32, 32)
        Me.AxFvxImageBin.TabIndex = 2
        '
        'AxFvxFileAccess1
        '
        Me.AxFvxFileAccess1.Enabled = True
        Me.AxFvxFileAccess1.Location = New System.Drawing.Point(246, 477)
        Me.AxFvxFileAccess1.Name = "AxFvxFileAccess1"
        Me.AxFvxFileAccess1.OcxState = CType(resources.GetObject("AxFvxFileAccess1.OcxState"), System.Windows.Forms.AxHost.State)
        Me.AxFvxFileAccess1.Size = New System.Drawing.Size(32, 32)
        Me.AxFvxFileAccess1.TabIndex = 1
        '
        'AxFvxDisplayEx1
        '
        Me.AxFvxDisplayEx1.Enabled = True
        Me.AxFvxDisplayEx1.Location = New System.Drawing.Point(228, 10)
        Me.AxFvxDisplayEx1.Name = "AxFvxDisplayEx1"
        Me.AxFvxDisplayEx1.OcxState = CType(resources.GetObject("AxFvxDisplayEx1.OcxState"), System.Windows.Forms.AxHost.State)
        Me.AxFvxDisplayEx1.Size = New System.Drawing.Size(529, 497)
        Me.AxFvxDisplayEx1.TabIndex = 0
        '
        'frmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(778, 519)
        Me.Controls.Add(Me.txtExeTime)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.btnSaveImage)
        Me.Controls.Add(Me.btnExecute)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.btnLoadImage)
        Me.Controls.Add(Me.btnGrab)
        Me.Controls.Add(Me.btnExeRegion)
        Me.Controls.Add(Me.btnClear)
        Me.Controls.Add(Me.AxFvxROI1)
        Me.Controls.Add(Me.AxFvxVideo1)
        Me.Controls.Add(Me.AxFvxPerformanceCounter1)
        Me.Controls.Add(Me.AxFvxBlob1)
        Me.Controls.Add(Me.AxFvxChangeImage1)
        Me.Controls.Add(Me.AxFvxImageGray)
        Me.Controls.Add(Me.AxFvxImageTemp)
        Me.Controls.Add(Me.AxFvxImageBin)
        Me.Controls.Add(Me.AxFvxFileAccess1)
        Me.Controls.Add(Me.AxFvxDisplayEx1)
        Me.Name = "frmMain"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "FVXサンプル - 2値計測2"
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.gbxArrange.ResumeLayout(False)
        Me.gbxArrange.PerformLayout()
        CType(Me.PictureBox8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.trbBinarize, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AxFvxROI1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AxFvxVideo1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AxFvxPerformanceCounter1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AxFvxBlob1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AxFvxChangeImage1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AxFvxImageGray, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AxFvxImageTemp, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AxFvxImageBin, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AxFvxFileAccess1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AxFvxDisplayEx1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents AxFvxDisplayEx1 As AxFVXCOMDISPLAYEXLib.AxFvxDisplayEx
    Friend WithEvents AxFvxFileAccess1 As AxFVXCOMFILEACCESSLib.AxFvxFileAccess
    Friend WithEvents AxFvxImageBin As AxFVXCOMIMAGELib.AxFvxImage
    Friend WithEvents AxFvxImageTemp As AxFVXCOMIMAGELib.AxFvxImage
    Friend WithEvents AxFvxImageGray As AxFVXCOMIMAGELib.AxFvxImage
    Friend WithEvents AxFvxChangeImage1 As AxFVXCOMCHANGEIMAGELib.AxFvxChangeImage
    Friend WithEvents AxFvxBlob1 As AxFVXCOMBLOBLib.AxFvxBlob
    Friend WithEvents AxFvxPerformanceCounter1 As AxFVXCOMPERFORMANCECOUNTERLib.AxFvxPerformanceCounter
    Friend WithEvents AxFvxVideo1 As AxFVXCOMVIDEOLib.AxFvxVideo
    Friend WithEvents AxFvxROI1 As AxFVXCOMROILib.AxFvxROI
    Friend WithEvents btnClear As System.Windows.Forms.Button
    Friend WithEvents btnExeRegion As System.Windows.Forms.Button
    Friend WithEvents btnExecute As System.Windows.Forms.Button
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents chkWndTouch As System.Windows.Forms.CheckBox
    Friend WithEvents gbxArrange As System.Windows.Forms.GroupBox
    Friend WithEvents PictureBox8 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox7 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox6 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox5 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox4 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox3 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents rbtArrange7 As System.Windows.Forms.RadioButton
    Friend WithEvents rbtArrange3 As System.Windows.Forms.RadioButton
    Friend WithEvents rbtArrange6 As System.Windows.Forms.RadioButton
    Friend WithEvents rbtArrange2 As System.Windows.Forms.RadioButton
    Friend WithEvents rbtArrange5 As System.Windows.Forms.RadioButton
    Friend WithEvents rbtArrange4 As System.Windows.Forms.RadioButton
    Friend WithEvents rbtArrange1 As System.Windows.Forms.RadioButton
    Friend WithEvents rbtArrange0 As System.Windows.Forms.RadioButton
    Friend WithEvents cmbColor As System.Windows.Forms.ComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtAngle As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtMaxSize As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtMinSize As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents txtBinLevel As System.Windows.Forms.TextBox
    Friend WithEvents btnLoadImage As System.Windows.Forms.Button
    Friend WithEvents btnGrab As System.Windows.Forms.Button
    Friend WithEvents btnSaveImage As System.Windows.Forms.Button
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtExeTime As System.Windows.Forms.TextBox
    Friend WithEvents trbBinarize As System.Windows.Forms.TrackBar

End Class
