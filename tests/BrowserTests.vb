Imports System.IO
Imports Xunit
Imports Web_Goat64

''' <summary>WebGoat64's browsing jobs through Form1, against a local site on 127.0.0.1.</summary>
Public Class BrowserTests

    ''' <summary>Types the text into the address box and presses the keys there.</summary>
    Private Shared Sub Type(form As Form1, text As String, keys As Keys)
        ' Text is set directly and KeyDown is then raised through the control's protected
        ' OnKeyDown, so the form's key handler sees the typed text as if a user had entered it.
        ' Outside code cannot raise KeyDown any other way.
        form.TextBox1.Text = text
        Raise(form.TextBox1, "KeyDown", New KeyEventArgs(keys))
    End Sub

    Private Shared Sub Visit(form As Form1, address As String)
        ' The Enter press is wrapped in Loads, so Visit returns only after the browser's next
        ' DocumentCompleted. Later asserts therefore see the finished page, not one still loading.
        Loads(form, Sub() Type(form, address, Keys.Enter))
    End Sub

    ''' <summary>
    ''' The site serves every favicon as an 8 x 8 PNG, while this test saves a 5 x 5 "not
    ''' secure.png" into the run folder. The expected widths of 8 and 5 tell the downloaded icon
    ''' apart from that local picture.
    ''' </summary>
    <Fact>
    Public Sub AddressBoxNavigatesSearchesAndAddsEndings()
        OnUiThread(Sub()
                       Using site As New Site
                           Dim form = StartWebGoat()
                           Using icon As New Bitmap(5, 5)
                               ' The picture is written before the first typed navigation, so it
                               ' already exists under this name when that page completes. The
                               ' width of 5 asserted for PictureBox33 comes from here.
                               icon.Save(Path.Combine(form.path, "not secure.png"))
                           End Using
                           ' A key typed while the page loads does not navigate.
                           Loads(form, Sub()
                                           Type(form, site.Root.Substring(7) & "typed", Keys.Enter)
                                           ' Typing "t" with Keys.T would otherwise be a new
                                           ' address or search. The assert below expects the
                                           ' address to stay on "typed".
                                           Type(form, "t", Keys.T)
                                       End Sub)
                           Assert.Equal(site.Root & "typed", form.TextBox1.Text)
                           ' Favicon requests show which pages completed: the site records each
                           ' path asked for, and these asserts look for "<page>/favicon.ico".
                           Assert.True(site.Asked("/typed/favicon.ico"))
                           Assert.Equal(8, form.PictureBox29.Image.Width)
                           Assert.Equal(5, form.PictureBox33.Image.Width)
                           ' The plain http local site is expected to give "Enc = Insecure". After
                           ' the Google search below, the expected value is "Enc = Bit56".
                           Assert.Equal("Enc = Insecure", form.TextBox4.Text)
                           ' "goat cheese" has a space and no dot. It is expected to go to the
                           ' Google address asserted next, with the space encoded as %20 in every
                           ' place it appears.
                           Visit(form, "goat cheese")
                           Assert.Equal("https://www.google.com/?=goat%20cheese&goat%20cheese&q=goat%20cheese#q=goat%20cheese", form.WebBrowser1.Url.AbsoluteUri)
                           Assert.Equal("Enc = Bit56", form.TextBox4.Text)
                           Loads(form, Sub() Type(form, site.Root.Substring(7) & "ending", Keys.Control Or Keys.Enter))
                           Assert.Equal(site.Root & "ending.com", form.TextBox1.Text)
                           ' Setting Text raises no KeyDown, so only the PictureBox8 press can
                           ' start this navigation. The favicon check after it shows that the
                           ' press used the box's text.
                           form.TextBox1.Text = site.Root & "go"
                           Loads(form, Sub() Press(form.PictureBox8))
                           Assert.True(site.Asked("/go/favicon.ico"))
                       End Using
                   End Sub)
    End Sub

    <Fact>
    Public Sub BackForwardRefreshAndStop()
        OnUiThread(Sub()
                       Using site As New Site
                           Dim form = StartWebGoat()
                           Visit(form, site.Root & "a")
                           Visit(form, site.Root & "b")
                           ' With history a then b, PictureBox1 is expected to go back to a, and
                           ' PictureBox2 is expected to go forward to b again.
                           Loads(form, Sub() Press(form.PictureBox1))
                           Assert.Equal(site.Root & "a", form.TextBox1.Text)
                           Loads(form, Sub() Press(form.PictureBox2))
                           Assert.Equal(site.Root & "b", form.TextBox1.Text)
                           ' PictureBox5 is expected to reload b. Visit loaded b once and going
                           ' forward loaded it a second time, so a third favicon request for b can
                           ' only come from this press.
                           Loads(form, Sub() Press(form.PictureBox5))
                           Assert.Equal(3, site.Requests.Where(Function(r) r = "/b/favicon.ico").Count())
                           form.TextBox1.Text = site.Root & "stopped"
                           ' Neither press is wrapped in Loads, so nothing waits for a page.
                           ' PictureBox18 is expected to stop the navigation before the site
                           ' answers.
                           Press(form.PictureBox8)
                           Press(form.PictureBox18)
                           ' form.url at index form.history is expected to hold the stopped
                           ' address, even though that page never completed.
                           Assert.Equal(site.Root & "stopped", form.url(form.history))
                           ' The condition only turns true once a second has passed. The pumped
                           ' messages give any navigation that escaped the stop time to reach the
                           ' site before the favicon check.
                           Dim until = Date.Now.AddSeconds(1)
                           Pump(Function() Date.Now > until)
                           Assert.False(site.Asked("/stopped/favicon.ico"))
                       End Using
                   End Sub)
    End Sub

    <Fact>
    Public Sub HomePageIsSetAndVisited()
        OnUiThread(Sub()
                       Using site As New Site
                           Dim form = StartWebGoat()
                           Visit(form, site.Root & "home")
                           ' PictureBox4 is pressed without Loads because it is expected to write
                           ' the current address to homepage.txt in the run folder, not to
                           ' navigate.
                           Press(form.PictureBox4)
                           Assert.Equal(site.Root & "home", File.ReadAllText(Path.Combine(form.path, "homepage.txt")))
                           Visit(form, site.Root & "elsewhere")
                           ' PictureBox3 is expected to read the saved home address back and load
                           ' it, although the browser is now on "elsewhere".
                           Loads(form, Sub() Press(form.PictureBox3))
                           Assert.Equal(site.Root & "home", form.WebBrowser1.Url.AbsoluteUri)
                       End Using
                   End Sub)
    End Sub

    ''' <summary>
    ''' No local Site is used here, so each press goes to the public address itself and the test
    ''' needs network access.
    ''' </summary>
    <Fact>
    Public Sub SiteButtonsGoToTheirSites()
        OnUiThread(Sub()
                       Dim form = StartWebGoat()
                       Dim sites As New Dictionary(Of PictureBox, String) From {
                           {form.PictureBox16, "http://www.facebook.com/"}, {form.PictureBox10, "http://www.youtube.com/"},
                           {form.PictureBox12, "https://twitter.com/"}, {form.PictureBox13, "http://store.steampowered.com/"},
                           {form.PictureBox14, "https://www.linkedin.com/"}, {form.PictureBox15, "https://www.google.com/"},
                           {form.PictureBox19, "http://www.reddit.com/"}}
                       For Each button In sites
                           Loads(form, Sub() Press(button.Key))
                           Assert.Equal(button.Value, form.TextBox1.Text)
                       Next
                   End Sub)
    End Sub

    <Fact>
    Public Sub RecentAddressesAreListedFilteredVisitedAndCleared()
        OnUiThread(Sub()
                       Using site As New Site
                           Dim form = StartWebGoat()
                           Dim list = Path.Combine(form.path, "lblist.txt")
                           ' Clicking the address box is expected to show ListBox1. At this point
                           ' the list holds only the quoted "Clear This List" entry.
                           Press(form.TextBox1)
                           Assert.True(form.ListBox1.Visible)
                           Assert.Equal({"""Clear This List"""}, form.ListBox1.Items.Cast(Of String))
                           Visit(form, site.Root.Substring(7) & "recent")
                           Press(form.TextBox1)
                           Assert.Equal({"""Clear This List""", "127.0.0.1:" & New Uri(site.Root).Port & "/recent"}, form.ListBox1.Items.Cast(Of String))
                           form.TextBox1.Text = "1"
                           Assert.Equal(1, form.ListBox1.Items.Count)
                           form.ListBox1.SelectedIndex = 0
                           ' Clicking the selected filtered entry is expected to navigate to it.
                           ' The second favicon request for "/recent" is the evidence.
                           Loads(form, Sub() Press(form.ListBox1))
                           Assert.Equal(2, site.Requests.Where(Function(r) r = "/recent/favicon.ico").Count())
                           ' After a visit the list is read without its quotes; typing shows the entries.
                           Visit(form, site.Root & "again")
                           ' Filtering on "C" and clicking the first entry is expected to clear
                           ' the list. The file is then rewritten with exactly the two quoted
                           ' lines asserted below.
                           form.TextBox1.Text = "C"
                           form.ListBox1.SelectedIndex = 0
                           Press(form.ListBox1)
                           Assert.Equal({"""Clear This List""", """Close This List"""}, File.ReadAllLines(list))
                       End Using
                   End Sub)
    End Sub

    <Fact>
    Public Sub FavoritesAreSavedAndOpened()
        OnUiThread(Sub()
                       Using site As New Site
                           Dim form = StartWebGoat()
                           ' A random file name in the user's own Favorites folder keeps runs from
                           ' colliding, since this folder is not part of the run folder.
                           Dim favorite = Path.Combine(Home, "Favorites", Guid.NewGuid().ToString("N") & ".url")
                           Visit(form, site.Root & "favorite")
                           ' The reply must be queued before the press, because the dialog opens
                           ' modally inside Press and the UI module's timer answers it while it
                           ' shows.
                           Answer(favorite)
                           Press(form.PictureBox7)
                           ' The saved file is expected to contain a BASEURL line holding the page
                           ' address.
                           Assert.Contains("BASEURL=" & site.Root & "favorite", File.ReadAllText(favorite))
                           Visit(form, site.Root & "elsewhere")
                           Answer(favorite)
                           Loads(form, Sub() Press(form.PictureBox6))
                           ' The file is deleted before the assert, so a failing Assert.Equal
                           ' still leaves nothing behind in the user's Favorites folder.
                           File.Delete(favorite)
                           Assert.Equal(site.Root & "favorite", form.TextBox1.Text)
                       End Using
                   End Sub)
    End Sub

    <Fact>
    Public Sub PictureViewerShowsThePictureAndCancels()
        OnUiThread(Sub()
                       Dim form = StartWebGoat()
                       Dim picture = Path.Combine(Home, "Pictures", Guid.NewGuid().ToString("N") & ".png")
                       Using image As New Bitmap(4, 4)
                           image.Save(picture)
                       End Using
                       Answer(picture)
                       ' The open dialog takes the picture's path. The browser is then expected to
                       ' show it as a file URL whose LocalPath is that same path.
                       Loads(form, Sub() Press(form.PictureBox36))
                       File.Delete(picture)
                       Assert.Equal(picture, form.WebBrowser1.Url.LocalPath)
                       ' Cancel, in a user's click order: MouseUp then loads its picture by a relative name.
                       Cancel()
                       Raise(form.PictureBox36, "MouseDown", New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0))
                       Press(form.PictureBox36)
                       Raise(form.PictureBox36, "MouseUp", New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0))
                       ' Zero left shows that one dialog took the cancel reply queued before the
                       ' click sequence.
                       Assert.Equal(0, Unanswered)
                   End Sub)
    End Sub

    <Fact>
    Public Sub NewWindowOpensInTheSameBrowser()
        OnUiThread(Sub()
                       Using site As New Site
                           Dim form = StartWebGoat()
                           Visit(form, site.Root & "opener")
                           ' Window.Open with "_blank" asks for a new window. The test expects the
                           ' page to load in WebBrowser1 instead and to show in TextBox1.
                           Loads(form, Sub() form.WebBrowser1.Document.Window.Open(site.Root & "popup", "_blank", "", False))
                           Assert.Equal(site.Root & "popup", form.TextBox1.Text)
                       End Using
                   End Sub)
    End Sub

    <Fact>
    Public Sub PageButtonsStepThroughThisWindowsAddresses()
        OnUiThread(Sub()
                       Using site As New Site
                           Dim form = StartWebGoat()
                           Visit(form, site.Root & "first")
                           Visit(form, site.Root & "second")
                           ' PictureBox26 and PictureBox27 are expected to step back and forward
                           ' through this browser's own addresses, checked through WebBrowser1.Url
                           ' rather than the address box.
                           Loads(form, Sub() Press(form.PictureBox26))
                           Assert.Equal(site.Root & "first", form.WebBrowser1.Url.AbsoluteUri)
                           Loads(form, Sub() Press(form.PictureBox27))
                           Assert.Equal(site.Root & "second", form.WebBrowser1.Url.AbsoluteUri)
                       End Using
                   End Sub)
    End Sub

End Class
