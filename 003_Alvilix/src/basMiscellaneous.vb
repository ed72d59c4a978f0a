Option Strict Off
Option Explicit On
Imports Alvilix.garlador
Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6

Module basMiscellaneous

	'DECLARATIONS...
	' ---------------------------------------------------------------------------------
	'API calls to move windows around
	Public Declare Function SetWindowPos Lib "user32" (ByVal Hwnd As Integer, ByVal hWndInsertAfter As Integer, ByVal x As Integer, ByVal Y As Integer, ByVal cx As Integer, ByVal cy As Integer, ByVal wFlags As Integer) As Integer

	'API calls for temporary files
	Public Declare Function GetTempPathAPI Lib "kernel32" Alias "GetTempPathA" (ByVal nBufferLength As Integer, ByVal lpBuffer As String) As Integer
	Public Declare Function GetTempFileNameAPI Lib "kernel32" Alias "GetTempFileNameA" (ByVal lpszPath As String, ByVal lpPrefixString As String, ByVal wUnique As Integer, ByVal lpTempFileName As String) As Integer

	'Public Constants
	Public Const ICON_INDEX_PP As Integer = 0
	Public Const ICON_INDEX_QUESTION As Integer = 1
	Public Const ICON_INDEX_ERROR As Integer = 2
	Public Const ICON_INDEX_INFO As Integer = 3

	'Private Constants
	'File-function command.
	Private Const FO_MOVE As Short = &H1s
	Private Const FO_COPY As Short = &H2s
	Private Const FO_DELETE As Short = &H3s
	Private Const FO_RENAME As Short = &H4s

	'File-function flags.
	Private Const FOF_MULTIDESTFILES As Short = &H1s
	Private Const FOF_CONFIRMMOUSE As Short = &H2s
	Private Const FOF_SILENT As Short = &H4s
	Private Const FOF_RENAMEONCOLLISION As Short = &H8s
	Private Const FOF_NOCONFIRMATION As Short = &H10s
	Private Const FOF_WANTMAPPINGHANDLE As Short = &H20s
	Private Const FOF_ALLOWUNDO As Short = &H40s
	Private Const FOF_FILESONLY As Short = &H80s
	Private Const FOF_SIMPLEPROGRESS As Short = &H100s
	Private Const FOF_NOCONFIRMMKDIR As Short = &H200s
	Private Const FOF_NOERRORUI As Short = &H400s
	Private Const FOF_NOCOPYSECURITYATTRIBS As Short = &H800s

	'File-operation data (SHFileOperation parameters block).
	Structure SHFILEOPSTRUCT
		''' <summary>
		''' Field order and types follow the native SHFILEOPSTRUCT passed by reference to the ANSI
		''' entry point; reordering them breaks the call.
		''' </summary>
		Public Hwnd As Integer
		Public wFunc As Integer
		Public pFrom As String
		Public pTo As String
		Public fFlags As Short
		Public fAborted As Boolean
		Public hNameMaps As Integer
		Public sProgress As String
	End Structure

	Public Declare Function SHFileOperation Lib "shell32.dll" Alias "SHFileOperationA" (ByRef lpFileOp As SHFILEOPSTRUCT) As Integer

	Public Function UnderConstructionMsgBox()
		MsgBox(ResourceMessages.BasMis_undrCnstMsgb1() & vbNewLine & vbNewLine & ResourceMessages.BasMis_undrCnstMsgb2(), MsgBoxStyle.Information Or MsgBoxStyle.SystemModal, ResourceMessages.BasMis_undrCnstMsgb3())
	End Function

	Public Function StrLookForReplace(ByVal s As String, ByVal sLookFor As String, ByVal sReplaceWith As String, ByVal bReplaceOnce As Boolean) As String
		Dim bDone As Boolean
		Dim A As Short
		Dim sNew As String
		Dim L As Short
		Dim iStart As Integer

		'replaces one or all instances of sLookFor with sReplaceWith in s;
		'returns the new string

		iStart = 1
		If sLookFor = "" Then bDone = True
		' An empty sLookFor would match at position 1 on every pass and never end the loop, so it
		' returns s unchanged.
		Do Until bDone
			' Each pass searches after the last replacement and ignores case, so "ABC" matches a search
			' for "abc".
			A = InStr(iStart, s, sLookFor, CompareMethod.Text)
			L = Len(sLookFor)
			If A > 0 Then
				' Example: s = "a-b", sLookFor = "-", sReplaceWith = "+" gives A = 2 and L = 1, so
				' "a" & "+" & "b" = "a+b".
				sNew = Left(s, A - 1) & sReplaceWith & Mid(s, A + L, Len(s))
				If bReplaceOnce Then
					s = sNew
					bDone = True
				Else
					s = sNew
					iStart = A + Len(sReplaceWith)
				End If
			Else
				bDone = True
			End If
		Loop

		StrLookForReplace = s

	End Function

	Public Function StrNdxInArray(ByVal rg As System.Array, ByVal sFind As String) As Short
		'returns index of sFind in the array rg or  -1  if not found in the array

		Dim i As Short
		Dim upperBound As Integer

		StrNdxInArray = -1

		'confirm legal
		'~~~~~~~~~~~~~~
		If IsNothing(rg) Then Exit Function 'wipeout
		' If UBound raises, the function returns -1.
		On Error Resume Next
		upperBound = UBound(rg) 'is there an exception?
		If Err.Number Then Exit Function  'ya, never mind
		On Error GoTo 0
		'~~~~~~~~~~~~~~~~~~~

		' Trap: entire array is full of nothing  98.03.31
		If IsArray(rg) Then
			' Assumes a lower bound of 0; the first match wins.
			For i = 0 To upperBound
				If rg(i) = sFind Then
					StrNdxInArray = i
					Exit For
				End If
			Next
		End If

	End Function

	Public Function StrNdxInCollection(ByVal coll As Microsoft.VisualBasic.Collection, ByVal sFind As String) As Integer
		'returns index of sFind in the collection or -1 if not found in the collection
		'   search against item.name so   sCheckName should be an app or collection key

		Dim i As Integer
		Dim Found As Integer

		Found = -1

		'case-insensitive search
		'~~~~~~~~~~~~~~~~~~~~~~~
		sFind = UCase(sFind)
		' Collection indexes run from 1, so a hit returns 1 to Count and a miss returns -1. Every
		' item must expose a Name property.
		For i = 1 To coll.Count
			'===========================================================================
			'  Trap: index may not perfectly track collection index
			'   2 items may have the same index, so collection index may be higher than
			'   if all items were consecutively numbered starting with 1
			If UCase(coll.Item(i).Name) = sFind Then
				Found = i
				Exit For
			End If
		Next 'i
		StrNdxInCollection = Found

	End Function

	Public Function FileDoCopy(ByVal sSrcPath As String, ByVal sDestPath As String) As Boolean
		' Every error in this routine is ignored, so the outcome rests only on the final check.
		On Error Resume Next

		Dim A As Integer
		Dim sFle As String
		Dim rcFlCpLoc As SHFILEOPSTRUCT

		'copies file(s) without overwriting  the overwrite feature is handled
		' 	by the user via a dialog behavior
		'~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~
		FileDoCopy = False  'initialize

		'~~~~~~~~~~~~~~~~~~~~~~~~~~
		If InStr(sSrcPath, "*") > 0 Then
			sFle = sSrcPath
		Else
			sFle = Dir(sSrcPath)
			Connection.Init.OfficeUI.Status(ResourceMessages.BasMis_FleDoCp_StCp() & " " & UCase(sFle) & " " & ResourceMessages.BasMis_FleDoCp_StTo() & " " & UCase(sDestPath) & "...")
		End If

		With rcFlCpLoc
			' SHFileOperation expects a list ending in two null characters; the marshalled string
			' adds one and this vbNullChar adds the second.
			.pFrom = sSrcPath & vbNullChar
			.pTo = sDestPath & vbNullChar
			' Only FOF_NOCONFIRMMKDIR is set, so the shell still shows its overwrite prompt and
			' progress dialog.
			.fFlags = FOF_NOCONFIRMMKDIR
			.wFunc = FO_COPY
		End With

		' The return code is not checked; success means the copy was not aborted and
		' Dir(sDestPath) then finds a file, so sDestPath must name the destination file itself.
		A = SHFileOperation(rcFlCpLoc)
		'A = 0   successful completion
		If rcFlCpLoc.fAborted Or Dir(sDestPath) = "" Then
			'trap
			Messager.ShowError(ResourceMessages.BasMis_FleDoCp_ErrCp() & _
			": " & vbNewLine & ControlChars.Tab & "'" & sSrcPath & "'" & vbNewLine & vbNewLine & _
			ResourceMessages.BasMis_FleDoCp_Dstn() & _
			vbNewLine & ControlChars.Tab & "'" & sDestPath & "'" & vbNewLine & vbNewLine & _
			ResourceMessages.BasMis_FleDoCp_Resn1() & vbNewLine & vbNewLine & _
			ResourceMessages.BasMis_FleDoCp_Resn2() & vbNewLine & vbNewLine & _
			ResourceMessages.BasMis_FleDoCp_Resn3() & vbNewLine & vbNewLine & _
			ResourceMessages.BasMis_FleDoCp_Resn4() & vbNewLine & vbNewLine & _
			ResourceMessages.BasMis_FleDoCp_Resn5() & _
			ResourceMessages.BasMis_FleDoCp_FCEr())
			Alvilix.garlador.Tracing.TraceError("File Copy", ResourceMessages.BasMis_FleDoCp_ErCp() & " " & UCase(sFle) & " " & ResourceMessages.BasMis_FleDoCp_ErTo() & " " & UCase(sDestPath))
			Exit Function
		Else
			FileDoCopy = True
		End If

	End Function

	Public Function FileExists(ByVal sFileName As String) As Boolean
		'checks to see if a file called sFileName exists this
		'   includes files on a NT server, since Dir() is able to
		'   return "File Exists" for files on a NT Server

		Dim sFile As String

		FileExists = False  'initialize

		'got the file name: check for existence
		'~~~~~~~~~~~~~~~~~~~
		On Error Resume Next
		' Errors such as a malformed path or a missing drive give False. Dir accepts wildcards, so
		' a pattern returns True if any file matches it.
		sFile = Dir(sFileName)
		On Error GoTo 0

		If sFile <> "" Then
			FileExists = True
		End If

	End Function

	' Gets a file name from the standard Windows file save utility
	Public Function ShowFileSaveAsDialog(ByVal sTitle As String, ByVal sDefaultPath As String, ByVal sDefaultFileTitle As String)
		Dim sReturn As String
		With New System.Windows.Forms.SaveFileDialog
			While True
				.Title = sTitle ' "Choose a New File Name to Save As"
				If sDefaultPath <> "" Then .InitialDirectory = sDefaultPath
				.Filter = "PowerPoint Presentation File (*.ppt)|*.ppt"
				.DefaultExt = ".ppt"
				.FileName = sDefaultFileTitle
				On Error GoTo ErrorHandler
				' Cancel and any error both go to ErrorHandler and return Nothing.
				Select Case .ShowDialog()
					Case System.Windows.Forms.DialogResult.Cancel
						GoTo ErrorHandler
				End Select
				' The dialog repeats while the chosen path equals the active presentation's full name,
				' ignoring case. This throws into ErrorHandler if no presentation is open.
				If UCase(.FileName) <> UCase(Connection.PowerPointApp.ActivePresentation.FullName) Then
					Exit While
				Else
					Messager.ShowInformation(ResourceMessages.BasMis_ShFlSveDlg1() & vbNewLine & vbNewLine & ResourceMessages.BasMis_ShFlSveDlg2(), "")
					' sReturn is never assigned, so the next pass offers an empty file name.
					sDefaultFileTitle = sReturn
				End If
			End While
			On Error GoTo ErrorHandler
			ShowFileSaveAsDialog = .FileName
		End With
		Exit Function

ErrorHandler:
		Connection.Init.OfficeUI.Status(ResourceMessages.BasMis_ShFlSvDlg_St() & ": " & Err.Description)
		ShowFileSaveAsDialog = Nothing
		On Error GoTo 0
	End Function

	Public Function GetFileNameFromFullName(ByVal sFileFullName As String) As String
		Dim s As String
		Dim i As Integer
		Dim L As Integer
		Dim sFound As String

		L = Len(sFileFullName)

		' Example: "C:\a\b.ppt" has L = 10 and its last "\" at i = 5, so Right(s, 5) = "b.ppt".
		' Without a backslash the result is Nothing.
		For i = L To 1 Step -1
			s = Mid(sFileFullName, i, 1)
			If s = "\" Then
				sFound = Trim(Right(sFileFullName, L - i)) 'right chars
				Exit For
			End If
		Next 'i
		GetFileNameFromFullName = sFound

	End Function

	Public Function GetFilePathFromFullName(ByVal sFileFullName As String) As String
		Dim s As String
		Dim i As Integer
		Dim L As Integer
		Dim sFound As String

		L = Len(sFileFullName)

		For i = L To 1 Step -1
			s = Mid(sFileFullName, i, 1)
			If s = "\" Then
				' "C:\a\b.ppt" gives "C:\a", with no trailing backslash.
				sFound = Trim(Left(sFileFullName, i - 1)) 'left chars
				Exit For
			End If
		Next 'i
		GetFilePathFromFullName = sFound

	End Function

	Public Function GetFileExtensionFromFullName(ByVal sFileFullName As String) As String
		Dim s As String
		Dim i As Integer
		Dim L As Integer
		Dim sFound As String

		L = Len(sFileFullName)

		For i = L To 1 Step -1
			s = Mid(sFileFullName, i, 1)
			If s = "." Then
				' The dot is kept: "b.ppt" has i = 2, so Right(s, 4) = ".ppt".
				sFound = Trim(Right(sFileFullName, L - (i - 1))) 'right chars
				Exit For
			ElseIf s = "\" Then
				Exit For
			End If
		Next 'i
		GetFileExtensionFromFullName = sFound

	End Function

	Public Function GetFileSizeFromFullName(ByVal sFullName As String) As Integer
		' A missing file returns 0.
		If Dir(sFullName) <> "" Then
			GetFileSizeFromFullName = CInt(FileLen(sFullName))
		End If
	End Function

	Public Function LFS_TempPath() As String
		Dim A As Short
		Dim L As Integer
		Dim sPath As String

		sPath = Space(1024)
		' The buffer holds 1024 characters, but only 1023 are offered to the API so that a null
		' always fits.
		L = GetTempPathAPI(1023, sPath)
		A = InStr(sPath, vbNullChar)
		If A > 0 Then
			sPath = Left(sPath, A - 1)
		End If
		LFS_TempPath = sPath

	End Function

	Public Function LFS_TempFileName(ByVal sPath As String, ByVal sFilePrefix As String) As String
		Dim A As Short
		Dim sTempFileNameOut As String
		Dim L As Integer
		Dim sTempFileName As String
		sTempFileNameOut = ""

		If sPath = "" Then
			sPath = Space(1024)    'It doesn't matter how long this is, as long
			'  as it is a valid path. 255 is the long file name limitation.
			L = GetTempPathAPI(1023, sPath)
		End If

		A = InStr(sPath, vbNullChar)       'returns number of chars up to
		If A > 0 Then sPath = Left(sPath, A - 1)

		sTempFileName = Space(1024)
		' wUnique = 0 makes the API create an empty file under a unique name, which the caller
		' must delete. Failure returns "".
		L = GetTempFileNameAPI(sPath, sFilePrefix, 0, sTempFileName)
		If L > 0 Then
			A = InStr(sTempFileName, vbNullChar)
			If A > 0 Then
				sTempFileName = Left(sTempFileName, A - 1)
				'This variable is returned by the function
				sTempFileNameOut = sTempFileName
			End If
		End If

		LFS_TempFileName = sTempFileNameOut
	End Function

	Public Function FileDelete(ByVal FullPath_in As String) As Boolean
		Dim Deleted As Boolean

		Deleted = False

		Application.DoEvents() ' 10-15-2005
		If Dir(FullPath_in) <> "" Then
			Alvilix.garlador.Tracing.TraceInformation("Temp Files", ResourceMessages.BasMis_FleDel())
			Connection.Init.OfficeUI.Status(ResourceMessages.BasMis_FleDel())
			Application.DoEvents()
			' Kill has no error handler here, so a locked file raises to the caller; a file that
			' is already absent returns False.
			Kill(FullPath_in)
			Application.DoEvents()
			' Checks again after the delete so the result reflects the disk.
			If Dir(FullPath_in) <> "" Then
				Alvilix.garlador.Tracing.TraceWarning("Temp Files", ResourceMessages.BasMis_FleDel_Wrn() & ": '" & FullPath_in & "'")
			Else
				Deleted = True
			End If
		End If

		FileDelete = Deleted

	End Function

	Public Sub TreeInit(ByRef objTree As System.Windows.Forms.TreeView)

		With objTree
			.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
			.HotTracking = False
		End With

	End Sub

	Public Function FormatBytesAsReadableString(ByVal iSizeInBytes As Integer) As String
		Dim dKb, dMb As Double
		Dim sOut As String

		dKb = CDbl(iSizeInBytes / 1024)
		' The switch to MB happens above 1024 KB: 1,572,864 bytes gives 1536 KB, shown as "1.50
		' MB"; 512,000 bytes gives "500 KB".
		If dKb > 1024 Then
			dMb = CDbl(dKb / 1024)
			sOut = VB6.Format(dMb, "#,##0.00") & " MB"
		Else
			sOut = VB6.Format(dKb, "#,##0") & " KB"
		End If

		FormatBytesAsReadableString = sOut

	End Function
End Module
