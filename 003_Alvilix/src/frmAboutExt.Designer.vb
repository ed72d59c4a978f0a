<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class frmAboutExt
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Label7 As Alvilix.ctrlLogo
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents btnCloseForm As PictureHoverButton
    Friend WithEvents lblCpyright As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents lblVersionText As System.Windows.Forms.Label
    Friend WithEvents btnLicense As PictureHoverButton
    Friend WithEvents btnActivate As PictureHoverButton
    Friend WithEvents lblVersion As System.Windows.Forms.Label
    Friend WithEvents lblWarn As System.Windows.Forms.Label
    Friend WithEvents lblKey As System.Windows.Forms.Label
    Friend WithEvents lblLic As System.Windows.Forms.Label
    Friend WithEvents lblLicKey As System.Windows.Forms.Label
    Friend WithEvents lblPrdLic As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents lblName As System.Windows.Forms.Label
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmAboutExt))
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.Label7 = New Alvilix.ctrlLogo
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.btnCloseForm = New PictureHoverButton
        Me.lblCpyright = New System.Windows.Forms.Label
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.lblVersionText = New System.Windows.Forms.Label
        Me.btnLicense = New PictureHoverButton
        Me.btnActivate = New PictureHoverButton
        Me.lblVersion = New System.Windows.Forms.Label
        Me.lblWarn = New System.Windows.Forms.Label
        Me.lblKey = New System.Windows.Forms.Label
        Me.lblLic = New System.Windows.Forms.Label
        Me.lblLicKey = New System.Windows.Forms.Label
        Me.lblPrdLic = New System.Windows.Forms.Label
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.lblName = New System.Windows.Forms.Label
        Me.PictureBox2 = New System.Windows.Forms.PictureBox
        Me.Panel3.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel3
        '
        Me.Panel3.BackgroundImage = CType(resources.GetObject("Panel3.BackgroundImage"), System.Drawing.Image)
        Me.Panel3.Controls.Add(Me.Label7)
        Me.Panel3.Controls.Add(Me.PictureBox1)
        Me.Panel3.Location = New System.Drawing.Point(0, 0)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(480, 56)
        Me.Panel3.TabIndex = 5
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.SystemColors.Control
        Me.Label7.BackgroundImage = CType(resources.GetObject("Label7.BackgroundImage"), System.Drawing.Image)
        Me.Label7.Location = New System.Drawing.Point(325, 6)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(136, 43)
        Me.Label7.TabIndex = 1
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(11, 11)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(216, 33)
        Me.PictureBox1.TabIndex = 0
        Me.PictureBox1.TabStop = False
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.LightGray
        Me.Panel2.BackgroundImage = CType(resources.GetObject("Panel2.BackgroundImage"), System.Drawing.Image)
        Me.Panel2.Controls.Add(Me.btnCloseForm)
        Me.Panel2.Controls.Add(Me.lblCpyright)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel2.Location = New System.Drawing.Point(0, 264)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(462, 43)
        Me.Panel2.TabIndex = 4
        '
        'btnCloseForm
        '
        Me.btnCloseForm.Border = False
        Me.btnCloseForm.BorderColor = System.Drawing.Color.FromArgb(CType(CType(179, Byte), Integer), CType(CType(176, Byte), Integer), CType(CType(208, Byte), Integer))
        Me.btnCloseForm.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnCloseForm.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCloseForm.GroupKey = Nothing
        Me.btnCloseForm.HoverColor = System.Drawing.Color.Empty
        Me.btnCloseForm.HoverForeColor = System.Drawing.Color.Empty
        Me.btnCloseForm.HoverImage = CType(resources.GetObject("btnCloseForm.HoverImage"), System.Drawing.Image)
        Me.btnCloseForm.Image = CType(resources.GetObject("btnCloseForm.Image"), System.Drawing.Image)
        Me.btnCloseForm.ImageAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.btnCloseForm.Location = New System.Drawing.Point(353, 7)
        Me.btnCloseForm.Name = "btnCloseForm"
        Me.btnCloseForm.Selectable = True
        Me.btnCloseForm.Selected = False
        Me.btnCloseForm.SelectedColor = System.Drawing.Color.LightGray
        Me.btnCloseForm.Size = New System.Drawing.Size(90, 24)
        Me.btnCloseForm.TabIndex = 13
        Me.btnCloseForm.Text = "&Close"
        Me.btnCloseForm.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblCpyright
        '
        Me.lblCpyright.BackColor = System.Drawing.Color.Transparent
        Me.lblCpyright.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCpyright.Location = New System.Drawing.Point(8, 14)
        Me.lblCpyright.Name = "lblCpyright"
        Me.lblCpyright.Size = New System.Drawing.Size(304, 16)
        Me.lblCpyright.TabIndex = 10
        Me.lblCpyright.Text = "Copyright 2006 Prinovex Limited. All rights reserved"
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.White
        Me.Panel1.Controls.Add(Me.lblVersionText)
        Me.Panel1.Controls.Add(Me.btnLicense)
        Me.Panel1.Controls.Add(Me.btnActivate)
        Me.Panel1.Controls.Add(Me.lblVersion)
        Me.Panel1.Controls.Add(Me.lblWarn)
        Me.Panel1.Controls.Add(Me.lblKey)
        Me.Panel1.Controls.Add(Me.lblLic)
        Me.Panel1.Controls.Add(Me.lblLicKey)
        Me.Panel1.Controls.Add(Me.lblPrdLic)
        Me.Panel1.Controls.Add(Me.GroupBox1)
        Me.Panel1.Controls.Add(Me.lblName)
        Me.Panel1.Controls.Add(Me.PictureBox2)
        Me.Panel1.Location = New System.Drawing.Point(0, 56)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(528, 208)
        Me.Panel1.TabIndex = 3
        '
        'lblVersionText
        '
        Me.lblVersionText.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVersionText.ForeColor = System.Drawing.SystemColors.Highlight
        Me.lblVersionText.Location = New System.Drawing.Point(197, 43)
        Me.lblVersionText.Name = "lblVersionText"
        Me.lblVersionText.Size = New System.Drawing.Size(56, 16)
        Me.lblVersionText.TabIndex = 16
        Me.lblVersionText.Text = "Version"
        Me.lblVersionText.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnLicense
        '
        Me.btnLicense.Border = False
        Me.btnLicense.BorderColor = System.Drawing.Color.FromArgb(CType(CType(179, Byte), Integer), CType(CType(176, Byte), Integer), CType(CType(208, Byte), Integer))
        Me.btnLicense.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnLicense.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnLicense.GroupKey = Nothing
        Me.btnLicense.HoverColor = System.Drawing.Color.Empty
        Me.btnLicense.HoverForeColor = System.Drawing.Color.Empty
        Me.btnLicense.HoverImage = CType(resources.GetObject("btnLicense.HoverImage"), System.Drawing.Image)
        Me.btnLicense.Image = CType(resources.GetObject("btnLicense.Image"), System.Drawing.Image)
        Me.btnLicense.ImageAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.btnLicense.Location = New System.Drawing.Point(353, 122)
        Me.btnLicense.Name = "btnLicense"
        Me.btnLicense.Selected = False
        Me.btnLicense.SelectedColor = System.Drawing.Color.LightGray
        Me.btnLicense.Size = New System.Drawing.Size(90, 28)
        Me.btnLicense.TabIndex = 15
        Me.btnLicense.Text = "License &Info..."
        Me.btnLicense.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnActivate
        '
        Me.btnActivate.Border = False
        Me.btnActivate.BorderColor = System.Drawing.Color.FromArgb(CType(CType(179, Byte), Integer), CType(CType(176, Byte), Integer), CType(CType(208, Byte), Integer))
        Me.btnActivate.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnActivate.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnActivate.GroupKey = Nothing
        Me.btnActivate.HoverColor = System.Drawing.Color.Empty
        Me.btnActivate.HoverForeColor = System.Drawing.Color.Empty
        Me.btnActivate.HoverImage = CType(resources.GetObject("btnActivate.HoverImage"), System.Drawing.Image)
        Me.btnActivate.Image = CType(resources.GetObject("btnActivate.Image"), System.Drawing.Image)
        Me.btnActivate.ImageAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.btnActivate.Location = New System.Drawing.Point(353, 88)
        Me.btnActivate.Name = "btnActivate"
        Me.btnActivate.Selected = False
        Me.btnActivate.SelectedColor = System.Drawing.Color.LightGray
        Me.btnActivate.Size = New System.Drawing.Size(90, 28)
        Me.btnActivate.TabIndex = 14
        Me.btnActivate.Text = "&Activate"
        Me.btnActivate.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblVersion
        '
        Me.lblVersion.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVersion.ForeColor = System.Drawing.SystemColors.Highlight
        Me.lblVersion.Location = New System.Drawing.Point(258, 43)
        Me.lblVersion.Name = "lblVersion"
        Me.lblVersion.Size = New System.Drawing.Size(79, 16)
        Me.lblVersion.TabIndex = 11
        Me.lblVersion.Text = "X.X.X.000"
        Me.lblVersion.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblWarn
        '
        Me.lblWarn.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblWarn.Location = New System.Drawing.Point(12, 167)
        Me.lblWarn.Name = "lblWarn"
        Me.lblWarn.Size = New System.Drawing.Size(432, 32)
        Me.lblWarn.TabIndex = 9
        Me.lblWarn.Text = "Warning: This computer program is protected by copyright law and international tr" & _
            "eaties"
        '
        'lblKey
        '
        Me.lblKey.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblKey.Location = New System.Drawing.Point(232, 120)
        Me.lblKey.Name = "lblKey"
        Me.lblKey.Size = New System.Drawing.Size(104, 24)
        Me.lblKey.TabIndex = 8
        Me.lblKey.Text = "XXXX-XXXX"
        '
        'lblLic
        '
        Me.lblLic.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLic.Location = New System.Drawing.Point(232, 87)
        Me.lblLic.Name = "lblLic"
        Me.lblLic.Size = New System.Drawing.Size(104, 16)
        Me.lblLic.TabIndex = 7
        Me.lblLic.Text = "XXXX XXXX"
        '
        'lblLicKey
        '
        Me.lblLicKey.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLicKey.Location = New System.Drawing.Point(16, 116)
        Me.lblLicKey.Name = "lblLicKey"
        Me.lblLicKey.Size = New System.Drawing.Size(200, 28)
        Me.lblLicKey.TabIndex = 6
        Me.lblLicKey.Text = "Expiry date/number of runs remaining:"
        '
        'lblPrdLic
        '
        Me.lblPrdLic.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPrdLic.Location = New System.Drawing.Point(20, 87)
        Me.lblPrdLic.Name = "lblPrdLic"
        Me.lblPrdLic.Size = New System.Drawing.Size(162, 16)
        Me.lblPrdLic.TabIndex = 5
        Me.lblPrdLic.Text = "License Type::"
        '
        'GroupBox1
        '
        Me.GroupBox1.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.GroupBox1.Location = New System.Drawing.Point(12, 77)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(332, 75)
        Me.GroupBox1.TabIndex = 4
        Me.GroupBox1.TabStop = False
        '
        'lblName
        '
        Me.lblName.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblName.ForeColor = System.Drawing.SystemColors.Highlight
        Me.lblName.Location = New System.Drawing.Point(149, 27)
        Me.lblName.Name = "lblName"
        Me.lblName.Size = New System.Drawing.Size(230, 16)
        Me.lblName.TabIndex = 1
        Me.lblName.Text = "ObriRa (Standard Edition)"
        Me.lblName.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PictureBox2
        '
        Me.PictureBox2.BackgroundImage = CType(resources.GetObject("PictureBox2.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox2.Location = New System.Drawing.Point(12, 14)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(64, 56)
        Me.PictureBox2.TabIndex = 0
        Me.PictureBox2.TabStop = False
        '
        'frmAboutExt
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(462, 307)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmAboutExt"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "About"
        Me.Panel3.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
