' Stand-in for the Office core library (Microsoft.Office.Core): the host's command bars (menu bar, toolbars and their
' controls) and the Mso enumerations. The bars live in memory; the host program shows them and calls Execute on a click.
Imports System.Reflection

Namespace Microsoft.Office.Core

    Public Enum MsoBarPosition
        msoBarTop = 1
        msoBarBottom = 3
    End Enum

    ' The code names the "no protection" value msoNoProtection.
    Public Enum MsoBarProtection
        msoNoProtection = 0
    End Enum

    Public Enum MsoButtonStyle
        msoButtonAutomatic = 0
        msoButtonIcon = 1
        msoButtonIconAndCaption = 3
    End Enum

    Public Enum MsoControlType
        msoControlButton = 1
        msoControlEdit = 2
        msoControlPopup = 10
    End Enum

    Public Enum MsoPictureColorType
        msoPictureAutomatic = 1
        msoPictureGrayscale = 2
    End Enum

    Public Enum MsoZOrderCmd
        msoSendToBack = 1
        msoBringForward = 2
        msoSendBackward = 3
    End Enum

    Public Enum MsoAutoShapeType
        msoShapeMixed = -2
        msoShapeRectangle = 1
        msoShapeParallelogram = 2
        msoShapeTrapezoid = 3
        msoShapeDiamond = 4
        msoShapeRoundedRectangle = 5
        msoShapeOctagon = 6
        msoShapeIsoscelesTriangle = 7
        msoShapeRightTriangle = 8
        msoShapeOval = 9
        msoShapeHexagon = 10
        msoShapeCross = 11
        msoShapeRegularPentagon = 12
        msoShapeCan = 13
        msoShapeCube = 14
        msoShapeBevel = 15
        msoShapeFoldedCorner = 16
        msoShapeSmileyFace = 17
        msoShapeDonut = 18
        msoShapeNoSymbol = 19
        msoShapeBlockArc = 20
        msoShapeHeart = 21
        msoShapeLightningBolt = 22
        msoShapeSun = 23
        msoShapeMoon = 24
        msoShapeArc = 25
        msoShapeDoubleBracket = 26
        msoShapeDoubleBrace = 27
        msoShapePlaque = 28
        msoShapeLeftBracket = 29
        msoShapeRightBracket = 30
        msoShapeLeftBrace = 31
        msoShapeRightBrace = 32
        msoShapeRightArrow = 33
        msoShapeLeftArrow = 34
        msoShapeUpArrow = 35
        msoShapeDownArrow = 36
        msoShapeLeftRightArrow = 37
        msoShapeUpDownArrow = 38
        msoShapeQuadArrow = 39
        msoShapeLeftRightUpArrow = 40
        msoShapeBentArrow = 41
        msoShapeUTurnArrow = 42
        msoShapeLeftUpArrow = 43
        msoShapeBentUpArrow = 44
        msoShapeCurvedRightArrow = 45
        msoShapeCurvedLeftArrow = 46
        msoShapeCurvedUpArrow = 47
        msoShapeCurvedDownArrow = 48
        msoShapeStripedRightArrow = 49
        msoShapeNotchedRightArrow = 50
        msoShapePentagon = 51
        msoShapeChevron = 52
        msoShapeRightArrowCallout = 53
        msoShapeLeftArrowCallout = 54
        msoShapeUpArrowCallout = 55
        msoShapeDownArrowCallout = 56
        msoShapeLeftRightArrowCallout = 57
        msoShapeUpDownArrowCallout = 58
        msoShapeQuadArrowCallout = 59
        msoShapeCircularArrow = 60
        msoShapeFlowchartProcess = 61
        msoShapeFlowchartAlternateProcess = 62
        msoShapeFlowchartDecision = 63
        msoShapeFlowchartData = 64
        msoShapeFlowchartPredefinedProcess = 65
        msoShapeFlowchartInternalStorage = 66
        msoShapeFlowchartDocument = 67
        msoShapeFlowchartMultidocument = 68
        msoShapeFlowchartTerminator = 69
        msoShapeFlowchartPreparation = 70
        msoShapeFlowchartManualInput = 71
        msoShapeFlowchartManualOperation = 72
        msoShapeFlowchartConnector = 73
        msoShapeFlowchartOffpageConnector = 74
        msoShapeFlowchartCard = 75
        msoShapeFlowchartPunchedTape = 76
        msoShapeFlowchartSummingJunction = 77
        msoShapeFlowchartOr = 78
        msoShapeFlowchartCollate = 79
        msoShapeFlowchartSort = 80
        msoShapeFlowchartExtract = 81
        msoShapeFlowchartMerge = 82
        msoShapeFlowchartStoredData = 83
        msoShapeFlowchartDelay = 84
        msoShapeFlowchartSequentialAccessStorage = 85
        msoShapeFlowchartMagneticDisk = 86
        msoShapeFlowchartDirectAccessStorage = 87
        msoShapeFlowchartDisplay = 88
        msoShapeExplosion1 = 89
        msoShapeExplosion2 = 90
        msoShape4pointStar = 91
        msoShape5pointStar = 92
        msoShape8pointStar = 93
        msoShape16pointStar = 94
        msoShape24pointStar = 95
        msoShape32pointStar = 96
        msoShapeUpRibbon = 97
        msoShapeDownRibbon = 98
        msoShapeCurvedUpRibbon = 99
        msoShapeCurvedDownRibbon = 100
        msoShapeVerticalScroll = 101
        msoShapeHorizontalScroll = 102
        msoShapeWave = 103
        msoShapeDoubleWave = 104
        msoShapeRectangularCallout = 105
        msoShapeRoundedRectangularCallout = 106
        msoShapeOvalCallout = 107
        msoShapeCloudCallout = 108
        msoShapeLineCallout1 = 109
        msoShapeLineCallout2 = 110
        msoShapeLineCallout3 = 111
        msoShapeLineCallout4 = 112
        msoShapeLineCallout1AccentBar = 113
        msoShapeLineCallout2AccentBar = 114
        msoShapeLineCallout3AccentBar = 115
        msoShapeLineCallout4AccentBar = 116
        msoShapeLineCallout1NoBorder = 117
        msoShapeLineCallout2NoBorder = 118
        msoShapeLineCallout3NoBorder = 119
        msoShapeLineCallout4NoBorder = 120
        msoShapeLineCallout1BorderandAccentBar = 121
        msoShapeLineCallout2BorderandAccentBar = 122
        msoShapeLineCallout3BorderandAccentBar = 123
        msoShapeLineCallout4BorderandAccentBar = 124
        msoShapeActionButtonCustom = 125
        msoShapeActionButtonHome = 126
        msoShapeActionButtonHelp = 127
        msoShapeActionButtonInformation = 128
        msoShapeActionButtonBackorPrevious = 129
        msoShapeActionButtonForwardorNext = 130
        msoShapeActionButtonBeginning = 131
        msoShapeActionButtonEnd = 132
        msoShapeActionButtonReturn = 133
        msoShapeActionButtonDocument = 134
        msoShapeActionButtonSound = 135
        msoShapeActionButtonMovie = 136
        msoShapeBalloon = 137
        msoShapeNotPrimitive = 138
    End Enum

    Public Enum MsoBlackWhiteMode
        msoBlackWhiteMixed = -2
        msoBlackWhiteAutomatic = 1
        msoBlackWhiteGrayScale = 2
        msoBlackWhiteLightGrayScale = 3
        msoBlackWhiteInverseGrayScale = 4
        msoBlackWhiteGrayOutline = 5
        msoBlackWhiteBlackTextAndLine = 6
        msoBlackWhiteHighContrast = 7
        msoBlackWhiteBlack = 8
        msoBlackWhiteWhite = 9
        msoBlackWhiteDontShow = 10
    End Enum

    Public Enum MsoColorType
        msoColorTypeMixed = -2
        msoColorTypeRGB = 1
        msoColorTypeScheme = 2
    End Enum

    Public Enum MsoFillType
        msoFillMixed = -2
        msoFillSolid = 1
        msoFillPatterned = 2
        msoFillGradient = 3
        msoFillTextured = 4
        msoFillBackground = 5
        msoFillPicture = 6
    End Enum

    Public Enum MsoShapeType
        msoShapeTypeMixed = -2
        msoAutoShape = 1
        msoCallout = 2
        msoChart = 3
        msoComment = 4
        msoFreeform = 5
        msoGroup = 6
        msoEmbeddedOLEObject = 7
        msoFormControl = 8
        msoLine = 9
        msoLinkedOLEObject = 10
        msoLinkedPicture = 11
        msoOLEControlObject = 12
        msoPicture = 13
        msoPlaceholder = 14
        msoTextEffect = 15
        msoMedia = 16
        msoTextBox = 17
        msoScriptAnchor = 18
        msoTable = 19
    End Enum

    Public Enum MsoTriState
        msoTriStateToggle = -3
        msoTriStateMixed = -2
        msoTrue = -1
        msoFalse = 0
        msoCTrue = 1
    End Enum

    ''' <summary>The host's bars. OnUpdate is raised after any change to a bar or control, so the host can redraw.</summary>
    Public Class CommandBars
        Implements IEnumerable

        Private ReadOnly Bars As New List(Of CommandBar)
        Private ReadOnly MenuBar As CommandBar

        Public Event OnUpdate()

        ''' <summary>PowerPoint's menu bar with its File menu (Id 30002) and the built-in items the host carries out.</summary>
        Friend Sub New()
            ' Only a File menu with five items is built here, far fewer than PowerPoint's own menu
            ' bar holds, so a search for any other built-in menu or command finds nothing.
            MenuBar = New CommandBar(Me, "Menu Bar", MsoBarPosition.msoBarTop)
            Bars.Add(MenuBar)
            Dim File As CommandBarPopup = CType(MenuBar.Controls.Add(MsoControlType.msoControlPopup, 30002), CommandBarPopup)
            File.Caption = "&File"
            Dim Captions() As String = {"&Open...", "&Close", "&Save", "Save &As...", "E&xit"}
            Dim Ids() As Integer = {23, 106, 3, 748, 752}
            For i As Integer = 0 To Ids.Length - 1
                File.Controls.Add(MsoControlType.msoControlButton, Ids(i)).Caption = Captions(i)
            Next
        End Sub

        Public ReadOnly Property ActiveMenuBar As CommandBar
            Get
                Return MenuBar
            End Get
        End Property

        ''' <summary>A bar by its name or by its 1-based index.</summary>
        Default Public ReadOnly Property Item(ByVal Index As Object) As CommandBar
            Get
                ' Only the menu bar and bars made through Add are in the list. Office's built-in
                ' toolbars are absent, so naming one (such as "Standard") throws here instead of
                ' returning it.
                If TypeOf Index Is String Then
                    For Each Bar As CommandBar In Bars
                        If String.Equals(Bar.Name, CStr(Index), StringComparison.OrdinalIgnoreCase) Then Return Bar
                    Next
                    Throw New ArgumentException("No command bar is named '" & CStr(Index) & "'.")
                End If
                Dim i As Integer = CInt(Index)
                If i < 1 OrElse i > Bars.Count Then Throw New ArgumentOutOfRangeException("Index")
                Return Bars(i - 1)
            End Get
        End Property

        Public Function Add(Optional ByVal Name As Object = Nothing, Optional ByVal Position As Object = Nothing,
                            Optional ByVal MenuBar As Object = Nothing, Optional ByVal Temporary As Object = Nothing) As CommandBar
            ' MenuBar and Temporary are ignored. In Office, MenuBar True makes the new bar replace
            ' the active menu bar, but here ActiveMenuBar stays the built-in one. Temporary makes
            ' Office delete the bar when the application closes; these bars live only in memory
            ' anyway.
            Dim BarName As String = If(Given(Name), CStr(Name), "Custom " & (Bars.Count + 1))
            For Each Bar As CommandBar In Bars
                If String.Equals(Bar.Name, BarName, StringComparison.OrdinalIgnoreCase) Then
                    Throw New ArgumentException("A command bar named '" & BarName & "' already exists.")
                End If
            Next
            Dim NewBar As New CommandBar(Me, BarName, If(Given(Position), CType(Position, MsoBarPosition), MsoBarPosition.msoBarTop))
            NewBar.Visible = False
            Bars.Add(NewBar)
            Changed()
            Return NewBar
        End Function

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return Bars.ToArray().GetEnumerator()
        End Function

        Friend Sub Remove(ByVal Bar As CommandBar)
            Bars.Remove(Bar)
            Changed()
        End Sub

        Friend Sub Changed()
            RaiseEvent OnUpdate()
        End Sub

        ''' <summary>Office raises Click on every button that carries the clicked button's Tag.</summary>
        Friend Function ButtonsTagged(ByVal Tag As String) As List(Of CommandBarButton)
            Dim Found As New List(Of CommandBarButton)
            For Each Bar As CommandBar In Bars
                Bar.Controls.CollectButtons(Tag, Found)
            Next
            Return Found
        End Function

        Friend Shared Function Given(ByVal Value As Object) As Boolean
            Return Value IsNot Nothing AndAlso Not TypeOf Value Is Missing
        End Function

    End Class

    Public Class CommandBar

        Private ReadOnly Owner As CommandBars
        Private ReadOnly m_Controls As CommandBarControls
        Private m_Visible As Boolean = True

        Friend Sub New(ByVal Owner As CommandBars, ByVal Name As String, ByVal Position As MsoBarPosition)
            Me.Owner = Owner
            Me.Name = Name
            Me.Position = Position
            m_Controls = New CommandBarControls(Owner)
        End Sub

        Public ReadOnly Property Name As String
        Public ReadOnly Property Position As MsoBarPosition
        ''' <summary>
        ''' Protection, Top, Left and RowIndex are only stored. Nothing here enforces the protection
        ''' or moves the bar, unlike Office.
        ''' </summary>
        Public Property Protection As MsoBarProtection
        Public Property Top As Integer
        Public Property Left As Integer
        Public Property RowIndex As Integer

        Public ReadOnly Property Controls As CommandBarControls
            Get
                Return m_Controls
            End Get
        End Property

        Public Property Visible As Boolean
            Get
                Return m_Visible
            End Get
            Set(ByVal value As Boolean)
                m_Visible = value
                Owner.Changed()
            End Set
        End Property

        ''' <summary>The first control of the given type and Id, searched through popups when Recursive is True.</summary>
        Public Function FindControl(Optional ByVal Type As Object = Nothing, Optional ByVal Id As Object = Nothing,
                                    Optional ByVal Tag As Object = Nothing, Optional ByVal Visible As Object = Nothing,
                                    Optional ByVal Recursive As Object = Nothing) As CommandBarControl
            Return m_Controls.Find(Type, Id, Tag, Visible, CommandBars.Given(Recursive) AndAlso CBool(Recursive))
        End Function

        Public Sub Delete()
            ' Any bar is removed, the built-in menu bar too, whereas Office raises an error on
            ' deleting a built-in bar.
            Owner.Remove(Me)
        End Sub

    End Class

    Public Class CommandBarControls
        Implements IEnumerable

        Private ReadOnly Owner As CommandBars
        Private ReadOnly Items As New List(Of CommandBarControl)

        Friend Sub New(ByVal Owner As CommandBars)
            Me.Owner = Owner
        End Sub

        Public ReadOnly Property Count As Integer
            Get
                Return Items.Count
            End Get
        End Property

        ''' <summary>A control by its caption or by its 1-based index; throws when there is none.</summary>
        Default Public ReadOnly Property Item(ByVal Index As Object) As CommandBarControl
            Get
                If TypeOf Index Is String Then
                    For Each Control As CommandBarControl In Items
                        If Control.Caption = CStr(Index) Then Return Control
                    Next
                    Throw New ArgumentException("No control has the caption '" & CStr(Index) & "'.")
                End If
                Dim i As Integer = CInt(Index)
                If i < 1 OrElse i > Items.Count Then Throw New ArgumentOutOfRangeException("Index")
                Return Items(i - 1)
            End Get
        End Property

        ''' <summary>Adds a button, an edit box or a popup; Before is the 1-based position it takes.</summary>
        Public Function Add(Optional ByVal Type As Object = Nothing, Optional ByVal Id As Object = Nothing,
                            Optional ByVal Parameter As Object = Nothing, Optional ByVal Before As Object = Nothing,
                            Optional ByVal Temporary As Object = Nothing) As CommandBarControl
            Dim ControlType As MsoControlType = If(CommandBars.Given(Type), CType(Type, MsoControlType), MsoControlType.msoControlButton)
            Dim Control As CommandBarControl
            Select Case ControlType
                Case MsoControlType.msoControlButton
                    Control = New CommandBarButton(Owner)
                Case MsoControlType.msoControlEdit
                    Control = New CommandBarComboBox(Owner)
                Case MsoControlType.msoControlPopup
                    Control = New CommandBarPopup(Owner)
                ' Office also adds drop-down lists and combo boxes. Here every type other than
                ' button, edit box and popup throws.
                Case Else
                    Throw New ArgumentException("Controls of type " & ControlType & " can't be added.")
            End Select
            ' A built-in command's Id is only stored. The control gets no caption, face or action
            ' of its own, unlike Office, which adds that built-in control. Parameter is ignored.
            Control.Id = If(CommandBars.Given(Id) AndAlso CInt(Id) <> 0, CInt(Id), 1)
            Control.Type = ControlType
            Control.Parent = Me
            Dim Position As Integer = Items.Count + 1
            If CommandBars.Given(Before) Then Position = CInt(Before)
            If Position < 1 OrElse Position > Items.Count + 1 Then Throw New ArgumentOutOfRangeException("Before")
            Items.Insert(Position - 1, Control)
            Owner.Changed()
            Return Control
        End Function

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return Items.ToArray().GetEnumerator()
        End Function

        Friend Sub Remove(ByVal Control As CommandBarControl)
            Items.Remove(Control)
            Owner.Changed()
        End Sub

        Friend Function Find(ByVal Type As Object, ByVal Id As Object, ByVal Tag As Object, ByVal Visible As Object, ByVal Recursive As Boolean) As CommandBarControl
            For Each Control As CommandBarControl In Items
                If (Not CommandBars.Given(Type) OrElse Control.Type = CType(Type, MsoControlType)) AndAlso
                   (Not CommandBars.Given(Id) OrElse Control.Id = CInt(Id)) AndAlso
                   (Not CommandBars.Given(Tag) OrElse Control.Tag = CStr(Tag)) AndAlso
                   (Not CommandBars.Given(Visible) OrElse Control.Visible = CBool(Visible)) Then Return Control
                If Recursive AndAlso TypeOf Control Is CommandBarPopup Then
                    Dim Inner As CommandBarControl = CType(Control, CommandBarPopup).Controls.Find(Type, Id, Tag, Visible, True)
                    If Inner IsNot Nothing Then Return Inner
                End If
            Next
            Return Nothing
        End Function

        Friend Sub CollectButtons(ByVal Tag As String, ByVal Found As List(Of CommandBarButton))
            For Each Control As CommandBarControl In Items
                If TypeOf Control Is CommandBarButton AndAlso Control.Tag = Tag Then Found.Add(CType(Control, CommandBarButton))
                If TypeOf Control Is CommandBarPopup Then CType(Control, CommandBarPopup).Controls.CollectButtons(Tag, Found)
            Next
        End Sub

    End Class

    ''' <summary>What buttons, edit boxes and popups share. Setting a property tells the host to redraw.</summary>
    Public MustInherit Class CommandBarControl

        Protected ReadOnly Owner As CommandBars
        Private m_Caption As String = ""
        Private m_Visible As Boolean = True
        Private m_BeginGroup As Boolean
        Private m_Style As MsoButtonStyle
        Private m_Width As Integer

        Friend Sub New(ByVal Owner As CommandBars)
            Me.Owner = Owner
        End Sub

        Friend Property Id As Integer
        Friend Property Type As MsoControlType
        Public Property Tag As String = ""
        Public Property DescriptionText As String = ""
        Public Property OnAction As String = ""
        Friend Property Parent As CommandBarControls

        Public Property Caption As String
            Get
                Return m_Caption
            End Get
            Set(ByVal value As String)
                m_Caption = value
                Owner.Changed()
            End Set
        End Property

        Public Property Visible As Boolean
            Get
                Return m_Visible
            End Get
            Set(ByVal value As Boolean)
                m_Visible = value
                Owner.Changed()
            End Set
        End Property

        Public Property BeginGroup As Boolean
            Get
                Return m_BeginGroup
            End Get
            Set(ByVal value As Boolean)
                m_BeginGroup = value
                Owner.Changed()
            End Set
        End Property

        Public Property Style As MsoButtonStyle
            Get
                Return m_Style
            End Get
            Set(ByVal value As MsoButtonStyle)
                m_Style = value
                Owner.Changed()
            End Set
        End Property

        Public Property Width As Integer
            Get
                Return m_Width
            End Get
            Set(ByVal value As Integer)
                m_Width = value
                Owner.Changed()
            End Set
        End Property

        Public Sub Delete(Optional ByVal Temporary As Object = Nothing)
            If Parent IsNot Nothing Then Parent.Remove(Me)
            Parent = Nothing
        End Sub

        ''' <summary>What a click on the control does.</summary>
        Public Overridable Sub Execute()
        End Sub

    End Class

    Public Delegate Sub _CommandBarButtonEvents_ClickEventHandler(ByVal Ctrl As CommandBarButton, ByRef CancelDefault As Boolean)

    ''' <summary>A button: Click is raised when the host executes it.</summary>
    Public MustInherit Class _CommandBarButton
        Inherits CommandBarControl

        Friend Sub New(ByVal Owner As CommandBars)
            MyBase.New(Owner)
        End Sub

        Public Event Click As _CommandBarButtonEvents_ClickEventHandler

        Public Property Picture As stdole.IPictureDisp
        Public Property Mask As stdole.IPictureDisp
        Public Property FaceId As Integer

        ''' <summary>Raises Click on this button and on every other button with the same Tag.</summary>
        Public Overrides Sub Execute()
            ' OnAction is never run here, whereas Office runs the macro it names on a click.
            ' CancelDefault passes from one handler to the next, but Execute returns nothing, so
            ' unlike Office a handler cannot use it to stop a built-in command.
            Dim CancelDefault As Boolean
            Dim Buttons As New List(Of CommandBarButton) From {CType(Me, CommandBarButton)}
            If Tag <> "" Then
                For Each Button As CommandBarButton In Owner.ButtonsTagged(Tag)
                    If Button IsNot Me Then Buttons.Add(Button)
                Next
            End If
            For Each Button As CommandBarButton In Buttons
                Button.RaiseClick(CType(Me, CommandBarButton), CancelDefault)
            Next
        End Sub

        Private Sub RaiseClick(ByVal Clicked As CommandBarButton, ByRef CancelDefault As Boolean)
            RaiseEvent Click(Clicked, CancelDefault)
        End Sub

    End Class

    Public NotInheritable Class CommandBarButton
        Inherits _CommandBarButton

        Friend Sub New(ByVal Owner As CommandBars)
            MyBase.New(Owner)
        End Sub

    End Class

    Public Class CommandBarComboBox
        Inherits CommandBarControl

        Private m_Text As String = ""

        Friend Sub New(ByVal Owner As CommandBars)
            MyBase.New(Owner)
        End Sub

        Public Property Text As String
            Get
                Return m_Text
            End Get
            Set(ByVal value As String)
                m_Text = value
                Owner.Changed()
            End Set
        End Property

    End Class

    Public Class CommandBarPopup
        Inherits CommandBarControl

        Private ReadOnly m_Controls As CommandBarControls
        Private ReadOnly m_CommandBar As CommandBar

        Friend Sub New(ByVal Owner As CommandBars)
            MyBase.New(Owner)
            m_CommandBar = New CommandBar(Owner, "", MsoBarPosition.msoBarTop)
            m_Controls = m_CommandBar.Controls
        End Sub

        Public ReadOnly Property Controls As CommandBarControls
            Get
                Return m_Controls
            End Get
        End Property

        ''' <summary>The bar that drops down from the popup; it holds the same controls.</summary>
        Public ReadOnly Property CommandBar As CommandBar
            Get
                Return m_CommandBar
            End Get
        End Property

    End Class

End Namespace
