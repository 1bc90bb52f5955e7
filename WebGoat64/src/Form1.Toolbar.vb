Imports System.IO
Imports System.Media
Imports System.Diagnostics.Process
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    Private Sub TextBox1_Click(sender As Object, e As EventArgs) Handles TextBox1.Click
        TextBox1.SelectionStart = 0
        TextBox1.SelectionLength = TextBox1.Text.Length
        TextBox1.Text = "" 'clear Url box
        newtext = True
        ' Make a file named lblist.txt that will hold urls to automatically be played back
        Dim i As Integer
        ' Seeds a missing list with one entry so the list shown below is never empty. WriteLine
        ' puts quotes around strings and LineInput keeps them, so that entry appears with its
        ' quotes.
        If File.Exists("lblist.txt") = False Then
            FileOpen(1, "lblist.txt", OpenMode.Output)
            WriteLine(1, "Clear This List")
            FileClose(1)
        End If
        ' Cleared first so repeated clicks reload the file instead of adding its lines again.
        ListBox1.Items.Clear()
        If File.Exists("lblist.txt") = True Then
            FileOpen(1, "lblist.txt", OpenMode.Input)
            ' lblist is filled from index 1 and index 0 is unused. It must already be sized for
            ' every line in the file, as no bound is checked here.
            totalurls = 0
            Do While Not EOF(1)
                totalurls = totalurls + 1
                lblist(totalurls) = LineInput(1)
            Loop
            FileClose(1)
        End If
        For i = 1 To totalurls
            ListBox1.Items.Add(lblist(i))
        Next i
        ListBox1.Visible = True
    End Sub

    Private Sub TextBox2_TextChanged(sender As Object, e As EventArgs) Handles TextBox2.TextChanged
        Try
            zoomfactor = TextBox2.Text   'zoombox control on browse to sola page
            ' CInt throws on text that is not a number. The empty Catch then leaves originalzoom
            ' unchanged, though zoomfactor already holds the new text.
            originalzoom = CInt(zoomfactor)
        Catch
        End Try
        ' Val returns 0 for text that does not start with a number, so such input fails the lower
        ' bound and the last value that passed CInt is restored.
        If Val(zoomfactor) < 1 Or Val(zoomfactor) > 1000 Then  'don't make them crash the browser
            zoomfactor = CStr(originalzoom)
        End If
        Try
            ' Val gives a Double, which is rounded to a whole percent when stored in the Integer.
            Dim iZoom As Integer = Val(zoomfactor)
            ' Late-bound call through the ActiveX object. Any failure is ignored, so typing in the
            ' box never raises an error.
            WebBrowser1.ActiveXInstance.ExecWB(Exec.OLECMDID_OPTICAL_ZOOM, ExecOpt.OLECMDEXECOPT_DODEFAULT, iZoom)
        Catch ex As Exception
        End Try
    End Sub

    Private Sub TextBox2_Leave(sender As Object, e As EventArgs) Handles TextBox2.Leave
        ' An emptied box is refilled with the last zoomfactor; setting Text raises TextChanged,
        ' which applies that zoom again.
        If TextBox2.Text = "" Then
            TextBox2.Text = zoomfactor
        End If
        Zoom()
    End Sub

    Private Sub TextBox2_Click(sender As Object, e As EventArgs) Handles TextBox2.Click
        TextBox2.SelectionStart = 0
        TextBox2.SelectionLength = TextBox2.Text.Length
    End Sub

    Private Sub PictureBox1_Click(sender As Object, e As EventArgs) Handles PictureBox1.Click    'back button
        On Error Resume Next
        Zoom()
        WebBrowser1.GoBack()
    End Sub

    Private Sub PictureBox2_Click(sender As Object, e As EventArgs) Handles PictureBox2.Click    'forward button
        On Error Resume Next
        Zoom()
        WebBrowser1.GoForward()
    End Sub

    Private Sub PictureBox3_Click(sender As Object, e As EventArgs) Handles PictureBox3.Click    'home button
        ' Read on every click, so a home page saved by PictureBox4 takes effect without a restart;
        ' a missing homepage.txt throws here.
        homepage = My.Computer.FileSystem.ReadAllText("homepage.txt") ' Read the entire file into a string.
        history = history + 1
        url(history) = homepage
        TextBox1.Text = url(history)
        ' Inception.bmp is read from the current directory on each click and must exist there.
        PictureBox29.Image = Image.FromFile("Inception.bmp")
        Zoom()
        WebBrowser1.Navigate(TextBox1.Text)
    End Sub

    Private Sub PictureBox4_Click(sender As Object, e As EventArgs) Handles PictureBox4.Click
        My.Computer.FileSystem.WriteAllText("homepage.txt", TextBox1.Text, False) 'change homepage.txt to current url
    End Sub

    Private Sub PictureBox5_Click(sender As Object, e As EventArgs) Handles PictureBox5.Click 'Refresh page
        WebBrowser1.Refresh()
    End Sub

    Private Sub picturebox5_Hover(sender As Object, e As EventArgs) Handles PictureBox5.MouseHover
        'Displays the tooltip.
        Dim toolTip1 As New ToolTip()
        ' Delays are in milliseconds: the tip shows after 0.2 s and stays for 8 s.
        toolTip1.AutoPopDelay = 8000
        toolTip1.InitialDelay = 200
        toolTip1.ReshowDelay = 100
        toolTip1.ShowAlways = True
        Call toolTip1.SetToolTip(PictureBox5, "Refresh the Page")
    End Sub

    Private Sub picturebox4_Hover(sender As Object, e As EventArgs) Handles PictureBox4.MouseHover
        'Displays the tooltip.
        Dim toolTip1 As New ToolTip()
        toolTip1.AutoPopDelay = 8000
        toolTip1.InitialDelay = 200
        toolTip1.ReshowDelay = 100
        toolTip1.ShowAlways = True
        Call toolTip1.SetToolTip(PictureBox4, "Make This Your Home Page")
    End Sub

    Private Sub picturebox3_Hover(sender As Object, e As EventArgs) Handles PictureBox3.MouseHover
        'Displays the tooltip.
        Dim toolTip1 As New ToolTip()
        toolTip1.AutoPopDelay = 8000
        toolTip1.InitialDelay = 200
        toolTip1.ReshowDelay = 100
        toolTip1.ShowAlways = True
        Call toolTip1.SetToolTip(PictureBox3, "Go To Your Home Page")
    End Sub

    Private Sub textbox2_Hover(sender As Object, e As EventArgs) Handles TextBox2.MouseHover
        'Displays the tooltip.
        Dim toolTip1 As New ToolTip()
        toolTip1.AutoPopDelay = 8000
        toolTip1.InitialDelay = 200
        toolTip1.ReshowDelay = 100
        toolTip1.ShowAlways = True
        Call toolTip1.SetToolTip(TextBox2, "Enter A Zoom Value To Chage Page Size" + vbLf + vbCr + "Press <ENTER> To Save As Your Default Zoom Level " + vbLf + vbCr + "Double-Click To Set Page To Your Default Zoom Level")
    End Sub

    Private Sub PictureBox6_Click(sender As Object, e As EventArgs) Handles PictureBox6.Click     ' choose favorite file
        On Error Resume Next
        nolist = True

        ' Relative names such as lblist.txt, homepage.txt and Inception.bmp resolve against the
        ' current directory, so it is set back to path at the end. On Error Resume Next lets that
        ' reset run even when reading the file fails.
        Directory.SetCurrentDirectory(favpath)
        Dim dlg As New OpenFileDialog
        dlg.InitialDirectory = favpath
        dlg.Filter = " url files (*.url)|*.url"
        If dlg.ShowDialog() <> Windows.Forms.DialogResult.Cancel Then

            ' A chosen name that begins with http is used as the address itself, without opening a
            ' file.
            If Mid(dlg.FileName, 1, 4) = "http" Then
                loadpage = dlg.FileName
            Else
                If Mid(dlg.FileName, 1, 5) = "-url " Then
                    ' The fourth argument of Replace is the start position, so every "-url " in
                    ' the name is removed, not only the leading one; "-url C:\fav\a.url" becomes
                    ' "C:\fav\a.url".
                    loadpage = Replace(dlg.FileName, "-url ", "", 1)
                    dlg.FileName = loadpage
                End If
                FileOpen(1, dlg.FileName, OpenMode.Input)
                Dim pagez As String
                Dim i As Integer = 0
                While Not EOF(1)
                    i = i + 1
                    pagez = LineInput(1)
                    page(i) = pagez
                    ' The loop stops at the first line starting with BASE or URL=, so whichever
                    ' comes first in the file decides the address. If neither appears, loadpage
                    ' keeps its previous value and that is navigated to.
                    If Mid(page(i), 1, 4) = "BASE" Then
                        temp = page(i)
                        loadpage = Mid(temp, 9, Len(temp) - 8)  'added 9
                        Exit While
                    End If
                    If Mid(page(i), 1, 4) = "URL=" Then
                        temp = page(i)
                        loadpage = Mid(temp, 5, Len(temp) - 4)
                        Exit While
                    End If
                End While
                FileClose(1)
            End If

            WebBrowser1.Navigate(loadpage)
        End If

        Directory.SetCurrentDirectory(path)
    End Sub

    Private Sub picturebox6_Hover(sender As Object, e As EventArgs) Handles PictureBox6.MouseHover
        'Displays the tooltip.
        Dim toolTip1 As New ToolTip()
        toolTip1.AutoPopDelay = 8000
        toolTip1.InitialDelay = 200
        toolTip1.ReshowDelay = 100
        toolTip1.ShowAlways = True
        Call toolTip1.SetToolTip(PictureBox6, "Favorite Website List")
    End Sub

    Private Sub PictureBox7_Click(sender As Object, e As EventArgs) Handles PictureBox7.Click    'create favorite tab button
        ' Switched so the dialog opens in favpath; the end of this method restores path so
        ' relative file names elsewhere resolve again.
        Directory.SetCurrentDirectory(favpath)
        Dim dlg As New SaveFileDialog
        dlg.Filter = "url Files|*.url"
        dlg.InitialDirectory = favpath
        dlg.FilterIndex = 1
        dlg.ShowDialog()

        ' FileName is "" when the dialog is cancelled; comparing a string with Nothing in VB
        ' treats Nothing as "", so a cancel writes no file.
        If dlg.FileName <> Nothing Then
            Using outputFile As New StreamWriter(dlg.FileName)
                ' Stores the address twice, after BASEURL= and InternetShortcutURL=, with lines
                ' separated by a lone carriage return.
                shortcutstring = "[DEFAULT]" + vbCr + "BASEURL=" + TextBox1.Text + vbCr + "{C48F5D11-D4C9-4CC3-BE44-062B9E219CCD}" + vbCr + "InternetShortcutURL=" + TextBox1.Text + vbCr + "IconIndex=0"
                outputFile.Write(shortcutstring)
            End Using
        End If
        Directory.SetCurrentDirectory(path)
    End Sub

    Private Sub picturebox7_Hover(sender As Object, e As EventArgs) Handles PictureBox7.MouseHover
        'Displays the tooltip.
        Dim toolTip1 As New ToolTip()
        toolTip1.AutoPopDelay = 8000
        toolTip1.InitialDelay = 200
        toolTip1.ReshowDelay = 100
        toolTip1.ShowAlways = True
        Call toolTip1.SetToolTip(PictureBox7, "Add This Page To Favorite Website List")
    End Sub

    Private Sub Pages()
        ' back steps the index down by one and forward steps it up by one, and each flag is
        ' cleared after use. With both set, the steps cancel and the page at the starting index
        ' loads last.
        If back = True Then
            history = history - 1
            TextBox1.Text = url(history) 'show the url in textbox1
            WebBrowser1.Navigate(url(history))
            back = False
        End If

        If forward = True Then
            history = history + 1 'add 1 to url() array so that history is properly maintained
            TextBox1.Text = url(history) 'show the url in textbox1
            PictureBox29.Image = Image.FromFile("Inception.bmp")
            WebBrowser1.Navigate(url(history))
            forward = False
        End If
    End Sub

    Private Sub PictureBox8_Click(sender As Object, e As EventArgs) Handles PictureBox8.Click
        history = history + 1 'add 1 to url() array so that history is properly maintained
        PictureBox29.Image = Image.FromFile("Inception.bmp")
        WebBrowser1.Navigate(TextBox1.Text) 'navigates to whatever is typed in url box
        url(history) = TextBox1.Text ' DocumentCompleted puts the actual Name of the page in both
    End Sub

    Private Sub textBox1_KeyDown(sender As Object, e As KeyEventArgs) Handles TextBox1.KeyDown
        ' Each Ctrl combination appends one ending and navigates: Enter .com, N .net, O .org, G
        ' .gov, E .edu. "example" with Ctrl+Enter becomes "example.com". Modifiers must equal
        ' Control alone, so Ctrl+Shift+Enter falls through to the plain Enter branch.
        If e.Modifiers = Keys.Control AndAlso e.KeyCode = Keys.Enter Then 'if user has ctrl-enter
            ' history is advanced before the address is stored, so url(history) holds the newest
            ' entry; url must be large enough for every step.
            history = history + 1 'add 1 to url() array so that history is properly maintained
            TextBox1.Text = TextBox1.Text + ".com" ' modify the textbox with the correct ending 
            WebBrowser1.Navigate(TextBox1.Text) 'navigate to that page
            url(history) = TextBox1.Text
            legiturl = True
        ElseIf e.Modifiers = Keys.Control AndAlso e.KeyCode = Keys.N Then 'if user has ctrl-n
            history = history + 1 'add 1 to url() array so that history is properly maintained
            TextBox1.Text = TextBox1.Text + ".net" ' modify the textbox with the correct ending 
            WebBrowser1.Navigate(TextBox1.Text) 'navigate to that page
            url(history) = TextBox1.Text
            legiturl = True
        ElseIf e.Modifiers = Keys.Control AndAlso e.KeyCode = Keys.O Then ' if the user has hit ctrl-o
            history = history + 1 'add 1 to url() array so that history is properly maintained
            TextBox1.Text = TextBox1.Text + ".org" ' modify the textbox with the correct ending 
            WebBrowser1.Navigate(TextBox1.Text) 'navigate to that page
            url(history) = TextBox1.Text
            legiturl = True
        ElseIf e.Modifiers = Keys.Control AndAlso e.KeyCode = Keys.G Then ' if the user has hit ctrl-g
            history = history + 1 'add 1 to url() array so that history is properly maintained
            TextBox1.Text = TextBox1.Text + ".gov" ' modify the textbox with the correct ending 
            WebBrowser1.Navigate(TextBox1.Text) 'navigate to that page
            url(history) = TextBox1.Text
            legiturl = True
        ElseIf e.Modifiers = Keys.Control AndAlso e.KeyCode = Keys.E Then ' if the user hits ctrl-e
            history = history + 1 'add 1 to url() array so that history is properly maintained
            TextBox1.Text = TextBox1.Text + ".edu" ' modify the textbox with the correct ending 
            WebBrowser1.Navigate(TextBox1.Text) 'navigate to that page
            url(history) = TextBox1.Text
            legiturl = True
        Else
            If e.KeyCode = Keys.Enter Then 'if their url has no extensions, look for . after search words
                ' Any "." anywhere marks the text as an address: "news.site" is navigated to,
                ' "cats dogs" is searched.
                For i As Integer = 1 To Len(TextBox1.Text)
                    If Mid(TextBox1.Text, i, 1) = "." Then legiturl = True
                Next
            End If
            ' legiturl stays True until the page completes, so only Enter navigates here.
            If legiturl = True And e.KeyCode = Keys.Enter Then 'if they have typed .com, .org, .net, .edu or .gov let the browser decide
                history = history + 1 'complete url in textbox1, navigate to that page, 
                WebBrowser1.Navigate(TextBox1.Text)
                url(history) = TextBox1.Text
            ElseIf e.KeyCode = Keys.Enter And legiturl = False Then  'otherwise search for it
                ' Reached only by Enter on text with no "."; the text is escaped into the query.
                Dim search As String = Uri.EscapeDataString(TextBox1.Text)
                WebBrowser1.Navigate("https://www.google.com/?=" + search + "&" + search + "&q=" + search + "#q=" + search)
            End If
        End If
        ' Any key press in the box hides the recent-address list that a click opened.
        ListBox1.Visible = False
    End Sub

    Private Sub PictureBox9_Click(sender As Object, e As EventArgs) Handles PictureBox9.Click 'HELP
        Dim help = My.Computer.FileSystem.ReadAllText("help.txt") ' Read the entire file into a string.
        RichTextBox1.Visible = True
        RichTextBox1.BringToFront()

        ' Setting the text raises TextChanged when the value differs, which reapplies the zoom.
        TextBox2.Text = zoomfactor
        RichTextBox1.Text = "DOUBLE-CLICK ANYWHERE IN THIS WINDOW TO CLOSE IT." & vbCrLf & vbLf & help
    End Sub

    Private Sub PictureBox16_Click(sender As Object, e As EventArgs) Handles PictureBox16.Click  'Facebook
        history = history + 1 'add 1 to url() array so that history is properly maintained
        url(history) = "http://www.facebook.com"
        TextBox1.Text = url(history)
        PictureBox29.Image = Image.FromFile("Inception.bmp")
        nolist = True
        WebBrowser1.Navigate(TextBox1.Text)
    End Sub

    Private Sub PictureBox10_Click(sender As Object, e As EventArgs) Handles PictureBox10.Click  'Youtube
        history = history + 1 'add 1 to url() array so that history is properly maintained
        url(history) = "http://www.youtube.com/"
        TextBox1.Text = url(history)
        PictureBox29.Image = Image.FromFile("Inception.bmp")
        nolist = True
        WebBrowser1.Navigate(TextBox1.Text)
    End Sub

    Private Sub PictureBox12_Click(sender As Object, e As EventArgs) Handles PictureBox12.Click  'twitter
        history = history + 1 'add 1 to url() array so that history is properly maintained
        url(history) = "https://twitter.com/"
        TextBox1.Text = url(history)
        PictureBox29.Image = Image.FromFile("Inception.bmp")
        nolist = True
        WebBrowser1.Navigate(TextBox1.Text)
    End Sub

    Private Sub PictureBox13_Click(sender As Object, e As EventArgs) Handles PictureBox13.Click  'steam
        history = history + 1 'add 1 to url() array so that history is properly maintained
        url(history) = "http://store.steampowered.com/"
        TextBox1.Text = url(history)
        PictureBox29.Image = Image.FromFile("Inception.bmp")
        nolist = True
        WebBrowser1.Navigate(TextBox1.Text)
    End Sub

    Private Sub PictureBox14_Click(sender As Object, e As EventArgs) Handles PictureBox14.Click  'linkedin
        history = history + 1 'add 1 to url() array so that history is properly maintained
        url(history) = "https://www.linkedin.com/"
        TextBox1.Text = url(history)
        PictureBox29.Image = Image.FromFile("Inception.bmp")
        nolist = True
        WebBrowser1.Navigate(TextBox1.Text)
    End Sub
    Private Sub PictureBox15_Click(sender As Object, e As EventArgs) Handles PictureBox15.Click  'google
        history = history + 1 'add 1 to url() array so that history is properly maintained
        url(history) = "https://www.google.com/"
        TextBox1.Text = url(history)
        PictureBox29.Image = Image.FromFile("Inception.bmp")
        nolist = True
        WebBrowser1.Navigate(TextBox1.Text)
    End Sub

    Private Sub PictureBox11_Click(sender As Object, e As EventArgs) Handles PictureBox11.Click
        If TrackBar1.Visible = True Then
            TrackBar1.SendToBack()
            TrackBar1.Visible = False
            ' The picture follows the slider's visibility: links.png while hidden, links.jpg while
            ' shown.
            PictureBox11.Image = Image.FromFile("links.png")
        ElseIf TrackBar1.Visible = False Then
            TrackBar1.Visible = True
            TrackBar1.BringToFront()
            PictureBox11.Image = Image.FromFile("links.jpg")
        End If
    End Sub

    Private Sub picturebox11_Hover(sender As Object, e As EventArgs) Handles PictureBox11.MouseHover
        'Displays the tooltip.
        Dim toolTip1 As New ToolTip()
        toolTip1.AutoPopDelay = 8000
        toolTip1.InitialDelay = 200
        toolTip1.ReshowDelay = 100
        toolTip1.ShowAlways = True
        Call toolTip1.SetToolTip(PictureBox11, "Toggle The Zoom Sliding Control Off/On")
    End Sub

    Public Sub MessageBoxTimer() 'show a dialog box banner that disappears after so many seconds
        Dim ws


        ws = CreateObject("WScript.Shell")
        Dim seconds As Integer = 3
        Dim Answer = ws.Popup("Web Goat by Alex Sample" & vbLf & vbCr & "Copyright 2014", seconds, "Welcome!", -1)
        Select Case Answer
            Case 1
                ' The user clicked OK in the pop-up message box.
            Case -1
                ' The user did not click a button before the specified number of seconds passed.
            Case Else
                ' Another button selected.
        End Select
    End Sub

    Private Sub PictureBox17_Click(sender As Object, e As EventArgs) Handles PictureBox17.Click
        WebBrowser1.ShowPrintDialog()
        On Error Resume Next
    End Sub

    Private Sub PictureBox18_Click(sender As Object, e As EventArgs) Handles PictureBox18.Click
        WebBrowser1.Stop()
    End Sub

    Private Sub PictureBox22_Click(sender As Object, e As EventArgs) Handles PictureBox22.Click
        Dim b As Rectangle = WebBrowser1.Bounds
        Dim r As Rectangle = WebBrowser1.ClientRectangle
        ' Only the Left and Top of r are used below. The fixed 8, 28 is added to the form's screen
        ' position and the browser's offset in the form. With the form at 100, 50 and the browser
        ' at 0, 40, the capture starts at 108, 118.
        r = New Rectangle(8, 28, r.Width, r.Height)
        Dim p As Point = New Point(Me.Left + b.Left + r.Left, Me.Top + b.Top + r.Top)
        ' The bitmap takes the browser's full Bounds size, so the shot is as large as the control.
        Dim z As New Bitmap(b.Width, b.Height, System.Drawing.Imaging.PixelFormat.Format32bppArgb)
        Dim g As Graphics = Graphics.FromImage(z)
        ' CopyFromScreen copies what is on screen at that moment, so any window covering the
        ' browser appears in the saved image.
        g.CopyFromScreen(p, New Point(0, 0), b.Size, CopyPixelOperation.SourceCopy)
        g.Dispose()
        If PictureBox24.Image IsNot Nothing Then PictureBox24.Image.Dispose()
        PictureBox24.Image = z

        Dim dlg As New SaveFileDialog
        dlg.Filter = "Image Files|*.bmp"
        dlg.FilterIndex = 1
        dlg.ShowDialog()

        ' SaveFileDialog leaves FileName as "" on Cancel, and VB string comparison treats Nothing
        ' as "", so this test is False after a cancel and nothing is saved.
        If dlg.FileName <> Nothing Then
            PictureBox24.Image.Save(dlg.FileName, System.Drawing.Imaging.ImageFormat.Bmp)
        End If
    End Sub

    Private Sub PictureBox19_Click(sender As Object, e As EventArgs) Handles PictureBox19.Click
        PictureBox29.Image = Image.FromFile("Inception.bmp")
        WebBrowser1.Navigate("http://www.reddit.com/")
    End Sub

    Private Sub ToolTip22(sender As Object, e As EventArgs) Handles PictureBox22.MouseHover
        'Displays the tooltip.
        Dim toolTip1 As New ToolTip()
        toolTip1.AutoPopDelay = 8000
        toolTip1.InitialDelay = 200
        toolTip1.ReshowDelay = 100
        toolTip1.ShowAlways = True
        Call toolTip1.SetToolTip(PictureBox22, "Save A Screenshot")
    End Sub

    Private Sub OpenFromShortcut()
        Zoom()
        ' The fourth argument of Replace is the start position, not a count, so every double quote
        ' is removed; with start 1 nothing is cut from the front. A quoted "C:\fav\a b.url"
        ' becomes C:\fav\a b.url.
        loadpage = Replace(args, """", "", 1)
        MsgBox(loadpage)
        ' zoom.txt must exist in the current directory; its whole text becomes the zoom value.
        zoomfactor = My.Computer.FileSystem.ReadAllText("zoom.txt") ' Read the entire file into a string.
        newbrowser = True
        TextBox2.Text = zoomfactor
        history = history + 1
        ' The popup waits up to three seconds, so navigation starts only after it closes.
        MessageBoxTimer()
        ' Pages only moves when back or forward is set.
        Pages()
        TextBox2.Text = zoomfactor
        TextBox1.AcceptsReturn = True
        PictureBox29.Image = Image.FromFile("Inception.bmp")
        WebBrowser1.Navigate(loadpage)
    End Sub

    Private Sub ofs()
        ' Drops the last five characters of args; args shorter than five gives Mid a negative
        ' length, and it throws.
        Dim temp = Mid(args, 1, Len(args) - 5)
        Dim i As Integer = 0
        For i = 1 To Len(args)
            ' Each match overwrites loadpage, so the last "w" in temp decides the result.
            If Mid(temp, i, 1) = "w" Then loadpage = Mid(temp, i, Len(args) - i)
        Next
    End Sub

    Private Sub PictureBox21_Click(sender As Object, e As EventArgs) Handles PictureBox21.Click
        Process.Start("MultiBrowse.exe")
    End Sub

    Private Sub ToolTip21(sender As Object, e As EventArgs) Handles PictureBox21.MouseHover
        'Displays the tooltip.
        Dim toolTip1 As New ToolTip()
        toolTip1.AutoPopDelay = 8000
        toolTip1.InitialDelay = 200
        toolTip1.ReshowDelay = 100
        toolTip1.ShowAlways = True
        Call toolTip1.SetToolTip(PictureBox21, "Open The MultiBrowser")
    End Sub

    Private Sub WebBrowser1_NewWindow(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles WebBrowser1.NewWindow
        ' Cancelling stops a separate window from opening; the page loads in this browser instead.
        e.Cancel = True ' Cancels new window

        ' StatusText is taken as the target address; whatever it holds at that moment is passed to
        ' Navigate.
        Dim statusurl As String = WebBrowser1.StatusText 'gets url from status bar
        PictureBox29.Image = Image.FromFile("Inception.bmp")
        WebBrowser1.Navigate(statusurl) 'Loads new url in same window
    End Sub

    Private Sub PictureBox23_Click(sender As System.Object, e As System.EventArgs) Handles PictureBox23.Click
        Form2.Show()
    End Sub

    Private Sub ToolTip23(sender As Object, e As EventArgs) Handles PictureBox23.MouseHover
        'Displays the tooltip.
        Dim toolTip1 As New ToolTip()
        toolTip1.AutoPopDelay = 8000
        toolTip1.InitialDelay = 200
        toolTip1.ReshowDelay = 100
        toolTip1.ShowAlways = True
        Call toolTip1.SetToolTip(PictureBox23, "Write A Quick Note And Save It")
    End Sub

    <System.Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Usage", "CA2202:Do not dispose objects multiple times")> _
    Private Sub PictureBox25_Click(sender As Object, e As EventArgs) Handles PictureBox25.Click
        ' Any error, such as a missing email.txt or a failed launch, jumps to SetMail to ask for a
        ' mail setting.
        On Error GoTo SetMail  ' just move to email program setup
        Using sr As New StreamReader("email.txt")
            ' Only the first line of email.txt is used.
            email = sr.ReadLine()
            ' note that if it is e-mail then go ahead and launch the email program
            ' This next line is just to see if the email route is via www.
            If Mid(email, 1, 3) = "www" Or Mid(email, 1, 4) = "http" Then
                ' note this next line will open a browser to what ever URL we have
                ' defined for an e-mail page.
                PictureBox29.Image = Image.FromFile("Inception.bmp")
                WebBrowser1.Navigate(email)
                ' Leaving from inside Using still disposes the reader.
                Exit Sub
            End If
        End Using

        On Error GoTo SetMail ' if launching fails there is no usable email setup, so ask for one
        'try to direct launch email program on computer
        Start(email)

        ' Stops a successful launch from falling through into the setup prompt.
        Exit Sub
SetMail: 'setup routine for e-mail application. Get's their email program from a dialog
        'and then writes the file email.txt, the information of which gets read from above. 
        Dim inputstr As String
        inputstr = InputBox("You have no email link set up." & " Enter the path to your mail program or" & " the full .url to your webmail page. You MUST use www. at the beginning of a webmail url," & " or copy the link and paste it in the box.")
        ' InputBox returns "" on Cancel or an empty entry, and "" = Nothing is True, so email.txt
        ' is left untouched.
        If inputstr = Nothing Then Exit Sub

        ' Overwrites email.txt. Nothing is opened now; the new setting is used on the next click.
        My.Computer.FileSystem.WriteAllText("email.txt", inputstr, False)

    End Sub

    Private Sub ToolTip25(sender As Object, e As EventArgs) Handles PictureBox25.MouseHover
        'Displays the tooltip.
        Dim toolTip1 As New ToolTip()
        toolTip1.AutoPopDelay = 8000
        toolTip1.InitialDelay = 200
        toolTip1.ReshowDelay = 100
        toolTip1.ShowAlways = True
        Call toolTip1.SetToolTip(PictureBox25, "Go To Your E-Mail Application or Website, or Double-Click this icon to edit your email source.")
    End Sub

    Private Sub WebBrowser1_NavigateComplete()
        objDoc = WebBrowser1.DocumentStream
        objWind = objDoc.parentWindow
    End Sub

    Private Sub objWind_onerror(ByVal description As String, ByVal sourceUrl As String, ByVal line As Long)
        objEvent = objWind.event
    End Sub

End Class
