Imports System.Runtime.InteropServices

Public Class CameraTests

    Private Shared ReadOnly White As Color = Color.FromArgb(255, 255, 255), Black As Color = Color.FromArgb(0, 0, 0)
    Private Shared ReadOnly Blue As Color = Color.FromArgb(0, 0, 255)

    ''' <summary>A stand-in camera whose config file names a frame with a square of the given level.</summary>
    Private Shared Function Camera(level As Integer) As String
        ' Writes a gray 50 frame with a 50x50 square of the given level at (100,100), and a config
        ' whose one line names it; calling this again changes what the next grab reads.
        Ui.Bmp("frame.bmp", 8, 512, 480, 50, 100, 100, 50, 50, level)
        Dim con = Path.Combine(Ui.Dir, "camera.con")
        IO.File.WriteAllText(con, "frame.bmp" & vbLf)
        Return con
    End Function

    <Fact>
    Public Sub StartingWithTheCameraShowsTheFirstFrameGray()
        ' Yes accepts the licence and the config opens the camera, so Grab is enabled and the
        ' first frame shows level 140 as gray.
        Dim form = Ui.Start(Ui.Press(DialogResult.Yes), Ui.Conf(Camera(140)))
        Assert.Empty(Ui.Messages)
        Assert.True(form.btnGrab.Enabled)
        Assert.Equal(Color.FromArgb(140, 140, 140), Ui.Pixel(form, 120, 120))
        form.Close()
    End Sub

    <Fact>
    Public Sub AConfigFileNamingAMissingBitmapGivesTheOpenFailureMessage()
        Dim con = Path.Combine(Ui.Dir, "missing.con")
        IO.File.WriteAllText(con, "no-such-frame.bmp" & vbLf)
        Dim form = Ui.Start(Ui.Press(DialogResult.Yes), Ui.Conf(con))
        ' Opening fails with code 4002 and Grab stays disabled, but files still load; level 200
        ' under threshold 210 shows black.
        Assert.StartsWith("キャプチャボードのオープンに失敗しました｡ ErrCode = 4002", Ui.Messages.Single())
        Assert.False(form.btnGrab.Enabled)
        Ui.Answer(Ui.File(Ui.Bmp("gray.bmp", 8, 512, 480, 50, 100, 100, 50, 50, 200)))
        form.btnLoadImage.PerformClick()
        form.txtBinLevel.Text = "210"
        Assert.Equal(Black, Ui.Pixel(form, 120, 120))
        form.Close()
    End Sub

    <Fact>
    Public Sub GrabTakesANewFrameBinarizedAtTheClampedThreshold()
        Dim form = Ui.Start(Ui.Press(DialogResult.Yes), Ui.Conf(Camera(140)))
        Camera(100)
        ' Level 100 over threshold 90 shows white.
        form.txtBinLevel.Text = "90"
        form.btnGrab.PerformClick()
        Assert.Equal(White, Ui.Pixel(form, 120, 120))
        Camera(254)
        ' 999 is clamped (to 255, as ImageTests shows for the bar), which is above 254, so the
        ' square goes black.
        form.txtBinLevel.Text = "999"
        form.btnGrab.PerformClick()
        Assert.Equal(Black, Ui.Pixel(form, 120, 120))
        ' With the frame gone, grabbing fails with the same code 4002.
        IO.File.Delete(Path.Combine(Ui.Dir, "frame.bmp"))
        form.btnGrab.PerformClick()
        Assert.Equal("ビデオの取込に失敗しました｡ ErrCode = 4002", Ui.Messages.Single())
        form.Close()
    End Sub

    <Fact>
    Public Sub ClosingTheMainWindowClosesTheDevice()
        Dim form = Ui.Start(Ui.Press(DialogResult.Yes), Ui.Conf(Camera(140)))
        Dim video = form.AxFvxVideo1
        form.Close()
        Dim code As Integer
        ' Close shut the device, so a grab throws and the error report gives ErrNotOpen.
        Assert.Throws(Of COMException)(Sub() video.GrabSync(New AxFVXCOMIMAGELib.AxFvxImage().GetOcx()))
        video.GetErrReport(code)
        Assert.Equal(AxFVXCOMVIDEOLib.AxFvxVideo.ErrNotOpen, code)
    End Sub

    <Fact>
    Public Sub TheRegionIsKeptInOrderAndDrawnAfterOkKeptAfterCancelAndClearEmptiesTheOverlay()
        Dim form = Ui.StartWithoutCamera()
        Ui.Answer(Ui.File(Ui.Bmp("gray.bmp", 8, 512, 480, 50)))
        form.btnLoadImage.PerformClick()
        ' Dragging from (300,200) to (100,50) stores the region smaller corner first and draws it
        ' in blue, here on its left edge at x = 100.
        Ui.Answer(Ui.Drag(300, 200, 100, 50, DialogResult.OK))
        form.btnExeRegion.PerformClick()
        Dim r = form.m_ExeRegion
        Assert.Equal({100.0, 50, 300, 200}, {r.xs, r.ys, r.xe, r.ye})
        Assert.Equal(Blue, Ui.Pixel(form, 100, 120))
        ' Cancelling keeps the region.
        Ui.Answer(Ui.Drag(10, 10, 20, 20, DialogResult.Cancel))
        form.btnExeRegion.PerformClick()
        Assert.Equal({100.0, 50, 300, 200}, {r.xs, r.ys, r.xe, r.ye})
        form.txtExeTime.Text = "1.00ms"
        ' Clear empties the time and the overlay, so that edge pixel is background black again.
        form.btnClear.PerformClick()
        Assert.Equal("", form.txtExeTime.Text)
        Assert.Equal(Black, Ui.Pixel(form, 100, 120))
        Assert.Empty(Ui.Messages)
        form.Close()
    End Sub
End Class
