' Stand-in for the VB6 compatibility library (Microsoft.VisualBasic.Compatibility.VB6): only the
' Format function the add-in calls, handed on to Microsoft.VisualBasic's Format.
Namespace Microsoft.VisualBasic.Compatibility.VB6

    Public Module Support
        Public Function Format(ByVal Expression As Object, Optional ByVal Style As String = "") As String
            Return Global.Microsoft.VisualBasic.Strings.Format(Expression, Style)
        End Function
    End Module

End Namespace
