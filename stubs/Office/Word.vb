' Stand-in for the Word interop library (Microsoft.Office.Interop.Word): only the command bars of its application.
Namespace Microsoft.Office.Interop.Word

    Public Interface _Application
        ReadOnly Property CommandBars As Microsoft.Office.Core.CommandBars
    End Interface

    Public Interface Application
        Inherits _Application
    End Interface

End Namespace
