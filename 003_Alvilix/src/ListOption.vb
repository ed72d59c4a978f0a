' Shows compression options as a three-group tree in which each leaf's image index holds its
' state, and copies them to and from the shared settings in basInitialization.
' PopulateDisplayTextOfCtrl builds the tree and calls InitializeSettings to mark the leaves that
' match the current settings. Mouse clicks then change the marks, and SaveSettings reads them back
' into the settings. Leaves in the first and third groups act as option buttons (image 0 selected,
' 1 not), and leaves in the second group act as check boxes (image 3 checked, 4 not). Group nodes
' use image 2 and ignore clicks, and leaves are found by display text, so the resource texts must
' differ from one another.
Option Strict On
Option Explicit On 

Imports System.Drawing
Imports System.Windows.Forms

Partial Public Class ListOption

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Builds and marks the tree, expands every group so all leaves show, and scrolls to the first
    ''' node; any exception, such as Nodes(0) failing on an empty tree, is swallowed so loading goes
    ''' on.
    ''' </summary>
    Private Sub UserControl1_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            'populate the display text of the controls
            PopulateDisplayTextOfCtrl()
            Me.TreeView1.ExpandAll()
            'to activate the scroll bar
            Me.TreeView1.Nodes(0).EnsureVisible()
        Catch ex As System.Exception
        End Try
    End Sub

    ''' <summary>
    ''' Clears every selected sibling of oNode except oNode itself, which gives option-button
    ''' behaviour within one group; oNode must be a leaf, because a top-level node has no Parent.
    ''' </summary>
    Private Sub UncheckOthers(ByVal oNode As TreeNode)
        Dim iIndex As Integer = oNode.Index
        For Each oChildNode As TreeNode In oNode.Parent.Nodes
            If oChildNode.Index <> iIndex And oChildNode.ImageIndex = 0 Then
                oChildNode.ImageIndex = 1
                oChildNode.SelectedImageIndex = 1
            End If
        Next
    End Sub

    ''' <summary>
    ''' Resets only the check-box leaves (image 3 to 4); option-button leaves keep their state and
    ''' are set later by SearchTreeByName, which clears their siblings.
    ''' </summary>
    Private Sub UncheckAll()
        For Each oNode As TreeNode In Me.TreeView1.Nodes
            For Each oChildNode As TreeNode In oNode.Nodes
                If oChildNode.ImageIndex = 3 Then
                    oChildNode.ImageIndex = 4
                    oChildNode.SelectedImageIndex = 4
                End If
            Next
        Next
    End Sub

    ''' <summary>
    ''' Returns True at the first sibling that is either oNode itself or has selected image 0, and
    ''' False only if the loop ends without finding one. Since oNode is among its parent's nodes,
    ''' the loop reaches it at the latest, so a selected oNode yields True.
    ''' </summary>
    Private Function CheckSelectedValue(ByVal oNode As TreeNode) As Boolean
        Dim blnCheck As Boolean
        Dim iIndex As Integer = oNode.Index
        For Each oChildNode As TreeNode In oNode.Parent.Nodes
            If oChildNode.Index <> iIndex And oChildNode.SelectedImageIndex <> 0 Then
                blnCheck = False
            Else
                blnCheck = True
                Exit For
            End If
        Next
        Return blnCheck
    End Function

    ''' <summary>
    ''' Keeps the tree as wide as the control and 40 pixels shorter than it, and the group box as
    ''' wide as the tree.
    ''' </summary>
    Private Sub ListOption_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        TreeView1.Width = Me.Width
        TreeView1.Height = Me.Height - 40
        GroupBox1.Width = TreeView1.Width
    End Sub

    Private Sub TreeView1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TreeView1.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Left Then
            ' Finds the node under the cursor in tree coordinates; a click on empty space gives
            ' Nothing and changes nothing.
            Dim oNode As TreeNode = TreeView1.GetNodeAt(TreeView1.PointToClient(Cursor.Position))
            If oNode Is Nothing = False Then
                If oNode.ImageIndex = 0 Or oNode.ImageIndex = 1 Then
                    ' A click on the selected option keeps it selected, because CheckSelectedValue
                    ' returns True here and the deselect branch is skipped.
                    If oNode.ImageIndex = 0 Then
                        Dim blnCheck As Boolean = CheckSelectedValue(oNode)
                        If blnCheck = False Then
                            oNode.ImageIndex = 1
                            oNode.SelectedImageIndex = 1
                            UncheckOthers(oNode)
                        End If
                    Else
                        ' Selecting an unselected option clears whichever sibling in the same
                        ' group was selected before.
                        oNode.ImageIndex = 0
                        oNode.SelectedImageIndex = 0
                        UncheckOthers(oNode)
                    End If
                ElseIf oNode.ImageIndex = 3 Or oNode.ImageIndex = 4 Then
                    ' Check boxes simply toggle between image 3 and image 4.
                    If oNode.ImageIndex = 3 Then
                        oNode.ImageIndex = 4
                        oNode.SelectedImageIndex = 4
                    Else
                        oNode.ImageIndex = 3
                        oNode.SelectedImageIndex = 3
                    End If
                End If
            End If
        End If
    End Sub

    'Search Node by its name
    Private Sub SearchTreeByName(ByVal sNode As String)
        ' Selects the first leaf whose text equals sNode exactly (binary StrComp) and then stops;
        ' it never clears a mark, and an unknown name changes nothing.
        For Each oParentNode As TreeNode In TreeView1.Nodes
            For Each ChildNode As TreeNode In oParentNode.Nodes
                If StrComp(ChildNode.Text, sNode) = 0 Then
                    If ChildNode.ImageIndex = 0 Or ChildNode.ImageIndex = 1 Then
                        If ChildNode.ImageIndex = 0 Then
                            Exit Sub
                        Else
                            ' Example: if the TrItm13 leaf was selected and sNode is the TrItm12
                            ' text, the TrItm12 leaf becomes image 0 and UncheckOthers turns the
                            ' TrItm13 leaf back to image 1.
                            ChildNode.ImageIndex = 0
                            ChildNode.SelectedImageIndex = 0
                            UncheckOthers(ChildNode)
                            Exit Sub
                        End If
                    ElseIf ChildNode.ImageIndex = 3 Or ChildNode.ImageIndex = 4 Then
                        If ChildNode.ImageIndex = 3 Then
                            Exit Sub
                        Else
                            ChildNode.ImageIndex = 3
                            ChildNode.SelectedImageIndex = 3
                            Exit Sub
                        End If
                    End If
                End If
            Next
        Next
    End Sub

    'Get the value by search its relative name
    Private Function GetValueByName(ByVal sNode As String) As Boolean
        ' Returns True if any leaf with text sNode is selected or checked (image 0 or 3), and
        ' False if no leaf has that text.
        For Each oParentNode As TreeNode In TreeView1.Nodes
            For Each ChildNode As TreeNode In oParentNode.Nodes
                If StrComp(ChildNode.Text, sNode) = 0 Then
                    If ChildNode.ImageIndex = 0 Or ChildNode.ImageIndex = 3 Then
                        Return True
                    End If
                End If
            Next
        Next
        Return False
    End Function

    'Set the current Standard Compression into list control
    Public Sub InitializeSettings()
        'Set the defult value as uncheck
        UncheckAll()
        ' Only the two listed tactics select a leaf; any other value leaves the first group as it
        ' is, which after a fresh build means nothing is selected.
        Select Case basInitialization.gsAlgorithmTactic
            Case basInitialization.ALGORITHM_TACTIC.COMPRESSION_TACTIC_A
                SearchTreeByName(ResourceMessages.LstOpt_TrItm3())
            Case basInitialization.ALGORITHM_TACTIC.COMPRESSION_TACTIC_B
                SearchTreeByName(ResourceMessages.LstOpt_TrItm2())
        End Select
        With basInitialization.objCurrStandardCompression
            ' UncheckAll ran first, so each flag that is False leaves its check box clear.
            If .ImageCompressMaster = True Then SearchTreeByName(ResourceMessages.LstOpt_TrItm5())
            If .ImageResizeOversized = True Then SearchTreeByName(ResourceMessages.LstOpt_TrItm6())
            If .ImageCropOversized = True Then SearchTreeByName(ResourceMessages.LstOpt_TrItm7())
            If .OptimizeOLEEmbedded = True Then SearchTreeByName(ResourceMessages.LstOpt_TrItm8())
            If .DeleteEmtpyShapes = True Then SearchTreeByName(ResourceMessages.LstOpt_TrItm9())
            Select Case .ImageDPI
                Case basInitialization.IMAGE_DPI.IMAGE_DPI_300
                    SearchTreeByName(ResourceMessages.LstOpt_TrItm12())
                Case basInitialization.IMAGE_DPI.IMAGE_DPI_200
                    SearchTreeByName(ResourceMessages.LstOpt_TrItm13())
                Case basInitialization.IMAGE_DPI.IMAGE_DPI_150
                    SearchTreeByName(ResourceMessages.LstOpt_TrItm14())
                Case basInitialization.IMAGE_DPI.IMAGE_DPI_96
                    SearchTreeByName(ResourceMessages.LstOpt_TrItm15())
                Case basInitialization.IMAGE_DPI.IMAGE_DPI_64
                    SearchTreeByName(ResourceMessages.LstOpt_TrItm16())
                ' Any other DPI value, including IMAGE_DPI_AUTO, selects the first leaf of the
                ' third group.
                Case Else
                    SearchTreeByName(ResourceMessages.LstOpt_TrItm11())
            End Select
        End With
    End Sub

    'Save all setting parameter after user click the OK button
    Public Sub SaveSettings()
        'Save the algorithm first
        If GetValueByName(ResourceMessages.LstOpt_TrItm3()) = True Then
            ' Reached when the TrItm3 leaf is selected; when neither of the two options is
            ' selected, gsAlgorithmTactic keeps its earlier value.
            basInitialization.gsAlgorithmTactic = basInitialization.ALGORITHM_TACTIC.COMPRESSION_TACTIC_A
        ElseIf GetValueByName(ResourceMessages.LstOpt_TrItm2()) = True Then
            basInitialization.gsAlgorithmTactic = basInitialization.ALGORITHM_TACTIC.COMPRESSION_TACTIC_B
        End If
        With basInitialization.objCurrStandardCompression
            ' Each flag is overwritten from its check box, so an unchecked box or a leaf text that
            ' is not found gives False.
            .ImageCompressMaster = GetValueByName(ResourceMessages.LstOpt_TrItm5())
            .ImageResizeOversized = GetValueByName(ResourceMessages.LstOpt_TrItm6())
            .ImageCropOversized = GetValueByName(ResourceMessages.LstOpt_TrItm7())
            .OptimizeOLEEmbedded = GetValueByName(ResourceMessages.LstOpt_TrItm8())
            .DeleteEmtpyShapes = GetValueByName(ResourceMessages.LstOpt_TrItm9())
            'Save the DPI
            If GetValueByName(ResourceMessages.LstOpt_TrItm12()) = True Then
                .ImageDPI = basInitialization.IMAGE_DPI.IMAGE_DPI_300
            ElseIf GetValueByName(ResourceMessages.LstOpt_TrItm13()) = True Then
                .ImageDPI = basInitialization.IMAGE_DPI.IMAGE_DPI_200
            ElseIf GetValueByName(ResourceMessages.LstOpt_TrItm14()) = True Then
                .ImageDPI = basInitialization.IMAGE_DPI.IMAGE_DPI_150
            ElseIf GetValueByName(ResourceMessages.LstOpt_TrItm15()) = True Then
                .ImageDPI = basInitialization.IMAGE_DPI.IMAGE_DPI_96
            ElseIf GetValueByName(ResourceMessages.LstOpt_TrItm16()) = True Then
                .ImageDPI = basInitialization.IMAGE_DPI.IMAGE_DPI_64
            Else
                ' When none of the five DPI leaves is selected, meaning the first leaf of the
                ' group or nothing is selected, IMAGE_DPI_AUTO is stored; this mirrors the Case
                ' Else in InitializeSettings.
                .ImageDPI = basInitialization.IMAGE_DPI.IMAGE_DPI_AUTO
            End If
        End With
    End Sub

    'to populate the displaying text
    Public Sub PopulateDisplayTextOfCtrl()
        ' Any failure while building or marking is swallowed, which can leave the tree partly
        ' filled.
        Try
            'File Size Tree
            Me.Label1.Text = ResourceMessages.LstOpt_lbl1_txt()
            ' Clearing before AddRange lets this method run again without duplicating nodes;
            ' unsaved marks are lost and are reloaded from the settings by InitializeSettings.
            TreeView1.Nodes.Clear()
            ' Builds three groups with image 2: two option leaves (image 1), five check-box leaves
            ' (image 4) and six option leaves (image 1), so every leaf starts unselected or
            ' unchecked.
            Me.TreeView1.Nodes.AddRange(New System.Windows.Forms.TreeNode() {New System.Windows.Forms.TreeNode(ResourceMessages.LstOpt_TrItm1(), 2, 2, New System.Windows.Forms.TreeNode() {New System.Windows.Forms.TreeNode(ResourceMessages.LstOpt_TrItm2(), 1, 1), New System.Windows.Forms.TreeNode(ResourceMessages.LstOpt_TrItm3(), 1, 1)}), New System.Windows.Forms.TreeNode(ResourceMessages.LstOpt_TrItm4(), 2, 2, New System.Windows.Forms.TreeNode() {New System.Windows.Forms.TreeNode(ResourceMessages.LstOpt_TrItm5(), 4, 4), New System.Windows.Forms.TreeNode(ResourceMessages.LstOpt_TrItm6(), 4, 4), New System.Windows.Forms.TreeNode(ResourceMessages.LstOpt_TrItm7(), 4, 4), New System.Windows.Forms.TreeNode(ResourceMessages.LstOpt_TrItm8(), 4, 4), New System.Windows.Forms.TreeNode(ResourceMessages.LstOpt_TrItm9(), 4, 4)}), New System.Windows.Forms.TreeNode(ResourceMessages.LstOpt_TrItm10(), 2, 2, New System.Windows.Forms.TreeNode() {New System.Windows.Forms.TreeNode(ResourceMessages.LstOpt_TrItm11(), 1, 1), New System.Windows.Forms.TreeNode(ResourceMessages.LstOpt_TrItm12(), 1, 1), New System.Windows.Forms.TreeNode(ResourceMessages.LstOpt_TrItm13(), 1, 1), New System.Windows.Forms.TreeNode(ResourceMessages.LstOpt_TrItm14(), 1, 1), New System.Windows.Forms.TreeNode(ResourceMessages.LstOpt_TrItm15(), 1, 1), New System.Windows.Forms.TreeNode(ResourceMessages.LstOpt_TrItm16(), 1, 1)})})
            ' Must run after the build, because it marks leaves by looking up their texts.
            InitializeSettings()
        Catch
        End Try
    End Sub
End Class
