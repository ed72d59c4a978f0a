''' <summary>
''' Form that only runs its designer setup when it is constructed.
''' </summary>
Public Class frmHidden

    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub SaveFileDialog1_FileOk(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles SaveFileDialog1.FileOk
    End Sub
	
End Class
