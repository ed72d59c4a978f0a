' Shows an About window whose labels are filled from localized resource strings, with licence
' lines chosen by the licence type that ckLic reports. On load, type 0 shows full, unlimited text,
' type 1 shows an expiry date worked out from the remaining count, and any other type shows
' remaining runs. The buttons close the form, open a modal licensing dialog, or open a text
' agreement kept beside the executing assembly.
Imports System.IO
Imports System.Reflection
Imports System.Diagnostics

Public Class frmAboutExt
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

#End Region

    Private Sub frmAboutExt_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Me.Text = ResourceMessages.frmAbt_Text
        lblName.Text = ResourceMessages.frmAbt_PrdName
        lblCpyright.Text = ResourceMessages.frmAbt_CpyRight
        lblPrdLic.Text = ResourceMessages.frmAbt_LicName
        lblVersionText.Text = ResourceMessages.frmAbt_lblVerText
        lblLicKey.Text = ResourceMessages.frmAbt_LicKey
        lblWarn.Text = ResourceMessages.frmAbt_Warn
        btnActivate.Text = ResourceMessages.frmAbt_BtnAct
        btnCloseForm.Text = ResourceMessages.frmAbt_BtnCan
        btnLicense.Text = ResourceMessages.frmAbt_BtnLic

        lblVersion.Text = baspublic.ReleaseVersion

        Dim dt As Date
        Dim lkInfo As Double

        ' The same remaining value means days for type 1 and runs for any other type, so dt only
        ' matters in the type 1 branch.
        lkInfo = ckLic.CKRemainingDaysOrRuns()
        ' For example, 12 remaining on a day-based licence gives today plus 12 days, shown as that
        ' date, a slash and "12" with the days caption.
        dt = DateTime.Now.AddDays(lkInfo)

        If ckLic.CKLicenseType = 0 Then
            lblLic.Text = ResourceMessages.FrmAbout_Lic_Full
            lblKey.Text = ResourceMessages.FrmAbout_Lic_Unlimited
        ElseIf ckLic.CKLicenseType = 1 Then
            lblLicKey.Text = ResourceMessages.FrmAbout_Lic_ExpText
            lblKey.Text = dt.ToString("dd-MMM-yyyy") & "/" & lkInfo & " " & ResourceMessages.FrmAbout_Lic_Days
            ' Exactly 7 allowed days selects the free-trial caption, and any other day count uses
            ' the limited-days caption.
            If ckLic.CKNoOfDaysAllowed = 7 Then
                lblLic.Text = ResourceMessages.FrmAbout_Lic_FreeTrial
            Else
                lblLic.Text = ResourceMessages.FrmAbout_Lic_LimitDays
            End If
        Else 'ckRuns
            lblLicKey.Text = ResourceMessages.FrmAbout_Lic_RunRem
            lblKey.Text = lkInfo & " " & ResourceMessages.FrmAbout_Lic_Runs
            lblLic.Text = ResourceMessages.FrmAbout_Lic_LimitRuns
        End If

        ' Replaces the product-licence caption assigned earlier in this handler, so the earlier
        ' text is never displayed.
        lblPrdLic.Text = ResourceMessages.FrmAbout_Lic_TypeText

    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCloseForm.Click
        Me.Close()
    End Sub

    Private Sub btnActivate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnActivate.Click
        Dim LicForm As New CrypKeyLicensing.frmLicensing()
        LicForm.ShowDialog()
    End Sub

    Private Sub btnLicense_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLicense.Click
        Dim abc As String
        abc = Path.GetDirectoryName(Assembly.GetExecutingAssembly.Location)

        ' If the file is absent the click does nothing; otherwise the shell opens the path with
        ' the program registered for text files.
        If File.Exists(abc & "\ObriRaEULA.txt") Then
            Process.Start(abc & "\ObriRaEULA.txt")
        End If
    End Sub
End Class
