Option Strict On
Option Explicit On

Imports PowerPoint = Microsoft.Office.Interop.PowerPoint

''' <summary>
''' Helpers that turn Office and PowerPoint enum values into readable text. Every function
''' returns "Name (number)". When no member matches, it returns "Unknown (number)" instead of
''' throwing, so unexpected or newer values still show their number. None of them change or keep
''' any state.
''' </summary>
Module basOfficeTypes
    ''' <summary>
    ''' Returns the member name followed by the numeric value in brackets, for example "msoTrue
    ''' (-1)". The &amp; operator turns the enum into its underlying number, not its name.
    ''' msoCTrue and msoTrue are different members, so each gets its own check. Any value not
    ''' listed gives "Unknown" with the number still shown. CStr is needed because IIf returns
    ''' Object and Option Strict On rejects the implicit narrowing.
    ''' </summary>
    Public Function MsoTriState2String(ByVal Value_in As Microsoft.Office.Core.MsoTriState) As String
        ' The five IIf calls nest so that each false branch is the next IIf, with "Unknown" as the
        ' last false branch, so the first true comparison from the top picks the name. CStr wraps
        ' only that chain, and its text is then joined to " (", the number and ")". Value_in is a
        ' value type and can never be Nothing: passing Nothing gives the zero member, msoFalse, so
        ' the result is "msoFalse (0)". The six parentheses after "Unknown" are five for the IIf
        ' calls and one for CStr. The outer brackets after Return let the expression run over
        ' several lines without continuation characters.
        Return (
            CStr(IIf(Value_in = Microsoft.Office.Core.MsoTriState.msoCTrue, "msoCTrue",
            IIf(Value_in = Microsoft.Office.Core.MsoTriState.msoFalse, "msoFalse",
            IIf(Value_in = Microsoft.Office.Core.MsoTriState.msoTriStateMixed, "msoTriStateMixed",
            IIf(Value_in = Microsoft.Office.Core.MsoTriState.msoTriStateToggle, "msoTriStateToggle",
            IIf(Value_in = Microsoft.Office.Core.MsoTriState.msoTrue, "msoTrue",
            "Unknown")))))) & " (" & Value_in & ")"
        )
    End Function
    ''' <summary>
    ''' Only an exact 0 gives "Opaque" and only an exact 1 gives "Transparent". The comparison
    ''' is on a Single, so 0.9999 counts as semi-transparent. Everything else also falls into
    ''' "Semi-Transparent", including negatives, values above 1 and NaN. For example, 0.25 gives
    ''' "Semi-Transparent (0.25)". The number in brackets is formatted with the current culture,
    ''' so the decimal separator may be a comma.
    ''' </summary>
    Public Function MsoFillTransparency2String(ByVal Value_in As Single) As String
        ' The integer literals 0 and 1 widen to Single, so each test is an exact floating equality
        ' with no tolerance. Passing Nothing for a Single gives 0 and so "Opaque (0)". The inner
        ' IIf is evaluated before the outer one returns, but it only makes strings, so an input
        ' such as NaN cannot make the call fail. The number is written in the default Single
        ' format, which can switch to exponent form. For example, 1E-08 gives "Semi-Transparent
        ' (1E-08)", and 0.5 gives "Semi-Transparent (0.5)", or "(0,5)" under a comma culture. The
        ' three closing parentheses close two IIf calls and CStr.
        Return (
            CStr(IIf(Value_in = 0, "Opaque",
            IIf(Value_in = 1, "Transparent",
            "Semi-Transparent"))) & " (" & Value_in & ")"
        )
    End Function
    ''' <summary>
    ''' Maps a fill type to its member name and appends the numeric value. An unlisted fill type
    ''' gives "Unknown" with its number. All seven comparisons run on every call, because IIf
    ''' evaluates all of its arguments.
    ''' </summary>
    Public Function MsoFillType2String(ByVal Value_in As Microsoft.Office.Core.MsoFillType) As String
        ' Trace a solid fill. The first five comparisons are false and the sixth is true, so that
        ' IIf returns "msoFillSolid" as a boxed Object. Every outer IIf then hands it through its
        ' false branch unchanged. CStr unboxes it, and the result reads "msoFillSolid (n)", where
        ' n is that member's value. The eight closing parentheses are seven for the IIf calls and
        ' one for CStr. To add a fill type, insert one IIf line anywhere in the chain and one more
        ' parenthesis. Because the lines test exact values, reordering them changes nothing unless
        ' two members share a number.
        Return (
            CStr(IIf(Value_in = Microsoft.Office.Core.MsoFillType.msoFillBackground, "msoFillBackground",
            IIf(Value_in = Microsoft.Office.Core.MsoFillType.msoFillGradient, "msoFillGradient",
            IIf(Value_in = Microsoft.Office.Core.MsoFillType.msoFillMixed, "msoFillMixed",
            IIf(Value_in = Microsoft.Office.Core.MsoFillType.msoFillPatterned, "msoFillPatterned",
            IIf(Value_in = Microsoft.Office.Core.MsoFillType.msoFillPicture, "msoFillPicture",
            IIf(Value_in = Microsoft.Office.Core.MsoFillType.msoFillSolid, "msoFillSolid",
            IIf(Value_in = Microsoft.Office.Core.MsoFillType.msoFillTextured, "msoFillTextured",
            "Unknown")))))))) & " (" & Value_in & ")"
        )
    End Function
    ''' <summary>
    ''' Maps a colour type to its member name. Only the three members checked here get a name.
    ''' Any other value gives "Unknown" with its number in brackets.
    ''' </summary>
    Public Function MsoColorType2String(ByVal Value_in As Microsoft.Office.Core.MsoColorType) As String
        ' Four closing parentheses follow "Unknown": three for the IIf calls and one for CStr.
        ' Take an integer n that equals none of the three members, cast to MsoColorType. All three
        ' comparisons are false, the innermost IIf yields "Unknown", and the result is "Unknown
        ' (n)". A value that does match is named even when it is the mixed marker, because
        ' msoColorTypeMixed is one of the checks and not a fallback. The result is only text for
        ' display. Nothing here reads or sets a colour, so calling it has no effect on the shape
        ' the value came from.
        Return (
            CStr(IIf(Value_in = Microsoft.Office.Core.MsoColorType.msoColorTypeMixed, "msoColorTypeMixed",
            IIf(Value_in = Microsoft.Office.Core.MsoColorType.msoColorTypeRGB, "msoColorTypeRGB",
            IIf(Value_in = Microsoft.Office.Core.MsoColorType.msoColorTypeScheme, "msoColorTypeScheme",
            "Unknown")))) & " (" & Value_in & ")"
        )
    End Function
    ''' <summary>
    ''' Maps a colour scheme index to its member name. The "Unknown" default sits inside the
    ''' innermost IIf, so the closing parentheses follow on the next line. Their count must
    ''' still match the ten IIf calls.
    ''' </summary>
    Public Function PpColorScheme2String(ByVal Value_in As PowerPoint.PpColorSchemeIndex) As String
        ' The ten parentheses on the first closing line belong to the ten IIf calls. The lone
        ' parenthesis on the next line closes CStr, and only after it does the " (" and number
        ' part join on. Moving that lone parenthesis past the & would hand CStr a mixed expression
        ' and change how the text is built. ppNotSchemeColor and ppSchemeColorMixed are ordinary
        ' checks here, so those special values get their own names rather than "Unknown". For
        ' example, ppAccent1 matches on the first comparison and gives "ppAccent1 (n)". Every
        ' later comparison still runs and is ignored.
        Return (
            CStr(IIf(Value_in = PowerPoint.PpColorSchemeIndex.ppAccent1, "ppAccent1",
            IIf(Value_in = PowerPoint.PpColorSchemeIndex.ppAccent2, "ppAccent2",
            IIf(Value_in = PowerPoint.PpColorSchemeIndex.ppAccent3, "ppAccent3",
            IIf(Value_in = PowerPoint.PpColorSchemeIndex.ppBackground, "ppBackground",
            IIf(Value_in = PowerPoint.PpColorSchemeIndex.ppFill, "ppFill",
            IIf(Value_in = PowerPoint.PpColorSchemeIndex.ppForeground, "ppForeground",
            IIf(Value_in = PowerPoint.PpColorSchemeIndex.ppNotSchemeColor, "ppNotSchemeColor",
            IIf(Value_in = PowerPoint.PpColorSchemeIndex.ppSchemeColorMixed, "ppSchemeColorMixed",
            IIf(Value_in = PowerPoint.PpColorSchemeIndex.ppShadow, "ppShadow",
            IIf(Value_in = PowerPoint.PpColorSchemeIndex.ppTitle, "ppTitle", "Unknown"
            ))))))))))
            ) & " (" & Value_in & ")"
        )
    End Function
    ''' <summary>
    ''' Each IIf is an ordinary function call, so all of its arguments are evaluated before it
    ''' returns, including the nested IIf calls. Every call therefore runs the whole chain of
    ''' comparisons, well over a hundred here, whatever the input. The first comparison that
    ''' matches decides the name. If two members share a numeric value, the one listed earlier
    ''' wins. Each added member needs one more closing parenthesis in the block at the end, or
    ''' the expression will not compile.
    ''' </summary>
    Public Function MsoAutoShapeType2String(ByVal Value_in As Microsoft.Office.Core.MsoAutoShapeType) As String
        ' The closing block has nine parentheses on its first row and thirteen rows of ten, one
        ' for each IIf. The grouping is only visual, so a new member may take its extra
        ' parenthesis on any row. The lone parenthesis after that block closes CStr. The trailing
        ' & carries the expression onto the next line, where the bracketed number is added.
        ' Special values such as msoShapeMixed and msoShapeNotPrimitive are ordinary checks, so
        ' they come back named. For example, msoShapeOval fails every earlier comparison and
        ' matches its own. The rest are still evaluated, and the result is "msoShapeOval (n)".
        Return (
        CStr(IIf(Value_in = Microsoft.Office.Core.MsoAutoShapeType.msoShape16pointStar, "msoShape16pointStar",
            IIf(Value_in = Microsoft.Office.Core.MsoAutoShapeType.msoShape24pointStar, "msoShape24pointStar",
            IIf(Value_in = Microsoft.Office.Core.MsoAutoShapeType.msoShape32pointStar, "msoShape32pointStar",
            IIf(Value_in = Microsoft.Office.Core.MsoAutoShapeType.msoShape4pointStar, "msoShape4pointStar",
            IIf(Value_in = Microsoft.Office.Core.MsoAutoShapeType.msoShape5pointStar, "msoShape5pointStar",
            IIf(Value_in = Microsoft.Office.Core.MsoAutoShapeType.msoShape8pointStar, "msoShape8pointStar",
            IIf(Value_in = Microsoft.Office.Core.MsoAutoShapeType.msoShapeActionButtonBackorPrevious, "msoShapeActionButtonBackorPrevious",
            IIf(Value_in = Microsoft.Office.Core.MsoAutoShapeType.msoShapeActionButtonBeginning, "msoShapeActionButtonBeginning",
            IIf(Value_in = Microsoft.Office.Core.MsoAutoShapeType.msoShapeActionButtonCustom, "msoShapeActionButtonCustom",
            IIf(Value_in = Microsoft.Office.Core.MsoAutoShapeType.msoShapeActionButtonDocument, "msoShapeActionButtonDocument",
            IIf(Value_in = Microsoft.Office.Core.MsoAutoShapeType.msoShapeActionButtonEnd, "msoShapeActionButtonEnd",
            IIf(Value_in = Microsoft.Office.Core.MsoAutoShapeType.msoShapeActionButtonForwardorNext, "msoShapeActionButtonForwardorNext",
            IIf(Value_in = Microsoft.Office.Core.MsoAutoShapeType.msoShapeActionButtonHelp, "msoShapeActionButtonHelp",
            IIf(Value_in = Microsoft.Office.Core.MsoAutoShapeType.msoShapeActionButtonHome, "msoShapeActionButtonHome",
            IIf(Value_in = Microsoft.Office.Core.MsoAutoShapeType.msoShapeActionButtonInformation, "msoShapeActionButtonInformation",
            IIf(Value_in = Microsoft.Office.Core.MsoAutoShapeType.msoShapeActionButtonMovie, "msoShapeActionButtonMovie",
            IIf(Value_in = Microsoft.Office.Core.MsoAutoShapeType.msoShapeActionButtonReturn, "msoShapeActionButtonReturn",
            IIf(Value_in = Microsoft.Office.Core.MsoAutoShapeType.msoShapeActionButtonSound, "msoShapeActionButtonSound",
            IIf(Value_in = Microsoft.Office.Core.MsoAutoShapeType.msoShapeArc, "msoShapeArc",
            IIf(Value_in = Microsoft.Office.Core.MsoAutoShapeType.msoShapeBalloon, "msoShapeBalloon",
            IIf(Value_in = Microsoft.Office.Core.MsoAutoShapeType.msoShapeBentArrow, "msoShapeBentArrow",
            IIf(Value_in = Microsoft.Office.Core.MsoAutoShapeType.msoShapeBentUpArrow, "msoShapeBentUpArrow",
            IIf(Value_in = Microsoft.Office.Core.MsoAutoShapeType.msoShapeBevel, "msoShapeBevel",
            IIf(Value_in = Microsoft.Office.Core.MsoAutoShapeType.msoShapeBlockArc, "msoShapeBlockArc",
            IIf(Value_in = Microsoft.Office.Core.MsoAutoShapeType.msoShapeCan, "msoShapeCan",
            IIf(Value_in = Microsoft.Office.Core.MsoAutoShapeType.msoShapeChevron, "msoShapeChevron",
            IIf(Value_in = Microsoft.Office.Core.MsoAutoShapeType.msoShapeCircularArrow, "msoShapeCircularArrow",
            IIf(Value_in = Microsoft.Office.Core.MsoAutoShapeType.msoShapeCloudCallout, "msoShapeCloudCallout",
            IIf(Value_in = Microsoft.Office.Core.MsoAutoShapeType.msoShapeCross, "msoShapeCross",
            IIf(Value_in = Microsoft.Office.Core.MsoAutoShapeType.msoShapeCube, "msoShapeCube",
            IIf(Value_in = Microsoft.Office.Core.MsoAutoShapeType.msoShapeCurvedDownArrow, "msoShapeCurvedDownArrow",
            IIf(Value_in = Microsoft.Office.Core.MsoAutoShapeType.msoShapeCurvedDownRibbon, "msoShapeCurvedDownRibbon",
            IIf(Value_in = Microsoft.Office.Core.MsoAutoShapeType.msoShapeCurvedLeftArrow, "msoShapeCurvedLeftArrow",
            IIf(Value_in = Microsoft.Office.Core.MsoAutoShapeType.msoShapeCurvedRightArrow, "msoShapeCurvedRightArrow",
            IIf(Value_in = Microsoft.Office.Core.MsoAutoShapeType.msoShapeCurvedUpArrow, "msoShapeCurvedUpArrow",
            IIf(Value_in = Microsoft.Office.Core.MsoAutoShapeType.msoShapeCurvedUpRibbon, "msoShapeCurvedUpRibbon",
            IIf(Value_in = Microsoft.Office.Core.MsoAutoShapeType.msoShapeDiamond, "msoShapeDiamond",
            IIf(Value_in = Microsoft.Office.Core.MsoAutoShapeType.msoShapeDonut, "msoShapeDonut",
            IIf(Value_in = Microsoft.Office.Core.MsoAutoShapeType.msoShapeDoubleBrace, "msoShapeDoubleBrace",
            IIf(Value_in = Microsoft.Office.Core.MsoAutoShapeType.msoShapeDoubleBracket, "msoShapeDoubleBracket",
            IIf(Value_in = Microsoft.Office.Core.MsoAutoShapeType.msoShapeDoubleWave, "msoShapeDoubleWave",
            IIf(Value_in = Microsoft.Office.Core.MsoAutoShapeType.msoShapeDownArrow, "msoShapeDownArrow",
            IIf(Value_in = Microsoft.Office.Core.MsoAutoShapeType.msoShapeDownArrowCallout, "msoShapeDownArrowCallout",
            IIf(Value_in = Microsoft.Office.Core.MsoAutoShapeType.msoShapeDownRibbon, "msoShapeDownRibbon",
            IIf(Value_in = Microsoft.Office.Core.MsoAutoShapeType.msoShapeExplosion1, "msoShapeExplosion1",
            IIf(Value_in = Microsoft.Office.Core.MsoAutoShapeType.msoShapeExplosion2, "msoShapeExplosion2",
            IIf(Value_in = Microsoft.Office.Core.MsoAutoShapeType.msoShapeFlowchartAlternateProcess, "msoShapeFlowchartAlternateProcess",
            IIf(Value_in = Microsoft.Office.Core.MsoAutoShapeType.msoShapeFlowchartCard, "msoShapeFlowchartCard",
            IIf(Value_in = Microsoft.Office.Core.MsoAutoShapeType.msoShapeFlowchartCollate, "msoShapeFlowchartCollate",
            IIf(Value_in = Microsoft.Office.Core.MsoAutoShapeType.msoShapeFlowchartConnector, "msoShapeFlowchartConnector",
            IIf(Value_in = Microsoft.Office.Core.MsoAutoShapeType.msoShapeFlowchartData, "msoShapeFlowchartData",
            IIf(Value_in = Microsoft.Office.Core.MsoAutoShapeType.msoShapeFlowchartDecision, "msoShapeFlowchartDecision",
            IIf(Value_in = Microsoft.Office.Core.MsoAutoShapeType.msoShapeFlowchartDelay, "msoShapeFlowchartDelay",
            IIf(Value_in = Microsoft.Office.Core.MsoAutoShapeType.msoShapeFlowchartDirectAccessStorage, "msoShapeFlowchartDirectAccessStorage",
            IIf(Value_in = Microsoft.Office.Core.MsoAutoShapeType.msoShapeFlowchartDisplay, "msoShapeFlowchartDisplay",
            IIf(Value_in = Microsoft.Office.Core.MsoAutoShapeType.msoShapeFlowchartDocument, "msoShapeFlowchartDocument",
            IIf(Value_in = Microsoft.Office.Core.MsoAutoShapeType.msoShapeFlowchartExtract, "msoShapeFlowchartExtract",
            IIf(Value_in = Microsoft.Office.Core.MsoAutoShapeType.msoShapeFlowchartInternalStorage, "msoShapeFlowchartInternalStorage",
            IIf(Value_in = Microsoft.Office.Core.MsoAutoShapeType.msoShapeFlowchartMagneticDisk, "msoShapeFlowchartMagneticDisk",
            IIf(Value_in = Microsoft.Office.Core.MsoAutoShapeType.msoShapeFlowchartManualInput, "msoShapeFlowchartManualInput",
            IIf(Value_in = Microsoft.Office.Core.MsoAutoShapeType.msoShapeFlowchartManualOperation, "msoShapeFlowchartManualOperation",
            IIf(Value_in = Microsoft.Office.Core.MsoAutoShapeType.msoShapeFlowchartMerge, "msoShapeFlowchartMerge",
            IIf(Value_in = Microsoft.Office.Core.MsoAutoShapeType.msoShapeFlowchartMultidocument, "msoShapeFlowchartMultidocument",
            IIf(Value_in = Microsoft.Office.Core.MsoAutoShapeType.msoShapeFlowchartOffpageConnector, "msoShapeFlowchartOffpageConnector",
            IIf(Value_in = Microsoft.Office.Core.MsoAutoShapeType.msoShapeFlowchartOr, "msoShapeFlowchartOr",
            IIf(Value_in = Microsoft.Office.Core.MsoAutoShapeType.msoShapeFlowchartPredefinedProcess, "msoShapeFlowchartPredefinedProcess",
            IIf(Value_in = Microsoft.Office.Core.MsoAutoShapeType.msoShapeFlowchartPreparation, "msoShapeFlowchartPreparation",
            IIf(Value_in = Microsoft.Office.Core.MsoAutoShapeType.msoShapeFlowchartProcess, "msoShapeFlowchartProcess",
            IIf(Value_in = Microsoft.Office.Core.MsoAutoShapeType.msoShapeFlowchartPunchedTape, "msoShapeFlowchartPunchedTape",
            IIf(Value_in = Microsoft.Office.Core.MsoAutoShapeType.msoShapeFlowchartSequentialAccessStorage, "msoShapeFlowchartSequentialAccessStorage",
            IIf(Value_in = Microsoft.Office.Core.MsoAutoShapeType.msoShapeFlowchartSort, "msoShapeFlowchartSort",
            IIf(Value_in = Microsoft.Office.Core.MsoAutoShapeType.msoShapeFlowchartStoredData, "msoShapeFlowchartStoredData",
            IIf(Value_in = Microsoft.Office.Core.MsoAutoShapeType.msoShapeFlowchartSummingJunction, "msoShapeFlowchartSummingJunction",
            IIf(Value_in = Microsoft.Office.Core.MsoAutoShapeType.msoShapeFlowchartTerminator, "msoShapeFlowchartTerminator",
            IIf(Value_in = Microsoft.Office.Core.MsoAutoShapeType.msoShapeFoldedCorner, "msoShapeFoldedCorner",
            IIf(Value_in = Microsoft.Office.Core.MsoAutoShapeType.msoShapeHeart, "msoShapeHeart",
            IIf(Value_in = Microsoft.Office.Core.MsoAutoShapeType.msoShapeHexagon, "msoShapeHexagon",
            IIf(Value_in = Microsoft.Office.Core.MsoAutoShapeType.msoShapeHorizontalScroll, "msoShapeHorizontalScroll",
            IIf(Value_in = Microsoft.Office.Core.MsoAutoShapeType.msoShapeIsoscelesTriangle, "msoShapeIsoscelesTriangle",
            IIf(Value_in = Microsoft.Office.Core.MsoAutoShapeType.msoShapeLeftArrow, "msoShapeLeftArrow",
            IIf(Value_in = Microsoft.Office.Core.MsoAutoShapeType.msoShapeLeftArrowCallout, "msoShapeLeftArrowCallout",
            IIf(Value_in = Microsoft.Office.Core.MsoAutoShapeType.msoShapeLeftBrace, "msoShapeLeftBrace",
            IIf(Value_in = Microsoft.Office.Core.MsoAutoShapeType.msoShapeLeftBracket, "msoShapeLeftBracket",
            IIf(Value_in = Microsoft.Office.Core.MsoAutoShapeType.msoShapeLeftRightArrow, "msoShapeLeftRightArrow",
            IIf(Value_in = Microsoft.Office.Core.MsoAutoShapeType.msoShapeLeftRightArrowCallout, "msoShapeLeftRightArrowCallout",
            IIf(Value_in = Microsoft.Office.Core.MsoAutoShapeType.msoShapeLeftRightUpArrow, "msoShapeLeftRightUpArrow",
            IIf(Value_in = Microsoft.Office.Core.MsoAutoShapeType.msoShapeLeftUpArrow, "msoShapeLeftUpArrow",
            IIf(Value_in = Microsoft.Office.Core.MsoAutoShapeType.msoShapeLightningBolt, "msoShapeLightningBolt",
            IIf(Value_in = Microsoft.Office.Core.MsoAutoShapeType.msoShapeLineCallout1, "msoShapeLineCallout1",
            IIf(Value_in = Microsoft.Office.Core.MsoAutoShapeType.msoShapeLineCallout1AccentBar, "msoShapeLineCallout1AccentBar",
            IIf(Value_in = Microsoft.Office.Core.MsoAutoShapeType.msoShapeLineCallout1BorderandAccentBar, "msoShapeLineCallout1BorderandAccentBar",
            IIf(Value_in = Microsoft.Office.Core.MsoAutoShapeType.msoShapeLineCallout1NoBorder, "msoShapeLineCallout1NoBorder",
            IIf(Value_in = Microsoft.Office.Core.MsoAutoShapeType.msoShapeLineCallout2, "msoShapeLineCallout2",
            IIf(Value_in = Microsoft.Office.Core.MsoAutoShapeType.msoShapeLineCallout2AccentBar, "msoShapeLineCallout2AccentBar",
            IIf(Value_in = Microsoft.Office.Core.MsoAutoShapeType.msoShapeLineCallout2BorderandAccentBar, "msoShapeLineCallout2BorderandAccentBar",
            IIf(Value_in = Microsoft.Office.Core.MsoAutoShapeType.msoShapeLineCallout2NoBorder, "msoShapeLineCallout2NoBorder",
            IIf(Value_in = Microsoft.Office.Core.MsoAutoShapeType.msoShapeLineCallout3, "msoShapeLineCallout3",
            IIf(Value_in = Microsoft.Office.Core.MsoAutoShapeType.msoShapeLineCallout3AccentBar, "msoShapeLineCallout3AccentBar",
            IIf(Value_in = Microsoft.Office.Core.MsoAutoShapeType.msoShapeLineCallout3BorderandAccentBar, "msoShapeLineCallout3BorderandAccentBar",
            IIf(Value_in = Microsoft.Office.Core.MsoAutoShapeType.msoShapeLineCallout3NoBorder, "msoShapeLineCallout3NoBorder",
            IIf(Value_in = Microsoft.Office.Core.MsoAutoShapeType.msoShapeLineCallout4, "msoShapeLineCallout4",
            IIf(Value_in = Microsoft.Office.Core.MsoAutoShapeType.msoShapeLineCallout4AccentBar, "msoShapeLineCallout4AccentBar",
            IIf(Value_in = Microsoft.Office.Core.MsoAutoShapeType.msoShapeLineCallout4BorderandAccentBar, "msoShapeLineCallout4BorderandAccentBar",
            IIf(Value_in = Microsoft.Office.Core.MsoAutoShapeType.msoShapeLineCallout4NoBorder, "msoShapeLineCallout4NoBorder",
            IIf(Value_in = Microsoft.Office.Core.MsoAutoShapeType.msoShapeMixed, "msoShapeMixed",
            IIf(Value_in = Microsoft.Office.Core.MsoAutoShapeType.msoShapeMoon, "msoShapeMoon",
            IIf(Value_in = Microsoft.Office.Core.MsoAutoShapeType.msoShapeNoSymbol, "msoShapeNoSymbol",
            IIf(Value_in = Microsoft.Office.Core.MsoAutoShapeType.msoShapeNotchedRightArrow, "msoShapeNotchedRightArrow",
            IIf(Value_in = Microsoft.Office.Core.MsoAutoShapeType.msoShapeNotPrimitive, "msoShapeNotPrimitive",
            IIf(Value_in = Microsoft.Office.Core.MsoAutoShapeType.msoShapeOctagon, "msoShapeOctagon",
            IIf(Value_in = Microsoft.Office.Core.MsoAutoShapeType.msoShapeOval, "msoShapeOval",
            IIf(Value_in = Microsoft.Office.Core.MsoAutoShapeType.msoShapeOvalCallout, "msoShapeOvalCallout",
            IIf(Value_in = Microsoft.Office.Core.MsoAutoShapeType.msoShapeParallelogram, "msoShapeParallelogram",
            IIf(Value_in = Microsoft.Office.Core.MsoAutoShapeType.msoShapePentagon, "msoShapePentagon",
            IIf(Value_in = Microsoft.Office.Core.MsoAutoShapeType.msoShapePlaque, "msoShapePlaque",
            IIf(Value_in = Microsoft.Office.Core.MsoAutoShapeType.msoShapeQuadArrow, "msoShapeQuadArrow",
            IIf(Value_in = Microsoft.Office.Core.MsoAutoShapeType.msoShapeQuadArrowCallout, "msoShapeQuadArrowCallout",
            IIf(Value_in = Microsoft.Office.Core.MsoAutoShapeType.msoShapeRectangle, "msoShapeRectangle",
            IIf(Value_in = Microsoft.Office.Core.MsoAutoShapeType.msoShapeRectangularCallout, "msoShapeRectangularCallout",
            IIf(Value_in = Microsoft.Office.Core.MsoAutoShapeType.msoShapeRegularPentagon, "msoShapeRegularPentagon",
            IIf(Value_in = Microsoft.Office.Core.MsoAutoShapeType.msoShapeRightArrow, "msoShapeRightArrow",
            IIf(Value_in = Microsoft.Office.Core.MsoAutoShapeType.msoShapeRightArrowCallout, "msoShapeRightArrowCallout",
            IIf(Value_in = Microsoft.Office.Core.MsoAutoShapeType.msoShapeRightBrace, "msoShapeRightBrace",
            IIf(Value_in = Microsoft.Office.Core.MsoAutoShapeType.msoShapeRightBracket, "msoShapeRightBracket",
            IIf(Value_in = Microsoft.Office.Core.MsoAutoShapeType.msoShapeRightTriangle, "msoShapeRightTriangle",
            IIf(Value_in = Microsoft.Office.Core.MsoAutoShapeType.msoShapeRoundedRectangle, "msoShapeRoundedRectangle",
            IIf(Value_in = Microsoft.Office.Core.MsoAutoShapeType.msoShapeRoundedRectangularCallout, "msoShapeRoundedRectangularCallout",
            IIf(Value_in = Microsoft.Office.Core.MsoAutoShapeType.msoShapeSmileyFace, "msoShapeSmileyFace",
            IIf(Value_in = Microsoft.Office.Core.MsoAutoShapeType.msoShapeStripedRightArrow, "msoShapeStripedRightArrow",
            IIf(Value_in = Microsoft.Office.Core.MsoAutoShapeType.msoShapeSun, "msoShapeSun",
            IIf(Value_in = Microsoft.Office.Core.MsoAutoShapeType.msoShapeTrapezoid, "msoShapeTrapezoid",
            IIf(Value_in = Microsoft.Office.Core.MsoAutoShapeType.msoShapeUpArrow, "msoShapeUpArrow",
            IIf(Value_in = Microsoft.Office.Core.MsoAutoShapeType.msoShapeUpArrowCallout, "msoShapeUpArrowCallout",
            IIf(Value_in = Microsoft.Office.Core.MsoAutoShapeType.msoShapeUpDownArrow, "msoShapeUpDownArrow",
            IIf(Value_in = Microsoft.Office.Core.MsoAutoShapeType.msoShapeUpDownArrowCallout, "msoShapeUpDownArrowCallout",
            IIf(Value_in = Microsoft.Office.Core.MsoAutoShapeType.msoShapeUpRibbon, "msoShapeUpRibbon",
            IIf(Value_in = Microsoft.Office.Core.MsoAutoShapeType.msoShapeUTurnArrow, "msoShapeUTurnArrow",
            IIf(Value_in = Microsoft.Office.Core.MsoAutoShapeType.msoShapeVerticalScroll, "msoShapeVerticalScroll",
            IIf(Value_in = Microsoft.Office.Core.MsoAutoShapeType.msoShapeWave, "msoShapeWave",
            "Unknown"
            )))))))))
            ))))))))))
            ))))))))))
            ))))))))))
            ))))))))))
            ))))))))))
            ))))))))))
            ))))))))))
            ))))))))))
            ))))))))))
            ))))))))))
            ))))))))))
            ))))))))))
            ))))))))))
            ) &
         " (" & Value_in & ")"
        )
    End Function
    ''' <summary>
    ''' Eleven IIf calls, closed by the ten plus one parentheses below. An unlisted mode gives
    ''' "Unknown" with its number. Order only matters if two members share a value, and then the
    ''' earlier check wins.
    ''' </summary>
    Public Function MsoBlackWhiteMode2String(ByVal Value_in As Microsoft.Office.Core.MsoBlackWhiteMode) As String
        ' After "Unknown" there are twelve closing parentheses: a row of ten and then two. The
        ' first eleven close the eleven IIf calls, and the last one on the second row closes CStr,
        ' so the number is appended outside the conversion. msoBlackWhiteMixed is checked like any
        ' other member, so the mixed marker is named rather than reported as unknown. For example,
        ' msoBlackWhiteGrayScale fails the five comparisons above it and matches on the sixth,
        ' giving "msoBlackWhiteGrayScale (n)". An integer cast to the enum that equals none of the
        ' eleven members gives "Unknown" with that integer.
        Return (
            CStr(IIf(Value_in = Microsoft.Office.Core.MsoBlackWhiteMode.msoBlackWhiteAutomatic, "msoBlackWhiteAutomatic",
            IIf(Value_in = Microsoft.Office.Core.MsoBlackWhiteMode.msoBlackWhiteBlack, "msoBlackWhiteBlack",
            IIf(Value_in = Microsoft.Office.Core.MsoBlackWhiteMode.msoBlackWhiteBlackTextAndLine, "msoBlackWhiteBlackTextAndLine",
            IIf(Value_in = Microsoft.Office.Core.MsoBlackWhiteMode.msoBlackWhiteDontShow, "msoBlackWhiteDontShow",
            IIf(Value_in = Microsoft.Office.Core.MsoBlackWhiteMode.msoBlackWhiteGrayOutline, "msoBlackWhiteGrayOutline",
            IIf(Value_in = Microsoft.Office.Core.MsoBlackWhiteMode.msoBlackWhiteGrayScale, "msoBlackWhiteGrayScale",
            IIf(Value_in = Microsoft.Office.Core.MsoBlackWhiteMode.msoBlackWhiteHighContrast, "msoBlackWhiteHighContrast",
            IIf(Value_in = Microsoft.Office.Core.MsoBlackWhiteMode.msoBlackWhiteInverseGrayScale, "msoBlackWhiteInverseGrayScale",
            IIf(Value_in = Microsoft.Office.Core.MsoBlackWhiteMode.msoBlackWhiteLightGrayScale, "msoBlackWhiteLightGrayScale",
            IIf(Value_in = Microsoft.Office.Core.MsoBlackWhiteMode.msoBlackWhiteMixed, "msoBlackWhiteMixed",
            IIf(Value_in = Microsoft.Office.Core.MsoBlackWhiteMode.msoBlackWhiteWhite, "msoBlackWhiteWhite",
            "Unknown"
            ))))))))))
            )) & " (" & Value_in & ")"
        )
    End Function
    ''' <summary>
    ''' Covers the MsoShapeType members listed below. A shape type without a check here is
    ''' reported as "Unknown" with its number. The closing parentheses at the end must match the
    ''' twenty IIf calls.
    ''' </summary>
    Public Function MsoShapeType2String(ByVal Value_in As Microsoft.Office.Core.MsoShapeType) As String
        ' The two rows of ten parentheses close the twenty IIf calls, and the lone parenthesis on
        ' the following line closes CStr. msoShapeTypeMixed is an ordinary check, so the mixed
        ' marker returns a name. For example, a group shape's type fails the seven comparisons
        ' before msoGroup and matches on the eighth, giving "msoGroup (n)". The later twelve
        ' comparisons still run. The lines are alphabetical, which keeps a new member easy to
        ' place but has no effect on the result, since each line tests one exact value. A member
        ' added to the chain needs one more parenthesis in the closing block.
        Return (
            CStr(IIf(Value_in = Microsoft.Office.Core.MsoShapeType.msoAutoShape, "msoAutoShape",
            IIf(Value_in = Microsoft.Office.Core.MsoShapeType.msoCallout, "msoCallout",
            IIf(Value_in = Microsoft.Office.Core.MsoShapeType.msoChart, "msoChart",
            IIf(Value_in = Microsoft.Office.Core.MsoShapeType.msoComment, "msoComment",
            IIf(Value_in = Microsoft.Office.Core.MsoShapeType.msoEmbeddedOLEObject, "msoEmbeddedOLEObject",
            IIf(Value_in = Microsoft.Office.Core.MsoShapeType.msoFormControl, "msoFormControl",
            IIf(Value_in = Microsoft.Office.Core.MsoShapeType.msoFreeform, "msoFreeform",
            IIf(Value_in = Microsoft.Office.Core.MsoShapeType.msoGroup, "msoGroup",
            IIf(Value_in = Microsoft.Office.Core.MsoShapeType.msoLine, "msoLine",
            IIf(Value_in = Microsoft.Office.Core.MsoShapeType.msoLinkedOLEObject, "msoLinkedOLEObject",
            IIf(Value_in = Microsoft.Office.Core.MsoShapeType.msoLinkedPicture, "msoLinkedPicture",
            IIf(Value_in = Microsoft.Office.Core.MsoShapeType.msoMedia, "msoMedia",
            IIf(Value_in = Microsoft.Office.Core.MsoShapeType.msoOLEControlObject, "msoOLEControlObject",
            IIf(Value_in = Microsoft.Office.Core.MsoShapeType.msoPicture, "msoPicture",
            IIf(Value_in = Microsoft.Office.Core.MsoShapeType.msoPlaceholder, "msoPlaceholder",
            IIf(Value_in = Microsoft.Office.Core.MsoShapeType.msoScriptAnchor, "msoScriptAnchor",
            IIf(Value_in = Microsoft.Office.Core.MsoShapeType.msoShapeTypeMixed, "msoShapeTypeMixed",
            IIf(Value_in = Microsoft.Office.Core.MsoShapeType.msoTable, "msoTable",
            IIf(Value_in = Microsoft.Office.Core.MsoShapeType.msoTextBox, "msoTextBox",
            IIf(Value_in = Microsoft.Office.Core.MsoShapeType.msoTextEffect, "msoTextEffect",
            "Unknown"
            ))))))))))
            ))))))))))
            ) & " (" & Value_in & ")"
        )
    End Function
    ''' <summary>
    ''' Seventeen IIf calls, closed by the ten plus seven parentheses below. Keep that count in
    ''' step when adding a placeholder type. An unlisted placeholder type gives "Unknown" with
    ''' its number.
    ''' </summary>
    Public Function PpPlaceholderType2String(ByVal Value_in As PowerPoint.PpPlaceholderType) As String
        ' The rows of ten and seven parentheses close the seventeen IIf calls, and the lone
        ' parenthesis after them closes CStr before the number is appended. ppPlaceholderMixed is
        ' checked like the rest, so the mixed marker gets its name. For example, a title
        ' placeholder fails fourteen comparisons and matches on the fifteenth, giving
        ' "ppPlaceholderTitle (n)". The two comparisons after it are still evaluated. An integer
        ' cast to the enum that equals none of the seventeen members gives "Unknown (n)". Nothing
        ' about the placeholder itself is read here, only the enum value passed in.
        Return (
            CStr(IIf(Value_in = PowerPoint.PpPlaceholderType.ppPlaceholderBitmap, "ppPlaceholderBitmap",
            IIf(Value_in = PowerPoint.PpPlaceholderType.ppPlaceholderBody, "ppPlaceholderBody",
            IIf(Value_in = PowerPoint.PpPlaceholderType.ppPlaceholderCenterTitle, "ppPlaceholderCenterTitle",
            IIf(Value_in = PowerPoint.PpPlaceholderType.ppPlaceholderChart, "ppPlaceholderChart",
            IIf(Value_in = PowerPoint.PpPlaceholderType.ppPlaceholderDate, "ppPlaceholderDate",
            IIf(Value_in = PowerPoint.PpPlaceholderType.ppPlaceholderFooter, "ppPlaceholderFooter",
            IIf(Value_in = PowerPoint.PpPlaceholderType.ppPlaceholderHeader, "ppPlaceholderHeader",
            IIf(Value_in = PowerPoint.PpPlaceholderType.ppPlaceholderMediaClip, "ppPlaceholderMediaClip",
            IIf(Value_in = PowerPoint.PpPlaceholderType.ppPlaceholderMixed, "ppPlaceholderMixed",
            IIf(Value_in = PowerPoint.PpPlaceholderType.ppPlaceholderObject, "ppPlaceholderObject",
            IIf(Value_in = PowerPoint.PpPlaceholderType.ppPlaceholderOrgChart, "ppPlaceholderOrgChart",
            IIf(Value_in = PowerPoint.PpPlaceholderType.ppPlaceholderSlideNumber, "ppPlaceholderSlideNumber",
            IIf(Value_in = PowerPoint.PpPlaceholderType.ppPlaceholderSubtitle, "ppPlaceholderSubtitle",
            IIf(Value_in = PowerPoint.PpPlaceholderType.ppPlaceholderTable, "ppPlaceholderTable",
            IIf(Value_in = PowerPoint.PpPlaceholderType.ppPlaceholderTitle, "ppPlaceholderTitle",
            IIf(Value_in = PowerPoint.PpPlaceholderType.ppPlaceholderVerticalBody, "ppPlaceholderVerticalBody",
            IIf(Value_in = PowerPoint.PpPlaceholderType.ppPlaceholderVerticalTitle, "ppPlaceholderVerticalTitle",
            "Unknown"
            ))))))))))
            )))))))
            ) & " (" & Value_in & ")"
        )
    End Function
    ''' <summary>
    ''' Maps a media type to its member name. Only the four members checked here get a name. Any
    ''' other value gives "Unknown" with its number in brackets.
    ''' </summary>
    Public Function PpMediaType2String(ByVal Value_in As PowerPoint.PpMediaType) As String
        ' All five closing parentheses sit on the last chain line: four for the IIf calls and one
        ' for CStr. The bracketed number is joined after them. ppMediaTypeMixed and
        ' ppMediaTypeOther are ordinary checks, so each returns its own name rather than
        ' "Unknown". For example, ppMediaTypeSound fails the first three comparisons and matches
        ' the fourth, giving "ppMediaTypeSound (n)". Only a value equal to none of the four
        ' reaches the "Unknown" branch. As in the other functions here, every comparison runs on
        ' each call, even after a match.
        Return (
            CStr(IIf(Value_in = PowerPoint.PpMediaType.ppMediaTypeMixed, "ppMediaTypeMixed",
            IIf(Value_in = PowerPoint.PpMediaType.ppMediaTypeMovie, "ppMediaTypeMovie",
            IIf(Value_in = PowerPoint.PpMediaType.ppMediaTypeOther, "ppMediaTypeOther",
            IIf(Value_in = PowerPoint.PpMediaType.ppMediaTypeSound, "ppMediaTypeSound",
            "Unknown"))))) & " (" & Value_in & ")"
        )
    End Function
    ''' <summary>
    ''' The closing parentheses are grouped in tens only for counting. Their total must equal
    ''' the number of IIf calls (twenty-nine), or the expression will not compile. A layout
    ''' value without a check here is reported as "Unknown" with its number.
    ''' </summary>
    Public Function PpSlideLayout2String(ByVal Value_in As PowerPoint.PpSlideLayout) As String
        ' The closing rows hold nine, ten and ten parentheses, one for each of the twenty-nine IIf
        ' calls. Note that the first row has nine, not ten. The lone parenthesis after them closes
        ' CStr. ppLayoutClipartAndText and ppLayoutClipArtAndVerticalText are distinct members
        ' whose names differ in the capital A. Each literal keeps the casing written here, so the
        ' output text mirrors that difference. ppLayoutMixed is an ordinary check and returns its
        ' name. For example, ppLayoutTitleOnly fails twenty-two comparisons and matches on the
        ' twenty-third, giving "ppLayoutTitleOnly (n)".
        Return (
            CStr(IIf(Value_in = PowerPoint.PpSlideLayout.ppLayoutBlank, "ppLayoutBlank",
            IIf(Value_in = PowerPoint.PpSlideLayout.ppLayoutChart, "ppLayoutChart",
            IIf(Value_in = PowerPoint.PpSlideLayout.ppLayoutChartAndText, "ppLayoutChartAndText",
            IIf(Value_in = PowerPoint.PpSlideLayout.ppLayoutClipartAndText, "ppLayoutClipartAndText",
            IIf(Value_in = PowerPoint.PpSlideLayout.ppLayoutClipArtAndVerticalText, "ppLayoutClipArtAndVerticalText",
            IIf(Value_in = PowerPoint.PpSlideLayout.ppLayoutFourObjects, "ppLayoutFourObjects",
            IIf(Value_in = PowerPoint.PpSlideLayout.ppLayoutLargeObject, "ppLayoutLargeObject",
            IIf(Value_in = PowerPoint.PpSlideLayout.ppLayoutMediaClipAndText, "ppLayoutMediaClipAndText",
            IIf(Value_in = PowerPoint.PpSlideLayout.ppLayoutMixed, "ppLayoutMixed",
            IIf(Value_in = PowerPoint.PpSlideLayout.ppLayoutObject, "ppLayoutObject",
            IIf(Value_in = PowerPoint.PpSlideLayout.ppLayoutObjectAndText, "ppLayoutObjectAndText",
            IIf(Value_in = PowerPoint.PpSlideLayout.ppLayoutObjectOverText, "ppLayoutObjectOverText",
            IIf(Value_in = PowerPoint.PpSlideLayout.ppLayoutOrgchart, "ppLayoutOrgchart",
            IIf(Value_in = PowerPoint.PpSlideLayout.ppLayoutTable, "ppLayoutTable",
            IIf(Value_in = PowerPoint.PpSlideLayout.ppLayoutText, "ppLayoutText",
            IIf(Value_in = PowerPoint.PpSlideLayout.ppLayoutTextAndChart, "ppLayoutTextAndChart",
            IIf(Value_in = PowerPoint.PpSlideLayout.ppLayoutTextAndClipart, "ppLayoutTextAndClipart",
            IIf(Value_in = PowerPoint.PpSlideLayout.ppLayoutTextAndMediaClip, "ppLayoutTextAndMediaClip",
            IIf(Value_in = PowerPoint.PpSlideLayout.ppLayoutTextAndObject, "ppLayoutTextAndObject",
            IIf(Value_in = PowerPoint.PpSlideLayout.ppLayoutTextAndTwoObjects, "ppLayoutTextAndTwoObjects",
            IIf(Value_in = PowerPoint.PpSlideLayout.ppLayoutTextOverObject, "ppLayoutTextOverObject",
            IIf(Value_in = PowerPoint.PpSlideLayout.ppLayoutTitle, "ppLayoutTitle",
            IIf(Value_in = PowerPoint.PpSlideLayout.ppLayoutTitleOnly, "ppLayoutTitleOnly",
            IIf(Value_in = PowerPoint.PpSlideLayout.ppLayoutTwoColumnText, "ppLayoutTwoColumnText",
            IIf(Value_in = PowerPoint.PpSlideLayout.ppLayoutTwoObjectsAndText, "ppLayoutTwoObjectsAndText",
            IIf(Value_in = PowerPoint.PpSlideLayout.ppLayoutTwoObjectsOverText, "ppLayoutTwoObjectsOverText",
            IIf(Value_in = PowerPoint.PpSlideLayout.ppLayoutVerticalText, "ppLayoutVerticalText",
            IIf(Value_in = PowerPoint.PpSlideLayout.ppLayoutVerticalTitleAndText, "ppLayoutVerticalTitleAndText",
            IIf(Value_in = PowerPoint.PpSlideLayout.ppLayoutVerticalTitleAndTextOverChart, "ppLayoutVerticalTitleAndTextOverChart",
            "Unknown"
            )))))))))
            ))))))))))
            ))))))))))
            ) & " (" & Value_in & ")"
        )
    End Function
End Module
