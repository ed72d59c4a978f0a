' Implements the image contract on a GDI+ Bitmap held in one field. Every Load calls Unload first,
' so a failed load leaves no image. The size, depth and resolution properties report 0 when
' nothing is loaded. Resize draws the image into a new bitmap and swaps it in. The save methods
' look up the installed encoder by MIME type and write through a file stream.
Option Strict On
Option Explicit On 

Namespace garlador
''' <summary>
''' Image object backed by System.Drawing (GDI+). Unload disposes the bitmap and drops the reference to it.
''' </summary>
Public Class dotNet1_ImageObject
    Inherits ImageObject

    ''' <summary>
    ''' This object owns the bitmap, which is disposed by Unload and when Resize replaces it.
    ''' </summary>
    Private Bitmap_ As System.Drawing.Bitmap = Nothing

    Public Sub New()
    End Sub

    ' ****** Sub Unload ******
    Public Overloads Overrides Sub Unload()
        If Not IsNothing(Bitmap_) Then Bitmap_.Dispose()
        Bitmap_ = Nothing
    End Sub

    ' ****** Function Load ******
    Public Overloads Overrides Function Load( _
        ByVal Filename_in As String) As Boolean

        Unload()

        Try
            ' GDI+ reads the stream for as long as the bitmap lives, so the file is read into
            ' memory and closed at once.
            Bitmap_ = New System.Drawing.Bitmap(New IO.MemoryStream(IO.File.ReadAllBytes(Filename_in)))
        Catch exAll As Exception
            Tracing.TraceError(Me, exAll)
            Return False
        End Try

        Return True
    End Function

    Public Overloads Overrides Function Load( _
        ByVal Stream_in As IO.Stream) As Boolean

        Unload()
        Try
            ' Unlike the filename overload, the caller's stream is used directly, so it has to
            ' stay open for as long as this bitmap is in use.
            Bitmap_ = New System.Drawing.Bitmap(Stream_in)
        Catch exAll As Exception
            Tracing.TraceError(Me, exAll)
            Return False
        End Try
        Return True

    End Function

    Public Overloads Overrides Function Load( _
        ByVal Image_in As System.Drawing.Image) As Boolean

        Unload()
        Try
            ' The image is copied into a new bitmap of the same size, and the caller keeps
            ' ownership of Image_in.
            Bitmap_ = New System.Drawing.Bitmap(Image_in)
        Catch exAll As Exception
            Tracing.TraceError(Me, exAll)
            Return False
        End Try
        Return True

    End Function

    ' ****** Property HasImage ******
    Public Overloads Overrides ReadOnly Property HasImage() As Boolean
        Get
            If IsNothing(Bitmap_) Then
                HasImage = False
            Else
                HasImage = True
            End If
        End Get
    End Property

    ' ****** Property Width ******
    Public Overloads Overrides ReadOnly Property Width() As Integer
        Get
            If Not HasImage Then
                Width = 0
            Else
                Width = Bitmap_.Width
            End If
        End Get
    End Property

    ' ****** Property Height ******
    Public Overloads Overrides ReadOnly Property Height() As Integer
        Get
            If Not HasImage Then
                Height = 0
            Else
                Height = Bitmap_.Height
            End If
        End Get
    End Property

    ' ****** Property Depth ******
    Public Overloads Overrides ReadOnly Property Depth() As Integer
        Get
            If Not HasImage Then
                Depth = 0
            Else
                'BitsPerPixel for 8bpp bitmap returned 0
                Depth = Drawing.Image.GetPixelFormatSize(Bitmap_.PixelFormat)
            End If
        End Get
    End Property

    ' ****** Property WidthPPI ******
    Public Overloads Overrides ReadOnly Property WidthPPI() As Single
        Get
            If Not HasImage Then
                WidthPPI = 0
            Else
                WidthPPI = Bitmap_.HorizontalResolution
            End If
        End Get
    End Property

    ' ****** Property HeightPPI ******
    Public Overloads Overrides ReadOnly Property HeightPPI() As Single
        Get
            If Not HasImage Then
                HeightPPI = 0
            Else
                HeightPPI = Bitmap_.VerticalResolution
            End If
        End Get
    End Property

    ' ****** Property BitmapImage ******
    Public Overloads Overrides ReadOnly Property BitmapImage() As Object
        Get
            If Not HasImage Then
                BitmapImage = Nothing
            Else
                ' The live bitmap is returned, not a copy, so a Resize or Unload leaves earlier
                ' references pointing at a disposed bitmap.
                BitmapImage = Bitmap_
            End If
        End Get
    End Property

    ' ****** Function MimeType2ImageCodecInfo ******
    Private Function MimeType2ImageCodecInfo( _
        ByVal MimeType_in As String) As System.Drawing.Imaging.ImageCodecInfo

        ' Scans the installed GDI+ encoders for an exact MIME match and returns Nothing if none is
        ' found.
        Dim ImageCodecInfos As System.Drawing.Imaging.ImageCodecInfo() = _
            System.Drawing.Imaging.ImageCodecInfo.GetImageEncoders()
        Dim N As Integer

        For N = 0 To ImageCodecInfos.Length - 1
            If ImageCodecInfos(N).MimeType = MimeType_in Then
                MimeType2ImageCodecInfo = ImageCodecInfos(N)
                Exit Function
            End If
        Next

        MimeType2ImageCodecInfo = Nothing

    End Function

    ' ****** Function SaveJPG ******
    Public Overloads Overrides Function SaveJPG( _
        ByVal Filename_in As String, _
        ByVal QualityPercent_in As Single) As Boolean

        Dim ImageCodecInfo As System.Drawing.Imaging.ImageCodecInfo
        Dim EncoderParameters As System.Drawing.Imaging.EncoderParameters
        Dim FileStream As IO.Stream

        If Not HasImage Then Return False

        ' The file is created, or truncated if it exists, before encoding starts, so it is on disk
        ' even if the save then throws.
        FileStream = IO.File.Create(Filename_in)

        ImageCodecInfo = MimeType2ImageCodecInfo("image/jpeg")

        EncoderParameters = New System.Drawing.Imaging.EncoderParameters(1)
        ' The quality is QualityPercent_in * 100, so the caller passes a fraction; for example
        ' 0.85 becomes 85.
        EncoderParameters.Param(0) = New System.Drawing.Imaging.EncoderParameter(System.Drawing.Imaging.Encoder.Quality, CInt(QualityPercent_in * 100))

        Try
            ' Save errors propagate to the caller after Finally closes the stream; True is
            ' returned only when no exception occurred.
            Bitmap_.Save(FileStream, ImageCodecInfo, EncoderParameters)
            FileStream.Flush()
        Finally
            FileStream.Close()
        End Try
        FileStream = Nothing
        Return True

    End Function

    ' ****** Function SavePNG ******
    Public Overloads Overrides Function SavePNG( _
        ByVal Filename_in As String) As Boolean

        Dim ImageCodecInfo As System.Drawing.Imaging.ImageCodecInfo
        Dim EncoderParameters As System.Drawing.Imaging.EncoderParameters
        Dim FileStream As IO.Stream

        If Not HasImage Then Return False

        FileStream = IO.File.Create(Filename_in)

        ImageCodecInfo = MimeType2ImageCodecInfo("image/png")

        EncoderParameters = New System.Drawing.Imaging.EncoderParameters(1)
        EncoderParameters.Param(0) = New System.Drawing.Imaging.EncoderParameter(System.Drawing.Imaging.Encoder.Quality, CLng(1))

        Try
            ' As in SaveJPG, an encoder error propagates after the stream is closed, leaving the
            ' created file behind.
            Bitmap_.Save(FileStream, ImageCodecInfo, EncoderParameters)
            FileStream.Flush()
        Finally
            FileStream.Close()
        End Try
        FileStream = Nothing
        Return True

    End Function

    ' ****** Function Resize ******
    Public Overloads Overrides Function Resize( _
        ByVal Width_in As Integer, _
        ByVal Height_in As Integer) As Boolean

        Dim Bitmap2 As System.Drawing.Bitmap
        Dim Graphics As System.Drawing.Graphics

        If Not HasImage Then Return False

        ' The new bitmap keeps the pixel format and resolution of the old one, so Depth and the
        ' PPI values stay the same after resizing.
        Bitmap2 = New System.Drawing.Bitmap( _
                            Width_in, _
                            Height_in, _
                            Bitmap_.PixelFormat)
        Bitmap2.SetResolution( _
            Bitmap_.HorizontalResolution, _
            Bitmap_.VerticalResolution)

        Try
            ' Graphics.FromImage throws for indexed pixel formats; in that case the new bitmap is
            ' disposed and the original image is kept.
            Graphics = System.Drawing.Graphics.FromImage(Bitmap2)
        Catch exAll As Exception
            Bitmap2.Dispose()
            Tracing.TraceError(Me, exAll)
            Return False
        End Try

        Graphics.InterpolationMode = Drawing2D.InterpolationMode.HighQualityBicubic

        Graphics.DrawImage( _
            Bitmap_, _
            New System.Drawing.Rectangle(0, 0, Width_in, Height_in))

        Graphics.Dispose()
        ' The old bitmap is disposed only after the drawing has finished, then replaced by the
        ' resized one.
        Bitmap_.Dispose()
        Bitmap_ = Bitmap2

        Return True

    End Function

End Class
End Namespace
