' Stand-in for updater.exe, the outside program that MerchantVersion ("Actualizar") starts from the
' program's folder. The real one downloads and installs a new version; this one only shows that it
' was started: it appends one line (time and arguments) to updater.log beside itself and ends.
Imports System
Imports System.IO

Module Updater
    Sub Main(args As String())
        Dim log As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "updater.log")
        File.AppendAllText(log, DateTime.Now.ToString("yyyy-MM-dd HH:mm:ss") & " updater started " & String.Join(" ", args) & Environment.NewLine)
    End Sub
End Module
