' Compresses PowerPoint presentations, registered under the ppt and pps keys of a shared
' hashtable. InitializeFromFile must run first: it stores the source path and builds the target
' path from gsSuffix and the active entry of collFilesToCompress. Process then opens the source,
' or uses the add-in's active presentation when called from the add-in with exactly one file. It
' saves the presentation under the target name and runs clsModusMaster over the masters and
' clsModusSlide over each slide while showing a thumbnail. Finally it saves the result and closes
' it, or reopens a presentation. The pptPresentation field is what the thumbnail helpers export
' slides from, so they only work while Process holds it.
Option Explicit On 

Imports System.Runtime.InteropServices
Imports Microsoft.VisualBasic

Imports Leadtools
Imports Leadtools.Codecs

Namespace garlador

Public Class MSPowerPointProcessor
    Inherits DocumentProcessor
    ' **********************************************************************************************************
    ' Class:      MSPowerPointProcessor
    ' Purpose:    This is the PowerPoint object class.
    ' Parameters: None
    ' Returns:    Nothing
    ' **********************************************************************************************************
    Private SourceFilename_ As String
    ''' <summary>
    ''' Full output path, built by InitializeFromFile and read by Process, which also copies it back
    ''' into the active collection entry.
    ''' </summary>
    Private TargetFilename_ As String
    ''' <summary>
    ''' Presentation being compressed; Process sets it and clears it on every exit, and
    ''' LoadThumbnail and xLoadThumbnail read it.
    ''' </summary>
    Private pptPresentation As Microsoft.Office.Interop.PowerPoint.Presentation

    ''' <summary>
    ''' Each extension gets its own new instance; Hashtable.Add raises an error for a key already
    ''' present, so registering twice into one table fails.
    ''' </summary>
    Public Overloads Shared Sub RegisterProcessor(ByVal Hashtable_in As System.Collections.Hashtable)
        Hashtable_in.Add("ppt", New MSPowerPointProcessor)
        Hashtable_in.Add("pps", New MSPowerPointProcessor)
    End Sub

    ''' <summary>
    ''' Builds TargetFilename_ from the source path and the active collection entry; the result is
    ''' always True.
    ''' </summary>
    Public Overrides Function InitializeFromFile(ByVal Filename_in As String) As Boolean
        ' We get a file from the UI
        SourceFilename_ = Filename_in

        ' We create the target filename
        Dim TempFname_, TempExtension_ As String
        ' Extension includes the dot, so "C:\d\deck.ppt" gives ".ppt" and the next line leaves
        ' "C:\d\deck", and the default target becomes "C:\d\deck" + gsSuffix + ".ppt".
        TempExtension_ = New System.IO.FileInfo(SourceFilename_).Extension
        TempFname_ = Filename_in.Substring(0, SourceFilename_.Length - TempExtension_.Length)
        ' Final TargetFilename_ = TempFname_ + Suffix + extension
        ' Default Target Filename
        TargetFilename_ = TempFname_ + gsSuffix + TempExtension_

        ' If the target directory does not exist, create it
        If collFilesToCompress(collFilesToCompress.ActiveIndex).TargetFileFullName Is Nothing Then
            ' No target set on the entry, so the default path beside the source is kept.
            TargetFilename_ = TempFname_ + gsSuffix + TempExtension_

            ' If If the user selected a root directory to put the target 
            'files with directory structure
        ElseIf collFilesToCompress(collFilesToCompress.ActiveIndex).TargetFileFullName.Trim = String.Empty Then

            ' A blank or whitespace-only target is treated like no target.
            TargetFilename_ = TempFname_ + gsSuffix + TempExtension_

        Else
            ' A non-blank target is used as a directory that the output goes into.
            Dim tmp As String
            tmp = collFilesToCompress(collFilesToCompress.ActiveIndex).TargetFileFullName

            ' CreateDirectory makes any missing parent folders as well.
            If Not System.IO.Directory.Exists(tmp) Then
                Dim di As System.IO.DirectoryInfo
                di = System.IO.Directory.CreateDirectory(tmp)
            End If

            ' Try to establish if the first folder which will be created from 
            ' a ZIP file should be created with the name of the ZipFile
            ' Where will be a folder cretaed with the name of the ZipFile
            Dim FirstFolder As String = collFilesToCompress(collFilesToCompress.ActiveIndex).SourceFileName
            ' Drops the last four characters, so "talk.pps" becomes "talk"; a name shorter than
            ' four characters makes Left raise an error. The target below is plain concatenation,
            ' so TargetFileFullName needs a trailing separator for the file to land inside that
            ' folder.
            FirstFolder = Left(FirstFolder, FirstFolder.Length - 4)

            ' Use the new folder to unzip the selected file. This is the way
            ' that we maintain the folder structure of the selected 
            ' directory for the ZipFile compression
            TargetFilename_ = collFilesToCompress(collFilesToCompress.ActiveIndex).TargetFileFullName _
              + FirstFolder + gsSuffix + TempExtension_
        End If

        ' Nothing above reports failure; a bad path surfaces as an exception instead.
        Return True
    End Function

    ''' <summary>
    ''' Returns True after all masters and slides are processed and the result is saved, and False
    ''' when the target is already open, the save-as copy fails, or any master or slide step stops.
    ''' </summary>
    Public Overrides Function Process() As Boolean
        ' Process msg

        ' create objects 
        Dim oMast As New clsModusMaster
        ' Stays Nothing until just before the slide loop, where one instance is created and reused
        ' for every slide.
        Dim oSlds As clsModusSlide
        Dim oPrstFile As New clsPresentationFile
        Dim lSlide As Integer
        Dim lNumberOfSlides As Integer
        Dim sHdrMsg As String

        Dim oTimer As clsTimerFunction


        Dim sFileLocation As String

        ' Cleared first so the failure paths, which test for Nothing before closing, never close a
        ' presentation left from an earlier file.
        pptPresentation = Nothing

        ' Start compressing
        Tracing.TraceInformation(Me, ResourceMessages.MSPP_Pros_Open & ": " & SourceFilename_)
        Connection.Init.OfficeUI.Status(ResourceMessages.MSPP_Pros_Open & ": " & SourceFilename_)

        ' Stops before touching anything when the target is open.
        If IsTargetPresentationOpen(TargetFilename_) Then
            sHdrMsg = ResourceMessages.MSPP_Pros_UseCancl
            Tracing.TraceInformation(Me, sHdrMsg)
            Connection.Init.OfficeUI.Status(sHdrMsg)
            Return False
        End If

        'Sheet the selected presentation. Create a new Document 
        If Connection.IsCalledFromAddin And collFilesToCompress.Count = 1 Then
            ' With the add-in and a single file the user's open presentation is worked on
            ' directly, so later paths must not close it blindly.
            pptPresentation = Connection.PowerPointApp.ActivePresentation
        Else
            Dim sFileExtension As String
            sFileExtension = (New System.IO.FileInfo(SourceFilename_)).Extension
            ' Otherwise the source is opened from disk, and this processor owns that presentation.
            pptPresentation = PresentationOpen(SourceFilename_, sFileExtension)

        End If
        oPrstFile.SourceFileFullName = SourceFilename_
        oPrstFile.TargetFileFullName = TargetFilename_
        ' Writing the resolved target back means a second InitializeFromFile on this entry takes
        ' the folder branch with this full path.
        collFilesToCompress(collFilesToCompress.ActiveIndex).TargetFileFullName = TargetFilename_

        ' Create an exact copy of the File.
        If Not (PresentationSaveAs(pptPresentation, oPrstFile)) Then
            ' The header message and the target path are shown in a critical message box, then
            ' traced and put on the status bar.
            sHdrMsg = ResourceMessages.MSPP_Pros_UseCancl()
            Messager.DisplayCriticalInfo(sHdrMsg & vbNewLine & ResourceMessages.MSPP_Pros_UseCanclMsgBx & ":" & vbNewLine & vbNewLine _
              & TargetFilename_, sHdrMsg)
            Tracing.TraceInformation(Me, sHdrMsg)
            Connection.Init.OfficeUI.Status(sHdrMsg)
            ' Only a presentation that Process opened itself is closed; the add-in's active
            ' presentation is left open.
            If Not (Connection.IsCalledFromAddin And collFilesToCompress.Count = 1) Then
                If Not (pptPresentation Is Nothing) Then pptPresentation.Close()
            End If
            pptPresentation = Nothing
            Return False
        End If

        ' Brings the progress form to the front, only in the single-file add-in case.
        If Connection.IsCalledFromAddin And collFilesToCompress.Count = 1 Then
            ' Activate the Form
            AppActivate(ResourceMessages.frmPrg_FormName_txt())
        End If

        ' Initialises a time class to calculate 
        ' total compression time
        oTimer = New clsTimerFunction
        ' Start time function
        oTimer.StartTime()

        ' Go to master and iterate the masters
        If objCurrStandardCompression.ImageCompressMaster Then

            ' Masters run in a fixed order: handout, notes, title when present, then slide master;
            ' each uses Prepare, Process, Complete on the same oMast.
            sHdrMsg = ResourceMessages.MSPP_Pros_ProcesMSld()
            Tracing.TraceInformation(Me, sHdrMsg)
            Connection.Init.OfficeUI.Status(sHdrMsg)
            ' handout master
            oMast.Prepare(pptPresentation.HandoutMaster)
            ' A False from Process skips Complete and all later work and goes to the cancel path.
            If Not oMast.Process Then GoTo CCancel
            oMast.Complete()
            ' note master
            oMast.Prepare(pptPresentation.NotesMaster)
            If Not oMast.Process Then GoTo CCancel
            oMast.Complete()
            ' HasTitleMaster is tested first because not every presentation has a title master.
            If pptPresentation.HasTitleMaster Then
                ' Title master
                oMast.Prepare(pptPresentation.TitleMaster)
                If Not oMast.Process Then GoTo CCancel
                oMast.Complete()
            End If
            ' slide master
            oMast.Prepare(pptPresentation.SlideMaster)
            If Not oMast.Process Then GoTo CCancel
            oMast.Complete()
        End If

        ' The count is read once; the loop assumes slides are neither added nor removed while it
        ' runs.
        lNumberOfSlides = pptPresentation.Slides.Count
        ' oSlds is always Nothing here, so this runs once per Process call.
        If oSlds Is Nothing Then oSlds = New clsModusSlide

        ' slides proc msg

        For lSlide = 1 To lNumberOfSlides
            ' UserCancelled is checked before each slide, so a cancel takes effect at the next
            ' slide boundary.
            If Not UserCancelled Then
                sHdrMsg = ResourceMessages.MSPP_Pros_ProcesSld & " " & CStr(lSlide) & " " _
                    & ResourceMessages.MSPP_Pros_ProcesSld_of & " " & CStr(lNumberOfSlides)
                Tracing.TraceInformation(Me, sHdrMsg)
                Tracing.TracePanel2(ResourceMessages.ClsMdShp_Slide & " " & CStr(lSlide) & " " _
                    & ResourceMessages.MSPP_Pros_ProcesSld_of & " " & CStr(lNumberOfSlides))

                Connection.Init.OfficeUI.Status(sHdrMsg)
                ' The thumbnail is exported from the slide before it is processed, so it shows the
                ' slide as it was.
                LoadThumbnail(lSlide)

                ' Slide indexes are one-based, matching the loop from 1.
                oSlds.Prepare(pptPresentation.Slides(lSlide))
                ' Percent of slides reached; for slide 2 of 3 it is 66.67, which CInt rounds to
                ' 67, and for 3 of 3 it is exactly 100.
                Tracing.TraceSlideProgress(CInt(lSlide / lNumberOfSlides * 100))
                Tracing.TraceSlideLabel(sHdrMsg)

                ' Enable events to continue
                System.Windows.Forms.Application.DoEvents()

                ' This function executes all necessary steps to 
                ' process every slide. This is where all selected
                ' objects are processed
                If Not oSlds.Process Then GoTo CCancel

                ' Complete only runs when Process returned True.
                oSlds.Complete()
            Else
                ' Get out of the procedure
                GoTo CCancel
            End If
        Next

        ' Also reached when there are no slides, so the bar still ends at 100.
        Tracing.TraceSlideProgress(100)
        ' An unchanged presentation skips the save and reopen, and goes straight to closing.
        If Not pptPresentation.Saved Then
            ' Save this file
            sHdrMsg = ResourceMessages.MSPP_Pros_SaveChng() & ": '" & pptPresentation.Name & "'.  " & ResourceMessages.MSPP_Pros_SaveChngWt()
            Tracing.TraceInformation(Me, sHdrMsg)
            Connection.Init.OfficeUI.Status(sHdrMsg)

            ' June 2006, fixed a bug at version 1, there is a problem with the thumbnail.
            ' for OLE objects. At this point, thumbnail was not rendered. However
            ' the next call, OLE object after the save, thumbnail was rendered but
            ' the presentation was saved already and modified. It affected all nested
            ' OLE objects.
            sFileLocation = pptPresentation.FullName
            Dim pptApp As Microsoft.Office.Interop.PowerPoint.Application = pptPresentation.Application
            ' Saves to a ".tmp" copy next to FullName, and that copy later replaces the file,
            ' rather than saving in place.
            pptPresentation.SaveCopyAs(sFileLocation & ".tmp", Microsoft.Office.Interop.PowerPoint.PpSaveAsFileType.ppSaveAsDefault)
            System.Windows.Forms.Application.DoEvents()
            ' Marking it saved lets Close run without a save prompt.
            pptPresentation.Saved = Microsoft.Office.Core.MsoTriState.msoTrue
            ' The file must be closed before it can be deleted and replaced in the next two steps.
            pptPresentation.Close()
            ' Delete then Move swaps the ".tmp" copy into the original name, since File.Move does
            ' not overwrite.
            System.IO.File.Delete(sFileLocation)
            System.IO.File.Move(sFileLocation & ".tmp", sFileLocation)

            'Delete the original Document. Create our properly named Document.
            'NOTE that the Save here has overwritten the caller's file.
            pptPresentation = Nothing
            ' Resume Next keeps any error from the reopen from stopping Process; pptPresentation
            ' then stays Nothing.
            On Error Resume Next
            ' Reopens the target file after the swap so the closing steps below have a
            ' presentation to close.
            pptPresentation = PresentationOpen(oPrstFile.TargetFileFullName, oPrstFile.TargetFileExtension)
            ' Only this one error code is reported to the user; any other error is cleared without
            ' a message by the following line.
            If Err.Number = -2147467259 Then
                On Error GoTo 0
                sHdrMsg = ResourceMessages.MSPP_Pros_Error
                Messager.DisplayInfo(ResourceMessages.MSPP_Pros_ErrorMsgbx1 & ":  " & vbNewLine & vbNewLine _
                & oPrstFile.TargetFileFullName & vbNewLine & vbNewLine & sHdrMsg, ResourceMessages.MSPP_Pros_ErrorMsgbx2)
                Tracing.TraceInformation(Me, sHdrMsg)
                Connection.Init.OfficeUI.Status(sHdrMsg)
            End If
            ' Restores normal error handling for the rest of Process.
            On Error GoTo 0


            ' Delete MSOFFICE temporary files
            FileDelete(LFS_TempPath() & "mds*.tmp")
        End If

        ' Status goes out once the save path is done, or when no save was needed.
        sHdrMsg = ResourceMessages.MSPP_Pros_Saveing() & ": " & TargetFilename_
        Tracing.TraceInformation(Me, sHdrMsg)
        Connection.Init.OfficeUI.Status(sHdrMsg)

        ' Process MSGboxes and Show compression time
        oTimer.StopTime(ResourceMessages.MSPP_Pros_Comprsd)

        'Close this File

        If Connection.IsCalledFromAddin And collFilesToCompress.Count = 1 Then
            ' In the add-in case the compressed file is closed and the source reopened only when
            ' TargetFileIsCompressed is False; otherwise the result stays open for the user.
            If oPrstFile.TargetFileIsCompressed = False Then CloseCompressedFileAndReOpenOriginal(oPrstFile, pptPresentation)
        Else
            ' Outside the add-in case the presentation is closed if one is held; the reopen can
            ' leave it Nothing.
            If Not (pptPresentation Is Nothing) Then pptPresentation.Close()
        End If

        pptPresentation = Nothing

        sHdrMsg = ResourceMessages.MSPP_Pros_Fnsh()
        Tracing.TraceInformation(Me, sHdrMsg)
        Connection.Init.OfficeUI.Status(sHdrMsg)

        ' The entry is marked processed only on full success; the cancel path leaves the flag as
        ' it was.
        collFilesToCompress(collFilesToCompress.ActiveIndex).IsProcessed = True
        Return True

' Reached by GoTo from any failed master or slide step, or a cancel between slides.
CCancel:
        ' The add-in case always closes what is open and reopens the source, whatever
        ' TargetFileIsCompressed says.
        If Connection.IsCalledFromAddin And collFilesToCompress.Count = 1 Then
            CloseCompressedFileAndReOpenOriginal(oPrstFile, pptPresentation)
        Else
            If Not (pptPresentation Is Nothing) Then pptPresentation.Close()
        End If
        pptPresentation = Nothing

        sHdrMsg = ResourceMessages.MSPP_Pros_UsrCnclComprs()
        Tracing.TraceInformation(Me, sHdrMsg)
        Connection.Init.OfficeUI.Status(sHdrMsg)

        Return False

    End Function

    ''' <summary>
    ''' Both arguments are ByRef, so afterwards the caller's presentation variable refers to the
    ''' reopened source. objPresentation, when set, must be open when this is called, since it is closed first.
    ''' </summary>
    Private Sub CloseCompressedFileAndReOpenOriginal(ByRef objPFile As clsPresentationFile, ByRef objPresentation As Microsoft.Office.Interop.PowerPoint.Presentation)
        ' Three status messages are traced in turn, one before each step: closing, deleting and
        ' reopening.
        Dim sHdrMsg As String = ResourceMessages.MSPP_CloseReopn_cls & ":  " & objPFile.TargetFileName & "..."
        Tracing.TraceInformation(Me, sHdrMsg)
        Connection.Init.OfficeUI.Status(sHdrMsg)
        ' Close comes first; objPresentation is then replaced, so the caller's variable is no
        ' longer the closed object.
        If Not (objPresentation Is Nothing) Then objPresentation.Close()

        sHdrMsg = ResourceMessages.MSPP_CloseReopn_Dlt & ":  " & objPFile.TargetFileName & "..."
        Tracing.TraceInformation(Me, sHdrMsg)
        Connection.Init.OfficeUI.Status(sHdrMsg)

        sHdrMsg = ResourceMessages.MSPP_CloseReopn_Reopn
        Tracing.TraceInformation(Me, sHdrMsg)
        Connection.Init.OfficeUI.Status(sHdrMsg)
        ' Reopens from the stored source path and extension, so the result is the source, not the
        ' compressed target.
        objPresentation = PresentationOpen(objPFile.SourceFileFullName, objPFile.SourceFileExtension)
    End Sub

    ''' <summary>
    ''' Shows the given slide in the trace viewer by exporting it to a temporary image file, scaling
    ''' it to the viewer control and deleting the file; any exception is only traced.
    ''' </summary>
    Private Sub LoadThumbnail(ByVal iSlideIndex As Integer)

        Dim Bms As Bitmap
        Dim pptPresentation As Microsoft.Office.Interop.PowerPoint.Presentation

        Dim cb As Image.GetThumbnailImageAbort
        Dim bRetVal As Boolean
        Dim imgstream As System.IO.Stream
        Dim sTempFilename As String

        Try

            ' A fresh temporary file is made for each slide.
            sTempFilename = Util.MakeTempFile("", "garlador")

            ' The local variable shadows the field, so this copies the field into it.
            pptPresentation = Me.pptPresentation
            If Not pptPresentation Is Nothing Then
                ' Export the thumnail to the Temporany folder
                bRetVal = SlideExportAsImage(pptPresentation, iSlideIndex, sTempFilename)
                ' When the export fails nothing is shown, but the temporary file is still deleted
                ' below.
                If bRetVal Then

                    imgstream = System.IO.File.Open(sTempFilename, System.IO.FileMode.Open, System.IO.FileAccess.Read)
                    ' Create the image from the temporary folder
                    Bms = New Bitmap(imgstream)

                    ' cb is never assigned, so Nothing is passed as the abort callback; the
                    ' thumbnail is sized to the width and height of Tracing.LeadCtrl_.
                    Tracing.TraceLeadCtrl(Bms.GetThumbnailImage(Tracing.LeadCtrl_.Width, Tracing.LeadCtrl_.Height, cb, IntPtr.Zero))
                    ' The bitmap and stream are released before the temporary file is deleted,
                    ' since an open stream would lock it.
                    Bms.Dispose()
                    imgstream.Close()
                    imgstream = Nothing

                    System.Windows.Forms.Application.DoEvents()
                End If
            End If

            FileDelete(sTempFilename)

        Catch ex As Exception
            ' Only the message is traced; the caller's slide loop carries on.
            Tracing.TraceError(Me, ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Converts every Excel or MSGraph chart OLE shape on each slide into ordinary shapes, moving
    ''' its animation effects to the new shapes. A zero-size placeholder shape per slide holds the
    ''' effects during the ungroup. Resume Next means no error here reaches the caller.
    ''' </summary>
    Private Sub UngroupTheOLEs(ByRef presentation As Microsoft.Office.Interop.PowerPoint.Presentation)
        Dim oSlds As Microsoft.Office.Interop.PowerPoint.Slides
        Dim oSld As Microsoft.Office.Interop.PowerPoint.Slide
        Dim oShps As Microsoft.Office.Interop.PowerPoint.Shapes
        Dim oShp As Microsoft.Office.Interop.PowerPoint.Shape
        Dim arEffectForThisSld As System.Collections.ArrayList = Nothing
        Dim arEffectForThisShp As System.Collections.ArrayList = Nothing
        Dim oEffect As Microsoft.Office.Interop.PowerPoint.Effect
        ' Name given to the placeholder so it can be found and deleted after the loop over shapes.
        Dim sEffectHolder As String = "<ModusEffectHolder>"
        Dim oEffectHolderShape As Microsoft.Office.Interop.PowerPoint.Shape
        Dim newGroup As Microsoft.Office.Interop.PowerPoint.Shape
        Dim GraphicFrame As Microsoft.Office.Interop.PowerPoint.ShapeRange

        ' Covers the whole routine, so a chart that cannot be ungrouped is skipped and the loop
        ' goes on.
        On Error Resume Next
        If presentation Is Nothing = False Then
            oSlds = presentation.Slides
            For Each oSld In oSlds
                arEffectForThisSld = Nothing
                oShps = oSld.Shapes

                'create our thingy
                oEffectHolderShape = oSld.Shapes.AddShape(Microsoft.Office.Core.MsoAutoShapeType.msoShapeRectangle, 0, 0, 0, 0)
                ' The placeholder is added before the shape loop, so that loop also visits it; it
                ' is a rectangle, not OLE, so it is ignored.
                oEffectHolderShape.Name = sEffectHolder

                For Each oShp In oShps
                    arEffectForThisShp = Nothing
                    newGroup = Nothing
                    If oShp.Type = Microsoft.Office.Core.MsoShapeType.msoEmbeddedOLEObject Or _
                    oShp.Type = Microsoft.Office.Core.MsoShapeType.msoLinkedOLEObject Then
                        ' A substring match, so ProgIDs such as "Excel.Chart.8" or
                        ' "MSGraph.Chart.8" qualify whatever their version suffix.
                        If oShp.OLEFormat.ProgID.IndexOf("Excel.Chart.") > -1 Or oShp.OLEFormat.ProgID.IndexOf("MSGraph.Chart.") > -1 Then
                            ' Get animation for this slide which will make finding this shape's effects really nice.
                            If arEffectForThisSld Is Nothing Then GetAnimation(arEffectForThisSld, oSld)
                            ' Slide animations are collected only once per slide, at the first
                            ' chart found; this shape's effects are moved to the placeholder so
                            ' they survive the ungroup.
                            GetEffectForThisShp(arEffectForThisSld, arEffectForThisShp, oShp, oEffectHolderShape)

                            'need to copy the original formatting bec the This shape is pretty and this is ugly off course
                            oShp.PickUp()
                            ' Ungroup returns the pieces as a range; several pieces are grouped
                            ' again so the effects can point at one shape.
                            GraphicFrame = oShp.Ungroup()
                            If GraphicFrame.Count > 1 Then
                                newGroup = GraphicFrame.Group()
                            Else
                                newGroup = GraphicFrame.Item(1)
                            End If
                            ' Moves the rebuilt shape one step back in z-order.
                            If Not newGroup Is Nothing Then newGroup.ZOrder(Microsoft.Office.Core.MsoZOrderCmd.msoSendBackward)
                            If Not arEffectForThisShp Is Nothing Then
                                System.Windows.Forms.MessageBox.Show("animation " & arEffectForThisShp.Count)
                                If Not newGroup Is Nothing Then
                                    System.Windows.Forms.MessageBox.Show("yes 1 ")
                                    For Each oEffect In arEffectForThisShp
                                        System.Windows.Forms.MessageBox.Show("yes 2 ")
                                        ' Each saved effect is pointed at the rebuilt shape, which
                                        ' takes it off the placeholder before the placeholder is
                                        ' deleted.
                                        oEffect.Shape = newGroup
                                    Next
                                End If
                            End If
                        End If
                    End If
                Next
                'delete our effect holder
                oSld.Shapes.Item(sEffectHolder).Delete()
            Next
            ' Marks the presentation as saved so it does not count as changed.
            presentation.Saved = Microsoft.Office.Core.MsoTriState.msoTrue
        End If
        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' Fills animationArray with every effect that has a shape, from the main sequence and all
    ''' interactive sequences; it stays Nothing when the slide has none.
    ''' </summary>
    Private Sub GetAnimation(ByRef animationArray As System.Collections.ArrayList, ByRef oSld As Microsoft.Office.Interop.PowerPoint.Slide)
        Dim arEffect As Microsoft.Office.Interop.PowerPoint.Effect
        Dim oSqnceMain As Microsoft.Office.Interop.PowerPoint.Sequence
        oSqnceMain = oSld.TimeLine.MainSequence

        ' Effects without a shape are skipped, so every effect in the list has a shape whose name
        ' can be compared.
        For Each arEffect In oSqnceMain
            If Not arEffect.Shape Is Nothing Then
                If animationArray Is Nothing Then animationArray = New System.Collections.ArrayList
                animationArray.Add(arEffect)
            End If
        Next

        ' The main-sequence variable is reused as the loop variable for each interactive sequence.
        For Each oSqnceMain In oSld.TimeLine.InteractiveSequences
            For Each arEffect In oSqnceMain
                If Not arEffect.Shape Is Nothing Then
                    If animationArray Is Nothing Then animationArray = New System.Collections.ArrayList
                    animationArray.Add(arEffect)
                End If
            Next
        Next
    End Sub

    ''' <summary>
    ''' Moves every slide effect whose shape name equals the given shape's name onto the
    ''' placeholder, and collects them into shpEffects, which is created only when a match exists.
    ''' </summary>
    Private Sub GetEffectForThisShp(ByRef sldEffects As System.Collections.ArrayList, ByRef shpEffects As System.Collections.ArrayList, ByRef oShp As Microsoft.Office.Interop.PowerPoint.Shape, _
    ByRef oEffectHolder As Microsoft.Office.Interop.PowerPoint.Shape)

        Dim arEffect As Microsoft.Office.Interop.PowerPoint.Effect
        For Each arEffect In sldEffects
            ' Matching is by name, so effects on any other shape with the same name are moved too.
            If arEffect.Shape.Name = oShp.Name Then
                If shpEffects Is Nothing Then shpEffects = New System.Collections.ArrayList
                'change the effect holder shape so we can find this object later after ungrouping
                arEffect.Shape = oEffectHolder
                ' The effect is added after its shape is changed, so the list holds effects
                ' already on the placeholder.
                shpEffects.Add(arEffect)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Shows the slide in the first RasterImageViewer found inside a Panel on the active progress
    ''' form, using ImageObject to load and resize the exported image; errors are only traced.
    ''' </summary>
    Private Sub xLoadThumbnail(ByVal iSlideIndex As Integer)

        Dim ImagObj As ImageObject = Nothing
        Dim bRetVal As Boolean
        Dim osPresentation As Microsoft.Office.Interop.PowerPoint.Presentation
        Dim osPresentations As Microsoft.Office.Interop.PowerPoint.Presentations

        Dim strTempFilename As String

        Dim frmprg As Windows.Forms.Form
        Dim ctrl1, ctrlSub1 As Windows.Forms.Control

        Dim pbImage As Leadtools.WinForms.RasterImageViewer

        Try

            ' No active form, for example when another application has focus, means nothing is
            ' drawn.
            frmprg = Windows.Forms.Form.ActiveForm
            If frmprg Is Nothing Then Exit Sub
            ' An active form of another type makes CType raise, which the Catch below traces.
            frmprg = CType(frmprg, frmProgress)
            If frmprg Is Nothing Then Exit Sub

            ' Only controls directly inside a Panel are searched, one level deep.
            For Each ctrl1 In frmprg.Controls
                If TypeOf ctrl1 Is Windows.Forms.Panel Then
                    For Each ctrlSub1 In ctrl1.Controls
                        If TypeOf ctrlSub1 Is Leadtools.WinForms.RasterImageViewer Then
                            pbImage = CType(ctrlSub1, Leadtools.WinForms.RasterImageViewer)
                            ' BeginUpdate and EndUpdate bracket the image change so the viewer
                            ' repaints once.
                            pbImage.BeginUpdate()

                            strTempFilename = Util.MakeTempFile("", "garlador")

                            osPresentations = Connection.PowerPointApp.Presentations
                            osPresentation = Me.pptPresentation
                            If Not osPresentation Is Nothing Then
                                ' Export the thumnail to the Temporany folder
                                bRetVal = SlideExportAsImage(osPresentation, iSlideIndex, strTempFilename)
                                If bRetVal Then
                                    ' Create the image from the temporary folder
                                    ImagObj = ImageObject.CreateImageObject
                                    ImagObj.Load(strTempFilename)
                                    ' The image is scaled to the viewer's current size before it
                                    ' is assigned.
                                    ImagObj.Resize(pbImage.Width, pbImage.Height)
                                    pbImage.Image = ImagObj.BitmapImage
                                    System.Windows.Forms.Application.DoEvents()
                                End If
                            End If
                            FileDelete(strTempFilename)

                            ' Runs for each viewer found, even when no image was exported.
                            pbImage.EndUpdate()
                        End If
                    Next
                End If
            Next

        Catch ex As Exception
            Tracing.TraceError(Me, ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Clears only the stored paths; pptPresentation is already Nothing after Process returns.
    ''' </summary>
    Public Overrides Sub Cleanup()
        SourceFilename_ = ""
        TargetFilename_ = ""
    End Sub

End Class

End Namespace
