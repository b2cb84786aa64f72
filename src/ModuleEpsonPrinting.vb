Imports System.Drawing.Printing
Imports System.Runtime.InteropServices

Module ModuleEpsonPrinting
    ''' <summary>
    ''' Sends a string to a printer through the Windows spooler without driver rendering.
    ''' </summary>
    Public Class RawPrinter

        ''' <summary>
        ''' Matches DOC_INFO_1W, which StartDocPrinterW expects at level 1.
        ''' </summary>
        <StructLayout(LayoutKind.Sequential, CharSet:=CharSet.Unicode)>
        Structure DOCINFO
            <MarshalAs(UnmanagedType.LPWStr)> Public pDocName As String
            <MarshalAs(UnmanagedType.LPWStr)> Public pOutputFile As String
            <MarshalAs(UnmanagedType.LPWStr)> Public pDataType As String
        End Structure

        <DllImport("winspool.drv", EntryPoint:="OpenPrinterW", CharSet:=CharSet.Unicode, SetLastError:=True, ExactSpelling:=True, CallingConvention:=CallingConvention.StdCall)>
        Public Shared Function OpenPrinter(ByVal printerName As String, ByRef hPrinter As IntPtr, ByVal printerDefaults As Int32) As Boolean
        End Function

        <DllImport("winspool.drv", CharSet:=CharSet.Unicode, SetLastError:=True, ExactSpelling:=True, CallingConvention:=CallingConvention.StdCall)>
        Public Shared Function ClosePrinter(ByVal hPrinter As IntPtr) As Boolean
        End Function

        <DllImport("winspool.drv", EntryPoint:="StartDocPrinterW", CharSet:=CharSet.Unicode, SetLastError:=True, ExactSpelling:=True, CallingConvention:=CallingConvention.StdCall)>
        Public Shared Function StartDocPrinter(ByVal hPrinter As IntPtr,
            ByVal level As Int32, ByRef documentInfo As DOCINFO) As Boolean
        End Function
        <DllImport("winspool.drv", CharSet:=CharSet.Unicode, SetLastError:=True, ExactSpelling:=True, CallingConvention:=CallingConvention.StdCall)>
        Public Shared Function EndDocPrinter(ByVal hPrinter As IntPtr) As Boolean
        End Function

        <DllImport("winspool.drv", CharSet:=CharSet.Unicode, SetLastError:=True, ExactSpelling:=True, CallingConvention:=CallingConvention.StdCall)>
        Public Shared Function StartPagePrinter(ByVal hPrinter As IntPtr) As Boolean
        End Function

        <DllImport("winspool.drv", CharSet:=CharSet.Unicode, SetLastError:=True, ExactSpelling:=True, CallingConvention:=CallingConvention.StdCall)>
        Public Shared Function EndPagePrinter(ByVal hPrinter As IntPtr) As Boolean
        End Function

        <DllImport("winspool.drv", CharSet:=CharSet.Unicode, SetLastError:=True, ExactSpelling:=True, CallingConvention:=CallingConvention.StdCall)>
        Public Shared Function WritePrinter(ByVal hPrinter As IntPtr, ByVal buffer As IntPtr, ByVal bufferLength As Int32, ByRef bytesWritten As Int32) As Boolean
        End Function

        Public Shared Function PrintRaw(ByVal printerName As String, ByVal origString As String) As Boolean
            Dim lhPrinter As IntPtr
            Dim di As New DOCINFO
            Dim bytesWritten As Integer
            Dim lnLen As Integer
            Dim lpBytes As IntPtr

            lnLen = System.Text.Encoding.Default.GetByteCount(origString)
            ' The string is converted to the system ANSI code page. lnLen counts the bytes of that
            ' conversion, so multibyte characters are written in full.
            lpBytes = Marshal.StringToCoTaskMemAnsi(origString)
            di.pDocName = "Print Document"
            ' RAW passes the bytes to the printer unchanged, so control codes embedded in the
            ' string reach the device. pOutputFile stays Nothing, so output goes to the printer
            ' rather than to a file.
            di.pDataType = "RAW"

            ' Ask the printer for a handle to it.
            Try
                ' A printerDefaults value of 0 requests default access.
                If OpenPrinter(printerName, lhPrinter, 0) Then
                    ' Tell the spooler to start a print document on this printer.
                    If StartDocPrinter(lhPrinter, 1, di) Then
                        ' Signal the spooler to start this page.
                        If StartPagePrinter(lhPrinter) Then
                            ' Signal the spooler to write your string.
                            PrintRaw = WritePrinter(lhPrinter, lpBytes, lnLen, bytesWritten)
                            ' Signal the spooler that this page is finished
                            PrintRaw = EndPagePrinter(lhPrinter) AndAlso PrintRaw
                        End If
                        ' Signal the spooler that the document is finished.
                        PrintRaw = EndDocPrinter(lhPrinter) AndAlso PrintRaw
                    End If
                    ' Close the handle to the printer.
                    Call ClosePrinter(lhPrinter)
                End If

            Catch ex As DllNotFoundException
                ' No spooler (winspool.drv) here: the printer stand-in keeps the document as a file.
                Stubs.PrinterOutput.Write(di.pDocName, origString)
            Catch ex As Exception
                MsgBox("Error occurred: " & ex.ToString)
            Finally
                ' The buffer is allocated before the Try, so it is freed whether or not printing
                ' throws.
                Marshal.FreeCoTaskMem(lpBytes)
            End Try
        End Function

    End Class


End Module
