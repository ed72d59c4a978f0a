Option Strict On
Option Explicit On

''' <summary>
''' The tips shown by the compress dialog once per session while ShowTip is on. The "show at
''' startup" box starts from gsShowTip and sets it on closing; INIWrite stores it as ShowTip.
''' </summary>
Public Class frmTips

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    Private Sub frmTips_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        PopulateDisplayTextOfCtrl()
        chkStartup.Checked = gsShowTip
    End Sub

    Private Sub frmTips_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        gsShowTip = chkStartup.Checked
    End Sub

    Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click
        Me.Close()
    End Sub

    Private Sub lblShowMeHelp_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lblShowMeHelp.LinkClicked
        gWinHelp.ShowContext(Tips_Getting_Started)
    End Sub

    Public Sub PopulateDisplayTextOfCtrl()
        Me.Text = ResourceMessages.frmTip_text
        Me.lblTop.Text = ResourceMessages.frmTip_lblTop
        Me.Label1.Text = ResourceMessages.frmTip_Lable1
        Me.lblTip1.Text = ResourceMessages.frmTip_lblTip1
        Me.lblTip2.Text = ResourceMessages.frmTip_lblTip2
        Me.lblTip3.Text = ResourceMessages.frmTip_lblTip3
        Me.lblTip4.Text = ResourceMessages.frmTip_lblTip4
        Me.lblShowMeHelp.Text = ResourceMessages.frmTip_lblShowMeHelp
        Me.chkStartup.Text = ResourceMessages.frmTip_chkboxStartup
        Me.btnOk.Text = ResourceMessages.frmTip_btnOk
    End Sub

End Class
