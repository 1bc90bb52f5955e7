Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Sets back before calling Pages, so Pages sees back as True during this call.
    ''' PictureBox27_Click follows the same pattern with forward.
    ''' </summary>
    Private Sub PictureBox26_Click(sender As Object, e As EventArgs) Handles PictureBox26.Click
        back = True
        Pages()
    End Sub

    ''' <summary>
    ''' Runs on every hover and builds a new ToolTip each time. The text and timings below are
    ''' therefore applied again on each hover, not once when the form loads.
    ''' </summary>
    Private Sub ToolTip26(sender As Object, e As EventArgs) Handles PictureBox26.MouseHover
        Dim ToolTip1 As New ToolTip()

        ' 8000 ms keeps the tip on screen for 8 seconds. 200 ms is the wait before it first
        ' appears. 100 ms is the wait before it shows again when the pointer moves to another
        ' control.
        ToolTip1.AutoPopDelay = 8000
        ToolTip1.InitialDelay = 200
        ToolTip1.ReshowDelay = 100
        ' ShowAlways lets the tip appear even while this form is not the active window.
        ToolTip1.ShowAlways = True

        ToolTip1.SetToolTip(PictureBox26, "Go Back Through The Pages Visited In This Window.")

    End Sub

    ''' <summary>
    ''' Same as PictureBox26_Click, but it raises forward instead of back before calling Pages.
    ''' </summary>
    Private Sub PictureBox27_Click(sender As Object, e As EventArgs) Handles PictureBox27.Click
        forward = True
        Pages()
    End Sub

    Private Sub ToolTip27(sender As Object, e As EventArgs) Handles PictureBox27.MouseHover
        ' Same tooltip setup as ToolTip26. The four timing values are repeated in every hover
        ' handler in Form1.ToolbarPictures.vb and Form1.Tools.vb, so a change to one has to be
        ' copied to the others.
        Dim ToolTip1 As New ToolTip()

        ToolTip1.AutoPopDelay = 8000
        ToolTip1.InitialDelay = 200
        ToolTip1.ReshowDelay = 100
        ToolTip1.ShowAlways = True

        ToolTip1.SetToolTip(PictureBox27, "Go Forward Through The Pages Visited In This Window.")

    End Sub

    ''' <summary>
    ''' Closes the form directly from the click, with no confirmation step.
    ''' </summary>
    Private Sub PictureBox28_Click(sender As Object, e As EventArgs) Handles PictureBox28.Click
        Me.Close()
    End Sub

    Private Sub ToolTip28(sender As Object, e As EventArgs) Handles PictureBox28.MouseHover
        Dim ToolTip1 As New ToolTip()

        ToolTip1.AutoPopDelay = 8000
        ToolTip1.InitialDelay = 200
        ToolTip1.ReshowDelay = 100
        ToolTip1.ShowAlways = True

        ToolTip1.SetToolTip(PictureBox28, "Close WebGoat64.")

    End Sub

    ''' <summary>
    ''' The welcome banner comes from MessageBoxTimer. The MouseDown and MouseUp handlers for
    ''' PictureBox31 in Form1.Tools.vb are empty, so this picture never swaps to a pressed image.
    ''' </summary>
    Private Sub PictureBox31_Click(sender As Object, e As EventArgs) Handles PictureBox31.Click
        MessageBoxTimer()
    End Sub

    ''' <summary>
    ''' Same tooltip setup as ToolTip26, with only the text changed.
    ''' </summary>
    Private Sub ToolTip31(sender As Object, e As EventArgs) Handles PictureBox31.MouseHover
        Dim ToolTip1 As New ToolTip()

        ToolTip1.AutoPopDelay = 8000
        ToolTip1.InitialDelay = 200
        ToolTip1.ReshowDelay = 100
        ToolTip1.ShowAlways = True

        ToolTip1.SetToolTip(PictureBox31, "Show The Welcome Banner.")

    End Sub

    ' Every toolbar picture below shows its pressed picture (.jpg) on MouseDown and its released
    ' picture (.png) on MouseUp, named after the button's job and read from the current directory.

    Private Sub PictureBox1_MouseUp(sender As Object, e As MouseEventArgs) Handles PictureBox1.MouseUp
        ' If back.png is not in the current directory, Image.FromFile throws out of this handler.
        ' The dialog handlers in Form1.Tools.vb set that directory back to path, so these names
        ' resolve there.
        PictureBox1.Image = Image.FromFile("back.png")
    End Sub

    Private Sub PictureBox1_MouseDown(sender As Object, e As MouseEventArgs) Handles PictureBox1.MouseDown
        ' Image.FromFile keeps the file open for as long as the loaded Image lives, so back.jpg
        ' stays locked while it is shown.
        PictureBox1.Image = Image.FromFile("back.jpg")
    End Sub

    Private Sub PictureBox2_MouseUp(sender As Object, e As MouseEventArgs) Handles PictureBox2.MouseUp
        PictureBox2.Image = Image.FromFile("forward.png")
    End Sub

    Private Sub PictureBox2_MouseDown(sender As Object, e As MouseEventArgs) Handles PictureBox2.MouseDown
        PictureBox2.Image = Image.FromFile("forward.jpg")
    End Sub

    Private Sub PictureBox3_MouseUp(sender As Object, e As MouseEventArgs) Handles PictureBox3.MouseUp
        PictureBox3.Image = Image.FromFile("home.png")
    End Sub

    Private Sub PictureBox3_MouseDown(sender As Object, e As MouseEventArgs) Handles PictureBox3.MouseDown
        PictureBox3.Image = Image.FromFile("home.jpg")
    End Sub

    Private Sub PictureBox4_MouseUp(sender As Object, e As MouseEventArgs) Handles PictureBox4.MouseUp
        ' The file name contains a space and is passed exactly as written, relative to the current
        ' directory.
        PictureBox4.Image = Image.FromFile("set home.png")
    End Sub

    Private Sub PictureBox4_MouseDown(sender As Object, e As MouseEventArgs) Handles PictureBox4.MouseDown
        PictureBox4.Image = Image.FromFile("set home.jpg")
    End Sub

    Private Sub PictureBox5_MouseUp(sender As Object, e As MouseEventArgs) Handles PictureBox5.MouseUp
        PictureBox5.Image = Image.FromFile("refresh.png")
    End Sub

    Private Sub PictureBox5_MouseDown(sender As Object, e As MouseEventArgs) Handles PictureBox5.MouseDown
        PictureBox5.Image = Image.FromFile("refresh.jpg")
    End Sub

    Private Sub PictureBox6_MouseUp(sender As Object, e As MouseEventArgs) Handles PictureBox6.MouseUp
        PictureBox6.Image = Image.FromFile("favorites.png")
    End Sub

    Private Sub PictureBox6_MouseDown(sender As Object, e As MouseEventArgs) Handles PictureBox6.MouseDown
        PictureBox6.Image = Image.FromFile("favorites.jpg")
    End Sub

    Private Sub PictureBox7_MouseUp(sender As Object, e As MouseEventArgs) Handles PictureBox7.MouseUp
        PictureBox7.Image = Image.FromFile("add favorite.png")
    End Sub

    Private Sub PictureBox7_MouseDown(sender As Object, e As MouseEventArgs) Handles PictureBox7.MouseDown
        PictureBox7.Image = Image.FromFile("add favorite.jpg")
    End Sub

    Private Sub PictureBox8_MouseUp(sender As Object, e As MouseEventArgs) Handles PictureBox8.MouseUp
        PictureBox8.Image = Image.FromFile("go.png")
    End Sub

    Private Sub PictureBox8_MouseDown(sender As Object, e As MouseEventArgs) Handles PictureBox8.MouseDown
        PictureBox8.Image = Image.FromFile("go.jpg")
    End Sub

    Private Sub PictureBox9_MouseUp(sender As Object, e As MouseEventArgs) Handles PictureBox9.MouseUp
        PictureBox9.Image = Image.FromFile("help.png")
    End Sub

    Private Sub PictureBox9_MouseDown(sender As Object, e As MouseEventArgs) Handles PictureBox9.MouseDown
        PictureBox9.Image = Image.FromFile("help.jpg")
    End Sub

    Private Sub PictureBox10_MouseUp(sender As Object, e As MouseEventArgs) Handles PictureBox10.MouseUp
        ' Each press and release loads a new Image from disk, with no caching between clicks.
        PictureBox10.Image = Image.FromFile("youtube.png")
    End Sub

    Private Sub PictureBox10_MouseDown(sender As Object, e As MouseEventArgs) Handles PictureBox10.MouseDown
        PictureBox10.Image = Image.FromFile("youtube.jpg")
    End Sub

    Private Sub PictureBox12_MouseUp(sender As Object, e As MouseEventArgs) Handles PictureBox12.MouseUp
        PictureBox12.Image = Image.FromFile("twitter.png")
    End Sub

    Private Sub PictureBox12_MouseDown(sender As Object, e As MouseEventArgs) Handles PictureBox12.MouseDown
        PictureBox12.Image = Image.FromFile("twitter.jpg")
    End Sub

    Private Sub PictureBox13_MouseUp(sender As Object, e As MouseEventArgs) Handles PictureBox13.MouseUp
        PictureBox13.Image = Image.FromFile("steam.png")
    End Sub

    Private Sub PictureBox13_MouseDown(sender As Object, e As MouseEventArgs) Handles PictureBox13.MouseDown
        PictureBox13.Image = Image.FromFile("steam.jpg")
    End Sub

    Private Sub PictureBox14_MouseUp(sender As Object, e As MouseEventArgs) Handles PictureBox14.MouseUp
        PictureBox14.Image = Image.FromFile("linkedin.png")
    End Sub

    Private Sub PictureBox14_MouseDown(sender As Object, e As MouseEventArgs) Handles PictureBox14.MouseDown
        PictureBox14.Image = Image.FromFile("linkedin.jpg")
    End Sub

    Private Sub PictureBox15_MouseUp(sender As Object, e As MouseEventArgs) Handles PictureBox15.MouseUp
        PictureBox15.Image = Image.FromFile("google.png")
    End Sub

    Private Sub PictureBox15_MouseDown(sender As Object, e As MouseEventArgs) Handles PictureBox15.MouseDown
        PictureBox15.Image = Image.FromFile("google.jpg")
    End Sub

    Private Sub PictureBox16_MouseUp(sender As Object, e As MouseEventArgs) Handles PictureBox16.MouseUp
        PictureBox16.Image = Image.FromFile("facebook.png")
    End Sub

    Private Sub PictureBox16_MouseDown(sender As Object, e As MouseEventArgs) Handles PictureBox16.MouseDown
        PictureBox16.Image = Image.FromFile("facebook.jpg")
    End Sub

    Private Sub PictureBox17_MouseUp(sender As Object, e As MouseEventArgs) Handles PictureBox17.MouseUp
        PictureBox17.Image = Image.FromFile("print.png")
    End Sub

    Private Sub PictureBox17_MouseDown(sender As Object, e As MouseEventArgs) Handles PictureBox17.MouseDown
        PictureBox17.Image = Image.FromFile("print.jpg")
    End Sub

    Private Sub PictureBox18_MouseUp(sender As Object, e As MouseEventArgs) Handles PictureBox18.MouseUp
        PictureBox18.Image = Image.FromFile("stop.png")
    End Sub

    Private Sub PictureBox18_MouseDown(sender As Object, e As MouseEventArgs) Handles PictureBox18.MouseDown
        PictureBox18.Image = Image.FromFile("stop.jpg")
    End Sub

    Private Sub PictureBox19_MouseUp(sender As Object, e As MouseEventArgs) Handles PictureBox19.MouseUp
        PictureBox19.Image = Image.FromFile("reddit.png")
    End Sub

    Private Sub PictureBox19_MouseDown(sender As Object, e As MouseEventArgs) Handles PictureBox19.MouseDown
        PictureBox19.Image = Image.FromFile("reddit.jpg")
    End Sub

    Private Sub PictureBox21_MouseUp(sender As Object, e As MouseEventArgs) Handles PictureBox21.MouseUp
        PictureBox21.Image = Image.FromFile("multibrowser.png")
    End Sub

    Private Sub PictureBox21_MouseDown(sender As Object, e As MouseEventArgs) Handles PictureBox21.MouseDown
        PictureBox21.Image = Image.FromFile("multibrowser.jpg")
    End Sub

    Private Sub PictureBox22_MouseUp(sender As Object, e As MouseEventArgs) Handles PictureBox22.MouseUp
        PictureBox22.Image = Image.FromFile("screenshot.png")
    End Sub

    Private Sub PictureBox22_MouseDown(sender As Object, e As MouseEventArgs) Handles PictureBox22.MouseDown
        PictureBox22.Image = Image.FromFile("screenshot.jpg")
    End Sub

    Private Sub PictureBox23_MouseUp(sender As Object, e As MouseEventArgs) Handles PictureBox23.MouseUp
        PictureBox23.Image = Image.FromFile("note.png")
    End Sub

    Private Sub PictureBox23_MouseDown(sender As Object, e As MouseEventArgs) Handles PictureBox23.MouseDown
        PictureBox23.Image = Image.FromFile("note.jpg")
    End Sub

    Private Sub PictureBox25_MouseUp(sender As Object, e As MouseEventArgs) Handles PictureBox25.MouseUp
        PictureBox25.Image = Image.FromFile("email.png")
    End Sub

    Private Sub PictureBox25_MouseDown(sender As Object, e As MouseEventArgs) Handles PictureBox25.MouseDown
        PictureBox25.Image = Image.FromFile("email.jpg")
    End Sub

    ''' <summary>
    ''' PictureBox26 also handles Click. WinForms raises MouseDown, then Click, then MouseUp, so
    ''' page back.jpg is on screen while Pages runs, and page back.png returns after it.
    ''' </summary>
    Private Sub PictureBox26_MouseUp(sender As Object, e As MouseEventArgs) Handles PictureBox26.MouseUp
        PictureBox26.Image = Image.FromFile("page back.png")
    End Sub

    Private Sub PictureBox26_MouseDown(sender As Object, e As MouseEventArgs) Handles PictureBox26.MouseDown
        PictureBox26.Image = Image.FromFile("page back.jpg")
    End Sub

    ''' <summary>
    ''' Same order as PictureBox26: page forward.jpg stays on screen through PictureBox27_Click and
    ''' its call to Pages.
    ''' </summary>
    Private Sub PictureBox27_MouseUp(sender As Object, e As MouseEventArgs) Handles PictureBox27.MouseUp
        PictureBox27.Image = Image.FromFile("page forward.png")
    End Sub

    Private Sub PictureBox27_MouseDown(sender As Object, e As MouseEventArgs) Handles PictureBox27.MouseDown
        PictureBox27.Image = Image.FromFile("page forward.jpg")
    End Sub

    ''' <summary>
    ''' In WinForms' event order, Click, and so Me.Close in PictureBox28_Click, comes before this
    ''' MouseUp.
    ''' </summary>
    Private Sub PictureBox28_MouseUp(sender As Object, e As MouseEventArgs) Handles PictureBox28.MouseUp
        PictureBox28.Image = Image.FromFile("close.png")
    End Sub

    Private Sub PictureBox28_MouseDown(sender As Object, e As MouseEventArgs) Handles PictureBox28.MouseDown
        PictureBox28.Image = Image.FromFile("close.jpg")
    End Sub

End Class
