' Stand-in for the LEADTOOLS Windows Forms viewer (namespace Leadtools.WinForms): a control that
' paints a raster at its top-left corner, with updates held back between BeginUpdate and EndUpdate.
Imports System.Windows.Forms

Namespace Leadtools.WinForms

    Public Class RasterImageViewer
        Inherits Control

        Private image_ As RasterImage
        Private updating_ As Integer

        Public Property Image As RasterImage
            Get
                Return image_
            End Get
            Set(ByVal value As RasterImage)
                image_ = value
                If updating_ = 0 Then Invalidate()
            End Set
        End Property

        Public Sub BeginUpdate()
            updating_ += 1
        End Sub

        Public Sub EndUpdate()
            If updating_ > 0 Then updating_ -= 1
            If updating_ = 0 Then Invalidate()
        End Sub

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            MyBase.OnPaint(e)
            If updating_ = 0 AndAlso image_ IsNot Nothing Then e.Graphics.DrawImageUnscaled(image_.Bitmap, 0, 0)
        End Sub
    End Class

End Namespace
