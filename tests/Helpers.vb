Imports System.Collections.Concurrent
Imports System.Drawing.Imaging
Imports System.IO
Imports System.Net
Imports System.Reflection
Imports System.Threading
Imports Xunit

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Runs every test body on one Windows Forms thread (Mono's synchronization context stays with
''' the thread that first made a control), pumps its messages, and answers the programs' modal
''' dialogs (message boxes, input boxes, file dialogs, the welcome pop-up) from a queue.
''' </summary>
Public Module UI
    Private ReadOnly work As New BlockingCollection(Of Action)
    Private ReadOnly replies As New Queue(Of String)
    Private ReadOnly answered As New HashSet(Of Form)
    Private ReadOnly waiting As New Dictionary(Of Form, Date)
    Private stray As String
    Private timer As Windows.Forms.Timer

    Sub New()
        Dim thread As New Thread(Sub()
                                     For Each item In work.GetConsumingEnumerable()
                                         item()
                                     Next
                                 End Sub)
        thread.IsBackground = True
        thread.SetApartmentState(ApartmentState.STA)
        thread.Start()
    End Sub

    Public Sub OnUiThread(body As Action)
        Dim failure As Exception = Nothing
        Using done As New ManualResetEventSlim
            work.Add(Sub()
                         If timer Is Nothing Then timer = New Windows.Forms.Timer With {.Interval = 50} : AddHandler timer.Tick, AddressOf Reply : timer.Start()
                         replies.Clear()
                         stray = Nothing
                         Try
                             body()
                             If stray IsNot Nothing Then Throw New Exception(stray)
                         Catch ex As Exception
                             failure = ex
                         End Try
                         For Each open In Application.OpenForms.Cast(Of Form).ToList()
                             open.Dispose()
                         Next
                         done.Set()
                     End Sub)
            done.Wait()
        End Using
        If failure IsNot Nothing Then Throw New Exception(failure.Message, failure)
    End Sub

    ''' <summary>The next modal dialog gets this text typed into it (when given) and is accepted.</summary>
    Public Sub Answer(Optional text As String = Nothing)
        replies.Enqueue(text)
    End Sub

    Private ReadOnly Cancelled As New String("-"c, 1)

    ''' <summary>The next modal dialog is cancelled.</summary>
    Public Sub Cancel()
        replies.Enqueue(Cancelled)
    End Sub

    ''' <summary>How many queued answers no dialog has taken yet.</summary>
    Public ReadOnly Property Unanswered As Integer
        Get
            Return replies.Count
        End Get
    End Property

    Private Sub Reply(sender As Object, e As EventArgs)
        For Each dialog In Application.OpenForms.Cast(Of Form)().ToList()
            If Not dialog.Modal OrElse Not dialog.Visible OrElse answered.Contains(dialog) Then Continue For
            If replies.Count > 0 Then
                answered.Add(dialog)
                Dim text = replies.Dequeue()
                If text Is Cancelled Then
                    dialog.CancelButton.PerformClick()
                Else
                    If text IsNot Nothing Then Editable(dialog).Text = text
                    dialog.AcceptButton.PerformClick()
                End If
            ElseIf Not waiting.ContainsKey(dialog) Then
                waiting(dialog) = Date.Now
            ElseIf Date.Now > waiting(dialog).AddSeconds(10) Then
                ' A dialog that no test expected would block the test: it fails instead.
                stray = "unexpected dialog: " & String.Join(" ", dialog.Controls.Cast(Of Control).Select(Function(c) c.Text))
                answered.Add(dialog)
                dialog.Close()
            End If
            Return
        Next
    End Sub

    ''' <summary>The text box of an input box, or the file name box of a file dialog.</summary>
    Private Function Editable(parent As Control) As Control
        For Each child As Control In parent.Controls
            If TypeOf child Is TextBox OrElse (child.GetType() Is GetType(ComboBox) AndAlso CType(child, ComboBox).DropDownStyle = ComboBoxStyle.DropDown) Then Return child
            Dim found = Editable(child)
            If found IsNot Nothing Then Return found
        Next
        Return Nothing
    End Function

    ''' <summary>Pumps messages until the condition holds, failing after the seconds.</summary>
    Public Sub Pump(condition As Func(Of Boolean), Optional seconds As Integer = 15)
        Dim until = Date.Now.AddSeconds(seconds)
        Do Until condition()
            Assert.True(Date.Now < until, "timed out")
            Application.DoEvents()
            Thread.Sleep(10)
        Loop
    End Sub

    ''' <summary>Raises a control's event as a user's action would, through its protected On... method.</summary>
    Public Sub Raise(control As Control, name As String, Optional e As EventArgs = Nothing)
        Dim method = control.GetType().GetMethods(BindingFlags.Instance Or BindingFlags.NonPublic).First(Function(m) m.Name = "On" & name AndAlso m.GetParameters().Length = 1)
        method.Invoke(control, {If(e, EventArgs.Empty)})
    End Sub

    Public Sub Press(control As Control, Optional button As MouseButtons = MouseButtons.Left)
        Raise(control, "Click", New MouseEventArgs(button, 1, 0, 0, 0))
    End Sub

    ''' <summary>Calls one of a form's own private methods.</summary>
    Public Function CallPrivate(target As Object, name As String, ParamArray args As Object()) As Object
        Return target.GetType().GetMethod(name, BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(target, args)
    End Function

    Public ReadOnly Home As String = Environment.GetFolderPath(Environment.SpecialFolder.UserProfile)

    ''' <summary>
    ''' WebGoat64's Form1 as its program starts it, with a new run folder as its path, shown
    ''' and with its first page loaded.
    ''' </summary>
    Public Function StartWebGoat() As Web_Goat64.Form1
        Environment.SetEnvironmentVariable("WG64_PATH", NewRunFolder())
        For Each folder In {"Favorites", "Pictures", "Documents"}
            Directory.CreateDirectory(Path.Combine(Home, folder))
        Next
        Dim form As New Web_Goat64.Form1
        Loads(form, Sub()
                        Answer()
                        form.Show()
                    End Sub)
        Return form
    End Function

    ''' <summary>Does the action and pumps until the browser's next page has completed.</summary>
    Public Sub Loads(form As Web_Goat64.Form1, action As Action)
        Dim done = False
        Dim completed As WebBrowserDocumentCompletedEventHandler = Sub() done = True
        AddHandler form.WebBrowser1.DocumentCompleted, completed
        action()
        Pump(Function() done)
        RemoveHandler form.WebBrowser1.DocumentCompleted, completed
    End Sub

    ''' <summary>A new temporary folder holding a copy of the built run folder.</summary>
    Public Function NewRunFolder() As String
        Dim source = Path.GetFullPath(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "..", "..", "..", "run"))
        Dim target = Path.Combine(Path.GetTempPath(), "wg64-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(target)
        For Each file In Directory.GetFiles(source)
            IO.File.Copy(file, Path.Combine(target, Path.GetFileName(file)))
        Next
        Return target
    End Function
End Module

''' <summary>
''' A local web site on 127.0.0.1: every address gets a short page, and any address ending in
''' favicon.ico gets an 8 x 8 PNG icon. It records the paths asked for.
''' </summary>
Public Class Site
    Implements IDisposable

    Private ReadOnly listener As New HttpListener
    Public ReadOnly Requests As New ConcurrentQueue(Of String)
    Public ReadOnly Root As String

    Public Sub New()
        Dim probe As New Sockets.TcpListener(IPAddress.Loopback, 0)
        probe.Start()
        Root = "http://127.0.0.1:" & CType(probe.LocalEndpoint, IPEndPoint).Port & "/"
        probe.Stop()
        listener.Prefixes.Add(Root)
        listener.Start()
        Dim thread As New Thread(AddressOf Serve) With {.IsBackground = True}
        thread.Start()
    End Sub

    Private Sub Serve()
        Dim icon As New MemoryStream
        Using picture As New Bitmap(8, 8)
            picture.Save(icon, ImageFormat.Png)
        End Using
        Try
            Do
                Dim context = listener.GetContext()
                Requests.Enqueue(context.Request.Url.AbsolutePath)
                Dim body = If(context.Request.Url.AbsolutePath.EndsWith("favicon.ico"), icon.ToArray(), Text.Encoding.UTF8.GetBytes("<html><body>page</body></html>"))
                context.Response.OutputStream.Write(body, 0, body.Length)
                context.Response.Close()
            Loop
        Catch ex As HttpListenerException
        Catch ex As ObjectDisposedException
        End Try
    End Sub

    Public Function Asked(path As String) As Boolean
        Return Requests.Contains(path)
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        listener.Close()
    End Sub
End Class
