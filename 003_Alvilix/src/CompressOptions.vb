Option Strict On
Option Explicit On 

Public Class CompressOptions

    ''' <summary>
    ''' Ticks live only in the node image index, not in TreeNode.Checked, so clicking a child flips
    ''' its image between the two tick images. Root nodes have no Parent and keep their group icon.
    ''' </summary>
    Private Sub treeOptions_BeforeSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewCancelEventArgs) Handles treeOptions.BeforeSelect
        If (Not (e.Node.Parent Is Nothing)) AndAlso e.Action = TreeViewAction.ByMouse Then
            If (e.Node.ImageIndex = c_imgCheckFalse) Then
                e.Node.ImageIndex = c_imgCheckTrue
            Else
                e.Node.ImageIndex = c_imgCheckFalse
            End If
            e.Node.SelectedImageIndex = e.Node.ImageIndex
            e.Cancel = True
        End If
    End Sub

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    ''' <summary>
    ''' Indices into ImageList1, so their order must match the image order in its stream.
    ''' </summary>
    Private Const c_imgCheckFalse As Integer = 0
    Private Const c_imgCheckTrue As Integer = 1
    Private Const c_imgPicture As Integer = 2
    Private Const c_imgLightning As Integer = 3

    Private Sub CompressOptions_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        'set the dimensions of the controls
        ResizeMe()

        'add entries to our options list
        FillOptionsList()

    End Sub

    Private Sub CompressOptions_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize

        'keep the controls dimensions up2date
        ResizeMe()

    End Sub

    Private Sub FillOptionsList()

        With treeOptions
            ' The built-in check boxes are off because the node image carries the tick state.
            .CheckBoxes = False
            .HotTracking = True
            .ShowLines = True
            .ShowPlusMinus = False
            .ShowRootLines = False
            .Nodes.Clear()
        End With

        Dim RootNode As System.Windows.Forms.TreeNode

        'add parent nodes
        RootNode = treeOptions.Nodes.Add("Image Optimisations")
        RootNode.ImageIndex = c_imgPicture
        RootNode.SelectedImageIndex = c_imgPicture

        'add the child nodes
        AddCheckedNode(treeOptions, "Compress Images on Master Slide", True, RootNode)
        AddCheckedNode(treeOptions, "Resize Images to Size Needed", True, RootNode)
        AddCheckedNode(treeOptions, "Crop OverSized Images", True, RootNode)

        'add the parent of these nodes
        RootNode = treeOptions.Nodes.Add("Slide Optimisations")
        RootNode.ImageIndex = c_imgLightning
        RootNode.SelectedImageIndex = c_imgLightning

        AddCheckedNode(treeOptions, "Optimise OLE Embedded Objects", True, RootNode)
        AddCheckedNode(treeOptions, "Delete Empty TextBoxes and AutoShapes", True, RootNode)

        ' Plus/minus buttons are hidden, so the groups cannot be collapsed and must start
        ' expanded.
        treeOptions.ExpandAll()

    End Sub

    Private Sub AddCheckedNode(ByVal TreeView As TreeView, ByVal Text As String, ByVal Checked As Boolean, Optional ByVal ParentNode As TreeNode = Nothing)
        ' Add one node, optionally setting it to "Checked".
        Dim nd As TreeNode

        ' With no parent given, the node is added at the root of the tree.
        If Not (ParentNode Is Nothing) Then
            nd = ParentNode.Nodes.Add(Text)
        Else
            nd = TreeView.Nodes.Add(Text)
        End If

        If Checked = True Then
            nd.ImageIndex = c_imgCheckTrue
        Else
            nd.ImageIndex = c_imgCheckFalse
        End If
        nd.SelectedImageIndex = nd.ImageIndex

    End Sub

    Private Sub ResizeMe()
        ' set the sizes and positions to suit the parent forms area

        Try

            ' The tree always fills the whole control, and this runs again on every resize.
            With treeOptions
                .Left = 0
                .Top = 0
                .Height = Me.Height
                .Width = Me.Width
            End With

        Catch
        End Try

    End Sub

End Class
