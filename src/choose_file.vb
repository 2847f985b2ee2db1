' Lets the user choose a file, a printer and a font, then passes the file's text to Form1 for
' printing. On load, the printer list is filled in lowercase and the default printer is selected.
' Ticking the checkbox opens a font dialog that fills the font boxes and fontstylename. The print
' handler builds Form1.printFont from those boxes and reads the file into Form1.whatToPrint. When
' the checkbox is ticked, it prints through Form1.Print_it; otherwise it sends the text to
' Form1.RawPrinterHelper.
Partial Public Class choose_file

    ''' <summary>
    ''' Stays Regular until the font dialog is accepted, and is used when the print handler builds
    ''' Form1.printFont.
    ''' </summary>
    Friend fontstylename As System.Drawing.FontStyle = System.Drawing.FontStyle.Regular

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    Private Sub choose_file_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' get the name of the default printer
        Dim pd As New System.Drawing.Printing.PrintDocument
        Dim default_printer As String = pd.PrinterSettings.PrinterName
        pd.Dispose()
        Dim printer As String

        ' get available printers

        For Each printer In _
                      System.Drawing.Printing.PrinterSettings.InstalledPrinters
            ' Items are stored in lowercase, so the IndexOf lookup below must also search for the
            ' lowercase form.
            PrinterBox.Items.Add(printer.ToLower)
            If printer = default_printer Then
                PrinterBox.SelectedIndex = PrinterBox.Items.IndexOf(printer.ToLower)
            End If
        Next

    End Sub

    Private Sub FileBrowseButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FileBrowseButton.Click
        ' do file dialog

        If Me.OpenFileDialog1.ShowDialog() = DialogResult.OK Then
            FileBox1.Text = Me.OpenFileDialog1.FileName
        End If

    End Sub

    Private Sub PrintButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrintButton.Click
        ' print file

        Form1.printFont = New System.Drawing.Font(FontBox.Text, Single.Parse(FontSizeBox.Text), fontstylename)

        If Not (FileBox1.Text = "") Then
            ' do print
            Dim printfile As New System.IO.StreamReader(FileBox1.Text)
            Try
                Form1.whatToPrint = printfile.ReadToEnd
            Catch ex As System.IO.EndOfStreamException
                printfile.Close()
                Return
            End Try
            printfile.Close()

            ' An empty file sends nothing to either print path.
            If Not (Form1.whatToPrint = "") Then
                If CheckBox1.Checked = True Then
                    Form1.raw = True
                    Form1.printer_name = PrinterBox.Text
                    Form1.Print_it()
                Else
                    Form1.RawPrinterHelper.SendStringToPrinter(PrinterBox.Text, Form1.whatToPrint)
                End If
            End If
        End If

    End Sub

    Private Sub CloseButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CloseButton.Click
        ' self-explanitory
        Me.Dispose()
    End Sub

    Private Sub CheckBox1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckedChanged
        ' set font dialog

        If CheckBox1.Checked = True Then
            If Me.FontDialog1.ShowDialog() = DialogResult.OK Then
                FontBox.Text = Me.FontDialog1.Font.Name
                FontStyleBox.Text = Me.FontDialog1.Font.Style.ToString
                fontstylename = Me.FontDialog1.Font.Style
                ' The Single size is converted to text here; the print handler parses it back.
                FontSizeBox.Text = Me.FontDialog1.Font.Size
            End If
        End If

    End Sub
End Class
