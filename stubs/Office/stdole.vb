' Stand-in for the OLE Automation type library (stdole): the picture interfaces that command bar buttons take.
Imports System.Runtime.InteropServices

Namespace stdole

    ' The IID of the real IPictureDisp, so that the COM picture WinForms hands out can be cast to it.
    <ComImport, Guid("7BF80981-BF32-101A-8BBB-00AA00300CAB"), InterfaceType(ComInterfaceType.InterfaceIsIDispatch)>
    Public Interface IPictureDisp
    End Interface

    Public Interface StdPicture
        Inherits IPictureDisp
        ReadOnly Property Handle As Integer
        ReadOnly Property hPal As Integer
    End Interface

End Namespace
