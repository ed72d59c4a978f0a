' Routes each menu and toolbar click to the matching command in the Actions module, so a menu item
' and its toolbar twin run the same licence-checked routine. The help handlers pass the clicked
' control on, because Help chooses its action from that control's Tag.
Imports Microsoft.Office.Core
Public Class ActionsObriRa


    ''' <summary>
    ''' Empty, so an update of the command bar collection does nothing here.
    ''' </summary>
    Public Sub colCBars_OnUpdate()
    End Sub


    ''' <summary>
    ''' CancelDefault is never assigned in any handler of this class, so it keeps the value Office
    ''' passed in.
    ''' </summary>
    Public Sub cmdMenuFileCompressSave_Click(ByVal Ctrl As Microsoft.Office.Core.CommandBarButton, ByRef CancelDefault As Boolean)

        CompressAndSaveAs()

    End Sub


    Public Sub cmdMenuTitleCompressSave_Click(ByVal Ctrl As Microsoft.Office.Core.CommandBarButton, ByRef CancelDefault As Boolean)

        CompressAndSaveAs()

    End Sub

    Public Sub cmdMenuTitleCompressOptions_Click(ByVal Ctrl As Microsoft.Office.Core.CommandBarButton, ByRef CancelDefault As Boolean)

        Options()


    End Sub

    Public Sub cmdMenuTitleAbout_Click(ByVal Ctrl As Microsoft.Office.Core.CommandBarButton, ByRef CancelDefault As Boolean)

        AboutBox()

    End Sub


    Public Sub cmdMenuTitleHelpContents_Click(ByVal Ctrl As Microsoft.Office.Core.CommandBarButton, ByRef CancelDefault As Boolean)

        ' Contents, Index and Register all go through Help, so only the button's Tag tells them
        ' apart.
        Help(Ctrl)

    End Sub

    Public Sub cmdMenuTitleHelpIndex_Click(ByVal Ctrl As Microsoft.Office.Core.CommandBarButton, ByRef CancelDefault As Boolean)

        Help(Ctrl)

    End Sub

    Public Sub cmdMenuTitleHelpRegister_Click(ByVal Ctrl As Microsoft.Office.Core.CommandBarButton, ByRef CancelDefault As Boolean)

        Help(Ctrl)

    End Sub

    Public Sub cmdTBarCompressSave_Click(ByVal Ctrl As Microsoft.Office.Core.CommandBarButton, ByRef CancelDefault As Boolean)

        CompressAndSaveAs()

    End Sub

    Public Sub cmdTBarCompressOptions_Click(ByVal Ctrl As Microsoft.Office.Core.CommandBarButton, ByRef CancelDefault As Boolean)

        Options()

    End Sub

    Public Sub cmdTBarAbout_Click(ByVal Ctrl As Microsoft.Office.Core.CommandBarButton, ByRef CancelDefault As Boolean)

        AboutBox()

    End Sub

    Public Sub cmdTBarHelp_Click(ByVal Ctrl As Microsoft.Office.Core.CommandBarButton, ByRef CancelDefault As Boolean)

        Help(Ctrl)

    End Sub

End Class
