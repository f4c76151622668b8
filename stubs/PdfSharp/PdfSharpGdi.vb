' Stand-in for the GDI+ members of PDFsharp 1.x GDI (the build MOCreate/MOEdit were written against) that the
' served PDFsharp 1.50.4000-beta3b lacks: XGraphics.DrawString and DrawLine taking System.Drawing.Point. Each hands on
' to the XPoint overload. (Module in the global namespace, so its extension methods are in scope everywhere.)
Imports System.Drawing
Imports System.Runtime.CompilerServices
Imports PdfSharp.Drawing

Public Module PdfSharpGdi

    <Extension()>
    Public Sub DrawString(gfx As XGraphics, s As String, font As XFont, brush As XBrush, point As Point)
        gfx.DrawString(s, font, brush, New XPoint(point.X, point.Y))
    End Sub

    <Extension()>
    Public Sub DrawLine(gfx As XGraphics, pen As XPen, pt1 As Point, pt2 As Point)
        gfx.DrawLine(pen, New XPoint(pt1.X, pt1.Y), New XPoint(pt2.X, pt2.Y))
    End Sub

End Module
