''' <summary>
''' Shows a yes/no question dialog. The constructor stores the message, an image index and a
''' caption, and the Load handler applies them, sets the button captions and makes the form taller
''' based on a counted number of lines. Clicking either button sets DialogResult, which closes a
''' modally shown form and returns Yes or No to the caller.
''' </summary>
Public Class frmShowQuery
    Inherits System.Windows.Forms.Form

    Dim sMessage As String
    Dim iImageIndex As Integer
    Dim sFormText As String

    Public Sub New(ByVal sMsg As String, ByVal iImgIndex As Integer, ByVal sFrmText As String)
        MyBase.New()

        sMessage = sMsg
        iImageIndex = iImgIndex
        sFormText = sFrmText
        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    Private Sub Frm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' iImageIndex must be a valid index into ImageList1, or the Item lookup throws.
        Dim bmpTemp As New Bitmap(ImageList1.Images.Item(iImageIndex))
        PictureBox2.Image = bmpTemp

        TxtBox.Text = sMessage
        Me.Text = sFormText

        'Initializes the Captions of Controls.
        PopulateDisplayTextOfCtrl()


        ''''''''' Implementing Word Wrapping in TextBox

        Dim sMsg As String = TxtBox.Text.Trim
        Dim sTemp As String = TxtBox.Text.Trim

        Dim sLen As String = sMsg.Length
        sTemp = sTemp.Replace(System.Environment.NewLine, String.Empty)

        ' Number of characters removed with the newline sequences, halved at the height step so
        ' each two-character CR LF adds one line.
        Dim iSubs As Integer = sMsg.Length - sTemp.Length

        Dim iMax As Integer = 80

        Dim iLines As Integer = 0
        Dim sFinal As String = String.Empty
        Dim sArr() As String = Nothing
        Dim sDelim As String = " "
        Dim cSplitIt() As Char
        cSplitIt = sDelim.ToCharArray

        ' Messages of 80 characters or fewer skip wrapping, so iLines stays zero and only explicit
        ' newlines count.
        If sLen <= iMax Then
            sFinal = sMsg
            GoTo ShowMe
        End If

        sArr = sMsg.Split(cSplitIt, CInt(sLen))
        Dim sOnTheLine As String = String.Empty
        sOnTheLine = sArr(0)

        Dim i As Integer

        ' Greedily packs space-separated words into lines of up to about iMax characters, counting
        ' each finished line. For example, 200 characters of short words give about three lines.
        For i = 1 To sArr.Length - 1

            If sOnTheLine.Length + sArr(i).Length < iMax Then
                sOnTheLine = sOnTheLine & " " & sArr(i)
            Else

                If sFinal.Length > 0 Then
                    sFinal = sFinal & vbCrLf & sOnTheLine
                Else
                    sFinal = sOnTheLine
                End If

                iLines += 1

                sOnTheLine = String.Empty
                sOnTheLine = sArr(i)
            End If
        Next

        If sOnTheLine.Length > 0 Then
            sFinal = sFinal & vbCrLf & sOnTheLine
            iLines += 1
        End If

ShowMe:

        sMsg = sFinal

        iLines += (iSubs \ 2)

        If iLines > 1 Then
            ' Adds 10 pixels per counted line, but only when more than one line is counted. For
            ' example, three lines add 30 pixels.
            Me.Height += iLines * 10

        End If

    End Sub


    Private Sub BtnYes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnYes.Click
        Me.DialogResult = Windows.Forms.DialogResult.Yes
    End Sub


    Private Sub BtnNo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnNo.Click
        Me.DialogResult = Windows.Forms.DialogResult.No
    End Sub


    ''' <summary>
    ''' Called from Load after the message and title are set, and reads both button captions from
    ''' ResourceMessages.
    ''' </summary>
    Public Sub PopulateDisplayTextOfCtrl()

        ' ''Set .BtnNo Button Caption.
        BtnNo.Text = ResourceMessages.frmShQuer_btnN_Txt

        ' ''Set .BtnYes Button Caption.
        BtnYes.Text = ResourceMessages.frmShQuer_btnY_Txt
    End Sub

End Class
