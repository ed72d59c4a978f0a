' Stand-in for the PowerPoint interop library (Microsoft.Office.Interop.PowerPoint): the application, its presentations,
' slides, masters, shapes and animation effects, held in memory and read from and written to the stand-in's own
' presentation files (PresentationFile.vb). Exports render the model with System.Drawing (Rendering.vb).
Imports System.IO
Imports System.Windows.Forms
Imports Microsoft.Office.Core

Namespace Microsoft.Office.Interop.PowerPoint

    Public Enum PpExportMode
        ppRelativeToSlide = 1
    End Enum

    Public Enum PpMouseActivation
        ppMouseClick = 1
        ppMouseOver = 2
    End Enum

    Public Enum PpSaveAsFileType
        ppSaveAsDefault = 11
        ppSaveAsHTML = 12
        ppSaveAsEMF = 23
    End Enum

    Public Enum PpShapeFormat
        ppShapeFormatGIF = 0
        ppShapeFormatJPG = 1
        ppShapeFormatPNG = 2
        ppShapeFormatWMF = 4
        ppShapeFormatEMF = 5
    End Enum

    Public Enum PpSlideSizeType
        ppSlideSizeCustom = 7
    End Enum

    Public Enum PpWindowState
        ppWindowNormal = 1
        ppWindowMinimized = 2
        ppWindowMaximized = 3
    End Enum

    Public Enum PpColorSchemeIndex
        ppSchemeColorMixed = -2
        ppNotSchemeColor = 0
        ppBackground = 1
        ppForeground = 2
        ppShadow = 3
        ppTitle = 4
        ppFill = 5
        ppAccent1 = 6
        ppAccent2 = 7
        ppAccent3 = 8
    End Enum

    Public Enum PpMediaType
        ppMediaTypeMixed = -2
        ppMediaTypeOther = 1
        ppMediaTypeSound = 2
        ppMediaTypeMovie = 3
    End Enum

    Public Enum PpPlaceholderType
        ppPlaceholderMixed = -2
        ppPlaceholderTitle = 1
        ppPlaceholderBody = 2
        ppPlaceholderCenterTitle = 3
        ppPlaceholderSubtitle = 4
        ppPlaceholderVerticalTitle = 5
        ppPlaceholderVerticalBody = 6
        ppPlaceholderObject = 7
        ppPlaceholderChart = 8
        ppPlaceholderBitmap = 9
        ppPlaceholderMediaClip = 10
        ppPlaceholderOrgChart = 11
        ppPlaceholderTable = 12
        ppPlaceholderSlideNumber = 13
        ppPlaceholderHeader = 14
        ppPlaceholderFooter = 15
        ppPlaceholderDate = 16
    End Enum

    Public Enum PpSlideLayout
        ppLayoutMixed = -2
        ppLayoutTitle = 1
        ppLayoutText = 2
        ppLayoutTwoColumnText = 3
        ppLayoutTable = 4
        ppLayoutTextAndChart = 5
        ppLayoutChartAndText = 6
        ppLayoutOrgchart = 7
        ppLayoutChart = 8
        ppLayoutTextAndClipart = 9
        ppLayoutClipartAndText = 10
        ppLayoutTitleOnly = 11
        ppLayoutBlank = 12
        ppLayoutTextAndObject = 13
        ppLayoutObjectAndText = 14
        ppLayoutLargeObject = 15
        ppLayoutObject = 16
        ppLayoutTextAndMediaClip = 17
        ppLayoutMediaClipAndText = 18
        ppLayoutObjectOverText = 19
        ppLayoutTextOverObject = 20
        ppLayoutTextAndTwoObjects = 21
        ppLayoutTwoObjectsAndText = 22
        ppLayoutTwoObjectsOverText = 23
        ppLayoutFourObjects = 24
        ppLayoutVerticalText = 25
        ppLayoutClipArtAndVerticalText = 26
        ppLayoutVerticalTitleAndText = 27
        ppLayoutVerticalTitleAndTextOverChart = 28
    End Enum

    Public Interface _Application
        ReadOnly Property Version As String
        ReadOnly Property CommandBars As CommandBars
    End Interface

    ''' <summary>
    ''' PowerPoint itself. The host program sets MainWindow to its window, which the window properties then move and
    ''' size (points are 96/72 of a pixel); the events tell the host when presentations open, close or are saved.
    ''' </summary>
    Public Class Application
        Implements _Application

        Private ReadOnly m_CommandBars As New CommandBars
        Private ReadOnly m_Presentations As Presentations
        Private m_Visible As MsoTriState = MsoTriState.msoFalse
        Private m_Bounds As New System.Drawing.RectangleF(0, 0, 600, 450)
        Private m_WindowState As PpWindowState = PpWindowState.ppWindowNormal
        Friend Clipboard As Shape
        Friend PickedUpFormat As Shape

        Public Event PresentationOpen(ByVal Pres As Presentation)
        Public Event NewPresentation(ByVal Pres As Presentation)
        Public Event PresentationSave(ByVal Pres As Presentation)
        Public Event PresentationClose(ByVal Pres As Presentation)

        Public Sub New()
            m_Presentations = New Presentations(Me)
        End Sub

        Public Property MainWindow As Form

        Public ReadOnly Property Name As String
            Get
                Return "Microsoft PowerPoint"
            End Get
        End Property

        Public ReadOnly Property Version As String Implements _Application.Version
            Get
                ' A fixed "11.0" here, whatever is installed; PowerPoint reports the version it
                ' actually is.
                Return "11.0"
            End Get
        End Property

        Public ReadOnly Property CommandBars As CommandBars Implements _Application.CommandBars
            Get
                Return m_CommandBars
            End Get
        End Property

        Public ReadOnly Property Presentations As Presentations
            Get
                Return m_Presentations
            End Get
        End Property

        ''' <summary>The presentation whose window was opened last; throws when no presentation has a window.</summary>
        Public ReadOnly Property ActivePresentation As Presentation
            Get
                Dim Active As Presentation = m_Presentations.Active
                ' Throws InvalidOperationException here, while PowerPoint raises a COM error when
                ' no presentation is active.
                If Active Is Nothing Then Throw New InvalidOperationException("No presentation is open in a window.")
                Return Active
            End Get
        End Property

        Public Property Visible As MsoTriState
            Get
                If MainWindow IsNot Nothing Then Return If(MainWindow.Visible, MsoTriState.msoTrue, MsoTriState.msoFalse)
                Return m_Visible
            End Get
            Set(ByVal value As MsoTriState)
                m_Visible = value
                If MainWindow IsNot Nothing Then MainWindow.Visible = (value <> MsoTriState.msoFalse)
            End Set
        End Property

        Public Property Left As Single
            Get
                Return Bounds.X
            End Get
            Set(ByVal value As Single)
                Bounds = New System.Drawing.RectangleF(value, Bounds.Y, Bounds.Width, Bounds.Height)
            End Set
        End Property

        Public Property Top As Single
            Get
                Return Bounds.Y
            End Get
            Set(ByVal value As Single)
                Bounds = New System.Drawing.RectangleF(Bounds.X, value, Bounds.Width, Bounds.Height)
            End Set
        End Property

        Public Property Width As Single
            Get
                Return Bounds.Width
            End Get
            Set(ByVal value As Single)
                Bounds = New System.Drawing.RectangleF(Bounds.X, Bounds.Y, value, Bounds.Height)
            End Set
        End Property

        Public Property Height As Single
            Get
                Return Bounds.Height
            End Get
            Set(ByVal value As Single)
                Bounds = New System.Drawing.RectangleF(Bounds.X, Bounds.Y, Bounds.Width, value)
            End Set
        End Property

        Public Property WindowState As PpWindowState
            Get
                If MainWindow Is Nothing Then Return m_WindowState
                Select Case MainWindow.WindowState
                    Case FormWindowState.Maximized
                        Return PpWindowState.ppWindowMaximized
                    Case FormWindowState.Minimized
                        Return PpWindowState.ppWindowMinimized
                    Case Else
                        Return PpWindowState.ppWindowNormal
                End Select
            End Get
            Set(ByVal value As PpWindowState)
                m_WindowState = value
                If MainWindow Is Nothing Then Exit Property
                Select Case value
                    Case PpWindowState.ppWindowMaximized
                        MainWindow.WindowState = FormWindowState.Maximized
                    Case PpWindowState.ppWindowMinimized
                        MainWindow.WindowState = FormWindowState.Minimized
                    Case Else
                        MainWindow.WindowState = FormWindowState.Normal
                End Select
            End Set
        End Property

        ' The normal window's bounds in points.
        Private Property Bounds As System.Drawing.RectangleF
            Get
                If MainWindow Is Nothing Then Return m_Bounds
                Dim b As System.Drawing.Rectangle = If(MainWindow.WindowState = FormWindowState.Normal, MainWindow.Bounds, MainWindow.RestoreBounds)
                ' Converts at a fixed 0.75 point a pixel, which is right only at 96 pixels an
                ' inch. For example, an 800-pixel-wide window reads as 600 points. PowerPoint's
                ' own figures follow the screen's resolution.
                Return New System.Drawing.RectangleF(b.X * 0.75F, b.Y * 0.75F, b.Width * 0.75F, b.Height * 0.75F)
            End Get
            Set(ByVal value As System.Drawing.RectangleF)
                m_Bounds = value
                If MainWindow IsNot Nothing AndAlso MainWindow.WindowState = FormWindowState.Normal Then
                    MainWindow.Bounds = New System.Drawing.Rectangle(CInt(value.X / 0.75F), CInt(value.Y / 0.75F), CInt(value.Width / 0.75F), CInt(value.Height / 0.75F))
                End If
            End Set
        End Property

        Friend Sub OnPresentationOpen(ByVal Pres As Presentation, ByVal IsNew As Boolean)
            If IsNew Then
                RaiseEvent NewPresentation(Pres)
            Else
                RaiseEvent PresentationOpen(Pres)
            End If
        End Sub

        Friend Sub OnPresentationSave(ByVal Pres As Presentation)
            RaiseEvent PresentationSave(Pres)
        End Sub

        Friend Sub OnPresentationClose(ByVal Pres As Presentation)
            RaiseEvent PresentationClose(Pres)
        End Sub

    End Class

    Public Class Presentations

        Private ReadOnly m_Application As Application
        Private ReadOnly Items As New List(Of Presentation)
        ' Presentations with a window, the active one last.
        Private ReadOnly Windows As New List(Of Presentation)
        Private Untitled As Integer

        Friend Sub New(ByVal Application As Application)
            m_Application = Application
        End Sub

        Public ReadOnly Property Count As Integer
            Get
                Return Items.Count
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal Index As Object) As Presentation
            Get
                ' CInt makes a name such as "Deck.ppt" throw here, though PowerPoint's
                ' Presentations.Item also accepts a presentation's name.
                Dim i As Integer = CInt(Index)
                If i < 1 OrElse i > Items.Count Then Throw New ArgumentOutOfRangeException("Index")
                Return Items(i - 1)
            End Get
        End Property

        ''' <summary>Reads a presentation file of the stand-in's format.</summary>
        Public Function Open(ByVal FileName As String, Optional ByVal [ReadOnly] As MsoTriState = MsoTriState.msoFalse,
                             Optional ByVal Untitled As MsoTriState = MsoTriState.msoFalse,
                             Optional ByVal WithWindow As MsoTriState = MsoTriState.msoTrue) As Presentation
            Dim Pres As New Presentation(m_Application)
            PresentationFile.Load(Pres, FileName)
            If Untitled <> MsoTriState.msoFalse Then
                Me.Untitled += 1
                Pres.FullName = "Presentation" & Me.Untitled
            Else
                Pres.FullName = FullPath(FileName)
                Pres.IsReadOnly = ([ReadOnly] <> MsoTriState.msoFalse)
            End If
            Pres.Saved = MsoTriState.msoTrue
            Return Adopt(Pres, WithWindow, False)
        End Function

        ''' <summary>Opens the way PowerPoint 2000 did; the file is the same.</summary>
        Public Function OpenOld(ByVal FileName As String, Optional ByVal [ReadOnly] As MsoTriState = MsoTriState.msoFalse,
                                Optional ByVal Untitled As MsoTriState = MsoTriState.msoFalse,
                                Optional ByVal WithWindow As MsoTriState = MsoTriState.msoTrue) As Presentation
            Return Open(FileName, [ReadOnly], Untitled, WithWindow)
        End Function

        ''' <summary>A new empty presentation, 720 by 540 points, with its masters and no slides.</summary>
        Public Function Add(Optional ByVal WithWindow As MsoTriState = MsoTriState.msoTrue) As Presentation
            Dim Pres As New Presentation(m_Application)
            Untitled += 1
            Pres.FullName = "Presentation" & Untitled
            Pres.Saved = MsoTriState.msoTrue
            Return Adopt(Pres, WithWindow, True)
        End Function

        Friend ReadOnly Property Active As Presentation
            Get
                Return If(Windows.Count = 0, Nothing, Windows(Windows.Count - 1))
            End Get
        End Property

        Friend Sub Activate(ByVal Pres As Presentation)
            Windows.Remove(Pres)
            Windows.Add(Pres)
        End Sub

        Friend Sub Remove(ByVal Pres As Presentation)
            Items.Remove(Pres)
            Windows.Remove(Pres)
            ' PresentationClose is raised only after the presentation has left both lists, so
            ' handlers already see Count without it. PowerPoint raises this event just before the
            ' presentation closes.
            m_Application.OnPresentationClose(Pres)
        End Sub

        Private Function Adopt(ByVal Pres As Presentation, ByVal WithWindow As MsoTriState, ByVal IsNew As Boolean) As Presentation
            Items.Add(Pres)
            If WithWindow <> MsoTriState.msoFalse Then Windows.Add(Pres)
            m_Application.OnPresentationOpen(Pres, IsNew)
            Return Pres
        End Function

        ' Backslashes are kept as the caller wrote them (MONO_IOMAP maps them for file calls).
        Private Shared Function FullPath(ByVal FileName As String) As String
            If FileName.StartsWith("/") OrElse FileName.StartsWith("\") OrElse FileName Like "[A-Za-z]:*" Then Return FileName
            Return Path.Combine(Directory.GetCurrentDirectory(), FileName)
        End Function

    End Class

    Public Interface _Presentation
        ReadOnly Property FullName As String
        ReadOnly Property Path As String
        ReadOnly Property Name As String
    End Interface

    Public Class Presentation
        Implements _Presentation

        Private ReadOnly m_Application As Application
        Private ReadOnly m_Slides As Slides
        Private ReadOnly m_PageSetup As PageSetup
        Private m_Saved As MsoTriState = MsoTriState.msoTrue
        Friend IsReadOnly As Boolean
        Friend m_SlideMaster As Master
        Friend m_TitleMaster As Master
        Friend m_NotesMaster As Master
        Friend m_HandoutMaster As Master

        Friend Sub New(ByVal Application As Application)
            m_Application = Application
            m_Slides = New Slides(Me)
            m_PageSetup = New PageSetup(Me)
            m_SlideMaster = New Master(Me)
            m_NotesMaster = New Master(Me)
            m_HandoutMaster = New Master(Me)
        End Sub

        Public Property FullName As String Implements _Presentation.FullName

        Public ReadOnly Property Name As String Implements _Presentation.Name
            Get
                Return FullName.Substring(FullName.LastIndexOfAny({"/"c, "\"c}) + 1)
            End Get
        End Property

        Public ReadOnly Property Path As String Implements _Presentation.Path
            Get
                Return FullName.Substring(0, Math.Max(FullName.LastIndexOfAny({"/"c, "\"c}), 0))
            End Get
        End Property

        Public ReadOnly Property Application As Application
            Get
                Return m_Application
            End Get
        End Property

        ''' <summary>msoTrue (-1) until a change is made to the presentation, then msoFalse (0).</summary>
        Public Property Saved As MsoTriState
            Get
                Return m_Saved
            End Get
            Set(ByVal value As MsoTriState)
                m_Saved = If(value = MsoTriState.msoFalse, MsoTriState.msoFalse, MsoTriState.msoTrue)
            End Set
        End Property

        Public ReadOnly Property Slides As Slides
            Get
                Return m_Slides
            End Get
        End Property

        Public ReadOnly Property PageSetup As PageSetup
            Get
                Return m_PageSetup
            End Get
        End Property

        Public ReadOnly Property SlideMaster As Master
            Get
                Return m_SlideMaster
            End Get
        End Property

        Public ReadOnly Property NotesMaster As Master
            Get
                Return m_NotesMaster
            End Get
        End Property

        Public ReadOnly Property HandoutMaster As Master
            Get
                Return m_HandoutMaster
            End Get
        End Property

        Public ReadOnly Property HasTitleMaster As MsoTriState
            Get
                Return If(m_TitleMaster Is Nothing, MsoTriState.msoFalse, MsoTriState.msoTrue)
            End Get
        End Property

        Public ReadOnly Property TitleMaster As Master
            Get
                If m_TitleMaster Is Nothing Then Throw New InvalidOperationException("The presentation has no title master.")
                Return m_TitleMaster
            End Get
        End Property

        ''' <summary>Writes the presentation to its file.</summary>
        Public Sub Save()
            If Path = "" Then Throw New InvalidOperationException("The presentation has not been saved to a file yet.")
            SaveAs(FullName)
        End Sub

        ''' <summary>Writes the presentation to another file, which becomes its file.</summary>
        Public Sub SaveAs(ByVal FileName As String, Optional ByVal FileFormat As PpSaveAsFileType = PpSaveAsFileType.ppSaveAsDefault,
                          Optional ByVal EmbedTrueTypeFonts As MsoTriState = MsoTriState.msoTriStateMixed)
            ' EmbedTrueTypeFonts is ignored here; PowerPoint embeds the fonts used when it is
            ' msoTrue.
            If IsReadOnly AndAlso FileName = FullName Then Throw New IOException("The presentation is open read-only.")
            PresentationFile.Save(Me, FileName, FileFormat)
            FullName = FileName
            IsReadOnly = False
            m_Saved = MsoTriState.msoTrue
            ' Raised after the file is written and FullName has changed; PowerPoint raises
            ' PresentationSave before the presentation is saved.
            m_Application.OnPresentationSave(Me)
        End Sub

        ''' <summary>Writes a copy of the presentation; the presentation keeps its file and its Saved state.</summary>
        Public Sub SaveCopyAs(ByVal FileName As String, Optional ByVal FileFormat As PpSaveAsFileType = PpSaveAsFileType.ppSaveAsDefault,
                              Optional ByVal EmbedTrueTypeFonts As MsoTriState = MsoTriState.msoTriStateMixed)
            ' EmbedTrueTypeFonts is ignored here as in SaveAs, and no PresentationSave event is
            ' raised.
            PresentationFile.Save(Me, FileName, FileFormat)
        End Sub

        ''' <summary>Closes without asking, as a program's Close does; unsaved changes are dropped.</summary>
        Public Sub Close()
            m_Application.Presentations.Remove(Me)
        End Sub

        ''' <summary>Opens a window on the presentation, which makes it the active one.</summary>
        Public Sub NewWindow()
            ' A Sub here that only moves the presentation to the end of the window list;
            ' PowerPoint's NewWindow returns the DocumentWindow it opens.
            m_Application.Presentations.Activate(Me)
        End Sub

        Friend Sub Changed()
            m_Saved = MsoTriState.msoFalse
        End Sub

    End Class

    Public Class PageSetup

        Private ReadOnly Pres As Presentation
        Private m_SlideWidth As Single = 720
        Private m_SlideHeight As Single = 540
        Private m_SlideSize As PpSlideSizeType

        Friend Sub New(ByVal Pres As Presentation)
            Me.Pres = Pres
        End Sub

        Public Property SlideWidth As Single
            Get
                Return m_SlideWidth
            End Get
            Set(ByVal value As Single)
                m_SlideWidth = value
                m_SlideSize = PpSlideSizeType.ppSlideSizeCustom
                Pres.Changed()
            End Set
        End Property

        Public Property SlideHeight As Single
            Get
                Return m_SlideHeight
            End Get
            Set(ByVal value As Single)
                m_SlideHeight = value
                m_SlideSize = PpSlideSizeType.ppSlideSizeCustom
                Pres.Changed()
            End Set
        End Property

        Public Property SlideSize As PpSlideSizeType
            Get
                Return m_SlideSize
            End Get
            Set(ByVal value As PpSlideSizeType)
                m_SlideSize = value
                Pres.Changed()
            End Set
        End Property

        Friend Sub Init(ByVal Width As Single, ByVal Height As Single, ByVal Size As Integer)
            m_SlideWidth = Width
            m_SlideHeight = Height
            m_SlideSize = CType(Size, PpSlideSizeType)
        End Sub

    End Class

    Public Class Slides
        Implements IEnumerable

        Private ReadOnly Pres As Presentation
        Friend ReadOnly Items As New List(Of Slide)

        Friend Sub New(ByVal Pres As Presentation)
            Me.Pres = Pres
        End Sub

        Public ReadOnly Property Count As Integer
            Get
                Return Items.Count
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal Index As Object) As Slide
            Get
                Dim i As Integer = CInt(Index)
                If i < 1 OrElse i > Items.Count Then Throw New ArgumentOutOfRangeException("Index")
                Return Items(i - 1)
            End Get
        End Property

        ''' <summary>Inserts an empty slide at the 1-based Index.</summary>
        Public Function Add(ByVal Index As Integer, ByVal Layout As PpSlideLayout) As Slide
            If Index < 1 OrElse Index > Items.Count + 1 Then Throw New ArgumentOutOfRangeException("Index")
            ' The layout is only recorded and no placeholders are created, whereas PowerPoint
            ' fills a new slide with its layout's placeholders, such as a title and subtitle for
            ' ppLayoutTitle.
            Dim NewSlide As New Slide(Pres)
            NewSlide.Layout = Layout
            Items.Insert(Index - 1, NewSlide)
            Pres.Changed()
            Return NewSlide
        End Function

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return Items.ToArray().GetEnumerator()
        End Function

    End Class

    ''' <summary>What slides and masters share: a presentation and shapes.</summary>
    Public MustInherit Class ShapeHolder

        Friend ReadOnly Pres As Presentation
        Private ReadOnly m_Shapes As Shapes

        Friend Sub New(ByVal Pres As Presentation)
            Me.Pres = Pres
            m_Shapes = New Shapes(Me)
        End Sub

        Public ReadOnly Property Shapes As Shapes
            Get
                Return m_Shapes
            End Get
        End Property

        ''' <summary>A shape left the slide: its animations go with it.</summary>
        Friend Overridable Sub Forget(ByVal Gone As Shape)
        End Sub

    End Class

    Public Class Master
        Inherits ShapeHolder

        Friend Sub New(ByVal Pres As Presentation)
            MyBase.New(Pres)
        End Sub

    End Class

    Public Class Slide
        Inherits ShapeHolder

        Private ReadOnly m_TimeLine As New TimeLine

        Friend Sub New(ByVal Pres As Presentation)
            MyBase.New(Pres)
        End Sub

        Friend Property Layout As PpSlideLayout = PpSlideLayout.ppLayoutBlank

        Public ReadOnly Property TimeLine As TimeLine
            Get
                Return m_TimeLine
            End Get
        End Property

        ''' <summary>Renders the slide over its master to an image file; FilterName is png, gif, jpg, bmp or wmf.</summary>
        Public Sub Export(ByVal FileName As String, ByVal FilterName As String, Optional ByVal ScaleWidth As Integer = 0, Optional ByVal ScaleHeight As Integer = 0)
            Rendering.ExportSlide(Me, FileName, FilterName, ScaleWidth, ScaleHeight)
        End Sub

        Friend Overrides Sub Forget(ByVal Gone As Shape)
            m_TimeLine.Forget(Gone)
            Pres.Changed()
        End Sub

    End Class

    Public Class Shapes
        Implements IEnumerable

        Friend ReadOnly Holder As ShapeHolder
        Friend ReadOnly Items As New List(Of Shape)

        Friend Sub New(ByVal Holder As ShapeHolder)
            Me.Holder = Holder
        End Sub

        Public ReadOnly Property Count As Integer
            Get
                Return Items.Count
            End Get
        End Property

        Public ReadOnly Property Application As Application
            Get
                Return Holder.Pres.Application
            End Get
        End Property

        ''' <summary>A shape by its name or by its 1-based position (its ZOrderPosition).</summary>
        Default Public ReadOnly Property Item(ByVal Index As Object) As Shape
            Get
                If TypeOf Index Is String Then
                    For Each Member As Shape In Items
                        If Member.Name = CStr(Index) Then Return Member
                    Next
                    ' An unknown name throws ArgumentException here; PowerPoint raises a COM error
                    ' instead.
                    Throw New ArgumentException("No shape is named '" & CStr(Index) & "'.")
                End If
                Dim i As Integer = CInt(Index)
                If i < 1 OrElse i > Items.Count Then Throw New ArgumentOutOfRangeException("Index")
                Return Items(i - 1)
            End Get
        End Property

        ''' <summary>The shapes named (or numbered) in Index, a single value or an array.</summary>
        Public Function Range(Optional ByVal Index As Object = Nothing) As ShapeRange
            Dim Picked As New List(Of Shape)
            If Index Is Nothing Then
                Picked.AddRange(Items)
            ElseIf TypeOf Index Is Array Then
                For Each One As Object In CType(Index, Array)
                    Picked.Add(Item(One))
                Next
            Else
                Picked.Add(Item(Index))
            End If
            Return New ShapeRange(Picked)
        End Function

        Public Function AddShape(ByVal Type As MsoAutoShapeType, ByVal Left As Single, ByVal Top As Single, ByVal Width As Single, ByVal Height As Single) As Shape
            Dim NewShape As New Shape(Holder.Pres)
            NewShape.Init(MsoShapeType.msoAutoShape, Type, Left, Top, Width, Height)
            ' The fill colour and the visible line are fixed values here, whereas PowerPoint takes
            ' a new autoshape's default fill and line from the presentation's colour scheme.
            NewShape.Fill.Init(MsoTriState.msoTrue, MsoFillType.msoFillSolid, &HD09C4A, 0)
            NewShape.Line.Init(MsoTriState.msoTrue)
            Return Append(NewShape, If(Type = MsoAutoShapeType.msoShapeRectangle, "Rectangle", "AutoShape"))
        End Function

        ''' <summary>
        ''' Embeds the picture in FileName. Width and Height of -1 take the picture's own size at its resolution.
        ''' </summary>
        Public Function AddPicture(ByVal FileName As String, ByVal LinkToFile As MsoTriState, ByVal SaveWithDocument As MsoTriState,
                                   ByVal Left As Single, ByVal Top As Single,
                                   Optional ByVal Width As Single = -1, Optional ByVal Height As Single = -1) As Shape
            Dim Data As Byte() = File.ReadAllBytes(FileName)
            If Width = -1 OrElse Height = -1 Then
                Using Stream As New MemoryStream(Data), Picture As System.Drawing.Image = System.Drawing.Image.FromStream(Stream)
                    If Width = -1 Then Width = Picture.Width * 72.0F / Picture.HorizontalResolution
                    If Height = -1 Then Height = Picture.Height * 72.0F / Picture.VerticalResolution
                End Using
            End If
            Dim NewShape As New Shape(Holder.Pres)
            NewShape.Init(If(LinkToFile = MsoTriState.msoFalse, MsoShapeType.msoPicture, MsoShapeType.msoLinkedPicture),
                          MsoAutoShapeType.msoShapeMixed, Left, Top, Width, Height)
            ' SaveWithDocument is ignored and the file's bytes are always kept, even for a linked
            ' picture; PowerPoint stores no copy of a linked picture when SaveWithDocument is
            ' msoFalse.
            NewShape.PictureData = Data
            Return Append(NewShape, "Picture")
        End Function

        ''' <summary>Pastes the shape last copied with Shape.Copy.</summary>
        Public Function Paste() As ShapeRange
            ' Reads this Application's own Clipboard field, which only Shape.Copy sets; PowerPoint
            ' pastes from the Windows clipboard, so anything copied outside this object model
            ' can't be pasted here.
            Dim Copied As Shape = Holder.Pres.Application.Clipboard
            If Copied Is Nothing Then Throw New InvalidOperationException("Nothing has been copied.")
            Dim NewShape As Shape = Copied.Clone(Holder.Pres)
            Dim Taken As Boolean = Items.Exists(Function(s) s.Name = NewShape.Name)
            Append(NewShape, If(Taken, NewShape.NamePrefix, Nothing))
            Return New ShapeRange(New List(Of Shape) From {NewShape})
        End Function

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return Items.ToArray().GetEnumerator()
        End Function

        ''' <summary>Puts a shape on top of the others; a Prefix gives it a new name, such as "Picture 7".</summary>
        Friend Function Append(ByVal NewShape As Shape, ByVal Prefix As String) As Shape
            Return Insert(Items.Count, NewShape, Prefix)
        End Function

        Friend Function Insert(ByVal Position As Integer, ByVal NewShape As Shape, ByVal Prefix As String) As Shape
            If Prefix IsNot Nothing Then
                Dim Number As Integer = Items.Count + 1
                Do While Items.Exists(Function(s) s.Name = Prefix & " " & Number)
                    Number += 1
                Loop
                NewShape.SetName(Prefix & " " & Number)
            End If
            Items.Insert(Position, NewShape)
            NewShape.Container = Me
            Holder.Pres.Changed()
            Return NewShape
        End Function

        Friend Sub Remove(ByVal Gone As Shape)
            Items.Remove(Gone)
            Gone.Container = Nothing
            Holder.Forget(Gone)
            Holder.Pres.Changed()
        End Sub

    End Class

    Public Class ShapeRange

        Private ReadOnly Items As List(Of Shape)

        Friend Sub New(ByVal Items As List(Of Shape))
            Me.Items = Items
        End Sub

        Public ReadOnly Property Count As Integer
            Get
                Return Items.Count
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal Index As Object) As Shape
            Get
                Dim i As Integer = CInt(Index)
                If i < 1 OrElse i > Items.Count Then Throw New ArgumentOutOfRangeException("Index")
                Return Items(i - 1)
            End Get
        End Property

        ''' <summary>The left edge of the range; setting it moves every shape by the same amount.</summary>
        Public Property Left As Single
            Get
                Return Items.Min(Function(s) s.Left)
            End Get
            Set(ByVal value As Single)
                Dim Shift As Single = value - Left
                For Each Member As Shape In Items
                    Member.Left += Shift
                Next
            End Set
        End Property

        Public Property Top As Single
            Get
                Return Items.Min(Function(s) s.Top)
            End Get
            Set(ByVal value As Single)
                Dim Shift As Single = value - Top
                For Each Member As Shape In Items
                    Member.Top += Shift
                Next
            End Set
        End Property

        Public Sub Delete()
            For Each Member As Shape In Items
                Member.Delete()
            Next
        End Sub

        ''' <summary>Replaces the shapes, which must share one slide, by one group shape where the topmost of them was.</summary>
        Public Function Group() As Shape
            If Items.Count < 2 Then Throw New InvalidOperationException("A group needs at least two shapes.")
            Dim Container As Shapes = Items(0).Container
            If Items.Exists(Function(s) s.Container IsNot Container OrElse Container Is Nothing) Then
                Throw New InvalidOperationException("The shapes are not all on the same slide.")
            End If
            Dim Position As Integer = Items.Max(Function(s) Container.Items.IndexOf(s)) - Items.Count + 1
            Dim NewGroup As New Shape(Container.Holder.Pres)
            NewGroup.Init(MsoShapeType.msoGroup, MsoAutoShapeType.msoShapeMixed, 0, 0, 0, 0)
            For Each Member As Shape In Container.Items.ToArray()
                If Items.Contains(Member) Then
                    Container.Remove(Member)
                    NewGroup.Members.Add(Member)
                End If
            Next
            Return Container.Insert(Position, NewGroup, "Group")
        End Function

    End Class

    ''' <summary>
    ''' A shape: an autoshape, a text box, a picture (its bytes in PictureData) or a group of other shapes (Members,
    ''' kept in slide coordinates). Every change marks the presentation as changed.
    ''' </summary>
    Public Class Shape

        Friend Pres As Presentation
        Friend Container As Shapes
        Friend ReadOnly Members As New List(Of Shape)
        Friend PictureData As Byte()
        Friend Text As String = ""
        Private m_Name As String = ""
        Private m_Type As MsoShapeType
        Private m_AutoShapeType As MsoAutoShapeType
        Private m_Left, m_Top, m_Width, m_Height, m_Rotation As Single
        Private m_Visible As MsoTriState = MsoTriState.msoTrue
        Private ReadOnly m_Fill As FillFormat
        Private ReadOnly m_Line As LineFormat
        Private ReadOnly m_PictureFormat As PictureFormat
        Private ReadOnly m_PlaceholderFormat As New PlaceholderFormat
        Private ReadOnly m_OLEFormat As New OLEFormat
        Private ReadOnly m_AnimationSettings As New AnimationSettings
        Private ReadOnly m_ActionSettings As New ActionSettings

        Friend Sub New(ByVal Pres As Presentation)
            Me.Pres = Pres
            m_Fill = New FillFormat(Me)
            m_Line = New LineFormat(Me)
            m_PictureFormat = New PictureFormat(Me)
        End Sub

        Friend Sub Init(ByVal Type As MsoShapeType, ByVal AutoShapeType As MsoAutoShapeType, ByVal Left As Single, ByVal Top As Single, ByVal Width As Single, ByVal Height As Single)
            m_Type = Type
            m_AutoShapeType = AutoShapeType
            m_Left = Left
            m_Top = Top
            m_Width = Width
            m_Height = Height
        End Sub

        Friend Sub Changed()
            Pres.Changed()
        End Sub

        Public Property Name As String
            Get
                Return m_Name
            End Get
            Set(ByVal value As String)
                m_Name = value
                Changed()
            End Set
        End Property

        Friend Sub SetName(ByVal value As String)
            m_Name = value
        End Sub

        Public ReadOnly Property Type As MsoShapeType
            Get
                Return m_Type
            End Get
        End Property

        ''' <summary>-2 (msoShapeMixed) for pictures, groups and other shapes that are not autoshapes.</summary>
        Public ReadOnly Property AutoShapeType As MsoAutoShapeType
            Get
                Return m_AutoShapeType
            End Get
        End Property

        Public ReadOnly Property HasTable As MsoTriState
            Get
                Return If(m_Type = MsoShapeType.msoTable, MsoTriState.msoTrue, MsoTriState.msoFalse)
            End Get
        End Property

        ''' <summary>A group's bounds are those of its members; moving or sizing a group moves or scales them.</summary>
        Public Property Left As Single
            Get
                If m_Type = MsoShapeType.msoGroup Then Return Members.Min(Function(s) s.Left)
                Return m_Left
            End Get
            Set(ByVal value As Single)
                If m_Type = MsoShapeType.msoGroup Then
                    Dim Shift As Single = value - Left
                    Members.ForEach(Sub(s) s.Left += Shift)
                End If
                m_Left = value
                Changed()
            End Set
        End Property

        Public Property Top As Single
            Get
                If m_Type = MsoShapeType.msoGroup Then Return Members.Min(Function(s) s.Top)
                Return m_Top
            End Get
            Set(ByVal value As Single)
                If m_Type = MsoShapeType.msoGroup Then
                    Dim Shift As Single = value - Top
                    Members.ForEach(Sub(s) s.Top += Shift)
                End If
                m_Top = value
                Changed()
            End Set
        End Property

        Public Property Width As Single
            Get
                If m_Type = MsoShapeType.msoGroup Then Return Members.Max(Function(s) s.Left + s.Width) - Left
                Return m_Width
            End Get
            Set(ByVal value As Single)
                If m_Type = MsoShapeType.msoGroup AndAlso Width > 0 Then
                    Dim Origin As Single = Left, Factor As Single = value / Width
                    For Each Member As Shape In Members
                        Member.Left = Origin + (Member.Left - Origin) * Factor
                        Member.Width *= Factor
                    Next
                End If
                m_Width = value
                Changed()
            End Set
        End Property

        Public Property Height As Single
            Get
                If m_Type = MsoShapeType.msoGroup Then Return Members.Max(Function(s) s.Top + s.Height) - Top
                Return m_Height
            End Get
            Set(ByVal value As Single)
                If m_Type = MsoShapeType.msoGroup AndAlso Height > 0 Then
                    Dim Origin As Single = Top, Factor As Single = value / Height
                    For Each Member As Shape In Members
                        Member.Top = Origin + (Member.Top - Origin) * Factor
                        Member.Height *= Factor
                    Next
                End If
                m_Height = value
                Changed()
            End Set
        End Property

        ''' <summary>Degrees clockwise, kept between 0 and 360.</summary>
        Public Property Rotation As Single
            Get
                Return m_Rotation
            End Get
            Set(ByVal value As Single)
                m_Rotation = value Mod 360
                If m_Rotation < 0 Then m_Rotation += 360
                Changed()
            End Set
        End Property

        Public Sub IncrementRotation(ByVal Increment As Single)
            Rotation = m_Rotation + Increment
        End Sub

        Public Property Visible As MsoTriState
            Get
                Return m_Visible
            End Get
            Set(ByVal value As MsoTriState)
                m_Visible = If(value = MsoTriState.msoFalse, MsoTriState.msoFalse, MsoTriState.msoTrue)
                Changed()
            End Set
        End Property

        Public ReadOnly Property Fill As FillFormat
            Get
                Return m_Fill
            End Get
        End Property

        Public ReadOnly Property Line As LineFormat
            Get
                Return m_Line
            End Get
        End Property

        Public ReadOnly Property TextFrame As TextFrame
            Get
                Return New TextFrame(Me)
            End Get
        End Property

        Public ReadOnly Property PictureFormat As PictureFormat
            Get
                If PictureData Is Nothing Then Throw New InvalidOperationException("The shape is not a picture.")
                Return m_PictureFormat
            End Get
        End Property

        Public ReadOnly Property PlaceholderFormat As PlaceholderFormat
            Get
                If m_Type <> MsoShapeType.msoPlaceholder Then Throw New InvalidOperationException("The shape is not a placeholder.")
                Return m_PlaceholderFormat
            End Get
        End Property

        Public ReadOnly Property OLEFormat As OLEFormat
            Get
                If m_Type <> MsoShapeType.msoEmbeddedOLEObject AndAlso m_Type <> MsoShapeType.msoLinkedOLEObject Then
                    Throw New InvalidOperationException("The shape is not an OLE object.")
                End If
                Return m_OLEFormat
            End Get
        End Property

        Public ReadOnly Property AnimationSettings As AnimationSettings
            Get
                Return m_AnimationSettings
            End Get
        End Property

        Public ReadOnly Property ActionSettings As ActionSettings
            Get
                Return m_ActionSettings
            End Get
        End Property

        ''' <summary>The slide or master the shape is on.</summary>
        Public ReadOnly Property Parent As Object
            Get
                Return OnSlide().Holder
            End Get
        End Property

        ''' <summary>1 for the shape at the back, Count for the one in front.</summary>
        Public ReadOnly Property ZOrderPosition As Integer
            Get
                Return OnSlide().Items.IndexOf(Me) + 1
            End Get
        End Property

        Public Sub ZOrder(ByVal ZOrderCmd As MsoZOrderCmd)
            Dim List As List(Of Shape) = OnSlide().Items
            Dim i As Integer = List.IndexOf(Me)
            Dim NewIndex As Integer = i
            ' msoBringToFront and any other command not listed keep NewIndex at i, so the shape
            ' stays where it is; PowerPoint's msoBringToFront moves the shape in front of all the
            ' others.
            Select Case ZOrderCmd
                Case MsoZOrderCmd.msoSendToBack
                    NewIndex = 0
                Case MsoZOrderCmd.msoBringForward
                    NewIndex = Math.Min(i + 1, List.Count - 1)
                Case MsoZOrderCmd.msoSendBackward
                    NewIndex = Math.Max(i - 1, 0)
            End Select
            List.RemoveAt(i)
            List.Insert(NewIndex, Me)
            Changed()
        End Sub

        ''' <summary>Puts the group's members on the slide in its place and removes the group.</summary>
        Public Function Ungroup() As ShapeRange
            If m_Type <> MsoShapeType.msoGroup Then Throw New InvalidOperationException("The shape is not a group.")
            Dim Container As Shapes = OnSlide()
            Dim Position As Integer = Container.Items.IndexOf(Me)
            Container.Remove(Me)
            For i As Integer = 0 To Members.Count - 1
                Container.Insert(Position + i, Members(i), Nothing)
            Next
            Dim Freed As New List(Of Shape)(Members)
            Members.Clear()
            Return New ShapeRange(Freed)
        End Function

        Public Sub Delete()
            OnSlide().Remove(Me)
        End Sub

        ''' <summary>A copy of the shape in front of the others, under a new name.</summary>
        Public Function Duplicate() As ShapeRange
            Dim Copy As Shape = Clone(Pres)
            OnSlide().Append(Copy, Copy.NamePrefix)
            Return New ShapeRange(New List(Of Shape) From {Copy})
        End Function

        ''' <summary>Puts a copy of the shape on PowerPoint's clipboard, for Shapes.Paste.</summary>
        Public Sub Copy()
            ' Fills only the Application's Clipboard field; PowerPoint's Copy puts the shape on
            ' the Windows clipboard, where other programs can see it.
            Pres.Application.Clipboard = Clone(Pres)
        End Sub

        ''' <summary>Takes the shape's fill and line, for Apply.</summary>
        Public Sub PickUp()
            Pres.Application.PickedUpFormat = Clone(Pres)
        End Sub

        Public Sub Apply()
            Dim Format As Shape = Pres.Application.PickedUpFormat
            If Format Is Nothing Then Throw New InvalidOperationException("No formatting has been picked up.")
            ' Only the fill and the line's visibility are applied; PowerPoint's Apply also carries
            ' the picked-up line colour and weight, shadow and other formatting.
            m_Fill.CopyFrom(Format.Fill)
            m_Line.Visible = Format.Line.Visible
        End Sub

        ''' <summary>
        ''' Renders the shape alone to an image file. Without a scale a picture keeps its own pixels per point and any
        ''' other shape gets 96 pixels an inch; a rotated shape's image is the box around it.
        ''' </summary>
        Public Sub Export(ByVal PathName As String, ByVal Filter As PpShapeFormat, Optional ByVal ScaleWidth As Integer = 0,
                          Optional ByVal ScaleHeight As Integer = 0, Optional ByVal ExportMode As PpExportMode = PpExportMode.ppRelativeToSlide)
            ' ExportMode is ignored here, though PowerPoint uses it to decide how ScaleWidth and
            ' ScaleHeight are applied.
            Rendering.ExportShape(Me, PathName, Filter, ScaleWidth, ScaleHeight)
        End Sub

        Friend ReadOnly Property NamePrefix As String
            Get
                Select Case m_Type
                    Case MsoShapeType.msoPicture, MsoShapeType.msoLinkedPicture
                        Return "Picture"
                    Case MsoShapeType.msoGroup
                        Return "Group"
                    Case MsoShapeType.msoTextBox
                        Return "Text Box"
                    Case Else
                        Return If(m_AutoShapeType = MsoAutoShapeType.msoShapeRectangle, "Rectangle", "AutoShape")
                End Select
            End Get
        End Property

        Friend Function Clone(ByVal Target As Presentation) As Shape
            Dim Copy As New Shape(Target)
            Copy.Init(m_Type, m_AutoShapeType, m_Left, m_Top, m_Width, m_Height)
            Copy.m_Name = m_Name
            Copy.m_Rotation = m_Rotation
            Copy.m_Visible = m_Visible
            Copy.PictureData = PictureData
            Copy.Text = Text
            Copy.m_Fill.CopyFrom(m_Fill)
            Copy.m_Line.Init(m_Line.Visible)
            Copy.m_PictureFormat.CopyFrom(m_PictureFormat)
            Copy.m_PlaceholderFormat.Type = m_PlaceholderFormat.Type
            Copy.m_OLEFormat.ProgID = m_OLEFormat.ProgID
            For Each Member As Shape In Members
                Copy.Members.Add(Member.Clone(Target))
            Next
            Return Copy
        End Function

        Private Function OnSlide() As Shapes
            If Container Is Nothing Then Throw New InvalidOperationException("The shape is not on a slide.")
            Return Container
        End Function

    End Class

    Public Class FillFormat

        Private ReadOnly Owner As Shape
        Private m_Visible As MsoTriState = MsoTriState.msoFalse
        Private m_Type As MsoFillType = MsoFillType.msoFillSolid
        Private m_Transparency As Single
        Private ReadOnly m_ForeColor As ColorFormat

        Friend Sub New(ByVal Owner As Shape)
            Me.Owner = Owner
            m_ForeColor = New ColorFormat(Owner, &HFFFFFF)
        End Sub

        Friend Sub Init(ByVal Visible As MsoTriState, ByVal Type As MsoFillType, ByVal RGB As Integer, ByVal Transparency As Single)
            m_Visible = Visible
            m_Type = Type
            m_ForeColor.Init(RGB)
            m_Transparency = Transparency
        End Sub

        Friend Sub CopyFrom(ByVal Other As FillFormat)
            Init(Other.Visible, Other.Type, Other.ForeColor.RGB, Other.Transparency)
            Owner.Changed()
        End Sub

        Public Property Visible As MsoTriState
            Get
                Return m_Visible
            End Get
            Set(ByVal value As MsoTriState)
                m_Visible = If(value = MsoTriState.msoFalse, MsoTriState.msoFalse, MsoTriState.msoTrue)
                Owner.Changed()
            End Set
        End Property

        Public ReadOnly Property Type As MsoFillType
            Get
                Return m_Type
            End Get
        End Property

        ''' <summary>0 for opaque to 1 for clear.</summary>
        Public Property Transparency As Single
            Get
                Return m_Transparency
            End Get
            Set(ByVal value As Single)
                m_Transparency = value
                Owner.Changed()
            End Set
        End Property

        Public ReadOnly Property ForeColor As ColorFormat
            Get
                Return m_ForeColor
            End Get
        End Property

        ''' <summary>A visible fill of the fore colour.</summary>
        Public Sub Solid()
            m_Type = MsoFillType.msoFillSolid
            m_Visible = MsoTriState.msoTrue
            Owner.Changed()
        End Sub

    End Class

    Public Class ColorFormat

        Private ReadOnly Owner As Shape
        Private m_RGB As Integer

        Friend Sub New(ByVal Owner As Shape, ByVal RGB As Integer)
            Me.Owner = Owner
            m_RGB = RGB
        End Sub

        Friend Sub Init(ByVal RGB As Integer)
            m_RGB = RGB
        End Sub

        ''' <summary>Red in the low byte, then green, then blue.</summary>
        Public Property RGB As Integer
            Get
                Return m_RGB
            End Get
            Set(ByVal value As Integer)
                m_RGB = value
                Owner.Changed()
            End Set
        End Property

    End Class

    Public Class LineFormat

        Private ReadOnly Owner As Shape
        Private m_Visible As MsoTriState = MsoTriState.msoFalse

        Friend Sub New(ByVal Owner As Shape)
            Me.Owner = Owner
        End Sub

        Friend Sub Init(ByVal Visible As MsoTriState)
            m_Visible = Visible
        End Sub

        Public Property Visible As MsoTriState
            Get
                Return m_Visible
            End Get
            Set(ByVal value As MsoTriState)
                m_Visible = If(value = MsoTriState.msoFalse, MsoTriState.msoFalse, MsoTriState.msoTrue)
                Owner.Changed()
            End Set
        End Property

    End Class

    Public Class TextFrame

        Private ReadOnly Owner As Shape

        Friend Sub New(ByVal Owner As Shape)
            Me.Owner = Owner
        End Sub

        Public ReadOnly Property HasText As MsoTriState
            Get
                Return If(Owner.Text = "", MsoTriState.msoFalse, MsoTriState.msoTrue)
            End Get
        End Property

    End Class

    Public Class PictureFormat

        Private ReadOnly Owner As Shape
        Private m_CropLeft As Single
        Private m_ColorType As MsoPictureColorType = MsoPictureColorType.msoPictureAutomatic
        Private m_Brightness As Single = 0.5
        Private m_Contrast As Single = 0.5

        Friend Sub New(ByVal Owner As Shape)
            Me.Owner = Owner
        End Sub

        Friend Sub Init(ByVal CropLeft As Single, ByVal ColorType As Integer, ByVal Brightness As Single, ByVal Contrast As Single)
            m_CropLeft = CropLeft
            m_ColorType = CType(ColorType, MsoPictureColorType)
            m_Brightness = Brightness
            m_Contrast = Contrast
        End Sub

        Friend Sub CopyFrom(ByVal Other As PictureFormat)
            Init(Other.m_CropLeft, Other.m_ColorType, Other.m_Brightness, Other.m_Contrast)
        End Sub

        ''' <summary>Points cut off the left side; a GIF picture can't take a negative crop and keeps 0.</summary>
        Public Property CropLeft As Single
            Get
                Return m_CropLeft
            End Get
            Set(ByVal value As Single)
                If value < 0 AndAlso Rendering.IsGif(Owner.PictureData) Then value = 0
                m_CropLeft = value
                Owner.Changed()
            End Set
        End Property

        Public Property ColorType As MsoPictureColorType
            Get
                Return m_ColorType
            End Get
            Set(ByVal value As MsoPictureColorType)
                m_ColorType = value
                Owner.Changed()
            End Set
        End Property

        ''' <summary>0 to 1; 0.5 leaves the picture as it is.</summary>
        Public Property Brightness As Single
            Get
                Return m_Brightness
            End Get
            Set(ByVal value As Single)
                m_Brightness = value
                Owner.Changed()
            End Set
        End Property

        ''' <summary>0 to 1; 0.5 leaves the picture as it is.</summary>
        Public Property Contrast As Single
            Get
                Return m_Contrast
            End Get
            Set(ByVal value As Single)
                m_Contrast = value
                Owner.Changed()
            End Set
        End Property

    End Class

    Public Class PlaceholderFormat
        Public Property Type As PpPlaceholderType = PpPlaceholderType.ppPlaceholderObject
    End Class

    Public Class OLEFormat
        Public Property ProgID As String = ""
    End Class

    ''' <summary>The PowerPoint 2000 animation of a shape (kept in memory only).</summary>
    Public Class AnimationSettings
        Public Property AdvanceMode As Integer
        Public Property AdvanceTime As Single
        Public Property AfterEffect As Integer
        Public Property Animate As MsoTriState
        Public Property AnimateBackground As MsoTriState
        Public Property AnimateTextInReverse As MsoTriState
        Public Property AnimationOrder As Integer
        Public Property ChartUnitEffect As Integer
        Public Property EntryEffect As Integer
        Public ReadOnly Property PlaySettings As New PlaySettings
        Public Property TextLevelEffect As Integer
        Public Property TextUnitEffect As Integer
    End Class

    Public Class PlaySettings
        Public Property ActionVerb As String = ""
        Public Property HideWhileNotPlaying As MsoTriState
        Public Property LoopUntilStopped As MsoTriState
        Public Property PauseAnimation As MsoTriState
        Public Property PlayOnEntry As MsoTriState
        Public Property RewindMovie As MsoTriState
        Public Property StopAfterSlides As Integer
    End Class

    ''' <summary>What a shape does on a click (1) and on a mouse-over (2) (kept in memory only).</summary>
    Public Class ActionSettings

        Private ReadOnly Settings() As ActionSetting = {New ActionSetting, New ActionSetting}

        Default Public ReadOnly Property Item(ByVal Index As PpMouseActivation) As ActionSetting
            Get
                Return Settings(Index - 1)
            End Get
        End Property

    End Class

    Public Class ActionSetting
        Public Property Action As Integer
        Public Property ActionVerb As String = ""
        Public Property AnimateAction As MsoTriState
        Public Property Run As String = ""
        Public Property ShowAndReturn As MsoTriState
        Public Property SlideShowName As String = ""
    End Class

    ''' <summary>A slide's animations: the main sequence and the sequences that clicks on shapes start.</summary>
    Public Class TimeLine

        Private ReadOnly m_MainSequence As New Sequence
        Private ReadOnly m_InteractiveSequences As New Sequences

        Public ReadOnly Property MainSequence As Sequence
            Get
                Return m_MainSequence
            End Get
        End Property

        Public ReadOnly Property InteractiveSequences As Sequences
            Get
                Return m_InteractiveSequences
            End Get
        End Property

        Friend Sub Forget(ByVal Gone As Shape)
            m_MainSequence.Forget(Gone)
            For Each Interactive As Sequence In m_InteractiveSequences
                Interactive.Forget(Gone)
            Next
        End Sub

    End Class

    Public Class Sequences
        Implements IEnumerable

        Friend ReadOnly Items As New List(Of Sequence)

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return Items.ToArray().GetEnumerator()
        End Function

    End Class

    Public Class Sequence
        Implements IEnumerable

        Friend ReadOnly Items As New List(Of Effect)
        ' The name of the shape whose click starts an interactive sequence.
        Friend Trigger As String = ""

        Public Function ConvertToAnimateBackground(ByVal Effect As Effect, ByVal AnimateBackground As MsoTriState) As Effect
            Effect.EffectInformation.AnimateBackground = If(AnimateBackground = MsoTriState.msoFalse, MsoTriState.msoFalse, MsoTriState.msoTrue)
            Return Effect
        End Function

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return Items.ToArray().GetEnumerator()
        End Function

        Friend Function Add(ByVal Target As Shape, ByVal EffectType As Integer) As Effect
            Dim NewEffect As New Effect(Me, Target, EffectType)
            Items.Add(NewEffect)
            Return NewEffect
        End Function

        Friend Sub Forget(ByVal Gone As Shape)
            Items.RemoveAll(Function(e) e.Shape Is Gone)
        End Sub

    End Class

    Public Class Effect

        Private ReadOnly Owner As Sequence
        Private m_Shape As Shape
        Private ReadOnly m_EffectType As Integer
        Private ReadOnly m_EffectInformation As New EffectInformation

        Friend Sub New(ByVal Owner As Sequence, ByVal Shape As Shape, ByVal EffectType As Integer)
            Me.Owner = Owner
            m_Shape = Shape
            m_EffectType = EffectType
        End Sub

        ''' <summary>The shape the effect animates.</summary>
        Public Property Shape As Shape
            Get
                Return m_Shape
            End Get
            Set(ByVal value As Shape)
                m_Shape = value
                value.Changed()
            End Set
        End Property

        Public ReadOnly Property DisplayName As String
            Get
                Return m_Shape.Name
            End Get
        End Property

        ''' <summary>The kind of animation (a number as in MsoAnimEffect).</summary>
        Public ReadOnly Property EffectType As Integer
            Get
                Return m_EffectType
            End Get
        End Property

        Public Property [Exit] As MsoTriState

        Public Property Paragraph As Integer

        Public ReadOnly Property TextRangeStart As Integer
            Get
                ' Always 0 here; PowerPoint gives the start of the text range the effect animates.
                Return 0
            End Get
        End Property

        Public ReadOnly Property TextRangeLength As Integer
            Get
                ' Always 0 here; PowerPoint gives the length of the text range the effect
                ' animates.
                Return 0
            End Get
        End Property

        ''' <summary>The 1-based position of the effect in its sequence.</summary>
        Public ReadOnly Property Index As Integer
            Get
                Return Owner.Items.IndexOf(Me) + 1
            End Get
        End Property

        Public ReadOnly Property EffectInformation As EffectInformation
            Get
                Return m_EffectInformation
            End Get
        End Property

    End Class

    Public Class EffectInformation
        Public Property AnimateBackground As MsoTriState = MsoTriState.msoFalse
    End Class

End Namespace
