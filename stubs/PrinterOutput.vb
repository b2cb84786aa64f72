' A plain stand-in for the printer device, because the Windows print spooler (winspool.drv) that the
' project sends raw bytes to cannot be had under Mono, and the report viewer's print dialog has no
' printer here. What would be printed is written, unchanged, into a new file under the folder that
' My.Settings.PrintOutputFolder names (empty: a "printer" folder under the user's temp folder), one file
' per document, named after the document and the time it was printed.
' Used by ModuleEpsonPrinting.RawPrinter.PrintRaw when winspool.drv is missing, and by the report viewer
' stand-in's PrintDialog.
Imports System.IO
Imports System.Text

Namespace Stubs

    Public Module PrinterOutput

        ''' <summary>The folder printed documents go to (created when missing).</summary>
        Public Function OutputFolder() As String
            Dim folder As String = My.Settings.PrintOutputFolder
            If String.IsNullOrWhiteSpace(folder) Then folder = Path.Combine(Path.GetTempPath(), "printer")
            Directory.CreateDirectory(folder)
            Return folder
        End Function

        ''' <summary>Writes the bytes as one printed document; returns the file's path.</summary>
        Public Function Write(ByVal documentName As String, ByVal data As Byte()) As String
            Dim safeName As String = String.Concat((If(documentName, "Document")).Select(Function(c) If(Char.IsLetterOrDigit(c) OrElse c = "-"c OrElse c = "_"c, c, "_"c)))
            Dim file As String = Path.Combine(OutputFolder(), safeName & "-" & DateTime.Now.ToString("yyyyMMdd-HHmmss-fff") & ".prn")
            System.IO.File.WriteAllBytes(file, data)
            Return file
        End Function

        ''' <summary>Writes the string as the spooler's RAW data type would get it: in the system ANSI code page.</summary>
        Public Function Write(ByVal documentName As String, ByVal text As String) As String
            Return Write(documentName, Encoding.Default.GetBytes(text))
        End Function

    End Module

End Namespace
