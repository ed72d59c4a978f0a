''' <summary>
''' Lets the user license the application through a CkLicense object in one of three ways: automatic
''' activation through a wizard, manual activation by entering a site key against the displayed site
''' code, or moving a license in or out of a chosen folder. On load the form replaces every caption
''' from Messages. If global licensing initialization succeeded, it also reads the site code into
''' both the label and sSiteCode, which the wizard later receives. Each folder or key action follows
''' the same order: call the CkLicense operation, treat a negative result as failure and explain it
''' through ck, otherwise request authorization, report and close the form.
''' </summary>
Public Class frmLicensing

    Private Declare Function WinHelp Lib "user32" Alias "WinHelpA" (ByVal Hwnd As Integer, ByVal lpFileName As String, ByVal wCommand As Integer, ByVal dwData As Integer) As Integer
    Public Declare Function HTMLHelp Lib "hhctrl.ocx" Alias "HtmlHelpA" (ByVal hWnd As IntPtr, ByVal lpHelpFile As String, ByVal uCommand As Integer, ByVal dwData As Integer) As Integer

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    ''' <summary>
    ''' Single licensing instance used by every handler on this form; each action calls into it and
    ''' then asks it for authorization.
    ''' </summary>
    Private ckLic As New CkLicense            'crypKey licencing object
    ''' <summary>
    ''' Filled only in the Load handler when global initialization succeeded; otherwise it stays
    ''' Nothing when passed to the wizard.
    ''' </summary>
    Private sSiteCode As String               'display Site Code from licence object 

    Private Sub btnAutomatic_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAutomatic.Click
        Try
            ' A True result from the wizard closes the form; False leaves it open so the manual or
            ' transfer options can still be used.
            If (ckLic.CkCasperWizard(sSiteCode)) Then
                Me.Close()
            End If

        Catch ex As Exception
            ' Any exception is shown in full, stack trace included, instead of ending the program.
            MessageBox.Show(ex.ToString())
        End Try

    End Sub

    Private Sub btnCopy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCopy.Click

        ' Passing True keeps the site code on the clipboard after the application exits.
        Clipboard.SetDataObject(lblSiteCode.Text, True)

    End Sub

    Private Sub btnActivate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnActivate.Click

        ' Trimmed text is checked again here even though the button is disabled for blank input,
        ' so whitespace-only keys never reach the library.
        If Me.txtSiteKey.Text.Trim() = "" Then
            MessageBox.Show(Messages.FrmLic_Valid_SiteKey)
        Else
            ' The key is trimmed and given a trailing NUL character before it is handed to
            ' CkSaveSiteKey.
            Dim pBodybin As String = Me.txtSiteKey.Text.Trim() & vbNullChar

            ' A ckerr of zero means the key was saved; any other value is explained as a save
            ' failure in the final Else branch.
            ckerr = ckLic.CkSaveSiteKey(pBodybin)
            If ckerr = 0 Then
                'Call the function for activation of the ObriRa SE
                ckerr = ckLic.CkGetAuthorization()

                ' A negative authorization result is a failure; zero or positive goes on to report
                ' the license status by financial status: 0 is full, 1 is days, anything else is
                ' runs.
                If ckerr < 0 Then
                    MessageBox.Show(ck.ExplainErr2(CrypKey.CrypKeyNET2.CKExplainEnum.ckEXP_CallFailed, CInt(ckerr)))
                Else
                    'Show the user the remaining terms in days or runs
                    If ck.Get1RestInfo(CrypKey.CrypKeyNET2.CKWhichEnum.ckOPT_FINANCIAL_STATUS) = 0 Then
                        MessageBox.Show(Messages.FrmLic_Lic_Status & " " & Messages.FrmLic_Full)
                        Me.Close()
                    ElseIf ck.Get1RestInfo(CrypKey.CrypKeyNET2.CKWhichEnum.ckOPT_FINANCIAL_STATUS) = 1 Then
                        ' Subtraction binds tighter than the & concatenation, so the remaining
                        ' count is computed first; with 30 until expiration and 12 consumed, the
                        ' message reads the status text, then 18, then the days-remaining text.
                        MessageBox.Show(Messages.FrmLic_Lic_Status & " " & ck.Get1RestInfo(CrypKey.CrypKeyNET2.CKWhichEnum.ckOPT_Ds_UNTIL_EXPIRATION) - ck.Get1RestInfo(CrypKey.CrypKeyNET2.CKWhichEnum.ckOPT_DS_CONSUMED) & " " & Messages.FrmLic_Days_Remain)
                        Me.Close()
                    Else
                        ' Same arithmetic on the same two values as the days branch, but labeled
                        ' as runs remaining.
                        MessageBox.Show(Messages.FrmLic_Lic_Status & " " & ck.Get1RestInfo(CrypKey.CrypKeyNET2.CKWhichEnum.ckOPT_Ds_UNTIL_EXPIRATION) - ck.Get1RestInfo(CrypKey.CrypKeyNET2.CKWhichEnum.ckOPT_DS_CONSUMED) & " " & Messages.FrmLic_Runs_Remain)
                        Me.Close()
                    End If
                End If
            Else
                ' Reached when CkSaveSiteKey returned non-zero; the code is explained as a
                ' save-data failure and the form stays open for another attempt.
                MessageBox.Show(ck.ExplainErr2(CrypKey.CrypKeyNET2.CKExplainEnum.ckEXP_SaveDataFailed, CInt(ckerr)))
            End If


        End If
    End Sub

    Private Sub btnTransIN_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTransIN.Click
        Try
            Dim ires As Integer
            Dim fbd As New FolderBrowserDialog
            If fbd.ShowDialog() = DialogResult.OK Then

                Dim sPath As String = fbd.SelectedPath
                ' The chosen folder is shown before the transfer starts; cancelling the folder
                ' dialog does nothing.
                MessageBox.Show(Messages.FrmLic_Trans_License & sPath.ToString())

                ' The library result is converted to Integer; negative values are explained with
                ' the unexpected-authorization text while the form stays open.
                ires = Convert.ToInt32(ckLic.CkTransferIn(sPath))
                If ires < 0 Then

                    MessageBox.Show(Messages.FrmLic_Lic_Error & ck.ExplainErr(CrypKey.CrypKeyNET2.CKExplainEnum.ckEXP_AuthorizeFailedUnex, ires))
                    Exit Sub

                Else
                    ' After a successful transfer in, authorization is requested again before
                    ' reporting success and closing; exceptions anywhere in this handler are
                    ' caught and produce no message.
                    ires = Convert.ToInt32(ckLic.CkGetAuthorization())
                    MessageBox.Show(Messages.FrmLic_Trans_Succ)
                    Me.Close()
                End If
            End If
        Catch ex As Exception

        End Try

    End Sub

    Private Sub btnTransOut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTransOut.Click
        Try
            Dim ires As Integer
            Dim fbd As New FolderBrowserDialog
            If fbd.ShowDialog() = DialogResult.OK Then

                Dim sPath As String = fbd.SelectedPath
                MessageBox.Show(Messages.FrmLic_Trans_License & sPath.ToString())
                ' Mirrors the transfer-in handler but moves the license out to the chosen folder;
                ' failure handling and the follow-up authorization are the same.
                ires = Convert.ToInt32(ckLic.CkTransferOut(sPath))
                If ires < 0 Then

                    MessageBox.Show(Messages.FrmLic_Lic_Error & ck.ExplainErr(CrypKey.CrypKeyNET2.CKExplainEnum.ckEXP_AuthorizeFailedUnex, ires))
                    Exit Sub

                Else
                    ires = Convert.ToInt32(ckLic.CkGetAuthorization())
                    MessageBox.Show(Messages.FrmLic_Trans_Succ)
                    Me.Close()

                End If
            End If
        Catch ex As Exception

        End Try

    End Sub

    Private Sub btnHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHelp.Click
        Dim sAppStartPath As String = Application.StartupPath.ToString
        Dim sHelpString As String
        ' The help file is looked up in LicenseDirectory, not in the application's startup folder.
        sHelpString = LicenseDirectory & "\obrira_help.chm"

        ' These provider settings also make F1 on the form open the same file at the Activation
        ' keyword.
        HelpProvider1.SetHelpNavigator(Me, HelpNavigator.KeywordIndex)
        HelpProvider1.HelpNamespace = sHelpString
        HelpProvider1.SetHelpString(Me, "Activation")

        ' The help file is opened twice for the Activation topic, first through the index and then
        ' through the keyword index.
        Help.ShowHelp(Me, sHelpString, HelpNavigator.Index, "Activation")
        Help.ShowHelp(Me, sHelpString, HelpNavigator.KeywordIndex, "Activation")

    End Sub

    Private Sub lnkClick_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkClick.LinkClicked
        ' Opens the purchase link with the system's default handler for that URL.
        System.Diagnostics.Process.Start("http://www.vendor.example")

    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub frmLicensing_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        'labels and controls on forms
        Me.Text = Messages.FrmLic_Text
        ' All designer captions are replaced at load from Messages.
        Me.gbAutoReg.Text = Messages.FrmLic_Automatic_Reg
        Me.btnAutomatic.Text = Messages.FrmLic_Automatic
        Me.lblActivate.Text = Messages.FrmLic_Activate_Automatically
        Me.gbManualRegs.Text = Messages.FrmLic_Manual_Reg
        Me.lblSCode.Text = Messages.FrmLic_SiteCode
        Me.lblSKey.Text = Messages.FrmLic_SiteKey
        Me.btnCopy.Text = Messages.FrmLic_Copy_Clipboard
        Me.btnActivate.Text = Messages.FrmLic_Activate_ObriRa
        Me.gbTransfer.Text = Messages.FrmLic_Transfer_License
        Me.btnTransIN.Text = Messages.FrmLic_Transfer_In
        Me.btnTransOut.Text = Messages.FrmLic_Transfer_Out
        Me.lblTransThis.Text = Messages.FrmLic_Transfer_This
        Me.lblTransAnother.Text = Messages.FrmLic_Transfer_Another
        Me.lblToPurch.Text = Messages.Cmn_ToPurchase_SN
        Me.lnkClick.Text = Messages.Cmn_ClikeHere
        Me.btnHelp.Text = Messages.FrmLic_Help
        Me.btnClose.Text = Messages.FrmLic_Close
        Me.lblRegTrans.Text = Messages.FrmLic_Reg_Trans
        Me.btnRegTransfer.Text = Messages.FrmLic_Reg_Trans_Text

        'disable buttons 
        Me.btnActivate.Enabled = False

        'only if the GLOBAL crypkey object initialised correctly, get the Site code for the object
        If (CkLicense.GlobalinitializaCrypkey) Then
            'get the unique Site code
            lblSiteCode.Text = ck.GetSiteCode2()
            ' Kept in a field so the automatic wizard gets the same code the user sees and copies;
            ' if global initialization failed, both the label and the field keep their earlier
            ' values.
            sSiteCode = lblSiteCode.Text

        End If


    End Sub

    Private Sub txtSiteKey_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSiteKey.TextChanged
        'disable activate button until site key entered
        If (Me.txtSiteKey.Text.Trim() = "") Then
            ' Whitespace-only input counts as empty, matching the check in the Activate handler.
            Me.btnActivate.Enabled = False
        Else
            Me.btnActivate.Enabled = True
        End If

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub btnRegTransfer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRegTransfer.Click
        Try
            Dim ires As Integer
            Dim fbd As New FolderBrowserDialog
            If fbd.ShowDialog() = DialogResult.OK Then

                Dim sPath As String = fbd.SelectedPath
                MessageBox.Show(Messages.FrmLic_Trans_License & sPath.ToString())

                ' Registers a transfer with the chosen folder; failures use the register-transfer
                ' explanation, while success requests authorization again, shows the registration
                ' message and closes.
                ires = Convert.ToInt32(ckLic.CkRegisterTransfer(sPath))
                If ires < 0 Then

                    MessageBox.Show(Messages.FrmLic_Lic_Error & ck.ExplainErr(CrypKey.CrypKeyNET2.CKExplainEnum.ckEXP_RegisterTransferFailed, ires))
                    Exit Sub

                Else
                    ires = Convert.ToInt32(ckLic.CkGetAuthorization())
                    MessageBox.Show(Messages.FrmLic_Reg_Succ)
                    Me.Close()
                End If
            End If
        Catch ex As Exception

        End Try

    End Sub

End Class
