' Stand-in for IDAutomation.Windows.Forms.LinearBarCode.Barcode (IDAutomation's commercial Windows Forms barcode
' control, not to be had). Only the members ModelWarehouse._generateBarCode uses; the Code 128 symbol comes from
' ZXing.Net, drawn here with each module XDimensionMILS wide at the chosen resolution.
Namespace IDAutomation.Windows.Forms.LinearBarCode

    Public Enum Symbologies
        Code128 = 13
    End Enum

    Public Enum Code128CharacterSets
        Auto = 0
    End Enum

    Public Enum RotationAngles
        None = 0
    End Enum

    Public Enum Resolutions
        Custom = 2
    End Enum

    Public Class Barcode
        Public Property DataToEncode As String = ""
        Public Property SymbologyID As Symbologies = Symbologies.Code128
        Public Property Code128Set As Code128CharacterSets = Code128CharacterSets.Auto
        Public Property RotationAngle As RotationAngles = RotationAngles.None
        ''' <summary>Bar height in centimetres.</summary>
        Public Property Height As Integer = 1
        ''' <summary>Narrowest bar width in thousandths of an inch.</summary>
        Public Property XDimensionMILS As Double = 10
        Public Property Resolution As Resolutions = Resolutions.Custom
        Public Property ResolutionCustomDPI As Integer = 96

        Private _image As Bitmap

        ''' <summary>Draws the symbol again from the current properties.</summary>
        Public Sub RefreshImage()
            Dim matrix = New ZXing.OneD.Code128Writer().encode(DataToEncode, ZXing.BarcodeFormat.CODE_128, 0, 1)
            Dim dpi As Integer = If(ResolutionCustomDPI > 0, ResolutionCustomDPI, 96)
            Dim moduleWidth As Integer = Math.Max(1, CInt(Math.Round(XDimensionMILS / 1000.0 * dpi)))
            Dim barHeight As Integer = Math.Max(1, CInt(Math.Round(Height / 2.54 * dpi)))
            Dim bmp As New Bitmap(matrix.Width * moduleWidth, barHeight)
            bmp.SetResolution(dpi, dpi)
            Using g = Graphics.FromImage(bmp)
                g.Clear(Color.White)
                For x As Integer = 0 To matrix.Width - 1
                    If matrix(x, 0) Then g.FillRectangle(Brushes.Black, x * moduleWidth, 0, moduleWidth, barHeight)
                Next
            End Using
            If _image IsNot Nothing Then _image.Dispose()
            _image = bmp
        End Sub

        Public Sub SaveImageAs(fileName As String, format As Imaging.ImageFormat)
            If _image Is Nothing Then RefreshImage()
            Using ms As New IO.MemoryStream()
                _image.Save(ms, format)
                Dim bytes = ms.ToArray()
                ' libgdiplus writes no resolution into a JPEG's JFIF header; put the chosen DPI there as the
                ' original does, so readers (PDFsharp's XImage) size the image right.
                If bytes.Length > 18 AndAlso bytes(6) = &H4A AndAlso bytes(7) = &H46 AndAlso bytes(8) = &H49 AndAlso bytes(9) = &H46 Then
                    Dim dpi = CInt(Math.Round(_image.HorizontalResolution))
                    bytes(13) = 1
                    bytes(14) = CByte(dpi >> 8) : bytes(15) = CByte(dpi And &HFF)
                    bytes(16) = CByte(dpi >> 8) : bytes(17) = CByte(dpi And &HFF)
                End If
                IO.File.WriteAllBytes(fileName, bytes)
            End Using
        End Sub
    End Class

End Namespace
