Option Strict Off
Option Explicit On 
Imports System.Drawing.Imaging
Public Class frmShowMessage

	Public Sub New(ByVal sMsg As String, ByVal iImgIndex As Integer, ByVal sFrmText As String)
		MyBase.New()
		'This call is required by the Windows Form Designer.
		sMessage = sMsg
		iImageIndex = iImgIndex
		sFormText = sFrmText
		InitializeComponent()

	End Sub

    Private sMessage As String
    Private iImageIndex As Integer
    Private sFormText As String

	Private Sub Frm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The index must exist in ImageList1, or this throws.
        Dim bmp As New Bitmap(ImageList1.Images(iImageIndex))

		PictureBox2.Image = bmp

		TxtMessage.Text = sMessage
		Me.Text = sFormText
		PopulateDisplayTextOfCtrl()
		Dim strMessage As String = TxtMessage.Text.Trim()
		Dim strMessageWithoutDispose As String = TxtMessage.Text.Trim()
		Dim strLen As String = CStr(strMessage.Length)
		'Following statement checks for the user entered line breaks and cancels total length of (char) return feed

		'strLongMessage will have number of lines in the message with the line break entered by the userr in code 
		strMessageWithoutDispose = strMessageWithoutDispose.Replace(System.Environment.NewLine, String.Empty)
		' Each Environment.NewLine removed is two characters, so half this difference is the
		' user's own line breaks: "a" & vbCrLf & "b" gives 4 - 2 = 2, one break.
		Dim intLinesWithoutDispose As Integer = strMessage.Length - strMessageWithoutDispose.Length


		Dim iMaxLenOfTxtControl As Integer = 80
		'lines in textbox control
		Dim nNoOfLinesInTextBox As Integer = 0


		Dim strFinalStringWithReturnCode As String = String.Empty
		Dim strArray() As String = Nothing
		Dim tokens As String = " "
		Dim seperators() As Char = tokens.ToCharArray()
		' Messages of 80 characters or fewer add no wrapped lines, so only their typed line breaks
		' count.
		If CType(strLen, Double) <= iMaxLenOfTxtControl Then
			strFinalStringWithReturnCode = strMessage

		Else
			' The count equals the message length, so it never limits the split; only spaces
			' separate words.
			strArray = strMessage.Split(seperators, CType(strLen, Integer))
			'now strmessage is split with above tokens and concatenated with return feed
			Dim ict As Integer

			Dim strConcatLine As String = String.Empty
			strConcatLine = CType(strArray(0), String)
			Dim strMaxAllowedWordLen As Integer = 1
			For ict = strMaxAllowedWordLen To strArray.Length - 1
				' Lines wrap below 80 characters, but a word longer than that still ends up as a
				' line of its own.
				If strConcatLine.Length + strArray(ict).Length < iMaxLenOfTxtControl Then
					strConcatLine = strConcatLine & " " & strArray(ict)
				Else
					If strFinalStringWithReturnCode.Length > 0 Then
						strFinalStringWithReturnCode = strFinalStringWithReturnCode & vbCrLf & strConcatLine

					Else
						strFinalStringWithReturnCode = strConcatLine
					End If
					nNoOfLinesInTextBox += 1
					strConcatLine = String.Empty
					strConcatLine = CType(strArray(ict), String)
				End If
			Next ict

			If strConcatLine.Length > 0 Then
				strFinalStringWithReturnCode = strFinalStringWithReturnCode & vbCrLf & strConcatLine
				nNoOfLinesInTextBox += 1
			End If
		End If

        strMessage = strFinalStringWithReturnCode

        nNoOfLinesInTextBox = nNoOfLinesInTextBox + CType((intLinesWithoutDispose \ 2), Integer)

		'For load of Message
		'2 lines Changes to increase the size and pic box postion based upon the messsage passed.
		If (nNoOfLinesInTextBox > 1) Then

			' Each counted line adds 10 pixels, so three lines make the form 30 taller.
			Me.Height = Me.Height + (nNoOfLinesInTextBox * 10)
		End If


	End Sub

	Private Sub BtnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnOk.Click
		Me.DialogResult = System.Windows.Forms.DialogResult.OK

	End Sub


    Public Sub PopulateDisplayTextOfCtrl()
        BtnOk.Text = ResourceMessages.frmShMsg_btnOk_Txt()
    End Sub
End Class
