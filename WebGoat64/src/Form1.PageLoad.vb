' Handles the browser form's startup and its updates after each page load. Form1_Load picks the
' first address from the command line, a .URL shortcut file, lastpage.txt or homepage.txt, then
' navigates WebBrowser1. Each DocumentCompleted records the address in url(history), fetches the
' site's favicon, sets the secure or not-secure icon and reapplies zoom. Zoom rereads zoom.txt on
' every call, so editing that file takes effect at the next page load. The form fields init,
' newbrowser and history carry state between these handlers.
Imports System.Drawing
Imports System.Windows.Forms
Imports System
Imports System.IO
Imports System.Net
Imports System.Security.Permissions
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region "Declarations"
#Region "Objects"
    Private WithEvents objDoc As mshtml.HTMLDocument
    Private WithEvents objWind As mshtml.HTMLWindow2
#End Region
#End Region

#Region "Rapid Browser"
    Private Sub WebBrowser1_DocumentCompleted(ByVal sender As Object, ByVal e As System.Windows.Forms.WebBrowserDocumentCompletedEventArgs) Handles WebBrowser1.DocumentCompleted
        nolist = True
        ListBox1.Visible = False
        If init = False Then TextBox2.Text = "101"

        If newbrowser = False Then
            url(history) = WebBrowser1.Url.AbsoluteUri
            TextBox1.Text = url(history)
            If url(history) = "http://done/" Then
                WebBrowser1.GoBack()
            End If
            If url(history) = "about:blank" Then
                WebBrowser1.GoBack()
            End If
        End If

        If newbrowser = True Then
            newbrowser = False
        End If

        Zoom()

#Region "Favicon"
        Dim FaviconLink As String = url(history) & "/favicon.ico"
        SuppressScriptErrorsOnly(WebBrowser1)
        ' Any failure fetching the icon or decoding it as an image jumps to NoFavicon, which still
        ' sets the security icon and shows Inception.bmp instead.
        On Error GoTo NoFavicon
        Dim FaviconRequest As WebRequest = WebRequest.Create(FaviconLink)
        Dim FaviconResponse As HttpWebResponse = FaviconRequest.GetResponse()
        Dim FaviconStream As IO.Stream = FaviconResponse.GetResponseStream()
        Dim Favicon As Image = Image.FromStream(FaviconStream)
        FaviconResponse.Close()
        PictureBox29.Image = Favicon
        PictureBox29.SizeMode = PictureBoxSizeMode.StretchImage

        If Mid(url(history), 1, 5) = "https" Then PictureBox33.Image = Bitmap.FromFile("secure.png")
        If Mid(url(history), 1, 5) = "http:" Then PictureBox33.Image = Bitmap.FromFile("not secure.png")

        GoTo FaviconDone
NoFavicon:
        If FaviconResponse IsNot Nothing Then FaviconResponse.Close()

        If Mid(url(history), 1, 5) = "https" Then PictureBox33.Image = Bitmap.FromFile("secure.png")
        If Mid(url(history), 1, 5) = "http:" Then PictureBox33.Image = Bitmap.FromFile("not secure.png")

        PictureBox29.Image = Bitmap.FromFile("Inception.bmp")
        File.Delete("lastpage.txt")

FaviconDone:
#End Region

        TextBox4.Text = "Enc = " + WebBrowser1.EncryptionLevel.ToString

        If init = False Then init = True : Authorizaton() : TextBox2.Text = originalzoom
        Zoom()

        If legiturl = True Then urlstring = TextBox1.Text : Refresh_lblist()
        PictureBox39.Image = Bitmap.FromFile("error.png")
        ListBox1.Visible = False
        nolist = True
        Authorizaton()

    End Sub

    Private Sub Form1_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        nolist = True
        TrackBar1.SendToBack()
        TrackBar1.Visible = False
        ' Makes relative names such as mm.cfg, lastpage.txt and the image files resolve against
        ' path.
        Directory.SetCurrentDirectory(path)

        If Not File.Exists(userpath + "\" + "mm.cfg") Then
            My.Computer.FileSystem.CopyFile("mm.cfg", userpath + "\" + "mm.cfg")
        End If

        ReDim lblist(1000)
        ' Double quotes are stripped, so a quoted path or address from the shell compares as plain
        ' text below.
        args = Replace(Command(), Chr(34), "")
        ReDim page(500)
        ReDim url(500)

        On Error GoTo NoFile
        loadpage = My.Computer.FileSystem.ReadAllText("lastpage.txt")
NoFile:

        TextBox2.Text = "100"
        Zoom()

        Dim x As Integer
        Dim y As Integer
        Dim parm As String
        x = Len(args)


        If x > 4 Then

            If Mid(args, 1, 5) = "-url " Then
                temp = args
                y = Len(temp)
                loadpage = Mid(temp, 6, (y - 5))
                GoTo OpenFirstPage
            End If

            ' The check is case-sensitive for the two spellings only, so ".Url" is not treated as
            ' a shortcut file.
            If Mid(args, x - 3, 4) = ".URL" Or Mid(args, x - 3, 4) = ".url" Then
                Dim linecount As Integer = 0
                FileOpen(1, args, OpenMode.Input)
                While Not EOF(1)
                    linecount += 1
                    parm = LineInput(1)
                    page(linecount) = parm
                    ' Reading stops at the first line that starts with BASE or URL=; a BASE line
                    ' has its first eight characters cut off, and a URL= line has its first four
                    ' cut off.
                    If Mid(page(linecount), 1, 4) = "BASE" Then temp = page(linecount) : loadpage = Mid(temp, 9, Len(temp) - 8) : GoTo ShortcutRead
                    If Mid(page(linecount), 1, 4) = "URL=" Then temp = page(linecount) : loadpage = Mid(temp, 5, Len(temp) - 4) : GoTo ShortcutRead
                End While
ShortcutRead:
                FileClose(1)
                ' Whenever the captured line does not start with URL=, the eight-character cut is
                ' applied again.
                If Mid(temp, 1, 4) <> "URL=" Then loadpage = Mid(temp, 9, Len(temp) - 8)
                GoTo OpenFirstPage
            End If
        End If

        Dim i As Integer = 0
        For i = 1 To Len(args)
            ' OpenFromShortcut is called once for each "%" in the argument, so two percent signs
            ' cause two calls.
            If Mid(args, i, 1) = "%" Then OpenFromShortcut()
        Next i

        If Mid(args, 1, 2) = ":\" Then OpenFromShortcut() : GoTo SkipOpenFromShortCut
        If Mid(args, 1, 4) = "http" Then loadpage = args
        If Mid(args, 2, 4) = "http" Then OpenFromShortcut() : GoTo SkipOpenFromShortCut
        If args <> "" Then loadpage = args

OpenFirstPage:
        Directory.SetCurrentDirectory(path)
        homepage = My.Computer.FileSystem.ReadAllText("homepage.txt")
        If loadpage <> String.Empty Then homepage = loadpage
        newbrowser = True
        TextBox2.Text = zoomfactor
        history = 1

        MessageBoxTimer()

        ' Pumps window messages until the zoom has been applied or a home page is known, so
        ' MessageBoxTimer can run before Pages().
        Do Until zoompct = Val(zoomfactor) Or homepage <> String.Empty
            Application.DoEvents()
        Loop

        Pages()

        TextBox2.Text = zoomfactor

        If loadpage <> vbNullString Then homepage = loadpage
        ' If the command line, lastpage.txt and homepage.txt all give nothing, Google is used as
        ' the start page.
        If homepage = String.Empty Then homepage = "https://www.google.com/"
        newbrowser = False
        TextBox1.AcceptsReturn = True
        PictureBox29.Image = Bitmap.FromFile("Inception.bmp")
        WebBrowser1.Navigate(homepage)

SkipOpenFromShortCut:

        Zoom()

    End Sub

    Private Sub Zoom()
        If File.Exists("zoom.txt") Then originalzoom = Val(My.Computer.FileSystem.ReadAllText("zoom.txt"))
        zoomfactor = CStr(originalzoom)
        ' Out-of-range values fall back to 100; for example, "1500" in zoom.txt gives Val 1500 >
        ' 999, so originalzoom becomes 100.
        If Val(zoomfactor) < 1 Or Val(zoomfactor) > 999 Then
            originalzoom = 100
            TextBox2.Text = CStr(originalzoom)
        End If
        zoomfactor = CStr(originalzoom)
        ' Any failure here, such as a value outside TrackBar1's range or no ActiveX instance yet,
        ' is ignored and the page keeps its current zoom.
        Try
            zoompct = CInt(Val(zoomfactor))
            TrackBar1.Value = zoompct
            WebBrowser1.ActiveXInstance.ExecWB(Exec.OLECMDID_OPTICAL_ZOOM, ExecOpt.OLECMDEXECOPT_DODEFAULT, zoompct)
        Catch ex As Exception
        End Try
    End Sub

#End Region

End Class
