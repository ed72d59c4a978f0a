' Wraps the two Windows help engines, WinHelp in user32 and HTML Help in hhctrl.ocx, behind one
' set of commands for contents, index, search, context topics, macros and closing. Init or the
' Filename setter validates a path through FileExists, which also picks the engine from the file
' extension and stores it in m_sFileType. Every Show, Search, RunMacro and CloseFile call then
' branches on that field and sends the matching command with the stored file name and owner
' window. An empty m_sFileName, as left by the constructor, marks the object as not yet given a
' file. Problems are reported by writing error traces through Tracing.TraceError; the shown
' members raise no errors of their own.
Imports System.Runtime.InteropServices
Imports Alvilix.garlador

' Help invocation class
Public Class clsWinHelp

	''' <summary>
	''' Base for the codes in EErrWinHelp, which are this base plus 1 through 6 in declaration
	''' order.
	''' </summary>
	Private Const E_ERR_BASE As Integer = -2147203044

	Public Enum EErrWinHelp As Integer
		eErrWinHelp_NotInitialized = E_ERR_BASE + 1
		eErrWinHelp_InvalidFileName = E_ERR_BASE + 2
		eErrWinHelp_FileNotFound = E_ERR_BASE + 3
		eErrWinHelp_InvalidWindowHandle = E_ERR_BASE + 4
		eErrWinHelp_CallToWinHelpFailed = E_ERR_BASE + 5
		eErrWinHelp_ComponentFailure = E_ERR_BASE + 6
	End Enum

	''' <summary>
	''' Mirrors the Win32 file time split into low and high 32-bit halves, so WIN32_FIND_DATA has
	''' the layout FindFirstFile writes into.
	''' </summary>
	Private Structure FILETIME
		Public dwLowDateTime As Integer
		Public dwHighDateTime As Integer
	End Structure

	''' <summary>
	''' Receives the file details from FindFirstFile; FileExists only looks at the returned handle,
	''' so the fields filled in here are not read afterwards.
	''' </summary>
	Private Structure WIN32_FIND_DATA
		Public dwFileAttributes As Integer
		Public ftCreationTime As FILETIME
		Public ftLastAccessTime As FILETIME
		Public ftLastWriteTime As FILETIME
		Public nFileSizeHigh As Integer
		Public nFileSizeLow As Integer
		Public dwReserved0 As Integer
		Public dwReserved1 As Integer
		''' <summary>
		''' ByValTStr stores the text inline as a fixed-size character buffer rather than as a
		''' pointer, which keeps the structure's size and field offsets matching the buffer the API
		''' fills.
		''' </summary>
		<MarshalAs(UnmanagedType.ByValTStr, SizeConst:=512), VBFixedString(512)> Public cFileName As String
		<MarshalAs(UnmanagedType.ByValTStr, SizeConst:=14), VBFixedString(14)> Public cAlternate As String
	End Structure

	''' <summary>
	''' The engine selector. Its value 0 is also the default of m_sFileType, so a path whose
	''' extension is neither HLP nor CHM is handled as WinHelp unless an earlier path had set HTML
	''' Help.
	''' </summary>
	Public Enum m_iFileType As Integer
		cFileTypeWinHelp = 0
		cFileTypeHTMLHelp = 1
	End Enum

	Private m_sFileName As String
	''' <summary>
	''' Changed only as a side effect of FileExists, never assigned directly by Init or the
	''' properties.
	''' </summary>
	Private m_sFileType As m_iFileType
	''' <summary>
	''' Owner window as a 32-bit integer. It goes unchanged to WinHelp and is wrapped in a new
	''' IntPtr before each HTMLHelp call; zero means no owner.
	''' </summary>
	Private m_lHWndOwner As Integer
	''' <summary>
	''' Held as a field, so values written by Search persist into later searches; members Search
	''' never sets keep their defaults of False or Nothing.
	''' </summary>
	Private m_tSearchQuery As tagHH_FTS_QUERY

	' Usual winhelp commands
	Private Const HELP_COMMAND As Integer = &H102
	''' <summary>
	''' The commands that are sent are HELP_COMMAND, CONTENTS, CONTEXT, FINDER, HELPONHELP, INDEX,
	''' PARTIALKEY and QUIT.
	''' </summary>
	Private Const HELP_CONTENTS As Integer = 3
	Private Const HELP_CONTEXT As Short = 1
	Private Const HELP_CONTEXTPOPUP As Integer = &H8
	Private Const HELP_FINDER As Integer = &HB
	Private Const HELP_FORCEFILE As Integer = 9
	Private Const HELP_HELPONHELP As Short = 4
	''' <summary>
	''' HELP_INDEX has the same value as HELP_CONTENTS, 3, so ShowIndex and ShowContents send
	''' WinHelp the same command.
	''' </summary>
	Private Const HELP_INDEX As Short = 3
	Private Const HELP_KEY As Short = &H101
	Private Const HELP_MULTIKEY As Integer = &H201
	Private Const HELP_PARTIALKEY As Integer = &H105
	Private Const HELP_QUIT As Short = 2
	Private Const HELP_SETCONTENTS As Integer = 5
	Private Const HELP_SETINDEX As Short = 5
	Private Const HELP_SETWINPOS As Integer = &H203

	''' <summary>
	''' FindFirstFile returns -1 when nothing matches; in the comparison in FileExists this Short
	''' widens to the Integer -1.
	''' </summary>
	Private Const INVALID_HANDLE_VALUE As Short = -1
	Private Const MAX_LENGTH As Short = 512

	' The following are the extra commands for the HTML Help -- revised Feb 3, 1996.
	Private Const HH_HELP_CONTEXT As Short = &HF
	''' <summary>
	''' Sent by ShowHelpOnHelp for HTML Help files, with 0 as data.
	''' </summary>
	Private Const HH_TP_HELP_WM_HELP As Short = &H11
	Private Const HH_DISPLAY_TOPIC As Short = &H0
	''' <summary>
	''' HH_HELP_FINDER shares the value 0 with HH_DISPLAY_TOPIC, so ShowFinder sends HTML Help the
	''' display-topic command.
	''' </summary>
	Private Const HH_HELP_FINDER As Short = &H0
	Private Const HH_DISPLAY_TOC As Short = &H1
	Private Const HH_DISPLAY_INDEX As Short = &H2
	Private Const HH_DISPLAY_SEARCH As Short = &H3
	Private Const HH_SET_WIN_TYPE As Short = &H4
	Private Const HH_GET_WIN_TYPE As Short = &H5
	Private Const HH_GET_WIN_HANDLE As Short = &H6
	Private Const HH_ENUM_INFO_TYPE As Short = &H7
	Private Const HH_SET_INFO_TYPE As Short = &H8
	Private Const HH_SYNC As Short = &H9
	Private Const HH_ADD_NAV_UI As Short = &HA
	Private Const HH_ADD_BUTTON As Short = &HB
	Private Const HH_GETBROWSER_APP As Short = &HC
	Private Const HH_KEYWORD_LOOKUP As Short = &HD
	Private Const HH_DISPLAY_TEXT_POPUP As Short = &HE
	Private Const HH_TP_HELP_CONTEXTMENU As Short = &H10
	Private Const HH_CLOSE_ALL As Short = &H12
	Private Const HH_ALINK_LOOKUP As Short = &H13
	Private Const HH_GET_LAST_ERROR As Short = &H14
	Private Const HH_ENUM_CATEGORY As Short = &H15
	Private Const HH_ENUM_CATEGORY_IT As Short = &H16
	Private Const HH_RESET_IT_FILTER As Short = &H17
	Private Const HH_SET_INCLUSIVE_FILTER As Short = &H18
	Private Const HH_SET_EXCLUSIVE_FILTER As Short = &H19
	Private Const HH_SET_GUID As Short = &H1A
	Private Const HH_INTERNAL As Short = &HFF
	''' <summary>
	''' Written into iProximity by Search, so the proximity setting is left to HTML Help's default.
	''' </summary>
	Private Const HH_FTS_DEFAULT_PROXIMITY As Short = (-1)

	''' <summary>
	''' Full-text search request passed by reference to HTMLHelp with HH_DISPLAY_SEARCH. Search
	''' fills cbStruct from Marshal.SizeOf just before each call.
	''' </summary>
	Private Structure tagHH_FTS_QUERY
		Public cbStruct As Integer ' Structure size - sizeof(tagHH_FTS_QUERY)
		Public fUniCodeStrings As Boolean ' TRUE if all strings are unicode.
		Public pszSearchQuery As String ' String containing the search query.
		Public iProximity As Integer ' iProximity.
		Public fStemmedSearch As Boolean ' TRUE for StemmedSearch only.
		Public fTitleOnly As Boolean ' TRUE for Title search only.
		Public fExecute As Boolean ' TRUE to initiate the search.
		Public pszWindow As String ' window to display in.
	End Structure

	''' <summary>
	''' Both HTMLHelp declarations bind the HtmlHelpA entry point and differ only in the last
	''' parameter: a plain 32-bit value for most commands, or the query structure by reference for
	''' searches. Overload resolution picks one by the argument's type.
	''' </summary>
	Public Declare Function HTMLHelp Lib "hhctrl.ocx" Alias "HtmlHelpA" (ByVal hWnd As IntPtr, ByVal lpHelpFile As String, ByVal uCommand As Int32, ByVal dwData As Int32) As Int32
	Private Declare Function HTMLHelp Lib "hhctrl.ocx" Alias "HtmlHelpA" (ByVal hWnd As IntPtr, ByVal lpHelpFile As String, ByVal uCommand As Int32, ByRef dwData As tagHH_FTS_QUERY) As Int32
	''' <summary>
	''' WinHelp and WinHelpString bind the same WinHelpA entry point. The first takes a numeric data
	''' argument, used for context IDs and zero; the second takes a string, used for keywords and
	''' macros.
	''' </summary>
	Private Declare Function WinHelp Lib "user32" Alias "WinHelpA" (ByVal Hwnd As Integer, ByVal lpFileName As String, ByVal wCommand As Integer, ByVal dwData As Integer) As Integer
	Private Declare Function WinHelpString Lib "user32" Alias "WinHelpA" (ByVal Hwnd As Integer, ByVal lpFileName As String, ByVal wCommand As Integer, ByVal dwData As String) As Integer
	''' <summary>
	''' The ANSI form of the call, so the path is passed as an ANSI string.
	''' </summary>
	Private Declare Function FindFirstFile Lib "kernel32" Alias "FindFirstFileA" (ByVal lpFileName As String, ByRef lpFindFileData As WIN32_FIND_DATA) As Integer
	Private Declare Function FindClose Lib "kernel32" (ByVal hFindFile As Integer) As Integer
	''' <summary>
	''' Returns nonzero only when the handle identifies an existing window.
	''' </summary>
	Private Declare Function IsWindow Lib "user32" (ByVal Hwnd As Integer) As Integer

	''' <summary>
	''' Checks run in order: blank name, then existence through FileExists, which also sets
	''' m_sFileType from the extension, then the owner handle. A failed check writes an error trace
	''' and switches off the EH handler for the rest of the call, but it does not leave the method.
	''' The name and handle are still stored afterwards.
	''' </summary>
	Public Sub Init(ByRef Filename As String, Optional ByRef hwndOwner As Int32 = 0)
		On Error GoTo EH
		If Len(Trim(Filename)) = 0 Then On Error GoTo 0 : Tracing.TraceError(Me, Reflection.Assembly.GetExecutingAssembly.GetName().Name & "::clsWinHelp" & ResourceMessages.S_ERR_InvalidFileName)   ' Error: Invalid filename
		If Not FileExists(Filename) Then On Error GoTo 0 : Tracing.TraceError(Me, Reflection.Assembly.GetExecutingAssembly.GetName().Name & "::clsWinHelp" & ResourceMessages.S_ERR_FileNotFound)   ' Error: File not found
		m_sFileName = Filename
		' Handles of zero or less skip the IsWindow test, so 0 can be passed to mean no owner.
		If hwndOwner > 0 Then
			If IsWindow(hwndOwner) = 0 Then On Error GoTo 0 : Tracing.TraceError(Me, Reflection.Assembly.GetExecutingAssembly.GetName().Name & "::clsWinHelp" & ResourceMessages.S_ERR_InvalidWindowHandle) ' Error: Invalid owner window handle
		End If

		m_lHWndOwner = hwndOwner
		Exit Sub
EH:
		Tracing.TraceError(Me, Reflection.Assembly.GetExecutingAssembly.GetName().Name & "::clsWinHelp" & ResourceMessages.S_ERR_ComponentFailure)  ' Error: component failure
	End Sub

	''' <summary>
	''' Setting a name repeats Init's blank and existence checks. Because FileExists runs again,
	''' assigning a new path also reselects the engine: for example, assigning a path ending in .chm
	''' switches later calls to HTML Help.
	''' </summary>
	Public Property Filename() As String
		Get
			On Error GoTo EH
			Filename = m_sFileName
			Exit Property
EH:
			Tracing.TraceError(Me, Reflection.Assembly.GetExecutingAssembly.GetName().Name & "::clsWinHelp" & ResourceMessages.S_ERR_ComponentFailure)  ' Error: component failure
		End Get
		Set(ByVal vData As String)
			On Error GoTo EH
			If Len(Trim(vData)) = 0 Then On Error GoTo 0 : Tracing.TraceError(Me, Reflection.Assembly.GetExecutingAssembly.GetName().Name & "::clsWinHelp" & ResourceMessages.S_ERR_InvalidFileName)   ' Error: Invalid filename
			If Not FileExists(vData) Then On Error GoTo 0 : Tracing.TraceError(Me, Reflection.Assembly.GetExecutingAssembly.GetName().Name & "::clsWinHelp" & ResourceMessages.S_ERR_FileNotFound)   ' Error: File not found

			m_sFileName = vData

			Exit Property
EH:
			Tracing.TraceError(Me, Reflection.Assembly.GetExecutingAssembly.GetName().Name & "::clsWinHelp" & ResourceMessages.S_ERR_ComponentFailure)  ' Error: component failure
		End Set
	End Property

	''' <summary>
	''' Unlike Init, the setter tests every value with IsWindow, including 0. IsWindow returns 0 for
	''' a null handle, so clearing the owner here writes an invalid-handle trace before the value is
	''' stored.
	''' </summary>
	Public Property hwndOwner() As Int32
		Get
			On Error GoTo EH
			hwndOwner = m_lHWndOwner
			Exit Property
EH:
			Tracing.TraceError(Me, Reflection.Assembly.GetExecutingAssembly.GetName().Name & "::clsWinHelp" & ResourceMessages.S_ERR_ComponentFailure)  ' Error: component failure
		End Get
		Set(ByVal vData As Int32)
			On Error GoTo EH
			If IsWindow(vData) = 0 Then On Error GoTo 0 : Tracing.TraceError(Me, Reflection.Assembly.GetExecutingAssembly.GetName().Name & "::clsWinHelp" & ResourceMessages.S_ERR_InvalidWindowHandle) ' Error: Invalid owner window handle
			m_lHWndOwner = vData
			Exit Property
EH:
			Tracing.TraceError(Me, Reflection.Assembly.GetExecutingAssembly.GetName().Name & "::clsWinHelp" & ResourceMessages.S_ERR_ComponentFailure)  ' Error: component failure
		End Set
	End Property

	''' <summary>
	''' Does nothing when no file name is set. WinHelp gets HELP_QUIT for the stored file. HTML Help
	''' gets HH_CLOSE_ALL, which closes the help windows opened by this process, not only those of
	''' this file.
	''' </summary>
	Public Sub CloseFile()

		On Error GoTo EH
		If Len(m_sFileName) > 0 Then
			If m_sFileType = m_iFileType.cFileTypeWinHelp Then
				' The Integer result is compared with False, which is 0, so a zero return counts
				' as failure and any other value as success. The HTMLHelp results below are tested
				' the same way.
				If WinHelp(m_lHWndOwner, m_sFileName, HELP_QUIT, 0) = False Then
					On Error GoTo 0 : Tracing.TraceError(Me, Reflection.Assembly.GetExecutingAssembly.GetName().Name & "::clsWinHelp" & ResourceMessages.S_ERR_ComponentFailure)
				End If
			ElseIf m_sFileType = m_iFileType.cFileTypeHTMLHelp Then
				Dim hInt As New IntPtr(m_lHWndOwner)
				If HTMLHelp(hInt, m_sFileName, HH_CLOSE_ALL, 0) = False Then
					On Error GoTo 0 : Tracing.TraceError(Me, Reflection.Assembly.GetExecutingAssembly.GetName().Name & "::clsWinHelp" & ResourceMessages.S_ERR_CallToWinHelpFailed)  ' Error: Call to WinHelp API failed
				End If
			End If

		End If
		Exit Sub
EH:
		Tracing.TraceError(Me, Reflection.Assembly.GetExecutingAssembly.GetName().Name & "::clsWinHelp" & ResourceMessages.S_ERR_ComponentFailure)  ' Error: component failure
	End Sub

	''' <summary>
	''' On WinHelp files the macro text is sent as the string data of a HELP_COMMAND call.
	''' </summary>
	Public Sub RunMacro(ByRef Macro As String)

		On Error GoTo EH
		' An empty name means neither Init nor the Filename setter has stored a path. After this
		' trace the engine branch below is still reached.
		If Len(m_sFileName) = 0 Then On Error GoTo 0 : Tracing.TraceError(Me, Reflection.Assembly.GetExecutingAssembly.GetName().Name & "::clsWinHelp" & ResourceMessages.S_ERR_NotIntialized)   ' Error: Not initialized
		If m_sFileType = m_iFileType.cFileTypeWinHelp Then
			If WinHelpString(m_lHWndOwner, m_sFileName, HELP_COMMAND, Macro) = False Then
				On Error GoTo 0 : Tracing.TraceError(Me, Reflection.Assembly.GetExecutingAssembly.GetName().Name & "::clsWinHelp" & ResourceMessages.S_ERR_CallToWinHelpFailed) ' Error: Call to WinHelp API failed
			End If
		ElseIf m_sFileType = m_iFileType.cFileTypeHTMLHelp Then
		End If
		Exit Sub
EH:
		Tracing.TraceError(Me, Reflection.Assembly.GetExecutingAssembly.GetName().Name & "::clsWinHelp" & ResourceMessages.S_ERR_ComponentFailure)  ' Error: component failure
	End Sub

	''' <summary>
	''' On WinHelp files HELP_PARTIALKEY is sent with the keyword as string data. On HTML Help files
	''' the query structure is filled and sent with HH_DISPLAY_SEARCH.
	''' </summary>
	Public Sub Search(ByRef Keyword As String)

		On Error GoTo EH
		If Len(m_sFileName) = 0 Then On Error GoTo 0 : Tracing.TraceError(Me, Reflection.Assembly.GetExecutingAssembly.GetName().Name & "::clsWinHelp" & ResourceMessages.S_ERR_NotIntialized)   ' Error: Not initialized
		If m_sFileType = m_iFileType.cFileTypeWinHelp Then
			If WinHelpString(m_lHWndOwner, m_sFileName, HELP_PARTIALKEY, Keyword) = False Then
				On Error GoTo 0 : Tracing.TraceError(Me, Reflection.Assembly.GetExecutingAssembly.GetName().Name & "::clsWinHelp" & ResourceMessages.S_ERR_CallToWinHelpFailed) ' Error: Call to WinHelp API failed
			End If
		ElseIf m_sFileType = m_iFileType.cFileTypeHTMLHelp Then
			Dim hInt As New IntPtr(m_lHWndOwner)
			' HH_DISPLAY_SEARCH takes the query structure, not the keyword itself.
			With m_tSearchQuery
				' The size is taken from the marshaled layout, which is what HTMLHelp reads
				' through the reference, not from the managed object.
				.cbStruct = Runtime.InteropServices.Marshal.SizeOf(m_tSearchQuery)
				.pszSearchQuery = Keyword
				.iProximity = HH_FTS_DEFAULT_PROXIMITY
				' Setting fExecute makes HTML Help run the query at once instead of only entering
				' it in the search pane.
				.fExecute = True
			End With
			If HTMLHelp(hInt, m_sFileName, HH_DISPLAY_SEARCH, m_tSearchQuery) = False Then
				On Error GoTo 0 : Tracing.TraceError(Me, Reflection.Assembly.GetExecutingAssembly.GetName().Name & "::clsWinHelp" & ResourceMessages.S_ERR_CallToWinHelpFailed) ' Error: Call to WinHelp API failed
			End If
		End If
		Exit Sub
EH:
		Tracing.TraceError(Me, Reflection.Assembly.GetExecutingAssembly.GetName().Name & "::clsWinHelp" & ResourceMessages.S_ERR_ComponentFailure)  ' Error: component failure
	End Sub

	''' <summary>
	''' Opens the keyword index: HELP_INDEX for WinHelp, HH_DISPLAY_INDEX for HTML Help, with zero
	''' as data in both cases.
	''' </summary>
	Public Sub ShowIndex()

		On Error GoTo EH
		If Len(m_sFileName) = 0 Then On Error GoTo 0 : Tracing.TraceError(Me, Reflection.Assembly.GetExecutingAssembly.GetName().Name & "::clsWinHelp" & ResourceMessages.S_ERR_NotIntialized)   ' Error: Not initialized
		If m_sFileType = m_iFileType.cFileTypeWinHelp Then
			If WinHelp(m_lHWndOwner, m_sFileName, HELP_INDEX, 0&) = False Then
				On Error GoTo 0 : Tracing.TraceError(Me, Reflection.Assembly.GetExecutingAssembly.GetName().Name & "::clsWinHelp" & ResourceMessages.S_ERR_CallToWinHelpFailed) ' Error: Call to WinHelp API failed
			End If
		ElseIf m_sFileType = m_iFileType.cFileTypeHTMLHelp Then
			Dim hInt As New IntPtr(m_lHWndOwner)
			If HTMLHelp(hInt, m_sFileName, HH_DISPLAY_INDEX, 0) = False Then
				On Error GoTo 0 : Tracing.TraceError(Me, Reflection.Assembly.GetExecutingAssembly.GetName().Name & "::clsWinHelp" & ResourceMessages.S_ERR_CallToWinHelpFailed) ' Error: Call to WinHelp API failed
			End If
		End If
		Exit Sub
EH:
		Tracing.TraceError(Me, Reflection.Assembly.GetExecutingAssembly.GetName().Name & "::clsWinHelp" & ResourceMessages.S_ERR_ComponentFailure)  ' Error: component failure
	End Sub

	''' <summary>
	''' Opens the table of contents: HELP_CONTENTS for WinHelp, HH_DISPLAY_TOC for HTML Help.
	''' </summary>
	Public Sub ShowContents()

		On Error GoTo EH
		If Len(m_sFileName) = 0 Then On Error GoTo 0 : Tracing.TraceError(Me, Reflection.Assembly.GetExecutingAssembly.GetName().Name & "::clsWinHelp" & ResourceMessages.S_ERR_NotIntialized)   ' Error: Not initialized
		If m_sFileType = m_iFileType.cFileTypeWinHelp Then
			If WinHelp(m_lHWndOwner, m_sFileName, HELP_CONTENTS, 0&) = False Then
				On Error GoTo 0 : Tracing.TraceError(Me, Reflection.Assembly.GetExecutingAssembly.GetName().Name & "::clsWinHelp" & ResourceMessages.S_ERR_CallToWinHelpFailed) ' Error: Call to WinHelp API failed
			End If
		ElseIf m_sFileType = m_iFileType.cFileTypeHTMLHelp Then
			Dim hInt As New IntPtr(m_lHWndOwner)
			If HTMLHelp(hInt, m_sFileName, HH_DISPLAY_TOC, 0) = False Then
				On Error GoTo 0 : Tracing.TraceError(Me, Reflection.Assembly.GetExecutingAssembly.GetName().Name & "::clsWinHelp" & ResourceMessages.S_ERR_CallToWinHelpFailed) ' Error: Call to WinHelp API failed
			End If
		End If
		Exit Sub
EH:
		Tracing.TraceError(Me, Reflection.Assembly.GetExecutingAssembly.GetName().Name & "::clsWinHelp" & ResourceMessages.S_ERR_ComponentFailure)  ' Error: component failure
	End Sub

	''' <summary>
	''' ContextID is passed unchanged as the numeric data argument to either engine, which looks it
	''' up in the help file's own mapping of numbers to topics.
	''' </summary>
	Public Sub ShowContext(ByRef ContextID As Int32)

		On Error GoTo EH
		If Len(m_sFileName) = 0 Then On Error GoTo 0 : Tracing.TraceError(Me, Reflection.Assembly.GetExecutingAssembly.GetName().Name & "::clsWinHelp" & ResourceMessages.S_ERR_NotIntialized)   ' Error: Not initialized
		If m_sFileType = m_iFileType.cFileTypeWinHelp Then
			If WinHelp(m_lHWndOwner, m_sFileName, HELP_CONTEXT, ContextID) = False Then
				On Error GoTo 0 : Tracing.TraceError(Me, Reflection.Assembly.GetExecutingAssembly.GetName().Name & "::clsWinHelp" & ResourceMessages.S_ERR_CallToWinHelpFailed) ' Error: Call to WinHelp API failed
			End If
		ElseIf m_sFileType = m_iFileType.cFileTypeHTMLHelp Then
			Dim hInt As New IntPtr(m_lHWndOwner)
			If HTMLHelp(hInt, m_sFileName, HH_HELP_CONTEXT, ContextID) = False Then
				On Error GoTo 0 : Tracing.TraceError(Me, Reflection.Assembly.GetExecutingAssembly.GetName().Name & "::clsWinHelp" & ResourceMessages.S_ERR_CallToWinHelpFailed) ' Error: Call to WinHelp API failed
			End If
		End If
		Exit Sub
EH:
		Tracing.TraceError(Me, Reflection.Assembly.GetExecutingAssembly.GetName().Name & "::clsWinHelp" & ResourceMessages.S_ERR_ComponentFailure)  ' Error: component failure
	End Sub

	''' <summary>
	''' For WinHelp, HELP_FINDER opens the Help Topics window.
	''' </summary>
	Public Sub ShowFinder()

		On Error GoTo EH
		If Len(m_sFileName) = 0 Then On Error GoTo 0 : Tracing.TraceError(Me, Reflection.Assembly.GetExecutingAssembly.GetName().Name & "::clsWinHelp" & ResourceMessages.S_ERR_NotIntialized)   ' Error: Not initialized
		If m_sFileType = m_iFileType.cFileTypeWinHelp Then
			If WinHelp(m_lHWndOwner, m_sFileName, HELP_FINDER, 0&) = False Then
				On Error GoTo 0 : Tracing.TraceError(Me, Reflection.Assembly.GetExecutingAssembly.GetName().Name & "::clsWinHelp" & ResourceMessages.S_ERR_CallToWinHelpFailed) ' Error: Call to WinHelp API failed
			End If
		ElseIf m_sFileType = m_iFileType.cFileTypeHTMLHelp Then
			Dim hInt As New IntPtr(m_lHWndOwner)
			If HTMLHelp(hInt, m_sFileName, HH_HELP_FINDER, 0) = False Then
				On Error GoTo 0 : Tracing.TraceError(Me, Reflection.Assembly.GetExecutingAssembly.GetName().Name & "::clsWinHelp" & ResourceMessages.S_ERR_CallToWinHelpFailed) ' Error: Call to WinHelp API failed
			End If
		End If
		Exit Sub
EH:
		Tracing.TraceError(Me, Reflection.Assembly.GetExecutingAssembly.GetName().Name & "::clsWinHelp" & ResourceMessages.S_ERR_ComponentFailure)  ' Error: component failure
	End Sub

	''' <summary>
	''' For WinHelp, HELP_HELPONHELP asks for help on using the help viewer itself.
	''' </summary>
	Public Sub ShowHelpOnHelp()

		On Error GoTo EH
		If Len(m_sFileName) = 0 Then On Error GoTo 0 : Tracing.TraceError(Me, Reflection.Assembly.GetExecutingAssembly.GetName().Name & "::clsWinHelp" & ResourceMessages.S_ERR_NotIntialized)   ' Error: Not initialized
		If m_sFileType = m_iFileType.cFileTypeWinHelp Then
			If WinHelp(m_lHWndOwner, m_sFileName, HELP_HELPONHELP, 0&) = False Then
				On Error GoTo 0 : Tracing.TraceError(Me, Reflection.Assembly.GetExecutingAssembly.GetName().Name & "::clsWinHelp" & ResourceMessages.S_ERR_CallToWinHelpFailed) ' Error: Call to WinHelp API failed
			End If
		ElseIf m_sFileType = m_iFileType.cFileTypeHTMLHelp Then
			Dim hInt As New IntPtr(m_lHWndOwner)
			If HTMLHelp(hInt, m_sFileName, HH_TP_HELP_WM_HELP, 0) = False Then
				On Error GoTo 0 : Tracing.TraceError(Me, Reflection.Assembly.GetExecutingAssembly.GetName().Name & "::clsWinHelp" & ResourceMessages.S_ERR_CallToWinHelpFailed) ' Error: Call to WinHelp API failed
			End If
		End If
		Exit Sub
EH:
		Tracing.TraceError(Me, Reflection.Assembly.GetExecutingAssembly.GetName().Name & "::clsWinHelp" & ResourceMessages.S_ERR_ComponentFailure)  ' Error: component failure
	End Sub

	''' <summary>
	''' For WinHelp files, HELP_PARTIALKEY with an empty string opens the search dialog without a
	''' preset keyword.
	''' </summary>
	Public Sub ShowSearch()

		On Error GoTo EH
		If Len(m_sFileName) = 0 Then On Error GoTo 0 : Tracing.TraceError(Me, Reflection.Assembly.GetExecutingAssembly.GetName().Name & "::clsWinHelp" & ResourceMessages.S_ERR_NotIntialized)   ' Error: Not initialized
		If m_sFileType = m_iFileType.cFileTypeWinHelp Then
			If WinHelpString(m_lHWndOwner, m_sFileName, HELP_PARTIALKEY, "") = False Then
				On Error GoTo 0 : Tracing.TraceError(Me, Reflection.Assembly.GetExecutingAssembly.GetName().Name & "::clsWinHelp" & ResourceMessages.S_ERR_CallToWinHelpFailed) ' Error: Call to WinHelp API failed
			End If
		ElseIf m_sFileType = m_iFileType.cFileTypeHTMLHelp Then
		End If
		Exit Sub
EH:
		Tracing.TraceError(Me, Reflection.Assembly.GetExecutingAssembly.GetName().Name & "::clsWinHelp" & ResourceMessages.S_ERR_ComponentFailure)  ' Error: component failure
	End Sub

	''' <summary>
	''' FindFirstFile succeeds when any entry matches the path, so a wildcard pattern that matches
	''' something also counts as existing. On success the last three characters select the engine:
	''' "Guide.chm" gives "chm", which upper-cases to "CHM" and selects HTML Help. Any other ending
	''' leaves m_sFileType unchanged.
	''' </summary>
	Private Function FileExists(ByRef Filename As String) As Boolean

		Dim iFile As Integer
		Dim tWFD As WIN32_FIND_DATA

		On Error GoTo EH
		FileExists = False
		iFile = FindFirstFile(Filename, tWFD)
		If iFile <> INVALID_HANDLE_VALUE Then
			FileExists = True
			Select Case UCase(Right(Filename, 3))
				Case Is = "HLP" : m_sFileType = m_iFileType.cFileTypeWinHelp
				Case Is = "CHM" : m_sFileType = m_iFileType.cFileTypeHTMLHelp
			End Select
			' The search handle is closed once the match has been seen. A zero return from
			' FindClose is traced, but the function still returns True.
			If FindClose(iFile) = 0 Then On Error GoTo 0 : Tracing.TraceError(Me, Reflection.Assembly.GetExecutingAssembly.GetName().Name & "::clsWinHelp" & ResourceMessages.S_ERR_ComponentFailure)  ' Error: component failure
		End If
		Exit Function
EH:
		Tracing.TraceError(Me, Reflection.Assembly.GetExecutingAssembly.GetName().Name & "::clsWinHelp" & ResourceMessages.S_ERR_ComponentFailure)  ' Error: component failure
	End Function

	''' <summary>
	''' Puts the object in the state the Show, Search and RunMacro methods test for: an empty name
	''' and no owner window.
	''' </summary>
	Public Sub New()

		On Error GoTo EH
		m_sFileName = ""
		m_lHWndOwner = 0
		Exit Sub
EH:
		Tracing.TraceError(Me, Reflection.Assembly.GetExecutingAssembly.GetName().Name & "::clsWinHelp" & ResourceMessages.S_ERR_ComponentFailure)  ' Error: component failure
	End Sub

End Class
