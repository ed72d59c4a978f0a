' Stand-in for the MyAPI helper that gives a command bar button one of its numbered faces (PowerPoint 2000 only).
Namespace MyAPI

    Public Class clsShowImagesClass

        Public Sub CreatePicButton(ByVal cmdButton As Microsoft.Office.Core.CommandBarButton, ByVal ImageIndex As Short)
            cmdButton.FaceId = ImageIndex
        End Sub

    End Class

End Namespace
