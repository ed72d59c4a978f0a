' Wraps one PowerPoint slide master and hands each step to a clsModusShapes built over the
' master's Shapes. Call Prepare first, because it replaces ModusShapes with a fresh object bound
' to this master. ListPictureNames, Process and Complete then return that object's results.
Option Strict Off
Option Explicit On

Imports PowerPoint = Microsoft.Office.Interop.PowerPoint

Public Class clsModusMaster
    Public PowerPointMaster As PowerPoint.Master
    Public ModusShapes As New clsModusShapes

    Public Function Prepare(ByVal PowerPointMaster_in As PowerPoint.Master) As Boolean

        PowerPointMaster = PowerPointMaster_in
        ModusShapes = New clsModusShapes
        Prepare = ModusShapes.Prepare(PowerPointMaster.Shapes)

    End Function

    Public Function ListPictureNames() As String

        ListPictureNames = ModusShapes.ListPictureNames()

    End Function

    Public Function Process() As Boolean

        Process = ModusShapes.Process()

    End Function

    Public Function Complete() As Boolean

        Complete = ModusShapes.Complete()

    End Function

End Class
