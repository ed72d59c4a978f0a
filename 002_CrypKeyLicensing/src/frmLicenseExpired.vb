''' <summary>
''' Dialog for an expired license that behaves like the trial dialog: Messages captions on load, a
''' link to a fixed address, and Activate closing the form only when initialization and the wizard
''' both return True.
''' </summary>
Public Class frmLicenseExpired

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    Private Sub lnkClick_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkClick.LinkClicked
        System.Diagnostics.Process.Start("http://www.obrira.example")
    End Sub

    Private Sub btnActivate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnActivate.Click
        ' Initialization runs on every click, before the wizard; any failure leaves the dialog
        ' open.
        If CkLicense.GlobalinitializaCrypkey = True Then
            If ckLic.CkCasperWizard(ck.GetSiteCode2) = True Then
                Me.Close()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Declared after the handler that uses it, but the field is still initialized when the form is
    ''' constructed.
    ''' </summary>
    Dim ckLic As New CkLicense

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        Me.Close()
    End Sub

    Private Sub frmLicenseExpired_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = Messages.FrmLE_Text
        Me.lblLicExp.Text = Messages.FrmLE_License_Expired
        Me.lblToCont.Text = Messages.Cmn_ToContinue
        Me.lblToPurch.Text = Messages.Cmn_ToPurchase_SN
        Me.lnkClick.Text = Messages.Cmn_ClikeHere
        Me.btnActivate.Text = Messages.Cmn_ActivateNow
        Me.btnExit.Text = Messages.Cmn_Exit
    End Sub
End Class
