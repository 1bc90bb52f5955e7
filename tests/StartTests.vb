Imports System.IO
Imports Xunit

''' <summary>WebGoat64 started as a user starts it: its own program in a new run folder, with a command line.</summary>
Public Class StartTests

    Private Shared Function Launch(run As String, arguments As String) As Process
        ' WebGoat64.exe is run under mono from the run folder, with WG64_PATH set to that same
        ' folder, as StartWebGoat sets it in-process.
        Dim info As New ProcessStartInfo("mono", "WebGoat64.exe " & arguments) With {.WorkingDirectory = run, .UseShellExecute = False}
        info.EnvironmentVariables("WG64_PATH") = run
        Return Process.Start(info)
    End Function

    ''' <summary>Starts WebGoat64 and waits for its first page to complete, seen as the favicon request.</summary>
    Private Shared Sub Opens(arguments As String, site As Site, favicon As String, Optional run As String = Nothing)
        ' The loop polls every 100 ms for up to 40 seconds and stops early when the favicon
        ' request arrives or the program exits. Finally kills a program still running either way.
        Using program = Launch(If(run, NewRunFolder()), arguments)
            Try
                Dim until = Date.Now.AddSeconds(40)
                Do Until site.Asked(favicon) OrElse Date.Now > until OrElse program.HasExited
                    Threading.Thread.Sleep(100)
                Loop
                Assert.True(site.Asked(favicon), "no request for " & favicon)
            Finally
                If Not program.HasExited Then program.Kill()
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub StartsOnTheCommandLineAddress()
        Using site As New Site
            Opens("-url " & site.Root & "start", site, "/start/favicon.ico")
        End Using
    End Sub

    <Fact>
    Public Sub CommandLineTakesShortcutsAndBareAddresses()
        Using site As New Site
            Dim run = NewRunFolder()
            Dim shortcut = Path.Combine(run, "site.url")
            File.WriteAllText(shortcut, "[InternetShortcut]" & vbCrLf & "URL=" & site.Root & "shortcut" & vbCrLf)
            ' The .url file was written into this run folder, so the same folder must be passed
            ' in. The bare address gets a fresh folder of its own.
            Opens(shortcut, site, "/shortcut/favicon.ico", run)
            Opens(site.Root & "bare", site, "/bare/favicon.ico")
        End Using
    End Sub

End Class
