' Stand-in for the Windows font access of PDFsharp 1.x GDI (the "PdfEdit" build): the served PDFsharp 1.50.4000-beta3b
' reads font bytes through user32/gdi32 (GetDC, GetFontData), which Mono on Linux lacks. This resolver asks fontconfig
' (fc-match) for the file of a family/style and hands PDFsharp its bytes. Register() does nothing on Windows.
Imports System.Collections.Generic
Imports System.Diagnostics
Imports System.IO
Imports Microsoft.VisualBasic
Imports PdfSharp.Fonts

Public Class PdfEditFontResolver
    Implements IFontResolver

    Private Shared ReadOnly _lock As New Object
    Private ReadOnly _files As New Dictionary(Of String, String)

    ''' <summary>Installs the resolver once, before the first XFont is made.</summary>
    Public Shared Sub Register()
        If Environment.OSVersion.Platform <> PlatformID.Unix AndAlso Environment.OSVersion.Platform <> PlatformID.MacOSX Then Return
        SyncLock _lock
            If GlobalFontSettings.FontResolver Is Nothing Then GlobalFontSettings.FontResolver = New PdfEditFontResolver()
        End SyncLock
    End Sub

    Public Function ResolveTypeface(familyName As String, isBold As Boolean, isItalic As Boolean) As FontResolverInfo Implements IFontResolver.ResolveTypeface
        Dim pattern = familyName & ":style=" & If(isBold, "Bold", "") & If(isItalic, If(isBold, " Italic", "Italic"), If(isBold, "", "Regular"))
        Dim file = FcMatch(pattern)
        If file Is Nothing Then Return Nothing
        Dim styleName = Path.GetFileNameWithoutExtension(file).ToLowerInvariant()
        Dim simBold = isBold AndAlso Not styleName.Contains("bold")
        Dim simItalic = isItalic AndAlso Not (styleName.Contains("italic") OrElse styleName.Contains("oblique"))
        ' PDFsharp writes the face name into the PDF's font name: a plain name, with the file kept aside.
        Dim faceName = Path.GetFileNameWithoutExtension(file)
        SyncLock _files
            _files(faceName) = file
        End SyncLock
        Return New FontResolverInfo(faceName, simBold, simItalic)
    End Function

    Public Function GetFont(faceName As String) As Byte() Implements IFontResolver.GetFont
        SyncLock _files
            Return File.ReadAllBytes(_files(faceName))
        End SyncLock
    End Function

    Private Shared Function FcMatch(pattern As String) As String
        Try
            ' Sorted best matches, one file a line: the first TrueType file (PDFsharp 1.x embeds TrueType outlines only).
            Dim psi As New ProcessStartInfo("fc-match", "-s -f ""%{file}\n"" """ & pattern & """") With {
                .UseShellExecute = False, .RedirectStandardOutput = True, .CreateNoWindow = True}
            Using p = Process.Start(psi)
                Dim lines = p.StandardOutput.ReadToEnd().Split(ControlChars.Lf)
                p.WaitForExit()
                For Each line In lines
                    Dim file = line.Trim()
                    If file.EndsWith(".ttf", StringComparison.OrdinalIgnoreCase) AndAlso IO.File.Exists(file) Then Return file
                Next
            End Using
        Catch ex As Exception
        End Try
        Return Nothing
    End Function
End Class
