Imports System.IO
Imports System.Reflection
Imports CrypKeyLicensing

''' <summary>
''' The CrypKey licence screens and CkLicense over the engine stand-in, which starts but holds and
''' grants no licence, with the Messages texts filled as the add-in fills them at start.
''' </summary>
Public Class CrypKeyLicensingTests

    ''' <summary>
    ''' Temp folder that every folder dialog is given and that the transfer calls receive; the
    ''' transfer test expects it at the end of the first message shown.
    ''' </summary>
    Private ReadOnly folder As String = Path.GetTempPath()

    ''' <summary>
    ''' Shared constructor: runs once before the first test of the class, so the Messages texts that
    ''' every assertion compares against are filled before any form is built.
    ''' </summary>
    Shared Sub New()
        Alvilix.ResourceMessages.SetCrypkeyStrings()
    End Sub

    ''' <summary>
    ''' xUnit builds a new instance for each test, so every test clears the global init flag and
    ''' initialises again; asserting 0 makes a test fail at once if the engine does not start.
    ''' </summary>
    Public Sub New()
        CkLicense.GlobalinitializaCrypkey = False
        Assert.Equal(0, New CkLicense().CkInitialize())
    End Sub

    ''' <summary>
    ''' Runs a click and answers the modal dialogs it opens on this thread: a folder dialog gets
    ''' the temp folder and OK, a message box is closed. Returns the messages shown. Mono keeps a
    ''' message box's text in its form's msgbox_text field and a folder dialog in its form's owner.
    ''' </summary>
    Private Function Answering(ByVal click As Action) As List(Of String)
        ' Filled from the timer's Tick handler, which runs on this thread while the modal loop
        ' started by the click pumps messages.
        Dim shown As New List(Of String)
        ' Tick belongs to the Windows Forms timer, whose handler runs on the UI thread between
        ' dialog messages; every 50 ms it checks for a new modal form.
        Dim timer As New Timer With {.Interval = 50}
        AddHandler timer.Tick,
            Sub()
                ' ToList takes a snapshot because closing a dialog inside the loop changes
                ' OpenForms.
                For Each dialog As Form In Application.OpenForms.Cast(Of Form)().ToList()
                    ' Only modal forms of this thread are answered; the form under test was shown
                    ' modeless, so it is skipped.
                    If dialog.InvokeRequired OrElse Not dialog.Modal Then Continue For
                    ' A form that has this private field is treated as a message box: its text is
                    ' recorded and the box closed.
                    Dim field As FieldInfo = dialog.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
                    If field IsNot Nothing Then
                        shown.Add(CStr(field.GetValue(dialog)))
                        dialog.Close()
                    Else
                        ' Any other modal form is treated as a folder dialog; the temp folder is
                        ' set as the selected path and the accept button pressed.
                        Dim fbd As FolderBrowserDialog = FolderDialogOf(dialog)
                        fbd.SelectedPath = folder
                        dialog.AcceptButton.PerformClick()
                    End If
                Next
            End Sub
        timer.Start()
        ' The timer is disposed even when the click throws, so no later test is answered by this
        ' handler.
        Try
            click()
        Finally
            timer.Dispose()
        End Try
        ' Messages come back in the order they were shown.
        Return shown
    End Function

    ''' <summary>
    ''' Typed wrapper over the Type overload; the New constraint matches the parameterless
    ''' constructor that Activator needs.
    ''' </summary>
    Private Function Opened(Of T As {Form, New})() As T
        Return CType(Opened(GetType(T)), T)
    End Function

    Private Function Opened(ByVal formType As Type) As Form
        Dim form As Form = Activator.CreateInstance(formType)
        form.Show()
        ' DoEvents lets Load and the first layout run, so texts and Enabled states are set before
        ' the test reads them.
        Application.DoEvents()
        Return form
    End Function

    <Fact>
    Public Sub CkLicenseCallsGiveTheEnginesRefusal()
        Dim lic As New CkLicense
        ' The refusal code must not be 0, -10 or -11; several calls below are expected to return
        ' this same code.
        Dim refused As Integer = lic.CkGetAuthorization()
        Assert.DoesNotContain(refused, {0, -10, -11})
        Assert.NotEqual(0, lic.CkFreeTrial("1.0.0"))
        Assert.NotEqual(0, lic.CkSaveSiteKey("1234 5678"))
        Assert.True(lic.CkTransferIn(folder) < 0)
        Assert.True(lic.CkTransferOut(folder) < 0)
        Assert.True(lic.CkRegisterTransfer(folder) < 0)
        Assert.False(lic.CKCheckFreeTrial())
        Assert.Equal(0L, lic.CKRemainingDaysOrRuns())
        ' Licence type and allowed days give back the refusal code instead of a value.
        Assert.Equal(refused, lic.CKLicenseType())
        Assert.Equal(refused, lic.CKNoOfDaysAllowed())
        ' The error text embeds the code, e.g. a code of 7 gives "CrypKey error 7: no licence
        ' held".
        Assert.Equal("CrypKey error " & refused & ": no licence held", lic.CKGetInitError(refused))
        Assert.Null(lic.CkGetSiteCode())
        ' After the engine is ended, authorization still refuses; ending it grants nothing.
        Assert.True(lic.CkEndCrypkey())
        Assert.DoesNotContain(lic.CkGetAuthorization(), {0, -10, -11})
    End Sub

    <Fact>
    Public Sub WelcomeShowsItsTexts()
        Dim form As frmWelcome = Opened(Of frmWelcome)()
        Assert.Equal(Messages.FrmWC_Text, form.Text)
        Assert.NotEmpty(form.lblToActivate.Text)
        Assert.Equal(Messages.FrmWC_ToActivate_Now, form.lblToActivate.Text)
        Assert.Equal(Messages.FrmWC_FreeTrial, form.btnFreeTrial.Text)
        Assert.Equal(Messages.Cmn_ActivateNow, form.btnActivate.Text)
        form.Close()
    End Sub

    <Fact>
    Public Sub WelcomeFreeTrialShowsTheRefusalAndStaysOpen()
        Dim form As frmWelcome = Opened(Of frmWelcome)()
        Dim shown As List(Of String) = Answering(AddressOf form.btnFreeTrial.PerformClick)
        ' Exactly one message, equal to the engine's free-trial explanation for the last error
        ' code in ckerr.
        Assert.Equal({ck.ExplainErr2(CrypKey.CrypKeyNET2.CKExplainEnum.ckExpFreeTrialErr, CInt(ckerr))}, shown)
        Assert.Contains("free trial refused", shown(0))
        Assert.False(form.IsDisposed)
        form.Close()
    End Sub

    <Theory>
    <InlineData(GetType(frmWelcome))>
    <InlineData(GetType(frmFreeTrial))>
    <InlineData(GetType(frmLicenseExpired))>
    Public Sub ActivateGoesThroughTheWizardAndEndsRefused(ByVal formType As Type)
        Dim form As Form = Opened(formType)
        ' Controls(name) looks only at direct children, so each of the three forms must hold
        ' btnActivate directly.
        Dim activate As Button = form.Controls("btnActivate")
        ' The wizard's folder dialog is answered by Answering; the only message box expected is
        ' the Wiz_SLNo_Invalid text.
        Assert.Equal({Messages.Wiz_SLNo_Invalid}, Answering(AddressOf activate.PerformClick))
        Assert.False(form.IsDisposed)
        ' A fresh CkLicense is still refused, so the wizard granted no licence.
        Assert.NotEqual(0, New CkLicense().CkGetAuthorization())
        form.Close()
    End Sub

    <Theory>
    <InlineData(GetType(frmWelcome))>
    <InlineData(GetType(frmFreeTrial))>
    <InlineData(GetType(frmLicenseExpired))>
    Public Sub ExitCloses(ByVal formType As Type)
        Dim form As Form = Opened(formType)
        CType(form.Controls("btnExit"), Button).PerformClick()
        ' Close on a modeless form disposes it, so IsDisposed shows that Exit closed the form.
        Assert.True(form.IsDisposed)
    End Sub

    <Fact>
    Public Sub FreeTrialAndExpiredShowTheirTexts()
        Dim trial As frmFreeTrial = Opened(Of frmFreeTrial)()
        Assert.Equal(Messages.FrmFT_Text, trial.Text)
        Assert.Equal(Messages.FrmFT_FreeTrial_Expired, trial.lblTrialExp.Text)
        Assert.Equal(Messages.Cmn_ToContinue, trial.lblToCont.Text)
        trial.Close()
        Dim expired As frmLicenseExpired = Opened(Of frmLicenseExpired)()
        Assert.Equal(Messages.FrmLE_Text, expired.Text)
        Assert.Equal(Messages.FrmLE_License_Expired, expired.lblLicExp.Text)
        Assert.Equal(Messages.Cmn_Exit, expired.btnExit.Text)
        expired.Close()
    End Sub

    <Fact>
    Public Sub LicensingShowsTheSiteCode()
        Dim form As frmLicensing = Opened(Of frmLicensing)()
        Assert.Equal(Messages.FrmLic_Text, form.Text)
        ' Four groups of four uppercase hex digits separated by single spaces, e.g. "0A1B 2C3D
        ' 4E5F 6789".
        Assert.Matches("^[0-9A-F]{4}( [0-9A-F]{4}){3}$", form.lblSiteCode.Text)
        Assert.Equal(ck.GetSiteCode2(), form.lblSiteCode.Text)
        form.Close()
    End Sub

    <Fact>
    Public Sub LicensingActivateStaysDisabledWhileTheKeyIsBlank()
        Dim form As frmLicensing = Opened(Of frmLicensing)()
        Assert.False(form.btnActivate.Enabled)
        ' Whitespace alone leaves Activate disabled; any visible character enables it.
        form.txtSiteKey.Text = "   "
        Assert.False(form.btnActivate.Enabled)
        form.txtSiteKey.Text = "ABCD"
        Assert.True(form.btnActivate.Enabled)
        form.Close()
    End Sub

    <Fact>
    Public Sub LicensingRefusesATypedKeyWithTheEnginesText()
        Dim form As frmLicensing = Opened(Of frmLicensing)()
        form.txtSiteKey.Text = "1234 5678 9ABC"
        Dim shown As List(Of String) = Answering(AddressOf form.btnActivate.PerformClick)
        ' ckerr is left non-zero by the refused save, and the message shown is built from it.
        Assert.NotEqual(0L, ckerr)
        Assert.Equal({ck.ExplainErr2(CrypKey.CrypKeyNET2.CKExplainEnum.ckEXP_SaveDataFailed, CInt(ckerr))}, shown)
        Assert.Contains("site key refused", shown(0))
        Assert.False(form.IsDisposed)
        form.Close()
    End Sub

    <Fact>
    Public Sub LicensingCopyPutsTheSiteCodeOnTheClipboard()
        Dim form As frmLicensing = Opened(Of frmLicensing)()
        form.btnCopy.PerformClick()
        ' Copy must put exactly the label text on the clipboard.
        Assert.Equal(form.lblSiteCode.Text, Clipboard.GetText())
        form.Close()
    End Sub

    <Theory>
    <InlineData("btnTransIN")>
    <InlineData("btnTransOut")>
    <InlineData("btnRegTransfer")>
    Public Sub LicensingTransfersReportTheRefusalForAChosenFolder(ByVal button As String)
        Dim form As frmLicensing = Opened(Of frmLicensing)()
        ' Find with True searches nested containers, so the transfer buttons are found even inside
        ' panels or group boxes.
        Dim transfer As Button = form.Controls.Find(button, True)(0)
        Dim shown As List(Of String) = Answering(AddressOf transfer.PerformClick)
        ' Two messages in order: the transfer prompt ending with the chosen folder, then the
        ' licence error carrying the engine's refusal text.
        Assert.Equal(2, shown.Count)
        Assert.Equal(Messages.FrmLic_Trans_License & folder, shown(0))
        Assert.StartsWith(Messages.FrmLic_Lic_Error & "CrypKey error ", shown(1))
        Assert.EndsWith("transfer refused", shown(1))
        Assert.False(form.IsDisposed)
        form.Close()
    End Sub

    <Fact>
    Public Sub LicensingCloseCloses()
        Dim form As frmLicensing = Opened(Of frmLicensing)()
        form.btnClose.PerformClick()
        Assert.True(form.IsDisposed)
    End Sub

End Class
