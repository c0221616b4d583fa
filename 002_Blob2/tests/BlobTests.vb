Imports Blob2

''' <summary>
''' The rectangle arguments come in groups of five.
''' </summary>
Public Class BlobTests

    ''' <summary>A ring with a dot in its hole, a square with two holes that touch diagonally, and a diagonal white pair, on black.</summary>
    Private Shared ReadOnly Tree As Integer() = {20, 20, 10, 10, 255, 22, 22, 6, 6, 0, 24, 24, 2, 2, 255,
        60, 20, 6, 6, 255, 62, 22, 1, 1, 0, 63, 23, 1, 1, 0, 40, 40, 1, 1, 255, 41, 41, 1, 1, 255}

    ''' <summary>
    ''' Writes an 8-bit 512x480 bitmap, black except for rectangles given as (x, y, width, height,
    ''' level), and loads it through the file dialog.
    ''' </summary>
    Private Shared Function Load(ParamArray rects() As Integer) As frmMain
        Dim form = Ui.StartWithoutCamera()
        Ui.Answer(Ui.File(Ui.Bmp("blobs.bmp", 8, 512, 480, 0, rects)))
        form.btnLoadImage.PerformClick()
        Return form
    End Function

    ''' <summary>Sets the parameters as a user would and presses 実行; the result dialog, if one opens, is handed to the check and then closed.</summary>
    Private Shared Sub Execute(form As frmMain, Optional min As String = "1", Optional max As String = "245760", Optional angle As String = "0",
                               Optional check As Action(Of frmBlobResult) = Nothing)
        form.txtMinSize.Text = min
        ' The default max of 245760 is 512*480, the whole image.
        form.txtMaxSize.Text = max
        form.txtAngle.Text = angle
        form.cmbColor.SelectedIndex = 1
        Ui.Answer(Sub(f)
                      If check IsNot Nothing Then check(CType(f, frmBlobResult))
                      If Not f.IsDisposed Then f.Close()
                  End Sub)
        form.btnExecute.PerformClick()
        ' Drops the result-dialog answer when a rejected parameter kept the dialog from opening,
        ' so no later dialog takes it.
        Ui.Forget()
    End Sub

    <Fact>
    Public Sub ExecuteChecksItsParametersAndOpensTheResultOnTheLargestBlob()
        Dim form = Ui.StartWithoutCamera()
        ' With no image loaded, execution stops with error 3001.
        form.btnExecute.PerformClick()
        Assert.Equal("エラー:3001", Ui.Messages.Single())
        form.Close()
        form = Load()
        ' Rejected in turn: min 0 is below 1, min 10 equal to max 10 breaks min < max, and angle
        ' 180.5 passes 180.0; the all-black image passes the checks but has no blob.
        Execute(form, min:="0")
        Execute(form, min:="10", max:="10")
        Execute(form, angle:="180.5")
        Execute(form)
        Assert.Equal({"最小面積値は１以上の数値を設定してください", "最小面積値＜最大面積値となるよう設定してください",
                      "回転角は -180.0～180.0° の範囲で入力してください", "ブローブが一つも見つかりませんでした"}, Ui.Messages)
        form.Close()
        ' The 3x3 square (area 9) is larger than the three 2x2 ones (area 4), and the dialog opens
        ' on it as blob 4.
        form = Load(10, 10, 2, 2, 255, 30, 10, 2, 2, 255, 10, 30, 2, 2, 255, 30, 30, 3, 3, 255)
        form.rbtArrange3.PerformClick()
        Dim shown As String = Nothing
        Execute(form, check:=Sub(f) shown = f.txtBlobNo.Text)
        Assert.Equal("4", shown)
        Assert.Equal({4, 3, 2, 1}, Enumerable.Range(0, 4).Select(Function(i) form.AxFvxBlob1.GetBlobNo(i)))
        Assert.Matches("^\d+\.\d\dms$", form.txtExeTime.Text)
        form.Close()
    End Sub

    <Fact>
    Public Sub TheResultDialogMovesThroughTheTreeTracesTheOutlineAndPaintsTheBlob()
        ' The ring is 10x10 at (20,20) with a 6x6 hole, so its area without the hole is 100 - 36 =
        ' 64.
        Dim form = Load(Tree)
        Dim red = Color.FromArgb(255, 0, 0), white = Color.FromArgb(255, 255, 255)
        Execute(form, check:=Sub(f)
                                 Assert.Equal("1", f.txtBlobNo.Text)
                                 Assert.Contains("穴を含まない面積 : 64.00", f.txtResult.Text)
                                 Assert.Contains("隣接ブローブ数 : 2.00", f.txtResult.Text)
                                 ' A step with nowhere to go keeps the number: the parent of the
                                 ' top-level blobs is 0, 0 has no parent, and blob 6 has no
                                 ' sibling.
                                 f.btnSiblingBlob.PerformClick()
                                 Assert.Equal("2", f.txtBlobNo.Text)
                                 f.btnParentBlob.PerformClick()
                                 Assert.Equal("0", f.txtBlobNo.Text)
                                 f.btnParentBlob.PerformClick()
                                 Assert.Equal("0", f.txtBlobNo.Text)
                                 f.btnChildBlob.PerformClick()
                                 Assert.Equal("1", f.txtBlobNo.Text)
                                 f.btnChildBlob.PerformClick()
                                 f.btnChildBlob.PerformClick()
                                 Assert.Equal("6", f.txtBlobNo.Text)
                                 f.btnSiblingBlob.PerformClick()
                                 Assert.Equal("6", f.txtBlobNo.Text)
                                 ' Two parent steps climb from blob 6 back to blob 1, the ring.
                                 f.btnParentBlob.PerformClick()
                                 f.btnParentBlob.PerformClick()
                                 f.btnPeriphry.PerformClick()
                                 ' The ring's outline is 4 * (10 - 1) = 36 edge pixels, [0] to
                                 ' [35], running from (20,20) round to (20,21).
                                 Assert.Contains("[0] (x,y) = 20.0, 20.0)" & vbCrLf & "[1] (x,y) = 21.0, 20.0)", f.txtResult.Text)
                                 Assert.Contains("[35] (x,y) = 20.0, 21.0)", f.txtResult.Text)
                                 Assert.DoesNotContain("[36]", f.txtResult.Text)
                                 ' (29,25) is on the ring's right edge, drawn red; painting then
                                 ' turns (23,23), inside the hole, white.
                                 Assert.Equal(red, Ui.Pixel(form, 29, 25))
                                 f.btnBlobPaint.PerformClick()
                                 Assert.Equal(white, Ui.Pixel(form, 23, 23))
                                 f.btnExitForm.PerformClick()
                             End Sub)
        Assert.Empty(Ui.Messages)
        form.Close()
    End Sub
End Class
