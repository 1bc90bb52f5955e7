''' <summary>
''' Keeps a password-protected note in data.spm in the working directory. On load only the password
''' box and Button4 are shown. Button4 takes the password into keytext and decodes data.spm into
''' RichTextBox1, Button2 encodes the editor text back under that password or a new one, and Button3
''' closes without saving. Both directions turn the password into one number, its length plus the
''' sum of its character codes, and pass the text through spm.tmp and a second temporary file that
''' are deleted afterwards.
''' </summary>
Public Class Form1
    Public keytext As String = String.Empty
    Private Sub Form1_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        TextBox1.Visible = True
        Label1.Visible = True
        Button4.Visible = True
    End Sub

    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        Dim symbol, symbol1, head, tail, window, finalmessage As String
        Dim midtail, total, ch, cls, keylen As Long
        Dim count, swap, k As Integer
        keytext = TextBox1.Text
        TextBox1.Visible = False
        Label1.Visible = False
        Button4.Visible = False
        If keytext = "" Then
            Me.Close()
            Exit Sub
        End If
        Dim datafile As String = "data.spm"
        Dim tempfile1 As String = "spm.tmp"
        k = Len(keytext)
        keylen = k
        Dim i As Long
        ' Key number, e.g. "ab" gives 2 + 97 + 98 = 197; Button2 must derive it the same way or
        ' decoding fails.
        For i = 1 To k
            ch = Asc(Mid(keytext, i, 1))
            keylen = keylen + ch
        Next
        ' No data.spm yet, or an empty one: the editor starts empty and Close and Save writes the file.
        If Not My.Computer.FileSystem.FileExists(datafile) OrElse FileLen(datafile) = 0 Then Exit Sub
        tail = My.Computer.FileSystem.ReadAllText(datafile, System.Text.Encoding.UTF8)
        Dim taillen As Long = Len(tail)
        window = tail
        cls = Len(window)

        head = String.Empty
        symbol = String.Empty
        symbol1 = String.Empty
        i = 0
        ' Odd-position count rounded up, e.g. 5 characters gives 2.6, so 3, and 6 gives 3.1, so 3;
        ' it undoes Button2's odd/even split.
        swap = CInt(cls / 2 + 0.1)
        ' Takes characters from the first and second halves in turn, e.g. "ACEBD" gives A, B, C,
        ' D, E.
        Do
            i = i + 1
            symbol = Mid(window, i, 1)
            head = head & symbol
            On Error GoTo finish
            symbol1 = Mid(window, swap + i, 1)
            head = head & symbol1
finish:
        Loop Until i = swap
        finalmessage = StrReverse(head)

        Using writer As New System.IO.StreamWriter("tempfile.out")
            For a As Long = 1 To taillen
                ch = Asc(Mid(finalmessage, a, 1))
                ' 159 - ch is its own inverse, so this undoes Button2's mapping; codes under 32
                ' pass unchanged in both directions.
                total = 159 - ch
                If ch < 32 Then
                    total = ch
                End If
                writer.Write(Chr(total))
            Next
        End Using
        Using MyReader As New Microsoft.VisualBasic.FileIO.
            TextFieldParser("tempfile.out")
            MyReader.TextFieldType = FileIO.FieldType.Delimited
            MyReader.SetDelimiters(",")
            Dim currentRow As String()
            Do While Not MyReader.EndOfData
                Using writer1 As New System.IO.StreamWriter(tempfile1)
                    currentRow = MyReader.ReadFields()
                    Dim string1 As String
                    For Each string1 In currentRow
                        Dim no As Integer
                        Dim hextocon As String
                        Dim finalhexno As Long
                        ' Each field ends with Hex(30), "1E", appended on save, so the last two
                        ' characters are dropped before parsing.
                        no = Len(string1) - 2
                        If no < 1 Then
                            Exit For
                        End If
                        hextocon = Mid(string1, 1, no)
                        finalhexno = Convert.ToInt32(hextocon, 16)
                        count = count + 1
                        If (count = 1) Then
                            ' 30 seeds the chain, matching Button2's starting dpos.
                            midtail = 30
                        End If
                        ' Reverses Button2's sum, e.g. "12C" is 300, and 300 - 197 - 1 - 30 gives
                        ' 72, "H"; the decoded code then chains into the next character.
                        ch = finalhexno - keylen - count - midtail
                        midtail = ch
                        ' A wrong password gives codes beyond one byte; they wrap, so the text comes out
                        ' garbled instead of stopping SPM.
                        symbol = Chr(ch And 255)
                        writer1.Write(symbol)
                    Next string1
                End Using
            Loop
        End Using
        My.Computer.FileSystem.DeleteFile("tempfile.out")
        Using reader As New System.IO.StreamReader(tempfile1)
            RichTextBox1.Text = reader.ReadToEnd()
        End Using
        My.Computer.FileSystem.DeleteFile(tempfile1)
    End Sub
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Dim symbol, symbol1, head, window, rev, bufferwindow As String
        Dim total, ch, cls, dpos, dposfinal, keylen, count As Long
        Dim buff1 As String
        ' A blank answer keeps the password entered at load.
        Dim answer As String = InputBox("If you wish to change your password, enter it now. If not, then continue with existing password.")
        If Not (answer = "") Then keytext = answer
        ' Empty text closes without writing, so data.spm keeps its previous content.
        If RichTextBox1.Text = "" Then
            Me.Close()
            Exit Sub
        End If
        Using writer As New System.IO.StreamWriter("spm.tmp")
            writer.Write(RichTextBox1.Text)
        End Using
        Dim tempfile1 As String = "spm.tmp"
        Dim datafile As String = "data.spm"
        keylen = Len(keytext)
        total = keylen
        Dim i As Long
        For i = 1 To keylen
            ch = Asc(Mid(keytext, i, 1))
            total = total + ch
        Next
        head = My.Computer.FileSystem.ReadAllText(tempfile1, System.Text.Encoding.UTF8)
        Dim poslet As Long = Len(head)
        dpos = 30
        dposfinal = dpos
        Using storecode As New System.IO.StreamWriter("tempfile.txt")
            For a As Long = 1 To poslet
                ch = Asc(Mid(head, a, 1))
                ' Each character is offset by the previous plain character's code; the first uses
                ' 30.
                If a > 1 Then dpos = Asc(Mid(head, a - 1, 1))
                count = count + 1
                ' E.g. key 197, "H" first: 72 + 197 + 1 + 30 = 300, written as "12C1E".
                cls = ch + total + count + dpos
                buff1 = ""
                ' The last field gets no trailing comma, so the parser in Button4 sees no empty
                ' final field.
                If a = poslet Then buff1 = Hex(cls) & Hex(dposfinal)
                If Not a = poslet Then buff1 = Hex(cls) & Hex(dposfinal) & ","
                storecode.Write(buff1)
            Next
        End Using
        head = My.Computer.FileSystem.ReadAllText("tempfile.txt", System.Text.Encoding.UTF8)
        rev = StrReverse(head)
        window = rev
        cls = Len(window)
        head = String.Empty
        symbol = String.Empty
        symbol1 = String.Empty
        rev = String.Empty
        bufferwindow = String.Empty
        i = 0
        ' Splits the reversed text into odd and even positions, e.g. "ABCDE" becomes "ACE" & "BD";
        ' Continue Do ends the loop on an odd length.
        Do
            i = i + 1
            symbol = Mid(window, i, 1)
            rev = rev & symbol
            If i = cls Then Continue Do
            i = i + 1
            symbol1 = Mid(window, i, 1)
            bufferwindow = bufferwindow & symbol1
        Loop Until i = cls
        head = rev & bufferwindow
        Using writer2 As New System.IO.StreamWriter(datafile)
            For a As Integer = 1 To Len(head)
                ch = Asc(Mid(head, a, 1))
                total = 159 - ch
                If ch < 32 Then
                    total = ch
                End If
                writer2.Write(Chr(total))
            Next
        End Using
        My.Computer.FileSystem.DeleteFile("tempfile.txt")
        Me.RichTextBox1.Clear()
        My.Computer.FileSystem.DeleteFile("spm.tmp")
        Me.Close()
    End Sub
    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        ' Errors are ignored, so a temporary file that was never made does not stop the form
        ' closing.
        On Error Resume Next
        My.Computer.FileSystem.DeleteFile("spm.tmp")
        My.Computer.FileSystem.DeleteFile("tempfile.txt")
        Me.Close()
    End Sub
End Class
