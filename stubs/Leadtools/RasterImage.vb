' Stand-in for LEADTOOLS (namespace Leadtools): the raster image and the names the add-in's LEADTOOLS
' image object uses, written from its calls. A raster is one System.Drawing.Bitmap (one page).
Imports System.Drawing
Imports System.Drawing.Imaging

Namespace Leadtools

    Public Enum RasterImageFormat
        Unknown
        Bmp
        Jpeg
        Png
        Wmf
        Emf
        J2k
    End Enum

    ' New bitmaps are conventional memory, BGR and top-left, as System.Drawing keeps them anyway.
    Public Enum RasterMemoryFlags
        Conventional
    End Enum

    Public Enum RasterByteOrder
        Bgr
    End Enum

    Public Enum RasterViewPerspective
        TopLeft
    End Enum

    Public Enum RasterSizeFlags
        Bicubic = 1
    End Enum

    ' The add-in only declares a field of this type; it is never created or raised.
    Public Class RasterImageResize
    End Class

    Public Structure RasterColor
        Friend ReadOnly Color As Color

        Public Sub New(ByVal red As Integer, ByVal green As Integer, ByVal blue As Integer)
            Color = Color.FromArgb(red, green, blue)
        End Sub
    End Structure

    Public Interface IRasterImage
        Inherits IDisposable
        ReadOnly Property Width As Integer
        ReadOnly Property Height As Integer
        ReadOnly Property BitsPerPixel As Integer
        ReadOnly Property XResolution As Integer
        ReadOnly Property YResolution As Integer
        ReadOnly Property Page As Integer
        ReadOnly Property PageCount As Integer
        Property Transparent As Boolean
        Property TransparentColor As RasterColor
        Function CreateGdiPlusGraphics() As GdiPlusGraphicsContainer
    End Interface

    Public Class RasterImage
        Implements IRasterImage

        Friend Bitmap As Bitmap

        Private Sub New()
        End Sub

        ''' <summary>A blank raster of the given size and depth. Palette and data must be Nothing.</summary>
        Public Sub New(ByVal flags As RasterMemoryFlags, ByVal width As Integer, ByVal height As Integer,
                       ByVal bitsPerPixel As Integer, ByVal order As RasterByteOrder,
                       ByVal viewPerspective As RasterViewPerspective, ByVal palette As RasterColor(),
                       ByVal userData As Byte())
            If palette IsNot Nothing OrElse userData IsNot Nothing Then
                Throw New NotSupportedException("Only a blank raster without palette or data can be created.")
            End If
            Bitmap = New Bitmap(width, height, PixelFormatOf(bitsPerPixel))
        End Sub

        ''' <summary>A copy of a GDI+ image, keeping its pixel format and resolution.</summary>
        Public Sub New(ByVal image As Image)
            If TypeOf image Is Bitmap Then
                Bitmap = DirectCast(image.Clone(), Bitmap)
            Else
                Bitmap = New Bitmap(image)
                Bitmap.SetResolution(image.HorizontalResolution, image.VerticalResolution)
            End If
            DefaultResolution(Bitmap)
        End Sub

        Friend Shared Function Wrap(ByVal bitmap As Bitmap) As RasterImage
            DefaultResolution(bitmap)
            Return New RasterImage With {.Bitmap = bitmap}
        End Function

        ' A file that states no resolution (libgdiplus then reports 0) is taken as 96 dpi.
        Private Shared Sub DefaultResolution(ByVal bitmap As Bitmap)
            If bitmap.HorizontalResolution <= 0 OrElse bitmap.VerticalResolution <= 0 Then bitmap.SetResolution(96, 96)
        End Sub

        ' Puts a new bitmap (a resized one) in place of the current one.
        Friend Sub Replace(ByVal bitmap As Bitmap)
            Me.Bitmap.Dispose()
            Me.Bitmap = bitmap
        End Sub

        Private Shared Function PixelFormatOf(ByVal bitsPerPixel As Integer) As PixelFormat
            Select Case bitsPerPixel
                Case 1 : Return PixelFormat.Format1bppIndexed
                Case 4 : Return PixelFormat.Format4bppIndexed
                Case 8 : Return PixelFormat.Format8bppIndexed
                Case 16 : Return PixelFormat.Format16bppRgb565
                Case 24 : Return PixelFormat.Format24bppRgb
                Case 32 : Return PixelFormat.Format32bppRgb
                Case 48 : Return PixelFormat.Format48bppRgb
                Case 64 : Return PixelFormat.Format64bppArgb
                Case Else : Throw New ArgumentOutOfRangeException("bitsPerPixel")
            End Select
        End Function

        Public ReadOnly Property Width As Integer Implements IRasterImage.Width
            Get
                Return Bitmap.Width
            End Get
        End Property

        Public ReadOnly Property Height As Integer Implements IRasterImage.Height
            Get
                Return Bitmap.Height
            End Get
        End Property

        Public ReadOnly Property BitsPerPixel As Integer Implements IRasterImage.BitsPerPixel
            Get
                Return Image.GetPixelFormatSize(Bitmap.PixelFormat)
            End Get
        End Property

        Public ReadOnly Property XResolution As Integer Implements IRasterImage.XResolution
            Get
                Return CInt(Math.Round(Bitmap.HorizontalResolution))
            End Get
        End Property

        Public ReadOnly Property YResolution As Integer Implements IRasterImage.YResolution
            Get
                Return CInt(Math.Round(Bitmap.VerticalResolution))
            End Get
        End Property

        ' A raster holds one page: a file's first frame.
        Public ReadOnly Property Page As Integer Implements IRasterImage.Page
            Get
                Return 1
            End Get
        End Property

        Public ReadOnly Property PageCount As Integer Implements IRasterImage.PageCount
            Get
                Return 1
            End Get
        End Property

        ' Used when saving PNG: the colour is written as fully transparent.
        Public Property Transparent As Boolean Implements IRasterImage.Transparent
        Public Property TransparentColor As RasterColor Implements IRasterImage.TransparentColor

        Public Function CreateGdiPlusGraphics() As GdiPlusGraphicsContainer Implements IRasterImage.CreateGdiPlusGraphics
            Return New GdiPlusGraphicsContainer(Graphics.FromImage(Bitmap))
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
            Bitmap.Dispose()
        End Sub
    End Class

    ''' <summary>A GDI+ Graphics drawing straight onto a raster's pixels.</summary>
    Public Class GdiPlusGraphicsContainer
        Implements IDisposable

        Public ReadOnly Property Graphics As Graphics

        Friend Sub New(ByVal graphics As Graphics)
            Me.Graphics = graphics
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            Graphics.Dispose()
        End Sub
    End Class

End Namespace
