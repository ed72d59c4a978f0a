' Copies selected values from a PowerPoint animation Effect into a PropertyCollection keyed by
' property name, so they can be read back by name and later written onto another Effect. Attach
' must run before Reapply, because Reapply only reads keys that Attach stored.
Option Strict Off
Option Explicit On

Public Class clsEffect
    Public ShapeName As String
    Public Properties As New PropertyCollection
    Public PowerPointEffect As Microsoft.Office.Interop.PowerPoint.Effect

    Public Sub Attach(ByVal PowerPointEffect_in As Microsoft.Office.Interop.PowerPoint.Effect)

        Dim objEffect As Microsoft.Office.Interop.PowerPoint.Effect

        ' This is read before error suppression starts, so a failure here reaches the caller.
        ShapeName = PowerPointEffect_in.Shape.Name

        ' If any single property fails to read, it is skipped and the remaining ones are still
        ' added.
        On Error Resume Next

        objEffect = PowerPointEffect_in

        Properties.Add("DisplayName", objEffect.DisplayName)
        Properties.Add("EffectType", objEffect.EffectType)
        Properties.Add("Exit", objEffect.Exit)
        Properties.Add("Index", objEffect.Index)
        Properties.Add("Paragraph", objEffect.Paragraph)
        Properties.Add("TextRangeStart", objEffect.TextRangeStart)
        Properties.Add("TextRangeLength", objEffect.TextRangeLength)


        objEffect = Nothing

        On Error GoTo 0

    End Sub


    Public ReadOnly Property Property_Renamed(ByVal PropertyName_in As String) As Object

        Get
            ' Starts at 0 so that 0 is returned when the lookup raises and the assignment is
            ' skipped.
            Dim returnValue As Object = 0
            On Error Resume Next
            returnValue = Properties.Item(PropertyName_in)
            Property_Renamed = returnValue
            On Error GoTo 0
        End Get

    End Property

    Public Sub Reapply(ByVal PowerPointEffect_in As Microsoft.Office.Interop.PowerPoint.Effect)

        Dim objEffect As Microsoft.Office.Interop.PowerPoint.Effect

        On Error Resume Next

        objEffect = PowerPointEffect_in

        ' Only Exit and Paragraph are written back. Errors from missing keys or rejected values
        ' are ignored under Resume Next.
        objEffect.Exit = Properties.Item("Exit")
        objEffect.Paragraph = Properties.Item("Paragraph")

        objEffect = Nothing

        On Error GoTo 0

    End Sub

End Class
