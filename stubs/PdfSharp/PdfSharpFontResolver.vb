' Stand-in for the Windows font access of PDFsharp 1.x GDI (the build the program was written against): the served PDFsharp 1.50.4000-beta3b
' reads font bytes through user32/gdi32 (GetDC, GetFontData), which Mono on Linux lacks. This resolver asks fontconfig
' (fc-match) for the file of a family/style, else looks in /usr/share/fonts, and hands PDFsharp its bytes. Register() does nothing on Windows.
Imports System.Collections.Generic
Imports System.Diagnostics
Imports System.IO
Imports System.Linq
Imports Microsoft.VisualBasic
Imports PdfSharp.Fonts

Public Class PdfSharpFontResolver
    Implements IFontResolver

    Private Shared ReadOnly _lock As New Object
    Private ReadOnly _files As New Dictionary(Of String, String)

    ''' <summary>Installs the resolver once, before the first XFont is made.</summary>
    Public Shared Sub Register()
        If Environment.OSVersion.Platform <> PlatformID.Unix AndAlso Environment.OSVersion.Platform <> PlatformID.MacOSX Then Return
        SyncLock _lock
            If GlobalFontSettings.FontResolver Is Nothing Then GlobalFontSettings.FontResolver = New PdfSharpFontResolver()
        End SyncLock
    End Sub

    Public Function ResolveTypeface(familyName As String, isBold As Boolean, isItalic As Boolean) As FontResolverInfo Implements IFontResolver.ResolveTypeface
        Dim pattern = familyName & ":style=" & If(isBold, "Bold", "") & If(isItalic, If(isBold, " Italic", "Italic"), If(isBold, "", "Regular"))
        Dim file = If(FcMatch(pattern), ScanFonts(familyName, isBold, isItalic))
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

    ' Without fontconfig's fc-match: a TrueType file under /usr/share/fonts named after the family, else DejaVu Sans or
    ' Liberation Sans, in the wanted style when there is one.
    Private Shared Function ScanFonts(familyName As String, isBold As Boolean, isItalic As Boolean) As String
        If Not Directory.Exists("/usr/share/fonts") Then Return Nothing
        Dim files = Directory.GetFiles("/usr/share/fonts", "*.ttf", SearchOption.AllDirectories)
        For Each family In {familyName.Replace(" ", ""), "DejaVuSans", "LiberationSans"}
            Dim candidates = files.Where(Function(f) Path.GetFileNameWithoutExtension(f).StartsWith(family, StringComparison.OrdinalIgnoreCase)).ToList()
            If candidates.Count = 0 Then Continue For
            Dim style = Function(f As String)
                            Dim n = Path.GetFileNameWithoutExtension(f).Substring(family.Length).ToLowerInvariant()
                            If n.Contains("condensed") OrElse n.Contains("mono") OrElse n.Contains("light") Then Return 9
                            Dim b = n.Contains("bold"), i = n.Contains("italic") OrElse n.Contains("oblique")
                            Return If(b = isBold, 0, 2) + If(i = isItalic, 0, 1)
                        End Function
            Return candidates.OrderBy(style).ThenBy(Function(f) f.Length).First()
        Next
        Return Nothing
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
