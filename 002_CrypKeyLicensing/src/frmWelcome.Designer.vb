Partial Class frmWelcome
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
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents btnExit As System.Windows.Forms.Button
    Friend WithEvents btnFreeTrial As System.Windows.Forms.Button
    Friend WithEvents btnActivate As System.Windows.Forms.Button
    Friend WithEvents lnkClick As System.Windows.Forms.LinkLabel
    Friend WithEvents lblToPurchase As System.Windows.Forms.Label
    Friend WithEvents lblToEnjoy As System.Windows.Forms.Label
    Friend WithEvents lblToActivate As System.Windows.Forms.Label
    Friend WithEvents lblWelcome As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmWelcome))
        Me.Label5 = New System.Windows.Forms.Label
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.btnExit = New System.Windows.Forms.Button
        Me.btnFreeTrial = New System.Windows.Forms.Button
        Me.btnActivate = New System.Windows.Forms.Button
        Me.lnkClick = New System.Windows.Forms.LinkLabel
        Me.lblToPurchase = New System.Windows.Forms.Label
        Me.lblToEnjoy = New System.Windows.Forms.Label
        Me.lblToActivate = New System.Windows.Forms.Label
        Me.lblWelcome = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(29, 38)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(8, 8)
        Me.Label5.TabIndex = 19
        Me.Label5.Text = "-"
        '
        'GroupBox1
        '
        Me.GroupBox1.Location = New System.Drawing.Point(21, 176)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(427, 8)
        Me.GroupBox1.TabIndex = 18
        Me.GroupBox1.TabStop = False
        '
        'btnExit
        '
        Me.btnExit.Location = New System.Drawing.Point(328, 192)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(120, 23)
        Me.btnExit.TabIndex = 17
        Me.btnExit.Text = "Exit"
        '
        'btnFreeTrial
        '
        Me.btnFreeTrial.Location = New System.Drawing.Point(328, 152)
        Me.btnFreeTrial.Name = "btnFreeTrial"
        Me.btnFreeTrial.Size = New System.Drawing.Size(120, 23)
        Me.btnFreeTrial.TabIndex = 16
        Me.btnFreeTrial.Text = "Free Trial"
        '
        'btnActivate
        '
        Me.btnActivate.Location = New System.Drawing.Point(184, 152)
        Me.btnActivate.Name = "btnActivate"
        Me.btnActivate.Size = New System.Drawing.Size(136, 23)
        Me.btnActivate.TabIndex = 15
        Me.btnActivate.Text = "Activate Now"
        '
        'lnkClick
        '
        Me.lnkClick.Location = New System.Drawing.Point(336, 120)
        Me.lnkClick.Name = "lnkClick"
        Me.lnkClick.Size = New System.Drawing.Size(120, 16)
        Me.lnkClick.TabIndex = 14
        Me.lnkClick.TabStop = True
        Me.lnkClick.Text = "Click Here"
        '
        'lblToPurchase
        '
        Me.lblToPurchase.Location = New System.Drawing.Point(38, 120)
        Me.lblToPurchase.Name = "lblToPurchase"
        Me.lblToPurchase.Size = New System.Drawing.Size(275, 16)
        Me.lblToPurchase.TabIndex = 13
        Me.lblToPurchase.Text = "To purchase a Serial Number"
        '
        'lblToEnjoy
        '
        Me.lblToEnjoy.Location = New System.Drawing.Point(38, 88)
        Me.lblToEnjoy.Name = "lblToEnjoy"
        Me.lblToEnjoy.Size = New System.Drawing.Size(403, 24)
        Me.lblToEnjoy.TabIndex = 12
        Me.lblToEnjoy.Text = "To enjoy a Free 7 days Trial please click the ""Free Trial"" button below  "
        '
        'lblToActivate
        '
        Me.lblToActivate.Location = New System.Drawing.Point(37, 38)
        Me.lblToActivate.Name = "lblToActivate"
        Me.lblToActivate.Size = New System.Drawing.Size(419, 42)
        Me.lblToActivate.TabIndex = 11
        Me.lblToActivate.Text = "To activate now please click the ""Activate Now"" button below and enter your Seria" & _
        "l Number when prompted."
        '
        'lblWelcome
        '
        Me.lblWelcome.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblWelcome.Location = New System.Drawing.Point(21, 10)
        Me.lblWelcome.Name = "lblWelcome"
        Me.lblWelcome.Size = New System.Drawing.Size(379, 18)
        Me.lblWelcome.TabIndex = 10
        Me.lblWelcome.Text = "Welcome to ObriRa!"
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(30, 80)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(8, 8)
        Me.Label1.TabIndex = 21
        Me.Label1.Text = "-"
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(29, 120)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(8, 8)
        Me.Label2.TabIndex = 22
        Me.Label2.Text = "-"
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(29, 88)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(8, 8)
        Me.Label3.TabIndex = 23
        Me.Label3.Text = "-"
        '
        'frmWelcome
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(464, 221)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.btnExit)
        Me.Controls.Add(Me.btnFreeTrial)
        Me.Controls.Add(Me.btnActivate)
        Me.Controls.Add(Me.lnkClick)
        Me.Controls.Add(Me.lblToPurchase)
        Me.Controls.Add(Me.lblToEnjoy)
        Me.Controls.Add(Me.lblToActivate)
        Me.Controls.Add(Me.lblWelcome)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmWelcome"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = " Welcome"
        Me.ResumeLayout(False)

    End Sub

End Class
