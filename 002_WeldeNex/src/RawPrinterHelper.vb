Imports System.IO
Imports System.Runtime.InteropServices

''' <summary>
''' Sends raw bytes (ZPL) to a label printer. There is no winspool here: the printer is a device
''' stand-in, a spool folder where each job is appended to "&lt;printer&gt;.zpl". The folder is the
''' App.config appSettings key PrinterSpoolDir (default: /tmp/weldenex-printer).
''' </summary>
Public Class RawPrinterHelper

    Public Shared Function SendBytesToPrinter(ByVal szPrinterName As String, ByVal pBytes As IntPtr, ByVal dwCount As Integer) As Boolean
        Dim bytes(Math.Max(dwCount, 0) - 1) As Byte
        If dwCount > 0 Then Marshal.Copy(pBytes, bytes, 0, dwCount)
        Dim dir As String = System.Configuration.ConfigurationManager.AppSettings("PrinterSpoolDir")
        If String.IsNullOrEmpty(dir) Then dir = Path.Combine(Path.GetTempPath(), "weldenex-printer")
        Directory.CreateDirectory(dir)
        Dim name As String = If(String.IsNullOrEmpty(szPrinterName), "default", szPrinterName)
        For Each c As Char In Path.GetInvalidFileNameChars()
            name = name.Replace(c, "_"c)
        Next
        Using fs As New FileStream(Path.Combine(dir, name & ".zpl"), FileMode.Append, FileAccess.Write)
            fs.Write(bytes, 0, bytes.Length)
        End Using
        Return True
    End Function

    Public Shared Function SendStringToPrinter(ByVal szPrinterName As String, ByVal szString As String) As Boolean
        Dim pBytes As IntPtr = Marshal.StringToCoTaskMemAnsi(If(szString, String.Empty))
        Try
            Return SendBytesToPrinter(szPrinterName, pBytes, If(szString, String.Empty).Length)
        Finally
            Marshal.FreeCoTaskMem(pBytes)
        End Try
    End Function

End Class
