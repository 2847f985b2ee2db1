' Drives choose_file as a user does, and reads what the stand-in printers in stubs/ got.
Friend Module Window

    Function Open() As choose_file
        Dim f As New choose_file
        f.Show()
        System.Windows.Forms.Application.DoEvents()
        Return f
    End Function

    ' Accepts, or cancels, the modal dialog that the next action opens.
    Sub Answer(accept As Boolean)
        Dim t As New System.Windows.Forms.Timer With {.Interval = 300}
        AddHandler t.Tick, Sub()
                               t.Stop()
                               Dim forms = System.Windows.Forms.Application.OpenForms
                               Dim dialog = forms(forms.Count - 1)
                               If accept Then dialog.AcceptButton.PerformClick() Else dialog.CancelButton.PerformClick()
                           End Sub
        t.Start()
    End Sub

    Function TextFile(text As String) As String
        Dim path = System.IO.Path.GetTempFileName()
        System.IO.File.WriteAllText(path, text)
        Return path
    End Function

    Function Jobs(printer As String) As String()
        Dim folder = System.IO.Path.Combine(System.AppDomain.CurrentDomain.BaseDirectory, "../../../../stubs/printed", printer)
        Return System.IO.Directory.GetFiles(folder, "*.prn")
    End Function

    Sub ClearJobs()
        For Each job In Jobs("laser").Concat(Jobs("inkjet"))
            System.IO.File.Delete(job)
        Next
    End Sub

    ' Waits for the first job to arrive, then a little longer for any other.
    Sub WaitForJobs()
        Dim until = System.DateTime.Now.AddSeconds(20)
        Do While Jobs("laser").Length + Jobs("inkjet").Length = 0 AndAlso System.DateTime.Now < until
            System.Threading.Thread.Sleep(200)
        Loop
        System.Threading.Thread.Sleep(2000)
    End Sub
End Module
