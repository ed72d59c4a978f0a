' Loads the About window's localized captions from ResourceMessages, shows
' baspublic.ReleaseVersion, and describes the current licence using ckLic's type and remaining
' count. Its buttons close the form, open the CrypKeyLicensing dialog modally, or open an end-user
' licence text file kept beside the running assembly.
Imports System.Windows.Forms.Form
Imports System.Resources
Imports System.Reflection
Imports CrypKeyLicensing
Public Class FrmAbout
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

#End Region

    Private Sub FrmAbout_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load


        Dim LicDate As Date
        Dim licDays As Double
        'Choose proper language.
        Me.Text = ResourceMessages.frmAbt_Text
        lblName.Text = ResourceMessages.frmAbt_PrdName
        lblCpyright.Text = ResourceMessages.frmAbt_CpyRight
        lblPrdLic.Text = ResourceMessages.frmAbt_LicName
        Me.lblVersionText.Text = ResourceMessages.frmAbt_lblVerText
        lblLicKey.Text = ResourceMessages.frmAbt_LicKey
        lblWarn.Text = ResourceMessages.frmAbt_Warn
        btnActivate.Text = ResourceMessages.frmAbt_BtnAct
        btnCloseForm.Text = ResourceMessages.frmAbt_BtnCan
        btnLicense.Text = ResourceMessages.frmAbt_BtnLic

        'update version number from baspublic
        lblVersion.Text = baspublic.ReleaseVersion
        ' The same remaining count is read once and used by every branch: as days when the type is
        ' 1, otherwise as runs.
        licDays = ckLic.CKRemainingDaysOrRuns
        ' The date is computed even for types where it is never shown; with licDays = 30 it lands
        ' 30 days after now.
        LicDate = Date.Now.AddDays(licDays)

        'display lic information from crypkey
        If ckLic.CKLicenseType = 0 Then
            lblLic.Text = ResourceMessages.FrmAbout_Lic_Full
            lblKey.Text = ResourceMessages.FrmAbout_Lic_Unlimited
            Me.lblLicKey.Text = ResourceMessages.FrmAbout_Lic_ExpText
        ElseIf ckLic.CKLicenseType = 1 Then
            Me.lblLicKey.Text = ResourceMessages.FrmAbout_Lic_ExpText
            ' Shows the expiry date in the current culture's short month form, then a slash, the
            ' raw count and the localized days word, e.g. ".../30 days".
            lblKey.Text = LicDate.ToString("dd-MMM-yyyy") & "/" & CStr(licDays) & " " & ResourceMessages.FrmAbout_Lic_Days
            lblLic.Text = ResourceMessages.FrmAbout_Lic_LimitDays
        Else
            Me.lblLicKey.Text = ResourceMessages.FrmAbout_Lic_RunRem
            lblKey.Text = CStr(licDays) & " " & ResourceMessages.FrmAbout_Lic_Runs
            lblLic.Text = ResourceMessages.FrmAbout_Lic_LimitRuns
        End If
        'licence type display
        lblPrdLic.Text = ResourceMessages.FrmAbout_Lic_TypeText
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCloseForm.Click
        Me.Close()
    End Sub

    Private Sub btnActivate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnActivate.Click
        Dim LicForm As New CrypKeyLicensing.frmLicensing()
        ' ShowDialog blocks until the licensing form closes, and the labels are not refreshed
        ' afterwards, so a new licence only shows on the next load.
        LicForm.ShowDialog()
    End Sub

    Private Sub btnLicense_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLicense.Click

        'Install Path
        Dim installPath As String = System.IO.Path.GetDirectoryName(System.Reflection.Assembly.GetExecutingAssembly.Location)
        ' If the file is absent the click silently does nothing; otherwise the path is handed to
        ' the shell to open.
        If System.IO.File.Exists(installPath & "\ObriRaEULA.txt") Then
            'Execute End User License
            System.Diagnostics.Process.Start(installPath & "\ObriRaEULA.txt")
        End If

    End Sub
End Class
