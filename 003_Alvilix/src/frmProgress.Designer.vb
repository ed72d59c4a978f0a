Partial Public Class frmProgress
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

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

    Friend WithEvents pnlRight As System.Windows.Forms.Panel
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents sBar As System.Windows.Forms.StatusBar
    Friend WithEvents sBarPnlSlideOf As System.Windows.Forms.StatusBarPanel
    Friend WithEvents sBarPnlImageOf As System.Windows.Forms.StatusBarPanel
    Friend WithEvents sBarPnlMessage As System.Windows.Forms.StatusBarPanel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents ListBox1 As System.Windows.Forms.ListBox
    Friend WithEvents LeadCompress As System.Windows.Forms.PictureBox
    Friend WithEvents LeadThumbNail As System.Windows.Forms.PictureBox
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents btnCancel As PictureHoverButton
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents btnCompress As PictureHoverButton
    Friend WithEvents PicHlp As System.Windows.Forms.PictureBox
    Friend WithEvents lstTarget As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader6 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader4 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Public WithEvents Image4 As System.Windows.Forms.PictureBox
    Friend WithEvents pnlProcessing As System.Windows.Forms.Panel
    Friend WithEvents pBarImage As System.Windows.Forms.ProgressBar
    Friend WithEvents pBarPresentation As System.Windows.Forms.ProgressBar
    Friend WithEvents lblImage As System.Windows.Forms.Label
    Friend WithEvents lblSlide As System.Windows.Forms.Label
    Friend WithEvents pnlProcessedOuter As System.Windows.Forms.Panel
    Friend WithEvents PicFinal As System.Windows.Forms.PictureBox
    Friend WithEvents pnlProcessed As System.Windows.Forms.Panel
    Friend WithEvents lbl14 As System.Windows.Forms.Label
    Friend WithEvents lbl13 As System.Windows.Forms.Label
    Friend WithEvents lbl12 As System.Windows.Forms.Label
    Friend WithEvents lbl5 As System.Windows.Forms.Label
    Friend WithEvents lbl4 As System.Windows.Forms.Label
    Friend WithEvents lbl3 As System.Windows.Forms.Label
    Friend WithEvents lbl2 As System.Windows.Forms.Label
    Friend WithEvents lbl11 As System.Windows.Forms.Label
    Friend WithEvents lbl1 As System.Windows.Forms.Label
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents Label7 As ctrlLogo
    Friend WithEvents lblNotice As System.Windows.Forms.Label

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmProgress))
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.pnlRight = New System.Windows.Forms.Panel
        Me.sBar = New System.Windows.Forms.StatusBar
        Me.sBarPnlMessage = New System.Windows.Forms.StatusBarPanel
        Me.sBarPnlSlideOf = New System.Windows.Forms.StatusBarPanel
        Me.sBarPnlImageOf = New System.Windows.Forms.StatusBarPanel
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.ListBox1 = New System.Windows.Forms.ListBox
        Me.LeadCompress = New System.Windows.Forms.PictureBox
        Me.LeadThumbNail = New System.Windows.Forms.PictureBox
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.lblNotice = New System.Windows.Forms.Label
        Me.btnCancel = New PictureHoverButton
        Me.Label10 = New System.Windows.Forms.Label
        Me.btnCompress = New PictureHoverButton
        Me.lstTarget = New System.Windows.Forms.ListView
        Me.ColumnHeader6 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader1 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader2 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader3 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader4 = New System.Windows.Forms.ColumnHeader
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.Label7 = New ctrlLogo
        Me.Image4 = New System.Windows.Forms.PictureBox
        Me.pnlProcessing = New System.Windows.Forms.Panel
        Me.pBarImage = New System.Windows.Forms.ProgressBar
        Me.pBarPresentation = New System.Windows.Forms.ProgressBar
        Me.lblImage = New System.Windows.Forms.Label
        Me.lblSlide = New System.Windows.Forms.Label
        Me.pnlProcessedOuter = New System.Windows.Forms.Panel
        Me.PicFinal = New System.Windows.Forms.PictureBox
        Me.pnlProcessed = New System.Windows.Forms.Panel
        Me.lbl14 = New System.Windows.Forms.Label
        Me.lbl13 = New System.Windows.Forms.Label
        Me.lbl12 = New System.Windows.Forms.Label
        Me.lbl5 = New System.Windows.Forms.Label
        Me.lbl4 = New System.Windows.Forms.Label
        Me.lbl3 = New System.Windows.Forms.Label
        Me.lbl2 = New System.Windows.Forms.Label
        Me.lbl11 = New System.Windows.Forms.Label
        Me.lbl1 = New System.Windows.Forms.Label
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        CType(Me.sBarPnlMessage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sBarPnlSlideOf, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sBarPnlImageOf, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel3.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.pnlProcessing.SuspendLayout()
        Me.pnlProcessedOuter.SuspendLayout()
        Me.pnlProcessed.SuspendLayout()
        Me.SuspendLayout()
        '
        'ImageList1
        '
        Me.ImageList1.ImageSize = New System.Drawing.Size(16, 16)
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        '
        'pnlRight
        '
        Me.pnlRight.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pnlRight.Location = New System.Drawing.Point(25, 74)
        Me.pnlRight.Name = "pnlRight"
        Me.pnlRight.Size = New System.Drawing.Size(170, 140)
        Me.pnlRight.TabIndex = 4
        '
        'sBar
        '
        Me.sBar.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sBar.Location = New System.Drawing.Point(0, 395)
        Me.sBar.Name = "sBar"
        Me.sBar.Panels.AddRange(New System.Windows.Forms.StatusBarPanel() {Me.sBarPnlMessage, Me.sBarPnlSlideOf, Me.sBarPnlImageOf})
        Me.sBar.ShowPanels = True
        Me.sBar.Size = New System.Drawing.Size(558, 24)
        Me.sBar.TabIndex = 7
        Me.sBar.Visible = False
        '
        'sBarPnlMessage
        '
        Me.sBarPnlMessage.Text = "Current Status Message"
        Me.sBarPnlMessage.Width = 380
        '
        'sBarPnlSlideOf
        '
        Me.sBarPnlSlideOf.Text = "Slide 1 of 20"
        '
        'sBarPnlImageOf
        '
        Me.sBarPnlImageOf.Text = "Image 1 of 20"
        '
        'Panel2
        '
        Me.Panel2.AllowDrop = True
        Me.Panel2.BackColor = System.Drawing.SystemColors.Control
        Me.Panel2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Panel2.Location = New System.Drawing.Point(606, 392)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(592, 164)
        Me.Panel2.TabIndex = 32
        '
        'ListBox1
        '
        Me.ListBox1.AllowDrop = True
        Me.ListBox1.BackColor = System.Drawing.SystemColors.ControlLight
        Me.ListBox1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ListBox1.HorizontalExtent = 3000
        Me.ListBox1.HorizontalScrollbar = True
        Me.ListBox1.IntegralHeight = False
        Me.ListBox1.Location = New System.Drawing.Point(248, 16)
        Me.ListBox1.Name = "ListBox1"
        Me.ListBox1.ScrollAlwaysVisible = True
        Me.ListBox1.Size = New System.Drawing.Size(92, 26)
        Me.ListBox1.TabIndex = 33
        Me.ListBox1.Visible = False
        '
        'LeadCompress
        '
        Me.LeadCompress.Location = New System.Drawing.Point(30, 74)
        Me.LeadCompress.Name = "LeadCompress"
        Me.LeadCompress.Size = New System.Drawing.Size(185, 140)
        Me.LeadCompress.TabIndex = 46
        Me.LeadCompress.TabStop = False
        '
        'LeadThumbNail
        '
        Me.LeadThumbNail.Location = New System.Drawing.Point(24, 74)
        Me.LeadThumbNail.Name = "LeadThumbNail"
        Me.LeadThumbNail.Size = New System.Drawing.Size(185, 140)
        Me.LeadThumbNail.TabIndex = 47
        Me.LeadThumbNail.TabStop = False
        Me.LeadThumbNail.Visible = False
        '
        'Panel3
        '
        Me.Panel3.BackgroundImage = CType(resources.GetObject("Panel3.BackgroundImage"), System.Drawing.Image)
        Me.Panel3.Controls.Add(Me.lblNotice)
        Me.Panel3.Controls.Add(Me.btnCancel)
        Me.Panel3.Controls.Add(Me.Label10)
        Me.Panel3.Controls.Add(Me.btnCompress)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel3.Location = New System.Drawing.Point(0, 351)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(558, 44)
        Me.Panel3.TabIndex = 85
        '
        'lblNotice
        '
        Me.lblNotice.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblNotice.BackColor = System.Drawing.Color.Transparent
        Me.lblNotice.Font = New System.Drawing.Font("Tahoma", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNotice.Location = New System.Drawing.Point(5, 8)
        Me.lblNotice.Name = "lblNotice"
        Me.lblNotice.Size = New System.Drawing.Size(360, 24)
        Me.lblNotice.TabIndex = 89
        Me.lblNotice.Text = "Esta instalación es para el uso interno del personal del Grupo Galvomex. Cualqu" & _
            "ier distribución o uso no autorizado de este producto queda terminantemente prohi" & _
            "bido"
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
        Me.btnCancel.Location = New System.Drawing.Point(372, 8)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Selectable = True
        Me.btnCancel.Selected = False
        Me.btnCancel.SelectedColor = System.Drawing.Color.LightGray
        Me.btnCancel.Size = New System.Drawing.Size(88, 28)
        Me.btnCancel.TabIndex = 1
        Me.btnCancel.Text = "&Cancel"
        Me.btnCancel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Location = New System.Drawing.Point(11, 13)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(213, 14)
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
        Me.btnCompress.Location = New System.Drawing.Point(461, 8)
        Me.btnCompress.Name = "btnCompress"
        Me.btnCompress.Selectable = True
        Me.btnCompress.Selected = False
        Me.btnCompress.SelectedColor = System.Drawing.Color.LightGray
        Me.btnCompress.Size = New System.Drawing.Size(88, 28)
        Me.btnCompress.TabIndex = 2
        Me.btnCompress.Text = "&Ok"
        Me.btnCompress.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lstTarget
        '
        Me.lstTarget.BackColor = System.Drawing.Color.White
        Me.lstTarget.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader6, Me.ColumnHeader1, Me.ColumnHeader2, Me.ColumnHeader3, Me.ColumnHeader4})
        Me.lstTarget.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstTarget.Location = New System.Drawing.Point(3, 222)
        Me.lstTarget.Name = "lstTarget"
        Me.lstTarget.Size = New System.Drawing.Size(552, 171)
        Me.lstTarget.TabIndex = 4
        Me.lstTarget.TabStop = False
        Me.lstTarget.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader6
        '
        Me.ColumnHeader6.Text = "Done"
        Me.ColumnHeader6.Width = 39
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "File Name"
        Me.ColumnHeader1.Width = 219
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "Original Size"
        Me.ColumnHeader2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColumnHeader2.Width = 90
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "Compressed Size"
        Me.ColumnHeader3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColumnHeader3.Width = 115
        '
        'ColumnHeader4
        '
        Me.ColumnHeader4.Text = "%Compressed "
        Me.ColumnHeader4.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColumnHeader4.Width = 85
        '
        'Panel1
        '
        Me.Panel1.BackgroundImage = CType(resources.GetObject("Panel1.BackgroundImage"), System.Drawing.Image)
        Me.Panel1.Controls.Add(Me.Label7)
        Me.Panel1.Controls.Add(Me.Image4)
        Me.Panel1.Controls.Add(Me.ListBox1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(558, 60)
        Me.Panel1.TabIndex = 86
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.SystemColors.Control
        Me.Label7.BackgroundImage = CType(resources.GetObject("Label7.BackgroundImage"), System.Drawing.Image)
        Me.Label7.Location = New System.Drawing.Point(421, 7)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(136, 43)
        Me.Label7.TabIndex = 31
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
        'pnlProcessing
        '
        Me.pnlProcessing.Controls.Add(Me.pBarImage)
        Me.pnlProcessing.Controls.Add(Me.pBarPresentation)
        Me.pnlProcessing.Controls.Add(Me.lblImage)
        Me.pnlProcessing.Controls.Add(Me.lblSlide)
        Me.pnlProcessing.Location = New System.Drawing.Point(231, 76)
        Me.pnlProcessing.Name = "pnlProcessing"
        Me.pnlProcessing.Size = New System.Drawing.Size(312, 140)
        Me.pnlProcessing.TabIndex = 87
        '
        'pBarImage
        '
        Me.pBarImage.Location = New System.Drawing.Point(7, 108)
        Me.pBarImage.Name = "pBarImage"
        Me.pBarImage.Size = New System.Drawing.Size(279, 10)
        Me.pBarImage.TabIndex = 76
        '
        'pBarPresentation
        '
        Me.pBarPresentation.Location = New System.Drawing.Point(7, 53)
        Me.pBarPresentation.Name = "pBarPresentation"
        Me.pBarPresentation.Size = New System.Drawing.Size(279, 10)
        Me.pBarPresentation.TabIndex = 75
        '
        'lblImage
        '
        Me.lblImage.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblImage.ForeColor = System.Drawing.SystemColors.Highlight
        Me.lblImage.Location = New System.Drawing.Point(7, 84)
        Me.lblImage.Name = "lblImage"
        Me.lblImage.Size = New System.Drawing.Size(279, 16)
        Me.lblImage.TabIndex = 74
        Me.lblImage.Text = "Image"
        Me.lblImage.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblSlide
        '
        Me.lblSlide.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSlide.ForeColor = System.Drawing.SystemColors.Highlight
        Me.lblSlide.Location = New System.Drawing.Point(7, 27)
        Me.lblSlide.Name = "lblSlide"
        Me.lblSlide.Size = New System.Drawing.Size(279, 16)
        Me.lblSlide.TabIndex = 73
        Me.lblSlide.Text = "Label1"
        Me.lblSlide.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'pnlProcessedOuter
        '
        Me.pnlProcessedOuter.BackColor = System.Drawing.Color.White
        Me.pnlProcessedOuter.Controls.Add(Me.PicFinal)
        Me.pnlProcessedOuter.Controls.Add(Me.pnlProcessed)
        Me.pnlProcessedOuter.Location = New System.Drawing.Point(7, 68)
        Me.pnlProcessedOuter.Name = "pnlProcessedOuter"
        Me.pnlProcessedOuter.Size = New System.Drawing.Size(544, 150)
        Me.pnlProcessedOuter.TabIndex = 88
        Me.pnlProcessedOuter.Visible = False
        '
        'PicFinal
        '
        Me.PicFinal.BackColor = System.Drawing.Color.White
        Me.PicFinal.Image = CType(resources.GetObject("PicFinal.Image"), System.Drawing.Image)
        Me.PicFinal.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.PicFinal.Location = New System.Drawing.Point(28, 48)
        Me.PicFinal.Name = "PicFinal"
        Me.PicFinal.Size = New System.Drawing.Size(74, 64)
        Me.PicFinal.TabIndex = 12
        Me.PicFinal.TabStop = False
        '
        'pnlProcessed
        '
        Me.pnlProcessed.BackColor = System.Drawing.Color.White
        Me.pnlProcessed.Controls.Add(Me.lbl14)
        Me.pnlProcessed.Controls.Add(Me.lbl13)
        Me.pnlProcessed.Controls.Add(Me.lbl12)
        Me.pnlProcessed.Controls.Add(Me.lbl5)
        Me.pnlProcessed.Controls.Add(Me.lbl4)
        Me.pnlProcessed.Controls.Add(Me.lbl3)
        Me.pnlProcessed.Controls.Add(Me.lbl2)
        Me.pnlProcessed.Controls.Add(Me.lbl11)
        Me.pnlProcessed.Controls.Add(Me.lbl1)
        Me.pnlProcessed.Location = New System.Drawing.Point(120, 9)
        Me.pnlProcessed.Name = "pnlProcessed"
        Me.pnlProcessed.Size = New System.Drawing.Size(416, 135)
        Me.pnlProcessed.TabIndex = 11
        '
        'lbl14
        '
        Me.lbl14.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl14.ForeColor = System.Drawing.SystemColors.Highlight
        Me.lbl14.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lbl14.Location = New System.Drawing.Point(310, 88)
        Me.lbl14.Name = "lbl14"
        Me.lbl14.Size = New System.Drawing.Size(80, 16)
        Me.lbl14.TabIndex = 81
        Me.lbl14.Text = "68.03 %"
        Me.lbl14.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lbl13
        '
        Me.lbl13.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl13.ForeColor = System.Drawing.SystemColors.Highlight
        Me.lbl13.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lbl13.Location = New System.Drawing.Point(310, 64)
        Me.lbl13.Name = "lbl13"
        Me.lbl13.Size = New System.Drawing.Size(80, 16)
        Me.lbl13.TabIndex = 80
        Me.lbl13.Text = "1.10 MB"
        Me.lbl13.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lbl12
        '
        Me.lbl12.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl12.ForeColor = System.Drawing.SystemColors.Highlight
        Me.lbl12.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lbl12.Location = New System.Drawing.Point(310, 40)
        Me.lbl12.Name = "lbl12"
        Me.lbl12.Size = New System.Drawing.Size(80, 16)
        Me.lbl12.TabIndex = 79
        Me.lbl12.Text = "3.43 MB"
        Me.lbl12.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lbl5
        '
        Me.lbl5.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl5.ForeColor = System.Drawing.SystemColors.Highlight
        Me.lbl5.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lbl5.Location = New System.Drawing.Point(16, 112)
        Me.lbl5.Name = "lbl5"
        Me.lbl5.Size = New System.Drawing.Size(380, 16)
        Me.lbl5.TabIndex = 78
        Me.lbl5.Text = "22 Seconds to compress"
        Me.lbl5.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lbl4
        '
        Me.lbl4.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl4.ForeColor = System.Drawing.SystemColors.Highlight
        Me.lbl4.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lbl4.Location = New System.Drawing.Point(16, 88)
        Me.lbl4.Name = "lbl4"
        Me.lbl4.Size = New System.Drawing.Size(256, 16)
        Me.lbl4.TabIndex = 77
        Me.lbl4.Text = "Files reduced by"
        Me.lbl4.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lbl3
        '
        Me.lbl3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl3.ForeColor = System.Drawing.SystemColors.Highlight
        Me.lbl3.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lbl3.Location = New System.Drawing.Point(16, 64)
        Me.lbl3.Name = "lbl3"
        Me.lbl3.Size = New System.Drawing.Size(256, 16)
        Me.lbl3.TabIndex = 76
        Me.lbl3.Text = "Compressed File Size"
        Me.lbl3.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lbl2
        '
        Me.lbl2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl2.ForeColor = System.Drawing.SystemColors.Highlight
        Me.lbl2.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lbl2.Location = New System.Drawing.Point(16, 40)
        Me.lbl2.Name = "lbl2"
        Me.lbl2.Size = New System.Drawing.Size(256, 16)
        Me.lbl2.TabIndex = 75
        Me.lbl2.Text = "Original File Size"
        Me.lbl2.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lbl11
        '
        Me.lbl11.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl11.ForeColor = System.Drawing.SystemColors.Highlight
        Me.lbl11.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lbl11.Location = New System.Drawing.Point(310, 16)
        Me.lbl11.Name = "lbl11"
        Me.lbl11.Size = New System.Drawing.Size(80, 16)
        Me.lbl11.TabIndex = 74
        Me.lbl11.Text = "1"
        Me.lbl11.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lbl1
        '
        Me.lbl1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl1.ForeColor = System.Drawing.SystemColors.Highlight
        Me.lbl1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lbl1.Location = New System.Drawing.Point(16, 16)
        Me.lbl1.Name = "lbl1"
        Me.lbl1.Size = New System.Drawing.Size(256, 16)
        Me.lbl1.TabIndex = 73
        Me.lbl1.Text = "Number of Presentations Compressed"
        Me.lbl1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'frmProgress
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 14)
        Me.BackColor = System.Drawing.SystemColors.Window
        Me.ClientSize = New System.Drawing.Size(558, 419)
        Me.ControlBox = False
        Me.Controls.Add(Me.pnlProcessing)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.LeadCompress)
        Me.Controls.Add(Me.LeadThumbNail)
        Me.Controls.Add(Me.sBar)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.pnlRight)
        Me.Controls.Add(Me.lstTarget)
        Me.Controls.Add(Me.pnlProcessedOuter)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmProgress"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "ObriRa Progress"
        CType(Me.sBarPnlMessage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sBarPnlSlideOf, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sBarPnlImageOf, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel3.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.pnlProcessing.ResumeLayout(False)
        Me.pnlProcessedOuter.ResumeLayout(False)
        Me.pnlProcessed.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

#End Region

End Class
