''' <summary>
''' Holds the print job that choose_file sets up, and prints it: formatted through Print_it,
''' or unchanged through RawPrinterHelper.
''' </summary>
Public Class Form1

    ''' <summary>
    ''' Must be set before Print_it runs, because pd_PrintPage reads it on every page both for the
    ''' line height and for drawing.
    ''' </summary>
    Public Shared printFont As System.Drawing.Font
    ''' <summary>
    ''' Print_it reads this text one line at a time, so its own line breaks decide where the printed
    ''' lines break.
    ''' </summary>
    Public Shared whatToPrint As String
    ' While raw is set, Print_it sends the job to printer_name instead of the default printer.
    Public Shared raw As Boolean
    ''' <summary>
    ''' Print_it matches this name against the installed printers without regard to case; it is kept
    ''' as given when none match.
    ''' </summary>
    Public Shared printer_name As String

    ''' <summary>
    ''' Print_it and pd_PrintPage share this reader, and its position carries over between pages, so
    ''' each page goes on from the line where the last one stopped.
    ''' </summary>
    Private Shared streamToPrint As System.IO.StringReader

    Public Shared Sub Print_it()
        ' Unless raw is set, the new document keeps its default settings and prints to the default
        ' printer.
        Dim pd As New System.Drawing.Printing.PrintDocument
        If raw Then
            ' choose_file lists printers lower-cased; the printer is set by its own name.
            For Each name As String In System.Drawing.Printing.PrinterSettings.InstalledPrinters
                ' For example, "office printer" becomes "Office Printer" when a printer with that
                ' name is installed; if several names differ only in case, the last one listed
                ' wins.
                If name.ToLower = printer_name.ToLower Then printer_name = name
            Next
            pd.PrinterSettings.PrinterName = printer_name
        End If
        ' A fresh reader is made on every call, so each job starts at the first line of
        ' whatToPrint.
        streamToPrint = New System.IO.StringReader(whatToPrint)
        AddHandler pd.PrintPage, AddressOf pd_PrintPage
        Try
            ' Print raises PrintPage once per page until HasMorePages is False; the Finally block
            ' closes the reader and disposes the document even if printing throws.
            pd.Print()
        Finally
            streamToPrint.Close()
            pd.Dispose()
        End Try
    End Sub

    ' Draws the lines that fit between the margins; asks for another page while lines remain.
    Private Shared Sub pd_PrintPage(ByVal sender As Object, ByVal ev As System.Drawing.Printing.PrintPageEventArgs)
        ' The height comes from the page's Graphics, so the line spacing follows the printer's
        ' units.
        Dim lineHeight As Single = printFont.GetHeight(ev.Graphics)
        Dim yPos As Single = ev.MarginBounds.Top
        ' With a top margin of 100, a bottom margin of 1000 and a line height of 16, lines are
        ' drawn at 100, 116 … 980, which is 56 lines; empty text draws nothing and gives one blank
        ' page.
        Do While streamToPrint.Peek() <> -1 AndAlso yPos + lineHeight <= ev.MarginBounds.Bottom
            ' ReadLine drops the line ending; the string is drawn at a point, so a long line is
            ' not wrapped.
            ev.Graphics.DrawString(streamToPrint.ReadLine(), printFont, System.Drawing.Brushes.Black, ev.MarginBounds.Left, yPos)
            yPos += lineHeight
        Loop
        ev.HasMorePages = streamToPrint.Peek() <> -1
    End Sub

    ''' <summary>
    ''' Sends text unchanged to a printer as one raw job, through the Windows spooler.
    ''' </summary>
    Public Class RawPrinterHelper

        ''' <summary>
        ''' The fields are marshalled in order as ANSI strings, matching the spooler's level 1
        ''' document info; pOutputFile is left Nothing, so no output file is named.
        ''' </summary>
        <System.Runtime.InteropServices.StructLayout(System.Runtime.InteropServices.LayoutKind.Sequential, CharSet:=System.Runtime.InteropServices.CharSet.Ansi)>
        Private Structure DOCINFOA
            Public pDocName As String
            Public pOutputFile As String
            Public pDataType As String
        End Structure

        <System.Runtime.InteropServices.DllImport("winspool.drv", EntryPoint:="OpenPrinterA", CharSet:=System.Runtime.InteropServices.CharSet.Ansi)>
        Private Shared Function OpenPrinter(ByVal szPrinter As String, ByRef hPrinter As System.IntPtr, ByVal pd As System.IntPtr) As Boolean
        End Function

        <System.Runtime.InteropServices.DllImport("winspool.drv", EntryPoint:="ClosePrinter")>
        Private Shared Function ClosePrinter(ByVal hPrinter As System.IntPtr) As Boolean
        End Function

        <System.Runtime.InteropServices.DllImport("winspool.drv", EntryPoint:="StartDocPrinterA", CharSet:=System.Runtime.InteropServices.CharSet.Ansi)>
        Private Shared Function StartDocPrinter(ByVal hPrinter As System.IntPtr, ByVal level As Integer, ByRef di As DOCINFOA) As Integer
        End Function

        <System.Runtime.InteropServices.DllImport("winspool.drv", EntryPoint:="EndDocPrinter")>
        Private Shared Function EndDocPrinter(ByVal hPrinter As System.IntPtr) As Boolean
        End Function

        <System.Runtime.InteropServices.DllImport("winspool.drv", EntryPoint:="StartPagePrinter")>
        Private Shared Function StartPagePrinter(ByVal hPrinter As System.IntPtr) As Boolean
        End Function

        <System.Runtime.InteropServices.DllImport("winspool.drv", EntryPoint:="EndPagePrinter")>
        Private Shared Function EndPagePrinter(ByVal hPrinter As System.IntPtr) As Boolean
        End Function

        <System.Runtime.InteropServices.DllImport("winspool.drv", EntryPoint:="WritePrinter")>
        Private Shared Function WritePrinter(ByVal hPrinter As System.IntPtr, ByVal pBytes As Byte(), ByVal dwCount As Integer, ByRef dwWritten As Integer) As Boolean
        End Function

        Public Shared Sub SendStringToPrinter(ByVal szPrinterName As String, ByVal szString As String)
            ' The printer receives the bytes of Encoding.Default, not the string's characters.
            Dim bytes As Byte() = System.Text.Encoding.Default.GetBytes(szString)
            Dim hPrinter As System.IntPtr
            Dim dwWritten As Integer
            Dim di As New DOCINFOA
            di.pDocName = "Remote Print"
            ' The RAW data type makes the spooler pass the bytes through without rendering them.
            di.pDataType = "RAW"

            ' Each End or Close call runs only when its matching Open or Start succeeded; if
            ' opening fails, the method returns without raising anything.
            If OpenPrinter(szPrinterName, hPrinter, System.IntPtr.Zero) Then
                ' Level 1 tells the spooler to read di as DOCINFOA; a return value of 0 means no
                ' job was started.
                If StartDocPrinter(hPrinter, 1, di) <> 0 Then
                    If StartPagePrinter(hPrinter) Then
                        ' The whole string is sent in one write, on a single page.
                        WritePrinter(hPrinter, bytes, bytes.Length, dwWritten)
                        EndPagePrinter(hPrinter)
                    End If
                    EndDocPrinter(hPrinter)
                End If
                ClosePrinter(hPrinter)
            End If
        End Sub
    End Class
End Class
