' Collects which presentations to compress and where the results go, then hands them on through
' the shared collFilesToCompress and a modal frmProgress. The source can be the active
' presentation, a file picked with Browse when run outside the add-in, or every "*.pp?" file in a
' chosen folder, with subfolders if asked. Browse, target and radio-button handlers fill the form
' fields and three controls: Label6 holds the source path, Label4 the target folder, and ListBox1
' previews output names built by TargetFileName. Load must run first, because it sets control
' texts, the compression level and the add-in defaults that the click handlers rely on.
Option Strict On
Option Explicit On 
Imports System.IO
Imports Microsoft.Office.Core
Imports Microsoft.Office.Interop
Public Class frmBegin

	Inherits System.Windows.Forms.Form
	''' <summary>
	''' Emptied at the start of every folder browse and set only when the chosen folder exists.
	''' ValidateFormSelection rejects multi-file mode while it is empty, and
	''' GetMultipleFilesInCollection strips it from each subfolder path.
	''' </summary>
	Dim folderNameForMultipleFiles As String = String.Empty 'name of the folder selected to compress mutliple presentation files stored in it
	''' <summary>
	''' Set only by btnBrowse_Click outside the add-in. Single-file mode then needs it, because
	''' there is no active presentation to fall back on.
	''' </summary>
	Dim fileNameForSingleFileExe As String = String.Empty
	''' <summary>
	''' Set only by Add_inDefaultValues, as the active presentation's Path &amp; "\" &amp; Name.
	''' </summary>
	Dim filePath As String = String.Empty
    Dim TagSuffix_ As String = String.Empty
    ''' <summary>
    ''' Holds a trailing backslash, added by btnTarget_Click. While it is empty, no
    ''' TargetFileFullName is assigned to any entry.
    ''' </summary>
    Dim TargetFolderName As String = String.Empty
	''' <summary>
	''' Built lazily from ImageList1 (item 0 is the checked look, item 1 the unchecked look) and
	''' reused, so the picture-box radio images are made only once.
	''' </summary>
	Dim opt_chk As Bitmap
    Dim opt_unchk As Bitmap
#Region " Windows Form Designer generated code "

    ''' <summary>
    ''' InitializeComponent must run before any handler touches the designer controls.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        ''Add any initialization after the InitializeComponent() call


    End Sub

#End Region

    ''' <summary>
    ''' The checks run in a fixed order: no open presentation in add-in single mode, then the save
    ''' prompt, then an empty preview list, then ValidateFormSelection. Only after all of them pass
    ''' is the shared collection rebuilt and the progress dialog shown.
    ''' </summary>
    Private Sub btnCompress_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCompress.Click
        Dim objPresentation As PowerPoint.Presentation
        Dim strSourceFilePath As String 'Source fullname to be processed
        Dim mLevel As basInitialization.OPTION_BUTTONS
        ' With nothing open there is nothing to compress, so the form closes instead of waiting.
        If RadioButton3.Checked And Connection.IsCalledFromAddin And Connection.PowerPointApp.Presentations.Count = 0 Then
            Messager.ShowInformation(ResourceMessages.frmBgn_NoPresent_txt, gsAppTitle)
            Me.Close()
            Exit Sub
        End If
        If Connection.IsCalledFromAddin And RadioButton3.Checked Then
            objPresentation = Connection.PowerPointApp.ActivePresentation
            ' A False result from PresentationPromptUserSave stops here and leaves the form open
            ' for another try.
            If basPowerPoint.PresentationPromptUserSave(objPresentation) = False Then Exit Sub
        End If
        ' An empty preview means no source was found, for example an unsaved presentation or a
        ' folder with no "*.pp?" files.
        If ListBox1.Items.Count = 0 Then
            Messager.ShowInformation(gsAppTitle & " " & ResourceMessages.frmBgn_Msgbx_txt, ResourceMessages.BasPPT_PresPrm_ObriRa)
        Else
            ' The progress form is created before validation, so it is disposed on the failure
            ' path as well.
            Dim _ofrmProgress As New frmProgress

            If Me.ValidateFormSelection = False Then
                _ofrmProgress.Dispose()
                Exit Sub
            End If
            With CompressLevel1
                ' The level goes from Integer to the enum, is registered through
                ' ChangeCurrCompressionLevel, and is written back to the control as an Integer.
                mLevel = CType(.ComressionLevel, basInitialization.OPTION_BUTTONS)
                basInitialization.ChangeCurrCompressionLevel(mLevel)
                .ComressionLevel = CType(mLevel, Integer)
            End With
            ' Cleared first so entries from an earlier selection are not sent twice.
            collFilesToCompress.RemoveAll()
            'code added will handle all office applications.
            If RadioButton2.Checked = True Then
                Select Case Connection.Init.OfficeUI.OfficeApplicationType
                    Case OfficeUI.OFFICEAPPTYPE.OFFAPPTYPE_PPT
                        Me.GetMultipleFilesInCollection(Me.folderNameForMultipleFiles, "*.pp?")
                    Case OfficeUI.OFFICEAPPTYPE.OFFAPPTYPE_WORD
                    ' Word and Outlook branches add nothing, so for those application types the
                    ' collection stays empty.
                    Case OfficeUI.OFFICEAPPTYPE.OFFAPPTYPE_OUTLOOK
                End Select
            End If
            If RadioButton3.Checked = True Then 'presentationIsActive
                Select Case Connection.Init.OfficeUI.OfficeApplicationType
                    Case OfficeUI.OFFICEAPPTYPE.OFFAPPTYPE_PPT
                        ' Outside the add-in the browsed file is used; inside it, the active
                        ' presentation's FullName is used, after the save prompt above.
                        If Connection.IsCalledFromAddin = False Then
                            strSourceFilePath = Me.fileNameForSingleFileExe
                        Else
                            strSourceFilePath = CType(Connection.PowerPointApp.ActivePresentation, PowerPoint._Presentation).FullName
                        End If
                        Dim objcolFilesToCompress As New clsPresentationFile
                        objcolFilesToCompress.SourceFileFullName = strSourceFilePath
                        If TargetFolderName <> String.Empty Then
                            ' Only the target folder is stored here, not a file name.
                            objcolFilesToCompress.TargetFileFullName = Me.TargetFolderName
                        End If
                        collFilesToCompress.Add(objcolFilesToCompress)
                    Case OfficeUI.OFFICEAPPTYPE.OFFAPPTYPE_WORD
                    Case OfficeUI.OFFICEAPPTYPE.OFFAPPTYPE_OUTLOOK
                End Select
            End If
            ' Hidden while the modal progress dialog runs, then closed and disposed, so the form
            ' is used once per compression run.
            Me.Hide()
            _ofrmProgress.ShowDialog()
            _ofrmProgress.Dispose()
            Me.Close()
            Me.Dispose()
        End If
    End Sub
    'This procedure identifies the file in a folder and adds them in colletion object. 
    '1. sDir - folder name
    '2. sfilter - file extension
    Private Sub GetMultipleFilesInCollection(ByVal sDir As String, ByVal sFilter As String)
        ' Each call adds every matching file in sDir, then recurses into child folders. The target
        ' keeps the subfolder layout: with root C:\A, target D:\Out\ and sDir C:\A\B\C, Remove
        ' gives "\B\C", TrimStart gives "B\C", and the target becomes D:\Out\B\C\.
        Dim myFiles As String() = Directory.GetFiles(sDir, sFilter)
        Dim sFile As String
        Dim objcolFilesToCompress As clsPresentationFile
        For Each sFile In myFiles
            objcolFilesToCompress = New clsPresentationFile
            objcolFilesToCompress.SourceFileFullName = sFile
            If TargetFolderName <> String.Empty Then
                ' Recursion only ever descends from folderNameForMultipleFiles, so sDir always
                ' starts with it and Remove cuts exactly that prefix. At the root this leaves an
                ' empty string and the plain target folder.
                Dim tmpFolderName As String = sDir.Remove(0, folderNameForMultipleFiles.Length)
                If tmpFolderName.Length > 0 Then
                    tmpFolderName = tmpFolderName.TrimStart("\"c)
                    objcolFilesToCompress.TargetFileFullName = Me.TargetFolderName & tmpFolderName & "\"
                Else
                    objcolFilesToCompress.TargetFileFullName = Me.TargetFolderName
                End If
            End If
            collFilesToCompress.Add(objcolFilesToCompress)
        Next

        ' The checkbox is disabled in single-file mode, so recursion there never happens even if
        ' it is checked.
        If chkProcessSubFolder.Enabled = True Then
            If chkProcessSubFolder.Checked = True Then
                ' GetDirectories returns only the immediate children; the recursive calls walk the
                ' whole tree depth first.
                Dim myDirs As String() = Directory.GetDirectories(sDir)
                Dim sDirectory As String
                For Each sDirectory In myDirs
                    GetMultipleFilesInCollection(sDirectory, sFilter)
                Next
            End If
        End If
    End Sub
    Private Sub frmBegin_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' An empty disclaimer hides lblNotice and shows Label10 instead; otherwise the notice text
        ' replaces Label10.
        If HideLogo() = True Then Me.Label7.Visible = False
        If GetDisclaimerNoticeTxt() = String.Empty Then
            Me.lblNotice.Visible = False
            Me.Label10.Visible = True
        Else
            Me.lblNotice.Text = GetDisclaimerNoticeTxt()
            Me.Label10.Visible = False
        End If
        ' ShowTips is cleared after the first display, so tips appear once even if the form is
        ' loaded again.
        If gsShowTip = True And ShowTips = True Then
            ShowfrmTips()
            ShowTips = False
        End If

        PopulateDisplayTextOfCtrl()
        Me.Label6.Visible = False
        ' Maps the stored option to a level constant; any unknown value falls back to
        ' StandardCompression.
        Select Case gsLastStandardCompression
            Case basInitialization.OPTION_BUTTONS.OptLow
                Me.CompressLevel1.ComressionLevel = BasicCompression
            Case basInitialization.OPTION_BUTTONS.optMedium
                Me.CompressLevel1.ComressionLevel = StandardCompression
            Case basInitialization.OPTION_BUTTONS.OptHigh
                Me.CompressLevel1.ComressionLevel = StrongCompression
            Case basInitialization.OPTION_BUTTONS.OptCustom
                Me.CompressLevel1.ComressionLevel = AdvancedCompression
            Case Else
                Me.CompressLevel1.ComressionLevel = StandardCompression
        End Select
        'xml control object
        With New garlador.INIConfig(gsINIFileName)
            ' Reads TargetNameSuffix from the Document section of the INI file, with "" as the
            ' default.
            TagSuffix_ = CType(.Item("Document", "TargetNameSuffix", ""), String)
        End With
        ' Defaults are filled before CompressionOptions sets which controls are enabled.
        Me.Add_inDefaultValues()
        Me.CompressionOptions()
    End Sub
    'It is used to validate the form selection
    'Returns false if validtion fails
    'if passed return True
    Private Function ValidateFormSelection() As Boolean
        ' Both checks run; each failure shows its own message and makes the result False.
        ValidateFormSelection = True
        If RadioButton2.Checked = True AndAlso folderNameForMultipleFiles = String.Empty Then
            ValidateFormSelection = False
            Messager.ShowInformation(ResourceMessages.frmBgn_VlFrmSel_Fld, gsAppTitle)
        End If
        If Connection.IsCalledFromAddin = False And RadioButton3.Checked = True And fileNameForSingleFileExe = String.Empty Then
            ValidateFormSelection = False
            Messager.ShowInformation(ResourceMessages.frmBgn_VlFrmSel_Fl, gsAppTitle)
        End If
        Return ValidateFormSelection
    End Function

    Private Function TargetFileName(ByVal sFileName As String) As String
        ' Inserts gsSuffix before the last dot, so with suffix "_c" the name "deck.ppt" becomes
        ' "deck_c.ppt". The name must contain a dot, since LastIndexOf returns -1 otherwise and
        ' Substring(0, -1) throws.
        TargetFileName = sFileName.Substring(0, sFileName.LastIndexOf(".")) + gsSuffix + sFileName.Substring(sFileName.LastIndexOf("."))
    End Function

    ''' <summary>
    ''' Lists only the folder's top level and shows bare file names, unlike
    ''' SetTargetMultipleFilesInCollection, which shows paths relative to the root.
    ''' </summary>
    Private Sub GetMultipleFiles()
        If folderNameForMultipleFiles.Length > 0 Then
            Label6.Text = folderNameForMultipleFiles
            Dim myFiles As String() = Directory.GetFiles(folderNameForMultipleFiles, "*.pp?")
            Me.ListBox1.Items.Clear()
            Dim stemp As String
            For Each stemp In myFiles 'categoryEntry
                ListBox1.Items.Add(TargetFileName(stemp.Substring(stemp.LastIndexOf("\") + 1)))
            Next stemp
        End If
    End Sub
    'This function is Called to set target files and folders
    'Input sfilter = "*.pp?"
    Private Sub SetTargetMultipleFilesInCollection(ByVal sDir As String, ByVal sFilter As String)
        Dim sFileTemp As String
        Dim sFile As String
        ' A folder that does not exist, such as an empty Label6 or a file path held in Label6,
        ' adds nothing.
        If System.IO.Directory.Exists(sDir) Then
            Dim myFiles As String() = Directory.GetFiles(sDir, sFilter)

            For Each sFile In myFiles
                ' Strips the root held in Label6 with a case-sensitive replace, so with root C:\A
                ' the file C:\A\B\x.ppt shows as "\B\x.ppt" and then "\B\x_c.ppt".
                sFileTemp = Replace(sFile, Label6.Text, "", 1, -1, CompareMethod.Binary)
                ListBox1.Items.Add(TargetFileName(sFileTemp))
            Next
            If chkProcessSubFolder.Checked = True Then
                Dim myDirs As String() = Directory.GetDirectories(sDir)
                Dim sDirectory As String
                For Each sDirectory In myDirs
                    SetTargetMultipleFilesInCollection(sDirectory, sFilter)
                Next
            End If
            ' Shows the source root as the target while no separate target is picked.
            Label4.Text = Label6.Text
        End If
    End Sub
    'Description:Label(4) on response to radiobutton3 click.
    'It pick up the path and name from powerpoint and displays on form
    'Condition : If  powerpoint is running or ppt is running but context
    '            of powerpoint is active continue or shows an msgbox and exit sub
    'Called on : Form load, RadioButton3_Click()
    'Date      :  10/8/2005
    Private Sub Add_inDefaultValues()
        ' Every call resets both labels and the list, and only the add-in path fills them again;
        ' outside the add-in they stay empty until Browse.
        Me.Label4.Text = ""
        Me.Label6.Text = ""
        Me.ListBox1.Items.Clear()
        If Connection.IsCalledFromAddin = True Then
            If Connection.PowerPointApp.Presentations.Count > 0 Then
                filePath = CType(Connection.PowerPointApp.ActivePresentation, PowerPoint._Presentation).Path & "\" & CType(Connection.PowerPointApp.ActivePresentation, PowerPoint._Presentation).Name
                ' Only paths with a volume (drive letter, or root off Windows) are listed. An unsaved
                ' presentation has an empty Path, so nothing is added, and btnCompress_Click then reports the empty list.
                If filePath.IndexOf(System.IO.Path.VolumeSeparatorChar) <> -1 Then
                    Me.Label6.Text = filePath
                    ' Uses the presentation's folder as the displayed target by default.
                    Me.Label4.Text = CType(Connection.PowerPointApp.ActivePresentation, PowerPoint._Presentation).Path
                    Me.ListBox1.Items.Clear()
                    ListBox1.Items.Add(TargetFileName(CType(Connection.PowerPointApp.ActivePresentation, PowerPoint._Presentation).Name))
                End If
            End If
        End If
    End Sub
    'setting labels txts
    Public Sub PopulateDisplayTextOfCtrl()
        ' All visible texts come from ResourceMessages, so the form follows the resource language.
        Me.Text = ResourceMessages.frmBgn_txt
        Me.chkProcessSubFolder.Text = ResourceMessages.frmBgn_chk_txt
        Me.RadioButton2.Text = ResourceMessages.frmBgn_rd2_txt
        Me.RadioButton3.Text = ResourceMessages.frmBgn_rd3_txt
        Me.btnBrowse.Text = ResourceMessages.frmBgn_cmdBr_txt
        Me.btnCancel.Text = ResourceMessages.frmBgn_btn2_txt
        Me.btnCompress.Text = ResourceMessages.frmBgn_cmdCmp_txt
        Me.btnTarget.Text = ResourceMessages.frmBgn_cmdCh_txt
        Me.Label1.Text = ResourceMessages.frmBgn_lbl1_txt
        Me.Label11.Text = ResourceMessages.frmBgn_lbl11_txt
        Me.Label2.Text = ResourceMessages.frmBgn_lbl2_txt
        Me.Label12.Text = ResourceMessages.frmBgn_lbl12_txt
        Me.Label3.Text = ResourceMessages.frmBgn_lbl3_txt
        Me.Label13.Text = ResourceMessages.frmBgn_lbl13_txt
        Me.Label5.Text = ResourceMessages.frmBgn_lbl5_txt
        Me.Label15.Text = ResourceMessages.frmBgn_lbl15_txt
        Me.Label10.Text = ResourceMessages.frmBgn_lbl10_txt
    End Sub
    'Description:To set the state of controls when radio buttons are
    '            selected or deselected.
    Private Sub CompressionOptions()

        ' Add-in single mode disables Browse, since the active presentation is used, while
        ' standalone single mode keeps Browse for picking a file. In both cases the subfolder
        ' checkbox and its picture work only in multi-file mode.
        If Connection.IsCalledFromAddin = True Then
            If RadioButton3.Checked = True Then
                btnBrowse.Enabled = False
                chkProcessSubFolder.Enabled = False
                PictureBox9.Enabled = False
            Else
                btnBrowse.Enabled = True
                chkProcessSubFolder.Enabled = True
                PictureBox9.Enabled = True
            End If
        Else
            If RadioButton3.Checked = True Then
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
    'Description:Event handler to respond to the Process subfolder status change.
    Private Sub chkProcessSubFolder_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkProcessSubFolder.CheckedChanged
        ' Image 1 is the checked look and image 0 the unchecked look. The preview is then rebuilt
        ' from the root in Label6, so toggling subfolders updates the list at once.
        If chkProcessSubFolder.Checked = True Then
            PictureBox9.Image = frmHidden.chkBxImageList.Images(1)
        Else
            PictureBox9.Image = frmHidden.chkBxImageList.Images(0)
        End If
        Me.ListBox1.Items.Clear()
        Me.SetTargetMultipleFilesInCollection(Label6.Text, "*.pp?")
    End Sub
    'Description: Event handler to respond to checkbox separate click event.
    Private Sub PictureBox9_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox9.Click
        ' PictureBox9 acts as a drawn checkbox; setting Checked raises CheckedChanged, which also
        ' sets the image and rebuilds the list.
        If chkProcessSubFolder.Checked = True Then
            PictureBox9.Image = frmHidden.chkBxImageList.Images(0)
            chkProcessSubFolder.Checked = False
        Else
            PictureBox9.Image = frmHidden.chkBxImageList.Images(1)
            chkProcessSubFolder.Checked = True
        End If
        chkProcessSubFolder.Focus()
    End Sub
    Private Sub CompressLevel1_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles CompressLevel1.Load

    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        ' Closing here leaves collFilesToCompress untouched.
        Me.Close()
    End Sub

    Private Sub btnBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrowse.Click
        Dim result As DialogResult
        Dim objFile As System.IO.FileInfo
        ' A file is picked only outside the add-in in single mode; inside the add-in the active
        ' presentation is the source.
        If RadioButton3.Checked = True AndAlso Connection.IsCalledFromAddin = False Then
            'presentation not open 
            Select Case Connection.Init.OfficeUI.OfficeApplicationType
                Case OfficeUI.OFFICEAPPTYPE.OFFAPPTYPE_PPT
                    OpenFileDialog1.Filter = "PowerPoint Presentations (*.ppt)|*.ppt|Presentations and Shows (*.pps,*.ppt) |*.pp?|All files (*.*)|*.*"
                    'Filter
                    result = OpenFileDialog1.ShowDialog()
                    If result = DialogResult.OK Then
                        objFile = New System.IO.FileInfo(OpenFileDialog1.FileName)
                        ' The lowercased extension must contain ".pp", so .ppt and .pps pass and
                        ' other picks show an error.
                        If objFile.Exists = True AndAlso objFile.Extension.ToLower.IndexOf(".pp") > -1 Then
                            Me.fileNameForSingleFileExe = OpenFileDialog1.FileName
                            Me.Label6.Text = fileNameForSingleFileExe
                            ' Label4 gets the file's folder, everything before the last backslash.
                            Me.Label4.Text = fileNameForSingleFileExe.Substring(0, fileNameForSingleFileExe.LastIndexOf("\"))
                            Me.ListBox1.Items.Clear()
                            Me.ListBox1.Items.Add(TargetFileName(fileNameForSingleFileExe.Substring(fileNameForSingleFileExe.LastIndexOf("\") + 1)))
                        Else
                            Messager.ShowError(String.Format("{0} " & ResourceMessages.frmBgn_BtnBrClkMsg1, OpenFileDialog1.FileName), gsAppTitle)
                        End If
                    End If
                Case OfficeUI.OFFICEAPPTYPE.OFFAPPTYPE_WORD
                Case OfficeUI.OFFICEAPPTYPE.OFFAPPTYPE_OUTLOOK
            End Select
        ElseIf RadioButton2.Checked Then  'For multiple presentations

            result = FolderBrowserDialog1.ShowDialog()
            ' Cleared before the result is checked, so cancelling the dialog leaves no folder and
            ' Compress then reports it.
            folderNameForMultipleFiles = String.Empty
            If result = DialogResult.OK Then
                If System.IO.Directory.Exists(FolderBrowserDialog1.SelectedPath) Then
                    folderNameForMultipleFiles = FolderBrowserDialog1.SelectedPath
                    Me.Label6.Text = folderNameForMultipleFiles
                    Me.ListBox1.Items.Clear()
                    ' Rebuilds the preview, recursing into subfolders if the checkbox is checked.
                    Me.SetTargetMultipleFilesInCollection(Label6.Text, "*.pp?")
                Else
                    folderNameForMultipleFiles = String.Empty
                    Messager.ShowError(String.Format("{0} " & ResourceMessages.frmBgn_BtnBrClkMsg2, FolderBrowserDialog1.SelectedPath), gsAppTitle)
                End If
            End If
        End If
    End Sub

    'Description: to specify the target file directory for storing the 
    'compressed presentation.
    'Called when: When the user clicks on browse button on the form.
    'Date       : 10th August 2005
    Private Sub btnTarget_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTarget.Click
        Dim result As DialogResult
        result = FolderBrowserDialog1.ShowDialog()

        If result = DialogResult.OK Then
            If System.IO.Directory.Exists(FolderBrowserDialog1.SelectedPath) Then
                ' The trailing backslash lets GetMultipleFilesInCollection append relative
                ' subfolder paths directly.
                Me.TargetFolderName = FolderBrowserDialog1.SelectedPath & "\"
                Me.Label4.Text = Me.TargetFolderName
            Else
                Me.TargetFolderName = String.Empty
                Messager.ShowError(String.Format("{0} " & ResourceMessages.frmBgn_BtnBrClkMsg2, FolderBrowserDialog1.SelectedPath), gsAppTitle)
            End If
        End If

    End Sub

    'Description: Invokes the chapter on compress and save as.
    'Called when: 2 of may 06
    '
    Private Sub PicHlp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PicHlp.Click
        ' Opens the help contents through gWinHelp.
        gWinHelp.ShowContents()
    End Sub
    Private Sub PicBoxSingle_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PicBoxSingle.Click
        ' The picture boxes imitate radio buttons by swapping the shared checked and unchecked
        ' bitmaps.
        If opt_chk Is Nothing Then opt_chk = New Bitmap(Me.ImageList1.Images.Item(0))
        Me.PicBoxSingle.Image = opt_chk
        If opt_unchk Is Nothing Then opt_unchk = New Bitmap(Me.ImageList1.Images.Item(1))
        Me.PcBoxMulti.Image = opt_unchk
        RadioButton3.Focus()
    End Sub
    'description : Called when user clicks the picture box
    Private Sub PcBoxMulti_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PcBoxMulti.Click
        If opt_chk Is Nothing Then opt_chk = New Bitmap(Me.ImageList1.Images.Item(0))
        Me.PcBoxMulti.Image = opt_chk
        If opt_unchk Is Nothing Then opt_unchk = New Bitmap(Me.ImageList1.Images.Item(1))
        Me.PicBoxSingle.Image = opt_unchk
        Me.RadioButton2.Focus()
    End Sub

    Private Sub RadioButton3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles RadioButton3.Click
        If opt_chk Is Nothing Then opt_chk = New Bitmap(Me.ImageList1.Images.Item(0))
        If Me.opt_unchk Is Nothing Then Me.opt_unchk = New Bitmap(Me.ImageList1.Images.Item(1))
        Me.PicBoxSingle.Image = opt_chk
        Me.PcBoxMulti.Image = opt_unchk
        ' Reloads the active-presentation defaults before CompressionOptions updates which
        ' controls are enabled.
        Me.Add_inDefaultValues()
        CompressionOptions()
    End Sub
    Private Sub RadioButton2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles RadioButton2.Click
        Me.PcBoxMulti.Image = opt_chk
        Me.PicBoxSingle.Image = opt_unchk
        ' Clears the single-file source, target display and preview, so the list is empty until a
        ' folder is browsed.
        Me.Label6.Text = ""
        Me.Label4.Text = ""
        Me.ListBox1.Items.Clear()
        Me.CompressionOptions()
    End Sub
End Class
