Imports System.Drawing.Imaging
Imports System.IO
Imports Xunit
Imports Web_Goat64

''' <summary>WebGoat64's jobs beside browsing, through Form1 as its program joins them.</summary>
Public Class ToolTests

    ''' <summary>
    ''' Whether the button starts a process of the program in the form's run folder (seen through
    ''' /proc/ID/cwd); the process is ended.
    ''' </summary>
    Private Shared Function Starts(form As Form1, button As Control, program As String) As Boolean
        ' A file with a random name goes into the form's run folder. A process only counts if its
        ' cwd holds that file, which ties it to this form's folder and not to another copy of the
        ' program.
        Dim marker = Guid.NewGuid().ToString("N")
        File.WriteAllText(Path.Combine(form.path, marker), "")
        Press(button)
        Dim until = Date.Now.AddSeconds(20)
        Do Until Date.Now > until
            ' The numeric entries under /proc are process IDs. IOException is caught because a
            ' process can exit between listing and reading its cmdline.
            For Each id In Directory.GetDirectories("/proc").Select(AddressOf Path.GetFileName).Where(Function(name) IsNumeric(name))
                Try
                    If File.ReadAllText("/proc/" & id & "/cmdline").Contains(program) AndAlso File.Exists("/proc/" & id & "/cwd/" & marker) Then
                        ' The matching process is killed, so the started program does not outlive
                        ' the test.
                        Process.GetProcessById(CInt(id)).Kill()
                        Return True
                    End If
                Catch ex As IOException
                End Try
            Next
            Threading.Thread.Sleep(100)
        Loop
        ' The result is false once 20 seconds pass with no matching process.
        Return False
    End Function

    <Fact>
    Public Sub PasswordManagerStartsFromTheRunFolder()
        OnUiThread(Sub()
                       Dim form = StartWebGoat()
                       Assert.True(Starts(form, form.PictureBox32, "SPM.exe"))
                   End Sub)
    End Sub

    <Fact>
    Public Sub MultiBrowserStarts()
        OnUiThread(Sub()
                       Dim form = StartWebGoat()
                       Assert.True(Starts(form, form.PictureBox21, "MultiBrowse.exe"))
                   End Sub)
    End Sub

    <Fact>
    Public Sub ZoomIsBoundedSavedAndRestored()
        OnUiThread(Sub()
                       Dim form = StartWebGoat()
                       form.TextBox2.Text = "150"
                       ' PictureBox38 is expected to save TextBox2's text to zoom.txt in the run
                       ' folder.
                       Press(form.PictureBox38)
                       Assert.Equal("150", File.ReadAllText(Path.Combine(form.path, "zoom.txt")))
                       Raise(form.TextBox2, "Leave")
                       Assert.Equal(150, form.TrackBar1.Value)
                       form.TextBox2.Text = "abc"
                       ' The non-numeric "abc" is expected to leave zoomfactor at the last
                       ' accepted "150".
                       Assert.Equal("150", form.zoomfactor)
                       form.TextBox2.Text = "120"
                       ' DoubleClick is expected to restore the saved zoom, replacing the unsaved
                       ' "120" with "150".
                       Raise(form.TextBox2, "DoubleClick")
                       Assert.Equal("150", form.TextBox2.Text)
                       ' A saved 1000 is expected to give 100 in both TextBox2 and TrackBar1. The
                       ' later value of 300 shows this is not a clamp to the track bar's top.
                       File.WriteAllText(Path.Combine(form.path, "zoom.txt"), "1000")
                       Raise(form.TextBox2, "Leave")
                       Assert.Equal("100", form.TextBox2.Text)
                       Assert.Equal(100, form.TrackBar1.Value)
                       form.TrackBar1.Value = 300
                       ' Setting Value raises no Scroll event, so it is raised by hand to copy 300
                       ' into TextBox2.
                       Raise(form.TrackBar1, "Scroll")
                       Assert.Equal("300", form.TextBox2.Text)
                       ' A saved zoom that is no number is passed over.
                       form.TextBox2.Text = "abc"
                       ' This saves "abc" as the zoom. After the double-click reads it back, Leave
                       ' is expected to end at 100.
                       Press(form.PictureBox38)
                       Raise(form.TextBox2, "DoubleClick")
                       Raise(form.TextBox2, "Leave")
                       Assert.Equal("100", form.TextBox2.Text)
                       ' PictureBox11 is expected to toggle: the first press shows TrackBar1 with
                       ' a JPEG picture, and the second hides it and puts back a picture of
                       ' another format.
                       Press(form.PictureBox11)
                       Assert.True(form.TrackBar1.Visible AndAlso form.PictureBox11.Image.RawFormat.Equals(ImageFormat.Jpeg))
                       Press(form.PictureBox11)
                       Assert.False(form.TrackBar1.Visible OrElse form.PictureBox11.Image.RawFormat.Equals(ImageFormat.Jpeg))
                   End Sub)
    End Sub

    <Fact>
    Public Sub HelpShowsUntilDoubleClicked()
        OnUiThread(Sub()
                       Dim form = StartWebGoat()
                       Press(form.PictureBox9)
                       Assert.True(form.RichTextBox1.Visible)
                       Assert.StartsWith("DOUBLE-CLICK ANYWHERE IN THIS WINDOW TO CLOSE IT.", form.RichTextBox1.Text)
                       ' The first line of help.txt in the run folder is expected to appear after
                       ' the fixed close instruction.
                       Assert.Contains(File.ReadAllLines(Path.Combine(form.path, "help.txt"))(0), form.RichTextBox1.Text)
                       Raise(form.RichTextBox1, "DoubleClick")
                       Assert.False(form.RichTextBox1.Visible)
                   End Sub)
    End Sub

    <Fact>
    Public Sub TextFileOpensSavesWithF1AndClosesWithEsc()
        OnUiThread(Sub()
                       Dim form = StartWebGoat()
                       Dim file = Path.Combine(Home, "Documents", Guid.NewGuid().ToString("N") & ".txt")
                       IO.File.WriteAllText(file, "first")
                       ' Each round queues the file for the open dialog and a plain accept for a
                       ' further dialog. KeyDown with F1 or Escape is then expected to close the
                       ' editor after a save dialog, answered with the ".saved" name.
                       For Each key In {Keys.F1, Keys.Escape}
                           Answer(file)
                           Answer()
                           Press(form.PictureBox37)
                           Assert.Equal("first", form.RichTextBox1.Text)
                           form.RichTextBox1.Text = "edited"
                           Answer(file & ".saved")
                           Raise(form.RichTextBox1, "KeyDown", New KeyEventArgs(key))
                           Assert.False(form.RichTextBox1.Visible)
                       Next
                       ' Of the six replies queued over the two rounds, exactly one is expected to
                       ' stay unused.
                       Assert.Equal(1, Unanswered)
                       Assert.Equal("edited", IO.File.ReadAllText(file & ".saved"))
                       IO.File.Delete(file)
                       IO.File.Delete(file & ".saved")
                   End Sub)
    End Sub

    <Fact>
    Public Sub ScreenshotIsSavedAsBitmap()
        OnUiThread(Sub()
                       Dim form = StartWebGoat()
                       Dim file = Path.Combine(form.path, "shot.bmp")
                       form.Location = Point.Empty ' Mono cannot copy from beyond the screen's edge.
                       Answer(file)
                       Press(form.PictureBox22)
                       Using shot = Image.FromFile(file)
                           Assert.True(shot.RawFormat.Equals(ImageFormat.Bmp))
                           ' The bitmap is expected to match WebBrowser1's size, so only the
                           ' browser area is captured.
                           Assert.Equal(form.WebBrowser1.Size, shot.Size)
                       End Using
                   End Sub)
    End Sub

    <Fact>
    Public Sub QuickNoteIsSaved()
        OnUiThread(Sub()
                       Dim form = StartWebGoat()
                       Press(form.PictureBox23)
                       ' Single fails if PictureBox23 opened no Form2 or more than one.
                       Dim note = Application.OpenForms.OfType(Of Form2)().Single()
                       note.TextBox1.Text = "buy milk"
                       Answer(Path.Combine(form.path, "note.txt"))
                       note.Button1.PerformClick()
                       Assert.Equal("buy milk", File.ReadAllText(Path.Combine(form.path, "note.txt")))
                   End Sub)
    End Sub

    <Fact>
    Public Sub EmailIsSetUpThenOpened()
        OnUiThread(Sub()
                       Using site As New Site
                           Dim form = StartWebGoat()
                           Dim email = Path.Combine(form.path, "email.txt")
                           ' With no email.txt yet, the first press is expected to ask for an
                           ' address and store it. The second press, inside Loads, is expected to
                           ' open that stored address.
                           Answer(site.Root & "mail")
                           Press(form.PictureBox25)
                           Assert.Equal(site.Root & "mail", File.ReadAllText(email))
                           Loads(form, Sub() Press(form.PictureBox25))
                           Assert.Equal(site.Root & "mail", form.WebBrowser1.Url.AbsoluteUri)
                           Answer(Path.Combine(form.path, "SPM.exe"))
                           ' A double-click is expected to ask for a program path. After it is
                           ' answered with SPM.exe, the next single press is expected to start
                           ' that program, which Starts checks.
                           Raise(form.PictureBox25, "MouseDoubleClick", New MouseEventArgs(MouseButtons.Left, 2, 0, 0, 0))
                           Assert.True(Starts(form, form.PictureBox25, "SPM.exe"))
                       End Using
                   End Sub)
    End Sub

    <Fact>
    Public Sub RegisterShowsTheReversedProcessorId()
        OnUiThread(Sub()
                       Dim form = StartWebGoat()
                       form.Button1.PerformClick()
                       Assert.True(form.RichTextBox2.Visible)
                       ' The fifth space-separated word of RichTextBox2, reversed, is the code to
                       ' check.
                       Dim code = StrReverse(form.RichTextBox2.Text.Split(" "c)(4))
                       ' Each "key : value" line of /proc/cpuinfo goes into a lookup by trimmed
                       ' key.
                       Dim info = File.ReadAllLines("/proc/cpuinfo").Where(Function(l) l.Contains(":")).ToLookup(Function(l) l.Split(":"c)(0).Trim(), Function(l) l.Split(":"c)(1).Trim())
                       ' With "stepping" present, the code is expected as 16 hex digits whose last
                       ' two equal (model And 15) * 16 + stepping. For example, model 158 and
                       ' stepping 10 give 14 * 16 + 10 = 234 = "EA". Otherwise it must end in the
                       ' hex form of "CPU revision".
                       If info.Contains("stepping") Then
                           Assert.Matches("^[0-9A-F]{16}$", code)
                           Assert.Equal((CInt(info("model")(0)) And 15) * 16 + CInt(info("stepping")(0)), Convert.ToInt32(code.Substring(14), 16))
                       Else
                           Assert.EndsWith(CInt(info("CPU revision")(0)).ToString("X"), code)
                       End If
                       Raise(form.RichTextBox2, "DoubleClick")
                       Assert.False(form.RichTextBox2.Visible)
                   End Sub)
    End Sub

    <Fact>
    Public Sub TrialMessageComesEveryFifteenthCall()
        OnUiThread(Sub()
                       Dim form = StartWebGoat()
                       ' pagechange is set to 0 so counting starts fresh, and one accept is
                       ' queued. Fourteen calls must leave it untaken, the fifteenth must take it,
                       ' and pagechange is expected back at 0.
                       form.pagechange = 0
                       Answer()
                       For calls = 1 To 14
                           CallPrivate(form, "Authorizaton")
                       Next
                       Assert.Equal(1, Unanswered)
                       CallPrivate(form, "Authorizaton")
                       Assert.Equal(0, Unanswered)
                       Assert.Equal(0, form.pagechange)
                   End Sub)
    End Sub

    <Fact>
    Public Sub ToolbarPicturesPressBannerAndClose()
        OnUiThread(Sub()
                       Dim form = StartWebGoat()
                       For Each number In {1, 2, 3, 4, 5, 6, 7, 8, 9, 10, 12, 13, 14, 15, 16, 17, 18, 19, 21, 22, 23, 25, 26, 27, 28}
                           ' Controls("PictureBox" & n) looks the picture up by name among the
                           ' form's direct controls.
                           Dim picture = CType(form.Controls("PictureBox" & number), PictureBox)
                           Raise(picture, "MouseDown", New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0))
                           ' Each picture is expected to show a JPEG while pressed and a PNG after
                           ' release.
                           Assert.True(picture.Image.RawFormat.Equals(ImageFormat.Jpeg))
                           Raise(picture, "MouseUp", New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0))
                           Assert.True(picture.Image.RawFormat.Equals(ImageFormat.Png))
                       Next
                       Answer()
                       ' PictureBox31 is expected to show one dialog that takes the queued accept.
                       ' PictureBox28 is then expected to close the form.
                       Press(form.PictureBox31)
                       Assert.Equal(0, Unanswered)
                       Press(form.PictureBox28)
                       Assert.True(form.IsDisposed)
                   End Sub)
    End Sub

End Class
