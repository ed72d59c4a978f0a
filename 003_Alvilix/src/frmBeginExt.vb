' A dialog that lets the user choose either one presentation (the active one when run inside the
' add-in, or a picked file when standalone) or a folder of presentations, and then starts
' compression. Load sets the compression level, reads the INI suffix and starts the form in
' single-file mode by calling RadioButton3_Click. Browse, target and checkbox handlers keep the
' form fields, Label6 (source root), Label4 (target) and ListBox1 (preview of target names) in
' step. btnCompress_Click checks that preview and the chosen paths, fills the shared
' collFilesToCompress with clsPresentationFile entries and hands over to ShowfrmProgress.
Imports System
Imports Microsoft.Office.Interop
Imports office = Microsoft.Office.Core
Imports Microsoft.VisualBasic.Compatibility
Imports System.Windows.Forms
Imports System.IO
Imports ICSharpCode.SharpZipLib.Zip

Public Class frmBeginExt

    ''' <summary>
    ''' Cleared at the start of every folder browse and left empty if the dialog is cancelled or the
    ''' folder is gone, so ValidateFormSelection then blocks Compress. It is also the root that
    ''' GetMultipleFilesInCollection cuts off subfolder paths when it mirrors them under the target.
    ''' </summary>
    Private folderNameForMultipleFiles As String = String.Empty '+folderName contains all files in the same folder
    ''' <summary>
    ''' Set only in standalone single-file mode, and only when the picked file exists and its
    ''' extension contains ".pp".
    ''' </summary>
    Private fileNameForSingleFileExe As String = String.Empty
    Private filePath As String = String.Empty '+that selecte file is prefixed by folder name eg- "C:\Folder...\Test......ppt"

    ''' <summary>
    ''' Read at load from the INI key TargetNameSuffix in section "Document", with "_" when the key
    ''' is absent.
    ''' </summary>
    Private TagSuffix_ As String = String.Empty

    ''' <summary>
    ''' Set by btnTarget and always stored with a trailing backslash, so names can be appended
    ''' directly; empty means no TargetFileFullName is set on collected files.
    ''' </summary>
    Private TargetFolderName As String = String.Empty

    Private Sub btnCompress_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCompress.Click

        ' In add-in single-file mode with no open presentation there is nothing to compress, so
        ' the dialog closes instead of waiting for input.
        If RadioButton3.Checked = True And Connection.IsCalledFromAddin = True And Connection.PowerPointApp.Presentations.Count = 0 Then
            Messager.ShowInformation(ResourceMessages.frmBgn_NoPresent_txt(), gsAppTitle)
            Me.Close()
            Exit Sub
        End If

        If Connection.IsCalledFromAddin = True And RadioButton3.Checked = True Then
            ' A False result from the save prompt abandons the run and leaves the form open.
            If PresentationPromptUserSave(Connection.PowerPointApp.ActivePresentation) = False Then
                Exit Sub
            End If
        End If

        ' The preview list works as a gate: it stays empty for an unsaved presentation, a folder
        ' with no matching files, or before anything is browsed.
        If Me.ListBox1.Items.Count = 0 Then
            Messager.ShowInformation(gsAppTitle & " " & ResourceMessages.frmBgn_Msgbx_txt, ResourceMessages.BasPPT_PresPrm_ObriRa)
            Exit Sub
        End If


        If ValidateFormSelection() = False Then Exit Sub
        ' The level from the compression control is applied before any files are collected.
        ChangeCurrCompressionLevel(CompressLevel1.ComressionLevel)

        ' Emptied first so entries from an earlier run are not compressed again.
        collFilesToCompress.RemoveAll()

        Dim saveAsFile As clsPresentationFile
        Dim sourceFile As String '(source aka Old File) = Files to be compress.

        ' Only the PowerPoint branches collect files; the Outlook and Word cases are empty and add
        ' nothing.
        If Me.RadioButton2.Checked = True Then
            Select Case Connection.Init.OfficeUI.OfficeApplicationType
                Case OfficeUI.OFFICEAPPTYPE.OFFAPPTYPE_OUTLOOK
                Case OfficeUI.OFFICEAPPTYPE.OFFAPPTYPE_PPT

                    ' "*.pp?" matches three-letter extensions starting with "pp", such as .ppt and
                    ' .pps; subfolders are included only when chkProcessSubFolder allows it.
                    GetMultipleFilesInCollection(Me.folderNameForMultipleFiles, "*.pp?")


                Case OfficeUI.OFFICEAPPTYPE.OFFAPPTYPE_WORD
            End Select

        End If

        If Me.RadioButton3.Checked = True Then
            Select Case Connection.Init.OfficeUI.OfficeApplicationType
                Case OfficeUI.OFFICEAPPTYPE.OFFAPPTYPE_OUTLOOK
                Case OfficeUI.OFFICEAPPTYPE.OFFAPPTYPE_PPT
                    If Connection.IsCalledFromAddin = True Then
                        ' Inside the add-in the source is always the active presentation's
                        ' FullName, never a file from the dialog.
                        sourceFile = CType(Connection.PowerPointApp.ActivePresentation, PowerPoint.Presentation).FullName
                    Else
                        sourceFile = Me.fileNameForSingleFileExe '+fileNameForSingleFileExe = "C:\Folder...\Test......ppt"
                    End If

                    saveAsFile = New clsPresentationFile
                    saveAsFile.SourceFileFullName = sourceFile
                    If Me.TargetFolderName <> String.Empty Then
                        saveAsFile.TargetFileFullName = Me.TargetFolderName
                    End If
                    collFilesToCompress.Add(saveAsFile)
                Case OfficeUI.OFFICEAPPTYPE.OFFAPPTYPE_WORD
            End Select


        End If

        ' The form stays hidden while ShowfrmProgress runs, and is closed and disposed once that
        ' call returns.
        Me.Hide()
        ShowfrmProgress()
        Me.Close()

        Me.Dispose()

    End Sub


    ''' <summary>
    ''' Recursively adds one clsPresentationFile per matching file in sDir to collFilesToCompress;
    ''' the first call must pass folderNameForMultipleFiles itself, because target paths are derived
    ''' by removing that root from sDir.
    ''' </summary>
    Private Sub GetMultipleFilesInCollection(ByVal sDir As String, ByVal sFilter As String)

        Dim folders As String()
        Dim FolderName As String
        Dim sPartialFileName As String

        Dim files() As String = Directory.GetFiles(sDir, sFilter)
        Dim SourceFile As String

        Dim objPresentationFile As clsPresentationFile

        For Each SourceFile In files
            objPresentationFile = New clsPresentationFile
            objPresentationFile.SourceFileFullName = SourceFile

            If Me.TargetFolderName <> String.Empty Then
                ' Mirrors the folder tree under the target. Example: root "C:\In", target
                ' "D:\Out\", sDir "C:\In\Sub\A" gives "\Sub\A", trimmed to "Sub\A", so the target
                ' is "D:\Out\Sub\A\"; for the root itself the remainder is empty and the target is
                ' "D:\Out\".
                sPartialFileName = sDir.Remove(0, Me.folderNameForMultipleFiles.Length)
                If sPartialFileName.Length > 0 Then
                    sPartialFileName = sPartialFileName.TrimStart("\"c)
                    objPresentationFile.TargetFileFullName = Me.TargetFolderName & sPartialFileName & "\"
                Else
                    objPresentationFile.TargetFileFullName = Me.TargetFolderName
                End If
            End If
            collFilesToCompress.Add(objPresentationFile)

        Next

        ' Recursion needs the checkbox both enabled and checked; CompressionOptions disables it in
        ' single-file mode.
        If Me.chkProcessSubFolder.Enabled = True Then
            If Me.chkProcessSubFolder.Checked = True Then
                folders = Directory.GetDirectories(sDir)
                For Each FolderName In folders
                    GetMultipleFilesInCollection(FolderName, sFilter)
                Next
            End If
        End If

    End Sub

    Public Sub New()

        MyBase.New()
        'This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub

    Private Sub frmBeginExt_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        '+Set Disclaimer message
        If HideLogo() = True Then
            Label7.Visible = False
        End If
        ' When there is no disclaimer text, Label10 is shown in place of the notice label.
        If GetDisclaimerNoticeTxt() = String.Empty Then
            Me.lblNotice.Visible = False
            Me.Label10.Visible = True
        Else
            Me.lblNotice.Text = GetDisclaimerNoticeTxt()
            Me.Label10.Visible = False
        End If

        ' ShowTips is reset so the tips form is not shown again while it stays False.
        If gsShowTip And ShowTips Then
            ShowfrmTips()
            ShowTips = False
        End If


        PopulateDisplayTextOfCtrl()

        Me.Label6.Visible = False

        ' Maps the last standard choice to the control's level (Low 1, Medium 2, High 3, Custom
        ' 5); any other value falls back to Medium's 2.
        Select Case gsLastStandardCompression
            Case OPTION_BUTTONS.OptLow
                CompressLevel1.ComressionLevel = 1
                Exit Select
            Case OPTION_BUTTONS.optMedium
                CompressLevel1.ComressionLevel = 2
                Exit Select
            Case OPTION_BUTTONS.OptHigh
                CompressLevel1.ComressionLevel = 3
                Exit Select
            Case OPTION_BUTTONS.OptCustom
                CompressLevel1.ComressionLevel = 5
                Exit Select
            Case Else
                CompressLevel1.ComressionLevel = 2
        End Select
        Dim inifileTS As New garlador.INIConfig(gsINIFileName)
        Me.TagSuffix_ = inifileTS("Document", "TargetNameSuffix", "_")
        inifileTS = Nothing

        Add_inDefaultValues()
        CompressionOptions()
        ' Calling the click handler directly starts in single-file mode and creates the option
        ' bitmaps that RadioButton2_Click later relies on; it also reruns Add_inDefaultValues and
        ' CompressionOptions.
        Me.RadioButton3_Click(New Object, New System.EventArgs)
    End Sub

    ''' <summary>
    ''' Starts True, and each failing check sets False and shows its own message; there is no early
    ''' exit between the checks.
    ''' </summary>
    Private Function ValidateFormSelection() As Boolean
        ValidateFormSelection = True

        If Me.RadioButton2.Checked = True Then
            If Me.folderNameForMultipleFiles = String.Empty Then
                ValidateFormSelection = False
                Messager.ShowInformation(ResourceMessages.frmBgn_VlFrmSel_Fld(), gsAppTitle)
            End If
        End If

        ' Inside the add-in the active presentation is the source, so no picked file is required.
        If Connection.IsCalledFromAddin = False And Me.RadioButton3.Checked = True Then
            If Me.fileNameForSingleFileExe = String.Empty Then
                ValidateFormSelection = False
                Messager.ShowInformation(ResourceMessages.frmBgn_VlFrmSel_Fl(), gsAppTitle)
            End If
        End If
    End Function

    Private Function TargetFileName(ByVal sFileName As String) As String
        ' Inserts gsSuffix before the last dot, e.g. "Deck.ppt" with a suffix of "_c" gives
        ' "Deck_c.ppt". A name without a dot makes LastIndexOf return -1, and Substring then
        ' throws ArgumentOutOfRangeException.
        TargetFileName = sFileName.Substring(0, sFileName.LastIndexOf(".")) & gsSuffix & sFileName.Substring(sFileName.LastIndexOf("."))
    End Function

    Private Sub GetMultipleFiles()
        ' Lists only the top folder's files, by file name, with no recursion into subfolders.
        If Me.folderNameForMultipleFiles.Length > 0 Then
            Me.Label6.Text = Me.folderNameForMultipleFiles
            Dim files() As String = Directory.GetFiles(Me.folderNameForMultipleFiles, "*.pp?")
            Me.ListBox1.Items.Clear()

            Dim file As String
            For Each file In files
                '+The path returned contains full folder name hierarchy of the file.
                '+This needs to be trimmed to retrun the filename as it exists in the
                '+folder.
                Me.ListBox1.Items.Add(TargetFileName(file.Substring(file.LastIndexOf("\") + 1)))
            Next
        End If

    End Sub

    '+folder contains all files in the same folder
    Private Sub SetTargetMultipleFilesInCollection(ByVal sDir As String, ByVal sFilter As String)

        ' Fills the preview list only, not collFilesToCompress; a missing folder, including an
        ' empty Label6, adds nothing.
        If Directory.Exists(sDir) = False Then Exit Sub

        Dim files() As String = Directory.GetFiles(sDir, sFilter)
        Dim FolderName As String
        Dim folders As String()

        Dim SourceFile As String
        For Each SourceFile In files
            ' Strips the root shown in Label6 so entries are relative, e.g. "C:\In\Sub\A.ppt" with
            ' root "C:\In" becomes "\Sub\A.ppt" and is listed as "\Sub\A_c.ppt" for a suffix of
            ' "_c".
            SourceFile = Replace(SourceFile, Me.Label6.Text, "")
            Me.ListBox1.Items.Add(TargetFileName(SourceFile))

        Next

        ' Unlike GetMultipleFilesInCollection, this checks only Checked, not Enabled.
        If Me.chkProcessSubFolder.Checked = True Then
            folders = Directory.GetDirectories(sDir)
            For Each FolderName In folders
                SetTargetMultipleFilesInCollection(FolderName, sFilter)
            Next
        End If
        ' Label4 shows the source root here until a target folder is chosen.
        Me.Label4.Text = Me.Label6.Text
    End Sub

    Private Sub Add_inDefaultValues()
        ' Labels and list are reset on every call, so outside the add-in they stay empty until
        ' Browse is used.
        Me.Label4.Text = ""
        Me.Label6.Text = ""
        Me.ListBox1.Items.Clear()
        If Connection.IsCalledFromAddin = True Then
            If Connection.PowerPointApp.Presentations.Count > 0 Then
                ' Joined from Path and Name rather than read from FullName.
                filePath = CType(Connection.PowerPointApp.ActivePresentation, PowerPoint.Presentation).Path & "\" & CType(Connection.PowerPointApp.ActivePresentation, PowerPoint.Presentation).Name
                ' Only a path with a volume (drive colon, or root off Windows) is previewed. An unsaved presentation has an
                ' empty Path, so filePath is just "\Name" and the list stays empty, which
                ' btnCompress_Click then rejects.
                If filePath.IndexOf(System.IO.Path.VolumeSeparatorChar) <> -1 Then
                    Me.Label6.Text = filePath
                    Me.Label4.Text = CType(Connection.PowerPointApp.ActivePresentation, PowerPoint.Presentation).Path
                    Me.ListBox1.Items.Clear()
                    Me.ListBox1.Items.Add(TargetFileName(CType(Connection.PowerPointApp.ActivePresentation, PowerPoint.Presentation).Name))
                End If
            End If
        End If
    End Sub

    Public Sub PopulateDisplayTextOfCtrl()
        '+to display Dialog text controls
        Me.Text = ResourceMessages.frmBgn_txt()
        Me.chkProcessSubFolder.Text = ResourceMessages.frmBgn_chk_txt()
        Me.RadioButton2.Text = ResourceMessages.frmBgn_rd2_txt()
        Me.RadioButton3.Text = ResourceMessages.frmBgn_rd3_txt()
        Me.btnBrowse.Text = ResourceMessages.frmBgn_cmdBr_txt()
        Me.btnCancel.Text = ResourceMessages.frmBgn_btn2_txt()
        Me.btnCompress.Text = ResourceMessages.frmBgn_cmdCmp_txt()
        Me.btnTarget.Text = ResourceMessages.frmBgn_cmdCh_txt()


        Me.Label1.Text = ResourceMessages.frmBgn_lbl1_txt()
        Me.Label11.Text = ResourceMessages.frmBgn_lbl11_txt()
        Me.Label2.Text = ResourceMessages.frmBgn_lbl2_txt()
        Me.Label12.Text = ResourceMessages.frmBgn_lbl12_txt()
        Me.Label3.Text = ResourceMessages.frmBgn_lbl3_txt()
        Me.Label13.Text = ResourceMessages.frmBgn_lbl13_txt()
        Me.Label5.Text = ResourceMessages.frmBgn_lbl5_txt()
        Me.Label15.Text = ResourceMessages.frmBgn_lbl15_txt()
        Me.Label10.Text = ResourceMessages.frmBgn_lbl10_txt()

    End Sub

    Private Sub CompressionOptions()

        ' In add-in single-file mode Browse is off because the active presentation is the source;
        ' standalone single-file mode keeps Browse on for picking a file. The subfolder option and
        ' its picture work only in folder mode.
        If Connection.IsCalledFromAddin = True Then
            If RadioButton3.Checked Then
                btnBrowse.Enabled = False
                chkProcessSubFolder.Enabled = False
                PictureBox9.Enabled = False
            Else
                btnBrowse.Enabled = True
                chkProcessSubFolder.Enabled = True
                PictureBox9.Enabled = True
            End If
        Else
            If RadioButton3.Checked Then
                btnBrowse.Enabled = True
                chkProcessSubFolder.Enabled = False
                PictureBox9.Enabled = False

            Else
                btnBrowse.Enabled = True
                chkProcessSubFolder.Enabled = True
                PictureBox9.Enabled = True

            End If
        End If
    End Sub

    Private Sub chkProcessSubFolder_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkProcessSubFolder.CheckedChanged
        ' The images come from frmHidden's image list, index 1 for checked and 0 for unchecked.
        ' The preview is then rebuilt from the Label6 root so it reflects the recursion setting.
        If Me.chkProcessSubFolder.Checked = True Then
            Me.PictureBox9.Image = frmHidden.chkBxImageList.Images.Item(1)
        Else
            Me.PictureBox9.Image = frmHidden.chkBxImageList.Images.Item(0)
        End If
        Me.ListBox1.Items.Clear()

        SetTargetMultipleFilesInCollection(Me.Label6.Text, "*.pp?")

    End Sub

    Private Sub PictureBox9_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox9.Click
        ' The picture box acts as a drawn checkbox; changing Checked also fires
        ' chkProcessSubFolder_CheckedChanged, which sets the same image and rebuilds the preview.
        If Me.chkProcessSubFolder.Checked = True Then
            Me.PictureBox9.Image = frmHidden.chkBxImageList.Images.Item(0)
            Me.chkProcessSubFolder.Checked = False
        Else
            Me.PictureBox9.Image = frmHidden.chkBxImageList.Images.Item(1)
            Me.chkProcessSubFolder.Checked = True
        End If
        Me.chkProcessSubFolder.Focus()
    End Sub

    Private Sub CompressLevel1_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles CompressLevel1.Load
    End Sub

    Private Sub btnCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

    Private Sub btnBrowse_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnBrowse.Click
        Dim dlgResult As DialogResult

        ' Picking a file applies only to standalone single-file mode; in the add-in the button is
        ' disabled.
        If Me.RadioButton3.Checked = True And Connection.IsCalledFromAddin = False Then
            Select Case Connection.Init.OfficeUI.OfficeApplicationType
                Case OfficeUI.OFFICEAPPTYPE.OFFAPPTYPE_PPT
                    OpenFileDialog1.Filter = "PowerPoint Presentations (*.ppt)|*.ppt|Presentations and Shows (*.pps,*.ppt) |*.pp?|All files (*.*)|*.*"
                    dlgResult = Me.OpenFileDialog1.ShowDialog()
                    If dlgResult = DialogResult.OK Then
                        Dim fi As New FileInfo(Me.OpenFileDialog1.FileName)
                        ' Any extension containing ".pp" passes, e.g. .ppt and .pps; a missing
                        ' file or another extension shows an error and keeps the earlier choice.
                        If fi.Exists = True AndAlso fi.Extension.ToLower.IndexOf(".pp") > -1 Then
                            Me.fileNameForSingleFileExe = Me.OpenFileDialog1.FileName
                            Me.Label6.Text = Me.fileNameForSingleFileExe

                            ' The target label defaults to the picked file's own folder.
                            Me.Label4.Text = Me.fileNameForSingleFileExe.Substring(0, Me.fileNameForSingleFileExe.LastIndexOf("\"))

                            Me.ListBox1.Items.Clear()
                            Me.ListBox1.Items.Add(TargetFileName(Me.fileNameForSingleFileExe.Substring(Me.fileNameForSingleFileExe.LastIndexOf("\") + 1)))
                        Else
                            Messager.ShowError(String.Format("{0} " & ResourceMessages.frmBgn_BtnBrClkMsg1(), Me.OpenFileDialog1.FileName), gsAppTitle)
                        End If
                    End If
                Case OfficeUI.OFFICEAPPTYPE.OFFAPPTYPE_WORD
                Case OfficeUI.OFFICEAPPTYPE.OFFAPPTYPE_OUTLOOK
                    'nothing
            End Select
        ElseIf Me.RadioButton2.Checked = True Then
            dlgResult = Me.FolderBrowserDialog1.ShowDialog()
            ' Cleared before the result is checked, so a cancelled dialog leaves no folder chosen
            ' and Compress is blocked until a folder is picked again, even though Label6 and the
            ' list keep their old content.
            Me.folderNameForMultipleFiles = String.Empty

            If dlgResult = DialogResult.OK Then
                If System.IO.Directory.Exists(FolderBrowserDialog1.SelectedPath) Then
                    Me.folderNameForMultipleFiles = FolderBrowserDialog1.SelectedPath
                    Me.Label6.Text = Me.folderNameForMultipleFiles
                    Me.ListBox1.Items.Clear()

                    SetTargetMultipleFilesInCollection(Me.Label6.Text, "*.pp?")

                Else
                    Me.folderNameForMultipleFiles = String.Empty
                    Messager.ShowError(String.Format("{0} " & ResourceMessages.frmBgn_BtnBrClkMsg2(), FolderBrowserDialog1.SelectedPath), gsAppTitle)
                End If
            End If
        End If

    End Sub

    Private Sub btnTarget_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnTarget.Click
        Dim dlgResult As DialogResult
        dlgResult = Me.FolderBrowserDialog1.ShowDialog()


        If dlgResult = DialogResult.OK Then
            If System.IO.Directory.Exists(FolderBrowserDialog1.SelectedPath) Then
                ' The trailing backslash lets GetMultipleFilesInCollection append subfolder names
                ' directly. Cancelling leaves the previous target unchanged.
                Me.TargetFolderName = FolderBrowserDialog1.SelectedPath & "\"
                Me.Label4.Text = Me.TargetFolderName
            Else
                Me.TargetFolderName = String.Empty
                Messager.ShowError(String.Format("{0} " & ResourceMessages.frmBgn_BtnBrClkMsg2(), FolderBrowserDialog1.SelectedPath), gsAppTitle)
            End If
        End If
    End Sub

    Private Sub PicHlp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PicHlp.Click
        gWinHelp.ShowContents()
    End Sub

    ''' <summary>
    ''' Selected and unselected option bitmaps (ImageList1 items 0 and 1), created on first use and
    ''' shared by both option picture boxes.
    ''' </summary>
    Dim opt_chk, opt_unchk As Bitmap

    Private Sub PicBoxSingle_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PicBoxSingle.Click

        If opt_chk Is Nothing Then opt_chk = New Bitmap(ImageList1.Images.Item(0))
        PicBoxSingle.Image = opt_chk

        If opt_unchk Is Nothing Then opt_unchk = New Bitmap(ImageList1.Images.Item(1))
        PcBoxMulti.Image = opt_unchk
        ' Moves focus to the matching radio button; its Click handler is not called from here.
        RadioButton3.Focus()

    End Sub

    Private Sub PcBoxMulti_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PcBoxMulti.Click
        If opt_chk Is Nothing Then opt_chk = New Bitmap(ImageList1.Images.Item(0))
        PcBoxMulti.Image = opt_chk

        If opt_unchk Is Nothing Then opt_unchk = New Bitmap(ImageList1.Images.Item(1))
        PicBoxSingle.Image = opt_unchk
        RadioButton2.Focus()

    End Sub

    Private Sub RadioButton3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles RadioButton3.Click
        If opt_chk Is Nothing Then opt_chk = New Bitmap(ImageList1.Images.Item(0))
        If opt_unchk Is Nothing Then opt_unchk = New Bitmap(ImageList1.Images.Item(1))
        PicBoxSingle.Image = opt_chk
        PcBoxMulti.Image = opt_unchk
        Add_inDefaultValues()

        CompressionOptions()
    End Sub

    Private Sub RadioButton2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles RadioButton2.Click
        ' Assumes the bitmaps already exist, which holds because Load calls RadioButton3_Click
        ' first.
        PcBoxMulti.Image = opt_chk
        PicBoxSingle.Image = opt_unchk
        ' Switching to folder mode drops the single-file preview, so a folder must be browsed
        ' before Compress; folderNameForMultipleFiles itself is not cleared.
        Me.Label6.Text = ""
        Me.Label4.Text = ""
        Me.ListBox1.Items.Clear()

        CompressionOptions()
    End Sub
End Class
