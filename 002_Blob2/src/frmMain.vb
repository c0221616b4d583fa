Imports System.IO
Public Class frmMain

#Region "変数"
    ''' <summary>
    ''' Last accepted inspection rectangle. btnExeRegion_Click uses it to seed the ROI dialog and
    ''' rewrites it with the corners ordered. btnExecute_Click passes it to SetInspectArea.
    ''' </summary>
    Public m_ExeRegion As New FVDATASLib.FvRectangle    '実行領域
    ''' <summary>
    ''' Connection type for blob labeling, 0 to 7. It is taken from the clicked rbtArrangeN radio
    ''' button and copied to AxFvxBlob1.Arrange on each run.
    ''' </summary>
    Public m_intArrange As Integer            'ラべリング
    ''' <summary>
    ''' Stays False until the end of frmMain_Load. Until then, txtBinLevel_TextChanged only updates
    ''' the trackbar and does not binarize or draw.
    ''' </summary>
    Public m_blnFlag As Boolean = False       'イベント制御
    Private m_blnVideoOpened As Boolean             'ビデオオープンOK？
    Private m_strVideoConfFilePath As String        'ビデオコンフィグファイルパス
    ''' <summary>
    ''' Captured once at load. The open and save dialogs start in this folder.
    ''' </summary>
    Private m_strDirectory As String                '実行フォルダ 画像ファイル入出力用
#End Region

#Region "フォームロード"
    ''' <summary>
    ''' Sets the controls to their defaults, then requires the licence dialog. It optionally opens
    ''' the capture device and grabs a first gray frame. Every path that does not quit ends at
    ''' CreateDisplay, so the display exists before any other handler draws.
    ''' </summary>
    Private Sub frmMain_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim dltdfmSelectVideoConfFile As New frmSelectVideoConfFile     'ビデオコンフィグファイル選択ダイアログ
        Dim dltdfmFVXLicense As New frmLicence                          'ライセンスダイアログ
        Dim ErrCode As Integer                                          'エラーコード

        '---------------------------------------
        '対象色の設定
        '---------------------------------------
        With Me.cmbColor
            ' These exact strings are compared with cmbColor.Text in btnExecute_Click. Any text
            ' other than "BLACK" selects white blobs.
            .Items.Add("BLACK")
            .Items.Add("WHITE")
            .SelectedIndex = 0
        End With
        '---------------------------------------
        '関数のオプション初期値 コントロールのラジオキー操作によりViewが反応する
        '---------------------------------------
        Me.rbtArrange0.Checked = True
        ' Matches rbtArrange0 being checked. After this, the value changes only through
        ' rbtArrange0_Click.
        Me.m_intArrange = 0

        m_blnVideoOpened = False
        '---------------------------------------
        '取込ボタン関連
        '---------------------------------------
        Me.btnGrab.Enabled = False

        '---------------------------------------
        '実行領域の初期化
        '---------------------------------------
        Me.m_ExeRegion.xs = -1
        ' All four corners start at -1 together with xs above. The first ROI dialog is seeded with
        ' these values, and SetInspectArea gets them if no region is ever confirmed.
        Me.m_ExeRegion.xe = -1
        Me.m_ExeRegion.ys = -1
        Me.m_ExeRegion.ye = -1

        '現在の実行フォルダ指定

        Me.m_strDirectory = Directory.GetCurrentDirectory()


        'ライセンスチェック
        If dltdfmFVXLicense.ShowDialog() = Windows.Forms.DialogResult.Yes Then

            'ビデオコンフィグファイルの読込み
            Me.m_strVideoConfFilePath = ""
            ' If no config file is chosen, the path stays empty and the video device is never
            ' opened. Only image files can then be used.
            If dltdfmSelectVideoConfFile.ShowDialog() = Windows.Forms.DialogResult.OK Then

                ' Only a confirmed dialog supplies a path. Otherwise the empty string set above
                ' skips the whole device block.
                Me.m_strVideoConfFilePath = dltdfmSelectVideoConfFile.strVideoConfFilePath

            End If

            'ビデオのオープン
            If Me.m_strVideoConfFilePath.Length <> 0 Then
                With AxFvxVideo1
                    ' The config file must be set before OpenDevice, which reads it.
                    .VideoConfFile = m_strVideoConfFilePath
                    Try
                        .OpenDevice() 'video open
                    Catch ex As Exception
                        'オープン失敗
                        .GetErrReport(ErrCode)
                        MsgBox("キャプチャボードのオープンに失敗しました｡ ErrCode = " & ErrCode.ToString & vbCrLf & "画像ファイルのみの利用になります。", MsgBoxStyle.Exclamation, "エラー")

                        ' The jump skips the flag and the first grab, so m_blnVideoOpened stays
                        ' False and btnGrab stays disabled.
                        GoTo CreateDisplay
                    End Try
                    'Videoオープン処理完了
                    Me.m_blnVideoOpened = True
                    ' A fixed 350 ms pause after a successful open, before the image is resized
                    ' and grabbed.
                    System.Threading.Thread.Sleep(350) '350ms sleep

                    'ビデオにキャプチャーサイズの変更を行う視点からchangeImageSizeを追加
                    .ChangeImageSize(Me.AxFvxImageGray.GetOcx)
                    ' The first frame goes into the gray image, which is drawn at CreateDisplay.
                    ' If this grab fails, the device remains open and is closed on FormClosed.
                    Try
                        .GrabSync(Me.AxFvxImageGray.GetOcx) 'grab
                    Catch ex As Exception
                        '取込み失敗
                        .GetErrReport(ErrCode)
                        MsgBox("ビデオの取込に失敗しました｡ ErrCode = " & ErrCode.ToString & vbCrLf & "画像ファイルのみの利用になります。", MsgBoxStyle.Exclamation, "エラー")

                        GoTo CreateDisplay
                    End Try

                    ' Grabbing stays disabled unless the device opened and one synchronous grab
                    ' worked.
                    Me.btnGrab.Enabled = True

                End With
            End If
        Else
            End

        End If

CreateDisplay:
        ' Reached after a full start-up or after either GoTo. The gray image is drawn even when
        ' nothing was grabbed into it.
        Me.AxFvxDisplayEx1.CreateDisplay()
        Me.AxFvxDisplayEx1.DrawImage(Me.AxFvxImageGray.GetOcx)

        ' From here on, edits to txtBinLevel binarize and redraw immediately.
        Me.m_blnFlag = True

    End Sub
#End Region

#Region "フォームのリサイズ"
    Private Sub frmMain_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        ' Resizing is skipped while minimized, where these subtractions could give a negative
        ' size. The 20 and 55 margins keep the display inside the form's border and title bar.
        If Me.WindowState = FormWindowState.Normal Or Me.WindowState = FormWindowState.Maximized Then

            Dim s As New System.Drawing.Size
            s.Width = Me.Width - Me.AxFvxDisplayEx1.Left - 20
            s.Height = Me.Height - Me.AxFvxDisplayEx1.Top - 55

            'イメージパネル
            Me.AxFvxDisplayEx1.Size = s

        End If

    End Sub
#End Region

#Region "フォームクロース"
    Private Sub frmMain_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' CloseDevice is called whenever OpenDevice succeeded, even if the first grab failed.
        If Me.m_blnVideoOpened Then
            Me.AxFvxVideo1.CloseDevice()
        End If
    End Sub
#End Region

#Region "取込"
    ''' <summary>
    ''' Takes a new frame into the gray image, then thresholds it into the binary image and shows
    ''' that result. The same binary image is later used by the ROI dialog, blob measurement and
    ''' saving.
    ''' </summary>
    Private Sub btnGrab_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGrab.Click
        Dim ErrCode As Integer
        Dim intBinLevel As Integer      '２値化しきい値

        '入力パラメータのエラーチェック
        If Not Integer.TryParse(Me.txtBinLevel.Text, intBinLevel) Then
            ' The threshold is read the same way in three handlers. For example, "abc" or an
            ' out-of-range "99999999999" fail to parse and give 0, "-5" gives 0, and "300" gives
            ' 255.
            intBinLevel = 0
        End If
        If intBinLevel < 0 Then
            intBinLevel = 0
        End If
        If intBinLevel > 255 Then
            intBinLevel = 255
        End If

        '取込と２値化
        Try
            ' On failure, the handler returns before thresholding, so the previous gray and binary
            ' images are left as they were.
            Me.AxFvxVideo1.GrabSync(Me.AxFvxImageGray.GetOcx)
        Catch ex As Exception
            '取込み失敗
            Me.AxFvxVideo1.GetErrReport(ErrCode)
            MsgBox("ビデオの取込に失敗しました｡ ErrCode = " & ErrCode.ToString, MsgBoxStyle.Exclamation, "エラー")
            Exit Sub
        End Try
        ' Pixels are split at the clamped threshold into the binary image, which replaces whatever
        ' was shown.
        Me.AxFvxChangeImage1.FixedLevel(Me.AxFvxImageGray.GetOcx, Me.AxFvxImageBin.GetOcx, intBinLevel)
        Me.AxFvxDisplayEx1.DrawImage(Me.AxFvxImageBin.GetOcx)

    End Sub
#End Region

#Region "画像の読込"
    ''' <summary>
    ''' Loads a bitmap into a temporary image and validates its type and size. It then routes the
    ''' image by bit depth: 1-bit goes straight to the binary image, and 8-bit goes to gray and is
    ''' thresholded.
    ''' </summary>
    Private Sub btnLoadImage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLoadImage.Click
        Dim ErrCode As Integer
        Dim intBinLevel As Integer      '２値化しきい値

        '入力パラメータのエラーチェック
        If Not Integer.TryParse(Me.txtBinLevel.Text, intBinLevel) Then
            intBinLevel = 0
        End If
        If intBinLevel < 0 Then
            intBinLevel = 0
        End If
        If intBinLevel > 255 Then
            intBinLevel = 255
        End If

        'Tempに読み込み，２値化して表示する
        Me.OpenFileDialog1.InitialDirectory = Me.m_strDirectory
        Me.OpenFileDialog1.Filter = "bitmap file(*.bmp)|*.bmp"
        Me.OpenFileDialog1.DefaultExt = "*.bmp"
        ' Cancelling leaves every image unchanged.
        If Me.OpenFileDialog1.ShowDialog() <> Windows.Forms.DialogResult.OK Then Exit Sub

        If Me.OpenFileDialog1.FileName.Length > 0 Then
            '画像の読込み

            'ファイル名の設定
            Me.AxFvxFileAccess1.FilePath = Me.OpenFileDialog1.FileName

            'bitmapファイルの読込み
            Try
                ' A failed load returns before the size check, so the gray and binary images keep
                ' their old contents.
                Me.AxFvxFileAccess1.LoadBitmap(Me.AxFvxImageTemp.GetOcx)
            Catch ex As Exception
                '失敗
                Me.AxFvxFileAccess1.GetErrReport(ErrCode)
                MsgBox("読込みに失敗しました。(ErrCode=" & ErrCode.ToString & ")", MsgBoxStyle.Exclamation, "読み込み失敗")
                Exit Sub
            End Try

            'サイズのチェック
            If Me.AxFvxImageTemp.ImageType <> FVXCOMIMAGELib.FVXIMAGE_IMAGE_TYPE.FVXIMAGE_GRAY Or Me.AxFvxImageTemp.ImageWidth <> 512 Or Me.AxFvxImageTemp.ImageHeight <> 480 Then
                ' A mismatch is reported, but the image properties are then forced to 8-bit gray
                ' 512x480, so processing continues in the 8-bit branch below. Because BitPerPixel
                ' is forced to 8, the 1-bit branch is reached only by a gray 512x480 image.
                MsgBox("512*480 1/8bitグレイの画像ではありません", MsgBoxStyle.OkOnly, "error")
                With Me.AxFvxImageTemp
                    .BitPerPixel = 8
                    .ImageType = FVXCOMIMAGELib.FVXIMAGE_IMAGE_TYPE.FVXIMAGE_GRAY
                    .ImageWidth = 512
                    .ImageHeight = 480
                End With
            End If

            '読込後の２値化
            If AxFvxImageTemp.BitPerPixel = 1 Then

                'Gray画像クリア
                AxFvxImageGray.ClearImage()

                ' A 1-bit file is already binary, so it is copied without thresholding. The gray
                ' image was cleared just before, so later slider or text changes re-binarize that
                ' cleared image and replace what is shown.
                Me.AxFvxImageTemp.CopyTo(Me.AxFvxImageBin.GetOcx)
                Me.AxFvxDisplayEx1.DrawImage(Me.AxFvxImageBin.GetOcx)
            ElseIf AxFvxImageTemp.BitPerPixel = 8 Then
                ' The 8-bit image becomes the new gray source, so later threshold changes act on
                ' this file.
                Me.AxFvxImageTemp.CopyTo(Me.AxFvxImageGray.GetOcx)
                Me.AxFvxChangeImage1.FixedLevel(Me.AxFvxImageGray.GetOcx, Me.AxFvxImageBin.GetOcx, intBinLevel)
                Me.AxFvxDisplayEx1.DrawImage(Me.AxFvxImageBin.GetOcx)
            Else
                ' Reached only by a valid gray 512x480 image whose depth is neither 1 nor 8. No
                ' image is changed.
                MsgBox("1bit/8bit以外のbmpです", MsgBoxStyle.OkOnly, "読込エラー")
            End If
        End If
    End Sub
#End Region

#Region "画像の保存"
    ''' <summary>
    ''' Writes the current binary image to a user-chosen .bmp. A failure is only reported and
    ''' changes no state.
    ''' </summary>
    Private Sub btnSaveImage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSaveImage.Click
        Dim ErrCode As Integer          'エラーCode

        '画像の書き込み
        Me.SaveFileDialog1.InitialDirectory = Me.m_strDirectory
        Me.SaveFileDialog1.Filter = "bitmap file(*.bmp)|*.bmp"
        Me.SaveFileDialog1.DefaultExt = "*.bmp"
        If Me.SaveFileDialog1.ShowDialog() <> Windows.Forms.DialogResult.OK Then Exit Sub

        If Me.SaveFileDialog1.FileName.Length > 0 Then

            'ファイル名の設定
            Me.AxFvxFileAccess1.FilePath = Me.SaveFileDialog1.FileName

            'bitmapファイルの書込み
            Try
                ' The binary image is saved, not the grayscale one.
                Me.AxFvxFileAccess1.SaveBitmap(Me.AxFvxImageBin.GetOcx)        '2値で書込み
            Catch ex As Exception
                '失敗
                Me.AxFvxFileAccess1.GetErrReport(ErrCode)
                MsgBox("保存に失敗しました。(ErrCode=" & ErrCode.ToString & ")", MsgBoxStyle.Exclamation, "保存失敗")
            End Try
        End If

    End Sub
#End Region

#Region "処理範囲の入力"
    ''' <summary>
    ''' Lets the user draw a rectangle on the binary image and stores it, corner-ordered, as the
    ''' blob inspection area. A confirmed region is also drawn as a blue overlay.
    ''' </summary>
    Private Sub btnExeRegion_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExeRegion.Click
        Dim ret As Integer          'ダイアログ結果
        Dim wal As Double           'work
        '処理範囲設定のROI処理
        '処理範囲を個別設定するROIの設定
        '前回の実行範囲を初期値として与える
        Me.AxFvxROI1.SetRectangle(Me.m_ExeRegion)
        Me.AxFvxROI1.UsePoint = False
        ' The region is taken only when the dialog returns 1 and CheckRectangle reports 1.
        ' Otherwise the previous region is kept.
        Me.AxFvxROI1.MakeROIDialog(Me.AxFvxImageBin.GetOcx, ret)
        '領域が確定され正規に終了すれば値を取得．
        If ret = 1 And Me.AxFvxROI1.CheckRectangle = 1 Then
            'ダイアログで確定された座標を範囲処理領域へ
            Call Me.AxFvxROI1.GetRectangle(Me.m_ExeRegion)
            ' The ROI can be dragged in any direction, so the corners are swapped to keep xs <= xe
            ' and ys <= ye. For example, xs=300, xe=100 becomes xs=100, xe=300.
            If Me.m_ExeRegion.xe < Me.m_ExeRegion.xs Then
                ' The Double work variable holds the old start coordinate during the swap.
                wal = Me.m_ExeRegion.xs
                Me.m_ExeRegion.xs = Me.m_ExeRegion.xe
                Me.m_ExeRegion.xe = wal
            End If
            If Me.m_ExeRegion.ye < Me.m_ExeRegion.ys Then
                wal = Me.m_ExeRegion.ys
                Me.m_ExeRegion.ys = Me.m_ExeRegion.ye
                Me.m_ExeRegion.ye = wal
            End If
            '領域をビュアーに表示する
            Me.AxFvxDisplayEx1.PenColor = Color.FromArgb(0, 0, 255)
            ' The region is drawn as an overlay on top of the image. btnClear_Click and
            ' btnExecute_Click remove it, but m_ExeRegion keeps the value.
            Me.AxFvxDisplayEx1.DrawData(0, Me.m_ExeRegion)
        End If
    End Sub
#End Region

#Region "クリア"
    ''' <summary>
    ''' Clears only the time text and the overlays. The stored region and all images stay as they
    ''' are.
    ''' </summary>
    Private Sub btnClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClear.Click
        '処理時間と描画の削除
        Me.txtExeTime.Text = ""
        Call Me.AxFvxDisplayEx1.ClearOverlay() 'View上の描画を削除
    End Sub
#End Region

#Region "２値化バーのスクロール"
    Private Sub trbBinarize_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles trbBinarize.Scroll
        Dim intBinLevel As Integer      '２値化しきい値
        '２値化処理
        intBinLevel = Me.trbBinarize.Value
        ' The slider value is used without clamping, so it relies on the trackbar's own range.
        ' Setting txtBinLevel.Text below raises txtBinLevel_TextChanged, which binarizes again
        ' with the same level and writes the same Value back.
        Me.AxFvxChangeImage1.FixedLevel(Me.AxFvxImageGray.GetOcx, Me.AxFvxImageBin.GetOcx, intBinLevel)
        Me.AxFvxDisplayEx1.DrawImage(Me.AxFvxImageBin.GetOcx)
        '２値化テクストボックスへの反映
        Me.txtBinLevel.Text = Me.trbBinarize.Value.ToString

    End Sub
#End Region

#Region "2値化テキスト"
    ''' <summary>
    ''' Keeps the textbox and the trackbar in step. Each edit, including the KeyPress-filtered "-"
    ''' alone or pasted text, is parsed and clamped to 0 to 255 before use.
    ''' </summary>
    Private Sub txtBinLevel_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtBinLevel.TextChanged
        Dim intBinLevel As Integer      '２値化しきい値

        '入力パラメータのエラーチェック
        If Not Integer.TryParse(Me.txtBinLevel.Text, intBinLevel) Then
            intBinLevel = 0
        End If

        If intBinLevel < 0 Then
            intBinLevel = 0
        End If

        If intBinLevel > 255 Then
            intBinLevel = 255
        End If

        '２値化処理
        If Me.m_blnFlag Then
            ' Rebinarizes from the current gray image, so typing replaces a binary image that was
            ' loaded straight from a 1-bit file.
            Me.AxFvxChangeImage1.FixedLevel(Me.AxFvxImageGray.GetOcx, Me.AxFvxImageBin.GetOcx, intBinLevel)
            Me.AxFvxDisplayEx1.DrawImage(Me.AxFvxImageBin.GetOcx)
        End If

        '２値化バーへの反映
        Me.trbBinarize.Value = intBinLevel

    End Sub
#End Region

#Region "実行"
    ''' <summary>
    ''' Validates the area and angle inputs and copies them with color, connection type,
    ''' window-touch mode and region into AxFvxBlob1. It then times one Execute on the binary image
    ''' and shows either the result form or a message.
    ''' </summary>
    Private Sub btnExecute_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExecute.Click

        '２値計測の実行
        Dim ExeTime As Double
        Dim NumBlob As Integer
        Dim ErrorCode As Integer

        Me.AxFvxDisplayEx1.ClearOverlay()

        '入力パラメータのエラーチェック
        Dim intMinSize As Integer
        Dim intMaxSize As Integer
        ' Checks run in order and the first failure exits. Minimum 10 with maximum 10 is rejected,
        ' and 10 with 11 passes. An angle of -180 or 180 passes, and 180.5 is rejected.
        Dim dblAngle As Double

        '面積の入力チェック
        If Not Integer.TryParse(Me.txtMinSize.Text, intMinSize) Or intMinSize < 1 Then
            MsgBox("最小面積値は１以上の数値を設定してください", MsgBoxStyle.OkOnly, "パラメータエラー")
            Exit Sub
        End If
        ' The minimum must be strictly less than the maximum, so equal values are rejected.
        If Not Integer.TryParse(Me.txtMaxSize.Text, intMaxSize) Or intMinSize >= intMaxSize Then
            MsgBox("最小面積値＜最大面積値となるよう設定してください", MsgBoxStyle.OkOnly, "パラメータエラー")
            Exit Sub
        End If
        ' Sizes are written only after both checks pass, so a rejected input leaves the previous
        ' blob settings in place.
        Me.AxFvxBlob1.MinSize = intMinSize
        Me.AxFvxBlob1.MaxSize = intMaxSize

        '回転角の入力チェック
        If Not Double.TryParse(Me.txtAngle.Text, dblAngle) Or dblAngle < -180 Or dblAngle > 180 Then
            MsgBox("回転角は -180.0～180.0° の範囲で入力してください", MsgBoxStyle.OkOnly, "パラメータエラー")
            Exit Sub
        End If
        ' The angle is set only after its range check; earlier settings from this click are
        ' already applied.
        Me.AxFvxBlob1.angle = dblAngle
        '黒色or白色
        If Me.cmbColor.Text = "BLACK" Then
            ' cmbColor contains only BLACK and WHITE, so the Else branch means WHITE.
            Me.AxFvxBlob1.Color = FVXCOMBLOBLib.COLOR_TYPE.COLOR_TYPE_BLACK
        Else
            Me.AxFvxBlob1.Color = FVXCOMBLOBLib.COLOR_TYPE.COLOR_TYPE_WHITE
        End If
        'ラベリング　接続タイプ
        Me.AxFvxBlob1.Arrange = Me.m_intArrange
        '範囲との接触許可検査
        If Me.chkWndTouch.Checked = True Then
            ' The checkbox maps directly to touch on or off for blobs meeting the inspection
            ' area's edge.
            Me.AxFvxBlob1.WindowTouch = FVXCOMBLOBLib.WINDOW_TOUCH_TYPE.WINDOW_TOUCH_ON
        Else
            Me.AxFvxBlob1.WindowTouch = FVXCOMBLOBLib.WINDOW_TOUCH_TYPE.WINDOW_TOUCH_OFF
        End If
        'ブロブの実行領域の設定
        Me.AxFvxBlob1.SetInspectArea(Me.m_ExeRegion)    '実行領域の転送
        '２値画像に対してブロブ計測を実行し処理時間を計測
        Me.AxFvxPerformanceCounter1.StartCount()
        Try
            ' The counter brackets only this call and its handler. Exceptions are swallowed here
            ' so that the error report below decides the outcome.
            Me.AxFvxBlob1.Execute(Me.AxFvxImageBin.GetOcx, NumBlob)
        Catch ex As Exception
            ' The error code read below tells what failed.
        End Try
        ' ExeTime is captured even when Execute failed, but it is displayed only on success.
        Me.AxFvxPerformanceCounter1.StopCount(ExeTime)

        ' A nonzero error code skips the time display and the result dialog.
        Me.AxFvxBlob1.GetErrReport(ErrorCode)
        If ErrorCode = 0 Then

            ' For example, 12.345 is shown as "12.35ms".
            Me.txtExeTime.Text = Format(ExeTime, "0.00ms")
            ' A count of 0 or less gets a message instead of the result form.
            If 0 < NumBlob Then
                'ブロブが検出された時
                frmBlobResult.intMaxBlobNum = NumBlob   'ブロブ画面へ個数を渡して起動
                ' The count must be set on the form's default instance before ShowDialog, which
                ' blocks until the results form is closed.
                frmBlobResult.ShowDialog()
            Else
                MsgBox("ブローブが一つも見つかりませんでした", vbOKOnly, "FvxBlob")
            End If
        Else
            MsgBox("エラー:" & ErrorCode, MsgBoxStyle.Exclamation, "エラー")
        End If

    End Sub
#End Region

#Region "ラべリング接続チェク"
    Private Sub rbtArrange0_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbtArrange0.Click, rbtArrange1.Click, rbtArrange2.Click, rbtArrange3.Click, rbtArrange4.Click, rbtArrange5.Click, rbtArrange6.Click, rbtArrange7.Click
        'ラべリング接続 　ラジオキーによる選択
        Dim strTag As String
        ' The last character of the radio button's name is the connection type, 0 to 7. Renaming a
        ' button breaks Integer.Parse here.
        strTag = Strings.Right(sender.name, 1)
        ' For example, a click on rbtArrange5 gives "5", so m_intArrange = 5. This value is not
        ' passed to the blob component until the next Execute.
        Me.m_intArrange = Integer.Parse(strTag)
    End Sub
#End Region

#Region "キープレス"
    ''' <summary>
    ''' Filters typed characters for the four numeric boxes. Digits, Backspace and "-" are allowed
    ''' in every box, and "." only in txtAngle. Pasted text bypasses this, which is why each reader
    ''' still parses and range-checks the value.
    ''' </summary>
    Private Sub txtBinLevel_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtBinLevel.KeyPress, txtMinSize.KeyPress, txtMaxSize.KeyPress, txtAngle.KeyPress
        '0から9までの数値かBackSpaceキーか-か、回転角の小数点なら
        If ("0" <= e.KeyChar And e.KeyChar <= "9") _
            Or (e.KeyChar = ChrW(Keys.Back) _
            Or e.KeyChar = "-"c) _
            Or (sender Is Me.txtAngle And e.KeyChar = "."c) Then
            '入力された文字をそのまま表示する
            e.Handled = False
        Else
            '入力された文字を破棄する
            e.Handled = True
        End If
    End Sub
#End Region

End Class
