Public Module basInitialization
    ' This module contains global variables, enums, constants, and methods used to set the initial environment.

#Region "API Declarations"
    Public Const MAX_PATH As Integer = 256

    Public Declare Unicode Function GetSystemDirectory Lib "KERNEL32.DLL" Alias _
    "GetSystemDirectoryW" (ByVal Buffer As System.Text.StringBuilder, ByVal Size As Integer) As Long

    Public Declare Unicode Function GetWindowsDirectory Lib "KERNEL32.DLL" Alias _
    "GetWindowsDirectoryW" (ByVal Buffer As System.Text.StringBuilder, ByVal Size As Integer) As Long

    Public Declare Ansi Function GetPrivateProfileString Lib "kernel32" _
        Alias "GetPrivateProfileStringA" (ByVal lpApplicationName As String, _
        ByVal lpKeyName As String, ByVal lpDefault As String, _
        ByVal lpReturnedString As String, ByVal nSize As Integer, _
        ByVal lpFileName As String) As Integer

    Public Declare Ansi Function WritePrivateProfileString Lib "kernel32" _
        Alias "WritePrivateProfileStringA" (ByVal lpApplicationName As String, _
        ByVal lpKeyName As String, ByVal lpString As String, ByVal lpFileName As String) As Integer

    Public Declare Ansi Function GetWindowsDirectory Lib "kernel32" Alias "GetWindowsDirectoryA" (ByVal lpBuffer As String, ByVal nSize As Integer) As Integer

    Public Declare Ansi Function GetSystemDirectory Lib "kernel32" Alias "GetSystemDirectoryA" (ByVal lpBuffer As String, ByVal nSize As Integer) As Integer
#End Region


#Region "Constants"

    ' Color constants
    Public Const clrLtGray As Integer = &HC0C0C0
    Public Const clrLtYellow As Integer = &HC0FFFF
    Public Const clrMedYellow As Integer = &H80FFFF
    ''' <summary>
    ''' Colours use the OLE layout with red in the low byte, so &amp;H80 is dark red and
    ''' &amp;H800000 is dark blue.
    ''' </summary>
    Public Const clrDKRed As Integer = &H80
    Public Const clrDKGreen As Integer = &H8000
    Public Const clrDKBlue As Integer = &H800000
    Public Const clrMedBlue As Integer = &H808000
    Public Const clrLtBlue As Integer = &HFFC0C0
    ''' <summary>
    ''' Same as &amp;HFF00FF: full red and full blue.
    ''' </summary>
    Public Const c_Magenta As Integer = 16711935

    ' Parents constants for borders
    Public Const xlClrLtYellow As Short = 19
    Public Const xlClrMedBlue As Short = 5
    Public Const xlClrDkBlue As Short = 55

    ' SendKeys Constants
    Public Const fmShiftMask As Short = 1
    Public Const fmCtrlMask As Short = 2
    Public Const fmAltMask As Short = 4

    ' Our system constants
    Public Const clrTransparentMask As Integer = 13382451

    ' Standard transparent color for images
    Public Const clrStandardTransparentColor As Integer = 16777215

    ' Help topics
    Public Const PowerPress_Step1 As Integer = 1
    Public Const PowerPress_Step2 As Integer = 2
    Public Const PowerPress_Opt_General As Integer = 3
    Public Const PowerPress_Opt_Custom As Integer = 4
    Public Const Tips_Getting_Started As Integer = 5
    Public Const Frequently_Asked_Questions As Integer = 6
#End Region


#Region "General Variables We Need"
    Public gsINIFileName As String

    Public Const gsLicenseFileName As String = "CalvetroAddIn.license"
    Public gsAppTitle As String
    Public gsAppDescription As String
    Public gsAppAnimation As String
    Public gsSuffix As String

    Public gsLastStandardCompression As OPTION_BUTTONS
    Public gsAlgorithmTactic As ALGORITHM_TACTIC
    Public objCurrStandardCompression As clsCompressionSettings
    Public CurrShapeIsTransparent As Boolean

    ' Possibilities for up sampling photo's.
    Public Enum IMAGE_DPI
        ''' <summary>
        ''' 0 is also what any unknown DPI from the file is mapped to.
        ''' </summary>
        IMAGE_DPI_AUTO = 0
        IMAGE_DPI_300 = 300
        IMAGE_DPI_200 = 200
        IMAGE_DPI_150 = 150
        IMAGE_DPI_96 = 96
        IMAGE_DPI_64 = 64
    End Enum

    ''' <summary>
    ''' Members are implicitly 0 and 1. These integers are what the INI stores for AlgorithmTactic.
    ''' </summary>
    Public Enum ALGORITHM_TACTIC
        COMPRESSION_TACTIC_A     ' Set cropping and resizing slider to Calvetro defaults
        COMPRESSION_TACTIC_B
    End Enum


    Public Enum IMAGE_FORMAT
        IF_BMP = 1
        IF_JPG = 2
        IF_PNG = 3
        IF_J2K = 4
    End Enum

    ''' <summary>
    ''' These values are also the N in "COMPRESSION OPTIONS N" and one more than the list index.
    ''' </summary>
    Public Enum OPTION_BUTTONS
        OptLow = 1
        optMedium = 2
        OptHigh = 3
        optMax = 4
        OptCustom = 5
        OptCustomDefaults = 6
    End Enum

    ' The levels of the compress dialog's CompressLevel control.
    Public Const BasicCompression As Integer = OPTION_BUTTONS.OptLow
    Public Const StandardCompression As Integer = OPTION_BUTTONS.optMedium
    Public Const StrongCompression As Integer = OPTION_BUTTONS.OptHigh
    Public Const AdvancedCompression As Integer = OPTION_BUTTONS.OptCustom

    Public collStandardCompression As New ArrayList
    Public Enum COMPRESSION_LEVEL
        CL_None = 0
        CL_1 = 1
        CL_2 = 2
        CL_3 = 3 ' Medium, default when Custom selected
        CL_4 = 4
        CL_5 = 5
        CL_6 = 6
        CL_7 = 7
        CL_8 = 8
        CL_9 = 9
    End Enum

#End Region

    Public Function ChangeCurrCompressionLevel(ByRef iOption As OPTION_BUTTONS)
        ' Values outside 1 to 6, such as the 0 that LastStandardCompression gets when the key is
        ' missing, match no case and change nothing.
        Select Case iOption
            Case OPTION_BUTTONS.OptLow, _
            OPTION_BUTTONS.optMedium, _
            OPTION_BUTTONS.OptHigh, _
            OPTION_BUTTONS.optMax, _
            OPTION_BUTTONS.OptCustom, _
            OPTION_BUTTONS.OptCustomDefaults
                ' The list is zero-based while OPTION_BUTTONS starts at 1, so profile N sits at
                ' index N - 1. This needs the six entries INIRead adds in order 1 to 6; with an
                ' empty list the lookup throws.
                objCurrStandardCompression = collStandardCompression(iOption - 1)
                ' OptCustomDefaults loads profile 6 but is recorded as OptCustom, so the setting
                ' written back on shutdown is never 6.
                If iOption = OPTION_BUTTONS.OptCustom Or iOption = OPTION_BUTTONS.OptCustomDefaults Then
                    gsLastStandardCompression = OPTION_BUTTONS.OptCustom
                Else
                    gsLastStandardCompression = iOption
                End If
        End Select

        Return Nothing
    End Function

#Region "Environment variables"
    Public gWinHelp As New clsWinHelp

    ' On the fly variables
    Public gsPPCommandBarName As String

    Public gsToolBarName As String
    Public gsToolBarRowIndex As Integer
    Public gsToolBarTop As Integer
    Public gsToolBarLeft As Integer
    Public gsToolBarStatusName As String
    Public gsToolBarVisible As Boolean
    Public gsToolBarStatusVisible As Boolean
    Public gsShowTip As Boolean


#End Region

#Region "General Subs"
    ''' <summary>
    ''' Returns True whenever the INI file exists. Keys that fail to convert do not make it return
    ''' False.
    ''' </summary>
    Public Function INIRead() As Boolean

        Dim lX As Short

        ' Current entry we are obtaining in the loop.
        Dim sEntryName As String

        ' Indicator re Success or failure.
        Dim bReadSuccess As Boolean

        Dim objStandCompress As clsCompressionSettings

        ' 4) Determine the INI values from the CalvetroAddin.ini file.

        ' Build the complete path to the ini (Standard VB app).
        ' When we call this routine later on
        ' when through the actual add-in, the app path is
        ' different from when we call from test or VBA program.
        ' We therefore need to get the app.path in both cases.
        Dim strCurAsseblyLocation As String = System.Reflection.Assembly.GetExecutingAssembly.Location()

        ' The INI is looked for in the host's startup folder when loaded as an add-in, and
        ' otherwise beside this assembly.
        If Connection.IsCalledFromAddin = True Then
            gsINIFileName = System.Windows.Forms.Application.StartupPath & "\" & "CalvetroAddin.INI"
        Else ' Assume called from an external application
            gsINIFileName = strCurAsseblyLocation.Substring(0, strCurAsseblyLocation.LastIndexOf("\")) & "\CalvetroAddin.INI"
        End If

        ' Obtain the ini entries only if ini file exists.
        If System.IO.File.Exists(gsINIFileName) Then

            ' With Resume Next, a CInt or CBool that fails on text in the file skips only that
            ' assignment. The variable keeps its earlier value, for example 0
            ' (COMPRESSION_TACTIC_A) when AlgorithmTactic is missing and CInt("") throws.
            On Error Resume Next
            ' Get the content of the file.
            ' 1. [Calvetro Settings]
            gsAppTitle = GetINIValue("CALVETRO SETTINGS", "AddInName", "Calvetro", gsINIFileName)
            gsAppDescription = GetINIValue("CALVETRO SETTINGS", "AddInDescription", "", gsINIFileName)
            gsAppAnimation = GetINIValue("CALVETRO SETTINGS", "AddInAnimation", "", gsINIFileName)
            gsPPCommandBarName = GetINIValue("POWERPOINT SETTINGS", "CommandBarName", "Menu Bar", gsINIFileName)

            ' 3. [Compression Settings]
            gsSuffix = GetINIValue("COMPRESSION SETTINGS", "Suffix", "_Calvetro", gsINIFileName)
            gsLastStandardCompression = CInt(GetINIValue("COMPRESSION SETTINGS", "LastStandardCompression", "0", gsINIFileName))
            gsAlgorithmTactic = CInt(GetINIValue("COMPRESSION SETTINGS", "AlgorithmTactic", "", gsINIFileName))
            ' 4. [Environment Settings]
            gsToolBarName = GetINIValue("ENVIRONMENT SETTINGS", "ToolBarName", "Calvetro Tools", gsINIFileName)
            gsToolBarTop = CInt(GetINIValue("ENVIRONMENT SETTINGS", "ToolBarTop", "0", gsINIFileName))
            gsToolBarLeft = CInt(GetINIValue("ENVIRONMENT SETTINGS", "ToolBarLeft", "0", gsINIFileName))
            gsToolBarRowIndex = CInt(GetINIValue("ENVIRONMENT SETTINGS", "ToolBarRowIndex", "1", gsINIFileName))
            gsToolBarStatusName = GetINIValue("ENVIRONMENT SETTINGS", "ToolBarStatusName", "Calvetro Status", gsINIFileName)
            gsToolBarVisible = CBool(GetINIValue("ENVIRONMENT SETTINGS", "ToolBarVisible", "True", gsINIFileName))
            gsToolBarStatusVisible = CBool(GetINIValue("ENVIRONMENT SETTINGS", "ToolBarStatusVisible", "True", gsINIFileName))
            gsShowTip = CBool(GetINIValue("ENVIRONMENT SETTINGS", "ShowTip", "True", gsINIFileName))

            ' From here on, errors are raised to the caller.
            On Error GoTo 0 ' stop to expose errors

            ' Compression options
            For lX = 1 To 6
                ' A new object on each pass keeps the six profiles from sharing state.
                objStandCompress = New clsCompressionSettings

                ' Determine value for a.n. Entry
                sEntryName = "COMPRESSION OPTIONS " & Trim(CStr(lX))
                Dim lngImageDPI As Integer
                With objStandCompress
                    On Error Resume Next ' We want to reassign some values anyway
                    ' An empty default makes CInt or CBool throw on a missing key, so that
                    ' property keeps the class's own default.
                    .ImageCompressionLevel = CInt(GetINIValue(sEntryName, "ImageCompressionLevel", "", gsINIFileName))
                    .ImageCropOversized = CBool(GetINIValue(sEntryName, "ImageCropOversized", "", gsINIFileName))
                    .ImageResizeOversized = CBool(GetINIValue(sEntryName, "ImageResizeOversized", "", gsINIFileName))
                    .ImageCompressMaster = CBool(GetINIValue(sEntryName, "ImageCompressMaster", "", gsINIFileName))
                    .DeleteEmtpyShapes = CBool(GetINIValue(sEntryName, "DeleteEmtpyShapes", "", gsINIFileName))
                    .OptimizeForResolution = CBool(GetINIValue(sEntryName, "OptimizeForResolution", "", gsINIFileName))
                    .ResolutionWidth = CInt(GetINIValue(sEntryName, "ResolutionWidth", "", gsINIFileName))
                    .ResolutionHeight = CInt(GetINIValue(sEntryName, "ResolutionHeight", "", gsINIFileName))
                    .OptimizeOLEEmbedded = CBool(GetINIValue(sEntryName, "OptimizeOLEEmbedded", "", gsINIFileName))
                    .StandardCompression = CInt(GetINIValue(sEntryName, "StandardCompression", "", gsINIFileName))
                    lngImageDPI = CInt(GetINIValue(sEntryName, "ImageDPI", "", gsINIFileName))
                    On Error GoTo 0 ' Stop to expose errors

                    ' Any DPI not listed in IMAGE_DPI is stored as IMAGE_DPI_AUTO.
                    Select Case lngImageDPI
                        Case 0, 300, 200, 150, 96, 64 : .ImageDPI = CInt(lngImageDPI)
                        Case Else : .ImageDPI = IMAGE_DPI.IMAGE_DPI_AUTO
                    End Select
                End With

                ' Entries are appended and the list is never cleared here. Lookups use
                ' OPTION_BUTTONS - 1, so they always read the first six.
                collStandardCompression.Add(objStandCompress)
            Next lX


            ' Prepare the ini file to be updated in merge and the shutdown
            ' events in the actual addin program.
            ChangeCurrCompressionLevel(gsLastStandardCompression)

            ' Indicate all is okay.
            bReadSuccess = True
        Else
            ' The ini file does not exist, so indicate error.

            Messager.ShowError(UCase(gsAppTitle) & " " & ResourceMessages.BasInit_INIRd_FlNtFnd1() & vbCrLf & vbCrLf & gsINIFileName, gsAppTitle & " " & ResourceMessages.BasInit_INIRd_StNtFnd2())
            ' The list stays empty on this path, so ChangeCurrCompressionLevel must not be called
            ' afterwards.
            bReadSuccess = False

        End If

        ' The help file is looked for beside the assembly, even when the INI came from the host's
        ' startup folder.
        gWinHelp.Filename = strCurAsseblyLocation.Substring(0, strCurAsseblyLocation.LastIndexOf(System.IO.Path.DirectorySeparatorChar)) & "\obrira_help.chm"

        objStandCompress = Nothing

        Return bReadSuccess

    End Function

    ' This private function will return a single value from an INI file
    Private Function GetINIValue(ByVal sGroupName As String, ByVal sEntryName As String, ByVal sDefValue As String, ByVal sINIFileName As String) As String
        Dim iTmp As Integer
        Dim sTmp As String

        ' The buffer holds 768 characters and 767 is passed as the size, so longer values come
        ' back cut short.
        sTmp = Space$(768)

        iTmp = GetPrivateProfileString(sGroupName, sEntryName, sDefValue, sTmp, 767, sINIFileName)
        ' The API returns the number of characters copied without the terminating null, so Left$
        ' removes the space padding.
        sTmp = Left$(sTmp, iTmp)

        ' A key present with an empty value is treated like a missing key, so it can never
        ' override a non-empty default.
        If sTmp = "" Then
            GetINIValue = sDefValue
        Else
            GetINIValue = sTmp
        End If

    End Function

    Sub INIWrite()


        ' Failures are skipped statement by statement, so shutdown goes on even if the toolbar
        ' lookup or one write fails.
        On Error Resume Next

        Dim lx As Short
        Dim lngResults As Integer
        Dim sFileName As String = gsINIFileName

        ' An empty suffix is not written, so the file keeps its previous value.
        If Not gsSuffix = "" Then _
            lngResults = WritePrivateProfileString("COMPRESSION SETTINGS", "Suffix", gsSuffix, sFileName)

        lx = gsLastStandardCompression
        ' Only 1 to 5 are stored. Anything else, including 0 and OptCustomDefaults, is written as
        ' OptHigh (3).
        If lx > 0 And lx < 6 Then 'OPTION_BUTTONS.OptLow To OPTION_BUTTONS.OptCustom
            lngResults = WritePrivateProfileString("COMPRESSION SETTINGS", "LastStandardCompression", CStr(lx), sFileName)
        Else
            lngResults = WritePrivateProfileString("COMPRESSION SETTINGS", "LastStandardCompression", CStr(OPTION_BUTTONS.OptHigh), sFileName)
        End If

        Select Case gsAlgorithmTactic
            Case ALGORITHM_TACTIC.COMPRESSION_TACTIC_A, ALGORITHM_TACTIC.COMPRESSION_TACTIC_B
            Case Else : gsAlgorithmTactic = ALGORITHM_TACTIC.COMPRESSION_TACTIC_A
        End Select

        lngResults = WritePrivateProfileString("COMPRESSION SETTINGS", "AlgorithmTactic", CStr(CInt(gsAlgorithmTactic)), sFileName)


        ' Toolbar state is saved only when running as the add-in, because only then does the
        ' toolbar collection exist.
        If Connection.IsCalledFromAddin Then
            ' We must only do this when we actually have an UI toolbar that we know of.
            With Connection.Init.OfficeUI.colCBars(gsToolBarName)
                ' indicate the Top, Left of the toolbar, the row returning top and left to zero, if has errors.
                gsToolBarTop = .Top
                gsToolBarLeft = .Left
                gsToolBarRowIndex = .RowIndex

                ' A value of -1 is skipped and the file keeps its old position.
                If gsToolBarTop > -1 Then _
                    lngResults = WritePrivateProfileString("ENVIRONMENT SETTINGS", "ToolBarTop", CStr(gsToolBarTop), sFileName)
                If gsToolBarLeft > -1 Then _
                    lngResults = WritePrivateProfileString("ENVIRONMENT SETTINGS", "ToolBarLeft", CStr(gsToolBarLeft), sFileName)
                ' Row index is written only when it is greater than 1. A row of 1 leaves whatever
                ' the file already holds.
                If gsToolBarRowIndex > 1 Then _
                    lngResults = WritePrivateProfileString("ENVIRONMENT SETTINGS", "ToolBarRowIndex", CStr(gsToolBarRowIndex), sFileName)

                gsToolBarVisible = Connection.Init.OfficeUI.cmdTBarToolBar.Visible
                lngResults = WritePrivateProfileString("ENVIRONMENT SETTINGS", "ToolBarVisible", CStr(gsToolBarVisible), sFileName)
                gsToolBarStatusVisible = Connection.Init.OfficeUI.cmdTBarStatus.Visible
                lngResults = WritePrivateProfileString("ENVIRONMENT SETTINGS", "ToolBarStatusVisible", CStr(gsToolBarStatusVisible), sFileName)
                ' Indicate to write back the tip info into the ini
                lngResults = WritePrivateProfileString("ENVIRONMENT SETTINGS", "ShowTip", CStr(gsShowTip), sFileName)
            End With
        End If

        ' Indicate all the default values to the compression options.
        ' In fact, we want exactly the same info as the default values.
        ' This is obviouly unnecessary by far, but it seems so to grant
        ' for the ability to change the default compression option settings.
        ' In any case if we change them, we have to store the changes, ensure
        ' they are saved to disk, so that the next time the ini file is read, the
        ' options are different and for that we need this routine. We may have to
        ' play with indication that things are different and that we have to save

        Dim sOptionName As String
        ' Declared as Object, so the members below are late bound.
        Dim objCompres As Object

        ' Only the custom profile (section "COMPRESSION OPTIONS 5", list index 4) is written back.
        ' Profiles 1 to 4 and 6 are only ever read from the file.
        sOptionName = "COMPRESSION OPTIONS " & Trim(CStr(OPTION_BUTTONS.OptCustom))
        objCompres = collStandardCompression.Item(OPTION_BUTTONS.OptCustom - 1)
        With objCompres
            ' I should only store the ones I can change
            Select Case .ImageCompressionLevel
                Case COMPRESSION_LEVEL.CL_None, COMPRESSION_LEVEL.CL_1
                Case COMPRESSION_LEVEL.CL_2, COMPRESSION_LEVEL.CL_3, COMPRESSION_LEVEL.CL_4, COMPRESSION_LEVEL.CL_5, _
                     COMPRESSION_LEVEL.CL_6, COMPRESSION_LEVEL.CL_7, COMPRESSION_LEVEL.CL_8, COMPRESSION_LEVEL.CL_9
                ' Out-of-range levels are reset to CL_2 before writing.
                Case Else : .ImageCompressionLevel = COMPRESSION_LEVEL.CL_2 ' The default
            End Select
            ' CL_None passes the check above but is not written, so the file keeps its previous
            ' level.
            If .ImageCompressionLevel >= 1 Then _
              lngResults = WritePrivateProfileString(sOptionName, "ImageCompressionLevel", CStr(.ImageCompressionLevel), sFileName)
            lngResults = WritePrivateProfileString(sOptionName, "ImageCropOversized", CStr(.ImageCropOversized), sFileName)
            lngResults = WritePrivateProfileString(sOptionName, "ImageResizeOversized", CStr(.ImageResizeOversized), sFileName)
            lngResults = WritePrivateProfileString(sOptionName, "ImageCompressMaster", CStr(.ImageCompressMaster), sFileName)
            lngResults = WritePrivateProfileString(sOptionName, "DeleteEmtpyShapes", CStr(.DeleteEmtpyShapes), sFileName)
            lngResults = WritePrivateProfileString(sOptionName, "OptimizeForResolution", CStr(.OptimizeForResolution), sFileName)
            ' Widths and heights of 0 or 1 are not written, and the file keeps its previous value.
            If .ResolutionWidth > 1 Then _
              lngResults = WritePrivateProfileString(sOptionName, "ResolutionWidth", CStr(.ResolutionWidth), sFileName)
            If .ResolutionHeight > 1 Then _
              lngResults = WritePrivateProfileString(sOptionName, "ResolutionHeight", CStr(.ResolutionHeight), sFileName)
            lngResults = WritePrivateProfileString(sOptionName, "StandardCompression", CStr(.StandardCompression), sFileName)
            lngResults = WritePrivateProfileString(sOptionName, "OptimizeOLEEmbedded", CStr(.OptimizeOLEEmbedded), sFileName)

            Select Case .ImageDPI
                Case IMAGE_DPI.IMAGE_DPI_AUTO, IMAGE_DPI.IMAGE_DPI_300, IMAGE_DPI.IMAGE_DPI_200, IMAGE_DPI.IMAGE_DPI_150, IMAGE_DPI.IMAGE_DPI_96, IMAGE_DPI.IMAGE_DPI_64
                ' Same DPI rule as on reading: unknown values become IMAGE_DPI_AUTO.
                Case Else : .ImageDPI = IMAGE_DPI.IMAGE_DPI_AUTO ' The default
            End Select
            lngResults = WritePrivateProfileString(sOptionName, "ImageDPI", CStr(.ImageDPI), sFileName)
        End With

        On Error GoTo 0

    End Sub
#End Region

#Region "Windows API's"
    Function GetWindowsDir() As String

        Dim szBuffer As New System.Text.StringBuilder(MAX_PATH)

        ' The StringBuilder argument selects the Unicode declaration over the Ansi one with the
        ' same name.
        GetWindowsDirectory(szBuffer, MAX_PATH)

        GetWindowsDir = szBuffer.ToString

    End Function
    Function GetSystemDir() As String

        Dim szBuffer As New System.Text.StringBuilder(MAX_PATH)
        GetSystemDirectory(szBuffer, MAX_PATH)
        GetSystemDir = szBuffer.ToString
    End Function
    ''' <summary>
    ''' Cuts at the first null character and trims, for example "C:\WINDOWS" followed by nulls gives
    ''' "C:\WINDOWS".
    ''' </summary>
    Function APICleanString(ByVal sStr As String) As String
        Dim iPos As Short
        iPos = InStr(sStr, Chr(0))
        If iPos > 0 Then
            APICleanString = Trim$(Left$(sStr, iPos - 1))
        Else
            APICleanString = Trim$(sStr)
        End If
    End Function
#End Region

End Module
