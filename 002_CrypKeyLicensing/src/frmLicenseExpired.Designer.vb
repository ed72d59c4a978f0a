Partial Class frmLicenseExpired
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

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents lnkClick As System.Windows.Forms.LinkLabel
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents btnExit As System.Windows.Forms.Button
    Friend WithEvents btnActivate As System.Windows.Forms.Button
    Friend WithEvents lblToPurch As System.Windows.Forms.Label
    Friend WithEvents lblToCont As System.Windows.Forms.Label
    Friend WithEvents lblLicExp As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmLicenseExpired))
        Me.Label5 = New System.Windows.Forms.Label
        Me.lnkClick = New System.Windows.Forms.LinkLabel
        Me.lblToPurch = New System.Windows.Forms.Label
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.btnExit = New System.Windows.Forms.Button
        Me.btnActivate = New System.Windows.Forms.Button
        Me.lblToCont = New System.Windows.Forms.Label
        Me.lblLicExp = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(24, 42)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(8, 8)
        Me.Label5.TabIndex = 35
        Me.Label5.Text = "-"
        '
        'lnkClick
        '
        Me.lnkClick.Location = New System.Drawing.Point(280, 96)
        Me.lnkClick.Name = "lnkClick"
        Me.lnkClick.Size = New System.Drawing.Size(120, 16)
        Me.lnkClick.TabIndex = 34
        Me.lnkClick.TabStop = True
        Me.lnkClick.Text = "Click Here"
        '
        'lblToPurch
        '
        Me.lblToPurch.Location = New System.Drawing.Point(32, 96)
        Me.lblToPurch.Name = "lblToPurch"
        Me.lblToPurch.Size = New System.Drawing.Size(232, 32)
        Me.lblToPurch.TabIndex = 33
        Me.lblToPurch.Text = "To purchase a Serial Number"
        '
        'GroupBox1
        '
        Me.GroupBox1.Location = New System.Drawing.Point(16, 128)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(384, 8)
        Me.GroupBox1.TabIndex = 32
        Me.GroupBox1.TabStop = False
        '
        'btnExit
        '
        Me.btnExit.Location = New System.Drawing.Point(304, 149)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(96, 23)
        Me.btnExit.TabIndex = 31
        Me.btnExit.Text = "Exit"
        '
        'btnActivate
        '
        Me.btnActivate.Location = New System.Drawing.Point(176, 149)
        Me.btnActivate.Name = "btnActivate"
        Me.btnActivate.Size = New System.Drawing.Size(120, 23)
        Me.btnActivate.TabIndex = 30
        Me.btnActivate.Text = "Activate Now"
        '
        'lblToCont
        '
        Me.lblToCont.Location = New System.Drawing.Point(32, 42)
        Me.lblToCont.Name = "lblToCont"
        Me.lblToCont.Size = New System.Drawing.Size(384, 46)
        Me.lblToCont.TabIndex = 29
        Me.lblToCont.Text = "To continue using ObriRa please click the ""Activate Now"" button below and e" & _
        "nter a Serial Number when prompted."
        '
        'lblLicExp
        '
        Me.lblLicExp.Location = New System.Drawing.Point(16, 18)
        Me.lblLicExp.Name = "lblLicExp"
        Me.lblLicExp.Size = New System.Drawing.Size(400, 16)
        Me.lblLicExp.TabIndex = 28
        Me.lblLicExp.Text = "Your License has now expired."
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(24, 96)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(8, 8)
        Me.Label1.TabIndex = 36
        Me.Label1.Text = "-"
        '
        'frmLicenseExpired
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(424, 181)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.lnkClick)
        Me.Controls.Add(Me.lblToPurch)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.btnExit)
        Me.Controls.Add(Me.btnActivate)
        Me.Controls.Add(Me.lblToCont)
        Me.Controls.Add(Me.lblLicExp)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmLicenseExpired"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = " License has expired"
        Me.ResumeLayout(False)

    End Sub

End Class
