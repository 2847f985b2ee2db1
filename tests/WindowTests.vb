''' <summary>
''' These tests open choose_file and check its controls directly. They cover the printer list and
''' its default, filling the file box from the browse dialog, and filling the font boxes from the
''' font dialog. They also check that the close button disposes the window.
''' </summary>
Public Class WindowTests

    <Xunit.Fact>
    Public Sub OpensWithThePrintersAndTheDefaultSelected()
        Using f = Window.Open()
            ' The list is sorted before comparing because the order of the items is not under
            ' test.
            Xunit.Assert.Equal({"inkjet", "laser"}, f.PrinterBox.Items.Cast(Of String).OrderBy(Function(p) p))
            Xunit.Assert.Equal("laser", f.PrinterBox.Text)
        End Using
    End Sub

    <Xunit.Fact>
    Public Sub BrowseFillsTheFilenameBox()
        Dim path = Window.TextFile("text")
        Using f = Window.Open()
            f.OpenFileDialog1.FileName = path
            Window.Answer(True)
            f.FileBrowseButton.PerformClick()
            Xunit.Assert.Equal(path, f.FileBox1.Text)
        End Using
    End Sub

    <Xunit.Fact>
    Public Sub FontDialogFillsTheFontBoxesOnlyWhenAccepted()
        Using f = Window.Open()
            f.FontDialog1.Font = New System.Drawing.Font("DejaVu Sans", 10, System.Drawing.FontStyle.Bold)
            Window.Answer(False)
            f.CheckBox1.Checked = True
            ' After a cancel, the boxes keep their starting values.
            Xunit.Assert.Equal({"Courier New", "Regular", "7"}, {f.FontBox.Text, f.FontStyleBox.Text, f.FontSizeBox.Text})

            ' Unchecking first makes the next check change the box again, so the dialog opens a
            ' second time.
            f.CheckBox1.Checked = False
            Window.Answer(True)
            f.CheckBox1.Checked = True
            Xunit.Assert.Equal({"DejaVu Sans", "Bold", "10"}, {f.FontBox.Text, f.FontStyleBox.Text, f.FontSizeBox.Text})
        End Using
    End Sub

    <Xunit.Fact>
    Public Sub CloseDisposesTheWindow()
        Dim f = Window.Open()
        f.CloseButton.PerformClick()
        Xunit.Assert.True(f.IsDisposed)
    End Sub
End Class
