Partial Class CompressOptions
    Inherits System.Windows.Forms.UserControl

#Region " Windows Form Designer generated code "

    Private components As System.ComponentModel.IContainer
    Friend WithEvents treeOptions As System.Windows.Forms.TreeView
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList

    'UserControl overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(CompressOptions))
        Me.treeOptions = New System.Windows.Forms.TreeView
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.SuspendLayout()
        '
        'treeOptions
        '
        Me.treeOptions.BackColor = System.Drawing.SystemColors.InactiveCaptionText
        Me.treeOptions.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.treeOptions.ImageList = Me.ImageList1
        Me.treeOptions.Location = New System.Drawing.Point(16, 8)
        Me.treeOptions.Name = "treeOptions"
        Me.treeOptions.Size = New System.Drawing.Size(224, 224)
        Me.treeOptions.TabIndex = 0
        '
        'ImageList1
        '
        Me.ImageList1.ImageSize = New System.Drawing.Size(16, 16)
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        '
        'CompressOptions
        '
        Me.Controls.Add(Me.treeOptions)
        Me.Name = "CompressOptions"
        Me.Size = New System.Drawing.Size(264, 240)
        Me.ResumeLayout(False)

    End Sub

#End Region

End Class
