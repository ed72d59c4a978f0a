' Shows a welcome window that offers activation, a free trial, a purchase link or exit. Load fills
' every caption from Messages. Activate and free trial each close the form only on success, and
' otherwise leave it open so the user can choose again.
Imports CrypKey.CrypKeyNET2

Public Class frmWelcome

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    Dim ckLic As New CkLicense

    Private Sub btnActivate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnActivate.Click

        ' AndAlso short-circuits, so the wizard runs only after global initialization returns
        ' True.
        If CkLicense.GlobalinitializaCrypkey = True AndAlso ckLic.CkCasperWizard(ck.GetSiteCode2()) = True Then
            Close()
        Else
            Exit Sub
        End If


    End Sub

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click

        Me.Close()

    End Sub


    Private Sub lnkClick_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkClick.LinkClicked

        System.Diagnostics.Process.Start("http://www.shop.example")
    End Sub

    Private Sub frmWelcome_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Me.Text = Messages.FrmWC_Text
        lblWelcome.Text = Messages.FrmWC_Welcome
        lblToActivate.Text = Messages.FrmWC_ToActivate_Now
        lblToEnjoy.Text = Messages.FrmWC_Enjoy_FreeTrial
        lblToPurchase.Text = Messages.Cmn_ToPurchase_SN
        lnkClick.Text = Messages.Cmn_ClikeHere
        btnActivate.Text = Messages.Cmn_ActivateNow
        btnExit.Text = Messages.Cmn_Exit
        btnFreeTrial.Text = Messages.FrmWC_FreeTrial

    End Sub

    Private Sub btnFreeTrial_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFreeTrial.Click


        Dim freeTrialLic As New CkLicense

        ' ckerr is not declared in this form; it holds the trial result, and 0 counts as success.
        ckerr = freeTrialLic.CkFreeTrial(Messages.ReleaseVersion)


        If ckerr = 0 Then
            ' Subtraction binds tighter than &, so the difference is computed before joining the
            ' text; for example, 100 and 70 show 30.
            MsgBox(Messages.FrmLic_Lic_Status & " " & ck.Get1RestInfo(CKWhichEnum.ckwhLeftDays) - ck.Get1RestInfo(CKWhichEnum.ckwhCurDate) & " " & Messages.FrmLic_Days_Remain)

            Me.Close()

        Else
            ' A nonzero code is explained in the free-trial context, and the form stays open.
            MsgBox(ck.ExplainErr2(CKExplainEnum.ckExpFreeTrialErr, CInt(ckerr)))

        End If

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ck.KillLicense()

    End Sub
End Class
