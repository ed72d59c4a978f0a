Option Strict On
Option Explicit On

Imports System.ComponentModel

''' <summary>
''' The picture button of the dialogs: Image (HoverImage while the mouse is over it) with Text drawn
''' on top, each at its own alignment, and the Click event of any control. Selectable buttons take
''' the focus and click on Space or Enter; Selected paints SelectedColor, and selecting a button
''' clears the others of its GroupKey on the same parent.
''' </summary>
Public Class PictureHoverButton
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Every property setter calls Invalidate, so all drawing happens in OnPaint from the stored
    ''' fields plus two pieces of state: bHover, set by the mouse enter and leave overrides, and
    ''' mSelected, set through Selected. Keyboard input (Space, Enter or the Alt mnemonic) is routed
    ''' into OnClick, so it raises the same Click event as the mouse. RowAndColumn turns a
    ''' ContentAlignment into a 0–2 row and column. AlignedLocation uses that pair to place the
    ''' image and TextFlags uses it to place the text, so both alignments are decoded the same way.
    ''' </summary>
    Private mImage As Image
    Private mHoverImage As Image
    Private mImageAlign As ContentAlignment = ContentAlignment.MiddleCenter
    Private mTextAlign As ContentAlignment = ContentAlignment.MiddleCenter
    Private mBorder As Boolean
    Private mBorderColor As Color = Color.Empty
    Private mHoverColor As Color = Color.Empty
    Private mHoverForeColor As Color = Color.Empty
    Private mSelectedColor As Color = Color.Empty
    Private mSelected As Boolean
    Private mGroupKey As String
    ''' <summary>
    ''' Cleared again on EnabledChanged, and OnPaint applies the hover look only while Enabled, so a
    ''' disabled button never looks hovered.
    ''' </summary>
    Private bHover As Boolean

    Public Sub New()
        MyBase.New()
        ' ResizeRedraw matters because the image position and text layout both depend on
        ' ClientSize; without it a resized button would keep stale drawing.
        Me.SetStyle(ControlStyles.UserPaint Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.ResizeRedraw, True)
        ' The Selectable setter also turns TabStop off, so a new button neither takes focus nor
        ' sits in the Tab order.
        Me.Selectable = False
    End Sub

    ''' <summary>
    ''' These attributes are needed because UserControl hides Text from the designer; without them
    ''' the caption would not show in the property grid or be saved.
    ''' </summary>
    <Browsable(True), EditorBrowsable(EditorBrowsableState.Always), DesignerSerializationVisibility(DesignerSerializationVisibility.Visible)> _
    Public Overrides Property Text() As String
        Get
            Return MyBase.Text
        End Get
        Set(ByVal Value As String)
            MyBase.Text = Value
            ' The text is drawn in OnPaint rather than by the base control, so a new value shows
            ' only after this repaint.
            Me.Invalidate()
        End Set
    End Property

    Public Property Image() As Image
        Get
            Return mImage
        End Get
        Set(ByVal Value As Image)
            mImage = Value
            Me.Invalidate()
        End Set
    End Property

    Public Property HoverImage() As Image
        Get
            Return mHoverImage
        End Get
        Set(ByVal Value As Image)
            mHoverImage = Value
            Me.Invalidate()
        End Set
    End Property

    Public Property ImageAlign() As ContentAlignment
        Get
            Return mImageAlign
        End Get
        Set(ByVal Value As ContentAlignment)
            mImageAlign = Value
            Me.Invalidate()
        End Set
    End Property

    Public Property TextAlign() As ContentAlignment
        Get
            Return mTextAlign
        End Get
        Set(ByVal Value As ContentAlignment)
            mTextAlign = Value
            Me.Invalidate()
        End Set
    End Property

    Public Property Border() As Boolean
        Get
            Return mBorder
        End Get
        Set(ByVal Value As Boolean)
            mBorder = Value
            Me.Invalidate()
        End Set
    End Property

    Public Property BorderColor() As Color
        Get
            Return mBorderColor
        End Get
        Set(ByVal Value As Color)
            mBorderColor = Value
            Me.Invalidate()
        End Set
    End Property

    ''' <summary>
    ''' Back colour while the mouse is over the button; Color.Empty keeps the normal one.
    ''' </summary>
    Public Property HoverColor() As Color
        Get
            Return mHoverColor
        End Get
        Set(ByVal Value As Color)
            mHoverColor = Value
            Me.Invalidate()
        End Set
    End Property

    ''' <summary>
    ''' Text colour while the mouse is over the button; Color.Empty keeps ForeColor.
    ''' </summary>
    Public Property HoverForeColor() As Color
        Get
            Return mHoverForeColor
        End Get
        Set(ByVal Value As Color)
            mHoverForeColor = Value
            Me.Invalidate()
        End Set
    End Property

    Public Property SelectedColor() As Color
        Get
            Return mSelectedColor
        End Get
        Set(ByVal Value As Color)
            mSelectedColor = Value
            Me.Invalidate()
        End Set
    End Property

    ''' <summary>
    ''' Whether the button takes the focus (Focus(), Tab); False by default.
    ''' </summary>
    Public Property Selectable() As Boolean
        Get
            ' The focus setting is kept as the control style bit itself, not in a field.
            Return Me.GetStyle(ControlStyles.Selectable)
        End Get
        Set(ByVal Value As Boolean)
            Me.SetStyle(ControlStyles.Selectable, Value)
            ' TabStop follows the style, so Tab reaches only buttons that can actually take the
            ' focus.
            Me.TabStop = Value
        End Set
    End Property

    ''' <summary>
    ''' Buttons of the same parent that share a key are selected one at a time; Nothing is no group.
    ''' </summary>
    Public Property GroupKey() As String
        Get
            Return mGroupKey
        End Get
        Set(ByVal Value As String)
            mGroupKey = Value
        End Set
    End Property

    Public Property Selected() As Boolean
        Get
            Return mSelected
        End Get
        Set(ByVal Value As Boolean)
            mSelected = Value
            ' Other buttons are cleared only when this one becomes selected, has a key and has a
            ' parent; buttons in other containers are never touched.
            If Value AndAlso mGroupKey IsNot Nothing AndAlso Me.Parent IsNot Nothing Then
                For Each oControl As Control In Me.Parent.Controls
                    Dim oButton As PictureHoverButton = TryCast(oControl, PictureHoverButton)
                    If oButton IsNot Nothing AndAlso oButton IsNot Me AndAlso oButton.GroupKey = mGroupKey Then
                        ' This passes False, so the inner setter skips the loop and the clearing
                        ' cannot recurse; each cleared button repaints itself.
                        oButton.Selected = False
                    End If
                Next
            End If
            Me.Invalidate()
        End Set
    End Property

    Protected Overrides Sub OnMouseEnter(ByVal e As System.EventArgs)
        bHover = True
        Me.Invalidate()
        MyBase.OnMouseEnter(e)
    End Sub

    Protected Overrides Sub OnMouseLeave(ByVal e As System.EventArgs)
        bHover = False
        Me.Invalidate()
        MyBase.OnMouseLeave(e)
    End Sub

    Protected Overrides Sub OnEnabledChanged(ByVal e As System.EventArgs)
        ' Without this, a button disabled while hovered could show the hover look again once
        ' re-enabled, before the mouse moves back in.
        bHover = False
        MyBase.OnEnabledChanged(e)
    End Sub

    Protected Overrides Sub OnGotFocus(ByVal e As System.EventArgs)
        ' The focus rectangle is drawn in OnPaint, so focus changes need a repaint to show or hide
        ' it.
        Me.Invalidate()
        MyBase.OnGotFocus(e)
    End Sub

    Protected Overrides Sub OnLostFocus(ByVal e As System.EventArgs)
        Me.Invalidate()
        MyBase.OnLostFocus(e)
    End Sub

    Protected Overrides Sub OnKeyUp(ByVal e As KeyEventArgs)
        ' Key events reach the button only while it has focus, so keyboard clicks need Selectable
        ' to be True.
        If e.KeyCode = Keys.Space OrElse e.KeyCode = Keys.Enter Then Me.OnClick(System.EventArgs.Empty)
        MyBase.OnKeyUp(e)
    End Sub

    ''' <summary>
    ''' An "&amp;" in Text marks the Alt key letter that clicks the button.
    ''' </summary>
    Protected Overrides Function ProcessMnemonic(ByVal charCode As Char) As Boolean
        ' IsMnemonic matches the letter after "&" in Text; a hidden or disabled button lets the
        ' key pass on to other controls.
        If Me.Enabled AndAlso Me.Visible AndAlso IsMnemonic(charCode, Me.Text) Then
            Me.OnClick(System.EventArgs.Empty)
            Return True
        End If
        Return False
    End Function

    Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
        Dim clrBack As Color = Me.BackColor
        Dim clrFore As Color = Me.ForeColor
        Dim img As Image = mImage

        ' The order of these steps sets precedence: SelectedColor first, hover colours and image
        ' on top, and gray text whenever disabled.
        If mSelected AndAlso Not mSelectedColor.IsEmpty Then clrBack = mSelectedColor
        If bHover AndAlso Me.Enabled Then
            If Not mHoverColor.IsEmpty Then clrBack = mHoverColor
            If Not mHoverForeColor.IsEmpty Then clrFore = mHoverForeColor
            If mHoverImage IsNot Nothing Then img = mHoverImage
        End If
        If Not Me.Enabled Then clrFore = SystemColors.GrayText

        ' The base background pass has already painted BackColor, so the fill is needed only when
        ' another colour was chosen.
        If clrBack <> Me.BackColor Then
            Using oBrush As New SolidBrush(clrBack)
                e.Graphics.FillRectangle(oBrush, Me.ClientRectangle)
            End Using
        End If

        If img IsNot Nothing Then
            Dim ptImage As Point = AlignedLocation(img.Size, mImageAlign)
            If Me.Enabled Then
                e.Graphics.DrawImage(img, New Rectangle(ptImage, img.Size))
            Else
                ' Disabled images are drawn greyed against the chosen back colour instead of in
                ' full colour.
                ControlPaint.DrawImageDisabled(e.Graphics, img, ptImage.X, ptImage.Y, clrBack)
            End If
        End If

        TextRenderer.DrawText(e.Graphics, Me.Text, Me.Font, Me.ClientRectangle, clrFore, TextFlags(mTextAlign))

        ' The border and focus rectangle come last so they stay on top; the focus rectangle is
        ' inset 3 pixels to stay inside the border.
        If mBorder Then ControlPaint.DrawBorder(e.Graphics, Me.ClientRectangle, mBorderColor, ButtonBorderStyle.Solid)
        If Me.Focused AndAlso Me.ShowFocusCues Then ControlPaint.DrawFocusRectangle(e.Graphics, Rectangle.Inflate(Me.ClientRectangle, -3, -3))

        MyBase.OnPaint(e)
    End Sub

    ''' <summary>
    ''' Row (0 top, 1 middle, 2 bottom) and column (0 left, 1 centre, 2 right) of an alignment: the
    ''' ContentAlignment values are 1, 2, 4 shifted by 0, 4 or 8 bits for the three rows.
    ''' </summary>
    Private Shared Sub RowAndColumn(ByVal align As ContentAlignment, ByRef iRow As Integer, ByRef iColumn As Integer)
        ' For example, BottomRight is 1024: the loop gives 64 (row 1), then 4 (row 2), and 4 \ 2
        ' makes column 2. MiddleCenter is 32: one shift gives 2, so row 1 and column 1. TopLeft is
        ' 1: row 0 and 1 \ 2 = column 0.
        Dim iValue As Integer = CInt(align)
        iRow = 0
        While iValue > 4
            iValue = iValue >> 4
            iRow += 1
        End While
        iColumn = iValue \ 2
    End Sub

    Private Function AlignedLocation(ByVal szItem As Size, ByVal align As ContentAlignment) As Point
        Dim iRow, iColumn As Integer
        RowAndColumn(align, iRow, iColumn)
        ' Each offset is the free space times 0, 1 or 2, halved. For example, a 40-pixel-wide
        ' image in a 100-pixel-wide client lands at x 0, 30 or 60. An image larger than the client
        ' gets a negative offset and is clipped.
        Return New Point((Me.ClientSize.Width - szItem.Width) * iColumn \ 2, (Me.ClientSize.Height - szItem.Height) * iRow \ 2)
    End Function

    Private Shared Function TextFlags(ByVal align As ContentAlignment) As TextFormatFlags
        Dim iRow, iColumn As Integer
        Dim flgHorizontal() As TextFormatFlags = {TextFormatFlags.Left, TextFormatFlags.HorizontalCenter, TextFormatFlags.Right}
        Dim flgVertical() As TextFormatFlags = {TextFormatFlags.Top, TextFormatFlags.VerticalCenter, TextFormatFlags.Bottom}
        RowAndColumn(align, iRow, iColumn)
        ' The row and column index the two flag tables; WordBreak lets long text wrap inside the
        ' client rectangle instead of being cut off.
        Return flgHorizontal(iColumn) Or flgVertical(iRow) Or TextFormatFlags.WordBreak
    End Function

End Class
