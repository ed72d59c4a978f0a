' Defines the shared contract for an image that can be loaded, inspected, resized and saved. A
' factory picks the concrete engine from configuration. The Stream and Image overloads of Load
' copy the input into a temporary file, hand it to the filename Load that each engine implements,
' and then delete the file. The string Resize converts measurements with unit suffixes into
' pixels, using the loaded image's own resolution, and then calls the engine's integer Resize.
Option Strict On
Option Explicit On 

Namespace garlador
Public MustInherit Class ImageObject
    ' ****** Sub Unload ******
    Public MustOverride Sub Unload()
    ' ****** Function Load ******
    Public Overloads MustOverride Function Load(ByVal Filename_in As String) As Boolean
    ' ****** Property HasImage ******
    Public MustOverride ReadOnly Property HasImage() As Boolean
    ' ****** Property Width ******
    Public MustOverride ReadOnly Property Width() As Integer
    ' ****** Property Height ******
    Public MustOverride ReadOnly Property Height() As Integer
    ' ****** Property Depth ******
    Public MustOverride ReadOnly Property Depth() As Integer
    ' ****** Property WidthPPI ******
    Public MustOverride ReadOnly Property WidthPPI() As Single
    ' ****** Property HeightPPI ******
    Public MustOverride ReadOnly Property HeightPPI() As Single
    ' ****** Function SaveJPG ******
    Public MustOverride Function SaveJPG( _
        ByVal Filename_in As String, _
        ByVal QualityPercent_in As Single) As Boolean
    ' ****** Function SavePNG ******
    Public MustOverride Function SavePNG( _
        ByVal Filename_in As String) As Boolean
    ' ****** Function Resize ******
    Public Overloads MustOverride Function Resize( _
        ByVal Width_in As Integer, _
        ByVal Height_in As Integer) As Boolean
    ' ****** Property BitmapImage ******
    Public MustOverride ReadOnly Property BitmapImage() As Object

    ' ****** Sub CreateImageObject ******
    ' Notes:
    ' - Imaging.ImageEngine: dotnet1, lead14
    Public Overloads Shared Function CreateImageObject() As ImageObject
        Dim instring As String
        Dim outstring As String

        ' The engine name is read from section "Imaging", key "ImageEngine", and defaults to
        ' "lead14" when the setting is missing.
        instring = ConfigGlobal.AppConfig("Imaging", "ImageEngine", "lead14")
        Tracing.TraceDebug("ImageObject", ResourceMessages.ImgObj_Pros_UnRead() & ":  " & instring & ResourceMessages.ImgObj_Pros_Stop())
        ' The name is lowercased before it is compared, so a configured value such as "DotNet1"
        ' still selects the GDI+ engine.
        outstring = instring.ToLower

        If outstring = "dotnet1" Then
            CreateImageObject = New dotNet1_ImageObject
        ElseIf outstring = "lead14" Then
            CreateImageObject = New Lead14_ImageObject
        Else
            ' An unrecognized engine name does not fail; it logs a warning and falls back to the
            ' GDI+ implementation.
            Tracing.TraceWarning("ImageObject", ResourceMessages.ImgObj_Pros_Fnshd())
            CreateImageObject = New dotNet1_ImageObject
        End If

    End Function

    Public Overloads Overridable Function Load(ByVal Stream_in As IO.Stream) As Boolean
        Dim TempFilename As String
        Dim Result As Boolean

        ' The stream is copied to a temporary file so that the subclass's filename Load does the
        ' decoding; an empty name means the copy did not succeed.
        TempFilename = Util.Stream2TempFile(Stream_in)
        If TempFilename = "" Then Return False
        Result = Load(TempFilename)
        ' The temporary file is deleted whether or not the load succeeded.
        IO.File.Delete(TempFilename)
        Return Result
    End Function

    Public Overloads Overridable Function Load(ByVal Image_in As System.Drawing.Image) As Boolean

        Dim TempFilename As String
        Dim Result As Boolean

        TempFilename = Util.MakeTempFile("", "img")
        Result = False
        Try
            ' Image.Save is called with only a filename; if it throws, the error is traced and the
            ' filename Load is skipped, so the result stays False.
            Image_in.Save(TempFilename)
            Result = True
        Catch exAll As Exception
            Tracing.TraceError(Me, exAll)
            Result = False
        End Try
        If Result Then
            Result = Load(TempFilename)
        End If
        ' The temporary file is removed on both the success path and the failure path.
        IO.File.Delete(TempFilename)
        Return Result

    End Function

    Public Shared Function Measurement2Pixels( _
        ByVal Measurement_in As String, _
        ByVal ResolutionPPI_in As Single) As Integer

        Dim Value As Single

        ' Val reads only the leading number and stops at the unit text, so "2.5cm" yields 2.5 and
        ' "640px" yields 640.
        Value = CSng(Val(Measurement_in))
        If Measurement_in Like "*in" Then
            Measurement2Pixels = CInt(Value * ResolutionPPI_in)
        ElseIf Measurement_in Like "*cm" Then
            ' Example: "2.54cm" at 300 PPI gives 2.54 / 2.54 * 300 = 300 pixels.
            Measurement2Pixels = CInt(Value / 2.54 * ResolutionPPI_in)
        ElseIf Measurement_in Like "*mm" Then
            ' Example: "25.4mm" at 96 PPI gives 25.4 / 25.4 * 96 = 96 pixels.
            Measurement2Pixels = CInt(Value / 25.4 * ResolutionPPI_in)
        Else
            ' Assume Pixels
            Measurement2Pixels = CInt(Value)
        End If
    End Function

    ' ****** Function Resize ******
    Public Overloads Overridable Function Resize( _
        ByVal Width_in As String, _
        ByVal Height_in As String) As Boolean

        Dim Width As Integer
        Dim Height As Integer

        ' Width uses the horizontal resolution and height the vertical one; with no image loaded
        ' both engines report 0 PPI, so any inch, cm or mm value becomes 0 pixels.
        Width = Measurement2Pixels(Width_in, WidthPPI)
        Height = Measurement2Pixels(Height_in, HeightPPI)

        Resize = Resize(Width, Height)

    End Function

End Class
End Namespace
