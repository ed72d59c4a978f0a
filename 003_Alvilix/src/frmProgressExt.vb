' Runs a batch of files through compression and shows progress and results. When the form loads,
' it reads an INI profile, sends trace output to its own controls and registers one document
' processor per file extension in Processors_. It then starts Timer1, whose first tick runs
' CompressSlideImages once. That method hands each file in collFilesToCompress to ProcessFile,
' adds a result row for each processed file, writes the summary totals and deletes target files
' that were not kept. Cancelling sets the shared UserCancelled flag, and the loop checks that flag
' between files.
Imports System.ComponentModel
Imports System.IO
Imports Microsoft.Office.Interop
Imports Alvilix.garlador

Partial Public Class frmProgressExt
	Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

	Public Sub New()
		MyBase.New()

		'This call is required by the Windows Form Designer.
		InitializeComponent()
	End Sub

#End Region

	''' <summary>
	''' Maps a lowercase extension without its dot to a DocumentProcessor. The RegisterProcessor
	''' calls in LoadProfile fill it, and ProcessFile reads it. Every file with the same extension
	''' gets the same processor object, with Cleanup run between files.
	''' </summary>
	Private Processors_ As New Hashtable

	''' <summary>
	''' Set True just before the batch starts and back to False after it finishes normally.
	''' btnCancel_Click uses it to choose between asking for confirmation and closing at once.
	''' </summary>
	Private PromptUserToCancel As Boolean = False 'used to determine when to display the user's cancel message.
	Private HasPainted As Boolean = False


	Private Sub ProcessFile(ByVal Filename_in As String)

		Tracing.TraceInformation(Me, ResourceMessages.frmPrg_PrsFil_pr() & ": " & Filename_in)

		Dim finfo As New FileInfo(Filename_in)
		Dim extension As String = finfo.Extension
		' For "C:\x\Deck.PPTX", Extension gives ".PPTX", Remove(0, 1) gives "PPTX" and ToLower
		' gives "pptx", which matches the Processors_ keys. A name with no extension yields an
		' empty string, so Remove throws and the exception reaches the caller's handler.
		extension = extension.Remove(0, 1).ToLower 'remove the "."

		' Hashtable.Item returns Nothing for a missing key, so an unregistered extension only logs
		' a warning and the file is skipped.
		Dim dp As DocumentProcessor = Processors_.Item(extension)

		If IsNothing(dp) Then
			Tracing.TraceWarning(Me, ResourceMessages.frmPrg_PrsFil_prWar1() & extension & ResourceMessages.frmPrg_PrsFil_prWar2())
			Return
		End If

		Tracing.TraceInformation(Me, ResourceMessages.frmPrg_PrsFil_UsPr() & ": " & dp.GetType.Name)
		' Failures in InitializeFromFile and Process are logged here, and Cleanup still runs after
		' them.
		Try
			dp.InitializeFromFile(Filename_in)
			dp.Process()
		Catch ex As Exception
			Tracing.TraceError(Me, ex)
		End Try

		' Cleanup runs whether or not InitializeFromFile or Process threw, but an exception from
		' Cleanup itself is not caught here.
		dp.Cleanup()
		dp = Nothing
	End Sub

	Private Sub LoadProfile(ByVal Filename_in As String)

		' Replaces the global configuration, so every later AppConfig.Item call reads this
		' profile.
		ConfigGlobal.AppConfig = New INIConfig(Filename_in)

		Dim sbarPanel As New StatusBarPanel

		'start tracing
		Tracing.Trace_AddThreadName = CType(ConfigGlobal.AppConfig.Item("Trace", "AddThreadName", "False"), Boolean)
		' The profile values are converted with CType, so a value that is not a valid Boolean or
		' Integer throws InvalidCastException, which frmProgressExt_Load catches.
		Tracing.Trace_AddTimestamp = CType(ConfigGlobal.AppConfig.Item("Trace", "AddTimestamp", "False"), Boolean)
		Tracing.Trace_ContextWidth = CType(ConfigGlobal.AppConfig.Item("Trace", "ContextWidth", "-1"), Integer)
		Tracing.Trace_TypeMask = ConfigGlobal.AppConfig.Item("Trace", "TypeMask", "IWE")
		Tracing.TraceTo_Listbox(ListBox1)
		' Needs sBar to have at least three panels, because indexes 0 to 2 are read.
		Tracing.TraceTo_Panel(sBar.Panels.Item(0))
		Tracing.TraceTo_Panel2(sBar.Panels.Item(1))
		Tracing.TraceTo_Panel3(sBar.Panels.Item(2))
		Tracing.TraceTo_LeadCtrl(LeadCompress)
		Tracing.TraceTo_LeadThumbCtrl(LeadThumbNail)
		Tracing.TraceTo_Form(Me)
		Tracing.TraceToShapeLabel(lblImage)
		Tracing.TraceToShapeProgress(pBarImage)
		Tracing.TraceToSlideLabel(lblSlide)
		Tracing.TraceToSlideProgress(pBarPresentation)

		Dim sFileLogName As String
		sFileLogName = System.Reflection.Assembly.GetExecutingAssembly.Location
		' Keeps only the executable's folder, for example "C:\App\Alvilix.exe" becomes "C:\App",
		' and the next line gives "C:\App\ObriRaLog.txt".
		sFileLogName = sFileLogName.Substring(0, sFileLogName.LastIndexOf(System.IO.Path.DirectorySeparatorChar))
		sFileLogName = sFileLogName & "\ObriRaLog.txt"
		' Logging to a file happens only when ObriRaLog.txt already exists beside the
		' executable; it is never created here.
		If New System.IO.FileInfo(sFileLogName).Exists Then
			Tracing.TraceTo_File(sFileLogName)
		End If
		Tracing.TraceInformation(Me, "")
		Tracing.TraceInformation(Me, ResourceMessages.frmPrg_LdPrfil_uspr() & ": " & Filename_in)

		'We can add new mappings here to handle new file types.  Each new DocumentProcessor
		'handles a file of a certain type (based on the extension).
		'	To add new file types, derive a new subclass of class DocumentProcessor that
		'	knows how to parse and compress documents.
		garlador.ImageProcessor.RegisterProcessor(Processors_)
		garlador.ZipProcessor.RegisterProcessor(Processors_)
		garlador.MSPowerPointProcessor.RegisterProcessor(Processors_)
		garlador.OpenOffice2Processor.RegisterProcessor(Processors_)

		Tracing.TraceInformation(Me, ResourceMessages.frmPrg_LdPrfl_Supdoc())
		' Hashtable keys come back in no fixed order, so this list of supported types may not
		' match the registration order.
		For Each key As String In Processors_.Keys
			Tracing.TraceInformation(Me, vbTab & key & vbTab & Processors_.Item(key).GetType.Name)
		Next
		Tracing.TraceInformation(Me, "")
	End Sub

	''' <summary>
	''' Load only prepares the screen and the profile, then turns on Timer1 so the batch starts
	''' after the form is shown. If anything before that line throws, the timer is never enabled and
	''' only the error message appears.
	''' </summary>
	Private Sub frmProgressExt_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
		Try
			If HideLogo() Then
				Label7.Visible = False
			End If

			'Display Disclaimer notice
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
			lblSlide.Text = ResourceMessages.frmPrg_lbltxt()

			btnCancel.Enabled = True
			btnCompress.Enabled = False

			' Clears UserCancelled so that a cancel left over from an earlier run cannot stop this
			' batch.
			ProcessingCancel(False)

			PopulateDisplayTextOfCtrl()

			' Must come before Timer1 is enabled, because ProcessFile depends on Processors_ and
			' the trace targets set up here.
			LoadProfile(gsINIFileName)
			Application.DoEvents()

			'start the file processing
			Timer1.Enabled = True

			Application.DoEvents()
		Catch ex As Exception
			Tracing.TraceInformation(Me, ex.Message)
			Messager.ShowError(ex.Message, String.Empty)
		End Try

	End Sub

	''' <summary>
	''' Clears both image controls and closes the trace file. Errors are only traced, so closing
	''' still goes ahead.
	''' </summary>
	Private Sub frmProgressExt_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
		Try
			LeadCompress.Image = Nothing
			LeadThumbNail.Image = Nothing
			Tracing.TraceTo_FileClose()
		Catch ex As Exception
			Tracing.TraceDebug(Me, ex.Message)
		End Try
	End Sub

	Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
		Try
			' During a batch, Cancel asks for confirmation through ProcessingCancel. Before or
			' after a batch it simply closes the form.
			If btnCancel.Enabled Then
				If PromptUserToCancel Then
					ProcessingCancel(True)
				Else
					Me.Close()
				End If
			End If
		Catch ex As Exception
			Tracing.TraceDebug(Me, ex.Message)
		End Try
	End Sub

	Private Sub btnCompress_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCompress.Click
		Try
			' btnCompress is enabled only at the end of a finished batch, where it works as the
			' close button.
			If btnCompress.Enabled Then
				Me.Close()
			End If
		Catch ex As Exception
			Tracing.TraceDebug(Me, ex.Message)
		End Try
	End Sub

	Private Sub CompressSlideImages()
		Dim FirstOne As Boolean = True
		Dim dPercentCompressed As Double

		lblSlide.Text = ""

		pBarImage.Visible = True
		pBarPresentation.Visible = True

		Dim lTime As Long

		Dim oStopWatch As New clsTimerFunction
		Try
			btnCancel.Focus()
			' Set before the count check, so an empty collection still leaves Cancel in confirm
			' mode.
			PromptUserToCancel = True

			If CInt(collFilesToCompress.Count) > 0 Then
				oStopWatch.StartTime()
				btnCompress.Enabled = False

				CompressAnimation(True)
				Me.Activate()

				For Each otmpFile As clsPresentationFile In collFilesToCompress
					' Pumping messages here lets a pending Cancel click run ProcessingCancel.
					' Because UserCancelled is checked only at this point, a cancel takes effect
					' between files, never in the middle of one.
					System.Windows.Forms.Application.DoEvents()

					If Not UserCancelled Then
						'Load the first thumbnail
						If FirstOne Then
							ShowFirstThumbnail()
						End If
						FirstOne = False

						otmpFile.IsActive = True

						ProcessFile(otmpFile.SourceFileFullName)

						'Create the ListView row
						Dim oLV As New ListViewItem
						' Files that were never processed, such as those with an unregistered
						' extension, get no row.
						If otmpFile.IsProcessed Then
							If Not otmpFile.TargetFileIsCompressed Then
								'No compression
								'Done
								oLV.Text = "  N"
								oLV.SubItems.Add(otmpFile.TargetFileName)
								' Sizes are shown in KB rounded to whole numbers, so 1,536,000
								' bytes becomes 1500.
								oLV.SubItems.Add(CStr(Math.Round(CDbl(otmpFile.SourceFileSize) / 1024, 0)) & " " & ResourceMessages.frmPrg_Crtmsg2())
								oLV.SubItems.Add("-")
								oLV.SubItems.Add("-")
							Else
								'With compression
								'Done
								oLV.Text = "  Y"
								oLV.SubItems.Add(otmpFile.TargetFileName)
								oLV.SubItems.Add(CStr(Math.Round(CDbl(otmpFile.SourceFileSize) / 1024, 0)) & " " & ResourceMessages.frmPrg_Crtmsg2())
								oLV.SubItems.Add(CStr(Math.Round(CDbl(otmpFile.TargetFileSize) / 1024, 0)) & " " & ResourceMessages.frmPrg_Crtmsg2())
								' A 2,000,000-byte source with a 500,000-byte target gives 75. A
								' 1,000,000-byte source with a 5,000-byte target gives 99.5, which
								' the next check caps at 99.
								dPercentCompressed = Math.Round(((CLng(otmpFile.SourceFileSize) - CLng(otmpFile.TargetFileSize)) / CLng(otmpFile.SourceFileSize)) * 100, 1)
								If dPercentCompressed > 99 Then
									'never show 100% compression, cap it at 99%
									dPercentCompressed = 99
								End If
								oLV.SubItems.Add(CStr(dPercentCompressed))
							End If
							lstTarget.Items.Add(oLV)
						End If
						otmpFile.IsActive = False
					Else
						'the user cancelled
						CompressAnimation(False)
						' On cancel, every target file that exists is deleted and the form closes
						' without a summary.
						DeleteUnCompressedFiles()
						Me.Close()
						Me.Dispose()
						Exit Sub
					End If
				Next

				System.Windows.Forms.Application.DoEvents()
				LeadCompress.Image = LeadThumbNail.Image
				Me.Activate()
				' The cancelled wording is used only when there is a single file and it was not
				' processed.
				If CInt(collFilesToCompress.Count) = 1 And Not collFilesToCompress.Item(0).IsProcessed Then
					lTime = oStopWatch.StopTime(ResourceMessages.frmPrg_UserCancl())
				Else
					lTime = oStopWatch.StopTime(ResourceMessages.frmPrg_CmdCmpr())
				End If

				CreateMessageToDisplay(lTime)

				' Runs after the summary, so files that were processed but not compressed still
				' count toward the totals before their targets are removed.
				DeleteUnCompressedFiles()

				lblSlide.Visible = True
				lblImage.Visible = True
				btnCancel.Enabled = False
				btnCompress.Enabled = True
				btnCompress.Focus()

				'turn off the animation
				CompressAnimation(False)

				PromptUserToCancel = False
			End If
		Catch ex As Exception
			' On an error the buttons are not switched back, so Cancel stays enabled and
			' PromptUserToCancel stays True.
			CompressAnimation(False)
			Messager.ShowError(ex.Message, String.Empty)
			Tracing.TraceError(Me, ex)
		End Try

	End Sub

	Public Sub PopulateDisplayTextOfCtrl()
		Me.Text = ResourceMessages.frmPrg_FormName_txt()
		btnCancel.Text = ResourceMessages.frmPrg_Btn2_txt()
		btnCompress.Text = ResourceMessages.frmPrg_cmdCmp_txt()

		ColumnHeader6.Text = ResourceMessages.frmPrg_ClmnHd6_txt()
		ColumnHeader1.Text = ResourceMessages.frmPrg_ClmnHd1_txt()
		ColumnHeader4.Text = ResourceMessages.frmPrg_ClmnHd4_txt()
		ColumnHeader3.Text = ResourceMessages.frmPrg_ClmnHd3_txt()
		ColumnHeader2.Text = ResourceMessages.frmPrg_ClmnHd2_txt()

		lbl1.Text = ResourceMessages.frmPrg_lbl1txt()
		lbl2.Text = ResourceMessages.frmPrg_lbl2txt()
		lbl3.Text = ResourceMessages.frmPrg_lbl3txt()
		lbl4.Text = ResourceMessages.frmPrg_lbl4txt()
		lbl5.Text = ResourceMessages.frmPrg_lbl5txt()

		Label10.Text = ResourceMessages.frmPrg_lbl10txt()

		' lbl11 to lbl14 start empty and are filled by CreateMessageToDisplay when the batch ends.
		lbl11.Text = String.Empty
		lbl12.Text = String.Empty
		lbl13.Text = String.Empty
		lbl14.Text = String.Empty
	End Sub

	'Gets the first slide with images and shows the first image thumbnail.
	Private Sub ShowFirstThumbnail()

		' Takes the first presentation open in PowerPoint (collections here start at 1). It
		' exports slides one at a time to a temporary file and stops at the first slide that
		' exports successfully.
		Try
			Dim GotImageFromSlide As Boolean
			Dim iSlideImageID As Integer
			Dim TEMPBMP As System.Drawing.Bitmap
			Dim MyCallBack As Drawing.Image.GetThumbnailImageAbort
			Dim oPresentation As PowerPoint.Presentation
			Dim oPresentations As PowerPoint.Presentations
			Dim fsrIn As Stream

			Dim sTMP As String

			sTMP = garlador.Util.MakeTempFile("", "garlador")

			oPresentations = Connection.PowerPointApp.Presentations
			If oPresentations.Count > 0 Then
				oPresentation = Connection.PowerPointApp.Presentations.Item(1)
				For iSlideImageID = 1 To oPresentation.Slides.Count
					GotImageFromSlide = basPowerPoint.SlideExportAsImage(oPresentation, iSlideImageID, sTMP)
					If GotImageFromSlide Then
						fsrIn = File.Open(sTMP, FileMode.Open, FileAccess.Read)
						' The thumbnail is made as a separate image before the bitmap is disposed
						' and the stream closed, because a Bitmap built from a stream needs that
						' stream to stay open.
						TEMPBMP = New System.Drawing.Bitmap(fsrIn)
						LeadThumbNail.Image = TEMPBMP.GetThumbnailImage(LeadThumbNail.Width, LeadThumbNail.Height, MyCallBack, IntPtr.Zero)
						TEMPBMP.Dispose()
						fsrIn.Close()
						fsrIn = Nothing
						LeadCompress.Image = LeadThumbNail.Image
						System.Windows.Forms.Application.DoEvents()
						Exit For
					End If
				Next
			End If
			' Runs only when nothing above threw. After an exception the handler traces it and
			' skips this delete.
			basMiscellaneous.FileDelete(sTMP)
		Catch ex As Exception
			Tracing.TraceError(Me, ex)
		End Try

	End Sub

	Private Sub CompressAnimation(ByVal bStart As Boolean)
		Const ON_ As Boolean = True

		' With False, pnlProcessedOuter is shown in front of the other controls. This happens at
		' the end of the batch, on cancel and on error.
		If bStart = False Then

			pnlProcessedOuter.Visible = ON_
			pnlProcessedOuter.BringToFront()
		Else
			If bStart = ON_ Then
			End If
		End If

	End Sub

	Private Sub Panel1_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs)

	End Sub

	Private Sub CreateMessageToDisplay(ByVal lTime As Long)
		Try
			Dim iCompressCount As Integer = 0
			' Totals are Long, so sums past 2,147,483,647 bytes still fit.
			Dim lTotalOriginalBytes As Long = 0
			Dim lTotalTargetBytes As Long = 0
			Dim dPercentCompressed As Double = 0

			' A single file always reports its source size in lbl12. When it was processed but not
			' compressed, lbl5 gets the message that no images were processed, and the check at
			' the end keeps that message.
			If collFilesToCompress.Count = 1 Then
				Dim oTmp As clsPresentationFile = collFilesToCompress(0)
				lTotalOriginalBytes = oTmp.SourceFileSize
				If collFilesToCompress(0).IsProcessed Then
					If collFilesToCompress(0).TargetFileIsCompressed Then
						iCompressCount = 1
						lTotalOriginalBytes = oTmp.SourceFileSize
						lTotalTargetBytes = oTmp.TargetFileSize
					Else
						iCompressCount = 0
						lTotalOriginalBytes = oTmp.SourceFileSize
						lTotalTargetBytes = 0
						lbl5.Text = ResourceMessages.frmPrg_Crtmsg7()
					End If
				End If
			Else
				' With several files, only compressed ones count. For example, a 10 MB file
				' reduced to 4 MB plus an uncompressed 5 MB file gives a count of 1, 10 MB, 4 MB
				' and 60 %.
				For Each otmpFile As clsPresentationFile In collFilesToCompress
					If otmpFile.TargetFileIsCompressed Then
						iCompressCount = iCompressCount + 1
						lTotalOriginalBytes += otmpFile.SourceFileSize
						lTotalTargetBytes += otmpFile.TargetFileSize
					End If
				Next
			End If

			lbl11.Text = CStr(iCompressCount)
			' Dividing by 1048576 converts bytes to MB, so 10,485,760 bytes shows as 10 MB.
			lbl12.Text = CStr(Math.Round(lTotalOriginalBytes / 1048576, 2)) & " MB"
			' The ratio and the time are shown only when some target bytes were counted. Otherwise
			' lbl13 shows "-".
			If lTotalTargetBytes > 0 Then
				lbl13.Text = CStr(Math.Round(lTotalTargetBytes / 1048576, 2)) & " MB"
				dPercentCompressed = Math.Round((lTotalOriginalBytes - lTotalTargetBytes) / lTotalOriginalBytes * 100, 1)
				If dPercentCompressed > 99 Then
					'never show 100% compression, cap it at 99%
					dPercentCompressed = 99
				End If
				lbl14.Text = CStr(dPercentCompressed) & " %"
				lbl5.Text = CStr(lTime) & " " & ResourceMessages.frmPrg_lbl5txt()
			Else
				lbl13.Text = "-"
				'Do not change the message of NO IMAGES PROCESSED
				If lbl5.Text <> ResourceMessages.frmPrg_Crtmsg7() Then
					lbl5.Text = String.Empty
				End If
			End If
		Catch ex As Exception
		End Try
	End Sub

	'This should be used when the progress bar is implemented (for more than one file)
	Private Sub xCreateMessageToDisplay(ByVal lTime As Long)

		Dim bCompressed As Boolean = True
		Dim TopSlide As Long
		Dim BottomSlide As Long
		Dim ImageCompress As Integer
		Dim ImageMarq As String
		Dim SlideMarq As String
		Dim oFile As clsPresentationFile

		If collFilesToCompress.Count = 1 Then
			If collFilesToCompress.Item(0).IsProcessed = True Then
				If collFilesToCompress.Item(0).TargetFileIsCompressed Then
					BottomSlide = Math.Round(CDbl(collFilesToCompress.Item(0).SourceFileSize) / 1024, 0)
					TopSlide = Math.Round(CDbl(collFilesToCompress.Item(0).TargetFileSize) / 1024, 0)
					ImageCompress = Math.Round((CLng(collFilesToCompress.Item(0).SourceFileSize) - CLng(collFilesToCompress.Item(0).TargetFileSize)) / CLng(collFilesToCompress.Item(0).SourceFileSize) * 100)
					If ImageCompress > 99 Then
						'never show 100% compression, cap it at 99%
						ImageCompress = 99
					End If
					SlideMarq = ResourceMessages.frmPrg_Crtmsg1() & " " & CStr(BottomSlide) & " " & ResourceMessages.frmPrg_Crtmsg2() & ResourceMessages.ImgObj_Pros_Stop() & vbLf & vbCr & ResourceMessages.frmPrg_Crtmsg3() & " " & CStr(TopSlide) & " " & ResourceMessages.frmPrg_Crtmsg2() & ResourceMessages.ImgObj_Pros_Stop()
					ImageMarq = ResourceMessages.frmPrg_Crtmsg4() & " " & CStr(ImageCompress) & "%" & vbLf & vbCr & CStr(lTime) & " " & ResourceMessages.frmPrg_Crtmsg5() & ResourceMessages.ImgObj_Pros_Stop()
				Else
					SlideMarq = gsAppTitle & " " & ResourceMessages.frmPrg_Crtmsg6()
					ImageMarq = ResourceMessages.frmPrg_Crtmsg7()
				End If

			End If
		Else
			For Each oFile In collFilesToCompress
				If Not oFile.TargetFileIsCompressed Then
					bCompressed = False
					Exit For
				End If
			Next
			If bCompressed Then
				SlideMarq = ResourceMessages.frmPrg_Crtmsg8() + vbLf & vbCr & ResourceMessages.frmPrg_Crtmsg9()
				ImageMarq = CStr(lTime) & " " & ResourceMessages.frmPrg_Crtmsg10() & ResourceMessages.ImgObj_Pros_Stop()
			Else
				SlideMarq = gsAppTitle & " " & ResourceMessages.frmPrg_Crtmsg11() & vbLf & vbCr & ResourceMessages.frmPrg_Crtmsg9()
				ImageMarq = ResourceMessages.frmPrg_Crtmsg12() & " " & vbLf & vbCr & " " & ResourceMessages.frmPrg_Crtmsg13()
			End If
		End If
		lblSlide.Text = SlideMarq
		lblImage.Text = ImageMarq

	End Sub

	Private Sub DeleteUnCompressedFiles()

		For Each oFile As clsPresentationFile In collFilesToCompress
			' After a cancel, every existing target is removed, including compressed ones.
			' Otherwise only targets that were processed but not compressed are removed.
			If UserCancelled Then
				If File.Exists(oFile.TargetFileFullName) Then
					File.Delete(oFile.TargetFileFullName)
				End If
			Else
				If Not oFile.TargetFileIsCompressed And oFile.IsProcessed Then
					If File.Exists(oFile.TargetFileFullName) Then
						File.Delete(oFile.TargetFileFullName)
					End If
				End If
			End If
		Next

	End Sub

	Private Sub ProcessingCancel(ByVal bCancel As Boolean)
		Try
			' With True, the user is asked to confirm. Only a Yes answer sets UserCancelled and
			' closes the form, and any other answer lets the batch continue. With False, the flag
			' is reset.
			Select Case bCancel
				Case True
					Dim result As DialogResult

					result = Messager.ShowPromptDlg(ResourceMessages.frmPrg_PrgCncl1(), ResourceMessages.frmPrg_PrgCncl2() & " " & gsAppTitle & " " & ResourceMessages.frmPrg_PrgCncl3())

					If result = DialogResult.Yes Then
						UserCancelled = True
						Me.Close()
					End If
				Case False
					UserCancelled = False
			End Select
		Catch ex As Exception
			' If the prompt fails, the batch is treated as cancelled and stops at the next file
			' check.
			UserCancelled = True
		End Try

	End Sub

	Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
		Application.DoEvents()
		' The timer turns itself off before the long batch starts, so the DoEvents calls inside
		' CompressSlideImages cannot let another tick start a second run.
		Timer1.Enabled = False

		CompressSlideImages()
	End Sub

End Class
