Public Class frmProgress

#Region "Constructors"

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub

#End Region

#Region "Private Member Variables"

    Private Processors_ As New Hashtable()
    Private PromptUserToCancel As Boolean = False
    Private HasPainted As Boolean = False
#End Region


#Region "Private Procedures"

    Private Sub ProcessFile(ByVal Filename_in As String)

        garlador.Tracing.TraceInformation(Me, ResourceMessages.frmPrg_PrsFil_pr() & ": " & Filename_in)

        ' the input extension tells us where we are going to place the output
        Dim ext As String
        Dim ProcessorType As String
        ext = New IO.FileInfo(Filename_in).Extension
        ' Extension keeps its leading dot, so it is stripped and lowercased to match the processor
        ' keys ("Deck.PPT" gives "ppt"). A name with no extension gives an empty Extension, which
        ' matches no processor.
        If ext.Length > 0 Then ext = ext.Remove(0, 1).ToLower()

        ' and get the DocumentProcessor
        Dim ObjProcess As garlador.DocumentProcessor
        ObjProcess = CType(Processors_(ext), garlador.DocumentProcessor)
        ' The Hashtable gives Nothing for an unregistered extension, so the file is skipped with
        ' only a warning.
        If IsNothing(ObjProcess) Then
            garlador.Tracing.TraceWarning(Me, ResourceMessages.frmPrg_PrsFil_prWar1() & ext & ResourceMessages.frmPrg_PrsFil_prWar2())
            Exit Sub
        Else
            ProcessorType = ObjProcess.GetType.Name
            garlador.Tracing.TraceInformation(Me, ResourceMessages.frmPrg_PrsFil_UsPr() & ": " & ProcessorType)
        End If

        ' process it, howevah we can...

        ' and in a Try/Catch block.
        ' Should never know WHAT these guys will throw at us...
        ' InitializeFromFile and Process are both guarded, so one bad file does not end the run.
        Try
            ObjProcess.InitializeFromFile(Filename_in)
            ObjProcess.Process()
        Catch ex As Exception
            garlador.Tracing.TraceError(Me, ex)
        End Try

        ' Cleanup runs even when Process threw, because that exception is logged and swallowed
        ' above.
        ObjProcess.Cleanup()

        ' this processor is finished with
        ObjProcess = Nothing

    End Sub

    Private Sub LoadProfile(ByVal Filename_in As String)
        'Common/LoadProfile
        Dim StatusBarPanel1 As New StatusBarPanel

        ' The global config must be replaced before the tracer options below are read from it.
        garlador.ConfigGlobal.AppConfig = New garlador.INIConfig(Filename_in)

        ' tracer options
        garlador.Tracing.Trace_AddThreadName = CBool(garlador.ConfigGlobal.AppConfig("Trace", "AddThreadName", "False"))
        garlador.Tracing.Trace_AddTimestamp = CBool(garlador.ConfigGlobal.AppConfig("Trace", "AddTimestamp", "False"))
        ' CBool and CInt throw if the INI holds a value they cannot convert. The Catch in
        ' frmProgress_Load then skips the rest of Load, including the timer start.
        garlador.Tracing.Trace_ContextWidth = CInt(garlador.ConfigGlobal.AppConfig("Trace", "ContextWidth", "-1"))

        garlador.Tracing.Trace_TypeMask = garlador.ConfigGlobal.AppConfig("Trace", "TypeMask", "IWE")

        ' Every progress display, from the status bar panels to the labels and bars, is handed to
        ' the tracer here. Processors report progress through these, so they must be registered
        ' before any file is processed.
        garlador.Tracing.TraceTo_Listbox(ListBox1)
        garlador.Tracing.TraceTo_Panel(sBar.Panels(0))
        garlador.Tracing.TraceTo_Panel2(sBar.Panels(1))
        garlador.Tracing.TraceTo_Panel3(sBar.Panels(2))
        garlador.Tracing.TraceTo_LeadCtrl(LeadCompress)
        garlador.Tracing.TraceTo_LeadThumbCtrl(LeadThumbNail)
        garlador.Tracing.TraceTo_Form(Me)
        garlador.Tracing.TraceToShapeLabel(lblImage)
        garlador.Tracing.TraceToShapeProgress(pBarImage)
        garlador.Tracing.TraceToSlideLabel(lblSlide)
        garlador.Tracing.TraceToSlideProgress(pBarPresentation)

        ' tracing to file
        ' log the file to location of application file
        Dim ObriRaLogFile As String = System.Reflection.Assembly.GetExecutingAssembly.Location
        ObriRaLogFile = ObriRaLogFile.Substring(0, ObriRaLogFile.LastIndexOf(System.IO.Path.DirectorySeparatorChar)) + "\ObriRaLog.txt"
        Dim fl As New IO.FileInfo(ObriRaLogFile)
        ' File tracing is turned on only if ObriRaLog.txt already exists next to the
        ' executable. It is never created here, so deleting the file turns file logging off.
        If fl.Exists = True Then
            garlador.Tracing.TraceTo_File(ObriRaLogFile)
        End If

        ''file open stuff.... we do that now because we want to see 
        ''all the startup stuff in the log file, right?
        garlador.Tracing.TraceInformation(Me, "")
        garlador.Tracing.TraceInformation(Me, ResourceMessages.frmPrg_LdPrfil_uspr() & ": " & Filename_in)

        ' here is the list of the DocumentProcessors we support
        ' (now that we have DocumentProcessor class to call...)
        garlador.ImageProcessor.RegisterProcessor(Processors_)
        garlador.ZipProcessor.RegisterProcessor(Processors_)
        garlador.MSPowerPointProcessor.RegisterProcessor(Processors_)
        garlador.OpenOffice2Processor.RegisterProcessor(Processors_)

        ' echo the general contents of this collection to the file
        Dim s As String

        garlador.Tracing.TraceInformation(Me, ResourceMessages.frmPrg_LdPrfl_Supdoc())
        ' Hashtable keys come back in no fixed order, so this list may not follow the registration
        ' order.
        For Each s In Processors_.Keys
            garlador.Tracing.TraceInformation(Me, vbTab + s + vbTab + Processors_.Item(s).GetType.Name)
        Next

        ' we can start trapping errors now.
        ' we tell everyone else
        garlador.Tracing.TraceInformation(Me, "")

    End Sub

#End Region
#Region "Private Procedure to Compress the slide images"

    Private Sub frmProgress_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Try

            If HideLogo() = True Then
                Label7.Visible = False
            End If
            ' Display txt if it is present in .ini file

            If GetDisclaimerNoticeTxt() = String.Empty Then
                lblNotice.Visible = False
                Label10.Visible = True
            Else
                lblNotice.Text = GetDisclaimerNoticeTxt()
                Label10.Visible = False
            End If
            Panel2.Visible = False
            lblSlide.Visible = True
            lblImage.Visible = True
            lblImage.Text = ""
            lblSlide.Text = ResourceMessages.frmPrg_lbltxt
            btnCancel.Enabled = True
            ' Ok stays disabled until the run completes and CompressSlideImages enables it.
            btnCompress.Enabled = False
            'init
            ProcessingCancel(False)
            'Display text in proper language
            PopulateDisplayTextOfCtrl()
            LoadProfile(gsINIFileName)
            Application.DoEvents()
            ' Compression is started from the timer rather than from Load, so the form can show
            ' before the long run begins.
            Timer1.Enabled = True
            Application.DoEvents()

        Catch ex As Exception
            garlador.Tracing.TraceInformation(Me, ex.Message)
        End Try
    End Sub

    Private Sub frmProgress_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing

        Try

            LeadCompress.Image = Nothing
            LeadThumbNail.Image = Nothing
            ' This closes the trace log file when the form closes.
            garlador.Tracing.TraceTo_FileClose()
        Catch ex As Exception
            garlador.Tracing.TraceDebug(Me, ex.Message)
        End Try

    End Sub

    Private Sub btnCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Try
            ' Clicks are ignored while the button is disabled, and it is disabled once the run
            ' completes.
            If btnCancel.Enabled = False Then Exit Sub

            ' While a run is active, Cancel asks for confirmation. Before or after a run, it just
            ' closes the form.
            If PromptUserToCancel = True Then
                'call the function that ask's the user to cancel
                ProcessingCancel(True)
            Else
                Me.Close()
            End If
        Catch ex As Exception
            garlador.Tracing.TraceDebug(Me, ex.Message)
        End Try

    End Sub

    Private Sub btnCompress_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCompress.Click
        Try
            If btnCompress.Enabled = False Then Exit Sub

            Me.Close()
        Catch ex As Exception
            garlador.Tracing.TraceDebug(Me, ex.Message)
        End Try

    End Sub

    Private Sub CompressSlideImages()
        'Compress the all slide images in presentation
        'Variables
        Dim bFirstPres As Boolean = True
        Dim nPlSz As Double
        Dim file As clsPresentationFile
        Dim ListIt As ListViewItem

        lblSlide.Text = ""
        pBarImage.Visible = True
        pBarPresentation.Visible = True
        Dim TimeProc As clsTimerFunction
        TimeProc = New clsTimerFunction
        Dim nElapsedTime As Long
        Try
            'Set the focus
            btnCancel.Focus()
            'For not cancellation 
            PromptUserToCancel = True

            'Make sure we actually have something to compress
            If collFilesToCompress.Count > 0 Then

                'Start clock
                TimeProc.StartTime()

                'Disable Compress button
                btnCompress.Enabled = False

                '... and start animation
                CompressAnimation(True)
                Me.Activate()

                For Each file In collFilesToCompress
                    'allow cancel
                    Application.DoEvents()
                    If UserCancelled = True Then
                        'Stop Animation
                        CompressAnimation(False)
                        'User has canceled compression , deleting unwanted file in temp folder and close the form
                        DeleteUnCompressedFiles()
                        'close the form
                        Me.Close()
                        ' The form is disposed and the method returns, so no totals are shown
                        ' after a cancel.
                        Me.Dispose()
                        Exit Sub
                    End If
                    'Dispay thumbnail of first pres
                    If bFirstPres = True Then
                        ' The thumbnail is taken once, before the first file is processed.
                        ShowFirstThumbnail()
                    End If
                    bFirstPres = False
                    file.IsActive = True
                    'process the file
                    ProcessFile(file.SourceFileFullName)
                    'add to progress list 
                    'make up the list view item to add
                    ListIt = New ListViewItem

                    If file.IsProcessed = True Then

                        If file.TargetFileIsCompressed = False Then
                            ListIt.Text = "  N" 'No
                            ListIt.SubItems.Add(file.TargetFileName)
                            ' Sizes are shown in KB rounded to whole numbers, so 2,048,000 bytes
                            ' shows as 2000.
                            ListIt.SubItems.Add(System.Math.Round(CDbl(file.SourceFileSize) / 1024, 0) & " " & ResourceMessages.frmPrg_Crtmsg2)
                            ListIt.SubItems.Add("-")
                            ListIt.SubItems.Add("-")
                        Else
                            ListIt.Text = "  Y" 'Yes
                            ListIt.SubItems.Add(file.TargetFileName)
                            ListIt.SubItems.Add(System.Math.Round(CDbl(file.SourceFileSize) / 1024, 0) & " " & ResourceMessages.frmPrg_Crtmsg2)
                            ListIt.SubItems.Add(System.Math.Round(CDbl(file.TargetFileSize) / 1024, 0) & " " & ResourceMessages.frmPrg_Crtmsg2)

                            ' This is the percent saved, capped at 99. For example, 3,600,000
                            ' source bytes and 1,200,000 target bytes give 66.7.
                            nPlSz = System.Math.Round((CLng(file.SourceFileSize) - CLng(file.TargetFileSize)) / CLng(file.SourceFileSize) * 100, 1)
                            If nPlSz > 99 Then nPlSz = 99
                            ListIt.SubItems.Add(nPlSz)
                        End If
                        lstTarget.Items.Add(ListIt)

                    End If

                    file.IsActive = False

                Next

                Application.DoEvents()
                LeadCompress.Image = LeadThumbNail.Image

                Me.Activate()
                'Stop clock

                If collFilesToCompress.Count = 1 And collFilesToCompress(0).IsProcessed = False Then
                    nElapsedTime = TimeProc.StopTime(ResourceMessages.frmPrg_UserCancl)
                Else
                    nElapsedTime = TimeProc.StopTime(ResourceMessages.frmPrg_CmdCmpr)
                End If

                'Display messages
                CreateMessageToDisplay(nElapsedTime)

                ' Delete the target files that are not smaller than the source.
                DeleteUnCompressedFiles()

                lblSlide.Visible = True
                lblImage.Visible = True
                btnCancel.Enabled = False
                btnCompress.Enabled = True
                btnCompress.Focus()
                'Stop Animation
                CompressAnimation(False)
                'Controle to prompt user cancel
                PromptUserToCancel = False

            End If

        Catch ex As Exception
            'Error handlling routine for compression
            CompressAnimation(False)
            Messager.ShowError(ex.Message, String.Empty)
            garlador.Tracing.TraceError(Me, ex)
        End Try

    End Sub

    Sub PopulateDisplayTextOfCtrl()
        Me.Text = ResourceMessages.frmPrg_FormName_txt
        btnCancel.Text = ResourceMessages.frmPrg_Btn2_txt
        btnCompress.Text = ResourceMessages.frmPrg_cmdCmp_txt
        ColumnHeader6.Text = ResourceMessages.frmPrg_ClmnHd6_txt
        ColumnHeader1.Text = ResourceMessages.frmPrg_ClmnHd1_txt
        ColumnHeader4.Text = ResourceMessages.frmPrg_ClmnHd4_txt
        ColumnHeader3.Text = ResourceMessages.frmPrg_ClmnHd3_txt
        ColumnHeader2.Text = ResourceMessages.frmPrg_ClmnHd2_txt
        lbl1.Text = ResourceMessages.frmPrg_lbl1txt
        lbl2.Text = ResourceMessages.frmPrg_lbl2txt
        lbl3.Text = ResourceMessages.frmPrg_lbl3txt
        lbl4.Text = ResourceMessages.frmPrg_lbl4txt
        lbl5.Text = ResourceMessages.frmPrg_lbl5txt
        Label10.Text = ResourceMessages.frmPrg_lbl10txt
        lbl11.Text = String.Empty
        lbl12.Text = String.Empty
        lbl13.Text = String.Empty
        lbl14.Text = String.Empty
    End Sub

    Private Sub ShowFirstThumbnail()

        'Show first thumbnail 
        'Variables
        Dim bExportSts As Boolean
        Dim oPres As Microsoft.Office.Interop.PowerPoint.Presentation
        Dim oPresS As Microsoft.Office.Interop.PowerPoint.Presentations
        Dim nSlideCount As Integer
        Dim sFileName As String
        Dim imgtyp As Drawing.Bitmap
        Dim cb As Drawing.Image.GetThumbnailImageAbort
        Dim fsFinal As IO.Stream
        Try

            sFileName = garlador.Util.MakeTempFile("", "garlador")
            oPresS = Connection.PowerPointApp.Presentations
            If oPresS.Count > 0 Then
                ' PowerPoint's Presentations collection is 1-based, so this is the first open
                ' presentation. With none open, no thumbnail is shown.
                oPres = Connection.PowerPointApp.Presentations.Item(1)
                ' This stops at the first slide whose export succeeds, so slides that fail to
                ' export are passed over.
                For nSlideCount = 1 To oPres.Slides.Count
                    bExportSts = SlideExportAsImage(oPres, nSlideCount, sFileName)
                    If bExportSts = True Then
                        fsFinal = IO.File.Open(sFileName, IO.FileMode.Open, IO.FileAccess.Read)
                        imgtyp = New Drawing.Bitmap(fsFinal)
                        LeadThumbNail.Image = imgtyp.GetThumbnailImage(LeadThumbNail.Width, LeadThumbNail.Height, cb, IntPtr.Zero)
                        imgtyp.Dispose()
                        ' The stream is closed before the temp file is deleted below, so the
                        ' delete is not blocked by an open handle.
                        fsFinal.Close()
                        fsFinal = Nothing
                        LeadCompress.Image = LeadThumbNail.Image
                        Application.DoEvents()
                        Exit For
                    End If
                Next
            End If
            FileDelete(sFileName)

        Catch ex As Exception
            garlador.Tracing.TraceError(Me, ex)
        End Try
    End Sub

    Private Sub CompressAnimation(ByVal bStart As Boolean)

        Dim bcg As Boolean = True

        If bStart = False Then
            pnlProcessedOuter.Visible = True

            pnlProcessedOuter.BringToFront()
        Else
            If bStart = bcg Then
            End If

        End If
    End Sub

    Private Sub Panel1_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs)

    End Sub

    Private Sub CreateMessageToDisplay(ByVal lTime As Long)
        'Function : Displays the time taken to compress the file
        'Notes :File size is displayed in KB

        Dim n As Integer = 0
        Dim z As clsPresentationFile
        Dim nPlSz As Long = 0
        Dim nTfSz As Long = 0
        Dim nComp As Double = 0
        Try
            ' count only the files compressed
            If collFilesToCompress.Count = 1 Then
                z = collFilesToCompress.Item(0)
                ' Sizes are held as Long, so files and totals above 2,147,483,647 bytes are
                ' counted.
                nPlSz = CLng(z.SourceFileSize)
                If collFilesToCompress(0).IsProcessed = True Then
                    If collFilesToCompress(0).TargetFileIsCompressed = True Then
                        n = 1
                        nPlSz = CLng(z.SourceFileSize)
                        nTfSz = CLng(z.TargetFileSize)
                    Else
                        n = 0
                        nPlSz = CLng(z.SourceFileSize)
                        nTfSz = 0
                        lbl5.Text = ResourceMessages.frmPrg_Crtmsg7
                    End If
                End If
            Else
                For Each z In collFilesToCompress
                    If z.TargetFileIsCompressed = True Then
                        n = n + 1
                        nPlSz = CLng(nPlSz + CDbl(z.SourceFileSize))
                        nTfSz = CLng(nTfSz + CDbl(z.TargetFileSize))
                    End If
                Next
            End If
            'Populate find message value
            lbl11.Text = CStr(n)
            ' Bytes are shown as MB to two places, so 3,596,615 bytes shows as 3.43 MB.
            lbl12.Text = System.Math.Round(nPlSz / (1024 * 1024), 2) & " MB"
            ' With nothing compressed, nTfSz stays 0, which also keeps the division below from
            ' running with a zero source total.
            If nTfSz > 0 Then
                lbl13.Text = System.Math.Round(nTfSz / (1024 * 1024), 2) & " MB"
                nComp = System.Math.Round((nPlSz - nTfSz) / nPlSz * 100, 1)
                If nComp > 99 Then nComp = 99
                lbl14.Text = nComp & " %"
                lbl5.Text = lTime & " " & ResourceMessages.frmPrg_lbl5txt
            Else
                lbl13.Text = "-"

                ' This keeps the not-compressed message set above for a single file, and clears
                ' lbl5 otherwise.
                If lbl5.Text <> ResourceMessages.frmPrg_Crtmsg7 Then
                    lbl5.Text = String.Empty
                End If
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub xCreateMessageToDisplay(ByVal lTime As Long)
        'Function : Displays the time taken to compress the file
        'Notes :File size is displayed in KB
        Dim bResult As Boolean = True
        Dim nPlSz As Long
        Dim nTfSz As Long
        Dim file As clsPresentationFile
        Dim nComp As Integer
        Dim [sTop], sbot As String
        If collFilesToCompress.Count = 1 Then
            If collFilesToCompress(0).IsProcessed = True Then
                If collFilesToCompress(0).TargetFileIsCompressed = True Then

                    nPlSz = CLng(System.Math.Round(CDbl(collFilesToCompress(0).SourceFileSize) / 1024, 0))
                    nTfSz = CLng(System.Math.Round(CDbl(collFilesToCompress(0).TargetFileSize) / 1024, 0))
                    nComp = System.Math.Round((CLng(collFilesToCompress(0).SourceFileSize) - CLng(collFilesToCompress(0).TargetFileSize)) / CLng(collFilesToCompress(0).SourceFileSize) * 100)
                    If nComp > 99 Then nComp = 99
                    'Display appropriate msg
                    [sTop] = ResourceMessages.frmPrg_Crtmsg1 & " " & nPlSz & " " & ResourceMessages.frmPrg_Crtmsg2 & ResourceMessages.ImgObj_Pros_Stop & vbLf & vbCr & ResourceMessages.frmPrg_Crtmsg3 & " " & nTfSz & " " & ResourceMessages.frmPrg_Crtmsg2 & ResourceMessages.ImgObj_Pros_Stop
                    sbot = ResourceMessages.frmPrg_Crtmsg4 & " " & nComp & "%" & vbLf & vbCr & lTime & " " & ResourceMessages.frmPrg_Crtmsg5 & ResourceMessages.ImgObj_Pros_Stop
                Else
                    [sTop] = basInitialization.gsAppTitle & " " & ResourceMessages.frmPrg_Crtmsg6
                    sbot = ResourceMessages.frmPrg_Crtmsg7
                End If
            End If
        Else
            For Each file In collFilesToCompress
                If file.TargetFileIsCompressed = False Then
                    bResult = False
                    Exit For
                End If
            Next
            If bResult = True Then
                [sTop] = ResourceMessages.frmPrg_Crtmsg8 & vbLf & vbCr & ResourceMessages.frmPrg_Crtmsg9
                sbot = lTime & " " & ResourceMessages.frmPrg_Crtmsg10 & ResourceMessages.ImgObj_Pros_Stop

            Else
                [sTop] = basInitialization.gsAppTitle & " " & ResourceMessages.frmPrg_Crtmsg11 & vbLf & vbCr & ResourceMessages.frmPrg_Crtmsg9
                sbot = ResourceMessages.frmPrg_Crtmsg12 & " " & vbLf & vbCr & " " & ResourceMessages.frmPrg_Crtmsg13

            End If

        End If
        lblSlide.Text = [sTop]
        lblImage.Text = sbot
    End Sub

    Private Sub DeleteUnCompressedFiles()
        Dim file As clsPresentationFile
        For Each file In collFilesToCompress
            ' After a cancel, every existing target is deleted, including compressed ones.
            ' Otherwise only processed files whose target is not compressed are removed.
            If UserCancelled = True Then
                If IO.File.Exists(file.TargetFileFullName) = True Then
                    IO.File.Delete(file.TargetFileFullName)
                End If

            ElseIf file.TargetFileIsCompressed = False And file.IsProcessed = True Then
                If IO.File.Exists(file.TargetFileFullName) = True Then
                    IO.File.Delete(file.TargetFileFullName)
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' False only resets UserCancelled. True asks the user and sets UserCancelled from the answer.
    ''' </summary>
    Private Sub ProcessingCancel(ByVal bCancel As Boolean)
        ' ask the user if they want to cancel, if so, set their response accordingly
        Try

            Select Case bCancel
                Case False
                    UserCancelled = False
                Case True
                    Dim strMsg As String = ResourceMessages.frmPrg_PrgCncl1 'Cancel Compression
                    Dim result As DialogResult = Messager.ShowPromptDlg(strMsg, ResourceMessages.frmPrg_PrgCncl2 & " " & basInitialization.gsAppTitle & " " & ResourceMessages.frmPrg_PrgCncl3)
                    If result = DialogResult.Yes Then
                        UserCancelled = True
                        ' Closing here does not stop the loop at once. CompressSlideImages sees
                        ' UserCancelled when DoEvents returns and does its own cleanup.
                        Me.Close()
                    Else
                        UserCancelled = False
                    End If
            End Select

        Catch ex As System.Exception
            ' if something goes wrong just cancel - not a recoverable error!
            UserCancelled = True
        End Try

    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Application.DoEvents()
        ' The timer is switched off before compressing, so the compression runs only once per form
        ' load.
        Timer1.Enabled = False
        CompressSlideImages()
    End Sub
#End Region

End Class
