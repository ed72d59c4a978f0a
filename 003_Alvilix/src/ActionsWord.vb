' Provides click handlers that only display the clicked button's caption in a message box and run
' no command. Every handler casts Ctrl to _CommandBarButton to read Caption and discards any
' exception, so a null or uncastable control produces no message at all. None of these handlers
' calls the Actions module or assigns CancelDefault, so Office receives back whatever value it
' passed in.
Imports Microsoft.Office.Core
Public Class ActionsWord


     ''' <summary>
     ''' This class has the same handler names as ActionsObriRa.
     ''' </summary>
     Public Sub colCBars_OnUpdate()
    End Sub


    ''' <summary>
    ''' Example: clicking a button whose Caption is Save shows a box with the text Save;
    ''' MessageBox.Show is modal, so the handler returns only after the user closes the box.
    ''' </summary>
    Public Sub cmdMenuFileCompressSave_Click(ByVal Ctrl As Microsoft.Office.Core.CommandBarButton, ByRef CancelDefault As Boolean)

        Try
            ' The Catch below is empty, so a failed cast or Caption read leaves no trace.
            System.Windows.Forms.MessageBox.Show(CType(Ctrl, _CommandBarButton).Caption)
        Catch ex As Exception

        End Try

    End Sub


    Public Sub cmdMenuTitleCompressSave_Click(ByVal Ctrl As Microsoft.Office.Core.CommandBarButton, ByRef CancelDefault As Boolean)

        Try
            System.Windows.Forms.MessageBox.Show(CType(Ctrl, _CommandBarButton).Caption)
        Catch ex As Exception

        End Try

    End Sub

    Public Sub cmdMenuTitleCompressOptions_Click(ByVal Ctrl As Microsoft.Office.Core.CommandBarButton, ByRef CancelDefault As Boolean)

        Try
            System.Windows.Forms.MessageBox.Show(CType(Ctrl, _CommandBarButton).Caption)
        Catch ex As Exception

        End Try
    End Sub

    Public Sub cmdMenuTitleAbout_Click(ByVal Ctrl As Microsoft.Office.Core.CommandBarButton, ByRef CancelDefault As Boolean)

        Try
            System.Windows.Forms.MessageBox.Show(CType(Ctrl, _CommandBarButton).Caption)
        Catch ex As Exception

        End Try
    End Sub


    ''' <summary>
    ''' The help handlers here do not route through Help, so the button's Tag is never read.
    ''' </summary>
    Public Sub cmdMenuTitleHelpContents_Click(ByVal Ctrl As Microsoft.Office.Core.CommandBarButton, ByRef CancelDefault As Boolean)
        Try
            System.Windows.Forms.MessageBox.Show(CType(Ctrl, _CommandBarButton).Caption)
        Catch ex As Exception

        End Try
    End Sub

    Public Sub cmdMenuTitleHelpIndex_Click(ByVal Ctrl As Microsoft.Office.Core.CommandBarButton, ByRef CancelDefault As Boolean)

        Try
            System.Windows.Forms.MessageBox.Show(CType(Ctrl, _CommandBarButton).Caption)
        Catch ex As Exception

        End Try
    End Sub

    Public Sub cmdMenuTitleHelpRegister_Click(ByVal Ctrl As Microsoft.Office.Core.CommandBarButton, ByRef CancelDefault As Boolean)
        Try
            System.Windows.Forms.MessageBox.Show(CType(Ctrl, _CommandBarButton).Caption)
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' The toolbar handlers behave exactly like the menu handlers above.
    ''' </summary>
    Public Sub cmdTBarCompressSave_Click(ByVal Ctrl As Microsoft.Office.Core.CommandBarButton, ByRef CancelDefault As Boolean)
        Try
            System.Windows.Forms.MessageBox.Show(CType(Ctrl, _CommandBarButton).Caption)
        Catch ex As Exception

        End Try
    End Sub

    Public Sub cmdTBarCompressOptions_Click(ByVal Ctrl As Microsoft.Office.Core.CommandBarButton, ByRef CancelDefault As Boolean)
        Try
            System.Windows.Forms.MessageBox.Show(CType(Ctrl, _CommandBarButton).Caption)
        Catch ex As Exception

        End Try
    End Sub

    Public Sub cmdTBarAbout_Click(ByVal Ctrl As Microsoft.Office.Core.CommandBarButton, ByRef CancelDefault As Boolean)
        Try
            System.Windows.Forms.MessageBox.Show(CType(Ctrl, _CommandBarButton).Caption)
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Same body as every other handler in this class.
    ''' </summary>
    Public Sub cmdTBarHelp_Click(ByVal Ctrl As Microsoft.Office.Core.CommandBarButton, ByRef CancelDefault As Boolean)
        Try
            System.Windows.Forms.MessageBox.Show(CType(Ctrl, _CommandBarButton).Caption)
        Catch ex As Exception

        End Try
    End Sub

End Class
