' Implements the image contract on LEADTOOLS raster images. One RasterCodecs instance lives as
' long as the object, and the load and save options set on it carry over between calls. The
' filename Load reads the file's header information first, keeps it in imageInfo, and for WMF/EMF
' sets the metafile load resolution in ShapeImageDPI before decoding. SaveJPG and SavePNG both
' call SavePictureFile, which takes the output format, depth and quality from the shared
' compression settings, not from which save method was called. The stream and Image loads leave
' imageInfo empty, which changes how JPEG 2000 is saved.
Option Strict Off
Option Explicit On 
Imports Leadtools
Imports Leadtools.Codecs

Namespace garlador
Public Class Lead14_ImageObject
    Inherits ImageObject
    ''' <summary>
    ''' Options written to this instance (WMF load resolution, JPEG/PNG/J2K save settings) stay in
    ''' effect for every later load and save on this object.
    ''' </summary>
    Private Codecs_ As RasterCodecs = New RasterCodecs()
    Private Bitmap_ As Leadtools.IRasterImage = Nothing
    ''' <summary>
    ''' Only the filename Load sets this field, and Unload clears it; ShapeImageDPI reads its
    ''' resolution and the J2K save reads its disk size.
    ''' </summary>
    Private imageInfo As CodecsImageInfo

    Public WithEvents command As Leadtools.RasterImageResize

    Public Sub New()
        ' CodecsPath is set through the class name, so it is a shared setting; every construction
        ' resets it for all instances from config section "Lead14", key "CodecsPath".
        RasterCodecs.CodecsPath = ConfigGlobal.AppConfig("Lead14", "CodecsPath", "")
    End Sub

    Public Overloads Overrides Sub Unload()
        If Not IsNothing(Bitmap_) Then
            Bitmap_.Dispose()
        End If
        Bitmap_ = Nothing
        ' The header information is dropped together with the bitmap, so a later stream or Image
        ' load cannot reuse stale file information.
        imageInfo = Nothing
    End Sub

    Public Overloads Overrides Function Load( _
        ByVal Filename_in As String) As Boolean

        Unload()

        Try
            ' The header is read before the full decode because ShapeImageDPI needs the source
            ' resolution and the metafile format check needs the format.
            imageInfo = Codecs_.GetInformation(Filename_in, True)
            'Convert EMF and WMF metafiles to bitmaps at load.
            If imageInfo.Format = RasterImageFormat.Wmf Or imageInfo.Format = RasterImageFormat.Emf Then
                ' This must run before Codecs_.Load, because it sets the WMF load resolution that
                ' the decode then uses to rasterize the metafile.
                ShapeImageDPI()
            End If
            Bitmap_ = Codecs_.Load(Filename_in)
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
            ' No header information is gathered on this path, so imageInfo stays Nothing after the
            ' Unload above.
            Bitmap_ = Codecs_.Load(Stream_in)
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
            If TypeOf Image_in Is System.Drawing.Imaging.Metafile Then
                ' A metafile is rasterized by drawing it onto a new raster image with the same
                ' pixel size, using the bits per pixel of the metafile's PixelFormat.
                Bitmap_ = New Leadtools.RasterImage(Leadtools.RasterMemoryFlags.Conventional, _
                    Image_in.Width, Image_in.Height, Image.GetPixelFormatSize(Image_in.PixelFormat), _
                    Leadtools.RasterByteOrder.Bgr, Leadtools.RasterViewPerspective.TopLeft, Nothing, Nothing)
                With Bitmap_.CreateGdiPlusGraphics()
                    Try
                        .Graphics.InterpolationMode = Drawing2D.InterpolationMode.HighQualityBicubic
                        ' The source and destination rectangles are identical, so the draw
                        ' converts the metafile without scaling it; the GDI+ wrapper is disposed
                        ' in Finally even if drawing throws.
                        .Graphics.DrawImage(Image_in, _
                            New System.Drawing.Rectangle(0, 0, Image_in.Width, Image_in.Height), _
                            New System.Drawing.Rectangle(0, 0, Image_in.Width, Image_in.Height), _
                            GraphicsUnit.Pixel)
                    Finally
                        .Dispose()
                    End Try
                End With
            ElseIf TypeOf Image_in Is System.Drawing.Image Then
                ' Any non-metafile image is converted directly into a raster image.
                Bitmap_ = New Leadtools.RasterImage(Image_in)
            End If
        Catch exAll As Exception
            Tracing.TraceError(Me, exAll)
            ' Unload disposes a raster image that was partly built before the failure.
            Unload()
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
            ' Like the other size, depth and resolution properties, this returns 0 when nothing is
            ' loaded instead of throwing.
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
                Depth = Bitmap_.BitsPerPixel
            End If
        End Get
    End Property

    ' ****** Property WidthPPI ******
    Public Overloads Overrides ReadOnly Property WidthPPI() As Single
        Get
            If Not HasImage Then
                WidthPPI = 0
            Else
                ' XResolution is the value that the base class's string Resize uses to convert
                ' inches and metric units into pixels.
                WidthPPI = Bitmap_.XResolution
            End If
        End Get
    End Property

    ' ****** Property HeightPPI ******
    Public Overloads Overrides ReadOnly Property HeightPPI() As Single
        Get
            If Not HasImage Then
                HeightPPI = 0
            Else
                HeightPPI = Bitmap_.YResolution
            End If
        End Get
    End Property

    ' ****** Property BitmapImage ******
    Public Overloads Overrides ReadOnly Property BitmapImage() As Object
        Get
            If Not HasImage Then
                BitmapImage = Nothing
            Else
                ' The live raster image is returned, so callers share it with this object; Resize
                ' changes it in place and Unload disposes it.
                BitmapImage = Bitmap_
            End If
        End Get
    End Property

    ' ****** Function SaveJPG ******
    Public Overloads Overrides Function SaveJPG( _
        ByVal Filename_in As String, _
  ByVal QualityPercent_in As Single) As Boolean

        ' QualityPercent_in is not used; the quality comes from the compression level in the
        ' shared settings.
        If Not HasImage Then Return False

        Try
            ' SavePictureFile returns False for an unhandled format and rethrows save errors,
            ' which are traced here and reported as False.
            If Not SavePictureFile(Filename_in) Then Return False
        Catch exAll As Exception
            Tracing.TraceError(Me, exAll)
            Return False
        End Try
        Return True
    End Function

    ' ****** Function SavePNG ******
    Public Overloads Overrides Function SavePNG( _
        ByVal Filename_in As String) As Boolean

        If Not HasImage Then Return False

        Try
            ' Exceptions from SavePictureFile are traced and turned into False.
            SavePictureFile(Filename_in)
        Catch exAll As Exception
            Tracing.TraceError(Me, exAll)
            Return False
        End Try
        Return True
    End Function

    ' ****** Function Resize ******
    Public Overloads Overrides Function Resize( _
        ByVal Width_in As Integer, _
        ByVal Height_in As Integer) As Boolean

        If Not HasImage Then Return False

        Try
            ' SizeCommand resamples Bitmap_ in place with bicubic filtering, to exactly the given
            ' width and height, without keeping the aspect ratio.
            Dim lcommand As New Leadtools.ImageProcessing.SizeCommand

            lcommand.Flags = RasterSizeFlags.Bicubic

            lcommand.Width = Width_in
            lcommand.Height = Height_in
            lcommand.Run(Bitmap_)
        Catch exAll As Exception
            Tracing.TraceError(Me, exAll)
            Return False
        End Try

        Return True
    End Function

    ''' <summary>
    ''' Chooses the format from objCurrStandardCompression.CompressionType rather than from the file
    ''' extension; BMP, JPEG and J2K write only the current page, while PNG writes pages 1 to
    ''' PageCount.
    ''' </summary>
    Private Function SavePictureFile(ByVal Filename_in As String) As Boolean
        Dim Depth As Integer
        Dim CompressionLevel As COMPRESSION_LEVEL
        Dim ImageFormat As IMAGE_FORMAT
        Dim PPIMetadata As Integer
        Dim QualityFactor As Integer
        Dim QualityPercentDefaultMax As Integer
        Dim RequestedKbytes As Integer
        Dim SavedOK As Boolean = False

        Try

            ' The same compression level is used differently for each format: ignored for BMP,
            ' passed through a formula for JPEG, used directly for PNG, and as a size-reduction
            ' step for J2K.
            CompressionLevel = objCurrStandardCompression.CompressionLevel
            ImageFormat = objCurrStandardCompression.CompressionType

            If ImageFormat = IMAGE_FORMAT.IF_BMP Then
                '------------------------------------------------------------------------------------
                'BMP
                Depth = 24
                QualityFactor = 0
                ' BMP is always written at 24 bits per pixel, whatever the source depth.
                Me.Codecs_.Save(Bitmap_, Filename_in, RasterImageFormat.Bmp, Depth, Bitmap_.Page, Bitmap_.Page, 1, Leadtools.Codecs.CodecsSavePageMode.Overwrite)
            ElseIf ImageFormat = IMAGE_FORMAT.IF_JPG Then
                '------------------------------------------------------------------------------------
                'JPG
                Depth = 24
                QualityFactor = CompressionLevel
                QualityPercentDefaultMax = 150
                If QualityFactor <> 0 Then
                    ' The quality factor is 150 - 150 / level; for example level 3 gives 100 and
                    ' level 10 gives 135, and level 1 gives 0, which the clamp below raises to 2.
                    QualityFactor = CInt(QualityPercentDefaultMax - (QualityPercentDefaultMax / QualityFactor))
                End If
                ' A level of 0 skips the formula and is also clamped up to 2, so the factor always
                ' ends up between 2 and 150.
                If QualityFactor < 2 Then QualityFactor = 2
                If QualityFactor > QualityPercentDefaultMax Then QualityFactor = QualityPercentDefaultMax
                '65 " Best - no artifacts
                '75 " High - no perceivable visual difference
                '50 " Good - no high-frequency artifacts on forms or pages with B/W line art containing large type
                '40 " Medium - artifacts are perceivable in large text and in grayscale and color images
                '15 " ok for 8.5x11 on fax machine
                Me.Codecs_.Options.Jpeg.Save.QualityFactor = QualityFactor '10 to 200, where 200 has least loss
                Me.Codecs_.Save(Bitmap_, Filename_in, RasterImageFormat.Jpeg, Depth, Bitmap_.Page, Bitmap_.Page, 1, Leadtools.Codecs.CodecsSavePageMode.Overwrite)
                ' DoEvents processes pending window messages after each JPEG and PNG save.
                System.Windows.Forms.Application.DoEvents()
            ElseIf ImageFormat = IMAGE_FORMAT.IF_PNG Then
                '------------------------------------------------------------------------------------
                'PNG
                Depth = Bitmap_.BitsPerPixel
                QualityFactor = CompressionLevel
                PPIMetadata = GetPowerPointVersion()
                ' Depths below 8 bits are raised to 8 for PNG; higher depths are written as they
                ' are.
                If Bitmap_.BitsPerPixel < 8 Then Depth = 8
                ' Transparency is set only when GetPowerPointVersion returns less than 10 and the
                ' current shape is flagged transparent; in that case white (255,255,255) becomes
                ' the transparent color, and otherwise transparency is switched off.
                If (PPIMetadata < 10) And CurrShapeIsTransparent Then
                    Bitmap_.Transparent = True
                    Bitmap_.TransparentColor = New Leadtools.RasterColor(255, 255, 255)
                Else
                    Bitmap_.Transparent = False
                End If
                Me.Codecs_.Options.Png.Save.QualityFactor = QualityFactor '0 to 200, default is 50, higher the number, the more quality, the less compression
                ' Unlike the other formats, PNG saves every page from 1 to PageCount.
                Me.Codecs_.Save(Bitmap_, Filename_in, RasterImageFormat.Png, Depth, 1, Bitmap_.PageCount, 1, Leadtools.Codecs.CodecsSavePageMode.Overwrite)
                System.Windows.Forms.Application.DoEvents()
            ElseIf ImageFormat = IMAGE_FORMAT.IF_J2K Then
                '------------------------------------------------------------------------------------
                'J2K
                Depth = 24
                QualityFactor = CompressionLevel
                If QualityFactor = 0 OrElse imageInfo Is Nothing Then
                    ' Level 0, or no source file information, means lossless. Any other level targets a file size.
                    Me.Codecs_.Options.Jpeg2000.Save.CompressionControl = Codecs.CodecsJpeg2000CompressionControl.Lossless
                Else
                    Me.Codecs_.Options.Jpeg2000.Save.CompressionControl = Codecs.CodecsJpeg2000CompressionControl.Size
                    ' The target size is SizeDisk reduced by 10% per level; for example SizeDisk
                    ' 50000 at level 3 gives 50000 * 0.7 = 35000, and level 10 gives 0, which the
                    ' next line raises to 1.
                    RequestedKbytes = CInt(imageInfo.SizeDisk * ((100 - QualityFactor * 10) / 100))
                    If RequestedKbytes = 0 Then RequestedKbytes = 1
                    Me.Codecs_.Options.Jpeg2000.Save.TargetFileSize = RequestedKbytes
                End If
                Me.Codecs_.Save(Bitmap_, Filename_in, RasterImageFormat.J2k, Depth, Bitmap_.Page, Bitmap_.Page, 1, Leadtools.Codecs.CodecsSavePageMode.Overwrite)
            Else
                ' Any other format returns False without writing a file.
                Return False
            End If
            SavedOK = True

        Catch exAll As Exception
            SavedOK = False
            ' The exception is rethrown so that SaveJPG and SavePNG trace it and report False.
            Throw exAll
        End Try

        Return SavedOK

    End Function

    ''' <summary>
    ''' Sets the WMF load resolution from the configured target DPI. It is skipped under compression
    ''' tactic A or for a transparent shape, and then the WMF load resolution is set to 0.
    ''' Always returns True.
    ''' </summary>
    Private Function ShapeImageDPI() As Boolean
        Dim DPIDefaultMin As Integer
        Dim DPITargetSampleResolution As Integer
        Dim ImageCurrSampleResolution As Integer
        Dim DPI_IMAGE As IMAGE_DPI

        ShapeImageDPI = False

        If Not (gsAlgorithmTactic = ALGORITHM_TACTIC.COMPRESSION_TACTIC_A Or CurrShapeIsTransparent) Then

            ' ----- get the actual dpi metadata of the image being read in -----
            ImageCurrSampleResolution = imageInfo.XResolution
            ' ----- get the target resolution for save -----
            DPI_IMAGE = objCurrStandardCompression.ImageDPI
            If DPI_IMAGE = IMAGE_DPI.IMAGE_DPI_300 Then
                ' The fixed DPI settings map directly to their numbers; every other value is
                ' treated as automatic.
                DPITargetSampleResolution = 300
            ElseIf DPI_IMAGE = IMAGE_DPI.IMAGE_DPI_200 Then
                DPITargetSampleResolution = 200
            ElseIf DPI_IMAGE = IMAGE_DPI.IMAGE_DPI_150 Then
                DPITargetSampleResolution = 150
            ElseIf DPI_IMAGE = IMAGE_DPI.IMAGE_DPI_96 Then
                DPITargetSampleResolution = 96
            ElseIf DPI_IMAGE = IMAGE_DPI.IMAGE_DPI_64 Then
                DPITargetSampleResolution = 64
            Else
                'auto=0
                DPITargetSampleResolution = CInt(objCurrStandardCompression.DPIAutoResizeFactor * ImageCurrSampleResolution)
                'Avoid under saving the image to < 96 dpi.
                DPIDefaultMin = 96
                If DPITargetSampleResolution < DPIDefaultMin Then DPITargetSampleResolution = DPIDefaultMin
            End If
            ' ----- set the wmf target resolution for load -----
            If ImageCurrSampleResolution > DPITargetSampleResolution Then
                Me.Codecs_.Options.Wmf.Load.XResolution = DPITargetSampleResolution
                Me.Codecs_.Options.Wmf.Load.YResolution = DPITargetSampleResolution
            Else
                Me.Codecs_.Options.Wmf.Load.XResolution = 0
                Me.Codecs_.Options.Wmf.Load.YResolution = 0
            End If
        Else
            Me.Codecs_.Options.Wmf.Load.XResolution = 0
            Me.Codecs_.Options.Wmf.Load.YResolution = 0
        End If

        Return True
    End Function

    ''' <summary>
    ''' Writes the current page as an 8-bit EMF file, processes pending window messages, and
    ''' rethrows any save error.
    ''' </summary>
    Private Function xSavePictureFile(ByVal Filename_in As String) As Boolean
        Dim Depth As Integer
        Dim SavedOK As Boolean = False

        Try
            Depth = 8
            Me.Codecs_.Save(Bitmap_, Filename_in, RasterImageFormat.Emf, Depth, Bitmap_.Page, Bitmap_.Page, 1, Leadtools.Codecs.CodecsSavePageMode.Overwrite)
            System.Windows.Forms.Application.DoEvents()
            SavedOK = True

        Catch exAll As Exception
            SavedOK = False
            Throw exAll
        End Try

        Return SavedOK

    End Function

End Class
End Namespace
