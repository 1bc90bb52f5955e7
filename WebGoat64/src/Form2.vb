Public Class Form2

    ''' <summary>
    ''' Saves the note through a Save As dialog; Cancel leaves FileName empty and writes nothing.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Dim SaveString As New SaveFileDialog()
        SaveString.Filter = " txt files (*.txt)|*.txt| all files (*.*)|*.*"
        SaveString.FilterIndex = 1
        SaveString.ShowDialog()
        If SaveString.FileName <> Nothing Then
            Using MyWriter As New System.IO.StreamWriter(SaveString.FileName)
                MyWriter.Write(Me.TextBox1.Text)
            End Using
        End If
    End Sub

End Class
