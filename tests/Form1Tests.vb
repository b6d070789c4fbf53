''' <summary>
''' The recognition job through Form1, with the image put on the X clipboard by xclip and read
''' back by the stand-ins of stubs/ (run with the README's test command on an X display).
''' </summary>
Public Class Form1Tests

    ' Puts a file on the CLIPBOARD selection, as xclip serves it to the program.
    Private Shared Sub Copy(file As String, target As String)
        Process.Start("xclip", "-selection clipboard -t " & target & " -i " & file).WaitForExit()
    End Sub

    ' Draws the rows of text into a BMP and copies it to the clipboard as image/bmp.
    Private Shared Sub CopyImage(ParamArray rows() As String)
        Dim file = Path.Combine(Path.GetTempPath(), "icr-test.bmp")
        Using bmp As New Bitmap(320, 30 + 60 * rows.Length), g = Graphics.FromImage(bmp), font As New Font("DejaVu Sans", 28)
            g.Clear(Color.White)
            For i = 0 To rows.Length - 1
                g.DrawString(rows(i), font, Brushes.Black, 15, 15 + 60 * i)
            Next
            bmp.Save(file, Imaging.ImageFormat.Bmp)
        End Using
        Copy(file, "image/bmp")
    End Sub

    Private Shared Function ShowForm() As Form1
        Dim form As New Form1()
        form.Show()
        Return form
    End Function

    <Fact>
    Public Sub RecognizesDigitsOnOneLine()
        CopyImage("40721")
        Using form = ShowForm()
            form.RadioButton1.Checked = True
            form.Button1.PerformClick()

            Assert.Equal("40721", form.Label2.Text)
            Assert.Matches("^[1-9][0-9]?%$|^100%$", form.Label4.Text)
        End Using
    End Sub

    <Fact>
    Public Sub MultipleRowsReadsEveryRowAndALineOnlyOne()
        CopyImage("HELLO", "WORLD")
        Using form = ShowForm()
            form.RadioButton3.Checked = True
            form.CheckBox1.Checked = True
            form.Button1.PerformClick()
            Assert.Equal("HELLO" & vbLf & "WORLD", form.Label2.Text)

            form.CheckBox1.Checked = False
            form.Button1.PerformClick()
            Assert.DoesNotContain(vbLf, form.Label2.Text)
            Assert.NotEqual("", form.Label2.Text)
        End Using
    End Sub

    <Fact>
    Public Sub TextInTheClipboardShowsTheMessageAndKeepsTheLabels()
        Dim file = Path.Combine(Path.GetTempPath(), "icr-test.txt")
        System.IO.File.WriteAllText(file, "40721")
        Copy(file, "UTF8_STRING")
        Dim boxesClosed = 0
        Using form = ShowForm(), timer As New Timer With {.Interval = 200}
            ' The message box is modal: the timer ticks inside it and closes it.
            AddHandler timer.Tick, Sub()
                                       For Each box In Application.OpenForms.Cast(Of Form)().Where(Function(f) f IsNot form).ToList()
                                           box.Close()
                                           boxesClosed += 1
                                       Next
                                   End Sub
            timer.Start()
            form.Button1.PerformClick()

            Assert.Equal(1, boxesClosed)
            Assert.Equal("?", form.Label2.Text)
            Assert.Equal("?", form.Label4.Text)
        End Using
    End Sub

End Class
