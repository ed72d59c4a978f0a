Partial Public Class ListOption
    Inherits System.Windows.Forms.UserControl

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

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TreeView1 As System.Windows.Forms.TreeView
<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(ListOption))
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.TreeView1 = New System.Windows.Forms.TreeView
        Me.SuspendLayout()
        '
        'ImageList1
        '
        Me.ImageList1.ImageSize = New System.Drawing.Size(36, 17)
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        '
        'GroupBox1
        '
        Me.GroupBox1.Location = New System.Drawing.Point(-3, 22)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(323, 48)
        Me.GroupBox1.TabIndex = 4
        Me.GroupBox1.TabStop = False
        '
        'Label1
        '
        Me.Label1.ForeColor = System.Drawing.SystemColors.Highlight
        Me.Label1.Location = New System.Drawing.Point(4, 4)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(416, 16)
        Me.Label1.TabIndex = 6
        Me.Label1.Text = "Presentation Compression"
        '
        'TreeView1
        '
        Me.TreeView1.BackColor = System.Drawing.Color.FromArgb(CType(CType(206, Byte), Integer), CType(CType(207, Byte), Integer), CType(CType(206, Byte), Integer))
        Me.TreeView1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TreeView1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TreeView1.ImageList = Me.ImageList1
        Me.TreeView1.Location = New System.Drawing.Point(-1, 29)
        Me.TreeView1.Name = "TreeView1"
        Me.TreeView1.Nodes.AddRange(New System.Windows.Forms.TreeNode() {New System.Windows.Forms.TreeNode("Compression Method", 2, 2, New System.Windows.Forms.TreeNode() {New System.Windows.Forms.TreeNode("Reduction in File Size (*recommended)", 1, 1), New System.Windows.Forms.TreeNode("Image Smooth", 1, 1)}), New System.Windows.Forms.TreeNode("Other Compression Option", 2, 2, New System.Windows.Forms.TreeNode() {New System.Windows.Forms.TreeNode("Compress Images on Master Slide", 4, 4), New System.Windows.Forms.TreeNode("Resize Images to Size Needed", 4, 4), New System.Windows.Forms.TreeNode("Crop OverSized Images", 4, 4), New System.Windows.Forms.TreeNode("Optimise OLE Linked and Embedded Objects", 4, 4), New System.Windows.Forms.TreeNode("Delete Empty TextBoxes and AutoShapes", 4, 4)}), New System.Windows.Forms.TreeNode("Dots Per Inch", 2, 2, New System.Windows.Forms.TreeNode() {New System.Windows.Forms.TreeNode("Auto-Adjust DPI According to Compression Level", 1, 1), New System.Windows.Forms.TreeNode("300 DPI", 1, 1), New System.Windows.Forms.TreeNode("200 DPI (Print Quality)", 1, 1), New System.Windows.Forms.TreeNode("150 DPI", 1, 1), New System.Windows.Forms.TreeNode("96 DPI (Web Quality)", 1, 1), New System.Windows.Forms.TreeNode("64 DPI", 1, 1)})})
        Me.TreeView1.ShowPlusMinus = False
        Me.TreeView1.ShowRootLines = False
        Me.TreeView1.Size = New System.Drawing.Size(321, 128)
        Me.TreeView1.TabIndex = 7
        '
        'ListOption
        '
        Me.Controls.Add(Me.TreeView1)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.GroupBox1)
        Me.Name = "ListOption"
        Me.Size = New System.Drawing.Size(320, 160)
        Me.ResumeLayout(False)

    End Sub

End Class
