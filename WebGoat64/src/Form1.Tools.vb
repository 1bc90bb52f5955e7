' Handles the toolbar-style picture buttons, the zoom controls, the address autocomplete list and
' a pop-up text editor on the main form. Most buttons swap a pressed .jpg image and a released
' .png image, and show a hover tooltip. Settings and lists are kept in plain text files
' (email.txt, zoom.txt, lblist.txt) that are opened by relative name, as are the button images.
' Those names resolve against the current directory, so handlers that open file dialogs set it
' back to path afterwards. The address list flows from lblist.txt through Refresh_lblist into the
' lblist array and totalurls, and TextBox1_TextChanged filters that array into ListBox1.
Imports System.IO

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Command id passed to ExecWB on the browser's ActiveX instance; ResetOriginalZoom uses it to
    ''' apply a zoom value.
    ''' </summary>
    Private Enum Exec
        OLECMDID_OPTICAL_ZOOM = 63
    End Enum

    ''' <summary>
    ''' Execution options for ExecWB; only DODEFAULT is passed in this file.
    ''' </summary>
    Private Enum ExecOpt
        OLECMDEXECOPT_DODEFAULT = 0
        OLECMDEXECOPT_PROMPTUSER = 1
        OLECMDEXECOPT_DONTPROMPTUSER = 2
        OLECMDEXECOPT_SHOWHELP = 3
    End Enum

    Private Sub PictureBox25_DoubleClick(sender As Object, e As EventArgs) Handles PictureBox25.MouseDoubleClick
        Try

            ' InputBox returns an empty string when cancelled, so cancelling leaves email.txt
            ' untouched; otherwise the file is overwritten (append is False), and any write error
            ' is swallowed by the empty Catch.
            Dim inputString As String = InputBox("Enter the application path or new email .url. You MUST use www. at the beginning of a webmail url, or copy your email link and paste it in the box.")
            If inputString <> "" Then
                My.Computer.FileSystem.WriteAllText("email.txt", inputString, False)
            End If

        Catch
        End Try

    End Sub


    Private Sub PictureBox33_Click(sender As Object, e As EventArgs) Handles PictureBox33.Click
    End Sub

    Private Sub PictureBox31_MouseUp(sender As Object, e As MouseEventArgs) Handles PictureBox31.MouseUp
    End Sub

    Private Sub PictureBox31_MouseDown(sender As Object, e As MouseEventArgs) Handles PictureBox31.MouseDown
    End Sub

    Private Sub PictureBox36_Click(sender As Object, e As EventArgs) Handles PictureBox36.Click
        On Error Resume Next
        ' On Error Resume Next lets later lines run after a failure, so the working directory is
        ' still set back to path at the end.
        Directory.SetCurrentDirectory(picpath)
        Dim openFileDialog1 As New OpenFileDialog()   'Initialize the dialog
        openFileDialog1.InitialDirectory = picpath  'Set the initial directory
        openFileDialog1.Filter = " jpg files (*.jpg)|*.jpg| png files (*.png)|*.png| bmp files (*.bmp)|*.bmp"  'Set the filters
        ' The working directory is set back on cancel too, because the relative image names loaded
        ' by the MouseUp and MouseDown handlers resolve against it.
        If openFileDialog1.ShowDialog() = Windows.Forms.DialogResult.Cancel Then Directory.SetCurrentDirectory(path) : Exit Sub
        ' The chosen picture is shown by navigating the browser to its file path, not by a picture
        ' control.
        WebBrowser1.Navigate(openFileDialog1.FileName)
        Directory.SetCurrentDirectory(path)

    End Sub

    Private Sub PictureBox37_Click(sender As Object, e As EventArgs) Handles PictureBox37.Click
        On Error Resume Next
        Dim openFileDialog1 As New OpenFileDialog()   'Initialize the dialog
        openFileDialog1.InitialDirectory = docpath  'Set the initial directory
        openFileDialog1.Filter = " txt files (*.txt)|*.txt| rtf files (*.rtf)|*.rtf| all files (*.*)|*.*"  'Set the filters
        ' Cancelling also hides the editor in case it was left showing.
        If openFileDialog1.ShowDialog() = Windows.Forms.DialogResult.Cancel Then RichTextBox1.Visible = False : Exit Sub
        RichTextBox1.BringToFront()
        RichTextBox1.Visible = True
        MsgBox("Press F1 Key to save file after editing. Press ESC or Double-Click anywhere in text to close without saving.")
        ' ReadAllText loads raw text, so an .rtf file appears with its markup rather than
        ' formatted.
        RichTextBox1.Text = My.Computer.FileSystem.ReadAllText(openFileDialog1.FileName)

        ' An open file dialog can change the working directory, so it is set back to path, which
        ' the relative file names elsewhere rely on.
        Directory.SetCurrentDirectory(path)
    End Sub

    Private Sub RichTextBox1_TextClose(sender As Object, e As EventArgs) Handles RichTextBox1.DoubleClick
        ' Double-clicking discards the edits; only F1 in Edit_Text writes a file.
        RichTextBox1.Clear()
        RichTextBox1.Visible = False
        RichTextBox1.SendToBack()
        Zoom()
    End Sub

    Private Sub TrackBar1_Scroll(sender As Object, e As EventArgs) Handles TrackBar1.Scroll
        ' The range is set on each scroll event, so until the first scroll the designer's range
        ' applies; afterwards the value runs from 1 to 999 and TextBox2 shows it, for example 150
        ' shows as "150", which PictureBox38 can then save.
        TrackBar1.Minimum = 1
        TrackBar1.Maximum = 999
        TrackBar1.TickFrequency = 1
        TrackBar1.LargeChange = 50
        TrackBar1.SmallChange = 10
        TextBox2.Text = TrackBar1.Value
    End Sub

    Private Sub ToolTip37(sender As Object, e As EventArgs) Handles PictureBox37.MouseHover
        ' A new ToolTip is built on each hover; it appears after 200 ms and stays up for 8000 ms,
        ' and the other hover handlers below use the same settings.
        Dim ToolTip1 As New ToolTip()
        ToolTip1.AutoPopDelay = 8000
        ToolTip1.InitialDelay = 200
        ToolTip1.ReshowDelay = 100
        ToolTip1.ShowAlways = True

        ToolTip1.SetToolTip(PictureBox37, "Click to read or edit a text file.")

    End Sub

    Private Sub ToolTip36(sender As Object, e As EventArgs) Handles PictureBox36.MouseHover
        Dim ToolTip1 As New ToolTip()
        ToolTip1.AutoPopDelay = 8000
        ToolTip1.InitialDelay = 200
        ToolTip1.ReshowDelay = 100
        ToolTip1.ShowAlways = True

        ToolTip1.SetToolTip(PictureBox36, "Image Viewer - Click to view a picture.")

    End Sub

    Private Sub PictureBox36_MouseUp(sender As Object, e As MouseEventArgs) Handles PictureBox36.MouseUp
        ' Released state shows the .png and pressed state the .jpg; both are loaded from the
        ' current directory on every mouse event.
        PictureBox36.Image = Image.FromFile("view picture.png")

    End Sub

    Private Sub PictureBox36_MouseDown(sender As Object, e As MouseEventArgs) Handles PictureBox36.MouseDown
        PictureBox36.Image = Image.FromFile("view picture.jpg")
    End Sub

    Private Sub PictureBox37_MouseUp(sender As Object, e As MouseEventArgs) Handles PictureBox37.MouseUp
        PictureBox37.Image = Image.FromFile("browse files.png")
    End Sub

    Private Sub PictureBox37_MouseDown(sender As Object, e As MouseEventArgs) Handles PictureBox37.MouseDown
        PictureBox37.Image = Image.FromFile("browse files.jpg")
    End Sub

    Private Sub PictureBox29_Click(sender As Object, e As EventArgs) Handles PictureBox29.Click
    End Sub

    Private Sub PictureBox32_Click(sender As Object, e As EventArgs) Handles PictureBox32.Click

        ' Started by relative name, so the executable is looked up relative to the current working
        ' directory.
        Process.Start("SPM.exe")

    End Sub

    Private Sub PictureBox32_MouseUp(sender As Object, e As MouseEventArgs) Handles PictureBox32.MouseUp
        PictureBox32.Image = Image.FromFile("info.png")
    End Sub

    Private Sub PictureBox32_MouseDown(sender As Object, e As MouseEventArgs) Handles PictureBox32.MouseDown
        PictureBox32.Image = Image.FromFile("info.jpg")
    End Sub

    Private Sub ToolTip32(sender As Object, e As EventArgs) Handles PictureBox32.MouseHover
        Dim ToolTip1 As New ToolTip()

        ToolTip1.AutoPopDelay = 8000
        ToolTip1.InitialDelay = 200
        ToolTip1.ReshowDelay = 100
        ToolTip1.ShowAlways = True

        ToolTip1.SetToolTip(PictureBox32, "Open Secure Password Manager.")

    End Sub

    Private Sub PictureBox20_Click(sender As Object, e As EventArgs) Handles PictureBox20.Click
        ' The shell opens the user's History special folder in a window of its own.
        Dim historyfolder As String = Environment.GetFolderPath(Environment.SpecialFolder.History)
        Process.Start(historyfolder)


    End Sub

    Private Sub PictureBox20_MouseUp(sender As Object, e As EventArgs) Handles PictureBox20.MouseUp
        PictureBox20.Image = Image.FromFile("cmd.png")
    End Sub

    Private Sub PictureBox20_MouseDown(sender As Object, e As EventArgs) Handles PictureBox20.MouseDown
        PictureBox20.Image = Image.FromFile("cmd.jpg")
    End Sub

    Private Sub ToolTip20(sender As Object, e As EventArgs) Handles PictureBox20.MouseHover
        Dim ToolTip1 As New ToolTip()

        ToolTip1.AutoPopDelay = 8000
        ToolTip1.InitialDelay = 200
        ToolTip1.ReshowDelay = 100
        ToolTip1.ShowAlways = True

        ToolTip1.SetToolTip(PictureBox20, "View, Edit, or Delete Browsing History.")

    End Sub

    Private Sub ResetOriginalZoom(sender As Object, e As EventArgs) Handles TextBox2.DoubleClick
        ' A missing zoom.txt, or one that is not a whole number, leaves originalzoom as it was.
        Try
            ' Example: zoom.txt holding "125" sets the track bar to 125 and zooms the browser with
            ' 125, and TextBox2 then shows 125. A value outside the track bar's range makes the
            ' Value setter throw, which skips the ExecWB call.
            originalzoom = My.Computer.FileSystem.ReadAllText("zoom.txt")
            zoompct = originalzoom
            TrackBar1.Value = zoompct
            ' If the ActiveX instance or ExecWB throws, the zoom command is skipped, but
            ' TextBox2 and zoomfactor below are still updated.
            WebBrowser1.ActiveXInstance.ExecWB(Exec.OLECMDID_OPTICAL_ZOOM, ExecOpt.OLECMDEXECOPT_DODEFAULT, zoompct)
        Catch ex As Exception
        End Try

        TextBox2.Text = originalzoom
        zoomfactor = originalzoom
        WebBrowser1.Refresh()
    End Sub

    Private Sub PictureBox38_Click(sender As Object, e As EventArgs) Handles PictureBox38.Click
        ' The text is written as typed, with no check that it is a number; the conversion in
        ' ResetOriginalZoom is what later accepts or rejects it.
        My.Computer.FileSystem.WriteAllText("zoom.txt", TextBox2.Text, False)

    End Sub

    Private Sub PictureBox38_MouseUp(sender As Object, e As MouseEventArgs) Handles PictureBox38.MouseUp
        PictureBox38.Image = Image.FromFile("save zoom.png")
    End Sub

    Private Sub PictureBox38_MouseDown(sender As Object, e As MouseEventArgs) Handles PictureBox38.MouseDown
        PictureBox38.Image = Image.FromFile("save zoom.jpg")
    End Sub

    Private Sub ToolTip38(sender As Object, e As EventArgs) Handles PictureBox38.MouseHover
        Dim ToolTip1 As New ToolTip()

        ToolTip1.AutoPopDelay = 8000
        ToolTip1.InitialDelay = 200
        ToolTip1.ReshowDelay = 100
        ToolTip1.ShowAlways = True

        ToolTip1.SetToolTip(PictureBox38, "Click to SAVE current ZOOM factor.")

    End Sub

    Private Sub Authorizaton()
        ' The message appears on every 15th call: calls 1 to 14 return early, the 15th shows it
        ' and resets the count, so the 30th shows it again.
        pagechange += 1
        If pagechange <> 15 Then Exit Sub
        MsgBox("                                                                                                                                                                                                                                                                                                                                                                                                                                                   This is a trial version of WebGoat64. To register and remove these annoying messages, click the Register Button and follow the instructions.                                                                                                                                                                                                                                                                                                                                          ")
        pagechange = 0

    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Dim objWMIService As Object
        Dim results As Object
        Dim processor As Object
        Dim strComputer As String = "."
        Dim ActivationCode As String
        ' "." names the local machine; the WMI object and its results are late bound through
        ' Object.
        objWMIService = GetObject("winmgmts:{impersonationLevel=impersonate}!\\" & strComputer & "\root\cimv2")
        results = objWMIService.ExecQuery("Select * from Win32_Processor")
        ActivationCode = ""
        For Each processor In results
            ' Each processor id is added with a leading space, for example two processors with ids
            ' A1 and B2 build " A1 B2".
            ActivationCode = ActivationCode & " " & processor.ProcessorId
        Next
        ' The length check keeps Substring(1) from throwing when no processor was returned; " A1
        ' B2" becomes "A1 B2", and StrReverse below turns it into "2B 1A".
        If ActivationCode.Length > 0 Then ActivationCode = ActivationCode.Substring(1)
        RichTextBox2.Visible = True
        RichTextBox2.BringToFront()
        RichTextBox2.Text = "Your Activation Code is " + StrReverse(ActivationCode) + " . Please copy this code exactly, and go to www.vendor.example to register your copy of WebGoat64 and MultiBrowse. Double-Click this box to close it."


    End Sub


    ''' <summary>
    ''' Closing by double-click mirrors the editor's close and leaves the displayed code unchanged.
    ''' </summary>
    Private Sub RichTextBox2_DoubleClicked(sender As Object, e As EventArgs) Handles RichTextBox2.DoubleClick
        RichTextBox2.Visible = False
        RichTextBox2.SendToBack()
    End Sub
    ''' <summary>
    ''' Each call adds another DocumentCompleted handler, so call it once per browser.
    ''' </summary>
    Private Sub SuppressScriptErrorsOnly(ByVal browser As WebBrowser)
        Try
            PictureBox39.Image = Image.FromFile("error.jpg")
            browser.ScriptErrorsSuppressed = True
            ' ScriptErrorsSuppressed is set on the control, but a window's Error event belongs to
            ' each loaded document, so a handler is attached again after every load.
            AddHandler browser.DocumentCompleted, AddressOf browser_DocumentCompleted
        Catch
        End Try
    End Sub

    Private Sub browser_DocumentCompleted(ByVal sender As Object, ByVal e As WebBrowserDocumentCompletedEventArgs)
        ' The handler is attached to the window of the document that just finished loading.
        AddHandler CType(sender, WebBrowser).Document.Window.[Error], AddressOf Window_Error
    End Sub

    Private Sub Window_Error(ByVal sender As Object, ByVal e As HtmlElementErrorEventArgs) ' Ignore the error and suppress the error dialog box. 
        e.Handled = True
    End Sub

    Private Sub ListBox1_SelectItem(sender As Object, e As KeyEventArgs) Handles ListBox1.KeyDown
        Try
            ' Sets the shared urlstring as well as navigating; errors, such as having no item
            ' selected, are swallowed.
            If e.KeyCode = Keys.Enter Then urlstring = ListBox1.SelectedItem : WebBrowser1.Navigate(urlstring)
        Catch ex As Exception


        End Try
    End Sub

    Private Sub Refresh_lblist()
        Dim i As Integer
        ListBox1.Items.Clear()

        If IO.File.Exists("lblist.txt") Then
            ' File number 1 is also used by Clear_URL_List, so the two must not run while the
            ' other holds it open.
            FileOpen(1, "lblist.txt", OpenMode.Input, OpenAccess.Default)
            totalurls = 0
            Do While Not EOF(1)
                totalurls = totalurls + 1
                lblist(totalurls) = LineInput(1)
                lblist(totalurls) = Replace(lblist(totalurls), "https://", "")
                lblist(totalurls) = Replace(lblist(totalurls), "http://", "")
                lblist(totalurls) = Replace(lblist(totalurls), "www.", "")
                lblist(totalurls) = Replace(lblist(totalurls), "www2.", "")
                lblist(totalurls) = Replace(lblist(totalurls), "www3.", "")
                lblist(totalurls) = Replace(lblist(totalurls), Chr(34), Nothing)
            Loop
            FileClose(1)
        End If

        ' urlstring is normalised the same way so it can be compared with the stored entries.
        urlstring = Replace(urlstring, "https://", "")
        urlstring = Replace(urlstring, "http://", "")
        urlstring = Replace(urlstring, "www.", "")
        urlstring = Replace(urlstring, "www2.", "")
        urlstring = Replace(urlstring, "www3.", "")
        urlstring = Replace(urlstring, Chr(34), Nothing)


        For i = 1 To totalurls
            ' A match clears urlstring, so an address already in the list is not appended again.
            If lblist(i) = urlstring Then urlstring = ""
        Next

        If urlstring <> "" Then
            If legiturl = True Then
                ' Only an address marked with legiturl is appended, and the new line joins the
                ' array only on the next read of the file.
                My.Computer.FileSystem.WriteAllText("lblist.txt", urlstring + vbNewLine, True)

            End If
        End If
        ' urlstring and legiturl are reset so the next page load starts fresh.
        urlstring = ""

        ListBox1.Visible = False
        legiturl = False


    End Sub

    Private Sub TextBox1_TextChanged(sender As Object, e As EventArgs) Handles TextBox1.TextChanged
        Dim i As Integer
        Try
            ' Typing the first character re-enables and shows the list; while nolist is True,
            ' further typing leaves the list as it was.
            If Len(TextBox1.Text) = 1 Then nolist = False : ListBox1.Visible = True
            If nolist = True Then Exit Sub
            If newtext = True And Len(TextBox1.Text) > 1 Then newtext = False
            ' Whatever newtext held before, it is False after these two lines.
            If newtext = True Then newtext = False
            ListBox1.Items.Clear()
            typedtext = TextBox1.Text
            For i = 1 To totalurls
                ' Each stored entry is shown when it begins with the text typed so far.
                If Mid(lblist(i), 1, Len(typedtext)) = typedtext Then ListBox1.Items.Add(lblist(i))
            Next
        Catch ex As Exception
        End Try
        ListBox1.Visible = True

    End Sub
    Private Sub ListBox1_Click(sender As Object, e As EventArgs) Handles ListBox1.Click
        Try
            ListBox1.Visible = False

            ' url(history) restores the address at the current history position, so url must hold
            ' that index.
            ' Entries read by Refresh_lblist have lost their quotes, so the quotes are not compared.
            If Replace(ListBox1.SelectedItem, Chr(34), "") = "Close This List" Then TextBox1.Text = url(history) : ListBox1.Items.Clear() : ListBox1.Visible = False : Exit Sub
            If Replace(ListBox1.SelectedItem, Chr(34), "") = "Clear This List" Then Clear_URL_List() : TextBox1.Text = url(history) : Exit Sub
            ' Any other item is treated as an address and loaded directly.
            WebBrowser1.Navigate(Me.ListBox1.SelectedItem)


        Catch ex As Exception
            ' On any failure the list is closed and the address box is restored to the current
            ' page's address.
            ListBox1.Items.Clear()
            ListBox1.Visible = False
            TextBox1.Text = url(history)
        End Try

    End Sub

    Private Sub Clear_URL_List()

        ' DeleteFile throws if lblist.txt is missing; when called from ListBox1_Click that lands
        ' in its Catch and the list is not rebuilt.
        My.Computer.FileSystem.DeleteFile("lblist.txt")
        FileOpen(1, "lblist.txt", OpenMode.Output)
        ' WriteLine wraps each string in quotes, which is why the readers strip Chr(34) before
        ' comparing.
        WriteLine(1, "Clear This List")
        WriteLine(1, "Close This List")
        FileClose(1)

    End Sub

    Private Sub Edit_Text(sender As Object, e As KeyEventArgs) Handles RichTextBox1.KeyDown

        If e.KeyCode = Keys.F1 Then ' Attach Procedure to function key F1 

            Dim dlg As New SaveFileDialog() ' Save As Dialog will be shown 
            ' Initialise filter for rtf and text files 
            dlg.Filter = " txt files (*.txt)|*.txt| rtf files (*.rtf)|*.rtf| all files (*.*)|*.*" 'Set Filters
            dlg.FilterIndex = 1
            ' The dialog result is ignored; a cancelled dialog leaves FileName empty.
            dlg.ShowDialog()

            ' In Visual Basic an empty string equals Nothing, so a cancelled dialog writes no
            ' file.
            If dlg.FileName <> Nothing Then

                Using MyWriter As New System.IO.StreamWriter(dlg.FileName)
                    ' Only the plain text is written, even when an .rtf name is chosen.
                    MyWriter.Write(Me.RichTextBox1.Text)
                End Using

            End If
            ' The editor closes after F1 whether or not a file was saved.
            RichTextBox1.Clear()
            RichTextBox1.Visible = False
            RichTextBox1.SendToBack()
        End If
        ' Runs on every key press in the editor, restoring the working directory that the save
        ' dialog may have changed.
        System.IO.Directory.SetCurrentDirectory(path)
        If e.KeyCode = Keys.Escape Then
            RichTextBox1.Clear()
            RichTextBox1.Visible = False
            RichTextBox1.SendToBack()
            System.IO.Directory.SetCurrentDirectory(path)
        End If
    End Sub

End Class
