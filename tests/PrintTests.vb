''' <summary>
''' These tests drive choose_file through the Window helpers and check the job files that the
''' "laser" and "inkjet" printers receive. Each test first clears old jobs, then clicks Print, then
''' waits for jobs to arrive. With the box checked and a font accepted, a file goes to "inkjet" as a
''' PostScript job of several pages in that font. Leaving the box unchecked sends the file to
''' "laser" byte for byte. Clicking Print with no file, or with an empty one, produces no job.
''' </summary>
Public Class PrintTests

    <Xunit.Fact>
    Public Sub FormattedPrintSendsPostScriptPagesInTheChosenFont()
        Window.ClearJobs()
        ' 150 lines at 10 points cannot fit on one page, hence the range of 2 to 10 pages.
        Dim path = Window.TextFile(String.Join(vbLf, Enumerable.Range(1, 150).Select(Function(i) "line " & i)))
        Using f = Window.Open()
            f.FontDialog1.Font = New System.Drawing.Font("DejaVu Sans", 10, System.Drawing.FontStyle.Bold)
            ' The answer is scheduled first because checking the box opens a modal dialog that
            ' blocks until the timer answers it.
            Window.Answer(True)
            f.CheckBox1.Checked = True
            f.PrinterBox.SelectedItem = "inkjet"
            f.FileBox1.Text = path
            f.PrintButton.PerformClick()
        End Using
        Window.WaitForJobs()

        Xunit.Assert.Empty(Window.Jobs("laser"))
        Dim job = System.IO.File.ReadAllText(Xunit.Assert.Single(Window.Jobs("inkjet")))
        Xunit.Assert.StartsWith("%!PS", job)
        Xunit.Assert.InRange(Integer.Parse(System.Text.RegularExpressions.Regex.Match(job, "%%Pages: (\d+)").Groups(1).Value), 2, 10)
        Xunit.Assert.Contains("DejaVuSans-Bold", job)
    End Sub

    <Xunit.Fact>
    Public Sub AnEmptyFileOrNoFilePrintsNothing()
        Window.ClearJobs()
        Using f = Window.Open()
            Window.Answer(False)
            f.CheckBox1.Checked = True
            f.PrintButton.PerformClick()
            f.FileBox1.Text = Window.TextFile("")
            f.PrintButton.PerformClick()
        End Using
        Window.WaitForJobs()

        Xunit.Assert.Empty(Window.Jobs("laser").Concat(Window.Jobs("inkjet")))
    End Sub

    <Xunit.Fact>
    Public Sub RawPrintSendsTheFileUnchanged()
        Window.ClearJobs()
        ' Line endings are mixed and the file ends with a line feed, so byte equality shows that
        ' nothing was converted.
        Dim path = Window.TextFile("first line" & vbLf & "second line" & vbCrLf & "third line" & vbLf)
        Using f = Window.Open()
            f.PrinterBox.SelectedItem = "laser"
            f.FileBox1.Text = path
            f.PrintButton.PerformClick()
        End Using
        Window.WaitForJobs()

        Xunit.Assert.Empty(Window.Jobs("inkjet"))
        Xunit.Assert.Equal(System.IO.File.ReadAllBytes(path), System.IO.File.ReadAllBytes(Xunit.Assert.Single(Window.Jobs("laser"))))
    End Sub
End Class
