' Constructing an instance switches the current cursor to the wait cursor.
Namespace garlador
    Public Class ScopedWaitCursor
        Public Sub New()
            Windows.Forms.Cursor.Current = Windows.Forms.Cursors.WaitCursor
        End Sub
    End Class
End Namespace
