' Replaces pictures on a PowerPoint slide with re-encoded copies while keeping grouping, position,
' stacking order, visibility and animation. Prepare stores the slide's Shapes collection, and
' Process then does the work in three phases. First it ungroups every group into flat shapes,
' recording each one with the name of the group it came from. Next it runs ProcessShape on each
' non-group entry, which exports the picture to a temporary file, reloads it into an ImageObject,
' resizes it, saves it as PNG or JPG according to objCurrStandardCompression, and has
' CreatePowerPointShape swap the result in under the old name. Last it rebuilds the groups from
' the recorded parent names. Prepare must run before Process, and the collection built during
' ungrouping is the one CreatePowerPointShape later looks names up in.
Imports Microsoft.VisualBasic.Compatibility
Imports Alvilix.garlador

Public Class clsModusShapes

    ''' <summary>
    ''' Slide shape collection set by Prepare. Process walks it, the listing methods read it, and
    ''' CreatePowerPointShape adds replacement pictures to it, so replacements land on the same
    ''' slide as the shapes they replace.
    ''' </summary>
    Public PowerPointShapes As Microsoft.Office.Interop.PowerPoint.Shapes
    ''' <summary>
    ''' Flat record of every shape seen while ungrouping, together with the name of its parent
    ''' group. It is rebuilt on each Process run. Entries are read both by zero-based position
    ''' (Item(i - 1)) and by shape name.
    ''' </summary>
    Private ModusShapes_ As clsModusNameObjectCollection

    ''' <summary>
    ''' Adds to ModusShapes_ every shape in the collection that is not yet recorded, tagging it with
    ''' ParentShapeName_in. Shapes recorded in an earlier pass are left alone, so after an ungroup
    ''' only the newly exposed shapes receive the group's name as their parent.
    ''' </summary>
    Private Sub CollectNewShapes_(ByVal PowerPointShapes_in As Microsoft.Office.Interop.PowerPoint.Shapes, ByVal ParentShapeName_in As String)
        Dim PowerPointShape As Microsoft.Office.Interop.PowerPoint.Shape
        Dim ModusShape As clsModusShape

        For Each PowerPointShape In PowerPointShapes_in

            ModusShape = Nothing
            ' A failed lookup by name is swallowed, so ModusShape stays Nothing and the shape
            ' counts as new. A second shape with a name already recorded is treated as known and
            ' is not added again.
            On Error Resume Next
            ModusShape = ModusShapes_.Item(PowerPointShape.Name)
            On Error GoTo 0

            If ModusShape Is Nothing Then
                ModusShape = New clsModusShape
                Call ModusShape.AnimationAttach_2000(PowerPointShape, ParentShapeName_in)
                ' The entry is keyed by the Name the new clsModusShape reports after
                ' AnimationAttach_2000 has been given the PowerPoint shape.
                Call ModusShapes_.Add(ModusShape.Name, ModusShape)
            End If

        Next

    End Sub

    ''' <summary>
    ''' Flattens all groups, nested ones included, by repeatedly ungrouping the first group found
    ''' and recording what it exposed. The loop ends only after a full pass over the shapes finds no
    ''' group left.
    ''' </summary>
    Private Sub DisassembleShapes_(ByVal PowerPointShapes_in As Microsoft.Office.Interop.PowerPoint.Shapes)
        ' Disassemble Modus shapes if they are units
        Dim bAddedSingleUnit As Boolean
        Dim PowerPointShape As Microsoft.Office.Interop.PowerPoint.Shape
        Dim sShapeNameGrp As String

        ' A new collection is created here, so parent links from any earlier run are discarded
        ' before the top-level shapes are recorded with an empty parent name.
        Me.ModusShapes_ = New clsModusNameObjectCollection
        bAddedSingleUnit = True
        CollectNewShapes_(PowerPointShapes_in, "")
        Do While bAddedSingleUnit = True
            bAddedSingleUnit = False

            ' Ungrouping changes the collection being enumerated, so after one ungroup the scan
            ' exits and restarts from the first shape. A nested group comes out of its outer group
            ' as an ordinary shape, gets recorded with the outer group's name as its parent, and
            ' is ungrouped on a later pass.
            For Each PowerPointShape In PowerPointShapes_in
                If PowerPointShape.Type = Microsoft.Office.Core.MsoShapeType.msoGroup Then
                    ' The name has to be read before Ungroup, because the group shape no longer
                    ' exists afterwards.
                    sShapeNameGrp = PowerPointShape.Name
                    PowerPointShape.Ungroup()
                    Call CollectNewShapes_(PowerPointShapes_in, sShapeNameGrp)
                    bAddedSingleUnit = True
                    Exit For
                End If
            Next
        Loop
    End Sub


    ''' <summary>
    ''' Rebuilds each recorded group from the entries whose Parent matches that group's name, then
    ''' hands the new group shape back to its clsModusShape so animation can be reapplied.
    ''' </summary>
    Private Sub ReassembleShapes_(ByVal PowerPointApplication_in As Microsoft.Office.Interop.PowerPoint.Application, ByVal PowerPointShapes_in As Microsoft.Office.Interop.PowerPoint.Shapes)
        Dim i As Integer
        Dim j As Integer
        Dim CurrentGroupComponents() As String
        Dim GroupCount As Integer
        Dim ShapeRange As Microsoft.Office.Interop.PowerPoint.ShapeRange
        Dim ShapeRange2 As Microsoft.Office.Interop.PowerPoint.Shape
        Dim sTemp As String
        Dim ModusObject As clsModusShape
        Dim ModusObject2 As clsModusShape

        On Error GoTo 0

        ' Regroup the ungrouped shapes into their original groups
        For i = Me.ModusShapes_.Count To 1 Step -1
            ' The collection is zero-based, so the loop counter is shifted by one. The walk runs
            ' from the last entry back to the first, which regroups groups recorded in later
            ' ungroup passes (the inner ones) before the groups that contained them.
            ModusObject = Me.ModusShapes_.Item(i - 1)
            If ModusObject.ShapeType = Microsoft.Office.Core.MsoShapeType.msoGroup Then

                ' The array starts with one empty slot. If no entry names this group as its
                ' parent, that slot stays empty, Range raises, and the error branch below traces
                ' it.
                GroupCount = 0
                ReDim CurrentGroupComponents(GroupCount)
                For j = 1 To Me.ModusShapes_.Count
                    ModusObject2 = Me.ModusShapes_.Item(j - 1)
                    If ModusObject2.Parent = ModusObject.Name Then
                        GroupCount = GroupCount + 1
                        ' The array grows by one for each child found. For example, three children
                        ' leave indexes 0 to 2 filled with their names.
                        ReDim Preserve CurrentGroupComponents(GroupCount - 1)
                        CurrentGroupComponents(GroupCount - 1) = ModusObject2.Name
                    End If
                Next j

                ' Errors are trapped only around the Group call. A group that cannot be rebuilt is
                ' traced and skipped instead of stopping the regrouping of the rest.
                On Error Resume Next
                ShapeRange2 = PowerPointShapes_in.Range(CurrentGroupComponents).Group()
                If Err.Number <> 0 Then
                    garlador.Tracing.TraceInformation(Me, "Medium Error Renaming Group: " & ModusObject.Name)
                Else
                    Call ModusObject.AnimationReApply_2000(ShapeRange2)
                End If
                On Error GoTo 0

            End If
        Next
    End Sub


    ''' <summary>
    ''' Stores the shape collection that later calls work on. It sets the value to True itself and
    ''' returns it.
    ''' </summary>
    Public Function Prepare(ByVal PowerPointShapes_in As Microsoft.Office.Interop.PowerPoint.Shapes) As Boolean
        Dim bTemp As Boolean = False
        Me.PowerPointShapes = PowerPointShapes_in
        bTemp = True
        Return bTemp
    End Function


    Public Sub CompressBackGround()
    End Sub

    ''' <summary>
    ''' Runs the whole pass in order: ungroup, process each flat shape, regroup. A user cancel
    ''' returns False at once, before regrouping. A completed run returns True.
    ''' </summary>
    Public Function Process() As Boolean
        Dim l As Integer
        Dim lTotalShapes As Integer
        Dim sTemp As String
        Dim CurrModusShape As clsModusShape
        Dim bTemp As Boolean = False

        Call CompressBackGround()
        Call DisassembleShapes_(Me.PowerPointShapes)
        ' The total is taken once after ungrouping. The loop never runs when it is zero, so the
        ' percentage below never divides by zero.
        lTotalShapes = ModusShapes_.Count
        For l = 1 To Me.ModusShapes_.Count
            ' Pumps the message loop so the UI can repaint and a cancel request can set
            ' UserCancelled before the next shape.
            System.Windows.Forms.Application.DoEvents()
            If UserCancelled Then
                bTemp = False
                GoTo Process_Exit
            End If
            sTemp = ResourceMessages.ClsMdShp_Shp & " " & CStr(l) & _
                                          " " & ResourceMessages.MSPP_Pros_ProcesSld_of & _
                                          " " & CStr(lTotalShapes)
            Tracing.TracePanel3(sTemp)
            ' Progress is the share of entries reached. For example, entry 3 of 12 gives CInt(0.25
            ' * 100) = 25.
            Tracing.TraceShapeProgress(CInt((l / lTotalShapes) * 100))
            Call Tracing.TraceShapeLabel(sTemp)

            System.Windows.Forms.Application.DoEvents()
            CurrModusShape = Me.ModusShapes_.Item(l - 1)
            ' Group entries are skipped because their shapes were dissolved by ungrouping. Only
            ' their children are processed, and the group itself is rebuilt later.
            If CurrModusShape.ShapeType <> Microsoft.Office.Core.MsoShapeType.msoGroup Then
                Call ProcessShape(CurrModusShape.Shape)
            End If
            CurrModusShape = Nothing
        Next l
        Tracing.TraceShapeProgress(100)

        ' Regrouping runs after every replacement, so the rebuilt groups take in the new pictures,
        ' which were given back the old names.
        Call Me.ReassembleShapes_(Me.PowerPointShapes.Application, Me.PowerPointShapes)
        bTemp = True
Process_Exit:
        Return bTemp
    End Function


    ''' <summary>
    ''' Deletes a text box or autoshape that shows nothing: no visible fill, no visible line and no
    ''' text. It returns True only when a shape was deleted. Every other type, and any call while
    ''' the option is off, returns False.
    ''' </summary>
    Public Function DeleteIfEmptyShape(ByVal shape_In As Microsoft.Office.Interop.PowerPoint.Shape) As Boolean
        Dim bRetVal As Boolean
        Dim PPSh As Microsoft.Office.Interop.PowerPoint.Shape
        Dim sTemp As String

        ' test text boxes
        bRetVal = False
        If shape_In.Type = Microsoft.Office.Core.MsoShapeType.msoTextBox Or shape_In.Type = Microsoft.Office.Core.MsoShapeType.msoAutoShape Then
            ' check if deleting empty text boxes  or autoshapes is allowed
            If Not objCurrStandardCompression.DeleteEmtpyShapes Then
                ' Leaving here returns the Boolean default, False.
                Exit Function
            End If
            PPSh = shape_In
            ' All three tests must be msoFalse. A visible fill or line, or any text, keeps the
            ' shape.
            If PPSh.Fill.Visible = Microsoft.Office.Core.MsoTriState.msoFalse And _
                         PPSh.Line.Visible = Microsoft.Office.Core.MsoTriState.msoFalse And _
                         PPSh.TextFrame.HasText = Microsoft.Office.Core.MsoTriState.msoFalse Then
                sTemp = ResourceMessages.MdsShps_DelEmp_TrcIf
                If PPSh.Type = Microsoft.Office.Core.MsoShapeType.msoTextBox Then
                    sTemp = sTemp & " " & ResourceMessages.MdsShps_DelEmp_TrcIf1 & ": "
                Else
                    sTemp = sTemp & " " & ResourceMessages.MdsShps_DelEmp_TrcIf2 & ": "
                End If
                sTemp = sTemp & PPSh.Name
                Tracing.TraceInformation(Me, sTemp)
                PPSh.Delete()
                bRetVal = True
            End If
        End If
        Return bRetVal
    End Function

    Public Function Complete() As Boolean
        Dim bTemp As Boolean = False

        bTemp = True
        Return bTemp
    End Function

    ''' <summary>
    ''' Tells bitmaps apart by whether PowerPoint accepts a negative crop. Placeholders, and any
    ''' shape whose PictureFormat access throws, give False.
    ''' </summary>
    Public Function ShapeIsGIF(ByVal shape_In As Microsoft.Office.Interop.PowerPoint.Shape) As Boolean
        Dim bTemp As Boolean

        ' Dirty way to find out if the picture is a GIF.  There is no
        ' way to tell the format of the file.
        Dim xLeft As Single
        Dim xHeight As Single
        Dim xWidth As Single
        Dim sFileTemp As String
        Dim TestDirView As System.IO.FileInfo

        bTemp = False
        Try

            ' Don't do test if it is a placeholder
            If shape_In.Type = Microsoft.Office.Core.MsoShapeType.msoPlaceholder Then
                Exit Try
            End If

            ' try resizing the image, it we didn't get this error (must be a vector) then it cannot be a GIF
            If shape_In.PictureFormat.CropLeft = 0 Then
                ' A crop of -14.4 is written. If it reads back as 0, PowerPoint refused it and the
                ' shape is reported as a GIF.
                shape_In.PictureFormat.CropLeft = -14.4
                If shape_In.PictureFormat.CropLeft = 0 Then
                    bTemp = True
                    Exit Try
                End If
                ' The probe crop is reset so that a shape judged not to be a GIF keeps its
                ' original crop.
                shape_In.PictureFormat.CropLeft = 0
            End If


        Catch ex As Exception
            bTemp = False
        End Try
        Return bTemp

    End Function

    ''' <summary>
    ''' Decides which shapes ProcessShape may re-encode. Embedded bitmaps always count. Linked
    ''' pictures, OLE controls and placeholders count only with an AutoShapeType of -2 and no table.
    ''' Embedded and linked OLE objects count under the same test, and only when OptimizeOLEEmbedded
    ''' is on.
    ''' </summary>
    Public Function ShapeIsPicture(ByVal shape_In As Microsoft.Office.Interop.PowerPoint.Shape) As Boolean
        Dim bTemp As Boolean = False

        Select Case shape_In.Type
            ' take PP embedded bitmaps as pictures
            Case Microsoft.Office.Core.MsoShapeType.msoPicture
                bTemp = True
            Case Microsoft.Office.Core.MsoShapeType.msoLinkedPicture, Microsoft.Office.Core.MsoShapeType.msoOLEControlObject, Microsoft.Office.Core.MsoShapeType.msoPlaceholder
                ' The -2 and no-table tests keep out placeholders and controls that hold tables or
                ' ordinary shapes.
                If shape_In.AutoShapeType = -2 Then
                    If shape_In.HasTable = Microsoft.Office.Core.MsoTriState.msoFalse Then
                        bTemp = True
                    End If
                End If
            Case Microsoft.Office.Core.MsoShapeType.msoEmbeddedOLEObject, Microsoft.Office.Core.MsoShapeType.msoLinkedOLEObject
                Tracing.TraceInformation(Me, "OLE Object")
                ' With the OLE option off, these shapes fall through as not pictures and
                ' ProcessShape leaves them alone.
                If objCurrStandardCompression.OptimizeOLEEmbedded = True Then
                    If shape_In.AutoShapeType = -2 Then
                        If shape_In.HasTable = Microsoft.Office.Core.MsoTriState.msoFalse Then
                            bTemp = True
                        End If
                    End If
                End If
            Case Else
        End Select

        ShapeIsPicture = bTemp
    End Function

    Public Function ShapeIsGroup(ByVal shape_In As Microsoft.Office.Interop.PowerPoint.Shape) As Boolean
        Dim bTemp As Boolean = False

        If shape_In.Type = Microsoft.Office.Core.MsoShapeType.msoGroup Then
            bTemp = True
        End If

        ShapeIsGroup = bTemp
    End Function


    ''' <summary>
    ''' Returns the names of the picture shapes joined by tabs, with no trailing tab, for example
    ''' "Picture 1" &amp; vbTab &amp; "Picture 2". Shapes with empty names are skipped, and no
    ''' pictures gives "".
    ''' </summary>
    Public Function ListPictureNames() As String
        Dim PPShape As Microsoft.Office.Interop.PowerPoint.Shape
        Dim sShapeName As String = ""
        Dim sRetVal As String = ""

        For Each PPShape In PowerPointShapes
            sShapeName = ""
            If ShapeIsPicture(PPShape) Then
                sShapeName = PPShape.Name
                If sShapeName <> "" Then
                    If sRetVal <> "" Then
                        sRetVal = sRetVal & vbTab
                    End If
                    sRetVal = sRetVal & sShapeName
                End If
            End If
        Next PPShape
        ListPictureNames = sRetVal

    End Function

    ''' <summary>
    ''' Like ListPictureNames, but each name ends with "|" and nothing follows it, for example
    ''' "Picture 1|" &amp; vbTab &amp; "Picture 2|". Empty names are not filtered out here.
    ''' </summary>
    Public Function ListPictureNamesAndIDs() As String
        Dim PPShape As Microsoft.Office.Interop.PowerPoint.Shape
        Dim sRetVal As String

        For Each PPShape In PowerPointShapes
            If ShapeIsPicture(PPShape) Then
                If sRetVal <> "" Then
                    sRetVal = sRetVal & vbTab
                End If
                sRetVal = sRetVal & PPShape.Name & "|"
            End If
        Next PPShape
        ListPictureNamesAndIDs = sRetVal

    End Function

    ''' <summary>
    ''' Exports a picture shape straight to a file in the requested format. It returns True only if
    ''' a non-empty file results. When the version is below 10 it hands the work to
    ''' ShapeExportImage97_2000 instead.
    ''' </summary>
    Public Function ShapeExportImage_XP(ByVal shape_In As Microsoft.Office.Interop.PowerPoint.Shape, ByRef NewFileFullPath_in As String, ByVal Format_in As Microsoft.Office.Interop.PowerPoint.PpShapeFormat) As Boolean

        ' Not supported by
        ' PowerPoint97/2000
        ' PowerPoint XP/2003  -- pptsaveasPNG

        Dim lVersion As Integer
        lVersion = GetPowerPointVersion()
        ' Version values below 10 take the route through a temporary presentation, because this
        ' export call is not used for them.
        If lVersion < 10 Then   'PowerPoint97/2000
            Return ShapeExportImage97_2000(shape_In, NewFileFullPath_in, Format_in)
        End If

        On Error GoTo ShapeExport_Exit
        Dim bTemp As Boolean = False

        ' Non-pictures return False before anything is written.
        If ShapeIsPicture(shape_In) = False Then
            Return bTemp
        End If

        ' The export is placed relative to the slide, and the shape's own size is used for the
        ' output.
        shape_In.Export(NewFileFullPath_in, Format_in, , , Microsoft.Office.Interop.PowerPoint.PpExportMode.ppRelativeToSlide)

        Dim fiFileInfo As System.IO.FileInfo
        fiFileInfo = New System.IO.FileInfo(NewFileFullPath_in)
        ' If the export wrote nothing, FileInfo.Length raises. The error jumps to the handler and
        ' the method returns False.
        If fiFileInfo.Length <> 0 Then
            bTemp = True
        End If

' This label is reached both by normal fall-through, where Err.Number is 0 and nothing is traced,
' and by error jumps, which are traced.
ShapeExport_Exit:
        If Err.Number Then
            Tracing.TraceInformation(Me, ResourceMessages.MdsShps_ShExXP_TrcIf & " #" & Err.Number & ": " & Err.Description)
        End If
        Return bTemp
    End Function

    ' Can't export as a PNG OR GIF in PP97/2000
    Public Function ShapeExportImage97_2000(ByVal shape_In As Microsoft.Office.Interop.PowerPoint.Shape, ByRef NewFileFullPath_in As String, ByVal Format_in As Microsoft.Office.Interop.PowerPoint.PpShapeFormat) As Boolean

        ' Exports by pasting the shape onto a one-slide presentation sized exactly to it and
        ' exporting that slide. On any error the temporary presentation is closed and False is
        ' returned.
        On Error GoTo ShapeExport_Exit
        Dim PowerPointPresentationNew As Microsoft.Office.Interop.PowerPoint.Presentation
        Dim PowerPointShapes As Microsoft.Office.Interop.PowerPoint.ShapeRange
        Dim sFileTemp As String
        Dim PowerPointSlide As Microsoft.Office.Interop.PowerPoint.Slide
        Dim sFormat As String
        Dim bTemp As Boolean = False


        ' Shapes under 72 points (one inch) in either dimension are not exported and give False.
        If shape_In.Height < 72.0 Or shape_In.Width < 72.0 Then
            Return bTemp
        End If

        ' The presentation is opened without a window, so the copy and export stay out of sight.
        PowerPointPresentationNew = Connection.PowerPointApp.Presentations.Add(Microsoft.Office.Core.MsoTriState.msoFalse)
        sFormat = "PNG"
        With PowerPointPresentationNew.PageSetup
            .SlideSize = Microsoft.Office.Interop.PowerPoint.PpSlideSizeType.ppSlideSizeCustom
            .SlideHeight = shape_In.Height
            .SlideWidth = shape_In.Width
        End With
        PowerPointSlide = PowerPointPresentationNew.Slides.Add(1, Microsoft.Office.Interop.PowerPoint.PpSlideLayout.ppLayoutBlank)
        ' Copy goes through the system clipboard, so whatever the clipboard held before is
        ' replaced.
        shape_In.Copy()
        ' Paste method returns a ShapeRange collection that represents the pasted shapes, including pasted slides
        PowerPointShapes = PowerPointSlide.Shapes.Paste
        With PowerPointShapes
            ' The pasted shape is moved to the origin so that it fills the slide, which has the
            ' shape's own height and width.
            .Left = 0#
            .Top = 0#
        End With

        ' WMF needs to be exported as WMF, NOT PNG
        Select Case Format_in
            Case Microsoft.Office.Interop.PowerPoint.PpShapeFormat.ppShapeFormatWMF
                sFormat = "WMF"
            Case Microsoft.Office.Interop.PowerPoint.PpShapeFormat.ppShapeFormatPNG
                sFormat = "PNG"
            Case Microsoft.Office.Interop.PowerPoint.PpShapeFormat.ppShapeFormatGIF
                sFormat = "GIF"
        End Select

        ' The pixel size passed in equals the shape's size in points, rounded by CInt. For
        ' example, a shape 150.4 by 90.6 points becomes 150 by 91 pixels.
        PowerPointSlide.Export(NewFileFullPath_in, sFormat, CInt(shape_In.Width), CInt(shape_In.Height))

        PowerPointPresentationNew.Close()
        PowerPointPresentationNew = Nothing

        ' Success is judged only by whether the file exists afterwards, not by its size.
        If Dir(NewFileFullPath_in) <> "" Then
            ShapeExportImage97_2000 = True
            Exit Function
        End If
        Return bTemp

ShapeExport_Exit:
        If Err.Number Then
            Tracing.TraceInformation(Me, ResourceMessages.MdsShps_ShEx97_2k_Tr & " #" & Err.Number & ": " & Err.Description)
        End If
        ' The temporary presentation is closed on the error path too, so a hidden presentation is
        ' not left open in PowerPoint.
        If PowerPointPresentationNew IsNot Nothing Then PowerPointPresentationNew.Close()
        Return bTemp
    End Function


    ''' <summary>
    ''' The output file is gurenteed to exist off the target directory
    ''' </summary>
    Private Function LoadImageFile(ByRef shape_In As Microsoft.Office.Interop.PowerPoint.Shape, ByRef sFile As String) As Boolean
        ' Fills sFile with the path of the file ExportEmfShape produces and returns whether that
        ' file exists. When the version is below 10 it returns False and leaves sFile unchanged.
        Dim sExportedFile As String
        Dim bTemp As Boolean = False
        Dim DirView As System.IO.DirectoryInfo
        Dim lVersion As Integer

        Try
            Tracing.TraceInformation(Me, "LoadImageFile start 1")
            lVersion = GetPowerPointVersion()
            If lVersion < 10 Then  'PowerPoint 97/2000
                GoTo LoadImageFile_Exit
            End If
            ' ExportEmfShape sets sExportedFile through its ByRef parameter. The returned folder
            ' is not needed here.
            DirView = Me.ExportEmfShape(shape_In, sExportedFile)
            sFile = sExportedFile
            bTemp = System.IO.File.Exists(sExportedFile)
            System.Windows.Forms.Application.DoEvents()
        Catch ex As Exception
            bTemp = False
        End Try

LoadImageFile_Exit:
        Return bTemp
    End Function

    ''' <summary>
    ''' Runs only for placeholders whose AutoShapeType is a rectangle. Every other shape returns at
    ''' once, and errors are traced, not raised.
    ''' </summary>
    Public Sub ProcessPhotoImage(ByRef shape_In As Microsoft.Office.Interop.PowerPoint.Shape)
        Dim bWasCreatedOK As Boolean
        Dim bTemp As Boolean = False
        Dim bImageCopyCreated As Boolean
        Dim ImageObject As ImageObject = Nothing
        Dim sFileLoaded As String
        Dim ImageRange As Single

        Try
            Tracing.TraceInformation(Me, "ProcessPhotoImage start")
            If shape_In.Type = Microsoft.Office.Core.MsoShapeType.msoPlaceholder AndAlso _
                shape_In.AutoShapeType = Microsoft.Office.Core.MsoAutoShapeType.msoShapeRectangle Then
            Else
                Exit Sub
            End If

            System.Windows.Forms.MessageBox.Show(CInt(shape_In.Type) & " " & CInt(shape_In.AutoShapeType) & " " & CInt(shape_In.PlaceholderFormat.Type))
            shape_In.Export("C:\Bim.wmf", Microsoft.Office.Interop.PowerPoint.PpShapeFormat.ppShapeFormatEMF)
            bWasCreatedOK = Me.LoadImageFile(shape_In, "C:\Bim1.emf")
            System.Windows.Forms.Application.DoEvents()

            Tracing.TraceInformation(Me, "ProcessPhotoImage start 4 " & sFileLoaded)

        Catch ex As Exception
            Tracing.TraceError(Me, vbTab & ResourceMessages.MdsShps_PrcShp_TWUS & ": " & ex.Message)
        Finally

        End Try

    End Sub

    ''' <summary>
    ''' Replaces one picture shape with a re-encoded copy. Tiny shapes, non-pictures and GIFs are
    ''' left as they are. Rotation, line, color mode, brightness and contrast are saved and
    ''' neutralised before export, then put back on the replacement. Every error is traced and
    ''' swallowed, so one bad shape does not stop Process.
    ''' </summary>
    Public Sub ProcessShape(ByVal shape_In As Microsoft.Office.Interop.PowerPoint.Shape)
        Dim PowerPointShapeNew As Microsoft.Office.Interop.PowerPoint.Shape
        Dim bLoadOk As Boolean
        Dim bTemp As Boolean = False
        Dim bImageCopyCreated As Boolean
        Dim ImageObject As ImageObject = Nothing
        Dim sFileLoaded As String
        Dim mShRotate As Single
        Dim mShBrightness As Single
        Dim mShContrast As Single
        Dim mShZoom As Single
        Dim lVersion As Integer
        Dim ImageRange As Single

        Try
            ' Only shapes under one point in both directions are skipped. A shape that is thin in
            ' one direction only is still processed.
            If shape_In.Height < 1 And shape_In.Width < 1 Then Exit Sub
            If Not Me.ShapeIsPicture(shape_In) Then Exit Sub
            If ShapeIsGIF(shape_In) Then Exit Sub

            ' The result goes into CurrShapeIsTransparent, which is read from outside this method.
            ' LoadPictureFile uses it to choose PNG export, so this probe must run before
            ' LoadPictureFile.
            CurrShapeIsTransparent = ShapeIsTransparent(shape_In)

            lVersion = GetPowerPointVersion()
            ' OLE objects take a separate route. When the version is below 10 they get a solid
            ' fill and then continue down the normal picture route. Otherwise they are exported
            ' once as GIF and jump straight to the replacement step, skipping the resize and
            ' re-save.
            If shape_In.Type = Microsoft.Office.Core.MsoShapeType.msoEmbeddedOLEObject Or shape_In.Type = Microsoft.Office.Core.MsoShapeType.msoLinkedOLEObject Then
                If lVersion < 10 Then  'PowerPoint 97/2000
                    With shape_In
                        .Fill.ForeColor.RGB = &HC0FFFF
                        .Fill.Solid()
                    End With
                Else ' PowerPoint XP/2003
                    sFileLoaded = Util.MakeTempFile("", "garlador")
                    bLoadOk = ShapeExportImage_XP(shape_In, sFileLoaded, Microsoft.Office.Interop.PowerPoint.PpShapeFormat.ppShapeFormatGIF)
                    Tracing.TraceInformation(Me, ResourceMessages.MdsShps_PrcShp_TrIf)
                    If bLoadOk = False Then Exit Sub
                    GoTo Load_Image_Exit
                End If
            End If

            ' Rotation is zeroed before export so the exported image is upright. The saved angle
            ' is put back on the replacement shape afterwards.
            With shape_In
                mShRotate = .Rotation
                If .Rotation <> 0 Then
                    .IncrementRotation(-.Rotation)
                End If
                ' The outline is hidden so that it is not drawn into the exported image.
                If .Line.Visible = Microsoft.Office.Core.MsoTriState.msoTrue Then .Line.Visible = Microsoft.Office.Core.MsoTriState.msoFalse

                If .Type = Microsoft.Office.Core.MsoShapeType.msoPicture Then
                    ' For recolored pictures (grayscale and the like), brightness and contrast are
                    ' saved and the color type is reset to automatic, so the export holds the
                    ' original colors. The saved values are reapplied after replacement.
                    If .PictureFormat.ColorType <> Microsoft.Office.Core.MsoPictureColorType.msoPictureAutomatic Then
                        mShBrightness = .PictureFormat.Brightness
                        mShContrast = .PictureFormat.Contrast
                        .PictureFormat.ColorType = Microsoft.Office.Core.MsoPictureColorType.msoPictureAutomatic

                    End If
                End If
            End With

            ' LoadPictureFile puts a new temporary file path into sFileLoaded and exports the
            ' shape to it as PNG or WMF.
            bLoadOk = LoadPictureFile(shape_In, sFileLoaded)
            If bLoadOk Then
                ImageObject = ImageObject.CreateImageObject
                If ImageObject.Load(sFileLoaded) = False Then
                    Tracing.TraceWarning(Me, ResourceMessages.MdsShps_PrcShp_TrWL)
                    GoTo Process_Exit
                End If
                ' resize the image
                If Not objCurrStandardCompression.CompressionType = IMAGE_FORMAT.IF_PNG Then
                    ' When resizing is enabled, both sides are scaled by the factor ResizeFactor
                    ' returns for this shape. For example, a factor of 0.5 turns a 1200x800 image
                    ' into 600x400. PNG output is never resized.
                    If objCurrStandardCompression.ImageResizeOversized Then
                        ImageRange = objCurrStandardCompression.ResizeFactor(shape_In)
                        If Not ImageObject.Resize(CInt(ImageObject.Width * ImageRange), CInt(ImageObject.Height * ImageRange)) Then
                            Tracing.TraceWarning(Me, ResourceMessages.MdsShps_PrcShp_TWOS)
                            GoTo Process_Exit
                        End If
                    End If
                End If

                ' The exported file has already been read into ImageObject, so it is deleted and a
                ' fresh temporary path takes its place for the re-encoded image.
                IO.File.Delete(sFileLoaded)
                sFileLoaded = Util.MakeTempFile("", "garlador")
                ' Save resized image
                If objCurrStandardCompression.CompressionType = IMAGE_FORMAT.IF_PNG Then
                    ' PNG
                    bImageCopyCreated = ImageObject.SavePNG(sFileLoaded)
                ElseIf objCurrStandardCompression.CompressionType = IMAGE_FORMAT.IF_JPG Then
                    ' JPG
                    bImageCopyCreated = ImageObject.SaveJPG(sFileLoaded, 1.0F)
                Else
                    ' Compression types other than PNG and JPG stop here. The temporary file is
                    ' removed at Process_Exit and the shape is left unchanged.
                    Tracing.TraceWarning(Me, vbTab & ResourceMessages.MdsShps_PrcShp_TWUS)
                    GoTo Process_Exit
                End If
            End If

            ' When the export failed, this returns without touching the shape.
            If bLoadOk = False Then Exit Sub ' non JPEG file type to be processed
Load_Image_Exit:
            ' Check to see if image is converted to JPG format successfully
            If New System.IO.FileInfo(sFileLoaded).Length > 0 Then
                ' CreatePowerPointShape takes the shape ByRef, so afterwards shape_In refers to
                ' the new picture. The brightness, contrast and rotation restored below are
                ' therefore applied to the replacement.
                Call CreatePowerPointShape(sFileLoaded, shape_In, PowerPointShapeNew)
                If shape_In.Type = Microsoft.Office.Core.MsoShapeType.msoPicture Then
                    ' When both saved values are zero, which is also the case when the color type
                    ' was never changed, nothing is written.
                    If Not (mShBrightness = 0) Or Not (mShContrast = 0) Then
                        shape_In.PictureFormat.Brightness = mShBrightness
                        shape_In.PictureFormat.Contrast = mShContrast
                    End If
                End If
                If Not (mShRotate = 0) Then shape_In.Rotation = mShRotate
            End If

            ' Every file in the temp folder matching garlador*.tmp is removed, not only the files
            ' made for this shape.
            FileDelete(Util.GetTempPath() & "garlador*.tmp")

Process_Exit:
            ' Clean up temporary image file
            If sFileLoaded <> "" Then IO.File.Delete(sFileLoaded)


        Catch ex As Exception
            Tracing.TraceError(Me, vbTab & ResourceMessages.MdsShps_PrcShp_TWUS & ": " & ex.Message)
        Finally
        End Try
    End Sub

    ''' <summary>
    ''' Puts a picture from sFile in place of shape_In. The new picture has the same box,
    ''' formatting, name, visibility and stacking position, and its animation is reapplied. On
    ''' return shape_In points to the new picture.
    ''' </summary>
    Public Function CreatePowerPointShape(ByVal sFile As String, ByRef shape_In As Microsoft.Office.Interop.PowerPoint.Shape, ByRef PowerPointShapeNew As Microsoft.Office.Interop.PowerPoint.Shape) As Object
        Dim bTemp As Object
        Dim ShapeVisible As Microsoft.Office.Core.MsoTriState
        Dim ModusShapeTemp As clsModusShape
        Dim sTemp() As String

        ShapeVisible = shape_In.Visible
        ' PickUp copies the old shape's formatting so that Apply can paste it onto the new
        ' picture.
        shape_In.PickUp()

        ' The picture is embedded, not linked, so it does not depend on the temporary file, which
        ' callers delete afterwards.
        PowerPointShapeNew = PowerPointShapes.AddPicture(sFile, _
                Microsoft.Office.Core.MsoTriState.msoFalse, _
                Microsoft.Office.Core.MsoTriState.msoTrue, _
                shape_In.Left, shape_In.Top, _
                shape_In.Width, _
                shape_In.Height)

        On Error Resume Next
        ' A temporary name that includes the old name avoids a clash while both shapes exist. A
        ' failed rename is ignored.
        PowerPointShapeNew.Name = "<ModusShpNameTemp>" & shape_In.Name
        On Error GoTo 0

        ' The clsModusShape is found by the old shape's name, which is the key CollectNewShapes_
        ' recorded. It carries the animation over and supplies the name to restore.
        ModusShapeTemp = ModusShapes_.Item(shape_In.Name)
        ModusShapeTemp.Name = shape_In.Name
        With PowerPointShapeNew
            .Apply()
            ' Fill transparency is copied only when both shapes have solid fills. The fill is then
            ' hidden either way, so only the picture itself shows.
            If (shape_In.Fill.Type = Microsoft.Office.Core.MsoFillType.msoFillSolid And _
                    .Fill.Type = Microsoft.Office.Core.MsoFillType.msoFillSolid) Then
                .Fill.Transparency = shape_In.Fill.Transparency
            End If
            .Fill.Visible = Microsoft.Office.Core.MsoTriState.msoFalse
            ' The new picture goes to the back and then moves forward one step at a time until it
            ' reaches the old shape's Z position. This search runs only when the slide has fewer
            ' than 150 shapes. With more, the picture stays at the back.
            .ZOrder(Microsoft.Office.Core.MsoZOrderCmd.msoSendToBack)
            If shape_In.Parent.Shapes.Count < 150 Then
                Do Until .ZOrderPosition >= shape_In.ZOrderPosition
                    .ZOrder(Microsoft.Office.Core.MsoZOrderCmd.msoBringForward)
                Loop
            End If
        End With

        ' Deleting the old shape frees its name. The ByRef parameter is then pointed at the
        ' replacement for the caller.
        shape_In.Delete()
        shape_In = PowerPointShapeNew

        On Error Resume Next
        ' Renaming back to the old name lets ReassembleShapes_ find the picture by the name stored
        ' in the group's child list. A failure in the rename or the visibility restore is traced
        ' as a warning, not raised.
        shape_In.Name = ModusShapeTemp.Name
        shape_In.Visible = ShapeVisible
        If Err.Number Then
            ReDim sTemp(6)
            sTemp(0) = ResourceMessages.MdsShps_CrPPTSh_TW1
            sTemp(1) = " "
            sTemp(2) = shape_In.Name
            sTemp(3) = " "
            sTemp(4) = ResourceMessages.MdsShps_CrPPTSh_TW2
            sTemp(5) = " "
            sTemp(6) = ModusShapeTemp.Name
            Tracing.TraceWarning(Me, String.Concat(sTemp))
        End If
        On Error GoTo 0


        ' Animation is reapplied only after the rename, on the final shape.
        Call ModusShapeTemp.AnimationReApply_2000(shape_In)

    End Function

    ''' <summary>
    ''' Returns True only for files over 50 KB after rounding. For example, 52000 bytes gives 50.78,
    ''' which rounds to 51, so True. 51300 bytes gives 50.1, which rounds to 50, so False, and the
    ''' size is traced.
    ''' </summary>
    Private Function ProperSizeToCompress(ByVal sFile As String) As Boolean
        Dim bTemp As Boolean = False
        Dim lFileSize As Integer

        lFileSize = CInt(FileLen(sFile) / 1024)
        If lFileSize > 50 Then
            bTemp = True
        Else
            Tracing.TraceInformation(Me, ResourceMessages.MdsShps_PrSize_TrIf & ":  " & CStr(lFileSize) & "k")
        End If

        Return bTemp
    End Function

    ''' <summary>
    ''' Checks whether a picture lets its background show through. It exports the picture as PNG,
    ''' fills a hidden duplicate with a solid color, exports that, and compares the two file sizes.
    ''' A size change means the fill showed through. Embedded and linked OLE objects are always
    ''' reported as transparent.
    ''' </summary>
    Private Function ShapeIsTransparent(ByRef shape_In As Microsoft.Office.Interop.PowerPoint.Shape) As Boolean
        Dim bTemp As Boolean = False
        Dim lFileSize As Integer
        Dim lFileSizeOriginal As Integer
        Dim bOk As Boolean
        Dim sOriginalFile As String
        Dim ppsDuplicate As Microsoft.Office.Interop.PowerPoint.ShapeRange
        Dim ppShapeTemp As Microsoft.Office.Interop.PowerPoint.Shape
        Dim lVersion As Integer


        If shape_In.Type = Microsoft.Office.Core.MsoShapeType.msoEmbeddedOLEObject Or shape_In.Type = Microsoft.Office.Core.MsoShapeType.msoLinkedOLEObject Then
            bTemp = True
            GoTo ShapeIsTransparent_Exit
        End If

        ' Both exports write to this same path, so the first file's size has to be read before the
        ' second export overwrites it.
        sOriginalFile = LFS_TempFileName("", "mds")
        bOk = ShapeExportImage_XP(shape_In, sOriginalFile, Microsoft.Office.Interop.PowerPoint.PpShapeFormat.ppShapeFormatPNG)
        lFileSizeOriginal = CInt(FileLen(sOriginalFile))

        ' The probe works on a duplicate, so the original shape's fill is never changed.
        ppsDuplicate = shape_In.Duplicate
        ppShapeTemp = ppsDuplicate.Item(1)

        lVersion = GetPowerPointVersion()
        If lVersion < 10 Then  'PowerPoint 97/2000
            System.Windows.Forms.Application.DoEvents()
        Else
            ppShapeTemp.Visible = Microsoft.Office.Core.MsoTriState.msoFalse
        End If
        ' The solid fill only changes the exported pixels where the picture lets the background
        ' through.
        ppShapeTemp.Fill.ForeColor.RGB = &HC0FFFF
        ppShapeTemp.Fill.Solid()
        ppShapeTemp = Nothing

        bOk = ShapeExportImage_XP(ppsDuplicate.Item(1), sOriginalFile, Microsoft.Office.Interop.PowerPoint.PpShapeFormat.ppShapeFormatPNG)
        ' The duplicate is deleted right after its export, so the slide ends up unchanged.
        ppsDuplicate.Delete()

        lFileSize = CInt(FileLen(sOriginalFile))
        ' All mds*.tmp files in the temp folder are removed, including the probe file.
        FileDelete(LFS_TempPath() & "mds*.tmp")

        ' pictures of less than 30000 do not need tranparency flag set

        If lFileSizeOriginal > 30000 Then
            ' has a clear solid background
            If lFileSize > lFileSizeOriginal Then
                ' For files over 30000 bytes, a difference of 0.5% or less counts as noise. For
                ' example, 40000 against 40100 gives 0.9975, so not transparent. 40000 against
                ' 50000 gives 0.8, so transparent.
                If lFileSizeOriginal / lFileSize > 0.995 Then
                    bTemp = False
                Else
                    bTemp = True
                End If
            ElseIf lFileSizeOriginal > lFileSize Then
                ' Same tolerance when the filled copy is smaller. For example, 40000 against 39900
                ' gives 0.9975, so not transparent.
                If lFileSize / lFileSizeOriginal > 0.995 Then
                    bTemp = False
                Else
                    bTemp = True
                End If
            ElseIf lFileSizeOriginal = lFileSize Then
                bTemp = False
            Else
                bTemp = True
            End If
        Else
            ' For files of 30000 bytes or less, any size difference at all marks the picture as
            ' transparent.
            If lFileSizeOriginal = lFileSize Then
                bTemp = False
            Else
                bTemp = True
            End If
        End If

ShapeIsTransparent_Exit:
        Return bTemp

    End Function


    ''' <summary>
    ''' Creates a new temporary path in sFile and exports the shape there. PNG is used when
    ''' compression tactic A is active or the shape was found transparent, and WMF otherwise. It
    ''' returns the export's success, and any exception gives False.
    ''' </summary>
    Private Function LoadPictureFile(ByRef shape_In As Microsoft.Office.Interop.PowerPoint.Shape, ByRef sFile As String) As Boolean
        Dim bTemp As Boolean = False
        Dim bOK As Boolean

        Try
            sFile = Util.MakeTempFile("", "garlador")
            If gsAlgorithmTactic = ALGORITHM_TACTIC.COMPRESSION_TACTIC_A Or _
                    CurrShapeIsTransparent = True Then
                bOK = ShapeExportImage_XP(shape_In, sFile, Microsoft.Office.Interop.PowerPoint.PpShapeFormat.ppShapeFormatPNG)
                Tracing.TraceInformation(Me, ResourceMessages.MdsShps_LdFl_TrIf & ":  PNG")
            Else
                bOK = ShapeExportImage_XP(shape_In, sFile, Microsoft.Office.Interop.PowerPoint.PpShapeFormat.ppShapeFormatWMF)
                Tracing.TraceInformation(Me, ResourceMessages.MdsShps_LdFl_TrIf & ":  WMF")
            End If
            System.Windows.Forms.Application.DoEvents()
            If bOK Then
                bTemp = True
            End If
        Catch ex As Exception
            bTemp = False
        Finally
        End Try
        Return bTemp
    End Function

    ''' <summary>
    ''' Guesses whether a shape holds vector data by saving a one-slide copy of it as HTML and
    ''' looking at the image files PowerPoint writes. A .wmz file gives WMF, a .emz file gives EMF,
    ''' and everything else, including any error, gives JPG.
    ''' </summary>
    Private Function GetFormatOfShape(ByRef shape_In As Microsoft.Office.Interop.PowerPoint.Shape) As Microsoft.Office.Interop.PowerPoint.PpShapeFormat
        Dim PowerPointPresentationNew As Microsoft.Office.Interop.PowerPoint.Presentation
        Dim PowerPointShapes As Microsoft.Office.Interop.PowerPoint.ShapeRange
        Dim FilespacesDirectory As System.IO.DirectoryInfo
        Dim FilespacesFile As System.IO.FileInfo
        Dim FilespacesFiles() As System.IO.FileInfo
        Dim FilespacesFilesTemp As System.IO.FileInfo
        Dim LhtmlFile As System.IO.FileInfo
        Dim PowerPointSlide As Microsoft.Office.Interop.PowerPoint.Slide
        Dim sFileTemp As String
        Dim bFoundVectorFile As Boolean
        Dim returnval As Microsoft.Office.Interop.PowerPoint.PpShapeFormat

        Try
            sFileTemp = Util.MakeTempFile("", "garlador")
            ' The last dot and the three characters after it are removed, so a path such as
            ' "x.tmp" becomes "x". That base is then used for the .html file and the "_files"
            ' folder.
            sFileTemp = sFileTemp.Remove(sFileTemp.LastIndexOf("."), 4)
            returnval = Microsoft.Office.Interop.PowerPoint.PpShapeFormat.ppShapeFormatJPG
            PowerPointPresentationNew = Connection.PowerPointApp.Presentations.Add(Microsoft.Office.Core.MsoTriState.msoFalse)
            With PowerPointPresentationNew.PageSetup
                .SlideSize = Microsoft.Office.Interop.PowerPoint.PpSlideSizeType.ppSlideSizeCustom
                .SlideHeight = shape_In.Height
                .SlideWidth = shape_In.Width
            End With
            PowerPointSlide = PowerPointPresentationNew.Slides.Add(1, Microsoft.Office.Interop.PowerPoint.PpSlideLayout.ppLayoutBlank)
            shape_In.Copy()
            ' Paste method returns a ShapeRange collection that represents the pasted shapes, including pasted slides
            PowerPointShapes = PowerPointSlide.Shapes.Paste
            With PowerPointShapes
                .Left = 0#
                .Top = 0#
            End With
            ' Saving as HTML makes PowerPoint write the slide's images into a folder named after
            ' the base path with "_files" appended. That folder is what gets searched below.
            PowerPointPresentationNew.SaveAs(sFileTemp & ".html", Microsoft.Office.Interop.PowerPoint.PpSaveAsFileType.ppSaveAsHTML)
            System.Windows.Forms.Application.DoEvents()

            FilespacesDirectory = New System.IO.DirectoryInfo(sFileTemp & "_files")
            If FilespacesDirectory.Exists Then
                FilespacesFiles = FilespacesDirectory.GetFiles()
                bFoundVectorFile = False
                For Each FilespacesFilesTemp In FilespacesFiles
                    bFoundVectorFile = False
                    ' The first .wmz or .emz file found decides the result. If the folder does not
                    ' exist, the JPG default stays.
                    If FilespacesFilesTemp.Name.EndsWith(".wmz") Then
                        returnval = Microsoft.Office.Interop.PowerPoint.PpShapeFormat.ppShapeFormatWMF
                        bFoundVectorFile = True
                        Exit For
                    ElseIf FilespacesFilesTemp.Name.EndsWith(".emz") Then
                        returnval = Microsoft.Office.Interop.PowerPoint.PpShapeFormat.ppShapeFormatEMF
                        bFoundVectorFile = True
                        Exit For
                    End If
                Next FilespacesFilesTemp
                ' The image folder is deleted recursively once it has been inspected.
                FilespacesDirectory.Delete(True)
                If bFoundVectorFile = False Then returnval = Microsoft.Office.Interop.PowerPoint.PpShapeFormat.ppShapeFormatJPG
            End If

            PowerPointPresentationNew.Close()
            LhtmlFile = New System.IO.FileInfo(sFileTemp & ".html")
        Catch ex As Exception
            ' Any failure, including a failed paste or save, falls back to JPG.
            returnval = Microsoft.Office.Interop.PowerPoint.PpShapeFormat.ppShapeFormatJPG
        End Try
        Return returnval
    End Function

    ''' <summary>
    ''' Another replacement route. It exports through ExportEmfShape, loads the file into
    ''' ImageObject, resizes to two inches each way, saves it as PNG, and swaps it in through
    ''' CreatePowerPointShape. OLE objects follow the same split as in ProcessShape.
    ''' </summary>
    Public Sub xProcessShape(ByVal shape_In As Microsoft.Office.Interop.PowerPoint.Shape)
        Dim PowerPointShapeNew As Microsoft.Office.Interop.PowerPoint.Shape
        Dim bLoadOk As Boolean
        Dim bTemp As Boolean = False
        Dim bImageCopyCreated As Boolean
        Dim ImageObject As ImageObject = Nothing
        Dim sFileLoaded As String
        Dim lVersion As Integer


        Try
            lVersion = GetPowerPointVersion()
            If shape_In.Type = Microsoft.Office.Core.MsoShapeType.msoEmbeddedOLEObject Or shape_In.Type = Microsoft.Office.Core.MsoShapeType.msoLinkedOLEObject Then
                If lVersion < 10 Then  'PowerPoint 97/2000
                    With shape_In
                        .Fill.ForeColor.RGB = &HC0FFFF
                        .Fill.Solid()
                    End With
                Else ' PowerPoint XP/2003
                    sFileLoaded = Util.MakeTempFile("", "garlador")
                    bLoadOk = ShapeExportImage_XP(shape_In, sFileLoaded, Microsoft.Office.Interop.PowerPoint.PpShapeFormat.ppShapeFormatGIF)
                    Tracing.TraceInformation(Me, ResourceMessages.MdsShps_PrcShp_TrIf)
                    If bLoadOk = False Then Exit Sub
                    GoTo Load_Image_Exit
                End If
            End If


            Tracing.TraceInformation(Me, "type " & CInt(shape_In.Type) & " " & shape_In.Name)
            ' ExportEmfShape sets sFileLoaded through its ByRef parameter to the last file it
            ' found in its output folder.
            Call ExportEmfShape(shape_In, sFileLoaded)
            Tracing.TraceInformation(Me, "1")

            If New System.IO.FileInfo(sFileLoaded).Length > 0 Then
                Tracing.TraceInformation(Me, "2")
                ImageObject = ImageObject.CreateImageObject

                If ImageObject.Load(sFileLoaded) = False Then
                    Tracing.TraceWarning(Me, ResourceMessages.MdsShps_PrcShp_TrWL)
                    Exit Sub
                End If
                ' resize the image

                Dim ImageRange As Single = 0.5
                Dim DirView As System.IO.DirectoryInfo

                ' Both sides are passed as strings giving a size in inches, not as pixel counts.
                If ImageObject.Resize("2in", "2in") = False Then
                    Tracing.TraceWarning(Me, ResourceMessages.MdsShps_PrcShp_TWOS)
                    Exit Sub
                End If

                IO.File.Delete(sFileLoaded)
                ' The folder holding the exported file is removed recursively, together with
                ' anything else ExportEmfShape wrote into it.
                DirView = New System.IO.DirectoryInfo(sFileLoaded.Substring(0, sFileLoaded.LastIndexOf("\")))
                DirView.Delete(True)
                sFileLoaded = Util.MakeTempFile("", "garlador")
                ' Save resized image
                bImageCopyCreated = ImageObject.SavePNG(sFileLoaded)
            End If
            ' Check to see if image is converted to JPG format successfully
            If New System.IO.FileInfo(sFileLoaded).Length > 0 Then
                Tracing.TraceInformation(Me, "4")
                CreatePowerPointShape(sFileLoaded, shape_In, PowerPointShapeNew)
                Tracing.TraceInformation(Me, "5")
            End If
Load_Image_Exit:
            FileDelete(Util.GetTempPath() & "garlador*.tmp")
            ' Clean up all the temporary files.
            If sFileLoaded <> "" Then IO.File.Delete(sFileLoaded)
        Catch ex As Exception
            Tracing.TraceError(Me, ex.ToString)
            Tracing.TraceError(Me, vbTab & ResourceMessages.MdsShps_PrcShp_TWUS & ": " & ex.Message)
        Finally
        End Try
    End Sub

    ' Used to reproduce Copy Shape Error.
    Public Function xCreatePowerPointShape(ByVal sFile As String, ByRef shape_In As Microsoft.Office.Interop.PowerPoint.Shape, ByRef PowerPointShapeNew As Microsoft.Office.Interop.PowerPoint.Shape) As Object
        ' Same swap as CreatePowerPointShape, except that the picture is added at its own size
        ' instead of the old shape's width and height.
        Dim bTemp As Object
        Dim ShapeVisible As Microsoft.Office.Core.MsoTriState
        Dim ModusShapeTemp As clsModusShape
        Dim sTemp() As String

        ShapeVisible = shape_In.Visible
        shape_In.PickUp()

        ' Width and height of -1 keep the picture's own dimensions. Only the left and top
        ' positions come from the old shape.
        PowerPointShapeNew = PowerPointShapes.AddPicture(sFile, _
                Microsoft.Office.Core.MsoTriState.msoFalse, _
                Microsoft.Office.Core.MsoTriState.msoTrue, _
                shape_In.Left, shape_In.Top, -1, -1)

        On Error Resume Next
        PowerPointShapeNew.Name = "<ModusShpNameTemp>" & shape_In.Name
        On Error GoTo 0

        ModusShapeTemp = ModusShapes_.Item(shape_In.Name)
        ModusShapeTemp.Name = shape_In.Name
        With PowerPointShapeNew
            .Apply()
            If (shape_In.Fill.Type = Microsoft.Office.Core.MsoFillType.msoFillSolid And _
                    .Fill.Type = Microsoft.Office.Core.MsoFillType.msoFillSolid) Then
                .Fill.Transparency = shape_In.Fill.Transparency
            End If
            .Fill.Visible = Microsoft.Office.Core.MsoTriState.msoFalse
            .ZOrder(Microsoft.Office.Core.MsoZOrderCmd.msoSendToBack)
            If shape_In.Parent.Shapes.Count < 150 Then
                Do Until .ZOrderPosition >= shape_In.ZOrderPosition
                    .ZOrder(Microsoft.Office.Core.MsoZOrderCmd.msoBringForward)
                Loop
            End If
        End With

        shape_In.Delete()
        shape_In = PowerPointShapeNew

        On Error Resume Next
        shape_In.Name = ModusShapeTemp.Name
        shape_In.Visible = ShapeVisible
        If Err.Number Then
            ReDim sTemp(6)
            sTemp(0) = ResourceMessages.MdsShps_CrPPTSh_TW1
            sTemp(1) = " "
            sTemp(2) = shape_In.Name
            sTemp(3) = " "
            sTemp(4) = ResourceMessages.MdsShps_CrPPTSh_TW2
            sTemp(5) = " "
            sTemp(6) = ModusShapeTemp.Name
            Tracing.TraceWarning(Me, String.Concat(sTemp))
        End If
        On Error GoTo 0


        Call ModusShapeTemp.AnimationReApply_2000(shape_In)

    End Function

    ''' <summary>
    ''' This function is used to export emf of powerpoint shape. Then it will be loaded as image object.
    ''' </summary>
    ''' <param name="shape_In">Exporting shape</param>
    ''' <param name="sTargetFileName">Result emfe file path</param>
    Private Function ExportEmfShape(ByRef shape_In As Microsoft.Office.Interop.PowerPoint.Shape, ByRef sTargetFileName As String) As System.IO.DirectoryInfo
        Dim OutputFileDirectory As System.IO.DirectoryInfo
        Dim PowerPointPresentationNew As Microsoft.Office.Interop.PowerPoint.Presentation
        Dim PowerPointShapes As Microsoft.Office.Interop.PowerPoint.ShapeRange
        Dim sFileTemp As String
        Dim PowerPointSlide As Microsoft.Office.Interop.PowerPoint.Slide
        Dim bFoundVectorFile As Boolean
        Dim OutputFiles() As System.IO.FileInfo
        Dim OutputFile As System.IO.FileInfo

        Try
            ' The temporary path loses its last dot and three characters and becomes the base name
            ' for the EMF save.
            sTargetFileName = Util.MakeTempFile("", "garlador")
            sTargetFileName = sTargetFileName.Remove(sTargetFileName.LastIndexOf("."), 4)

            PowerPointPresentationNew = Connection.PowerPointApp.Presentations.Add(Microsoft.Office.Core.MsoTriState.msoFalse)
            With PowerPointPresentationNew.PageSetup
                .SlideSize = Microsoft.Office.Interop.PowerPoint.PpSlideSizeType.ppSlideSizeCustom
                .SlideHeight = shape_In.Height
                .SlideWidth = shape_In.Width
            End With
            PowerPointSlide = PowerPointPresentationNew.Slides.Add(1, Microsoft.Office.Interop.PowerPoint.PpSlideLayout.ppLayoutBlank)
            shape_In.Copy()
            ' Paste method returns a ShapeRange collection that represents the pasted shapes, including pasted slides
            PowerPointShapes = PowerPointSlide.Shapes.Paste
            With PowerPointShapes
                .Left = 0#
                .Top = 0#
            End With
            ' Saving as EMF makes PowerPoint write a folder named after the base path, holding a
            ' file for each slide. Here there is one slide sized exactly to the shape.
            PowerPointPresentationNew.SaveAs(sTargetFileName & ".emf", Microsoft.Office.Interop.PowerPoint.PpSaveAsFileType.ppSaveAsEMF)
            System.Windows.Forms.Application.DoEvents()

            bFoundVectorFile = False
            OutputFileDirectory = New System.IO.DirectoryInfo(sTargetFileName)

            If OutputFileDirectory.Exists Then
                OutputFiles = OutputFileDirectory.GetFiles()
                For Each OutputFile In OutputFiles
                    bFoundVectorFile = False
                    Tracing.TraceInformation(Me, OutputFile.FullName)
                    ' sTargetFileName ends up as the last file listed in the folder. If the folder
                    ' does not exist, it stays the base path without an extension.
                    sTargetFileName = OutputFile.FullName
                Next OutputFile
            End If
            PowerPointPresentationNew.Close()
        Catch ex As Exception
            Tracing.TraceError(Me, ex.ToString)
            ' On an exception the temporary presentation is closed and the error is traced. The
            ' method then returns whatever folder object had been assigned, which may be Nothing.
            If PowerPointPresentationNew IsNot Nothing Then PowerPointPresentationNew.Close()
        End Try

        Return OutputFileDirectory
    End Function

    ''' <summary>
    ''' Exports the shape by pasting it onto a one-slide presentation sized to it, like
    ''' ShapeExportImage97_2000. Unlike that method, it has no minimum-size check and passes no
    ''' pixel size, so the export uses PowerPoint's default resolution for the slide.
    ''' </summary>
    Public Function SlideWxport(ByVal shape_In As Microsoft.Office.Interop.PowerPoint.Shape, ByRef NewFileFullPath_in As String, ByVal Format_in As Microsoft.Office.Interop.PowerPoint.PpShapeFormat) As Boolean

        ' Not supported by
        ' PowerPoint97/2000
        ' PowerPoint XP/2003  -- pptsaveasPNG
        On Error GoTo ShapeExport_Exit
        Dim bTemp As Boolean = False
        Dim PowerPointPresentationNew As Microsoft.Office.Interop.PowerPoint.Presentation
        Dim PowerPointShapes As Microsoft.Office.Interop.PowerPoint.ShapeRange
        Dim sFileTemp As String
        Dim PowerPointSlide As Microsoft.Office.Interop.PowerPoint.Slide
        Dim sFormat As String

        PowerPointPresentationNew = Connection.PowerPointApp.Presentations.Add(Microsoft.Office.Core.MsoTriState.msoFalse)
        sFormat = "PNG"
        With PowerPointPresentationNew.PageSetup
            .SlideSize = Microsoft.Office.Interop.PowerPoint.PpSlideSizeType.ppSlideSizeCustom
            .SlideHeight = shape_In.Height
            .SlideWidth = shape_In.Width
        End With
        PowerPointSlide = PowerPointPresentationNew.Slides.Add(1, Microsoft.Office.Interop.PowerPoint.PpSlideLayout.ppLayoutBlank)
        shape_In.Copy()
        ' Paste method returns a ShapeRange collection that represents the pasted shapes, including pasted slides
        PowerPointShapes = PowerPointSlide.Shapes.Paste
        With PowerPointShapes
            .Left = 0#
            .Top = 0#
        End With

        ' WMF needs to be exported as WMF, NOT PNG
        Select Case Format_in
            Case Microsoft.Office.Interop.PowerPoint.PpShapeFormat.ppShapeFormatWMF
                sFormat = "WMF"
            Case Microsoft.Office.Interop.PowerPoint.PpShapeFormat.ppShapeFormatPNG
                sFormat = "PNG"
            Case Microsoft.Office.Interop.PowerPoint.PpShapeFormat.ppShapeFormatGIF
                sFormat = "GIF"
        End Select

        ' Only WMF, PNG and GIF are mapped. Any other requested format is exported as "PNG".
        PowerPointSlide.Export(NewFileFullPath_in, sFormat)

        PowerPointPresentationNew.Close()

        ' As in ShapeExportImage97_2000, success means only that the file exists, whatever its
        ' size.
        If Dir(NewFileFullPath_in) <> "" Then
            SlideWxport = True
            Exit Function
        End If
        Return bTemp

ShapeExport_Exit:
        If Err.Number Then
            Tracing.TraceInformation(Me, ResourceMessages.MdsShps_ShEx97_2k_Tr & " #" & Err.Number & ": " & Err.Description)
        End If
        Return bTemp

    End Function

End Class
