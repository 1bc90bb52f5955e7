''' <summary>
''' Stand-in for MultiBrowse.exe, the maker's other program, which is not part of this repository:
''' a plain window that says what it is, so that WebGoat64's MultiBrowser button has a program to start.
''' </summary>
Public Module MultiBrowse

    Public Sub Main()
        Using window As New Form, note As New Label
            window.Text = "MultiBrowse"
            note.Dock = DockStyle.Fill
            note.TextAlign = ContentAlignment.MiddleCenter
            note.Text = "MultiBrowse stand-in: the real MultiBrowse program is not part of this repository."
            window.Controls.Add(note)
            Application.Run(window)
        End Using
    End Sub

End Module
