Imports System.Runtime.InteropServices

''' <summary>
''' Stand-in for Windows Script Host's WScript.Shell object (there is no COM here). Compiled into
''' WebGoat64, where CreateObject("WScript.Shell") finds it by its ProgId.
''' </summary>
<ProgId("WScript.Shell")>
Public Class WScriptShell

    ''' <summary>
    ''' Shows the text under the title. Returns 1 when OK is clicked, or -1 when the box closes
    ''' itself after the given seconds (0 or less waits for OK).
    ''' </summary>
    Public Function Popup(text As String, Optional secondsToWait As Integer = 0, Optional title As String = "", Optional type As Integer = 0) As Integer
        Using box As New Form, message As New Label, ok As New Button, timer As New Timer
            box.Text = title
            box.FormBorderStyle = FormBorderStyle.FixedDialog
            box.StartPosition = FormStartPosition.CenterScreen
            box.TopMost = True
            box.ClientSize = New Size(300, 110)
            message.Text = text
            message.SetBounds(12, 12, 276, 50)
            ok.Text = "OK"
            ok.DialogResult = DialogResult.OK
            ok.SetBounds(112, 72, 75, 25)
            box.Controls.AddRange({message, ok})
            box.AcceptButton = ok
            If secondsToWait > 0 Then
                timer.Interval = secondsToWait * 1000
                AddHandler timer.Tick, Sub() box.DialogResult = DialogResult.Cancel
                timer.Start()
            End If
            Return If(box.ShowDialog() = DialogResult.OK, 1, -1)
        End Using
    End Function

End Class
