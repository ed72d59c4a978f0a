Partial Class ctrlLogo
    Inherits System.Windows.Forms.UserControl

#Region " Windows Form Designer generated code "

    'UserControl overrides dispose to clean up the component list.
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

    Friend WithEvents picBTLogo As System.Windows.Forms.PictureBox
    Friend WithEvents picBlueSqdAnn As System.Windows.Forms.PictureBox
    Friend WithEvents PicRalveNor As System.Windows.Forms.PictureBox
    Friend WithEvents PicBlitxBoxAnn As System.Windows.Forms.PictureBox
    Friend WithEvents picDellLogo As System.Windows.Forms.PictureBox
    Friend WithEvents picAvn417 As System.Windows.Forms.PictureBox
    Friend WithEvents picSelleTor As System.Windows.Forms.PictureBox
    Friend WithEvents picSaturn As System.Windows.Forms.PictureBox
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(ctrlLogo))
        Me.picBTLogo = New System.Windows.Forms.PictureBox
        Me.picBlueSqdAnn = New System.Windows.Forms.PictureBox
        Me.PicRalveNor = New System.Windows.Forms.PictureBox
        Me.PicBlitxBoxAnn = New System.Windows.Forms.PictureBox
        Me.picDellLogo = New System.Windows.Forms.PictureBox
        Me.picAvn417 = New System.Windows.Forms.PictureBox
        Me.picSelleTor = New System.Windows.Forms.PictureBox
        Me.picSaturn = New System.Windows.Forms.PictureBox
        Me.SuspendLayout()
        '
        'picBTLogo
        '
        Me.picBTLogo.Anchor = (System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left)
        Me.picBTLogo.BackColor = System.Drawing.Color.Transparent
        Me.picBTLogo.Image = CType(resources.GetObject("picBTLogo.Image"), System.Drawing.Image)
        Me.picBTLogo.Location = New System.Drawing.Point(64, 2)
        Me.picBTLogo.Name = "picBTLogo"
        Me.picBTLogo.Size = New System.Drawing.Size(76, 44)
        Me.picBTLogo.TabIndex = 0
        Me.picBTLogo.TabStop = False
        '
        'picBlueSqdAnn
        '
        Me.picBlueSqdAnn.Anchor = (System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left)
        Me.picBlueSqdAnn.BackColor = System.Drawing.Color.Transparent
        Me.picBlueSqdAnn.Image = CType(resources.GetObject("picBlueSqdAnn.Image"), System.Drawing.Image)
        Me.picBlueSqdAnn.Location = New System.Drawing.Point(100, 2)
        Me.picBlueSqdAnn.Name = "picBlueSqdAnn"
        Me.picBlueSqdAnn.Size = New System.Drawing.Size(40, 44)
        Me.picBlueSqdAnn.TabIndex = 1
        Me.picBlueSqdAnn.TabStop = False
        '
        'PicRalveNor
        '
        Me.PicRalveNor.BackColor = System.Drawing.Color.Transparent
        Me.PicRalveNor.Image = CType(resources.GetObject("PicRalveNor.Image"), System.Drawing.Image)
        Me.PicRalveNor.Location = New System.Drawing.Point(4, 2)
        Me.PicRalveNor.Name = "PicRalveNor"
        Me.PicRalveNor.Size = New System.Drawing.Size(132, 44)
        Me.PicRalveNor.TabIndex = 2
        Me.PicRalveNor.TabStop = False
        '
        'PicBlitxBoxAnn
        '
        Me.PicBlitxBoxAnn.BackColor = System.Drawing.Color.Transparent
        Me.PicBlitxBoxAnn.Image = CType(resources.GetObject("PicBlitxBoxAnn.Image"), System.Drawing.Image)
        Me.PicBlitxBoxAnn.Location = New System.Drawing.Point(6, 2)
        Me.PicBlitxBoxAnn.Name = "PicBlitxBoxAnn"
        Me.PicBlitxBoxAnn.Size = New System.Drawing.Size(132, 44)
        Me.PicBlitxBoxAnn.TabIndex = 3
        Me.PicBlitxBoxAnn.TabStop = False
        '
        'picDellLogo
        '
        Me.picDellLogo.BackColor = System.Drawing.Color.Transparent
        Me.picDellLogo.Image = CType(resources.GetObject("picDellLogo.Image"), System.Drawing.Image)
        Me.picDellLogo.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.picDellLogo.Location = New System.Drawing.Point(6, 2)
        Me.picDellLogo.Name = "picDellLogo"
        Me.picDellLogo.Size = New System.Drawing.Size(130, 44)
        Me.picDellLogo.TabIndex = 86
        Me.picDellLogo.TabStop = False
        '
        'picAvn417
        '
        Me.picAvn417.Anchor = (System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left)
        Me.picAvn417.BackColor = System.Drawing.Color.Transparent
        Me.picAvn417.Image = CType(resources.GetObject("picAvn417.Image"), System.Drawing.Image)
        Me.picAvn417.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.picAvn417.Location = New System.Drawing.Point(90, 1)
        Me.picAvn417.Name = "picAvn417"
        Me.picAvn417.Size = New System.Drawing.Size(44, 44)
        Me.picAvn417.TabIndex = 90
        Me.picAvn417.TabStop = False
        '
        'picSelleTor
        '
        Me.picSelleTor.BackColor = System.Drawing.Color.Transparent
        Me.picSelleTor.Image = CType(resources.GetObject("picSelleTor.Image"), System.Drawing.Image)
        Me.picSelleTor.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.picSelleTor.Location = New System.Drawing.Point(5, 3)
        Me.picSelleTor.Name = "picSelleTor"
        Me.picSelleTor.Size = New System.Drawing.Size(132, 44)
        Me.picSelleTor.TabIndex = 91
        Me.picSelleTor.TabStop = False
        '
        'picSaturn
        '
        Me.picSaturn.Anchor = (System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left)
        Me.picSaturn.BackColor = System.Drawing.Color.Transparent
        Me.picSaturn.Image = CType(resources.GetObject("picSaturn.Image"), System.Drawing.Image)
        Me.picSaturn.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.picSaturn.Location = New System.Drawing.Point(105, 2)
        Me.picSaturn.Name = "picSaturn"
        Me.picSaturn.Size = New System.Drawing.Size(32, 44)
        Me.picSaturn.TabIndex = 92
        Me.picSaturn.TabStop = False
        '
        'ctrlLogo
        '
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.Controls.Add(Me.picSaturn)
        Me.Controls.Add(Me.picSelleTor)
        Me.Controls.Add(Me.picDellLogo)
        Me.Controls.Add(Me.picAvn417)
        Me.Controls.Add(Me.PicBlitxBoxAnn)
        Me.Controls.Add(Me.PicRalveNor)
        Me.Controls.Add(Me.picBlueSqdAnn)
        Me.Controls.Add(Me.picBTLogo)
        Me.Name = "ctrlLogo"
        Me.Size = New System.Drawing.Size(144, 48)
        Me.ResumeLayout(False)

    End Sub

#End Region

End Class
