Option Strict Off
Option Explicit On
Partial Class frmBegin
#Region "Windows Form Designer generated code "
    Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing Then
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(Disposing)
    End Sub
    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer
	Public WithEvents Image4 As System.Windows.Forms.PictureBox
	Friend WithEvents Label3 As System.Windows.Forms.Label
	Friend WithEvents Label2 As System.Windows.Forms.Label
	Friend WithEvents Label1 As System.Windows.Forms.Label
	Friend WithEvents CompressLevel1 As Alvilix.CompressLevel
	Friend WithEvents RadioButton2 As System.Windows.Forms.RadioButton
	Friend WithEvents RadioButton3 As System.Windows.Forms.RadioButton
	Friend WithEvents FolderBrowserDialog1 As System.Windows.Forms.FolderBrowserDialog
	Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
	Friend WithEvents ListBox1 As System.Windows.Forms.ListBox
	Friend WithEvents chkProcessSubFolder As System.Windows.Forms.CheckBox
	Friend WithEvents PictureBox3 As System.Windows.Forms.PictureBox
	Friend WithEvents PictureBox5 As System.Windows.Forms.PictureBox
	Friend WithEvents Label5 As System.Windows.Forms.Label
	Friend WithEvents PictureBox6 As System.Windows.Forms.PictureBox
	Friend WithEvents PictureBox7 As System.Windows.Forms.PictureBox
	Friend WithEvents Label4 As System.Windows.Forms.Label
	Friend WithEvents Panel3 As System.Windows.Forms.Panel
	Friend WithEvents Panel2 As System.Windows.Forms.Panel
	Friend WithEvents btnCancel As Alvilix.PictureHoverButton
	Friend WithEvents Label10 As System.Windows.Forms.Label
	Friend WithEvents btnCompress As Alvilix.PictureHoverButton
	Friend WithEvents btnTarget As Alvilix.PictureHoverButton
	Friend WithEvents btnBrowse As Alvilix.PictureHoverButton
	Friend WithEvents PicHlp As System.Windows.Forms.PictureBox
	Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
	Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
	Friend WithEvents PictureBox4 As System.Windows.Forms.PictureBox
	Friend WithEvents PictureBox8 As System.Windows.Forms.PictureBox
	Friend WithEvents PicBoxSingle As System.Windows.Forms.PictureBox
	Friend WithEvents PcBoxMulti As System.Windows.Forms.PictureBox
	Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
	Friend WithEvents Label11 As System.Windows.Forms.Label
	Friend WithEvents Label12 As System.Windows.Forms.Label
	Friend WithEvents Label13 As System.Windows.Forms.Label
	Friend WithEvents Label15 As System.Windows.Forms.Label
	Friend WithEvents Label6 As System.Windows.Forms.Label
	Friend WithEvents PictureBox9 As System.Windows.Forms.PictureBox
    Friend WithEvents logoCtrl As ctrlLogo
    Friend WithEvents Label7 As Alvilix.ctrlLogo
    Friend WithEvents lblNotice As System.Windows.Forms.Label
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmBegin))
        Me.Image4 = New System.Windows.Forms.PictureBox
        Me.ListBox1 = New System.Windows.Forms.ListBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.CompressLevel1 = New Alvilix.CompressLevel
        Me.chkProcessSubFolder = New System.Windows.Forms.CheckBox
        Me.RadioButton2 = New System.Windows.Forms.RadioButton
        Me.RadioButton3 = New System.Windows.Forms.RadioButton
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.PictureBox3 = New System.Windows.Forms.PictureBox
        Me.PictureBox5 = New System.Windows.Forms.PictureBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.PictureBox6 = New System.Windows.Forms.PictureBox
        Me.PictureBox7 = New System.Windows.Forms.PictureBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.Label7 = New Alvilix.ctrlLogo
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.lblNotice = New System.Windows.Forms.Label
        Me.btnCancel = New Alvilix.PictureHoverButton
        Me.Label10 = New System.Windows.Forms.Label
        Me.btnCompress = New Alvilix.PictureHoverButton
        Me.PicHlp = New System.Windows.Forms.PictureBox
        Me.btnTarget = New Alvilix.PictureHoverButton
        Me.btnBrowse = New Alvilix.PictureHoverButton
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.PictureBox2 = New System.Windows.Forms.PictureBox
        Me.PictureBox4 = New System.Windows.Forms.PictureBox
        Me.PictureBox8 = New System.Windows.Forms.PictureBox
        Me.PicBoxSingle = New System.Windows.Forms.PictureBox
        Me.PcBoxMulti = New System.Windows.Forms.PictureBox
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.Label6 = New System.Windows.Forms.Label
        Me.PictureBox9 = New System.Windows.Forms.PictureBox
        Me.Panel3.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'Image4
        '
        Me.Image4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Image4.Image = CType(resources.GetObject("Image4.Image"), System.Drawing.Image)
        Me.Image4.Location = New System.Drawing.Point(11, 13)
        Me.Image4.Name = "Image4"
        Me.Image4.Size = New System.Drawing.Size(216, 28)
        Me.Image4.TabIndex = 30
        Me.Image4.TabStop = False
        '
        'ListBox1
        '
        Me.ListBox1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.ListBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ListBox1.ForeColor = System.Drawing.SystemColors.Highlight
        Me.ListBox1.Location = New System.Drawing.Point(56, 309)
        Me.ListBox1.Name = "ListBox1"
        Me.ListBox1.ScrollAlwaysVisible = True
        Me.ListBox1.SelectionMode = System.Windows.Forms.SelectionMode.None
        Me.ListBox1.Size = New System.Drawing.Size(506, 52)
        Me.ListBox1.TabIndex = 10
        Me.ListBox1.TabStop = False
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.White
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.Highlight
        Me.Label3.Location = New System.Drawing.Point(11, 257)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(232, 16)
        Me.Label3.TabIndex = 57
        Me.Label3.Text = "Compressed Presentation Filename"
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.White
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.Highlight
        Me.Label2.Location = New System.Drawing.Point(11, 155)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(234, 16)
        Me.Label2.TabIndex = 56
        Me.Label2.Text = "Select Presentation(s) to Compress"
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.White
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.Highlight
        Me.Label1.Location = New System.Drawing.Point(11, 72)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(221, 16)
        Me.Label1.TabIndex = 55
        Me.Label1.Text = "Presentation Compression Level"
        '
        'CompressLevel1
        '
        Me.CompressLevel1.BackColor = System.Drawing.Color.White
        Me.CompressLevel1.ComressionLevel = 0
        Me.CompressLevel1.Location = New System.Drawing.Point(52, 108)
        Me.CompressLevel1.Name = "CompressLevel1"
        Me.CompressLevel1.Size = New System.Drawing.Size(386, 30)
        Me.CompressLevel1.TabIndex = 54
        '
        'chkProcessSubFolder
        '
        Me.chkProcessSubFolder.BackColor = System.Drawing.Color.White
        Me.chkProcessSubFolder.ForeColor = System.Drawing.SystemColors.Highlight
        Me.chkProcessSubFolder.Location = New System.Drawing.Point(277, 229)
        Me.chkProcessSubFolder.Name = "chkProcessSubFolder"
        Me.chkProcessSubFolder.Size = New System.Drawing.Size(272, 24)
        Me.chkProcessSubFolder.TabIndex = 71
        Me.chkProcessSubFolder.Text = "Compress Sub Directories"
        '
        'RadioButton2
        '
        Me.RadioButton2.BackColor = System.Drawing.Color.Transparent
        Me.RadioButton2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RadioButton2.ForeColor = System.Drawing.SystemColors.Highlight
        Me.RadioButton2.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.RadioButton2.Location = New System.Drawing.Point(264, 199)
        Me.RadioButton2.Name = "RadioButton2"
        Me.RadioButton2.Size = New System.Drawing.Size(239, 29)
        Me.RadioButton2.TabIndex = 32
        Me.RadioButton2.Text = "Compress multiple presentations in a folder"
        '
        'RadioButton3
        '
        Me.RadioButton3.Checked = True
        Me.RadioButton3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RadioButton3.ForeColor = System.Drawing.SystemColors.Highlight
        Me.RadioButton3.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.RadioButton3.Location = New System.Drawing.Point(56, 198)
        Me.RadioButton3.Name = "RadioButton3"
        Me.RadioButton3.Size = New System.Drawing.Size(192, 29)
        Me.RadioButton3.TabIndex = 31
        Me.RadioButton3.TabStop = True
        Me.RadioButton3.Text = "Compress single presentation"
        '
        'FolderBrowserDialog1
        '
        Me.FolderBrowserDialog1.ShowNewFolderButton = False
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.InitialDirectory = "c:\"
        Me.OpenFileDialog1.RestoreDirectory = True
        '
        'PictureBox3
        '
        Me.PictureBox3.Image = CType(resources.GetObject("PictureBox3.Image"), System.Drawing.Image)
        Me.PictureBox3.Location = New System.Drawing.Point(8, 90)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(30, 30)
        Me.PictureBox3.TabIndex = 70
        Me.PictureBox3.TabStop = False
        '
        'PictureBox5
        '
        Me.PictureBox5.Image = CType(resources.GetObject("PictureBox5.Image"), System.Drawing.Image)
        Me.PictureBox5.Location = New System.Drawing.Point(8, 275)
        Me.PictureBox5.Name = "PictureBox5"
        Me.PictureBox5.Size = New System.Drawing.Size(30, 30)
        Me.PictureBox5.TabIndex = 71
        Me.PictureBox5.TabStop = False
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.White
        Me.Label5.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.Highlight
        Me.Label5.Location = New System.Drawing.Point(11, 367)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(101, 16)
        Me.Label5.TabIndex = 75
        Me.Label5.Text = "Target Folder"
        '
        'PictureBox6
        '
        Me.PictureBox6.Image = CType(resources.GetObject("PictureBox6.Image"), System.Drawing.Image)
        Me.PictureBox6.Location = New System.Drawing.Point(8, 172)
        Me.PictureBox6.Name = "PictureBox6"
        Me.PictureBox6.Size = New System.Drawing.Size(30, 30)
        Me.PictureBox6.TabIndex = 76
        Me.PictureBox6.TabStop = False
        '
        'PictureBox7
        '
        Me.PictureBox7.Image = CType(resources.GetObject("PictureBox7.Image"), System.Drawing.Image)
        Me.PictureBox7.Location = New System.Drawing.Point(8, 382)
        Me.PictureBox7.Name = "PictureBox7"
        Me.PictureBox7.Size = New System.Drawing.Size(30, 30)
        Me.PictureBox7.TabIndex = 77
        Me.PictureBox7.TabStop = False
        '
        'Label4
        '
        Me.Label4.ForeColor = System.Drawing.SystemColors.Highlight
        Me.Label4.Location = New System.Drawing.Point(56, 419)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(429, 32)
        Me.Label4.TabIndex = 75
        Me.Label4.Text = "Label4"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel3
        '
        Me.Panel3.BackgroundImage = CType(resources.GetObject("Panel3.BackgroundImage"), System.Drawing.Image)
        Me.Panel3.Controls.Add(Me.Label7)
        Me.Panel3.Controls.Add(Me.Image4)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel3.Location = New System.Drawing.Point(0, 0)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(602, 56)
        Me.Panel3.TabIndex = 79
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.SystemColors.Control
        Me.Label7.BackgroundImage = CType(resources.GetObject("Label7.BackgroundImage"), System.Drawing.Image)
        Me.Label7.Location = New System.Drawing.Point(464, 5)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(136, 43)
        Me.Label7.TabIndex = 0
        '
        'Label11
        '
        Me.Label11.Location = New System.Drawing.Point(46, 96)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(506, 18)
        Me.Label11.TabIndex = 80
        Me.Label11.Text = "Select the level of compression you would like applied to the current presentatio" & _
            "n."
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label12
        '
        Me.Label12.Location = New System.Drawing.Point(46, 180)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(450, 16)
        Me.Label12.TabIndex = 81
        Me.Label12.Text = "Choose a single file or multiple files to compress."
        '
        'Label13
        '
        Me.Label13.Location = New System.Drawing.Point(46, 282)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(506, 18)
        Me.Label13.TabIndex = 82
        Me.Label13.Text = "The compressed presentation will be saved as a new standard Microsoft PowerPoint F" & _
            "ile."
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label15
        '
        Me.Label15.Location = New System.Drawing.Point(46, 389)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(506, 18)
        Me.Label15.TabIndex = 83
        Me.Label15.Text = "Your new compressed presentation will be saved in the following folder:"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel2
        '
        Me.Panel2.BackgroundImage = CType(resources.GetObject("Panel2.BackgroundImage"), System.Drawing.Image)
        Me.Panel2.Controls.Add(Me.lblNotice)
        Me.Panel2.Controls.Add(Me.btnCancel)
        Me.Panel2.Controls.Add(Me.Label10)
        Me.Panel2.Controls.Add(Me.btnCompress)
        Me.Panel2.Controls.Add(Me.PicHlp)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel2.Location = New System.Drawing.Point(0, 475)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(602, 44)
        Me.Panel2.TabIndex = 84
        '
        'lblNotice
        '
        Me.lblNotice.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblNotice.BackColor = System.Drawing.Color.Transparent
        Me.lblNotice.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNotice.Location = New System.Drawing.Point(5, 8)
        Me.lblNotice.Name = "lblNotice"
        Me.lblNotice.Size = New System.Drawing.Size(355, 24)
        Me.lblNotice.TabIndex = 88
        Me.lblNotice.Text = "This installation is for internal use by Ralvenor personnel, any unauthorized di" & _
            "stribution or use of this product is strictly forbidden."
        '
        'btnCancel
        '
        Me.btnCancel.Border = False
        Me.btnCancel.BorderColor = System.Drawing.Color.FromArgb(CType(CType(179, Byte), Integer), CType(CType(176, Byte), Integer), CType(CType(208, Byte), Integer))
        Me.btnCancel.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnCancel.ForeColor = System.Drawing.SystemColors.Highlight
        Me.btnCancel.GroupKey = Nothing
        Me.btnCancel.HoverColor = System.Drawing.Color.Empty
        Me.btnCancel.HoverForeColor = System.Drawing.Color.Empty
        Me.btnCancel.HoverImage = CType(resources.GetObject("btnCancel.HoverImage"), System.Drawing.Image)
        Me.btnCancel.Image = CType(resources.GetObject("btnCancel.Image"), System.Drawing.Image)
        Me.btnCancel.ImageAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.btnCancel.Location = New System.Drawing.Point(386, 8)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Selectable = True
        Me.btnCancel.Selected = False
        Me.btnCancel.SelectedColor = System.Drawing.Color.LightGray
        Me.btnCancel.Size = New System.Drawing.Size(88, 28)
        Me.btnCancel.TabIndex = 12
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label10
        '
        Me.Label10.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Location = New System.Drawing.Point(11, 13)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(221, 14)
        Me.Label10.TabIndex = 0
        Me.Label10.Text = "Copyright 2006 Prinovex Limited"
        '
        'btnCompress
        '
        Me.btnCompress.Border = False
        Me.btnCompress.BorderColor = System.Drawing.Color.FromArgb(CType(CType(179, Byte), Integer), CType(CType(176, Byte), Integer), CType(CType(208, Byte), Integer))
        Me.btnCompress.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnCompress.ForeColor = System.Drawing.SystemColors.Highlight
        Me.btnCompress.GroupKey = Nothing
        Me.btnCompress.HoverColor = System.Drawing.Color.Empty
        Me.btnCompress.HoverForeColor = System.Drawing.Color.Empty
        Me.btnCompress.HoverImage = CType(resources.GetObject("btnCompress.HoverImage"), System.Drawing.Image)
        Me.btnCompress.Image = CType(resources.GetObject("btnCompress.Image"), System.Drawing.Image)
        Me.btnCompress.ImageAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.btnCompress.Location = New System.Drawing.Point(475, 8)
        Me.btnCompress.Name = "btnCompress"
        Me.btnCompress.Selectable = True
        Me.btnCompress.Selected = False
        Me.btnCompress.SelectedColor = System.Drawing.Color.LightGray
        Me.btnCompress.Size = New System.Drawing.Size(88, 28)
        Me.btnCompress.TabIndex = 13
        Me.btnCompress.Text = "Compress..."
        Me.btnCompress.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PicHlp
        '
        Me.PicHlp.Image = CType(resources.GetObject("PicHlp.Image"), System.Drawing.Image)
        Me.PicHlp.Location = New System.Drawing.Point(567, 5)
        Me.PicHlp.Name = "PicHlp"
        Me.PicHlp.Size = New System.Drawing.Size(27, 27)
        Me.PicHlp.TabIndex = 87
        Me.PicHlp.TabStop = False
        '
        'btnTarget
        '
        Me.btnTarget.Border = False
        Me.btnTarget.BorderColor = System.Drawing.Color.FromArgb(CType(CType(179, Byte), Integer), CType(CType(176, Byte), Integer), CType(CType(208, Byte), Integer))
        Me.btnTarget.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnTarget.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTarget.ForeColor = System.Drawing.SystemColors.Highlight
        Me.btnTarget.GroupKey = Nothing
        Me.btnTarget.HoverColor = System.Drawing.Color.Empty
        Me.btnTarget.HoverForeColor = System.Drawing.Color.Empty
        Me.btnTarget.HoverImage = CType(resources.GetObject("btnTarget.HoverImage"), System.Drawing.Image)
        Me.btnTarget.Image = CType(resources.GetObject("btnTarget.Image"), System.Drawing.Image)
        Me.btnTarget.ImageAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.btnTarget.Location = New System.Drawing.Point(508, 420)
        Me.btnTarget.Name = "btnTarget"
        Me.btnTarget.Selected = False
        Me.btnTarget.SelectedColor = System.Drawing.Color.LightGray
        Me.btnTarget.Size = New System.Drawing.Size(86, 30)
        Me.btnTarget.TabIndex = 86
        Me.btnTarget.Text = "Change..."
        Me.btnTarget.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnBrowse
        '
        Me.btnBrowse.Border = False
        Me.btnBrowse.BorderColor = System.Drawing.Color.FromArgb(CType(CType(179, Byte), Integer), CType(CType(176, Byte), Integer), CType(CType(208, Byte), Integer))
        Me.btnBrowse.Cursor = System.Windows.Forms.Cursors.Hand
        Me.btnBrowse.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnBrowse.ForeColor = System.Drawing.SystemColors.Highlight
        Me.btnBrowse.GroupKey = Nothing
        Me.btnBrowse.HoverColor = System.Drawing.Color.Empty
        Me.btnBrowse.HoverForeColor = System.Drawing.Color.Empty
        Me.btnBrowse.HoverImage = CType(resources.GetObject("btnBrowse.HoverImage"), System.Drawing.Image)
        Me.btnBrowse.Image = CType(resources.GetObject("btnBrowse.Image"), System.Drawing.Image)
        Me.btnBrowse.ImageAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.btnBrowse.Location = New System.Drawing.Point(508, 199)
        Me.btnBrowse.Name = "btnBrowse"
        Me.btnBrowse.Selected = False
        Me.btnBrowse.SelectedColor = System.Drawing.Color.LightGray
        Me.btnBrowse.Size = New System.Drawing.Size(86, 30)
        Me.btnBrowse.TabIndex = 85
        Me.btnBrowse.Text = "Browse..."
        Me.btnBrowse.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(232, 75)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(360, 8)
        Me.PictureBox1.TabIndex = 87
        Me.PictureBox1.TabStop = False
        '
        'PictureBox2
        '
        Me.PictureBox2.Image = CType(resources.GetObject("PictureBox2.Image"), System.Drawing.Image)
        Me.PictureBox2.Location = New System.Drawing.Point(256, 160)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(336, 8)
        Me.PictureBox2.TabIndex = 88
        Me.PictureBox2.TabStop = False
        '
        'PictureBox4
        '
        Me.PictureBox4.Image = CType(resources.GetObject("PictureBox4.Image"), System.Drawing.Image)
        Me.PictureBox4.Location = New System.Drawing.Point(246, 262)
        Me.PictureBox4.Name = "PictureBox4"
        Me.PictureBox4.Size = New System.Drawing.Size(346, 8)
        Me.PictureBox4.TabIndex = 89
        Me.PictureBox4.TabStop = False
        '
        'PictureBox8
        '
        Me.PictureBox8.Image = CType(resources.GetObject("PictureBox8.Image"), System.Drawing.Image)
        Me.PictureBox8.Location = New System.Drawing.Point(130, 371)
        Me.PictureBox8.Name = "PictureBox8"
        Me.PictureBox8.Size = New System.Drawing.Size(462, 8)
        Me.PictureBox8.TabIndex = 90
        Me.PictureBox8.TabStop = False
        '
        'PicBoxSingle
        '
        Me.PicBoxSingle.Location = New System.Drawing.Point(47, 200)
        Me.PicBoxSingle.Name = "PicBoxSingle"
        Me.PicBoxSingle.Size = New System.Drawing.Size(21, 21)
        Me.PicBoxSingle.TabIndex = 91
        Me.PicBoxSingle.TabStop = False
        '
        'PcBoxMulti
        '
        Me.PcBoxMulti.Location = New System.Drawing.Point(256, 203)
        Me.PcBoxMulti.Name = "PcBoxMulti"
        Me.PcBoxMulti.Size = New System.Drawing.Size(21, 21)
        Me.PcBoxMulti.TabIndex = 92
        Me.PcBoxMulti.TabStop = False
        '
        'ImageList1
        '
        Me.ImageList1.ColorDepth = System.Windows.Forms.ColorDepth.Depth24Bit
        Me.ImageList1.ImageSize = New System.Drawing.Size(24, 24)
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(488, 126)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(78, 16)
        Me.Label6.TabIndex = 93
        Me.Label6.Text = "Lable6 - hide , do not delete"
        '
        'PictureBox9
        '
        Me.PictureBox9.BackColor = System.Drawing.Color.White
        Me.PictureBox9.Image = CType(resources.GetObject("PictureBox9.Image"), System.Drawing.Image)
        Me.PictureBox9.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.PictureBox9.Location = New System.Drawing.Point(276, 232)
        Me.PictureBox9.Name = "PictureBox9"
        Me.PictureBox9.Size = New System.Drawing.Size(13, 16)
        Me.PictureBox9.TabIndex = 94
        Me.PictureBox9.TabStop = False
        '
        'frmBegin
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 14)
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(602, 519)
        Me.Controls.Add(Me.PictureBox9)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.PcBoxMulti)
        Me.Controls.Add(Me.PicBoxSingle)
        Me.Controls.Add(Me.PictureBox8)
        Me.Controls.Add(Me.PictureBox4)
        Me.Controls.Add(Me.PictureBox2)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.btnTarget)
        Me.Controls.Add(Me.btnBrowse)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.PictureBox7)
        Me.Controls.Add(Me.PictureBox6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.PictureBox5)
        Me.Controls.Add(Me.PictureBox3)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.CompressLevel1)
        Me.Controls.Add(Me.RadioButton3)
        Me.Controls.Add(Me.RadioButton2)
        Me.Controls.Add(Me.chkProcessSubFolder)
        Me.Controls.Add(Me.ListBox1)
        Me.Controls.Add(Me.Label4)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmBegin"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Compess and Save As"
        Me.Panel3.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
#End Region
End Class
