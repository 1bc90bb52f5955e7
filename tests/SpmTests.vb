Imports System.IO
Imports Xunit
Imports Spm = WindowsApplication1.Form1

''' <summary>SPM (WindowsApplication1) through its own Form1 and buttons, in a temporary working folder.</summary>
Public Class SpmTests

    ''' <summary>
    ''' Each test calls this before opening a form, because the asserts look for data.spm and the
    ''' temporary files in the process's current directory. A new random folder starts every test
    ''' empty.
    ''' </summary>
    Private Shared Function Folder() As String
        Dim work = Path.Combine(Path.GetTempPath(), "spm-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(work)
        Directory.SetCurrentDirectory(work)
        Return work
    End Function

    ''' <summary>
    ''' With no password the form is only shown. Otherwise the password goes into TextBox1 and
    ''' Button4 is clicked, as a user unlocks.
    ''' </summary>
    Private Shared Function Open(Optional password As String = Nothing) As Spm
        Dim form As New Spm
        form.Show()
        If password IsNot Nothing Then
            form.TextBox1.Text = password
            form.Button4.PerformClick()
        End If
        Return form
    End Function

    ''' <summary>Unlocks with the password as a user must (a new folder has no data.spm yet), then saves the text.</summary>
    Private Shared Sub Save(text As String, password As String)
        Dim form = Open(password)
        form.RichTextBox1.Text = text
        ' Button2 is expected to ask for a password in a modal dialog, answered here with the same
        ' one. The form is then expected to close itself, which the IsDisposed check confirms.
        Answer(password)
        form.Button2.PerformClick()
        Assert.True(form.IsDisposed)
    End Sub

    <Fact>
    Public Sub SamplePasswordOpensTheShippedFile()
        OnUiThread(Sub()
                       File.Copy(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "data.spm"), Path.Combine(Folder(), "data.spm"))
                       ' data.spm is copied from the test output folder, and the password "sample"
                       ' is expected to give text starting with the two lines shown.
                       Assert.StartsWith("Sample entries" & vbLf & "mail.example.com", Open("sample").RichTextBox1.Text)
                   End Sub)
    End Sub

    <Fact>
    Public Sub SavedTextComesBackWithItsPasswordOnly()
        OnUiThread(Sub()
                       Dim work = Folder()
                       ' Punctuation, slashes and the braces and tilde check that every character
                       ' survives encryption and decryption unchanged.
                       Dim text = "bank: alice / s3cret!" & vbLf & "mail: bob / pa55word" & vbLf & "~{}|"
                       Save(text, "Key-1")
                       Assert.Equal({"data.spm"}, Directory.GetFiles(work).Select(AddressOf Path.GetFileName))
                       Assert.Equal(text, Open("Key-1").RichTextBox1.Text)
                       ' While the text is open, no plain copy of it stays on disk.
                       Assert.Equal({"data.spm"}, Directory.GetFiles(work).Select(AddressOf Path.GetFileName))
                       ' A wrong password must not give back the saved text.
                       Assert.NotEqual(text, Open("x").RichTextBox1.Text)
                       ' Saving again without a new password keeps the one it was opened with.
                       Dim form = Open("Key-1")
                       form.RichTextBox1.Text = "changed"
                       Answer("")
                       form.Button2.PerformClick()
                       Assert.Equal("changed", Open("Key-1").RichTextBox1.Text)
                   End Sub)
    End Sub

    <Fact>
    Public Sub EmptyPasswordClosesWithoutReading()
        OnUiThread(Sub()
                       Dim work = Folder()
                       Save("kept", "pw")
                       ' Button4 with an empty password is expected to close the form at once, and
                       ' no spm.tmp may be left behind.
                       Dim form = Open("")
                       Assert.True(form.IsDisposed)
                       Assert.False(File.Exists(Path.Combine(work, "spm.tmp")))
                   End Sub)
    End Sub

    <Fact>
    Public Sub EmptyEditorWritesNothing()
        OnUiThread(Sub()
                       Dim work = Folder()
                       ' An empty save into a new folder is expected to write no file. After
                       ' "kept" is saved, an empty save must leave that data.spm untouched, as the
                       ' final Open shows.
                       Save("", "pw")
                       Assert.Empty(Directory.GetFiles(work))
                       Save("kept", "pw")
                       Save("", "pw")
                       Assert.Equal({"data.spm"}, Directory.GetFiles(work).Select(AddressOf Path.GetFileName))
                       Assert.Equal("kept", Open("pw").RichTextBox1.Text)
                   End Sub)
    End Sub

    <Fact>
    Public Sub CloseWithoutSavingRemovesTemporaryFiles()
        OnUiThread(Sub()
                       Dim work = Folder()
                       Save("secret", "pw")
                       Dim form = Open("pw")
                       ' tempfile.txt is written into the working folder beside data.spm. Button3
                       ' is expected to close the form and remove it, leaving only data.spm.
                       File.WriteAllText("tempfile.txt", "x")
                       form.Button3.PerformClick()
                       Assert.True(form.IsDisposed)
                       Assert.Equal({"data.spm"}, Directory.GetFiles(work).Select(AddressOf Path.GetFileName))
                   End Sub)
    End Sub

End Class
