Partial Class frmLicensing
    Inherits System.Windows.Forms.Form

    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents btnHelp As System.Windows.Forms.Button
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents lnkClick As System.Windows.Forms.LinkLabel
    Friend WithEvents btnTransOut As System.Windows.Forms.Button
    Friend WithEvents btnTransIN As System.Windows.Forms.Button
    Friend WithEvents btnActivate As System.Windows.Forms.Button
    Friend WithEvents txtSiteKey As System.Windows.Forms.TextBox
    Friend WithEvents lblSiteCode As System.Windows.Forms.Label
    Friend WithEvents btnCopy As System.Windows.Forms.Button
    Friend WithEvents btnAutomatic As System.Windows.Forms.Button
    Friend WithEvents lblToPurch As System.Windows.Forms.Label
    Friend WithEvents gbTransfer As System.Windows.Forms.GroupBox
    Friend WithEvents lblTransThis As System.Windows.Forms.Label
    Friend WithEvents lblTransAnother As System.Windows.Forms.Label
    Friend WithEvents gbManualRegs As System.Windows.Forms.GroupBox
    Friend WithEvents lblSKey As System.Windows.Forms.Label
    Friend WithEvents lblSCode As System.Windows.Forms.Label
    Friend WithEvents gbAutoReg As System.Windows.Forms.GroupBox
    Friend WithEvents lblActivate As System.Windows.Forms.Label
    Friend WithEvents btnRegTransfer As System.Windows.Forms.Button
    Friend WithEvents lblRegTrans As System.Windows.Forms.Label
    Friend WithEvents HelpProvider1 As System.Windows.Forms.HelpProvider

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmLicensing))
        Me.btnClose = New System.Windows.Forms.Button
        Me.btnHelp = New System.Windows.Forms.Button
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.lnkClick = New System.Windows.Forms.LinkLabel
        Me.lblToPurch = New System.Windows.Forms.Label
        Me.gbTransfer = New System.Windows.Forms.GroupBox
        Me.lblRegTrans = New System.Windows.Forms.Label
        Me.btnRegTransfer = New System.Windows.Forms.Button
        Me.lblTransThis = New System.Windows.Forms.Label
        Me.btnTransOut = New System.Windows.Forms.Button
        Me.lblTransAnother = New System.Windows.Forms.Label
        Me.btnTransIN = New System.Windows.Forms.Button
        Me.gbManualRegs = New System.Windows.Forms.GroupBox
        Me.btnActivate = New System.Windows.Forms.Button
        Me.txtSiteKey = New System.Windows.Forms.TextBox
        Me.lblSiteCode = New System.Windows.Forms.Label
        Me.lblSKey = New System.Windows.Forms.Label
        Me.lblSCode = New System.Windows.Forms.Label
        Me.btnCopy = New System.Windows.Forms.Button
        Me.gbAutoReg = New System.Windows.Forms.GroupBox
        Me.lblActivate = New System.Windows.Forms.Label
        Me.btnAutomatic = New System.Windows.Forms.Button
        Me.HelpProvider1 = New System.Windows.Forms.HelpProvider
        Me.gbTransfer.SuspendLayout()
        Me.gbManualRegs.SuspendLayout()
        Me.gbAutoReg.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnClose
        '
        Me.btnClose.Location = New System.Drawing.Point(440, 416)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(88, 24)
        Me.btnClose.TabIndex = 17
        Me.btnClose.Text = "Close"
        '
        'btnHelp
        '
        Me.btnHelp.Location = New System.Drawing.Point(336, 416)
        Me.btnHelp.Name = "btnHelp"
        Me.btnHelp.Size = New System.Drawing.Size(88, 24)
        Me.btnHelp.TabIndex = 16
        Me.btnHelp.Text = "Help"
        '
        'GroupBox4
        '
        Me.GroupBox4.Location = New System.Drawing.Point(6, 392)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(530, 8)
        Me.GroupBox4.TabIndex = 15
        Me.GroupBox4.TabStop = False
        '
        'lnkClick
        '
        Me.lnkClick.Location = New System.Drawing.Point(414, 368)
        Me.lnkClick.Name = "lnkClick"
        Me.lnkClick.Size = New System.Drawing.Size(120, 16)
        Me.lnkClick.TabIndex = 14
        Me.lnkClick.TabStop = True
        Me.lnkClick.Text = "Click Here"
        Me.lnkClick.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblToPurch
        '
        Me.lblToPurch.Location = New System.Drawing.Point(160, 368)
        Me.lblToPurch.Name = "lblToPurch"
        Me.lblToPurch.Size = New System.Drawing.Size(240, 16)
        Me.lblToPurch.TabIndex = 13
        Me.lblToPurch.Text = "To purchase a Serial Number"
        Me.lblToPurch.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'gbTransfer
        '
        Me.gbTransfer.Controls.Add(Me.lblRegTrans)
        Me.gbTransfer.Controls.Add(Me.btnRegTransfer)
        Me.gbTransfer.Controls.Add(Me.lblTransThis)
        Me.gbTransfer.Controls.Add(Me.btnTransOut)
        Me.gbTransfer.Controls.Add(Me.lblTransAnother)
        Me.gbTransfer.Controls.Add(Me.btnTransIN)
        Me.gbTransfer.Location = New System.Drawing.Point(6, 219)
        Me.gbTransfer.Name = "gbTransfer"
        Me.gbTransfer.Size = New System.Drawing.Size(530, 133)
        Me.gbTransfer.TabIndex = 12
        Me.gbTransfer.TabStop = False
        Me.gbTransfer.Text = "Transfer License"
        '
        'lblRegTrans
        '
        Me.lblRegTrans.Location = New System.Drawing.Point(152, 28)
        Me.lblRegTrans.Name = "lblRegTrans"
        Me.lblRegTrans.Size = New System.Drawing.Size(352, 16)
        Me.lblRegTrans.TabIndex = 6
        Me.lblRegTrans.Text = "Select folder or any writable media for Register Transfer"
        '
        'btnRegTransfer
        '
        Me.btnRegTransfer.Location = New System.Drawing.Point(16, 23)
        Me.btnRegTransfer.Name = "btnRegTransfer"
        Me.btnRegTransfer.Size = New System.Drawing.Size(128, 24)
        Me.btnRegTransfer.TabIndex = 5
        Me.btnRegTransfer.Text = "Register Transfer"
        '
        'lblTransThis
        '
        Me.lblTransThis.Location = New System.Drawing.Point(152, 100)
        Me.lblTransThis.Name = "lblTransThis"
        Me.lblTransThis.Size = New System.Drawing.Size(368, 16)
        Me.lblTransThis.TabIndex = 4
        Me.lblTransThis.Text = "Transfer License from this computer "
        '
        'btnTransOut
        '
        Me.btnTransOut.Location = New System.Drawing.Point(16, 96)
        Me.btnTransOut.Name = "btnTransOut"
        Me.btnTransOut.Size = New System.Drawing.Size(128, 24)
        Me.btnTransOut.TabIndex = 3
        Me.btnTransOut.Text = "Transfer OUT"
        '
        'lblTransAnother
        '
        Me.lblTransAnother.Location = New System.Drawing.Point(152, 63)
        Me.lblTransAnother.Name = "lblTransAnother"
        Me.lblTransAnother.Size = New System.Drawing.Size(368, 16)
        Me.lblTransAnother.TabIndex = 2
        Me.lblTransAnother.Text = "Transfer License from another computer "
        '
        'btnTransIN
        '
        Me.btnTransIN.Location = New System.Drawing.Point(16, 59)
        Me.btnTransIN.Name = "btnTransIN"
        Me.btnTransIN.Size = New System.Drawing.Size(128, 24)
        Me.btnTransIN.TabIndex = 1
        Me.btnTransIN.Text = "Transfer IN"
        '
        'gbManualRegs
        '
        Me.gbManualRegs.Controls.Add(Me.btnActivate)
        Me.gbManualRegs.Controls.Add(Me.txtSiteKey)
        Me.gbManualRegs.Controls.Add(Me.lblSiteCode)
        Me.gbManualRegs.Controls.Add(Me.lblSKey)
        Me.gbManualRegs.Controls.Add(Me.lblSCode)
        Me.gbManualRegs.Controls.Add(Me.btnCopy)
        Me.gbManualRegs.Location = New System.Drawing.Point(6, 97)
        Me.gbManualRegs.Name = "gbManualRegs"
        Me.gbManualRegs.Size = New System.Drawing.Size(530, 103)
        Me.gbManualRegs.TabIndex = 11
        Me.gbManualRegs.TabStop = False
        Me.gbManualRegs.Text = "Manual Registration"
        '
        'btnActivate
        '
        Me.btnActivate.Location = New System.Drawing.Point(352, 61)
        Me.btnActivate.Name = "btnActivate"
        Me.btnActivate.Size = New System.Drawing.Size(160, 24)
        Me.btnActivate.TabIndex = 6
        Me.btnActivate.Text = "Activate ObriRa"
        '
        'txtSiteKey
        '
        Me.txtSiteKey.Location = New System.Drawing.Point(104, 62)
        Me.txtSiteKey.Name = "txtSiteKey"
        Me.txtSiteKey.Size = New System.Drawing.Size(228, 20)
        Me.txtSiteKey.TabIndex = 5
        Me.txtSiteKey.Text = ""
        '
        'lblSiteCode
        '
        Me.lblSiteCode.Location = New System.Drawing.Point(104, 32)
        Me.lblSiteCode.Name = "lblSiteCode"
        Me.lblSiteCode.Size = New System.Drawing.Size(226, 16)
        Me.lblSiteCode.TabIndex = 4
        '
        'lblSKey
        '
        Me.lblSKey.Location = New System.Drawing.Point(16, 64)
        Me.lblSKey.Name = "lblSKey"
        Me.lblSKey.Size = New System.Drawing.Size(80, 16)
        Me.lblSKey.TabIndex = 3
        Me.lblSKey.Text = "Site Key:"
        '
        'lblSCode
        '
        Me.lblSCode.Location = New System.Drawing.Point(8, 32)
        Me.lblSCode.Name = "lblSCode"
        Me.lblSCode.Size = New System.Drawing.Size(88, 16)
        Me.lblSCode.TabIndex = 2
        Me.lblSCode.Text = "Site Code:"
        '
        'btnCopy
        '
        Me.btnCopy.Location = New System.Drawing.Point(352, 24)
        Me.btnCopy.Name = "btnCopy"
        Me.btnCopy.Size = New System.Drawing.Size(160, 24)
        Me.btnCopy.TabIndex = 1
        Me.btnCopy.Text = "Copy to Clipboard"
        '
        'gbAutoReg
        '
        Me.gbAutoReg.Controls.Add(Me.lblActivate)
        Me.gbAutoReg.Controls.Add(Me.btnAutomatic)
        Me.gbAutoReg.Location = New System.Drawing.Point(6, 10)
        Me.gbAutoReg.Name = "gbAutoReg"
        Me.gbAutoReg.Size = New System.Drawing.Size(530, 72)
        Me.gbAutoReg.TabIndex = 10
        Me.gbAutoReg.TabStop = False
        Me.gbAutoReg.Text = "Automatic Registration"
        '
        'lblActivate
        '
        Me.lblActivate.Location = New System.Drawing.Point(168, 32)
        Me.lblActivate.Name = "lblActivate"
        Me.lblActivate.Size = New System.Drawing.Size(344, 32)
        Me.lblActivate.TabIndex = 2
        Me.lblActivate.Text = "Activate ObriRa Automatically over the Internet."
        '
        'btnAutomatic
        '
        Me.btnAutomatic.Location = New System.Drawing.Point(16, 28)
        Me.btnAutomatic.Name = "btnAutomatic"
        Me.btnAutomatic.Size = New System.Drawing.Size(128, 24)
        Me.btnAutomatic.TabIndex = 1
        Me.btnAutomatic.Text = "Automatic"
        '
        'frmLicensing
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(552, 453)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.btnHelp)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.lnkClick)
        Me.Controls.Add(Me.lblToPurch)
        Me.Controls.Add(Me.gbTransfer)
        Me.Controls.Add(Me.gbManualRegs)
        Me.Controls.Add(Me.gbAutoReg)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmLicensing"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = " ObriRa Licensing"
        Me.gbTransfer.ResumeLayout(False)
        Me.gbManualRegs.ResumeLayout(False)
        Me.gbAutoReg.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
