''' <summary>
''' Checks how the program starts and handles images through the Ui module, which queues answers for
''' each dialog, collects message boxes and reads display pixels. StartTests covers the licence
''' dialog, running without a camera, the program ending when the main window closes, and the
''' display following the window size. ImageTests loads generated bitmaps to check binarization at
''' the threshold, the fallback for other sizes, read errors, the threshold box and bar keeping in
''' step, and saving as a 1-bit bitmap.
''' </summary>
Public Class StartTests

    <Fact>
    Public Sub TheLicenceDialogAnswersYesOrNo()
        For Each result In {DialogResult.Yes, DialogResult.No}
            ' Starting and closing resets Ui and starts its timer, which answers the licence
            ' dialog shown next.
            Ui.StartWithoutCamera().Close()
            Ui.Answer(Ui.Press(result))
            Using licence As New Global.Blob2.frmLicence
                Assert.Equal(result, licence.ShowDialog())
            End Using
        Next
    End Sub

    <Fact>
    Public Sub WithoutAConfigFileTheMainWindowIsInFileOnlyMode()
        Dim form = Ui.StartWithoutCamera()
        Assert.True(form.Visible)
        Assert.Empty(Ui.Messages)
        Assert.False(form.btnGrab.Enabled)
        Assert.Equal(New Size(23, 22), form.PictureBox8.Image.Size)
        form.Close()
    End Sub

    <Fact>
    Public Sub ClosingTheMainWindowEndsTheProgram()
        Dim closer As New Timer With {.Interval = 50}
        AddHandler closer.Tick, Sub()
                                    ' Closes the main window only once every queued answer is used
                                    ' and no modal dialog is up.
                                    If Ui.Pending = 0 AndAlso Not Application.OpenForms.Cast(Of Form)().Any(Function(f) f.Modal AndAlso f.Visible) Then
                                        Application.OpenForms.OfType(Of Global.Blob2.frmMain)().FirstOrDefault(Function(f) f.Visible)?.Close()
                                    End If
                                End Sub
        Ui.StartWithoutCamera().Close()
        ' The program's Load takes Yes for the licence and Cancel for the config; Run returns once
        ' the main window closes.
        Ui.Answer(Ui.Press(DialogResult.Yes), Ui.Press(DialogResult.Cancel))
        closer.Start()
        Global.Blob2.My.MyProject.Application.Run(New String() {})
        closer.Dispose()
        Assert.Empty(Application.OpenForms.OfType(Of Global.Blob2.frmMain)().Where(Function(f) f.Visible))
    End Sub

    <Fact>
    Public Sub ResizingTheWindowResizesTheDisplay()
        Dim form = Ui.StartWithoutCamera()
        form.Size = New Size(1000, 700)
        ' The display keeps a 20-pixel margin to the right and 55 below.
        Assert.Equal(New Size(1000 - form.AxFvxDisplayEx1.Left - 20, 700 - form.AxFvxDisplayEx1.Top - 55), form.AxFvxDisplayEx1.Size)
        form.Close()
    End Sub
End Class

Public Class ImageTests

    Private Shared ReadOnly White As Color = Color.FromArgb(255, 255, 255), Black As Color = Color.FromArgb(0, 0, 0)

    Private Shared Function Load(path As String) As Global.Blob2.frmMain
        Dim form = Ui.StartWithoutCamera()
        Ui.Answer(Ui.File(path))
        form.btnLoadImage.PerformClick()
        Return form
    End Function

    <Fact>
    Public Sub AGrayImageIsShownBinarizedAtTheThreshold()
        ' Gray 50 with a square of 200 at (100,100): inside shows white, outside black.
        Dim form = Load(Ui.Bmp("gray.bmp", 8, 512, 480, 50, 100, 100, 50, 50, 200))
        Assert.Empty(Ui.Messages)
        Assert.Equal(White, Ui.Pixel(form, 120, 120))
        Assert.Equal(Black, Ui.Pixel(form, 10, 10))
        form.Close()
    End Sub

    <Fact>
    Public Sub ABinaryImageIsShownAsItIs()
        ' A 1-bit image is shown unchanged; the white square spans 10 to 29.
        Dim form = Load(Ui.Bmp("binary.bmp", 1, 512, 480, 0, 10, 10, 20, 20, 255))
        Assert.Empty(Ui.Messages)
        Assert.Equal(White, Ui.Pixel(form, 15, 15))
        Assert.Equal(Black, Ui.Pixel(form, 35, 15))
        form.Close()
    End Sub

    <Fact>
    Public Sub AnImageOfAnotherSizeIsWarnedAboutThenUsedAs512x480()
        ' After the warning, the 100x80 image fills only the top-left of a 512x480 one: (99,79) is
        ' white, (100,80) to (511,479) black, and x = 512 is past the image.
        Dim form = Load(Ui.Bmp("small.bmp", 8, 100, 80, 200))
        Assert.Equal("512*480 1/8bitグレイの画像ではありません", Ui.Messages.Single())
        Assert.Equal(White, Ui.Pixel(form, 99, 79))
        Assert.Equal(Black, Ui.Pixel(form, 100, 80))
        Assert.Equal(Black, Ui.Pixel(form, 511, 479))
        Assert.NotEqual(Black, Ui.Pixel(form, 512, 479))
        form.Close()
    End Sub

    <Fact>
    Public Sub AnUnreadableFileGivesTheErrorWithItsCode()
        ' A text file fails with code 2001.
        Dim target = Path.Combine(Ui.Dir, "broken.bmp")
        IO.File.WriteAllText(target, "not a bitmap")
        Dim form = Load(target)
        Assert.Equal("読込みに失敗しました。(ErrCode=2001)", Ui.Messages.Single())
        form.Close()
    End Sub

    <Fact>
    Public Sub TheThresholdBoxAndBarRebinarizeAndFollowEachOther()
        Dim form = Load(Ui.Bmp("gray.bmp", 8, 512, 480, 50, 100, 100, 50, 50, 200))
        form.txtBinLevel.Text = ""
        ' The x is refused, leaving 210; the square's 200 now shows black.
        For Each c In "2x10"
            Ui.Key(form.txtBinLevel, c)
        Next
        Assert.Equal("210", form.txtBinLevel.Text)
        Assert.Equal(210, form.trbBinarize.Value)
        Assert.Equal(Black, Ui.Pixel(form, 120, 120))
        ' 2100 clamps the bar to 255.
        Ui.Key(form.txtBinLevel, "0"c)
        Assert.Equal(255, form.trbBinarize.Value)
        ' At 40 the box follows and the background of 50 turns white.
        form.trbBinarize.Value = 40
        Ui.Raise(form.trbBinarize, "OnScroll")
        Assert.Equal("40", form.txtBinLevel.Text)
        Assert.Equal(White, Ui.Pixel(form, 10, 10))
        form.Close()
    End Sub

    <Fact>
    Public Sub SavingWritesTheBinaryImageAsABitmapThatLoadsBack()
        Dim form = Load(Ui.Bmp("gray.bmp", 8, 512, 480, 50, 100, 100, 50, 50, 200))
        Dim saved = Path.Combine(Ui.Dir, "saved.bmp")
        IO.File.Delete(saved)
        Ui.Answer(Ui.File(saved))
        form.btnSaveImage.PerformClick()
        ' Byte 28, where Ui.Bmp writes bits per pixel, is 1, so the save is binary and loads back
        ' alike.
        Assert.Equal(1, IO.File.ReadAllBytes(saved)(28))
        Ui.Answer(Ui.File(saved))
        form.btnLoadImage.PerformClick()
        Assert.Empty(Ui.Messages)
        Assert.Equal(White, Ui.Pixel(form, 120, 120))
        Assert.Equal(Black, Ui.Pixel(form, 10, 10))
        IO.File.Delete(saved)
        ' Cancelling the save dialog writes nothing.
        Ui.Answer(Sub(f) f.Controls.OfType(Of Button)().First(Function(b) b.Text = "Cancel").PerformClick())
        form.btnSaveImage.PerformClick()
        Assert.False(IO.File.Exists(saved))
        form.Close()
    End Sub
End Class
