' Stand-in for LEADTOOLS image processing (namespace Leadtools.ImageProcessing): the resize command
' the add-in runs, done with a System.Drawing redraw.
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging

Namespace Leadtools.ImageProcessing

    Public Class SizeCommand
        Public Property Flags As RasterSizeFlags
        Public Property Width As Integer
        Public Property Height As Integer

        ''' <summary>Resizes the raster in place to exactly Width x Height, bicubic when Flags asks for
        ''' it and nearest-neighbour otherwise. The resolution stays; an indexed raster (which GDI+
        ''' cannot draw onto) comes out at 32 bits per pixel.</summary>
        Public Sub Run(ByVal image As IRasterImage)
            Dim raster As RasterImage = DirectCast(image, RasterImage)
            Dim source As Bitmap = raster.Bitmap
            Dim format As PixelFormat = source.PixelFormat
            If (format And PixelFormat.Indexed) <> 0 Then format = PixelFormat.Format32bppArgb
            Dim result As New Bitmap(Width, Height, format)
            result.SetResolution(source.HorizontalResolution, source.VerticalResolution)
            Using g As Graphics = Graphics.FromImage(result)
                g.CompositingMode = CompositingMode.SourceCopy
                g.PixelOffsetMode = PixelOffsetMode.HighQuality
                If (Flags And RasterSizeFlags.Bicubic) <> 0 Then
                    g.InterpolationMode = InterpolationMode.HighQualityBicubic
                Else
                    g.InterpolationMode = InterpolationMode.NearestNeighbor
                End If
                Using attributes As New ImageAttributes()
                    ' Keeps the edge pixels from blending with the transparent outside.
                    attributes.SetWrapMode(WrapMode.TileFlipXY)
                    g.DrawImage(source, New Rectangle(0, 0, Width, Height), 0, 0, source.Width, source.Height, GraphicsUnit.Pixel, attributes)
                End Using
            End Using
            raster.Replace(result)
        End Sub
    End Class

End Namespace
