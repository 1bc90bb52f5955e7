Public Class Form2

    ''' <summary>
    ''' Saves the note through a Save As dialog; Cancel leaves FileName empty and writes nothing.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Dim dlg As New SaveFileDialog()
        dlg.Filter = " txt files (*.txt)|*.txt| all files (*.*)|*.*"
        dlg.FilterIndex = 1
        dlg.ShowDialog()
        If dlg.FileName <> Nothing Then
            Using MyWriter As New System.IO.StreamWriter(dlg.FileName)
                MyWriter.Write(Me.TextBox1.Text)
            End Using
        End If
    End Sub

End Class
