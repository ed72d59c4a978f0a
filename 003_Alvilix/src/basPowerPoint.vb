' Wraps PowerPoint automation for a compression workflow: it asks the user to save a source,
' checks whether a target file is already open, saves a copy to the target and reopens it, lists a
' slide's pictures in a tree view and exports a slide as a PNG. Every step uses the shared
' Connection.PowerPointApp instance. Steps report through both Tracing and
' Connection.Init.OfficeUI.Status. Whether collFilesToCompress holds exactly one file decides
' whether the user is prompted and whether a window is shown. PresentationSaveAs closes the
' presentation it is given and reopens the target through PresentationOpen, so callers hold the
' saved copy afterwards.
Option Strict Off
Option Explicit On
Imports Microsoft.Office.Core
Imports Microsoft.Office.Interop
Imports Alvilix.garlador

Module basPowerPoint
    ''' <summary>
    ''' Win32 user32 declarations; the window name of FindWindowA is typed Integer, so only a
    ''' numeric value such as 0 can be passed for it.
    ''' </summary>
    Public Declare Function FindWindow Lib "user32" Alias "FindWindowA" (ByVal lpClassName As String, ByVal lpWindowName As Integer) As Integer
    Public Declare Function LockWindowUpdate Lib "user32" (ByVal hwndLock As Integer) As Integer
    Public Declare Function UpdateWindow Lib "user32" (ByVal Hwnd As Integer) As Integer

    ''' <summary>
    ''' Returns Nothing when opening throws, because the Catch block only logs the message and shows
    ''' it in the status bar. Callers must test the result.
    ''' </summary>
    Public Function PresentationOpen(ByVal sFileName As String, ByVal sFileExtension As String) As PowerPoint.Presentation
        Dim objPresentation As PowerPoint.Presentation
        Dim bOpenWindowVisible As MsoTriState
        Try
            ' PPT won't open pps presentations as editable only as
            ' slideshows.  This specific window will NOT automatically work, however!
            If Connection.IsCalledFromAddin And collFilesToCompress.Count = 1 Then
                ' The extension is compared in upper case, with or without its dot, so ".pps",
                ' "Pps" and "PPS" all open without a window. Every other single-file add-in open
                ' gets a window. Batch or non-add-in opens never get one.
                Select Case UCase(sFileExtension)
                    Case ".PPS", "PPS" ' open without window
                        bOpenWindowVisible = MsoTriState.msoFalse
                    Case Else
                        bOpenWindowVisible = MsoTriState.msoTrue
                End Select
            Else
                bOpenWindowVisible = MsoTriState.msoFalse
            End If
            ' Both calls take the same arguments. For Open these are ReadOnly and Untitled, both
            ' False, followed by the window flag chosen above.
            If GetPowerPointVersion() < 10 Then
                objPresentation = Connection.PowerPointApp.Presentations.OpenOld(sFileName, _
                                        False, False, bOpenWindowVisible)
            Else
                objPresentation = Connection.PowerPointApp.Presentations.Open(sFileName, _
                                        False, False, bOpenWindowVisible)
            End If
            ' A PPS opened windowless here gets a window added afterwards, so the user still sees
            ' it in the single-file add-in case.
            If Connection.IsCalledFromAddin And collFilesToCompress.Count = 1 Then
                Select Case UCase(sFileExtension)
                    Case ".PPS", "PPS"
                        objPresentation.NewWindow()
                End Select
            End If
        Catch ex As Exception
            Tracing.TraceInformation("basPowerPoint", ex.Message)
            Connection.Init.OfficeUI.Status(ex.Message)
        End Try
        PresentationOpen = objPresentation
    End Function
    ''' <summary>
    ''' Returns False without saving when the user refuses the overwrite. Otherwise it writes a copy
    ''' to the target, closes the given presentation and reopens the target into the ByRef argument.
    ''' It returns True only if the target file then exists and the reopen raised no error and
    ''' returned a presentation.
    ''' </summary>
    Public Function PresentationSaveAs(ByRef objPresentation As PowerPoint.Presentation, ByRef objPFile As clsPresentationFile) As Boolean
        Dim bRetVal As Boolean = False
        Dim sAlertText As String
        Dim sMsg As String
        Dim iRetVal As Short
        ' This allows us to process the Wait Dialog, if exists
        System.Windows.Forms.Application.DoEvents()
        ' Determine if reducted file name exists.  Ask for an
        ' overwrite?
        If System.IO.File.Exists(objPFile.TargetFileFullName) Then
            sAlertText = ResourceMessages.BasPPT_Presve_FleExt & ":  "
            Tracing.TraceInformation("Target File", sAlertText & objPFile.TargetFileFullName & "'.")
            Connection.Init.OfficeUI.Status(sAlertText & objPFile.TargetFileFullName & "'.")
            Tracing.TraceInformation("Target File", ResourceMessages.BasPPT_Presve_Ovrit)
            Connection.Init.OfficeUI.Status(ResourceMessages.BasPPT_Presve_Ovrit)
            ' Only a No answer stops the save; Yes or any other dialog result goes on to
            ' overwrite.
            iRetVal = Messager.DisplayPromptDlg(sAlertText & "'" & objPFile.TargetFileFullName & "'" & vbCrLf & vbCrLf & ResourceMessages.BasPPT_Presve_YOvrit, _
                                        ResourceMessages.BasPPT_Presve_FOvrit)
            If iRetVal = System.Windows.Forms.DialogResult.No Then
                Tracing.TraceInformation("Target File", ResourceMessages.BasPPT_Presve_COvrit)
                Connection.Init.OfficeUI.Status(ResourceMessages.BasPPT_Presve_COvrit)
                Return bRetVal
            Else
                Tracing.TraceInformation("Target File", ResourceMessages.BasPPT_Presve_WOvrit)
                Connection.Init.OfficeUI.Status(ResourceMessages.BasPPT_Presve_WOvrit)
            End If
        End If
        ' Save As a different file because macros are 
        ' enabled
        sAlertText = ResourceMessages.BasPPT_Presve_TrcIn1 & " '" & objPresentation.Name & "' " & _
                        ResourceMessages.BasPPT_Presve_TrcIn2 & " '" & objPFile.TargetFileFullName & "'..." & ResourceMessages.BasPPT_Presve_TrcIn3
        Tracing.TraceInformation("Target File", sAlertText)
        Connection.Init.OfficeUI.Status(sAlertText)
        ' From here on, errors in the save, close and reopen steps don't throw. The Err.Number
        ' test after reopening is what turns a failure into False.
        On Error Resume Next
        Dim objPSave As PowerPoint.Application
        objPSave = objPresentation.Application
        ' SaveCopyAs writes the target while the open presentation stays bound to its own file.
        objPresentation.SaveCopyAs(objPFile.TargetFileFullName, 11)
        System.Windows.Forms.Application.DoEvents()

        ' (3/5/2009) Close the Presentation to reduce 
        ' likelihood of Save file conflict.
        objPresentation.Saved = True

        objPresentation.Close()
        ' Success is judged by the file on disk, since errors from SaveCopyAs are suppressed
        ' above.
        If System.IO.File.Exists(objPFile.TargetFileFullName) Then
            bRetVal = True
            Tracing.TraceInformation("Target File", "'" & Dir(objPFile.TargetFileFullName) & "' " & ResourceMessages.BasPPT_PresPrm_Sved)
            Connection.Init.OfficeUI.Status("'" & Dir(objPFile.TargetFileFullName) & "' " & ResourceMessages.BasPPT_PresPrm_Sved)
        Else
            Tracing.TraceInformation("Target File", ResourceMessages.BasPPT_PresPrm_ErSv & " '" & objPFile.TargetFileFullName & "'.")
            Connection.Init.OfficeUI.Status(ResourceMessages.BasPPT_PresPrm_ErSv & " '" & objPFile.TargetFileFullName & "'.")
        End If
        ' Replaces the caller's reference with the reopened target; the source presentation is
        ' already closed. If the target was never written, the open fails and the result becomes
        ' False.
        objPresentation = PresentationOpen(objPFile.TargetFileFullName, objPFile.TargetFileExtension)
        If Err.Number <> 0 Or objPresentation Is Nothing Then
            bRetVal = False
            On Error GoTo 0
            Return bRetVal
        End If
        On Error GoTo 0
        PresentationSaveAs = bRetVal
    End Function
    ''' <summary>
    ''' Before compressing: a presentation never saved or with unsaved changes is compressed from
    ''' its file, so the user is asked to save it now (Save As dialog when it has no file yet).
    ''' Returns False when the user declines, cancels the Save As dialog or the save fails.
    ''' </summary>
    Public Function PresentationPromptUserSave(ByVal objPresentation As PowerPoint.Presentation) As Boolean
        Dim sMsg As String
        Dim sFileName As String
        ' A presentation with a path and nothing unsaved is compressed as is, with no prompt.
        If objPresentation.Path <> "" And objPresentation.Saved = MsoTriState.msoTrue Then
            Tracing.TraceInformation("Source File", "'" & objPresentation.Name & "': " & ResourceMessages.BasPPT_PresPrm_NoChg)
            Return True
        End If
        If objPresentation.Path = "" Then
            sMsg = ResourceMessages.BasPPT_PresPrm_NowSv
        Else
            sMsg = ResourceMessages.BasPPT_PresPrm_SvChg
        End If
        sMsg = "'" & objPresentation.Name & "'" & vbCrLf & sMsg & vbCrLf & vbCrLf & ResourceMessages.BasPPT_PresPrm_ChYs
        If Messager.DisplayPromptDlg(sMsg, ResourceMessages.BasPPT_PresPrm_ObriRa) <> System.Windows.Forms.DialogResult.Yes Then
            Connection.Init.OfficeUI.Status(ResourceMessages.BasePPT_PresPrm_NSve & " " & ResourceMessages.BasPPT_PresPrm_Canc)
            Return False
        End If
        ' An unsaved presentation gets a Save As dialog suggesting its current name. One with a
        ' path is saved over its own FullName.
        If objPresentation.Path = "" Then
            ' Nothing when the dialog is cancelled.
            sFileName = ShowFileSaveAsDialog(ResourceMessages.BasPPT_PresPrm_NowSv, "", objPresentation.Name)
            If sFileName = "" Then
                Connection.Init.OfficeUI.Status(ResourceMessages.BasePPT_PresPrm_NSve & " " & ResourceMessages.BasPPT_PresPrm_Canc)
                Return False
            End If
        Else
            sFileName = objPresentation.FullName
        End If
        Try
            objPresentation.SaveAs(sFileName)
        Catch ex As Exception
            Tracing.TraceError("Source File", ResourceMessages.BasPPT_PresPrm_ErSv & " '" & sFileName & "': " & ex.Message)
            Messager.ShowError(ResourceMessages.BasPPT_PresPrm_ErrSv & vbCrLf & "'" & sFileName & "'" & vbCrLf & vbCrLf & ex.Message, ResourceMessages.BasPPT_PresPrm_ObriRa)
            Return False
        End Try
        Connection.Init.OfficeUI.Status("'" & objPresentation.Name & "' " & ResourceMessages.BasPPT_PresPrm_Sved)
        Return True
    End Function
    ''' <summary>
    ''' The result means "cancel compression", not "open". It is True only when a single file is
    ''' targeted and the user answers No for a matching presentation. Batch runs close matches
    ''' silently and always return False.
    ''' </summary>
    Public Function IsTargetPresentationOpen(ByVal sTargetFile As String) As Boolean
        Dim objPresentation As PowerPoint.Presentation
        Dim i As Integer
        Dim iOpenCnt As Integer
        Dim bCancelCompress As Boolean

        iOpenCnt = Connection.PowerPointApp.Presentations.Count
        objPresentation = Nothing
        bCancelCompress = False

        If collFilesToCompress.Count = 1 Then
            ' (3/4/2009) Checks to see if the target file is open, and closes it if so.
            For i = iOpenCnt To 1 Step -1
                If sTargetFile = Connection.PowerPointApp.Presentations.Item(i).FullName.ToString Then
                    Select Case Messager.DisplayPromptDlg( _
                        ResourceMessages.BasPPT_TargtOpen1 & " " & sTargetFile & vbCrLf & vbCrLf & _
                        ResourceMessages.BasPPT_TargtOpen2, _
                        ResourceMessages.BasPPT_TargtOpen3)
                        Case System.Windows.Forms.DialogResult.Yes
                            Connection.PowerPointApp.Presentations.Item(i).Close()
                        Case System.Windows.Forms.DialogResult.No
                            bCancelCompress = True
                        ' A dialog result other than Yes or No leaves the presentation open and
                        ' doesn't cancel.
                        Case Else
                    End Select
                End If
            Next i
        Else
            ' Close all open Presentations only if MULTIPLE files are targeted to compress
            For i = iOpenCnt To 1 Step -1
                If sTargetFile = Connection.PowerPointApp.Presentations.Item(i).FullName.ToString Then
                    Connection.PowerPointApp.Presentations.Item(i).Close()
                End If
            Next i
        End If
        IsTargetPresentationOpen = bCancelCompress

    End Function
    ''' <summary>
    ''' Adds one child node under objParentNode for each picture and returns how many were listed,
    ''' or 0 when the slide reports none.
    ''' </summary>
    Public Function PresentationListSlidePictures(ByVal objTree As System.Windows.Forms.TreeView, _
        ByVal objParentNode As System.Windows.Forms.TreeNode, ByVal ModusShapes As clsModusShapes) As Integer
        Dim i As Integer
        Dim arrPicProps() As String
        Dim arrPictures() As String
        Dim sPictures As String
        Dim iCount As Integer = 0
        ' Returns list of picture images in slide separated by a tab
        ' Expects format of Name and ID in the following format: 
        ' "Name|ID<tab>"
        sPictures = ModusShapes.ListPictureNamesAndIDs()
        If sPictures <> "" Then
            ' Without trimming, a trailing tab would leave an empty last entry. That entry has no
            ' "|" field and would fail at arrPicProps(1).
            arrPictures = Split(sPictures.TrimEnd(ControlChars.Tab), vbTab)
            For i = LBound(arrPictures) To UBound(arrPictures)
                ' Returns the ID of the shape within this
                ' slide
                arrPicProps = Split(arrPictures(i), "|")
                ' Every entry must contain "|". The ID becomes the node key and the name its
                ' displayed text.
                objParentNode.Nodes.Add(arrPicProps(1), arrPicProps(0))
            Next i
            ' Counts tab-separated entries, e.g. "a|1<tab>b|2" gives 2. A trailing tab is
            ' dropped first, so "a|1<tab>" gives 1.
            iCount = UBound(arrPictures) - LBound(arrPictures) + 1
        End If

        PresentationListSlidePictures = iCount
    End Function
    ''' <summary>
    ''' Exports the slide at the 1-based iSlideNdx to sNewFileFullPath at half the slide size in
    ''' points. Errors are suppressed, so the result rests only on the file check below.
    ''' </summary>
    Public Function SlideExportAsImage(ByRef objPresentation As PowerPoint.Presentation, _
        ByRef iSlideNdx As Integer, ByVal sNewFileFullPath As String) As Boolean
        ' Make a PNG Graphic of the slide to view
        Dim objTSlide As PowerPoint.Slide
        Dim lSlideHeight As Integer ' Points
        Dim lSlideWidth As Integer
        On Error Resume Next
        objTSlide = objPresentation.Slides(iSlideNdx)
        ' set the size of the presentation thumbnail to
        ' 1/2 of the original's height and width
        lSlideHeight = objPresentation.PageSetup.SlideHeight * 0.5
        lSlideWidth = objPresentation.PageSetup.SlideWidth * 0.5
        objTSlide.Export(sNewFileFullPath, "png", lSlideWidth, lSlideHeight)
        On Error GoTo 0
        ' Dir returns an empty string for a missing file, and AndAlso reads the length only when
        ' the file exists. A zero-byte file counts as failure.
        If Dir(sNewFileFullPath) <> "" AndAlso _
            (New System.IO.FileInfo(sNewFileFullPath)).Length > 0 Then
            SlideExportAsImage = True
        Else
            SlideExportAsImage = False
        End If
    End Function
End Module
