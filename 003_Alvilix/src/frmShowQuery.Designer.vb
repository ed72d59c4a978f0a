Partial Class frmShowQuery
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
	Friend WithEvents BtnYes As System.Windows.Forms.Button
	Friend WithEvents BtnNo As System.Windows.Forms.Button
	Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
	Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
	Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
	Friend WithEvents pnlBottm As System.Windows.Forms.Panel
	Friend WithEvents TxtBox As System.Windows.Forms.TextBox
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.  
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> _
	Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container
		Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmShowQuery))
		Me.Panel1 = New System.Windows.Forms.Panel
		Me.PictureBox1 = New System.Windows.Forms.PictureBox
		Me.BtnYes = New System.Windows.Forms.Button
		Me.BtnNo = New System.Windows.Forms.Button
		Me.PictureBox2 = New System.Windows.Forms.PictureBox
		Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
		Me.pnlBottm = New System.Windows.Forms.Panel
		Me.TxtBox = New System.Windows.Forms.TextBox
		Me.Panel1.SuspendLayout()
		Me.pnlBottm.SuspendLayout()
		Me.SuspendLayout()
		'
		'Panel1
		'
		Me.Panel1.BackColor = System.Drawing.Color.White
		Me.Panel1.Controls.Add(Me.PictureBox1)
		Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
		Me.Panel1.Location = New System.Drawing.Point(0, 0)
		Me.Panel1.Name = "Panel1"
		Me.Panel1.Size = New System.Drawing.Size(504, 50)
		Me.Panel1.TabIndex = 0
		'
		'PictureBox1
		'
		Me.PictureBox1.BackColor = System.Drawing.Color.White
		Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
		Me.PictureBox1.Location = New System.Drawing.Point(9, 11)
		Me.PictureBox1.Name = "PictureBox1"
		Me.PictureBox1.Size = New System.Drawing.Size(224, 32)
		Me.PictureBox1.TabIndex = 5
		Me.PictureBox1.TabStop = False
		'
		'BtnYes
		'
		Me.BtnYes.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.BtnYes.BackColor = System.Drawing.SystemColors.Control
		Me.BtnYes.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.BtnYes.Location = New System.Drawing.Point(339, 1)
		Me.BtnYes.Name = "BtnYes"
		Me.BtnYes.Size = New System.Drawing.Size(78, 23)
		Me.BtnYes.TabIndex = 1
		Me.BtnYes.Text = "&Yes"
		'
		'BtnNo
		'
		Me.BtnNo.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.BtnNo.BackColor = System.Drawing.SystemColors.Control
		Me.BtnNo.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.BtnNo.Location = New System.Drawing.Point(422, 1)
		Me.BtnNo.Name = "BtnNo"
		Me.BtnNo.Size = New System.Drawing.Size(78, 23)
		Me.BtnNo.TabIndex = 2
		Me.BtnNo.Text = "&No"
		'
		'PictureBox2
		'
		Me.PictureBox2.BackColor = System.Drawing.Color.Silver
		Me.PictureBox2.Image = CType(resources.GetObject("PictureBox2.Image"), System.Drawing.Image)
		Me.PictureBox2.Location = New System.Drawing.Point(12, 55)
		Me.PictureBox2.Name = "PictureBox2"
		Me.PictureBox2.Size = New System.Drawing.Size(28, 28)
		Me.PictureBox2.TabIndex = 6
		Me.PictureBox2.TabStop = False
		'
		'ImageList1
		'
		Me.ImageList1.ImageSize = New System.Drawing.Size(28, 28)
		Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
		Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
		'
		'pnlBottm
		'
		Me.pnlBottm.Controls.Add(Me.BtnYes)
		Me.pnlBottm.Controls.Add(Me.BtnNo)
		Me.pnlBottm.Dock = System.Windows.Forms.DockStyle.Bottom
		Me.pnlBottm.Location = New System.Drawing.Point(0, 81)
		Me.pnlBottm.Name = "pnlBottm"
		Me.pnlBottm.Size = New System.Drawing.Size(504, 28)
		Me.pnlBottm.TabIndex = 14
		'
		'TxtBox
		'
		Me.TxtBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
					Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
		Me.TxtBox.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
		Me.TxtBox.Cursor = System.Windows.Forms.Cursors.Default
		Me.TxtBox.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.TxtBox.ImeMode = System.Windows.Forms.ImeMode.NoControl
		Me.TxtBox.Location = New System.Drawing.Point(52, 55)
		Me.TxtBox.Multiline = True
		Me.TxtBox.Name = "TxtBox"
		Me.TxtBox.ReadOnly = True
		Me.TxtBox.Size = New System.Drawing.Size(445, 22)
		Me.TxtBox.TabIndex = 15
		Me.TxtBox.Text = ""
		'
		'frmShowQuery
		'
		Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
		Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
		Me.ClientSize = New System.Drawing.Size(504, 109)
		Me.ControlBox = False
		Me.Controls.Add(Me.TxtBox)
		Me.Controls.Add(Me.pnlBottm)
		Me.Controls.Add(Me.PictureBox2)
		Me.Controls.Add(Me.Panel1)
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
		Me.Name = "frmShowQuery"
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.Text = "ObriRa (Standard Edition)"
		Me.Panel1.ResumeLayout(False)
		Me.pnlBottm.ResumeLayout(False)
		Me.ResumeLayout(False)

	End Sub

End Class
