Option Strict On
Option Explicit On

''' <summary>
''' The add-in's message and question boxes. Messages are shown modally through frmShowMessage (OK
''' only) and questions through frmShowQuery (Yes/No); the icon is picked by one of the
''' ICON_INDEX_* image indices of their ImageList1.
''' </summary>
Public NotInheritable Class Messager

    Private Sub New()
    End Sub

    ''' <summary>
    ''' Error box; a call without a title shows an empty caption.
    ''' </summary>
    Public Shared Sub ShowError(ByVal sMsg As String, Optional ByVal sTitle As String = "")
        ShowMessage(sMsg, ICON_INDEX_ERROR, sTitle)
    End Sub

    Public Shared Sub ShowInformation(ByVal sMsg As String, ByVal sTitle As String)
        ShowMessage(sMsg, ICON_INDEX_INFO, sTitle)
    End Sub

    Public Shared Sub DisplayInfo(ByVal sMsg As String, ByVal sTitle As String)
        ShowInformation(sMsg, sTitle)
    End Sub

    Public Shared Sub DisplayCriticalInfo(ByVal sMsg As String, ByVal sTitle As String)
        ShowError(sMsg, sTitle)
    End Sub

    ''' <summary>
    ''' Yes/No question; returns DialogResult.Yes or DialogResult.No, the button pressed.
    ''' </summary>
    Public Shared Function ShowPromptDlg(ByVal sMsg As String, ByVal sTitle As String) As DialogResult
        Using frmQuery As New frmShowQuery(sMsg, ICON_INDEX_QUESTION, sTitle)
            Return frmQuery.ShowDialog()
        End Using
    End Function

    Public Shared Function DisplayPromptDlg(ByVal sMsg As String, ByVal sTitle As String) As DialogResult
        Return ShowPromptDlg(sMsg, sTitle)
    End Function

    Private Shared Sub ShowMessage(ByVal sMsg As String, ByVal iImgIndex As Integer, ByVal sTitle As String)
        Using frmMessage As New frmShowMessage(sMsg, iImgIndex, sTitle)
            frmMessage.ShowDialog()
        End Using
    End Sub

End Class
