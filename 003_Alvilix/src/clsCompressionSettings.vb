' Holds the image compression options as public fields and turns the single ImageCompressionLevel
' into concrete numbers for image processing. ResizeFactor, CompressionLevel and CompressionType
' all make the same choice between two formats. They pick PNG when gsAlgorithmTactic is
' COMPRESSION_TACTIC_A or CurrShapeIsTransparent is set, and JPEG otherwise, then read the
' matching private table for that format. Both values come from outside this class and are read on
' every call, so set them for the current shape before reading the three properties. Otherwise the
' format, level and factor can disagree. DPIAutoResizeFactor is a public table with the same
' numbers as the JPEG resize table.
Option Strict Off
Option Explicit On


Imports Microsoft.Win32

Public Class clsCompressionSettings

    Public ShowCustomTabOnly As Boolean = False

    'public image values
    Public StandardCompression As Short = 3
    ''' <summary>
    ''' Every lookup table below switches on this level. With the default CL_6, the JPEG path gives
    ''' resize 0.53 and level 6, and the PNG path gives 0.9 and 9.
    ''' </summary>
    Public ImageCompressionLevel As COMPRESSION_LEVEL = COMPRESSION_LEVEL.CL_6
    Public ImageCropOversized As Boolean = True
    Public ImageResizeOversized As Boolean = True
    Public ImageCompressMaster As Boolean = False

    'public image values
    Public OptimizeForResolution As Boolean = True

    Public OptimizeOLEEmbedded As Boolean = True
    Public DeleteEmtpyShapes As Boolean = True
    ''' <summary>
    ''' The initializer sets IMAGE_DPI_AUTO, but the constructor runs after field initializers and
    ''' overwrites it. A new instance therefore reads IMAGE_DPI_300.
    ''' </summary>
    Public ImageDPI As IMAGE_DPI = IMAGE_DPI.IMAGE_DPI_AUTO
    ''' <summary>
    ''' ResolutionWidth and ResolutionHeight have no initializer, so they start at 0, which matches
    ''' no member of their enums.
    ''' </summary>
    Public ResolutionWidth As RESOLUTION_WIDTH
    Public ResolutionHeight As RESOLUTION_HEIGHT

    Public Sub New()
        ' This replaces the IMAGE_DPI_AUTO value set by the field initializer.
        ImageDPI = IMAGE_DPI.IMAGE_DPI_300
    End Sub

    ' These variables will return the interpretation for the public settings
    ' The follow code will be used to perform the conversions

    Public Enum RESOLUTION_WIDTH As Integer
        ''' <summary>
        ''' Each value is a pixel width, and the member name pairs it with a height. RES_1 describes
        ''' a portrait size, 240 wide by 320 high.
        ''' </summary>
        RES_1_W240x320 = 240
        RES_2_W640x480 = 640
        RES_3_W800x600 = 800
        RES_4_W1024x768 = 1024
        RES_5_W1152x865 = 1152
        RES_6_W1280x1024 = 1280
    End Enum

    ''' <summary>
    ''' Pixel heights, paired with the width enum by the RES_n prefix. For example, RES_4 gives 1024
    ''' by 768.
    ''' </summary>
    Public Enum RESOLUTION_HEIGHT As Integer
        RES_1_H240x320 = 320
        RES_2_H640x480 = 480
        RES_3_H800x600 = 600
        RES_4_H1024x768 = 768
        RES_5_H1152x865 = 865
        RES_6_H1280x1024 = 1024
    End Enum

    ''' <summary>
    ''' Returns a factor that falls as compression rises: 0.9 for CL_None and CL_1, then roughly
    ''' 0.07 less per level, down to 0.32. Case Else catches CL_9 and any value not listed.
    ''' </summary>
    Public ReadOnly Property DPIAutoResizeFactor() As Single
        Get
            ' We want to adjust the resize factor of the existing picture
            ' Create a sliding scale based on the compression level
            ' IMAGE_DPI_AUTO is acting as a +c modifier
            Select Case ImageCompressionLevel

                Case COMPRESSION_LEVEL.CL_None
                    DPIAutoResizeFactor = 0.9


                Case COMPRESSION_LEVEL.CL_1
                    DPIAutoResizeFactor = 0.9


                Case COMPRESSION_LEVEL.CL_2
                    DPIAutoResizeFactor = 0.83


                Case COMPRESSION_LEVEL.CL_3
                    DPIAutoResizeFactor = 0.74


                Case COMPRESSION_LEVEL.CL_4
                    DPIAutoResizeFactor = 0.67


                Case COMPRESSION_LEVEL.CL_5
                    DPIAutoResizeFactor = 0.6


                Case COMPRESSION_LEVEL.CL_6
                    DPIAutoResizeFactor = 0.53


                Case COMPRESSION_LEVEL.CL_7
                    DPIAutoResizeFactor = 0.46


                Case COMPRESSION_LEVEL.CL_8
                    DPIAutoResizeFactor = 0.38


                Case Else ' 9
                    DPIAutoResizeFactor = 0.32


            End Select
        End Get
    End Property

    ''' <summary>
    ''' Every branch returns 0.9, so on the PNG path the compression level does not change the
    ''' resize factor.
    ''' </summary>
    Private ReadOnly Property PNGResizeFactor() As Single
        Get

            Select Case ImageCompressionLevel

                Case COMPRESSION_LEVEL.CL_None
                    PNGResizeFactor = 0.9

                Case COMPRESSION_LEVEL.CL_1
                    PNGResizeFactor = 0.9

                Case COMPRESSION_LEVEL.CL_2
                    PNGResizeFactor = 0.9

                Case COMPRESSION_LEVEL.CL_3
                    PNGResizeFactor = 0.9

                Case COMPRESSION_LEVEL.CL_4
                    PNGResizeFactor = 0.9

                Case COMPRESSION_LEVEL.CL_5
                    PNGResizeFactor = 0.9

                Case COMPRESSION_LEVEL.CL_6
                    PNGResizeFactor = 0.9

                Case COMPRESSION_LEVEL.CL_7
                    PNGResizeFactor = 0.9

                Case COMPRESSION_LEVEL.CL_8
                    PNGResizeFactor = 0.9

                Case Else
                    PNGResizeFactor = 0.9


            End Select
        End Get
    End Property

    ''' <summary>
    ''' Every branch returns 9, so the PNG level is fixed whatever ImageCompressionLevel is.
    ''' </summary>
    Private ReadOnly Property PNGImageCompressionLevel() As Single
        Get
            Select Case ImageCompressionLevel

                Case COMPRESSION_LEVEL.CL_None
                    PNGImageCompressionLevel = 9 ' best

                Case COMPRESSION_LEVEL.CL_1
                    PNGImageCompressionLevel = 9 ' best

                Case COMPRESSION_LEVEL.CL_2
                    PNGImageCompressionLevel = 9 ' best

                Case COMPRESSION_LEVEL.CL_3
                    PNGImageCompressionLevel = 9 ' best

                Case COMPRESSION_LEVEL.CL_4
                    PNGImageCompressionLevel = 9 ' best

                Case COMPRESSION_LEVEL.CL_5
                    PNGImageCompressionLevel = 9 ' best

                Case COMPRESSION_LEVEL.CL_6
                    PNGImageCompressionLevel = 9 ' best

                Case COMPRESSION_LEVEL.CL_7
                    PNGImageCompressionLevel = 9 ' best


                Case COMPRESSION_LEVEL.CL_8
                    PNGImageCompressionLevel = 9 ' best

                Case Else
                    PNGImageCompressionLevel = 9 ' best


            End Select
        End Get
    End Property

    ''' <summary>
    ''' Same values as DPIAutoResizeFactor: 0.9 at the lowest levels down to 0.32 in Case Else.
    ''' </summary>
    Private ReadOnly Property JPGResizeFactor() As Single
        Get
            ' We want to adjust the resize factor of the existing picture
            Select Case ImageCompressionLevel

                Case COMPRESSION_LEVEL.CL_None
                    JPGResizeFactor = 0.9

                Case COMPRESSION_LEVEL.CL_1
                    JPGResizeFactor = 0.9

                Case COMPRESSION_LEVEL.CL_2
                    JPGResizeFactor = 0.83

                Case COMPRESSION_LEVEL.CL_3
                    JPGResizeFactor = 0.74

                Case COMPRESSION_LEVEL.CL_4
                    JPGResizeFactor = 0.67

                Case COMPRESSION_LEVEL.CL_5
                    JPGResizeFactor = 0.6

                Case COMPRESSION_LEVEL.CL_6
                    JPGResizeFactor = 0.53

                Case COMPRESSION_LEVEL.CL_7
                    JPGResizeFactor = 0.46

                Case COMPRESSION_LEVEL.CL_8
                    JPGResizeFactor = 0.38
                Case Else
                    JPGResizeFactor = 0.32
            End Select
        End Get
    End Property

    ''' <summary>
    ''' Levels share values in pairs, rising from 3 to 7. CL_None and CL_1 give 3, CL_2 and CL_3
    ''' give 4, and so on up to CL_8 and Case Else, which give 7.
    ''' </summary>
    Private ReadOnly Property JPGImageCompressionLevel() As Single
        Get
            Select Case ImageCompressionLevel

                Case COMPRESSION_LEVEL.CL_None
                    JPGImageCompressionLevel = 3 ' best

                Case COMPRESSION_LEVEL.CL_1
                    JPGImageCompressionLevel = 3

                Case COMPRESSION_LEVEL.CL_2
                    JPGImageCompressionLevel = 4

                Case COMPRESSION_LEVEL.CL_3
                    JPGImageCompressionLevel = 4

                Case COMPRESSION_LEVEL.CL_4
                    JPGImageCompressionLevel = 5

                Case COMPRESSION_LEVEL.CL_5
                    JPGImageCompressionLevel = 5

                Case COMPRESSION_LEVEL.CL_6
                    JPGImageCompressionLevel = 6

                Case COMPRESSION_LEVEL.CL_7
                    JPGImageCompressionLevel = 6

                Case COMPRESSION_LEVEL.CL_8
                    JPGImageCompressionLevel = 7

                Case Else
                    JPGImageCompressionLevel = 7
            End Select
        End Get
    End Property

    ''' <summary>
    ''' Returns 1 when resizing is off. Otherwise it takes the PNG or JPEG table value and then
    ''' applies a small-shape override.
    ''' </summary>
    Public ReadOnly Property ResizeFactor(ByVal objShape As Microsoft.Office.Interop.PowerPoint.Shape) As Single
        Get
            If Not ImageResizeOversized Then
                ResizeFactor = 1
            Else
                'Modus 4.0 changes the image compression lossless algorithm to PNG.
                If gsAlgorithmTactic = ALGORITHM_TACTIC.COMPRESSION_TACTIC_A Or CurrShapeIsTransparent Then
                    ' PNG path: always 0.9, as PNGResizeFactor shows.
                    ResizeFactor = PNGResizeFactor
                Else
                    ' JPEG path: from 0.9 down to 0.32, depending on ImageCompressionLevel.
                    ResizeFactor = JPGResizeFactor
                End If
                ' Height and Width are in points, so dividing by 72 gives inches. If either side
                ' is at most half an inch (36 points), 0.8 replaces the table value. For example,
                ' a shape 30 points high at CL_6 on JPEG gets 0.8 instead of 0.53.
                If objShape.Height / 72 <= 0.5 Or objShape.Width / 72 <= 0.5 Then
                    ResizeFactor = 0.8
                End If
            End If
        End Get
    End Property

    ''' <summary>
    ''' Gives 9 on the PNG path, and 3 to 7 from JPGImageCompressionLevel on the JPEG path.
    ''' </summary>
    Public ReadOnly Property CompressionLevel() As Single
        Get
            'Modus 4.0 changes the image compression lossless algorithm to PNG.
            If gsAlgorithmTactic = ALGORITHM_TACTIC.COMPRESSION_TACTIC_A Or CurrShapeIsTransparent Then
                CompressionLevel = PNGImageCompressionLevel
            Else
                CompressionLevel = JPGImageCompressionLevel
            End If
        End Get
    End Property

    ''' <summary>
    ''' Returns the IMAGE_FORMAT value converted to Single, using the same test as ResizeFactor and
    ''' CompressionLevel.
    ''' </summary>
    Public ReadOnly Property CompressionType() As Single
        Get
            'Modus 4.0 changes the image compression lossless algorithm to PNG.
            If gsAlgorithmTactic = ALGORITHM_TACTIC.COMPRESSION_TACTIC_A Or CurrShapeIsTransparent Then
                ' PNG goes with the PNG level and factor, JPEG with the JPEG ones.
                CompressionType = IMAGE_FORMAT.IF_PNG
            Else
                CompressionType = IMAGE_FORMAT.IF_JPG
            End If
        End Get
    End Property

End Class
