Partial Class frmTips
    Inherits System.Windows.Forms.Form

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

    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents lblTop As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblTip1 As System.Windows.Forms.Label
    Friend WithEvents lblTip2 As System.Windows.Forms.Label
    Friend WithEvents lblTip3 As System.Windows.Forms.Label
    Friend WithEvents lblTip4 As System.Windows.Forms.Label
    Friend WithEvents lblShowMeHelp As System.Windows.Forms.LinkLabel
    Friend WithEvents pnlBottm As System.Windows.Forms.Panel
    Friend WithEvents chkStartup As System.Windows.Forms.CheckBox
    Friend WithEvents btnOk As System.Windows.Forms.Button

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.lblTop = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.lblTip1 = New System.Windows.Forms.Label
        Me.lblTip2 = New System.Windows.Forms.Label
        Me.lblTip3 = New System.Windows.Forms.Label
        Me.lblTip4 = New System.Windows.Forms.Label
        Me.lblShowMeHelp = New System.Windows.Forms.LinkLabel
        Me.pnlBottm = New System.Windows.Forms.Panel
        Me.chkStartup = New System.Windows.Forms.CheckBox
        Me.btnOk = New System.Windows.Forms.Button
        Me.Panel1.SuspendLayout()
        Me.pnlBottm.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.White
        Me.Panel1.Controls.Add(Me.lblTop)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(504, 50)
        Me.Panel1.TabIndex = 0
        '
        'lblTop
        '
        Me.lblTop.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTop.ForeColor = System.Drawing.SystemColors.Highlight
        Me.lblTop.Location = New System.Drawing.Point(12, 9)
        Me.lblTop.Name = "lblTop"
        Me.lblTop.Size = New System.Drawing.Size(480, 32)
        Me.lblTop.TabIndex = 0
        Me.lblTop.Text = "lblTop"
        Me.lblTop.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(12, 60)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(480, 18)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Label1"
        '
        'lblTip1
        '
        Me.lblTip1.Location = New System.Drawing.Point(24, 82)
        Me.lblTip1.Name = "lblTip1"
        Me.lblTip1.Size = New System.Drawing.Size(468, 42)
        Me.lblTip1.TabIndex = 2
        Me.lblTip1.Text = "lblTip1"
        '
        'lblTip2
        '
        Me.lblTip2.Location = New System.Drawing.Point(24, 126)
        Me.lblTip2.Name = "lblTip2"
        Me.lblTip2.Size = New System.Drawing.Size(468, 42)
        Me.lblTip2.TabIndex = 3
        Me.lblTip2.Text = "lblTip2"
        '
        'lblTip3
        '
        Me.lblTip3.Location = New System.Drawing.Point(24, 170)
        Me.lblTip3.Name = "lblTip3"
        Me.lblTip3.Size = New System.Drawing.Size(468, 42)
        Me.lblTip3.TabIndex = 4
        Me.lblTip3.Text = "lblTip3"
        '
        'lblTip4
        '
        Me.lblTip4.Location = New System.Drawing.Point(24, 214)
        Me.lblTip4.Name = "lblTip4"
        Me.lblTip4.Size = New System.Drawing.Size(468, 42)
        Me.lblTip4.TabIndex = 5
        Me.lblTip4.Text = "lblTip4"
        '
        'lblShowMeHelp
        '
        Me.lblShowMeHelp.Location = New System.Drawing.Point(24, 260)
        Me.lblShowMeHelp.Name = "lblShowMeHelp"
        Me.lblShowMeHelp.Size = New System.Drawing.Size(468, 18)
        Me.lblShowMeHelp.TabIndex = 6
        Me.lblShowMeHelp.TabStop = True
        Me.lblShowMeHelp.Text = "lblShowMeHelp"
        '
        'pnlBottm
        '
        Me.pnlBottm.Controls.Add(Me.chkStartup)
        Me.pnlBottm.Controls.Add(Me.btnOk)
        Me.pnlBottm.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlBottm.Location = New System.Drawing.Point(0, 286)
        Me.pnlBottm.Name = "pnlBottm"
        Me.pnlBottm.Size = New System.Drawing.Size(504, 32)
        Me.pnlBottm.TabIndex = 7
        '
        'chkStartup
        '
        Me.chkStartup.Location = New System.Drawing.Point(12, 5)
        Me.chkStartup.Name = "chkStartup"
        Me.chkStartup.Size = New System.Drawing.Size(380, 22)
        Me.chkStartup.TabIndex = 1
        Me.chkStartup.Text = "chkStartup"
        '
        'btnOk
        '
        Me.btnOk.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOk.BackColor = System.Drawing.SystemColors.Control
        Me.btnOk.Location = New System.Drawing.Point(416, 4)
        Me.btnOk.Name = "btnOk"
        Me.btnOk.Size = New System.Drawing.Size(80, 23)
        Me.btnOk.TabIndex = 0
        Me.btnOk.Text = "&Ok"
        '
        'frmTips
        '
        Me.AcceptButton = Me.btnOk
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.CancelButton = Me.btnOk
        Me.ClientSize = New System.Drawing.Size(504, 318)
        Me.Controls.Add(Me.lblShowMeHelp)
        Me.Controls.Add(Me.lblTip4)
        Me.Controls.Add(Me.lblTip3)
        Me.Controls.Add(Me.lblTip2)
        Me.Controls.Add(Me.lblTip1)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.pnlBottm)
        Me.Controls.Add(Me.Panel1)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmTips"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "frmTips"
        Me.Panel1.ResumeLayout(False)
        Me.pnlBottm.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
