' Part of the PowerPoint stand-in: draws slides and shapes with System.Drawing and writes the image files that
' Slide.Export and Shape.Export make (PNG, GIF, JPG, BMP, and WMF as a bitmap in a Windows metafile).
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging
Imports System.IO
Imports Microsoft.Office.Core

Namespace Microsoft.Office.Interop.PowerPoint

    Friend Module Rendering

        Private Const PixelsPerPoint As Single = 96.0F / 72.0F

        Friend Function IsGif(ByVal Data As Byte()) As Boolean
            Return Data IsNot Nothing AndAlso Data.Length > 3 AndAlso Data(0) = AscW("G"c) AndAlso Data(1) = AscW("I"c) AndAlso Data(2) = AscW("F"c)
        End Function

        ''' <summary>The slide over its master (the title master for a title slide), at 96 pixels an inch unless sized.</summary>
        Friend Sub ExportSlide(ByVal Slide As Slide, ByVal FileName As String, ByVal FilterName As String, ByVal Width As Integer, ByVal Height As Integer)
            Dim Pres As Presentation = Slide.Pres
            Dim SlideWidth As Single = Pres.PageSetup.SlideWidth, SlideHeight As Single = Pres.PageSetup.SlideHeight
            If Width <= 0 Then Width = CInt(SlideWidth * PixelsPerPoint)
            If Height <= 0 Then Height = CInt(SlideHeight * PixelsPerPoint)
            Dim Master As Master = If(Slide.Layout = PpSlideLayout.ppLayoutTitle AndAlso Pres.m_TitleMaster IsNot Nothing, Pres.m_TitleMaster, Pres.m_SlideMaster)
            Using Canvas As New Bitmap(Width, Height, PixelFormat.Format32bppArgb), g As Graphics = Graphics.FromImage(Canvas)
                g.Clear(Color.White)
                g.SmoothingMode = SmoothingMode.AntiAlias
                g.InterpolationMode = InterpolationMode.HighQualityBicubic
                g.ScaleTransform(Width / SlideWidth, Height / SlideHeight)
                For Each Layer As Shapes In {Master.Shapes, Slide.Shapes}
                    For Each Item As Shape In Layer.Items
                        If Item.Visible <> MsoTriState.msoFalse Then Draw(g, Item)
                    Next
                Next
                Write(Canvas, FileName, FilterName)
            End Using
        End Sub

        ''' <summary>The shape alone on a clear background, in the box around it once rotated.</summary>
        Friend Sub ExportShape(ByVal Item As Shape, ByVal FileName As String, ByVal Filter As PpShapeFormat, ByVal Width As Integer, ByVal Height As Integer)
            Dim FilterName As String
            Select Case Filter
                Case PpShapeFormat.ppShapeFormatGIF : FilterName = "gif"
                Case PpShapeFormat.ppShapeFormatJPG : FilterName = "jpg"
                Case PpShapeFormat.ppShapeFormatPNG : FilterName = "png"
                Case PpShapeFormat.ppShapeFormatWMF : FilterName = "wmf"
                Case Else : Throw New ArgumentException("The stand-in can't export shapes in format " & Filter & ".")
            End Select
            Dim Box As RectangleF = RotatedBox(Item)
            Dim Scale As Single = PixelsPerPoint
            If Item.PictureData IsNot Nothing AndAlso Item.Width > 0 Then
                Using Stream As New MemoryStream(Item.PictureData), Picture As Image = Image.FromStream(Stream)
                    Scale = Picture.Width / Item.Width
                End Using
            End If
            If Width <= 0 Then Width = Math.Max(1, CInt(Box.Width * Scale))
            If Height <= 0 Then Height = Math.Max(1, CInt(Box.Height * Scale))
            Using Canvas As New Bitmap(Width, Height, PixelFormat.Format32bppArgb), g As Graphics = Graphics.FromImage(Canvas)
                g.Clear(Color.Transparent)
                g.SmoothingMode = SmoothingMode.AntiAlias
                g.InterpolationMode = InterpolationMode.HighQualityBicubic
                g.ScaleTransform(Width / Math.Max(Box.Width, 0.01F), Height / Math.Max(Box.Height, 0.01F))
                g.TranslateTransform(-Box.X, -Box.Y)
                Draw(g, Item)
                Write(Canvas, FileName, FilterName)
            End Using
        End Sub

        Private Function RotatedBox(ByVal Item As Shape) As RectangleF
            Dim Corners() As PointF = {New PointF(Item.Left, Item.Top), New PointF(Item.Left + Item.Width, Item.Top),
                                       New PointF(Item.Left + Item.Width, Item.Top + Item.Height), New PointF(Item.Left, Item.Top + Item.Height)}
            Using Turn As New Matrix
                Turn.RotateAt(Item.Rotation, New PointF(Item.Left + Item.Width / 2, Item.Top + Item.Height / 2))
                Turn.TransformPoints(Corners)
            End Using
            Dim X As Single = Corners.Min(Function(p) p.X), Y As Single = Corners.Min(Function(p) p.Y)
            Return New RectangleF(X, Y, Corners.Max(Function(p) p.X) - X, Corners.Max(Function(p) p.Y) - Y)
        End Function

        ''' <summary>Fill, then picture, then text, then outline, turned about the shape's centre; a group draws its members.</summary>
        Private Sub Draw(ByVal g As Graphics, ByVal Item As Shape)
            Dim State As GraphicsState = g.Save()
            If Item.Rotation <> 0 Then
                g.TranslateTransform(Item.Left + Item.Width / 2, Item.Top + Item.Height / 2)
                g.RotateTransform(Item.Rotation)
                g.TranslateTransform(-(Item.Left + Item.Width / 2), -(Item.Top + Item.Height / 2))
            End If
            If Item.Type = MsoShapeType.msoGroup Then
                For Each Member As Shape In Item.Members
                    Draw(g, Member)
                Next
            Else
                Dim Box As New RectangleF(Item.Left, Item.Top, Item.Width, Item.Height)
                If Item.Fill.Visible <> MsoTriState.msoFalse Then
                    Dim RGB As Integer = Item.Fill.ForeColor.RGB
                    Using Brush As New SolidBrush(Color.FromArgb(CInt(255 * (1 - Item.Fill.Transparency)), RGB And &HFF, (RGB >> 8) And &HFF, (RGB >> 16) And &HFF))
                        ' The fill is always a solid rectangle in ForeColor, whatever the
                        ' AutoShapeType or Fill.Type, whereas PowerPoint draws the shape's own
                        ' geometry and its gradient, pattern or texture fills.
                        g.FillRectangle(Brush, Box)
                    End Using
                End If
                If Item.PictureData IsNot Nothing Then DrawPicture(g, Item, Box)
                If Item.Text <> "" Then
                    ' Text here is always black, 18-pixel, generic sans serif, whereas PowerPoint
                    ' takes the font, size and colour from the shape's text frame.
                    Using Font As New Font(FontFamily.GenericSansSerif, 18, FontStyle.Regular, GraphicsUnit.Pixel)
                        g.DrawString(Item.Text, Font, Brushes.Black, Box)
                    End Using
                End If
                If Item.Line.Visible <> MsoTriState.msoFalse Then
                    ' The outline here is always a black rectangle 0.75 wide, whereas PowerPoint
                    ' follows the shape's geometry and the line's own colour, weight and dash
                    ' style.
                    Using Outline As New Pen(Color.Black, 0.75F)
                        g.DrawRectangle(Outline, Box.X, Box.Y, Box.Width, Box.Height)
                    End Using
                End If
            End If
            g.Restore(State)
        End Sub

        ' Greyscale, brightness and contrast as the picture format asks; 0.5 and 0.5 leave the colours alone. The picture is
        ' drawn in its own pixels, scaled into the box (libgdiplus ignores the world transform when drawing to three points).
        Private Sub DrawPicture(ByVal g As Graphics, ByVal Item As Shape, ByVal Box As RectangleF)
            Dim Format As PictureFormat = Item.PictureFormat
            Using Stream As New MemoryStream(Item.PictureData), Picture As Image = Image.FromStream(Stream), Attributes As New ImageAttributes
                If Format.ColorType <> MsoPictureColorType.msoPictureAutomatic OrElse Format.Brightness <> 0.5F OrElse Format.Contrast <> 0.5F Then
                    Dim Gain As Single = Format.Contrast * 2
                    Dim Offset As Single = 0.5F * (1 - Gain) + (Format.Brightness - 0.5F) * 2
                    Dim Colours As New ColorMatrix
                    If Format.ColorType = MsoPictureColorType.msoPictureGrayscale Then
                        For Row As Integer = 0 To 2
                            For Column As Integer = 0 To 2
                                Colours(Row, Column) = {0.3F, 0.59F, 0.11F}(Row) * Gain
                            Next
                        Next
                    Else
                        Colours.Matrix00 = Gain : Colours.Matrix11 = Gain : Colours.Matrix22 = Gain
                    End If
                    Colours.Matrix40 = Offset : Colours.Matrix41 = Offset : Colours.Matrix42 = Offset
                    Attributes.SetColorMatrix(Colours)
                End If
                Dim State As GraphicsState = g.Save()
                g.TranslateTransform(Box.X, Box.Y)
                g.ScaleTransform(Box.Width / Picture.Width, Box.Height / Picture.Height)
                ' The whole picture is drawn and CropLeft is not applied, whereas PowerPoint shows
                ' the picture cropped by its PictureFormat crop settings.
                g.DrawImage(Picture, New Rectangle(0, 0, Picture.Width, Picture.Height), 0, 0, Picture.Width, Picture.Height, GraphicsUnit.Pixel, Attributes)
                g.Restore(State)
            End Using
        End Sub

        Private Sub Write(ByVal Canvas As Bitmap, ByVal FileName As String, ByVal FilterName As String)
            Select Case FilterName.ToLowerInvariant()
                Case "png"
                    Canvas.Save(FileName, ImageFormat.Png)
                Case "gif"
                    Canvas.Save(FileName, ImageFormat.Gif)
                Case "jpg", "jpeg"
                    Using Flat As Bitmap = OnWhite(Canvas)
                        Flat.Save(FileName, ImageFormat.Jpeg)
                    End Using
                Case "bmp"
                    Using Flat As Bitmap = OnWhite(Canvas)
                        Flat.Save(FileName, ImageFormat.Bmp)
                    End Using
                Case "wmf"
                    Using Flat As Bitmap = OnWhite(Canvas)
                        File.WriteAllBytes(FileName, Metafile(Flat))
                    End Using
                Case Else
                    Throw New ArgumentException("The stand-in can't export to '" & FilterName & "'.")
            End Select
        End Sub

        Private Function OnWhite(ByVal Canvas As Bitmap) As Bitmap
            Dim Flat As New Bitmap(Canvas.Width, Canvas.Height, PixelFormat.Format24bppRgb)
            Using g As Graphics = Graphics.FromImage(Flat)
                g.Clear(Color.White)
                g.DrawImageUnscaled(Canvas, 0, 0)
            End Using
            Return Flat
        End Function

        ''' <summary>
        ''' A placeable Windows metafile holding the bitmap as one StretchDIB record (96 units an inch). The DIB is 16-bit
        ''' RGB 565 with bit fields, and its stated image size counts the header and masks too (the record carries that
        ''' many bytes): libgdiplus sizes a 24-bit DIB without its header and can't play it, a bit-field one it sizes by
        ''' biSizeImage.
        ''' </summary>
        Private Function Metafile(ByVal Picture As Bitmap) As Byte()
            Dim W As Integer = Picture.Width, H As Integer = Picture.Height
            Dim RowBytes As Integer = (W * 2 + 3) And Not 3
            Dim DibBytes As Integer = 52 + RowBytes * H
            Using Stream As New MemoryStream, Out As New BinaryWriter(Stream)
                ' Placeable header; its checksum is the XOR of its first ten words.
                Dim Header() As UShort = {&HCDD7US, &H9AC6US, 0, 0, 0, CUShort(W), CUShort(H), 96, 0, 0}
                Dim Checksum As UShort = 0
                For Each Word As UShort In Header
                    Out.Write(Word)
                    Checksum = Checksum Xor Word
                Next
                Out.Write(Checksum)
                Dim StretchWords As Integer = 14 + (DibBytes + 52) \ 2
                ' META_HEADER: memory metafile, 9-word header, version 3.0, size, no objects, largest record.
                Out.Write(1US) : Out.Write(9US) : Out.Write(&H300US)
                Out.Write(9 + 4 + 5 + 5 + StretchWords + 3) : Out.Write(0US) : Out.Write(StretchWords) : Out.Write(0US)
                ' SETMAPMODE (MM_ANISOTROPIC), SETWINDOWORG (y, x) and SETWINDOWEXT (height, width).
                Out.Write(4) : Out.Write(&H103US) : Out.Write(8US)
                Out.Write(5) : Out.Write(&H20BUS) : Out.Write(0S) : Out.Write(0S)
                Out.Write(5) : Out.Write(&H20CUS) : Out.Write(CShort(H)) : Out.Write(CShort(W))
                ' STRETCHDIB: SRCCOPY, DIB_RGB_COLORS, source height, width, y, x, destination height, width, y, x.
                Out.Write(StretchWords) : Out.Write(&HF43US) : Out.Write(&HCC0020) : Out.Write(0US)
                For Each Value As Short In {CShort(H), CShort(W), 0S, 0S, CShort(H), CShort(W), 0S, 0S}
                    Out.Write(Value)
                Next
                ' BITMAPINFOHEADER (BI_BITFIELDS), the red, green and blue masks, then the rows bottom-up.
                Out.Write(40) : Out.Write(W) : Out.Write(H) : Out.Write(1US) : Out.Write(16US) : Out.Write(3)
                Out.Write(DibBytes) : Out.Write(3780) : Out.Write(3780) : Out.Write(0) : Out.Write(0)
                Out.Write(&HF800) : Out.Write(&H7E0) : Out.Write(&H1F)
                Dim Bits As BitmapData = Picture.LockBits(New Rectangle(0, 0, W, H), ImageLockMode.ReadOnly, PixelFormat.Format24bppRgb)
                Try
                    Dim Source(W * 3 - 1) As Byte
                    Dim Row(RowBytes - 1) As Byte
                    For Y As Integer = H - 1 To 0 Step -1
                        System.Runtime.InteropServices.Marshal.Copy(IntPtr.Add(Bits.Scan0, Y * Bits.Stride), Source, 0, W * 3)
                        For X As Integer = 0 To W - 1
                            Dim Pixel As Integer = (CInt(Source(X * 3 + 2)) >> 3) << 11 Or (CInt(Source(X * 3 + 1)) >> 2) << 5 Or CInt(Source(X * 3)) >> 3
                            Row(X * 2) = CByte(Pixel And &HFF)
                            Row(X * 2 + 1) = CByte(Pixel >> 8)
                        Next
                        Out.Write(Row)
                    Next
                Finally
                    Picture.UnlockBits(Bits)
                End Try
                Out.Write(New Byte(51) {})
                ' META_EOF.
                Out.Write(3) : Out.Write(0US)
                Out.Flush()
                Return Stream.ToArray()
            End Using
        End Function

    End Module

End Namespace
