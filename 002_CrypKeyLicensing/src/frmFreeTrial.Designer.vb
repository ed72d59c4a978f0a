Partial Class frmFreeTrial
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
    Friend WithEvents lblTrialExp As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents btnExit As System.Windows.Forms.Button
    Friend WithEvents btnActivate As System.Windows.Forms.Button
    Friend WithEvents lblToPurch As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lnkClick As System.Windows.Forms.LinkLabel
    Friend WithEvents lblToCont As System.Windows.Forms.Label
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmFreeTrial))
        Me.Label5 = New System.Windows.Forms.Label
        Me.lnkClick = New System.Windows.Forms.LinkLabel
        Me.lblToPurch = New System.Windows.Forms.Label
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.btnExit = New System.Windows.Forms.Button
        Me.btnActivate = New System.Windows.Forms.Button
        Me.lblToCont = New System.Windows.Forms.Label
        Me.lblTrialExp = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(24, 43)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(8, 8)
        Me.Label5.TabIndex = 27
        Me.Label5.Text = "-"
        '
        'lnkClick
        '
        Me.lnkClick.Location = New System.Drawing.Point(272, 101)
        Me.lnkClick.Name = "lnkClick"
        Me.lnkClick.Size = New System.Drawing.Size(144, 27)
        Me.lnkClick.TabIndex = 26
        Me.lnkClick.TabStop = True
        Me.lnkClick.Text = "Click Here"
        '
        'lblToPurch
        '
        Me.lblToPurch.Location = New System.Drawing.Point(32, 101)
        Me.lblToPurch.Name = "lblToPurch"
        Me.lblToPurch.Size = New System.Drawing.Size(232, 27)
        Me.lblToPurch.TabIndex = 25
        Me.lblToPurch.Text = "To purchase a Serial Number"
        '
        'GroupBox1
        '
        Me.GroupBox1.Location = New System.Drawing.Point(16, 128)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(384, 8)
        Me.GroupBox1.TabIndex = 24
        Me.GroupBox1.TabStop = False
        '
        'btnExit
        '
        Me.btnExit.Location = New System.Drawing.Point(304, 149)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(96, 23)
        Me.btnExit.TabIndex = 23
        Me.btnExit.Text = "Exit"
        '
        'btnActivate
        '
        Me.btnActivate.Location = New System.Drawing.Point(176, 149)
        Me.btnActivate.Name = "btnActivate"
        Me.btnActivate.Size = New System.Drawing.Size(120, 23)
        Me.btnActivate.TabIndex = 22
        Me.btnActivate.Text = "Activate Now"
        '
        'lblToCont
        '
        Me.lblToCont.Location = New System.Drawing.Point(32, 43)
        Me.lblToCont.Name = "lblToCont"
        Me.lblToCont.Size = New System.Drawing.Size(384, 45)
        Me.lblToCont.TabIndex = 21
        Me.lblToCont.Text = "To continue using ObriRa please click the ""Activate Now"" button below and e" & _
        "nter a Serial Number when prompted."
        '
        'lblTrialExp
        '
        Me.lblTrialExp.Location = New System.Drawing.Point(16, 17)
        Me.lblTrialExp.Name = "lblTrialExp"
        Me.lblTrialExp.Size = New System.Drawing.Size(400, 16)
        Me.lblTrialExp.TabIndex = 20
        Me.lblTrialExp.Text = "Your Free Trail has now expired."
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(24, 102)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(8, 8)
        Me.Label1.TabIndex = 28
        Me.Label1.Text = "-"
        '
        'frmFreeTrial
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
        Me.Controls.Add(Me.lblTrialExp)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmFreeTrial"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = " End of FreeTrial"
        Me.ResumeLayout(False)

    End Sub

End Class
