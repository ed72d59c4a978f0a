''' <summary>
''' Dialog for an ended trial: its captions are filled from Messages when it loads, the link opens a
''' fixed web address, and Activate runs the licensing initialization and then the activation
''' wizard, closing the form only when both return True.
''' </summary>
Public Class frmFreeTrial

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Designer captions are all overwritten here, so the visible text comes from Messages.
    ''' </summary>
    Private Sub frmFreeTrial_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = Messages.FrmFT_Text
        Me.lblTrialExp.Text = Messages.FrmFT_FreeTrial_Expired
        Me.lblToCont.Text = Messages.Cmn_ToContinue
        Me.lblToPurch.Text = Messages.Cmn_ToPurchase_SN
        Me.lnkClick.Text = Messages.Cmn_ClikeHere
        Me.btnActivate.Text = Messages.Cmn_ActivateNow
        Me.btnExit.Text = Messages.Cmn_Exit
    End Sub

    Private Sub lnkClick_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkClick.LinkClicked
        System.Diagnostics.Process.Start("http://www.obrira.example")
    End Sub
    ''' <summary>
    ''' Created once with the form and reused by every Activate click.
    ''' </summary>
    Dim ckLic As New CkLicense
    Private Sub btnActivate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnActivate.Click
        ' If initialization fails or the wizard does not return True, the form stays open so the
        ' user can retry or choose Exit.
        If CkLicense.GlobalinitializaCrypkey = True Then
            If ckLic.CkCasperWizard(ck.GetSiteCode2) = True Then
                Me.Close()
            End If
        End If
    End Sub

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        Me.Close()
    End Sub
End Class
