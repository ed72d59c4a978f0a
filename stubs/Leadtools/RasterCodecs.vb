' Stand-in for LEADTOOLS codecs (namespace Leadtools.Codecs): reading file information, loading and
' saving rasters, written from the add-in's calls. The codecs are System.Drawing's (GDI+, libgdiplus
' on Mono): they read BMP, GIF, JPEG, PNG, TIFF, WMF and EMF and write BMP, JPEG and PNG.
Imports System.Drawing
Imports System.Drawing.Imaging
Imports System.IO

Namespace Leadtools.Codecs

    Public Enum CodecsSavePageMode
        Overwrite
    End Enum

    Public Enum CodecsJpeg2000CompressionControl
        Lossless
        Size
    End Enum

    Public Class CodecsImageInfo
        Public ReadOnly Property Format As RasterImageFormat
        Public ReadOnly Property XResolution As Integer
        ' The file's length in bytes.
        Public ReadOnly Property SizeDisk As Long

        Friend Sub New(ByVal format As RasterImageFormat, ByVal xResolution As Integer, ByVal sizeDisk As Long)
            Me.Format = format
            Me.XResolution = xResolution
            Me.SizeDisk = sizeDisk
        End Sub
    End Class

    Public Class CodecsOptions
        Public ReadOnly Property Jpeg As New CodecsJpegOptions
        Public ReadOnly Property Png As New CodecsPngOptions
        Public ReadOnly Property Jpeg2000 As New CodecsJpeg2000Options
        Public ReadOnly Property Wmf As New CodecsWmfOptions
    End Class

    Public Class CodecsJpegOptions
        Public ReadOnly Property Save As New CodecsJpegSaveOptions
    End Class

    Public Class CodecsJpegSaveOptions
        ' 0 lossless, then 2 (best quality) to 255 (most compression); see RasterCodecs.JpegQuality.
        Public Property QualityFactor As Integer
    End Class

    Public Class CodecsPngOptions
        Public ReadOnly Property Save As New CodecsPngSaveOptions
    End Class

    Public Class CodecsPngSaveOptions
        ' The zlib level 0 to 9. GDI+ has no setting for it, so PNG files are written at its own
        ' level; PNG stays lossless either way.
        Public Property QualityFactor As Integer
    End Class

    Public Class CodecsJpeg2000Options
        Public ReadOnly Property Save As New CodecsJpeg2000SaveOptions
    End Class

    Public Class CodecsJpeg2000SaveOptions
        Public Property CompressionControl As CodecsJpeg2000CompressionControl
        Public Property TargetFileSize As Long
    End Class

    Public Class CodecsWmfOptions
        Public ReadOnly Property Load As New CodecsWmfLoadOptions
    End Class

    Public Class CodecsWmfLoadOptions
        ' The resolution (dpi) a WMF or EMF is rasterized at; 0 means the metafile's own.
        Public Property XResolution As Integer
        Public Property YResolution As Integer
    End Class

    Public Class RasterCodecs

        ' The folder of the codec libraries. These codecs are built in, so it is only kept.
        Public Shared Property CodecsPath As String

        Public ReadOnly Property Options As New CodecsOptions

        ''' <summary>Format, resolution and size on disk of an image file. totalPages is not needed:
        ''' no page count is reported.</summary>
        Public Function GetInformation(ByVal fileName As String, ByVal totalPages As Boolean) As CodecsImageInfo
            Dim data As Byte() = File.ReadAllBytes(fileName)
            Using img As Image = Image.FromStream(New MemoryStream(data))
                Return New CodecsImageInfo(FormatOf(img), CInt(Math.Round(img.HorizontalResolution)), data.LongLength)
            End Using
        End Function

        Public Function Load(ByVal fileName As String) As RasterImage
            Using stream As Stream = File.OpenRead(fileName)
                Return Load(stream)
            End Using
        End Function

        ''' <summary>Loads the first page. A WMF or EMF is rasterized at Options.Wmf.Load's resolution
        ''' onto white, at 24 bits per pixel.</summary>
        Public Function Load(ByVal stream As Stream) As RasterImage
            Dim copy As New MemoryStream()
            stream.CopyTo(copy)
            copy.Position = 0
            Dim img As Image = Image.FromStream(copy)
            If TypeOf img Is Metafile Then
                Using img
                    Return RasterImage.Wrap(Rasterize(img))
                End Using
            End If
            Return RasterImage.Wrap(DirectCast(img, Bitmap))
        End Function

        Private Function Rasterize(ByVal metafile As Image) As Bitmap
            Dim xDpi As Single = Options.Wmf.Load.XResolution
            Dim yDpi As Single = Options.Wmf.Load.YResolution
            If xDpi <= 0 Then xDpi = metafile.HorizontalResolution
            If yDpi <= 0 Then yDpi = metafile.VerticalResolution
            Dim width As Integer = Math.Max(1, CInt(Math.Round(metafile.Width * xDpi / metafile.HorizontalResolution)))
            Dim height As Integer = Math.Max(1, CInt(Math.Round(metafile.Height * yDpi / metafile.VerticalResolution)))
            Dim result As New Bitmap(width, height, PixelFormat.Format24bppRgb)
            result.SetResolution(xDpi, yDpi)
            Using g As Graphics = Graphics.FromImage(result)
                g.Clear(Color.White)
                g.InterpolationMode = Drawing2D.InterpolationMode.HighQualityBicubic
                g.DrawImage(metafile, New Rectangle(0, 0, width, height))
            End Using
            Return result
        End Function

        ''' <summary>Writes the raster's one page to a new file (any existing file is replaced) as BMP,
        ''' JPEG or PNG. bitsPerPixel 24 or 32 converts the pixels (onto white when alpha is dropped);
        ''' any other depth writes them as they are. A PNG of a raster with Transparent set is written
        ''' with 32 bits and its TransparentColor fully transparent.</summary>
        Public Sub Save(ByVal image As IRasterImage, ByVal fileName As String, ByVal format As RasterImageFormat,
                        ByVal bitsPerPixel As Integer, ByVal firstPage As Integer, ByVal lastPage As Integer,
                        ByVal firstSavePageNumber As Integer, ByVal pageMode As CodecsSavePageMode)
            Dim source As Bitmap = DirectCast(image, RasterImage).Bitmap
            Dim pixels As Bitmap = source
            If format = RasterImageFormat.Png AndAlso image.Transparent Then
                pixels = Converted(source, PixelFormat.Format32bppArgb)
                pixels.MakeTransparent(image.TransparentColor.Color)
            ElseIf bitsPerPixel = 24 AndAlso source.PixelFormat <> PixelFormat.Format24bppRgb Then
                pixels = Converted(source, PixelFormat.Format24bppRgb)
            ElseIf bitsPerPixel = 32 AndAlso source.PixelFormat <> PixelFormat.Format32bppArgb Then
                pixels = Converted(source, PixelFormat.Format32bppArgb)
            End If
            Try
                Using stream As Stream = File.Create(fileName)
                    Select Case format
                        Case RasterImageFormat.Bmp
                            pixels.Save(stream, ImageFormat.Bmp)
                        Case RasterImageFormat.Png
                            pixels.Save(stream, ImageFormat.Png)
                        Case RasterImageFormat.Jpeg
                            Using parameters As New EncoderParameters(1)
                                parameters.Param(0) = New EncoderParameter(Encoder.Quality, JpegQuality(Options.Jpeg.Save.QualityFactor))
                                pixels.Save(stream, EncoderFor(ImageFormat.Jpeg), parameters)
                            End Using
                        Case Else
                            Throw New NotSupportedException("No " & format.ToString() & " encoder in System.Drawing.")
                    End Select
                End Using
            Finally
                If pixels IsNot source Then pixels.Dispose()
            End Try
        End Sub

        ' The quality factor runs from 2 (best quality) to 255 (most compression); 0 asks for lossless.
        ' GDI+ quality runs the other way, from 100 (best) to 0, and JPEG has no lossless mode there,
        ' so the factor maps linearly and inverted: 2 -> 100, 255 -> 0, and 0 (or 1) -> 100.
        ' The add-in's factors 100, 112, 120, 125 and 129 give 61, 57, 53, 51 and 50.
        Private Shared Function JpegQuality(ByVal qualityFactor As Integer) As Long
            Dim factor As Integer = Math.Min(Math.Max(qualityFactor, 2), 255)
            Return CLng(Math.Round((255 - factor) * 100 / 253))
        End Function

        Private Shared Function EncoderFor(ByVal format As ImageFormat) As ImageCodecInfo
            Return Array.Find(ImageCodecInfo.GetImageEncoders(), Function(c) c.FormatID = format.Guid)
        End Function

        Private Shared Function FormatOf(ByVal img As Image) As RasterImageFormat
            Dim raw As ImageFormat = img.RawFormat
            If raw.Equals(ImageFormat.Bmp) OrElse raw.Equals(ImageFormat.MemoryBmp) Then Return RasterImageFormat.Bmp
            If raw.Equals(ImageFormat.Jpeg) Then Return RasterImageFormat.Jpeg
            If raw.Equals(ImageFormat.Png) Then Return RasterImageFormat.Png
            If raw.Equals(ImageFormat.Wmf) Then Return RasterImageFormat.Wmf
            If raw.Equals(ImageFormat.Emf) Then Return RasterImageFormat.Emf
            Return RasterImageFormat.Unknown
        End Function

        ' A copy in another pixel format; what alpha covered lies on white in a format without alpha.
        Private Shared Function Converted(ByVal source As Bitmap, ByVal target As PixelFormat) As Bitmap
            Dim result As New Bitmap(source.Width, source.Height, target)
            result.SetResolution(source.HorizontalResolution, source.VerticalResolution)
            Using g As Graphics = Graphics.FromImage(result)
                If Not Image.IsAlphaPixelFormat(target) Then g.Clear(Color.White)
                g.DrawImage(source, New Rectangle(0, 0, source.Width, source.Height))
            End Using
            Return result
        End Function

    End Class

End Namespace
