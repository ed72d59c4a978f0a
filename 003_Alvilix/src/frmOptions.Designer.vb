Partial Public Class frmOptions
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmOptions))
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.PictureBox10 = New System.Windows.Forms.PictureBox
        Me.PictureBox9 = New System.Windows.Forms.PictureBox
        Me.pictureBoxCustom = New System.Windows.Forms.PictureBox
        Me.pictureBoxHigh = New System.Windows.Forms.PictureBox
        Me.pictureBoxMed = New System.Windows.Forms.PictureBox
        Me.pictureBoxLow = New System.Windows.Forms.PictureBox
        Me.txtFileSuffix = New System.Windows.Forms.TextBox
        Me.rdCustom = New System.Windows.Forms.RadioButton
        Me.rdHigh = New System.Windows.Forms.RadioButton
        Me.rdMedium = New System.Windows.Forms.RadioButton
        Me.rdLow = New System.Windows.Forms.RadioButton
        Me.chkToolBarStatusVisible = New System.Windows.Forms.CheckBox
        Me.chkToolBarVisible = New System.Windows.Forms.CheckBox
        Me.lblExample = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.PictureBox6 = New System.Windows.Forms.PictureBox
        Me.PictureBox5 = New System.Windows.Forms.PictureBox
        Me.PictureBox4 = New System.Windows.Forms.PictureBox
        Me.PictureBox3 = New System.Windows.Forms.PictureBox
        Me.PictureBox2 = New System.Windows.Forms.PictureBox
        Me.pic1 = New System.Windows.Forms.PictureBox
        Me.picGeneral = New System.Windows.Forms.PictureBox
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.ListOption1 = New Alvilix.ListOption
        Me.PictureBox8 = New System.Windows.Forms.PictureBox
        Me.TrackBar1 = New System.Windows.Forms.TrackBar
        Me.PictureBox7 = New System.Windows.Forms.PictureBox
        Me.Label21 = New System.Windows.Forms.Label
        Me.Label18 = New System.Windows.Forms.Label
        Me.Label17 = New System.Windows.Forms.Label
        Me.Label16 = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.picCustom = New System.Windows.Forms.PictureBox
        Me.Label27 = New System.Windows.Forms.Label
        Me.Label28 = New System.Windows.Forms.Label
        Me.Label29 = New System.Windows.Forms.Label
        Me.picHelp = New System.Windows.Forms.PictureBox
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.buttonCustom = New Alvilix.PictureHoverButton
        Me.buttonCancel = New Alvilix.PictureHoverButton
        Me.buttonOK = New Alvilix.PictureHoverButton
        Me.ImageList2 = New System.Windows.Forms.ImageList(Me.components)
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        CType(Me.TrackBar1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        Me.TabControl1.AccessibleDescription = resources.GetString("TabControl1.AccessibleDescription")
        Me.TabControl1.AccessibleName = resources.GetString("TabControl1.AccessibleName")
        Me.TabControl1.Alignment = CType(resources.GetObject("TabControl1.Alignment"), System.Windows.Forms.TabAlignment)
        Me.TabControl1.Anchor = CType(resources.GetObject("TabControl1.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.TabControl1.Appearance = CType(resources.GetObject("TabControl1.Appearance"), System.Windows.Forms.TabAppearance)
        Me.TabControl1.BackgroundImage = CType(resources.GetObject("TabControl1.BackgroundImage"), System.Drawing.Image)
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Dock = CType(resources.GetObject("TabControl1.Dock"), System.Windows.Forms.DockStyle)
        Me.TabControl1.Enabled = CType(resources.GetObject("TabControl1.Enabled"), Boolean)
        Me.TabControl1.Font = CType(resources.GetObject("TabControl1.Font"), System.Drawing.Font)
        Me.TabControl1.ImeMode = CType(resources.GetObject("TabControl1.ImeMode"), System.Windows.Forms.ImeMode)
        Me.TabControl1.ItemSize = CType(resources.GetObject("TabControl1.ItemSize"), System.Drawing.Size)
        Me.TabControl1.Location = CType(resources.GetObject("TabControl1.Location"), System.Drawing.Point)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.Padding = CType(resources.GetObject("TabControl1.Padding"), System.Drawing.Point)
        Me.TabControl1.RightToLeft = CType(resources.GetObject("TabControl1.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.ShowToolTips = CType(resources.GetObject("TabControl1.ShowToolTips"), Boolean)
        Me.TabControl1.Size = CType(resources.GetObject("TabControl1.Size"), System.Drawing.Size)
        Me.TabControl1.TabIndex = CType(resources.GetObject("TabControl1.TabIndex"), Integer)
        Me.TabControl1.Text = resources.GetString("TabControl1.Text")
        Me.TabControl1.Visible = CType(resources.GetObject("TabControl1.Visible"), Boolean)
        '
        'TabPage1
        '
        Me.TabPage1.AccessibleDescription = resources.GetString("TabPage1.AccessibleDescription")
        Me.TabPage1.AccessibleName = resources.GetString("TabPage1.AccessibleName")
        Me.TabPage1.Anchor = CType(resources.GetObject("TabPage1.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.TabPage1.AutoScroll = CType(resources.GetObject("TabPage1.AutoScroll"), Boolean)
        Me.TabPage1.AutoScrollMargin = CType(resources.GetObject("TabPage1.AutoScrollMargin"), System.Drawing.Size)
        Me.TabPage1.AutoScrollMinSize = CType(resources.GetObject("TabPage1.AutoScrollMinSize"), System.Drawing.Size)
        Me.TabPage1.BackgroundImage = CType(resources.GetObject("TabPage1.BackgroundImage"), System.Drawing.Image)
        Me.TabPage1.Controls.Add(Me.PictureBox10)
        Me.TabPage1.Controls.Add(Me.PictureBox9)
        Me.TabPage1.Controls.Add(Me.pictureBoxCustom)
        Me.TabPage1.Controls.Add(Me.pictureBoxHigh)
        Me.TabPage1.Controls.Add(Me.pictureBoxMed)
        Me.TabPage1.Controls.Add(Me.pictureBoxLow)
        Me.TabPage1.Controls.Add(Me.txtFileSuffix)
        Me.TabPage1.Controls.Add(Me.rdCustom)
        Me.TabPage1.Controls.Add(Me.rdHigh)
        Me.TabPage1.Controls.Add(Me.rdMedium)
        Me.TabPage1.Controls.Add(Me.rdLow)
        Me.TabPage1.Controls.Add(Me.chkToolBarStatusVisible)
        Me.TabPage1.Controls.Add(Me.chkToolBarVisible)
        Me.TabPage1.Controls.Add(Me.lblExample)
        Me.TabPage1.Controls.Add(Me.Label5)
        Me.TabPage1.Controls.Add(Me.Label4)
        Me.TabPage1.Controls.Add(Me.Label3)
        Me.TabPage1.Controls.Add(Me.Label2)
        Me.TabPage1.Controls.Add(Me.Label1)
        Me.TabPage1.Controls.Add(Me.PictureBox6)
        Me.TabPage1.Controls.Add(Me.PictureBox5)
        Me.TabPage1.Controls.Add(Me.PictureBox4)
        Me.TabPage1.Controls.Add(Me.PictureBox3)
        Me.TabPage1.Controls.Add(Me.PictureBox2)
        Me.TabPage1.Controls.Add(Me.pic1)
        Me.TabPage1.Controls.Add(Me.picGeneral)
        Me.TabPage1.Dock = CType(resources.GetObject("TabPage1.Dock"), System.Windows.Forms.DockStyle)
        Me.TabPage1.Enabled = CType(resources.GetObject("TabPage1.Enabled"), Boolean)
        Me.TabPage1.Font = CType(resources.GetObject("TabPage1.Font"), System.Drawing.Font)
        Me.TabPage1.ImageIndex = CType(resources.GetObject("TabPage1.ImageIndex"), Integer)
        Me.TabPage1.ImeMode = CType(resources.GetObject("TabPage1.ImeMode"), System.Windows.Forms.ImeMode)
        Me.TabPage1.Location = CType(resources.GetObject("TabPage1.Location"), System.Drawing.Point)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.RightToLeft = CType(resources.GetObject("TabPage1.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.TabPage1.Size = CType(resources.GetObject("TabPage1.Size"), System.Drawing.Size)
        Me.TabPage1.TabIndex = CType(resources.GetObject("TabPage1.TabIndex"), Integer)
        Me.TabPage1.Text = resources.GetString("TabPage1.Text")
        Me.TabPage1.ToolTipText = resources.GetString("TabPage1.ToolTipText")
        Me.TabPage1.Visible = CType(resources.GetObject("TabPage1.Visible"), Boolean)
        '
        'PictureBox10
        '
        Me.PictureBox10.AccessibleDescription = resources.GetString("PictureBox10.AccessibleDescription")
        Me.PictureBox10.AccessibleName = resources.GetString("PictureBox10.AccessibleName")
        Me.PictureBox10.Anchor = CType(resources.GetObject("PictureBox10.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.PictureBox10.BackColor = System.Drawing.Color.White
        Me.PictureBox10.BackgroundImage = CType(resources.GetObject("PictureBox10.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox10.Dock = CType(resources.GetObject("PictureBox10.Dock"), System.Windows.Forms.DockStyle)
        Me.PictureBox10.Enabled = CType(resources.GetObject("PictureBox10.Enabled"), Boolean)
        Me.PictureBox10.Font = CType(resources.GetObject("PictureBox10.Font"), System.Drawing.Font)
        Me.PictureBox10.Image = CType(resources.GetObject("PictureBox10.Image"), System.Drawing.Image)
        Me.PictureBox10.ImeMode = CType(resources.GetObject("PictureBox10.ImeMode"), System.Windows.Forms.ImeMode)
        Me.PictureBox10.Location = CType(resources.GetObject("PictureBox10.Location"), System.Drawing.Point)
        Me.PictureBox10.Name = "PictureBox10"
        Me.PictureBox10.RightToLeft = CType(resources.GetObject("PictureBox10.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.PictureBox10.Size = CType(resources.GetObject("PictureBox10.Size"), System.Drawing.Size)
        Me.PictureBox10.SizeMode = CType(resources.GetObject("PictureBox10.SizeMode"), System.Windows.Forms.PictureBoxSizeMode)
        Me.PictureBox10.TabIndex = CType(resources.GetObject("PictureBox10.TabIndex"), Integer)
        Me.PictureBox10.TabStop = False
        Me.PictureBox10.Text = resources.GetString("PictureBox10.Text")
        Me.PictureBox10.Visible = CType(resources.GetObject("PictureBox10.Visible"), Boolean)
        '
        'PictureBox9
        '
        Me.PictureBox9.AccessibleDescription = resources.GetString("PictureBox9.AccessibleDescription")
        Me.PictureBox9.AccessibleName = resources.GetString("PictureBox9.AccessibleName")
        Me.PictureBox9.Anchor = CType(resources.GetObject("PictureBox9.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.PictureBox9.BackColor = System.Drawing.Color.White
        Me.PictureBox9.BackgroundImage = CType(resources.GetObject("PictureBox9.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox9.Dock = CType(resources.GetObject("PictureBox9.Dock"), System.Windows.Forms.DockStyle)
        Me.PictureBox9.Enabled = CType(resources.GetObject("PictureBox9.Enabled"), Boolean)
        Me.PictureBox9.Font = CType(resources.GetObject("PictureBox9.Font"), System.Drawing.Font)
        Me.PictureBox9.Image = CType(resources.GetObject("PictureBox9.Image"), System.Drawing.Image)
        Me.PictureBox9.ImeMode = CType(resources.GetObject("PictureBox9.ImeMode"), System.Windows.Forms.ImeMode)
        Me.PictureBox9.Location = CType(resources.GetObject("PictureBox9.Location"), System.Drawing.Point)
        Me.PictureBox9.Name = "PictureBox9"
        Me.PictureBox9.RightToLeft = CType(resources.GetObject("PictureBox9.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.PictureBox9.Size = CType(resources.GetObject("PictureBox9.Size"), System.Drawing.Size)
        Me.PictureBox9.SizeMode = CType(resources.GetObject("PictureBox9.SizeMode"), System.Windows.Forms.PictureBoxSizeMode)
        Me.PictureBox9.TabIndex = CType(resources.GetObject("PictureBox9.TabIndex"), Integer)
        Me.PictureBox9.TabStop = False
        Me.PictureBox9.Text = resources.GetString("PictureBox9.Text")
        Me.PictureBox9.Visible = CType(resources.GetObject("PictureBox9.Visible"), Boolean)
        '
        'pictureBoxCustom
        '
        Me.pictureBoxCustom.AccessibleDescription = resources.GetString("pictureBoxCustom.AccessibleDescription")
        Me.pictureBoxCustom.AccessibleName = resources.GetString("pictureBoxCustom.AccessibleName")
        Me.pictureBoxCustom.Anchor = CType(resources.GetObject("pictureBoxCustom.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.pictureBoxCustom.BackColor = System.Drawing.Color.White
        Me.pictureBoxCustom.BackgroundImage = CType(resources.GetObject("pictureBoxCustom.BackgroundImage"), System.Drawing.Image)
        Me.pictureBoxCustom.Dock = CType(resources.GetObject("pictureBoxCustom.Dock"), System.Windows.Forms.DockStyle)
        Me.pictureBoxCustom.Enabled = CType(resources.GetObject("pictureBoxCustom.Enabled"), Boolean)
        Me.pictureBoxCustom.Font = CType(resources.GetObject("pictureBoxCustom.Font"), System.Drawing.Font)
        Me.pictureBoxCustom.Image = CType(resources.GetObject("pictureBoxCustom.Image"), System.Drawing.Image)
        Me.pictureBoxCustom.ImeMode = CType(resources.GetObject("pictureBoxCustom.ImeMode"), System.Windows.Forms.ImeMode)
        Me.pictureBoxCustom.Location = CType(resources.GetObject("pictureBoxCustom.Location"), System.Drawing.Point)
        Me.pictureBoxCustom.Name = "pictureBoxCustom"
        Me.pictureBoxCustom.RightToLeft = CType(resources.GetObject("pictureBoxCustom.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.pictureBoxCustom.Size = CType(resources.GetObject("pictureBoxCustom.Size"), System.Drawing.Size)
        Me.pictureBoxCustom.SizeMode = CType(resources.GetObject("pictureBoxCustom.SizeMode"), System.Windows.Forms.PictureBoxSizeMode)
        Me.pictureBoxCustom.TabIndex = CType(resources.GetObject("pictureBoxCustom.TabIndex"), Integer)
        Me.pictureBoxCustom.TabStop = False
        Me.pictureBoxCustom.Text = resources.GetString("pictureBoxCustom.Text")
        Me.pictureBoxCustom.Visible = CType(resources.GetObject("pictureBoxCustom.Visible"), Boolean)
        '
        'pictureBoxHigh
        '
        Me.pictureBoxHigh.AccessibleDescription = resources.GetString("pictureBoxHigh.AccessibleDescription")
        Me.pictureBoxHigh.AccessibleName = resources.GetString("pictureBoxHigh.AccessibleName")
        Me.pictureBoxHigh.Anchor = CType(resources.GetObject("pictureBoxHigh.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.pictureBoxHigh.BackColor = System.Drawing.Color.White
        Me.pictureBoxHigh.BackgroundImage = CType(resources.GetObject("pictureBoxHigh.BackgroundImage"), System.Drawing.Image)
        Me.pictureBoxHigh.Dock = CType(resources.GetObject("pictureBoxHigh.Dock"), System.Windows.Forms.DockStyle)
        Me.pictureBoxHigh.Enabled = CType(resources.GetObject("pictureBoxHigh.Enabled"), Boolean)
        Me.pictureBoxHigh.Font = CType(resources.GetObject("pictureBoxHigh.Font"), System.Drawing.Font)
        Me.pictureBoxHigh.Image = CType(resources.GetObject("pictureBoxHigh.Image"), System.Drawing.Image)
        Me.pictureBoxHigh.ImeMode = CType(resources.GetObject("pictureBoxHigh.ImeMode"), System.Windows.Forms.ImeMode)
        Me.pictureBoxHigh.Location = CType(resources.GetObject("pictureBoxHigh.Location"), System.Drawing.Point)
        Me.pictureBoxHigh.Name = "pictureBoxHigh"
        Me.pictureBoxHigh.RightToLeft = CType(resources.GetObject("pictureBoxHigh.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.pictureBoxHigh.Size = CType(resources.GetObject("pictureBoxHigh.Size"), System.Drawing.Size)
        Me.pictureBoxHigh.SizeMode = CType(resources.GetObject("pictureBoxHigh.SizeMode"), System.Windows.Forms.PictureBoxSizeMode)
        Me.pictureBoxHigh.TabIndex = CType(resources.GetObject("pictureBoxHigh.TabIndex"), Integer)
        Me.pictureBoxHigh.TabStop = False
        Me.pictureBoxHigh.Text = resources.GetString("pictureBoxHigh.Text")
        Me.pictureBoxHigh.Visible = CType(resources.GetObject("pictureBoxHigh.Visible"), Boolean)
        '
        'pictureBoxMed
        '
        Me.pictureBoxMed.AccessibleDescription = resources.GetString("pictureBoxMed.AccessibleDescription")
        Me.pictureBoxMed.AccessibleName = resources.GetString("pictureBoxMed.AccessibleName")
        Me.pictureBoxMed.Anchor = CType(resources.GetObject("pictureBoxMed.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.pictureBoxMed.BackColor = System.Drawing.Color.White
        Me.pictureBoxMed.BackgroundImage = CType(resources.GetObject("pictureBoxMed.BackgroundImage"), System.Drawing.Image)
        Me.pictureBoxMed.Dock = CType(resources.GetObject("pictureBoxMed.Dock"), System.Windows.Forms.DockStyle)
        Me.pictureBoxMed.Enabled = CType(resources.GetObject("pictureBoxMed.Enabled"), Boolean)
        Me.pictureBoxMed.Font = CType(resources.GetObject("pictureBoxMed.Font"), System.Drawing.Font)
        Me.pictureBoxMed.Image = CType(resources.GetObject("pictureBoxMed.Image"), System.Drawing.Image)
        Me.pictureBoxMed.ImeMode = CType(resources.GetObject("pictureBoxMed.ImeMode"), System.Windows.Forms.ImeMode)
        Me.pictureBoxMed.Location = CType(resources.GetObject("pictureBoxMed.Location"), System.Drawing.Point)
        Me.pictureBoxMed.Name = "pictureBoxMed"
        Me.pictureBoxMed.RightToLeft = CType(resources.GetObject("pictureBoxMed.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.pictureBoxMed.Size = CType(resources.GetObject("pictureBoxMed.Size"), System.Drawing.Size)
        Me.pictureBoxMed.SizeMode = CType(resources.GetObject("pictureBoxMed.SizeMode"), System.Windows.Forms.PictureBoxSizeMode)
        Me.pictureBoxMed.TabIndex = CType(resources.GetObject("pictureBoxMed.TabIndex"), Integer)
        Me.pictureBoxMed.TabStop = False
        Me.pictureBoxMed.Text = resources.GetString("pictureBoxMed.Text")
        Me.pictureBoxMed.Visible = CType(resources.GetObject("pictureBoxMed.Visible"), Boolean)
        '
        'pictureBoxLow
        '
        Me.pictureBoxLow.AccessibleDescription = resources.GetString("pictureBoxLow.AccessibleDescription")
        Me.pictureBoxLow.AccessibleName = resources.GetString("pictureBoxLow.AccessibleName")
        Me.pictureBoxLow.Anchor = CType(resources.GetObject("pictureBoxLow.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.pictureBoxLow.BackColor = System.Drawing.Color.White
        Me.pictureBoxLow.BackgroundImage = CType(resources.GetObject("pictureBoxLow.BackgroundImage"), System.Drawing.Image)
        Me.pictureBoxLow.Dock = CType(resources.GetObject("pictureBoxLow.Dock"), System.Windows.Forms.DockStyle)
        Me.pictureBoxLow.Enabled = CType(resources.GetObject("pictureBoxLow.Enabled"), Boolean)
        Me.pictureBoxLow.Font = CType(resources.GetObject("pictureBoxLow.Font"), System.Drawing.Font)
        Me.pictureBoxLow.Image = CType(resources.GetObject("pictureBoxLow.Image"), System.Drawing.Image)
        Me.pictureBoxLow.ImeMode = CType(resources.GetObject("pictureBoxLow.ImeMode"), System.Windows.Forms.ImeMode)
        Me.pictureBoxLow.Location = CType(resources.GetObject("pictureBoxLow.Location"), System.Drawing.Point)
        Me.pictureBoxLow.Name = "pictureBoxLow"
        Me.pictureBoxLow.RightToLeft = CType(resources.GetObject("pictureBoxLow.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.pictureBoxLow.Size = CType(resources.GetObject("pictureBoxLow.Size"), System.Drawing.Size)
        Me.pictureBoxLow.SizeMode = CType(resources.GetObject("pictureBoxLow.SizeMode"), System.Windows.Forms.PictureBoxSizeMode)
        Me.pictureBoxLow.TabIndex = CType(resources.GetObject("pictureBoxLow.TabIndex"), Integer)
        Me.pictureBoxLow.TabStop = False
        Me.pictureBoxLow.Text = resources.GetString("pictureBoxLow.Text")
        Me.pictureBoxLow.Visible = CType(resources.GetObject("pictureBoxLow.Visible"), Boolean)
        '
        'txtFileSuffix
        '
        Me.txtFileSuffix.AccessibleDescription = resources.GetString("txtFileSuffix.AccessibleDescription")
        Me.txtFileSuffix.AccessibleName = resources.GetString("txtFileSuffix.AccessibleName")
        Me.txtFileSuffix.Anchor = CType(resources.GetObject("txtFileSuffix.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.txtFileSuffix.AutoSize = CType(resources.GetObject("txtFileSuffix.AutoSize"), Boolean)
        Me.txtFileSuffix.BackgroundImage = CType(resources.GetObject("txtFileSuffix.BackgroundImage"), System.Drawing.Image)
        Me.txtFileSuffix.Dock = CType(resources.GetObject("txtFileSuffix.Dock"), System.Windows.Forms.DockStyle)
        Me.txtFileSuffix.Enabled = CType(resources.GetObject("txtFileSuffix.Enabled"), Boolean)
        Me.txtFileSuffix.Font = CType(resources.GetObject("txtFileSuffix.Font"), System.Drawing.Font)
        Me.txtFileSuffix.ImeMode = CType(resources.GetObject("txtFileSuffix.ImeMode"), System.Windows.Forms.ImeMode)
        Me.txtFileSuffix.Location = CType(resources.GetObject("txtFileSuffix.Location"), System.Drawing.Point)
        Me.txtFileSuffix.MaxLength = CType(resources.GetObject("txtFileSuffix.MaxLength"), Integer)
        Me.txtFileSuffix.Multiline = CType(resources.GetObject("txtFileSuffix.Multiline"), Boolean)
        Me.txtFileSuffix.Name = "txtFileSuffix"
        Me.txtFileSuffix.PasswordChar = CType(resources.GetObject("txtFileSuffix.PasswordChar"), Char)
        Me.txtFileSuffix.RightToLeft = CType(resources.GetObject("txtFileSuffix.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.txtFileSuffix.ScrollBars = CType(resources.GetObject("txtFileSuffix.ScrollBars"), System.Windows.Forms.ScrollBars)
        Me.txtFileSuffix.Size = CType(resources.GetObject("txtFileSuffix.Size"), System.Drawing.Size)
        Me.txtFileSuffix.TabIndex = CType(resources.GetObject("txtFileSuffix.TabIndex"), Integer)
        Me.txtFileSuffix.Text = resources.GetString("txtFileSuffix.Text")
        Me.txtFileSuffix.TextAlign = CType(resources.GetObject("txtFileSuffix.TextAlign"), System.Windows.Forms.HorizontalAlignment)
        Me.txtFileSuffix.Visible = CType(resources.GetObject("txtFileSuffix.Visible"), Boolean)
        Me.txtFileSuffix.WordWrap = CType(resources.GetObject("txtFileSuffix.WordWrap"), Boolean)
        '
        'rdCustom
        '
        Me.rdCustom.AccessibleDescription = resources.GetString("rdCustom.AccessibleDescription")
        Me.rdCustom.AccessibleName = resources.GetString("rdCustom.AccessibleName")
        Me.rdCustom.Anchor = CType(resources.GetObject("rdCustom.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.rdCustom.Appearance = CType(resources.GetObject("rdCustom.Appearance"), System.Windows.Forms.Appearance)
        Me.rdCustom.BackColor = System.Drawing.Color.White
        Me.rdCustom.BackgroundImage = CType(resources.GetObject("rdCustom.BackgroundImage"), System.Drawing.Image)
        Me.rdCustom.CheckAlign = CType(resources.GetObject("rdCustom.CheckAlign"), System.Drawing.ContentAlignment)
        Me.rdCustom.Dock = CType(resources.GetObject("rdCustom.Dock"), System.Windows.Forms.DockStyle)
        Me.rdCustom.Enabled = CType(resources.GetObject("rdCustom.Enabled"), Boolean)
        Me.rdCustom.FlatStyle = CType(resources.GetObject("rdCustom.FlatStyle"), System.Windows.Forms.FlatStyle)
        Me.rdCustom.Font = CType(resources.GetObject("rdCustom.Font"), System.Drawing.Font)
        Me.rdCustom.ForeColor = System.Drawing.SystemColors.Highlight
        Me.rdCustom.Image = CType(resources.GetObject("rdCustom.Image"), System.Drawing.Image)
        Me.rdCustom.ImageAlign = CType(resources.GetObject("rdCustom.ImageAlign"), System.Drawing.ContentAlignment)
        Me.rdCustom.ImageIndex = CType(resources.GetObject("rdCustom.ImageIndex"), Integer)
        Me.rdCustom.ImeMode = CType(resources.GetObject("rdCustom.ImeMode"), System.Windows.Forms.ImeMode)
        Me.rdCustom.Location = CType(resources.GetObject("rdCustom.Location"), System.Drawing.Point)
        Me.rdCustom.Name = "rdCustom"
        Me.rdCustom.RightToLeft = CType(resources.GetObject("rdCustom.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.rdCustom.Size = CType(resources.GetObject("rdCustom.Size"), System.Drawing.Size)
        Me.rdCustom.TabIndex = CType(resources.GetObject("rdCustom.TabIndex"), Integer)
        Me.rdCustom.Text = resources.GetString("rdCustom.Text")
        Me.rdCustom.TextAlign = CType(resources.GetObject("rdCustom.TextAlign"), System.Drawing.ContentAlignment)
        Me.rdCustom.Visible = CType(resources.GetObject("rdCustom.Visible"), Boolean)
        '
        'rdHigh
        '
        Me.rdHigh.AccessibleDescription = resources.GetString("rdHigh.AccessibleDescription")
        Me.rdHigh.AccessibleName = resources.GetString("rdHigh.AccessibleName")
        Me.rdHigh.Anchor = CType(resources.GetObject("rdHigh.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.rdHigh.Appearance = CType(resources.GetObject("rdHigh.Appearance"), System.Windows.Forms.Appearance)
        Me.rdHigh.BackColor = System.Drawing.Color.White
        Me.rdHigh.BackgroundImage = CType(resources.GetObject("rdHigh.BackgroundImage"), System.Drawing.Image)
        Me.rdHigh.CheckAlign = CType(resources.GetObject("rdHigh.CheckAlign"), System.Drawing.ContentAlignment)
        Me.rdHigh.Dock = CType(resources.GetObject("rdHigh.Dock"), System.Windows.Forms.DockStyle)
        Me.rdHigh.Enabled = CType(resources.GetObject("rdHigh.Enabled"), Boolean)
        Me.rdHigh.FlatStyle = CType(resources.GetObject("rdHigh.FlatStyle"), System.Windows.Forms.FlatStyle)
        Me.rdHigh.Font = CType(resources.GetObject("rdHigh.Font"), System.Drawing.Font)
        Me.rdHigh.ForeColor = System.Drawing.SystemColors.Highlight
        Me.rdHigh.Image = CType(resources.GetObject("rdHigh.Image"), System.Drawing.Image)
        Me.rdHigh.ImageAlign = CType(resources.GetObject("rdHigh.ImageAlign"), System.Drawing.ContentAlignment)
        Me.rdHigh.ImageIndex = CType(resources.GetObject("rdHigh.ImageIndex"), Integer)
        Me.rdHigh.ImeMode = CType(resources.GetObject("rdHigh.ImeMode"), System.Windows.Forms.ImeMode)
        Me.rdHigh.Location = CType(resources.GetObject("rdHigh.Location"), System.Drawing.Point)
        Me.rdHigh.Name = "rdHigh"
        Me.rdHigh.RightToLeft = CType(resources.GetObject("rdHigh.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.rdHigh.Size = CType(resources.GetObject("rdHigh.Size"), System.Drawing.Size)
        Me.rdHigh.TabIndex = CType(resources.GetObject("rdHigh.TabIndex"), Integer)
        Me.rdHigh.Text = resources.GetString("rdHigh.Text")
        Me.rdHigh.TextAlign = CType(resources.GetObject("rdHigh.TextAlign"), System.Drawing.ContentAlignment)
        Me.rdHigh.Visible = CType(resources.GetObject("rdHigh.Visible"), Boolean)
        '
        'rdMedium
        '
        Me.rdMedium.AccessibleDescription = resources.GetString("rdMedium.AccessibleDescription")
        Me.rdMedium.AccessibleName = resources.GetString("rdMedium.AccessibleName")
        Me.rdMedium.Anchor = CType(resources.GetObject("rdMedium.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.rdMedium.Appearance = CType(resources.GetObject("rdMedium.Appearance"), System.Windows.Forms.Appearance)
        Me.rdMedium.BackColor = System.Drawing.Color.White
        Me.rdMedium.BackgroundImage = CType(resources.GetObject("rdMedium.BackgroundImage"), System.Drawing.Image)
        Me.rdMedium.CheckAlign = CType(resources.GetObject("rdMedium.CheckAlign"), System.Drawing.ContentAlignment)
        Me.rdMedium.Dock = CType(resources.GetObject("rdMedium.Dock"), System.Windows.Forms.DockStyle)
        Me.rdMedium.Enabled = CType(resources.GetObject("rdMedium.Enabled"), Boolean)
        Me.rdMedium.FlatStyle = CType(resources.GetObject("rdMedium.FlatStyle"), System.Windows.Forms.FlatStyle)
        Me.rdMedium.Font = CType(resources.GetObject("rdMedium.Font"), System.Drawing.Font)
        Me.rdMedium.ForeColor = System.Drawing.SystemColors.Highlight
        Me.rdMedium.Image = CType(resources.GetObject("rdMedium.Image"), System.Drawing.Image)
        Me.rdMedium.ImageAlign = CType(resources.GetObject("rdMedium.ImageAlign"), System.Drawing.ContentAlignment)
        Me.rdMedium.ImageIndex = CType(resources.GetObject("rdMedium.ImageIndex"), Integer)
        Me.rdMedium.ImeMode = CType(resources.GetObject("rdMedium.ImeMode"), System.Windows.Forms.ImeMode)
        Me.rdMedium.Location = CType(resources.GetObject("rdMedium.Location"), System.Drawing.Point)
        Me.rdMedium.Name = "rdMedium"
        Me.rdMedium.RightToLeft = CType(resources.GetObject("rdMedium.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.rdMedium.Size = CType(resources.GetObject("rdMedium.Size"), System.Drawing.Size)
        Me.rdMedium.TabIndex = CType(resources.GetObject("rdMedium.TabIndex"), Integer)
        Me.rdMedium.Text = resources.GetString("rdMedium.Text")
        Me.rdMedium.TextAlign = CType(resources.GetObject("rdMedium.TextAlign"), System.Drawing.ContentAlignment)
        Me.rdMedium.Visible = CType(resources.GetObject("rdMedium.Visible"), Boolean)
        '
        'rdLow
        '
        Me.rdLow.AccessibleDescription = resources.GetString("rdLow.AccessibleDescription")
        Me.rdLow.AccessibleName = resources.GetString("rdLow.AccessibleName")
        Me.rdLow.Anchor = CType(resources.GetObject("rdLow.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.rdLow.Appearance = CType(resources.GetObject("rdLow.Appearance"), System.Windows.Forms.Appearance)
        Me.rdLow.BackColor = System.Drawing.Color.White
        Me.rdLow.BackgroundImage = CType(resources.GetObject("rdLow.BackgroundImage"), System.Drawing.Image)
        Me.rdLow.CheckAlign = CType(resources.GetObject("rdLow.CheckAlign"), System.Drawing.ContentAlignment)
        Me.rdLow.Dock = CType(resources.GetObject("rdLow.Dock"), System.Windows.Forms.DockStyle)
        Me.rdLow.Enabled = CType(resources.GetObject("rdLow.Enabled"), Boolean)
        Me.rdLow.FlatStyle = CType(resources.GetObject("rdLow.FlatStyle"), System.Windows.Forms.FlatStyle)
        Me.rdLow.Font = CType(resources.GetObject("rdLow.Font"), System.Drawing.Font)
        Me.rdLow.ForeColor = System.Drawing.SystemColors.Highlight
        Me.rdLow.Image = CType(resources.GetObject("rdLow.Image"), System.Drawing.Image)
        Me.rdLow.ImageAlign = CType(resources.GetObject("rdLow.ImageAlign"), System.Drawing.ContentAlignment)
        Me.rdLow.ImageIndex = CType(resources.GetObject("rdLow.ImageIndex"), Integer)
        Me.rdLow.ImeMode = CType(resources.GetObject("rdLow.ImeMode"), System.Windows.Forms.ImeMode)
        Me.rdLow.Location = CType(resources.GetObject("rdLow.Location"), System.Drawing.Point)
        Me.rdLow.Name = "rdLow"
        Me.rdLow.RightToLeft = CType(resources.GetObject("rdLow.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.rdLow.Size = CType(resources.GetObject("rdLow.Size"), System.Drawing.Size)
        Me.rdLow.TabIndex = CType(resources.GetObject("rdLow.TabIndex"), Integer)
        Me.rdLow.Text = resources.GetString("rdLow.Text")
        Me.rdLow.TextAlign = CType(resources.GetObject("rdLow.TextAlign"), System.Drawing.ContentAlignment)
        Me.rdLow.Visible = CType(resources.GetObject("rdLow.Visible"), Boolean)
        '
        'chkToolBarStatusVisible
        '
        Me.chkToolBarStatusVisible.AccessibleDescription = resources.GetString("chkToolBarStatusVisible.AccessibleDescription")
        Me.chkToolBarStatusVisible.AccessibleName = resources.GetString("chkToolBarStatusVisible.AccessibleName")
        Me.chkToolBarStatusVisible.Anchor = CType(resources.GetObject("chkToolBarStatusVisible.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.chkToolBarStatusVisible.Appearance = CType(resources.GetObject("chkToolBarStatusVisible.Appearance"), System.Windows.Forms.Appearance)
        Me.chkToolBarStatusVisible.BackColor = System.Drawing.Color.White
        Me.chkToolBarStatusVisible.BackgroundImage = CType(resources.GetObject("chkToolBarStatusVisible.BackgroundImage"), System.Drawing.Image)
        Me.chkToolBarStatusVisible.CheckAlign = CType(resources.GetObject("chkToolBarStatusVisible.CheckAlign"), System.Drawing.ContentAlignment)
        Me.chkToolBarStatusVisible.Dock = CType(resources.GetObject("chkToolBarStatusVisible.Dock"), System.Windows.Forms.DockStyle)
        Me.chkToolBarStatusVisible.Enabled = CType(resources.GetObject("chkToolBarStatusVisible.Enabled"), Boolean)
        Me.chkToolBarStatusVisible.FlatStyle = CType(resources.GetObject("chkToolBarStatusVisible.FlatStyle"), System.Windows.Forms.FlatStyle)
        Me.chkToolBarStatusVisible.Font = CType(resources.GetObject("chkToolBarStatusVisible.Font"), System.Drawing.Font)
        Me.chkToolBarStatusVisible.ForeColor = System.Drawing.SystemColors.Highlight
        Me.chkToolBarStatusVisible.Image = CType(resources.GetObject("chkToolBarStatusVisible.Image"), System.Drawing.Image)
        Me.chkToolBarStatusVisible.ImageAlign = CType(resources.GetObject("chkToolBarStatusVisible.ImageAlign"), System.Drawing.ContentAlignment)
        Me.chkToolBarStatusVisible.ImageIndex = CType(resources.GetObject("chkToolBarStatusVisible.ImageIndex"), Integer)
        Me.chkToolBarStatusVisible.ImeMode = CType(resources.GetObject("chkToolBarStatusVisible.ImeMode"), System.Windows.Forms.ImeMode)
        Me.chkToolBarStatusVisible.Location = CType(resources.GetObject("chkToolBarStatusVisible.Location"), System.Drawing.Point)
        Me.chkToolBarStatusVisible.Name = "chkToolBarStatusVisible"
        Me.chkToolBarStatusVisible.RightToLeft = CType(resources.GetObject("chkToolBarStatusVisible.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.chkToolBarStatusVisible.Size = CType(resources.GetObject("chkToolBarStatusVisible.Size"), System.Drawing.Size)
        Me.chkToolBarStatusVisible.TabIndex = CType(resources.GetObject("chkToolBarStatusVisible.TabIndex"), Integer)
        Me.chkToolBarStatusVisible.Text = resources.GetString("chkToolBarStatusVisible.Text")
        Me.chkToolBarStatusVisible.TextAlign = CType(resources.GetObject("chkToolBarStatusVisible.TextAlign"), System.Drawing.ContentAlignment)
        Me.chkToolBarStatusVisible.Visible = CType(resources.GetObject("chkToolBarStatusVisible.Visible"), Boolean)
        '
        'chkToolBarVisible
        '
        Me.chkToolBarVisible.AccessibleDescription = resources.GetString("chkToolBarVisible.AccessibleDescription")
        Me.chkToolBarVisible.AccessibleName = resources.GetString("chkToolBarVisible.AccessibleName")
        Me.chkToolBarVisible.Anchor = CType(resources.GetObject("chkToolBarVisible.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.chkToolBarVisible.Appearance = CType(resources.GetObject("chkToolBarVisible.Appearance"), System.Windows.Forms.Appearance)
        Me.chkToolBarVisible.BackColor = System.Drawing.Color.White
        Me.chkToolBarVisible.BackgroundImage = CType(resources.GetObject("chkToolBarVisible.BackgroundImage"), System.Drawing.Image)
        Me.chkToolBarVisible.CheckAlign = CType(resources.GetObject("chkToolBarVisible.CheckAlign"), System.Drawing.ContentAlignment)
        Me.chkToolBarVisible.Dock = CType(resources.GetObject("chkToolBarVisible.Dock"), System.Windows.Forms.DockStyle)
        Me.chkToolBarVisible.Enabled = CType(resources.GetObject("chkToolBarVisible.Enabled"), Boolean)
        Me.chkToolBarVisible.FlatStyle = CType(resources.GetObject("chkToolBarVisible.FlatStyle"), System.Windows.Forms.FlatStyle)
        Me.chkToolBarVisible.Font = CType(resources.GetObject("chkToolBarVisible.Font"), System.Drawing.Font)
        Me.chkToolBarVisible.ForeColor = System.Drawing.SystemColors.Highlight
        Me.chkToolBarVisible.Image = CType(resources.GetObject("chkToolBarVisible.Image"), System.Drawing.Image)
        Me.chkToolBarVisible.ImageAlign = CType(resources.GetObject("chkToolBarVisible.ImageAlign"), System.Drawing.ContentAlignment)
        Me.chkToolBarVisible.ImageIndex = CType(resources.GetObject("chkToolBarVisible.ImageIndex"), Integer)
        Me.chkToolBarVisible.ImeMode = CType(resources.GetObject("chkToolBarVisible.ImeMode"), System.Windows.Forms.ImeMode)
        Me.chkToolBarVisible.Location = CType(resources.GetObject("chkToolBarVisible.Location"), System.Drawing.Point)
        Me.chkToolBarVisible.Name = "chkToolBarVisible"
        Me.chkToolBarVisible.RightToLeft = CType(resources.GetObject("chkToolBarVisible.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.chkToolBarVisible.Size = CType(resources.GetObject("chkToolBarVisible.Size"), System.Drawing.Size)
        Me.chkToolBarVisible.TabIndex = CType(resources.GetObject("chkToolBarVisible.TabIndex"), Integer)
        Me.chkToolBarVisible.Text = resources.GetString("chkToolBarVisible.Text")
        Me.chkToolBarVisible.TextAlign = CType(resources.GetObject("chkToolBarVisible.TextAlign"), System.Drawing.ContentAlignment)
        Me.chkToolBarVisible.Visible = CType(resources.GetObject("chkToolBarVisible.Visible"), Boolean)
        '
        'lblExample
        '
        Me.lblExample.AccessibleDescription = resources.GetString("lblExample.AccessibleDescription")
        Me.lblExample.AccessibleName = resources.GetString("lblExample.AccessibleName")
        Me.lblExample.Anchor = CType(resources.GetObject("lblExample.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.lblExample.AutoSize = CType(resources.GetObject("lblExample.AutoSize"), Boolean)
        Me.lblExample.BackColor = System.Drawing.Color.White
        Me.lblExample.Dock = CType(resources.GetObject("lblExample.Dock"), System.Windows.Forms.DockStyle)
        Me.lblExample.Enabled = CType(resources.GetObject("lblExample.Enabled"), Boolean)
        Me.lblExample.Font = CType(resources.GetObject("lblExample.Font"), System.Drawing.Font)
        Me.lblExample.ForeColor = System.Drawing.Color.DarkGreen
        Me.lblExample.Image = CType(resources.GetObject("lblExample.Image"), System.Drawing.Image)
        Me.lblExample.ImageAlign = CType(resources.GetObject("lblExample.ImageAlign"), System.Drawing.ContentAlignment)
        Me.lblExample.ImageIndex = CType(resources.GetObject("lblExample.ImageIndex"), Integer)
        Me.lblExample.ImeMode = CType(resources.GetObject("lblExample.ImeMode"), System.Windows.Forms.ImeMode)
        Me.lblExample.Location = CType(resources.GetObject("lblExample.Location"), System.Drawing.Point)
        Me.lblExample.Name = "lblExample"
        Me.lblExample.RightToLeft = CType(resources.GetObject("lblExample.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.lblExample.Size = CType(resources.GetObject("lblExample.Size"), System.Drawing.Size)
        Me.lblExample.TabIndex = CType(resources.GetObject("lblExample.TabIndex"), Integer)
        Me.lblExample.Text = resources.GetString("lblExample.Text")
        Me.lblExample.TextAlign = CType(resources.GetObject("lblExample.TextAlign"), System.Drawing.ContentAlignment)
        Me.lblExample.Visible = CType(resources.GetObject("lblExample.Visible"), Boolean)
        '
        'Label5
        '
        Me.Label5.AccessibleDescription = resources.GetString("Label5.AccessibleDescription")
        Me.Label5.AccessibleName = resources.GetString("Label5.AccessibleName")
        Me.Label5.Anchor = CType(resources.GetObject("Label5.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.Label5.AutoSize = CType(resources.GetObject("Label5.AutoSize"), Boolean)
        Me.Label5.BackColor = System.Drawing.Color.White
        Me.Label5.Dock = CType(resources.GetObject("Label5.Dock"), System.Windows.Forms.DockStyle)
        Me.Label5.Enabled = CType(resources.GetObject("Label5.Enabled"), Boolean)
        Me.Label5.Font = CType(resources.GetObject("Label5.Font"), System.Drawing.Font)
        Me.Label5.Image = CType(resources.GetObject("Label5.Image"), System.Drawing.Image)
        Me.Label5.ImageAlign = CType(resources.GetObject("Label5.ImageAlign"), System.Drawing.ContentAlignment)
        Me.Label5.ImageIndex = CType(resources.GetObject("Label5.ImageIndex"), Integer)
        Me.Label5.ImeMode = CType(resources.GetObject("Label5.ImeMode"), System.Windows.Forms.ImeMode)
        Me.Label5.Location = CType(resources.GetObject("Label5.Location"), System.Drawing.Point)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = CType(resources.GetObject("Label5.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.Label5.Size = CType(resources.GetObject("Label5.Size"), System.Drawing.Size)
        Me.Label5.TabIndex = CType(resources.GetObject("Label5.TabIndex"), Integer)
        Me.Label5.Text = resources.GetString("Label5.Text")
        Me.Label5.TextAlign = CType(resources.GetObject("Label5.TextAlign"), System.Drawing.ContentAlignment)
        Me.Label5.Visible = CType(resources.GetObject("Label5.Visible"), Boolean)
        '
        'Label4
        '
        Me.Label4.AccessibleDescription = resources.GetString("Label4.AccessibleDescription")
        Me.Label4.AccessibleName = resources.GetString("Label4.AccessibleName")
        Me.Label4.Anchor = CType(resources.GetObject("Label4.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.Label4.AutoSize = CType(resources.GetObject("Label4.AutoSize"), Boolean)
        Me.Label4.BackColor = System.Drawing.Color.White
        Me.Label4.Dock = CType(resources.GetObject("Label4.Dock"), System.Windows.Forms.DockStyle)
        Me.Label4.Enabled = CType(resources.GetObject("Label4.Enabled"), Boolean)
        Me.Label4.Font = CType(resources.GetObject("Label4.Font"), System.Drawing.Font)
        Me.Label4.ForeColor = System.Drawing.SystemColors.Highlight
        Me.Label4.Image = CType(resources.GetObject("Label4.Image"), System.Drawing.Image)
        Me.Label4.ImageAlign = CType(resources.GetObject("Label4.ImageAlign"), System.Drawing.ContentAlignment)
        Me.Label4.ImageIndex = CType(resources.GetObject("Label4.ImageIndex"), Integer)
        Me.Label4.ImeMode = CType(resources.GetObject("Label4.ImeMode"), System.Windows.Forms.ImeMode)
        Me.Label4.Location = CType(resources.GetObject("Label4.Location"), System.Drawing.Point)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = CType(resources.GetObject("Label4.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.Label4.Size = CType(resources.GetObject("Label4.Size"), System.Drawing.Size)
        Me.Label4.TabIndex = CType(resources.GetObject("Label4.TabIndex"), Integer)
        Me.Label4.Text = resources.GetString("Label4.Text")
        Me.Label4.TextAlign = CType(resources.GetObject("Label4.TextAlign"), System.Drawing.ContentAlignment)
        Me.Label4.Visible = CType(resources.GetObject("Label4.Visible"), Boolean)
        '
        'Label3
        '
        Me.Label3.AccessibleDescription = resources.GetString("Label3.AccessibleDescription")
        Me.Label3.AccessibleName = resources.GetString("Label3.AccessibleName")
        Me.Label3.Anchor = CType(resources.GetObject("Label3.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.Label3.AutoSize = CType(resources.GetObject("Label3.AutoSize"), Boolean)
        Me.Label3.BackColor = System.Drawing.Color.White
        Me.Label3.Dock = CType(resources.GetObject("Label3.Dock"), System.Windows.Forms.DockStyle)
        Me.Label3.Enabled = CType(resources.GetObject("Label3.Enabled"), Boolean)
        Me.Label3.Font = CType(resources.GetObject("Label3.Font"), System.Drawing.Font)
        Me.Label3.Image = CType(resources.GetObject("Label3.Image"), System.Drawing.Image)
        Me.Label3.ImageAlign = CType(resources.GetObject("Label3.ImageAlign"), System.Drawing.ContentAlignment)
        Me.Label3.ImageIndex = CType(resources.GetObject("Label3.ImageIndex"), Integer)
        Me.Label3.ImeMode = CType(resources.GetObject("Label3.ImeMode"), System.Windows.Forms.ImeMode)
        Me.Label3.Location = CType(resources.GetObject("Label3.Location"), System.Drawing.Point)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = CType(resources.GetObject("Label3.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.Label3.Size = CType(resources.GetObject("Label3.Size"), System.Drawing.Size)
        Me.Label3.TabIndex = CType(resources.GetObject("Label3.TabIndex"), Integer)
        Me.Label3.Text = resources.GetString("Label3.Text")
        Me.Label3.TextAlign = CType(resources.GetObject("Label3.TextAlign"), System.Drawing.ContentAlignment)
        Me.Label3.Visible = CType(resources.GetObject("Label3.Visible"), Boolean)
        '
        'Label2
        '
        Me.Label2.AccessibleDescription = resources.GetString("Label2.AccessibleDescription")
        Me.Label2.AccessibleName = resources.GetString("Label2.AccessibleName")
        Me.Label2.Anchor = CType(resources.GetObject("Label2.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.Label2.AutoSize = CType(resources.GetObject("Label2.AutoSize"), Boolean)
        Me.Label2.BackColor = System.Drawing.Color.White
        Me.Label2.Dock = CType(resources.GetObject("Label2.Dock"), System.Windows.Forms.DockStyle)
        Me.Label2.Enabled = CType(resources.GetObject("Label2.Enabled"), Boolean)
        Me.Label2.Font = CType(resources.GetObject("Label2.Font"), System.Drawing.Font)
        Me.Label2.ForeColor = System.Drawing.SystemColors.Highlight
        Me.Label2.Image = CType(resources.GetObject("Label2.Image"), System.Drawing.Image)
        Me.Label2.ImageAlign = CType(resources.GetObject("Label2.ImageAlign"), System.Drawing.ContentAlignment)
        Me.Label2.ImageIndex = CType(resources.GetObject("Label2.ImageIndex"), Integer)
        Me.Label2.ImeMode = CType(resources.GetObject("Label2.ImeMode"), System.Windows.Forms.ImeMode)
        Me.Label2.Location = CType(resources.GetObject("Label2.Location"), System.Drawing.Point)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = CType(resources.GetObject("Label2.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.Label2.Size = CType(resources.GetObject("Label2.Size"), System.Drawing.Size)
        Me.Label2.TabIndex = CType(resources.GetObject("Label2.TabIndex"), Integer)
        Me.Label2.Text = resources.GetString("Label2.Text")
        Me.Label2.TextAlign = CType(resources.GetObject("Label2.TextAlign"), System.Drawing.ContentAlignment)
        Me.Label2.Visible = CType(resources.GetObject("Label2.Visible"), Boolean)
        '
        'Label1
        '
        Me.Label1.AccessibleDescription = resources.GetString("Label1.AccessibleDescription")
        Me.Label1.AccessibleName = resources.GetString("Label1.AccessibleName")
        Me.Label1.Anchor = CType(resources.GetObject("Label1.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.Label1.AutoSize = CType(resources.GetObject("Label1.AutoSize"), Boolean)
        Me.Label1.BackColor = System.Drawing.Color.White
        Me.Label1.Dock = CType(resources.GetObject("Label1.Dock"), System.Windows.Forms.DockStyle)
        Me.Label1.Enabled = CType(resources.GetObject("Label1.Enabled"), Boolean)
        Me.Label1.Font = CType(resources.GetObject("Label1.Font"), System.Drawing.Font)
        Me.Label1.ForeColor = System.Drawing.SystemColors.Highlight
        Me.Label1.Image = CType(resources.GetObject("Label1.Image"), System.Drawing.Image)
        Me.Label1.ImageAlign = CType(resources.GetObject("Label1.ImageAlign"), System.Drawing.ContentAlignment)
        Me.Label1.ImageIndex = CType(resources.GetObject("Label1.ImageIndex"), Integer)
        Me.Label1.ImeMode = CType(resources.GetObject("Label1.ImeMode"), System.Windows.Forms.ImeMode)
        Me.Label1.Location = CType(resources.GetObject("Label1.Location"), System.Drawing.Point)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = CType(resources.GetObject("Label1.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.Label1.Size = CType(resources.GetObject("Label1.Size"), System.Drawing.Size)
        Me.Label1.TabIndex = CType(resources.GetObject("Label1.TabIndex"), Integer)
        Me.Label1.Text = resources.GetString("Label1.Text")
        Me.Label1.TextAlign = CType(resources.GetObject("Label1.TextAlign"), System.Drawing.ContentAlignment)
        Me.Label1.Visible = CType(resources.GetObject("Label1.Visible"), Boolean)
        '
        'PictureBox6
        '
        Me.PictureBox6.AccessibleDescription = resources.GetString("PictureBox6.AccessibleDescription")
        Me.PictureBox6.AccessibleName = resources.GetString("PictureBox6.AccessibleName")
        Me.PictureBox6.Anchor = CType(resources.GetObject("PictureBox6.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.PictureBox6.BackColor = System.Drawing.Color.White
        Me.PictureBox6.BackgroundImage = CType(resources.GetObject("PictureBox6.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox6.Dock = CType(resources.GetObject("PictureBox6.Dock"), System.Windows.Forms.DockStyle)
        Me.PictureBox6.Enabled = CType(resources.GetObject("PictureBox6.Enabled"), Boolean)
        Me.PictureBox6.Font = CType(resources.GetObject("PictureBox6.Font"), System.Drawing.Font)
        Me.PictureBox6.Image = CType(resources.GetObject("PictureBox6.Image"), System.Drawing.Image)
        Me.PictureBox6.ImeMode = CType(resources.GetObject("PictureBox6.ImeMode"), System.Windows.Forms.ImeMode)
        Me.PictureBox6.Location = CType(resources.GetObject("PictureBox6.Location"), System.Drawing.Point)
        Me.PictureBox6.Name = "PictureBox6"
        Me.PictureBox6.RightToLeft = CType(resources.GetObject("PictureBox6.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.PictureBox6.Size = CType(resources.GetObject("PictureBox6.Size"), System.Drawing.Size)
        Me.PictureBox6.SizeMode = CType(resources.GetObject("PictureBox6.SizeMode"), System.Windows.Forms.PictureBoxSizeMode)
        Me.PictureBox6.TabIndex = CType(resources.GetObject("PictureBox6.TabIndex"), Integer)
        Me.PictureBox6.TabStop = False
        Me.PictureBox6.Text = resources.GetString("PictureBox6.Text")
        Me.PictureBox6.Visible = CType(resources.GetObject("PictureBox6.Visible"), Boolean)
        '
        'PictureBox5
        '
        Me.PictureBox5.AccessibleDescription = resources.GetString("PictureBox5.AccessibleDescription")
        Me.PictureBox5.AccessibleName = resources.GetString("PictureBox5.AccessibleName")
        Me.PictureBox5.Anchor = CType(resources.GetObject("PictureBox5.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.PictureBox5.BackColor = System.Drawing.Color.White
        Me.PictureBox5.BackgroundImage = CType(resources.GetObject("PictureBox5.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox5.Dock = CType(resources.GetObject("PictureBox5.Dock"), System.Windows.Forms.DockStyle)
        Me.PictureBox5.Enabled = CType(resources.GetObject("PictureBox5.Enabled"), Boolean)
        Me.PictureBox5.Font = CType(resources.GetObject("PictureBox5.Font"), System.Drawing.Font)
        Me.PictureBox5.Image = CType(resources.GetObject("PictureBox5.Image"), System.Drawing.Image)
        Me.PictureBox5.ImeMode = CType(resources.GetObject("PictureBox5.ImeMode"), System.Windows.Forms.ImeMode)
        Me.PictureBox5.Location = CType(resources.GetObject("PictureBox5.Location"), System.Drawing.Point)
        Me.PictureBox5.Name = "PictureBox5"
        Me.PictureBox5.RightToLeft = CType(resources.GetObject("PictureBox5.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.PictureBox5.Size = CType(resources.GetObject("PictureBox5.Size"), System.Drawing.Size)
        Me.PictureBox5.SizeMode = CType(resources.GetObject("PictureBox5.SizeMode"), System.Windows.Forms.PictureBoxSizeMode)
        Me.PictureBox5.TabIndex = CType(resources.GetObject("PictureBox5.TabIndex"), Integer)
        Me.PictureBox5.TabStop = False
        Me.PictureBox5.Text = resources.GetString("PictureBox5.Text")
        Me.PictureBox5.Visible = CType(resources.GetObject("PictureBox5.Visible"), Boolean)
        '
        'PictureBox4
        '
        Me.PictureBox4.AccessibleDescription = resources.GetString("PictureBox4.AccessibleDescription")
        Me.PictureBox4.AccessibleName = resources.GetString("PictureBox4.AccessibleName")
        Me.PictureBox4.Anchor = CType(resources.GetObject("PictureBox4.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.PictureBox4.BackColor = System.Drawing.Color.White
        Me.PictureBox4.BackgroundImage = CType(resources.GetObject("PictureBox4.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox4.Dock = CType(resources.GetObject("PictureBox4.Dock"), System.Windows.Forms.DockStyle)
        Me.PictureBox4.Enabled = CType(resources.GetObject("PictureBox4.Enabled"), Boolean)
        Me.PictureBox4.Font = CType(resources.GetObject("PictureBox4.Font"), System.Drawing.Font)
        Me.PictureBox4.Image = CType(resources.GetObject("PictureBox4.Image"), System.Drawing.Image)
        Me.PictureBox4.ImeMode = CType(resources.GetObject("PictureBox4.ImeMode"), System.Windows.Forms.ImeMode)
        Me.PictureBox4.Location = CType(resources.GetObject("PictureBox4.Location"), System.Drawing.Point)
        Me.PictureBox4.Name = "PictureBox4"
        Me.PictureBox4.RightToLeft = CType(resources.GetObject("PictureBox4.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.PictureBox4.Size = CType(resources.GetObject("PictureBox4.Size"), System.Drawing.Size)
        Me.PictureBox4.SizeMode = CType(resources.GetObject("PictureBox4.SizeMode"), System.Windows.Forms.PictureBoxSizeMode)
        Me.PictureBox4.TabIndex = CType(resources.GetObject("PictureBox4.TabIndex"), Integer)
        Me.PictureBox4.TabStop = False
        Me.PictureBox4.Text = resources.GetString("PictureBox4.Text")
        Me.PictureBox4.Visible = CType(resources.GetObject("PictureBox4.Visible"), Boolean)
        '
        'PictureBox3
        '
        Me.PictureBox3.AccessibleDescription = resources.GetString("PictureBox3.AccessibleDescription")
        Me.PictureBox3.AccessibleName = resources.GetString("PictureBox3.AccessibleName")
        Me.PictureBox3.Anchor = CType(resources.GetObject("PictureBox3.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.PictureBox3.BackColor = System.Drawing.Color.White
        Me.PictureBox3.BackgroundImage = CType(resources.GetObject("PictureBox3.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox3.Dock = CType(resources.GetObject("PictureBox3.Dock"), System.Windows.Forms.DockStyle)
        Me.PictureBox3.Enabled = CType(resources.GetObject("PictureBox3.Enabled"), Boolean)
        Me.PictureBox3.Font = CType(resources.GetObject("PictureBox3.Font"), System.Drawing.Font)
        Me.PictureBox3.Image = CType(resources.GetObject("PictureBox3.Image"), System.Drawing.Image)
        Me.PictureBox3.ImeMode = CType(resources.GetObject("PictureBox3.ImeMode"), System.Windows.Forms.ImeMode)
        Me.PictureBox3.Location = CType(resources.GetObject("PictureBox3.Location"), System.Drawing.Point)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.RightToLeft = CType(resources.GetObject("PictureBox3.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.PictureBox3.Size = CType(resources.GetObject("PictureBox3.Size"), System.Drawing.Size)
        Me.PictureBox3.SizeMode = CType(resources.GetObject("PictureBox3.SizeMode"), System.Windows.Forms.PictureBoxSizeMode)
        Me.PictureBox3.TabIndex = CType(resources.GetObject("PictureBox3.TabIndex"), Integer)
        Me.PictureBox3.TabStop = False
        Me.PictureBox3.Text = resources.GetString("PictureBox3.Text")
        Me.PictureBox3.Visible = CType(resources.GetObject("PictureBox3.Visible"), Boolean)
        '
        'PictureBox2
        '
        Me.PictureBox2.AccessibleDescription = resources.GetString("PictureBox2.AccessibleDescription")
        Me.PictureBox2.AccessibleName = resources.GetString("PictureBox2.AccessibleName")
        Me.PictureBox2.Anchor = CType(resources.GetObject("PictureBox2.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.PictureBox2.BackColor = System.Drawing.Color.White
        Me.PictureBox2.BackgroundImage = CType(resources.GetObject("PictureBox2.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox2.Dock = CType(resources.GetObject("PictureBox2.Dock"), System.Windows.Forms.DockStyle)
        Me.PictureBox2.Enabled = CType(resources.GetObject("PictureBox2.Enabled"), Boolean)
        Me.PictureBox2.Font = CType(resources.GetObject("PictureBox2.Font"), System.Drawing.Font)
        Me.PictureBox2.Image = CType(resources.GetObject("PictureBox2.Image"), System.Drawing.Image)
        Me.PictureBox2.ImeMode = CType(resources.GetObject("PictureBox2.ImeMode"), System.Windows.Forms.ImeMode)
        Me.PictureBox2.Location = CType(resources.GetObject("PictureBox2.Location"), System.Drawing.Point)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.RightToLeft = CType(resources.GetObject("PictureBox2.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.PictureBox2.Size = CType(resources.GetObject("PictureBox2.Size"), System.Drawing.Size)
        Me.PictureBox2.SizeMode = CType(resources.GetObject("PictureBox2.SizeMode"), System.Windows.Forms.PictureBoxSizeMode)
        Me.PictureBox2.TabIndex = CType(resources.GetObject("PictureBox2.TabIndex"), Integer)
        Me.PictureBox2.TabStop = False
        Me.PictureBox2.Text = resources.GetString("PictureBox2.Text")
        Me.PictureBox2.Visible = CType(resources.GetObject("PictureBox2.Visible"), Boolean)
        '
        'pic1
        '
        Me.pic1.AccessibleDescription = resources.GetString("pic1.AccessibleDescription")
        Me.pic1.AccessibleName = resources.GetString("pic1.AccessibleName")
        Me.pic1.Anchor = CType(resources.GetObject("pic1.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.pic1.BackColor = System.Drawing.Color.White
        Me.pic1.BackgroundImage = CType(resources.GetObject("pic1.BackgroundImage"), System.Drawing.Image)
        Me.pic1.Dock = CType(resources.GetObject("pic1.Dock"), System.Windows.Forms.DockStyle)
        Me.pic1.Enabled = CType(resources.GetObject("pic1.Enabled"), Boolean)
        Me.pic1.Font = CType(resources.GetObject("pic1.Font"), System.Drawing.Font)
        Me.pic1.Image = CType(resources.GetObject("pic1.Image"), System.Drawing.Image)
        Me.pic1.ImeMode = CType(resources.GetObject("pic1.ImeMode"), System.Windows.Forms.ImeMode)
        Me.pic1.Location = CType(resources.GetObject("pic1.Location"), System.Drawing.Point)
        Me.pic1.Name = "pic1"
        Me.pic1.RightToLeft = CType(resources.GetObject("pic1.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.pic1.Size = CType(resources.GetObject("pic1.Size"), System.Drawing.Size)
        Me.pic1.SizeMode = CType(resources.GetObject("pic1.SizeMode"), System.Windows.Forms.PictureBoxSizeMode)
        Me.pic1.TabIndex = CType(resources.GetObject("pic1.TabIndex"), Integer)
        Me.pic1.TabStop = False
        Me.pic1.Text = resources.GetString("pic1.Text")
        Me.pic1.Visible = CType(resources.GetObject("pic1.Visible"), Boolean)
        '
        'picGeneral
        '
        Me.picGeneral.AccessibleDescription = resources.GetString("picGeneral.AccessibleDescription")
        Me.picGeneral.AccessibleName = resources.GetString("picGeneral.AccessibleName")
        Me.picGeneral.Anchor = CType(resources.GetObject("picGeneral.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.picGeneral.BackColor = System.Drawing.Color.White
        Me.picGeneral.BackgroundImage = CType(resources.GetObject("picGeneral.BackgroundImage"), System.Drawing.Image)
        Me.picGeneral.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.picGeneral.Dock = CType(resources.GetObject("picGeneral.Dock"), System.Windows.Forms.DockStyle)
        Me.picGeneral.Enabled = CType(resources.GetObject("picGeneral.Enabled"), Boolean)
        Me.picGeneral.Font = CType(resources.GetObject("picGeneral.Font"), System.Drawing.Font)
        Me.picGeneral.Image = CType(resources.GetObject("picGeneral.Image"), System.Drawing.Image)
        Me.picGeneral.ImeMode = CType(resources.GetObject("picGeneral.ImeMode"), System.Windows.Forms.ImeMode)
        Me.picGeneral.Location = CType(resources.GetObject("picGeneral.Location"), System.Drawing.Point)
        Me.picGeneral.Name = "picGeneral"
        Me.picGeneral.RightToLeft = CType(resources.GetObject("picGeneral.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.picGeneral.Size = CType(resources.GetObject("picGeneral.Size"), System.Drawing.Size)
        Me.picGeneral.SizeMode = CType(resources.GetObject("picGeneral.SizeMode"), System.Windows.Forms.PictureBoxSizeMode)
        Me.picGeneral.TabIndex = CType(resources.GetObject("picGeneral.TabIndex"), Integer)
        Me.picGeneral.TabStop = False
        Me.picGeneral.Text = resources.GetString("picGeneral.Text")
        Me.picGeneral.Visible = CType(resources.GetObject("picGeneral.Visible"), Boolean)
        '
        'TabPage2
        '
        Me.TabPage2.AccessibleDescription = resources.GetString("TabPage2.AccessibleDescription")
        Me.TabPage2.AccessibleName = resources.GetString("TabPage2.AccessibleName")
        Me.TabPage2.Anchor = CType(resources.GetObject("TabPage2.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.TabPage2.AutoScroll = CType(resources.GetObject("TabPage2.AutoScroll"), Boolean)
        Me.TabPage2.AutoScrollMargin = CType(resources.GetObject("TabPage2.AutoScrollMargin"), System.Drawing.Size)
        Me.TabPage2.AutoScrollMinSize = CType(resources.GetObject("TabPage2.AutoScrollMinSize"), System.Drawing.Size)
        Me.TabPage2.BackgroundImage = CType(resources.GetObject("TabPage2.BackgroundImage"), System.Drawing.Image)
        Me.TabPage2.Controls.Add(Me.ListOption1)
        Me.TabPage2.Controls.Add(Me.PictureBox8)
        Me.TabPage2.Controls.Add(Me.TrackBar1)
        Me.TabPage2.Controls.Add(Me.PictureBox7)
        Me.TabPage2.Controls.Add(Me.Label21)
        Me.TabPage2.Controls.Add(Me.Label18)
        Me.TabPage2.Controls.Add(Me.Label17)
        Me.TabPage2.Controls.Add(Me.Label16)
        Me.TabPage2.Controls.Add(Me.Label15)
        Me.TabPage2.Controls.Add(Me.Label14)
        Me.TabPage2.Controls.Add(Me.Label13)
        Me.TabPage2.Controls.Add(Me.Label12)
        Me.TabPage2.Controls.Add(Me.Label11)
        Me.TabPage2.Controls.Add(Me.Label10)
        Me.TabPage2.Controls.Add(Me.Label9)
        Me.TabPage2.Controls.Add(Me.Label8)
        Me.TabPage2.Controls.Add(Me.Label7)
        Me.TabPage2.Controls.Add(Me.PictureBox1)
        Me.TabPage2.Controls.Add(Me.picCustom)
        Me.TabPage2.Controls.Add(Me.Label27)
        Me.TabPage2.Controls.Add(Me.Label28)
        Me.TabPage2.Controls.Add(Me.Label29)
        Me.TabPage2.Dock = CType(resources.GetObject("TabPage2.Dock"), System.Windows.Forms.DockStyle)
        Me.TabPage2.Enabled = CType(resources.GetObject("TabPage2.Enabled"), Boolean)
        Me.TabPage2.Font = CType(resources.GetObject("TabPage2.Font"), System.Drawing.Font)
        Me.TabPage2.ImageIndex = CType(resources.GetObject("TabPage2.ImageIndex"), Integer)
        Me.TabPage2.ImeMode = CType(resources.GetObject("TabPage2.ImeMode"), System.Windows.Forms.ImeMode)
        Me.TabPage2.Location = CType(resources.GetObject("TabPage2.Location"), System.Drawing.Point)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.RightToLeft = CType(resources.GetObject("TabPage2.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.TabPage2.Size = CType(resources.GetObject("TabPage2.Size"), System.Drawing.Size)
        Me.TabPage2.TabIndex = CType(resources.GetObject("TabPage2.TabIndex"), Integer)
        Me.TabPage2.Text = resources.GetString("TabPage2.Text")
        Me.TabPage2.ToolTipText = resources.GetString("TabPage2.ToolTipText")
        Me.TabPage2.Visible = CType(resources.GetObject("TabPage2.Visible"), Boolean)
        '
        'ListOption1
        '
        Me.ListOption1.AccessibleDescription = resources.GetString("ListOption1.AccessibleDescription")
        Me.ListOption1.AccessibleName = resources.GetString("ListOption1.AccessibleName")
        Me.ListOption1.Anchor = CType(resources.GetObject("ListOption1.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.ListOption1.AutoScroll = CType(resources.GetObject("ListOption1.AutoScroll"), Boolean)
        Me.ListOption1.AutoScrollMargin = CType(resources.GetObject("ListOption1.AutoScrollMargin"), System.Drawing.Size)
        Me.ListOption1.AutoScrollMinSize = CType(resources.GetObject("ListOption1.AutoScrollMinSize"), System.Drawing.Size)
        Me.ListOption1.BackgroundImage = CType(resources.GetObject("ListOption1.BackgroundImage"), System.Drawing.Image)
        Me.ListOption1.Dock = CType(resources.GetObject("ListOption1.Dock"), System.Windows.Forms.DockStyle)
        Me.ListOption1.Enabled = CType(resources.GetObject("ListOption1.Enabled"), Boolean)
        Me.ListOption1.Font = CType(resources.GetObject("ListOption1.Font"), System.Drawing.Font)
        Me.ListOption1.ImeMode = CType(resources.GetObject("ListOption1.ImeMode"), System.Windows.Forms.ImeMode)
        Me.ListOption1.Location = CType(resources.GetObject("ListOption1.Location"), System.Drawing.Point)
        Me.ListOption1.Name = "ListOption1"
        Me.ListOption1.RightToLeft = CType(resources.GetObject("ListOption1.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.ListOption1.Size = CType(resources.GetObject("ListOption1.Size"), System.Drawing.Size)
        Me.ListOption1.TabIndex = CType(resources.GetObject("ListOption1.TabIndex"), Integer)
        Me.ListOption1.Visible = CType(resources.GetObject("ListOption1.Visible"), Boolean)
        '
        'PictureBox8
        '
        Me.PictureBox8.AccessibleDescription = resources.GetString("PictureBox8.AccessibleDescription")
        Me.PictureBox8.AccessibleName = resources.GetString("PictureBox8.AccessibleName")
        Me.PictureBox8.Anchor = CType(resources.GetObject("PictureBox8.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.PictureBox8.BackColor = System.Drawing.SystemColors.Control
        Me.PictureBox8.BackgroundImage = CType(resources.GetObject("PictureBox8.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox8.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PictureBox8.Dock = CType(resources.GetObject("PictureBox8.Dock"), System.Windows.Forms.DockStyle)
        Me.PictureBox8.Enabled = CType(resources.GetObject("PictureBox8.Enabled"), Boolean)
        Me.PictureBox8.Font = CType(resources.GetObject("PictureBox8.Font"), System.Drawing.Font)
        Me.PictureBox8.Image = CType(resources.GetObject("PictureBox8.Image"), System.Drawing.Image)
        Me.PictureBox8.ImeMode = CType(resources.GetObject("PictureBox8.ImeMode"), System.Windows.Forms.ImeMode)
        Me.PictureBox8.Location = CType(resources.GetObject("PictureBox8.Location"), System.Drawing.Point)
        Me.PictureBox8.Name = "PictureBox8"
        Me.PictureBox8.RightToLeft = CType(resources.GetObject("PictureBox8.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.PictureBox8.Size = CType(resources.GetObject("PictureBox8.Size"), System.Drawing.Size)
        Me.PictureBox8.SizeMode = CType(resources.GetObject("PictureBox8.SizeMode"), System.Windows.Forms.PictureBoxSizeMode)
        Me.PictureBox8.TabIndex = CType(resources.GetObject("PictureBox8.TabIndex"), Integer)
        Me.PictureBox8.TabStop = False
        Me.PictureBox8.Text = resources.GetString("PictureBox8.Text")
        Me.PictureBox8.Visible = CType(resources.GetObject("PictureBox8.Visible"), Boolean)
        '
        'TrackBar1
        '
        Me.TrackBar1.AccessibleDescription = resources.GetString("TrackBar1.AccessibleDescription")
        Me.TrackBar1.AccessibleName = resources.GetString("TrackBar1.AccessibleName")
        Me.TrackBar1.Anchor = CType(resources.GetObject("TrackBar1.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.TrackBar1.AutoSize = False
        Me.TrackBar1.BackgroundImage = CType(resources.GetObject("TrackBar1.BackgroundImage"), System.Drawing.Image)
        Me.TrackBar1.Dock = CType(resources.GetObject("TrackBar1.Dock"), System.Windows.Forms.DockStyle)
        Me.TrackBar1.Enabled = CType(resources.GetObject("TrackBar1.Enabled"), Boolean)
        Me.TrackBar1.Font = CType(resources.GetObject("TrackBar1.Font"), System.Drawing.Font)
        Me.TrackBar1.ImeMode = CType(resources.GetObject("TrackBar1.ImeMode"), System.Windows.Forms.ImeMode)
        Me.TrackBar1.LargeChange = 1
        Me.TrackBar1.Location = CType(resources.GetObject("TrackBar1.Location"), System.Drawing.Point)
        Me.TrackBar1.Maximum = 8
        Me.TrackBar1.Minimum = 1
        Me.TrackBar1.Name = "TrackBar1"
        Me.TrackBar1.Orientation = CType(resources.GetObject("TrackBar1.Orientation"), System.Windows.Forms.Orientation)
        Me.TrackBar1.RightToLeft = CType(resources.GetObject("TrackBar1.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.TrackBar1.Size = CType(resources.GetObject("TrackBar1.Size"), System.Drawing.Size)
        Me.TrackBar1.TabIndex = CType(resources.GetObject("TrackBar1.TabIndex"), Integer)
        Me.TrackBar1.Text = resources.GetString("TrackBar1.Text")
        Me.TrackBar1.Value = 1
        Me.TrackBar1.Visible = CType(resources.GetObject("TrackBar1.Visible"), Boolean)
        '
        'PictureBox7
        '
        Me.PictureBox7.AccessibleDescription = resources.GetString("PictureBox7.AccessibleDescription")
        Me.PictureBox7.AccessibleName = resources.GetString("PictureBox7.AccessibleName")
        Me.PictureBox7.Anchor = CType(resources.GetObject("PictureBox7.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.PictureBox7.BackColor = System.Drawing.Color.White
        Me.PictureBox7.BackgroundImage = CType(resources.GetObject("PictureBox7.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox7.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PictureBox7.Dock = CType(resources.GetObject("PictureBox7.Dock"), System.Windows.Forms.DockStyle)
        Me.PictureBox7.Enabled = CType(resources.GetObject("PictureBox7.Enabled"), Boolean)
        Me.PictureBox7.Font = CType(resources.GetObject("PictureBox7.Font"), System.Drawing.Font)
        Me.PictureBox7.Image = CType(resources.GetObject("PictureBox7.Image"), System.Drawing.Image)
        Me.PictureBox7.ImeMode = CType(resources.GetObject("PictureBox7.ImeMode"), System.Windows.Forms.ImeMode)
        Me.PictureBox7.Location = CType(resources.GetObject("PictureBox7.Location"), System.Drawing.Point)
        Me.PictureBox7.Name = "PictureBox7"
        Me.PictureBox7.RightToLeft = CType(resources.GetObject("PictureBox7.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.PictureBox7.Size = CType(resources.GetObject("PictureBox7.Size"), System.Drawing.Size)
        Me.PictureBox7.SizeMode = CType(resources.GetObject("PictureBox7.SizeMode"), System.Windows.Forms.PictureBoxSizeMode)
        Me.PictureBox7.TabIndex = CType(resources.GetObject("PictureBox7.TabIndex"), Integer)
        Me.PictureBox7.TabStop = False
        Me.PictureBox7.Text = resources.GetString("PictureBox7.Text")
        Me.PictureBox7.Visible = CType(resources.GetObject("PictureBox7.Visible"), Boolean)
        '
        'Label21
        '
        Me.Label21.AccessibleDescription = resources.GetString("Label21.AccessibleDescription")
        Me.Label21.AccessibleName = resources.GetString("Label21.AccessibleName")
        Me.Label21.Anchor = CType(resources.GetObject("Label21.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.Label21.AutoSize = CType(resources.GetObject("Label21.AutoSize"), Boolean)
        Me.Label21.BackColor = System.Drawing.Color.White
        Me.Label21.Dock = CType(resources.GetObject("Label21.Dock"), System.Windows.Forms.DockStyle)
        Me.Label21.Enabled = CType(resources.GetObject("Label21.Enabled"), Boolean)
        Me.Label21.Font = CType(resources.GetObject("Label21.Font"), System.Drawing.Font)
        Me.Label21.ForeColor = System.Drawing.SystemColors.Highlight
        Me.Label21.Image = CType(resources.GetObject("Label21.Image"), System.Drawing.Image)
        Me.Label21.ImageAlign = CType(resources.GetObject("Label21.ImageAlign"), System.Drawing.ContentAlignment)
        Me.Label21.ImageIndex = CType(resources.GetObject("Label21.ImageIndex"), Integer)
        Me.Label21.ImeMode = CType(resources.GetObject("Label21.ImeMode"), System.Windows.Forms.ImeMode)
        Me.Label21.Location = CType(resources.GetObject("Label21.Location"), System.Drawing.Point)
        Me.Label21.Name = "Label21"
        Me.Label21.RightToLeft = CType(resources.GetObject("Label21.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.Label21.Size = CType(resources.GetObject("Label21.Size"), System.Drawing.Size)
        Me.Label21.TabIndex = CType(resources.GetObject("Label21.TabIndex"), Integer)
        Me.Label21.Text = resources.GetString("Label21.Text")
        Me.Label21.TextAlign = CType(resources.GetObject("Label21.TextAlign"), System.Drawing.ContentAlignment)
        Me.Label21.Visible = CType(resources.GetObject("Label21.Visible"), Boolean)
        '
        'Label18
        '
        Me.Label18.AccessibleDescription = resources.GetString("Label18.AccessibleDescription")
        Me.Label18.AccessibleName = resources.GetString("Label18.AccessibleName")
        Me.Label18.Anchor = CType(resources.GetObject("Label18.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.Label18.AutoSize = CType(resources.GetObject("Label18.AutoSize"), Boolean)
        Me.Label18.BackColor = System.Drawing.Color.White
        Me.Label18.Dock = CType(resources.GetObject("Label18.Dock"), System.Windows.Forms.DockStyle)
        Me.Label18.Enabled = CType(resources.GetObject("Label18.Enabled"), Boolean)
        Me.Label18.Font = CType(resources.GetObject("Label18.Font"), System.Drawing.Font)
        Me.Label18.ForeColor = System.Drawing.Color.Black
        Me.Label18.Image = CType(resources.GetObject("Label18.Image"), System.Drawing.Image)
        Me.Label18.ImageAlign = CType(resources.GetObject("Label18.ImageAlign"), System.Drawing.ContentAlignment)
        Me.Label18.ImageIndex = CType(resources.GetObject("Label18.ImageIndex"), Integer)
        Me.Label18.ImeMode = CType(resources.GetObject("Label18.ImeMode"), System.Windows.Forms.ImeMode)
        Me.Label18.Location = CType(resources.GetObject("Label18.Location"), System.Drawing.Point)
        Me.Label18.Name = "Label18"
        Me.Label18.RightToLeft = CType(resources.GetObject("Label18.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.Label18.Size = CType(resources.GetObject("Label18.Size"), System.Drawing.Size)
        Me.Label18.TabIndex = CType(resources.GetObject("Label18.TabIndex"), Integer)
        Me.Label18.Text = resources.GetString("Label18.Text")
        Me.Label18.TextAlign = CType(resources.GetObject("Label18.TextAlign"), System.Drawing.ContentAlignment)
        Me.Label18.Visible = CType(resources.GetObject("Label18.Visible"), Boolean)
        '
        'Label17
        '
        Me.Label17.AccessibleDescription = resources.GetString("Label17.AccessibleDescription")
        Me.Label17.AccessibleName = resources.GetString("Label17.AccessibleName")
        Me.Label17.Anchor = CType(resources.GetObject("Label17.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.Label17.AutoSize = CType(resources.GetObject("Label17.AutoSize"), Boolean)
        Me.Label17.BackColor = System.Drawing.Color.White
        Me.Label17.Dock = CType(resources.GetObject("Label17.Dock"), System.Windows.Forms.DockStyle)
        Me.Label17.Enabled = CType(resources.GetObject("Label17.Enabled"), Boolean)
        Me.Label17.Font = CType(resources.GetObject("Label17.Font"), System.Drawing.Font)
        Me.Label17.ForeColor = System.Drawing.Color.Black
        Me.Label17.Image = CType(resources.GetObject("Label17.Image"), System.Drawing.Image)
        Me.Label17.ImageAlign = CType(resources.GetObject("Label17.ImageAlign"), System.Drawing.ContentAlignment)
        Me.Label17.ImageIndex = CType(resources.GetObject("Label17.ImageIndex"), Integer)
        Me.Label17.ImeMode = CType(resources.GetObject("Label17.ImeMode"), System.Windows.Forms.ImeMode)
        Me.Label17.Location = CType(resources.GetObject("Label17.Location"), System.Drawing.Point)
        Me.Label17.Name = "Label17"
        Me.Label17.RightToLeft = CType(resources.GetObject("Label17.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.Label17.Size = CType(resources.GetObject("Label17.Size"), System.Drawing.Size)
        Me.Label17.TabIndex = CType(resources.GetObject("Label17.TabIndex"), Integer)
        Me.Label17.Text = resources.GetString("Label17.Text")
        Me.Label17.TextAlign = CType(resources.GetObject("Label17.TextAlign"), System.Drawing.ContentAlignment)
        Me.Label17.Visible = CType(resources.GetObject("Label17.Visible"), Boolean)
        '
        'Label16
        '
        Me.Label16.AccessibleDescription = resources.GetString("Label16.AccessibleDescription")
        Me.Label16.AccessibleName = resources.GetString("Label16.AccessibleName")
        Me.Label16.Anchor = CType(resources.GetObject("Label16.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.Label16.AutoSize = CType(resources.GetObject("Label16.AutoSize"), Boolean)
        Me.Label16.BackColor = System.Drawing.Color.White
        Me.Label16.Dock = CType(resources.GetObject("Label16.Dock"), System.Windows.Forms.DockStyle)
        Me.Label16.Enabled = CType(resources.GetObject("Label16.Enabled"), Boolean)
        Me.Label16.Font = CType(resources.GetObject("Label16.Font"), System.Drawing.Font)
        Me.Label16.ForeColor = System.Drawing.SystemColors.Highlight
        Me.Label16.Image = CType(resources.GetObject("Label16.Image"), System.Drawing.Image)
        Me.Label16.ImageAlign = CType(resources.GetObject("Label16.ImageAlign"), System.Drawing.ContentAlignment)
        Me.Label16.ImageIndex = CType(resources.GetObject("Label16.ImageIndex"), Integer)
        Me.Label16.ImeMode = CType(resources.GetObject("Label16.ImeMode"), System.Windows.Forms.ImeMode)
        Me.Label16.Location = CType(resources.GetObject("Label16.Location"), System.Drawing.Point)
        Me.Label16.Name = "Label16"
        Me.Label16.RightToLeft = CType(resources.GetObject("Label16.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.Label16.Size = CType(resources.GetObject("Label16.Size"), System.Drawing.Size)
        Me.Label16.TabIndex = CType(resources.GetObject("Label16.TabIndex"), Integer)
        Me.Label16.Text = resources.GetString("Label16.Text")
        Me.Label16.TextAlign = CType(resources.GetObject("Label16.TextAlign"), System.Drawing.ContentAlignment)
        Me.Label16.Visible = CType(resources.GetObject("Label16.Visible"), Boolean)
        '
        'Label15
        '
        Me.Label15.AccessibleDescription = resources.GetString("Label15.AccessibleDescription")
        Me.Label15.AccessibleName = resources.GetString("Label15.AccessibleName")
        Me.Label15.Anchor = CType(resources.GetObject("Label15.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.Label15.AutoSize = CType(resources.GetObject("Label15.AutoSize"), Boolean)
        Me.Label15.BackColor = System.Drawing.Color.White
        Me.Label15.Dock = CType(resources.GetObject("Label15.Dock"), System.Windows.Forms.DockStyle)
        Me.Label15.Enabled = CType(resources.GetObject("Label15.Enabled"), Boolean)
        Me.Label15.Font = CType(resources.GetObject("Label15.Font"), System.Drawing.Font)
        Me.Label15.ForeColor = System.Drawing.SystemColors.Highlight
        Me.Label15.Image = CType(resources.GetObject("Label15.Image"), System.Drawing.Image)
        Me.Label15.ImageAlign = CType(resources.GetObject("Label15.ImageAlign"), System.Drawing.ContentAlignment)
        Me.Label15.ImageIndex = CType(resources.GetObject("Label15.ImageIndex"), Integer)
        Me.Label15.ImeMode = CType(resources.GetObject("Label15.ImeMode"), System.Windows.Forms.ImeMode)
        Me.Label15.Location = CType(resources.GetObject("Label15.Location"), System.Drawing.Point)
        Me.Label15.Name = "Label15"
        Me.Label15.RightToLeft = CType(resources.GetObject("Label15.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.Label15.Size = CType(resources.GetObject("Label15.Size"), System.Drawing.Size)
        Me.Label15.TabIndex = CType(resources.GetObject("Label15.TabIndex"), Integer)
        Me.Label15.Text = resources.GetString("Label15.Text")
        Me.Label15.TextAlign = CType(resources.GetObject("Label15.TextAlign"), System.Drawing.ContentAlignment)
        Me.Label15.Visible = CType(resources.GetObject("Label15.Visible"), Boolean)
        '
        'Label14
        '
        Me.Label14.AccessibleDescription = resources.GetString("Label14.AccessibleDescription")
        Me.Label14.AccessibleName = resources.GetString("Label14.AccessibleName")
        Me.Label14.Anchor = CType(resources.GetObject("Label14.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.Label14.AutoSize = CType(resources.GetObject("Label14.AutoSize"), Boolean)
        Me.Label14.BackColor = System.Drawing.Color.White
        Me.Label14.Dock = CType(resources.GetObject("Label14.Dock"), System.Windows.Forms.DockStyle)
        Me.Label14.Enabled = CType(resources.GetObject("Label14.Enabled"), Boolean)
        Me.Label14.Font = CType(resources.GetObject("Label14.Font"), System.Drawing.Font)
        Me.Label14.ForeColor = System.Drawing.SystemColors.Highlight
        Me.Label14.Image = CType(resources.GetObject("Label14.Image"), System.Drawing.Image)
        Me.Label14.ImageAlign = CType(resources.GetObject("Label14.ImageAlign"), System.Drawing.ContentAlignment)
        Me.Label14.ImageIndex = CType(resources.GetObject("Label14.ImageIndex"), Integer)
        Me.Label14.ImeMode = CType(resources.GetObject("Label14.ImeMode"), System.Windows.Forms.ImeMode)
        Me.Label14.Location = CType(resources.GetObject("Label14.Location"), System.Drawing.Point)
        Me.Label14.Name = "Label14"
        Me.Label14.RightToLeft = CType(resources.GetObject("Label14.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.Label14.Size = CType(resources.GetObject("Label14.Size"), System.Drawing.Size)
        Me.Label14.TabIndex = CType(resources.GetObject("Label14.TabIndex"), Integer)
        Me.Label14.Text = resources.GetString("Label14.Text")
        Me.Label14.TextAlign = CType(resources.GetObject("Label14.TextAlign"), System.Drawing.ContentAlignment)
        Me.Label14.Visible = CType(resources.GetObject("Label14.Visible"), Boolean)
        '
        'Label13
        '
        Me.Label13.AccessibleDescription = resources.GetString("Label13.AccessibleDescription")
        Me.Label13.AccessibleName = resources.GetString("Label13.AccessibleName")
        Me.Label13.Anchor = CType(resources.GetObject("Label13.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.Label13.AutoSize = CType(resources.GetObject("Label13.AutoSize"), Boolean)
        Me.Label13.BackColor = System.Drawing.Color.White
        Me.Label13.Dock = CType(resources.GetObject("Label13.Dock"), System.Windows.Forms.DockStyle)
        Me.Label13.Enabled = CType(resources.GetObject("Label13.Enabled"), Boolean)
        Me.Label13.Font = CType(resources.GetObject("Label13.Font"), System.Drawing.Font)
        Me.Label13.ForeColor = System.Drawing.Color.Black
        Me.Label13.Image = CType(resources.GetObject("Label13.Image"), System.Drawing.Image)
        Me.Label13.ImageAlign = CType(resources.GetObject("Label13.ImageAlign"), System.Drawing.ContentAlignment)
        Me.Label13.ImageIndex = CType(resources.GetObject("Label13.ImageIndex"), Integer)
        Me.Label13.ImeMode = CType(resources.GetObject("Label13.ImeMode"), System.Windows.Forms.ImeMode)
        Me.Label13.Location = CType(resources.GetObject("Label13.Location"), System.Drawing.Point)
        Me.Label13.Name = "Label13"
        Me.Label13.RightToLeft = CType(resources.GetObject("Label13.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.Label13.Size = CType(resources.GetObject("Label13.Size"), System.Drawing.Size)
        Me.Label13.TabIndex = CType(resources.GetObject("Label13.TabIndex"), Integer)
        Me.Label13.Text = resources.GetString("Label13.Text")
        Me.Label13.TextAlign = CType(resources.GetObject("Label13.TextAlign"), System.Drawing.ContentAlignment)
        Me.Label13.Visible = CType(resources.GetObject("Label13.Visible"), Boolean)
        '
        'Label12
        '
        Me.Label12.AccessibleDescription = resources.GetString("Label12.AccessibleDescription")
        Me.Label12.AccessibleName = resources.GetString("Label12.AccessibleName")
        Me.Label12.Anchor = CType(resources.GetObject("Label12.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.Label12.AutoSize = CType(resources.GetObject("Label12.AutoSize"), Boolean)
        Me.Label12.BackColor = System.Drawing.Color.White
        Me.Label12.Dock = CType(resources.GetObject("Label12.Dock"), System.Windows.Forms.DockStyle)
        Me.Label12.Enabled = CType(resources.GetObject("Label12.Enabled"), Boolean)
        Me.Label12.Font = CType(resources.GetObject("Label12.Font"), System.Drawing.Font)
        Me.Label12.ForeColor = System.Drawing.Color.Black
        Me.Label12.Image = CType(resources.GetObject("Label12.Image"), System.Drawing.Image)
        Me.Label12.ImageAlign = CType(resources.GetObject("Label12.ImageAlign"), System.Drawing.ContentAlignment)
        Me.Label12.ImageIndex = CType(resources.GetObject("Label12.ImageIndex"), Integer)
        Me.Label12.ImeMode = CType(resources.GetObject("Label12.ImeMode"), System.Windows.Forms.ImeMode)
        Me.Label12.Location = CType(resources.GetObject("Label12.Location"), System.Drawing.Point)
        Me.Label12.Name = "Label12"
        Me.Label12.RightToLeft = CType(resources.GetObject("Label12.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.Label12.Size = CType(resources.GetObject("Label12.Size"), System.Drawing.Size)
        Me.Label12.TabIndex = CType(resources.GetObject("Label12.TabIndex"), Integer)
        Me.Label12.Text = resources.GetString("Label12.Text")
        Me.Label12.TextAlign = CType(resources.GetObject("Label12.TextAlign"), System.Drawing.ContentAlignment)
        Me.Label12.Visible = CType(resources.GetObject("Label12.Visible"), Boolean)
        '
        'Label11
        '
        Me.Label11.AccessibleDescription = resources.GetString("Label11.AccessibleDescription")
        Me.Label11.AccessibleName = resources.GetString("Label11.AccessibleName")
        Me.Label11.Anchor = CType(resources.GetObject("Label11.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.Label11.AutoSize = CType(resources.GetObject("Label11.AutoSize"), Boolean)
        Me.Label11.BackColor = System.Drawing.Color.White
        Me.Label11.Dock = CType(resources.GetObject("Label11.Dock"), System.Windows.Forms.DockStyle)
        Me.Label11.Enabled = CType(resources.GetObject("Label11.Enabled"), Boolean)
        Me.Label11.Font = CType(resources.GetObject("Label11.Font"), System.Drawing.Font)
        Me.Label11.ForeColor = System.Drawing.Color.Black
        Me.Label11.Image = CType(resources.GetObject("Label11.Image"), System.Drawing.Image)
        Me.Label11.ImageAlign = CType(resources.GetObject("Label11.ImageAlign"), System.Drawing.ContentAlignment)
        Me.Label11.ImageIndex = CType(resources.GetObject("Label11.ImageIndex"), Integer)
        Me.Label11.ImeMode = CType(resources.GetObject("Label11.ImeMode"), System.Windows.Forms.ImeMode)
        Me.Label11.Location = CType(resources.GetObject("Label11.Location"), System.Drawing.Point)
        Me.Label11.Name = "Label11"
        Me.Label11.RightToLeft = CType(resources.GetObject("Label11.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.Label11.Size = CType(resources.GetObject("Label11.Size"), System.Drawing.Size)
        Me.Label11.TabIndex = CType(resources.GetObject("Label11.TabIndex"), Integer)
        Me.Label11.Text = resources.GetString("Label11.Text")
        Me.Label11.TextAlign = CType(resources.GetObject("Label11.TextAlign"), System.Drawing.ContentAlignment)
        Me.Label11.Visible = CType(resources.GetObject("Label11.Visible"), Boolean)
        '
        'Label10
        '
        Me.Label10.AccessibleDescription = resources.GetString("Label10.AccessibleDescription")
        Me.Label10.AccessibleName = resources.GetString("Label10.AccessibleName")
        Me.Label10.Anchor = CType(resources.GetObject("Label10.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.Label10.AutoSize = CType(resources.GetObject("Label10.AutoSize"), Boolean)
        Me.Label10.BackColor = System.Drawing.Color.White
        Me.Label10.Dock = CType(resources.GetObject("Label10.Dock"), System.Windows.Forms.DockStyle)
        Me.Label10.Enabled = CType(resources.GetObject("Label10.Enabled"), Boolean)
        Me.Label10.Font = CType(resources.GetObject("Label10.Font"), System.Drawing.Font)
        Me.Label10.ForeColor = System.Drawing.SystemColors.Highlight
        Me.Label10.Image = CType(resources.GetObject("Label10.Image"), System.Drawing.Image)
        Me.Label10.ImageAlign = CType(resources.GetObject("Label10.ImageAlign"), System.Drawing.ContentAlignment)
        Me.Label10.ImageIndex = CType(resources.GetObject("Label10.ImageIndex"), Integer)
        Me.Label10.ImeMode = CType(resources.GetObject("Label10.ImeMode"), System.Windows.Forms.ImeMode)
        Me.Label10.Location = CType(resources.GetObject("Label10.Location"), System.Drawing.Point)
        Me.Label10.Name = "Label10"
        Me.Label10.RightToLeft = CType(resources.GetObject("Label10.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.Label10.Size = CType(resources.GetObject("Label10.Size"), System.Drawing.Size)
        Me.Label10.TabIndex = CType(resources.GetObject("Label10.TabIndex"), Integer)
        Me.Label10.Text = resources.GetString("Label10.Text")
        Me.Label10.TextAlign = CType(resources.GetObject("Label10.TextAlign"), System.Drawing.ContentAlignment)
        Me.Label10.Visible = CType(resources.GetObject("Label10.Visible"), Boolean)
        '
        'Label9
        '
        Me.Label9.AccessibleDescription = resources.GetString("Label9.AccessibleDescription")
        Me.Label9.AccessibleName = resources.GetString("Label9.AccessibleName")
        Me.Label9.Anchor = CType(resources.GetObject("Label9.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.Label9.AutoSize = CType(resources.GetObject("Label9.AutoSize"), Boolean)
        Me.Label9.BackColor = System.Drawing.Color.White
        Me.Label9.Dock = CType(resources.GetObject("Label9.Dock"), System.Windows.Forms.DockStyle)
        Me.Label9.Enabled = CType(resources.GetObject("Label9.Enabled"), Boolean)
        Me.Label9.Font = CType(resources.GetObject("Label9.Font"), System.Drawing.Font)
        Me.Label9.ForeColor = System.Drawing.SystemColors.Highlight
        Me.Label9.Image = CType(resources.GetObject("Label9.Image"), System.Drawing.Image)
        Me.Label9.ImageAlign = CType(resources.GetObject("Label9.ImageAlign"), System.Drawing.ContentAlignment)
        Me.Label9.ImageIndex = CType(resources.GetObject("Label9.ImageIndex"), Integer)
        Me.Label9.ImeMode = CType(resources.GetObject("Label9.ImeMode"), System.Windows.Forms.ImeMode)
        Me.Label9.Location = CType(resources.GetObject("Label9.Location"), System.Drawing.Point)
        Me.Label9.Name = "Label9"
        Me.Label9.RightToLeft = CType(resources.GetObject("Label9.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.Label9.Size = CType(resources.GetObject("Label9.Size"), System.Drawing.Size)
        Me.Label9.TabIndex = CType(resources.GetObject("Label9.TabIndex"), Integer)
        Me.Label9.Text = resources.GetString("Label9.Text")
        Me.Label9.TextAlign = CType(resources.GetObject("Label9.TextAlign"), System.Drawing.ContentAlignment)
        Me.Label9.Visible = CType(resources.GetObject("Label9.Visible"), Boolean)
        '
        'Label8
        '
        Me.Label8.AccessibleDescription = resources.GetString("Label8.AccessibleDescription")
        Me.Label8.AccessibleName = resources.GetString("Label8.AccessibleName")
        Me.Label8.Anchor = CType(resources.GetObject("Label8.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.Label8.AutoSize = CType(resources.GetObject("Label8.AutoSize"), Boolean)
        Me.Label8.BackColor = System.Drawing.Color.White
        Me.Label8.Dock = CType(resources.GetObject("Label8.Dock"), System.Windows.Forms.DockStyle)
        Me.Label8.Enabled = CType(resources.GetObject("Label8.Enabled"), Boolean)
        Me.Label8.Font = CType(resources.GetObject("Label8.Font"), System.Drawing.Font)
        Me.Label8.ForeColor = System.Drawing.SystemColors.Highlight
        Me.Label8.Image = CType(resources.GetObject("Label8.Image"), System.Drawing.Image)
        Me.Label8.ImageAlign = CType(resources.GetObject("Label8.ImageAlign"), System.Drawing.ContentAlignment)
        Me.Label8.ImageIndex = CType(resources.GetObject("Label8.ImageIndex"), Integer)
        Me.Label8.ImeMode = CType(resources.GetObject("Label8.ImeMode"), System.Windows.Forms.ImeMode)
        Me.Label8.Location = CType(resources.GetObject("Label8.Location"), System.Drawing.Point)
        Me.Label8.Name = "Label8"
        Me.Label8.RightToLeft = CType(resources.GetObject("Label8.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.Label8.Size = CType(resources.GetObject("Label8.Size"), System.Drawing.Size)
        Me.Label8.TabIndex = CType(resources.GetObject("Label8.TabIndex"), Integer)
        Me.Label8.Text = resources.GetString("Label8.Text")
        Me.Label8.TextAlign = CType(resources.GetObject("Label8.TextAlign"), System.Drawing.ContentAlignment)
        Me.Label8.Visible = CType(resources.GetObject("Label8.Visible"), Boolean)
        '
        'Label7
        '
        Me.Label7.AccessibleDescription = resources.GetString("Label7.AccessibleDescription")
        Me.Label7.AccessibleName = resources.GetString("Label7.AccessibleName")
        Me.Label7.Anchor = CType(resources.GetObject("Label7.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.Label7.AutoSize = CType(resources.GetObject("Label7.AutoSize"), Boolean)
        Me.Label7.BackColor = System.Drawing.Color.White
        Me.Label7.Dock = CType(resources.GetObject("Label7.Dock"), System.Windows.Forms.DockStyle)
        Me.Label7.Enabled = CType(resources.GetObject("Label7.Enabled"), Boolean)
        Me.Label7.Font = CType(resources.GetObject("Label7.Font"), System.Drawing.Font)
        Me.Label7.ForeColor = System.Drawing.SystemColors.Highlight
        Me.Label7.Image = CType(resources.GetObject("Label7.Image"), System.Drawing.Image)
        Me.Label7.ImageAlign = CType(resources.GetObject("Label7.ImageAlign"), System.Drawing.ContentAlignment)
        Me.Label7.ImageIndex = CType(resources.GetObject("Label7.ImageIndex"), Integer)
        Me.Label7.ImeMode = CType(resources.GetObject("Label7.ImeMode"), System.Windows.Forms.ImeMode)
        Me.Label7.Location = CType(resources.GetObject("Label7.Location"), System.Drawing.Point)
        Me.Label7.Name = "Label7"
        Me.Label7.RightToLeft = CType(resources.GetObject("Label7.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.Label7.Size = CType(resources.GetObject("Label7.Size"), System.Drawing.Size)
        Me.Label7.TabIndex = CType(resources.GetObject("Label7.TabIndex"), Integer)
        Me.Label7.Text = resources.GetString("Label7.Text")
        Me.Label7.TextAlign = CType(resources.GetObject("Label7.TextAlign"), System.Drawing.ContentAlignment)
        Me.Label7.Visible = CType(resources.GetObject("Label7.Visible"), Boolean)
        '
        'PictureBox1
        '
        Me.PictureBox1.AccessibleDescription = resources.GetString("PictureBox1.AccessibleDescription")
        Me.PictureBox1.AccessibleName = resources.GetString("PictureBox1.AccessibleName")
        Me.PictureBox1.Anchor = CType(resources.GetObject("PictureBox1.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.PictureBox1.BackColor = System.Drawing.Color.White
        Me.PictureBox1.BackgroundImage = CType(resources.GetObject("PictureBox1.BackgroundImage"), System.Drawing.Image)
        Me.PictureBox1.Dock = CType(resources.GetObject("PictureBox1.Dock"), System.Windows.Forms.DockStyle)
        Me.PictureBox1.Enabled = CType(resources.GetObject("PictureBox1.Enabled"), Boolean)
        Me.PictureBox1.Font = CType(resources.GetObject("PictureBox1.Font"), System.Drawing.Font)
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.ImeMode = CType(resources.GetObject("PictureBox1.ImeMode"), System.Windows.Forms.ImeMode)
        Me.PictureBox1.Location = CType(resources.GetObject("PictureBox1.Location"), System.Drawing.Point)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.RightToLeft = CType(resources.GetObject("PictureBox1.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.PictureBox1.Size = CType(resources.GetObject("PictureBox1.Size"), System.Drawing.Size)
        Me.PictureBox1.SizeMode = CType(resources.GetObject("PictureBox1.SizeMode"), System.Windows.Forms.PictureBoxSizeMode)
        Me.PictureBox1.TabIndex = CType(resources.GetObject("PictureBox1.TabIndex"), Integer)
        Me.PictureBox1.TabStop = False
        Me.PictureBox1.Text = resources.GetString("PictureBox1.Text")
        Me.PictureBox1.Visible = CType(resources.GetObject("PictureBox1.Visible"), Boolean)
        '
        'picCustom
        '
        Me.picCustom.AccessibleDescription = resources.GetString("picCustom.AccessibleDescription")
        Me.picCustom.AccessibleName = resources.GetString("picCustom.AccessibleName")
        Me.picCustom.Anchor = CType(resources.GetObject("picCustom.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.picCustom.BackColor = System.Drawing.Color.White
        Me.picCustom.BackgroundImage = CType(resources.GetObject("picCustom.BackgroundImage"), System.Drawing.Image)
        Me.picCustom.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.picCustom.Dock = CType(resources.GetObject("picCustom.Dock"), System.Windows.Forms.DockStyle)
        Me.picCustom.Enabled = CType(resources.GetObject("picCustom.Enabled"), Boolean)
        Me.picCustom.Font = CType(resources.GetObject("picCustom.Font"), System.Drawing.Font)
        Me.picCustom.Image = CType(resources.GetObject("picCustom.Image"), System.Drawing.Image)
        Me.picCustom.ImeMode = CType(resources.GetObject("picCustom.ImeMode"), System.Windows.Forms.ImeMode)
        Me.picCustom.Location = CType(resources.GetObject("picCustom.Location"), System.Drawing.Point)
        Me.picCustom.Name = "picCustom"
        Me.picCustom.RightToLeft = CType(resources.GetObject("picCustom.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.picCustom.Size = CType(resources.GetObject("picCustom.Size"), System.Drawing.Size)
        Me.picCustom.SizeMode = CType(resources.GetObject("picCustom.SizeMode"), System.Windows.Forms.PictureBoxSizeMode)
        Me.picCustom.TabIndex = CType(resources.GetObject("picCustom.TabIndex"), Integer)
        Me.picCustom.TabStop = False
        Me.picCustom.Text = resources.GetString("picCustom.Text")
        Me.picCustom.Visible = CType(resources.GetObject("picCustom.Visible"), Boolean)
        '
        'Label27
        '
        Me.Label27.AccessibleDescription = resources.GetString("Label27.AccessibleDescription")
        Me.Label27.AccessibleName = resources.GetString("Label27.AccessibleName")
        Me.Label27.Anchor = CType(resources.GetObject("Label27.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.Label27.AutoSize = CType(resources.GetObject("Label27.AutoSize"), Boolean)
        Me.Label27.BackColor = System.Drawing.Color.White
        Me.Label27.Dock = CType(resources.GetObject("Label27.Dock"), System.Windows.Forms.DockStyle)
        Me.Label27.Enabled = CType(resources.GetObject("Label27.Enabled"), Boolean)
        Me.Label27.Font = CType(resources.GetObject("Label27.Font"), System.Drawing.Font)
        Me.Label27.ForeColor = System.Drawing.Color.MidnightBlue
        Me.Label27.Image = CType(resources.GetObject("Label27.Image"), System.Drawing.Image)
        Me.Label27.ImageAlign = CType(resources.GetObject("Label27.ImageAlign"), System.Drawing.ContentAlignment)
        Me.Label27.ImageIndex = CType(resources.GetObject("Label27.ImageIndex"), Integer)
        Me.Label27.ImeMode = CType(resources.GetObject("Label27.ImeMode"), System.Windows.Forms.ImeMode)
        Me.Label27.Location = CType(resources.GetObject("Label27.Location"), System.Drawing.Point)
        Me.Label27.Name = "Label27"
        Me.Label27.RightToLeft = CType(resources.GetObject("Label27.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.Label27.Size = CType(resources.GetObject("Label27.Size"), System.Drawing.Size)
        Me.Label27.TabIndex = CType(resources.GetObject("Label27.TabIndex"), Integer)
        Me.Label27.Text = resources.GetString("Label27.Text")
        Me.Label27.TextAlign = CType(resources.GetObject("Label27.TextAlign"), System.Drawing.ContentAlignment)
        Me.Label27.Visible = CType(resources.GetObject("Label27.Visible"), Boolean)
        '
        'Label28
        '
        Me.Label28.AccessibleDescription = resources.GetString("Label28.AccessibleDescription")
        Me.Label28.AccessibleName = resources.GetString("Label28.AccessibleName")
        Me.Label28.Anchor = CType(resources.GetObject("Label28.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.Label28.AutoSize = CType(resources.GetObject("Label28.AutoSize"), Boolean)
        Me.Label28.BackColor = System.Drawing.Color.White
        Me.Label28.Dock = CType(resources.GetObject("Label28.Dock"), System.Windows.Forms.DockStyle)
        Me.Label28.Enabled = CType(resources.GetObject("Label28.Enabled"), Boolean)
        Me.Label28.Font = CType(resources.GetObject("Label28.Font"), System.Drawing.Font)
        Me.Label28.ForeColor = System.Drawing.Color.MidnightBlue
        Me.Label28.Image = CType(resources.GetObject("Label28.Image"), System.Drawing.Image)
        Me.Label28.ImageAlign = CType(resources.GetObject("Label28.ImageAlign"), System.Drawing.ContentAlignment)
        Me.Label28.ImageIndex = CType(resources.GetObject("Label28.ImageIndex"), Integer)
        Me.Label28.ImeMode = CType(resources.GetObject("Label28.ImeMode"), System.Windows.Forms.ImeMode)
        Me.Label28.Location = CType(resources.GetObject("Label28.Location"), System.Drawing.Point)
        Me.Label28.Name = "Label28"
        Me.Label28.RightToLeft = CType(resources.GetObject("Label28.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.Label28.Size = CType(resources.GetObject("Label28.Size"), System.Drawing.Size)
        Me.Label28.TabIndex = CType(resources.GetObject("Label28.TabIndex"), Integer)
        Me.Label28.Text = resources.GetString("Label28.Text")
        Me.Label28.TextAlign = CType(resources.GetObject("Label28.TextAlign"), System.Drawing.ContentAlignment)
        Me.Label28.Visible = CType(resources.GetObject("Label28.Visible"), Boolean)
        '
        'Label29
        '
        Me.Label29.AccessibleDescription = resources.GetString("Label29.AccessibleDescription")
        Me.Label29.AccessibleName = resources.GetString("Label29.AccessibleName")
        Me.Label29.Anchor = CType(resources.GetObject("Label29.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.Label29.AutoSize = CType(resources.GetObject("Label29.AutoSize"), Boolean)
        Me.Label29.BackColor = System.Drawing.Color.White
        Me.Label29.Dock = CType(resources.GetObject("Label29.Dock"), System.Windows.Forms.DockStyle)
        Me.Label29.Enabled = CType(resources.GetObject("Label29.Enabled"), Boolean)
        Me.Label29.Font = CType(resources.GetObject("Label29.Font"), System.Drawing.Font)
        Me.Label29.ForeColor = System.Drawing.Color.MidnightBlue
        Me.Label29.Image = CType(resources.GetObject("Label29.Image"), System.Drawing.Image)
        Me.Label29.ImageAlign = CType(resources.GetObject("Label29.ImageAlign"), System.Drawing.ContentAlignment)
        Me.Label29.ImageIndex = CType(resources.GetObject("Label29.ImageIndex"), Integer)
        Me.Label29.ImeMode = CType(resources.GetObject("Label29.ImeMode"), System.Windows.Forms.ImeMode)
        Me.Label29.Location = CType(resources.GetObject("Label29.Location"), System.Drawing.Point)
        Me.Label29.Name = "Label29"
        Me.Label29.RightToLeft = CType(resources.GetObject("Label29.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.Label29.Size = CType(resources.GetObject("Label29.Size"), System.Drawing.Size)
        Me.Label29.TabIndex = CType(resources.GetObject("Label29.TabIndex"), Integer)
        Me.Label29.Text = resources.GetString("Label29.Text")
        Me.Label29.TextAlign = CType(resources.GetObject("Label29.TextAlign"), System.Drawing.ContentAlignment)
        Me.Label29.Visible = CType(resources.GetObject("Label29.Visible"), Boolean)
        '
        'picHelp
        '
        Me.picHelp.AccessibleDescription = resources.GetString("picHelp.AccessibleDescription")
        Me.picHelp.AccessibleName = resources.GetString("picHelp.AccessibleName")
        Me.picHelp.Anchor = CType(resources.GetObject("picHelp.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.picHelp.BackgroundImage = CType(resources.GetObject("picHelp.BackgroundImage"), System.Drawing.Image)
        Me.picHelp.Dock = CType(resources.GetObject("picHelp.Dock"), System.Windows.Forms.DockStyle)
        Me.picHelp.Enabled = CType(resources.GetObject("picHelp.Enabled"), Boolean)
        Me.picHelp.Font = CType(resources.GetObject("picHelp.Font"), System.Drawing.Font)
        Me.picHelp.Image = CType(resources.GetObject("picHelp.Image"), System.Drawing.Image)
        Me.picHelp.ImeMode = CType(resources.GetObject("picHelp.ImeMode"), System.Windows.Forms.ImeMode)
        Me.picHelp.Location = CType(resources.GetObject("picHelp.Location"), System.Drawing.Point)
        Me.picHelp.Name = "picHelp"
        Me.picHelp.RightToLeft = CType(resources.GetObject("picHelp.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.picHelp.Size = CType(resources.GetObject("picHelp.Size"), System.Drawing.Size)
        Me.picHelp.SizeMode = CType(resources.GetObject("picHelp.SizeMode"), System.Windows.Forms.PictureBoxSizeMode)
        Me.picHelp.TabIndex = CType(resources.GetObject("picHelp.TabIndex"), Integer)
        Me.picHelp.TabStop = False
        Me.picHelp.Text = resources.GetString("picHelp.Text")
        Me.picHelp.Visible = CType(resources.GetObject("picHelp.Visible"), Boolean)
        '
        'ImageList1
        '
        Me.ImageList1.ColorDepth = System.Windows.Forms.ColorDepth.Depth24Bit
        Me.ImageList1.ImageSize = CType(resources.GetObject("ImageList1.ImageSize"), System.Drawing.Size)
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        '
        'Panel2
        '
        Me.Panel2.AccessibleDescription = resources.GetString("Panel2.AccessibleDescription")
        Me.Panel2.AccessibleName = resources.GetString("Panel2.AccessibleName")
        Me.Panel2.Anchor = CType(resources.GetObject("Panel2.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.Panel2.AutoScroll = CType(resources.GetObject("Panel2.AutoScroll"), Boolean)
        Me.Panel2.AutoScrollMargin = CType(resources.GetObject("Panel2.AutoScrollMargin"), System.Drawing.Size)
        Me.Panel2.AutoScrollMinSize = CType(resources.GetObject("Panel2.AutoScrollMinSize"), System.Drawing.Size)
        Me.Panel2.BackColor = System.Drawing.Color.LightGray
        Me.Panel2.BackgroundImage = CType(resources.GetObject("Panel2.BackgroundImage"), System.Drawing.Image)
        Me.Panel2.Controls.Add(Me.buttonCustom)
        Me.Panel2.Controls.Add(Me.buttonCancel)
        Me.Panel2.Controls.Add(Me.buttonOK)
        Me.Panel2.Controls.Add(Me.picHelp)
        Me.Panel2.Dock = CType(resources.GetObject("Panel2.Dock"), System.Windows.Forms.DockStyle)
        Me.Panel2.Enabled = CType(resources.GetObject("Panel2.Enabled"), Boolean)
        Me.Panel2.Font = CType(resources.GetObject("Panel2.Font"), System.Drawing.Font)
        Me.Panel2.ImeMode = CType(resources.GetObject("Panel2.ImeMode"), System.Windows.Forms.ImeMode)
        Me.Panel2.Location = CType(resources.GetObject("Panel2.Location"), System.Drawing.Point)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.RightToLeft = CType(resources.GetObject("Panel2.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.Panel2.Size = CType(resources.GetObject("Panel2.Size"), System.Drawing.Size)
        Me.Panel2.TabIndex = CType(resources.GetObject("Panel2.TabIndex"), Integer)
        Me.Panel2.Text = resources.GetString("Panel2.Text")
        Me.Panel2.Visible = CType(resources.GetObject("Panel2.Visible"), Boolean)
        '
        'buttonCustom
        '
        Me.buttonCustom.AccessibleDescription = resources.GetString("buttonCustom.AccessibleDescription")
        Me.buttonCustom.AccessibleName = resources.GetString("buttonCustom.AccessibleName")
        Me.buttonCustom.Anchor = CType(resources.GetObject("buttonCustom.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.buttonCustom.AutoScroll = CType(resources.GetObject("buttonCustom.AutoScroll"), Boolean)
        Me.buttonCustom.AutoScrollMargin = CType(resources.GetObject("buttonCustom.AutoScrollMargin"), System.Drawing.Size)
        Me.buttonCustom.AutoScrollMinSize = CType(resources.GetObject("buttonCustom.AutoScrollMinSize"), System.Drawing.Size)
        Me.buttonCustom.BackgroundImage = CType(resources.GetObject("buttonCustom.BackgroundImage"), System.Drawing.Image)
        Me.buttonCustom.Border = False
        Me.buttonCustom.BorderColor = System.Drawing.Color.FromArgb(CType(CType(179, Byte), Integer), CType(CType(176, Byte), Integer), CType(CType(208, Byte), Integer))
        Me.buttonCustom.Cursor = System.Windows.Forms.Cursors.Hand
        Me.buttonCustom.Dock = CType(resources.GetObject("buttonCustom.Dock"), System.Windows.Forms.DockStyle)
        Me.buttonCustom.Enabled = CType(resources.GetObject("buttonCustom.Enabled"), Boolean)
        Me.buttonCustom.Font = CType(resources.GetObject("buttonCustom.Font"), System.Drawing.Font)
        Me.buttonCustom.ForeColor = System.Drawing.SystemColors.Highlight
        Me.buttonCustom.GroupKey = Nothing
        Me.buttonCustom.HoverColor = System.Drawing.Color.Empty
        Me.buttonCustom.HoverForeColor = System.Drawing.Color.Empty
        Me.buttonCustom.HoverImage = CType(resources.GetObject("buttonCustom.HoverImage"), System.Drawing.Image)
        Me.buttonCustom.Image = CType(resources.GetObject("buttonCustom.Image"), System.Drawing.Image)
        Me.buttonCustom.ImageAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.buttonCustom.ImeMode = CType(resources.GetObject("buttonCustom.ImeMode"), System.Windows.Forms.ImeMode)
        Me.buttonCustom.Location = CType(resources.GetObject("buttonCustom.Location"), System.Drawing.Point)
        Me.buttonCustom.Name = "buttonCustom"
        Me.buttonCustom.RightToLeft = CType(resources.GetObject("buttonCustom.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.buttonCustom.Selectable = True
        Me.buttonCustom.Selected = False
        Me.buttonCustom.SelectedColor = System.Drawing.Color.LightGray
        Me.buttonCustom.Size = CType(resources.GetObject("buttonCustom.Size"), System.Drawing.Size)
        Me.buttonCustom.TabIndex = CType(resources.GetObject("buttonCustom.TabIndex"), Integer)
        Me.buttonCustom.Text = resources.GetString("buttonCustom.Text")
        Me.buttonCustom.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.buttonCustom.Visible = CType(resources.GetObject("buttonCustom.Visible"), Boolean)
        '
        'buttonCancel
        '
        Me.buttonCancel.AccessibleDescription = resources.GetString("buttonCancel.AccessibleDescription")
        Me.buttonCancel.AccessibleName = resources.GetString("buttonCancel.AccessibleName")
        Me.buttonCancel.Anchor = CType(resources.GetObject("buttonCancel.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.buttonCancel.AutoScroll = CType(resources.GetObject("buttonCancel.AutoScroll"), Boolean)
        Me.buttonCancel.AutoScrollMargin = CType(resources.GetObject("buttonCancel.AutoScrollMargin"), System.Drawing.Size)
        Me.buttonCancel.AutoScrollMinSize = CType(resources.GetObject("buttonCancel.AutoScrollMinSize"), System.Drawing.Size)
        Me.buttonCancel.BackgroundImage = CType(resources.GetObject("buttonCancel.BackgroundImage"), System.Drawing.Image)
        Me.buttonCancel.Border = False
        Me.buttonCancel.BorderColor = System.Drawing.Color.FromArgb(CType(CType(179, Byte), Integer), CType(CType(176, Byte), Integer), CType(CType(208, Byte), Integer))
        Me.buttonCancel.Cursor = System.Windows.Forms.Cursors.Hand
        Me.buttonCancel.Dock = CType(resources.GetObject("buttonCancel.Dock"), System.Windows.Forms.DockStyle)
        Me.buttonCancel.Enabled = CType(resources.GetObject("buttonCancel.Enabled"), Boolean)
        Me.buttonCancel.Font = CType(resources.GetObject("buttonCancel.Font"), System.Drawing.Font)
        Me.buttonCancel.ForeColor = System.Drawing.SystemColors.Highlight
        Me.buttonCancel.GroupKey = Nothing
        Me.buttonCancel.HoverColor = System.Drawing.Color.Empty
        Me.buttonCancel.HoverForeColor = System.Drawing.Color.Empty
        Me.buttonCancel.HoverImage = CType(resources.GetObject("buttonCancel.HoverImage"), System.Drawing.Image)
        Me.buttonCancel.Image = CType(resources.GetObject("buttonCancel.Image"), System.Drawing.Image)
        Me.buttonCancel.ImageAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.buttonCancel.ImeMode = CType(resources.GetObject("buttonCancel.ImeMode"), System.Windows.Forms.ImeMode)
        Me.buttonCancel.Location = CType(resources.GetObject("buttonCancel.Location"), System.Drawing.Point)
        Me.buttonCancel.Name = "buttonCancel"
        Me.buttonCancel.RightToLeft = CType(resources.GetObject("buttonCancel.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.buttonCancel.Selectable = True
        Me.buttonCancel.Selected = False
        Me.buttonCancel.SelectedColor = System.Drawing.Color.LightGray
        Me.buttonCancel.Size = CType(resources.GetObject("buttonCancel.Size"), System.Drawing.Size)
        Me.buttonCancel.TabIndex = CType(resources.GetObject("buttonCancel.TabIndex"), Integer)
        Me.buttonCancel.Text = resources.GetString("buttonCancel.Text")
        Me.buttonCancel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.buttonCancel.Visible = CType(resources.GetObject("buttonCancel.Visible"), Boolean)
        '
        'buttonOK
        '
        Me.buttonOK.AccessibleDescription = resources.GetString("buttonOK.AccessibleDescription")
        Me.buttonOK.AccessibleName = resources.GetString("buttonOK.AccessibleName")
        Me.buttonOK.Anchor = CType(resources.GetObject("buttonOK.Anchor"), System.Windows.Forms.AnchorStyles)
        Me.buttonOK.AutoScroll = CType(resources.GetObject("buttonOK.AutoScroll"), Boolean)
        Me.buttonOK.AutoScrollMargin = CType(resources.GetObject("buttonOK.AutoScrollMargin"), System.Drawing.Size)
        Me.buttonOK.AutoScrollMinSize = CType(resources.GetObject("buttonOK.AutoScrollMinSize"), System.Drawing.Size)
        Me.buttonOK.BackgroundImage = CType(resources.GetObject("buttonOK.BackgroundImage"), System.Drawing.Image)
        Me.buttonOK.Border = False
        Me.buttonOK.BorderColor = System.Drawing.Color.FromArgb(CType(CType(179, Byte), Integer), CType(CType(176, Byte), Integer), CType(CType(208, Byte), Integer))
        Me.buttonOK.Cursor = System.Windows.Forms.Cursors.Hand
        Me.buttonOK.Dock = CType(resources.GetObject("buttonOK.Dock"), System.Windows.Forms.DockStyle)
        Me.buttonOK.Enabled = CType(resources.GetObject("buttonOK.Enabled"), Boolean)
        Me.buttonOK.Font = CType(resources.GetObject("buttonOK.Font"), System.Drawing.Font)
        Me.buttonOK.ForeColor = System.Drawing.SystemColors.Highlight
        Me.buttonOK.GroupKey = Nothing
        Me.buttonOK.HoverColor = System.Drawing.Color.Empty
        Me.buttonOK.HoverForeColor = System.Drawing.Color.Empty
        Me.buttonOK.HoverImage = CType(resources.GetObject("buttonOK.HoverImage"), System.Drawing.Image)
        Me.buttonOK.Image = CType(resources.GetObject("buttonOK.Image"), System.Drawing.Image)
        Me.buttonOK.ImageAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.buttonOK.ImeMode = CType(resources.GetObject("buttonOK.ImeMode"), System.Windows.Forms.ImeMode)
        Me.buttonOK.Location = CType(resources.GetObject("buttonOK.Location"), System.Drawing.Point)
        Me.buttonOK.Name = "buttonOK"
        Me.buttonOK.RightToLeft = CType(resources.GetObject("buttonOK.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.buttonOK.Selectable = True
        Me.buttonOK.Selected = False
        Me.buttonOK.SelectedColor = System.Drawing.Color.LightGray
        Me.buttonOK.Size = CType(resources.GetObject("buttonOK.Size"), System.Drawing.Size)
        Me.buttonOK.TabIndex = CType(resources.GetObject("buttonOK.TabIndex"), Integer)
        Me.buttonOK.Text = resources.GetString("buttonOK.Text")
        Me.buttonOK.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.buttonOK.Visible = CType(resources.GetObject("buttonOK.Visible"), Boolean)
        '
        'ImageList2
        '
        Me.ImageList2.ImageSize = CType(resources.GetObject("ImageList2.ImageSize"), System.Drawing.Size)
        Me.ImageList2.ImageStream = CType(resources.GetObject("ImageList2.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList2.TransparentColor = System.Drawing.Color.Transparent
        '
        'frmOptions
        '
        Me.AccessibleDescription = resources.GetString("$this.AccessibleDescription")
        Me.AccessibleName = resources.GetString("$this.AccessibleName")
        Me.AutoScaleBaseSize = CType(resources.GetObject("$this.AutoScaleBaseSize"), System.Drawing.Size)
        Me.AutoScroll = CType(resources.GetObject("$this.AutoScroll"), Boolean)
        Me.AutoScrollMargin = CType(resources.GetObject("$this.AutoScrollMargin"), System.Drawing.Size)
        Me.AutoScrollMinSize = CType(resources.GetObject("$this.AutoScrollMinSize"), System.Drawing.Size)
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.ClientSize = CType(resources.GetObject("$this.ClientSize"), System.Drawing.Size)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.TabControl1)
        Me.Enabled = CType(resources.GetObject("$this.Enabled"), Boolean)
        Me.Font = CType(resources.GetObject("$this.Font"), System.Drawing.Font)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.ImeMode = CType(resources.GetObject("$this.ImeMode"), System.Windows.Forms.ImeMode)
        Me.Location = CType(resources.GetObject("$this.Location"), System.Drawing.Point)
        Me.MaximizeBox = False
        Me.MaximumSize = CType(resources.GetObject("$this.MaximumSize"), System.Drawing.Size)
        Me.MinimizeBox = False
        Me.MinimumSize = CType(resources.GetObject("$this.MinimumSize"), System.Drawing.Size)
        Me.Name = "frmOptions"
        Me.RightToLeft = CType(resources.GetObject("$this.RightToLeft"), System.Windows.Forms.RightToLeft)
        Me.StartPosition = CType(resources.GetObject("$this.StartPosition"), System.Windows.Forms.FormStartPosition)
        Me.Text = resources.GetString("$this.Text")
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage2.ResumeLayout(False)
        CType(Me.TrackBar1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
