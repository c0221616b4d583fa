Imports System.Reflection

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Drives the program as a user would: answers its modal dialogs from a queue, records and closes
''' its message boxes, and reads what its display shows.
''' </summary>
Public Module Ui

    Public ReadOnly Messages As New List(Of String)
    Public ReadOnly Dir As String = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), "blob2-tests-" & Process.GetCurrentProcess().Id)).FullName
    Private ReadOnly Answers As New Queue(Of Action(Of Form))
    Private ReadOnly Shown As New Dictionary(Of Form, Integer)
    Private WithEvents Clock As Timer

    ''' <summary>Shows the default instance of frmMain; its Load meets the licence and config-file dialogs with these answers.</summary>
    Public Function Start(ParamArray answers() As Action(Of Form)) As Global.Blob2.frmMain
        If Clock IsNot Nothing Then Clock.Dispose()
        Messages.Clear()
        Ui.Answers.Clear()
        Clock = New Timer With {.Interval = 20}
        Clock.Start()
        Answer(answers)
        Dim form = Global.Blob2.My.MyProject.Forms.frmMain
        form.Show()
        Return form
    End Function

    Public Function StartWithoutCamera() As Global.Blob2.frmMain
        Return Start(Press(DialogResult.Yes), Press(DialogResult.Cancel))
    End Function

    Public ReadOnly Property Pending As Integer
        Get
            Return Answers.Count
        End Get
    End Property

    ''' <summary>Drops the answers that no dialog took.</summary>
    Public Sub Forget()
        Answers.Clear()
    End Sub

    Public Sub Answer(ParamArray answers() As Action(Of Form))
        For Each a In answers
            Ui.Answers.Enqueue(a)
        Next
    End Sub

    Public Function Press(result As DialogResult) As Action(Of Form)
        Return Sub(f) f.Controls.OfType(Of Button)().First(Function(b) b.DialogResult = result).PerformClick()
    End Function

    Public Function Conf(path As String) As Action(Of Form)
        Return Sub(f)
                   f.Controls.OfType(Of TextBox)().Single().Text = path
                   Press(DialogResult.OK)(f)
               End Sub
    End Function

    ''' <summary>Types the path into the file dialog's name box and presses Open or Save.</summary>
    Public Function File(path As String) As Action(Of Form)
        Return Sub(f)
                   f.Controls.OfType(Of ComboBox)().First(Function(c) c.GetType() Is GetType(ComboBox) AndAlso c.DropDownStyle <> ComboBoxStyle.DropDownList).Text = path
                   f.Controls.OfType(Of Button)().First(Function(b) b.Text = "Open" OrElse b.Text = "Save").PerformClick()
               End Sub
    End Function

    ''' <summary>Drags over the region dialog's image from one corner to the other, then presses a button.</summary>
    Public Function Drag(x0 As Integer, y0 As Integer, x1 As Integer, y1 As Integer, result As DialogResult) As Action(Of Form)
        Return Sub(f)
                   Dim view = f.Controls.Cast(Of Control)().First(Function(c) Not TypeOf c Is Button)
                   Mouse(view, "OnMouseDown", x0, y0)
                   Mouse(view, "OnMouseMove", (x0 + x1) \ 2, (y0 + y1) \ 2)
                   Mouse(view, "OnMouseUp", x1, y1)
                   Press(result)(f)
               End Sub
    End Function

    ''' <summary>Types a key into the box: the box's KeyPress handlers may refuse it.</summary>
    Public Sub Key(box As TextBox, c As Char)
        Dim e As New KeyPressEventArgs(c)
        GetType(Control).GetMethod("OnKeyPress", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(box, New Object() {e})
        If Not e.Handled Then box.Text = If(c = ChrW(8), box.Text.Substring(0, box.Text.Length - 1), box.Text & c)
    End Sub

    Public Sub Raise(c As Control, method As String)
        c.GetType().GetMethod(method, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(c, New Object() {EventArgs.Empty})
    End Sub

    Public Function Pixel(form As Global.Blob2.frmMain, x As Integer, y As Integer) As Color
        Dim display As Control = form.AxFvxDisplayEx1
        Using bmp As New Bitmap(display.Width, display.Height)
            display.DrawToBitmap(bmp, New Rectangle(0, 0, display.Width, display.Height))
            Return bmp.GetPixel(x, y)
        End Using
    End Function

    ''' <summary>Writes a gray BMP (8 or 1 bits a pixel) of the background level with rectangles (x, y, width, height, level) on it.</summary>
    Public Function Bmp(name As String, bpp As Integer, width As Integer, height As Integer, background As Integer, ParamArray rects() As Integer) As String
        Dim pixels = Enumerable.Repeat(CByte(background), width * height).ToArray()
        For r = 0 To rects.Length - 1 Step 5
            For y = rects(r + 1) To rects(r + 1) + rects(r + 3) - 1
                For x = rects(r) To rects(r) + rects(r + 2) - 1
                    pixels(y * width + x) = CByte(rects(r + 4))
                Next
            Next
        Next
        Dim colors = 1 << bpp, stride = ((width * bpp + 31) \ 32) * 4, offset = 54 + 4 * colors
        Dim f(offset + stride * height - 1) As Byte
        f(0) = AscW("B"c)
        f(1) = AscW("M"c)
        BitConverter.GetBytes(offset).CopyTo(f, 10)
        BitConverter.GetBytes(40).CopyTo(f, 14)
        BitConverter.GetBytes(width).CopyTo(f, 18)
        BitConverter.GetBytes(height).CopyTo(f, 22)
        f(26) = 1
        f(28) = CByte(bpp)
        For i = 0 To colors - 1
            f(54 + 4 * i) = CByte(i * 255 \ (colors - 1))
            f(55 + 4 * i) = f(54 + 4 * i)
            f(56 + 4 * i) = f(54 + 4 * i)
        Next
        For y = 0 To height - 1
            Dim row = offset + (height - 1 - y) * stride
            For x = 0 To width - 1
                If bpp = 8 Then
                    f(row + x) = pixels(y * width + x)
                ElseIf pixels(y * width + x) <> 0 Then
                    f(row + x \ 8) = f(row + x \ 8) Or CByte(&H80 >> (x Mod 8))
                End If
            Next
        Next
        Dim target = Path.Combine(Dir, name)
        IO.File.WriteAllBytes(target, f)
        Return target
    End Function

    Private Sub Mouse(c As Control, method As String, x As Integer, y As Integer)
        c.GetType().GetMethod(method, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(c, New Object() {New MouseEventArgs(MouseButtons.Left, 1, x, y, 0)})
    End Sub

    Private Sub Clock_Tick(sender As Object, e As EventArgs) Handles Clock.Tick
        ' A dialog is answered once each time it is shown (the file dialogs are shown again later),
        ' after it has stood for a few ticks: the file dialogs hang when answered at once.
        Dim open = Application.OpenForms.Cast(Of Form)().Where(Function(o) o.Modal AndAlso o.Visible).ToList()
        For Each f In Shown.Keys.Except(open).ToList()
            Shown.Remove(f)
        Next
        For Each f In open
            Dim ticks As Integer
            Shown.TryGetValue(f, ticks)
            Shown(f) = ticks + 1
            If ticks + 1 <> 3 Then Continue For
            Dim text = f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
            If text IsNot Nothing Then
                Messages.Add(CStr(text.GetValue(f)))
                f.Close()
            ElseIf Answers.Count > 0 Then
                Answers.Dequeue()(f)
            Else
                Messages.Add("unexpected dialog: " & f.Text)
                f.Close()
            End If
        Next
    End Sub
End Module
